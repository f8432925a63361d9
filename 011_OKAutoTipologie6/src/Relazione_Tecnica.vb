' Lets the user write a technical report as free text and shows it reformatted as fixed-width "6|"
' record lines, with optional technician data lines added at the end. The free text lives in
' TextBox2. Every change to it, to the check boxes or from the phrase list goes through
' Omogeneizzarelaz, which rebuilds TextBox1 from scratch. TextBox1 is what gets saved to
' relazione_tecnica.txt in the temp folder, wrapped between the Label1 and Label2 lines. Load and
' ToolStripButton9 read that same file back, dropping the header, footer and technician lines.
' Text can also come from stock phrases, the clipboard, .REL files, PDF libretti or a Notepad
' session, and shared globals such as CartellaJalraTro, ContinuaSiNo and Pregeo.LibrettoSplit tie
' the form to the rest of the program.
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports System.Text

Public Class Relazione_Tecnica
    Private Sub Relazione_Tecnica_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim A As String

        ' colori
        A = GetSetting("JalraTroMappa", "Configura", "Colore", "White")
        ' The background comes from a stored setting, with "White" used when none is saved.
        Me.BackColor = Color.FromName(A)


        ' Only ToolStripButton2 sets this to 1 before closing, so it is still -1 when the form is
        ' closed any other way.
        ContinuaSiNo = -1

        ' Stock phrases. A click appends the chosen one, trimmed of its padding, to the free text
        ' (see ListBox1_Click).
        ListBox1.Items.Clear()
        ListBox1.Items.Add("- Libretto per sole coordinate.                                      ")
        ListBox1.Items.Add("- Libretto senza geometria di rilievo.                               ")
        ListBox1.Items.Add("- Ampliamento inferiore del 50% dell'esistente.                      ")
        ListBox1.Items.Add("- Demolizione parziale di corpo di fabbrica.                          ")
        ListBox1.Items.Add("- Demolizione di un corpo di fabbrica.                                ")
        ListBox1.Items.Add("- Demolizione di tutti i corpi di fabbrica.                           ")
        ListBox1.Items.Add("- Demolizione totale di fabbricato.                                   ")
        ListBox1.Items.Add("- Fusione di Particelle.                                              ")
        ListBox1.Items.Add("- Eliminazione di tratteggi.                                          ")
        ListBox1.Items.Add("- Frazionamento di fabbricato dalla corte.                            ")
        ListBox1.Items.Add("- Scorporo di fabbricato dalla corte.                                 ")
        ListBox1.Items.Add("- Demolizione di portico.                                             ")
        ListBox1.Items.Add("- Demolizione di cantina.                                             ")
        ListBox1.Items.Add("- Nuova costruzione < 20 mq.                                          ")
        ListBox1.Items.Add("- Aggiunta costruzione < 20 mq.                                       ")
        ListBox1.Items.Add("- Aggiunta Portico.                                                   ")
        ListBox1.Items.Add("- Aggiunta Cantina.                                                   ")
        ListBox1.Items.Add("- Aggiunta Tratteggio.                                                ")
        ListBox1.Items.Add("- Gallina che attraversa la strada.                                   ")
        ListBox1.Items.Add("- Aggiunta Linea Punteggiata.                                         ")
        ListBox1.Items.Add("---.")

        Dim RigaI As Long
        Dim Testo1 As String


        ' When no saved report exists, a file holding just the header and footer labels is
        ' created, so the read below always finds the layout it expects.
        If Dir(CartellaJalraTro + "\temp\" + "Relazione_Tecnica.txt") = "" Then
            Testo1 = Label1.Text + vbCrLf + Label2.Text + vbCrLf
            My.Computer.FileSystem.WriteAllText(CartellaJalraTro + "\temp\" + "relazione_tecnica.txt", Testo1, False, System.Text.Encoding.ASCII)
        End If

        Dim Libretto As String
        Libretto = My.Computer.FileSystem.ReadAllText(CartellaJalraTro + "\temp\Relazione_Tecnica.txt")


        Dim LibrettoSplit
        LibrettoSplit = Split(Libretto, vbCrLf)
        Testo1 = ""

        ' The first element is the Label1 header, and the last two are the Label2 footer and the
        ' empty piece after the final CRLF. Example: "H\r\nA\r\nB\r\nF\r\n" splits into five
        ' elements, UBound is 4, and the loop keeps A and B.
        For RigaI = 1 To UBound(LibrettoSplit) - 2
            ' Technician lines are dropped because Omogeneizzarelaz rebuilds them from the check
            ' boxes; keeping them would duplicate them. Blank lines are skipped as well.
            If RigaDelTecnico(LibrettoSplit(RigaI)) Then LibrettoSplit(RigaI) = ""
            If Trim(LibrettoSplit(RigaI)) <> "" Then
                Testo1 = Testo1 & LibrettoSplit(RigaI) & vbCrLf
            End If
        Next RigaI

        TextBox1.Text = Testo1

        ' Assigning TextBox2 fires TextChanged, which already runs Omogeneizzarelaz; the explicit
        ' call repeats it on the same input.
        TextBox2.Text = TextBox1.Text

        Omogeneizzarelaz()

        ' Moves the caret to the end of both boxes and focuses TextBox2, so typing continues after
        ' the loaded text.
        TextBox1.SelectedText = ""
        TextBox1.SelectionStart = Len(TextBox1.Text)
        TextBox1.SelectionLength = 0
        TextBox1.SelectedText = ""
        TextBox2.SelectionStart = Len(TextBox2.Text)
        TextBox2.SelectionLength = 0
        TextBox2.Select()

        Testo1 = ""
        If Dir(CartellaJalraTro + "\risorse\" + "TECNICI.TXT") <> "" Then
            Testo1 = My.Computer.FileSystem.ReadAllText(CartellaJalraTroRISORSE + "\TECNICI.TXT")
            LibrettoSplit = Split(Testo1, vbCrLf)
            ' The last element, after the file's final CRLF, is not read.
            For RigaI = 0 To UBound(LibrettoSplit) - 1
                Dim Split2
                ' Padding with nine pipes makes Split return at least ten fields, so indexes 3, 4,
                ' 6 and 7 exist even for short or empty lines.
                Split2 = Split(LibrettoSplit(RigaI) + "|||||||||", "|")
                ' Only lines whose first field equals Pregeo.LibrettoSplit.Tecnico set the
                ' captions, and a later match overwrites an earlier one. With no match, the
                ' captions stay as designed.
                If Split2(0) = Pregeo.LibrettoSplit.Tecnico Then
                    CheckBox1.Text = Split2(3)
                    CheckBox2.Text = Split2(7)
                    CheckBox3.Text = Split2(6)
                    CheckBox5.Text = Split2(4)
                End If
            Next
        End If

        CheckBox4.Text = Pregeo.LibrettoSplit.EstrattoNome


    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged

    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' Any edit of the free text rebuilds TextBox1, so direct changes made in TextBox1 are lost at
    ''' the next edit here.
    ''' </summary>
    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged

        Omogeneizzarelaz()

    End Sub

    ''' <summary>
    ''' Rebuilds TextBox1 from TextBox2 and the check boxes in stages: strip any earlier framing,
    ''' flatten to one paragraph, split into sentences, wrap each sentence at 69 characters, frame
    ''' every line as a 74-character record, then add the technician lines.
    ''' </summary>
    Public Sub Omogeneizzarelaz()

        Dim I As Integer
        Dim A As String
        Dim PR As Object
        Dim LR As String
        Dim IP As Integer
        Dim AL As String


        A = TextBox2.Text
        ' Removing the markers, the "6|" prefixes and the pipes lets already formatted text
        ' (reloaded, pasted or imported) be formatted again without doubling the framing.
        A = Replace(A, "***** Relazione  Tecnica *****", "")
        A = Replace(A, "*****   Fine   Relazione *****", "")
        A = Replace(A, "6|", "")
        A = Replace(A, "|", "")

        PR = Split(A, vbCrLf)

        ' The loop stops before the last element, so only the earlier lines are trimmed.
        For I = 0 To UBound(PR) - 1
            PR(I) = Trim(PR(I))

        Next

        A = Join(PR, vbCrLf)


        ' Line breaks become spaces, so the only breaks in the output come from sentence ends and
        ' wrapping.
        A = Replace(A, vbCrLf, " ")
        A = Replace(A, " .", ".")
        ' Each accented vowel becomes its plain vowel plus an apostrophe. This keeps these letters
        ' intact in the saves, which use Encoding.ASCII, where non-ASCII characters turn into "?".
        A = Replace(A, "à", "a'")
        A = Replace(A, "ò", "o'")
        A = Replace(A, "ù", "u'")
        A = Replace(A, "ì", "i'")
        A = Replace(A, "è", "e'")
        A = Replace(A, "é", "e'")
        A = Replace(A, "À", "A'")
        A = Replace(A, "Ò", "O'")
        A = Replace(A, "Ù", "U'")
        A = Replace(A, "Ì", "I'")
        A = Replace(A, "È", "E'")
        A = Replace(A, "É", "E'")

        ' Each period starts a new sentence line. Example: "Ampliamento. Fusione." splits into
        ' "Ampliamento", " Fusione" and "", and the loop handles the first two; the piece after
        ' the last period is left unchanged.
        PR = Split(A, ".")

        For I = 0 To UBound(PR) - 1

            PR(I) = Trim(PR(I)) + "."

            LR = ""
            AL = ""
            Dim P As Object
            P = Split(PR(I), " ")
            For IP = 0 To UBound(P)
                ' Wraps greedily on spaces. A word is moved to a new line once the current line
                ' plus that word would exceed 69 characters. A single word longer than 69 still
                ' gets its own line and is later cut to 69.
                If Len(LR + P(IP)) <= 69 Then
                    LR = LR + P(IP) + " "
                Else
                    AL = AL + LR + vbCrLf
                    LR = P(IP) + " "
                End If


            Next
            ' AL holds the finished lines and LR the line in progress, and each sentence ends with
            ' a CRLF.
            PR(I) = AL + LR + vbCrLf

        Next

        A = Join(PR, vbCrLf)
        ' Each sentence already ends in a CRLF and Join adds another, so doubles appear. Two
        ' passes of the non-overlapping Replace turn a run of four into two and then one, and a
        ' run of three into two and then one.
        A = Replace(A, vbCrLf + vbCrLf, vbCrLf)
        A = Replace(A, vbCrLf + vbCrLf, vbCrLf)

        PR = Split(A, vbCrLf)
        For I = 0 To UBound(PR)
            ' The 70 spaces of padding make Mid return exactly 69 characters and cut anything
            ' longer. 3 + 69 + 2 gives the 74-character record that ToolStripButton1 filters for.
            If Trim(PR(I)) <> "" Then PR(I) = "6| " + Mid(PR(I) + StrDup(70, " "), 1, 69) + " |"
        Next

        A = Join(PR, vbCrLf)
        A = Trim(A)


        ' The "Dati Tecnico" heading is added once if any box is checked. Each following line uses
        ' the same framing and ends with a CRLF.
        If CheckBox1.Checked Or CheckBox2.Checked Or CheckBox3.Checked Or CheckBox5.Checked Or CheckBox4.Checked Then A = A + "6| " + Mid("- Dati Tecnico" + StrDup(70, " "), 1, 69) + " |" + vbCrLf


        ' The check box caption, filled in Load from TECNICI.TXT, is the value; a value too long
        ' for the 69 columns is cut.
        If CheckBox1.Checked Then A = A + "6| " + Mid("- Codice Fiscale Tecnico = " + CheckBox1.Text + StrDup(70, " "), 1, 69) + " |" + vbCrLf
        If CheckBox5.Checked Then A = A + "6| " + Mid("- Numero Iscrizione = " + CheckBox5.Text + StrDup(70, " "), 1, 69) + " |" + vbCrLf


        If CheckBox2.Checked Then A = A + "6| " + Mid("- Telefono = " + CheckBox2.Text + StrDup(70, " "), 1, 69) + " |" + vbCrLf
        If CheckBox3.Checked Then A = A + "6| " + Mid("- E-Mail = " + CheckBox3.Text + StrDup(70, " "), 1, 69) + " |" + vbCrLf

        If CheckBox4.Checked Then A = A + "6| " + Mid("- Nome Estratto = " + CheckBox4.Text + StrDup(70, " "), 1, 69) + " |" + vbCrLf

        TextBox1.Text = Trim(A)


    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub ListBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.Click
        Dim A As String
        ' SelectedIndex is -1 when the click does not land on an item.
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        A = ListBox1.Items(ListBox1.SelectedIndex)
        A = Trim(A)
        ' Setting the text already triggers the rebuild through TextChanged.
        TextBox2.Text = TextBox2.Text + A + vbCrLf
        Omogeneizzarelaz()

    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Opens the free text in Notepad. Framing is stripped and runs of spaces are collapsed to
    ''' single spaces before writing the temp file.
    ''' </summary>
    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        Dim A As String
        Dim Testo1 As String
        Dim Editor As String
        Dim Scriptp As Process

        A = TextBox2.Text
        A = Replace(A, "6| ", "")
        A = Replace(A, "|", "")
        A = Trim(A)
        While InStr(A, "  ") > 0
            A = Replace(A, "  ", " ")
        End While

        My.Computer.FileSystem.WriteAllText(CartellaJalraTro + "\temp\" + "Relazione_Tecnica_Notepad.txt", A, False, System.Text.Encoding.ASCII)
        Editor = Environment.GetFolderPath(Environment.SpecialFolder.System)

        Scriptp = Process.Start(Editor + "\NOTEPAD.EXE", CartellaJalraTro + "\temp\" + "Relazione_Tecnica_Notepad.txt")
        ' This blocks the form until Notepad closes; then whatever Notepad left in the file
        ' replaces TextBox2.
        Scriptp.WaitForExit()
        Scriptp.Dispose()

        Testo1 = My.Computer.FileSystem.ReadAllText(CartellaJalraTro + "\temp\" + "Relazione_Tecnica_Notepad.txt")
        TextBox2.Text = Testo1
        Omogeneizzarelaz()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' Mostra il dialogo per aprire il file
        Dim openFileDialog As New OpenFileDialog()
        openFileDialog.Title = "Seleziona Libretto/Modulistica PDF"
        openFileDialog.InitialDirectory = DrivePregeoProg + "\pregeo\tmp\" ' Cartella iniziale
        openFileDialog.Filter = "PDF Libretto/modulistica (*.PDF)|*.PDF|All files (*.*)|*.*"
        openFileDialog.FilterIndex = 1
        openFileDialog.RestoreDirectory = False
        Dim selectedFilePath As String

        If openFileDialog.ShowDialog() = DialogResult.OK Then
            selectedFilePath = openFileDialog.FileName

            ' The PDF is read as text into PDF_Modulistica, and after EsplodiPDFPubblicoPregeo
            ' runs, the lines are taken from PDF_TempLibretto.
            PDF_Modulistica = My.Computer.FileSystem.ReadAllText(selectedFilePath)
            EsplodiPDFPubblicoPregeo()

            Dim I As Integer
            Dim AllRigaTemp = Split(PDF_TempLibretto, vbCrLf)
            Dim Rigainserita As String
            Rigainserita = ""

            ' The last element, after the final CRLF, is skipped.
            For I = 0 To UBound(AllRigaTemp) - 1
                ' Only lines with this form's own record shape (74 characters starting with "6|")
                ' are kept.
                If Len(AllRigaTemp(I)) = 74 And Mid(AllRigaTemp(I), 1, 2) = "6|" Then
                    Rigainserita = Rigainserita + AllRigaTemp(I) + vbCrLf
                End If

            Next

            Rigainserita = Replace(Rigainserita, "***** Relazione  Tecnica *****", "")
            Rigainserita = Replace(Rigainserita, "*****   Fine   Relazione *****", "")
            Rigainserita = Replace(Rigainserita, "6|", "")
            Rigainserita = Replace(Rigainserita, "|", "")
            ' Collapses the padding spaces left once the framing is gone.
            While (InStr(Rigainserita, "  ") <> 0)
                Rigainserita = Replace(Rigainserita, "  ", " ")
            End While

            ' Appended on a new line; TextChanged reformats, and the explicit call repeats it.
            TextBox2.Text = TextBox2.Text + vbCrLf + Rigainserita + vbCrLf
            Omogeneizzarelaz()

        End If


    End Sub

    ''' <summary>
    ''' A click on the formatted text edits TextBox1 directly in Notepad. The result is not rebuilt,
    ''' so it stays until TextBox2 or a check box changes.
    ''' </summary>
    Private Sub TextBox1_Click(sender As Object, e As EventArgs) Handles TextBox1.Click
        Dim A As String
        Dim Testo1 As String
        Dim Editor As String
        Dim Scriptp As Process

        A = TextBox1.Text

        My.Computer.FileSystem.WriteAllText(CartellaJalraTro + "\temp\" + "Relazione_Tecnica_Notepad.txt", A, False, System.Text.Encoding.ASCII)
        Editor = Environment.GetFolderPath(Environment.SpecialFolder.System)

        Scriptp = Process.Start(Editor + "\NOTEPAD.EXE", CartellaJalraTro + "\temp\" + "Relazione_Tecnica_Notepad.txt")
        Scriptp.WaitForExit()
        Scriptp.Dispose()

        Testo1 = My.Computer.FileSystem.ReadAllText(CartellaJalraTro + "\temp\" + "Relazione_Tecnica_Notepad.txt")
        TextBox1.Text = Testo1

    End Sub
    Private Sub Button28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ' While Logato is 10, this button does nothing.
        If Logato = 10 Then Exit Sub

        ContinuaSiNo = 1
        Dim Testo1 As String

        ' The body gets a closing CRLF only when it lacks one, giving header, body, footer and a
        ' final CRLF: the layout Load and ToolStripButton9 expect.
        Testo1 = Label1.Text + vbCrLf + TextBox1.Text + If(TextBox1.Text = "" Or TextBox1.Text.EndsWith(vbCrLf), "", vbCrLf) + Label2.Text + vbCrLf

        My.Computer.FileSystem.WriteAllText(CartellaJalraTro + "\temp\" + "relazione_tecnica.txt", Testo1, False, System.Text.Encoding.ASCII)

        ' Disposing closes the form right after the save.
        Me.Dispose()
        Return


    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        ' Clearing fires TextChanged, leaving only the checked technician lines in TextBox1.
        TextBox2.Text = ""
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click

        ' Mostra il dialogo per aprire il file
        Dim openFileDialog As New OpenFileDialog()
        openFileDialog.Title = "Seleziona la Relazione Tecnica"
        openFileDialog.InitialDirectory = DrivePregeoProg + "\pregeo\arch\" ' Cartella iniziale
        openFileDialog.Filter = "REL Relazione Tecnica (*.REL)|*.REL|All files (*.*)|*.*"
        openFileDialog.FilterIndex = 1
        openFileDialog.RestoreDirectory = False
        Dim selectedFilePath As String

        If openFileDialog.ShowDialog() = DialogResult.OK Then
            selectedFilePath = openFileDialog.FileName
            ' Qui importi il file selezionato nel programma
            Dim Testo1 As String
            Testo1 = My.Computer.FileSystem.ReadAllText(selectedFilePath)
            ' The file is appended on a new line after the current text.
            TextBox2.Text = TextBox2.Text + vbCrLf + Testo1
            Omogeneizzarelaz()

        End If

    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        If Not Clipboard.ContainsText() Then
            Return
        End If
        ' No explicit rebuild is needed; TextChanged does it.
        TextBox2.Text = TextBox2.Text + vbCrLf + Clipboard.GetText()

    End Sub

    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click
        Dim Testo1 As String
        ' Same save as ToolStripButton2, but without the Logato check, ContinuaSiNo or closing.
        Testo1 = Label1.Text + vbCrLf + TextBox1.Text + If(TextBox1.Text = "" Or TextBox1.Text.EndsWith(vbCrLf), "", vbCrLf) + Label2.Text + vbCrLf
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro + "\temp\" + "relazione_tecnica.txt", Testo1, False, System.Text.Encoding.ASCII)

    End Sub

    ''' <summary>A technician line, which Omogeneizzarelaz rebuilds from the check boxes.</summary>
    Private Function RigaDelTecnico(Riga As String) As Boolean
        ' InStr matches anywhere in the line, so any line containing one of these texts, including
        ' free text, is dropped on reload.
        For Each Voce In {"Dati Tecnico", "Codice Fiscale Tecnico =", "Telefono =", "E-Mail =", "Nome Estratto =", "Numero Iscrizione ="}
            If InStr(Riga, Voce) > 0 Then Return True
        Next
        Return False
    End Function

    Private Sub ToolStripButton9_Click(sender As Object, e As EventArgs) Handles ToolStripButton9.Click
        Dim RigaI As Long
        Dim Libretto As String

        Dim LibrettoSplit
        Libretto = My.Computer.FileSystem.ReadAllText(CartellaJalraTro + "\temp\Relazione_Tecnica.txt")
        LibrettoSplit = Split(Libretto, vbCrLf)
        Dim Testo1 As String
        Testo1 = ""

        ' As in Load, technician lines are dropped here because Omogeneizzarelaz rebuilds them from
        ' the check boxes.
        For RigaI = 1 To UBound(LibrettoSplit) - 2
            If RigaDelTecnico(LibrettoSplit(RigaI)) Then LibrettoSplit(RigaI) = ""
            Testo1 = Testo1 & LibrettoSplit(RigaI) & vbCrLf
        Next RigaI

        TextBox1.Text = Testo1

        TextBox2.Text = TextBox1.Text

        Omogeneizzarelaz()

        TextBox1.SelectedText = ""
        TextBox1.SelectionStart = Len(TextBox1.Text)
        TextBox1.SelectionLength = 0
        TextBox1.SelectedText = ""
        TextBox2.SelectionStart = Len(TextBox2.Text)
        TextBox2.SelectionLength = 0
        TextBox2.Select()

    End Sub

    Private Sub ToolStripButton10_Click(sender As Object, e As EventArgs) Handles ToolStripButton10.Click
        Dim Testo1 As String
        ' Copies header, body and footer to the clipboard without writing the file.
        Testo1 = Label1.Text + vbCrLf + TextBox1.Text + Label2.Text + vbCrLf
        Clipboard.SetText(Testo1)

    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        ScattaUnaFoto()

    End Sub

    Private Sub ToolStripButton11_Click(sender As Object, e As EventArgs) Handles ToolStripButton11.Click
        ' Closes without saving, so ContinuaSiNo keeps the -1 set in Load.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Each check box toggle rebuilds TextBox1 so the technician lines follow the boxes.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        Omogeneizzarelaz()
    End Sub

    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        Omogeneizzarelaz()

    End Sub

    Private Sub CheckBox3_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox3.CheckedChanged
        Omogeneizzarelaz()

    End Sub

    Private Sub CheckBox4_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox4.CheckedChanged
        Omogeneizzarelaz()

    End Sub

    Private Sub ListBox1_DisplayMemberChanged(sender As Object, e As EventArgs) Handles ListBox1.DisplayMemberChanged

    End Sub

    Private Sub CheckBox5_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox5.CheckedChanged
        Omogeneizzarelaz()

    End Sub

End Class
