''' <summary>
''' Edits the shared default description. OK stores the text with ContinuaSiNo 1, and Cancel leaves
''' it unchanged with -1, which callers read after ShowDialog.
''' </summary>
Public Class EditorDescrizione
    ' The description to give to the points: Configura.DescrizioneDefault.

    Private Sub EditorDescrizione_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ContinuaSiNo = -1
        TextBox1.Text = Configura.DescrizioneDefault
        TextBox1.SelectAll()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Configura.DescrizioneDefault = TextBox1.Text
        ContinuaSiNo = 1
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ContinuaSiNo = -1
        Me.Close()
        Me.Dispose()
    End Sub
End Class
