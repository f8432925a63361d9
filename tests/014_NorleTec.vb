Public Class NorleTec014
    <Fact>
    Sub TecniciElencaSenzaDoppioniESenzaSceltaAnnulla()
        NuovaCasa()
        File.WriteAllText(CartellaJalraTroRISORSE & "\TECNICI.TXT", "verdi anna|GEOMETRA|" & vbCrLf & "ROSSI MARIO|GEOMETRA|" & vbCrLf & "VERDI ANNA|GEOMETRA|" & vbCrLf)
        Dim T As New NorleTec.Tecnici
        ChiudendoDialoghi(Sub() T.ShowDialog())
        Assert.Equal(-1, ContinuaSiNo)
        Assert.Equal({"ROSSI MARIO|GEOMETRA|", "VERDI ANNA|GEOMETRA|"}, T.ListBox2.Items.Cast(Of String).ToArray)
    End Sub

    <Fact>
    Sub TecniciSenzaArchivioSiApreVuoto()
        NuovaCasa()
        Dim T As New NorleTec.Tecnici
        ChiudendoDialoghi(Sub() T.ShowDialog())
        Assert.Equal(0, T.ListBox2.Items.Count)
    End Sub
End Class
