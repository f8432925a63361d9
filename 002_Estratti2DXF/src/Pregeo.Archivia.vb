' Assembles survey-book text, keeps a text archive of technicians, decodes fixed-width TAF records
' into pipe-separated record-8 strings, computes polygon areas, splits long record-7 rows,
' launches external executables and files extract and ditta data into folders. The routines share
' module-level state rather than passing values: LibrettoSplit holds the book sections, TempTaf
' carries a raw TAF record into DecoTaf and its decoded form back out, and ListaGaussx/ListaGaussy
' feed AreaGauss. CalcoloAreaGauss must run before JoinSette, which writes AreaGauss into the rows
' it builds.
Imports System.IO

Partial Module Pregeo

    ''' <summary>
    ''' Concatenates the sections in a fixed order, then appends one "6|&lt;TAG&gt;value|" line for
    ''' each technician or extract field that is non-blank after trimming, so empty fields produce
    ''' no line.
    ''' </summary>
    Public Sub ComponiLibretto()
        With LibrettoSplit
            .Libretto = .RigaZero + .RigaNove + .Poligonali + .Riga12 + .Riga45 + .Riga7 + .Relazione + .Riga8 + .Censuario
            If Trim(.EstrattoNome) <> "" Then
                .Libretto += "6|<EMP>" & .EstrattoNome & "|" & vbCrLf
            End If
            If Trim(.TecnicoCodiceFiscale) <> "" Then
                .Libretto += "6|<FIS>" & .TecnicoCodiceFiscale & "|" & vbCrLf
            End If
            If Trim(.TecnicoNumeroIscrizione) <> "" Then
                .Libretto += "6|<ISC>" & .TecnicoNumeroIscrizione & "|" & vbCrLf
            End If
            If Trim(.TecnicoEmail) <> "" Then
                .Libretto += "6|<MAI>" & .TecnicoEmail & "|" & vbCrLf
            End If
            If Trim(.TecnicoTelefono) <> "" Then
                .Libretto += "6|<TEL>" & .TecnicoTelefono & "|" & vbCrLf
            End If
            ' Titolari is expected to hold CRLF-terminated lines; the loop stops before the last
            ' split element, so "A\r\nB\r\n" splits to A, B, "" and yields two TIT lines, while an
            ' empty Titolari yields none.
            Dim Dits = Split(.Titolari, vbCrLf)
            For i As Long = 0 To UBound(Dits) - 1
                .Libretto += "6|<TIT>" & Dits(i) & "|" & vbCrLf
            Next
        End With
    End Sub

    ''' <summary>
    ''' NomePF must contain at least two slashes, because the third slash-separated part names the
    ''' .TAF file; with fewer the index into t fails.
    ''' </summary>
    Public Sub CaricaUnPFDaTaf(ByVal NomePF As String)
        Dim elenco As New List(Of String)
        Dim NomeF = NomePF
        Dim t = Split(NomeF, "/")
        NomeF = t(2)
        elenco.Clear()
        If Dir(DrivePregeoProg & "\fiducial\dati\" & NomeF & ".TAF") <> "" Then
            Dim stream As String = My.Computer.FileSystem.ReadAllText(DrivePregeoProg & "\fiducial\dati\" & NomeF & ".TAF")
            Dim Lungfile As Long = Len(stream)
            ' Records sit every 252 characters, and only the first 251 of each are taken.
            For I As Long = 1 To Lungfile Step 252
                elenco.Add(Mid(stream, I, 252 - 1))
            Next I
            ' Each record is decoded in turn until the decoded text contains NomePF; when nothing
            ' matches, TempTaf and the RoutineComuni point fields are left holding the last
            ' record's decoding.
            For I1 As Integer = 0 To elenco.Count - 1
                TempTaf = elenco(I1)
                DecoTaf()
                If InStr(TempTaf, NomePF) > 0 Then
                    Exit For
                End If
            Next
        Else
            MsgBox("Il Comune : " & vbCrLf & DrivePregeoProg & "\fiducial\dati\" & NomeF & ".TAF" & vbCrLf & "NON è stato trovato! " & vbCrLf & "Scaricare la TAF Relativa e Riprovare!")
        End If
    End Sub

    ''' <summary>
    ''' Writes the current technician as one pipe-terminated line to ULTIMOTECNICO.txt, then
    ''' replaces or appends that line in TECNICI.txt.
    ''' </summary>
    Public Sub ArchiviaTecnico()
        Dim RigaTecnico As String = ""
        Dim HoTrovato As Boolean = False
        Dim VECTOR As Object = ""
        With LibrettoSplit
            RigaTecnico = .Tecnico & "|" & .TecnicoQualifica & "|" & .TecnicoProvincia & "|" & .TecnicoCodiceFiscale & "|" & .TecnicoNumeroIscrizione & "|" & .TecnicoSiglaProvincia & "|" & .TecnicoEmail & "|" & .TecnicoTelefono & "|"
            My.Computer.FileSystem.WriteAllText(CartellaJalraTroRISORSE & "\ULTIMOTECNICO.txt", RigaTecnico, False, System.Text.Encoding.ASCII)
            If Dir(CartellaJalraTroRISORSE & "\TECNICI.txt") <> "" Then
                ArchivioTecnici = My.Computer.FileSystem.ReadAllText(CartellaJalraTroRISORSE & "\TECNICI.txt")
                VECTOR = Split(ArchivioTecnici, vbCrLf)
            End If
            If ArchivioTecnici <> "" Then
                For i As Long = 0 To UBound(VECTOR) - 1
                    ' Matching is a substring test on the name followed by "|", so every line
                    ' containing it is replaced; Join keeps the trailing empty element, so the
                    ' archive still ends with CRLF.
                    If InStr(VECTOR(i), .Tecnico & "|") > 0 Then
                        VECTOR(i) = RigaTecnico
                        ArchivioTecnici = Join(VECTOR, vbCrLf)
                        HoTrovato = True
                    End If
                Next
                If Not HoTrovato Then
                    ' Appending directly relies on the archive already ending with CRLF.
                    ArchivioTecnici = ArchivioTecnici & RigaTecnico & vbCrLf
                End If
            Else
                ArchivioTecnici = RigaTecnico & vbCrLf
            End If
            My.Computer.FileSystem.WriteAllText(CartellaJalraTroRISORSE & "\TECNICI.txt", ArchivioTecnici, False, System.Text.Encoding.ASCII)
        End With
    End Sub

    Public Sub JoinSette(ByRef Rigasette As String, ByRef NomeParticella As String)
        Dim Temp As String
        Dim I As Integer
        Dim Cont As Integer
        Dim VET = Split(Rigasette, "|")
        Temp = Rigasette
        ' VET(1) is read as the point count; up to 10 points stay on one row, which receives
        ' "NC|name|name|area|" after its existing text.
        If Val(VET(1)) <= 10 Then
            Rigasette = Temp & "NC|" & NomeParticella & "|" & NomeParticella & "|" &
                Format(AreaGauss, "######0") & "|" & vbCrLf
        Else
            Temp = VET(0) & "|" & VET(1) & "|"
            ' For longer rows, after every tenth copied field the row is closed with NC, the name
            ' twice and the rounded area, and a new "7|0|" row begins; with 23 points, breaks fall
            ' after the 10th and 20th, and the last row ends with a bare "NC|".
            For I = 2 To UBound(VET) - 1
                Temp = Temp & VET(I) & "|"
                Cont = Cont + 1
                If Cont = 10 Then
                    Cont = 0
                    Temp = Temp & "NC|" & NomeParticella & "|" & NomeParticella & "|" & Format(AreaGauss, "##########0") & "|" & vbCrLf & "7|0|"
                End If
            Next
            Temp = Temp & "NC|" & vbCrLf
            Rigasette = Temp
        End If
    End Sub

    ''' <summary>
    ''' Uses the trapezoid sum of (y1+y2)/2·(x2−x1) over every edge, taking the absolute value so
    ''' vertex orientation does not matter; for the square (0,0),(1,0),(1,1),(0,1) the edges give 0,
    ''' 0, −1, 0, so the area is 1.
    ''' </summary>
    Public Sub CalcoloAreaGauss()
        If ListaGaussx.Count < 3 Then
            MsgBox(ListaGaussx.Count)
            MsgBox("Poligono Virtuale. Area 0")
            AreaGauss = 0
            Exit Sub
        End If
        ' Closes the polygon by appending the first vertex to both lists; this changes the lists,
        ' and a repeat call adds only a zero-width edge.
        ListaGaussx.Add(ListaGaussx(0))
        ListaGaussy.Add(ListaGaussy(0))
        AreaGauss = 0
        For i1 As Integer = 0 To ListaGaussx.Count - 2
            Dim x1 As Double = ListaGaussx(i1)
            Dim y1 As Double = ListaGaussy(i1)
            Dim x2 As Double = ListaGaussx(i1 + 1)
            Dim y2 As Double = ListaGaussy(i1 + 1)
            Dim delta_x As Double = x2 - x1
            AreaGauss += (y2 + y1) / 2 * delta_x
        Next
        AreaGauss = System.Math.Abs(AreaGauss)
    End Sub

    Public Sub Elabora_Con_Pregeo(PAnno As String, PProtocollo As String, PNatura As String)
        'Fa partire Pregeo: ELABORA
        Dim Procedura As Process = Process.Start("C:\PREGEO\EXE\ELAB.EXE", PAnno & " " & PProtocollo & " S")
        ' Blocks the calling thread until the external program exits.
        Procedura.WaitForExit()
    End Sub

    Public Sub Elenco_Libretti_Pregeo()
        If File.Exists(Application.StartupPath & "\Iopre2.exe") = True Then
            Dim Procedura As Process = Process.Start(Application.StartupPath & "\IOPRE2.exe", "ELENCO_LIBRETTI")
            Procedura.WaitForExit()
        Else
            MsgBox("Non è stato trovato il file IOPRE2.EXE!")
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Counts consecutive fields from index 2 with a positive numeric value and stops at the first
    ''' zero or non-numeric field; "7|3|101|102|0|" gives 2.
    ''' </summary>
    Public Sub NumeroPuntiRiga7(Risette As String)
        NumeroPuntiRigaSette = 0
        Dim VET = Split(Risette, "|")
        For I As Integer = 2 To UBound(VET) - 1
            If Val(VET(I)) > 0 Then
                NumeroPuntiRigaSette += 1
            Else
                Exit For
            End If
        Next
    End Sub

    Public Sub ArchiviaWEGIS(EstrattoNomeWegis As String)
        Dim t As Object
        Dim EstrattoF As Object
        Dim Buffer, WithEstratto As String, DataEstratto As String
        Dim NomeNUOVOFilePng As String
        Dim Pf As String
        Dim Foglio As String
        Dim NomeF As String
        Dim ForS As String

        Pf = ""
        Foglio = ""

        ForS = ""

        ' Both the EMP and PNG siblings must exist; the EMP's first line must contain "|PUB|" and
        ' not "0|AUTOALLESTITO|", and the file must have more than six lines.
        If Dir(Path.ChangeExtension(EstrattoNomeWegis, "EMP")) <> "" And Dir(Path.ChangeExtension(EstrattoNomeWegis, "PNG")) <> "" Then
            Buffer = My.Computer.FileSystem.ReadAllText(Path.ChangeExtension(EstrattoNomeWegis, "EMP"))
            WithEstratto = Buffer
            EstrattoF = Split(WithEstratto, vbCrLf)
            If InStr(EstrattoF(0), "0|AUTOALLESTITO|") < 1 And InStr(EstrattoF(0), "|") > 0 And InStr(EstrattoF(0), "|PUB|") > 0 And UBound(EstrattoF) > 5 Then
                EstrattoF = Split(EstrattoF(0), "|")
                If UBound(EstrattoF) > 8 And EstrattoF(0) = "0" Then
                    '                        0    1    2      3    4    5  6       7        8        9
                    '0|81413702C9|PF258/001|81413702C9|20193|N|12|0000016|20210407|20790101|Pratica|
                    '                           2    3    4  5  6    7  8        9
                    '0|17017902B4|PF84/00402|17017902B4|1701|S|8|0000531|20170719|20370101|/IOPRE2/ELENCO
                    Pf = EstrattoF(6)
                    Foglio = EstrattoF(4)
                    Directory.CreateDirectory(CartellaJalraTro & "\ASEDM\" & Pf)
                    t = Split(EstrattoF(2), "/")
                    ' Reorders field 1 as characters 5–8, then 3–4, then 1–2, so "ABCDEFGH"
                    ' becomes "EFGHCDAB".
                    DataEstratto = Mid(EstrattoF(1), 5, 4) & Mid(EstrattoF(1), 3, 2) & Mid(EstrattoF(1), 1, 2)
                    ' Field 3 gets a trailing "0" and is cut to five characters, and Mid(t(0),3)
                    ' drops the first two characters of field 2's part before its first slash.
                    NomeNUOVOFilePng = CartellaJalraTro & "\ASEDM\" & Pf & "\" & Pf & "_" & Mid(EstrattoF(3) & "0", 1, 5) & "_" & Foglio & "_" & DataEstratto & "_" & Mid(t(0), 3) & ".PNG"
                    '124_9999_111_20190702_4.png
                    If Dir(NomeNUOVOFilePng) = "" Then
                        FileCopy(Path.ChangeExtension(EstrattoNomeWegis, "EMP"), Path.ChangeExtension(NomeNUOVOFilePng, "EMP"))
                        FileCopy(Path.ChangeExtension(EstrattoNomeWegis, "PNG"), Path.ChangeExtension(NomeNUOVOFilePng, "PNG"))
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Consumes TempTaf as a fixed-width record, read with 1-based Mid offsets, and replaces it
    ''' with the full record-8 string; it also sets TempOtto, TempOttoAlt and the RoutineComuni
    ''' first-point fields.
    ''' </summary>
    Public Sub DecoTaf()
        Dim RigaTaf As String = TempTaf
        TempTaf = ""
        Dim ChiaveS As String
        Dim CodiceComune As String = Trim(Mid(RigaTaf, 1, 5))
        Dim ChiaveN As String = Trim(Mid(RigaTaf, 7, 4))
        ' Keys above 999 turn their first two digits into a letter code, so "1012" gives 10+55=65,
        ' which is "A", and then "A12"; smaller keys are zero-padded, so "7" becomes "007".
        If Val(ChiaveN) > 999 Then
            ChiaveS = Chr(Val(Left(ChiaveN, 2) + 55)) & Mid(ChiaveN, 3, 2)
            ChiaveN = ChiaveS
        Else
            ChiaveN = Format(Val(ChiaveN), "000")
        End If


        Dim VECTOR8 As String = Trim(Mid(RigaTaf, 16, 2))   ' PF
        VECTOR8 = Format(Val(VECTOR8), "00")
        Dim VECTOR12 As String = Trim(Mid(RigaTaf, 12, 1)) 'ZONA
        If VECTOR12 = "" Then VECTOR12 = "0"
        Dim VECTOR19 As String = Trim(Mid(RigaTaf, 19, 11))
        Dim Xnord As String = Trim(Mid(RigaTaf, 102, 12)) 'Y
        Dim Yest As String = Trim(Mid(RigaTaf, 115, 12)) 'X
        Dim Descrizione As String = Trim(Mid(RigaTaf, 29, 65)) 'Descrizione
        Dim Quota As String = Trim(Mid(RigaTaf, 128, 2))
        Dim DataTaf As String = Trim(Mid(RigaTaf, 143, 6))
        DataTaf = Mid(DataTaf, 1, 2) & "-" & Mid(DataTaf, 3, 2) & "-" & Mid(DataTaf, 5, 2)
        Dim FogliP As String
        Dim Punto As String
        Dim Zonapunto As String
        Dim SoloInteri As String
        Dim Quota2 As String = Trim(Mid(RigaTaf, 244, 6))
        Dim Quota2Descr As String = Trim(Mid(RigaTaf, 237, 2))
        Zonapunto = Trim(Mid(RigaTaf, 136, 1))
        If Zonapunto = "" Then Zonapunto = "0"
        SoloInteri = Trim(Mid(RigaTaf, 131, 4))
        ' "9999" maps to "9990" without the zone; otherwise the value is padded to three digits
        ' and the zone character appended, so "12" with zone "0" gives "0120".
        If SoloInteri = "9999" Then
            SoloInteri = "9990"
        Else
            SoloInteri = Format(Val(SoloInteri), "000")
            SoloInteri += Zonapunto
        End If
        Punto = Trim(Mid(RigaTaf, 137, 4))
        FogliP = CodiceComune & "," & SoloInteri & "," & Punto

        Dim Descrizione2S As String = Trim(Mid(RigaTaf, 165, 65))
        If Descrizione2S = "" Then
            Descrizione2S = "MANCA DESCRIZIONE"
        End If

        ' The point name is "PF" plus the two-digit PF, "/", key plus zone, "/" and the comune
        ' code; the same prefix starts TempOtto, TempOttoAlt and PrimoPuntoNome.
        TempTaf = "8|PF" & VECTOR8 & "/" & ChiaveN & VECTOR12 & "/" &
             CodiceComune & "|" &
              Xnord & "|" &
              Yest & "|" &
              VECTOR19 & "|" &
              Descrizione & "|" &
              Quota & "|" &
              FogliP & "|" &
              DataTaf & "|" & Descrizione2S & "|"

        TempOtto = "8|PF" & VECTOR8 & "/" & ChiaveN & VECTOR12 & "/" &
             CodiceComune & "|" &
              Xnord & "|" &
              Yest & "|" &
              Quota & "|" & Descrizione & "|"

        TempOttoAlt = "8|PF" & VECTOR8 & "/" & ChiaveN & VECTOR12 & "/" &
             CodiceComune & "|" &
              Quota2 & "|" &
            Quota2Descr & "|" & Descrizione2S & "|"


        RoutineComuni.PrimoPuntoNome = "PF" & VECTOR8 & "/" & ChiaveN & VECTOR12 & "/" & CodiceComune
        ' The field at offset 115 becomes X and the one at 102 becomes Y, matching the inline
        ' labels, while Z comes from Quota2 rather than Quota.
        RoutineComuni.PrimoPuntoX = Val(Yest)
        RoutineComuni.PrimoPuntoY = Val(Xnord)
        RoutineComuni.PrimoPuntoZ = Val(Quota2)
        RoutineComuni.PrimopuntoD = Descrizione
    End Sub

    ''' <summary>
    ''' Reads the first extract line: field 5 is a comma list of ditta ids, and fields 6, 3 and 4 go
    ''' into each output file name.
    ''' </summary>
    Public Sub ArchiviaDitte()
        If LibrettoSplit.Estratto = "" Then Exit Sub
        Directory.CreateDirectory(CartellaJalraTro & "\ARCHIVI\DITTE")
        Dim linee = Split(LibrettoSplit.Estratto, vbCrLf)
        Dim VET = Split(linee(0), "|")
        ' The appended comma always leaves an empty last element, so UBound−1 covers exactly the
        ' real ids; "1,2" becomes 1, 2, "" and the loop runs over 1 and 2.
        Dim A = VET(5) & ","
        Dim VDITTE = Split(A, ",")
        Dim NumeroDitte As Integer = UBound(VDITTE) - 1
        Dim FILEOUTDitte As String
        Dim Buff As String
        For I As Integer = 0 To NumeroDitte
            FILEOUTDitte = CartellaJalraTro & "\ARCHIVI\ditte\DITTE-" & VET(6) & "-" & VET(3) & "-" & VET(4) & "-" & VDITTE(I) & ".TXT"
            Buff = ""
            ' Collects every line except the last that contains "6|DITTA|id|" or "6|DITTA|U|id|",
            ' and writes the file only when something matched, replacing any earlier file.
            For I1 As Integer = 0 To UBound(linee) - 1
                If InStr(linee(I1), "6|DITTA|" & VDITTE(I) & "|") > 0 Or InStr(linee(I1), "6|DITTA|U|" & VDITTE(I) & "|") > 0 Then
                    Buff = Buff & linee(I1) & vbCrLf
                End If
            Next
            If Buff <> "" Then My.Computer.FileSystem.WriteAllText(FILEOUTDitte, Buff, False, System.Text.Encoding.ASCII)
        Next

    End Sub


End Module
