' Filters, flattens and rebuilds the type-7 records of an extract held in LibrettoSplit, and also
' builds the 0 and 9 records, finds the next free point number and starts the external helper
' program. Records are separated by CrLf and fields by "|", and a line starting "7|0|" continues
' the type-7 record above it. Filtering reads the global parcel lists MappaliDaStralciare and
' ParticelleAssociate. SplitEstrattoSette must run ComponiEstratto afterwards so that Estratto
' reflects the filtered section.
Imports System.Runtime.InteropServices

Partial Module Pregeo

    Public SplitEstratto7 As Object


#Region "Rotine Pregeo"

    ''' <summary>
    ''' Keeps only the type-7 records whose parcel appears in MappaliDaStralciare. Output follows
    ''' the order of that list, not the order of the extract.
    ''' </summary>
    Public Sub StralciaRighe7()
        Dim Stringa, RigaMappale As String
        Dim i As Integer
        Dim xMap As Object
        Dim Main As Object
        Dim J As Integer
        Dim Mappale As String
        With LibrettoSplit
            Main = Split(.Estratto7, vbCrLf)
            For i = 0 To UBound(Main) - 1
                ' Each record, including its "7|0|" continuation lines, is gathered onto one line,
                ' with "?" marking where each original line ended. A literal "?" in the data would
                ' therefore become a line break at the end.
                If Mid(Main(i), 1, 4) <> "7|0|" Then Stringa = Stringa & vbCrLf
                Stringa = Stringa & Main(i) & "?"
            Next i
            ' The added comma leaves an empty last element, which the loop bound of UBound - 1
            ' skips.
            xMap = Split(MappaliDaStralciare & ",", ",")
            Main = Split(Stringa, vbCrLf)
            Stringa = ""
            For J = 0 To UBound(xMap) - 1
                For i = 0 To UBound(Main)
                    ' A parcel such as 12 matches "|12|12|", "|12+|12+|" or "|12-|12-|". A record
                    ' that matches more than one pattern is appended once for each match.
                    If InStr(Main(i), "|" & xMap(J) & "|" & xMap(J) & "|") > 0 Then Stringa = Stringa & Main(i) & vbCrLf
                    If InStr(Main(i), "|" & xMap(J) & "+|" & xMap(J) & "+|") > 0 Then Stringa = Stringa & Main(i) & vbCrLf
                    If InStr(Main(i), "|" & xMap(J) & "-|" & xMap(J) & "-|") > 0 Then Stringa = Stringa & Main(i) & vbCrLf
                Next i
            Next J
            Stringa = Replace(Stringa, vbCrLf, "")
            .Estratto7 = Replace(Stringa, "?", vbCrLf)
        End With
    End Sub
    ''' <summary>
    ''' Sets ContinuaSiNo to 1 when point 3 lies on segment 1–2, using an absolute tolerance. For
    ''' (0,0), (4,0), (2,0) the distances are AB=4, AC=2 and BC=2, so 2+2-4=0 gives 1. For (2,1) the
    ''' difference is about 0.47, which gives -1.
    ''' </summary>
    Public Sub PuntoSuretta(ByVal X1 As Double, ByVal Y1 As Double, ByVal X2 As Double, ByVal Y2 As Double, ByVal X3 As Double, ByVal Y3 As Double)
        Dim RettaAB As Double
        Dim PuntoAC, PuntoBC As Double

        RettaAB = Math.Sqrt(Math.Pow(X1 - X2, 2) + Math.Pow(Y1 - Y2, 2))
        PuntoAC = Math.Sqrt(Math.Pow(X3 - X1, 2) + Math.Pow(Y3 - Y1, 2))
        PuntoBC = Math.Sqrt(Math.Pow(X3 - X2, 2) + Math.Pow(Y3 - Y2, 2))
        If (PuntoAC + PuntoBC) - RettaAB < 0.0001 Then
            ContinuaSiNo = 1
        Else
            ContinuaSiNo = -1
        End If
    End Sub

    Public Sub EsplodiSette()
        EsplodiEstratto()
        Dim i As Long
        Dim J As Integer
        Dim MAIN, Main8 As Object
        MAIN = Split(LibrettoSplit.Estratto7, vbCrLf)
        Dim Riga8 As String
        Dim Stringa As String
        For i = 0 To UBound(MAIN) - 1
            Main8 = Split(MAIN(i), "|")
            If InStr(MAIN(i), "%") > 0 Then
                If Mid(MAIN(i), 1, 4) = "7|0|" Then
                    For J = 2 To UBound(Main8) - 2
                        Stringa = Stringa & Main8(J) & "|"
                    Next
                Else
                    ' For a header line, the four fields before the last one move to the front,
                    ' followed by "_|" and fields 2 up to UBound-5. A continuation line instead
                    ' appends its fields 2 up to UBound-2 to that same output line.
                    Riga8 = Main8(UBound(Main8) - 4) & "|" & Main8(UBound(Main8) - 3) & "|" & Main8(UBound(Main8) - 2) & "|" & Main8(UBound(Main8) - 1) & "|"
                    Stringa = Stringa & vbCrLf & Riga8 & "_|"
                    For J = 2 To UBound(Main8) - 5
                        Stringa = Stringa & Main8(J) & "|"
                    Next
                End If
            End If
        Next i
        LibrettoSplit.Riga7Split = Stringa
    End Sub
    Public Sub ProssimoPuntoEstratto()
        Dim i As Long
        Dim NuovoPunto As Integer
        Dim MAIN8 As Object
        Dim MAIN As Object
        MAIN = Split(LibrettoSplit.Estratto8, vbCrLf)
        For i = 0 To UBound(MAIN) - 1
            MAIN8 = Split(MAIN(i), "|")
            ' The line read last wins, not the largest number. Field-1 values 5, 12, 7 give 8, and
            ' no nonzero value gives 0.
            If Val(MAIN8(1)) <> 0 Then
                NuovoPunto = Val(MAIN8(1)) + 1
            End If
        Next i
        LibrettoSplit.EstrattoProssimoPunto = NuovoPunto
    End Sub
    Public Sub DaSiglaAProvincia(ByVal SiglaProvincia As String)
        Dim M As Long
        Dim Main As Object
        Main = Split(Prosigle, vbCrLf)

        For M = 0 To UBound(Main) - 1
            ' Each Prosigle line holds a two-character code, one separator character and then the
            ' name. The first match wins, and when nothing matches both properties are left as
            ' they were.
            If Mid(Main(M), 1, 2) = SiglaProvincia Then
                LibrettoSplit.Provincia = Mid(Main(M), 4)
                LibrettoSplit.EstrattoProvinciaEstesa = Mid(Main(M), 4)
                Exit For
            End If
        Next M
    End Sub
    Public Sub ComponiRigaZeroNove()
        With LibrettoSplit
            ' This default supplies both precision fields of record 9.
            If .LibrettoPrecisioni = "" Then .LibrettoPrecisioni = "10|20"
            .RigaZero = "0|" & .LibrettoData & "|" & .LibrettoProtocollo & "|" & .LibrettoCFComune & "|" & .LibrettoFoglio & "|" & .LibrettoMappali & "|" & .Tecnico & "|" & .TecnicoQualifica & "|" & .TecnicoProvincia & "|" & vbCrLf
            .LibrettoVersionePregeo = VersionePregeo
            .RigaNove = "9|" & .LibrettoQMedia & "|" & .LibrettoPrecisioni & "|" & .LibrettoEstMedia & "|" & .LibrettoVersionePregeo & "|" & .LibrettoTipologiaPregeo & "|" & .LibrettoStrumentazione & "|" & vbCrLf
            ' For type CM an extra "6|CONFERMA|" line follows record 9.
            If .LibrettoTipologiaPregeo = "CM" Then .RigaNove += "6|CONFERMA|" & vbCrLf
        End With
    End Sub
    Public Sub SplitEstrattoSette()
        Dim Estratto7 As String
        Dim i As Long
        Dim Mappale As String
        Dim M3 As Object
        Estratto7 = ""
        Mappale = ""
        SplitEstratto7 = Split(LibrettoSplit.Estratto7, vbCrLf)
        For i = 0 To UBound(SplitEstratto7) - 1
            If Mid(SplitEstratto7(i), 1, 4) <> "7|0|" Then
                M3 = Split(SplitEstratto7(i), "|")
                ' The parcel is the fourth field from the end, with "+" removed but "-" kept.
                Mappale = M3(UBound(M3) - 3)
                Mappale = Replace(Mappale, "+", "")
                ' ParticelleAssociate is a comma list ("12,15"), so a whole number is matched.
                If InStr("," & ParticelleAssociate & ",", "," & Mappale & ",") > 0 Then Estratto7 = Estratto7 & SplitEstratto7(i) & vbCrLf
            Else
                ' A continuation line reuses the Mappale of the last header line, so it is kept
                ' exactly when its header was kept.
                If InStr("," & ParticelleAssociate & ",", "," & Mappale & ",") > 0 Then Estratto7 = Estratto7 & SplitEstratto7(i) & vbCrLf
            End If
        Next i
        LibrettoSplit.Estratto7 = Estratto7
        ComponiEstratto()
    End Sub
    Public Sub ComponiEstratto()
        With LibrettoSplit
            ' The concatenation order fixes the section order of the final extract.
            .Estratto = .Estratto0 & .Estratto8 & .EstrattoPF8 & .Estratto7 & .EstrattoDITTA & .EstrattoPARTICELLA & .EstrattoPFCART & .EstrattoDISTANZA & .EstrattoDISTORSIONE & .EstrattoSCALAORIGINARIA & .EstrattoINQUADRAMENTO
        End With
    End Sub
    Public Sub LancioPregeo()
        If PregeoSiNo = -1 Then
            MsgBox("Pregeo non è installato correttamente nel PC!")
            Exit Sub
        End If
        ChiudiPregeoInEsecuzione()
        ' Shell returns without waiting for the helper to finish.
        If Dir(Application.StartupPath & "\OK_BackGeo.exe") <> "" Then
            Shell(Application.StartupPath & "\OK_BackGeo.exe")
        Else
            MsgBox("Il Modulo OK_BackGeo.EXE non è stato trovato!")
        End If
    End Sub
    Public Sub ChiudiPregeoInEsecuzione()
        ' The guard also covers callers other than LancioPregeo.
        If PregeoSiNo = -1 Then Exit Sub
        ChiudiPregeo("pregeo")
        ChiudiPregeo("fire")
        ChiudiPregeo("elab")
        ChiudiPregeo("moduli")
        ChiudiPregeo("impianto")
        ChiudiPregeo("vismodpro")
    End Sub
#End Region


End Module
