' Builds DXF group-code text for layers, lines, points, polyline headers and text labels, and
' appends each record code-then-value to the list boxes of the Wegis form. All inputs come from
' module-level fields that callers set before each call. Every layer and entity routine first
' calls IncrementaCodice5, so each record gets a fresh hexadecimal handle from the shared Codice5
' counter. The module also loads and saves a pipe-separated settings file beside the executable.
' It reads a visura XML into the Mappale object and archives its parcel, owners and an XML copy
' under CartellaJalraTro, and it runs helper tasks such as a PDF-to-image converter, file checks
' and a desktop shortcut. CaricaConfigurazione must run before SalvaConfigurazione, because the
' save reuses the fields the load split out.
Imports System.Drawing.Bitmap
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Xml
Imports System.Text
Imports System.Drawing.Drawing2D


Module Module1
#Region "Dichiarazione Variabili Globali"

    Public GuidaImage As Image
    Public GuidaTesto As String
    Public NomeColore As String
    Public NomeDelLayer As String
    Public LayerAggiuntivi As String
    ''' <summary>
    ''' Hexadecimal text of Codice5. IncrementaCodice5 refreshes it, and it is copied into group 5
    ''' (the handle) of the next layer or entity record.
    ''' </summary>
    Public EsaCodice5 As String
    ''' <summary>
    ''' Vertex count written into group 90 of the LWPOLYLINE header; callers set it before
    ''' AggiungiPolyLine.
    ''' </summary>
    Public NumeroVerticiPolilinea As Integer
    ''' <summary>
    ''' PartX and PartY are the insertion point or line start for text, point and line records;
    ''' AggiungiSimboliPunti forces PartZ to zero.
    ''' </summary>
    Public PartX As Double
    Public PartY As Double
    Public PartZ As Double
    Public PartD As String
    ''' <summary>
    ''' End point of the LINE record written by AggiungiLinee, as groups 11 and 21.
    ''' </summary>
    Public Partx2 As Double
    Public Party2 As Double
    Public EUngruppoPNGSINO As Integer
    Public EUnaModulisticaSINO As Integer
    Public ImmagineEst As Bitmap
    Public ImmagineNord As Bitmap
    Public NomeFilePNG As String
    Public MappeTXT As String
    Public NomeDelFileFusione As String
    Public BloccatoSiNo As String = "1"
    ''' <summary>
    ''' Text written by the label routines; its content also selects text height, target layer and
    ''' which list a polyline header goes to.
    ''' </summary>
    Public NomeParticella As String = "|"
    ''' <summary>
    ''' AggiungiLayer writes ColoreLayer into group 62 and SpessoreLayer into group 39, then resets
    ''' both for the next layer.
    ''' </summary>
    Public ColoreLayer As String = "1"
    Public SpessoreLayer As String = "0"
    Public NumeroElenco As Long
    Public Mappe As String
    Public MappeSC As String
    ''' <summary>
    ''' Every layer name already emitted, each wrapped in single spaces, so searching for " NT "
    ''' finds NT but does not match the NT inside RILIEVO_NT.
    ''' </summary>
    Public TuttiILayer As String
    Public EliminaCartiglioSINO As Integer
    ''' <summary>
    ''' Raw settings fields as split on the pipe; kept whole so SalvaConfigurazione can write back
    ''' the fields it does not change.
    ''' </summary>
    Public SplitConfig
    Public VisualizzaContorno As Integer
    Public ApreDXFSINO As Integer
    Public GeorefEstrattoTXTSiNo As Integer
    Public LayerParticelle As Integer
    Public ColoreRaster As Integer
    Public MostraPreferenzeSINO As Integer
    Public ChiediConfermaOCRSINO As Integer
    Public ChiediNomeDXF As Integer
    Public VisualizzaAnteprima As Integer
    Public PixelParametri As Integer
    ''' <summary>
    ''' Running handle counter, incremented before use, so the first record gets 190, written as BE.
    ''' </summary>
    Public Codice5 As Long = 189
    ''' <summary>
    ''' Holds the lines of CodComCatFis.COD after CaricaCodComCatFis; stays Nothing when that file
    ''' is absent.
    ''' </summary>
    Public CodComCatFis
    Public MantieniTemporanei As Integer


    ''' <summary>
    ''' Fixed buffers indexed 0 to 13500, so each has 13501 entries.
    ''' </summary>
    Public ElencoX(13500) As Double
    Public ElencoY(13500) As Double
    Public ElencoNome(13500) As String
    ''' <summary>
    ''' Scratch buffers holding one record as alternating group code and value: TabLayer for a layer
    ''' (24 slots used), PolyLine for a polyline header (18) and NomePart for text, line and point
    ''' records (up to 28); NomePart is shared by four routines and overwritten on each call.
    ''' </summary>
    Public TabLayer(50) As String
    Public PolyLine(20) As String
    Public NomePart(30) As Object


    Public TempScalaDXF As Double

#End Region

#Region "AggiungiLayer"
    ''' <summary>
    ''' Emits a LAYER table record built from NomeDelLayer and ColoreLayer into ListaLayer, skipping
    ''' layer 0, the PIPPO sentinel and any name already emitted.
    ''' </summary>
    Public Sub AggiungiLayer()

        If Trim(NomeDelLayer) = "0" Then Exit Sub
        ' PIPPO is the value left by the reset at the end of this routine, so a second call
        ' without setting a new name adds nothing.
        If NomeDelLayer = "PIPPO" Then Exit Sub


        ' Duplicate check: after ESTRATTO_MI is added, TuttiILayer contains " ESTRATTO_MI ", so a
        ' later request for that name exits here.
        If InStr(TuttiILayer, " " + NomeDelLayer + " ") > 0 Then Exit Sub

        TuttiILayer = TuttiILayer + " " + NomeDelLayer + " "

        IncrementaCodice5()

        ' Even slots hold DXF group codes and odd slots their values: 0 record type, 5 handle, 330
        ' owner, 100 subclass markers, 2 name, 70 flags, 62 colour, 6 linetype.
        TabLayer(0) = "0"
        TabLayer(1) = "LAYER"
        TabLayer(2) = "5"
        TabLayer(3) = EsaCodice5
        TabLayer(4) = "330"
        TabLayer(5) = "2"
        TabLayer(6) = "100"
        TabLayer(7) = "AcDbSymbolTableRecord"
        TabLayer(8) = "100"
        TabLayer(9) = "AcDbLayerTableRecord"
        TabLayer(10) = "2"
        TabLayer(11) = NomeDelLayer
        TabLayer(12) = "70"
        TabLayer(13) = "0"
        TabLayer(14) = "62"
        TabLayer(15) = ColoreLayer
        TabLayer(16) = "6"
        ' Linetype is chosen by name: the three listed groups get ISO dashed patterns and any
        ' other name gets Continuous, e.g. RILIEVO_SC gets ACAD_ISO02W100 and ESTRATTO_L gets
        ' Continuous.
        Select Case NomeDelLayer
            Case "RILIEVO_SC", "RILIEVO_MI", "ESTRATTO_MI", "ESTRATTO_SC"
                TabLayer(17) = "ACAD_ISO02W100"
            Case "RILIEVO_NT", "RILIEVO_RT", "NT", "VT", "RT", "ESTRATTO_RT", "ESTRATTO_NT", "ESTRATTO_LT"
                TabLayer(17) = "ACAD_ISO03W100"
            Case "RILIEVO_NP", "RILIEVO_RP", "NP", "VP", "RP", "ESTRATTO_RP", "ESTRATTO_NP"
                TabLayer(17) = "ACAD_ISO07W100"

            Case Else
                TabLayer(17) = "Continuous"

        End Select


        ' Thickness is forced to 0 whatever the caller set, followed by the lineweight (370) and
        ' plot style (390) pairs.
        SpessoreLayer = "0"
        TabLayer(18) = "39"
        TabLayer(19) = SpessoreLayer
        TabLayer(20) = "370"
        TabLayer(21) = "-3"
        TabLayer(22) = "390"
        TabLayer(23) = "F"

        ' One list item per line, code then value, in the order a DXF reader expects.
        For x As Long = 0 To 23
            Wegis.ListaLayer.Items.Add(TabLayer(x))
        Next

        ' Reset after each layer so the next caller starts from colour 15 and the sentinel name.
        SpessoreLayer = "0"
        BloccatoSiNo = "1"
        ColoreLayer = "15"
        NomeDelLayer = "PIPPO"

    End Sub
#End Region

#Region "LayerCanonici"
    ''' <summary>
    ''' Fills the layer list with the fixed set of ESTRATTO, RILIEVO and short-named layers in this
    ''' order, each by setting the shared name and colour and then calling AggiungiLayer.
    ''' </summary>
    Public Sub LayerCanonici()

        ' Clears earlier layer records before the fixed set is added.
        Wegis.ListaLayer.Items.Clear()


        NomeDelLayer = "ESTRATTO_MI"
        ColoreLayer = "8"
        BloccatoSiNo = "4"

        AggiungiLayer()
        NomeDelLayer = "ESTRATTO_L"
        ColoreLayer = "7"
        BloccatoSiNo = "4"

        AggiungiLayer()
        NomeDelLayer = "ESTRATTO_LT"
        ColoreLayer = "7"
        BloccatoSiNo = "4"
        AggiungiLayer()
        NomeDelLayer = "ESTRATTO_LS"
        ColoreLayer = "7"
        BloccatoSiNo = "4"
        AggiungiLayer()
        NomeDelLayer = "ESTRATTO_IP"
        ColoreLayer = "3"
        BloccatoSiNo = "4"
        AggiungiLayer()
        NomeDelLayer = "ESTRATTO_IF"
        ColoreLayer = "6"
        BloccatoSiNo = "4"
        AggiungiLayer()
        NomeDelLayer = "ESTRATTO_PF"
        ColoreLayer = "8"
        BloccatoSiNo = "4"
        AggiungiLayer()
        NomeDelLayer = "ESTRATTO_DD"
        ColoreLayer = "8"
        BloccatoSiNo = "4"
        AggiungiLayer()
        NomeDelLayer = "ESTRATTO_SF"
        ColoreLayer = "8"
        BloccatoSiNo = "4"
        AggiungiLayer()
        NomeDelLayer = "ESTRATTO_NP"
        ColoreLayer = "8"
        BloccatoSiNo = "4"
        AggiungiLayer()
        NomeDelLayer = "ESTRATTO_NT"
        ColoreLayer = "7"
        BloccatoSiNo = "4"
        AggiungiLayer()
        NomeDelLayer = "ESTRATTO_SP"
        ColoreLayer = "8"
        BloccatoSiNo = "4"
        AggiungiLayer()
        NomeDelLayer = "ESTRATTO_TO"
        ColoreLayer = "8"
        BloccatoSiNo = "4"
        AggiungiLayer()
        NomeDelLayer = "ESTRATTO_S"
        ColoreLayer = "8"
        BloccatoSiNo = "4"
        AggiungiLayer()
        NomeDelLayer = "ESTRATTO_T"
        ColoreLayer = "8"
        BloccatoSiNo = "4"
        AggiungiLayer()

        'RileviAggiuntiviCatasto

        NomeDelLayer = "RILIEVO_NP"
        ColoreLayer = "7"
        BloccatoSiNo = "0"
        AggiungiLayer()

        NomeDelLayer = "RILIEVO_RP"
        ColoreLayer = "1"
        BloccatoSiNo = "0"
        AggiungiLayer()

        NomeDelLayer = "RILIEVO_SP"
        ColoreLayer = "1"
        BloccatoSiNo = "0"
        AggiungiLayer()
        NomeDelLayer = "RILIEVO_SC"
        ColoreLayer = "40"
        BloccatoSiNo = "0"
        AggiungiLayer()
        NomeDelLayer = "RILIEVO_MI"
        ColoreLayer = "1"
        BloccatoSiNo = "0"
        AggiungiLayer()
        NomeDelLayer = "RILIEVO_PF"
        ColoreLayer = "1"
        BloccatoSiNo = "0"
        AggiungiLayer()
        NomeDelLayer = "RILIEVO_SF"
        ColoreLayer = "6"
        BloccatoSiNo = "0"
        AggiungiLayer()
        NomeDelLayer = "RILIEVO_RC"
        ColoreLayer = "1"
        BloccatoSiNo = "0"
        AggiungiLayer()
        NomeDelLayer = "RILIEVO_RT"
        ColoreLayer = "1"
        BloccatoSiNo = "0"
        AggiungiLayer()
        NomeDelLayer = "RILIEVO_NC"
        ColoreLayer = "7"
        BloccatoSiNo = "0"
        AggiungiLayer()
        NomeDelLayer = "RILIEVO_NT"
        ColoreLayer = "7"
        BloccatoSiNo = "0"
        AggiungiLayer()
        NomeDelLayer = "RC"
        ColoreLayer = "1"
        BloccatoSiNo = "0"
        AggiungiLayer()
        NomeDelLayer = "RT"
        ColoreLayer = "21"
        BloccatoSiNo = "0"
        AggiungiLayer()
        NomeDelLayer = "RP"
        ColoreLayer = "31"
        BloccatoSiNo = "0"
        AggiungiLayer()

        NomeDelLayer = "NC"
        ColoreLayer = "20"
        BloccatoSiNo = "0"
        AggiungiLayer()
        NomeDelLayer = "NT"
        ColoreLayer = "1"
        BloccatoSiNo = "0"
        AggiungiLayer()
        NomeDelLayer = "NP"
        ColoreLayer = "1"
        BloccatoSiNo = "0"
        AggiungiLayer()
        NomeDelLayer = "VC"
        ColoreLayer = "1"
        BloccatoSiNo = "0"
        AggiungiLayer()
        NomeDelLayer = "VP"
        ColoreLayer = "3"
        BloccatoSiNo = "0"
        AggiungiLayer()
        NomeDelLayer = "VT"
        ColoreLayer = "6"
        BloccatoSiNo = "0"
        AggiungiLayer()

    End Sub

#End Region

#Region "IncrementaCodice5"
    ''' <summary>
    ''' Advances the handle counter and stores its hex form; Hex gives uppercase digits with no
    ''' prefix, e.g. 255 becomes FF. Each record routine calls this first, so handles stay distinct
    ''' while Codice5 only grows.
    ''' </summary>
    Public Sub IncrementaCodice5()

        Codice5 = Codice5 + 1
        EsaCodice5 = Hex(Codice5)

    End Sub
#End Region

#Region "AggiungiNumeriPunti"
    ''' <summary>
    ''' Emits a TEXT entity on NomeDelLayer at PartX, PartY showing NomeParticella, with a height
    ''' taken from the text; it does nothing when the text equals POLIGINI.
    ''' </summary>
    Public Sub AggiungiNumeriPunti()

        If NomeParticella = "POLIGINI" Then Exit Sub

        IncrementaCodice5()

        NomePart(0) = "0"
        NomePart(1) = "TEXT"
        NomePart(2) = "5"
        NomePart(3) = EsaCodice5
        NomePart(4) = "330"
        NomePart(5) = "1F"
        NomePart(6) = "100"
        NomePart(7) = "AcDbEntity"
        NomePart(8) = "8"
        NomePart(9) = NomeDelLayer
        NomePart(10) = "62"
        NomePart(11) = "256"
        NomePart(12) = "100"
        NomePart(13) = "AcDbText"
        NomePart(14) = "10"
        ' Fixed 13 decimals, and the Replace turns a comma decimal separator, as an Italian locale
        ' produces, into the dot DXF needs: 12.5 becomes 12.5000000000000.
        NomePart(15) = Replace(Trim(Format(PartX, "######0.0000000000000")), ",", ".")
        NomePart(16) = "20"
        NomePart(17) = Replace(Trim(Format(PartY, "######0.0000000000000")), ",", ".")
        NomePart(18) = "30"
        NomePart(19) = "0.0"
        NomePart(20) = "40"

            ' Height is 2 only for text starting with PF; a trailing % or L, or anything else,
            ' gives 1. So PF12 gives 2 and 45% gives 1.
            If Right(NomeParticella, 1) = "%" Then
                NomePart(21) = "1"

            Else
                If Mid(NomeParticella, 1, 2) = "PF" Then
                    NomePart(21) = "2"
                Else
                    If Right(NomeParticella, 1) = "L" Then
                        NomePart(21) = "1"
                    Else
                        NomePart(21) = "1"
                    End If
                End If
            End If
        ' ESTRATTO_DD overrides any height to 1, so PF text on that layer is also 1.
        If NomeDelLayer = "ESTRATTO_DD" Then NomePart(21) = "1"


            NomePart(22) = "1"
            NomePart(23) = NomeParticella
            NomePart(24) = "100"
            NomePart(25) = "AcDbText"
            For clcnum As Long = 0 To 25
                Wegis.ListaEntita.Items.Add(NomePart(clcnum))
            Next
    End Sub
#End Region

#Region "AggiungiPolyLine"
    ''' <summary>
    ''' Emits only the LWPOLYLINE header: handle, layer, vertex count (90), flags (70) and constant
    ''' width (43). No vertex coordinates are added by this routine.
    ''' </summary>
    Public Sub AggiungiPolyLine()

        IncrementaCodice5()

        PolyLine(0) = "0"
        PolyLine(1) = "LWPOLYLINE"
        PolyLine(2) = "5"
        PolyLine(3) = EsaCodice5
        PolyLine(4) = "330"
        PolyLine(5) = "1F"
        PolyLine(6) = "100"
        PolyLine(7) = "AcDbEntity"
        PolyLine(8) = "8"
        PolyLine(9) = NomeDelLayer
        PolyLine(10) = "100"
        PolyLine(11) = "AcDbPolyline"
        PolyLine(12) = "90"
        ' Str adds a leading space for non-negative numbers, so 4 becomes " 4".
        PolyLine(13) = Str(NumeroVerticiPolilinea)
        PolyLine(14) = "70"
        PolyLine(15) = "   0"
        PolyLine(16) = "43"
        PolyLine(17) = "0.0"

        For n As Long = 0 To 17
            ' A particella name containing + sends the header to ListaCase instead of ListaEntita;
            ' the test runs for every slot but gives the same answer each time.
            If InStr(NomeParticella, "+") > 0 Then
                Wegis.ListaCase.Items.Add(PolyLine(n))
            Else
                Wegis.ListaEntita.Items.Add(PolyLine(n))
            End If
        Next

    End Sub
#End Region

#Region "AggiungiLinee"
    ''' <summary>
    ''' Emits a LINE entity from PartX, PartY to Partx2, Party2 on NomeDelLayer, with both z values
    ''' fixed at 0.
    ''' </summary>
    Public Sub AggiungiLinee()

        IncrementaCodice5()

        ' An empty layer name falls back to LINEE, and that value stays in NomeDelLayer after the
        ' call.
        If NomeDelLayer = "" Then NomeDelLayer = "LINEE"
        NomePart(0) = "0"
        NomePart(1) = "LINE"
        NomePart(2) = "5"
        NomePart(3) = EsaCodice5
        NomePart(4) = "330"
        NomePart(5) = "1F"
        NomePart(6) = "100"
        NomePart(7) = "AcDbEntity"
        NomePart(8) = "8"
        NomePart(9) = NomeDelLayer
        ' Group 48 is the linetype scale, chosen by layer: 0.01 for the first list of names, .1
        ' for the second list and 1 for any other.
        NomePart(10) = " 48"
        Select Case NomeDelLayer
            Case "RILIEVO_NT", "RILIEVO_RT", "NT", "VT", "RT", "ESTRATTO_RT", "ESTRATTO_NT", "ESTRATTO_LT"

                NomePart(11) = "0.01"

            Case "RILIEVO_NP", "RILIEVO_RP", "NP", "VP", "RP", "ESTRATTO_RP", "ESTRATTO_NP", "ESTRATTO_LP"

                NomePart(11) = ".1"

            Case Else
                NomePart(11) = "1"
        End Select


        NomePart(12) = "100"
        NomePart(13) = "AcDbLine"
        ' Group 39 gives the line a thickness of 1.0.
        NomePart(14) = "39"
        NomePart(15) = "1.0"
        NomePart(16) = "10"
        NomePart(17) = Replace(Trim(Format(PartX, "######0.0000000000000")), ",", ".")
        NomePart(18) = "20"
        NomePart(19) = Replace(Trim(Format(PartY, "######0.0000000000000")), ",", ".")
        NomePart(20) = "30"
        NomePart(21) = "0.0"
        NomePart(22) = "11"
        NomePart(23) = Replace(Trim(Format(Partx2, "######0.0000000000000")), ",", ".")
        NomePart(24) = "21"
        NomePart(25) = Replace(Trim(Format(Party2, "######0.0000000000000")), ",", ".")
        NomePart(26) = "31"
        NomePart(27) = "0.0"

        For clcnum As Long = 0 To 27
            Wegis.ListaEntita.Items.Add(NomePart(clcnum))

        Next

    End Sub
#End Region

#Region "AggiungiSimboliPunti"
    ''' <summary>
    ''' Emits a POINT entity at PartX, PartY with z set to 0; the layer in group 8 is the companion
    ''' symbol layer of NomeDelLayer.
    ''' </summary>
    Public Sub AggiungiSimboliPunti()

        IncrementaCodice5()

        NomePart(0) = "0"
        NomePart(1) = "POINT"
        NomePart(2) = "5"
        NomePart(3) = EsaCodice5
        NomePart(4) = "330"
        NomePart(5) = "1F"
        NomePart(6) = "100"
        NomePart(7) = "AcDbEntity"
        NomePart(8) = "8"

            ' Mapping examples: ESTRATTO_L goes to ESTRATTO_LS and RILIEVO_PF to RILIEVO_SF; only
            ' these five names are mapped.
            Select Case NomeDelLayer
                Case "ESTRATTO_L"
                    NomePart(9) = "ESTRATTO_LS"
                Case "ESTRATTO_NP"
                    NomePart(9) = "ESTRATTO_SP"
                Case "ESTRATTO_PF"

                    NomePart(9) = "ESTRATTO_SF"
                Case "RILIEVO_NP"

                    NomePart(9) = "RILIEVO_SP"
                Case "RILIEVO_PF"

                    NomePart(9) = "RILIEVO_SF"

            End Select

            NomePart(10) = "62"
            NomePart(11) = "256"
            PartZ = 0.0
            NomePart(12) = "100"
            NomePart(13) = "AcDbPoint"
            NomePart(14) = "10"
            NomePart(15) = Replace(Trim(Format(PartX, "######0.0000000000000")), ",", ".")
            NomePart(16) = "20"
            NomePart(17) = Replace(Trim(Format(PartY, "######0.0000000000000")), ",", ".")
            NomePart(18) = "30"
            NomePart(19) = Replace(Trim(Format(PartZ, "######0.0000000000000")), ",", ".")

            For clcnum As Long = 0 To 19
                Wegis.ListaEntita.Items.Add(NomePart(clcnum))
            Next

    End Sub
#End Region

#Region "AggiungiNomeParticella"
    ''' <summary>
    ''' Emits a TEXT label for NomeParticella at PartX, PartY, unless the name is 0, POLIGONI or one
    ''' of the listed ESTRATTO layer names.
    ''' </summary>
    Public Sub AggiungiNomeParticella()

        If NomeParticella = "0" Then Exit Sub

        If NomeParticella = "POLIGONI" Then Exit Sub
        If NomeParticella = "ESTRATTO_NP" Then Exit Sub
        If NomeParticella = "ESTRATTO_NC" Then Exit Sub
        If NomeParticella = "ESTRATTO_NT" Then Exit Sub
        If NomeParticella = "ESTRATTO_RP" Then Exit Sub
        If NomeParticella = "ESTRATTO_RC" Then Exit Sub
        If NomeParticella = "ESTRATTO_RT" Then Exit Sub

        IncrementaCodice5()

        NomePart(0) = "0"
        NomePart(1) = "TEXT"
        NomePart(2) = "5"
        NomePart(3) = EsaCodice5
        NomePart(4) = "330"
        NomePart(5) = "1F"
        NomePart(6) = "100"
        NomePart(7) = "AcDbEntity"
        NomePart(8) = "8"
        ' Names containing + go on ESTRATTO_IF with height 0.50, and all others on ESTRATTO_IP
        ' with height 1.00; e.g. 12+3 gives a half-height label on ESTRATTO_IF.
        If InStr(NomeParticella, "+") > 0 Then
            NomePart(9) = "ESTRATTO_IF"
        Else
            NomePart(9) = "ESTRATTO_IP"
        End If
        NomePart(10) = "62"
        NomePart(11) = "256"
        NomePart(12) = "100"
        NomePart(13) = "AcDbText"
        NomePart(14) = "10"
        NomePart(15) = Replace(Trim(Format(PartX, "######0.0000000000000")), ",", ".")
        NomePart(16) = "20"
        NomePart(17) = Replace(Trim(Format(PartY, "######0.0000000000000")), ",", ".")
        NomePart(18) = "30"
        NomePart(19) = "0.0"
        NomePart(20) = "40"
        If InStr(NomeParticella, "+") > 0 Then
            NomePart(21) = "0.50"
        Else
            NomePart(21) = "1.00"
        End If

        NomePart(22) = "1"
        NomePart(23) = NomeParticella
        NomePart(24) = "100"
        NomePart(25) = "AcDbText"
        For clcnum As Long = 0 To 25
            Wegis.ListaEntita.Items.Add(NomePart(clcnum))
        Next

    End Sub
#End Region

#Region "CaricaConfigurazione"

    ''' <summary>
    ''' Loads pipe-separated settings from ESTRATTI2DXF.TXT beside the executable, or uses the
    ''' built-in default line when the file is missing, then converts fields to integers by
    ''' position.
    ''' </summary>
    Public Sub CaricaConfigurazione()

        ' In the default, field 0 is 0, fields 1, 2 and 7 are 1, fields 3 and 5 are 0 and the rest
        ' are empty; Val of an empty field gives 0.
        Dim stringaconf As String = "0|1|1|0||0||1||||||||||||||||||||||||||||||"
        If Dir(Application.StartupPath & "\ESTRATTI2DXF.TXT") <> "" Then
            stringaconf = My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\ESTRATTI2DXF.TXT")
        End If
        SplitConfig = Split(stringaconf, "|")

        ' Fields are read by index and field 5 is not read here; a file with fewer than 12 fields
        ' makes these reads throw.
        EliminaCartiglioSINO = Val(SplitConfig(0))
        VisualizzaContorno = Val(SplitConfig(1))
        ApreDXFSINO = Val(SplitConfig(2))
        GeorefEstrattoTXTSiNo = Val(SplitConfig(3))
        LayerParticelle = Val(SplitConfig(4))
        MostraPreferenzeSINO = Val(SplitConfig(6))
        MantieniTemporanei = Val(SplitConfig(7))
        ChiediConfermaOCRSINO = Val(SplitConfig(8))
        ChiediNomeDXF = Val(SplitConfig(9))
        VisualizzaAnteprima = Val(SplitConfig(10))
        PixelParametri = Val(SplitConfig(11))

    End Sub
#End Region

#Region "SalvaConfigurazione"
    ''' <summary>
    ''' Writes the settings back with only field 10 refreshed from VisualizzaAnteprima; every other
    ''' field is rejoined as loaded, so CaricaConfigurazione must have run first to fill
    ''' SplitConfig. The file is overwritten in ASCII.
    ''' </summary>
    Public Sub SalvaConfigurazione()
        SplitConfig(10) = VisualizzaAnteprima.ToString
        Dim DaScrivere As String = Join(SplitConfig, "|")
        My.Computer.FileSystem.WriteAllText((Application.StartupPath & "\ESTRATTI2DXF.TXT"), DaScrivere, False, System.Text.Encoding.ASCII)
    End Sub
#End Region

#Region "ScaricaFileAggiornamento"

    ' Dichiarazione della routine API
    Public Class DownloadFileThread
        ''' <summary>
        ''' Declares URLDownloadToFileW from urlmon.dll; ExactSpelling with the W name and the
        ''' Unicode charset bind the wide-string entry directly, and the integer result is an
        ''' HRESULT, 0 on success.
        ''' </summary>
        <DllImport("urlmon.dll", EntryPoint:="URLDownloadToFileW", CharSet:=CharSet.Unicode, ExactSpelling:=True, SetLastError:=True, CallingConvention:=CallingConvention.StdCall)>
        Public Shared Function Urldownloadtofile(ByVal pCaller As Integer, ByVal szurl As String, ByVal szfilename As String, ByVal reserved As Integer, ByVal callback As Integer) As Integer
        End Function
    End Class

    ''' <summary>
    ''' Checks that each listed helper file exists in the startup folder and shows one message per
    ''' missing file; the checks are independent, so several messages can appear in a row and none
    ''' stops execution.
    ''' </summary>
    Public Sub ScaricaFileAggiornamento()

        If Dir(Application.StartupPath & "\PDFtoIMG.EXE") = "" Then MsgBox("Non è stato trovato il file " & vbNewLine & Application.StartupPath & "\PDFtoIMG.EXE")
        If Dir(Application.StartupPath & "\JalraTroMappa1.DXF") = "" Then MsgBox("Non è stato trovato il file " & vbNewLine & Application.StartupPath & "\JalraTroMappa1.DXF")
        If Dir(Application.StartupPath & "\JalraTroMappa2.DXF") = "" Then MsgBox("Non è stato trovato il file " & vbNewLine & Application.StartupPath & "\JalraTroMappa2.DXF")
        If Dir(Application.StartupPath & "\JalraTroMappa3.DXF") = "" Then MsgBox("Non è stato trovato il file " & vbNewLine & Application.StartupPath & "\JalraTroMappa3.DXF")
        If Dir(Application.StartupPath & "\Mosaicatura2.DXF") = "" Then MsgBox("Non è stato trovato il file " & vbNewLine & Application.StartupPath & "\Mosaicatura2.DXF")
        If Dir(Application.StartupPath & "\mosaicatura3.DXF") = "" Then MsgBox("Non è stato trovato il file " & vbNewLine & Application.StartupPath & "\Mosaicatura3.DXF")
        If Dir(Application.StartupPath & "\OK_ModuloDiContatto.exe") = "" Then MsgBox("Non è stato trovato il file " & vbNewLine & Application.StartupPath & "\OK_ModuloDiContatto.exe")


    End Sub
#End Region

#Region "Creazione icona su desktop"

    ''' <summary>
    ''' Creates Estratti2DXF.lnk on the desktop pointing at the running executable through the
    ''' late-bound WScript.Shell COM object; these late-bound calls need Option Strict Off.
    ''' </summary>
    Public Sub Aggiungimialdesk()

        Dim WshShell As Object = CreateObject("WScript.Shell")
        Dim sLinkFile As Object = WshShell.CreateShortcut(My.Computer.FileSystem.SpecialDirectories.Desktop & "\Estratti2DXF.lnk")
        sLinkFile.TargetPath = Application.ExecutablePath
        sLinkFile.Save()

    End Sub

#End Region

#Region "PDFtoDXF"
    ''' <summary>
    ''' Empties c:\docs and copies the chosen PDF there under a fixed name. It then runs
    ''' PDFtoIMG.exe with no arguments, waits for it to end and lists the PNG files found in c:\docs
    ''' in a message box.
    ''' </summary>
    Public Sub PDFtoDXF(FilePdfDaEsplodere As String)

        Dim elencofiles As String


        ' Every file in c:\docs is deleted first, so PNGs from an earlier run are not listed
        ' again; c:\docs must already exist for the copy below to succeed.
        If Dir("c:\docs\*.*") <> "" Then
            Kill("c:\docs\*.*")
        End If

        ' Overwrite is on, so the fixed name is replaced on each run.
        File.Copy(FilePdfDaEsplodere, "c:\docs\OK_pdftopng.PDF", True)


        If Dir(Application.StartupPath & "\PDFtoIMG.exe") = "" Then
            MsgBox("Il file : " & Application.StartupPath & "\PDFtoIMG.exe" & vbNewLine & "Non è stato trovato!")
            Exit Sub
        End If
        Dim myProcess As Process = Process.Start(Application.StartupPath & "\PDFtoIMG.exe")
        ' WaitForExit blocks the calling thread until the converter ends, so the PNG scan sees its
        ' finished output.
        myProcess.WaitForExit()

        For Each foundFile As String In My.Computer.FileSystem.GetFiles(
             "c:\docs", FileIO.SearchOption.SearchTopLevelOnly, "*.PNG")

            elencofiles = elencofiles & foundFile & vbNewLine
        Next
        MsgBox(elencofiles)

    End Sub
#End Region

#Region "Numero files in cartella"

    ''' <summary>
    ''' Counts PNG files in the folder and all its subfolders and stores the count in
    ''' DecoMappa.MosaicatoSiNo; on any error it shows the message and stack trace, and the count
    ''' stays 0.
    ''' </summary>
    Public Sub NumeroFileInCartella(DirectoryInAnalisi As String)
        Dim fileCount As Integer
        Try
            Dim di As New DirectoryInfo(DirectoryInAnalisi)
            fileCount = di.GetFiles("*.PNG", SearchOption.AllDirectories).Length

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message & System.Environment.NewLine & ex.StackTrace)
        End Try
        DecoMappa.MosaicatoSiNo = fileCount
    End Sub

#End Region

#Region "LetturaXML"

    ' Metodo per leggere e processare il file XML
    Public Sub LetturaXML(ByVal xmlPath As String)

        ' Reads a visura XML into the Mappale fields; this reset and the one before the owner loop
        ' clear text that is built by concatenation.
        Mappale.IntestatixPregeo = ""
        ' Carica il documento XML
        Dim xmlDoc As XDocument = XDocument.Load(xmlPath)

        ' Leggi il TitoloVisura
        Dim titoloVisuraElement As XElement = xmlDoc.Descendants("TitoloVisura").FirstOrDefault
        ' The first TitoloVisura element must exist, because it is not checked for Nothing and a
        ' file without it throws here; title, date and time come from its attributes.
        Mappale.TitoloDiVisura = titoloVisuraElement
        Mappale.TitoloDiVisura = titoloVisuraElement.Attribute("Titolo")?.Value
        Mappale.VisuraData = titoloVisuraElement.Attribute("Data")?.Value
        Mappale.VisuraOra = titoloVisuraElement.Attribute("Ora")?.Value

        ' Leggi IdentificativoDefinitivo 
        Dim idDefinitivoelement As XElement = xmlDoc.Descendants("IdentificativoDefinitivo").FirstOrDefault

        ' The identifier block is optional, and when it is absent Mappale keeps its earlier
        ' values. Foglio is padded to four digits, e.g. 12 becomes 0012.
        If idDefinitivoelement IsNot Nothing Then
            Mappale.SiglaProvincia = idDefinitivoelement.Attribute("Provincia")?.Value.Trim()
            Mappale.CodiceComune = idDefinitivoelement.Attribute("CodiceComune")?.Value.Trim()
            Mappale.NomeComune = idDefinitivoelement.Attribute("Comune")?.Value.Trim()
            Mappale.Foglio = idDefinitivoelement.Attribute("Foglio")?.Value
            Mappale.Foglio = Format(Val(Mappale.Foglio), "0000")
            Mappale.NomeParticella = idDefinitivoelement.Attribute("ParticellaNum")?.Value
            Mappale.Partita = idDefinitivoelement.Element("Partita")?.Value

        End If
        'CARICA I VALORI CATASTALI
        Dim classamentoTElement As XElement = xmlDoc.Descendants("ClassamentoT").FirstOrDefault
        If classamentoTElement IsNot Nothing Then
            ' Qualita is padded with spaces and cut to 12 characters, Classe is formatted to two
            ' digits (1 becomes 01) and the dots are removed from the surface, so 1.234 becomes
            ' 1234.
            Mappale.Qualita = Mid(classamentoTElement.Attribute("Qualita")?.Value & "                 ", 1, 12)
            Mappale.Classe = Format(Val(classamentoTElement.Attribute("Classe")?.Value), "00")
            Mappale.SuperficieNominale = Replace(classamentoTElement.Attribute("SuperficieMQ")?.Value, ".", "")
            Mappale.SuperficieGrafica = Mappale.SuperficieNominale
            Mappale.RedditoDominicale = classamentoTElement.Attribute("RedditoDominicaleEuro")?.Value
            Mappale.RedditoAgrario = classamentoTElement.Attribute("RedditoAgrarioEuro")?.Value
            ' SuperficieGrafica takes the nominal value just above, and SNSR is fixed to SN.
            Mappale.SNSR = "SN"
        End If
        ' CARICA TUTTE LE DITTE
        Dim intestatoElements As IEnumerable(Of XElement) = xmlDoc.Descendants("Intestato")

        ' Testo che raccoglie gli intestatari
        Mappale.Intestati = ""
        ' Each Intestato adds a multi-line readable block to Intestati and one pipe record to
        ' IntestatixPregeo of the form 6|DITTA|particella|name|CF|Proprieta' per quota|, where ";
        ' Comune" in the name becomes a comma.
        For Each intestatoElement As XElement In intestatoElements
            ' Nome dell'intestatario
            Dim nominativo As String = intestatoElement.Element("Nominativo")?.Value

            Mappale.Intestati = Mappale.Intestati & "Nome: " & intestatoElement.Element("Nominativo")?.Value & vbNewLine &
                    "CF:          : " & intestatoElement.Element("CF")?.Value & vbNewLine &
                    "Quota        : " & intestatoElement.Element("DirittiReali")?.Attribute("Quota")?.Value & vbNewLine &
                    "Tipo diritto : " & intestatoElement.Element("DirittiReali")?.Attribute("Descrizione")?.Value & vbNewLine &
                    "Valido       : " & intestatoElement.Element("DirittiReali")?.Attribute("FineDiritto")?.Value & vbNewLine
            ' NomeParticella here is the one read from IdentificativoDefinitivo earlier in this
            ' call, or the previous value if that block was missing.
            Mappale.IntestatixPregeo = Mappale.IntestatixPregeo & "6|DITTA|" & Mappale.NomeParticella & "|" & Replace(nominativo, "; Comune", ",") & "|" & intestatoElement.Element("CF")?.Value & "|Proprieta' per " & intestatoElement.Element("DirittiReali")?.Attribute("Quota")?.Value & "|" & vbNewLine

        Next

    End Sub
#End Region

#Region "NomePartNML"

    ''' <summary>
    ''' Parses the XML with LetturaXML, then writes three archive files under
    ''' CartellaJalraTro\ARCHIVI: a one-line parcel record, a renamed copy of the XML and the owner
    ''' records. Each target path passes through PercorsoInCartella before it is used.
    ''' </summary>
    Public Sub NomePartNML(NomeDaArchiviare As String)

        LetturaXML(NomeDaArchiviare)


        With Mappale

            Directory.CreateDirectory(CartellaJalraTro & "\ARCHIVI\PARTICELLE")
            ' For province AB, comune C123, foglio 0012 and particella 45 the name is
            ' PARTICELLE-AB-C123-0012-45.TXT.
            .NomeDelFile = "PARTICELLE-" & .SiglaProvincia & "-" & .CodiceComune & "-" & .Foglio & "-" & .NomeParticella & ".TXT"

            ' The surface fills two consecutive fields, matching SuperficieGrafica, which
            ' LetturaXML sets equal to the nominal surface.
            .StringaParticella = "6|PARTICELLA|" & .NomeParticella & "|" & .Classe & "|" & .Qualita & "|" & .SuperficieNominale & "|" & .SuperficieNominale & "|" & .RedditoDominicale & "|" & .RedditoAgrario & "|" & .SNSR & "|"
            My.Computer.FileSystem.WriteAllText(PercorsoInCartella(CartellaJalraTro & "\ARCHIVI\PARTICELLE", CartellaJalraTro & "\ARCHIVI\PARTICELLE\" & .NomeDelFile), .StringaParticella & vbNewLine, False, System.Text.Encoding.ASCII)

            Directory.CreateDirectory(CartellaJalraTro & "\ARCHIVI\XML")
            ' The XML copy is named from the title, province, comune, foglio, particella and
            ' visura date, all taken from the parsed file.
            FileRemoto = PercorsoInCartella(CartellaJalraTro & "\ARCHIVI\xml", CartellaJalraTro & "\ARCHIVI\xml\" & .TitoloDiVisura & "_" & .SiglaProvincia & "_" & .CodiceComune & "_" & .Foglio & "_" & .NomeParticella & "_" & .VisuraData & ".XML")

            FileCopy(NomeDaArchiviare, FileRemoto)

            Directory.CreateDirectory(CartellaJalraTro & "\ARCHIVI\DITTE")
            FileRemoto = PercorsoInCartella(CartellaJalraTro & "\ARCHIVI\DITTE", CartellaJalraTro & "\ARCHIVI\DITTE\" & .SiglaProvincia & "_" & .CodiceComune & "_" & .Foglio & "_" & .NomeParticella & ".TXT")

            ' Overwrites the owner file (append is False) with all DITTA records of this parcel.
            My.Computer.FileSystem.WriteAllText(FileRemoto, .IntestatixPregeo, False, System.Text.Encoding.ASCII)

        End With

    End Sub

    ''' <summary>
    ''' Resolves both paths to full form and throws IOException unless the target lies inside the
    ''' folder. The trailing separator stops a sibling such as PARTICELLE2 from counting as inside
    ''' PARTICELLE, and a name containing ..\ that climbs out is rejected. The comparison ignores
    ''' case, and the path is returned as given, not in resolved form.
    ''' </summary>
    Private Function PercorsoInCartella(cartella As String, percorso As String) As String
        Dim baseCompleta As String = Path.GetFullPath(cartella).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
        Dim percorsoCompleto As String = Path.GetFullPath(percorso)
        If Not percorsoCompleto.StartsWith(baseCompleta, StringComparison.OrdinalIgnoreCase) Then
            Throw New IOException("Percorso non valido: " & percorso)
        End If
        Return percorso
    End Function
#End Region

#Region "Carica codici comuni catastali"

    ''' <summary>
    ''' Loads CodComCatFis.COD as one array element per CRLF-separated line; without the file it
    ''' returns and leaves CodComCatFis as it was. A trailing newline yields an empty last element.
    ''' </summary>
    Public Sub CaricaCodComCatFis()

        If Dir(Application.StartupPath & "\CodComCatFis.COD") = "" Then Exit Sub
        Dim stringacod As String = My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\CodComCatFis.COD")
        CodComCatFis = Split(stringacod, vbNewLine)

    End Sub

#End Region

End Module
