' Splits the cadastral extract text in LibrettoSplit.Estratto into buffers by record type, then
' builds a plain-text report in LibrettoSplit.EstrattoReport. One pass classifies each line by its
' leading record number and markers. Later steps read header fields from the 0 record, take a
' bounding box and mean from the % points, keep L polylines whose vertices lie inside that box,
' and count records. They also flag a disallowed character, list point pairs at most 0.1 apart
' and, for multi-parcel extracts, test % points against unique polyline edges. State passes
' through LibrettoSplit and the module-level ContinuaSiNo.
Partial Module Pregeo
    Sub EsplodiEstratto()
        With LibrettoSplit
            ' Exits without touching any buffer when there is no text or it does not start with a
            ' "0|" header record, so the previous results stay in place.
            If .Estratto = "" Then Exit Sub
            If Mid(.Estratto, 1, 2) <> "0|" Then Exit Sub
            Dim Est As Object

            ' Est is an Object that is reused below for several different Split results, each read
            ' with late binding.
            Est = Split(.Estratto, vbCrLf)

            ' Every buffer is cleared because the loop only appends to them; without this, a
            ' second call would accumulate lines from the previous extract.
            .Estratto0 = ""
            .Estratto8 = ""
            .EstrattoPF8 = ""
            .Estratto7 = ""
            .EstrattoPFCART = ""
            .EstrattoDITTA = ""
            .EstrattoDISTANZA = ""
            .EstrattoDISTORSIONE = ""
            .EstrattoSCALAORIGINARIA = ""
            .EstrattoINQUADRAMENTO = ""
            .EstrattoPARTICELLA = ""
            .Righe7Estratto = ""
            .RigheLEstratto = ""
            .PuntiEstratto = ""
            .PuntiLEstratto = ""
            .PuntiTEstratto = ""
            .PuntiSEstratto = ""
            .EstrattoZona = ""
            Dim i As Long, J As Long, X As String, Pt
            Dim UltimaRiga As Long
            ' Stops one short of the last element: when the text ends with CRLF that element is
            ' the empty tail, and when it does not, the final unterminated line is never
            ' classified.
            UltimaRiga = UBound(Est) - 1
            For i = 0 To UltimaRiga
                X = Est(i)
                ' Tested before the numeric type, so PF lines go only to EstrattoPF8 and never
                ' reach Estratto8 or the point lists.
                If InStr(X, "8|PF") > 0 Then
                    .EstrattoPF8 = .EstrattoPF8 + X + vbCrLf
                Else
                    ' Val reads the leading number and stops at the first "|", so "8|12|..."
                    ' yields 8.
                    If Val(X) = 8 Then
                        .Estratto8 = .Estratto8 + X + vbCrLf
                        ' Markers are searched anywhere in the line and tested in the order %, L,
                        ' T, S, and the first hit decides the list; a line holding both % and L
                        ' counts only as a % point.
                        If InStr(X, "%") > 0 Then
                            .PuntiEstratto = .PuntiEstratto + X + vbCrLf
                        ElseIf InStr(X, "L") > 0 Then
                            .PuntiLEstratto = .PuntiLEstratto + X + vbCrLf
                        ElseIf InStr(X, "T") > 0 Then
                            .PuntiTEstratto = .PuntiTEstratto + X + vbCrLf
                        ElseIf InStr(X, "S") > 0 Then
                            .PuntiSEstratto = .PuntiSEstratto + X + vbCrLf
                        End If
                    Else
                        If Val(X) = 7 Then
                            .Estratto7 = .Estratto7 + X + vbCrLf
                            If InStr(X, "%") > 0 Then
                                .Righe7Estratto = .Righe7Estratto + X + vbCrLf
                            ElseIf InStr(X, "L") > 0 Then
                                .RigheLEstratto = .RigheLEstratto + X + vbCrLf
                            End If
                        Else
                            ' Val also returns 0 for a line with no leading digits, so a blank
                            ' line inside the text lands here as well.
                            If Val(X) = 0 Then
                                .Estratto0 = .Estratto0 + X + vbCrLf
                            Else
                                ' Type-6 lines are told apart by keyword; a line matching none of
                                ' these keywords is dropped.
                                If InStr(X, "6|PFCART|") > 0 Then
                                    .EstrattoPFCART = .EstrattoPFCART + X + vbCrLf
                                Else
                                    If InStr(X, "6|DITTA|") > 0 Then
                                        .EstrattoDITTA = .EstrattoDITTA + X + vbCrLf
                                    Else
                                        If InStr(X, "6|PARTICELLA|") > 0 Then
                                            .EstrattoPARTICELLA = .EstrattoPARTICELLA + X + vbCrLf
                                        Else
                                            If InStr(X, "6|DISTANZA|") > 0 Then
                                                .EstrattoDISTANZA = .EstrattoDISTANZA + X + vbCrLf
                                            Else
                                                If InStr(X, "6|DISTORSIONE|") > 0 Then
                                                    .EstrattoDISTORSIONE = .EstrattoDISTORSIONE + X + vbCrLf
                                                Else
                                                    ' Unlike the other type-6 buffers, these three are
                                                    ' assigned rather than appended, so only the last
                                                    ' matching line is kept.
                                                    If InStr(X, "6|SCALAORIGINARIA|") > 0 Then
                                                        .EstrattoSCALAORIGINARIA = X + vbCrLf
                                                    Else
                                                        If InStr(X, "6|INQUADRAMENTO|") > 0 Then
                                                            .EstrattoINQUADRAMENTO = X + vbCrLf
                                                        Else
                                                            If InStr(X, "6|ZONA|") > 0 Then
                                                                .EstrattoZona = X + vbCrLf
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            Next
            ' Fields are read from the start of Estratto0, so they come from the first 0 line: 1
            ' is the date, 3 the comune code, 4 the foglio, 5 the mappali and 6 the province
            ' sigla, which seeds three members.
            Est = Split(.Estratto0, "|")
            .EstrattoData = Est(1)
            .PregeoSiglaProvDiComp = Est(6)
            .EstrattoComune = Est(3)
            .EstrattoFoglio = Est(4)
            .EstrattoMappali = Est(5)
            .EstrattoProvincia = Est(6)
            .EstrattoProvinciaEstesa = Est(6)
            ' These calls run before the report is written because the report lines below read
            ' EstrattoComuneEsteso and EstrattoProvinciaEstesa.
            ComuneDaCodice(.EstrattoComune)
            DaSiglaAProvincia(.PregeoSiglaProvDiComp)
            DaSiglaAProvincia(.EstrattoProvinciaEstesa)


            ' The appended comma makes UBound equal the number of comma-separated mappali: "12,15"
            ' becomes "12,15," with three elements and UBound 2.
            Est = Split(.EstrattoMappali + ",", ",")
            .EstrattoReport = "Estratto        : " + .EstrattoNome + vbCrLf
            .EstrattoReport = .EstrattoReport + "Provincia di    : " + .EstrattoProvinciaEstesa + " - (" + .EstrattoProvincia + ")" + vbCrLf
            .EstrattoReport = .EstrattoReport + "Comune di       : " + .EstrattoComuneEsteso + " - (" + .EstrattoComune + ")" + vbCrLf
            .EstrattoReport = .EstrattoReport + "Foglio          : " + .EstrattoFoglio + vbCrLf
            .EstrattoReport = .EstrattoReport + "Mappali riga 0  : (" + UBound(Est).ToString + ") " + .EstrattoMappali + vbCrLf
            ' Shows characters 1-2, 3-4 and 5-8 of the date field separated by " - ".
            .EstrattoReport = .EstrattoReport + "Rilasciato il   : " + Mid(.EstrattoData, 1, 2) + " - " + Mid(.EstrattoData, 3, 2) + " - " + Mid(.EstrattoData, 5, 4) + vbCrLf
            Dim Ctrs As String

            ' Field 2 of an 8 record is read as Y and field 3 as X; the first point seeds every
            ' minimum and maximum so that the loop only widens them.
            If Trim(.PuntiEstratto) <> "" Then
                Est = Split(.PuntiEstratto, vbCrLf)
                Pt = Split(Est(0), "|")
                .EStrattoEstMin = Val(Pt(3))
                .EstrattoEstMax = Val(Pt(3))
                .Ingombro8X1 = Val(Pt(3))
                .Ingombro8Y1 = Val(Pt(2))
                .Ingombro8X2 = Val(Pt(3))
                .Ingombro8Y2 = Val(Pt(2))
                Dim UltimaRiga1 As Long
                UltimaRiga1 = UBound(Est) - 1
                For J = 0 To UltimaRiga1
                    Pt = Split(Est(J), "|")
                    If Val(Pt(3)) < .EStrattoEstMin Then .EStrattoEstMin = Val(Pt(3))
                    If Val(Pt(3)) > .EstrattoEstMax Then .EstrattoEstMax = Val(Pt(3))
                    If Val(Pt(3)) < .Ingombro8X1 Then .Ingombro8X1 = Val(Pt(3))
                    If Val(Pt(3)) > .Ingombro8X2 Then .Ingombro8X2 = Val(Pt(3))
                    If Val(Pt(2)) < .Ingombro8Y1 Then .Ingombro8Y1 = Val(Pt(2))
                    If Val(Pt(2)) > .Ingombro8Y2 Then .Ingombro8Y2 = Val(Pt(2))
                Next
                ' Midpoint of the X range, e.g. min 1000 and max 1501 give 1250.5, which Int then
                ' truncates to 1250; with no % points the value comes from field 3 of the
                ' INQUADRAMENTO line instead.
                .EstrattoEstMedia = (.EStrattoEstMin + .EstrattoEstMax) / 2
            Else
                Pt = Split(.EstrattoINQUADRAMENTO, "|")
                .EstrattoEstMedia = Pt(3)
            End If
            .EstrattoEstMedia = Int(.EstrattoEstMedia)
            'Punti interni a quadrante 8 mm

            Est = Split(.PuntiLEstratto, vbCrLf)
            .PuntiInterniLEstratto = ""
            Dim UltimaRiga2 As Long
            UltimaRiga2 = UBound(Est) - 1
            For i = 0 To UltimaRiga2
                Pt = Split(Est(i), "|")
                ' The comparisons are strict, so an L point lying exactly on the bounding-box edge
                ' is not kept as internal.
                If Val(Pt(3)) > .Ingombro8X1 And Val(Pt(3)) < .Ingombro8X2 And
                    Val(Pt(2)) > .Ingombro8Y1 And Val(Pt(2)) < .Ingombro8Y2 Then
                    .PuntiInterniLEstratto = .PuntiInterniLEstratto & Est(i) & vbCrLf
                End If
            Next
            ' Lines are walked backwards so that "7|0|" continuation lines, which follow their
            ' head line, are gathered into Ctrs before the head is reached.
            Est = Split(.RigheLEstratto, vbCrLf)
            .RigheLEStrattoUniche = ""
            Ctrs = ""
            Dim u As String
            Dim UltimaRiga3 As Long, UltimoVertice As Long
            UltimaRiga3 = UBound(Est) - 1
            For i = UltimaRiga3 To 0 Step -1
                If Mid(Est(i), 1, 4) = "7|0|" Then
                    ' Mid from character 5 with length Len-7 drops the four-character "7|0|"
                    ' prefix and the last three characters.
                    Ctrs = Mid(Est(i), 5, Len(Est(i)) - 7) + Ctrs
                Else
                    ' Continuation text is spliced into the head line just before its final three
                    ' characters, which stay at the end of the joined line u.
                    u = Mid(Est(i), 1, Len(Est(i)) - 3) + Ctrs + Right(Est(i), 3)
                    Pt = Split(u, "|")
                    ' ContinuaSiNo becomes -1 as soon as any vertex from field 2 to UBound-2 has
                    ' no "8|id|" entry among the internal L points; only polylines that pass are
                    ' kept in RigheLEStrattoUniche.
                    ContinuaSiNo = 1
                    UltimoVertice = UBound(Pt) - 2
                    For J = 2 To UltimoVertice
                        If InStr(.PuntiInterniLEstratto, "8|" & Pt(J) & "|") = 0 Then
                            ContinuaSiNo = -1
                            Exit For
                        End If
                    Next
                    If ContinuaSiNo = 1 Then .RigheLEStrattoUniche = .RigheLEStrattoUniche + u + vbCrLf
                    ' Resetting Ctrs stops continuation lines from carrying over to the next head
                    ' line up.
                    Ctrs = ""
                End If
            Next
            .EstrattoReport = .EstrattoReport + "Est Media       : " + CStr(Int(Val(.EStrattoEStMedia))) + vbCrLf
            .EstrattoReport = .EstrattoReport + "------------------" + vbCrLf
            .EstrattoReport = .EstrattoReport + "Caratteristiche" + vbCrLf
            Est = Split(.PuntiEstratto, vbCrLf)
            ' Each buffer line ends in CRLF, so UBound of the split equals the line count; an
            ' empty buffer splits to one empty element and reports 0.
            .EStrattoReport = .EstrattoReport + "N° Vertici              (%) " + UBound(Est).ToString + vbCrLf
            Est = Split(.PuntiLEstratto, vbCrLf)
            .EstrattoReport = .EstrattoReport + "N° Vertici Tratteggiate (L) " + UBound(Est).ToString + vbCrLf
            Est = Split(.PuntiTEstratto + .PuntiSEstratto, vbCrLf)
            .EstrattoReport = .EstrattoReport + "N° Toponimi / Simboli (T/S) " + UBound(Est).ToString + vbCrLf
            Est = Split(.EstrattoPF8, vbCrLf)
            .EstrattoReport = .EstrattoReport + "N° Punti Fiduciali     (PF) " + UBound(Est).ToString + vbCrLf
            Est = Split(.EstrattoPFCART, vbCrLf)
            .EstrattoReport = .EstrattoReport + "N° PF Cartografici          " + UBound(Est).ToString + vbCrLf
            Est = Split(.EstrattoDISTANZA, vbCrLf)
            .EstrattoReport = .EstrattoReport + "N° Misurate                 " + UBound(Est).ToString + vbCrLf
            Est = Split(.EstrattoDITTA, vbCrLf)
            .EstrattoReport = .EstrattoReport + "N° Ditte                    " + UBound(Est).ToString + vbCrLf
            Est = Split(.EstrattoPARTICELLA, vbCrLf)
            .EstrattoReport = .EstrattoReport + "N° Particelle               " + UBound(Est).ToString + vbCrLf
            Est = Split(.Righe7Estratto, vbCrLf)
            Dim Fabbricati As Long = 0, Isole As Long = 0, ParticelleGrafiche As Long = 0
            Dim UltimaRiga5 As Long
            UltimaRiga5 = UBound(Est) - 1
            For J = 0 To UltimaRiga5
                ' InStr results are compared with Nothing, which converts to 0 here. A line with
                ' both + and - counts as both a building and an island, and continuation lines are
                ' excluded only from the parcel count.
                If InStr(Est(J), "+") > Nothing Then Fabbricati += 1
                If InStr(Est(J), "-") > Nothing Then Isole += 1
                If InStr(Est(J), "+") <= Nothing And InStr(Est(J), "-") <= Nothing And Mid(Est(J), 1, 4) <> "7|0|" Then ParticelleGrafiche += 1
            Next
            .EstrattoReport = .EstrattoReport + "N° Particelle Grafiche      " + ParticelleGrafiche.ToString + vbCrLf
            .EstrattoReport = .EstrattoReport + "N° Fabbricati (+)           " + Fabbricati.ToString + vbCrLf
            .EstrattoReport = .EstrattoReport + "N° Isole      (-)           " + Isole.ToString + vbCrLf
            .EstrattoReport = .EstrattoReport + "---------------------" + vbCrLf + "Lista Errori " + vbCrLf
            .EstrattoReport = .EstrattoReport + "Caratteri non ammessi" + vbCrLf
            ' The check runs over the whole raw extract, including lines that were not classified.
            If InStr(.Estratto, Chr(239)) > Nothing Then .EstrattoReport = .EstrattoReport + "Carattere ASCII = 239" + vbCrLf
            .EstrattoReport = .EstrattoReport + "---------------------" + vbCrLf + vbCrLf
            .EstrattoReport = .EstrattoReport + "Punti + vicini di 10 cm" + vbCrLf
            Dim BElenco As String
            ' All % and L points are compared pairwise. The outer loop ends at UBound-2 because
            ' the last element is the empty tail, so each unordered pair is checked once.
            BElenco = .PuntiEstratto + .PuntiLEstratto
            Dim ElencoX As Object = Split(BElenco, vbCrLf)
            Dim rX As String
            Dim EstrattoX As String, EstrattoELX As String
            Dim PX2 As Double, PY2 As Double, ELY2 As Double, ELX2 As Double
            Dim PenultimoPunto As Long
            PenultimoPunto = UBound(ElencoX) - 2
            For i = 0 To PenultimoPunto
                rX = ElencoX(i)
                Pt = Split(ElencoX(i), "|")
                PX2 = Val(Pt(3))
                PY2 = Val(Pt(2))
                EstrattoX = Pt(1)
                Dim UltimoPunto As Long
                UltimoPunto = UBound(ElencoX) - 1
                For J = i + 1 To UltimoPunto
                    Pt = Split(ElencoX(J), "|")
                    ELX2 = Val(Pt(3))
                    ELY2 = Val(Pt(2))
                    EstrattoELX = Pt(1)
                    ' E.g. points at (0,0) and (0.06,0.08) give sqrt(0.0036+0.0064)=0.1, reported
                    ' as "id1-id2=0.1000"; Replace turns a locale comma decimal separator into a
                    ' dot.
                    Dim Duecm As Double = Math.Sqrt((ELX2 - PX2) ^ 2 + (ELY2 - PY2) ^ 2)
                    If Duecm <= 0.1 Then
                        .EstrattoReport = .EstrattoReport + EstrattoX + "-" + EstrattoELX + "=" + Replace(Format(Duecm, "######0.0000"), ",", ".") + vbCrLf
                    End If
                Next
            Next
            ' RigaA rebuilds the % polylines one per line. A head line starts a new line with CRLF
            ' and contributes fields 2 to UBound-5; each following "7|0|" line appends fields 2 to
            ' UBound-2, and every vertex is followed by "|".
            Est = Split(.Righe7Estratto, vbCrLf)
            Dim Linee7Array As New List(Of String)
            Dim RigaA As String
            Dim Bkik8 As Long
            Bkik8 = UBound(Est) - 1
            For i = 0 To Bkik8

                Pt = Split(Est(i), "|")
                If Mid(Est(i), 1, 4) = "7|0|" Then
                    Dim Bkik9 As Long
                    Bkik9 = UBound(Pt) - 2
                    For J = 2 To Bkik9
                        RigaA = RigaA & Pt(J) & "|"
                    Next
                Else
                    RigaA = RigaA + vbCrLf
                    Dim Bkik10 As Long
                    Bkik10 = UBound(Pt) - 5
                    For J = 2 To Bkik10
                        RigaA = RigaA & Pt(J) & "|"
                    Next
                End If
            Next
            ' The first head line adds a leading CRLF, so element 0 of the split is empty and the
            ' loop starts at 1; the trailing CRLF makes the last element the empty tail that the
            ' loop skips.
            RigaA = RigaA + vbCrLf
            Est = Split(RigaA, vbCrLf)
            Dim Bkik11 As Long
            Bkik11 = UBound(Est) - 1
            For i = 1 To Bkik11
                Pt = Split(Est(i), "|")
                Dim Bkik12 As Long
                Bkik12 = UBound(Pt) - 2
                ' The last split element is empty, so J stops at UBound-2 and J+1 is the last
                ' vertex. Each pair of consecutive vertices is stored with the numerically smaller
                ' id first, e.g. 7 then 3 becomes "3|7".
                For J = 0 To Bkik12
                    If Val(Pt(J)) < Val(Pt(J + 1)) Then
                        Linee7Array.Add(Pt(J) & "|" & Pt(J + 1))
                    Else
                        Linee7Array.Add(Pt(J + 1) & "|" & Pt(J))
                    End If
                Next
            Next
            ' Sorting places identical edge strings next to each other, so the backward scan
            ' leaves one entry for an edge shared by two polylines; scanning backwards keeps
            ' indices valid after RemoveAt.
            Linee7Array.Sort()
            For i = Linee7Array.Count - 1 To 1 Step -1
                If Linee7Array(i) = Linee7Array(i - 1) Then Linee7Array.RemoveAt(i)
            Next

            .EstrattoReport = .EstrattoReport + vbCrLf
            .EstrattoReport = .EstrattoReport + "Verifica Adiacenze tra Particelle:" + vbCrLf
            Dim Elenco = Split(.PuntiEstratto, vbCrLf)
            Dim NSeg As Integer
            NSeg = UBound(Elenco)
            ' Adjacency is checked only when EstrattoMappali contains a comma, i.e. more than one
            ' parcel.
            If InStr(.EstrattoMappali, ",") > Nothing Then
                Dim ll7N1 As Integer, ll7N2 As Integer, EleV
                Dim ll7X1 As Double, ll7Y1 As Double, ll7X2 As Double, ll7Y2 As Double
                Dim stpx As Double, stpy As Double
                For ks = 0 To Linee7Array.Count - 1
                    Pt = Split(Linee7Array(ks), "|")
                    ll7N1 = Val(Pt(0))
                    ll7N2 = Val(Pt(1))
                    ' Vertex number n is read from position n-1 of the % point list, so this
                    ' relies on % points appearing in numeric order starting at 1.
                    EleV = Split(Elenco(ll7N1 - 1), "|")
                    ll7Y1 = Val(EleV(2))
                    ll7X1 = Val(EleV(3))
                    EleV = Split(Elenco(ll7N2 - 1), "|")
                    ll7Y2 = Val(EleV(2))
                    ll7X2 = Val(EleV(3))
                    For kl = 0 To UBound(Elenco) - 1
                        EleV = Split(Elenco(kl), "|")
                        If EleV(1) <> Pt(0) And EleV(1) <> Pt(1) Then
                            stpx = Val(EleV(3))
                            stpy = Val(EleV(2))
                            ' PuntoSuretta's outcome comes back through ContinuaSiNo rather than a
                            ' return value; a value of 1 after the call writes the "NON
                            ' appartiene" line for that point and edge.
                            PuntoSuretta(ll7X1, ll7Y1, ll7X2, ll7Y2, stpx, stpy)
                            If ContinuaSiNo = 1 Then .EstrattoReport = .EstrattoReport + "Il Punto " & EleV(1) & " NON appartiene al segmento " &
                                    Pt(0) & "-" & Pt(1) & vbCrLf
                        End If
                    Next
                Next
            End If
        End With
    End Sub
End Module
