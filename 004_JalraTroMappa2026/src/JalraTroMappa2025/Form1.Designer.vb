Namespace JalraTroMappa2025
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim ComponentResourceManager1 As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RisorseWindowsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MSPaintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WordPadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BloccoNoteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.CalcolatriceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CADXXToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DocumentiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CartellaJalraTroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.QualitàToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QualitàOrdineNumericoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.QuoteMedieComuniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.IOPreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NormalizzaPregeoCONFIGToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InternalVersionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DownloadPregeoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScaricaComuntDATToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AggiornamentoComunTDATToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RifereLoginToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeoPortaleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RifareLoginToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScadeIlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VersioneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegistratiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MostraVersioneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.INostriVideoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LeNostraGuideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.IMieiPreferitiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripSplitButton()
        Me.CXFEMPDXFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EstrattiVAXPNGDXFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EstrattiVAXPDFDXFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EstrattiVAXPDFDXFToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.DaEstrattoInModulisticaPDFADXFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DaPropostaInMopdulisticaADXFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.DaEstrattoWEGISEmpADXFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DaEstrattoWEGISZIPADXFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.DaCopiaImmagineEstrattoPDFADXFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.PreferenzeEstratti2DXFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripSplitButton()
        Me.DaElaborazionePregeoADXFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.DaXYZDiPregeoADXFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DaCopiaElaborazionePregeoNaDXFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DaESTRDATCSVADXFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ConfiguraElab2DXFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton13 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton14 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton16 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton29 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton18 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton19 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton20 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton24 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton25 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton26 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton27 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton28 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton17 = New System.Windows.Forms.ToolStripButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolStrip2.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton5, Me.ToolStripSeparator14, Me.ToolStripButton6, Me.ToolStripSeparator1, Me.ToolStripSeparator16, Me.ToolStripButton3, Me.ToolStripSeparator23, Me.ToolStripButton8, Me.ToolStripButton9, Me.ToolStripSeparator15, Me.ToolStripButton7, Me.ToolStripButton1})
        Me.ToolStrip2.Location = New System.Drawing.Point(5, 365)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip2.Size = New System.Drawing.Size(524, 28)
        Me.ToolStrip2.TabIndex = 18
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ToolStripButton5.Image = CType(ComponentResourceManager1.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(23, 25)
        Me.ToolStripButton5.Text = "Nel Web"
        Me.ToolStripButton5.ToolTipText = "JalraTroMappa nel WEB"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(6, 28)
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ToolStripButton6.Image = CType(ComponentResourceManager1.GetObject("ToolStripButton6.Image"), System.Drawing.Image)
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(23, 25)
        Me.ToolStripButton6.ToolTipText = "Fa il Backup di ARCH2.DB e Attiva Pregeo"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Overflow = System.Windows.Forms.ToolStripItemOverflow.Always
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 28)
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(6, 28)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton3.Image = CType(ComponentResourceManager1.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(80, 25)
        Me.ToolStripButton3.Text = "Chiudi"
        Me.ToolStripButton3.ToolTipText = "Chiude JalraTroMappa"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(6, 28)
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton8.Image = CType(ComponentResourceManager1.GetObject("ToolStripButton8.Image"), System.Drawing.Image)
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(23, 25)
        Me.ToolStripButton8.Text = "ToolStripButton8"
        Me.ToolStripButton8.ToolTipText = "Scatta una Foto"
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton9.Image = CType(ComponentResourceManager1.GetObject("ToolStripButton9.Image"), System.Drawing.Image)
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(23, 25)
        Me.ToolStripButton9.Text = "Contributo sviluppo"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(6, 28)
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton7.Image = CType(ComponentResourceManager1.GetObject("ToolStripButton7.Image"), System.Drawing.Image)
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(23, 25)
        Me.ToolStripButton7.Text = "ToolStripButton7"
        Me.ToolStripButton7.ToolTipText = "Gruppo JalraTroMappa su Telegram"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton1.Image = CType(ComponentResourceManager1.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(117, 25)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label6.Font = New System.Drawing.Font("Bauhaus 93", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(5, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(348, 54)
        Me.Label6.TabIndex = 51
        Me.Label6.Text = "JalraTroMappa"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.MenuStrip1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem9, Me.ToolStripMenuItem3, Me.RisorseWindowsToolStripMenuItem, Me.ToolStripMenuItem4, Me.CartellaJalraTroToolStripMenuItem, Me.RifereLoginToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(5, 59)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.ShowItemToolTips = True
        Me.MenuStrip1.Size = New System.Drawing.Size(524, 25)
        Me.MenuStrip1.TabIndex = 61
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem10, Me.ToolStripMenuItem11, Me.ToolStripMenuItem12, Me.ToolStripMenuItem13, Me.ToolStripMenuItem14, Me.ToolStripMenuItem15})
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(92, 21)
        Me.ToolStripMenuItem9.Text = "Geo Risorse"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(263, 22)
        Me.ToolStripMenuItem10.Text = "Configura JalraTroMappa"
        Me.ToolStripMenuItem10.ToolTipText = "Configura JalraTroMappa"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(263, 22)
        Me.ToolStripMenuItem11.Text = "Configura OK_BackGeo"
        Me.ToolStripMenuItem11.ToolTipText = "Configura l'utility OK_BackGeo"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(263, 22)
        Me.ToolStripMenuItem12.Text = "Avviso Nuove TAF/Misurate"
        Me.ToolStripMenuItem12.ToolTipText = "Avviso aggiornamento TAF e Misurate"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(263, 22)
        Me.ToolStripMenuItem13.Text = "Calcoli"
        Me.ToolStripMenuItem13.ToolTipText = "Alcuni calcoli didattici"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(263, 22)
        Me.ToolStripMenuItem14.Text = "Archivio Documenti"
        Me.ToolStripMenuItem14.ToolTipText = "Gestione automatizzata di documenti catastali"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(263, 22)
        Me.ToolStripMenuItem15.Text = "Estratto Auto Allestito da DXF"
        Me.ToolStripMenuItem15.ToolTipText = "Genera un Estratto Autoallestito da DXF"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem16, Me.ToolStripMenuItem17, Me.ToolStripMenuItem18})
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(104, 21)
        Me.ToolStripMenuItem3.Text = "Docfa Risorse"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(276, 22)
        Me.ToolStripMenuItem16.Text = "Scarico Archivi Provinciali"
        Me.ToolStripMenuItem16.ToolTipText = "Scarica e gestisce gli archivi provinciali Docfa"
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(276, 22)
        Me.ToolStripMenuItem17.Text = "C.E.S. Compila Elenco Subalterni"
        Me.ToolStripMenuItem17.ToolTipText = "Compila Elenco Subalterni estratti da varie fonti"
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(276, 22)
        Me.ToolStripMenuItem18.Text = "Calcolo Vani Catastali da DXF"
        Me.ToolStripMenuItem18.ToolTipText = "Calcola consistenza vani catastali da un file DXF"
        '
        'RisorseWindowsToolStripMenuItem
        '
        Me.RisorseWindowsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MSPaintToolStripMenuItem, Me.WordPadToolStripMenuItem, Me.BloccoNoteToolStripMenuItem, Me.ToolStripSeparator7, Me.CalcolatriceToolStripMenuItem, Me.ToolStripSeparator6, Me.ExcelToolStripMenuItem, Me.WordToolStripMenuItem, Me.CADXXToolStripMenuItem, Me.DocumentiToolStripMenuItem, Me.ToolStripMenuItem7})
        Me.RisorseWindowsToolStripMenuItem.Name = "RisorseWindowsToolStripMenuItem"
        Me.RisorseWindowsToolStripMenuItem.Size = New System.Drawing.Size(77, 21)
        Me.RisorseWindowsToolStripMenuItem.Text = "Windows"
        Me.RisorseWindowsToolStripMenuItem.ToolTipText = "Varie Risorse Windows"
        '
        'MSPaintToolStripMenuItem
        '
        Me.MSPaintToolStripMenuItem.Image = CType(ComponentResourceManager1.GetObject("MSPaintToolStripMenuItem.Image"), System.Drawing.Image)
        Me.MSPaintToolStripMenuItem.Name = "MSPaintToolStripMenuItem"
        Me.MSPaintToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.MSPaintToolStripMenuItem.Text = "MSPaint"
        Me.MSPaintToolStripMenuItem.ToolTipText = "Apre MSPaint  su una nuova Immagine"
        '
        'WordPadToolStripMenuItem
        '
        Me.WordPadToolStripMenuItem.Image = CType(ComponentResourceManager1.GetObject("WordPadToolStripMenuItem.Image"), System.Drawing.Image)
        Me.WordPadToolStripMenuItem.Name = "WordPadToolStripMenuItem"
        Me.WordPadToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.WordPadToolStripMenuItem.Text = "WRITE"
        Me.WordPadToolStripMenuItem.ToolTipText = "Apre l'Editor di Testo WRITE su un foglio vuoto"
        '
        'BloccoNoteToolStripMenuItem
        '
        Me.BloccoNoteToolStripMenuItem.Image = CType(ComponentResourceManager1.GetObject("BloccoNoteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BloccoNoteToolStripMenuItem.Name = "BloccoNoteToolStripMenuItem"
        Me.BloccoNoteToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.BloccoNoteToolStripMenuItem.Text = "Blocco Note"
        Me.BloccoNoteToolStripMenuItem.ToolTipText = "Apre Notepad su un foglio vuoto"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(302, 6)
        '
        'CalcolatriceToolStripMenuItem
        '
        Me.CalcolatriceToolStripMenuItem.Image = CType(ComponentResourceManager1.GetObject("CalcolatriceToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CalcolatriceToolStripMenuItem.Name = "CalcolatriceToolStripMenuItem"
        Me.CalcolatriceToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.CalcolatriceToolStripMenuItem.Text = "Calcolatrice"
        Me.CalcolatriceToolStripMenuItem.ToolTipText = "Apre la Calcolatrice di Windows"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(302, 6)
        '
        'ExcelToolStripMenuItem
        '
        Me.ExcelToolStripMenuItem.Image = CType(ComponentResourceManager1.GetObject("ExcelToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExcelToolStripMenuItem.Name = "ExcelToolStripMenuItem"
        Me.ExcelToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.ExcelToolStripMenuItem.Text = "Excel"
        Me.ExcelToolStripMenuItem.ToolTipText = "Attiva Excel se presente nel PC"
        '
        'WordToolStripMenuItem
        '
        Me.WordToolStripMenuItem.Image = CType(ComponentResourceManager1.GetObject("WordToolStripMenuItem.Image"), System.Drawing.Image)
        Me.WordToolStripMenuItem.Name = "WordToolStripMenuItem"
        Me.WordToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.WordToolStripMenuItem.Text = "Word"
        Me.WordToolStripMenuItem.ToolTipText = "Apre Word se presente nel PC"
        '
        'CADXXToolStripMenuItem
        '
        Me.CADXXToolStripMenuItem.Image = CType(ComponentResourceManager1.GetObject("CADXXToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CADXXToolStripMenuItem.Name = "CADXXToolStripMenuItem"
        Me.CADXXToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.CADXXToolStripMenuItem.Text = "CADXX - Configurazione Topografica"
        Me.CADXXToolStripMenuItem.ToolTipText = "Apre un disegno Vuoto in Metri, Gradi Centesimali in senso Orario orientato a Nord" &
    "."
        '
        'DocumentiToolStripMenuItem
        '
        Me.DocumentiToolStripMenuItem.Image = CType(ComponentResourceManager1.GetObject("DocumentiToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DocumentiToolStripMenuItem.Name = "DocumentiToolStripMenuItem"
        Me.DocumentiToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.DocumentiToolStripMenuItem.Text = "Cartella Documenti Win"
        Me.DocumentiToolStripMenuItem.ToolTipText = "Apre la cartella Documenti di Windows"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Image = CType(ComponentResourceManager1.GetObject("ToolStripMenuItem7.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(305, 22)
        Me.ToolStripMenuItem7.Text = "Cartella Download Win"
        Me.ToolStripMenuItem7.ToolTipText = "Apre la Cartella DownLoad del PC"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(100, 21)
        Me.ToolStripMenuItem4.Text = "RenlaTia"
        Me.ToolStripMenuItem4.ToolTipText = "Il Nostro CAD Topografico"
        '
        'CartellaJalraTroToolStripMenuItem
        '
        Me.CartellaJalraTroToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.ToolStripMenuItem5, Me.ToolStripSeparator2, Me.QualitàToolStripMenuItem, Me.QualitàOrdineNumericoToolStripMenuItem, Me.ToolStripMenuItem6, Me.ToolStripMenuItem8, Me.QuoteMedieComuniToolStripMenuItem, Me.ToolStripSeparator13, Me.IOPreToolStripMenuItem, Me.NormalizzaPregeoCONFIGToolStripMenuItem, Me.InternalVersionToolStripMenuItem, Me.DownloadPregeoToolStripMenuItem, Me.ScaricaComuntDATToolStripMenuItem, Me.AggiornamentoComunTDATToolStripMenuItem})
        Me.CartellaJalraTroToolStripMenuItem.Name = "CartellaJalraTroToolStripMenuItem"
        Me.CartellaJalraTroToolStripMenuItem.Size = New System.Drawing.Size(63, 21)
        Me.CartellaJalraTroToolStripMenuItem.Text = "Pregeo"
        Me.CartellaJalraTroToolStripMenuItem.ToolTipText = "Cartelle Pregeo - Varie"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Image = CType(ComponentResourceManager1.GetObject("ToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(282, 22)
        Me.ToolStripMenuItem2.Text = "Configura Tecnico in Pregeo"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(282, 22)
        Me.ToolStripMenuItem5.Text = "Archivia A.S.E.D.M."
        Me.ToolStripMenuItem5.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(279, 6)
        '
        'QualitàToolStripMenuItem
        '
        Me.QualitàToolStripMenuItem.Name = "QualitàToolStripMenuItem"
        Me.QualitàToolStripMenuItem.Size = New System.Drawing.Size(282, 22)
        Me.QualitàToolStripMenuItem.Text = "Qualità ordine Alfabetico"
        Me.QualitàToolStripMenuItem.ToolTipText = "Qualità Catastali in Ordine Alfabetico"
        '
        'QualitàOrdineNumericoToolStripMenuItem
        '
        Me.QualitàOrdineNumericoToolStripMenuItem.Name = "QualitàOrdineNumericoToolStripMenuItem"
        Me.QualitàOrdineNumericoToolStripMenuItem.Size = New System.Drawing.Size(282, 22)
        Me.QualitàOrdineNumericoToolStripMenuItem.Text = "Qualità ordine Numerico"
        Me.QualitàOrdineNumericoToolStripMenuItem.ToolTipText = "Qualità Catastali in Ordine di Codice Numerico"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(282, 22)
        Me.ToolStripMenuItem6.Text = "Comuni Pregeo"
        Me.ToolStripMenuItem6.ToolTipText = "Mostra l'Elenco dei Comuni presenti in Pregeo"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(282, 22)
        Me.ToolStripMenuItem8.Text = "Quota Media Estesa"
        Me.ToolStripMenuItem8.ToolTipText = "Mostra le quote medie dei comuni Italiani in formato esteso."
        '
        'QuoteMedieComuniToolStripMenuItem
        '
        Me.QuoteMedieComuniToolStripMenuItem.Name = "QuoteMedieComuniToolStripMenuItem"
        Me.QuoteMedieComuniToolStripMenuItem.Size = New System.Drawing.Size(282, 22)
        Me.QuoteMedieComuniToolStripMenuItem.Text = "Quote Medie Comuni"
        Me.QuoteMedieComuniToolStripMenuItem.ToolTipText = "Quote Medie dei Palazzi Comunali dei Comuni Italiani"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(279, 6)
        '
        'IOPreToolStripMenuItem
        '
        Me.IOPreToolStripMenuItem.Image = CType(ComponentResourceManager1.GetObject("IOPreToolStripMenuItem.Image"), System.Drawing.Image)
        Me.IOPreToolStripMenuItem.Name = "IOPreToolStripMenuItem"
        Me.IOPreToolStripMenuItem.Size = New System.Drawing.Size(282, 22)
        Me.IOPreToolStripMenuItem.Text = "IOPre - Archivio Pregeo Arch2.DB"
        Me.IOPreToolStripMenuItem.ToolTipText = "Accesso diretto all'Archivio di Pregeo"
        '
        'NormalizzaPregeoCONFIGToolStripMenuItem
        '
        Me.NormalizzaPregeoCONFIGToolStripMenuItem.Name = "NormalizzaPregeoCONFIGToolStripMenuItem"
        Me.NormalizzaPregeoCONFIGToolStripMenuItem.Size = New System.Drawing.Size(282, 22)
        Me.NormalizzaPregeoCONFIGToolStripMenuItem.Text = "Normalizza Pregeo.CONFIG"
        '
        'InternalVersionToolStripMenuItem
        '
        Me.InternalVersionToolStripMenuItem.Name = "InternalVersionToolStripMenuItem"
        Me.InternalVersionToolStripMenuItem.Size = New System.Drawing.Size(282, 22)
        Me.InternalVersionToolStripMenuItem.Text = "Internal Version"
        '
        'DownloadPregeoToolStripMenuItem
        '
        Me.DownloadPregeoToolStripMenuItem.Name = "DownloadPregeoToolStripMenuItem"
        Me.DownloadPregeoToolStripMenuItem.Size = New System.Drawing.Size(282, 22)
        Me.DownloadPregeoToolStripMenuItem.Text = "Versoni precedenti di Pregeo"
        '
        'ScaricaComuntDATToolStripMenuItem
        '
        Me.ScaricaComuntDATToolStripMenuItem.Name = "ScaricaComuntDATToolStripMenuItem"
        Me.ScaricaComuntDATToolStripMenuItem.Size = New System.Drawing.Size(282, 22)
        Me.ScaricaComuntDATToolStripMenuItem.Text = "Scarica Comunt.DAT"
        '
        'AggiornamentoComunTDATToolStripMenuItem
        '
        Me.AggiornamentoComunTDATToolStripMenuItem.Name = "AggiornamentoComunTDATToolStripMenuItem"
        Me.AggiornamentoComunTDATToolStripMenuItem.Size = New System.Drawing.Size(282, 22)
        Me.AggiornamentoComunTDATToolStripMenuItem.Text = "Aggiornamento ComunT.DAT"
        Me.AggiornamentoComunTDATToolStripMenuItem.ToolTipText = "Verifica ultimo aggiornamento Comunt.DAT di Pregeo"
        '
        'RifereLoginToolStripMenuItem
        '
        Me.RifereLoginToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GeoPortaleToolStripMenuItem, Me.RifareLoginToolStripMenuItem, Me.ScadeIlToolStripMenuItem, Me.VersioneToolStripMenuItem, Me.RegistratiToolStripMenuItem, Me.MostraVersioneToolStripMenuItem, Me.INostriVideoToolStripMenuItem, Me.LeNostraGuideToolStripMenuItem, Me.ToolStripMenuItem1, Me.IMieiPreferitiToolStripMenuItem})
        Me.RifereLoginToolStripMenuItem.Name = "RifereLoginToolStripMenuItem"
        Me.RifereLoginToolStripMenuItem.Size = New System.Drawing.Size(45, 21)
        Me.RifereLoginToolStripMenuItem.Text = "Info"
        Me.RifereLoginToolStripMenuItem.ToolTipText = "Varie Generali"
        '
        'GeoPortaleToolStripMenuItem
        '
        Me.GeoPortaleToolStripMenuItem.Name = "GeoPortaleToolStripMenuItem"
        Me.GeoPortaleToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.GeoPortaleToolStripMenuItem.Text = "GeoPortale Cartografico"
        '
        'RifareLoginToolStripMenuItem
        '
        Me.RifareLoginToolStripMenuItem.Image = CType(ComponentResourceManager1.GetObject("RifareLoginToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RifareLoginToolStripMenuItem.Name = "RifareLoginToolStripMenuItem"
        Me.RifareLoginToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.RifareLoginToolStripMenuItem.Text = "Rifare Login"
        '
        'ScadeIlToolStripMenuItem
        '
        Me.ScadeIlToolStripMenuItem.Name = "ScadeIlToolStripMenuItem"
        Me.ScadeIlToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.ScadeIlToolStripMenuItem.Text = "Scade tra :"
        '
        'VersioneToolStripMenuItem
        '
        Me.VersioneToolStripMenuItem.Name = "VersioneToolStripMenuItem"
        Me.VersioneToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.VersioneToolStripMenuItem.Text = "Aggiornamenti?"
        '
        'RegistratiToolStripMenuItem
        '
        Me.RegistratiToolStripMenuItem.Name = "RegistratiToolStripMenuItem"
        Me.RegistratiToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.RegistratiToolStripMenuItem.Text = "Registrati"
        '
        'MostraVersioneToolStripMenuItem
        '
        Me.MostraVersioneToolStripMenuItem.Name = "MostraVersioneToolStripMenuItem"
        Me.MostraVersioneToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.MostraVersioneToolStripMenuItem.Text = "Mostra Versione"
        '
        'INostriVideoToolStripMenuItem
        '
        Me.INostriVideoToolStripMenuItem.Name = "INostriVideoToolStripMenuItem"
        Me.INostriVideoToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.INostriVideoToolStripMenuItem.Text = "I nostri video"
        '
        'LeNostraGuideToolStripMenuItem
        '
        Me.LeNostraGuideToolStripMenuItem.Name = "LeNostraGuideToolStripMenuItem"
        Me.LeNostraGuideToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.LeNostraGuideToolStripMenuItem.Text = "Le nostre guide"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(224, 22)
        Me.ToolStripMenuItem1.Text = "Domande frequenti"
        '
        'IMieiPreferitiToolStripMenuItem
        '
        Me.IMieiPreferitiToolStripMenuItem.Name = "IMieiPreferitiToolStripMenuItem"
        Me.IMieiPreferitiToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.IMieiPreferitiToolStripMenuItem.Text = "I miei Preferiti"
        '
        'PictureBox2
        '
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox2.Image = CType(ComponentResourceManager1.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(383, 17)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(36, 36)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 109
        Me.PictureBox2.TabStop = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AllowDrop = True
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Left
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton2, Me.ToolStripDropDownButton1, Me.ToolStripButton10, Me.ToolStripButton11, Me.ToolStripButton12, Me.ToolStripButton13, Me.ToolStripButton14, Me.ToolStripButton16, Me.ToolStripButton29})
        Me.ToolStrip1.Location = New System.Drawing.Point(5, 84)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(271, 281)
        Me.ToolStrip1.TabIndex = 116
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton2.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripButton2.Image = CType(ComponentResourceManager1.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(268, 25)
        Me.ToolStripButton2.Text = "Da CXF a DXF - Wegis AutoAllestito"
        Me.ToolStripButton2.ToolTipText = "Da foglio di mappa CXF a DXF + Estratto Wegis Autoallestito in Automatico"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CXFEMPDXFToolStripMenuItem, Me.EstrattiVAXPNGDXFToolStripMenuItem, Me.EstrattiVAXPDFDXFToolStripMenuItem, Me.EstrattiVAXPDFDXFToolStripMenuItem1, Me.ToolStripSeparator3, Me.DaEstrattoInModulisticaPDFADXFToolStripMenuItem, Me.DaPropostaInMopdulisticaADXFToolStripMenuItem, Me.ToolStripSeparator4, Me.DaEstrattoWEGISEmpADXFToolStripMenuItem, Me.DaEstrattoWEGISZIPADXFToolStripMenuItem, Me.ToolStripSeparator5, Me.DaCopiaImmagineEstrattoPDFADXFToolStripMenuItem, Me.ToolStripMenuItem20, Me.ToolStripSeparator8, Me.PreferenzeEstratti2DXFToolStripMenuItem})
        Me.ToolStripDropDownButton1.Image = CType(ComponentResourceManager1.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(268, 25)
        Me.ToolStripDropDownButton1.Text = "Estratti2DXF"
        '
        'CXFEMPDXFToolStripMenuItem
        '
        Me.CXFEMPDXFToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.CXFEMPDXFToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.CXFEMPDXFToolStripMenuItem.Name = "CXFEMPDXFToolStripMenuItem"
        Me.CXFEMPDXFToolStripMenuItem.Size = New System.Drawing.Size(361, 26)
        Me.CXFEMPDXFToolStripMenuItem.Text = "da CXF a EMP a DXF"
        Me.CXFEMPDXFToolStripMenuItem.ToolTipText = "esporta una Mappa CXF in DXF o EMP"
        '
        'EstrattiVAXPNGDXFToolStripMenuItem
        '
        Me.EstrattiVAXPNGDXFToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.EstrattiVAXPNGDXFToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.EstrattiVAXPNGDXFToolStripMenuItem.Name = "EstrattiVAXPNGDXFToolStripMenuItem"
        Me.EstrattiVAXPNGDXFToolStripMenuItem.Size = New System.Drawing.Size(361, 26)
        Me.EstrattiVAXPNGDXFToolStripMenuItem.Text = "da Estratti VAX (PNG) a DXF"
        Me.EstrattiVAXPNGDXFToolStripMenuItem.ToolTipText = "Geireferenzia una Mappa PNG e la esporta in DXF"
        '
        'EstrattiVAXPDFDXFToolStripMenuItem
        '
        Me.EstrattiVAXPDFDXFToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.EstrattiVAXPDFDXFToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.EstrattiVAXPDFDXFToolStripMenuItem.Name = "EstrattiVAXPDFDXFToolStripMenuItem"
        Me.EstrattiVAXPDFDXFToolStripMenuItem.Size = New System.Drawing.Size(361, 26)
        Me.EstrattiVAXPDFDXFToolStripMenuItem.Text = "da Estratto VAX (PDF) a DXF"
        Me.EstrattiVAXPDFDXFToolStripMenuItem.ToolTipText = "Estrae, georeferenzia ed esporta in DXF una Mappa PNG"
        '
        'EstrattiVAXPDFDXFToolStripMenuItem1
        '
        Me.EstrattiVAXPDFDXFToolStripMenuItem1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.EstrattiVAXPDFDXFToolStripMenuItem1.BackColor = System.Drawing.SystemColors.Control
        Me.EstrattiVAXPDFDXFToolStripMenuItem1.Name = "EstrattiVAXPDFDXFToolStripMenuItem1"
        Me.EstrattiVAXPDFDXFToolStripMenuItem1.Size = New System.Drawing.Size(361, 26)
        Me.EstrattiVAXPDFDXFToolStripMenuItem1.Text = "da Estratti VAX (PDF) a DXF"
        Me.EstrattiVAXPDFDXFToolStripMenuItem1.ToolTipText = "Estrae, georeferenzia da una Mappa PDF più Mappe PNG"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(358, 6)
        '
        'DaEstrattoInModulisticaPDFADXFToolStripMenuItem
        '
        Me.DaEstrattoInModulisticaPDFADXFToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.DaEstrattoInModulisticaPDFADXFToolStripMenuItem.Name = "DaEstrattoInModulisticaPDFADXFToolStripMenuItem"
        Me.DaEstrattoInModulisticaPDFADXFToolStripMenuItem.Size = New System.Drawing.Size(361, 26)
        Me.DaEstrattoInModulisticaPDFADXFToolStripMenuItem.Text = "da Estratto in Modulistica a DXF"
        Me.DaEstrattoInModulisticaPDFADXFToolStripMenuItem.ToolTipText = "Ottiene da una Modulistica un Estratto e lo esporta in DXF"
        '
        'DaPropostaInMopdulisticaADXFToolStripMenuItem
        '
        Me.DaPropostaInMopdulisticaADXFToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.DaPropostaInMopdulisticaADXFToolStripMenuItem.Name = "DaPropostaInMopdulisticaADXFToolStripMenuItem"
        Me.DaPropostaInMopdulisticaADXFToolStripMenuItem.Size = New System.Drawing.Size(361, 26)
        Me.DaPropostaInMopdulisticaADXFToolStripMenuItem.Text = "da Proposta in Mopdulistica a DXF"
        Me.DaPropostaInMopdulisticaADXFToolStripMenuItem.ToolTipText = "Ottiene da una Modulistica una Proposta di Aggiornamento e la esporta in DXF"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(358, 6)
        '
        'DaEstrattoWEGISEmpADXFToolStripMenuItem
        '
        Me.DaEstrattoWEGISEmpADXFToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.DaEstrattoWEGISEmpADXFToolStripMenuItem.Name = "DaEstrattoWEGISEmpADXFToolStripMenuItem"
        Me.DaEstrattoWEGISEmpADXFToolStripMenuItem.Size = New System.Drawing.Size(361, 26)
        Me.DaEstrattoWEGISEmpADXFToolStripMenuItem.Text = "da Estratto WEGIS EMP a DXF"
        Me.DaEstrattoWEGISEmpADXFToolStripMenuItem.ToolTipText = "Esporta un Estratto Wegis in DXF"
        '
        'DaEstrattoWEGISZIPADXFToolStripMenuItem
        '
        Me.DaEstrattoWEGISZIPADXFToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.DaEstrattoWEGISZIPADXFToolStripMenuItem.Name = "DaEstrattoWEGISZIPADXFToolStripMenuItem"
        Me.DaEstrattoWEGISZIPADXFToolStripMenuItem.Size = New System.Drawing.Size(361, 26)
        Me.DaEstrattoWEGISZIPADXFToolStripMenuItem.Text = "da Estratto WEGIS ZIP a DXF"
        Me.DaEstrattoWEGISZIPADXFToolStripMenuItem.ToolTipText = "Esporta un Estratto Wegis Zippato in DXF"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(358, 6)
        '
        'DaCopiaImmagineEstrattoPDFADXFToolStripMenuItem
        '
        Me.DaCopiaImmagineEstrattoPDFADXFToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.DaCopiaImmagineEstrattoPDFADXFToolStripMenuItem.Name = "DaCopiaImmagineEstrattoPDFADXFToolStripMenuItem"
        Me.DaCopiaImmagineEstrattoPDFADXFToolStripMenuItem.Size = New System.Drawing.Size(361, 26)
        Me.DaCopiaImmagineEstrattoPDFADXFToolStripMenuItem.Text = "da Copia Immagine Estratto PDF a DXF"
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        Me.ToolStripMenuItem20.Size = New System.Drawing.Size(361, 26)
        Me.ToolStripMenuItem20.Text = "Estrai Fogli Catastali da p7m (CXF, DXF)"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(358, 6)
        '
        'PreferenzeEstratti2DXFToolStripMenuItem
        '
        Me.PreferenzeEstratti2DXFToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.PreferenzeEstratti2DXFToolStripMenuItem.Name = "PreferenzeEstratti2DXFToolStripMenuItem"
        Me.PreferenzeEstratti2DXFToolStripMenuItem.Size = New System.Drawing.Size(361, 26)
        Me.PreferenzeEstratti2DXFToolStripMenuItem.Text = "Configura"
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripButton10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton10.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DaElaborazionePregeoADXFToolStripMenuItem, Me.ToolStripSeparator10, Me.DaXYZDiPregeoADXFToolStripMenuItem, Me.DaCopiaElaborazionePregeoNaDXFToolStripMenuItem, Me.DaESTRDATCSVADXFToolStripMenuItem, Me.ToolStripMenuItem19, Me.ToolStripSeparator9, Me.ConfiguraElab2DXFToolStripMenuItem})
        Me.ToolStripButton10.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripButton10.Image = CType(ComponentResourceManager1.GetObject("ToolStripButton10.Image"), System.Drawing.Image)
        Me.ToolStripButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Size = New System.Drawing.Size(268, 25)
        Me.ToolStripButton10.Text = "Elab2DXF"
        Me.ToolStripButton10.ToolTipText = "Esporta elaborazioni varie in DXF"
        '
        'DaElaborazionePregeoADXFToolStripMenuItem
        '
        Me.DaElaborazionePregeoADXFToolStripMenuItem.Name = "DaElaborazionePregeoADXFToolStripMenuItem"
        Me.DaElaborazionePregeoADXFToolStripMenuItem.Size = New System.Drawing.Size(361, 26)
        Me.DaElaborazionePregeoADXFToolStripMenuItem.Text = "da Elaborazione in Pregeo a DXF"
        Me.DaElaborazionePregeoADXFToolStripMenuItem.ToolTipText = "Esporta in DXF un Libretto elaborato in Pregeo"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(358, 6)
        '
        'DaXYZDiPregeoADXFToolStripMenuItem
        '
        Me.DaXYZDiPregeoADXFToolStripMenuItem.Name = "DaXYZDiPregeoADXFToolStripMenuItem"
        Me.DaXYZDiPregeoADXFToolStripMenuItem.Size = New System.Drawing.Size(361, 26)
        Me.DaXYZDiPregeoADXFToolStripMenuItem.Text = "da XYZ + DAT di Pregeo a DXF"
        Me.DaXYZDiPregeoADXFToolStripMenuItem.ToolTipText = "Esporta in DXF un file XYZ di coordinate esportato con Pregeo"
        '
        'DaCopiaElaborazionePregeoNaDXFToolStripMenuItem
        '
        Me.DaCopiaElaborazionePregeoNaDXFToolStripMenuItem.Name = "DaCopiaElaborazionePregeoNaDXFToolStripMenuItem"
        Me.DaCopiaElaborazionePregeoNaDXFToolStripMenuItem.Size = New System.Drawing.Size(361, 26)
        Me.DaCopiaElaborazionePregeoNaDXFToolStripMenuItem.Text = "da Copia Elaborazione Libretto a DXF"
        Me.DaCopiaElaborazionePregeoNaDXFToolStripMenuItem.ToolTipText = "Esporta in DXF una Copia di Stampa del libretto elaborato "
        '
        'DaESTRDATCSVADXFToolStripMenuItem
        '
        Me.DaESTRDATCSVADXFToolStripMenuItem.Name = "DaESTRDATCSVADXFToolStripMenuItem"
        Me.DaESTRDATCSVADXFToolStripMenuItem.Size = New System.Drawing.Size(361, 26)
        Me.DaESTRDATCSVADXFToolStripMenuItem.Text = "da ESTRDATI.CSV a DXF"
        Me.DaESTRDATCSVADXFToolStripMenuItem.ToolTipText = "Esporta in DXF un file CSV esportato con il comando ESTRDATI di Autocad(R)"
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Size = New System.Drawing.Size(361, 26)
        Me.ToolStripMenuItem19.Text = "(All to DXF) da elaborazioni varie a DXF"
        Me.ToolStripMenuItem19.ToolTipText = "Esporta in DXF elaborazioni di vario tipo con gestione delle Tabelle"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(358, 6)
        '
        'ConfiguraElab2DXFToolStripMenuItem
        '
        Me.ConfiguraElab2DXFToolStripMenuItem.Name = "ConfiguraElab2DXFToolStripMenuItem"
        Me.ConfiguraElab2DXFToolStripMenuItem.Size = New System.Drawing.Size(361, 26)
        Me.ConfiguraElab2DXFToolStripMenuItem.Text = "Configura Elab2DXF"
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripButton11.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton11.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripButton11.Image = CType(ComponentResourceManager1.GetObject("ToolStripButton11.Image"), System.Drawing.Image)
        Me.ToolStripButton11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.Size = New System.Drawing.Size(268, 25)
        Me.ToolStripButton11.Text = "A.S.E.D.M."
        Me.ToolStripButton11.ToolTipText = "Gestione di ASEDM (Archivio Storico Estratti di Mappa)"
        '
        'ToolStripButton12
        '
        Me.ToolStripButton12.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripButton12.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton12.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripButton12.Image = CType(ComponentResourceManager1.GetObject("ToolStripButton12.Image"), System.Drawing.Image)
        Me.ToolStripButton12.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.Size = New System.Drawing.Size(268, 25)
        Me.ToolStripButton12.Text = "Gestione Estratti di Mappa"
        '
        'ToolStripButton13
        '
        Me.ToolStripButton13.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripButton13.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton13.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripButton13.Image = CType(ComponentResourceManager1.GetObject("ToolStripButton13.Image"), System.Drawing.Image)
        Me.ToolStripButton13.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton13.Name = "ToolStripButton13"
        Me.ToolStripButton13.Size = New System.Drawing.Size(268, 25)
        Me.ToolStripButton13.Text = "Pregeo Backup"
        Me.ToolStripButton13.ToolTipText = "Effettua il Backup di Pregeo"
        '
        'ToolStripButton14
        '
        Me.ToolStripButton14.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripButton14.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton14.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripButton14.Image = CType(ComponentResourceManager1.GetObject("ToolStripButton14.Image"), System.Drawing.Image)
        Me.ToolStripButton14.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton14.Name = "ToolStripButton14"
        Me.ToolStripButton14.Size = New System.Drawing.Size(268, 25)
        Me.ToolStripButton14.Text = "Libretti delle Misure"
        Me.ToolStripButton14.ToolTipText = "Gestione Libretti delle Misure"
        '
        'ToolStripButton16
        '
        Me.ToolStripButton16.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripButton16.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton16.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripButton16.Image = CType(ComponentResourceManager1.GetObject("ToolStripButton16.Image"), System.Drawing.Image)
        Me.ToolStripButton16.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton16.Name = "ToolStripButton16"
        Me.ToolStripButton16.Size = New System.Drawing.Size(268, 25)
        Me.ToolStripButton16.Text = "Trova Misurate"
        Me.ToolStripButton16.ToolTipText = "Cerca all'interno dell'Archivio delle Mutue distanze Misurate"
        '
        'ToolStripButton29
        '
        Me.ToolStripButton29.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripButton29.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton29.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStripButton29.Image = CType(ComponentResourceManager1.GetObject("ToolStripButton29.Image"), System.Drawing.Image)
        Me.ToolStripButton29.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton29.Name = "ToolStripButton29"
        Me.ToolStripButton29.Size = New System.Drawing.Size(268, 25)
        Me.ToolStripButton29.Text = "Scarico TAF + Misurate"
        Me.ToolStripButton29.ToolTipText = "Scarico TAF + Misurate in un solo passaggio"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.AllowDrop = True
        Me.ToolStrip3.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip3.Dock = System.Windows.Forms.DockStyle.Right
        Me.ToolStrip3.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton18, Me.ToolStripButton19, Me.ToolStripButton20, Me.ToolStripButton24, Me.ToolStripButton25, Me.ToolStripButton26, Me.ToolStripButton27, Me.ToolStripButton28, Me.ToolStripButton17})
        Me.ToolStrip3.Location = New System.Drawing.Point(280, 84)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(249, 281)
        Me.ToolStrip3.TabIndex = 117
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'ToolStripButton18
        '
        Me.ToolStripButton18.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripButton18.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton18.Image = CType(ComponentResourceManager1.GetObject("ToolStripButton18.Image"), System.Drawing.Image)
        Me.ToolStripButton18.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton18.Name = "ToolStripButton18"
        Me.ToolStripButton18.Size = New System.Drawing.Size(246, 25)
        Me.ToolStripButton18.Text = "Planimetrie2DXF"
        Me.ToolStripButton18.ToolTipText = "Esporta in DXF Planimetrie catastali"
        '
        'ToolStripButton19
        '
        Me.ToolStripButton19.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripButton19.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton19.Image = CType(ComponentResourceManager1.GetObject("ToolStripButton19.Image"), System.Drawing.Image)
        Me.ToolStripButton19.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton19.Name = "ToolStripButton19"
        Me.ToolStripButton19.Size = New System.Drawing.Size(246, 25)
        Me.ToolStripButton19.Text = "OmniaDocfa"
        Me.ToolStripButton19.ToolTipText = "Mostra le Planimetrie archiviate in Docfa e le esporta in DXF"
        '
        'ToolStripButton20
        '
        Me.ToolStripButton20.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripButton20.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton20.Image = CType(ComponentResourceManager1.GetObject("ToolStripButton20.Image"), System.Drawing.Image)
        Me.ToolStripButton20.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton20.Name = "ToolStripButton20"
        Me.ToolStripButton20.Size = New System.Drawing.Size(246, 25)
        Me.ToolStripButton20.Text = "Docfa Backup"
        Me.ToolStripButton20.ToolTipText = "Effettua il Backup di Docfa"
        '
        'ToolStripButton24
        '
        Me.ToolStripButton24.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripButton24.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton24.Image = CType(ComponentResourceManager1.GetObject("ToolStripButton24.Image"), System.Drawing.Image)
        Me.ToolStripButton24.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton24.Name = "ToolStripButton24"
        Me.ToolStripButton24.Size = New System.Drawing.Size(246, 25)
        Me.ToolStripButton24.Text = "GeoVisualizza"
        Me.ToolStripButton24.ToolTipText = "Visualizza Grafica Estratti, Planimetrie, Modulistica.PDF e altro"
        '
        'ToolStripButton25
        '
        Me.ToolStripButton25.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripButton25.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton25.Image = CType(ComponentResourceManager1.GetObject("ToolStripButton25.Image"), System.Drawing.Image)
        Me.ToolStripButton25.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton25.Name = "ToolStripButton25"
        Me.ToolStripButton25.Size = New System.Drawing.Size(246, 25)
        Me.ToolStripButton25.Text = "Gestione Immagini"
        Me.ToolStripButton25.ToolTipText = "Salva su disco una immagine copiata nella meoria di Windows"
        '
        'ToolStripButton26
        '
        Me.ToolStripButton26.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripButton26.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton26.Image = CType(ComponentResourceManager1.GetObject("ToolStripButton26.Image"), System.Drawing.Image)
        Me.ToolStripButton26.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton26.Name = "ToolStripButton26"
        Me.ToolStripButton26.Size = New System.Drawing.Size(246, 25)
        Me.ToolStripButton26.Text = "AutoTipologie"
        Me.ToolStripButton26.ToolTipText = "Gestione Automatizzate di tutte le Tipologie senza PF"
        '
        'ToolStripButton27
        '
        Me.ToolStripButton27.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripButton27.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton27.Image = CType(ComponentResourceManager1.GetObject("ToolStripButton27.Image"), System.Drawing.Image)
        Me.ToolStripButton27.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton27.Name = "ToolStripButton27"
        Me.ToolStripButton27.Size = New System.Drawing.Size(246, 25)
        Me.ToolStripButton27.Text = "OmniaGeo"
        Me.ToolStripButton27.ToolTipText = "Tutto su Pregeo"
        '
        'ToolStripButton28
        '
        Me.ToolStripButton28.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripButton28.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton28.Image = CType(ComponentResourceManager1.GetObject("ToolStripButton28.Image"), System.Drawing.Image)
        Me.ToolStripButton28.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton28.Name = "ToolStripButton28"
        Me.ToolStripButton28.Size = New System.Drawing.Size(246, 25)
        Me.ToolStripButton28.Text = "Estratto + TAF + Misurate > DXF"
        Me.ToolStripButton28.ToolTipText = "Esporta Estratto + TAF + Misurate > DXF"
        '
        'ToolStripButton17
        '
        Me.ToolStripButton17.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripButton17.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton17.Image = CType(ComponentResourceManager1.GetObject("ToolStripButton17.Image"), System.Drawing.Image)
        Me.ToolStripButton17.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton17.Name = "ToolStripButton17"
        Me.ToolStripButton17.Size = New System.Drawing.Size(246, 25)
        Me.ToolStripButton17.Text = "Scarico Monografie"
        Me.ToolStripButton17.ToolTipText = "Scarico e visualizzazione Monografie"
        '
        'PictureBox1
        '
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Image = CType(ComponentResourceManager1.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(435, 17)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(36, 36)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 118
        Me.PictureBox1.TabStop = False
        '
        'Form1
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(534, 398)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ToolStrip3)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Label6)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(ComponentResourceManager1.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gestione Mappe - Pregeo - Docfa - Utility Varie"
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
