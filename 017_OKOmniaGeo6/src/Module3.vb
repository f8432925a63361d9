' Converts the survey exported to the temp folder (a measurement booklet and a CSV of computed
' points) into a RILIEVO.DXC point-and-line list, then passes the matching RILIEVO.EMP to
' ESTRATTI2DXF.EXE. Everything goes to a per-year archive folder. Both temp exports are first
' copied there and read back as whole strings. An associated extract is copied in next, or a
' minimal one is generated. The booklet text is then parsed into four line sections, each joined
' to rows of the points CSV. These are concatenated and written as DXC before the external
' converter runs.
Imports System.IO

Module Module3
    ''' <summary>
    ''' The public module fields are shared with the rest of the program; the procedure below
    ''' neither reads nor writes them.
    ''' </summary>
    Public Codice5 As Long = 186
    Public Comando As String = ""
    Public NumeroElenco As Long
    Public NomePNGdaDXF As String
    Public EsaCodice5 As String
    Public EstMedia As String
    Public GeovisualizzaSiNo As Integer
    ''' <summary>
    ''' The text of Form1.Label1 is appended to "20" to name the year folder, so a label reading
    ''' "XY" gives ...\ARCHIVI\LibrettiElaborati\20XY\ and the fallback name "20XY".
    ''' </summary>
    Sub DaElaborazionePregeoaEStratto9999()
        Dim ElencoPuntiCSV, LibrettoMisure, CodiceGruppo, NomeEstrattoAssociato, Parametro, PuntiLibrettoCSV As String
        Dim Splittalibretto, Spiga5Splitta, Splittarighe, RigheElencoLibretto As Object
        Dim SegmentiRilievo As String = ""
        Dim TestoEMP As String = ""
        Dim NomeFileRilExt As String = ""
        Dim ElencoPunti As String = ""
        Dim NomeFileLibretto As String = ""
        Dim CodiceSPI, PuntoAttuale, PuntoSuccessivo, PuntiPoligono, SezioneFinale, TestoDXC As String
        Dim ContaLoop As Long
        Dim JJ, NumeroPuntiSpezzata As Integer
        Dim CartellaXRiferimento, AnnoRilevazione As String
        Dim Processo1 As Process
        CartellaXRiferimento = JalraTro.CartellaJalraTro & "\ARCHIVI\LibrettiElaborati\20" & Form1.Label1.Text & "\"
        AnnoRilevazione = "20" & Form1.Label1.Text
        Directory.CreateDirectory(CartellaXRiferimento)
        Dim ListaDeiPA As New List(Of String)
        ' Dir returns a non-empty name only when the file exists, so Kill is reached only for
        ' leftovers of an earlier run.
        If Dir(JalraTro.CartellaJalraTro & "\temp\9999.EMP", FileAttribute.Normal) <> "" Then Kill(JalraTro.CartellaJalraTro & "\temp\9999.EMP")
        If Dir(JalraTro.CartellaJalraTro & "\temp\9999.PNG", FileAttribute.Normal) <> "" Then Kill(JalraTro.CartellaJalraTro & "\temp\9999.PNG")
        If Dir(JalraTro.CartellaJalraTro & "\temp\9999.dat", FileAttribute.Normal) <> "" Then Kill(JalraTro.CartellaJalraTro & "\temp\9999.dat")
        If Dir(JalraTro.CartellaJalraTro & "\temp\LIBRETTO.DAT", FileAttribute.Normal) <> "" Then Kill(JalraTro.CartellaJalraTro & "\temp\LIBRETTO.DAT")
        ' The booklet export is copied only when present; if it is absent, a RILIEVO.DAT already
        ' in the same year folder is what gets read below.
        If Dir(JalraTro.CartellaJalraTro & "\TEMP\ESPORTA_LIBRETTO.TXT", FileAttribute.Normal) <> "" Then
            FileCopy(JalraTro.CartellaJalraTro & "\TEMP\ESPORTA_LIBRETTO.TXT", CartellaXRiferimento & "RILIEVO.DAT")
        End If
        If Dir(JalraTro.CartellaJalraTro & "\TEMP\ESPORTA_PUNTI_ELABORATI.TXT", FileAttribute.Normal) <> "" Then
            ' Without the computed points there is nothing to join coordinates to, so the
            ' procedure stops here, after the temp cleanup.
            FileCopy(JalraTro.CartellaJalraTro & "\TEMP\ESPORTA_PUNTI_ELABORATI.TXT", CartellaXRiferimento & "RILIEVO.CSV")   'PREGEO10 MODIFICA
        Else
            MsgBox("Punti Elaborati non trovati!")
            Exit Sub
        End If
        ElencoPuntiCSV = My.Computer.FileSystem.ReadAllText(CartellaXRiferimento & "RILIEVO.CSV")   'PREGEO10 MODIFICA
        If Dir(CartellaXRiferimento & "RILIEVO.DAT", FileAttribute.Normal) <> "" Then
            LibrettoMisure = My.Computer.FileSystem.ReadAllText(CartellaXRiferimento & "RILIEVO.DAT")    'PREGEO10 MODIFICA
        Else
            MsgBox("Libretto non trovato!")
            Exit Sub
        End If
        ' Pregeo.ChiudiPregeoInEsecuzione is called only once both inputs have been read.
        Pregeo.ChiudiPregeoInEsecuzione()

        If Dir(JalraTro.CartellaJalraTro & "\TEMP\ASSOCIA_ESTRATTO.TXT", FileAttribute.Normal) <> "" Then   'PREGEO10 MODIFICA
            NomeFileRilExt = My.Computer.FileSystem.ReadAllText(JalraTro.CartellaJalraTro & "\TEMP\ASSOCIA_ESTRATTO.TXT")
            NomeFileRilExt = UCase(NomeFileRilExt)
            ' The trailing CR/LF is removed so the name can be appended directly to a folder path.
            NomeFileRilExt = Replace(NomeFileRilExt, Chr(13) & Chr(10), "")
        End If


        ' A name from ASSOCIA_ESTRATTO.TXT is in the extracts folder; the extract chosen through OK_Estratti comes as a full path.
        Dim CartellaRilExt As String = Pregeo.CartellaEstratti
        If NomeFileRilExt = "" OrElse Dir(Pregeo.CartellaEstratti & NomeFileRilExt, FileAttribute.Normal) = "" Then
            If MsgBox("Nessun EStratto Associato a questo Libretto!" & vbNewLine & vbNewLine & "Vuoi associare un EStratto Georeferenziato?", vbYesNo) = vbYes Then
                Parametro = "ASSOCIA"
                Processo1 = Process.Start(Application.StartupPath & "\OK_Estratti.exe", Parametro)
                Processo1.WaitForExit()
                If Dir(JalraTro.CartellaJalraTro & "\TEMP\ESTRATTOASSOCIATO.txt", FileAttribute.Normal) <> "" Then   'PREGEO10 MODIFICA
                    NomeEstrattoAssociato = My.Computer.FileSystem.ReadAllText(JalraTro.CartellaJalraTro & "\TEMP\ESTRATTOASSOCIATO.txt")
                    ' OK_Estratti.exe reports its choice through ESTRATTOASSOCIATO.txt; the
                    ' extension is forced to EMP, and the folder is cleared because that value is
                    ' already a full path.
                    NomeFileRilExt = Path.ChangeExtension(NomeEstrattoAssociato, "EMP")
                    CartellaRilExt = ""
                End If
            End If
        End If

        ' Fallback when no extract file is reachable: builds a two-record EMP from fields 1 and 2
        ' of the first CSV row (a row "A,B,C" yields "6|INQUADRAMENTO|B|C|1|0|0|0|") plus a 1x1
        ' PNG.
        If NomeFileRilExt = "" OrElse Dir(CartellaRilExt & NomeFileRilExt, FileAttribute.Normal) = "" Then
            NomeFileRilExt = AnnoRilevazione
            Splittarighe = Split(ElencoPuntiCSV, Chr(13) & Chr(10))
            Spiga5Splitta = Split(CStr(Splittarighe(0)), ",")
            TestoEMP = "0|AUTOALLESTITO|0|0|0|0|0|0|0|0|" & vbNewLine & "6|INQUADRAMENTO|" & Spiga5Splitta(1) & "|" & Spiga5Splitta(2) & "|1|0|0|0|" & vbNewLine   'PREGEO11 MODIFICA
            My.Computer.FileSystem.WriteAllText(CartellaXRiferimento & "RILIEVO.EMP", TestoEMP, False, System.Text.Encoding.ASCII)
            RoutineComuni.CreaImmagine1x1(CartellaXRiferimento & "RILIEVO.PNG")
        End If
        ' Copies the EMP and, when present, the PNG of the same name, overwriting any
        ' RILIEVO.EMP/PNG already in the year folder.
        If Dir(CartellaRilExt & NomeFileRilExt, FileAttribute.Normal) <> "" Then
            FileCopy(CartellaRilExt & NomeFileRilExt, CartellaXRiferimento & "RILIEVO.EMP")
            NomeFileRilExt = Path.ChangeExtension(NomeFileRilExt, "PNG")
            If Dir(CartellaRilExt & NomeFileRilExt, FileAttribute.Normal) <> "" Then FileCopy(CartellaRilExt & NomeFileRilExt, CartellaXRiferimento & "RILIEVO.PNG")
        End If

        ' Only the booklet text before the first "6|ESTRATTO DI MAPPA|" block is parsed from here
        ' on.
        Splittarighe = Split(LibrettoMisure, "6|ESTRATTO DI MAPPA|")
        LibrettoMisure = Splittarighe(0)

        CodiceGruppo = ""
        Splittarighe = Split(LibrettoMisure, Chr(13) & Chr(10))
        ' Like every split loop here, this stops at UBound - 1, so the last line is processed only
        ' when the text ends with CR/LF.
        For ContaLoop = 0 To UBound(Splittarighe) - 1
            ' Val reads the leading record number, so only type-7 lines qualify; position 1 holds
            ' the "7", so InStr < 2 drops any line containing %, @, #, * or L anywhere.
            If Val(Splittarighe(ContaLoop)) = 7 And InStr(CStr(Splittarighe(ContaLoop)), "%") < 2 And InStr(CStr(Splittarighe(ContaLoop)), "@") < 2 And InStr(CStr(Splittarighe(ContaLoop)), "#") < 2 And InStr(CStr(Splittarighe(ContaLoop)), "*") < 2 And InStr(CStr(Splittarighe(ContaLoop)), "L") < 2 Then
                SegmentiRilievo = SegmentiRilievo & Splittarighe(ContaLoop) & vbNewLine
            End If
        Next ContaLoop

        PuntoAttuale = ""
        Splittarighe = Split(SegmentiRilievo, Chr(13) & Chr(10))
        SegmentiRilievo = ""
        ' Rebuilds SegmentiRilievo as "from to RILIEVO_code" lines, one per consecutive pair of
        ' points.
        For ContaLoop = 0 To UBound(Splittarighe) - 1
            Spiga5Splitta = Split(CStr(Splittarighe(ContaLoop)), "|")
            If Mid(CStr(Splittarighe(ContaLoop)), 1, 4) = "7|0|" Then
                ' For "7|0|12|13|14|ABC|", UBound is 6, so there are 3 points and the code is
                ' field 5 ("ABC"), giving segments prev-12, 12-13 and 13-14.
                NumeroPuntiSpezzata = UBound(Spiga5Splitta) - 3  'a 3 punti origine compreso estremo
                CodiceSPI = Spiga5Splitta(NumeroPuntiSpezzata + 2)
                For JJ = 2 To NumeroPuntiSpezzata + 1 'll primo non c'è per confrontare con nessuno e l'ultimo è l'estremo
                    PuntoSuccessivo = Spiga5Splitta(JJ)
                    ' PuntoAttuale carries over from the previous line, so a "7|0|" line continues
                    ' the chain from that line's last point; on the very first line it starts as
                    ' an empty name.
                    SegmentiRilievo = SegmentiRilievo & PuntoAttuale & " " & PuntoSuccessivo & " RILIEVO_" & CodiceSPI & vbNewLine
                    PuntoAttuale = PuntoSuccessivo
                Next JJ
            Else
                'ESCLUSIONE PARTI  CHIUSE
                For JJ = 2 To UBound(Spiga5Splitta) - 1 'll primo non c'è per confrontare con nessuno e l'ultimo è l'estremo
                    ' The point count is the run of fields, starting at index 2, that begin with
                    ' PF or are numeric; if no other field follows, the count from the previous
                    ' line is kept.
                    If Mid(CStr(Spiga5Splitta(JJ)), 1, 2) <> "PF" And Not IsNumeric(Spiga5Splitta(JJ)) Then
                        NumeroPuntiSpezzata = JJ - 2
                        Exit For
                    End If
                Next JJ
                ' With a count of N capped at 10, fields 2..N+1 are joined pairwise, giving N-1
                ' segments; "7|1|10|11|PF01|XY|" gives 10-11 and 11-PF01 with code XY.
                If NumeroPuntiSpezzata > 10 Then NumeroPuntiSpezzata = 10
                CodiceSPI = Spiga5Splitta(NumeroPuntiSpezzata + 2)
                For JJ = 2 To NumeroPuntiSpezzata
                    PuntoAttuale = Spiga5Splitta(JJ)
                    PuntoSuccessivo = Spiga5Splitta(JJ + 1)
                    SegmentiRilievo = SegmentiRilievo & PuntoAttuale & " " & PuntoSuccessivo & " RILIEVO_" & CodiceSPI & vbNewLine
                    PuntoAttuale = PuntoSuccessivo
                Next JJ
            End If
        Next ContaLoop

        Splittalibretto = Split(ElencoPuntiCSV, Chr(13) & Chr(10))
        Splittarighe = Split(SegmentiRilievo, Chr(13) & Chr(10))
        CodiceGruppo = ""
        ' Each segment becomes "L|<CSV row of first point>|<CSV row of second
        ' point>,RILIEVO_code"; a row matches only when it starts with the point name followed by
        ' a comma.
        For ContaLoop = 0 To UBound(Splittarighe) - 1
            Spiga5Splitta = Split(CStr(Splittarighe(ContaLoop)), " ")
            For JJ = 0 To UBound(Splittalibretto) - 1
                If InStr(CStr(Splittalibretto(JJ)), CStr(Spiga5Splitta(0) & ",")) = 1 Then
                    CodiceGruppo = CodiceGruppo & "L|" & Splittalibretto(JJ)
                End If
            Next JJ
            For JJ = 0 To UBound(Splittalibretto) - 1
                If InStr(CStr(Splittalibretto(JJ)), CStr(Spiga5Splitta(1) & ",")) = 1 Then
                    CodiceGruppo = CodiceGruppo & "|" & Splittalibretto(JJ) & "," & Spiga5Splitta(2) & vbNewLine
                End If
            Next JJ
        Next ContaLoop
        SegmentiRilievo = CodiceGruppo

        Splittalibretto = Split(ElencoPuntiCSV, Chr(13) & Chr(10))
        PuntiLibrettoCSV = ""
        CodiceGruppo = ""
        PuntiPoligono = ""
        Splittarighe = Split(LibrettoMisure, Chr(13) & Chr(10))
        For ContaLoop = 0 To UBound(Splittarighe) - 1
            ' PuntiPoligono collects field 1 of every type-1 line, separated by spaces.
            If Val(Splittarighe(ContaLoop)) = 1 Then
                Spiga5Splitta = Split(CStr(Splittarighe(ContaLoop)), "|")
                PuntiPoligono = PuntiPoligono & Spiga5Splitta(1) & " "
            End If
        Next ContaLoop

        ListaDeiPA.Clear()
        Splittarighe = Split(LibrettoMisure, Chr(13) & Chr(10))
        For ContaLoop = 0 To UBound(Splittarighe) - 1
            Spiga5Splitta = Split(CStr(Splittarighe(ContaLoop)), "|")
            ' Collects field 1 of every line whose point name begins with PF or whose text
            ' contains "[P.A.]".
            If Mid(Spiga5Splitta(1), 1, 2) = "PF" Or InStr(Splittarighe(ContaLoop), "[P.A.]") > 0 Then
                ListaDeiPA.Add(Spiga5Splitta(1))
            End If
        Next ContaLoop
        ' Sorting makes duplicates adjacent; walking backwards lets RemoveAt run without shifting
        ' the entries still to be compared.
        ListaDeiPA.Sort()
        For ContaLoop = ListaDeiPA.Count - 1 To 1 Step -1
            If ListaDeiPA(ContaLoop) = ListaDeiPA(ContaLoop - 1) Then ListaDeiPA.RemoveAt(ContaLoop)
        Next ContaLoop
        ' Pairs every distinct point with each later one, so 4 points give 6 "A|B" lines.
        For ContaLoop = 0 To ListaDeiPA.Count - 2
            For JJ = ContaLoop + 1 To ListaDeiPA.Count - 1
                ElencoPunti = ElencoPunti & ListaDeiPA.Item(ContaLoop) & "|" & ListaDeiPA.Item(JJ) & vbNewLine
            Next JJ
        Next ContaLoop
        RigheElencoLibretto = Split(ElencoPunti, Chr(13) & Chr(10))

        CodiceGruppo = ""
        Splittalibretto = Split(ElencoPuntiCSV, Chr(13) & Chr(10))
        For ContaLoop = 0 To UBound(RigheElencoLibretto) - 1
            Splittarighe = Split(CStr(RigheElencoLibretto(ContaLoop)), "|")
            For JJ = 0 To UBound(Splittalibretto) - 1
                ' Unlike the other joins, this match is not anchored to the start of the row: any
                ' CSV row containing the name anywhere is taken.
                If InStr(CStr(Splittalibretto(JJ)), CStr(Splittarighe(0))) > 0 Then   'PREGEO10 MODIFICA
                    CodiceGruppo = CodiceGruppo & "L|" & Splittalibretto(JJ)
                End If
            Next JJ
            For JJ = 0 To UBound(Splittalibretto) - 1
                If InStr(CStr(Splittalibretto(JJ)), CStr(Splittarighe(1))) > 0 Then   'PREGEO10 MODIFICA
                    CodiceGruppo = CodiceGruppo & "|" & Splittalibretto(JJ) & ",RILIEVO_MI" & vbNewLine    'PREGEO10 MODIFICA
                End If
            Next JJ
        Next ContaLoop
        ElencoPunti = CodiceGruppo

        Splittarighe = Split(LibrettoMisure, Chr(13) & Chr(10))
        CodiceGruppo = ""
        ' The trailing space after each name lets the test at 212 match "name " against this list.
        For ContaLoop = 0 To UBound(Splittarighe) - 1   'ESTRAZIONE PRIMO PUNTO SPEZZATA
            If Val(Splittarighe(ContaLoop)) = 1 Then
                Spiga5Splitta = Split(CStr(Splittarighe(ContaLoop)), "|")
                CodiceGruppo = CodiceGruppo & Spiga5Splitta(1) & " "
            End If
        Next ContaLoop

        ' A type-1 line sets the current station in NomeFileLibretto; each following type-2 line
        ' is an observation from that station.
        For ContaLoop = 0 To UBound(Splittarighe) - 1   'ESTRAZIONE SECONDO PUNTO SPEZZATA
            If Val(Splittarighe(ContaLoop)) = 1 Then
                Spiga5Splitta = Split(CStr(Splittarighe(ContaLoop)), "|")
                NomeFileLibretto = CStr(Spiga5Splitta(1))
            End If
            If Val(Splittarighe(ContaLoop)) = 2 Then
                Spiga5Splitta = Split(CStr(Splittarighe(ContaLoop)), "|")
                ' An observation is kept when its target is itself a station, begins with PF or
                ' carries "[P.A.]".
                If InStr(CodiceGruppo, CStr(Spiga5Splitta(1) & " ")) > 0 _
                    Or Mid(Spiga5Splitta(1), 1, 2) = "PF" _
                    Or InStr(Splittarighe(ContaLoop), "[P.A.]") > 0 Then    'AL PUNTO D'ESTREMO , alle spezzate chiuse, e ai punti di confine aggiungi gli estremi
                    ' Ordering each pair by Val writes the same link seen from either end
                    ' identically: station 5 to point 3 and station 3 to point 5 both give "3|5|".
                    ' A name such as "PF01" has Val 0, so it goes first.
                    If Val(NomeFileLibretto) < Val(Spiga5Splitta(1)) Then
                        PuntiLibrettoCSV = PuntiLibrettoCSV & NomeFileLibretto & "|" & Spiga5Splitta(1) & "|" & vbNewLine
                    Else
                        PuntiLibrettoCSV = PuntiLibrettoCSV & Spiga5Splitta(1) & "|" & NomeFileLibretto & "|" & vbNewLine
                    End If
                End If
            End If
        Next ContaLoop

        SezioneFinale = PuntiLibrettoCSV

        ListaDeiPA.Clear()
        Splittarighe = Split(SezioneFinale, Chr(13) & Chr(10))
        For ContaLoop = 0 To UBound(Splittarighe) - 1
            ListaDeiPA.Add(Splittarighe(ContaLoop))
        Next ContaLoop
        ' Removes the identical pairs produced by that ordering before they are joined to
        ' coordinates as RILIEVO_SC lines.
        ListaDeiPA.Sort()
        For ContaLoop = ListaDeiPA.Count - 1 To 1 Step -1
            If ListaDeiPA(ContaLoop) = ListaDeiPA(ContaLoop - 1) Then ListaDeiPA.RemoveAt(ContaLoop)
        Next ContaLoop
        SezioneFinale = ""
        For ContaLoop = 0 To ListaDeiPA.Count - 1
            SezioneFinale = SezioneFinale & ListaDeiPA.Item(ContaLoop) & vbNewLine
        Next ContaLoop

        CodiceGruppo = ""
        RigheElencoLibretto = Split(SezioneFinale, Chr(13) & Chr(10))
        Splittalibretto = Split(ElencoPuntiCSV, Chr(13) & Chr(10))
        For ContaLoop = 0 To UBound(RigheElencoLibretto) - 1
            Splittarighe = Split(CStr(RigheElencoLibretto(ContaLoop)), "|")
            For JJ = 0 To UBound(Splittalibretto) - 1
                ' Same anchored "name," join as the segments, with every line tagged RILIEVO_SC.
                If InStr(CStr(Splittalibretto(JJ)), CStr(Splittarighe(0) & ",")) = 1 Then 'PREGEO10 MODIFICA
                    CodiceGruppo = CodiceGruppo & "L|" & Splittalibretto(JJ)
                End If
            Next JJ
            For JJ = 0 To UBound(Splittalibretto) - 1
                If InStr(CStr(Splittalibretto(JJ)), CStr(Splittarighe(1) & ",")) = 1 Then 'PREGEO10 MODIFICA
                    CodiceGruppo = CodiceGruppo & "|" & Splittalibretto(JJ) & "," & "RILIEVO_SC" & vbNewLine 'PREGEO10 MODIFICA
                End If
            Next JJ
        Next ContaLoop
        SezioneFinale = CodiceGruppo

        'RILIEVO_ di PD di PREGEO10
        Splittarighe = Split(ElencoPuntiCSV, Chr(13) & Chr(10))
        For ContaLoop = 0 To UBound(Splittarighe) - 1
            ' A row containing "PF" anywhere gets RILIEVO_PF and the others RILIEVO_NP, and every
            ' row is prefixed "P|". The empty piece after a final CR/LF is skipped, so Join keeps
            ' the trailing line break.
            If InStr(CStr(Splittarighe(ContaLoop)), "PF") > 0 Then
                Splittarighe(ContaLoop) = Splittarighe(ContaLoop) & ",RILIEVO_PF"
            Else
                Splittarighe(ContaLoop) = Splittarighe(ContaLoop) & ",RILIEVO_NP"
            End If
            Splittarighe(ContaLoop) = "P|" & Splittarighe(ContaLoop)
        Next ContaLoop


        ElencoPuntiCSV = Join(Splittarighe, Chr(13) & Chr(10))

        ' Sections follow in a fixed order: P point rows, then the L lines from type-7 records,
        ' then the RILIEVO_MI pairs and the RILIEVO_SC links; each section relies on ending with
        ' CR/LF.
        TestoDXC = ElencoPuntiCSV & SegmentiRilievo & ElencoPunti & SezioneFinale
        My.Computer.FileSystem.WriteAllText(CartellaXRiferimento & "RILIEVO.DXC", TestoDXC, False, System.Text.Encoding.ASCII)

        Dim objProcess As System.Diagnostics.Process
        ' The converter is started on the EMP path in the year folder, and WaitForExit holds this
        ' procedure until it finishes.
        objProcess = System.Diagnostics.Process.Start(Application.StartupPath & "\ESTRATTI2DXF.EXE", CartellaXRiferimento & "RILIEVO.EMP")
        objProcess.WaitForExit()
    End Sub

End Module
