' Geometry routines for a survey drawing. The drawing commands read the picked points held in the
' shared PrimoPunto to QuintoPunto globals, compute new coordinates through the Configura state,
' and add or move points, lines, polylines and rasters; they then redraw with RigeneraTutto or end
' with InterrompiComando. CARPO is the common base: it leaves the horizontal distance, slope and
' azimuth (radians clockwise from +Y, and gon in AZCent) in Configura, where the caller reads them
' straight after, so any call in between overwrites them. Incrocio, Bilatera, Ruttino and
' DistDaRetta solve intersections, triangles and perpendiculars the same way, returning results in
' Configura fields such as X5/Y5/Z5 and flags in ContinuaSiNo, A0 and Suretta1. Polylines are kept
' as text lists of "x=y" pairs joined by commas and are rewritten here with dots as decimal
' separators; libretto text is edited line by line on "|" fields.
Imports System.IO
Imports System.IO.Compression
Imports System.Drawing.Drawing2D
Module Calcolo
    ''' <summary>
    ''' Builds a timestamp string and stores it in Configura.NumeroUnico.
    ''' </summary>
    Public Sub NumeroUnico()
        Dim TEMPNU As String
        ' In a custom format "/" and ":" stand for the culture's date and time separators and "tt"
        ' for its AM/PM designator. The Replace calls remove slashes, colons, spaces and dots,
        ' which leaves year, month, day, 24-hour time and milliseconds run together, followed by
        ' the designator, when the culture uses those separators.
        TEMPNU = DateTime.Now.ToString("yyyy/MM/dd HH:mm:ss.fff tt")
        TEMPNU = Replace(TEMPNU, "/", "")
        TEMPNU = Replace(TEMPNU, ":", "")
        TEMPNU = Replace(TEMPNU, " ", "")
        TEMPNU = Replace(TEMPNU, ".", "")
        ' Uniqueness rests only on the clock: two calls within the same millisecond store the same
        ' value.
        Configura.NumeroUnico = TEMPNU
    End Sub
    Public Sub PuntoPiede()
        Dim TEMPNOME As String = ""
        With Configura
            Ruttino()
            AggiungiEstremoLinea(.X5, .Y5, .Z5)
            If RoutineComuni.Configura.UnisciConPuntoPrecedente = 1 Then
                AggiungiLinea(.X3, .Y3, .Z3, .X5, .Y5, .Z5, "", .ColoreDefault, .TratteggioDefault, .SpessoreDefault)
            End If
            RigeneraTutto()
        End With
    End Sub
    ''' <summary>
    ''' Midpoint of the first two picked points, with X, Y and Z each averaged; for example (0,0,10)
    ''' and (4,2,20) give (2,1,15).
    ''' </summary>
    Public Sub PuntoMedio()
        With Configura
            .X5 = (PrimoPuntoX + SecondoPuntoX) / 2
            .Y5 = (PrimoPuntoY + SecondoPuntoY) / 2
            .Z5 = (PrimoPuntoZ + SecondoPuntoZ) / 2
            AggiungiEstremoLinea(.X5, .Y5, .Z5)
        End With
        RigeneraTutto()
    End Sub
    ''' <summary>
    ''' Builds the perpendicular bisector of 1-2 as two new points, each half the base length D from
    ''' the midpoint: X3 lies to the right of the direction 1→2 (AZ + π/2) and X4 to the left (AZ −
    ''' π/2), both at the midpoint's height. Example: 1=(0,0) and 2=(4,0) give D 4, AZ π/2, midpoint
    ''' (2,0), X3 (2,−2) and X4 (2,2).
    ''' </summary>
    Public Sub CalcolaAsse2P()
        With Configura
            CARPO(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ, SecondoPuntoX, SecondoPuntoY, SecondoPuntoZ)
            .X5 = (PrimoPuntoX + SecondoPuntoX) / 2
            .Y5 = (PrimoPuntoY + SecondoPuntoY) / 2
            .Z5 = (PrimoPuntoZ + SecondoPuntoZ) / 2
            .X3 = .X5 + .D / 2 * Math.Sin(.AZ + Math.PI / 2)
            .Y3 = .Y5 + .D / 2 * Math.Cos(.AZ + Math.PI / 2)
            .Z3 = .Z5
            .Nome = .NuovoNomePunto
            AggiungiEstremoLinea(.X3, .Y3, .Z3)
            .X4 = .X5 + .D / 2 * Math.Sin(.AZ - Math.PI / 2)
            .Y4 = .Y5 + .D / 2 * Math.Cos(.AZ - Math.PI / 2)
            .Z4 = .Z5
            .Nome = .NuovoNomePunto
            AggiungiEstremoLinea(.X4, .Y4, .Z4)

            If .UnisciConPuntoPrecedente = 1 Then AggiungiLinea(.X3, .Y3, .Z3, .X4, .Y4, .Z4, "", .ColoreDefault, .TratteggioDefault, .SpessoreDefault)
            RigeneraTutto()
        End With
    End Sub
    ''' <summary>
    ''' Writes the first two picked points to TEMP\GRIP.TXT under CartellaJalraTro as two
    ''' "name|X|Y|Z|" lines in ASCII, overwriting the file because append is False. It then offers
    ''' to delete the current selection through the Elimina_Selezione command.
    ''' </summary>
    Public Sub PuntiGrip()
        Dim TEMPCOPIAINCOLLA As String
        TEMPCOPIAINCOLLA = PrimoPuntoNome + "|" + PrimoPuntoX.ToString + "|" + PrimoPuntoY.ToString + "|" + PrimoPuntoZ.ToString + "|" + vbCrLf _
        + SecondoPuntoNome + "|" + SecondoPuntoX.ToString + "|" + SecondoPuntoY.ToString + "|" + SecondoPuntoZ.ToString + "|" + vbCrLf
        ' Decimal commas from the culture become dots. The fields are split by "|", so no
        ' separator is lost.
        TEMPCOPIAINCOLLA = Replace(TEMPCOPIAINCOLLA, ",", ".")
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro + "\TEMP\GRIP.TXT", TEMPCOPIAINCOLLA, False, System.Text.Encoding.ASCII)
        If MsgBox("Vuoi Eliminare quanto copiato?", vbYesNo + Microsoft.VisualBasic.MsgBoxStyle.Exclamation, "Copia in File") = vbYes Then
            Comando_Disegno = Elimina_Selezione
            EseguiComando()
        End If
        ' InterrompiComando runs whether or not the selection was deleted.
        InterrompiComando()
    End Sub
    ''' <summary>
    ''' Translates each selected, unlocked point, line, polyline and raster by the vector from point
    ''' 1 to point 2, leaving Z unchanged. Example: 1=(10,10) and 2=(13,6) move each of them by
    ''' (+3,−4).
    ''' </summary>
    Public Sub DisegnaSposta()
        Dim TempX, TempY As Double
        Dim NIT As Long
        TempX = SecondoPuntoX - PrimoPuntoX
        TempY = SecondoPuntoY - PrimoPuntoY
        'PUNTI
        For NIT = 0 To PuntoTot - 1
            ' Points are tested only on Selezionato and Bloccato, while lines, polylines and
            ' rasters also need Eliminato = 0.
            If Punto(NIT).Selezionato = 1 And Punto(NIT).Bloccato = 0 Then
                Punto(NIT).X1 = Punto(NIT).X1 + TempX
                Punto(NIT).Y1 = Punto(NIT).Y1 + TempY
            End If
        Next
        'LINEE
        For NIT = 0 To LineaTot - 1
            If Linea(NIT).Eliminato = 0 And Linea(NIT).Bloccato = 0 And Linea(NIT).Selezionato = 1 Then
                Linea(NIT).X1 = Linea(NIT).X1 + TempX
                Linea(NIT).Y1 = Linea(NIT).Y1 + TempY
                Linea(NIT).X2 = Linea(NIT).X2 + TempX
                Linea(NIT).Y2 = Linea(NIT).Y2 + TempY
            End If
        Next

        'POLILINEE
        With Configura
            For NIT = 0 To PolilineaTot - 1
                If Polilinea(NIT).Eliminato = 0 And Polilinea(NIT).Bloccato = 0 And Polilinea(NIT).Selezionato = 1 Then

                    .Entita = 70
                    .IndiceEntita = NIT
                    Dim App1, App2
                    ' SETTE holds vertices as "x=y" pairs separated by commas. The loop stops at
                    ' UBound − 1, so the last comma field, which is empty when the list ends with
                    ' a comma, is carried over by Join unchanged.
                    App1 = Split(Polilinea(NIT).SETTE, ",")

                    .DescrizioneDefault = Polilinea(NIT).Descrizione
                    .LayerDefault = Polilinea(NIT).Layer
                    .Selezionato = Polilinea(NIT).Selezionato
                    For i = 0 To UBound(App1) - 1
                        App2 = Split(App1(i), "=")
                        .X1 = Val(App2(0)) + TempX
                        .Y1 = Val(App2(1)) + TempY
                        ' ToString follows the current culture. Comma decimals are turned into
                        ' dots because Val reads only a dot and because the comma already
                        ' separates the vertices.
                        App1(i) = Replace(.X1.ToString + "=" + .Y1.ToString, ",", ".")
                    Next
                    Polilinea(NIT).SETTE = Join(App1, ",")
                End If
            Next

            'RASTER
            For NIT = 0 To RasterTot - 1
                If Raster(NIT).Eliminato = 0 And Raster(NIT).Bloccato = 0 And Raster(NIT).Selezionato = 1 Then
                    ' Rasters are not moved vertex by vertex; only their cumulative offsets grow.
                    Raster(NIT).Spostamentox = Raster(NIT).Spostamentox + TempX
                    Raster(NIT).SpostamentoY = Raster(NIT).SpostamentoY + TempY
                End If
            Next
        End With
        InterrompiComando()
    End Sub
    ''' <summary>
    ''' Grid of points with one spacing, Distanza1, used both along 1→2 and across it to the right.
    ''' Each row first shifts PrimoPuntoX/Y one spacing to the right, so the first row already sits
    ''' one spacing off the base line, and the global point 1 stays moved after the command.
    ''' </summary>
    Public Sub SerieRettangolare()
        Dim I, II As Long
        Dim App1, App2
        CARPO(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ, SecondoPuntoX, SecondoPuntoY, SecondoPuntoZ)
        With Configura
            .Raggio = Val(.Distanza1)
            .NumeroPuntiX = Int(Val(.Distanza2))
            .NumeroPuntiY = Int(Val(.Distanza3))
            ' Example: Distanza1 2, Distanza2 3 and Distanza3 2, with 1=(0,0) and 2 due north (AZ
            ' 0), give rows at x = 2 and x = 4, each with points at y = 0, 2 and 4, six points in
            ' all. Int(Val(...)) turns a blank or non-numeric count into 0, and then no loop runs.
            For II = 0 To .NumeroPuntiY - 1
                PrimoPuntoX = PrimoPuntoX + .Raggio * Math.Sin(.AZ + Math.PI / 2)
                PrimoPuntoY = PrimoPuntoY + .Raggio * Math.Cos(.AZ + Math.PI / 2)
                For I = 0 To .NumeroPuntiX - 1
                    .X5 = PrimoPuntoX + .Raggio * I * Math.Sin(.AZ)
                    .Y5 = PrimoPuntoY + .Raggio * I * Math.Cos(.AZ)
                    .Z5 = PrimoPuntoZ
                    AggiungiEstremoLinea(.X5, .Y5, .Z5)
                Next
            Next
        End With
        InterrompiComando()
    End Sub
    ''' <summary>
    ''' Places NumeroPunti + 1 points on a circle of radius .Raggio around point 1. The points start
    ''' at the azimuth of 1→2 and step by 2π/NumeroPunti, so the last point lands on the first.
    ''' Raggio and NumeroPunti are taken as already set in Configura.
    ''' </summary>
    Public Sub SerieCircolare()
        Dim NIT As Long
        CARPO(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ, SecondoPuntoX, SecondoPuntoY, SecondoPuntoZ)
        With Configura
            ' X4 starts at the centre, so when joining is on, the first line runs from the centre
            ' to the first point and the rest follow round the circle.
            .X4 = PrimoPuntoX
            .Y4 = PrimoPuntoY
            .Z4 = PrimoPuntoZ
            ' Example: NumeroPunti 4 and AZ 0 give angles 0, π/2, π, 3π/2 and 2π, five points with
            ' the fifth on top of the first.
            .AZ1 = 2 * Math.PI / .NumeroPunti
            For NIT = 0 To .NumeroPunti
                .X5 = PrimoPuntoX + Math.Sin(.AZ + .AZ1 * NIT) * .Raggio
                .Y5 = PrimoPuntoY + Math.Cos(.AZ + .AZ1 * NIT) * .Raggio
                .Z5 = PrimoPuntoZ
                AggiungiEstremoLinea(.X5, .Y5, .Z5)
                If .UnisciConPuntoPrecedente = 1 Then AggiungiLinea(.X4, .Y4, .Z4, .X5, .Y5, .Z5, "", .ColoreDefault, .TratteggioDefault, .SpessoreDefault)
                .X4 = .X5
                .Y4 = .Y5
                .Z4 = .Z5
            Next NIT
        End With
        RigeneraTutto()
    End Sub
    ''' <summary>
    ''' Measures the clockwise angle at point 1 from the direction of point 2 to the direction of
    ''' point 3, in gon. The text is handed to EsportaInfo through VariabileCondivisa and
    ''' nomeFileCondiviso, which are set before the call.
    ''' </summary>
    Public Sub Infoangolo()
        Dim Tempa As String
        Dim Tempd, C1, C2 As Double
        With Configura
            CARPO(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ, SecondoPuntoX, SecondoPuntoY, SecondoPuntoZ)
            C1 = .AZCent
            CARPO(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ, TerzoPuntoX, TerzoPuntoY, TerzoPuntoZ)
            C2 = .AZCent
            Tempd = C2 - C1
            ' A negative difference wraps into the range 0 to 400: C1 350 and C2 50 give −300 +
            ' 400 = 100.
            If Tempd < 0 Then Tempd = Tempd + 400
            ' Above 20, VisualizzaInfo gives only the bare number. Otherwise it gives a report
            ' with names, coordinates to three decimals and azimuths to four, with decimal commas
            ' turned into dots.
            If .VisualizzaInfo > 20 Then
                Tempa = Tempd.ToString
            Else
                Tempa = "Info Angolo " + vbCrLf + (Replace("Centro = " + PrimoPuntoNome + " " + Format(PrimoPuntoX, "##########0.000") + " " _
                        + Format(PrimoPuntoY, "##########0.000") + vbCrLf _
                        + "Inizio = " + SecondoPuntoNome + " " + Format(SecondoPuntoX, "##########0.000") + " " _
                        + Format(SecondoPuntoY, "##########0.000") + " " + Format(C1, "#######0.0000") + vbCrLf _
                        + "Fine   =" + TerzoPuntoNome + " " + Format(TerzoPuntoX, "##########0.000") + " " _
                        + Format(TerzoPuntoY, "##########0.000") + " " + Format(C2, "#######0.0000") + vbCrLf _
                        + "Angolo = " + Format(Tempd, "#######0.0000"), ",", ".") + vbCrLf)
            End If
            .VariabileCondivisa = Tempa
            .nomeFileCondiviso = CartellaJalraTro + "\TEMP\InfoAngolo.txt"
        End With
        EsportaInfo()
    End Sub
    ''' <summary>
    ''' Adds points on the arc centred at point 1 with radius 1-2, from the azimuth of point 2 to
    ''' that of point 3. The span AZ2 − AZ1 is split into NumeroPunti + 1 equal steps, which gives
    ''' NumeroPunti + 2 points including both ends; a negative span runs anticlockwise.
    ''' </summary>
    Public Sub PuntiInArco()
        Dim NIT As Long
        With Configura
            CARPO(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ, SecondoPuntoX, SecondoPuntoY, SecondoPuntoZ)
            .Raggio = .D
            .AZ1 = .AZ
            CARPO(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ, TerzoPuntoX, TerzoPuntoY, TerzoPuntoZ)
            .AZ2 = .AZ
            ' AZ is reused to hold the step, so the azimuth from the last CARPO is gone after this
            ' line. Example: AZ1 0, AZ2 π/2 and NumeroPunti 2 give a step of π/6 and points at 0,
            ' π/6, π/3 and π/2.
            .AZ = (.AZ2 - .AZ1) / (.NumeroPunti + 1)
            For NIT = 0 To .NumeroPunti + 1
                .X5 = PrimoPuntoX + Math.Sin(.AZ1 + .AZ * NIT) * .Raggio
                .Y5 = PrimoPuntoY + Math.Cos(.AZ1 + .AZ * NIT) * .Raggio
                .Z5 = PrimoPuntoZ
                AggiungiEstremoLinea(.X5, .Y5, .Z5)
                ' NIT > 0 keeps the first point from being joined to an X4 left over from an
                ' earlier command.
                If Configura.UnisciConPuntoPrecedente = 1 And NIT > 0 Then AggiungiLinea(.X4, .Y4, .Z4, .X5, .Y5, .Z5, "", .ColoreDefault, .TratteggioDefault, .SpessoreDefault)
                .X4 = .X5
                .Y4 = .Y5
                .Z4 = .Z5
            Next NIT
        End With
        RigeneraTutto()
    End Sub
    ''' <summary>
    ''' Adds points along the direction 1→2 at a fixed spacing, Distanza1, starting at point 1 and
    ''' counting NumeroPunti + 1 points. The height rises by the 1-2 slope times the distance.
    ''' Unlike SerieLineare, the series may run past point 2.
    ''' </summary>
    Public Sub SerieAllineata()
        Dim NIT As Long
        CARPO(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ, SecondoPuntoX, SecondoPuntoY, SecondoPuntoZ)
        With Configura
            .D1 = Configura.Distanza1
            .NumeroPunti = Int(Val(.Distanza2))
            .X4 = PrimoPuntoX
            .Y4 = PrimoPuntoY
            .Z4 = PrimoPuntoZ
            ' Example: spacing 3 and Distanza2 4, from (0,0) due east, give x = 0, 3, 6, 9 and 12.
            ' When joining is on, the first pass joins point 1 to itself because X4 starts there.
            For NIT = 0 To .NumeroPunti
                .X5 = PrimoPuntoX + Math.Sin(.AZ) * .D1 * NIT
                .Y5 = PrimoPuntoY + Math.Cos(.AZ) * .D1 * NIT
                .Z5 = PrimoPuntoZ + Configura.Pendenza * .D1 * NIT
                AggiungiEstremoLinea(.X5, .Y5, .Z5)
                If .UnisciConPuntoPrecedente = 1 Then AggiungiLinea(.X4, .Y4, .Z4, .X5, .Y5, .Z5, "", .ColoreDefault, .TratteggioDefault, .SpessoreDefault)
                .X4 = .X5
                .Y4 = .Y5
                .Z4 = .Z5
            Next NIT
        End With
        RigeneraTutto()
    End Sub
    ''' <summary>
    ''' Divides segment 1-2 into NumeroPunti + 1 equal parts and adds NumeroPunti + 1 points, from
    ''' point 1 up to the last division before point 2; point 2 itself is not added. Example: D 10
    ''' and Distanza1 4 give D1 2 and points at 0, 2, 4, 6 and 8.
    ''' </summary>
    Public Sub SerieLineare()
        Dim NIT As Long
        CARPO(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ, SecondoPuntoX, SecondoPuntoY, SecondoPuntoZ)
        With Configura
            Configura.NumeroPunti = Int(.Distanza1)
            .X4 = PrimoPuntoX
            .Y4 = PrimoPuntoY
            .Z4 = PrimoPuntoZ
            .D1 = Configura.D / (.NumeroPunti + 1)
            For NIT = 0 To .NumeroPunti
                .X5 = PrimoPuntoX + Math.Sin(.AZ) * .D1 * NIT
                .Y5 = PrimoPuntoY + Math.Cos(.AZ) * .D1 * NIT
                .Z5 = PrimoPuntoZ + .Pendenza * .D1 * NIT
                AggiungiEstremoLinea(.X5, .Y5, .Z5)
                If Configura.UnisciConPuntoPrecedente = 1 Then AggiungiLinea(.X4, .Y4, .Z4, .X5, .Y5, .Z5, "", .ColoreDefault, .TratteggioDefault, .SpessoreDefault)
                .X4 = .X5
                .Y4 = .Y5
                .Z4 = .Z5
            Next NIT
        End With
        RigeneraTutto()
    End Sub
    ''' <summary>
    ''' Adds a point at distance Distanza2 from point 1, turned clockwise from the direction 1→2 by
    ''' Distanza1 gon. Gon become radians by /200·π, so 100 gon is a right angle to the right. An
    ''' optional line runs from the new point back to point 1.
    ''' </summary>
    Public Sub PuntoApertura()
        CARPO(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ, SecondoPuntoX, SecondoPuntoY, SecondoPuntoZ)
        With Configura
            .AZCent = Configura.Distanza1
            .D1 = Configura.Distanza2
            .AZ1 = .AZCent / 200 * Math.PI
            .X5 = PrimoPuntoX + .D1 * Math.Sin(.AZ + .AZ1)
            .Y5 = PrimoPuntoY + .D1 * Math.Cos(.AZ + .AZ1)
            .Z5 = PrimoPuntoZ
            AggiungiEstremoLinea(.X5, .Y5, .Z5)
            If Configura.UnisciConPuntoPrecedente = 1 Then AggiungiLinea(.X5, .Y5, .Z5, PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ, "", .ColoreDefault, .TratteggioDefault, .SpessoreDefault)
        End With
        RigeneraTutto()
    End Sub
    ''' <summary>
    ''' Adds point 5 at distance Distanza1 from point 1 and Distanza2 from point 2, as solved by
    ''' Bilatera.
    ''' </summary>
    Public Sub PuntoBilatera()
        CARPO(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ, SecondoPuntoX, SecondoPuntoY, SecondoPuntoZ)
        With Configura
            .DD1 = Configura.Distanza1
            .DD2 = Configura.Distanza2
            Bilatera(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ, SecondoPuntoX, SecondoPuntoY, SecondoPuntoZ, .DD1, .DD2)
            ' Bilatera has already run with the same points, so .D here is the base length.
            ' Distances that cannot meet, too short or one longer than the other two, show a
            ' message and add no point.
            If .D > .DD1 + .DD2 Or .DD1 > .D + .DD2 Or .DD2 > .D + .DD1 Then
                MsgBox("Calcolo impossibile!")
            Else
                AggiungiEstremoLinea(.X5, .Y5, .Z5)
                If Configura.UnisciConPuntoPrecedente = 1 Then
                    AggiungiLinea(.X5, .Y5, .Z5, PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ, "", .ColoreDefault, .TratteggioDefault, .SpessoreDefault)
                    AggiungiLinea(.X5, .Y5, .Z5, SecondoPuntoX, SecondoPuntoY, SecondoPuntoZ, "", .ColoreDefault, .TratteggioDefault, .SpessoreDefault)
                End If
                RigeneraTutto()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Copies segment 1-2 shifted sideways by Distanza1. Both ends move along AZ + π/2, so a
    ''' positive distance goes to the right of 1→2 and a negative one to the left, and each end
    ''' keeps its own height. Example: 1=(0,0), 2=(0,10) and Distanza1 2 give (2,0) and (2,10).
    ''' </summary>
    Public Sub PuntoParallela()
        CARPO(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ, SecondoPuntoX, SecondoPuntoY, SecondoPuntoZ)
        With Configura
            .X4 = PrimoPuntoX + .Distanza1 * Math.Sin(.AZ + Math.PI / 2)
            .Y4 = PrimoPuntoY + .Distanza1 * Math.Cos(.AZ + Math.PI / 2)
            .Z4 = PrimoPuntoZ
            .Nome = .NuovoNomePunto
            AggiungiEstremoLinea(.X4, .Y4, .Z4)
            .X5 = SecondoPuntoX + .Distanza1 * Math.Sin(.AZ + Math.PI / 2)
            .Y5 = SecondoPuntoY + .Distanza1 * Math.Cos(.AZ + Math.PI / 2)
            .Z5 = SecondoPuntoZ
            .Nome = .NuovoNomePunto
            AggiungiEstremoLinea(.X5, .Y5, .Z5)

            If .UnisciConPuntoPrecedente = 1 Then AggiungiLinea(.X4, .Y4, .Z4, .X5, .Y5, .Z5, "", .ColoreDefault, .TratteggioDefault, .SpessoreDefault)
        End With
        RigeneraTutto()
    End Sub
    ''' <summary>
    ''' Works like PuntoParallela, but point 1 is offset by Distanza1 and point 2 by Distanza2, so
    ''' the new segment need not be parallel to 1-2.
    ''' </summary>
    Public Sub PuntoParallelaSghemba()
        CARPO(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ, SecondoPuntoX, SecondoPuntoY, SecondoPuntoZ)
        With Configura
            .X4 = PrimoPuntoX + .Distanza1 * Math.Sin(.AZ + Math.PI / 2)
            .Y4 = PrimoPuntoY + .Distanza1 * Math.Cos(.AZ + Math.PI / 2)
            .Z4 = PrimoPuntoZ
            .Nome = .NuovoNomePunto
            AggiungiEstremoLinea(.X4, .Y4, .Z4)
            .X5 = SecondoPuntoX + .Distanza2 * Math.Sin(.AZ + Math.PI / 2)
            .Y5 = SecondoPuntoY + .Distanza2 * Math.Cos(.AZ + Math.PI / 2)
            .Z5 = SecondoPuntoZ
            .Nome = .NuovoNomePunto
            AggiungiEstremoLinea(.X5, .Y5, .Z5)
            If .UnisciConPuntoPrecedente = 1 Then AggiungiLinea(.X4, .Y4, .Z4, .X5, .Y5, .Z5, "", .ColoreDefault, .TratteggioDefault, .SpessoreDefault)

        End With
        RigeneraTutto()
    End Sub
    ''' <summary>
    ''' Computes the step from point 1 to point 2 and leaves the results in Configura: horizontal
    ''' distance D, slope Pendenza, azimuth AZ in radians clockwise from +Y within 0 to 2π, AZCent
    ''' as the same azimuth in gon (400 per turn), Dislivello and DistanzaInclinata. The parameters
    ''' are ByVal, so Configura fields can be passed in directly.
    ''' </summary>
    Public Sub CARPO(ByVal X1 As Double, ByVal Y1 As Double, ByVal Z1 As Double, ByVal x2 As Double, ByVal Y2 As Double, ByVal Z2 As Double)
        Dim DX, DY, DZ As Double
        DX = x2 - X1
        DY = Y2 - Y1
        DZ = Z2 - Z1
        With Configura
            .D = Math.Sqrt(DX ^ 2 + DY ^ 2)
            ' A step with no horizontal length (point 2 on top of point 1) gives Pendenza 0.
            If .D < 0.00001 Then
                .Pendenza = 0
            Else
                .Pendenza = DZ / .D
            End If

            ' DY + D is near zero only when point 2 lies due south of point 1 or on top of it. The
            ' half-angle formula would divide by zero there, so AZ is fixed at π.
            If DY + .D < 0.0001 Then
                .AZ = Math.PI
            Else
                ' 2·atan(DX/(DY + D)) is the half-angle form of the bearing. Example: DX 1 and DY
                ' 1 give D √2, atan(1/2.414) = π/8, AZ π/4 and AZCent 50. DX −1 and DY 0 give
                ' −π/2, which is moved to 3π/2.
                .AZ = 2 * Math.Atan(DX / (DY + .D))
                If .AZ < 0 Then
                    .AZ = .AZ + 2 * Math.PI
                End If
            End If
            .AZCent = 0
            ' A Double used in If is true when it is not zero. AZCent therefore stays 0 only for
            ' AZ 0, where the formula would give 0 anyway.
            If .AZ Then
                .AZCent = (.AZ / Math.PI) * 200
            End If
            .Dislivello = Z2 - Z1
            ' Example: D 3 and Dislivello 4 give DistanzaInclinata 5.
            .DistanzaInclinata = Math.Sqrt(.D ^ 2 + .Dislivello ^ 2)
        End With
    End Sub
    ''' <summary>
    ''' Runs CARPO from the point at IndicePunto to the one at IndicePunto1. Both points are first
    ''' stored in Configura X1..Z2, where callers may read them along with the results.
    ''' </summary>
    Public Sub DistanzaDuePuntiIndice()
        With Configura
            .X1 = Punto(.IndicePunto).X1
            .Y1 = Punto(.IndicePunto).Y1
            .Z1 = Punto(.IndicePunto).Z1
            .X2 = Punto(.IndicePunto1).X1
            .Y2 = Punto(.IndicePunto1).Y1
            .Z2 = Punto(.IndicePunto1).Z1
        End With
        CARPO(Configura.X1, Configura.Y1, Configura.Z1, Configura.X2, Configura.Y2, Configura.Z2)
    End Sub
    ''' <summary>
    ''' Runs CARPO for the first two picked points, after copying them into Configura X1..Z2.
    ''' </summary>
    Public Sub DistanzaDuePunti()

        With Configura
            .X1 = PrimoPuntoX
            .Y1 = PrimoPuntoY
            .Z1 = PrimoPuntoZ
            .X2 = SecondoPuntoX
            .Y2 = SecondoPuntoY
            .Z2 = SecondoPuntoZ
        End With
        CARPO(Configura.X1, Configura.Y1, Configura.Z1, Configura.X2, Configura.Y2, Configura.Z2)
    End Sub
    Public Sub PuntoIncrocio()
        Incrocio(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ, SecondoPuntoX, SecondoPuntoY, SecondoPuntoZ, TerzoPuntoX, TerzoPuntoY, TerzoPuntoZ, QuartoPuntoX, QuartoPuntoY, QuartoPuntoZ, _
                QuintoPuntoX, QuintoPuntoY, QuintoPuntoZ)
        With Configura
            AggiungiEstremoLinea(.X5, .Y5, .Z5)
        End With
        RigeneraTutto()
    End Sub
    ''' <summary>
    ''' Solves a triangle on base 1-2 with side Raggio1 from point 1 and side Raggio2 from point 2.
    ''' The apex goes into X5/Y5 and a case code into IncrocioSiNo; A0 becomes 4 when the sides
    ''' cannot reach each other.
    ''' </summary>
    Public Sub Bilatera(ByVal X1 As Double, ByVal Y1 As Double, ByVal Z1 As Double, ByVal X2 As Double, ByVal Y2 As Double, ByVal Z2 As Double, ByVal Raggio1 As Double, ByVal Raggio2 As Double)
        Dim R, Ang1, Ang2, P, h, H2 As Double
        With Configura
            .A0 = 1
            CARPO(X1, Y1, Z1, X2, Y2, Z2)
            ' When the sides sum to the base within 0.0001, they meet on the base itself, at
            ' distance .DD1 from point 1 along AZ.
            If Math.Abs((.D - (Raggio1 + Raggio2))) < 0.0001 Then
                .X5 = X1 + Math.Sin(.AZ) * .DD1
                .Y5 = Y1 + Math.Cos(.AZ) * .DD1
                .IncrocioSiNo = 0
            ' When the base is longer than both sides together, no point is set: A0 becomes 4,
            ' IncrocioSiNo −3, and X5/Y5 are left as they were.
            ElseIf .D > Raggio1 + Raggio2 Then
                .A0 = 4
                .IncrocioSiNo = -3
            ElseIf Math.Abs((Raggio1 - (.D + Raggio2))) < 0.0001 Then
                .X5 = X1 + Math.Sin(.AZ) * Raggio1
                .Y5 = Y1 + Math.Cos(.AZ) * Raggio1
                .IncrocioSiNo = -1
            ElseIf Math.Abs((Raggio2 - (.D + Raggio1))) < 0.0001 Then
                .X5 = X1 + Math.Sin(.AZ + Math.PI) * Raggio1
                .Y5 = Y1 + Math.Cos(.AZ + Math.PI) * Raggio1
                .IncrocioSiNo = -2
            Else
                ' R is the half-perimeter s. Ang1 is the angle at point 1, from tan(A/2) =
                ' √((s−R1)(s−D)/((s−R2)s)), and the apex is turned clockwise from AZ, to the right
                ' of 1→2. Example: 1=(0,0), 2=(4,0), Raggio1 3 and Raggio2 5 give s 6, Ang1 =
                ' 2·atan(1) = π/2 and AZ π/2, so the apex is (0,−3), which is 5 from point 2.
                R = (Raggio1 + Raggio2 + .D) / 2
                Ang1 = 2 * Math.Atan(Math.Sqrt(((R - Raggio1) * (R - .D)) / ((R - Raggio2) * R)))
                .X5 = X1 + Math.Sin(.AZ + Ang1) * Raggio1
                .Y5 = Y1 + Math.Cos(.AZ + Ang1) * Raggio1
                .IncrocioSiNo = 1
                ' X6/Y6 take the same values as X5/Y5, and IncrocioSiNo ends at 2.
                .X6 = X1 + Math.Sin(.AZ + Ang1) * Raggio1
                .Y6 = Y1 + Math.Cos(.AZ + Ang1) * Raggio1
                .IncrocioSiNo = 2
                P = Math.Sin(Ang1) * Raggio1
                h = (Y2 - Y1) / .D
            End If
        End With
    End Sub
    ''' <summary>
    ''' Finds the distance from point 3 to the line through points 1 and 2 by Heron's formula: S2 is
    ''' the triangle's area from its three sides, and the height 2·area/base goes into DisDaRetta.
    ''' DisDaLinea1 and DisDaLinea2 are the distances to each end, and DisDaLinea is the distance to
    ''' the segment.
    ''' </summary>
    Public Sub DistDaRetta(ByVal TempX1 As Double, ByVal TempY1 As Double, ByVal Tempx2 As Double, ByVal Tempy2 As Double, ByVal TempX3 As Double, ByVal TempY3 As Double)
        Dim S1, S2, A, B, C1, A1, B1 As Double
        With Configura
            .DisDaLinea1 = Math.Sqrt((TempX1 - TempX3) ^ 2 + (TempY1 - TempY3) ^ 2)
            .DisDaLinea2 = (Math.Sqrt((Tempx2 - TempX3) ^ 2 + (Tempy2 - TempY3) ^ 2))
            A = Math.Sqrt((TempX1 - Tempx2) ^ 2 + (TempY1 - Tempy2) ^ 2)
            B = Math.Sqrt((TempX1 - TempX3) ^ 2 + (TempY1 - TempY3) ^ 2)
            C1 = Math.Sqrt((Tempx2 - TempX3) ^ 2 + (Tempy2 - TempY3) ^ 2)
            S1 = (A + B + C1) / 2
            S2 = Math.Sqrt(S1 * (S1 - A) * (S1 - B) * (S1 - C1))
            ' Example: ends (0,0) and (4,0) and point (2,3) give A 4, B = C1 = √13, s ≈ 5.606,
            ' area 6 and height 3. A1 = B1 = 2 fall within the base, so DisDaLinea is 3.
            .DisDaRetta = 2 * S2 / A
            A1 = Math.Sqrt(B ^ 2 - .DisDaRetta ^ 2)
            B1 = Math.Sqrt(C1 ^ 2 - .DisDaRetta ^ 2)
            ' A1 and B1 are the distances along the line from each end to the foot. If either is
            ' longer than the segment, the foot lies outside it and the nearer end's distance is
            ' used: A1 > A puts the foot past end 2.
            If A1 > A Then
                .DisDaLinea = .DisDaLinea2
            ElseIf B1 > A Then
                .DisDaLinea = .DisDaLinea1
            Else
                .DisDaLinea = .DisDaRetta
            End If
        End With
    End Sub
    Public Sub Ruttino()
        With Configura
            .X1 = PrimoPuntoX
            .Y1 = PrimoPuntoY
            .Z1 = PrimoPuntoZ
            .X2 = SecondoPuntoX
            .Y2 = SecondoPuntoY
            .Z2 = SecondoPuntoZ
            ' Incrocio and Quota5 read the points from Configura X1..Z2 as well as from their
            ' arguments, so the globals are copied in first.
            .X3 = TerzoPuntoX
            .Y3 = TerzoPuntoY
            .Z3 = TerzoPuntoZ
            CARPO(.X1, .Y1, .Z1, .X2, .Y2, .Z2)
            .X4 = .X3 + 1 * Math.Sin(.AZ + Math.PI / 2)
            .Y4 = .Y3 + 1 * Math.Cos(.AZ + Math.PI / 2)
            Incrocio(.X1, .Y1, .Z1, .X2, .Y2, .Z2, .X3, .Y3, .Z3, .X4, .Y4, .Z4, .X5, .Y5, .Z5)
            .D1 = Math.Sqrt((.X5 - .X3) ^ 2 + (.Y5 - .Y3) ^ 2)
            .D2 = Math.Sqrt((.X5 - .X1) ^ 2 + (.Y5 - .Y1) ^ 2)
            .D3 = Math.Sqrt((.X5 - .X2) ^ 2 + (.Y5 - .Y2) ^ 2)
        End With
        Quota5()
    End Sub
    Public Sub Quota5()
        Dim App1 As Double
        Dim App2 As Double
        Dim App3 As Double
        With Configura
            .Z5 = .Z1
            App1 = Math.Sqrt((.X1 - .X2) ^ 2 + (.Y1 - .Y2) ^ 2)
            App2 = Math.Sqrt((.X5 - .X1) ^ 2 + (.Y5 - .Y1) ^ 2)
            App3 = Math.Sqrt((.X5 - .X2) ^ 2 + (.Y5 - .Y2) ^ 2)
            If App2 = App3 Then .Z5 = (.Z1 + .Z2) / 2
            If App2 > App3 And App1 * App2 <> 0 Then .Z5 = .Z1 + (.Z2 - .Z1) / App1 * App2
            If App3 > App2 And App1 * App3 <> 0 Then .Z5 = .Z2 + (.Z1 - .Z2) / App1 * App3
        End With
    End Sub
    ''' <summary>
    ''' Tests whether point 3 lies on segment 1-2. When D15 + D25 exceeds D12 by less than 0.0001,
    ''' the point is on the segment and ContinuaSiNo is 1; Suretta1 uses the same codes as in
    ''' Incrocio.
    ''' </summary>
    Public Sub PuntoSuretta(ByVal X1 As Double, ByVal Y1 As Double, ByVal X2 As Double, ByVal Y2 As Double, ByVal X3 As Double, ByVal Y3 As Double)
        Dim DelS1 As Double
        Dim DelS2 As Double
        Dim DelS3 As Double

        DelS1 = Math.Sqrt((X1 - X2) ^ 2 + (Y1 - Y2) ^ 2)
        DelS2 = Math.Sqrt((X3 - X1) ^ 2 + (Y3 - Y1) ^ 2)
        DelS3 = Math.Sqrt((X3 - X2) ^ 2 + (Y3 - Y2) ^ 2)

        If DelS2 + DelS3 - DelS1 < 0.0001 Then
            ContinuaSiNo = 1
        Else
            ContinuaSiNo = -1
        End If
        With Configura
            .D12 = Math.Sqrt((X1 - X2) ^ 2 + (Y1 - Y2) ^ 2)
            .D15 = Math.Sqrt((X3 - X1) ^ 2 + (Y3 - Y1) ^ 2)
            .D25 = Math.Sqrt((X3 - X2) ^ 2 + (Y3 - Y2) ^ 2)
            ' A point off the segment that passes none of these tests keeps the ContinuaSiNo of −1
            ' set above and leaves Suretta1 as it was.
            If .D15 + .D25 - .D12 < 0.0001 Then
                ContinuaSiNo = 1
                .Suretta1 = 0
            ElseIf .D15 < 0.0001 Then
                .Suretta1 = 1
                ContinuaSiNo = 1
            ElseIf .D25 < 0.0001 Then
                .Suretta1 = 2
                ContinuaSiNo = 1
            ElseIf .D15 > .D25 And .D15 > .D12 Then
                .Suretta1 = -2
                ContinuaSiNo = -1
            ElseIf .D15 < .D25 And .D25 > .D12 Then
                .Suretta1 = -1
                ContinuaSiNo = -1
            End If
        End With
    End Sub
    Public Sub Incrocio(ByVal IX1 As Double, ByVal Iy1 As Double, ByVal Iz1 As Double, ByVal IX2 As Double, ByVal Iy2 As Double, ByVal Iz2 As Double, ByVal IX3 As Double, ByVal Iy3 As Double, ByVal Iz3 As Double, ByVal IX4 As Double, ByVal Iy4 As Double, ByVal Iz4 As Double, ByVal IX5 As Double, ByVal Iy5 As Double, ByVal Iz5 As Double)
        Dim DEN As Double
        With Configura
            .Suretta1 = 100
            .Suretta2 = 100
            .A0 = 1
            DEN = (Iy2 - Iy1) * (IX4 - IX3) - (Iy4 - Iy3) * (IX2 - IX1)
            ' DEN is zero for parallel lines and also when points 1 and 2, or 3 and 4, coincide.
            ' Past this check D12 and D34 are therefore never zero, and the slopes below can
            ' divide by them. A0 = 4 marks the failure, and Suretta1/2 stay at 100.
            If Math.Abs(DEN) < 0.0000001 Then
                .A0 = 4
                Exit Sub
            End If
            ' Example: (0,0)-(2,2) against (0,2)-(2,0) gives DEN 8, Y5 = 8/8 = 1 and X5 = 8/8 = 1,
            ' so the crossing is (1,1).
            .Y5 = ((Iy2 - Iy1) * (Iy3 * IX4 - Iy4 * IX3) - (Iy4 - Iy3) * (Iy1 * IX2 - Iy2 * IX1)) / DEN
            .X5 = ((IX2 - IX1) * (Iy3 * IX4 - Iy4 * IX3) - (IX4 - IX3) * (Iy1 * IX2 - Iy2 * IX1)) / DEN
            IX5 = .X5
            Iy5 = .Y5

            .D12 = Math.Sqrt((IX1 - IX2) ^ 2 + (Iy1 - Iy2) ^ 2)
            .D15 = Math.Sqrt((IX5 - IX1) ^ 2 + (Iy5 - Iy1) ^ 2)
            .D25 = Math.Sqrt((IX5 - IX2) ^ 2 + (Iy5 - Iy2) ^ 2)
            ' Suretta1 codes for the position on 1-2: 0 strictly between the ends, -2 beyond point
            ' 2, -1 beyond point 1, 1 on point 1 and 2 on point 2.
            If .D15 < .D12 And .D25 < .D12 And .D15 > 0 And .D25 > 0 Then
                ContinuaSiNo = 1
                .Suretta1 = 0
            ElseIf .D15 < 0.0001 Then
                .Suretta1 = 1
                ContinuaSiNo = 1
            ElseIf .D25 < 0.0001 Then
                .Suretta1 = 2
                ContinuaSiNo = 1
            ElseIf .D15 > .D25 And .D15 > .D12 Then
                .Suretta1 = -2
                ContinuaSiNo = -1
            ElseIf .D15 < .D25 And .D25 > .D12 Then
                .Suretta1 = -1
                ContinuaSiNo = -1
            End If

            .D34 = Math.Sqrt((IX3 - IX4) ^ 2 + (Iy3 - Iy4) ^ 2)
            .D35 = Math.Sqrt((IX5 - IX3) ^ 2 + (Iy5 - Iy3) ^ 2)
            .D45 = Math.Sqrt((IX5 - IX4) ^ 2 + (Iy5 - Iy4) ^ 2)
            ' Codes 0, 1 and 2 for segment 3-4 come from D34, D35 and D45 in the same way as for
            ' Suretta1.
            If .D35 < .D34 And .D45 < .D34 And .D35 > 0 And .D45 > 0 Then
                ContinuaSiNo = 1
                .Suretta2 = 0
            ElseIf .D35 < 0.0001 Then
                .Suretta2 = 1
                ContinuaSiNo = 1
            ElseIf .D45 < 0.0001 Then
                .Suretta2 = 2
                ContinuaSiNo = 1
            ElseIf .D25 > .D45 And .D25 > .D34 Then
                .Suretta2 = -2
                ContinuaSiNo = -1
            ElseIf .D25 < .D45 And .D45 > .D12 Then
                .Suretta2 = -1
                ContinuaSiNo = -1
            End If

            .P12 = (Iz2 - Iz1) / .D12
            .P34 = (Iz4 - Iz3) / .D34
            ' Z5 and Z6 start at Configura Z1 and Z3, and they stay there when a Suretta code
            ' matches no case, such as 100.
            .Z5 = .Z1
            Iz5 = .Z5
            .Z6 = .Z3
            Select Case .Suretta1
                ' Along the segment or beyond point 2, the height grows from point 1 by slope
                ' times distance; beyond point 1 (code −1) the distance counts backwards. Example:
                ' Z1 10, Z2 14 and D12 4 give P12 1, so 2 units past point 1 gives 8.
                Case -2, 0
                    .Z5 = Iz1 + .P12 * .D15
                Case 1
                    .Z5 = Iz1
                Case 2
                    .Z5 = Iz2
                Case -1
                    .Z5 = Iz1 + .P12 * .D15 * -1
            End Select

            Select Case .Suretta2
                Case -2, 0
                    .Z6 = Iz3 + .P34 * .D35
                Case 1
                    .Z6 = Iz3
                Case 2
                    .Z6 = Iz4
                Case -1
                    .Z6 = Iz3 + .P34 * .D35 * -1
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Marks as deleted every live, unfrozen pixel (a point of layer PIXEL) that has no other such
    ''' pixel within 1.01 units. Temp holds 0 for points left out, 1 for candidates, and 2 for
    ''' pixels found to have a close neighbour.
    ''' </summary>
    Public Sub PulisciMappa()
        ContinuaSiNo = -1
        Dim NIT, NIT1 As Long
        Dim App1 As Double
        ' Temp has PuntoTot + 1 slots because VB array bounds are inclusive, and every entry
        ' starts at 0.
        Dim Temp(PuntoTot) As Byte
        For NIT = 0 To PuntoTot - 1
            If Punto(NIT).Eliminato = 0 And Punto(NIT).Congelato = 0 And Punto(NIT).NomeLayer = "PIXEL" Then
                Temp(NIT) = 1
            End If
        Next
        Form1.Label1.Text = "Attendere, Prego ..."
        Form1.Label1.Visible = True
        For NIT = 0 To PuntoTot - 1
            If Temp(NIT) = 1 Then
                Form1.Text = NIT & " " & PuntoTot
                For NIT1 = 0 To PuntoTot - 1
                    If Temp(NIT1) > 0 And NIT1 <> NIT Then
                        ' The cheap box test, with both offsets up to 1, skips the square root for
                        ' far points; only then is the true distance checked.
                        If Math.Abs(Punto(NIT).X1 - Punto(NIT1).X1) <= 1 And Math.Abs(Punto(NIT).Y1 - Punto(NIT1).Y1) <= 1 Then
                            App1 = Math.Sqrt((Punto(NIT).X1 - Punto(NIT1).X1) ^ 2 + (Punto(NIT).Y1 - Punto(NIT1).Y1) ^ 2)
                            If App1 < 1.01 Then
                                Temp(NIT) = 2
                                Temp(NIT1) = 2
                                ' One neighbour is enough: both points are marked 2. A point
                                ' already at 2 is not scanned again but still counts as a
                                ' neighbour for later points.
                                Exit For
                            End If
                        End If
                    End If
                Next
            End If
        Next
        ' Only candidates left at 1, the isolated pixels, are flagged deleted; nothing is removed
        ' from the array.
        For NIT = 0 To PuntoTot - 1
            If Temp(NIT) = 1 Then
                Punto(NIT).Eliminato = 1
            End If
        Next
        Form1.Label1.Visible = False
    End Sub
    ''' <summary>
    ''' Computes the area of the closed outline in Contorno(0..ContornoTot−1) by summing the
    ''' trapezoid under each edge (mean Y times change in X). It also sets the bounding box in
    ''' Ingombro X1/Y1/X2/Y2 and the box centre in Ingombrox/IngombroY.
    ''' </summary>
    Public Sub CalcoloAreaContorno()
        Dim NIT As Long = 0
        Dim PrimoX, PrimoY, SecondoX, SecondoY, ADDIZiono, Base As Double
        PrimoX = Contorno(ContornoTot).X1
        PrimoY = Contorno(ContornoTot).Y1
        ' The slot after the last vertex is overwritten with the first vertex so that the last
        ' edge closes the outline; the array needs that extra slot.
        Contorno(ContornoTot).X1 = Contorno(NIT).X1
        Contorno(ContornoTot).Y1 = Contorno(NIT).Y1
        With Configura
            .IngombroX1 = Contorno(0).X1
            .IngombroY1 = Contorno(0).Y1
            .IngombroX2 = Contorno(0).X1
            .IngombroY2 = Contorno(0).Y1
            .Superficie = 0
            For NIT = 0 To ContornoTot - 1
                PrimoX = Contorno(NIT).X1
                PrimoY = Contorno(NIT).Y1
                SecondoX = Contorno(NIT + 1).X1
                SecondoY = Contorno(NIT + 1).Y1
                Base = SecondoX - PrimoX
                .Superficie = .Superficie + ((SecondoY + PrimoY) / 2) * Base
                If .IngombroX1 > PrimoX Then .IngombroX1 = PrimoX
                If .IngombroY1 > PrimoY Then .IngombroY1 = PrimoY
                If .IngombroX2 < PrimoX Then .IngombroX2 = PrimoX
                If .IngombroY2 < PrimoY Then .IngombroY2 = PrimoY
            Next
            ' The signed sum depends on the walking direction, so its absolute value is taken.
            ' Example: for the square (0,0),(0,2),(2,2),(2,0), only the top edge adds anything, 2
            ' × 2 = 4.
            .Superficie = Math.Abs(.Superficie)
            .Ingombrox = (.IngombroX1 + .IngombroX2) / 2
            .IngombroY = (.IngombroY1 + .IngombroY2) / 2
        End With
    End Sub
    ''' <summary>
    ''' Example: "X:\dati\rilievo.dat" gives "X:\dati\rilievo" in EstrattoNomePuro and "rilievo" in
    ''' EstrattoSoloNome.
    ''' </summary>
    Public Sub FileNomepuro(ByVal Tempa As String)
        Dim Tempb As String
        With Configura
            .EstrattoNomePuro = System.IO.Path.GetDirectoryName(Tempa) + "\" + System.IO.Path.GetFileNameWithoutExtension(Tempa)
            .EstrattoSoloNome = System.IO.Path.GetFileNameWithoutExtension(Tempa)
        End With
    End Sub
    ''' <summary>
    ''' Finds the first live, unfrozen point within 0.005 of Configura .X/.Y and puts its name in
    ''' both PrimoPuntoNome and PuntoMouseNome. Both are cleared first, so an empty name means no
    ''' point was near.
    ''' </summary>
    Public Sub TrovaPuntoDaCoordinate()
        Dim NIT As Long
        Dim Distanza As Double
        With Configura
            PuntoMouseNome = ""
            PrimoPuntoNome = ""
            For NIT = 0 To PuntoTot - 1
                If Punto(NIT).Eliminato = 0 And Punto(NIT).Congelato = 0 Then
                    Distanza = Math.Sqrt((Punto(NIT).X1 - .X) ^ 2 + (Punto(NIT).Y1 - .Y) ^ 2)
                    If Distanza <= 0.005 Then
                        PrimoPuntoNome = Punto(NIT).Nome
                        PuntoMouseNome = PrimoPuntoNome
                        Exit For
                    End If
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Fits the drawing onto two reference points looked up in archive files. The picked points 1
    ''' and 2 are saved as points 3 and 4, and their archive coordinates replace points 1 and 2.
    ''' After confirmation, each live, unfrozen point, line and polyline is rotated and shifted so
    ''' that the 3→4 layout lands on 1→2; distances are kept, with no change of scale.
    ''' </summary>
    Public Sub Inquadra2PF()
        Dim Tempa, Tempb, TempNome As String
        Dim TempX, TempY, TempZ As Double
        Dim B, NCA As Long
        Dim APPO, APPOB As Object
        Dim Temp1 As String = ""
        ContinuaSiNo = -1
        TerzoPuntoNome = PrimoPuntoNome
        TerzoPuntoX = PrimoPuntoX
        TerzoPuntoY = PrimoPuntoY
        TerzoPuntoZ = PrimoPuntoZ
        QuartoPuntoNome = SecondoPuntoNome
        QuartoPuntoX = SecondoPuntoX
        QuartoPuntoY = SecondoPuntoY
        QuartoPuntoZ = SecondoPuntoZ
        'RICERCA DA ARCHIVIO
        APPO = Split(PrimoPuntoNome, "/")
        ' The archive file name is the third "/" field of the point name, so the name needs at
        ' least two slashes.
        Tempa = DrivePregeoProg + "\FIDUCIAL\DATI\" & APPO(2) & ".TAF"
        If Dir(Tempa) <> "" Then
            Tempb = My.Computer.FileSystem.ReadAllText(Tempa)
            B = Len(Tempb)
            ' Each record is read as 251 characters at a stride of 252. A record matches when it
            ' contains the picked name anywhere, once Pregeo.DecoTaf has processed TempTaf.
            For NCA = 1 To B Step 252
                TempTaf = Mid(Tempb, NCA, 251)
                Pregeo.DecoTaf()
                If InStr(TempTaf, TerzoPuntoNome) > 0 Then
                    APPOB = Split(TempTaf, "|")
                    PrimoPuntoNome = APPOB(1)
                    ' Field 3 goes to X and field 2 to Y.
                    PrimoPuntoX = Val(APPOB(3))
                    PrimoPuntoY = Val(APPOB(2))
                    ContinuaSiNo = 1
                    Exit For
                End If
            Next
        End If

        If ContinuaSiNo = -1 Then
            MsgBox(PrimoPuntoNome + vbCrLf + "Non trovato!")
            Exit Sub
        End If
        ContinuaSiNo = -1
        ' DecoTaf rewrites PrimoPunto* for every record it reads: the first PF found is kept aside.
        TempNome = PrimoPuntoNome
        TempX = PrimoPuntoX
        TempY = PrimoPuntoY
        TempZ = PrimoPuntoZ
        APPO = Split(SecondoPuntoNome, "/")
        Tempa = DrivePregeoProg + "\FIDUCIAL\DATI\" & APPO(2) & ".TAF"
        If Dir(Tempa) <> "" Then
            Tempb = My.Computer.FileSystem.ReadAllText(Tempa)
            B = Len(Tempb)
            For NCA = 1 To B Step 252
                TempTaf = Mid(Tempb, NCA, 251)
                Pregeo.DecoTaf()
                If InStr(TempTaf, SecondoPuntoNome) > 0 Then
                    APPOB = Split(TempTaf, "|")
                    SecondoPuntoNome = APPOB(1)
                    SecondoPuntoX = Val(APPOB(3))
                    SecondoPuntoY = Val(APPOB(2))
                    ContinuaSiNo = 1
                    Exit For
                End If
            Next
        End If
        PrimoPuntoNome = TempNome
        PrimoPuntoX = TempX
        PrimoPuntoY = TempY
        PrimoPuntoZ = TempZ
        If ContinuaSiNo = -1 Then
            MsgBox(SecondoPuntoNome + vbCrLf + "Non trovato!")
            Exit Sub
        End If
        ' AnteprimaInquadramento and the Messaggi dialog come before any change; a ContinuaSiNo of
        ' −1 after the dialog leaves the drawing untouched.
        AnteprimaInquadramento()
        Messaggi.ShowDialog()
        If ContinuaSiNo = -1 Then Exit Sub
        With Configura
            ' With the barycentric option, the pivots are the midpoints of 3-4 and 1-2 instead of
            ' points 3 and 1.
            If .InquadraBaricentrico = 1 Then
                TerzoPuntoX = (TerzoPuntoX + QuartoPuntoX) / 2
                TerzoPuntoY = (TerzoPuntoY + QuartoPuntoY) / 2
                TerzoPuntoZ = (TerzoPuntoZ + QuartoPuntoZ) / 2
                PrimoPuntoX = (PrimoPuntoX + SecondoPuntoX) / 2
                PrimoPuntoY = (PrimoPuntoY + SecondoPuntoY) / 2
                PrimoPuntoZ = (PrimoPuntoZ + SecondoPuntoZ) / 2
            End If
            CARPO(TerzoPuntoX, TerzoPuntoY, TerzoPuntoZ, QuartoPuntoX, QuartoPuntoY, QuartoPuntoZ)
            .AZ1 = .AZ
            CARPO(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ, SecondoPuntoX, SecondoPuntoY, SecondoPuntoZ)
            .AZ2 = .AZ
            ' AZ3 is the rotation from the local direction 3→4 to the archive direction 1→2, and
            ' Z3 is the height shift. Each entity is placed again from its distance and azimuth as
            ' seen from point 3: same distance from point 1, azimuth plus AZ3. Example: AZ1 0 and
            ' AZ2 π/2 move a point 10 north of point 3 to 10 east of point 1.
            .AZ3 = .AZ2 - .AZ1
            .Z3 = PrimoPuntoZ - TerzoPuntoZ
            For NCA = 0 To PuntoTot - 1
                If Punto(NCA).Eliminato = 0 And Punto(NCA).Congelato = 0 Then
                    CARPO(TerzoPuntoX, TerzoPuntoY, TerzoPuntoZ, Punto(NCA).X1, Punto(NCA).Y1, Punto(NCA).Z1)
                    .AZ = .AZ + .AZ3
                    Punto(NCA).X1 = PrimoPuntoX + .D * Math.Sin(.AZ)
                    Punto(NCA).Y1 = PrimoPuntoY + .D * Math.Cos(.AZ)
                    Punto(NCA).Z1 = Punto(NCA).Z1 + .Z3
                End If
            Next
            For NCA = 0 To LineaTot - 1
                If Linea(NCA).Eliminato = 0 And Linea(NCA).Congelato = 0 Then
                    CARPO(TerzoPuntoX, TerzoPuntoY, TerzoPuntoZ, Linea(NCA).X1, Linea(NCA).Y1, Linea(NCA).Z1)
                    .AZ = .AZ + .AZ3
                    Linea(NCA).X1 = PrimoPuntoX + .D * Math.Sin(.AZ)
                    Linea(NCA).Y1 = PrimoPuntoY + .D * Math.Cos(.AZ)
                    Linea(NCA).Z1 = Linea(NCA).Z1 + .Z3
                    CARPO(TerzoPuntoX, TerzoPuntoY, TerzoPuntoZ, Linea(NCA).X2, Linea(NCA).Y2, Linea(NCA).Z2)
                    .AZ = .AZ + .AZ3
                    Linea(NCA).X2 = PrimoPuntoX + .D * Math.Sin(.AZ)
                    Linea(NCA).Y2 = PrimoPuntoY + .D * Math.Cos(.AZ)
                    Linea(NCA).Z2 = Linea(NCA).Z2 + .Z3
                End If
            Next
            For NCA = 0 To PolilineaTot - 1
                If Polilinea(NCA).Eliminato = 0 And Polilinea(NCA).Congelato = 0 Then
                    .Entita = 70
                    .IndiceEntita = NCA
                    APPO = Split(Polilinea(NCA).SETTE, ",")
                    .DescrizioneDefault = Polilinea(NCA).Descrizione
                    .LayerDefault = Polilinea(NCA).Layer
                    .Selezionato = Polilinea(NCA).Selezionato
                    For B = 0 To UBound(APPO) - 1
                        APPOB = Split(APPO(B), "=")
                        .X1 = Val(APPOB(0))
                        .Y1 = Val(APPOB(1))
                        ' Polyline vertices carry only X and Y, so Z is fixed at 0 and the height
                        ' shift is not applied.
                        .Z1 = 0
                        CARPO(TerzoPuntoX, TerzoPuntoY, TerzoPuntoZ, .X1, .Y1, .Z1)
                        .AZ = .AZ + .AZ3
                        .X1 = PrimoPuntoX + .D * Math.Sin(.AZ)
                        .Y1 = PrimoPuntoY + .D * Math.Cos(.AZ)
                        .Z1 = 0
                        APPO(B) = Replace(.X1.ToString + "=" + .Y1.ToString, ",", ".")
                    Next
                    Polilinea(NCA).SETTE = Join(APPO, ",")
                End If
            Next
        End With
        InterrompiComando()
    End Sub
    ''' <summary>
    ''' Adds an offset point: Distanza1 along 1→2 from point 1, then Distanza2 square to the right
    ''' (AZ + π/2), with the height taken from point 1's Z plus the 1-2 slope at Distanza1. Example:
    ''' 1=(0,0), 2=(10,0), Distanza1 4 and Distanza2 3 give the foot (4,0) and the point (4,−3).
    ''' </summary>
    Public Sub CalcolaPuntoSquadro()
        With Configura
            CARPO(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ, SecondoPuntoX, SecondoPuntoY, SecondoPuntoZ)
            .X1 = PrimoPuntoX + (SecondoPuntoX - PrimoPuntoX) / .D * .Distanza1
            .Y1 = PrimoPuntoY + (SecondoPuntoY - PrimoPuntoY) / .D * .Distanza1
            .Z = PrimoPuntoZ + .Pendenza * .Distanza1
            .X5 = Configura.X1 + .Distanza2 * Math.Sin(.AZ + Math.PI / 2)
            .Y5 = Configura.Y1 + .Distanza2 * Math.Cos(.AZ + Math.PI / 2)
            AggiungiEstremoLinea(.X5, .Y5, .Z)
        End With
        RigeneraTutto()
    End Sub
    ''' <summary>
    ''' Moves the point at IndicePunto to point 2's X/Y. The old position is kept so that
    ''' SpostaTutteLineeConPunto can drag along the line and polyline ends that sat on it.
    ''' </summary>
    Public Sub EditorSpostaPunto()
        Dim TempOX As Double
        Dim TempOY As Double
        With Configura
            TempOX = Punto(.IndicePunto).X1
            TempOY = Punto(.IndicePunto).Y1
            Punto(.IndicePunto).X1 = SecondoPuntoX
            Punto(.IndicePunto).Y1 = SecondoPuntoY
            SpostaTutteLineeConPunto(TempOX, TempOY, SecondoPuntoX, SecondoPuntoY)
        End With
        RigeneraTutto()
    End Sub
    ''' <summary>
    ''' Rebuilds the bounding box of every polyline, deleted ones included, from its "x=y" vertices,
    ''' starting from the first vertex. The last comma field is skipped, as in the other SETTE
    ''' loops.
    ''' </summary>
    Public Sub RicalcolaIngombroPolilinee()
        Dim NIT, NIT1 As Long
        With Configura
            For NIT = 0 To PolilineaTot - 1
                .Entita = 70
                .IndiceEntita = NIT
                Dim App1, App2
                App1 = Split(Polilinea(NIT).SETTE, ",")
                App2 = Split(App1(0), "=")
                Polilinea(NIT).Ingombrox1 = Val(App2(0))
                Polilinea(NIT).IngombroY1 = Val(App2(1))
                Polilinea(NIT).Ingombrox2 = Polilinea(NIT).Ingombrox1
                Polilinea(NIT).IngombroY2 = Polilinea(NIT).IngombroY1
                .Z1 = 0
                For NIT1 = 0 To UBound(App1) - 1
                    App2 = Split(App1(NIT1), "=")
                    .X1 = Val(App2(0))
                    .Y1 = Val(App2(1))
                    .Z1 = 0
                    If Polilinea(NIT).Ingombrox1 > .X1 Then Polilinea(NIT).Ingombrox1 = .X1
                    If Polilinea(NIT).Ingombrox2 < .X1 Then Polilinea(NIT).Ingombrox2 = .X1

                    If Polilinea(NIT).IngombroY1 > .Y1 Then Polilinea(NIT).IngombroY1 = .Y1
                    If Polilinea(NIT).IngombroY2 < .Y1 Then Polilinea(NIT).IngombroY2 = .Y1
                Next

            Next
        End With

    End Sub
    ''' <summary>
    ''' Looks up a name among the Rigenera entries with Entita 1, 10 to 13 or 81 to 82 that are
    ''' neither deleted nor frozen. The first match sets IndiceSelezionato to its Rigenera index and
    ''' ContinuaSiNo to 1; otherwise ContinuaSiNo stays −1 and IndiceSelezionato keeps its old
    ''' value.
    ''' </summary>
    Public Sub TrovaPuntoNome1(ByVal TempNP As String)
        Dim TROVATO As Boolean
        Dim NIT As Integer
        ContinuaSiNo = -1

        For NIT = 0 To RigeneraTot - 1
            Select Case Rigenera(NIT).Entita
                ' The listed codes fall through to the test below, and any other code skips the
                ' entry.
                Case = 1, 10 To 13, 81 To 82
                Case Else
                    Continue For
            End Select
            If Rigenera(NIT).Eliminato = 0 And Rigenera(NIT).Congelato = 0 Then
                If TempNP = Rigenera(NIT).Nome Then
                    ContinuaSiNo = 1
                    IndiceSelezionato = NIT
                    Exit For
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Sets ContinuaSiNo to −1 when any point in the array, deleted ones included, lies within
    ''' 0.001 horizontally of (px1, PY1) and has a Z minus PZ1 below 0.001; it sets 1 otherwise,
    ''' including for an empty list. The check goes through DistanzaDuePunti, so it overwrites the
    ''' global first and second picked points, Configura X1..Z2 and D.
    ''' </summary>
    Public Sub VerificaPuntoEsistente(ByVal px1 As Double, ByVal PY1 As Double, ByVal PZ1 As Double)
        Dim App1 As String
        Dim App2 As Integer
        ContinuaSiNo = -1
        With Configura
            For App2 = 0 To PuntoTot - 1
                PrimoPuntoX = px1
                PrimoPuntoY = PY1
                PrimoPuntoZ = PZ1
                SecondoPuntoX = Punto(App2).X1
                SecondoPuntoY = Punto(App2).Y1
                SecondoPuntoZ = 0
                Calcolo.DistanzaDuePunti()
                If .D < 0.001 And Punto(App2).Z1 - PrimoPuntoZ < 0.001 Then
                    ContinuaSiNo = -1
                    Exit Sub
                End If
            Next
        End With

        ContinuaSiNo = 1
    End Sub
    ''' <summary>
    ''' Does nothing unless SpostaLineaConPunto is 1. Each line end within 0.01 of the old position
    ''' (TempX, TempY) moves to the new one, and so does each matching vertex of live, unfrozen,
    ''' unlocked polylines; lines are not filtered by state.
    ''' </summary>
    Public Sub SpostaTutteLineeConPunto(ByVal TempX As Double, ByVal TempY As Double, ByVal TempXNuovo As Double, ByVal TempYNuovo As Double)
        Dim NIT As Integer
        Dim APPO, APPOB As Object
        Dim Temp1 As Integer
        With Configura
            If .SpostaLineaConPunto <> 1 Then Exit Sub
            For NIT = 0 To LineaTot - 1
                ' .D serves as scratch here, so any CARPO result held in it is lost.
                .D = Math.Sqrt((TempX - Linea(NIT).X1) ^ 2 + (TempY - Linea(NIT).Y1) ^ 2)
                If .D < 0.01 Then
                    Linea(NIT).X1 = TempXNuovo
                    Linea(NIT).Y1 = TempYNuovo
                End If
                .D = Math.Sqrt((TempX - Linea(NIT).X2) ^ 2 + (TempY - Linea(NIT).Y2) ^ 2)
                If .D < 0.01 Then
                    Linea(NIT).X2 = TempXNuovo
                    Linea(NIT).Y2 = TempYNuovo
                End If
            Next NIT
            For NIT = 0 To PolilineaTot - 1
                If Polilinea(NIT).Eliminato = 0 And Polilinea(NIT).Congelato = 0 And Polilinea(NIT).Bloccato = 0 Then
                    .Entita = 70
                    .IndiceEntita = NIT
                    APPO = Split(Polilinea(NIT).SETTE, ",")
                    ' Each pass checks a vertex and the one after it, so vertices 0 to UBound − 1
                    ' are all reached, while the last, empty field is not. A vertex moved as Temp1
                    ' + 1 is checked again as Temp1 against the old position.
                    For Temp1 = 0 To UBound(APPO) - 2
                        APPOB = Split(APPO(Temp1), "=")
                        .X1 = Val(APPOB(0))
                        .Y1 = Val(APPOB(1))
                        .Z1 = 0
                        .D = Math.Sqrt((TempX - .X1) ^ 2 + (TempY - .Y1) ^ 2)
                        If .D < 0.01 Then
                            .X1 = TempXNuovo
                            .Y1 = TempYNuovo
                            APPO(Temp1) = Replace(.X1.ToString + "=" + .Y1.ToString, ",", ".")
                        End If
                        APPOB = Split(APPO(Temp1 + 1), "=")
                        .X2 = Val(APPOB(0))
                        .Y2 = Val(APPOB(1))
                        .Z2 = 0
                        .D = Math.Sqrt((TempX - .X2) ^ 2 + (TempY - .Y2) ^ 2)
                        If .D < 0.01 Then
                            .X2 = TempXNuovo
                            .Y2 = TempYNuovo
                            APPO(Temp1 + 1) = Replace(.X2.ToString + "=" + .Y2.ToString, ",", ".")
                        End If
                    Next
                    Polilinea(NIT).SETTE = Join(APPO, ",")
                End If
            Next
        End With
    End Sub
    ''' <summary>
    ''' Swaps two point names in the libretto, line by line, on "|" fields chosen by the record code
    ''' in field 0: field 1 for codes 1, 2 and 5; fields 1 and 2 for code 4; fields 2 to the one
    ''' before last for codes 3 and 7. Other codes, and the text after the last vbCrLf, are left as
    ''' they are.
    ''' </summary>
    Public Sub Scambio2NomiLibretto(ByVal ta As String, ByVal tb As String)
        Dim L1 As Integer
        Dim APPO As Object = Split(LibrettoSplit.Libretto, vbCrLf)
        Dim APPOB As Object
        Dim NC1 As Integer
        For L1 = 0 To UBound(APPO) - 1
            APPOB = Split(APPO(L1), "|")
            Select Case Val(APPOB(0))
                Case 1, 2, 5
                    ' The If/ElseIf swaps both names in one pass without a third name: with ta "A"
                    ' and tb "B", "4|A|B|" becomes "4|B|A|".
                    If APPOB(1) = ta Then
                        APPOB(1) = tb
                    ElseIf APPOB(1) = tb Then
                        APPOB(1) = ta
                    End If
                    APPO(L1) = Join(APPOB, "|")
                Case 4
                    If APPOB(1) = ta Then
                        APPOB(1) = tb
                    ElseIf APPOB(1) = tb Then
                        APPOB(1) = ta
                    End If
                    If APPOB(2) = ta Then
                        APPOB(2) = tb
                    ElseIf APPOB(2) = tb Then
                        APPOB(2) = ta
                    End If
                    APPO(L1) = Join(APPOB, "|")
                Case 3, 7
                    For NC1 = 2 To UBound(APPOB) - 1
                        If APPOB(NC1) = ta Then
                            APPOB(NC1) = tb
                        ElseIf APPOB(NC1) = tb Then
                            APPOB(NC1) = ta
                        End If
                    Next
                    APPO(L1) = Join(APPOB, "|")
            End Select
        Next
        LibrettoSplit.Libretto = Join(APPO, vbCrLf)
    End Sub
    ''' <summary>
    ''' Renames ta to tb in every ContornoSette list, checking each comma field except the last. The
    ''' rename is one-way, unlike Scambio2NomiLibretto.
    ''' </summary>
    Public Sub RinominaPuntoRighe7(ByVal ta As String, ByVal tb As String)
        Dim L1 As Integer
        Dim APPO As Object
        Dim NC1 As Integer
        For L1 = 0 To SetteTot - 1
            APPO = Split(ContornoSette(L1).SETTE, ",")
            For NC1 = 0 To UBound(APPO) - 1
                If APPO(NC1) = ta Then APPO(NC1) = tb
            Next
            ContornoSette(L1).SETTE = Join(APPO, ",")
        Next
    End Sub
    ''' <summary>
    ''' Renames one way in the libretto, using the same record codes and fields as
    ''' Scambio2NomiLibretto. A name already equal to tb is not touched, so both names can end up
    ''' the same.
    ''' </summary>
    Public Sub RinominaPuntoLibretto(ByVal ta As String, ByVal tb As String)
        Dim L1 As Integer
        Dim APPO As Object = Split(LibrettoSplit.Libretto, vbCrLf)
        Dim APPOB As Object
        Dim NC1 As Integer
        For L1 = 0 To UBound(APPO) - 1
            APPOB = Split(APPO(L1), "|")
            Select Case Val(APPOB(0))
                Case 1, 2, 5
                    If APPOB(1) = ta Then
                        APPOB(1) = tb
                    End If
                Case 4
                    If APPOB(1) = ta Then
                        APPOB(1) = tb
                    End If
                    If APPOB(2) = ta Then
                        APPOB(2) = tb
                    End If
                Case 3, 7
                    For NC1 = 2 To UBound(APPOB) - 1
                        If APPOB(NC1) = ta Then APPOB(NC1) = tb
                    Next
            End Select
            ' Every line is joined again whether or not it changed; with no match it comes back as
            ' it was.
            APPO(L1) = Join(APPOB, "|")
        Next
        LibrettoSplit.Libretto = Join(APPO, vbCrLf)
    End Sub

    ''' <summary>
    ''' Asks for a new length for the line at IndiceEntita, showing the current horizontal length.
    ''' The end nearer point 3 stays fixed and the other end moves along the line. Example: a line
    ''' (0,0)-(5,0) set to 8, with point 3 near (0,0), gets its second end at (8,0). Heights are not
    ''' changed.
    ''' </summary>
    Public Sub DisegnaLineaLunghezza()
        With Configura
            Dim IDL As Integer = .IndiceEntita
            CARPO(Linea(IDL).X1, Linea(IDL).Y1, Linea(IDL).Z1, Linea(IDL).X2, Linea(IDL).Y2, Linea(IDL).Z2)
            .InputNumero = .D.ToString
            .InputNumeroText = "Nuova Lunghezza"
            .InputNumeroMe = "Linea Lunghezza"
            InputNumero.ShowDialog()
            ' ContinuaSiNo is read after the InputNumero dialog closes, and the selection is
            ' cleared whether or not a length was given.
            If ContinuaSiNo = 1 Then
                .Distanza1 = Val(.InputNumero)
                .D1 = Math.Sqrt((TerzoPuntoX - Linea(IDL).X1) ^ 2 + (TerzoPuntoY - Linea(IDL).Y1) ^ 2)
                .D2 = Math.Sqrt((TerzoPuntoX - Linea(IDL).X2) ^ 2 + (TerzoPuntoY - Linea(IDL).Y2) ^ 2)
                If .D1 < .D2 Then
                    ' CARPO runs again with the fixed end first, so that AZ points from the fixed
                    ' end toward the one that moves.
                    CARPO(Linea(IDL).X1, Linea(IDL).Y1, Linea(IDL).Z1, Linea(IDL).X2, Linea(IDL).Y2, Linea(IDL).Z2)
                    Linea(IDL).X2 = Linea(IDL).X1 + .Distanza1 * Math.Sin(.AZ)
                    Linea(IDL).Y2 = Linea(IDL).Y1 + .Distanza1 * Math.Cos(.AZ)
                Else
                    CARPO(Linea(IDL).X2, Linea(IDL).Y2, Linea(IDL).Z2, Linea(IDL).X1, Linea(IDL).Y1, Linea(IDL).Z1)
                    Linea(IDL).X1 = Linea(IDL).X2 + .Distanza1 * Math.Sin(.AZ)
                    Linea(IDL).Y1 = Linea(IDL).Y2 + .Distanza1 * Math.Cos(.AZ)
                End If
            End If
            AzzeraSelezione()
        End With
    End Sub

    ''' <summary>
    ''' Adds a line from point 1 to point 2 in the default style, optionally with points on its
    ''' ends. It then makes point 2 the new point 1, so the next pick continues a chain of segments.
    ''' </summary>
    Public Sub DisegnoLinea()
        With Configura
            AggiungiLinea(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ, SecondoPuntoX, SecondoPuntoY, SecondoPuntoZ, .DescrizioneDefault, .ColoreDefault, .TratteggioDefault, .SpessoreDefault)
            If Configura.AggiungiPuntoEstremoLinea = 1 Then
                AggiungiEstremoLinea(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ)
                AggiungiEstremoLinea(SecondoPuntoX, SecondoPuntoY, SecondoPuntoZ)
            End If
            PrimoPuntoNome = SecondoPuntoNome
            PrimoPuntoX = SecondoPuntoX
            PrimoPuntoY = SecondoPuntoY
            PrimoPuntoZ = SecondoPuntoZ
        End With
        RigeneraTutto()
    End Sub

    ''' <summary>
    ''' Moves the point named as point 3 to the distance .D left by an earlier CARPO, measured from
    ''' point 1 and turned clockwise from 1→2 by the angle in gon typed in PuntoSquadro1.TextBox2.
    ''' </summary>
    Public Sub PuntoAngolo()
        Dim ANG, D1 As Double
        With Configura
            ANG = Val(PuntoSquadro1.TextBox2.Text) / 200 * Math.PI
            ' .D is saved first because the CARPO below replaces it with the 1-2 distance.
            D1 = .D
            TrovaPuntoNome1(TerzoPuntoNome)
            ' Only a Rigenera entry with Entita 1 is moved, through its IndiceEntita into Punto.
            If Rigenera(IndiceSelezionato).Entita = 1 Then
                CARPO(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ, SecondoPuntoX, SecondoPuntoY, SecondoPuntoZ)
                Punto(Rigenera(IndiceSelezionato).IndiceEntita).X1 = PrimoPuntoX + Math.Sin(.AZ + ANG) * D1
                Punto(Rigenera(IndiceSelezionato).IndiceEntita).Y1 = PrimoPuntoY + Math.Cos(.AZ + ANG) * D1
                RigeneraTutto()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Adds the shift from point 1 to point 2 to the running extract offset and copies the total
    ''' into EstrattoWegis, so repeated moves add up. Example: an offset of (5,0) plus a drag from
    ''' (0,0) to (2,3) gives (7,3).
    ''' </summary>
    Public Sub SpostamentoEstratto()
        With Configura
            .SpostaEstrattoX = .SpostaEstrattoX + SecondoPuntoX - PrimoPuntoX
            .SpostaEstrattoY = .SpostaEstrattoY + SecondoPuntoY - PrimoPuntoY
            EstrattoWegis.Spostamentox = .SpostaEstrattoX
            EstrattoWegis.SpostamentoY = .SpostaEstrattoY
        End With
        InterrompiComando()
    End Sub
    ''' <summary>
    ''' Sets a zoom window from two corners. The coordinates are swapped so that point 1 becomes the
    ''' left, top corner (smaller X, larger Y), with TerzoPunto X/Y used as scratch. The scale is
    ''' the smaller of the width and height ratios so the whole window fits, and CentroX/CentroY
    ''' then shift by half the extra width or height shown. Example: an 800×600 box and a 100×50
    ''' window give ratios 8 and 12 and Scala 8; the view then shows 75 units of height, so CentroY
    ''' is Y1 − 12.5.
    ''' </summary>
    Public Sub CalcolaZoomScala()
        Dim X1, Y1, X2, Y2 As Double
        Dim SCALAX, SCALAY As Double
        With Configura
            If PrimoPuntoX > SecondoPuntoX Then
                TerzoPuntoX = PrimoPuntoX
                PrimoPuntoX = SecondoPuntoX
                SecondoPuntoX = TerzoPuntoX
            End If
            If PrimoPuntoY < SecondoPuntoY Then
                TerzoPuntoY = PrimoPuntoY
                PrimoPuntoY = SecondoPuntoY
                SecondoPuntoY = TerzoPuntoY
            End If
            X1 = PrimoPuntoX
            Y1 = PrimoPuntoY
            X2 = SecondoPuntoX
            Y2 = SecondoPuntoY
            SCALAX = Form1.PictureBox1.Width / Math.Abs(X2 - X1)
            SCALAY = Form1.PictureBox1.Height / Math.Abs(Y2 - Y1)
            If SCALAX < SCALAY Then
                Scala = SCALAX
            Else
                Scala = SCALAY
            End If
            CentroX = X1 - ((Form1.PictureBox1.Width / Scala) - Math.Abs(X1 - X2)) / 2
            CentroY = Y1 - ((Form1.PictureBox1.Height / Scala) - Math.Abs(Y1 - Y2)) / 2
        End With
        Rigenerazione.RigeneraTutto()
    End Sub
    ''' <summary>
    ''' Imports a job chosen through its .CFG file. Files with the same name and EMP, PNG or TXT
    ''' extensions, when present, are copied into the work folder as ESTRATTO.EMP, ESTRATTO.PNG and
    ''' Libretto.TXT, and the display flags are all set to 1. Points, lines and the extract are then
    ''' loaded, the libretto is read if it was copied, and an undo state is saved before zooming to
    ''' everything.
    ''' </summary>
    Public Sub ImportaDaDP2000()
        With Configura
            Dim Temp As New OpenFileDialog
            Temp.Filter = "File Dioptra CFG (*.CFG)|*.CFG"
            Temp.FilterIndex = 1
            Temp.RestoreDirectory = False
            If Temp.ShowDialog = Windows.Forms.DialogResult.OK Then
                FileRemoto = Temp.FileName
            Else
                Exit Sub
            End If
            .MappaSiNo = 1
            .PuntiEstrattoSiNo = 1
            .EstrattoSiNo = 1
            .AreaParticelleSiNo = 1
            .MisurateSiNo = 1
            .AntiAliasing = 1
            ' ChangeExtension is applied to the previous result each time, and that result keeps
            ' the base name, so all three copies come from the folder and name of the chosen file.
            FileRemoto = Path.ChangeExtension(FileRemoto, "EMP")
            If Dir(FileRemoto) <> "" Then FileCopy(FileRemoto, .CartellaLavoro + "\ESTRATTO.EMP")
            FileRemoto = Path.ChangeExtension(FileRemoto, "PNG")
            If Dir(FileRemoto) <> "" Then FileCopy(FileRemoto, .CartellaLavoro + "\ESTRATTO.PNG")
            FileRemoto = Path.ChangeExtension(FileRemoto, "TXT")
            If Dir(FileRemoto) <> "" Then FileCopy(FileRemoto, .CartellaLavoro + "\Libretto.TXT")
            CaricaPuntiDP2000()
            ArchivioEntita.CaricaLineeDP2000()
            Carica.CaricaEstrattoOriginale()
            If Dir(.CartellaLavoro + "\Libretto.TXT") <> "" Then
                LibrettoSplit.Libretto = My.Computer.FileSystem.ReadAllText(.CartellaLavoro + "\Libretto.TXT")
            End If
            undo.DP_SALVAUNDO()
            ZoomTuttoSiNo = 1
            RigeneraTutto()
        End With
    End Sub
    ''' <summary>
    ''' Reads a text file line by line after dropping every double quote, splitting each line on
    ''' commas, with field 0 naming the record. Points take their name from field 1, X, Y and Z from
    ''' fields 9 to 11, and field 5 as the next argument; lines take both ends from fields 1 to 6
    ''' and are drawn in red; libretto records collect field 1. The collected libretto replaces the
    ''' current one, and the text after the last vbCrLf is not read.
    ''' </summary>
    Public Sub ImportaDaXDP()
        Dim Tempmy As String
        Dim APPO, APPOB As Object
        Dim I As Integer

        Dim TempLibr As String
        Dim Of1 As New OpenFileDialog
        Of1.Filter = "File Dioptra XDP (*.XDP)|*.XDP"
        Of1.FilterIndex = 1
        Of1.RestoreDirectory = False
        If Of1.ShowDialog = Windows.Forms.DialogResult.OK Then
            FileRemoto = Of1.FileName
        Else
            Exit Sub
        End If
        With Configura
            .MappaSiNo = 1
            .PuntiEstrattoSiNo = 1
            .EstrattoSiNo = 1
            .AreaParticelleSiNo = 1
            .MisurateSiNo = 1
            .AntiAliasing = 1
            Tempmy = My.Computer.FileSystem.ReadAllText(FileRemoto)
            Tempmy = Replace(Tempmy, Chr(34), "")
            APPO = Split(Tempmy, vbCrLf)
            For I = 0 To UBound(APPO) - 1
                APPOB = Split(APPO(I), ",")
                Select Case APPOB(0)
                    Case "<PUNTO>"
                        AggiungiPunto(APPOB(1), Val(APPOB(9)), Val(APPOB(10)), Val(APPOB(11)), APPOB(5), "XDP")
                    Case "<LINEA>"
                        AggiungiLinea(Val(APPOB(1)), Val(APPOB(2)), Val(APPOB(3)), Val(APPOB(4)), Val(APPOB(5)), Val(APPOB(6)), "XDP", "Red", 0, 0)
                    Case "<LIBRETTO>"
                        TempLibr = TempLibr & APPOB(1) & vbCrLf
                End Select

            Next
            LibrettoSplit.Libretto = TempLibr
            ZoomTuttoSiNo = 1
            RigeneraTutto()
        End With
    End Sub
    ''' <summary>
    ''' Copies the point at IndiceSelezionato1 into the first picked-point globals: name,
    ''' description, X, Y, Z, HP and HS. The next three routines do the same for the second, third
    ''' and fourth slots.
    ''' </summary>
    Public Sub AssegnaIndiceSelezionato1()
        PrimoPuntoNome = Punto(IndiceSelezionato1).Nome
        PrimopuntoD = Punto(IndiceSelezionato1).Descrizione
        PrimoPuntoX = Punto(IndiceSelezionato1).X1
        PrimoPuntoY = Punto(IndiceSelezionato1).Y1
        PrimoPuntoZ = Punto(IndiceSelezionato1).Z1
        PrimoPuntoHP = Punto(IndiceSelezionato1).HP
        PrimoPuntoHS = Punto(IndiceSelezionato1).HS
    End Sub
    Public Sub AssegnaIndiceSelezionato2()
        SecondoPuntoNome = Punto(IndiceSelezionato2).Nome
        SecondoPuntoD = Punto(IndiceSelezionato2).Descrizione
        SecondoPuntoX = Punto(IndiceSelezionato2).X1
        SecondoPuntoY = Punto(IndiceSelezionato2).Y1
        SecondoPuntoZ = Punto(IndiceSelezionato2).Z1
        SecondoPuntoHP = Punto(IndiceSelezionato2).HP
        SecondoPuntoHS = Punto(IndiceSelezionato2).HS
    End Sub

    Public Sub AssegnaIndiceSelezionato3()
        TerzoPuntoNome = Punto(IndiceSelezionato3).Nome
        TerzoPuntoD = Punto(IndiceSelezionato3).Descrizione
        TerzoPuntoX = Punto(IndiceSelezionato3).X1
        TerzoPuntoY = Punto(IndiceSelezionato3).Y1
        TerzoPuntoZ = Punto(IndiceSelezionato3).Z1
        TerzoPuntoHP = Punto(IndiceSelezionato3).HP
        TerzoPuntoHS = Punto(IndiceSelezionato3).HS
    End Sub
    Public Sub AssegnaIndiceSelezionato4()
        QuartoPuntoNome = Punto(IndiceSelezionato4).Nome
        QuartoPuntoD = Punto(IndiceSelezionato4).Descrizione
        QuartoPuntoX = Punto(IndiceSelezionato4).X1
        QuartoPuntoY = Punto(IndiceSelezionato4).Y1
        QuartoPuntoZ = Punto(IndiceSelezionato4).Z1
        QuartoPuntoHP = Punto(IndiceSelezionato4).HP
        QuartoPuntoHS = Punto(IndiceSelezionato4).HS
    End Sub
End Module
