Public Class Form2
    ' Scala grafica: the distance measured between the two picks is compared with the real one
    ' typed here, and the image scale is multiplied by their ratio.

    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ContinuaSiNo = -1
        Label2.Text = Replace(Format(DistanzaMisurata, "##########0.000"), ",", ".")
        TextBox1.Text = Label2.Text
        TextBox1.SelectAll()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        DistanzaReale = Val(Replace(TextBox1.Text, ",", "."))
        If DistanzaReale <= 0 Or DistanzaMisurata <= 0 Then
            MsgBox("Distanza non valida!")
            Exit Sub
        End If
        ' RigeneraTutto takes ScalaImmagine back from EstrattoWegis.Scala, so both change.
        ScalaImmagine = ScalaImmagine * DistanzaReale / DistanzaMisurata
        EstrattoWegis.Scala = ScalaImmagine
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
