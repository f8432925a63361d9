''' <summary>
''' Asks the text to find and its replacement for All2All's "Trova e Sostituisci" (from the left,
''' from the right, anywhere): OK sets Trova, Sostituisci and ContinuaSiNo = 1; Annulla or closing
''' sets ContinuaSiNo = -1.
''' </summary>
Public Class Trovaesostituisci
    Private Sub Trovaesostituisci_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ContinuaSiNo = -1
        TextBox1.Text = Trova
        TextBox2.Text = Sostituisci
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Trova = TextBox1.Text
        Sostituisci = TextBox2.Text
        ContinuaSiNo = 1
        Close()
    End Sub
End Class
