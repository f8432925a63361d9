' Builds a dated local CXF file name from a remote file, runs an external P7M extractor, and
' splits parcel records from a pipe-delimited booklet into one text file per parcel. The routines
' share module-level state instead of parameters: FileRemoto feeds the name calculation, which
' sets FileLocale, and both archive routines write under CartellaJalraTro.
Imports System.IO
Imports System.IO.Compression
Partial Module Pregeo
Public Sub CalcolaNuovoNomeFoglioCXF()
'PROVINCIA_COMUNE_FOGLIO_YYYYMMDD.CXF
Dim DataOra_S As String
' Invariant culture makes the separators literal slashes, so the Replace below reliably removes
' them.
DataOra_S = IO.File.GetLastWriteTime(FileRemoto).ToString("dd/MM/yyyy HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
DataOra_S = Replace(DataOra_S, "/", "")
'DataOra_S=DDMMYYYY HH:MM:SS
Dim DateTime() As String
DateTime = Split(DataOra_S, " ")
Dim Data_S As String
' Reorders the DDMMYYYY part into YYYYMMDD by substring position.
Data_S = Mid(DateTime(0), 5, 4) & Mid(DateTime(0), 3, 2) & Mid(DateTime(0), 1, 2)
'Prendo il contenuto
Dim Files_S As String
Files_S = IO.File.ReadAllText(FileRemoto)
'leggo Provincia e COMUNE sigle e NOMINATIVI
Dim Righe() As String
Righe = Split(Files_S, vbCrLf)
ProvinciaDaComune(Mid(Righe(1), 1, 4), Files_S)
' TempProvincia is read only after ProvinciaDaComune has run, and the whole second line of the
' file goes into the name.
FileLocale = CartellaJalraTro & "\temp\" & TempProvincia & "_" & Righe(1) & "_" & Data_S & ".CXF"
End Sub
Public Sub EstraiTuttoDaP7M()
ContinuaSiNo = True
If Dir(Application.StartupPath & "\P7mTotus.exe") <> "" Then
    Directory.CreateDirectory("C:\P7M")
    Directory.CreateDirectory(CartellaJalraTro & "\ARCHIVI\" & "CXF")
    Directory.CreateDirectory(CartellaJalraTro & "\ARCHIVI\" & "DXF")
Dim p = System.Diagnostics.Process.Start(Application.StartupPath & "\P7mTOTUS.EXE")
' Blocks until the extractor process exits.
p.WaitForExit()
    ContinuaSiNo = 1
Else
    MsgBox("Il file " & vbCrLf & Application.StartupPath & "\P7mTOTUS.exe" & vbCrLf & "NON è stato trovato!" & vbCrLf & "Impossibile continuare!")
End If
End Sub
Public Sub ArchiviaParticelle()
If LibrettoSplit.Libretto = "" Then
Exit Sub
End If
Directory.CreateDirectory(CartellaJalraTro & "\ARCHIVI\PARTICELLE")
Dim Righe() As String
Righe = Split(LibrettoSplit.Libretto, vbCrLf)
Dim Rigadati() As String
Rigadati = Split(Righe(0), "|")
Dim RigaDatiParticella As String
' The added comma leaves an empty last element, so "12,15" splits into 12, 15 and "", and the loop
' bound skips the empty one.
RigaDatiParticella = Rigadati(5) & ","
Dim Particelle() As String
Particelle = Split(RigaDatiParticella, ",")
Dim i As Integer, PuntiParticelle As String, NomeFile As String, j As Integer, MemoDati As String
For i = 0 To UBound(Particelle) - 1
    NomeFile = CartellaJalraTro & "\ARCHIVI\PARTICELLE\PARTICELLE-" & Rigadati(6) & "-" & Rigadati(3) & "-" & Rigadati(4) & "-" & Particelle(i) & ".TXT"
    MemoDati = ""
    ' A line is kept if it is a PARTICELLA record for this parcel, with or without the U field;
    ' the last element of Righe is never checked.
    For j = 0 To UBound(Righe) - 1
'3|PUNTO_PARTICELLA|23|3|U|Particella385|106|CAVALESE|13|
        If InStr(Righe(j), "6|PARTICELLA|" & Particelle(i) & "|") > 0 Or InStr(Righe(j), "6|PARTICELLA|U|" & Particelle(i) & "|") > 0 Then
            MemoDati = MemoDati & Righe(j) & vbCrLf
        End If
    Next j
    If MemoDati <> "" Then
        ' A file is written only when a record matched, and it replaces any existing file.
        My.Computer.FileSystem.WriteAllText(NomeFile, MemoDati, False, System.Text.Encoding.ASCII)
    End If
Next i
End Sub
End Module
