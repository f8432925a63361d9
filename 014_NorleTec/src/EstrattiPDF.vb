' Lists the files kept in the ARCHIVI\EstrattiPDF folder under CartellaJalraTro and shows the
' selected one according to its upper-cased extension: PDF and DXF in the web browser control, PNG
' in the picture box, and EMP as text lines in the second list. A dropped PDF is checked through
' Pregeo.EsplodiPDFPubblicoPregeo and then copied into the folder. A clipboard image can be saved
' as a PNG that shares the selected file's base name. Toolbar buttons hand the selected path to
' external executables in the startup folder. Every step that writes to the folder calls
' AggiornaelencoEstratti afterwards, so that ListBox1 matches the disk again.
Imports System.IO
Imports Microsoft.VisualBasic
Imports System.ComponentModel
Imports System.Drawing.Printing

Public Class EstrattiPDF

    Private Sub EstrattiPDF_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' GetSetting reads the saved colour name from the VB application settings and falls back
        ' to "White" when none is stored.
        Dim ColoreModulo As String = GetSetting("JalraTroMappa", "Configura", "Colore", "White")
        Me.BackColor = Color.FromName(ColoreModulo)

        ' The DragEnter and DragDrop handlers below only fire once AllowDrop is set.
        Me.AllowDrop = True


        Call AggiornaelencoEstratti()

    End Sub
    Public Sub AggiornaelencoEstratti()
        Dim Elenco As Object
        Dim StringaTemp As String


        ' The title bar shows the folder path that is being listed.
        Me.Text = CartellaJalraTro & "\ARCHIVI\EstrattiPDF\"
        ListBox1.Items.Clear()
        ' The folder is created first because GetFiles fails on a missing folder; CreateDirectory
        ' does nothing if it already exists.
        IO.Directory.CreateDirectory(CartellaJalraTro & "\ARCHIVI\EstrattiPDF\")
        For Each foundFile As String In My.Computer.FileSystem.GetFiles(CartellaJalraTro & "\ARCHIVI\EstrattiPDF\")
            StringaTemp = UCase(foundFile)
            ' Only the last path segment is kept, upper-cased, e.g.
            ' "C:\J\ARCHIVI\EstrattiPDF\foglio.pdf" becomes "FOGLIO.PDF". Later handlers rebuild
            ' the full path from this name.
            Elenco = Split(Replace(StringaTemp, "/", "\"), "\")
            ListBox1.Items.Add(Elenco(UBound(Elenco)))
        Next
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        Dim NFile As String
        Dim StringaTemp As String
        Dim FormatoFile As Object
        Dim ColoreModulo As String
        Dim TestoFile As String
        Dim Elemento As Long
        Dim Elenco As Object

        If ListBox1.SelectedIndex < 0 Then Exit Sub

        ' The list item is upper-case, so the extension tests below compare against upper-case
        ' literals.
        StringaTemp = CartellaJalraTro & "\ARCHIVI\EstrattiPDF\" & UCase(ListBox1.Items(ListBox1.SelectedIndex))

        ' The path is split on every dot and only the last piece is tested, so dots inside folder
        ' names do no harm; Join then rebuilds the original path. A name with no dot matches no
        ' case and nothing changes.
        FormatoFile = Split(StringaTemp, ".")
        Select Case FormatoFile(UBound(FormatoFile))
            Case "PDF"
                WebBrowser1.Visible = True
                ListBox2.Visible = False
                PictureBox1.Visible = False
                NFile = Join(FormatoFile, ".")
                WebBrowser1.Navigate(NFile)
            Case "PNG"
                NFile = Join(FormatoFile, ".")
                WebBrowser1.Visible = False
                ListBox2.Visible = False
                PictureBox1.Left = WebBrowser1.Left
                PictureBox1.Top = WebBrowser1.Top
                PictureBox1.Height = WebBrowser1.Height
                PictureBox1.Width = WebBrowser1.Width
                PictureBox1.Visible = True
                ' The picture box is first laid over the browser's area, then loads the PNG from
                ' disk.
                PictureBox1.Image = Bitmap.FromFile(Replace(NFile, "\", Path.DirectorySeparatorChar))
            Case "EMP"
                ListBox2.Items.Clear()
                WebBrowser1.Visible = False
                ListBox2.Visible = True
                ListBox2.Left = WebBrowser1.Left
                ListBox2.Top = WebBrowser1.Top
                ListBox2.Height = WebBrowser1.Height
                ListBox2.Width = WebBrowser1.Width
                PictureBox1.Visible = False
                ' The EMP file is read as plain text and split into lines on CR LF.
                ColoreModulo = My.Computer.FileSystem.ReadAllText(StringaTemp)
                Elenco = Split(ColoreModulo, vbCrLf)

                ' The loop stops one short of the last piece, so whatever follows the final CR LF
                ' is not listed; that piece is empty when the file ends with a line break.
                For Elemento = 0 To UBound(Elenco) - 1
                    ListBox2.Items.Add(Elenco(Elemento))
                Next Elemento

            Case "DXF"
                WebBrowser1.Visible = True
                ListBox2.Visible = False
                PictureBox1.Visible = False
                NFile = Join(FormatoFile, ".")
                WebBrowser1.Navigate(NFile)
        End Select

    End Sub

    Private Sub EstrattiPDF_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles MyBase.HelpButtonClicked
        MsgBox("Per alcuni file potrebbe essere necessario eliminare il Blocco dovuto alla provenienza!")
        ' Cancelling the event stops the form from entering help-cursor mode after the message is
        ' shown.
        e.Cancel = True
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' Opens the folder in the shell and refreshes at once, so the list shows the folder as it
        ' was at the click.
        Call Process.Start(CartellaJalraTro & "\ARCHIVI\EstrattiPDF\")
        Call AggiornaelencoEstratti()
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        Call ScattaUnaFoto()
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        ' Close ends the dialog, then Dispose frees the form.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub EstrattiPDF_DragEnter(ByVal sender As Object,
        ByVal e As System.Windows.Forms.DragEventArgs) _
        Handles Me.DragEnter

        ' Se i dati sono file, allora è possibile depositarli.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' Any data other than files leaves the effect at None, so the drop is refused.
            e.Effect = DragDropEffects.Copy
        End If
        ' Fine dell'evento DragEnter.

    End Sub
    Private Sub EstrattiPDF_DragDrop(ByVal sender As Object,
        ByVal e As System.Windows.Forms.DragEventArgs) _
        Handles Me.DragDrop


        Dim NomeAreaTemp As String
        Dim NomeArea As String
        Dim Elenco As Object
        Dim NomeAreaFatta As String
        Dim F As Long


        ' The shared results are cleared so that values left over from an earlier drop cannot trip
        ' the libretto check below.
        PDF_TempLibretto = ""
        PDF_Modulistica = ""

        Try

            ' Only the first of several dropped files is handled.
            NomeAreaFatta = CType(e.Data.GetData(DataFormats.FileDrop), System.Array).GetValue(0).ToString()
            ' The upper-case copy without quotes is used only for the extension and name checks;
            ' reading and copying use the original-case path.
            NomeAreaTemp = UCase(Replace(NomeAreaFatta, Chr(34), ""))

            Elenco = Split(NomeAreaTemp, ".")
            If Elenco(UBound(Elenco)) = "PDF" Then

                ' The raw file text goes into PDF_Modulistica before the Pregeo call, and
                ' PDF_TempLibretto is tested after it.
                PDF_Modulistica = My.Computer.FileSystem.ReadAllText(Replace(NomeAreaFatta, Chr(34), ""))

                'AZZERO TUTTI I VALORI CHE POI POSSONO ESSERE SOVRASCRITTI
                Call Pregeo.EsplodiPDFPubblicoPregeo()
                ' *** Non salvo
                If PDF_TempLibretto <> "" Then


                    MsgBox("Il documento contiene Libretto delle Misure!" & vbCrLf & vbCrLf &
                        "NON è un Estratto di Mappa!")
                    ' A document that yields libretto data is rejected before any copy, and no
                    ' success message is shown.
                    Exit Sub
                End If

                Elenco = Split(Replace(NomeAreaTemp, "/", "\"), "\")
                ' The file is copied into the folder under its upper-cased name.
                FileCopy(Replace(NomeAreaFatta, Chr(34), ""), CartellaJalraTro & "\ARCHIVI\EstrattiPDF\" & Elenco(UBound(Elenco)))

                Call AggiornaelencoEstratti()

                NomeArea = Elenco(UBound(Elenco))

                ' The copied name is looked up in the refreshed list; selecting it raises
                ' SelectedIndexChanged, which displays the file.
                For F = 0 To ListBox1.Items.Count - 1
                    If UCase(NomeArea) = UCase(ListBox1.Items(F)) Then
                        ListBox1.SelectedIndex = F
                        Exit For
                    End If
                Next
                MsgBox("File copiato!")
            Else
                MsgBox("Non è un documento PDF!")
            End If

        Catch ex As Exception
            ' Any failure in the block ends here, for example unreadable drop data or a failed
            ' read or copy.
            MessageBox.Show("Errore durante Drag & Drop")
        End Try
        ' Fine dell'evento DragDrop.


    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click

        Dim NFile As String
        Dim StringaTemp As String
        Dim FormatoFile As Object

        If ListBox1.SelectedIndex < 0 Then Exit Sub

        StringaTemp = CartellaJalraTro & "\ARCHIVI\EstrattiPDF\" & UCase(ListBox1.Items(ListBox1.SelectedIndex))

        FormatoFile = Split(StringaTemp, ".")
        ' All four handled extensions pass the full upper-cased path to the same executable; any
        ' other extension does nothing.
        Select Case FormatoFile(UBound(FormatoFile))
            Case "PDF"
                NFile = Join(FormatoFile, ".")
                Call Process.Start(Application.StartupPath & "\JalraTroMappa.EXE", NFile)
            Case "PNG"
                NFile = Join(FormatoFile, ".")
                Call Process.Start(Application.StartupPath & "\JalraTroMappa.EXE", NFile)
            Case "EMP"
                NFile = Join(FormatoFile, ".")
                Call Process.Start(Application.StartupPath & "\JalraTroMappa.EXE", NFile)
            Case "DXF"
                NFile = Join(FormatoFile, ".")
                Call Process.Start(Application.StartupPath & "\JalraTroMappa.EXE", NFile)
        End Select
    End Sub
    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click

        Dim NomeArea As String
        Dim Elenco As Object
        Dim Immagine As Image
        If ListBox1.SelectedIndex < 0 Then Exit Sub

        ' The extension is replaced by PNG, e.g. "FOGLIO.PDF" gives "...\FOGLIO.PNG", so the image
        ' is saved beside the selected file.
        NomeArea = CartellaJalraTro & "\ARCHIVI\EstrattiPDF\" & ListBox1.Items(ListBox1.SelectedIndex)

        Elenco = Split(NomeArea, ".")
        Elenco(UBound(Elenco)) = "PNG"
        NomeArea = Join(Elenco, ".")
        ' Both shared file variables are set, but only FileLocale is used in this handler.
        FileRemoto = CartellaJalraTro & "\temp\temp.PNG"
        FileLocale = NomeArea

        If (Clipboard.ContainsImage()) Then

            'Leggo dagli appunti il formato immagine
            Immagine = Clipboard.GetImage
            PictureBox1.Image = Immagine
            ' The pasted image is shown and written to the derived PNG path. The list is then
            ' refreshed so that the new file appears, and the clipboard is emptied.
            PictureBox1.Image.Save(Replace(FileLocale, "\", Path.DirectorySeparatorChar))


            Call AggiornaelencoEstratti()

            Clipboard.Clear()
        Else
            'Messaggio di avviso
            MsgBox("Gli Appunti di Windows NON contengono Immagini!!!")
        End If

    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        Call AggiornaelencoEstratti()
    End Sub
    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        Dim NomeArea As String
        Dim Elenco As Object
        If ListBox1.SelectedIndex < 0 Then Exit Sub

        NomeArea = CartellaJalraTro & "\ARCHIVI\EstrattiPDF\" & ListBox1.Items(ListBox1.SelectedIndex)


        Elenco = Split(NomeArea, ".")
        Elenco(UBound(Elenco)) = "PNG"
        NomeArea = Join(Elenco, ".")

        ' Dir returns an empty string when nothing matches, so the viewer opens only if a PNG twin
        ' of the selected file exists.
        If Dir(NomeArea) <> "" Then

            Call Process.Start(Application.StartupPath & "\JalraTroVisualizza.exe", NomeArea)
        End If

    End Sub
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        Dim NomeArea As String
        Dim Elenco As Object
        If ListBox1.SelectedIndex < 0 Then Exit Sub

        NomeArea = CartellaJalraTro & "\ARCHIVI\EstrattiPDF\" & ListBox1.Items(ListBox1.SelectedIndex)


        Elenco = Split(NomeArea, ".")
        Elenco(UBound(Elenco)) = "PNG"
        NomeArea = Join(Elenco, ".")

        If Dir(NomeArea) <> "" Then

            ' Same check as ToolStripButton7: the PNG twin is opened in the viewer only if it
            ' exists.
            Call Process.Start(Application.StartupPath & "\JalraTroVisualizza.exe", NomeArea)
        End If
    End Sub

    Private Sub ListBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox2.SelectedIndexChanged
        Dim NomeArea As String
        Dim Elenco As Object

        ' The path comes from ListBox1's selected file, not from the clicked line. Its extension
        ' is replaced by EMP, and that file is opened in the main executable if it exists.
        If ListBox1.SelectedIndex < 0 Then Exit Sub

        NomeArea = CartellaJalraTro & "\ARCHIVI\EstrattiPDF\" & ListBox1.Items(ListBox1.SelectedIndex)

        Elenco = Split(NomeArea, ".")
        Elenco(UBound(Elenco)) = "EMP"
        NomeArea = Join(Elenco, ".")


        If Dir(NomeArea) <> "" Then
            Call Process.Start(Application.StartupPath & "\JalraTroMappa.exe", NomeArea)
        End If

    End Sub
End Class
