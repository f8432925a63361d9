Partial Class Form9
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As Label
    Friend WithEvents ListBox2 As ListBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label6 As Label
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ToolStripButton7 As ToolStripButton
    Friend WithEvents ListBox3 As ListBox
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents Label4 As Label
    Friend WithEvents ToolStrip2 As ToolStrip
    Friend WithEvents ToolStripButton15 As ToolStripButton
    Friend WithEvents ToolStripButton2 As ToolStripButton
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents ToolStripButton19 As ToolStripButton
    Friend WithEvents ToolStripButton21 As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ListBox4 As ListBox
    Friend WithEvents ListBox5 As ListBox
    Friend WithEvents ListBox6 As ListBox
    Friend WithEvents Label7 As Label
    Friend WithEvents ListBox7 As ListBox
    Friend WithEvents ToolStripButton29 As ToolStripButton
    Friend WithEvents ListBox1 As ListBox
    Friend WithEvents Label10 As Label
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents ToolStripButton33 As ToolStripButton
    Friend WithEvents Label11 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents ToolStripButton4 As ToolStripButton
    Friend WithEvents ToolStripButton20 As ToolStripButton
    Friend WithEvents ToolStripButton26 As ToolStripButton
    Friend WithEvents Label15 As Label
    Friend WithEvents ToolStripButton28 As ToolStripButton
    Friend WithEvents Label17 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents ToolStripButton6 As ToolStripDropDownButton
    Friend WithEvents ArchiviaParticelleToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ArchiviaDitteSuEstrattoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripButton3 As ToolStripDropDownButton
    Friend WithEvents ModificaEMPToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ImmaginePNGToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RendiAutoallestitoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EliminaGeometriaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripButton27 As ToolStripDropDownButton
    Friend WithEvents AttivaPregeoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AssociaProvinciaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DuplicaEstrattoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PregeoEstrattiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NuovaCartellaEstrattiToolStripMenuItem As ToolStripMenuItem

    ''' <summary>
    ''' Builds every control declared in Form9.vb and here. Only their names and types survive, so the layout
    ''' is the one Form9_Resize keeps (ListBox1 | ListBox5 over PictureBox1 | ListBox2 | ListBox6 over ListBox7,
    ''' ToolStrip2 upright on the right, ToolStrip1 at the bottom), each drop-down holds the menu items declared
    ''' after it, and the texts are those of the item names.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.CopiaEstrattoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IncollaEstrattiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArchiviaTuttoSuASEDMToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RinominaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RifareCopiaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZipCartellaCopiaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ELIMINAESTRATTOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ListBox3 = New System.Windows.Forms.ListBox()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton15 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.ToolStripButton19 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton21 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ListBox4 = New System.Windows.Forms.ListBox()
        Me.ListBox5 = New System.Windows.Forms.ListBox()
        Me.ListBox6 = New System.Windows.Forms.ListBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ListBox7 = New System.Windows.Forms.ListBox()
        Me.ToolStripButton29 = New System.Windows.Forms.ToolStripButton()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton33 = New System.Windows.Forms.ToolStripButton()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton20 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton26 = New System.Windows.Forms.ToolStripButton()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ToolStripButton28 = New System.Windows.Forms.ToolStripButton()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ArchiviaParticelleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArchiviaDitteSuEstrattoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ModificaEMPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImmaginePNGToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RendiAutoallestitoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminaGeometriaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton27 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.AttivaPregeoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AssociaProvinciaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DuplicaEstrattoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PregeoEstrattiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NuovaCartellaEstrattiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1 (the folder of the extracts; a click chooses another)
        '
        Me.Label1.AutoSize = True
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(10, 10)
        Me.Label1.Name = "Label1"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(10, 35)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Provincia : "
        '
        'Label2, Label4, Label5, Label6, Label11, Label15
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(220, 10)
        Me.Label2.Name = "Label2"
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(220, 35)
        Me.Label4.Name = "Label4"
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(400, 10)
        Me.Label5.Name = "Label5"
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(400, 35)
        Me.Label6.Name = "Label6"
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(600, 10)
        Me.Label11.Name = "Label11"
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(600, 35)
        Me.Label15.Name = "Label15"
        '
        'ListBox1 (the extracts, "NAME.PNG"; sorted, so a copy with the next number follows its original)
        '
        Me.ListBox1.Location = New System.Drawing.Point(10, 60)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(200, 680)
        Me.ListBox1.Sorted = True
        Me.ListBox1.TabIndex = 0
        '
        'ListBox5
        '
        Me.ListBox5.Location = New System.Drawing.Point(220, 60)
        Me.ListBox5.Name = "ListBox5"
        Me.ListBox5.Size = New System.Drawing.Size(300, 95)
        Me.ListBox5.TabIndex = 1
        '
        'PictureBox1 (the PNG of the extract)
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(220, 165)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(300, 560)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabStop = False
        '
        'ListBox2 (the EMP of the extract; shown once an extract is chosen)
        '
        Me.ListBox2.HorizontalScrollbar = True
        Me.ListBox2.Location = New System.Drawing.Point(530, 60)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(300, 680)
        Me.ListBox2.TabIndex = 2
        Me.ListBox2.Visible = False
        '
        'Label3, Label7, ListBox6, ListBox7, Label10, Label17 (right column)
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(840, 10)
        Me.Label3.Name = "Label3"
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(840, 35)
        Me.Label7.Name = "Label7"
        Me.ListBox6.HorizontalScrollbar = True
        Me.ListBox6.Location = New System.Drawing.Point(840, 60)
        Me.ListBox6.Name = "ListBox6"
        Me.ListBox6.Size = New System.Drawing.Size(300, 200)
        Me.ListBox6.TabIndex = 3
        Me.ListBox7.HorizontalScrollbar = True
        Me.ListBox7.Location = New System.Drawing.Point(840, 270)
        Me.ListBox7.Name = "ListBox7"
        Me.ListBox7.Size = New System.Drawing.Size(300, 420)
        Me.ListBox7.TabIndex = 4
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(840, 700)
        Me.Label10.Name = "Label10"
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(1100, 700)
        Me.Label17.Name = "Label17"
        '
        'ListBox3, ListBox4 (used by no code)
        '
        Me.ListBox3.Location = New System.Drawing.Point(10, 60)
        Me.ListBox3.Name = "ListBox3"
        Me.ListBox3.Visible = False
        Me.ListBox4.Location = New System.Drawing.Point(10, 60)
        Me.ListBox4.Name = "ListBox4"
        Me.ListBox4.Visible = False
        '
        'ToolStripButton3 (the chosen extract)
        '
        Me.ToolStripButton3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ModificaEMPToolStripMenuItem, Me.ImmaginePNGToolStripMenuItem, Me.RendiAutoallestitoToolStripMenuItem, Me.EliminaGeometriaToolStripMenuItem})
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Text = "Estratto"
        Me.ModificaEMPToolStripMenuItem.Name = "ModificaEMPToolStripMenuItem"
        Me.ModificaEMPToolStripMenuItem.Text = "Modifica EMP"
        Me.ImmaginePNGToolStripMenuItem.Name = "ImmaginePNGToolStripMenuItem"
        Me.ImmaginePNGToolStripMenuItem.Text = "Immagine PNG"
        Me.RendiAutoallestitoToolStripMenuItem.Name = "RendiAutoallestitoToolStripMenuItem"
        Me.RendiAutoallestitoToolStripMenuItem.Text = "Rendi Autoallestito"
        Me.EliminaGeometriaToolStripMenuItem.Name = "EliminaGeometriaToolStripMenuItem"
        Me.EliminaGeometriaToolStripMenuItem.Text = "Elimina Geometria"
        '
        'ToolStripButton10 (copy, paste, archive, rename, delete)
        '
        Me.ToolStripButton10.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopiaEstrattoToolStripMenuItem, Me.IncollaEstrattiToolStripMenuItem, Me.ArchiviaTuttoSuASEDMToolStripMenuItem, Me.RinominaToolStripMenuItem, Me.RifareCopiaToolStripMenuItem, Me.ZipCartellaCopiaToolStripMenuItem, Me.ToolStripSeparator1, Me.ELIMINAESTRATTOToolStripMenuItem})
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Text = "Copia"
        Me.CopiaEstrattoToolStripMenuItem.Name = "CopiaEstrattoToolStripMenuItem"
        Me.CopiaEstrattoToolStripMenuItem.Text = "Copia Estratto"
        Me.IncollaEstrattiToolStripMenuItem.Name = "IncollaEstrattiToolStripMenuItem"
        Me.IncollaEstrattiToolStripMenuItem.Text = "Incolla Estratti"
        Me.ArchiviaTuttoSuASEDMToolStripMenuItem.Name = "ArchiviaTuttoSuASEDMToolStripMenuItem"
        Me.ArchiviaTuttoSuASEDMToolStripMenuItem.Text = "Archivia tutto su ASEDM"
        Me.RinominaToolStripMenuItem.Name = "RinominaToolStripMenuItem"
        Me.RinominaToolStripMenuItem.Text = "Rinomina"
        Me.RifareCopiaToolStripMenuItem.Name = "RifareCopiaToolStripMenuItem"
        Me.RifareCopiaToolStripMenuItem.Text = "Rifare Copia"
        Me.ZipCartellaCopiaToolStripMenuItem.Name = "ZipCartellaCopiaToolStripMenuItem"
        Me.ZipCartellaCopiaToolStripMenuItem.Text = "Zip Cartella Copia"
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ELIMINAESTRATTOToolStripMenuItem.Name = "ELIMINAESTRATTOToolStripMenuItem"
        Me.ELIMINAESTRATTOToolStripMenuItem.Text = "ELIMINA ESTRATTO"
        '
        'ToolStripButton6 (archives of the chosen extract)
        '
        Me.ToolStripButton6.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchiviaParticelleToolStripMenuItem, Me.ArchiviaDitteSuEstrattoToolStripMenuItem})
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Text = "Archivia"
        Me.ArchiviaParticelleToolStripMenuItem.Name = "ArchiviaParticelleToolStripMenuItem"
        Me.ArchiviaParticelleToolStripMenuItem.Text = "Archivia Particelle"
        Me.ArchiviaDitteSuEstrattoToolStripMenuItem.Name = "ArchiviaDitteSuEstrattoToolStripMenuItem"
        Me.ArchiviaDitteSuEstrattoToolStripMenuItem.Text = "Archivia Ditte su Estratto"
        '
        'ToolStripButton27 (Pregeo)
        '
        Me.ToolStripButton27.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AttivaPregeoToolStripMenuItem, Me.AssociaProvinciaToolStripMenuItem, Me.DuplicaEstrattoToolStripMenuItem, Me.PregeoEstrattiToolStripMenuItem, Me.NuovaCartellaEstrattiToolStripMenuItem})
        Me.ToolStripButton27.Name = "ToolStripButton27"
        Me.ToolStripButton27.Text = "Pregeo"
        Me.AttivaPregeoToolStripMenuItem.Name = "AttivaPregeoToolStripMenuItem"
        Me.AttivaPregeoToolStripMenuItem.Text = "Attiva Pregeo"
        Me.AssociaProvinciaToolStripMenuItem.Name = "AssociaProvinciaToolStripMenuItem"
        Me.AssociaProvinciaToolStripMenuItem.Text = "Associa Provincia"
        Me.DuplicaEstrattoToolStripMenuItem.Name = "DuplicaEstrattoToolStripMenuItem"
        Me.DuplicaEstrattoToolStripMenuItem.Text = "Duplica Estratto"
        Me.PregeoEstrattiToolStripMenuItem.Name = "PregeoEstrattiToolStripMenuItem"
        Me.PregeoEstrattiToolStripMenuItem.Text = "Pregeo Estratti"
        Me.NuovaCartellaEstrattiToolStripMenuItem.Name = "NuovaCartellaEstrattiToolStripMenuItem"
        Me.NuovaCartellaEstrattiToolStripMenuItem.Text = "Nuova Cartella Estratti"
        '
        'ToolStripButton8, 1, 5, 9, 11 and the buttons whose text and code did not survive
        '
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Text = "Importa Estratto"
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Text = "Verifica Estratto"
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Text = "Istantanea"
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Text = "ASEDM"
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.Text = "JalraTroMappa"
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton15.Name = "ToolStripButton15"
        Me.ToolStripButton19.Name = "ToolStripButton19"
        Me.ToolStripButton20.Name = "ToolStripButton20"
        Me.ToolStripButton21.Name = "ToolStripButton21"
        Me.ToolStripButton26.Name = "ToolStripButton26"
        Me.ToolStripButton28.Name = "ToolStripButton28"
        Me.ToolStripButton29.Name = "ToolStripButton29"
        Me.ToolStripButton33.Name = "ToolStripButton33"
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        '
        'ToolStrip2 (upright, on the right)
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Right
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton3, Me.ToolStripButton10, Me.ToolStripButton6, Me.ToolStripButton27, Me.ToolStripSeparator7, Me.ToolStripButton8, Me.ToolStripButton1, Me.ToolStripButton5, Me.ToolStripSeparator8, Me.ToolStripButton9, Me.ToolStripButton11, Me.ToolStripSeparator9, Me.ToolStripButton15, Me.ToolStripButton2, Me.ToolStripButton19, Me.ToolStripButton21, Me.ToolStripSeparator2, Me.ToolStripButton29, Me.ToolStripSeparator6, Me.ToolStripButton33, Me.ToolStripButton4, Me.ToolStripButton20, Me.ToolStripButton26, Me.ToolStripButton28, Me.ToolStripButton12})
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.TabIndex = 5
        '
        'ToolStrip1 (bottom)
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton7, Me.ToolStripSeparator4, Me.ToolStripLabel1, Me.ToolStripSeparator3, Me.ToolStripLabel2, Me.ToolStripSeparator5, Me.ToolStripLabel3})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.TabIndex = 6
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        '
        'Form9
        '
        Me.ClientSize = New System.Drawing.Size(1184, 761)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.ListBox5)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ListBox2)
        Me.Controls.Add(Me.ListBox6)
        Me.Controls.Add(Me.ListBox7)
        Me.Controls.Add(Me.ListBox3)
        Me.Controls.Add(Me.ListBox4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "Form9"
        Me.Text = "Gestione Estratti Wegis"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
