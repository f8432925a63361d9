Public Class Form1
    ' Finestra principale di JalraTroETM: carica un estratto (Label1), ne elenca il comune in ListBox3,
    ' carica i fiduciali dai TAF e le misurate dal .DDD della provincia (CaricaFiduciali) e compone
    ' l'estratto arricchito (ComponiEstratto10), da salvare, aprire in RenlaTia o esportare in DXF.

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreaCartellaJalraTro()
        CaricaComuni()
        DrivePregeoProg = "c:"
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim OpenFileDialog1 As New OpenFileDialog()
        OpenFileDialog1.Filter = "Estratto EMP (*.EMP)|*.EMP;*.emp"
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        Label1.Text = OpenFileDialog1.FileName
        LibrettoSplit.Estratto = My.Computer.FileSystem.ReadAllText(Label1.Text)
        EsplodiEstratto()
        Label3.Text = LibrettoSplit.EstrattoProvincia
        Label15.Text = "X" & LibrettoSplit.EstrattoComune
        ListBox3.Items.Clear()
        ListBox3.Items.Add(LibrettoSplit.EstrattoComune)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        CaricaFiduciali()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        SalvaEstrattoArricchito = 1
        ComponiEstratto10()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        SalvaEstrattoArricchito = 2
        ComponiEstratto10()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        SalvaEstrattoArricchito = 3
        ComponiEstratto10()
    End Sub
End Class
