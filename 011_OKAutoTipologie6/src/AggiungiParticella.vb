Public Class AggiungiParticella
    ' For a CM act without an extract: comune, foglio and particella become a self-made extract
    ' (an AUTOALLESTITO EMP with its 6|PARTICELLA| row and a 1x1 PNG) that TipologieBase then opens.

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim Comune = UCase(Trim(TextBox1.Text)), Foglio = Trim(TextBox2.Text), Particella = UCase(Trim(TextBox3.Text))
        If Comune = "" Or Foglio = "" Or Particella = "" Then
            MsgBox("Inserire Comune, Foglio e Particella!")
            Exit Sub
        End If
        ProvinciaDaComune(Comune, "")
        Dim NomeEstratto = CartellaEstratti & Comune & "_" & Foglio & "_" & Particella & ".EMP"
        CreaEstrattoVuoto(NomeEstratto, 0, 0, 1)
        Dim Righe = My.Computer.FileSystem.ReadAllText(NomeEstratto)
        Righe = Replace(Righe, "0|AUTOALLESTITO|0|0|0|0|0|", "0|AUTOALLESTITO|0|" & Comune & "|" & Foglio & "|" & Particella & "|" & TempProvincia & "|")
        Righe = Righe & "6|PARTICELLA|" & Particella & "|||||||" & vbCrLf
        My.Computer.FileSystem.WriteAllText(NomeEstratto, Righe, False, System.Text.Encoding.ASCII)
        MsgBox("Creato l'estratto autoallestito:" & vbCrLf & NomeEstratto)
        Me.Close()
    End Sub
End Class
