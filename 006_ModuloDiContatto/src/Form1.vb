Public Class Form1

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' I codici di questo computer, da inviare per la registrazione.
        LeggiDrivers()
    End Sub
End Class
