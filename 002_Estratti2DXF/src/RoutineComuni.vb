' Holds the program's shared helpers: starting and closing companion executables, saving and
' loading the CXF and DXF link files under CartellaJalraTro, turning images into one-bit PNGs, and
' parsing elaboration text copied to the clipboard into a comma-separated point file. Many
' routines pass paths through the FileRemoto and FileLocale fields. EStraiPNGDAPDF sets both
' before it calls MakeTrasparent, CambiareDPI reads both, and AggiungiaRiapri, UltimoFileAperto
' and CaricaPass overwrite FileRemoto as a side effect. Criptare reads DaCriptare and writes
' Criptato, VerificaConnessione sets Connessione, and DecodificaElaborazionePregeo sets
' ContinuaSiNo so its caller knows whether parsing went ahead.
Imports System.Drawing
Imports System.IO
''' <summary>
''' Shared state for the launcher, link-file, image and clipboard-parsing routines below; many of
''' these routines read or overwrite JalraTro.FileRemoto and FileLocale as inputs and outputs.
''' </summary>
Module RoutineComuni
    ''' <summary>
    ''' Executable file name built by AttivaModulo from JalraTro.ModuloDaAttivare, upper-cased with
    ''' ".EXE" appended.
    ''' </summary>
    Public Modulo As String
    ''' <summary>
    ''' File name that ScaricaGuida appends to a fixed web address before opening it.
    ''' </summary>
    Public NomeGuida As String
    Public Logato As String
    ''' <summary>
    ''' Set by VerificaConnessione to 1 when a network is available and to -1 otherwise. It stays at
    ''' the Integer default 0 until that routine first runs.
    ''' </summary>
    Public Connessione As Integer
    ''' <summary>
    ''' Input of Criptare. Its hexadecimal form is written to Criptato.
    ''' </summary>
    Public DaCriptare As String
    Public Criptato As String
    Public ComandoDaPassare As String

    ''' <summary>
    ''' Five groups of public fields with the same layout, one group per point: a name, three
    ''' coordinates, a string field and two more Double fields.
    ''' </summary>
    Public PrimoPuntoNome As String
    Public PrimoPuntoX As Double
    Public PrimoPuntoY As Double
    Public PrimoPuntoZ As Double
    Public PrimopuntoD As String
    Public PrimoPuntoHP As Double
    Public PrimoPuntoHS As Double

    Public SecondoPuntoNome As String
    Public SecondoPuntoX As Double
    Public SecondoPuntoY As Double
    Public SecondoPuntoZ As Double
    Public SecondoPuntoD As String
    Public SecondoPuntoHP As Double
    Public SecondoPuntoHS As Double

    Public TerzoPuntoNome As String
    Public TerzoPuntoX As Double
    Public TerzoPuntoY As Double
    Public TerzoPuntoZ As Double
    Public TerzoPuntoD As String
    Public TerzoPuntoHP As Double
    Public TerzoPuntoHS As Double

    Public QuartoPuntoNome As String
    Public QuartoPuntoX As Double
    Public QuartoPuntoY As Double
    Public QuartoPuntoZ As Double
    Public QuartoPuntoD As String
    Public QuartoPuntoHP As Double
    Public QuartoPuntoHS As Double

    Public QuintoPuntoNome As String
    Public QuintoPuntoX As Double
    Public QuintoPuntoY As Double
    Public QuintoPuntoZ As Double
    Public QuintoPuntoD As String
    Public QuintoPuntoHP As Double
    Public QuintoPuntoHS As Double

    ''' <summary>
    ''' Hands the assembled address to the shell, which opens it with the default handler.
    ''' FileRemoto is left holding that address afterwards.
    ''' </summary>
    Public Sub ScaricaGuida()
        JalraTro.FileRemoto = "https://www.fornitore.example/guida/" + NomeGuida
        System.Diagnostics.Process.Start(JalraTro.FileRemoto)
    End Sub
    ''' <summary>
    ''' Overwrites any earlier link file, because the append flag is False. With ASCII encoding,
    ''' characters outside ASCII are written as "?".
    ''' </summary>
    Public Sub SalvaLinkCXF(TempA As String)
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro + "\LinkCXF.TXT", TempA, False, System.Text.Encoding.ASCII)
    End Sub
    ''' <summary>
    ''' Dir returns "" when the file is absent. In that case TempA keeps whatever value the caller
    ''' passed in, so callers should initialise it.
    ''' </summary>
    Public Sub CaricaLinkCXF(ByRef TempA As String)
        Dim Var = Dir(CartellaJalraTro + "\LinkCXF.TXT", vbNormal)
        If Var <> "" Then
            TempA = My.Computer.FileSystem.ReadAllText(CartellaJalraTro + "\LinkCXF.TXT")
        End If
    End Sub
    ''' <summary>
    ''' Calling Kill only after Dir has found the file keeps Kill from raising an error when there
    ''' is nothing to delete.
    ''' </summary>
    Public Sub EliminaLinkCXF()
        Dim Var = Dir(CartellaJalraTro + "\LinkCXF.TXT", vbNormal)
        If Var <> "" Then
            Kill(CartellaJalraTro + "\LinkCXF.TXT")
        End If
    End Sub
    ''' <summary>
    ''' Same contract as SalvaLinkCXF, but for the DXF link file.
    ''' </summary>
    Public Sub SalvaLinkDXF(TempA As String)
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro + "\LinkDXF.TXT", TempA, False, System.Text.Encoding.ASCII)
    End Sub
    Public Sub CaricaLinkDXF(ByRef TempA As String)
        Dim Var = Dir(CartellaJalraTro + "\LinkDXF.TXT", vbNormal)
        If Var <> "" Then
            TempA = My.Computer.FileSystem.ReadAllText(CartellaJalraTro + "\LinkDXF.TXT")
        End If
    End Sub
    Public Sub EliminaLinkDXF()
        Dim Var = Dir(CartellaJalraTro + "\LinkDXF.TXT", vbNormal)
        If Var <> "" Then
            Kill(CartellaJalraTro + "\LinkDXF.TXT")
        End If
    End Sub

    Public Sub AttivaModulo()
        ' GetProcessesByName wants the name without ".exe", so the extension is stripped here.
        ' TornaAGeomappa passes "JalraTroMappa.EXE" and it becomes "OK_GEOMAPPA".
        JalraTro.ModuloDaAttivare = Path.GetFileNameWithoutExtension(UCase(JalraTro.ModuloDaAttivare))
        ' Worked example: "JalraTroMappa.EXE" is upper-cased and loses its extension, giving
        ' "JALRATROMAPPA", so Modulo becomes "JALRATROMAPPA.EXE".
        Modulo = JalraTro.ModuloDaAttivare + ".EXE"
        ' Every running process with this name is killed first, so the module is always started
        ' fresh rather than brought forward.
        ChiudiPregeo(JalraTro.ModuloDaAttivare)

        ' Checks any process that is still listed, pausing one second before each. It closes the
        ' main window only when the title equals the upper-cased name exactly.
        Dim Processi As Process() = Process.GetProcessesByName(JalraTro.ModuloDaAttivare)
        For Each PROCESSO As Process In Processi
            System.Threading.Thread.Sleep(1000)
            If PROCESSO.MainWindowTitle = JalraTro.ModuloDaAttivare Then
                PROCESSO.CloseMainWindow()
            End If
        Next

        ' The executable must sit in the application's own startup folder. If it is not there, the
        ' user gets a message and nothing is started.
        If Dir(Application.StartupPath + "\" + Modulo, vbNormal) = "" Then
            MsgBox("Il file " + Application.StartupPath + "\" + Modulo + vbNewLine + vbNewLine + " NON è stato trovato!")
        Else
            System.Diagnostics.Process.Start(Application.StartupPath + "\" + Modulo)
        End If
    End Sub

    Public Sub ChiudiPregeo(ByVal TempA As String)
        ' With errors ignored, a process that cannot be killed or has already exited does not stop
        ' the loop from reaching the remaining ones.
        On Error Resume Next
        Dim Processi As Process() = Process.GetProcessesByName(TempA)
        For Each PROCESSO As Process In Processi
            PROCESSO.Kill()
        Next
    End Sub


    ''' <summary>
    ''' Builds an information text from the assembly attributes and a login file, copies it to the
    ''' clipboard, then shows it in a message box.
    ''' </summary>
    Public Sub MostraVersione()
        Dim MSG As String
        Dim TestoArtefatto As String
        Dim fileName As String = Application.ExecutablePath
        Dim fTime As DateTime = IO.File.GetCreationTime(fileName)
        Dim myFileVersionInfo As FileVersionInfo = _
                                FileVersionInfo.GetVersionInfo(Path.Combine(New String() {
                                                               fileName}))
        Dim myFileVersionInfo1 As FileVersionInfo = _
                                FileVersionInfo.GetVersionInfo(fileName)

        ' Dir with a wildcard returns the name of the first matching file in the login folder.
        ' That file's contents become the user-code line of the message.
        Dim Var = Dir(CartellaJalraTro + "\risorse\login\*.*", vbNormal)
        If Dir(CartellaJalraTro + "\risorse\login\" + Var, vbNormal) <> "" Then
            TestoArtefatto = My.Computer.FileSystem.ReadAllText(CartellaJalraTro + "\risorse\login\" + Var)
        End If

        ' The "Compilato il" line shows the FileVersion from the executable's version resource,
        ' not a file timestamp.
        MSG = "Titolo : " & vbTab & vbTab & My.Application.Info.Title & " Versione: " & Versione & vbNewLine &
              "Descrizione : " & vbTab & My.Application.Info.Description & vbNewLine &
              "Società : " & vbTab & vbTab & My.Application.Info.CompanyName & vbNewLine &
              "Nome del File : " & vbTab & My.Application.Info.ProductName & vbNewLine &
              My.Application.Info.Copyright & vbNewLine &
              "Marchio : " & vbTab & My.Application.Info.Trademark & vbNewLine &
              "Compilato il : " & vbTab & myFileVersionInfo1.FileVersion & vbNewLine &
            "Il tuo codice Utente è :" & vbNewLine & TestoArtefatto & vbNewLine &
              "Questa Informazione è stata copiata nella Memoria del PC." & vbNewLine &
              "Da incollare sulla Email info@fornitore.example per richiesta informazioni."

        ' The clipboard is cleared first, so only the new text is offered to other programs.
        Clipboard.Clear()
        Clipboard.SetText(MSG)
        MsgBox(MSG)
    End Sub
    Public Sub TornaAGeomappa()
        ' Goes through AttivaModulo, so any running copy of that module is killed before it is
        ' started again.
        JalraTro.ModuloDaAttivare = "JalraTroMappa.EXE"
        AttivaModulo()
    End Sub
    ''' <summary>
    ''' IsAvailable only reports whether any network connection exists. It does not contact any
    ''' server.
    ''' </summary>
    Public Sub VerificaConnessione()
        Connessione = -1
        If My.Computer.Network.IsAvailable Then
            Connessione = 1
        End If
    End Sub

    ''' <summary>
    ''' Worked example: "C:\Dati\Mappa.dxf" gives Estensione "dxf" and NomeDelFile "Mappa". For a
    ''' name with no dot, Estensione receives the whole string.
    ''' </summary>
    Public Sub EsplodiNomeFile(ByRef NomeIntero As String, ByRef Estensione As String, ByRef NomeDelFile As String)
        Dim NomeIntero1 = Split(NomeIntero, ".")
        Estensione = NomeIntero1(UBound(NomeIntero1))
        NomeIntero1 = Split(NomeIntero1(0), "\")
        NomeDelFile = NomeIntero1(UBound(NomeIntero1))
    End Sub
    ''' <summary>
    ''' Converts a PDF into a one-bit PNG placed next to it. The steps are: ask before overwriting,
    ''' run the external converter on a fixed copy, reduce the colours with MakeTrasparent, then
    ''' copy the result back.
    ''' </summary>
    Public Sub EStraiPNGDAPDF(ByRef NOmeFilePDF As String)
        ' The path keeps its case (names are case-sensitive outside Windows). Only the last
        ' extension is replaced: "C:\X\Mappa.pdf" becomes "C:\X\Mappa.PNG".
        Dim ECCEPNG As String = ""
        Dim NomeIntero1 = Split(NOmeFilePDF, ".")

        NomeIntero1(UBound(NomeIntero1)) = "PNG"
        ECCEPNG = Join(NomeIntero1, ".")

        ' From here on, a failing step is skipped and the next one runs. A failed conversion
        ' therefore shows up only as the not-found message further down.
        On Error Resume Next
        If IO.File.Exists(ECCEPNG) Then
            Dim result = MessageBox.Show(ECCEPNG + " Esistente!" + vbNewLine + " Vuoi continuare e Sovrascrivere?", "File Estratto Esistente", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
            'Verifico che sia stato premuto il pulsante Sì nella finestra di MessageBox.
            If result = DialogResult.Yes Then
                IO.File.Delete(ECCEPNG)
            Else
                Exit Sub
            End If
        End If

        ' The converter works on fixed file names in My Documents, so the PDF is copied there
        ' first, replacing any earlier copy. WaitForExit makes sure the PNG has been written
        ' before it is read.
        IO.File.Copy(NOmeFilePDF, My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\OK_pdftopng.PDF", True)
        Dim processPDFtoPNG As Process = Process.Start(Application.StartupPath + "\OK_pdftopng.exe")
        processPDFtoPNG.WaitForExit()
        ' MakeTrasparent reads its input from FileRemoto and writes to FileLocale, so both fields
        ' must be set before the call.
        FileRemoto = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\OK_pdftopng.PNG"
        FileLocale = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\OK_pdftopng1.PNG"
        MakeTrasparent()
        ' The one-bit file is copied over the target only if it was actually produced.
        If Not IO.File.Exists(My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\OK_pdftopng1.PNG") Then
            MsgBox("Il file " + My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\OK_pdftopng1.PNG" + vbNewLine + "Non è stato trovato!")
        Else
            IO.File.Copy(My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\OK_pdftopng1.PNG", ECCEPNG, True)
        End If
    End Sub

    ''' <summary>
    ''' Reads FileRemoto, reduces it to a one-bit indexed image and saves it as a PNG at FileLocale.
    ''' It contains no transparency step.
    ''' </summary>
    Public Sub MakeTrasparent()
        Dim ImageOriginale As Bitmap = ImageFromFile(FileRemoto)
        Dim rect As New Rectangle(0, 0, ImageOriginale.Width, ImageOriginale.Height)
        ' Any previous output file is removed first. FileMode.Create would truncate it anyway.
        If Dir(FileLocale, vbNormal) <> "" Then
            Kill(FileLocale)
        End If

        ' Cloning into Format1bppIndexed leaves two colours. The original is disposed only after
        ' the clone exists, because Clone reads its pixels.
        Dim clonedBitmap As Bitmap = ImageOriginale.Clone(rect, Imaging.PixelFormat.Format1bppIndexed)
        ImageOriginale.Dispose()
        ' Written through a FileStream, which takes the backslash paths the way the file routines do.
        Using Uscita As New FileStream(FileLocale, FileMode.Create)
            clonedBitmap.Save(Uscita, Imaging.ImageFormat.Png)
        End Using
        clonedBitmap.Dispose()
    End Sub

    Public Sub RifareZipUnzip()
        ' One spelling throughout, so that where names are case-sensitive the other spellings'
        ' links (stubs/casa.sh) stay valid. The result is always an empty ZipUnzip folder.
        If Directory.Exists(CartellaJalraTro + "\ZIPUNZIP") Then Directory.Delete(CartellaJalraTro + "\ZIPUNZIP", True)
        Directory.CreateDirectory(CartellaJalraTro + "\ZIPUNZIP")
    End Sub
    ''' <summary>
    ''' "%{PRTSC}" is Alt+Print Screen, which places an image of the active window on the clipboard.
    ''' If the helper program is missing, the image simply stays on the clipboard.
    ''' </summary>
    Public Sub ScattaUnaFoto()
        Clipboard.Clear()
        SendKeys.Send("%{PRTSC}")
        If Dir(Application.StartupPath + "\OK_SalvaIstantanea.EXE", vbNormal) <> "" Then
            System.Diagnostics.Process.Start(Application.StartupPath + "\OK_SalvaIstantanea.EXE")
        Else
            MsgBox("Immagine copiata negli Appunti.")
        End If
    End Sub
    Public Sub Trasparenzia(ByVal Trasparente As String)
        ' Needs an image on the clipboard. Clipboard.GetImage returns Nothing when there is none,
        ' and building a Bitmap from that throws.
        Dim ImageOriginale As Bitmap = New Bitmap(Clipboard.GetImage)
        Dim rect As New Rectangle(0, 0, ImageOriginale.Width, ImageOriginale.Height)
        Dim clonedBitmap As Bitmap = ImageOriginale.Clone(rect, Imaging.PixelFormat.Format1bppIndexed)
        ImageOriginale.Dispose()
        ' Same one-bit PNG output as MakeTrasparent, except the source is the clipboard and the
        ' target path is given by the caller.
        Using Uscita As New FileStream(Trasparente, FileMode.Create)
            clonedBitmap.Save(Uscita, Imaging.ImageFormat.Png)
        End Using
        clonedBitmap.Dispose()
    End Sub

    Public Sub AzzeraFusione()
        ' Deletes the Mappe.txt resource file only when it exists, so calling this routine twice
        ' is harmless.
        Dim Var = Dir(CartellaJalraTro + "\risorse\Mappe.txt", vbNormal)
        If Var <> "" Then
            Kill(CartellaJalraTro + "\risorse\Mappe.txt")
        End If
    End Sub
    Public Sub CreaImmagine1x1(TB As String)
        Dim ImageOriginale As Bitmap = New Bitmap(1, 1)
        Dim NomeImg = TB
        ' ChangeExtension swaps the extension or adds one. "C:\A\foglio.txt" becomes
        ' "C:\A\foglio.PNG", and "C:\A\foglio" becomes "C:\A\foglio.PNG".
        NomeImg = Path.ChangeExtension(NomeImg, "PNG")
        Using Uscita As New FileStream(NomeImg, FileMode.Create)
            ImageOriginale.Save(Uscita, Imaging.ImageFormat.Png)
        End Using
        ImageOriginale.Dispose()
    End Sub

    ''' <summary>
    ''' A value type. Assigning Configura to a local variable copies every field, so changes made to
    ''' that copy do not reach the module-wide Configura.
    ''' </summary>
    Public Structure A_Configura
        Public A0 As Integer
        Public IndicePunto As Long
        Public DisDaPunto As Double
        Public IndicePunto1 As Long
        Public Incrementa As Integer
        Public NuovoNomePunto As String
        Public SimboloDefault As Integer
        Public DimensioneSimboloDefault As Single
        Public ColoreSimboloDefault As String
        Public DescrizioneDefault As String
        Public QuotaDefault As Double
        Public HSDefault As Double
        Public HPDefault As Double
        Public LayerDefault As Integer
        Public NomeLayerDefault As String
        Public FontDefault As String
        Public HFontDefault As Single
        Public ColoreDefault As String
        Public HNomeDefault As Single
        Public ColoreNomeDefault As String
        Public HDescrizioneDefault As Single
        Public ColoreDescrizioneDefault As String
        Public HQuotaDefault As Single
        Public ColoreQuotaDefault As String
        Public TratteggioDefault As Integer
        Public SpessoreDefault As Single
        Public NomeLayer As String
        Public PlanimetricoDefault As Integer
        Public CongelatoDefault As Object
        Public BloccatoDefault As Integer
        Public OrtoSiNo As Integer
        Public DecimaliQuote As Integer
        Public Altezza As Single
        Public TempProvincia As String
        Public TempComune As String
        Public CodiciDescrizione As String
        Public D As Double
        Public DD1 As Double
        Public DD2 As Double
        Public AZ As Double
        Public AZCent As Double
        Public D1 As Double
        Public D2 As Double
        Public D3 As Double
        Public D4 As Double
        Public DSnapMedio As Double
        Public DSnapQuadrante As Double
        Public AZ1 As Double
        Public AZ2 As Double
        Public AZ3 As Double
        Public AZ4 As Double
        Public AZCent1 As Double
        Public Distanza1 As Double
        Public Distanza2 As Double
        Public Distanza3 As Double
        Public Raggio As Double
        Public Superficie As Double
        Public Pendenza As Double
        Public Dislivello As Double
        Public DistanzaInclinata As Double
        Public AngoloVerticale As Double
        Public NumeroPunti As Long
        Public NumeroPuntiX As Integer
        Public NumeroPuntiY As Integer
        Public NumeroUndo As Integer
        Public FineUndo As Integer
        Public PuntiSiNo As Integer
        Public PuntiEstrattoSiNo As Integer
        Public SpostaLineaConPunto As Integer
        Public ImageFrame As Integer
        Public CongelaImmagini As Integer
        Public UltiMoSINO As Integer
        Public MappaSiNo As Integer
        Public EstrattoSiNo As Integer
        Public MisurateSiNo As Integer
        Public PropostaSiNo As Integer
        Public AreaParticelleSiNo As Integer
        Public AntiAliasing As Integer
        Public MostraNomeProposta As Integer
        Public ContornoMappa As Integer
        Public IngombroDisegno As Integer
        Public UnisciConPuntoPrecedente As Integer
        Public FattoreDiZoom As Double
        Public AggiungiPuntoEstremoLinea As Integer
        Public Nome As String
        Public X As Double
        Public Y As Double
        Public Z As Double
        Public Des As String
        Public Nome1 As String
        Public X1 As Double
        Public Y1 As Double
        Public Z1 As Double
        Public Des1 As String
        Public Nome2 As String
        Public X2 As Double
        Public Y2 As Double
        Public Z2 As Double
        Public Des2 As String
        Public Nome3 As String
        Public X3 As Double
        Public Y3 As Double
        Public Z3 As Double
        Public Des3 As String
        Public Nome4 As String
        Public X4 As Double
        Public Y4 As Double
        Public Z4 As Double
        Public Des4 As String
        Public Nome5 As String
        Public X5 As Double
        Public Y5 As Double
        Public Z5 As Double
        Public Des5 As String
        Public Nome6 As String
        Public X6 As Double
        Public Y6 As Double
        Public Z6 As Double
        Public Des6 As String
        Public Spostamentox As Double
        Public SpostamentoY As Double
        Public Rotazione As Double
        Public RotazioneImmagine As Double
        Public Spostamento As Double
        Public Intorno As Double
        Public Configurazione As String
        Public EstremoInizio As Long
        Public EstremoFine As Long
        Public DisDaLinea As Double
        Public DisDaLinea1 As Double
        Public DisDaLinea2 As Double
        Public IndiceLinea As Long
        Public DisdaTutto As Double
        Public DisdaTutto1 As Double
        Public DisdaTutto2 As Double
        Public DisDaTuttoIndice As Integer
        Public DisDaTuttoEntita As Integer
        Public Colore As String
        Public ColoreFondo As String
        Public VisualizzaInfo As Integer
        Public VariabileCondivisa As String
        Public nomeFileCondiviso As String
        Public InfoProgramma As String
        Public NumeroUnico As String
        Public CartellaLavoro As String
        Public ArchivioCompattato As String
        Public EstrattoNomePuro As String
        Public EstrattoSoloNome As String
        Public AltezzaFontEstratto As Single
        Public FontEstratto As String
        Public ColorePuntiEstratto As String
        Public SpostaEstrattoX As Double
        Public SpostaEstrattoY As Double
        Public EStratto_NomePunto As String
        Public Estratto_ColoreDefault As String
        Public Estratto_DescrizionePunto As String
        Public PQuoteSiNo As Integer
        Public PNomiSino As Integer
        Public PSimboliSiNo As Integer
        Public PDescrizioneSiNo As Integer
        Public Sette As String
        Public ColoreCatastale As String
        Public Figlia As String
        Public Madre As String
        Public Area As String
        Public PLineeSINO As Integer
        Public ColoreLineaDefault As String
        Public InquadraBaricentrico As Integer
        Public Selezionato As Integer
        Public Bloccato As Integer
        Public Congelato As Integer
        Public IndiceEntita As Long
        Public Entita As Integer
        Public LayerCorrente As Integer
        Public IngombroX1 As Double
        Public IngombroY1 As Double
        Public IngombroX2 As Double
        Public IngombroY2 As Double
        Public Ingombrox As Double
        Public IngombroY As Double
        Public OrigineX As Double
        Public OrigineY As Double
        Public OrigineZ As Double
        Public EUnaPropostaSiNo As Integer
        Public D12 As Double
        Public D34 As Double
        Public D15 As Double
        Public D25 As Double
        Public D35 As Double
        Public D45 As Double
        Public Suretta1 As Integer
        Public Suretta2 As Integer
        Public P12 As Double
        Public P34 As Double
        Public IncrocioSiNo As Integer
        Public NuovaDescrizione As String
        Public GraffaSINO As Integer
        Public ToponimiSINO As Integer
        Public GrigliaSINO As Integer
        Public Codice As String
        Public HSimboli As Single
        Public HNomi As Single
        Public ColoreSchema As String
        Public DisDaRetta As Double
        Public InputNumero As String
        Public InputNumeroText As String
        Public InputNumeroMe As String
        Public SpoX As Double
        Public SpoY As Double
        Public SpoZ As Double
        Public Evidenzia2punti As Integer
        Public AngoloInizio As Double
        Public AngoloFine As Double
        Public AssegnaLayerColore As Integer
    End Structure

    ''' <summary>
    ''' Every field is a String, so numeric values such as areas and incomes are kept as the text
    ''' they were read as.
    ''' </summary>
    Public Structure Mappale1
        Public StringaParticella As String
        Public NomeParticella As String
        Public SuperficieNominale As String
        Public SuperficieGrafica As String
        Public Qualita As String
        Public Classe As String
        Public RedditoAgrario As String
        Public RedditoDominicale As String
        Public SNSR As String
        Public ParticelleConArea As String
        Public SiglaProvincia As String
        Public CodiceComune As String
        Public NomeComune As String
        Public Foglio As String
        Public Allegato As String
        Public NomeDelFile As String
        Public Data As String
        Public TitoloVisura As String
        Public VisuraData As String
        Public VisuraOra As String
        Public TitoloDiVisura As String
        Public Partita As String
        Public Intestati As String
        Public IntestatixPregeo As String
    End Structure

    ''' <summary>
    ''' Single module-wide instances of the two structures, visible to every routine in the program.
    ''' </summary>
    Public Configura As A_Configura
    Public Mappale As Mappale1

    ''' <summary>
    ''' Appends a line to Riapri.TXT, read first so earlier entries are kept, then records the same
    ''' name as the last opened file. FileRemoto ends up holding the Ultimo.TXT path.
    ''' </summary>
    Public Sub AggiungiaRiapri(agg As String)
        Dim TEMPDIR As String
        FileRemoto = CartellaJalraTro + "\lavori\" + "Riapri" + ".TXT"
        TEMPDIR = ""
        If Dir(FileRemoto, vbNormal) <> "" Then
            TEMPDIR = My.Computer.FileSystem.ReadAllText(FileRemoto)
        End If
        ' Converting Today to String uses the current culture's short date. Replacing "/" turns a
        ' date such as dd/mm/yyyy into dd_mm_yyyy, which then prefixes the name with a further
        ' "_".
        Dim giorno As String = Today
        giorno = Replace(giorno, "/", "_")
        TEMPDIR = TEMPDIR + giorno + "_" + agg + vbNewLine
        My.Computer.FileSystem.WriteAllText(FileRemoto, TEMPDIR, False, System.Text.Encoding.ASCII)
        UltimoFileAperto(agg)
    End Sub

    Public Sub UltimoFileAperto(Ulti As String)
        Dim TempDir = Ulti
        ' Ultimo.TXT is overwritten each time, so it only ever holds the most recent name.
        FileRemoto = CartellaJalraTro + "\lavori\" + "Ultimo" + ".TXT"
        My.Computer.FileSystem.WriteAllText(FileRemoto, TempDir, False, System.Text.Encoding.ASCII)
    End Sub


    ''' <summary>
    ''' Downloads a text file and collects characters from it into FileRemoto. If the download
    ''' fails, fileContent stays empty, Val gives 0, the loop does not run, and FileRemoto receives
    ''' no characters.
    ''' </summary>
    Public Sub CaricaPass()
        Dim fileContent As String = ""
        Dim passwordReal As String
        ' Specifica l'URL del file di testo da scaricare
        Dim fileUrl As String = "https://fornitore.example/ok_geomappa2025/xyz.txt"

        ' Crea un'istanza di WebClient
        Using client As New System.Net.WebClient()
            Try
                ' Apri lo stream del file
                Dim stream As IO.Stream = client.OpenRead(fileUrl)

                ' Leggi il contenuto del file di testo
                Dim reader As New IO.StreamReader(stream)
                fileContent = reader.ReadToEnd()
            Catch ex As Exception
                MessageBox.Show(String.Format("Errore durante il download del file di testo: {0}", ex.Message))
            End Try
        End Using
        ' The first two characters give a count. With a count of 3, i takes the values 1, 3 and 5,
        ' so the characters at positions 33, 35 and 37 are concatenated.
        Dim limi As Integer = CInt(Val(Mid(fileContent, 1, 2)))
        For i As Integer = 1 To limi * 2 Step 2
            passwordReal += Mid(fileContent, 32 + i, 1)
        Next
        FileRemoto = passwordReal
    End Sub
    ''' <summary>
    ''' Uploads one file under its own name into the given server path. A failure is reported in a
    ''' message box and is not passed on to the caller.
    ''' </summary>
    Private Sub UploadFile(filePath As String, ftpServer As String, ftpUsername As String, ftpPassword As String)
        ' Crea un'istanza di Uri per specificare l'URI del file sul server FTP
        Dim uri As New Uri(ftpServer & "/" & IO.Path.GetFileName(filePath))

        ' Crea un'istanza di WebClient
        Using client As New System.Net.WebClient()
            ' Imposta le credenziali per l'accesso al server FTP
            client.Credentials = New System.Net.NetworkCredential(ftpUsername, ftpPassword)

            Try
                ' Effettua l'upload del file
                client.UploadFile(uri, filePath)
            Catch ex As Exception
                MessageBox.Show("Errore durante l'upload del file " & IO.Path.GetFileName(filePath) & ": " & ex.Message)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Each character becomes the hexadecimal form of its character code, with no padding. "AB"
    ''' gives "4142", while a tab (code 9) adds the single digit "9".
    ''' </summary>
    Public Sub Criptare()
        Criptato = ""
        Dim i = 1
        While i <= Len(DaCriptare)
            Criptato = Criptato + Hex(Asc(Mid(DaCriptare, i, 1)))
            i += 1
        End While
    End Sub
    ''' <summary>
    ''' Copies FileRemoto to FileLocale with its resolution set to 200 dpi. The copy is always saved
    ''' in BMP format, whatever extension FileLocale has.
    ''' </summary>
    Public Sub CambiareDPI()
        Using bmp As Bitmap = New Bitmap(ImageFromFile(FileRemoto))
            Using clone As Bitmap = New Bitmap(bmp)
                clone.SetResolution(200, 200)
                clone.Save(FileLocale, Imaging.ImageFormat.Bmp)
            End Using
        End Using
    End Sub

    Public Sub EMPtoPGW(EMPFILE As String, EMPEstratto As String)
        Dim EMP = EMPEstratto
        Dim Righe1 = Split(EMP, vbNewLine)
        ' The text is expected to end with a line break, so the last element after Split is empty.
        ' The data line is therefore the element before it, cut into fields at "|".
        Dim Righe2 = Split(Righe1(UBound(Righe1) - 1), "|")
        ' Six world-file lines: pixel size in X, two rotation terms fixed at zero, pixel size in
        ' Y, then the X and Y of the reference corner. Field 4 supplies both pixel sizes; the Y
        ' size is negative, as rows run south from the upper left corner.
        EMP = Righe2(4) + vbNewLine + "0.00000000000" + vbNewLine + "0.00000000000" + vbNewLine + "-" + Righe2(4) + vbNewLine + Righe2(3) + vbNewLine + Righe2(2) + vbNewLine
        ' The world file takes the image's name with the extension PGW, next to the image.
        My.Computer.FileSystem.WriteAllText(Path.ChangeExtension(EMPFILE, "PGW"), EMP, False, System.Text.Encoding.ASCII)
    End Sub

    Public Sub VuotaDocs()
        ' The wildcard deletes every matching file in the fixed folder. The Dir test avoids an
        ' error when there is nothing to delete.
        If Dir("c:\docs\*.*", vbNormal) <> "" Then
            Kill("c:\docs\*.*")
        End If
    End Sub

    Public Sub MostraMessaggio(Messaggio As String)
        MsgBox(Messaggio)
    End Sub
    ''' <summary>
    ''' Parses elaboration text from the clipboard into All2All.TXT, one "name,field,field,field"
    ''' line per point. It writes ContinuaSiNo: 1 when parsing goes ahead, -1 when the clipboard
    ''' lacks "Punti di Dettaglio".
    ''' </summary>
    Public Sub DecodificaElaborazionePregeo()
        ContinuaSiNo = 1
        ' Empties the temp folder first, so the raw copy written below is the only file left in
        ' it.
        If Dir(CartellaJalraTro + "\temp\*.*", vbNormal) <> "" Then
            Kill(CartellaJalraTro + "\temp\*.*")
        End If
        Dim i As Integer
        Dim EMP As String
        Dim Appunto = Clipboard.GetText()
        If InStr(Appunto, "Punti di Dettaglio") <= 0 Then
            MsgBox("Non è presente nessuna elaborazione in memoria!")
            ContinuaSiNo = -1
            Exit Sub
        End If
        ' The raw clipboard text is saved before any whitespace is collapsed, so the original
        ' layout is kept.
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro + "\temp\ESPORTA_ELABORAZIONE.TXT", Appunto, False, System.Text.Encoding.ASCII)
        Dim Righe
        ' Tabs and runs of spaces are reduced step by step toward single spaces, so that Split on
        ' " " below yields one field per value.
        Appunto = Replace(Appunto, vbTab, " ")
        Appunto = Replace(Appunto, "                            ", " ")
        Appunto = Replace(Appunto, "    ", " ")
        Appunto = Replace(Appunto, "   ", " ")
        Appunto = Replace(Appunto, "    ", " ")
        Appunto = Replace(Appunto, "    ", " ")
        Appunto = Replace(Appunto, "    ", " ")
        Appunto = Replace(Appunto, "    ", " ")
        Appunto = Replace(Appunto, "    ", " ")
        Appunto = Replace(Appunto, "    ", " ")
        Appunto = Replace(Appunto, "  ", " ")
        Appunto = Replace(Appunto, "  ", " ")
        Appunto = Replace(Appunto, "  ", " ")
        Appunto = Replace(Appunto, "  ", " ")
        Appunto = Replace(Appunto, "  ", " ")
        Righe = Split(Appunto, vbNewLine)
        i = 0
        Dim TempA As String
        ' Stopping at UBound - 1 skips the last element, which is the piece after the final line
        ' break.
        While i <= UBound(Righe) - 1
            ' Keeps only lines that start with a positive number or with "PF", which drops
            ' headings and blank lines.
            If Val(Trim(Righe(i))) > 0 Or Mid(Righe(i), 1, 2) = "PF" Then
                TempA = TempA + Trim(Righe(i)) + vbNewLine
            End If
            i += 1
        End While
        Appunto = TempA
        TempA = ""
        ' SCARTO LE LINEE CHE NON CONTENGONO PUNTI
        Righe = Split(Appunto, vbNewLine)
        i = 0
        Dim x
        While i <= UBound(Righe) - 1
            x = Split(Righe(i), " ")
            ' A line with eight fields containing "+/-" becomes a record "f0,f3,f1,0". The
            ' trailing 0 is a slot that a matching four-field line may fill below.
            If UBound(x) = 7 And InStr(Righe(i), "+/-") > 0 Then
                EMP = EMP + x(0) + "," + x(3) + "," + x(1) + ",0" + vbNewLine
                ' The GoTo jumps to the loop increment, acting as "continue".
                GoTo pippo
            End If
            ' Lines containing "-----" are dropped from both record kinds.
            If InStr(Righe(i), "-----") > 0 Then GoTo pippo
            'PUNTO NOMINALE
            If UBound(x) = 3 And InStr(Righe(i), "+/-") > 0 Then
                ' Four-field lines with "+/-" are kept aside for the lookup pass.
                TempA = TempA + Righe(i) + vbNewLine
            End If
pippo:
            i += 1
        End While

        Appunto = TempA
        Appunto = Replace(Appunto, "-----", "0")
        Dim Rig = Split(EMP, vbNewLine)
        Righe = Split(Appunto, vbNewLine)
        i = 0
        Dim ii As Integer
        Dim n1
        While i <= UBound(Righe) - 1
            n1 = Split(Righe(i), " ")
            Appunto = n1(0)
            ii = 0
            While ii <= UBound(Rig) - 1
                ' Wrapping both sides in commas makes the name match a whole field only, so "12"
                ' does not match "112". The first record that matches gets its fourth field
                ' replaced with the line's second field.
                If InStr("," + Rig(ii), "," + Appunto + ",") > 0 Then
                    Dim MP = Split(Rig(ii), ",")
                    MP(3) = n1(1)
                    Rig(ii) = Join(MP, ",")
                    ' Acts as "break", so later records with the same name are left unchanged.
                    GoTo minutato
                End If
                ii += 1
            End While
minutato:
            i += 1
        End While
        EMP = Join(Rig, vbNewLine)
        Rig = Split(EMP, vbNewLine)
        i = 0
        While i <= UBound(Rig) - 1
            ' Swaps fields 1 and 2. Worked example: "f0,f3,f1,h" becomes "f0,f1,f3,h", with h
            ' equal to 0 when no four-field line matched.
            Righe = Split(Rig(i), ",")
            Appunto = Righe(1)
            Righe(1) = Righe(2)
            Righe(2) = Appunto
            Rig(i) = Join(Righe, ",")
            i += 1
        End While
        EMP = Join(Rig, vbNewLine)
        ' All2All.TXT is overwritten with the final records in ASCII.
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro + "\risorse\cfg\All2All.TXT", EMP, False, System.Text.Encoding.ASCII)
    End Sub
    Public Sub CambiaColoreVeloce(bmp As Bitmap, colorOld As Color, colorNew As Color)
        Dim rec As New Rectangle(0, 0, bmp.Width, bmp.Height)
        ' Locking as Format32bppArgb gives four bytes per pixel, in the order blue, green, red,
        ' alpha.
        Dim bmpData As System.Drawing.Imaging.BitmapData = bmp.LockBits(rec, System.Drawing.Imaging.ImageLockMode.ReadWrite, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        Dim rgbValues(bmpData.Stride * bmpData.Height - 1) As Byte
        Runtime.InteropServices.Marshal.Copy(bmpData.Scan0, rgbValues, 0, rgbValues.Length)
        ' Only R, G and B are compared and replaced, so alpha is kept. Example: replacing white
        ' with red turns bytes FF FF FF a into 00 00 FF a.
        For counter As Integer = 0 To rgbValues.Length - 4 Step 4
            If rgbValues(counter + 2) = colorOld.R AndAlso
            rgbValues(counter + 1) = colorOld.G AndAlso
            rgbValues(counter + 0) = colorOld.B Then
                rgbValues(counter + 2) = colorNew.R
                rgbValues(counter + 1) = colorNew.G
                rgbValues(counter + 0) = colorNew.B
            End If
        Next
        ' The changed bytes must be copied back before UnlockBits, otherwise the bitmap keeps its
        ' old pixels.
        Runtime.InteropServices.Marshal.Copy(rgbValues, 0, bmpData.Scan0, rgbValues.Length)
        bmp.UnlockBits(bmpData)
    End Sub

    Public Function ImageFromFile(ByVal ImageName As String) As Bitmap
        Dim img As Bitmap
        ' The bitmap reads its stream for as long as it lives, so the stream is one in memory that
        ' holds no lock on the file.
        Dim f As New MemoryStream(File.ReadAllBytes(ImageName))
        img = New Bitmap(f)
        Return img
    End Function

    ''' <summary>
    ''' Builds a one-bit copy by thresholding luminance: pixels darker than 128 become black
    ''' (palette index 1), the rest white (index 0).
    ''' </summary>
    Public Function ConvertTo1bpp(source As Bitmap) As Bitmap
        Dim width As Integer = source.Width
        Dim height As Integer = source.Height
        Dim result As Bitmap = New Bitmap(width, height, System.Drawing.Imaging.PixelFormat.Format1bppIndexed)

        Dim palette As Imaging.ColorPalette = result.Palette
        palette.Entries(0) = Color.White
        palette.Entries(1) = Color.Black
        result.Palette = palette
        Dim rect As Rectangle = New Rectangle(0, 0, width, height)
        Dim bmd As Imaging.BitmapData = result.LockBits(rect, Imaging.ImageLockMode.WriteOnly, Imaging.PixelFormat.Format1bppIndexed)

        Try

            For j As Integer = 0 To height - 1
                Dim row As IntPtr = bmd.Scan0 + (j * bmd.Stride)
                Dim toWrite As Byte = 0
                Dim whichBit As Integer = 0

                For i As Integer = 0 To width - 1
                    Dim pixelColor As Color = source.GetPixel(i, j)
                    ' Standard luma weights. Worked example: (200,100,50) gives 59.8 + 58.7 + 5.7
                    ' = 124.2, which rounds to 124, below 128, so the pixel is black.
                    Dim bVal As Integer = CInt(pixelColor.R * 0.299 + pixelColor.G * 0.587 + pixelColor.B * 0.114)
                    Dim pixelIsBlack As Integer = If(bVal < 128, 1, 0)

                    ' Bits are packed most significant first, so the leftmost pixel of each group
                    ' of eight occupies bit 7.
                    toWrite = toWrite Or (pixelIsBlack << (7 - whichBit))
                    whichBit += 1

                    If whichBit = 8 Then
                        Runtime.InteropServices.Marshal.WriteByte(row, toWrite)
                        row += 1
                        toWrite = 0
                        whichBit = 0
                    End If
                Next

                ' Writes the leftover bits of a row whose width is not a multiple of eight. For a
                ' width of 10, the last two pixels go into bits 7 and 6 of the row's second byte.
                If whichBit <> 0 Then
                    Runtime.InteropServices.Marshal.WriteByte(row, toWrite)
                End If
            Next

        Finally
            ' Finally makes sure the bits are unlocked even if reading a pixel throws, so the
            ' returned bitmap stays usable.
            result.UnlockBits(bmd)
        End Try
        Return result
    End Function

End Module
