' Renders the current view into a new bitmap and shows it in Form1.PictureBox1. Layers are drawn
' in order: the map bitmap, the raster images, then the Rigenera segment and point records, then
' the extents rectangle, highlight lines and selection handles, with the status bar refreshed
' last. World coordinates become pixels as (X - CentroX) * Scala across and (Y - CentroY) * Scala
' * -1 down, so CentroX/CentroY are the world position of the top-left corner. The Rigenera* subs
' fill the record list by staging coordinates in Configura's X1..Z2 fields before each
' AggiungiRigenera call. Anteprima2Punti stores one preview entry and then calls Ridisegna2.
Imports System.Runtime.InteropServices
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports RenlaTia.Form1


Module Ridisegna

    ''' <summary>
    ''' Bitmap currently assigned to PictureBox1. Each Ridisegna2 call replaces it and disposes the
    ''' previous one only after the picture box has the new one.
    ''' </summary>
    Public ImmagineDisegno As Bitmap

    ''' <summary>
    ''' Full redraw. A fresh bitmap is painted through a single Graphics object that is disposed in
    ''' the Finally block even if drawing throws. The bitmap is then handed to the picture box, and
    ''' the labels and buttons of the status strip are updated from Configura.
    ''' </summary>
    Sub Ridisegna2()

        Dim I As Long
        Dim colore As String
        Dim PosizioneY As Single
        Dim PosizioneX As Single
        Dim LarghezzaN As Single
        Dim AltezzaN As Single
        Dim Larghezza As Single
        Dim Altezza As Single
        Dim X1N As Single
        Dim Y1N As Single
        Dim X2N As Single
        Dim Y2N As Single
        Dim X1 As Single
        Dim Y1 As Single
        Dim X2 As Single
        Dim Y2 As Single
        Dim PosX As Single
        Dim PosY As Single
        Dim NoPlotMaxX As Double
        Dim NoPlotMaxY As Double
        Dim Decimali As Integer
        Dim decx As String
        Dim colore2 As String
        Dim Lettura As Boolean
        Dim QuotaQ As String
        Dim Zecche As Integer
        Dim ColoreTemp As String

        Dim SpegniSiNo As Integer
        Dim Giro As Long
        Dim Testo As String
        Dim VAR1 As Object
        Dim VAR2 As Object
        Dim Numerodistringhe As Long

        ' Measures the whole redraw; the elapsed milliseconds are written to ToolStripLabel1 at
        ' the end.
        Dim Timer As Stopwatch
        Dim ImmagineVecchia As Bitmap

        Timer = Stopwatch.StartNew()

        ' ColoreDefault is saved here and written back after drawing, so nothing done during the
        ' redraw changes it.
        ColoreTemp = Configura.ColoreDefault

        'Controllo finestra
        NoPlotMaxX = 0
        NoPlotMaxY = 0

        With Configura

            ' Every redraw starts by setting the dash styles of the shared pens to fixed values,
            ' so styles changed during an earlier pass do not carry over. For example,
            ' PennaSelezioneLinee is restyled further down.
            ConfiguraGrafica.PennaCursori.DashStyle = DashStyle.Solid
            ConfiguraGrafica.PennaMisurate.DashStyle = DashStyle.Dash
            ConfiguraGrafica.PennaMosaico.DashStyle = DashStyle.Solid
            ConfiguraGrafica.PennaContornoEstratto.DashStyle = DashStyle.Solid
            ConfiguraGrafica.PennasCHEMA.DashStyle = DashStyle.Dash
            ConfiguraGrafica.PennasCHEMAStazioni.DashStyle = DashStyle.Dash
            ConfiguraGrafica.PennasCHEMAPieffe.DashStyle = DashStyle.Solid
            ConfiguraGrafica.TratteggiEstratto.DashStyle = DashStyle.Dash
            ConfiguraGrafica.PennaIngombroDisegno.DashStyle = DashStyle.DashDotDot
            ConfiguraGrafica.PennaIngombroDisegno.Width = 2
            ConfiguraGrafica.PennaSelezione.DashStyle = DashStyle.Solid
            ' The old bitmap is kept so it can be disposed only after the picture box points at
            ' the new one.
            ImmagineVecchia = ImmagineDisegno
            ImmagineDisegno = New Bitmap(Form1.PictureBox1.Width, Form1.PictureBox1.Height)
            ' Pixels in the background colour become transparent, and the picture box BackColor,
            ' set at the end, then shows through.
            ImmagineDisegno.MakeTransparent(System.Drawing.Color.FromName(.ColoreFondo))

        End With

        Larghezza = Form1.PictureBox1.Width
        Altezza = Form1.PictureBox1.Height

        ' Visible width in world units: 800 pixels at Scala 2 gives 400.
        Dim LimiteOrizzontale As Double = Larghezza / Scala

        ' World coordinates of the right and bottom edges. With an 800x600 box and Scala 2,
        ' CentroX2 = CentroX + 400 and CentroY2 = CentroY - 300. The Y value is subtracted because
        ' world Y grows upward while screen Y grows downward.
        CentroX2 = CentroX + (Form1.PictureBox1.Width / Scala)
        CentroY2 = CentroY - (Form1.PictureBox1.Height / Scala)

        Dim VisualizzaSiNo As Integer = 1

        ' Zero string used as the decimal part of the elevation format. DecimaliQuote = 3 gives
        ' "000".
        decx = StrDup(Configura.DecimaliQuote, "0")

        Dim g As Graphics = Graphics.FromImage(ImmagineDisegno)

        Try

            Dim contorno As Integer = 1
            Dim lineaOriz As Single
            Dim lineaVert As Single

            Dim larg As Single
            Dim alt As Single

            ' The map bitmap is drawn only when MappaSiNo is positive and MancaImmagine is 1. Its
            ' position is PosBitmapX/Y shifted by SpostaEstrattoX/Y, and its size is scaled by
            ' both ScalaImmagine and Scala.
            If Configura.MappaSiNo > 0 Then
                If MancaImmagine = 1 Then 'Stampa Bitmap a monitor
                    ' Example: Scala 2, CentroX 100 and a world X of 150 give 100 pixels from the
                    ' left. CentroY 500 and a world Y of 480 give (480 - 500) * 2 * -1 = 40 pixels
                    ' down.
                    lineaOriz = ((PosBitmapX - CentroX) + Configura.SpostaEstrattoX) * Scala
                    lineaVert = ((PosBitmapY - CentroY) + Configura.SpostaEstrattoY) * Scala * -1
                    larg = BitMap.Width * ScalaImmagine * Scala
                    alt = BitMap.Height * ScalaImmagine * Scala * 1
                    ' The image is skipped only when its pixel rectangle lies wholly to the right
                    ' of, left of, below or above the box. Any overlap draws it.
                    If lineaOriz > Larghezza Then VisualizzaSiNo = -1
                    If lineaOriz + larg < 0 Then VisualizzaSiNo = -1
                    If lineaVert > Altezza Then VisualizzaSiNo = -1
                    If lineaVert + alt < 0 Then VisualizzaSiNo = -1

                    If VisualizzaSiNo = 1 Then
                        ' With AntiAliasing below 1, scaled images use nearest-neighbour sampling,
                        ' so enlarged pixels stay square instead of being blended.
                        If Configura.AntiAliasing < 1 Then g.InterpolationMode = InterpolationMode.NearestNeighbor
                        BitMap.MakeTransparent(Color.Transparent)
                        g.DrawImage(BitMap, lineaOriz, lineaVert, larg, alt)
                        If Configura.ContornoMappa = 1 Then
                            g.DrawRectangle(ConfiguraGrafica.PennaContornoEstratto, lineaOriz, lineaVert, larg, alt)
                        End If
                    End If
                End If
            End If

            Dim BaseMinima As Double

            ' Setting CongelaImmagini to any nonzero value skips every raster image. Individual
            ' images are also skipped when frozen, deleted or without a loaded image.
            If RasterTot > 0 And Configura.CongelaImmagini = 0 Then

                For I = 0 To RasterTot - 1

                    If Raster(I).Congelato = 0 Then
                        If Raster(I).Immagine IsNot Nothing And Raster(I).Eliminato = 0 Then
                            VisualizzaSiNo = 1
                            Raster(I).Immagine.MakeTransparent(Drawing.Color.White)
                            ' Culling is done in world units against CentroX..CentroX2 and
                            ' CentroY2..CentroY, after shifting each image by its own Spostamento
                            ' offsets. Raster Y is treated as the top edge and Y2 as the bottom
                            ' edge.
                            If (Raster(I).X + Raster(I).Spostamentox) > CentroX2 Then VisualizzaSiNo = -1
                            If (Raster(I).X2 + Raster(I).Spostamentox) < CentroX Then VisualizzaSiNo = -1
                            If (Raster(I).Y + Raster(I).SpostamentoY) < CentroY2 Then VisualizzaSiNo = -1
                            If (Raster(I).Y2 + Raster(I).SpostamentoY) > CentroY Then VisualizzaSiNo = -1
                            If VisualizzaSiNo = 1 Then
                                lineaOriz = ((Raster(I).X - CentroX) + Raster(I).Spostamentox) * Scala
                                lineaVert = ((Raster(I).Y - CentroY) + Raster(I).SpostamentoY) * Scala * -1
                                larg = (Raster(I).Immagine.Width * Raster(I).Scala) * Scala
                                alt = (Raster(I).Immagine.Height * Raster(I).Scala) * Scala
                                If Configura.AntiAliasing < 1 Then g.InterpolationMode = InterpolationMode.NearestNeighbor
                                ' The image is painted only if its Base exceeds a tenth of the
                                ' visible world width; otherwise just its outline is drawn. With
                                ' 400 units visible, the limit is 40, so smaller images appear as
                                ' rectangles when zoomed out.
                                If Raster(I).Base > (LimiteOrizzontale / 10) Then
                                    If Raster(I).Rotazione <> 0 Then
                                        ' Rotation is about the image centre: the origin is moved
                                        ' to the centre, rotated by Rotazione degrees, and the
                                        ' image is drawn centred there. ResetTransform is
                                        ' required, or every later drawing call would be rotated
                                        ' too. The frame and selection rectangles are always drawn
                                        ' unrotated.
                                        g.TranslateTransform(lineaOriz + larg / 2, lineaVert + alt / 2)
                                        g.RotateTransform(Raster(I).Rotazione)
                                        g.DrawImage(Raster(I).Immagine, -larg / 2, -alt / 2, larg, alt)
                                        g.ResetTransform()
                                    Else
                                        g.DrawImage(Raster(I).Immagine, lineaOriz, lineaVert, larg, alt)
                                    End If
                                Else
                                    g.DrawRectangle(ConfiguraGrafica.PennaMosaico, lineaOriz, lineaVert, larg, alt)
                                End If
                                ' When ImageFrame is 0, every visible image also gets its short
                                ' name at the top-left corner and an outline.
                                If Configura.ImageFrame = 0 Then
                                    g.DrawString(Raster(I).NomeCorto, drawFont, drawBrush, lineaOriz, lineaVert)
                                    g.DrawRectangle(ConfiguraGrafica.PennaMosaico, lineaOriz, lineaVert, larg, alt)
                                End If
                                ' A selected image gets an outline plus 8x8 squares centred on its
                                ' four corners. The colour is Green on a Black background and
                                ' LightGreen otherwise.
                                If Raster(I).Selezionato = 1 Then
                                    If Configura.ColoreFondo = "Black" Then
                                        ConfiguraGrafica.PennaSelezione.Color = Color.FromName("Green")
                                    Else
                                        ConfiguraGrafica.PennaSelezione.Color = Color.FromName("LightGreen")
                                    End If
                                    g.DrawRectangle(ConfiguraGrafica.PennaSelezione, lineaOriz, lineaVert, larg, alt)
                                    g.DrawRectangle(ConfiguraGrafica.PennaSelezione, lineaOriz - 4, lineaVert - 4, 8, 8)
                                    g.DrawRectangle(ConfiguraGrafica.PennaSelezione, lineaOriz + larg - 4, lineaVert - 4, 8, 8)
                                    g.DrawRectangle(ConfiguraGrafica.PennaSelezione, lineaOriz - 4, lineaVert + alt - 4, 8, 8)
                                    g.DrawRectangle(ConfiguraGrafica.PennaSelezione, lineaOriz + larg - 4, lineaVert + alt - 4, 8, 8)
                                End If
                            End If
                        End If

                    End If

                Next

            End If

            ' Restored before the vector entities so that nearest-neighbour mode set for the
            ' images does not apply to them.
            g.InterpolationMode = InterpolationMode.Default

            '1,2,10,11,12,13,81,82 Punti
            '20,25,101,102,103     spline e linea
            '70,77                 linea spezzata

            For I = 0 To RigeneraTot - 1

                Select Case Rigenera(I).Entita

                    ' Each record in these cases is one segment from (X1,Y1) to (X2,Y2), drawn
                    ' with the record's own colour, dash style and width.
                    Case 2, 7, 20, 70, 77, 80, 100, 101, 102, 103, 104, 105, 700 'Linea singola

                        X1 = ((Rigenera(I).X1 - CentroX) * Scala)
                        Y1 = ((Rigenera(I).Y1 - CentroY) * Scala * -1)
                        X2 = ((Rigenera(I).X2 - CentroX) * Scala)
                        Y2 = ((Rigenera(I).Y2 - CentroY) * Scala * -1)
                        ContinuaSiNo = 1
                        ' A segment is skipped only when both ends are beyond the same edge. A
                        ' segment whose ends lie outside on different sides is still drawn,
                        ' because it may cross the view.
                        If X1 < 0 And X2 < 0 Then ContinuaSiNo = -1
                        If Y1 < 0 And Y2 < 0 Then ContinuaSiNo = -1
                        If X1 > Larghezza And X2 > Larghezza Then ContinuaSiNo = -1
                        If Y1 > Altezza And Y2 > Altezza Then ContinuaSiNo = -1
                        If ContinuaSiNo = 1 Then
                            colore = Rigenera(I).Colore
                            If colore = "" Then colore = "Red"
                            ConfiguraGrafica.PennaLinea.Color = System.Drawing.Color.FromName(colore)
                            ' PennaLinea is shared, so its colour, dash style and width are set
                            ' again for every segment. An empty colour falls back to Red.
                            ConfiguraGrafica.PennaLinea.DashStyle = Rigenera(I).Tratteggio
                            ConfiguraGrafica.PennaLinea.Width = Rigenera(I).Spessore
                            g.DrawLine(ConfiguraGrafica.PennaLinea, X1, Y1, X2, Y2)
                        End If

                    ' Point records: a cross, an optional leader line, then the name, description
                    ' and elevation stacked downward. The font and brushes are rebuilt per point
                    ' from the record's font name and size.
                    Case 1, 10, 11, 12, 13, 81, 82 'PUNTi

                        colore = Rigenera(I).Colore

                        colore = Rigenera(I).Colore
                        If colore = "" Then colore = "Red"

                        ' The previous brush and font are disposed before being replaced so that
                        ' GDI handles are not left open on every point.
                        If ConfiguraGrafica.PennaNomiPunti IsNot Nothing Then ConfiguraGrafica.PennaNomiPunti.Dispose()
                        ConfiguraGrafica.PennaNomiPunti = New SolidBrush(System.Drawing.Color.FromName(colore))

                        If ConfiguraGrafica.drawPunti IsNot Nothing Then ConfiguraGrafica.drawPunti.Dispose()
                        ConfiguraGrafica.drawPunti = New Font(Rigenera(I).Font, Rigenera(I).HFont, FontStyle.Regular)
                        ' Arm length of the cross is a quarter of the font height. With a 16-pixel
                        ' font the cross spans 4 pixels each way.
                        Zecche = ConfiguraGrafica.drawPunti.Height / 4
                        X1 = ((Rigenera(I).X1 - CentroX) * Scala)
                        Y1 = ((Rigenera(I).Y1 - CentroY) * Scala * -1) - Zecche
                        X2 = ((Rigenera(I).X1 - CentroX) * Scala)
                        Y2 = ((Rigenera(I).Y1 - CentroY) * Scala * -1) + Zecche

                        ' Y1 here is already raised by Zecche, so a point less than one arm length
                        ' below the top edge is not drawn. The point must lie strictly inside the
                        ' box.
                        If X1 > 0 And X1 < Larghezza _
                            And Y1 > 0 And Y1 < Altezza Then

                            ' Entity 11 uses the record's colour for its cross. All other point
                            ' entities take the symbol colour from the archive point at
                            ' IndiceEntita.
                            If Rigenera(I).Entita = 11 Then
                                colore = Rigenera(I).Colore
                            Else
                                colore = ArchivioEntita.Punto(Rigenera(I).IndiceEntita).ColoreSimbolo
                            End If
                            If colore = "" Then colore = "Red"
                            ' Only Black and White backgrounds are handled: a colour equal to the
                            ' background is swapped for the opposite one so the cross stays
                            ' visible.
                            If Configura.ColoreFondo = "Black" And colore = Configura.ColoreFondo Then
                                colore = "White"
                            ElseIf Configura.ColoreFondo = "White" And colore = Configura.ColoreFondo Then
                                colore = "Black"
                            End If
                            ConfiguraGrafica.PennaPunti.Color = System.Drawing.Color.FromName(colore)
                            g.DrawLine(ConfiguraGrafica.PennaPunti, X1, Y1, X2, Y2)
                            X1 = ((Rigenera(I).X1 - CentroX) * Scala) - Zecche
                            Y1 = ((Rigenera(I).Y1 - CentroY) * Scala * -1)
                            X2 = ((Rigenera(I).X1 - CentroX) * Scala) + Zecche
                            Y2 = ((Rigenera(I).Y1 - CentroY) * Scala * -1)
                            g.DrawLine(ConfiguraGrafica.PennaPunti, X1, Y1, X2, Y2)

                            'quota estrusa e/o enna
                            X1 = (((Rigenera(I).X1 - CentroX) + Rigenera(I).X2) * Scala)
                            Y1 = (((Rigenera(I).Y1 - CentroY) + Rigenera(I).Y2) * Scala * -1)
                            X2 = ((Rigenera(I).X1 - CentroX) * Scala)
                            Y2 = ((Rigenera(I).Y1 - CentroY) * Scala * -1)
                            ' For points, the record's X2/Y2 hold a world offset for the label.
                            ' The labels start at the offset position, and a leader line back to
                            ' the point is drawn only when the offset is nonzero.
                            If Rigenera(I).X2 <> 0 Or Rigenera(I).Y2 <> 0 Then g.DrawLine(ConfiguraGrafica.PennaPunti, X1, Y1, X2, Y2)
                            ' Except for entities 11 and 82, the label block begins one font
                            ' height above the anchor, so the name sits above the point.
                            If Rigenera(I).Entita <> 11 And Rigenera(I).Entita <> 82 Then
                                Y1 = Y1 - ConfiguraGrafica.drawPunti.Height
                            End If
                            ' Entity 11 shows its name only when PuntiEstrattoSiNo is 1, and 12/13
                            ' always show it. Entities 1, 10, 81 and 82 show it only when
                            ' PNomiSino is 0.
                            Select Case Rigenera(I).Entita
                                Case 11
                                    If Configura.PuntiEstrattoSiNo = 1 Then
                                        g.DrawString(Trim(Rigenera(I).Nome), ConfiguraGrafica.drawPunti, ConfiguraGrafica.PennaNomiPunti, X1, Y1)
                                    End If
                                    Y1 = Y1 + ConfiguraGrafica.drawPunti.Height
                                Case 12, 13
                                    g.DrawString(Trim(Rigenera(I).Nome), ConfiguraGrafica.drawPunti, ConfiguraGrafica.PennaNomiPunti, X1, Y1)
                                    Y1 = Y1 + ConfiguraGrafica.drawPunti.Height
                                Case 1, 10, 81, 82
                                    If Configura.PNomiSino = 0 Then
                                        g.DrawString(Trim(Rigenera(I).Nome), ConfiguraGrafica.drawPunti, ConfiguraGrafica.PennaNomiPunti, X1, Y1)
                                    End If
                            End Select

                            ' Each label line moves Y1 down by the height of the font it used, so
                            ' the description and elevation follow below the name.
                            Y1 = Y1 + ConfiguraGrafica.drawPunti.Height

                            Select Case Rigenera(I).Entita
                                Case 11, 12, 13
                                Case Else
                                    ' An associated point (10) borrows the style of Punto(0), which
                                    ' is blank (no colour, height 0) before the job's first point:
                                    ' its description and elevation are then left out.
                                    If Configura.PDescrizioneSiNo = 0 And ArchivioEntita.Punto(Rigenera(I).IndiceEntita).HDescrizione > 0 Then
                                        colore = ArchivioEntita.Punto(Rigenera(I).IndiceEntita).ColoreDescrizione
                                        If Configura.ColoreFondo = "Black" And colore = Configura.ColoreFondo Then
                                            colore = "White"
                                        ElseIf Configura.ColoreFondo = "White" And colore = Configura.ColoreFondo Then
                                            colore = "Black"
                                        End If
                                        ConfiguraGrafica.PennaDescrizioniPunti.Dispose() : ConfiguraGrafica.drawPunti.Dispose()
                                        ConfiguraGrafica.PennaDescrizioniPunti = New SolidBrush(System.Drawing.Color.FromName(colore))
                                        ConfiguraGrafica.drawPunti = New Font(Rigenera(I).Font, ArchivioEntita.Punto(Rigenera(I).IndiceEntita).HDescrizione, FontStyle.Regular)
                                        Zecche = ConfiguraGrafica.drawPunti.Height / 4
                                        g.DrawString(Rigenera(I).Descrizione, ConfiguraGrafica.drawPunti, ConfiguraGrafica.PennaDescrizioniPunti, X1, Y1)
                                        Y1 = Y1 + ConfiguraGrafica.drawPunti.Height
                                    End If

                            End Select

                            Select Case Rigenera(I).Entita
                                Case 11, 12, 13
                                Case Else
                                    ' The elevation is shown only when PQuoteSiNo is 0 and the
                                    ' archive point has a positive HQuota. The font is rebuilt at
                                    ' that height, and the colour is swapped against the
                                    ' background as for the symbol.
                                    If Configura.PQuoteSiNo = 0 And ArchivioEntita.Punto(Rigenera(I).IndiceEntita).HQuota > 0 Then
                                        colore = ArchivioEntita.Punto(Rigenera(I).IndiceEntita).ColoreQuota
                                        If Configura.ColoreFondo = "Black" And colore = Configura.ColoreFondo Then
                                            colore = "White"
                                        ElseIf Configura.ColoreFondo = "White" And colore = Configura.ColoreFondo Then
                                            colore = "Black"
                                        End If
                                        ConfiguraGrafica.PennaQuotePunti.Dispose() : ConfiguraGrafica.drawPunti.Dispose()
                                        ConfiguraGrafica.PennaQuotePunti = New SolidBrush(System.Drawing.Color.FromName(colore))
                                        ConfiguraGrafica.drawPunti = New Font(Rigenera(I).Font, ArchivioEntita.Punto(Rigenera(I).IndiceEntita).HQuota, FontStyle.Regular)
                                        Zecche = ConfiguraGrafica.drawPunti.Height / 4
                                        ' Z1 is formatted with at least one integer digit and
                                        ' exactly DecimaliQuote decimals. Commas are then replaced
                                        ' by dots, so a locale that uses a decimal comma still
                                        ' shows a dot. Example: 3 decimals and Z1 = 12.5 give
                                        ' "12.500".
                                        g.DrawString(Replace(Format(Rigenera(I).Z1, "############0." & decx), ",", "."), ConfiguraGrafica.drawPunti, ConfiguraGrafica.PennaQuotePunti,
                                                     X1, Y1)
                                    End If
                            End Select

                        End If

                End Select

            Next

            'Limiti disegno
            If Configura.IngombroDisegno = 1 Then
                ' The extents rectangle is anchored at the screen position of Limitex1/LimiteY1.
                ' Its top is Y1 - Y2, so it extends right and upward from that corner, with its
                ' size taken from the absolute differences of the limits.
                X1 = ((Limitex1 - CentroX) * Scala)
                Y1 = ((LimiteY1 - CentroY) * Scala * -1)
                X2 = Math.Abs(Limitex2 - Limitex1) * Scala
                Y2 = Math.Abs(LimiteY2 - LimiteY1) * Scala
                g.DrawRectangle(ConfiguraGrafica.PennaIngombroDisegno, X1, Y1 - Y2, X2, Y2)
            End If

            ' When Evidenzia2punti is 1, a solid line joins the first and second picked points.
            If Configura.Evidenzia2punti = 1 Then
                X1 = ((PrimoPuntoX - CentroX) * Scala)
                Y1 = ((PrimoPuntoY - CentroY) * Scala * -1)
                X2 = ((SecondoPuntoX - CentroX) * Scala)
                Y2 = ((SecondoPuntoY - CentroY) * Scala * -1)
                ConfiguraGrafica.LineaElastica.DashStyle = Drawing2D.DashStyle.Solid
                g.DrawLine(ConfiguraGrafica.LineaElastica, X1, Y1, X2, Y2)
            End If

            ' The highlighted segment stored in ArchivioEntita.EVIDENZIA is drawn as a 4-pixel
            ' Coral dash-dot-dot line.
            If ArchivioEntita.EvidenziaSiNo = 1 Then
                X1 = ((ArchivioEntita.EVIDENZIA.X1 - CentroX) * Scala)
                Y1 = ((ArchivioEntita.EVIDENZIA.Y1 - CentroY) * Scala * -1)
                X2 = ((ArchivioEntita.EVIDENZIA.X2 - CentroX) * Scala)
                Y2 = ((ArchivioEntita.EVIDENZIA.Y2 - CentroY) * Scala * -1)
                ConfiguraGrafica.PennaSelezioneLinee.DashStyle = Drawing2D.DashStyle.DashDotDot
                ConfiguraGrafica.PennaSelezioneLinee.Width = 4
                ConfiguraGrafica.PennaSelezioneLinee.Color = Color.FromName("Coral")
                g.DrawLine(ConfiguraGrafica.PennaSelezioneLinee, X1, Y1, X2, Y2)
            End If

            'Disegna selezione
            If Configura.ColoreFondo = "Black" Then
                ConfiguraGrafica.PennaSelezione.Color = Color.FromName("LightGreen")
            Else
                ConfiguraGrafica.PennaSelezione.Color = Color.FromName("Green")
            End If
            ' Selection marks are drawn in a separate pass after all entities, so they are never
            ' covered by them. The colour is LightGreen on Black and Green otherwise.
            For I = 0 To RigeneraTot - 1

                If Rigenera(I).Selezionato = 1 Then

                    Select Case Rigenera(I).Entita

                        ' A selected segment gets 8x8 squares at each end that lies inside the
                        ' box, a 6x6 square at its midpoint, and a dotted overlay along the whole
                        ' segment.
                        Case 2, 7, 70 'Linea singola

                            X1 = ((Rigenera(I).X1 - CentroX) * Scala)
                            Y1 = ((Rigenera(I).Y1 - CentroY) * Scala * -1)
                            If X1 > 0 And X1 < Larghezza _
                                And Y1 > 0 And Y1 < Altezza Then
                                g.DrawRectangle(ConfiguraGrafica.PennaSelezione, X1 - 4, Y1 - 4, 8, 8)
                            End If

                            X2 = ((Rigenera(I).X2 - CentroX) * Scala)
                            Y2 = ((Rigenera(I).Y2 - CentroY) * Scala * -1)
                            If X2 > 0 And X2 < Larghezza _
                                And Y2 > 0 And Y2 < Altezza Then
                                g.DrawRectangle(ConfiguraGrafica.PennaSelezione, X2 - 4, Y2 - 4, 8, 8)
                            End If

                            ' Midpoint example: ends at world X 10 and 30 give 20, then converted
                            ' with the usual formula.
                            PosX = (((Rigenera(I).X2 + Rigenera(I).X1) / 2) - CentroX) * Scala
                            PosY = (((Rigenera(I).Y2 + Rigenera(I).Y1) / 2) - CentroY) * Scala * -1
                            If PosX > 0 And PosX < Larghezza _
                                And PosY > 0 And PosY < Altezza Then
                                g.DrawRectangle(ConfiguraGrafica.PennaSelezione, PosX - 3, PosY - 3, 6, 6)
                            End If

                            ConfiguraGrafica.PennaSelezioneLinee.DashStyle = Drawing2D.DashStyle.Dot
                            g.DrawLine(ConfiguraGrafica.PennaSelezioneLinee, X1, Y1, X2, Y2)

                        ' Only entity 1 among the point types gets a selection square, centred on
                        ' the point.
                        Case 1

                            X1 = ((Rigenera(I).X1 - CentroX) * Scala)
                            Y1 = ((Rigenera(I).Y1 - CentroY) * Scala * -1)
                            If X1 > 0 And X1 < Larghezza _
                                And Y1 > 0 And Y1 < Altezza Then
                                g.DrawRectangle(ConfiguraGrafica.PennaSelezione, X1 - 4, Y1 - 4, 8, 8)
                            End If

                    End Select

                End If

            Next

        Finally

            ' Disposal is in the Finally block so the Graphics object is released even if drawing
            ' throws.
            If g IsNot Nothing Then
                DirectCast(g, IDisposable).Dispose()
            End If

        End Try

        Form1.PictureBox1.BackColor = System.Drawing.Color.FromName(Configura.ColoreFondo)
        ' The new bitmap is assigned before the old one is disposed, so the picture box never
        ' holds a disposed image.
        Form1.PictureBox1.Image = ImmagineDisegno
        If ImmagineVecchia IsNot Nothing Then ImmagineVecchia.Dispose()

        Form1.Text = "RenlaTia - " & NomeLavoro

        ' This restores the value saved at the start. An empty default then becomes Black before
        ' it colours the status label.
        Configura.ColoreDefault = ColoreTemp

        Form1.ToolStripStatusLabel6.Text = "Layer=" & Configura.LayerCorrente
        If Configura.ColoreDefault = "" Then Configura.ColoreDefault = "Black"
        Form1.ToolStripStatusLabel4.BackColor = Drawing.Color.FromName(Configura.ColoreDefault)
        Form1.ToolStripStatusLabel4.Text = Configura.ColoreDefault

        Form1.ToolStripStatusLabel7.Text = "Font =" & Configura.FontDefault

        Form1.ToolStripStatusLabel8.Text = Configura.NumeroUndo

        ' Equals 20 / Scala, the world length of 20 pixels. At Scala 2 it is 10 units, so it
        ' shrinks as the view is zoomed in.
        Configura.Intorno = (1 / Scala * 0.02) * 1000

        ' ToolStripButton8 is enabled only while NumeroUndo is positive. ToolStripButton13 is
        ' enabled only while NumeroUndo is below FineUndo.
        If Configura.NumeroUndo > 0 Then
            Form1.ToolStripButton8.Enabled = True
        Else
            Form1.ToolStripButton8.Enabled = False
        End If

        If Configura.NumeroUndo < Configura.FineUndo Then
            Form1.ToolStripButton13.Enabled = True
        Else
            Form1.ToolStripButton13.Enabled = False
        End If

        Timer.Stop()

        ' Shows the time of this redraw in milliseconds.
        Form1.ToolStripLabel1.Text = Timer.ElapsedMilliseconds

    End Sub

    ''' <summary>
    ''' Turns each live contour into segment records (entity 7). Ordinary contours become
    ''' consecutive point-to-point segments coloured by their cadastral code. SQUADRO contours
    ''' become two orange segments built from three named points. The shared first/second point
    ''' globals are used for the lookups and restored at the end.
    ''' </summary>
    Sub RigeneraSette()

        Dim I1 As Long
        Dim C1 As String = ""
        Dim VAR1, VAR22, VAR8
        Dim var6 As String = ""
        Dim I2 As Long
        Dim colore As String = "RC"
        Dim entita As Integer
        Dim PuntoClick As String
        Dim Char1 As Integer
        Dim Spess As Single
        Dim Giro As Integer
        Dim CS As Integer

        Dim PrimoPuntoNomeTemp As String = PrimoPuntoNome
        Dim PrimoPuntoXTemp As Double = PrimoPuntoX
        Dim PrimoPuntoYTemp As Double = PrimoPuntoY
        Dim PrimoPuntoZTemp As Double = PrimoPuntoZ
        Dim primopuntoDTemp As String = PrimopuntoD
        Dim PrimoPuntoTemp As Integer = PrimoPunto
        Dim SecondoPuntoNomeTemp As String = SecondoPuntoNome
        Dim SecondoPuntoXTemp As Double = SecondoPuntoX
        Dim SecondoPuntoYTemp As Double = SecondoPuntoY
        Dim SecondoPuntoZTemp As Double = SecondoPuntoZ
        Dim SecondoPuntoDTemp As String = SecondoPuntoD

        'Linee contorno sette

        With Configura

            entita = 7

            For CS = 0 To SetteTot - 1

                C1 = ""
                ' Deleted, frozen and SQUADRO contours leave C1 empty, so the inner loop below
                ' adds nothing for them.
                If ContornoSette(CS).Eliminato = 0 And ContornoSette(CS).Congelato = 0 Then
                    If ContornoSette(CS).Descrizione <> "SQUADRO" Then
                        colore = "RC"
                        ' SETTE is a comma-separated list of point names, and the element after
                        ' the last comma is not read. "P1,P2,P3," gives the segments P1-P2 and
                        ' P2-P3, each stored as a line "name|name|code|index|".
                        VAR1 = Split(ContornoSette(CS).SETTE, ",")
                        PrimoPunto = 0
                        For I1 = 0 To UBound(VAR1) - 1
                            Select Case PrimoPunto
                                Case Is = 0
                                    PrimoPuntoNome = VAR1(I1)
                                    PrimoPunto = 1
                                Case 1
                                    SecondoPuntoNome = VAR1(I1)
                                    C1 = C1 & PrimoPuntoNome & "|" & SecondoPuntoNome & "|" & ContornoSette(CS).ColoreCatastale & "|" & CS.ToString & "|" & vbCrLf
                                    PrimoPuntoNome = SecondoPuntoNome
                            End Select
                        Next
                    End If
                End If

                ' Each stored line is resolved back to coordinates through the point lookups. The
                ' coordinates are staged in Configura before AggiungiRigenera.
                VAR1 = Split(C1, vbCrLf)
                For I1 = 0 To UBound(VAR1) - 1

                    VAR22 = Split(VAR1(I1), "|")

                    PrimoPuntoNome = VAR22(0)
                    CercaPrimoPunto()

                    SecondoPuntoNome = VAR22(1)
                    CercaSecondoPunto()

                    .X1 = PrimoPuntoX
                    .Y1 = PrimoPuntoY
                    .Z1 = PrimoPuntoZ
                    .X2 = SecondoPuntoX
                    .Y2 = SecondoPuntoY
                    .Z2 = SecondoPuntoZ

                    ' The first letter of the code picks the colour (R Red, N Black), and the
                    ' second letter picks the style value (C 0, T 1, P 2). The width is always 3.
                    ' Any other code keeps the values from the previous segment, or "RC" and 0 on
                    ' the first.
                    Select Case VAR22(2)
                        Case Is = "RC"
                            Char1 = 0
                            Spess = 3
                            colore = "Red"
                        Case Is = "RT"
                            Char1 = 1
                            Spess = 3
                            colore = "Red"
                        Case Is = "RP"
                            Char1 = 2
                            Spess = 3
                            colore = "Red"
                        Case Is = "NC"
                            Char1 = 0
                            Spess = 3
                            colore = "Black"
                        Case Is = "NT"
                            Char1 = 1
                            Spess = 3
                            colore = "Black"
                        Case Is = "NP"
                            Char1 = 2
                            Spess = 3
                            colore = "Black"
                    End Select

                    ' The contour's selection flag is staged with each segment so the records
                    ' carry it.
                    .Selezionato = ContornoSette(CS).Selezionato

                    AggiungiRigenera(entita, Val(VAR22(3)), "", "CONTORNO7", colore, .FontEstratto,
                                         .AltezzaFontEstratto, Char1, Spess, ContornoSette(CS).NomeLayer)

                Next

            Next

            ' A SQUADRO contour lists three point names. The first segment joins the first and
            ' second points.
            For CS = 0 To SetteTot - 1

                If ContornoSette(CS).Eliminato = 0 And ContornoSette(CS).Congelato = 0 Then
                    If ContornoSette(CS).Descrizione = "SQUADRO" Then
                        VAR1 = Split(ContornoSette(CS).SETTE, ",")
                        PrimoPuntoNome = VAR1(0)
                        CercaPrimoPunto()
                        SecondoPuntoNome = VAR1(1)
                        CercaSecondoPunto()
                        TerzoPuntoNome = VAR1(2)
                        CercaTerzoPunto()
                        .X1 = PrimoPuntoX
                        .Y1 = PrimoPuntoY
                        .Z1 = PrimoPuntoZ
                        .X2 = SecondoPuntoX
                        .Y2 = SecondoPuntoY
                        .Z2 = SecondoPuntoZ
                        ' The third point is read from Punto at IndiceSelezionato3, which
                        ' CercaTerzoPunto is expected to set.
                        .X3 = Punto(IndiceSelezionato3).X1
                        .Y3 = Punto(IndiceSelezionato3).Y1
                        .Z3 = Punto(IndiceSelezionato3).Z1
                        Char1 = 3
                        Spess = 4
                        colore = "Orange"

                        .Selezionato = ContornoSette(CS).Selezionato
                        AggiungiRigenera(entita, CS, "", "SQUADRO", colore, .FontEstratto,
                     .AltezzaFontEstratto, Char1, Spess, ContornoSette(CS).NomeLayer)

                        Char1 = 3
                        Spess = 3
                        colore = "Orange"
                        ' Calcolo.Ruttino is called while X1..Z3 still hold the three points. The
                        ' second segment then runs from the third point to Configura's X5/Y5/Z5 as
                        ' they stand afterward, so these steps must stay in this order.
                        Calcolo.Ruttino()
                        .X1 = Punto(IndiceSelezionato3).X1
                        .Y1 = Punto(IndiceSelezionato3).Y1
                        .Z1 = Punto(IndiceSelezionato3).Z1
                        .X2 = .X5
                        .Y2 = .Y5
                        .Z2 = .Z5

                        AggiungiRigenera(entita, CS, "", "SQUADRO", colore, .FontEstratto,
                         .AltezzaFontEstratto, Char1, Spess, ContornoSette(CS).NomeLayer)


                    End If

                End If

            Next

            ' This puts back the first/second point state saved on entry, which the lookups above
            ' overwrote.
            PrimoPuntoNome = PrimoPuntoNomeTemp
            PrimoPuntoX = PrimoPuntoXTemp
            PrimoPuntoY = PrimoPuntoYTemp
            PrimoPuntoZ = PrimoPuntoZTemp
            PrimopuntoD = primopuntodtemp
            PrimoPunto = PrimoPuntoTemp
            SecondoPuntoNome = SecondoPuntoNomeTemp
            SecondoPuntoX = SecondoPuntoXTemp
            SecondoPuntoY = SecondoPuntoYTemp
            SecondoPuntoZ = SecondoPuntoZTemp
            SecondoPuntoD = secondoPuntoDTemp

        End With

    End Sub

    ''' <summary>
    ''' Turns each live polyline into segment records (entity 70), using the polyline's own colour,
    ''' font, dash style, width and layer.
    ''' </summary>
    Sub RigeneraPolilinee()

        Dim I1 As Long
        Dim C1 As String = ""
        Dim VAR1, VAR22, VAR8
        Dim var6 As String = ""
        Dim I2 As Long
        Dim CS As Integer

        Dim entita As Integer = 70
        Dim PuntoClick As String


        With Configura

            For CS = 0 To PolilineaTot - 1

                If Polilinea(CS).Eliminato = 0 And Polilinea(CS).Congelato = 0 Then

                    VAR1 = Split(Polilinea(CS).SETTE, ",")

                    .Selezionato = Polilinea(CS).Selezionato
                    .BloccatoDefault = Polilinea(CS).Bloccato
                    .CongelatoDefault = Polilinea(CS).Congelato

                    ' SETTE holds vertices as "x=y" separated by commas, and the last element is
                    ' not read. "0=0,10=0,10=5," gives the segments (0,0)-(10,0) and
                    ' (10,0)-(10,5). Z is always 0.
                    For I1 = 0 To UBound(VAR1) - 2

                        VAR22 = Split(VAR1(I1), "=")
                        .X1 = Val(VAR22(0))
                        .Y1 = Val(VAR22(1))
                        .Z1 = 0
                        VAR22 = Split(VAR1(I1 + 1), "=")
                        .X2 = Val(VAR22(0))
                        .Y2 = Val(VAR22(1))
                        .Z2 = 0

                        AggiungiRigenera(entita, CS, "", Polilinea(CS).Descrizione, Polilinea(CS).Colore, Polilinea(CS).Font, Polilinea(CS).HFont, Polilinea(CS).Tratteggio, Polilinea(CS).Spessore,
                            Polilinea(CS).NomeLayer)
                    Next
                End If

            Next

        End With

    End Sub

    ''' <summary>
    ''' For each proposal, copies the name and coordinates into Configura, with Z set to 0. It also
    ''' derives a colour, style value and width from the cadastral code and the description.
    ''' </summary>
    Sub RigeneraProposta()

        Dim C2 As Long
        Dim colore As String
        Dim CAR As Integer
        Dim Spess As Single
        Dim var9 As Integer


        'Proposta
        With Configura
            For C2 = 0 To PropostaTot - 1

                var9 = Proposta(C2).Entita
                .Nome = Proposta(C2).Nome
                .IndiceEntita = 0
                .X1 = Proposta(C2).X1
                .Y1 = Proposta(C2).Y1
                .Z1 = 0
                .X2 = Proposta(C2).X2
                .Y2 = Proposta(C2).Y2
                .Z2 = 0
                ' The first letter picks the colour (R Red, N Black, V Blue), and the second picks
                ' the style value (C 0, T 1, P 2). An unlisted code keeps the previous proposal's
                ' values.
                Select Case Proposta(C2).ColoreCatastale
                    Case Is = "RC"
                        colore = "Red"
                        CAR = 0
                        Spess = 1
                    Case Is = "RP"
                        colore = "Red"
                        CAR = 2
                        Spess = 1
                    Case Is = "RT"
                        colore = "Red"
                        CAR = 1
                    Case Is = "NC"
                        colore = "Black"
                        CAR = 0
                    Case Is = "NP"
                        colore = "Black"
                        CAR = 2
                    Case Is = "NT"
                        colore = "Black"
                        CAR = 1
                    Case Is = "VC"
                        colore = "Blue"
                        CAR = 0
                    Case Is = "VP"
                        colore = "Blue"
                        CAR = 2
                    Case Is = "VT"
                        colore = "Blue"
                        CAR = 1
                End Select
                ' The width set in the code table is replaced here: 3 when the description
                ' contains "+", otherwise 2.
                If InStr(Proposta(C2).Descrizione, "+") <> 0 Then
                    Spess = 3
                Else
                    Spess = 2
                End If
                Select Case var9
                    Case Is = 80 'Muro

                    Case Is = 82 'Muro

                    Case Is = 81 'Punto
                        If .PuntiEstrattoSiNo = 1 Then

                        End If
                End Select
            Next

        End With

    End Sub

    ''' <summary>
    ''' Stores a single green preview entry from the first to the second picked point, with width 2
    ''' and style value 2, then redraws the whole view.
    ''' </summary>
    Sub Anteprima2Punti()

        AnteprimaTot = 1
        Anteprima(0).X1 = PrimoPuntoX
        Anteprima(0).Y1 = PrimoPuntoY
        Anteprima(0).X2 = SecondoPuntoX
        Anteprima(0).Y2 = SecondoPuntoY
        Anteprima(0).Colore = "Green"
        Anteprima(0).Spessore = 2
        Anteprima(0).Tratteggio = 2

        Ridisegna2()

    End Sub

End Module
