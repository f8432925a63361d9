' Runs the main window's startup and its toolbar and menu commands. At load it checks which helper
' programs are installed and deletes leftover files. It then loads shared resources and reads the
' activation state, which can close the process at once. Next it may ask about an outdated data
' file and checks for updates. Afterwards most handlers pass work to separate executables in the
' startup folder, to folders and pages opened through the shell, or to text files written under
' CartellaJalraTro\temp and opened in Notepad. The methods share state through values such as
' Logato, ModuloDaAttivare, OKComando, Comuni, Qualita and CartellaJalraTro, so the order of calls
' in Form1_Load matters.
Imports System.ComponentModel

Namespace JalraTroMappa2025
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent has to run before Load, because Load touches the designer-created
    ''' controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ToolStripButton2.AllowDrop = True ' esiste in alcune copia di Windows

        ' Dir returns an empty string when nothing matches, so the menu item is hidden whenever
        ' that helper executable is missing from the startup folder.
        If Dir(Application.StartupPath & "\RenlaTia.EXE") = "" Then
            ToolStripMenuItem4.Visible = False
        End If

        ' On 32-bit Windows, ProgramFilesX86 resolves to the ordinary Program Files folder, so the
        ' check still works there.
        If Dir(Environment.GetFolderPath(System.Environment.SpecialFolder.ProgramFilesX86) & "\dp2020\DP2000.exe") <> "" Then
            PictureBox1.Visible = True
        Else
            PictureBox1.Visible = False
        End If


        Dim comando As String = UCase(Command())


        ' Kill raises an error when its wildcard matches nothing, which is why Dir is checked
        ' first; one Kill call then deletes every matching file in Documents.
        If Dir(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\OK_pdftopng.*") <> "" Then
            Kill(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\OK_pdftopng.*")


        End If

        ' This is called before any path built from CartellaJalraTro is used further down, including
        ' the configuration file read in TafScaduta.
        CreaCartellaJalraTro()

        CaricaRisorsePregeo()
        ' The version is compared with this exact sentinel text. The warning only informs the user
        ' and loading continues.
        If VersionePregeo = "PREGEO NON riconosciuto" Then
            MsgBox(VersionePregeo & vbCrLf & "Sono possibili errori in itinere!")
        End If


        ' Logato is read right after this call. It must stay before the branch below.
        TempoScadutoNew()


        ' Only the values 1 and 10 keep the form. Any other value, 0 included, starts the contact
        ' module, and End then stops the whole process at once, so TafScaduta and
        ' VerificaAggiornamento never run.
        If Logato = 1 Then
            ToolStripButton1.Text = "Modalità Attiva"
        ElseIf Logato = 10 Then
            ToolStripButton1.Text = "Modalità Demo"
        Else
            ModuloDaAttivare = "OK_modulodicontatto.exe"
            System.Diagnostics.Process.Start(Application.StartupPath & "\" & ModuloDaAttivare)
            End
        End If


        ' Runs only after the activation check has passed, and it relies on MisurateAssociate and
        ' CartellaJalraTro already holding their values.
        TafScaduta()


        Dim toolTip1 = New ToolTip()
        Dim versioneFile As String
        Dim FileInfo As FileVersionInfo

        ' The path is StartupPath plus ProductName with nothing appended. GetVersionInfo raises
        ' FileNotFoundException if no file exists there, and that would end Load before
        ' VerificaAggiornamento.
        versioneFile = Application.StartupPath & "\" & Application.ProductName
        FileInfo = FileVersionInfo.GetVersionInfo(versioneFile)

        VerificaAggiornamento()

    End Sub
    ' ========================
    Sub ComandiJalraTroMappa()

        ' Dispatches on the keyword in OKComando. Two cases go through AttivaModulo after setting
        ' ModuloDaAttivare. The rest start a helper executable and pass it a keyword argument.
        ' Only CXF2EMP ends this process afterwards.
        Select Case OKComando

            Case "OK_Misurate"
                ModuloDaAttivare = "OK_Misurate"
                AttivaModulo()

            Case "CXF2EMP"

                ' This case passes CXF2WEGIS, not its own keyword, and then terminates this
                ' program. Every other case leaves this program running.
                System.Diagnostics.Process.Start(Application.StartupPath & "\ESTRATTI2DXF.EXE", "CXF2WEGIS")

                End

            Case "ESTRATTI2DXF"
                ModuloDaAttivare = "Estratti2DXF"
                AttivaModulo()

            Case "VAXPNGDXF"
                System.Diagnostics.Process.Start(Application.StartupPath & "\ESTRATTI2DXF.EXE", "VAXPNGDXF")

            Case "VAXPDFDXF"
                System.Diagnostics.Process.Start(Application.StartupPath & "\ESTRATTI2DXF.EXE", "VAXPDFDXF")

            Case "VAXPDF2DXF"
                System.Diagnostics.Process.Start(Application.StartupPath & "\ESTRATTI2DXF.EXE", "VAXPDF2DXF")

            Case "PREFERENZE"
                System.Diagnostics.Process.Start(Application.StartupPath & "\ESTRATTI2DXF.EXE", "PREFERENZE")
            Case "MODULISTICADXF"
                System.Diagnostics.Process.Start(Application.StartupPath & "\ESTRATTI2DXF.EXE", "MODULISTICADXF")
            Case "PROPOSTAMODULISTICADXF"
                System.Diagnostics.Process.Start(Application.StartupPath & "\ESTRATTI2DXF.EXE", "PROPOSTAMODULISTICADXF")

            Case "ESTRATTOEMPTODXF"
                System.Diagnostics.Process.Start(Application.StartupPath & "\ESTRATTI2DXF.EXE", "ESTRATTOEMPTODXF")


            Case "ESTRATTOZIPTODXF"
                System.Diagnostics.Process.Start(Application.StartupPath & "\ESTRATTI2DXF.EXE", "ESTRATTOZIPTODXF")

            Case "INCOLLADAPDF"
                System.Diagnostics.Process.Start(Application.StartupPath & "\ESTRATTI2DXF.EXE", "INCOLLADAPDF")


            Case "P7MTODXF"
                System.Diagnostics.Process.Start(Application.StartupPath & "\ESTRATTI2DXF.EXE", "P7MTODXF")


            Case "DaElabPregeoADXF"

                ' These five keywords go to elab2DXF.EXE rather than ESTRATTI2DXF.EXE, and each
                ' keyword is passed through unchanged.
                System.Diagnostics.Process.Start(Application.StartupPath & "\elab2DXF.EXE", "DaElabPregeoADXF")

            Case "DaXYZPregeoADXF"

                System.Diagnostics.Process.Start(Application.StartupPath & "\elab2DXF.EXE", "DaXYZPregeoADXF")

            Case "ALLTOALL"
                System.Diagnostics.Process.Start(Application.StartupPath & "\elab2DXF.EXE", "ALLTOALL")

            Case "ESTRDATI"
                System.Diagnostics.Process.Start(Application.StartupPath & "\elab2DXF.EXE", "ESTRDATI")

            Case "INCOLLAELABORAPREGEO"
                System.Diagnostics.Process.Start(Application.StartupPath & "\elab2DXF.EXE", "INCOLLAELABORAPREGEO")

        End Select
    End Sub
    ''' <summary>
    ''' Takes the last backslash-separated segment of MisurateAssociate and reads a two-digit-year
    ''' date from its characters 3 to 8. If more than 31 days have passed since that date, it opens
    ''' Form7 unless a flag file holds exactly "1".
    ''' </summary>
    Sub TafScaduta()

        Dim DataProssimaScadenza$
        Dim TesseradaSviluppare
        Dim krtr$
        Dim MioMessaggio$

        Dim LaData$ = Today()
        ' Split on an empty string gives one empty element, so an empty MisurateAssociate leads to
        ' an empty DataProssimaScadenza and the whole check is skipped.
        TesseradaSviluppare = Split(MisurateAssociate, "\")
        krtr$ = UCase(TesseradaSviluppare(UBound(TesseradaSviluppare)))
        DataProssimaScadenza = krtr$
        If DataProssimaScadenza <> "" Then

            ' Characters 3-4, 5-6 and 7-8 are read as year, month and day, and are rebuilt in
            ' day/month/year order. For example, a segment shaped XXyyMMdd… becomes "dd/MM/yy".
            DataProssimaScadenza = Mid(DataProssimaScadenza, 7, 2) & "/" & Mid(DataProssimaScadenza, 5, 2) & "/" & Mid(DataProssimaScadenza, 3, 2)
            ' DateTime.Parse uses the current culture. The rebuilt text is parsed correctly only
            ' where day/month/year is the expected order, and text that is not a date raises
            ' FormatException.
            Dim seelab As Date = DateTime.Parse(DataProssimaScadenza)

            Dim dataoggi As Date = LaData
            Dim numerogiorni As Long

            ' The result is positive when seelab lies in the past. Exactly 31 days does not
            ' trigger the prompt, while 32 days does.
            numerogiorni = DateDiff(DateInterval.Day, seelab, dataoggi)

            If numerogiorni > 31 Then
                ' LaData is reused here: its value becomes "0" so that it means "not suppressed"
                ' when the flag file is absent.
                LaData = "0"
                If Dir(CartellaJalraTro & "\RISORSE\CFG\NONCHIEDERMELOPIUAggiornaTaf.TXT") <> "" Then
                    LaData = My.Computer.FileSystem.ReadAllText(CartellaJalraTro & "\RISORSE\CFG\NONCHIEDERMELOPIUAggiornaTaf.TXT")
                End If
                ' The flag file must contain only "1". A trailing newline or spaces would make the
                ' dialog appear again.
                If LaData <> "1" Then
                    Form7.ShowDialog()

                End If


            End If


        End If


    End Sub
    Sub SvuotaTemporanei()

        ' GetSetting reads the per-user VB settings store. When nothing is stored, the default "0"
        ' compares equal to False, so the temp folder is left alone.
        If GetSetting("JalraTroMappa", "JalraTroMappa", "svuotatemporanei", "0") = False Then
            Exit Sub
        End If

        If Dir(CartellaJalraTro & "\temp\*.*") <> "" Then
            ' Kill deletes only the files that match. Subfolders inside temp are kept.
            Kill(CartellaJalraTro & "\temp\*.*")
        End If
    End Sub


    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click

        End

    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click

        ' Comuni is empty when the municipality data file could not be loaded, and in that case
        ' launching is refused.
        If Comuni = "" Then
            MsgBox("Il file Comunt.DAT NON è stato trovato." & vbCrLf &
                "Installare correttamente Pregeo." & vbCrLf &
                "Impossibile continuare!")
        Else
            ' After LancioPregeo starts the external program, End closes this one.
            LancioPregeo()
            End
        End If
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        System.Diagnostics.Process.Start("https://www.studiotecnico.example")
    End Sub

    Private Sub Label6_Click(sender As Object, e As EventArgs) Handles Label6.Click
        System.Diagnostics.Process.Start("https://www.studiotecnico.example")
    End Sub

    Private Sub BloccoNoteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BloccoNoteToolStripMenuItem.Click
        System.Diagnostics.Process.Start("NOTEPAD.EXE")
    End Sub

    Private Sub MSPaintToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MSPaintToolStripMenuItem.Click
        System.Diagnostics.Process.Start("MSPAINT.EXE")
    End Sub

    Private Sub WordPadToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WordPadToolStripMenuItem.Click
        System.Diagnostics.Process.Start("WRITE.EXE")
    End Sub

    Private Sub CalcolatriceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CalcolatriceToolStripMenuItem.Click
        ' "calculator:" is a protocol URI that the Windows shell opens, not an executable name.
        System.Diagnostics.Process.Start("calculator:")
    End Sub

    Private Sub ExcelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExcelToolStripMenuItem.Click
        System.Diagnostics.Process.Start("EXCEL")
    End Sub

    Private Sub WordToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WordToolStripMenuItem.Click
        System.Diagnostics.Process.Start("WINWORD")
    End Sub

    Private Sub CADXXToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CADXXToolStripMenuItem.Click
        System.Diagnostics.Process.Start(Application.StartupPath & "\JalraTroMappa.DWT")
    End Sub

    Private Sub ESTRATTIToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' Starting a folder path through the shell opens it in Explorer.
        System.Diagnostics.Process.Start(DrivePregeoProg & "\pregeo\estratti\")

    End Sub

    Private Sub FIDUCIALToolStripMenuItem_Click_1(sender As Object, e As EventArgs)
        Dim prg = System.Diagnostics.Process.Start(DrivePregeoProg & "\fiducial\")
    End Sub

    Private Sub QualitàToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles QualitàToolStripMenuItem.Click
        Dim nomefileesportato As String
        System.Diagnostics.Process.Start("notepad.exe", DrivePregeoProg & "\pregeo\exe\qualita.txt")

    End Sub

    Private Sub QualitàOrdineNumericoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles QualitàOrdineNumericoToolStripMenuItem.Click

        Dim List As New Generic.List(Of String)
        Dim mia$
        Dim trovato$
        Dim righe

        Dim tesl As Long
        Dim accquali As String

        ' Qualita is split into lines. The loop starts at index 1 and stops before the last
        ' element, so the first line and the last element are never written.
        righe = Split(Qualita, vbCrLf)
        For tesl = 1 To UBound(righe) - 1
            mia$ = righe(tesl)

            ' Each line is rebuilt with characters 22-24 first, then a space, then characters
            ' 1-21. For example, 21 characters of text followed by "123" becomes "123 " plus those
            ' 21 characters, so sorting orders the lines by that three-character field.
            List.Add(Mid(mia$, 22, 3) & " " & Mid(mia$, 1, 21))

        Next

        ' List.Sort uses the default culture-aware string comparison.
        List.Sort()

        For tesl = 0 To List.Count - 1
            accquali = accquali & List(tesl) & vbCrLf
        Next

        ' Passing False overwrites any earlier file. The file is written as qualita.TXT and opened
        ' as Qualita.txt, which is the same file on the case-insensitive Windows file system.
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\temp\qualita.TXT", accquali, False, System.Text.Encoding.ASCII)

        trovato$ = "" & CartellaJalraTro & "\temp\Qualita.txt"

        System.Diagnostics.Process.Start("NOTEPAD.EXE", trovato$)


    End Sub

    Private Sub QuoteMedieComuniToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles QuoteMedieComuniToolStripMenuItem.Click
        Dim trovato$

        trovato$ = "" & Application.StartupPath & "\quotamedia.txt"
        System.Diagnostics.Process.Start("NOTEPAD.EXE", trovato$)


    End Sub

    Private Sub DocumentiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DocumentiToolStripMenuItem.Click

        Dim myDocumentsFolder =
        Environment.GetFolderPath(System.Environment.SpecialFolder.MyDocuments)
        System.Diagnostics.Process.Start(myDocumentsFolder)


    End Sub

    Private Sub ToolStripMenuItem6_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem6.Click

        Dim trovato$

        If Comuni = "" Then
            MsgBox("Il file Comunt.DAT non è stato trovato. Installare Pregeo.")
            Exit Sub
        End If

        ' Comuni holds its records separated by "@B", and each separator becomes a line break so
        ' the text reads one record per line in Notepad.
        trovato$ = Replace(Comuni, "@B", vbCrLf)
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\temp\comuni.TXT", trovato$, False, System.Text.Encoding.ASCII)

        trovato$ = "" & CartellaJalraTro & "\temp\comuni.txt"

        System.Diagnostics.Process.Start("NOTEPAD.EXE", trovato$)

    End Sub

    Private Sub ToolStripMenuItem7_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem7.Click
        System.Diagnostics.Process.Start(Environment.GetFolderPath(System.Environment.SpecialFolder.UserProfile) & "\Downloads")

    End Sub

    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click
        ScattaUnaFoto()

    End Sub

    Private Sub IOPreToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IOPreToolStripMenuItem.Click
        System.Diagnostics.Process.Start(Application.StartupPath & "\IOPre.EXE")


    End Sub

    Private Sub ToolStripMenuItem8_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem8.Click
        Dim trovato$

        trovato$ = "" & Application.StartupPath & "\quotamedia.estesa.txt"
        System.Diagnostics.Process.Start("NOTEPAD.EXE", trovato$)

    End Sub

    Private Sub Form1_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked

    End Sub

    Private Sub InfoOKGMToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim versionecontenuta As String
        Dim nuovoModulo As String

        ' When the file is absent, versionecontenuta stays Nothing, and string concatenation
        ' treats it as empty.
        If IO.File.Exists(System.Windows.Forms.Application.StartupPath + "\aggiornamento.txt") Then
            versionecontenuta = My.Computer.FileSystem.ReadAllText(System.Windows.Forms.Application.StartupPath + "\aggiornamento.txt")
        End If

        MsgBox("JalraTroMappa" & vbCrLf &
                "Creato da Paolo Verdi" & vbCrLf &
                "Versione " & Versione & vbCrLf &
               " Aggiornamento " & versionecontenuta)
    End Sub

    Private Sub WWWVallatraITToolStripMenuItem_Click(sender As Object, e As EventArgs)
        System.Diagnostics.Process.Start("https://www.studiotecnico.example")

    End Sub

    Private Sub CatturaFinestraToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ScattaUnaFoto()

    End Sub

    Private Sub ToolStripButton9_Click(sender As Object, e As EventArgs) Handles ToolStripButton9.Click
        System.Diagnostics.Process.Start("https://www.studiotecnico.example/JalraTroMappa2025/donazioni/donazionegeomappa.htm")
    End Sub

    Private Sub VersioneJalraTroMappaToolStripMenuItem_Click(sender As Object, e As EventArgs)
        MsgBox(My.Application.Info.Version.ToString)
    End Sub

    Private Sub GeoportaleCartograficoToolStripMenuItem_Click(sender As Object, e As EventArgs)
        System.Diagnostics.Process.Start("https://geoportale.cartografia.agenziaentrate.gov.it/age-inspire/srv/ita/catalog.search#/")

    End Sub


    Private Sub RifareLoginToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RifareLoginToolStripMenuItem.Click
        ' Deletes the stored login files so the next start behaves as if no login had happened.
        If Dir(CartellaJalraTro & "\risorse\login\*.*") <> "" Then
            Kill(CartellaJalraTro & "\risorse\login\*.*")
        End If
        MsgBox("Fatto!" & vbCrLf &
               "Ora puoi rilanciare JalraTroMappa!")
        ' Restart closes this instance and launches a new one, so every Form1_Load check runs
        ' again.
        Application.Restart()

    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs)
        If Logato > 0 Then
            MsgBox("Sei già Registrato!")
        End If
        ' The message above does not stop this path, so the contact module is started even for a
        ' registered user.
        ModuloDaAttivare = "OK_modulodicontatto.exe"
        System.Diagnostics.Process.Start(Application.StartupPath & "\" & ModuloDaAttivare)
        ' Dispose closes this form once the other program has been started.
        Dispose()

    End Sub


    Private Sub GeoPortaleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GeoPortaleToolStripMenuItem.Click
        System.Diagnostics.Process.Start("https://geoportale.cartografia.agenziaentrate.gov.it/age-inspire/srv/ita/catalog.search#/home?pg=homegeopoimap")
    End Sub

    Private Sub Button44_Click(sender As Object, e As EventArgs)
        ' The file name is handed to ScaricaGuida through the shared NomeGuida value, so it has to
        ' be assigned first.
        NomeGuida = "32_JalraTroMappa_Pregeo_Backup.pdf"
        ScaricaGuida()
    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        System.Diagnostics.Process.Start("https://t.me/JalraTroMappa")

    End Sub

    Private Sub NormalizzaPregeoCONFIGToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NormalizzaPregeoCONFIGToolStripMenuItem.Click

        Dim contenutoPregeoconfig$ = ""
        Dim nomefileconfig$ = ""

        If Dir("c:\pregeo\exe\pregeo.config") = "" Then
            MsgBox("c:\pregeo\exe\pregeo.config" & vbCrLf & vbCrLf &
                   "Non trovato!")
            Exit Sub
        End If
        nomefileconfig$ = "c:\pregeo\exe\pregeo.config"
        contenutoPregeoconfig$ = My.Computer.FileSystem.ReadAllText(nomefileconfig$)
        ' Every kind of line ending, whether CRLF, LF or CR, is first turned into "#". Any "#"
        ' already in the file is treated the same way and becomes a line break at the end.
        contenutoPregeoconfig$ = Replace(contenutoPregeoconfig$, vbCrLf, "#")
        contenutoPregeoconfig$ = Replace(contenutoPregeoconfig$, vbLf, "#")
        contenutoPregeoconfig$ = Replace(contenutoPregeoconfig$, vbCr, "#")
        ' Each pass halves a run of marks, because Replace does not overlap its matches. A run of
        ' 8 marks goes 8, 4, 2, 1, so up to eight consecutive breaks collapse to one. A run of 9
        ' goes 9, 5, 3, 2 and leaves one blank line.
        contenutoPregeoconfig$ = Replace(contenutoPregeoconfig$, "##", "#")
        contenutoPregeoconfig$ = Replace(contenutoPregeoconfig$, "##", "#")
        contenutoPregeoconfig$ = Replace(contenutoPregeoconfig$, "##", "#")
        ' Converting the marks back produces uniform CRLF line endings with the blank lines
        ' removed.
        contenutoPregeoconfig$ = Replace(contenutoPregeoconfig$, "#", vbCrLf)
        My.Computer.FileSystem.WriteAllText("c:\pregeo\exe\pregeo.config", contenutoPregeoconfig$, False, System.Text.Encoding.ASCII)
        MsgBox("Fatto!.")

        ' The program is started again so it reads the rewritten configuration file.
        System.Diagnostics.Process.Start("c:\pregeo\exe\pregeo.exe")
        Exit Sub

    End Sub

    Private Sub InternalVersionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InternalVersionToolStripMenuItem.Click
        MsgBox("Pregeo " & InternalVersion)

    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        Call New NorleTec.Tecnici().ShowDialog()

    End Sub

    Private Sub ScadeIlToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ScadeIlToolStripMenuItem.Click
        ' The expiry text is shown only if the file already exists. Otherwise the user is asked to
        ' try again later.
        If Dir(CartellaJalraTro & "\RISORSE\utente\Scadenza.txt") <> "" Then
            Dim contenutoscadenza As String
            contenutoscadenza = My.Computer.FileSystem.ReadAllText(CartellaJalraTro & "\RISORSE\utente\Scadenza.txt")
            MsgBox(contenutoscadenza & vbCrLf &
                  "Messaggio copiato nella Clipboard!")
            ' The text is copied to the clipboard only after the message box has been closed.
            Clipboard.SetText(contenutoscadenza)
        Else
            MsgBox("Scadenza non pervenuta!" & vbCrLf &
                   "Prova domani.")
            Exit Sub

        End If

    End Sub

End Class
End Namespace
