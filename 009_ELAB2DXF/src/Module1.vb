' Holds program-wide state as public module fields shared with the forms, plus helpers for undo
' snapshots, configuration and setup checks. SalvaUndoRedo writes the All2All form's two list
' boxes, title and label text to four text files sharing one timestamp key, then records that key
' in the UndoRedo list at IndiceNumeroUnivoco. CaricaUndoRedo reads the key at that index back and
' refills the same controls. CaricaConfigurazione must run before SalvaConfigurazione, because it
' sets NomeProdotto and SplitConfig, which the save writes back.
Imports System.IO

Module Module1

    Public BloccatoSiNo As String = "4"

    Public ColoreLayer As String = "1"
    Public SpessoreLayer As String = "0"

    Public NomeParticella As String = "|"
    Public Codice5 As Long = 189

    Public TabLayer(50) As String

    Public PolyLine(20) As String

    Public NomePart(30)

    ''' <summary>
    ''' The three arrays share the upper bound 13500, so they hold 13501 entries each, and an index
    ''' valid in one is valid in the others.
    ''' </summary>
    Public ElencoX(13500) As Double '(per 10XY cm di distanza - area 200x200 mt)
    Public ElencoY(13500) As Double
    Public ElencoNome(13500) As String
    Public Export As Integer
    Public EliminaDescrizione As Integer
    Public AzzeraQuote As Integer
    Public LayerPunti As String
    Public LayerNomi As String
    Public LayerQuote As String
    Public LayerDescrizioni As String
    Public DistanzaNomi As String
    Public DistanzaQuote As String
    Public DistanzaDescrizioni As String
    Public CercaIlPiuVicino As Integer

    Public ScalaPla(10) As String
    Public ImmagineTot As Bitmap
    Public ImmagineCaratteri As Bitmap

    Public ImmagineEst As Bitmap

    Public ImmagineNord As Bitmap

    Public NomeFilePNG As String
    Public MappeTXT As String
    Public NomeDelFileFusione As String

    Public Mappe As String
    Public MappeSC As String
    Public TuttiILayer As String
    Public TempScalaDXF As Double
    Public NomeDelLayer As String
    Public LayerAggiuntivi As String
    Public EsaCodice5 As String
    Public NumeroVerticiPolilinea As Integer
    Public PartX As Double
    Public PartY As Double
    Public PartZ As Double
    Public PartD As String
    Public Partx2 As Double
    Public Party2 As Double
    Public NumeroElenco As Long

    ''' <summary>
    ''' Untyped array of the "|"-separated configuration fields, filled by CaricaConfigurazione;
    ''' SalvaConfigurazione joins every element back, so a change made to an element here is what
    ''' gets saved.
    ''' </summary>
    Public SplitConfig
    Public VisualizzaContorno As Integer
    Public ApreDXFSINO As Integer
    Public ColoreRaster As Integer
    Public PDF_Modulistica As String
    Public ScalaPlanimetria As String
    Public TipologiaPlanimetria As Integer ' 0 verticale 1 orizzontale
    Public NomeProdotto As String
    Public Trova As String
    Public Sostituisci As String
    Public NumeroUnivoco As String
    Public IndiceNumeroUnivoco As Integer
    Public Libretto2DXF As String

    ''' <summary>
    ''' Formats the current time, then deletes the literal "/", ":", " " and "." characters, leaving
    ''' date, time and milliseconds digits followed by the AM/PM designator. "/" and ":" in the
    ''' format become the culture's separators, so a culture with other separators keeps them. Two
    ''' calls within the same millisecond produce the same key.
    ''' </summary>
    Public Sub CalcolaNumeroUnivoco()
        NumeroUnivoco = Date.Now.ToString("yyyy/MM/dd HH:mm:ss.fff tt")
        NumeroUnivoco = Replace(NumeroUnivoco, "/", "")
        NumeroUnivoco = Replace(NumeroUnivoco, ":", "")
        NumeroUnivoco = Replace(NumeroUnivoco, " ", "")
        NumeroUnivoco = Replace(NumeroUnivoco, ".", "")
    End Sub

    Public Sub SalvaUndoRedo()

        Dim ContatoreUndoRedo As Integer
        Dim TestoFileUndoRedo As String


        CalcolaNumeroUnivoco()

        ' Every item, the last included, is followed by CRLF; CaricaUndoRedo relies on this and
        ' drops the empty piece after the final CRLF.
        For ContatoreUndoRedo = 0 To All2All.ListBox1.Items.Count - 1
            TestoFileUndoRedo = TestoFileUndoRedo & All2All.ListBox1.Items(ContatoreUndoRedo) & vbCrLf
        Next
        ' UTF-8 encoding keeps every character of an item, so a restored list matches the saved
        ' one.
        My.Computer.FileSystem.WriteAllText(JalraTro.CartellaJalraTro & "\UNDOREDO\LISTBOX1_" & NumeroUnivoco & ".TXT", TestoFileUndoRedo, False, System.Text.Encoding.UTF8)

        TestoFileUndoRedo = ""
        For ContatoreUndoRedo = 0 To All2All.ListBox2.Items.Count - 1
            TestoFileUndoRedo = TestoFileUndoRedo & All2All.ListBox2.Items(ContatoreUndoRedo) & vbCrLf
        Next
        My.Computer.FileSystem.WriteAllText(JalraTro.CartellaJalraTro & "\UNDOREDO\LISTBOX2_" & NumeroUnivoco & ".TXT", TestoFileUndoRedo, False, System.Text.Encoding.UTF8)

        TestoFileUndoRedo = All2All.Text
        My.Computer.FileSystem.WriteAllText(JalraTro.CartellaJalraTro & "\UNDOREDO\FILENAME_" & NumeroUnivoco & ".TXT", TestoFileUndoRedo, False, System.Text.Encoding.UTF8)

        TestoFileUndoRedo = All2All.ToolStripLabel1.Text
        My.Computer.FileSystem.WriteAllText(JalraTro.CartellaJalraTro & "\UNDOREDO\ESTRATTO_" & NumeroUnivoco & ".TXT", TestoFileUndoRedo, False, System.Text.Encoding.UTF8)

        ' The index advances before the key is stored. Past the end of the list the key is
        ' appended; otherwise it overwrites the entry at that position, and later entries stay in
        ' the list. Starting from index 0 with an empty list, the first key lands at position 0
        ' while the index becomes 1.
        IndiceNumeroUnivoco = IndiceNumeroUnivoco + 1

        If IndiceNumeroUnivoco >= All2All.UndoRedo.Items.Count Then
            All2All.UndoRedo.Items.Add(NumeroUnivoco)
        Else
            All2All.UndoRedo.Items(IndiceNumeroUnivoco) = NumeroUnivoco
        End If

    End Sub

    Public Sub CaricaUndoRedo()
        ' The index is clamped into 0 to Count-1 and kept, so callers can step it past either end
        ' without an out-of-range read.
        If All2All.UndoRedo.Items.Count < 1 Then Exit Sub
        If IndiceNumeroUnivoco < 0 Then IndiceNumeroUnivoco = 0
        If IndiceNumeroUnivoco > All2All.UndoRedo.Items.Count - 1 Then IndiceNumeroUnivoco = All2All.UndoRedo.Items.Count - 1

        Dim ContatoreUndoRedo As Integer
        Dim TestoFileUndoRedo As String
        Dim EsploraFileUndoRedo

        ' The key selects the four files written by SalvaUndoRedo; if one is missing, ReadAllText
        ' throws.
        NumeroUnivoco = All2All.UndoRedo.Items(IndiceNumeroUnivoco)

        TestoFileUndoRedo = My.Computer.FileSystem.ReadAllText(JalraTro.CartellaJalraTro & "\UNDOREDO\LISTBOX1_" & NumeroUnivoco & ".TXT")
        EsploraFileUndoRedo = Split(TestoFileUndoRedo, vbCrLf)
        All2All.ListBox1.Items.Clear()
        ' Stopping at UBound-1 skips the empty last piece. An empty saved list gives one empty
        ' piece, UBound 0, and no items.
        For ContatoreUndoRedo = 0 To UBound(EsploraFileUndoRedo) - 1
            All2All.ListBox1.Items.Add(EsploraFileUndoRedo(ContatoreUndoRedo))
        Next

        TestoFileUndoRedo = My.Computer.FileSystem.ReadAllText(JalraTro.CartellaJalraTro & "\UNDOREDO\LISTBOX2_" & NumeroUnivoco & ".TXT")
        EsploraFileUndoRedo = Split(TestoFileUndoRedo, vbCrLf)
        All2All.ListBox2.Items.Clear()
        For ContatoreUndoRedo = 0 To UBound(EsploraFileUndoRedo) - 1
            All2All.ListBox2.Items.Add(EsploraFileUndoRedo(ContatoreUndoRedo))
        Next

        TestoFileUndoRedo = My.Computer.FileSystem.ReadAllText(JalraTro.CartellaJalraTro & "\UNDOREDO\FILENAME_" & NumeroUnivoco & ".TXT")
        All2All.Text = TestoFileUndoRedo

        TestoFileUndoRedo = My.Computer.FileSystem.ReadAllText(JalraTro.CartellaJalraTro & "\UNDOREDO\ESTRATTO_" & NumeroUnivoco & ".TXT")
        All2All.ToolStripLabel1.Text = TestoFileUndoRedo

    End Sub

    Public Sub CaricaConfigurazione()

        Dim TestoDaLeggere As String

        ' Default used when no configuration file exists. Fields 1 and 2 are "1", so both settings
        ' start at 1.
        TestoDaLeggere = "0|1|1|0||0||||||||||||||||||||||||||||||||"

        ' ChangeExtension replaces whatever follows the last dot, and GetFileName strips any
        ' folder. A product name "Abc" gives "Abc.TXT" in the startup folder.
        NomeProdotto = Path.ChangeExtension(Application.ProductName, "TXT")
        NomeProdotto = System.IO.Path.GetFileName(NomeProdotto)
        If Dir(Application.StartupPath & "\" & NomeProdotto) <> "" Then
            TestoDaLeggere = My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\" & NomeProdotto)
        End If

        ' A file with fewer than three fields makes the index reads below throw; an empty field
        ' gives 0 through Val.
        SplitConfig = Split(TestoDaLeggere, "|")

        VisualizzaContorno = Val(SplitConfig(1))
        ApreDXFSINO = Val(SplitConfig(2))


    End Sub

    Public Sub SalvaConfigurazione()

        Dim TestoDaScrivere As String

        ' Fields this code never reads are written back unchanged. ASCII encoding turns any
        ' non-ASCII character into "?".
        TestoDaScrivere = Join(SplitConfig, "|")
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\" & NomeProdotto, TestoDaScrivere, False, System.Text.Encoding.ASCII)

    End Sub

    Public Sub ScaricaFileAggiornamento()

        ' Each check is independent. A missing file only produces its own message box, and nothing
        ' is downloaded.
        If Dir(Application.StartupPath & "\PDFtoIMG.EXE") = "" Then
            MsgBox("Manca il file " & vbCrLf & Application.StartupPath & "\PDFtoIMG.EXE")
        End If
        If Dir(Application.StartupPath & "\JalraTroMappa1.DXF") = "" Then
            MsgBox("Manca il file " & vbCrLf & Application.StartupPath & "\JalraTroMappa1.DXF")
        End If
        If Dir(Application.StartupPath & "\JalraTroMappa2.DXF") = "" Then
            MsgBox("Manca il file " & vbCrLf & Application.StartupPath & "\JalraTroMappa2.DXF")
        End If
        If Dir(Application.StartupPath & "\JalraTroMappa3.DXF") = "" Then
            MsgBox("Manca il file " & vbCrLf & Application.StartupPath & "\JalraTroMappa3.DXF")
        End If
        If Dir(Application.StartupPath & "\mosaicatura2.DXF") = "" Then
            MsgBox("Manca il file " & vbCrLf & Application.StartupPath & "\Mosaicatura2.DXF")
        End If
        If Dir(Application.StartupPath & "\mosaicatura3.DXF") = "" Then
            MsgBox("Manca il file " & vbCrLf & Application.StartupPath & "\Mosaicatura3.DXF")
        End If
        If Dir(Application.StartupPath & "\OK_ModuloDiContatto.exe") = "" Then
            MsgBox("Manca il file " & vbCrLf & Application.StartupPath & "\OK_ModuloDiContatto.exe")
        End If

    End Sub

    Public Sub Aggiungimialdesk()

        Dim WshShell As Object
        Dim oShellLink As Object

        ' Late-bound call to the Windows Script Host shell. The shortcut on the desktop is pointed
        ' at the running executable and saved.
        WshShell = CreateObject("WScript.Shell")
        oShellLink = WshShell.CreateShortcut(My.Computer.FileSystem.SpecialDirectories.Desktop & "\ELAB2DXF.lnk")
        oShellLink.TargetPath = Application.ExecutablePath
        oShellLink.Save()

    End Sub

    Public Class DownloadFileThread

        ''' <summary>
        ''' Binds the wide-character URLDownloadToFileW entry point. Unicode marshals the strings as
        ''' UTF-16, and the returned HRESULT is 0 on success.
        ''' </summary>
        Public Declare Unicode Function Urldownloadtofile Lib "urlmon.dll" _
        Alias "URLDownloadToFileW" ( _
        ByVal pCaller As Integer, _
        ByVal szurl As String, _
        ByVal szfilename As String, _
        ByVal reserved As Integer, _
        ByVal callback As Integer) _
        As Integer

    End Class

End Module
