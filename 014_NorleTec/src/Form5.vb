' Builds the program's main menu. On load it applies the saved background color and runs three
' setup routines, and a command-line keyword can open one archive dialog before the menu appears.
' Button captions come from the Bottoni array as title-and-subtitle pairs, and the Interfaccia
' setting picks how they are shown: at 0 the text goes on the buttons and a shared Paint handler
' draws rounded gradient faces, otherwise the text becomes tooltips and, above 0, one Paint
' handler per button draws the two lines itself. Most buttons open a modal dialog, some start an
' external executable and then end or dispose the menu, and the p7m button stages selected files
' in C:\P7M, runs an external extractor, waits for it, then sorts its output into archive folders
' under CartellaJalraTro.
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.FileIO.FileSystem
''' <summary>
''' Main menu of NorleTec. Each button opens an archive form or starts a separate module, and
''' a command-line argument can open one archive directly instead of the menu.
''' </summary>
Public Class Form5
    ''' <summary>
    ''' Read once when the form is built. Val turns the stored string into a number, so a missing
    ''' setting (default "") or an unparsable value gives 0, and "2" gives 2. Zero selects caption
    ''' text with the shared painter; above zero the per-button Paint handlers draw the captions.
    ''' </summary>
    Public Interfaccia As Integer = CInt(Val(GetSetting("JalraTroMappa", "Finestra", "Interfaccia", "")))
    ''' <summary>
    ''' Holds indices 0 to 20. Load fills 1 to 18, one for each ButtonN with the same number, and
    ''' each entry is a title and a subtitle separated by vbCrLf, which is the separator both
    ''' drawing paths split on.
    ''' </summary>
    Public Bottoni(20) As String
    ''' <summary>
    ''' Left x offset, in pixels, at which the per-button Paint handlers draw both caption lines.
    ''' </summary>
    Public Ichese As Integer = 50
    Public Ichese2 As Integer = 25
    ''' <summary>
    ''' Title and subtitle fonts used by all eighteen per-button Paint handlers; being fields, they
    ''' are created once and reused on every repaint.
    ''' </summary>
    Public fontTitolo As New Font("Segoe UI", 10, FontStyle.Bold)
    Public fontSotto As New Font("Segoe UI", 8, FontStyle.Italic)
    Private Sub Form5_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim ColoreEsteso As String
        ' Color name stored in the settings, or "White" when none is stored; FromName maps the
        ' name to a named color.
        ColoreEsteso = GetSetting("JalraTroMappa", "Configura", "Colore", "White")
        Me.BackColor = Drawing.Color.FromName(ColoreEsteso)
        ' These calls run before the command line is examined, so a dialog opened directly from a
        ' keyword starts only after all three have completed.
        CreaCartellaJalraTro()
        TempoScadutoNew()
        CaricaRisorsePregeo()
        ' Command() returns the raw argument string. An argument made only of blanks counts as
        ' none, and the menu loads normally.
        If Trim(Command) <> "" Then
            Dim Parametri As Object
            Dim Parametro As Object
            Dim Stringa As String
            Stringa = Command()
            ' Quotes are stripped so that a quoted path survives. Appending "|" guarantees that
            ' Parametri(1) exists: "ARCHIVIODITTE" gives {"ARCHIVIODITTE", ""}, and
            ' "LIBRETTIELABORATI|C:\Lavori" gives {"LIBRETTIELABORATI", "C:\Lavori", ""}. An
            ' unknown keyword matches no case, and the menu loads as if no argument had been
            ' given.
            Stringa = Replace(Stringa, Chr(34), "")
            Parametri = Split(Stringa & "|", "|")
            Parametro = Parametri(0)
            Select Case Parametro
                ' These two keywords set ContinuaSiNo and show the dialog but have no End, so when
                ' the dialog closes Load goes on and the menu appears.
                Case "ARCHIVIOPARTICELLE"
                    ContinuaSiNo = True
                    Particelle.ShowDialog()
                Case "VISURAPARTICELLE"
                    ContinuaSiNo = True
                    EsploraVisure.ShowDialog()
                Case "ARCHIVIODITTE"
                    ' The End that follows terminates the whole application once the dialog
                    ' closes, so the menu never appears for this keyword or for the next one.
                    Ditte.ShowDialog()
                    End
                Case "LIBRETTIELABORATI"
                    ' The second |-separated field, which is empty when none was given, is stored
                    ' in the global CartellaDaAprire before the dialog opens.
                    CartellaDaAprire = Parametri(1)
                    LibrettiElaborati.ShowDialog()
                    End
            End Select
        End If
        ' Both the shared painter and the per-button handlers look for the vbCrLf between title
        ' and subtitle, so each entry needs it to show a second line.
        Bottoni(1) = "Particelle" & vbCrLf & "Archivio Particelle in formato Pregeo."
        Bottoni(2) = "Tecnici" & vbCrLf & "Archivio Tecnici di Pregeo."
        Bottoni(3) = "Libretti Elaborati" & vbCrLf & "Archivio Libretti Elaborati di Pregeo."
        Bottoni(4) = "Modulistica PDF" & vbCrLf & "Archivio Modulistica PDF."
        Bottoni(5) = "Libretti PDF/DAT" & vbCrLf & "Archivio Libretti PDF/DAT."
        Bottoni(6) = "Estratti PDF" & vbCrLf & "Archivio Estratti PDF."
        Bottoni(7) = "GeoArchivi" & vbCrLf & "JalraTroArchivi - Tutti gli Archivi di JalraTroMappa."
        Bottoni(8) = "Estratti Wegis" & vbCrLf & "Archivio Estratti uso aggiornamento."
        Bottoni(9) = "Fusioni Estratti" & vbCrLf & "Archivio Fusioni Estratti."
        Bottoni(10) = "Monografie PDF" & vbCrLf & "Archivio Monografie Pregeo."
        Bottoni(11) = "Ditte" & vbCrLf & "Archivio Ditte in formato Pregeo."
        Bottoni(12) = "Planimetrie PDF" & vbCrLf & "Archivio Planimetrie PDF."
        Bottoni(13) = "Atti di Approvazione" & vbCrLf & "Atti di Approvazione PDF."
        Bottoni(14) = "Visure PDF" & vbCrLf & "Esplora Visure PDF."
        Bottoni(15) = "Visure XML" & vbCrLf & "Archivio Visure XML."
        Bottoni(16) = "Fogli DXF" & vbCrLf & "Archivio Fogli DXF."
        Bottoni(17) = "Fogli CXF" & vbCrLf & "Archivio Fogli CXF."
        Bottoni(18) = "p7mTotus" & vbCrLf & "Estrae e archivia tutti i file da un file p7m."
        ' At zero the captions become button text and every Button on the form gets the custom
        ' painter. Any other value only sets tooltips; the per-button Paint handlers draw the
        ' captions only when Interfaccia is above zero, so a negative value leaves the faces
        ' without the Bottoni text.
        If Me.Interfaccia = 0 Then
            Button1.Text = Bottoni(1)
            Button2.Text = Bottoni(2)
            Button3.Text = Bottoni(3)
            Button4.Text = Bottoni(4)
            Button5.Text = Bottoni(5)
            Button6.Text = Bottoni(6)
            Button7.Text = Bottoni(7)
            Button8.Text = Bottoni(8)
            Button9.Text = Bottoni(9)
            Button10.Text = Bottoni(10)
            Button11.Text = Bottoni(11)
            Button12.Text = Bottoni(12)
            Button13.Text = Bottoni(13)
            Button14.Text = Bottoni(14)
            Button15.Text = Bottoni(15)
            Button16.Text = Bottoni(16)
            Button17.Text = Bottoni(17)
            Button18.Text = Bottoni(18)
            ' Walks the whole control tree, starting at the form, once per load.
            AssociaStileWordABottoni(Me)
        Else
            ToolTip1.SetToolTip(Button1, Bottoni(1))
            ToolTip1.SetToolTip(Button2, Bottoni(2))
            ToolTip1.SetToolTip(Button3, Bottoni(3))
            ToolTip1.SetToolTip(Button4, Bottoni(4))
            ToolTip1.SetToolTip(Button5, Bottoni(5))
            ToolTip1.SetToolTip(Button6, Bottoni(6))
            ToolTip1.SetToolTip(Button7, Bottoni(7))
            ToolTip1.SetToolTip(Button8, Bottoni(8))
            ToolTip1.SetToolTip(Button9, Bottoni(9))
            ToolTip1.SetToolTip(Button10, Bottoni(10))
            ToolTip1.SetToolTip(Button11, Bottoni(11))
            ToolTip1.SetToolTip(Button12, Bottoni(12))
            ToolTip1.SetToolTip(Button13, Bottoni(13))
            ToolTip1.SetToolTip(Button14, Bottoni(14))
            ToolTip1.SetToolTip(Button15, Bottoni(15))
            ToolTip1.SetToolTip(Button16, Bottoni(16))
            ToolTip1.SetToolTip(Button17, Bottoni(17))
            ToolTip1.SetToolTip(Button18, Bottoni(18))
        End If
    End Sub
    ''' <summary>
    ''' Recurses into every nested container, so buttons inside panels or group boxes also get the
    ''' flat style and the three handlers. Flat style with a zero border stops the default frame
    ''' from showing around the drawn face. Button1 to Button18 also have their own Paint handlers,
    ''' and those draw nothing while Interfaccia is 0.
    ''' </summary>
    Private Sub AssociaStileWordABottoni(contenitore As Control)
        For Each ctrl As Control In contenitore.Controls
            ' Se il controllo è un Button, applica l'handler
            If TypeOf ctrl Is Button Then
                Dim btn As Button = DirectCast(ctrl, Button)
                btn.FlatStyle = FlatStyle.Flat
                btn.FlatAppearance.BorderSize = 0
                ' Hover is read from the cursor position at paint time, so MouseEnter and
                ' MouseLeave only need to force a repaint.
                AddHandler btn.Paint, AddressOf GestoreBottoni_Paint
                AddHandler btn.MouseEnter, AddressOf GestoreBottoni_Invalidate
                AddHandler btn.MouseLeave, AddressOf GestoreBottoni_Invalidate
            End If
            If ctrl.HasChildren Then AssociaStileWordABottoni(ctrl)
        Next
    End Sub

    ' Gestore generico per il disegno "Word/moderno" dei bottoni
    Private Sub GestoreBottoni_Paint(sender As Object, e As PaintEventArgs)
        ' Paints over whatever the flat button has already drawn, using the button's Text, Image,
        ' Font and ForeColor as the content.
        Dim btn As Button = DirectCast(sender, Button)
        Dim g As Graphics = e.Graphics
        g.SmoothingMode = SmoothingMode.AntiAlias

        ' --- Stati: hover, click (simulato con Capture), normale
        Dim mPos As Point = btn.PointToClient(Cursor.Position)
        ' The cursor is converted to client coordinates when the paint runs, so hover is true
        ' whenever the cursor lies inside the button, whatever event caused the repaint.
        Dim hover As Boolean = btn.ClientRectangle.Contains(mPos)
        ' Subtracting one from width and height keeps the right and bottom edges of the 1-pixel
        ' border inside the client area: a 120×60 button gives a path from (0,0) to (119,59).
        Dim rect As Rectangle = New Rectangle(0, 0, btn.Width - 1, btn.Height - 1)
        ' The bounding square of each arc is 4 pixels, so each corner is a quarter circle of
        ' radius 2.
        Dim arc As Integer = 4

        ' --- Sfondo con gradiente e bordo arrotondato
        Dim percorso As GraphicsPath = New GraphicsPath()
        ' The corners go clockwise: top-left from 180°, top-right from 270°, bottom-right from 0°
        ' and bottom-left from 90°, each sweeping 90°. The path links consecutive arcs with
        ' straight lines, and CloseAllFigures adds the last edge back to the start.
        percorso.AddArc(rect.X, rect.Y, arc, arc, 180, 90)
        percorso.AddArc(rect.Right - arc, rect.Y, arc, arc, 270, 90)
        percorso.AddArc(rect.Right - arc, rect.Bottom - arc, arc, arc, 0, 90)
        percorso.AddArc(rect.X, rect.Bottom - arc, arc, arc, 90, 90)
        percorso.CloseAllFigures()

        ' The default face is a white-to-light-grey gradient with a mid-grey border.
        Dim clrTop As Color = Color.FromArgb(255, 255, 255)
        Dim clrBot As Color = Color.FromArgb(240, 240, 240)
        Dim clrBorder As Color = Color.FromArgb(180, 180, 180)
        ' Capture is tested first, so while the mouse button is held down on the control the
        ' pressed colors win over the hover colors.
        If btn.Capture Then
            clrTop = Color.FromArgb(254, 228, 177)
            clrBot = Color.FromArgb(253, 204, 136)
            clrBorder = Color.FromArgb(232, 162, 102)
        ElseIf hover Then
            clrTop = Color.FromArgb(255, 244, 212)
            clrBot = Color.FromArgb(255, 230, 170)
            clrBorder = Color.FromArgb(235, 190, 130)
        End If
        ' The gradient runs top to bottom across rect and fills the rounded path. The border is
        ' stroked afterwards so that it sits on top of the fill.
        Using br As New LinearGradientBrush(rect, clrTop, clrBot, LinearGradientMode.Vertical)
            g.FillPath(br, percorso)
        End Using
        Using penBordo As New Pen(clrBorder, 1)
            g.DrawPath(penBordo, percorso)
        End Using

        ' --- IMMAGINE o IMAGELIST centrata a sinistra
        Dim img As Image = Nothing
        ' Image sources are tried in order: the Image property, then the ImageList by index (only
        ' when in range), then the ImageList by key (only when present). With none of them the
        ' text keeps the full client width.
        If btn.Image IsNot Nothing Then
            img = btn.Image
        ElseIf btn.ImageList IsNot Nothing AndAlso btn.ImageIndex >= 0 AndAlso btn.ImageIndex < btn.ImageList.Images.Count Then
            img = btn.ImageList.Images(btn.ImageIndex)
        ElseIf btn.ImageList IsNot Nothing AndAlso Not String.IsNullOrEmpty(btn.ImageKey) AndAlso btn.ImageList.Images.ContainsKey(btn.ImageKey) Then
            img = btn.ImageList.Images(btn.ImageKey)
        End If

        Dim textRect As Rectangle = btn.ClientRectangle
        ' While the button is pressed, icon and text shift one pixel right and down.
        Dim shiftX As Integer = If(btn.Capture, 1, 0)
        Dim shiftY As Integer = If(btn.Capture, 1, 0)
        If img IsNot Nothing Then
            ' Icona a sinistra con margine
            Dim icoX As Integer = 8 + shiftX
            ' The icon is centred vertically with integer division: a 60-pixel button and a
            ' 32-pixel icon give icoY 14, or 15 when pressed.
            Dim icoY As Integer = (btn.Height - img.Height) \ 2 + shiftY
            g.DrawImage(img, icoX, icoY, img.Width, img.Height)
            ' The text starts 6 pixels right of the icon and stops 6 pixels before the right edge.
            ' With a 32-pixel icon, textX is 46, and a 200-pixel button leaves a width of 148.
            Dim textX As Integer = icoX + img.Width + 6
            textRect = New Rectangle(textX, 0, btn.Width - textX - 6, btn.Height)
        End If

        ' --- TESTO
        Dim mainFont As Font = btn.Font
        ' The subtitle font is 1.5 points smaller than the button font and never below 6: 9 pt
        ' gives 7.5 and 7 pt gives 6. It is created on every paint.
        Dim subFont As New Font(btn.Font.FontFamily, Math.Max(6, btn.Font.Size - 1.5F), FontStyle.Regular)
        ' The text is split on CRLF or on a bare LF. Only the first two lines are drawn, any
        ' further lines are ignored, and a single line leaves the subtitle empty.
        Dim righe() As String = btn.Text.Split(New String() {vbCrLf, vbLf}, StringSplitOptions.None)
        Dim mainText As String = If(righe.Length > 0, righe(0), "")
        Dim secondaryText As String = If(righe.Length > 1, righe(1), "")

        ' The measuring flags centre the text when there is no icon and align it left when there
        ' is one. The zero height in the proposed size lets the measured height follow the text.
        Dim flags As TextFormatFlags = TextFormatFlags.HorizontalCenter Or TextFormatFlags.NoPadding
        If img IsNot Nothing Then flags = TextFormatFlags.NoPadding

        Dim t1 As Size = TextRenderer.MeasureText(g, mainText, mainFont, New Size(textRect.Width, 0), flags)
        Dim t2 As Size = TextRenderer.MeasureText(g, secondaryText, subFont, New Size(textRect.Width, 0), flags)
        Dim spazioTra As Integer = 2

        ' The 2-pixel gap is counted whether or not there is a subtitle.
        Dim totaltextH As Integer = t1.Height + t2.Height + spazioTra

        ' The two-line block is centred vertically: a height of 60 with 17- and 13-pixel lines
        ' gives a total of 32 and baseY 14, and the subtitle rectangle then starts at 14 + 17 + 2
        ' = 33.
        Dim baseY As Integer = (textRect.Height - totaltextH) \ 2 + shiftY
        Dim baseX As Integer = textRect.X + shiftX

        Dim rectMain As New Rectangle(baseX, baseY, textRect.Width, t1.Height)
        Dim rectSub As New Rectangle(baseX, baseY + t1.Height + spazioTra, textRect.Width, t2.Height)

        ' EndEllipsis cuts overlong lines with an ellipsis instead of wrapping them.
        ' TextFormatFlags.Default is zero, so with an icon the text stays left-aligned, and
        ' without one it is centred.
        Dim flagsLeft As TextFormatFlags = TextFormatFlags.EndEllipsis
        If img IsNot Nothing Then
            flagsLeft = flagsLeft Or TextFormatFlags.Default
        Else
            flagsLeft = flagsLeft Or TextFormatFlags.HorizontalCenter
        End If

        ' Empty lines are skipped, and both lines use the button's ForeColor.
        If Not String.IsNullOrEmpty(mainText) Then TextRenderer.DrawText(g, mainText, mainFont, rectMain, btn.ForeColor, flagsLeft)
        If Not String.IsNullOrEmpty(secondaryText) Then TextRenderer.DrawText(g, secondaryText, subFont, rectSub, btn.ForeColor, flagsLeft)
        ' The subtitle font and the path are created on every paint, so they are disposed before
        ' returning; the button's own font is left alone.
        subFont.Dispose()
        percorso.Dispose()
    End Sub

    ''' <summary>
    ''' Shared by MouseEnter and MouseLeave; the repaint lets the Paint handler read the cursor
    ''' position again.
    ''' </summary>
    Private Sub GestoreBottoni_Invalidate(sender As Object, e As EventArgs)
        Dim btn As Button = DirectCast(sender, Button)
        btn.Invalidate()
    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        ' The dialog opens modally, so the menu waits until it is closed.
        Ditte.ShowDialog()
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Particelle.ShowDialog()
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Tecnici.ShowDialog()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        LibrettiElaborati.ShowDialog()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Modulistica.ShowDialog()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        LibrettiPDF.ShowDialog()
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        EstrattiPDF.ShowDialog()
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        ' The global NomeGuida has to be assigned before ScaricaGuida, which takes no arguments.
        NomeGuida = "16_NorleTec.PDF"
        ScaricaGuida()
    End Sub


    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        ScattaUnaFoto()
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        ' The global ModuloDaAttivare is set before AttivaModulo, which takes no arguments;
        ' Dispose then closes this menu right after the call returns.
        ModuloDaAttivare = "OK_Estratti.EXE"
        AttivaModulo()
        Dispose()
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        FusioneEStratti.ShowDialog()
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        ' Same sequence as Button8, with a different executable name.
        ModuloDaAttivare = "OK_Monografie.EXE"
        AttivaModulo()
        Dispose()
    End Sub

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        PlanimetriePDF.ShowDialog()
    End Sub

    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        AttiApprovazione.ShowDialog()
    End Sub

    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        VisurePDF.ShowDialog()
    End Sub

    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        EsploraVisure.ShowDialog()
    End Sub

    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click
        ' Starts the executable from the application folder with the argument CXF2WEGIS and does
        ' not wait for it; End then terminates this program at once.
        Process.Start(Application.StartupPath & "\ESTRATTI2DXF.EXE", "CXF2WEGIS")
        End
    End Sub

    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        FOGLIDXF.ShowDialog()
    End Sub

    Private Sub Button18_Click(sender As Object, e As EventArgs) Handles Button18.Click
        ' Start of the report shown at the end; every archived or processed file path is appended
        ' on its own line.
        Dim Listafile As String = "Lista file p7m elaborati: " & vbCrLf
        Dim p7mDialog As New OpenFileDialog
        Dim i As Integer
        Dim ListaFogliP7M As Object
        Dim DxfP7m As String
        ' C:\P7m is the staging folder read after the external extractor has run. It is emptied
        ' first so that only files from this run are sorted, and the Dir test keeps Kill from
        ' raising an error when no file matches.
        Directory.CreateDirectory("c:\P7m\")
        If Dir("c:\p7m\*.*") <> "" Then Kill("c:\p7m\*.*")
        ' All archive destinations are created in advance; CreateDirectory does nothing when a
        ' folder already exists. This happens even if the dialog is later cancelled.
        Directory.CreateDirectory(CartellaJalraTro & "\ARCHIVI\CXF\")
        Directory.CreateDirectory(CartellaJalraTro & "\ARCHIVI\DXF\")
        Directory.CreateDirectory(CartellaJalraTro & "\ARCHIVI\CMF\")
        Directory.CreateDirectory(CartellaJalraTro & "\ARCHIVI\GEOJSON\")
        Directory.CreateDirectory(CartellaJalraTro & "\ARCHIVI\XML\")
        Directory.CreateDirectory(CartellaJalraTro & "\ARCHIVI\P7M\")
        p7mDialog.Title = "Indica i file P7m da analizzare"
        p7mDialog.Filter = "Estratti P7m|*.P7m"
        p7mDialog.Multiselect = True
        p7mDialog.FilterIndex = 1
        p7mDialog.RestoreDirectory = False
        ' Cancelling skips everything below, but the staging folder has already been emptied and
        ' the archive folders created.
        If p7mDialog.ShowDialog() = DialogResult.OK Then

            ListaFogliP7M = p7mDialog.FileNames.ToArray
            For i = 0 To UBound(ListaFogliP7M)
                ' Each selected p7m is copied to staging and also kept in ARCHIVI\P7M; FileCopy
                ' overwrites a file of the same name. After the loop the global FileRemoto still
                ' points at the last selected file.
                FileRemoto = ListaFogliP7M(i)
                FileCopy(FileRemoto, "C:\P7M\" & Path.GetFileName(FileRemoto))

                FileCopy(FileRemoto, CartellaJalraTro & "\ARCHIVI\P7M\" & Path.GetFileName(FileRemoto))
                Listafile = Listafile & FileRemoto & vbCrLf
            Next
            ' This is the folder of the last selected file, because FileRemoto still holds that
            ' file after the loop.
            Dim CartellaEstratto As String = Path.GetDirectoryName(FileRemoto)
            ' Runs the extractor from the application folder and blocks until it exits, because
            ' the loop below reads what it has left in C:\P7M.
            Dim proc1 As Process = Process.Start(Application.StartupPath & "\P7mTOTUS.EXE")
            proc1.WaitForExit()
            ContinuaSiNo = 1
            Listafile = Listafile & "File estratti da p7m : " & vbCrLf
            ' Only the top level of C:\P7M is scanned. Extensions are compared in upper case, so
            ' .cxf and .CXF match alike; the staged .p7m copies, and any other extension, match no
            ' branch and are not archived again.
            For Each Elemento As String In My.Computer.FileSystem.GetFiles("C:\P7M", Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, "*.*")
                If Path.GetExtension(UCase(Elemento)) = ".CXF" Then
                    ' FileRemoto is set before CalcolaNuovoNomeFoglioCXF runs, and the copy below
                    ' takes its file name from FileLocale after that call.
                    FileRemoto = Elemento
                    CalcolaNuovoNomeFoglioCXF()
                    FileCopy(FileRemoto, CartellaJalraTro & "\ARCHIVI\CXF\" & Path.GetFileName(FileLocale))
                    Listafile = Listafile & CartellaJalraTro & "\ARCHIVI\CXF\" & Path.GetFileName(FileLocale) & vbCrLf
                    ' A .SUP file with the same base name, when one exists, is copied to the
                    ' FileLocale path with its extension changed to SUP.
                    If Dir(Path.ChangeExtension(FileRemoto, "SUP")) <> "" Then
                        FileCopy(Path.ChangeExtension(FileRemoto, "SUP"), Path.ChangeExtension(FileLocale, "SUP"))
                    End If
                ElseIf Path.GetExtension(UCase(Elemento)) = ".DXF" Then
                    Try
                        FileRemoto = Elemento
                        DxfP7m = ""
                        ' Only the first ten lines are read. Joining them with CRLF and splitting
                        ' again yields one element more than the lines read, and that last element
                        ' is empty.
                        Dim righe As IEnumerable(Of String) = File.ReadLines(FileRemoto).Take(10)
                        For Each r As String In righe
                            DxfP7m = DxfP7m & r & vbCrLf
                        Next

                        Dim Dxfparametrispazi As Object
                        Dxfparametrispazi = Split(DxfP7m, vbCrLf)
                        If Dxfparametrispazi(0) = "999" Then
                            'è un file dxf migrato
                            DxfP7m = Strings.Right(Dxfparametrispazi(5), 2) & "_" & Trim(Mid(Dxfparametrispazi(1), 12)) & "_" & Strings.Right(Dxfparametrispazi(7), 8)
                            ' "archivi\dxf" differs in case from the created "ARCHIVI\DXF", but
                            ' Windows paths ignore case, so both name the same folder.
                            FileLocale = CartellaJalraTro & "\archivi\dxf\" & DxfP7m & ".DXF"
                            FileCopy(FileRemoto, FileLocale)
                            Listafile = Listafile & FileLocale & vbCrLf
                        Else
                            ' Other DXF files keep their original name, and the report lists the
                            ' staging path rather than the archive path.
                            FileCopy(FileRemoto, CartellaJalraTro & "\archivi\dxf\" & Path.GetFileName(FileRemoto))
                            Listafile = Listafile & FileRemoto & vbCrLf
                        End If
                    Catch ex As Exception
                        ' A failed read or a missing line is reported with the file's name, and
                        ' the loop goes on with the next staged file.
                        MsgBox("Impossibile leggere il file " & Path.GetFileName(FileRemoto) & ": " & ex.Message)
                    End Try
                ElseIf Path.GetExtension(UCase(Elemento)) = ".CMF" Then
                    ' The first four characters of the file name are passed to ProvinciaDaComune
                    ' together with DxfP7m, and the global TempProvincia then becomes the name
                    ' prefix, so "ABCD01.CMF" is archived as TempProvincia & "_ABCD01.CMF".
                    ProvinciaDaComune(Mid(Path.GetFileName(Elemento), 1, 4), DxfP7m)
                    FileCopy(Elemento, CartellaJalraTro & "\ARCHIVI\CMF\" & TempProvincia & "_" & Path.GetFileName(Elemento))
                    ' CartellaEstratto is the folder of the last selected p7m, so the copy lands
                    ' beside it whatever the file order.
                    FileCopy(Elemento, CartellaEstratto & "\" & TempProvincia & "_" & Path.GetFileName(Elemento))
                ElseIf Path.GetExtension(UCase(Elemento)) = ".CMB" Then
                    ' CMB files go to the same ARCHIVI\CMF folder as CMF files, with the same
                    ' prefix and the same second copy.
                    ProvinciaDaComune(Mid(Path.GetFileName(Elemento), 1, 4), DxfP7m)
                    FileCopy(Elemento, CartellaJalraTro & "\ARCHIVI\CMF\" & TempProvincia & "_" & Path.GetFileName(Elemento))
                    FileCopy(Elemento, CartellaEstratto & "\" & TempProvincia & "_" & Path.GetFileName(Elemento))
                ElseIf Path.GetExtension(UCase(Elemento)) = ".GEOJSON" Then
                    ' GeoJSON files follow the CMF pattern but are archived under ARCHIVI\GEOJSON.
                    ProvinciaDaComune(Mid(Path.GetFileName(Elemento), 1, 4), DxfP7m)
                    FileCopy(Elemento, CartellaJalraTro & "\ARCHIVI\GEOJSON\" & TempProvincia & "_" & Path.GetFileName(Elemento))
                    FileCopy(Elemento, CartellaEstratto & "\" & TempProvincia & "_" & Path.GetFileName(Elemento))
                ElseIf Path.GetExtension(UCase(Elemento)) = ".XML" Then
                    ' XML files keep their name, get no second copy beside the p7m and are not
                    ' added to the report.
                    FileCopy(Elemento, CartellaJalraTro & "\ARCHIVI\XML\" & Path.GetFileName(Elemento))
                End If
            Next
            ' The report is shown once, after every staged file has been handled.
            MsgBox(Listafile)
        End If
    End Sub

    ''' <summary>
    ''' Runs on every repaint of Button7 while Interfaccia is above zero. The caption comes from
    ''' Bottoni(7), not from Text, and Text is cleared so the button's own text rendering draws
    ''' nothing under these strings.
    ''' </summary>
    Private Sub Button7_Paint(sender As Object, e As PaintEventArgs) Handles Button7.Paint
        If Me.Interfaccia > 0 Then
            Dim Titolo As String
            Dim TitoloMenu As Object
            Dim g As Graphics
            Titolo = Bottoni(7)
            Button7.Text = ""
            ' Appending vbCrLf guarantees three elements, e.g. {"GeoArchivi", "JalraTroArchivi -
            ' ...", ""}, so TitoloMenu(2) always exists and draws empty. The title goes at y 5 and
            ' the subtitle at 25.
            TitoloMenu = Split(Titolo & vbCrLf, vbCrLf)
            g = e.Graphics
            ' Both lines start at x Ichese (50) and are drawn in black whatever the button's
            ' ForeColor.
            g.DrawString(TitoloMenu(0), fontTitolo, Brushes.Black, Ichese, 5)
            g.DrawString(TitoloMenu(1), fontSotto, Brushes.Black, Ichese, 25)
            g.DrawString(TitoloMenu(2), fontSotto, Brushes.Black, Ichese, 40)
        End If
    End Sub
    ''' <summary>
    ''' Same layout as Button7_Paint, for Bottoni(16); because the text comes from the array,
    ''' editing Button16.Text in the designer does not change what is drawn.
    ''' </summary>
    Private Sub Button16_Paint(sender As Object, e As PaintEventArgs) Handles Button16.Paint
        If Me.Interfaccia > 0 Then
            Dim Titolo As String
            Dim TitoloMenu As Object
            Dim g As Graphics
            Titolo = Bottoni(16)
            Button16.Text = ""
            TitoloMenu = Split(Titolo & vbCrLf, vbCrLf)
            g = e.Graphics
            g.DrawString(TitoloMenu(0), fontTitolo, Brushes.Black, Ichese, 5)
            g.DrawString(TitoloMenu(1), fontSotto, Brushes.Black, Ichese, 25)
            g.DrawString(TitoloMenu(2), fontSotto, Brushes.Black, Ichese, 40)
        End If
    End Sub
    ''' <summary>
    ''' Draws Bottoni(17) the same way; this button's click starts the external tool and ends the
    ''' program.
    ''' </summary>
    Private Sub Button17_Paint(sender As Object, e As PaintEventArgs) Handles Button17.Paint
        If Me.Interfaccia > 0 Then
            Dim Titolo As String
            Dim TitoloMenu As Object
            Dim g As Graphics
            Titolo = Bottoni(17)
            Button17.Text = ""
            TitoloMenu = Split(Titolo & vbCrLf, vbCrLf)
            g = e.Graphics
            g.DrawString(TitoloMenu(0), fontTitolo, Brushes.Black, Ichese, 5)
            g.DrawString(TitoloMenu(1), fontSotto, Brushes.Black, Ichese, 25)
            g.DrawString(TitoloMenu(2), fontSotto, Brushes.Black, Ichese, 40)
        End If
    End Sub

    ''' <summary>
    ''' Entry 1 in the same two-line layout. Nothing is drawn here when Interfaccia is 0 or below;
    ''' at 0 the shared painter draws the face instead.
    ''' </summary>
    Private Sub Button1_Paint(sender As Object, e As PaintEventArgs) Handles Button1.Paint
        If Me.Interfaccia > 0 Then
            Dim Titolo As String
            Dim TitoloMenu As Object
            Dim g As Graphics
            Titolo = Bottoni(1)
            Button1.Text = ""
            TitoloMenu = Split(Titolo & vbCrLf, vbCrLf)
            g = e.Graphics
            g.DrawString(TitoloMenu(0), fontTitolo, Brushes.Black, Ichese, 5)
            g.DrawString(TitoloMenu(1), fontSotto, Brushes.Black, Ichese, 25)
            g.DrawString(TitoloMenu(2), fontSotto, Brushes.Black, Ichese, 40)
        End If
    End Sub
    ''' <summary>
    ''' Entry 8, same layout; this button's click starts an external module and disposes the menu.
    ''' </summary>
    Private Sub Button8_Paint(sender As Object, e As PaintEventArgs) Handles Button8.Paint
        If Me.Interfaccia > 0 Then
            Dim Titolo As String
            Dim TitoloMenu As Object
            Dim g As Graphics
            Titolo = Bottoni(8)
            Button8.Text = ""
            TitoloMenu = Split(Titolo & vbCrLf, vbCrLf)
            g = e.Graphics
            g.DrawString(TitoloMenu(0), fontTitolo, Brushes.Black, Ichese, 5)
            g.DrawString(TitoloMenu(1), fontSotto, Brushes.Black, Ichese, 25)
            g.DrawString(TitoloMenu(2), fontSotto, Brushes.Black, Ichese, 40)
        End If
    End Sub
    ''' <summary>
    ''' Entry 11, same layout; the same dialog also opens from the ARCHIVIODITTE argument.
    ''' </summary>
    Private Sub Button11_Paint(sender As Object, e As PaintEventArgs) Handles Button11.Paint
        If Me.Interfaccia > 0 Then
            Dim Titolo As String
            Dim TitoloMenu As Object
            Dim g As Graphics
            Titolo = Bottoni(11)
            Button11.Text = ""
            TitoloMenu = Split(Titolo & vbCrLf, vbCrLf)
            g = e.Graphics
            g.DrawString(TitoloMenu(0), fontTitolo, Brushes.Black, Ichese, 5)
            g.DrawString(TitoloMenu(1), fontSotto, Brushes.Black, Ichese, 25)
            g.DrawString(TitoloMenu(2), fontSotto, Brushes.Black, Ichese, 40)
        End If
    End Sub
    ''' <summary>
    ''' Entry 9, titled in fontTitolo at y 5 and subtitled in fontSotto at y 25.
    ''' </summary>
    Private Sub Button9_Paint(sender As Object, e As PaintEventArgs) Handles Button9.Paint
        If Me.Interfaccia > 0 Then
            Dim Titolo As String
            Dim TitoloMenu As Object
            Dim g As Graphics
            Titolo = Bottoni(9)
            Button9.Text = ""
            TitoloMenu = Split(Titolo & vbCrLf, vbCrLf)
            g = e.Graphics
            g.DrawString(TitoloMenu(0), fontTitolo, Brushes.Black, Ichese, 5)
            g.DrawString(TitoloMenu(1), fontSotto, Brushes.Black, Ichese, 25)
            g.DrawString(TitoloMenu(2), fontSotto, Brushes.Black, Ichese, 40)
        End If
    End Sub
    ''' <summary>
    ''' Entry 10, same layout as the other handlers.
    ''' </summary>
    Private Sub Button10_Paint(sender As Object, e As PaintEventArgs) Handles Button10.Paint
        If Me.Interfaccia > 0 Then
            Dim Titolo As String
            Dim TitoloMenu As Object
            Dim g As Graphics
            Titolo = Bottoni(10)
            Button10.Text = ""
            TitoloMenu = Split(Titolo & vbCrLf, vbCrLf)
            g = e.Graphics
            g.DrawString(TitoloMenu(0), fontTitolo, Brushes.Black, Ichese, 5)
            g.DrawString(TitoloMenu(1), fontSotto, Brushes.Black, Ichese, 25)
            g.DrawString(TitoloMenu(2), fontSotto, Brushes.Black, Ichese, 40)
        End If
    End Sub
    ''' <summary>
    ''' Entry 3; the same dialog also opens from the LIBRETTIELABORATI argument.
    ''' </summary>
    Private Sub Button3_Paint(sender As Object, e As PaintEventArgs) Handles Button3.Paint
        If Me.Interfaccia > 0 Then
            Dim Titolo As String
            Dim TitoloMenu As Object
            Dim g As Graphics
            Titolo = Bottoni(3)
            Button3.Text = ""
            TitoloMenu = Split(Titolo & vbCrLf, vbCrLf)
            g = e.Graphics
            g.DrawString(TitoloMenu(0), fontTitolo, Brushes.Black, Ichese, 5)
            g.DrawString(TitoloMenu(1), fontSotto, Brushes.Black, Ichese, 25)
            g.DrawString(TitoloMenu(2), fontSotto, Brushes.Black, Ichese, 40)
        End If
    End Sub
    ''' <summary>
    ''' Entry 2, same layout.
    ''' </summary>
    Private Sub Button2_Paint(sender As Object, e As PaintEventArgs) Handles Button2.Paint
        If Me.Interfaccia > 0 Then
            Dim Titolo As String
            Dim TitoloMenu As Object
            Dim g As Graphics
            Titolo = Bottoni(2)
            Button2.Text = ""
            TitoloMenu = Split(Titolo & vbCrLf, vbCrLf)
            g = e.Graphics
            g.DrawString(TitoloMenu(0), fontTitolo, Brushes.Black, Ichese, 5)
            g.DrawString(TitoloMenu(1), fontSotto, Brushes.Black, Ichese, 25)
            g.DrawString(TitoloMenu(2), fontSotto, Brushes.Black, Ichese, 40)
        End If
    End Sub
    ''' <summary>
    ''' Entry 12, same layout.
    ''' </summary>
    Private Sub Button12_Paint(sender As Object, e As PaintEventArgs) Handles Button12.Paint
        If Me.Interfaccia > 0 Then
            Dim Titolo As String
            Dim TitoloMenu As Object
            Dim g As Graphics
            Titolo = Bottoni(12)
            Button12.Text = ""
            TitoloMenu = Split(Titolo & vbCrLf, vbCrLf)
            g = e.Graphics
            g.DrawString(TitoloMenu(0), fontTitolo, Brushes.Black, Ichese, 5)
            g.DrawString(TitoloMenu(1), fontSotto, Brushes.Black, Ichese, 25)
            g.DrawString(TitoloMenu(2), fontSotto, Brushes.Black, Ichese, 40)
        End If
    End Sub
    ''' <summary>
    ''' Entry 4, same layout.
    ''' </summary>
    Private Sub Button4_Paint(sender As Object, e As PaintEventArgs) Handles Button4.Paint
        If Me.Interfaccia > 0 Then
            Dim Titolo As String
            Dim TitoloMenu As Object
            Dim g As Graphics
            Titolo = Bottoni(4)
            Button4.Text = ""
            TitoloMenu = Split(Titolo & vbCrLf, vbCrLf)
            g = e.Graphics
            g.DrawString(TitoloMenu(0), fontTitolo, Brushes.Black, Ichese, 5)
            g.DrawString(TitoloMenu(1), fontSotto, Brushes.Black, Ichese, 25)
            g.DrawString(TitoloMenu(2), fontSotto, Brushes.Black, Ichese, 40)
        End If
    End Sub
    ''' <summary>
    ''' Entry 13, same layout.
    ''' </summary>
    Private Sub Button13_Paint(sender As Object, e As PaintEventArgs) Handles Button13.Paint
        If Me.Interfaccia > 0 Then
            Dim Titolo As String
            Dim TitoloMenu As Object
            Dim g As Graphics
            Titolo = Bottoni(13)
            Button13.Text = ""
            TitoloMenu = Split(Titolo & vbCrLf, vbCrLf)
            g = e.Graphics
            g.DrawString(TitoloMenu(0), fontTitolo, Brushes.Black, Ichese, 5)
            g.DrawString(TitoloMenu(1), fontSotto, Brushes.Black, Ichese, 25)
            g.DrawString(TitoloMenu(2), fontSotto, Brushes.Black, Ichese, 40)
        End If
    End Sub
    ''' <summary>
    ''' Entry 14, same layout.
    ''' </summary>
    Private Sub Button14_Paint(sender As Object, e As PaintEventArgs) Handles Button14.Paint
        If Me.Interfaccia > 0 Then
            Dim Titolo As String
            Dim TitoloMenu As Object
            Dim g As Graphics
            Titolo = Bottoni(14)
            Button14.Text = ""
            TitoloMenu = Split(Titolo & vbCrLf, vbCrLf)
            g = e.Graphics
            g.DrawString(TitoloMenu(0), fontTitolo, Brushes.Black, Ichese, 5)
            g.DrawString(TitoloMenu(1), fontSotto, Brushes.Black, Ichese, 25)
            g.DrawString(TitoloMenu(2), fontSotto, Brushes.Black, Ichese, 40)
        End If
    End Sub
    ''' <summary>
    ''' Entry 5, same layout.
    ''' </summary>
    Private Sub Button5_Paint(sender As Object, e As PaintEventArgs) Handles Button5.Paint
        If Me.Interfaccia > 0 Then
            Dim Titolo As String
            Dim TitoloMenu As Object
            Dim g As Graphics
            Titolo = Bottoni(5)
            Button5.Text = ""
            TitoloMenu = Split(Titolo & vbCrLf, vbCrLf)
            g = e.Graphics
            g.DrawString(TitoloMenu(0), fontTitolo, Brushes.Black, Ichese, 5)
            g.DrawString(TitoloMenu(1), fontSotto, Brushes.Black, Ichese, 25)
            g.DrawString(TitoloMenu(2), fontSotto, Brushes.Black, Ichese, 40)
        End If
    End Sub

    ''' <summary>
    ''' Entry 15; its click opens the same dialog as the VISURAPARTICELLE argument.
    ''' </summary>
    Private Sub Button15_Paint(sender As Object, e As PaintEventArgs) Handles Button15.Paint
        If Me.Interfaccia > 0 Then
            Dim Titolo As String
            Dim TitoloMenu As Object
            Dim g As Graphics
            Titolo = Bottoni(15)
            Button15.Text = ""
            TitoloMenu = Split(Titolo & vbCrLf, vbCrLf)
            g = e.Graphics
            g.DrawString(TitoloMenu(0), fontTitolo, Brushes.Black, Ichese, 5)
            g.DrawString(TitoloMenu(1), fontSotto, Brushes.Black, Ichese, 25)
            g.DrawString(TitoloMenu(2), fontSotto, Brushes.Black, Ichese, 40)
        End If
    End Sub
    ''' <summary>
    ''' Entry 6, same layout.
    ''' </summary>
    Private Sub Button6_Paint(sender As Object, e As PaintEventArgs) Handles Button6.Paint
        If Me.Interfaccia > 0 Then
            Dim Titolo As String
            Dim TitoloMenu As Object
            Dim g As Graphics
            Titolo = Bottoni(6)
            Button6.Text = ""
            TitoloMenu = Split(Titolo & vbCrLf, vbCrLf)
            g = e.Graphics
            g.DrawString(TitoloMenu(0), fontTitolo, Brushes.Black, Ichese, 5)
            g.DrawString(TitoloMenu(1), fontSotto, Brushes.Black, Ichese, 25)
            g.DrawString(TitoloMenu(2), fontSotto, Brushes.Black, Ichese, 40)
        End If
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' TornaAGeomappa runs first, and then End terminates the application.
        TornaAGeomappa()
        End
    End Sub

    ''' <summary>
    ''' Entry 18, the p7m button, drawn in the same layout as all the others.
    ''' </summary>
    Private Sub Button18_Paint(sender As Object, e As PaintEventArgs) Handles Button18.Paint
        If Me.Interfaccia > 0 Then
            Dim Titolo As String
            Dim TitoloMenu As Object
            Dim g As Graphics
            Titolo = Bottoni(18)
            Button18.Text = ""
            TitoloMenu = Split(Titolo & vbCrLf, vbCrLf)
            g = e.Graphics
            g.DrawString(TitoloMenu(0), fontTitolo, Brushes.Black, Ichese, 5)
            g.DrawString(TitoloMenu(1), fontSotto, Brushes.Black, Ichese, 25)
            g.DrawString(TitoloMenu(2), fontSotto, Brushes.Black, Ichese, 40)
        End If
    End Sub
End Class
