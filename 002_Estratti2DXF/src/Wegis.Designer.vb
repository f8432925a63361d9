<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Wegis
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ListaLayer = New System.Windows.Forms.ListBox()
        Me.ListaEntita = New System.Windows.Forms.ListBox()
        Me.ListaCase = New System.Windows.Forms.ListBox()
        Me.BottoneCXF = New System.Windows.Forms.Button()
        Me.BottoneEMP = New System.Windows.Forms.Button()
        Me.BottoneZIP = New System.Windows.Forms.Button()
        Me.BottoneModulistica = New System.Windows.Forms.Button()
        Me.BottoneProposta = New System.Windows.Forms.Button()
        Me.BottoneVAXPNG = New System.Windows.Forms.Button()
        Me.BottoneVAXPDF = New System.Windows.Forms.Button()
        Me.BottoneVAXPDF2 = New System.Windows.Forms.Button()
        Me.BottoneIncolla = New System.Windows.Forms.Button()
        Me.BottoneP7M = New System.Windows.Forms.Button()
        Me.BottonePreferenze = New System.Windows.Forms.Button()
        Me.BottoneVersione = New System.Windows.Forms.Button()
        Me.TestoEsito = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'ListaLayer
        '
        Me.ListaLayer.Location = New System.Drawing.Point(12, 12)
        Me.ListaLayer.Name = "ListaLayer"
        Me.ListaLayer.Size = New System.Drawing.Size(120, 95)
        Me.ListaLayer.Visible = False
        '
        'ListaEntita
        '
        Me.ListaEntita.Location = New System.Drawing.Point(138, 12)
        Me.ListaEntita.Name = "ListaEntita"
        Me.ListaEntita.Size = New System.Drawing.Size(120, 95)
        Me.ListaEntita.Visible = False
        '
        'ListaCase
        '
        Me.ListaCase.Location = New System.Drawing.Point(264, 12)
        Me.ListaCase.Name = "ListaCase"
        Me.ListaCase.Size = New System.Drawing.Size(120, 95)
        Me.ListaCase.Visible = False
        '
        'BottoneCXF
        '
        Me.BottoneCXF.Location = New System.Drawing.Point(12, 12)
        Me.BottoneCXF.Name = "BottoneCXF"
        Me.BottoneCXF.Size = New System.Drawing.Size(300, 28)
        Me.BottoneCXF.Tag = "CXF2WEGIS"
        Me.BottoneCXF.Text = "Da CXF a DXF + Estratto Wegis Autoallestito"
        '
        'BottoneEMP
        '
        Me.BottoneEMP.Location = New System.Drawing.Point(12, 44)
        Me.BottoneEMP.Name = "BottoneEMP"
        Me.BottoneEMP.Size = New System.Drawing.Size(300, 28)
        Me.BottoneEMP.Tag = "ESTRATTOEMPTODXF"
        Me.BottoneEMP.Text = "Da Estratto WEGIS EMP a DXF"
        '
        'BottoneZIP
        '
        Me.BottoneZIP.Location = New System.Drawing.Point(12, 76)
        Me.BottoneZIP.Name = "BottoneZIP"
        Me.BottoneZIP.Size = New System.Drawing.Size(300, 28)
        Me.BottoneZIP.Tag = "ESTRATTOZIPTODXF"
        Me.BottoneZIP.Text = "Da Estratto WEGIS ZIP a DXF"
        '
        'BottoneModulistica
        '
        Me.BottoneModulistica.Location = New System.Drawing.Point(12, 108)
        Me.BottoneModulistica.Name = "BottoneModulistica"
        Me.BottoneModulistica.Size = New System.Drawing.Size(300, 28)
        Me.BottoneModulistica.Tag = "MODULISTICADXF"
        Me.BottoneModulistica.Text = "Da Estratto in Modulistica a DXF"
        '
        'BottoneProposta
        '
        Me.BottoneProposta.Location = New System.Drawing.Point(12, 140)
        Me.BottoneProposta.Name = "BottoneProposta"
        Me.BottoneProposta.Size = New System.Drawing.Size(300, 28)
        Me.BottoneProposta.Tag = "PROPOSTAMODULISTICADXF"
        Me.BottoneProposta.Text = "Da Proposta in Modulistica a DXF"
        '
        'BottoneVAXPNG
        '
        Me.BottoneVAXPNG.Location = New System.Drawing.Point(12, 172)
        Me.BottoneVAXPNG.Name = "BottoneVAXPNG"
        Me.BottoneVAXPNG.Size = New System.Drawing.Size(300, 28)
        Me.BottoneVAXPNG.Tag = "VAXPNGDXF"
        Me.BottoneVAXPNG.Text = "Da Estratti VAX (PNG) a DXF"
        '
        'BottoneVAXPDF
        '
        Me.BottoneVAXPDF.Location = New System.Drawing.Point(12, 204)
        Me.BottoneVAXPDF.Name = "BottoneVAXPDF"
        Me.BottoneVAXPDF.Size = New System.Drawing.Size(300, 28)
        Me.BottoneVAXPDF.Tag = "VAXPDFDXF"
        Me.BottoneVAXPDF.Text = "Da Estratto VAX (PDF) a DXF"
        '
        'BottoneVAXPDF2
        '
        Me.BottoneVAXPDF2.Location = New System.Drawing.Point(12, 236)
        Me.BottoneVAXPDF2.Name = "BottoneVAXPDF2"
        Me.BottoneVAXPDF2.Size = New System.Drawing.Size(300, 28)
        Me.BottoneVAXPDF2.Tag = "VAXPDF2DXF"
        Me.BottoneVAXPDF2.Text = "Da Estratti VAX (PDF) a DXF - più mappe"
        '
        'BottoneIncolla
        '
        Me.BottoneIncolla.Location = New System.Drawing.Point(12, 268)
        Me.BottoneIncolla.Name = "BottoneIncolla"
        Me.BottoneIncolla.Size = New System.Drawing.Size(300, 28)
        Me.BottoneIncolla.Tag = "INCOLLADAPDF"
        Me.BottoneIncolla.Text = "Da Copia Immagine Estratto PDF a DXF"
        '
        'BottoneP7M
        '
        Me.BottoneP7M.Location = New System.Drawing.Point(12, 300)
        Me.BottoneP7M.Name = "BottoneP7M"
        Me.BottoneP7M.Size = New System.Drawing.Size(300, 28)
        Me.BottoneP7M.Tag = "P7MTODXF"
        Me.BottoneP7M.Text = "Estrai Fogli Catastali da p7m (CXF, DXF)"
        '
        'BottonePreferenze
        '
        Me.BottonePreferenze.Location = New System.Drawing.Point(12, 332)
        Me.BottonePreferenze.Name = "BottonePreferenze"
        Me.BottonePreferenze.Size = New System.Drawing.Size(300, 28)
        Me.BottonePreferenze.Tag = "PREFERENZE"
        Me.BottonePreferenze.Text = "Preferenze"
        '
        'BottoneVersione
        '
        Me.BottoneVersione.Location = New System.Drawing.Point(12, 364)
        Me.BottoneVersione.Name = "BottoneVersione"
        Me.BottoneVersione.Size = New System.Drawing.Size(300, 28)
        Me.BottoneVersione.Tag = ""
        Me.BottoneVersione.Text = "Info Versione"
        '
        'TestoEsito
        '
        Me.TestoEsito.Location = New System.Drawing.Point(324, 12)
        Me.TestoEsito.Multiline = True
        Me.TestoEsito.Name = "TestoEsito"
        Me.TestoEsito.ReadOnly = True
        Me.TestoEsito.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TestoEsito.Size = New System.Drawing.Size(400, 378)
        '
        'Wegis
        '
        Me.ClientSize = New System.Drawing.Size(736, 402)
        Me.Controls.Add(Me.ListaLayer)
        Me.Controls.Add(Me.ListaEntita)
        Me.Controls.Add(Me.ListaCase)
        Me.Controls.Add(Me.BottoneCXF)
        Me.Controls.Add(Me.BottoneEMP)
        Me.Controls.Add(Me.BottoneZIP)
        Me.Controls.Add(Me.BottoneModulistica)
        Me.Controls.Add(Me.BottoneProposta)
        Me.Controls.Add(Me.BottoneVAXPNG)
        Me.Controls.Add(Me.BottoneVAXPDF)
        Me.Controls.Add(Me.BottoneVAXPDF2)
        Me.Controls.Add(Me.BottoneIncolla)
        Me.Controls.Add(Me.BottoneP7M)
        Me.Controls.Add(Me.BottonePreferenze)
        Me.Controls.Add(Me.BottoneVersione)
        Me.Controls.Add(Me.TestoEsito)
        Me.Name = "Wegis"
        Me.Text = "Estratti2DXF"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListaLayer As System.Windows.Forms.ListBox
    Friend WithEvents ListaEntita As System.Windows.Forms.ListBox
    Friend WithEvents ListaCase As System.Windows.Forms.ListBox
    Friend WithEvents BottoneCXF As System.Windows.Forms.Button
    Friend WithEvents BottoneEMP As System.Windows.Forms.Button
    Friend WithEvents BottoneZIP As System.Windows.Forms.Button
    Friend WithEvents BottoneModulistica As System.Windows.Forms.Button
    Friend WithEvents BottoneProposta As System.Windows.Forms.Button
    Friend WithEvents BottoneVAXPNG As System.Windows.Forms.Button
    Friend WithEvents BottoneVAXPDF As System.Windows.Forms.Button
    Friend WithEvents BottoneVAXPDF2 As System.Windows.Forms.Button
    Friend WithEvents BottoneIncolla As System.Windows.Forms.Button
    Friend WithEvents BottoneP7M As System.Windows.Forms.Button
    Friend WithEvents BottonePreferenze As System.Windows.Forms.Button
    Friend WithEvents BottoneVersione As System.Windows.Forms.Button
    Friend WithEvents TestoEsito As System.Windows.Forms.TextBox
End Class
