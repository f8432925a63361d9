''' <summary>
''' The commands of Estratti2DXF (the word the launcher and the other programs pass on the command
''' line) joined to the routines of Pregeo, RoutineComuni and Module1, and the DXF file written out
''' of Wegis.ListaLayer, ListaEntita and ListaCase between the StartupPath templates.
''' </summary>
Module ComandiEstratti
    ''' <summary>The DXF written by the last command.</summary>
    Public UltimoDXF As String = ""

    Public Sub EseguiComandoEstratti(ByVal Comando As String)
        ' Quotes are stripped and spaces trimmed, so a path passed in quotes compares and opens as
        ' a plain path; the commands below are matched regardless of case.
        Dim Parola As String = Trim(Replace(Comando, """", ""))
        Dim NomeFile As String = ""
        ' Cleared first so a command that writes nothing leaves no earlier DXF name behind.
        UltimoDXF = ""
        Select Case UCase(Parola)
            ' An empty word does nothing.
            Case ""
            Case "CXF2WEGIS"
                CaricaLinkCXF(NomeFile)
                ' When NomeFile is still empty after CaricaLinkCXF, the user picks a file;
                ' cancelling ends the command.
                If NomeFile = "" Then NomeFile = ScegliFileEstratti("Foglio CXF o P7M|*.CXF;*.cxf;*.P7M;*.p7m")
                If NomeFile = "" Then Exit Sub
                ' The link is removed before the existence check, so it is gone even when the file
                ' turns out to be missing.
                EliminaLinkCXF()
                If Not File.Exists(NomeFile) Then
                    MsgBox("Il file " & NomeFile & " non è stato trovato!")
                    Exit Sub
                End If
                ' A signed file goes through the P7M route as a one-element array; anything else
                ' is read as a CXF sheet.
                If UCase(Path.GetExtension(NomeFile)) = ".P7M" Then
                    P7MaDXF({NomeFile})
                Else
                    CXFaDXF(NomeFile)
                End If
            Case "VAXPNGDXF"
                NomeFile = ScegliFileEstratti("Estratto VAX PNG|*.PNG;*.png")
                If NomeFile <> "" Then VAXPNGaDXF(NomeFile)
            Case "VAXPDFDXF"
                NomeFile = ScegliFileEstratti("Estratto VAX PDF|*.PDF;*.pdf")
                If NomeFile <> "" Then VAXPDFaDXF(NomeFile)
            Case "VAXPDF2DXF"
                NomeFile = ScegliFileEstratti("Estratti VAX PDF|*.PDF;*.pdf")
                If NomeFile <> "" Then VAXPDF2aDXF(NomeFile)
            Case "PREFERENZE"
                Preferenze.ShowDialog()
            Case "MODULISTICADXF"
                ModulisticaADXF(CartellaJalraTro & "\temp\MODULISTICADXF.TXT", False)
            Case "PROPOSTAMODULISTICADXF"
                ModulisticaADXF(CartellaJalraTro & "\temp\PROPOSTADXF.TXT", True)
            Case "ESTRATTOEMPTODXF"
                NomeFile = ScegliFileEstratti("Estratto di Mappa Wegis EMP|*.EMP;*.emp")
                If NomeFile <> "" Then EstrattoEMPaDXF(NomeFile)
            Case "ESTRATTOZIPTODXF"
                NomeFile = ScegliFileEstratti("Estratto di Mappa Wegis ZIP|*.ZIP;*.zip")
                If NomeFile <> "" Then EstrattoZIPaDXF(NomeFile)
            Case "INCOLLADAPDF"
                IncollaDaPDFaDXF()
            Case "P7MTODXF"
                ' Several signed files can be picked at once and are handed to P7MaDXF together.
                Using Scelta As New OpenFileDialog With {.Filter = "File firmati P7M|*.P7M;*.p7m", .Multiselect = True}
                    If Scelta.ShowDialog() = DialogResult.OK Then P7MaDXF(Scelta.FileNames)
                End Using
            Case Else
                ' Any other word is taken as a file path and dispatched by extension: a DXF is
                ' opened as it is, an EMP or CXF is converted, and any other text is reported as
                ' unknown.
                Select Case UCase(Path.GetExtension(Parola))
                    Case ".DXF"
                        CaricaLinkDXF(Parola)
                        EliminaLinkDXF()
                        ' A DXF opened this way counts as the last one written.
                        UltimoDXF = Parola
                        ApriDXF(Parola)
                    Case ".EMP"
                        EstrattoEMPaDXF(Parola)
                    Case ".CXF"
                        CXFaDXF(Parola)
                    Case Else
                        MsgBox("Comando sconosciuto: " & Parola)
                End Select
        End Select
    End Sub

    Private Function ScegliFileEstratti(Filtro As String) As String
        Using Scelta As New OpenFileDialog With {.Filter = Filtro}
            ' An empty string means the dialog was cancelled, and every caller treats it so.
            If Scelta.ShowDialog() = DialogResult.OK Then Return Scelta.FileName
        End Using
        Return ""
    End Function

#Region "Scrittura DXF"
    ''' <summary>Empties the three lists and fills ListaLayer with the canonical layers.</summary>
    Public Sub AzzeraDXF()
        Wegis.ListaEntita.Items.Clear()
        Wegis.ListaCase.Items.Clear()
        TuttiILayer = ""
        Codice5 = 189
        LayerCanonici()
    End Sub

    ''' <summary>Writes template 1, the layers, template 2, the entities and houses, template 3.
    ''' A mosaic of rasters uses Mosaicatura2/3 in place of JalraTroMappa2/3.</summary>
    Public Sub ScriviDXF(NomeDXF As String, Optional Mosaico As Boolean = False)
        If ChiediNomeDXF = 1 Then
            Using Salva As New SaveFileDialog With {.Filter = "DXF|*.DXF", .FileName = NomeDXF}
                ' Cancelling the save dialog writes nothing and leaves UltimoDXF unchanged.
                If Salva.ShowDialog() <> DialogResult.OK Then Exit Sub
                NomeDXF = Salva.FileName
            End Using
        End If
        Dim Testo As New StringBuilder
        ' The DXF is the three templates from the program folder with the lists spliced between
        ' them; a missing template throws before anything is written.
        Testo.Append(File.ReadAllText(Application.StartupPath & "\JalraTroMappa1.DXF"))
        For Each Riga In Wegis.ListaLayer.Items
            ' Each list item becomes one line; the templates are appended verbatim, so each must
            ' end with its own line break for the next group code to start on a new line.
            Testo.Append(Riga & vbCrLf)
        Next
        Testo.Append(File.ReadAllText(Application.StartupPath & If(Mosaico, "\Mosaicatura2.DXF", "\JalraTroMappa2.DXF")))
        For Each Riga In Wegis.ListaEntita.Items
            Testo.Append(Riga & vbCrLf)
        Next
        For Each Riga In Wegis.ListaCase.Items
            Testo.Append(Riga & vbCrLf)
        Next
        Testo.Append(File.ReadAllText(Application.StartupPath & If(Mosaico, "\mosaicatura3.DXF", "\JalraTroMappa3.DXF")))
        ' The file is overwritten, not appended, and written as ASCII, where any character outside
        ' that set becomes "?".
        My.Computer.FileSystem.WriteAllText(NomeDXF, Testo.ToString, False, Encoding.ASCII)
        UltimoDXF = NomeDXF
        ' UltimoDXF is set before the optional opening, so it holds the name even when opening
        ' fails.
        If ApreDXFSINO = 1 Then ApriDXF(NomeDXF)
    End Sub

    Public Sub ApriDXF(NomeDXF As String)
        Try
            ' Process.Start on a document path opens it with the program Windows associates with
            ' its extension; a failure is only reported, and the DXF stays written.
            Process.Start(NomeDXF)
        Catch ex As Exception
            MsgBox("Impossibile aprire " & NomeDXF & vbNewLine & ex.Message)
        End Try
    End Sub

    ''' <summary>Draws extract rows: 8| points (field 1 name, 2 north, 3 east), 7| parcels (points
    ''' from field 2 to the code, then code|name|name|area| or, in L rows, the code alone; "7|0|" rows go on) as polylines with
    ''' their names, and the dashed L rows.</summary>
    Public Sub DisegnaEstratto(Punti As String, PuntiL As String, Righe7 As String, RigheL As String)
        ' Maps each point name to {east, north}; a name met twice keeps its last coordinates, so a
        ' point in PuntiL overrides one of the same name in Punti.
        Dim Coordinate As New Dictionary(Of String, Double())
        For Each Riga In Split(Punti & PuntiL, vbCrLf)
            Dim Campi = Split(Riga, "|")
            ' Val reads the leading record number, so only 8 rows with at least four fields pass;
            ' blank and other rows are skipped.
            If Val(Riga) <> 8 Or UBound(Campi) < 3 Then Continue For
            Dim Nome = Trim(Campi(1))
            Coordinate(Nome) = {Val(Campi(3)), Val(Campi(2))}
            PartX = Val(Campi(3))
            PartY = Val(Campi(2))
            ' A point whose whole line, with its line break, appears in PuntiL goes on ESTRATTO_L;
            ' otherwise names starting with PF, such as the fiducials from LeggiCXF, go on
            ' ESTRATTO_PF and the rest on ESTRATTO_NP.
            If InStr(PuntiL, Riga & vbCrLf) > 0 Then
                NomeDelLayer = "ESTRATTO_L"
            ElseIf Mid(Nome, 1, 2) = "PF" Then
                NomeDelLayer = "ESTRATTO_PF"
            Else
                NomeDelLayer = "ESTRATTO_NP"
            End If
            AggiungiSimboliPunti()
            NomeParticella = Nome
            AggiungiNumeriPunti()
        Next
        ' Parcel outlines are drawn with their names, the L rows without names on their own layer.
        For Each Riga In UnisciRighe7(Righe7)
            DisegnaRiga7(Riga, Coordinate, "ESTRATTO_L", True)
        Next
        For Each Riga In UnisciRighe7(RigheL)
            DisegnaRiga7(Riga, Coordinate, "ESTRATTO_LT", False)
        Next
        NomeParticella = "|"
    End Sub

    ''' <summary>Joins each "7|0|" row to the row above: the result is "p1|p2|...|code|name|".</summary>
    Private Function UnisciRighe7(Righe7 As String) As List(Of String)
        Dim Unite As New List(Of String)
        For Each Riga In Split(Righe7, vbCrLf)
            Dim Campi = Split(Riga, "|")
            If Val(Riga) <> 7 Or UBound(Campi) < 3 Then Continue For
            ' A "7|0|" row only extends an earlier row; as the very first row it is handled as an
            ' ordinary one.
            If Mid(Riga, 1, 4) = "7|0|" And Unite.Count > 0 Then
                Dim Testa = Unite(Unite.Count - 1)
                Dim Coda = Mid(Testa, InStrRev(Testa, "#") + 1)
                Unite(Unite.Count - 1) = Mid(Testa, 1, InStrRev(Testa, "#")) & Join(Campi.Skip(2).Take(UBound(Campi) - 3).ToArray, "|") & "|" & Coda
            Else
                ' Points, then "#" and the tail: code|name|name|area| for a parcel, the code alone for an L row.
                Dim Quanti = UBound(Campi) - If(UBound(Campi) >= 6 AndAlso Not IsNumeric(Campi(UBound(Campi) - 4)), 6, 3)
                ' For "7|3|1|2|3|%|12|12|500|" UBound is 9 and field 5 is "%", not numeric, so
                ' Quanti is 9 − 6 = 3 and the row becomes "1|2|3|#%|12|12|500|"; an L row
                ' "7|2|4|5|C|" has UBound 5, below 6, so Quanti is 5 − 3 = 2 and it becomes
                ' "4|5|#C|".
                Unite.Add(Join(Campi.Skip(2).Take(Quanti).ToArray, "|") & "|#" & Join(Campi.Skip(2 + Quanti).ToArray, "|"))
            End If
        Next
        Return Unite
    End Function

    Private Sub DisegnaRiga7(Riga As String, Coordinate As Dictionary(Of String, Double()), Layer As String, ConNome As Boolean)
        Dim Parti = Split(Riga, "#")
        ' The padding makes sure Coda(1) exists: for "%|12|12|500|" it is "12", the parcel name,
        ' and for "C|" it is empty.
        Dim Coda = Split(Parti(1) & "||||", "|")
        Dim Vertici As New List(Of Double())
        For Each Nome In Split(Parti(0), "|")
            ' Names with no known coordinates are skipped, and fewer than two found vertices draw
            ' nothing.
            If Coordinate.ContainsKey(Trim(Nome)) Then Vertici.Add(Coordinate(Trim(Nome)))
        Next
        If Vertici.Count < 2 Then Exit Sub
        NomeParticella = Coda(1)
        NomeDelLayer = Layer
        NumeroVerticiPolilinea = Vertici.Count
        AggiungiPolyLine()
        ' Names containing "+" go to ListaCase, which ScriviDXF writes after the other entities.
        Dim Lista = If(InStr(NomeParticella, "+") > 0, Wegis.ListaCase, Wegis.ListaEntita)
        For Each V In Vertici
            Lista.Items.Add("10")
            ' Each vertex is written as group codes 10 (east) and 20 (north) with thirteen
            ' decimals; the comma is replaced because Format follows the current culture.
            Lista.Items.Add(Replace(Trim(Format(V(0), "######0.0000000000000")), ",", "."))
            Lista.Items.Add("20")
            Lista.Items.Add(Replace(Trim(Format(V(1), "######0.0000000000000")), ",", "."))
        Next
        If ConNome And Trim(NomeParticella) <> "" Then
            ' The label sits at the mean of the vertices, e.g. (5, 5) for a square with corners
            ' (0,0) and (10,10); for irregular shapes this differs from the area centroid.
            PartX = Vertici.Average(Function(V) V(0))
            PartY = Vertici.Average(Function(V) V(1))
            AggiungiNomeParticella()
        End If
    End Sub

    ''' <summary>The outline of a raster on layer CONTORNO, when VisualizzaContorno is on.</summary>
    Private Sub DisegnaContorno(X1 As Double, Y1 As Double, X2 As Double, Y2 As Double)
        If VisualizzaContorno <> 1 Then Exit Sub
        NomeDelLayer = "CONTORNO"
        ColoreLayer = "5"
        AggiungiLayer()
        ' Four sides going round the rectangle from (X1,Y1) through (X2,Y1), (X2,Y2) and (X1,Y2)
        ' back to the start.
        Dim Lati = {{X1, Y1, X2, Y1}, {X2, Y1, X2, Y2}, {X2, Y2, X1, Y2}, {X1, Y2, X1, Y1}}
        For i = 0 To 3
            NomeDelLayer = "CONTORNO"
            PartX = Lati(i, 0) : PartY = Lati(i, 1) : Partx2 = Lati(i, 2) : Party2 = Lati(i, 3)
            AggiungiLinee()
        Next
    End Sub
#End Region

#Region "Estratti EMP, ZIP, modulistica"
    ''' <summary>ESTRATTOEMPTODXF and a .EMP path: the extract beside its PNG (and the survey of NAME.DXC, if
    ''' there) becomes NAME.DXF.</summary>
    Public Sub EstrattoEMPaDXF(NomeEMP As String, Optional NomeDXF As String = "")
        ' By default the DXF goes beside the EMP, e.g. D:\E\F12.EMP gives D:\E\F12.DXF.
        If NomeDXF = "" Then NomeDXF = Path.ChangeExtension(NomeEMP, "DXF")
        ' The municipality list is loaded only once, on the first extract.
        If ComuniSplit Is Nothing Then CaricaComuni()
        With LibrettoSplit
            .EstrattoNome = Path.GetFileNameWithoutExtension(NomeEMP)
            .EstrattoNomeEMP = NomeEMP
            .EstrattoNomePNG = Path.ChangeExtension(NomeEMP, "PNG")
            .Estratto = My.Computer.FileSystem.ReadAllText(NomeEMP)
            ' A file not ending in CrLf has its line endings normalised: CrLf first becomes Lf so
            ' it does not double, then every Lf becomes CrLf and one more is added, so "a\nb"
            ' becomes "a\r\nb\r\n"; a file already ending in CrLf is kept as is.
            If Right(.Estratto, 2) <> vbCrLf Then .Estratto = Replace(Replace(.Estratto, vbCrLf, vbLf), vbLf, vbCrLf) & vbCrLf
            EsplodiEstratto()
            ' The lists are cleared after the extract is split and before anything is drawn, so
            ' the DXF holds only this extract and its survey.
            AzzeraDXF()
            DisegnaEstratto(.PuntiEstratto & .EstrattoPF8, .PuntiLEstratto, .Righe7Estratto, .RigheLEstratto)
            If File.Exists(Path.ChangeExtension(NomeEMP, "DXC")) Then DisegnaRilievo(Path.ChangeExtension(NomeEMP, "DXC"))
            ' The world file is written only when the preference is on, the extract has an
            ' INQUADRAMENTO and the PNG exists.
            If GeorefEstrattoTXTSiNo = 1 And .EstrattoINQUADRAMENTO <> "" And File.Exists(.EstrattoNomePNG) Then EMPtoPGW(.EstrattoNomePNG, .EstrattoINQUADRAMENTO)
        End With
        ScriviDXF(NomeDXF)
    End Sub

    ''' <summary>The survey that OK_OmniaGeo writes beside RILIEVO.EMP (RILIEVO.DXC): "P|name,north,east,...,LAYER"
    ''' points and "L|row|row,LAYER" lines on the RILIEVO_ layers.</summary>
    Public Sub DisegnaRilievo(NomeDXC As String)
        For Each Riga In File.ReadAllLines(NomeDXC)
            Dim Pezzi = Split(Riga, "|")
            ' A point row needs exactly one "|" and at least four comma fields; e.g.
            ' "P|12,5000.1,2000.2,RILIEVO_PT" puts point 12 at east 2000.2, north 5000.1 on layer
            ' RILIEVO_PT.
            If Pezzi(0) = "P" And UBound(Pezzi) = 1 Then
                Dim Campi = Split(Pezzi(1), ",")
                If UBound(Campi) < 3 Then Continue For
                NomeDelLayer = Campi(UBound(Campi))
                AggiungiLayer()
                NomeDelLayer = Campi(UBound(Campi))
                PartX = Val(Campi(2)) : PartY = Val(Campi(1))
                AggiungiSimboliPunti()
                NomeParticella = Campi(0)
                AggiungiNumeriPunti()
            ElseIf Pezzi(0) = "L" And UBound(Pezzi) = 2 Then
                Dim Primo = Split(Pezzi(1), ","), Secondo = Split(Pezzi(2), ",")
                If UBound(Primo) < 2 Or UBound(Secondo) < 3 Then Continue For
                NomeDelLayer = Secondo(UBound(Secondo))
                AggiungiLayer()
                NomeDelLayer = Secondo(UBound(Secondo))
                PartX = Val(Primo(2)) : PartY = Val(Primo(1)) : Partx2 = Val(Secondo(2)) : Party2 = Val(Secondo(1))
                AggiungiLinee()
            End If
        Next
        NomeParticella = "|"
    End Sub

    ''' <summary>ESTRATTOZIPTODXF: the ZIP is unpacked into JalraTro\ZipUnzip; each EMP in it
    ''' becomes a DXF beside the ZIP.</summary>
    Public Sub EstrattoZIPaDXF(NomeZIP As String)
        ' ZipUnzip is remade before extracting and, unless temporaries are kept, once more at the
        ' end.
        RifareZipUnzip()
        ZipFile.ExtractToDirectory(NomeZIP, CartellaJalraTro & "\ZipUnzip")
        ' EMPs are looked for in every subfolder, with the extension compared regardless of case.
        Dim Trovati = Directory.GetFiles(CartellaJalraTro & "\ZipUnzip", "*.*", SearchOption.AllDirectories).Where(Function(F) UCase(Path.GetExtension(F)) = ".EMP").ToList
        If Trovati.Count = 0 Then
            MsgBox("Nessun estratto EMP in " & NomeZIP)
            Exit Sub
        End If
        For Each NomeEMP In Trovati
            ' Each DXF is named after its EMP and placed beside the ZIP, e.g. D:\A\pacco.zip
            ' holding sub\F12.EMP gives D:\A\F12.DXF; two EMPs with the same name in different
            ' subfolders write the same DXF.
            Dim NomeDXF = Path.Combine(Path.GetDirectoryName(NomeZIP), Path.GetFileNameWithoutExtension(NomeEMP) & ".DXF")
            If MantieniTemporanei = 1 Then
                EstrattoEMPaDXF(NomeEMP, NomeDXF)
            Else
                ' Without temporaries the EMP and its PNG are first copied beside the ZIP, since
                ' EstrattoEMPaDXF looks for the PNG beside the EMP it is given.
                Dim NomeFuori = Path.ChangeExtension(NomeDXF, "EMP")
                File.Copy(NomeEMP, NomeFuori, True)
                If File.Exists(Path.ChangeExtension(NomeEMP, "PNG")) Then File.Copy(Path.ChangeExtension(NomeEMP, "PNG"), Path.ChangeExtension(NomeDXF, "PNG"), True)
                EstrattoEMPaDXF(NomeFuori, NomeDXF)
            End If
        Next
        If MantieniTemporanei <> 1 Then RifareZipUnzip()
    End Sub

    ''' <summary>MODULISTICADXF / PROPOSTAMODULISTICADXF: the Pregeo form PDF named in the TXT is read
    ''' as text, its booklet split (EsplodiPDFPubblicoPregeo, EsplodiLibretto) and the extract or
    ''' the proposal drawn into PDF.DXF or PDF_PROPOSTA.DXF.</summary>
    Public Sub ModulisticaADXF(FileNomePDF As String, Proposta As Boolean)
        If Not File.Exists(FileNomePDF) Then
            MsgBox("Il file " & FileNomePDF & " non è stato trovato!")
            Exit Sub
        End If
        ' The TXT holds the PDF path; line breaks are removed and spaces trimmed, so a path
        ' followed by a line break still reads as that path.
        Dim NomePDF = Trim(Replace(My.Computer.FileSystem.ReadAllText(FileNomePDF), vbCrLf, ""))
        ' The PDF is read as plain text.
        PDF_Modulistica = My.Computer.FileSystem.ReadAllText(NomePDF)
        EsplodiPDFPubblicoPregeo()
        AzzeraDXF()
        With LibrettoSplit
            If Proposta Then
                DisegnaEstratto(.PuntiProposta, .PuntiLProposta, .Righe7Proposta, .RigheLProposta)
                ' For D:\P\doc.pdf the proposal goes to D:\P\doc_PROPOSTA.DXF, and the extract
                ' below to D:\P\doc.DXF.
                ScriviDXF(Path.Combine(Path.GetDirectoryName(NomePDF), Path.GetFileNameWithoutExtension(NomePDF) & "_PROPOSTA.DXF"))
            Else
                DisegnaEstratto(.PuntiEstratto, .PuntiLEstratto, .Righe7Estratto, .RigheLEstratto)
                ScriviDXF(Path.ChangeExtension(NomePDF, "DXF"))
            End If
        End With
    End Sub
#End Region

#Region "CXF"
    ''' <summary>CXF2WEGIS: the CXF sheet becomes an extract AUTOALLESTITO (NAME.EMP with its 1x1
    ''' PNG, by CreaEstrattoVuoto) and then NAME.DXF.</summary>
    Public Sub CXFaDXF(NomeCXF As String, Optional NomeDXF As String = "")
        ' LeggiCXF must run first, because it sets CXFNordMax, CXFEstMin and CXFScala, which
        ' CreaEstrattoVuoto receives.
        Dim Righe = LeggiCXF(NomeCXF)
        Dim NomeEMP = Path.ChangeExtension(NomeCXF, "EMP")
        ' The EMP is written beside the CXF, replacing any of the same name.
        CreaEstrattoVuoto(NomeEMP, CXFNordMax, CXFEstMin, CXFScala)
        Dim Vuoto = My.Computer.FileSystem.ReadAllText(NomeEMP)
        Dim Pezzi = Split(Vuoto, vbCrLf)
        ' The CXF rows are inserted right after the first line of the empty extract, ahead of its
        ' other lines, and the file is rewritten as ASCII.
        My.Computer.FileSystem.WriteAllText(NomeEMP, Pezzi(0) & vbCrLf & Righe & Join(Pezzi.Skip(1).ToArray, vbCrLf), False, Encoding.ASCII)
        ' An empty NomeDXF lets EstrattoEMPaDXF put the DXF beside the EMP.
        EstrattoEMPaDXF(NomeEMP, NomeDXF)
    End Sub

    ''' <summary>
    ''' Set by LeggiCXF and read by CXFaDXF: the largest north and smallest east among parcel
    ''' vertices, and the original scale.
    ''' </summary>
    Private CXFNordMax As Double, CXFEstMin As Double, CXFScala As Double

    ''' <summary>Reads a CXF sheet (MAPPA, sheet name, SCALA ORIGINARIA, then BORDO, TESTO, SIMBOLO,
    ''' FIDUCIALE, LINEA records, EOF) into CXFDati and returns its extract rows: one "8|n|N|E|%|"
    ''' row a vertex, one "7|n|p1|...|%|name|name|area|" row a parcel outline (islands left out),
    ''' one "8|PF..|N|E|" row a fiducial point.</summary>
    Public Function LeggiCXF(NomeCXF As String) As String
        ' Every line is trimmed, so the record keywords match on their own.
        Dim Righe = File.ReadAllLines(NomeCXF).Select(Function(R) Trim(R)).ToArray
        Dim Foglio = If(Righe.Length > 1, Righe(1), "")
        With CXFDati
            .NomeFileCXF = NomeCXF
            ' Fixed positions in the sheet line, e.g. "X123_0012A": ComuneFiscale X123, section
            ' "_" turned into empty, Foglio4 0012, SoloFoglio 12, Allegato A, Foglio5 0012A; with
            ' no tenth character Foglio5 ends in 0.
            .ComuneFiscale = Mid(Foglio, 1, 4)
            .Sezione = Replace(Mid(Foglio, 5, 1), "_", "")
            .Comune = .ComuneFiscale & .Sezione
            .Foglio4 = Mid(Foglio, 6, 4)
            .SoloFoglio = CStr(Val(.Foglio4))
            .Allegato = Mid(Foglio, 10, 1)
            .Sviluppo = Mid(Foglio, 11, 1)
            .Foglio5 = .Foglio4 & If(.Allegato = "", "0", .Allegato)
            .ParticelleEMP = ""
        End With
        ' The extremes start at the opposite limits, so the first vertex sets both; with no vertex
        ' at all they are reset to 0 after the loop.
        CXFScala = 0 : CXFNordMax = Double.MinValue : CXFEstMin = Double.MaxValue
        ' Vertices are numbered 1, 2, ... in first-seen order, keyed by coordinates at three
        ' decimals, so a vertex shared by two parcels gets one number and one 8 row.
        Dim Numeri As New Dictionary(Of String, Integer)
        Dim Otto As New StringBuilder, Sette As New StringBuilder, Fiduciali As New StringBuilder
        ' Records start on the third line, after MAPPA and the sheet line.
        Dim i As Integer = 2
        ' Reads line k as a number, with a comma taken as the decimal point; a line past the end
        ' reads as 0.
        Dim Cifra = Function(k As Integer) If(k < Righe.Length, Val(Replace(Righe(k), ",", ".")), 0)
        While i < Righe.Length
            Select Case UCase(Righe(i))
                Case "SCALA ORIGINARIA"
                    CXFScala = Cifra(i + 1)
                    i += 2
                Case "BORDO"
                    Dim Codice = Righe(i + 1)
                    ' A BORDO record holds its code, the island count at +8, the total vertices at
                    ' +9, one line per island with its vertex count, then X and Y lines per vertex
                    ' with the outer ring first. E.g. 10 vertices and one island of 4 give 6 outer
                    ' vertices starting at i + 11, and the next record at i + 31.
                    Dim Isole = CInt(Cifra(i + 8))
                    Dim Vertici = CInt(Cifra(i + 9))
                    Dim Inizio = i + 10 + Isole
                    Dim Esterni = Vertici
                    For k = 0 To Isole - 1
                        Esterni -= CInt(Cifra(i + 10 + k))
                    Next
                    Dim Riga As New StringBuilder("7|" & Esterni & "|")
                    ListaGaussx.Clear() : ListaGaussy.Clear()
                    For k = 0 To Esterni - 1
                        Dim X = Cifra(Inizio + 2 * k), Y = Cifra(Inizio + 2 * k + 1)
                        Dim Chiave = Format(X, "0.000") & " " & Format(Y, "0.000")
                        If Not Numeri.ContainsKey(Chiave) Then
                            Numeri(Chiave) = Numeri.Count + 1
                            ' The 8 row puts north (Y) before east (X), at three decimals with a
                            ' dot, and is written only for a vertex not seen before.
                            Otto.Append("8|" & Numeri(Chiave) & "|" & Replace(Format(Y, "0.000"), ",", ".") & "|" & Replace(Format(X, "0.000"), ",", ".") & "|%|" & vbCrLf)
                            If Y > CXFNordMax Then CXFNordMax = Y
                            If X < CXFEstMin Then CXFEstMin = X
                        End If
                        Riga.Append(Numeri(Chiave) & "|")
                        ListaGaussx.Add(X) : ListaGaussy.Add(Y)
                    Next
                    AreaGauss = 0
                    ' Fewer than three vertices leave the area at 0; the area is written rounded
                    ' to a whole number.
                    If ListaGaussx.Count >= 3 Then CalcoloAreaGauss()
                    ' The code fills both name fields, giving a row like
                    ' "7|6|1|2|3|4|5|6|%|code|code|area|".
                    Sette.Append(Riga.ToString & "%|" & Codice & "|" & Codice & "|" & Format(AreaGauss, "0") & "|" & vbCrLf)
                    ' The record whose code equals the sheet line is drawn but not listed in
                    ' ParticelleEMP.
                    If Codice <> Foglio Then CXFDati.ParticelleEMP &= Codice & ","
                    i = Inizio + 2 * Vertici
                Case "FIDUCIALE"
                    Dim X = Cifra(i + 3), Y = Cifra(i + 4)
                    ' The name joins a two-digit number, characters 2 to 4 of Foglio4, the
                    ' allegato or 0, and ComuneFiscale: point 7 on sheet 0012 without allegato in
                    ' X123 gives PF07/0120/X123. DisegnaEstratto puts that name on ESTRATTO_PF.
                    ' Fiducials do not move CXFNordMax or CXFEstMin.
                    Fiduciali.Append("8|PF" & Format(Val(Righe(i + 1)), "00") & "/" & Mid(CXFDati.Foglio4, 2, 3) & If(CXFDati.Allegato = "", "0", CXFDati.Allegato) & "/" & CXFDati.ComuneFiscale & "|" &
                                     Replace(Format(Y, "0.000"), ",", ".") & "|" & Replace(Format(X, "0.000"), ",", ".") & "|" & vbCrLf)
                    i += 5
                Case "EOF"
                    Exit While
                Case Else
                    ' TESTO, SIMBOLO, LINEA and other records are passed over one line at a time,
                    ' so any data line reading exactly as a keyword is taken as a record start.
                    i += 1
            End Select
        End While
        If Numeri.Count = 0 Then CXFNordMax = 0 : CXFEstMin = 0
        CXFDati.RigaZero = "0|AUTOALLESTITO|0|" & CXFDati.Comune & "|" & CXFDati.Foglio5 & "|" & CXFDati.ParticelleEMP & "|"
        ' Rows come out as vertices, then fiducials, then parcel outlines.
        Return Otto.ToString & Fiduciali.ToString & Sette.ToString
    End Function

    ''' <summary>P7MTODXF (and a .P7M passed to CXF2WEGIS): the signed files are copied into C:\P7M, where
    ''' P7mTOTUS writes their content; the CXF and DXF found there are filed into ARCHIVI\CXF and ARCHIVI\DXF,
    ''' and each CXF there without its DXF is converted into ARCHIVI\DXF.</summary>
    ''' <summary>The names that Dir finds for Modello, sorted.</summary>
    Private Function FileInCartella(Modello As String) As List(Of String)
        Dim Nomi As New List(Of String)
        Dim Nome = Dir(Modello)
        While Nome <> ""
            Nomi.Add(Nome)
            Nome = Dir()
        End While
        ' Dir returns bare names without the folder; the list sorts as text, so "p10.PNG" comes
        ' before "p2.PNG".
        Nomi.Sort()
        Return Nomi
    End Function

    Public Sub P7MaDXF(NomiP7M As IEnumerable(Of String))
        ' Signed files are copied into the fixed folder C:\P7M, overwriting files of the same
        ' name.
        Directory.CreateDirectory("C:\P7M")
        For Each NomeP7M In NomiP7M
            File.Copy(NomeP7M, "C:\P7M\" & Path.GetFileName(NomeP7M), True)
        Next
        EstraiTuttoDaP7M()
        ' Stops when EstraiTuttoDaP7M leaves ContinuaSiNo at anything but 1.
        If ContinuaSiNo <> 1 Then Exit Sub
        For Each Estratto In FileInCartella("C:\P7M\*.*")
            Select Case UCase(Path.GetExtension(Estratto))
                Case ".CXF", ".DXF"
                    ' The extension without its dot picks the archive folder, e.g. F1.cxf goes to
                    ' ARCHIVI\CXF\F1.cxf.
                    File.Copy("C:\P7M\" & Estratto, CartellaJalraTro & "\ARCHIVI\" & Mid(UCase(Path.GetExtension(Estratto)), 2) & "\" & Estratto, True)
            End Select
        Next
        ' Every CXF in the archive without a DXF is converted, including those filed by earlier
        ' runs; CXFaDXF also leaves NAME.EMP beside each in ARCHIVI\CXF.
        For Each NomeCXF In Directory.GetFiles(CartellaJalraTro & "\ARCHIVI\CXF").Where(Function(F) UCase(Path.GetExtension(F)) = ".CXF")
            Dim NomeDXF = CartellaJalraTro & "\ARCHIVI\DXF\" & Path.GetFileNameWithoutExtension(NomeCXF) & ".DXF"
            If Not File.Exists(NomeDXF) Then CXFaDXF(NomeCXF, NomeDXF)
        Next
    End Sub
#End Region

#Region "Estratti VAX (raster)"
    ''' <summary>VAXPNGDXF: the raster map is georeferenced by the east and north of its upper left
    ''' corner and the size of a pixel (asked, with ChiediConfermaOCRSINO, since no reader of the
    ''' printed coordinates exists), written as NAME.EMP (AUTOALLESTITO), NAME.PGW and NAME.DXF.</summary>
    Public Sub VAXPNGaDXF(NomePNG As String, Optional Mosaico As Boolean = False)
        Dim Larghezza, Altezza As Integer
        ' Only the size is read, and the image is released at once so the file is not held open.
        Using Immagine = ImageFromFile(NomePNG)
            Larghezza = Immagine.Width : Altezza = Immagine.Height
        End Using
        With DecoMappa
            .NomePNG = NomePNG
            ' The prompts start from the previous answers kept in DecoMappa.
            .ParolaEst = InputBox("Coordinata Est dell'angolo in alto a sinistra", "Estratti2DXF", .ParolaEst)
            .ParolaNord = InputBox("Coordinata Nord dell'angolo in alto a sinistra", "Estratti2DXF", .ParolaNord)
            If .ScalaMappa = 0 Then .ScalaMappa = 1
            ' A scale of 0 is offered as 1; commas become dots because Val reads only a dot as the
            ' decimal point, so "0,5" gives 0.5 and not 0.
            .ScalaMappa = Val(Replace(InputBox("Dimensione del pixel in metri", "Estratti2DXF", Replace(.ScalaMappa.ToString, ",", ".")), ",", "."))
            .IEST = Val(Replace(.ParolaEst, ",", "."))
            .INORD = Val(Replace(.ParolaNord, ",", "."))
            ' A two-line EMP: the AUTOALLESTITO header, then INQUADRAMENTO with north, east and
            ' pixel size.
            .EMP = "0|AUTOALLESTITO|0|0|0|0|0|0|0|0|" & vbCrLf &
                   "6|INQUADRAMENTO|" & Replace(Format(.INORD, "0.000"), ",", ".") & "|" & Replace(Format(.IEST, "0.000"), ",", ".") & "|" & Replace(.ScalaMappa.ToString, ",", ".") & "|0|0|0|" & vbCrLf
            My.Computer.FileSystem.WriteAllText(Path.ChangeExtension(NomePNG, "EMP"), .EMP, False, Encoding.ASCII)
            EMPtoPGW(NomePNG, .EMP)
            AzzeraDXF()
            ' These are the lower-left and upper-right corners in ground units: 2000 by 1000
            ' pixels at 0.5 m with corner east 1000, north 5000 give east 1000 to 2000 and north
            ' 4500 to 5000.
            DisegnaContorno(.IEST, .INORD - Altezza * .ScalaMappa, .IEST + Larghezza * .ScalaMappa, .INORD)
            ScriviDXF(Path.ChangeExtension(NomePNG, "DXF"), Mosaico)
        End With
    End Sub

    ''' <summary>VAXPDFDXF: OK_pdftopng makes NAME.PNG beside the PDF, then as VAXPNGDXF.</summary>
    Public Sub VAXPDFaDXF(NomePDF As String)
        EStraiPNGDAPDF(NomePDF)
        Dim NomePNG = Path.ChangeExtension(NomePDF, "PNG")
        ' If no PNG appears beside the PDF, nothing more happens.
        If File.Exists(NomePNG) Then VAXPNGaDXF(NomePNG)
    End Sub

    ''' <summary>VAXPDF2DXF: PDFtoIMG turns every page of the PDF into a PNG in c:\docs; each is
    ''' copied beside the PDF as NAME_n.PNG and georeferenced, a mosaic when more than one.</summary>
    Public Sub VAXPDF2aDXF(NomePDF As String)
        PDFtoDXF(NomePDF)
        NumeroFileInCartella("c:\docs")
        Dim n As Integer = 0
        ' Pages are taken in sorted name order and numbered from 1, and each asks for its own
        ' georeferencing; the mosaic templates are used when DecoMappa.MosaicatoSiNo is above 1.
        For Each NomePNG In FileInCartella("c:\docs\*.PNG")
            n += 1
            Dim NomeNuovo = Path.Combine(Path.GetDirectoryName(NomePDF), Path.GetFileNameWithoutExtension(NomePDF) & "_" & n & ".PNG")
            File.Copy("c:\docs\" & NomePNG, NomeNuovo, True)
            VAXPNGaDXF(NomeNuovo, DecoMappa.MosaicatoSiNo > 1)
        Next
        ' c:\docs is emptied unless temporaries are kept.
        If MantieniTemporanei <> 1 Then VuotaDocs()
    End Sub

    ''' <summary>INCOLLADAPDF: the image copied from a PDF is taken from the clipboard
    ''' (Trasparenzia) into JalraTro\temp\INCOLLADAPDF.PNG, then as VAXPNGDXF.</summary>
    Public Sub IncollaDaPDFaDXF()
        If Clipboard.GetImage() Is Nothing Then
            MsgBox("Negli Appunti non c'è nessuna immagine!")
            Exit Sub
        End If
        ' The name is fixed, so each paste replaces the previous PNG and the EMP and DXF made from
        ' it.
        Dim NomePNG = CartellaJalraTro & "\temp\INCOLLADAPDF.PNG"
        Trasparenzia(NomePNG)
        VAXPNGaDXF(NomePNG)
    End Sub
#End Region
End Module
