Public Class MostraContorno
    ' The vertices picked so far (ListBox1, with the area) for a contour 7, a polyline or the
    ' area info; Conferma stores the contour or polyline and ends the command.

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim SETTE As String = ""
        Dim I As Long
        Select Case Comando_Disegno
            Case Contorno7
                For I = 0 To ContornoTot - 1
                    SETTE = SETTE & Contorno(I).Nome & ","
                Next
                If ContornoTot > 1 Then
                    With Configura
                        AggiungiSette(SETTE, TextBox1.Text, .ColoreCatastale, .Figlia, .Madre, TextBox4.Text)
                    End With
                End If
            Case Disegna_Polilinea
                For I = 0 To ContornoTot - 1
                    SETTE = SETTE & Replace(Contorno(I).X1.ToString, ",", ".") & "=" & Replace(Contorno(I).Y1.ToString, ",", ".") & ","
                Next
                If ContornoTot > 1 Then
                    If TextBox1.Text <> "" Then Configura.DescrizioneDefault = TextBox1.Text
                    AggiungiPolilinea(SETTE)
                End If
        End Select
        ' InterrompiComando also disposes this form.
        InterrompiComando()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        InterrompiComando()
    End Sub
End Class
