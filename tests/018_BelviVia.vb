''' <summary>
''' Exercises BelviVia's Form1. Button1 saves the three text boxes to OK_Pregeo.INI, Button2 copies
''' Pregeo and Fiducial files into the backup folder and lists them, and Button4 writes a desktop
''' shortcut. Button2 reaches its sources through "c:\..." paths that resolve inside the current
''' directory. The test therefore builds a literal "c:" folder under Lavoro, switches the working
''' directory for that call only, and restores it in Finally.
''' </summary>
Public Class BelviVia018
    Private Sub Clic(Nome As String)
        Chiama(BelviVia.My.MyProject.Forms.Form1, Nome)
    End Sub

    <Fact>
    Sub BackupDiPregeoConLaConfigurazioneSalvata()
        Dim Cartella = NuovaCasa()
        ' Pregeo's archive and Fiducial's TAF where Pregeo keeps them: c:\ is a folder of the working folder.
        Dim Lavoro = Directory.CreateDirectory(Cartella & "/lavoro/c:/pregeo/arch").Parent.Parent.Parent.FullName
        File.WriteAllText(Lavoro & "/c:/pregeo/arch/arch2.db", "archivio")
        Directory.CreateDirectory(Lavoro & "/c:/fiducial/dati")
        File.WriteAllText(Lavoro & "/c:/fiducial/dati/taf.DB", "taf")
        Dim F = BelviVia.My.MyProject.Forms.Form1
        F.TextBox1.Text = "c:\pregeo\exe"
        F.TextBox2.Text = Cartella & "/backup"
        F.TextBox3.Text = "_PROVA"
        Clic("Button1_Click")
        ' One line per text box, in the order TextBox1, TextBox2, TextBox3.
        Assert.Equal({"c:\pregeo\exe", Cartella & "/backup", "_PROVA"}, File.ReadAllLines(Cartella & "/OK_Pregeo.INI"))
        Dim Prima = Environment.CurrentDirectory
        Try
            Environment.CurrentDirectory = Lavoro
            Clic("Button2_Click")
        Finally
            Environment.CurrentDirectory = Prima
        End Try
        ' Sorted, the three copies share a prefix ending in _PROVA_ and differ only in the
        ' upper-cased source name: ARCH2.DB, PREGEO.INI, TAF.DB. PREGEO.INI is not written by this
        ' test.
        Dim Copie = Directory.GetFiles(Cartella & "/backup").Select(Function(N) Path.GetFileName(N)).OrderBy(Function(N) N).ToList()
        Assert.Equal(3, Copie.Count)
        Assert.EndsWith("_PROVA_ARCH2.DB", Copie(0))
        Assert.Equal({Copie(0).Replace("ARCH2.DB", "PREGEO.INI"), Copie(0).Replace("ARCH2.DB", "TAF.DB")}, {Copie(1), Copie(2)})
        Assert.Equal("archivio", File.ReadAllText(Cartella & "/backup/" & Copie(0)))
        Assert.Equal(Copie, F.ListBox1.Items.Cast(Of String).OrderBy(Function(N) N).ToList())
    End Sub

    <Fact>
    Sub CollegamentoSulDesktop()
        Dim Desktop = My.Computer.FileSystem.SpecialDirectories.Desktop
        Clic("Button4_Click")
        ' The executable's file name up to its first dot.
        Dim Nome = Split(Path.GetFileName(Application.ExecutablePath), ".")(0)
        ' The shortcut is read as text and must contain a TargetPath line pointing at the running
        ' executable.
        Assert.Contains("TargetPath=" & Application.ExecutablePath, File.ReadAllText(Desktop & "/" & Nome & ".lnk"))
    End Sub
End Class
