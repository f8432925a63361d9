Public Class ModuloDiContatto006
    <Fact>
    Sub AvvioRiempieLaListaDaLeggiDrivers()
        Dim Modulo = ModuloDiContatto.My.MyProject.Forms.Form1
        Modulo.ListBox1.Items.Add("vecchio")
        Modulo.Show()
        ' Qui WMI non dà dischi: LeggiDrivers svuota la lista e non vi aggiunge la riga vuota di Split.
        Assert.Empty(Modulo.ListBox1.Items)
        Modulo.Close()
    End Sub
End Class
