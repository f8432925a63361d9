''' <summary>
''' Builds plain-text reports about points near a pick, a line, the distance between two points and
''' the measurements recorded from a fiducial point, and hands each report to EsportaInfo through
''' Configura.VariabileCondivisa and Configura.nomeFileCondiviso. Coordinates and names travel
''' through the shared PrimoPunto and SecondoPunto variables, which a snap routine or the caller
''' fills, and CARPO must run before .D, .AZCent, .Dislivello or .Pendenza are read.
''' Configura.VisualizzaInfo steers every report: above 20 the text is cut down to names or a bare
''' distance, above 30 the new text goes ahead of the file's old content, and its last digit picks
''' where the result goes. RinominaVeloce renames a snapped point and regenerates the drawing.
''' </summary>
Module Info

    '*****************************************************************************************************************
    ' INFORMAZIONI RELATIVE AD UN PUNTO
    '*****************************************************************************************************************
    Sub InfoPunto()
        Dim testo As String, i As Double
        ' The snap routine is relied on to leave the picked position and name in PuntoMouseX,
        ' PuntoMouseY and PuntoMouseNome.
        OsnapLibero()
        PrimoPuntoX = PuntoMouseX
        PrimoPuntoY = PuntoMouseY
        PrimoPuntoNome = PuntoMouseNome
        With Configura
            testo = "INFO_PUNTO" & vbCrLf
            'PUNTI
            For i = 0 To PuntoTot - 1
                ' Eliminated and frozen points are skipped, and any other point is listed when
                ' CARPO leaves its distance from the pick in .D below half of .Intorno; for
                ' example, an Intorno of 2 lists points closer than 1.
                If Punto(i).Eliminato = 0 And Punto(i).Congelato = 0 Then
                    CARPO(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ, Punto(i).X1, Punto(i).Y1, Punto(i).Z1)
                    If .D < .Intorno / 2 Then
                        ' Above 20 each point is listed by name only, one name per line.
                        If .VisualizzaInfo > 20 Then
                            testo = testo & Punto(i).Nome & vbCrLf
                        Else
                            testo = testo & "Nome = " & Punto(i).Nome & vbCrLf &
                                    "Nord = " & Replace(Format(Punto(i).Y1, "#############0.000"), ",", ".") & vbCrLf &
                                    "Est = " & Replace(Format(Punto(i).X1, "#############0.000"), ",", ".") & vbCrLf &
                                    "Quota = " & Replace(Format(Punto(i).Z1, "#############0.000"), ",", ".") & vbCrLf &
                                    "Descrizione = " & Punto(i).Descrizione & vbCrLf &
                                    "Colore = " & Punto(i).ColoreNome & vbCrLf &
                                    "Bloccato = " & Punto(i).Bloccato.ToString & vbCrLf &
                                    "Sposta X = " & Punto(i).SpoX.ToString & vbCrLf &
                                    "Sposta Y = " & Punto(i).SpoY.ToString & vbCrLf
                        End If
                    End If
                End If
            Next
            'PUNTI ESTRATTO
            If .PuntiEstrattoSiNo = 1 Then
                ' Extract points are tested only when PuntiEstrattoSiNo is 1, by distance alone,
                ' and their block has fewer fields and a blank line after each point.
                For i = 0 To PuntoEstrattoTot - 1
                    CARPO(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ, PuntoEstratto(i).X1, PuntoEstratto(i).Y1, PuntoEstratto(i).Z1)
                    If .D < .Intorno / 2 Then
                        If .VisualizzaInfo > 20 Then
                            testo = testo & PuntoEstratto(i).Nome & vbCrLf
                        Else
                            testo = testo & "Nome = " & PuntoEstratto(i).Nome & vbCrLf &
                                    "Nord = " & Replace(Format(PuntoEstratto(i).Y1, "#############0.000"), ",", ".") & vbCrLf &
                                    "Est = " & Replace(Format(PuntoEstratto(i).X1, "#############0.000"), ",", ".") & vbCrLf &
                                    "Quota = " & Replace(Format(PuntoEstratto(i).Z1, "#############0.000"), ",", ".") & vbCrLf &
                                    "Descrizione = " & PuntoEstratto(i).Descrizione & vbCrLf & vbCrLf
                        End If
                    End If
                Next
            End If
            ' The report is left in Configura for EsportaInfo to write to InfoPunto.txt under
            ' TEMP; if nothing lies near the pick, only the header is reported.
            .VariabileCondivisa = testo
            .nomeFileCondiviso = CartellaJalraTro & "\TEMP\InfoPunto.txt"
        End With
        EsportaInfo()
    End Sub

    Sub RinominaVeloce()
        OsnapSoloPunto()
        ' ContinuaSiNo = 1 is taken to mean that a point was snapped, with its index left in
        ' .IndicePunto.
        If ContinuaSiNo = 1 Then
            Dim ind As Long
            With Configura
                ind = .IndicePunto
                'cerco e rinomino il NOME del PUNTO nelle linee 400
                If Punto(ind).Nome <> "" Then
                    ' Both rename calls search by the old name, so they must run before
                    ' Punto(ind).Nome is overwritten; a point with an empty name is left alone,
                    ' but the drawing is still regenerated.
                    RinominaPuntoLibretto(Punto(ind).Nome, .NuovoNomePunto)
                    RinominaPuntoRighe7(Punto(ind).Nome, .NuovoNomePunto)
                    Punto(ind).Nome = .NuovoNomePunto
                    IncrementaNuovoNome()
                End If
            End With
            RigeneraTutto()
        Else
            MsgBox("Selezionare un Punto!")
        End If
    End Sub

    '*****************************************************************************************************************
    ' INFORMAZIONI RELATIVE ad un Contorno
    '*****************************************************************************************************************
    Sub InfoArea()
        OsnapPunto()
        PrimoPuntoX = PuntoMouseX
        PrimoPuntoY = PuntoMouseY
        PrimoPuntoNome = PuntoMouseNome
        ' The snapped point is passed to AggiungiContorno together with PrimoPuntoZ and
        ' PrimopuntoD as they stand, and MostraContorno is shown afterwards.
        AggiungiContorno(PrimoPuntoNome, PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ, PrimopuntoD)
        MostraContorno.Show()
    End Sub

    '********************************************************************************************
    ' INFORMAZIONI RELATIVE AD UNA LINEA
    '********************************************************************************************
    Sub Infolinea()
        Dim testo As String
        testo = "INFO_LINEA" & vbCrLf
        With Configura
            ' TrovaPuntoDaCoordinate takes no arguments, so .X and .Y are set before each of its
            ' two calls. It writes PrimoPuntoNome, so the second end is looked up first.
            PrimoPuntoX = Linea(.IndiceEntita).X1
            PrimoPuntoY = Linea(.IndiceEntita).Y1
            PrimoPuntoZ = Linea(.IndiceEntita).Z1
            SecondoPuntoX = Linea(.IndiceEntita).X2
            SecondoPuntoY = Linea(.IndiceEntita).Y2
            SecondoPuntoZ = Linea(.IndiceEntita).Z2
            .X = SecondoPuntoX
            .Y = SecondoPuntoY
            TrovaPuntoDaCoordinate()
            SecondoPuntoNome = PrimoPuntoNome
            .X = PrimoPuntoX
            .Y = PrimoPuntoY
            TrovaPuntoDaCoordinate()
            CARPO(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ, SecondoPuntoX, SecondoPuntoY, SecondoPuntoZ)
            ' Above 20 the header is dropped and the report is .D alone.
            If .VisualizzaInfo > 20 Then
                testo = .D.ToString
            Else
                testo = testo &
                        "Dal Punto = " & PrimoPuntoNome & vbCrLf &
                        "Nord1 = " & Format(PrimoPuntoY, "#############0.000") & vbCrLf &
                        "Est1 = " & Format(PrimoPuntoX, "#############0.000") & vbCrLf &
                        "Quota1 = " & Format(PrimoPuntoZ, "#############0.000") & vbCrLf &
                        "al Punto = " & SecondoPuntoNome & vbCrLf &
                        "Nord2 = " & Format(SecondoPuntoY, "#############0.000") & vbCrLf &
                        "Est2 = " & Format(SecondoPuntoX, "#############0.000") & vbCrLf &
                        "Quota2 = " & Format(SecondoPuntoZ, "#############0.000") & vbCrLf &
                        "Descrizione = " & Linea(.IndiceEntita).Descrizione & vbCrLf & vbCrLf &
                        "Lunghezza_O = " & Format(.D, "#############0.000") & vbCrLf &
                        "Lunghezza_I = " & Format(.DistanzaInclinata, "#############0.000") & vbCrLf &
                        "Azimut = " & Format(.AZCent, "#############0.0000") & vbCrLf &
                        "Delta_N = " & Format(SecondoPuntoY - PrimoPuntoY, "#############0.000") & vbCrLf &
                        "Delta_E = " & Format(SecondoPuntoX - PrimoPuntoX, "#############0.000") & vbCrLf &
                        "Delta_Z = " & Format(SecondoPuntoZ - PrimoPuntoZ, "#############0.000") & vbCrLf &
                        "Pendenza = " & Format(.Pendenza, "#############0.000")
            End If
            ' Format follows the regional decimal separator, so every comma becomes a dot,
            ' including any comma in the line's description.
            testo = Replace(testo, ",", ".")
            .VariabileCondivisa = testo
            .nomeFileCondiviso = CartellaJalraTro & "\TEMP\Infolinea.txt"
        End With
        EsportaInfo()
    End Sub

    Sub EsportaInfo()
        Dim testoFinale As String = ""
        With Configura
            ' The append case holds when VisualizzaInfo exceeds 30: at 32, for example, the old
            ' file is read if it exists and the new report is placed above its content.
            Select Case .VisualizzaInfo - 20 'ESPORTA 
                Case > 10
                    If Dir(.nomeFileCondiviso) <> "" Then
                        testoFinale = My.Computer.FileSystem.ReadAllText(.nomeFileCondiviso)
                    End If
            End Select
            'Scrivo il file
            testoFinale = .VariabileCondivisa & vbCrLf & testoFinale
            ' The file is always overwritten as ASCII, so any character outside ASCII, such as an
            ' accented letter, is replaced.
            My.Computer.FileSystem.WriteAllText(.nomeFileCondiviso, testoFinale, False, System.Text.Encoding.ASCII)
            Dim rit As Double
            Select Case .VisualizzaInfo
                ' A setting of zero or below is raised to 1, so it opens Notepad.
                Case < 1
                    .VisualizzaInfo = 1
            End Select
            ' Only the last digit picks the output, so 12, 22 and 32 all copy to the clipboard;
            ' any digit other than 1 to 4 leaves only the written file.
            rit = Val(Right(.VisualizzaInfo.ToString, 1))
            Select Case rit
                Case 1 ' NOTEPAD
                    Process.Start("NOTEPAD.exe", .nomeFileCondiviso)
                Case 2 'COPIA IN MEMORIA
                    ' Runs of spaces collapse to one and each remaining space becomes a tab, so
                    ' "Nome =  P1" turns into Nome, tab, =, tab, P1.
                    Do While InStr(testoFinale, "  ") > 0
                        testoFinale = Replace(testoFinale, "  ", " ")
                    Loop
                    testoFinale = Replace(testoFinale, " ", vbTab)
                    Clipboard.Clear()
                    Clipboard.SetText(testoFinale)
                    MsgBox("Dati copiati in Memoria!")
                Case 3
                    Process.Start("WRITE.exe", .nomeFileCondiviso)
                Case 4
                    ' This case copies the text unchanged, spaces included, and also shows it in a
                    ' message box.
                    Clipboard.SetText(testoFinale)
                    MsgBox(testoFinale)
            End Select
        End With
    End Sub

    '********************************************************************************************
    ' INFORMAZIONI RELATIVE ALLA DISTANZA TRA DUE PUNTI
    '********************************************************************************************
    Sub InfoDistanza()
        Dim testo As String = ""
        ' The caller must already have set both points' coordinates and names; CARPO is relied on
        ' to fill .D, .AZCent, .Dislivello and .Pendenza.
        CARPO(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ, SecondoPuntoX, SecondoPuntoY, SecondoPuntoZ)
        With Configura
            If .VisualizzaInfo > 20 Then
                testo = .D.ToString
            Else
                testo = "Info_Distanza " & vbCrLf &
                        PrimoPuntoNome & "-" & SecondoPuntoNome & vbCrLf &
                        "Distanza   = " & Format(.D, "#####0.000") & vbCrLf &
                        "Azimut     = " & Format(.AZCent, "#####0.0000") & vbCrLf &
                        "Dislivello = " & Format(.Dislivello, "#####0.000") & vbCrLf &
                        "Pendenza   = " & Format(.Pendenza, "#####0.000")
            End If
            testo = Replace(testo, ",", ".")
            .VariabileCondivisa = testo
            .nomeFileCondiviso = CartellaJalraTro & "\TEMP\InfoDistanza.txt"
        End With
        EsportaInfo()
    End Sub

    '********************************************************************************************
    ' INFORMAZIONI RELATIVE ALLE MISURATE DA UN PUNTO
    '********************************************************************************************
    Sub MisurateDa1PF()
        Dim ARRAY As New List(Of String)
        Dim VETTORE As New List(Of String)
        Dim testoDDD As String = ""
        Dim i As Long
        Dim MINI As String = ""
        Dim CittaComunale As String
        Dim Comune As String = ""
        Dim ris As Object
        Dim MisurateTot As Long
        Dim MediaMisurate As Double
        Dim LEN_TOT As Long
        ' Asterisks are removed before the split; the name needs at least three '/'-separated
        ' fields, the third being the town, or ris(2) is out of range.
        PrimoPuntoNome = Replace(PrimoPuntoNome, "*", "")
        ris = Split(PrimoPuntoNome, "/")
        CittaComunale = Trim(ris(2))
        CittaComunale = Replace(CittaComunale, "*", "")
        ProvinciaDaComune(CittaComunale, Comune)
        ' The lookup result is read from TempProvincia, not from the Comune argument, and it names
        ' the .DDD file to load; if that file is missing, the text stays empty and the routine
        ' ends with the no-measurements message.
        Comune = TempProvincia
        Dim PercorsoDBMini As String = DrivePregeoProg & "\fiducial\dati\" & Comune & ".DDD"
        If Dir(PercorsoDBMini) <> "" Then
            testoDDD = My.Computer.FileSystem.ReadAllText(PercorsoDBMini)
        End If
        LEN_TOT = Len(testoDDD)
        ' Records are cut every 73 characters, keeping the first 72 of each; the bound is
        ' inclusive, so 146 characters give records at 0, 73 and 146, and the last one is empty.
        For i = 0 To LEN_TOT Step 73
            MINI = Mid(testoDDD, i + 1, 72)
            'INSERISCI IN arrAy RIGHE PIù CORRETTE..
            ARRAY.Add(MINI)
        Next
        For i = 0 To ARRAY.Count - 1
            ' A record is kept when the cleaned point name appears anywhere in it.
            If InStr(ARRAY(i), PrimoPuntoNome) > 0 Then
                VETTORE.Add(ARRAY(i))
            End If
        Next
        ' Sorting puts records that share their first 34 characters next to each other, so each
        ' group is contiguous for the loop below.
        VETTORE.Sort()
        If VETTORE.Count < 1 Then
            MsgBox("Nessuna Misurata trovata!" & vbCrLf & vbCrLf & Comune & " " & CittaComunale)
            Exit Sub
        End If
        MINI = "Misurate dal " & PrimoPuntoNome & vbCrLf & "---------------" & vbCrLf
        Dim riga1, riga2 As String
        MisurateTot = 0
        MediaMisurate = 0
        ' Consecutive records are grouped by their first 34 characters, and the value in the 15
        ' characters from position 34 is summed; when the next record differs, the group's mean
        ' and count are written, so 10.000, 10.002 and 10.004 give Media = 10.002 3.
        For i = 0 To VETTORE.Count - 2
            riga1 = Trim(Mid(VETTORE(i), 1, 34)) ' Primo Punto dal punto
            riga2 = Trim(Mid(VETTORE(i + 1), 1, 34))
            If riga1 <> riga2 Then
                MediaMisurate = MediaMisurate + Val(Trim(Mid(VETTORE(i), 34, 15)))
                MisurateTot += 1
                MINI = MINI & VETTORE(i)
                MediaMisurate = MediaMisurate / MisurateTot
                MINI = MINI & "                              Media = " & Replace(Format(MediaMisurate, "########0.000"), ",", ".") & " " & Format(MisurateTot, "####0") & vbCrLf & vbCrLf
                MediaMisurate = 0
                MisurateTot = 0
            Else
                MINI = MINI & VETTORE(i)
                MediaMisurate = MediaMisurate + Val(Trim(Mid(VETTORE(i), 34, 15)))
                MisurateTot += 1
            End If
        Next
        ' After the loop i equals VETTORE.Count - 1, so the last record, which the loop never
        ' closes, ends its group here; with a single record the loop does not run and i stays 0.
        MINI = MINI & VETTORE(i)
        MediaMisurate = MediaMisurate + Val(Trim(Mid(VETTORE(i), 34, 15)))
        MisurateTot += 1
        MediaMisurate = MediaMisurate / MisurateTot
        MINI = MINI & "                              Media = " & Replace(Format(MediaMisurate, "########0.000"), ",", ".") & " " & Format(MisurateTot, "####0") & vbCrLf
        With Configura
            .VariabileCondivisa = MINI
            .nomeFileCondiviso = CartellaJalraTro & "\TEMP\Info_misurate.txt"
            EsportaInfo()
        End With
    End Sub

End Module
