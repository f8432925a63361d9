' Applies the current defaults held in Configura to the selected drawing entities: colours, dash
' styles, line widths, description text, and the heights and colours of point names, descriptions
' and elevations. Each user-facing command follows the same pattern. It shows a dialog, checks
' that Pregeo.ContinuaSiNo is 1, and stores the chosen value in a Configura default. A matching
' Assegna routine then copies that default onto every entity whose Selezionato flag is 1, usually
' clears the flag, and calls RigeneraTutto. Description changes are also written back into the
' pipe-delimited records of Pregeo.LibrettoSplit.Libretto so the text and the drawing agree.
Partial Module Comandi


    Public Sub CambiaDescrizioneALibretto(ByVal PNom As String)

        Dim I As Integer
        ' The libretto is handled as CRLF-separated records. Each record is split on "|", edited
        ' in place and rejoined, and the whole text is reassembled at the end.
        Dim Libr = Split(Pregeo.LibrettoSplit.Libretto, vbCrLf)
        Dim L
        Dim Def As Object
        For I = 0 To UBound(Libr) - 1
            L = Split(Libr(I), "|")
            Def = L(0)
            ' Only records whose first field equals 1, 2, 4 or 5 are candidates. The second field
            ' must also match the point name exactly.
            If Not (Def = 1 Or Def = 2 Or Def = 4 Or Def = 5) Then Continue For
            If L(1) = PNom Then

                ' The second-to-last field is replaced. For example, the record "1|12|A|B|" splits
                ' into five fields with the last one empty, so field 3 ("B") becomes the default
                ' description: "1|12|A|<default>|".
                L(UBound(L) - 1) = Configura.DescrizioneDefault
                Libr(I) = Join(L, "|")

            End If
        Next
        Pregeo.LibrettoSplit.Libretto = Join(Libr, vbCrLf)

    End Sub

    Public Sub AssegnaColori()

        Dim I As Integer
        For I = 0 To RigeneraTot - 1

            With Configura
                If Rigenera(I).Selezionato = 1 Then
                    ' Entita selects the target array: 1 is Punto, whose four colours all change;
                    ' 2 is Linea; 70 is Polilinea. Any other code is skipped, but the entity stays
                    ' selected.
                    Select Case Rigenera(I).Entita
                        Case 1
                            Punto(Rigenera(I).IndiceEntita).ColoreNome = .ColoreDefault
                            Punto(Rigenera(I).IndiceEntita).ColoreQuota = .ColoreDefault
                            Punto(Rigenera(I).IndiceEntita).ColoreDescrizione = .ColoreDefault
                            Punto(Rigenera(I).IndiceEntita).ColoreSimbolo = .ColoreDefault
                            Punto(Rigenera(I).IndiceEntita).Selezionato = 0
                        Case 2
                            Linea(Rigenera(I).IndiceEntita).Colore = .ColoreDefault
                            Linea(Rigenera(I).IndiceEntita).Selezionato = 0
                        Case 70
                            Polilinea(Rigenera(I).IndiceEntita).Colore = .ColoreDefault
                            Polilinea(Rigenera(I).IndiceEntita).Selezionato = 0
                    End Select
                End If
            End With
        Next

        RigeneraTutto()

    End Sub

    Public Sub AssegnaTratteggi()
        Dim I As Integer

        With Configura

            ' Lines and polylines are scanned in two separate passes over their own counts.
            ' Clearing Selezionato means a second run has no effect until something is selected
            ' again.
            For I = 0 To LineaTot - 1

                If Linea(I).Selezionato = 1 Then
                    Linea(I).Tratteggio = .TratteggioDefault
                    Linea(I).Selezionato = 0
                End If
            Next

            For I = 0 To PolilineaTot - 1

                If Polilinea(I).Selezionato = 1 Then
                    Polilinea(I).Tratteggio = .TratteggioDefault
                    Polilinea(I).Selezionato = 0
                End If
            Next

        End With

        RigeneraTutto()

    End Sub

    Public Sub AssegnaSpessori()
        Dim I As Integer

        With Configura

            For I = 0 To LineaTot - 1

                If Linea(I).Selezionato = 1 Then
                    Linea(I).Spessore = .SpessoreDefault
                    Linea(I).Selezionato = 0
                End If
            Next

            For I = 0 To PolilineaTot - 1

                If Polilinea(I).Selezionato = 1 Then
                    Polilinea(I).Spessore = .SpessoreDefault
                    Polilinea(I).Selezionato = 0
                End If
            Next

        End With

        RigeneraTutto()

    End Sub

    Public Sub AssegnaDescrizioni()

        ' This guard repeats the check made in DescrizionePunti, so the routine does nothing when
        ' a dialog was cancelled.
        If Not Pregeo.ContinuaSiNo = 1 Then Exit Sub

        Dim I As Long

        With Configura

            For I = 0 To PuntoTot - 1

                ' Unlike the other Assegna routines, this one leaves Selezionato set. Each
                ' selected point's name is passed to CambiaDescrizioneALibretto, which rescans the
                ' whole libretto once per point.
                If Punto(I).Selezionato = 1 Then
                    Punto(I).Descrizione = .DescrizioneDefault
                    CambiaDescrizioneALibretto(Punto(I).Nome)
                End If

            Next
            .PDescrizioneSiNo = 0

        End With

        RigeneraTutto()

    End Sub

    Public Sub DescrizionePunti()

        With Configura

            EditorDescrizione.ShowDialog()


            If Pregeo.ContinuaSiNo = 1 Then
                ' The descriptions are assigned before Comando_Disegno is set and EseguiComando
                ' runs. A cancelled dialog skips all three steps.
                AssegnaDescrizioni()
                Comando_Disegno = Editor_Cambia_Descrizione
                EseguiComando()
            End If

        End With
    End Sub

    Public Sub ConfiguraEstrattoRaster()

        Dim Col As Color = Color.Red

        ElencoColoriConNome.ShowDialog()
        If Not Pregeo.ContinuaSiNo = 1 Then Exit Sub

        With Configura
            ' For "White" or "Black", the original ESTRATTO.PNG is reloaded and
            ' Estratto_ColoreDefault is cleared. For any other name, the name is stored,
            ' ESTRATTO.PNG is passed to Bestia with that colour, and the bitmap is read from
            ' temp\temp_modificato.PNG under CartellaJalraTro instead.
            Select Case .ColoreDefault
                Case "White", "Black"
                    BitMap = RoutineComuni.ImageFromFile(.CartellaLavoro & "\ESTRATTO.PNG")
                    .Estratto_ColoreDefault = ""
                Case Else
                    .Estratto_ColoreDefault = .ColoreDefault
                    ' Color.FromName does not throw on an unrecognised name. It returns a colour
                    ' that is not a known colour.
                    Col = Color.FromName(.ColoreDefault)
                    Bestia(.CartellaLavoro & "\ESTRATTO.PNG", Col)
                    BitMap = RoutineComuni.ImageFromFile(CartellaJalraTro & "\temp\temp_modificato.PNG")
            End Select
        End With

        ' This call is reached only when the dialog was confirmed. Cancelling exits earlier
        ' without it.
        InterrompiComando()

    End Sub

    Public Sub CaricaMonografia()

        IO.Directory.CreateDirectory("C:\STUDIOTECNICO\MONOGRAFIE\")

        Dim DescPunto As String = Punto(Configura.IndicePunto).Nome
        ' The point name must contain at least two "/" separators, otherwise Sp(2) raises an index
        ' error. For example, "AB12/34/56" gives the file name "56-34-12.PDF", because Mid("AB12",
        ' 3, 2) is "12".
        Dim Sp = Split(DescPunto, "/")
        Dim pf As String = "C:\STUDIOTECNICO\MONOGRAFIE\" & Sp(2) & "-" & Sp(1) & "-" & Mid(Sp(0), 3, 2) & ".PDF"

        ' Dir returns an empty string when the file does not exist. An existing PDF is opened
        ' through explorer.exe.
        If Not Dir(pf) = "" Then

            Dim MiaMOnografia As Process = Process.Start("explorer.exe", pf)

        Else

            ' With no PDF on disk, the helper executable in the startup folder receives the full
            ' point name. WaitForExit blocks the caller until that helper ends.
            Dim MieMono As Process = Process.Start(Application.StartupPath & "\OK_MONOGRAFIE.exe", Punto(Configura.IndicePunto).Nome)
            MieMono.WaitForExit()

        End If

    End Sub

    Public Sub AltezzaNomiPunto()

        With Configura
            .InputNumeroMe = "Altezza Nome Punto"
            ' The dialog is pre-filled with the current default height as text.
            .InputNumero = .HNomeDefault.ToString
            .InputNumeroText = "Altezza Nome Punto"

            InputNumero.ShowDialog()

            If Pregeo.ContinuaSiNo = 1 Then
                ' Val reads only the leading numeric part and always uses "." as the decimal
                ' separator: "2.5" gives 2.5, "2,5" gives 2, and "abc" gives 0.
                .HNomeDefault = Val(.InputNumero)
                AssegnaAltezzaNomiPunto()
            End If

        End With

        ' Comando_Disegno is set and EseguiComando runs even when the dialog was cancelled. This
        ' differs from the colour commands, which skip both on cancel.
        Comando_Disegno = Altezza_Nomi_Punto
        EseguiComando()

    End Sub

    Public Sub AssegnaAltezzaNomiPunto()

        Dim I As Integer
        With Configura
            For I = 0 To PuntoTot - 1
                If Punto(I).Selezionato = 1 Then
                    Punto(I).HNome = .HNomeDefault
                    Punto(I).Selezionato = 0
                End If

            Next
        End With

        RigeneraTutto()

    End Sub


    Public Sub AltezzaDescrizioniPunto()

        With Configura
            .InputNumeroMe = "Altezza Descrizione Punto"
            .InputNumero = .HDescrizioneDefault.ToString
            .InputNumeroText = "Altezza Descrizione Punto"

            InputNumero.ShowDialog()

            If Pregeo.ContinuaSiNo = 1 Then
                .HDescrizioneDefault = Val(.InputNumero)
                AssegnaAltezzaDescrizioniPunto()
            End If

        End With

        Comando_Disegno = Altezza_Descrizioni_Punto
        EseguiComando()

    End Sub

    Public Sub AssegnaAltezzaDescrizioniPunto()

        Dim I As Integer
        With Configura
            For I = 0 To PuntoTot - 1
                If Punto(I).Selezionato = 1 Then
                    Punto(I).HDescrizione = .HDescrizioneDefault
                    Punto(I).Selezionato = 0
                    ' PDescrizioneSiNo is reset inside the loop, so it changes only if at least
                    ' one point is selected.
                    RoutineComuni.Configura.PDescrizioneSiNo = 0
                End If

            Next
        End With
        RigeneraTutto()

    End Sub

    Public Sub AltezzaQuotePunto()

        With Configura
            .InputNumeroMe = "Altezza Quote Punto"
            .InputNumero = .HQuotaDefault.ToString
            .InputNumeroText = "Altezza Quote Punto"

            InputNumero.ShowDialog()

            If Pregeo.ContinuaSiNo = 1 Then
                .HQuotaDefault = Val(.InputNumero)
                AssegnaAltezzaQuotePunto()
            End If

        End With

        Comando_Disegno = Altezza_Quote_Punto
        EseguiComando()

    End Sub

    Public Sub AssegnaAltezzaQuotePunto()

        Dim I As Integer
        With Configura
            For I = 0 To PuntoTot - 1
                If Punto(I).Selezionato = 1 Then
                    Punto(I).HQuota = .HQuotaDefault
                    Punto(I).Selezionato = 0
                    ' As with the description height, PQuoteSiNo is cleared only when at least one
                    ' selected point was updated.
                    RoutineComuni.Configura.PQuoteSiNo = 0
                End If

            Next
        End With
        RigeneraTutto()

    End Sub

    Public Sub ColoreNomiPunto()

        With Configura
            ElencoColoriConNome.ShowDialog()
            If Pregeo.ContinuaSiNo = 1 Then
                ' The colour chosen in the list dialog arrives in ColoreDefault. It is copied into
                ' the name-specific default so that later picks for other attributes do not
                ' overwrite it.
                .ColoreNomeDefault = .ColoreDefault
                AssegnaColoreNomiPunto()
                Comando_Disegno = Colore_Nomi_Punto
                EseguiComando()
            End If

        End With

    End Sub

    Public Sub AssegnaColoreNomiPunto()

        Dim I As Integer
        With Configura
            For I = 0 To PuntoTot - 1
                If Punto(I).Selezionato = 1 Then
                    Punto(I).ColoreNome = .ColoreNomeDefault
                    Punto(I).Selezionato = 0
                End If
            Next
        End With
        RigeneraTutto()

    End Sub

    Public Sub ColoreDescrizioniPunto()

        With Configura
            ElencoColoriConNome.ShowDialog()
            If Pregeo.ContinuaSiNo = 1 Then
                ' The same copy keeps the description colour separate from the shared
                ' ColoreDefault before it is applied to the selected points.
                .ColoreDescrizioneDefault = .ColoreDefault
                AssegnaColoreDescrizionePunto()
                Comando_Disegno = Colore_Descrizioni_Punto
                EseguiComando()
            End If

        End With

    End Sub

    Public Sub AssegnaColoreDescrizionePunto()

        Dim I As Integer
        With Configura
            For I = 0 To PuntoTot - 1
                If Punto(I).Selezionato = 1 Then
                    Punto(I).ColoreDescrizione = .ColoreDescrizioneDefault
                    Punto(I).Selezionato = 0
                End If

            Next
        End With
        RigeneraTutto()

    End Sub

    Public Sub ColoreQuotePunto()

        With Configura
            ElencoColoriConNome.ShowDialog()
            If Pregeo.ContinuaSiNo = 1 Then
                ' The elevation colour is captured from ColoreDefault the same way, and only on
                ' confirmation.
                .ColoreQuotaDefault = .ColoreDefault
                AssegnaColoreQuotePunto()
                Comando_Disegno = Colore_Quote_Punto
                EseguiComando()
            End If

        End With

    End Sub

    Public Sub AssegnaColoreQuotePunto()

        Dim I As Integer
        With Configura
            For I = 0 To PuntoTot - 1
                If Punto(I).Selezionato = 1 Then
                    Punto(I).ColoreQuota = .ColoreQuotaDefault
                    Punto(I).Selezionato = 0
                End If
            Next
        End With
        RigeneraTutto()

    End Sub

    Public Sub ColoreSimboliPunto()

        With Configura
            ElencoColoriConNome.ShowDialog()
            If Pregeo.ContinuaSiNo = 1 Then
                ' The symbol colour default is updated from the dialog choice before
                ' AssegnaColoreSimboliPunto reads it.
                .ColoreSimboloDefault = .ColoreDefault
                AssegnaColoreSimboliPunto()
                Comando_Disegno = Colore_Simboli_Punto
                EseguiComando()
            End If

        End With

    End Sub

    Public Sub AssegnaColoreSimboliPunto()

        Dim I As Integer
        With Configura
            For I = 0 To PuntoTot - 1
                If Punto(I).Selezionato = 1 Then
                    ' Only the symbol colour changes here, whereas AssegnaColori with Entita 1
                    ' overwrites all four point colours with ColoreDefault.
                    Punto(I).ColoreSimbolo = .ColoreSimboloDefault
                    Punto(I).Selezionato = 0
                End If
            Next
        End With
        RigeneraTutto()

    End Sub

End Module
