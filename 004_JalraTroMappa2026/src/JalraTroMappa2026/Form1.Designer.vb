Namespace JalraTroMappa2026
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue crea i controlli del form 2026 (menu, barra, pulsanti), con
    'testi, suggerimenti e posizione nei menu del form 2025 dove il controllo è lo stesso.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CalcoliToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.P7mTotusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.GestioneRegistratoriDatiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SOKKIASet5XSDR20ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.CartellaJalraTroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.ToolStrip2.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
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
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton6, Me.ToolStripSeparator1, Me.ToolStripSeparator16, Me.ToolStripButton8, Me.ToolStripButton7, Me.ToolStripSeparator3, Me.ToolStripButton2, Me.ToolStripSeparator4, Me.ToolStripButton4})
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip2.Size = New System.Drawing.Size(474, 28)
        Me.ToolStrip2.TabIndex = 26
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripButton6 (le immagini del 2025 non ci sono: le icone diventano testo)
        '
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Text = "Backup + Pregeo"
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
        'ToolStripButton8
        '
        Me.ToolStripButton8.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton8.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Text = "Foto"
        Me.ToolStripButton8.ToolTipText = "Scatta una Foto"
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Text = "Telegram"
        Me.ToolStripButton7.ToolTipText = "Gruppo JalraTroMappa su Telegram"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 28)
        '
        'ToolStripButton2 (avvia DP2000; visibile solo se DP2000.exe c'è, vedi Form1_Load)
        '
        Me.ToolStripButton2.AllowDrop = True
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Text = "DP2000"
        Me.ToolStripButton2.ToolTipText = "Avvia DP2000 per Docfa"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 28)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Text = "Forum"
        Me.ToolStripButton4.ToolTipText = "Forum di topografia"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.MenuStrip1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem9, Me.RisorseWindowsToolStripMenuItem, Me.CartellaJalraTroToolStripMenuItem, Me.RifereLoginToolStripMenuItem})
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.ShowItemToolTips = True
        Me.MenuStrip1.Size = New System.Drawing.Size(474, 25)
        Me.MenuStrip1.TabIndex = 25
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem10, Me.ToolStripMenuItem11, Me.ToolStripMenuItem12, Me.CalcoliToolStripMenuItem, Me.ToolStripSeparator5, Me.P7mTotusToolStripMenuItem, Me.ToolStripSeparator8, Me.GestioneRegistratoriDatiToolStripMenuItem})
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Text = "Geo Risorse"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Text = "Configura JalraTroMappa"
        Me.ToolStripMenuItem10.ToolTipText = "Configura JalraTroMappa"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Text = "Configura OK_BackGeo"
        Me.ToolStripMenuItem11.ToolTipText = "Configura l'utility OK_BackGeo"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Text = "Avviso Nuove TAF/Misurate"
        Me.ToolStripMenuItem12.ToolTipText = "Avviso aggiornamento TAF e Misurate"
        '
        'CalcoliToolStripMenuItem (al posto di Calcoli del 2025)
        '
        Me.CalcoliToolStripMenuItem.Name = "CalcoliToolStripMenuItem"
        Me.CalcoliToolStripMenuItem.Text = "Calcoli"
        Me.CalcoliToolStripMenuItem.ToolTipText = "Alcuni calcoli didattici"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'P7mTotusToolStripMenuItem
        '
        Me.P7mTotusToolStripMenuItem.Name = "P7mTotusToolStripMenuItem"
        Me.P7mTotusToolStripMenuItem.Text = "P7m Totus"
        Me.P7mTotusToolStripMenuItem.ToolTipText = "Importa estratti P7m negli Archivi di JalraTro"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        '
        'GestioneRegistratoriDatiToolStripMenuItem
        '
        Me.GestioneRegistratoriDatiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SOKKIASet5XSDR20ToolStripMenuItem})
        Me.GestioneRegistratoriDatiToolStripMenuItem.Name = "GestioneRegistratoriDatiToolStripMenuItem"
        Me.GestioneRegistratoriDatiToolStripMenuItem.Text = "Gestione Registratori Dati"
        '
        'SOKKIASet5XSDR20ToolStripMenuItem
        '
        Me.SOKKIASet5XSDR20ToolStripMenuItem.Name = "SOKKIASet5XSDR20ToolStripMenuItem"
        Me.SOKKIASet5XSDR20ToolStripMenuItem.Text = "SOKKIA Set5X SDR20"
        '
        'RisorseWindowsToolStripMenuItem
        '
        Me.RisorseWindowsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MSPaintToolStripMenuItem, Me.WordPadToolStripMenuItem, Me.BloccoNoteToolStripMenuItem, Me.ToolStripSeparator7, Me.CalcolatriceToolStripMenuItem, Me.ToolStripSeparator6, Me.ExcelToolStripMenuItem, Me.WordToolStripMenuItem, Me.CADXXToolStripMenuItem, Me.DocumentiToolStripMenuItem, Me.ToolStripMenuItem7})
        Me.RisorseWindowsToolStripMenuItem.Name = "RisorseWindowsToolStripMenuItem"
        Me.RisorseWindowsToolStripMenuItem.Text = "Windows"
        Me.RisorseWindowsToolStripMenuItem.ToolTipText = "Varie Risorse Windows"
        '
        'MSPaintToolStripMenuItem
        '
        Me.MSPaintToolStripMenuItem.Name = "MSPaintToolStripMenuItem"
        Me.MSPaintToolStripMenuItem.Text = "MSPaint"
        Me.MSPaintToolStripMenuItem.ToolTipText = "Apre MSPaint  su una nuova Immagine"
        '
        'WordPadToolStripMenuItem
        '
        Me.WordPadToolStripMenuItem.Name = "WordPadToolStripMenuItem"
        Me.WordPadToolStripMenuItem.Text = "WRITE"
        Me.WordPadToolStripMenuItem.ToolTipText = "Apre l'Editor di Testo WRITE su un foglio vuoto"
        '
        'BloccoNoteToolStripMenuItem
        '
        Me.BloccoNoteToolStripMenuItem.Name = "BloccoNoteToolStripMenuItem"
        Me.BloccoNoteToolStripMenuItem.Text = "Blocco Note"
        Me.BloccoNoteToolStripMenuItem.ToolTipText = "Apre Notepad su un foglio vuoto"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        '
        'CalcolatriceToolStripMenuItem
        '
        Me.CalcolatriceToolStripMenuItem.Name = "CalcolatriceToolStripMenuItem"
        Me.CalcolatriceToolStripMenuItem.Text = "Calcolatrice"
        Me.CalcolatriceToolStripMenuItem.ToolTipText = "Apre la Calcolatrice di Windows"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'ExcelToolStripMenuItem
        '
        Me.ExcelToolStripMenuItem.Name = "ExcelToolStripMenuItem"
        Me.ExcelToolStripMenuItem.Text = "Excel"
        Me.ExcelToolStripMenuItem.ToolTipText = "Attiva Excel se presente nel PC"
        '
        'WordToolStripMenuItem
        '
        Me.WordToolStripMenuItem.Name = "WordToolStripMenuItem"
        Me.WordToolStripMenuItem.Text = "Word"
        Me.WordToolStripMenuItem.ToolTipText = "Apre Word se presente nel PC"
        '
        'CADXXToolStripMenuItem
        '
        Me.CADXXToolStripMenuItem.Name = "CADXXToolStripMenuItem"
        Me.CADXXToolStripMenuItem.Text = "CADXX - Configurazione Topografica"
        Me.CADXXToolStripMenuItem.ToolTipText = "Apre un disegno Vuoto in Metri, Gradi Centesimali in senso Orario orientato a Nord."
        '
        'DocumentiToolStripMenuItem
        '
        Me.DocumentiToolStripMenuItem.Name = "DocumentiToolStripMenuItem"
        Me.DocumentiToolStripMenuItem.Text = "Cartella Documenti Win"
        Me.DocumentiToolStripMenuItem.ToolTipText = "Apre la cartella Documenti di Windows"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Text = "Cartella Download Win"
        Me.ToolStripMenuItem7.ToolTipText = "Apre la Cartella DownLoad del PC"
        '
        'CartellaJalraTroToolStripMenuItem
        '
        Me.CartellaJalraTroToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.ToolStripSeparator2, Me.QualitàToolStripMenuItem, Me.QualitàOrdineNumericoToolStripMenuItem, Me.ToolStripMenuItem6, Me.ToolStripMenuItem8, Me.QuoteMedieComuniToolStripMenuItem, Me.ToolStripSeparator13, Me.IOPreToolStripMenuItem, Me.NormalizzaPregeoCONFIGToolStripMenuItem, Me.InternalVersionToolStripMenuItem, Me.DownloadPregeoToolStripMenuItem, Me.ScaricaComuntDATToolStripMenuItem, Me.AggiornamentoComunTDATToolStripMenuItem})
        Me.CartellaJalraTroToolStripMenuItem.Name = "CartellaJalraTroToolStripMenuItem"
        Me.CartellaJalraTroToolStripMenuItem.Text = "Pregeo"
        Me.CartellaJalraTroToolStripMenuItem.ToolTipText = "Cartelle Pregeo - Varie"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Text = "Configura Tecnico in Pregeo"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'QualitàToolStripMenuItem
        '
        Me.QualitàToolStripMenuItem.Name = "QualitàToolStripMenuItem"
        Me.QualitàToolStripMenuItem.Text = "Qualità ordine Alfabetico"
        Me.QualitàToolStripMenuItem.ToolTipText = "Qualità Catastali in Ordine Alfabetico"
        '
        'QualitàOrdineNumericoToolStripMenuItem
        '
        Me.QualitàOrdineNumericoToolStripMenuItem.Name = "QualitàOrdineNumericoToolStripMenuItem"
        Me.QualitàOrdineNumericoToolStripMenuItem.Text = "Qualità ordine Numerico"
        Me.QualitàOrdineNumericoToolStripMenuItem.ToolTipText = "Qualità Catastali in Ordine di Codice Numerico"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Text = "Comuni Pregeo"
        Me.ToolStripMenuItem6.ToolTipText = "Mostra l'Elenco dei Comuni presenti in Pregeo"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Text = "Quota Media Estesa"
        Me.ToolStripMenuItem8.ToolTipText = "Mostra le quote medie dei comuni Italiani in formato esteso."
        '
        'QuoteMedieComuniToolStripMenuItem
        '
        Me.QuoteMedieComuniToolStripMenuItem.Name = "QuoteMedieComuniToolStripMenuItem"
        Me.QuoteMedieComuniToolStripMenuItem.Text = "Quote Medie Comuni"
        Me.QuoteMedieComuniToolStripMenuItem.ToolTipText = "Quote Medie dei Palazzi Comunali dei Comuni Italiani"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        '
        'IOPreToolStripMenuItem
        '
        Me.IOPreToolStripMenuItem.Name = "IOPreToolStripMenuItem"
        Me.IOPreToolStripMenuItem.Text = "IOPre - Archivio Pregeo Arch2.DB"
        Me.IOPreToolStripMenuItem.ToolTipText = "Accesso diretto all'Archivio di Pregeo"
        '
        'NormalizzaPregeoCONFIGToolStripMenuItem
        '
        Me.NormalizzaPregeoCONFIGToolStripMenuItem.Name = "NormalizzaPregeoCONFIGToolStripMenuItem"
        Me.NormalizzaPregeoCONFIGToolStripMenuItem.Text = "Normalizza Pregeo.CONFIG"
        '
        'InternalVersionToolStripMenuItem
        '
        Me.InternalVersionToolStripMenuItem.Name = "InternalVersionToolStripMenuItem"
        Me.InternalVersionToolStripMenuItem.Text = "Internal Version"
        '
        'DownloadPregeoToolStripMenuItem
        '
        Me.DownloadPregeoToolStripMenuItem.Name = "DownloadPregeoToolStripMenuItem"
        Me.DownloadPregeoToolStripMenuItem.Text = "Versoni precedenti di Pregeo"
        '
        'ScaricaComuntDATToolStripMenuItem
        '
        Me.ScaricaComuntDATToolStripMenuItem.Name = "ScaricaComuntDATToolStripMenuItem"
        Me.ScaricaComuntDATToolStripMenuItem.Text = "Scarica Comunt.DAT"
        '
        'AggiornamentoComunTDATToolStripMenuItem
        '
        Me.AggiornamentoComunTDATToolStripMenuItem.Name = "AggiornamentoComunTDATToolStripMenuItem"
        Me.AggiornamentoComunTDATToolStripMenuItem.Text = "Aggiornamento ComunT.DAT"
        Me.AggiornamentoComunTDATToolStripMenuItem.ToolTipText = "Verifica ultimo aggiornamento Comunt.DAT di Pregeo"
        '
        'RifereLoginToolStripMenuItem
        '
        Me.RifereLoginToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GeoPortaleToolStripMenuItem, Me.RifareLoginToolStripMenuItem, Me.ScadeIlToolStripMenuItem, Me.VersioneToolStripMenuItem, Me.RegistratiToolStripMenuItem, Me.MostraVersioneToolStripMenuItem, Me.INostriVideoToolStripMenuItem, Me.LeNostraGuideToolStripMenuItem, Me.ToolStripMenuItem1, Me.IMieiPreferitiToolStripMenuItem})
        Me.RifereLoginToolStripMenuItem.Name = "RifereLoginToolStripMenuItem"
        Me.RifereLoginToolStripMenuItem.Text = "Info"
        Me.RifereLoginToolStripMenuItem.ToolTipText = "Varie Generali"
        '
        'GeoPortaleToolStripMenuItem
        '
        Me.GeoPortaleToolStripMenuItem.Name = "GeoPortaleToolStripMenuItem"
        Me.GeoPortaleToolStripMenuItem.Text = "GeoPortale Cartografico"
        '
        'RifareLoginToolStripMenuItem
        '
        Me.RifareLoginToolStripMenuItem.Name = "RifareLoginToolStripMenuItem"
        Me.RifareLoginToolStripMenuItem.Text = "Rifare Login"
        '
        'ScadeIlToolStripMenuItem
        '
        Me.ScadeIlToolStripMenuItem.Name = "ScadeIlToolStripMenuItem"
        Me.ScadeIlToolStripMenuItem.Text = "Scade tra :"
        '
        'VersioneToolStripMenuItem
        '
        Me.VersioneToolStripMenuItem.Name = "VersioneToolStripMenuItem"
        Me.VersioneToolStripMenuItem.Text = "Aggiornamenti?"
        '
        'RegistratiToolStripMenuItem
        '
        Me.RegistratiToolStripMenuItem.Name = "RegistratiToolStripMenuItem"
        Me.RegistratiToolStripMenuItem.Text = "Registrati"
        '
        'MostraVersioneToolStripMenuItem
        '
        Me.MostraVersioneToolStripMenuItem.Name = "MostraVersioneToolStripMenuItem"
        Me.MostraVersioneToolStripMenuItem.Text = "Mostra Versione"
        '
        'INostriVideoToolStripMenuItem
        '
        Me.INostriVideoToolStripMenuItem.Name = "INostriVideoToolStripMenuItem"
        Me.INostriVideoToolStripMenuItem.Text = "I nostri video"
        '
        'LeNostraGuideToolStripMenuItem
        '
        Me.LeNostraGuideToolStripMenuItem.Name = "LeNostraGuideToolStripMenuItem"
        Me.LeNostraGuideToolStripMenuItem.Text = "Le nostre guide"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Text = "Domande frequenti"
        '
        'IMieiPreferitiToolStripMenuItem
        '
        Me.IMieiPreferitiToolStripMenuItem.Name = "IMieiPreferitiToolStripMenuItem"
        Me.IMieiPreferitiToolStripMenuItem.Text = "I miei Preferiti"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(5, 28)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(150, 71)
        Me.Button3.TabIndex = 0
        Me.Button3.Text = "Pregeo Backup"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(5, 103)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(150, 71)
        Me.Button4.TabIndex = 1
        Me.Button4.Text = "Gestione Estratti Wegis"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(5, 178)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(150, 71)
        Me.Button6.TabIndex = 2
        Me.Button6.Text = "A.S.E.D.M."
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(5, 253)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(150, 71)
        Me.Button8.TabIndex = 3
        Me.Button8.Text = "Elab2DXF"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(5, 328)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(150, 71)
        Me.Button10.TabIndex = 4
        Me.Button10.Text = "Estratti2DXF"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(5, 403)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(150, 71)
        Me.Button11.TabIndex = 5
        Me.Button11.Text = "CXF2EMP + DXF"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(160, 28)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(150, 46)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Trova Misurate"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(160, 78)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(150, 46)
        Me.Button5.TabIndex = 7
        Me.Button5.Text = "Scarico TAF + Misurate"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(160, 128)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(150, 46)
        Me.Button16.TabIndex = 8
        Me.Button16.Text = "GeoVisualizza"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(160, 178)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(150, 46)
        Me.Button17.TabIndex = 9
        Me.Button17.Text = "Gestione Immagini"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(160, 228)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(150, 46)
        Me.Button18.TabIndex = 10
        Me.Button18.Text = "AutoTipologie"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(160, 278)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(150, 46)
        Me.Button19.TabIndex = 11
        Me.Button19.Text = "OmniaGeo"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(160, 328)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(150, 46)
        Me.Button20.TabIndex = 12
        Me.Button20.Text = "Estratto + TAF + Misurate"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button21
        '
        Me.Button21.Location = New System.Drawing.Point(160, 378)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(150, 46)
        Me.Button21.TabIndex = 13
        Me.Button21.Text = "Scarico Monografie"
        Me.Button21.UseVisualStyleBackColor = True
        '
        'Button22
        '
        Me.Button22.Location = New System.Drawing.Point(160, 428)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(150, 46)
        Me.Button22.TabIndex = 14
        Me.Button22.Text = "Archivio Documenti"
        Me.Button22.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(315, 28)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(150, 46)
        Me.Button2.TabIndex = 15
        Me.Button2.Text = "Libretti delle Misure"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(315, 78)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(150, 46)
        Me.Button7.TabIndex = 16
        Me.Button7.Text = "Scarico Archivi Provinciali"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(315, 128)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(150, 46)
        Me.Button9.TabIndex = 17
        Me.Button9.Text = "C.E.S."
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(315, 178)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(150, 46)
        Me.Button12.TabIndex = 18
        Me.Button12.Text = "Calcolo Vani Catastali da DXF"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(315, 228)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(150, 46)
        Me.Button13.TabIndex = 19
        Me.Button13.Text = "Planimetrie2DXF"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(315, 278)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(150, 46)
        Me.Button14.TabIndex = 20
        Me.Button14.Text = "OmniaDocfa"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(315, 328)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(150, 46)
        Me.Button15.TabIndex = 21
        Me.Button15.Text = "Docfa Backup"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button23
        '
        Me.Button23.Location = New System.Drawing.Point(315, 378)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(150, 46)
        Me.Button23.TabIndex = 22
        Me.Button23.Text = "TGC - RenlaTia"
        Me.Button23.UseVisualStyleBackColor = True
        '
        'Button24
        '
        Me.Button24.Location = New System.Drawing.Point(315, 428)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(150, 46)
        Me.Button24.TabIndex = 23
        Me.Button24.Text = "Versione 2026"
        Me.Button24.UseVisualStyleBackColor = True
        '
        'Button25
        '
        Me.Button25.Location = New System.Drawing.Point(5, 478)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(305, 46)
        Me.Button25.TabIndex = 24
        Me.Button25.Text = "JalraTroMappa 2026"
        Me.Button25.UseVisualStyleBackColor = True
        '
        'Form1 (Form1_Resize dispone i pulsanti su tre colonne)
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(474, 591)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button16)
        Me.Controls.Add(Me.Button17)
        Me.Controls.Add(Me.Button18)
        Me.Controls.Add(Me.Button19)
        Me.Controls.Add(Me.Button20)
        Me.Controls.Add(Me.Button21)
        Me.Controls.Add(Me.Button22)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button12)
        Me.Controls.Add(Me.Button13)
        Me.Controls.Add(Me.Button14)
        Me.Controls.Add(Me.Button15)
        Me.Controls.Add(Me.Button23)
        Me.Controls.Add(Me.Button24)
        Me.Controls.Add(Me.Button25)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.MenuStrip1)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "Gestione Mappe - Pregeo - Docfa - Utility Varie"
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents ToolStrip2 As ToolStrip
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripButton6 As ToolStripButton
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents RisorseWindowsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MSPaintToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents WordPadToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BloccoNoteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents CalcolatriceToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExcelToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents WordToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents CADXXToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CartellaJalraTroToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents QualitàToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents QualitàOrdineNumericoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents QuoteMedieComuniToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DocumentiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem6 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As ToolStripMenuItem
    Friend WithEvents ToolStripButton8 As ToolStripButton
    Friend WithEvents IOPreToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As ToolStripSeparator
    Friend WithEvents RifereLoginToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RifareLoginToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GeoPortaleToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStripButton7 As ToolStripButton
    Friend WithEvents NormalizzaPregeoCONFIGToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents InternalVersionToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents ScadeIlToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents VersioneToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RegistratiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MostraVersioneToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DownloadPregeoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents INostriVideoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LeNostraGuideToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As ToolStripMenuItem
End Class
End Namespace
