' Holds the shared module-level state for reading and writing survey booklet records and sheet
' codes, plus helper routines that work on that state. The routines read and write the public
' fields instead of taking arguments or returning values. SplitRigaZeroNove fills LibrettoSplit
' from its pipe-delimited RigaZero and RigaNove strings, UniformaDataCorta builds on it to widen a
' two-digit year, and JoinRigaZeroNove rebuilds both record lines from LibrettoTemp.
' ComprimiFoglio turns TempFoglio into FoglioPrima and FoglioDopo, and CreaEstrattoVuoto writes a
' placeholder EMP text file and a one-pixel PNG beside a given path. Callers must set
' LibrettoSplit, LibrettoTemp, TempFoglio or Prosigle before calling the routine that reads it.
Imports System.Data.OleDb
Imports System.IO
Imports System.Net.Mail
Imports System.Reflection
Imports System.Text
Imports System.Environment
Imports System
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Math
Imports System.IO.Compression

Partial Module Pregeo

#Region "DICHIARAZIONE VARIABILI PER DEBUG"
    Public PercorsoWindows As String = Environment.GetFolderPath(Environment.SpecialFolder.Windows)
    Public DataCreaZioneFile As String
    Public AggAuto As Integer = 0
    Public DXFPERMESSI As Integer = -1 '   usato tanto per soggetto non avente diritto (0) quanto per 'mappale destinato ad utenze non censite catastalmente' (-1)
#End Region

#Region "DICHIARAZIONE VARIABILI (e proprietà, metodi, eventi di alto livello)"
    Public NomeFileXML As String
    Public AreaGauss As Double

    Public PDF_CodiceEstratto As String = ""
    Public PDF_Varie As String = ""
    Public PDF_CodiceFiscale As String

    Public PDF_TempLibretto As String

    Public PDF_Possessori As String

    Public PDF_Proposta As String

    Public PDF_Modulistica As String

    Public PDF_Tecnico As String

    Public PDF_Provincia As String
    Public PDF_Albo As String
    Public AppPath As String

    Public VersionePregeo As String
    Public InternalVersion As String
    Public NumeroPuntiRigaSette As Integer

    Public TipologiaCSV As Long
    Public TempProvincia As String
    Public TempTaf As String
    Public TempMIS As String
    Public TempOtto As String
    Public TempOttoAlt As String
    Public Comune As String
    Public Comuni As String
    Public NomeFileDis As String
    Public NomeFileTaf As String
    Public ComuniSplit
    Public Qualita As String
    Public ComunieProvince As String
    Public MisurateProvincia As String
    Public MisuratePF As String
    Public PregeoPercorsoEXE As String
    Public PregeoPercorsoArch2 As String
    Public PregeoTestoDaPreporre As String
    Public CartellaEstratti As String
    Public PFNumero As String
    Public PFNomePrima As String, PFNomeDopo As String
    Public PFFoglioPrima As String, PFFoglioDopo As String
    Public PFAllegato As String
    Public PFComune As String, PFSezione As String
    Public FoglioPrima As String, FoglioDopo As String
    Public TempFoglio As String
    Public StralcioFinito As String
    Public MappaliDaStralciare As String
    Public EstrattoDiMappaSMP As String, ElencoLibretti As String
    Public ParticellaMadre As String, QualitaParticellaOriginaria As String
    Public ModelloCensuario As String
    Public PregeoINI As String
    Public SplitPregeoINI
    Public DrivePregeoProg As String
    Public DrivePregeoADA As String
    Public DrivePregeoTMP As String
    Public Dischi As String

    Public ProvDiComp As String
    Public TipoCatasto As String
    Public DatiRedattore As String
    Public DatiTecnico As String
    Public LastProt As String
    Public Defaultini As String
    Public VersioneP As String
    Public DataPregeo As String
    Public ContinuaSiNo As Integer
    Public Collegi
    Public CollegiTXT As String
    Public AlboSplit
    Public ArchivioTecnici As String
    Public TipologiaCensuario As String
    Public TipologiaAutomatizzata As Integer
    Public ProtocolloSelezionato As String
    Public DataLibrettoAttuale As String
    Public ParticelleAssociate As String
    Public Tecnici
    Public ImmagineTot As Drawing.Bitmap
    Public ImmagineCaratteri As Drawing.Bitmap
    Public ImmagineEst As Drawing.Bitmap
    Public ImmagineNord As Drawing.Bitmap
    Public PrefissoParticelle As String
    Public DecoMappa As DecoMappa1
    Public CXFDati As CXFDati1
    ''' <summary>
    ''' LibrettoSplit is the target that SplitRigaZeroNove fills and UniformaDataCorta edits, while
    ''' LibrettoTemp is the separate source that JoinRigaZeroNove reads, so a record parsed into one
    ''' is not recomposed from the other unless the caller copies it.
    ''' </summary>
    Public LibrettoSplit As SplitLibretto
    Public LibrettoTemp As SplitLibretto
    Public CartellaFiducialDati As String = "c:\fiducial\dati"
    Public ListaMisurate As New List(Of String)
    Public MisurateAssociate As String = ""
    Public PregeoSiNo As Integer = -1
    Public CartellaMonografie As String = "C:\FIDUCIAL\MONOGRAFIE"
    Public ListaGaussx As New List(Of Double)
    Public ListaGaussy As New List(Of Double)
    Public ListaPuntiX As New List(Of Double)
    Public ListaPuntiY As New List(Of Double)
    Public ListaNomi As New List(Of String)

    ''' <summary>
    ''' Read by DaProvinciaASiglaProvincia as CRLF-separated lines, each starting with a
    ''' two-character province code and containing the province name somewhere in the line.
    ''' </summary>
    Public Prosigle As String = ""
    Public Default_GFSIZE As String = "50"
    Public Default_LibrettoOn As String = "1"
    Public Default_GraficaOn As String = "1"
    Public Default_ElaborazioneOn As String = "1"
    Public Default_PoligonaleOn As String = "1"
    Public Default_SuperficiOn As String = "1"
    Public Default_ModelloOn = "1"
    Public Default_BckOn = "1"
    Public Default_MessaggiOn = "1"

    ''' <summary>
    ''' Writes two sibling files that share the given name and differ only in extension, so any
    ''' extension already on the name is dropped. An existing file of either name is overwritten.
    ''' </summary>
    Public _
        Sub CreaEstrattoVuoto(ByVal NomeCompletoEstrattoVuoto As String, ByVal NordEstratto As Double,
                              ByVal EstEstratto As Double, ByVal ScalaEstratto As Double)
        Dim ParolaEMP As String
        ' Coordinates use three decimals and at least one integer digit, and any comma from the
        ' current culture is turned into a dot so the pipe record always uses dot decimals, e.g.
        ' 5012345.6789 becomes "5012345.679" and 0.5 becomes "0.500".
        ParolaEMP = "0|AUTOALLESTITO|0|0|0|0|0|0|0|0|" & vbCrLf &
                "6|INQUADRAMENTO|" & Replace(Format(NordEstratto, "###########0.000"), ",", ".") & "|" &
                    Replace(Format(EstEstratto, "###########0.000"), ",", ".") & "|" &
                    Replace(ScalaEstratto.ToString(), ",", ".") & "|" & "0|0|0|" & vbCrLf
        My.Computer.FileSystem.WriteAllText(Path.ChangeExtension(NomeCompletoEstrattoVuoto, "EMP"), ParolaEMP, False,
                                            System.Text.Encoding.ASCII)
        ' A 1x1 bitmap serves as the empty map image.
        Dim TempImage As New Bitmap(1, 1)
        ' Written through a FileStream, which takes the backslash paths the way the file routines do.
        Using Uscita As New FileStream(Path.ChangeExtension(NomeCompletoEstrattoVuoto, "PNG"), FileMode.Create)
            TempImage.Save(Uscita, Imaging.ImageFormat.Png)
        End Using
        ' The stream has already been closed by the Using block, so the PNG is complete before the
        ' bitmap is released.
        TempImage.Dispose()
    End Sub

    ''' <summary>
    ''' Re-parses RigaZero first so LibrettoData reflects the current line, then widens a
    ''' six-character date by expanding its last two characters into a four-digit year.
    ''' </summary>
    Sub UniformaDataCorta()
        SplitRigaZeroNove()
        Dim TempData As String, AnnoDueCifre As String
        TempData = LibrettoSplit.LibrettoData
        ' Dates of any other length are left alone and the record is not recomposed.
        If Len(TempData) = 6 Then
            AnnoDueCifre = Mid(TempData, 5, 2)
            ' Years above 87 go to the 1900s, all others to the 2000s: "120395" becomes
            ' "12031995", "120305" becomes "12032005", and "87" itself becomes 2087.
            If Val(AnnoDueCifre) > 87 Then
                LibrettoSplit.LibrettoData = Mid(TempData, 1, 4) & "19" & AnnoDueCifre
            Else
                LibrettoSplit.LibrettoData = Mid(TempData, 1, 4) & "20" & AnnoDueCifre
            End If
            ComponiRigaZeroNove()
        End If
    End Sub
    ''' <summary>
    ''' Field 0 of each line is the record type and is skipped.
    ''' </summary>
    Sub SplitRigaZeroNove()
        Dim SplitRigaZero
        With LibrettoSplit
            ' Padding with pipes guarantees that indexes up to 8 exist even when RigaZero is empty
            ' or short, so missing fields come back as empty strings instead of raising errors.
            SplitRigaZero = Split(.RigaZero & "|||||||||", "|")
            .LibrettoData = SplitRigaZero(1)
            .LibrettoProtocollo = SplitRigaZero(2)
            .LibrettoCFComune = SplitRigaZero(3)
            .LibrettoSoloCF = Mid(SplitRigaZero(3), 1, 4)
            ' The appended "0" makes the section default to "0" when the code has only four
            ' characters: "A123" gives section "0", "A123B" gives "B".
            .LibrettoSezione = Mid(SplitRigaZero(3) & "0", 5, 1)
            .LibrettoFoglio = SplitRigaZero(4)
            ' The sheet field carries three characters of number followed by a one-character
            ' annex.
            .LibrettoFoglioNumerico = Mid(SplitRigaZero(4), 1, 3)
            .LibrettoAllegato = Mid(SplitRigaZero(4), 4, 1)
            .LibrettoMappali = SplitRigaZero(5)
            .Tecnico = SplitRigaZero(6)
            .TecnicoQualifica = SplitRigaZero(7)
            .TecnicoProvincia = SplitRigaZero(8)
            ' The abbreviation is written back only on a match, so with no match it keeps whatever
            ' value it had before.
            DaProvinciaASiglaProvincia(.TecnicoProvincia, .TecnicoSiglaProvincia)
            SplitRigaZero = Split(.RigaNove & "|||||||", "|")
            .LibrettoQMedia = SplitRigaZero(1)
            ' Precision is fixed rather than read, and since the value holds its own pipe it fills
            ' fields 2 and 3, which is why the estimate is taken from index 4.
            .LibrettoPrecisioni = "10|20"
            .LibrettoEstMedia = SplitRigaZero(4)
            ' Field 5 of the line is ignored in favour of the global VersionePregeo.
            .LibrettoVersionePregeo = VersionePregeo
            .LibrettoTipologiaPregeo = SplitRigaZero(6)
            .LibrettoStrumentazione = SplitRigaZero(7)
        End With
    End Sub

    Sub JoinRigaZeroNove()
        With LibrettoTemp
            ' Each line ends with a trailing pipe and CRLF, matching the layout SplitRigaZeroNove
            ' expects.
            .RigaZero = "0|" & .LibrettoData & "|" & .LibrettoProtocollo & "|" & .LibrettoCFComune & "|" & .LibrettoFoglio & "|" &
                    .LibrettoMappali & "|" & .Tecnico & "|" & .TecnicoQualifica & "|" & .TecnicoProvincia & "|" & vbCrLf
            .RigaNove = "9|" & .LibrettoQMedia & "|" & .LibrettoPrecisioni & "|" & .LibrettoEstMedia & "|" & .LibrettoVersionePregeo & "|" &
                    .LibrettoTipologiaPregeo & "|" & .LibrettoStrumentazione & "|" & vbCrLf
            ' For type "CM" a second line is added to RigaNove, so that field then holds two
            ' records.
            If .LibrettoTipologiaPregeo = "CM" Then .RigaNove = .RigaNove & "6|CONFERMA|" & vbCrLf
        End With
    End Sub
    Sub DaProvinciaASiglaProvincia(ByVal TempProvincia1 As String, ByRef TempSiglaProvincia As String)
        Dim ProSiglaSplit
        ProSiglaSplit = Split(Prosigle, vbCrLf)
        Dim i As Long
        ' Stopping at UBound - 1 skips the last element, which is empty when Prosigle ends with a
        ' CRLF but is a real line when it does not.
        For i = 0 To UBound(ProSiglaSplit) - 1
            ' Matching is by substring and the first hit wins, so a name contained in an earlier
            ' line's text takes that line's code; an empty name never matches.
            If TempProvincia1 <> "" AndAlso InStr(ProSiglaSplit(i), TempProvincia1) > 0 Then
                TempSiglaProvincia = Mid(ProSiglaSplit(i), 1, 2)
                Exit Sub
            End If
        Next
    End Sub
    ''' <summary>
    ''' Converts the uppercased TempFoglio between a numeric form (FoglioPrima) and a
    ''' letter-prefixed form (FoglioDopo), where a two-digit prefix from 10 upward stands for a
    ''' letter starting at A.
    ''' </summary>
    Sub ComprimiFoglio()
        Dim TempSx As String, TempDx As String
        TempFoglio = UCase(TempFoglio)
        If Len(TempFoglio) = 5 Then
            ' A leading zero is dropped and both forms are the same, e.g. "01234" gives "1234".
            If Mid(TempFoglio, 1, 1) = "0" Then
                FoglioPrima = Mid(TempFoglio, 2)
                FoglioDopo = FoglioPrima
            Else
                FoglioPrima = TempFoglio
                TempDx = Mid(TempFoglio, 3)
                ' The first two digits minus 10 give the letter offset: "12034" gives FoglioDopo
                ' "C034".
                TempSx = Chr(65 + (Val(Mid(TempFoglio, 1, 2)) - 10))
                FoglioDopo = TempSx & TempDx
            End If
        ElseIf Len(TempFoglio) = 4 Then
            ' A nonzero Val means the code starts with a digit and needs no conversion.
            If Val(TempFoglio) <> 0 Then
                FoglioPrima = TempFoglio
                FoglioDopo = TempFoglio
            Else
                FoglioDopo = TempFoglio
                TempDx = Mid(TempFoglio, 2)
                ' The inverse mapping, where Asc minus 55 turns "C" back into 12, so "C034" gives
                ' FoglioPrima "12034".
                TempSx = Trim(Str(Asc(Mid(TempFoglio, 1, 1)) - 55))
                FoglioPrima = TempSx & TempDx
            End If
        Else
            ' Codes of other lengths are copied unchanged into both forms.
            FoglioPrima = TempFoglio
            FoglioDopo = TempFoglio
        End If
    End Sub
#End Region
End Module
