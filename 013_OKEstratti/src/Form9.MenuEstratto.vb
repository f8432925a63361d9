' Menu handlers for a form that lists extract files, kept as paired .EMP text and .PNG image files
' in the folder named by Label1.Text. Most handlers read the name selected in ListBox1, swap its
' extension to reach the matching EMP or PNG, then edit, copy or hand that file to an outside
' program. The EMP handlers treat the text as CRLF-separated lines whose first line holds
' "|"-separated header fields. After creating files, the handlers call AggiornaListon to refresh
' the list and then reselect an entry by its name.
Imports System.Math
Imports System.Drawing.Printing
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.FileIO
Imports System.IO

Partial Public Class Form9
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Does nothing while ListBox2 is hidden. Opens the selected extract's EMP file in Notepad and
    ''' blocks the form until Notepad closes, so the user can't act on the list during the edit.
    ''' </summary>
    Private Sub ModificaEMPToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ModificaEMPToolStripMenuItem.Click
        If ListBox2.Visible = False Then Exit Sub
        If ListBox1.SelectedIndex < 0 Then MsgBox("Seleziona un Estratto!") : Exit Sub
        Dim LineaScelta As String
        LineaScelta = ListBox1.Items(ListBox1.SelectedIndex)
        Dim StrFields
        Dim filename As String
        StrFields = Split(LineaScelta, ".")
        filename = Label1.Text & "\" & System.IO.Path.ChangeExtension(LineaScelta, "EMP")

        Dim path As String = Environment.GetFolderPath(Environment.SpecialFolder.System)

        Dim p As Process
        p = Process.Start("notepad", filename)
        p.WaitForExit()

    End Sub

    ''' <summary>
    ''' Finds the PNG by replacing the text after the last dot of the selected name, so a name like
    ''' "X.Y.EMP" becomes "X.Y.PNG".
    ''' </summary>
    Private Sub ImmaginePNGToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImmaginePNGToolStripMenuItem.Click
        Dim Ril As Integer = ListBox1.SelectedIndex
        If Ril < 0 Then MsgBox("Seleziona un Estratto!") : Exit Sub

        Dim LineaScelta As String
        LineaScelta = ListBox1.Items(ListBox1.SelectedIndex)
        Dim StrFields
        StrFields = Split(LineaScelta, ".")
        StrFields(UBound(StrFields)) = "PNG"
        Dim filename As String
        filename = Label1.Text & "\" & Join(StrFields, ".")
        ' The image is decoded from an in-memory copy of the bytes, so no open handle is kept on
        ' the PNG file once ReadAllBytes returns.
        Dim MyImage As System.Drawing.Image
        MyImage = System.Drawing.Image.FromStream(New MemoryStream(File.ReadAllBytes(filename)))
        ' The image is put on the clipboard before OK_SalvaIstantanea.EXE is started, and the form
        ' waits for that program to exit.
        Clipboard.SetImage(MyImage)
        Dim p As Process
        p = Process.Start(Application.StartupPath & "\OK_SalvaIstantanea.EXE")
        p.WaitForExit()

    End Sub

    ''' <summary>
    ''' Rewrites the selected EMP file as a reduced copy, and asks first. The text's path is also
    ''' stored in the FileRemoto field.
    ''' </summary>
    Private Sub RendiAutoallestitoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RendiAutoallestitoToolStripMenuItem.Click
        Dim Ril As Integer = ListBox1.SelectedIndex
        If Ril < 0 Then MsgBox("Seleziona un Estratto!") : Exit Sub
        Dim NomPregeo As String = ""
        FileRemoto = Label1.Text & "\" & Path.ChangeExtension(ListBox1.Items(Ril), "EMP")
        Dim TestoFileLetto As String
        TestoFileLetto = My.Computer.FileSystem.ReadAllText(FileRemoto)
        Dim Riga
        Riga = Split(TestoFileLetto, vbCrLf)
        ' The rebuilt text always starts with this fixed header line, whatever the file's own
        ' first line was.
        Dim Trovato As String = "0|AUTOALLESTITO|0|0|0|0|0|0|0|0|" & vbCrLf
        ' Stopping at UBound - 1 skips the last element of the split, which is empty when the file
        ' ends with CRLF.
        For Ril = 0 To UBound(Riga) - 1
            ' Val reads only the leading number, so "7|..." gives 7 and is kept, while "70|..."
            ' gives 70 and is dropped.
            If Val(Riga(Ril)) = 7 Or InStr(Riga(Ril), "6|INQUADRAMENTO|") > 0 Or Val(Riga(Ril)) = 8 Then
                Trovato &= Riga(Ril) & vbCrLf
            End If
        Next
        ' The whole reduced text is shown for review. The file is overwritten in ASCII only on
        ' Yes, and on No it stays unchanged.
        Dim A = MsgBox("Rendere l'estratto Autoallestito ? : " & vbCrLf & vbCrLf & Trovato, vbYesNo)
        If A = vbYes Then
            My.Computer.FileSystem.WriteAllText(FileRemoto, Trovato, False, System.Text.Encoding.ASCII)
        End If
    End Sub

    ''' <summary>
    ''' Makes a renumbered copy of the selected extract, with the same naming as DuplicaEstratto,
    ''' then cuts the copy's EMP down to its header and last line. The original files are left
    ''' untouched.
    ''' </summary>
    Private Sub EliminaGeometriaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EliminaGeometriaToolStripMenuItem.Click
        Dim Ril As Integer = ListBox1.SelectedIndex
        If Ril < 0 Then MsgBox("Seleziona un Estratto!") : Exit Sub
        Dim Riga2
        Dim NomePregeo As String = ListBox1.SelectedIndex
        Dim Riga
        Dim StrFields
        Dim LineaScelta As String
        LineaScelta = ListBox1.Items(ListBox1.SelectedIndex)
        StrFields = Split(LineaScelta, ".")
        StrFields(UBound(StrFields)) = "EMP"
        Dim Newfile As String = Join(StrFields, ".")
        Dim TestoFileLetto As String
        TestoFileLetto = My.Computer.FileSystem.ReadAllText(Label1.Text & "\" & Newfile)
        Dim Testo2 As String
        Dim TestoFile As String
        Riga = Split(TestoFileLetto, vbCrLf)
        Dim StrFields2
        StrFields2 = Split(Riga(0), "|")
        StrFields = Split(StrFields2(2), "/")
        ' Keeps the first two characters and adds one to the number after them, padded to seven
        ' digits: "XY0000041" becomes "XY0000042".
        StrFields(0) = Mid(StrFields(0), 1, 2) & Format(Val(Mid(StrFields(0), 3)) + 1, "0000000")
        StrFields2(2) = Join(StrFields, "/")
        Riga(0) = Join(StrFields2, "|")
        Testo2 = Join(Riga, vbCrLf)
        Riga2 = Split(StrFields2(2), "/")
        ' Reorders header field 1 by character position, 5 to 8, then 3 to 4, then 1 to 2, so
        ' "ABCDEFGH" becomes "EFGHCDAB".
        Dim DataEstratto As String = Mid(StrFields2(1), 5, 4) & Mid(StrFields2(1), 3, 2) & Mid(StrFields2(1), 1, 2)
        ' Appending "0" and cutting to five characters pads a four-character field 3 to five
        ' ("A123" becomes "A1230") and truncates longer ones. The last part is the incremented
        ' counter without its two leading characters.
        Dim NomeFile As String = StrFields2(6) & "_" & Mid(StrFields2(3) & "0", 1, 5) & "_" & StrFields2(4) & "_" & DataEstratto & "_" & Mid(StrFields(0), 3)
        ' Stops before any write if an EMP with the new name already exists, so an existing
        ' extract is never overwritten.
        If Dir(Label1.Text & "\" & NomeFile & ".EMP") <> "" Then MsgBox("L'Estratto " & NomeFile & vbCrLf & "è esistente!" & vbCrLf & "Impossibile continuare!") : Exit Sub
        My.Computer.FileSystem.WriteAllText(Label1.Text & "\" & NomeFile & ".EMP", Testo2, False, System.Text.Encoding.ASCII)
        Newfile = UCase(Newfile)
        Newfile = Replace(Newfile, ".EMP", ".PNG")
        ' The PNG copied is the original extract's, found by uppercasing its EMP name and swapping
        ' the extension.
        FileCopy(Label1.Text & "\" & Newfile, Label1.Text & "\" & NomeFile & ".PNG")
        AggiornaListon()
        ' The new copy is selected by its name, and its file is the one the next steps strip.
        ListBox1.SelectedIndex = ListBox1.FindString(NomeFile & ".")
        Newfile = NomeFile & ".EMP"
        Riga = Split(Newfile, ".")
        Riga(UBound(Riga)) = "EMP"
        Newfile = Join(Riga, ".")
        TestoFileLetto = My.Computer.FileSystem.ReadAllText(Label1.Text & "\" & Newfile)
        Riga = Split(TestoFileLetto, vbCrLf)
        Testo2 = Riga(0) & vbCrLf & Riga(UBound(Riga) - 1) & vbCrLf
        My.Computer.FileSystem.WriteAllText(Label1.Text & "\" & Newfile, Testo2, False, System.Text.Encoding.ASCII)
        AggiornaListon()
    End Sub

    Private Sub AttivaPregeoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AttivaPregeoToolStripMenuItem.Click
        LancioPregeo()
    End Sub

    ''' <summary>
    ''' Takes the text after the first ":" in Label13, trims it, and stores its first two characters
    ''' as the province code. The steps run in order: set the value, call SalvaProvinciaCompetenza,
    ''' then Application.Restart closes and relaunches the application. An empty value changes
    ''' nothing.
    ''' </summary>
    Private Sub AssociaProvinciaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AssociaProvinciaToolStripMenuItem.Click
        Dim A = MsgBox("Vuoi associare la Provincia di : " & vbCrLf & vbCrLf & Label13.Text & vbCrLf & vbCrLf & "in Pregeo?", vbYesNo)
        If A = vbYes Then
            Dim nnstrfields
            nnstrfields = Split(Label13.Text, ":")
            nnstrfields(1) = Trim(nnstrfields(1))
            If nnstrfields(1) <> "" Then
                Pregeo.LibrettoSplit.PregeoSiglaProvDiComp = Mid(nnstrfields(1), 1, 2)
                SalvaProvinciaCompetenza()
                Application.Restart()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same renumbering and naming as EliminaGeometria, but the new EMP keeps the full original
    ''' text except for the incremented counter in header field 2.
    ''' </summary>
    Private Sub DuplicaEstrattoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DuplicaEstrattoToolStripMenuItem.Click
        Dim Riga2
        Dim Ril As Integer = ListBox1.SelectedIndex
        If Ril < 0 Then MsgBox("Seleziona un Estratto!") : Exit Sub
        Dim NomePregeo As String = ListBox1.SelectedIndex
        Dim Riga
        Dim StrFields
        Dim StrFields2
        Dim LineaScelta As String
        LineaScelta = ListBox1.Items(ListBox1.SelectedIndex)
        StrFields = Split(LineaScelta, ".")
        StrFields(UBound(StrFields)) = "EMP"
        Dim Newfile As String = Join(StrFields, ".")
        Dim TestoFileLetto As String
        TestoFileLetto = My.Computer.FileSystem.ReadAllText(Label1.Text & "\" & Newfile)
        Dim Testo2 As String
        Dim TestoFile As String
        Riga = Split(TestoFileLetto, vbCrLf)
        StrFields = Split(Riga(0), "|")
        StrFields2 = Split(StrFields(2), "/")
        StrFields2(0) = Mid(StrFields2(0), 1, 2) & Format(Val(Mid(StrFields2(0), 3)) + 1, "0000000")
        StrFields(2) = Join(StrFields2, "/")
        Riga(0) = Join(StrFields, "|")
        Testo2 = Join(Riga, vbCrLf)
        Riga2 = Split(StrFields(2), "/")
        Dim DataEstratto As String = Mid(StrFields(1), 5, 4) & Mid(StrFields(1), 3, 2) & Mid(StrFields(1), 1, 2)
        Dim NomeFile As String = StrFields(6) & "_" & Mid(StrFields(3) & "0", 1, 5) & "_" & StrFields(4) & "_" & DataEstratto & "_" & Mid(StrFields2(0), 3)
        ' An existing target name aborts with a message before anything is written.
        If Dir(Label1.Text & "\" & NomeFile & ".EMP") <> "" Then MsgBox("L'Estratto " & NomeFile & vbCrLf & "è esistente!" & vbCrLf & "Impossibile continuare!") : Exit Sub
        My.Computer.FileSystem.WriteAllText(Label1.Text & "\" & NomeFile & ".EMP", Testo2, False, System.Text.Encoding.ASCII)
        Newfile = UCase(Newfile)
        Newfile = Replace(Newfile, ".EMP", ".PNG")
        FileCopy(Label1.Text & "\" & Newfile, Label1.Text & "\" & NomeFile & ".PNG")
        AggiornaListon()
        ' Selects the new copy by the prefix "NomeFile." so the user lands on it after the list
        ' refresh.
        ListBox1.SelectedIndex = ListBox1.FindString(NomeFile & ".")
    End Sub

    Private Sub PregeoEstrattiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PregeoEstrattiToolStripMenuItem.Click
        ' Points Label1.Text, the folder every other handler reads from, at the Estratti folder
        ' under DrivePregeoProg, uppercased, and reloads the list.
        Label1.Text = UCase(DrivePregeoProg & "\pregeo\Estratti")
        AggiornaListon()
    End Sub

    Private Sub NuovaCartellaEstrattiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NuovaCartellaEstrattiToolStripMenuItem.Click
        ' Form6 is shown modally, so this form waits until it closes.
        Form6.ShowDialog()
    End Sub

    Private Sub StoricoCartellaEstrattiToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

End Class
