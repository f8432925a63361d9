''' <summary>
''' Steps the shared image scale ScalaImmagine down or up by the amount in TextBox1 and redraws, but
''' only while the manual raster-extract scale command is active. The label shows the scale with a
''' dot as decimal separator, and the third button stores the scale in EstrattoWegis.Scala and
''' closes the form.
''' </summary>
Public Class Form8

    Private Sub Form8_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label1.Text = Replace(Format(ScalaImmagine, "##################0.0###############"), ",", ".")
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If ArchivioEntita.Comando_Disegno = ConfiguraGrafica.Scala_Raster_Estratto_Manuale Then
            ' Val gives 0 for empty or non-numeric text, which leaves the scale unchanged; a step
            ' of 0.5 takes 2.0 to 1.5.
            ScalaImmagine -= Val(TextBox1.Text)
            Ridisegna2()
            Label1.Text = Replace(Format(ScalaImmagine, "##################0.0###############"), ",", ".")
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If ArchivioEntita.Comando_Disegno = ConfiguraGrafica.Scala_Raster_Estratto_Manuale Then
            ScalaImmagine += Val(TextBox1.Text)
            Ridisegna2()
            Label1.Text = Replace(Format(ScalaImmagine, "##################0.0###############"), ",", ".")
        End If
    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' The scale found with the buttons is kept: RigeneraTutto takes ScalaImmagine back from
        ' the extract.
        EstrattoWegis.Scala = ScalaImmagine
        Me.Close()
    End Sub
End Class
