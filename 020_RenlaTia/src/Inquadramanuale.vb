Public Class Inquadramanuale
    ' Manual framing of the extract: a shift dX/dY added to its offset and a factor on its scale;
    ' for the Inquadramento command also a turn of the drawing (gon, clockwise as azimuths) about
    ' the centre of rotation it picked (PrimoPunto), as Inquadra2PF turns it.

    Private Sub Inquadramanuale_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextBox1.Text = "0"
        TextBox2.Text = "0"
        TextBox3.Text = Replace(EstrattoWegis.Scala.ToString, ",", ".")
        TextBox4.Text = "0"
        Label4.Visible = Comando_Disegno = Inquadra_Manuale
        TextBox4.Visible = Label4.Visible
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        With Configura
            .SpostaEstrattoX = .SpostaEstrattoX + Val(TextBox1.Text)
            .SpostaEstrattoY = .SpostaEstrattoY + Val(TextBox2.Text)
            EstrattoWegis.Spostamentox = .SpostaEstrattoX
            EstrattoWegis.SpostamentoY = .SpostaEstrattoY
            If Val(TextBox3.Text) > 0 Then EstrattoWegis.Scala = Val(TextBox3.Text)
        End With
        If Comando_Disegno = Inquadra_Manuale And Val(TextBox4.Text) <> 0 Then
            Dim I, V As Long
            Dim APPO, APPOB As Object
            Dim X, Y As Double
            For I = 0 To PuntoTot - 1
                If Punto(I).Eliminato = 0 And Punto(I).Congelato = 0 Then Ruota(Punto(I).X1, Punto(I).Y1)
            Next
            For I = 0 To LineaTot - 1
                If Linea(I).Eliminato = 0 And Linea(I).Congelato = 0 Then
                    Ruota(Linea(I).X1, Linea(I).Y1)
                    Ruota(Linea(I).X2, Linea(I).Y2)
                End If
            Next
            For I = 0 To PolilineaTot - 1
                If Polilinea(I).Eliminato = 0 And Polilinea(I).Congelato = 0 Then
                    APPO = Split(Polilinea(I).SETTE, ",")
                    For V = 0 To UBound(APPO) - 1
                        APPOB = Split(APPO(V), "=")
                        X = Val(APPOB(0))
                        Y = Val(APPOB(1))
                        Ruota(X, Y)
                        APPO(V) = Replace(X.ToString + "=" + Y.ToString, ",", ".")
                    Next
                    Polilinea(I).SETTE = Join(APPO, ",")
                End If
            Next
        End If
        TextBox1.Text = "0"
        TextBox2.Text = "0"
        TextBox4.Text = "0"
        DP_SalvaGeoTGC()
        RigeneraTutto()
    End Sub

    ' The same distance from the centre, the azimuth turned by the angle of TextBox4.
    Private Sub Ruota(ByRef X As Double, ByRef Y As Double)
        With Configura
            CARPO(PrimoPuntoX, PrimoPuntoY, 0, X, Y, 0)
            X = PrimoPuntoX + .D * Math.Sin(.AZ + Val(TextBox4.Text) / 200 * Math.PI)
            Y = PrimoPuntoY + .D * Math.Cos(.AZ + Val(TextBox4.Text) / 200 * Math.PI)
        End With
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        InterrompiComando()
        Me.Dispose()
    End Sub
End Class
