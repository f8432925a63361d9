''' <summary>
''' Exercises the settings window's menu and toolbar handlers by calling them by name on Form1's
''' default instance, each in a fresh working folder where one is needed. It then checks the files,
''' list items, registry keys or stored setting they leave.
''' </summary>
Public Class Configura012
    Private Sub Clic(Nome As String)
        Chiama(OK_Configura.My.MyProject.Forms.Form1, Nome)
    End Sub

    <Fact>
    Sub IlMioPCElencaIlSistemaEDiceLErroreWMI()
        NuovaCasa()
        Dim F = OK_Configura.My.MyProject.Forms.Form1
        Dim Dialoghi = ChiudendoDialoghi(Sub() F.IlMioPC())
        Assert.Contains("Sei loggato come : " & Environment.UserName, F.ListBox1.Items.Cast(Of String))
        ' The WMI part is expected to fail here; its 'Errore: ' text must come up in a dialog
        ' while the login line still gets listed.
        Assert.Contains(Dialoghi, Function(D) D.Contains("Errore: "))
    End Sub

    <Fact>
    Sub VuotaCartellaTemp()
        Dim Cartella = NuovaCasa()
        File.WriteAllText(Cartella & "/TEMP/vecchio.txt", "x")
        Dim Dialoghi = ChiudendoDialoghi(Sub() Clic("VuotaCartellaTempJalraTroMappaToolStripMenuItem_Click"))
        Assert.Empty(Directory.GetFileSystemEntries(Cartella & "/TEMP"))
        ' Only the last pipe-separated field of the last dialog is compared.
        Assert.Equal("Fatto!", Dialoghi.Last().Split("|"c).Last())
    End Sub

    <Fact>
    Sub ProgrammaDiPostaVaNelFileDelleRisorse()
        Dim Cartella = NuovaCasa()
        ProgrammaDiPosta = "thunderbird"
        ChiudendoDialoghi(Sub() Clic("ProgrammaDiPostaToolStripMenuItem_Click"))
        Assert.Equal("thunderbird", File.ReadAllText(Cartella & "/RISORSE/programmadiposta.TXT"))
    End Sub

    <Fact>
    Sub SvuotaTemporaneiRestaNelleImpostazioni()
        Dim F = OK_Configura.My.MyProject.Forms.Form1
        F.CheckBox1.Checked = True
        ' Checking then unchecking fires the change handler twice. The default "1" passed to
        ' GetSetting makes the test fail if nothing was stored.
        F.CheckBox1.Checked = False
        Assert.False(CBool(GetSetting("JalraTroMappa", "JalraTroMappa", "svuotatemporanei", "1")))
    End Sub

    <Fact>
    Sub NumeroUnivoco()
        Dim Dialoghi = ChiudendoDialoghi(Sub() Clic("NumeroUnivocoToolStripMenuItem_Click"))
        ' The message must be exactly seventeen digits followed by AM or PM, with nothing else.
        Assert.Matches("^\d{17}(AM|PM)$", Dialoghi.Single().Split("|"c).Last())
    End Sub

    <Fact>
    Sub AssociaEMPAlProgramma()
        Clic("ApriEMPConCADxxToolStripMenuItem_Click")
        Assert.Equal("JalraTroMappa", Registry.ClassesRoot.OpenSubKey(".emp").GetValue(""))
        Assert.Equal("""JalraTroMappa.EXE"" ""%1""", Registry.ClassesRoot.OpenSubKey("JalraTroMappa\shell\open\command").GetValue(""))
        ' The second click must leave an existing JalraTroMappa key's value alone, so that value
        ' is first changed to 'altro'.
        Registry.ClassesRoot.OpenSubKey("JalraTroMappa", True).SetValue("", "altro")
        Clic("ApriEMPConCADxxToolStripMenuItem_Click")
        Assert.Equal("altro", Registry.ClassesRoot.OpenSubKey("JalraTroMappa").GetValue(""))
    End Sub

    <Fact>
    Sub CopiaScriveLElencoPerIlBloccoNote()
        Dim Cartella = NuovaCasa()
        Dim F = OK_Configura.My.MyProject.Forms.Form1
        F.ListBox1.Items.Clear()
        F.ListBox1.Items.AddRange({"Computer Name: prova", "Cartella Windows : "})
        Clic("ToolStripButton1_Click")
        ' Each list item is written followed by CRLF, the last one included.
        Assert.Equal("Computer Name: prova" & vbCrLf & "Cartella Windows : " & vbCrLf, File.ReadAllText(Cartella & "/TEMP/InfoPC.TXT"))
    End Sub

    <Fact>
    Sub CollegamentoSulDesktop()
        Dim Desktop = My.Computer.FileSystem.SpecialDirectories.Desktop
        Clic("ToolStripButton13_Click")
        Assert.Contains("TargetPath=" & Application.ExecutablePath, File.ReadAllText(Desktop & "/OK_Configura.lnk"))
    End Sub
End Class
