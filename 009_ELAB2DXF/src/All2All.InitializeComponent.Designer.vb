Partial Class All2All
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(All2All))
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton25 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApriToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.IncollaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopiaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvaConNomeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ModificaDirettaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopiaPerDioptraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FontToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FontMaxToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FontMedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FontMinToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisassociaLibrettoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisassociaLibrettoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.IncollaLibrettoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EstrattoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AssociaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisassociaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RiordinoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CrescenteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DecrescenteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RinumeraToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PuntiStazioneToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.IncollaPuntiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DaListInCADToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TrovaESostituisciToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DaSXToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DaDXToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CompresoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.SpaziInVirgolaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabiInVirgolaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PuntoeVirgolaInVirgolaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnderscoreInVirgolaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PipeInVirgolaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PuntoInVirgolaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TABInPuntoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VirgolaInPipeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VirgolaInPuntoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VirgolaInTABToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SostituisciConToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TrimSuCampiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RicomponiDEscrizioneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RedoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RipristinaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AggiungiVirgolaASXToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AggiungiVirgolaADXToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.SpostaCampoDXASXToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpostaCampoADXToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpostaCampoASXToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.NordEstToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminaRigheVuoteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.SpaziEstremiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.VirgoleADestraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VirgoleASinistraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VirgoletteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CampoADXToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CampoASXToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SimboliCatastaliToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToponimiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminaSimboliToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GuidaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.ListBox3 = New System.Windows.Forms.ListBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.UndoRedo = New System.Windows.Forms.ListBox()
        Me.ToolStrip2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.ToolStripButton3, Me.ToolStripSeparator23, Me.ToolStripButton8, Me.ToolStripLabel1})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 833)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip2.Size = New System.Drawing.Size(1418, 28)
        Me.ToolStrip2.TabIndex = 57
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Overflow = System.Windows.Forms.ToolStripItemOverflow.Always
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 28)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(80, 25)
        Me.ToolStripButton3.Text = "Chiudi"
        Me.ToolStripButton3.ToolTipText = "Chiude"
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
        Me.ToolStripButton8.Image = CType(resources.GetObject("ToolStripButton8.Image"), System.Drawing.Image)
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(23, 25)
        Me.ToolStripButton8.Text = "ToolStripButton8"
        Me.ToolStripButton8.ToolTipText = "Scatta una Foto"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(61, 25)
        Me.ToolStripLabel1.Text = "Out DXF"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Right
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator2, Me.ToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(1225, 31)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip1.Size = New System.Drawing.Size(108, 668)
        Me.ToolStrip1.TabIndex = 58
        Me.ToolStrip1.Text = "ToolStrip1"
        Me.ToolStrip1.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Overflow = System.Windows.Forms.ToolStripItemOverflow.Always
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 28)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(103, 21)
        Me.ToolStripButton1.Text = "Buon Giorno"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ToolStrip3.Dock = System.Windows.Forms.DockStyle.Left
        Me.ToolStrip3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator3, Me.ToolStripButton5, Me.ToolStripSeparator4, Me.ToolStripButton25, Me.ToolStripSeparator7, Me.ToolStripButton2, Me.ToolStripSeparator12, Me.ToolStripButton6})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 27)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.ToolStrip3.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip3.Size = New System.Drawing.Size(130, 806)
        Me.ToolStrip3.TabIndex = 59
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Overflow = System.Windows.Forms.ToolStripItemOverflow.Always
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 28)
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton5.Image = CType(resources.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
        Me.ToolStripButton5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(125, 21)
        Me.ToolStripButton5.Text = "Rifare"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(125, 6)
        '
        'ToolStripButton25
        '
        Me.ToolStripButton25.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton25.Image = CType(resources.GetObject("ToolStripButton25.Image"), System.Drawing.Image)
        Me.ToolStripButton25.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton25.Name = "ToolStripButton25"
        Me.ToolStripButton25.Size = New System.Drawing.Size(125, 21)
        Me.ToolStripButton25.Text = "Anteprima"
        Me.ToolStripButton25.ToolTipText = "Anteprima CSV"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(125, 6)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(125, 21)
        Me.ToolStripButton2.Text = "Esporta DXF"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(125, 6)
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Image = CType(resources.GetObject("ToolStripButton6.Image"), System.Drawing.Image)
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(125, 21)
        Me.ToolStripButton6.Text = "Apri con TGCAD"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.MenuStrip1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.FontToolStripMenuItem, Me.DisassociaLibrettoToolStripMenuItem, Me.EstrattoToolStripMenuItem, Me.RiordinoToolStripMenuItem, Me.IncollaPuntiToolStripMenuItem, Me.TrovaESostituisciToolStripMenuItem, Me.RedoToolStripMenuItem, Me.RipristinaToolStripMenuItem, Me.ToolStripMenuItem2, Me.EliminaToolStripMenuItem, Me.ToolStripMenuItem6, Me.GuidaToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(10, 3, 0, 3)
        Me.MenuStrip1.Size = New System.Drawing.Size(1418, 27)
        Me.MenuStrip1.TabIndex = 60
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ApriToolStripMenuItem, Me.ToolStripMenuItem8, Me.ToolStripMenuItem9, Me.IncollaToolStripMenuItem, Me.ToolStripMenuItem1, Me.CopiaToolStripMenuItem, Me.SalvaConNomeToolStripMenuItem, Me.ToolStripSeparator9, Me.ModificaDirettaToolStripMenuItem, Me.ToolStripMenuItem3, Me.ToolStripSeparator8, Me.CopiaPerDioptraToolStripMenuItem})
        Me.FileToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(90, 21)
        Me.FileToolStripMenuItem.Text = "      File      "
        '
        'ApriToolStripMenuItem
        '
        Me.ApriToolStripMenuItem.Name = "ApriToolStripMenuItem"
        Me.ApriToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.ApriToolStripMenuItem.Text = "Apri File"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(263, 22)
        Me.ToolStripMenuItem8.Text = "Apri File XYZ di Pregeo"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(263, 22)
        Me.ToolStripMenuItem9.Text = "Incolla Elaborazione di Pregeo"
        '
        'IncollaToolStripMenuItem
        '
        Me.IncollaToolStripMenuItem.Name = "IncollaToolStripMenuItem"
        Me.IncollaToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.IncollaToolStripMenuItem.Text = "Incolla"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(263, 22)
        Me.ToolStripMenuItem1.Text = "Incolla in aggiunta"
        '
        'CopiaToolStripMenuItem
        '
        Me.CopiaToolStripMenuItem.Name = "CopiaToolStripMenuItem"
        Me.CopiaToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.CopiaToolStripMenuItem.Text = "Copia"
        '
        'SalvaConNomeToolStripMenuItem
        '
        Me.SalvaConNomeToolStripMenuItem.Name = "SalvaConNomeToolStripMenuItem"
        Me.SalvaConNomeToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.SalvaConNomeToolStripMenuItem.Text = "Salva con Nome..."
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(260, 6)
        '
        'ModificaDirettaToolStripMenuItem
        '
        Me.ModificaDirettaToolStripMenuItem.Name = "ModificaDirettaToolStripMenuItem"
        Me.ModificaDirettaToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.ModificaDirettaToolStripMenuItem.Text = "Modifica Diretta"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(263, 22)
        Me.ToolStripMenuItem3.Text = "Descrizioni da Libretto Misure"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(260, 6)
        '
        'CopiaPerDioptraToolStripMenuItem
        '
        Me.CopiaPerDioptraToolStripMenuItem.Image = CType(resources.GetObject("CopiaPerDioptraToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CopiaPerDioptraToolStripMenuItem.Name = "CopiaPerDioptraToolStripMenuItem"
        Me.CopiaPerDioptraToolStripMenuItem.Size = New System.Drawing.Size(263, 22)
        Me.CopiaPerDioptraToolStripMenuItem.Text = "Esporta x DP2000"
        Me.CopiaPerDioptraToolStripMenuItem.ToolTipText = "Esporta per DP2000"
        '
        'FontToolStripMenuItem
        '
        Me.FontToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FontMaxToolStripMenuItem, Me.FontMedToolStripMenuItem, Me.FontMinToolStripMenuItem})
        Me.FontToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FontToolStripMenuItem.Name = "FontToolStripMenuItem"
        Me.FontToolStripMenuItem.Size = New System.Drawing.Size(80, 21)
        Me.FontToolStripMenuItem.Text = "    Font    "
        '
        'FontMaxToolStripMenuItem
        '
        Me.FontMaxToolStripMenuItem.Name = "FontMaxToolStripMenuItem"
        Me.FontMaxToolStripMenuItem.Size = New System.Drawing.Size(135, 22)
        Me.FontMaxToolStripMenuItem.Text = "FontMax"
        '
        'FontMedToolStripMenuItem
        '
        Me.FontMedToolStripMenuItem.Name = "FontMedToolStripMenuItem"
        Me.FontMedToolStripMenuItem.Size = New System.Drawing.Size(135, 22)
        Me.FontMedToolStripMenuItem.Text = "Font Med"
        '
        'FontMinToolStripMenuItem
        '
        Me.FontMinToolStripMenuItem.Name = "FontMinToolStripMenuItem"
        Me.FontMinToolStripMenuItem.Size = New System.Drawing.Size(135, 22)
        Me.FontMinToolStripMenuItem.Text = "Font Min"
        '
        'DisassociaLibrettoToolStripMenuItem
        '
        Me.DisassociaLibrettoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem4, Me.DisassociaLibrettoToolStripMenuItem1, Me.IncollaLibrettoToolStripMenuItem})
        Me.DisassociaLibrettoToolStripMenuItem.Name = "DisassociaLibrettoToolStripMenuItem"
        Me.DisassociaLibrettoToolStripMenuItem.Size = New System.Drawing.Size(115, 21)
        Me.DisassociaLibrettoToolStripMenuItem.Text = "Libretto Misure"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(170, 22)
        Me.ToolStripMenuItem4.Text = "Associa"
        '
        'DisassociaLibrettoToolStripMenuItem1
        '
        Me.DisassociaLibrettoToolStripMenuItem1.Name = "DisassociaLibrettoToolStripMenuItem1"
        Me.DisassociaLibrettoToolStripMenuItem1.Size = New System.Drawing.Size(170, 22)
        Me.DisassociaLibrettoToolStripMenuItem1.Text = "Disassocia"
        '
        'IncollaLibrettoToolStripMenuItem
        '
        Me.IncollaLibrettoToolStripMenuItem.Name = "IncollaLibrettoToolStripMenuItem"
        Me.IncollaLibrettoToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.IncollaLibrettoToolStripMenuItem.Text = "Incolla Libretto"
        '
        'EstrattoToolStripMenuItem
        '
        Me.EstrattoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AssociaToolStripMenuItem, Me.DisassociaToolStripMenuItem})
        Me.EstrattoToolStripMenuItem.Name = "EstrattoToolStripMenuItem"
        Me.EstrattoToolStripMenuItem.Size = New System.Drawing.Size(68, 21)
        Me.EstrattoToolStripMenuItem.Text = "Estratto"
        '
        'AssociaToolStripMenuItem
        '
        Me.AssociaToolStripMenuItem.Name = "AssociaToolStripMenuItem"
        Me.AssociaToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.AssociaToolStripMenuItem.Text = "Associa"
        '
        'DisassociaToolStripMenuItem
        '
        Me.DisassociaToolStripMenuItem.Name = "DisassociaToolStripMenuItem"
        Me.DisassociaToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.DisassociaToolStripMenuItem.Text = "Disassocia"
        '
        'RiordinoToolStripMenuItem
        '
        Me.RiordinoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CrescenteToolStripMenuItem, Me.DecrescenteToolStripMenuItem, Me.RinumeraToolStripMenuItem1})
        Me.RiordinoToolStripMenuItem.Name = "RiordinoToolStripMenuItem"
        Me.RiordinoToolStripMenuItem.Size = New System.Drawing.Size(73, 21)
        Me.RiordinoToolStripMenuItem.Text = "Riordino"
        '
        'CrescenteToolStripMenuItem
        '
        Me.CrescenteToolStripMenuItem.Name = "CrescenteToolStripMenuItem"
        Me.CrescenteToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.CrescenteToolStripMenuItem.Text = "Crescente"
        '
        'DecrescenteToolStripMenuItem
        '
        Me.DecrescenteToolStripMenuItem.Name = "DecrescenteToolStripMenuItem"
        Me.DecrescenteToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.DecrescenteToolStripMenuItem.Text = "Decrescente"
        '
        'RinumeraToolStripMenuItem1
        '
        Me.RinumeraToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PuntiStazioneToolStripMenuItem1})
        Me.RinumeraToolStripMenuItem1.Name = "RinumeraToolStripMenuItem1"
        Me.RinumeraToolStripMenuItem1.Size = New System.Drawing.Size(150, 22)
        Me.RinumeraToolStripMenuItem1.Text = "Rinumera"
        Me.RinumeraToolStripMenuItem1.Visible = False
        '
        'PuntiStazioneToolStripMenuItem1
        '
        Me.PuntiStazioneToolStripMenuItem1.Name = "PuntiStazioneToolStripMenuItem1"
        Me.PuntiStazioneToolStripMenuItem1.Size = New System.Drawing.Size(165, 22)
        Me.PuntiStazioneToolStripMenuItem1.Text = "Punti Stazione"
        '
        'IncollaPuntiToolStripMenuItem
        '
        Me.IncollaPuntiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DaListInCADToolStripMenuItem})
        Me.IncollaPuntiToolStripMenuItem.Name = "IncollaPuntiToolStripMenuItem"
        Me.IncollaPuntiToolStripMenuItem.Size = New System.Drawing.Size(98, 21)
        Me.IncollaPuntiToolStripMenuItem.Text = "Incolla Punti"
        '
        'DaListInCADToolStripMenuItem
        '
        Me.DaListInCADToolStripMenuItem.Name = "DaListInCADToolStripMenuItem"
        Me.DaListInCADToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.DaListInCADToolStripMenuItem.Text = "da  List in CAD"
        '
        'TrovaESostituisciToolStripMenuItem
        '
        Me.TrovaESostituisciToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DaSXToolStripMenuItem, Me.DaDXToolStripMenuItem, Me.CompresoToolStripMenuItem, Me.ToolStripSeparator10, Me.SpaziInVirgolaToolStripMenuItem, Me.TabiInVirgolaToolStripMenuItem, Me.PuntoeVirgolaInVirgolaToolStripMenuItem, Me.UnderscoreInVirgolaToolStripMenuItem, Me.PipeInVirgolaToolStripMenuItem, Me.PuntoInVirgolaToolStripMenuItem, Me.TABInPuntoToolStripMenuItem, Me.VirgolaInPipeToolStripMenuItem, Me.VirgolaInPuntoToolStripMenuItem, Me.VirgolaInTABToolStripMenuItem, Me.SostituisciConToolStripMenuItem, Me.ToolStripMenuItem5, Me.TrimSuCampiToolStripMenuItem, Me.RicomponiDEscrizioneToolStripMenuItem})
        Me.TrovaESostituisciToolStripMenuItem.Name = "TrovaESostituisciToolStripMenuItem"
        Me.TrovaESostituisciToolStripMenuItem.Size = New System.Drawing.Size(132, 21)
        Me.TrovaESostituisciToolStripMenuItem.Text = "Trova e Sostituisci"
        '
        'DaSXToolStripMenuItem
        '
        Me.DaSXToolStripMenuItem.Name = "DaSXToolStripMenuItem"
        Me.DaSXToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.DaSXToolStripMenuItem.Text = "Da SX"
        Me.DaSXToolStripMenuItem.ToolTipText = "Trova e sostituisce a partire da Sinistra"
        '
        'DaDXToolStripMenuItem
        '
        Me.DaDXToolStripMenuItem.Name = "DaDXToolStripMenuItem"
        Me.DaDXToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.DaDXToolStripMenuItem.Text = "Da DX"
        Me.DaDXToolStripMenuItem.ToolTipText = "Trova e sostituisce a partire da destra"
        '
        'CompresoToolStripMenuItem
        '
        Me.CompresoToolStripMenuItem.Name = "CompresoToolStripMenuItem"
        Me.CompresoToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.CompresoToolStripMenuItem.Text = "Generico"
        Me.CompresoToolStripMenuItem.ToolTipText = "Trova e sostituisce all'interno del testo"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(235, 6)
        '
        'SpaziInVirgolaToolStripMenuItem
        '
        Me.SpaziInVirgolaToolStripMenuItem.Name = "SpaziInVirgolaToolStripMenuItem"
        Me.SpaziInVirgolaToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.SpaziInVirgolaToolStripMenuItem.Text = "Spazi in Virgola"
        '
        'TabiInVirgolaToolStripMenuItem
        '
        Me.TabiInVirgolaToolStripMenuItem.Name = "TabiInVirgolaToolStripMenuItem"
        Me.TabiInVirgolaToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.TabiInVirgolaToolStripMenuItem.Text = "Tab in Virgola"
        '
        'PuntoeVirgolaInVirgolaToolStripMenuItem
        '
        Me.PuntoeVirgolaInVirgolaToolStripMenuItem.Name = "PuntoeVirgolaInVirgolaToolStripMenuItem"
        Me.PuntoeVirgolaInVirgolaToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.PuntoeVirgolaInVirgolaToolStripMenuItem.Text = "Punto e Virgola in Virgola"
        '
        'UnderscoreInVirgolaToolStripMenuItem
        '
        Me.UnderscoreInVirgolaToolStripMenuItem.Name = "UnderscoreInVirgolaToolStripMenuItem"
        Me.UnderscoreInVirgolaToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.UnderscoreInVirgolaToolStripMenuItem.Text = "Underscore _ in Virgola"
        '
        'PipeInVirgolaToolStripMenuItem
        '
        Me.PipeInVirgolaToolStripMenuItem.Name = "PipeInVirgolaToolStripMenuItem"
        Me.PipeInVirgolaToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.PipeInVirgolaToolStripMenuItem.Text = "Pipe | in Virgola"
        '
        'PuntoInVirgolaToolStripMenuItem
        '
        Me.PuntoInVirgolaToolStripMenuItem.Name = "PuntoInVirgolaToolStripMenuItem"
        Me.PuntoInVirgolaToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.PuntoInVirgolaToolStripMenuItem.Text = "Punto . in Virgola"
        '
        'TABInPuntoToolStripMenuItem
        '
        Me.TABInPuntoToolStripMenuItem.Name = "TABInPuntoToolStripMenuItem"
        Me.TABInPuntoToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.TABInPuntoToolStripMenuItem.Text = "TAB in Punto ."
        '
        'VirgolaInPipeToolStripMenuItem
        '
        Me.VirgolaInPipeToolStripMenuItem.Name = "VirgolaInPipeToolStripMenuItem"
        Me.VirgolaInPipeToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.VirgolaInPipeToolStripMenuItem.Text = "Virgola in Pipe |"
        '
        'VirgolaInPuntoToolStripMenuItem
        '
        Me.VirgolaInPuntoToolStripMenuItem.Name = "VirgolaInPuntoToolStripMenuItem"
        Me.VirgolaInPuntoToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.VirgolaInPuntoToolStripMenuItem.Text = "Virgola in Punto ."
        '
        'VirgolaInTABToolStripMenuItem
        '
        Me.VirgolaInTABToolStripMenuItem.Name = "VirgolaInTABToolStripMenuItem"
        Me.VirgolaInTABToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.VirgolaInTABToolStripMenuItem.Text = "Virgola in TAB"
        '
        'SostituisciConToolStripMenuItem
        '
        Me.SostituisciConToolStripMenuItem.Name = "SostituisciConToolStripMenuItem"
        Me.SostituisciConToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.SostituisciConToolStripMenuItem.Text = "Sostituisci ,, con ,"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(238, 22)
        Me.ToolStripMenuItem5.Text = "9999.000 > 0.000"
        '
        'TrimSuCampiToolStripMenuItem
        '
        Me.TrimSuCampiToolStripMenuItem.Name = "TrimSuCampiToolStripMenuItem"
        Me.TrimSuCampiToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.TrimSuCampiToolStripMenuItem.Text = "Trim su Campi"
        '
        'RicomponiDEscrizioneToolStripMenuItem
        '
        Me.RicomponiDEscrizioneToolStripMenuItem.Name = "RicomponiDEscrizioneToolStripMenuItem"
        Me.RicomponiDEscrizioneToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.RicomponiDEscrizioneToolStripMenuItem.Text = "Ricomponi DEscrizione"
        '
        'RedoToolStripMenuItem
        '
        Me.RedoToolStripMenuItem.Image = CType(resources.GetObject("RedoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RedoToolStripMenuItem.Name = "RedoToolStripMenuItem"
        Me.RedoToolStripMenuItem.Size = New System.Drawing.Size(84, 21)
        Me.RedoToolStripMenuItem.Text = "Annulla"
        Me.RedoToolStripMenuItem.ToolTipText = "Annulla"
        '
        'RipristinaToolStripMenuItem
        '
        Me.RipristinaToolStripMenuItem.Image = CType(resources.GetObject("RipristinaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RipristinaToolStripMenuItem.Name = "RipristinaToolStripMenuItem"
        Me.RipristinaToolStripMenuItem.Size = New System.Drawing.Size(95, 21)
        Me.RipristinaToolStripMenuItem.Text = "Ripristina"
        Me.RipristinaToolStripMenuItem.ToolTipText = "Ripristina"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AggiungiVirgolaASXToolStripMenuItem, Me.AggiungiVirgolaADXToolStripMenuItem, Me.ToolStripSeparator11, Me.SpostaCampoDXASXToolStripMenuItem, Me.SpostaCampoADXToolStripMenuItem, Me.SpostaCampoASXToolStripMenuItem, Me.ToolStripSeparator5, Me.NordEstToolStripMenuItem})
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(131, 21)
        Me.ToolStripMenuItem2.Text = "Aggiungi - Sposta"
        '
        'AggiungiVirgolaASXToolStripMenuItem
        '
        Me.AggiungiVirgolaASXToolStripMenuItem.Name = "AggiungiVirgolaASXToolStripMenuItem"
        Me.AggiungiVirgolaASXToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.AggiungiVirgolaASXToolStripMenuItem.Text = "Aggiungi Virgola a SX"
        '
        'AggiungiVirgolaADXToolStripMenuItem
        '
        Me.AggiungiVirgolaADXToolStripMenuItem.Name = "AggiungiVirgolaADXToolStripMenuItem"
        Me.AggiungiVirgolaADXToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.AggiungiVirgolaADXToolStripMenuItem.Text = "Aggiungi Virgola a DX"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(242, 6)
        '
        'SpostaCampoDXASXToolStripMenuItem
        '
        Me.SpostaCampoDXASXToolStripMenuItem.Name = "SpostaCampoDXASXToolStripMenuItem"
        Me.SpostaCampoDXASXToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.SpostaCampoDXASXToolStripMenuItem.Text = "Sposta Campo DX a SX"
        '
        'SpostaCampoADXToolStripMenuItem
        '
        Me.SpostaCampoADXToolStripMenuItem.Name = "SpostaCampoADXToolStripMenuItem"
        Me.SpostaCampoADXToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.SpostaCampoADXToolStripMenuItem.Text = "Sposta Campo a DX"
        '
        'SpostaCampoASXToolStripMenuItem
        '
        Me.SpostaCampoASXToolStripMenuItem.Name = "SpostaCampoASXToolStripMenuItem"
        Me.SpostaCampoASXToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.SpostaCampoASXToolStripMenuItem.Text = "Sposta Campo a SX"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(242, 6)
        '
        'NordEstToolStripMenuItem
        '
        Me.NordEstToolStripMenuItem.Name = "NordEstToolStripMenuItem"
        Me.NordEstToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.NordEstToolStripMenuItem.Text = "Campo Nord <> Campo Est"
        '
        'EliminaToolStripMenuItem
        '
        Me.EliminaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EliminaRigheVuoteToolStripMenuItem, Me.ToolStripSeparator6, Me.SpaziEstremiToolStripMenuItem, Me.ToolStripMenuItem7, Me.VirgoleADestraToolStripMenuItem, Me.VirgoleASinistraToolStripMenuItem, Me.VirgoletteToolStripMenuItem, Me.CampoADXToolStripMenuItem, Me.CampoASXToolStripMenuItem, Me.SimboliCatastaliToolStripMenuItem, Me.ToponimiToolStripMenuItem, Me.EliminaSimboliToolStripMenuItem})
        Me.EliminaToolStripMenuItem.Name = "EliminaToolStripMenuItem"
        Me.EliminaToolStripMenuItem.Size = New System.Drawing.Size(66, 21)
        Me.EliminaToolStripMenuItem.Text = "Elimina"
        '
        'EliminaRigheVuoteToolStripMenuItem
        '
        Me.EliminaRigheVuoteToolStripMenuItem.Name = "EliminaRigheVuoteToolStripMenuItem"
        Me.EliminaRigheVuoteToolStripMenuItem.Size = New System.Drawing.Size(269, 22)
        Me.EliminaRigheVuoteToolStripMenuItem.Text = "Righe Vuote"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(266, 6)
        '
        'SpaziEstremiToolStripMenuItem
        '
        Me.SpaziEstremiToolStripMenuItem.Name = "SpaziEstremiToolStripMenuItem"
        Me.SpaziEstremiToolStripMenuItem.Size = New System.Drawing.Size(269, 22)
        Me.SpaziEstremiToolStripMenuItem.Text = "Spazi Estremi Riga"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(269, 22)
        Me.ToolStripMenuItem7.Text = "Spazi Estremi Campi"
        '
        'VirgoleADestraToolStripMenuItem
        '
        Me.VirgoleADestraToolStripMenuItem.Name = "VirgoleADestraToolStripMenuItem"
        Me.VirgoleADestraToolStripMenuItem.Size = New System.Drawing.Size(269, 22)
        Me.VirgoleADestraToolStripMenuItem.Text = "Virgole a DX"
        '
        'VirgoleASinistraToolStripMenuItem
        '
        Me.VirgoleASinistraToolStripMenuItem.Name = "VirgoleASinistraToolStripMenuItem"
        Me.VirgoleASinistraToolStripMenuItem.Size = New System.Drawing.Size(269, 22)
        Me.VirgoleASinistraToolStripMenuItem.Text = "Virgole a SX"
        '
        'VirgoletteToolStripMenuItem
        '
        Me.VirgoletteToolStripMenuItem.Name = "VirgoletteToolStripMenuItem"
        Me.VirgoletteToolStripMenuItem.Size = New System.Drawing.Size(269, 22)
        Me.VirgoletteToolStripMenuItem.Text = " "" Virgolette"
        '
        'CampoADXToolStripMenuItem
        '
        Me.CampoADXToolStripMenuItem.Name = "CampoADXToolStripMenuItem"
        Me.CampoADXToolStripMenuItem.Size = New System.Drawing.Size(269, 22)
        Me.CampoADXToolStripMenuItem.Text = "Campo a DX"
        '
        'CampoASXToolStripMenuItem
        '
        Me.CampoASXToolStripMenuItem.Name = "CampoASXToolStripMenuItem"
        Me.CampoASXToolStripMenuItem.Size = New System.Drawing.Size(269, 22)
        Me.CampoASXToolStripMenuItem.Text = "Campo a SX"
        '
        'SimboliCatastaliToolStripMenuItem
        '
        Me.SimboliCatastaliToolStripMenuItem.Name = "SimboliCatastaliToolStripMenuItem"
        Me.SimboliCatastaliToolStripMenuItem.Size = New System.Drawing.Size(269, 22)
        Me.SimboliCatastaliToolStripMenuItem.Text = "Codici Catastali (%, *, @, #, L ) "
        '
        'ToponimiToolStripMenuItem
        '
        Me.ToponimiToolStripMenuItem.Name = "ToponimiToolStripMenuItem"
        Me.ToponimiToolStripMenuItem.Size = New System.Drawing.Size(269, 22)
        Me.ToponimiToolStripMenuItem.Text = "Toponimi (T)"
        '
        'EliminaSimboliToolStripMenuItem
        '
        Me.EliminaSimboliToolStripMenuItem.Name = "EliminaSimboliToolStripMenuItem"
        Me.EliminaSimboliToolStripMenuItem.Size = New System.Drawing.Size(269, 22)
        Me.EliminaSimboliToolStripMenuItem.Text = "Elimina Simboli Catastali (S)"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(67, 21)
        Me.ToolStripMenuItem6.Text = "MACRO"
        '
        'GuidaToolStripMenuItem
        '
        Me.GuidaToolStripMenuItem.Image = CType(resources.GetObject("GuidaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.GuidaToolStripMenuItem.Name = "GuidaToolStripMenuItem"
        Me.GuidaToolStripMenuItem.Size = New System.Drawing.Size(28, 21)
        Me.GuidaToolStripMenuItem.ToolTipText = "Guida"
        '
        'ListBox1
        '
        Me.ListBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ListBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.ListBox1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.HorizontalScrollbar = True
        Me.ListBox1.ItemHeight = 14
        Me.ListBox1.Location = New System.Drawing.Point(130, 27)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(576, 806)
        Me.ListBox1.TabIndex = 61
        '
        'ListBox3
        '
        Me.ListBox3.FormattingEnabled = True
        Me.ListBox3.ItemHeight = 21
        Me.ListBox3.Location = New System.Drawing.Point(303, 131)
        Me.ListBox3.Name = "ListBox3"
        Me.ListBox3.Size = New System.Drawing.Size(443, 88)
        Me.ListBox3.Sorted = True
        Me.ListBox3.TabIndex = 63
        Me.ListBox3.Visible = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataGridView1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Left
        Me.DataGridView1.Location = New System.Drawing.Point(706, 27)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(474, 806)
        Me.DataGridView1.TabIndex = 64
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 48.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(562, 293)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(410, 88)
        Me.Label1.TabIndex = 65
        Me.Label1.Text = "Pubblicità ..."
        Me.Label1.Visible = False
        '
        'ListBox2
        '
        Me.ListBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBox2.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.HorizontalScrollbar = True
        Me.ListBox2.ItemHeight = 16
        Me.ListBox2.Location = New System.Drawing.Point(1180, 27)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(238, 806)
        Me.ListBox2.TabIndex = 66
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(1085, 114)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 14)
        Me.Label2.TabIndex = 67
        Me.Label2.Text = "Label2"
        Me.Label2.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(1084, 146)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 17)
        Me.Label3.TabIndex = 68
        Me.Label3.Text = "Label3"
        Me.Label3.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(1086, 172)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 21)
        Me.Label4.TabIndex = 69
        Me.Label4.Text = "Label4"
        Me.Label4.Visible = False
        '
        'UndoRedo
        '
        Me.UndoRedo.FormattingEnabled = True
        Me.UndoRedo.ItemHeight = 21
        Me.UndoRedo.Location = New System.Drawing.Point(793, 40)
        Me.UndoRedo.Name = "UndoRedo"
        Me.UndoRedo.Size = New System.Drawing.Size(391, 172)
        Me.UndoRedo.TabIndex = 70
        Me.UndoRedo.Visible = False
        '
        'All2All
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 21.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1418, 861)
        Me.Controls.Add(Me.UndoRedo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ListBox2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.ListBox3)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.ToolStrip3)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.Name = "All2All"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "All2All"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
