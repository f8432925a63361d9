' Builds short text reports from the extract text held in EMP (and StringaProposta), the map
' points and the graphic settings, and launches external helper programs for images and the
' extract viewer. EMP is read as lines separated by vbCrLf, each made of fields separated by "|";
' most routines keep only the lines whose record prefix they look for. Every report routine sets
' RoutineComuni.Configura.VariabileCondivisa and nomeFileCondiviso, both before calling
' EsportaInfo, so EsportaInfo receives both. SplitEMP is shared state: several routines refill it
' from EMP, and EstrattoScadenza reads it without splitting EMP itself.
Partial Module Comandi
    Public Sub ArchivioImmagini()
        ' The report text is taken as is from ConfiguraGrafica.Mappe_TXT, with nothing parsed or
        ' checked.
        RoutineComuni.Configura.VariabileCondivisa = ConfiguraGrafica.Mappe_TXT
        RoutineComuni.Configura.nomeFileCondiviso = JalraTro.CartellaJalraTro & "\TEMP\" & "Info_Mappe.txt"
        EsportaInfo()
    End Sub
    Public Sub CopiaRaster()
        ' Clearing first means the helper program started below finds in the clipboard only the
        ' picture set on the next line.
        Clipboard.Clear()
        Clipboard.SetImage(Form1.PictureBox1.Image)
        Process.Start(Application.StartupPath & "\OK_SalvaIstantanea.exe")
    End Sub
    Public Sub CopiaSchermo()
        Dim r As Rectangle

        Clipboard.Clear()
        r = New Rectangle(-5, -20, Form1.PictureBox1.Width + 10, Form1.PictureBox1.Height + 60)
        ' "%{PRTSC}" is Alt+Print Screen, which puts a capture of the active window in the
        ' clipboard that was just cleared.
        SendKeys.Send("%{PRTSC}")
        Process.Start(Application.StartupPath & "\OK_SalvaIstantanea.exe")
    End Sub
    Public Sub EsportaEstrattoDXF()
        Dim Comando As String
        Dim pid As Process
        '------------------------------------------------------------------
        With RoutineComuni.Configura
            ' Dir returns "" for a missing file, so nothing is copied or launched unless both
            ' ESTRATTO.EMP and ESTRATTO.PNG are in the work folder.
            If Dir(.CartellaLavoro & "\" & "ESTRATTO.EMP") <> "" And Dir(.CartellaLavoro & "\" & "ESTRATTO.PNG") <> "" Then
                FileCopy(.CartellaLavoro & "\" & "ESTRATTO.EMP", JalraTro.CartellaJalraTro & "\temp\" & "ESTRATTO.EMP")
                FileCopy(.CartellaLavoro & "\" & "ESTRATTO.PNG", JalraTro.CartellaJalraTro & "\temp\" & "ESTRATTO.PNG")
                ' Form5 stays open while the viewer runs, because WaitForExit blocks this routine
                ' until that process ends; only then is the form disposed.
                Form5.Show()
                Comando = JalraTro.CartellaJalraTro & "\temp\" & "ESTRATTO.EMP"
                pid = Process.Start(Application.StartupPath & "\JalraTroMappa.EXE", Comando)
                pid.WaitForExit()
                Form5.Dispose()
            End If
        End With
    End Sub
    Public Sub EstrattoScadenza()
        Dim Data1 As DateTime
        Dim Data2 As DateTime
        Dim Risultato As Long
        Dim Stringa As String
        Dim SplitNew As Object
        '-----------------------------------------------------------------
        If Trim(EMP) = "" Then
            MsgBox("EStratto NON Associato!")
            Exit Sub
        End If
        Data1 = Now
        Data2 = Now
        ' SplitEMP must already have been filled from EMP by one of the routines that split it;
        ' its first line carries the release date in its second field.
        If SplitEMP(0) = "" Then
            MsgBox("Data non trovata!")
            Exit Sub
        End If
        SplitNew = Split(SplitEMP(0), "|")
        ' The date field must be exactly 8 characters, read below as DDMMYYYY; the value
        ' AUTOALLESTITO is rejected explicitly.
        If SplitNew(1) = "AUTOALLESTITO" Or Not (Len(SplitNew(1)) = 8) Then
            MsgBox("Data non trovata o Data non valida!" & vbCrLf & SplitNew(1))
            Exit Sub
        End If
        ' Converting Now to text and keeping the first 10 characters drops the time, so the day
        ' difference counts whole dates.
        Data1 = DateTime.Parse(Left(Data1, 10))
        ' Rebuilds DDMMYYYY as DD/MM/YYYY before parsing, so the result depends on the current
        ' culture reading day first.
        Data2 = DateTime.Parse(Left(SplitNew(1), 2) & "/" & Mid(SplitNew(1), 3, 2) & "/" & Right(SplitNew(1), 4))
        ' An extract is valid for 180 days: 200 elapsed days give -20 (expired 20 days ago), 179
        ' give 1 (expires in 1 day), and exactly 180 give 0, which is reported as expired.
        Risultato = 180 - DateDiff(DateInterval.Day, Data2, Data1)
        Stringa = "Estratto rilasciato il : " & Data2 & vbCrLf
        Stringa = Stringa & "Data odierna           : " & Data1 & vbCrLf
        If Risultato < 1 Then
            Stringa = Stringa & "Estratto scaduto da : " & Math.Abs(Risultato) & " giorni" & vbCrLf
        Else
            Stringa = Stringa & "Estratto scade  tra : " & Math.Abs(Risultato) & " giorni" & vbCrLf
        End If
        RoutineComuni.Configura.VariabileCondivisa = Stringa
        RoutineComuni.Configura.nomeFileCondiviso = JalraTro.CartellaJalraTro & "\TEMP\" & "Estratto-Scadenza.txt"
        EsportaInfo()
    End Sub
    Public Sub EstrattoDitte()
        Dim Conta As Integer
        Dim STRStringa As String
        '-----------------------------------------------------------
        If Trim(EMP) = "" Then
            MsgBox("EStratto NON Associato!")
            Exit Sub
        End If
        SplitEMP = Split(EMP, vbCrLf)
        STRStringa = ""
        ' The loop stops at UBound - 1, so the piece after the final vbCrLf is never examined.
        For Conta = 0 To UBound(SplitEMP) - 1
            ' The "6|DITTA" record may appear anywhere in the line, not only at its start.
            If InStr(SplitEMP(Conta), "6|DITTA") > 0 Then
                STRStringa = STRStringa & SplitEMP(Conta) & vbCrLf
            End If
        Next
        If STRStringa = "" Then
            STRStringa = "Nessuna Ditta nell'Estratto!" & vbCrLf
            MsgBox(STRStringa)
            Exit Sub
        End If
        RoutineComuni.Configura.VariabileCondivisa = STRStringa
        RoutineComuni.Configura.nomeFileCondiviso = JalraTro.CartellaJalraTro & "\TEMP\" & "Estratto-Ditte.txt"
        EsportaInfo()
    End Sub
    Public Sub InfoAreeEstratto()
        Dim STRStringa As String
        Dim Conta As Integer
        Dim Split1 As Object
        Dim Split2 As Object
        '-------------------------------------------------------
        If EMP = "" Then
            MsgBox("Estratto non Associato!")
            Exit Sub
        End If
        STRStringa = ""
        Split1 = Split(EMP, vbCrLf)
        For Conta = 0 To UBound(Split1) - 1
            ' Keeps records beginning with "7|" except those beginning with "7|0|", and drops any
            ' line containing an uppercase "L", since InStr compares case-sensitively here.
            If Mid(Split1(Conta), 1, 2) = "7|" And Mid(Split1(Conta), 1, 4) <> "7|0|" And InStr(Split1(Conta), "L") < 1 Then
                Split2 = Split(Split1(Conta), "|")
                ' Fields are counted from the end: for "7|1|A|B|C|D" UBound is 5, so B and C are
                ' written, separated by two tabs.
                STRStringa = STRStringa & Split2(UBound(Split2) - 2) & vbTab & vbTab & Split2(UBound(Split2) - 1) & vbCrLf
            End If
        Next
        ' StringaProposta is scanned with the same filter, but its rows also take the
        ' fourth-from-last field, written between the other two.
        Split1 = Split(StringaProposta, vbCrLf)
        For Conta = 0 To UBound(Split1) - 1
            If Mid(Split1(Conta), 1, 2) = "7|" And Mid(Split1(Conta), 1, 4) <> "7|0|" And InStr(Split1(Conta), "L") < 1 Then
                Split2 = Split(Split1(Conta), "|")
                STRStringa = STRStringa & Split2(UBound(Split2) - 2) & vbTab & Split2(UBound(Split2) - 3) & vbTab & Split2(UBound(Split2) - 1) & vbCrLf
            End If
        Next
        ' The "-" line marks the end of the list; if it is the only content, neither source gave a
        ' single area.
        STRStringa = STRStringa & "-" & vbCrLf
        If STRStringa = "-" & vbCrLf Then
            STRStringa = "Nessuna Area nell'Estratto!" & vbCrLf
            MsgBox(STRStringa)
            Exit Sub
        End If
        RoutineComuni.Configura.VariabileCondivisa = STRStringa
        RoutineComuni.Configura.nomeFileCondiviso = JalraTro.CartellaJalraTro & "\TEMP\" & "Estratto-Aree.txt"
        EsportaInfo()
    End Sub
    Public Sub EstrattoPF()
        Dim STRStringa As String
        Dim Conta As Integer
        '---------------------------------------------------------
        STRStringa = ""
        If EMP = "" Then
            MsgBox("Estratto non Associato!")
            Exit Sub
        End If
        SplitEMP = Split(EMP, vbCrLf)
        ' A UBound of 0 means EMP contained no vbCrLf, so there is no complete line to scan.
        If UBound(SplitEMP) < 1 Then
            MsgBox("Nessun PF nell'EStratto!")
            Exit Sub
        End If
        For Conta = 0 To UBound(SplitEMP) - 1
            ' Both "8|PF" and "6|PF" records are kept, matched anywhere in the line.
            If InStr(SplitEMP(Conta), "8|PF") > 0 Or InStr(SplitEMP(Conta), "6|PF") > 0 Then
                STRStringa = STRStringa & SplitEMP(Conta) & vbCrLf
            End If
        Next
        If STRStringa = "" Then
            STRStringa = "Nessuna PF nell'Estratto!" & vbCrLf
            MsgBox(STRStringa)
            Exit Sub
        End If
        RoutineComuni.Configura.VariabileCondivisa = STRStringa
        RoutineComuni.Configura.nomeFileCondiviso = JalraTro.CartellaJalraTro & "\TEMP\" & "Estratto-PF.txt"
        EsportaInfo()
    End Sub
    Public Sub EstrattoParticelle()
        Dim STRStringa As String
        Dim Split1 As Object
        Dim Conta As Integer
        '-------------------------------------------------
        STRStringa = ""
        If EMP = "" Then
            MsgBox("Estratto non Associato!")
            Exit Sub
        End If
        SplitEMP = Split(EMP, vbCrLf)
        If UBound(SplitEMP) < 1 Then
            MsgBox("Nessuna Particella nell'Estratto!")
            Exit Sub
        End If
        For Conta = 0 To UBound(SplitEMP) - 1
            If InStr(SplitEMP(Conta), "6|PARTICELLA") > 0 Then
                Split1 = Split(SplitEMP(Conta), "|")
                ' Fields 5 and 6 are labelled and padded or cut to exactly 10 characters for tab
                ' alignment: "123" becomes "SN=123" followed by four spaces, and values longer
                ' than 7 characters are truncated.
                Split1(5) = Left("SN=" & Split1(5) & "          ", 10)
                Split1(6) = Left("SG=" & Split1(6) & "          ", 10)
                ' Join puts the fields back together with tabs in place of "|".
                STRStringa = STRStringa & Join(Split1, vbTab) & vbCrLf
            End If
        Next
        If STRStringa = "" Then
            STRStringa = "Nessuna Particella nell'Estratto!" & vbCrLf
            MsgBox(STRStringa)
            Exit Sub
        End If
        RoutineComuni.Configura.VariabileCondivisa = STRStringa
        RoutineComuni.Configura.nomeFileCondiviso = JalraTro.CartellaJalraTro & "\TEMP\" & "Estratto-Particelle.txt"

        EsportaInfo()
    End Sub
    Public Sub EstrattoCodiciPunti()
        Dim STRStringa As String
        '--------------------------------------------------
        STRStringa = ""
        ' Fixed legend of point-code symbols, independent of EMP, so no extract is needed.
        STRStringa = STRStringa & "Codici dei Punti Estratto" & vbCrLf & vbCrLf
        STRStringa = STRStringa & " * = Punti Rilevati" & vbCrLf
        STRStringa = STRStringa & " % = Punti Estratto" & vbCrLf
        STRStringa = STRStringa & " L = Vertici Linee Punteggiate-Tratteggiate" & vbCrLf
        STRStringa = STRStringa & " T = Toponimi" & vbCrLf
        STRStringa = STRStringa & " S = Punto inserimento Graffa" & vbCrLf
        STRStringa = STRStringa & " # = Vertici calcolati da Pregeo" & vbCrLf
        STRStringa = STRStringa & " @ = Punti Vertice generati da Pregeo" & vbCrLf
        RoutineComuni.Configura.VariabileCondivisa = STRStringa
        ' Uses the same file name as EstrattoParticelle.
        RoutineComuni.Configura.nomeFileCondiviso = JalraTro.CartellaJalraTro & "\TEMP\" & "Estratto-Particelle.txt"
        EsportaInfo()
    End Sub
    Public Sub EstrattoMisurate()
        Dim STRStringa As String
        Dim Conta As Integer
        '---------------------------------------------------------
        STRStringa = ""
        If EMP = "" Then
            MsgBox("Estratto non Associato!")
            Exit Sub
        End If
        SplitEMP = Split(EMP, vbCrLf)
        If UBound(SplitEMP) < 1 Then
            MsgBox("Nessuna Distanza Misurata nell'Estratto!")
            Exit Sub
        End If
        For Conta = 0 To UBound(SplitEMP) - 1
            ' Unlike the Ditte and PF searches, "6|DISTANZA" must start the line.
            If Left(SplitEMP(Conta), 10) = "6|DISTANZA" Then
                STRStringa = STRStringa & SplitEMP(Conta) & vbCrLf
            End If
        Next
        If STRStringa = "" Then
            STRStringa = "Nessuna Misurata nell'Estratto!" & vbCrLf
            MsgBox(STRStringa)
            Exit Sub
        End If
        RoutineComuni.Configura.VariabileCondivisa = STRStringa
        RoutineComuni.Configura.nomeFileCondiviso = JalraTro.CartellaJalraTro & "\TEMP\" & "Estratto-Misurate.txt"
        EsportaInfo()
    End Sub
    Public Sub InfoMappaEsplosa()
        Dim Conta As Long
        Dim Conta2 As Long
        Dim Stringa As String
        '-----------------------------------------------
        For Conta = 0 To PuntoTot - 1
            If Punto(Conta).Eliminato = 0 And Punto(Conta).Congelato = 0 Then
                Conta2 = Conta2 + 1
            End If
        Next
        Stringa = "Pixel Totali= " & Conta2 & vbCrLf
        Stringa = Stringa & "Limite Nord = " & LimiteMappaPixelx2 & vbCrLf
        Stringa = Stringa & "Limite  Est = " & LimiteMappaPixelY2
        RoutineComuni.Configura.VariabileCondivisa = Stringa
        RoutineComuni.Configura.nomeFileCondiviso = JalraTro.CartellaJalraTro & "\TEMP\" & "Mappa_ESplosa.txt"
        EsportaInfo()
    End Sub
    Public Sub DecimaliQuote()
        Dim Splittato As String
        Dim Conta As Integer
        '----------------------------------------
        With RoutineComuni.Configura
            ' The current DecimaliQuote value is offered as the default answer.
            Splittato = InputBox("Numero Decimali per le Quote:", "Decimali Quote", .DecimaliQuote.ToString)
            ' An empty answer, which is also what Cancel returns, resets Comando_Disegno and
            ' leaves the setting unchanged.
            If Splittato = "" Then
                Comando_Disegno = 0
                Exit Sub
            End If
            ' Val reads only the leading number and Int truncates it, so "2.7" gives 2; IsNumeric
            ' then rejects text such as "2abc", which Val would have read as 2.
            Conta = Int(Val(Splittato))
            ' Only 0 to 3 decimals are accepted; an invalid entry exits without touching
            ' Comando_Disegno, unlike the empty answer.
            If Conta < 0 Or Conta > 3 Or Not IsNumeric(Splittato) Then
                MsgBox("E' richiesto il numero di decimali per la visualizzazione delle Quote dei Punti" & vbCrLf & vbCrLf & "e NON Litri di vino!" & vbCrLf & "BEVI MANCO!")
                Exit Sub
            End If
            .DecimaliQuote = Conta
            ' PQuoteSiNo is reset before Ridisegna2 redraws with the new number of decimals.
            .PQuoteSiNo = 0
            Ridisegna2()
        End With
    End Sub

End Module
