''' <summary>
''' Shows a grid where the user can review and bulk-edit either the shared Punto array or the
''' ContornoSette contours, depending on Comando_Disegno when the form loads. The menu handlers
''' share one pattern: each stores a value in Configura (or leaves one there through a dialog), sets
''' Comando_Disegno to an action code and calls ApplicaModifiche. ApplicaModifiche writes that value
''' into one column of every row that has a selected cell, then clears Comando_Disegno. Edits live
''' only in the grid until the close button runs SalvaElencoPunti. That save happens only for the
''' 19-column point list, after a yes/no prompt, and it uses the index in column 0 to find each
''' Punto. The Sette list is shown but never written back.
''' </summary>
Public Class ElencoPunti
    ''' <summary>
    ''' Counts the points or contours actually added as rows, so it skips frozen and deleted
    ''' entries.
    ''' </summary>
    Public TotaleRighe As Long
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ScattaUnaFoto()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' A column count of 19 is set only by the point list, so the 8-column Sette list closes
        ' without the save prompt.
        If DataGridView1.ColumnCount = 19 Then Call SalvaElencoPunti()
        Close()
        Dispose()
    End Sub

    Private Sub ElencoPunti_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim v As String
        Dim i As Long
        With DataGridView1
            ' The grid stays hidden while rows are added and columns sized, and is shown again
            ' only after column 0 is frozen at the end of loading.
            .Visible = False
            .Rows.Clear()
            Select Case Comando_Disegno

                Case Info_ElencoPunti

                    Text = "Elenco Punti"

                    .ColumnCount = 19

                    ' Nomina le colonne e imposta la larghezza delle celle
                    .Columns(0).HeaderText = "INDICE"
                    .Columns(1).HeaderText = "LAYER"
                    .Columns(2).HeaderText = "NOME"
                    .Columns(3).HeaderText = "NORD"
                    .Columns(4).HeaderText = "EST"
                    .Columns(5).HeaderText = "QUOTA"
                    .Columns(6).HeaderText = "DESC"
                    .Columns(7).HeaderText = "HS"
                    .Columns(8).HeaderText = "HP"
                    .Columns(9).HeaderText = "PLANIM"
                    .Columns(10).HeaderText = "COLORE"
                    .Columns(11).HeaderText = "FONT"
                    .Columns(12).HeaderText = "HFONT"
                    .Columns(13).HeaderText = "CONGELATO"
                    .Columns(14).HeaderText = "BLOCCATO"
                    .Columns(15).HeaderText = "SELEZIONATO"
                    .Columns(16).HeaderText = "ELIMINATO"
                    .Columns(17).HeaderText = "SpoY"
                    .Columns(18).HeaderText = "SpoX"

                    ' Columns 0, 11, 17 and 18 keep the grid's default width.
                    .Columns(1).Width = 100
                    .Columns(2).Width = 100
                    .Columns(3).Width = 100
                    .Columns(4).Width = 100
                    .Columns(5).Width = 70
                    .Columns(6).Width = 70
                    .Columns(7).Width = 50
                    .Columns(8).Width = 50
                    .Columns(9).Width = 50
                    .Columns(10).Width = 50
                    .Columns(12).Width = 40
                    .Columns(13).Width = 30
                    .Columns(14).Width = 30
                    .Columns(15).Width = 30
                    .Columns(16).Width = 30

                    TotaleRighe = 0
                    ' Only points whose Congelato and Eliminato are both 0 are listed, so grid row
                    ' numbers and array indexes drift apart. For example, if point 3 is frozen,
                    ' grid row 3 holds point 4. Column 0 stores the real index so that
                    ' SalvaElencoPunti can map each row back.
                    For i = 0 To PuntoTot - 1
                        If Punto(i).Congelato = 0 And Punto(i).Eliminato = 0 Then
                            TotaleRighe = TotaleRighe + 1
                            ' The format gives at least three and at most four decimals: 12.5
                            ' shows as "12.500" and 12.34567 as "12.3457". NORD is Y1 and EST is
                            ' X1, and columns 17 and 18 repeat those two values. Format uses the
                            ' current culture's decimal separator, which is why the save converts
                            ' commas to dots before calling Val.
                            .Rows.Add(i.ToString, Punto(i).NomeLayer, Punto(i).Nome, Format(Punto(i).Y1, "##########0.000#"), Format(Punto(i).X1, "##########0.000#"), Format(Punto(i).Z1, "##########0.000#"), Punto(i).Descrizione, Format(Punto(i).HS, "##########0.000#"), Format(Punto(i).HP, "##########0.000#"), Punto(i).Planimetrico.ToString, Punto(i).ColoreNome, Punto(i).Font, Punto(i).HNome.ToString, Punto(i).Congelato.ToString, Punto(i).Bloccato.ToString, Punto(i).Selezionato.ToString, Punto(i).Eliminato.ToString, Format(Punto(i).Y1, "##########0.000#"), Format(Punto(i).X1, "##########0.000#"))
                        End If
                    Next i

                    ' The loop stops before the grid's last row, the empty entry for new rows, so
                    ' that row is skipped for colouring.
                    For i = 0 To DataGridView1.RowCount - 2
                        v = DataGridView1.Rows(i).Cells(10).Value
                        If v <> "" Then
                            ' Column 10 holds a colour name, and the cell background is painted
                            ' with the colour of that name. Empty names are left unpainted.
                            DataGridView1.Rows(i).Cells(10).Style.BackColor = Drawing.Color.FromName(v)
                        End If
                    Next i

                ' In the Sette list, the commas in the SETTE point string show as "|", and the
                ' layer number is shown as its name through the Layer array. Here the array index
                ' sits in the last column (7) rather than in column 0.
                Case Info_ElencoSette
                    Text = "Elenco Sette"
                    ' Only the menu captions change for the Sette list; the click handlers behind
                    ' them stay the same.
                    DescrizioneToolStripMenuItem.Text = "Punti Contorno"
                    HSToolStripMenuItem.Text = "Colore Catastale"
                    HPToolStripMenuItem.Text = "Layer"
                    .ColumnCount = 8
                    .Columns(0).HeaderText = "Punti"
                    .Columns(1).HeaderText = "Colore Catastale"
                    .Columns(2).HeaderText = "Layer"
                    .Columns(3).HeaderText = "Descrizione"
                    .Columns(4).HeaderText = "Figlia"
                    .Columns(5).HeaderText = "Madre"
                    .Columns(6).HeaderText = "Area"
                    .Columns(7).HeaderText = "Indice"
                    TotaleRighe = 0
                    For i = 0 To SetteTot - 1
                        If ContornoSette(i).Congelato = 0 And ContornoSette(i).Eliminato = 0 Then
                            TotaleRighe = TotaleRighe + 1
                            .Rows.Add(Replace(ContornoSette(i).SETTE, ",", "|"), ContornoSette(i).ColoreCatastale, Layer(ContornoSette(i).Layer).Nome, ContornoSette(i).Descrizione, ContornoSette(i).Figlia, ContornoSette(i).Madre, ContornoSette(i).Area, i.ToString)
                        End If
                    Next i
            End Select

            ' These widths apply to both lists. Column 8 exists only in the 19-column point list,
            ' hence the guard.
            .Columns(1).Width = 100
            .Columns(2).Width = 100
            .Columns(3).Width = 100
            .Columns(4).Width = 100
            .Columns(5).Width = 70
            .Columns(6).Width = 70
            .Columns(7).Width = 50
            If .ColumnCount > 8 Then .Columns(8).Width = 50

            ' Freezing column 0 keeps the index visible while the user scrolls sideways through
            ' the wide point list.
            DataGridView1.Columns(0).Frozen = True
            .Visible = True
        End With
    End Sub

    Private Sub MenuStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked
    End Sub

    ''' <summary>
    ''' Each row goes back to Punto(index), using the index read from column 0. Rows for frozen or
    ''' deleted points were never listed, so those points stay untouched.
    ''' </summary>
    Public Sub SalvaElencoPunti()
        Dim r As Integer
        Dim i As Integer

        r = MsgBox("Salvare le modifiche?", vbYesNo + vbQuestion, "Salvare modifiche")
        If r = vbYes Then
            For i = 0 To DataGridView1.RowCount - 2
                ' r is reused: it first held the MsgBox answer and from here holds the point index
                ' parsed from column 0.
                r = DataGridView1.Rows(i).Cells(0).Value
                Punto(r).NomeLayer = DataGridView1.Rows(i).Cells(1).Value
                Punto(r).Nome = DataGridView1.Rows(i).Cells(2).Value
                ' Val reads only a dot as the decimal separator, so comma text is converted first:
                ' "12,500" becomes "12.500", which gives 12.5.
                Punto(r).Y1 = Val(Replace(DataGridView1.Rows(i).Cells(3).Value, ",", "."))
                Punto(r).X1 = Val(Replace(DataGridView1.Rows(i).Cells(4).Value, ",", "."))
                Punto(r).Z1 = Val(Replace(DataGridView1.Rows(i).Cells(5).Value, ",", "."))
                Punto(r).Descrizione = DataGridView1.Rows(i).Cells(6).Value
                Punto(r).HS = Val(Replace(DataGridView1.Rows(i).Cells(7).Value, ",", "."))
                Punto(r).HP = Val(Replace(DataGridView1.Rows(i).Cells(8).Value, ",", "."))
                Punto(r).Planimetrico = Val(DataGridView1.Rows(i).Cells(9).Value)
                Punto(r).ColoreNome = Trim(DataGridView1.Rows(i).Cells(10).Value)
                Punto(r).HNome = Val(Replace(DataGridView1.Rows(i).Cells(12).Value, ",", "."))
                Punto(r).Font = DataGridView1.Rows(i).Cells(11).Value
                Punto(r).Congelato = Val(DataGridView1.Rows(i).Cells(13).Value)
                Punto(r).Bloccato = Val(DataGridView1.Rows(i).Cells(14).Value)
                ' Eliminato and columns 17-18 are not written back.
                Punto(r).Selezionato = Val(DataGridView1.Rows(i).Cells(15).Value)
            Next i
        End If
    End Sub
    Private Sub DescrizioneToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DescrizioneToolStripMenuItem.Click
        ' The prompt starts from the current default. An empty answer, which InputBox also returns
        ' on Cancel, clears Comando_Disegno and changes nothing.
        Dim B As String : B = InputBox("Nuova Descrizione:", "Cambia Descrizione", Configura.DescrizioneDefault)
        If B = "" Then Comando_Disegno = 0 : Exit Sub
        Configura.DescrizioneDefault = B
        Comando_Disegno = Editor_Cambia_Descrizione
        ApplicaModifiche()
    End Sub
    ''' <summary>
    ''' The loop walks over selected cells, not rows, so a row with three selected cells gets the
    ''' same value written three times. The target column depends only on Comando_Disegno, which is
    ''' reset to 0 at the end so a later call cannot repeat the action. Numeric defaults are written
    ''' with dots so that SalvaElencoPunti's Val parsing reads them correctly.
    ''' </summary>
    Public Sub ApplicaModifiche()
        Dim r As Integer
        Dim i As Integer
        Dim j As Integer = DataGridView1.GetCellCount(DataGridViewElementStates.Selected)

        For i = 0 To j - 1
            r = DataGridView1.SelectedCells(i).RowIndex
            Select Case Comando_Disegno
                Case Editor_Cambia_Descrizione
                    DataGridView1.Rows(r).Cells(6).Value = Configura.DescrizioneDefault

                Case HStazione
                    DataGridView1.Rows(r).Cells(7).Value = Replace(Configura.HSDefault.ToString, ",", ".")

                Case HPrisma
                    DataGridView1.Rows(r).Cells(8).Value = Replace(Configura.HPDefault.ToString, ",", ".")

                Case Colora_Punto
                    ' Both the colour name and the cell background are updated, matching how the
                    ' list is coloured on load.
                    DataGridView1.Rows(r).Cells(10).Value = Configura.ColoreDefault
                    DataGridView1.Rows(r).Cells(10).Style.BackColor = Drawing.Color.FromName(Configura.ColoreDefault)

                Case Editor_QuotaIncolla
                    DataGridView1.Rows(r).Cells(5).Value = Replace(Configura.QuotaDefault.ToString, ",", ".")

                Case HFont
                    DataGridView1.Rows(r).Cells(12).Value = Replace(Configura.HFontDefault.ToString, ",", ".")
                ' Choosing a font also rewrites the font height from Configura.HFontDefault.
                Case Comando_Font
                    DataGridView1.Rows(r).Cells(11).Value = Configura.FontDefault
                    DataGridView1.Rows(r).Cells(12).Value = Replace(Configura.HFontDefault.ToString, ",", ".")
                Case Seleziona_Punto
                    ' Selection only ever sets the flag to "1"; no action here writes "0".
                    DataGridView1.Rows(r).Cells(15).Value = "1"

            End Select
        Next i

        Comando_Disegno = 0
    End Sub

    Private Sub HSToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HSToolStripMenuItem.Click
        Dim B As String
        B = InputBox("HStazione:", "Cambia HStazione", Configura.HSDefault)
        If B = "" Then Comando_Disegno = 0 : Exit Sub
        B = Replace(B, ",", ".")
        ' The value is checked with IsNumeric after the comma is replaced. If it is not numeric,
        ' the handler exits with the default and Comando_Disegno unchanged.
        If IsNumeric(B) Then Configura.HSDefault = Val(B) Else : Exit Sub
        Comando_Disegno = HStazione
        ApplicaModifiche()
    End Sub

    Private Sub HPToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HPToolStripMenuItem.Click
        Dim B As String : B = InputBox("HPrisma:", "Cambia HPrisma", Configura.HPDefault)
        If B = "" Then Comando_Disegno = 0 : Exit Sub
        B = Replace(B, ",", ".")
        If IsNumeric(B) Then Configura.HPDefault = Val(B) Else : Exit Sub
        Comando_Disegno = HPrisma
        ApplicaModifiche()
    End Sub

    Private Sub QuotaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles QuotaToolStripMenuItem.Click

        Dim i As Integer : i = DataGridView1.GetCellCount(DataGridViewElementStates.Selected)
        Dim B As String : B = InputBox("Quota:", "Cambia Quota", Configura.QuotaDefault)
        If B = "" Then Comando_Disegno = 0 : Exit Sub
        B = Replace(B, ",", ".")
        If IsNumeric(B) Then Configura.QuotaDefault = Val(B) Else : Exit Sub
        Comando_Disegno = Editor_QuotaIncolla
        ApplicaModifiche()

    End Sub

    ''' <summary>
    ''' Any existing "!P" is stripped before one is appended, so repeated use keeps a single marker:
    ''' "Vertice" becomes "Vertice !P", and applying it again gives the same result. Column 9
    ''' (PLANIM) is set to "1" together with the marker.
    ''' </summary>
    Private Sub PlanimetricoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PlanimetricoToolStripMenuItem.Click
        Dim i As Long
        Dim j As Long
        Dim testo As String
        Dim k As Integer = DataGridView1.GetCellCount(DataGridViewElementStates.Selected)

        For i = 0 To k - 1
            j = DataGridView1.SelectedCells(i).RowIndex

            testo = DataGridView1.Rows(j).Cells(6).Value
            testo = Trim(Replace(testo, "!P", ""))
            DataGridView1.Rows(j).Cells(6).Value = testo + " !P"
            DataGridView1.Rows(j).Cells(9).Value = "1"

        Next i
    End Sub

    Private Sub AltimetricoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AltimetricoToolStripMenuItem.Click
        Dim i As Long
        Dim j As Long
        Dim testo As String
        Dim k As Integer = DataGridView1.GetCellCount(DataGridViewElementStates.Selected)

        For i = 0 To k - 1
            j = DataGridView1.SelectedCells(i).RowIndex

            testo = DataGridView1.Rows(j).Cells(6).Value
            ' Removing the "!P" marker makes the row altimetric again.
            testo = Trim(Replace(testo, "!P", ""))
            DataGridView1.Rows(j).Cells(6).Value = testo
            ' The PLANIM flag goes back to "0" along with the marker removal.
            DataGridView1.Rows(j).Cells(9).Value = "0"

        Next i
    End Sub

    Private Sub RrToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' Shows column 0 of the first grid row, which in the point list is that row's Punto index.
        ' This handler has no Handles clause.
        MsgBox(DataGridView1.Rows(0).Cells(0).Value)

    End Sub

    Private Sub LayerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LayerToolStripMenuItem.Click
    End Sub

    Private Sub SelezionaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelezionaToolStripMenuItem.Click
        Comando_Disegno = Seleziona_Punto
        ApplicaModifiche()
    End Sub

    Private Sub ColoreToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ColoreToolStripMenuItem.Click
        ' The dialog's outcome arrives through the shared ContinuaSiNo. Only the value 1 goes on
        ' to copy Configura.ColoreDefault into the selected rows.
        ElencoColoriConNome.ShowDialog()
        If ContinuaSiNo <> 1 Then Exit Sub
        Comando_Disegno = Colora_Punto
        ApplicaModifiche()

    End Sub

    Private Sub HFontToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HFontToolStripMenuItem.Click
        Dim B$ : B = InputBox("HFont:", "Cambia HFont", Configura.HFontDefault)
        If B = "" Then Comando_Disegno = 0 : Exit Sub
        B = Replace(B, ",", ".")
        If IsNumeric(B) Then Configura.HFontDefault = Val(B) Else : Exit Sub
        Comando_Disegno = HFont
        ApplicaModifiche()
    End Sub

    Private Sub FontToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FontToolStripMenuItem.Click
        ' As with the colour dialog, the font is applied only when ContinuaSiNo is 1 after
        ' ListaFont closes.
        ListaFont.ShowDialog()
        If ContinuaSiNo <> 1 Then Exit Sub
        Comando_Disegno = Comando_Font
        ApplicaModifiche()
    End Sub
    ' Blocca, Sblocca and Congela mark the selected rows; SalvaElencoPunti writes them back.
    Private Sub BloccaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BloccaToolStripMenuItem.Click
        ImpostaColonna(14, "1")
    End Sub

    Private Sub SbloccaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SbloccaToolStripMenuItem.Click
        ImpostaColonna(14, "0")
    End Sub

    Private Sub CongelaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CongelaToolStripMenuItem.Click
        ImpostaColonna(13, "1")
    End Sub

    ''' <summary>
    ''' Writes Valore into column Colonna of every row that has at least one selected cell. A row
    ''' with several selected cells is simply written again with the same value.
    ''' </summary>
    Private Sub ImpostaColonna(Colonna As Integer, Valore As String)
        For Each Cella As DataGridViewCell In DataGridView1.SelectedCells
            DataGridView1.Rows(Cella.RowIndex).Cells(Colonna).Value = Valore
        Next
    End Sub
End Class
