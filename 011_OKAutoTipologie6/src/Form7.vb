Public Class Form7
    ' Lists the PNG names found in the DXF (Form1.DaDXFaDAT); the chosen one goes to NomePNGdaDXF.

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        NomePNGdaDXF = ListBox1.SelectedItem
        Me.Close()
    End Sub

    Private Sub ListBox1_DoubleClick(sender As Object, e As EventArgs) Handles ListBox1.DoubleClick
        Button1.PerformClick()
    End Sub

    Private Sub Form7_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ListBox1.Items.Clear()
    End Sub
End Class
