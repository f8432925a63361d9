' Loads configuration at startup. It sets AggAuto from a flag file, then either cleans the
' pregeo.ini text already held in PregeoINI or writes a default file. That text is split into
' bracketed sections, and keyed values are copied into module variables and LibrettoSplit fields.
' Sections are found by matching a substring of their name plus the closing bracket, keys by
' matching a substring within each line, and each value is the text after its key. After reading a
' province file and calling CaricaVarie and CaricaComuni, it checks the startup folder for a fixed
' list of files and opens any missing ones in Notepad.
Partial Module Pregeo

    Public Sub CaricaRisorsePregeo()
        Dim myStringArray
        Dim ArrayGruppoCFG
        Dim i As Integer
        Dim LineDopoParentesi As String
        Dim j As Integer
        Dim RigheTmp
        Dim Rigatmp
        Dim PregeoINItocorr As String = ""

        ' Fallback drive for when no DskAPPLexe line is parsed below. Note that it is lowercase
        ' here but "C:" in the parsing fallbacks.
        DrivePregeoProg = "c:"
        CartelleDefault()
        CaricaVersionePregeo()
        ' AggAuto changes only when the flag file exists. Its content must be exactly "1" for
        ' AggAuto to become 1, so "1" followed by a line break gives 0. When the file is absent,
        ' AggAuto keeps its earlier value.
        If Dir(JalraTro.CartellaJalraTro & "\RISORSE\CFG\NONCHIEDERMELO_PIU.TXT", vbNormal) <> "" Then
            LineDopoParentesi = My.Computer.FileSystem.ReadAllText(JalraTro.CartellaJalraTro & "\RISORSE\CFG\NONCHIEDERMELO_PIU.TXT")
            If LineDopoParentesi = "1" Then
                AggAuto = 1
            Else
                AggAuto = 0
            End If
        End If

        ' The file itself is not read in this branch; the cleanup works on whatever PregeoINI
        ' already holds.
        If System.IO.File.Exists(PercorsoWindows & "\pregeo.ini") Then
            'Trovato file PREGEO.INI nella cartella WINDOWS
            PregeoINI = Replace(PregeoINI, "[[", "[")
            RigheTmp = Split(PregeoINI, vbCrLf)
            ' Every split element is examined. With text ending in CrLf, the last element is
            ' the empty piece after the final break, dropped below as blank.
            For i = 0 To UBound(RigheTmp)
                ' A line is dropped if it contains ";" anywhere, not only at the start, so a value
                ' containing a semicolon is lost along with comment lines. Each kept line is
                ' trimmed and rejoined with CrLf.
                If InStr(RigheTmp(i), ";") <= 0 And Trim(RigheTmp(i)) <> "" Then
                    PregeoINItocorr = PregeoINItocorr & Trim(RigheTmp(i)) & vbCrLf
                End If
            Next i
            PregeoINI = PregeoINItocorr
        Else
            ' When no file exists, a minimal DISCHI section is built with all three drives set to
            ' C:. It is written as ASCII and overwrites any file at that path, because the append
            ' argument is False.
            PregeoINI = "[DISCHI]" & vbCrLf & "DskAPPLexe=C:" & vbCrLf & "DskAPPLada=C:" & vbCrLf & "DskAPPLtmp=C:" & vbCrLf
            My.Computer.FileSystem.WriteAllText(PercorsoWindows & "\pregeo.ini", PregeoINI, False, System.Text.Encoding.ASCII)
        End If

        ' Each element starts with a section name and its "]". Element 0 is the text before the
        ' first "[", which is usually empty. Any "[" inside a value also starts a new element.
        myStringArray = Split(PregeoINI, "[")
        For i = 0 To UBound(myStringArray)
            ' Element 0 of this array is the header piece, such as "DISCHI]". Later elements are
            ' the key lines of the section.
            ArrayGruppoCFG = Split(myStringArray(i), vbCrLf)
            ' This is a substring test, so any section whose name ends in "DISCHI" also matches.
            If InStr(myStringArray(i), "DISCHI]") > 0 Then
                Dischi = myStringArray(i)
                For j = 0 To UBound(ArrayGruppoCFG)
                    If InStr(ArrayGruppoCFG(j), "Data=") > 0 Then
                        ' The value is everything after the first "Data=" on the line, trimmed and
                        ' stripped of stray CR/LF. The Mid call with start 1 returns the whole
                        ' string. A key such as "xData=" would also match.
                        Rigatmp = Split(ArrayGruppoCFG(j), "Data=") : DataPregeo = Trim(Mid(Trim(Rigatmp(1)), 1)) : DataPregeo = Replace(DataPregeo, vbCr, "") : DataPregeo = Replace(DataPregeo, vbLf, "")
                    End If
                    If InStr(ArrayGruppoCFG(j), "Versione=") > 0 Then
                        Rigatmp = Split(ArrayGruppoCFG(j), "Versione=") : VersioneP = Trim(Mid(Trim(Rigatmp(1)), 1)) : VersioneP = Replace(VersioneP, vbCr, "") : VersioneP = Replace(VersioneP, vbLf, "")
                    End If
                    ' Only the first two characters of the trimmed value are kept. For example,
                    ' "D:\PREGEO" gives "D:", and an empty value falls back to "C:". The same rule
                    ' applies to the ADA and TMP drives below.
                    If InStr(ArrayGruppoCFG(j), "DskAPPLexe=") > 0 Then Rigatmp = Split(ArrayGruppoCFG(j), "DskAPPLexe=") : DrivePregeoProg = Mid(Trim(Rigatmp(1)), 1, 2) : If Trim(DrivePregeoProg) = "" Then DrivePregeoProg = "C:"
                    If InStr(ArrayGruppoCFG(j), "DskAPPLada=") > 0 Then Rigatmp = Split(ArrayGruppoCFG(j), "DskAPPLada=") : DrivePregeoADA = Mid(Trim(Rigatmp(1)), 1, 2) : If Trim(DrivePregeoADA) = "" Then DrivePregeoADA = "C:"
                    If InStr(ArrayGruppoCFG(j), "DskAPPLtmp=") > 0 Then Rigatmp = Split(ArrayGruppoCFG(j), "DskAPPLtmp=") : DrivePregeoTMP = Mid(Trim(Rigatmp(1)), 1, 2) : If Trim(DrivePregeoTMP) = "" Then DrivePregeoTMP = "C:"
                    ' Unlike the drive values, this value is stored untrimmed.
                    If InStr(ArrayGruppoCFG(j), "FILE_DISTANZETAF=") > 0 Then Rigatmp = Split(ArrayGruppoCFG(j), "FILE_DISTANZETAF=") : MisurateAssociate = Rigatmp(1)
                Next
            End If
            If InStr(myStringArray(i), "PROV_DI_COMP]") > 0 Then
                ProvDiComp = myStringArray(i)
                ' ArrayGruppoCFG is reused here for an "=" split of the whole section, so element
                ' 1 runs from the first "=" to the next "=", line break included. For example,
                ' "PROV_DI_COMP]" & vbCrLf & "sigla=RM" & vbCrLf yields "RM" & vbCrLf.
                ArrayGruppoCFG = Split(ProvDiComp, "=")
                With LibrettoSplit
                    .PregeoSiglaProvDiComp = ArrayGruppoCFG(1)
                End With
            End If
            If InStr(myStringArray(i), "TIPO_CATASTO]") > 0 Then TipoCatasto = myStringArray(i)
            If InStr(myStringArray(i), "DATI REDATTORE]") > 0 Then
                DatiRedattore = myStringArray(i)
                ' This loop uses the CrLf split made at the top of the iteration, unless the
                ' PROV_DI_COMP branch above replaced it for the same section.
                For j = 0 To UBound(ArrayGruppoCFG)
                    ' "cognome=" is tested first because it contains "nome=". The ElseIf keeps a
                    ' surname line from also being split on "nome=" and overwriting TecnicoNome.
                    If InStr(ArrayGruppoCFG(j), "cognome=") > 0 Then
                        Rigatmp = Split(ArrayGruppoCFG(j), "cognome=") : LibrettoSplit.TecnicoCognome = Rigatmp(1)
                    ElseIf InStr(ArrayGruppoCFG(j), "nome=") > 0 Then
                        Rigatmp = Split(ArrayGruppoCFG(j), "nome=") : LibrettoSplit.TecnicoNome = Rigatmp(1)
                    End If
                    If InStr(ArrayGruppoCFG(j), "qualifica=") > 0 Then Rigatmp = Split(ArrayGruppoCFG(j), "qualifica=") : LibrettoSplit.TecnicoQualifica = Rigatmp(1)
                    If InStr(ArrayGruppoCFG(j), "provincia=") > 0 Then Rigatmp = Split(ArrayGruppoCFG(j), "provincia=") : LibrettoSplit.TecnicoProvincia = Rigatmp(1)
                    ' Only the fiscal code is trimmed. The other technician fields keep any
                    ' surrounding spaces from the line.
                    If InStr(ArrayGruppoCFG(j), "codc=") > 0 Then Rigatmp = Split(ArrayGruppoCFG(j), "codc=") : LibrettoSplit.TecnicoCodiceFiscale = Trim(Rigatmp(1))
                    If InStr(ArrayGruppoCFG(j), "numero=") > 0 Then Rigatmp = Split(ArrayGruppoCFG(j), "numero=") : LibrettoSplit.TecnicoNumeroIscrizione = Rigatmp(1)
                    If InStr(ArrayGruppoCFG(j), "sigla prov.=") > 0 Then Rigatmp = Split(ArrayGruppoCFG(j), "sigla prov.=") : LibrettoSplit.TecnicoSiglaProvincia = Rigatmp(1)
                Next
            End If
            ' The section is expected to contain "ultimoprot="; Rigatmp(1) exists only then. The
            ' value is cut at the first CrLf to give NomeLibrettoDat. PregeoProtocollo drops its
            ' first two characters, so "AB123" becomes "123".
            If InStr(myStringArray(i), "LAST_PROT]") > 0 Then LastProt = myStringArray(i) : Rigatmp = Split(LastProt, "ultimoprot=") : LibrettoSplit.NomeLibrettoDat = Rigatmp(1) : Rigatmp = Split(LibrettoSplit.NomeLibrettoDat, vbCrLf) : LibrettoSplit.NomeLibrettoDat = Rigatmp(0) : LibrettoSplit.PregeoProtocollo = Mid(LibrettoSplit.NomeLibrettoDat, 3)
            ' Tecnico is rebuilt on every section pass, so it ends with the names found in any
            ' section. If both names are empty, it is a single space.
            LibrettoSplit.Tecnico = Trim(LibrettoSplit.TecnicoCognome) & " " & Trim(LibrettoSplit.TecnicoNome)
            ' This is a substring match, so any section name ending in "DEFAULT" is also parsed
            ' here. Each value is the untrimmed text after its key.
            If InStr(myStringArray(i), "DEFAULT]") > 0 Then
                Defaultini = myStringArray(i)
                For j = 0 To UBound(ArrayGruppoCFG)
                    If InStr(ArrayGruppoCFG(j), "GFSIZE=") > 0 Then Rigatmp = Split(ArrayGruppoCFG(j), "GFSIZE=") : Default_GFSIZE = Rigatmp(1)
                    If InStr(ArrayGruppoCFG(j), "LibrettoOn=") > 0 Then Rigatmp = Split(ArrayGruppoCFG(j), "LibrettoOn=") : Default_LibrettoOn = Rigatmp(1)
                    If InStr(ArrayGruppoCFG(j), "GraficaOn=") > 0 Then Rigatmp = Split(ArrayGruppoCFG(j), "GraficaOn=") : Default_GraficaOn = Rigatmp(1)
                    If InStr(ArrayGruppoCFG(j), "ElaborazioneOn=") > 0 Then Rigatmp = Split(ArrayGruppoCFG(j), "ElaborazioneOn=") : Default_ElaborazioneOn = Rigatmp(1)
                    If InStr(ArrayGruppoCFG(j), "PoligonaleOn=") > 0 Then Rigatmp = Split(ArrayGruppoCFG(j), "PoligonaleOn=") : Default_PoligonaleOn = Rigatmp(1)
                    If InStr(ArrayGruppoCFG(j), "SuperficiOn=") > 0 Then Rigatmp = Split(ArrayGruppoCFG(j), "SuperficiOn=") : Default_SuperficiOn = Rigatmp(1)
                    If InStr(ArrayGruppoCFG(j), "ModelloOn=") > 0 Then Rigatmp = Split(ArrayGruppoCFG(j), "ModelloOn=") : Default_ModelloOn = Rigatmp(1)
                    If InStr(ArrayGruppoCFG(j), "BckOn=") > 0 Then Rigatmp = Split(ArrayGruppoCFG(j), "BckOn=") : Default_BckOn = Rigatmp(1)
                    If InStr(ArrayGruppoCFG(j), "MessaggiOn=") > 0 Then Rigatmp = Split(ArrayGruppoCFG(j), "MessaggiOn=") : Default_MessaggiOn = Rigatmp(1)
                Next j
            End If
        Next i

        ' This path is fixed to drive c: and does not use DrivePregeoProg. When the file exists,
        ' its trimmed content replaces ProvinciaSigla.
        If Dir("c:\pregeo\default", vbNormal) <> "" Then
            Dim r As String
            r = My.Computer.FileSystem.ReadAllText("c:\pregeo\default")
            LibrettoSplit.ProvinciaSigla = Trim(r)
        End If

        ' Both calls run only after all INI values and LibrettoSplit fields above have been
        ' assigned.
        CaricaVarie()
        CaricaComuni()

        ' Collects the full path of each missing file, one per line. It stays empty when every
        ' file is present.
        Dim Risorse As String = ""

        ' JalraTro.FileLocale is overwritten for each check. When the checks finish, it holds the
        ' last path tested, the one ending in Elab2dxf.exe.
        JalraTro.FileLocale = Application.StartupPath + "\OK_PDFtoPNG.EXE"
        ' Dir returns an empty string when no file matches, so only missing files are appended.
        If Dir(JalraTro.FileLocale, vbNormal) = "" Then Risorse = Risorse & JalraTro.FileLocale & vbCrLf

        JalraTro.FileLocale = Application.StartupPath + "\IOPre.exe"
        If Dir(JalraTro.FileLocale, vbNormal) = "" Then Risorse = Risorse & JalraTro.FileLocale & vbCrLf

        JalraTro.FileLocale = Application.StartupPath + "\IOPre2.exe"
        If Dir(JalraTro.FileLocale, vbNormal) = "" Then Risorse = Risorse & JalraTro.FileLocale & vbCrLf

        JalraTro.FileLocale = Application.StartupPath + "\x86\SQLite.Interop.dll"
        If Dir(JalraTro.FileLocale, vbNormal) = "" Then Risorse = Risorse & JalraTro.FileLocale & vbCrLf
        JalraTro.FileLocale = Application.StartupPath + "\JalraTroMappa1.DXF"
        If Dir(JalraTro.FileLocale, vbNormal) = "" Then Risorse = Risorse & JalraTro.FileLocale & vbCrLf
        JalraTro.FileLocale = Application.StartupPath + "\JalraTroMappa2.DXF"
        If Dir(JalraTro.FileLocale, vbNormal) = "" Then Risorse = Risorse & JalraTro.FileLocale & vbCrLf
        JalraTro.FileLocale = Application.StartupPath + "\JalraTroMappa3.DXF"
        If Dir(JalraTro.FileLocale, vbNormal) = "" Then Risorse = Risorse & JalraTro.FileLocale & vbCrLf
        JalraTro.FileLocale = Application.StartupPath + "\mosaicatura2.DXF"
        If Dir(JalraTro.FileLocale, vbNormal) = "" Then Risorse = Risorse & JalraTro.FileLocale & vbCrLf
        JalraTro.FileLocale = Application.StartupPath + "\mosaicatura3.DXF"
        If Dir(JalraTro.FileLocale, vbNormal) = "" Then Risorse = Risorse & JalraTro.FileLocale & vbCrLf
        JalraTro.FileLocale = Application.StartupPath + "\JalraTroMappa.DWT"
        If Dir(JalraTro.FileLocale, vbNormal) = "" Then Risorse = Risorse & JalraTro.FileLocale & vbCrLf

        JalraTro.FileLocale = Application.StartupPath + "\OK_ESTRATTI.EXE"
        If Dir(JalraTro.FileLocale, vbNormal) = "" Then Risorse = Risorse & JalraTro.FileLocale & vbCrLf
        JalraTro.FileLocale = Application.StartupPath + "\OK_GEOVISUALIZZA.EXE"
        If Dir(JalraTro.FileLocale, vbNormal) = "" Then Risorse = Risorse & JalraTro.FileLocale & vbCrLf
        JalraTro.FileLocale = Application.StartupPath + "\OUTDXF.EXE"
        If Dir(JalraTro.FileLocale, vbNormal) = "" Then Risorse = Risorse & JalraTro.FileLocale & vbCrLf
        JalraTro.FileLocale = Application.StartupPath + "\CES.EXE"
        If Dir(JalraTro.FileLocale, vbNormal) = "" Then Risorse = Risorse & JalraTro.FileLocale & vbCrLf
        JalraTro.FileLocale = Application.StartupPath + "\OK_ArchiviDocfa.exe"
        If Dir(JalraTro.FileLocale, vbNormal) = "" Then Risorse = Risorse & JalraTro.FileLocale & vbCrLf
        JalraTro.FileLocale = Application.StartupPath + "\OK_AutoTipologie.exe"
        If Dir(JalraTro.FileLocale, vbNormal) = "" Then Risorse = Risorse & JalraTro.FileLocale & vbCrLf
        JalraTro.FileLocale = Application.StartupPath + "\OK_BACKGEO.EXE"
        If Dir(JalraTro.FileLocale, vbNormal) = "" Then Risorse = Risorse & JalraTro.FileLocale & vbCrLf
        JalraTro.FileLocale = Application.StartupPath + "\OK_BackGeoConfigura.EXE"
        If Dir(JalraTro.FileLocale, vbNormal) = "" Then Risorse = Risorse & JalraTro.FileLocale & vbCrLf
        JalraTro.FileLocale = Application.StartupPath + "\OK_Calcoli.EXE"
        If Dir(JalraTro.FileLocale, vbNormal) = "" Then Risorse = Risorse & JalraTro.FileLocale & vbCrLf
        JalraTro.FileLocale = Application.StartupPath + "\OK_Configura.EXE"
        If Dir(JalraTro.FileLocale, vbNormal) = "" Then Risorse = Risorse & JalraTro.FileLocale & vbCrLf
        JalraTro.FileLocale = Application.StartupPath + "\OK_DocfaBackup.EXE"
        If Dir(JalraTro.FileLocale, vbNormal) = "" Then Risorse = Risorse & JalraTro.FileLocale & vbCrLf
        JalraTro.FileLocale = Application.StartupPath + "\JalraTroETM.EXE"
        If Dir(JalraTro.FileLocale, vbNormal) = "" Then Risorse = Risorse & JalraTro.FileLocale & vbCrLf
        JalraTro.FileLocale = Application.StartupPath + "\JalraTroLibretti.EXE"
        If Dir(JalraTro.FileLocale, vbNormal) = "" Then Risorse = Risorse & JalraTro.FileLocale & vbCrLf
        JalraTro.FileLocale = Application.StartupPath + "\DrabeNix.EXE"
        If Dir(JalraTro.FileLocale, vbNormal) = "" Then Risorse = Risorse & JalraTro.FileLocale & vbCrLf
        JalraTro.FileLocale = Application.StartupPath + "\OK_MISURATE.EXE"
        If Dir(JalraTro.FileLocale, vbNormal) = "" Then Risorse = Risorse & JalraTro.FileLocale & vbCrLf
        JalraTro.FileLocale = Application.StartupPath + "\OK_MONOGRAFIE.EXE"
        If Dir(JalraTro.FileLocale, vbNormal) = "" Then Risorse = Risorse & JalraTro.FileLocale & vbCrLf
        JalraTro.FileLocale = Application.StartupPath + "\OK_OmniaGeo.EXE"
        If Dir(JalraTro.FileLocale, vbNormal) = "" Then Risorse = Risorse & JalraTro.FileLocale & vbCrLf
        JalraTro.FileLocale = Application.StartupPath + "\BelviVia.EXE"
        If Dir(JalraTro.FileLocale, vbNormal) = "" Then Risorse = Risorse & JalraTro.FileLocale & vbCrLf
        JalraTro.FileLocale = Application.StartupPath + "\OK_SalvaIstantanea.EXE"
        If Dir(JalraTro.FileLocale, vbNormal) = "" Then Risorse = Risorse & JalraTro.FileLocale & vbCrLf
        JalraTro.FileLocale = Application.StartupPath + "\OK_TAFMIS.EXE"
        If Dir(JalraTro.FileLocale, vbNormal) = "" Then Risorse = Risorse & JalraTro.FileLocale & vbCrLf
        JalraTro.FileLocale = Application.StartupPath + "\PuntiVicini.EXE"
        If Dir(JalraTro.FileLocale, vbNormal) = "" Then Risorse = Risorse & JalraTro.FileLocale & vbCrLf
        JalraTro.FileLocale = Application.StartupPath + "\PDFTOIMG.EXE"
        If Dir(JalraTro.FileLocale, vbNormal) = "" Then Risorse = Risorse & JalraTro.FileLocale & vbCrLf
        JalraTro.FileLocale = Application.StartupPath + "\FUSIONEDXF.EXE"
        If Dir(JalraTro.FileLocale, vbNormal) = "" Then Risorse = Risorse & JalraTro.FileLocale & vbCrLf

        JalraTro.FileLocale = Application.StartupPath + "\OK_ModuloDiContatto.exe"
        If Dir(JalraTro.FileLocale, vbNormal) = "" Then Risorse = Risorse & JalraTro.FileLocale & vbCrLf
        JalraTro.FileLocale = Application.StartupPath + "\Estratti2dxf.exe"
        If Dir(JalraTro.FileLocale, vbNormal) = "" Then Risorse = Risorse & JalraTro.FileLocale & vbCrLf
        JalraTro.FileLocale = Application.StartupPath + "\Planimetrie2dxf.exe"
        If Dir(JalraTro.FileLocale, vbNormal) = "" Then Risorse = Risorse & JalraTro.FileLocale & vbCrLf
        JalraTro.FileLocale = Application.StartupPath + "\Elab2dxf.exe"
        If Dir(JalraTro.FileLocale, vbNormal) = "" Then Risorse = Risorse & JalraTro.FileLocale & vbCrLf

        ' The report is produced only when at least one file is missing. Otherwise no file is
        ' written and Notepad is not started.
        If Risorse <> "" Then
            Risorse = "Questi file non sono stati trovati." & vbCrLf & "Verificare l'installazione o scaricare gli aggiornamenti dal sito www.fornitore-software.example!" & vbCrLf & Risorse
            ' The report overwrites any earlier Risorse.TXT in the Temp folder. ASCII encoding
            ' writes any non-ASCII character in a path as "?".
            My.Computer.FileSystem.WriteAllText(JalraTro.CartellaJalraTro + "\Temp\Risorse.TXT", Risorse, False, System.Text.Encoding.ASCII)
            Dim procp As New System.Diagnostics.Process()
            ' Process.Start returns as soon as Notepad is launched, so the method ends without
            ' waiting for the window to close.
            Process.Start("notepad.exe", JalraTro.CartellaJalraTro + "\Temp\Risorse.TXT")
        End If

    End Sub

End Module
