' Holds the drawing in memory as module-wide arrays of structures (points, lines, parcel outlines,
' polylines, proposals, outline vertices, rasters, layers), most paired with a counter of the
' slots in use. The Aggiungi routines write one record at the counter's index and grow the array
' with ReDim Preserve when it nears its upper bound. Most attributes come from fields of Configura
' rather than from parameters, and several routines reset those fields after use, so callers must
' set them right before each call. SalvaDisegno and EsplodiCartella move a job between the zip
' file named by NomeLavoro and an unpacked work folder. CaricaPuntiDP2000 and CaricaLineeDP2000
' turn fixed-length binary records into entities through AggiungiPunto and AggiungiLinea.
Imports System.IO
Imports System.IO.Compression
Imports System.Math
Module ArchivioEntita
    Public XDP As String
    ''' <summary>
    ''' One drawn point. AggiungiPunto sets Entita to 1, and the other append routines use other
    ''' codes: 2 for lines, 7 for parcel outlines, 70 for polylines, and 10 or 20 for associated
    ''' points and lines. SpoX, SpoY and SpoZ keep the per-point offset taken from Configura when
    ''' the point is added.
    ''' </summary>
    Public Structure A_Punto
        Public Entita As Integer
        Public Font As String
        Public Simbolo As Integer
        Public DimensioneSimbolo As Single
        Public ColoreSimbolo As String
        Public Nome As String
        Public HNome As Single
        Public ColoreNome As String
        Public Descrizione As String
        Public HDescrizione As Single
        Public ColoreDescrizione As String
        Public Z1 As Double
        Public HQuota As Single
        Public ColoreQuota As String
        Public X1 As Double
        Public Y1 As Double
        Public HS As Double
        Public HP As Double
        Public Layer As Integer
        Public NomeLayer As String
        Public Bloccato As Integer
        Public Congelato As Integer
        Public Selezionato As Integer
        Public Eliminato As Integer
        Public Planimetrico As Integer
        Public SpoX As Double
        Public SpoY As Double
        Public SpoZ As Double
    End Structure
    ''' <summary>
    ''' Record of the associated job, filled only through AggiungiArchivioAssociato. Point records
    ''' (Entita 10) keep X2, Y2 and Z2 at 0, and line records (Entita 20) have an empty Nome.
    ''' </summary>
    Public Structure A_ARCHIVIOaSSOCIATO
        Public Entita As Integer
        Public Nome As String
        Public X1 As Double
        Public Y1 As Double
        Public Z1 As Double
        Public X2 As Double
        Public Y2 As Double
        Public Z2 As Double
        Public Descrizione As String
        Public Layer As Integer
    End Structure
    Public Structure A_RIGENERA
        Public Entita As Integer
        Public Nome As String
        Public X1 As Double
        Public Y1 As Double
        Public Z1 As Double
        Public X2 As Double
        Public Y2 As Double
        Public Z2 As Double
        Public Descrizione As String
        Public Layer As Integer
        Public Colore As String
        Public Tratteggio As Integer
        Public Spessore As Single
        Public Bloccato As Integer
        Public Congelato As Integer
        Public Selezionato As Integer
        Public Font As String
        Public HFont As Single
        Public Eliminato As Integer
        Public IndiceEntita As Long
        Public NomeLayer As String
    End Structure

    ''' <summary>
    ''' One line segment. Colour, dash pattern and thickness come from AggiungiLinea's parameters,
    ''' while NomeLayer, Congelato and Bloccato are copied from Configura.
    ''' </summary>
    Public Structure A_Linea
        Public Entita As Integer
        Public X1 As Double
        Public Y1 As Double
        Public Z1 As Double
        Public X2 As Double
        Public Y2 As Double
        Public Z2 As Double
        Public Descrizione As String
        Public Layer As Integer
        Public Colore As String
        Public Tratteggio As Integer
        Public Spessore As Single
        Public Bloccato As Integer
        Public Congelato As Integer
        Public Selezionato As Integer
        Public Font As String
        Public HFont As Single
        Public Eliminato As Integer
        Public NomeLayer As String
    End Structure
    ''' <summary>
    ''' Parcel outline entry, Entita 7. SETTE holds the whole source text passed to AggiungiSette,
    ''' and the Ingombro fields hold the bounding box copied from Configura at insert time.
    ''' </summary>
    Public Structure A_Sette
        Public Entita As Integer
        Public SETTE As String
        Public Descrizione As String
        Public Layer As Integer
        Public Eliminato As Integer
        Public Bloccato As Integer
        Public Selezionato As Integer
        Public Congelato As Integer
        Public Font As String
        Public HFont As Single
        Public Colore As String
        Public Tratteggio As Integer
        Public Spessore As Single
        Public ColoreCatastale As String
        Public Figlia As String
        Public Madre As String
        Public Area As String
        Public Ingombrox1 As Double
        Public IngombroY1 As Double
        Public Ingombrox2 As Double
        Public IngombroY2 As Double
        Public NomeLayer As String
    End Structure
    ''' <summary>
    ''' Same layout as A_Sette without the cadastral colour and the parent and child fields.
    ''' AggiungiPolilinea gives it Entita 70.
    ''' </summary>
    Public Structure A_Polilinea
        Public Entita As Integer
        Public SETTE As String
        Public Descrizione As String
        Public Layer As Integer
        Public Eliminato As Integer
        Public Bloccato As Integer
        Public Selezionato As Integer
        Public Congelato As Integer
        Public Font As String
        Public HFont As Single
        Public Colore As String
        Public Tratteggio As Integer
        Public Spessore As Single
        Public Area As String
        Public Ingombrox1 As Double
        Public IngombroY1 As Double
        Public Ingombrox2 As Double
        Public IngombroY2 As Double
        Public NomeLayer As String
    End Structure

    ''' <summary>
    ''' AggiungiProposta fills every field from Configura, so the caller sets Configura.Nome,
    ''' Entita, X1 to Y2 and ColoreCatastale first.
    ''' </summary>
    Public Structure A_Proposta
        Public Entita As Integer
        Public Nome As String
        Public Descrizione As String
        Public ColoreCatastale As String
        Public Colore As String
        Public Tratteggio As Integer
        Public Spessore As Single
        Public X1 As Double
        Public Y1 As Double
        Public X2 As Double
        Public Y2 As Double
        Public Font As String
        Public HFont As Single
    End Structure

    Public Structure A_Contorno
        Public Nome As String
        Public X1 As Double
        Public Y1 As Double
        Public Z1 As Double
        Public Descrizione As String
    End Structure

    Public Structure A_Evidenzia
        Public X1 As Double
        Public Y1 As Double
        Public X2 As Double
        Public Y2 As Double
        Public X3 As Double
        Public Y3 As Double
        Public X4 As Double
        Public Y4 As Double
    End Structure
    Public EVIDENZIA As A_Evidenzia
    Public EvidenziaSiNo As Integer
    Public ZoomTuttoSiNo As Integer
    ''' <summary>
    ''' Each array starts with 11 slots (0 to 10). Its Tot counter is both the number of valid
    ''' records and the index of the next write, and slots beyond the counter may still hold old
    ''' data.
    ''' </summary>
    Public Punto(10) As A_Punto
    Public Linea(10) As A_Linea
    Public ARCHIVIOASSOCIATO(10) As A_ARCHIVIOaSSOCIATO
    Public PuntoTot As Integer
    Public LineaTot As Long
    Public ARCHIVIOASSOCIATOTOT As Long
    Public ColoriCongelati As String

    Public RigeneraTot As Long
    Public SetteTot As Long
    Public PolilineaTot As Long
    Public ContornoTot As Long
    Public PropostaTot As Long
    Public Rigenera(10) As A_RIGENERA
    Public ContornoSette(10) As A_Sette
    Public Polilinea(10) As A_Polilinea
    Public Contorno(10) As A_Contorno
    Public Proposta(10) As A_Proposta
    Public Etichetta_Comando As String
    Public ColoreDioptra As Integer
    Public FinestraSiNo As Integer
    Public FinestraX As Double
    Public FinestraY As Double
    Public LaPiuvicinaEntita As Integer
    Public OsnapX As Double
    Public OsnapY As Double
    Public OsnapTipo As Integer
    Public OsnapNome As String
    Public OsnapDescrizione As String
    Public OsnapZ As Double
    ''' <summary>
    ''' Command codes are Public fields, not constants, so their values can be changed at run time.
    ''' They are grouped by range: point tools from 100 to 161, line tools from 201 to 211, view at
    ''' 300 and 301, zoom at 502 and 504, map and extract tools from 400 to 406, image moves at 600
    ''' and 601, and 700.
    ''' </summary>
    Public Comando_Disegno As Integer = 0
    Public Ultimo_Comando As Integer = 0
    Public Disegna_Fabbricato As Integer = 3
    Public Inquadra_Immagine As Integer = 4
    Public Info_Distanza2P As Integer = 5
    Public Scala_Grafica As Integer = 6
    Public Info_MisurateDa1PF As Integer = 7
    Public Info_Punto As Integer = 8
    Public Apri_Grafica_Pregeo As Integer = 9
    Public Info_Linea As Integer = 10
    Public Info_Angolo As Integer = 12
    Public Info_Area As Integer = 14
    Public Contorno7 As Integer = 15
    Public Editor_Cambia_Descrizione As Integer = 16
    Public Disegno_Tracciamento As Integer = 18
    Public InquadraSu2PF As Integer = 19
    Public Disegna_Polilinea As Integer = 20
    Public Info_ElencoPunti As Integer = 21
    Public Info_ElencoSette As Integer = 22
    Public Punto_Rototraslazione As Integer = 23
    Public Offset As Integer = 24
    Public Edit_Descrizione As Integer = 25
    Public Asse_2Punti As Integer = 26
    Public EditorNomeCambia As Integer = 27
    Public Info_MisuratePF As Integer = 28
    Public Colora_Punto As Integer = 29
    Public HPrisma As Integer = 30
    Public HStazione As Integer = 31
    Public HFont As Integer = 32
    Public Comando_Font As Integer = 33
    Public Edit_Sposta_Nome As Integer = 34
    Public Disegna_Colore_Singolo As Integer = 35
    Public Disegna_Tratteggio_Singolo As Integer = 36
    Public Disegna_Spessore_Singolo As Integer = 37
    Public Assegna_Font_Singolo As Integer = 38
    Public Info_Monografia As Integer = 39
    Public Memo_Punto As Integer = 40
    Public Richiama_Memo_Punto As Integer = 41
    Public Punto_Angolo As Integer = 42
    Public Disegno_Punto_Top As Integer = 100
    Public Punto_Medio As Integer = 101
    Public Editor_SpostaPunto As Integer = 102
    Public Punto_Squadro As Integer = 103
    Public Punto_NEQ As Integer = 104
    Public Punto_Parallela As Integer = 105
    Public Punto_Apertura As Integer = 106
    Public Colore_Descrizioni_Punto As Integer = 107
    Public Punto_Piede As Integer = 108
    Public Punto_Bilatera As Integer = 109
    Public Punto_Incrocio As Integer = 110
    Public Colore_Quote_Punto As Integer = 111
    Public Disegna_Sposta As Integer = 112
    Public Rinomina_Veloce As Integer = 114
    Public Punti_Grip As Integer = 115

    Public Punto_Distanza_Seleziona As Integer = 116
    Public Punto_Parallela_Sghemba As Integer = 118
    Public Punto_neq_rel As Integer = 119
    Public Elimina_Punto As Integer = 120
    Public Seleziona_Finestra As Integer = 122
    Public Incolla_Da_File As Integer = 123
    Public Punti_Inquadramento As Integer = 124
    Public Elimina_Selezione As Integer = 125
    Public Copia_Per_Foglio_Calcolo As Integer = 126
    Public Inquadra_Grip As Integer = 127
    Public Edit_Modifica As Integer = 128
    Public Editor_QuotaIncolla As Integer = 129
    Public Editor_Nome_Scambio As Integer = 130
    Public Seleziona_Punto As Integer = 136
    Public Altezza_Nomi_Punto As Integer = 137
    Public Altezza_Descrizioni_Punto As Integer = 138
    Public Altezza_Quote_Punto As Integer = 139
    Public Colore_Nomi_Punto As Integer = 140
    Public Colore_Simboli_Punto As Integer = 141

    Public Serie_Allineata As Integer = 150
    Public Serie_Lineare As Integer = 151
    Public Serie_Circolare As Integer = 152
    Public Punti_In_Arco As Integer = 153
    Public Serie_Rettangolare As Integer = 154
    Public Associa_Estratto As Integer = 155
    Public Elenco_Punti As Integer = 156
    Public Lista_Distanze As Integer = 157
    Public Punti_Doppi As Integer = 158
    Public Punti_Coincidenti As Integer = 159
    Public Punto_Seleziona As Integer = 160
    Public Serie_Griglia As Integer = 161

    Public Disegno_Linea As Integer = 201
    Public Disegno_Linea_Proietta As Integer = 202
    Public Disegna_Triangolo_Fiduciale As Integer = 203
    Public Disegna_Schema_Rilievo As Integer = 204
    Public Disegna_Linea_Lunghezza As Integer = 205
    Public Linea_Seleziona As Integer = 206
    Public Seleziona_Libero As Integer = 207
    Public Seleziona_Linee_Piccole As Integer = 208
    Public Disegno_Linea_Schema As Integer = 209
    Public Disegno_Linea_Incrocio As Integer = 210
    Public Linea_Elimina As Integer = 211

    Public Inquadra_Manuale As Integer = 301
    Public Inquadra_Tutto As Integer = 300

    Public Elimina_Pixel As Integer = 400
    Public Vettorizza_Linea As Integer = 401
    Public Importa_Mappa_Esplosa As Integer = 402
    Public Pulisci_Mappa As Integer = 403
    Public Info_Mappa_Esplosa As Integer = 404
    Public InquadraEstratto As Integer = 405
    Public EstrattoSposta2P As Integer = 406

    Public Sposta_Immagine As Integer = 600
    Public Ruota_Immagine As Integer = 601

    Public Estratto_ColorePunti As Integer = 700


    Public Disegno_Zoom_Finestra As Integer = 502
    Public FontBase As String = "Colibri"
    Public Disegno_Zoom_Punto As Integer = 504
    Public Anteprima(10) As a_Anteprima
    Public AnteprimaTot As Integer
    Public PrimoPunto As Integer
    ''' <summary>
    ''' The structure is declared after the Anteprima array that uses it, which VB allows inside a
    ''' module.
    ''' </summary>
    Public Structure a_Anteprima
        Public X1 As Double
        Public Y1 As Double
        Public X2 As Double
        Public Y2 As Double
        Public Spessore As Single
        Public Colore As String
        Public Tratteggio As Integer
    End Structure


    ''' <summary>
    ''' ComprimiCartella writes its backup with the literal "TGK" and does not read EstensioneTGK.
    ''' </summary>
    Public EstensioneTGC As String = "TGC"
    Public EstensioneTGK As String = "TGK"
    ''' <summary>
    ''' Snap switches are stored as 0 or 1 integers. Punto, Fine, Medio and Libero start at 1, and
    ''' the others start at 0.
    ''' </summary>
    Public SnapPunto As Integer = 1
    Public SnapFine As Integer = 1
    Public SnapMedio As Integer = 1
    Public SnapQuadrante As Integer = 0
    Public SnapPerpendicolare As Integer = 0
    Public SnapVicino As Integer = 0
    Public SnapLibero As Integer = 1
    Public SnapIncrocio As Integer = 0
    Public Pix(100) As Long
    Public IPix As Long
#Region "Temp"
    Public Structure T1
        Public TempI As Integer
        Public TempU As Integer
        Public TempA As String
        Public TempB As String
        Public SplitA As Object
        Public SplitB As Object
    End Structure
    Public Tmp As T1
#End Region
#Region "CARICA  PUNTI"
    Public IndiceSelezionato1 As Integer
    Public IndiceSelezionato3 As Integer
    Public IndiceSelezionato2 As Integer
    Public IndiceSelezionato As Integer
    Public IndiceSelezionato4 As Integer
    ''' <summary>
    ''' Immagine is a Bitmap, which is a class, so copying a Raster element copies the reference and
    ''' both copies point to the same image.
    ''' </summary>
    Public Structure A_Raster
        Public Nome As String
        Public X As Double
        Public Y As Double
        Public Scala As Double
        Public NomeCorto As String
        Public Immagine As Bitmap
        Public Base As Double
        Public Altezza As Double
        Public Rotazione As Integer
        Public Selezionato As Integer
        Public X2 As Double
        Public Y2 As Double
        Public Congelato As Integer
        Public Eliminato As Integer
        Public Bloccato As Integer
        Public NomeLayer As String
        Public Descrizione As String
        Public RasterEMP As String
        Public Spostamentox As Double
        Public SpostamentoY As Double
        Public Colore As String
    End Structure

    Public EstrattoWegis As A_Raster
    Public Raster(50) As A_Raster
    Public RasterTot As Long

    ''' <summary>
    ''' Layer and LayerAssociato start with 201 slots each, counted by LayerTot and
    ''' LayerAssociatoTot.
    ''' </summary>
    Public Structure A_Layer
        Public Indice As Object
        Public Nome As String
        Public Descrizione As String
        Public Colore As String
        Public Tratteggio As Integer
        Public Spessore As Single
        Public Congela As Integer
        Public Bloccato As Integer
        Public Font As String
        Public HFont As Single
        Public Corrente As Integer
        Public NomeLayer As String
    End Structure
    Public Layer(200) As A_Layer
    Public LayerAssociato(200) As A_Layer
    Public LayerTot As Long
    Public LayerAssociatoTot As Long

    ''' <summary>
    ''' Binary layout read by FileGet in CaricaPuntiDP2000. VBFixedString gives each string field a
    ''' fixed byte width, so the order, types and widths of these fields set the layout. Reordering
    ''' or retyping any field shifts every later field in each record. The reader advances 256 bytes
    ''' per record.
    ''' </summary>
    <Serializable()> Public Structure LeggiPunto
        Public ID As Short
        <VBFixedString(40)> Public NomeP As String

        'Nome del Punto 
        <VBFixedString(40)> Public DescrizioneP As String
        ' Descrizione del Punto
        Public EstP As Double
        Public NordP As Double
        Public QuotaP As Double
        Public DimSimboli As Double
        Public DimNomi As Double
        Public ColSimboli As Short
        Public ColNomi As Short
        Public CongSimboli As Short
        Public CongNomi As Short
        Public CongQuote As Short
        Public ColQuote As Short
        Public DimQuote As Double
        Public Attendibilita As Short
        <VBFixedString(2)> Public Resto1 As String

        Public Simbol As Short
        <VBFixedString(8)> Public Piano As String
        <VBFixedString(2)> Public RESTO2 As String
        Public SpostaX As Double
        Public SpostaY As Double
        Public SpostaZ As Double
        Public ColDescrizioni As Short
        Public CongDescrizioni As Short
        Public DimDescrizioni As Double
        <VBFixedString(30)> Public CarattereP As String
        <VBFixedString(8)> Public RestoP As String
        Public ErOr As Double
        Public HStazPris As Single
        <VBFixedString(12)> Public RestoP1 As String

    End Structure
    ''' <summary>
    ''' Single shared buffer that each FileGet in CaricaPuntiDP2000 overwrites. Its values are
    ''' copied into Configura before the next record is read.
    ''' </summary>
    Public PuntoDP2000 As LeggiPunto
    ''' <summary>
    ''' Layout read by CaricaLineeDP2000, which advances 128 bytes per record. The same rule about
    ''' field order and fixed widths applies.
    ''' </summary>
    <Serializable()>
    Public Structure LeggiLinea
        Public ID As Short
        Public XL1 As Double
        Public YL1 As Double
        Public ZL1 As Double
        Public XL2 As Double
        Public YL2 As Double
        Public ZL2 As Double
        Public Colore As Short
        Public Tratteggio As Short
        Public Congela As Short
        Public MostraLunghezzaSiNo As Short
        Public Lunghezza As Single
        <VBFixedString(22)> Public Resto1 As String
        <VBFixedString(8)> Public Piano As String
        Public Tronca As Double
        <VBFixedString(28)> Public RestoL As String

    End Structure
    Public LineaDP2000 As LeggiLinea

#End Region
    ''' <summary>
    ''' Finds the next point name whose numeric value no existing point uses, and stores it in
    ''' Configura.NuovoNomePunto. For example, with NuovoNomePunto "12", Incrementa 1 and points
    ''' named "13" and "14", the search starts at 13 and settles on 15. Names are compared through
    ''' Val, so "013" counts as 13 and a non-numeric name counts as 0. If every value up to 100000
    ''' is taken, NuovoNomePunto is left unchanged. Each candidate scans all points, so the cost
    ''' grows with points times candidates.
    ''' </summary>
    Public Sub IncrementaNuovoNome()
        Dim STemp As String
        Dim ATemp As Long, STemp1, I As Integer
        STemp = (Val(Configura.NuovoNomePunto) + Configura.Incrementa).ToString
        For ATemp = Val(STemp) To 100000
            ' STemp1 stays -1 when no point has the candidate value, and otherwise takes the index
            ' of the first match.
            STemp1 = -1
            For I = 0 To PuntoTot - 1
                If Val(Punto(I).Nome) = ATemp Then
                    STemp1 = I
                    Exit For
                End If
            Next
            If STemp1 = -1 Then
                Configura.NuovoNomePunto = ATemp.ToString
                Exit For
            End If
        Next
    End Sub
#Region "Aggiungi"
    ''' <summary>
    ''' Only the name, coordinates, description and layer name come from the parameters. Every
    ''' style, flag and offset is read from Configura's defaults, so those must be set beforehand.
    ''' </summary>
    Public Sub AggiungiPunto(Nome As String, X1 As Double, Y1 As Double, z1 As Double, Descrizione As String, NomeLayer As String)
        With Configura
            ' Grows the array by 1001 slots once fewer than 10 spare slots remain. For example,
            ' with UBound 10 the first growth happens when PuntoTot is 1, giving UBound 1011, and
            ' the next happens at PuntoTot 1002.
            If PuntoTot > UBound(Punto) - 10 Then
                ReDim Preserve Punto(UBound(Punto) + 1001)
            End If
            ' These fallbacks write back into Configura, so an empty base colour becomes "Red" for
            ' all later calls. Each specific colour falls back to the base colour.
            If .ColoreDefault = "" Then .ColoreDefault = "Red"
            If .ColoreSimboloDefault = "" Then .ColoreSimboloDefault = .ColoreDefault
            If .ColoreNomeDefault = "" Then .ColoreNomeDefault = .ColoreDefault
            If .ColoreQuotaDefault = "" Then .ColoreQuotaDefault = .ColoreDefault
            If .ColoreDescrizioneDefault = "" Then .ColoreDescrizioneDefault = .ColoreDefault
            Punto(PuntoTot).Entita = 1
            Punto(PuntoTot).Nome = Nome
            Punto(PuntoTot).ColoreNome = .ColoreNomeDefault
            Punto(PuntoTot).Font = .FontDefault
            Punto(PuntoTot).HNome = .HNomeDefault
            Punto(PuntoTot).X1 = X1
            Punto(PuntoTot).Y1 = Y1
            Punto(PuntoTot).Z1 = z1
            Punto(PuntoTot).HQuota = .HQuotaDefault
            Punto(PuntoTot).ColoreQuota = .ColoreQuotaDefault
            Punto(PuntoTot).Simbolo = .SimboloDefault
            Punto(PuntoTot).DimensioneSimbolo = .DimensioneSimboloDefault
            Punto(PuntoTot).ColoreSimbolo = .ColoreSimboloDefault
            Punto(PuntoTot).Descrizione = Descrizione
            Punto(PuntoTot).HDescrizione = .HDescrizioneDefault
            Punto(PuntoTot).ColoreDescrizione = .ColoreDescrizioneDefault
            Punto(PuntoTot).HS = .HSDefault
            Punto(PuntoTot).HP = .HPDefault
            ' The numeric Layer comes from LayerDefault, while NomeLayer comes from the parameter,
            ' so the two are set independently.
            Punto(PuntoTot).Layer = .LayerDefault
            ' An empty layer name is stored as "0".
            If NomeLayer = "" Then NomeLayer = "0"
            Punto(PuntoTot).NomeLayer = NomeLayer
            Punto(PuntoTot).Bloccato = .BloccatoDefault
            Punto(PuntoTot).Congelato = CType(.CongelatoDefault, Integer)
            Punto(PuntoTot).Selezionato = 0
            Punto(PuntoTot).Eliminato = 0
            Punto(PuntoTot).Planimetrico = .PlanimetricoDefault
            ' The offsets are used once: they are copied into this point and then reset to 0
            ' below, so the next point gets no offset unless the caller sets it again, as
            ' CaricaPuntiDP2000 does for each record.
            Punto(PuntoTot).SpoX = .SpoX
            Punto(PuntoTot).SpoY = .SpoY
            Punto(PuntoTot).SpoZ = .SpoZ
            PuntoTot = PuntoTot + 1
            .SpoX = 0
            .SpoY = 0
            .SpoZ = 0
        End With
    End Sub

    ''' <summary>
    ''' Appends one record of the associated job. The Configura block around it reads nothing, so
    ''' every value comes from the parameters.
    ''' </summary>
    Public Sub AggiungiArchivioAssociato(Nome As String, X1 As Double, Y1 As Double, z1 As Double, X2 As Double, Y2 As Double, Z2 As Double, Descrizione As String, Entita As Integer, Layer As Integer)
        With Configura
            ' Grows by 1000 slots whenever fewer than 100 spare slots remain. Because the initial
            ' UBound is 10, the very first call (0 > -90) already grows the array to UBound 1010.
            If ARCHIVIOASSOCIATOTOT > UBound(ARCHIVIOASSOCIATO) - 100 Then
                ReDim Preserve ARCHIVIOASSOCIATO(UBound(ARCHIVIOASSOCIATO) + 1000)
            End If
            ARCHIVIOASSOCIATO(ARCHIVIOASSOCIATOTOT).Entita = Entita
            ARCHIVIOASSOCIATO(ARCHIVIOASSOCIATOTOT).Nome = Nome
            ARCHIVIOASSOCIATO(ARCHIVIOASSOCIATOTOT).X1 = X1
            ARCHIVIOASSOCIATO(ARCHIVIOASSOCIATOTOT).Y1 = Y1
            ARCHIVIOASSOCIATO(ARCHIVIOASSOCIATOTOT).Z1 = z1
            ARCHIVIOASSOCIATO(ARCHIVIOASSOCIATOTOT).X2 = X2
            ARCHIVIOASSOCIATO(ARCHIVIOASSOCIATOTOT).Y2 = Y2
            ARCHIVIOASSOCIATO(ARCHIVIOASSOCIATOTOT).Z2 = Z2
            ARCHIVIOASSOCIATO(ARCHIVIOASSOCIATOTOT).Descrizione = Descrizione
            ARCHIVIOASSOCIATO(ARCHIVIOASSOCIATOTOT).Layer = Layer
            ARCHIVIOASSOCIATOTOT = ARCHIVIOASSOCIATOTOT + 1
        End With
    End Sub

    ''' <summary>
    ''' The style comes from the parameters, but the layer name comes from Configura.NomeLayer,
    ''' which is not reset. All following lines therefore land on the same layer until the caller
    ''' changes it.
    ''' </summary>
    Public Sub AggiungiLinea(X1 As Double, Y1 As Double, z1 As Double,
                             X2 As Double, Y2 As Double, Z2 As Double, Descrizione As String, Colore As String, Tratteggio As Integer, Spessore As Single)
        With Configura
            If LineaTot > UBound(Linea) - 100 Then
                ReDim Preserve Linea(UBound(Linea) + 1000)
            End If
            Linea(LineaTot).Entita = 2
            Linea(LineaTot).X1 = X1
            Linea(LineaTot).Y1 = Y1
            Linea(LineaTot).Z1 = z1
            Linea(LineaTot).X2 = X2
            Linea(LineaTot).Y2 = Y2
            Linea(LineaTot).Z2 = Z2
            Linea(LineaTot).Descrizione = Descrizione
            Linea(LineaTot).Colore = Colore
            Linea(LineaTot).Tratteggio = Tratteggio
            Linea(LineaTot).Spessore = Spessore
            Linea(LineaTot).Selezionato = 0
            Linea(LineaTot).Eliminato = 0
            ' The frozen and locked defaults apply to this single line: both are set back to 0
            ' right after being copied.
            Linea(LineaTot).Congelato = .CongelatoDefault
            Linea(LineaTot).Bloccato = .BloccatoDefault
            .BloccatoDefault = 0
            Linea(LineaTot).NomeLayer = .NomeLayer
            .CongelatoDefault = 0
            LineaTot = LineaTot + 1
        End With
    End Sub
    ''' <summary>
    ''' Unlike AggiungiLinea, a new outline always starts unlocked, visible and not deleted,
    ''' whatever Configura's defaults say.
    ''' </summary>
    Public Sub AggiungiSette(SETTE As String, Descrizione As String, ColoreCatastale As String, Figlia As String, Madre As String, Area As String)
        With Configura
            ' Grows by 100 slots whenever fewer than 10 spare slots remain.
            If SetteTot > UBound(ContornoSette) - 10 Then
                ReDim Preserve ContornoSette(UBound(ContornoSette) + 100)
            End If
            ' A missing or negative text height is replaced by 10 in Configura itself, so later
            ' entities also get that height.
            If .HFontDefault <= 0 Then .HFontDefault = 10
            ContornoSette(SetteTot).Entita = 7
            ContornoSette(SetteTot).SETTE = SETTE
            ContornoSette(SetteTot).Descrizione = Descrizione
            ContornoSette(SetteTot).ColoreCatastale = ColoreCatastale
            ContornoSette(SetteTot).Layer = .LayerDefault
            ContornoSette(SetteTot).Bloccato = 0
            ContornoSette(SetteTot).Eliminato = 0
            ContornoSette(SetteTot).Congelato = 0
            ContornoSette(SetteTot).Colore = .ColoreDefault
            ContornoSette(SetteTot).Tratteggio = .TratteggioDefault
            ContornoSette(SetteTot).Spessore = .SpessoreDefault
            ContornoSette(SetteTot).Font = .FontDefault
            ContornoSette(SetteTot).HFont = .HFontDefault
            ContornoSette(SetteTot).Figlia = Figlia
            ContornoSette(SetteTot).Madre = Madre
            ContornoSette(SetteTot).Area = Area
            ContornoSette(SetteTot).Ingombrox1 = .IngombroX1
            ContornoSette(SetteTot).IngombroY1 = .IngombroY1
            ContornoSette(SetteTot).Ingombrox2 = .IngombroX2
            ContornoSette(SetteTot).IngombroY2 = .IngombroY2
            ContornoSette(SetteTot).NomeLayer = .NomeLayer
            SetteTot = SetteTot + 1
        End With
    End Sub

    ''' <summary>
    ''' Only the source text is a parameter. Description, style, flags, bounding box and layer all
    ''' come from Configura.
    ''' </summary>
    Public Sub AggiungiPolilinea(SETTE As String)
        If PolilineaTot > UBound(Polilinea) - 100 Then
            ReDim Preserve Polilinea(UBound(Polilinea) + 1000)
        End If
        With Configura
            Polilinea(PolilineaTot).Entita = 70
            Polilinea(PolilineaTot).SETTE = SETTE
            Polilinea(PolilineaTot).Descrizione = .DescrizioneDefault
            Polilinea(PolilineaTot).Layer = .LayerDefault
            Polilinea(PolilineaTot).Colore = .ColoreDefault
            Polilinea(PolilineaTot).Tratteggio = .TratteggioDefault
            Polilinea(PolilineaTot).Spessore = .SpessoreDefault
            Polilinea(PolilineaTot).Font = .FontDefault
            Polilinea(PolilineaTot).HFont = .HFontDefault
            Polilinea(PolilineaTot).Bloccato = .BloccatoDefault
            Polilinea(PolilineaTot).Eliminato = 0
            Polilinea(PolilineaTot).Congelato = CType(.CongelatoDefault, Integer)
            Polilinea(PolilineaTot).Ingombrox1 = .IngombroX1
            Polilinea(PolilineaTot).IngombroY1 = .IngombroY1
            Polilinea(PolilineaTot).Ingombrox2 = .IngombroX2
            Polilinea(PolilineaTot).IngombroY2 = .IngombroY2
            Polilinea(PolilineaTot).NomeLayer = .NomeLayer
        End With
        PolilineaTot = PolilineaTot + 1
        ' Ridisegna.RigeneraPolilinee runs after the counter is increased, so the new entry is
        ' already included in PolilineaTot when that call is made.
        Ridisegna.RigeneraPolilinee()
    End Sub

    ''' <summary>
    ''' Takes no parameters: the whole record is copied from Configura, so the caller sets
    ''' Configura's fields before calling.
    ''' </summary>
    Public Sub AggiungiProposta()
        If PropostaTot > UBound(Proposta) - 100 Then
            ReDim Preserve Proposta(UBound(Proposta) + 1000)
        End If
        With Configura
            Proposta(PropostaTot).Nome = .Nome
            Proposta(PropostaTot).Descrizione = .DescrizioneDefault
            Proposta(PropostaTot).Entita = .Entita
            Proposta(PropostaTot).X1 = .X1
            Proposta(PropostaTot).Y1 = .Y1
            Proposta(PropostaTot).X2 = .X2
            Proposta(PropostaTot).Y2 = .Y2
            Proposta(PropostaTot).ColoreCatastale = .ColoreCatastale
            Proposta(PropostaTot).Spessore = .SpessoreDefault
            Proposta(PropostaTot).Tratteggio = .TratteggioDefault
            Proposta(PropostaTot).Descrizione = .DescrizioneDefault
            Proposta(PropostaTot).Font = .FontDefault
            Proposta(PropostaTot).HFont = .HFontDefault
        End With
        PropostaTot = PropostaTot + 1
    End Sub

    ''' <summary>
    ''' Appends one vertex to the outline being traced, then rebuilds the MostraContorno list from
    ''' scratch. The list shows one "name X Y" line per vertex, followed by the area once there are
    ''' at least two vertices.
    ''' </summary>
    Public Sub AggiungiContorno(Nome As String, X1 As Double, Y1 As Double, z1 As Double, Descrizione As String)
        If ContornoTot > UBound(Contorno) - 10 Then
            ReDim Preserve Contorno(UBound(Contorno) + 100)
        End If
        Contorno(ContornoTot).Nome = Nome
        Contorno(ContornoTot).X1 = X1
        Contorno(ContornoTot).Y1 = Y1
        Contorno(ContornoTot).Z1 = z1
        Contorno(ContornoTot).Descrizione = Descrizione
        ContornoTot = ContornoTot + 1
        Dim I As Long
        Dim RigaContorno As String
        MostraContorno.ListBox1.Items.Clear()
        For I = 0 To ContornoTot - 1
            ' Format follows the current culture, so the Replace call turns a decimal comma into a
            ' dot. For example, X 1234.5 is formatted as "1234,500" under an Italian locale and
            ' shown as "1234.500".
            RigaContorno = Contorno(I).Nome & " " & Format(Contorno(I).X1, "##########0.000") & " " & Format(Contorno(I).Y1, "#########0.000")
            MostraContorno.ListBox1.Items.Add(Replace(RigaContorno, ",", "."))
        Next
        ' With a single vertex no area is computed. Otherwise the value shown is whatever
        ' Configura.Superficie holds after CalcoloAreaContorno returns, and TextBox4 shows it
        ' rounded to whole units.
        If ContornoTot > 1 Then
            CalcoloAreaContorno()
            MostraContorno.ListBox1.Items.Add("Area = " & Replace(Format(Configura.Superficie, "#########0.000"), ",", "."))
            MostraContorno.TextBox4.Text = Format(Configura.Superficie, "#########0")
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Saves the current job. A job that has no name, lives under the temporary LAVORI folder, or
    ''' is named NUOVO is first given a file name through CaricaNomeDelFile. Saving stops if
    ''' Pregeo.ContinuaSiNo comes back as -1.
    ''' </summary>
    Public Sub SalvaDisegno()
        ' UCase is applied to the name, so the folder check and the NUOVO check match in any
        ' letter case. Or evaluates every operand even when an earlier one is already true.
        If NomeLavoro = "" Or InStr(UCase(NomeLavoro), "\TEMPGEOCAD\LAVORI\") > 0 Or UCase(System.IO.Path.GetFileNameWithoutExtension(NomeLavoro)) = "NUOVO" Then
            CaricaNomeDelFile()
            If Pregeo.ContinuaSiNo = -1 Then Exit Sub
        End If
        With Configura
            ' When there is no work folder yet, NumeroUnico runs first and the folder name is then
            ' built from Configura.NumeroUnico under TempGeoCad\LAVORI.
            If .CartellaLavoro = "" Then
                NumeroUnico()
                .CartellaLavoro = JalraTro.CartellaJalraTro & "\TempGeoCad\LAVORI\" & .NumeroUnico
            End If
            ' CreateDirectory does nothing when the folder already exists, so this line is safe to
            ' repeat on every save.
            Directory.CreateDirectory(.CartellaLavoro)
        End With
        undo.DP_SALVAUNDO()
        ComprimiCartella()
        AggiungiRiapri()
        undo.DP_SalvaGeoTGC()
        SalvaUltimoLavoro()
        Pregeo.ContinuaSiNo = 0
    End Sub
    ''' <summary>
    ''' Reads the attached job's points (entity 10) and lines (entity 20) from the *_ASSOCIATI
    ''' copies in the work folder, in the field order of PUNTI.TXT and LINEE.TXT, into
    ''' ARCHIVIOASSOCIATO, which RigeneraAssociato draws.
    ''' </summary>
    Public Sub CaricaDisegnoAssociato()
        Dim Split_Rig, Splittata
        ' Resetting the counter replaces whatever was loaded before. Old records beyond the
        ' counter stay in memory but are no longer counted.
        ARCHIVIOASSOCIATOTOT = 0
        With Configura
            If File.Exists(.CartellaLavoro & "\PUNTI_ASSOCIATI.TXT") Then
                Split_Rig = Split(My.Computer.FileSystem.ReadAllText(.CartellaLavoro & "\PUNTI_ASSOCIATI.TXT"), vbCrLf)
                ' The loop stops before the last piece after splitting on vbCrLf. A file ending in
                ' CRLF loses only the empty tail, but a last line without a line ending is not
                ' read.
                For I = 0 To UBound(Split_Rig) - 1
                    ' The eight extra commas make indexes 0 to 8 always exist. Short rows
                    ' therefore give empty fields, which Val turns into 0 and Trim into "". For
                    ' example, "P1,10,20" gives an empty description and layer 0.
                    Splittata = Split(Split_Rig(I) & ",,,,,,,,", ",")
                    AggiungiArchivioAssociato(Trim(Splittata(0)), Val(Splittata(1)), Val(Splittata(2)), Val(Splittata(3)), 0, 0, 0, Trim(Splittata(4)), 10, Val(Splittata(7)))
                Next I
            End If
            If File.Exists(.CartellaLavoro & "\LINEE_ASSOCIATE.TXT") Then
                Split_Rig = Split(My.Computer.FileSystem.ReadAllText(.CartellaLavoro & "\LINEE_ASSOCIATE.TXT"), vbCrLf)
                For I = 0 To UBound(Split_Rig) - 1
                    ' Line rows read coordinates from fields 0 to 5, the description from field 6
                    ' and the layer from field 7, and are stored with an empty name.
                    Splittata = Split(Split_Rig(I) & ",,,,,,,,", ",")
                    AggiungiArchivioAssociato("", Val(Splittata(0)), Val(Splittata(1)), Val(Splittata(2)), Val(Splittata(3)), Val(Splittata(4)), Val(Splittata(5)), Trim(Splittata(6)), 20, Val(Splittata(7)))
                Next I
            End If
        End With
    End Sub
    ''' <summary>
    ''' Keeps Riapri.TXT as a most-recent-first list without duplicates: the current job is taken
    ''' out of the list and written back at the top. For example, with "B", "A" and A being saved,
    ''' the result is "A", "B". Dir returns "" when the file is missing, so the list then starts
    ''' empty.
    ''' </summary>
    Public Sub AggiungiRiapri()
        Dim TTT As String = ""
        If Dir(JalraTro.CartellaJalraTro & "\RenlaTia\Riapri.TXT") <> "" Then
            TTT = My.Computer.FileSystem.ReadAllText(JalraTro.CartellaJalraTro & "\RenlaTia\Riapri.TXT")
        End If
        ' The removal below matches an earlier entry regardless of case.
        TTT = Replace(TTT, NomeLavoro & vbCrLf, "", 1, -1, CompareMethod.Text)
        ' Only entries followed by vbCrLf are removed above, and the new entry is always written
        ' with one, so the list format stays consistent.
        TTT = NomeLavoro & vbCrLf & TTT
        My.Computer.FileSystem.WriteAllText(JalraTro.CartellaJalraTro & "\RenlaTia\Riapri.TXT", TTT, False, System.Text.Encoding.ASCII)
    End Sub
    ''' <summary>
    ''' When UltiMoSINO is 1, the job name is written for the next start. Any other value deletes
    ''' the file, so no last job is remembered.
    ''' </summary>
    Public Sub SalvaUltimoLavoro()
        If Configura.UltiMoSINO = 1 Then
            My.Computer.FileSystem.WriteAllText(JalraTro.CartellaJalraTro & "\RenlaTia\UltimoLavoro.TXT", NomeLavoro, False, System.Text.Encoding.ASCII)
        Else
            If File.Exists(JalraTro.CartellaJalraTro & "\RenlaTia\UltimoLavoro.TXT") Then Kill(JalraTro.CartellaJalraTro & "\RenlaTia\UltimoLavoro.TXT")
        End If
    End Sub
    ''' <summary>
    ''' Marks as deleted, through the Eliminato flag, each line on layer "Triangola_PF" that is
    ''' neither frozen nor locked. The records stay in the array and LineaTot does not change.
    ''' RigeneraTutto then redraws everything.
    ''' </summary>
    Public Sub Elimina_Triangolo_Fiduciale()
        Dim A As Integer
        For A = 0 To LineaTot - 1
            If Linea(A).NomeLayer = "Triangola_PF" And Linea(A).Congelato = 0 And Linea(A).Bloccato = 0 Then
                Linea(A).Eliminato = 1
            End If
        Next
        Rigenerazione.RigeneraTutto()
    End Sub
    ''' <summary>
    ''' Turns each non-empty row of LibrettoSplit.RigheLProposta into an outline entry, with the
    ''' whole row (pipes turned into commas) as its text.
    ''' </summary>
    Public Sub ImportaTratteggiateProposta()
        Dim LI As Integer
        Dim splitString As String
        Dim AllineaSplit As Object
        Dim KGGYT As String
        KGGYT = ""
        With Configura
            AllineaSplit = Split(LibrettoSplit.RigheLProposta, vbCrLf)
            For LI = 0 To UBound(AllineaSplit) - 1
                If AllineaSplit(LI) <> "" Then
                    splitString = Replace(AllineaSplit(LI), "|", ",")
                    Dim splitSplitString As Object
                    splitSplitString = Split(splitString, ",")
                    ' The cadastral colour is the second-to-last field. For example, "a|b|RED|"
                    ' becomes "a,b,RED," and splits into four fields with UBound 3, so field 2,
                    ' "RED", is taken. The layer then becomes "PROPOSTA_RED".
                    .ColoreCatastale = splitSplitString(UBound(splitSplitString) - 1)
                    .NomeLayer = "PROPOSTA_" & .ColoreCatastale
                    ' Parent, child, area and description are cleared so that values from an
                    ' earlier row are not carried into this one.
                    .Figlia = ""
                    .Madre = ""
                    .Area = ""
                    .DescrizioneDefault = ""
                    AggiungiSette(splitString, .DescrizioneDefault, .ColoreCatastale, .Figlia, .Madre, .Area)
                End If
            Next
        End With
    End Sub
    ''' <summary>
    ''' Turns each row of LibrettoSplit.Righe7Proposta into an outline entry. The first
    ''' pipe-separated field becomes the text, and the three fields before the final piece become
    ''' child, parent and area.
    ''' </summary>
    Sub Importa7Proposta()
        Dim LI As Integer
        Dim AllineaSplit As Object
        Dim SLF As Object
        Dim KGGYT As String
        Dim STZ As String
        AllineaSplit = Split(LibrettoSplit.Righe7Proposta, vbCrLf)
        With Configura
            For LI = 0 To UBound(AllineaSplit) - 1
                SLF = Split(AllineaSplit(LI), "|")
                STZ = SLF(0)
                .Figlia = SLF(UBound(SLF) - 3)
                .Madre = SLF(UBound(SLF) - 2)
                .Area = SLF(UBound(SLF) - 1)
                ' A child name containing "+" selects the building layer with thickness 3, and any
                ' other name selects the parcel layer with thickness 2. SpessoreDefault keeps this
                ' value after the loop ends.
                If InStr(.Figlia, "+") > 0 Then
                    .SpessoreDefault = 3
                    .NomeLayer = "PROPOSTA_FABBRICATO"
                Else
                    .SpessoreDefault = 2
                    .NomeLayer = "PROPOSTA_PARTICELLA"
                End If
                .DescrizioneDefault = ""
                ' ColoreCatastale is not set in this routine, so every entry gets whatever value
                ' Configura already holds.
                AggiungiSette(STZ, .DescrizioneDefault, .ColoreCatastale, .Figlia, .Madre, .Area)
                STZ = ""
            Next
        End With
    End Sub
    ''' <summary>
    ''' Each call unpacks into a new work folder named from NumeroUnico. If the archive is missing,
    ''' the folder stays empty. ZipFile.ExtractToDirectory throws when a file it extracts already
    ''' exists, so extracting into a new folder avoids clashes. FileName.TXT records which job the
    ''' folder belongs to.
    ''' </summary>
    Public Sub EsplodiCartella(UnzipIn As String)
        NumeroUnico()
        With Configura
            .CartellaLavoro = JalraTro.CartellaJalraTro & "\TempGeoCAD\LAVORI\" & .NumeroUnico
            Directory.CreateDirectory(.CartellaLavoro)
            If File.Exists(UnzipIn) Then
                System.IO.Compression.ZipFile.ExtractToDirectory(UnzipIn, .CartellaLavoro)
            End If
            My.Computer.FileSystem.WriteAllText(.CartellaLavoro & "\FileName.TXT", NomeLavoro, False, System.Text.Encoding.ASCII)
        End With
    End Sub
    ''' <summary>
    ''' ZipFile.CreateFromDirectory throws if the target file exists, so an existing archive is
    ''' first copied to the same path with the TGK extension and then deleted. For example, job.TGC
    ''' is kept as job.TGK before the new job.TGC is written.
    ''' </summary>
    Public Sub ComprimiCartella()
        If File.Exists(NomeLavoro) Then
            Dim NEW_FileRemoto As String
            NEW_FileRemoto = Path.ChangeExtension(NomeLavoro, "TGK")
            If File.Exists(NomeLavoro) Then
                FileCopy(NomeLavoro, NEW_FileRemoto)
                File.Delete(NomeLavoro)
            End If
        End If
        System.IO.Compression.ZipFile.CreateFromDirectory(Configura.CartellaLavoro, NomeLavoro)
    End Sub
    ''' <summary>
    ''' Reads the binary point file that sits next to FileRemoto with the LLL extension, one
    ''' 256-byte record per point, and adds each record through AggiungiPunto.
    ''' </summary>
    Public Sub CaricaPuntiDP2000()
        With Configura
            If File.Exists(Path.ChangeExtension(FileRemoto, "LLL")) Then
                Dim f As Integer = FreeFile()
                FileOpen(f, Path.ChangeExtension(FileRemoto, "LLL"), OpenMode.Binary, OpenAccess.Read)
                Dim sizer As Long = LOF(f)
                Dim leng As Integer = 256
                ' The record count is the file length divided by the record length, so 768 bytes
                ' give 3 records.
                Dim pgr As Integer = sizer / leng
                For I = 0 To pgr - 1
                    FileGet(f, PuntoDP2000, I * leng + 1)
                    .Nome = PuntoDP2000.NomeP
                    .X1 = PuntoDP2000.EstP
                    .Y1 = PuntoDP2000.NordP
                    .Z1 = PuntoDP2000.QuotaP
                    .DescrizioneDefault = PuntoDP2000.DescrizioneP
                    .BloccatoDefault = 0
                    ' ColoreDaNumeroColoreDioptra returns its result in the shared
                    ' Configura.Colore, so each result is copied into its specific default before
                    ' the next lookup overwrites it.
                    ColoreDioptra = PuntoDP2000.ColNomi
                    ColoreDaNumeroColoreDioptra()
                    .ColoreNomeDefault = .Colore
                    ColoreDioptra = PuntoDP2000.ColQuote
                    ColoreDaNumeroColoreDioptra()
                    .ColoreQuotaDefault = .Colore
                    ColoreDioptra = PuntoDP2000.ColDescrizioni
                    ColoreDaNumeroColoreDioptra()
                    .ColoreDescrizioneDefault = .Colore
                    .FontDefault = PuntoDP2000.CarattereP
                    .SpoX = PuntoDP2000.SpostaX
                    .SpoY = PuntoDP2000.SpostaY
                    .SpoZ = PuntoDP2000.SpostaZ
                    ' The record's layer goes only into Configura.NomeLayer, because AggiungiPunto
                    ' is given "DP2000" as its layer name. The value left in Configura.NomeLayer
                    ' is later used by AggiungiLinea. Name and description keep the fixed-length
                    ' padding they had in the record.
                    .NomeLayer = PuntoDP2000.Piano
                    If Trim(.NomeLayer) = "" Then .NomeLayer = "0"
                    AggiungiPunto(.Nome, .X1, .Y1, .Z1, .DescrizioneDefault, "DP2000")
                Next I
                FileClose(f)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Turns the numeric colour code in ColoreDioptra into a colour name in Configura.Colore. Codes
    ''' 0 and 250 both give "Black", 1 to 15 give the names listed, and any other code falls back to
    ''' Configura.ColoreDefault.
    ''' </summary>
    Public Sub ColoreDaNumeroColoreDioptra()
        With Configura
            Select Case ColoreDioptra
                Case 0, 250
                    .Colore = "Black"
                Case 1
                    .Colore = "Blue"
                Case 2
                    .Colore = "Green"
                Case 3
                    .Colore = "Ciano"
                Case 4
                    .Colore = "Red"
                Case 5
                    .Colore = "Magenta"
                Case 6
                    .Colore = "Yellow"
                Case 7
                    .Colore = "White"
                Case 8
                    .Colore = "Grigio"
                Case 9
                    .Colore = "LightBlue"
                Case 10
                    .Colore = "LightGreen"
                Case 11
                    .Colore = "LightCyan"
                Case 12
                    .Colore = "DarkRed"
                Case 13
                    .Colore = "LightMagenta"
                Case 14
                    .Colore = "LightYellow"
                Case 15
                    .Colore = "BrightWhite"
                Case Else
                    .Colore = .ColoreDefault
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Reads the binary line file with the LIN extension, one 128-byte record per line, at 1-based
    ''' positions I*128+1, and adds each record through AggiungiLinea with an empty description.
    ''' </summary>
    Public Sub CaricaLineeDP2000()
        Dim FileLine As String = Path.ChangeExtension(FileRemoto, "LIN")
        With Configura
            If File.Exists(FileLine) Then
                Dim F As Integer = FreeFile()
                FileOpen(F, FileLine, OpenMode.Binary, OpenAccess.Read)
                Dim sizer As Long = LOF(F)
                Dim leng As Integer = 128
                Dim pgr As Integer = sizer / leng
                For I = 0 To pgr - 1
                    FileGet(F, LineaDP2000, I * leng + 1)
                    .X1 = LineaDP2000.XL1
                    .Y1 = LineaDP2000.YL1
                    .Z1 = LineaDP2000.ZL1
                    .X2 = LineaDP2000.XL2
                    .Y2 = LineaDP2000.YL2
                    .Z2 = LineaDP2000.ZL2
                    .BloccatoDefault = 0
                    ' Here the record's layer does reach the line, because AggiungiLinea takes the
                    ' layer from Configura.NomeLayer. A blank layer is stored as "0".
                    .NomeLayer = LineaDP2000.Piano
                    If Trim(.NomeLayer) = "" Then .NomeLayer = "0"
                    .TratteggioDefault = LineaDP2000.Tratteggio
                    ' Every imported line gets thickness 1. Only the dash pattern and the colour
                    ' come from the record.
                    .SpessoreDefault = 1
                    ColoreDioptra = LineaDP2000.Colore
                    ColoreDaNumeroColoreDioptra()
                    ' CongelatoDefault is not set in this loop. AggiungiLinea resets it to 0 after
                    ' each line, so only the first imported line can pick up an earlier frozen
                    ' value.
                    .ColoreLineaDefault = .Colore
                    AggiungiLinea(.X1, .Y1, .Z1, .X2, .Y2, .Z2, "", .ColoreLineaDefault, .TratteggioDefault, .SpessoreDefault)
                Next I
                FileClose(F)
            End If
        End With
    End Sub
End Module
