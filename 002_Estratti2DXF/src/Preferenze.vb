''' <summary>
''' Edits the flags of the shared configuration. On load it rereads the file, shows each 1/0 flag as
''' a check box and clamps the pixel count between 0 and the control's maximum. OK turns each check
''' back into 1 or 0 and lays the twelve values into SplitConfig in slot order. Slot 5 is written
''' back as it was, and the pixel count goes to slot 11. The form then saves through
''' SalvaConfigurazione and closes with DialogResult.OK. Closing any other way saves nothing, though
''' the globals already hold the values reread on load.
''' </summary>
Public Class Preferenze
    ' The preferences of ESTRATTI2DXF.TXT (StartupPath) that CaricaConfigurazione reads: one box
    ' a field; Salva writes every field back through SalvaConfigurazione.

    Private Sub Preferenze_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CaricaConfigurazione()
        CheckEliminaCartiglio.Checked = EliminaCartiglioSINO = 1
        CheckVisualizzaContorno.Checked = VisualizzaContorno = 1
        CheckApreDXF.Checked = ApreDXFSINO = 1
        CheckGeorefEstrattoTXT.Checked = GeorefEstrattoTXTSiNo = 1
        CheckLayerParticelle.Checked = LayerParticelle = 1
        CheckMostraPreferenze.Checked = MostraPreferenzeSINO = 1
        CheckMantieniTemporanei.Checked = MantieniTemporanei = 1
        CheckChiediConfermaOCR.Checked = ChiediConfermaOCRSINO = 1
        CheckChiediNomeDXF.Checked = ChiediNomeDXF = 1
        CheckVisualizzaAnteprima.Checked = VisualizzaAnteprima = 1
        NumeroPixel.Value = Math.Max(0, Math.Min(NumeroPixel.Maximum, PixelParametri))
    End Sub

    Private Sub BottoneOK_Click(sender As Object, e As EventArgs) Handles BottoneOK.Click
        EliminaCartiglioSINO = If(CheckEliminaCartiglio.Checked, 1, 0)
        VisualizzaContorno = If(CheckVisualizzaContorno.Checked, 1, 0)
        ApreDXFSINO = If(CheckApreDXF.Checked, 1, 0)
        GeorefEstrattoTXTSiNo = If(CheckGeorefEstrattoTXT.Checked, 1, 0)
        LayerParticelle = If(CheckLayerParticelle.Checked, 1, 0)
        MostraPreferenzeSINO = If(CheckMostraPreferenze.Checked, 1, 0)
        MantieniTemporanei = If(CheckMantieniTemporanei.Checked, 1, 0)
        ChiediConfermaOCRSINO = If(CheckChiediConfermaOCR.Checked, 1, 0)
        ChiediNomeDXF = If(CheckChiediNomeDXF.Checked, 1, 0)
        VisualizzaAnteprima = If(CheckVisualizzaAnteprima.Checked, 1, 0)
        Dim Valori() As Object = {EliminaCartiglioSINO, VisualizzaContorno, ApreDXFSINO, GeorefEstrattoTXTSiNo, LayerParticelle,
                                  SplitConfig(5), MostraPreferenzeSINO, MantieniTemporanei, ChiediConfermaOCRSINO, ChiediNomeDXF,
                                  VisualizzaAnteprima, CInt(NumeroPixel.Value)}
        For i = 0 To 11
            SplitConfig(i) = CStr(Valori(i))
        Next
        SalvaConfigurazione()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
End Class
