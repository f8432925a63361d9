' Keeps the map view's shared drawing state: pens, brushes and fonts, the drawing extent in world
' units, and the routines that fit, zoom, pan, select by rectangle and toggle display options.
' Zoom_Tutto calls CalcolaLimitiDisegno, which seeds Limitex1..LimiteY2 through CalcolaLimiteBase
' and then widens them over Rigenera entries, the extract bitmap and rasters, before fitting a
' square window into PictureBox1. The view is held in Scala (pixels per world unit), CentroX (the
' view's minimum X) and CentroY (its maximum Y), as the centre arithmetic in the zoom routines
' shows. The zoom and pan routines edit those three values and then call Ridisegna2. Selection
' sets Selezionato flags on the Rigenera list and the entity arrays, which AzzeraSelezione and
' InterrompiComando clear again; the option toggles flip a 0/1 flag and save it with
' DP_SalvaGeoTGC, and most then redraw.
Option Explicit On

Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Module ConfiguraGrafica
    ''' <summary>
    ''' Pens and brushes are created once, when the module is first used, and are Public, so any
    ''' code can draw with or change these same instances; pens built without a width argument get
    ''' width 1.
    ''' </summary>
    Public PennaDemolizioni As Pen = New Pen(Color.MediumBlue)
    Public PennaProposta As Pen = New Pen(Color.DarkTurquoise, 3)
    Public PennaParticelle As Pen = New Pen(Color.Green, 2)
    Public PennaFabbricati As Pen = New Pen(Color.Magenta, 4)
    Public PennaContorni7 As Pen = New Pen(Color.Red, 2)
    Public PennaMisurate As Pen = New Pen(Color.DarkBlue, 1)
    Public PennasCHEMA As Pen = New Pen(Color.Red, 1)
    Public PennasCHEMAStazioni As Pen = New Pen(Color.Red, 1)
    Public PennasCHEMAPieffe As Pen = New Pen(Color.Green, 2)
    Public TratteggiEstratto As Pen = New Pen(Color.Aqua, 2)
    Public PennaSelezione As Pen = New Pen(Color.DarkGreen, 3)
    Public PennaSelezioneLinee As Pen = New Pen(Color.Lime, 1)
    Public PennaIngombroDisegno As Pen = New Pen(Color.Red, 1)
    Public PennaLinea As Pen = New Pen(Color.Black, 1)
    Public PennaPunto As Pen = New Pen(Color.Red, 1)
    Public PennaCursori As Pen = New Pen(Color.Red, 1)
    Public PennaElastica As Pen = New Pen(Color.Orange, 1)
    Public PennaPuntiEstratto As Pen = New Pen(Color.Red, 1)
    Public PennaPunti As Pen = New Pen(Color.Black, 1)
    Public PennaNomiPunti As SolidBrush = New SolidBrush(Color.Black)
    Public PennaDescrizioniPunti As SolidBrush = New SolidBrush(Color.Red)
    Public PennaQuotePunti As SolidBrush = New SolidBrush(Color.Red)
    Public PennaPuntiParticelle As Pen = New Pen(Color.Green, 1)
    Public PennaTratteggi As Pen = New Pen(Color.DarkTurquoise, 3)
    Public PennaMosaico As Pen = New Pen(Color.Orange, 1)
    Public PennaContornoEstratto As Pen = New Pen(Color.LightGreen, 2)
    Public ContorniProvvisori As Pen = New Pen(Color.Tomato, 2)
    Public LineaElastica As Pen = New Pen(Color.Chocolate, 2)
    Public drawFont As Font = New System.Drawing.Font("Calibri", 10, FontStyle.Regular)
    Public drawFont1 As Font = New System.Drawing.Font("Calibri", 14, FontStyle.Regular)
    Public drawFont2 As Font = New System.Drawing.Font("Calibri", 13, FontStyle.Regular)
    Public drawPunti As Font = New System.Drawing.Font("Calibri", 12, FontStyle.Regular)
    Public drawNomiParticelle As Font = New System.Drawing.Font("Calibri", 14, FontStyle.Regular)
    Public PennaNomiEstratto As SolidBrush = New SolidBrush(Color.Red)
    Public PennaNomiParticelle As SolidBrush = New SolidBrush(Color.Green)
    Public drawBrush As SolidBrush = New SolidBrush(Color.Red)
    Public drawBrush1 As SolidBrush = New SolidBrush(Color.Green)
    Public drawBrush2 As SolidBrush = New SolidBrush(Color.Magenta)
    Public drawdemolizioni As SolidBrush = New SolidBrush(Color.MediumBlue)
    Public myPenRossa As Pen = New Pen(Color.Red, 2)
    Public myPen As Pen = New Pen(Color.DarkTurquoise, 2)
    ''' <summary>
    ''' The bound 10000 gives indices 0 to 10000; NumeroAnteprimaContorno counts the entries in use,
    ''' and InterrompiComando resets only that count, so entries past it keep stale values and must
    ''' not be read.
    ''' </summary>
    Public AnteprimaContorno(10000) As Integer
    Public NumeroAnteprimaContorno As Integer
    Public StringaPubblica As String
    Public TempScalaDXF As String
    Public TempNuovoInquadramento As String
    Public InquadramentoX As Double
    Public InquadramentoY As Double
    Public InquadramentoScala As Double
    Public PlanimetriaSiNo As Integer
    Public IncrocioXX As Double
    Public IncrocioYY As Double
    Public IncrocioZZ As Double
    Public NomeDelFileEstratto As String
    Public ScalaInTesto As String
    Public Mappe_TXT As String
    ''' <summary>
    ''' The four Limite fields hold the drawing extent, with x1/Y1 the minimum corner and x2/Y2 the
    ''' maximum; CalcolaLimiteBase seeds them, CalcolaLimitiDisegno widens them and Zoom_Tutto reads
    ''' them.
    ''' </summary>
    Public Limitex1 As Double 'Serve per creare il rettangolo
    Public LimiteY1 As Double
    Public Limitex2 As Double
    Public LimiteY2 As Double
    ''' <summary>
    ''' Filled by LimitiMappaPixel with the min and max X1,Y1 of live points; they keep their
    ''' earlier values when no live point exists.
    ''' </summary>
    Public LimiteMappaPixelx1 As Double 'Serve per il bmp
    Public LimiteMappaPixelY1 As Double
    Public LimiteMappaPixelx2 As Double
    Public LimiteMappaPixelY2 As Double
    Public PuntoMouseNome As String
    Public PuntoMouseX As Double
    Public PuntoMouseY As Double
    Public PuntoMouseZ As Double
    Public PuntoMouseD As String
    Public Scala_Raster_Estratto_Manuale As Integer
    ''' <summary>
    ''' Only arms the command by setting Comando_Disegno and showing the prompt in Label1; no
    ''' coordinates are read here, so the picked crossing is handled wherever Comando_Disegno =
    ''' Inquadra_Immagine is acted on.
    ''' </summary>
    Public Sub InquadraImmagine()
        Comando_Disegno = Inquadra_Immagine
        Form1.Label1.Text = "Inquadra Immagine" & vbCrLf & "Indica Incrocio Parametratura"
        Form1.Label1.Visible = True
    End Sub
    ''' <summary>
    ''' Returns the editor to idle. The state is saved with DP_SalvaGeoTGC before anything is reset;
    ''' then the command code, the window flag, the preview and contour counters, the highlight
    ''' flags and every selection flag are cleared, and DP_SALVAUNDO is the last call.
    ''' </summary>
    Public Sub InterrompiComando()
        DP_SalvaGeoTGC()
        Comando_Disegno = 0
        FinestraSiNo = -1
        Form1.Label1.Visible = False
        ' Only the count is reset; the contents of AnteprimaContorno stay as they were.
        NumeroAnteprimaContorno = 0
        AzzeraSelezione()
        ContornoTot = 0
        Configura.Evidenzia2punti = 0
        AnteprimaTot = 0
        ' Runs after all counters and flags above are reset, so the regeneration works from the
        ' idle state with an empty selection.
        RigeneraTutto()
        ' These helper forms are disposed on every cancel, whether or not they were shown.
        MostraContorno.Dispose()
        PuntoSquadro.Dispose()
        PuntoSquadro1.Dispose()
        EditModificaPunto.Dispose()
        EvidenziaSiNo = 0
        PrimoPunto = 0
        DP_SALVAUNDO()
    End Sub
    ''' <summary>
    ''' Clears Selezionato on the points, lines, contours, polylines and rasters and on the Rigenera
    ''' list, each up to its own Tot count, so a count of 0 simply skips that loop. It makes no
    ''' redraw call, so callers that need the change shown must regenerate afterwards.
    ''' </summary>
    Public Sub AzzeraSelezione()
        Dim Indice As Long
        For Indice = 0 To PuntoTot - 1
            Punto(Indice).Selezionato = 0
        Next Indice
        For Indice = 0 To LineaTot - 1
            Linea(Indice).Selezionato = 0
        Next Indice
        For Indice = 0 To SetteTot - 1
            ContornoSette(Indice).Selezionato = 0
        Next Indice
        For Indice = 0 To PolilineaTot - 1
            Polilinea(Indice).Selezionato = 0
        Next Indice
        For Indice = 0 To RasterTot - 1
            Raster(Indice).Selezionato = 0
        Next Indice
        For Indice = 0 To RigeneraTot - 1
            Rigenera(Indice).Selezionato = 0
        Next Indice
    End Sub
    ''' <summary>
    ''' Fits the whole drawing into PictureBox1. The extent from CalcolaLimitiDisegno becomes a
    ''' square window whose side is the larger of its width and height, centred on the extent's
    ''' middle, and the scale that fits that square in the box is kept.
    ''' </summary>
    Public Sub Zoom_Tutto()
        CalcolaLimitiDisegno()
        Dim IncrementoX As Double, IncrementoY As Double
        IncrementoX = Math.Abs(Limitex2 - Limitex1)
        IncrementoY = Math.Abs(LimiteY2 - LimiteY1)
        Dim VCentroX As Double, VCentroY As Double
        VCentroX = (Limitex2 + Limitex1) / 2
        VCentroY = (LimiteY2 + LimiteY1) / 2

        '2 CALCOLA LA MARGINE
        Dim INCREMENTO As Double
        ' Half of the larger side. Example: an extent 400 wide and 200 high gives INCREMENTO 200,
        ' so the square is 400 by 400 around the centre.
        INCREMENTO = (IncrementoX / 2)
        If IncrementoX < IncrementoY Then
            INCREMENTO = (IncrementoY / 2)
        End If

        '3 CALCOLA LE COORDINATE DELLA FINESTRA DA INQUADRARE
        Dim MinoreX As Double
        Dim MaggioreX As Double
        Dim MinoreY As Double
        Dim MaggioreY As Double
        MinoreX = VCentroX - INCREMENTO
        MaggioreX = VCentroX + INCREMENTO
        MinoreY = VCentroY - INCREMENTO
        MaggioreY = VCentroY + INCREMENTO


        Dim NewScalaX As Double
        Dim NewScalaY As Double

        ' Pixels per world unit along each axis for the square window.
        NewScalaX = Form1.PictureBox1.Width / Math.Abs(MaggioreX - MinoreX)
        NewScalaY = Form1.PictureBox1.Height / Math.Abs(MaggioreY - MinoreY)

        ' Scale is the smaller of the width and height scales: pixels per drawing unit. Example: a 200-unit window
        ' in a 500 px high box gives Scala 2.5. The default base rectangle and the first-entity
        ' base both give a nonzero extent, so this division stays finite in those cases.
        Scala = NewScalaY
        If NewScalaX < NewScalaY Then Scala = NewScalaX

        ' 6 POSIZIONA IL NUOVO PUNTO CENTRALE
        CentroX = MinoreX - (Form1.PictureBox1.Width / Scala - Math.Abs(Limitex1 - MaggioreX)) / 2
        CentroY = MaggioreY - (Form1.PictureBox1.Height / Scala - Math.Abs(LimiteY1 - MaggioreY)) / 2
        ' When the width limits the scale, the box shows more Y than the square needs, so CentroY,
        ' the view's maximum Y, is put half a visible height above the vertical centre. Continuing
        ' the example: CentroY = 50 + 160/2 = 130, so the view spans Y -30 to 130, centred on 50.
        If NewScalaX < NewScalaY Then CentroY = VCentroY + Form1.PictureBox1.Height / Scala / 2

        Ridisegna2()
        ZoomTuttoSiNo = 0
    End Sub
    ''' <summary>
    ''' Selects entities in the rectangle between PrimoPunto and SecondoPunto, and the drag
    ''' direction decides the rule. When the first X is greater than the second, crossing mode marks
    ''' anything with an endpoint or corner inside the rectangle, or whose segment passes the
    ''' Incrocio test against one of its diagonals. Otherwise window mode marks only what lies
    ''' wholly inside. Every test uses strict comparisons, so a coordinate lying exactly on the
    ''' border counts as outside.
    ''' </summary>
    Public Sub SelezionaFinestra()
        Dim ContaRigenera As Long
        Dim Vx1 As Double, Vy1 As Double, Vx2 As Double, Vy2 As Double, TempX As Double

        ' Right-to-left drag. Example: PrimoPunto (50,10) and SecondoPunto (20,40) give Vx1 20,
        ' Vx2 50, Vy1 10, Vy2 40 after the swaps below.
        If PrimoPuntoX > SecondoPuntoX Then
            Vx1 = PrimoPuntoX
            Vy1 = PrimoPuntoY
            Vx2 = SecondoPuntoX
            Vy2 = SecondoPuntoY
            If Vx2 < Vx1 Then
                TempX = Vx1
                Vx1 = Vx2
                Vx2 = TempX
            End If
            If Vy2 < Vy1 Then
                TempX = Vy1
                Vy1 = Vy2
                Vy2 = TempX
            End If

            For ContaRigenera = 0 To RigeneraTot - 1
                ' Here only Congelato and Eliminato are checked. Each Rigenera entry is mapped
                ' back to its own array through Entita and IndiceEntita (1 point, 2 line, 7
                ' contour, 70 polyline), and other Entita codes are left unselected.
                If Rigenera(ContaRigenera).Congelato = 0 And Rigenera(ContaRigenera).Eliminato = 0 Then
                    If Rigenera(ContaRigenera).X1 > Vx1 And Rigenera(ContaRigenera).X1 < Vx2 And Rigenera(ContaRigenera).Y1 > Vy1 And Rigenera(ContaRigenera).Y1 < Vy2 Then
                        Select Case Rigenera(ContaRigenera).Entita
                            Case 1
                                Punto(Rigenera(ContaRigenera).IndiceEntita).Selezionato = 1
                                Rigenera(ContaRigenera).Selezionato = 1
                            Case 2
                                Linea(Rigenera(ContaRigenera).IndiceEntita).Selezionato = 1
                                Rigenera(ContaRigenera).Selezionato = 1
                            Case 7
                                ContornoSette(Rigenera(ContaRigenera).IndiceEntita).Selezionato = 1
                                Rigenera(ContaRigenera).Selezionato = 1
                            Case 70
                                Polilinea(Rigenera(ContaRigenera).IndiceEntita).Selezionato = 1
                                Rigenera(ContaRigenera).Selezionato = 1
                        End Select
                    ElseIf Rigenera(ContaRigenera).X2 > Vx1 And Rigenera(ContaRigenera).X2 < Vx2 And Rigenera(ContaRigenera).Y2 > Vy1 And Rigenera(ContaRigenera).Y2 < Vy2 Then
                        Select Case Rigenera(ContaRigenera).Entita
                            Case 2
                                Linea(Rigenera(ContaRigenera).IndiceEntita).Selezionato = 1
                                Rigenera(ContaRigenera).Selezionato = 1
                            Case 7
                                ContornoSette(Rigenera(ContaRigenera).IndiceEntita).Selezionato = 1
                                Rigenera(ContaRigenera).Selezionato = 1
                            Case 70
                                Polilinea(Rigenera(ContaRigenera).IndiceEntita).Selezionato = 1
                                Rigenera(ContaRigenera).Selezionato = 1
                        End Select
                    Else

                        ' Se = 0 punto incrocio
                        ' Se = 1 punto fuori dal lato
                        ' se 2 punto incrocio sul segmento della linea
                        With Configura
                            ' Neither endpoint is inside, so the segment X1,Y1 to X2,Y2 is
                            ' intersected with the rectangle's first diagonal, from PrimoPunto to
                            ' SecondoPunto. Incrocio writes its result into Configura, and the
                            ' entity counts as crossed only when Suretta1 and Suretta2 are both 0.
                            Incrocio(PrimoPuntoX, PrimoPuntoY, 0, SecondoPuntoX, SecondoPuntoY, 0, Rigenera(ContaRigenera).X1, Rigenera(ContaRigenera).Y1, 0, Rigenera(ContaRigenera).X2, Rigenera(ContaRigenera).Y2, 0, .X5, .Y5, .Z5)
                        End With
                        If Configura.Suretta1 = 0 And Configura.Suretta2 = 0 Then
                            Select Case Rigenera(ContaRigenera).Entita
                                Case 2
                                    Linea(Rigenera(ContaRigenera).IndiceEntita).Selezionato = 1
                                Case 7
                                    ContornoSette(Rigenera(ContaRigenera).IndiceEntita).Selezionato = 1
                                Case 70
                                    Polilinea(Rigenera(ContaRigenera).IndiceEntita).Selezionato = 1
                                    Rigenera(ContaRigenera).Selezionato = 1
                            End Select
                        End If

                        'Seconda Riga Linea
                        With Configura
                            ' The same test against the other diagonal, from (SecondoPuntoX,
                            ' PrimoPuntoY) to (PrimoPuntoX, SecondoPuntoY), so a segment that
                            ' meets either diagonal passes.
                            Incrocio(SecondoPuntoX, PrimoPuntoY, 0, PrimoPuntoX, SecondoPuntoY, 0, Rigenera(ContaRigenera).X1, Rigenera(ContaRigenera).Y1, 0, Rigenera(ContaRigenera).X2, Rigenera(ContaRigenera).Y2, 0, .X5, .Y5, .Z5)
                        End With
                        If Configura.Suretta1 = 0 And Configura.Suretta2 = 0 Then
                            Select Case Rigenera(ContaRigenera).Entita
                                Case 2
                                    Linea(Rigenera(ContaRigenera).IndiceEntita).Selezionato = 1
                                Case 7
                                    ContornoSette(Rigenera(ContaRigenera).IndiceEntita).Selezionato = 1
                                Case 70
                                    Polilinea(Rigenera(ContaRigenera).IndiceEntita).Selezionato = 1
                                    Rigenera(ContaRigenera).Selezionato = 1
                            End Select
                        End If

                    End If

                End If
            Next

            'Seleziono Immagine
            For ContaRigenera = 0 To RasterTot - 1  ' Immagine Raster
                If Raster(ContaRigenera).Bloccato = 0 And Raster(ContaRigenera).Congelato = 0 And Raster(ContaRigenera).Eliminato = 0 Then
                    If (Raster(ContaRigenera).X + Raster(ContaRigenera).Spostamentox) > Vx1 And (Raster(ContaRigenera).X + Raster(ContaRigenera).Spostamentox) < Vx2 And
                        (Raster(ContaRigenera).Y + Raster(ContaRigenera).SpostamentoY) > Vy1 And (Raster(ContaRigenera).Y + Raster(ContaRigenera).SpostamentoY) < Vy2 Then
                        Raster(ContaRigenera).Selezionato = 1
                    End If
                    If (Raster(ContaRigenera).X2 + Raster(ContaRigenera).Spostamentox) > Vx1 And (Raster(ContaRigenera).X2 + Raster(ContaRigenera).Spostamentox) < Vx2 And
                        (Raster(ContaRigenera).Y + Raster(ContaRigenera).SpostamentoY) > Vy1 And (Raster(ContaRigenera).Y + Raster(ContaRigenera).SpostamentoY) < Vy2 Then
                        Raster(ContaRigenera).Selezionato = 1
                    End If
                    If (Raster(ContaRigenera).X2 + Raster(ContaRigenera).Spostamentox) > Vx1 And (Raster(ContaRigenera).X2 + Raster(ContaRigenera).Spostamentox) < Vx2 And
                        (Raster(ContaRigenera).Y2 + Raster(ContaRigenera).SpostamentoY) > Vy1 And (Raster(ContaRigenera).Y2 + Raster(ContaRigenera).SpostamentoY) < Vy2 Then
                        Raster(ContaRigenera).Selezionato = 1
                    End If
                    If (Raster(ContaRigenera).X + Raster(ContaRigenera).Spostamentox) > Vx1 And (Raster(ContaRigenera).X + Raster(ContaRigenera).Spostamentox) < Vx2 And
                        (Raster(ContaRigenera).Y2 + Raster(ContaRigenera).SpostamentoY) > Vy1 And (Raster(ContaRigenera).Y2 + Raster(ContaRigenera).SpostamentoY) < Vy2 Then
                        Raster(ContaRigenera).Selezionato = 1
                    End If
                End If
            Next
        Else

            ' Left-to-right drag, or equal X: window mode, with the same corner normalisation, so
            ' the order of the two picks does not matter.
            Vx1 = PrimoPuntoX
            Vy1 = PrimoPuntoY
            Vx2 = SecondoPuntoX
            Vy2 = SecondoPuntoY
            If Vx2 < Vx1 Then
                TempX = Vx1
                Vx1 = Vx2
                Vx2 = TempX
            End If
            If Vy2 < Vy1 Then
                TempX = Vy1
                Vy1 = Vy2
                Vy2 = TempX
            End If

            For ContaRigenera = 0 To RigeneraTot - 1
                ' Points come from the Rigenera list (Entita 1) and are tested on X1,Y1 only.
                If Rigenera(ContaRigenera).Entita = 1 And Rigenera(ContaRigenera).Congelato = 0 And Rigenera(ContaRigenera).Eliminato = 0 Then
                    If Rigenera(ContaRigenera).X1 > Vx1 And Rigenera(ContaRigenera).X1 < Vx2 And Rigenera(ContaRigenera).Y1 > Vy1 And Rigenera(ContaRigenera).Y1 < Vy2 Then
                        Punto(Rigenera(ContaRigenera).IndiceEntita).Selezionato = 1
                        Rigenera(ContaRigenera).Selezionato = 1
                    End If
                End If
            Next
            ' Lines, contours, polylines and rasters are read from their own arrays, skipping
            ' Bloccato as well as Congelato and Eliminato. A line needs both endpoints inside, and
            ' a contour or polyline needs both corners of its Ingombro box inside.
            For ContaRigenera = 0 To LineaTot - 1
                If Linea(ContaRigenera).Bloccato = 0 And Linea(ContaRigenera).Congelato = 0 And Linea(ContaRigenera).Eliminato = 0 Then
                    If Linea(ContaRigenera).X1 > Vx1 And Linea(ContaRigenera).X1 < Vx2 And Linea(ContaRigenera).Y1 > Vy1 And Linea(ContaRigenera).Y1 < Vy2 And
                        Linea(ContaRigenera).X2 > Vx1 And Linea(ContaRigenera).X2 < Vx2 And Linea(ContaRigenera).Y2 > Vy1 And Linea(ContaRigenera).Y2 < Vy2 Then
                        Linea(ContaRigenera).Selezionato = 1
                    End If
                End If
            Next
            'Seleziono Tutti i Contorni 7
            For ContaRigenera = 0 To SetteTot - 1
                If ContornoSette(ContaRigenera).Bloccato = 0 And ContornoSette(ContaRigenera).Congelato = 0 And ContornoSette(ContaRigenera).Eliminato = 0 Then
                    If ContornoSette(ContaRigenera).Ingombrox1 > Vx1 And ContornoSette(ContaRigenera).Ingombrox1 < Vx2 And
                    ContornoSette(ContaRigenera).IngombroY1 > Vy1 And ContornoSette(ContaRigenera).IngombroY1 < Vy2 And
                    ContornoSette(ContaRigenera).Ingombrox2 > Vx1 And ContornoSette(ContaRigenera).Ingombrox2 < Vx2 And
                    ContornoSette(ContaRigenera).IngombroY2 > Vy1 And
                    ContornoSette(ContaRigenera).IngombroY2 < Vy2 Then
                        ContornoSette(ContaRigenera).Selezionato = 1
                    End If
                End If
            Next

            For ContaRigenera = 0 To PolilineaTot - 1
                If Polilinea(ContaRigenera).Bloccato = 0 And Polilinea(ContaRigenera).Congelato = 0 And Polilinea(ContaRigenera).Eliminato = 0 Then
                    If Polilinea(ContaRigenera).Ingombrox1 > Vx1 And Polilinea(ContaRigenera).Ingombrox1 < Vx2 And
                        Polilinea(ContaRigenera).IngombroY1 > Vy1 And Polilinea(ContaRigenera).IngombroY1 < Vy2 And
                        Polilinea(ContaRigenera).Ingombrox2 > Vx1 And Polilinea(ContaRigenera).Ingombrox2 < Vx2 And
                        Polilinea(ContaRigenera).IngombroY2 > Vy1 And
                        Polilinea(ContaRigenera).IngombroY2 < Vy2 Then
                        Polilinea(ContaRigenera).Selezionato = 1
                    End If
                End If
            Next

            'Seleziona Le immagini Tutta Compresa
            For ContaRigenera = 0 To RasterTot - 1
                ' Whole-image test on the shifted corners X,Y and X2,Y2.
                If Raster(ContaRigenera).Eliminato = 0 And Raster(ContaRigenera).Congelato = 0 And Raster(ContaRigenera).Bloccato = 0 Then
                    If (Raster(ContaRigenera).X + Raster(ContaRigenera).Spostamentox) > Vx1 And (Raster(ContaRigenera).X + Raster(ContaRigenera).Spostamentox) < Vx2 And
                        (Raster(ContaRigenera).Y + Raster(ContaRigenera).SpostamentoY) > Vy1 And (Raster(ContaRigenera).Y + Raster(ContaRigenera).SpostamentoY) < Vy2 And
                        (Raster(ContaRigenera).X + Raster(ContaRigenera).Spostamentox) > Vx1 And (Raster(ContaRigenera).X2 + Raster(ContaRigenera).Spostamentox) < Vx2 And
                        (Raster(ContaRigenera).Y2 + Raster(ContaRigenera).SpostamentoY) > Vy1 And (Raster(ContaRigenera).Y2 + Raster(ContaRigenera).SpostamentoY) < Vy2 Then
                        Raster(ContaRigenera).Selezionato = 1
                    End If
                End If
            Next
        End If
        ' Both modes end by regenerating and resetting PrimoPunto to 0.
        RigeneraTutto()
        PrimoPunto = 0
    End Sub
    ''' <summary>
    ''' Seeds the four Limite fields for CalcolaLimitiDisegno. The fallback is the rectangle 0..100
    ''' on both axes. The first Rigenera entry that is neither Eliminato nor Congelato gives a 1 by
    ''' 1 square at its X1,Y1. Failing that, the extract image is used when MappaSiNo and
    ''' MancaImmagine are both 1, and failing that, the first live raster. The first two sources
    ''' return at once, so the later ones are never consulted.
    ''' </summary>
    Public Sub CalcolaLimiteBase()
        With Configura
            Limitex1 = 0
            LimiteY1 = 0
            Limitex2 = 100
            LimiteY2 = 100
            Dim Conta As Integer
            '3  COMPORRE IL RETTANGOLO CON I RIFERIMENTO DEL PRIMO PUNTO
            If RigeneraTot > 0 Then
                For Conta = 0 To RigeneraTot - 1
                    If Rigenera(Conta).Eliminato = 0 And Rigenera(Conta).Congelato = 0 Then
                        Limitex1 = Rigenera(Conta).X1
                        LimiteY1 = Rigenera(Conta).Y1
                        ' Example: a first live entry at (250, 80) gives the square 250..251 by
                        ' 80..81.
                        Limitex2 = Limitex1 + 1
                        LimiteY2 = LimiteY1 + 1
                        Exit Sub
                    End If
                Next Conta
            End If

            If Configura.MappaSiNo = 1 Then
                If MancaImmagine = 1 Then
                    Limitex1 = EstrattoWegis.X + EstrattoWegis.Spostamentox
                    ' Y2 is taken as the lower bound and Y as the upper, so for the extract and
                    ' for rasters Y is the top edge and Y2 the bottom; the Spostamento fields
                    ' shift both.
                    LimiteY1 = EstrattoWegis.Y2 + EstrattoWegis.SpostamentoY
                    Limitex2 = EstrattoWegis.X2 + EstrattoWegis.Spostamentox
                    LimiteY2 = EstrattoWegis.Y + EstrattoWegis.SpostamentoY
                    Exit Sub
                End If
            End If

            If RasterTot > 0 Then
                For Conta = 0 To RasterTot - 1
                    If Raster(Conta).Eliminato = 0 And Raster(Conta).Congelato = 0 Then
                        Limitex1 = Raster(Conta).X + Raster(Conta).Spostamentox
                        LimiteY1 = Raster(Conta).Y2 + Raster(Conta).SpostamentoY
                        Limitex2 = Raster(Conta).X2 + Raster(Conta).Spostamentox
                        LimiteY2 = Raster(Conta).Y + Raster(Conta).SpostamentoY
                        Exit For
                    End If
                Next Conta
            End If
        End With
    End Sub
    ''' <summary>
    ''' Widens the base rectangle to take in the extract image (only when BitMap is loaded), every
    ''' live Rigenera entry and, unless CongelaImmagini is 1, every live raster. Entita 2, 7, 70, 80
    ''' and 100 to 104 add both endpoints, Entita 1 and 11 to 13 add X1,Y1 only, and any other code
    ''' is ignored.
    ''' </summary>
    Public Sub CalcolaLimitiDisegno()
        'Calcola i limiti del disegno per lo zoom tutto..
        'Alla riapertura del disegno è utile anche per non perdersi...
        Dim Conta As Long
        CalcolaLimiteBase()
        With Configura
            If .MappaSiNo = 1 Then
                If Not BitMap Is Nothing Then
                    If MancaImmagine = 1 Then
                        If Limitex1 > EstrattoWegis.X + EstrattoWegis.Spostamentox Then Limitex1 = EstrattoWegis.X + EstrattoWegis.Spostamentox
                        If LimiteY1 > EstrattoWegis.Y2 + EstrattoWegis.SpostamentoY Then LimiteY1 = EstrattoWegis.Y2 + EstrattoWegis.SpostamentoY
                        If Limitex2 < EstrattoWegis.X2 + EstrattoWegis.Spostamentox Then Limitex2 = EstrattoWegis.X2 + EstrattoWegis.Spostamentox
                        If LimiteY2 < EstrattoWegis.Y + EstrattoWegis.SpostamentoY Then LimiteY2 = EstrattoWegis.Y + EstrattoWegis.SpostamentoY
                    End If
                End If
            End If

            If RigeneraTot > 0 Then
                For Conta = 0 To RigeneraTot - 1
                    If Rigenera(Conta).Congelato = 0 And Rigenera(Conta).Eliminato = 0 Then
                        Select Case Rigenera(Conta).Entita
                            Case 2, 7, 70, 80, 100, 101, 102, 103, 104
                                ' Example: the base square 250..251 by 80..81 and a line from
                                ' (200,90) to (260,70) widen the extent to 200..260 by 70..90.
                                If Limitex1 > Rigenera(Conta).X1 Then Limitex1 = Rigenera(Conta).X1
                                If LimiteY1 > Rigenera(Conta).Y1 Then LimiteY1 = Rigenera(Conta).Y1
                                If Limitex2 < Rigenera(Conta).X1 Then Limitex2 = Rigenera(Conta).X1
                                If LimiteY2 < Rigenera(Conta).Y1 Then LimiteY2 = Rigenera(Conta).Y1

                                If Limitex1 > Rigenera(Conta).X2 Then Limitex1 = Rigenera(Conta).X2
                                If LimiteY1 > Rigenera(Conta).Y2 Then LimiteY1 = Rigenera(Conta).Y2
                                If Limitex2 < Rigenera(Conta).X2 Then Limitex2 = Rigenera(Conta).X2
                                If LimiteY2 < Rigenera(Conta).Y2 Then LimiteY2 = Rigenera(Conta).Y2

                            Case 1, 11, 12, 13
                                If Limitex1 > Rigenera(Conta).X1 Then Limitex1 = Rigenera(Conta).X1
                                If LimiteY1 > Rigenera(Conta).Y1 Then LimiteY1 = Rigenera(Conta).Y1
                                If Limitex2 < Rigenera(Conta).X1 Then Limitex2 = Rigenera(Conta).X1
                                If LimiteY2 < Rigenera(Conta).Y1 Then LimiteY2 = Rigenera(Conta).Y1
                        End Select
                    End If

                Next Conta
            End If
            If .CongelaImmagini = 0 Then
                If RasterTot > 0 Then
                    Dim Raster_Basso_Sinistra_X As Double, Raster_Basso_Sinistra_Y As Double,
                    Raster_alto_X As Double, Raster_Alto_Y As Double
                    For Conta = 0 To RasterTot - 1
                        If Raster(Conta).Eliminato = 0 And Raster(Conta).Congelato = 0 Then
                            ' Lower-left corner is X,Y2 and upper-right X2,Y, both shifted by the
                            ' raster's Spostamento.
                            Raster_Basso_Sinistra_X = Raster(Conta).X + Raster(Conta).Spostamentox
                            Raster_Basso_Sinistra_Y = Raster(Conta).Y2 + Raster(Conta).SpostamentoY
                            Raster_alto_X = Raster(Conta).X2 + Raster(Conta).Spostamentox
                            Raster_Alto_Y = Raster(Conta).Y + Raster(Conta).SpostamentoY
                            If Limitex1 > Raster_Basso_Sinistra_X Then Limitex1 = Raster_Basso_Sinistra_X
                            If LimiteY1 > Raster_Basso_Sinistra_Y Then LimiteY1 = Raster_Basso_Sinistra_Y
                            If Limitex2 < Raster_alto_X Then Limitex2 = Raster_alto_X
                            If LimiteY2 < Raster_Alto_Y Then LimiteY2 = Raster_Alto_Y
                        End If
                    Next Conta
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Finds the min and max of X1,Y1 over points that are neither Eliminato nor Congelato.
    ''' ContinuaSiNo doubles as the result: it stays -1 when no such point exists, and the
    ''' LimiteMappaPixel fields then keep their old values; otherwise it becomes 1. The first pass
    ''' seeds the box from the first live point so that the second pass needs no sentinel value.
    ''' </summary>
    Public Sub LimitiMappaPixel()
        ContinuaSiNo = -1
        Dim Conta As Long
        With Configura
            For Conta = 0 To PuntoTot - 1
                If Punto(Conta).Eliminato = 0 And Punto(Conta).Congelato = 0 Then
                    ContinuaSiNo = 1
                    LimiteMappaPixelx1 = Punto(Conta).X1
                    LimiteMappaPixelY1 = Punto(Conta).Y1
                    LimiteMappaPixelx2 = Punto(Conta).X1
                    LimiteMappaPixelY2 = Punto(Conta).Y1
                    Exit For
                End If
            Next

            If ContinuaSiNo = -1 Then Exit Sub

            For Conta = 0 To PuntoTot - 1
                If Punto(Conta).Eliminato = 0 And Punto(Conta).Congelato = 0 Then
                    If LimiteMappaPixelx1 > Punto(Conta).X1 Then LimiteMappaPixelx1 = Punto(Conta).X1
                    If LimiteMappaPixelY1 > Punto(Conta).Y1 Then LimiteMappaPixelY1 = Punto(Conta).Y1
                    If LimiteMappaPixelx2 < Punto(Conta).X1 Then LimiteMappaPixelx2 = Punto(Conta).X1
                    If LimiteMappaPixelY2 < Punto(Conta).Y1 Then LimiteMappaPixelY2 = Punto(Conta).Y1
                End If
            Next
        End With
    End Sub
    ''' <summary>
    ''' Fits the extract bitmap into PictureBox1, only when MancaImmagine is 1 and the bitmap is at
    ''' least 10 pixels on each side. Its top-left corner is PosBitmap plus SpostaEstratto, and it
    ''' extends BitMap.Width times ScalaImmagine to the right and BitMap.Height times ScalaImmagine
    ''' downward in world Y.
    ''' </summary>
    Public Sub ZoomImmagineEstratto()
        Dim MANCA1 As Double, MANCA2 As Double, MANCA3 As Double, MANCA4 As Double
        With Configura
            If BitMap.Width < 10 Or BitMap.Height < 10 Then Exit Sub
            If MancaImmagine = 1 Then
                MANCA1 = PosBitmapX + .SpostaEstrattoX
                MANCA2 = PosBitmapY + .SpostaEstrattoY
                MANCA3 = PosBitmapX + .SpostaEstrattoX + BitMap.Width * ScalaImmagine
                MANCA4 = PosBitmapY + .SpostaEstrattoY - BitMap.Height * ScalaImmagine
                Dim ScalaX As Double, ScalaY As Double
                'Calcolo il Nuovo Centro
                ScalaX = Form1.PictureBox1.Width / Math.Abs(MANCA3 - MANCA1)
                ScalaY = Form1.PictureBox1.Height / Math.Abs(MANCA4 - MANCA2)
                ' The smaller scale makes the whole image fit. Example: a 1000 by 800 bitmap at
                ' ScalaImmagine 0.5 placed at (0,400) spans 0..500 by 0..400; in an 800 by 600 box
                ' ScalaX is 1.6 and ScalaY 1.5, so Scala is 1.5.
                If ScalaX < ScalaY Then
                    Scala = ScalaX
                Else
                    Scala = ScalaY
                End If
                ' Centres the image along the axis that has spare room. Continuing the example:
                ' CentroX = 0 - (533.3 - 500)/2 = -16.7 and CentroY = 400 - (400 - 400)/2 = 400.
                CentroX = MANCA1 - (Form1.PictureBox1.Width / Scala - Math.Abs(MANCA1 - MANCA3)) / 2
                CentroY = MANCA2 - (Form1.PictureBox1.Height / Scala - Math.Abs(MANCA2 - MANCA4)) / 2
                Ridisegna2()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Zooms in about the view centre. The centre is recovered from CentroX and CentroY with the
    ''' old scale, Scala grows by Scala/FattoreDiZoom, and CentroX and CentroY are rebuilt around
    ''' the same centre with the new scale. Example: width 800, Scala 2 and CentroX 100 give a
    ''' centre X of 300; with FattoreDiZoom 4, Scala becomes 2.5 and CentroX 300 - 160 = 140.
    ''' </summary>
    Public Sub ZoomPiu()
        Dim CenterOldX As Double, CentroOldY As Double
        CenterOldX = CentroX + Form1.PictureBox1.Width / Scala / 2
        CentroOldY = CentroY - Form1.PictureBox1.Height / Scala / 2
        Scala = Scala + Scala / Configura.FattoreDiZoom

        CentroX = CenterOldX - Form1.PictureBox1.Width / Scala / 2
        CentroY = CentroOldY + Form1.PictureBox1.Height / Scala / 2
        Ridisegna2()
    End Sub
    ''' <summary>
    ''' Same arithmetic as ZoomPiu; no mouse position is read, so the zoom is still about the view
    ''' centre.
    ''' </summary>
    Public Sub ZoomPiuMouse()
        Dim CentroOldX As Double, CentroOldY As Double
        CentroOldX = CentroX + Form1.PictureBox1.Width / Scala / 2
        CentroOldY = CentroY - Form1.PictureBox1.Height / Scala / 2
        Scala = Scala + Scala / Configura.FattoreDiZoom
        CentroX = CentroOldX - Form1.PictureBox1.Width / Scala / 2
        CentroY = CentroOldY + Form1.PictureBox1.Height / Scala / 2
        Ridisegna2()
    End Sub
    ''' <summary>
    ''' Zooms out about the view centre by taking off Scala/FattoreDiZoom. FattoreDiZoom must be
    ''' greater than 1, or Scala falls to zero or below and the divisions that follow give infinite
    ''' or negative results. The steps are not symmetric: with factor 4, zooming in takes Scala 2 to
    ''' 2.5, and zooming out then gives 1.875.
    ''' </summary>
    Public Sub ZoomMenoMouse()
        Dim CentroOldX As Double, CentroOldY As Double
        CentroOldX = CentroX + Form1.PictureBox1.Width / Scala / 2
        CentroOldY = CentroY - Form1.PictureBox1.Height / Scala / 2
        Scala = Scala - Scala / Configura.FattoreDiZoom
        CentroX = CentroOldX - Form1.PictureBox1.Width / Scala / 2
        CentroY = CentroOldY + Form1.PictureBox1.Height / Scala / 2
        Ridisegna2()
    End Sub
    ''' <summary>
    ''' Same arithmetic as ZoomMenoMouse.
    ''' </summary>
    Public Sub ZoomMeno()
        Dim CentroOldX As Double, CentroOldY As Double
        CentroOldX = CentroX + Form1.PictureBox1.Width / Scala / 2
        CentroOldY = CentroY - Form1.PictureBox1.Height / Scala / 2
        Scala = Scala - Scala / Configura.FattoreDiZoom
        CentroX = CentroOldX - Form1.PictureBox1.Width / Scala / 2
        CentroY = CentroOldY + Form1.PictureBox1.Height / Scala / 2
        Ridisegna2()
    End Sub
    ''' <summary>
    ''' Pans by a fraction of the visible height: Height/Scala is that height in world units,
    ''' divided by FattoreDiZoom. Example: a 600 pixel box at Scala 2 with FattoreDiZoom 4 moves
    ''' CentroY by 75 units; Scala is untouched.
    ''' </summary>
    Public Sub Sposta_Basso()
        'Abbassa il Centro..
        CentroY = CentroY + Form1.PictureBox1.Height / Scala / Configura.FattoreDiZoom
        Ridisegna2()
    End Sub
    Public Sub Sposta_Alto()
        'deve alzare il Centro
        CentroY = CentroY - Form1.PictureBox1.Height / Scala / Configura.FattoreDiZoom
        Ridisegna2()
    End Sub
    ''' <summary>
    ''' Horizontal counterpart, moving CentroX by the visible width over FattoreDiZoom; Sinistra
    ''' adds and Destra subtracts.
    ''' </summary>
    Public Sub Sposta_Sinistra()
        CentroX = CentroX + Form1.PictureBox1.Width / Scala / Configura.FattoreDiZoom
        Ridisegna2()
    End Sub
    Public Sub Sposta_Destra()
        CentroX = CentroX - Form1.PictureBox1.Width / Scala / Configura.FattoreDiZoom
        Ridisegna2()
    End Sub
    ''' <summary>
    ''' The toggles below flip a flag between 0 and 1, with any value other than 0 becoming 0, and
    ''' save it with DP_SalvaGeoTGC; those that redraw call Ridisegna2 or RigeneraTutto only after
    ''' the save.
    ''' </summary>
    Public Sub AliasingSiNo()
        If Configura.AntiAliasing = 0 Then
            Configura.AntiAliasing = 1
        Else
            Configura.AntiAliasing = 0
        End If
        DP_SalvaGeoTGC()
        Ridisegna2()
    End Sub
    Public Sub ContornoEstratto()
        If Configura.ContornoMappa = 0 Then
            Configura.ContornoMappa = 1
        Else
            Configura.ContornoMappa = 0
        End If
        DP_SalvaGeoTGC()
        Ridisegna2()
    End Sub
    Public Sub LimitiDisegno()
        If Configura.IngombroDisegno = 0 Then
            Configura.IngombroDisegno = 1
        Else
            Configura.IngombroDisegno = 0
        End If
        DP_SalvaGeoTGC()
        Ridisegna2()
    End Sub
    Public Sub Misurate_SINO()
        If Configura.MisurateSiNo = 0 Then
            Configura.MisurateSiNo = 1
        Else
            Configura.MisurateSiNo = 0
        End If
        DP_SalvaGeoTGC()
        RigeneraTutto()
    End Sub
    Public Sub Descrizioni_SiNo()
        If Configura.PDescrizioneSiNo = 0 Then
            Configura.PDescrizioneSiNo = 1
        Else
            Configura.PDescrizioneSiNo = 0
        End If
        DP_SalvaGeoTGC()
        Ridisegna2()
    End Sub
    Public Sub Quote_SINO()
        With Configura
            If .PQuoteSiNo = 0 Then
                .PQuoteSiNo = 1
            Else
                .PQuoteSiNo = 0
            End If
            DP_SalvaGeoTGC()
            Ridisegna2()
        End With
    End Sub
    Public Sub Nomi_SINO()
        With Configura
            If .PNomiSino = 0 Then
                .PNomiSino = 1
            Else
                .PNomiSino = 0
            End If
            DP_SalvaGeoTGC()
            Ridisegna2()
        End With
    End Sub
    ''' <summary>
    ''' This and the next three toggles save the flag without any redraw call.
    ''' </summary>
    Public Sub UnisciConPuntoPrecedenteSINO()
        With Configura
            If .UnisciConPuntoPrecedente = 0 Then
                .UnisciConPuntoPrecedente = 1
            Else
                .UnisciConPuntoPrecedente = 0
            End If
            DP_SalvaGeoTGC()
        End With
    End Sub
    Public Sub SpostaLineaConPuntoSINO()
        With Configura
            If .SpostaLineaConPunto = 0 Then
                .SpostaLineaConPunto = 1
            Else
                .SpostaLineaConPunto = 0
            End If
            DP_SalvaGeoTGC()
        End With
    End Sub
    Public Sub AggiungiPuntiEstremolineaSINO()
        With Configura
            If .AggiungiPuntoEstremoLinea = 0 Then
                .AggiungiPuntoEstremoLinea = 1
            Else
                .AggiungiPuntoEstremoLinea = 0
            End If
            DP_SalvaGeoTGC()
        End With
    End Sub
    Public Sub RiapriUltimoSINO()
        With Configura
            If .UltiMoSINO = 0 Then
                .UltiMoSINO = 1
            Else
                .UltiMoSINO = 0
            End If
            DP_SalvaGeoTGC()
        End With
    End Sub
    Public Sub LineeSINO_SINO()
        With Configura
            If .PLineeSINO = 0 Then
                .PLineeSINO = 1
            Else
                .PLineeSINO = 0
            End If
            DP_SalvaGeoTGC()
            RigeneraTutto()
        End With
    End Sub
    Public Sub ImageFrame_SiNo()
        With Configura
            If .ImageFrame = 0 Then
                .ImageFrame = 1
            Else
                .ImageFrame = 0
            End If
            DP_SalvaGeoTGC()
            RigeneraTutto()
        End With
    End Sub
    ''' <summary>
    ''' Also decides whether CalcolaLimitiDisegno counts rasters in the extent: with CongelaImmagini
    ''' at 1 they are left out of Zoom_Tutto's fit.
    ''' </summary>
    Public Sub CongelaImmagini_SiNo()
        With Configura
            If .CongelaImmagini = 0 Then
                .CongelaImmagini = 1
            Else
                .CongelaImmagini = 0
            End If
            DP_SalvaGeoTGC()
            RigeneraTutto()
        End With
    End Sub
    ''' <summary>
    ''' CalcolaLimiteBase and CalcolaLimitiDisegno use the extract image for the extent only while
    ''' MappaSiNo is 1.
    ''' </summary>
    Public Sub RasterEstratto_Sino()
        With Configura
            If .MappaSiNo = 0 Then
                .MappaSiNo = 1
            Else
                .MappaSiNo = 0
            End If
            DP_SalvaGeoTGC()
            RigeneraTutto()
        End With
    End Sub

    ''' <summary>
    ''' Not a plain toggle: switching on also sets EstrattoSiNo to 1, and switching off also clears
    ''' MisurateSiNo while leaving EstrattoSiNo as it was.
    ''' </summary>
    Public Sub PuntiEstratto_Sino()
        With Configura
            If .PuntiEstrattoSiNo = 0 Then
                .PuntiEstrattoSiNo = 1
                .EstrattoSiNo = 1
            Else
                .PuntiEstrattoSiNo = 0
                .MisurateSiNo = 0
            End If
            DP_SalvaGeoTGC()
            RigeneraTutto()
        End With
    End Sub
    ''' <summary>
    ''' SnapPunto and the other snap flags below have no leading dot, so they name variables
    ''' directly rather than members of Configura.
    ''' </summary>
    Public Sub SnapPuntoSiNo()
        With Configura
            If SnapPunto = 0 Then
                SnapPunto = 1
            Else
                SnapPunto = 0
            End If
            DP_SalvaGeoTGC()
            RigeneraTutto()
        End With
    End Sub
    Public Sub SnapLiberoSiNo()
        With Configura
            If SnapLibero = 0 Then
                SnapLibero = 1
            Else
                SnapLibero = 0
            End If
            DP_SalvaGeoTGC()
            RigeneraTutto()
        End With
    End Sub
    Public Sub SnapFineSiNo()
        With Configura
            If SnapFine = 0 Then
                SnapFine = 1
            Else
                SnapFine = 0
            End If
            DP_SalvaGeoTGC()
            RigeneraTutto()
        End With
    End Sub
    Public Sub SnapOrtoSiNo()
        With Configura
            If SnapPerpendicolare = 0 Then
                SnapPerpendicolare = 1
            Else
                SnapPerpendicolare = 0
            End If
            DP_SalvaGeoTGC()
            RigeneraTutto()
        End With
    End Sub
    Public Sub SnapMedioSiNo()
        With Configura
            If SnapMedio = 0 Then
                SnapMedio = 1
            Else
                SnapMedio = 0
            End If
            DP_SalvaGeoTGC()
            RigeneraTutto()
        End With
    End Sub
    Public Sub SnapQuadranteSiNo()
        With Configura
            If SnapQuadrante = 0 Then
                SnapQuadrante = 1
            Else
                SnapQuadrante = 0
            End If
            DP_SalvaGeoTGC()
            RigeneraTutto()
        End With
    End Sub
    Public Sub SnapVicinoSiNo()
        With Configura
            If SnapVicino = 0 Then
                SnapVicino = 1
            Else
                SnapVicino = 0
            End If
            DP_SalvaGeoTGC()
            RigeneraTutto()
        End With
    End Sub
    Public Sub SnapIncrocioSiNo()
        With Configura
            If SnapIncrocio = 0 Then
                SnapIncrocio = 1
            Else
                SnapIncrocio = 0
            End If
            DP_SalvaGeoTGC()
            RigeneraTutto()
        End With
    End Sub
    Public Sub AreaParticelle_Sino()
        With Configura
            If .AreaParticelleSiNo = 0 Then
                .AreaParticelleSiNo = 1
            Else
                .AreaParticelleSiNo = 0
            End If
            DP_SalvaGeoTGC()
            RigeneraTutto()
        End With
    End Sub
    ''' <summary>
    ''' Borrows the shared colour dialog by swapping. The current default colour is put aside and
    ''' ColoreDefault is set to the extract point colour for the dialog to work on. After the dialog
    ''' closes, the result is copied to ColorePuntiEstratto only if ContinuaSiNo is 1. ColoreDefault
    ''' is restored in either case, so a cancelled dialog changes nothing.
    ''' </summary>
    Public Sub ColoreFontEstratto()
        ' Comando_Disegno holds this code while the modal dialog is open and is reset to 0
        ' afterwards.
        Comando_Disegno = Estratto_ColorePunti
        Dim ColoreAppoggio As String
        With Configura
            ColoreAppoggio = .ColoreDefault
            .ColoreDefault = .ColorePuntiEstratto
            ElencoColoriConNome.ShowDialog()
            If ContinuaSiNo = 1 Then .ColorePuntiEstratto = .ColoreDefault
            .ColoreDefault = ColoreAppoggio
            Comando_Disegno = 0
            RigeneraTutto()
        End With
    End Sub
    ''' <summary>
    ''' After ListaFont closes, Configura.FontDefault is copied into FontEstratto only when
    ''' ContinuaSiNo is 1; FontDefault itself is left as it stands after the dialog, with no restore
    ''' as in ColoreFontEstratto.
    ''' </summary>
    Public Sub CambiaFontEstratto()
        ListaFont.ShowDialog()
        If ContinuaSiNo = 1 Then Configura.FontEstratto = Configura.FontDefault
        RigeneraTutto()
    End Sub
    ''' <summary>
    ''' Not a toggle: sets PNomiSino, PLineeSINO, PQuoteSiNo and PDescrizioneSiNo to 0 whatever
    ''' their current values and regenerates, without calling DP_SalvaGeoTGC.
    ''' </summary>
    Public Sub RipristinaTuttoSiNo()
        With Configura
            .PNomiSino = 0
            .PLineeSINO = 0
            .PQuoteSiNo = 0
            .PDescrizioneSiNo = 0
            RigeneraTutto()
        End With
    End Sub
End Module
