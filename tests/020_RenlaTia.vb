' Part 020 RenlaTia: the jobs behind the licence check, called as the program joins them.
Public Class RenlaTia020
    ''' <summary>A fresh JalraTro folder, the default settings and an empty job in its own folder.</summary>
    Private Shared Function NuovoLavoro() As String
        ' Order matters here. NuovaCasa comes first so that loading settings, clearing the archive
        ' and sizing the extract all happen inside the fresh folder. Only then does CartellaLavoro
        ' point to LAVORI\1, which is created on disk because later saves and copies write into
        ' it. The tests that call this add only their own entities afterwards.
        NuovaCasa()
        RenlaTia.Carica.CaricaGeoTGC()
        RenlaTia.Comandi.AzzeraTutto()
        RenlaTia.Module1.RedimEstratto()
        Configura.CartellaLavoro = CartellaJalraTro & "\TempGeoCad\LAVORI\1"
        Directory.CreateDirectory(Configura.CartellaLavoro)
        Return Configura.CartellaLavoro
    End Function

    Private Shared Function Mostra(Of T As Form)(F As T) As T
        ' Show is non-modal and raises Load, so the form is initialised before the caller fills
        ' its boxes and clicks.
        F.Show()
        Return F
    End Function

    <Fact>
    Sub ScalaGraficaMoltiplicaLaScalaPerDistanzaRealeSuMisurata()
        ' No NuovoLavoro here: the test sets only the two values the form reads.
        RenlaTia.Module1.DistanzaMisurata = 10
        RenlaTia.Module1.ScalaImmagine = 1.5
        Dim F = Mostra(New RenlaTia.Form2())
        F.TextBox1.Text = "20"
        F.Button1.PerformClick()
        ' 1.5 x 20 / 10 = 3.0, stored both in ScalaImmagine and in EstrattoWegis.Scala.
        ' ContinuaSiNo 1 records the confirmation.
        Assert.Equal(3.0, RenlaTia.Module1.ScalaImmagine, 6)
        Assert.Equal(3.0, RenlaTia.ArchivioEntita.EstrattoWegis.Scala, 6)
        Assert.Equal(1, ContinuaSiNo)
    End Sub

    <Fact>
    Sub LibrettoDaDisegnoMiraDaStrumentoAPrisma()
        NuovoLavoro()
        RenlaTia.ArchivioEntita.AggiungiPunto("100", 1000, 2000, 10, "", "0")
        RenlaTia.ArchivioEntita.AggiungiPunto("101", 1000, 2030, 12, "", "0")
        RenlaTia.ArchivioEntita.Punto(0).HS = 1.5 : RenlaTia.ArchivioEntita.Punto(1).HP = 1.8
        Dim L = Mostra(RenlaTia.My.MyProject.Forms.LibrettoDaDisegno)
        ' The sight rises from 11.50 to 13.80 over 30 m, so the slope distance is 30.088.
        Assert.Contains("|30.088|1.800|", CStr(L.ListBox3.Items(1)))
        ' Disposing the default instance makes My.Forms create a new one on next use, so no other
        ' test sees this form's lists.
        L.Dispose()
    End Sub

    <Fact>
    Sub OgniContornoSetteDaISuoiSoliSegmenti()
        NuovoLavoro()
        RenlaTia.ArchivioEntita.AggiungiSette("1,2,", "FABBRICATO", "RC", "", "", "")
        RenlaTia.ArchivioEntita.AggiungiSette("2,3,", "STRADA", "RC", "", "", "")
        ' The two contours share point 2, yet regeneration gives each its own entries.
        RenlaTia.Rigenerazione.RigeneraTutto()
        ' Rigenera may be longer than RigeneraTot, so only the used entries are read. The Entita 7
        ' entries point at contours 0 and 1 in order.
        Assert.Equal({0L, 1L}, RenlaTia.ArchivioEntita.Rigenera.Take(CInt(RenlaTia.ArchivioEntita.RigeneraTot)).Where(Function(R) R.Entita = 7).Select(Function(R) R.IndiceEntita))
    End Sub

    ''' <summary>A lower-case folder of the test's own, as a user picks it in a file dialog.</summary>
    Private Shared Function Cartella() As String
        ' Guid format "N" gives 32 lower-case hex digits with no dashes, so the name is unique and
        ' all lower case.
        Dim C = Path.Combine(Path.GetTempPath(), "prova-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(C)
        Return C
    End Function

    <Fact>
    Sub ImportaCSVPENQDESalvaERiapreIlLavoroTGC()
        NuovoLavoro()
        Dim Csv = Path.Combine(Cartella(), "punti.csv")
        File.WriteAllText(Csv, "1,1000.5,2000,10,PICCHETTO" & vbCrLf & "2,1050,2000,10.5,SPIGOLO" & vbCrLf)
        Dim Risposte As New Dictionary(Of String, Action(Of Form)) From {{"CSV", Sub(F)
                                                                                    Dim C = CType(F, RenlaTia.CSV)
                                                                                    ' The CSV form is answered with CheckBox1 cleared
                                                                                    ' before confirming. With that setting the first
                                                                                    ' coordinate column becomes X1 and the second Y1, as
                                                                                    ' the asserts show.
                                                                                    C.CheckBox1.Checked = False
                                                                                    C.ToolStripButton1.PerformClick()
                                                                                End Sub}}
        ChiudendoDialoghi(Sub() RenlaTia.Module1.ApriEstrattoCSV(), File:={Csv}, Risposte:=Risposte)
        Assert.Equal(2, RenlaTia.ArchivioEntita.PuntoTot)
        Assert.Equal(1000.5, RenlaTia.ArchivioEntita.Punto(0).X1, 6)
        Assert.Equal(2000.0, RenlaTia.ArchivioEntita.Punto(0).Y1, 6)

        Dim Tgc = Path.ChangeExtension(Csv, "TGC")
        ' An empty NomeLavoro makes Salvatutto ask for a name, and the dialog is answered with
        ' Tgc. The save then records that path in NomeLavoro.
        RenlaTia.Module1.NomeLavoro = ""
        ChiudendoDialoghi(Sub() RenlaTia.undo.Salvatutto(), File:={Tgc})
        Assert.Equal(Tgc, RenlaTia.Module1.NomeLavoro)
        Assert.True(File.Exists(Tgc))
        RenlaTia.Comandi.AzzeraTutto()
        Assert.Equal(0, RenlaTia.ArchivioEntita.PuntoTot)
        ' Round trip: the archive is emptied, then the job whose name was recorded in
        ' UltimoLavoro.TXT is reloaded, and the points with their descriptions come back.
        RenlaTia.Module1.NomeLavoro = File.ReadAllText(CartellaJalraTro & "\RenlaTia\UltimoLavoro.TXT")
        RenlaTia.Carica.CaricaDisegno()
        Assert.Equal(2, RenlaTia.ArchivioEntita.PuntoTot)
        Assert.Equal("SPIGOLO", RenlaTia.ArchivioEntita.Punto(1).Descrizione)
    End Sub

    <Fact>
    Sub PuntiNotiNEQERelativoAggiungonoPuntiConNomiSeguenti()
        NuovoLavoro()
        Configura.NuovoNomePunto = "100"
        Configura.Incrementa = 1
        Dim N = Mostra(New RenlaTia.PuntoNotoNEQ())
        ' TextBox1 is north and TextBox2 is east: 2000 and 1000 give X1 1000, Y1 2000, Z1 5.
        N.TextBox1.Text = "2000" : N.TextBox2.Text = "1000" : N.TextBox3.Text = "5"
        N.Button1.PerformClick()
        ' The relative form adds its offsets to PrimoPunto, so it is set to the point just made.
        PrimoPuntoX = 1000 : PrimoPuntoY = 2000 : PrimoPuntoZ = 5
        Dim R = Mostra(New RenlaTia.PuntoNotoRel())
        ' The offsets 10, -4 and 1 go to Y, X and Z: (1000, 2000, 5) becomes (996, 2010, 6), named
        ' 101 by Incrementa 1.
        R.TextBox1.Text = "10" : R.TextBox2.Text = "-4" : R.TextBox3.Text = "1"
        R.Button1.PerformClick()
        Dim P = RenlaTia.ArchivioEntita.Punto
        Assert.Equal(2, RenlaTia.ArchivioEntita.PuntoTot)
        Assert.Equal({"100", "101"}, {P(0).Nome, P(1).Nome})
        Assert.Equal({1000.0, 2000.0, 5.0}, {P(0).X1, P(0).Y1, P(0).Z1})
        Assert.Equal({996.0, 2010.0, 6.0}, {P(1).X1, P(1).Y1, P(1).Z1})
    End Sub

    <Fact>
    Sub LineaPiuVicinaSelezionataEdEliminataSeNonBloccata()
        NuovoLavoro()
        RenlaTia.ArchivioEntita.AggiungiLinea(0, 0, 0, 10, 0, 0, "", "Red", 0, 1)
        RenlaTia.ArchivioEntita.AggiungiLinea(0, 5, 0, 10, 5, 0, "", "Red", 0, 1)
        RenlaTia.Rigenerazione.RigeneraTutto()
        Configura.Intorno = 4
        PrimoPuntoX = 5 : PrimoPuntoY = 4
        RenlaTia.ArchivioEntita.Comando_Disegno = RenlaTia.ArchivioEntita.Linea_Seleziona
        RenlaTia.IlPiuvicinoTutto.CalcolaDisDaRetta()
        Assert.Equal({0, 1}, {RenlaTia.ArchivioEntita.Linea(0).Selezionato, RenlaTia.ArchivioEntita.Linea(1).Selezionato})
        RenlaTia.ArchivioEntita.Linea(1).Bloccato = 1
        RenlaTia.ArchivioEntita.Comando_Disegno = RenlaTia.ArchivioEntita.Linea_Elimina
        RenlaTia.IlPiuvicinoTutto.CalcolaDisDaRetta()
        Assert.Equal(0, RenlaTia.ArchivioEntita.Linea(1).Eliminato)
        PrimoPuntoY = 1
        RenlaTia.IlPiuvicinoTutto.CalcolaDisDaRetta()
        Assert.Equal(-1, RenlaTia.ArchivioEntita.Linea(0).Eliminato)
        ' Past the second end the distance is to that end.
        RenlaTia.Calcolo.DistDaRetta(0, 0, 10, 0, 12, 1)
        ' From (12, 1) past the end (10, 0): sqrt(2^2 + 1^2) = sqrt 5.
        Assert.Equal(Math.Sqrt(5), Configura.DisDaLinea, 6)
    End Sub

    <Fact>
    Sub BilateraConUnaDistanzaOltreLeAltreDueAvvisaENonAggiungePunti()
        NuovoLavoro()
        PrimoPuntoX = 0 : PrimoPuntoY = 0 : PrimoPuntoZ = 0 : SecondoPuntoX = 0 : SecondoPuntoY = 10 : SecondoPuntoZ = 0
        ' The base is 10 long, and 20 > 10 + 5, so no triangle exists: a message and no point.
        Configura.Distanza1 = 20 : Configura.Distanza2 = 5
        Dim Dialoghi = ChiudendoDialoghi(Sub() RenlaTia.Calcolo.PuntoBilatera())
        Assert.Contains(Dialoghi, Function(D) D.Contains("Calcolo impossibile!"))
        Assert.Equal(0, RenlaTia.ArchivioEntita.PuntoTot)
    End Sub

    <Fact>
    Sub GrigliaSenzaPassoAvvisaELasciaIlPrimoPunto()
        NuovoLavoro()
        RenlaTia.ArchivioEntita.Comando_Disegno = RenlaTia.ArchivioEntita.Serie_Griglia
        ' A grid step of 0 stops at a message and leaves PrimoPunto at (5, 7).
        PrimoPuntoX = 5 : PrimoPuntoY = 7 : Configura.Distanza1 = 0
        Dim Dialoghi = ChiudendoDialoghi(Sub() Call New RenlaTia.PuntoSquadro().ConfermaEsegui())
        Assert.Contains(Dialoghi, Function(D) D.Contains("Inserire la Distanza!"))
        Assert.Equal({5.0, 7.0}, {PrimoPuntoX, PrimoPuntoY})
    End Sub

    <Fact>
    Sub LayerNonSiRinominaColNomeDiUnAltro()
        NuovoLavoro()
        Dim L = Mostra(RenlaTia.My.MyProject.Forms.Layers)
        ' The layer added last by ToolStripButton4 supplies the name used to rename row 0.
        Clic(L.ToolStripButton4)
        Dim Nuovo = RenlaTia.ArchivioEntita.Layer(RenlaTia.ArchivioEntita.LayerTot - 1).Nome
        L.DataGridView1.ClearSelection()
        L.DataGridView1.Rows(0).Cells(0).Selected = True
        ' The runtime's InputBox is a plain Form.
        Dim Rinomina As New Dictionary(Of String, Action(Of Form)) From {{"Form", Sub(F)
                                                                                    Controlli(F).OfType(Of TextBox).First().Text = Nuovo
                                                                                    Controlli(F).OfType(Of Button).First(Function(B) B.Text = "OK").PerformClick()
                                                                                End Sub}}
        Dim Dialoghi = ChiudendoDialoghi(Sub() Clic(L.NomeLayerToolStripMenuItem), Risposte:=Rinomina)
        ' Renaming to a name already in use is refused with a message naming it.
        Assert.Contains(Dialoghi, Function(D) D.Contains("Nome esistente : " & Nuovo))
        L.Close()
    End Sub

    <Fact>
    Sub ContornoConfermatoDiventaPolilineaOSette()
        NuovoLavoro()
        RenlaTia.ArchivioEntita.AggiungiContorno("1", 0, 0, 0, "")
        RenlaTia.ArchivioEntita.AggiungiContorno("2", 10, 0, 0, "")
        RenlaTia.ArchivioEntita.AggiungiContorno("3", 10, 5, 0, "")
        RenlaTia.ArchivioEntita.Comando_Disegno = RenlaTia.ArchivioEntita.Disegna_Polilinea
        Dim M = Mostra(RenlaTia.My.MyProject.Forms.MostraContorno)
        ' Triangle (0,0), (10,0), (10,5): 10 x 5 / 2 = 25. The area row follows the three vertex
        ' rows.
        Assert.Equal("Area = 25.000", M.ListBox1.Items(3))
        M.Button1.PerformClick()
        Assert.Equal(1, RenlaTia.ArchivioEntita.PolilineaTot)
        ' A polyline stores one x=y pair per vertex, each closed by a comma.
        Assert.Equal("0=0,10=0,10=5,", RenlaTia.ArchivioEntita.Polilinea(0).SETTE)
        ' The seven-type contour is built from two new points, and SETTE then lists their names
        ' rather than coordinates.
        RenlaTia.ArchivioEntita.AggiungiContorno("1", 0, 0, 0, "")
        RenlaTia.ArchivioEntita.AggiungiContorno("2", 10, 0, 0, "")
        RenlaTia.ArchivioEntita.Comando_Disegno = RenlaTia.ArchivioEntita.Contorno7
        M = Mostra(RenlaTia.My.MyProject.Forms.MostraContorno)
        M.TextBox1.Text = "FABBRICATO"
        M.Button1.PerformClick()
        Assert.Equal("1,2,", RenlaTia.ArchivioEntita.ContornoSette(RenlaTia.ArchivioEntita.SetteTot - 1).SETTE)
        Assert.Equal("FABBRICATO", RenlaTia.ArchivioEntita.ContornoSette(RenlaTia.ArchivioEntita.SetteTot - 1).Descrizione)
    End Sub
    <Fact>
    Sub EntitaPiuVicinaDiOgniTipoSelezionata()
        NuovoLavoro()
        RenlaTia.ArchivioEntita.AggiungiPunto("7", 3, 3, 0, "", "0")
        RenlaTia.ArchivioEntita.AggiungiLinea(0, 0, 0, 10, 0, 0, "", "Red", 0, 1)
        RenlaTia.Rigenerazione.RigeneraTutto()
        Configura.Intorno = 4
        ' At (6, 0.5) the line is 0.5 away and point (3,3) about 3.9, so the line wins, giving
        ' Entita 2.
        PrimoPuntoX = 6 : PrimoPuntoY = 0.5
        RenlaTia.IlPiuvicinoTutto.CalcolaDisDaTutto()
        Assert.Equal(2, Configura.Entita)
        Assert.Equal(1, RenlaTia.ArchivioEntita.Linea(0).Selezionato)
        PrimoPuntoX = 3.5 : PrimoPuntoY = 2.5
        RenlaTia.IlPiuvicinoTutto.CalcolaDisDaTutto()
        Assert.Equal(1, Configura.Entita)
        Assert.Equal(1, RenlaTia.ArchivioEntita.Punto(0).Selezionato)
    End Sub

    <Fact>
    Sub MappeInDXFFannoUnaPolilineaPerLWPOLYLINEDeiLayerCatastali()
        NuovoLavoro()
        Dim Dxf = Path.Combine(Path.GetDirectoryName(CartellaJalraTro), "MAPPA.DXF")
        ' Two LWPOLYLINEs: one on layer RC and one on ALTRO. Only the RC one becomes a polyline,
        ' with its codes 10 and 20 written as x=y pairs to two decimals.
        File.WriteAllText(Dxf, String.Join(vbCrLf, {"0", "SECTION", "2", "HEADER", "9", "$ACADVER", "1", "AC1015", "0", "ENDSEC",
            "0", "SECTION", "2", "ENTITIES", "0", "LWPOLYLINE", "8", "RC", "10", "1010", "20", "2010", "10", "1040", "20", "2010", "10", "1040", "20", "2030",
            "0", "LWPOLYLINE", "8", "ALTRO", "10", "0", "20", "0", "10", "5", "20", "5", "0", "ENDSEC", "0", "EOF", ""}))
        ' PolilineedaDaDX reads the file named in FileRemoto.
        FileRemoto = Dxf
        RenlaTia.My.MyProject.Forms.DXFIN.PolilineedaDaDX()
        Assert.Equal(1, RenlaTia.ArchivioEntita.PolilineaTot)
        Assert.Equal("1010.00=2010.00,1040.00=2010.00,1040.00=2030.00,", RenlaTia.ArchivioEntita.Polilinea(0).SETTE)
    End Sub

    <Fact>
    Sub EstrattoEMPPNGSceltoNelDialogoVaNelLavoro()
        Dim Lavoro = NuovoLavoro()
        Dim Emp = Path.Combine(Cartella(), "estratto.EMP")
        ' Record 8 fields are name, Y, X, so 8|1|2000|1000| is a point at X 1000, Y 2000.
        File.WriteAllText(Emp, "0|F123|0|0|0|0|0|0|0|0|" & vbCrLf & "8|1|2000|1000|" & vbCrLf & "8|2|2010|1000|" & vbCrLf & "6|INQUADRAMENTO|0|0|1|0|0|0|" & vbCrLf)
        Using B As New Bitmap(4, 4)
            B.Save(Path.ChangeExtension(Emp, "PNG"))
        End Using
        ' An EMP chosen in the dialog is kept verbatim in Module1.EMP, and the PNG of the same
        ' name is copied into the job as ESTRATTO.PNG.
        ChiudendoDialoghi(Sub() RenlaTia.Module1.ApriEstratto(), File:={Emp})
        Assert.Equal(File.ReadAllText(Emp), RenlaTia.Module1.EMP)
        Assert.True(File.Exists(Lavoro & "\ESTRATTO.PNG"))
        ' Every point of the extract is drawn locked.
        RenlaTia.Carica.CaricaEstrattoOriginale()
        ' Both switches must be on for the extract's points to reach Rigenera on layer
        ' PUNTIESTRATTO.
        Configura.EstrattoSiNo = 1 : Configura.PuntiEstrattoSiNo = 1
        RenlaTia.Rigenerazione.RigeneraTutto()
        Dim Punti = RenlaTia.ArchivioEntita.Rigenera.Take(RenlaTia.ArchivioEntita.RigeneraTot).Where(Function(R) R.NomeLayer = "PUNTIESTRATTO").ToList()
        Assert.Equal(2, Punti.Count)
        Assert.All(Punti, Sub(R) Assert.Equal(1, R.Bloccato))
        ' A filing PDF chosen in the same dialog gives its booklet.
        DrivePregeoProg = "c:"
        Dim Pdf = Path.Combine(Cartella(), "pratica.PDF")
        ' Only the text between [TAG1000] and [/TAG1000] is kept, with CRLF appended.
        File.WriteAllText(Pdf, "%PDF-1.4 [TAG1000]|0|PRATICA|[/TAG1000]")
        ChiudendoDialoghi(Sub() RenlaTia.Module1.ApriEstratto(), File:={Pdf})
        Assert.Equal("0|PRATICA|" & vbCrLf, LibrettoSplit.Libretto)
    End Sub

    <Fact>
    Sub LibrettoDATSceltoNelDialogoDaIPuntiDellaProposta()
        NuovoLavoro()
        Dim Dat = Path.Combine(Cartella(), "libretto.DAT")
        ' Only the 8 record becomes a point: name 101, Y 2000, X 1000.
        File.WriteAllText(Dat, "0|LIBRETTO|" & vbCrLf & "6|ESTRATTO DI MAPPA|" & vbCrLf & "6|ESTRATTO DI MAPPA AGGIORNATO|" & vbCrLf & "8|101|2000|1000|" & vbCrLf)
        ChiudendoDialoghi(Sub() RenlaTia.Importa.CaricaDaLibrettoDat(), File:={Dat})
        Assert.Equal(1, RenlaTia.ArchivioEntita.PuntoTot)
        Assert.Equal({"101", "1000", "2000"}, {RenlaTia.ArchivioEntita.Punto(0).Nome, CStr(RenlaTia.ArchivioEntita.Punto(0).X1), CStr(RenlaTia.ArchivioEntita.Punto(0).Y1)})
    End Sub

    <Fact>
    Sub DXFSceltoNelDialogoDaLeLineeDeiLayerScelti()
        NuovoLavoro()
        Dim Dxf = Path.Combine(Cartella(), "rilievo.DXF")
        File.WriteAllText(Dxf, String.Join(vbCrLf, {"0", "SECTION", "2", "ENTITIES", "0", "LINE", "8", "MURI", "10", "0", "20", "0", "11", "10", "21", "5",
            "0", "LINE", "8", "ALTRO", "10", "1", "20", "1", "11", "2", "21", "2", "0", "ENDSEC", "0", "EOF", ""}))
        ' The layer dialog is answered by adding MURI to ListBox2, so the ALTRO line is skipped.
        Dim Risposte As New Dictionary(Of String, Action(Of Form)) From {{"DXFIN", Sub(F)
                                                                                      Dim D = CType(F, RenlaTia.DXFIN)
                                                                                      D.ListBox2.Items.Add("MURI")
                                                                                      D.ToolStripButton1.PerformClick()
                                                                                  End Sub}}
        ChiudendoDialoghi(Sub() RenlaTia.Carica.CaricaDXF(), File:={Dxf}, Risposte:=Risposte)
        Assert.Equal(1, RenlaTia.ArchivioEntita.LineaTot)
        ' The end point comes from codes 11 and 21.
        Assert.Equal({10.0, 5.0}, {RenlaTia.ArchivioEntita.Linea(0).X2, RenlaTia.ArchivioEntita.Linea(0).Y2})
    End Sub
    <Fact>
    Sub AreaDiUnContornoConcavo()
        NuovoLavoro()
        RenlaTia.ArchivioEntita.Comando_Disegno = RenlaTia.ArchivioEntita.Info_Area
        ' The Info_Area command is set and run before the vertices are added.
        RenlaTia.Comandi.EseguiComando()
        ' An L of 20 x 10 plus 10 x 20 (400 m2), begun at its inner corner: the running sum changes sign.
        Dim Vertici = {1020, 2010, 1010, 2010, 1010, 2030, 1000, 2030, 1000, 2000, 1020, 2000}
        For I = 0 To 10 Step 2
            RenlaTia.ArchivioEntita.AggiungiContorno(CStr(I \ 2 + 1), Vertici(I), Vertici(I + 1), 0, "")
        Next
        Dim M = Mostra(RenlaTia.My.MyProject.Forms.MostraContorno)
        ' The area row follows the six vertex rows.
        Assert.Equal("Area = 400.000", M.ListBox1.Items(6))
        M.Button1.PerformClick()
        ' A polyline drawn far from that area is still caught by a window around it alone.
        RenlaTia.ArchivioEntita.AggiungiPolilinea("0=0,10=0,10=5,")
        RenlaTia.Rigenerazione.RigeneraTutto()
        ' The window (-1,-1) to (11,6) encloses every vertex of the polyline (0,0), (10,0),
        ' (10,5).
        PrimoPuntoX = -1 : PrimoPuntoY = -1 : SecondoPuntoX = 11 : SecondoPuntoY = 6
        RenlaTia.ConfiguraGrafica.SelezionaFinestra()
        Assert.Equal(1, RenlaTia.ArchivioEntita.Polilinea(0).Selezionato)
    End Sub
    <Fact>
    Sub AnnullaRiportaIlPuntoEliminato()
        NuovoLavoro()
        RenlaTia.ArchivioEntita.AggiungiPunto("1", 1000, 2000, 10, "", "0")
        RenlaTia.ArchivioEntita.AggiungiPunto("2", 1040, 2000, 10.5, "", "0")
        ' The state is saved before and after the deletion, and ToolStripButton8_Click_1 returns
        ' to the earlier one.
        RenlaTia.undo.DP_SALVAUNDO()
        RenlaTia.ArchivioEntita.Comando_Disegno = RenlaTia.ArchivioEntita.Elimina_Punto
        Dim Elimina = Mostra(RenlaTia.My.MyProject.Forms.Input_Punto)
        Elimina.TextBox1.Text = "2"
        Elimina.Button1.PerformClick()
        Assert.Equal(-1, RenlaTia.ArchivioEntita.Punto(1).Eliminato)
        RenlaTia.undo.DP_SALVAUNDO()
        Chiama(RenlaTia.My.MyProject.Forms.Form1, "ToolStripButton8_Click_1")
        Assert.Equal(2, RenlaTia.ArchivioEntita.PuntoTot)
        ' Point 2 is back with Eliminato 0, and PuntoTot shows no duplicate.
        Assert.Equal({"2", "0"}, {RenlaTia.ArchivioEntita.Punto(1).Nome, CStr(RenlaTia.ArchivioEntita.Punto(1).Eliminato)})
    End Sub

    <Fact>
    Sub CARPODaLaPendenzaInDiscesaEVersoSud()
        ' Falling 1 m over 40 m east, then 0.5 m over 32 m due south: no value of the first call may stay.
        RenlaTia.Calcolo.CARPO(1000, 2000, 11, 1040, 2000, 10)
        Assert.Equal(-0.025, Configura.Pendenza)
        RenlaTia.Calcolo.CARPO(1000, 2032, 10.5, 1000, 2000, 10)
        ' 32 m south: AZCent 200 is half a turn in grads. -0.5 / 32 = -0.015625, and sqrt(32^2 +
        ' 0.5^2) = 32.0039, which rounds to 32.004.
        Assert.Equal({32.0, 200.0, -0.015625, -0.5, 32.004}, {Configura.D, Configura.AZCent, Configura.Pendenza, Configura.Dislivello, Math.Round(Configura.DistanzaInclinata, 3)})
    End Sub

    <Fact>
    Sub AssociaFileTGCMostraPuntiELineeDelLavoroScelto()
        Dim Altro = Cartella()
        ' A TGC file is the zip of these text files. Each holds one entity per comma-separated
        ' line.
        File.WriteAllText(Path.Combine(Altro, "PUNTI.TXT"), "7,100,200,0,SPIGOLO,1.5,2,0,0,0,Calibri,10,Red,0,0,8,Green,8,Black,0,0,Red,0,0,0," & vbCrLf)
        File.WriteAllText(Path.Combine(Altro, "LINEE.TXT"), "100,200,0,150,200,0,,0,0,0,Red,0,1,,0," & vbCrLf)
        Dim Tgc = Path.Combine(Cartella(), "vicino.TGC")
        ZipFile.CreateFromDirectory(Altro, Tgc)
        NuovoLavoro()
        RenlaTia.ArchivioEntita.AggiungiPunto("1", 90, 190, 0, "", "0")
        ' Associating a TGC leaves the job's own single point alone and only adds Rigenera
        ' entries: Entita 10 for its points and 20 for its lines.
        ChiudendoDialoghi(Sub() Clic(RenlaTia.My.MyProject.Forms.Form1.AssociaToolStripMenuItem), File:={Tgc})
        Assert.Equal(1, RenlaTia.ArchivioEntita.PuntoTot)
        Dim Associati = RenlaTia.ArchivioEntita.Rigenera.Take(CInt(RenlaTia.ArchivioEntita.RigeneraTot)).Where(Function(R) R.Entita = 10 Or R.Entita = 20).ToList()
        Assert.Equal({10, 20}, Associati.Select(Function(R) R.Entita))
        Assert.Equal({"7", "SPIGOLO", "100", "200"}, {Associati(0).Nome, Associati(0).Descrizione, CStr(Associati(0).X1), CStr(Associati(0).Y1)})
        Assert.Equal({150.0, 200.0}, {Associati(1).X2, Associati(1).Y2})
    End Sub

    <Fact>
    Sub SquadroOffreIlNomeSeguente()
        NuovoLavoro()
        Configura.NuovoNomePunto = "500" : Configura.Incrementa = 1
        ' The base runs from (0,0,10) to (0,10,12). Four along it and three to the right gives
        ' (3,4), with Z 10 + 2 x 4 / 10 = 10.8.
        PrimoPuntoX = 0 : PrimoPuntoY = 0 : PrimoPuntoZ = 10 : SecondoPuntoX = 0 : SecondoPuntoY = 10 : SecondoPuntoZ = 12
        Configura.Distanza1 = 4 : Configura.Distanza2 = 3
        RenlaTia.Calcolo.CalcolaPuntoSquadro()
        ' The point takes the name 500, and NuovoNomePunto moves on to 501.
        Assert.Equal({"500", "3", "4", "10.8", "501"}, {RenlaTia.ArchivioEntita.Punto(0).Nome, CStr(RenlaTia.ArchivioEntita.Punto(0).X1), CStr(RenlaTia.ArchivioEntita.Punto(0).Y1), CStr(Math.Round(RenlaTia.ArchivioEntita.Punto(0).Z1, 3)), Configura.NuovoNomePunto})
    End Sub

    <Fact>
    Sub PuntiInquadramentoScrivonoUnRecordPerPuntoConGliStessiCampi()
        NuovoLavoro()
        RenlaTia.ArchivioEntita.AggiungiPunto("1", 1000, 2000, 10, "SPIGOLO", "0")
        RenlaTia.ArchivioEntita.AggiungiPunto("2", 1040, 2000, 11, "PALO", "0")
        RenlaTia.Rigenerazione.RigeneraTutto()
        Configura.Intorno = 4
        RenlaTia.ArchivioEntita.Comando_Disegno = RenlaTia.ArchivioEntita.Punti_Inquadramento
        RenlaTia.ArchivioEntita.PrimoPunto = 0
        ' With Scala 1 and the view centred on point 1, clicks at pixel x 0 and 40 fall on the two
        ' points 40 m apart.
        RenlaTia.Module1.CentroX = 1000 : RenlaTia.Module1.CentroY = 2000 : RenlaTia.Module1.Scala = 1
        Dim F = RenlaTia.My.MyProject.Forms.Form1
        For Each X In {0, 40}
            F.GetType().GetMethod("PictureBox1_MouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F, {F.PictureBox1, New MouseEventArgs(MouseButtons.Left, 1, X, 0, 0)})
        Next
        ' Each click writes one record with the same fields: name, X, Y, Z, three zeros,
        ' description and a final zero.
        Assert.Equal({"1|1000|2000|10|0|0|0|SPIGOLO|0|", "2|1040|2000|11|0|0|0|PALO|0|"}, File.ReadAllLines(CartellaJalraTro & "\TEMP\Inquadramento.TXT"))
    End Sub

    <Fact>
    Sub ConfermaDiNomePuntoLasciaAttivaLaFinestraSotto()
        NuovoLavoro()
        ' A plain form shown beneath the modal one must still be enabled after the dialog closes.
        Dim Sotto = Mostra(New Form())
        Dim Conferma As New Dictionary(Of String, Action(Of Form)) From {{"NomePunto", Sub(F) Clic(CType(F, RenlaTia.NomePunto).Button1)}}
        ChiudendoDialoghi(Sub() RenlaTia.My.MyProject.Forms.NomePunto.ShowDialog(), Risposte:=Conferma)
        Assert.Equal(1, ContinuaSiNo)
        Assert.True(Sotto.Enabled)
        Sotto.Dispose()
    End Sub

    <Fact>
    Sub FontAssegnatoColClicDopoUnMovimentoDelPuntatore()
        NuovoLavoro()
        RenlaTia.ArchivioEntita.AggiungiPunto("2", 1040, 2000, 10.5, "", "0")
        RenlaTia.ArchivioEntita.AggiungiLinea(1000, 2000, 10, 1040, 2000, 10.5, "", "Red", 0, 1)
        RenlaTia.Rigenerazione.RigeneraTutto()
        Configura.FontDefault = "Arial" : Configura.Intorno = 4
        RenlaTia.ArchivioEntita.Comando_Disegno = RenlaTia.ArchivioEntita.Assegna_Font_Singolo
        ' The view is centred on point 2, which sits at the end of the line. The click at pixel 0
        ' gives it FontDefault.
        RenlaTia.ArchivioEntita.PrimoPunto = 0 : ContinuaSiNo = -1
        RenlaTia.Module1.CentroX = 1040 : RenlaTia.Module1.CentroY = 2000 : RenlaTia.Module1.Scala = 1
        Dim F = RenlaTia.My.MyProject.Forms.Form1
        F.GetType().GetMethod("PictureBox1_MouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F, {F.PictureBox1, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
        Assert.Equal("Arial", RenlaTia.ArchivioEntita.Punto(0).Font)
    End Sub

    <Fact>
    Sub ImportaCSVConACapoLFESenzaACapoFinaleCaricaOgniPunto()
        NuovoLavoro()
        Dim Csv = Path.Combine(Cartella(), "punti.csv")
        ' LF line endings, no final newline and an accented description: both rows must still
        ' load.
        File.WriteAllText(Csv, "1,1000,2000,10,PICCHETTO" & vbLf & "2,1050,2000,10.5,SPIGOLÒ")
        Dim Salva As Boolean
        Dim Risposte As New Dictionary(Of String, Action(Of Form)) From {{"CSV", Sub(F)
                                                                                    ' The handler records whether ToolStripButton8 is
                                                                                    ' enabled and clicks it only then. The same handler
                                                                                    ' is reused below for a booklet.
                                                                                    Salva = CType(F, RenlaTia.CSV).ToolStripButton8.Enabled
                                                                                    If Salva Then CType(F, RenlaTia.CSV).ToolStripButton8.PerformClick()
                                                                                    CType(F, RenlaTia.CSV).CheckBox1.Checked = False
                                                                                    CType(F, RenlaTia.CSV).ToolStripButton1.PerformClick()
                                                                                End Sub}}
        ChiudendoDialoghi(Sub() RenlaTia.Module1.ApriEstrattoCSV(), File:={Csv}, Risposte:=Risposte)
        Assert.Equal(2, RenlaTia.ArchivioEntita.PuntoTot)
        Assert.Equal({"1", "2", "SPIGOLÒ"}, {RenlaTia.ArchivioEntita.Punto(0).Nome, RenlaTia.ArchivioEntita.Punto(1).Nome, RenlaTia.ArchivioEntita.Punto(1).Descrizione})
        ' Salva keeps the accents; a booklet, whose rows the list strips, is not saved over.
        Assert.Contains("SPIGOLÒ", File.ReadAllText(Csv))
        Dim Dat = Path.ChangeExtension(Csv, "DAT")
        ' A DAT opened through the same routine leaves ToolStripButton8 disabled, so Salva ends
        ' False.
        File.WriteAllText(Dat, "0|LIBRETTO|" & vbCrLf & "8|101|2000|1000|" & vbCrLf)
        ChiudendoDialoghi(Sub() RenlaTia.Module1.ApriEstrattoCSV(), File:={Dat}, Risposte:=Risposte)
        Assert.False(Salva)
    End Sub

    <Fact>
    Sub ElencoPuntiSalvatoTieneLayerEPuntoPlanimetrico()
        NuovoLavoro()
        RenlaTia.ArchivioEntita.AggiungiPunto("1", 1000, 2000, 10, "SPIGOLO", "MURI")
        RenlaTia.ArchivioEntita.Punto(0).Layer = 3
        RenlaTia.ArchivioEntita.Comando_Disegno = RenlaTia.ArchivioEntita.Info_ElencoPunti
        Dim Risposte As New Dictionary(Of String, Action(Of Form)) From {{"ElencoPunti", Sub(F)
                                                                                            Dim E = CType(F, RenlaTia.ElencoPunti)
                                                                                            E.DataGridView1.ClearSelection()
                                                                                            ' With the description cell selected, the
                                                                                            ' Planimetrico item marks the point,
                                                                                            ' ToolStripButton1 confirms, and the question is
                                                                                            ' answered Yes.
                                                                                            E.DataGridView1.Rows(0).Cells(2).Selected = True
                                                                                            Clic(E.PlanimetricoToolStripMenuItem)
                                                                                            Clic(E.ToolStripButton1)
                                                                                        End Sub}}
        ChiudendoDialoghi(Sub() RenlaTia.My.MyProject.Forms.ElencoPunti.ShowDialog(), Risposta:=DialogResult.Yes, Risposte:=Risposte)
        Dim P = RenlaTia.ArchivioEntita.Punto(0)
        ' The point gains " !P" in its description and Planimetrico 1, while its layer name, layer
        ' number and X1 are unchanged.
        Assert.Equal({"MURI", "3", "SPIGOLO !P", "1", "1000"}, {P.NomeLayer, CStr(P.Layer), P.Descrizione, CStr(P.Planimetrico), CStr(P.X1)})
    End Sub
End Class
