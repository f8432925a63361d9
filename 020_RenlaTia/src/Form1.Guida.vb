' Menu handlers for Form1. One handler builds an .EMP path from the window title, writes two
' default records there if the file is absent, then runs an external mapping program on it and
' waits while Form5 is shown. The others open a dialog, or set NomeGuida before calling
' ScaricaGuida.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub DXFToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim appl As New Process()
        Dim percorso_file As String
        Dim vet As Object
        vet = Split(Me.Text, ".")
        ' Only the text after the last dot is replaced: "C:\a\b.dxf" becomes "C:\a\b.EMP". A title
        ' with no dot becomes just "EMP".
        vet(UBound(vet)) = "EMP"
        percorso_file = Join(vet, ".")
        If Dir(percorso_file) = "" Then
            Dim txt As String = "0|AUTOALLESTITO|0|0|0|0|0|0|0|0|" & vbCrLf & "6|INQUADRAMENTO|0|0|1|0|0|0|" & vbCrLf
            My.Computer.FileSystem.WriteAllText(percorso_file, txt, False, System.Text.Encoding.ASCII)
        End If
        Form5.Show()
        Try
            ' The quotes keep a path with spaces as one argument.
            appl.StartInfo = New ProcessStartInfo(Application.StartupPath & "\JalraTroMappa.EXE", Chr(34) & percorso_file & Chr(34))
            appl.Start()
            appl.WaitForExit()
        Finally
            appl.Dispose()
            Form5.Dispose()
        End Try
    End Sub
    Private Sub TAFToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Comunidat.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        NomeGuida = "Manuale.PDF"
        ScaricaGuida()
    End Sub

End Class
