''' <summary>
''' A dialog that returns the user's choice in the shared ContinuaSiNo flag: 1 from
''' ToolStripButton1, which also saves CheckBox1 as InquadraBaricentrico (1 or 0), and -1 otherwise.
''' </summary>
Public Class Messaggi

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        If CheckBox1.Checked = True Then
            Configura.InquadraBaricentrico = 1
        Else
            Configura.InquadraBaricentrico = 0
        End If
        ContinuaSiNo = 1
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ScattaUnaFoto()
    End Sub

    Private Sub Messaggi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Starting at -1 means that closing the form in any other way leaves the answer as "don't
        ' continue".
        ContinuaSiNo = -1

    End Sub


    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        ContinuaSiNo = -1
        Me.Close()
        Me.Dispose()

    End Sub
End Class
