''' <summary>
''' Shared fixtures for the Docfa tests, plus the tests of DrabeNix's Form6. NuovaCartellaDocfa
''' builds a throwaway Docfa folder holding a single practice, DF00123, with one plan. Avviato polls
''' a log for a program name. Form6ConPratiche sets a fresh home, then CartellaDocfa, then the form,
''' its grid columns and CaricaDocfa, in that order. Most tests make row 0 the current cell, which
''' fills the plan lists. They then check what Form6 writes under CartellaJalraTro, or what it
''' copies, launches or asks.
''' </summary>
Module DocfaDiProva
    ''' <summary>Una piccola cartella di Docfa: tabelle, e in doc\ la pratica DF00123 con la planimetria
    ''' P000001.001 (TIFF, A4 1:200), il suo file dei poligoni e l'elenco dei subalterni.</summary>
    Function NuovaCartellaDocfa() As String
        ' A GUID-named folder under the temp path keeps every fixture separate, including the
        ' second one some tests make.
        Dim Docfa = Path.Combine(Path.GetTempPath(), "docfa-" & Guid.NewGuid().ToString("N"))
        Dim Doc = Path.Combine(Docfa, "doc")
        Directory.CreateDirectory(Doc)
        Directory.CreateDirectory(Path.Combine(Docfa, "CLASSA"))
        Directory.CreateDirectory(Path.Combine(Docfa, "PGM"))
        ' Windows non distingue le maiuscole: il codice scrive doc e DOC, PGM e pgm, tariffe.dat e TARIFFE.DAT.
        Process.Start("ln", "-s doc " & Path.Combine(Docfa, "DOC")).WaitForExit()
        Process.Start("ln", "-s PGM " & Path.Combine(Docfa, "pgm")).WaitForExit()
        File.WriteAllText(Path.Combine(Docfa, "NCUSTO.DAT"), "")
        File.WriteAllText(Path.Combine(Docfa, "tariffe.dat"), "0042TARIFFE")
        ' tariffe.dat holds "0042TARIFFE". Through this link it is the TARIFFE.DAT that the
        ' province backup copies.
        Process.Start("ln", "-s tariffe.dat " & Path.Combine(Docfa, "TARIFFE.DAT")).WaitForExit()
        File.WriteAllText(Path.Combine(Docfa, "CLASSA", "CL.DAT"), "classi")
        ' Two "@F" records with names padded to 54 columns. TabelleDiDocfaInTesto expects only the
        ' GENOVA record in Province.TXT, while RAPALLO appears in Comuni.TXT.
        File.WriteAllText(Path.Combine(Docfa, "comuni.dat"),
            "@F" & "0042 " & "GENOVA".PadRight(54) & "GE1 " & "@F" & "0099 " & "RAPALLO".PadRight(54) & "GE0 ")
        ' One "@B" record, which TabelleDiDocfaInTesto expects back in Comunt.TXT as "D969 GENOVA
        ' GE".
        File.WriteAllText(Path.Combine(Docfa, "comunt.dat"), "@B D969GENOVA             XGE")
        File.WriteAllText(Path.Combine(Docfa, "stradari.dat"), "@1VIA ROMA@2VIA GARIBALDI")
        ' One fixed-width record. TabelleDiDocfaInTesto checks the padded name fields and the code
        ' in tecnici.TXT.
        File.WriteAllText(Path.Combine(Docfa, "setup.dat"), "00000001" & "ROSSI".PadRight(20) & "    " & "MARIO".PadRight(20) & "RSSMRA70A01D969X" & " 4" & "12345" & "GE")
        ' CaricaDocfa takes the practice name DF00123 from this file's name, and the plan list
        ' comes from the same practice. CartellaDocfaScelta renames it to DF00777 to tell two
        ' folders apart.
        File.WriteAllText(Path.Combine(Doc, "DF00123ATT.DAT"), "@TESTA@XP00000100140200")
        ' EP00123.DAT is the subunit list. Its name appears on Button1, and ElencoSubalterniAlCES
        ' copies it into CES.
        File.WriteAllText(Path.Combine(Doc, "EP00123.DAT"), "subalterni")
        ' The polygon file joins its lines with bare CR, not CRLF.
        ' PlanimetriaScrivePlaniEmpDaiPoligoni expects it to yield four "8|" points and one closed
        ' "7|" polygon in plani.emp.
        File.WriteAllText(Path.Combine(Doc, "NP000001.001"), String.Join(vbCr,
            "R1", "R2", "R3", "21" & "0000000" & "0002" & "001000001000 002000001000 002000002000" & "  ", "00 001000002000  "))
        ' A 120×80 image saved as TIFF under the plan's extensionless name. Later tests check its
        ' width of 120 in PictureBox1 and in the archived PNG.
        Using Pianta As New Bitmap(120, 80), Penna = Graphics.FromImage(Pianta)
            Penna.Clear(Color.White)
            Penna.DrawRectangle(Pens.Black, 20, 20, 40, 20)
            Pianta.Save(Path.Combine(Doc, "P000001.001"), ImageFormat.Tiff)
        End Using
        ' docfa40.exe must sit in the test output folder. It is copied into PGM so that starting
        ' Docfa after ImpostaProvincia has a program to launch.
        File.Copy(Path.Combine(Application.StartupPath, "docfa40.exe"), Path.Combine(Docfa, "PGM", "docfa40.exe"))
        Return Docfa
    End Function

    ''' <summary>Vero quando il sostituto (stubs/StandIn) scrive, entro 10 secondi, la riga Testo nel suo registro.</summary>
    Function Avviato(Testo As String) As Boolean
        ' The log lives in the Personal special folder, the user's home on this run.
        Dim Registro = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "StandIn.log")
        ' A budget of 100 tries 100 ms apart gives the roughly 10 seconds the summary promises
        ' before returning False.
        For I = 1 To 100
            ' The check is a plain substring match, so any line containing Testo counts.
            If File.Exists(Registro) AndAlso File.ReadAllText(Registro).Contains(Testo) Then Return True
            Threading.Thread.Sleep(100)
        Next
        Return False
    End Function

    ''' <summary>Form6 con la cartella di Docfa di prova, fatto come dopo il controllo della licenza.</summary>
    Function Form6ConPratiche() As DrabeNix.Form6
        NuovaCasa()
        OK_ArchiviDocfa.CartellaDocfa = NuovaCartellaDocfa()
        Dim Pratiche As New DrabeNix.Form6
        ' CaricaDocfa fills five columns per practice, so the grid needs its columns before it is
        ' called.
        Pratiche.DataGridView1.ColumnCount = 5   ' come Form6_Load prima di CaricaDocfa
        Pratiche.CaricaDocfa()
        Return Pratiche
    End Function
End Module

Public Class DrabeNix005
    <Fact>
    Sub CaricaDocfaElencaLePratiche()
        Dim Pratiche = Form6ConPratiche()
        Assert.Equal("DF00123", Pratiche.DataGridView1.Rows(0).Cells(0).Value)
    End Sub

    <Fact>
    Sub SelezionaGrigliaElencaLePlanimetrie()
        Dim Pratiche = Form6ConPratiche()
        ' Setting CurrentCell runs the grid's selection handling. That handling sets NomePratica,
        ' lists the plan, its size and scale and its polygon file, and labels Button1.
        Pratiche.DataGridView1.CurrentCell = Pratiche.DataGridView1.Rows(0).Cells(0)
        Assert.Equal("DF00123", Pratiche.NomePratica)
        Assert.Equal({"P000001.001"}, Pratiche.ListBox2.Items.Cast(Of String)())
        Assert.Equal({"A4  200"}, Pratiche.ListBox7.Items.Cast(Of String)())
        Assert.Equal({"NP000001.001"}, Pratiche.ListBox6.Items.Cast(Of String)())
        Assert.Equal("EP00123.DAT", Pratiche.Button1.Text)
    End Sub

    <Fact>
    Sub PlanimetriaScrivePlaniEmpDaiPoligoni()
        Dim Pratiche = Form6ConPratiche()
        Pratiche.DataGridView1.CurrentCell = Pratiche.DataGridView1.Rows(0).Cells(0)
        Assert.Equal(120, Pratiche.PictureBox1.Image.Width)
        ' Splitting on CRLF leaves a final "", which shows that plani.emp ends with a line break.
        Assert.Equal({"0|AUTOALLESTITO|0|0|0|0|0|0|0|PLANIMETRIA|", "8|1|20.000|20.000|", "8|2|20.000|40.000|",
                      "8|3|40.000|40.000|", "8|4|40.000|20.000|", "7|4|1|2|3|4|NC|0|0|0|",
                      "6|INQUADRAMENTO|59.40|0|0.02539298669|0|0|0|", ""},
                     File.ReadAllText(CartellaJalraTro & "\temp\plani.emp").Split({vbCrLf}, StringSplitOptions.None))
        ' A plan whose image is missing still gets its plani.emp.
        File.Delete(Path.Combine(OK_ArchiviDocfa.CartellaDocfa, "doc", "P000001.001"))
        File.Delete(CartellaJalraTro & "\temp\plani.emp")
        ' Chiama calls the private selection handler by name. This rebuilds plani.emp for the plan
        ' whose image was just deleted.
        Chiama(Pratiche, "ListBox2_SelectedIndexChanged")
        Assert.True(File.Exists(CartellaJalraTro & "\temp\plani.emp"))
    End Sub

    <Fact>
    Sub EsportaPraticaArchiviaInPraticheDocfa()
        Dim Pratiche = Form6ConPratiche()
        Pratiche.DataGridView1.CurrentCell = Pratiche.DataGridView1.Rows(0).Cells(0)
        Pratiche.EsportaPratica()
        Dim Archivio = CartellaJalraTro & "\PRATICHEDOCFA\DF00123\"
        ' The archive path gets forward slashes before it is handed to Image.FromFile.
        Assert.Equal(120, Image.FromFile(Archivio.Replace("\", "/") & "P000001.001.PNG").Width)
        Assert.True(File.Exists(Archivio & "P000001.001.TIF") And File.Exists(Archivio & "NP000001.001.NTF"))
        Assert.Equal("0|AUTOALLESTITO|0|0|0|0|0|0|0|0|" & vbCrLf & "6|INQUADRAMENTO|1|1|0.02539298669|1:200|0|0|" & vbCrLf,
                     File.ReadAllText(Archivio & "P000001.001.EMP"))
        ' Chiediscala.TXT records the practice's archive folder without its trailing backslash.
        Assert.Equal(Archivio.TrimEnd("\"c), File.ReadAllText(CartellaJalraTro & "\risorse\cfg\Chiediscala.TXT"))
    End Sub

    <Fact>
    Sub ListaCartelleElencaLeArchiviate()
        Dim Pratiche = Form6ConPratiche()
        Directory.CreateDirectory(CartellaJalraTro & "\PRATICHEDOCFA\DF00123")
        ' The menu shows an empty "Archivio Pratiche" message and fills ListaCartelle's default
        ' instance with the folders under PRATICHEDOCFA.
        Dim Dialoghi = ChiudendoDialoghi(Sub() Pratiche.ToolStripMenuItem1.PerformClick())
        Assert.Equal({"Archivio Pratiche|"}, Dialoghi)
        Assert.Equal({"DF00123"}, DrabeNix.My.MyProject.Forms.ListaCartelle.ListBox1.Items.Cast(Of String)())
    End Sub

    <Fact>
    Sub CartellaDocfaScelta()
        Dim Pratiche = Form6ConPratiche()
        Dim Altra = NuovaCartellaDocfa()
        File.Move(Path.Combine(Altra, "doc", "DF00123ATT.DAT"), Path.Combine(Altra, "doc", "DF00777ATT.DAT"))
        ' The folder chosen in the dialog is preset. The menu then saves it in JalraTroPlan.TXT
        ' and reloads the grid, which shows DF00777 from the renamed file.
        Pratiche.FolderBrowserDialog1.SelectedPath = Altra
        ChiudendoDialoghi(Sub() Pratiche.ToolStripMenuItem3.PerformClick())
        Assert.Equal(Altra, File.ReadAllText(CartellaJalraTro & "\JalraTroPlan.TXT"))
        Assert.Equal("DF00777", Pratiche.DataGridView1.Rows(0).Cells(0).Value)
    End Sub

    <Fact>
    Sub CopiaDiBackupDiDocfa()
        Dim Pratiche = Form6ConPratiche()
        Directory.CreateDirectory(CartellaJalraTro & "/RISORSE/DocfaBackup")
        ' Moving a whole fresh Docfa folder under DocfaBackup\COPIA gives the combo box a backup
        ' to switch to.
        Directory.Move(NuovaCartellaDocfa(), CartellaJalraTro & "/RISORSE/DocfaBackup/COPIA")
        Pratiche.ToolStripComboBox1.Items.Add("COPIA")
        ' Selecting the item alone switches CartellaDocfa and reloads the grid. The expected path
        ' is built with lowercase "risorse" and backslashes.
        Pratiche.ToolStripComboBox1.SelectedIndex = 0
        Assert.Equal(CartellaJalraTro & "\risorse\DocfaBackup\COPIA", OK_ArchiviDocfa.CartellaDocfa)
        Assert.Equal("DF00123", Pratiche.DataGridView1.Rows(0).Cells(0).Value)
    End Sub

    <Fact>
    Sub TabelleDiDocfaInTesto()
        Dim Pratiche = Form6ConPratiche()
        Pratiche.ProvinceToolStripMenuItem.PerformClick()
        Pratiche.ComuniToolStripMenuItem.PerformClick()
        Pratiche.Comuni1ToolStripMenuItem.PerformClick()
        Pratiche.TecniciToolStripMenuItem.PerformClick()
        Pratiche.StradarioToolStripMenuItem.PerformClick()
        ' Each menu item writes its table as text under temp. This helper reads one back by file
        ' name.
        Dim Testo = Function(Nome As String) File.ReadAllText(CartellaJalraTro & "\temp\" & Nome)
        Assert.Equal("0042 " & "GENOVA".PadRight(54) & "GE1 " & vbCrLf, Testo("Province.TXT"))
        Assert.Equal("D969 GENOVA              GE" & vbCrLf, Testo("Comunt.TXT"))
        Assert.Contains("RAPALLO", Testo("Comuni.TXT"))
        Assert.Equal("ROSSI".PadRight(20) & "MARIO".PadRight(20) & "RSSMRA70A01D969X Geometri 12345 GE" & vbCrLf, Testo("tecnici.TXT"))
        Assert.Equal("VIA ROMA" & vbCrLf & "VIA GARIBALDI" & vbCrLf, Testo("stradari.TXT"))
    End Sub

    <Fact>
    Sub EsportaListaPratiche()
        Dim Pratiche = Form6ConPratiche()
        Pratiche.EsportaListaPraticheToolStripMenuItem.PerformClick()
        ' The row starts with the practice name, then empty padded fields, then today's date as
        ' dd/MM/yyyy.
        Assert.StartsWith("DF00123 " & Space(30) & " " & Space(5) & " " & Format(Date.Today, "dd/MM/yyyy"),
                          File.ReadAllText(CartellaJalraTro & "\temp\ListaPratiche.TXT"))
    End Sub

    <Fact>
    Sub ModificaConPaintRisalvaLaPlanimetria()
        Dim Pratiche = Form6ConPratiche()
        Pratiche.DataGridView1.CurrentCell = Pratiche.DataGridView1.Rows(0).Cells(0)
        ' The Yes answer accepts reloading the image edited with Paint. The plan P000001.001 then
        ' matches P000001.TIF byte for byte.
        Dim Dialoghi = ChiudendoDialoghi(Sub() Pratiche.ToolStripButton2.PerformClick(), DialogResult.Yes)
        Assert.Equal({"Ricarica Immagine modificata con Paint|Ricaricare l'Immagine Modificata?"}, Dialoghi)
        Dim Doc = Path.Combine(OK_ArchiviDocfa.CartellaDocfa, "doc")
        Assert.Equal(File.ReadAllBytes(Path.Combine(Doc, "P000001.TIF")), File.ReadAllBytes(Path.Combine(Doc, "P000001.001")))
    End Sub

    <Fact>
    Sub ElencoSubalterniAlCES()
        Dim Pratiche = Form6ConPratiche()
        Pratiche.DataGridView1.CurrentCell = Pratiche.DataGridView1.Rows(0).Cells(0)
        Directory.CreateDirectory(CartellaJalraTro & "/CES")
        ' With a CES folder present no dialog appears. The click copies EP00123.DAT there and
        ' starts CES.EXE.
        Dim Dialoghi = ChiudendoDialoghi(Sub() Chiama(Pratiche, "Button1_Click"))
        Assert.Empty(Dialoghi)
        Assert.Equal("subalterni", File.ReadAllText(CartellaJalraTro & "\CES\EP00123.DAT"))
        Assert.True(Avviato("CES.EXE"))
    End Sub

    <Fact>
    Sub DoppioClicOffreDiArchiviareLaPratica()
        Dim Pratiche = Form6ConPratiche()
        Pratiche.DataGridView1.CurrentCell = Pratiche.DataGridView1.Rows(0).Cells(0)
        ' The first double-click finds no archive, asks, and archives the practice on Yes. The
        ' second asks nothing and opens the PRATICHEDOCFA folder.
        Dim Dialoghi = ChiudendoDialoghi(Sub() Chiama(Pratiche, "DataGridView1_DoubleClick"), DialogResult.Yes)
        Assert.Equal({"Archiviazione pratiche Docfa|Pratica non archiviata." & vbCrLf & "Vuoi archiviarla?"}, Dialoghi)
        Assert.True(File.Exists(CartellaJalraTro & "\PRATICHEDOCFA\DF00123\P000001.001.TIF"))
        Assert.Empty(ChiudendoDialoghi(Sub() Chiama(Pratiche, "DataGridView1_DoubleClick")))
        Assert.True(Avviato("PRATICHEDOCFA"))
    End Sub

    <Fact>
    Sub CopiaImmagineNegliAppunti()
        Dim Pratiche = Form6ConPratiche()
        Pratiche.DataGridView1.CurrentCell = Pratiche.DataGridView1.Rows(0).Cells(0)
        ' OK_SalvaIstantanea, che il lavoro avvia, fa le sue cartelle nella casa di questo test, non in quella degli altri.
        Dim Casa = Environment.GetEnvironmentVariable("HOME")
        Environment.SetEnvironmentVariable("HOME", Path.GetDirectoryName(CartellaJalraTro))
        Try
            Pratiche.CopiaImmagineToolStripMenuItem.PerformClick()
        Finally
            ' HOME is restored in Finally, so later tests see the original home even if the copy
            ' throws.
            Environment.SetEnvironmentVariable("HOME", Casa)
        End Try
        Assert.True(Clipboard.ContainsImage())
    End Sub

    <Fact>
    Sub FileDeiPoligoniInTesto()
        Dim Pratiche = Form6ConPratiche()
        Pratiche.DataGridView1.CurrentCell = Pratiche.DataGridView1.Rows(0).Cells(0)
        ' Selecting the polygon file starts a program with the file name on its command line,
        ' which Avviato then finds in the log.
        Pratiche.ListBox6.SelectedIndex = 0
        Assert.True(Avviato("NP000001.001"))
    End Sub

    <Fact>
    Sub RecuperaNomeDocfaDalPdf()
        Dim Pratiche = Form6ConPratiche()
        Dim Pdf = Path.Combine(OK_ArchiviDocfa.CartellaDocfa, "stampa.pdf")
        ' A minimal PDF-like text. The name inside the parentheses after /NM is reported with
        ' ".PDF" appended, and without /NM the menu reports "Nome Docfa non trovato!".
        File.WriteAllText(Pdf, "%PDF-1.4 /T (x) /NM (GE0123456) /F 4")
        Dim Dialoghi = ChiudendoDialoghi(Sub() Pratiche.RecuperaNomeDocfaToolStripMenuItem.PerformClick(), File:={Pdf})
        Assert.Equal("DrabeNix|GE0123456.PDF", Dialoghi.Last())
        File.WriteAllText(Pdf, "%PDF-1.4 /T (x) /F 4")
        Dialoghi = ChiudendoDialoghi(Sub() Pratiche.RecuperaNomeDocfaToolStripMenuItem.PerformClick(), File:={Pdf})
        Assert.Equal("DrabeNix|Nome Docfa non trovato!", Dialoghi.Last())
    End Sub
End Class
