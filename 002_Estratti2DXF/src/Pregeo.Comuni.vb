' Loads the municipality table and the fixed lookup lists into shared module-level variables, then
' answers code-to-name lookups against them. CaricaComuni fills ComuniSplit from a local data
' file. If that file is missing it is first copied from another folder, and if the text is still
' empty it is downloaded. ComuneDaCodice and DaCodiceCatastaleACodiceFiscale scan those rows, so
' CaricaComuni must run first. CaricaVarie builds Collegi, AlboSplit and the plain-text lists from
' literals, and the two Collegio lookups depend on it. Each lookup reads its key from
' LibrettoSplit, writes its result back there, stops at the first matching row and changes nothing
' when no row matches.
Imports System.IO
Imports System.IO.Compression
Imports System.Security.Cryptography
Imports Microsoft.VisualBasic.FileIO.FileSystem

Partial Module Pregeo

    Public Sub CaricaComuni()
        '////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
        If Dir(Application.StartupPath & "\comunt.dat") = "" Then
            ' The archive copy is used only when the startup folder has no file at all, so an
            ' existing local copy is never overwritten. If neither location has the file, Comuni
            ' ends up empty and the download below runs.
            If Dir("c:\pregeo\arch\comunt.dat") <> "" Then
                FileCopy("c:\pregeo\arch\comunt.dat", Application.StartupPath & "\comunt.dat")
            End If
        End If
        ' An empty local file counts the same as a missing one. Both leave Comuni as an empty
        ' string and trigger the download block.
        If Dir(Application.StartupPath & "\comunt.dat") <> "" Then
            Comuni = My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\comunt.dat")
        Else
            ' Assigning the empty string explicitly replaces any value left from an earlier call,
            ' so the emptiness test below reflects this call's outcome.
            Comuni = ""
        End If
        '---------------------------------------------------------------------
        If Comuni = "" Then
            ' Both JalraTro properties must be set before DownLoadDiretto. The local target is the
            ' same startup-folder path that is read back afterwards. If the file still does not
            ' exist at that point, ReadAllText throws and the exception leaves CaricaComuni,
            ' because nothing here catches it.
            JalraTro.FileLocale = Application.StartupPath & "\comunt.dat"
            JalraTro.FileRemoto = "https://files.example/rete/comunt.txt"
            JalraTro.DownLoadDiretto()
            Comuni = My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\comunt.dat")
        End If
        '---------------------------------------------------------------------
        ComuniSplit = Split(Comuni, "@B")
        ' comunie starts as Nothing. With the & operator Nothing acts as an empty string, so the
        ' first append works without an explicit initial value.
        Dim comunie As String
        ' Index 0 holds whatever precedes the first "@B" and is skipped. The loop also ends at
        ' UBound-1, so the piece after the last delimiter is skipped too. Example:
        ' "hdr@Brec1@Brec2@Btail" splits into four pieces, and only rec1 and rec2 become rows.
        For i = 1 To UBound(ComuniSplit) - 1
            ' Row layout, each field followed by "|": field0 = characters 27-28, field1 =
            ' characters 2-5, field2 = character 1, field3 = characters 63-66, field4 = characters
            ' 29-62 (34 wide, untrimmed). Mid returns shorter or empty text for a short record
            ' instead of failing. Example: a record starting "XA123" produces a row that contains
            ' "|A123|X|" right after field0, which is the shape ComuneDaCodice searches for.
            comunie = comunie & Mid(ComuniSplit(i), 27, 2) & "|" & Mid(ComuniSplit(i), 2, 4) & "|" & Left(ComuniSplit(i), 1) &
                "|" & Mid(ComuniSplit(i), 63, 4) & "|" & Mid(ComuniSplit(i), 29, 34) & "|" & vbCrLf
        Next
        ' Every row ends with vbCrLf, so this split leaves an empty final element. That is why
        ' both municipality lookups loop only to UBound-1.
        ComuniSplit = Split(comunie, vbCrLf)
        '---------------------------------------------------------------------
        Dim f As FileInfo
        ' GetFileInfo succeeds even when the file is absent, and the Exists test then keeps the
        ' attribute change from running on a missing file.
        f = My.Computer.FileSystem.GetFileInfo(PercorsoWindows & "\pregeo.ini")
        If f.Exists AndAlso f.IsReadOnly = True Then
            f.IsReadOnly = False
        End If
    End Sub

    ''' <summary>
    ''' Finds a municipality by the first five characters of ComuneEsteso. Characters 1-4 must equal
    ''' a row's field1 and character 5 its field2. On the first match,
    ''' LibrettoSplit.EstrattoComuneEsteso receives that row's field4 with padding trimmed. With no
    ''' match, it keeps its previous value.
    ''' </summary>
    Public Sub ComuneDaCodice(ByVal ComuneEsteso As String)
        '////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
        Dim c As Integer
        Dim codComune As String
        ' Declared without a type, so it is an Object holding the String array from Split, and
        ' indexing it is late-bound.
        Dim SplitRiga
        '///////////////////////////////////////////////////////////////////////////////////////////
        codComune = Mid(ComuneEsteso & " ", 1, 5)
        ' The surrounding pipes tie the pattern to whole fields, so "A12" cannot match inside
        ' "A123". Example: "A123B" becomes "|A123|B|", which lines up with field1 followed by
        ' field2.
        codComune = "|" & Mid(codComune, 1, 4) & "|" & Mid(codComune, 5, 1) & "|"
        ' Starts at 0 because ComuniSplit now holds the rebuilt rows, whose first element is a
        ' real row. UBound-1 excludes the empty tail.
        For c = 0 To UBound(ComuniSplit) - 1
            If InStr(ComuniSplit(c), codComune) > 0 Then
                SplitRiga = Split(ComuniSplit(c), "|")
                ' Each row ends with "|", so Split yields six elements with an empty last one.
                ' UBound-1 is therefore index 4, field4, the 34-character slice. Trim removes its
                ' fixed-width padding.
                LibrettoSplit.EstrattoComuneEsteso = Trim(SplitRiga(UBound(SplitRiga) - 1))
                ' Leaving at the first hit means that when several rows share the same key, the
                ' earliest row in the file wins.
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Copies field1 of the first row that contains LibrettoSplit.LibrettoSoloCT as a whole
    ''' pipe-delimited field into LibrettoSplit.LibrettoSoloCF. field1 holds characters 2-5 of the
    ''' source record. LibrettoSoloCF is left unchanged when no row matches.
    ''' </summary>
    Public Sub DaCodiceCatastaleACodiceFiscale()
        '////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
        Dim c As Integer
        Dim codComune As String
        Dim SplitRiga
        '///////////////////////////////////////////////////////////////////////////////////////////
        codComune = "|" & LibrettoSplit.LibrettoSoloCT & "|"
        For c = 0 To UBound(ComuniSplit) - 1
            If InStr(ComuniSplit(c), codComune) > 0 Then
                SplitRiga = Split(ComuniSplit(c), "|")
                ' Index 1 is field1. Trim drops any spaces carried over from a short or
                ' space-padded record.
                LibrettoSplit.LibrettoSoloCF = Trim(SplitRiga(1))
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' CreateDirectory also creates missing parent folders and does nothing when a folder already
    ''' exists, so repeated calls leave existing folders as they are. JalraTro.CartellaJalraTro must be
    ''' set first. If it is empty, the paths start with "\" and resolve from the root of the current
    ''' drive.
    ''' </summary>
    Public Sub CartelleDefault()
        '////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
        CartellaEstratti = "c:\pregeo\ESTRATTI\"
        ' CartellaEstratti keeps its trailing backslash, so a file name can be appended to it
        ' directly.
        Directory.CreateDirectory(CartellaEstratti)
        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        Directory.CreateDirectory("c:\pregeo\ARCH\")
        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        Directory.CreateDirectory("c:\pregeo\DATI\")
        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        Directory.CreateDirectory("c:\FIDUCIAL\DATI\")
        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        Directory.CreateDirectory("c:\FIDUCIAL\MONOGRAFIE\")
        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        Directory.CreateDirectory(JalraTro.CartellaJalraTro & "\LAVORI\")
        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        Directory.CreateDirectory(JalraTro.CartellaJalraTro & "\ZIPUNZIP\")
        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        Directory.CreateDirectory(JalraTro.CartellaJalraTro & "\ARCHIVI\EstrattiPDF\")
        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        Directory.CreateDirectory(JalraTro.CartellaJalraTro & "\ARCHIVI\LibrettiPDF\")
        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        Directory.CreateDirectory(JalraTro.CartellaJalraTro & "\ARCHIVI\PlanimetriePDF\")
        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        Directory.CreateDirectory(JalraTro.CartellaJalraTro & "\ARCHIVI\LibrettiElaborati\")
        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        Directory.CreateDirectory(JalraTro.CartellaJalraTro & "\ARCHIVI\FUSIONI\")
        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        Directory.CreateDirectory(JalraTro.CartellaJalraTro & "\ARCHIVI\ApprovazioniTXT\")
        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        Directory.CreateDirectory(JalraTro.CartellaJalraTro & "\risorse\cfg\")
        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        Directory.CreateDirectory(JalraTro.CartellaJalraTro & "\ASEDM\")
        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        Directory.CreateDirectory(JalraTro.CartellaJalraTro & "\DP2000\JalraTroMappa\")
        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        Directory.CreateDirectory(JalraTro.CartellaJalraTro & "\ARCHIVI\MODULISTICA\")
        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        Directory.CreateDirectory(JalraTro.CartellaJalraTro & "\TempGeoCad\LAVORI\")
        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        Directory.CreateDirectory(JalraTro.CartellaJalraTro & "\RenlaTia\LAVORI\")
        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
        Directory.CreateDirectory(JalraTro.CartellaJalraTro & "\RenlaTia\ESEMPI\")
        '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    End Sub

    ''' <summary>
    ''' Fills the fixed lookup data from literals. Prosigle and Qualita stay as single
    ''' vbCrLf-separated strings, while CollegiTXT and the professional list are split into Collegi
    ''' and AlboSplit. Qualita starts with a header line, then one entry per line: a name padded to
    ''' a fixed column, followed by a three-digit code. The ACQUE FONDIARIO line is padded with
    ''' ChrW(160) instead of ordinary spaces, and PALMETO occurs twice with different codes, so
    ''' parsing by column or by name must allow for both. PregeoSiNo is set to 1 at the end.
    ''' </summary>
    Public Sub CaricaVarie()
        ' Each line is a two-letter sigla, a comma, then the name, and every line including the
        ' last ends with vbCrLf. Each sigla appears once here, unlike in CollegiTXT.
        Prosigle = "AG,AGRIGENTO" & vbCrLf &
            "AL,ALESSANDRIA" & vbCrLf &
            "AN,ANCONA" & vbCrLf &
            "AO,AOSTA" & vbCrLf &
            "AP,ASCOLI PICENO" & vbCrLf &
            "AQ,L'AQUILA" & vbCrLf &
            "AR,AREZZO" & vbCrLf &
            "AT,ASTI" & vbCrLf &
            "AV,AVELLINO" & vbCrLf &
            "BA,BARI" & vbCrLf &
            "BG,BERGAMO" & vbCrLf &
            "BI,BIELLA" & vbCrLf &
            "BL,BELLUNO" & vbCrLf &
            "BN,BENEVENTO" & vbCrLf &
            "BO,BOLOGNA" & vbCrLf &
            "BR,BRINDISI" & vbCrLf &
            "BS,BRESCIA" & vbCrLf &
            "BZ,BOLZANO" & vbCrLf &
            "CA,CAGLIARI" & vbCrLf &
            "CB,CAMPOBASSO" & vbCrLf &
            "CE,CASERTA" & vbCrLf &
            "CH,CHIETI" & vbCrLf &
            "CL,CALTANISSETTA" & vbCrLf &
            "CN,CUNEO" & vbCrLf &
            "CO,COMO" & vbCrLf &
            "CR,CREMONA" & vbCrLf &
            "CS,COSENZA" & vbCrLf &
            "CT,CATANIA" & vbCrLf &
            "CZ,CATANZARO" & vbCrLf &
            "EN,ENNA" & vbCrLf &
            "FE,FERRARA" & vbCrLf &
            "FG,FOGGIA" & vbCrLf &
            "FI,FIRENZE" & vbCrLf &
            "FO,FORLI'" & vbCrLf &
            "FR,FROSINONE" & vbCrLf &
            "GE,GENOVA" & vbCrLf &
            "GO,GORIZIA" & vbCrLf &
            "GR,GROSSETO" & vbCrLf &
            "IM,IMPERIA" & vbCrLf &
            "IS,ISERNIA" & vbCrLf &
            "KR,CROTONE" & vbCrLf &
            "LC,LECCO" & vbCrLf &
            "LE,LECCE" & vbCrLf &
            "LI,LIVORNO" & vbCrLf &
            "LO,LODI" & vbCrLf &
            "LT,LATINA" & vbCrLf &
            "LU,LUCCA" & vbCrLf &
            "MC,MACERATA" & vbCrLf &
            "ME,MESSINA" & vbCrLf &
            "MI,MILANO" & vbCrLf &
            "MN,MANTOVA" & vbCrLf &
            "MO,MODENA" & vbCrLf &
            "MS,MASSA CARRARA" & vbCrLf &
            "MT,MATERA" & vbCrLf &
            "NA,NAPOLI" & vbCrLf &
            "NO,NOVARA" & vbCrLf &
            "NU,NUORO" & vbCrLf &
            "OR,ORISTANO" & vbCrLf &
            "PA,PALERMO" & vbCrLf &
            "PC,PIACENZA" & vbCrLf &
            "PD,PADOVA" & vbCrLf &
            "PE,PESCARA" & vbCrLf &
            "PG,PERUGIA" & vbCrLf &
            "PI,PISA" & vbCrLf &
            "PN,PORDENONE" & vbCrLf &
            "PO,PRATO" & vbCrLf &
            "PR,PARMA" & vbCrLf &
            "PS,PESARO E URBINO" & vbCrLf &
            "PT,PISTOIA" & vbCrLf &
            "PV,PAVIA" & vbCrLf &
            "PZ,POTENZA" & vbCrLf &
            "RA,RAVENNA" & vbCrLf &
            "RC,REGGIO CALABRIA" & vbCrLf &
            "RE,REGGIO NELL'EMILIA" & vbCrLf &
            "RG,RAGUSA" & vbCrLf &
            "RI,RIETI" & vbCrLf &
            "RM,ROMA" & vbCrLf &
            "RN,RIMINI" & vbCrLf &
            "RO,ROVIGO" & vbCrLf &
            "SA,SALERNO" & vbCrLf &
            "SI,SIENA" & vbCrLf &
            "SO,SONDRIO" & vbCrLf &
            "SP,LA SPEZIA" & vbCrLf &
            "SR,SIRACUSA" & vbCrLf &
            "SS,SASSARI" & vbCrLf &
            "SV,SAVONA" & vbCrLf &
            "TA,TARANTO" & vbCrLf &
            "TE,TERAMO" & vbCrLf &
            "TN,TRENTO" & vbCrLf &
            "TO,TORINO" & vbCrLf &
            "TP,TRAPANI" & vbCrLf &
            "TR,TERNI" & vbCrLf &
            "TS,TRIESTE" & vbCrLf &
            "TV,TREVISO" & vbCrLf &
            "UD,UDINE" & vbCrLf &
            "VA,VARESE" & vbCrLf &
            "VB,VERBANIA" & vbCrLf &
            "VC,VERCELLI" & vbCrLf &
            "VE,VENEZIA" & vbCrLf &
            "VI,VICENZA" & vbCrLf &
            "VR,VERONA" & vbCrLf &
            "VT,VITERBO" & vbCrLf &
            "VV,VIBO VALENTIA" & vbCrLf

        ' Same "SIGLA,NAME" layout, ending with vbCrLf, but several sigle repeat: AL, AP, BA, CN,
        ' FG, MC, MI and VB. Names are written without apostrophes ("L AQUILA", "FORLI"). Both
        ' Collegio lookups stop at the first match, so line order decides results. For example,
        ' the second VB line, placed after VT, can be found by name but never by sigla.
        CollegiTXT = "AG,AGRIGENTO" & vbCrLf &
        "AL,ALESSANDRIA" & vbCrLf &
        "AL,CASALE MON.TO (AL)" & vbCrLf &
        "AN,ANCONA" &
        vbCrLf & "AO,AOSTA" & vbCrLf &
        "AP,ASCOLI PICENO" & vbCrLf &
        "AP,FERMO (AP)" & vbCrLf &
        "AQ,L AQUILA" & vbCrLf &
        "AR,AREZZO" & vbCrLf &
        "AT,ASTI" & vbCrLf &
        "AV,AVELLINO" & vbCrLf &
        "BA,BARI" & vbCrLf &
        "BA,B.A.T." & vbCrLf &
        "BG,BERGAMO" & vbCrLf &
        "BI,BIELLA" & vbCrLf &
        "BL,BELLUNO" & vbCrLf &
        "BN,BENEVENTO" & vbCrLf & "BO,BOLOGNA" & vbCrLf &
        "BR,BRINDISI" & vbCrLf &
        "BS,BRESCIA" & vbCrLf &
        "BZ,BOLZANO" & vbCrLf &
        "CA,CAGLIARI" & vbCrLf &
        "CB,CAMPOBASSO" & vbCrLf &
        "CE,CASERTA" & vbCrLf &
        "CH,CHIETI" & vbCrLf &
        "CL,CALTANISSETTA" & vbCrLf &
        "CN,CUNEO" & vbCrLf &
        "CN,MONDOVI (CN)" & vbCrLf &
        "CO,COMO" & vbCrLf &
        "CR,CREMONA" & vbCrLf &
        "CS,COSENZA" & vbCrLf &
        "CT,CATANIA" & vbCrLf &
        "CZ,CATANZARO" & vbCrLf &
        "EN,ENNA" & vbCrLf & "FE,FERRARA" & vbCrLf &
        "FG,FOGGIA" & vbCrLf &
        "FG,LUCERA (FG)" & vbCrLf &
        "FI,FIRENZE" & vbCrLf &
        "FO,FORLI" & vbCrLf &
        "FR,FROSINONE" & vbCrLf &
        "GE,GENOVA" & vbCrLf &
        "GO,GORIZIA" & vbCrLf &
        "GR,GROSSETO" & vbCrLf &
        "IM,IMPERIA" & vbCrLf &
        "IS,ISERNIA" & vbCrLf &
        "KR,CROTONE" & vbCrLf &
        "LC,LECCO" & vbCrLf &
        "LE,LECCE" & vbCrLf &
        "LI,LIVORNO" & vbCrLf &
        "LO,LODI" & vbCrLf &
        "LT,LATINA" & vbCrLf &
        "LU,LUCCA" & vbCrLf &
        "MC,MACERATA" & vbCrLf &
        "MC,CAMERINO (MC)" & vbCrLf &
        "ME,MESSINA" & vbCrLf &
        "MI,MILANO" & vbCrLf &
        "MI,MONZA" & vbCrLf &
        "MN,MANTOVA" &
        vbCrLf & "MO,MODENA" & vbCrLf &
        "MS,MASSA CARRARA" & vbCrLf &
        "MT,MATERA" & vbCrLf &
        "NA,NAPOLI" & vbCrLf &
        "NO,NOVARA" & vbCrLf &
        "NU,NUORO" & vbCrLf &
        "OR,ORISTANO" & vbCrLf &
        "PA,PALERMO" & vbCrLf &
        "PC,PIACENZA" & vbCrLf &
        "PD,PADOVA" & vbCrLf &
        "PE,PESCARA" & vbCrLf &
        "PG,PERUGIA" & vbCrLf &
        "PI,PISA" & vbCrLf &
        "PN,PORDENONE" & vbCrLf &
        "PO,PRATO" & vbCrLf &
        "PR,PARMA" & vbCrLf &
        "PS,PESARO E URBINO" & vbCrLf &
        "PT,PISTOIA" & vbCrLf &
        "PV,PAVIA" & vbCrLf &
        "PZ,POTENZA" & vbCrLf &
        "RA,RAVENNA" & vbCrLf &
        "RC,REGGIO CALABRIA" & vbCrLf &
        "RE,REGGIO NELL EMILIA" & vbCrLf &
        "RG,RAGUSA" & vbCrLf &
        "RI,RIETI" & vbCrLf &
        "RM,ROMA" & vbCrLf &
        "RN,RIMINI" & vbCrLf &
        "RO,ROVIGO" & vbCrLf &
        "SA,SALERNO" & vbCrLf &
        "SI,SIENA" & vbCrLf &
        "SO,SONDRIO" & vbCrLf &
        "SP,LA SPEZIA" & vbCrLf &
        "SR,SIRACUSA" & vbCrLf &
        "SS,SASSARI" & vbCrLf &
        "SV,SAVONA" & vbCrLf &
        "TA,TARANTO" & vbCrLf &
        "TE,TERAMO" & vbCrLf &
        "TN,TRENTO" & vbCrLf &
        "TO,TORINO" & vbCrLf &
        "TP,TRAPANI" &
        vbCrLf & "TR,TERNI" & vbCrLf &
        "TS,TRIESTE" & vbCrLf &
        "TV,TREVISO" & vbCrLf &
        "UD,UDINE" & vbCrLf &
        "VA,VARESE" & vbCrLf &
        "VB,VERBANIA" & vbCrLf &
        "VC,VERCELLI" & vbCrLf &
        "VE,VENEZIA" & vbCrLf &
        "VI,VICENZA" & vbCrLf &
        "VR,VERONA" & vbCrLf &
        "VT,VITERBO" & vbCrLf &
        "VB,VERBANO-CUSIO-OSSOLA" & vbCrLf &
        "VV,VIBO VALENTIA" &
        vbCrLf
        '///////////////////////////////////////////////////////////////////////////////////////
        Collegi = Split(CollegiTXT, vbCrLf) 'carico la lista dei collegi partendo da CollegiTXT
        '/////////////////////////////////////////////////////////////////////////////////////////////////////////////////
        Dim CollegioProfessionale As String
        ' No trailing vbCrLf here, so AlboSplit gets exactly seven entries and no empty last
        ' element, unlike Collegi.
        CollegioProfessionale = "AGROTECNICO" & vbCrLf &
            "ARCHITETTO" & vbCrLf &
            "DOTT. AGRONOMO O F." & vbCrLf &
            "GEOMETRA" & vbCrLf &
            "INGEGNERE" & vbCrLf &
            "PERITO AGRARIO" & vbCrLf &
            "PERITO EDILE"
        '////////////////////////////////////////////////////////////////////////////////////////////////
        AlboSplit = Split(CollegioProfessionale, vbCrLf)
        '////////////////////////////////////////////////////////////////////////////////////////////////
        Qualita = "Originale Precedente ---" & vbCrLf &
           "NULLA                000" & vbCrLf &
           "ACCESSO              350" & vbCrLf &
           "ACCESSORIO           351" & vbCrLf &
           "ACQUE FONDIARIO" & ChrW(160) & ChrW(160) & ChrW(160) & ChrW(160) & ChrW(160) & ChrW(160) & "518" & vbCrLf &
           "ACQUE ESENT          300" & vbCrLf &
           "ACQUE PRIV           188" & vbCrLf &
           "AER FORT  D          201" & vbCrLf &
           "AEROPORTO D          200" & vbCrLf &
           "AGRUM ARANC          050" & vbCrLf &
           "AGRUM IRRIG          051" & vbCrLf &
           "AGRUM ULIV           052" & vbCrLf &
           "AGRUMETO             049" & vbCrLf &
           "AIA                  352" & vbCrLf &
           "ALPE                 053" & vbCrLf &
           "ALPI                 136" & vbCrLf &
           "ANDITO               353" & vbCrLf &
           "ANDRONE              354" & vbCrLf &
           "ANTICHITA            270" & vbCrLf &
           "ARANCETO             054" & vbCrLf &
           "ARATIVI              130" & vbCrLf &
           "AREA                 355" & vbCrLf &
           "AREA DEM PP          203" & vbCrLf &
           "AREA FAB DM          271" & vbCrLf &
           "AREA PROMIS          272" & vbCrLf &
           "AREA RURALE          273" & vbCrLf &
           "AREA URBANA          274" & vbCrLf &
           "ASCENSORE            356" & vbCrLf &
           "AUTORIMESSA          357" & vbCrLf &
           "AUTOVIA SP           202" & vbCrLf &
           "BALLATOIO            358" & vbCrLf &
           "BANCHINA             204" & vbCrLf &
           "BINDOLO              359" & vbCrLf &
           "BOSCHI               138" & vbCrLf &
           "BOSCO ALTO           099" & vbCrLf &
           "BOSCO CEDUO          097" & vbCrLf &
           "BOSCO MISTO          098" & vbCrLf &
           "BOSCO RAP AC         107" & vbCrLf &
           "BOTTINO              360" & vbCrLf &
           "BUCATAIO             361" & vbCrLf &
           "CANALE BON           250" & vbCrLf &
           "CANALE IRR           251" & vbCrLf &
           "CANALE PRIV          362" & vbCrLf &
           "CANNETO              055" & vbCrLf &
           "CANTINA              363" & vbCrLf &
           "CAPANNA              364" & vbCrLf &
           "CAPPELLA             365" & vbCrLf &
           "CAPPERETO            056" & vbCrLf &
           "CARBONILE            366" & vbCrLf &
           "CARRUBETO            057" & vbCrLf &
           "CASA                 515" & vbCrLf &
           "CASA E CORTE         500" & vbCrLf &
           "CASA STALLA          509" & vbCrLf &
           "CASELLO              367" & vbCrLf &
           "CASOTTO              368" & vbCrLf &
           "CAST FRASS           060" & vbCrLf &
           "CAST FRUTTO          059" & vbCrLf &
           "CASTAGNETO           058" & vbCrLf &
           "CAVA                 180" & vbCrLf &
           "CAVALCAVIA           508" & vbCrLf &
           "CHIESA               510" & vbCrLf &
           "CHIUSA               061" & vbCrLf &
           "CIMITERO             205" & vbCrLf &
           "CISTERNA             369" & vbCrLf &
           "CONCIMAIA            370" & vbCrLf &
           "CONIGLIERA           371" & vbCrLf &
           "CORRIDOIO            372" & vbCrLf &
           "CORTE                373" & vbCrLf &
           "CORTE URBAN          275" & vbCrLf &
           "CORTILE              512" & vbCrLf &
           "COSTR NO AB          276" & vbCrLf &
           "DISPONIBILE          999" & vbCrLf &
           "EDIFICABILE          511" & vbCrLf &
           "EDIFICIO             516" & vbCrLf &
           "ENTE ZERO            520" & vbCrLf &
           "ENTE URBANO          282" & vbCrLf &
           "EUCALIPTETO          062" & vbCrLf &
           "FA DIV SUB           277" & vbCrLf &
           "FABB DIRUTO          280" & vbCrLf &
           "FABB E CORTE         501" & vbCrLf &
           "FABB PROMIS          278" & vbCrLf &
           "FABB RURALE          279" & vbCrLf &
           "FABBRICATO           517" & vbCrLf &
           "FERROVIA SP          206" & vbCrLf &
           "FICHETO              063" & vbCrLf &
           "FICO INDIA           064" & vbCrLf &
           "FICO MANDOR          065" & vbCrLf &
           "FONTANA              374" & vbCrLf &
           "FONTANILE            375" & vbCrLf &
           "FORNO                376" & vbCrLf &
           "FORTIFICAZ           207" & vbCrLf &
           "FOSSO                514" & vbCrLf &
           "FR DIV SUB           281" & vbCrLf &
           "FRANTOIO             377" & vbCrLf &
           "FRASSINETO           066" & vbCrLf &
           "FRUTT IRRIG          048" & vbCrLf &
           "FRUTTETO             047" & vbCrLf &
           "FU D ACCERT          283" & vbCrLf &
           "FUNGHICOLTUR         127" & vbCrLf &
           "GARAGE               378" & vbCrLf &
           "GARITTA              379" & vbCrLf &
           "GELSETO              067" & vbCrLf &
           "GIARD COM            210" & vbCrLf &
           "GIARD DEM            209" & vbCrLf &
           "GIARD PROV           211" & vbCrLf &
           "GIARD PUB            208" & vbCrLf &
           "GIARDINI             028" & vbCrLf &
           "GORA                 252" & vbCrLf &
           "GROTTA               380" & vbCrLf &
           "IMPRODUTT            505" & vbCrLf &
           "INCOLT PROD          101" & vbCrLf &
           "INCOLT STER          150" & vbCrLf &
           "INCOLTO              504" & vbCrLf &
           "INGRESSO             381" & vbCrLf &
           "LAG PAL ST           137" & vbCrLf &
           "LAG PAL STA          602" & vbCrLf &
           "LAGO PESCA           181" & vbCrLf &
           "LAGO PUBBL           151" & vbCrLf &
           "LAGUNA               152" & vbCrLf &
           "LATRINA              382" & vbCrLf &
           "LAVANDERIA           383" & vbCrLf &
           "LAVATOIO             384" & vbCrLf &
           "LEGNAIA              385" & vbCrLf &
           "LIMONETO             068" & vbCrLf &
           "LOCALE DEP           386" & vbCrLf &
           "LOGGIA               387" & vbCrLf &
           "LUOGO DEP            388" & vbCrLf &
           "MACERO               389" & vbCrLf &
           "MAGAZZINO            513" & vbCrLf &
           "MANDARINETO          072" & vbCrLf &
           "MANDOR FICH          070" & vbCrLf &
           "MANDOR FICO          071" & vbCrLf &
           "MANDORLETO           069" & vbCrLf &
           "MARCITA              014" & vbCrLf &
           "MINIERA              182" & vbCrLf &
           "MODELLO 26           993" & vbCrLf &
           "MOLO                 212" & vbCrLf &
           "MONTACARICHI         390" & vbCrLf &
           "MURO                 391" & vbCrLf &
           "NOCC VIGNET          075" & vbCrLf &
           "NOCCIOL IRR          103" & vbCrLf &
           "NOCCIOLETO           074" & vbCrLf &
           "NOCETO               073" & vbCrLf &
           "NORIA                392" & vbCrLf &
           "ORATORIO             393" & vbCrLf &
           "ORT VIV FLO          025" & vbCrLf &
           "ORTI                 133" & vbCrLf &
           "ORTO                 017" & vbCrLf &
           "ORTO AR IRR          020" & vbCrLf &
           "ORTO ARBOR           019" & vbCrLf &
           "ORTO FIORI           023" & vbCrLf &
           "ORTO FRUTT           021" & vbCrLf &
           "ORTO IR FI           024" & vbCrLf &
           "ORTO IRR AR          102" & vbCrLf &
           "ORTO IRRIG           018" & vbCrLf &
           "ORTO PEZ FOS         022" & vbCrLf &
           "P V RIMEMBR          217" & vbCrLf &
           "PALMETO              076" & vbCrLf &
           "PALMETO              394" & vbCrLf &
           "PALUD SPART          100" & vbCrLf &
           "PARCO COMUN          215" & vbCrLf &
           "PARCO DEMAN          214" & vbCrLf &
           "PARCO PROV           216" & vbCrLf &
           "PARCO PUBB           213" & vbCrLf &
           "PASC CESPUG          093" & vbCrLf &
           "PASCOLI              135" & vbCrLf &
           "PASCOLO              091" & vbCrLf &
           "PASCOLO ARB          092" & vbCrLf &
           "PASCOLO BA           096" & vbCrLf &
           "PASCOLO BC           094" & vbCrLf &
           "PASCOLO BM           095" & vbCrLf &
           "PASSAGGIO            395" & vbCrLf &
           "PASSO                396" & vbCrLf &
           "PERETO               105" & vbCrLf &
           "PESCHETO             077" & vbCrLf &
           "PIAZZA               397" & vbCrLf &
           "PIAZZA PUBB          301" & vbCrLf &
           "PIAZZALE             398" & vbCrLf &
           "PIOPPETO             078" & vbCrLf &
           "PISTACCH             079" & vbCrLf &
           "POLLAIO              399" & vbCrLf &
           "POMETO               080" & vbCrLf &
           "POMPA                400" & vbCrLf &
           "PONTE                507" & vbCrLf &
           "PORCILE              401" & vbCrLf &
           "PORTICO              402" & vbCrLf &
           "PORTINERIA           403" & vbCrLf &
           "PORTO                219" & vbCrLf &
           "PORTONE              404" & vbCrLf &
           "PORZ ACC FR          284" & vbCrLf &
           "PORZ ACC FU          285" & vbCrLf &
           "PORZ DI FA           286" & vbCrLf &
           "PORZ DI FR           287" & vbCrLf &
           "PORZ DI FU           290" & vbCrLf &
           "PORZ RUR FP          288" & vbCrLf &
           "POZZO                405" & vbCrLf &
           "PRATI                132" & vbCrLf &
           "PRATO                008" & vbCrLf &
           "PRATO ARBOR          010" & vbCrLf &
           "PRATO IR AR          011" & vbCrLf &
           "PRATO IRRIG          009" & vbCrLf &
           "PRATO MAR AR         013" & vbCrLf &
           "PRATO MARC           012" & vbCrLf &
           "PZA D ARMI           218" & vbCrLf &
           "QUERC GHIAN          082" & vbCrLf &
           "QUERCETO             081" & vbCrLf &
           "REL ACC COM          451" & vbCrLf &
           "REL ACQ ES           453" & vbCrLf &
           "REL ENTE UR          450" & vbCrLf &
           "REL F D SUB          452" & vbCrLf &
           "RELIT STRAD          454" & vbCrLf &
           "RESEDE               406" & vbCrLf &
           "RIFUGIO ANT          407" & vbCrLf &
           "RIMESSA              408" & vbCrLf &
           "RIPOSTIGLIO          409" & vbCrLf &
           "RISAIA               015" & vbCrLf &
           "RISAIA STAB          016" & vbCrLf &
           "ROSETO               083" & vbCrLf &
           "SALCETO              085" & vbCrLf &
           "SALICETO             084" & vbCrLf &
           "SALINA               183" & vbCrLf &
           "SCALA                410" & vbCrLf &
           "SCOLO ACQUA          411" & vbCrLf &
           "SECCATOIO            412" & vbCrLf &
           "SEDIME               413" & vbCrLf &
           "SEM ARB IRR          004" & vbCrLf &
           "SEM ARB P F          007" & vbCrLf &
           "SEM CAR IRR          104" & vbCrLf &
           "SEM IRR ARB          005" & vbCrLf &
           "SEM IRR PROT         106" & vbCrLf &
           "SEM PEZ FOS          006" & vbCrLf &
           "SEMIN ARBOR          003" & vbCrLf &
           "SEMIN IRRIG          002" & vbCrLf &
           "SEMINATIVI           131" & vbCrLf &
           "SEMINATIVO           001" & vbCrLf &
           "SENTIERO             506" & vbCrLf &
           "SENTINA              414" & vbCrLf &
           "SERRA                126" & vbCrLf &
           "SOMM ARG 1           223" & vbCrLf &
           "SOMM ARG 2           220" & vbCrLf &
           "SOMM ARG 3           221" & vbCrLf &
           "SOMM MANDOR          088" & vbCrLf &
           "SOMMAC ARB           087" & vbCrLf &
           "SOMMAC ULIV          089" & vbCrLf &
           "SOMMACCHETO          086" & vbCrLf &
           "SOP VAR TER          997" & vbCrLf &
           "SOPPRESSO            998" & vbCrLf &
           "SORGIVA              415" & vbCrLf &
           "SOTTOPASSAG          417" & vbCrLf &
           "SOTTOSCALA           416" & vbCrLf &
           "SPAZIO               418" & vbCrLf &
           "STAGN PESCA          184" & vbCrLf &
           "STAGNO               153" & vbCrLf &
           "STALLA               419" & vbCrLf &
           "STRADA PRIV          420" & vbCrLf &
           "STRADE PUBB          302" & vbCrLf &
           "STRADE FONDI         519" & vbCrLf &
           "SUGHERETO            090" & vbCrLf &
           "TERR N FORM          455" & vbCrLf &
           "TERRAZZO             421" & vbCrLf &
           "TETTOIA              422" & vbCrLf &
           "TINAIA               423" & vbCrLf &
           "TONNARA              185" & vbCrLf &
           "TORBIERA             186" & vbCrLf &
           "TRANVIA SP           222" & vbCrLf &
           "UL FICH MAN          039" & vbCrLf &
           "UL MAN PIST          046" & vbCrLf &
           "ULIV AGRUM           037" & vbCrLf &
           "ULIV FICHET          038" & vbCrLf &
           "ULIV FRASS           040" & vbCrLf &
           "ULIV FRUTT           041" & vbCrLf &
           "ULIV MANDOR          045" & vbCrLf &
           "ULIV SOMMAC          042" & vbCrLf &
           "ULIV SUGHER          044" & vbCrLf &
           "ULIV VIGNET          043" & vbCrLf &
           "ULIVETO              036" & vbCrLf &
           "VALLE PESCA          187" & vbCrLf &
           "VANO                 424" & vbCrLf &
           "VASCA                425" & vbCrLf &
           "VIG UVA TAV          032" & vbCrLf &
           "VIGN FRUTT           033" & vbCrLf &
           "VIGN MANDOR          035" & vbCrLf &
           "VIGN ULIVET          034" & vbCrLf &
           "VIGNETI              134" & vbCrLf &
           "VIGNETO              029" & vbCrLf &
           "VIGNETO ARB          030" & vbCrLf &
           "VIGNETO IRR          031" & vbCrLf &
           "VIV ORN FL           027" & vbCrLf &
           "VIVAIO               026" & vbCrLf

        '//////////////////////////////////////////////////////////////////////////////////////////////////
        PregeoSiNo = 1
        '//////////////////////////////////////////////////////////////////////////////////////////////////

    End Sub


    ''' <summary>
    ''' Derives LibrettoSplit.TecnicoSiglaProvincia from TecnicoProvincia using the first Collegi
    ''' line that contains a comma followed by the name. It takes that line's first two characters.
    ''' A name with no match leaves the sigla unchanged.
    ''' </summary>
    Public Sub DaCollegioProvinciaASigla()
        Dim c As Integer
        With LibrettoSplit
            ' The upper bound UBound-1 skips the empty element left by the trailing vbCrLf in
            ' CollegiTXT.
            For c = 0 To UBound(Collegi) - 1
                ' This is a substring test, so a name that is only the start of a listed name
                ' still matches, and the earliest line wins. "CASALE" finds "AL,CASALE MON.TO
                ' (AL)" and gives "AL". "MONZA" gives "MI". "REGGIO" hits "RC,REGGIO CALABRIA"
                ' before "RE,REGGIO NELL EMILIA" and gives "RC".
                If InStr(Collegi(c), "," & .TecnicoProvincia) > 0 Then
                    ' The first two characters are always the sigla, because each line begins with
                    ' it and a comma.
                    .TecnicoSiglaProvincia = Mid(Collegi(c), 1, 2)
                    Exit For
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Reverse lookup. It takes the first Collegi line whose first two characters equal
    ''' TecnicoSiglaProvincia and stores the rest of the line as TecnicoProvincia. With repeated
    ''' sigle only the earliest line can be returned: "AL" always yields "ALESSANDRIA". So "CASALE
    ''' MON.TO (AL)" sent through DaCollegioProvinciaASigla and back becomes "ALESSANDRIA". An
    ''' unknown sigla leaves TecnicoProvincia unchanged.
    ''' </summary>
    Public Sub DaCollegioSiglaAProvincia()
        Dim c As Integer
        With LibrettoSplit
            For c = 0 To UBound(Collegi) - 1
                ' This compares whole sigle by position rather than by substring, so "VB" cannot
                ' match the "VB" inside another line's name.
                If Mid(Collegi(c), 1, 2) = .TecnicoSiglaProvincia Then
                    ' Starting at character 4 skips the two-letter sigla and the comma. Trim
                    ' removes any surrounding spaces from the name.
                    .TecnicoProvincia = Trim(Mid(Collegi(c), 4))
                    Exit For
                End If
            Next
        End With
    End Sub

End Module
