' Main drawing window. On load it resets the temporary work folder and loads resources, then
' either reopens the last job or opens whatever the command line names, choosing the loader by
' keyword or file extension. Mouse moves turn pixel positions into map coordinates through Scala,
' CentroX and CentroY, pan the view with the middle button, and update the status bar and the
' hover label. Painting draws the overlays on top of the picture box: preview contours, crosshair,
' pick circle, rubber band, snap marker and preview segments. All of this state lives in shared
' module-level variables.
Imports System.Drawing.Drawing2D
Imports System.IO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The picture box fills the client area, shifted down by the menu strip's height. IncrocioX1
    ''' and IncrocioY1 keep its width and height so the crosshair in PictureBox1_Paint spans the
    ''' whole box.
    ''' </summary>
    Private Sub Form1_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        PictureBox1.Size = ClientSize
        PictureBox1.Location = New Point(0, MenuStrip1.Height)
        IncrocioX1 = PictureBox1.Width
        IncrocioY1 = PictureBox1.Height
    End Sub

    ''' <summary>
    ''' Order matters here: the base folder must exist before any path is built on CartellaJalraTro,
    ''' and toolbar and extract arrays are set up before any file is opened.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CreaCartellaJalraTro()
        TempoScadutoNew()

        ' The temporary folder is removed with all its contents, so each session starts empty. The
        ' branches below recreate subfolders with Directory.CreateDirectory, which also builds any
        ' missing parent folders.
        If Directory.Exists(CartellaJalraTro & "\TempGeoCad") = True Then Directory.Delete(CartellaJalraTro & "\TempGeoCad", True)


        CaricaRisorsePregeo()
        CaricaGeoTGC()
        ApplicaToolBar()
        Call RedimEstratto()
        With Configura
            ' The last job is reopened only when that option is 1 and no argument was given. Any
            ' command-line argument takes precedence.
            If .UltiMoSINO = 1 And Command() = "" Then
                Call CaricaUltimoLavoro()
            Else
                ' The argument is stripped of quotes, so paths with spaces work. The keyword and
                ' extension tests below are case-insensitive; the path keeps its case.
                Dim A As String = Command()
                A = Replace(A, Chr(34), "")
                Commando = A
                ' In each branch that starts a fresh job, NumeroUnico must run before
                ' CartellaLavoro is built, because the folder name is Configura.NumeroUnico. The
                ' job name is set to the fixed NUOVO.TGC path.
                If UCase(Commando) = "PLANIMETRIE" Then
                    Call AzzeraTutto()
                    Call NumeroUnico()
                    Configura.CartellaLavoro = CartellaJalraTro & "\TempGeoCad\LAVORI\" & Configura.NumeroUnico
                    Directory.CreateDirectory(Configura.CartellaLavoro)
                    NomeLavoro = CartellaJalraTro & "\RenlaTia\LAVORI\NUOVO.TGC"
                    ImportaDaCartellaCopia()
                ElseIf UCase(Commando) = "PROVVISO.TXT" Then
                    Call AzzeraTutto()
                    Call NumeroUnico()
                    Configura.CartellaLavoro = CartellaJalraTro & "\TempGeoCad\LAVORI\" & Configura.NumeroUnico
                    Directory.CreateDirectory(Configura.CartellaLavoro)
                    NomeLavoro = CartellaJalraTro & "\RenlaTia\LAVORI\NUOVO.TGC"
                    LibrettoSplit.Libretto = My.Computer.FileSystem.ReadAllText(CartellaJalraTro & "\provviso.txt")
                    EsplodiLibretto()
                    .EstrattoSiNo = 1
                    .PuntiEstrattoSiNo = 1
                    .MisurateSiNo = 1
                    .MappaSiNo = 1
                    Module1.Commando = "C:\PREGEO\ESTRATTI\" & LibrettoSplit.EstrattoNome
                    ApriEstratto()
                    CaricaEstrattoOriginale()
                    ' ZoomTuttoSiNo is set before RigeneraTutto so the regenerated drawing is
                    ' fitted to the view.
                    ZoomTuttoSiNo = 1
                    RigeneraTutto()
                Else
                    ' The extension is upper-cased, so "a.tgc" and "a.TGC" both match. A path with
                    ' no extension gives "" and falls into Case Else. The same happens when there
                    ' is no argument and the reopen option is off, because Command() is then "".
                    Dim Est As String = UCase(Path.GetExtension(Commando))
                    Select Case Est
                        Case ".TGC"
                            ' A saved drawing is loaded directly. Exit Sub skips everything after
                            ' the Select.
                            Module1.NomeLavoro = Commando
                            CaricaDisegno()
                            Exit Sub
                        ' ZIP and JPG inputs take the same path: open the extract, then load its
                        ' original.
                        Case ".ZIP"
                            ApriEstratto()
                            CaricaEstrattoOriginale()
                        Case ".DAT"
                            Call AzzeraTutto()
                            Call NumeroUnico()
                            Configura.CartellaLavoro = CartellaJalraTro & "\TempGeoCad\LAVORI\" & Configura.NumeroUnico
                            Directory.CreateDirectory(Configura.CartellaLavoro)
                            NomeLavoro = CartellaJalraTro & "\RenlaTia\LAVORI\NUOVO.TGC"
                            ApriEstrattoDat()
                            ' ApriEstrattoDat empties Commando; the booklet is the same file, which
                            ' CaricaDaLibrettoDat reads from FileRemoto when Commando is preset.
                            FileRemoto = A : Module1.Commando = A
                            CaricaDaLibrettoDat()
                        Case ".PDF"
                            ApriModulistica()
                        Case ".CSV"
                            Call AzzeraTutto()
                            Call NumeroUnico()
                            Configura.CartellaLavoro = CartellaJalraTro & "\TempGeoCad\LAVORI\" & Configura.NumeroUnico
                            Directory.CreateDirectory(Configura.CartellaLavoro)
                            NomeLavoro = CartellaJalraTro & "\RenlaTia\LAVORI\NUOVO.TGC"
                            ApriEstrattoCSV()
                        Case ".AGG"
                            ApriEstrattoAGG()
                        Case ".SMP"
                            ApriEstrattoSMP()
                        Case ".JPG"
                            ApriEstratto()
                            CaricaEstrattoOriginale()
                        ' The job is named after the input file with its extension swapped; for
                        ' example C:\x\mappa.png becomes C:\x\mappa.TGC. The drawing extent is
                        ' reset and only the extract and map flags are on before the whole map is
                        ' imported and fitted to the view.
                        Case ".PNG", ".EMP"
                            Call AzzeraTutto()
                            Call NumeroUnico()
                            Configura.CartellaLavoro = CartellaJalraTro & "\TempGeoCad\LAVORI\" & Configura.NumeroUnico
                            Directory.CreateDirectory(Configura.CartellaLavoro)
                            NomeLavoro = Commando
                            NomeLavoro = Path.ChangeExtension(NomeLavoro, "TGC")
                            Configura.IngombroDisegno = 0
                            .EstrattoSiNo = 1
                            .PuntiEstrattoSiNo = 0
                            .MisurateSiNo = 0
                            .MappaSiNo = 1
                            ImportaMappaIntera(Commando)
                            ZoomTuttoSiNo = 1
                            RigeneraTutto()
                        ' Fallback for any other or missing extension. It creates a blank job
                        ' named <job folder>\<NumeroUnico>.TGC and, unlike the other new-job
                        ' branches, does not call AzzeraTutto.
                        Case Else
                            Call NumeroUnico()
                            Configura.CartellaLavoro = CartellaJalraTro & "\TempGeoCad\LAVORI\" & Configura.NumeroUnico
                            Directory.CreateDirectory(Configura.CartellaLavoro)
                            NomeLavoro = Configura.CartellaLavoro & "\" & Configura.NumeroUnico & ".TGC"
                            Call Zoom_Tutto()
                            Call DP_SALVAUNDO()
                    End Select
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Takes the image path from Commando if it is set, otherwise asks with a file dialog. When
    ''' PregeoSiNo is 1 the dialog starts in the Pregeo extracts folder. The image is loaded into
    ''' BitMap, and a two-record pipe-separated EMP text is built before CaricaEstrattoOriginale
    ''' runs.
    ''' </summary>
    Public Sub ApriImmagineQualsiasi()

        ' The extract is cleared before the path check, so cancelling the dialog still leaves it
        ' empty.
        Call AzzeraEstratto()
        Dim F As String = Commando
        If F = "" Then
            Dim openInput As New OpenFileDialog
            If PregeoSiNo = 1 Then
                CartellaDiPartenza = DrivePregeoProg & "\pregeo\estratti"
                openInput.InitialDirectory = CartellaDiPartenza
            End If
            openInput.Filter = "All files (*.*)|*.*"
            openInput.FilterIndex = 1
            openInput.RestoreDirectory = False
            If openInput.ShowDialog() = Windows.Forms.DialogResult.OK Then F = openInput.FileName
        End If
        If F = "" Then Exit Sub
        MancaImmagine = 1
        ' New Bitmap raises an exception if the file is not a readable image.
        BitMap = New Bitmap(F)

        ' Commando is set to the chosen path, the same state as when the path arrived preset.
        Commando = F

        EMP = "0|AUTOALLESTITO|0|0|0|0|0|0|0|0|" & vbCrLf
        EMP = EMP & "6|INQUADRAMENTO|0|0|0.1|0|0|0|" & vbCrLf

        Call CaricaEstrattoOriginale()

    End Sub

    ''' <summary>
    ''' Screen-to-map conversion: X = px/Scala + CentroX and Y = -(py/Scala) + CentroY, so CentroX
    ''' and CentroY are the map coordinates of the top-left pixel. For example, Scala 0.5, CentroX
    ''' 1000, CentroY 2000 and pixel (100,40) give X = 1200 and Y = 1920.
    ''' </summary>
    Private Sub PictureBox1_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseMove
        IncrocioX = e.X
        IncrocioY = e.Y
        If Label1.Visible = True Then
            Label1.Left = e.X + 30
            Label1.Top = e.Y + 30
        End If
        CursoreX = IncrocioX / Scala + CentroX
        CursoreY = (IncrocioY / Scala) * -1 + CentroY
        ' Panning: MouseDiffX and MouseDiffY hold the previous cursor offset in map units, and the
        ' centre shifts by the change so the map follows the mouse. For example, a previous offset
        ' of 200 and a current one of 210 lower CentroX by 10. Y moves the opposite way because
        ' the screen axis is flipped.
        If e.Button = MouseButtons.Middle Then
            CentroX = CentroX + (MouseDiffX - IncrocioX / Scala)
            MouseDiffX = IncrocioX / Scala
            CentroY = CentroY - (MouseDiffY - IncrocioY / Scala)
            MouseDiffY = IncrocioY / Scala
            Call Ridisegna2()
        End If
        ' N is the map Y and E is the map X. Commas are replaced so the decimal separator is
        ' always a dot, whatever the locale.
        ToolStripStatusLabel1.Text = "N= " & Replace(Format(CursoreY, "########0.000"), ",", ".")
        ToolStripStatusLabel2.Text = "E= " & Replace(Format(CursoreX, "########0.000"), ",", ".")

        ' The scale denominator is 1000/Scala; for example, Scala 0.5 shows "Scala 1: 2000.000".
        ToolStripStatusLabel3.Text = "Scala 1: " & Replace(Format(1 / Scala * 1000, "##########0.000"), ",", ".")
        ' Forces a repaint so the crosshair and pick circle follow each mouse move.
        Refresh()
        IncrocioXX = CursoreX
        IncrocioYY = CursoreY
        With Configura
            ' With no drawing command active, the nearest entity is found and the hover label
            ' shows details by entity code. Other codes leave the old text but still show the
            ' label. During a command only the search runs, which feeds the snap marker drawn in
            ' PictureBox1_Paint.
            If Comando_Disegno < 1 Then
                Call LapiuVicinaEntitaTutto()
                If LaPiuvicinaEntita > -1 Then
                    Select Case .Entita
                        Case 1, 11
                            Label1.Text = "Punto= " & Rigenera(.IndiceEntita).Nome & vbCrLf _
                        & "Descrizione= " & Rigenera(.IndiceEntita).Descrizione & vbCrLf _
                            & "Layer= " & Rigenera(.IndiceEntita).NomeLayer
                        Case 2
                            Label1.Text = "Entità= Linea" & vbCrLf _
                            & "Indice= " & .IndiceEntita & vbCrLf _
                            & "Layer= " & Rigenera(.IndiceEntita).NomeLayer
                        Case 70
                            Label1.Text = "Entità= PoliLinea" & vbCrLf _
                            & "Indice= " & .IndiceEntita & vbCrLf _
                            & "Layer= " & Rigenera(.IndiceEntita).NomeLayer
                        Case 102
                            Label1.Text = "Entità= Particella" & vbCrLf _
                            & "Indice= " & .IndiceEntita & vbCrLf _
                            & "Layer= " & Rigenera(.IndiceEntita).NomeLayer
                        Case 101
                            Label1.Text = "Entità= Fabbricato" & vbCrLf _
                            & "Indice= " & .IndiceEntita & vbCrLf _
                            & "Layer= " & Rigenera(.IndiceEntita).NomeLayer
                    End Select
                    Label1.Visible = True
                Else
                    Label1.Visible = False
                End If
            Else
                If Comando_Disegno > 0 Then
                    Call LapiuVicinaEntitaTutto()
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Map-to-screen is the inverse of the mouse-move formula: px = (X - CentroX)*Scala and py =
    ''' -(Y - CentroY)*Scala. Overlays are drawn in order, so the later ones (snap marker, preview
    ''' segments) appear on top.
    ''' </summary>
    Private Sub PictureBox1_Paint(sender As Object, e As PaintEventArgs) Handles PictureBox1.Paint
        Dim X1, Y1, X2, Y2, D1, D2, D3 As Single
        Dim P1 As Long
        ' AnteprimaContorno holds point indices into PuntoX and PuntoY. Consecutive entries are
        ' joined as an open polyline, without closing back to the first. With fewer than two
        ' entries nothing is drawn.
        For P1 = 0 To NumeroAnteprimaContorno - 2
            X1 = (PuntoX(AnteprimaContorno(P1)) - CentroX) * Scala
            Y1 = (PuntoY(AnteprimaContorno(P1)) - CentroY) * Scala * -1
            X2 = (PuntoX(AnteprimaContorno(P1 + 1)) - CentroX) * Scala
            Y2 = (PuntoY(AnteprimaContorno(P1 + 1)) - CentroY) * Scala * -1
            ContorniProvvisori.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
            e.Graphics.DrawLine(ContorniProvvisori, X1, Y1, X2, Y2)
        Next
        ' Contorno stores its own coordinates in X1/Y1 and is drawn the same way, as an open
        ' chain.
        If ContornoTot > 0 Then
            For P1 = 0 To ContornoTot - 2
                X1 = (Contorno(P1).X1 - CentroX) * Scala
                Y1 = (Contorno(P1).Y1 - CentroY) * Scala * -1
                X2 = (Contorno(P1 + 1).X1 - CentroX) * Scala
                Y2 = (Contorno(P1 + 1).Y1 - CentroY) * Scala * -1
                ContorniProvvisori.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid

                e.Graphics.DrawLine(ContorniProvvisori, X1, Y1, X2, Y2)
            Next
        End If
        If Comando_Disegno > 0 Then
            e.Graphics.DrawLine(PennaCursori, IncrocioX, 0, IncrocioX, IncrocioY1)
            e.Graphics.DrawLine(PennaCursori, 0, IncrocioY, IncrocioX1, IncrocioY)
        End If

        ' The pick circle is Intorno map units wide, so Intorno*Scala pixels; for example, Intorno
        ' 2 and Scala 5 give a 10-pixel circle. Case 0 also draws the crosshair. Commands not
        ' listed here get the crosshair from the block above but no circle.
        Select Case Comando_Disegno
            Case Info_Distanza2P, Scala_Grafica, Info_MisurateDa1PF, Info_Punto, Rinomina_Veloce, Punto_Rototraslazione, Disegno_Zoom_Punto, Colore_Simboli_Punto, Disegno_Punto_Top, Punto_Medio, Punto_Squadro, Punto_Parallela, Offset, Disegno_Zoom_Finestra, Editor_Nome_Scambio, Colora_Punto, Altezza_Nomi_Punto, Disegno_Linea, Punto_Apertura, Punto_Piede, Punto_Bilatera, Punto_Incrocio, Disegno_Linea_Schema, Colore_Descrizioni_Punto, Disegno_Linea_Proietta, Inquadra_Manuale, Punti_Grip, Inquadra_Grip, Disegno_Tracciamento, InquadraSu2PF, Linea_Seleziona, Seleziona_Libero, Punto_Seleziona, Altezza_Descrizioni_Punto, Colore_Quote_Punto, Serie_Allineata, Serie_Lineare, Serie_Circolare, Punti_In_Arco, Serie_Rettangolare, Elimina_Punto, Edit_Sposta_Nome, Altezza_Quote_Punto, Linea_Elimina, Elimina_Pixel, Vettorizza_Linea, Info_Linea, Punti_Inquadramento, Seleziona_Finestra, Asse_2Punti, Edit_Modifica, Editor_QuotaIncolla, Info_Monografia, Colore_Nomi_Punto, Disegna_Sposta, Info_Angolo, Info_Area, Contorno7, Editor_Cambia_Descrizione, Disegna_Polilinea, Punto_Distanza_Seleziona, Disegna_Spessore_Singolo, Assegna_Font_Singolo, Punto_neq_rel, Editor_SpostaPunto, EditorNomeCambia, Disegna_Linea_Lunghezza, Punto_Parallela_Sghemba, EstrattoSposta2P, Disegna_Colore_Singolo, Disegna_Tratteggio_Singolo, Memo_Punto, Punto_Angolo, Disegno_Linea_Incrocio, Serie_Griglia
                D1 = Configura.Intorno * Scala
                e.Graphics.DrawEllipse(PennaCursori, IncrocioX - D1 / 2, IncrocioY - D1 / 2, D1, D1)
            Case 0
                D1 = Configura.Intorno * Scala
                e.Graphics.DrawEllipse(PennaCursori, IncrocioX - D1 / 2, IncrocioY - D1 / 2, D1, D1)
                e.Graphics.DrawLine(PennaCursori, IncrocioX, 0, IncrocioX, IncrocioY1)
                e.Graphics.DrawLine(PennaCursori, 0, IncrocioY, IncrocioX1, IncrocioY)
        End Select

        ' The rubber band starts at the first picked point once PrimoPunto is 1. For Offset it
        ' starts at the midpoint of the two stored points.
        Select Case Comando_Disegno
            Case Scala_Grafica, Info_Distanza2P, Punto_Medio, Punto_Squadro, Punto_Parallela, Punto_Rototraslazione, Disegno_Zoom_Finestra, Editor_Nome_Scambio, Disegno_Linea, Punto_Apertura, Punto_Piede, Punto_Bilatera, Punto_Incrocio, InquadraSu2PF, Offset, Disegno_Linea_Schema, Inquadra_Manuale, Disegno_Punto_Top, Serie_Allineata, Serie_Lineare, Punti_Grip, Inquadra_Grip, Disegno_Tracciamento, Asse_2Punti, Edit_Sposta_Nome, Serie_Circolare, Punti_In_Arco, Serie_Rettangolare, Vettorizza_Linea, Punti_Inquadramento, Seleziona_Finestra, Disegna_Sposta, Info_Angolo, Info_Area, Contorno7, Disegna_Polilinea, Punto_Distanza_Seleziona, Editor_SpostaPunto, Punto_Parallela_Sghemba, Punto_neq_rel, EstrattoSposta2P, Punto_Angolo
                If PrimoPunto = 1 Then
                    If Comando_Disegno = Offset Then
                        X1 = ((PrimoPuntoX + SecondoPuntoX) / 2 - CentroX) * Scala
                        Y1 = ((PrimoPuntoY + SecondoPuntoY) / 2 - CentroY) * Scala * -1
                        X2 = IncrocioX
                        Y2 = IncrocioY
                    Else
                        X1 = (PrimoPuntoX - CentroX) * Scala
                        Y1 = (PrimoPuntoY - CentroY) * Scala * -1
                        X2 = IncrocioX
                        Y2 = IncrocioY
                    End If
                    ' Ortho mode keeps only the larger of the two deltas. For example, from (0,0)
                    ' to (30,10) the end snaps to (30,0), giving a horizontal line.
                    If Configura.OrtoSiNo = 1 Then
                        With Configura
                            .D1 = Math.Abs(X2 - X1)
                            .D2 = Math.Abs(Y2 - Y1)
                            If .D1 > .D2 Then
                                Y2 = Y1
                            Else
                                X2 = X1
                            End If
                        End With
                    End If
                    ' The dash style is chosen before any swap: solid when dragging left to right,
                    ' dashed right to left.
                    If X1 < X2 Then
                        LineaElastica.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
                    Else
                        LineaElastica.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
                    End If
                    ' In window mode the corners are swapped so DrawRectangle gets the top-left
                    ' corner and a positive width and height.
                    If FinestraSiNo = 1 Then
                        If X2 < X1 Then
                            D3 = X1
                            X1 = X2
                            X2 = D3
                        End If
                        If Y2 < Y1 Then
                            D2 = Y1
                            Y1 = Y2
                            Y2 = D2
                        End If
                        e.Graphics.DrawRectangle(LineaElastica, X1, Y1, X2 - X1, Y2 - Y1)
                    Else
                        e.Graphics.DrawLine(LineaElastica, X1, Y1, X2, Y2)
                    End If
                End If

        End Select
        ' The snap marker size comes from D1, which is set only by the pick-circle cases above;
        ' otherwise it stays 0 and the marker has no size. Resetting LaPiuvicinaEntita and
        ' OsnapTipo afterwards means the marker is drawn once until a new search sets them again.
        If LaPiuvicinaEntita = 1 And Comando_Disegno > 0 Then
            Dim Parallela As Single
            Parallela = (D1 / 2)
            With Configura
                X1 = (OsnapX - CentroX) * Scala
                Y1 = (OsnapY - CentroY) * Scala * -1
                ContorniProvvisori.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
                ' The green colour and width 2 stay on ContorniProvvisori after this paint, so
                ' they also apply to its next use, the contour lines at the start of the next
                ' paint.
                ContorniProvvisori.Width = 2
                ContorniProvvisori.Color = System.Drawing.Color.FromName("Green")
                Select Case OsnapTipo
                    Case 1 ' cerchio
                        ' The circle marker uses the full D1. The other shapes use half of it.
                        Parallela = (D1)
                        e.Graphics.DrawEllipse(ContorniProvvisori, X1 - Parallela / 2, Y1 - Parallela / 2, Parallela, Parallela)
                    Case 2 'quadrato
                        e.Graphics.DrawRectangle(ContorniProvvisori, X1 - Parallela / 2, Y1 - Parallela / 2, Parallela, Parallela)
                    Case 3 'triangolo
                        e.Graphics.DrawLine(ContorniProvvisori, X1, Y1 - Parallela / 2, X1 - Parallela / 2, Y1 + Parallela / 2)
                        e.Graphics.DrawLine(ContorniProvvisori, X1, Y1 - Parallela / 2, X1 + Parallela / 2, Y1 + Parallela / 2)
                        e.Graphics.DrawLine(ContorniProvvisori, X1 - Parallela / 2, Y1 + Parallela / 2, X1 + Parallela / 2, Y1 + Parallela / 2)
                    Case 4 'X
                        e.Graphics.DrawLine(ContorniProvvisori, X1 + Parallela / 2, Y1 - Parallela / 2, X1 - Parallela / 2, Y1 + Parallela / 2)
                        e.Graphics.DrawLine(ContorniProvvisori, X1 - Parallela / 2, Y1 - Parallela / 2, X1 + Parallela / 2, Y1 + Parallela / 2)
                        e.Graphics.DrawLine(ContorniProvvisori, X1 - Parallela / 2, Y1 + Parallela / 2, X1 + Parallela / 2, Y1 + Parallela / 2)
                        e.Graphics.DrawLine(ContorniProvvisori, X1 - Parallela / 2, Y1 - Parallela / 2, X1 + Parallela / 2, Y1 - Parallela / 2)
                    Case 5 'V
                        e.Graphics.DrawLine(ContorniProvvisori, X1, Y1 - Parallela / 2, X1 - Parallela / 2, Y1 + Parallela / 2)
                        e.Graphics.DrawLine(ContorniProvvisori, X1, Y1 - Parallela / 2, X1 + Parallela / 2, Y1 + Parallela / 2)
                        e.Graphics.DrawLine(ContorniProvvisori, X1 - Parallela / 2, Y1 + Parallela / 2, X1 + Parallela / 2, Y1 + Parallela / 2)
                End Select
            End With
            LaPiuvicinaEntita = -1
            OsnapTipo = 0
        End If

        ' Each preview segment carries its own colour name, width and dash style, which are
        ' applied to the shared pen before drawing.
        If AnteprimaTot > 0 Then

            Dim U As Long
            For U = 0 To AnteprimaTot - 1
                X1 = (Anteprima(U).X1 - CentroX) * Scala
                Y1 = (Anteprima(U).Y1 - CentroY) * Scala * -1
                X2 = (Anteprima(U).X2 - CentroX) * Scala
                Y2 = (Anteprima(U).Y2 - CentroY) * Scala * -1
                ContorniProvvisori.Color = System.Drawing.Color.FromName(Anteprima(U).Colore)
                ContorniProvvisori.Width = Anteprima(U).Spessore
                ContorniProvvisori.DashStyle = Anteprima(U).Tratteggio
                e.Graphics.DrawLine(ContorniProvvisori, X1, Y1, X2, Y2)
            Next
        End If
    End Sub

    Private Sub ChiudiToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles ChiudiToolStripMenuItem.Click
        Me.Close()

    End Sub


    ''' <summary>
    ''' This handler has no Handles clause, so this declaration does not connect it to a click. When
    ''' called it just runs EstrattoPF.
    ''' </summary>
    Private Sub PFToolStripMenuItem_Click_1(sender As Object, e As EventArgs)
        EstrattoPF()
    End Sub
End Class
