' Commands that work on the drawing's shared state: they check points for duplicate names or
' near-coincident positions, pick the entity or points nearest the cursor, turn the opaque black
' pixels of a PNG into points, import raster maps and associated extracts into the job folder, and
' reset everything to defaults. All of them read and write the module-level arrays Punto/PuntoTot
' and Rigenera/RigeneraTot together with the Configura settings object. Text reports leave through
' Configura.VariabileCondivisa plus Configura.nomeFileCondiviso followed by EsportaInfo.
' OsnapPixel must run before EliminaPixel or BaricentroPixel, because those two only read the
' Pix/IPix list it fills.
Imports System.Math
Imports System.IO
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic.FileIO
Imports System.Drawing.Bitmap
Imports System.Text
Imports System.IO.Compression

Partial Module Comandi

    ''' <summary>
    ''' Collects the names of points that are neither deleted nor frozen, sorts them, and reports
    ''' each pair of equal neighbours; a name used three times produces two report lines (items 0-1
    ''' and 1-2).
    ''' </summary>
    Public Sub PuntiDoppi()
        Dim ElencoPuntiDoppi As List(Of String)
        Dim i As Long, ElePun As String
        Dim Testo As String
        Testo = ""
        ElencoPuntiDoppi = New List(Of String)
        For i = 0 To PuntoTot - 1
            If Punto(i).Eliminato = 0 And Punto(i).Congelato = 0 Then
                ElencoPuntiDoppi.Add(Punto(i).Nome)
            End If
        Next
        ElencoPuntiDoppi.Sort()
        ' Stops at Count-2 so that i+1 stays in range; with zero or one name the loop body never
        ' runs and the "none found" message is shown.
        For i = 0 To ElencoPuntiDoppi.Count - 2
            If ElencoPuntiDoppi(i) = ElencoPuntiDoppi(i + 1) Then
                Testo = Testo & ElencoPuntiDoppi(i) & vbTab & ElencoPuntiDoppi(i + 1) & vbCrLf
            End If
        Next
        If Testo <> "" Then
            Configura.VariabileCondivisa = Testo
            Configura.nomeFileCondiviso = CartellaJalraTro & "\TEMP\Punti_Doppi.txt"
            EsportaInfo()
        Else
            MsgBox("Nessun Punto Doppio trovato!")
        End If

    End Sub
    ''' <summary>
    ''' Compares every unordered pair of active points once (j starts at i+1), so the cost grows
    ''' with the square of PuntoTot; any pair closer than the typed distance is listed with its
    ''' planar distance, and Z is ignored.
    ''' </summary>
    Public Sub PuntiCoincidenti()
        Dim i As Long, j As Long, ElePun As String
        Dim Testo As String
        Dim Vicinanza, Distanza As Double

        Testo = ""
        ElePun = InputBox("Distanza per coincidenza:", "Ricerca Punti Coincidenti", "")
        If ElePun = "" Then Exit Sub

        ' Val reads only a leading number, so text such as "abc" gives 0; a distance is never
        ' below 0, so such input reports nothing found.
        Vicinanza = Val(ElePun)
        For i = 0 To PuntoTot - 2
            If Punto(i).Eliminato = 0 And Punto(i).Congelato = 0 Then
                For j = i + 1 To PuntoTot - 1
                    If Punto(j).Eliminato = 0 And Punto(j).Congelato = 0 Then
                        Configura.D = Sqrt((Punto(i).X1 - Punto(j).X1) ^ 2 + (Punto(i).Y1 - Punto(j).Y1) ^ 2)
                        If Configura.D < Vicinanza Then
                            ' Example: A(0,0) and B(3,4) give D = 5, and with a threshold of 6 the
                            ' line "A-B = 5.000" is written; Replace turns a locale decimal comma
                            ' into a dot.
                            Testo = Testo & Punto(i).Nome & "-" & Punto(j).Nome & " = " & Replace(Format(Configura.D, "###########0.000"), ",", ".") & vbCrLf
                        End If
                    End If
                Next
            End If
        Next
        With Configura
            If Testo <> "" Then
                .VariabileCondivisa = Testo
                .nomeFileCondiviso = CartellaJalraTro & "\TEMP\Punti_Coincidenti.txt"
                EsportaInfo()
            Else
                MsgBox("Nessun Punto Coincidente trovato!")
            End If
        End With

    End Sub
    Public Sub ElencaPunti()
        ElencoPunti.ShowDialog()
    End Sub

    ''' <summary>
    ''' Callers read ContinuaSiNo afterwards: it stays -1 when the dialog is cancelled and becomes 1
    ''' only when a name was accepted, and only then is NomeLavoro replaced.
    ''' </summary>
    Public Sub CaricaNomeDelFile()

        Dim SaveFileDialog1 As New SaveFileDialog()
        Dim nomeNuovo As String, nomeVolantino As String
        Dim DirectoriaIn As String

        ContinuaSiNo = -1
        With SaveFileDialog1
            .Title = "Indica il Nome del file da Salvare"
            .Filter = "PellaRix file (*.TGC)|*.TGC"
            ' A job under any LAVORI folder is rebased into the LAVORI folder of CartellaJalraTro,
            ' keeping only its file name.
            If InStr(UCase(NomeLavoro), "\LAVORI\") > 0 Then
                DirectoriaIn = Path.GetFileName(NomeLavoro)
                NomeLavoro = CartellaJalraTro & "\LAVORI\" & DirectoriaIn
            End If
            .FileName = Path.GetFileName(NomeLavoro)
            .CreatePrompt = True
            If (.ShowDialog() = DialogResult.OK) Then
                NomeLavoro = .FileName
                ContinuaSiNo = 1
            End If

        End With

    End Sub

    Public Sub Configurazione()

    End Sub
    ''' <summary>
    ''' Scans the active, unblocked points for the one nearest (X,Y) in plan and adds a new point
    ''' with the current default name, description and layer only when that nearest point is more
    ''' than 0.001 away, so repeated clicks on an existing point add nothing.
    ''' </summary>
    Public Sub AggiungiEstremoLinea(ByVal X As Double, ByVal Y As Double, ByVal Z As Double)
        Dim i As Integer, DistanzaPunto As Double, Distanza As Double, Pni As Long
        ' The large start value means that with no eligible points the distance stays above 0.001
        ' and a point is always added.
        Distanza = 50000000
        Pni = -1
        With Configura
            For i = 0 To PuntoTot - 1
                If Punto(i).Eliminato = 0 And Punto(i).Congelato = 0 And Punto(i).Bloccato = 0 Then
                    DistanzaPunto = Sqrt((Punto(i).X1 - X) ^ 2 + (Punto(i).Y1 - Y) ^ 2)
                    If DistanzaPunto <= Distanza Then
                        Pni = i
                        Distanza = DistanzaPunto
                    End If
                End If
            Next
            If Distanza > 0.001 Then
                AggiungiPunto(.NuovoNomePunto, X, Y, Z, Configura.DescrizioneDefault, Configura.NomeLayerDefault)
                IncrementaNuovoNome()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Toggles between 0 and 1, then saves with DP_SalvaGeoTGC and redraws, so the new mode is
    ''' stored before the screen reflects it.
    ''' </summary>
    Public Sub OrtoSiNo()
        With Configura
            If .OrtoSiNo = 1 Then
                .OrtoSiNo = 0
            Else
                .OrtoSiNo = 1
            End If
        End With
        DP_SalvaGeoTGC()
        Ridisegna2()
    End Sub

    ''' <summary>
    ''' Sets the entity counters to zero rather than freeing the arrays, so later code has to trust
    ''' the *Tot counts and not the array sizes.
    ''' </summary>
    Public Sub AzzeraTutto()
        Configura.NumeroUndo = 0
        PuntoTot = 0
        RigeneraTot = 0
        LineaTot = 0
        PolilineaTot = 0
        SetteTot = 0
        LineaEstrattoTot = 0
        PuntoEstrattoTot = 0
        ARCHIVIOASSOCIATOTOT = 0
        Comando_Disegno = 0
        LibrettoSplit.Libretto = ""
        RasterTot = 0
        Mappe_TXT = ""
        AzzeraEstratto()
        With Configura
            .UnisciConPuntoPrecedente = 1
            .IngombroDisegno = 1
            .ContornoMappa = 1
            .AggiungiPuntoEstremoLinea = 1
            .UltiMoSINO = 1
            .HSDefault = 1.5
            .HPDefault = 2
            .LayerDefault = 0
            .FattoreDiZoom = 2
            .NuovoNomePunto = 100
            .Incrementa = 1
            .DescrizioneDefault = "sf"
            .OrtoSiNo = 0
            .PuntiEstrattoSiNo = 0
            .MappaSiNo = 0
            .EstrattoSiNo = 0
            .MisurateSiNo = 0
            .PropostaSiNo = 0
            .AntiAliasing = 0
            .MostraNomeProposta = 0
            .VisualizzaInfo = 1
            .AreaParticelleSiNo = 0
        End With
        SnapPunto = 1
        SnapFine = 1
        SnapMedio = 1
        SnapQuadrante = 0
        SnapPerpendicolare = 0
        SnapVicino = 0
        Configura.DecimaliQuote = 3
        ' NumeroUnico has to run first because the next line builds the fresh job folder from
        ' Configura.NumeroUnico; each reset therefore gets its own folder.
        NumeroUnico()
        Configura.CartellaLavoro = CartellaJalraTro & "\TempGeoCad\LAVORI\" & Configura.NumeroUnico
        Directory.CreateDirectory(Configura.CartellaLavoro)
    End Sub

    ''' <summary>
    ''' Loads the image named in NomeDelFile, outlines it with four PIXEL points and four blue
    ''' lines, then adds one point for every opaque black pixel, with Y negated so image rows run
    ''' downward; for a 100x50 image the frame corners are (0,0), (100,0), (100,-50) and (0,-50).
    ''' </summary>
    Public Sub TrovaPixel1()
        Dim imgNotes As New Bitmap(NomeDelFile)
        Dim co As Color, Pix As String
        Dim ColorePixel As Color
        Dim x As Integer, y As Integer
        Dim MaxX As Long, MaxY As Long
        Dim j As Long
        co = Color.FromArgb(255, 0, 0, 0)
        Pix = "Color [A=255, R=0, G=0, B=0]"

        MaxX = imgNotes.Width - 1
        MaxY = imgNotes.Height - 1
        LimiteMappaPixelx1 = 0
        LimiteMappaPixelY1 = 0
        LimiteMappaPixelx2 = imgNotes.Width
        LimiteMappaPixelY2 = imgNotes.Height * -1
        AggiungiPunto("", LimiteMappaPixelx1, LimiteMappaPixelY1, 0, "", "PIXEL")
        AggiungiPunto("", LimiteMappaPixelx2, LimiteMappaPixelY1, 0, "", "PIXEL")
        AggiungiPunto("", LimiteMappaPixelx2, LimiteMappaPixelY2, 0, "", "PIXEL")
        AggiungiPunto("", LimiteMappaPixelx1, LimiteMappaPixelY2, 0, "", "PIXEL")

        With Configura
            AggiungiLinea(LimiteMappaPixelx1, LimiteMappaPixelY1, 0, LimiteMappaPixelx2, LimiteMappaPixelY1, 0, "PX", "Blue", .TratteggioDefault, .SpessoreDefault)
            AggiungiLinea(LimiteMappaPixelx2, LimiteMappaPixelY1, 0, LimiteMappaPixelx2, LimiteMappaPixelY2, 0, "PX", "Blue", .TratteggioDefault, .SpessoreDefault)
            AggiungiLinea(LimiteMappaPixelx1, LimiteMappaPixelY2, 0, LimiteMappaPixelx2, LimiteMappaPixelY2, 0, "PX", "Blue", .TratteggioDefault, .SpessoreDefault)
            AggiungiLinea(LimiteMappaPixelx1, LimiteMappaPixelY1, 0, LimiteMappaPixelx1, LimiteMappaPixelY2, 0, "PX", "Blue", .TratteggioDefault, .SpessoreDefault)
        End With

        ' Reads the image pixel by pixel through GetPixel, so the time taken grows with the image
        ' area.
        For x = 0 To MaxX

            For y = 0 To MaxY
                ' The match needs an exact ARGB value of 255,0,0,0: near-black or partly
                ' transparent pixels are skipped.
                ColorePixel = imgNotes.GetPixel(x, y)
                If ColorePixel = co Then AggiungiPunto("", x, -y, 0, "", "PIXEL")
            Next

        Next
        ' The bitmap is disposed before RigeneraTutto rebuilds the display list from the new
        ' points.
        imgNotes.Dispose()
        RigeneraTutto()
    End Sub

    ''' <summary>
    ''' Marks the points listed by the last OsnapPixel call as deleted (-1); the checks elsewhere in
    ''' this module use "Eliminato = 0", so these points drop out of every later search.
    ''' </summary>
    Public Sub EliminaPixel()
        Dim CiPix As Long
        For CiPix = 0 To IPix - 1
            Punto(Pix(CiPix)).Eliminato = -1
        Next
    End Sub

    ''' <summary>
    ''' Lists the active points that lie strictly inside a square of side Intorno centred on
    ''' IncrocioXX/IncrocioYY; with Intorno 2 at (10,5) it accepts X in (9,11) and Y in (4,6), and
    ''' points on the border are left out.
    ''' </summary>
    Public Sub OsnapPixel()
        Dim xmin As Double, ymin As Double, xmax As Double, ymax As Double, i As Long
        Dim MyTasto As Integer
        ' Sized to PuntoTot+1 so that it can hold every point even when all of them fall inside
        ' the window.
        ReDim Pix(0 To PuntoTot)
        IPix = 0
        With Configura
            xmin = IncrocioXX - .Intorno / 2
            ymin = IncrocioYY - .Intorno / 2
            xmax = IncrocioXX + .Intorno / 2
            ymax = IncrocioYY + .Intorno / 2
            For i = 0 To PuntoTot - 1
                If Punto(i).Eliminato = 0 And Punto(i).Congelato = 0 Then
                    If Punto(i).X1 > xmin And Punto(i).Y1 > ymin And Punto(i).X1 < xmax And Punto(i).Y1 < ymax Then
                        Pix(IPix) = i
                        IPix += 1
                    End If
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Averages the plan coordinates of the points collected by OsnapPixel and stores the result in
    ''' Configura.X/Y; IPix has to be above zero, because with no points 0/0 in Double gives NaN.
    ''' </summary>
    Public Sub BaricentroPixel()
        Dim MyBarX As Double, MyBarY As Double, i As Long
        For i = 0 To IPix - 1
            MyBarX += Punto(Pix(i)).X1
            MyBarY += Punto(Pix(i)).Y1
        Next
        Configura.X = MyBarX / IPix
        Configura.Y = MyBarY / IPix
    End Sub

    ''' <summary>
    ''' Finds the Rigenera entry that passes Ruttino's tests and has the smallest .D1 within half of
    ''' Intorno, then flags it and the Linea, ContornoSette or Polilinea entry it points to (entity
    ''' codes 2, 7 and 70) as selected.
    ''' </summary>
    Public Sub LapiuVicinaLinea()
        Dim i As Long

        With Configura
            .D4 = .Intorno / 2
            .IndiceEntita = -1
            For i = 0 To RigeneraTot - 1
                PrimoPuntoX = Rigenera(i).X1
                PrimoPuntoY = Rigenera(i).Y1
                PrimoPuntoZ = Rigenera(i).Z1
                SecondoPuntoX = Rigenera(i).X2
                SecondoPuntoY = Rigenera(i).Y2
                SecondoPuntoZ = Rigenera(i).Z2
                TerzoPuntoX = IncrocioXX
                TerzoPuntoY = IncrocioYY
                TerzoPuntoZ = IncrocioZZ
                ' Ruttino works from the Primo/Secondo/Terzo globals set just above, so these
                ' assignments must come before the call; it leaves .D, .D1, .D2 and .D3 for the
                ' tests below.
                Ruttino()
                If .D2 < .D And .D3 < .D Then
                    If .D1 < .D4 And .D1 < .Intorno / 2 Then
                        ' Lowering .D4 to the value just accepted means that a later entry is
                        ' taken only if it is closer still.
                        .D4 = .D1
                        .Entita = Rigenera(i).Entita
                        .IndiceEntita = Rigenera(i).IndiceEntita

                        Rigenera(i).Selezionato = 1
                        Select Case .Entita
                            Case 2
                                Linea(.IndiceEntita).Selezionato = 1
                            Case 7
                                ContornoSette(.IndiceEntita).Selezionato = 1
                            Case 70
                                Polilinea(.IndiceEntita).Selezionato = 1
                        End Select
                    End If
                End If
            Next
        End With
        Ridisegna2()
    End Sub
    ''' <summary>
    ''' Same search as LapiuVicinaLinea, but it covers more entity codes and stores the Rigenera
    ''' index itself in IndiceEntita instead of the owning entity's index.
    ''' </summary>
    Public Sub LapiuVicinaLineaTutto()
        Dim i As Long

        With Configura
            .D4 = .Intorno / 2
            .IndiceLinea = -1
            For i = 0 To RigeneraTot - 1
                Select Case Rigenera(i).Entita
                    ' Codes 1 and 11 are tested as single positions through CARPO; a hit does not
                    ' lower .D4, so another point or segment found later can still replace it.
                    Case 1, 11
                        CARPO(Rigenera(i).X1, Rigenera(i).Y1, Rigenera(i).Z1, IncrocioXX, IncrocioYY, IncrocioZZ)
                        If .D < .D4 Then
                            .Entita = Rigenera(i).Entita
                            .IndiceEntita = i
                            Rigenera(i).Selezionato = 1
                        End If
                        GoTo FineCiclo
                    ' This empty case lets the listed codes fall through to the segment test
                    ' below, while any other code is skipped.
                    Case 2, 7, 20, 70, 77, 80, 100 To 105, 700
                    Case Else
                        GoTo FineCiclo
                End Select

                PrimoPuntoX = Rigenera(i).X1
                PrimoPuntoY = Rigenera(i).Y1
                PrimoPuntoZ = Rigenera(i).Z1
                SecondoPuntoX = Rigenera(i).X2
                SecondoPuntoY = Rigenera(i).Y2
                SecondoPuntoZ = Rigenera(i).Z2
                TerzoPuntoX = IncrocioXX
                TerzoPuntoY = IncrocioYY
                TerzoPuntoZ = IncrocioZZ
                Ruttino()

                If .D2 < .D And .D3 < .D Then
                    If .D1 < .D4 And .D1 < .Intorno / 2 Then
                        .D4 = .D1
                        .Entita = Rigenera(i).Entita
                        .IndiceEntita = i
                        Rigenera(i).Selezionato = 1
                    Else
                        ' Deselection happens only for entries that passed the .D2/.D3 test but
                        ' are too far away; entries that failed that test keep their current flag.
                        Rigenera(i).Selezionato = 0
                    End If
                End If
FineCiclo:
            Next
        End With
        Ridisegna2()
    End Sub

    ''' <summary>
    ''' If the dialog is cancelled, NomeDelFile keeps its previous value, so the import stops only
    ''' when that value is empty.
    ''' </summary>
    Public Sub ImportaMappaEsplosa()
        Dim FiledPesco As New OpenFileDialog()

        FiledPesco.Title = "Indica la Mappa PNG"
        FiledPesco.FileName = ""
        FiledPesco.Filter = "PNG files |*.PNG"
        FiledPesco.FilterIndex = 1
        FiledPesco.RestoreDirectory = False

        If FiledPesco.ShowDialog() = Windows.Forms.DialogResult.OK Then
            NomeDelFile = FiledPesco.FileName
        End If
        If NomeDelFile = "" Then Exit Sub
        Form1.Label1.Text = "Attendere, Prego ..."
        Form1.Label1.Visible = True
        ' Refresh paints the waiting label before TrovaPixel1's long pixel loop blocks the UI
        ' thread.
        Form1.Refresh()
        TrovaPixel1()
        Form1.Label1.Visible = False
    End Sub


    ''' <summary>
    ''' Runs the external OK_Estratti.EXE in ASSOCIA mode and waits for it; the tool's choice
    ''' arrives as a path written to temp\EstrattoAssociato.TXT. The EMP and PNG files next to that
    ''' path are copied into the job folder as ESTRATTO.*, and the extract is then loaded.
    ''' </summary>
    Public Sub AssociaEstratto()

        Dim PathMisurate As String, NomeEST As String, ColorCurr As Integer
        ' Copies any existing association into temp before the tool starts, so the tool can see
        ' the current choice.
        If Dir(Configura.CartellaLavoro & "\EstrattoAssociato.TXT") <> "" Then FileCopy(Configura.CartellaLavoro & "\EstrattoAssociato.TXT", CartellaJalraTro & "\temp\Estrattoassociato.TXT")
        ColorCurr = Configura.LayerCorrente
        Dim myProcess As Process = Process.Start(Application.StartupPath & "\OK_Estratti.EXE", "ASSOCIA")
        myProcess.WaitForExit()
        If Dir(CartellaJalraTro & "\temp\Estrattoassociato.TXT") = "" Then
            MsgBox("Nessun Estratto selezionato!")
            Exit Sub
        End If
        Directory.CreateDirectory(Configura.CartellaLavoro)

        NomeEST = My.Computer.FileSystem.ReadAllText(CartellaJalraTro & "\temp\EstrattoAssociato.TXT")
        FileCopy(CartellaJalraTro & "\temp\EstrattoAssociato.TXT", Configura.CartellaLavoro & "\EstrattoAssociato.TXT")
        PathMisurate = Path.ChangeExtension(NomeEST, "EMP")

        If Not System.IO.File.Exists(PathMisurate) Then
            MsgBox("Il File" & vbCrLf & PathMisurate & vbCrLf & "NON è stato trovato!")
            Exit Sub
        End If
        FileCopy(PathMisurate, Configura.CartellaLavoro & "\ESTRATTO.EMP")


        If BitMap IsNot Nothing Then
            BitMap.Dispose()
            MancaImmagine = -1
        End If

        ' When no PNG sits beside the EMP, a 1x1 image is created there so that the copy below has
        ' a file to work on.
        If Dir(System.IO.Path.ChangeExtension(PathMisurate, "PNG")) = "" Then
            CreaImmagine1x1(System.IO.Path.ChangeExtension(PathMisurate, "PNG"))
        End If
        FileCopy(System.IO.Path.ChangeExtension(PathMisurate, "PNG"), Configura.CartellaLavoro & "\ESTRATTO.PNG")

        FileNomepuro(NomeEST)
        My.Computer.FileSystem.WriteAllText(Configura.CartellaLavoro & "\EstrattoAssociato.TXT", Configura.EstrattoNomePuro, False, System.Text.Encoding.ASCII)
        With Configura
            .MappaSiNo = 1
            .PuntiEstrattoSiNo = 1
            .EstrattoSiNo = 1
            .AreaParticelleSiNo = 1
            .MisurateSiNo = 1
        End With
        Carica.CaricaEstrattoOriginale()
        ' The current layer is saved before the load and put back after it, so after this call it
        ' is the same as before.
        Configura.LayerCorrente = ColorCurr

    End Sub

    Public Sub ImportaImmagini()
        Dim OFD As New System.Windows.Forms.OpenFileDialog
        Dim percorsoMappa As String
        OFD.Filter = "File Raster|*.PNG;*.JPG;*.BMP;*.TIF"
        OFD.FilterIndex = 1
        OFD.RestoreDirectory = False
        If OFD.ShowDialog = Windows.Forms.DialogResult.OK Then
            percorsoMappa = OFD.FileName
            ImportaMappaIntera(percorsoMappa)
            ZoomTuttoSiNo = 1
        End If
        ' Runs whether or not a file was picked, so the active command always ends here.
        InterrompiComando()

    End Sub

    ''' <summary>
    ''' Copies the raster into the job folder twice (a working copy and an _ORIGINALE copy) under a
    ''' new NumeroUnico name. It takes the placement from the sibling EMP file, writing a default
    ''' placement at CentroY/CentroX with scale 1 when that file is missing. It then appends an
    ''' INQUADRAMENTO row to Mappe_TXT, rewrites MAPPE.TXT and reloads the rasters.
    ''' </summary>
    Public Sub ImportaMappaIntera(ByVal PercorsoMappa As String)
        Dim MapFileParams As String, MappePos As Object, ImportMappeTxt As String
        Dim Raster As String
        Dim RFile As String
        If PercorsoMappa = "" Then Exit Sub
        RFile = PercorsoMappa
        ' When an EMP file is passed, its PNG sibling is imported in its place.
        If Path.GetExtension(UCase(RFile)) = ".EMP" Then RFile = Path.ChangeExtension(RFile, "PNG")
        MapFileParams = My.Computer.FileSystem.ReadAllText(RFile)
        ' The file is read as text only to spot a parameter file that begins with "0|"; such a
        ' file is rejected as not being an image.
        If Mid(MapFileParams, 1, 2) = "0|" Then
            MsgBox("Non è un file Immagine" & vbCrLf & MapFileParams)
            Exit Sub
        End If
        Dim estensione, PercMappaJC, PercMappaOriginale, InquadramentoDefault As String
        estensione = Path.GetExtension(RFile)

        With Configura
            NumeroUnico()
            PercMappaJC = .CartellaLavoro & "\" & .NumeroUnico & Path.GetExtension(RFile)
            PercMappaOriginale = .CartellaLavoro & "\" & .NumeroUnico & "_ORIGINALE" & Path.GetExtension(RFile)
            Directory.CreateDirectory(.CartellaLavoro)
            FileCopy(RFile, PercMappaJC)
            FileCopy(RFile, PercMappaOriginale)
            MapFileParams = Path.ChangeExtension(RFile, "EMP")
            If System.IO.File.Exists(MapFileParams) Then
                InquadramentoDefault = My.Computer.FileSystem.ReadAllText(MapFileParams)
                FileCopy(MapFileParams, Path.ChangeExtension(PercMappaJC, "EMP"))
            Else
                MsgBox("Non è stato ritrovato Inquadramento per l'immagine." & vbCrLf & vbCrLf & "L'immagine sarà georeferenziata in posizione N= 0.00 E= 0.00 e Scala 1:1")
                InquadramentoDefault = "0|AUTOALLESTITO|0|0|0|0|0|0|0|0|" & vbCrLf & "6|INQUADRAMENTO|" & Str(CentroY) & "|" & Str(CentroX) & "|1|0|0|0|" & vbCrLf
                My.Computer.FileSystem.WriteAllText(MapFileParams, InquadramentoDefault, False, System.Text.Encoding.ASCII)
            End If
            MappePos = Split(InquadramentoDefault, vbCrLf)
            ' The text ends in vbCrLf, so Split yields a trailing empty item and UBound-1 is the
            ' last real line; for the default text the items are the header, the INQUADRAMENTO
            ' line and "", so index 1 is used.
            RFile = MappePos(UBound(MappePos) - 1)
            MappePos = Split(RFile, "|")
            ' Fields 2 to 4 of the placement line are copied over, and the file name is replaced
            ' by the job-folder copy; Mappe_TXT builds up across imports and is written out in
            ' full each time.
            Mappe_TXT &= "6|INQUADRAMENTO|" & MappePos(2) & "|" & MappePos(3) & "|" & MappePos(4) & "|" & .NumeroUnico & estensione & "|0|0|0|" & .NomeLayerDefault & "||0|0||" & vbCrLf
            My.Computer.FileSystem.WriteAllText(.CartellaLavoro & "\MAPPE.TXT", Mappe_TXT, False, System.Text.Encoding.ASCII)
            DP_CaricaRaster()
            .AntiAliasing = 1
        End With

    End Sub

    Public Sub EditImmagini()
        EditMappe.ShowDialog()
    End Sub

End Module
