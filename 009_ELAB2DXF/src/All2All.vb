' Edits a list of comma-separated text lines held in ListBox1 and exports them as a point table.
' Most methods rewrite each line in place: they move or swap fields, trim spaces, remove quotes,
' turn semicolons into commas, collapse double commas, or reorder lines by their first field.
' ListBox1 is the state these methods share. InviaTabella copies it into the five columns of
' DataGridView1, and EspDXF depends on that table and on ListBox2 to write the CSV, XYZ, DAT and
' temp files before calling DaElabPregeoADXF. ModificaDiretta sends the list to Notepad through a
' temp file and reloads it.
Imports System.IO

Partial Public Class All2All
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves the chosen 1-based field of each non-empty line to the end of the line. For example,
    ''' "a,b,c" with field 2 gives {"a","","c,b"}, which joins to "a,,c,b"; the second loop then
    ''' turns this into "a,c,b".
    ''' </summary>
    Public Sub SpostaCampoADX()
        Dim Campo As String = InputBox("Inserisci Colonna/Campi", "Seleziona Colonna/Campo")
        If Campo = "" Or Val(Campo) <= 0 Then
            MsgBox("Inserire Numero colonna/Campo")
            Exit Sub
        End If

        ' Val reads the typed text as a number, and subtracting 1 turns the 1-based field number
        ' into an array index.
        Dim Colonna As Integer = Val(Campo) - 1
        Dim i As Integer
        For i = 0 To ListBox1.Items.Count - 1
            If ListBox1.Items.Item(i) <> "" Then
                Dim riga = Split(ListBox1.Items(i), ",")
                Campo = riga(Colonna)
                riga(Colonna) = ""
                ' The moved field is appended to the last element instead of being added as a new
                ' one, so the array keeps its size and the blanked slot becomes the ",," that is
                ' removed below.
                riga(UBound(riga)) = riga(UBound(riga)) & "," & Campo
                ListBox1.Items(i) = Join(riga, ",")
            End If
        Next
        'elimina evemtuali virgole doppie
        For i = 0 To ListBox1.Items.Count - 1
            ' Replace makes one pass over non-overlapping pairs, so a run of three commas still
            ' leaves ",,".
            If ListBox1.Items.Item(i) <> "" Then ListBox1.Items(i) = Replace(ListBox1.Items.Item(i), ",,", ",")
        Next
    End Sub

    Private Sub ToolStripButton21_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Runs a single pass, so ",,," becomes ",," rather than ",". Call it again to collapse longer
    ''' runs.
    ''' </summary>
    Public Sub Sostituisci2VirgoleCon1()
        'elimina evemtuali virgole doppie
        Dim i As Integer
        For i = 0 To ListBox1.Items.Count - 1
            If ListBox1.Items.Item(i) <> "" Then ListBox1.Items(i) = Replace(ListBox1.Items.Item(i), ",,", ",")
        Next
    End Sub

    Private Sub ToolStripButton20_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Moves the chosen 1-based field of each non-empty line to the front. For example, "a,b,c"
    ''' with field 2 gives {"a","","c"}, then "b,a,,c", which the cleanup loop turns into "b,a,c".
    ''' </summary>
    Public Sub SpostaCampoASX()

        Dim Campo As String = InputBox("Inserisci il numero della Colonna/Campo da spostare", "Sposta Colonna/Campo")
        If Campo = "" Or Val(Campo) <= 0 Then
            MsgBox("Inserire Numero colonna/Campo")
            Exit Sub
        End If

        Dim Colonna As Integer = Val(Campo) - 1
        Dim i As Integer
        For i = 0 To ListBox1.Items.Count - 1
            If ListBox1.Items.Item(i) <> "" Then
                Dim riga = Split(ListBox1.Items(i), ",")
                Campo = riga(Colonna)
                riga(Colonna) = ""
                ListBox1.Items(i) = Campo & "," & Join(riga, ",")
            End If
        Next

        'elimina evemtuali virgole doppie
        For i = 0 To ListBox1.Items.Count - 1
            If ListBox1.Items.Item(i) <> "" Then ListBox1.Items(i) = Replace(ListBox1.Items.Item(i), ",,", ",")
        Next

    End Sub

    Private Sub ModificaDirettaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ModificaDirettaToolStripMenuItem.Click
        ' The undo state is saved before the list is replaced by whatever comes back from the
        ' editor.
        SalvaUndoRedo()
        JalraTro.FileRemoto = JalraTro.CartellaJalraTro & "\temp\" & "tempfile.TXT"
        Dim MioFile As String
        Dim i As Integer
        For i = 0 To ListBox1.Items.Count - 1
            ' Blank or space-only lines are left out of the file sent to the editor.
            If Trim(ListBox1.Items.Item(i)) <> "" Then MioFile = MioFile & ListBox1.Items.Item(i) & vbCrLf
        Next
        My.Computer.FileSystem.WriteAllText(JalraTro.FileRemoto, MioFile, False, System.Text.Encoding.UTF8)
        Dim p As Process = Process.Start("Notepad.exe", JalraTro.FileRemoto)
        ' Blocks the form until Notepad is closed. Reading the file any earlier would miss the
        ' user's edits.
        p.WaitForExit()
        ListBox1.Items.Clear()
        TextFile = My.Computer.FileSystem.ReadAllText(JalraTro.FileRemoto)
        Dim arrLines
        ' The last written line ends with vbCrLf, so Split yields a trailing empty item.
        ' EliminaRigheVuote is then called to drop it along with any other empty lines.
        arrLines = Split(TextFile, vbCrLf)
        ListBox1.Items.AddRange(arrLines)
        EliminaRigheVuote()
    End Sub

    Private Sub ToolStripButton22_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Trims the spaces around every field while keeping the number of fields. For example, " a , b
    ''' " becomes "a,b".
    ''' </summary>
    Public Sub EliminaSpaziEstremiCampi()
        Dim Campo
        Dim i, j As Integer
        For i = 0 To ListBox1.Items.Count - 1
            Campo = Split(ListBox1.Items.Item(i), ",")
            For j = 0 To UBound(Campo)
                Campo(j) = Trim(Campo(j))
            Next
            ListBox1.Items.Item(i) = Join(Campo, ",")
        Next
    End Sub
    ''' <summary>
    ''' Only the two ends of each line are trimmed; spaces next to inner commas stay.
    ''' </summary>
    Public Sub EliminaSpaziEstremi()
        Dim i As Integer
        For i = 0 To ListBox1.Items.Count - 1
            ListBox1.Items.Item(i) = Trim(ListBox1.Items.Item(i))
        Next
    End Sub

    Private Sub VisualizzaDXFToolStripMenuItem_Click(sender As Object, e As EventArgs)
    End Sub
    ''' <summary>
    ''' Refreshes the table from ListBox1 and then chooses the target path. It writes the same point
    ''' text to a temp file and to .CSV and .XYZ files, writes ListBox2 to a temp file and a .DAT
    ''' file, handles the EMP/PNG companions, and finally calls DaElaborazionePregeoADXF.
    ''' </summary>
    Public Sub EspDXF()
        EliminaRigheVuote()
        InviaTabella()
        ' After InviaTabella the grid starts with one row, so a count of 1 means no line with a
        ' comma was loaded.
        If DataGridView1.RowCount = 1 Then
            MsgBox("Tabella vuota!" & vbCrLf & vbCrLf & "Utilizzare il comando ''Invio a Tabella''" & vbCrLf & "o usa separatori Virgola.")
            Exit Sub
        End If

        ' Create an instance of the SaveFileDialog class.
        Dim saveFileDialog1 As New SaveFileDialog()
        Dim FileDaEsportare As String = ""
        Dim i As Integer

        ' Set filter options and filter index.
        saveFileDialog1.FileName = Path.GetFileNameWithoutExtension(Text)
        saveFileDialog1.Title = "Esporta DXF"
        saveFileDialog1.Filter = "Nome file DXF da creare (*.dxf)|*.dxf"
        saveFileDialog1.FilterIndex = 1
        saveFileDialog1.RestoreDirectory = False

        ' "OUTDP" counts as no preset path, so the save dialog is shown.
        If Libretto2DXF = "OUTDP" Then Libretto2DXF = ""

        If Libretto2DXF <> "" Then
            Dim Elementi = Split(Libretto2DXF, "|")
            ' A preset value must contain "|". The text after the first "|" is used as the target
            ' path without asking the user.
            JalraTro.FileRemoto = Elementi(1)
        Else

            If saveFileDialog1.ShowDialog() = DialogResult.OK Then
                JalraTro.FileRemoto = saveFileDialog1.FileName
            Else
                Exit Sub
            End If
        End If

        Text = JalraTro.FileRemoto

        'Scrive ESPORTA_PUNTI_ELABORATI.TXT e i file CSV e XYZ
        FileDaEsportare = ""
        ' The loop stops at RowCount - 2 because the last grid row is the one left by
        ' InviaTabella's reset, not a data row. Each row becomes its five cells joined with
        ' commas.
        For i = 0 To DataGridView1.RowCount - 2
            FileDaEsportare = FileDaEsportare & DataGridView1.Rows.Item(i).Cells(0).Value & "," _
                & DataGridView1.Rows.Item(i).Cells(1).Value & "," _
                & DataGridView1.Rows.Item(i).Cells(2).Value & "," _
                & DataGridView1.Rows.Item(i).Cells(3).Value & "," _
                & DataGridView1.Rows.Item(i).Cells(4).Value & vbCrLf
        Next

        ' Every file in the TEMP folder is deleted before the new files are written. The Dir check
        ' skips Kill when the folder holds no files.
        If Dir(JalraTro.CartellaJalraTro & "\TEMP\*.*") <> "" Then Kill(JalraTro.CartellaJalraTro & "\TEMP\*.*")
        My.Computer.FileSystem.WriteAllText(JalraTro.CartellaJalraTro & "\TEMP\ESPORTA_PUNTI_ELABORATI.TXT", FileDaEsportare, False, System.Text.Encoding.ASCII)
        ' ChangeExtension swaps the .dxf extension, so the CSV, XYZ and DAT files sit next to the
        ' DXF and share its base name.
        My.Computer.FileSystem.WriteAllText(Path.ChangeExtension(JalraTro.FileRemoto, "CSV"), FileDaEsportare, False, System.Text.Encoding.ASCII)
        My.Computer.FileSystem.WriteAllText(Path.ChangeExtension(JalraTro.FileRemoto, "XYZ"), FileDaEsportare, False, System.Text.Encoding.ASCII)

        'Scrive ESPORTA_LIBRETTO.TXT e il file DAT
        FileDaEsportare = ""
        For i = 0 To ListBox2.Items.Count - 1
            FileDaEsportare = FileDaEsportare & ListBox2.Items.Item(i) & vbCrLf
        Next
        My.Computer.FileSystem.WriteAllText(JalraTro.CartellaJalraTro & "\temp\" & "ESPORTA_LIBRETTO.TXT", FileDaEsportare, False, System.Text.Encoding.ASCII)
        My.Computer.FileSystem.WriteAllText(Path.ChangeExtension(JalraTro.FileRemoto, "DAT"), FileDaEsportare, False, System.Text.Encoding.ASCII)

        'Copia il file Emp se esite
        Dim NomeFile As String = ToolStripLabel1.Text
        ' The toolbar label holds the source file path. Line breaks are removed before it is used
        ' as a path.
        NomeFile = Replace(NomeFile, vbCrLf, "")
        ' "ESTRATTO" means there is no source file to copy from, so any old EMP/PNG files next to
        ' the target are deleted instead.
        If UCase(NomeFile) = "ESTRATTO" Then
            If Dir(Path.ChangeExtension(JalraTro.FileRemoto, "EMP")) <> "" Then Kill(Path.ChangeExtension(JalraTro.FileRemoto, "EMP"))
            If Dir(Path.ChangeExtension(JalraTro.FileRemoto, "PNG")) <> "" Then Kill(Path.ChangeExtension(JalraTro.FileRemoto, "PNG"))
        Else
            If Dir(Path.ChangeExtension(NomeFile, "EMP")) <> "" Then FileCopy(Path.ChangeExtension(NomeFile, "EMP"), Path.ChangeExtension(JalraTro.FileRemoto, "EMP"))
            If Dir(Path.ChangeExtension(NomeFile, "PNG")) <> "" Then FileCopy(Path.ChangeExtension(NomeFile, "PNG"), Path.ChangeExtension(JalraTro.FileRemoto, "PNG"))
        End If
        ' Called last, once the temp and companion files exist.
        DaElabPregeoADXF.DaElaborazionePregeoADXF()
    End Sub

    Private Sub ToolStripButton23_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Swaps the second and third fields of each non-blank line; the first field and any later
    ''' fields stay where they are.
    ''' </summary>
    Public Sub Nord_Est()
        'Scambia X e Y
        Dim j As Integer
        Dim Campo As String
        Dim Elementi
        For j = 0 To ListBox1.Items.Count - 1
            If Trim(ListBox1.Items(j)) <> "" Then
                Elementi = Split(ListBox1.Items(j), ",")
                Campo = Elementi(1)
                Elementi(1) = Elementi(2)
                Elementi(2) = Campo
                ListBox1.Items(j) = Join(Elementi, ",")
            End If
        Next
    End Sub

    Private Sub ToolStripButton24_Click(sender As Object, e As EventArgs)
        RiordinoCrescente()
    End Sub

    ''' <summary>
    ''' Copies the non-blank lines into ListBox3, padding a numeric first field on the left to 15
    ''' characters so that text comparison orders it by value. For example, "9" becomes "
    ''' 9" and comes before "            10". The lines are then copied back in ListBox3's order.
    ''' </summary>
    Public Sub RiordinoCrescente()
        Dim Sort As String
        Dim i As Integer
        Dim Elementi
        ListBox3.Items.Clear()
        For i = 0 To ListBox1.Items.Count - 1
            If Trim(ListBox1.Items(i)) <> "" Then
                Elementi = Split(ListBox1.Items(i), ",")
                If IsNumeric(Elementi(0)) Then
                    Sort = Strings.Right("                  " & Elementi(0), 15)
                    Elementi(0) = Sort
                End If
                ListBox3.Items.Add(Join(Elementi, ","))
            End If
        Next
        ListBox1.Items.Clear()
        For i = 0 To ListBox3.Items.Count - 1
            ' Trim removes the padding again, so the fields return to their original text.
            ListBox1.Items.Add(Trim(ListBox3.Items(i)))
        Next
    End Sub


    Public Sub RiordinoDecrescente()
        Dim Sort As String
        Dim i As Integer
        Dim Elementi
        ListBox3.Items.Clear()
        For i = 0 To ListBox1.Items.Count - 1
            If Trim(ListBox1.Items(i)) <> "" Then
                Elementi = Split(ListBox1.Items(i), ",")
                If IsNumeric(Elementi(0)) Then
                    Sort = Strings.Right("                  " & Elementi(0), 15)
                    Elementi(0) = Sort
                End If
                ListBox3.Items.Add(Join(Elementi, ","))
            End If
        Next
        ListBox1.Items.Clear()
        ' Same as the ascending method, except that ListBox3 is read from its end, so the lines
        ' come back in reverse order.
        For i = ListBox3.Items.Count - 1 To 0 Step -1
            ListBox1.Items.Add(Trim(ListBox3.Items(i)))
        Next
    End Sub

    Private Sub ToolStripButton25_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub ToolStripButton26_Click(sender As Object, e As EventArgs)
    End Sub

    Public Sub PuntoEVirgolaInVirgola()
        'sostituisce i punti e virgola con virgole
        Dim i As Integer
        For i = 0 To ListBox1.Items.Count - 1
            If ListBox1.Items.Item(i) <> "" Then ListBox1.Items(i) = Replace(ListBox1.Items.Item(i), ";", ",")
        Next
    End Sub

    Public Sub InviaTabella()
        ' Refresh repaints the form so the label shows before the loop starts, since the loop does
        ' not return control to the form.
        Label1.Visible = True
        Refresh()
        ' Setting RowCount to 1 discards the previous rows, leaving only the row that EspDXF
        ' skips.
        DataGridView1.RowCount = 1
        Dim i, Riga As Integer
        For i = 0 To ListBox1.Items.Count - 1
            ' Lines without a comma get no table row; the cells go to the row just added.
            ' Appending "," lets a four-field line split into five items, leaving an empty fifth
            ' cell; a line with fewer than four fields raises an index error.
            If InStr(ListBox1.Items(i), ",") Then
                Riga = DataGridView1.Rows.Add()
                Dim Elementi = Split(ListBox1.Items(i) & ",", ",")
                DataGridView1.Rows.Item(Riga).Cells(0).Value = Elementi(0)
                DataGridView1.Rows.Item(Riga).Cells(1).Value = Elementi(1)
                DataGridView1.Rows.Item(Riga).Cells(2).Value = Elementi(2)
                DataGridView1.Rows.Item(Riga).Cells(3).Value = Elementi(3)
                DataGridView1.Rows.Item(Riga).Cells(4).Value = Elementi(4)
            End If
        Next
        Label1.Visible = False
    End Sub

    Public Sub EliminaVirgolette()
        'elimina le virgolette
        Dim i As Integer
        For i = 0 To ListBox1.Items.Count - 1
            ' Chr(34) is the double-quote character; every occurrence is removed, not just the
            ' ones around a field.
            If ListBox1.Items.Item(i) <> "" Then ListBox1.Items(i) = Replace(ListBox1.Items.Item(i), Chr(34), "")
        Next
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged

    End Sub

    Private Sub ListBox1_DoubleClick(sender As Object, e As EventArgs) Handles ListBox1.DoubleClick
        ' Get selected index.
        Dim index As Integer = ListBox1.SelectedIndex
        ' SelectedIndex is -1 when no line is selected.
        If index < 0 Then Exit Sub
        If MsgBox("Eliminare la riga selezionata?", vbYesNo) = vbYes Then ListBox1.Items.RemoveAt(index)
    End Sub
End Class
