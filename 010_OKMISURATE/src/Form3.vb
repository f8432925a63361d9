Public Class Form3
    ' Finestra di partenza di OK_MISURATE: sceglie i file .DDD dell'archivio fiduciale e ne tiene i record
    ' di 71 caratteri (più CrLf) in Lista1, che Form1 esamina.
    Public Lista1 As New List(Of String)

    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreaCartellaJalraTro()
        DrivePregeoProg = "c:"
        Label1.Text = DrivePregeoProg & "\fiducial\dati"
        ListBox1.Items.Clear()
        Dim NomeDDD As String = Dir(Label1.Text & "\*.DDD", vbNormal)
        Do While NomeDDD <> ""
            ListBox1.Items.Add(System.IO.Path.GetFileNameWithoutExtension(NomeDDD))
            NomeDDD = Dir()
        Loop
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim TestoDDD As String
        Lista1.Clear()
        For Each NomeDDD In ListBox1.SelectedItems
            TestoDDD = My.Computer.FileSystem.ReadAllText(Label1.Text & "\" & NomeDDD & ".DDD")
            For Linea = 1 To Len(TestoDDD) Step 73
                Lista1.Add(Mid(TestoDDD, Linea, 71))
            Next
        Next
        Form1.Show()
    End Sub
End Class
