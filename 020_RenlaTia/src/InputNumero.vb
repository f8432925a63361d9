Public Class InputNumero
    ' Asks one number: title Configura.InputNumeroMe, prompt InputNumeroText, value InputNumero
    ' (a string with a dot decimal, read back with Val).

    Private Sub InputNumero_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ContinuaSiNo = -1
        With Configura
            If .InputNumeroMe <> "" Then Me.Text = .InputNumeroMe
            Label1.Text = .InputNumeroText
            TextBox1.Text = .InputNumero
        End With
        TextBox1.SelectAll()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Configura.InputNumero = Replace(Trim(TextBox1.Text), ",", ".")
        ContinuaSiNo = 1
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ContinuaSiNo = -1
        Me.Close()
        Me.Dispose()
    End Sub
End Class
