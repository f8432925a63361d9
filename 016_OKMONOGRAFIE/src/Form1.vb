Public Class Form1
    ' Finestra principale di OK_MONOGRAFIE: lo scarico delle monografie non è nel codice.
End Class
