<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form6
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla con l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form6))
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EsportaListaPraticheToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopiaImmagineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChiudiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UtilityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScaricoDocfaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScaricaArchiviProvincialiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConsistoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DocfaBackupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CESCompilaElencoSubalterniToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.RecuperaNomeDocfaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.AggiungimiAlDesckToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RisorseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComuniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProvinceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Comuni1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TecniciToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StradarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AggiornamentiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripComboBox1 = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DC3TOPDFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.FolderBrowserDialog2 = New System.Windows.Forms.FolderBrowserDialog()
        Me.ListBox3 = New System.Windows.Forms.ListBox()
        Me.ListBox4 = New System.Windows.Forms.ListBox()
        Me.ListBox5 = New System.Windows.Forms.ListBox()
        Me.ListBox6 = New System.Windows.Forms.ListBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ListBox7 = New System.Windows.Forms.ListBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel6 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel7 = New System.Windows.Forms.ToolStripLabel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListBox2
        '
        Me.ListBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ListBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListBox2.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.HorizontalScrollbar = True
        Me.ListBox2.ItemHeight = 18
        Me.ListBox2.Location = New System.Drawing.Point(796, 65)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(125, 200)
        Me.ListBox2.TabIndex = 1
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Location = New System.Drawing.Point(796, 271)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(502, 378)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.MenuStrip1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.UtilityToolStripMenuItem, Me.RisorseToolStripMenuItem, Me.ToolStripComboBox1, Me.ToolStripMenuItem4, Me.DC3TOPDFToolStripMenuItem, Me.ToolStripMenuItem7})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.ShowItemToolTips = True
        Me.MenuStrip1.Size = New System.Drawing.Size(1310, 27)
        Me.MenuStrip1.TabIndex = 4
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem5, Me.ToolStripMenuItem1, Me.EsportaListaPraticheToolStripMenuItem, Me.CopiaImmagineToolStripMenuItem, Me.ChiudiToolStripMenuItem})
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(42, 23)
        Me.ToolStripMenuItem2.Text = "File"
        Me.ToolStripMenuItem2.ToolTipText = "Esporta - Copia"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(209, 22)
        Me.ToolStripMenuItem5.Text = "Esporta Pratica"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(209, 22)
        Me.ToolStripMenuItem1.Text = "ArchivioPratiche"
        Me.ToolStripMenuItem1.ToolTipText = "Archivio Planimetrie"
        '
        'EsportaListaPraticheToolStripMenuItem
        '
        Me.EsportaListaPraticheToolStripMenuItem.Image = CType(resources.GetObject("EsportaListaPraticheToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EsportaListaPraticheToolStripMenuItem.Name = "EsportaListaPraticheToolStripMenuItem"
        Me.EsportaListaPraticheToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.EsportaListaPraticheToolStripMenuItem.Text = "Esporta Lista Pratiche"
        '
        'CopiaImmagineToolStripMenuItem
        '
        Me.CopiaImmagineToolStripMenuItem.Image = CType(resources.GetObject("CopiaImmagineToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CopiaImmagineToolStripMenuItem.Name = "CopiaImmagineToolStripMenuItem"
        Me.CopiaImmagineToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.CopiaImmagineToolStripMenuItem.Text = "Copia Immagine"
        '
        'ChiudiToolStripMenuItem
        '
        Me.ChiudiToolStripMenuItem.Image = CType(resources.GetObject("ChiudiToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ChiudiToolStripMenuItem.Name = "ChiudiToolStripMenuItem"
        Me.ChiudiToolStripMenuItem.Size = New System.Drawing.Size(209, 22)
        Me.ChiudiToolStripMenuItem.Text = "Chiudi"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(107, 23)
        Me.ToolStripMenuItem3.Text = "Cartella Docfa"
        Me.ToolStripMenuItem3.ToolTipText = "Seleziona la cartella Docfa"
        '
        'UtilityToolStripMenuItem
        '
        Me.UtilityToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ScaricoDocfaToolStripMenuItem, Me.ScaricaArchiviProvincialiToolStripMenuItem, Me.ConsistoToolStripMenuItem1, Me.DocfaBackupToolStripMenuItem, Me.CESCompilaElencoSubalterniToolStripMenuItem1, Me.ToolStripSeparator2, Me.RecuperaNomeDocfaToolStripMenuItem, Me.ToolStripSeparator3, Me.AggiungimiAlDesckToolStripMenuItem})
        Me.UtilityToolStripMenuItem.Name = "UtilityToolStripMenuItem"
        Me.UtilityToolStripMenuItem.Size = New System.Drawing.Size(58, 23)
        Me.UtilityToolStripMenuItem.Text = "Utility"
        '
        'ScaricoDocfaToolStripMenuItem
        '
        Me.ScaricoDocfaToolStripMenuItem.Name = "ScaricoDocfaToolStripMenuItem"
        Me.ScaricoDocfaToolStripMenuItem.Size = New System.Drawing.Size(276, 22)
        Me.ScaricoDocfaToolStripMenuItem.Text = "Scarico Docfa"
        '
        'ScaricaArchiviProvincialiToolStripMenuItem
        '
        Me.ScaricaArchiviProvincialiToolStripMenuItem.Name = "ScaricaArchiviProvincialiToolStripMenuItem"
        Me.ScaricaArchiviProvincialiToolStripMenuItem.Size = New System.Drawing.Size(276, 22)
        Me.ScaricaArchiviProvincialiToolStripMenuItem.Text = "Scarica Archivi Provinciali"
        '
        'ConsistoToolStripMenuItem1
        '
        Me.ConsistoToolStripMenuItem1.Name = "ConsistoToolStripMenuItem1"
        Me.ConsistoToolStripMenuItem1.Size = New System.Drawing.Size(276, 22)
        Me.ConsistoToolStripMenuItem1.Text = "Consisto"
        '
        'DocfaBackupToolStripMenuItem
        '
        Me.DocfaBackupToolStripMenuItem.Name = "DocfaBackupToolStripMenuItem"
        Me.DocfaBackupToolStripMenuItem.Size = New System.Drawing.Size(276, 22)
        Me.DocfaBackupToolStripMenuItem.Text = "Docfa Backup"
        '
        'CESCompilaElencoSubalterniToolStripMenuItem1
        '
        Me.CESCompilaElencoSubalterniToolStripMenuItem1.Image = CType(resources.GetObject("CESCompilaElencoSubalterniToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.CESCompilaElencoSubalterniToolStripMenuItem1.Name = "CESCompilaElencoSubalterniToolStripMenuItem1"
        Me.CESCompilaElencoSubalterniToolStripMenuItem1.Size = New System.Drawing.Size(276, 22)
        Me.CESCompilaElencoSubalterniToolStripMenuItem1.Text = "C.E.S. Compila Elenco Subalterni"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(273, 6)
        '
        'RecuperaNomeDocfaToolStripMenuItem
        '
        Me.RecuperaNomeDocfaToolStripMenuItem.Image = CType(resources.GetObject("RecuperaNomeDocfaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RecuperaNomeDocfaToolStripMenuItem.Name = "RecuperaNomeDocfaToolStripMenuItem"
        Me.RecuperaNomeDocfaToolStripMenuItem.Size = New System.Drawing.Size(276, 22)
        Me.RecuperaNomeDocfaToolStripMenuItem.Text = "Recupera Nome Docfa"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(273, 6)
        '
        'AggiungimiAlDesckToolStripMenuItem
        '
        Me.AggiungimiAlDesckToolStripMenuItem.Image = CType(resources.GetObject("AggiungimiAlDesckToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AggiungimiAlDesckToolStripMenuItem.Name = "AggiungimiAlDesckToolStripMenuItem"
        Me.AggiungimiAlDesckToolStripMenuItem.Size = New System.Drawing.Size(276, 22)
        Me.AggiungimiAlDesckToolStripMenuItem.Text = "Aggiungimi al Desck"
        '
        'RisorseToolStripMenuItem
        '
        Me.RisorseToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ComuniToolStripMenuItem, Me.ProvinceToolStripMenuItem, Me.Comuni1ToolStripMenuItem, Me.TecniciToolStripMenuItem, Me.StradarioToolStripMenuItem, Me.AggiornamentiToolStripMenuItem})
        Me.RisorseToolStripMenuItem.Name = "RisorseToolStripMenuItem"
        Me.RisorseToolStripMenuItem.Size = New System.Drawing.Size(64, 23)
        Me.RisorseToolStripMenuItem.Text = "Risorse"
        Me.RisorseToolStripMenuItem.ToolTipText = "Arcune risorse utili di Docfa"
        '
        'ComuniToolStripMenuItem
        '
        Me.ComuniToolStripMenuItem.Name = "ComuniToolStripMenuItem"
        Me.ComuniToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.ComuniToolStripMenuItem.Text = "ComunT"
        '
        'ProvinceToolStripMenuItem
        '
        Me.ProvinceToolStripMenuItem.Name = "ProvinceToolStripMenuItem"
        Me.ProvinceToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.ProvinceToolStripMenuItem.Text = "Province"
        '
        'Comuni1ToolStripMenuItem
        '
        Me.Comuni1ToolStripMenuItem.Name = "Comuni1ToolStripMenuItem"
        Me.Comuni1ToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.Comuni1ToolStripMenuItem.Text = "Comuni"
        '
        'TecniciToolStripMenuItem
        '
        Me.TecniciToolStripMenuItem.Name = "TecniciToolStripMenuItem"
        Me.TecniciToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.TecniciToolStripMenuItem.Text = "Tecnici"
        '
        'StradarioToolStripMenuItem
        '
        Me.StradarioToolStripMenuItem.Name = "StradarioToolStripMenuItem"
        Me.StradarioToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.StradarioToolStripMenuItem.Text = "Stradario"
        '
        'AggiornamentiToolStripMenuItem
        '
        Me.AggiornamentiToolStripMenuItem.Name = "AggiornamentiToolStripMenuItem"
        Me.AggiornamentiToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.AggiornamentiToolStripMenuItem.Text = "Aggiornamenti"
        '
        'ToolStripComboBox1
        '
        Me.ToolStripComboBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ToolStripComboBox1.Name = "ToolStripComboBox1"
        Me.ToolStripComboBox1.Size = New System.Drawing.Size(121, 23)
        Me.ToolStripComboBox1.Text = "Archivio Backup"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(104, 23)
        Me.ToolStripMenuItem4.Text = "Docfa Backup"
        '
        'DC3TOPDFToolStripMenuItem
        '
        Me.DC3TOPDFToolStripMenuItem.Name = "DC3TOPDFToolStripMenuItem"
        Me.DC3TOPDFToolStripMenuItem.Size = New System.Drawing.Size(88, 23)
        Me.DC3TOPDFToolStripMenuItem.Text = "DC3TOPDF"
        Me.DC3TOPDFToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Image = CType(resources.GetObject("ToolStripMenuItem7.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(116, 23)
        Me.ToolStripMenuItem7.Text = "Lancio Docfa"
        '
        'ListBox3
        '
        Me.ListBox3.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox3.FormattingEnabled = True
        Me.ListBox3.ItemHeight = 16
        Me.ListBox3.Location = New System.Drawing.Point(788, 405)
        Me.ListBox3.Name = "ListBox3"
        Me.ListBox3.Size = New System.Drawing.Size(395, 100)
        Me.ListBox3.TabIndex = 5
        Me.ListBox3.Visible = False
        '
        'ListBox4
        '
        Me.ListBox4.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox4.FormattingEnabled = True
        Me.ListBox4.ItemHeight = 16
        Me.ListBox4.Location = New System.Drawing.Point(837, 299)
        Me.ListBox4.Name = "ListBox4"
        Me.ListBox4.Size = New System.Drawing.Size(373, 100)
        Me.ListBox4.TabIndex = 6
        Me.ListBox4.Visible = False
        '
        'ListBox5
        '
        Me.ListBox5.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox5.FormattingEnabled = True
        Me.ListBox5.ItemHeight = 16
        Me.ListBox5.Location = New System.Drawing.Point(788, 267)
        Me.ListBox5.Name = "ListBox5"
        Me.ListBox5.Size = New System.Drawing.Size(407, 100)
        Me.ListBox5.TabIndex = 7
        Me.ListBox5.Visible = False
        '
        'ListBox6
        '
        Me.ListBox6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ListBox6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListBox6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListBox6.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold)
        Me.ListBox6.FormattingEnabled = True
        Me.ListBox6.HorizontalScrollbar = True
        Me.ListBox6.ItemHeight = 18
        Me.ListBox6.Location = New System.Drawing.Point(1020, 65)
        Me.ListBox6.Name = "ListBox6"
        Me.ListBox6.Size = New System.Drawing.Size(134, 200)
        Me.ListBox6.TabIndex = 8
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label1.Font = New System.Drawing.Font("Courier New", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(1160, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 22)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Label1"
        '
        'ListBox7
        '
        Me.ListBox7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ListBox7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListBox7.Enabled = False
        Me.ListBox7.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold)
        Me.ListBox7.FormattingEnabled = True
        Me.ListBox7.HorizontalScrollbar = True
        Me.ListBox7.ItemHeight = 18
        Me.ListBox7.Location = New System.Drawing.Point(927, 65)
        Me.ListBox7.Name = "ListBox7"
        Me.ListBox7.Size = New System.Drawing.Size(87, 200)
        Me.ListBox7.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(503, 326)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(264, 96)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "Attendere , prego..."
        Me.Label7.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label8.Location = New System.Drawing.Point(803, 46)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(118, 18)
        Me.Label8.TabIndex = 26
        Me.Label8.Text = "Planimetrie"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label9.Location = New System.Drawing.Point(940, 47)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(58, 18)
        Me.Label9.TabIndex = 27
        Me.Label9.Text = "Scala"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label10.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label10.Location = New System.Drawing.Point(1031, 47)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(88, 18)
        Me.Label10.TabIndex = 28
        Me.Label10.Text = "Poligoni"
        '
        'DataGridView1
        '
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(12, 47)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.Size = New System.Drawing.Size(778, 475)
        Me.DataGridView1.TabIndex = 29
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Button1.Location = New System.Drawing.Point(1163, 100)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(135, 161)
        Me.Button1.TabIndex = 30
        Me.Button1.Text = "Edita Elenco Subalterni (C.E.S.)"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripSeparator9, Me.ToolStripLabel3, Me.ToolStripSeparator7, Me.ToolStripButton5, Me.ToolStripSeparator8, Me.ToolStripButton2, Me.ToolStripSeparator4, Me.ToolStripLabel2, Me.ToolStripLabel6, Me.ToolStripSeparator5, Me.ToolStripLabel4, Me.ToolStripLabel5, Me.ToolStripSeparator1, Me.ToolStripLabel1, Me.ToolStripSeparator6, Me.ToolStripLabel7})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 549)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1310, 25)
        Me.ToolStrip1.TabIndex = 31
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Image = CType(resources.GetObject("ToolStripLabel3.Image"), System.Drawing.Image)
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(16, 22)
        Me.ToolStripLabel3.ToolTipText = "scatta una foto"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton5.Image = CType(resources.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton5.Text = "ToolStripButton5"
        Me.ToolStripButton5.ToolTipText = "Attiva Docfa"
        Me.ToolStripButton5.Visible = False
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(129, 22)
        Me.ToolStripButton2.Text = "Modifica con Paint"
        Me.ToolStripButton2.Visible = False
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(76, 22)
        Me.ToolStripLabel2.Text = "Dimensione:"
        '
        'ToolStripLabel6
        '
        Me.ToolStripLabel6.Name = "ToolStripLabel6"
        Me.ToolStripLabel6.Size = New System.Drawing.Size(69, 22)
        Me.ToolStripLabel6.Text = "Dimensioni"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(73, 22)
        Me.ToolStripLabel4.Text = "Risoluzione:"
        '
        'ToolStripLabel5
        '
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        Me.ToolStripLabel5.Size = New System.Drawing.Size(38, 22)
        Me.ToolStripLabel5.Text = "1 bpp"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(93, 22)
        Me.ToolStripLabel1.Text = "ToolStripLabel1"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel7
        '
        Me.ToolStripLabel7.Name = "ToolStripLabel7"
        Me.ToolStripLabel7.Size = New System.Drawing.Size(93, 22)
        Me.ToolStripLabel7.Text = "ToolStripLabel7"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Courier New", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(1160, 70)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 22)
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "Label2"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        Me.ToolStripButton1.ToolTipText = "Torna a JalraTro;appa"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 25)
        '
        'Form6
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1310, 574)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ListBox7)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ListBox6)
        Me.Controls.Add(Me.ListBox5)
        Me.Controls.Add(Me.ListBox4)
        Me.Controls.Add(Me.ListBox3)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ListBox2)
        Me.Controls.Add(Me.MenuStrip1)
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(1326, 613)
        Me.Name = "Form6"
        Me.Text = "OK_OmniaDocfa - Planimetrie Docfa e  servizi Docfa"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ListBox2 As ListBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents ToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents FolderBrowserDialog2 As FolderBrowserDialog
    Friend WithEvents ListBox3 As ListBox
    Friend WithEvents ListBox4 As ListBox
    Friend WithEvents ListBox5 As ListBox
    Friend WithEvents ListBox6 As ListBox
    Friend WithEvents ToolStripMenuItem3 As ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents RisorseToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ComuniToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ProvinceToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Comuni1ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TecniciToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents StradarioToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EsportaListaPraticheToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AggiornamentiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CopiaImmagineToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Label1 As Label
    Friend WithEvents ToolStripMenuItem4 As ToolStripMenuItem
    Friend WithEvents ListBox7 As ListBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents ToolStripComboBox1 As ToolStripComboBox
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents DC3TOPDFToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Button1 As Button
    Friend WithEvents UtilityToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ScaricoDocfaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ScaricaArchiviProvincialiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ConsistoToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents DocfaBackupToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CESCompilaElencoSubalterniToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ChiudiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As ToolStripMenuItem
    Friend WithEvents AggiungimiAlDesckToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ToolStripButton5 As ToolStripButton
    Friend WithEvents Label2 As Label
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ToolStripLabel3 As ToolStripLabel
    Friend WithEvents ToolStripLabel6 As ToolStripLabel
    Friend WithEvents ToolStripButton2 As ToolStripButton
    Friend WithEvents ToolStripLabel5 As ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents RecuperaNomeDocfaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem5 As ToolStripMenuItem
    Friend WithEvents ToolStripLabel1 As ToolStripLabel
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents ToolStripLabel2 As ToolStripLabel
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents ToolStripLabel4 As ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripLabel7 As ToolStripLabel
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Friend WithEvents ToolStripButton1 As ToolStripButton
    Friend WithEvents ToolStripSeparator9 As ToolStripSeparator
End Class
