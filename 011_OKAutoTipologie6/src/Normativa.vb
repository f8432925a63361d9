Public Class Normativa
    ' The act types that the program builds, one a paragraph: the caption of each type's button on
    ' Form1 (title and the note beneath it).

    Private Sub Normativa_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Note As String = ""
        For i = 1 To 30
            For Each Bottone In Form1.Controls.Find("Button" & i, True)
                If InStr(Bottone.Text, vbCrLf) > 0 Then Note = Note & Replace(Bottone.Text, vbCrLf, vbCrLf & "      ") & vbCrLf & vbCrLf
            Next
        Next
        TextBox1.Text = Note
    End Sub
End Class
