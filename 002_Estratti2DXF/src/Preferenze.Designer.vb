<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Preferenze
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
        Me.CheckEliminaCartiglio = New System.Windows.Forms.CheckBox()
        Me.CheckVisualizzaContorno = New System.Windows.Forms.CheckBox()
        Me.CheckApreDXF = New System.Windows.Forms.CheckBox()
        Me.CheckGeorefEstrattoTXT = New System.Windows.Forms.CheckBox()
        Me.CheckLayerParticelle = New System.Windows.Forms.CheckBox()
        Me.CheckMostraPreferenze = New System.Windows.Forms.CheckBox()
        Me.CheckMantieniTemporanei = New System.Windows.Forms.CheckBox()
        Me.CheckChiediConfermaOCR = New System.Windows.Forms.CheckBox()
        Me.CheckChiediNomeDXF = New System.Windows.Forms.CheckBox()
        Me.CheckVisualizzaAnteprima = New System.Windows.Forms.CheckBox()
        Me.NumeroPixel = New System.Windows.Forms.NumericUpDown()
        Me.EtichettaPixel = New System.Windows.Forms.Label()
        Me.BottoneOK = New System.Windows.Forms.Button()
        Me.BottoneAnnulla = New System.Windows.Forms.Button()
        CType(Me.NumeroPixel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CheckEliminaCartiglio
        '
        Me.CheckEliminaCartiglio.AutoSize = True
        Me.CheckEliminaCartiglio.Location = New System.Drawing.Point(12, 12)
        Me.CheckEliminaCartiglio.Name = "CheckEliminaCartiglio"
        Me.CheckEliminaCartiglio.Text = "Elimina il cartiglio dell'estratto"
        '
        'CheckVisualizzaContorno
        '
        Me.CheckVisualizzaContorno.AutoSize = True
        Me.CheckVisualizzaContorno.Location = New System.Drawing.Point(12, 38)
        Me.CheckVisualizzaContorno.Name = "CheckVisualizzaContorno"
        Me.CheckVisualizzaContorno.Text = "Disegna il contorno della mappa raster"
        '
        'CheckApreDXF
        '
        Me.CheckApreDXF.AutoSize = True
        Me.CheckApreDXF.Location = New System.Drawing.Point(12, 64)
        Me.CheckApreDXF.Name = "CheckApreDXF"
        Me.CheckApreDXF.Text = "Apri il DXF creato"
        '
        'CheckGeorefEstrattoTXT
        '
        Me.CheckGeorefEstrattoTXT.AutoSize = True
        Me.CheckGeorefEstrattoTXT.Location = New System.Drawing.Point(12, 90)
        Me.CheckGeorefEstrattoTXT.Name = "CheckGeorefEstrattoTXT"
        Me.CheckGeorefEstrattoTXT.Text = "Georeferenzia il PNG dell'estratto (file PGW)"
        '
        'CheckLayerParticelle
        '
        Me.CheckLayerParticelle.AutoSize = True
        Me.CheckLayerParticelle.Location = New System.Drawing.Point(12, 116)
        Me.CheckLayerParticelle.Name = "CheckLayerParticelle"
        Me.CheckLayerParticelle.Text = "Layer delle particelle"
        '
        'CheckMostraPreferenze
        '
        Me.CheckMostraPreferenze.AutoSize = True
        Me.CheckMostraPreferenze.Location = New System.Drawing.Point(12, 142)
        Me.CheckMostraPreferenze.Name = "CheckMostraPreferenze"
        Me.CheckMostraPreferenze.Text = "Mostra le preferenze all'avvio"
        '
        'CheckMantieniTemporanei
        '
        Me.CheckMantieniTemporanei.AutoSize = True
        Me.CheckMantieniTemporanei.Location = New System.Drawing.Point(12, 168)
        Me.CheckMantieniTemporanei.Name = "CheckMantieniTemporanei"
        Me.CheckMantieniTemporanei.Text = "Mantieni i file temporanei"
        '
        'CheckChiediConfermaOCR
        '
        Me.CheckChiediConfermaOCR.AutoSize = True
        Me.CheckChiediConfermaOCR.Location = New System.Drawing.Point(12, 194)
        Me.CheckChiediConfermaOCR.Name = "CheckChiediConfermaOCR"
        Me.CheckChiediConfermaOCR.Text = "Chiedi conferma delle coordinate della mappa"
        '
        'CheckChiediNomeDXF
        '
        Me.CheckChiediNomeDXF.AutoSize = True
        Me.CheckChiediNomeDXF.Location = New System.Drawing.Point(12, 220)
        Me.CheckChiediNomeDXF.Name = "CheckChiediNomeDXF"
        Me.CheckChiediNomeDXF.Text = "Chiedi il nome del DXF"
        '
        'CheckVisualizzaAnteprima
        '
        Me.CheckVisualizzaAnteprima.AutoSize = True
        Me.CheckVisualizzaAnteprima.Location = New System.Drawing.Point(12, 246)
        Me.CheckVisualizzaAnteprima.Name = "CheckVisualizzaAnteprima"
        Me.CheckVisualizzaAnteprima.Text = "Visualizza l'anteprima"
        '
        'EtichettaPixel
        '
        Me.EtichettaPixel.AutoSize = True
        Me.EtichettaPixel.Location = New System.Drawing.Point(12, 276)
        Me.EtichettaPixel.Name = "EtichettaPixel"
        Me.EtichettaPixel.Text = "Parametro pixel"
        '
        'NumeroPixel
        '
        Me.NumeroPixel.Location = New System.Drawing.Point(200, 272)
        Me.NumeroPixel.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumeroPixel.Name = "NumeroPixel"
        Me.NumeroPixel.Size = New System.Drawing.Size(100, 20)
        '
        'BottoneOK
        '
        Me.BottoneOK.Location = New System.Drawing.Point(120, 308)
        Me.BottoneOK.Name = "BottoneOK"
        Me.BottoneOK.Size = New System.Drawing.Size(90, 26)
        Me.BottoneOK.Text = "Salva"
        '
        'BottoneAnnulla
        '
        Me.BottoneAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BottoneAnnulla.Location = New System.Drawing.Point(220, 308)
        Me.BottoneAnnulla.Name = "BottoneAnnulla"
        Me.BottoneAnnulla.Size = New System.Drawing.Size(90, 26)
        Me.BottoneAnnulla.Text = "Annulla"
        '
        'Preferenze
        '
        Me.AcceptButton = Me.BottoneOK
        Me.CancelButton = Me.BottoneAnnulla
        Me.ClientSize = New System.Drawing.Size(360, 346)
        Me.Controls.Add(Me.CheckEliminaCartiglio)
        Me.Controls.Add(Me.CheckVisualizzaContorno)
        Me.Controls.Add(Me.CheckApreDXF)
        Me.Controls.Add(Me.CheckGeorefEstrattoTXT)
        Me.Controls.Add(Me.CheckLayerParticelle)
        Me.Controls.Add(Me.CheckMostraPreferenze)
        Me.Controls.Add(Me.CheckMantieniTemporanei)
        Me.Controls.Add(Me.CheckChiediConfermaOCR)
        Me.Controls.Add(Me.CheckChiediNomeDXF)
        Me.Controls.Add(Me.CheckVisualizzaAnteprima)
        Me.Controls.Add(Me.NumeroPixel)
        Me.Controls.Add(Me.EtichettaPixel)
        Me.Controls.Add(Me.BottoneOK)
        Me.Controls.Add(Me.BottoneAnnulla)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Preferenze"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Preferenze Estratti2DXF"
        CType(Me.NumeroPixel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CheckEliminaCartiglio As System.Windows.Forms.CheckBox
    Friend WithEvents CheckVisualizzaContorno As System.Windows.Forms.CheckBox
    Friend WithEvents CheckApreDXF As System.Windows.Forms.CheckBox
    Friend WithEvents CheckGeorefEstrattoTXT As System.Windows.Forms.CheckBox
    Friend WithEvents CheckLayerParticelle As System.Windows.Forms.CheckBox
    Friend WithEvents CheckMostraPreferenze As System.Windows.Forms.CheckBox
    Friend WithEvents CheckMantieniTemporanei As System.Windows.Forms.CheckBox
    Friend WithEvents CheckChiediConfermaOCR As System.Windows.Forms.CheckBox
    Friend WithEvents CheckChiediNomeDXF As System.Windows.Forms.CheckBox
    Friend WithEvents CheckVisualizzaAnteprima As System.Windows.Forms.CheckBox
    Friend WithEvents NumeroPixel As System.Windows.Forms.NumericUpDown
    Friend WithEvents EtichettaPixel As System.Windows.Forms.Label
    Friend WithEvents BottoneOK As System.Windows.Forms.Button
    Friend WithEvents BottoneAnnulla As System.Windows.Forms.Button
End Class
