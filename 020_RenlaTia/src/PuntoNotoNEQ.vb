Public Class PuntoNotoNEQ
    ' A new point from its N, E, Q; repeatable, each point takes the next free name.

    Private Sub PuntoNotoNEQ_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label5.Text = Configura.NuovoNomePunto
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        With Configura
            AggiungiPunto(.NuovoNomePunto, Val(TextBox2.Text), Val(TextBox1.Text), Val(TextBox3.Text), .DescrizioneDefault, .NomeLayer)
            IncrementaNuovoNome()
            Label5.Text = .NuovoNomePunto
        End With
        RigeneraTutto()
        DP_SALVAUNDO()
        TextBox1.SelectAll()
        TextBox1.Select()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        InterrompiComando()
        Me.Dispose()
    End Sub
End Class
