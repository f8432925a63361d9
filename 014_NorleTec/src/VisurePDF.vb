' Keeps an archive of PDF files in CartellaJalraTro\ARCHIVI\VISURE, lists it, and turns the
' selected file into text by running pdftotext.exe from the application folder, which writes a
' .TXT file beside the PDF. The selection handler shows that text, lists it line by line, copies
' the block between "DIRITTI E ONERI REALI" and "DATI DERIVANTI DA" to the clipboard, then calls
' AnalizzaVisura. AnalizzaVisura reads TextBox1, so the text box must be filled first. Toolbar
' buttons import a PDF, open the selected one, call ScattaUnaFoto or close the form.
Imports System.IO

Public Class VisurePDF
    Private Sub VisurePDF_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Colore2 As String
        ' The background colour name is read from the saved application settings, with "White"
        ' used when nothing has been saved.
        Colore2 = GetSetting("JalraTroMappa", "Configura", "Colore", "White")
        Me.BackColor = Color.FromName(Colore2)

        ' Creating the folder first lets GetFiles below succeed on first use; CreateDirectory does
        ' nothing when the folder already exists.
        IO.Directory.CreateDirectory(CartellaJalraTro & "\ARCHIVI\VISURE")
        CaricaArchivioVisure()
    End Sub
    ''' <summary>
    ''' Public so it can refresh the list from outside, which is why the folder is ensured here as
    ''' well as in Load.
    ''' </summary>
    Public Sub CaricaArchivioVisure()
        ListBox2.Items.Clear()
        IO.Directory.CreateDirectory(CartellaJalraTro & "\ARCHIVI\VISURE")
        For Each FileChiave As String In My.Computer.FileSystem.GetFiles(CartellaJalraTro & "\ARCHIVI\VISURE")
            ' The path is upper-cased before the extension is taken, so ".pdf" and ".Pdf" also
            ' match; only the bare file name is stored, and the other handlers rebuild the full
            ' path.
            If Path.GetExtension(UCase(FileChiave)) = ".PDF" Then
                ListBox2.Items.Add(Path.GetFileName(FileChiave))
            End If
        Next

    End Sub

    Private Sub ListBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox2.SelectedIndexChanged
        Dim Stringa2, ua As String
        Dim Tmp2

        Dim FileEstrattore As String = Application.StartupPath & "\pdftotext.exe"
        Dim FilePDF As String = CartellaJalraTro & "\archivi\VISURE\" & ListBox2.Items(ListBox2.SelectedIndex)

        FileRemoto = FilePDF

        Dim PDFPath = FileRemoto
        ' pdftotext given only an input path writes name.txt beside it, and Windows paths ignore
        ' case, so this is where the extracted text will be.
        Dim TextPath = Path.ChangeExtension(FileRemoto, "TXT")


        Dim ps As New Process()
        With ps
            .StartInfo.FileName = FileEstrattore
            .StartInfo.Arguments = String.Format("""{0}""", PDFPath)
            .StartInfo.UseShellExecute = False
            .StartInfo.RedirectStandardOutput = True
            .StartInfo.CreateNoWindow = True
        End With
        ps.Start()
        ' Blocking until the extractor exits ensures the text file is complete before it is read.
        ps.WaitForExit()
        ps.Close()

        Stringa2 = My.Computer.FileSystem.ReadAllText(TextPath)
        ' One Replace pass only halves blank runs: "A" + three CRLF + "B" becomes "A" + two CRLF +
        ' "B".
        Stringa2 = Replace(Stringa2, vbCrLf & vbCrLf, vbCrLf)
        TextBox1.Text = ""
        TextBox1.Text = Stringa2

        Tmp2 = Split(Stringa2, vbCrLf)
        ListBox1.Items.Clear()
        ListBox1.Items.AddRange(Tmp2)

        Stringa2 = TextBox1.Text


        ' Both markers must be present for Tmp2(1) and Tmp2(0) to exist; InStr is 1-based, so the
        ' first header must begin after the ninth character.
        If InStr(Stringa2, "DIRITTI E ONERI REALI" & vbCrLf) > 9 And InStr(Stringa2, "DATI DERIVANTI DA") > 0 Then
            Tmp2 = Split(Stringa2, "DIRITTI E ONERI REALI" & vbCrLf)
            Stringa2 = Tmp2(1)
            Tmp2 = Split(Stringa2, "DATI DERIVANTI DA" & vbCrLf)
            Stringa2 = Tmp2(0)
            Stringa2 = Replace(Stringa2, vbCrLf & vbCrLf, vbCrLf)
            Stringa2 = Trim(Stringa2)
            ' After trimming, the first remaining character is also dropped before copying.
            Stringa2 = Mid(Stringa2, 2)
            Clipboard.SetText(Stringa2)
        End If
        AnalizzaVisura()

    End Sub
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Dim saveFileDialog1 As New OpenFileDialog()

        Dim NomeFileBackup As String
        With saveFileDialog1
            .Title = "Seleziona una Visura PDF"
            .Filter = "Visura PDF (*.PDF)|*.PDF"
            .Multiselect = False
            .RestoreDirectory = False
            .Multiselect = False

        End With

        If saveFileDialog1.ShowDialog() = DialogResult.OK Then
            NomeFileBackup = saveFileDialog1.FileName
            ' The copy keeps the original file name, and the list is appended to without reloading
            ' the folder.
            FileCopy(NomeFileBackup, CartellaJalraTro & "\archivi\VISURE\" & Path.GetFileName(NomeFileBackup))
            ListBox2.Items.Add(Path.GetFileName(NomeFileBackup))

        End If

    End Sub
    ''' <summary>
    ''' The first matching header phrase in the text chooses the branch, so the ElseIf order decides
    ''' the result when several phrases appear.
    ''' </summary>
    Public Sub AnalizzaVisura()
        ListBox3.Items.Clear()
        Dim Tmp1 As String = TextBox1.Text
        Dim Tmp2
        Dim Voce0 As Integer
        Dim Stringa2 As String
        Dim Tmp3
        Dim Voce1 As Integer

        If InStr(Tmp1, ("Visura attuale sintetica per soggetto")) > 0 Then

            ListBox3.Items.Add("Visura attuale sintetica per soggetto")

            Tmp2 = Split(Tmp1, vbCrLf)
            ' Stopping at UBound - 1 leaves the last line unchecked.
            For Voce0 = 0 To UBound(Tmp2) - 1
                Tmp1 = Tmp2(Voce0)

                If InStr(Tmp1, "comune di") > 0 Then
                    Tmp3 = Split(Tmp1, "comune di ")
                    Stringa2 = Tmp3(1)
                    ListBox3.Items.Add("comune di " & Tmp3(1))

                End If
            Next
            Tmp1 = TextBox1.Text
            Tmp3 = Split(Tmp1, "DIRITTI E ONERI REALI" & vbCrLf)
            ' Without the header, only the comune lines are listed.
            If UBound(Tmp3) < 1 Then Exit Sub
            Stringa2 = Tmp3(1)
            Tmp3 = Split(Stringa2, "DATI DERIVANTI DA")
            Stringa2 = Tmp3(0)
            Tmp3 = Split(Stringa2, vbCrLf)

            For Voce1 = 0 To UBound(Tmp3) - 2 Step 3
                ListBox3.Items.Add(Tmp3(Voce1) & " " & Tmp3(Voce1 + 1) & " " & Tmp3(Voce1 + 2))
            Next


        ElseIf InStr(Tmp1, ("Visura per soggetto")) > 0 Then

            ListBox3.Items.Add("Visura per soggetto")

            Tmp2 = Split(Tmp1, vbCrLf)
            ' The same steps as the sintetica branch, under a different title.
            For Voce0 = 0 To UBound(Tmp2) - 1
                Tmp1 = Tmp2(Voce0)

                If InStr(Tmp1, "comune di") > 0 Then
                    Tmp3 = Split(Tmp1, "comune di ")
                    Stringa2 = Tmp3(1)
                    ListBox3.Items.Add("comune di " & Tmp3(1))

                End If
            Next
            Tmp1 = TextBox1.Text
            Tmp3 = Split(Tmp1, "DIRITTI E ONERI REALI" & vbCrLf)
            If UBound(Tmp3) < 1 Then Exit Sub
            Stringa2 = Tmp3(1)
            Tmp3 = Split(Stringa2, "DATI DERIVANTI DA")
            Stringa2 = Tmp3(0)
            Tmp3 = Split(Stringa2, vbCrLf)

            For Voce1 = 0 To UBound(Tmp3) - 2 Step 3
                ListBox3.Items.Add(Tmp3(Voce1) & " " & Tmp3(Voce1 + 1) & " " & Tmp3(Voce1 + 2))
            Next


        ElseIf InStr(Tmp1, ("Visura storica per immobile")) > 0 Then
            ListBox3.Items.Add("Visura storica per immobile")

            Tmp2 = Split(Tmp1, vbCrLf)
            For Voce0 = 0 To UBound(Tmp2) - 1
                ' The capitalised "Comune di" is matched here, and the whole line is added.
                If InStr(Tmp2(Voce0), "Comune di") > 0 Then
                    ListBox3.Items.Add(Tmp2(Voce0))
                End If
            Next

        ElseIf InStr(Tmp1, "Visura attuale per immobile") > 0 Then
            ' For these two types only the title is recorded.
            ListBox3.Items.Add("Visura attuale per immobile")


        ElseIf InStr(Tmp1, "Visura per immobile") > 0 Then
            ListBox3.Items.Add("Visura per immobile")

        End If

    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        ScattaUnaFoto()

    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        If ListBox2.SelectedIndex < 0 Then Exit Sub
        Dim FilePDF As String = CartellaJalraTro & "\archivi\Visure\" & ListBox2.Items(ListBox2.SelectedIndex)
        ' Passing a document path starts the program associated with .pdf files.
        System.Diagnostics.Process.Start(FilePDF)
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged

    End Sub
End Class
