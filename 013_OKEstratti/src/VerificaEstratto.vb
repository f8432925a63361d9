' Verifica Estratto (OK_Estratti's ToolStripButton1, RenlaTia's menu): the report that 002's EsplodiEstratto
' makes of the extract in LibrettoSplit.Estratto (province, comune, foglio, date, counts, errors).
Public Class VerificaEstratto
    Private Sub VerificaEstratto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If LibrettoSplit.Estratto = "" Then
            TextBox1.Text = "Nessun Estratto selezionato!"
        Else
            EsplodiEstratto()
            TextBox1.Text = LibrettoSplit.EstrattoReport
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
