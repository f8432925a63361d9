''' <summary>
''' The working values that Form3 (Bilatera) and Form4 (Tracciamento) share: X is Est, Y is Nord,
''' Z the elevation; CARPO goes from point 1 to point 2.
''' </summary>
Module Calcoli
    Public A0 As Integer
    Public AZ, D, D1, D2, D3, DXY, DD1, DD2, DSQ1, HS, HP1, HP2 As Double
    Public X1, Y1, Z1, X2, Y2, Z2, X3, Y3, Z3, X4, Y4, X5, Y5, Z5 As Double
    Public Azimut1, Azimut2, Distanza1, Distanza2, Dinclinata1, Dinclinata2 As Double
    Public Verticale1, Verticale2, Squadro1, Squadro2 As Double

    ''' <summary>
    ''' From X1,Y1 to X2,Y2: D the distance, AZ the azimuth in radians clockwise from +Y (0 to 2π).
    ''' </summary>
    Public Sub CARPO()
        Dim DX As Double = X2 - X1, DY As Double = Y2 - Y1
        D = Math.Sqrt(DX ^ 2 + DY ^ 2)
        If DY + D < 0.0001 Then
            AZ = Math.PI
        Else
            AZ = 2 * Math.Atan(DX / (DY + D))
            If AZ < 0 Then AZ = AZ + 2 * Math.PI
        End If
    End Sub
End Module
