Public Class Form12
    ' Propone il foglio dell'estratto autoallestito (provincia, comune e foglio dell'estratto di partenza):
    ' con Continua imposta ProvinciaComuneFoglio ("PROV|COMUNE|FOGLIO") e ContinuaSiNo = 1, altrimenti ContinuaSiNo = 0.

    Private Sub Form12_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label4.Text = "Particelle: " & LibrettoSplit.EstrattoMappali
        TextBox1.Text = LibrettoSplit.EstrattoProvincia
        TextBox2.Text = LibrettoSplit.EstrattoComune
        TextBox3.Text = Mid(LibrettoSplit.EstrattoFoglio, 1, 4)
    End Sub

    Private Sub Form12_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me.DialogResult = DialogResult.Cancel Then
            ContinuaSiNo = 0
        Else
            ProvinciaComuneFoglio = TextBox1.Text & "|" & TextBox2.Text & "|" & TextBox3.Text
            ContinuaSiNo = 1
        End If
    End Sub
End Class
