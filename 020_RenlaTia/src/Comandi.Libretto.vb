' Commands that work on the drawing archive and on the survey booklet. One writes the contours in
' ArchivioEntita out as numbered pipe-delimited text records and hands them to an external
' program. Others copy point descriptions and heights from the booklet sections that
' EsplodiLibretto prepares into the Punto array. One moves selected entities by a rotation and
' translation between two pairs of points, and the rest select short lines or lock and unlock
' selected entities. Data passes through shared globals: CercaPrimoPunto is fed PrimoPuntoNome and
' read back through the PrimoPunto fields or Configura.IndicePunto, and Calcolo.CARPO is read back
' through Configura.AZ and Configura.D.
Imports System.Math

Partial Module Comandi

    ''' <summary>
    ''' Builds "6"/"7" contour records in temp and "8" point records in tempOtto, writes both as
    ''' ASCII files, then runs the external tool if an associated extract exists. Any prompt
    ''' answered empty leaves the whole Sub before any file is written.
    ''' </summary>
    Public Sub ModestaEntita()
        Dim i, j As Long
        Dim temp As String = ""
        Dim temp2 As String()
        Dim tempOtto As String = ""
        Dim TotServ As Long
        Dim tempServ As String()
        Dim tempSeiDati As String
        For i = 0 To ArchivioEntita.SetteTot - 1
            ' SETTE is a comma list of point names whose last split element is skipped by every
            ' loop below, so a trailing comma is expected.
            temp2 = Split(ArchivioEntita.ContornoSette(i).SETTE, ",")

            For j = 0 To UBound(temp2) - 1
                PrimoPuntoNome = temp2(j)
                CercaPrimoPunto()
                ' Each point name gets one "8" record even when several contours share it.
                If InStr(tempOtto, "8|" & PrimoPuntoNome & "|") = 0 Then
                    If PrimopuntoD = "" Then
                        PrimopuntoD = "SF"
                    End If
                    ' Record layout is 8|name|Y|X|code| with Y before X and three decimals.
                    tempOtto = tempOtto & "8" & "|" & PrimoPuntoNome & "|" & Trim(Format(PrimoPuntoY, "###########0.000")) & "|" & Trim(Format(PrimoPuntoX, "###########0.000")) & "|" & PrimopuntoD & "|" & vbCrLf
                End If
            Next

            ' A contour whose first and last names match is closed, and only closed contours need
            ' child and parent parcel names.
            If temp2(0) = temp2(UBound(temp2) - 1) Then
                If ArchivioEntita.ContornoSette(i).Figlia = "" Then
                    Dim fig As String = InputBox("Nome Particella Figlia:", "Particella Figlia", "")
                    If fig = "" Then
                        Exit Sub
                    Else
                        ArchivioEntita.ContornoSette(i).Figlia = fig
                    End If
                End If
                If ArchivioEntita.ContornoSette(i).Madre = "" Then
                    Dim madre As String = InputBox("Nome Particella Madre:", "Particella Madre", "")
                    If madre = "" Then
                        Exit Sub
                    Else
                        ArchivioEntita.ContornoSette(i).Madre = madre
                    End If
                End If
            End If

            tempSeiDati = ""
            TotServ = 0
            ' Names are written ten per "7" line. With 23 names the lines are 7|23|n1..n10|colour,
            ' then 7|0|n11..n20|colour, then 7|0|n21..n23|. Continuation lines carry 0 instead of
            ' the count.
            For j = 0 To UBound(temp2) - 1
                TotServ = TotServ + 1
                If j = 0 Then
                    If ArchivioEntita.ContornoSette(i).Descrizione = "" Then
                        Dim Descr As String = InputBox(Replace(ArchivioEntita.ContornoSette(i).SETTE, ",", "|") & vbCrLf & vbCrLf & "Descrizione Contorno:", "Descrizione Contorno", "")
                        If Descr = "" Then
                            Exit Sub
                        Else
                            ArchivioEntita.ContornoSette(i).Descrizione = Descr
                        End If
                    End If
                    tempSeiDati = tempSeiDati & "6" & "|" & ArchivioEntita.ContornoSette(i).Descrizione & "|" & vbCrLf
                    tempSeiDati = tempSeiDati & "7" & "|" & UBound(temp2).ToString & "|"
                End If
                ' TotServ reaches 11 just before the eleventh name is appended, which closes the
                ' current line after ten names.
                If TotServ = 11 Then
                    tempSeiDati = tempSeiDati & ArchivioEntita.ContornoSette(i).ColoreCatastale & "|" & vbCrLf
                    tempSeiDati = tempSeiDati & "7|0|"
                    TotServ = 0
                End If
                tempSeiDati = tempSeiDati & temp2(j) & "|"
            Next
            ' Index 0 of the split text is the "6" line, so closed contours add colour, child and
            ' parent to the first "7" line. Open contours only add the colour at the end of the
            ' last line.
            If temp2(0) = temp2(UBound(temp2) - 1) Then
                tempServ = Split(tempSeiDati, vbCrLf)
                tempServ(1) = tempServ(1) & ArchivioEntita.ContornoSette(i).ColoreCatastale & "|" & ArchivioEntita.ContornoSette(i).Figlia & "|" & ArchivioEntita.ContornoSette(i).Madre & "|"
                tempSeiDati = Join(tempServ, vbCrLf)
            Else
                tempSeiDati = tempSeiDati & ArchivioEntita.ContornoSette(i).ColoreCatastale & "|"
            End If

            temp = temp & tempSeiDati & vbCrLf
        Next

        Dim tempSette As String = temp
        ' Format uses the current locale, so decimal commas are turned into points for the output
        ' file.
        tempOtto = Replace(tempOtto, ",", ".")

        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\temp\MODESTAENTITA-SETTE.TXT", tempSette, False, System.Text.Encoding.ASCII)
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\temp\MODESTAENTITA-OTTO.TXT", tempOtto, False, System.Text.Encoding.ASCII)

        If Dir(Configura.CartellaLavoro & "\EstrattoAssociato.TXT") = "" Then
            MsgBox("Nessun Estratto Associato Trovato!")
        Else
            FileCopy(Configura.CartellaLavoro & "\EstrattoAssociato.TXT", CartellaJalraTro & "\temp\EstrattoAssociato.TXT")
            Dim objPorg As Process
            ' WaitForExit blocks this command until the external program ends.
            objPorg = Process.Start(Application.StartupPath & "\OK_AUTOTIPOLOGIE.EXE", "MODESTAENTITA")
            objPorg.WaitForExit()
        End If
    End Sub

    ''' <summary>
    ''' Sets each booklet point's description from the second-to-last field of its row, because the
    ''' last field is the empty text after the trailing "|". Each lookup must run before
    ''' Punto(Configura.IndicePunto) is written.
    ''' </summary>
    Sub DescrizioneDaLibretto()
        EsplodiLibretto()
        Dim RigheGEOPOS() As String
        Dim appServ() As String
        Dim i As Long
        RigheGEOPOS = Split(LibrettoSplit.Riga12, vbCrLf)
        ' The last split element follows the final vbCrLf and is skipped.
        For i = 0 To UBound(RigheGEOPOS) - 1
            appServ = Split(RigheGEOPOS(i), "|")
            PrimoPuntoNome = appServ(1)
            CercaPrimoPunto()
            ' Val returns 0 for text that does not start with a number, so only a non-numeric
            ' field (or a literal zero) becomes the description. Numeric values are replaced by
            ' "Note".
            If Val(appServ(UBound(appServ) - 1)) = 0 Then
                Punto(Configura.IndicePunto).Descrizione = appServ(UBound(appServ) - 1)
            Else
                Punto(Configura.IndicePunto).Descrizione = "Note"
            End If
            ' Short type 1 rows (at most four fields) and short type 2 rows (at most six fields)
            ' get " !P" appended to the description.
            If appServ(0) = "1" And UBound(appServ) <= 3 Then
                Punto(Configura.IndicePunto).Descrizione = Punto(Configura.IndicePunto).Descrizione & " !P"
            ElseIf appServ(0) = "2" And UBound(appServ) <= 5 Then
                Punto(Configura.IndicePunto).Descrizione = Punto(Configura.IndicePunto).Descrizione & " !P"
            End If
        Next
        ' Rows in Riga45 take the second-to-last field as the description with no numeric check.
        RigheGEOPOS = Split(LibrettoSplit.Riga45, vbCrLf)
        For i = 0 To UBound(RigheGEOPOS) - 1
            appServ = Split(RigheGEOPOS(i), "|")
            PrimoPuntoNome = appServ(1)
            CercaPrimoPunto()
            Punto(Configura.IndicePunto).Descrizione = appServ(UBound(appServ) - 1)
        Next

    End Sub

    ''' <summary>
    ''' Takes the height from type 1 rows with exactly five fields (field 2 into HS) and type 2 rows
    ''' with exactly eight fields (field 5 into HP). Rows of any other length leave the point
    ''' unchanged.
    ''' </summary>
    Sub HPSDaLibretto()
        EsplodiLibretto()
        Dim RigheGEOPOS() As String
        Dim appServ() As String
        Dim i As Long
        RigheGEOPOS = Split(LibrettoSplit.Riga12, vbCrLf)
        For i = 0 To UBound(RigheGEOPOS) - 1
            appServ = Split(RigheGEOPOS(i), "|")
            PrimoPuntoNome = appServ(1)
            CercaPrimoPunto()
            Select Case appServ(0)
                Case "1"
                    If UBound(appServ) = 4 Then
                        Punto(Configura.IndicePunto).HS = Val(appServ(2))
                    End If
                Case "2"
                    If UBound(appServ) = 7 Then
                        Punto(Configura.IndicePunto).HP = Val(appServ(5))
                    End If

            End Select
        Next

    End Sub

    Sub Righe7DaLibretto()
        EsplodiLibretto()
        ' Only shows the raw Riga7 section of the booklet.
        MsgBox(LibrettoSplit.Riga7)
    End Sub


    ''' <summary>
    ''' Moves selected points, lines and polyline vertices so that point 1 lands on point 3 and
    ''' direction 1→2 turns onto direction 3→4. Distances from point 1 are kept, so there is no
    ''' scaling.
    ''' </summary>
    Sub PuntoRototraslazione()

        Dim rigaOK As String = ""
        ' The dialog has to set ContinuaSiNo to False for the transformation to run. If it stays
        ' True the command ends here.
        ContinuaSiNo = True
        AnteprimaInquadramento()
        Messaggi.ShowDialog()
        If ContinuaSiNo = True Then
            Exit Sub
        End If
        Dim TotServ As Integer
        With Configura
            ' In barycentric mode, points 1 and 3 are replaced by the midpoints of pairs 1-2 and
            ' 3-4 before the azimuths are taken.
            If Configura.InquadraBaricentrico = 1 Then
                TerzoPuntoX = (TerzoPuntoX + QuartoPuntoX) / 2
                TerzoPuntoY = (TerzoPuntoY + QuartoPuntoY) / 2
                TerzoPuntoZ = (TerzoPuntoZ + QuartoPuntoZ) / 2

                PrimoPuntoX = (PrimoPuntoX + SecondoPuntoX) / 2
                PrimoPuntoY = (PrimoPuntoY + SecondoPuntoY) / 2
                PrimoPuntoZ = (PrimoPuntoZ + SecondoPuntoZ) / 2
            End If


            Dim i As Long
            Dim asdPolilinea
            Calcolo.CARPO(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ, SecondoPuntoX, SecondoPuntoY, SecondoPuntoZ)
            .AZ1 = .AZ

            Calcolo.CARPO(TerzoPuntoX, TerzoPuntoY, TerzoPuntoZ, QuartoPuntoX, QuartoPuntoY, QuartoPuntoZ)
            .AZ2 = .AZ

            ' AZ3 is the rotation angle and Z3 the height shift applied to every moved entity.
            .AZ3 = .AZ2 - .AZ1
            .Z3 = TerzoPuntoZ - PrimoPuntoZ

            ' Each coordinate is taken in polar form from point 1 and rebuilt from point 3 with
            ' AZ3 added. A point 5 units from point 1 along 1→2 has AZ = AZ1, so AZ+AZ3 = AZ2 and
            ' it lands 5 units from point 3 along 3→4.
            For i = 0 To PuntoTot - 1
                If Punto(i).Selezionato = 1 Then
                    Calcolo.CARPO(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ, Punto(i).X1, Punto(i).Y1, Punto(i).Z1)
                    Punto(i).X1 = TerzoPuntoX + .D * Sin(.AZ + .AZ3)
                    Punto(i).Y1 = TerzoPuntoY + .D * Cos(.AZ + .AZ3)
                    Punto(i).Z1 = Punto(i).Z1 + .Z3
                End If
            Next
            ' Both endpoints of a line are transformed separately, each with its own CARPO call.
            For i = 0 To LineaTot - 1
                If Linea(i).Selezionato = 1 Then
                    Calcolo.CARPO(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ, Linea(i).X1, Linea(i).Y1, Linea(i).Z1)

                    .AZ = .AZ + .AZ3
                    Linea(i).X1 = TerzoPuntoX + .D * Sin(.AZ)
                    Linea(i).Y1 = TerzoPuntoY + .D * Cos(.AZ)
                    Linea(i).Z1 = Linea(i).Z1 + .Z3
                    Calcolo.CARPO(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ, Linea(i).X2, Linea(i).Y2, Linea(i).Z2)
                    .AZ = .AZ + .AZ3
                    Linea(i).X2 = TerzoPuntoX + .D * Sin(.AZ)
                    Linea(i).Y2 = TerzoPuntoY + .D * Cos(.AZ)
                    Linea(i).Z2 = Linea(i).Z2 + .Z3
                End If
            Next
            For i = 0 To PolilineaTot - 1
                If Polilinea(i).Selezionato = 1 Then
                    .Entita = 70
                    .IndiceEntita = i
                    ' Polyline vertices are stored as "x=y" items in a comma list with a trailing
                    ' comma. They are transformed in 2D with Z forced to 0.
                    asdPolilinea = Split(Polilinea(i).SETTE, ",")
                    For TotServ = 0 To UBound(asdPolilinea) - 1
                        Dim asdTxT() As String

                        asdTxT = Split(asdPolilinea(TotServ), "=")
                        .X1 = Val(asdTxT(0))
                        .Y1 = Val(asdTxT(1))
                        .Z1 = 0
                        Calcolo.CARPO(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ, .X1, .Y1, .Z1)
                        .AZ = .AZ + .AZ3
                        .X1 = TerzoPuntoX + .D * Sin(.AZ)
                        .Y1 = TerzoPuntoY + .D * Cos(.AZ)
                        .Z1 = 0
                        ' ToString follows the locale, so commas become points so that Val can
                        ' read the values back later.
                        asdPolilinea(TotServ) = Replace(.X1.ToString & "=" & .Y1.ToString, ",", ".")
                    Next
                    Polilinea(i).SETTE = Join(asdPolilinea, ",")

                End If

            Next
            Messaggi.Dispose()
            InterrompiComando()
        End With
    End Sub

    Sub Congela()

        ElencoColoriConNome.ShowDialog()
    End Sub

    ''' <summary>
    ''' Adds to the selection every line that is not deleted or frozen and whose planar length is at
    ''' most the entered value. Existing selections are never cleared, and Z is ignored.
    ''' </summary>
    Sub SelezionaLineePiccole()
        Dim i As Integer
        Dim LunghezzaMassima As String
        LunghezzaMassima = InputBox("Lunghezza massima linee", "Seleziona Linee Piccole", "1")
        ' An empty answer (including Cancel) ends the command without selecting anything.
        If LunghezzaMassima = "" Then
            ArchivioEntita.Comando_Disegno = False
            Exit Sub
        Else
            With Configura
                ' A non-numeric entry gives 0, which selects only lines of zero length.
                .D = Val(LunghezzaMassima)
                For i = 0 To LineaTot - 1
                    If Linea(i).Eliminato = 0 And Linea(i).Congelato = 0 Then
                        .D1 = Sqrt((Linea(i).X1 - Linea(i).X2) ^ 2 + (Linea(i).Y1 - Linea(i).Y2) ^ 2)
                        If (.D1 - .D) <= 0 Then
                            Linea(i).Selezionato = 1
                        End If
                    End If
                Next
                RigeneraTutto()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Locks the selected, non-deleted points, lines, polylines and rasters by setting Bloccato to
    ''' 1.
    ''' </summary>
    Sub Blocca()
        Dim i As Integer
        For i = 0 To ArchivioEntita.PuntoTot - 1
            If ArchivioEntita.Punto(i).Selezionato = 1 And ArchivioEntita.Punto(i).Eliminato = 0 Then
                ArchivioEntita.Punto(i).Bloccato = 1
            End If
        Next
        For i = 0 To ArchivioEntita.LineaTot - 1
            If ArchivioEntita.Linea(i).Selezionato = 1 And ArchivioEntita.Linea(i).Eliminato = 0 Then
                ArchivioEntita.Linea(i).Bloccato = 1
            End If
        Next
        For i = 0 To ArchivioEntita.PolilineaTot - 1
            If ArchivioEntita.Polilinea(i).Selezionato = 1 And ArchivioEntita.Polilinea(i).Eliminato = 0 Then
                ArchivioEntita.Polilinea(i).Bloccato = 1
            End If
        Next

        For i = 0 To ArchivioEntita.RasterTot - 1
            If ArchivioEntita.Raster(i).Selezionato = 1 And ArchivioEntita.Raster(i).Eliminato = 0 Then
                ArchivioEntita.Raster(i).Bloccato = 1
            End If
        Next
        InterrompiComando()
    End Sub
    ''' <summary>
    ''' Unlocks the same four kinds of selected, non-deleted entities. Points are reset without
    ''' checking Bloccato first, which has the same result.
    ''' </summary>
    Sub SBlocca()
        Dim i As Integer
        For i = 0 To ArchivioEntita.PuntoTot - 1
            If ArchivioEntita.Punto(i).Selezionato = 1 And ArchivioEntita.Punto(i).Eliminato = 0 Then
                ArchivioEntita.Punto(i).Bloccato = 0
            End If
        Next
        For i = 0 To ArchivioEntita.LineaTot - 1
            If ArchivioEntita.Linea(i).Selezionato = 1 And ArchivioEntita.Linea(i).Eliminato = 0 And ArchivioEntita.Linea(i).Bloccato = 1 Then
                ArchivioEntita.Linea(i).Bloccato = 0
            End If
        Next
        For i = 0 To ArchivioEntita.PolilineaTot - 1
            If ArchivioEntita.Polilinea(i).Selezionato = 1 And ArchivioEntita.Polilinea(i).Eliminato = 0 And ArchivioEntita.Polilinea(i).Bloccato = 1 Then
                ArchivioEntita.Polilinea(i).Bloccato = 0
            End If
        Next

        For i = 0 To ArchivioEntita.RasterTot - 1
            If ArchivioEntita.Raster(i).Selezionato = 1 And ArchivioEntita.Raster(i).Eliminato = 0 And ArchivioEntita.Raster(i).Bloccato = 1 Then
                ArchivioEntita.Raster(i).Bloccato = 0
            End If
        Next
        InterrompiComando()
    End Sub

End Module
