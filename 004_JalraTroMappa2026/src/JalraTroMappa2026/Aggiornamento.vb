Namespace JalraTroMappa2026
Public Class Aggiornamento

    ' Avviso di nuova versione: VerificaAggiornamento lo mostra quando VERSIONE.TXT sul server
    ' differisce dalla versione del programma.
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' La stessa pagina che apre "Aggiornamenti?" nel menu Info.
        System.Diagnostics.Process.Start("https://www.studio-topografico.example/collaudo/collaudo.pdf")
        Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Questo file spegne l'avviso; "Aggiornamenti?" lo cancella.
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro + "\RISORSE\DisattivaAvvisoAggiornamenti.TXT", "1", False)
        Close()
    End Sub

End Class
End Namespace
