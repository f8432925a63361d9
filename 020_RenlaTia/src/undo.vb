''' <summary>
''' Takes a snapshot of the open drawing and stores it as an undo step. The snapshot goes to two
''' places: a set of text files in the working folder (Configura.CartellaLavoro) and one combined
''' text in the shared XDP buffer. DP_SALVAUNDO runs the steps in a fixed order. DP_SalvaInfo runs
''' first because it assigns XDP, and every later DP_Salva* step appends tagged lines to it. Each
''' Compatta* helper turns one entity into a line and leaves it in Configura.ArchivioCompattato,
''' which its caller reads at once. The same module also redraws the toolbar toggle icons and asks
''' the user whether to save the drawing before discarding it.
''' </summary>
Module undo
    Public NumeroErrore As String
    Public DescrizioneErrore As String
    Public NomeRoutine As String

    ''' <summary>
    ''' Builds one undo step: it writes every file, copies the working folder to a numbered sibling
    ''' folder, and then updates the counter and the undo button. Any error jumps to the handler,
    ''' which skips all remaining steps. NomeRoutine only records how far the routine got;
    ''' MostraErrore does not show it.
    ''' </summary>
    Sub DP_SALVAUNDO()
        NomeRoutine = "DP_ SalvaUndo"
        On Error GoTo errore
        With Configura
            ' DP_SalvaInfo assigns XDP anyway, so from there on each step only appends to it.
            XDP = ""
            DP_SalvaInfo()
            DP_SalvaGeoTGC()
            ' Copies the settings file that DP_SalvaGeoTGC has just written, so it must stay after
            ' that call.
            FileCopy(CartellaJalraTro + "\RenlaTia\TMGCFG.TXT", .CartellaLavoro + "\TMGCFG.TXT")
            DP_SalvaZoom()
            DP_SalvaPunti()
            DP_SalvaLinee()
            DP_SalvaSette()
            DP_SalvaPolilinea()
            DP_SalvaRaster()
            DP_SalvaLibretto()
            Dim X As Integer, ElencoEmp
            ' Split leaves an empty last element after a trailing CRLF, so the loop stops at
            ' UBound - 1. For example, "a" + CRLF + "b" + CRLF splits into three parts and only
            ' "a" and "b" are written. An empty EMP gives one element, and the loop runs zero
            ' times.
            ElencoEmp = Split(EMP, vbCrLf)
            For X = 0 To UBound(ElencoEmp) - 1
                XDP = XDP + "<EMP>" + ElencoEmp(X) + vbCrLf
            Next
            ' Rewrites XDP.XDP in full with the buffer that all the steps above have built.
            My.Computer.FileSystem.WriteAllText(.CartellaLavoro + "\XDP.XDP", XDP, False, System.Text.Encoding.ASCII)
            NomeRoutine = "DP_ Salvaundo 2"
            IO.Directory.CreateDirectory(.CartellaLavoro)
            ' FineUndo is set to the new number, which marks this snapshot as the latest. With
            ' NumeroUndo at 3 and a working folder W, the counter becomes 4 and W is copied to
            ' W(4), overwriting any existing W(4).
            .NumeroUndo = .NumeroUndo + 1
            .FineUndo = .NumeroUndo
            My.Computer.FileSystem.CopyDirectory(.CartellaLavoro, .CartellaLavoro + "(" + .NumeroUndo.ToString + ")", True)
            ' This is written after the copy, so the numbered folder holds the UDN.UND from before
            ' this step (if there was one), not the new number.
            My.Computer.FileSystem.WriteAllText(.CartellaLavoro + "\UDN.UND", .NumeroUndo.ToString, False, System.Text.Encoding.ASCII)
            NomeRoutine = "Uscito da DP_ Salvaundo"
            Form1.ToolStripButton8.Enabled = True
            ' The counter was just incremented, so it is positive unless it started below zero.
            ' The undo button ends up enabled in the normal case.
            If .NumeroUndo <= 0 Then Form1.ToolStripButton8.Enabled = False Else Form1.ToolStripButton8.Enabled = True
            Dim RECENTE As String = .CartellaLavoro
            ' Stores the working folder path in the resources folder so it can be found again
            ' later.
            My.Computer.FileSystem.WriteAllText(CartellaJalraTro + "\risorse\CartellaLavoro.TXT", RECENTE, False, System.Text.Encoding.ASCII)
        End With

        Exit Sub
errore:
        ' Saves the error number and description in the module fields before Err.Clear erases
        ' them, then shows them.
        NumeroErrore = Err.Number.ToString
        DescrizioneErrore = Err.Description
        Err.Clear()
        MostraErrore()
    End Sub

    ''' <summary>
    ''' Shows the error number and the description on separate lines, using the values left in the
    ''' two module fields.
    ''' </summary>
    Sub MostraErrore()
        Dim MOSTRA As String
        MOSTRA = NumeroErrore + vbCrLf + DescrizioneErrore + vbCrLf
        MsgBox(MOSTRA)
    End Sub

    ''' <summary>
    ''' Saves the settings as "value=name" pairs separated by pipes. The pipe-separated text goes
    ''' into Configura.Configurazione, and the one-pair-per-line form goes to XDP and TMGCFG.TXT.
    ''' After saving, the toolbar icons are refreshed.
    ''' </summary>
    Sub DP_SalvaGeoTGC()
        Dim GEOTGC As String
        With Configura
            GEOTGC = "<CFG>" + .UnisciConPuntoPrecedente.ToString + "=UnisciConPuntoPrecedente|" + .IngombroDisegno.ToString + "=MostraIngombroDisegno|" + .ContornoMappa.ToString + "=MostraRaster|" + .AggiungiPuntoEstremoLinea.ToString + "=AggiungiPuntoNuovaLinea|" + .UltiMoSINO.ToString + "=RicaricaUltimoLavoro|" + .HSDefault.ToString + "=HStazioneDefault|" + .HPDefault.ToString + "=HPrismaDefault|" + .ColoreDefault + "=COLOREDEFAULT|" + .LayerDefault.ToString + "=LayerDefault|" + .FattoreDiZoom.ToString + "=FattoreDiZoom|" + .NuovoNomePunto + "=NomeProssimoPunto|" + .Incrementa.ToString + "=IncrementaNomiPunti|" + .DescrizioneDefault + "=DescrizioneDefault|" + ArchivioEntita.LayerTot.ToString + "=NumeroLayerLayerTOT|" + .OrtoSiNo.ToString + "=OrtoSiNo|" + .PuntiEstrattoSiNo.ToString + "=MostraPuntiEstratto|" + .MappaSiNo.ToString + "=MostraPNGEstratto|" + .EstrattoSiNo.ToString + "=MostraEstratto|" + .MisurateSiNo.ToString + "=MostraMisurate|" + .PropostaSiNo.ToString + "=MostraProposta|" + .AntiAliasing.ToString + "=Antialiasing|" + .MostraNomeProposta.ToString + "=MostraNomeProposta|" + .VisualizzaInfo.ToString + "=TipolgiaVisualizzazioneInfo|" + .HFontDefault.ToString + "=HFontDefault|" + .AreaParticelleSiNo.ToString + "=MostraSuperficiParticelle|"
            GEOTGC = GEOTGC + ArchivioEntita.SnapPunto.ToString + "=OsnapPunto|" + ArchivioEntita.SnapFine.ToString + "=OsnapFine|" + ArchivioEntita.SnapMedio.ToString + "=OsnapMedio|" + ArchivioEntita.SnapQuadrante.ToString + "=OsnapQuadrante|" + ArchivioEntita.SnapPerpendicolare.ToString + "=OsnapPerpendicular|" + ArchivioEntita.SnapVicino.ToString + "=OsnapVicino|"
            GEOTGC = GEOTGC + .DecimaliQuote.ToString + "=DecimaliQuote|" + .PNomiSino.ToString + "=NomiSiNo|" + .PQuoteSiNo.ToString + "=QuoteSiNo|" + .PDescrizioneSiNo.ToString + "=DescrizioneSiNo|" + .PLineeSINO.ToString + "=CongelaLineeSiNo|" + .AltezzaFontEstratto.ToString + "=AltezzaFontEstratto|" + .SpostaLineaConPunto.ToString + "=SpostaLineaConPunto|" + ToolBar.ToString + "=Toolbars|" + .ImageFrame.ToString + "=IMAGEFRAME|" + .FontEstratto + "=FONTESTRATTO|" + .ColoreFondo + "=COLOREFONDO|" + .ColorePuntiEstratto + "=COLOREPUNTIESTRATTO|" + .Estratto_ColoreDefault + "=ESTRATTO_COLOREDEFAULT|" + .SpostaEstrattoX.ToString + "=SPOSTAESTRATTOX|" + .SpostaEstrattoY.ToString + "=SPOSTAESTRATTOY|"

            ' Every comma becomes a dot. This covers decimal commas from the number formatting and
            ' also commas inside text values such as colours, fonts and descriptions.
            GEOTGC = Replace(GEOTGC, ",", ".")
            .Configurazione = GEOTGC

            ' Each pipe turns into a new "<CFG>" line. "<CFG>1=A|0=B|" becomes "<CFG>1=A",
            ' "<CFG>0=B" and a last line with only "<CFG>", because the string ends with a pipe.
            GEOTGC = Replace(GEOTGC, "|", vbCrLf + "<CFG>")
            XDP = XDP + GEOTGC + vbCrLf
            IO.Directory.CreateDirectory(CartellaJalraTro + "\RenlaTia\")
            ' The settings file is overwritten with the same tagged lines that were added to XDP.
            My.Computer.FileSystem.WriteAllText(CartellaJalraTro + "\RenlaTia\TMGCFG.TXT", GEOTGC, False, System.Text.Encoding.ASCII)

            Call ConfiguraInterfaccia()
        End With

    End Sub

    ''' <summary>
    ''' Label2.Image and Label3.Image supply the two icon states for each toggle button. The first
    ''' six buttons show Label2 when their flag is 1; all the others show Label2 when their flag is
    ''' 0. Keep this polarity when you add a button.
    ''' </summary>
    Sub ConfiguraInterfaccia()
        Dim A As A_Configura = Configura
        If A.PNomiSino = 1 Then Form1.ToolStripButton24.Image = Form1.Label2.Image Else Form1.ToolStripButton24.Image = Form1.Label3.Image
        If A.PDescrizioneSiNo = 1 Then Form1.ToolStripButton22.Image = Form1.Label2.Image Else Form1.ToolStripButton22.Image = Form1.Label3.Image
        If A.PQuoteSiNo = 1 Then Form1.ToolStripButton23.Image = Form1.Label2.Image Else Form1.ToolStripButton23.Image = Form1.Label3.Image
        If A.PLineeSINO = 1 Then Form1.ToolStripButton9.Image = Form1.Label2.Image Else Form1.ToolStripButton9.Image = Form1.Label3.Image
        If A.ImageFrame = 1 Then Form1.ToolStripButton20.Image = Form1.Label2.Image Else Form1.ToolStripButton20.Image = Form1.Label3.Image
        If A.CongelaImmagini = 1 Then Form1.ToolStripButton52.Image = Form1.Label2.Image Else Form1.ToolStripButton52.Image = Form1.Label3.Image
        If A.IngombroDisegno = 0 Then Form1.ToolStripButton60.Image = Form1.Label2.Image Else Form1.ToolStripButton60.Image = Form1.Label3.Image
        If A.AntiAliasing = 0 Then Form1.ToolStripButton16.Image = Form1.Label2.Image Else Form1.ToolStripButton16.Image = Form1.Label3.Image
        If A.ContornoMappa = 0 Then Form1.ToolStripButton18.Image = Form1.Label2.Image Else Form1.ToolStripButton18.Image = Form1.Label3.Image
        If A.EstrattoSiNo = 0 Then Form1.ToolStripButton51.Image = Form1.Label2.Image Else Form1.ToolStripButton51.Image = Form1.Label3.Image
        If A.PuntiEstrattoSiNo = 0 Then Form1.ToolStripButton39.Image = Form1.Label2.Image Else Form1.ToolStripButton39.Image = Form1.Label3.Image
        If A.MisurateSiNo = 0 Then Form1.ToolStripButton21.Image = Form1.Label2.Image Else Form1.ToolStripButton21.Image = Form1.Label3.Image
        If A.MappaSiNo = 0 Then Form1.ToolStripButton38.Image = Form1.Label2.Image Else Form1.ToolStripButton38.Image = Form1.Label3.Image
        If A.AreaParticelleSiNo = 0 Then Form1.ToolStripButton54.Image = Form1.Label2.Image Else Form1.ToolStripButton54.Image = Form1.Label3.Image
        If A.UnisciConPuntoPrecedente = 0 Then Form1.ToolStripButton55.Image = Form1.Label2.Image Else Form1.ToolStripButton55.Image = Form1.Label3.Image
        If A.SpostaLineaConPunto = 0 Then Form1.ToolStripButton56.Image = Form1.Label2.Image Else Form1.ToolStripButton56.Image = Form1.Label3.Image
        If A.AggiungiPuntoEstremoLinea = 0 Then Form1.ToolStripButton57.Image = Form1.Label2.Image Else Form1.ToolStripButton57.Image = Form1.Label3.Image
        If A.UltiMoSINO = 0 Then Form1.ToolStripButton58.Image = Form1.Label2.Image Else Form1.ToolStripButton58.Image = Form1.Label3.Image
        If A.OrtoSiNo = 0 Then Form1.ToolStripButton61.Image = Form1.Label2.Image Else Form1.ToolStripButton61.Image = Form1.Label3.Image


        ' SnapIncrocio and SnapLibero are shown here, but DP_SalvaGeoTGC does not write them to
        ' the settings.
        If SnapPunto = 0 Then Form1.ToolStripButton17.Image = Form1.Label2.Image Else Form1.ToolStripButton17.Image = Form1.Label3.Image
        If SnapFine = 0 Then Form1.ToolStripButton29.Image = Form1.Label2.Image Else Form1.ToolStripButton29.Image = Form1.Label3.Image
        If SnapPerpendicolare = 0 Then Form1.ToolStripButton26.Image = Form1.Label2.Image Else Form1.ToolStripButton26.Image = Form1.Label3.Image
        If SnapMedio = 0 Then Form1.ToolStripButton34.Image = Form1.Label2.Image Else Form1.ToolStripButton34.Image = Form1.Label3.Image
        If SnapQuadrante = 0 Then Form1.ToolStripButton31.Image = Form1.Label2.Image Else Form1.ToolStripButton31.Image = Form1.Label3.Image
        If SnapVicino = 0 Then Form1.ToolStripButton28.Image = Form1.Label2.Image Else Form1.ToolStripButton28.Image = Form1.Label3.Image
        If SnapIncrocio = 0 Then Form1.ToolStripButton33.Image = Form1.Label2.Image Else Form1.ToolStripButton33.Image = Form1.Label3.Image
        If SnapLibero = 0 Then Form1.ToolStripButton35.Image = Form1.Label2.Image Else Form1.ToolStripButton35.Image = Form1.Label3.Image
    End Sub

    ''' <summary>
    ''' Writes one line per point whose Eliminato is 0 to PUNTI.TXT and adds the same line to XDP as
    ''' "&lt;PUNTO&gt;". Deleted points are skipped, so a line's position in the file can differ
    ''' from the point's array index. CompattaPunti has to set Configura.ArchivioCompattato before
    ''' that value is read.
    ''' </summary>
    Sub DP_SalvaPunti()
        Dim P As Long
        Dim ArchivioCompattato As String
        Dim FileScrivi As System.IO.StreamWriter
        FileScrivi = My.Computer.FileSystem.OpenTextFileWriter(Configura.CartellaLavoro + "\PUNTI.TXT", False, System.Text.Encoding.ASCII)
        For P = 0 To PuntoTot - 1
            If ArchivioEntita.Punto(P).Eliminato = 0 Then
                CompattaPunti(P)
                ArchivioCompattato = Configura.ArchivioCompattato
                XDP = XDP + "<PUNTO>" + ArchivioCompattato + vbCrLf
                FileScrivi.Write(ArchivioCompattato & vbCrLf)
            End If
        Next
        FileScrivi.Close()

    End Sub

    ''' <summary>
    ''' Joins the 25 point fields with pipes and then turns them into a comma-separated line. Commas
    ''' in the description become spaces first. After that, every remaining comma becomes a dot, and
    ''' only then do the pipes become commas. For example, an X1 of 12,5 goes "12,5|" to "12.5|" to
    ''' "12.5,". Doing the last two replacements in the other order would turn every separator into
    ''' a dot.
    ''' </summary>
    Sub CompattaPunti(ByVal Indice As Long)
        'STRINGA FORMATO PELLARIX XDP
        Dim I As Long = Indice
        Dim ARCHIVIO As String
        ARCHIVIO = ArchivioEntita.Punto(I).Nome + "|" + ArchivioEntita.Punto(I).X1.ToString + "|" + ArchivioEntita.Punto(I).Y1.ToString + "|" + ArchivioEntita.Punto(I).Z1.ToString + "|" + Replace(ArchivioEntita.Punto(I).Descrizione, ",", " ") + "|" + ArchivioEntita.Punto(I).HS.ToString + "|" + ArchivioEntita.Punto(I).HP.ToString + "|" + ArchivioEntita.Punto(I).Layer.ToString + "|" + ArchivioEntita.Punto(I).Bloccato.ToString + "|" + CStr(ArchivioEntita.Punto(I).Congelato) + "|" + ArchivioEntita.Punto(I).Font + "|" + ArchivioEntita.Punto(I).HNome.ToString + "|" + ArchivioEntita.Punto(I).ColoreNome + "|" + ArchivioEntita.Punto(I).NomeLayer + "|" + CStr(ArchivioEntita.Punto(I).Planimetrico) + "|" + ArchivioEntita.Punto(I).HDescrizione.ToString + "|" + ArchivioEntita.Punto(I).ColoreDescrizione + "|" + CStr(ArchivioEntita.Punto(I).HQuota) + "|" + ArchivioEntita.Punto(I).ColoreQuota + "|" + ArchivioEntita.Punto(I).Simbolo.ToString + "|" + ArchivioEntita.Punto(I).DimensioneSimbolo.ToString + "|" + ArchivioEntita.Punto(I).ColoreSimbolo + "|" + ArchivioEntita.Punto(I).SpoX.ToString + "|" + ArchivioEntita.Punto(I).SpoY.ToString + "|" + CStr(ArchivioEntita.Punto(I).SpoZ) + "|"
        ARCHIVIO = Replace(ARCHIVIO, ",", ".")
        ARCHIVIO = Replace(ARCHIVIO, "|", ",")
        Configura.ArchivioCompattato = ARCHIVIO
    End Sub

    ''' <summary>
    ''' Same pattern as DP_SalvaPunti, for lines: the output goes to LINEE.TXT and XDP gets
    ''' "&lt;LINEA&gt;" lines. Lines marked Eliminato are skipped.
    ''' </summary>
    Sub DP_SalvaLinee()
        Dim L As Long
        Dim ArchivioCompattato As String
        Dim FileScrivi As System.IO.StreamWriter
        FileScrivi = My.Computer.FileSystem.OpenTextFileWriter(Configura.CartellaLavoro + "\LINEE.TXT", False, System.Text.Encoding.ASCII)
        For L = 0 To LineaTot - 1
            If ArchivioEntita.Linea(L).Eliminato = 0 Then
                CompattaLinee(L)
                ArchivioCompattato = Configura.ArchivioCompattato
                FileScrivi.Write(ArchivioCompattato & vbCrLf)
                XDP = XDP + "<LINEA>" + ArchivioCompattato + vbCrLf
            End If
        Next
        FileScrivi.Close()

    End Sub

    ''' <summary>
    ''' Builds a comma-separated line of 15 fields: both endpoints, the description and the style
    ''' fields. Pipes are removed from the description so it cannot add extra fields. Commas in it
    ''' end up as dots, as they do in numbers.
    ''' </summary>
    Sub CompattaLinee(ByVal Indice As Long)
        'STRINGA FORMATO PELLARIX XDP
        Dim I As Long = Indice
        Dim ARCHIVIO As String
        ARCHIVIO = ArchivioEntita.Linea(I).X1.ToString + "|" + ArchivioEntita.Linea(I).Y1.ToString + "|" + ArchivioEntita.Linea(I).Z1.ToString + "|" + ArchivioEntita.Linea(I).X2.ToString + "|" + ArchivioEntita.Linea(I).Y2.ToString + "|" + ArchivioEntita.Linea(I).Z2.ToString + "|" + Replace(ArchivioEntita.Linea(I).Descrizione, "|", "") + "|" + ArchivioEntita.Linea(I).Layer.ToString + "|" + ArchivioEntita.Linea(I).Bloccato.ToString + "|" + ArchivioEntita.Linea(I).Congelato.ToString + "|" + ArchivioEntita.Linea(I).Colore + "|" + ArchivioEntita.Linea(I).Tratteggio.ToString + "|" + ArchivioEntita.Linea(I).Spessore.ToString + "|" + ArchivioEntita.Linea(I).Font + "|" + ArchivioEntita.Linea(I).NomeLayer + "|"
        ARCHIVIO = Replace(ARCHIVIO, ",", ".")
        ARCHIVIO = Replace(ARCHIVIO, "|", ",")
        Configura.ArchivioCompattato = ARCHIVIO
    End Sub

    ''' <summary>
    ''' Writes one line per contour whose Eliminato is 0 to SETTE.TXT and adds "&lt;SETTE&gt;" lines
    ''' to XDP.
    ''' </summary>
    Sub DP_SalvaSette()
        Dim L As Long
        Dim ArchivioCompattato As String
        Dim FileScrivi As System.IO.StreamWriter
        FileScrivi = My.Computer.FileSystem.OpenTextFileWriter(Configura.CartellaLavoro + "\SETTE.TXT", False, System.Text.Encoding.ASCII)
        For L = 0 To SetteTot - 1
            If ArchivioEntita.ContornoSette(L).Eliminato = 0 Then
                CompattaSette(L)
                ArchivioCompattato = Configura.ArchivioCompattato
                FileScrivi.Write(ArchivioCompattato & vbCrLf)
                XDP = XDP + "<SETTE>" + ArchivioCompattato + vbCrLf
            End If
        Next
        FileScrivi.Close()

    End Sub

    ''' <summary>
    ''' Unlike points and lines, this line keeps pipes as separators and only turns commas into
    ''' dots. The SETTE value is added in front after that replacement, so any commas in it stay as
    ''' they are.
    ''' </summary>
    Sub CompattaSette(ByVal Indice As Long)
        'STRINGA FORMATO PELLARIX XDP
        Dim I As Long = Indice
        Dim ARCHIVIO As String
        ARCHIVIO = Replace(ArchivioEntita.ContornoSette(I).Descrizione, "|", "") + "|" + ArchivioEntita.ContornoSette(I).Layer.ToString + "|" + ArchivioEntita.ContornoSette(I).Bloccato.ToString + "|" + ArchivioEntita.ContornoSette(I).Congelato.ToString + "|" + ArchivioEntita.ContornoSette(I).Colore + "|" + ArchivioEntita.ContornoSette(I).Tratteggio.ToString + "|" + ArchivioEntita.ContornoSette(I).Spessore.ToString + "|" + ArchivioEntita.ContornoSette(I).Font + "|" + ArchivioEntita.ContornoSette(I).HFont.ToString + "|" + ArchivioEntita.ContornoSette(I).ColoreCatastale + "|" + ArchivioEntita.ContornoSette(I).Figlia + "|" + ArchivioEntita.ContornoSette(I).Madre + "|" + ArchivioEntita.ContornoSette(I).Area + "|" + ArchivioEntita.ContornoSette(I).NomeLayer + "|"
        ARCHIVIO = ArchivioEntita.ContornoSette(I).SETTE + "|" + Replace(ARCHIVIO, ",", ".")
        Configura.ArchivioCompattato = ARCHIVIO
    End Sub
    'SALVO POLILINEA
    Sub DP_SalvaPolilinea()
        Dim P As Long
        Dim ArchivioCompattato As String
        Dim FileScrivi As System.IO.StreamWriter
        FileScrivi = My.Computer.FileSystem.OpenTextFileWriter(Configura.CartellaLavoro + "\POLILINEE.TXT", False, System.Text.Encoding.ASCII)
        For P = 0 To PolilineaTot - 1
            If ArchivioEntita.Polilinea(P).Eliminato = 0 Then
                CompattaPolilinea(P)
                ArchivioCompattato = Configura.ArchivioCompattato
                FileScrivi.Write(ArchivioCompattato & vbCrLf)
                XDP = XDP + "<POLILINEA>" + ArchivioCompattato + vbCrLf
            End If
        Next
        FileScrivi.Close()

    End Sub

    ''' <summary>
    ''' Same layout as CompattaSette: pipe-separated, with the bounding box corners after the font
    ''' height. The SETTE value is added in front without replacing its commas.
    ''' </summary>
    Sub CompattaPolilinea(ByVal Indice As Long)
        'STRINGA FORMATO PELLARIX XDP
        Dim I As Long = Indice
        Dim ARCHIVIO As String
        ARCHIVIO = Replace(ArchivioEntita.Polilinea(I).Descrizione, "|", "") + "|" + ArchivioEntita.Polilinea(I).Layer.ToString + "|" + ArchivioEntita.Polilinea(I).Bloccato.ToString + "|" + ArchivioEntita.Polilinea(I).Congelato.ToString + "|" + ArchivioEntita.Polilinea(I).Colore + "|" + ArchivioEntita.Polilinea(I).Tratteggio.ToString + "|" + ArchivioEntita.Polilinea(I).Spessore.ToString + "|" + ArchivioEntita.Polilinea(I).Font + "|" + ArchivioEntita.Polilinea(I).HFont.ToString + "|" + ArchivioEntita.Polilinea(I).Ingombrox1.ToString + "|" + ArchivioEntita.Polilinea(I).IngombroY1.ToString + "|" + ArchivioEntita.Polilinea(I).Ingombrox2.ToString + "|" + ArchivioEntita.Polilinea(I).IngombroY2.ToString + "|" + ArchivioEntita.Polilinea(I).NomeLayer + "|"
        ARCHIVIO = ArchivioEntita.Polilinea(I).SETTE + "|" + Replace(ARCHIVIO, ",", ".")
        Configura.ArchivioCompattato = ARCHIVIO
    End Sub
    'SALVO ZOOM
    Sub DP_SalvaZoom()
        Dim LineaZoom As String
        Dim FileZoom As String
        LineaZoom = CentroX.ToString + "|" + CentroY.ToString + "|" + Scala.ToString + "|"
        LineaZoom = Replace(LineaZoom, ",", ".")
        XDP = XDP + "<ZOOM>" + Replace(LineaZoom, "|", ",") + vbCrLf
        FileZoom = Configura.CartellaLavoro + "\zoom.TXT"
        My.Computer.FileSystem.WriteAllText(FileZoom, LineaZoom, False, System.Text.Encoding.ASCII)
    End Sub
    'SALVO INFO GENERALI
    Sub DP_SalvaInfo()
        Dim INFO As String
        INFO = "0|RenlaTia-2025-Versione 0.99|"
        XDP = "<VERSIONE>" + INFO + vbCrLf
        My.Computer.FileSystem.WriteAllText(Configura.CartellaLavoro + "\Info.TXT", INFO, False, System.Text.Encoding.ASCII)
    End Sub

    ''' <summary>
    ''' Collects one pipe-separated line per raster in Mappe_TXT. Deleted rasters and rasters that
    ''' produce an empty line are skipped. MAPPE.TXT is rewritten even when no rasters remain.
    ''' </summary>
    Sub DP_SalvaRaster()
        Mappe_TXT = ""
        Dim MAP As Integer
        For MAP = 0 To RasterTot - 1
            If ArchivioEntita.Raster(MAP).Eliminato = 0 Then
                Call CompattaRaster(MAP)
                If Configura.ArchivioCompattato <> "" Then
                    Mappe_TXT = Mappe_TXT + Configura.ArchivioCompattato + vbCrLf
                End If
            End If
        Next
        My.Computer.FileSystem.WriteAllText(Configura.CartellaLavoro + "\MAPPE.TXT", Mappe_TXT, False, System.Text.Encoding.ASCII)
    End Sub


    ''' <summary>
    ''' Builds a raster line only when NomeCorto is not empty, and only then adds a "&lt;RASTER&gt;"
    ''' line to XDP. Y is written before X, and commas in all fields become dots.
    ''' </summary>
    Sub CompattaRaster(ByVal Indice As Long)
        Dim riga As String
        If ArchivioEntita.Raster(Indice).NomeCorto <> "" Then
            riga = "6|INQUADRAMENTO|" + ArchivioEntita.Raster(Indice).Y.ToString + "|" + ArchivioEntita.Raster(Indice).X.ToString + "|" + ArchivioEntita.Raster(Indice).Scala.ToString + "|" + ArchivioEntita.Raster(Indice).NomeCorto + "|" + ArchivioEntita.Raster(Indice).Rotazione.ToString + "|" + ArchivioEntita.Raster(Indice).Bloccato.ToString + "|" + ArchivioEntita.Raster(Indice).Congelato.ToString + "|" + ArchivioEntita.Raster(Indice).NomeLayer + "|" + ArchivioEntita.Raster(Indice).Descrizione + "|" + ArchivioEntita.Raster(Indice).Spostamentox.ToString + "|" + ArchivioEntita.Raster(Indice).SpostamentoY.ToString + "|" + ArchivioEntita.Raster(Indice).Colore + "|"
            riga = Replace(riga, ",", ".")
            XDP = XDP + "<RASTER>" + riga + vbCrLf
        End If
        ' If NomeCorto is empty, riga stays Nothing. VB compares Nothing as equal to an empty
        ' string, so DP_SalvaRaster's check skips this raster.
        Configura.ArchivioCompattato = riga
    End Sub

    ''' <summary>
    ''' Libretto.TXT gets the whole text as it is. XDP gets each line tagged "&lt;LIBRETTO&gt;", and
    ''' the empty element after a trailing CRLF is skipped, as with EMP.
    ''' </summary>
    Sub DP_SalvaLibretto()
        My.Computer.FileSystem.WriteAllText(Configura.CartellaLavoro + "\Libretto.TXT", Pregeo.LibrettoSplit.Libretto, False, System.Text.Encoding.ASCII)
        Dim Z As Integer
        Dim COLLEZIONALIBRETTO
        COLLEZIONALIBRETTO = Split(Pregeo.LibrettoSplit.Libretto, vbCrLf)
        For Z = 0 To UBound(COLLEZIONALIBRETTO) - 1
            XDP = XDP + "<LIBRETTO>" + COLLEZIONALIBRETTO(Z) + vbCrLf
        Next
    End Sub

    Sub DP_SalvaFotoPunti()
    End Sub

    ''' <summary>
    ''' Writes LAYER.TXT with one pipe-separated line per layer, from index 0 to LayerTot - 1,
    ''' including the index itself and the Corrente flag. Only the thickness and font height have
    ''' commas turned into dots; name, description, colour and font are written unchanged.
    ''' </summary>
    Sub DP_SalvaLayer()
        Dim L As Long
        Dim LAYER As String
        LAYER = ""
        Dim N, D, C, F As String
        For L = 0 To LayerTot - 1
            N = ArchivioEntita.Layer(L).Nome
            D = ArchivioEntita.Layer(L).Descrizione
            C = ArchivioEntita.Layer(L).Colore
            F = ArchivioEntita.Layer(L).Font
            LAYER = LAYER + N + "|" + D + "|" + C + "|" + ArchivioEntita.Layer(L).Tratteggio.ToString + "|" + Replace(ArchivioEntita.Layer(L).Spessore.ToString, ",", ".") + "|" + ArchivioEntita.Layer(L).Congela.ToString + "|" + ArchivioEntita.Layer(L).Bloccato.ToString + "|" + F + "|" + Replace(ArchivioEntita.Layer(L).HFont.ToString, ",", ".") + "|" + L.ToString + "|" + ArchivioEntita.Layer(L).Corrente.ToString + "|" + vbCrLf
        Next
        My.Computer.FileSystem.WriteAllText(Configura.CartellaLavoro + "\LAYER.TXT", LAYER, False, System.Text.Encoding.ASCII)
    End Sub

    ''' <summary>
    ''' Passes the save straight to ArchivioEntita.SalvaDisegno.
    ''' </summary>
    Sub Salvatutto()
        Call ArchivioEntita.SalvaDisegno()
    End Sub

    ''' <summary>
    ''' Asks whether to save before the open drawing is discarded, and sets the shared ContinuaSiNo
    ''' flag: 1 to continue, -1 to stop. Both Yes and No release the bitmap, set MancaImmagine to -1
    ''' and delete the working folder.
    ''' </summary>
    Sub SalvareDisegnoAperto()
        Dim MB As String
        MB = MessageBox.Show("Salvare il disegno aperto?", "Salvare disegno aperto", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button1)
        If MB = vbYes Then
            ArchivioEntita.SalvaDisegno()
            ' If ContinuaSiNo is -1 after the save, the routine returns before anything is
            ' released or deleted.
            If ContinuaSiNo = -1 Then Exit Sub
            ContinuaSiNo = 1
            If BitMap IsNot Nothing Then
                BitMap.Dispose()
                MancaImmagine = -1
            End If
            ' The folder is deleted only when a path is set and Dir finds it. The delete is
            ' recursive. The numbered undo folders sit beside the working folder, not inside it,
            ' so they are not removed.
            If Configura.CartellaLavoro <> "" Then If Dir(Configura.CartellaLavoro, vbDirectory) <> "" Then IO.Directory.Delete(Configura.CartellaLavoro, True)
        ElseIf MB = vbNo Then
            ContinuaSiNo = 1
            If BitMap IsNot Nothing Then
                BitMap.Dispose()
                MancaImmagine = -1
            End If
            If Configura.CartellaLavoro <> "" Then If Dir(Configura.CartellaLavoro, vbDirectory) <> "" Then IO.Directory.Delete(Configura.CartellaLavoro, True)
        ElseIf MB = vbCancel Then
            ' Cancel leaves the bitmap and the working folder as they are and only signals the
            ' caller to stop.
            ContinuaSiNo = -1
        End If
    End Sub
End Module
