' Lists the approval-act PDFs kept in the archive folder under CartellaJalraTro and shows the
' census text of the selected act as tab-separated columns in ListBox2. Acts enter the folder by
' drag-and-drop, through a file dialog, or by hand after opening the folder. Selecting an act
' reads the TXT file with the same name, re-spaces each data row by section and turns every space
' into a tab so the values fall under the section's header. The ListBox2 rows can then be copied
' to the clipboard for a spreadsheet, or rebuilt as pipe-separated "6|" records in a temp file.
' CaricaAtti reloads the list after each step that can change the folder.
Imports System.IO
Imports System.ComponentModel
Imports System.Text
Public Class AttiApprovazione


    Private Sub AttiApprovazione_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The colour name is read from the per-user settings, and "White" is used when it was
        ' never saved.
        Dim Colore As String = GetSetting("JalraTroMappa", "Configura", "Colore", "White")
        Me.BackColor = Color.FromName(Colore)
        ' Without AllowDrop the form raises no DragEnter or DragDrop events.
        Me.AllowDrop = True
        CaricaAtti()

    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Form1_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles Me.DragEnter
        ' Only file drops get the Copy effect. Any other data keeps the default effect, so
        ' DragDrop is not raised for it.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If

    End Sub
    Private Sub Form1_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles Me.DragDrop
        'Cerca e prende E apre e Legge il PDF
        Try
            Dim S As String
            Dim ss() As String
            Dim i As Long
            Dim S1 As String
            ' When several files are dropped, only the first one is used.
            Dim DroppedFile As String = CType(e.Data.GetData(System.Windows.Forms.DataFormats.FileDrop), System.Array).GetValue(0).ToString
            ' Quotes are removed and the extension is upper-cased, so the ".PDF" and ".TXT"
            ' replacements below can match it.
            S = Replace(DroppedFile, """", "") : S = Path.ChangeExtension(S, UCase(Path.GetExtension(S)))
            ss = Split(S, ".")
            ss(UBound(ss)) = "PDF"
            S1 = Join(ss, ".")
            PDF_Modulistica = My.Computer.FileSystem.ReadAllText(S1)
            ' The dropped file is first read as text into PDF_Modulistica and run through
            ' EsplodiPDFPubblicoPregeo. A non-empty PDF_TempLibretto afterwards makes the drop be
            ' rejected.
            EsplodiPDFPubblicoPregeo()
            If PDF_TempLibretto <> "" Then
                MsgBox("Il documento contiene Libretto delle Misure!" + vbCrLf + vbCrLf + "Non è un Atto di Approvazione!")
                Exit Sub
            End If
            If ss(UBound(ss)) = "PDF" Or ss(UBound(ss)) = "TXT" Then ' Allora dovrebbe essere un Censuario
                ' Both the TXT and the PDF with the same base name are copied into the archive
                ' under upper-cased names, replacing files already there. A sibling that does not
                ' exist is skipped by the Dir check.
                S = Replace(S, ".PDF", ".TXT")
                ss = Split(Replace(S, "/", "\"), "\")
                If Dir(S) <> "" Then FileCopy(S, CartellaJalraTro + "\ARCHIVI\ApprovazioniTXT\" + UCase(ss(UBound(ss))))
                S = Replace(S, ".TXT", ".PDF")
                ss = Split(Replace(S, "/", "\"), "\")
                If Dir(S) <> "" Then FileCopy(S, CartellaJalraTro + "\ARCHIVI\ApprovazioniTXT\" + UCase(ss(UBound(ss))))
                S = ss(UBound(ss))
                ' The list is not reloaded here, so a newly copied act is selected only if it was
                ' already listed. Selecting it fires SelectedIndexChanged_1, which loads its
                ' census.
                For i = 0 To ListBox1.Items.Count - 1
                    If UCase(S) = UCase(ListBox1.Items(i)) Then ' Select quel mapppale
                        ListBox1.SelectedIndex = i
                        Exit For
                    End If
                Next i
                MsgBox("File copiati!") ' o rimpiazzati
            End If

        Catch ex As Exception
            ' Any failure, whether reading, copying or a missing path, ends with this single
            ' generic message.
            MessageBox.Show("Errore durante Drag & Drop")
        End Try

    End Sub

    Sub CaricaAtti()
        Dim P As String
        Dim S As String
        ' CaricaAtti, the dropped-file copy, the TXT lookup and the dialog copy all build this
        ' same folder path.
        P = CartellaJalraTro + "\ARCHIVI\ApprovazioniTXT\"
        Me.Text = P
        ListBox1.Items.Clear()
        ' CreateDirectory does nothing when the folder already exists, so GetFiles below does not
        ' fail on a first run.
        IO.Directory.CreateDirectory(P)
        For Each FileName As String In My.Computer.FileSystem.GetFiles(P)
            S = UCase(FileName)
            ' The extension is compared after upper-casing, so ".pdf" and ".PDF" both match, but
            ' the name is added as stored on disk.
            If System.IO.Path.GetExtension(S) = ".PDF" Then _
                ListBox1.Items.Add(Path.GetFileName(FileName))
        Next

    End Sub

    Private Sub ListBox1_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        Dim S1 As String
        Dim S2 As String
        Dim ss() As String
        Dim S22 As String
        Dim S23 As String
        Dim i As Long
        Dim TIT2 As String
        Dim TIT As String
        Dim ST As String
        ListBox2.Items.Clear()
        ' Every space in these headers later becomes a tab, so each word is one column. TIT2, used
        ' only for the Ausiliario section, has "Codice Numero" where TIT has "Provvi Defin" after
        ' Natura.
        TIT = "Operaz Princ Sub Provvi Defin ha a ca Natura Provvi Defin Qualità Classe Euro Euro Deduzioni" + vbCrLf
        TIT2 = "Operaz Princ Sub Provvi Defin ha a ca Natura Codice Numero Qualità Classe Euro Euro Deduzioni" + vbCrLf
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        S22 = CartellaJalraTro + "\ARCHIVI\ApprovazioniTXT\" & UCase(ListBox1.Items(ListBox1.SelectedIndex))
        ' When the matching TXT is missing, the user can open the PDF in its associated viewer.
        ' The handler waits for a newly started viewer to close, then reloads the list.
        If Dir(Path.ChangeExtension(S22, "TXT")) = "" Then
            If MsgBox("Il file " + vbCrLf + vbCrLf + Path.ChangeExtension(S22, "TXT") + vbCrLf + "Non è stato trovato!" + vbCrLf + "Vuoi generarlo dal corrispondente PDF?", vbYesNo + vbQuestion, "Generazione file TXT") = vbYes Then
                S22 = Path.ChangeExtension(S22, ".PDF")
                ' When a new viewer process is started, the handler blocks until it exits.
                Dim pdf = Process.Start(S22)
                If pdf IsNot Nothing Then pdf.WaitForExit()

                CaricaAtti()
            Else
                Exit Sub
            End If
        End If
        ' If the TXT is still missing after that, ListBox2 stays empty.
        If Dir(Path.ChangeExtension(S22, "TXT")) = "" Then Exit Sub
        S1 = My.Computer.FileSystem.ReadAllText(Path.ChangeExtension(S22, "TXT"))
        ss = Split(S1, vbCrLf)
        ' The last element after splitting on CRLF is not processed. That is usually the empty
        ' text after a final line break.
        For i = 0 To UBound(ss) - 1
            ' Cerco gli elementi che mi interessano
            Select Case Mid(ss(i), 1, 2)
                Case "O "
                    ' ST still holds the section of the last header line seen above. It is set
                    ' after the Select Case, so a header line never formats itself.
                    If ST = "Mappale" Then
                        Dim S11() As String = Split(ss(i))
                        ' Split without a limit needs at least 7 tokens here, and 12 in the
                        ' Mappale branch, or the index raises an error and the handler stops.
                        S11(2) = S11(2) + "  "
                        S11(6) = S11(6) + "  "
                        ss(i) = Join(S11)
                        ss(i) = Join(S11)
                        S11 = Split(ss(i))
                        S11(11) = S11(11) + " "
                        ss(i) = Join(S11)
                        S2 = S2 + ss(i) + vbCrLf
                        ' Aggiustare gli spazi
                    Else
                        Dim S11() As String = Split(ss(i))
                        S11(2) = S11(2) + "  "
                        S11(6) = S11(6) + "  "
                        ss(i) = Join(S11)
                        S2 = S2 + ss(i) + vbCrLf

                    End If

                Case "C "
                    If ST = "Frazionamento" Then
                        ' Four spaces are appended first, giving four empty trailing tokens, so
                        ' S11(10) exists even on short rows.
                        Dim S11() As String = Split(ss(i) + "    ")
                        S11(0) = S11(0) + " "
                        ' A "000" in token 8 means that row gets different padding on tokens 7 and
                        ' 8 than other rows.
                        If S11(8) = "000" Then
                            S11(7) = S11(7) + "  "
                            S11(8) = S11(8) + " "
                        End If
                        If S11(10) = "000" Then S11(10) = S11(10) + " "
                        ss(i) = Join(S11)
                        S2 = S2 + ss(i) + vbCrLf
                    ElseIf ST = "Mappale" Then
                        Dim S11() As String = Split(ss(i))
                        S11(0) = S11(0) + " "
                        If S11(8) = "000" Then
                            S11(7) = S11(7) + "  "
                            S11(8) = S11(8) + "  "
                        End If
                        ss(i) = Join(S11)
                        ' The row is split again after the join, because the padding just added
                        ' shifts where token 11 falls.
                        S11 = Split(ss(i) + "   ")
                        S11(11) = S11(11) + " "
                        ss(i) = Join(S11)
                        S2 = S2 + ss(i) + vbCrLf
                    Else
                        Dim S11() As String = Split(ss(i))
                        S11(0) = S11(0) + " "
                        S11(7) = S11(7) + "  "
                        S11(8) = S11(8) + " "
                        ss(i) = Join(S11)

                        S2 = S2 + ss(i) + vbCrLf

                    End If
                Case "V "
                    If ST = "Mappale" Then
                        ' Aggiustare gli spazi
                        Dim S11() As String = Split(ss(i))
                        S11(2) = S11(2) + "  "
                        ' Token 6 is padded only when token 7 is numeric, so rows with text in
                        ' that position keep one less empty column.
                        If IsNumeric(S11(7)) Then S11(6) = S11(6) + "  "
                        ss(i) = Join(S11)
                        S11 = Split(ss(i))
                        S11(11) = S11(11) + " "
                        ss(i) = Join(S11)
                        S2 = S2 + ss(i) + vbCrLf

                    Else
                        ' Aggiustare gli spazi
                        Dim S11() As String = Split(ss(i))
                        S11(2) = S11(2) + "  "
                        S11(6) = S11(6) + "  "
                        ss(i) = Join(S11)
                        S2 = S2 + ss(i) + vbCrLf
                    End If


                Case "S "
                    If ST = "Frazionamento" Then
                        Dim S11() As String = Split(ss(i))

                        S11(2) = S11(2) + "  "
                        S11(5) = S11(5) + "   "
                        ss(i) = Join(S11)
                        S2 = S2 + ss(i) + vbCrLf
                    ElseIf ST = "Mappale" Then
                        Dim S11() As String = Split(ss(i))

                        S11(2) = S11(2) + "  "
                        ' Aggiustare gli spazi
                        If S11(6) = "000" Then
                            S11(5) = S11(5) + "   "
                        Else
                            S11(5) = S11(5) + " "
                        End If


                        ss(i) = Join(S11)
                        S2 = S2 + ss(i) + vbCrLf
                    Else ' default case S
                        Dim S11() As String = Split(ss(i))

                        S11(2) = S11(2) + "  "
                        S11(6) = S11(6) + "   "
                        ss(i) = Join(S11)
                        S2 = S2 + ss(i) + vbCrLf
                    End If
                Case Else
            End Select
            ' Each section header is written once, followed by its column header. S23 gathers the
            ' headers already seen, and the InStr check skips repeats, while ST still switches to
            ' the section again.
            If Trim(ss(i)) = "Ausiliario" Then
                ST = "Ausiliario"
                If InStr(S23, ss(i)) < 1 Then
                    S23 = S23 + ss(i)
                    S2 = S2 + ss(i) + vbCrLf
                    S2 = S2 + TIT2
                End If

            End If
            If Trim(ss(i)) = "Frazionamento" Then
                ST = "Frazionamento"
                If InStr(S23, ss(i)) < 1 Then
                    S23 = S23 + ss(i)
                    S2 = S2 + ss(i) + vbCrLf
                    S2 = S2 + TIT
                End If

            End If
            If Trim(ss(i)) = "Mappale" Then
                ST = "Mappale"
                If InStr(S23, ss(i)) < 1 Then
                    S23 = S23 + ss(i)
                    S2 = S2 + ss(i) + vbCrLf
                    S2 = S2 + TIT
                End If

            End If
            ' Reading stops at this line, so the lists of newly formed lots are never shown.
            If Trim(ss(i)) = "Elenco lotti di nuova formazione" Then Exit For ' nel caso mi fermo Qua
        Next i
        ListBox2.Items.Clear()
        ' This turns every space in the text into a tab, including the padding added above, before
        ' the text is split into list rows.
        S2 = Replace(S2, " ", vbTab)
        ss = Split(S2, vbCrLf)
        For i = 0 To UBound(ss) - 1
            ListBox2.Items.Add(ss(i))
        Next i
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        ScattaUnaFoto()
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Exit Sub
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' The archive folder opens in the shell without waiting. The reload right after it only
        ' shows changes made before this line runs.
        Dim pdf = Process.Start(CartellaJalraTro + "\ARCHIVI\ApprovazioniTXT\")
        CaricaAtti()
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
    End Sub

    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        Dim S22 As String
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        S22 = CartellaJalraTro + "\ARCHIVI\ApprovazioniTXT\" & UCase(ListBox1.Items(ListBox1.SelectedIndex))
        S22 = Path.ChangeExtension(S22, ".PDF")
        ' The PDF name is rebuilt from the selected entry, upper-cased, with the extension forced
        ' to ".PDF".
        Dim pdf = Process.Start(S22)
        ' When a new viewer process is started, blocks until it exits, so the reload shows files changed meanwhile.
        If pdf IsNot Nothing Then pdf.WaitForExit()

        CaricaAtti()
    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        Dim ST1 As String
        Dim ST11 As String
        Dim iSTART As Integer
        Dim i As Integer
        Dim u, ua, ok, iCodCTR As String
        Dim Cerca As Integer
        Dim i1 As Integer
        Dim Trovato As Boolean
        Dim Progr As Integer
        Dim Inizio As Integer
        Dim copiadir As String
        Dim IMPO As String


        Dim openFileDialog1 As New System.Windows.Forms.OpenFileDialog()
        openFileDialog1.Title = "Seleziona Atto Aggiornamento PDF"
        openFileDialog1.Filter = "PDF files (*.PDF)|*.PDF|All files (*.*)|*.*"
        openFileDialog1.FilterIndex = 1
        openFileDialog1.RestoreDirectory = False

        If openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Me.Refresh()
            ' The chosen PDF is copied into the archive keeping its file name, replacing any file
            ' of the same name.
            copiadir = CartellaJalraTro + "\ARCHIVI\ApprovazioniTXT\" + System.IO.Path.GetFileName(openFileDialog1.FileName)

            FileCopy(openFileDialog1.FileName, copiadir)
            Dim pdf = Diagnostics.Process.Start(copiadir)
            ' When a new viewer process is started, the list is reloaded only after it is closed.
            If pdf IsNot Nothing Then pdf.WaitForExit()
        End If
        ' The list is reloaded even when the dialog is cancelled.
        CaricaAtti()
        Exit Sub
    End Sub

    Private Sub AttiApprovazione_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked

        NomeGuida = "50_GeoArchivio_CensuarioDaApprovazione.pdf"
        ScaricaGuida()
        ' Cancel stops the default help-button behaviour after the guide has been handled.
        e.Cancel = True
    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click
        CaricaAtti()
    End Sub

    Private Sub CopiaCensuarioPerFoglioDiCalcoloToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopiaCensuarioPerFoglioDiCalcoloToolStripMenuItem.Click
        ' The copy needs an act selected, but it takes its rows from ListBox2.
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        Dim st As String
        Dim i As Long
        For i = 0 To ListBox2.Items.Count - 1
            st = st & ListBox2.Items(i) & vbCrLf
        Next
        ' The rows are already tab-separated. This only turns any leftover spaces into tabs for
        ' the spreadsheet.
        st = Replace(st, " ", vbTab)
        ' The abbreviated header words are expanded wherever they appear. Because "Princ" is
        ' replaced first, "Principale" is not changed again by the later replacements.
        st = Replace(st, "Princ", "Principale")
        st = Replace(st, "Operaz", "Operazione")
        st = Replace(st, "Provvi", "Provvisorio")
        st = Replace(st, "Defin", "Definitivo")
        Clipboard.SetText(st)
        MsgBox("Fatto!" + vbCrLf + vbCrLf + "Ora puoi incollare sul tuo Foglio elettronico!")

    End Sub

    Private Sub CopiaCensuarioInFormatoPregeoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopiaCensuarioInFormatoPregeoToolStripMenuItem.Click
        Dim Stringa, Stringa2 As String
        Dim SS() As String
        Dim i As Long
        Dim APRI As Process
        ' The output starts with this header record. Each section header row becomes a fixed
        ' record, the column-header rows are dropped, and every other row becomes a pipe-separated
        ' record.
        Stringa2 = "6|Dati per aggiornare il D.B. Censuario dell'Ufficio Tecnico Erariale|" + vbCrLf
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        For i = 0 To ListBox2.Items.Count - 1
            Stringa = ListBox2.Items(i)
            ' Four extra tabs give short rows a few empty fields. A row still needs at least 9
            ' tab-separated values, or SS(12) raises an error.
            SS = Split(Stringa + vbTab + vbTab + vbTab + vbTab, vbTab)
            Select Case SS(0)
                Case "Frazionamento"
                    '| letto 51                 | 51FTP |000|                                                         |
                    Stringa2 = Stringa2 + "6|51FTP|000|                                                         |" + vbCrLf

                Case "Mappale"
                    '| letto M03SP    | 03SPC |000|                                                         |
                    Stringa2 = Stringa2 + "6|3SPC |000|                                                         |" + vbCrLf
                Case "Ausiliario"
                    '| letto MA101    | M31FU |004|                                                         |
                    Stringa2 = Stringa2 + "6|M31FU|004|                                                         |" + vbCrLf
                ' The column-header rows, TIT and TIT2, start with "Operaz" and produce no output.
                Case "Operaz"
                    '| letto XX | D      | 02 | 03                      |  |     |   |    |     |   | 500,00 | 01 |             |
                Case Else
                    ' Mid(x + padding, 1, n) pads or cuts each field to n characters. For example,
                    ' "12" in a five-wide field becomes "12" followed by three spaces, and
                    ' "ABCDEF" becomes "ABCDE". SS(5), SS(6) and SS(7) are joined into one field
                    ' with nothing between them.
                    Stringa2 = Stringa2 + "6|" + Trim(SS(0)) + "|" + Mid(SS(1) + "     ", 1, 5) + "|" +
                             Trim(SS(2)) + "|" + Mid(SS(3) + "  ", 1, 2) + "|" + Mid(SS(4) + "     ", 1, 5) + "|" +
                             SS(5) + SS(6) + SS(7) + "|" + Mid(SS(8) + "  ", 1, 2) + "|" + Mid(SS(9) + "  ", 1, 2) + "|" + Mid(SS(10) + "     ", 1, 5) + "|" +
                             Mid(SS(11) + "     ", 1, 3) + "|" + Mid(SS(12) + "  ", 1, 2) + "|                 |" + vbCrLf
            End Select

        Next
        ' False overwrites the file of a previous run, and ASCII encoding turns characters outside
        ' ASCII into "?".
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro + "\temp\censuario.TXT", Stringa2, False, Encoding.ASCII)
        ' Notepad is only started here. The form does not wait for it to close.
        APRI = System.Diagnostics.Process.Start("NOTEPAD.EXE", CartellaJalraTro + "\temp\censuario.TXT")

    End Sub
End Class
