' Commands on the drawing held in ArchivioEntita: a report comparing distances between selected
' fiducial points, a parallel-line offset, a tab-separated clipboard copy, deletion of selected
' entities, removal of a name from the SETTE lists, and a GRIP-based framing start. InfoMisuratePF
' passes point names and coordinates to CaricaDaXPF through the shared PrimoPunto and SecondoPunto
' variables. CaricaDaXPF overwrites those coordinates from .XPF files and reports the outcome in
' ContinuaSiNo. ContinuaSiNo is also read after the InputNumero dialog and set before
' InquadraGrip, so its meaning depends on which routine last wrote it.
Partial Module Comandi
    Public Sub InfoMisuratePF()
        Dim Puntatore As Long
        Dim Selezionati As String
        Dim NuovaStringa, VecchiaStringa As String
        Dim KK As Integer
        Dim Punti
        Dim Pk
        Dim J1, J2 As Integer
        Dim Comune As String
        Dim I1 As Integer
        Dim Testo As String
        ' Collects the array indexes of selected points whose name starts with "PF" as text, one
        ' index per CRLF-terminated line.
        For Puntatore = 0 To ArchivioEntita.PuntoTot - 1
            If ArchivioEntita.Punto(Puntatore).Selezionato = 1 And Mid(ArchivioEntita.Punto(Puntatore).Nome, 1, 2) = "PF" Then Selezionati = Selezionati & Puntatore.ToString & Chr(13) & Chr(10)
        Next Puntatore
        If Trim(Selezionati) = "" Then
            MsgBox("Nessun Punto Fiduciale nel disegno!")
            Exit Sub
        End If
        ' Because every index ends with CRLF, Split leaves an empty last element, which the loops
        ' below skip.
        Punti = Split(Selezionati, Chr(13) & Chr(10))
        KK = Val(Punti(0))
        ' Characters 11 to 14 of the first selected name are passed to the province lookup;
        ' TempProvincia is read right after it to build the .DDD path.
        Comune = Mid(ArchivioEntita.Punto(KK).Nome, 11, 4)
        ProvinciaDaComune(Comune, "pippo")
        If Dir("C:\fiducial\dati\" & TempProvincia & ".DDD") = "" Then
            MsgBox("Il file " & Chr(13) & Chr(10) & "C:\fiducial\dati\" & TempProvincia & ".DDD" & Chr(13) & Chr(10) & "NON è stato trovato!")
            Exit Sub
        End If
        NuovaStringa = My.Computer.FileSystem.ReadAllText("C:\fiducial\dati\" & TempProvincia & ".DDD")
        KK = Len(NuovaStringa)
        Lista1.Clear()
        ' Cuts the .DDD text into 72-character slices that start every 73 characters; each slice
        ' becomes one entry in Lista1 for the search below.
        For Puntatore = 0 To KK Step 72 + 1
            Lista1.Add(Mid(NuovaStringa, Puntatore + 1, 72))
        Next Puntatore
        ' Builds every unordered pair of selected indexes. For example, "3,7,9" plus the trailing
        ' empty element gives UBound 3, so the pairs are 3-7, 3-9 and 7-9.
        For Puntatore = 0 To UBound(Punti) - 2
            For KK = Puntatore + 1 To UBound(Punti) - 1
                VecchiaStringa = VecchiaStringa & Punti(Puntatore) & "-" & Punti(KK) & Chr(13) & Chr(10)
            Next KK
        Next Puntatore
        Punti = Split(VecchiaStringa, Chr(13) & Chr(10))
        Configura.D4 = 0
        Testo = "Elenco Distanze Misurate Trovate" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "PF1              PF2                  Distanza     SQM     Anno Prot.       Diff." & Chr(13) & Chr(10)
        ' The pair list also ends with an empty element, so the loop stops one short of UBound.
        For Puntatore = 0 To UBound(Punti) - 1
            Pk = Split(Punti(Puntatore), "-")
            J1 = Val(Pk(0))
            J2 = Val(Pk(1))
            PrimoPuntoNome = ArchivioEntita.Punto(J1).Nome
            PrimoPuntoX = ArchivioEntita.Punto(J1).X1
            PrimoPuntoY = ArchivioEntita.Punto(J1).Y1
            SecondoPuntoNome = ArchivioEntita.Punto(J2).Nome
            SecondoPuntoX = ArchivioEntita.Punto(J2).X1
            SecondoPuntoY = ArchivioEntita.Punto(J2).Y1
            ' D1 is the planar distance between the two points as stored in the drawing, shown as
            ' the REALE row.
            Configura.D1 = Math.Sqrt(((PrimoPuntoX - SecondoPuntoX) ^ 2) + ((PrimoPuntoY - SecondoPuntoY) ^ 2))
            ' Names are padded and cut to 15 characters; the distance is formatted with three
            ' decimals, right-aligned in 13 characters, and any comma decimal separator becomes a
            ' dot.
            Testo = Testo & Mid(PrimoPuntoNome & "    ", 1, 15) & "- " & Mid(SecondoPuntoNome & "   ", 1, 15) & Replace(Microsoft.VisualBasic.Right("             " & Format(Configura.D1, "##########0.000"), 13), ",", ".") & "               (REALE)" & Chr(13) & Chr(10)
            ' CaricaDaXPF replaces both points' coordinates with the ones found in the .XPF files,
            ' so the D2 computed below uses file coordinates, not drawing ones.
            CaricaDaXPF()
            ' ContinuaSiNo is 3 when both names were found. It is 1 or 2 when only one was found,
            ' 0 when neither was, and -1 when the first file was missing.
            If ContinuaSiNo = 1 Then
                MsgBox(SecondoPuntoNome & " NON trovato!")
            ElseIf ContinuaSiNo = 2 Then
                MsgBox(PrimoPuntoNome & " NON trovato!")
            ElseIf ContinuaSiNo = 0 Then
                MsgBox(PrimoPuntoNome & " e " & SecondoPuntoNome & " NON trovati!")
            Else
                Configura.D2 = Math.Sqrt(((PrimoPuntoX - SecondoPuntoX) ^ 2) + ((PrimoPuntoY - SecondoPuntoY) ^ 2))
                ' A missing first .XPF file still reaches this branch, but D2 is forced to 0, so
                ' the TAF row and its difference use zero.
                If ContinuaSiNo = -1 Then Configura.D2 = 0
                Testo = Testo & Mid(PrimoPuntoNome & "    ", 1, 15) & "- " & Mid(SecondoPuntoNome & "   ", 1, 15) & Replace(Microsoft.VisualBasic.Right("             " & Format(Configura.D2, "##########0.000"), 13), ",", ".") & "               ( TAF )" & Replace(Microsoft.VisualBasic.Right("             " & Format(Configura.D1 - Configura.D2, "##########0.000"), 14), ",", ".") & Chr(13) & Chr(10)
                Configura.D4 = 0
                I1 = 0
                For KK = 0 To Lista1.Count - 1
                    ' Every .DDD record that contains both names counts as a measurement of this
                    ' pair.
                    If InStr(Lista1(KK), PrimoPuntoNome) > 0 And InStr(Lista1(KK), SecondoPuntoNome) > 0 Then
                        ' The measured distance is read with Val from column 35 onward. D4 adds
                        ' these values and I1 counts them, giving the mean on the MEDIA row.
                        Configura.D3 = Val(Mid(Lista1(KK), 35))
                        Configura.D4 = Configura.D4 + Configura.D3
                        I1 = I1 + 1
                        ' Drops the record's last two characters and appends the drawing distance
                        ' minus this measurement, right-aligned in 11 characters.
                        Testo = Testo & Mid(Lista1(KK), 1, Len(Lista1(KK)) - 2) & Replace(Microsoft.VisualBasic.Right("             " & Format(Configura.D1 - Configura.D3, "##########0.000"), 11), ",", ".") & Chr(13) & Chr(10)
                    End If
                Next
                ' Without a matching record only a blank line follows, which avoids dividing D4 by
                ' zero.
                If I1 > 0 Then
                    Testo = Testo & Mid(PrimoPuntoNome & "    ", 1, 15) & "- " & Mid(SecondoPuntoNome & "   ", 1, 15) & Replace(Microsoft.VisualBasic.Right("             " & Format(Configura.D4 / I1, "##########0.000"), 13), ",", ".") & "               (MEDIA)" & Chr(13) & Chr(10) & Chr(13) & Chr(10)
                Else
                    Testo = Testo & Chr(13) & Chr(10)
                End If
            End If
        Next Puntatore
        ' Overwrites MISURATE.TXT as ASCII, then opens it with the program associated with .TXT
        ' files.
        My.Computer.FileSystem.WriteAllText(JalraTro.CartellaJalraTro & "\temp\MISURATE.TXT", Testo, False, System.Text.Encoding.ASCII)
        Process.Start(JalraTro.CartellaJalraTro & "\temp\MISURATE.TXT")
    End Sub
    Public Sub CaricaDaXPF()
        Dim VecchiaStringa As String
        Dim NuovaStringa() As String
        Dim ProvinciaFoglio() As String
        Dim I2 As Integer
        Dim VV
        ' Starts at 0 so that finding the first name adds 1 and finding the second adds 2. These
        ' sums give the codes tested by InfoMisuratePF.
        ContinuaSiNo = 0
        ProvinciaFoglio = Split(PrimoPuntoNome, "/")
        ' The .XPF file name is the third "/"-separated field of the point name.
        VecchiaStringa = "c:\fiducial\dati\" & ProvinciaFoglio(2) & ".XPF"
        If Dir(VecchiaStringa) = "" Then
            MsgBox("Il file " & Chr(13) & Chr(10) & VecchiaStringa & Chr(13) & Chr(10) & "NON è stato trovato!")
            ' -1 means the first file is missing; the second point is not searched at all.
            ContinuaSiNo = -1
            Exit Sub
        End If
        VecchiaStringa = My.Computer.FileSystem.ReadAllText("c:\fiducial\dati\" & ProvinciaFoglio(2) & ".XPF")
        NuovaStringa = Split(VecchiaStringa, Chr(13) & Chr(10))
        ' The last element after the final CRLF is skipped. Only the first line containing the
        ' name is used.
        For I2 = 0 To UBound(NuovaStringa) - 1
            If InStr(NuovaStringa(I2), PrimoPuntoNome) > 0 Then
                VV = Split(NuovaStringa(I2), "|")
                ' X comes from the fourth "|" field and Y from the third.
                PrimoPuntoX = Val(VV(3))
                PrimoPuntoY = Val(VV(2))
                ContinuaSiNo = ContinuaSiNo + 1
                Exit For
            End If
        Next I2
        ProvinciaFoglio = Split(SecondoPuntoNome, "/")
        VecchiaStringa = "c:\fiducial\dati\" & ProvinciaFoglio(2) & ".XPF"
        ' If the second file is missing, ContinuaSiNo keeps whatever the first search gave: 1 or
        ' 0.
        If Dir(VecchiaStringa) = "" Then
            MsgBox("Il file " & Chr(13) & Chr(10) & VecchiaStringa & Chr(13) & Chr(10) & "NON è stato trovato!")
            Exit Sub
        End If
        VecchiaStringa = My.Computer.FileSystem.ReadAllText("c:\fiducial\dati\" & ProvinciaFoglio(2) & ".XPF")
        NuovaStringa = Split(VecchiaStringa, Chr(13) & Chr(10))
        For I2 = 0 To UBound(NuovaStringa) - 1
            If InStr(NuovaStringa(I2), SecondoPuntoNome) > 0 Then
                VV = Split(NuovaStringa(I2), "|")
                SecondoPuntoX = Val(VV(3))
                SecondoPuntoY = Val(VV(2))
                ContinuaSiNo = ContinuaSiNo + 2
                Exit For
            End If
        Next I2
    End Sub
    Public Sub OffsetEntita()
        Calcolo.Ruttino()
        With Configura
            .InputNumeroMe = "Linea Parallela"
            ' Pre-fills the dialog with D1, with a dot as decimal separator because Val below
            ' reads only dots.
            .InputNumero = Replace(.D1.ToString, ",", ".")
            .InputNumeroText = "Offset x Parallela"
        End With
        InputNumero.ShowDialog()
        Dim Offset As Double
        ' ContinuaSiNo equal to -1 after the dialog ends the command and clears Comando_Disegno.
        If ContinuaSiNo = -1 Then
            ArchivioEntita.Comando_Disegno = 0
            Exit Sub
        End If
        Offset = Val(Configura.InputNumero)
        ' After this call, Configura.AZ is used as the direction of the shift.
        Calcolo.CARPO(Configura.X5, Configura.Y5, 0, TerzoPuntoX, TerzoPuntoY, 0)
        ' Both endpoints move by Offset along sin(AZ) in X and cos(AZ) in Y. For example, AZ = 0
        ' and Offset = 2 add 2 to Y and leave X unchanged.
        Configura.X1 = PrimoPuntoX + Math.Sin(Configura.AZ) * Offset
        Configura.Y1 = PrimoPuntoY + Math.Cos(Configura.AZ) * Offset
        Configura.X2 = SecondoPuntoX + Math.Sin(Configura.AZ) * Offset
        Configura.Y2 = SecondoPuntoY + Math.Cos(Configura.AZ) * Offset
        ArchivioEntita.PrimoPunto = 0
        ArchivioEntita.AggiungiLinea(Configura.X1, Configura.Y1, 0, Configura.X2, Configura.Y2, 0, "", Configura.ColoreDefault, Configura.TratteggioDefault, Configura.SpessoreDefault)
        ' When the configuration flag is 1, each end of the new line also gets a point.
        If RoutineComuni.Configura.AggiungiPuntoEstremoLinea = 1 Then
            AggiungiEstremoLinea(Configura.X1, Configura.Y1, 0)
            AggiungiEstremoLinea(Configura.X2, Configura.Y2, 0)
        End If
        RigeneraTutto()
    End Sub
    Public Sub CopiaPerFoglioCalcolo()
        Dim Puntatore As Long
        Dim CopiaPerFC As String = ""
        For Puntatore = 0 To PuntoTot - 1
            ' Point rows hold name, X, Y, Z and description, with commas in the description turned
            ' into spaces, then HS and hp, all tab-separated. Trim covers only the first five
            ' fields together. Numbers use the current culture's ToString.
            If ArchivioEntita.Punto(Puntatore).Selezionato = 1 Then CopiaPerFC = CopiaPerFC & Trim(Punto(Puntatore).Nome & Chr(9) & Punto(Puntatore).X1.ToString & Chr(9) & Punto(Puntatore).Y1.ToString & Chr(9) & Punto(Puntatore).Z1.ToString & Chr(9) & Replace(Punto(Puntatore).Descrizione, ",", " ")) & Chr(9) & Punto(Puntatore).HS.ToString & Chr(9) & Punto(Puntatore).hp.ToString & Chr(13) & Chr(10)
        Next Puntatore
        For Puntatore = 0 To LineaTot - 1
            ' Line rows hold the six endpoint coordinates, tab-separated.
            If Linea(Puntatore).Selezionato = 1 Then CopiaPerFC = CopiaPerFC & Linea(Puntatore).X1.ToString & Chr(9) & Linea(Puntatore).Y1.ToString & Chr(9) & Linea(Puntatore).Z1.ToString & Chr(9) & Linea(Puntatore).X2.ToString & Chr(9) & Linea(Puntatore).Y2.ToString & Chr(9) & Linea(Puntatore).Z2.ToString & Chr(13) & Chr(10)
        Next Puntatore
        ' When nothing is selected the command returns without calling InterrompiComando.
        If CopiaPerFC = "" Then
            MsgBox("Non c'è niente da copiare!!!")
            Exit Sub
        End If
        Clipboard.Clear()
        Clipboard.SetText(CopiaPerFC)
        MsgBox("Fatto!")
        InterrompiComando()
    End Sub
    Public Sub EliminaSelezione()
        Dim Puntatore As Long
        Dim NomeFileRaster As String
        For Puntatore = 0 To ArchivioEntita.RigeneraTot - 1
            ' Works through the Rigenera list. Each selected, unlocked entry points through
            ' IndiceEntita into the array chosen by its Entita code. Codes other than 1, 2, 7 and
            ' 70 are left selected.
            If ArchivioEntita.Rigenera(Puntatore).Selezionato = 1 And ArchivioEntita.Rigenera(Puntatore).Bloccato = 0 Then
                Select Case ArchivioEntita.Rigenera(Puntatore).Entita
                    Case 1
                        ArchivioEntita.Rigenera(Puntatore).Selezionato = 0
                        ' Eliminato = -1 marks the entity as deleted in its own array. Both it and
                        ' its Rigenera entry are deselected.
                        ArchivioEntita.Punto(ArchivioEntita.Rigenera(Puntatore).IndiceEntita).Eliminato = -1
                        ArchivioEntita.Punto(ArchivioEntita.Rigenera(Puntatore).IndiceEntita).Selezionato = 0
                    Case 2
                        ArchivioEntita.Rigenera(Puntatore).Selezionato = 0
                        ArchivioEntita.Linea(ArchivioEntita.Rigenera(Puntatore).IndiceEntita).Eliminato = -1
                        ArchivioEntita.Linea(ArchivioEntita.Rigenera(Puntatore).IndiceEntita).Selezionato = 0
                    Case 7
                        ArchivioEntita.Rigenera(Puntatore).Selezionato = 0
                        ArchivioEntita.ContornoSette(ArchivioEntita.Rigenera(Puntatore).IndiceEntita).Eliminato = -1
                        ArchivioEntita.ContornoSette(ArchivioEntita.Rigenera(Puntatore).IndiceEntita).Selezionato = 0
                    Case 70
                        ArchivioEntita.Rigenera(Puntatore).Selezionato = 0
                        ArchivioEntita.Polilinea(ArchivioEntita.Rigenera(Puntatore).IndiceEntita).Eliminato = -1
                        ArchivioEntita.Polilinea(ArchivioEntita.Rigenera(Puntatore).IndiceEntita).Selezionato = 0
                End Select
            End If
        Next Puntatore
        With RoutineComuni.Configura
            For Puntatore = 0 To ArchivioEntita.RasterTot - 1
                ' A raster is deleted only if it is selected, unlocked and not Congelato.
                If ArchivioEntita.Raster(Puntatore).Selezionato = 1 And ArchivioEntita.Raster(Puntatore).Bloccato = 0 And ArchivioEntita.Raster(Puntatore).Congelato = 0 Then
                    ArchivioEntita.Raster(Puntatore).Eliminato = -1
                    ArchivioEntita.Raster(Puntatore).Selezionato = 0
                    NomeFileRaster = .CartellaLavoro & "\" & ArchivioEntita.Raster(Puntatore).Nome
                    ' The image file in CartellaLavoro and its companion file with extension EMP
                    ' are removed from disk.
                    If Dir(NomeFileRaster) <> "" Then Kill(NomeFileRaster)
                    If Dir(IO.Path.ChangeExtension(NomeFileRaster, "EMP")) <> "" Then Kill(IO.Path.ChangeExtension(NomeFileRaster, "EMP"))
                End If
            Next Puntatore
        End With
        InterrompiComando()
    End Sub
    Public Sub EliminaPuntoDaSette(Nome As String)
        Dim Puntatore As Long
        Dim StringaSette As String
        For Puntatore = 0 To ArchivioEntita.SetteTot - 1
            ' A comma is prepended so that the first name also matches ",Nome,". For example,
            ' removing B from "A,B,C" gives ",A,B,C", then ",A,C", then "A,C" once the leading
            ' comma is stripped.
            StringaSette = "," & ArchivioEntita.ContornoSette(Puntatore).SETTE
            StringaSette = Replace(StringaSette, "," & Nome & ",", ",")
            If Mid(StringaSette, 1, 1) = "," Then StringaSette = Mid(StringaSette, 2)
            ArchivioEntita.ContornoSette(Puntatore).SETTE = StringaSette
        Next Puntatore
    End Sub
    Public Sub IncollaDaFile()
        Dim ElencoGRIP
        ' -1 means GRIP framing is not used unless the user accepts it below.
        ContinuaSiNo = -1
        Dim Grip As String = JalraTro.CartellaJalraTro & "\temp\GRIP.TXT"
        If System.IO.File.Exists(Grip) = True Then
            If MsgBox("E' presente un Inquadramento!" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Vuoi utilizzare i GRIP per Inquadramento?", vbYesNo + vbQuestion, "Inquadramento con Punti GRIP") = vbYes Then
                Dim Punti = My.Computer.FileSystem.ReadAllText(Grip)
                ' GRIP.TXT is read as "|"-separated lines of name, X, Y and Z. Line one fills the
                ' third point and line two fills the fourth.
                ElencoGRIP = Split(Punti, Chr(13) & Chr(10))
                Dim NP As Object = Split(ElencoGRIP(0), "|")
                TerzoPuntoNome = NP(0)
                TerzoPuntoX = Val(NP(1))
                TerzoPuntoY = Val(NP(2))
                TerzoPuntoZ = Val(NP(3))
                NP = Split(ElencoGRIP(1), "|")
                QuartoPuntoNome = NP(0)
                QuartoPuntoX = Val(NP(1))
                QuartoPuntoY = Val(NP(2))
                QuartoPuntoZ = Val(NP(3))
                ContinuaSiNo = 1
            End If
        End If
        ' With the GRIP points loaded, the framing runs as the Inquadra_Grip drawing command.
        ' Otherwise InquadraGrip is called with ContinuaSiNo set to -1.
        If ContinuaSiNo = 1 Then
            ArchivioEntita.Comando_Disegno = Inquadra_Grip
            EseguiComando()
        Else
            ContinuaSiNo = -1
            InquadraGrip()
        End If
    End Sub
End Module
