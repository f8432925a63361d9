' Main window of a tool that builds survey booklet ("Libretto") .DAT files without field
' measurements, with one button per survey type. Each type handler resets the work lists with
' AzzeraTutto, sets the shared report texts and the TipologiaAutomatizzata and TipologiaCensuario
' codes, then calls TipologieBase. TipologieBase asks for an .EMP extract and, for some types,
' reads the matching DXF through DaDXFaDAT and CaricaTuttoDat. It then runs the technician, parcel
' and protocol dialogs and assembles rows 7 and 8, the report and the census block before writing
' the files. ListBox1 to ListBox4 serve as scratch buffers shared by these steps: ListBox3 ends up
' holding the "8|" point rows and ListBox4 the "7|" polyline rows. Every button is owner-drawn by
' one Paint handler that renders a rounded gradient face with a title line and a smaller subtitle
' line.
Imports System.Math
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Public Class Form1

    ''' <summary>
    ''' Report text for the booklet. Each handler sets RelTecBase and RelTecBase1 to fixed-width
    ''' rows beginning with "6|" before calling TipologieBase or TipologieBase1, which place them
    ''' between the report header and footer. RelTecBase1 is skipped when it is empty, and a value
    ''' may hold two rows joined by vbCrLf, as in the Button28 and Button30 handlers.
    ''' </summary>
    Public RelTecBase, InfoFinale, RelTecBase1 As String

    Public Ichese As Integer = 50
    Public Ichese2 As Integer = 25
    Public fontTitolo As New Font("Segoe UI", 10, FontStyle.Bold)
    Public fontSotto As New Font("Segoe UI", 8, FontStyle.Italic)
    Public Interfaccia As Integer
    Public Bottoni(28) As Object

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The window colour and position are kept in the registry through GetSetting, with
        ' defaults of Beige and 100,100. The position that Form1_Closing writes is read back here,
        ' and a negative coordinate is reset to 0 before it is applied.
        Dim sColore = GetSetting("JalraTroMappa", "Configura", "Colore", "Beige")
        Me.BackColor = Color.FromName(sColore)

        Dim leftPos As Integer = GetSetting("JalraTroMappa", "AUTOTIPOLOGIE", "Left", "100")
        Dim topPos As Integer = GetSetting("JalraTroMappa", "AUTOTIPOLOGIE", "Top", "100")

        If leftPos < 0 Then leftPos = 0
        If topPos < 0 Then topPos = 0

        Me.Location = New Point(leftPos, topPos)

        ' These setup helpers run before the command line is inspected, so anything they prepare
        ' is already in place when the MODESTAENTITA branch below starts TipologieBase1.
        CreaCartellaJalraTro()
        CaricaRisorsePregeo()
        TempoScadutoNew()
        ConfiguraIOPRE()
        ' Dir returns an empty string when the file is absent, so Kill only runs on an existing
        ' ASSOCIA_INTESTATI.TXT left by an earlier run.
        If Dir(CartellaJalraTro & "\TEMP\ASSOCIA_INTESTATI.TXT") <> "" Then Kill(CartellaJalraTro & "\TEMP\ASSOCIA_INTESTATI.TXT")

        TipologiaCensuario = 0

        'Attiva Comando d'apertura
        Dim l_Comando As String = UCase(Command())

        Dim tutti() As Object
        ' Tooltip delays are in milliseconds: one second before a tip shows, five seconds on
        ' screen, half a second between neighbouring controls.
        Dim ToolTip1 As New ToolTip With {
            .AutoPopDelay = 5000,
            .InitialDelay = 1000,
            .ReshowDelay = 500,
            .ShowAlways = True
        }
        ' Each caption is two lines joined by vbCrLf. GestoreBottoni_Paint draws the part before
        ' the break as the title and the part after it in a smaller font, so anything after a
        ' second break is never shown.
        Button13.Text = "AutoTipologie" & vbCrLf & "Tutte le Tipologie senza Punti Fiduciali. Automatizzate.     Versione Pregeo " & InternalVersion
        Dim sTecnic = "Tecnico attuale: " & LibrettoSplit.TecnicoCognome & " " & LibrettoSplit.TecnicoNome & " " & LibrettoSplit.TecnicoQualifica & " " & LibrettoSplit.TecnicoNumeroIscrizione & " " & LibrettoSplit.TecnicoProvincia & "     Provincia Pregeo: " & LibrettoSplit.ProvinciaSigla
        Button1.Text = "TM Fusione di particelle con E.U." & vbCrLf & "Fusione di particelle con Ente Urbano."
        Button2.Text = "TM Demolizione totale" & vbCrLf & "Demolizione totale di fabbricato senza misure."
        Button3.Text = "TM Demolizione parziale" & vbCrLf & "Demolizione di corpi di fabbrica senza misure."
        Button4.Text = "RT Elimina particolari topografici" & vbCrLf & "Elimina linee varie senza necessità di Docfa."
        Button5.Text = "TM Modesta entità" & vbCrLf & "Ampliamento inferiore al 50% dell'esistente."
        Button6.Text = "CM Conferma Topografica" & vbCrLf & "Conferma Topografica senza geometria."
        Button7.Text = "TM Modesta entità" & vbCrLf & "Costruzione inferiore o uguale a 20 mq."
        Button8.Text = "TM Costruz. su intera Particella" & vbCrLf & "Nuova Costruzione su intera particella."
        Button9.Text = "TM Elimina Tratteggi" & vbCrLf & "Elimina tratteggiate senza misure."
        Button10.Text = "TM Modesta entità" & vbCrLf & "Inserimento linee Punteggiate e Tratteggiate"
        Button11.Text = "TM Ampliam. a intera particella" & vbCrLf & "Ampliamento di fabbricato a tutta particella."
        Button12.Text = "FR Frazionamento EU" & vbCrLf & " con distacco di area cortilizia."
        Button14.Text = "RT Fusione particelle terreni" & vbCrLf & "Accorpamento di sole Particelle terreni."
        Button15.Text = "Configura Tecnico" & vbCrLf & sTecnic
        Button16.Text = "Ampliamento cortile interno" & vbCrLf & "Demolizione parziale per ampliamento cortile interno"
        Button24.Text = "Esporta estratto in DXF" & vbCrLf & "Esporta Estratto in DXF per righe 7/8."
        Button26.Text = "TM Fusione con E.U. + dem. tot." & vbCrLf & "Fusione con E.U. + demolizione totale."
        Button28.Text = "FR Fraz. fabb. dalla propria corte" & vbCrLf & "Fraz. di fabb. da corte caso F della Circolare 11/E"
        Button30.Text = "FR Fraz. di fabb. da part. terreni" & vbCrLf & "Attribuzione di un nuovo numero alla corte."

        ToolTip1.SetToolTip(Button1, "Crea un Libretto DAT per Fusione di Mappali a partire da un Estratto di Mappa")
        ToolTip1.SetToolTip(Button2, "Crea un Libretto DAT per Demolizione Totale di tutti i corpi di fabbrica a partire da un Estratto di Mappa")
        ToolTip1.SetToolTip(Button3, "Crea un Libretto DAT per Demolizione di Corpo di Fabbrica a partire da un Estratto di Mappa")
        ToolTip1.SetToolTip(Button5, "Estrae Libretto di Modesta Entità per sole coordinate (TM) da un file DXF")
        ToolTip1.SetToolTip(Button6, "Crea un Libretto DAT per Conferma di Mappa a partire da un Estratto di Mappa")
        ToolTip1.SetToolTip(Button7, "Estrae Libretto di Modesta Entità per sole coordinate (TM) per Nuova Costruzione < 20 mq a partire da un file DXF")
        ToolTip1.SetToolTip(Button8, "Crea un Libretto DAT per Nuova Costruzione su Intera Particella a partire da un Estratto di Mappa")
        ToolTip1.SetToolTip(Button9, "Crea un Libretto DAT per Eliminare Tratteggi a partire da un Estratto di Mappa")
        ToolTip1.SetToolTip(Button10, "Crea un Libretto DAT per Aggiungere Tratteggi per sole coordinate a partire da un file DXF")
        ToolTip1.SetToolTip(Button11, "Crea un Libretto DAT per Ampliamento di Fabbricato a Tutta la Particella")
        ToolTip1.SetToolTip(Button12, "Crea un Libretto DAT per frazionamento di EU senza misure a partire da un Estratto di Mappa")
        ToolTip1.SetToolTip(Button14, "Crea un Libretto DAT per: Accorpamento di particelle" & vbCrLf & "solo Terreni della stessa Qualità, Classe e Intestazione")
        ToolTip1.SetToolTip(Button16, "Crea un Libretto DAT per: Ampliamento cortile interno" & vbCrLf & "Demolizione parziale per ampliamento cortile interno")
        ToolTip1.SetToolTip(Button28, "Crea un Libretto DAT per separazione di fabbricato da particella EU con nuovo numero senza misure a partire da un Estratto di Mappa")
        ToolTip1.SetToolTip(Button30, "Crea un Libretto DAT per separazione di fabbricato da particella Terreni con nuovo numero senza misure a partire da un Estratto di Mappa")

        ' The command line is upper-cased and stripped of double quotes, so modestaentita and
        ' "MODESTAENTITA" both pass the check below. Any other text only changes the window title.
        l_Comando = Replace(l_Comando, Chr(34), "")
        Comando = UCase(l_Comando)
        tutti = Split(l_Comando & "|", "|")

        Me.Text = Comando
        ' The MODESTAENTITA argument repeats the Button5 settings but calls TipologieBase1. That
        ' method takes the extract path and rows 7 and 8 from files in the temp folder instead of
        ' asking for an .EMP and reading a DXF.
        If Comando = "MODESTAENTITA" Then
            AzzeraTutto()
            LibrettoSplit.LibrettoStrumentazione = "Libretto per sole coordinate"
            RelTecBase = "6| - Libretto per sole coordinate.                                       |"
            RelTecBase1 = "6| - Ampliamento inferiore del 50% dell'esistente.                       |"
            InfoFinale = "Se variazione, mantenere numero di mappa" & vbCrLf & "altrimenti assegnare un Nuovo numero di Mappa."
            LibrettoSplit.LibrettoTipologiaPregeo = "TM"
            TipologiaAutomatizzata = 19
            TipologiaCensuario = 1
            TipologieBase1()
        End If

        ' Logato = 10 marks demo mode. Button24 also refuses to export in that mode.
        If Logato = 10 Then
            ToolStripLabel1.Text = "Modalità Demo"
        Else
            ToolStripLabel1.Text = "Modalità Attiva"
        End If

        ' Styling is applied once, after all captions are set. Buttons created later are not
        ' covered, and calling this method again would attach the Paint and mouse handlers a
        ' second time.
        AssociaStileWordABottoni(Me)

    End Sub

    ''' <summary>
    ''' Walks the control tree recursively, so buttons inside panels or group boxes are restyled
    ''' too. Flat style with a zero border keeps the default frame from showing around the face that
    ''' GestoreBottoni_Paint draws over the whole client area.
    ''' </summary>
    Private Sub AssociaStileWordABottoni(contenitore As Control)
        For Each ctrl As Control In contenitore.Controls
            If TypeOf ctrl Is Button Then
                Dim btn As Button = DirectCast(ctrl, Button)
                btn.FlatStyle = FlatStyle.Flat
                btn.FlatAppearance.BorderSize = 0
                AddHandler btn.Paint, AddressOf GestoreBottoni_Paint
                AddHandler btn.MouseEnter, AddressOf GestoreBottoni_Invalidate
                AddHandler btn.MouseLeave, AddressOf GestoreBottoni_Invalidate
            End If

            If ctrl.HasChildren Then
                AssociaStileWordABottoni(ctrl)
            End If
        Next
    End Sub
    Private Sub GestoreBottoni_Paint(sender As Object, e As PaintEventArgs)
        Dim btn As Button = CType(sender, Button)
        Dim g As Graphics = e.Graphics
        g.SmoothingMode = SmoothingMode.AntiAlias

        ' Hover is worked out from the cursor position at paint time, not from stored state.
        ' MouseEnter and MouseLeave only invalidate the button, so this test is what actually
        ' changes the colours.
        Dim mousePos = btn.PointToClient(Cursor.Position)
        Dim isMouseOver = btn.ClientRectangle.Contains(mousePos)

        ' AddArc takes a bounding box, so radius 4 gives corner arcs 4 pixels across. For a 200x50
        ' button, rect is 0,0,199,49 and the arcs sit at (0,0), (195,0), (195,45) and (0,45).
        ' Shrinking by one pixel keeps the right and bottom border inside the client area.
        Dim rect As New Rectangle(0, 0, btn.Width - 1, btn.Height - 1)
        Dim radius As Integer = 4
        Dim path As New GraphicsPath()
        path.AddArc(rect.X, rect.Y, radius, radius, 180, 90)
        path.AddArc(rect.Right - radius, rect.Y, radius, radius, 270, 90)
        path.AddArc(rect.Right - radius, rect.Bottom - radius, radius, radius, 0, 90)
        path.AddArc(rect.X, rect.Bottom - radius, radius, radius, 90, 90)
        path.CloseAllFigures()

        Dim color1 As Color = Color.FromArgb(255, 255, 255)
        Dim color2 As Color = Color.FromArgb(240, 240, 240)
        Dim borderColor As Color = Color.FromArgb(180, 180, 180)

        ' Capture is true while the mouse button is held down on the control, so the pressed
        ' colours take priority over hover. Otherwise the face runs from white to light grey.
        If btn.Capture Then
            color1 = Color.FromArgb(254, 228, 177)
            color2 = Color.FromArgb(253, 204, 136)
            borderColor = Color.FromArgb(232, 162, 102)
        ElseIf isMouseOver Then
            color1 = Color.FromArgb(255, 244, 212)
            color2 = Color.FromArgb(255, 230, 170)
            borderColor = Color.FromArgb(235, 190, 130)
        End If

        ' The vertical gradient goes from color1 at the top of rect to color2 at its bottom.
        Using brush As New LinearGradientBrush(rect, color1, color2, LinearGradientMode.Vertical)
            g.FillPath(brush, path)
        End Using

        Using pen As New Pen(borderColor, 1)
            g.DrawPath(pen, path)
        End Using

        ' The image is looked up in order: the button's own Image, then the ImageList entry at a
        ' valid ImageIndex, then the ImageList entry for ImageKey. An index out of range or a
        ' missing key leaves no image, and the text is then centred across the full width.
        Dim img = btn.Image
        If img Is Nothing AndAlso btn.ImageList IsNot Nothing AndAlso btn.ImageIndex >= 0 AndAlso btn.ImageIndex < btn.ImageList.Images.Count Then
            img = btn.ImageList.Images(btn.ImageIndex)
        ElseIf img Is Nothing AndAlso btn.ImageList IsNot Nothing AndAlso Not String.IsNullOrEmpty(btn.ImageKey) AndAlso btn.ImageList.Images.ContainsKey(btn.ImageKey) Then
            img = btn.ImageList.Images(btn.ImageKey)
        End If

        Dim textRect As Rectangle = btn.ClientRectangle

        ' While the button is pressed, the image and text shift one pixel right and down to give a
        ' pushed look.
        Dim dx As Integer = If(btn.Capture, 1, 0)
        Dim dy As Integer = If(btn.Capture, 1, 0)

        If img IsNot Nothing Then
            ' The image sits 8 pixels from the left and is centred vertically. The text box starts
            ' 6 pixels after the image and keeps a 6 pixel right margin. With a 32x32 image on a
            ' 200x50 button: imgX is 8, imgY is 9, textStartX is 46 and the text width is 148.
            Dim imgX As Integer = 8 + dx
            Dim imgY As Integer = (btn.Height - img.Height) \ 2 + dy
            g.DrawImage(img, imgX, imgY, img.Width, img.Height)

            Dim textStartX As Integer = imgX + img.Width + 6
            textRect = New Rectangle(textStartX, 0, btn.Width - textStartX - 6, btn.Height)
        End If


        ' The title uses the button's own font, which hides the fontTitolo field. That font
        ' belongs to the button and is not disposed here, unlike the subtitle font created just
        ' below.
        Dim fontTitolo As Font = btn.Font

        ' Corpo font ridotto di 1.5pt (minimo 6)
        Dim fontSotto As New Font(btn.Font.FontFamily, Math.Max(6, btn.Font.Size - 1.5F), FontStyle.Regular)

        ' Ottieni testo e splitta
        Dim righe = btn.Text.Split(New String() {vbCrLf, vbLf}, StringSplitOptions.None)
        ' Only the first two lines are drawn. The split accepts CRLF or a bare LF. A caption
        ' without a break gets an empty subtitle, which is skipped when drawing.
        Dim titolo As String = If(righe.Length > 0, righe(0), "")
        Dim testoSotto As String = If(righe.Length > 1, righe(1), "")

        ' Measuring uses centred flags when there is no image and left-aligned flags when there is
        ' one, matching the drawing flags chosen below. The size passed has height 0, so only the
        ' width limits the measurement.
        Dim flagsBase = TextFormatFlags.HorizontalCenter Or TextFormatFlags.NoPadding
        If img IsNot Nothing Then flagsBase = TextFormatFlags.NoPadding

        ' Misura prima per GDI, poi per disegno
        Dim sizeTitolo = TextRenderer.MeasureText(g, titolo, fontTitolo, New Size(textRect.Width, 0), flagsBase)
        Dim sizeSub = TextRenderer.MeasureText(g, testoSotto, fontSotto, New Size(textRect.Width, 0), flagsBase)

        ' Spaziatura tra le due righe
        Dim lineSpacing As Integer = 2

        ' Calcola altezza totale del blocco (titolo + spacing + sub)
        Dim blockHeight = sizeTitolo.Height + sizeSub.Height + lineSpacing

        ' Calcola Y centrata rispetto alla casella (textRect) per il blocco intero
        Dim startY As Integer = (textRect.Height - blockHeight) \ 2 + dy

        ' Layout dei rettangoli
        Dim x = textRect.X + dx

        ' With a 50 pixel text box, a 15 pixel title, 2 pixels of spacing and a 12 pixel subtitle,
        ' the block is 29 high and startY is (50 - 29) \ 2 = 10. The title then fills rows 10 to
        ' 24 and the subtitle starts at row 27. A block taller than the box gives a negative
        ' startY and is clipped at the top.
        Dim rectTitolo As New Rectangle(x, startY, textRect.Width, sizeTitolo.Height)
        Dim rectSub As New Rectangle(x, startY + sizeTitolo.Height + lineSpacing, textRect.Width, sizeSub.Height)

        ' Format di disegno
        Dim graficaFormat = TextFormatFlags.EndEllipsis
        ' TextFormatFlags.Default is zero, so with an image the text is left aligned from the
        ' image's right edge. EndEllipsis cuts a line that does not fit and ends it with an
        ' ellipsis instead of wrapping it.
        If img IsNot Nothing Then
            graficaFormat = graficaFormat Or TextFormatFlags.Default
        Else
            graficaFormat = graficaFormat Or TextFormatFlags.HorizontalCenter
        End If

        ' Disegna titolo
        If Not String.IsNullOrEmpty(titolo) Then
            TextRenderer.DrawText(g, titolo, fontTitolo, rectTitolo, btn.ForeColor, graficaFormat)
        End If

        ' Disegna sottotitolo
        If Not String.IsNullOrEmpty(testoSotto) Then
            TextRenderer.DrawText(g, testoSotto, fontSotto, rectSub, btn.ForeColor, graficaFormat)
        End If

        ' Libera risorse
        fontSotto.Dispose()
        path.Dispose()

    End Sub
    ''' <summary>
    ''' MouseEnter and MouseLeave both only repaint; GestoreBottoni_Paint decides the hover look
    ''' itself.
    ''' </summary>
    Private Sub GestoreBottoni_Invalidate(sender As Object, e As EventArgs)
        Dim btn As Button = CType(sender, Button)
        btn.Invalidate()
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs)


    End Sub

    ''' <summary>
    ''' Starts the external program through LancioPregeo, then disposes this window.
    ''' </summary>
    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        'Attiva Pregeo
        LancioPregeo()
        Me.Dispose()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs)
        Shell(TextBox2.Text, 2)
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs)
        Shell(TextBox1.Text, 2)
    End Sub

    ''' <summary>
    ''' Reads the DXF named by TextBox1 and turns each LWPOLYLINE on a layer listed in righezero
    ''' into entries of ListBox1: a "LWPOLYLINE" marker, a "Layer : XX" line and one "|Y|X|" line
    ''' per vertex. It relies on the file being written as alternating group-code and value lines
    ''' separated by CRLF. PNG names found anywhere in the file choose the extract image, and
    ''' CaricaTuttoDat then numbers the vertices. For type 20 it also checks that the RC outline is
    ''' closed and computes its area.
    ''' </summary>
    Sub DaDXFaDAT()
        ' Names are padded with spaces on both sides so InStr only matches whole names. " RC " is
        ' found, but a layer called R or RCX is not.
        Dim righezero As String = " RC RT RP NC VC VT VP "
        Dim interrogativo As String

        Dim somma As String

        Dim a, ElencoLayer() As Object
        Dim aIntero As Long
        Dim Nome, NomeLayer As String
        Dim DescrizioneLayer As String
        Dim LayerGaussx, LayerGaussy As String
        Dim dxf As String

        interrogativo = TextBox1.Text

        ' Only the extension is forced to DXF, so whatever path TextBox1 holds, the file read is
        ' the DXF with that base name beside it.
        interrogativo = System.IO.Path.ChangeExtension(interrogativo, "DXF")

        ListBox1.Items.Clear()
        ListBox3.Items.Clear()
        ListBox6.Items.Clear()

        dxf = My.Computer.FileSystem.ReadAllText(interrogativo)
        ElencoLayer = Split(dxf, vbCrLf)
        Dim dxfVersione As String = "1014"
        ' Header scan. Values sit on the odd lines, so stepping by 2 from 0 tests each value line
        ' for $ACADVER. The version string is two lines further on, and Mid drops its first two
        ' characters, turning "AC1015" into "1015". If the header is missing, the default 1014
        ' stays and the warning below is shown.
        For aIntero = 0 To UBound(ElencoLayer) - 1 Step 2
            If InStr(Trim(ElencoLayer(aIntero + 1)), "$ACADVER") > 0 Then
                dxfVersione = Mid(ElencoLayer(aIntero + 3), 3)
                Exit For
            End If
        Next
        If Val(dxfVersione) < 1015 Then
            MsgBox("La versione del file DXF '" & dxfVersione & "' potrebbe essere non compatibile!" & vbCrLf & "Utilizzare versioni LT2000 o 2000 o più recenti !!!")
        End If
        ' Main pass over code/value pairs. State carries over from pair to pair: NomeLayer holds
        ' the latest entity type (code 0), DescrizioneLayer the latest layer (code 8) and
        ' LayerGaussx the latest X (code 10). A vertex line is written only when its Y (code 20)
        ' arrives, with Y first and X second.
        For aIntero = 0 To UBound(ElencoLayer) - 2 Step 2
            a = Trim(ElencoLayer(aIntero))
            Nome = Trim(ElencoLayer(aIntero + 1))
            ' Any value containing .PNG is collected as a candidate image name, whatever its group
            ' code.
            If InStr(UCase(Nome), ".PNG") > 0 Then
                ListBox6.Items.Add(Nome)
            End If
            Select Case a
                Case "0"
                    NomeLayer = Nome
                Case "1"
                    ' Text (code 1) of MTEXT entities on the DESCRIZIONI layer is stored with the
                    ' last coordinates read, Y before X.
                    If NomeLayer = "MTEXT" And DescrizioneLayer = "DESCRIZIONI" Then DESCRIZIONI.Items.Add("MTEXT|DESCRIZIONI|" & LayerGaussy & "|" & LayerGaussx & "|" & Nome)
                Case "8"
                    DescrizioneLayer = Nome
                    ' The marker and layer line are written when the layer code arrives.
                    ' CaricaTuttoDat later splits polylines at these markers and keeps the last
                    ' two characters of the "Layer : " line, which works because every name in
                    ' righezero is two characters long.
                    If NomeLayer = "LWPOLYLINE" And InStr(righezero, " " & UCase(Nome) & " ") > 0 Then
                        ListBox1.Items.Add(NomeLayer)
                        If DescrizioneLayer = "RC" Then
                        End If
                        ListBox1.Items.Add("Layer : " & DescrizioneLayer)
                        If DescrizioneLayer = "RC" Then
                        End If
                    End If
                Case "10"
                    ' Coordinates are rounded to two decimals. Swapping comma for point keeps the
                    ' output dotted when the regional settings use a decimal comma. Val reads
                    ' "1234.5" as 1234.5, which becomes "1234.50".
                    LayerGaussx = Trim(Replace(Format(Val(Nome), "########0.00"), ",", "."))
                Case "20"
                    LayerGaussy = Trim(Replace(Format(Val(Nome), "########0.00"), ",", "."))
                    If NomeLayer = "LWPOLYLINE" And InStr(righezero, " " & UCase(DescrizioneLayer) & " ") > 0 Then
                        ListBox1.Items.Add("|" & LayerGaussy & "|" & LayerGaussx & "|")
                        If DescrizioneLayer = "RC" Then
                            ' RC vertices are also gathered in somma, one "|Y|X|" line each, for
                            ' the closure test and the area step below.
                            somma = somma & "|" & LayerGaussy & "|" & LayerGaussx & "|" & vbCrLf
                        End If
                    End If
            End Select
        Next

        a = Split(somma, vbCrLf)
        Dim ele As Object

        If TipologiaAutomatizzata = 20 Then
            'Controllo se il contorno è chiuso prima di procedere
            If UBound(a) > 0 AndAlso a(0) = a(UBound(a) - 1) Then
                Clipboard.SetText(somma)
                ListaGaussx.Clear()
                ListaGaussy.Clear()
                For aIntero = 0 To UBound(a) - 1

                    ' Splitting "|Y|X|" leaves an empty first element, so ele(1) is Y and ele(2)
                    ' is X.
                    ele = Split(a(aIntero), "|")

                    ListaGaussy.Add(Val(ele(1)))
                    ListaGaussx.Add(Val(ele(2)))

                Next aIntero
                CalcoloAreaGauss()


            End If

        End If

        ' Walking backwards lets RemoveAt drop an item without shifting the items not yet visited.
        ' Only consecutive duplicates are removed, such as a vertex repeated back to back.
        For aIntero = ListBox1.Items.Count - 1 To 1 Step -1

            If ListBox1.Items(aIntero) = ListBox1.Items(aIntero - 1) Then ListBox1.Items.RemoveAt(aIntero)

        Next

        ' With several image names the user picks one in Form7. With exactly one it is taken
        ' directly, and with none NomePNGdaDXF keeps whatever it already held.
        If ListBox6.Items.Count > 1 Then
            For aIntero = 0 To ListBox6.Items.Count - 1
                Form7.ListBox1.Items.Add(ListBox6.Items(aIntero))
            Next
            Form7.ShowDialog()
        Else
            If ListBox6.Items.Count > 0 Then NomePNGdaDXF = ListBox6.Items(0)
        End If
        CaricaTuttoDat()
    End Sub

    ''' <summary>
    ''' Extension of less than half the existing building. Type 19 sends TipologieBase down its DXF
    ''' branch, and GeneraModelloCensuario returns early for 19, so no census block is written.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click

        AzzeraTutto()
        LibrettoSplit.LibrettoStrumentazione = "Libretto per sole coordinate"
        RelTecBase = "6| - Libretto per sole coordinate.                                       |"
        RelTecBase1 = "6| - Ampliamento inferiore del 50% dell'esistente.                       |"
        InfoFinale = "Se variazione, mantenere numero di mappa" & vbCrLf & "altrimenti assegnare un Nuovo numero di Mappa."
        LibrettoSplit.LibrettoTipologiaPregeo = "TM"
        TipologiaAutomatizzata = 19
        TipologiaCensuario = 1


        ModestaEntita()
    End Sub

    ''' <summary>
    ''' Turns the marker, layer and vertex lines that DaDXFaDAT left in ListBox1 into numbered
    ''' points and polylines. Distinct vertex lines become the "8|" point rows in ListBox3. Each
    ''' polyline becomes a "7|" row in ListBox4 with its point count, point numbers and layer.
    ''' ListBox2 is only a work list. ContinuaSiNo ends at 1 on success and at -1 when either result
    ''' list is empty, and TipologieBase checks it.
    ''' </summary>
    Sub CaricaTuttoDat()

        Dim aIntero, nGioco As Long

        Dim NomeLayer, NumeroLayer As String

        Dim nElementi As Long

        Dim Descrizioni As String = ""

        ContinuaSiNo = 1

        ' Only vertex lines contain "|", so this step copies the coordinates and skips the markers
        ' and layer lines.
        For aIntero = 0 To ListBox1.Items.Count - 1
            NomeLayer = ListBox1.Items(aIntero)
            If InStr(NomeLayer, "|") > 0 Then ListBox2.Items.Add(NomeLayer)
        Next

        For aIntero = ListBox2.Items.Count - 1 To 1 Step -1

            NomeLayer = ListBox2.Items(aIntero)

            If NomeLayer = ListBox2.Items(aIntero - 1) Then ListBox2.Items.RemoveAt(aIntero)

        Next

        ' For now ListBox4 holds the number of each ListBox3 entry, starting at 1, so the two
        ' lists run in parallel by index until ListBox4 is cleared below.
        For aIntero = 0 To ListBox2.Items.Count - 1

            ListBox3.Items.Add(ListBox2.Items(aIntero))

        Next

        For aIntero = 0 To ListBox3.Items.Count - 1

            ListBox4.Items.Add(Trim((aIntero + 1).ToString))

        Next

        ' Each vertex line in ListBox1 is replaced by the number of the first equal entry in
        ' ListBox3. Once replaced it no longer contains "|", so later entries cannot match it
        ' again. A vertex that reappears further down, such as the closing point of a ring that
        ' equals its first point, therefore reuses the first point's number.
        For aIntero = 0 To ListBox1.Items.Count - 1

            NomeLayer = ListBox1.Items(aIntero)

            For nGioco = 0 To ListBox3.Items.Count - 1

                NumeroLayer = ListBox3.Items(nGioco)

                If NomeLayer = NumeroLayer Then

                    NomeLayer = ListBox4.Items(nGioco)

                    ListBox1.Items(aIntero) = NomeLayer

                End If

            Next
        Next


        ' Point rows are built by plain concatenation, because each entry already starts with "|".
        ' Number 3 with "|100.00|200.00|" gives "8|3|100.00|200.00|".
        For aIntero = 0 To ListBox3.Items.Count - 1
            NomeLayer = CStr("8|" & ListBox4.Items(aIntero) & ListBox3.Items(aIntero))
            ListBox3.Items(aIntero) = NomeLayer
        Next

        ListBox4.Items.Clear()

        nElementi = 0

        ' Polyline rows are built while walking ListBox1. A marker flushes the row collected so
        ' far and starts a new one, a layer line sets Descrizioni, and a number line adds a point.
        ' For points 1, 2 and 3 on layer RC the text grows to "7||1|2|3". Splitting it gives five
        ' fields with UBound 4, so field 1 becomes the count 3 and the entry is "7|3|1|2|3|RC|".
        Dim SommaPolilinee As String = "7|"

        For aIntero = 0 To ListBox1.Items.Count - 1

            NomeLayer = ListBox1.Items(aIntero)

            If Trim(NomeLayer) = "LWPOLYLINE" Then
                ' The length test skips the flush at the first marker, whose row is still just
                ' "7|", and also skips a row holding a single one-digit point, such as "7||1".
                If Len(SommaPolilinee) > 4 Then
                    Dim UBox As String
                    Dim Somma
                    Somma = Split(SommaPolilinee, "|")
                    UBox = Trim(Str(UBound(Somma) - 1))
                    Somma(1) = UBox
                    SommaPolilinee = Join(Somma, "|")
                    ListBox4.Items.Add(SommaPolilinee & "|" & Descrizioni & "|")
                End If
                SommaPolilinee = "7|"
            End If

            ' The layer line comes after its marker, so Descrizioni already names the new layer
            ' when that polyline's points are added. It still names that layer when the next
            ' marker flushes the row.
            If InStr(NomeLayer, ":") > 0 Then Descrizioni = Strings.Right(NomeLayer, 2)
            If Val(NomeLayer) > 0 Then
                SommaPolilinee = SommaPolilinee & "|" & NomeLayer
            End If

        Next

        ' The last polyline has no marker after it, so it is flushed here. This test needs more
        ' than 5 characters, so a lone point with one or two digits is not written.
        If Len(SommaPolilinee) > 5 Then
            Dim UBox As String
            Dim Somma
            Somma = Split(SommaPolilinee, "|")
            UBox = Trim(Str(UBound(Somma) - 1))
            Somma(1) = UBox
            SommaPolilinee = Join(Somma, "|")
            ListBox4.Items.Add(SommaPolilinee & "|" & Descrizioni & "|")
        End If
        ' An empty point list or an empty polyline list stops the process. ContinuaSiNo = -1 makes
        ' TipologieBase show its error and leave.
        If ListBox4.Items.Count < 1 Or ListBox3.Items.Count < 1 Then
            MsgBox("NON sono state trovate Polilinee nel file DXF!!!")
            ContinuaSiNo = -1
            Exit Sub
        End If


    End Sub

    Private Sub Label6_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Resets the work lists used by the DXF steps and puts ContinuaSiNo back to 1, so an abort
    ''' left by an earlier run does not stop the next one. Every type handler calls it first. It
    ''' does not touch RelTecBase, the type codes, the LibrettoSplit fields or DESCRIZIONI.
    ''' </summary>
    Sub AzzeraTutto()
        ListBox1.Items.Clear()
        ListBox2.Items.Clear()
        ListBox3.Items.Clear()
        ListBox4.Items.Clear()
        ListBox6.Items.Clear()
        NumeroElenco = 0
        Codice5 = 183
        ContinuaSiNo = 1
    End Sub

    ''' <summary>
    ''' Parcel fusion without survey geometry. Type 10 takes the plain extract path in TipologieBase
    ''' and is in GeneraModelloCensuario's early-exit list, so no census block is generated.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        AzzeraTutto()
        LibrettoSplit.LibrettoStrumentazione = "Libretto senza geometria di rilievo"
        RelTecBase = "6| - Libretto per fusione di particelle.                                 |"
        RelTecBase1 = "6| - Libretto senza geometria di rilievo.                                |"
        InfoFinale = "Se accorpammento ad un Ente Urbano mantenere il numero di mappa" & vbCrLf & "altrimenti assegnare un Nuovo numero di Mappa."
        LibrettoSplit.LibrettoTipologiaPregeo = "TM"

        TipologiaCensuario = 10
        TipologiaAutomatizzata = 10


        TipologieBase()

    End Sub

    ''' <summary>
    ''' Total demolition. Type 1 is also excluded from the census model.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        AzzeraTutto()
        LibrettoSplit.LibrettoStrumentazione = "Libretto senza geometria di rilievo"
        RelTecBase = "6| - Libretto per demolizione totale di fabbricati.                      |"
        RelTecBase1 = "6| - Libretto senza geometria di rilievo.                                |"
        InfoFinale = "Con Demolizione Totale necessita un Nuovo Numero di Mappa."
        LibrettoSplit.LibrettoTipologiaPregeo = "TM"

        TipologiaCensuario = 2
        TipologiaAutomatizzata = 1
        TipologieBase()
    End Sub

    ''' <summary>
    ''' Topographic confirmation, booklet type CM. CM is one of the types for which TipologieBase
    ''' accepts an extract marked AUTOALLESTITO. Answering No opens AggiungiParticella before the
    ''' extract is chosen; Yes goes straight on.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click

        AzzeraTutto()
        TipologiaCensuario = 3
        LibrettoSplit.LibrettoStrumentazione = "Libretto senza geometria di rilievo"
        RelTecBase = "6| - Libretto per CONFERMA TOPOGRAFICA.                                  |"
        RelTecBase1 = "6| - Libretto senza geometria di rilievo.                                |"
        InfoFinale = "Con Conferma Topografica Assegnare Nuovo numero di Mappa o Confermare il numero originario."
        LibrettoSplit.LibrettoTipologiaPregeo = "CM"
        TipologiaAutomatizzata = 14

        Select Case MessageBox.Show("Si dispone di Estratto di Mappa?", "Estratto di Mappa Esistente", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)

            Case DialogResult.Yes

            Case Else
                AggiungiParticella.ShowDialog()

        End Select

        TipologieBase()

    End Sub

    ''' <summary>
    ''' New construction over the whole parcel. The booklet type is MC, and type 15 skips the census
    ''' model.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        AzzeraTutto()
        LibrettoSplit.LibrettoStrumentazione = "Libretto senza geometria di rilievo"
        RelTecBase = "6| - Libretto per Nuova Costruzione intera particella.                   |"
        RelTecBase1 = "6| - Libretto senza geometria di rilievo.                                |"
        InfoFinale = "Cambiare numerazione Particella."
        LibrettoSplit.LibrettoTipologiaPregeo = "MC"
        TipologiaCensuario = 3
        TipologiaAutomatizzata = 15
        TipologieBase()
    End Sub

    ''' <summary>
    ''' Removal of hatching with booklet type TM. Type 18 skips the census model.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click

        AzzeraTutto()
        LibrettoSplit.LibrettoStrumentazione = "Libretto senza geometria di rilievo"
        RelTecBase = "6| - Libretto per eliminazione tratteggi.                                |"
        RelTecBase1 = "6| - Libretto senza geometria di rilievo.                                |"
        InfoFinale = "Mantenere Numero di Mappa."
        LibrettoSplit.LibrettoTipologiaPregeo = "TM"
        TipologiaAutomatizzata = 18
        TipologiaCensuario = 1
        TipologieBase()
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Nuova20MQ()

    End Sub
    ''' <summary>
    ''' Construction up to 20 square metres, read from a DXF. TipologiaAutomatizzata ends at 20,
    ''' which is the value in effect when TipologieBase runs. Because of it, DaDXFaDAT tests that
    ''' the RC outline is closed and computes its area, and GeneraModelloCensuario returns early.
    ''' </summary>
    Sub Nuova20MQ()

        AzzeraTutto()
        LibrettoSplit.LibrettoStrumentazione = "Libretto per sole coordinate"
        RelTecBase = "6| - Libretto per sole coordinate.                                       |"
        RelTecBase1 = "6| - Nuova Costruzione inferiore o uguale a 20 mq.                       |"
        InfoFinale = "Se variazione, mantenere numero di mappa" & vbCrLf & "altrimenti assegnare un Nuovo numero di Mappa."
        LibrettoSplit.LibrettoTipologiaPregeo = "TM"
        TipologiaAutomatizzata = 12
        TipologiaCensuario = 2

        TipologiaAutomatizzata = 20
        ModestaEntita()
    End Sub

    ''' <summary>
    ''' Dashed and dotted lines from a DXF. Type 21 falls in the 19 to 21 DXF branch of
    ''' TipologieBase and skips the census model.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click

        AzzeraTutto()

        LibrettoSplit.LibrettoStrumentazione = "Libretto per sole coordinate"
        RelTecBase = "6| - Libretto per sole coordinate.                                       |"
        RelTecBase1 = "6| - Inserimento linee tratteggiate.                                     |"
        InfoFinale = "Se variazione, mantenere numero di mappa" & vbCrLf & "altrimenti assegnare un Nuovo numero di Mappa."
        LibrettoSplit.LibrettoTipologiaPregeo = "TM"
        TipologiaAutomatizzata = 21
        TipologiaCensuario = 1
        ModestaEntita()
    End Sub

    ''' <summary>
    ''' Partial demolition, type 11: no DXF and no census model.
    ''' </summary>
    Private Sub Button3_Click_1(sender As Object, e As EventArgs) Handles Button3.Click
        AzzeraTutto()
        ListBox3.Items.Clear()
        ListBox4.Items.Clear()

        LibrettoSplit.LibrettoStrumentazione = "Libretto senza geometria di rilievo"
        RelTecBase = "6| - Libretto per demolizione parziale di fabbricati.                    |"
        RelTecBase1 = "6| - Libretto senza geometria di rilievo.                                |"
        InfoFinale = "Con Demolizione Parziale mantenere Numero di Mappa."
        LibrettoSplit.LibrettoTipologiaPregeo = "TM"
        TipologiaCensuario = 1
        TipologiaAutomatizzata = 11
        TipologieBase()
    End Sub

    ''' <summary>
    ''' Extension of a building to the whole parcel, type 16, which skips the census model.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click

        AzzeraTutto()
        ListBox3.Items.Clear()
        ListBox4.Items.Clear()

        LibrettoSplit.LibrettoStrumentazione = "Libretto senza geometria di rilievo"
        RelTecBase = "6| - Ampliamento di fabbricato esistente a tutta la particella.          |"
        RelTecBase1 = "6| - Libretto senza geometria di rilievo.                                |"
        InfoFinale = "Conferma Numero di Mappa."
        LibrettoSplit.LibrettoTipologiaPregeo = "TM"
        TipologiaAutomatizzata = 16
        TipologiaCensuario = 1
        TipologieBase()
    End Sub

    ''' <summary>
    ''' FR split of an urban parcel with a courtyard detached. Type 2 is in the census model's
    ''' early-exit list.
    ''' </summary>
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click

        AzzeraTutto()
        ListBox3.Items.Clear()
        ListBox4.Items.Clear()

        LibrettoSplit.LibrettoStrumentazione = "Libretto senza geometria di rilievo"
        RelTecBase = "6| - Frazionamento EU con distacco di area cortilizia                    |"
        RelTecBase1 = "6| - Libretto senza geometria di rilievo.                                |"
        InfoFinale = "Conferma Numero di Mappa originale e nuovo numero di mappa."
        LibrettoSplit.LibrettoTipologiaPregeo = "FR"
        TipologiaAutomatizzata = 2
        TipologieBase()
    End Sub

    Private Sub Button22_Click(sender As Object, e As EventArgs)

        NomeGuida = "48_AutoTipologie_ModestaEntita.pdf"
        ScaricaGuida()

    End Sub

    ''' <summary>
    ''' Hands control to another module through ModuloDaAttivare and AttivaModulo, then disposes
    ''' this window.
    ''' </summary>
    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        ' lancio OK_OmniaGeo
        ModuloDaAttivare = "OK_OmniaGeo"
        AttivaModulo()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Export is refused in demo mode (Logato = 10). Otherwise the converter is started and End
    ''' terminates the whole application at once, without raising Form1_Closing, so the window
    ''' position is not saved.
    ''' </summary>
    Private Sub Button24_Click(sender As Object, e As EventArgs) Handles Button24.Click
        If Logato = 10 Then
            MsgBox("Versione Demo!")
            Exit Sub
        End If
        Process.Start(Application.StartupPath & "\ESTRATTI2DXF.EXE")
        End
    End Sub

    ''' <summary>
    ''' Main pipeline for the types chosen by buttons. It asks for an .EMP extract, copies it with
    ''' its PNG to the local extracts folder, checks the province, reads the DXF for types 19 to 21,
    ''' then runs the technician, parcel and protocol dialogs. Rows 8 and 7, the report and the
    ''' census block are stored on LibrettoSplit and joined by ComponiLibretto. The booklet is
    ''' written as a .DAT beside the extract before the booklet program starts. A cancel reported
    ''' through ContinuaSiNo after any of the three dialogs ends the method before files are
    ''' written.
    ''' </summary>
    Public Sub TipologieBase()
        SalvaArch2()
        Dim Boh As String
        Dim CampiRiga As Object
        Dim aIntero As Long
        Dim nGioco As Integer
        Dim NomeLayer As String
        Dim dd As String = ""

        Dim Primavera As String
        Dim UBoxEst As Object
        Dim Espu1, Piccoli As String

        Dim EstrattoApertura As New OpenFileDialog With {
            .Title = "Seleziona Estratto",
            .Filter = "EMP files (*.EMP)|*.EMP",
            .FilterIndex = 1,
            .RestoreDirectory = False
        }
        ' Cancelling the file dialog leaves before LibrettoSplit is touched, though SalvaArch2
        ' above has already run.
        If EstrattoApertura.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Boh = EstrattoApertura.FileName
            ArchiviaWEGIS(Boh)
            FileLocale = Path.GetFileName(Boh)
            ' The extract and its PNG are copied to the local extracts folder only when no file of
            ' that name is there yet, so an existing copy is never overwritten.
            If Dir("c:\pregeo\estratti\" & FileLocale) = "" Then
                FileCopy(Boh, "c:\pregeo\estratti\" & FileLocale)


                FileCopy(System.IO.Path.ChangeExtension(Boh, "PNG"), "c:\pregeo\estratti\" & System.IO.Path.ChangeExtension(FileLocale, "PNG"))
            End If
            With LibrettoSplit
                .Estratto = System.IO.File.ReadAllText(Boh)
                EsplodiEstratto()
                ' The first two characters of the configured province are compared with the
                ' extract's province. MsgBox style 4 is Yes/No; Yes switches the competence
                ' province to the extract's and saves it.
                dd = Mid(.ProvinciaSigla, 1, 2)
                If dd <> .EstrattoProvincia Then
                    If MsgBox("La Provincia in Pregeo : " & .ProvinciaSigla & vbCrLf & "è diversa da quella dell'Estratto : " & .EstrattoProvincia & "-" & .EstrattoProvinciaEstesa & vbCrLf & "Vuoi configurare la Provincia dell'Estratto?", 4) = MsgBoxResult.Yes Then
                        .PregeoSiglaProvDiComp = .EstrattoProvincia
                        SalvaProvinciaCompetenza()

                    End If
                End If
            End With
        Else
            Exit Sub
        End If
        ListBox1.Items.Clear()

        With LibrettoSplit

            Select Case TipologiaAutomatizzata
                ' Types 19 to 21 need a DXF with the extract's base name. DaDXFaDAT fills
                ' ListBox1, ListBox3 and ListBox4, and any ContinuaSiNo other than 1, such as -1
                ' from CaricaTuttoDat when no polylines were found, stops here. Other types read
                ' no DXF at this point.
                Case 19 To 21
                    TextBox1.Text = System.IO.Path.ChangeExtension(Boh, "DXF")
                    If Dir(TextBox1.Text) = "" Then
                        MsgBox("Il file : " & vbCrLf & TextBox1.Text & vbCrLf & "Non è stato trovato!")
                        Exit Sub
                    End If
                    DaDXFaDAT()
                    If ContinuaSiNo <> 1 Then
                        MsgBox("Il processo non può continuare." & vbCrLf & "Codice di errore Continuasino = " & ContinuaSiNo)
                        Exit Sub
                    End If
            End Select

            .EstrattoNomeCompleto = System.IO.Path.ChangeExtension(Boh, "EMP")
            .EstrattoNome = Path.GetFileName(Boh)

            TextBox1.Text = UCase(.EstrattoNomeCompleto)
            If System.IO.File.Exists(.EstrattoNomeCompleto) Then
                .Estratto = My.Computer.FileSystem.ReadAllText(.EstrattoNomeCompleto)
                ' An extract containing AUTOALLESTITO anywhere in its text, in any letter case, is
                ' refused unless the booklet type is CM or RT.
                If InStr(UCase(.Estratto), "AUTOALLESTITO") > 0 And LibrettoSplit.LibrettoTipologiaPregeo <> "CM" And LibrettoSplit.LibrettoTipologiaPregeo <> "RT" Then
                    MsgBox("L'estratto è AUTOALLESTITO" & vbCrLf & "Impossibile continuare!")
                    Exit Sub

                Else

                    EsplodiEstratto()
                    Call New NorleTec.Tecnici().ShowDialog()

                    If ContinuaSiNo = -1 Then Exit Sub

                    ' The sheet passes through the shared TempFoglio and FoglioDopo around
                    ' ComprimiFoglio. The Mappali dialog starts from the extract's parcel list.
                    ' The parcels chosen come back in ParticelleAssociate, which from here on
                    ' drives GeneraStralcio, the census lookup and VerificaRigheSetteChiuse.
                    .LibrettoCFComune = .EstrattoComune
                    TempFoglio = .EstrattoFoglio
                    ComprimiFoglio()
                    .LibrettoFoglio = FoglioDopo
                    MappaliDaStralciare = .EstrattoMappali
                    Mappali.ShowDialog()
                    If ContinuaSiNo < 1 Then
                        Exit Sub
                    End If
                    MappaliDaStralciare = ParticelleAssociate
                    .LibrettoMappali = MappaliDaStralciare
                    .LibrettoEstMedia = CStr(.EstrattoEstMedia)
                    GeneraStralcio()
                    .LibrettoQMedia = "0"
                    'Apro Protocolli
                    Dim Adesso, caratt As Date
                    ' The date is cut to its first 10 characters and its slashes are removed, so a
                    ' day/month/year format becomes eight digits in that order. NomeLibrettoDat
                    ' later takes the last two of those digits followed by the protocol.
                    Adesso = Now
                    Adesso = CDate(Strings.Left(CStr(Adesso), 10))
                    caratt = Adesso
                    Primavera = CStr(caratt)
                    Primavera = Replace(Primavera, "/", "")
                    .LibrettoData = Primavera

                    'Apro form Gestione Protocolli

                    ProtocolloSelezionato = .LibrettoProtocollo

                    Form8.ShowDialog()

                    If ContinuaSiNo = -1 Then
                        Exit Sub
                    End If

                    .NomeLibrettoDat = Strings.Right(.LibrettoData, 2) & .LibrettoProtocollo

                End If
            Else
                MsgBox("L'Estratto" & vbCrLf & LibrettoSplit.EstrattoNomeCompleto & vbCrLf & "NON è stato trovato!")
                Exit Sub
            End If

            .LibrettoPrecisioni = "100|100"
            ComponiRigaZeroNove()
            ListBox1.Items.Clear()
            .Riga8 = ""
            If ListBox3.Items.Count > 0 Then
                .Riga8 = ""
                For aIntero = 0 To ListBox3.Items.Count - 1

                    ' "SF|" becomes the last field, so CampiRiga(UBound - 1) is "SF".
                    ' "8|3|100.00|200.00|" becomes "8|3|100.00|200.00|SF|", and then
                    ' "8|3|100.00|200.00|Punto Mappa|" when point 3 belongs to an NC, NP or NT
                    ' outline.
                    ListBox3.Items(aIntero) = ListBox3.Items(aIntero) & "SF|"

                    CampiRiga = Split(ListBox3.Items(aIntero), "|")

                    ' A point belongs to a polyline when "|n|" appears in that polyline's row
                    ' after its first two fields are blanked. Blanking them stops the leading 7
                    ' and the point count from being taken for point numbers: "7|3|1|2|3|NC|"
                    ' becomes "||1|2|3|NC|", and point 3 matches. The layer is the last-but-one
                    ' field because the row ends with "|".
                    For nGioco = 0 To ListBox4.Items.Count - 1

                        UBoxEst = Split(ListBox4.Items(nGioco), "|")

                        If Val(UBoxEst(1)) > 0 Then
                            UBoxEst(0) = ""
                            UBoxEst(1) = ""
                            Espu1 = Join(UBoxEst, "|")
                            If InStr(Espu1, "|" & CampiRiga(1) & "|") > 0 Then
                                Boh = UBoxEst(UBound(UBoxEst) - 1)
                                If Boh = "NC" Or Boh = "NP" Or Boh = "NT" Then
                                    CampiRiga(UBound(CampiRiga) - 1) = "Punto Mappa"
                                    ListBox3.Items(aIntero) = Join(CampiRiga, "|")
                                End If

                            End If
                        End If

                    Next
                    ' Row 8 is the point rows, one per line, in numbering order.
                    .Riga8 = .Riga8 & ListBox3.Items(aIntero) & vbCrLf
                Next

            End If

            ' Runs after row 8 is built and before row 7 is written. The parcel labels it appends
            ' to closed RC rows therefore appear in row 7 but play no part in the point matching
            ' above.
            VerificaRigheSetteChiuse()

            If ListBox4.Items.Count > 0 Then
                .Riga7 = ""
                For aIntero = 0 To ListBox4.Items.Count - 1
                    NomeLayer = ListBox4.Items(aIntero)

                    ' Rows with a zero point count get no caption. Every other row gets a "6|"
                    ' caption chosen by the first layer code found anywhere in it, tested in the
                    ' order NC, NT, NP, RC, RT, RP. Rows on VC, VT or VP match none of these and
                    ' are written without a caption.
                    If Mid(NomeLayer, 1, 4) <> "7|0|" Then
                        If InStr(NomeLayer, "NC") > 0 Then
                            .Riga7 = .Riga7 & "6|Contorno da Mappa|" & vbCrLf
                        ElseIf InStr(NomeLayer, "NT") > 0 Then
                            .Riga7 = .Riga7 & "6|Tratteggio da Mappa|" & vbCrLf
                        ElseIf InStr(NomeLayer, "NP") > 0 Then
                            .Riga7 = .Riga7 & "6|Punteggio da Mappa|" & vbCrLf
                        ElseIf InStr(NomeLayer, "RC") > 0 Then
                            .Riga7 = .Riga7 & "6|Contorno Fabbricato|" & vbCrLf
                        ElseIf InStr(NomeLayer, "RT") > 0 Then
                            .Riga7 = .Riga7 & "6|Elemento di scarsa rilevanza cartografica|" & vbCrLf
                        ElseIf InStr(NomeLayer, "RP") > 0 Then
                            .Riga7 = .Riga7 & "6|Contorno Interrato|" & vbCrLf
                        End If

                    End If
                    .Riga7 = .Riga7 & NomeLayer & vbCrLf

                Next

            End If

            ' The report is the header, RelTecBase, RelTecBase1 when set, a note that appears only
            ' when some point row was relabelled Punto Mappa, and the footer.
            .Relazione = "6|                     ***** Relazione  Tecnica *****                    |" & vbCrLf & RelTecBase & vbCrLf
            If RelTecBase1 <> "" Then .Relazione = .Relazione & RelTecBase1 & vbCrLf
            If InStr(.Riga8, "Punto Mappa") > 0 Then
                .Relazione = .Relazione & "6| - I Punti Mappa sono stati inseriti unicamente per meglio inquadrare  |" & vbCrLf
                .Relazione = .Relazione & "6| il rilievo sulla mappa.                                               |" & vbCrLf
            End If
            .Relazione = .Relazione & "6|                     *****   Fine   Relazione *****                    |" & vbCrLf

            'GENERO Censuario

            GeneraModelloCensuario()
            ' GeneraModelloCensuario produces no model for the type codes in its early-exit list,
            ' and .Censuario is only replaced when model text is present.
            If ModelloCensuario <> "" Then .Censuario = ModelloCensuario

            ComponiLibretto()

            ' Only the file name is upper-cased; the folder part keeps its case.
            .EstrattoNomeCompleto = Path.Combine(Path.GetDirectoryName(.EstrattoNomeCompleto), UCase(Path.GetFileName(.EstrattoNomeCompleto)))
            Boh = Path.GetFileName(.EstrattoNomeCompleto)
            ' The SMP file goes into the local extracts folder under the extract's name, and any
            ' XMP of the same name there is deleted. All outputs are written as ASCII, so
            ' characters outside that range are stored as question marks.
            Boh = "c:\pregeo\estratti\" & System.IO.Path.ChangeExtension(Boh, "SMP")
            My.Computer.FileSystem.WriteAllText(Boh, EstrattoDiMappaSMP, False, System.Text.Encoding.ASCII)

            Piccoli = System.IO.Path.ChangeExtension(Boh, "XMP")
            If Dir(Piccoli) <> "" Then Kill(Piccoli)

            My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\provviso.txt", .Libretto, False, System.Text.Encoding.ASCII)
            ' ESTRATTOASSOCIATO.txt records the extract path for a later run started with
            ' MODESTAENTITA. TipologieBase1 reads it back under a differently cased name, which
            ' the Windows file system treats as the same file.
            My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\TEMP\ESTRATTOASSOCIATO.txt", System.IO.Path.ChangeExtension(.EstrattoNomeCompleto, "EMP"), False, System.Text.Encoding.ASCII)
            My.Computer.FileSystem.WriteAllText(System.IO.Path.ChangeExtension(.EstrattoNomeCompleto, "DAT"), .Libretto, False, System.Text.Encoding.ASCII)

            ' The booklet program is started on the new DAT file, then this window is disposed.
            Process.Start(Application.StartupPath & "\JalraTroLibretti.EXE", System.IO.Path.ChangeExtension(.EstrattoNomeCompleto, "DAT"))

            Me.Dispose()
        End With

    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        'Attiva JalraTroLibretti
        ModuloDaAttivare = "JalraTroLibretti"
        AttivaModulo()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Tags closed building outlines in the row-7 list. A row qualifies when its point count is at
    ''' most 10, its layer (the last-but-one field) is RC, and its first point equals its last. For
    ''' example, "7|5|1|2|3|4|1|RC|" has 1 in both field 2 and field 6. For types 19 to 21 the row
    ''' gets two extra fields naming the parcel; for other types it is written back unchanged.
    ''' </summary>
    Sub VerificaRigheSetteChiuse()

        Dim a As String
        Dim Boh As String
        Dim Mappali As String
        Dim FusioneContorni, prova, n As Object
        Dim aIntero As Long
        Dim Primavera As String

        Mappali = MappaliDaStralciare

        For aIntero = 0 To ListBox4.Items.Count - 1

            Primavera = ListBox4.Items(aIntero)
            FusioneContorni = Split(Primavera, "|")
            If Val(FusioneContorni(1)) <= 10 And FusioneContorni(UBound(FusioneContorni) - 1) = "RC" Then
                If FusioneContorni(2) = FusioneContorni(UBound(FusioneContorni) - 2) Then

                    ' With more than one chosen parcel the user is asked for one. The answer
                    ' replaces Mappali for the rest of the loop, so the question comes only once.
                    ' Cancelling returns an empty string and ends the whole check, leaving later
                    ' rows untagged.
                    If InStr(Mappali, ",") > 0 Then
                        a = "Indica UNA Particella Madre"
                        Boh = "Contorno Chiuso"

                        prova = Mappali
                        n = InputBox(a, Boh, prova)
                        If n Is "" Then Exit Sub
                        Mappali = n
                    End If
                    Select Case TipologiaAutomatizzata
                        Case 19 To 21
                            ' With parcel 12 and QualitaParticellaOriginaria "282", the row gains
                            ' "12+|12|"; with any other quality it gains "AAA+|AAA|". The row
                            ' still contains RC, so TipologieBase still gives it the building
                            ' caption.
                            If QualitaParticellaOriginaria = "282" Then
                                Primavera = Primavera & Mappali & "+|" & Mappali & "|"
                            Else
                                Primavera = Primavera & "AAA+|AAA|"
                            End If

                    End Select

                    ListBox4.Items(aIntero) = Primavera
                End If
            End If

        Next

    End Sub

    ''' <summary>
    ''' Clears the work lists again and runs TipologieBase. The texts and type codes set by the
    ''' caller survive because AzzeraTutto does not touch them.
    ''' </summary>
    Public Sub ModestaEntita()

        AzzeraTutto()

        TipologieBase()

    End Sub

    Private Sub Button27_Click(sender As Object, e As EventArgs)


    End Sub

    ''' <summary>
    ''' Starts the extracts program with the CHIUDI argument and waits on the UI thread until it
    ''' exits, so this window does not respond in the meantime.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        'attiva Esatti
        Dim VaiAd As Process

        VaiAd = System.Diagnostics.Process.Start(Application.StartupPath & "\OK_Estratti.exe", "CHIUDI")
        VaiAd.WaitForExit()

    End Sub


    Private Sub Button28_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub MenuStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs)

    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        ScattaUnaFoto()
    End Sub

    Private Sub Button29_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' FR split of a building from its EU parcel with a new number. Type 5 is in
    ''' GeneraModelloCensuario's early-exit list, so census case 5 is not reached from here and no
    ''' census block is written.
    ''' </summary>
    Private Sub Button28_Click_1(sender As Object, e As EventArgs) Handles Button28.Click

        AzzeraTutto()
        ListBox3.Items.Clear()
        ListBox4.Items.Clear()

        LibrettoSplit.LibrettoStrumentazione = "Libretto senza geometria di rilievo"
        RelTecBase = "6| - Frazionamento di fabbricato dalla particella EU per l'attribuzione  |" & vbCrLf & "6| di un nuovo numero catastale autonomo alla particella .               |"
        RelTecBase1 = "6| - Libretto senza geometria di rilievo.                                |"
        TipologiaCensuario = 5
        InfoFinale = "Conferma Numero di Mappa al fabbricato. Nuovo numero alla corte"
        LibrettoSplit.LibrettoTipologiaPregeo = "FR"
        TipologiaAutomatizzata = 5
        TipologieBase()
    End Sub

    ''' <summary>
    ''' Split of a building from its own courtyard. Type 6 likewise makes GeneraModelloCensuario
    ''' return early.
    ''' </summary>
    Private Sub Button30_Click(sender As Object, e As EventArgs) Handles Button30.Click
        AzzeraTutto()
        ListBox3.Items.Clear()
        ListBox4.Items.Clear()

        LibrettoSplit.LibrettoStrumentazione = "Libretto senza geometria di rilievo"
        RelTecBase = "6| - Frazionamento di fabbricato dalla propria corte.                    |" & vbCrLf & "6| - Attribuzione di un nuovo numero alla corte.                         |"
        RelTecBase1 = "6| - Libretto senza geometria di rilievo.                                |"
        InfoFinale = "Nuovo Numero di Mappa originale e nuovo numero alla Particella ."
        LibrettoSplit.LibrettoTipologiaPregeo = "FR"
        TipologiaCensuario = 6
        TipologiaAutomatizzata = 6
        TipologieBase()

    End Sub

    Private Sub Button31_Click(sender As Object, e As EventArgs)


    End Sub

    ''' <summary>
    ''' Writes an Auto Tipologie shortcut to the desktop that points at this executable, through the
    ''' late-bound WScript.Shell COM object.
    ''' </summary>
    Private Sub ToolSt1ipButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click
        Dim WsObj, shortcut As Object

        WsObj = CreateObject("WScript.Shell")

        shortcut = _
            WsObj.CreateShortcut _
            (My.Computer.FileSystem.SpecialDirectories.Desktop & _
             "\Auto Tipologie.lnk")
        shortcut.TargetPath = Application.ExecutablePath
        shortcut.Save()
    End Sub

    Private Sub PregeoToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub
    ''' <summary>
    ''' Builds the census rows in ModelloCensuario from the chosen parcel's line in the extract and
    ''' from the quality table Qualita. TipologiaAutomatizzata first filters out the types that need
    ''' no census block. TipologiaCensuario then picks the model, after being adjusted from the
    ''' parcel's quality. Fields have fixed widths: the sheet is padded or cut to 5 characters, so
    ''' "12" becomes "12" plus three spaces, and areas are 9 digits, so 1234 becomes 000001234.
    ''' </summary>
    Sub GeneraModelloCensuario()
        If TipologiaAutomatizzata = 1 Then Exit Sub ' Demolizione Totale Fabbricati
        If TipologiaAutomatizzata = 2 Then Exit Sub ' Frazionamento U.I. senza fabbricati
        If TipologiaAutomatizzata = 5 Then Exit Sub ' Frazionamento di fabbricato dalla particella EU per l'attribuzione
        '  di un nuovo numero catastale autonomo alla particella .
        If TipologiaAutomatizzata = 6 Then Exit Sub ' Frazionamento di fabbricato dal proprio corte senza misure
        If TipologiaAutomatizzata = 10 Then Exit Sub ' Fusione mappali a Ente Urbano senza misure
        If TipologiaAutomatizzata = 11 Then Exit Sub ' Demolizione Parziale senza misure
        If TipologiaAutomatizzata = 14 Then Exit Sub ' Conferma Topogtrafica dal Protocollo Docfa
        If TipologiaAutomatizzata = 15 Then Exit Sub ' Nuova Costruzione Intera Particella MC
        If TipologiaAutomatizzata = 16 Then Exit Sub ' Ampliam. Fabbricato a Tutta particella senza misure
        If TipologiaAutomatizzata = 18 Then Exit Sub ' Eliminazione Tratteggi
        If TipologiaAutomatizzata = 19 Then Exit Sub ' Modesta entità senza misure
        If TipologiaAutomatizzata = 20 Then Exit Sub ' Nuova Costruzione Modesta Entità = o < 20 mq
        If TipologiaAutomatizzata = 21 Then Exit Sub ' Modesta Entità > solo inserimento fabbricato
        If TipologiaAutomatizzata = 25 Then Exit Sub ' Fusione solo terreni
        If TipologiaAutomatizzata = 27 Then Exit Sub ' Eliminazione Tratteggi ma in Realtà Topologica

        Dim UBoxEst As Long
        Dim Primavera As String
        Dim aIntero As Long
        Dim FoglioDLibretto, NumeroParticella, QualitàParticella, QualitàLibretto, CodiceQualita As String
        Dim UBoxLibretto As Long
        Dim EstrattoOriginale As Object
        Dim CampiRiga As Object

        ModelloCensuario = ""

        ' Census types 1, 5 and 6 need a single parcel. A comma in the selection shows a message
        ' and leaves ModelloCensuario empty.
        If InStr(MappaliDaStralciare, ",") <> 0 Then
            If TipologiaCensuario = 5 Or TipologiaCensuario = 6 Or TipologiaCensuario = 1 Then
                MsgBox("Per ottenere il Censuario Automatico SELEZIONARE UNA SOLA PARTICELLA!")
                Exit Sub
            End If

        End If

        EstrattoOriginale = Split(LibrettoSplit.Estratto, vbCrLf)

        ' Takes the extract line holding "6|PARTICELLA|" and the chosen parcel. With no Exit For
        ' the last match wins. If no line matches, CampiRiga stays Nothing and reading its fields
        ' throws.
        Primavera = "6|PARTICELLA|" & MappaliDaStralciare & "|"
        For aIntero = 0 To UBound(EstrattoOriginale) - 1
            If InStr(EstrattoOriginale(aIntero), Primavera) > 0 Then
                CampiRiga = Split(EstrattoOriginale(aIntero), "|")
            End If
        Next
        ' From the parcel line, field 2 becomes FoglioDLibretto, field 5 read with Val becomes
        ' UBoxLibretto, fields 3 and 4 become QualitàParticella and CodiceQualita, and the
        ' last-but-one field becomes the parcel number.
        FoglioDLibretto = CampiRiga(2)
        UBoxLibretto = Val(CampiRiga(5))

        QualitàParticella = CampiRiga(3)
        CodiceQualita = CampiRiga(4)
        NumeroParticella = CampiRiga(UBound(CampiRiga) - 1)


        'Controllo Qualit dell' oringine dell'estratto

        EstrattoOriginale = Split(Qualita, vbCrLf)
        ' The first line of the quality table that contains the code anywhere is used, and its
        ' three characters from position 22 become QualitàLibretto. With no match, QualitàLibretto
        ' stays Nothing, which Trim turns into an empty string in the tests below.
        For aIntero = 0 To UBound(EstrattoOriginale) - 1

            If InStr(EstrattoOriginale(aIntero), CodiceQualita) <> 0 Then
                QualitàLibretto = Mid(EstrattoOriginale(aIntero), 22, 3)
                Exit For

            End If
        Next

        ' The census type is corrected by quality. Type 1 becomes 3 unless the quality is "282",
        ' type 2 becomes 1 when it is "282", and type 12 is set to 1 or 3 by the same test.
        If TipologiaCensuario = 1 And Trim(QualitàLibretto) <> "282" Then
            TipologiaCensuario = 3
        End If

        If TipologiaCensuario = 2 And Trim(QualitàLibretto) = "282" Then
            TipologiaCensuario = 1
        End If
        If TipologiaAutomatizzata = 12 Then
            If Trim(QualitàLibretto) = "282" Then
                TipologiaCensuario = 1
            Else
                TipologiaCensuario = 3
            End If
        End If

        'continuo nei costrutti

        Select Case TipologiaCensuario
            Case 1

                ' The three digits after 3SPC or 51FTP in every model equal the number of O, S, V
                ' and C rows that follow. Here there are two: O and V with the same sheet and
                ' area, V showing SN in place of the parcel number.
                ModelloCensuario = "6|Dati per aggiornare il D.B. Censuario dell'Ufficio Tecnico Erariale|" & vbCrLf & "6|3SPC |002|" & Space(57) & "|" & vbCrLf & "6|O|" & Strings.Left(FoglioDLibretto & Space(5), 5) & "|000|  |     |" & Format(UBoxLibretto, "000000000") & "|" & NumeroParticella & "|  |     |282|  |                 |" & vbCrLf & "6|V|" & Strings.Left(FoglioDLibretto & Space(5), 5) & "|000|  |     |" & Format(UBoxLibretto, "000000000") & "|SN|  |     |282|  |                 |" & vbCrLf
            Case 2
                '0 = territorio, 1 = fabb, 2 = Corte, 3 = Strada seminativo, 4 = In Setup, 5 = Fraz Fabb corte, 6 = Fraz- Fabb Terreni -  S =  , 7 = Fraz Corte
                ModelloCensuario = "6|Dati per aggiornare il D.B. Censuario dell'Ufficio Tecnico Erariale|" & vbCrLf & "6|3SPC |003|" & Space(57) & "|" & vbCrLf & "6|O|" & Strings.Left(FoglioDLibretto & Space(5), 5) & "|000|  |     |" & Format(UBoxLibretto, "000000000") & "|" & NumeroParticella & "|  |     |282|  |                 |" & vbCrLf & "6|S|" & Strings.Left(FoglioDLibretto & Space(5), 5) & "|000|  |     |000000000|  |  |     |000|  |                 |" & vbCrLf & "6|C|     |000|a |AAA  |" & Format(UBoxLibretto, "000000000") & "|SN|  |     |282|  |                 |" & vbCrLf
            Case 3
                ' Same three rows as case 2, but the O row carries the looked-up QualitàLibretto
                ' and QualitàParticella instead of the fixed 282.
                ModelloCensuario = "6|Dati per aggiornare il D.B. Censuario dell'Ufficio Tecnico Erariale|" & vbCrLf & "6|3SPC |003|" & Space(57) & "|" & vbCrLf & "6|O|" & Strings.Left(FoglioDLibretto & Space(5), 5) & "|000|  |     |" & Format(UBoxLibretto, "000000000") & "|" & NumeroParticella & "|  |     |" & QualitàLibretto & "|" & QualitàParticella & "|                 |" & vbCrLf & "6|S|" & Strings.Left(FoglioDLibretto & Space(5), 5) & "|000|  |     |000000000|  |  |     |000|  |                 |" & vbCrLf & "6|C|     |000|a |AAA  |" & Format(UBoxLibretto, "000000000") & "|SN|  |     |282|  |                 |" & vbCrLf
            Case 4
                ModelloCensuario = ""
            ' The building area is read from the first extract line that contains the parcel
            ' number followed by "+", taking its last-but-one field. The V row keeps the remainder
            ' and the C row gets the building area: with 500 and 18 they become 000000482 and
            ' 000000018. If no such line exists, UBoxEst stays 0 and the whole area stays on the V
            ' row. An area above 20 only triggers a warning.
            Case 5

                EstrattoOriginale = Split(LibrettoSplit.Estratto, vbCrLf)

                For aIntero = 0 To UBound(EstrattoOriginale) - 1
                    If InStr(EstrattoOriginale(aIntero), MappaliDaStralciare & "+") > 0 Then

                        CampiRiga = Split(EstrattoOriginale(aIntero), "|")
                        UBoxEst = Val(CampiRiga(UBound(CampiRiga) - 1))
                        Exit For

                    End If
                Next
                If UBoxEst > 20 Then MsgBox("Attenzione! Il fabbricato da stralciare ha una superficie superiore a 20 mq!")
                ModelloCensuario = "6|Dati per aggiornare il D.B. Censuario dell'Ufficio Tecnico Erariale|" & vbCrLf &
                    "6|51FTP|003|" & Space(57) & "|" & vbCrLf &
                    "6|O|" & Strings.Left(FoglioDLibretto & Space(5), 5) & "|000|  |     |" & Format(UBoxLibretto, "000000000") & "|" & NumeroParticella & "|  |     |282|  |                 |" & vbCrLf &
                    "6|V|" & Strings.Left(FoglioDLibretto & Space(5), 5) & "|000|  |     |" & Format(UBoxLibretto - UBoxEst, "000000000") & "|SN|  |     |282|  |                 |" & vbCrLf &
                    "6|C|     |000|a |AAA  |" & Format(UBoxEst, "000000000") & "|SN|  |     |282|  |                 |" & vbCrLf
            ' Same area lookup as case 5, but the parcel is split into two C rows behind a
            ' four-row header. Row a keeps the remainder with the original quality, and row b
            ' receives the building area with quality 282.
            Case 6

                EstrattoOriginale = Split(LibrettoSplit.Estratto, vbCrLf)

                For aIntero = 0 To UBound(EstrattoOriginale) - 1
                    If InStr(EstrattoOriginale(aIntero), MappaliDaStralciare & "+") > 0 Then

                        CampiRiga = Split(EstrattoOriginale(aIntero), "|")
                        UBoxEst = Val(CampiRiga(UBound(CampiRiga) - 1))
                        Exit For

                    End If
                Next
                If UBoxEst > 20 Then MsgBox("Attenzione! Il fabbricato da stralciare ha una superficie superiore a 20 mq!")
                ModelloCensuario = "6|Dati per aggiornare il D.B. Censuario dell'Ufficio Tecnico Erariale|" & vbCrLf &
                    "6|3SPC |004|" & Space(57) & "|" & vbCrLf &
                    "6|O|" & Strings.Left(FoglioDLibretto & Space(5), 5) & "|000|  |     |" & Format(UBoxLibretto, "000000000") & "|" & NumeroParticella & "|  |     |" & QualitàLibretto & "|" & QualitàParticella & "|                 |" & vbCrLf &
                    "6|S|" & Strings.Left(FoglioDLibretto & Space(5), 5) & "|000|  |     |000000000|  |  |     |000|  |                 |" & vbCrLf &
                    "6|C|     |000|a |AAA  |" & Format(UBoxLibretto - UBoxEst, "000000000") & "|SN|  |     |" & QualitàLibretto & "|" & QualitàParticella & "|                 |" & vbCrLf &
                    "6|C|     |000|b |AAB  |" & Format(UBoxEst, "000000000") & "|SN|  |     |282|  |                 |" & vbCrLf

        End Select


    End Sub

    Private Sub ToolStripButton10_Click(sender As Object, e As EventArgs)
        'NON CREA PIU FILE RSP
    End Sub

    ''' <summary>
    ''' Clicking the list, whatever item, opens IMPORTA_LIBRETTO.TXT from the temp folder in the
    ''' Notepad found in the Windows system folder, then calls SalvaLibrettoInPregeo. Nothing
    ''' happens while the list is empty.
    ''' </summary>
    Private Sub ListBox1_Click(sender As Object, e As EventArgs) Handles ListBox1.Click


        If ListBox1.Items.Count < 1 Then Exit Sub

        Dim [Lib] As String = CartellaJalraTro & "\temp\IMPORTA_LIBRETTO.TXT"
        Dim Nlib As String = Environment.GetFolderPath(Environment.SpecialFolder.System)

        'NotePad
        Process.Start(Nlib & "\NOTEPAD.EXE", [Lib])


        'PREGEO
        SalvaLibrettoInPregeo()


    End Sub

    Private Sub Registrato_Click(sender As Object, e As EventArgs)

        ModuloDaAttivare = "OK_modulodicontatto.EXE"
        AttivaModulo()


    End Sub

    Private Sub Button4_Click_1(sender As Object, e As EventArgs)
        AggiungiParticella.ShowDialog()


    End Sub

    ''' <summary>
    ''' Fusion plus total demolition. It runs the same type 10 path as Button1 and differs only in
    ''' the report rows, with RelTecBase1 holding two rows.
    ''' </summary>
    Private Sub Button26_Click(sender As Object, e As EventArgs) Handles Button26.Click

        AzzeraTutto()
        LibrettoSplit.LibrettoStrumentazione = "Libretto senza geometria di rilievo"
        RelTecBase = "6| - Libretto per fusione di mappali.                                    |"
        RelTecBase1 = "6| - Libretto senza geometria di rilievo.                                |" & vbCrLf &
            "6| - Demolizione Totale Fabbricati.                                      |" & vbCrLf
        InfoFinale = "Se accorpammento ad un Ente Urbano mantenere il numero di mappa" & vbCrLf & "altrimenti assegnare un Nuovo numero di Mappa."
        LibrettoSplit.LibrettoTipologiaPregeo = "TM"
        TipologiaCensuario = 10
        TipologiaAutomatizzata = 10
        TipologieBase()
    End Sub

    ''' <summary>
    ''' Variant of TipologieBase for the MODESTAENTITA command line. The extract path comes from
    ''' EstrattoAssociato.TXT in the temp folder. For types 19 to 21, rows 7 and 8 are read
    ''' ready-made from MODESTAENTITA-SETTE.TXT and MODESTAENTITA-OTTO.TXT, so no Punto Mappa
    ''' relabelling or row-7 captions are applied. Each block is preceded by a "6|---|" row.
    ''' AUTOALLESTITO extracts are refused unless the type is CM, and the method ends the
    ''' application with End.
    ''' </summary>
    Public Sub TipologieBase1()
        SalvaArch2()
        Dim Boh As String

        Boh = My.Computer.FileSystem.ReadAllText(CartellaJalraTro & "\temp\EstrattoAssociato.TXT")
        Boh = System.IO.Path.ChangeExtension(Boh, "EMP")


        ArchiviaWEGIS(Boh)
        FileLocale = Path.GetFileName(Boh)
        If Dir("c:\pregeo\estratti\" & FileLocale) = "" Then
            FileCopy(Boh, "c:\pregeo\estratti\" & FileLocale)


            FileCopy(System.IO.Path.ChangeExtension(Boh, "PNG"), "c:\pregeo\estratti\" & System.IO.Path.ChangeExtension(FileLocale, "PNG"))
        End If
        Dim aIntero As Long
        Dim Piccoli As String
        Dim Mysdsn As Object

        ListBox1.Items.Clear()

        With LibrettoSplit

            Select Case TipologiaAutomatizzata
                Case 19 To 21
                    Dim VerticalePregeo As String = My.Computer.FileSystem.ReadAllText(CartellaJalraTro & "\temp\MODESTAENTITA-SETTE.TXT")
                    Dim Reticolo As String = My.Computer.FileSystem.ReadAllText(CartellaJalraTro & "\temp\MODESTAENTITA-OTTO.TXT")
                    ListBox3.Items.Clear()

                    Mysdsn = Split(Reticolo, vbCrLf)
                    ' Each line ended by CRLF becomes one list item. The element after the final
                    ' CRLF is skipped, so a last line without a line break is dropped.
                    For aIntero = 0 To UBound(Mysdsn) - 1
                        ListBox3.Items.Add(Mysdsn(aIntero))

                    Next aIntero

                    ListBox4.Items.Clear()


                    Mysdsn = Split(VerticalePregeo, vbCrLf)
                    For aIntero = 0 To UBound(Mysdsn) - 1
                        ListBox4.Items.Add(Mysdsn(aIntero))

                    Next aIntero



            End Select


            .EstrattoNomeCompleto = System.IO.Path.ChangeExtension(Boh, "EMP")
            .EstrattoNome = Path.GetFileName(Boh)

            TextBox1.Text = UCase(.EstrattoNomeCompleto)
            If System.IO.File.Exists(.EstrattoNomeCompleto) Then
                .Estratto = My.Computer.FileSystem.ReadAllText(.EstrattoNomeCompleto)
                If InStr(UCase(.Estratto), "AUTOALLESTITO") > 0 And LibrettoSplit.LibrettoTipologiaPregeo <> "CM" Then
                    MsgBox("L'estratto è AUTOALLESTITO" & vbCrLf & "Impossibile continuare!")
                    Exit Sub

                Else

                    EsplodiEstratto()
                    Call New NorleTec.Tecnici().ShowDialog()

                    If ContinuaSiNo = -1 Then Exit Sub

                    .LibrettoCFComune = .EstrattoComune
                    TempFoglio = .EstrattoFoglio
                    ComprimiFoglio()
                    .LibrettoFoglio = FoglioDopo
                    MappaliDaStralciare = .EstrattoMappali
                    Mappali.ShowDialog()
                    If ContinuaSiNo < 1 Then
                        Exit Sub
                    End If
                    MappaliDaStralciare = ParticelleAssociate
                    .LibrettoMappali = MappaliDaStralciare
                    .LibrettoEstMedia = CStr(.EstrattoEstMedia)
                    GeneraStralcio()
                    .LibrettoQMedia = "0"
                    'Apro Protocolli
                    Dim Adesso, caratt As Date
                    Dim Primavera As String
                    Adesso = Now
                    Adesso = CDate(Strings.Left(CStr(Adesso), 10))
                    caratt = Adesso
                    Primavera = CStr(caratt)
                    Primavera = Replace(Primavera, "/", "")
                    .LibrettoData = Primavera

                    'Apro form Gestione Protocolli

                    ProtocolloSelezionato = .LibrettoProtocollo

                    Form8.ShowDialog()

                    If ContinuaSiNo = -1 Then
                        Exit Sub
                    End If

                    .NomeLibrettoDat = Strings.Right(.LibrettoData, 2) & .LibrettoProtocollo

                End If
            Else
                MsgBox("L'Estratto" & vbCrLf & LibrettoSplit.EstrattoNomeCompleto & vbCrLf & "NON è stato trovato!")
                Exit Sub
            End If

            .LibrettoPrecisioni = "100|100"
            ComponiRigaZeroNove()
            ListBox1.Items.Clear()

            .Relazione = "6|---|" & vbCrLf & "6|                     ***** Relazione  Tecnica *****                    |" & vbCrLf & RelTecBase & vbCrLf
            If RelTecBase1 <> "" Then .Relazione = .Relazione & RelTecBase1 & vbCrLf
            .Relazione = .Relazione & "6|                     *****   Fine   Relazione *****                    |" & vbCrLf

            .Riga8 = ""
            If ListBox3.Items.Count > 0 Then
                .Riga8 = "6|---|" & vbCrLf
                For aIntero = 0 To ListBox3.Items.Count - 1
                    .Riga8 = .Riga8 & ListBox3.Items(aIntero) & vbCrLf

                Next
            End If
            ' Runs after row 8 is copied and before row 7, so any parcel labels appended to closed
            ' RC rows land in row 7 only.
            VerificaRigheSetteChiuse()

            If ListBox4.Items.Count > 0 Then
                .Riga7 = "6|---|" & vbCrLf
                For aIntero = 0 To ListBox4.Items.Count - 1
                    .Riga7 = .Riga7 & ListBox4.Items(aIntero) & vbCrLf
                Next

            End If

            'GENERO Censuario

            GeneraModelloCensuario()
            ' The census block also gets the separator row, but only when GeneraModelloCensuario
            ' produced text.
            If ModelloCensuario <> "" Then .Censuario = "6|---|" & vbCrLf & _
                    ModelloCensuario

            ComponiLibretto()

            .EstrattoNomeCompleto = Path.Combine(Path.GetDirectoryName(.EstrattoNomeCompleto), UCase(Path.GetFileName(.EstrattoNomeCompleto)))
            Boh = Path.GetFileName(.EstrattoNomeCompleto)
            Boh = "c:\pregeo\estratti\" & System.IO.Path.ChangeExtension(Boh, "SMP")
            My.Computer.FileSystem.WriteAllText(Boh, EstrattoDiMappaSMP, False, System.Text.Encoding.ASCII)

            Piccoli = System.IO.Path.ChangeExtension(Boh, "XMP")
            If Dir(Piccoli) <> "" Then Kill(Piccoli)

            My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\provviso.txt", .Libretto, False, System.Text.Encoding.ASCII)
            My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\TEMP\ESTRATTOASSOCIATO.txt", System.IO.Path.ChangeExtension(.EstrattoNomeCompleto, "EMP"), False, System.Text.Encoding.ASCII)
            My.Computer.FileSystem.WriteAllText(System.IO.Path.ChangeExtension(.EstrattoNomeCompleto, "DAT"), .Libretto, False, System.Text.Encoding.ASCII)

            Process.Start(Application.StartupPath & "\JalraTroLibretti.EXE", System.IO.Path.ChangeExtension(.EstrattoNomeCompleto, "DAT"))
            End
        End With

    End Sub

    ''' <summary>
    ''' Button24 offers the Copy effect only for file drops; any other data keeps the no-drop
    ''' cursor.
    ''' </summary>
    Private Sub Button24_DragEnter(sender As Object, e As DragEventArgs) Handles Button24.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    ''' <summary>
    ''' Only the first dropped file is used. Quotes are stripped, and a path whose extension is .dxf
    ''' in any letter case is recorded with SalvaLinkDXF and passed to the converter. Other files
    ''' are ignored, and any exception ends in a generic message.
    ''' </summary>
    Private Sub Button24_DragDrop(sender As Object, e As DragEventArgs) Handles Button24.DragDrop
        Try
            ' File droppato
            Dim Boh As String = CType(e.Data.GetData(DataFormats.FileDrop), Array).GetValue(0).ToString
            Dim dxfFileName As String
            dxfFileName = Replace(Boh, Chr(34), "")

            ' Controlla se il file è un DXF

            If UCase(Path.GetExtension(dxfFileName)) = ".DXF" Then
                SalvaLinkDXF(dxfFileName)
                System.Diagnostics.Process.Start(Application.StartupPath & "\ESTRATTI2DXF.EXE", dxfFileName)
            End If
        Catch ex As Exception
            MessageBox.Show("Errore durante Drag & Drop")
        End Try


    End Sub

    ''' <summary>
    ''' Opens the introduction guide through the shared NomeGuida and ScaricaGuida.
    ''' </summary>
    Private Sub Button13_Click_1(sender As Object, e As EventArgs) Handles Button13.Click
        NomeGuida = "40_AutoTipologie_Introduzione.pdf"
        ScaricaGuida()
    End Sub

    ''' <summary>
    ''' Fusion of land-only parcels with booklet type RT, which TipologieBase accepts even for an
    ''' AUTOALLESTITO extract. Type 25 returns early from the census model.
    ''' </summary>
    Private Sub Button14_Click_1(sender As Object, e As EventArgs) Handles Button14.Click

        AzzeraTutto()
        LibrettoSplit.LibrettoStrumentazione = "Libretto senza geometria di rilievo"
        RelTecBase = "6| - Libretto per fusione di particelle solo terreni                     |" & vbCrLf & "6| - della stessa Qualita', Classe e Intestazione.                       |"
        RelTecBase1 = "6| - Libretto senza geometria di rilievo.                                |"
        InfoFinale = "Se accorpammento di particelle solo terreni, conferma un numero di mappa"
        LibrettoSplit.LibrettoTipologiaPregeo = "RT"
        TipologiaCensuario = 25
        TipologiaAutomatizzata = 25
        TipologieBase()
    End Sub

    ''' <summary>
    ''' After the technician dialog closes, the competence province is saved.
    ''' </summary>
    Private Sub Button15_Click_1(sender As Object, e As EventArgs) Handles Button15.Click
        ' Attiva configurazione
        Call New NorleTec.Tecnici().ShowDialog()
        With LibrettoSplit
            SalvaProvinciaCompetenza()
        End With
    End Sub

    Private Sub ToolStripButton1_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' Attiva configurazione stadard
        Normativa.ShowDialog()

    End Sub

    ''' <summary>
    ''' Returns to the calling module and ends the application with End.
    ''' </summary>
    Private Sub ToolStripButton3_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        'Torna ad Omnia Geo
        TornaAGeomappa()
        End
    End Sub

    ''' <summary>
    ''' Line removal as an RT variation. Type 27 returns early from the census model, and RT lets
    ''' TipologieBase accept an AUTOALLESTITO extract.
    ''' </summary>
    Private Sub Button4_Click_3(sender As Object, e As EventArgs) Handles Button4.Click

        AzzeraTutto()
        LibrettoSplit.LibrettoStrumentazione = "Libretto senza geometria di rilievo"
        RelTecBase = "6| - Libretto per eliminazione tratteggi.                                |"
        RelTecBase1 = "6| - Libretto senza geometria di rilievo.                                |"
        InfoFinale = "Mantenere Numero di Mappa."
        LibrettoSplit.LibrettoTipologiaPregeo = "RT"
        TipologiaAutomatizzata = 27
        TipologiaCensuario = 27

        TipologieBase()
    End Sub

    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        MsgBox("Tipologia in fase di produzione.")
    End Sub

    ''' <summary>
    ''' Saves the window position for Form1_Load. Paths that leave through End, such as Button24 and
    ''' TipologieBase1, do not raise this event, so the position is kept only on a normal close.
    ''' </summary>
    Private Sub Form1_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        SaveSetting("JalraTroMappa", "AUTOTIPOLOGIE", "Left", Me.Left.ToString())
        SaveSetting("JalraTroMappa", "AUTOTIPOLOGIE", "Top", Me.Top.ToString())
    End Sub
End Class
