' Reads the installed Pregeo version and configuration, rebuilds Pregeo's INI text from the
' technician and province data in LibrettoSplit and module fields, and hands a survey booklet to
' Pregeo through the iopre2 helper or a save dialog. It also converts PF names between numeric and
' lettered forms and backs up the Pregeo archive. State is shared through module-level fields such
' as PregeoINI, ProvDiComp, AppPath and the PFNomePrima/PFNomeDopo pair, so call order matters.
' ProvDiComp must be set before SalvaTecnicoInPregeoINI assembles the INI, and ConfiguraIOPRE must
' set AppPath and create its TEMP folder before booklet files are written there.
' CaricaConfigurazioneBackGeo and SalvaConfigurazioneBackGeo share a three-line file and must keep
' the same line order.
Imports System.IO
Imports System.Text


Partial Module Pregeo
    Sub CaricaVersionePregeo()
        Dim laleStringa As String = ""
        Dim laleStringa2 As String = ""
        DrivePregeoProg = "c:"
        InternalVersion = "Pregeo non Installato!"
        ' The executable's bytes are read as text, and the 23 characters after the "- Versione"
        ' marker become InternalVersion.
        If Dir("c:\pregeo\exe\pregeo.exe") <> "" Then
            laleStringa = My.Computer.FileSystem.ReadAllText("c:\pregeo\exe\pregeo.exe")
            Dim lalevariante = Split(laleStringa, "- Versione")
            InternalVersion = Trim(Mid(lalevariante(1), 1, 23))
        End If

        ' laleStringa is overwritten with the file version, so the Select below only sees the
        ' version number. If the executable is absent, it stays empty and falls to Case Else.
        If Dir("c:\pregeo\exe\pregeo.exe") <> "" Then
            Dim myFileVersionInfo As FileVersionInfo =
                    FileVersionInfo.GetVersionInfo(
                    System.IO.Path.Combine("c:\pregeo\exe", "Pregeo.exe")
            )
            laleStringa = Trim(myFileVersionInfo.FileVersion)
        End If

        Select Case laleStringa
            Case "10.6.3.0"
                VersionePregeo = "PREGEO 10.00-G,APAG 2.15"
                laleStringa = My.Computer.FileSystem.ReadAllText("c:\pregeo\exe\pregeo.config")
                ' Every CRLF, LF or CR becomes "#". Each "##" pass halves a run, so three passes
                ' collapse runs of up to eight into one. The final step turns "#" back into CRLF,
                ' which normalizes line endings and drops blank lines.
                laleStringa2 = Replace(laleStringa, vbCrLf, "#")
                laleStringa2 = Replace(laleStringa2, vbLf, "#")
                laleStringa2 = Replace(laleStringa2, vbCr, "#")
                laleStringa2 = Replace(laleStringa2, "##", "#")
                laleStringa2 = Replace(laleStringa2, "##", "#")
                laleStringa2 = Replace(laleStringa2, "##", "#")
                laleStringa2 = Replace(laleStringa2, "#", vbCrLf)
                PregeoINI = laleStringa2
            Case "10.6.2.0"
                VersionePregeo = "PREGEO 10.00-G,APAG 2.12"
                ' For this version, the INI in the Windows folder is taken as is, and only if it
                ' exists. Otherwise PregeoINI keeps its previous value.
                If Dir(PercorsoWindows & "\pregeo.ini") <> "" Then
                    laleStringa = My.Computer.FileSystem.ReadAllText(PercorsoWindows & "\pregeo.ini")
                    PregeoINI = laleStringa
                End If
            Case Else
                VersionePregeo = "PREGEO NON riconosciuto"
        End Select
    End Sub
    ''' <summary>
    ''' Builds the whole INI from sections and writes the same text to both the Windows pregeo.ini
    ''' and c:\pregeo\exe\pregeo.config, overwriting them as ASCII.
    ''' </summary>
    Public Sub SalvaTecnicoInPregeoINI()

        With LibrettoSplit
            Dim DatiInicol As String = "[Font]" & vbCrLf &
                    "NomeFontPol = COURIER New" & vbCrLf &
                    "NumMaxRighePol = 90" & vbCrLf &
                    "NomeFont = COURIER New" & vbCrLf &
                    "NumMaxRighe = 65" & vbCrLf
            If VersioneP = "" Then VersioneP = "10.00"
            ' An empty date falls back to today's date, converted to its string form.
            If DataPregeo = "" Then DataPregeo = Date.Today
            Dim PercPlus As String = "[Plus]" & vbCrLf &
                    "Plus = S" & vbCrLf &
                    "calcolo esteso = S" & vbCrLf &
                    "[Versione]" & vbCrLf &
                    "Versione = " & VersioneP & vbCrLf &
                    "Data=" & DataPregeo & vbCrLf
            ' Several section strings are built without their opening "[". The concatenation below
            ' supplies it, so they must keep this form.
            Dischi = "DISCHI]" & vbCrLf
            If MisurateAssociate <> "" Then
                Dischi = Dischi & "FILE_DISTANZETAF=" & MisurateAssociate & vbCrLf
            End If
            Dischi = Dischi & "DskAPPLexe=" & DrivePregeoProg & vbCrLf &
                        "DskAPPLada=" & DrivePregeoADA & vbCrLf &
                        "DskAPPLtmp=" & DrivePregeoTMP & vbCrLf
            Defaultini = "DEFAULT]" & vbCrLf &
                            "GFSIZE=" & Default_GFSIZE & vbCrLf &
                            "LibrettoOn=" & Default_LibrettoOn & vbCrLf &
                            "GraficaOn=" & Default_GraficaOn & vbCrLf &
                            "ElaborazioneOn=" & Default_ElaborazioneOn & vbCrLf &
                            "PoligonaleOn=" & Default_PoligonaleOn & vbCrLf &
                        "SuperficiOn=" & Default_SuperficiOn & vbCrLf &
                        "ModelloOn=" & Default_ModelloOn & vbCrLf &
                        "BckOn=" & Default_BckOn & vbCrLf &
                        "MessaggiOn=" & Default_MessaggiOn & vbCrLf

            DatiRedattore = "DATI REDATTORE]" & vbCrLf &
                    "sigla prov.=" & .TecnicoSiglaProvincia & vbCrLf &
                    "nome=" & .TecnicoNome & vbCrLf &
                    "cognome=" & .TecnicoCognome & vbCrLf &
                    "qualifica=" & .TecnicoQualifica & vbCrLf &
                    "provincia=" & .TecnicoProvincia & vbCrLf &
                    "numero=" & .TecnicoNumeroIscrizione & vbCrLf &
                    "codc=" & .TecnicoCodiceFiscale & vbCrLf
            ' This assignment runs before DatiTecnico is built, so that section gets "surname
            ' name" from the redattore fields rather than the earlier value of Tecnico.
            LibrettoSplit.Tecnico = .TecnicoCognome & " " & .TecnicoNome
            DatiTecnico = "DATI TECNICO]" & vbCrLf &
                   "nome=" & .Tecnico
            LastProt = "LAST_PROT]" & vbCrLf &
                  "ultimoprot=" & .NomeLibrettoDat & vbCrLf
            ' The section order is Font, DISCHI, Plus, Versione, TipoCatasto, DATI REDATTORE,
            ' LAST_PROT, DEFAULT, PROV_DI_COMP, DATI TECNICO. ProvDiComp already begins with "[",
            ' so prefixing it yields "[[".
            PregeoINI = DatiInicol & "[" & Dischi & PercPlus & "[" & TipoCatasto & "[" & DatiRedattore & "[" &
                LastProt & "[" & Defaultini & "[" & ProvDiComp & "[" & DatiTecnico
            ' Collapses each doubled bracket left by prefixing a section that already carries its
            ' own "[", such as ProvDiComp.
            PregeoINI = Replace(PregeoINI, "[[", "[")
            My.Computer.FileSystem.WriteAllText(PercorsoWindows & "\pregeo.ini", PregeoINI, False, System.Text.Encoding.ASCII)
            My.Computer.FileSystem.WriteAllText("c:\pregeo\exe\pregeo.config", PregeoINI, False, System.Text.Encoding.ASCII)
        End With
    End Sub
    ''' <summary>
    ''' Sets the PROV_DI_COMP section, writes the bare province abbreviation to c:\pregeo\default,
    ''' then rewrites both INI files so the new section is included.
    ''' </summary>
    Public Sub SalvaProvinciaCompetenza()
        With LibrettoSplit
            ProvDiComp = "[PROV_DI_COMP]" & vbCrLf &
            "Provincia=" & .PregeoSiglaProvDiComp & vbCrLf
            My.Computer.FileSystem.WriteAllText("c:\pregeo\default", .PregeoSiglaProvDiComp, False, System.Text.Encoding.ASCII)

        End With
        SalvaTecnicoInPregeoINI()
    End Sub

    ''' <summary>
    ''' Parses a pipe-separated technician record. The fields are name, qualification, province, tax
    ''' code, registration number, province abbreviation, email and telephone.
    ''' </summary>
    Public Sub SplitTecnico(StringaTecnico As String)
        Dim temp10
        ' The seven extra pipes guarantee at least eight elements, so indexes 0 to 7 exist even
        ' for a short record. For example, "rossi mario|geom" gives Tecnico "ROSSI MARIO",
        ' qualification "geom" and empty strings for the rest.
        temp10 = Split(StringaTecnico & "|||||||", "|")
        With LibrettoSplit
            .Tecnico = UCase(temp10(0))
            .TecnicoQualifica = temp10(1)
            .TecnicoProvincia = temp10(2)
            .TecnicoCodiceFiscale = temp10(3)
            .TecnicoNumeroIscrizione = temp10(4)
            .TecnicoSiglaProvincia = temp10(5)
            .TecnicoEmail = temp10(6)
            .TecnicoTelefono = temp10(7)
            ' The first word becomes the surname and the second the name. Further words are
            ' dropped. With a single word, TecnicoNome is left empty.
            temp10 = Split(.Tecnico, " ")
            .TecnicoCognome = temp10(0)
            If UBound(temp10) >= 1 Then
                .TecnicoNome = temp10(1)
            Else
                .TecnicoNome = ""
            End If
        End With
    End Sub
    ''' <summary>
    ''' Prepares the INI and temp exchange files, then either imports the booklet into Pregeo
    ''' through iopre2.exe or, without that helper, lets the user save it as a DAT file.
    ''' </summary>
    Sub SalvaLibrettoInPregeo()
        Dim temp101, temp12
        Dim temp102, tmpRit As String
        With LibrettoSplit
            ' This call rewrites both INI files. ConfiguraIOPRE must then run before any write
            ' under AppPath\TEMP, because it sets AppPath and creates that folder.
            SalvaProvinciaCompetenza()
            ConfiguraIOPRE()
            My.Computer.FileSystem.WriteAllText(AppPath & "\TEMP\IMPORTA_LIBRETTO.TXT",
                                                .SoloLibretto, False,
                                          System.Text.Encoding.ASCII)
            My.Computer.FileSystem.WriteAllText(AppPath & "\TEMP\ASSOCIA_ESTRATTO.TXT",
                                                .EstrattoNome, False,
                                          System.Text.Encoding.ASCII)

            If LibrettoSplit.EstrattoNome <> "" And LibrettoSplit.EstrattoNome <> "N" Then
                temp102 = My.Computer.FileSystem.ReadAllText("c:\pregeo\estratti\" & .EstrattoNome)
                temp101 = Split(temp102, vbCrLf)
                ' An extract whose first line contains a comma keeps its .SMP companion. Otherwise
                ' the .SMP file with the same base name is deleted.
                If InStr(temp101(0), ",") > 0 Then
                Else
                    If Dir(System.IO.Path.ChangeExtension("c:\pregeo\estratti\" & .EstrattoNome, "SMP")) <> "" Then
                        Kill(System.IO.Path.ChangeExtension("c:\pregeo\estratti\" & .EstrattoNome, "SMP"))
                    End If
                End If
            End If

            If Dir("c:\fiducial\dati\TAF.DB") <> "" Then Kill("c:\fiducial\dati\TAF.DB")
            My.Computer.FileSystem.WriteAllText(AppPath & "\TEMP\importa_proposta.TXT",
                             "", False,
                                          System.Text.Encoding.ASCII)
            temp101 = Split(.Libretto, vbCrLf)
            temp102 = temp101(0)
            temp101 = Split(temp102, "|")
            ' The key is the last two characters of the second field plus the third field of the
            ' booklet's first line. For example, "X|AB12|345" gives "12345".
            .NomeLibrettoDat = Right(temp101(1), 2) & temp101(2)
            If System.IO.File.Exists(Application.StartupPath & "\iopre2.exe") Then
                Elenco_Libretti_Pregeo()
                ElencoLibretti = ""
                If System.IO.File.Exists(AppPath & "\TEMP\ELENCO_LIBRETTI.TXT") Then
                    ElencoLibretti = My.Computer.FileSystem.ReadAllText(AppPath & "\TEMP\ELENCO_LIBRETTI.TXT")
                End If
                temp101 = Split(ElencoLibretti, vbCrLf)
                ' The upper bound stops one short of the last element, which is the empty piece
                ' after a trailing CRLF. Each line is matched on the same key, and the last match
                ' supplies field 5 as the Pregeo identifier.
                For r As Long = 0 To UBound(temp101) - 1
                    temp12 = Split(temp101(r), "|")
                    If Right(temp12(1), 2) & temp12(2) = .NomeLibrettoDat Then
                        tmpRit = temp12(5)
                    End If
                Next
                ' An unset String compares equal to "", so no match means a new booklet. A match
                ' means an update, which needs the user's confirmation.
                If tmpRit = "" Then
                    '==============================
                    'non esiste nel pregeo
                    '==============================
                    Dim pp As Process = Process.Start(Application.StartupPath & "\iopre2.exe",
                                                      "NUOVO_LIBRETTO")
                    pp.WaitForExit()
                Else
                    '==============================
                    'esiste nel pregeo
                    '==============================
                    Dim tmp As DialogResult

                    tmp = MessageBox.Show("Libretto esistente in Pregeo! Sovrascrivere?", "Libretto esistente",
                                          MessageBoxButtons.YesNo)

                    If tmp <> DialogResult.Yes Then
                        Exit Sub
                    End If

                    Dim pp As Process = Process.Start(Application.StartupPath & "\iopre2.exe",
                                                      "AGGIORNA_LIBRETTO " & tmpRit)
                    pp.WaitForExit()
                End If
                ' Elaboration receives LibrettoData from its fifth character on. A ContinuaSiNo of
                ' -1 then stops before Pregeo is launched.
                Elabora_Con_Pregeo(Mid(.LibrettoData, 5),
                                   .LibrettoProtocollo, "S")
                If ContinuaSiNo = -1 Then Exit Sub
                LancioPregeo()
            Else
                Dim tmp As New System.Windows.Forms.SaveFileDialog()
                tmp.FileName = .NomeLibrettoDat
                tmp.Title = "Salvataggio Libretto"
                tmp.Filter = "Libretto DAT (*.DAT)|*.DAT"
                tmp.FilterIndex = 1
                tmp.RestoreDirectory = False
                ' The chosen path replaces NomeLibrettoDat, and the booklet is written there as
                ' ASCII. Cancelling leaves both untouched.
                If tmp.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    LibrettoSplit.NomeLibrettoDat = tmp.FileName
                    My.Computer.FileSystem.WriteAllText(.NomeLibrettoDat,
                                              .Libretto, False,
                                              System.Text.Encoding.ASCII)
                End If
            End If
        End With

    End Sub

    ''' <summary>
    ''' Sets AppPath to the JALRATRO folder under Documents and records that path in
    ''' %temp%\CARTELLADOCUMENTI.TXT. It then writes the Pregeo folder to CARTELLA_PREGEO.TXT and
    ''' ensures the TEMP subfolder exists.
    ''' </summary>
    Public Sub ConfiguraIOPRE()
        Dim temp3 = Environ("temp")
        AppPath = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\JALRATRO"
        My.Computer.FileSystem.WriteAllText(temp3 & "\CARTELLADOCUMENTI.TXT", AppPath, False,
                                            System.Text.Encoding.ASCII)
        My.Computer.FileSystem.WriteAllText(AppPath & "\CARTELLA_PREGEO.TXT", "c:\PREGEO", False,
                                            System.Text.Encoding.ASCII)
        If Dir(AppPath & "\TEMP", vbDirectory) = "" Then MkDir(AppPath & "\TEMP")
    End Sub
    ''' <summary>
    ''' Compresses the second "/" field of PFNomePrima into a letter form, the reverse of
    ''' ScomponiPF.
    ''' </summary>
    Public Sub ComponiPF()
        Dim temp10, temp11, temp12
        temp10 = Split(PFNomePrima, "/")
        ' The test ignores the field's last character, so only fields of five or more digits are
        ' compressed. For example, "10234" gives 1023, which passes, and then Chr(55+10) & "234" =
        ' "A234". A field of "1234" gives 123 and is left unchanged.
        temp12 = Left(temp10(1), Len(temp10(1)) - 1)
        If Val(temp12) >= 1000 Then
            temp11 = Right(temp10(1), 3)
            temp12 = Left(temp10(1), 2)
            temp10(1) = Chr(55 + Val(temp12)) & temp11
        End If
        PFNomeDopo = Join(temp10, "/")
    End Sub
    Sub ScomponiPF()
        Dim temp10, temp11, temp12
        ' Upper-casing keeps Asc(letter) - 55 in the 10 to 35 range. A lowercase letter would give
        ' a different number.
        PFNomeDopo = UCase(PFNomeDopo)
        temp10 = Split(PFNomeDopo, "/")
        ' Val returns 0 for a field that starts with a letter, so only lettered fields are
        ' expanded. For example, "A234" gives (65-55)*1000+234 = 10234.
        If Val(temp10(1)) = 0 Then
            temp11 = Right(temp10(1), 3)
            temp12 = Left(temp10(1), 1)
            temp10(1) = Format((Asc(temp12) - 55) * 1000 + Val(temp11), "######")
            temp10(1) = Trim(temp10(1))
        End If
        PFNomePrima = Join(temp10, "/")
    End Sub
    ''' <summary>
    ''' Copies arch2.db, pregeo.ini and, when present, taf.DB into the backup folder. All three
    ''' names share one timestamp prefix.
    ''' </summary>
    Public Sub SalvaArch2()
        CaricaConfigurazioneBackGeo()
        Dim temp10
        Dim AppName, percDest As String
        AppName = DateString
        temp10 = Split(AppName, "-")
        ' DateString is month-day-year, so reordering the parts gives year-month-day. Combined
        ' with the time, the name looks like yyyy-MM-dd_HH-mm-ss plus the configured text plus
        ' "_ARCH2.DB".
        Dim NewData = temp10(2) & "-" & temp10(0) & "-" & temp10(1)
        AppName = NewData & "_" & Replace(TimeString, ":", "-") & PregeoTestoDaPreporre & "_ARCH2.DB"
        percDest = PregeoPercorsoArch2
        If Not My.Computer.FileSystem.DirectoryExists(percDest) Then
            My.Computer.FileSystem.CreateDirectory(percDest)
        End If
        ' If a backup with the same name already exists, nothing is copied. If the archive itself
        ' is missing, the method stops before copying the INI.
        If Not My.Computer.FileSystem.FileExists(percDest & "\" & AppName) Then
            If Dir("c:\pregeo\arch\arch2.db") <> "" Then
                My.Computer.FileSystem.CopyFile("c:\pregeo\arch\arch2.db", percDest & "\" & AppName)
            Else
                Exit Sub
            End If
            AppName = Replace(AppName, "ARCH2.DB", "PREGEO.INI")
            My.Computer.FileSystem.CopyFile(PercorsoWindows & "\pregeo.ini", percDest & "\" & AppName)
            If Dir("c:\fiducial\dati\taf.DB") <> "" Then
                AppName = Replace(AppName, "PREGEO.INI", "TAF.DB")
                My.Computer.FileSystem.CopyFile("c:\fiducial\dati\taf.DB", percDest & "\" & AppName)
            End If
        End If
    End Sub
    Sub SalvaConfigurazioneBackGeo()
        ' Writes three lines in the order EXE path, backup path, prefix text.
        ' CaricaConfigurazioneBackGeo reads them in that same order.
        Dim writer As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(CartellaJalraTro & "\OK_Pregeo.INI", False)

        writer.WriteLine(PregeoPercorsoEXE)
        writer.WriteLine(PregeoPercorsoArch2)
        writer.WriteLine(PregeoTestoDaPreporre)
        writer.Close()
    End Sub

    Sub CaricaConfigurazioneBackGeo()

        ' Defaults apply when the file is missing. If the file has fewer than three lines,
        ' ReadLine returns Nothing for each missing one.
        PregeoPercorsoEXE = "c:\pregeo\exe"
        PregeoPercorsoArch2 = "c:\pregeo\arch\backgeo\"
        PregeoTestoDaPreporre = ""
        If My.Computer.FileSystem.FileExists(CartellaJalraTro & "\OK_Pregeo.INI") Then
            Dim reader As StreamReader = My.Computer.FileSystem.OpenTextFileReader(CartellaJalraTro & "\OK_Pregeo.INI")
            PregeoPercorsoEXE = reader.ReadLine
            PregeoPercorsoArch2 = reader.ReadLine
            PregeoTestoDaPreporre = reader.ReadLine
            reader.Close()
        End If

    End Sub
End Module
