''' <summary>
''' Input dialog: Intestazione is the caption, Messaggio the prompt and Testo the text it starts
''' with. OK puts the text in Risposta and sets ContinuaSiNo to 1; Annulla or closing the window
''' sets ContinuaSiNo to -1 and leaves Risposta as it was.
''' </summary>
Public Class Form1
    Public Intestazione As String = ""
    Public Messaggio As String = ""
    Public Testo As String = ""

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = Intestazione
        Label1.Text = Messaggio
        TextBox1.Text = Testo
        TextBox1.SelectAll()
    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Me.DialogResult = DialogResult.OK Then
            Risposta = TextBox1.Text
            ContinuaSiNo = 1
        Else
            ContinuaSiNo = -1
        End If
    End Sub
End Class
