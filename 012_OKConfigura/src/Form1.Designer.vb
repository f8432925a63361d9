<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.AzzeraCobfigurazioneJalraTroMappaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AzzeraConfigurazioneJalraTroMappaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditPregeoINIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AttivaPermessiPregeoINIToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VuotaCartellaTempJalraTroMappaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminaTemporaneiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NumeroSerialeDiscoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProgrammaDiPostaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NumeroUnivocoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApriEMPConCADxxToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegistraMsflxgrd32ocxToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton13 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton14 = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListBox1
        '
        Me.ListBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ListBox1.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.HorizontalScrollbar = True
        Me.ListBox1.ItemHeight = 16
        Me.ListBox1.Location = New System.Drawing.Point(12, 96)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(572, 468)
        Me.ListBox1.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 75)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 20)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Il Mio PC"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AzzeraCobfigurazioneJalraTroMappaToolStripMenuItem, Me.NumeroSerialeDiscoToolStripMenuItem, Me.RegistraMsflxgrd32ocxToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(596, 24)
        Me.MenuStrip1.TabIndex = 12
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'AzzeraCobfigurazioneJalraTroMappaToolStripMenuItem
        '
        Me.AzzeraCobfigurazioneJalraTroMappaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AzzeraConfigurazioneJalraTroMappaToolStripMenuItem, Me.EditPregeoINIToolStripMenuItem, Me.AttivaPermessiPregeoINIToolStripMenuItem, Me.VuotaCartellaTempJalraTroMappaToolStripMenuItem, Me.EliminaTemporaneiToolStripMenuItem})
        Me.AzzeraCobfigurazioneJalraTroMappaToolStripMenuItem.Name = "AzzeraCobfigurazioneJalraTroMappaToolStripMenuItem"
        Me.AzzeraCobfigurazioneJalraTroMappaToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.AzzeraCobfigurazioneJalraTroMappaToolStripMenuItem.Text = "File"
        '
        'AzzeraConfigurazioneJalraTroMappaToolStripMenuItem
        '
        Me.AzzeraConfigurazioneJalraTroMappaToolStripMenuItem.Name = "AzzeraConfigurazioneJalraTroMappaToolStripMenuItem"
        Me.AzzeraConfigurazioneJalraTroMappaToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.AzzeraConfigurazioneJalraTroMappaToolStripMenuItem.Text = "Azzera Configurazione JalraTroMappa"
        '
        'EditPregeoINIToolStripMenuItem
        '
        Me.EditPregeoINIToolStripMenuItem.Name = "EditPregeoINIToolStripMenuItem"
        Me.EditPregeoINIToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.EditPregeoINIToolStripMenuItem.Text = "Edit Pregeo.INI"
        '
        'AttivaPermessiPregeoINIToolStripMenuItem
        '
        Me.AttivaPermessiPregeoINIToolStripMenuItem.Name = "AttivaPermessiPregeoINIToolStripMenuItem"
        Me.AttivaPermessiPregeoINIToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.AttivaPermessiPregeoINIToolStripMenuItem.Text = "Attiva Permessi Pregeo.INI"
        '
        'VuotaCartellaTempJalraTroMappaToolStripMenuItem
        '
        Me.VuotaCartellaTempJalraTroMappaToolStripMenuItem.Name = "VuotaCartellaTempJalraTroMappaToolStripMenuItem"
        Me.VuotaCartellaTempJalraTroMappaToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.VuotaCartellaTempJalraTroMappaToolStripMenuItem.Text = "Vuota Cartella Temp JalraTroMappa"
        '
        'EliminaTemporaneiToolStripMenuItem
        '
        Me.EliminaTemporaneiToolStripMenuItem.Name = "EliminaTemporaneiToolStripMenuItem"
        Me.EliminaTemporaneiToolStripMenuItem.Size = New System.Drawing.Size(274, 22)
        Me.EliminaTemporaneiToolStripMenuItem.Text = "Elimina Temporanei nel PC"
        '
        'NumeroSerialeDiscoToolStripMenuItem
        '
        Me.NumeroSerialeDiscoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProgrammaDiPostaToolStripMenuItem, Me.NumeroUnivocoToolStripMenuItem, Me.ApriEMPConCADxxToolStripMenuItem})
        Me.NumeroSerialeDiscoToolStripMenuItem.Name = "NumeroSerialeDiscoToolStripMenuItem"
        Me.NumeroSerialeDiscoToolStripMenuItem.Size = New System.Drawing.Size(122, 20)
        Me.NumeroSerialeDiscoToolStripMenuItem.Text = "Associa Programmi"
        '
        'ProgrammaDiPostaToolStripMenuItem
        '
        Me.ProgrammaDiPostaToolStripMenuItem.Name = "ProgrammaDiPostaToolStripMenuItem"
        Me.ProgrammaDiPostaToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.ProgrammaDiPostaToolStripMenuItem.Text = "Programma di Posta"
        '
        'NumeroUnivocoToolStripMenuItem
        '
        Me.NumeroUnivocoToolStripMenuItem.Name = "NumeroUnivocoToolStripMenuItem"
        Me.NumeroUnivocoToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.NumeroUnivocoToolStripMenuItem.Text = "Numero univoco"
        '
        'ApriEMPConCADxxToolStripMenuItem
        '
        Me.ApriEMPConCADxxToolStripMenuItem.Name = "ApriEMPConCADxxToolStripMenuItem"
        Me.ApriEMPConCADxxToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.ApriEMPConCADxxToolStripMenuItem.Text = "Apri EMP con CADxx"
        Me.ApriEMPConCADxxToolStripMenuItem.Visible = False
        '
        'RegistraMsflxgrd32ocxToolStripMenuItem
        '
        Me.RegistraMsflxgrd32ocxToolStripMenuItem.Name = "RegistraMsflxgrd32ocxToolStripMenuItem"
        Me.RegistraMsflxgrd32ocxToolStripMenuItem.Size = New System.Drawing.Size(131, 20)
        Me.RegistraMsflxgrd32ocxToolStripMenuItem.Text = "Registra MSFlxGrd.oc"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(16, 36)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(305, 17)
        Me.CheckBox1.TabIndex = 13
        Me.CheckBox1.Text = "Azzera Cartella JalraTro\Temp al riavvio di JalraTroMappa"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.ToolStripButton13, Me.ToolStripButton2, Me.ToolStripButton1, Me.ToolStripButton12, Me.ToolStripButton3, Me.ToolStripButton8, Me.ToolStripButton14})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 580)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip2.Size = New System.Drawing.Size(596, 28)
        Me.ToolStrip2.TabIndex = 19
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Overflow = System.Windows.Forms.ToolStripItemOverflow.Always
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 28)
        '
        'ToolStripButton13
        '
        Me.ToolStripButton13.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton13.Image = CType(resources.GetObject("ToolStripButton13.Image"), System.Drawing.Image)
        Me.ToolStripButton13.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton13.Name = "ToolStripButton13"
        Me.ToolStripButton13.Size = New System.Drawing.Size(23, 25)
        Me.ToolStripButton13.Text = "ToolStripButton13"
        Me.ToolStripButton13.ToolTipText = "Aggiungimi sul DESK"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(52, 25)
        Me.ToolStripButton2.Text = "Ricarica"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(42, 25)
        Me.ToolStripButton1.Text = "Copia"
        '
        'ToolStripButton12
        '
        Me.ToolStripButton12.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton12.Image = CType(resources.GetObject("ToolStripButton12.Image"), System.Drawing.Image)
        Me.ToolStripButton12.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.Size = New System.Drawing.Size(46, 25)
        Me.ToolStripButton12.Text = "VBNET"
        Me.ToolStripButton12.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.ToolStripButton12.ToolTipText = "Anteprima Grafica"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(134, 25)
        Me.ToolStripButton3.Text = "JalraTroMappa"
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
        'ToolStripButton14
        '
        Me.ToolStripButton14.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton14.Image = CType(resources.GetObject("ToolStripButton14.Image"), System.Drawing.Image)
        Me.ToolStripButton14.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton14.Name = "ToolStripButton14"
        Me.ToolStripButton14.Size = New System.Drawing.Size(23, 25)
        Me.ToolStripButton14.Text = "Mostra Versione"
        '
        'Form1
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(596, 608)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configura JalraTroMappa"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents AzzeraCobfigurazioneJalraTroMappaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AzzeraConfigurazioneJalraTroMappaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditPregeoINIToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AttivaPermessiPregeoINIToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VuotaCartellaTempJalraTroMappaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NumeroSerialeDiscoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProgrammaDiPostaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents NumeroUnivocoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ApriEMPConCADxxToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RegistraMsflxgrd32ocxToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EliminaTemporaneiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton13 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton14 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton12 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton

End Class
