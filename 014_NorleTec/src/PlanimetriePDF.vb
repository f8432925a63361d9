''' <summary>
''' Lists the PDF files kept in the ARCHIVI\PlanimetriePDF folder under CartellaJalraTro and acts on
''' the one picked in ListBox1. Picking a file runs pdftotext.exe from the application folder and
''' reads back the TXT it leaves beside the PDF. The text is split into lines and dash-separated
''' pieces in ListBox2, and the pieces that name Comune, Foglio, Particella or Subalterno, or start
''' with Data presentazione, are copied into ListBox3. Toolbar buttons open the folder, open the
''' PDF, call ScattaUnaFoto, or hand a copy of the PDF to Planimetrie2dxf.exe; the handlers share
''' the FileRemoto and FileLocale fields and overwrite them.
''' </summary>
Public Class PlanimetriePDF

    Private Sub PlanimetriePDF_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sCol As String

        ' The colour name comes from the registry, with White when nothing is stored.
        sCol = GetSetting("JalraTroMappa", "Configura", "Colore", "White")
        Me.BackColor = Color.FromName(sCol)

        Dim sFile As String
        Dim vett As Object

        Me.Text = CartellaJalraTro + "\ARCHIVI\PlanimetriePDF\"

        ListBox1.Items.Clear()
        ListBox2.Items.Clear()
        ' Creating the folder first keeps GetFiles from failing on the first run; it does nothing
        ' if the folder exists.
        IO.Directory.CreateDirectory(CartellaJalraTro + "\ARCHIVI\PlanimetriePDF\")
        For Each elemento As String In My.Computer.FileSystem.GetFiles(
            CartellaJalraTro + "\ARCHIVI\PlanimetriePDF\")
            'finche' elabora
            If System.IO.Path.GetExtension(UCase(elemento)) = ".PDF" Then
                ' The path is upper-cased, so the extension test ignores case and the names are
                ' shown in capitals.
                sFile = UCase(elemento)      'prende il file
                ' Splitting on the backslash and keeping the last piece leaves only the file name,
                ' e.g. C:\X\ARCHIVI\PLANIMETRIEPDF\A.PDF gives A.PDF.
                vett = Split(Replace(sFile, "/", "\"), "\")             'taglia il nome retrogrado al backslash
                ListBox1.Items.Add(vett(UBound(vett)))  'aggiunge alla listbox
            End If    'trovato pdf
        Next elemento    'prossimo nome
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        Dim pdftotxt As String 'eseguibile
        Dim sRighi As String
        Dim vett As Object
        Dim vettb As Object
        Dim J As Integer
        Dim martoncello As String

        pdftotxt = Application.StartupPath + "\" + "pdftotext.exe"
        FileRemoto = CartellaJalraTro + "\ARCHIVI\PlanimetriePDF\" & ListBox1.Items(ListBox1.SelectedIndex)
        ' pdftotext writes its output beside the PDF with the same name, so A.PDF gives A.TXT in
        ' the same folder.
        FileLocale = System.IO.Path.ChangeExtension(FileRemoto, "TXT")

        ' Deleting the previous text first means an old file is never read in place of a fresh
        ' conversion.
        If Dir(FileLocale) <> "" Then
            Kill(FileLocale)
        End If

        ' run pdftotxt to convert PDF to text
        Dim p As Process = New Process()
        With p
            .StartInfo.FileName = pdftotxt
            ' The path is quoted so folders with spaces reach the tool as one argument.
            .StartInfo.Arguments = [String].Format("""{0}""", FileRemoto)
            .StartInfo.UseShellExecute = False
            .StartInfo.RedirectStandardOutput = True
            .StartInfo.CreateNoWindow = True
        End With
        p.Start()
        ' Waiting for the tool to exit ensures the TXT is complete before it is read.
        p.WaitForExit()
        p.Close()
        'poi si puo provare a spezzare il testo
        sRighi = My.Computer.FileSystem.ReadAllText(FileLocale)

        'rimuove blank in piu'
        sRighi = Replace(sRighi, vbCrLf + vbCrLf, vbCrLf)
        'lo spezza in righe
        vett = Split(sRighi, vbCrLf)

        'lo mette in Listbox2
        ListBox2.Items.Clear()
        ' Stopping at UBound - 1 skips the last piece, usually empty after the final CrLf: A CrLf
        ' B CrLf gives A, B, empty, and J runs 0 to 1.
        For J = 0 To UBound(vett) - 1
            'separa le componenti
            vettb = Split(vett(J), "-")
            'aggiunge alla lista
            ListBox2.Items.AddRange(vettb)
        Next J


        'quindi divide i due : blank  e li separa
        With ListBox3
            .Items.Clear()
            ' The tests are independent, so a piece naming two keywords is added twice.
            For J = 0 To ListBox2.Items.Count - 1
                'colleziona i comuni
                If InStr(ListBox2.Items(J), "Comune") > 0 Then
                    .Items.Add(ListBox2.Items(J))
                End If
                'i fogli
                If InStr(ListBox2.Items(J), "Foglio") > 0 Then
                    .Items.Add(Replace(ListBox2.Items(J), "< ", ""))
                End If
                'le particelle
                If InStr(ListBox2.Items(J), "Particella") > 0 Then
                    .Items.Add(ListBox2.Items(J))
                End If
                'i subalterni
                If InStr(ListBox2.Items(J), "Subalterno") > 0 Then
                    martoncello = ListBox2.Items(J)
                    ' Only the text before the first "> " is kept; without one the whole piece is
                    ' added.
                    vettb = Split(martoncello, "> ")
                    .Items.Add(vettb(0))
                End If
                ' Position 1 means the piece must start with the phrase, not just contain it.
                If InStr(ListBox2.Items(J), "Data presentazione") = 1 Then
                    .Items.Add(ListBox2.Items(J))
                End If
            Next J 'prossima riga

        End With 'listbox3
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' Starting a folder path opens it in the shell.
        Process.Start(CartellaJalraTro + "\ARCHIVI\PlanimetriePDF\")
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        ScattaUnaFoto()
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        FileRemoto = CartellaJalraTro + "\ARCHIVI\PlanimetriePDF\" & ListBox1.Items(ListBox1.SelectedIndex)
        ' The PDF opens in whatever program is associated with it.
        Process.Start(FileRemoto)
    End Sub


    Private Sub ToolStripButton3_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        'APRE NELLA VISTA pf
        'deve caricare la planimetrie nel formato richiesto
        If Dir("c:\docs\*.*") <> "" Then
            ' The Dir checks before each Kill stop Kill from raising an error when no file matches
            ' the wildcard.
            Kill("c:\docs\*.*")
        End If
        If Dir(CartellaJalraTro + "\temp\*.*") <> "" Then
            Kill(CartellaJalraTro + "\temp\*.*")
        End If

        System.IO.Directory.CreateDirectory(CartellaJalraTro + "\ARCHIVI\PlanimetriePDF\TEMP")

        If Dir(CartellaJalraTro + "\ARCHIVI\PlanimetriePDF\TEMP\*.*") <> "" Then
            Kill(CartellaJalraTro + "\ARCHIVI\PlanimetriePDF\TEMP\*.*")
        End If


        FileRemoto = CartellaJalraTro + "\ARCHIVI\PlanimetriePDF\TEMP"

        FileCopy(CartellaJalraTro + "\ARCHIVI\PlanimetriePDF\" & ListBox1.Items(ListBox1.SelectedIndex),
                 FileRemoto + "\" & ListBox1.Items(ListBox1.SelectedIndex))


        ' The converter gets the copy in TEMP, never the archived PDF.
        Process.Start(Application.StartupPath + "\" + "Planimetrie2dxf.exe",
                          FileRemoto + "\" & ListBox1.Items(ListBox1.SelectedIndex))

    End Sub
End Class
