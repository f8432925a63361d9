Public Class Form1
    ' Finestra principale di OK_OmniaGeo: dal libretto elaborato di Pregeo esportato in JalraTro\TEMP
    ' (ESPORTA_LIBRETTO.TXT, ESPORTA_PUNTI_ELABORATI.TXT) fa RILIEVO.DXC ed .EMP e avvia ESTRATTI2DXF.

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreaCartellaJalraTro()
        CartelleDefault()
        Label1.Text = Format(Now, "yy")
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        Label1.Text = InputBox("Anno del rilievo (due cifre)", "OmniaGeo", Label1.Text)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        DaElaborazionePregeoaEStratto9999()
    End Sub
End Class
