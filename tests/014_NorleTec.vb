''' <summary>
''' Covers the NorleTec archive windows. Each test writes its inputs into a fresh working folder,
''' opens a form directly, and drives it through selections, toolbar clicks or Private handlers
''' reached with Gestore. It then checks list contents, clipboard text or the archive files written.
''' Shared inputs are the visura XML, a tagged form PDF and a generated one-page PDF, each feeding
''' fields asserted later. Dialogs run through ChiudendoDialoghi, with File naming the files handed
''' to its file dialogs. CasaConPregeo and CartellaModulistica also change the current directory,
''' which later relative paths rely on.
''' </summary>
Public Class NorleTec014
    ' Calls a form's own handler, Private as the designer wires it.
    Private Sub Gestore(Modulo As Form, Nome As String, Argomenti As EventArgs)
        ' The lookup finds the handler by its exact name; if Nome does not match, GetMethod
        ' returns Nothing and the Invoke call throws.
        Modulo.GetType().GetMethod(Nome, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Modulo, {Modulo, Argomenti})
    End Sub

    ''' <summary>
    ''' Fields the assertions trace: Classe 3 becomes 03, SuperficieMQ 1.234 becomes 1234 and
    ''' Qualita is padded to 12 characters. Foglio 12 appears as 0012 or 00120 in file names, and
    ''' the quota goes into the DITTA line.
    ''' </summary>
    Private Const VisuraXML As String = "<?xml version=""1.0"" encoding=""UTF-8""?><Visura>" &
        "<TitoloVisura Titolo=""VisuraPerImmobile"" Data=""2026-12-15"" Ora=""10.00""/>" &
        "<IdentificativoDefinitivo Provincia=""RM"" Comune=""ROMA"" CodiceComune=""H501"" Foglio=""12"" ParticellaNum=""345""><Partita>77</Partita>" &
        "<ClassamentoT Qualita=""SEMINATIVO"" Classe=""3"" SuperficieMQ=""1.234"" RedditoDominicaleEuro=""10,50"" RedditoAgrarioEuro=""5,20""/></IdentificativoDefinitivo>" &
        "<Intestato><Nominativo>ROSSI MARIO</Nominativo><CF>RSSMRA70A01H501U</CF><DirittiReali Quota=""1/1"" Descrizione=""Proprieta'"" FineDiritto=""""/></Intestato></Visura>"

    <Fact>
    Sub TecniciElencaSenzaDoppioniESenzaSceltaAnnulla()
        NuovaCasa()
        ' Three lines, two of which differ only in case; they must collapse to two entries.
        File.WriteAllText(CartellaJalraTroRISORSE & "\TECNICI.TXT", "verdi anna|GEOMETRA|" & vbCrLf & "ROSSI MARIO|GEOMETRA|" & vbCrLf & "VERDI ANNA|GEOMETRA|" & vbCrLf)
        Dim T As New NorleTec.Tecnici
        ChiudendoDialoghi(Sub() T.ShowDialog())
        ' Closing the dialog without picking anyone leaves ContinuaSiNo at -1.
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

    <Fact>
    Sub TecniciModificaCFENumeroConForm1()
        NuovaCasa()
        ' The last two fields are empty, and the edits below fill them.
        File.WriteAllText(CartellaJalraTroRISORSE & "\TECNICI.TXT", "ROSSI MARIO|GEOMETRA|RM||" & vbCrLf)
        Dim T As New NorleTec.Tecnici
        T.Show()
        T.ListBox2.SelectedIndex = 0
        ' Cancel on the first prompt stops the edit after one dialog, whose title, buttons and
        ' label come joined by '|'.
        Dim Dialoghi = ChiudendoDialoghi(Sub() T.ToolStripButton8.PerformClick(), DialogResult.Cancel)
        Assert.Equal(-1, ContinuaSiNo)
        Assert.Equal({"Modifica Codice Fiscale|Annulla|OK|Codice Fiscale"}, Dialoghi)
        Dialoghi = ChiudendoDialoghi(Sub() T.ToolStripButton8.PerformClick())
        T.Close()
        ' Accepting the defaults asks twice, for fiscal code and number, and both empty fields are
        ' saved as '-'.
        Assert.Equal(2, Dialoghi.Count)
        Assert.Equal("ROSSI MARIO|GEOMETRA|RM|-|-|" & vbCrLf, File.ReadAllText(CartellaJalraTroRISORSE & "\TECNICI.TXT"))
    End Sub

    ' Pregeo keeps its settings in pregeo.ini of the Windows folder, here the test's folder.
    Private Function CasaConPregeo() As String
        Dim Cartella = NuovaCasa()
        ' The working folder and PercorsoWindows both point here, so pregeo.ini and relative paths
        ' resolve inside the test folder.
        Environment.CurrentDirectory = Cartella
        Pregeo.PercorsoWindows = Cartella
        PregeoINI = "[DATI REDATTORE]" & vbCrLf & "sigla prov.=RM" & vbCrLf & "nome=MARIO" & vbCrLf & "cognome=ROSSI" & vbCrLf & "qualifica=GEOMETRA" & vbCrLf & "provincia=ROMA" & vbCrLf & "codc=RSSMRA70A01H501U" & vbCrLf & "numero=1234" & vbCrLf
        File.WriteAllText(Cartella & "/pregeo.ini", PregeoINI)
        Return Cartella
    End Function

    <Fact>
    Sub TecniciCaricaIlTecnicoDaPregeoINI()
        CasaConPregeo()
        Dim T As New NorleTec.Tecnici
        T.Show()
        ChiudendoDialoghi(Sub() T.ToolStripButton5.PerformClick())
        T.Close()
        ' The ini's cognome and nome join into one name, followed by qualifica, provincia, codc,
        ' numero and sigla prov., then empty fields.
        Assert.Equal({"ROSSI MARIO|GEOMETRA|ROMA|RSSMRA70A01H501U|1234|RM|||"}, T.ListBox2.Items.Cast(Of String).ToArray)
    End Sub

    <Fact>
    Sub TecniciImpostaIlTecnicoInPregeoINI()
        Dim Cartella = CasaConPregeo()
        Directory.CreateDirectory("c:/pregeo/exe")
        File.WriteAllText(CartellaJalraTroRISORSE & "\TECNICI.TXT", "VERDI ANNA LUISA|INGEGNERE|MILANO|VRDNNA80A41F205X|55|MI|" & vbCrLf)
        Dim T As New NorleTec.Tecnici
        T.Show()
        T.ListBox2.SelectedIndex = 0
        T.ToolStripButton7.PerformClick()
        T.Close()
        Assert.Equal(1, ContinuaSiNo)
        Dim Ini = File.ReadAllText(Cartella & "/pregeo.ini")
        ' The three-word name splits at the first space: the first word goes to cognome and the
        ' other two to nome. A ContinuaSiNo of 1 marks the choice as made.
        Assert.Contains("nome=ANNA LUISA" & vbCrLf & "cognome=VERDI" & vbCrLf & "qualifica=INGEGNERE" & vbCrLf & "provincia=MILANO", Ini)
    End Sub

    <Fact>
    Sub ParticelleMostraSenzaDoppioniERiscriveLaRigaModificata()
        NuovaCasa()
        File.WriteAllText(CartellaJalraTro & "\ARCHIVI\PARTICELLE\PARTICELLE-RM-H501.txt", "6|PARTICELLA|1|01|PRATO|100|" & vbCrLf & "6|PARTICELLA|1|01|PRATO|100|" & vbCrLf & "6|PARTICELLA|2|02|BOSCO|200|" & vbCrLf)
        Dim P As New NorleTec.Particelle
        P.Show()
        P.ListBox1.SelectedIndex = 0
        ' The two identical lines show only once, leaving two rows.
        Assert.Equal(2, P.ListBox2.Items.Count)
        P.ListBox2.SelectedIndex = 1
        P.TextBox1.Text = "6|PARTICELLA|2|02|VIGNETO|200|"
        ' Enter reaches the Private KeyDown handler, which replaces row 1 in the archive. The
        ' rewrite also drops the duplicate, so the file goes from three lines to two.
        Gestore(P, "TextBox1_KeyDown", New KeyEventArgs(Keys.Enter))
        P.Close()
        Assert.Equal("6|PARTICELLA|1|01|PRATO|100|" & vbCrLf & "6|PARTICELLA|2|02|VIGNETO|200|" & vbCrLf, File.ReadAllText(CartellaJalraTro & "\ARCHIVI\PARTICELLE\PARTICELLE-RM-H501.txt"))
    End Sub

    <Fact>
    Sub ParticelleImportaDaVisuraXMLECopiaPerFoglioElettronico()
        Dim Cartella = NuovaCasa()
        File.WriteAllText(Cartella & "\visura.xml", VisuraXML)
        Dim P As New NorleTec.Particelle
        P.Show()
        ChiudendoDialoghi(Sub() P.ToolStripButton2.PerformClick(), File:={Cartella & "\visura.xml"})
        ' Parcel line from the XML: Classe 03, SEMINATIVO padded with two spaces, surface 1234
        ' twice, then the incomes 10,50 and 5,20. The file name adds province, comune, 00120 and
        ' the parcel.
        Assert.Equal("6|PARTICELLA|345|03|SEMINATIVO  |1234|1234|10,50|5,20|SN|" & vbCrLf, File.ReadAllText(Cartella & "\ARCHIVI\PARTICELLE\PARTICELLE-RM-ROMA-00120-345.TXT"))
        P.ListBox1.SelectedIndex = 0
        ChiudendoDialoghi(Sub() P.ToolStripButton5.PerformClick())
        P.Close()
        ' In the spreadsheet copy every '|' becomes a tab, and so do the decimal commas, so 10,50
        ' lands as 10 and 50 in two cells.
        Assert.Equal("6" & vbTab & "PARTICELLA" & vbTab & "345" & vbTab & "03" & vbTab & "SEMINATIVO  " & vbTab & "1234" & vbTab & "1234" & vbTab & "10" & vbTab & "50" & vbTab & "5" & vbTab & "20" & vbTab & "SN" & vbTab & vbCrLf, Clipboard.GetText())
    End Sub

    <Fact>
    Sub DitteImportaDaEstrattiECopiaPerPregeo()
        Dim Cartella = NuovaCasa()
        Directory.CreateDirectory(Cartella & "\EST")
        File.WriteAllText(Cartella & "\EST\H501_12.EMP", "0|ESTRATTO|X|H501|0012|" & vbCrLf & "6|DITTA|345|ROSSI MARIO, ROMA|RSSMRA70A01H501U|Proprieta' per 1/1|" & vbCrLf & "6|PARTICELLA|345|" & vbCrLf)
        ' Only the extract whose header says ESTRATTO is imported; the AUTOALLESTITO one yields no
        ' DITTE-H501-0099 file.
        File.WriteAllText(Cartella & "\EST\AUTO.EMP", "0|AUTOALLESTITO|X|H501|0099|" & vbCrLf & "6|DITTA|1|BIANCHI|CF|P|" & vbCrLf)
        Dim D As New NorleTec.Ditte
        D.Show()
        D.FolderBrowserDialog1.SelectedPath = Cartella & "\EST"
        ' A cancelled folder choice imports nothing.
        ChiudendoDialoghi(Sub() D.ToolStripButton2.PerformClick(), DialogResult.Cancel)
        Assert.Empty(D.ListBox1.Items)
        ChiudendoDialoghi(Sub() D.ToolStripButton2.PerformClick())
        ' The archive name takes the header's fourth and fifth fields, H501 and 0012.
        Assert.Equal({"DITTE-H501-0012.txt"}, D.ListBox1.Items.Cast(Of String).ToArray)
        D.ListBox1.SelectedIndex = 0
        D.ListBox2.SelectedIndex = 0
        Dim Dialoghi = ChiudendoDialoghi(Sub() D.CopiaPerPregeoToolStripMenuItem.PerformClick())
        D.Close()
        ' Pipes turn into spaces and so does the comma in the owner field, so ', ' becomes two
        ' spaces, and CF is placed before the fiscal code.
        Assert.Equal("ROSSI MARIO  ROMA CF RSSMRA70A01H501U Proprieta' per 1/1", Clipboard.GetText())
    End Sub

    <Fact>
    Sub DitteModificaDirettaRiscriveLArchivioSenzaDoppioni()
        Dim Cartella = NuovaCasa()
        Directory.CreateDirectory(Cartella & "\ARCHIVI\DITTE")
        File.WriteAllText(Cartella & "\ARCHIVI\DITTE\DITTE-H501-0012.txt", "6|DITTA|345|ROSSI|CF|P|" & vbCrLf & "6|DITTA|345|ROSSI|CF|P|" & vbCrLf & "6|DITTA|346|VERDI|CF|P|" & vbCrLf)
        Dim D As New NorleTec.Ditte
        D.Show()
        D.ListBox1.SelectedIndex = 0
        D.ToolStripButton5.PerformClick()
        D.Close()
        ' Rewriting the archive drops the repeated 345 line, so three lines become two, both in
        ' the file and in ListBox2.
        Assert.Equal("6|DITTA|345|ROSSI|CF|P|" & vbCrLf & "6|DITTA|346|VERDI|CF|P|" & vbCrLf, File.ReadAllText(Cartella & "\ARCHIVI\DITTE\DITTE-H501-0012.txt"))
        Assert.Equal(2, D.ListBox2.Items.Count)
    End Sub

    <Fact>
    Sub AttiApprovazioneMostraIlCensuarioInTabella()
        Dim Cartella = NuovaCasa()
        Directory.CreateDirectory(Cartella & "\ARCHIVI\ApprovazioniTXT")
        ' The PDF only needs a TXT with the same base name, whose text is what ListBox2 shows.
        File.WriteAllText(Cartella & "\ARCHIVI\ApprovazioniTXT\ATTO.PDF", "%PDF-1.4")
        File.WriteAllText(Cartella & "\ARCHIVI\ApprovazioniTXT\ATTO.TXT", "Frazionamento" & vbCrLf & "O 1 2 3 4 5 6 7" & vbCrLf & "Elenco lotti di nuova formazione" & vbCrLf & "O 9 9 9 9 9 9 9" & vbCrLf)
        Dim A As New NorleTec.AttiApprovazione
        A.Show()
        A.ListBox1.SelectedIndex = 0
        A.Close()
        ' The title line is kept and a tab-separated column header is added. The first O row is
        ' spread over tabs, with two empty columns after its third and its seventh values. The
        ' heading 'Elenco lotti di nuova formazione' and the row after it are not listed.
        Assert.Equal({"Frazionamento", Replace("Operaz Princ Sub Provvi Defin ha a ca Natura Provvi Defin Qualità Classe Euro Euro Deduzioni", " ", vbTab), "O" & vbTab & "1" & vbTab & "2" & vbTab & vbTab & vbTab & "3" & vbTab & "4" & vbTab & "5" & vbTab & "6" & vbTab & vbTab & vbTab & "7"}, A.ListBox2.Items.Cast(Of String).ToArray)
    End Sub

    <Fact>
    Sub EstrattiPDFImportaEMostraEMPePNG()
        Dim Cartella = NuovaCasa()
        File.WriteAllText(Cartella & "\MAPPA.PDF", "%PDF-1.4")
        Directory.CreateDirectory(Cartella & "\ARCHIVI\EstrattiPDF")
        File.WriteAllText(Cartella & "\ARCHIVI\EstrattiPDF\H501.EMP", "0|ESTRATTO|" & vbCrLf & "6|PARTICELLA|345|" & vbCrLf)
        Dim E As New NorleTec.EstrattiPDF
        E.Show()
        Dim Dati As New DataObject(DataFormats.FileDrop, New String() {Cartella & "/MAPPA.PDF"})
        ' DragDrop is raised through Gestore with a FileDrop payload naming the PDF, which the
        ' handler copies into EstrattiPDF.
        Dim Dialoghi = ChiudendoDialoghi(Sub() Gestore(E, "EstrattiPDF_DragDrop", New DragEventArgs(Dati, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)))
        Assert.Contains(Dialoghi, Function(D) D.Contains("File copiato!"))
        Assert.True(File.Exists(Cartella & "\ARCHIVI\EstrattiPDF\MAPPA.PDF"))
        E.ListBox1.SelectedItem = "H501.EMP"
        Assert.Equal({"0|ESTRATTO|", "6|PARTICELLA|345|"}, E.ListBox2.Items.Cast(Of String).ToArray)
        ' A 3 by 2 picture, whose size proves PictureBox1 shows this file; ToolStripButton6
        ' re-reads the folder so that H501.PNG can be selected.
        Call New Bitmap(3, 2).Save(Cartella & "/ARCHIVI/EstrattiPDF/H501.PNG")
        E.ToolStripButton6.PerformClick()
        E.ListBox1.SelectedItem = "H501.PNG"
        Assert.Equal(New Size(3, 2), E.PictureBox1.Image.Size)
        ' A DXF is shown in the browser, in place of the picture.
        File.WriteAllText(Cartella & "\ARCHIVI\EstrattiPDF\H501.DXF", "0" & vbCrLf & "EOF" & vbCrLf)
        E.ToolStripButton6.PerformClick()
        E.ListBox1.SelectedItem = "H501.DXF"
        Assert.Equal({True, False}, {E.WebBrowser1.Visible, E.PictureBox1.Visible})
        E.Close()
    End Sub

    <Fact>
    Sub LibrettiElaboratiApreLaCartellaDelComandoEMostraIlLibretto()
        Dim Cartella = NuovaCasa()
        Directory.CreateDirectory(Cartella & "\LAVORI\2024")
        File.WriteAllText(Cartella & "\LAVORI\2024\RILIEVO.DAT", "0|LIBRETTO|")
        NorleTec.CartellaDaAprire = Cartella & "\LAVORI"
        Dim L As New NorleTec.LibrettiElaborati
        L.Show()
        ' CartellaDaAprire is read when the form loads, so it is cleared right after Show to leave
        ' no path for later tests.
        NorleTec.CartellaDaAprire = ""
        L.ListBox1.SelectedIndex = 0
        L.Close()
        ' Items are paths relative to the opened folder, using the platform separator.
        Assert.Equal("2024" & Path.DirectorySeparatorChar & "RILIEVO.DAT", L.ListBox1.Items(0))
        Assert.Equal("0|LIBRETTO|", L.TextBox1.Text)
    End Sub

    <Fact>
    Sub FusioneEStrattiArchiviaLEstrattoColSuoPNG()
        Dim Cartella = NuovaCasa()
        File.WriteAllText(Cartella & "\FUSIONE.EMP", "0|FUSIONE|")
        File.WriteAllText(Cartella & "\FUSIONE.PNG", "")
        Dim F As New NorleTec.FusioneEStratti
        F.Show()
        ' Importing the EMP brings its PNG of the same name along, giving two entries.
        ChiudendoDialoghi(Sub() F.ToolStripButton2.PerformClick(), File:={Cartella & "/FUSIONE.EMP"})
        F.ListBox1.SelectedItem = "FUSIONE.EMP"
        F.Close()
        Assert.Equal({"FUSIONE.EMP", "FUSIONE.PNG"}, F.ListBox1.Items.Cast(Of String).ToArray)
        Assert.Equal("0|FUSIONE|", F.TextBox1.Text)
    End Sub

    <Fact>
    Sub EsploraVisureArchiviaEMostraLaVisuraXML()
        Dim Cartella = NuovaCasa()
        File.WriteAllText(Cartella & "\visura.xml", VisuraXML)
        Dim V As New NorleTec.EsploraVisure
        V.Show()
        ChiudendoDialoghi(Sub() V.ToolStripButton2.PerformClick(), File:={Cartella & "/visura.xml"})
        V.ListBox1.SelectedIndex = 0
        V.Close()
        ' The archived name joins title, province, code, foglio 0012, parcel 345 and the XML's
        ' date field.
        Assert.Equal({"VisuraPerImmobile_RM_H501_0012_345_2026-12-15.XML"}, V.ListBox1.Items.Cast(Of String).ToArray)
        Assert.Contains("Particella   : 345", V.TextBox1.Text)
        ' The owner becomes a DITTA line with name, fiscal code, and the rights description plus
        ' the quota.
        Assert.Contains("6|DITTA|345|ROSSI MARIO|RSSMRA70A01H501U|Proprieta' per 1/1|", File.ReadAllText(Cartella & "\ARCHIVI\DITTE\RM_H501_0012_345.TXT"))
    End Sub

    <Fact>
    Sub FogliDXFArchiviaEMostraLIntestazione()
        Dim Cartella = NuovaCasa()
        File.WriteAllText(Cartella & "\F12.DXF", "999" & vbCrLf & "FOGLIO 12" & vbCrLf & "0" & vbCrLf & "SECTION" & vbCrLf)
        Dim D As New NorleTec.FOGLIDXF
        D.Show()
        ChiudendoDialoghi(Sub() D.ToolStripButton2.PerformClick(), File:={Cartella & "/F12.DXF"})
        D.ListBox1.SelectedIndex = 0
        D.Close()
        ' The DXF text is shown whole, without the final CRLF.
        Assert.Equal("999" & vbCrLf & "FOGLIO 12" & vbCrLf & "0" & vbCrLf & "SECTION", D.TextBox1.Text)
    End Sub

    ' A Pregeo form PDF carries its booklet, proposal and owners as tagged text.
    Private Const ModelloPDF As String = "%PDF-1.4 [TAG1000]|0|15122026|1234|H501|0012||ROSSI MARIO|GEOMETRA|<nr>9|0||||10.00|TM|GPS|[/TAG]" &
        "[TAG2000]|6|PARTICELLA|345|03|SEMINATIVO|<nr>6|DITTA|345|ROSSI MARIO|RSSMRA70A01H501U|<nr>6|ESTRATTO DI MAPPA AGGIORNATO|<nr>6|PARTICELLA|U|346|[/TAG]"

    <Fact>
    Sub LibrettiPDFImportaMostraEVerificaIlLibretto()
        Dim Cartella = NuovaCasa()
        File.WriteAllText(Cartella & "/libretto.pdf", Replace(ModelloPDF, "[TAG2000]|8|PROPOSTA|345|<nr>[/TAG]", ""))
        Dim L As New NorleTec.LibrettiPDF
        L.Show()
        ChiudendoDialoghi(Sub() L.ImportaLibrettoSingoloToolStripMenuItem.PerformClick(), File:={Cartella & "/libretto.pdf"})
        L.ListBox1.SelectedItem = "LIBRETTO.PDF"
        L.Close()
        ' The TAG1000 block splits at <nr> into two booklet lines, with the leading '|' dropped.
        Assert.Equal({"0|15122026|1234|H501|0012||ROSSI MARIO|GEOMETRA|", "9|0||||10.00|TM|GPS|"}, L.ListBox2.Items.Cast(Of String).ToArray)
        ' ListBox3 must match the report written to TEMP\Report.TXT, line for line.
        Assert.Equal(File.ReadAllText(Cartella & "\TEMP\Report.TXT"), String.Join(vbCrLf, L.ListBox3.Items.Cast(Of String)))
    End Sub

    <Fact>
    Sub LibrettiPDFCopiaIlLibrettoDiUnDAT()
        Dim Cartella = NuovaCasa()
        File.WriteAllText(Cartella & "/ARCHIVI/LibrettiPDF/PREGEO.DAT", "0|15122026|1234|H501|0012||ROSSI MARIO|GEOMETRA|" & vbCrLf & "9|0||||10.00|TM|GPS|" & vbCrLf)
        Dim L As New NorleTec.LibrettiPDF
        L.Show()
        L.ListBox1.SelectedItem = "PREGEO.DAT"
        ChiudendoDialoghi(Sub() L.ToolStripButton6.PerformClick())
        L.Close()
        ' The copy in TEMP/Libretto.TXT must have the same text as the DAT.
        Assert.Equal(File.ReadAllText(Cartella & "/ARCHIVI/LibrettiPDF/PREGEO.DAT"), File.ReadAllText(Cartella & "/TEMP/Libretto.TXT"))
    End Sub

    ' Modulistica keeps the forms in Fiducial's folder c:\fiducial\modulistica, a folder of the working folder here.
    Private Function CartellaModulistica() As String
        Dim Cartella = NuovaCasa()
        Environment.CurrentDirectory = Cartella
        Directory.CreateDirectory("c:/fiducial/modulistica")
        Pregeo.DrivePregeoProg = "c:"
        File.WriteAllText("c:/fiducial/modulistica/MODULO.PDF", ModelloPDF)
        Return Cartella
    End Function

    <Fact>
    Sub ModulisticaMostraLibrettoPropostaERapporto()
        Dim Cartella = CartellaModulistica()
        Dim M As New NorleTec.Modulistica
        M.Show()
        M.ListBox1.SelectedIndex = 0
        M.Close()
        Assert.Equal({"0|15122026|1234|H501|0012||ROSSI MARIO|GEOMETRA|", "9|0||||10.00|TM|GPS|"}, M.ListBox2.Items.Cast(Of String).ToArray)
        ' TAG2000 splits at <nr>: entries before the ESTRATTO DI MAPPA AGGIORNATO line go to
        ' ListBox4, and that line and the rest go to ListBox5, the first of them without its
        ' trailing '|'.
        Assert.Equal({"6|PARTICELLA|345|03|SEMINATIVO|", "6|DITTA|345|ROSSI MARIO|RSSMRA70A01H501U|"}, M.ListBox4.Items.Cast(Of String).ToArray)
        Assert.Equal({"6|ESTRATTO DI MAPPA AGGIORNATO", "6|PARTICELLA|U|346|"}, M.ListBox5.Items.Cast(Of String).ToArray)
        ' ListBox6 mirrors TEMP\Report.TXT.
        Assert.Equal(File.ReadAllText(Cartella & "\TEMP\Report.TXT"), String.Join(vbCrLf, M.ListBox6.Items.Cast(Of String)))
    End Sub

    <Fact>
    Sub ModulisticaUnPDFCheNonEModuloNonMostraIlLibrettoDiPrima()
        CartellaModulistica()
        File.WriteAllText("c:/fiducial/modulistica/ALTRO.PDF", "%PDF-1.4 nessun modulo")
        Dim M As New NorleTec.Modulistica
        M.Show()
        M.ListBox1.SelectedItem = "MODULO.PDF"
        ' Choosing a PDF without the tags right after a valid one must clear ListBox2 and ListBox5
        ' rather than keep the earlier booklet.
        M.ListBox1.SelectedItem = "ALTRO.PDF"
        M.Close()
        Assert.Empty(M.ListBox2.Items)
        Assert.Empty(M.ListBox5.Items)
    End Sub

    <Fact>
    Sub ModulisticaArchiviaDitteEParticelle()
        Dim Cartella = CartellaModulistica()
        Dim M As New NorleTec.Modulistica
        M.Show()
        ChiudendoDialoghi(Sub() M.TutteLeDitteCheTroviToolStripMenuItem.PerformClick())
        ChiudendoDialoghi(Sub() M.TutteLeParticelleCheTroviToolStripMenuItem.PerformClick())
        M.Close()
        ' The names leave an empty field between the two dashes and pad 0012 to five digits,
        ' 00012; the parcel file also holds the U 346 line.
        Assert.Equal("6|DITTA|345|ROSSI MARIO|RSSMRA70A01H501U|" & vbCrLf, File.ReadAllText(Cartella & "\ARCHIVI\DITTE\DITTE--H501-00012-345.TXT"))
        Assert.Equal("6|PARTICELLA|345|03|SEMINATIVO|" & vbCrLf & "6|PARTICELLA|U|346|" & vbCrLf, File.ReadAllText(Cartella & "\ARCHIVI\PARTICELLE\PARTICELLE--H501-00012-345.TXT"))
    End Sub

    ' A one-page PDF with one text line for each of Righe.
    Private Sub PDFConTesto(Nome As String, ParamArray Righe As String())
        ' Content stream: Helvetica 12 with 14-point leading, starting at (72, 712), each line
        ' drawn by Tj and the next reached by T*. /Length counts characters, which equals bytes
        ' only while the lines stay ASCII.
        Dim Testo = "BT /F1 12 Tf 14 TL 72 712 Td " & String.Join(" T* ", Righe.Select(Function(R) "(" & R & ") Tj")) & " ET"
        File.WriteAllText(Nome, "%PDF-1.4" & vbLf & "1 0 obj<</Type/Catalog/Pages 2 0 R>>endobj" & vbLf & "2 0 obj<</Type/Pages/Kids[3 0 R]/Count 1>>endobj" & vbLf &
            "3 0 obj<</Type/Page/Parent 2 0 R/MediaBox[0 0 612 792]/Contents 4 0 R/Resources<</Font<</F1 5 0 R>>>>>>endobj" & vbLf &
            "4 0 obj<</Length " & Testo.Length & ">>stream" & vbLf & Testo & vbLf & "endstream endobj" & vbLf &
            "5 0 obj<</Type/Font/Subtype/Type1/BaseFont/Helvetica>>endobj" & vbLf & "trailer<</Root 1 0 R>>" & vbLf & "%%EOF" & vbLf)
    End Sub

    <Fact>
    Sub PlanimetriePDFRaccoglieIDatiDalTesto()
        Dim Cartella = NuovaCasa()
        Directory.CreateDirectory(Cartella & "\ARCHIVI\PlanimetriePDF")
        PDFConTesto(Cartella & "/ARCHIVI/PlanimetriePDF/PLANIMETRIA.PDF", "Data presentazione: 01/12/2026", "Comune di ROMA - Foglio: 12 - Particella: 345 - Subalterno: 2 > Piano T")
        Dim P As New NorleTec.PlanimetriePDF
        P.Show()
        P.ListBox1.SelectedIndex = 0
        P.Close()
        ' The second text line is cut at each '-' and ends before '>', keeping the spaces around
        ' each piece; the Piano part is not listed.
        Assert.Equal({"Data presentazione: 01/12/2026", "Comune di ROMA ", " Foglio: 12 ", " Particella: 345 ", " Subalterno: 2 "}, P.ListBox3.Items.Cast(Of String).ToArray)
    End Sub

    <Fact>
    Sub VisurePDFMostraTestoETipoDiVisura()
        Dim Cartella = NuovaCasa()
        PDFConTesto(Cartella & "/ARCHIVI/VISURE/VISURA.PDF", "Visura per immobile", "Comune di ROMA")
        Dim V As New NorleTec.VisurePDF
        V.Show()
        V.ListBox2.SelectedIndex = 0
        V.ToolStripButton3.PerformClick()
        ' ToolStripButton3 disposes the form, yet its lists and TextBox1 stay readable.
        Assert.True(V.IsDisposed)
        Assert.Equal({"Visura per immobile"}, V.ListBox3.Items.Cast(Of String).ToArray)
        Assert.Contains("Comune di ROMA", V.TextBox1.Text)
    End Sub

    <Fact>
    Sub P7mImportaEArchiviaIlFoglioDXF()
        Dim Cartella = NuovaCasa()
        ' C:\P7M of the p7m tools is a folder of the working folder (stubs/casa.sh), under the spellings the code uses.
        Dim Firma As New ProcessStartInfo("openssl") With {.WorkingDirectory = Cartella, .UseShellExecute = False}
        ' Name fields the archive uses: the province after 'PROV ', the code at the end of the 999
        ' line, and 00012000 after the 9 group, giving RM_H501_00012000.DXF.
        File.WriteAllText(Cartella & "/F12.DXF", String.Join(vbCrLf, {"999", "XXXXXXXXXXXH501", "0", "SECTION", "2", "PROV RM", "9", "00012000", "0", "ENDSEC"}) & vbCrLf)
        Firma.Arguments = "req -x509 -newkey ec -pkeyopt ec_paramgen_curve:prime256v1 -nodes -keyout k.pem -out c.pem -subj /CN=prova -days 1"
        Process.Start(Firma).WaitForExit()
        ' -nodetach puts the DXF inside the signed DER file, which the import must unpack to write
        ' the DXF.
        Firma.Arguments = "cms -sign -binary -nodetach -in F12.DXF -signer c.pem -inkey k.pem -outform DER -out F12.DXF.p7m"
        Process.Start(Firma).WaitForExit()
        ' A CXF left from an earlier import must not be moved into ARCHIVI\CXF by this one.
        File.WriteAllText("C:/P7M/VECCHIO.CXF", "di un'importazione precedente")
        Dim F As New NorleTec.Form5
        Dim Dialoghi = ChiudendoDialoghi(Sub() Gestore(F, "Button18_Click", EventArgs.Empty), File:={Cartella & "/F12.DXF.p7m"})
        Assert.True(File.Exists(Cartella & "\ARCHIVI\P7M\F12.DXF.p7m"))
        Assert.Equal(File.ReadAllText(Cartella & "/F12.DXF"), File.ReadAllText(Cartella & "\ARCHIVI\DXF\RM_H501_00012000.DXF"))
        Assert.False(File.Exists(Cartella & "\ARCHIVI\CXF\VECCHIO.CXF"))
        Assert.Contains(Dialoghi, Function(D) D.Contains("RM_H501_00012000.DXF"))
    End Sub
End Class
