''' <summary>
''' Shows the values 0 to 10 in a list and, when one is picked with the toolbar button or a
''' double-click, stores it as the default in RoutineComuni.Configura.SpessoreDefault, sets
''' Pregeo.ContinuaSiNo to 1 and closes the form.
''' </summary>
Public Class Spessori


    Private Sub ToolStripButton2_Click(
    ByVal sender As System.Object,
    ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        RoutineComuni.ScattaUnaFoto()
    End Sub

    Private Sub Spessori_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ContinuaSiNo starts at -1, so closing the form without a pick leaves -1.
        Pregeo.ContinuaSiNo = -1
        For i = 0 To 10 Step 1
            ' Item i is the text of i, so choosing "7" gives SpessoreDefault 7 through Val.
            ListBox1.Items.Add(i.ToString)

        Next
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Dim num As Integer
        num = ListBox1.SelectedIndex
        ' SelectedIndex is -1 when nothing is selected, so the form stays open.
        If num < 0 Then
            MsgBox("Seleziona uno spessore!")
            Exit Sub
        End If
        RoutineComuni.Configura.SpessoreDefault = Val(ListBox1.Items.Item(ListBox1.SelectedIndex))

        Pregeo.ContinuaSiNo = 1
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged

    End Sub

    Private Sub ListBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.DoubleClick
        RoutineComuni.Configura.SpessoreDefault = Val(ListBox1.Items.Item(ListBox1.SelectedIndex))
        Pregeo.ContinuaSiNo = 1
        Me.Close()
        Me.Dispose()
    End Sub
End Class
