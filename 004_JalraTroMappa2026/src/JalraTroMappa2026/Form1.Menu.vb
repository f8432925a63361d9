Imports System.ComponentModel
Imports System.IO
Imports System.Text

Namespace JalraTroMappa2026
Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' Reads a date from the associated file name and compares it with today. When more than 31
    ''' days have passed, it shows Form7, unless the flag file holds "1", which Form7's Button2
    ''' writes.
    ''' </summary>
    Sub TafScaduta()
        ' Today's date is kept as a string and turned back into a date by CDate further down. The
        ' same variable is later reused to hold the flag file's text.
        Dim Serial As String = Today()
        ' Only the last path segment is used. An empty MisurateAssociate splits into a single
        ' empty element, so FileName is empty and the check is skipped.
        Dim testo_TAF As Object = Split(Pregeo.MisurateAssociate, "\")
        Dim FileName As String = UCase(testo_TAF(UBound(testo_TAF)))

        If FileName <> "" Then
            ' Characters 3-4, 5-6 and 7-8 of the name are taken as year, month and day. For
            ' example, a name whose characters 3 to 8 are "141118" becomes "18/11/14", which
            ' DateTime.Parse then reads using the current culture's date order.
            FileName = Mid(FileName, 7, 2) + "/" + Mid(FileName, 5, 2) + "/" + Mid(FileName, 3, 2) '18/11/14
            Dim Data_Taf As Date
            Dim Data_oggi As Date
            Dim differenza As Long
            Data_Taf = DateTime.Parse(FileName)
            Data_oggi = CDate(Serial)
            ' Counts whole calendar days. For example, from 18/11/14 to 20/12/14 the result is 32,
            ' which is above 31 and triggers the check below.
            differenza = DateDiff(DateInterval.Day, Data_Taf, Data_oggi)
            If differenza > 31 Then
                Serial = "0"
                ' Serial is reset to "0" first, so a missing flag file counts as "not suppressed"
                ' and the dialog is shown. Dir is called first because ReadAllText fails on a
                ' missing file.
                If Dir(CartellaJalraTro + "\RISORSE\CFG\NONCHIEDERMELOPIUAggiornaTaf.TXT") <> "" Then Serial = My.Computer.FileSystem.ReadAllText(CartellaJalraTro + "\RISORSE\CFG\NONCHIEDERMELOPIUAggiornaTaf.TXT")
                If Serial <> "1" Then Form7.ShowDialog()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Deletes the files in the temp folder only when the user setting enables it.
    ''' </summary>
    Sub SvuotaTemporanei()

        ' GetSetting reads the "svuotatemporanei" value stored under the application's VB settings
        ' key. The default is "0", which CBool turns into False, so without the setting nothing is
        ' deleted.
        If Not CBool(GetSetting("JalraTroMappa", "JalraTroMappa", "svuotatemporanei", "0")) Then Exit Sub
        ' Kill raises an error when the wildcard matches no file, so Dir checks first that at
        ' least one file exists. Only files are removed; subfolders stay.
        If Dir(CartellaJalraTro + "\temp" + "\*.*") <> "" Then Kill(CartellaJalraTro + "\temp" + "\*.*")
    End Sub
    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        ' An empty Pregeo.Comuni means the municipalities file was not loaded, so Pregeo is not
        ' launched.
        If Pregeo.Comuni = "" Then
            MsgBox("Il file Comunt.DAT NON è stato trovato." & vbCrLf & "Installare correttamente Pregeo." & vbCrLf & "Impossibile continuare!")
            Exit Sub
        End If
        ' After Pregeo is started, the End that follows ends this whole application at once,
        ' without the usual form closing events.
        Pregeo.LancioPregeo()

        End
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
        ' "calculator:" is a URI scheme. The system opens the registered calculator app for it
        ' rather than running an executable file.
        System.Diagnostics.Process.Start("calculator:")
    End Sub

    Private Sub ExcelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExcelToolStripMenuItem.Click
        ' Only the program name is passed, and the system must be able to resolve it to an
        ' installed executable. The same applies to WINWORD below.
        System.Diagnostics.Process.Start("EXCEL")
    End Sub

    Private Sub WordToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WordToolStripMenuItem.Click
        System.Diagnostics.Process.Start("WINWORD")
    End Sub

    Private Sub CADXXToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CADXXToolStripMenuItem.Click
        ' The template is opened through the application registered for the DWT extension.
        System.Diagnostics.Process.Start(Application.StartupPath + "\JalraTroMappa.DWT")
    End Sub

    Private Sub ESTRATTIToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' Passing a folder path opens that folder in the file explorer. The folder sits under the
        ' Pregeo drive held in DrivePregeoProg.
        System.Diagnostics.Process.Start(DrivePregeoProg & "\pregeo\estratti\")

    End Sub

    Private Sub FIDUCIALToolStripMenuItem_Click_1(sender As Object, e As EventArgs)
        Dim avvio_prog As Process
        avvio_prog = System.Diagnostics.Process.Start(DrivePregeoProg & "\fiducial\")

    End Sub

    Private Sub QualitàToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles QualitàToolStripMenuItem.Click
        ' Opens Pregeo's own quality list, in its original order, in Notepad.
        Process.Start("notepad.exe", DrivePregeoProg & "\" & "pregeo\exe\" & "qualita.txt")
    End Sub

    ''' <summary>
    ''' Writes a copy of Pregeo.Qualita sorted by the field in columns 22-24 and opens it in
    ''' Notepad.
    ''' </summary>
    Private Sub QualitàOrdineNumericoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles QualitàOrdineNumericoToolStripMenuItem.Click
        Dim qualitaS As New Collections.Generic.List(Of String)
        Dim Qualita As Object
        Dim Riga As Long

        Qualita = Split(Pregeo.Qualita, vbCrLf)
        Dim Numero_di_Quote As String
        ' Starts at index 1 and stops one element before the last, so the first line and the final
        ' element are left out. The final element is the empty text after a trailing line break.
        For Riga = 1 To UBound(Qualita) - 1
            Numero_di_Quote = CStr(Qualita(Riga))
            ' Moves the three characters at 22-24 to the front of the line, followed by a space
            ' and columns 1-21. For example, a 21-character name followed by "123" becomes "123 "
            ' plus the name. Text beyond column 24 is dropped.
            qualitaS.Add(Mid(Numero_di_Quote, 22, 3) + " " + Mid(Numero_di_Quote, 1, 21))
        Next Riga

        ' The sort compares whole strings, so lines are ordered by their rebuilt three-character
        ' prefix first.
        qualitaS.Sort()
        Dim RigaTotale As String
        Dim indice As Long

        For indice = 0 To qualitaS.Count - 1
            ' RigaTotale starts as Nothing. VB string concatenation treats Nothing as an empty
            ' string, so the first pass needs no explicit initialisation.
            RigaTotale = RigaTotale + qualitaS.Item(indice) + vbCrLf
        Next
        ' Overwrites any earlier copy. ASCII encoding turns characters outside that range into
        ' "?".
        My.Computer.FileSystem.WriteAllText(JalraTro.CartellaJalraTro + "\" + "temp\qualita.TXT", RigaTotale, False, Encoding.ASCII)
        ' This differs from the written name only in letter case, which Windows paths ignore, so
        ' it points to the file just written.
        RigaTotale = JalraTro.CartellaJalraTro & "\temp\Qualita.txt"

        System.Diagnostics.Process.Start("NOTEPAD.EXE", RigaTotale)

    End Sub

    Private Sub QuoteMedieComuniToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles QuoteMedieComuniToolStripMenuItem.Click
        ' Opens the average heights file shipped in the program folder. ToolStripMenuItem8 below
        ' does the same for the extended list.
        Dim cartellaFiducial As String = Application.StartupPath + "\quotamedia.txt"
        System.Diagnostics.Process.Start("NOTEPAD.EXE", cartellaFiducial)
    End Sub

    Private Sub DocumentiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DocumentiToolStripMenuItem.Click

        ' Passing the Documents folder path opens it in the file explorer.
        Dim cartellaFiducial As String = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        System.Diagnostics.Process.Start(cartellaFiducial)

    End Sub

    Private Sub ToolStripMenuItem6_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem6.Click

        ' The list below is built from Pregeo.Comuni, so an empty value stops the handler here.
        If Pregeo.Comuni = "" Then
            MsgBox("Il file Comunt.DAT non è stato trovato. Installare Pregeo.")
            Exit Sub
        End If
        Dim Riga As String
        ' Pregeo.Comuni uses "@B" as its record separator. Replacing it with CrLf gives one
        ' municipality per line in the text file.
        Riga = Replace(Pregeo.Comuni, "@B", vbCrLf)
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro + "\" + "temp\comuni.TXT", Riga, False, Encoding.ASCII)
        Riga = CartellaJalraTro & "\temp\comuni.txt"

        System.Diagnostics.Process.Start("NOTEPAD.EXE", Riga)

    End Sub

    Private Sub ToolStripMenuItem7_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem7.Click
        ' Builds the Downloads path from the user profile folder and opens it in the file
        ' explorer.
        System.Diagnostics.Process.Start(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "Downloads"))
    End Sub

    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click
        ScattaUnaFoto()
    End Sub

    Private Sub IOPreToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IOPreToolStripMenuItem.Click
        System.Diagnostics.Process.Start(Application.StartupPath + "\IOPre.EXE")
    End Sub

    Private Sub ToolStripMenuItem8_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem8.Click
        Dim cartellaFiducial As String = Application.StartupPath + "\quotamedia.estesa.txt"
        System.Diagnostics.Process.Start("NOTEPAD.EXE", cartellaFiducial)
    End Sub

    Private Sub Form1_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked

    End Sub

    Private Sub InfoOKGMToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim Errore As String
        ' If the update note file is missing, Errore stays Nothing and the message shows nothing
        ' after "Aggiornamento".
        If File.Exists(Application.StartupPath + "\aggiornamento.txt") Then
            Errore = My.Computer.FileSystem.ReadAllText(Application.StartupPath + "\aggiornamento.txt")

        End If
        MsgBox("JalraTroMappa" & vbCrLf & "Creato da Mario Bianchi" & vbCrLf &
               "Versione " + Versione + vbCrLf + " Aggiornamento " + Errore)
    End Sub

    Private Sub WWWVallatraITToolStripMenuItem_Click(sender As Object, e As EventArgs)
        System.Diagnostics.Process.Start("https://www.studio-topografico.example")

    End Sub

    Private Sub CatturaFinestraToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ScattaUnaFoto()
    End Sub

    Private Sub VersioneJalraTroMappaToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' Shows the assembly version from the project's application info. The box above, in
        ' contrast, shows the Versione value.
        MsgBox(My.Application.Info.Version.ToString)

    End Sub

    Private Sub GeoportaleCartograficoToolStripMenuItem_Click(sender As Object, e As EventArgs)
        System.Diagnostics.Process.Start("https://geoportale.cartografia.agenziaentrate.gov.it/age-inspire/srv/ita/catalog.search#/")
    End Sub

    Private Sub RifareLoginToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RifareLoginToolStripMenuItem.Click
        ' Dir is checked before Kill because Kill raises an error when no file matches.
        If Dir(CartellaJalraTro + "\risorse\login\" + "*.*") <> "" Then
            Kill(CartellaJalraTro + "\risorse\login\" + "*.*")
        End If
        MsgBox("Fatto!" & vbCrLf & "Ora puoi rilanciare JalraTroMappa!")
        ' Application.Restart closes and relaunches the program, so it starts again with the login
        ' folder emptied.
        Application.Restart()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs)
        ' The message is only a notice. The contact module below is started in either case.
        If Logato > 0 Then
            MsgBox("Sei già Registrato!")
        End If
        ' ModuloDaAttivare is shared state. It is set here even though this handler builds the
        ' path itself instead of calling AttivaModulo.
        ModuloDaAttivare = "OK_modulodicontatto.exe"
        Dim ModuloAAttivare As String = Application.StartupPath & "\" & ModuloDaAttivare
        Process.Start(ModuloAAttivare)
        ' This form is released right after the external contact module starts.
        ' RegistratiToolStripMenuItem_Click repeats the same steps.
        Dispose()
    End Sub

    Private Sub GeoPortaleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GeoPortaleToolStripMenuItem.Click
        System.Diagnostics.Process.Start("https://geoportale.cartografia.agenziaentrate.gov.it/age-inspire/srv/ita/catalog.search#/home?pg=homegeopoimap")
        Exit Sub

    End Sub

    Private Sub Button44_Click(sender As Object, e As EventArgs)
        ' ScaricaGuida reads NomeGuida, so the name must be set before the call.
        NomeGuida = "32_JalraTroMappa_Pregeo_Backup.pdf"
        ScaricaGuida()
    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        System.Diagnostics.Process.Start("https://t.me/example_channel")
    End Sub

    Private Sub NormalizzaPregeoCONFIGToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NormalizzaPregeoCONFIGToolStripMenuItem.Click
        ' Turns every run of line breaks in pregeo.config into one CRLF, then starts Pregeo.
        If Dir("c:\pregeo\exe\pregeo.config") <> "" Then
            Dim testo As String
            Dim configPregeo As String = "c:\pregeo\exe\pregeo.config"
            testo = ""
            testo = My.Computer.FileSystem.ReadAllText(configPregeo)
            ' CRLF is replaced first so that it becomes a single "#". Lone LF and lone CR are then
            ' handled by the next two lines.
            testo = Replace(testo, vbCrLf, "#")
            testo = Replace(testo, vbLf, "#")
            testo = Replace(testo, vbCr, "#")
            ' Each pass halves a run of "#", so a run of n becomes about n/2. Three passes reduce
            ' runs of up to 8 marks to one; for example 8 becomes 4, then 2, then 1, while 9 ends
            ' as 2 and leaves one blank line.
            testo = Replace(testo, "##", "#")
            testo = Replace(testo, "##", "#")
            testo = Replace(testo, "##", "#")
            ' Every "#" becomes a line break, including any "#" that was already in the config
            ' text.
            testo = Replace(testo, "#", vbCrLf)
            ' Overwrites the file in ASCII. Characters outside that range are written as "?".
            My.Computer.FileSystem.WriteAllText("c:\pregeo\exe\pregeo.config", testo, False, Encoding.ASCII)
            MsgBox("Fatto!.")
            System.Diagnostics.Process.Start("c:\pregeo\exe\pregeo.exe")
        Else
            MsgBox("c:\pregeo\exe\pregeo.config" & vbCrLf & vbCrLf & "Non trovato!")
        End If

    End Sub

    Private Sub InternalVersionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InternalVersionToolStripMenuItem.Click
        MsgBox("Pregeo " + Pregeo.InternalVersion)

    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        Call New NorleTec.Tecnici().ShowDialog()
    End Sub

    Private Sub ScadeIlToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ScadeIlToolStripMenuItem.Click
        ' The expiry text is shown first and copied to the clipboard only after the message box is
        ' closed.
        If Dir(CartellaJalraTro + "\RISORSE\utente\Scadenza.txt") <> "" Then
            Dim Messaggio As String = My.Computer.FileSystem.ReadAllText(CartellaJalraTro + "\RISORSE\utente\Scadenza.txt")
            MsgBox(Messaggio + vbCrLf + "Messaggio copiato nella Clipboard!")
            Clipboard.SetText(Messaggio)
        Else
            MsgBox("Scadenza non pervenuta!" + vbCrLf + "Prova domani.")
        End If
    End Sub

    Private Sub VersioneToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VersioneToolStripMenuItem.Click
        ' The flag file is deleted only if it exists, because Kill raises an error on a missing
        ' file.
        If Dir(CartellaJalraTro + "\RISORSE\DisattivaAvvisoAggiornamenti.TXT") <> "" Then
            Kill(CartellaJalraTro + "\RISORSE\DisattivaAvvisoAggiornamenti.TXT")
        End If
        System.Diagnostics.Process.Start("https://www.studio-topografico.example/collaudo/collaudo.pdf")
    End Sub

    Private Sub RegistratiToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles RegistratiToolStripMenuItem.Click
        If Logato > 0 Then
            MsgBox("Sei già Registrato!")
        End If
        ModuloDaAttivare = "OK_modulodicontatto.exe"
        Dim ModuloAAttivare As String = Application.StartupPath & "\" & ModuloDaAttivare
        Process.Start(ModuloAAttivare)
        Dispose()

    End Sub

    Private Sub MostraVersioneToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MostraVersioneToolStripMenuItem.Click
        MostraVersione()
    End Sub

    Private Sub DownloadPregeoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DownloadPregeoToolStripMenuItem.Click
        System.Diagnostics.Process.Start("https://www.agenziaentrate.gov.it/portale/schede/fabbricatiterreni/aggiornamento-catasto-terreni-pregeo/software-pregeo/versioni-precedenti-del-software-pregeo")

    End Sub

    Private Sub INostriVideoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles INostriVideoToolStripMenuItem.Click
        System.Diagnostics.Process.Start("https://www.youtube.com/channel/EXAMPLE_CHANNEL_ID")

    End Sub
    Private Sub LeNostraGuideToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LeNostraGuideToolStripMenuItem.Click
        System.Diagnostics.Process.Start("https://www.studio-topografico.example/Guida/guida.PDF")
    End Sub

    Private Sub ToolStripMenuItem10_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem10.Click
        ' AttivaModulo reads ModuloDaAttivare, so the module name must be set first. This handler
        ' then disposes the form, while ToolStripMenuItem11 keeps it open.
        ModuloDaAttivare = "OK_Configura"
        AttivaModulo()
        Dispose()
    End Sub

    Private Sub ToolStripMenuItem11_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem11.Click
        ModuloDaAttivare = "OK_BackGeoConfigura"
        AttivaModulo()

    End Sub

    Private Sub ToolStripMenuItem12_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem12.Click
        ' Opens the TAF notice directly, skipping both the 31-day check and the suppression flag
        ' in TafScaduta.
        Form7.ShowDialog()
    End Sub

    Private Sub IMieiPreferitiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IMieiPreferitiToolStripMenuItem.Click
        Dim modulo As String = Application.StartupPath + "\PellaRix.exe"
        System.Diagnostics.Process.Start(modulo)
    End Sub

    Private Sub ToolStripMenuItem1_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        System.Diagnostics.Process.Start("https://georeferenziati.forumcommunity.net/?t=61774990&st=270#lastpost")
    End Sub

    Private Sub ToolStripButton2_DragDrop(sender As Object, e As DragEventArgs) Handles ToolStripButton2.DragDrop

        Try
            Dim TestoF0 As String
            ' Only the first dropped item is used. If the drop carries no file list, GetData gives
            ' Nothing and GetValue fails, which lands in the Catch below.
            TestoF0 = DirectCast(e.Data.GetData(DataFormats.FileDrop), Array).GetValue(0).ToString
            Dim TestoF As String = Replace(TestoF0, """", "")
            ' The extension test ignores case because both sides are compared in upper case. Files
            ' that are neither .P7M nor .CXF are ignored without a message.
            If UCase(System.IO.Path.GetExtension(TestoF)) = ".P7M" Or UCase(System.IO.Path.GetExtension(TestoF)) = ".CXF" Then

                SalvaLinkCXF(TestoF) 'salva cxf da aprire nel file cxf2wegis.cfg
                ' The path has already been saved by SalvaLinkCXF before the converter starts with
                ' the CXF2WEGIS argument. The End that follows ends this application.
                System.Diagnostics.Process.Start(Application.StartupPath + "\ESTRATTI2DXF.EXE", "CXF2WEGIS")
                End
            End If

        Catch ex As Exception
            MessageBox.Show("Errore durante Drag & Drop")
        End Try
    End Sub

    Private Sub ToolStripButton2_DragEnter(sender As Object, e As DragEventArgs) Handles ToolStripButton2.DragEnter
        ' Only file drops get the Copy effect. Any other data keeps the default None, so a drop is
        ' refused.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    ''' <summary>
    ''' This handler and each of the similar ones below store a command code in the shared OKComando
    ''' and call ComandiJalraTroMappa, which reads it. The code must be set before the call.
    ''' </summary>
    Private Sub EstrattiVAXPNGDXFToolStripMenuItem_Click(sender As Object, e As EventArgs)
        OKComando = "VAXPNGDXF"
        ComandiJalraTroMappa()
    End Sub

    Private Sub CXFEMPDXFToolStripMenuItem_Click(sender As Object, e As EventArgs)
        OKComando = "CXF2EMP"
        ComandiJalraTroMappa()
    End Sub

    Private Sub EstrattiVAXPDFDXFToolStripMenuItem1_Click(sender As Object, e As EventArgs)
        OKComando = "VAXPDF2DXF"
        ComandiJalraTroMappa()
    End Sub

    Private Sub EstrattiVAXPDFDXFToolStripMenuItem_Click(sender As Object, e As EventArgs)
        OKComando = "VAXPDFDXF"
        ComandiJalraTroMappa()
    End Sub

    Private Sub PreferenzeEstratti2DXFToolStripMenuItem_Click(sender As Object, e As EventArgs)
        OKComando = "PREFERENZE"
        ComandiJalraTroMappa()
    End Sub
    Private Sub DaEstrattoInModulisticaPDFADXFToolStripMenuItem_Click(sender As Object, e As EventArgs)
        OKComando = "MODULISTICADXF"
        ComandiJalraTroMappa()
    End Sub

    Private Sub DaPropostaInMopdulisticaADXFToolStripMenuItem_Click(sender As Object, e As EventArgs)

        OKComando = "PROPOSTAMODULISTICADXF"
        ComandiJalraTroMappa()
    End Sub

    Private Sub DaEstrattoWEGISEmpADXFToolStripMenuItem_Click(sender As Object, e As EventArgs)
        OKComando = "ESTRATTOEMPTODXF"
        ComandiJalraTroMappa()

    End Sub

    Private Sub DaEstrattoWEGISZIPADXFToolStripMenuItem_Click(sender As Object, e As EventArgs)

        OKComando = "ESTRATTOZIPTODXF"
        ComandiJalraTroMappa()
    End Sub

    Private Sub DaCopiaImmagineEstrattoPDFADXFToolStripMenuItem_Click(sender As Object, e As EventArgs)

        OKComando = "INCOLLADAPDF"
        ComandiJalraTroMappa()
    End Sub

    Private Sub ToolStripMenuItem20_Click(sender As Object, e As EventArgs)

        OKComando = "P7MTODXF"
        ComandiJalraTroMappa()
    End Sub

    Private Sub DaElaborazionePregeoADXFToolStripMenuItem_Click(sender As Object, e As EventArgs)

        OKComando = "DaElabPregeoADXF"
        ComandiJalraTroMappa()
    End Sub

    Private Sub DaXYZDiPregeoADXFToolStripMenuItem_Click(sender As Object, e As EventArgs)
        OKComando = "DaXYZPregeoADXF"
        ComandiJalraTroMappa()
    End Sub

    Private Sub DaCopiaElaborazionePregeoNaDXFToolStripMenuItem_Click(sender As Object, e As EventArgs)
        OKComando = "INCOLLAELABORAPREGEO"
        ComandiJalraTroMappa()
    End Sub

    Private Sub ToolStripMenuItem19_Click_1(sender As Object, e As EventArgs)
        OKComando = "ALLTOALL"
        ComandiJalraTroMappa()
    End Sub

    Private Sub DaESTRDATCSVADXFToolStripMenuItem_Click(sender As Object, e As EventArgs)
        OKComando = "ESTRDATI"
        ComandiJalraTroMappa()
    End Sub

    Private Sub ScaricaComuntDATToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ScaricaComuntDATToolStripMenuItem.Click
        ' FileRemoto and FileLocale are shared fields read by DownLoadDiretto, so both are set
        ' before the download.
        FileRemoto = "https://swdownload2.agenziaentrate.gov.it/pub/docfa4004/ark_comter.exe"
        ChDir("c:\pregeo\arch")
        FileLocale = "c:\pregeo\arch\ark_comter.exe"
        DownLoadDiretto()
        ' Runs the downloaded archive from the Pregeo archive folder, which ChDir made the current
        ' directory.
        System.Diagnostics.Process.Start("c:\pregeo\arch\ark_comter.exe")

    End Sub

    Private Sub AggiornamentoComunTDATToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AggiornamentoComunTDATToolStripMenuItem.Click
        ' Downloads the page into a temp file and shows the text after its second "Ultimo
        ' aggiornamento:" marker, up to the first period.
        FileRemoto = "https://www.agenziaentrate.gov.it/portale/software-docfa-4005"
        FileLocale = CartellaJalraTro + "\temp\aggiornamenti.txt"
        ' The old copy is deleted first, so the text read below comes only from this download.
        If Dir(FileLocale) <> "" Then Kill(FileLocale)
        DownLoadDiretto()
        Dim Stringa As String = My.Computer.FileSystem.ReadAllText(CartellaJalraTro + "\temp\aggiornamenti.txt")
        Dim Data As String
        Dim Segmento_data As Object
        Data = Split(Stringa, "Ultimo aggiornamento:")(1)
        Segmento_data = Split(Data, ".")
        ' Index 2 is the text after the second marker; the value from index 1 is overwritten. For
        ' example, in "A Ultimo aggiornamento: X. B Ultimo aggiornamento: Y. C" the message shows
        ' " Y". With fewer than two markers, this index raises an error.
        Data = Split(Stringa, "Ultimo aggiornamento:")(2)
        Segmento_data = Split(Data, ".")

        MsgBox("Ultimo aggiornamento: " & Segmento_data(0))


    End Sub

    Private Sub SOKKIASet5XSDR20ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SOKKIASet5XSDR20ToolStripMenuItem.Click
        ' Works only when the converter exists in the program folder. It writes a fixed
        ' configuration string to CONFIGURAcsv.TXT, starts the converter, and then ends this
        ' application with End.
        If Dir(Application.StartupPath + "\SOKKIASET5X.EXE") <> "" Then
            My.Computer.FileSystem.WriteAllText(CartellaJalraTro + "\CONFIGURAcsv.TXT", "PENQD|999", False, Encoding.ASCII)
            Process.Start(Application.StartupPath + "\SOKKIASET5X.EXE")
            End
        End If

    End Sub


End Class
End Namespace
