' OK_Calcoli: Bilatera (Form3), Tracciamento (Form4), punti in arco (Form5). Numbers checked by hand.
Public Class Calcoli007
    Private Function Bilatera(Distanza1 As String, Distanza2 As String) As OK_Calcoli.Form3
        Dim F As New OK_Calcoli.Form3
        ' Stazione 100 (N 0, E 0, Q 10, HS 1.5), orientamento 101 (N 10, E 0, Q 20, HP 2), nuovo punto 102 (HP 2).
        F.TextBox1.Text = "100" : F.TextBox2.Text = "0" : F.TextBox3.Text = "0" : F.TextBox4.Text = "10" : F.TextBox5.Text = "1.5"
        F.TextBox7.Text = "101" : F.TextBox8.Text = "10" : F.TextBox9.Text = "0" : F.TextBox10.Text = "20" : F.TextBox11.Text = "2"
        F.TextBox13.Text = Distanza1 : F.TextBox14.Text = Distanza2 : F.TextBox15.Text = "102" : F.TextBox16.Text = "sf" : F.TextBox17.Text = "2"
        Return F
    End Function

    <Fact>
    Sub BilateraCalcolaNuovoPuntoERigheLibretto()
        NuovaCasa()
        Dim F = Bilatera("6", "8")
        F.ToolStripButton6.PerformClick()
        ' Triangolo 6-8-10: angolo in stazione 2·atan(0.5) = 59.0334 gon; E = 6·0.8, N = 6·0.6.
        ' Quota al piede (N 3.6 sulla base) 20 - 10/10·6.4 = 13.6; zenitale atan(6/(13.6+2-11.5)) = 61.8377 gon.
        Assert.Equal({"3.600", "4.800", "13.600"}, {F.TextBox20.Text, F.TextBox19.Text, F.TextBox18.Text})
        Assert.Equal("2|101|0.0000|48.4476|14.500|2.000|chiodo|", F.ListBox1.Items(1))
        Assert.Equal("2|102|59.0334|61.8377|7.267|2.000|sf|", F.ListBox1.Items(2))
        Assert.Equal("5|102|3.600|4.800|sf|", F.ListBox2.Items(2))
        Assert.Equal("8|102|3.600|4.800|sf|", F.ListBox4.Items(2))
        ' The button beside the alignment list exports that list.
        Clic(F.Button5)
        Assert.Contains("5|102|3.600|4.800|sf|", File.ReadAllText(CartellaJalraTro & "\provviso.txt"))
    End Sub

    <Fact>
    Sub BilateraRifiutaDistanzeCheNonChiudonoIlTriangolo()
        NuovaCasa()
        Dim F = Bilatera("3", "4")
        Dim Dialoghi = ChiudendoDialoghi(Sub() F.CalcolaBilatera())
        Assert.Contains(Dialoghi, Function(D) D.Contains("Alcune Soluzioni non sono possibili!"))
        Assert.Equal(4, OK_Calcoli.Calcoli.A0)
        Assert.Equal(0, F.ListBox1.Items.Count)
    End Sub

    <Fact>
    Sub TracciamentoCaricaCalcolaESalvaIPunti()
        NuovaCasa()
        Dim Risorse = CartellaJalraTro & "\risorse\"
        File.WriteAllText(Risorse & "tracciamento.txt", "S1,0,0,100,staz,1.5" & vbCrLf & "P1,0,10,100.5,spigolo,1.5" & vbCrLf)
        File.WriteAllText(Risorse & "Origine_tracciamento.txt", "S1,0,0,100,staz,1.5" & vbCrLf & "O1,10,0,100,ori,2" & vbCrLf)
        Dim F As New OK_Calcoli.Form4
        F.Show()
        ' P1 a est della stazione, orientamento a nord: 100 gon, 10 m; dislivello 0.5 su 10 m: 96.8195 gon, 10.012 m.
        Assert.Equal({"1|S1|1.5|staz|", "2|P1|100.0000|96.8195|10.012|1.500|spigolo|"}, F.ListBox2.Items.Cast(Of String))
        Assert.Equal({"1|S1|staz|", "2|P1|100.0000|10.000|spigolo|"}, F.ListBox4.Items.Cast(Of String))
        Assert.Equal({"4|S1|O1|", "5|P1|0.000|10.000|spigolo|"}, F.ListBox5.Items.Cast(Of String))
        Assert.Equal({"8|P1|0.000|10.000|spigolo|", "8|S1|0.000|0.000|staz|"}, F.ListBox6.Items.Cast(Of String))
        F.ListBox1.Items.RemoveAt(0)
        F.Close()
        Assert.Equal("S1,0,0,100,staz,1.5" & vbCrLf, File.ReadAllText(Risorse & "tracciamento.txt"))
    End Sub

    <Fact>
    Sub PuntiInArcoDalNumeroDiPunti()
        NuovaCasa()
        Dim F As New OK_Calcoli.Form5
        F.Show()
        ' Raggio 10, arco di 100 gon, 4 corde: passo 25 gon, 5 punti fino alla fine dell'arco, corda 2·10·sin(12.5 gon), centro N 100 E 200, inizio a nord.
        F.TextBox1.Text = "10" : F.TextBox2.Text = "100" : F.TextBox6.Text = "4"
        F.TextBox10.Text = "100" : F.TextBox11.Text = "200" : F.TextBox12.Text = "200" : F.TextBox13.Text = "110"
        F.Button3.PerformClick()
        Assert.Equal({"3.9018", "25.0000", "15.7080"}, {F.TextBox4.Text, F.TextBox5.Text, F.TextBox7.Text})
        Assert.Equal({"0|AUTOALLESTITO|0|0|0|0|0|0|0|0|", "8|1|110.000|200.000|", "8|2|109.239|203.827|",
                      "8|3|107.071|207.071|", "8|4|103.827|209.239|", "8|5|100.000|210.000|", "8|6|100.000|200.000|",
                      "7|5|1|2|3|4|5|NC|1|1|1|", "7|3|1|6|5|NC|2|2|2|", "6|INQUADRAMENTO|100.000|210.000|1|0|0|0|", ""}, F.ListBox1.Items.Cast(Of String))
        F.ToolStripButton5.PerformClick()
        Assert.StartsWith("10.0000|100.0000|", File.ReadAllText(CartellaJalraTro & "\risorse\puntiinarco.txt"))
    End Sub
End Class
