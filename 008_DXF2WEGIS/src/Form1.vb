' Converts a chosen DXF drawing into a text extract. DadxfAEMP1 picks the DXF and requires sibling
' .EMP and .PNG files, then calls DaDXFaEMP, which scans the DXF's group-code/value pairs and
' fills ListBox1 with polyline layers and vertex coordinates. EsegueDaAppunti then writes ListBox1
' over the .EMP, an external viewer runs, and on request the .EMP and .PNG are copied to a fixed
' local folder. The chosen path travels through TextBox1 and NomeFilePDFDaCaricare, and its
' extension must be upper-case so the case-sensitive Replace calls match.
Imports System.IO

Public Class Form1

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim AutoEsegui As String, ComandoAux As Object

        ' The command line is upper-cased here and has its double quotes removed before it is
        ' stored in Comando; the folder creation, the expiry check and CaricaComuni run on every
        ' start.
        AutoEsegui = UCase(Command()) : JalraTro.CreaCartellaJalraTro() : TEMPOSCADUTO.TempoScadutoOld()
        CaricaComuni()
        AutoEsegui = Replace(AutoEsegui, Chr(34), "") : Comando = UCase(AutoEsegui)
        ComandoAux = Split(Comando, ".")

    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        End

    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        Process.Start("https://www.okgeomappa.example")

    End Sub

    Public Sub EsegueDaAppunti()
        Dim NomeTXT As String, Contenuto As String, AA As Long

        ' An empty name stops here, before any file is written.
        If TextBox1.Text = "" Then
            MessageBox.Show("Inserire Nome dell'Estratto!", "Nome del File Errato")
            Exit Sub
        End If

        ' The extension was upper-cased on selection, which lets ".DXF" match here.
        NomeTXT = Replace(TextBox1.Text, ".DXF", ".EMP")
        ' Each ListBox1 row becomes one CRLF-terminated line, so an empty list produces an empty
        ' file.
        Contenuto = ""
        For AA = 0 To ListBox1.Items.Count - 1
            Contenuto = Contenuto & ListBox1.Items(AA) & vbCrLf

        Next AA
        ' Append is False, so any existing .EMP is replaced, including the one DadxfAEMP1 read
        ' earlier; ASCII encoding turns characters outside ASCII, such as accented letters, into
        ' '?'.
        My.Computer.FileSystem.WriteAllText(NomeTXT, Contenuto, False, System.Text.Encoding.ASCII)

        NomeTXT = Replace(NomeTXT, ".EMP", ".PNG")
        ' NomePNGdaDXF is copied only when no PNG with the extract's name exists yet, so an
        ' existing image is kept.
        If (Not File.Exists(NomeTXT)) And File.Exists(NomePNGdaDXF) Then My.Computer.FileSystem.CopyFile(NomePNGdaDXF, Replace(NomeTXT, ".EMP", ".PNG"), True)

    End Sub

    Private Sub Button4_Click_1(sender As Object, e As EventArgs) Handles Button4.Click
        DadxfAEMP1()

    End Sub

    Public Sub DadxfAEMP1()
        Dim NomeDXF As String, TuttiPezzi As Object, PezziNome As Object
        Dim ApriFile As New OpenFileDialog()

        ' The lists are cleared before the dialog opens, so even a cancelled dialog leaves the
        ' form empty.
        AzzeraTutto()
        ApriFile.Title = "Indica il file DXF da cui creare l'Autoallestito"
        ApriFile.Filter = "DXF files (*.DXF)|*.DXF"
        ApriFile.FilterIndex = 1
        ApriFile.RestoreDirectory = False
        If Not (ApriFile.ShowDialog() = DialogResult.OK) Then Exit Sub

        ' The extension is upper-cased so the case-sensitive Replace calls on ".DXF", ".EMP" and ".PNG"
        ' match.
        Comando = ApriFile.FileName : NomeFilePDFDaCaricare = Path.ChangeExtension(Comando, UCase(Path.GetExtension(Comando)))
        TextBox1.Text = NomeFilePDFDaCaricare

        ' Example: picking C:\Lav\F1.dxf puts C:\Lav\F1.DXF in TextBox1, and C:\Lav\F1.EMP must
        ' already exist.
        NomeDXF = Path.ChangeExtension(NomeFilePDFDaCaricare, "EMP")
        If Not File.Exists(NomeDXF) Then
            MsgBox("Il file : " & vbCrLf & NomeDXF & vbCrLf & "NON è stato trovato!" & vbCrLf & "NON è possibile continuare!")
            Exit Sub
        End If
        ' The old extract is loaded and exploded before parsing, and the same file is overwritten
        ' later by EsegueDaAppunti.
        LibrettoSplit.Estratto = My.Computer.FileSystem.ReadAllText(NomeDXF) : EsplodiEstratto()

        NomeDXF = Path.ChangeExtension(NomeFilePDFDaCaricare, "PNG")
        If Not File.Exists(NomeDXF) Then
            MsgBox("Il file : " & vbCrLf & NomeDXF & vbCrLf & "NON è stato trovato!" & vbCrLf & "NON è possibile continuare!")
            Exit Sub
        End If
        LibrettoSplit.EstrattoNomePNG = NomeDXF

        ' Refresh paints the label before the blocking parse; DaDXFaEMP hides it only when
        ' polylines are found.
        Label7.Visible = True : Refresh()
        DaDXFaEMP()
        ' A ContinuaSiNo value below 1 ends the run before anything is written.
        If ContinuaSiNo < 1 Then Exit Sub
        EsegueDaAppunti()
        Dim Proc = Process.Start(Application.StartupPath & "\ok_geovisualizza.exe", NomeFilePDFDaCaricare)
        ' Waiting blocks this form until the viewer closes, so the copy question comes only after
        ' the user has seen the result.
        Proc.WaitForExit()

        Dim result As DialogResult

        result = MessageBox.Show("Vuoi copiare l'estratto in Pregeo?", "Copiare Estratto Autoallestito in Pregeo", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If result = DialogResult.Yes Then
            ' The path is normalised to backslashes and split into segments, e.g. D:\Lav\F1.EMP
            ' gives D:, Lav, F1.EMP, and only the last segment is appended to the fixed folder.
            TuttiPezzi = Split(Replace(Path.ChangeExtension(NomeFilePDFDaCaricare, "EMP"), "/", "\"), "\")
            FileRemoto = Join(TuttiPezzi, "\") : FileLocale = "c:\pregeo\estratti\" & TuttiPezzi(UBound(TuttiPezzi))
            ' The comparison ignores case, so a file that already sits in the target folder is not
            ' copied onto itself.
            If UCase(FileLocale) <> UCase(FileRemoto) Then
                FileCopy(FileRemoto, FileLocale)

            End If

            ' Only the text after the last dot is swapped, turning F1.EMP into F1.PNG so the same
            ' copy is repeated for the image.
            PezziNome = Split(TuttiPezzi(UBound(TuttiPezzi)), ".") : PezziNome(UBound(PezziNome)) = "PNG" : TuttiPezzi(UBound(TuttiPezzi)) = Join(PezziNome, ".")

            FileRemoto = Join(TuttiPezzi, "\") : FileLocale = "c:\pregeo\estratti\" & TuttiPezzi(UBound(TuttiPezzi))
            If UCase(FileLocale) <> UCase(FileRemoto) Then
                FileCopy(FileRemoto, FileLocale)
            End If

            ' PezziNome(0) is the text before the first dot, so a name like A.B.PNG passes just A.
            PezziNome = Split(TuttiPezzi(UBound(TuttiPezzi)), ".")
            Process.Start(Application.StartupPath & "\OK_Estratti.EXE", PezziNome(0))

            Dispose()

        End If

    End Sub

    Public Sub DaDXFaEMP()
        Dim TuttiPezzi As Object, NomeDXF As String, Contenuto As String, AA As Long, CodDxf As String, Extrusion As String, XX As String,
            YY As String, ZETA As String, Scala As String

        ' The path is taken from TextBox1 with its extension forced back to DXF, and the three
        ' lists are rebuilt from scratch.
        NomeDXF = TextBox1.Text : NomeDXF = Path.ChangeExtension(TextBox1.Text, "DXF") : ListBox1.Items.Clear() : ListBox3.Items.Clear() : ListBox6.Items.Clear()

        ' DXF text alternates a group-code line and a value line; because the split is on CRLF
        ' only, an LF-only file gives a single element and the loop never runs.
        Contenuto = My.Computer.FileSystem.ReadAllText(NomeDXF) : TuttiPezzi = Split(Contenuto, vbCrLf)
        ' Stopping at UBound-2 keeps AA+1 inside the array.
        For AA = 0 To UBound(TuttiPezzi) - 2 Step 2
            NomeDXF = Trim(TuttiPezzi(AA)) : Scala = Trim(TuttiPezzi(AA + 1))
            ' Any value containing .PNG is listed, whatever its group code.
            If InStr(UCase(Scala), ".PNG") > 0 Then ListBox6.Items.Add(Scala)
            Select Case NomeDXF
                ' CodDxf and Extrusion persist across pairs, so later codes are attributed to the
                ' most recent entity and layer.
                Case "0" : CodDxf = Scala
                Case "8" : Extrusion = Scala
                    ' Each polyline adds three header rows, which is why fewer than two rows later
                    ' means none was found.
                    If CodDxf = "LWPOLYLINE" Then
                        ListBox1.Items.Add(CodDxf)
                        ListBox1.Items.Add("Layer : " & Extrusion)
                        ListBox1.Items.Add("area 10")
                    End If
                ' Val reads a dot decimal, Format may emit a comma under a comma-decimal culture,
                ' and Replace restores the dot; for example, 1234.5 becomes 1234.500.
                Case "10" : XX = Trim(Replace(Format(Val(Scala), "########0.000"), ",", "."))
                Case "20" : YY = Trim(Replace(Format(Val(Scala), "########0.000"), ",", "."))
                    ' A vertex row is added on the Y code, using the X kept from the preceding
                    ' code 10.
                    If CodDxf = "LWPOLYLINE" Then ListBox1.Items.Add(" X= " & XX & "  Y= " & YY)
                Case "11"
                    ' On layer ESTRATTO, a code-11 value is kept in TempScalaDXF only while ZETA
                    ' still equals zero, so later values are skipped once a nonzero one is stored.
                    If Extrusion = "ESTRATTO" Then
                        If ZETA = 0 Then
                            TempScalaDXF = Val(Scala) : ZETA = Scala
                        End If
                    End If
            End Select
        Next AA

        ' When no polyline is found, Label7 stays visible.
        If ListBox1.Items.Count < 2 Then
            MsgBox("NON sono state trovate Polilinee!" & vbCrLf & "NON è possibile completare l'operazione!")

        Else
            CaricaTutto()
            Label7.Visible = False

        End If

    End Sub

    Private Sub Label6_Click(sender As Object, e As EventArgs) Handles Label6.Click
        Process.Start("https://www.okgeomappa.example")

    End Sub

    Public Sub AzzeraTutto()
        ' NumeroElenco is reset together with every list, so a new conversion starts empty.
        ListaEntita.Items.Clear() : ListaCase.Items.Clear() : ListaLayer.Items.Clear() : ListaElle.Items.Clear() : ListBox1.Items.Clear() : ListBox2.Items.Clear() : ListBox3.Items.Clear()
        ListBox4.Items.Clear() : ListBox6.Items.Clear() : NumeroElenco = 0

    End Sub

    Private Sub CreditsToolStripMenuItem_Click(sender As Object, e As EventArgs)
        VerificaConnessione()
        Process.Start("https://www.okgeomappa.example/JalraTroMappa/credits/credits.htm")

    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        Dim VettoreTrue As String, CaretteriValori As Integer, CarattereVero As String, CoseLL As Integer, ElencoPezzi As Object

        ' Example: the row ab:10_01_x read from its fourth character gives 10_01_x, and ListBox2
        ' receives 10 and 01; the piece after the last underscore is dropped.
        ListBox2.Items.Clear() : VettoreTrue = Mid(ListBox1.Items(ListBox1.SelectedIndex), 4) : ElencoPezzi = Split(VettoreTrue, "_")
        For CaretteriValori = 0 To UBound(ElencoPezzi) - 1
            ListBox2.Items.Add(ElencoPezzi(CaretteriValori))

        Next CaretteriValori

        ' Each '1' in a ListBox2 row is placed at the same position of the ListBox3 row with the
        ' same index; ListBox3 must hold at least as many rows, and other characters leave
        ' ListBox3 as it is.
        For CaretteriValori = 0 To ListBox2.Items.Count - 1
            VettoreTrue = ListBox2.Items(CaretteriValori)
            For CoseLL = 1 To Len(VettoreTrue)
                CarattereVero = Mid(VettoreTrue, CoseLL, 1)
                If CarattereVero = "1" Then Mid(ListBox3.Items(CaretteriValori), CoseLL, 1) = "1"

            Next CoseLL

        Next CaretteriValori

    End Sub

    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click
        ScattaUnaFoto()

    End Sub

    Private Sub CreaCollegamentoAPregeoSulDeskToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim WshShell, oMyShortcut

        ' Create a shortcut object on the desktop
        WshShell = CreateObject("WScript.Shell")
        ' WScript.Shell is used late-bound, and the shortcut's target path is built from
        ' DrivePregeoProg without checking that the file exists.
        oMyShortcut = WshShell.CreateShortcut(My.Computer.FileSystem.SpecialDirectories.Desktop & "\Pregeo.lnk")

        ' Set the shortcut object's Target property
        oMyShortcut.TargetPath = DrivePregeoProg & "\pregeo\exe\Pregeo.exe"

        ' Save the shortcut
        oMyShortcut.Save()

    End Sub

    Private Sub WWWVallatraITToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Process.Start("https://www.okgeomappa.example")

    End Sub

    Private Sub ToolStripButton9_Click(sender As Object, e As EventArgs) Handles ToolStripButton9.Click
        Process.Start("https://www.okgeomappa.example/JalraTroMappa/donazioni/donazionegeomappa.htm")

    End Sub

    Private Sub NelWEBToolStripMenuItem_Click_1(sender As Object, e As EventArgs)
        Process.Start("https://www.okgeomappa.example")

    End Sub

    Private Sub AggiungimiAlDeskToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim WshShell, oMyShortcut

        ' Create a shortcut object on the desktop
        WshShell = CreateObject("WScript.Shell")
        oMyShortcut = WshShell.CreateShortcut(My.Computer.FileSystem.SpecialDirectories.Desktop & "\DXF2WEGIS.lnk")

        ' Set the shortcut object's Target property
        oMyShortcut.TargetPath = Application.ExecutablePath

        ' Save the shortcut
        oMyShortcut.Save()

    End Sub

    Private Sub ToolStripButton4_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        MostraVersione()

    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        Process.Start("https://t.me/JalraTroMappa")

    End Sub

    Private Sub Form1_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        Process.Start("https://www.okgeomappa.example/guida/DXF2WEGIS.pdf")
        ' Cancelling the event keeps the form out of help-cursor mode once the guide has opened.
        e.Cancel = True

    End Sub

    Private Sub Form1_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' TornaAGeomappa runs every time this form raises Closing.
        TornaAGeomappa()

    End Sub

End Class
