Public Class NomePunto
    ' Name of the next new point (and its description and the step to the one after);
    ' Conferma gives ContinuaSiNo 1, Annulla or closing gives -1.

    Private Sub NomePunto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ContinuaSiNo = -1
        With Configura
            If .Incrementa = 0 Then .Incrementa = 1
            TextBox1.Text = .NuovoNomePunto
            TextBox2.Text = .DescrizioneDefault
            TextBox3.Text = .Incrementa.ToString
        End With
        TextBox1.SelectAll()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Trim(TextBox1.Text) = "" Then
            MsgBox("Indica il nome del punto!")
            Exit Sub
        End If
        With Configura
            .NuovoNomePunto = Trim(TextBox1.Text)
            .DescrizioneDefault = TextBox2.Text
            If Val(TextBox3.Text) <> 0 Then .Incrementa = Val(TextBox3.Text)
        End With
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
