''' <summary>
''' Adds points offset from the picked point PrimoPunto: TextBox2 is added to X, TextBox1 to Y and
''' TextBox3 to Z. Each point takes NuovoNomePunto, which IncrementaNuovoNome then advances, so the
''' form can be used repeatedly. Each point is redrawn and saved for undo. Annulla ends the command.
''' </summary>
Public Class PuntoNotoRel
    ' A new point at delta N, E, Q from the picked point (PrimoPunto).

    Private Sub PuntoNotoRel_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label5.Text = PrimoPuntoNome
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        With Configura
            AggiungiPunto(.NuovoNomePunto, PrimoPuntoX + Val(TextBox2.Text), PrimoPuntoY + Val(TextBox1.Text), PrimoPuntoZ + Val(TextBox3.Text), .DescrizioneDefault, .NomeLayer)
            IncrementaNuovoNome()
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
