Namespace JalraTroMappa2026
Public Class Form7

    ' Avviso Nuove TAF/Misurate: TafScaduta lo mostra quando le TAF/Misurate associate a Pregeo
    ' hanno più di 31 giorni; anche il menu Geo Risorse lo apre.
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Come il pulsante "Scarico TAF + Misurate" del form principale.
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\RISORSE\CFG\NONCHIEDERMELOPIUAggiornaTaf.TXT", "0", False, Encoding.ASCII)
        ModuloDaAttivare = "OK_TAFMIS"
        AttivaModulo()
        Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' "1" spegne l'avviso: TafScaduta non mostra più questo form.
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\RISORSE\CFG\NONCHIEDERMELOPIUAggiornaTaf.TXT", "1", False, Encoding.ASCII)
        Close()
    End Sub

End Class
End Namespace
