Public Class Inquadramanuale
    ' Manual framing of the extract: a shift dX/dY added to its offset and a factor on its scale.

    Private Sub Inquadramanuale_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextBox1.Text = "0"
        TextBox2.Text = "0"
        TextBox3.Text = Replace(EstrattoWegis.Scala.ToString, ",", ".")
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        With Configura
            .SpostaEstrattoX = .SpostaEstrattoX + Val(TextBox1.Text)
            .SpostaEstrattoY = .SpostaEstrattoY + Val(TextBox2.Text)
            EstrattoWegis.Spostamentox = .SpostaEstrattoX
            EstrattoWegis.SpostamentoY = .SpostaEstrattoY
            If Val(TextBox3.Text) > 0 Then EstrattoWegis.Scala = Val(TextBox3.Text)
        End With
        TextBox1.Text = "0"
        TextBox2.Text = "0"
        DP_SalvaGeoTGC()
        RigeneraTutto()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        InterrompiComando()
        Me.Dispose()
    End Sub
End Class
