''' <summary>
''' Keeps two growable lists, extracted points and extracted lines, in module-level arrays, each
''' paired with a count of filled entries. Each Aggiungi method writes the new entry at the index
''' given by its count, grows the array first when free slots run low, then increments the count.
''' Lines get their style fields from the Configura defaults, while points store only identity,
''' coordinates and description.
''' </summary>
Module Estratto

    ''' <summary>
    ''' Number of filled PuntoEstratto entries, which is also the index where the next point is
    ''' written.
    ''' </summary>
    Public PuntoEstrattoTot As Long
    Public LineaEstrattoTot As Long

    ''' <summary>
    ''' Both arrays start with upper bound 10 and are only grown, so capacity normally exceeds the
    ''' count.
    ''' </summary>
    Public PuntoEstratto(10) As A_PuntoEstratto
    Public LineaEstratto(10) As A_LineaEstratto

    Structure A_PuntoEstratto
        Dim Entita As Integer
        Dim Nome As String
        Dim X1 As Double
        Dim Y1 As Double
        Dim Z1 As Double
        Dim Descrizione As String
        Dim Layer As Integer
    End Structure
    Structure A_LineaEstratto
        Dim Entita As Integer
        Dim X1 As Double
        Dim Y1 As Double
        Dim Z1 As Double
        Dim X2 As Double
        Dim Y2 As Double
        Dim Z2 As Double
        Dim Descrizione As String
        Dim Layer As Integer
        Dim Colore As String
        Dim Tratteggio As Integer
        Dim Spessore As Single
        Dim Bloccato As Integer
        Dim Congelato As Integer
        Dim Selezionato As Integer
        Dim Font As String
        Dim HFont As Single
        Dim Eliminato As Integer
    End Structure

    Sub AggiungiPuntoEstratto(ByVal EEntita As Integer, ByVal ENome As String, ByVal X1 As Double, ByVal Y1 As Double, ByVal z1 As Double, ByVal EDescrizione As String)
        With Configura
            ' Growth happens when fewer than about 100 slots remain. On the first call, 0 > 10-100
            ' holds, so the upper bound jumps to 1010. The next growth comes at count 911, raising
            ' it to 2010.
            If PuntoEstrattoTot > UBound(PuntoEstratto) - 100 Then
                ReDim Preserve PuntoEstratto(UBound(PuntoEstratto) + 1000)
            End If
            ' Layer is not assigned here, so a freshly grown slot keeps its default 0.
            PuntoEstratto(PuntoEstrattoTot).Entita = EEntita
            PuntoEstratto(PuntoEstrattoTot).Nome = ENome
            PuntoEstratto(PuntoEstrattoTot).X1 = X1
            PuntoEstratto(PuntoEstrattoTot).Y1 = Y1
            PuntoEstratto(PuntoEstrattoTot).Z1 = z1
            PuntoEstratto(PuntoEstrattoTot).Descrizione = EDescrizione
            PuntoEstrattoTot = PuntoEstrattoTot + 1
        End With
    End Sub
    Sub AggiungiLineaEstratto(ByVal X1 As Double, ByVal Y1 As Double, ByVal z1 As Double, ByVal X2 As Double, ByVal Y2 As Double, ByVal Z2 As Double, ByVal Descrizione As String)
        With Configura
            ' This uses the same growth rule as for points.
            If LineaEstrattoTot > UBound(LineaEstratto) - 100 Then
                ReDim Preserve LineaEstratto(UBound(LineaEstratto) + 1000)
            End If
            ' Every line gets Entita 2 and starts locked (Bloccato 1), unfrozen and unselected.
            LineaEstratto(LineaEstrattoTot).Entita = 2
            LineaEstratto(LineaEstrattoTot).X1 = X1
            LineaEstratto(LineaEstrattoTot).Y1 = Y1
            LineaEstratto(LineaEstrattoTot).Z1 = z1
            LineaEstratto(LineaEstrattoTot).X2 = X2
            LineaEstratto(LineaEstrattoTot).Y2 = Y2
            LineaEstratto(LineaEstrattoTot).Z2 = Z2
            LineaEstratto(LineaEstrattoTot).Descrizione = Descrizione
            LineaEstratto(LineaEstrattoTot).Layer = .LayerDefault
            LineaEstratto(LineaEstrattoTot).Bloccato = 1
            LineaEstratto(LineaEstrattoTot).Congelato = 0
            LineaEstratto(LineaEstrattoTot).Colore = .ColoreDefault
            LineaEstratto(LineaEstrattoTot).Font = .FontDefault
            LineaEstratto(LineaEstrattoTot).HFont = .HFontDefault
            LineaEstratto(LineaEstrattoTot).Selezionato = 0
            LineaEstratto(LineaEstrattoTot).Tratteggio = .TratteggioDefault
            LineaEstratto(LineaEstrattoTot).Spessore = .SpessoreDefault
            ' The count is advanced only after all fields are written, so it covers complete
            ' entries only.
            LineaEstrattoTot = LineaEstrattoTot + 1
        End With
    End Sub

End Module
