Public Class ListaCartelle
    ' Le pratiche archiviate: le cartelle di PRATICHEDOCFA fatte da EsportaPratica.
    Private Sub ListaCartelle_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ListBox1.Items.Clear()
        If Not IO.Directory.Exists(CartellaJalraTro & "\PRATICHEDOCFA") Then Exit Sub
        For Each Cartella As String In IO.Directory.GetDirectories(CartellaJalraTro & "\PRATICHEDOCFA")
            ListBox1.Items.Add(IO.Path.GetFileName(Cartella))
        Next
    End Sub

    ' Apre la cartella della pratica scelta, come il doppio clic sulla griglia di Form6.
    Private Sub ListBox1_DoubleClick(sender As Object, e As EventArgs) Handles ListBox1.DoubleClick
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        Process.Start("explorer.exe", CartellaJalraTro & "\PRATICHEDOCFA\" & ListBox1.Items(ListBox1.SelectedIndex))
    End Sub
End Class
