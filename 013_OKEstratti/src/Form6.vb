' Nuova Cartella Estratti (Form9's Pregeo menu): makes a new folder for extracts and opens it in Form9.
Public Class Form6
    Private Sub Form6_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextBox1.Text = Form9.Label1.Text & "\"
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Trim(TextBox1.Text) = "" Then MsgBox("Indicare la nuova cartella!") : Exit Sub
        System.IO.Directory.CreateDirectory(TextBox1.Text)
        Form9.Label1.Text = TextBox1.Text
        Form9.AggiornaListon()
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
