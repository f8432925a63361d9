Imports System.ComponentModel

Public Class Ditte
    ''' <summary>
    ''' Ends with a backslash because every other method appends file names directly to this path.
    ''' </summary>
    Public CartellaDitte As String = CartellaJalraTro & "\archivi\DITTE\"

    Private Sub Ditte_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim colore As String = GetSetting("JalraTroMappa", "Configura", "Colore", "White")
        Me.BackColor = Color.FromName(colore)

        ' Does nothing if the folder already exists, and ensures that the GetFiles call in
        ' SoloDitte finds a folder to read.
        System.IO.Directory.CreateDirectory(CartellaDitte)
        Call SoloDitte()

        ' Counts the names SoloDitte has just loaded.
        Label1.Text = "Numero File : " & ListBox1.Items.Count.ToString

        Cartella.Text = CartellaDitte
        Cartella.Font = BarraSotto.Font

    End Sub

    ''' <summary>
    ''' Lists the files whose path contains ".TXT" (any case) and "DITTE-" (exact case) and that are
    ''' longer than 10 bytes. It keeps only the file name, because RicaricaDitte and
    ''' ToolStripButton5 prepend CartellaDitte. ListBox2 is cleared so it never shows lines from a
    ''' file that is no longer listed.
    ''' </summary>
    Public Sub SoloDitte()
        ListBox1.Items.Clear()
        ListBox2.Items.Clear()


        For Each Categoria As String In My.Computer.FileSystem.GetFiles(CartellaDitte)
            If InStr(UCase(Categoria), ".TXT") > 0 And InStr(Categoria, "DITTE-") > 0 Then
                ' Turns any slashes into backslashes and keeps the last segment, e.g.
                ' "...\DITTE\DITTE-A-B.txt" gives "DITTE-A-B.txt".
                Dim NomeCat = Split(Replace(Categoria, "/", "\"), "\")
                If FileLen(Categoria) > 10 Then
                    ListBox1.Items.Add(NomeCat(UBound(NomeCat)))
                End If
            End If
        Next
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        Call RicaricaDitte()
    End Sub

    Public Sub RicaricaDitte()
        ListBox2.Items.Clear()
        If ListBox1.SelectedIndex < 0 Then Exit Sub

        Me.Text = "Archivio Ditte : " & ListBox1.Items(ListBox1.SelectedIndex)

        Dim Leggi As String = My.Computer.FileSystem.ReadAllText(CartellaDitte & ListBox1.Items(ListBox1.SelectedIndex))
        Dim Spezza = Split(Leggi, vbNewLine)
        ' Skips the text after the final vbNewLine. Files written here and by
        ' CaricaDitteDaEstratti end with a newline, so that segment is empty.
        For k As Long = 0 To UBound(Spezza) - 1
            ListBox2.Items.Add(Spezza(k))
        Next
        ' Walks backwards so that RemoveAt never shifts an index not yet visited. It removes only
        ' adjacent repeats: A,A,B,A becomes A,B,A.
        For k As Long = ListBox2.Items.Count - 1 To 1 Step -1
            If ListBox2.Items(k) = ListBox2.Items(k - 1) Then ' Gestione Doppioni
                ListBox2.Items.RemoveAt(k)
            End If
        Next

        Label2.Text = "Possessori : " & ListBox2.Items.Count.ToString
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click

        Call ScattaUnaFoto()

    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click


    End Sub

    Private Sub ListBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox2.SelectedIndexChanged
        If ListBox2.SelectedIndex < 0 Then Exit Sub
        ' Copies the selected line into TextBox1.
        TextBox1.Text = ListBox2.Items(ListBox2.SelectedIndex)
    End Sub

    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs)

    End Sub

    Public Sub CaricaDitteDaEstratti()
        FolderBrowserDialog1.Description = "Seleziona la cartella EStratti"
        If FolderBrowserDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub

        Dim CartellaEstrazioni = FolderBrowserDialog1.SelectedPath
        If Trim(CartellaEstrazioni) = "" Then Exit Sub

        ' ListBox1 briefly holds full .EMP paths. The SoloDitte call at the end replaces them with
        ' file names.
        ListBox1.Items.Clear()

        For Each Categoria As String In My.Computer.FileSystem.GetFiles(CartellaEstrazioni)
            If InStr(UCase(Categoria), ".EMP") <> 0 Then ListBox1.Items.Add(Categoria)
        Next


        Dim TestoDitta As String
        Dim NuovaDitta As String
        Dim Spezza, Ln

        Dim n As Long

        For N = 0 To ListBox1.Items.Count - 1
            TestoDitta = My.Computer.FileSystem.ReadAllText(ListBox1.Items(N))

            NuovaDitta = ""
            Spezza = Split(TestoDitta, vbNewLine)
            ' The "||||" padding guarantees that Ln(3) and Ln(4) exist. A first line "X|Y" gives
            ' empty fields, so its file becomes "DITTE--.txt".
            Ln = Split(Spezza(0) & "||||", "|")

            If InStr(Spezza(0), "AUTOALLESTITO") > 0 Then GoTo Prossimo
            ' Dir$ returns an empty string when no file matches. In that case the text starts
            ' empty; otherwise new lines are added to the existing content.
            If Dir$(CartellaDitte & "DITTE-" & Ln(3) & "-" & Ln(4) & ".txt") <> "" Then NuovaDitta = My.Computer.FileSystem.ReadAllText(CartellaDitte & "DITTE-" & Ln(3) & "-" & Ln(4) & ".txt")

            For k As Long = 0 To UBound(Spezza) - 1
                If InStr(Spezza(k), "6|DITTA|") > 0 Then
                    ' This is a substring test, so a line contained inside a longer line already
                    ' present is treated as present too.
                    If InStr(NuovaDitta, Spezza(k)) <= 0 Then
                        NuovaDitta = NuovaDitta & Spezza(k) & vbNewLine
                    End If
                End If
            Next

            ' Overwrites the file in ASCII, so any non-ASCII character is saved as "?".
            My.Computer.FileSystem.WriteAllText(CartellaDitte & "DITTE-" & Ln(3) & "-" & Ln(4) & ".txt", NuovaDitta, False, System.Text.Encoding.ASCII)
Prossimo:
        Next

        Call SoloDitte()

    End Sub

    Private Sub ToolStripButton9_Click(sender As Object, e As EventArgs)


    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' Opens the folder in the shell. Windows paths ignore case, so this is the same folder as
        ' CartellaDitte.
        Diagnostics.Process.Start(CartellaJalraTro & "\ARCHIVI\DITTE\")
    End Sub

    Private Sub ToolStripButton9_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton9.Click
        For Each NomeFile As String In My.Computer.FileSystem.GetFiles(CartellaDitte)
            If InStr(UCase(NomeFile), ".TXT") > 0 And InStr(NomeFile, "DITTE-") > 0 Then
                ' SoloDitte hides files of 10 bytes or fewer; this removes those under 10 bytes
                ' and then refreshes the list.
                If FileLen(NomeFile) < 10 Then Kill(NomeFile)
            End If
        Next
        Call SoloDitte()
        MsgBox("Fatto!")
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles BarraSotto.ItemClicked

    End Sub

    Private Sub ImportaDaEstrattiToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub CopiaPerFoglioElettronicoToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub EditCopiaModificaToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripDropDownButton2_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripButton2_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Call CaricaDitteDaEstratti()
    End Sub

    ''' <summary>
    ''' Writes the de-duplicated lines of ListBox2 back over the selected file. It then opens the
    ''' file in Notepad and reloads it once Notepad closes.
    ''' </summary>
    Private Sub ToolStripButton5_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        Dim i As Long
        Dim work As String = ""

        ' ArchivioDitte is a shared variable and keeps this text after the method ends.
        ArchivioDitte = ""
        For i = 0 To ListBox2.Items.Count - 1
            work = ListBox2.Items(i)
            ArchivioDitte = ArchivioDitte & work & vbCrLf
        Next

        Clipboard.Clear()
        ' ListBox2 is filled only by RicaricaDitte after a selection in ListBox1, so a non-empty
        ' text means the ListBox1 index used below is valid.
        If ArchivioDitte = "" Then Exit Sub

        My.Computer.FileSystem.WriteAllText(CartellaDitte & ListBox1.Items(ListBox1.SelectedIndex), ArchivioDitte, False, System.Text.Encoding.ASCII)

        Dim MyFile As Process

        MyFile = Process.Start("NOTEPAD.EXE", CartellaDitte & ListBox1.Items(ListBox1.SelectedIndex))
        ' Blocks the form until Notepad exits, so the reload picks up the user's edits.
        MyFile.WaitForExit()

        Call RicaricaDitte()
    End Sub

    Private Sub ToolStripButton6_Click_1(sender As Object, e As EventArgs)

    End Sub

    Private Sub Ditte_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked
        NomeGuida = "16_NorleTec_Ditte.pdf"
        ScaricaGuida()
        ' Cancelling stops the form's built-in help mode after the guide has been handled.
        e.Cancel = True
    End Sub

    Private Sub ToolStripButton8_Click_1(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripButton8_Click_2(sender As Object, e As EventArgs)

    End Sub

    Private Sub CopiaPerSpredsheetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopiaPerSpredsheetToolStripMenuItem.Click
        Dim work As String
        Dim ut As String = ""

        Clipboard.Clear()
        For i As Long = 0 To ListBox2.Items.Count - 1
            work = ListBox2.Items(i)
            ' Pipes, "per " and commas all become tabs so each piece lands in its own spreadsheet
            ' column, e.g. "a|b,c" becomes "a", "b", "c".
            work = Replace(work, "|", vbTab)
            work = Replace(work, "per ", "per" & vbTab)
            work = Replace(work, ",", vbTab)
            ut = ut & work & vbCrLf
        Next
        If ut = "" Then Exit Sub
        Clipboard.SetText(ut)
        MsgBox("Fatto!", MsgBoxStyle.Exclamation)
    End Sub

    Private Sub CopiaPerPregeoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopiaPerPregeoToolStripMenuItem.Click
        Clipboard.Clear()
        If ListBox2.SelectedIndex < 0 Then
            MsgBox("Selezionare una Riga!")
            Exit Sub
        End If
        Dim RigaSelezionata As String = ListBox2.Items(ListBox2.SelectedIndex)
        ' The selected line needs at least six "|" fields; fields 3, 4 and 5 are joined around "
        ' CF ".
        Dim Spezzo = Split(RigaSelezionata, "|")
        Dim Ut As String = Spezzo(3) & " CF " & Spezzo(4) & " " & Spezzo(5)
        ' Backticks become apostrophes and commas become spaces before the text is trimmed and
        ' copied.
        Ut = Replace(Ut, "`", "'")
        Ut = Replace(Ut, ",", " ")
        Clipboard.SetText(Trim(Ut))
        MsgBox(Trim(Ut) & vbCrLf & vbCrLf & "Fatto!")
    End Sub
End Class
