<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ElencoPunti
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ElencoPunti))
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.DescrizioneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QuotaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlanimetricoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AltimetricoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LayerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BloccaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SbloccaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CongelaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelezionaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColoreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HFontToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FontToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(1430, 692)
        Me.DataGridView1.TabIndex = 21
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 667)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1430, 25)
        Me.ToolStrip1.TabIndex = 22
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(101, 22)
        Me.ToolStripButton1.Text = "Salva e Chiudi"
        Me.ToolStripButton1.ToolTipText = "Aggiorna Scala Immagine su Estratto"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton2.ToolTipText = "Scatta una foto"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.MenuStrip1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DescrizioneToolStripMenuItem, Me.HSToolStripMenuItem, Me.HPToolStripMenuItem, Me.QuotaToolStripMenuItem, Me.PlanimetricoToolStripMenuItem, Me.AltimetricoToolStripMenuItem, Me.LayerToolStripMenuItem, Me.BloccaToolStripMenuItem, Me.SbloccaToolStripMenuItem, Me.CongelaToolStripMenuItem, Me.SelezionaToolStripMenuItem, Me.ColoreToolStripMenuItem, Me.HFontToolStripMenuItem, Me.FontToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(9, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(1430, 29)
        Me.MenuStrip1.TabIndex = 23
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'DescrizioneToolStripMenuItem
        '
        Me.DescrizioneToolStripMenuItem.Name = "DescrizioneToolStripMenuItem"
        Me.DescrizioneToolStripMenuItem.Size = New System.Drawing.Size(79, 20)
        Me.DescrizioneToolStripMenuItem.Text = "Descrizione"
        '
        'HSToolStripMenuItem
        '
        Me.HSToolStripMenuItem.Name = "HSToolStripMenuItem"
        Me.HSToolStripMenuItem.Size = New System.Drawing.Size(34, 20)
        Me.HSToolStripMenuItem.Text = "HS"
        '
        'HPToolStripMenuItem
        '
        Me.HPToolStripMenuItem.Name = "HPToolStripMenuItem"
        Me.HPToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.HPToolStripMenuItem.Text = "HP"
        '
        'QuotaToolStripMenuItem
        '
        Me.QuotaToolStripMenuItem.Name = "QuotaToolStripMenuItem"
        Me.QuotaToolStripMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.QuotaToolStripMenuItem.Text = "Quota"
        '
        'PlanimetricoToolStripMenuItem
        '
        Me.PlanimetricoToolStripMenuItem.Name = "PlanimetricoToolStripMenuItem"
        Me.PlanimetricoToolStripMenuItem.Size = New System.Drawing.Size(86, 20)
        Me.PlanimetricoToolStripMenuItem.Text = "Planimetrico"
        '
        'AltimetricoToolStripMenuItem
        '
        Me.AltimetricoToolStripMenuItem.Name = "AltimetricoToolStripMenuItem"
        Me.AltimetricoToolStripMenuItem.Size = New System.Drawing.Size(78, 20)
        Me.AltimetricoToolStripMenuItem.Text = "Altimetrico"
        '
        'LayerToolStripMenuItem
        '
        Me.LayerToolStripMenuItem.Name = "LayerToolStripMenuItem"
        Me.LayerToolStripMenuItem.Size = New System.Drawing.Size(47, 20)
        Me.LayerToolStripMenuItem.Text = "Layer"
        '
        'BloccaToolStripMenuItem
        '
        Me.BloccaToolStripMenuItem.Name = "BloccaToolStripMenuItem"
        Me.BloccaToolStripMenuItem.Size = New System.Drawing.Size(54, 20)
        Me.BloccaToolStripMenuItem.Text = "Blocca"
        '
        'SbloccaToolStripMenuItem
        '
        Me.SbloccaToolStripMenuItem.Name = "SbloccaToolStripMenuItem"
        Me.SbloccaToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.SbloccaToolStripMenuItem.Text = "Sblocca"
        '
        'CongelaToolStripMenuItem
        '
        Me.CongelaToolStripMenuItem.Name = "CongelaToolStripMenuItem"
        Me.CongelaToolStripMenuItem.Size = New System.Drawing.Size(63, 20)
        Me.CongelaToolStripMenuItem.Text = "Congela"
        '
        'SelezionaToolStripMenuItem
        '
        Me.SelezionaToolStripMenuItem.Name = "SelezionaToolStripMenuItem"
        Me.SelezionaToolStripMenuItem.Size = New System.Drawing.Size(68, 20)
        Me.SelezionaToolStripMenuItem.Text = "Seleziona"
        '
        'ColoreToolStripMenuItem
        '
        Me.ColoreToolStripMenuItem.Name = "ColoreToolStripMenuItem"
        Me.ColoreToolStripMenuItem.Size = New System.Drawing.Size(54, 20)
        Me.ColoreToolStripMenuItem.Text = "Colore"
        Me.ColoreToolStripMenuItem.ToolTipText = "Cambia Colore"
        '
        'HFontToolStripMenuItem
        '
        Me.HFontToolStripMenuItem.Name = "HFontToolStripMenuItem"
        Me.HFontToolStripMenuItem.Size = New System.Drawing.Size(57, 20)
        Me.HFontToolStripMenuItem.Text = "H_Font"
        '
        'FontToolStripMenuItem
        '
        Me.FontToolStripMenuItem.Name = "FontToolStripMenuItem"
        Me.FontToolStripMenuItem.Size = New System.Drawing.Size(43, 20)
        Me.FontToolStripMenuItem.Text = "Font"
        '
        'ElencoPunti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1430, 692)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MinimizeBox = False
        Me.Name = "ElencoPunti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ElencoPunti"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents DescrizioneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QuotaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlanimetricoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AltimetricoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LayerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BloccaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SbloccaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CongelaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelezionaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColoreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HFontToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FontToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
