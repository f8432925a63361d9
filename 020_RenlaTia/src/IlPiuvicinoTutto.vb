Module IlPiuvicinoTutto
    ''' <summary>
    ''' The entity of any kind nearest to PrimoPunto within half of Intorno: Configura.Entita and
    ''' IndiceEntita are set and it is selected, in Rigenera and in its own array, so that the
    ''' Assegna routines then give it the current colour, hatch, thickness or font.
    ''' </summary>
    Public Sub CalcolaDisDaTutto()
        Dim I As Long, Trovato As Long = -1
        Dim Distanza As Double
        With Configura
            .D4 = .Intorno / 2
            For I = 0 To RigeneraTot - 1
                If Rigenera(I).Eliminato <> 0 Or Rigenera(I).Congelato <> 0 Then Continue For
                Select Case Rigenera(I).Entita
                    Case 1, 11
                        Distanza = Math.Sqrt((Rigenera(I).X1 - PrimoPuntoX) ^ 2 + (Rigenera(I).Y1 - PrimoPuntoY) ^ 2)
                    Case Else
                        DistDaRetta(Rigenera(I).X1, Rigenera(I).Y1, Rigenera(I).X2, Rigenera(I).Y2, PrimoPuntoX, PrimoPuntoY)
                        Distanza = .DisDaLinea
                End Select
                ' A point wins over a line that ends on it, as OsnapPunto puts the pick on the point.
                If Distanza < .D4 Or (Distanza = .D4 And Trovato >= 0 And (Rigenera(I).Entita = 1 Or Rigenera(I).Entita = 11)) Then
                    .D4 = Distanza
                    Trovato = I
                End If
            Next
            If Trovato < 0 Then Exit Sub
            .Entita = Rigenera(Trovato).Entita
            .IndiceEntita = Rigenera(Trovato).IndiceEntita
            ' Every Rigenera row of the entity (a polyline has one per side) is selected.
            For I = 0 To RigeneraTot - 1
                If Rigenera(I).Entita = .Entita And Rigenera(I).IndiceEntita = .IndiceEntita Then Rigenera(I).Selezionato = 1
            Next
            Select Case .Entita
                Case 1
                    Punto(.IndiceEntita).Selezionato = 1
                Case 2
                    Linea(.IndiceEntita).Selezionato = 1
                Case 7
                    ContornoSette(.IndiceEntita).Selezionato = 1
                Case 70
                    Polilinea(.IndiceEntita).Selezionato = 1
            End Select
        End With
    End Sub

    ''' <summary>
    ''' The line nearest to PrimoPunto within half of Intorno (distance by DistDaRetta):
    ''' Linea_Seleziona selects it, Linea_Elimina deletes it unless it is locked.
    ''' </summary>
    Public Sub CalcolaDisDaRetta()
        Dim I As Long, Trovato As Long = -1
        With Configura
            .D4 = .Intorno / 2
            For I = 0 To RigeneraTot - 1
                If Rigenera(I).Entita <> 2 Or Rigenera(I).Eliminato <> 0 Or Rigenera(I).Congelato <> 0 Then Continue For
                DistDaRetta(Rigenera(I).X1, Rigenera(I).Y1, Rigenera(I).X2, Rigenera(I).Y2, PrimoPuntoX, PrimoPuntoY)
                If .DisDaLinea < .D4 Then
                    .D4 = .DisDaLinea
                    Trovato = I
                End If
            Next
            If Trovato < 0 Then Exit Sub
            .Entita = 2
            .IndiceEntita = Rigenera(Trovato).IndiceEntita
            Select Case Comando_Disegno
                Case Linea_Seleziona
                    Rigenera(Trovato).Selezionato = 1
                    Linea(.IndiceEntita).Selezionato = 1
                Case Linea_Elimina
                    If Linea(.IndiceEntita).Bloccato = 0 Then Linea(.IndiceEntita).Eliminato = -1
            End Select
        End With
    End Sub
End Module
