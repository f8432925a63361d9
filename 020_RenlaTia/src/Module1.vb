' Loads a cadastral extract and its points into shared module state so the rest of the program can
' draw it. The extract can come from EMP, ZIP, JPG, TIF, PNG or PDF files, from point-list formats
' (DAT, CSV, XMP, SMP, AGG), from clipboard text, or from an external program. The Apri* routines
' choose a file either from the preset Commando or from a dialog, and clear Commando so the next
' call asks again. They then reset the counters through AzzeraEstratto and either copy the files
' into the working folder or add points through AggiungiPunto. Most of them finish by redrawing
' with RigeneraTutto or Zoom_Tutto. RedimEstratto must run before large extracts are loaded,
' because the parallel arrays start with only 21 slots each.
Imports System.IO

Module Module1
    Public ToolBar As Integer
    ''' <summary>
    ''' -1 is written here each time the shared BitMap is disposed, or when a DAT libretto is
    ''' opened.
    ''' </summary>
    Public MancaImmagine As Integer = -1
    Public TempEstrattoScala As String
    Public DistanzaMisurata, DistanzaReale As Double
    Public MouseDiffX, MouseDiffY As Single
    Public IncrocioX, IncrocioY As Integer
    Public IncrocioX1, IncrocioY1 As Single
    Public NomeEstratto As String = ""
    Public BitMap As Bitmap
    Public Modulistica As String
    Public Commando As String
    ''' <summary>
    ''' Text flag kept as a string; it starts at "0".
    ''' </summary>
    Public ComandoTAG As String = "0"
    Public AzzeraVariabiliSiNo As Integer = 0
    ''' <summary>
    ''' Drawing scale; ApriEstratto resets it to 1 on every load.
    ''' </summary>
    Public Scala As Double = 100
    Public ScalaImmagine As Double = 1
    Public TipoFileDaCercare As Integer
    Public CartellaDiPartenza As String
    Public PregeoINI As String
    Public PosizMouX As Single
    Public PosizMouY As Single
    Public PosBitmapX As Double
    Public PosBitmapY As Double
    Public CursoreX As Double
    Public CursoreY As Double
    Public Larghezza As Double
    Public Altezza As Double
    Public OrigineX As Double
    Public OrigineY As Double

    ''' <summary>
    ''' Parallel arrays indexed together (name, X, Y and description share an index). They are
    ''' declared with upper bound 20 and are regrown by RedimEstratto. The matching Numero* and
    ''' PuntoNumero counters tell how many slots are in use.
    ''' </summary>
    Public PuntoNome(20) As String
    Public PuntoX(20) As Double
    Public PuntoY(20) As Double
    Public PuntoDescrizione(20) As String
    Public Linea1(20) As Integer
    Public Linea2(20) As Integer
    Public NomeLinea(20) As String
    Public LineaTrat1(20) As Integer
    Public LineaTrat2(20) As Integer
    ''' <summary>
    ''' Declared without a type, so it holds Object values.
    ''' </summary>
    Public LineaTratColore(20)
    Public LineaFabb1(20) As Integer
    Public LineaFabb2(20) As Integer
    Public NomeLineaFabb(20) As String
    Public LineaP1(20) As Integer
    Public LineaP2(20) As Integer
    Public NomeLineaP(20) As String
    Public LineaPColore(20) As String
    Public Misurate1(20) As Integer
    Public Misurate2(20) As Integer
    Public Schema1(20) As Integer
    Public Schema2(20) As Integer
    Public NParticella(20) As String
    Public XParticella(20) As Double
    Public YParticella(20) As Double
    Public ColoreParticella(20) As String
    Public NParticellaP(20) As String
    Public XParticellaP(20) As Double
    Public YParticellaP(20) As Double
    Public ColoreParticellaP(20) As String
    ''' <summary>
    ''' Untyped holder for EMP split into lines; RinumeraPuntiEstratto walks it and rebuilds it.
    ''' </summary>
    Public SplitEMP
    Public StringaProposta As String
    ''' <summary>
    ''' Lines of the section that follows the "ESTRATTO DI MAPPA AGGIORNATO" marker; it is filled
    ''' only when that marker is found.
    ''' </summary>
    Public SplitProposta
    Public EMP As String
    Public PuntoNumero As Integer
    Public NomeDelFile As String
    Public NomeLavoro As String
    Public NumeroLinee As Integer
    Public NumeroLineeTrat As Integer
    Public NumeroFabb As Integer
    Public NumeroLineeP As Integer
    Public NumeroMisurate As Integer
    Public NumeroSchemA As Integer
    Public CentroX As Double
    Public CentroY As Double
    Public CentroX2 As Double
    Public CentroY2 As Double
    Public FabbricatoSiNo As Integer
    Public NomeParticella As String
    Public NumeroParticelle As Integer
    Public NumeroParticelleP As Integer
    ''' <summary>
    ''' Opens an extract, normalises every accepted input to a PNG plus EMP pair in
    ''' Configura.CartellaLavoro, and loads the EMP text into EMP, StringaProposta and
    ''' SplitProposta. The order matters: the ZIP, JPG and TIF branches each rewrite QualeIniz into
    ''' a path that the later PNG and EMP steps can use.
    ''' </summary>
    Public Sub ApriEstratto()
        Dim Vai As Object
        Dim QualeIniz As String
        Dim NomeJPEG As String
        Dim NomeTIFF As String

        AzzeraEstratto()
        Scala = 1
        ' A caller can preset Commando with a full path to skip the dialog; ImportaMappaPNG does
        ' this.
        QualeIniz = Commando
        Commando = ""
        If QualeIniz = "" Then
            Dim OpenFileDialog1 As New OpenFileDialog
            OpenFileDialog1.InitialDirectory = CartellaDiPartenza
            OpenFileDialog1.Title = "Indica l'Estratto da visualizzare"
            OpenFileDialog1.Filter = "EMP files (*.EMP)|*.EMP|ZIP files (*.ZIP)|*.ZIP|JPG Impianto (*.JPG)|*.JPG|TIF Impianto (*.TIF)|*.TIF|PNG Mappa Raster (*.PNG)|*.PNG|All files (*.*)|*.*"
            OpenFileDialog1.FilterIndex = TipoFileDaCercare

            If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
                QualeIniz = OpenFileDialog1.FileName()
            End If
        End If
        ' The extension checks below are case-insensitive; the path keeps its case.
        If UCase(Path.GetExtension(QualeIniz)) = ".ZIP" Then
            ' The work folder is emptied first because ZipFile.ExtractToDirectory throws when a
            ' file it would write already exists. Kill with a wildcard removes files but not
            ' subfolders.
            Dim ArchivioZIP As String = JalraTro.CartellaJalraTro & "\ZIPUNZIP"
            Directory.CreateDirectory(ArchivioZIP)
            If Dir(ArchivioZIP & "\*.*") <> "" Then
                Kill(ArchivioZIP & "\*.*")
            End If
            System.IO.Compression.ZipFile.ExtractToDirectory(QualeIniz, ArchivioZIP)
            ' Dir returns only the bare name of the first matching PNG. The archive must therefore
            ' hold a PNG and an EMP with the same base name, and that name is taken up to its
            ' first dot. For example, "F12.PNG" gives "F12", and then F12.PNG and F12.EMP are
            ' copied.
            QualeIniz = Dir(ArchivioZIP & "\*.PNG")
            Vai = Split(QualeIniz, ".")
            QualeIniz = Vai(0)
            FileCopy(ArchivioZIP & "\" & QualeIniz & ".PNG", DrivePregeoProg & "\PREGEO\ESTRATTI\" & QualeIniz & ".PNG")
            FileCopy(ArchivioZIP & "\" & QualeIniz & ".EMP", DrivePregeoProg & "\PREGEO\ESTRATTI\" & QualeIniz & ".EMP")
            QualeIniz = DrivePregeoProg & "\PREGEO\ESTRATTI\" & QualeIniz & ".EMP"
        End If
        If UCase(Path.GetExtension(QualeIniz)) = ".JPG" Then
            NomeJPEG = QualeIniz
            ' The JPG bytes are copied unchanged under a .PNG name in the temp folder. Later steps
            ' then find the "PNG" through ChangeExtension, and look for a sibling EX_JPG.EMP that
            ' usually is not there, so a default EMP gets written.
            QualeIniz = JalraTro.CartellaJalraTro & "\temp\EX_JPG.PNG"
            If Dir(JalraTro.CartellaJalraTro & "\temp\EX_JPG.PNG") <> "" Then
                ' A Bitmap built from a file keeps that file locked until it is disposed, so the
                ' shared image is released before the old temp copy is deleted.
                If BitMap IsNot Nothing Then
                    BitMap.Dispose()
                    MancaImmagine = -1
                End If
                Kill(JalraTro.CartellaJalraTro & "\temp\EX_JPG.PNG")
            End If
            FileCopy(NomeJPEG, QualeIniz)
        End If
        If UCase(Path.GetExtension(QualeIniz)) = ".TIF" Then
            NomeTIFF = QualeIniz
            QualeIniz = JalraTro.CartellaJalraTro & "\temp\EX_TIF.PNG"
            If System.IO.File.Exists(JalraTro.CartellaJalraTro & "\temp\EX_TIF.PNG") Then
                If BitMap IsNot Nothing Then
                    BitMap.Dispose()
                    MancaImmagine = -1
                End If
                Kill(JalraTro.CartellaJalraTro & "\temp\EX_TIF.PNG")
            End If
            FileCopy(NomeTIFF, QualeIniz)
        End If
        ' A cancelled dialog leaves the name empty; an empty path matches none of the extension
        ' tests above and stops here.
        If QualeIniz = "" Then
            MsgBox("Manca il Nome del File!")
            Exit Sub
        End If

        ' A PDF is not copied. Its text goes to PDF_Modulistica, which EsplodiPDFPubblico and
        ' CaricaEstrattoOriginale then process.
        If UCase(Path.GetExtension(QualeIniz)) = ".PDF" Then
            If My.Computer.FileSystem.FileExists(QualeIniz) Then
                PDF_Modulistica = My.Computer.FileSystem.ReadAllText(QualeIniz)
            End If
            EsplodiPDFPubblico()
            CaricaEstrattoOriginale()
        Else
            If BitMap IsNot Nothing Then
                BitMap.Dispose()
                MancaImmagine = -1
            End If
            ' The PNG beside the chosen file is required. Choosing C:\X\F1.EMP copies C:\X\F1.PNG
            ' to ESTRATTO.PNG, and FileCopy throws if that PNG is missing.
            FileCopy(Path.ChangeExtension(QualeIniz, "PNG"), Configura.CartellaLavoro & "\ESTRATTO.PNG")

            If Dir(Path.ChangeExtension(QualeIniz, "EMP")) = "" Then
                ' When no EMP exists beside the image, a two-record stub is written: a type 0
                ' header and a type 6 INQUADRAMENTO record, both filled with zeros. This lets a
                ' bare image load as an extract.
                My.Computer.FileSystem.WriteAllText(Configura.CartellaLavoro & "\ESTRATTO.EMP", "0|AUTOALLESTITO|0|0|0|0|0|0|0|0|" & vbCrLf & "6|INQUADRAMENTO|0|0|1|0|0|0|" & vbCrLf, False, System.Text.Encoding.ASCII)
            Else
                FileCopy(Path.ChangeExtension(QualeIniz, "EMP"), Configura.CartellaLavoro & "\ESTRATTO.EMP")
            End If
            Dim NomeEMP As String = Configura.CartellaLavoro & "\ESTRATTO.EMP"
            If System.IO.File.Exists(NomeEMP) Then
                EMP = My.Computer.FileSystem.ReadAllText(NomeEMP)
                ' The full text, proposal included, is kept in LibrettoSplit.Estratto before EMP
                ' is cut down.
                LibrettoSplit.Estratto = EMP
                Dim TSplitEMP
                ' Split with a string delimiter cuts at the whole marker. For "A<marker>B", EMP
                ' becomes "A" and StringaProposta becomes "B". Without the marker, EMP keeps the
                ' whole text and the proposal fields stay as AzzeraEstratto left them.
                TSplitEMP = Split(EMP, "6|ESTRATTO DI MAPPA AGGIORNATO|")
                EMP = TSplitEMP(0)
                If UBound(TSplitEMP) > 0 Then
                    StringaProposta = TSplitEMP(1)
                    SplitProposta = Split(StringaProposta, vbCrLf)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Loads a DAT libretto's text into EMP and the proposal fields, without copying any image. The
    ''' local Commando hides the module field, so the shared value is reached through the qualified
    ''' RenlaTia.Commando and cleared there.
    ''' </summary>
    Public Sub ApriEstrattoDat()
        Dim Commando As String
        Dim TSplitEMP
        AzzeraEstratto()

        Commando = RenlaTia.Commando
        RenlaTia.Commando = ""
        Dim OpenFileDialog1 As New OpenFileDialog
        If Commando = "" Then
            OpenFileDialog1.Title = "Indica il Libretto delle Misure con Proposta di Aggiornamento"
            OpenFileDialog1.Filter = "Libretto DAT (*.DAT)|*.DAT"
            OpenFileDialog1.FilterIndex = 1
            OpenFileDialog1.RestoreDirectory = False

            If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
                Commando = OpenFileDialog1.FileName
                ' ContinuaSiNo reports the dialog outcome to callers (1 means chosen, -1 means
                ' cancelled). A preset path leaves ContinuaSiNo unchanged.
                ContinuaSiNo = 1
            Else
                ContinuaSiNo = -1
                Exit Sub
            End If
        End If

        If Commando = "" Then Exit Sub

        NomeDelFile = Commando
        Form1.Text = Commando
        MancaImmagine = -1

        EMP = My.Computer.FileSystem.ReadAllText(Commando)
        TSplitEMP = Split(EMP, "6|ESTRATTO DI MAPPA AGGIORNATO|")
        EMP = TSplitEMP(0)
        If UBound(TSplitEMP) > 0 Then
            StringaProposta = TSplitEMP(1)
            SplitProposta = Split(StringaProposta, vbCrLf)
        End If
    End Sub
    ''' <summary>
    ''' Only picks the file name and stores it in NomeDelFile. The modal CSV form does the reading,
    ''' and the view is zoomed to fit after that form closes.
    ''' </summary>
    Public Sub ApriEstrattoCSV()
        Dim NomeFile As String
        Dim QualeCSV As String = ""
        Dim OpenFileDialog1 As New OpenFileDialog
        Dim SeparaChar As String = ","
        AzzeraEstratto()
        NomeFile = RenlaTia.Commando
        RenlaTia.Commando = ""

        If NomeFile = "" Then
            OpenFileDialog1.Filter = "CSV/XYZ/TXT files |*.CSV;*.XYZ;*.TXT;*.DAT;*.PDF"
            OpenFileDialog1.RestoreDirectory = False
            If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
                NomeFile = OpenFileDialog1.FileName
            End If
        End If
        If NomeFile = "" Then
            Exit Sub
        End If

        NomeDelFile = NomeFile

        CSV.ShowDialog()
        ConfiguraGrafica.Zoom_Tutto()
    End Sub
    ''' <summary>
    ''' Reads an XMP extract line by line. Type 8 records become points and type 7 records are
    ''' gathered for DaRigheSetteCatastoaRigheSetteTGC. The loop stops at UBound - 1, so text after
    ''' the last CRLF is ignored.
    ''' </summary>
    Public Sub ApriEstrattoXMP()
        Dim Netcad As Long
        Dim ListaSplit
        Dim ListaSplit2
        Dim DescrizionedeiPunti As String
        Dim OpenFileDialog1 As New OpenFileDialog
        ' Unless PregeoSiNo is 1, the start folder is forced to c:\pregeo\estratti.
        If PregeoSiNo <> 1 Then
            DrivePregeoProg = "c:"
        End If
        OpenFileDialog1.InitialDirectory = DrivePregeoProg & "\pregeo\estratti\"
        OpenFileDialog1.Filter = "XMP Estratto (*.XMP)|*.XMP"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = False
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim NomeFileEstratto As String = OpenFileDialog1.FileName
            Dim FileXMP As String = My.Computer.FileSystem.ReadAllText(NomeFileEstratto)
            ListaSplit = Split(FileXMP, vbCrLf)
            With Configura
                For Netcad = 0 To UBound(ListaSplit) - 1
                    ListaSplit2 = Split(ListaSplit(Netcad), "|")
                    If Val(ListaSplit2(0)) = 8 Then '//Punto
                        .NuovoNomePunto = ListaSplit2(1)
                        ' The fourth field goes to X and the third to Y. Each type 8 line needs at
                        ' least four "|" fields, or indexing fails.
                        .X5 = Val(ListaSplit2(3))
                        .Y5 = Val(ListaSplit2(2))
                        .Z5 = 0
                        .DescrizioneDefault = ""
                        .NomeLayer = "XMP_PUNTO"
                        AggiungiPunto(.NuovoNomePunto, .X5, .Y5, .Z5, "", "XMP")
                    ElseIf Val(ListaSplit2(0)) = 7 Then
                        DescrizionedeiPunti &= ListaSplit(Netcad) & vbCrLf
                    End If
                Next
                ' No layer is set here, so the parcel conversion uses whatever NomeLayer the point
                ' loop left. This differs from the SMP and AGG readers, which set their own layer
                ' before converting.
                DaRigheSetteCatastoaRigheSetteTGC(DescrizionedeiPunti)
                ZoomTuttoSiNo = 1
                RigeneraTutto()
            End With
        End If
    End Sub
    ''' <summary>
    ''' Same parsing as ApriEstrattoXMP. Here the drive is always set to c:, and the layer is reset
    ''' to "SMP" before the parcel records are converted.
    ''' </summary>
    Public Sub ApriEstrattoSMP()
        Dim Netcad As Long
        Dim ListaSplit
        Dim ListaSplit2
        Dim DescrizionedeiPunti As String
        Dim OpenFileDialog1 As New OpenFileDialog
        DrivePregeoProg = "c:"
        OpenFileDialog1.InitialDirectory = DrivePregeoProg & "\pregeo\estratti\"
        OpenFileDialog1.Filter = "SMP Estratto (*.SMP)|*.SMP"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = False
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim NomeFileEstratto As String = OpenFileDialog1.FileName
            Dim FileXMP As String = My.Computer.FileSystem.ReadAllText(NomeFileEstratto)
            ListaSplit = Split(FileXMP, vbCrLf)
            With Configura
                For Netcad = 0 To UBound(ListaSplit) - 1
                    ListaSplit2 = Split(ListaSplit(Netcad), "|")
                    If Val(ListaSplit2(0)) = 8 Then '//Punto
                        .NuovoNomePunto = ListaSplit2(1)
                        .X5 = Val(ListaSplit2(3))
                        .Y5 = Val(ListaSplit2(2))
                        .Z5 = 0
                        .DescrizioneDefault = ""
                        .NomeLayer = "SMP_PUNTO"
                        AggiungiPunto(.NuovoNomePunto, .X5, .Y5, .Z5, "", "SMP")
                    ElseIf Val(ListaSplit2(0)) = 7 Then
                        DescrizionedeiPunti &= ListaSplit(Netcad) & vbCrLf
                    End If
                Next
                .NomeLayer = "SMP"
                DaRigheSetteCatastoaRigheSetteTGC(DescrizionedeiPunti)
                ZoomTuttoSiNo = 1
                RigeneraTutto()
            End With
        End If
    End Sub
    ''' <summary>
    ''' Same parsing as ApriEstrattoXMP, with the drive rule depending on PregeoSiNo and the layer
    ''' reset to "AGG" before conversion.
    ''' </summary>
    Public Sub ApriEstrattoAGG()
        Dim Netcad As Long
        Dim ListaSplit
        Dim ListaSplit2
        Dim DescrizionedeiPunti As String
        Dim OpenFileDialog1 As New OpenFileDialog
        If PregeoSiNo <> 1 Then
            DrivePregeoProg = "c:"
        End If
        OpenFileDialog1.InitialDirectory = DrivePregeoProg & "\pregeo\estratti\"
        OpenFileDialog1.Filter = "AGG Estratto (*.AGG)|*.AGG"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = False
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim NomeFileEstratto As String = OpenFileDialog1.FileName
            Dim FileXMP As String = My.Computer.FileSystem.ReadAllText(NomeFileEstratto)
            ListaSplit = Split(FileXMP, vbCrLf)
            With Configura
                For Netcad = 0 To UBound(ListaSplit) - 1
                    ListaSplit2 = Split(ListaSplit(Netcad), "|")
                    If Val(ListaSplit2(0)) = 8 Then '//Punto
                        .NuovoNomePunto = ListaSplit2(1)
                        .X5 = Val(ListaSplit2(3))
                        .Y5 = Val(ListaSplit2(2))
                        .Z5 = 0
                        .DescrizioneDefault = ""
                        .NomeLayer = "AGG_PUNTO"
                        AggiungiPunto(.NuovoNomePunto, .X5, .Y5, .Z5, "", "AGG")
                    ElseIf Val(ListaSplit2(0)) = 7 Then
                        DescrizionedeiPunti &= ListaSplit(Netcad) & vbCrLf
                    End If
                Next
                .NomeLayer = "AGG"
                DaRigheSetteCatastoaRigheSetteTGC(DescrizionedeiPunti)
                ZoomTuttoSiNo = 1
                RigeneraTutto()
            End With
        End If
    End Sub
    ''' <summary>
    ''' Turns a block of type 7 lines into parcels. A line whose second field is numeric and above
    ''' zero starts a parcel and carries its colour, Figlia, Madre and Area; lines without that
    ''' continue the same parcel. Vertex fields build a comma list in TempBufferParticelle, and each
    ''' finished list goes to AggiungiSette.
    ''' </summary>
    Public Sub DaRigheSetteCatastoaRigheSetteTGC(Tempsettesette As String)
        Dim splittempREcord, splittemp
        Dim i, t As Integer
        Dim LineaTemp As String
        Dim TempBufferParticelle As String

        With Configura
            LineaTemp = ""
            splittempREcord = Split(Tempsettesette, vbCrLf)
            For i = 0 To UBound(splittempREcord) - 1
                ' Six extra "|" pad the line so that the reads at t+1 to t+3 below stay in range
                ' even for short records.
                splittemp = Split(splittempREcord(i) & "||||||", "|")
                ' The buffered parcel is flushed only when a new header line arrives. At that
                ' moment Configura still holds the previous header's values, because the new ones
                ' are assigned later in the inner loop.
                If TempBufferParticelle <> "" Then
                    If Val(splittemp(1)) > 0 Then
                        ' A "+" in Figlia selects line width 3; any other value gives 2.
                        If InStr(.Figlia, "+") > 0 Then
                            .SpessoreDefault = 3
                        Else
                            .SpessoreDefault = 2
                        End If
                        .DescrizioneDefault = ""
                        AggiungiSette(TempBufferParticelle, .DescrizioneDefault, .ColoreCatastale, .Figlia, .Madre, .Area)
                        TempBufferParticelle = ""
                    End If
                End If
                For t = 2 To UBound(splittemp) - 1
                    ' Fields that are numeric above zero, or that begin with "PF", are treated as
                    ' vertices. Val gives 0 for "PF" names, so they need the separate test.
                    If Val(splittemp(t)) > 0 Or Mid(splittemp(t), 1, 2) = "PF" Then '//Riga7+Descrizione
                        TempBufferParticelle &= splittemp(t) & ","
                    Else       '//Nuova Particella
                        ' Example header "7|1|101|102|C|12|10|500": 101 and 102 are buffered, then
                        ' t=4 sets Colore "C", Figlia "12", Madre "10" and Area "500". The buffer
                        ' becomes "101,102,C,".
                        If Val(splittemp(1)) > 0 Then
                            .Figlia = splittemp(t + 1)
                            .Madre = splittemp(t + 2)
                            .Area = splittemp(t + 3)
                            .ColoreCatastale = splittemp(t)
                        End If
                        ' The first non-vertex field is also appended, which for continuation
                        ' lines is often an empty padding field, and the scan of this line stops.
                        TempBufferParticelle &= splittemp(t) & ","
                        Exit For
                    End If
                Next
            Next
        End With
        ' The last parcel has no following header to trigger its flush, so it is flushed here.
        ' DescrizioneDefault is not reset on this path.
        If TempBufferParticelle <> "" Then
            With Configura
                If InStr(.Figlia, "+") > 0 Then
                    .SpessoreDefault = 3
                Else
                    .SpessoreDefault = 2
                End If
                AggiungiSette(TempBufferParticelle, .DescrizioneDefault, .ColoreCatastale, .Figlia, .Madre, .Area)
            End With
        End If
    End Sub
    ''' <summary>
    ''' Imports a PNG map whose EMP sits beside it. The EMP's last line replaces the last line of
    ''' Documents\JALRATRO\Estratto.EMP, the PNG is copied as Estratto.PNG, and the result is
    ''' reopened through ApriEstratto with a preset Commando. Nothing happens when the sibling EMP
    ''' is missing.
    ''' </summary>
    Public Sub ImportaMappaPNG()
        Dim OpenFileDialog1 As New OpenFileDialog
        Dim NomePngImportato As String
        Dim NomeFileEmpImportato As String '//NomeFileEmpImportato ricavata da NomePngImportato
        NomePngImportato = ""
        OpenFileDialog1.Filter = "PNG Mappa (*.PNG)|*.PNG"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = False
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            NomePngImportato = OpenFileDialog1.FileName
        End If

        If NomePngImportato = "" Then Exit Sub

        ' The EMP must sit beside the PNG with the same base name. Replace changes every ".PNG" in
        ' the path, in any case.
        NomeFileEmpImportato = Replace(NomePngImportato, ".PNG", ".EMP", , , CompareMethod.Text)
        If Dir(NomeFileEmpImportato) <> "" Then
            Dim TSplitEMP As Object
            Dim DescrizionePuntiImportati As String
            Dim TestoEMP As String = My.Computer.FileSystem.ReadAllText(NomeFileEmpImportato)
            TSplitEMP = Split(TestoEMP, vbCrLf)
            ' The element at UBound - 1 is the last full line when the file ends with CRLF, since
            ' Split leaves an empty piece after the final separator.
            DescrizionePuntiImportati = TSplitEMP(UBound(TSplitEMP) - 1)

            ' Documents\JALRATRO\Estratto.EMP must already exist, and must have at least two
            ' lines.
            TestoEMP = My.Computer.FileSystem.ReadAllText(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\JALRATRO\Estratto.EMP")
            TSplitEMP = Split(TestoEMP, vbCrLf)
            TSplitEMP(UBound(TSplitEMP) - 1) = DescrizionePuntiImportati
            DescrizionePuntiImportati = Join(TSplitEMP, vbCrLf)

            My.Computer.FileSystem.WriteAllText(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\JALRATRO\Estratto.EMP", DescrizionePuntiImportati, False, System.Text.Encoding.ASCII)
            FileCopy(NomePngImportato, My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\JALRATRO\Estratto.PNG")
            Commando = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\JALRATRO\Estratto.EMP"
            ' ApriEstratto takes the preset Commando, so it copies Estratto.PNG and Estratto.EMP
            ' into the working folder without a dialog.
            ApriEstratto()
            CaricaEstrattoOriginale()
            RigeneraTutto()
        End If

    End Sub


    ''' <summary>
    ''' Converts a PDF into a libretto. It reads the PDF text, lets EsplodiPDFPubblico fill
    ''' LibrettoSplit.Libretto, and writes that text as a .DAT beside the PDF. It then loads the
    ''' .DAT through CaricaDaLibrettoDat, with FileRemoto pointing at it and Commando set to
    ''' "aprimodulis".
    ''' </summary>
    Public Sub ApriModulistica()
        Dim QualeIniz As String

        QualeIniz = Commando

        Commando = ""
        ' The file name is read from FileRemoto: a preset Commando (the PDF given at the start)
        ' goes there and skips the dialog.
        If QualeIniz <> "" Then FileRemoto = QualeIniz
        If QualeIniz = "" Then
            Dim OpenFileDialog1 As New OpenFileDialog

            OpenFileDialog1.Filter = "Modulistica (*.PDF*)|*.PDF"
            OpenFileDialog1.FilterIndex = 1
            OpenFileDialog1.RestoreDirectory = False

            If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
                FileRemoto = OpenFileDialog1.FileName
            Else
                MsgBox("Nessun file selezionato!")
                Exit Sub
            End If
        End If

        If My.Computer.FileSystem.FileExists(FileRemoto) Then
            PDF_Modulistica = My.Computer.FileSystem.ReadAllText(FileRemoto)
        End If
        EsplodiPDFPubblico()

        ' ChangeExtension treats ".DAT" and "DAT" the same, so this path and the one built below
        ' refer to the same file.
        My.Computer.FileSystem.WriteAllText(Path.ChangeExtension(FileRemoto, ".DAT"), LibrettoSplit.Libretto, False, System.Text.Encoding.ASCII)

        Commando = "aprimodulis"
        FileRemoto = Path.ChangeExtension(FileRemoto, "DAT")
        CaricaDaLibrettoDat()
    End Sub
    ''' <summary>
    ''' Runs OK_OmniaGeo.EXE and waits for it to exit, then reads back the files it wrote in the
    ''' temp folder. The libretto and the proposal are joined into PROPOSTA.TXT in the working
    ''' folder.
    ''' </summary>
    Public Sub ApriModulisticaDaPregeo()
        Dim ProcessoDiPregeo As Process
        Dim SeparaLibretto As String

        ' Earlier exchange files are deleted first, so a file found after the run can only have
        ' come from this run.
        If System.IO.File.Exists(JalraTro.CartellaJalraTro & "\temp\esporta_punti_elaborati.txt") Then
            Kill(JalraTro.CartellaJalraTro & "\temp\esporta_punti_elaborati.txt")
        End If
        If System.IO.File.Exists(JalraTro.CartellaJalraTro & "\temp\ESPORTA_LIBRETTO.txt") Then
            Kill(JalraTro.CartellaJalraTro & "\temp\ESPORTA_LIBRETTO.txt")
        End If
        If System.IO.File.Exists(JalraTro.CartellaJalraTro & "\temp\ASSOCIA_ESTRATTO.txt") Then
            Kill(JalraTro.CartellaJalraTro & "\temp\ASSOCIA_ESTRATTO.txt")
        End If

        ProcessoDiPregeo = Process.Start(Application.StartupPath & "\OK_OmniaGeo.EXE")
        ' The call blocks the UI thread until the external program closes.
        ProcessoDiPregeo.WaitForExit()
        If System.IO.File.Exists(JalraTro.CartellaJalraTro & "\temp\ESPORTA_PROPOSTA.txt") Then
            ' When no proposal file appears, LibrettoSplit.Estratto keeps its earlier value. That
            ' value is then used in the append test below.
            LibrettoSplit.Estratto = My.Computer.FileSystem.ReadAllText(JalraTro.CartellaJalraTro & "\temp\ESPORTA_PROPOSTA.txt")
        End If


        If System.IO.File.Exists(JalraTro.CartellaJalraTro & "\temp\ESPORTA_LIBRETTO.txt") Then

            SeparaLibretto = My.Computer.FileSystem.ReadAllText(JalraTro.CartellaJalraTro & "\temp\ESPORTA_LIBRETTO.txt")
            ' The text "N" is treated as "no proposal" and is not appended.
            If LibrettoSplit.Estratto <> "N" Then
                SeparaLibretto &= LibrettoSplit.Estratto
            End If
            System.IO.Directory.CreateDirectory(Configura.CartellaLavoro)
            My.Computer.FileSystem.WriteAllText(Configura.CartellaLavoro & "\PROPOSTA.TXT", SeparaLibretto, False, System.Text.Encoding.ASCII)

        End If
        ' The view is redrawn whether or not any file was produced.
        ZoomTuttoSiNo = 1
        RigeneraTutto()

    End Sub
    ''' <summary>
    ''' Resets only the counters, the EMP text and the proposal text. The array contents, SplitEMP,
    ''' SplitProposta and NumeroParticelleP are left as they are.
    ''' </summary>
    Public Sub AzzeraEstratto()
        NumeroParticelle = 0
        PuntoNumero = 0
        NumeroFabb = 0
        NumeroLinee = 0
        NumeroLineeTrat = 0
        NumeroMisurate = 0
        NumeroSchemA = 0
        NumeroLineeP = 0
        EMP = ""
        StringaProposta = ""
        PuntoEstrattoTot = 0
        LineaEstrattoTot = 0
    End Sub
    ''' <summary>
    ''' Renumbers type 8 points in EMP from one above the largest numeric PuntoNome. SplitEMP must
    ''' already hold EMP split into lines. Example: with a largest name of 120, the first point "37"
    ''' becomes "1217", because the new number is followed by the old name's last character, and the
    ''' next point starts from 122.
    ''' </summary>
    Public Sub RinumeraPuntiEstratto()
        Dim NumeroVertice As String
        Dim TemSplitEMP
        Dim SplitZero, TEMP, TEMPNumeroVertice, TempNumeroNuovo As String
        Dim i As Long
        SplitZero = EMP

        NumeroVertice = ""
        For i = 0 To PuntoNumero - 1
            ' The comparison uses Val, so non-numeric names count as 0. The empty starting value
            ' also counts as 0, which makes the first new number 1 when no points are loaded.
            If Val(NumeroVertice) < Val(PuntoNome(i)) Then NumeroVertice = PuntoNome(i)
        Next
        ' Str puts a leading space before positive numbers; Trim removes it.
        NumeroVertice = Trim(Str(Val(NumeroVertice) + 1))
        For i = 0 To UBound(SplitEMP) - 1
            If Val(SplitEMP(i)) = 8 Then
                TemSplitEMP = Split(SplitEMP(i), "|")
                TEMPNumeroVertice = TemSplitEMP(1)
                TempNumeroNuovo = Right(TEMPNumeroVertice, 1)
                TEMP = "|" & NumeroVertice & TempNumeroNuovo & "|"
                ' Every "|old|" occurrence in the whole text is replaced, not only the one in this
                ' record.
                EMP = Replace(EMP, "|" & TEMPNumeroVertice & "|", TEMP)
                NumeroVertice = Trim(Str(Val(NumeroVertice) + 1))
            End If
        Next
        ' AzzeraEstratto empties EMP, so the renumbered text is saved first and put back
        ' afterwards, and SplitEMP is rebuilt from it.
        SplitZero = EMP

        AzzeraEstratto()
        EMP = SplitZero
        SplitEMP = Split(EMP, vbCrLf)

    End Sub
    ''' <summary>
    ''' Reads tab-separated spreadsheet rows from the clipboard as name, Y, X, Z and description,
    ''' and adds each row as a point. Only rows that end with CRLF are read, because the loop stops
    ''' before the piece after the last separator.
    ''' </summary>
    Public Sub CreaEstrattodaEXCEL()
        If Not System.Windows.Forms.Clipboard.ContainsText Then
            MsgBox("Gli Appunti non contengono dati!")
            Exit Sub
        End If
        Dim ClipText As String = System.Windows.Forms.Clipboard.GetText()
        Dim SplitClipText, SplitClipText2
        Dim I As Long
        Const SepEle As String = vbTab
        With Configura
            SplitClipText = Split(ClipText, vbCrLf)
            For I = 0 To UBound(SplitClipText) - 1
                ' Four extra tabs pad each row, so a row with only a name still yields five
                ' columns; the missing numbers become 0 through Val.
                SplitClipText2 = Split(SplitClipText(I) & SepEle & SepEle & SepEle & SepEle, vbTab)
                AggiungiPunto(SplitClipText2(0), Val(SplitClipText2(2)), Val(SplitClipText2(1)), Val(SplitClipText2(3)), Trim(SplitClipText2(4)), "DASPREEDSCET")
            Next
        End With
        ZoomTuttoSiNo = 1
        RigeneraTutto()
    End Sub
    ''' <summary>
    ''' ReDim without Preserve creates new arrays, so any loaded data is discarded. The bound 20000
    ''' gives 20001 slots per array.
    ''' </summary>
    Public Sub RedimEstratto()
        Dim MAXBB As Long = 20000
        ReDim PuntoNome(MAXBB)
        ReDim PuntoX(MAXBB)
        ReDim PuntoY(MAXBB)
        ReDim PuntoDescrizione(MAXBB)
        ReDim Linea1(MAXBB)
        ReDim Linea2(MAXBB)
        ReDim NomeLinea(MAXBB)
        ReDim LineaTrat1(MAXBB)
        ReDim LineaTrat2(MAXBB)
        ReDim LineaTratColore(MAXBB)
        ReDim LineaFabb1(MAXBB)
        ReDim LineaFabb2(MAXBB)
        ReDim NomeLineaFabb(MAXBB)
        ReDim LineaP1(MAXBB)
        ReDim LineaP2(MAXBB)
        ReDim NomeLineaP(MAXBB)
        ReDim LineaPColore(MAXBB)
        ReDim Misurate1(MAXBB)
        ReDim Misurate2(MAXBB)
        ReDim Schema1(MAXBB)
        ReDim Schema2(MAXBB)
        ReDim NParticella(MAXBB)
        ReDim XParticella(MAXBB)
        ReDim YParticella(MAXBB)
        ReDim ColoreParticella(MAXBB)
        ReDim NParticellaP(MAXBB)
        ReDim XParticellaP(MAXBB)
        ReDim YParticellaP(MAXBB)
        ReDim ColoreParticellaP(MAXBB)

    End Sub
    ''' <summary>
    ''' Pastes comma-separated rows as name, E, N, Q and description, with E going to X. Each row
    ''' must have five fields, since there is no padding.
    ''' </summary>
    Public Sub IncollaCSVPENQD()
        If System.Windows.Forms.Clipboard.ContainsText Then
            Dim ClipText As String = System.Windows.Forms.Clipboard.GetText()
            Dim I As Integer, J
            Dim SplitClipText = Split(ClipText, vbCrLf)
            For I = 0 To UBound(SplitClipText) - 1
                J = Split(SplitClipText(I), ",")
                AggiungiPunto(J(0), Val(J(1)), Val(J(2)), Val(J(3)), J(4), "CSVPENQD")
            Next

        End If
        ' The view is zoomed to fit even when the clipboard holds no text.
        ConfiguraGrafica.Zoom_Tutto()
    End Sub
    ''' <summary>
    ''' Same as IncollaCSVPENQD, except that the second field goes to Y and the third to X.
    ''' </summary>
    Public Sub IncollaCSVPNEQD()
        If System.Windows.Forms.Clipboard.ContainsText Then
            Dim ClipText As String = System.Windows.Forms.Clipboard.GetText()
            Dim I As Integer, J
            Dim SplitClipText = Split(ClipText, vbCrLf)
            For I = 0 To UBound(SplitClipText) - 1
                J = Split(SplitClipText(I), ",")
                ' Each row must have five comma-separated fields.
                AggiungiPunto(J(0), Val(J(2)), Val(J(1)), Val(J(3)), J(4), "CSVPNEQD")
            Next

        End If
        ConfiguraGrafica.Zoom_Tutto()
    End Sub
End Module
