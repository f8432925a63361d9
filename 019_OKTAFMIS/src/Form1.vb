Public Class Form1
    ' Finestra principale di OK_TAFMIS: sceglie il file delle distanze di Pregeo (NomeFileDis) e con
    ' GeneraMisUmana ne fa il file .DDD dell'archivio fiduciale.

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreaCartellaJalraTro()
        DrivePregeoProg = "c:"
        Label1.Text = DrivePregeoProg & "\pregeo\arch"
        ListBox1.Items.Clear()
        Dim NomeFile As String = Dir(Label1.Text & "\*.*", vbNormal)
        Do While NomeFile <> ""
            ListBox1.Items.Add(NomeFile)
            NomeFile = Dir()
        Loop
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        NomeFileDis = ListBox1.SelectedItem
        GeneraMisUmana()
        Label2.Text = DrivePregeoProg & "\fiducial\dati\" & Mid(NomeFileDis, 1, 2) & ".DDD"
    End Sub
End Class
