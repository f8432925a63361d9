' Startup code for the main launcher form. On Load it restores the background colour and window
' bounds from saved settings and runs the start-up checks. It then fills a 25-entry caption array,
' which becomes either the button text or the button tooltips depending on the saved interface
' mode. In text mode every button in the form tree becomes flat and is owner-drawn by one shared
' Paint handler, which draws a rounded gradient face, an optional image and a two-line caption;
' mouse enter and leave force a repaint so the colours follow the cursor. A separate method maps
' the string in OKComando either to a module activation or to starting an external executable with
' a keyword argument.
Imports System.Drawing.Drawing2D

Namespace JalraTroMappa2026
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '### Colore di sfondo.
        Dim ColoreSfondo As String = GetSetting("JalraTroMappa", "Configura", "Colore", "Beige")
        ' The stored value is a colour name, and the default Beige applies only when the setting
        ' is missing.
        Me.BackColor = Color.FromName(ColoreSfondo)
        '### Aggiornamento versione.
        TEMPOSCADUTO.Versione = "11.30"

        '### Imposto il form in posizione Manual e leggo lo stato salvato su registro.
        Me.StartPosition = FormStartPosition.Manual
        Dim X As Integer
        Dim Y As Integer
        Dim W As Integer
        Dim H As Integer
        '### Lettura posizioni e dimensioni dal registro.
        X = GetSetting("JalraTroMappa", "Finestra", "Left", "100")
        Y = GetSetting("JalraTroMappa", "Finestra", "Top", "100")
        W = GetSetting("JalraTroMappa", "Finestra", "Width", "500")
        H = GetSetting("JalraTroMappa", "Finestra", "Height", "400")
        Me.Location = New Point(X, Y)
        Me.Size = New Size(W, H)


        Dim MappaDaVisualizzare As String
        MappaDaVisualizzare = UCase(Command())

        ' Dir with the wildcard checks that at least one matching file exists, so Kill (which also
        ' takes the wildcard and deletes every match in Documents) runs only when it has something
        ' to delete.
        If Dir(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\OK_pdftopng.*", FileAttribute.Normal) <> "" Then Kill(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\OK_pdftopng.*")

        '############
        '### JALRATRO:
        CreaCartellaJalraTro()


        '##################
        '### CARICA RISORSE PREGEO.
        Call CaricaRisorsePregeo()
        ' This is an exact string comparison; the user is only warned and loading continues.
        If VersionePregeo = "PREGEO NON riconosciuto" Then
            MsgBox(VersionePregeo & vbCrLf & "Sono possibili errori in itinere!")
        End If


        '############################
        '### Verifichiamo la Scadenza.
        TEMPOSCADUTO.TempoScadutoNew()

        Call TafScaduta()


        '######################
        '### T I T O L O.
        Dim FullPathName As String
        Dim fvi As FileVersionInfo
        FullPathName = (Application.StartupPath & "\" & Application.ProductName)
        fvi = FileVersionInfo.GetVersionInfo(FullPathName)
        '########
        Interfaccia = Val(GetSetting("JalraTroMappa", "Finestra", "Interfaccia", ""))

        ' Entry N supplies the caption of ButtonN for N from 1 to 25. The first line is drawn as
        ' the title and the second as the smaller subtitle by the custom painter; any third line
        ' is not drawn on the button and appears only in tooltip mode.
        Bottoni(1) = "Trova Misurate" & vbCrLf & "Ricerca le misurate tra i punti fiduciali."
        Bottoni(2) = "Libretti delle Misure" & vbCrLf & "Gestione Libretti Pregeo, PDF, DAT, ..." & vbCrLf & "Stralcia, associa, salva in Pregeo ed elabora."
        Bottoni(3) = "Pregeo Backup" & vbCrLf & "Salva e ripristina i tuoi archivi di Pregeo." & vbCrLf & "Stessi archivi Pregeo nei PC e in Cloud."
        Bottoni(4) = "Gestione Estratti Wegis" & vbCrLf & "Tutte le info sugli estratti uso aggiornamento."
        Bottoni(5) = "Scarico TAF + Misurate" & vbCrLf & "Scarico TAF + Misurate." & vbCrLf & "Associazione a Pregeo e setup Provincia."
        Bottoni(6) = "A.S.E.D.M." & vbCrLf & "Archivio Storico Estratti Di Mappa." & vbCrLf & "Salviamo la storia della Mappa. Contribuisci anche tu con i tuoi Estratti."
        Bottoni(7) = "Scarico Archivi Provinciali" & vbCrLf & "Scarico archivi provinciali Docfa."
        Bottoni(8) = "Elab2DXF" & vbCrLf & "Tanti modi per elaborare file CSV e TXT" & vbCrLf & "visualizzando i documenti in CAD o TGCAD."
        Bottoni(9) = "C.E.S." & vbCrLf & "Compilazione assistita Elenco Subalterni."
        Bottoni(10) = "Estratti2DXF" & vbCrLf & "Tutto il mondo in un Estratto. Esporta in CAD e " & vbCrLf & "georeferenzia in automatico gli Estratti mappa in formato PDF."
        Bottoni(11) = "CXF2EMP + DXF" & vbCrLf & "Crea estratti vettoriali di interi Fogli" & vbCrLf & "oppure limitatamente alle particelle di tuo interesse."
        Bottoni(12) = "Calcolo Vani Catastali da DXF" & vbCrLf & "Calcolo consistenza presunta da file DXF."
        Bottoni(13) = "Planimetrie2DXF" & vbCrLf & "Planimetrie da PDF, export TIFF, DXF, PNG, Docfa."
        Bottoni(14) = "OmniaDocfa" & vbCrLf & "Tutti i segreti dell'Archivio di Docfa"
        Bottoni(15) = "Docfa Backup" & vbCrLf & "Il miglior Backup per Docfa, anche in Cloud."
        Bottoni(16) = "GeoVisualizza" & vbCrLf & "Anteprima grafica, immagini, estratti e varie. In fase di eliminazione"
        Bottoni(17) = "Gestione Immagini" & vbCrLf & "Manipolazione immagini. Trasparenza. Compatibilità con Docfa."
        Bottoni(18) = "AutoTipologie" & vbCrLf & "Tutti gli atti aggiornamento senza PF e in modalità semplificata o per sole coordinate."
        Bottoni(19) = "OmniaGeo" & vbCrLf & "Accedi ai meandri degli archivi Pregeo ed esporta libretti elaborati e proposte di aggiornamento in DXF."
        Bottoni(20) = "Estratto + TAF + Misurate" & vbCrLf & "Visualizza TAF + Misurate + Estratto Mappa."
        Bottoni(21) = "Scarico Monografie" & vbCrLf & "Scarico automatico e gestione di Monografie."
        Bottoni(22) = "Archivio Documenti" & vbCrLf & "Archivio Mappe, Visure, Ispezioni, Modulistica, Estratti, Monografie, ecc."
        Bottoni(23) = "TGC - RenlaTia" & vbCrLf & "Visualizza la tua Topografia e gli Estratti. Import ed export con un CAD Autonomo."
        Bottoni(24) = "Versione 2026" & vbCrLf & "Versione " & TEMPOSCADUTO.Versione
        Bottoni(25) = "JalraTroMappa 2026" & vbCrLf & "Una raccolta di utility catastali per il Tecnico. Clicca per accedere al sito web: www.utility-catasto.example."


        ' Interfaccia comes from Val of a setting whose default is empty, and Val("") is 0, so a
        ' missing setting selects text mode.
        If Interfaccia = 0 Then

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
            Button19.Text = Bottoni(19)
            Button20.Text = Bottoni(20)
            Button21.Text = Bottoni(21)
            Button22.Text = Bottoni(22)
            Button23.Text = Bottoni(23)
            Button24.Text = Bottoni(24)
            Button25.Text = Bottoni(25)

            ' This runs once, after the texts are set. Each call adds the Paint and mouse handlers
            ' again, so a second call would attach duplicate handlers to every button.
            AssociaStileWordABottoni(Me)
        Else

            ' In any nonzero mode the button text keeps its designer value, no custom painting is
            ' attached, and the full multi-line caption appears only as a tooltip.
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
            ToolTip1.SetToolTip(Button19, Bottoni(19))
            ToolTip1.SetToolTip(Button20, Bottoni(20))
            ToolTip1.SetToolTip(Button21, Bottoni(21))
            ToolTip1.SetToolTip(Button22, Bottoni(22))
            ToolTip1.SetToolTip(Button23, Bottoni(23))
            ToolTip1.SetToolTip(Button24, Bottoni(24))
            ToolTip1.SetToolTip(Button25, Bottoni(25))

        End If

        '### Verifichiamo se c'è DP2000 per DOCFA.
        If Dir(Environment.GetFolderPath(System.Environment.SpecialFolder.ProgramFilesX86) & "\dp2020\DP2000.exe", FileAttribute.Normal) <> "" Then
            ' The toolbar button is shown only when that executable exists at that fixed path
            ' under Program Files (x86).
            ToolStripButton2.Visible = True
        Else
            ToolStripButton2.Visible = False
        End If

        Call VerificaAggiornamento()
    End Sub


    ''' <summary>
    ''' The method walks the control tree depth-first, so buttons inside panels or group boxes at
    ''' any depth are styled too.
    ''' </summary>
    Private Sub AssociaStileWordABottoni(ByVal contenitore As Control)
        For Each ctrl As Control In contenitore.Controls
            If TypeOf ctrl Is Button Then
                Dim btn As Button = CType(ctrl, Button)
                ' A flat style with a zero border removes the standard frame, so the rounded
                ' border drawn by the Paint handler is the only one visible.
                btn.FlatStyle = FlatStyle.Flat
                btn.FlatAppearance.BorderSize = 0

                AddHandler btn.Paint, AddressOf GestoreBottoni_Paint
                ' Entering and leaving only invalidate the button; the Paint handler then
                ' recomputes the hover state from the cursor position.
                AddHandler btn.MouseEnter, AddressOf GestoreBottoni_Invalidate
                AddHandler btn.MouseLeave, AddressOf GestoreBottoni_Invalidate
            End If
            If ctrl.HasChildren Then
                AssociaStileWordABottoni(ctrl)
            End If
        Next
    End Sub

    Private Sub GestoreBottoni_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
        Dim btn As Button = CType(sender, Button)
        Dim g As Graphics = e.Graphics
        g.SmoothingMode = SmoothingMode.AntiAlias

        ' Hover is taken from the live cursor position rather than from a stored flag, so every
        ' repaint reflects where the mouse is at that moment.
        Dim mousePos As Point = btn.PointToClient(Cursor.Position)
        Dim isHovered As Boolean = btn.ClientRectangle.Contains(mousePos)

        ' One pixel is subtracted so that the 1-pixel border on the right and bottom edges stays
        ' inside the client area.
        Dim rect As Rectangle = New Rectangle(0, 0, btn.Width - 1, btn.Height - 1)
        Dim radius As Integer = 4

        Dim roundPath As New GraphicsPath()
        ' The radius is passed as the arc's width and height, so each corner arc has a diameter of
        ' 4 pixels. The arcs run clockwise from top-left, and CloseAllFigures joins them with
        ' straight edges.
        roundPath.AddArc(rect.X, rect.Y, radius, radius, 180, 90)
        roundPath.AddArc(rect.Right - radius, rect.Y, radius, radius, 270, 90)
        roundPath.AddArc(rect.Right - radius, rect.Bottom - radius, radius, radius, 0, 90)
        roundPath.AddArc(rect.X, rect.Bottom - radius, radius, radius, 90, 90)
        roundPath.CloseAllFigures()

        Dim topColor As Color = Color.FromArgb(255, 255, 255)
        Dim bottomColor As Color = Color.FromArgb(240, 240, 240)
        Dim borderColor As Color = Color.FromArgb(180, 180, 180)

        ' Capture is true while the mouse button is held down on this button, so the pressed
        ' colours take priority over the hover colours.
        If btn.Capture Then
            topColor = Color.FromArgb(254, 228, 177)
            bottomColor = Color.FromArgb(253, 204, 136)
            borderColor = Color.FromArgb(232, 162, 102)
        ElseIf isHovered Then
            topColor = Color.FromArgb(255, 244, 212)
            bottomColor = Color.FromArgb(255, 230, 170)
            borderColor = Color.FromArgb(235, 190, 130)
        End If

        Using fillBrush As New LinearGradientBrush(rect, topColor, bottomColor, LinearGradientMode.Vertical)
            g.FillPath(fillBrush, roundPath)
        End Using

        Using borderPen As New Pen(borderColor, 1.0F)
            g.DrawPath(borderPen, roundPath)
        End Using

        ' --- 1. RECUPERO IMMAGINE ---
        Dim img As Image = Nothing
        ' The image source is chosen in this order: Image, then ImageIndex when it is within the
        ' list range, then ImageKey when it exists in the list. Otherwise no image is drawn.
        If btn.Image IsNot Nothing Then
            img = btn.Image
        ElseIf btn.ImageList IsNot Nothing AndAlso btn.ImageIndex >= 0 AndAlso btn.ImageIndex < btn.ImageList.Images.Count Then
            img = btn.ImageList.Images(btn.ImageIndex)
        ElseIf btn.ImageList IsNot Nothing AndAlso Not String.IsNullOrEmpty(btn.ImageKey) AndAlso btn.ImageList.Images.ContainsKey(btn.ImageKey) Then
            img = btn.ImageList.Images(btn.ImageKey)
        End If

        ' --- 2. CALCOLO AREA DISPONIBILE E SPOSTAMENTO (Effetto Click) ---
        Dim textRect As Rectangle = btn.ClientRectangle
        ' While the button is pressed, the image and text are both offset by one pixel right and
        ' down to give a click effect.
        Dim shiftX As Integer = If(btn.Capture, 1, 0)
        Dim shiftY As Integer = If(btn.Capture, 1, 0)

        If img IsNot Nothing Then
            Dim imgLeft As Integer = 8 + shiftX
            ' The image is centred vertically; for example, a 40-pixel button with a 16-pixel
            ' image gives a top of 12, or 13 while pressed.
            Dim imgTop As Integer = (btn.Height - img.Height) \ 2 + shiftY
            g.DrawImage(img, imgLeft, imgTop, img.Width, img.Height)

            ' The text starts 6 pixels after the image; for example, 8 plus a 16-pixel width plus
            ' 6 gives an X of 30 and a width of btn.Width minus 36.
            Dim textStartX As Integer = imgLeft + img.Width + 6
            textRect = New Rectangle(textStartX, 0, btn.Width - textStartX - 6, btn.Height)
        End If

        ' --- 3. GESTIONE TESTO E DIMENSIONE FONT ---
        Dim mainFont As Font = btn.Font
        ' The subtitle font is 1.5 points smaller, with a floor of 6: a 9-point font gives 7.5,
        ' and a 7-point font gives 6 rather than 5.5. It is created on each paint and disposed at
        ' the end, while mainFont belongs to the button and is not disposed.
        Dim subFont As New Font(btn.Font.FontFamily, Math.Max(6.0F, btn.Font.Size - 1.5F), FontStyle.Regular)

        ' The text is split on either CRLF or LF. Empty parts are kept, and an empty Text yields a
        ' single empty element, which leaves both lines blank.
        Dim lines() As String = btn.Text.Split(New String() {vbCrLf, vbLf}, StringSplitOptions.None)
        Dim mainLine As String = If(lines.Length > 0, lines(0), "")
        Dim subLine As String = If(lines.Length > 1, lines(1), "")

        ' Calcolo il layout del testo per centrarlo con precisione
        Dim flags As TextFormatFlags = TextFormatFlags.HorizontalCenter Or TextFormatFlags.NoPadding
        If img IsNot Nothing Then
            flags = TextFormatFlags.NoPadding
        End If

        ' Measuring against the text area width gives the heights used for vertical centring; the
        ' flags match the alignment chosen above.
        Dim sizeMain As Size = TextRenderer.MeasureText(g, mainLine, mainFont, New Size(textRect.Width, 0), flags)
        Dim sizeSub As Size = TextRenderer.MeasureText(g, subLine, subFont, New Size(textRect.Width, 0), flags)

        Dim spacing As Integer = 2
        ' For example, heights of 15 and 13 plus 2 pixels of spacing give 30, so in a 40-pixel
        ' button startY is 5. startY becomes negative when the text is taller than the button.
        Dim totalHeight As Integer = sizeMain.Height + sizeSub.Height + spacing

        ' Centratura verticale relativa all'area di testo, applicando lo shift
        Dim startY As Integer = (textRect.Height - totalHeight) \ 2 + shiftY
        Dim startX As Integer = textRect.X + shiftX

        Dim rectMain As New Rectangle(startX, startY, textRect.Width, sizeMain.Height)
        Dim rectSub As New Rectangle(startX, startY + sizeMain.Height + spacing, textRect.Width, sizeSub.Height)

        ' EndEllipsis cuts text wider than the area with an ellipsis. Horizontal centring is added
        ' only without an image; Default adds no bits, so text next to an image stays
        ' left-aligned.
        Dim baseFlags As TextFormatFlags = TextFormatFlags.EndEllipsis

        If img IsNot Nothing Then
            baseFlags = baseFlags Or TextFormatFlags.Default
        Else
            baseFlags = baseFlags Or TextFormatFlags.HorizontalCenter
        End If

        ' Empty lines are skipped, so a single-line caption draws only the title at its centred
        ' position.
        If Not String.IsNullOrEmpty(mainLine) Then
            TextRenderer.DrawText(g, mainLine, mainFont, rectMain, btn.ForeColor, baseFlags)
        End If
        If Not String.IsNullOrEmpty(subLine) Then
            TextRenderer.DrawText(g, subLine, subFont, rectSub, btn.ForeColor, baseFlags)
        End If

        ' The path and subtitle font are created on every paint, so they are released here; the
        ' brush and pen are released by their Using blocks.
        subFont.Dispose()
        roundPath.Dispose()
    End Sub

    ''' <summary>
    ''' One handler serves every styled button; the sender identifies which button to repaint.
    ''' </summary>
    Private Sub GestoreBottoni_Invalidate(ByVal sender As Object, ByVal e As EventArgs)
        Dim btn As Button = CType(sender, Button)
        btn.Invalidate()
    End Sub

    ''' <summary>
    ''' This dispatches on the current OKComando value. There is no Case Else, so any unmatched
    ''' value does nothing; matching is on the exact strings below.
    ''' </summary>
    Public Sub ComandiJalraTroMappa()
        Select Case OKComando
            Case "OK_Misurate"
                ' ModuloDaAttivare must be set before AttivaModulo is called, because that call
                ' receives the module name only through this shared field.
                JalraTro.ModuloDaAttivare = "OK_Misurate"
                Call AttivaModulo()
            Case "CXF2EMP"
                ' Only this case ends the application right after starting the external program;
                ' every other launch leaves this application running.
                Process.Start(Application.StartupPath & "\ESTRATTI2DXF.EXE", "CXF2WEGIS")
                End
            Case "ESTRATTI2DXF"
                JalraTro.ModuloDaAttivare = "Estratti2DXF"
                Call AttivaModulo()
            Case "VAXPNGDXF"
                Process.Start(Application.StartupPath & "\ESTRATTI2DXF.EXE", "VAXPNGDXF")
            Case "VAXPDFDXF"
                Process.Start(Application.StartupPath & "\ESTRATTI2DXF.EXE", "VAXPDFDXF")
            Case "VAXPDF2DXF"
                Process.Start(Application.StartupPath & "\ESTRATTI2DXF.EXE", "VAXPDF2DXF")
            Case "PREFERENZE"
                Process.Start(Application.StartupPath & "\ESTRATTI2DXF.EXE", "PREFERENZE")
            Case "MODULISTICADXF"
                Process.Start(Application.StartupPath & "\ESTRATTI2DXF.EXE", "MODULISTICADXF")
            Case "PROPOSTAMODULISTICADXF"
                Process.Start(Application.StartupPath & "\ESTRATTI2DXF.EXE", "PROPOSTAMODULISTICADXF")
            Case "ESTRATTOEMPTODXF"
                Process.Start(Application.StartupPath & "\ESTRATTI2DXF.EXE", "ESTRATTOEMPTODXF")
            Case "ESTRATTOZIPTODXF"
                Process.Start(Application.StartupPath & "\ESTRATTI2DXF.EXE", "ESTRATTOZIPTODXF")
            Case "INCOLLADAPDF"
                Process.Start(Application.StartupPath & "\ESTRATTI2DXF.EXE", "INCOLLADAPDF")
            Case "P7MTODXF"
                Process.Start(Application.StartupPath & "\ESTRATTI2DXF.EXE", "P7MTODXF")
            Case "DaElabPregeoADXF"
                ' These cases launch elab2DXF.EXE instead, passing the command name unchanged as
                ' its only argument.
                Process.Start(Application.StartupPath & "\elab2DXF.EXE", "DaElabPregeoADXF")
            Case "DaXYZPregeoADXF"
                Process.Start(Application.StartupPath & "\elab2DXF.EXE", "DaXYZPregeoADXF")
            Case "ALLTOALL"
                Process.Start(Application.StartupPath & "\elab2DXF.EXE", "ALLTOALL")
            Case "ESTRDATI"
                Process.Start(Application.StartupPath & "\elab2DXF.EXE", "ESTRDATI")
            Case "INCOLLAELABORAPREGEO"
                Process.Start(Application.StartupPath & "\elab2DXF.EXE", "INCOLLAELABORAPREGEO")
        End Select
    End Sub

End Class
End Namespace
