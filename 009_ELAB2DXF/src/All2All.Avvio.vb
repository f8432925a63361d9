''' <summary>
''' All2All's Load and start commands, the list edits that MACRO runs as All2All.X() (with TextFile),
''' and the menu events that open, copy, paste and save the list.
''' </summary>
Partial Public Class All2All
    Inherits System.Windows.Forms.Form

    ' Text of the last file or clipboard read, before it is split into the list.
    Public TextFile As String

    Public Sub EliminaRigheVuote()
        Dim i As Integer
        ' Walking from the last index down keeps RemoveAt from shifting rows not yet checked; a
        ' row of only spaces counts as empty and is removed too.
        For i = ListBox1.Items.Count - 1 To 0 Step -1
            If Trim(ListBox1.Items(i)) = "" Then ListBox1.Items.RemoveAt(i)
        Next
    End Sub

    ''' <summary>In every non-empty line of ListBox1, Cosa becomes Con.</summary>
    Private Sub SostituisciInRighe(Cosa As String, Con As String)
        Dim i As Integer
        For i = 0 To ListBox1.Items.Count - 1
            ' Empty rows are skipped, and Replace changes every occurrence in the row, not only
            ' the separators between fields.
            If ListBox1.Items(i) <> "" Then ListBox1.Items(i) = Replace(ListBox1.Items(i), Cosa, Con)
        Next
    End Sub

    Public Sub SpaziInVirgola()
        SostituisciInRighe(" ", ",")
    End Sub

    Public Sub TabInVirgola()
        SostituisciInRighe(vbTab, ",")
    End Sub

    Public Sub PipeInVirgola()
        SostituisciInRighe("|", ",")
    End Sub

    ''' <summary>
    ''' Decimal points become commas as well, so "100.5,200.3" turns into the four fields
    ''' "100,5,200,3".
    ''' </summary>
    Public Sub PuntoInVirgola()
        SostituisciInRighe(".", ",")
    End Sub

    Public Sub TabInPunto()
        SostituisciInRighe(vbTab, ".")
    End Sub

    Public Sub VirgolaInPipe()
        SostituisciInRighe(",", "|")
    End Sub

    Public Sub VirgolaInPunto()
        SostituisciInRighe(",", ".")
    End Sub

    Public Sub VirgolaInTab()
        SostituisciInRighe(",", vbTab)
    End Sub

    Public Sub RimuoviVirgoleASinistra()
        Dim i As Integer
        For i = 0 To ListBox1.Items.Count - 1
            ' TrimStart drops every leading comma, so ",,A" becomes "A" and empty first fields are
            ' lost along with the separators.
            ListBox1.Items(i) = CStr(ListBox1.Items(i)).TrimStart(",")
        Next
    End Sub

    Public Sub AggiungiVirgoleASinistra()
        Dim i As Integer
        For i = 0 To ListBox1.Items.Count - 1
            ' Each non-empty row gains one empty first field: "A,B" becomes ",A,B".
            If ListBox1.Items(i) <> "" Then ListBox1.Items(i) = "," & ListBox1.Items(i)
        Next
    End Sub

    Public Sub AggiungiVirgoleADestra()
        Dim i As Integer
        For i = 0 To ListBox1.Items.Count - 1
            If ListBox1.Items(i) <> "" Then ListBox1.Items(i) = ListBox1.Items(i) & ","
        Next
    End Sub

    ''' <summary>Reads back what All2All_Closing (or Dapregeoadxf before opening it) wrote in risorse\cfg.</summary>
    Private Sub All2All_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Cartella As String = CartellaJalraTro & "\risorse\cfg\"
        ' Mono's grid cannot size AllCells columns while they are being added: sized after.
        DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
        ' Five columns are the ones the exports read, Cells(0) to Cells(4).
        DataGridView1.ColumnCount = 5
        DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        ' Each file is read only if it exists; a missing one leaves that control as the designer
        ' set it.
        If Dir(Cartella & "All2All.TXT") <> "" Then
            ListBox1.Items.Clear()
            ' The empty element after the final vbCrLf that All2All_Closing writes becomes a blank
            ' row, which EliminaRigheVuote then drops.
            ListBox1.Items.AddRange(Split(My.Computer.FileSystem.ReadAllText(Cartella & "All2All.TXT"), vbCrLf))
            EliminaRigheVuote()
        End If
        If Dir(Cartella & "Libretto_All2All.TXT") <> "" Then
            ListBox2.Items.Clear()
            For Each Riga In Split(My.Computer.FileSystem.ReadAllText(Cartella & "Libretto_All2All.TXT"), vbCrLf)
                ' ListBox2 skips empty lines while loading instead of cleaning them afterwards.
                If Riga <> "" Then ListBox2.Items.Add(Riga)
            Next
        End If
        If Dir(Cartella & "Lavoro_All2All.TXT") <> "" Then
            Dim Lavoro As String = My.Computer.FileSystem.ReadAllText(Cartella & "Lavoro_All2All.TXT")
            ' An empty file keeps the default title.
            If Lavoro <> "" Then Text = Lavoro
        End If
        If Dir(Cartella & "Estratto_All2All.TXT") <> "" Then ToolStripLabel1.Text = My.Computer.FileSystem.ReadAllText(Cartella & "Estratto_All2All.TXT")
    End Sub

    ''' <summary>The launcher's commands that open All2All on a file or on the clipboard.</summary>
    Private Sub All2All_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Command() is the whole command-line text, trimmed and upper-cased, so " estrdati" also
        ' matches; any other text opens the form with nothing loaded.
        Select Case UCase(Trim(Command()))
            Case "DAXYZPREGEOADXF"
                ToolStripMenuItem8_Click(sender, e)
            Case "INCOLLAELABORAPREGEO"
                ToolStripMenuItem9_Click(sender, e)
            Case "ESTRDATI"
                ApriToolStripMenuItem_Click(sender, e)
        End Select
    End Sub

    Private Sub ApriToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ApriToolStripMenuItem.Click
        Dim openFileDialog1 As New OpenFileDialog
        openFileDialog1.Filter = "File CSV (*.CSV)|*.CSV|File TXT (*.TXT)|*.TXT|File XYZ (*.XYZ)|*.XYZ|Tutti i file (*.*)|*.*"
        openFileDialog1.FilterIndex = 1
        openFileDialog1.RestoreDirectory = False
        If openFileDialog1.ShowDialog() = DialogResult.OK Then
            ' The snapshot is taken only after OK, so cancelling the dialog leaves the undo
            ' history unchanged.
            SalvaUndoRedo()
            TextFile = My.Computer.FileSystem.ReadAllText(openFileDialog1.FileName)
            ListBox1.Items.Clear()
            ' Only CRLF splits lines, so a file with bare LF endings loads as a single row.
            ListBox1.Items.AddRange(Split(TextFile, vbCrLf))
            ' The title holds the file path, which Save As later proposes as the file name.
            Text = openFileDialog1.FileName
            EliminaRigheVuote()
        End If
    End Sub

    Private Sub CopiaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopiaToolStripMenuItem.Click
        Dim S As String = ""
        Dim i As Integer
        For i = 0 To ListBox1.Items.Count - 1
            S = S & ListBox1.Items(i) & vbCrLf
        Next
        ' With an empty list S stays empty and the clipboard keeps its previous content.
        If S <> "" Then Clipboard.SetText(S)
    End Sub

    Private Sub IncollaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IncollaToolStripMenuItem.Click
        ' As "Incolla in aggiunta" (ToolStripMenuItem1_Click), but the clipboard replaces the list.
        SalvaUndoRedo()
        TextFile = Clipboard.GetText
        ListBox1.Items.Clear()
        ' Unlike Apri, blank rows stay in the list and the title is not changed.
        ListBox1.Items.AddRange(Split(TextFile, vbCrLf))
    End Sub

    Private Sub SalvaConNomeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvaConNomeToolStripMenuItem.Click
        Dim saveFileDialog1 As New SaveFileDialog()
        ' GetFileName keeps only the last part of the title, so a title without a path is proposed
        ' as it stands.
        saveFileDialog1.FileName = Path.GetFileName(Text)
        saveFileDialog1.Filter = "File CSV (*.CSV)|*.CSV|File TXT (*.TXT)|*.TXT|Tutti i file (*.*)|*.*"
        saveFileDialog1.FilterIndex = 1
        saveFileDialog1.RestoreDirectory = False
        If saveFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim S As String = ""
            Dim i As Integer
            For i = 0 To ListBox1.Items.Count - 1
                S = S & ListBox1.Items(i) & vbCrLf
            Next
            ' False overwrites any existing file, and ASCII writes non-ASCII characters as "?".
            My.Computer.FileSystem.WriteAllText(saveFileDialog1.FileName, S, False, System.Text.Encoding.ASCII)
            Text = saveFileDialog1.FileName
        End If
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Close()
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        SalvaUndoRedo()
        ListBox1.Items.Clear()
        ' One row is what the exports treat as an empty table.
        DataGridView1.RowCount = 1
    End Sub

    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click
        ScattaUnaFoto()
    End Sub
End Class
