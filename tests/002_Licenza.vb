''' <summary>
''' Checks that LoginNew and Login, run in a fresh JalraTro folder with no disk or licence, leave
''' Logato below 1. LoginNew also reports a download error.
''' </summary>
Public Class Licenza002
    <Fact>
    Sub LoginNewRifiutaSenzaDischiNeLicenza()
        CreaCartellaJalraTro()
        Dim Dialoghi = ChiudendoDialoghi(Sub() LoginNew())
        Assert.True(Logato < 1, "Logato = " & Logato)
        Assert.Contains(Dialoghi, Function(D) D.Contains("Errore durante il download"))
    End Sub

    <Fact>
    Sub LoginRifiutaSenzaDischiNeLicenza()
        CreaCartellaJalraTro()
        ChiudendoDialoghi(Sub() Login())
        Assert.True(Logato < 1, "Logato = " & Logato)
    End Sub
End Class
