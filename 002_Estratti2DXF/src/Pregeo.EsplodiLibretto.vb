' Breaks the Pregeo text held in LibrettoSplit.Libretto into separate newline-terminated string
' fields on the same LibrettoSplit structure, which is the only state the procedure reads or
' writes. It first clears the output fields. It then removes the tagged "6|<...>" lines into
' technician and owner fields. Next it splits the rest at each "6|ESTRATTO " marker into a common
' part, an extract and a proposal. The common part is sorted by leading record number, and the
' fields of the 0 and 9 rows are read. Finally it builds the PF and station schemas, the
' descriptions and the GPS split, then sorts the type 7 and 8 rows of the extract and the
' proposal.
Partial Module Pregeo
    Public Sub EsplodiLibretto()
        ' Collects every line that is not a tagged "6|<...>" line, each followed by vbNewLine, so
        ' the later split at the "6|ESTRATTO " marker sees the libretto without those lines.
        Dim Riga7Fine As String

        Dim S As String
        Dim RigheLibretto As Object
        Dim Campi As Object
        Dim C As Long
        Dim K As Integer

        Dim Codice As String
        Dim codiceSerie As String

        ' Each accumulator below is built as .X = .X & ..., so these fields are emptied first;
        ' otherwise a second call would append to the previous results.
        With LibrettoSplit
            .RigaZero = ""
            .RigaNove = ""
            .Poligonali = ""
            .Riga12 = ""
            .Riga45 = ""
            .Riga7 = ""
            .Riga8 = ""
            .Relazione = ""
            .Censuario = ""
            .PF = ""
            .Titolari = ""
            .TecnicoEmail = ""
            .TecnicoTelefono = ""
            .TecnicoCodiceFiscale = ""
            .TecnicoNumeroIscrizione = ""
            .Estratto = ""
            .Proposta = ""
            .PuntiEstratto = ""
            .PuntiLEstratto = ""
            .Righe7Estratto = ""
            .RigheLEstratto = ""
            .PuntiProposta = ""
            .PuntiLProposta = ""
            .Righe7Proposta = ""
            .RigheLProposta = ""
            .PuntiTEstratto = ""
            .PuntiSEstratto = ""
            .PuntiTProposta = ""
            .PuntiSProposta = ""
            .LibrettoPFSchema = ""
            .LibrettoStazioniSchema = ""
            .LibrettoPFSchemaCombinazioni = ""
            .Righe12GPS = ""
            .Righe12NoGPS = ""


            ' A blank libretto leaves the cleared fields empty and skips all parsing.
            If Trim(.Libretto) = "" Then Exit Sub

            RigheLibretto = Split(.Libretto, vbNewLine)

'     Aggiorno le righe con le informazioni tipo titolari o tecnico

            For C = 0 To UBound(RigheLibretto) - 1
                ' The loop stops one short of UBound, so the piece after the last vbNewLine (empty
                ' when the text ends with a newline) is never examined. Mid from position 8 skips
                ' the 7-character tag. For example, "6|<TEL>|0123|" gives "|0123|", which becomes
                ' "0123" once the pipes are removed.
                If InStr(RigheLibretto(C), "6|<EMP>") > 0 Then
                    .EstrattoNome = Replace(Mid(RigheLibretto(C), 8), "|", "")
                    Continue For
                End If
                If InStr(RigheLibretto(C), "6|<TEL>") > 0 Then
                    .TecnicoTelefono = Replace(Mid(RigheLibretto(C), 8), "|", "")
                    Continue For
                End If

                If InStr(RigheLibretto(C), "6|<MAI>") > 0 Then
                    .TecnicoEmail = Replace(Mid(RigheLibretto(C), 8), "|", "")
                    Continue For
                End If

                If InStr(RigheLibretto(C), "6|<FIS>") > 0 Then
                    .TecnicoCodiceFiscale = Replace(Mid(RigheLibretto(C), 8), "|", "")
                    Continue For
                End If

                If InStr(RigheLibretto(C), "6|<ISC>") > 0 Then
                    .TecnicoNumeroIscrizione = Replace(Mid(RigheLibretto(C), 8), "|", "")
                    Continue For
                End If

                If InStr(RigheLibretto(C), "6|<TIT>") > 0 Then
                    ' Unlike the single-valued tags, owner lines accumulate, one per line.
                    .Titolari = .Titolari & Replace(Mid(RigheLibretto(C), 8), "|", "") & vbNewLine
                    Continue For
                End If


                Riga7Fine = Riga7Fine & RigheLibretto(C) & vbNewLine

            Next

            RigheLibretto = Split(Riga7Fine, "6|ESTRATTO ")

            S = RigheLibretto(0)
            'Da qui comincia l' estratto richiesto, c'è una parte con le informazioni generali (righe da nove e tre, e la riga del padre-figlio che viene usata qui)
            .SoloLibretto = RigheLibretto(0)
            If UBound(RigheLibretto) > 0 Then .Estratto = "6|ESTRATTO " & RigheLibretto(1)
            If UBound(RigheLibretto) > 1 Then .Proposta = "6|ESTRATTO " & RigheLibretto(2)

            'RigheLibretto(0) è la parte comune, RigheLibretto(1) è l' estratto richiesto, RigheLibretto(2) il nuovo libretto.

            RigheLibretto = Split(.SoloLibretto, vbNewLine)
            ' The first matching branch wins, and Val reads the leading record number up to the
            ' first pipe. So "6|L2|" lines go to Riga12 before the length tests. Only the last 0
            ' row and the last 9 row are kept. Lines matching no branch are dropped.
            For C = 0 To UBound(RigheLibretto) - 1
                If Left(RigheLibretto(C), 2) = "0|" Then
                    .RigaZero = RigheLibretto(C) & vbNewLine
                ElseIf Left(RigheLibretto(C), 2) = "9|" Then
                    .RigaNove = RigheLibretto(C) & vbNewLine
                ElseIf Left(RigheLibretto(C), 2) = "3|" Then
                    .Poligonali = .Poligonali & RigheLibretto(C) & vbNewLine
                ElseIf Val(RigheLibretto(C)) = 1 Or Val(RigheLibretto(C)) = 2 Then
                    .Riga12 = .Riga12 & RigheLibretto(C) & vbNewLine
                ElseIf Val(RigheLibretto(C)) = 6 And Mid(RigheLibretto(C), 1, 5) = "6|L2|" Then
                    .Riga12 = .Riga12 & RigheLibretto(C) & vbNewLine
                ElseIf Val(RigheLibretto(C)) = 4 Or Val(RigheLibretto(C)) = 5 Then
                    .Riga45 = .Riga45 & RigheLibretto(C) & vbNewLine
                ElseIf Val(RigheLibretto(C)) = 7 Then
                    .Riga7 = .Riga7 & RigheLibretto(C) & vbNewLine
                ElseIf Val(RigheLibretto(C)) = 6 And Len(RigheLibretto(C)) = 74 Then
                    .Relazione = .Relazione & RigheLibretto(C) & vbNewLine
                ElseIf Val(RigheLibretto(C)) = 6 And Len(RigheLibretto(C)) = 70 Then
                    .Censuario = .Censuario & RigheLibretto(C) & vbNewLine
                ElseIf Val(RigheLibretto(C)) = 6 And Val(RigheLibretto(C + 1)) = 7 Then 'Per le zone poligonali arriva la sigla PF= ...
                    .Riga7 = .Riga7 & RigheLibretto(C) & vbNewLine
                ElseIf Val(RigheLibretto(C)) = 8 Then
                    .PF = .PF & RigheLibretto(C) & vbNewLine

                End If

            Next
            ' Riga8 is a copy of PF.
            .Riga8 = .PF

            ' The eight padding pipes guarantee indices 1 to 8 exist. An empty RigaZero yields
            ' nine empty fields instead of an index error.
            Campi = Split(.RigaZero & "||||||||", "|")
            .LibrettoData = Trim(Campi(1))
            .LibrettoProtocollo = Trim(Campi(2))
            .LibrettoCFComune = Trim(Campi(3))
            .LibrettoFoglio = Trim(Campi(4))
            .LibrettoMappali = Trim(Campi(5))
            ' Characters 5 to 8 of the date are joined to the protocol, so a date "ABCD1234" with
            ' protocol "P1" gives "1234P1".
            .NomeLibrettoDat = Mid(.LibrettoData, 5, 4) & .LibrettoProtocollo
            .Tecnico = Trim(Campi(6))
            .TecnicoQualifica = Trim(Campi(7))
            .TecnicoProvincia = Trim(Campi(8))

            '     Le righe di certificazione

            Campi = Split(.RigaNove & "|||||||", "|")
            ' Seven padding pipes give indices 0 to 7 even when RigaNove is empty. Fields 2 and 3
            ' are stored together, untrimmed, joined by a pipe.
            .LibrettoQMedia = Trim(Campi(1))
            .LibrettoPrecisioni = Campi(2) & "|" & Campi(3)
            .LibrettoEstMedia = Campi(4)
            .LibrettoVersionePregeo = Campi(5)
            .LibrettoTipologiaPregeo = Trim(Campi(6))
            .LibrettoStrumentazione = Trim(Campi(7))
            '__________________________________________________________________

            'Gestione della parte PUNTI, SEGMENTI, POLIGONALI
            'Realizza la raccoltaDescrizioni per prendere la deinizione del punto per priopagarla al resto
            S = .SoloLibretto

            RigheLibretto = Split(S, vbNewLine)



            ' Gathers the distinct PF codes found in field 1 of type 1, 2, 4 and 5 rows. Codes
            ' shorter than 9 characters get "/" and the sheet appended, and codes still under 14
            ' get "/" and the municipal code. For example, "PF01" with sheet "5" and code "X123"
            ' becomes "PF01/5/X123".
            For C = 0 To UBound(RigheLibretto) - 1
                Select Case Val(RigheLibretto(C))

                    Case 1, 2, 4, 5
                        Campi = Split(RigheLibretto(C), "|")

                        If Mid(Campi(1), 1, 2) = "PF" Then
                            S = Campi(1)
                            If Len(S) < 9 Then S = S & "/" & .LibrettoFoglio
                            If Len(S) < 14 Then S = S & "/" & .LibrettoCFComune

                            ' Duplicates are detected by substring search, so a code found
                            ' anywhere in the schema text, even inside a longer entry, is not
                            ' added again.
                            If InStr(.LibrettoPFSchema, S) <= 0 Then
                                .LibrettoPFSchema = .LibrettoPFSchema & S & vbNewLine


                            End If

                        End If
                End Select

            Next

            .RaccoltaDescrizioni = ""
            ' Field UBound - 1 is the last field before a trailing pipe. For example, "1|100|foo|"
            ' splits into four pieces, and "foo" is not numeric, so "100|foo" is recorded. An
            ' empty field also counts as non-numeric.
            For C = 0 To UBound(RigheLibretto) - 1
                If Val(RigheLibretto(C)) = 1 Or Val(RigheLibretto(C)) = 2 Or Val(RigheLibretto(C)) = 4 Or Val(RigheLibretto(C)) = 5 Then
                    Campi = Split(RigheLibretto(C), "|")
                    If Not IsNumeric(Campi(UBound(Campi) - 1)) Then .RaccoltaDescrizioni = .RaccoltaDescrizioni & Campi(1) & "|" & Campi(UBound(Campi) - 1) & vbNewLine
                End If
            Next

            .SplitRaccoltaDescrizioni = Split(.RaccoltaDescrizioni, vbNewLine)


            S = ""
            ' The schema ends with vbNewLine, so its last split element is empty and the real
            ' codes sit at indices 0 to UBound - 1. The nested loops emit each unordered pair
            ' once: codes A, B and C give A|B, A|C and B|C. A single code gives no pairs.
            If .LibrettoPFSchema <> "" Then
                Campi = Split(.LibrettoPFSchema, vbNewLine)

                For C = 0 To UBound(Campi) - 2
                    For K = C + 1 To UBound(Campi) - 1
                        S = S & Campi(C) & "|" & Campi(K) & vbNewLine
                    Next
                Next
                .LibrettoPFSchemaCombinazioni = S
                .SplitLibrettoPFSchemaCombinazioni = Split(S, vbNewLine)
            End If

            ' Codice carries over from the most recent type 1 row whose field 1 is 3 characters
            ' ending "00", longer and ending "000", or starts with "PF". Each qualifying type 2
            ' row is paired with it. Before any such row, Codice is Nothing and concatenates as an
            ' empty string.
            For C = 0 To UBound(RigheLibretto) - 1
                Select Case Val(RigheLibretto(C))
                    Case 1
                        Campi = Split(RigheLibretto(C), "|")

                        S = Campi(1)
                        If Len(S) = 3 And Right(S, 2) = "00" Then Codice = S

                        If Len(S) > 3 And Right(S, 3) = "000" Then Codice = S

                        If Mid(S, 1, 2) = "PF" Then Codice = S

                    Case 2
                        Campi = Split(RigheLibretto(C), "|")

                        S = Campi(1)

                        If Len(S) = 3 And Right(S, 2) = "00" Then

                            codiceSerie = Codice & "|" & S

                            ' As with the PF schema, a pair already contained anywhere in the text
                            ' is skipped.
                            If InStr(.LibrettoStazioniSchema, codiceSerie) <= 0 Then
                                .LibrettoStazioniSchema = .LibrettoStazioniSchema & codiceSerie & vbNewLine
                            End If
                        End If

                        If Len(S) > 3 And Right(S, 3) = "000" Then
                            codiceSerie = Codice & "|" & S

                            If InStr(.LibrettoStazioniSchema, codiceSerie) <= 0 Then
                                .LibrettoStazioniSchema = .LibrettoStazioniSchema & codiceSerie & vbNewLine
                            End If
                        End If

                        ' PF codes are widened by the same length rules as at 171 and 172, so they
                        ' have the same form as the entries in LibrettoPFSchema.
                        If Mid(Campi(1), 1, 2) = "PF" Then
                            S = Campi(1)
                            If Len(S) < 9 Then S = S & "/" & .LibrettoFoglio
                            If Len(S) < 14 Then S = S & "/" & .LibrettoCFComune

                            codiceSerie = Codice & "|" & S

                            If InStr(.LibrettoStazioniSchema, codiceSerie) <= 0 Then
                                .LibrettoStazioniSchema = .LibrettoStazioniSchema & codiceSerie & vbNewLine
                            End If


                        End If
                End Select
            Next

            .SplitLibrettoStazioniSchema = Split(.LibrettoStazioniSchema, vbNewLine)

            'Separazione delle righe 1|...| con GPS dalle altre che non lo hanno
            RigheLibretto = Split(.Riga12, vbNewLine)
            ' A comma anywhere in a type 1 or type 2 row puts it in Righe12GPS, and the second
            ' loop collects the rows without one. "6|L2|" rows go only to the GPS list.
            For C = 0 To UBound(RigheLibretto) - 1
                If Val(RigheLibretto(C)) = 1 And InStr(RigheLibretto(C), ",") > 0 Then
                    .Righe12GPS = .Righe12GPS & RigheLibretto(C) & vbNewLine
                    Continue For
                End If
                If Val(RigheLibretto(C)) = 6 And Mid(RigheLibretto(C), 1, 5) = "6|L2|" Then
                    .Righe12GPS = .Righe12GPS & RigheLibretto(C) & vbNewLine
                    Continue For
                End If
                If Val(RigheLibretto(C)) = 2 And InStr(RigheLibretto(C), ",") > 0 Then
                    .Righe12GPS = .Righe12GPS & RigheLibretto(C) & vbNewLine
                End If
            Next
            For C = 0 To UBound(RigheLibretto) - 1
                If Val(RigheLibretto(C)) = 1 And InStr(RigheLibretto(C), ",") <= 0 Then
                    .Righe12NoGPS = .Righe12NoGPS & RigheLibretto(C) & vbNewLine
                    Continue For
                End If

                If Val(RigheLibretto(C)) = 2 And InStr(RigheLibretto(C), ",") <= 0 Then
                    .Righe12NoGPS = .Righe12NoGPS & RigheLibretto(C) & vbNewLine
                End If

            Next

            'Gestione dell' estratto richiesto: Solo la parte relativa agli orientamenti e punti calcolati
            If .Estratto <> "" Then

                RigheLibretto = Split(.Estratto, vbNewLine)
                ' Estratto ends with vbNewLine, so element UBound - 1 is its last complete line.
                ' With a one-line extract, this is the marker line itself.
                .EstrattoINQUADRAMENTO = RigheLibretto(UBound(RigheLibretto) - 1) & vbNewLine
                For C = 0 To UBound(RigheLibretto) - 1

                    ' The first of "L|", "T|" and "S|" found anywhere in the row picks the list.
                    ' Rows with none go to PuntiEstratto.
                    If Val(RigheLibretto(C)) = 8 Then
                        If InStr(RigheLibretto(C), "L|") > 0 Then
                            .PuntiLEstratto = .PuntiLEstratto & RigheLibretto(C) & vbNewLine
                        ElseIf InStr(RigheLibretto(C), "T|") > 0 Then
                            .PuntiTEstratto = .PuntiTEstratto & RigheLibretto(C) & vbNewLine
                        ElseIf InStr(RigheLibretto(C), "S|") > 0 Then
                            .PuntiSEstratto = .PuntiSEstratto & RigheLibretto(C) & vbNewLine

                        Else
                            .PuntiEstratto = .PuntiEstratto & RigheLibretto(C) & vbNewLine
                        End If
                    End If
                    If Val(RigheLibretto(C)) = 7 Then
                        ' Any letter L anywhere in a type 7 row sends it to RigheLEstratto.
                        If InStr(RigheLibretto(C), "L") > 0 Then
                            .RigheLEstratto = .RigheLEstratto & RigheLibretto(C) & vbNewLine

                        Else
                            .Righe7Estratto = .Righe7Estratto & RigheLibretto(C) & vbNewLine

                        End If

                    End If

                Next

                ' When Proposta is empty, Split returns a single empty element, so this loop does
                ' not run.
                RigheLibretto = Split(.Proposta, vbNewLine)
                For C = 0 To UBound(RigheLibretto) - 1

                    If Val(RigheLibretto(C)) = 8 Then

                        ' Here any letter L in the row is enough, whereas the extract test at 296
                        ' looks for "L|".
                        If InStr(RigheLibretto(C), "L") > 0 Then
                            .PuntiLProposta = .PuntiLProposta & RigheLibretto(C) & vbNewLine
                        ElseIf InStr(RigheLibretto(C), "T|") > 0 Then
                            .PuntiTProposta = .PuntiTProposta & RigheLibretto(C) & vbNewLine
                        ElseIf InStr(RigheLibretto(C), "S|") > 0 Then
                            .PuntiSProposta = .PuntiSProposta & RigheLibretto(C) & vbNewLine

                        Else
                            .PuntiProposta = .PuntiProposta & RigheLibretto(C) & vbNewLine
                        End If
                    End If
                    If Val(RigheLibretto(C)) = 7 Then
                        If InStr(RigheLibretto(C), "L") > 0 Then
                            .RigheLProposta = .RigheLProposta & RigheLibretto(C) & vbNewLine

                        Else
                            .Righe7Proposta = .Righe7Proposta & RigheLibretto(C) & vbNewLine

                        End If

                    End If

                Next


                ' Plain extract points whose code (field 1) appears between pipes in the
                ' proposal's L rows are added to PuntiProposta. For example, "8|105|..." is
                ' matched by searching for "|105|".
                RigheLibretto = Split(.PuntiEstratto, vbNewLine)
                For C = 0 To UBound(RigheLibretto) - 1
                    Campi = Split(RigheLibretto(C), "|")
                    If InStr(.RigheLProposta, "|" & Campi(1) & "|") > 0 Then .PuntiProposta = .PuntiProposta & RigheLibretto(C) & vbNewLine

                Next

                ' The same match is then made against the other proposal 7 rows. A point found by
                ' both loops is appended twice.
                RigheLibretto = Split(.PuntiEstratto, vbNewLine)
                For C = 0 To UBound(RigheLibretto) - 1
                    Campi = Split(RigheLibretto(C), "|")
                    If InStr(.Righe7Proposta, "|" & Campi(1) & "|") > 0 Then .PuntiProposta = .PuntiProposta & RigheLibretto(C) & vbNewLine

                Next
            End If

        End With
        '___________________________________________________________________________________
    End Sub

End Module
