Public Class ModuloDiContatto006
    <Fact>
    Sub AvvioRiempieLaListaDaLeggiDrivers()
        Dim Modulo = ModuloDiContatto.My.MyProject.Forms.Form1
        Modulo.ListBox1.Items.Add("vecchio")
        Modulo.Show()
        ' Qui WMI non dà dischi: LeggiDrivers svuota la lista e lascia la sola riga vuota di Split.
        Assert.Equal({""}, Modulo.ListBox1.Items.Cast(Of String)().ToArray())
        Modulo.Close()
    End Sub
End Class
