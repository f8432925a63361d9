<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Layers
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Layers))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.NomeLayerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BloccaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BloccaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SbloccaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CongelareToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CongelaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScongelaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColoreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TratteggioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContinuaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TratteggioToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PunteggiataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PuntoLineaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PuntoPuntoLineaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpessoreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FontToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DescrizioneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CorrenteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripButton4})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 333)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(888, 25)
        Me.ToolStrip1.TabIndex = 16
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(62, 22)
        Me.ToolStripButton1.Text = "Chiudi"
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
        Me.ToolStripButton2.Text = "ToolStripButton2"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(107, 22)
        Me.ToolStripButton4.Text = "Aggiungi Layer"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NomeLayerToolStripMenuItem, Me.BloccaToolStripMenuItem, Me.CongelareToolStripMenuItem, Me.ColoreToolStripMenuItem, Me.TratteggioToolStripMenuItem, Me.SpessoreToolStripMenuItem, Me.FontToolStripMenuItem, Me.DescrizioneToolStripMenuItem, Me.CorrenteToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(888, 24)
        Me.MenuStrip1.TabIndex = 46
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'NomeLayerToolStripMenuItem
        '
        Me.NomeLayerToolStripMenuItem.Name = "NomeLayerToolStripMenuItem"
        Me.NomeLayerToolStripMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.NomeLayerToolStripMenuItem.Text = "Nome"
        '
        'BloccaToolStripMenuItem
        '
        Me.BloccaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BloccaToolStripMenuItem1, Me.SbloccaToolStripMenuItem})
        Me.BloccaToolStripMenuItem.Name = "BloccaToolStripMenuItem"
        Me.BloccaToolStripMenuItem.Size = New System.Drawing.Size(64, 20)
        Me.BloccaToolStripMenuItem.Text = "Bloccare"
        '
        'BloccaToolStripMenuItem1
        '
        Me.BloccaToolStripMenuItem1.Name = "BloccaToolStripMenuItem1"
        Me.BloccaToolStripMenuItem1.Size = New System.Drawing.Size(115, 22)
        Me.BloccaToolStripMenuItem1.Text = "Blocca"
        '
        'SbloccaToolStripMenuItem
        '
        Me.SbloccaToolStripMenuItem.Name = "SbloccaToolStripMenuItem"
        Me.SbloccaToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.SbloccaToolStripMenuItem.Text = "Sblocca"
        '
        'CongelareToolStripMenuItem
        '
        Me.CongelareToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CongelaToolStripMenuItem, Me.ScongelaToolStripMenuItem})
        Me.CongelareToolStripMenuItem.Name = "CongelareToolStripMenuItem"
        Me.CongelareToolStripMenuItem.Size = New System.Drawing.Size(73, 20)
        Me.CongelareToolStripMenuItem.Text = "Congelare"
        '
        'CongelaToolStripMenuItem
        '
        Me.CongelaToolStripMenuItem.Name = "CongelaToolStripMenuItem"
        Me.CongelaToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.CongelaToolStripMenuItem.Text = "Congela"
        '
        'ScongelaToolStripMenuItem
        '
        Me.ScongelaToolStripMenuItem.Name = "ScongelaToolStripMenuItem"
        Me.ScongelaToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.ScongelaToolStripMenuItem.Text = "Scongela"
        '
        'ColoreToolStripMenuItem
        '
        Me.ColoreToolStripMenuItem.Name = "ColoreToolStripMenuItem"
        Me.ColoreToolStripMenuItem.Size = New System.Drawing.Size(54, 20)
        Me.ColoreToolStripMenuItem.Text = "Colore"
        '
        'TratteggioToolStripMenuItem
        '
        Me.TratteggioToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContinuaToolStripMenuItem, Me.TratteggioToolStripMenuItem1, Me.PunteggiataToolStripMenuItem, Me.PuntoLineaToolStripMenuItem, Me.PuntoPuntoLineaToolStripMenuItem})
        Me.TratteggioToolStripMenuItem.Name = "TratteggioToolStripMenuItem"
        Me.TratteggioToolStripMenuItem.Size = New System.Drawing.Size(72, 20)
        Me.TratteggioToolStripMenuItem.Text = "Tratteggio"
        '
        'ContinuaToolStripMenuItem
        '
        Me.ContinuaToolStripMenuItem.Name = "ContinuaToolStripMenuItem"
        Me.ContinuaToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.ContinuaToolStripMenuItem.Text = "Continua = 0"
        '
        'TratteggioToolStripMenuItem1
        '
        Me.TratteggioToolStripMenuItem1.Name = "TratteggioToolStripMenuItem1"
        Me.TratteggioToolStripMenuItem1.Size = New System.Drawing.Size(194, 22)
        Me.TratteggioToolStripMenuItem1.Text = "Tratteggiata = 1"
        '
        'PunteggiataToolStripMenuItem
        '
        Me.PunteggiataToolStripMenuItem.Name = "PunteggiataToolStripMenuItem"
        Me.PunteggiataToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.PunteggiataToolStripMenuItem.Text = "Punteggiata = 2"
        '
        'PuntoLineaToolStripMenuItem
        '
        Me.PuntoLineaToolStripMenuItem.Name = "PuntoLineaToolStripMenuItem"
        Me.PuntoLineaToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.PuntoLineaToolStripMenuItem.Text = "Tratto Punto = 3"
        '
        'PuntoPuntoLineaToolStripMenuItem
        '
        Me.PuntoPuntoLineaToolStripMenuItem.Name = "PuntoPuntoLineaToolStripMenuItem"
        Me.PuntoPuntoLineaToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.PuntoPuntoLineaToolStripMenuItem.Text = "Tratto Punto Punto = 4"
        '
        'SpessoreToolStripMenuItem
        '
        Me.SpessoreToolStripMenuItem.Name = "SpessoreToolStripMenuItem"
        Me.SpessoreToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.SpessoreToolStripMenuItem.Text = "Spessore"
        '
        'FontToolStripMenuItem
        '
        Me.FontToolStripMenuItem.Name = "FontToolStripMenuItem"
        Me.FontToolStripMenuItem.Size = New System.Drawing.Size(43, 20)
        Me.FontToolStripMenuItem.Text = "Font"
        '
        'DescrizioneToolStripMenuItem
        '
        Me.DescrizioneToolStripMenuItem.Name = "DescrizioneToolStripMenuItem"
        Me.DescrizioneToolStripMenuItem.Size = New System.Drawing.Size(79, 20)
        Me.DescrizioneToolStripMenuItem.Text = "Descrizione"
        '
        'CorrenteToolStripMenuItem
        '
        Me.CorrenteToolStripMenuItem.Name = "CorrenteToolStripMenuItem"
        Me.CorrenteToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.CorrenteToolStripMenuItem.Text = "Corrente"
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(12, 27)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(864, 303)
        Me.DataGridView1.TabIndex = 47
        '
        'Layers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(888, 358)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Layers"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Layers"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents NomeLayerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BloccaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BloccaToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SbloccaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CongelareToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CongelaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScongelaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColoreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TratteggioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContinuaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TratteggioToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PunteggiataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PuntoLineaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PuntoPuntoLineaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpessoreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FontToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DescrizioneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents CorrenteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
End Class
