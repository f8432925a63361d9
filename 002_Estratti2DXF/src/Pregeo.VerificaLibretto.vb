' Checks a libretto held in LibrettoSplit.Libretto, text whose rows are split on CRLF and whose
' fields are split on "|", and writes what it finds to TEMP\Report.TXT under CartellaJalraTro. The
' work is a sequence of independent passes over the same row array, each adding Italian messages
' to wErrori. Many passes stop at the "6|ESTRATTO DI MAPPA|" row, and some work only on wLibretto,
' the text before that marker. It uses module-level state it does not declare here: ContinuaSiNo,
' NumeroPuntiRigaSette (set by NumeroPuntiRiga7), VersionePregeo, and a call to SplitRigaZeroNove.
' The report file is overwritten on every run, including when the libretto is empty.
Imports Estratti2DXF.JalraTro

Imports System.IO

Imports System.Data.SqlClient

Imports System.Text
Imports System.Security.Cryptography



Imports System.IO.Compression


Partial Module Pregeo
    ''' <summary>
    ''' Row type is the number before the first "|", read with Val, which stops at the first
    ''' non-digit, so "9|0|..." gives 9. Each failed check appends one message line and never stops
    ''' the later checks.
    ''' </summary>
    Public Sub VerificaLibrettoMisure()

        Dim wErrori, Libretto, Scarto, wLibretto As String
        Dim i, j As Long
        Dim l, num, x As Integer
        Dim IndLibretto, wPuntoPre As String

        ' Declared as Object, so the arrays returned by Split are indexed and their .Length read
        ' through late binding.
        Dim Totale As Object
        Dim col, wLibretto2 As Object

        Dim subFiltro, wriga1 As Object
        Dim wValore As Object
        Dim NomeStazionePrec, NomeStazionePrec1 As String

        Dim wTipoGeometria As Long


        Libretto = LibrettoSplit.Libretto

        ' An empty libretto writes its single message at once and skips every other check.
        If Libretto = "" Then
            wErrori += "Libretto vuoto." & vbCrLf
            My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\TEMP\Report.TXT", wErrori, False, System.Text.Encoding.ASCII)
            Exit Sub
        End If
        '------------------------------------ RIGA 0 DEL FILE ----------------------------------------------------------
        wLibretto = Libretto
        ' Split puts the text before the first marker in element 0, or the whole text if the
        ' marker is absent, so wLibretto holds only the rows before the extract section.
        wValore = Split(wLibretto, "6|ESTRATTO DI MAPPA|")
        wLibretto = wValore(0)

        '----------------------------------------------------------------
        wRiga1 = Libretto

        wLibretto2 = Split(wRiga1, vbCrLf) ' 'SPLIT del Libretto
        ' Row 9 must be the second line, right after row 0.
        If Val(wLibretto2(1)) <> 9 Then
            wErrori += "Manca la riga 9 nel Libretto." & vbCrLf
        End If

        ' Row 0 fields: 1 date, 2 protocol, 3 comune code, 4 foglio, 6 technician, 7 profession.
        subFiltro = Split(wLibretto2(0), "|")           'RIGA 0

        ' CONTROLLI SULLA RIGA 0 RELATIVI ALLA DATA

        If Len(subFiltro(1)) < 8 Then wErrori += "Formato Data Obsoleto : " & subFiltro(1) & vbCrLf
        ' CONTROLLI SULLA RIGA 0 RELATIVI AL NUMERO DI PROTOCOLLO
        If Trim(subFiltro(2)) = "" Then
            wErrori += "Protocollo Assente." & vbCrLf
        ElseIf Mid(subFiltro(2), 1, 1) = "0" Then
            wErrori += "Il Protocollo non può iniziare con 0 : " & subFiltro(2) & vbCrLf
        ElseIf Not IsNumeric(subFiltro(2)) Then
            wErrori += "Il Protocollo deve essere un numero : " & subFiltro(2) & vbCrLf
        ElseIf Len(subFiltro(2)) > 8 Then
            wErrori += "Protocollo max 8 caratteri : " & subFiltro(2) & vbCrLf
        End If

        ' CONTROLLI SULLA RIGA 0 RELATIVI AL CODICE COMUNE UTENZA
        If Not IsNumeric(Mid(subFiltro(3), 2, 3)) Then
            wErrori += "Formato Comune obsoleto : " & subFiltro(3) & vbCrLf
        End If
        ' CONTROLLI SULLA RIGA 0 RELATIVI AL CODICE FOGLIO
        If Len(subFiltro(4)) <> 4 Then
            wErrori += "Formato Foglio Riga 0 Errato : " & subFiltro(4) & vbCrLf
        End If
        col = " 0 A B C D E F G H I L M N O P Q R S T " 'Caratteri di allegato ammessi
        If InStr(col, Mid(subFiltro(4), 4, 1)) < 1 Then wErrori += "Allegato del FOGLIO Errato : " & subFiltro(4) & vbCrLf

        ' CONTROLLI SULLA RIGA 0 RELATIVI AL DEFINIZIONE TECNICO
        If Len(subFiltro(6)) > 20 Then
            wErrori += "Definizione Tecnico max 20 caratteri : " & subFiltro(6) & vbCrLf
        End If
        If Trim(subFiltro(6)) = "" Then
            wErrori += "Manca il Tecnico in Riga 0 : " & vbCrLf
        End If
        If subFiltro(6) <> UCase(subFiltro(6)) Then
            wErrori += "Definizione Tecnico TUTTO MAIUSCOLO : " & subFiltro(6) & vbCrLf
        End If
        col = " AGROTECNICO ARCHITETTO DOTT. AGRONOMO O F. GEOMETRA INGEGNERE PERITO AGRARIO PERITO EDILE" 'Professioni ammesse
        If InStr(col, subFiltro(7)) < 1 Then wErrori += "Professione del Tecnico errata : " & subFiltro(7) & vbCrLf

        If Val(wLibretto2(1)) = 9 Then
            '----------------- RIGA 9 DEL FILE       ----------------------------------------------------------
            ' CONTROLLI SULLA RIGA 9 RELATIVI AD UNA RISORSA ADDIZIONALE A VERSIONE PREGEO 00.07
            subFiltro = Split(wLibretto2(1) & "|||||||", "|")
            ' A value of exactly "0" is accepted; any other value must not start with "0" or "+"
            ' and must contain no "," or ".".
            If subFiltro(1) <> "0" Then
                If Mid(subFiltro(1), 1, 1) = "0" Or InStr(subFiltro(1), ",") > 0 Or InStr(subFiltro(1), ".") > 0 Or Mid(subFiltro(1), 1, 1) = "+" Then
                    wErrori += "Quota Media, inizia con '0', con '+' o contiene decimali : " & subFiltro(1) & vbCrLf
                End If
            End If

            If subFiltro(5) <> VersionePregeo Then wErrori += "Versione Pregeo su libretto diversa da Versione installata : " & subFiltro(5) & vbCrLf

            If Trim(subFiltro(7)) = "" Then
                wErrori += "Strumentazione assente in riga 9 : " & vbCrLf
            End If
            col = " TM MC FR FM CM SC TR PA RT " 'Tipologie di libretto ammesse
            If InStr(col, subFiltro(6)) < 1 Then wErrori += "Tipologia Libretto Errata in riga 9 : " & subFiltro(6) & vbCrLf
        Else
            wErrori += "Riga 9 assente " & vbCrLf
        End If

        ' These two fixed type-6 header texts must appear somewhere in the libretto, matched
        ' character for character including spaces.
        If InStr(Libretto, "6|                     ***** Relazione  Tecnica *****                    |") < 1 Then wErrori += "Relazione Tecnica assente " & vbCrLf
        If InStr(Libretto, "6|Dati per aggiornare il D.B. Censuario dell'Ufficio Tecnico Erariale|") < 1 Then wErrori += "Manca Modello Censudario. " & vbCrLf

        ' The loop ends at UBound - 1, so the final split element, which is empty when the text
        ' ends with CRLF, is never checked; later loops do the same.
        For j = 0 To UBound(wLibretto2) - 1
            If Val(wLibretto2(j)) = 8 Then
                If InStr(wLibretto2(j), "9999.0") > 0 Then wErrori += "Riga 8 Altimetrica senza quota : " & wLibretto2(j) & vbCrLf
            End If
        Next
        ' CONTROLLI SULLE DIMENSIONI DEL NOME DELL'ESTRATTO
        If Len(LibrettoSplit.EstrattoNome) > 33 Then wErrori += "Nome estratto superiore a 29 caratteri :" & LibrettoSplit.EstrattoNome & vbCrLf

        If InStr(LibrettoSplit.EstrattoNome, " ") > 0 Then wErrori += "Spazi nel nome dell'estratto :" & LibrettoSplit.EstrattoNome & vbCrLf


        ' CONTROLLI SU BLOCCO DESCRIZIONE
        Scarto = "RC|RT|RP|NC|NP|NT|VC|VP|VT|PV|PD"
        Totale = Split(Scarto, "|")
        For j = 0 To UBound(wLibretto2) - 1
            ' ContinuaSiNo is reset for every row and set to 1 only when a type-7 row contains one
            ' of the color codes in Totale.
            ContinuaSiNo = -1
            If Val(wLibretto2(j)) = 7 Then
                For i = 0 To UBound(Totale)
                    If InStr(wLibretto2(j), Totale(i)) > 0 Then
                        ContinuaSiNo = 1
                        Exit For
                    End If
                Next i
                If ContinuaSiNo <> 1 Then
                    wErrori += "Colore riga 7 Mancante : " & wLibretto2(j) & vbCrLf
                End If
            End If

            If InStr(wLibretto2(j), "6|ESTRATTO DI MAPPA|") > 0 Then
                Exit For
            End If
        Next j

        ' separa i colori BLOCCO DESCRIZIONE
        Call SplitRigaZeroNove()

        ' Re-split from the local Libretto captured at the start, so this and later passes see the
        ' text as it was before SplitRigaZeroNove ran.
        wLibretto2 = Split(Libretto, vbCrLf)

        ' CONTROLLI SU BLOCCO RIGHE 1-2
        For j = 0 To UBound(wLibretto2) - 1
            Scarto = wLibretto2(j)
            Totale = Split(wLibretto2(j), "|")
            Select Case Val(Totale(0))
                Case 1, 2, 4, 5

                    l = 0
                    ' A name starting "PF" needs at least two "/"; the count is the length lost by
                    ' removing them, e.g. "PF01/0010/A" gives 2 and passes.
                    If Mid(Totale(1), 1, 2) = "PF" Then
                        l = Totale(1).Length - Totale(1).Replace("/", "").Length
                        If l < 2 Then
                            wErrori += "Nome PF incompleto : " & wLibretto2(j) & vbCrLf
                        End If
                    End If

                Case 3, 7

                    ' For types 3 and 7 every field from index 2 up to the one before the last is
                    ' checked as a point name.
                    For i = 2 To UBound(Totale) - 1

                        If Mid(Totale(i), 1, 2) = "PF" Then
                            l = Totale(i).Length - Totale(i).Replace("/", "").Length
                            If l < 2 Then
                                wErrori += "Nome PF incompleto : " & wLibretto2(j) & vbCrLf
                            End If
                        End If
                    Next
            End Select
            If InStr(wLibretto2(j), "6|ESTRATTO DI MAPPA|") > 0 Then
                Exit For
            End If
        Next j


        ' CONTROLLI SU AGGIORNAMENTO AUTOMATICO CAMPI ??01/04/2019
        If InStr(wLibretto, vbCrLf & "8|") < 1 Then wErrori += "Libretto senza righe 8| " & vbCrLf

        If InStr(wLibretto, vbCrLf & "7|") < 1 Then wErrori += "Libretto senza righe 7| " & vbCrLf

        For j = 0 To UBound(wLibretto2) - 1
            Totale = Split(wLibretto2(j), "|")
            Select Case Val(wLibretto2(j))
                Case 2, 5
                    ' The element before the last one is taken as the description field; an
                    ' uppercase "CS" there is reported.
                    If UCase(Totale(UBound(Totale) - 1)) = "CS" Then wErrori += "Il libretto contiene 'CS' su Descrizione : " & wLibretto2(j) & vbCrLf
            End Select
        Next

        ' verifica se ci sono punti altimetrici con il disuguale e / o se la stazione non ha punti legati.
        x = 1


        x = 0

        For j = 0 To UBound(wLibretto2) - 1
            If Val(wLibretto2(j)) = 1 Then
                Totale = Split(wLibretto2(j), "|")

                ' Every type-1 station row is written to the report. "PDOP" in the row or a
                ' nonzero field 2 marks it as altimetric, while a zero field 2 marks it as
                ' planimetric.
                If InStr(wLibretto2(j), "PDOP") > 0 Then        ' CONTROLLO SU STAZIONE ALTIMETRICA
                    wErrori += "Stazione Altimetrica : " & wLibretto2(j) & vbCrLf
                Else
                    If Val(Totale(2)) = 0 Then                  ' CONTROLLO SU STAZIONE PLANIMETRICA
                        wErrori += "Stazione Planimetrica : " & wLibretto2(j) & vbCrLf
                    Else                                        ' CONTROLLO SU STAZIONE ALTIMETRICA
                        wErrori += "Stazione Altimetrica : " & wLibretto2(j) & vbCrLf
                    End If
                End If
                NomeStazionePrec = Totale(1)                    ' se cella corrente contiene 1 la memorizza nella variabile NomeStazionePrec
                ' The station number must be a multiple of 100: "300" passes, "305" is reported.
                If Val(NomeStazionePrec) Mod 100 <> 0 Then
                    wErrori += "Nome stazione non conforme circ. 2/88 : " & wLibretto2(j) & vbCrLf
                End If
            End If
        Next

        For j = 0 To UBound(wLibretto2) - 1
            Totale = Split(wLibretto2(j), "|")
            Select Case Val(wLibretto2(j))
                Case 1
                    NomeStazionePrec = Totale(1)
                Case 2
                    NomeStazionePrec1 = Totale(1)                               ' se cella corrente contiene 2 la memorizza nella variabile NomeStazionePrec1
                    If Mid(NomeStazionePrec1, 1, 2) <> "PF" Then
                        ' A non-PF point numbered below the last seen station must equal, as text,
                        ' itself rounded down to 100 or 1000. With station 300, "200" passes while
                        ' "150" (becomes "100") and "0200" (becomes "200") are reported.
                        If Val(NomeStazionePrec1) < Val(NomeStazionePrec) Then  ' Se variabile Punto mem. è minore di quella della Stazione
                            If ((Val(NomeStazionePrec1) \ 100) * 100).ToString <> NomeStazionePrec1 And ((Val(NomeStazionePrec1) \ 1000) * 1000).ToString <> NomeStazionePrec1 Then
                                wErrori += "Punto rilevato non conforme circ. 2/88 : " & wLibretto2(j) & vbCrLf
                            End If
                        End If
                    End If
            End Select
        Next


        For j = 0 To UBound(wLibretto2) - 1
            ' Only type-7 rows without PV or PD are checked for closed contours.
            If Val(wLibretto2(j)) = 7 And InStr(wLibretto2(j), "|PV|") <= 0 And InStr(wLibretto2(j), "|PD|") <= 0 Then

                Totale = Split(wLibretto2(j), "|")
                ' NumeroPuntiRiga7 sets NumeroPuntiRigaSette, the number of points on this row; it
                ' must run before Totale is indexed with it.
                NumeroPuntiRiga7(wLibretto2(j))

                If Mid(wLibretto2(j), 1, 4) <> "7|0|" Then              ' se cella corrente NON COMINCIA per 7|0|
                    num = NumeroPuntiRigaSette                          ' memorizza la quantità di punti in cella attuale nella variabile num
                    Scarto = wLibretto2(j)
                    IndLibretto = Totale(2)                                 ' IndLibretto = variabile = numero del punto sulla riga7
                    ' Points occupy fields 2 to count+1, so this is the last point; equal first
                    ' and last points mean a closed contour.
                    wPuntoPre = Totale(NumeroPuntiRigaSette + 1)          'wPuntoPre = variabile = numero del punto successivo a IndLibretto
                    If IndLibretto = wPuntoPre Then
                        ' With 4 points the row is reported only if it splits into at most 8
                        ' elements and carries "|RC|".
                        If UBound(Totale) < NumeroPuntiRigaSette + 4 Then

                            If InStr(Scarto, "|RC|") > 0 Then
                                wErrori += "Contorno chiuso senza Madre e Figlia : " & Scarto & vbCrLf
                            End If
                        End If
                    End If
                Else
                    wPuntoPre = Totale(NumeroPuntiRigaSette + 1) 'wPuntoPre = variabile = numero del punto successivo a IndLibretto
                    If IndLibretto = wPuntoPre Then
                        Col = Split(Scarto, "|")
                        If UBound(Col) < num + 4 Then
                            If InStr(Scarto, "|RC|") > 0 Then
                                wErrori += "Contorno chiuso senza Madre e Figlia : " & Scarto & vbCrLf
                            End If

                        End If
                    End If

                End If
            End If
            If InStr(wLibretto2(j), "6|ESTRATTO DI MAPPA|") > 0 Then
                Exit For
            End If
        Next j

        'CONTROLLI SULL'ORDINE DELLE RIGHE 7 E 8
        For j = 0 To UBound(wLibretto2) - 1
            ' wTipoGeometria starts at 0, becomes 1 at the first type-7 row, and becomes 2 when a
            ' type-8 row comes before any type-7 row. State 2 ends the check, so the message
            ' appears at most once.
            If Not (wTipoGeometria = 2) Then
                If Val(wLibretto2(j)) = 8 And Not (wTipoGeometria = 1) Then
                    wErrori += "Ordine errato righe 7/8 del libretto : Prima righe 7, poi Righe 8" & vbCrLf
                    wTipoGeometria = 2
                End If
                If Val(wLibretto2(j)) = 7 Then wTipoGeometria = 1
            End If
        Next
        'CONTROLLI SUL DESCRITTORE DEL PUNTO
        wLibretto2 = Split(wLibretto, vbCrLf)


        For j = 0 To UBound(wLibretto2) - 1
            Select Case Val(wLibretto2(j))
                Case 1, 2, 4, 5, 8
                    wriga1 = Split(wLibretto2(j), "|")
                    If Trim(wriga1(UBound(wriga1) - 1)) = "" Then
                        wErrori += "Descrizione del Punto errata, assente o numerica : " & wLibretto2(j) & vbCrLf
                    ElseIf Val(wriga1(UBound(wriga1) - 1)) > 0 Or Mid(wriga1(UBound(wriga1) - 1), 1, 1) = "0" Then
                        wErrori += "Descrizione del Punto errata, assente o numerica : " & wLibretto2(j) & vbCrLf
                    End If
            End Select
            If InStr(wLibretto2(j), "6|ESTRATTO DI MAPPA|") > 0 Then
                Exit For
            End If
        Next j


        'CONTROLLO SU TIPO GEOMETRIA NON PREVISTI DAL MODELLO
        i = 0
        ' i counts rows of geometry types before the extract marker; a count of zero gets a
        ' message.
        For j = 0 To UBound(wLibretto2) - 1
            Select Case Val(wLibretto2(j))
                Case 1, 2, 3, 4, 5, 7, 8
                    i += 1
            End Select

            If InStr(wLibretto2(j), "6|ESTRATTO DI MAPPA|") > 0 Then
                Exit For
            End If
        Next j

        If i = 0 Then wErrori += "Tipo senza geometria." & vbCrLf


        ' controlla se ci sono doppi accapo alla fine del libretto
        If InStr(Libretto, vbCrLf & vbCrLf) > 0 Then wErrori += "Doppi accapo alla fine del libretto : (vbcrlf + vbcrlf)"

        ' controlla se le quote sono state aggiornate automaticamente modifica 01/04/2019
        For j = 0 To UBound(wLibretto2) - 1
            If InStr(wLibretto2(j), "AGG.IN AUTOM.I CAMPI: QUOTA") <> 0 Then
                wErrori += "Errore Descrizione righe 8 altimentriche : " & wLibretto2(j) & vbCrLf
            End If
            If InStr(wLibretto2(j), "6|ESTRATTO DI MAPPA|") > 0 Then
                Exit For
            End If
        Next

        ' The fallback text is written only when no check added anything, so the report file is
        ' never left empty.
        If Trim(wErrori) = "" Then
            wErrori = "Nessun errore trovato!"
        End If

        ' WriteAllText with False replaces any previous report, in ASCII encoding.
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\TEMP\Report" & ".TXT", wErrori, False, System.Text.Encoding.ASCII)
    End Sub
End Module
