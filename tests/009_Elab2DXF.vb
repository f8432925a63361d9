' ELAB2DXF: the All2All point editor (its state in risorse\cfg, list edits with undo, find and
' replace, macros, the DP2000 export). Each test prepares the folders the start makes.
Public Class Elab2DXF009
    ''' <summary>A new home with the folders the start makes and the points in risorse\cfg; returns that folder.</summary>
    Private Function Prepara(Punti As String) As String
        NuovaCasa()
        ' UNDOREDO is one of the folders the start makes, which the editor needs to exist.
        Directory.CreateDirectory(CartellaJalraTro & "\UNDOREDO")
        File.WriteAllText(CartellaJalraTro & "\risorse\cfg\All2All.TXT", Punti)
        Return CartellaJalraTro & "\risorse\cfg\"
    End Function

    Private Function Editor(Optional Punti As String = Nothing) As ELAB2DXF.All2All
        If Punti IsNot Nothing Then Prepara(Punti)
        ' The counter and the default instance are reset, so My.Forms builds a fresh All2All. That
        ' new form loads the files in risorse\cfg again rather than reusing one from an earlier
        ' test.
        ELAB2DXF.Module1.IndiceNumeroUnivoco = 0
        ELAB2DXF.My.MyProject.Forms.All2All = Nothing
        Dim F = ELAB2DXF.My.MyProject.Forms.All2All
        F.Show()
        Return F
    End Function

    Private Function Righe(F As ELAB2DXF.All2All) As String()
        Return F.ListBox1.Items.Cast(Of String).ToArray()
    End Function

    <Fact>
    Sub All2AllRiapreERisalvaIlLavoro()
        ' The blank line between the two points is dropped on loading, leaving two rows.
        Dim Cfg = Prepara("1,100,200,10,a" & vbCrLf & vbCrLf & "2,110,210,11,b" & vbCrLf)
        File.WriteAllText(Cfg & "Libretto_All2All.TXT", "0|libretto|" & vbCrLf & "1|100|1.5|" & vbCrLf)
        File.WriteAllText(Cfg & "Lavoro_All2All.TXT", "/tmp/lavoro.dxf")
        File.WriteAllText(Cfg & "Estratto_All2All.TXT", "Estratto")
        Dim F = Editor()
        Assert.Equal({"1,100,200,10,a", "2,110,210,11,b"}, Righe(F))
        Assert.Equal(2, F.ListBox2.Items.Count)
        ' The title comes from Lavoro_All2All.TXT and the label from Estratto_All2All.TXT, and the
        ' grid has five columns.
        Assert.Equal({"/tmp/lavoro.dxf", "Estratto", "5"}, {F.Text, F.ToolStripLabel1.Text, F.DataGridView1.ColumnCount.ToString})
        F.ListBox1.Items.RemoveAt(0)
        ' ToolStripButton3 writes the list back to All2All.TXT with CRLF line ends.
        F.ToolStripButton3.PerformClick()
        Assert.Equal("2,110,210,11,b" & vbCrLf, File.ReadAllText(Cfg & "All2All.TXT"))
    End Sub

    <Fact>
    Sub ModificheSiAnnullanoUnaAllaVolta()
        Dim F = Editor("1 100 200|a" & vbCrLf & "2.5 110 210|b" & vbCrLf)
        F.SpaziInVirgolaToolStripMenuItem.PerformClick()
        ' The pauses separate the two edits in time before the steps back below.
        Threading.Thread.Sleep(10)
        F.PipeInVirgolaToolStripMenuItem.PerformClick()
        Assert.Equal({"1,100,200,a", "2.5,110,210,b"}, Righe(F))
        Threading.Thread.Sleep(10)
        F.ToolStripButton5.PerformClick()
        Assert.Empty(Righe(F))
        ' Each click steps back one edit. The first restores the list from before it was emptied,
        ' and the second restores the list from before the pipe edit.
        F.RedoToolStripMenuItem.PerformClick()
        Assert.Equal({"1,100,200,a", "2.5,110,210,b"}, Righe(F))
        F.RedoToolStripMenuItem.PerformClick()
        Assert.Equal({"1,100,200|a", "2.5,110,210|b"}, Righe(F))
        F.Close()
    End Sub

    <Fact>
    Sub CopiaEIncollaLaLista()
        Dim F = Editor("1,2,3" & vbCrLf & "4,5,6" & vbCrLf)
        F.CopiaToolStripMenuItem.PerformClick()
        F.ListBox1.Items.Add("7,8,9")
        ' Pasting replaces the list with the copied rows, dropping the added "7,8,9".
        ' EliminaRigheVuote then removes the blank rows the paste leaves.
        F.IncollaToolStripMenuItem.PerformClick()
        F.EliminaRigheVuote()
        Assert.Equal({"1,2,3", "4,5,6"}, Righe(F))
        F.Close()
    End Sub

    <Fact>
    Sub TrovaESostituisciDaSinistra()
        Dim F = Editor("PF01,1,2" & vbCrLf & "12PF,3,4" & vbCrLf)
        ' The find-and-replace dialog blocks PerformClick, so this timer polls for it every 100
        ' ms, then fills it in, confirms it and stops itself.
        Dim Orologio As New Timer With {.Interval = 100}
        AddHandler Orologio.Tick,
            Sub()
                Dim D = Application.OpenForms.OfType(Of ELAB2DXF.Trovaesostituisci).FirstOrDefault()
                If D Is Nothing Then Exit Sub
                Orologio.Stop()
                D.TextBox1.Text = "PF" : D.TextBox2.Text = "X"
                D.Button1.PerformClick()
            End Sub
        Orologio.Start()
        ' Replacing from the left changes only a leading match: "PF01" becomes "X01" while "12PF"
        ' stays.
        F.DaSXToolStripMenuItem.PerformClick()
        Assert.Equal({"X01,1,2", "12PF,3,4"}, Righe(F))
        ' With no timer, ChiudendoDialoghi closes the dialog unanswered, so the list is unchanged.
        ChiudendoDialoghi(Sub() F.DaDXToolStripMenuItem.PerformClick())
        Assert.Equal({"X01,1,2", "12PF,3,4"}, Righe(F))
        F.Close()
    End Sub

    <Fact>
    Sub MacroEseguitaSullaLista()
        Dim F = Editor("1.5 9999.000" & vbCrLf & "2 4519999.5 9999.000" & vbCrLf)
        Dim M As New ELAB2DXF.MACRO
        ' Macro steps run in order. "1.5 9999.000" becomes "1.5 0.000", then "1.5,0.000", then
        ' "1,5,0,000", and finally ",1,5,0,000".
        M.ListBox2.Items.AddRange({"30 9999.000 > 0.000", "19 Spazi in Virgola", "24 Punto . in Virgola", "12 Aggiungi Virgola a SX"})
        M.ToolStripButton1.PerformClick()
        Assert.Equal({",1,5,0,000", ",2,4519999,5,0,000"}, Righe(F))
        F.Close()
    End Sub

    <Fact>
    Sub EsportaPerDP2000()
        ' The "noncsv" line has no commas and gives no point, so the output holds only point 1.
        Dim F = Editor("noncsv" & vbCrLf & "1,100.5,200.25,10,spigolo" & vbCrLf)
        F.ToolStripLabel1.Text = "Estratto"
        Dim Dialoghi = ChiudendoDialoghi(Sub() F.CopiaPerDioptraToolStripMenuItem.PerformClick())
        Assert.Contains(Dialoghi, Function(D) D.Contains("CopiaInFile.TXT creato"))
        ' Y and X swapped into slots 9 and 10; the grid's empty new row gives no point.
        Assert.Equal("P,1,1,0,1.5,spigolo,1,-1,1.5,200.25,100.5,10,0,0,0,2,1,0,1.5,1,-1,1.5,0,0,Arial,0,0" & vbCrLf,
                     File.ReadAllText(FileRemoto))
        ' The export leaves ComandoDaPassare empty.
        Assert.Equal("", ComandoDaPassare)
        F.Close()
    End Sub
End Class
