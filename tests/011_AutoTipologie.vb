
''' <summary>
''' Drives the extract (EMP) forms end to end: a parcel is added with no extract on disk, a DXF
''' image is picked, and the main form's buttons build a booklet from a temporary EMP.
''' EstrattoEPregeo prepares the shared folders, the technicians file and the EMP. ChiudendoDialoghi
''' runs each click while answering the dialogs and forms that open, using the Risposte handlers
''' keyed by form name. The assertions then read globals such as ContinuaSiNo and the files the
''' click left behind.
''' </summary>
Public Class AutoTipologie011
    ''' <summary>
    ''' The four points form a 20 by 20 square closed by the 7 line (1-2-3-4-1). That matches the
    ''' area 400 in the PARTICELLA line and the 000000400 expected in the booklet.
    ''' </summary>
    Private Const Estratto As String = "0|15032024|PUB|H501|12|345|RM|0|" & vbCrLf &
        "8|1|4640000.00|2300000.00|%|" & vbCrLf & "8|2|4640020.00|2300000.00|%|" & vbCrLf &
        "8|3|4640020.00|2300020.00|%|" & vbCrLf & "8|4|4640000.00|2300020.00|%|" & vbCrLf &
        "7|5|1|2|3|4|1|%|" & vbCrLf &
        "6|PARTICELLA|345|01|SEMINATIVO|400|400|1|1||" & vbCrLf &
        "6|INQUADRAMENTO|4640010|2300010|2000|0|0|0|" & vbCrLf

    Private Shared Function Cartella() As String
        ' Also sets the global CartellaEstratti; the trailing slash lets callers append a bare
        ' file name.
        CartellaEstratti = NuovaCasa() & "/ESTRATTI/"
        Directory.CreateDirectory(CartellaEstratti)
        Return CartellaEstratti
    End Function

    <Fact>
    Sub ConfermaSenzaEstrattoCreaEstrattoAutoallestito()
        Dim Estratti = Cartella()
        CaricaComuni()
        Dim F As New AggiungiParticella
        ' The code is typed in lower case, yet the files looked for below are named H501_12_345,
        ' so the form must upper-case it.
        F.TextBox1.Text = "h501" : F.TextBox2.Text = "12" : F.TextBox3.Text = "345"
        ChiudendoDialoghi(Sub() Chiama(F, "Button1_Click"))
        LibrettoSplit.Estratto = File.ReadAllText(Estratti & "H501_12_345.EMP")
        EsplodiEstratto()
        Assert.True(File.Exists(Estratti & "H501_12_345.PNG"))
        Assert.Equal("AUTOALLESTITO|H501|12|RM|ROMA", String.Join("|", LibrettoSplit.EstrattoData, LibrettoSplit.EstrattoComune, LibrettoSplit.EstrattoFoglio, LibrettoSplit.EstrattoProvincia, LibrettoSplit.EstrattoComuneEsteso))
        Assert.StartsWith("6|PARTICELLA|345|", LibrettoSplit.EstrattoPARTICELLA)
    End Sub

    <Fact>
    Sub PiuImmaginiNelDXFLaSceltaVaInNomePNGdaDXF()
        Dim F As New OK_AutoTipologie6.Form7
        F.ListBox1.Items.AddRange({"A.PNG", "B.PNG"})
        F.ListBox1.SelectedIndex = 1
        ChiudendoDialoghi(Sub() Chiama(F, "Button1_Click"))
        Assert.Equal("B.PNG", NomePNGdaDXF)
    End Sub

    Private Shared Function EstrattoEPregeo() As String
        CreaCartellaJalraTro()
        PercorsoWindows = CartellaJalraTro
        File.WriteAllText(PercorsoWindows & "/pregeo.ini", "")
        CaricaComuni()
        CartellaEstratti = CartellaJalraTro & "/ESTRATTI/"
        Directory.CreateDirectory(CartellaEstratti)
        ' A fresh GUID name keeps each run's EMP, and the DAT later written beside it, apart from
        ' other runs.
        Dim Emp = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".EMP")
        File.WriteAllText(Emp, Estratto)
        CreaImmagine1x1(Emp)
        File.WriteAllText(CartellaJalraTroRISORSE & "\TECNICI.TXT", "ROSSI MARIO|GEOMETRA|ROMA|RSSMRA70A01H501X|1234|RM|" & vbCrLf)
        ConfiguraIOPRE()
        Return Emp
    End Function

    Private Shared Sub TecnicoScelto(T As Form)
        ' Controls.Find with True searches nested containers, so ListBox2 is found wherever it
        ' sits; index 0 is the single technician written to TECNICI.TXT.
        CType(T.Controls.Find("ListBox2", True)(0), ListBox).SelectedIndex = 0
        Chiama(T, "ToolStripButton7_Click")
        T.Close()
    End Sub

    <Fact>
    Sub SenzaEnteUrbanoMappaliAvvisaEFerma()
        Dim Emp = EstrattoEPregeo()
        Dim Risposte As New Dictionary(Of String, Action(Of Form)) From {{"Tecnici", AddressOf TecnicoScelto}}
        Dim Visti = ChiudendoDialoghi(Sub() Chiama(OK_AutoTipologie6.My.MyProject.Forms.Form1, "Button12_Click"), DialogResult.Yes, {Emp}, Risposte)
        Assert.Contains(Visti, Function(V) V.Contains("Non sono state trovate Particelle valide"))
        Assert.Equal(-1, ContinuaSiNo)
    End Sub

    <Fact>
    Sub ConfermaTopograficaScriveIlLibretto()
        Dim Emp = EstrattoEPregeo()
        Dim Risposte As New Dictionary(Of String, Action(Of Form)) From {
            {"Tecnici", AddressOf TecnicoScelto},
            {"Mappali", Sub(M)
                            CType(M.Controls.Find("ListBox1", True)(0), ListBox).SetSelected(0, True)
                            Chiama(M, "ListBox1_Click")
                            CType(M.Controls.Find("ListBox3", True)(0), ListBox).SelectedIndex = 0
                            Chiama(M, "ListBox3_Click")
                            Chiama(M, "ToolStripButton1_Click")
                        End Sub},
            {"Form8", Sub(P)
                          P.Controls.Find("TextBox1", True)(0).Text = "321"
                          Chiama(P, "ToolStripButton1_Click")
                      End Sub}}
        Dim Visti = ChiudendoDialoghi(Sub() Chiama(OK_AutoTipologie6.My.MyProject.Forms.Form1, "Button6_Click"), DialogResult.Yes, {Emp}, Risposte)
        ' Entries without a '|' are the named forms answered from Risposte, so this checks they
        ' came in the order technician, parcels, then Form8.
        Assert.Equal({"Tecnici", "Mappali", "Form8"}, Visti.Where(Function(V) Not V.Contains("|")))
        Dim Libretto = File.ReadAllText(Path.ChangeExtension(Emp, "DAT"))
        ' The booklet is written both beside the EMP as .DAT and to provviso.txt, with the same
        ' text.
        Assert.Equal(Libretto, File.ReadAllText(CartellaJalraTro & "\provviso.txt"))
        Assert.Contains("|321|H501|12|345|ROSSI MARIO|GEOMETRA|ROMA|", Libretto)
        Assert.Contains("|CM|Libretto senza geometria di rilievo|", Libretto)
        Assert.Contains("6|O|345  |000|", Libretto)
        ' 000000400 is the square's area padded to nine digits.
        Assert.Contains("6|C|     |000|a |AAA  |000000400|SN|", Libretto)
        Assert.Contains("6|<FIS>RSSMRA70A01H501X|", Libretto)
    End Sub

    <Fact>
    Sub RelazioneClicSenzaRigaScelta()
        Dim R As New OK_AutoTipologie6.Relazione_Tecnica
        Chiama(R, "ListBox1_Click")
        Assert.Equal("", R.TextBox2.Text)
    End Sub

    <Fact>
    Sub SenzaTecnicoNonScriveIlLibretto()
        Dim Emp = EstrattoEPregeo()
        Dim Visti = ChiudendoDialoghi(Sub() Chiama(OK_AutoTipologie6.My.MyProject.Forms.Form1, "Button6_Click"), DialogResult.Yes, {Emp})
        Assert.Equal(-1, ContinuaSiNo)
        Assert.Contains(Visti, Function(V) V.StartsWith("Tecnici") Or V.Contains("TECNICI"))
        ' With no technician chosen the run stops, so no DAT appears next to the EMP.
        Assert.False(File.Exists(Path.ChangeExtension(Emp, "DAT")))
    End Sub
End Class
