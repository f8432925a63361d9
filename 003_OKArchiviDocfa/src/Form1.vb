''' <summary>
''' Picks an Italian province, downloads its archive from the Agenzia delle Entrate site and
''' launches the docfa40 program on it. On load the form builds a sorted province list from
''' comuni.dat and preselects the province whose code matches the first four characters of
''' tariffe.dat. It then backs up that province's data files into BackDocfa under a folder named
''' after it, and lists the existing TempDocfa and BackDocfa subfolders. Downloads go through the
''' shared FileRemoto and FileLocale values, which must be set before each DownLoadDiretto call.
''' ProvinciaDocfa is filled during load in the "sigla,name" form so it matches ListBox2 entries and
''' yields the backup folder name.
''' </summary>
Public Class Form1

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim CieloStormoso As String
        ' GetSetting reads the colour name from the VB application settings, defaulting to
        ' "Beige"; Color.FromName turns it into the form background.
        CieloStormoso = GetSetting("JalraTroMappa", "Configura", "Colore", "Beige")
        Me.BackColor = System.Drawing.Color.FromName(CieloStormoso)

        CreaCartellaJalraTro()
        TempoScadutoNew()
        CaricaCartellaDefaultDocfa()
        Dim Stringa, NomeFile, ProgressivoProvinciaAttuale, LineaTariffa As String
        Dim Dati, Numero
        Dim I As Long
        LineaTariffa = My.Computer.FileSystem.ReadAllText(CartellaDocfa & "\tariffe.dat")
        ' The first four characters of tariffe.dat are matched below against the first four
        ' characters of each comuni.dat record.
        ProgressivoProvinciaAttuale = Mid$(LineaTariffa, 1, 4)
        ListBox2.Items.Clear()

        NomeFile = My.Computer.FileSystem.ReadAllText(CartellaDocfa & "\comuni.dat")
        ' Records are separated by "@F", so element 0 is whatever precedes the first marker and
        ' every loop over records starts at 1.
        Dati = Split(NomeFile, "@F")
        Prosigle = ""
        For I = 1 To UBound(Dati)
            ' Only records with "1" at position 62 contribute; the name is in columns 6-25 and the
            ' two-letter sigla in columns 60-61.
            If Mid(Dati(I), 62, 1) = "1" Then
                Stringa = Trim(Mid(Dati(I), 6, 20)) & "," & Mid(Dati(I), 60, 2)
                ' InStr treats Prosigle as one text, so a "name,sigla" pair already present
                ' anywhere in it is not appended again.
                If InStr(Prosigle, Stringa) <= 0 Then
                    Prosigle = Prosigle & Stringa & vbCrLf
                End If
            End If
        Next

        ' Prosigle ends with vbCrLf, so the split yields an empty last element; after sorting,
        ' that empty string comes first, which is why the swap loop starts at 1.
        Dati = Split(Prosigle, vbCrLf)
        Array.Sort(Dati)
        For I = 1 To UBound(Dati)
            Numero = Split(Dati(I), ",")
            ' Swaps each entry so the sigla leads, e.g. "Roma,RM" becomes "RM,Roma"; the list
            ' stays ordered by name.
            Dati(I) = Numero(1) & "," & Numero(0)
        Next

        Prosigle = Join(Dati, vbCrLf)
        Dati = Split(NomeFile, "@F")

        For I = 1 To UBound(Dati)
            ' Finds the first record whose code equals the code from tariffe.dat and takes its
            ' sigla.
            If ProgressivoProvinciaAttuale = Mid(Dati(I), 1, 4) Then
                ProvinciaDocfa = Mid(Dati(I), 60, 2)
                Exit For
            End If
        Next
        For I = 1 To UBound(Dati)
            ' Looks up the first flagged record with that sigla to rebuild ProvinciaDocfa as
            ' "sigla,name", the same form used in ListBox2, so the selection loop below can match
            ' it exactly.
            If Mid(Dati(I), 60, 2) = ProvinciaDocfa And Mid(Dati(I), 62, 1) = "1" Then
                ProvinciaDocfa = Mid(Dati(I), 60, 2) & "," & Trim(Mid(Dati(I), 6, 20))
                Exit For
            End If
        Next
        Dati = Split(Prosigle, vbCrLf)
        For I = 0 To UBound(Dati)
            ListBox2.Items.Add(Dati(I))
        Next
        CaricaProvinceEsistenti()
        For I = 0 To ListBox2.Items.Count - 1
            If ListBox2.Items(I) = ProvinciaDocfa Then
                ListBox2.SelectedIndex = I
                Exit For
            End If
        Next
        ' Runs after ProvinciaDocfa is known, because the backup folder name is derived from it.
        BackuppaProvinciaInDocfa()
        CaricaProvinceRecenti()
        VerificaConnessione()
    End Sub
    Public Sub BackuppaProvinciaInDocfa()
        On Error Resume Next
        Dim Directory, ProvinciaCassetto As String
        ' The comma becomes a dash in the folder name, e.g. "RM,Roma" becomes "RM-Roma"; these
        ' folder names are what CaricaProvinceRecenti lists and ImpostaProvincia restores from.
        ProvinciaCassetto = Replace(ProvinciaDocfa, ",", "-")
        ' Each copy overwrites the existing backup, and On Error Resume Next lets the remaining
        ' copies run when a source file is absent.
        My.Computer.FileSystem.CopyDirectory(CartellaDocfa & "\CLASSA", CartellaJalraTro & "\BackDocfa\" & ProvinciaCassetto & "\CLASSA", True)
        My.Computer.FileSystem.CopyFile(CartellaDocfa & "\ZONACENS.DAT", CartellaJalraTro & "\BackDocfa\" & ProvinciaCassetto & "\ZONACENS.DAT", True)
        My.Computer.FileSystem.CopyFile(CartellaDocfa & "\ZONACENS.IDX", CartellaJalraTro & "\BackDocfa\" & ProvinciaCassetto & "\ZONACENS.IDX", True)
        My.Computer.FileSystem.CopyFile(CartellaDocfa & "\STRADARI.DAT", CartellaJalraTro & "\BackDocfa\" & ProvinciaCassetto & "\STRADARI.DAT", True)
        My.Computer.FileSystem.CopyFile(CartellaDocfa & "\STRADARI.IDX", CartellaJalraTro & "\BackDocfa\" & ProvinciaCassetto & "\STRADARI.IDX", True)
        My.Computer.FileSystem.CopyFile(CartellaDocfa & "\TARIFFE.DAT", CartellaJalraTro & "\BackDocfa\" & ProvinciaCassetto & "\TARIFFE.DAT", True)
        My.Computer.FileSystem.CopyFile(CartellaDocfa & "\SEZIONI.DAT", CartellaJalraTro & "\BackDocfa\" & ProvinciaCassetto & "\SEZIONI.DAT", True)
        My.Computer.FileSystem.CopyFile(CartellaDocfa & "\SEZIONI.IDX", CartellaJalraTro & "\BackDocfa\" & ProvinciaCassetto & "\SEZIONI.IDX", True)
    End Sub

    Public Sub CaricaProvinceEsistenti()
        ListBox1.Items.Clear()
        ' Each subfolder of TempDocfa is shown upper-cased; ScaricaProvince and Button2 build the
        ' "-TAR.DAT" path from that same folder name.
        Dim Directory As String = CartellaJalraTro & "\Tempdocfa"
        Dim Dirs() As String = System.IO.Directory.GetDirectories(Directory)
        For Each dir As String In Dirs '---estrae dall'elenco completo di strada la parte iniziale e finale, lasciando solo la cartella genitore------
            ListBox1.Items.Add(UCase(System.IO.Path.GetFileName(dir)))
        Next

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ScaricaProvince()
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        Button2.Text = "Copiare indirizzo " & ListBox1.Items(ListBox1.SelectedIndex)
        IndiceProvincia = ListBox1.SelectedIndex
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim Provincia, NomeFile As String
        Dim NomeProg As String
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        Provincia = UCase(ListBox1.Items(ListBox1.SelectedIndex))
        Clipboard.Clear()
        ' The path has the form TempDocfa\RM\RM-TAR.DAT, using the upper-cased folder name as both
        ' directory and file prefix.
        NomeFile = CartellaJalraTro & "\TempDocfa\" & Provincia & "\" & Provincia & "-TAR.DAT"


        Clipboard.SetText(NomeFile)
        MsgBox("copiato " & NomeFile)
        If CheckBox1.Checked = True Then
            NomeProg = CartellaDocfa & "\PGM\docfa40.exe"
            ' The working directory is switched to PGM before Shell, so docfa40.exe starts with
            ' PGM as its current folder.
            ChDir(CartellaDocfa & "\PGM")
            Shell(NomeProg, AppWinStyle.MinimizedFocus)
        End If
    End Sub

    Private Sub ListBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox2.SelectedIndexChanged
        Button1.Text = "Scarica : " & ListBox2.Items(ListBox2.SelectedIndex)
    End Sub

    Public Sub ScaricaProvince()
        Dim NomeFile, NomeProgramma, Provincia As String
        Dim IndiceProvincia As Integer


        ' Dir returns an empty string when the folder does not exist, so TempDocfa is created on
        ' first use.
        If Dir(CartellaJalraTro & "\TempDocfa", FileAttribute.Directory) = "" Then
            MkDir(CartellaJalraTro & "\TempDocfa")
        End If

        VerificaConnessione()

        If ListBox2.SelectedIndex < 0 Then
            MsgBox("Selezionare una Provincia!")
            Exit Sub
        End If

        ' The first two characters of a ListBox2 entry are the sigla, e.g. "RM,Roma" gives "RM",
        ' which is lower-cased into the archive name "ark_rm.exe".
        Provincia = Mid(ListBox2.Items(ListBox2.SelectedIndex), 1, 2)
        IndiceProvincia = ListBox2.SelectedIndex + 1
        NomeFile = "https://wwwt.agenziaentrate.gov.it/servizi/ArchiviSW/ricerca.php?sw=docfa4004&prov=ark_" & LCase(Provincia) & ".exe"
        ChDir(CartellaJalraTro & "\tempdocfa")
        NomeProgramma = CartellaJalraTro & "\tempdocfa\ark_" & LCase(Provincia) & ".exe"
        FileRemoto = NomeFile
        FileLocale = NomeProgramma
        ' After the first attempt, each later check retries only while the file is still missing,
        ' giving at most seven downloads in total.
        DownLoadDiretto()
        If Dir(NomeProgramma, FileAttribute.Normal) = "" Then
            DownLoadDiretto()
        End If
        If Dir(NomeProgramma, FileAttribute.Normal) = "" Then
            DownLoadDiretto()
        End If
        If Dir(NomeProgramma, FileAttribute.Normal) = "" Then
            DownLoadDiretto()
        End If
        If Dir(NomeProgramma, FileAttribute.Normal) = "" Then
            DownLoadDiretto()
        End If
        If Dir(NomeProgramma, FileAttribute.Normal) = "" Then
            DownLoadDiretto()
        End If
        If Dir(NomeProgramma, FileAttribute.Normal) = "" Then
            DownLoadDiretto()
        End If
        If Dir(NomeProgramma, FileAttribute.Normal) <> "" Then
            NomeFile = CartellaJalraTro & "\tempdocfa\ark_" & LCase(Provincia) & ".exe"


            Dim objProcess As System.Diagnostics.Process
            objProcess = System.Diagnostics.Process.Start(NomeFile)
            ' Waiting for the downloaded program to exit lets CaricaProvinceEsistenti list any
            ' folder that program creates.
            objProcess.WaitForExit()

        Else
            MsgBox("Download non riuscito!")
            Exit Sub
        End If

        CaricaProvinceEsistenti()
        Clipboard.Clear()
        NomeFile = CartellaJalraTro & "\TempDocfa\" & UCase(Provincia) & "\" & UCase(Provincia) & "-TAR.DAT"


        Clipboard.SetText(NomeFile)
        If CheckBox1.Checked = True Then

            If Dir(Application.StartupPath & "\aggiornadocfa.exe", FileAttribute.Normal) <> "" Then


                ' When aggiornadocfa.exe sits beside this application, it receives a single
                ' pipe-separated argument: sigla, the PGM folder and TempDocfa, e.g.
                ' "RM|...\PGM|...\TempDocfa".
                System.Diagnostics.Process.Start(Application.StartupPath & "\aggiornadocfa.exe", UCase(Provincia) & "|" & CartellaDocfa & "\PGM" & "|" & CartellaJalraTro & "\TempDocfa")

            Else

                ' Without the helper program, the user gets the clipboard path and docfa40 is
                ' opened minimized for manual use.
                MsgBox("copiato " & NomeFile)
                NomeProgramma = CartellaDocfa & "\PGM\docfa40.exe"
                ChDir(CartellaDocfa & "\PGM")
                Shell(NomeProgramma, AppWinStyle.MinimizedFocus)
            End If

        End If

    End Sub

    Private Sub ListBox2_DoubleClick(sender As Object, e As EventArgs) Handles ListBox2.DoubleClick
        ScaricaProvince()
    End Sub

    Public Sub CaricaProvinceRecenti()
        ListBox3.Items.Clear()
        Dim Directory As String = CartellaJalraTro & "\BackDocfa"
        ' The entries are BackDocfa folder names in "sigla-name" form, added as they are, so
        ' ImpostaProvincia can use them directly as paths.
        Dim Dirs() As String = System.IO.Directory.GetDirectories(Directory)
        For Each dir As String In Dirs '---estrae dall'elenco completo di strada la parte iniziale e finale, lasciando solo la cartella genitore------
                ListBox3.Items.Add(System.IO.Path.GetFileName(dir))
        Next


    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ImpostaProvincia()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        VerificaAggiornamenti()
    End Sub

    Public Sub ImpostaProvincia()
        Dim Provincia, NomeProgramma As String
        If ListBox3.SelectedIndex < 0 Then Exit Sub
        Provincia = ListBox3.Items(ListBox3.SelectedIndex)

        On Error Resume Next
        ' Reverses BackuppaProvinciaInDocfa: the chosen backup overwrites the live Docfa files,
        ' with copy errors skipped under On Error Resume Next.
        My.Computer.FileSystem.CopyDirectory(CartellaJalraTro & "\BackDocfa\" & Provincia & "\CLASSA", CartellaDocfa & "\CLASSA", True)
        My.Computer.FileSystem.CopyFile(CartellaJalraTro & "\BackDocfa\" & Provincia & "\ZONACENS.DAT", CartellaDocfa & "\ZONACENS.DAT", True)
        My.Computer.FileSystem.CopyFile(CartellaJalraTro & "\BackDocfa\" & Provincia & "\ZONACENS.IDX", CartellaDocfa & "\ZONACENS.IDX", True)
        My.Computer.FileSystem.CopyFile(CartellaJalraTro & "\BackDocfa\" & Provincia & "\STRADARI.DAT", CartellaDocfa & "\STRADARI.DAT", True)
        My.Computer.FileSystem.CopyFile(CartellaJalraTro & "\BackDocfa\" & Provincia & "\STRADARI.IDX", CartellaDocfa & "\STRADARI.IDX", True)
        My.Computer.FileSystem.CopyFile(CartellaJalraTro & "\BackDocfa\" & Provincia & "\TARIFFE.DAT", CartellaDocfa & "\TARIFFE.DAT", True)
        My.Computer.FileSystem.CopyFile(CartellaJalraTro & "\BackDocfa\" & Provincia & "\SEZIONI.DAT", CartellaDocfa & "\SEZIONI.DAT", True)
        My.Computer.FileSystem.CopyFile(CartellaJalraTro & "\BackDocfa\" & Provincia & "\SEZIONI.IDX", CartellaDocfa & "\SEZIONI.IDX", True)

        NomeProgramma = CartellaDocfa & "\PGM\docfa40.exe"
        ChDir(CartellaDocfa & "\pgm")
        Shell(NomeProgramma, AppWinStyle.NormalFocus)
        ' The form is disposed once docfa40 has been started with the restored province data.
        Me.Dispose()
    End Sub

    Private Sub ListBox3_DoubleClick(sender As Object, e As EventArgs) Handles ListBox3.DoubleClick
        ImpostaProvincia()
    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click
        Process.Start("explorer.exe", CartellaJalraTro & "\TempDocfa")

    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ScattaUnaFoto()
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Dim NomeProgramma As String
        NomeProgramma = CartellaDocfa & "\PGM\docfa40.exe"
        ChDir(CartellaDocfa & "\PGM")
        Shell(NomeProgramma, AppWinStyle.MinimizedFocus)
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        ' The module name is stored in the shared ModuloDaAttivare before AttivaModulo is called.
        ModuloDaAttivare = "DrabeNix"
        AttivaModulo()
        Me.Dispose()
    End Sub

    Private Sub ToolStripButton5_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        FileRemoto = "https://swdownload2.agenziaentrate.gov.it/pub/docfa4004/ark_comurb.exe"
        ChDir("C:\DOCFA4")
        FileLocale = "C:\DOCFA4\ark_comurb.exe"
        ' The old copy is deleted first, so Process.Start runs only a file written by this
        ' download; if the download leaves no file, Process.Start fails.
        If Dir(FileLocale, FileAttribute.Normal) <> "" Then
            Kill(FileLocale)
        End If

        DownLoadDiretto()

        Process.Start(FileLocale)

    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim Testo As String
        FileRemoto = "https://www.agenziaentrate.gov.it/portale/software-docfa-4005"
        FileLocale = CartellaJalraTro & "\temp\aggiornamenti.txt"
        If Dir(FileLocale, FileAttribute.Normal) <> "" Then
            Kill(FileLocale)
        End If

        DownLoadDiretto()
        Testo = My.Computer.FileSystem.ReadAllText(CartellaJalraTro & "\temp\aggiornamenti.txt")
        Dim A
        Dim B As String
        ' The downloaded page is split on the label text; the part after the first occurrence, up
        ' to its first period, is the text shown, and a page without the label leaves A with one
        ' element, so A(1) raises an error.
        A = Split(Testo, "Ultimo aggiornamento:")
        B = A(1)
        Dim C
        C = Split(B, ".")

        MsgBox("Ultimo aggiornamento: " & C(0))


        C = Split(B, ".")


    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' End terminates the whole application after TornaAGeomappa returns.
        TornaAGeomappa()
        End
    End Sub
End Class
