' Menu and toolbar handlers for the All2All form, working on ListBox1 (point lines), ListBox2 (the
' field book lines) and DataGridView1. Most editing handlers take an undo snapshot with
' SalvaUndoRedo and then run one list transform, while the Redo and Ripristina items move
' IndiceNumeroUnivoco and reload a snapshot through CaricaUndoRedo. Loading handlers fill the
' lists from an XYZ file and its same-named DAT file, from clipboard text or from a table under
' CartellaJalraTro. The two export handlers clean the list, fill the grid, empty the TEMP folder,
' write point and field book text in ASCII and copy any EMP/PNG pair, then either call PerDioptra
' or start RenlaTia.EXE and wait for it. FileRemoto and ToolStripLabel1.Text are shared state: the
' XYZ loader sets them and the exports read them.
Imports System.IO
Partial Public Class All2All
    Inherits System.Windows.Forms.Form

    Private Sub RedoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RedoToolStripMenuItem.Click
        ' Redo steps the snapshot index down and Ripristina steps it up, and each then reloads
        ' through CaricaUndoRedo; this handler does no range check on the index.
        IndiceNumeroUnivoco -= 1
        CaricaUndoRedo()
    End Sub

    Private Sub RipristinaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RipristinaToolStripMenuItem.Click
        IndiceNumeroUnivoco += 1
        CaricaUndoRedo()
    End Sub

    Private Sub SpaziInVirgolaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SpaziInVirgolaToolStripMenuItem.Click
        ' Every transform handler from here on takes the snapshot before it changes ListBox1, so
        ' an undo returns the list to how it was before the command.
        SalvaUndoRedo()
        SpaziInVirgola()
    End Sub

    Private Sub TabiInVirgolaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TabiInVirgolaToolStripMenuItem.Click
        SalvaUndoRedo()
        TabInVirgola()
    End Sub

    Private Sub PuntoeVirgolaInVirgolaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PuntoeVirgolaInVirgolaToolStripMenuItem.Click
        SalvaUndoRedo()
        PuntoEVirgolaInVirgola()
    End Sub

    Private Sub UnderscoreInVirgolaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UnderscoreInVirgolaToolStripMenuItem.Click
        SalvaUndoRedo()
        UnderscoreInVirgola()
    End Sub

    Private Sub PipeInVirgolaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PipeInVirgolaToolStripMenuItem.Click
        SalvaUndoRedo()
        PipeInVirgola()
    End Sub

    Private Sub PuntoInVirgolaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PuntoInVirgolaToolStripMenuItem.Click
        SalvaUndoRedo()
        PuntoInVirgola()
    End Sub

    Private Sub TABInPuntoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TABInPuntoToolStripMenuItem.Click
        SalvaUndoRedo()
        TabInPunto()
    End Sub

    Private Sub VirgolaInPipeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VirgolaInPipeToolStripMenuItem.Click
        SalvaUndoRedo()
        VirgolaInPipe()
    End Sub

    Private Sub VirgolaInPuntoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VirgolaInPuntoToolStripMenuItem.Click
        SalvaUndoRedo()
        VirgolaInPunto()
    End Sub

    Private Sub VirgolaInTABToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VirgolaInTABToolStripMenuItem.Click
        SalvaUndoRedo()
        VirgolaInTab()
    End Sub

    Private Sub EliminaRigheVuoteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EliminaRigheVuoteToolStripMenuItem.Click
        SalvaUndoRedo()
        EliminaRigheVuote()
    End Sub

    Private Sub SostituisciConToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SostituisciConToolStripMenuItem.Click
        SalvaUndoRedo()
        Sostituisci2VirgoleCon1()
    End Sub

    Private Sub SpaziEstremiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SpaziEstremiToolStripMenuItem.Click
        SalvaUndoRedo()
        EliminaSpaziEstremi()
    End Sub

    Private Sub VirgoleADestraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VirgoleADestraToolStripMenuItem.Click
        SalvaUndoRedo()
        RimuoviVirgoleADestra()
    End Sub

    Private Sub VirgoleASinistraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VirgoleASinistraToolStripMenuItem.Click
        SalvaUndoRedo()
        RimuoviVirgoleASinistra()
    End Sub

    Private Sub VirgoletteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VirgoletteToolStripMenuItem.Click
        SalvaUndoRedo()
        EliminaVirgolette()
    End Sub

    Private Sub ToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem5.Click
        SalvaUndoRedo()
        Quota9999in0()
    End Sub

    Private Sub TrimSuCampiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TrimSuCampiToolStripMenuItem.Click
        SalvaUndoRedo()
        TrimSuCampi()
    End Sub

    Private Sub RicomponiDEscrizioneToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RicomponiDEscrizioneToolStripMenuItem.Click
        SalvaUndoRedo()
        RicomponiDescrizione()
    End Sub

    Private Sub CampoADXToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CampoADXToolStripMenuItem.Click
        SalvaUndoRedo()
        RimuoviCampoADX()
    End Sub

    Private Sub CampoASXToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CampoASXToolStripMenuItem.Click
        SalvaUndoRedo()
        RimuoviCampoASX()
    End Sub

    Private Sub AggiungiVirgolaASXToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AggiungiVirgolaASXToolStripMenuItem.Click
        SalvaUndoRedo()
        AggiungiVirgoleASinistra()
    End Sub

    Private Sub AggiungiVirgolaADXToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AggiungiVirgolaADXToolStripMenuItem.Click
        SalvaUndoRedo()
        AggiungiVirgoleADestra()
    End Sub

    Private Sub SpostaCampoDXASXToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SpostaCampoDXASXToolStripMenuItem.Click
        SalvaUndoRedo()
        SpostaCampoDXaSX()
    End Sub

    Private Sub SpostaCampoADXToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SpostaCampoADXToolStripMenuItem.Click
        SalvaUndoRedo()
        SpostaCampoADX()
    End Sub


    Private Sub SpostaCampoASXToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SpostaCampoASXToolStripMenuItem.Click
        SalvaUndoRedo()
        SpostaCampoASX()
    End Sub

    Private Sub NordEstToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NordEstToolStripMenuItem.Click
        SalvaUndoRedo()
        Nord_Est()
    End Sub

    Private Sub SimboliCatastaliToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SimboliCatastaliToolStripMenuItem.Click
        SalvaUndoRedo()
        EliminaSimboliDaPunti()
    End Sub

    ''' <summary>
    ''' Strips a marker character that sits right before any comma, in every field and not just the
    ''' first. For example, "12#,100,200" becomes "12,100,200". Replace compares case-sensitively,
    ''' so "l," is kept. The passes run in sequence, so "5#*,1" becomes "5#,1", because the "#,"
    ''' pass has already run when "*," is removed.
    ''' </summary>
    Sub EliminaSimboliDaPunti()
        Dim ItemText As String
        Dim i As Integer
        ' Rimuove i simboli catastali posti prima della virgola

        For i = 0 To ListBox1.Items.Count - 1
            ' Items are read as strings and written back at the same index, so the list length and
            ' order stay the same.
            ItemText = ListBox1.Items(i)
            ItemText = Replace(ItemText, "#,", ",")
            ItemText = Replace(ItemText, "*,", ",")
            ItemText = Replace(ItemText, "@,", ",")
            ItemText = Replace(ItemText, "L,", ",")
            ItemText = Replace(ItemText, "%,", ",")
            ListBox1.Items(i) = ItemText
        Next

    End Sub


    Private Sub ToponimiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToponimiToolStripMenuItem.Click
        SalvaUndoRedo()
        EliminaToponimi()
    End Sub
    ''' <summary>
    ''' Removes every line whose first comma-separated field ends with an uppercase "T", for example
    ''' "12T,100,200". The loop runs from the last index down so that RemoveAt does not shift items
    ''' that are still to be checked. Split always returns at least one element, so an empty line
    ''' gives an empty first field and is kept.
    ''' </summary>
    Sub EliminaToponimi()
        Dim splitStrings As Object
        Dim j As Integer


        ' Cicla sulla listbox1
        For j = ListBox1.Items.Count - 1 To 0 Step -1

            ' Spezza la stringa con separatore la Virgola
            splitStrings = Split(ListBox1.Items.Item(j), ",")
            ' Se il 1° campo Termina per "T" lo elimina

            If Microsoft.VisualBasic.Right((splitStrings(0)), 1) = "T" Then

                ' Cancella la stringa selezionata se ha il simbolo "T"
                ListBox1.Items.RemoveAt(j)

            End If
        Next

    End Sub

    Private Sub EliminaSimboliToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EliminaSimboliToolStripMenuItem.Click
        SalvaUndoRedo()
        EliminaSimboli()
    End Sub
    ''' <summary>
    ''' Works like EliminaToponimi but removes lines whose first field ends with an uppercase "S".
    ''' Lowercase "s" does not match, and the loop also runs backward so that removals do not skip
    ''' items.
    ''' </summary>
    Sub EliminaSimboli()
        Dim splitStrings As Object
        Dim j As Integer

        ' Cicla sulla listbox1
        For j = ListBox1.Items.Count - 1 To 0 Step -1

            ' Spezza la stringa con separatore la Virgola
            splitStrings = Split(ListBox1.Items.Item(j), ",")
            ' Se il 1° campo Termina per "S" lo elimina

            If Microsoft.VisualBasic.Right((splitStrings(0)), 1) = "S" Then

                ' Cancella la stringa selezionata se ha il simbolo "S"
                ListBox1.Items.RemoveAt(j)

            End If
        Next
    End Sub

    Private Sub GuidaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GuidaToolStripMenuItem.Click
        ' The guide address is handed to the shell, so whatever handler the system has for it
        ' opens the guide. The form keeps running.
        System.Diagnostics.Process.Start("https://docs.example/guida/All2All.pdf")
    End Sub


    Private Sub ToolStripMenuItem6_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem6.Click
        ' MACRO is shown modally, so this handler does not return until that dialog closes.
        MACRO.ShowDialog()
    End Sub

    Private Sub CopiaPerVallatraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopiaPerDioptraToolStripMenuItem.Click
        ' No undo snapshot is taken here, even though the export removes blank lines from ListBox1
        ' before it fills the grid.
        ESportaxVallatra()
    End Sub


    ''' <summary>
    ''' Cleans the list, fills the grid and then writes the points and the field book to the export
    ''' folders before handing off to PerDioptra. A grid with RowCount = 1 is treated as empty, and
    ''' in that case nothing is written or deleted.
    ''' </summary>
    Sub ESportaxVallatra()

        Dim i As Integer

        ' Blank lines are removed first and InviaTabella runs next. The RowCount test below judges
        ' the grid as it stands after that call.
        EliminaRigheVuote()
        InviaTabella()
        ' Controlla che il file sia vuoto

        If DataGridView1.RowCount = 1 Then
            MsgBox("Tabella vuota!" & vbCrLf & vbCrLf & "Utilizzare il comando ''Invio a Tabella''" & vbCrLf & "o usa separatori Virgola.")

        Else

            ' FileRemoto is a shared field and is overwritten here. Only its folder and base name
            ' are used below, to build CopiaInFile.DAT, .EMP and .PNG under
            ' MyDocuments\dp2000\temp. The .TXT itself is not written here.
            FileRemoto = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\dp2000\temp\CopiaInFile.TXT"

            Dim TestoStampato As String
            Dim TestoCSV As String = ""
            TestoStampato = ""


            ' Esporta la tabella in formato CSV con "virgola" come separatore
            ' +++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

            For i = 0 To DataGridView1.RowCount - 2
                ' The loop stops at RowCount - 2, so it leaves out the last grid row, the same row
                ' whose presence alone the RowCount = 1 test treats as empty. Cells 0 to 4 are
                ' written in order, so a row "12 | 100.5 | 200.7 | 5 | x" gives
                ' "12,100.5,200.7,5,x".
                TestoStampato = TestoStampato & DataGridView1.Rows(i).Cells(0).Value & "," & DataGridView1.Rows(i).Cells(1).Value & "," & DataGridView1.Rows(i).Cells(2).Value & "," & DataGridView1.Rows(i).Cells(3).Value & "," & DataGridView1.Rows(i).Cells(4).Value & vbCrLf
            Next i

            ' CANCELLA TUTTI I FILE NELLA CARTELLA  "TEMP"
            ' ---------------------------------------------------------------------
            If Dir(CartellaJalraTro & "\TEMP\" & "*.*") <> "" Then

                ' Every file in CartellaJalraTro\TEMP is deleted before the new files are written,
                ' so nothing from an earlier export survives there. The text is built first, so a
                ' failure here leaves no half-written files.
                Kill(CartellaJalraTro & "\TEMP\" & "*.*") ' cancella il file

            End If


            ' The file is overwritten, not appended to. With ASCII encoding, any character outside
            ' ASCII is written as "?".
            My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\TEMP\ESPORTA_PUNTI_ELABORATI.TXT", TestoStampato, False, System.Text.Encoding.ASCII)

            ' SALVA IL LIBRETTO DEL RILIEVO IN "ESPORTA_LIBRETTO.TXT". LO RIMANDANO ANCHE A VALLATRA
            ' ******************************************************************************************
            TestoStampato = ""
            ' The field book is joined line by line with CRLF after each line, so a non-empty list
            ' always ends with a trailing line break.
            For i = 0 To ListBox2.Items.Count - 1

                TestoStampato = TestoStampato & ListBox2.Items(i) & vbCrLf

            Next

            ' The same field book text goes to two places: the TEMP folder and the .DAT beside
            ' CopiaInFile. It is written even when ListBox2 is empty, which gives an empty file.
            My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\temp\ESPORTA_LIBRETTO.TXT", TestoStampato, False, System.Text.Encoding.ASCII)
            My.Computer.FileSystem.WriteAllText(Path.ChangeExtension(FileRemoto, "DAT"), TestoStampato, False, System.Text.Encoding.ASCII)

            ' ORA COPIA in CartellaJalraTro il File Estratto o EMP
            ' ****************************************************************

            Dim NomeFile As String

            ' The label may carry line breaks. They are removed because the text is then compared
            ' against "ESTRATTO" and otherwise used as a file path.
            NomeFile = ToolStripLabel1.Text
            NomeFile = Replace(NomeFile, vbCrLf, "")

            ' UCase makes the check case-insensitive. In that case no EMP/PNG is copied, and any
            ' left in the target folder are deleted so they cannot be paired with this export.
            If UCase(NomeFile) = "ESTRATTO" Then

                If Dir(Path.ChangeExtension(FileRemoto, "EMP")) <> "" Then
                    Kill(Path.ChangeExtension(FileRemoto, "EMP"))
                End If

                If Dir(Path.ChangeExtension(FileRemoto, "PNG")) <> "" Then
                    Kill(Path.ChangeExtension(FileRemoto, "PNG"))
                End If



            Else

                ' Se presente in Cartella di elaborazione copia il file associato
                If Dir(Path.ChangeExtension(NomeFile, "EMP")) <> "" Then

                    ' Path.ChangeExtension swaps only the extension, so a label "C:\lavori\a.emp"
                    ' looks for "C:\lavori\a.EMP" and "C:\lavori\a.PNG". Each one is copied only
                    ' if it exists.
                    FileCopy(Path.ChangeExtension(NomeFile, "EMP"), Path.ChangeExtension(FileRemoto, "EMP"))

                End If

                ' Se presente in Cartella di elaborazione copia il file associato
                If Dir(Path.ChangeExtension(NomeFile, "PNG")) <> "" Then

                    FileCopy(Path.ChangeExtension(NomeFile, "PNG"), Path.ChangeExtension(FileRemoto, "PNG"))

                End If


            End If

            ' PerDioptra runs only after every file above has been written, so it sees the
            ' finished set.
            PerDioptra()

        End If

    End Sub

    Private Sub EsportaDXFToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripButton2_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton2.Click

        ' The toolbar button goes directly to EspDXF, with no undo snapshot and no list cleanup
        ' here.
        EspDXF()

    End Sub

    Private Sub ToolStripButton4_Click_1(sender As Object, e As EventArgs)

    End Sub

    Private Sub ESPLODILIBRETTOToolStripMenuItem_Click(sender As Object, e As EventArgs)


    End Sub

    Private Sub DisassociaLibrettoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DisassociaLibrettoToolStripMenuItem.Click

    End Sub


    Private Sub ToolStripMenuItem7_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem7.Click
        ' Snapshot first, as with the other transforms, then field-level trimming.
        SalvaUndoRedo()
        EliminaSpaziEstremiCampi()
    End Sub

    Private Sub ToolStripMenuItem8_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem8.Click

        ' Apre il file Xyz di Pregeo senza elaborazioni
        ' --------------------------------------------------------
        Dim t As Object
        ' Loads an XYZ file into ListBox1 and runs the cleanup chain on it. If a same-named .DAT
        ' exists, it also loads that as the field book.
        Dim openFileDialog1 As New OpenFileDialog

        ' The grid is reset before the dialog opens, so it is empty even when the user cancels.
        DataGridView1.RowCount = 1

        ' Crea il filtro per filtrare i file XYZ
        openFileDialog1.Filter = "File XYZ Pregeo (*.XYZ)|*.XYZ"
        openFileDialog1.FilterIndex = 1
        openFileDialog1.RestoreDirectory = False

        ' On cancel nothing else changes: ListBox1, ListBox2, FileRemoto and the label keep their
        ' previous values.
        If openFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' svuota la listbox1
            ListBox1.Items.Clear()

            FileRemoto = openFileDialog1.FileName
            TextFile = My.Computer.FileSystem.ReadAllText(FileRemoto)
            ' One Replace pass turns each pair of CRLFs into one, but three in a row still leave
            ' one blank line ("a" CRLF CRLF CRLF "b" becomes "a" CRLF CRLF "b"). EliminaRigheVuote
            ' below removes those.
            TextFile = Replace(TextFile, vbCrLf & vbCrLf, vbCrLf)

            t = Split(TextFile, vbCrLf)
            ListBox1.Items.AddRange(t)
            ' The form title shows the full path of the loaded file.
            Text = FileRemoto


            ' Elimina gli spazi estremi e pone i campi separati da una virgola
            ' -------------------------------------------------------------
            EliminaRigheVuote()
            Nord_Est()
            EliminaSpaziEstremiCampi()

            ' Apri il file *.DAT che contiene il database esportato da PREGEO
            '-------------------------------------------------------------------
            If Dir(Path.ChangeExtension(FileRemoto, "DAT")) <> "" Then

                ' This local TextFile hides the form-level TextFile inside the If block, so the
                ' form field keeps the XYZ text and the DAT text goes only to Libretto and
                ' ListBox2.
                Dim TextFile As String = My.Computer.FileSystem.ReadAllText(Path.ChangeExtension(FileRemoto, "DAT"))
                Pregeo.LibrettoSplit.Libretto = TextFile        '  (Carica la variabile TextFile in Libretto)
                t = Split(TextFile, vbCrLf)
                ListBox2.Items.Clear()
                ListBox2.Items.AddRange(t)

            Else

                ' A missing .DAT only raises a message. The points stay loaded, and ListBox2 keeps
                ' whatever it held before.
                MsgBox("Non è stato trovato il Libretto delle Misure: " & vbCrLf & Path.ChangeExtension(FileRemoto, "DAT") & vbCrLf & "Esportarlo da Pregeo in questa cartella!")

            End If


            ' Visualizza il nome del file
            ' --------------------------------------------------
            If Dir(Path.ChangeExtension(FileRemoto, "EMP")) <> "" And Dir(Path.ChangeExtension(FileRemoto, "PNG")) <> "" Then
                ToolStripLabel1.Text = Path.ChangeExtension(FileRemoto, "EMP")
            End If


        End If

    End Sub

    Private Sub AggiungiToolStripMenuItem2_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub IncollaLibrettoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IncollaLibrettoToolStripMenuItem.Click
        Dim t As Object

        ' Without text on the clipboard, the field book and Libretto are left as they were.
        If Clipboard.ContainsText() Then

            ' The clipboard text is stored whole in Libretto and also split on CRLF into ListBox2,
            ' so both hold the same field book.
            Dim TextFile As String = Clipboard.GetText()
            Pregeo.LibrettoSplit.Libretto = TextFile        '  (Carica la variabile TextFile in Libretto)
            t = Split(TextFile, vbCrLf)
            ListBox2.Items.Clear()
            ListBox2.Items.AddRange(t)
        End If


    End Sub

    Private Sub ToolStripMenuItem9_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem9.Click
        Dim t As Object

        ' DecodificaElaborazionePregeo runs first. The table is loaded only if All2All.TXT exists,
        ' and then it replaces ListBox1 completely.
        DecodificaElaborazionePregeo()
        ' Apre la tabella per i punti in Gauss-Boaga
        '--------------------------------------------------------------
        If Dir(CartellaJalraTro & "\risorse\cfg\All2All.TXT") <> "" Then

            Dim TextFile As String = My.Computer.FileSystem.ReadAllText(CartellaJalraTro & "\risorse\cfg\All2All.TXT")
            t = Split(TextFile, vbCrLf)
            ListBox1.Items.Clear()
            ListBox1.Items.AddRange(t)

            EliminaRigheVuote()

        End If

    End Sub

    Private Sub ToolStripButton4_Click_2(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripButton4_Click_3(sender As Object, e As EventArgs)

    End Sub

    Private Sub ListBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox2.SelectedIndexChanged

    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub ToolStripButton6_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton6.Click

        Dim i As Integer

        ' Blank lines are removed before the snapshot, so an undo after this export restores the
        ' list without them.
        EliminaRigheVuote()
        ' Elimina le h=9999 e le sostituisce con la quota =0.000
        SalvaUndoRedo()
        Quota9999in0()

        InviaTabella()
        ' Controlla che il file sia vuoto

        If DataGridView1.RowCount = 1 Then
            MsgBox("Tabella vuota!" & vbCrLf & vbCrLf & "Utilizzare il comando ''Invio a Tabella''" & vbCrLf & "o usa separatori Virgola.")

        Else

            Dim TestoStampato As String
            Dim TestoStampato2 As String = ""


            ' Esporta la tabella in formato CSV con "virgola" come separatore
            ' +++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

            For i = 0 To DataGridView1.RowCount - 2
                ' Columns 1 and 2 are swapped here, unlike the other export. A row "12 | 100.5 |
                ' 200.7 | 5 | x" is written as "12,200.7,100.5,5,x".
                TestoStampato2 = TestoStampato2 & DataGridView1.Rows(i).Cells(0).Value & "," & DataGridView1.Rows(i).Cells(2).Value & "," & DataGridView1.Rows(i).Cells(1).Value & "," & DataGridView1.Rows(i).Cells(3).Value & "," & DataGridView1.Rows(i).Cells(4).Value & vbCrLf
            Next i



            ' CANCELLA TUTTI I FILE NELLA CARTELLA  "TEMP"
            ' ---------------------------------------------------------------------
            If Dir(CartellaJalraTro & "\TEMP\" & "*.*") <> "" Then

                ' This clears the whole TEMP folder, including the files from the other export,
                ' before TEMP.CSV is written.
                Kill(CartellaJalraTro & "\TEMP\" & "*.*") ' cancella il file

            End If

            ' FileRemoto now points to TEMP.CSV. The .DAT, .EMP and .PNG targets below come from
            ' it, and it is passed to RenlaTia.
            FileRemoto = CartellaJalraTro & "\TEMP\TEMP.CSV"

            My.Computer.FileSystem.WriteAllText(FileRemoto, TestoStampato2, False, System.Text.Encoding.ASCII)

            ' SALVA IL LIBRETTO DEL RILIEVO IN "ESPORTA_LIBRETTO.TXT"
            ' ******************************************************************************************
            TestoStampato = ""
            For i = 0 To ListBox2.Items.Count - 1

                TestoStampato = TestoStampato & ListBox2.Items(i) & vbCrLf

            Next

            ' The .DAT is written only when ListBox2 has at least one item, because each item adds
            ' a CRLF and makes the text non-empty.
            If TestoStampato <> "" Then
                My.Computer.FileSystem.WriteAllText(Path.ChangeExtension(FileRemoto, "DAT"), TestoStampato, False, System.Text.Encoding.ASCII)
            End If

            ' ORA COPIA in CartellaJalraTro il File Estratto o EMP
            ' ****************************************************************

            Dim NomeFile As String

            ' Unlike the other export, the label text is used as it is, without removing line
            ' breaks.
            NomeFile = ToolStripLabel1.Text
            ' Copied only when the label names an extract whose EMP and PNG both exist ("Estratto"
            ' and the default "Out DXF" name none).
            If File.Exists(NomeFile) And File.Exists(Path.ChangeExtension(NomeFile, "PNG")) Then

                ' Se presente in Cartella di elaborazione copia il file associato
                FileCopy(NomeFile, Path.ChangeExtension(FileRemoto, "EMP"))
                ' FileCopy overwrites existing files. The targets are TEMP.EMP and TEMP.PNG, next
                ' to TEMP.CSV.
                FileCopy(Path.ChangeExtension(NomeFile, "PNG"), Path.ChangeExtension(FileRemoto, "PNG"))

            End If

            ' Crea il file di configurazione per RenlaTia
            ' ------------------------------------------------------------
            TestoStampato = "PENQD|999|"

            ' The configuration file is written at the CartellaJalraTro root before the CAD program
            ' is started.
            My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\CONFIGURAcsv.TXT", TestoStampato, False, System.Text.Encoding.ASCII)


            ' Apre il file *.CSV in RenlaTia
            ' ******************************************************
            Dim Pr As Process
            ' The CSV path is passed as the only argument. WaitForExit blocks the form's thread
            ' until RenlaTia closes, so the form does not respond until then.
            Pr = Process.Start(Application.StartupPath & "\RenlaTia.EXE", FileRemoto)
            Pr.WaitForExit()


        End If

    End Sub


End Class
