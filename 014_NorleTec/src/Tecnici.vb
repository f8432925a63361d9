' Keeps a list of technicians in TECNICI.TXT, one pipe-separated record per line, and shows it in
' ListBox2. Records are added from text copied out of a PDF, from the current LibrettoSplit, or
' from the output of iopre2.exe, and can be edited by hand in Notepad. Each of these paths ends by
' calling RicaricaTecnici, which reloads the list, upper-cases it, drops adjacent duplicates and
' writes the cleaned list back through SalvaElenco. ToolStripButton7 copies the selected record
' into LibrettoSplit and pregeo.ini, and ModificaTecnico edits two of its fields through Form1.
Imports System.IO

Public Class Tecnici

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        ScattaUnaFoto()
    End Sub

    Private Sub Tecnici_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Callers that open Tecnici to choose a technician read -1 as cancelled until one is set.
        ContinuaSiNo = -1
        RicaricaTecnici()
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub
    Public Sub RicaricaTecnici()
        Dim TESTOMERBAN As String
        Dim Elenco
        Dim Sorgnt As Long

        ListBox2.Items.Clear()
        ' The window title shows the full path of the file being loaded.
        Me.Text = CartellaJalraTroRISORSE & "\TECNICI.TXT"
        ' When the file is missing, Split yields a single empty piece, which the loop below skips,
        ' so the list stays empty and SalvaElenco then writes an empty file.
        If Dir(CartellaJalraTroRISORSE & "\TECNICI.TXT") <> "" Then TESTOMERBAN = My.Computer.FileSystem.ReadAllText(CartellaJalraTroRISORSE & "\TECNICI.TXT")
        ' Upper-casing makes the duplicate check below ignore case, and SalvaElenco saves the file
        ' in upper case.
        TESTOMERBAN = UCase(TESTOMERBAN)
        Elenco = Split(TESTOMERBAN, vbCrLf)
        ' The piece after the final vbCrLf is skipped when empty, as it is after SalvaElenco, which
        ' ends every line with vbCrLf.
        For Sorgnt = 0 To UBound(Elenco)
            If Sorgnt < UBound(Elenco) Or Elenco(Sorgnt) <> "" Then ListBox2.Items.Add(Elenco(Sorgnt))
        Next
        ' Only neighbouring duplicates are removed: A, A, B, A becomes A, B, A. The loop walks
        ' backwards so that RemoveAt never shifts an index that has not been checked yet.
        For Sorgnt = ListBox2.Items.Count - 1 To 1 Step -1
            If ListBox2.Items(Sorgnt) = ListBox2.Items(Sorgnt - 1) Then
                ListBox2.Items.RemoveAt(Sorgnt)
            End If
        Next
        ' Writing the list back saves the upper-casing and the removed duplicates, and leaves
        ' exactly one vbCrLf after each line.
        SalvaElenco()
        ' A lone technician is preselected so that it can be used without a click.
        If ListBox2.Items.Count = 1 Then ListBox2.SelectedIndex = 0
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' The form waits for Notepad to exit and then reloads, so hand edits show up at once.
        Dim AVV As Process = Process.Start("NOTEPAD.EXE", CartellaJalraTroRISORSE & "\TECNICI.TXT")
        AVV.WaitForExit()
        RicaricaTecnici()
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Dim FileText As String
        Dim Elenco
        Dim Sorgnt As Long
        Dim TECNICOcognomeNOME As String
        Dim TecnicoProvincia As String
        Dim TecnicoQualifica As String
        Dim TecnicoNumeroIscrizione As String
        Dim TecnicoCodiceFiscale As String
        Dim TecnicoSiglaProvincia As String
        Dim TESTOMERBAN
        Dim AVV As Process

        Dim ApriFile As New OpenFileDialog
        With ApriFile
            .Filter = "Modulistica PDF (*.PDF)|*.PDF"
            .FilterIndex = 1
            .RestoreDirectory = False
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                FileText = .FileName
                AVV = Process.Start(FileText)
                ' Waits until the PDF viewer closes, when a new one is started, so the technician
                ' text copied there is on the clipboard when read below.
                If AVV IsNot Nothing Then AVV.WaitForExit()
                ' Shows the copied text so the user can check it before it is parsed.
                MsgBox(Clipboard.GetText)
            Else
                Exit Sub
            End If
        End With
        If Clipboard.ContainsText Then
            If Dir(CartellaJalraTro & "\RISORSE\TECNICI.TXT") <> "" Then
                TESTOMERBAN = My.Computer.FileSystem.ReadAllText(CartellaJalraTro & "\RISORSE\TECNICI.TXT")
            End If
            FileText = Clipboard.GetText
            ' Copied text without the "Tecnico:" label is rejected and nothing is written.
            If InStr(FileText, "Tecnico:") = 0 Then
                MsgBox("Copia non corretta!" & vbCrLf & vbCrLf & "Riprovare a selezionare il Tecnico dalla Modulistica!")
                Exit Sub
            Else
                Elenco = Split(FileText, vbCrLf)
                For Sorgnt = 0 To UBound(Elenco)
                    ' Each Mid start is one past the label length, so the label must open the
                    ' line: "Tecnico:" has 8 characters, so Mid starts at 9, and "N. iscrizione:"
                    ' has 14, so Mid starts at 15. If a label appears on more than one line, the
                    ' last one wins.
                    If InStr(Elenco(Sorgnt), "Tecnico:") > 0 Then TECNICOcognomeNOME = Trim(Mid(Elenco(Sorgnt), 9))
                    If InStr(Elenco(Sorgnt), "Provincia:") > 0 Then TecnicoProvincia = Trim(Mid(Elenco(Sorgnt), 11))
                    If InStr(Elenco(Sorgnt), "Qualifica:") > 0 Then TecnicoQualifica = Trim(Mid(Elenco(Sorgnt), 11))
                    If InStr(Elenco(Sorgnt), "N. iscrizione:") > 0 Then TecnicoNumeroIscrizione = Trim(Mid(Elenco(Sorgnt), 15))
                    If InStr(Elenco(Sorgnt), "Cod. Fisc.:") > 0 Then TecnicoCodiceFiscale = Trim(Mid(Elenco(Sorgnt), 12))
                Next

                DaProvinciaASiglaProvincia(TecnicoProvincia, TecnicoSiglaProvincia)
                ' The field order (name, qualification, province, fiscal code, registration
                ' number, abbreviation) matches the indexes that ToolStripButton7 and
                ' ModificaTecnico read.
                FileText = TECNICOcognomeNOME & "|" & TecnicoQualifica & "|" & TecnicoProvincia & "|" & TecnicoCodiceFiscale & "|" & TecnicoNumeroIscrizione & "|" & TecnicoSiglaProvincia & "|"
                ' RicaricaTecnici always leaves the file ending in vbCrLf, so the new record
                ' starts on its own line.
                TESTOMERBAN = TESTOMERBAN & FileText & vbCrLf
                My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\RISORSE\TECNICI.TXT", TESTOMERBAN, False, System.Text.Encoding.ASCII)
                RicaricaTecnici()
            End If
        End If
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        ArchiviaTecnico()
    End Sub
    ''' <summary>
    ''' Overwrites TECNICI.TXT with the list contents, one line each.
    ''' </summary>
    Public Sub SalvaElenco()
        Dim Sorgnt As Long
        Dim TESTOMERBAN As String
        For Sorgnt = 0 To ListBox2.Items.Count - 1
            TESTOMERBAN = TESTOMERBAN & ListBox2.Items(Sorgnt) & vbCrLf
        Next
        My.Computer.FileSystem.WriteAllText(CartellaJalraTroRISORSE & "\TECNICI.TXT", TESTOMERBAN, False, System.Text.Encoding.ASCII)
    End Sub
    Public Sub ArchiviaTecnico()
        Dim LibrettoTecnicoInLinea As String = ""
        Dim Viquin = ""
        CaricaRisorsePregeo()
        Dim Spl = LibrettoSplit
        ' Surname and name are joined by a space, and ToolStripButton7 splits them again at the
        ' first space. The email and phone go in the seventh and eighth fields, which nothing in
        ' this form reads.
        LibrettoTecnicoInLinea = Spl.TecnicoCognome & " " & Spl.TecnicoNome & "|" & Spl.TecnicoQualifica & "|" & Spl.TecnicoProvincia & "|" & Spl.TecnicoCodiceFiscale & "|" & Spl.TecnicoNumeroIscrizione & "|" & Spl.TecnicoSiglaProvincia & "|" & Spl.TecnicoEmail & "|" & Spl.TecnicoTelefono & "|"
        MsgBox(LibrettoTecnicoInLinea)

        If Dir(CartellaJalraTroRISORSE & "\TECNICI.TXT") <> "" Then
            ArchivioTecnici = My.Computer.FileSystem.ReadAllText(CartellaJalraTroRISORSE & "\TECNICI.TXT")
        End If
        ArchivioTecnici = ArchivioTecnici & LibrettoTecnicoInLinea & vbCrLf
        My.Computer.FileSystem.WriteAllText(CartellaJalraTroRISORSE & "\TECNICI.TXT", ArchivioTecnici, False, System.Text.Encoding.ASCII)
        RicaricaTecnici()
    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        Dim Sorgnt As Long
        Dim NuovioTESTOMERBAN As String
        Dim uu
        Dim Elenco
        Dim Campi
        If Dir(CartellaJalraTro & "\RISORSE\TECNICI.TXT") <> "" Then
            uu = My.Computer.FileSystem.ReadAllText(CartellaJalraTro & "\RISORSE\TECNICI.TXT")
        End If


        ' Without iopre2.exe next to the application, the file is left as it is and only reloaded.
        If File.Exists(Application.StartupPath & "\iopre2.exe") Then
            Dim AVV As Process = Process.Start(Application.StartupPath & "\iopre2.exe", "ELENCO_LIBRETTI")
            AVV.WaitForExit()
            ElencoLibretti = My.Computer.FileSystem.ReadAllText(CartellaJalraTro & "\TEMP\ELENCO_LIBRETTI.TXT")
            Elenco = Split(ElencoLibretti, vbCrLf)
            ' Stopping at UBound - 1 skips the empty piece after the final line break.
            For Sorgnt = 0 To UBound(Elenco) - 1
                Campi = Split(Elenco(Sorgnt), "|")
                ' Only fields 12 to 14 of each line are kept, as a three-field record, so every
                ' line needs at least 15 fields.
                NuovioTESTOMERBAN = Campi(12) & "|" & Campi(13) & "|" & Campi(14) & "|"
                uu = uu & NuovioTESTOMERBAN & vbCrLf
            Next
            My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\RISORSE\TECNICI.TXT", uu, False, System.Text.Encoding.ASCII)
        End If
        RicaricaTecnici()
    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        Dim BocciaDaImportare As String
        Dim Tecnico As Integer
        With LibrettoSplit
            Tecnico = ListBox2.SelectedIndex
            If Tecnico < 0 Then
                MsgBox("Selezionare un Tecnico!", MsgBoxStyle.Information)
                Exit Sub
            End If
            BocciaDaImportare = ListBox2.Items(Tecnico)
            ' Eight extra pipes make sure a(0) to a(4) exist even for a short line such as "ROSSI
            ' MARIO|".
            Dim a = Split(BocciaDaImportare & "||||||||", "|")
            ' The first word becomes the surname and the rest the name. Blanking s(0) leaves a
            ' leading space after Join, which Trim removes: "ROSSI MARIO PIO" gives ROSSI and
            ' MARIO PIO.
            Dim s = Split(a(0), " ")
            .TecnicoCognome = s(0)
            s(0) = ""
            .TecnicoNome = Trim(Join(s, " "))
            .TecnicoQualifica = a(1)
            .TecnicoProvincia = a(2)
            .TecnicoCodiceFiscale = a(3)
            .TecnicoNumeroIscrizione = a(4)
            .Tecnico = .TecnicoCognome & " " & .TecnicoNome
            SalvaTecnicoInPregeoINI()
            ' A value of 1 tells the caller that a technician was chosen, the opposite of the -1
            ' set on load.
            ContinuaSiNo = 1
            ' Notepad opens pregeo.ini without waiting, so the form stays usable.
            Dim AVV As Process = Process.Start("NOTEPAD.EXE", PercorsoWindows & "\pregeo.ini")
        End With
    End Sub

    Private Sub ListBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox2.SelectedIndexChanged
    End Sub

    Private Sub ListBox2_DoubleClick(sender As Object, e As EventArgs) Handles ListBox2.DoubleClick
        ModificaTecnico()
    End Sub
    Sub ModificaTecnico()
        Dim a
        If ListBox2.SelectedIndex < 0 Then
            MsgBox("Seleziona un Tecnico!")
            Exit Sub
        End If
        ' Four extra pipes make sure a(3) and a(4) exist before they are read and overwritten.
        a = Split(ListBox2.Items(ListBox2.SelectedIndex) & "||||", "|")
        With Form1
            .Intestazione = "Modifica Codice Fiscale"
            .Messaggio = "Codice Fiscale"
            .Testo = a(3)
            .ShowDialog()
        End With

        ' The dialog's result is read from the shared ContinuaSiNo and Risposta. A negative value
        ' drops the whole edit, and if the second dialog is cancelled, the first answer is not
        ' saved either.
        If ContinuaSiNo < 0 Then
            Exit Sub
        End If
        ' A blank answer is stored as "-", so the field stays non-empty and the trim of trailing
        ' pipes below cannot remove it.
        If Trim(Risposta) = "" Then Risposta = "-"
        a(3) = Risposta
        With Form1
            .Intestazione = "Modifica Numero Iscrizione Albo"
            .Messaggio = "Numero Iscrizione Albo"
            .Testo = a(4)
            .ShowDialog()
        End With
        If ContinuaSiNo < 0 Then
            Exit Sub
        End If
        If Trim(Risposta) = "" Then Risposta = "-"
        a(4) = Risposta
        Dim b As String
        ' Padding leaves empty trailing fields, which Join turns into a run of pipes. The trailing
        ' run is trimmed and one pipe added back: "RM|||" becomes "RM|". Empty fields inside the
        ' line are kept.
        b = Join(a, "|")
        b = b.TrimEnd("|"c) & "|"

        ' The edited line is saved as typed and is only upper-cased the next time RicaricaTecnici
        ' runs.
        ListBox2.Items(ListBox2.SelectedIndex) = b
        SalvaElenco()
    End Sub

    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click
        ModificaTecnico()
    End Sub
End Class
