Imports RenlaTia

' Part 020 RenlaTia: the jobs behind the licence check, called as the program joins them.
Public Class RenlaTia020
    Private Shared Function Mostra(Of T As Form)(F As T) As T
        F.Show()
        Return F
    End Function

    <Fact>
    Sub ScalaGraficaMoltiplicaLaScalaPerDistanzaRealeSuMisurata()
        DistanzaMisurata = 10
        ScalaImmagine = 1.5
        Dim F = Mostra(New Form2())
        F.TextBox1.Text = "20"
        F.Button1.PerformClick()
        Assert.Equal(3.0, ScalaImmagine, 6)
        Assert.Equal(3.0, EstrattoWegis.Scala, 6)
        Assert.Equal(1, ContinuaSiNo)
    End Sub
End Class
