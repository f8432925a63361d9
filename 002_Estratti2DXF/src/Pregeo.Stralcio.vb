' Builds and decodes Pregeo text records held in shared module state (LibrettoSplit, TempMIS, the
' PDF_ fields, Comuni) and writes results back into that state or into the temp folder.
' GeneraStralcio splits a map extract into type-8, type-7 and other records, and keeps only those
' measurement records whose point also appears in a type-7 record. EsplodiPDFPubblicoPregeo parses
' the tagged text of a PDF form into libretto, proposal, owner and miscellaneous fields, then
' passes the libretto to EsplodiLibretto. It also sets PDF_CodiceEstratto, which
' TrovaEstrattoDaCodiceEstratto searches for afterwards. The other routines decode fixed-width
' parcel text, look up a province and attach a libretto index.
Option Strict Off
Option Explicit On


Partial Module Pregeo

    Public Sub GeneraStralcio()

        Dim TempStringa As String
        Dim TempNuovo As String
        Dim TempMisure As String
        Dim TempPRIMA As String
        Dim i As Integer
        Dim Split() As String
        Dim SplitMappali() As String

        TempStringa = ""
        TempNuovo = ""
        TempMisure = ""

        ' The split is taken before EsplodiEstratto and StralciaRighe7 run, so the loop below sees
        ' the extract as it was at entry, while Estratto7 is read only after those calls. The
        ' first two lines are kept apart as the header.
        Split = Strings.Split(LibrettoSplit.Estratto, vbCrLf)
        TempPRIMA = Split(0) & vbCrLf & Split(1) & vbCrLf

        ' *********************************  RIPULITURA DELL'ESTRATTO PRESO DA PREGEO ************************************* '
        EsplodiEstratto()
        StralciaRighe7()


        'ESTRATTO
        For i = 2 To UBound(Split)
            ' Val reads the leading number of a record, so "8|12|..." gives 8 and a line with no
            ' leading digits gives 0.
            Select Case Val(Split(i))
                Case 8
                    TempMisure = TempMisure & Split(i) & vbCrLf
                Case 7
                    TempNuovo = TempNuovo & Split(i) & vbCrLf
                Case Else
                    TempStringa = TempStringa & Split(i) & vbCrLf
            End Select

        Next
        TempStringa = TempStringa & vbCrLf
        ' The added line break makes the text end in a doubled break, which this removes, so "x" &
        ' vbCrLf becomes "x". Any blank line inside the text also disappears here, joining its
        ' neighbours.
        TempStringa = Replace(TempStringa, vbCrLf & vbCrLf, "")

        'STRALCIO
        SplitMappali = Strings.Split(MappaliDaStralciare, ",")
        Split = Strings.Split(TempMisure, vbCrLf)
        TempMisure = ""
        ' The last element is skipped because the trailing vbCrLf leaves an empty string there.
        For i = 0 To UBound(Split) - 1
            ' Lines with "L|", "T|" or "S|", and lines starting "8|PF", are kept as they are. Any
            ' other line is kept only if its second field, wrapped in pipes, occurs in a type-7
            ' record; for example "8|12|..." is kept when some type-7 line contains "|12|".
            If InStr(Split(i), "L|") <= 0 And InStr(Split(i), "T|") <= 0 And InStr(Split(i), "S|") <= 0 And Left(Split(i), 4) <> "8|PF" Then
                SplitMappali = Strings.Split(Split(i), "|")
                Dim MIS As String
                MIS = "|" & (SplitMappali(1)) & "|"
                If InStr(TempNuovo, MIS) > 0 Then TempMisure = TempMisure & Split(i) & vbCrLf
            Else
                TempMisure = TempMisure & Split(i) & vbCrLf
            End If
        Next

        ' The output order is the two header lines, the filtered measurements, Estratto7, and then
        ' all remaining records.
        EstrattoDiMappaSMP = TempPRIMA & TempMisure & LibrettoSplit.Estratto7 & TempStringa

        ' Overwrites the file in ASCII, so any non-ASCII character is written as "?".
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\temp" & "\Generastralcio.TXT", EstrattoDiMappaSMP, False, System.Text.Encoding.ASCII)
    End Sub
    Public Sub DecoMIS()
        Dim TempFoglio As String
        Dim TempParticella As String
        Dim TempSub As String
        Dim TempSub2 As String
        Dim TempFoglio2 As String
        Dim TempParticella2 As String
        Dim Tempvirgola1 As String
        Dim Tempvirgola2 As String

        ' Reads two fixed-width groups from TempMIS. The first uses columns 1-5 for the sheet,
        ' 7-10 for the parcel, 12 for a single character and 16-17 for the subdivision. The second
        ' group is offset by 18 columns.
        TempFoglio = Trim(Mid(TempMIS, 1, 5))
        TempParticella = Trim(Mid(TempMIS, 7, 4))
        ' A parcel above 999 is cut to its first two characters, while any other is zero-padded to
        ' three. For example, "1234" gives "12" and "45" gives "045".
        If Val(TempParticella) > 999 Then
            TempParticella = Mid(TempParticella, 1, 2)
        Else
            TempParticella = Format(Val(TempParticella), "000")
        End If

        TempSub = Trim(Mid(TempMIS, 16, 2))
        TempSub = Format(Val(TempSub), "00")

        Tempvirgola1 = Trim(Mid(TempMIS, 12, 1))
        If Tempvirgola1 = "" Then
            Tempvirgola1 = "0"
        End If

        TempFoglio2 = Trim(Mid(TempMIS, 19, 5))
        TempParticella2 = Trim(Mid(TempMIS, 25, 4))
        If Val(TempParticella2) > 999 Then
            TempParticella2 = Mid(TempParticella2, 1, 2)
        Else
            TempParticella2 = Format(Val(TempParticella2), "000")
        End If

        TempSub2 = Trim(Mid(TempMIS, 34, 2))
        TempSub2 = Format(Val(TempSub2), "00")


        Tempvirgola2 = Trim(Mid(TempMIS, 30, 1))
        If Tempvirgola2 = "" Then
            Tempvirgola2 = "0"
        End If


        ' For example, sheet "12", parcel "45", an empty column 12 and subdivision "3" give
        ' "6|PF03/0450/12|" for the first half.
        TempMIS = "6|PF" & TempSub & "/" & TempParticella & Tempvirgola1 & "/" & TempFoglio & "|" & "PF" & TempSub2 & "/" & TempParticella2 & Tempvirgola2 & "/" & TempFoglio2 & "|"
    End Sub
    Public Sub ProvinciaDaComune(ByVal TempComune As String, ByVal TempProvincia1 As String)
        Dim Split() As String
        Dim I As Long
        ' An empty Comuni ends the routine without changing TempProvincia.
        If Comuni = "" Then
            MsgBox("Comunt.DAT non trovato. Installare Pregeo.")
            Exit Sub
        End If
        Split = Strings.Split(Comuni, "@")
        For I = 0 To UBound(Split) - 1
            ' This is a substring match, so the first record containing the name wins. If none
            ' matches, TempProvincia receives the value that was passed in.
            If InStr(Split(I), TempComune) > 0 Then
                TempProvincia1 = Mid(Split(I), 26, 2)
                Exit For
            End If
        Next
        TempProvincia = TempProvincia1
    End Sub
    Public Sub EsplodiPDFPubblicoPregeo()

        Dim TempString As String

        Dim Split() As String
        Dim Split2() As String
        Dim i As Long
        Dim k As Long

        PDF_TempLibretto = "" : PDF_Proposta = ""
        ' Element 0, the text before the first tag, is ignored. Each later chunk is cut at its
        ' closing tag.
        Split = Strings.Split(PDF_Modulistica, "[TAG")
        For i = 1 To UBound(Split)
            Split2 = Strings.Split(Split(i), "[/TAG")
            Split(i) = Split2(0)
        Next

        For i = 1 To UBound(Split)
            ' Val stops at "]", so "1000]|..." gives 1000. Tags 1000 and 2000 reset their text and
            ' the following tags append to it, so a 1000 or 2000 tag appearing later discards what
            ' came before it. "<nr>" becomes a line break.
            Select Case Val(Split(i))
                Case 1000
                    Split2 = Strings.Split(Split(i), "<nr>")
                    Split2(0) = Replace(Split2(0), "1000]|", "")
                    PDF_TempLibretto = Join(Split2, vbCrLf) & vbCrLf
                Case 1001
                    Split2 = Strings.Split(Split(i), "<nr>")
                    Split2(0) = Replace(Split2(0), "1001]|", "")
                    PDF_TempLibretto = PDF_TempLibretto & Join(Split2, vbCrLf) & vbCrLf
                Case 2000
                    Split2 = Strings.Split(Split(i), "<nr>")
                    Split2(0) = Replace(Split2(0), "2000]|", "")
                    PDF_Proposta = Join(Split2, vbCrLf) & vbCrLf
                Case 2001
                    Split2 = Strings.Split(Split(i), "<nr>")
                    Split2(0) = Replace(Split2(0), "2001]|", "")
                    PDF_Proposta = PDF_Proposta & Join(Split2, vbCrLf) & vbCrLf
                Case 2002
                    Split2 = Strings.Split(Split(i), "<nr>")
                    Split2(0) = Replace(Split2(0), "2002]|", "")
                    PDF_Proposta = PDF_Proposta & Join(Split2, vbCrLf) & vbCrLf
                Case 3000
                    TempString = Replace(Split(i), "3000]|", "")
                    Split2 = Strings.Split(TempString, "|")
                    ' The 3000 tag needs at least three pipe fields, or Split2(2) fails. It also
                    ' resets PDF_Varie, and the 5000 tag then appends to it with no separator.
                    PDF_CodiceFiscale = Split2(0)
                    PDF_CodiceEstratto = Split2(2)
                    PDF_Varie = Join(Split2, vbCrLf)
                Case 4000
                    TempString = Replace(Split(i), "4000]|", "")
                    Split2 = Strings.Split(TempString, "<nr>")
                    For k = 0 To UBound(Split2)
                        ' Each owner line loses every "9|" and then every remaining pipe.
                        TempString = Replace(Split2(k), "9|", "")
                        TempString = Replace(TempString, "|", "")
                        Split2(k) = TempString
                    Next
                    PDF_Possessori = Join(Split2, vbCrLf)
                    PDF_Possessori = Replace(PDF_Possessori, "\", "")
                Case 5000
                    TempString = Replace(Split(i), "5000]|", "")
                    Split2 = Strings.Split(TempString, "|")
                    PDF_Varie = PDF_Varie & Join(Split2, vbCrLf)
            End Select

        Next
        PDF_TempLibretto = Replace(PDF_TempLibretto, "\", "")
        PDF_Proposta = Replace(PDF_Proposta, "\", "")

        ' The cleaned libretto is passed on through LibrettoSplit before EsplodiLibretto is
        ' called.
        LibrettoSplit.Libretto = PDF_TempLibretto
        EsplodiLibretto()

    End Sub
    Public Sub TrovaEstrattoDaCodiceEstratto()
        Dim Split As Object
        Dim Split2 As Object
        Dim Temp As String
        Dim I As Long
        Dim Temp2 As String
        Temp = ""
        LibrettoSplit.EstrattoNome = ""

        For Each foundFile As String In My.Computer.FileSystem.GetFiles(DrivePregeoProg & "\pregeo\estratti")
            ' The path is matched anywhere for ".EMP", not only at its end, and case is ignored.
            If InStr(UCase(foundFile), ".EMP") > 0 Then
                Temp = Temp & foundFile & vbCrLf
            End If
        Next
        Split = Strings.Split(Temp, vbCrLf)
        For I = 0 To UBound(Split) - 1
            Temp2 = My.Computer.FileSystem.ReadAllText(Split(I))
            ' The first file whose text contains the code between pipes is chosen. If no file
            ' matches, EstrattoNome stays empty.
            If InStr(Temp2, "|" & PDF_CodiceEstratto & "|") > 0 Then
                Temp = Split(I)
                Split2 = Strings.Split(Temp, "\")
                LibrettoSplit.EstrattoNome = Split2(UBound(Split2))
                Exit For
            End If
        Next
    End Sub

    Public Sub ASSOCIAINTESTATI()
        Dim Split1 As Object
        Dim Split As Object
        Dim ELENCOLibretti As String
        Dim I As Integer
        Dim NomeLibrettoDAT As String
        Dim TempIndiceLibretto As String

        If LibrettoSplit.Titolari = "" Then
            MsgBox("Nessun Titolare da associare!")
            Exit Sub
        End If
        Dim MyProcess As Process = Nothing

        Elenco_Libretti_Pregeo()
        ' The list is read from the temp folder right after Elenco_Libretti_Pregeo is called.
        ELENCOLibretti = My.Computer.FileSystem.ReadAllText(CartellaJalraTro & "\TEMP" & "\ELENCO_LIBRETTI.TXT")
        Split1 = Strings.Split(ELENCOLibretti, vbCrLf)

        With LibrettoSplit
            For I = 0 To UBound(Split1) - 1
                Split = Strings.Split(Split1(I), "|")
                ' The key is characters 3-4 of field 1 joined to field 2. Because the loop does
                ' not stop at a match, the last matching row sets IndiceLibretto.
                NomeLibrettoDAT = Mid(Split(1), 3, 2) & Split(2)
                If NomeLibrettoDAT = .NomeLibrettoDat Then .IndiceLibretto = Split(5)
            Next
            TempIndiceLibretto = .IndiceLibretto & vbCrLf & .Titolari

        End With

    End Sub

End Module
