''' <summary>
''' Lets the user view and edit the shared Layer array in a grid with one row per layer, where a
''' row's index equals its layer's index in Layer. Each edit handler reads the row indexes of the
''' selected cells and writes one property into Layer for those rows. It then calls CaricaLayers,
''' which rebuilds every row from Layer and from Configura.LayerCorrente. Some edits take their
''' value from a dialog, using the shared ContinuaSiNo flag and a Configura default, and others ask
''' with InputBox. Closing the form calls RigeneraTutto.
''' </summary>
Public Class Layers

    Private Sub Layers_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim X As Integer
        Dim Tratteggio As String = "Continua"

        With DataGridView1
            ' The eleven columns must stay in the same order as the values passed to Rows.Add in
            ' CaricaLayers, since cells are filled by position.
            .ColumnCount = 11
            .Columns(0).HeaderText = "NOME"
            .Columns(1).HeaderText = "Bloccato"
            .Columns(2).HeaderText = "Congela"
            .Columns(3).HeaderText = "Colore"
            .Columns(4).HeaderText = "Tratteggio"
            .Columns(5).HeaderText = "Spessore"
            .Columns(6).HeaderText = "Font"
            .Columns(7).HeaderText = "HFont"
            .Columns(8).HeaderText = "Nota"
            .Columns(9).HeaderText = "Index"
            .Columns(10).HeaderText = "Corrente"
            .Columns(1).Width = 50
            .Columns(2).Width = 50
            .Columns(3).Width = 100
            .Columns(4).Width = 100
            .Columns(5).Width = 60
            .Columns(6).Width = 100
            .Columns(7).Width = 50
            .Columns(8).Width = 100
            .Columns(9).Width = 50
            .Columns(10).Width = 50
            For X = 0 To 10
                .Columns(X).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Next
        End With
        CaricaLayers()
        ' ContinuaSiNo is left at -1, which the colour handler reads after its dialog as
        ' "cancelled".
        ContinuaSiNo = -1
    End Sub
    Public Sub CaricaLayers()
        Dim I As Integer
        Dim Temp2 As String = ""
        Dim S As String
        ' Clears every Corrente flag and sets only the one at Configura.LayerCorrente, so exactly
        ' one row shows "Corrente" even when an edit changed other flags.
        For I = 0 To LayerTot - 1
            Layer(I).Corrente = 0
        Next
        Layer(Configura.LayerCorrente).Corrente = 1
        With DataGridView1
            .Rows.Clear()
            For I = 0 To LayerTot - 1
                ' Turns the dash code 0 to 4 into its label; any other value leaves Temp2
                ' unchanged, so the cell repeats the previous row's label, or is empty on the
                ' first row.
                Select Case Layer(I).Tratteggio
                    Case 0 : Temp2 = "Continua"
                    Case 1 : Temp2 = "Tratteggiata"
                    Case 2 : Temp2 = "Punteggiata"
                    Case 3 : Temp2 = "Tratto Punto"
                    Case 4 : Temp2 = "Tratto Punto Punto"
                End Select
                If Layer(I).Corrente = 1 Then
                    S = "Corrente"
                Else
                    S = ""
                End If
                .Rows.Add(Layer(I).Nome, Layer(I).Bloccato.ToString, Layer(I).Congela.ToString, Layer(I).Colore, Temp2.ToString, Layer(I).Spessore.ToString, Layer(I).Font, Layer(I).HFont.ToString, Layer(I).Descrizione, I.ToString, S)
            Next
        End With
    End Sub


    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' Close raises Closing, so RigeneraTutto also runs when the form is left through this
        ' button.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ' The clipboard is emptied before Alt+PrintScreen is sent, so it holds only the new
        ' capture of the active window when OK_SalvaIstantanea is started from the startup folder.
        Clipboard.Clear()
        SendKeys.Send("%{PRTSC}")
        Process.Start(Application.StartupPath & "\OK_SalvaIstantanea")
    End Sub

    Private Sub ColoreToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ColoreToolStripMenuItem.Click
        Dim I As Long
        Dim J As Long
        ElencoColoriConNome.ShowDialog()
        ' If the dialog leaves ContinuaSiNo at -1, nothing is changed; any other value applies
        ' Configura.ColoreDefault.
        If ContinuaSiNo = -1 Then Exit Sub

        With Configura
            ' Walks the selected cells, not the rows, so a row with several selected cells is
            ' written more than once with the same value; the same pattern is used by every edit
            ' handler below.
            For I = 0 To DataGridView1.GetCellCount(DataGridViewElementStates.Selected) - 1
                J = DataGridView1.SelectedCells(I).RowIndex
                Layer(J).Colore = .ColoreDefault
            Next
        End With
        CaricaLayers()
    End Sub
    Private Sub FontToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FontToolStripMenuItem.Click
        Dim I As Long
        Dim J As Long

        ListaFont.ShowDialog()
        ' The font is applied only when the dialog sets ContinuaSiNo to 1, and both name and
        ' height come from Configura.
        If ContinuaSiNo = 1 Then
            With Configura
                For I = 0 To DataGridView1.GetCellCount(DataGridViewElementStates.Selected) - 1
                    J = DataGridView1.SelectedCells(I).RowIndex
                    ' The direct cell write is overwritten at once by the grid rebuild in
                    ' CaricaLayers.
                    DataGridView1.Rows(J).Cells(6).Value = Configura.FontDefault
                    Layer(J).Font = .FontDefault
                    Layer(J).HFont = .HFontDefault
                Next
            End With
            CaricaLayers()
        End If
    End Sub

    Private Sub ContinuaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ContinuaToolStripMenuItem.Click
        Dim I As Long
        Dim J As Long
        For I = 0 To DataGridView1.GetCellCount(DataGridViewElementStates.Selected) - 1
            J = DataGridView1.SelectedCells(I).RowIndex
            ' Dash codes match the labels in CaricaLayers: 0 is "Continua", 1 "Tratteggiata", 2
            ' "Punteggiata", 3 "Tratto Punto", 4 "Tratto Punto Punto".
            Layer(J).Tratteggio = 0
        Next
        CaricaLayers()
    End Sub

    Private Sub TratteggioToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles TratteggioToolStripMenuItem1.Click
        Dim I As Long
        Dim J As Long
        For I = 0 To DataGridView1.GetCellCount(DataGridViewElementStates.Selected) - 1
            J = DataGridView1.SelectedCells(I).RowIndex
            Layer(J).Tratteggio = 1
        Next
        CaricaLayers()
    End Sub

    Private Sub PunteggiataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PunteggiataToolStripMenuItem.Click
        Dim I As Long
        Dim J As Long
        For I = 0 To DataGridView1.GetCellCount(DataGridViewElementStates.Selected) - 1
            J = DataGridView1.SelectedCells(I).RowIndex
            Layer(J).Tratteggio = 2
        Next
        CaricaLayers()
    End Sub

    Private Sub PuntoLineaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PuntoLineaToolStripMenuItem.Click
        Dim I As Long
        Dim J As Long
        For I = 0 To DataGridView1.GetCellCount(DataGridViewElementStates.Selected) - 1
            J = DataGridView1.SelectedCells(I).RowIndex
            Layer(J).Tratteggio = 3
        Next
        CaricaLayers()
    End Sub

    Private Sub PuntoPuntoLineaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PuntoPuntoLineaToolStripMenuItem.Click
        Dim I As Long
        Dim J As Long
        For I = 0 To DataGridView1.GetCellCount(DataGridViewElementStates.Selected) - 1
            J = DataGridView1.SelectedCells(I).RowIndex
            Layer(J).Tratteggio = 4
        Next
        CaricaLayers()
    End Sub

    Private Sub BloccaToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles BloccaToolStripMenuItem1.Click
        Dim I As Long
        Dim J As Long
        For I = 0 To DataGridView1.GetCellCount(DataGridViewElementStates.Selected) - 1
            J = DataGridView1.SelectedCells(I).RowIndex
            ' Bloccato and Congela are stored as 1 for on and 0 for off, and the grid shows them
            ' as those digits.
            Layer(J).Bloccato = 1
        Next
        CaricaLayers()
    End Sub

    Private Sub SbloccaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SbloccaToolStripMenuItem.Click
        Dim I As Long
        Dim J As Long
        For I = 0 To DataGridView1.GetCellCount(DataGridViewElementStates.Selected) - 1
            J = DataGridView1.SelectedCells(I).RowIndex
            Layer(J).Bloccato = 0
        Next
        CaricaLayers()
    End Sub

    Private Sub CongelaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CongelaToolStripMenuItem.Click
        Dim I As Long
        Dim J As Long
        For I = 0 To DataGridView1.GetCellCount(DataGridViewElementStates.Selected) - 1
            J = DataGridView1.SelectedCells(I).RowIndex
            Layer(J).Congela = 1
        Next
        CaricaLayers()
    End Sub

    Private Sub ScongelaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ScongelaToolStripMenuItem.Click
        Dim I As Long
        Dim J As Long
        For I = 0 To DataGridView1.GetCellCount(DataGridViewElementStates.Selected) - 1
            J = DataGridView1.SelectedCells(I).RowIndex
            Layer(J).Congela = 0
        Next
        CaricaLayers()
    End Sub

    Private Sub SpessoreToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SpessoreToolStripMenuItem.Click
        Dim Temp As String
        Dim I As Long
        Dim J As Long

        With Configura
            Temp = InputBox("Spessore Linea :", "Spessore Linea")
            ' Cancel and an empty entry both return an empty string and leave everything
            ' unchanged.
            If Temp = "" Then Exit Sub
            ' Val reads only the leading number: "2.5" gives 2.5, "2,5" gives 2 and "abc" gives 0.
            ' The value is stored in Configura before the check, so a rejected entry still remains
            ' there.
            .SpessoreDefault = Val(Temp)
            ' Only values above zero pass. For example "0" or "abc" give 0 and are rejected, and
            ' no layer is changed.
            If .SpessoreDefault <= 0 Or Not (IsNumeric(.SpessoreDefault)) Then
                MsgBox("E' richiesto un valore positivo>0" & vbCrLf & vbCrLf & "e NON Litri di vino!" & vbCrLf & "BEVI MANCO!")
                Exit Sub
            End If
            For I = 0 To DataGridView1.GetCellCount(DataGridViewElementStates.Selected) - 1
                J = DataGridView1.SelectedCells(I).RowIndex
                Layer(J).Spessore = .SpessoreDefault
            Next
        End With
        CaricaLayers()
    End Sub

    Private Sub DescrizioneToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DescrizioneToolStripMenuItem.Click
        Dim Temp As String
        Dim I As Long
        Dim J As Long
        With Configura
            Temp = InputBox("Descrizione :", "Descrizione")
            ' An empty entry aborts, so this path can never set a description back to empty.
            If Temp = "" Then Exit Sub
            .DescrizioneDefault = Temp
            For I = 0 To DataGridView1.GetCellCount(DataGridViewElementStates.Selected) - 1
                J = DataGridView1.SelectedCells(I).RowIndex
                Layer(J).Descrizione = .DescrizioneDefault
            Next
        End With
        CaricaLayers()
    End Sub

    Private Sub CongelareToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CongelareToolStripMenuItem.Click

    End Sub

    Private Sub NomeLayerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NomeLayerToolStripMenuItem.Click
        Dim Temp As String
        Dim I As Long
        Dim J As Long

        With Configura
            Temp = InputBox("Nome Layer :", "Nome Layer")
            If Temp = "" Then Exit Sub
            .Nome = Temp

            For I = 0 To LayerTot - 1
                ' The comparison is upper-cased, so "muro" is refused when "MURO" exists. It runs
                ' over all layers, including the selected ones, so re-entering a layer's own name
                ' is refused too.
                If UCase(.Nome) = UCase(Layer(I).Nome) Then
                    MsgBox("Nome esistente : " & .Nome)
                    Exit Sub
                End If
            Next

            ' Every selected row receives the same name.
            For I = 0 To DataGridView1.GetCellCount(DataGridViewElementStates.Selected) - 1
                J = DataGridView1.SelectedCells(I).RowIndex
                Layer(J).Nome = .Nome
            Next
        End With
        CaricaLayers()
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click

        ' The new layer takes slot LayerTot with fixed defaults. For example, with LayerTot = 3 it
        ' is named "Layer3" and gets Indice 3. Incrementing LayerTot afterwards is what makes
        ' CaricaLayers show it.
        Layer(LayerTot).Nome = "Layer" & Trim(LayerTot.ToString)
        Layer(LayerTot).Descrizione = ""
        Layer(LayerTot).Colore = "Black"
        Layer(LayerTot).Tratteggio = 0
        Layer(LayerTot).Spessore = 1
        Layer(LayerTot).Congela = 0
        Layer(LayerTot).Bloccato = 0
        Layer(LayerTot).Font = "Arial"
        Layer(LayerTot).HFont = 10
        Layer(LayerTot).Indice = LayerTot
        Layer(LayerTot).Corrente = 0
        LayerTot += 1
        CaricaLayers()
    End Sub

    Private Sub Layers_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        RigeneraTutto()
    End Sub

    Private Sub CorrenteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CorrenteToolStripMenuItem.Click
        Dim I As Long
        Dim J As Integer
        Dim N As Integer = DataGridView1.GetCellCount(DataGridViewElementStates.Selected)
        With Configura
            ' All flags are cleared first, so only one layer can end up current.
            For I = 0 To LayerTot - 1
                Layer(I).Corrente = 0
            Next
            For I = 0 To N - 1
                J = DataGridView1.SelectedCells(I).RowIndex
                .LayerCorrente = J
                Layer(J).Corrente = 1
                ' Only the first entry of SelectedCells is used, even if several rows are
                ' selected. With no selection the loop does not run, LayerCorrente keeps its old
                ' value, and CaricaLayers marks that layer again.
                Exit For
            Next
            ' LayerDefault follows the current layer.
            .LayerDefault = .LayerCorrente
        End With
        CaricaLayers()
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs)

    End Sub
End Class
