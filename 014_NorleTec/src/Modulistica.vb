Imports System.IO
''' <summary>
''' Lists the PDF forms kept in a working folder, lets the user import them by drag and drop, file
''' dialog or bulk copy, and shows the parsed sections of the selected one in side-by-side list
''' boxes. All parsing goes through shared module-level state: a handler loads the file text into
''' PDF_Modulistica and calls EsplodiPDFPubblicoPregeo, then reads PDF_TempLibretto and
''' PDF_Proposta, so that call must always come between loading and reading. AggiornaElencoFile
''' rebuilds ListBox1 after every import or rename, and the other handlers rely on ListBox1 holding
''' bare file names. Some menu commands write a parameter file to the temp folder and block until an
''' external executable exits; two others split proposal records into per-key archive text files
''' through ScriviArchivio.
''' </summary>
Public Class Modulistica

    Private Sub Modulistica_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        Dim sfondo As String
        ' The background colour name is restored from a stored application setting, falling back
        ' to "Beige" when none was saved.
        sfondo = GetSetting("JalraTroMappa", "Configura", "Colore", "Beige")
        Me.BackColor = Color.FromName(sfondo)
        ' Without AllowDrop the DragEnter and DragDrop handlers below never fire.
        Me.AllowDrop = True


        AggiornaElencoFile()
        Me.Text = "c:\fiducial\modulistica"

    End Sub

    Private Sub ListBox1_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged

        Dim i As Long, a As Object, bb As Object, cc As Object


        ' AggiornaElencoFile clears ListBox1, which raises this event with SelectedIndex -1, so
        ' the guard avoids reading a file with no name.
        If ListBox1.SelectedIndex < 0 OrElse Trim(ListBox1.Items(ListBox1.SelectedIndex)) = "" Then Exit Sub
        ListBox2.Items.Clear()
        ListBox4.Items.Clear()
        ListBox5.Items.Clear()
        ListBox6.Items.Clear()
        PDF_Modulistica = My.Computer.FileSystem.ReadAllText(Pregeo.DrivePregeoProg & "\fiducial\modulistica\" & ListBox1.Items(ListBox1.SelectedIndex))
        EsplodiPDFPubblicoPregeo()

        'LIBRETTO
        a = Split(PDF_TempLibretto, vbCrLf)
        ListBox2.Items.Clear()
        ' Stopping at UBound - 1 drops the last split piece, which is the empty string after a
        ' trailing CRLF: "A" CRLF "B" CRLF splits into "A", "B", "" and only A and B are added.
        For i = 0 To UBound(a) - 1
            ListBox2.Items.Add(a(i))
        Next

        'MAPPA
        bb = Split(PDF_Proposta, "6|ESTRATTO DI MAPPA AGGIORNATO|" & vbCrLf)

        ' bb(0) is the proposal text before the first marker line and bb(1) the text after it;
        ' with no marker bb has one element and ListBox5 stays empty, and with several markers
        ' only the part between the first two is shown.
        a = Split(bb(0), vbCrLf)
        ListBox4.Items.Clear()
        For i = 0 To UBound(a) - 1
            ListBox4.Items.Add(a(i))
        Next

        'RICHIESTE ESTRATTO
        ListBox5.Items.Clear()
        If UBound(bb) > 0 Then
            cc = Split(bb(1), vbCrLf)
            ' Split removes the marker itself, so a heading line is added back before the extract
            ' request lines.
            ListBox5.Items.Add("6|ESTRATTO DI MAPPA AGGIORNATO")
            For i = 0 To UBound(cc) - 1
                ListBox5.Items.Add(cc(i))
            Next

        End If


        ' VerificaLibrettoMisure runs on the booklet set here, and Report.TXT is read straight
        ' after it; if that file does not exist ReadAllText throws.
        LibrettoSplit.Libretto = PDF_TempLibretto

        'ADD ALLA LISTBOX
        VerificaLibrettoMisure()
        Dim StringaLetta As String = My.Computer.FileSystem.ReadAllText(CartellaJalraTro & "\TEMP\Report.TXT")


        a = Split(StringaLetta, vbCrLf)
        ListBox6.Items.Clear()
        ListBox6.Items.AddRange(a)

        ' SelectedIndex is zero-based, so the first file shows as "Prog. 0 / n".
        Label1.Text = "Prog. " & ListBox1.SelectedIndex.ToString & " / " & ListBox1.Items.Count

    End Sub

    ''' <summary>
    ''' Rebuilds ListBox1 from the PDFs in the folder, accepting either extension case. Each
    ''' uppercased name is left-padded with spaces to max(50, its length), staged in ListBox3, then
    ''' trimmed into ListBox1: "A.PDF" becomes 45 spaces plus "A.PDF" and ends up as "A.PDF".
    ''' ListBox1 therefore always holds uppercase names, which DragDrop relies on when reselecting a
    ''' file.
    ''' </summary>
    Sub AggiornaElencoFile()

        Dim i As Integer, puntatore As String, nome As String
        nome = New String(" ", 100)

        ListBox1.Items.Clear()
        ListBox3.Items.Clear()
        For Each foundFile As String In My.Computer.FileSystem.GetFiles("c:\fiducial\modulistica\")

            If UCase(System.IO.Path.GetExtension(UCase(foundFile))) = ".PDF" Then
                puntatore = (Strings.Right(nome & UCase(System.IO.Path.GetFileName(foundFile)), Math.Max(50, Len(System.IO.Path.GetFileName(foundFile)))))
                ListBox3.Items.Add(puntatore)
            End If
        Next

        For i = 0 To ListBox3.Items.Count - 1
            If Trim(ListBox3.Items(i)) <> "" Then
                ListBox1.Items.Add(Trim(ListBox3.Items(i)))
            End If
        Next

        Label1.Text = "Numero: " & ListBox1.Items.Count
    End Sub

    Private Sub ToolStripButton4_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        ScattaUnaFoto()
    End Sub

    Private Sub ToolStripButton3_Click_1(sender As Object, e As EventArgs)
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' Passing a folder path to Process.Start opens it in the shell's file browser.
        Dim CartellaCatasto As String = Pregeo.DrivePregeoProg & "\fiducial\modulistica"
        Dim appProcess As System.Diagnostics.Process = System.Diagnostics.Process.Start(CartellaCatasto)


    End Sub

    ''' <summary>
    ''' Copies the censuario block of the selected form's measurement booklet to the clipboard with
    ''' tabs in place of pipes, so "A|B|C" pastes as three spreadsheet cells.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        If ListBox1.SelectedIndex < 0 Then
            Exit Sub
        End If

        PDF_Modulistica = My.Computer.FileSystem.ReadAllText(Pregeo.DrivePregeoProg & "\fiducial\modulistica\" & ListBox1.Items(ListBox1.SelectedIndex))
        EsplodiPDFPubblicoPregeo()

        If PDF_TempLibretto = "" Then
            MsgBox("Il documento non contiene Libretto delle Misure!")
            Exit Sub
        End If

        ' EsplodiLibretto must run after Libretto is assigned, because Censuario is read from
        ' LibrettoSplit right after it.
        LibrettoSplit.Libretto = PDF_TempLibretto
        EsplodiLibretto()

        Dim aa As String = LibrettoSplit.Censuario

        aa = Replace(aa, "|", vbTab)
        Clipboard.SetText(aa)
        MsgBox("Modello Censuario copiato!" & vbCrLf & vbCrLf & "Ora puoi incollarlo sullo Spreadsheet.")


    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        If ListBox1.SelectedIndex < 0 Then
            Exit Sub
        End If

        Dim LibrettoPdf As String = Pregeo.DrivePregeoProg & "\fiducial\modulistica\" & ListBox1.Items(ListBox1.SelectedIndex)
        ' Opens the selected PDF in whatever program the system associates with it.
        System.Diagnostics.Process.Start(LibrettoPdf)
    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click

    End Sub

    Private Sub Modulistica_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles MyBase.DragEnter
        ' Only file drops get the Copy effect; any other data leaves the effect at None, so
        ' DragDrop is not raised.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    Private Sub Modulistica_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles MyBase.DragDrop

        ' Cleared before the Try so that a failed read cannot leave the previous file's booklet in
        ' place.
        PDF_TempLibretto = ""
        Try


            Dim ss As String, a

            ' Only the first of several dropped files is handled.
            Dim drv As String = e.Data.GetData(DataFormats.FileDrop).GetValue(0).ToString()

            ss = UCase(Replace(drv, """", ""))
            a = Split(ss, ".")


            ' The extension test takes the last dot-separated piece of the uppercased path, so
            ' "C:\X\A.B.PDF" passes, while a name with no dot compares the whole path and fails.
            If a(UBound(a)) = "PDF" Then

                PDF_Modulistica = My.Computer.FileSystem.ReadAllText(Replace(drv, """", ""))
                EsplodiPDFPubblicoPregeo()

                If PDF_TempLibretto = "" Then
                    MsgBox("Il documento non contiene Libretto delle Misure!")
                    Exit Sub
                End If

                ' Unlike the dialog import, a drop needs both the booklet and the update proposal
                ' before the file is copied.
                If PDF_Proposta = "" Then
                    MsgBox("Il documento non contiene Proposta di Aggiornamento!")
                    Exit Sub
                End If

                ' The name is taken from the uppercased path, so the copy in the forms folder
                ' always has an uppercase name.
                a = Split(Replace(ss, "/", "\"), "\")
                FileCopy(Replace(drv, """", ""), Pregeo.DrivePregeoProg & "\fiducial\modulistica\" & a(UBound(a)))
                AggiornaElencoFile()

                'POSIZIONA PUNTATORE LIBRETTI SU FILE COPIATO
                ss = a(UBound(a))
                For i As Long = 0 To ListBox1.Items.Count - 1
                    If UCase(ss) = UCase(ListBox1.Items(i)) Then
                        ' Setting SelectedIndex raises SelectedIndexChanged, which fills the panes
                        ' for the newly copied file.
                        ListBox1.SelectedIndex = i
                        Exit For
                    End If
                Next

                MsgBox("File copiato!")

            Else
                MsgBox("Non è un documento PDF!")
            End If

        Catch ex As Exception
            ' Any failure, including a read or copy error, ends up in this single generic message.
            MessageBox.Show("Errore durante Drag & Drop")
        End Try

    End Sub

    Private Sub ToolStripButton9_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripButton10_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripButton6_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton6.Click

    End Sub

    Private Sub ToolStripButton7_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton7.Click

    End Sub

    ''' <summary>
    ''' Imports one PDF picked in a dialog; only a booklet is required here, the copied name is
    ''' uppercased, and the list is refreshed even when the dialog is cancelled.
    ''' </summary>
    Private Sub ImportaSelezionaPDFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportaSelezionaPDFToolStripMenuItem.Click
        Dim saveFileDialog1 As New OpenFileDialog
        Dim rifi As String
        Dim rifiutg As Object
        PDF_TempLibretto = ""

        saveFileDialog1.Title = "Seleziona Modulistica PDF"
        saveFileDialog1.Filter = "PDF files (*.PDF)|*.PDF"
        saveFileDialog1.FilterIndex = 1
        saveFileDialog1.RestoreDirectory = False

        If saveFileDialog1.ShowDialog() = DialogResult.OK Then
            Me.Refresh()
            rifi = saveFileDialog1.FileName
            PDF_Modulistica = My.Computer.FileSystem.ReadAllText(rifi)
            EsplodiPDFPubblicoPregeo()

            If PDF_TempLibretto = "" Then
                MsgBox("Il documento non contiene Libretto delle Misure!")
                Exit Sub
            Else
                rifiutg = Split(Replace(rifi, "/", "\"), "\")
                FileCopy(rifi, Pregeo.DrivePregeoProg & "\fiducial\modulistica\" & UCase(rifiutg(UBound(rifiutg))))
            End If

        End If

        AggiornaElencoFile()
    End Sub

    Private Sub ImportaDaPregeoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportaDaPregeoToolStripMenuItem.Click


        ' Copies every PDF from the temp folder with its original name and no content check.
        For Each foundFile As String In My.Computer.FileSystem.GetFiles("c:\pregeo\temp\")

            If UCase(System.IO.Path.GetExtension(UCase(foundFile))) = ".PDF" Then
                FileCopy(foundFile, "c:\fiducial\Modulistica\" & Path.GetFileName(foundFile))
            End If

        Next

        AggiornaElencoFile()
    End Sub

    Private Sub EsportaEstrattoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EsportaEstrattoToolStripMenuItem.Click
        Dim aa As String


        If ListBox1.SelectedIndex < 0 Then
            MsgBox("Seleziona una Modulistica.")
            Exit Sub
        End If

        Dim ii = ListBox1.SelectedIndex

        aa = "c:\fiducial\modulistica\" & ListBox1.Items(ii)

        ' The selected path is passed through a text file whose base name matches the argument
        ' given to the converter below.
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\temp\MODULISTICADXF.TXT", aa, False, System.Text.Encoding.ASCII)

        'ESTRATTI2DXF(FILE)
        Dim appProcess As Process = Process.Start(Application.StartupPath & "\ESTRATTI2DXF.EXE", "MODULISTICADXF")
        ' WaitForExit blocks the form until the converter finishes.
        appProcess.WaitForExit()

    End Sub

    Private Sub EsportaPropostaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EsportaPropostaToolStripMenuItem.Click
        Dim aa As String


        If ListBox1.SelectedIndex < 0 Then
            MsgBox("Seleziona una Modulistica.")
            Exit Sub
        End If

        Dim ii = ListBox1.SelectedIndex

        aa = "c:\fiducial\modulistica\" & ListBox1.Items(ii)

        ' Same hand-off as the extract export, with a different parameter file and argument.
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\temp\PROPOSTADXF.TXT", aa, False, System.Text.Encoding.ASCII)

        'ESTRATTI2DXF(FILE)
        Dim appProcess As Process = Process.Start(Application.StartupPath & "\ESTRATTI2DXF.EXE", "PROPOSTAMODULISTICADXF")
        appProcess.WaitForExit()

    End Sub

    ''' <summary>
    ''' For each listed form, groups proposal lines containing "6|DITTA|" into archive files. A line
    ''' whose third field is not U starts a group keyed by that field and flushes the previous one;
    ''' U lines append to the current group. For example, 12, U, 13 writes prefix &amp; "12.TXT"
    ''' with two lines, then prefix &amp; "13.TXT" at the end.
    ''' </summary>
    Private Sub TutteLeDitteCheTroviToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TutteLeDitteCheTroviToolStripMenuItem.Click
        Dim bb As Integer, bbb As Object, cc As Integer, sTesto1 As String
        Dim zz As Object, itt As String, Libretto As String

        For bb = 0 To ListBox1.Items.Count - 1
            PDF_Modulistica = My.Computer.FileSystem.ReadAllText(Pregeo.DrivePregeoProg & "\fiducial\modulistica\" & ListBox1.Items(bb))
            EsplodiPDFPubblicoPregeo()

            ' The prefix is "DITTE-", province, municipality code, "-0" and sheet with CRLFs
            ' removed; it is read from LibrettoSplit after the parse call.
            Libretto = Replace("DITTE" & "-" & LibrettoSplit.ProvinciaSigla & "-" & LibrettoSplit.LibrettoCFComune & "-0" & LibrettoSplit.LibrettoFoglio & "-", vbCrLf, "")

            bbb = Split(PDF_Proposta, vbCrLf)

            sTesto1 = ""

            itt = ""

            ' InStr matches the marker anywhere in a line, not only at its start.
            For cc = 0 To UBound(bbb) - 1
                'RICHIESTA ESTRATTO
                If InStr(bbb(cc), "6|DITTA|") > 0 Then
                    'CONFINI DEL RICHIESTO
                    If InStr(bbb(cc), "6|DITTA|U|") > 0 Then
                        sTesto1 = sTesto1 & bbb(cc) & vbCrLf

                    Else
                        'AGGIORNA
                        If Trim(sTesto1) <> "" Then
                            ScriviArchivio(CartellaJalraTro & "\ARCHIVI\DITTE\", Libretto & itt & ".TXT", sTesto1)
                        End If
                        'NUOVO FILE
                        zz = Split(bbb(cc), "|")
                        ' U lines met before any keyed line keep itt empty, so they are written to
                        ' prefix & ".TXT".
                        itt = zz(2)
                        sTesto1 = bbb(cc) & vbCrLf
                    End If
                End If
            Next
            'SERIE DI PARTICELLE CON UN SOLO RECORD
            If Trim(sTesto1) <> "" Then
                ' Flushes the last group; a key seen twice overwrites its earlier file, since each
                ' write replaces the contents.
                ScriviArchivio(CartellaJalraTro & "\ARCHIVI\DITTE\", Libretto & itt & ".TXT", sTesto1)
            End If
        Next

        MsgBox("Fatto.")
    End Sub

    ''' <summary>
    ''' Writes text as ASCII into a file inside the given folder, creating the folder first. Both
    ''' paths are resolved to full form, and the base always ends with exactly one separator, so a
    ''' folder "...\DITTE2" does not count as inside "...\DITTE". A name such as "..\x.TXT" resolves
    ''' outside the base and is skipped without any message.
    ''' </summary>
    Private Sub ScriviArchivio(cartella As String, nome As String, testo As String)
        Directory.CreateDirectory(cartella)
        Dim baseCompleta As String = Path.GetFullPath(cartella).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
        Dim percorso As String = Path.GetFullPath(Path.Combine(cartella, nome))
        If Not percorso.StartsWith(baseCompleta, StringComparison.OrdinalIgnoreCase) Then Exit Sub
        My.Computer.FileSystem.WriteAllText(percorso, testo, False, System.Text.Encoding.ASCII)
    End Sub

    Private Sub ListBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox2.SelectedIndexChanged

    End Sub

    Private Sub ListBox2_Click(sender As Object, e As EventArgs) Handles ListBox2.Click

        ' Answering Yes writes the booklet lines shown in ListBox2 to provviso.TXT and launches an
        ' external viewer, blocking until it exits.
        Dim condizione As MsgBoxResult = MsgBox("Aprire il librettocon Geolibretti?", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation Or MsgBoxStyle.DefaultButton1, "Visualizzazione libretto delle misure")

        If condizione = vbYes Then
            Dim TESTER = String.Join(Environment.NewLine, ListBox2.Items.Cast(Of String))
            My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\provviso.TXT", TESTER, False)
            Dim appProcess As Process = Process.Start(Application.StartupPath & "\ok_geolibretti.EXE")
            appProcess.WaitForExit()
        End If
    End Sub

    ''' <summary>
    ''' Same grouping as the owners export, using "6|PARTICELLA|" lines and the particelle folder
    ''' with a "PARTICELLE-" prefix.
    ''' </summary>
    Private Sub TutteLeParticelleCheTroviToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TutteLeParticelleCheTroviToolStripMenuItem.Click
        Dim bb As Integer, bbb As Object, cc As Integer, sTesto1 As String
        Dim zz As Object, itt As String, Libretto As String

        For bb = 0 To ListBox1.Items.Count - 1
            PDF_Modulistica = My.Computer.FileSystem.ReadAllText(Pregeo.DrivePregeoProg & "\fiducial\modulistica\" & ListBox1.Items(bb))
            EsplodiPDFPubblicoPregeo()

            Libretto = Replace("PARTICELLE" & "-" & LibrettoSplit.ProvinciaSigla & "-" & LibrettoSplit.LibrettoCFComune & "-0" & LibrettoSplit.LibrettoFoglio & "-", vbCrLf, "")

            bbb = Split(PDF_Proposta, vbCrLf)

            sTesto1 = ""

            itt = ""

            For cc = 0 To UBound(bbb) - 1
                'RICHIESTA ESTRATTO
                If InStr(bbb(cc), "6|PARTICELLA|") > 0 Then
                    'CONFINI DEL RICHIESTO
                    If InStr(bbb(cc), "6|PARTICELLA|U|") > 0 Then
                        sTesto1 = sTesto1 & bbb(cc) & vbCrLf

                    Else
                        'AGGIORNA
                        If Trim(sTesto1) <> "" Then
                            ScriviArchivio(CartellaJalraTro & "\ARCHIVI\particelle\", Libretto & itt & ".TXT", sTesto1)
                        End If
                        'NUOVO FILE
                        zz = Split(bbb(cc), "|")
                        itt = zz(2)
                        sTesto1 = bbb(cc) & vbCrLf
                    End If
                End If
            Next
            'SERIE DI PARTICELLE CON UN SOLO RECORD
            If Trim(sTesto1) <> "" Then
                ScriviArchivio(CartellaJalraTro & "\ARCHIVI\particelle\", Libretto & itt & ".TXT", sTesto1)
            End If
        Next

        MsgBox("Fatto.")
    End Sub

    ''' <summary>
    ''' Renames every form from its contents: the folder is copied into the temp folder, its files
    ''' deleted, then each temp *.pdf is copied back under a name built from the first record. Only
    ''' files matching *.pdf are copied back.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click


        Dim ProposteArchivio As String = CartellaJalraTro & "\temp"
        Dim CARTELLA As String = "c:\fiducial\modulistica"
        Dim ss, ff As Object

        ' Kill raises an error when nothing matches the pattern, hence the Dir check first.
        If Dir(ProposteArchivio & "\*.*") <> "" Then Kill(ProposteArchivio & "\*.*")
        My.Computer.FileSystem.CopyDirectory(CARTELLA, ProposteArchivio, True)
        Kill(CARTELLA & "\*.*")

        'PER VERIFICARE SE LA PROPOSTA DEVE ESSERE QUI LA STESSA PROV DEL LIBRETTO
        Dim cartella1 As String = ProposteArchivio
        If System.IO.Directory.Exists(cartella1) Then
            Dim NomeProvincia As String

            For Each foundFile As String In System.IO.Directory.GetFiles(cartella1, "*.pdf")
              Try
                'SFORBICIA LA PROPOSTA AGGIORNATA

                PDF_Modulistica = My.Computer.FileSystem.ReadAllText(foundFile)
                EsplodiPDFPubblicoPregeo()

                If PDF_TempLibretto <> "" Then
                    'PER RISALIRE ALLA PROVINCIAPUNTATORE

                    ss = Split(PDF_TempLibretto & PDF_Proposta, vbCrLf)

                    FileRemoto = foundFile

                    ' ff holds the pipe-separated fields of the first line of booklet plus
                    ' proposal.
                    ff = Split(ss(0), "|")

                    ProvinciaDaComune(Mid(ff(3), 1, 4), NomeProvincia)

                    Dim Eredita As String

                    ' A six-digit ff(1) read as ddmmyy becomes "20" & yy & mm & dd, so "123456"
                    ' gives "20563412"; any other length is read as ddmmyyyy and reordered to
                    ' yyyymmdd.
                    If Len(ff(1)) = 6 Then
                        Eredita = "20" & Mid(ff(1), 5, 2) & Mid(ff(1), 3, 2) & Mid(ff(1), 1, 2) & "_" & ff(2) & "_MODULISTICA"
                    Else
                        Eredita = Mid(ff(1), 5, 4) & Mid(ff(1), 3, 2) & Mid(ff(1), 1, 2) & "_" & ff(2) & "_MODULISTICA"
                    End If
                    ' Mid(ff(3) & "_", 1, 5) keeps five characters, so "A123" gives "A123_" and
                    ' "ABC" gives "ABC_"; the name is TempProvincia, that piece, ff(4), "_" and
                    ' the date key.
                    FileLocale = TempProvincia & "_" & Mid(ff(3) & "_", 1, 5) & ff(4) & "_" & Eredita & ".PDF"

                    FileCopy(FileRemoto, CARTELLA & "\" & FileLocale)
                Else
                    FileCopy(foundFile, CARTELLA & "\" & Path.GetFileName(foundFile))
                End If
              Catch ex As Exception
                ' If a file fails to parse or has too few fields, it is copied back under its own
                ' name so it is not lost from the folder.
                FileCopy(foundFile, CARTELLA & "\" & Path.GetFileName(foundFile))
              End Try
            Next
        End If

        AggiornaElencoFile()

        Me.Text = "c:\fiducial\modulistica"
    End Sub

    Private Sub Modulistica_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        Dim aa As Integer, lll As Double
        lll = Me.Width
        ' Five equal columns with 10-pixel gaps: a width of 1080 gives aa = 200 and lefts 10, 220,
        ' 430, 640 and 850; the Double-to-Integer assignment rounds.
        aa = (lll - 80) / 5

        ListBox1.Width = aa
        ListBox1.Left = 10

        ListBox2.Width = aa
        ListBox2.Left = aa + 20
        ListBox2.Top = ListBox1.Top
        Label2.Left = ListBox2.Left

        ListBox4.Width = aa
        ListBox4.Left = (aa * 2) + 30
        ListBox4.Top = ListBox1.Top
        Label3.Left = ListBox4.Left


        ListBox5.Width = aa
        ListBox5.Left = (aa * 3) + 40
        ListBox5.Top = ListBox1.Top
        Label4.Left = ListBox5.Left


        ListBox6.Width = aa
        ListBox6.Left = (aa * 4) + 50
        ListBox6.Top = ListBox1.Top
        Label5.Left = ListBox6.Left

        ' All list heights follow ListBox1, which stops 5 pixels above the tool strip.
        ListBox1.Height = ToolStrip1.Top - ListBox1.Top - 5
        ListBox2.Height = ListBox1.Height
        ListBox4.Height = ListBox1.Height
        ListBox5.Height = ListBox1.Height
        ListBox6.Height = ListBox1.Height
    End Sub

    Private Sub ListBox6_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox6.SelectedIndexChanged

    End Sub

    Private Sub ListBox6_Click(sender As Object, e As EventArgs) Handles ListBox6.Click
        ' Opens the last report written by VerificaLibrettoMisure in the associated text viewer.
        System.Diagnostics.Process.Start(CartellaJalraTro & "\TEMP\Report.TXT")

    End Sub
End Class
