Public Class Comunidat
    ' The Pregeo municipality table (comunt.dat, as CaricaComuni splits it), to read.

    Private Sub Comunidat_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ListBox1.Items.Clear()
        If Comuni = "" Then CaricaComuni()
        For i = 0 To UBound(ComuniSplit) - 1
            ListBox1.Items.Add(Replace(ComuniSplit(i), "|", "  "))
        Next
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
        Me.Dispose()
    End Sub
End Class
