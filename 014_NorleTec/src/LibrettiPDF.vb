' A Windows form that keeps an archive of measurement-book files (PDF, DAT and others) in the
' ARCHIVI\LibrettiPDF folder under CartellaJalraTro and lets the user list, inspect, import and
' rename them. Every action loads the selected file's text into shared module-level variables such
' as PDF_Modulistica, PDF_TempLibretto and LibrettoSplit.Libretto, and then calls routines that
' read those variables. For a PDF, the text goes into PDF_Modulistica and EsplodiPDFPubblicoPregeo
' is called, and each caller then tests PDF_TempLibretto for an empty string before going on. Any
' import or rename ends with AggiornaListaLibretti, so the list always matches the folder.
Imports System.IO

Public Class LibrettiPDF
    ''' <summary>
    ''' Target type for the XmlSerializer in ReadXML; its public Title field maps to a Title
    ''' element.
    ''' </summary>
    Public Class Book
        Public Title As String
    End Class

    Private Sub LibrettiPDF_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The colour name comes from the registry settings for the application, with "White" when
        ' no value is stored.
        Dim Colore = GetSetting("JalraTroMappa", "Configura", "Colore", "White")
        Me.BackColor = Color.FromName(Colore)
        ' Enables the DragEnter and DragDrop handlers below.
        Me.AllowDrop = True
        AggiornaListaLibretti()
    End Sub
    ''' <summary>
    ''' Rebuilds ListBox1 from the archive folder, showing each file name in upper case, and puts
    ''' the folder path in the title bar.
    ''' </summary>
    Sub AggiornaListaLibretti()
        Me.Text = CartellaJalraTro & "\ARCHIVI\LibrettiPDF\"
        Me.ListBox1.Items.Clear() : Dim ArrayMoF, SS
        ' CreateDirectory does nothing if the folder already exists, so the GetFiles call below
        ' always has a folder to read.
        IO.Directory.CreateDirectory(CartellaJalraTro & "\ARCHIVI\LibrettiPDF\")
        For Each MoF As String In My.Computer.FileSystem.GetFiles(CartellaJalraTro & "\ARCHIVI\LibrettiPDF\")
            MoF = UCase(MoF)
            ' Slashes are turned into backslashes so the last piece of the split is the bare file
            ' name, e.g. "C:\X\ARCHIVI\LIBRETTIPDF\A.DAT" gives "A.DAT".
            ArrayMoF = Split(Replace(MoF, "/", "\"), "\") : Me.ListBox1.Items.Add(ArrayMoF(UBound(ArrayMoF)))
        Next
    End Sub

    ''' <summary>
    ''' Shows the selected file's lines in ListBox2 and, for DAT and PDF files only, the
    ''' verification report in ListBox3.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        ListBox2.Items.Clear()
        ' Cleared first so the empty-string check below cannot pass on text left over from an
        ' earlier selection.
        PDF_TempLibretto = ""
        FileRemoto = CartellaJalraTro & "\ARCHIVI\LibrettiPDF\" & ListBox1.Items(ListBox1.SelectedIndex)
        Dim Righe
        If Path.GetExtension(UCase(FileRemoto)) = ".DAT" Then
            PDF_TempLibretto = My.Computer.FileSystem.ReadAllText(FileRemoto)
        ElseIf Path.GetExtension(UCase(FileRemoto)) = ".PDF" Then
            PDF_Modulistica = My.Computer.FileSystem.ReadAllText(CartellaJalraTro & "\ARCHIVI\LibrettiPDF\" & ListBox1.Items(ListBox1.SelectedIndex))
            EsplodiPDFPubblicoPregeo()
        Else
            PDF_TempLibretto = My.Computer.FileSystem.ReadAllText(FileRemoto)
            Righe = Split(PDF_TempLibretto, vbCrLf)
            ListBox2.Items.AddRange(Righe)
            ListBox3.Items.Clear() : Exit Sub
        End If

        If PDF_TempLibretto = "" Then MsgBox("Il documento non contiene Libretto delle Misure!") : Exit Sub

        Righe = Split(PDF_TempLibretto, vbCrLf)
        ' The loop stops one short of the last element of the split, so the text after the final
        ' CrLf is not listed.
        For n = 0 To UBound(Righe) - 1
            ListBox2.Items.Add(Righe(n))
        Next

        LibrettoSplit.Libretto = PDF_TempLibretto
        VerificaLibrettoMisure()
        ' Report.TXT is read only after VerificaLibrettoMisure, and LibrettoSplit.Libretto must be
        ' set before that call.
        Dim s = My.Computer.FileSystem.ReadAllText(CartellaJalraTro & "\TEMP\Report.TXT")
        Righe = Split(s, vbCrLf)
        ListBox3.Items.Clear()
        ListBox3.Items.AddRange(Righe)

    End Sub

    ''' <summary>
    ''' The shell opens the folder in a separate window, and the list is refreshed at once without
    ''' waiting for it.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Process.Start(CartellaJalraTro & "\ARCHIVI\LibrettiPDF\")
        AggiornaListaLibretti()
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        ScattaUnaFoto()
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        ' Close ends the dialog, then Dispose frees the window.
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Copies the census model of the selected book to the clipboard as tab-separated text.
    ''' </summary>
    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        PDF_Modulistica = My.Computer.FileSystem.ReadAllText(CartellaJalraTro & "\ARCHIVI\LibrettiPDF\" & ListBox1.Items(ListBox1.SelectedIndex))
        ' The extension is taken from ListBox1.Text, the selected item's text, so a DAT file is
        ' used as the book directly and any other file is sent through EsplodiPDFPubblicoPregeo.
        If Path.GetExtension(UCase(ListBox1.Text)) = ".DAT" Then PDF_TempLibretto = PDF_Modulistica Else EsplodiPDFPubblicoPregeo()
        If PDF_TempLibretto = "" Then MsgBox("Il documento non contiene Libretto delle Misure!") : Exit Sub
        LibrettoSplit.Libretto = PDF_TempLibretto
        ' LibrettoSplit.Censuario is read only after EsplodiLibretto, which works on the Libretto
        ' value set just above.
        EsplodiLibretto()
        Dim txt = LibrettoSplit.Censuario
        ' Turning "|" into tabs makes each field land in its own column when pasted into a
        ' spreadsheet.
        txt = Replace(txt, "|", Chr(9))
        Clipboard.SetText(txt)
        MsgBox("Modello Censuario copiato!" & vbCrLf & vbCrLf & "Ora puoi incollarlo sullo Spreadsheet.")
    End Sub


    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        PDF_Modulistica = My.Computer.FileSystem.ReadAllText(CartellaJalraTro & "\ARCHIVI\LibrettiPDF\" & ListBox1.Items(ListBox1.SelectedIndex))
        If Path.GetExtension(UCase(ListBox1.Text)) = ".DAT" Then PDF_TempLibretto = PDF_Modulistica Else EsplodiPDFPubblicoPregeo()
        If PDF_TempLibretto = "" Then MsgBox("Il documento non contiene Libretto delle Misure!") : Exit Sub
        ' The text is written as ASCII, so any character outside that range is saved as "?", and
        ' the same temp file is overwritten on each use.
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\temp\Libretto.TXT", PDF_TempLibretto, False, System.Text.Encoding.ASCII)
        Dim Processo = Process.Start("NOTEPAD.EXE", CartellaJalraTro & "\temp\Libretto.TXT")
    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        Dim PathFile As String = CartellaJalraTro & "\ARCHIVI\LibrettiPDF\" & ListBox1.Items(ListBox1.SelectedIndex)
        ' Opens the archived file with the program the shell associates with its extension.
        Process.Start(PathFile)
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        PDF_Modulistica = My.Computer.FileSystem.ReadAllText(CartellaJalraTro & "\ARCHIVI\LibrettiPDF\" & ListBox1.Items(ListBox1.SelectedIndex))
        If Path.GetExtension(UCase(ListBox1.Text)) = ".DAT" Then PDF_TempLibretto = PDF_Modulistica Else EsplodiPDFPubblicoPregeo()
        If PDF_TempLibretto = "" Then MsgBox("Il documento non contiene Libretto delle Misure!") : Exit Sub
        ' provviso.TXT is written before the other module is activated so that the file is already
        ' there when it starts. Then this form closes.
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\provviso.TXT", PDF_TempLibretto, False, System.Text.Encoding.ASCII)
        ModuloDaAttivare = "JalraTroLibretti.EXE" : AttivaModulo() : Me.Close() : Me.Dispose()
    End Sub

#Region "Drag&Drop"
    Private Sub Form1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles MyBase.DragEnter
        ' Call On DragEnter for Allowing Drag and Drop
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub LibrettiPDF_DragDrop(sender As Object, e As DragEventArgs) Handles MyBase.DragDrop
        Try
            ' Only the first of the dropped files is used, with its quotes removed.
            Dim m = e.Data.GetData(DataFormats.FileDrop).GetValue(0).ToString
            Dim MoF = UCase(Replace(m, Chr(34), ""))
            ' The extension is the text after the last dot of the upper-cased path, e.g.
            ' "C:\A\B.PDF" gives "PDF".
            Dim s = Split(MoF, ".")

            If s(UBound(s)) = "PDF" Then
                PDF_Modulistica = My.Computer.FileSystem.ReadAllText(Replace(m, Chr(34), ""))
                EsplodiPDFPubblicoPregeo()
                If PDF_TempLibretto = "" Then MsgBox("Il documento non contiene Libretto delle Misure!") : Exit Sub
                ' A document with a non-empty PDF_Proposta is refused here and not copied.
                If PDF_Proposta <> "" Then MsgBox("Il documento contiene una Proposta di Aggiornamento!" & vbCrLf & vbCrLf & "Archiviare in Modulistica PDF!") : Exit Sub

                s = Split(Replace(MoF, "/", "\"), "\")
                ' The copy keeps the dropped file's name in upper case, because MoF was
                ' upper-cased above. FileCopy raises an error if the target is in use, and the
                ' Catch then reports it.
                FileCopy(Replace(m, Chr(34), ""), CartellaJalraTro & "\ARCHIVI\LibrettiPDF\" & s(UBound(s)))
                AggiornaListaLibretti()
                MoF = s(UBound(s))
                For n = 0 To ListBox1.Items.Count - 1
                    ' Selecting the new item fires ListBox1_SelectedIndexChanged, which loads the
                    ' book and its report.
                    If UCase(MoF) = UCase(ListBox1.Items(n)) Then ListBox1.SelectedIndex = n : Exit For
                Next
                MsgBox("File copiato!")
            Else
                MsgBox("Non è un documento PDF!")
            End If

        Catch ex As Exception
            ' Any failure while reading, checking or copying lands here with one generic message.
            MessageBox.Show("Errore durante Drag & Drop")
        End Try

    End Sub

#End Region


    Private Sub LibrettiPDF_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        NomeGuida = "51_GeoArchivio_LibrettoPDF.pdf" : ScaricaGuida()
        ' Setting Cancel stops the form's default help handling after the guide has been
        ' requested.
        e.Cancel = True
    End Sub

    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click
    End Sub

    ''' <summary>
    ''' Deserializes one Book from a fixed XML file path and shows its Title.
    ''' </summary>
    Sub ReadXML()
        Dim xs As New System.Xml.Serialization.XmlSerializer(GetType(Book))
        Dim rdr As New System.IO.StreamReader("c:\visura.xml")
        Dim books As Book = xs.Deserialize(rdr)
        MsgBox(books.Title)
    End Sub

    Private Sub ListBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox3.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Opens the report file that ListBox1_SelectedIndexChanged displayed, using the program
    ''' associated with TXT files.
    ''' </summary>
    Private Sub ListBox3_Click(sender As Object, e As EventArgs) Handles ListBox3.Click
        Dim PathFile As String = CartellaJalraTro & "\TEMP\Report.TXT"
        Process.Start(PathFile)
    End Sub

    ''' <summary>
    ''' Copies every DAT file at the top level of the Pregeo data folder into the archive under a
    ''' name built from its first line.
    ''' </summary>
    Private Sub ImportaDaPregeoDatiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportaDaPregeoDatiToolStripMenuItem.Click
        Dim cartella As String = "c:\pregeo\dati"
        Dim NomeComune As String
        ' Specifica il percorso della cartella da cui leggere i file DAT
        ' Verifica che la cartella esista
        If Dir(cartella, FileAttribute.Directory) <> "" Then
            ' Ottieni l'elenco dei file DAT nella cartella
            Dim files As String() = My.Computer.FileSystem.GetFiles(cartella, FileIO.SearchOption.SearchTopLevelOnly, "*.DAT").ToArray()
            ' Leggi ciascun file DAT e copialo in archivio
            For Each FileDat As String In files
                PDF_TempLibretto = My.Computer.FileSystem.ReadAllText(FileDat)
                If PDF_TempLibretto <> "" Then
                    Dim Righe As Object = Split(PDF_TempLibretto, vbCrLf)
                    FileRemoto = FileDat
                    ' The first line is split on "|". Fields 1 to 4 feed the new name, so the line
                    ' needs at least five fields.
                    Dim f As Object = Split(Righe(0), "|")
                    ' TempProvincia, used for the name below, is read after this call, which gets
                    ' the first four characters of field 3.
                    ProvinciaDaComune(Mid(f(3), 1, 4), NomeComune)
                    Dim FileLocaleRCGF As String
                    ' Field 1 is reordered to year-month-day. With six characters, a two-digit
                    ' year above 88 gets "19" and any other gets "20": "150389" becomes "19890315"
                    ' and "150321" becomes "20210315". Otherwise "15032021" becomes "20210315".
                    If Len(f(1)) = 6 Then
                        If Val(Strings.Right(f(1), 2)) > 88 Then
                            FileLocaleRCGF = "19" & Mid(f(1), 5, 2) & Mid(f(1), 3, 2) & Mid(f(1), 1, 2) & "_" & f(2)
                        Else
                            FileLocaleRCGF = "20" & Mid(f(1), 5, 2) & Mid(f(1), 3, 2) & Mid(f(1), 1, 2) & "_" & f(2)
                        End If
                    Else
                        FileLocaleRCGF = Mid(f(1), 5, 4) & Mid(f(1), 3, 2) & Mid(f(1), 1, 2) & "_" & f(2)
                    End If
                    ' Padding field 3 with "_" and keeping five characters turns a four-character
                    ' code like "A123" into "A123_". A longer code is cut to its first five
                    ' characters.
                    FileLocale = TempProvincia & "_" & Mid(f(3) & "_", 1, 5) & f(4) & "_" & FileLocaleRCGF & ".DAT"
                    ' Specifica il percorso completo per il file di destinazione
                    ' Copia il file nella cartella di destinazione
                    FileCopy(FileRemoto, CartellaJalraTro & "\archivi\librettipdf\" & FileLocale)
                End If
            Next
            AggiornaListaLibretti()
        End If
    End Sub
    ''' <summary>
    ''' Imports one PDF chosen by the user, only if it yields a measurement book, and archives it
    ''' under its upper-cased file name.
    ''' </summary>
    Private Sub ImportaLibrettoSingoloToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportaLibrettoSingoloToolStripMenuItem.Click
        Dim dialog As New OpenFileDialog()
        PDF_TempLibretto = ""
        ' Imposta il titolo della finestra di dialogo
        dialog.Title = "Seleziona Libretto PDF"
        ' Imposta il filtro dei file da visualizzare
        dialog.Filter = "PDF files (*.PDF)|*.PDF"
        ' Imposta l'indice del filtro dei file selezionato per impostazione predefinita
        dialog.FilterIndex = 1
        ' Imposta l'opzione per ripristinare la directory corrente alla chiusura della finestra di dialogo
        dialog.RestoreDirectory = False

        ' Visualizza la finestra di dialogo e controlla il risultato
        If dialog.ShowDialog() = DialogResult.OK Then
            Me.Refresh()
            Dim PathFileSelezionato = dialog.FileName ' memorizza il PATH & Nome del file selezionato
            PDF_Modulistica = My.Computer.FileSystem.ReadAllText(PathFileSelezionato)
            EsplodiPDFPubblicoPregeo()
            If PDF_TempLibretto = "" Then MsgBox("Il documento non contiene Libretto delle Misure!") : Exit Sub
            Dim arrNameFile = Split(Replace(PathFileSelezionato, "/", "\"), "\")
            FileCopy(PathFileSelezionato, CartellaJalraTro & "\ARCHIVI\LibrettiPDF\" & UCase(arrNameFile(UBound(arrNameFile))))
        End If
        ' The list is refreshed even when the dialog is cancelled or the file is rejected.
        AggiornaListaLibretti()
    End Sub

    ''' <summary>
    ''' Same procedure as the DAT import, but for BCK files. The copies are still named with a .DAT
    ''' extension, so they are then handled as DAT books.
    ''' </summary>
    Private Sub ImportaDaPregeoDatiBCKToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportaDaPregeoDatiBCKToolStripMenuItem.Click
        Dim cartella As String = "c:\pregeo\dati"
        Dim NomeComune As String
        ' Specifica il percorso della cartella da cui leggere i file BCK
        ' Verifica che la cartella esista
        If Dir(cartella, FileAttribute.Directory) <> "" Then
            ' Ottieni l'elenco dei file BCK nella cartella
            Dim files As String() = My.Computer.FileSystem.GetFiles(cartella, FileIO.SearchOption.SearchTopLevelOnly, "*.BCK").ToArray()
            ' Leggi ciascun file BCK e copialo in archivio
            For Each FileDat As String In files
                PDF_TempLibretto = My.Computer.FileSystem.ReadAllText(FileDat)
                If PDF_TempLibretto <> "" Then
                    Dim Righe As Object = Split(PDF_TempLibretto, vbCrLf)
                    FileRemoto = FileDat
                    Dim f As Object = Split(Righe(0), "|")
                    ProvinciaDaComune(Mid(f(3), 1, 4), NomeComune)
                    Dim FileLocaleRCGF As String
                    If Len(f(1)) = 6 Then
                        If Val(Strings.Right(f(1), 2)) > 88 Then
                            FileLocaleRCGF = "19" & Mid(f(1), 5, 2) & Mid(f(1), 3, 2) & Mid(f(1), 1, 2) & "_" & f(2)
                        Else
                            FileLocaleRCGF = "20" & Mid(f(1), 5, 2) & Mid(f(1), 3, 2) & Mid(f(1), 1, 2) & "_" & f(2)
                        End If
                    Else
                        FileLocaleRCGF = Mid(f(1), 5, 4) & Mid(f(1), 3, 2) & Mid(f(1), 1, 2) & "_" & f(2)
                    End If
                    FileLocale = TempProvincia & "_" & Mid(f(3) & "_", 1, 5) & f(4) & "_" & FileLocaleRCGF & ".DAT"
                    ' Specifica il percorso completo per il file di destinazione
                    ' Copia il file nella cartella di destinazione
                    FileCopy(FileRemoto, CartellaJalraTro & "\archivi\librettipdf\" & FileLocale)
                End If
            Next
            AggiornaListaLibretti()
        End If
    End Sub

    ''' <summary>
    ''' Renames the whole archive. It empties TEMP, copies the archive into TEMP, empties the
    ''' archive, and then copies each file back under a normalized name or its own name.
    ''' </summary>
    Private Sub PuliziaLibrettiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PuliziaLibrettiToolStripMenuItem.Click
        Dim tmp = Dir(CartellaJalraTro & "\TEMP\*.*")
        ' Kill with a wildcard raises an error when nothing matches, so it runs only when Dir has
        ' found a file.
        If tmp <> "" Then Kill(CartellaJalraTro & "\TEMP\*.*")
        ' The copy into TEMP must finish before the archive is emptied on the next lines, or the
        ' files would be lost.
        My.Computer.FileSystem.CopyDirectory(CartellaJalraTro & "\archivi\librettipdf", CartellaJalraTro & "\temp\", True)
        tmp = Dir(CartellaJalraTro & "\archivi\librettipdf\*.*")
        If tmp <> "" Then Kill(CartellaJalraTro & "\archivi\librettipdf\*.*")

        ' TEMP now also loses any earlier Report.TXT, and every file found there is processed, not
        ' only archived books.
        Dim cartella = CartellaJalraTro & "\temp"
        Dim NomeComune As String
        ' Specifica il percorso della cartella da cui leggere i libretti
        ' Verifica che la cartella esista
        If Directory.Exists(cartella) Then
            ' Ottieni l'elenco dei file nella cartella
            Dim files As String() = Directory.GetFiles(cartella, "*.*")
            ' Leggi ciascun file e ricopialo in archivio con il nome normalizzato
            For Each FileDat As String In files
                If Path.GetExtension(UCase(FileDat)) = ".PDF" Then
                    PDF_Modulistica = My.Computer.FileSystem.ReadAllText(FileDat)
                    EsplodiPDFPubblicoPregeo()
                Else
                    PDF_TempLibretto = My.Computer.FileSystem.ReadAllText(FileDat)
                End If
                If PDF_TempLibretto <> "" Then
                    ' Only text containing "0|" is renamed and copied back. Any other file is
                    ' copied back under its own name.
                    If InStr(PDF_TempLibretto, "0|") > 0 Then
                        Dim Righe As Object = Split(PDF_TempLibretto, vbCrLf)
                        FileRemoto = FileDat
                        Dim f As Object = Split(Righe(0), "|")
                        ' Fewer than five fields leaves no field 4 for the name, so the file goes
                        ' back unchanged.
                        If UBound(f) < 4 Then RicopiaOriginale(FileDat) : Continue For
                        ProvinciaDaComune(Mid(f(3), 1, 4), NomeComune)
                        Dim FileLocaleRCGF As String
                        If Len(f(1)) = 6 Then
                            If Val(Strings.Right(f(1), 2)) > 88 Then
                                FileLocaleRCGF = "19" & Mid(f(1), 5, 2) & Mid(f(1), 3, 2) & Mid(f(1), 1, 2) & "_" & f(2)
                            Else
                                FileLocaleRCGF = "20" & Mid(f(1), 5, 2) & Mid(f(1), 3, 2) & Mid(f(1), 1, 2) & "_" & f(2)
                            End If
                        Else
                            FileLocaleRCGF = Mid(f(1), 5, 4) & Mid(f(1), 3, 2) & Mid(f(1), 1, 2) & "_" & f(2)
                        End If
                        ' Unlike the imports, no extension is added here. The source file's own
                        ' extension is appended at the copy below.
                        FileLocale = TempProvincia & "_" & Mid(f(3) & "_", 1, 5) & f(4) & "_" & FileLocaleRCGF
                        ' Names longer than 50 characters are reported, and that file is copied
                        ' back under its own name.
                        If Len(FileLocale) > 50 Then MsgBox(FileDat & vbCrLf & FileLocale) : RicopiaOriginale(FileDat) : Continue For
                        ' Specifica il percorso completo per il file di destinazione
                        ' Copia il file nella cartella di destinazione
                        FileCopy(FileDat, CartellaJalraTro & "\archivi\librettipdf\" & FileLocale & Path.GetExtension(FileDat))
                    Else
                        RicopiaOriginale(FileDat)
                    End If
                Else
                    RicopiaOriginale(FileDat)
                End If
            Next
            AggiornaListaLibretti()
        End If
    End Sub

    ''' <summary>
    ''' Copies a file from TEMP back into the archive under its unchanged file name.
    ''' </summary>
    Private Sub RicopiaOriginale(FileDat As String)
        FileCopy(FileDat, CartellaJalraTro & "\archivi\librettipdf\" & Path.GetFileName(FileDat))
    End Sub

End Class
