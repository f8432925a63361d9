''' <summary>
''' Snaps the cursor crossing point (IncrocioXX/YY) to drawing geometry lying within half of
''' Configura.Intorno. OsnapPunto runs LapiuVicinaEntitaTutto and copies its Osnap globals into the
''' PuntoMouse globals. LapiuVicinaEntitaTutto tries point entities first; if none is close, it
''' picks the nearest segment and applies the enabled nearest, endpoint and midpoint modes.
''' OsnapSoloPunto searches only the Punto array, and OsnapLibero takes the raw cursor position.
''' LapiuVicinaEntitaTutto and RuttinoOsnap pass working values through the fields of
''' RoutineComuni.Configura, so RuttinoOsnap must run only after X1..Z3 are loaded.
''' </summary>
Module OSnap
    Sub OsnapPunto()
        ' Cleared before the search, so it stays -1 unless a type-1 point entity is snapped.
        IndiceSelezionato = -1
        LapiuVicinaEntitaTutto()
        ' When nothing snaps, the name comes back as "*" and the coordinates are the cursor
        ' position with Z set to 0.
        PuntoMouseNome = OsnapNome
        PuntoMouseD = OsnapDescrizione
        PuntoMouseX = OsnapX
        PuntoMouseY = OsnapY
        PuntoMouseZ = OsnapZ

    End Sub
    Sub OsnapSoloPunto()
        ' Stays -1 when no point is close enough; PuntoMouseNome is then empty while the other
        ' PuntoMouse values keep what they held before.
        ContinuaSiNo = -1
        Dim D, D1 As Double
        Dim I As Long
        D = Configura.Intorno / 2
        PuntoMouseNome = ""
        ' Takes the first qualifying point in array order, not the closest one.
        For I = 0 To PuntoTot - 1
            If Punto(I).Eliminato = 0 And Punto(I).Congelato = 0 Then
                ' The distance is planar; Z plays no part in the match.
                D1 = CDbl(Math.Sqrt((Punto(I).X1 - IncrocioXX) ^ 2 + (Punto(I).Y1 - IncrocioYY) ^ 2))
                If D1 <= D Then
                    PuntoMouseNome = Punto(I).Nome
                    PuntoMouseX = Punto(I).X1
                    PuntoMouseY = Punto(I).Y1
                    PuntoMouseZ = Punto(I).Z1
                    PuntoMouseD = Punto(I).Descrizione
                    Configura.IndicePunto = I
                    ContinuaSiNo = 1
                    Exit For
                End If
            End If
        Next I
    End Sub
    Sub OsnapLibero()
        PuntoMouseNome = ""
        PuntoMouseX = IncrocioXX
        PuntoMouseY = IncrocioYY
        ' PuntoMouseD is left unchanged here.
        PuntoMouseZ = 0

    End Sub
    Sub LapiuVicinaEntitaTutto()
        Dim I As Long
        With RoutineComuni.Configura
            LaPiuvicinaEntita = -1
            OsnapTipo = 0
            .D4 = .Intorno / 2
            .IndiceLinea = -1

            OsnapX = IncrocioXX
            OsnapY = IncrocioYY
            OsnapZ = 0
            OsnapNome = "*"
            OsnapDescrizione = ""

            ' Point entities take priority: the first one whose .D falls below .D4 ends the
            ' routine, so no segment is considered.
            For I = 0 To RigeneraTot - 1
                Select Case Rigenera(I).Entita
                    Case Is = 1, 11     'PUNTI
                        Calcolo.CARPO(Rigenera(I).X1, Rigenera(I).Y1, Rigenera(I).Z1, IncrocioXX, IncrocioYY, IncrocioZZ)
                        If .D < .D4 Then
                            .Entita = Rigenera(I).Entita
                            .IndiceEntita = Rigenera(I).IndiceEntita
                            LaPiuvicinaEntita = 1
                            If Rigenera(I).Entita = 1 Then IndiceSelezionato = Rigenera(I).IndiceEntita
                            OsnapNome = Rigenera(I).Nome
                            OsnapDescrizione = Rigenera(I).Descrizione
                            OsnapX = Rigenera(I).X1
                            OsnapY = Rigenera(I).Y1
                            OsnapZ = Rigenera(I).Z1
                            OsnapTipo = 1
                            .D4 = .D1
                            Exit Sub
                        End If
                End Select
            Next I
            ' Among segments, the test .D1 < .D4 keeps the one whose foot is nearest the cursor,
            ' with .D4 shrinking as closer ones are found.
            For I = 0 To RigeneraTot - 1
                Select Case Rigenera(I).Entita
                    Case Is = 2, 7, 20, 70, 77, 80, 100, 101, 102, 103, 104, 105, 700
                        .X1 = Rigenera(I).X1
                        .Y1 = Rigenera(I).Y1
                        .Z1 = Rigenera(I).Z1
                        .X2 = Rigenera(I).X2
                        .Y2 = Rigenera(I).Y2
                        .Z2 = Rigenera(I).Z2
                        .X3 = IncrocioXX
                        .Y3 = IncrocioYY
                        .Z3 = IncrocioZZ
                        RuttinoOsnap()
                        ' Accepts the segment only when the foot is closer than .D to both
                        ' endpoints.
                        If .D2 < .D And .D3 < .D Then
                            If .D1 < .D4 And .D1 < (.Intorno / 2) Then
                                .D4 = .D1
                                .Entita = Rigenera(I).Entita
                                .IndiceEntita = Rigenera(I).IndiceEntita
                                LaPiuvicinaEntita = 1
                                ' Modes are tested in the order nearest, endpoint, midpoint, and
                                ' each later hit overwrites the earlier one, so midpoint beats
                                ' endpoint and endpoint beats nearest. If no enabled mode fires,
                                ' the Osnap coordinates keep the defaults or an earlier segment's
                                ' snap, while .Entita and .IndiceEntita already refer to this
                                ' segment.
                                If SnapVicino = 1 Then
                                    If .D1 < (.Intorno / 2) Then
                                        OsnapX = .X5
                                        OsnapY = .Y5
                                        OsnapZ = .Z5
                                        OsnapTipo = 4
                                    End If
                                End If
                                If SnapFine = 1 Then
                                    ' The start point wins when the foot is near both ends.
                                    If .D2 < (.Intorno / 2) Then
                                        OsnapX = .X1
                                        OsnapY = .Y1
                                        OsnapZ = .Z1
                                        OsnapTipo = 2
                                    ElseIf .D3 < (.Intorno / 2) Then
                                        OsnapX = .X2
                                        OsnapY = .Y2
                                        OsnapZ = .Z2
                                        OsnapTipo = 2
                                    End If
                                End If
                                If SnapMedio = 1 Then
                                    ' Measured from the cursor itself, not from the foot.
                                    If .DSnapMedio < (.Intorno / 2) Then
                                        OsnapX = (.X1 + .X2) / 2
                                        OsnapY = (.Y1 + .Y2) / 2
                                        OsnapZ = (.Z1 + .Z2) / 2
                                        OsnapTipo = 3
                                    End If
                                End If
                            End If
                        End If
                End Select
            Next I
        End With
    End Sub
    Sub RuttinoOsnap()
        With RoutineComuni.Configura
            Calcolo.CARPO(.X1, .Y1, .Z1, .X2, .Y2, .Z2)
            .X4 = .X3 + 1 * Math.Sin(.AZ + Math.PI / 2)
            .Y4 = .Y3 + 1 * Math.Cos(.AZ + Math.PI / 2)
            Calcolo.Incrocio(.X1, .Y1, .Z1, .X2, .Y2, .Z2, .X3, .Y3, .Z3, .X4, .Y4, .Z4, .X5, .Y5, .Z5)
            ' Example: for segment (0,0)-(10,0), cursor (4,3) and .X5/.Y5 at (4,0), D1 = 3, D2 =
            ' 4, D3 = 6, and DSnapMedio = sqrt(1 + 9) ≈ 3.16.
            .D1 = CDbl(Math.Sqrt((.X5 - .X3) ^ 2 + (.Y5 - .Y3) ^ 2))
            .D2 = CDbl(Math.Sqrt((.X5 - .X1) ^ 2 + (.Y5 - .Y1) ^ 2))
            .D3 = CDbl(Math.Sqrt((.X5 - .X2) ^ 2 + (.Y5 - .Y2) ^ 2))
            .DSnapMedio = CDbl(Math.Sqrt((.X3 - (.X1 + .X2) / 2) ^ 2 + (.Y3 - (.Y1 + .Y2) / 2) ^ 2))
        End With

    End Sub
End Module
