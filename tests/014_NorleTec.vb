Imports System.IO

Public Class NorleTec014
    ' Mono keeps the MyDocuments of its first call, so each test points the folder globals at a
    ' new home of its own.
    Private Function Casa014() As String
        CartellaJalraTro = NuovaCasa() & "\JalraTro"
        CartellaJalraTroRISORSE = CartellaJalraTro & "\RISORSE"
        Directory.CreateDirectory(CartellaJalraTroRISORSE)
        Directory.CreateDirectory(CartellaJalraTro & "\TEMP")
        Return CartellaJalraTro
    End Function

    <Fact>
    Sub TecniciElencaSenzaDoppioniESenzaSceltaAnnulla()
        Casa014()
        File.WriteAllText(CartellaJalraTroRISORSE & "\TECNICI.TXT", "verdi anna|GEOMETRA|" & vbCrLf & "ROSSI MARIO|GEOMETRA|" & vbCrLf & "VERDI ANNA|GEOMETRA|" & vbCrLf)
        Dim T As New NorleTec.Tecnici
        ChiudendoDialoghi(Sub() T.ShowDialog())
        Assert.Equal(-1, ContinuaSiNo)
        Assert.Equal({"ROSSI MARIO|GEOMETRA|", "VERDI ANNA|GEOMETRA|"}, T.ListBox2.Items.Cast(Of String).ToArray)
    End Sub

    <Fact>
    Sub TecniciSenzaArchivioSiApreVuoto()
        Casa014()
        Dim T As New NorleTec.Tecnici
        ChiudendoDialoghi(Sub() T.ShowDialog())
        Assert.Equal(0, T.ListBox2.Items.Count)
    End Sub
End Class
