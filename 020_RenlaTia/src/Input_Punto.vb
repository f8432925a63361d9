Public Class Input_Punto
    ' A point by name (typed, or filled by a click on the drawing); Conferma acts by the running
    ' command: select it, delete it or centre the view on it.

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        PrimoPuntoNome = Trim(TextBox1.Text)
        IndiceSelezionato1 = -1
        If PrimoPuntoNome <> "" Then CercaPrimoPunto()
        If IndiceSelezionato1 < 0 Or PrimoPuntoNome = "" Then
            MsgBox("Punto non trovato!")
            Exit Sub
        End If
        Select Case Comando_Disegno
            Case Punto_Seleziona
                Punto(IndiceSelezionato1).Selezionato = 1
            Case Elimina_Punto
                Punto(IndiceSelezionato1).Eliminato = -1
            Case Disegno_Zoom_Punto
                ' The point goes to the centre of the picture, Scala unchanged (as a click does).
                CentroX = PrimoPuntoX - Form1.PictureBox1.Width / Scala / 2
                CentroY = PrimoPuntoY + Form1.PictureBox1.Height / Scala / 2
        End Select
        TextBox1.Text = ""
        RigeneraTutto()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        InterrompiComando()
        Me.Dispose()
    End Sub
End Class
