''' <summary>
''' Checks the distance tools on twelve fixed records. One test has Form3 read them from a .DDD file
''' into Lista1. The others put them straight into Form3.Lista1, press a Form1 toolbar button and
''' compare the lines left in Form1.ListBox1. Misurate rebuilds the list on each call, so every test
''' starts from the same rows in the same order.
''' </summary>
Public Class Misurate010
    ' Record .DDD di 71 caratteri: PF1 - PF2, distanza (colonne 33-46), SQM.
    Private Function Record(Pf1 As Integer, Pf2 As Integer, Distanza As Double, Optional Sqm As String = "0.050") As String
        ' Distance is right-aligned in 12 characters with three decimals and SQM takes 12 more, so
        ' 5.5 prints as seven spaces followed by 5.500.
        Return String.Format("PF{0:00}/1000/A123X- PF{1:00}/2000/A123X {2,12:0.000}{3,12}   123 1999/01", Pf1, Pf2, Distanza, Sqm)
    End Function

    Private Function Misurate() As List(Of String)
        ' Values the tests hinge on: the largest distance is 1020.5, the smallest above 10 is 12.5
        ' and the smallest overall is 5.5. SQM is -9999.000 on the 150 and 75 rows.
        Return New List(Of String) From {Record(1, 2, 5.5), Record(3, 4, 12.5), Record(5, 6, 45), Record(7, 8, 150, "-9999.000"),
            Record(9, 10, 230), Record(11, 12, 8.25), Record(13, 14, 310), Record(15, 41, 480), Record(17, 18, 99),
            Record(19, 20, 620), Record(21, 22, 1020.5), Record(23, 24, 75, "-9999.000")}
    End Function

    Private Function Elenco() As List(Of String)
        Return OK_MISURATE.My.MyProject.Forms.Form1.ListBox1.Items.Cast(Of String).ToList()
    End Function

    <Fact>
    Sub TrovaMisurateLeggeIRecordDelFileDDDScelto()
        Dim Cartella = NuovaCasa()
        File.WriteAllText(Path.Combine(Cartella, "A1.DDD"), String.Join(vbCrLf, Misurate()) & vbCrLf)
        Dim F = OK_MISURATE.My.MyProject.Forms.Form3
        F.Label1.Text = Cartella
        F.ListBox1.Items.Add("A1")
        F.ListBox1.SelectedIndex = 0
        F.GetType().GetMethod("Button1_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F, {F.Button1, EventArgs.Empty})
        OK_MISURATE.My.MyProject.Forms.Form1.Close()
        Assert.Equal(Misurate(), F.Lista1)
    End Sub

    <Fact>
    Sub DistanzaMassimaMinimaSopra10ESopra0()
        OK_MISURATE.My.MyProject.Forms.Form3.Lista1 = Misurate()
        OK_MISURATE.My.MyProject.Forms.Form1.ToolStripButton1.PerformClick()
        Assert.Equal({"Distanza Massima     " & vbCrLf & Record(21, 22, 1020.5), "Distanza Minima > 10 " & vbCrLf & Record(3, 4, 12.5),
                      "Distanza Minima > 0  " & vbCrLf & Record(1, 2, 5.5)}, Elenco())
        ' Row 3 holding the shortest distance (under 10) must not seed the minima.
        Dim Lista = Misurate()
        ' Swaps rows 0 and 3, so the SQM-less 150 row comes first and the 5.5 row moves to index
        ' 3, while the three expected lines stay the same.
        Lista(3) = Lista(0) : Lista(0) = Record(7, 8, 150, "-9999.000")
        OK_MISURATE.My.MyProject.Forms.Form3.Lista1 = Lista
        OK_MISURATE.My.MyProject.Forms.Form1.ToolStripButton1.PerformClick()
        Assert.Equal({"Distanza Massima     " & vbCrLf & Record(21, 22, 1020.5), "Distanza Minima > 10 " & vbCrLf & Record(3, 4, 12.5),
                      "Distanza Minima > 0  " & vbCrLf & Record(1, 2, 5.5)}, Elenco())
    End Sub

    <Fact>
    Sub SqmAssente()
        OK_MISURATE.My.MyProject.Forms.Form3.Lista1 = Misurate()
        OK_MISURATE.My.MyProject.Forms.Form1.ToolStripButton2.PerformClick()
        Assert.Equal({Record(7, 8, 150, "-9999.000"), Record(23, 24, 75, "-9999.000")}, Elenco().Skip(2))
    End Sub

    <Fact>
    Sub DistanzeSotto10ESotto100()
        OK_MISURATE.My.MyProject.Forms.Form3.Lista1 = Misurate()
        OK_MISURATE.My.MyProject.Forms.Form1.ToolStripButton4.PerformClick()
        Assert.Equal({"Distanza < 10", Record(1, 2, 5.5), Record(11, 12, 8.25)}, Elenco())
        OK_MISURATE.My.MyProject.Forms.Form1.ToolStripButton5.PerformClick()
        ' Six records are under 100 (5.5, 12.5, 45, 8.25, 99 and 75), plus one line more; 99 is
        ' the closest one kept.
        Assert.Equal(7, Elenco().Count)
        Assert.Contains(Record(17, 18, 99), Elenco())
    End Sub

    <Fact>
    Sub NumeroMassimoDiPF()
        OK_MISURATE.My.MyProject.Forms.Form3.Lista1 = Misurate()
        OK_MISURATE.My.MyProject.Forms.Form1.ToolStripButton6.PerformClick()
        ' Pair 15-41 wins by its second point number, 41; every other pair ends at 24 or lower.
        Assert.Equal({"Max num PF ", Record(15, 41, 480)}, Elenco())
    End Sub
End Class
