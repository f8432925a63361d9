' Handles the main form's toolbar, menu, mouse-wheel and keyboard events, mostly by setting shared
' state and passing control to module routines such as ConfiguraGrafica, Ridisegna, Comandi and
' Seleziona. Drawing commands follow one pattern: a handler stores a code in Comando_Disegno,
' sometimes also setting Etichetta_Comando, PrimoPunto or FinestraSiNo, and then calls
' EseguiComando, which acts on that state. View changes work on the shared CentroX, CentroY and
' Scala values. File actions work on Configura.CartellaLavoro, Commando and NomeLavoro. Several
' actions first call SalvareDisegnoAperto and stop when ContinuaSiNo is left at -1.
Imports System.IO
Imports System.Drawing.Imaging

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each toolbar view button hands off to one ConfiguraGrafica routine; Form1_KeyDown maps keys
    ''' to the same routines, so a change to a routine affects both the button and its key.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Call ConfiguraGrafica.ZoomMeno()
    End Sub
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Call ConfiguraGrafica.ZoomPiu()
    End Sub
    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        Call ConfiguraGrafica.Sposta_Sinistra()
    End Sub
    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        Call ConfiguraGrafica.Sposta_Destra()
    End Sub
    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        Call ConfiguraGrafica.Sposta_Alto()
    End Sub
    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        Call ConfiguraGrafica.Sposta_Basso()
    End Sub
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Call ConfiguraGrafica.Zoom_Tutto()
    End Sub
    ''' <summary>
    ''' Zooms about the mouse pointer: the drawing point under the cursor is fixed before the scale
    ''' changes and is put back under the cursor afterwards, then the view is redrawn.
    ''' </summary>
    Private Sub PictureBox1_MouseWheel(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseWheel
        Dim CentroX_nuovo As Double, CentroY_nuovo As Double
        ' CentroX and CentroY act as the drawing coordinates of the picture's top-left corner;
        ' screen Y grows downward, so e.Y is subtracted to get the drawing Y under the pointer.
        CentroX_nuovo = CentroX + e.X / Scala
        CentroY_nuovo = CentroY - e.Y / Scala
        'Legge la direzione della rotellina
        Select Case e.Delta
            Case Is > 0
                ' Each notch multiplies Scala by (1 + 1/FattoreDiZoom) going in or (1 -
                ' 1/FattoreDiZoom) going out; Scala stays positive only while FattoreDiZoom is
                ' greater than 1.
                Scala = Scala + Scala / Configura.FattoreDiZoom
            Case Is < 0
                Scala = Scala - (Scala / Configura.FattoreDiZoom)
        End Select
        ' Example: CentroX 100, Scala 2, e.X 50 gives a point at 125; with FattoreDiZoom 10 Scala
        ' becomes 2.2, so CentroX = 125 - 50/2.2 ≈ 102.27, and 102.27 + 50/2.2 is still 125.
        CentroX = CentroX_nuovo - e.X / Scala
        CentroY = CentroY_nuovo + e.Y / Scala
        Call Ridisegna.Ridisegna2()
    End Sub
    Private Sub Form1_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Dim X_centro_video As Double, Y_centro_video As Double
        X_centro_video = CentroX + PictureBox1.Width / Scala / 2
        Y_centro_video = CentroY - PictureBox1.Height / Scala / 2
        ' Arrow keys and the numeric pad 8/4/6/2 do the same view moves; pad 5 calls Zoom_Tutto
        ' and pad 0 calls ZoomImmagineEstratto.
        Select Case e.KeyCode
            Case Keys.Escape
                Call ConfiguraGrafica.InterrompiComando()
            Case Keys.Delete
                ' Only this key and E and NumPad7 call Ridisegna2 directly; the other keys leave
                ' any redraw to the routine they call.
                Call Comandi.EliminaSelezione() 'cancella la selezione
                Call Ridisegna.Ridisegna2()
            Case Keys.F8
                Call Comandi.OrtoSiNo()
            Case Keys.Subtract
                Call ConfiguraGrafica.ZoomMeno()
            Case Keys.Add
                Call ConfiguraGrafica.ZoomPiu()
            Case Keys.Right
                Call ConfiguraGrafica.Sposta_Destra()
            Case Keys.Left
                Call ConfiguraGrafica.Sposta_Sinistra()
            Case Keys.Up
                Call ConfiguraGrafica.Sposta_Alto()
            Case Keys.Down
                Call ConfiguraGrafica.Sposta_Basso()
            Case Keys.NumPad6
                Call ConfiguraGrafica.Sposta_Destra()
            Case Keys.NumPad4
                Call ConfiguraGrafica.Sposta_Sinistra()
            Case Keys.NumPad5
                Call ConfiguraGrafica.Zoom_Tutto()
            Case Keys.NumPad8
                Call ConfiguraGrafica.Sposta_Alto()
            Case Keys.NumPad2
                Call ConfiguraGrafica.Sposta_Basso()
            Case Keys.NumPad0
                Call ConfiguraGrafica.ZoomImmagineEstratto()

            Case Keys.E
                ' Multiplying by -1 switches the flag between a value and its negative, for
                ' example 1 and -1; a value of 0 would stay 0.
                Configura.EstrattoSiNo = Configura.EstrattoSiNo * -1
                Call Ridisegna.Ridisegna2
            Case Keys.NumPad7
                ' Puts Limitex1 and LimiteY2 at the top-left corner of the picture, because
                ' CentroX and CentroY are the top-left drawing coordinates used by the wheel zoom.
                CentroX = ConfiguraGrafica.Limitex1
                CentroY = ConfiguraGrafica.LimiteY2
                Call Ridisegna.Ridisegna2
        End Select
        ' Runs for every key, including keys no case handles.
        Me.Refresh()
    End Sub

    Private Sub ToolStripButton19_Click(sender As Object, e As EventArgs) Handles ToolStripButton19.Click
        Call ConfiguraGrafica.ZoomImmagineEstratto()
    End Sub
    ''' <summary>
    ''' Builds the raster name from the form caption by replacing the text after the last dot with
    ''' PNG, so "C:\lav\foglio.emp" becomes "C:\lav\foglio.PNG"; a caption with no dot becomes just
    ''' "PNG".
    ''' </summary>
    Private Sub StampaRasterEStrattoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StampaRasterEStrattoToolStripMenuItem.Click
        Dim Comando As String = Me.Text
        Dim TEMP()
        TEMP = Split(Comando, ".")
        TEMP(UBound(TEMP)) = "PNG"
        Comando = Join(TEMP, ".")
        ' Dir returns an empty string when the file is missing, so the print request ends silently
        ' with no message.
        If Dir(Comando) = "" Then
            Exit Sub
        End If
        Dim Stampa As New System.Diagnostics.Process
        ' The Print verb has the shell print the PNG through the application registered for that
        ' file type.
        Stampa.StartInfo.Verb = "Print"
        Stampa.StartInfo.FileName = Comando
        Stampa.Start()
    End Sub

    Private Sub ToolStripButton20_Click(sender As Object, e As EventArgs)
        Dim objShell As Object
        Dim objDesciptor As Object

        ' WScript.Shell is created late-bound, so CreateShortcut, TargetPath and Save are resolved
        ' only at run time.
        objShell = CreateObject("WScript.Shell")
        'istanzia l'oggetto e il collegamento da creare
        objDesciptor = objShell.CreateShortcut(My.Computer.FileSystem.SpecialDirectories.Desktop & "\Anteprima Grafica.lnk")
        objDesciptor.TargetPath = Application.ExecutablePath 'mette il percorso del collegamento
        objDesciptor.Save()

    End Sub

    ''' <summary>
    ''' Saves the clipboard image as a PNG, writes a two-line pipe-delimited companion file with the
    ''' same name and the .EMP extension, and loads it as an extract.
    ''' </summary>
    Private Sub ToolStripMenuItem19_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem19.Click
        Dim Commando As String
        Dim TESTO As String
        Dim dlg1 As New SaveFileDialog  'SALVA FILE
        ' Checks the clipboard before showing the dialog, so the user is not asked for a file name
        ' when there is nothing to save.
        If System.Windows.Forms.Clipboard.ContainsImage = False Then
            MsgBox("Nessuna Immagine negli Appunti!")
            Exit Sub
        End If
        dlg1.Filter = "Immagine PNG (*.PNG)|*.PNG" 'estensione di default
        dlg1.FilterIndex = 1
        dlg1.RestoreDirectory = False
        If dlg1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Commando = dlg1.FileName

            Clipboard.GetImage().Save(Commando)
            ' The text compare makes the .PNG match whatever case the dialog returned.
            Commando = Replace(Commando, ".PNG", ".EMP", , , CompareMethod.Text)
            TESTO = "0|AUTOALLESTITO|0|0|0|0|0|0|0|0|" & vbCrLf & "6|INQUADRAMENTO|0|0|1|0|0|0|" & vbCrLf
            ' False means an existing .EMP file is overwritten rather than appended to.
            My.Computer.FileSystem.WriteAllText(Commando, TESTO, False, System.Text.Encoding.ASCII)
            ' The local Commando hides the module-level one, so the module name is written out
            ' here; ApriEstratto and CaricaEstrattoOriginale are called only after this value is
            ' set.
            Module1.Commando = Commando
            Call ApriEstratto()
            Call CaricaEstrattoOriginale()
        End If
    End Sub

    ''' <summary>
    ''' Converts a chosen PDF by copying it to a fixed name in Documents, running OK_pdftopng.exe
    ''' from the program folder and passing the PNG it leaves through MakeTrasparent, then places
    ''' the result next to the PDF with a matching .EMP file.
    ''' </summary>
    Private Sub ToolStripMenuItem21_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem21.Click

        Dim dlg1 As New OpenFileDialog  'APRI FILE

        dlg1.InitialDirectory = CartellaDiPartenza
        dlg1.Title = "Indica l'Estratto PDF da visualizzare"
        dlg1.Filter = "PDF Estratto di Visura (.PDF|*.PDF"

        Dim FILEPDF As String  'Apertura file
        If dlg1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The Replace below finds ".PDF" whatever case the user typed.
            FILEPDF = dlg1.FileName
        Else

            Exit Sub
        End If

        ' The fixed file name is overwritten on every run, so each conversion starts from the PDF
        ' just chosen.
        System.IO.File.Copy(FILEPDF, My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\OK_pdftopng.PDF", True)

        Dim Process1 As Process
        Process1 = Process.Start(Application.StartupPath & "\OK_pdftopng.exe")
        ' WaitForExit blocks the form until the converter ends, so the PNG is read only after the
        ' process has finished.
        Process1.WaitForExit()

        ' FileRemoto and FileLocale are set before MakeTrasparent is called; the code expects
        ' OK_pdftopng.PNG as input and OK_pdftopng1.PNG as output.
        JalraTro.FileRemoto = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\OK_pdftopng.PNG"
        JalraTro.FileLocale = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\OK_pdftopng1.PNG"
        Call RoutineComuni.MakeTrasparent()

        ' If the processed PNG is missing, nothing is copied and no .EMP file is written.
        If System.IO.File.Exists(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\OK_pdftopng1.PNG") = False Then
            MsgBox("Il file " & My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\OK_pdftopng1.PNG" & vbCrLf & "Non è stato trovato!")
            Exit Sub
        End If

        FILEPDF = Replace(FILEPDF, ".PDF", ".PNG", , , CompareMethod.Text) 'nome completo estratto
        System.IO.File.Copy(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\OK_pdftopng1.PNG", FILEPDF, True)
        ' This replace uses the default binary compare, so it matches only the upper-case ".PNG"
        ' written by the line above.
        FILEPDF = Replace(FILEPDF, ".PNG", ".EMP")
        Dim TESTO As String
        TESTO = "0|AUTOALLESTITO|0|0|0|0|0|0|0|0|" & vbCrLf & "6|INQUADRAMENTO|0|0|1|0|0|0|" & vbCrLf
        My.Computer.FileSystem.WriteAllText(FILEPDF, TESTO, False, System.Text.Encoding.ASCII)
        ' Without a local Commando here, this sets the module-level value that ApriEstratto reads.
        Commando = FILEPDF
        Call ApriEstratto()
        Call CaricaEstrattoOriginale()
    End Sub
    Private Sub ToolStripButton22_Click(sender As Object, e As EventArgs)
        Call InterrompiComando()
    End Sub
    Private Sub ToolStripMenuItem22_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem22.Click

        ' SalvareDisegnoAperto sets ContinuaSiNo; -1 stops the open before anything is cleared.
        Call SalvareDisegnoAperto()
        If ContinuaSiNo = -1 Then
            Exit Sub
        End If


        Call SalvaUltimoLavoro()
        ' The last work is saved and the drawing cleared before the file dialog, so cancelling the
        ' dialog still leaves an empty drawing.
        Call AzzeraTutto()

        Dim dlg1 As New OpenFileDialog 'Apri file

        dlg1.Title = "Indica il Lavoro da Caricare"
        dlg1.Filter = "RenlaTia (*.TGC)|*.TGC"

        If dlg1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        NomeLavoro = dlg1.FileName

        Call CaricaDisegno()

    End Sub

    ''' <summary>
    ''' ZoomTuttoSiNo is set before RigeneraTutto, so the regeneration runs with that flag already
    ''' set.
    ''' </summary>
    Private Sub ImportaFileCSVTXTPNEQDToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportaFileCSVTXTPNEQDToolStripMenuItem.Click
        Call ApriEstrattoCSV()
        ArchivioEntita.ZoomTuttoSiNo = 1
        Call RigeneraTutto()
    End Sub

    Private Sub ImportaEstrattoSMPDiPregeoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FileSMPToolStripMenuItem.Click
        ApriEstrattoSMP()
    End Sub

    Private Sub IncollaDaFoglioDiCalcoloToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IncollaDaFoglioDiCalcoloToolStripMenuItem.Click
        Call CreaEstrattodaEXCEL()
        Me.Refresh()
    End Sub

    Private Sub ImportaFileAGGDiPregeoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FileAGGToolStripMenuItem.Click
        ApriEstrattoAGG()
    End Sub

    Private Sub ImportaFileXMPDiPregeoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FileXMPToolStripMenuItem.Click
        ApriEstrattoXMP()
    End Sub

    Private Sub ToolStripMenuItem8_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem8.Click
        Call Salvatutto()
    End Sub

    Private Sub ToolStripMenuItem9_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem9.Click

        ' CaricaNomeDelFile can leave ContinuaSiNo at -1, in which case nothing is saved.
        Call CaricaNomeDelFile() 'carica il nome del file
        If ContinuaSiNo = -1 Then
            Exit Sub
        End If
        Call Salvatutto()
    End Sub

    Private Sub ToolStripMenuItem7_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem7.Click
        Call NuovoLavoro()
    End Sub

    ''' <summary>
    ''' Both saves run before the check; if either leaves ContinuaSiNo at -1, e.Cancel keeps the
    ''' form open.
    ''' </summary>
    Private Sub Form1_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        Call SalvareDisegnoAperto() 'salva il disegno aperto
        Call SalvaUltimoLavoro() 'salva l'ultimo lavoro utilizzato


        If ContinuaSiNo = -1 Then
            e.Cancel = True
        End If

    End Sub

    Private Sub ToolStripMenuItem10_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem10.Click
        Call SalvareDisegnoAperto()
        If ContinuaSiNo = -1 Then
            Exit Sub
        End If

        Call Riapri.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem25_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem25.Click
        Call SalvareDisegnoAperto()
        If ContinuaSiNo = -1 Then
            Exit Sub
        End If
        Call AzzeraTutto()
        ' Kill takes a wildcard, so every file in the temp folder is deleted; the Dir check avoids
        ' calling Kill when the folder has no files.
        If Dir(CartellaJalraTro & "\temp\*.*") <> "" Then Kill(CartellaJalraTro & "\temp\*.*") 'elimina i file temporanei


        Call NumeroUnico()

        With Configura
            ' Each new work gets its own folder named after the value from NumeroUnico;
            ' CreateDirectory does nothing when the folder already exists.
            .CartellaLavoro = CartellaJalraTro & "\RenlaTia\LAVORI\" & .NumeroUnico
            System.IO.Directory.CreateDirectory(.CartellaLavoro) ' CREA LA cartella del lavoro

            ' Runs the Apri_Grafica_Pregeo command at once and then calls InterrompiComando, so no
            ' drawing command is left waiting for input.
            Comando_Disegno = Apri_Grafica_Pregeo
            Call EseguiComando()
            Call InterrompiComando()
        End With


    End Sub

    Private Sub MostraLibrettoToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Process.Start(Application.StartupPath & "\JalraTroLibretti.EXE")
    End Sub

    Private Sub ToolStripButton9_Click(sender As Object, e As EventArgs)
    End Sub


    ''' <summary>
    ''' Drawing commands are started by storing a code in Comando_Disegno and calling EseguiComando;
    ''' the handlers below repeat this pattern with different codes.
    ''' </summary>
    Private Sub ToolStripButton11_Click(sender As Object, e As EventArgs) Handles ToolStripButton11.Click
        Comando_Disegno = Disegno_Zoom_Finestra
        Call EseguiComando()
    End Sub

    Private Sub GestioneToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GestioneToolStripMenuItem.Click

        lavori.ShowDialog()
    End Sub

    Private Sub ConfigurazioneToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Call Configurazione()
        Call RigeneraTutto()
    End Sub
    Private Sub LayerToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub OrthoSiNoToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub


    Private Sub EliminaSelezioneToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles EliminaSelezioneToolStripMenuItem1.Click
        Comando_Disegno = Elimina_Selezione
        Call EseguiComando()

    End Sub

    Private Sub SpostaToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SpostaToolStripMenuItem1.Click
        Comando_Disegno = Disegna_Sposta
        ' Sets FinestraSiNo before EseguiComando so the move command starts with that value.
        FinestraSiNo = -1
        Call EseguiComando()
    End Sub
    ''' <summary>
    ''' Steps back one undo snapshot: the folder named CartellaLavoro &amp; "(n)" is copied over the
    ''' work folder and reloaded, for example "...\LAVORI\123" with NumeroUndo 3 restores
    ''' "...\LAVORI\123(2)".
    ''' </summary>
    Private Sub ToolStripButton8_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton8.Click
        Dim DirectoryDiUndo As String

        With configura
            If .NumeroUndo > 0 Then
                .NumeroUndo = .NumeroUndo - 1
            Else
                ' At index 0 there is nothing older, so the button is disabled and nothing is
                ' copied.
                ToolStripButton8.Enabled = False
                Exit Sub
            End If
            DirectoryDiUndo = .CartellaLavoro & "(" & .NumeroUndo.ToString & ")"

            If System.IO.Directory.Exists(DirectoryDiUndo) Then
                ' Overwrite is True, so files in the snapshot replace those in the work folder;
                ' files only in the work folder stay.
                My.Computer.FileSystem.CopyDirectory(DirectoryDiUndo, .CartellaLavoro, True)
                Call CaricaUndo()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Steps forward one snapshot, never past FineUndo; at FineUndo the current snapshot is copied
    ''' again.
    ''' </summary>
    Private Sub ToolStripButton13_Click(sender As Object, e As EventArgs) Handles ToolStripButton13.Click
        Dim DirectoryDiUndo As String
        With configura
            If .NumeroUndo < .FineUndo Then
                .NumeroUndo = .NumeroUndo + 1
            End If
            DirectoryDiUndo = .CartellaLavoro & "(" & .NumeroUndo.ToString & ")"

            If System.IO.Directory.Exists(DirectoryDiUndo) Then
                My.Computer.FileSystem.CopyDirectory(DirectoryDiUndo, .CartellaLavoro, True)
                Call CaricaUndo()
            End If

        End With

    End Sub

    Private Sub NuovaImmagineToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NuovaImmagineToolStripMenuItem.Click
        Call ImportaImmagini()

    End Sub

    Private Sub EditToolStripMenuItem1_Click_1(sender As Object, e As EventArgs) Handles EditToolStripMenuItem1.Click
        Call EditImmagini()
    End Sub

    Private Sub ToolStripMenuItem1_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        Comando_Disegno = Disegno_Punto_Top
        Call EseguiComando()
    End Sub

    Private Sub PuntoToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles PuntoToolStripMenuItem5.Click
        Comando_Disegno = Disegno_Punto_Top
        Call EseguiComando()
    End Sub
    ''' <summary>
    ''' Reads a comma-separated coordinate file, from a fixed path under Documents or a chosen file,
    ''' and adds a point for each row starting with P and a line for each row starting with L.
    ''' </summary>
    Private Sub IncollaDaDioptraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IncollaDaDioptraToolStripMenuItem.Click

        Dim CARTELLA As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        Dim ImportFileCoordinate As String = CARTELLA & "\DP2000\TEMP\COPIAINFILE.TXT"

        If Dir(ImportFileCoordinate) = "" Then
            MsgBox("Il file " & vbCrLf & ImportFileCoordinate & vbCrLf & "NON è stato trovato!")
            Dim dlg2 As New OpenFileDialog
            dlg2.Title = "Indica il File da Caricare"
            dlg2.Filter = "PellaRix file (*.TXT)|*.TXT"
            If dlg2.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
            ImportFileCoordinate = dlg2.FileName
        End If


        ' CARTELLA is reused to hold the whole file text once the path is known.
        CARTELLA = My.Computer.FileSystem.ReadAllText(ImportFileCoordinate)

        ' Double quotes are removed before splitting, so quoted fields come through without them.
        CARTELLA = Replace(CARTELLA, """", "")
        Dim Riga()
        Riga = Split(CARTELLA, vbCrLf)
        Dim I As Long
        Dim p

        ' Stops one short of the last element, which is the empty piece after a final CRLF; a last
        ' line without a trailing CRLF is not read.
        For I = 0 To UBound(Riga) - 1

            p = Split(Riga(I), ",")

            ' Rows with any other first field are ignored; P rows must have at least 12 fields and
            ' L rows at least 7, or the indexing fails.
            Select Case p(0)
                Case "P"
                    With Configura
                        .Nome = Trim(p(1))
                        ' Val reads numbers with a period as decimal separator whatever the
                        ' regional settings, and returns 0 for text that does not start with a
                        ' number.
                        .X1 = Val(p(9))
                        .Y1 = Val(p(10))
                        .Z1 = Val(p(11))
                        .LayerDefault = 0
                        .BloccatoDefault = 0
                        .Colore = .ColoreDefault
                    End With
                    ' The sixth field, p(5), is passed as text together with the fixed tag
                    ' "PUNTIDAFILE".
                    Call AggiungiPunto(Configura.Nome, Configura.X1, Configura.Y1, Configura.Z1, p(5), "PUNTIDAFILE")

                Case "L"
                    With Configura
                        .X1 = Val(p(1))
                        .Y1 = Val(p(2))
                        .Z1 = Val(p(3))
                        .X2 = Val(p(4))
                        .Y2 = Val(p(5))
                        .Z2 = Val(p(6))
                        .BloccatoDefault = 0
                        ' Imported lines are always red and use the default dash pattern and
                        ' thickness, whatever the file holds.
                        Call AggiungiLinea(.X1, .Y1, .Z1, .X2, .Y2, .Z2, "", "Red", .TratteggioDefault, .SpessoreDefault)
                    End With


            End Select

        Next

        ' The flag is set before RigeneraTutto so the new entities are taken into account by that
        ' call.
        ArchivioEntita.ZoomTuttoSiNo = 1
        Call RigeneraTutto()
    End Sub
    Private Sub ToolStripMenuItem40_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem40.Click
        Call CopiaInFile()
    End Sub

    Private Sub ToolStripMenuItem41_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripMenuItem42_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem42.Click
        Comando_Disegno = Disegno_Linea
        ' ShowDialog is modal, so the dash style is chosen before the line command starts;
        ' PrimoPunto is reset so the first click is taken as the line's start.
        Tratteggio.ShowDialog()
        PrimoPunto = False
        Call EseguiComando()
    End Sub

    Private Sub DistanzaToolStripMenuItem3_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ParallelaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ParallelaToolStripMenuItem.Click
        Comando_Disegno = Punto_Parallela
        ' Etichetta_Comando is set alongside the command code so EseguiComando receives both
        ' together.
        Etichetta_Comando = "Punto Parallela"
        Call EseguiComando()
    End Sub

    Private Sub EliminaToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles EliminaToolStripMenuItem.Click
        Comando_Disegno = Elimina_Punto
        Call EseguiComando()
    End Sub

    Private Sub NodoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NodoToolStripMenuItem.Click
        Comando_Disegno = Punto_NEQ
        Call EseguiComando()
    End Sub

    Private Sub AperturaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AperturaToolStripMenuItem.Click
        Comando_Disegno = Punto_Apertura
        Etichetta_Comando = "Punto Apertura"
        Call EseguiComando()
    End Sub

    Private Sub PiedeToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles PiedeToolStripMenuItem1.Click
        Comando_Disegno = Punto_Piede
        Etichetta_Comando = "Punto Piede"
        Call EseguiComando()
    End Sub

    Private Sub IncrocioToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles IncrocioToolStripMenuItem1.Click
        Comando_Disegno = Punto_Incrocio
        Etichetta_Comando = "Punto Incrocio"
        Call EseguiComando()
    End Sub

    Private Sub BilateraToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles BilateraToolStripMenuItem1.Click
        Comando_Disegno = Punto_Bilatera
        Etichetta_Comando = "Punto Bilatera"
        Call EseguiComando()
    End Sub

    Private Sub MedioToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles MedioToolStripMenuItem1.Click
        Comando_Disegno = Punto_Medio
        Etichetta_Comando = "Punto Medio"
        Call EseguiComando()
    End Sub

    Private Sub SquadroToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SquadroToolStripMenuItem1.Click
        Comando_Disegno = Punto_Squadro
        Etichetta_Comando = "Punto Squadro"
        Call EseguiComando()
    End Sub

    Private Sub CopiaPerFoglioDiCalcoloToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopiaPerFoglioDiCalcoloToolStripMenuItem.Click
        Comando_Disegno = Copia_Per_Foglio_Calcolo
        Call EseguiComando()
    End Sub

    Private Sub EliminaToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles EliminaToolStripMenuItem1.Click
        Comando_Disegno = Linea_Elimina
        Call EseguiComando()
    End Sub

    Private Sub FinestraToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles FinestraToolStripMenuItem.Click
        Comando_Disegno = Seleziona_Finestra
        ' 0 and False convert to the same value in VB, so this reset matches PrimoPunto = False
        ' used for the line command.
        PrimoPunto = 0
        FinestraSiNo = False
        Call EseguiComando()
    End Sub

    ''' <summary>
    ''' Selection filters run immediately through Seleziona routines and do not go through
    ''' EseguiComando.
    ''' </summary>
    Private Sub TuttoToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles TuttoToolStripMenuItem2.Click 'TUTTO

        Call Seleziona.Seleziona_Tutto()
    End Sub

    Private Sub StazioniToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StazioniToolStripMenuItem.Click

        Call Seleziona.Seleziona_Stazioni()
    End Sub

    Private Sub StazionePuntiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StazionePuntiToolStripMenuItem.Click

        Call Seleziona.Seleziona_Stazione_Punti()
    End Sub

    Private Sub PuntiFiducialiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PuntiFiducialiToolStripMenuItem.Click
        'FILTRA I PUNTI FIDUCIALI

        Call Seleziona.Seleziona_PF()
    End Sub

    Private Sub EscludiPuntiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EscludiPuntiToolStripMenuItem.Click

        Call Seleziona.Seleziona_Escludi_Punti()
    End Sub

    Private Sub GPSToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GPSToolStripMenuItem.Click 'GPS

        Call Seleziona.Seleziona_GPS()
    End Sub

    Private Sub TuttiIPuntiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TuttiIPuntiToolStripMenuItem.Click

        Call Seleziona.Seleziona_Tutti_Punti()
    End Sub

    Private Sub MantieniSoloIPuntiToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles MantieniSoloIPuntiToolStripMenuItem.Click

        Call Seleziona.Seleziona_Mantieni_Punti()
    End Sub

    Private Sub Punti100ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles Punti100ToolStripMenuItem1.Click
        Seleziona_Punti_100()
    End Sub

    Private Sub PuntiNONNumericiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PuntiNONNumericiToolStripMenuItem.Click
        Call Seleziona.Seleziona_Punti_Nonumeri()
    End Sub

    Private Sub NuovoContornoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NuovoContornoToolStripMenuItem.Click
        Comando_Disegno = Contorno7
        Call EseguiComando()
    End Sub


    Private Sub IncollaKistDaCADToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub IncollaPolilineeDaListCADToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub DistanzaToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles DistanzaToolStripMenuItem.Click
        Comando_Disegno = Info_Distanza2P
        Call EseguiComando()
    End Sub


    Private Sub AreeParticelleSuEstrattoToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub


End Class
