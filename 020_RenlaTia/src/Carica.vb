''' <summary>
''' Loads a saved job from its working folder into the shared drawing state, and also starts empty
''' jobs, reloads state for undo, parses the cadastral extract text, finds nearby points and appends
''' points to a memo file. CaricaDisegno and CaricaUndo run the same sequence: configuration first
''' through DP_CaricaGeo, then the extract, then points, lines, Sette entries, polylines and
''' rasters, then RigeneraTutto and the saved view from zoom.TXT. Every loader works through the
''' shared Configura record, setting its fields row by row before the matching Aggiungi call, and
''' values not passed as arguments stay in Configura when that call runs. Text files are split on
''' CRLF and the loops stop at UBound - 1, so a last row without a trailing CRLF is not read. Rows
''' are padded with extra separators before splitting so that missing trailing fields read as empty
''' strings.
''' </summary>
Module Carica
#Region "Carica Disegno"


    Public Sub CaricaDisegno()
        Dim ColoreDefaul As String = Configura.ColoreDefault

        ' Runs before either branch, so a new job and a loaded one both start from the state
        ' AzzeraTutto leaves.
        AzzeraTutto()

        ' An empty job name means no job was chosen, so a fresh working folder and job path are
        ' made instead of reading files.
        If NomeLavoro = "" Then
            ' NumeroUnico is called before .NumeroUnico is read for the folder and job names. The
            ' working copy lives under TempGeoCad, the job file under RenlaTia.
            NumeroUnico()
            With Configura
                ' For example, if NumeroUnico is 123, the working folder is
                ' CartellaJalraTro\TempGeoCad\LAVORI\123 and the job file is
                ' CartellaJalraTro\RenlaTia\LAVORI\123.TGC.
                .CartellaLavoro = CartellaJalraTro & "\TempGeoCad\LAVORI\" & .NumeroUnico
                System.IO.Directory.CreateDirectory(.CartellaLavoro)
                NomeLavoro = CartellaJalraTro & "\RenlaTia\LAVORI\" & .NumeroUnico & ".TGC"
                ' Directory.CreateDirectory does nothing when the folder already exists, so these
                ' calls can run on every new job.
                System.IO.Directory.CreateDirectory(CartellaJalraTro & "\RenlaTia\LAVORI\")
                System.IO.Directory.CreateDirectory(CartellaJalraTro & "\RenlaTia\ESEMPI\")
            End With

            ' A new job has no saved view to restore, so the view is fitted to the whole drawing.
            Zoom_Tutto()
        Else
            ' EsplodiCartella is given the job path before any loader runs, because every loader
            ' below reads only from files under Configura.CartellaLavoro.
            EsplodiCartella(NomeLavoro)
            With Configura
                ' Configuration must load first. CaricaEstrattoOriginale reads
                ' Estratto_ColoreDefault, SpostaEstrattoX/Y and EstrattoSiNo from it, and
                ' CaricaGeoTGC resets many defaults that would otherwise overwrite values the
                ' later loaders set.
                DP_CaricaGeo()
                CaricaEstrattoOriginale()
                ' Dir returns an empty string when the file is missing, so the libretto text is
                ' loaded only if the job has one.
                If Dir(.CartellaLavoro & "\Libretto.TXT") <> "" Then
                    LibrettoSplit.Libretto = My.Computer.FileSystem.ReadAllText(.CartellaLavoro & "\Libretto.TXT")
                End If
                ' Each loader zeroes its own count and rebuilds its list from its own file. A
                ' missing file just leaves that list empty.
                DP_CaricaPunti()
                DP_CaricaLinee()
                DP_CaricaSette()
                DP_CaricaPoliLinee()
                DP_CaricaRaster()
                CaricaDisegnoAssociato()

                ' Restores the colour saved at entry, undoing the per-row colours left behind by
                ' DP_CaricaSette and DP_CaricaPoliLinee.
                .ColoreDefault = ColoreDefaul
                RigeneraTutto()
            End With

            ' zoom.TXT holds "CentroX|CentroY|Scala". For example "100|200|0.5" gives CentroX 100,
            ' CentroY 200 and Scala 0.5. Val always reads a period as the decimal point, and the
            ' file needs at least three fields. Without the file the whole drawing is fitted
            ' instead.
            If System.IO.File.Exists(Configura.CartellaLavoro & "\zoom.TXT") Then
                Dim Lista = My.Computer.FileSystem.ReadAllText(Configura.CartellaLavoro & "\zoom.TXT")
                Dim Marge = Split(Lista, "|")
                CentroX = Val(Marge(0))
                CentroY = Val(Marge(1))
                Scala = Val(Marge(2))
                Ridisegna2()
            Else
                Zoom_Tutto()
            End If
        End If

    End Sub
#End Region
#Region "Dati Progetto"


    ''' <summary>
    ''' PUNTI.TXT has one comma-separated row per point: fields 0 to 4 are name, X, Y, Z and
    ''' description, fields 5 to 24 are display settings, layer and offsets.
    ''' </summary>
    Public Sub DP_CaricaPunti()
        Dim Rig As String
        Dim Splittata()
        ' The point count starts at zero, so the points are rebuilt only from the file's rows.
        PuntoTot = 0

        With Configura

            ' Gives a fallback colour for the empty-colour checks at 101-104 when no default has
            ' been set.
            If .ColoreDefault = "" Then .ColoreDefault = "Red"
            .Entita = 1

            If System.IO.File.Exists(.CartellaLavoro & "\PUNTI.TXT") Then
                Rig = My.Computer.FileSystem.ReadAllText(.CartellaLavoro & "\PUNTI.TXT")
                Dim Split_Rig = Split(Rig, vbCrLf)
                ' With "A" & vbCrLf & "B" & vbCrLf the split gives three pieces, the last one
                ' empty. UBound is 2, so only rows 0 and 1 are read.
                For I = 0 To UBound(Split_Rig) - 1
                    ' Appending commas makes fields up to index 24 exist even for a short row. For
                    ' example "P1,10,20,0,SF" still yields Splittata(24), and the missing numeric
                    ' fields read as Val("") = 0.
                    Splittata = Split(Split_Rig(I) & ",,,,,,,,,,,,,,,,,,,,,,,,", ",")
                    .Entita = 1
                    .HSDefault = Val(Splittata(5))
                    .HPDefault = Val(Splittata(6))
                    .LayerDefault = Val(Splittata(7))
                    .BloccatoDefault = Val(Splittata(8))
                    .CongelatoDefault = Val(Splittata(9))
                    .FontDefault = Splittata(10)
                    .HNomeDefault = Val(Splittata(11))
                    .ColoreNomeDefault = Splittata(12)
                    .NomeLayer = Splittata(13)
                    .PlanimetricoDefault = Val(Splittata(14))
                    .HDescrizioneDefault = Val(Splittata(15))
                    .ColoreDescrizioneDefault = Splittata(16)
                    .HQuotaDefault = Val(Splittata(17))
                    .ColoreQuotaDefault = Splittata(18)
                    .SimboloDefault = Val(Splittata(19))
                    .DimensioneSimboloDefault = Val(Splittata(20))
                    .ColoreSimboloDefault = Splittata(21)
                    .SpoX = Val(Splittata(22))
                    .SpoY = Val(Splittata(23))
                    .SpoZ = Val(Splittata(24))

                    ' A height of zero or less, which includes an empty field, becomes 8. A
                    ' negative symbol size becomes 1, while zero is kept.
                    If .HNomeDefault <= 0 Then .HNomeDefault = 8
                    If .HDescrizioneDefault <= 0 Then .HDescrizioneDefault = 8
                    If .HQuotaDefault <= 0 Then .HQuotaDefault = 8
                    If .DimensioneSimboloDefault < 0 Then .DimensioneSimboloDefault = 1
                    If .ColoreSimboloDefault = "" Then .ColoreSimboloDefault = .ColoreDefault
                    If .ColoreNomeDefault = "" Then .ColoreNomeDefault = .ColoreDefault
                    If .ColoreQuotaDefault = "" Then .ColoreQuotaDefault = .ColoreDefault
                    If .ColoreDescrizioneDefault = "" Then .ColoreDescrizioneDefault = .ColoreDefault
                    ' Name and description are trimmed, and X, Y, Z come from fields 1 to 3. The
                    ' display settings above are set on Configura rather than passed as arguments.
                    AggiungiPunto(Trim(Splittata(0)), Val(Splittata(1)), Val(Splittata(2)), Val(Splittata(3)), Trim(Splittata(4)), .NomeLayer)
                Next I
            End If
        End With

    End Sub
    ''' <summary>
    ''' LINEE.TXT has one comma-separated row per line: fields 0 to 5 are the two endpoints, 7 to 9
    ''' are layer, locked and frozen flags, 13 is the font field and 14 is the layer name. Fields 6,
    ''' 10, 11 and 12 go straight to AggiungiLinea.
    ''' </summary>
    Public Sub DP_CaricaLinee()
        Dim Rig As String
        Dim Splittata

        LineaTot = 0
        With Configura

            .Entita = 2

            If System.IO.File.Exists(.CartellaLavoro & "\LINEE.TXT") Then
                Rig = My.Computer.FileSystem.ReadAllText(.CartellaLavoro & "\LINEE.TXT")
                Dim Split_Rig = Split(Rig, vbCrLf)
                For I = 0 To UBound(Split_Rig) - 1
                    ' The padding makes index 14 exist, so a row with fewer fields still loads,
                    ' with the missing ones empty or zero.
                    Splittata = Split(Split_Rig(I) & ",,,,,,,,,,,,,,,,,,", ",")

                    .Entita = 2
                    .X1 = Val(Splittata(0))
                    .Y1 = Val(Splittata(1))
                    .Z1 = Val(Splittata(2))
                    .X2 = Val(Splittata(3))
                    .Y2 = Val(Splittata(4))
                    .Z2 = Val(Splittata(5))
                    .LayerDefault = Val(Splittata(7))
                    .BloccatoDefault = Val(Splittata(8))
                    .CongelatoDefault = Val(Splittata(9))
                    .FontDefault = Splittata(13)
                    .HFontDefault = Val(Splittata(13))
                    .NomeLayer = Splittata(14)
                    ' A line with no layer name goes on layer "0". The same rule appears in the
                    ' Sette and polyline loaders.
                    If .NomeLayer = "" Then .NomeLayer = "0"
                    ' The endpoints are passed from the Configura fields just set, so X1..Z2 hold
                    ' the last line's coordinates when the loop ends.
                    AggiungiLinea(.X1, .Y1, .Z1, .X2, .Y2, .Z2, Trim(Splittata(6)), Splittata(10), Val(Splittata(11)), Val(Splittata(12)))
                Next I

            End If
        End With

    End Sub
    ''' <summary>
    ''' SETTE.TXT is pipe-separated: 0 is the Sette value, 1 the description, 2 to 9 layer and style
    ''' fields, 10 to 13 the cadastral colour, Figlia, Madre and Area, and 14 the layer name.
    ''' </summary>
    Public Sub DP_CaricaSette()
        Dim Rig As String
        Dim Splittata()
        SetteTot = 0

        With Configura

            ' Entita is set once before the loop here, while the points and lines loaders set it
            ' again on each row.
            .Entita = 7

            If System.IO.File.Exists(.CartellaLavoro & "\SETTE.TXT") Then
                Rig = My.Computer.FileSystem.ReadAllText(.CartellaLavoro & "\SETTE.TXT")
                Dim Split_Rig = Split(Rig, vbCrLf)
                For I = 0 To UBound(Split_Rig) - 1


                    Splittata = Split(Split_Rig(I) & "||||||||||||||||||", "|")

                    .Sette = Splittata(0)
                    .DescrizioneDefault = Splittata(1)
                    .LayerDefault = Val(Splittata(2))
                    .BloccatoDefault = Val(Splittata(3))
                    .CongelatoDefault = Val(Splittata(4))
                    ' Each row overwrites the shared ColoreDefault. This is why CaricaDisegno and
                    ' CaricaUndo save it before loading and restore it afterwards.
                    .ColoreDefault = Splittata(5)
                    .TratteggioDefault = Val(Splittata(6))
                    .SpessoreDefault = Val(Splittata(7))
                    .FontDefault = Trim(Splittata(8))
                    .HFontDefault = Val(Splittata(9))
                    .ColoreCatastale = Splittata(10)
                    .Figlia = Splittata(11)
                    .Madre = Splittata(12)
                    .Area = Splittata(13)
                    .NomeLayer = Splittata(14)
                    If .NomeLayer = "" Then .NomeLayer = "0"
                    ' Only six values are passed. The layer, lock, freeze, hatch, thickness and
                    ' font values stay in Configura for this call.
                    AggiungiSette(.Sette, .DescrizioneDefault, .ColoreCatastale, .Figlia, .Madre, .Area)
                Next I
            End If
        End With

    End Sub
    ''' <summary>
    ''' POLILINEE.TXT uses the Sette layout for fields 0 to 9. Fields 10 to 13 are a bounding box
    ''' (IngombroX1, Y1, X2, Y2) and 14 is the layer name.
    ''' </summary>
    Public Sub DP_CaricaPoliLinee()
        Dim Rig As String
        Dim Splittata
        PolilineaTot = 0

        With Configura

            .Entita = 70

            If System.IO.File.Exists(.CartellaLavoro & "\POLILINEE.TXT") Then
                Rig = My.Computer.FileSystem.ReadAllText(.CartellaLavoro & "\POLILINEE.TXT")

                Dim Split_Rig = Split(Rig, vbCrLf)
                For I = 0 To UBound(Split_Rig) - 1
                    Splittata = Split(Split_Rig(I) & "|||||||||||||||||||", "|")
                    .Entita = 70
                    .Sette = Splittata(0)
                    .DescrizioneDefault = Splittata(1)
                    .LayerDefault = Val(Splittata(2))
                    .BloccatoDefault = Val(Splittata(3))
                    .CongelatoDefault = Val(Splittata(4))
                    .ColoreDefault = Splittata(5)
                    .TratteggioDefault = Val(Splittata(6))
                    .SpessoreDefault = Val(Splittata(7))
                    .FontDefault = Splittata(8)
                    .HFontDefault = Val(Splittata(9))
                    .IngombroX1 = Val(Splittata(10))
                    .IngombroY1 = Val(Splittata(11))
                    .IngombroX2 = Val(Splittata(12))
                    .IngombroY2 = Val(Splittata(13))
                    .NomeLayer = Splittata(14)
                    If .NomeLayer = "" Then .NomeLayer = "0"
                    ' Only .Sette is passed. Everything else about the polyline is left in the
                    ' Configura fields set above.
                    AggiungiPolilinea(.Sette)
                Next I

            End If
        End With

    End Sub
    ''' <summary>
    ''' MAPPE.TXT is pipe-separated: 2 is Y, 3 is X, 4 the scale, 5 the image path, 6 a rotation
    ''' code, 7 and 8 the locked and frozen flags, 9 the layer, 10 the description, 11 and 12 the
    ''' offsets, 13 a tint colour.
    ''' </summary>
    Public Sub DP_CaricaRaster()

        Mappe_TXT = ""
        RasterTot = 0

        Dim mypath As String = Configura.CartellaLavoro & "\MAPPE.TXT"

        If Dir(mypath) <> "" Then

            Mappe_TXT = My.Computer.FileSystem.ReadAllText(mypath)
            ' A double CRLF becomes one, so a single blank line between rows does not become an
            ' empty raster entry.
            Mappe_TXT = Replace(Mappe_TXT, vbCrLf & vbCrLf, vbCrLf)

            Dim asplit = Split(Mappe_TXT, vbCrLf)
            ' RasterTot is the UBound of the split. Two rows ending in CRLF give three pieces, so
            ' RasterTot is 2 and rows 0 and 1 are read. Rows skipped through Passa still count.
            RasterTot = UBound(asplit)

            With Configura
                For i = 0 To RasterTot - 1

                    Dim Split_Mappa = Split(asplit(i) & "||||||||", "|")
                    ' Only the file name is kept. The image and its .EMP file are looked up in the
                    ' working folder, not at the stored path.
                    Raster(i).Nome = Split_Mappa(5)
                    Raster(i).NomeCorto = System.IO.Path.GetFileName(Raster(i).Nome)

                    ' A row with no file name is skipped, leaving only Nome and NomeCorto set for
                    ' that slot.
                    If Raster(i).NomeCorto = "" Then GoTo Passa
                    ' The matching text file has the same base name with extension EMP. For
                    ' example "foglio.tif" looks for "foglio.EMP".
                    If Dir(Configura.CartellaLavoro & "\" & System.IO.Path.ChangeExtension(Raster(i).NomeCorto, "EMP")) <> "" Then
                        Raster(i).RasterEMP = My.Computer.FileSystem.ReadAllText(Configura.CartellaLavoro & "\" & System.IO.Path.ChangeExtension(Raster(i).NomeCorto, "EMP"))


                    End If

                    ' If the image file is not in the working folder, the row is skipped after its
                    ' EMP text has been read.
                    If Dir(.CartellaLavoro & "\" & Raster(i).NomeCorto) = "" Then GoTo Passa


                    Dim Img As System.Drawing.Bitmap = ImageFromFile(Configura.CartellaLavoro & "\" & Raster(i).NomeCorto)
                    Raster(i).Rotazione = Val(Split_Mappa(6))

                    ' Permette di capovolgere o ruotare verticalmente o orizzontalmente un'immagine.
                    Select Case Val(Split_Mappa(6))
                        Case 1 ' ROTAZIONE DI 90°
                            Img.RotateFlip(System.Drawing.RotateFlipType.Rotate90FlipNone)
                        Case 2 ' ROTAZIONE DI 180°
                            Img.RotateFlip(System.Drawing.RotateFlipType.Rotate180FlipNone)
                        Case 3 ' ROTAZIONE DI 270°
                            Img.RotateFlip(System.Drawing.RotateFlipType.Rotate270FlipNone)
                    End Select

                    Raster(i).Immagine = Img
                    ' The Y coordinate comes from field 2 and X from field 3. The extract loader
                    ' uses the same order.
                    Raster(i).Y = Val(Split_Mappa(2))
                    Raster(i).X = Val(Split_Mappa(3))
                    Raster(i).Scala = Val(Split_Mappa(4))

                    ' Size in drawing units is pixels times scale. For a 1000 x 800 pixel image at
                    ' scale 0.5, Base is 500 and Altezza is 400, so X2 = X + 500 and Y2 = Y - 400,
                    ' with Y2 lying below Y.
                    Raster(i).Base = Raster(i).Immagine.Width * Raster(i).Scala
                    Raster(i).Altezza = Raster(i).Immagine.Height * Raster(i).Scala

                    Raster(i).X2 = Raster(i).X + Raster(i).Base
                    Raster(i).Y2 = Raster(i).Y - Raster(i).Altezza

                    Raster(i).Selezionato = 0
                    Raster(i).Eliminato = 0
                    Raster(i).Bloccato = Val(Split_Mappa(7))
                    Raster(i).Congelato = Val(Split_Mappa(8))
                    Raster(i).NomeLayer = Split_Mappa(9)
                    Raster(i).Descrizione = Split_Mappa(10)
                    Raster(i).Spostamentox = Val(Split_Mappa(11))
                    Raster(i).SpostamentoY = Val(Split_Mappa(12))
                    Raster(i).Colore = Split_Mappa(13)

                    Dim Col_To_Bitmap As String
                    ' Empty, Black and White keep the image as loaded. Any other named colour is
                    ' applied through Bestia.
                    If Raster(i).Colore <> "" And
                        Raster(i).Colore <> "Black" And
                        Raster(i).Colore <> "White" Then

                        ' Bestia is called with the image's path and the colour. The image is then
                        ' read again from temp\temp_modificato.PNG, and the first bitmap is
                        ' disposed once it has been replaced.
                        Bestia(.CartellaLavoro & "\" & Raster(i).NomeCorto, Color.FromName(Raster(i).Colore))
                        Col_To_Bitmap = CartellaJalraTro & "\temp\temp_modificato.PNG"
                        Img.Dispose()
                        Raster(i).Immagine = ImageFromFile(Col_To_Bitmap)
                        ' The reloaded file is read without rotation, so the rotation is applied
                        ' again. Codes 1 to 3 equal the RotateFlipType values Rotate90FlipNone,
                        ' Rotate180FlipNone and Rotate270FlipNone, which is why the plain cast
                        ' works.
                        If Val(Split_Mappa(6)) >= 1 And Val(Split_Mappa(6)) <= 3 Then
                            Raster(i).Immagine.RotateFlip(CType(CInt(Val(Split_Mappa(6))), System.Drawing.RotateFlipType))
                        End If

                    End If
' Target for skipped rows, so the loop moves on to the next raster without setting the image
' fields.
Passa:
                Next i
            End With
        End If
    End Sub
    ''' <summary>
    ''' When the job has its own TMGCFG.TXT, it replaces the shared RenlaTia copy, so CaricaGeoTGC
    ''' reads the job's settings. Without one, the shared file left from earlier is read.
    ''' </summary>
    Public Sub DP_CaricaGeo()

        With Configura
            If Dir(.CartellaLavoro & "\TMGCFG.TXT") <> "" Then
                FileCopy(.CartellaLavoro & "\TMGCFG.TXT", CartellaJalraTro & "\RenlaTia\TMGCFG.TXT")
            End If

            CaricaGeoTGC()

        End With

    End Sub
    ''' <summary>
    ''' Sets every setting to a built-in default, then overrides the settings that appear in
    ''' RenlaTia\TMGCFG.TXT. Settings missing from the file keep these defaults.
    ''' </summary>
    Public Sub CaricaGeoTGC()

        With Configura
            .UnisciConPuntoPrecedente = 1
            .IngombroDisegno = 1
            .ContornoMappa = 1
            .AggiungiPuntoEstremoLinea = 1
            .UltiMoSINO = 1
            .HSDefault = 1.5
            .HPDefault = 2
            .ColoreDefault = "Red"
            .LayerDefault = 0
            .DescrizioneDefault = "SF"
            .FattoreDiZoom = 2
            .NuovoNomePunto = 100
            .Incrementa = 1
            .DescrizioneDefault = "SF"
            LayerTot = 1
            .OrtoSiNo = 0
            .PuntiEstrattoSiNo = 1
            .MappaSiNo = 0
            .EstrattoSiNo = 0
            .MisurateSiNo = 0
            .PropostaSiNo = 0
            .AntiAliasing = 0
            .MostraNomeProposta = 0
            .VisualizzaInfo = 1
            .HFontDefault = 10
            .AreaParticelleSiNo = 0

            ' The snap flags and LayerTot are module-level globals, not Configura fields, but they
            ' are reset and loaded here in the same way.
            SnapPunto = 1
            SnapFine = 1
            SnapMedio = 1
            SnapQuadrante = False
            SnapPerpendicolare = False
            SnapVicino = False

            .DecimaliQuote = 3

            .PNomiSino = 1
            .PQuoteSiNo = 0
            .PDescrizioneSiNo = 0
            .PLineeSINO = 0
            .AltezzaFontEstratto = 12
            .FontEstratto = "Calibri"
            .SpostaLineaConPunto = 1
            .ImageFrame = 0
            .FontDefault = "Calibri"
            .HFontDefault = 10
            .ColoreFondo = "White"
            .ColorePuntiEstratto = "Black"
            .ColoreSchema = "Fuchsia"
            .HNomeDefault = 10
            .ColoreNomeDefault = "Red"
            .HDescrizioneDefault = 8
            .ColoreDescrizioneDefault = "Green"
            .HQuotaDefault = 8
            .ColoreQuotaDefault = "Black"
            .Estratto_ColoreDefault = ""

            ' Carica Le Configurazioni di Progetto
            Dim Linea As String = ""
            ' Entries are "value=key", separated by "|" or by line breaks, and "<CFG>" markers are
            ' removed. For example "2=FattoreDiZoom" sets FattoreDiZoom to 2.
            If System.IO.File.Exists(CartellaJalraTro & "\RenlaTia\TMGCFG.TXT") Then
                Linea = My.Computer.FileSystem.ReadAllText(CartellaJalraTro & "\RenlaTia\TMGCFG.TXT")
                Linea = Replace(Linea, "|", vbCrLf)
                Linea = Replace(Linea, "<CFG>", "")
                Dim Split_Riga = Split(Linea, vbCrLf)
                ' The last piece is skipped, so the final entry is read only when the text ends
                ' with a separator.
                For riga = 0 To UBound(Split_Riga) - 1
                    ' The appended "==" makes index 1 exist. An entry without "=" compares an
                    ' empty key and matches nothing.
                    Dim Split_cmd_campo = Split(Split_Riga(riga) & "==", "=")


                    ' Keys are matched exactly, including case, except COLOREDEFAULT, which is
                    ' upper-cased first. Unknown keys are ignored.
                    If Split_cmd_campo(1) = "UnisciConPuntoPrecedente" Then
                        .UnisciConPuntoPrecedente = Val(Split_cmd_campo(0))
                    ElseIf Split_cmd_campo(1) = "MostraIngombroDisegno" Then
                        .IngombroDisegno = Val(Split_cmd_campo(0))
                    ElseIf Split_cmd_campo(1) = "MostraRaster" Then
                        .ContornoMappa = Val(Split_cmd_campo(0))
                    ElseIf Split_cmd_campo(1) = "AggiungiPuntoNuovaLinea" Then
                        .AggiungiPuntoEstremoLinea = Val(Split_cmd_campo(0))
                    ElseIf Split_cmd_campo(1) = "RicaricaUltimoLavoro" Then
                        .UltiMoSINO = Val(Split_cmd_campo(0))
                    ElseIf Split_cmd_campo(1) = "HStazioneDefault" Then
                        .HSDefault = Val(Split_cmd_campo(0))
                    ElseIf Split_cmd_campo(1) = "HPrismaDefault" Then
                        .HPDefault = Val(Split_cmd_campo(0))

                    ElseIf UCase(Split_cmd_campo(1)) = "COLOREDEFAULT" Then
                        .ColoreDefault = Split_cmd_campo(0)

                    ElseIf Split_cmd_campo(1) = "LayerDefault" Then
                        .LayerDefault = Val(Split_cmd_campo(0))


                    ElseIf Split_cmd_campo(1) = "FattoreDiZoom" Then
                        .FattoreDiZoom = Val(Split_cmd_campo(0))


                    ElseIf Split_cmd_campo(1) = "NomeProssimoPunto" Then
                        .NuovoNomePunto = Val(Split_cmd_campo(0))


                    ElseIf Split_cmd_campo(1) = "IncrementaNomiPunti" Then
                        .Incrementa = Val(Split_cmd_campo(0))


                    ElseIf Split_cmd_campo(1) = "DescrizioneDefault" Then
                        .DescrizioneDefault = Split_cmd_campo(0)


                    ElseIf Split_cmd_campo(1) = "NumeroLayerLayerTOT" Then
                        LayerTot = Val(Split_cmd_campo(0))

                    ElseIf Split_cmd_campo(1) = "OrtoSiNo" Then
                        .OrtoSiNo = Val(Split_cmd_campo(0))

                    ElseIf Split_cmd_campo(1) = "MostraPuntiEstratto" Then
                        .PuntiEstrattoSiNo = Val(Split_cmd_campo(0))

                    ElseIf Split_cmd_campo(1) = "MostraPNGEstratto" Then
                        .MappaSiNo = Val(Split_cmd_campo(0))

                    ElseIf Split_cmd_campo(1) = "MostraEstratto" Then
                        .EstrattoSiNo = Val(Split_cmd_campo(0))

                    ElseIf Split_cmd_campo(1) = "MostraMisurate" Then
                        .MisurateSiNo = Val(Split_cmd_campo(0))

                    ElseIf Split_cmd_campo(1) = "MostraProposta" Then
                        .PropostaSiNo = Val(Split_cmd_campo(0))

                    ElseIf Split_cmd_campo(1) = "Antialiasing" Then
                        .AntiAliasing = Val(Split_cmd_campo(0))

                    ElseIf Split_cmd_campo(1) = "MostraNomeProposta" Then
                        .MostraNomeProposta = Val(Split_cmd_campo(0))

                    ElseIf Split_cmd_campo(1) = "TipolgiaVisualizzazioneInfo" Then
                        .VisualizzaInfo = Val(Split_cmd_campo(0))

                    ElseIf Split_cmd_campo(1) = "HFontDefault" Then
                        .HFontDefault = Val(Split_cmd_campo(0))

                    ElseIf Split_cmd_campo(1) = "MostraSuperficiParticelle" Then
                        .AreaParticelleSiNo = Val(Split_cmd_campo(0))

                    ElseIf Split_cmd_campo(1) = "OsnapPunto" Then
                        SnapPunto = Val(Split_cmd_campo(0))

                    ElseIf Split_cmd_campo(1) = "OsnapFine" Then
                        SnapFine = Val(Split_cmd_campo(0))

                    ElseIf Split_cmd_campo(1) = "OsnapMedio" Then
                        SnapMedio = Val(Split_cmd_campo(0))

                    ElseIf Split_cmd_campo(1) = "OsnapQuadrante" Then
                        SnapQuadrante = Val(Split_cmd_campo(0))

                    ElseIf Split_cmd_campo(1) = "OsnapPerpendicular" Then
                        SnapPerpendicolare = Val(Split_cmd_campo(0))

                    ElseIf Split_cmd_campo(1) = "OsnapVicino" Then
                        SnapVicino = Val(Split_cmd_campo(0))
                    ElseIf Split_cmd_campo(1) = "Toolbars" Then
                        ToolBar = Val(Split_cmd_campo(0))

                    ElseIf Split_cmd_campo(1) = "SpostaLineaConPunto" Then
                        .SpostaLineaConPunto = Val(Split_cmd_campo(0))

                    ElseIf Split_cmd_campo(1) = "AltezzaFontEstratto" Then
                        .AltezzaFontEstratto = Val(Split_cmd_campo(0))

                    ElseIf Split_cmd_campo(1) = "DescrizioneSiNo" Then
                        .PDescrizioneSiNo = Val(Split_cmd_campo(0))

                    ElseIf Split_cmd_campo(1) = "QuoteSiNo" Then
                        .PQuoteSiNo = Val(Split_cmd_campo(0))

                    ElseIf Split_cmd_campo(1) = "NomiSiNo" Then
                        .PNomiSino = Val(Split_cmd_campo(0))

                    ElseIf Split_cmd_campo(1) = "DecimaliQuote" Then
                        .DecimaliQuote = Val(Split_cmd_campo(0))
                    ElseIf Split_cmd_campo(1) = "IMAGEFRAME" Then
                        .ImageFrame = Val(Split_cmd_campo(0))
                    ElseIf Split_cmd_campo(1) = "COLOREFONDO" Then
                        .ColoreFondo = Split_cmd_campo(0)
                    ElseIf Split_cmd_campo(1) = "FONTESTRATTO" Then
                        .FontEstratto = Split_cmd_campo(0)
                    ElseIf Split_cmd_campo(1) = "CongelaLineeSiNo" Then
                        .PLineeSINO = Val(Split_cmd_campo(0))
                    ElseIf Split_cmd_campo(1) = "COLOREPUNTIESTRATTO" Then
                        .ColorePuntiEstratto = Split_cmd_campo(0)
                    ElseIf Split_cmd_campo(1) = "ESTRATTO_COLOREDEFAULT" Then
                        .Estratto_ColoreDefault = Split_cmd_campo(0)

                    ElseIf Split_cmd_campo(1) = "SPOSTAESTRATTOX" Then
                        .SpostaEstrattoX = Val(Split_cmd_campo(0))

                    ElseIf Split_cmd_campo(1) = "SPOSTAESTRATTOY" Then
                        .SpostaEstrattoY = Val(Split_cmd_campo(0))
                    End If


                Next riga
            End If
            ' Runs after every setting has its final value.
            undo.ConfiguraInterfaccia()
        End With

    End Sub
    ''' <summary>
    ''' UltimoLavoro.TXT holds the full path of the last job, which becomes NomeLavoro before the
    ''' normal load. Without it an empty job is prepared.
    ''' </summary>
    Public Sub CaricaUltimoLavoro()

        If System.IO.File.Exists(CartellaJalraTro & "\RenlaTia\UltimoLavoro.TXT") Then
            NomeLavoro = My.Computer.FileSystem.ReadAllText(CartellaJalraTro & "\RenlaTia\UltimoLavoro.TXT")
            CaricaDisegno()
        Else
            CaricaLavoroVuoto()
        End If
    End Sub
    ''' <summary>
    ''' Prepares a working folder with a new unique number and the fixed name NUOVO.TGC. Unlike the
    ''' empty branch of CaricaDisegno, it does not clear state, create the RenlaTia folders or fit
    ''' the view.
    ''' </summary>
    Public Sub CaricaLavoroVuoto()

        NumeroUnico()

        With Configura
            .CartellaLavoro = CartellaJalraTro & "\TempGeoCAD\LAVORI\" & .NumeroUnico
            System.IO.Directory.CreateDirectory(.CartellaLavoro)
            NomeLavoro = CartellaJalraTro & "\RenlaTia\LAVORI\NUOVO.TGC"
        End With

    End Sub
    Public Sub NuovoLavoro()


        ' SalvareDisegnoAperto sets ContinuaSiNo. A value of -1 stops here, before anything in the
        ' open drawing is cleared.
        SalvareDisegnoAperto()
        If ContinuaSiNo = -1 Then Exit Sub

        AzzeraTutto()

        NumeroUnico()
        With Configura

            .CartellaLavoro = CartellaJalraTro & "\TempGeoCad\LAVORI\" & .NumeroUnico
            System.IO.Directory.CreateDirectory(.CartellaLavoro)
            ' Every new job starts as NUOVO.TGC inside a freshly numbered working folder.
            NomeLavoro = CartellaJalraTro & "\RenlaTia\LAVORI\NUOVO.TGC"
        End With


        Zoom_Tutto()

    End Sub
#End Region
#Region "Qui gli estratti."


    ''' <summary>
    ''' Runs only when the job has ESTRATTO.EMP. It loads ESTRATTO.PNG as the extract bitmap and
    ''' places it using the last georeference row of the EMP text.
    ''' </summary>
    Public Sub CaricaEstrattoOriginale()
        Dim NomeImagine As String
        Dim NumeroEstratto As Integer = 0

        With Configura
            If Dir(.CartellaLavoro & "\ESTRATTO.EMP") <> "" Then

                EstrattoWegis.Colore = .Estratto_ColoreDefault
                NomeImagine = .CartellaLavoro & "\ESTRATTO.PNG"
                MancaImmagine = True
                ' If the PNG is missing, CreaImmagine1x1 is called with its path, and the file is
                ' checked again before loading.
                If Dir(NomeImagine) = "" Then CreaImmagine1x1(NomeImagine)
                If Dir(NomeImagine) <> "" Then
                    MancaImmagine = 1

                    ' With no extract colour the image is loaded as it is. Otherwise Bestia is
                    ' called and the image is read from TEMP\TEMP_MODIFICATO.png, as in
                    ' DP_CaricaRaster.
                    If EstrattoWegis.Colore = "" Then
                        BitMap = ImageFromFile(NomeImagine)
                    Else
                        Bestia(NomeImagine, Color.FromName(EstrattoWegis.Colore))
                        BitMap = ImageFromFile(CartellaJalraTro & "\TEMP\TEMP_MODIFICATO.png")


                    End If
                End If

                LibrettoSplit.Estratto = My.Computer.FileSystem.ReadAllText(.CartellaLavoro & "\ESTRATTO.EMP")
                ' NomeImagine is reused from here on as a scratch string for the EMP text and then
                ' for its georeference row.
                NomeImagine = LibrettoSplit.Estratto

                EstrattoWegis.RasterEMP = My.Computer.FileSystem.ReadAllText(.CartellaLavoro & "\ESTRATTO.EMP")
                Dim Split_Raster = Split(EstrattoWegis.RasterEMP, vbCrLf)
                ' The second-to-last piece is taken, which is the last row when the file ends with
                ' CRLF. Its fields 2, 3 and 4 are Y, X and scale.
                NomeImagine = Split_Raster(UBound(Split_Raster) - 1)
                Split_Raster = Split(NomeImagine, "|")


                EstrattoWegis.X = Val(Split_Raster(3))
                EstrattoWegis.Y = Val(Split_Raster(2))
                EstrattoWegis.Scala = Val(Split_Raster(4))
                ' The offsets come from configuration, which is why DP_CaricaGeo must run before
                ' this routine.
                EstrattoWegis.Spostamentox = .SpostaEstrattoX
                EstrattoWegis.SpostamentoY = .SpostaEstrattoY

                ' Same sizing as rasters. A 2000 x 1500 pixel bitmap at scale 0.25 spans 500 by
                ' 375 units, giving X2 = X + 500 and Y2 = Y - 375.
                EstrattoWegis.Altezza = BitMap.Height * EstrattoWegis.Scala
                EstrattoWegis.Base = BitMap.Width * EstrattoWegis.Scala

                EstrattoWegis.X2 = EstrattoWegis.X + EstrattoWegis.Base
                EstrattoWegis.Y2 = EstrattoWegis.Y - EstrattoWegis.Altezza

                EstrattoWegis.NomeLayer = "ESTRATTO"
                ' The extract layer is frozen or shown according to the MostraEstratto setting.
                EstrattoWegis.Congelato = .EstrattoSiNo
                EstrattoWegis.Bloccato = 0
                EstrattoWegis.Eliminato = 0

                PosBitmapX = EstrattoWegis.X
                PosBitmapY = EstrattoWegis.Y
                EstrattoWegis.Rotazione = 0
                EstrattoWegis.Descrizione = "ESTRATTO"

            End If
        End With

    End Sub


    ''' <summary>
    ''' Parses the EMP text in memory into extract points, boundary lines, dashed and dotted lines,
    ''' measured distances and parcel and building labels. Each of these is added through
    ''' AggiungiLineaEstratto or AggiungiPuntoEstratto.
    ''' </summary>
    Public Sub CaricaEMPEstratto()


        Dim RR As String
        Dim RigaSplittata
        Dim Splittata

        Dim I As Long
        Dim n As Long
        Dim P As Long

        Dim NumeroEstratto As Integer = 0
        Dim Colore As String = ""

        Dim MinX As Double
        Dim MinY As Double
        Dim MaxX As Double
        Dim MaxY As Double

        With Configura
            Dim t As String = Configura.ColoreDefault
            PuntoNumero = 0
            PuntoEstrattoTot = 0
            LineaEstrattoTot = 0
            NumeroLinee = 0
            NumeroFabb = 0
            NumeroLineeTrat = 0


            ' * * CARICA PUNTI * *
            If Trim(EMP) = "" Then Exit Sub

            ' Val on a row reads only its leading number, so "8|..." gives 8. Record type 8 is a
            ' point, 7 a polygon or line, and 6 a named record such as INQUADRAMENTO or DISTANZA.
            SplitEMP = Split(EMP, vbCrLf)

            For I = 0 To UBound(SplitEMP) - 1
                If Val(SplitEMP(I)) = 8 Then

                    ' Point rows use field 1 for the name, 2 for Y, 3 for X and 5 for the
                    ' description. Padding keeps index 5 valid for short rows.
                    RigaSplittata = Split(SplitEMP(I) & "|||||||||||", "|")
                    PuntoNome(PuntoNumero) = RigaSplittata(1)
                    PuntoX(PuntoNumero) = Val(RigaSplittata(3))
                    PuntoY(PuntoNumero) = Val(RigaSplittata(2))
                    PuntoDescrizione(PuntoNumero) = RigaSplittata(5)
                    PuntoNumero += 1

                End If
            Next I

            For I = 0 To UBound(SplitEMP) - 1

                ' The frame position and scale come from the INQUADRAMENTO row, with Y in field 2
                ' and X in field 3.
                If InStr(SplitEMP(I), "6|INQUADRAMENTO|") > 0 Then
                    RR = SplitEMP(I)
                    RigaSplittata = Split(RR, "|")
                    InquadramentoX = Val(RigaSplittata(3))
                    InquadramentoY = Val(RigaSplittata(2))
                    InquadramentoScala = Val(RigaSplittata(4))
                End If

            Next I
            ' * *  LINEE FABBRICATI et  PARTICELLE* *

            For I = 0 To UBound(SplitEMP) - 1

                ' Type-7 rows with no "L" anywhere in the row are parcel or building outlines.
                ' Rows containing "L" are handled by the dashed-line pass further down.
                If Val(SplitEMP(I)) = 7 And InStr(SplitEMP(I), "L") = 0 Then
                    Splittata = Split(SplitEMP(I), "|")
                    ' Field 1 = "0" is an open line. Any other value is an outline, and a "+" in
                    ' the row marks it as a building.
                    Select Case Splittata(1)
                        Case "0" ' Singola Linea
                            ' Each point name found closes the current segment (Linea2) and opens
                            ' the next one at the same point (Linea1). For names A, B, C this
                            ' gives segments A to B and B to C.
                            For P = 2 To UBound(Splittata) - 2
                                RR = Splittata(P)

                                For n = 0 To PuntoNumero - 1

                                    If PuntoNome(n) = RR Then

                                        If FabbricatoSiNo = 1 Then
                                            LineaFabb2(NumeroFabb) = n
                                            NomeLineaFabb(NumeroFabb) = NomeParticella & Str(NumeroFabb)
                                            NumeroFabb += 1
                                            LineaFabb1(NumeroFabb) = LineaFabb2(NumeroFabb - 1)
                                        Else
                                            Linea2(NumeroLinee) = n
                                            NomeLinea(NumeroLinee) = NomeParticella & Str(NumeroLinee)
                                            NumeroLinee += 1
                                            Linea1(NumeroLinee) = Linea2(NumeroLinee - 1)
                                        End If

                                    End If
                                Next n

                            Next P
                        Case Else
                            If InStr(SplitEMP(I), "+") > 0 Then

                                NomeParticella = Splittata(UBound(Splittata) - 3) & "(" & Splittata(UBound(Splittata) - 1) & ")" & Str(NumeroFabb)
                                FabbricatoSiNo = 1
                            Else


                                NomeParticella = Splittata(UBound(Splittata) - 3) & "(" & Splittata(UBound(Splittata) - 1) & ")" & Str(NumeroLinee)
                                FabbricatoSiNo = 0
                            End If
                            ' Each field P and the one after it form an edge. Finding the start
                            ' sets Linea1, and finding the end sets Linea2 and advances the count,
                            ' so an edge whose end name is unknown is overwritten by the next
                            ' edge.
                            For P = 2 To UBound(Splittata) - 5
                                RR = Splittata(P)

                                For n = 0 To PuntoNumero - 1

                                    If PuntoNome(n) = RR Then

                                        If FabbricatoSiNo = 1 Then

                                            LineaFabb1(NumeroFabb) = n
                                            NomeLineaFabb(NumeroFabb) = NomeParticella & Str(NumeroFabb)
                                        Else

                                            Linea1(NumeroLinee) = n
                                            NomeLinea(NumeroLinee) = NomeParticella & Str(NumeroLinee)
                                        End If

                                    End If

                                Next n
                                RR = Splittata(P + 1)
                                For n = 0 To PuntoNumero - 1

                                    If PuntoNome(n) = RR Then

                                        If FabbricatoSiNo = 1 Then

                                            LineaFabb2(NumeroFabb) = n
                                            NumeroFabb += 1

                                        Else

                                            Linea2(NumeroLinee) = n
                                            NumeroLinee += 1

                                        End If

                                    End If

                                Next n

                            Next P

                            ' After the outline, the next free slot is given a start at the last
                            ' end point and the current name.
                            If FabbricatoSiNo = 1 Then
                                If NumeroFabb > 0 Then
                                    LineaFabb1(NumeroFabb) = LineaFabb2(NumeroFabb - 1)
                                    NomeLineaFabb(NumeroFabb) = NomeParticella & Str(NumeroFabb)
                                End If
                            Else
                                If NumeroLinee > 0 Then
                                    NomeLinea(NumeroLinee) = NomeParticella & Str(NumeroLinee)
                                    Linea1(NumeroLinee) = Linea2(NumeroLinee - 1)
                                End If
                            End If
                    End Select

                End If

            Next I

            ' * * GENA I DATI RELAVITI ALLE LINEE DI ESTRATTO * *

            For I = 0 To NumeroFabb - 1
                ' Buildings are drawn magenta with thickness 3 on FABBRICATO, and parcel lines
                ' green with thickness 2 on PARTICELLA. Colour, hatch and thickness are set on
                ' Configura before each AggiungiLineaEstratto call.
                .X1 = PuntoX(LineaFabb1(I))
                .Y1 = PuntoY(LineaFabb1(I))
                .X2 = PuntoX(LineaFabb2(I))
                .Y2 = PuntoY(LineaFabb2(I))
                .ColoreDefault = "Magenta"
                .TratteggioDefault = 0
                .SpessoreDefault = 3
                AggiungiLineaEstratto(.X1, .Y1, 0, .X2, .Y2, 0, "FABBRICATO")
            Next I

            For I = 0 To NumeroLinee - 1
                .X1 = PuntoX(Linea1(I))
                .Y1 = PuntoY(Linea1(I))
                .X2 = PuntoX(Linea2(I))
                .Y2 = PuntoY(Linea2(I))
                .ColoreDefault = "Green"
                .TratteggioDefault = 0
                .SpessoreDefault = 2
                AggiungiLineaEstratto(.X1, .Y1, 0, .X2, .Y2, 0, "PARTICELLA")

            Next I

            ' PUNTI E LINEE TRATTEGGIATE PUNTINATE

            For I = 0 To UBound(SplitEMP) - 1

                If Val(SplitEMP(I)) = 7 And InStr(SplitEMP(I), "L") > 0 Then
                    Splittata = Split(SplitEMP(I), "|")
                    ' The style code is the second-to-last field. "NT" later selects TRATTEGGI,
                    ' and any other code selects PUNTINI.
                    Colore = Splittata(UBound(Splittata) - 1)
                    Select Case Splittata(1)
                        Case "0" ' Singola Linea
                            ' Same chaining as the outline pass: each name closes the current
                            ' dashed segment and opens the next at that point.
                            For P = 2 To UBound(Splittata) - 2
                                RR = Splittata(P)

                                For n = 0 To PuntoNumero - 1

                                    If PuntoNome(n) = RR Then

                                        LineaTrat2(NumeroLineeTrat) = n
                                        NumeroLineeTrat += 1
                                        LineaTrat1(NumeroLineeTrat) = LineaTrat2(NumeroLineeTrat - 1)
                                        LineaTratColore(NumeroLineeTrat) = Colore

                                    End If
                                Next n

                            Next P
                        Case Else


                            ' Same edge pairing as the outline case, filling LineaTrat1 and
                            ' LineaTrat2 and advancing NumeroLineeTrat only when the end point is
                            ' found.
                            For P = 2 To UBound(Splittata) - 2

                                RR = Splittata(P)

                                For n = 0 To PuntoNumero - 1

                                    If PuntoNome(n) = RR Then

                                        LineaTrat1(NumeroLineeTrat) = n
                                        LineaTratColore(NumeroLineeTrat) = Colore
                                    End If

                                Next n
                                RR = Splittata(P + 1)
                                For n = 0 To PuntoNumero - 1

                                    If PuntoNome(n) = RR Then

                                        LineaTrat2(NumeroLineeTrat) = n
                                        LineaTratColore(NumeroLineeTrat) = Colore
                                        NumeroLineeTrat += 1

                                    End If

                                Next n

                            Next P


                            If NumeroLineeTrat > 0 Then LineaTrat1(NumeroLineeTrat) = LineaTrat2(NumeroLineeTrat - 1)

                    End Select


                End If

            Next I


            For I = 0 To NumeroLineeTrat - 1
                .X1 = PuntoX(LineaTrat1(I))
                .Y1 = PuntoY(LineaTrat1(I))
                .X2 = PuntoX(LineaTrat2(I))
                .Y2 = PuntoY(LineaTrat2(I))
                .ColoreDefault = "Aqua"
                .TratteggioDefault = 2
                .SpessoreDefault = 2
                If LineaTratColore(I) = "NT" Then
                    AggiungiLineaEstratto(.X1, .Y1, 0, .X2, .Y2, 0, "TRATTEGGI")
                Else
                    AggiungiLineaEstratto(.X1, .Y1, 0, .X2, .Y2, 0, "PUNTINI")

                End If

            Next I
            ' ListBox2 is used as a scratch list of "name1 name2" pairs taken from fields 2 and 3
            ' of each 6|DISTANZA row.
            Form1.ListBox2.Items.Clear()

            For I = 0 To UBound(SplitEMP) - 1

                If Left(SplitEMP(I), 10) = "6|DISTANZA" Then


                    Splittata = Split(SplitEMP(I), "|")

                    Form1.ListBox2.Items.Add(Splittata(2) & " " & Splittata(3))

                End If

            Next I

            ' The loop runs from the end so that RemoveAt does not shift items not yet checked.
            ' Only a pair identical to the item just before it is dropped.
            For I = Form1.ListBox2.Items.Count - 1 To 1 Step -1
                If Form1.ListBox2.Items(I) = Form1.ListBox2.Items(I - 1) Then Form1.ListBox2.Items.RemoveAt(I)
            Next I

            Dim S2 As Integer = 0

            ' A MISURATE line is added only when the first name is found (S2 = 1) and then the
            ' second (S2 = 2). Names are compared after trimming. NumeroMisurate is not reset in
            ' this routine.
            For I = 0 To Form1.ListBox2.Items.Count - 1

                Splittata = Split(Form1.ListBox2.Items(I), " ")
                RR = Splittata(0)
                S2 = 0
                For n = 0 To PuntoNumero - 1
                    If Trim(PuntoNome(n)) = Trim(RR) Then
                        Misurate1(NumeroMisurate) = n
                        S2 = 1
                        .X1 = PuntoX(n)
                        .Y1 = PuntoY(n)
                    End If
                Next

                RR = Splittata(1)
                For n = 0 To PuntoNumero - 1
                    If Trim(PuntoNome(n)) = Trim(RR) Then
                        Misurate2(NumeroMisurate) = n
                        .X2 = PuntoX(n)
                        .Y2 = PuntoY(n)
                        S2 += 1

                        If S2 = 2 Then
                            .ColoreDefault = "DarkBlue"
                            .TratteggioDefault = 3
                            .SpessoreDefault = 1
                            AggiungiLineaEstratto(.X1, .Y1, 0, .X2, .Y2, 0, "MISURATE")
                            NumeroMisurate += 1
                        End If
                    End If
                Next
            Next
            ' I PRIMI PER LE LINEE
            Form1.ListBox1.Items.Clear()

            For I = 0 To NumeroLinee - 1
                Form1.ListBox1.Items.Add(NomeLinea(I) & " ")
            Next

            ' The sentinel "q 1 1" always differs from the last real item, so the final parcel's
            ' centre is written when the sentinel is reached.
            Form1.ListBox1.Items.Add("q 1 1")
            NumeroParticelle = 0

            Splittata = Split(Form1.ListBox1.Items(0), " ")

            ' Field 1 of the first item is the parcel's starting count, which equals its first
            ' line's index, so the bounds start at that line's start point.
            MinX = PuntoX(Linea1(Val(Splittata(1))))
            MinY = PuntoY(Linea1(Val(Splittata(1))))
            MaxX = MinX
            MaxY = MinY

            NParticella(NumeroParticelle) = Splittata(0)

            For I = 1 To Form1.ListBox1.Items.Count - 1
                Splittata = Split(Form1.ListBox1.Items(I), " ")
                RR = Form1.ListBox1.Items(I)
                RigaSplittata = Split(Form1.ListBox1.Items(I - 1), " ")
                ' Items with the same fields 0 and 1 belong to one parcel and widen its bounding
                ' box with each line's start point. A new parcel first stores the centre of the
                ' previous box. Start points (0,0), (10,0) and (10,4) give the label at (5,2).
                If Splittata(0) = RigaSplittata(0) And Splittata(1) = RigaSplittata(1) Then

                    If MinX > PuntoX(Linea1(Val(Splittata(2)))) Then MinX = PuntoX(Linea1(Val(Splittata(2))))
                    If MinY > PuntoY(Linea1(Val(Splittata(2)))) Then MinY = PuntoY(Linea1(Val(Splittata(2))))
                    If MaxX < PuntoX(Linea1(Val(Splittata(2)))) Then MaxX = PuntoX(Linea1(Val(Splittata(2))))
                    If MaxY < PuntoY(Linea1(Val(Splittata(2)))) Then MaxY = PuntoY(Linea1(Val(Splittata(2))))
                    NParticella(NumeroParticelle) = Splittata(0)
                Else

                    XParticella(NumeroParticelle) = (MaxX + MinX) / 2
                    YParticella(NumeroParticelle) = (MinY + MaxY) / 2
                    NumeroParticelle += 1
                    MinX = PuntoX(Linea1(Val(Splittata(2))))
                    MinY = PuntoY(Linea1(Val(Splittata(2))))
                    MaxX = MinX
                    MaxY = MinY

                    NParticella(NumeroParticelle) = Splittata(0)
                End If

            Next


            ' Parcel labels are added as entity 12 at the box centres. Buildings follow as entity
            ' 13 and every extract point as entity 11.
            For I = 0 To NumeroParticelle - 1
                .Entita = 12
                .X1 = XParticella(I)
                .Y1 = YParticella(I)
                AggiungiPuntoEstratto(.Entita, NParticella(I), .X1, .Y1, 0, "")

            Next

            NumeroParticelle = 0
            Form1.ListBox1.Items.Clear()

            ' The same grouping is repeated for building lines, using NomeLineaFabb and LineaFabb1
            ' in place of the parcel arrays.
            For I = 0 To NumeroFabb - 1
                Form1.ListBox1.Items.Add(NomeLineaFabb(I) & " ")
            Next


            Form1.ListBox1.Items.Add("q 1 1")

            Splittata = Split(Form1.ListBox1.Items(0), " ")

            MinX = PuntoX(LineaFabb1(Val(Splittata(1))))
            MinY = PuntoY(LineaFabb1(Val(Splittata(1))))
            MaxX = MinX
            MaxY = MinY

            NParticella(NumeroParticelle) = Splittata(0)

            For I = 1 To Form1.ListBox1.Items.Count - 1
                Splittata = Split(Form1.ListBox1.Items(I), " ")
                RR = Form1.ListBox1.Items(I)
                RigaSplittata = Split(Form1.ListBox1.Items(I - 1), " ")
                If Splittata(0) = RigaSplittata(0) And Splittata(1) = RigaSplittata(1) Then

                    If MinX > PuntoX(LineaFabb1(Val(Splittata(2)))) Then MinX = PuntoX(LineaFabb1(Val(Splittata(2))))
                    If MinY > PuntoY(LineaFabb1(Val(Splittata(2)))) Then MinY = PuntoY(LineaFabb1(Val(Splittata(2))))
                    If MaxX < PuntoX(LineaFabb1(Val(Splittata(2)))) Then MaxX = PuntoX(LineaFabb1(Val(Splittata(2))))
                    If MaxY < PuntoY(LineaFabb1(Val(Splittata(2)))) Then MaxY = PuntoY(LineaFabb1(Val(Splittata(2))))
                    NParticella(NumeroParticelle) = Splittata(0)

                Else

                    XParticella(NumeroParticelle) = (MaxX + MinX) / 2
                    YParticella(NumeroParticelle) = (MinY + MaxY) / 2
                    NumeroParticelle += 1
                    MinX = PuntoX(LineaFabb1(Val(Splittata(2))))
                    MinY = PuntoY(LineaFabb1(Val(Splittata(2))))
                    MaxX = MinX
                    MaxY = MinY
                    NParticella(NumeroParticelle) = Splittata(0)

                End If

            Next

            For I = 0 To NumeroParticelle - 1
                .Entita = 13
                .X1 = XParticella(I)
                .Y1 = YParticella(I)
                .Z1 = 0

                AggiungiPuntoEstratto(.Entita, NParticella(I), .X1, .Y1, 0, "")
            Next

            ' Every parsed point is added with its trimmed description, whether or not any line
            ' uses it.
            For I = 0 To PuntoNumero - 1
                .Entita = 11
                AggiungiPuntoEstratto(.Entita, PuntoNome(I), PuntoX(I), PuntoY(I), 0, Trim(PuntoDescrizione(I)))
            Next


            .ColoreDefault = t

        End With


    End Sub
#End Region
#Region "Carica UNDO "


    ''' <summary>
    ''' Reloads the current working folder's files like the load branch of CaricaDisegno. It clears
    ''' through AzzeraPerUndo and does not call EsplodiCartella or CaricaDisegnoAssociato.
    ''' </summary>
    Public Sub CaricaUndo()

        AzzeraPerUndo()

        Dim ColoreDefaul As String = Configura.ColoreDefault
        With Configura
            DP_CaricaGeo()
            CaricaEstrattoOriginale()
            If Dir(.CartellaLavoro & "\Libretto.TXT") <> "" Then
                LibrettoSplit.Libretto = My.Computer.FileSystem.ReadAllText(.CartellaLavoro & "\Libretto.TXT")
            End If
            DP_CaricaPunti()
            DP_CaricaLinee()
            DP_CaricaSette()
            DP_CaricaPoliLinee()

            DP_CaricaRaster()
            .ColoreDefault = ColoreDefaul

            RigeneraTutto()
        End With

        If System.IO.File.Exists(Configura.CartellaLavoro & "\zoom.TXT") Then
            Dim Lista = My.Computer.FileSystem.ReadAllText(Configura.CartellaLavoro & "\zoom.TXT")
            Dim Marge = Split(Lista, "|")
            CentroX = Val(Marge(0))
            CentroY = Val(Marge(1))
            Scala = Val(Marge(2))
            Ridisegna2()
        Else
            Zoom_Tutto()
        End If

    End Sub
    ''' <summary>
    ''' Zeroes the counts and text buffers that the undo reload rebuilds, and clears the libretto.
    ''' AzzeraEstratto handles the extract.
    ''' </summary>
    Public Sub AzzeraPerUndo()
        PuntoTot = 0
        RigeneraTot = 0
        LineaTot = 0
        PolilineaTot = 0
        SetteTot = 0
        LineaEstrattoTot = 0
        PuntoEstrattoTot = 0
        Comando_Disegno = 0
        LibrettoSplit.Libretto = ""
        RasterTot = 0
        Mappe_TXT = ""
        AzzeraEstratto()

    End Sub
#End Region
#Region "Carica DXF"


    Public Sub CaricaDXF()

        Dim OpenFileDialog1 As New OpenFileDialog()
        OpenFileDialog1.Filter = "File DXF (*.DXF)|*.DXF"
        OpenFileDialog1.FilterIndex = 1
        ' With RestoreDirectory set to False, the dialog does not restore the process's current
        ' folder after a file is picked.
        OpenFileDialog1.RestoreDirectory = False

        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            ' The path is stored, and the DXFIN dialog does the import. Cancelling
            ' leaves FileRemoto unchanged.
            FileRemoto = OpenFileDialog1.FileName
        Else
            Exit Sub
        End If
        DXFIN.ShowDialog()
    End Sub
#End Region
#Region "TROVA IL PUNTO PIU' VICINO SU QUELLE COORD."


    ''' <summary>
    ''' Finds the nearest point to Configura.X1/Y1 among points that are not deleted or frozen and
    ''' whose name is "*" or empty. IndiceSelezionato stays -1 when none qualifies. The strict
    ''' less-than keeps the earliest point on a tie.
    ''' </summary>
    Public Sub IlPiuVicinoCoordinate()
        Dim I As Long
        Dim MinDistanza As Double = Double.MaxValue  ' Inizializza con il valore massimo di Double
        Dim Distanza As Double

        With Configura
            IndiceSelezionato = -1
            For I = 0 To PuntoTot - 1
                If Punto(I).Eliminato = 0 And Punto(I).Congelato = 0 Then
                    If Punto(I).Nome = "*" Or Punto(I).Nome = "" Then

                        Distanza = Math.Sqrt((Punto(I).X1 - .X1) ^ 2 + (Punto(I).Y1 - .Y1) ^ 2)


                        If Distanza < MinDistanza Then
                            MinDistanza = Distanza
                            IndiceSelezionato = I
                        End If
                    End If
                End If
            Next I
        End With
    End Sub

    ''' <summary>
    ''' Takes the first qualifying point, by the same name rule, that lies within 0.005 units of
    ''' Configura.X1/Y1, not the nearest one. It stays -1 when no point is that close.
    ''' </summary>
    Public Sub IlPiuVicinoCoordinateCoincidenti()
        Dim I As Long
        Dim MinDistanza As Double = Double.MaxValue  ' Inizializza con il valore massimo di Double
        Dim Distanza As Double


        With Configura
            IndiceSelezionato = -1
            For I = 0 To PuntoTot - 1
                If Punto(I).Eliminato = 0 And Punto(I).Congelato = 0 Then
                    If Punto(I).Nome = "*" Or Punto(I).Nome = "" Then

                        Distanza = Math.Sqrt((Punto(I).X1 - .X1) ^ 2 + (Punto(I).Y1 - .Y1) ^ 2)

                        If Distanza < 0.005 Then

                            IndiceSelezionato = I

                            Exit For

                        End If
                    End If
                End If
            Next I
        End With

    End Sub
    ''' <summary>
    ''' Like IlPiuVicinoCoordinate but ignores names and accepts any live, unfrozen point whose
    ''' trimmed description is empty.
    ''' </summary>
    Public Sub IlPiuVicinoCoordinateAssoluto()
        Dim I As Long
        Dim MinDistanza As Double = Double.MaxValue  ' Inizializza con il valore massimo di Double
        Dim Distanza As Double


        With Configura
            IndiceSelezionato = -1
            For I = 0 To PuntoTot - 1
                If Punto(I).Eliminato = 0 And Punto(I).Congelato = 0 And Trim(Punto(I).Descrizione) = "" Then


                    Distanza = Math.Sqrt((Punto(I).X1 - .X1) ^ 2 + (Punto(I).Y1 - .Y1) ^ 2)

                    If Distanza < MinDistanza Then
                        MinDistanza = Distanza
                        IndiceSelezionato = I
                    End If

                End If
            Next I
        End With

    End Sub


#End Region


    ''' <summary>
    ''' Appends the PrimoPunto values to MEMOPUNTO.TXT as a comma-separated row of name, X, Y, Z and
    ''' description, the same first five fields as a PUNTI.TXT row.
    ''' </summary>
    Public Sub SalvaPuntoMemoPunto()
        Dim MemoPunto As String
        Dim nuovareg As String
        With Configura

            If Dir(.CartellaLavoro & "\MEMOPUNTO.TXT") <> "" Then
                MemoPunto = My.Computer.FileSystem.ReadAllText(.CartellaLavoro & "\MEMOPUNTO.TXT")
            End If

            ' Fare controllo che non ci sia

            If InStr(MemoPunto, PrimoPuntoNome) > 0 Then Exit Sub

            nuovareg = PrimoPuntoNome & "|" & PrimoPuntoX.ToString & "|" & PrimoPuntoY.ToString & "|" & PrimoPuntoZ.ToString & "|" & PrimopuntoD & vbCrLf
            ' Commas are changed before pipes. With a comma decimal separator, "P1|12,5|..."
            ' becomes "P1|12.5|..." and then "P1,12.5,...". In the other order the field
            ' separators would turn into periods.
            nuovareg = Replace(nuovareg, ",", ".")
            nuovareg = Replace(nuovareg, "|", ",")
            MemoPunto = MemoPunto & nuovareg
            ' Append is False, so the whole text, old rows plus the new one, rewrites the file in
            ' ASCII.
            My.Computer.FileSystem.WriteAllText(.CartellaLavoro & "\MEMOPUNTO.TXT", MemoPunto, False, System.Text.Encoding.ASCII)
            MsgBox("Fatto!")

        End With

    End Sub
End Module
