' Tests of the commands of Estratti2DXF, called behind the licence check the way Wegis runs them.
Public Class Estratti2DXF002
    ''' <summary>
    ''' A folder under JalraTro\LAVORI, unique per test through a GUID. It receives each test's
    ''' input files and outputs, and InLavoro makes it the working folder.
    ''' </summary>
    Private Lavoro As String

    ''' <summary>
    ''' xUnit builds a new instance for every test, so each test starts from a fresh home, a fresh
    ''' Lavoro and freshly loaded settings.
    ''' </summary>
    Sub New()
        NuovaCasa()
        Lavoro = Path.Combine(CartellaJalraTro, "LAVORI", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Lavoro)
        CaricaConfigurazione()
        ' These globals are set after CaricaConfigurazione so the loaded file cannot override
        ' them. DXFs are not opened and no name is asked, which keeps the commands from stopping
        ' on a prompt.
        ApreDXFSINO = 0 : ChiediNomeDXF = 0 : GeorefEstrattoTXTSiNo = 1 : VisualizzaContorno = 1 : MantieniTemporanei = 0
    End Sub

    ''' <summary>
    ''' A small EMP extract. It has four corner points marked %, one L point, one PF fiducial, two
    ''' rows 7 with %, one row 7 with L, and an INQUADRAMENTO row. The entity counts asserted below
    ''' follow from these rows.
    ''' </summary>
    Private Const EMP As String = "0|08012021|PROT|A001|00010|101|PD|" & vbCrLf &
        "8|1|5000.000|1000.000|%|" & vbCrLf & "8|2|5000.000|1020.000|%|" & vbCrLf & "8|3|5020.000|1020.000|%|" & vbCrLf &
        "8|4|5020.000|1000.000|%|" & vbCrLf & "8|5|5010.000|1010.000|L|" & vbCrLf & "8|PF01/0010/A001|5010.000|1015.000|" & vbCrLf &
        "7|5|1|2|3|4|1|%|101|101|400|" & vbCrLf & "7|4|1|2|3|1|%|101+|101+|200|" & vbCrLf & "7|2|5|3|L|" & vbCrLf &
        "6|INQUADRAMENTO|5100.000|900.000|0.5|0|0|0|" & vbCrLf

    ''' <summary>
    ''' A CXF sheet with two BORDO records, 101 and 102, and one FIDUCIALE. The FIDUCIALE's
    ''' coordinates 1005, 1025 come back in the EMP as 1025.000|1005.000.
    ''' </summary>
    Private Shared ReadOnly FoglioCXF As String() = {"MAPPA", "A001_000100", "SCALA ORIGINARIA", "2000",
        "BORDO", "101", "1.0", "0", "1010", "1010", "1010", "1010", "0", "4", "1000", "1000", "1020", "1000", "1020", "1020", "1000", "1020",
        "BORDO", "102", "1.0", "0", "1030", "1010", "1030", "1010", "1", "8", "4", "1020", "1000", "1040", "1000", "1040", "1020", "1020", "1020",
        "1025", "1005", "1030", "1005", "1030", "1010", "1025", "1010",
        "FIDUCIALE", "1", "PF", "1005", "1025", "1005", "1025", "EOF"}

    ''' <summary>A PDF of some 72 x 36 point pages, each with one line drawn.</summary>
    Private Function FilePDF(Pagine As Integer) As String
        ' Object numbers: the catalog is 1, the page tree 2, page i is 3 + i, and the shared
        ' content stream is 3 + Pagine. For Pagine = 2 the Kids are "3 0 R 4 0 R" and the stream
        ' is object 5.
        Dim Figli = String.Join(" ", Enumerable.Range(0, Pagine).Select(Function(i) (3 + i) & " 0 R"))
        Dim Testo = "%PDF-1.1" & vbLf & "1 0 obj<</Type/Catalog/Pages 2 0 R>>endobj" & vbLf & "2 0 obj<</Type/Pages/Kids[" & Figli & "]/Count " & Pagine & ">>endobj" & vbLf
        For i = 0 To Pagine - 1
            ' Every page points to the same content stream. A 72-point width is one inch, so at
            ' 300 dpi a page renders 300 pixels wide.
            Testo &= (3 + i) & " 0 obj<</Type/Page/Parent 2 0 R/MediaBox[0 0 72 36]/Contents " & (3 + Pagine) & " 0 R>>endobj" & vbLf
        Next
        ' Length 16 is the 15 characters of "0 0 m 72 36 l S" plus the line feed that ends them.
        Return Testo & (3 + Pagine) & " 0 obj<</Length 16>>stream" & vbLf & "0 0 m 72 36 l S" & vbLf & "endstream endobj" & vbLf & "trailer<</Root 1 0 R>>" & vbLf & "%%EOF" & vbLf
    End Function

    ''' <summary>Runs Azione with Lavoro as working folder, where the code's c:\docs and C:\P7M go
    ''' (prepared as the run prepares the drive folders of the outside programs).</summary>
    Private Sub InLavoro(Azione As Action)
        ' The code under test writes to c:\docs and C:\P7M. Relative to Lavoro these become
        ' Lavoro/c:/docs and Lavoro/C:/P7M, two separate folders on Linux since their case
        ' differs.
        Directory.CreateDirectory(Path.Combine(Lavoro, "c:", "docs"))
        Directory.CreateDirectory(Path.Combine(Lavoro, "C:", "P7M"))
        Dim Prima = Environment.CurrentDirectory
        Environment.CurrentDirectory = Lavoro
        Try
            Azione()
        Finally
            Environment.CurrentDirectory = Prima
        End Try
    End Sub

    ''' <summary>The DXF as (group code, value) pairs.</summary>
    Private Function LeggiDXF(Nome As String) As List(Of String())
        Dim Righe = File.ReadAllLines(Nome)
        ' A DXF alternates a group-code line and a value line, so an odd line count means a broken
        ' file.
        Assert.Equal(0, Righe.Length Mod 2)
        ' Codes are trimmed because DXF pads them, for example "  0". Values are kept exactly as
        ' written.
        Return Enumerable.Range(0, Righe.Length \ 2).Select(Function(i) New String() {Trim(Righe(2 * i)), Righe(2 * i + 1)}).ToList
    End Function

    ''' <summary>How many entities of a type lie on a layer.</summary>
    Private Function Quante(Coppie As List(Of String()), Tipo As String, Layer As String) As Integer
        Dim Conta = 0
        For i = 0 To Coppie.Count - 1
            ' For each entity start (code 0 with value Tipo), the loop scans forward to its first
            ' layer code 8 or to the next code 0. Only an entity whose first 8 names Layer is
            ' counted. For example "0 LINE, 5 BE, 8 CONTORNO" counts once for LINE on CONTORNO.
            If Coppie(i)(0) = "0" And Coppie(i)(1) = Tipo Then
                Dim j = i + 1
                While Coppie(j)(0) <> "0" And Coppie(j)(0) <> "8" : j += 1 : End While
                If Coppie(j)(0) = "8" And Coppie(j)(1) = Layer Then Conta += 1
            End If
        Next
        Return Conta
    End Function

    <Fact>
    Sub EstrattoEMPDiventaDXF()
        Dim NomeEMP = Path.Combine(Lavoro, "RILIEVO.EMP")
        File.WriteAllText(NomeEMP, EMP)
        ' The EMP gets an image and a DXC beside it. The DXC's two P rows and one L row come out
        ' as the RILIEVO_ entities asserted below.
        CreaImmagine1x1(NomeEMP)
        File.WriteAllLines(Path.ChangeExtension(NomeEMP, "DXC"), {"P|100,5001.000,1001.000,0.000,RILIEVO_NP", "P|PF01/0010/A001,5010.000,1015.000,0.000,RILIEVO_PF",
            "L|100,5001.000,1001.000,0.000|PF01/0010/A001,5010.000,1015.000,0.000,RILIEVO_MI"})
        EseguiComandoEstratti(NomeEMP)
        Dim Coppie = LeggiDXF(Path.Combine(Lavoro, "RILIEVO.DXF"))
        ' Pair 2 is the $ACADVER header variable, and pair 3 holds its value.
        Assert.Equal({"9", "$ACADVER"}, Coppie(2))
        Assert.Equal("AC1015", Coppie(3)(1))
        Assert.Equal({"0", "EOF"}, Coppie.Last)
        ' Every handle once; the writers' handles start at BE; the last canonical layer is there.
        Dim Maniglie = Coppie.Where(Function(C) C(0) = "5" Or C(0) = "105").Select(Function(C) C(1)).ToList
        ' Group 5 and group 105 values are pooled, so a handle reused between an entity and a
        ' table entry also fails.
        Assert.Equal(Maniglie.Count, Maniglie.Distinct.Count)
        Assert.Contains("BE", Maniglie)
        Assert.Contains({"2", "VT"}, Coppie)
        ' The two rows 7 marked % give two polylines on ESTRATTO_L, and the row 7 with L gives one
        ' on ESTRATTO_LT. The four % points, the PF and the L point each land on their own layer.
        Assert.Equal(2, Quante(Coppie, "LWPOLYLINE", "ESTRATTO_L"))
        Assert.Equal(1, Quante(Coppie, "LWPOLYLINE", "ESTRATTO_LT"))
        Assert.Equal(4, Quante(Coppie, "POINT", "ESTRATTO_SP"))
        Assert.Equal(1, Quante(Coppie, "POINT", "ESTRATTO_SF"))
        Assert.Equal(1, Quante(Coppie, "POINT", "ESTRATTO_LS"))
        Assert.Equal(1, Quante(Coppie, "TEXT", "ESTRATTO_IP"))
        Assert.Equal(1, Quante(Coppie, "TEXT", "ESTRATTO_IF"))
        Assert.Contains({"1", "PF01/0010/A001"}, Coppie)
        Assert.Equal(1, Quante(Coppie, "POINT", "RILIEVO_SP"))
        Assert.Equal(1, Quante(Coppie, "POINT", "RILIEVO_SF"))
        Assert.Equal(1, Quante(Coppie, "LINE", "RILIEVO_MI"))
        ' The house goes to ListaCase, written after the other entities.
        Assert.Equal(18 + 4 * 4, Estratti2DXF.My.MyProject.Forms.Wegis.ListaCase.Items.Count)
        ' The fifth and sixth PGW lines come from INQUADRAMENTO 5100.000|900.000, in swapped
        ' order.
        Assert.Equal({"900.000", "5100.000"}, File.ReadAllLines(Path.Combine(Lavoro, "RILIEVO.PGW")).Skip(4).ToArray)
    End Sub

    <Fact>
    Sub CXF2WEGISFaEstrattoAutoallestitoEDXF()
        Dim NomeCXF = Path.Combine(Lavoro, "A001_000100.CXF")
        File.WriteAllLines(NomeCXF, FoglioCXF)
        ' The command takes the CXF path from the link file that SalvaLinkCXF writes, and removes
        ' that file once it has read it.
        SalvaLinkCXF(NomeCXF)
        EseguiComandoEstratti("CXF2WEGIS")
        Assert.False(File.Exists(CartellaJalraTro & "\LinkCXF.TXT"))
        Dim Righe = File.ReadAllLines(Path.ChangeExtension(NomeCXF, "EMP"))
        Assert.Equal("0|AUTOALLESTITO|0|0|0|0|0|0|0|0|", Righe(0))
        ' Points 2 and 3 are shared between the two parcels' rows 7 (1|2|3|4 and 2|5|6|3), so the
        ' two squares need six points, not eight.
        Assert.Equal(6, Righe.Count(Function(R) R.StartsWith("8|") And R.EndsWith("|%|")))
        Assert.Contains("8|PF01/0010/A001|1025.000|1005.000|", Righe)
        Assert.Contains("7|4|1|2|3|4|%|101|101|400|", Righe)
        Assert.Contains("7|4|2|5|6|3|%|102|102|400|", Righe)
        ' The row carries the first corner 1020/1000 and the scale 2000 taken from SCALA
        ' ORIGINARIA.
        Assert.Equal("6|INQUADRAMENTO|1020.000|1000.000|2000|0|0|0|", Righe.Last)
        Assert.True(File.Exists(Path.ChangeExtension(NomeCXF, "PNG")))
        ' The comune and foglio come from the file name: A001_000100 gives A001 and 0001. The
        ' parcels are listed each followed by a comma.
        Assert.Equal("A001,0001,101,102,", CXFDati.ComuneFiscale & "," & CXFDati.Foglio4 & "," & CXFDati.ParticelleEMP)
        Dim Coppie = LeggiDXF(Path.ChangeExtension(NomeCXF, "DXF"))
        Assert.Equal(2, Quante(Coppie, "LWPOLYLINE", "ESTRATTO_L"))
        Assert.Contains({"1", "102"}, Coppie)
    End Sub

    <Fact>
    Sub EstrattoZIPDiventaDXFAccantoAlloZIP()
        Dim NomeZIP = Path.Combine(Lavoro, "ESTRATTO.ZIP")
        Using Archivio = ZipFile.Open(NomeZIP, ZipArchiveMode.Create)
            Using Scrivi As New StreamWriter(Archivio.CreateEntry("W123.EMP").Open())
                Scrivi.Write(EMP)
            End Using
        End Using
        ' ChiudendoDialoghi answers the file dialog with NomeZIP. The DXF is named after the entry
        ' inside the archive (W123) and is written in the ZIP's folder.
        ChiudendoDialoghi(Sub() EseguiComandoEstratti("ESTRATTOZIPTODXF"), File:={NomeZIP})
        Assert.Equal(2, Quante(LeggiDXF(Path.Combine(Lavoro, "W123.DXF")), "LWPOLYLINE", "ESTRATTO_L"))
        ' The extraction folder must be emptied after the conversion.
        Assert.Empty(Directory.GetFiles(CartellaJalraTro & "\ZipUnzip"))
    End Sub

    <Fact>
    Sub ModulisticaEPropostaDiventanoDXF()
        Dim NomePDF = Path.Combine(Lavoro, "MODULO.PDF")
        ' The file is not a real PDF, only the marker and two tagged blocks whose rows are
        ' separated by "<nr>". TAG1000 holds a booklet with an extract (parcel 101) and an updated
        ' extract (parcel 102).
        File.WriteAllText(NomePDF, "%PDF-1.4 [TAG1000]|0|15012021|PROT|A001|0001|101|ROSSI|GEOMETRA|PADOVA|<nr>9|5|10|20|1010|10.6|TF|S|" &
            "<nr>6|ESTRATTO DI MAPPA|<nr>8|1|5000.000|1000.000|<nr>8|2|5000.000|1020.000|<nr>8|3|5020.000|1020.000|<nr>7|4|1|2|3|1|%|101|101|200|" &
            "<nr>6|ESTRATTO DI MAPPA AGGIORNATO|<nr>8|4|5020.000|1000.000|<nr>7|4|1|3|4|1|%|102|102|200|[/TAG1000] [TAG3000]|CF|X|E123|[/TAG3000]")
        ' Both commands read the PDF's path from these files in temp rather than from a dialog.
        File.WriteAllText(CartellaJalraTro & "\temp\MODULISTICADXF.TXT", NomePDF)
        File.WriteAllText(CartellaJalraTro & "\temp\PROPOSTADXF.TXT", NomePDF)
        EseguiComandoEstratti("MODULISTICADXF")
        Dim Coppie = LeggiDXF(Path.Combine(Lavoro, "MODULO.DXF"))
        Assert.Equal(1, Quante(Coppie, "LWPOLYLINE", "ESTRATTO_L"))
        Assert.Contains({"1", "101"}, Coppie)
        EseguiComandoEstratti("PROPOSTAMODULISTICADXF")
        ' The proposal DXF takes the PDF's name with _PROPOSTA added, and holds only the updated
        ' extract's parcel.
        Coppie = LeggiDXF(Path.Combine(Lavoro, "MODULO_PROPOSTA.DXF"))
        Assert.Contains({"1", "102"}, Coppie)
        Assert.DoesNotContain({"1", "101"}, Coppie)
    End Sub

    <Fact>
    Sub VAXPNGGeoreferenziaLaMappa()
        Dim NomePNG = Path.Combine(Lavoro, "VAX.PNG")
        Using Immagine As New Bitmap(200, 100)
            Immagine.Save(NomePNG, Imaging.ImageFormat.Png)
        End Using
        ' With scale 0.5, a 200 x 100 image spans 100 by 50 map units from Est 1000, Nord 5000.
        DecoMappa.ParolaEst = "1000" : DecoMappa.ParolaNord = "5000" : DecoMappa.ScalaMappa = 0.5
        Dim Dialoghi = ChiudendoDialoghi(Sub() EseguiComandoEstratti("VAXPNGDXF"), File:={NomePNG})
        Assert.Equal(4, Dialoghi.Count)
        ' The PGW has a pixel size of 0.5, with -0.5 on y because image rows run southward. The
        ' origin is 1000/5000.
        Assert.Equal({"0.5", "0.00000000000", "0.00000000000", "-0.5", "1000.000", "5000.000"}, File.ReadAllLines(Path.ChangeExtension(NomePNG, "PGW")))
        Dim Coppie = LeggiDXF(Path.ChangeExtension(NomePNG, "DXF"))
        Assert.Equal(4, Quante(Coppie, "LINE", "CONTORNO"))
        ' The far corner is 1000 + 200 * 0.5 = 1100 and 5000 - 100 * 0.5 = 4950.
        Assert.Contains({"11", "1100.0000000000000"}, Coppie)
        Assert.Contains({"21", "4950.0000000000000"}, Coppie)
    End Sub

    <Fact>
    Sub VAXPDFPassaPerOK_pdftopng()
        Dim NomePDF = Path.Combine(Lavoro, "Vax.pdf")
        File.WriteAllText(NomePDF, FilePDF(1))
        DecoMappa.ParolaEst = "1000" : DecoMappa.ParolaNord = "5000" : DecoMappa.ScalaMappa = 0.1
        ChiudendoDialoghi(Sub() EseguiComandoEstratti("VAXPDFDXF"), File:={NomePDF})
        Using Immagine As New Bitmap(Path.Combine(Lavoro, "Vax.PNG"))
            ' The one-inch page at 300 dpi gives 300 pixels.
            Assert.Equal(300, Immagine.Width)
        End Using
        ' With scale 0.1 the contour reaches 1000 + 300 * 0.1 = 1030.
        Assert.Contains({"11", "1030.0000000000000"}, LeggiDXF(Path.Combine(Lavoro, "Vax.DXF")))
    End Sub

    <Fact>
    Sub VAXPDF2UnaMappaAPagina()
        Dim NomePDF = Path.Combine(Lavoro, "Vax2.pdf")
        File.WriteAllText(NomePDF, FilePDF(2))
        DecoMappa.ParolaEst = "1000" : DecoMappa.ParolaNord = "5000" : DecoMappa.ScalaMappa = 0.1
        ' Each page becomes OK_pdftopng-N.PNG in Lavoro/c:/docs. The second page's name must show
        ' up in a dialog.
        Dim Dialoghi = InLavoroScegliendo(Sub() EseguiComandoEstratti("VAXPDF2DXF"), NomePDF)
        Assert.Contains(Dialoghi, Function(D) D.Contains("OK_pdftopng-2.PNG"))
        Assert.Equal(2, DecoMappa.MosaicatoSiNo)
        For Each Pagina In {"Vax2_1", "Vax2_2"}
            ' Each page gets its own DXF, named after the PDF plus _1, _2, each with its four
            ' contour lines.
            Assert.Equal(4, Quante(LeggiDXF(Path.Combine(Lavoro, Pagina & ".DXF")), "LINE", "CONTORNO"))
        Next
        ' The page images in c:\docs must all be removed once the conversion is done.
        Assert.Empty(Directory.GetFiles(Path.Combine(Lavoro, "c:", "docs")))
    End Sub

    Private Function InLavoroScegliendo(Azione As Action, Nome As String) As List(Of String)
        Dim Dialoghi As List(Of String) = Nothing
        ' The lambda assigns the captured Dialoghi, which is how the list gets out of the action
        ' passed to InLavoro.
        InLavoro(Sub() Dialoghi = ChiudendoDialoghi(Azione, File:={Nome}))
        Return Dialoghi
    End Function

    <Fact>
    Sub P7MEstraeArchiviaEConverteIFogli()
        File.WriteAllLines(Path.Combine(Lavoro, "A001_000100.CXF"), FoglioCXF)
        ' openssl makes a one-day self-signed key and certificate, then signs the CXF as DER CMS
        ' with the content attached (-nodetach).
        For Each Comando In {"req -x509 -newkey rsa:2048 -nodes -keyout k.pem -out c.pem -subj /CN=prova -days 1",
                             "cms -sign -binary -nodetach -in A001_000100.CXF -signer c.pem -inkey k.pem -outform DER -out A001_000100.CXF.p7m"}
            Process.Start(New ProcessStartInfo("openssl", Comando) With {.WorkingDirectory = Lavoro, .UseShellExecute = False}).WaitForExit()
        Next
        ' Once the plain CXF is deleted, the only copy is inside the .p7m. The archived CXF must
        ' therefore come from the extraction and match it line by line.
        File.Delete(Path.Combine(Lavoro, "A001_000100.CXF"))
        InLavoroScegliendo(Sub() EseguiComandoEstratti("P7MTODXF"), Path.Combine(Lavoro, "A001_000100.CXF.p7m"))
        Assert.Equal(FoglioCXF, File.ReadAllLines(CartellaJalraTro & "\ARCHIVI\CXF\A001_000100.CXF"))
        Assert.Equal(2, Quante(LeggiDXF(CartellaJalraTro & "\ARCHIVI\DXF\A001_000100.DXF"), "LWPOLYLINE", "ESTRATTO_L"))
    End Sub

    <Fact>
    Sub IncollaDaPDFSenzaImmagineNegliAppunti()
        ' Mono's clipboard hands back no image (README), so only the refusal can be run here.
        Clipboard.SetText("testo")
        ' Since the clipboard holds text and no image, the command must refuse with a dialog and
        ' write no DXF.
        Dim Dialoghi = ChiudendoDialoghi(Sub() EseguiComandoEstratti("INCOLLADAPDF"))
        Assert.Contains(Dialoghi, Function(D) D.Contains("nessuna immagine"))
        Assert.False(File.Exists(CartellaJalraTro & "\temp\INCOLLADAPDF.DXF"))
    End Sub

    <Fact>
    Sub PreferenzeScriveESTRATTI2DXF()
        ' The preferences file sits in the startup folder, not in the test's home. Its earlier
        ' content is kept and put back in Finally.
        Dim NomeTXT = Application.StartupPath & "\ESTRATTI2DXF.TXT"
        Dim Prima = If(File.Exists(NomeTXT), File.ReadAllText(NomeTXT), Nothing)
        Try
            ' The file is deleted first so the assertion can only pass if the OK click wrote it.
            File.Delete(NomeTXT)
            Using Finestra As New Preferenze
                Finestra.Show()
                Finestra.CheckChiediNomeDXF.Checked = True
                Finestra.CheckApreDXF.Checked = False
                Finestra.NumeroPixel.Value = 7
                Finestra.BottoneOK.PerformClick()
            End Using
            ' The second field is 1 for CheckChiediNomeDXF, and the twelfth field is 7 for
            ' NumeroPixel.
            Assert.StartsWith("0|1|0|0|0|0|0|1|0|1|0|7|", File.ReadAllText(NomeTXT))
            ' Reloading from the written file gives ChiediNomeDXF 1, which proves the file
            ' round-trips.
            CaricaConfigurazione()
            Assert.Equal(1, ChiediNomeDXF)
        Finally
            If Prima Is Nothing Then File.Delete(NomeTXT) Else File.WriteAllText(NomeTXT, Prima)
        End Try
    End Sub

    <Fact>
    Sub MostraVersioneLeggeIlProprioFile()
        Dim Dialoghi = ChiudendoDialoghi(Sub() MostraVersione())
        ' MostraVersione must show exactly one dialog, and it must contain the running
        ' executable's file version.
        Assert.Contains(FileVersionInfo.GetVersionInfo(Application.ExecutablePath).FileVersion, Assert.Single(Dialoghi))
    End Sub

    <Fact>
    Sub PercorsoDXFLettoDalLink()
        Dim NomeDXF = Path.Combine(Lavoro, "MAPPA.DXF")
        ' A minimal DXF holding only the EOF pair is enough for the path to be accepted.
        File.WriteAllText(NomeDXF, "  0" & vbCrLf & "EOF" & vbCrLf)
        SalvaLinkDXF(NomeDXF)
        ' The argument ALTRO.DXF is not used as the path. UltimoDXF comes from the link file,
        ' which is then deleted.
        ChiudendoDialoghi(Sub() EseguiComandoEstratti("ALTRO.DXF"))
        Assert.Equal(NomeDXF, UltimoDXF)
        Assert.False(File.Exists(CartellaJalraTro & "\LinkDXF.TXT"))
    End Sub
End Class
