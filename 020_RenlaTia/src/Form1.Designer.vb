<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StampaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DuplicaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ChiudiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StampaRasterEStrattoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolStripMenuItem24 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportaFileCSVTXTPNEQDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportaEstrattoSMPDiPregeoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IncollaDaFoglioDiCalcoloToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolStripStatusLabel6 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel7 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripMenuItem25 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem33 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GestioneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem28 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem37 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem36 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem38 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem39 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminaSelezioneToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpostaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.IMMAGINIToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NuovaImmagineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.PuntoToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.IncollaDaDioptraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem40 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem42 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ParallelaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.EliminaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.NodoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AperturaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PiedeToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.IncrocioToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BilateraToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MedioToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.SquadroToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopiaPerFoglioDiCalcoloToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem44 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem45 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem46 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisegnaTriangoloFiducialeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisegnaSchemaLibrettoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FinestraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TuttoToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.StazioniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StazionePuntiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PuntiFiducialiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EscludiPuntiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.GPSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DescrizioneToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TuttiIPuntiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.MantieniSoloIPuntiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Punti100ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PuntiNONNumericiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
        Me.CONTORNI7ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NuovoContornoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DistanzaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem34 = New System.Windows.Forms.ToolStripMenuItem()
        Me.InquadramentoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SERIEToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllineataToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LineareToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RettangolareToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CircolareToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PuntiInArcoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.RototraslazioneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ParallelaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem50 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator29 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem52 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AngoloToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AreaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListaDistanzeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PuntiDoppiToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PuntiCoincidentiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArchivioImmaginiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator30 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator31 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator32 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem26 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator33 = New System.Windows.Forms.ToolStripSeparator()
        Me.AssociaEstrattoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator34 = New System.Windows.Forms.ToolStripSeparator()
        Me.PropostaDaLibrettoDATToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.COPIAToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GraficaSchermoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GraficaRasterToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PNGEStrattoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EsportaEStrattoDXFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator36 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator37 = New System.Windows.Forms.ToolStripSeparator()
        Me.PulisciMappaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportaMappaESplosaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VettorizzaLineaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminaPixelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScaricoTAFMisurateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MisurateDa1PFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CSVPNEQDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CSVPENQDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ENTITAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PuntoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LineaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContorniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator39 = New System.Windows.Forms.ToolStripSeparator()
        Me.QuotaDaAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DalPuntoAlPuntoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QuotaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LibrettoDaDisegnoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator35 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PuntoPlanimetricoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RendiPuntoAltimetricoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PuntiPlanimetriciPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LibrettoPerSoleCoordinateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TracciamentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator26 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem35 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TuttiIContorniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PoligonaliToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem48 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AssociaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator28 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem49 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DXFIxvevanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.POLILINEAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NuovaPolilineaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZoomTUTTOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ElencoPOLILINEEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator44 = New System.Windows.Forms.ToolStripSeparator()
        Me.IoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FinestraToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.LayerToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LayerToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RigenerazioneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DISAssociaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RIAssociaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeoRefMappaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScalaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.InquadramentoRasterEstrattoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScalaGraficacalcolaScalaSu2PuntiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScalaRasterEstrattoManualeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DaModulisticaPDFToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DaPregeoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator46 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator48 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem57 = New System.Windows.Forms.ToolStripMenuItem()
        Me.IncollaCSVPENQDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem58 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CSVPENQDToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CSVPNEQDToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DaFILEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton16 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton18 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton21 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripMenuItem41 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem59 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpostaPuntoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LunghezzaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IncollaPolilineeDaListInCADToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton22 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton23 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton24 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton25 = New System.Windows.Forms.ToolStripButton()
        Me.LINEEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StazioneStazioneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StazionePFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StazionePuntoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem54 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ElencoMAPPEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem61 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem62 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem63 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PFPFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisegnaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminaToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DaLibrettoDATToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DaModulisticaPDFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TriangolaSelezioneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnnullaTriangolazioneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Asse2PuntiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.INFOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AreeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScadenzaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DitteToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ParticelleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CodiciPuntiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MisurateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EMPPNGToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem65 = New System.Windows.Forms.ToolStripMenuItem()
        Me.InquadraEStrattoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpostaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AzzeraSpostamentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sposta2PuntiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EsplodiPFNelDisegnoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem68 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CentraSuPuntoMouseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.JalraTroMappaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OmniaGeoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScaricoMonografieToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScaricoTAFMisurateToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem47 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem51 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelezionaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LineaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem66 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem67 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem69 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem70 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem71 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton38 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton39 = New System.Windows.Forms.ToolStripButton()
        Me.ModificaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisegnaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LineePiccoleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisegnaToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem72 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScambioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RinominaVeloceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComandoDisegnoEditorNomeCambiaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SchemaCompressoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RinominaNomeNomeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem73 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem74 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EsportaEStrattoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EsportaImmagineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.ToolStripMenuItem77 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem78 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem82 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DecimaliToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IncollaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem84 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton40 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton41 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton42 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton43 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton44 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton45 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton46 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton47 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton48 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator41 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImportaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DescrizioneDaLibrettoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HprismaStazioneDaLibrettoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContorniDaLibrettoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComuniDATToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AzzeraScalaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpostaToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AzzeraSpostaNomeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.WEBToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeoReferenziatiToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem85 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripStatusLabel8 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.IncollaDaCartellaCopiaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton50 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator38 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator49 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator50 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton51 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator51 = New System.Windows.Forms.ToolStripSeparator()
        Me.EsplodiEstrattoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AssegnaNomeAPuntiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PuntiComeRighe8ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DXFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator52 = New System.Windows.Forms.ToolStripSeparator()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ToolStripButton54 = New System.Windows.Forms.ToolStripButton()
        Me.TutteLineeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton17 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton26 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton28 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton29 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton31 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton33 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton34 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator53 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton49 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator54 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton55 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton56 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator55 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton57 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator56 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton58 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripMenuItem76 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MonografiaPFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton61 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton62 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.BiancoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.NeroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator()
        Me.GrigioChiaroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripSeparator()
        Me.GrigioScuroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton63 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton64 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator40 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator27 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator42 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem27 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton30 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton36 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripMenuItem29 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton59 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton60 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton20 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton52 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton53 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton27 = New System.Windows.Forms.ToolStripButton()
        Me.DaDioptraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PpToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DaXDPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DaDP4LToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PuntoIncricioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IncollaLISTDaCADToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton32 = New System.Windows.Forms.ToolStripButton()
        Me.ProiettaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem30 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem31 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem32 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton35 = New System.Windows.Forms.ToolStripButton()
        Me.ImportaDaModulisticaPDFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GrigliaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem43 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem53 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EstrattoDaModulisticaPDFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfiguraTecnicoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton14 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator45 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton19 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton37 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton13 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton15 = New System.Windows.Forms.ToolStripButton()
        Me.PuntiDXFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ZoomTuttoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileSMPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileAGGToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileXMPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MappeInDXFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FattoreDiZoomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFree = New System.Windows.Forms.MenuStrip()
        Me.MenuEBarreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AliasingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AreaParticelleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CongelaRasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem55 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.GeorefAutomaticoDaPNGToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.MenuFree.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStripContainer1
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Label1)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.PictureBox1)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.ListBox1)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.ListBox2)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.PictureBox5)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Label2)
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.Label3)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(1000, 880)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.BottomToolStripPanelVisible = False
        Me.ToolStripContainer1.LeftToolStripPanelVisible = False
        Me.ToolStripContainer1.RightToolStripPanelVisible = False
        Me.ToolStripContainer1.TopToolStripPanelVisible = False
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.Size = New System.Drawing.Size(1264, 960)
        Me.ToolStripContainer1.TabIndex = 0
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'MenuFree
        '
        Me.MenuFree.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuEBarreToolStripMenuItem, Me.AliasingToolStripMenuItem, Me.AreaParticelleToolStripMenuItem, Me.CongelaRasterToolStripMenuItem, Me.ToolStripMenuItem17, Me.ToolStripMenuItem55})
        Me.MenuFree.Dock = System.Windows.Forms.DockStyle.Top
        Me.MenuFree.Location = New System.Drawing.Point(0, 0)
        Me.MenuFree.Name = "MenuFree"
        Me.MenuFree.TabIndex = 1
        Me.MenuFree.Text = "MenuFree"
        '
        'MenuEBarreToolStripMenuItem
        '
        Me.MenuEBarreToolStripMenuItem.Name = "MenuEBarreToolStripMenuItem"
        Me.MenuEBarreToolStripMenuItem.Text = "Menu e Barre"
        '
        'AliasingToolStripMenuItem
        '
        Me.AliasingToolStripMenuItem.Name = "AliasingToolStripMenuItem"
        Me.AliasingToolStripMenuItem.Text = "Aliasing"
        '
        'AreaParticelleToolStripMenuItem
        '
        Me.AreaParticelleToolStripMenuItem.Name = "AreaParticelleToolStripMenuItem"
        Me.AreaParticelleToolStripMenuItem.Text = "Area Particelle"
        '
        'CongelaRasterToolStripMenuItem
        '
        Me.CongelaRasterToolStripMenuItem.Name = "CongelaRasterToolStripMenuItem"
        Me.CongelaRasterToolStripMenuItem.Text = "Congela Raster"
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Text = "ToolStripMenuItem17"
        '
        'ToolStripMenuItem55
        '
        Me.ToolStripMenuItem55.Name = "ToolStripMenuItem55"
        Me.ToolStripMenuItem55.Text = "ToolStripMenuItem55"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ImportaToolStripMenuItem, Me.ToolStripMenuItem72, Me.ToolStripMenuItem20, Me.ToolStripMenuItem44, Me.INFOToolStripMenuItem, Me.ToolStripMenuItem2, Me.IMMAGINIToolStripMenuItem2, Me.ToolStripMenuItem33, Me.COPIAToolStripMenuItem1, Me.ToolStripMenuItem26, Me.WEBToolStripMenuItem, Me.ToolStripMenuItem24})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem7, Me.ToolStripMenuItem22, Me.ToolStripMenuItem10, Me.GestioneToolStripMenuItem, Me.ToolStripSeparator7, Me.ToolStripMenuItem8, Me.ToolStripMenuItem9, Me.DuplicaToolStripMenuItem, Me.AssociaToolStripMenuItem, Me.ToolStripSeparator9, Me.ToolStripMenuItem25, Me.ToolStripSeparator10, Me.StampaToolStripMenuItem, Me.ToolStripSeparator44, Me.ToolStripMenuItem16, Me.ToolStripSeparator3, Me.ToolStripMenuItem71, Me.ChiudiToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Text = "File"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Text = "Nuovo"
        '
        'ToolStripMenuItem22
        '
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        Me.ToolStripMenuItem22.Text = "Apri..."
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Text = "Riapri..."
        '
        'GestioneToolStripMenuItem
        '
        Me.GestioneToolStripMenuItem.Name = "GestioneToolStripMenuItem"
        Me.GestioneToolStripMenuItem.Text = "Gestione Lavori..."
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Text = "Salva"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Text = "Salva con Nome..."
        '
        'DuplicaToolStripMenuItem
        '
        Me.DuplicaToolStripMenuItem.Name = "DuplicaToolStripMenuItem"
        Me.DuplicaToolStripMenuItem.Text = "Duplica"
        '
        'AssociaToolStripMenuItem
        '
        Me.AssociaToolStripMenuItem.Name = "AssociaToolStripMenuItem"
        Me.AssociaToolStripMenuItem.Text = "Associa File TGC..."
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        '
        'ToolStripMenuItem25
        '
        Me.ToolStripMenuItem25.Name = "ToolStripMenuItem25"
        Me.ToolStripMenuItem25.Text = "Nuovo da Grafica Pregeo"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        '
        'StampaToolStripMenuItem
        '
        Me.StampaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StampaRasterEStrattoToolStripMenuItem})
        Me.StampaToolStripMenuItem.Name = "StampaToolStripMenuItem"
        Me.StampaToolStripMenuItem.Text = "Stampa"
        '
        'StampaRasterEStrattoToolStripMenuItem
        '
        Me.StampaRasterEStrattoToolStripMenuItem.Name = "StampaRasterEStrattoToolStripMenuItem"
        Me.StampaRasterEStrattoToolStripMenuItem.Text = "Stampa Raster Estratto"
        '
        'ToolStripSeparator44
        '
        Me.ToolStripSeparator44.Name = "ToolStripSeparator44"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem50, Me.ConfiguraTecnicoToolStripMenuItem, Me.ToolStripMenuItem12})
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Text = "Configurazione"
        '
        'ToolStripMenuItem50
        '
        Me.ToolStripMenuItem50.Name = "ToolStripMenuItem50"
        Me.ToolStripMenuItem50.Text = "Configura Info..."
        '
        'ConfiguraTecnicoToolStripMenuItem
        '
        Me.ConfiguraTecnicoToolStripMenuItem.Name = "ConfiguraTecnicoToolStripMenuItem"
        Me.ConfiguraTecnicoToolStripMenuItem.Text = "Configura Tecnico"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Text = "ToolStripMenuItem12"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'ToolStripMenuItem71
        '
        Me.ToolStripMenuItem71.Name = "ToolStripMenuItem71"
        Me.ToolStripMenuItem71.Text = "Riavvia"
        '
        'ChiudiToolStripMenuItem
        '
        Me.ChiudiToolStripMenuItem.Name = "ChiudiToolStripMenuItem"
        Me.ChiudiToolStripMenuItem.Text = "Chiudi"
        '
        'ImportaToolStripMenuItem
        '
        Me.ImportaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportaFileCSVTXTPNEQDToolStripMenuItem, Me.IncollaCSVPENQDToolStripMenuItem, Me.ToolStripMenuItem58, Me.ToolStripSeparator46, Me.ToolStripMenuItem57, Me.ToolStripMenuItem15, Me.ToolStripSeparator34, Me.PropostaDaLibrettoDATToolStripMenuItem, Me.ToolStripSeparator48, Me.DXFToolStripMenuItem, Me.PuntiDXFToolStripMenuItem, Me.DXFIxvevanToolStripMenuItem, Me.MappeInDXFToolStripMenuItem, Me.ToolStripSeparator52, Me.ScaricoTAFMisurateToolStripMenuItem, Me.ComuniDATToolStripMenuItem})
        Me.ImportaToolStripMenuItem.Name = "ImportaToolStripMenuItem"
        Me.ImportaToolStripMenuItem.Text = "Importa"
        '
        'ImportaFileCSVTXTPNEQDToolStripMenuItem
        '
        Me.ImportaFileCSVTXTPNEQDToolStripMenuItem.Name = "ImportaFileCSVTXTPNEQDToolStripMenuItem"
        Me.ImportaFileCSVTXTPNEQDToolStripMenuItem.Text = "Importa File CSV TXT PNEQD..."
        '
        'IncollaCSVPENQDToolStripMenuItem
        '
        Me.IncollaCSVPENQDToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CSVPENQDToolStripMenuItem1, Me.CSVPNEQDToolStripMenuItem1, Me.IncollaDaFoglioDiCalcoloToolStripMenuItem, Me.DaFILEToolStripMenuItem, Me.IncollaLISTDaCADToolStripMenuItem, Me.IncollaPolilineeDaListInCADToolStripMenuItem})
        Me.IncollaCSVPENQDToolStripMenuItem.Name = "IncollaCSVPENQDToolStripMenuItem"
        Me.IncollaCSVPENQDToolStripMenuItem.Text = "Incolla"
        '
        'CSVPENQDToolStripMenuItem1
        '
        Me.CSVPENQDToolStripMenuItem1.Name = "CSVPENQDToolStripMenuItem1"
        Me.CSVPENQDToolStripMenuItem1.Text = "CSV P,E,N,Q,D"
        '
        'CSVPNEQDToolStripMenuItem1
        '
        Me.CSVPNEQDToolStripMenuItem1.Name = "CSVPNEQDToolStripMenuItem1"
        Me.CSVPNEQDToolStripMenuItem1.Text = "CSV P,N,E,Q,D"
        '
        'IncollaDaFoglioDiCalcoloToolStripMenuItem
        '
        Me.IncollaDaFoglioDiCalcoloToolStripMenuItem.Name = "IncollaDaFoglioDiCalcoloToolStripMenuItem"
        Me.IncollaDaFoglioDiCalcoloToolStripMenuItem.Text = "Da Foglio di Calcolo"
        '
        'DaFILEToolStripMenuItem
        '
        Me.DaFILEToolStripMenuItem.Name = "DaFILEToolStripMenuItem"
        Me.DaFILEToolStripMenuItem.Text = "Da File"
        '
        'IncollaLISTDaCADToolStripMenuItem
        '
        Me.IncollaLISTDaCADToolStripMenuItem.Name = "IncollaLISTDaCADToolStripMenuItem"
        Me.IncollaLISTDaCADToolStripMenuItem.Text = "LIST da CAD"
        '
        'IncollaPolilineeDaListInCADToolStripMenuItem
        '
        Me.IncollaPolilineeDaListInCADToolStripMenuItem.Name = "IncollaPolilineeDaListInCADToolStripMenuItem"
        Me.IncollaPolilineeDaListInCADToolStripMenuItem.Text = "Polilinee da LIST in CAD"
        '
        'ToolStripMenuItem58
        '
        Me.ToolStripMenuItem58.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IncollaDaDioptraToolStripMenuItem, Me.DaDioptraToolStripMenuItem, Me.DaXDPToolStripMenuItem, Me.DaDP4LToolStripMenuItem, Me.PpToolStripMenuItem1})
        Me.ToolStripMenuItem58.Name = "ToolStripMenuItem58"
        Me.ToolStripMenuItem58.Text = "DP2000"
        '
        'IncollaDaDioptraToolStripMenuItem
        '
        Me.IncollaDaDioptraToolStripMenuItem.Name = "IncollaDaDioptraToolStripMenuItem"
        Me.IncollaDaDioptraToolStripMenuItem.Text = "Incolla da Dioptra"
        '
        'DaDioptraToolStripMenuItem
        '
        Me.DaDioptraToolStripMenuItem.Name = "DaDioptraToolStripMenuItem"
        Me.DaDioptraToolStripMenuItem.Text = "Da Dioptra"
        '
        'DaXDPToolStripMenuItem
        '
        Me.DaXDPToolStripMenuItem.Name = "DaXDPToolStripMenuItem"
        Me.DaXDPToolStripMenuItem.Text = "Da XDP"
        '
        'DaDP4LToolStripMenuItem
        '
        Me.DaDP4LToolStripMenuItem.Name = "DaDP4LToolStripMenuItem"
        Me.DaDP4LToolStripMenuItem.Text = "Da DP4L"
        '
        'PpToolStripMenuItem1
        '
        Me.PpToolStripMenuItem1.Name = "PpToolStripMenuItem1"
        Me.PpToolStripMenuItem1.Text = "Pp"
        '
        'ToolStripSeparator46
        '
        Me.ToolStripSeparator46.Name = "ToolStripSeparator46"
        '
        'ToolStripMenuItem57
        '
        Me.ToolStripMenuItem57.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem19, Me.ToolStripMenuItem21, Me.DaModulisticaPDFToolStripMenuItem, Me.EstrattoDaModulisticaPDFToolStripMenuItem, Me.ImportaDaModulisticaPDFToolStripMenuItem, Me.DaLibrettoDATToolStripMenuItem, Me.ImportaEstrattoSMPDiPregeoToolStripMenuItem, Me.IncollaDaCartellaCopiaToolStripMenuItem, Me.GeorefAutomaticoDaPNGToolStripMenuItem})
        Me.ToolStripMenuItem57.Name = "ToolStripMenuItem57"
        Me.ToolStripMenuItem57.Text = "Estratto"
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Text = "Da Appunti (PNG)..."
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Text = "Da PDF di Visura..."
        '
        'DaModulisticaPDFToolStripMenuItem
        '
        Me.DaModulisticaPDFToolStripMenuItem.Name = "DaModulisticaPDFToolStripMenuItem"
        Me.DaModulisticaPDFToolStripMenuItem.Text = "Da Modulistica PDF..."
        '
        'EstrattoDaModulisticaPDFToolStripMenuItem
        '
        Me.EstrattoDaModulisticaPDFToolStripMenuItem.Name = "EstrattoDaModulisticaPDFToolStripMenuItem"
        Me.EstrattoDaModulisticaPDFToolStripMenuItem.Text = "Estratto da Modulistica PDF..."
        '
        'ImportaDaModulisticaPDFToolStripMenuItem
        '
        Me.ImportaDaModulisticaPDFToolStripMenuItem.Name = "ImportaDaModulisticaPDFToolStripMenuItem"
        Me.ImportaDaModulisticaPDFToolStripMenuItem.Text = "Importa da Modulistica PDF..."
        '
        'DaLibrettoDATToolStripMenuItem
        '
        Me.DaLibrettoDATToolStripMenuItem.Name = "DaLibrettoDATToolStripMenuItem"
        Me.DaLibrettoDATToolStripMenuItem.Text = "Da Libretto DAT..."
        '
        'ImportaEstrattoSMPDiPregeoToolStripMenuItem
        '
        Me.ImportaEstrattoSMPDiPregeoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileSMPToolStripMenuItem, Me.FileAGGToolStripMenuItem, Me.FileXMPToolStripMenuItem})
        Me.ImportaEstrattoSMPDiPregeoToolStripMenuItem.Name = "ImportaEstrattoSMPDiPregeoToolStripMenuItem"
        Me.ImportaEstrattoSMPDiPregeoToolStripMenuItem.Text = "Estratto di Pregeo"
        '
        'FileSMPToolStripMenuItem
        '
        Me.FileSMPToolStripMenuItem.Name = "FileSMPToolStripMenuItem"
        Me.FileSMPToolStripMenuItem.Text = "File SMP..."
        '
        'FileAGGToolStripMenuItem
        '
        Me.FileAGGToolStripMenuItem.Name = "FileAGGToolStripMenuItem"
        Me.FileAGGToolStripMenuItem.Text = "File AGG..."
        '
        'FileXMPToolStripMenuItem
        '
        Me.FileXMPToolStripMenuItem.Name = "FileXMPToolStripMenuItem"
        Me.FileXMPToolStripMenuItem.Text = "File XMP..."
        '
        'IncollaDaCartellaCopiaToolStripMenuItem
        '
        Me.IncollaDaCartellaCopiaToolStripMenuItem.Name = "IncollaDaCartellaCopiaToolStripMenuItem"
        Me.IncollaDaCartellaCopiaToolStripMenuItem.Text = "Da Cartella Copia"
        '
        'GeorefAutomaticoDaPNGToolStripMenuItem
        '
        Me.GeorefAutomaticoDaPNGToolStripMenuItem.Name = "GeorefAutomaticoDaPNGToolStripMenuItem"
        Me.GeorefAutomaticoDaPNGToolStripMenuItem.Text = "Georef Automatico da PNG..."
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DaModulisticaPDFToolStripMenuItem1, Me.DaPregeoToolStripMenuItem1})
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Text = "Modulistica"
        '
        'DaModulisticaPDFToolStripMenuItem1
        '
        Me.DaModulisticaPDFToolStripMenuItem1.Name = "DaModulisticaPDFToolStripMenuItem1"
        Me.DaModulisticaPDFToolStripMenuItem1.Text = "Da Modulistica PDF"
        '
        'DaPregeoToolStripMenuItem1
        '
        Me.DaPregeoToolStripMenuItem1.Name = "DaPregeoToolStripMenuItem1"
        Me.DaPregeoToolStripMenuItem1.Text = "Da Pregeo"
        '
        'ToolStripSeparator34
        '
        Me.ToolStripSeparator34.Name = "ToolStripSeparator34"
        '
        'PropostaDaLibrettoDATToolStripMenuItem
        '
        Me.PropostaDaLibrettoDATToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DescrizioneDaLibrettoToolStripMenuItem1, Me.HprismaStazioneDaLibrettoToolStripMenuItem, Me.ContorniDaLibrettoToolStripMenuItem1})
        Me.PropostaDaLibrettoDATToolStripMenuItem.Name = "PropostaDaLibrettoDATToolStripMenuItem"
        Me.PropostaDaLibrettoDATToolStripMenuItem.Text = "Proposta da Libretto DAT"
        '
        'DescrizioneDaLibrettoToolStripMenuItem1
        '
        Me.DescrizioneDaLibrettoToolStripMenuItem1.Name = "DescrizioneDaLibrettoToolStripMenuItem1"
        Me.DescrizioneDaLibrettoToolStripMenuItem1.Text = "Descrizione da Libretto"
        '
        'HprismaStazioneDaLibrettoToolStripMenuItem
        '
        Me.HprismaStazioneDaLibrettoToolStripMenuItem.Name = "HprismaStazioneDaLibrettoToolStripMenuItem"
        Me.HprismaStazioneDaLibrettoToolStripMenuItem.Text = "H Prisma Stazione da Libretto"
        '
        'ContorniDaLibrettoToolStripMenuItem1
        '
        Me.ContorniDaLibrettoToolStripMenuItem1.Name = "ContorniDaLibrettoToolStripMenuItem1"
        Me.ContorniDaLibrettoToolStripMenuItem1.Text = "Contorni da Libretto"
        '
        'ToolStripSeparator48
        '
        Me.ToolStripSeparator48.Name = "ToolStripSeparator48"
        '
        'DXFToolStripMenuItem
        '
        Me.DXFToolStripMenuItem.Name = "DXFToolStripMenuItem"
        Me.DXFToolStripMenuItem.Text = "DXF..."
        '
        'PuntiDXFToolStripMenuItem
        '
        Me.PuntiDXFToolStripMenuItem.Name = "PuntiDXFToolStripMenuItem"
        Me.PuntiDXFToolStripMenuItem.Text = "Punti DXF..."
        '
        'DXFIxvevanToolStripMenuItem
        '
        Me.DXFIxvevanToolStripMenuItem.Name = "DXFIxvevanToolStripMenuItem"
        Me.DXFIxvevanToolStripMenuItem.Text = "DXF Punti e Linee..."
        '
        'MappeInDXFToolStripMenuItem
        '
        Me.MappeInDXFToolStripMenuItem.Name = "MappeInDXFToolStripMenuItem"
        Me.MappeInDXFToolStripMenuItem.Text = "Mappe in DXF..."
        '
        'ToolStripSeparator52
        '
        Me.ToolStripSeparator52.Name = "ToolStripSeparator52"
        '
        'ScaricoTAFMisurateToolStripMenuItem
        '
        Me.ScaricoTAFMisurateToolStripMenuItem.Name = "ScaricoTAFMisurateToolStripMenuItem"
        Me.ScaricoTAFMisurateToolStripMenuItem.Text = "Misurate da TAF (XPF)..."
        '
        'ComuniDATToolStripMenuItem
        '
        Me.ComuniDATToolStripMenuItem.Name = "ComuniDATToolStripMenuItem"
        Me.ComuniDATToolStripMenuItem.Text = "Comuni DAT"
        '
        'ToolStripMenuItem72
        '
        Me.ToolStripMenuItem72.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ModificaToolStripMenuItem, Me.SpostaPuntoToolStripMenuItem, Me.EliminaToolStripMenuItem, Me.ToolStripSeparator16, Me.ComandoDisegnoEditorNomeCambiaToolStripMenuItem, Me.RinominaVeloceToolStripMenuItem, Me.RinominaNomeNomeToolStripMenuItem, Me.ScambioToolStripMenuItem, Me.AssegnaNomeAPuntiToolStripMenuItem, Me.ToolStripMenuItem78, Me.ToolStripMenuItem82, Me.ToolStripMenuItem84, Me.ToolStripSeparator17, Me.EliminaSelezioneToolStripMenuItem1, Me.SpostaToolStripMenuItem1, Me.LayerToolStripMenuItem1, Me.ToolStripMenuItem62, Me.ToolStripMenuItem13, Me.ToolStripMenuItem61, Me.RototraslazioneToolStripMenuItem, Me.ToolStripSeparator40, Me.ToolStripMenuItem4, Me.ToolStripMenuItem29, Me.ToolStripMenuItem30})
        Me.ToolStripMenuItem72.Name = "ToolStripMenuItem72"
        Me.ToolStripMenuItem72.Text = "Editor"
        '
        'ModificaToolStripMenuItem
        '
        Me.ModificaToolStripMenuItem.Name = "ModificaToolStripMenuItem"
        Me.ModificaToolStripMenuItem.Text = "Modifica Punto"
        '
        'SpostaPuntoToolStripMenuItem
        '
        Me.SpostaPuntoToolStripMenuItem.Name = "SpostaPuntoToolStripMenuItem"
        Me.SpostaPuntoToolStripMenuItem.Text = "Sposta Punto"
        '
        'EliminaToolStripMenuItem
        '
        Me.EliminaToolStripMenuItem.Name = "EliminaToolStripMenuItem"
        Me.EliminaToolStripMenuItem.Text = "Elimina Punto"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        '
        'ComandoDisegnoEditorNomeCambiaToolStripMenuItem
        '
        Me.ComandoDisegnoEditorNomeCambiaToolStripMenuItem.Name = "ComandoDisegnoEditorNomeCambiaToolStripMenuItem"
        Me.ComandoDisegnoEditorNomeCambiaToolStripMenuItem.Text = "Cambia Nome"
        '
        'RinominaVeloceToolStripMenuItem
        '
        Me.RinominaVeloceToolStripMenuItem.Name = "RinominaVeloceToolStripMenuItem"
        Me.RinominaVeloceToolStripMenuItem.Text = "Rinomina Veloce"
        '
        'RinominaNomeNomeToolStripMenuItem
        '
        Me.RinominaNomeNomeToolStripMenuItem.Name = "RinominaNomeNomeToolStripMenuItem"
        Me.RinominaNomeNomeToolStripMenuItem.Text = "Rinomina Nome -> Nome"
        '
        'ScambioToolStripMenuItem
        '
        Me.ScambioToolStripMenuItem.Name = "ScambioToolStripMenuItem"
        Me.ScambioToolStripMenuItem.Text = "Scambio Nomi"
        '
        'AssegnaNomeAPuntiToolStripMenuItem
        '
        Me.AssegnaNomeAPuntiToolStripMenuItem.Name = "AssegnaNomeAPuntiToolStripMenuItem"
        Me.AssegnaNomeAPuntiToolStripMenuItem.Text = "Assegna Nome a Punti"
        '
        'ToolStripMenuItem78
        '
        Me.ToolStripMenuItem78.Name = "ToolStripMenuItem78"
        Me.ToolStripMenuItem78.Text = "Descrizione Punti"
        '
        'ToolStripMenuItem82
        '
        Me.ToolStripMenuItem82.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IncollaToolStripMenuItem, Me.QuotaToolStripMenuItem, Me.DecimaliToolStripMenuItem, Me.PuntoPlanimetricoToolStripMenuItem, Me.RendiPuntoAltimetricoToolStripMenuItem})
        Me.ToolStripMenuItem82.Name = "ToolStripMenuItem82"
        Me.ToolStripMenuItem82.Text = "Quota"
        '
        'IncollaToolStripMenuItem
        '
        Me.IncollaToolStripMenuItem.Name = "IncollaToolStripMenuItem"
        Me.IncollaToolStripMenuItem.Text = "Incolla Quota"
        '
        'QuotaToolStripMenuItem
        '
        Me.QuotaToolStripMenuItem.Name = "QuotaToolStripMenuItem"
        Me.QuotaToolStripMenuItem.Text = "Quota + Delta"
        '
        'DecimaliToolStripMenuItem
        '
        Me.DecimaliToolStripMenuItem.Name = "DecimaliToolStripMenuItem"
        Me.DecimaliToolStripMenuItem.Text = "Decimali Quote"
        '
        'PuntoPlanimetricoToolStripMenuItem
        '
        Me.PuntoPlanimetricoToolStripMenuItem.Name = "PuntoPlanimetricoToolStripMenuItem"
        Me.PuntoPlanimetricoToolStripMenuItem.Text = "Rendi Punto Planimetrico"
        '
        'RendiPuntoAltimetricoToolStripMenuItem
        '
        Me.RendiPuntoAltimetricoToolStripMenuItem.Name = "RendiPuntoAltimetricoToolStripMenuItem"
        Me.RendiPuntoAltimetricoToolStripMenuItem.Text = "Rendi Punto Altimetrico"
        '
        'ToolStripMenuItem84
        '
        Me.ToolStripMenuItem84.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SpostaToolStripMenuItem2, Me.AzzeraSpostaNomeToolStripMenuItem})
        Me.ToolStripMenuItem84.Name = "ToolStripMenuItem84"
        Me.ToolStripMenuItem84.Text = "Nome"
        '
        'SpostaToolStripMenuItem2
        '
        Me.SpostaToolStripMenuItem2.Name = "SpostaToolStripMenuItem2"
        Me.SpostaToolStripMenuItem2.Text = "Sposta Nome"
        '
        'AzzeraSpostaNomeToolStripMenuItem
        '
        Me.AzzeraSpostaNomeToolStripMenuItem.Name = "AzzeraSpostaNomeToolStripMenuItem"
        Me.AzzeraSpostaNomeToolStripMenuItem.Text = "Azzera Sposta Nome"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        '
        'EliminaSelezioneToolStripMenuItem1
        '
        Me.EliminaSelezioneToolStripMenuItem1.Name = "EliminaSelezioneToolStripMenuItem1"
        Me.EliminaSelezioneToolStripMenuItem1.Text = "Elimina Selezione"
        '
        'SpostaToolStripMenuItem1
        '
        Me.SpostaToolStripMenuItem1.Name = "SpostaToolStripMenuItem1"
        Me.SpostaToolStripMenuItem1.Text = "Sposta Selezione"
        '
        'LayerToolStripMenuItem1
        '
        Me.LayerToolStripMenuItem1.Name = "LayerToolStripMenuItem1"
        Me.LayerToolStripMenuItem1.Text = "Layer Corrente alla Selezione"
        '
        'ToolStripMenuItem62
        '
        Me.ToolStripMenuItem62.Name = "ToolStripMenuItem62"
        Me.ToolStripMenuItem62.Text = "Blocca"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Text = "Sblocca"
        '
        'ToolStripMenuItem61
        '
        Me.ToolStripMenuItem61.Name = "ToolStripMenuItem61"
        Me.ToolStripMenuItem61.Text = "Congela"
        '
        'RototraslazioneToolStripMenuItem
        '
        Me.RototraslazioneToolStripMenuItem.Name = "RototraslazioneToolStripMenuItem"
        Me.RototraslazioneToolStripMenuItem.Text = "Rototraslazione"
        '
        'ToolStripSeparator40
        '
        Me.ToolStripSeparator40.Name = "ToolStripSeparator40"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Text = "ToolStripMenuItem4"
        '
        'ToolStripMenuItem29
        '
        Me.ToolStripMenuItem29.Name = "ToolStripMenuItem29"
        Me.ToolStripMenuItem29.Text = "ToolStripMenuItem29"
        '
        'ToolStripMenuItem30
        '
        Me.ToolStripMenuItem30.Name = "ToolStripMenuItem30"
        Me.ToolStripMenuItem30.Text = "ToolStripMenuItem30"
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem37, Me.LINEEToolStripMenuItem, Me.POLILINEAToolStripMenuItem, Me.CONTORNI7ToolStripMenuItem, Me.ToolStripSeparator11, Me.DisegnaSchemaLibrettoToolStripMenuItem, Me.DisegnaTriangoloFiducialeToolStripMenuItem, Me.ToolStripSeparator26, Me.TracciamentoToolStripMenuItem, Me.ToolStripSeparator27, Me.ToolStripMenuItem28, Me.ToolStripMenuItem31, Me.ToolStripMenuItem32})
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        Me.ToolStripMenuItem20.Text = "Disegna"
        '
        'ToolStripMenuItem37
        '
        Me.ToolStripMenuItem37.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.PuntoToolStripMenuItem5, Me.NodoToolStripMenuItem, Me.ToolStripMenuItem59, Me.ToolStripSeparator6, Me.SquadroToolStripMenuItem1, Me.ToolStripMenuItem54, Me.ParallelaToolStripMenuItem, Me.AperturaToolStripMenuItem, Me.PiedeToolStripMenuItem1, Me.ToolStripSeparator18, Me.IncrocioToolStripMenuItem1, Me.BilateraToolStripMenuItem1, Me.MedioToolStripMenuItem1, Me.ToolStripSeparator19, Me.ToolStripMenuItem41, Me.ToolStripMenuItem27, Me.Asse2PuntiToolStripMenuItem, Me.ToolStripSeparator12, Me.SERIEToolStripMenuItem1})
        Me.ToolStripMenuItem37.Name = "ToolStripMenuItem37"
        Me.ToolStripMenuItem37.Text = "Punto"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Text = "Punto"
        '
        'PuntoToolStripMenuItem5
        '
        Me.PuntoToolStripMenuItem5.Name = "PuntoToolStripMenuItem5"
        Me.PuntoToolStripMenuItem5.Text = "Nuovo Punto"
        '
        'NodoToolStripMenuItem
        '
        Me.NodoToolStripMenuItem.Name = "NodoToolStripMenuItem"
        Me.NodoToolStripMenuItem.Text = "Nodo N,E,Q"
        '
        'ToolStripMenuItem59
        '
        Me.ToolStripMenuItem59.Name = "ToolStripMenuItem59"
        Me.ToolStripMenuItem59.Text = "Relativo N,E,Q"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'SquadroToolStripMenuItem1
        '
        Me.SquadroToolStripMenuItem1.Name = "SquadroToolStripMenuItem1"
        Me.SquadroToolStripMenuItem1.Text = "Squadro"
        '
        'ToolStripMenuItem54
        '
        Me.ToolStripMenuItem54.Name = "ToolStripMenuItem54"
        Me.ToolStripMenuItem54.Text = "Doppio Squadro"
        '
        'ParallelaToolStripMenuItem
        '
        Me.ParallelaToolStripMenuItem.Name = "ParallelaToolStripMenuItem"
        Me.ParallelaToolStripMenuItem.Text = "Parallela"
        '
        'AperturaToolStripMenuItem
        '
        Me.AperturaToolStripMenuItem.Name = "AperturaToolStripMenuItem"
        Me.AperturaToolStripMenuItem.Text = "Apertura"
        '
        'PiedeToolStripMenuItem1
        '
        Me.PiedeToolStripMenuItem1.Name = "PiedeToolStripMenuItem1"
        Me.PiedeToolStripMenuItem1.Text = "Piede"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        '
        'IncrocioToolStripMenuItem1
        '
        Me.IncrocioToolStripMenuItem1.Name = "IncrocioToolStripMenuItem1"
        Me.IncrocioToolStripMenuItem1.Text = "Incrocio"
        '
        'BilateraToolStripMenuItem1
        '
        Me.BilateraToolStripMenuItem1.Name = "BilateraToolStripMenuItem1"
        Me.BilateraToolStripMenuItem1.Text = "Bilatera"
        '
        'MedioToolStripMenuItem1
        '
        Me.MedioToolStripMenuItem1.Name = "MedioToolStripMenuItem1"
        Me.MedioToolStripMenuItem1.Text = "Medio"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        '
        'ToolStripMenuItem41
        '
        Me.ToolStripMenuItem41.Name = "ToolStripMenuItem41"
        Me.ToolStripMenuItem41.Text = "Punto Distanza"
        '
        'ToolStripMenuItem27
        '
        Me.ToolStripMenuItem27.Name = "ToolStripMenuItem27"
        Me.ToolStripMenuItem27.Text = "Punto Angolo"
        '
        'Asse2PuntiToolStripMenuItem
        '
        Me.Asse2PuntiToolStripMenuItem.Name = "Asse2PuntiToolStripMenuItem"
        Me.Asse2PuntiToolStripMenuItem.Text = "Asse 2 Punti"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        '
        'SERIEToolStripMenuItem1
        '
        Me.SERIEToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AllineataToolStripMenuItem1, Me.LineareToolStripMenuItem1, Me.RettangolareToolStripMenuItem1, Me.CircolareToolStripMenuItem1, Me.PuntiInArcoToolStripMenuItem, Me.GrigliaToolStripMenuItem})
        Me.SERIEToolStripMenuItem1.Name = "SERIEToolStripMenuItem1"
        Me.SERIEToolStripMenuItem1.Text = "Serie"
        '
        'AllineataToolStripMenuItem1
        '
        Me.AllineataToolStripMenuItem1.Name = "AllineataToolStripMenuItem1"
        Me.AllineataToolStripMenuItem1.Text = "Allineata"
        '
        'LineareToolStripMenuItem1
        '
        Me.LineareToolStripMenuItem1.Name = "LineareToolStripMenuItem1"
        Me.LineareToolStripMenuItem1.Text = "Lineare"
        '
        'RettangolareToolStripMenuItem1
        '
        Me.RettangolareToolStripMenuItem1.Name = "RettangolareToolStripMenuItem1"
        Me.RettangolareToolStripMenuItem1.Text = "Rettangolare"
        '
        'CircolareToolStripMenuItem1
        '
        Me.CircolareToolStripMenuItem1.Name = "CircolareToolStripMenuItem1"
        Me.CircolareToolStripMenuItem1.Text = "Circolare"
        '
        'PuntiInArcoToolStripMenuItem
        '
        Me.PuntiInArcoToolStripMenuItem.Name = "PuntiInArcoToolStripMenuItem"
        Me.PuntiInArcoToolStripMenuItem.Text = "Punti in Arco"
        '
        'GrigliaToolStripMenuItem
        '
        Me.GrigliaToolStripMenuItem.Name = "GrigliaToolStripMenuItem"
        Me.GrigliaToolStripMenuItem.Text = "Griglia"
        '
        'LINEEToolStripMenuItem
        '
        Me.LINEEToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem34, Me.ToolStripMenuItem42, Me.LunghezzaToolStripMenuItem, Me.ParallelaToolStripMenuItem1, Me.ProiettaToolStripMenuItem, Me.PuntoIncricioToolStripMenuItem, Me.ToolStripSeparator15, Me.SelezionaToolStripMenuItem, Me.EliminaToolStripMenuItem1})
        Me.LINEEToolStripMenuItem.Name = "LINEEToolStripMenuItem"
        Me.LINEEToolStripMenuItem.Text = "Linee"
        '
        'ToolStripMenuItem34
        '
        Me.ToolStripMenuItem34.Name = "ToolStripMenuItem34"
        Me.ToolStripMenuItem34.Text = "Linea"
        '
        'ToolStripMenuItem42
        '
        Me.ToolStripMenuItem42.Name = "ToolStripMenuItem42"
        Me.ToolStripMenuItem42.Text = "Linea Tratteggiata"
        '
        'LunghezzaToolStripMenuItem
        '
        Me.LunghezzaToolStripMenuItem.Name = "LunghezzaToolStripMenuItem"
        Me.LunghezzaToolStripMenuItem.Text = "Linea di Lunghezza"
        '
        'ParallelaToolStripMenuItem1
        '
        Me.ParallelaToolStripMenuItem1.Name = "ParallelaToolStripMenuItem1"
        Me.ParallelaToolStripMenuItem1.Text = "Parallela"
        '
        'ProiettaToolStripMenuItem
        '
        Me.ProiettaToolStripMenuItem.Name = "ProiettaToolStripMenuItem"
        Me.ProiettaToolStripMenuItem.Text = "Proietta"
        '
        'PuntoIncricioToolStripMenuItem
        '
        Me.PuntoIncricioToolStripMenuItem.Name = "PuntoIncricioToolStripMenuItem"
        Me.PuntoIncricioToolStripMenuItem.Text = "Punto Incrocio"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        '
        'SelezionaToolStripMenuItem
        '
        Me.SelezionaToolStripMenuItem.Name = "SelezionaToolStripMenuItem"
        Me.SelezionaToolStripMenuItem.Text = "Seleziona"
        '
        'EliminaToolStripMenuItem1
        '
        Me.EliminaToolStripMenuItem1.Name = "EliminaToolStripMenuItem1"
        Me.EliminaToolStripMenuItem1.Text = "Elimina"
        '
        'POLILINEAToolStripMenuItem
        '
        Me.POLILINEAToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuovaPolilineaToolStripMenuItem, Me.ElencoPOLILINEEToolStripMenuItem})
        Me.POLILINEAToolStripMenuItem.Name = "POLILINEAToolStripMenuItem"
        Me.POLILINEAToolStripMenuItem.Text = "Polilinea"
        '
        'NuovaPolilineaToolStripMenuItem
        '
        Me.NuovaPolilineaToolStripMenuItem.Name = "NuovaPolilineaToolStripMenuItem"
        Me.NuovaPolilineaToolStripMenuItem.Text = "Nuova Polilinea"
        '
        'ElencoPOLILINEEToolStripMenuItem
        '
        Me.ElencoPOLILINEEToolStripMenuItem.Name = "ElencoPOLILINEEToolStripMenuItem"
        Me.ElencoPOLILINEEToolStripMenuItem.Text = "Elenco Polilinee"
        '
        'CONTORNI7ToolStripMenuItem
        '
        Me.CONTORNI7ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuovoContornoToolStripMenuItem, Me.TuttiIContorniToolStripMenuItem, Me.PoligonaliToolStripMenuItem, Me.LibrettoPerSoleCoordinateToolStripMenuItem})
        Me.CONTORNI7ToolStripMenuItem.Name = "CONTORNI7ToolStripMenuItem"
        Me.CONTORNI7ToolStripMenuItem.Text = "Contorni 7"
        '
        'NuovoContornoToolStripMenuItem
        '
        Me.NuovoContornoToolStripMenuItem.Name = "NuovoContornoToolStripMenuItem"
        Me.NuovoContornoToolStripMenuItem.Text = "Nuovo Contorno"
        '
        'TuttiIContorniToolStripMenuItem
        '
        Me.TuttiIContorniToolStripMenuItem.Name = "TuttiIContorniToolStripMenuItem"
        Me.TuttiIContorniToolStripMenuItem.Text = "Tutti i Contorni"
        '
        'PoligonaliToolStripMenuItem
        '
        Me.PoligonaliToolStripMenuItem.Name = "PoligonaliToolStripMenuItem"
        Me.PoligonaliToolStripMenuItem.Text = "Poligonali"
        '
        'LibrettoPerSoleCoordinateToolStripMenuItem
        '
        Me.LibrettoPerSoleCoordinateToolStripMenuItem.Name = "LibrettoPerSoleCoordinateToolStripMenuItem"
        Me.LibrettoPerSoleCoordinateToolStripMenuItem.Text = "Libretto per Sole Coordinate"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        '
        'DisegnaSchemaLibrettoToolStripMenuItem
        '
        Me.DisegnaSchemaLibrettoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DisegnaToolStripMenuItem1, Me.DisegnaToolStripMenuItem2, Me.SchemaCompressoToolStripMenuItem})
        Me.DisegnaSchemaLibrettoToolStripMenuItem.Name = "DisegnaSchemaLibrettoToolStripMenuItem"
        Me.DisegnaSchemaLibrettoToolStripMenuItem.Text = "Schema Libretto"
        '
        'DisegnaToolStripMenuItem1
        '
        Me.DisegnaToolStripMenuItem1.Name = "DisegnaToolStripMenuItem1"
        Me.DisegnaToolStripMenuItem1.Text = "Disegna Schema Rilievo"
        '
        'DisegnaToolStripMenuItem2
        '
        Me.DisegnaToolStripMenuItem2.Name = "DisegnaToolStripMenuItem2"
        Me.DisegnaToolStripMenuItem2.Text = "Linea Schema"
        '
        'SchemaCompressoToolStripMenuItem
        '
        Me.SchemaCompressoToolStripMenuItem.Name = "SchemaCompressoToolStripMenuItem"
        Me.SchemaCompressoToolStripMenuItem.Text = "Schema Compresso"
        '
        'DisegnaTriangoloFiducialeToolStripMenuItem
        '
        Me.DisegnaTriangoloFiducialeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DisegnaToolStripMenuItem, Me.TriangolaSelezioneToolStripMenuItem, Me.AnnullaTriangolazioneToolStripMenuItem, Me.EliminaToolStripMenuItem2})
        Me.DisegnaTriangoloFiducialeToolStripMenuItem.Name = "DisegnaTriangoloFiducialeToolStripMenuItem"
        Me.DisegnaTriangoloFiducialeToolStripMenuItem.Text = "Triangoli Fiduciali"
        '
        'DisegnaToolStripMenuItem
        '
        Me.DisegnaToolStripMenuItem.Name = "DisegnaToolStripMenuItem"
        Me.DisegnaToolStripMenuItem.Text = "Disegna"
        '
        'TriangolaSelezioneToolStripMenuItem
        '
        Me.TriangolaSelezioneToolStripMenuItem.Name = "TriangolaSelezioneToolStripMenuItem"
        Me.TriangolaSelezioneToolStripMenuItem.Text = "Triangola Selezione"
        '
        'AnnullaTriangolazioneToolStripMenuItem
        '
        Me.AnnullaTriangolazioneToolStripMenuItem.Name = "AnnullaTriangolazioneToolStripMenuItem"
        Me.AnnullaTriangolazioneToolStripMenuItem.Text = "Annulla Triangolazione"
        '
        'EliminaToolStripMenuItem2
        '
        Me.EliminaToolStripMenuItem2.Name = "EliminaToolStripMenuItem2"
        Me.EliminaToolStripMenuItem2.Text = "Elimina"
        '
        'ToolStripSeparator26
        '
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        '
        'TracciamentoToolStripMenuItem
        '
        Me.TracciamentoToolStripMenuItem.Name = "TracciamentoToolStripMenuItem"
        Me.TracciamentoToolStripMenuItem.Text = "Tracciamento"
        '
        'ToolStripSeparator27
        '
        Me.ToolStripSeparator27.Name = "ToolStripSeparator27"
        '
        'ToolStripMenuItem28
        '
        Me.ToolStripMenuItem28.Name = "ToolStripMenuItem28"
        Me.ToolStripMenuItem28.Text = "ToolStripMenuItem28"
        '
        'ToolStripMenuItem31
        '
        Me.ToolStripMenuItem31.Name = "ToolStripMenuItem31"
        Me.ToolStripMenuItem31.Text = "ToolStripMenuItem31"
        '
        'ToolStripMenuItem32
        '
        Me.ToolStripMenuItem32.Name = "ToolStripMenuItem32"
        Me.ToolStripMenuItem32.Text = "ToolStripMenuItem32"
        '
        'ToolStripMenuItem44
        '
        Me.ToolStripMenuItem44.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FinestraToolStripMenuItem, Me.TuttoToolStripMenuItem2, Me.ToolStripMenuItem66, Me.ToolStripMenuItem70, Me.LayerToolStripMenuItem2, Me.ToolStripSeparator20, Me.ToolStripMenuItem45, Me.ToolStripMenuItem46, Me.ToolStripSeparator42, Me.ToolStripMenuItem43, Me.ToolStripMenuItem53})
        Me.ToolStripMenuItem44.Name = "ToolStripMenuItem44"
        Me.ToolStripMenuItem44.Text = "Seleziona"
        '
        'FinestraToolStripMenuItem
        '
        Me.FinestraToolStripMenuItem.Name = "FinestraToolStripMenuItem"
        Me.FinestraToolStripMenuItem.Text = "Finestra"
        '
        'TuttoToolStripMenuItem2
        '
        Me.TuttoToolStripMenuItem2.Name = "TuttoToolStripMenuItem2"
        Me.TuttoToolStripMenuItem2.Text = "Tutto"
        '
        'ToolStripMenuItem66
        '
        Me.ToolStripMenuItem66.Name = "ToolStripMenuItem66"
        Me.ToolStripMenuItem66.Text = "Libero"
        '
        'ToolStripMenuItem70
        '
        Me.ToolStripMenuItem70.Name = "ToolStripMenuItem70"
        Me.ToolStripMenuItem70.Text = "Punto per Nome"
        '
        'LayerToolStripMenuItem2
        '
        Me.LayerToolStripMenuItem2.Name = "LayerToolStripMenuItem2"
        Me.LayerToolStripMenuItem2.Text = "per Layer"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        '
        'ToolStripMenuItem45
        '
        Me.ToolStripMenuItem45.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem69, Me.TuttiIPuntiToolStripMenuItem, Me.StazioniToolStripMenuItem, Me.StazionePuntiToolStripMenuItem, Me.PuntiFiducialiToolStripMenuItem, Me.GPSToolStripMenuItem, Me.EscludiPuntiToolStripMenuItem, Me.MantieniSoloIPuntiToolStripMenuItem, Me.ToolStripSeparator21, Me.Punti100ToolStripMenuItem1, Me.PuntiNONNumericiToolStripMenuItem, Me.DescrizioneToolStripMenuItem1, Me.QuotaDaAToolStripMenuItem, Me.DalPuntoAlPuntoToolStripMenuItem, Me.PuntiPlanimetriciPToolStripMenuItem, Me.ToolStripSeparator22, Me.ToolStripMenuItem47, Me.ToolStripMenuItem85})
        Me.ToolStripMenuItem45.Name = "ToolStripMenuItem45"
        Me.ToolStripMenuItem45.Text = "Punti"
        '
        'ToolStripMenuItem69
        '
        Me.ToolStripMenuItem69.Name = "ToolStripMenuItem69"
        Me.ToolStripMenuItem69.Text = "Punto"
        '
        'TuttiIPuntiToolStripMenuItem
        '
        Me.TuttiIPuntiToolStripMenuItem.Name = "TuttiIPuntiToolStripMenuItem"
        Me.TuttiIPuntiToolStripMenuItem.Text = "Tutti i Punti"
        '
        'StazioniToolStripMenuItem
        '
        Me.StazioniToolStripMenuItem.Name = "StazioniToolStripMenuItem"
        Me.StazioniToolStripMenuItem.Text = "Stazioni"
        '
        'StazionePuntiToolStripMenuItem
        '
        Me.StazionePuntiToolStripMenuItem.Name = "StazionePuntiToolStripMenuItem"
        Me.StazionePuntiToolStripMenuItem.Text = "Stazione e Punti"
        '
        'PuntiFiducialiToolStripMenuItem
        '
        Me.PuntiFiducialiToolStripMenuItem.Name = "PuntiFiducialiToolStripMenuItem"
        Me.PuntiFiducialiToolStripMenuItem.Text = "Punti Fiduciali"
        '
        'GPSToolStripMenuItem
        '
        Me.GPSToolStripMenuItem.Name = "GPSToolStripMenuItem"
        Me.GPSToolStripMenuItem.Text = "GPS"
        '
        'EscludiPuntiToolStripMenuItem
        '
        Me.EscludiPuntiToolStripMenuItem.Name = "EscludiPuntiToolStripMenuItem"
        Me.EscludiPuntiToolStripMenuItem.Text = "Escludi Punti"
        '
        'MantieniSoloIPuntiToolStripMenuItem
        '
        Me.MantieniSoloIPuntiToolStripMenuItem.Name = "MantieniSoloIPuntiToolStripMenuItem"
        Me.MantieniSoloIPuntiToolStripMenuItem.Text = "Mantieni Solo i Punti"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        '
        'Punti100ToolStripMenuItem1
        '
        Me.Punti100ToolStripMenuItem1.Name = "Punti100ToolStripMenuItem1"
        Me.Punti100ToolStripMenuItem1.Text = "Punti 100"
        '
        'PuntiNONNumericiToolStripMenuItem
        '
        Me.PuntiNONNumericiToolStripMenuItem.Name = "PuntiNONNumericiToolStripMenuItem"
        Me.PuntiNONNumericiToolStripMenuItem.Text = "Punti NON Numerici"
        '
        'DescrizioneToolStripMenuItem1
        '
        Me.DescrizioneToolStripMenuItem1.Name = "DescrizioneToolStripMenuItem1"
        Me.DescrizioneToolStripMenuItem1.Text = "Descrizione"
        '
        'QuotaDaAToolStripMenuItem
        '
        Me.QuotaDaAToolStripMenuItem.Name = "QuotaDaAToolStripMenuItem"
        Me.QuotaDaAToolStripMenuItem.Text = "Quota da - a"
        '
        'DalPuntoAlPuntoToolStripMenuItem
        '
        Me.DalPuntoAlPuntoToolStripMenuItem.Name = "DalPuntoAlPuntoToolStripMenuItem"
        Me.DalPuntoAlPuntoToolStripMenuItem.Text = "Dal Punto al Punto"
        '
        'PuntiPlanimetriciPToolStripMenuItem
        '
        Me.PuntiPlanimetriciPToolStripMenuItem.Name = "PuntiPlanimetriciPToolStripMenuItem"
        Me.PuntiPlanimetriciPToolStripMenuItem.Text = "Punti Planimetrici"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        '
        'ToolStripMenuItem47
        '
        Me.ToolStripMenuItem47.Name = "ToolStripMenuItem47"
        Me.ToolStripMenuItem47.Text = "Bloccati"
        '
        'ToolStripMenuItem85
        '
        Me.ToolStripMenuItem85.Name = "ToolStripMenuItem85"
        Me.ToolStripMenuItem85.Text = "Bloccati 1"
        '
        'ToolStripMenuItem46
        '
        Me.ToolStripMenuItem46.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LineaToolStripMenuItem1, Me.ToolStripMenuItem67, Me.TutteLineeToolStripMenuItem, Me.LineePiccoleToolStripMenuItem, Me.ToolStripSeparator23, Me.StazionePFToolStripMenuItem, Me.StazioneStazioneToolStripMenuItem, Me.StazionePuntoToolStripMenuItem, Me.PFPFToolStripMenuItem})
        Me.ToolStripMenuItem46.Name = "ToolStripMenuItem46"
        Me.ToolStripMenuItem46.Text = "Linee"
        '
        'LineaToolStripMenuItem1
        '
        Me.LineaToolStripMenuItem1.Name = "LineaToolStripMenuItem1"
        Me.LineaToolStripMenuItem1.Text = "Linea"
        '
        'ToolStripMenuItem67
        '
        Me.ToolStripMenuItem67.Name = "ToolStripMenuItem67"
        Me.ToolStripMenuItem67.Text = "Linea Singola"
        '
        'TutteLineeToolStripMenuItem
        '
        Me.TutteLineeToolStripMenuItem.Name = "TutteLineeToolStripMenuItem"
        Me.TutteLineeToolStripMenuItem.Text = "Tutte le Linee"
        '
        'LineePiccoleToolStripMenuItem
        '
        Me.LineePiccoleToolStripMenuItem.Name = "LineePiccoleToolStripMenuItem"
        Me.LineePiccoleToolStripMenuItem.Text = "Linee Piccole"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        '
        'StazionePFToolStripMenuItem
        '
        Me.StazionePFToolStripMenuItem.Name = "StazionePFToolStripMenuItem"
        Me.StazionePFToolStripMenuItem.Text = "Stazione-PF"
        '
        'StazioneStazioneToolStripMenuItem
        '
        Me.StazioneStazioneToolStripMenuItem.Name = "StazioneStazioneToolStripMenuItem"
        Me.StazioneStazioneToolStripMenuItem.Text = "Stazione-Stazione"
        '
        'StazionePuntoToolStripMenuItem
        '
        Me.StazionePuntoToolStripMenuItem.Name = "StazionePuntoToolStripMenuItem"
        Me.StazionePuntoToolStripMenuItem.Text = "Stazione-Punto"
        '
        'PFPFToolStripMenuItem
        '
        Me.PFPFToolStripMenuItem.Name = "PFPFToolStripMenuItem"
        Me.PFPFToolStripMenuItem.Text = "PF-PF"
        '
        'ToolStripSeparator42
        '
        Me.ToolStripSeparator42.Name = "ToolStripSeparator42"
        '
        'ToolStripMenuItem43
        '
        Me.ToolStripMenuItem43.Name = "ToolStripMenuItem43"
        Me.ToolStripMenuItem43.Text = "ToolStripMenuItem43"
        '
        'ToolStripMenuItem53
        '
        Me.ToolStripMenuItem53.Name = "ToolStripMenuItem53"
        Me.ToolStripMenuItem53.Text = "ToolStripMenuItem53"
        '
        'INFOToolStripMenuItem
        '
        Me.INFOToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem6, Me.ToolStripMenuItem52, Me.AngoloToolStripMenuItem, Me.AreaToolStripMenuItem, Me.DistanzaToolStripMenuItem, Me.ListaDistanzeToolStripMenuItem, Me.PuntiDoppiToolStripMenuItem1, Me.PuntiCoincidentiToolStripMenuItem, Me.ToolStripSeparator29, Me.ToolStripMenuItem51, Me.MisurateDa1PFToolStripMenuItem, Me.MonografiaPFToolStripMenuItem, Me.ToolStripSeparator5, Me.ENTITAToolStripMenuItem, Me.ToolStripSeparator30, Me.ToolStripMenuItem48})
        Me.INFOToolStripMenuItem.Name = "INFOToolStripMenuItem"
        Me.INFOToolStripMenuItem.Text = "Info"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Text = "Punto"
        '
        'ToolStripMenuItem52
        '
        Me.ToolStripMenuItem52.Name = "ToolStripMenuItem52"
        Me.ToolStripMenuItem52.Text = "Linea"
        '
        'AngoloToolStripMenuItem
        '
        Me.AngoloToolStripMenuItem.Name = "AngoloToolStripMenuItem"
        Me.AngoloToolStripMenuItem.Text = "Angolo"
        '
        'AreaToolStripMenuItem
        '
        Me.AreaToolStripMenuItem.Name = "AreaToolStripMenuItem"
        Me.AreaToolStripMenuItem.Text = "Area"
        '
        'DistanzaToolStripMenuItem
        '
        Me.DistanzaToolStripMenuItem.Name = "DistanzaToolStripMenuItem"
        Me.DistanzaToolStripMenuItem.Text = "Distanza 2 Punti"
        '
        'ListaDistanzeToolStripMenuItem
        '
        Me.ListaDistanzeToolStripMenuItem.Name = "ListaDistanzeToolStripMenuItem"
        Me.ListaDistanzeToolStripMenuItem.Text = "Lista Distanze"
        '
        'PuntiDoppiToolStripMenuItem1
        '
        Me.PuntiDoppiToolStripMenuItem1.Name = "PuntiDoppiToolStripMenuItem1"
        Me.PuntiDoppiToolStripMenuItem1.Text = "Punti Doppi"
        '
        'PuntiCoincidentiToolStripMenuItem
        '
        Me.PuntiCoincidentiToolStripMenuItem.Name = "PuntiCoincidentiToolStripMenuItem"
        Me.PuntiCoincidentiToolStripMenuItem.Text = "Punti Coincidenti"
        '
        'ToolStripSeparator29
        '
        Me.ToolStripSeparator29.Name = "ToolStripSeparator29"
        '
        'ToolStripMenuItem51
        '
        Me.ToolStripMenuItem51.Name = "ToolStripMenuItem51"
        Me.ToolStripMenuItem51.Text = "Misurate PF"
        '
        'MisurateDa1PFToolStripMenuItem
        '
        Me.MisurateDa1PFToolStripMenuItem.Name = "MisurateDa1PFToolStripMenuItem"
        Me.MisurateDa1PFToolStripMenuItem.Text = "Misurate da 1 PF"
        '
        'MonografiaPFToolStripMenuItem
        '
        Me.MonografiaPFToolStripMenuItem.Name = "MonografiaPFToolStripMenuItem"
        Me.MonografiaPFToolStripMenuItem.Text = "Monografia PF"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'ENTITAToolStripMenuItem
        '
        Me.ENTITAToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PuntoToolStripMenuItem, Me.LineaToolStripMenuItem, Me.ContorniToolStripMenuItem})
        Me.ENTITAToolStripMenuItem.Name = "ENTITAToolStripMenuItem"
        Me.ENTITAToolStripMenuItem.Text = "Elenco Entità"
        '
        'PuntoToolStripMenuItem
        '
        Me.PuntoToolStripMenuItem.Name = "PuntoToolStripMenuItem"
        Me.PuntoToolStripMenuItem.Text = "Punti"
        '
        'LineaToolStripMenuItem
        '
        Me.LineaToolStripMenuItem.Name = "LineaToolStripMenuItem"
        Me.LineaToolStripMenuItem.Text = "Linee"
        '
        'ContorniToolStripMenuItem
        '
        Me.ContorniToolStripMenuItem.Name = "ContorniToolStripMenuItem"
        Me.ContorniToolStripMenuItem.Text = "Contorni"
        '
        'ToolStripSeparator30
        '
        Me.ToolStripSeparator30.Name = "ToolStripSeparator30"
        '
        'ToolStripMenuItem48
        '
        Me.ToolStripMenuItem48.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AreeToolStripMenuItem, Me.ScadenzaToolStripMenuItem1, Me.DitteToolStripMenuItem1, Me.PFToolStripMenuItem, Me.ParticelleToolStripMenuItem, Me.CodiciPuntiToolStripMenuItem, Me.MisurateToolStripMenuItem, Me.EMPPNGToolStripMenuItem, Me.ArchivioImmaginiToolStripMenuItem})
        Me.ToolStripMenuItem48.Name = "ToolStripMenuItem48"
        Me.ToolStripMenuItem48.Text = "Estratto"
        '
        'AreeToolStripMenuItem
        '
        Me.AreeToolStripMenuItem.Name = "AreeToolStripMenuItem"
        Me.AreeToolStripMenuItem.Text = "Aree"
        '
        'ScadenzaToolStripMenuItem1
        '
        Me.ScadenzaToolStripMenuItem1.Name = "ScadenzaToolStripMenuItem1"
        Me.ScadenzaToolStripMenuItem1.Text = "Scadenza"
        '
        'DitteToolStripMenuItem1
        '
        Me.DitteToolStripMenuItem1.Name = "DitteToolStripMenuItem1"
        Me.DitteToolStripMenuItem1.Text = "Ditte"
        '
        'PFToolStripMenuItem
        '
        Me.PFToolStripMenuItem.Name = "PFToolStripMenuItem"
        Me.PFToolStripMenuItem.Text = "PF"
        '
        'ParticelleToolStripMenuItem
        '
        Me.ParticelleToolStripMenuItem.Name = "ParticelleToolStripMenuItem"
        Me.ParticelleToolStripMenuItem.Text = "Particelle"
        '
        'CodiciPuntiToolStripMenuItem
        '
        Me.CodiciPuntiToolStripMenuItem.Name = "CodiciPuntiToolStripMenuItem"
        Me.CodiciPuntiToolStripMenuItem.Text = "Codici Punti"
        '
        'MisurateToolStripMenuItem
        '
        Me.MisurateToolStripMenuItem.Name = "MisurateToolStripMenuItem"
        Me.MisurateToolStripMenuItem.Text = "Misurate"
        '
        'EMPPNGToolStripMenuItem
        '
        Me.EMPPNGToolStripMenuItem.Name = "EMPPNGToolStripMenuItem"
        Me.EMPPNGToolStripMenuItem.Text = "EMP-PNG"
        '
        'ArchivioImmaginiToolStripMenuItem
        '
        Me.ArchivioImmaginiToolStripMenuItem.Name = "ArchivioImmaginiToolStripMenuItem"
        Me.ArchivioImmaginiToolStripMenuItem.Text = "Archivio Immagini"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AssociaEstrattoToolStripMenuItem, Me.ToolStripMenuItem23, Me.DISAssociaToolStripMenuItem, Me.RIAssociaToolStripMenuItem, Me.ToolStripMenuItem65, Me.ToolStripSeparator31, Me.InquadraEStrattoToolStripMenuItem, Me.GeoRefMappaToolStripMenuItem, Me.ToolStripSeparator32, Me.EsplodiPFNelDisegnoToolStripMenuItem, Me.EsplodiEstrattoToolStripMenuItem, Me.ToolStripSeparator33, Me.ToolStripMenuItem5})
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Text = "Estratto"
        '
        'AssociaEstrattoToolStripMenuItem
        '
        Me.AssociaEstrattoToolStripMenuItem.Name = "AssociaEstrattoToolStripMenuItem"
        Me.AssociaEstrattoToolStripMenuItem.Text = "Associa Estratto"
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.ToolStripMenuItem23.Text = "Disassocia Estratto"
        '
        'DISAssociaToolStripMenuItem
        '
        Me.DISAssociaToolStripMenuItem.Name = "DISAssociaToolStripMenuItem"
        Me.DISAssociaToolStripMenuItem.Text = "Disassocia Punti"
        '
        'RIAssociaToolStripMenuItem
        '
        Me.RIAssociaToolStripMenuItem.Name = "RIAssociaToolStripMenuItem"
        Me.RIAssociaToolStripMenuItem.Text = "Riassocia"
        '
        'ToolStripMenuItem65
        '
        Me.ToolStripMenuItem65.Name = "ToolStripMenuItem65"
        Me.ToolStripMenuItem65.Text = "Verifica Estratto"
        '
        'ToolStripSeparator31
        '
        Me.ToolStripSeparator31.Name = "ToolStripSeparator31"
        '
        'InquadraEStrattoToolStripMenuItem
        '
        Me.InquadraEStrattoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SpostaToolStripMenuItem, Me.AzzeraSpostamentoToolStripMenuItem, Me.Sposta2PuntiToolStripMenuItem, Me.ToolStripMenuItem49, Me.InquadramentoToolStripMenuItem1, Me.ToolStripMenuItem73})
        Me.InquadraEStrattoToolStripMenuItem.Name = "InquadraEStrattoToolStripMenuItem"
        Me.InquadraEStrattoToolStripMenuItem.Text = "Inquadra Estratto"
        '
        'SpostaToolStripMenuItem
        '
        Me.SpostaToolStripMenuItem.Name = "SpostaToolStripMenuItem"
        Me.SpostaToolStripMenuItem.Text = "Sposta..."
        '
        'AzzeraSpostamentoToolStripMenuItem
        '
        Me.AzzeraSpostamentoToolStripMenuItem.Name = "AzzeraSpostamentoToolStripMenuItem"
        Me.AzzeraSpostamentoToolStripMenuItem.Text = "Azzera Spostamento"
        '
        'Sposta2PuntiToolStripMenuItem
        '
        Me.Sposta2PuntiToolStripMenuItem.Name = "Sposta2PuntiToolStripMenuItem"
        Me.Sposta2PuntiToolStripMenuItem.Text = "Sposta su 2 Punti"
        '
        'ToolStripMenuItem49
        '
        Me.ToolStripMenuItem49.Name = "ToolStripMenuItem49"
        Me.ToolStripMenuItem49.Text = "Inquadra su 2 PF"
        '
        'InquadramentoToolStripMenuItem1
        '
        Me.InquadramentoToolStripMenuItem1.Name = "InquadramentoToolStripMenuItem1"
        Me.InquadramentoToolStripMenuItem1.Text = "Inquadramento"
        '
        'ToolStripMenuItem73
        '
        Me.ToolStripMenuItem73.Name = "ToolStripMenuItem73"
        Me.ToolStripMenuItem73.Text = "Inquadramento Manuale..."
        '
        'GeoRefMappaToolStripMenuItem
        '
        Me.GeoRefMappaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ScalaToolStripMenuItem1, Me.InquadramentoRasterEstrattoToolStripMenuItem, Me.ScalaGraficacalcolaScalaSu2PuntiToolStripMenuItem, Me.ScalaRasterEstrattoManualeToolStripMenuItem, Me.AzzeraScalaToolStripMenuItem})
        Me.GeoRefMappaToolStripMenuItem.Name = "GeoRefMappaToolStripMenuItem"
        Me.GeoRefMappaToolStripMenuItem.Text = "GeoRef Mappa"
        '
        'ScalaToolStripMenuItem1
        '
        Me.ScalaToolStripMenuItem1.Name = "ScalaToolStripMenuItem1"
        Me.ScalaToolStripMenuItem1.Text = "Scala..."
        '
        'InquadramentoRasterEstrattoToolStripMenuItem
        '
        Me.InquadramentoRasterEstrattoToolStripMenuItem.Name = "InquadramentoRasterEstrattoToolStripMenuItem"
        Me.InquadramentoRasterEstrattoToolStripMenuItem.Text = "Inquadramento Raster Estratto"
        '
        'ScalaGraficacalcolaScalaSu2PuntiToolStripMenuItem
        '
        Me.ScalaGraficacalcolaScalaSu2PuntiToolStripMenuItem.Name = "ScalaGraficacalcolaScalaSu2PuntiToolStripMenuItem"
        Me.ScalaGraficacalcolaScalaSu2PuntiToolStripMenuItem.Text = "Scala Grafica (calcola scala su 2 punti)"
        '
        'ScalaRasterEstrattoManualeToolStripMenuItem
        '
        Me.ScalaRasterEstrattoManualeToolStripMenuItem.Name = "ScalaRasterEstrattoManualeToolStripMenuItem"
        Me.ScalaRasterEstrattoManualeToolStripMenuItem.Text = "Scala Raster Estratto Manuale..."
        '
        'AzzeraScalaToolStripMenuItem
        '
        Me.AzzeraScalaToolStripMenuItem.Name = "AzzeraScalaToolStripMenuItem"
        Me.AzzeraScalaToolStripMenuItem.Text = "Azzera Scala"
        '
        'ToolStripSeparator32
        '
        Me.ToolStripSeparator32.Name = "ToolStripSeparator32"
        '
        'EsplodiPFNelDisegnoToolStripMenuItem
        '
        Me.EsplodiPFNelDisegnoToolStripMenuItem.Name = "EsplodiPFNelDisegnoToolStripMenuItem"
        Me.EsplodiPFNelDisegnoToolStripMenuItem.Text = "Esplodi PF nel Disegno"
        '
        'EsplodiEstrattoToolStripMenuItem
        '
        Me.EsplodiEstrattoToolStripMenuItem.Name = "EsplodiEstrattoToolStripMenuItem"
        Me.EsplodiEstrattoToolStripMenuItem.Text = "Esplodi Estratto"
        '
        'ToolStripSeparator33
        '
        Me.ToolStripSeparator33.Name = "ToolStripSeparator33"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EsportaEStrattoToolStripMenuItem, Me.EsportaEStrattoDXFToolStripMenuItem})
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Text = "Esporta"
        '
        'EsportaEStrattoToolStripMenuItem
        '
        Me.EsportaEStrattoToolStripMenuItem.Name = "EsportaEStrattoToolStripMenuItem"
        Me.EsportaEStrattoToolStripMenuItem.Text = "Esporta Estratto (PNG + EMP)..."
        '
        'EsportaEStrattoDXFToolStripMenuItem
        '
        Me.EsportaEStrattoDXFToolStripMenuItem.Name = "EsportaEStrattoDXFToolStripMenuItem"
        Me.EsportaEStrattoDXFToolStripMenuItem.Text = "Esporta Estratto in DXF"
        '
        'IMMAGINIToolStripMenuItem2
        '
        Me.IMMAGINIToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuovaImmagineToolStripMenuItem, Me.EditToolStripMenuItem1, Me.ElencoMAPPEToolStripMenuItem, Me.ToolStripMenuItem74, Me.ToolStripMenuItem77, Me.ToolStripMenuItem18, Me.ToolStripSeparator28, Me.EsportaImmagineToolStripMenuItem, Me.ToolStripSeparator36, Me.ToolStripMenuItem14})
        Me.IMMAGINIToolStripMenuItem2.Name = "IMMAGINIToolStripMenuItem2"
        Me.IMMAGINIToolStripMenuItem2.Text = "Immagini"
        '
        'NuovaImmagineToolStripMenuItem
        '
        Me.NuovaImmagineToolStripMenuItem.Name = "NuovaImmagineToolStripMenuItem"
        Me.NuovaImmagineToolStripMenuItem.Text = "Nuova Immagine..."
        '
        'EditToolStripMenuItem1
        '
        Me.EditToolStripMenuItem1.Name = "EditToolStripMenuItem1"
        Me.EditToolStripMenuItem1.Text = "Edit..."
        '
        'ElencoMAPPEToolStripMenuItem
        '
        Me.ElencoMAPPEToolStripMenuItem.Name = "ElencoMAPPEToolStripMenuItem"
        Me.ElencoMAPPEToolStripMenuItem.Text = "Elenco Mappe"
        '
        'ToolStripMenuItem74
        '
        Me.ToolStripMenuItem74.Name = "ToolStripMenuItem74"
        Me.ToolStripMenuItem74.Text = "Colora Immagine..."
        '
        'ToolStripMenuItem77
        '
        Me.ToolStripMenuItem77.Name = "ToolStripMenuItem77"
        Me.ToolStripMenuItem77.Text = "Ruota di 90°"
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Text = "Azzera Spostamento"
        '
        'ToolStripSeparator28
        '
        Me.ToolStripSeparator28.Name = "ToolStripSeparator28"
        '
        'EsportaImmagineToolStripMenuItem
        '
        Me.EsportaImmagineToolStripMenuItem.Name = "EsportaImmagineToolStripMenuItem"
        Me.EsportaImmagineToolStripMenuItem.Text = "Esporta Immagine..."
        '
        'ToolStripSeparator36
        '
        Me.ToolStripSeparator36.Name = "ToolStripSeparator36"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportaMappaESplosaToolStripMenuItem, Me.PulisciMappaToolStripMenuItem1, Me.VettorizzaLineaToolStripMenuItem1, Me.EliminaPixelToolStripMenuItem})
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Text = "Mappa Esplosa"
        '
        'ImportaMappaESplosaToolStripMenuItem
        '
        Me.ImportaMappaESplosaToolStripMenuItem.Name = "ImportaMappaESplosaToolStripMenuItem"
        Me.ImportaMappaESplosaToolStripMenuItem.Text = "Importa Mappa Esplosa"
        '
        'PulisciMappaToolStripMenuItem1
        '
        Me.PulisciMappaToolStripMenuItem1.Name = "PulisciMappaToolStripMenuItem1"
        Me.PulisciMappaToolStripMenuItem1.Text = "Pulisci Mappa"
        '
        'VettorizzaLineaToolStripMenuItem1
        '
        Me.VettorizzaLineaToolStripMenuItem1.Name = "VettorizzaLineaToolStripMenuItem1"
        Me.VettorizzaLineaToolStripMenuItem1.Text = "Vettorizza Linea"
        '
        'EliminaPixelToolStripMenuItem
        '
        Me.EliminaPixelToolStripMenuItem.Name = "EliminaPixelToolStripMenuItem"
        Me.EliminaPixelToolStripMenuItem.Text = "Elimina Pixel"
        '
        'ToolStripMenuItem33
        '
        Me.ToolStripMenuItem33.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZoomTUTTOToolStripMenuItem, Me.FinestraToolStripMenuItem1, Me.CentraSuPuntoMouseToolStripMenuItem, Me.ToolStripMenuItem63, Me.ToolStripSeparator13, Me.RigenerazioneToolStripMenuItem, Me.ToolStripSeparator14, Me.ToolStripMenuItem35, Me.ToolStripMenuItem36, Me.ToolStripMenuItem38, Me.ToolStripMenuItem39})
        Me.ToolStripMenuItem33.Name = "ToolStripMenuItem33"
        Me.ToolStripMenuItem33.Text = "Visualizza"
        '
        'ZoomTUTTOToolStripMenuItem
        '
        Me.ZoomTUTTOToolStripMenuItem.Name = "ZoomTUTTOToolStripMenuItem"
        Me.ZoomTUTTOToolStripMenuItem.Text = "Zoom Tutto"
        '
        'FinestraToolStripMenuItem1
        '
        Me.FinestraToolStripMenuItem1.Name = "FinestraToolStripMenuItem1"
        Me.FinestraToolStripMenuItem1.Text = "Zoom Finestra"
        '
        'CentraSuPuntoMouseToolStripMenuItem
        '
        Me.CentraSuPuntoMouseToolStripMenuItem.Name = "CentraSuPuntoMouseToolStripMenuItem"
        Me.CentraSuPuntoMouseToolStripMenuItem.Text = "Centra su Punto"
        '
        'ToolStripMenuItem63
        '
        Me.ToolStripMenuItem63.Name = "ToolStripMenuItem63"
        Me.ToolStripMenuItem63.Text = "Zoom Immagine Estratto"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        '
        'RigenerazioneToolStripMenuItem
        '
        Me.RigenerazioneToolStripMenuItem.Name = "RigenerazioneToolStripMenuItem"
        Me.RigenerazioneToolStripMenuItem.Text = "Rigenerazione"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        '
        'ToolStripMenuItem35
        '
        Me.ToolStripMenuItem35.Name = "ToolStripMenuItem35"
        Me.ToolStripMenuItem35.Text = "ToolStripMenuItem35"
        '
        'ToolStripMenuItem36
        '
        Me.ToolStripMenuItem36.Name = "ToolStripMenuItem36"
        Me.ToolStripMenuItem36.Text = "ToolStripMenuItem36"
        '
        'ToolStripMenuItem38
        '
        Me.ToolStripMenuItem38.Name = "ToolStripMenuItem38"
        Me.ToolStripMenuItem38.Text = "ToolStripMenuItem38"
        '
        'ToolStripMenuItem39
        '
        Me.ToolStripMenuItem39.Name = "ToolStripMenuItem39"
        Me.ToolStripMenuItem39.Text = "ToolStripMenuItem39"
        '
        'COPIAToolStripMenuItem1
        '
        Me.COPIAToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GraficaSchermoToolStripMenuItem, Me.GraficaRasterToolStripMenuItem1, Me.PNGEStrattoToolStripMenuItem, Me.ToolStripSeparator1, Me.CopiaPerFoglioDiCalcoloToolStripMenuItem, Me.PuntiComeRighe8ToolStripMenuItem, Me.ToolStripSeparator39, Me.CSVPNEQDToolStripMenuItem, Me.CSVPENQDToolStripMenuItem, Me.ToolStripMenuItem40, Me.ToolStripMenuItem68, Me.ToolStripSeparator37, Me.LibrettoDaDisegnoToolStripMenuItem, Me.ToolStripSeparator35, Me.ToolStripMenuItem11})
        Me.COPIAToolStripMenuItem1.Name = "COPIAToolStripMenuItem1"
        Me.COPIAToolStripMenuItem1.Text = "Copia"
        '
        'GraficaSchermoToolStripMenuItem
        '
        Me.GraficaSchermoToolStripMenuItem.Name = "GraficaSchermoToolStripMenuItem"
        Me.GraficaSchermoToolStripMenuItem.Text = "Grafica Schermo"
        '
        'GraficaRasterToolStripMenuItem1
        '
        Me.GraficaRasterToolStripMenuItem1.Name = "GraficaRasterToolStripMenuItem1"
        Me.GraficaRasterToolStripMenuItem1.Text = "Grafica Raster"
        '
        'PNGEStrattoToolStripMenuItem
        '
        Me.PNGEStrattoToolStripMenuItem.Name = "PNGEStrattoToolStripMenuItem"
        Me.PNGEStrattoToolStripMenuItem.Text = "PNG Estratto"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'CopiaPerFoglioDiCalcoloToolStripMenuItem
        '
        Me.CopiaPerFoglioDiCalcoloToolStripMenuItem.Name = "CopiaPerFoglioDiCalcoloToolStripMenuItem"
        Me.CopiaPerFoglioDiCalcoloToolStripMenuItem.Text = "Per Foglio di Calcolo"
        '
        'PuntiComeRighe8ToolStripMenuItem
        '
        Me.PuntiComeRighe8ToolStripMenuItem.Name = "PuntiComeRighe8ToolStripMenuItem"
        Me.PuntiComeRighe8ToolStripMenuItem.Text = "Punti come Righe 8"
        '
        'ToolStripSeparator39
        '
        Me.ToolStripSeparator39.Name = "ToolStripSeparator39"
        '
        'CSVPNEQDToolStripMenuItem
        '
        Me.CSVPNEQDToolStripMenuItem.Name = "CSVPNEQDToolStripMenuItem"
        Me.CSVPNEQDToolStripMenuItem.Text = "CSV P,N,E,Q,D"
        '
        'CSVPENQDToolStripMenuItem
        '
        Me.CSVPENQDToolStripMenuItem.Name = "CSVPENQDToolStripMenuItem"
        Me.CSVPENQDToolStripMenuItem.Text = "CSV P,E,N,Q,D"
        '
        'ToolStripMenuItem40
        '
        Me.ToolStripMenuItem40.Name = "ToolStripMenuItem40"
        Me.ToolStripMenuItem40.Text = "Copia in File"
        '
        'ToolStripMenuItem68
        '
        Me.ToolStripMenuItem68.Name = "ToolStripMenuItem68"
        Me.ToolStripMenuItem68.Text = "In DP2000"
        '
        'ToolStripSeparator37
        '
        Me.ToolStripSeparator37.Name = "ToolStripSeparator37"
        '
        'LibrettoDaDisegnoToolStripMenuItem
        '
        Me.LibrettoDaDisegnoToolStripMenuItem.Name = "LibrettoDaDisegnoToolStripMenuItem"
        Me.LibrettoDaDisegnoToolStripMenuItem.Text = "Libretto da Disegno..."
        '
        'ToolStripSeparator35
        '
        Me.ToolStripSeparator35.Name = "ToolStripSeparator35"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Text = "Libretto in JalraTroLibretti"
        '
        'ToolStripMenuItem26
        '
        Me.ToolStripMenuItem26.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.JalraTroMappaToolStripMenuItem, Me.OmniaGeoToolStripMenuItem, Me.ScaricoMonografieToolStripMenuItem, Me.ScaricoTAFMisurateToolStripMenuItem2})
        Me.ToolStripMenuItem26.Name = "ToolStripMenuItem26"
        Me.ToolStripMenuItem26.Text = "Programmi"
        '
        'JalraTroMappaToolStripMenuItem
        '
        Me.JalraTroMappaToolStripMenuItem.Name = "JalraTroMappaToolStripMenuItem"
        Me.JalraTroMappaToolStripMenuItem.Text = "JalraTroMappa"
        '
        'OmniaGeoToolStripMenuItem
        '
        Me.OmniaGeoToolStripMenuItem.Name = "OmniaGeoToolStripMenuItem"
        Me.OmniaGeoToolStripMenuItem.Text = "OmniaGeo"
        '
        'ScaricoMonografieToolStripMenuItem
        '
        Me.ScaricoMonografieToolStripMenuItem.Name = "ScaricoMonografieToolStripMenuItem"
        Me.ScaricoMonografieToolStripMenuItem.Text = "Scarico Monografie"
        '
        'ScaricoTAFMisurateToolStripMenuItem2
        '
        Me.ScaricoTAFMisurateToolStripMenuItem2.Name = "ScaricoTAFMisurateToolStripMenuItem2"
        Me.ScaricoTAFMisurateToolStripMenuItem2.Text = "Scarico TAF Misurate"
        '
        'WEBToolStripMenuItem
        '
        Me.WEBToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GeoReferenziatiToolStripMenuItem1, Me.ToolStripMenuItem76})
        Me.WEBToolStripMenuItem.Name = "WEBToolStripMenuItem"
        Me.WEBToolStripMenuItem.Text = "WEB"
        '
        'GeoReferenziatiToolStripMenuItem1
        '
        Me.GeoReferenziatiToolStripMenuItem1.Name = "GeoReferenziatiToolStripMenuItem1"
        Me.GeoReferenziatiToolStripMenuItem1.Text = "GeoReferenziati"
        '
        'ToolStripMenuItem76
        '
        Me.ToolStripMenuItem76.Name = "ToolStripMenuItem76"
        Me.ToolStripMenuItem76.Text = "GeoTopo"
        '
        'ToolStripMenuItem24
        '
        Me.ToolStripMenuItem24.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem3, Me.IoToolStripMenuItem})
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        Me.ToolStripMenuItem24.Text = "?"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Text = "Guida"
        '
        'IoToolStripMenuItem
        '
        Me.IoToolStripMenuItem.Name = "IoToolStripMenuItem"
        Me.IoToolStripMenuItem.Text = "Io (informazioni)"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton12, Me.ToolStripButton14, Me.ToolStripSeparator45, Me.ToolStripButton8, Me.ToolStripButton13, Me.ToolStripButton15, Me.ToolStripSeparator4, Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripButton3, Me.ToolStripButton11, Me.ToolStripButton37, Me.ToolStripButton19, Me.ToolStripSeparator2, Me.ToolStripButton4, Me.ToolStripButton5, Me.ToolStripButton6, Me.ToolStripButton7, Me.ToolStripButton10, Me.ToolStripLabel1})
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 3)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.TabIndex = 3
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton12
        '
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton12.ToolTipText = "Salva"
        Me.ToolStripButton12.Text = "Salva"
        '
        'ToolStripButton14
        '
        Me.ToolStripButton14.Name = "ToolStripButton14"
        Me.ToolStripButton14.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton14.ToolTipText = "Salva con Nome"
        Me.ToolStripButton14.Text = "Salva con Nome"
        '
        'ToolStripSeparator45
        '
        Me.ToolStripSeparator45.Name = "ToolStripSeparator45"
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton8.ToolTipText = "Annulla"
        Me.ToolStripButton8.Text = "Annulla"
        '
        'ToolStripButton13
        '
        Me.ToolStripButton13.Name = "ToolStripButton13"
        Me.ToolStripButton13.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton13.ToolTipText = "Ripristina"
        Me.ToolStripButton13.Text = "Ripristina"
        '
        'ToolStripButton15
        '
        Me.ToolStripButton15.Name = "ToolStripButton15"
        Me.ToolStripButton15.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton15.ToolTipText = "Interrompi"
        Me.ToolStripButton15.Text = "Interrompi"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton1.ToolTipText = "Zoom +"
        Me.ToolStripButton1.Text = "Zoom +"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton2.ToolTipText = "Zoom -"
        Me.ToolStripButton2.Text = "Zoom -"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZoomTuttoToolStripMenuItem1, Me.FattoreDiZoomToolStripMenuItem})
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton3.ToolTipText = "Zoom Tutto"
        Me.ToolStripButton3.Text = "Zoom Tutto"
        '
        'ZoomTuttoToolStripMenuItem1
        '
        Me.ZoomTuttoToolStripMenuItem1.Name = "ZoomTuttoToolStripMenuItem1"
        Me.ZoomTuttoToolStripMenuItem1.Text = "Zoom Tutto"
        '
        'FattoreDiZoomToolStripMenuItem
        '
        Me.FattoreDiZoomToolStripMenuItem.Name = "FattoreDiZoomToolStripMenuItem"
        Me.FattoreDiZoomToolStripMenuItem.Text = "Fattore di Zoom..."
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton11.ToolTipText = "Zoom Finestra"
        Me.ToolStripButton11.Text = "Zoom Finestra"
        '
        'ToolStripButton37
        '
        Me.ToolStripButton37.Name = "ToolStripButton37"
        Me.ToolStripButton37.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton37.ToolTipText = "Zoom Punto"
        Me.ToolStripButton37.Text = "Zoom Punto"
        '
        'ToolStripButton19
        '
        Me.ToolStripButton19.Name = "ToolStripButton19"
        Me.ToolStripButton19.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton19.ToolTipText = "Zoom Estratto"
        Me.ToolStripButton19.Text = "Zoom Estratto"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton4.ToolTipText = "Sinistra"
        Me.ToolStripButton4.Text = "Sinistra"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton5.ToolTipText = "Destra"
        Me.ToolStripButton5.Text = "Destra"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton6.ToolTipText = "Alto"
        Me.ToolStripButton6.Text = "Alto"
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton7.ToolTipText = "Basso"
        Me.ToolStripButton7.Text = "Basso"
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton10.ToolTipText = "Rigenera"
        Me.ToolStripButton10.Text = "Rigenera"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Text = "0"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton24, Me.ToolStripButton22, Me.ToolStripButton23, Me.ToolStripButton9, Me.ToolStripButton21, Me.ToolStripButton38, Me.ToolStripButton51, Me.ToolStripButton39, Me.ToolStripButton54, Me.ToolStripButton18, Me.ToolStripButton16, Me.ToolStripButton20, Me.ToolStripButton52, Me.ToolStripButton60, Me.ToolStripSeparator38, Me.ToolStripButton25, Me.ToolStripButton36, Me.ToolStripButton30, Me.ToolStripButton59, Me.ToolStripSeparator41, Me.ToolStripButton42, Me.ToolStripButton41, Me.ToolStripButton40, Me.ToolStripButton43, Me.ToolStripButton45, Me.ToolStripButton46, Me.ToolStripButton47, Me.ToolStripSeparator49, Me.ToolStripButton48, Me.ToolStripButton44, Me.ToolStripButton62, Me.ToolStripButton50, Me.ToolStripSeparator50, Me.ToolStripDropDownButton1, Me.ToolStripSeparator51, Me.ToolStripButton63, Me.ToolStripButton64, Me.ToolStripButton27, Me.ToolStripButton32, Me.ToolStripButton53})
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Left
        Me.ToolStrip2.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 3)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.TabIndex = 4
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripButton24
        '
        Me.ToolStripButton24.Name = "ToolStripButton24"
        Me.ToolStripButton24.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton24.ToolTipText = "Nomi"
        Me.ToolStripButton24.Text = "Nomi"
        '
        'ToolStripButton22
        '
        Me.ToolStripButton22.Name = "ToolStripButton22"
        Me.ToolStripButton22.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton22.ToolTipText = "Descrizioni"
        Me.ToolStripButton22.Text = "Descrizioni"
        '
        'ToolStripButton23
        '
        Me.ToolStripButton23.Name = "ToolStripButton23"
        Me.ToolStripButton23.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton23.ToolTipText = "Quote"
        Me.ToolStripButton23.Text = "Quote"
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton9.ToolTipText = "Linee"
        Me.ToolStripButton9.Text = "Linee"
        '
        'ToolStripButton21
        '
        Me.ToolStripButton21.Name = "ToolStripButton21"
        Me.ToolStripButton21.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton21.ToolTipText = "Misurate"
        Me.ToolStripButton21.Text = "Misurate"
        '
        'ToolStripButton38
        '
        Me.ToolStripButton38.Name = "ToolStripButton38"
        Me.ToolStripButton38.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton38.ToolTipText = "Raster"
        Me.ToolStripButton38.Text = "Raster"
        '
        'ToolStripButton51
        '
        Me.ToolStripButton51.Name = "ToolStripButton51"
        Me.ToolStripButton51.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton51.ToolTipText = "Estratto"
        Me.ToolStripButton51.Text = "Estratto"
        '
        'ToolStripButton39
        '
        Me.ToolStripButton39.Name = "ToolStripButton39"
        Me.ToolStripButton39.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton39.ToolTipText = "Punti Estratto"
        Me.ToolStripButton39.Text = "Punti Estratto"
        '
        'ToolStripButton54
        '
        Me.ToolStripButton54.Name = "ToolStripButton54"
        Me.ToolStripButton54.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton54.ToolTipText = "Aree Particelle"
        Me.ToolStripButton54.Text = "Aree Particelle"
        '
        'ToolStripButton18
        '
        Me.ToolStripButton18.Name = "ToolStripButton18"
        Me.ToolStripButton18.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton18.ToolTipText = "Contorno Mappa"
        Me.ToolStripButton18.Text = "Contorno Mappa"
        '
        'ToolStripButton16
        '
        Me.ToolStripButton16.Name = "ToolStripButton16"
        Me.ToolStripButton16.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton16.ToolTipText = "Antialiasing"
        Me.ToolStripButton16.Text = "Antialiasing"
        '
        'ToolStripButton20
        '
        Me.ToolStripButton20.Name = "ToolStripButton20"
        Me.ToolStripButton20.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton20.ToolTipText = "Cornice Immagini"
        Me.ToolStripButton20.Text = "Cornice Immagini"
        '
        'ToolStripButton52
        '
        Me.ToolStripButton52.Name = "ToolStripButton52"
        Me.ToolStripButton52.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton52.ToolTipText = "Congela Immagini"
        Me.ToolStripButton52.Text = "Congela Immagini"
        '
        'ToolStripButton60
        '
        Me.ToolStripButton60.Name = "ToolStripButton60"
        Me.ToolStripButton60.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton60.ToolTipText = "Limiti Disegno"
        Me.ToolStripButton60.Text = "Limiti Disegno"
        '
        'ToolStripSeparator38
        '
        Me.ToolStripSeparator38.Name = "ToolStripSeparator38"
        '
        'ToolStripButton25
        '
        Me.ToolStripButton25.Name = "ToolStripButton25"
        Me.ToolStripButton25.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton25.ToolTipText = "Font"
        Me.ToolStripButton25.Text = "Font"
        '
        'ToolStripButton36
        '
        Me.ToolStripButton36.Name = "ToolStripButton36"
        Me.ToolStripButton36.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton36.ToolTipText = "Spessore"
        Me.ToolStripButton36.Text = "Spessore"
        '
        'ToolStripButton30
        '
        Me.ToolStripButton30.Name = "ToolStripButton30"
        Me.ToolStripButton30.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton30.ToolTipText = "Tratteggio"
        Me.ToolStripButton30.Text = "Tratteggio"
        '
        'ToolStripButton59
        '
        Me.ToolStripButton59.Name = "ToolStripButton59"
        Me.ToolStripButton59.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton59.ToolTipText = "Tratteggio Singolo"
        Me.ToolStripButton59.Text = "Tratteggio Singolo"
        '
        'ToolStripSeparator41
        '
        Me.ToolStripSeparator41.Name = "ToolStripSeparator41"
        '
        'ToolStripButton42
        '
        Me.ToolStripButton42.Name = "ToolStripButton42"
        Me.ToolStripButton42.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton42.ToolTipText = "Colore Simboli"
        Me.ToolStripButton42.Text = "Colore Simboli"
        '
        'ToolStripButton41
        '
        Me.ToolStripButton41.Name = "ToolStripButton41"
        Me.ToolStripButton41.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton41.ToolTipText = "Colore Nomi"
        Me.ToolStripButton41.Text = "Colore Nomi"
        '
        'ToolStripButton40
        '
        Me.ToolStripButton40.Name = "ToolStripButton40"
        Me.ToolStripButton40.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton40.ToolTipText = "Colore Descrizioni"
        Me.ToolStripButton40.Text = "Colore Descrizioni"
        '
        'ToolStripButton43
        '
        Me.ToolStripButton43.Name = "ToolStripButton43"
        Me.ToolStripButton43.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton43.ToolTipText = "Colore Quote"
        Me.ToolStripButton43.Text = "Colore Quote"
        '
        'ToolStripButton45
        '
        Me.ToolStripButton45.Name = "ToolStripButton45"
        Me.ToolStripButton45.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton45.ToolTipText = "Altezza Nomi"
        Me.ToolStripButton45.Text = "Altezza Nomi"
        '
        'ToolStripButton46
        '
        Me.ToolStripButton46.Name = "ToolStripButton46"
        Me.ToolStripButton46.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton46.ToolTipText = "Altezza Descrizioni"
        Me.ToolStripButton46.Text = "Altezza Descrizioni"
        '
        'ToolStripButton47
        '
        Me.ToolStripButton47.Name = "ToolStripButton47"
        Me.ToolStripButton47.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton47.ToolTipText = "Altezza Quote"
        Me.ToolStripButton47.Text = "Altezza Quote"
        '
        'ToolStripSeparator49
        '
        Me.ToolStripSeparator49.Name = "ToolStripSeparator49"
        '
        'ToolStripButton48
        '
        Me.ToolStripButton48.Name = "ToolStripButton48"
        Me.ToolStripButton48.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton48.ToolTipText = "Font Estratto"
        Me.ToolStripButton48.Text = "Font Estratto"
        '
        'ToolStripButton44
        '
        Me.ToolStripButton44.Name = "ToolStripButton44"
        Me.ToolStripButton44.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton44.ToolTipText = "Colore Font Estratto"
        Me.ToolStripButton44.Text = "Colore Font Estratto"
        '
        'ToolStripButton62
        '
        Me.ToolStripButton62.Name = "ToolStripButton62"
        Me.ToolStripButton62.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton62.ToolTipText = "Altezza Font Estratto"
        Me.ToolStripButton62.Text = "Altezza Font Estratto"
        '
        'ToolStripButton50
        '
        Me.ToolStripButton50.Name = "ToolStripButton50"
        Me.ToolStripButton50.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton50.ToolTipText = "Colore Raster Estratto"
        Me.ToolStripButton50.Text = "Colore Raster Estratto"
        '
        'ToolStripSeparator50
        '
        Me.ToolStripSeparator50.Name = "ToolStripSeparator50"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BiancoToolStripMenuItem, Me.ToolStripSeparator8, Me.NeroToolStripMenuItem, Me.ToolStripSeparator24, Me.GrigioChiaroToolStripMenuItem, Me.ToolStripSeparator25, Me.GrigioScuroToolStripMenuItem})
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton1.ToolTipText = "Sfondo"
        Me.ToolStripDropDownButton1.Text = "Sfondo"
        '
        'BiancoToolStripMenuItem
        '
        Me.BiancoToolStripMenuItem.Name = "BiancoToolStripMenuItem"
        Me.BiancoToolStripMenuItem.Text = "Bianco"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        '
        'NeroToolStripMenuItem
        '
        Me.NeroToolStripMenuItem.Name = "NeroToolStripMenuItem"
        Me.NeroToolStripMenuItem.Text = "Nero"
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        '
        'GrigioChiaroToolStripMenuItem
        '
        Me.GrigioChiaroToolStripMenuItem.Name = "GrigioChiaroToolStripMenuItem"
        Me.GrigioChiaroToolStripMenuItem.Text = "Grigio Chiaro"
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        '
        'GrigioScuroToolStripMenuItem
        '
        Me.GrigioScuroToolStripMenuItem.Name = "GrigioScuroToolStripMenuItem"
        Me.GrigioScuroToolStripMenuItem.Text = "Grigio Scuro"
        '
        'ToolStripSeparator51
        '
        Me.ToolStripSeparator51.Name = "ToolStripSeparator51"
        '
        'ToolStripButton63
        '
        Me.ToolStripButton63.Name = "ToolStripButton63"
        Me.ToolStripButton63.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton63.ToolTipText = "Memo Punto"
        Me.ToolStripButton63.Text = "Memo Punto"
        '
        'ToolStripButton64
        '
        Me.ToolStripButton64.Name = "ToolStripButton64"
        Me.ToolStripButton64.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton64.ToolTipText = "ToolStripButton64"
        Me.ToolStripButton64.Text = "ToolStripButton64"
        '
        'ToolStripButton27
        '
        Me.ToolStripButton27.Name = "ToolStripButton27"
        Me.ToolStripButton27.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton27.ToolTipText = "ToolStripButton27"
        Me.ToolStripButton27.Text = "ToolStripButton27"
        '
        'ToolStripButton32
        '
        Me.ToolStripButton32.Name = "ToolStripButton32"
        Me.ToolStripButton32.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton32.ToolTipText = "ToolStripButton32"
        Me.ToolStripButton32.Text = "ToolStripButton32"
        '
        'ToolStripButton53
        '
        Me.ToolStripButton53.Name = "ToolStripButton53"
        Me.ToolStripButton53.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton53.ToolTipText = "ToolStripButton53"
        Me.ToolStripButton53.Text = "ToolStripButton53"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton17, Me.ToolStripButton29, Me.ToolStripButton26, Me.ToolStripButton34, Me.ToolStripButton31, Me.ToolStripButton28, Me.ToolStripButton33, Me.ToolStripButton35, Me.ToolStripSeparator53, Me.ToolStripButton49, Me.ToolStripSeparator54, Me.ToolStripButton55, Me.ToolStripButton56, Me.ToolStripSeparator55, Me.ToolStripButton57, Me.ToolStripSeparator56, Me.ToolStripButton58, Me.ToolStripButton61})
        Me.ToolStrip3.Dock = System.Windows.Forms.DockStyle.Right
        Me.ToolStrip3.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 3)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.TabIndex = 5
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'ToolStripButton17
        '
        Me.ToolStripButton17.Name = "ToolStripButton17"
        Me.ToolStripButton17.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton17.ToolTipText = "Snap Punto"
        Me.ToolStripButton17.Text = "Snap Punto"
        '
        'ToolStripButton29
        '
        Me.ToolStripButton29.Name = "ToolStripButton29"
        Me.ToolStripButton29.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton29.ToolTipText = "Snap Fine"
        Me.ToolStripButton29.Text = "Snap Fine"
        '
        'ToolStripButton26
        '
        Me.ToolStripButton26.Name = "ToolStripButton26"
        Me.ToolStripButton26.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton26.ToolTipText = "Snap Perpendicolare"
        Me.ToolStripButton26.Text = "Snap Perpendicolare"
        '
        'ToolStripButton34
        '
        Me.ToolStripButton34.Name = "ToolStripButton34"
        Me.ToolStripButton34.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton34.ToolTipText = "Snap Medio"
        Me.ToolStripButton34.Text = "Snap Medio"
        '
        'ToolStripButton31
        '
        Me.ToolStripButton31.Name = "ToolStripButton31"
        Me.ToolStripButton31.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton31.ToolTipText = "Snap Quadrante"
        Me.ToolStripButton31.Text = "Snap Quadrante"
        '
        'ToolStripButton28
        '
        Me.ToolStripButton28.Name = "ToolStripButton28"
        Me.ToolStripButton28.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton28.ToolTipText = "Snap Vicino"
        Me.ToolStripButton28.Text = "Snap Vicino"
        '
        'ToolStripButton33
        '
        Me.ToolStripButton33.Name = "ToolStripButton33"
        Me.ToolStripButton33.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton33.ToolTipText = "Snap Incrocio"
        Me.ToolStripButton33.Text = "Snap Incrocio"
        '
        'ToolStripButton35
        '
        Me.ToolStripButton35.Name = "ToolStripButton35"
        Me.ToolStripButton35.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton35.ToolTipText = "Snap Libero"
        Me.ToolStripButton35.Text = "Snap Libero"
        '
        'ToolStripSeparator53
        '
        Me.ToolStripSeparator53.Name = "ToolStripSeparator53"
        '
        'ToolStripButton49
        '
        Me.ToolStripButton49.Name = "ToolStripButton49"
        Me.ToolStripButton49.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton49.ToolTipText = "Elimina Selezione"
        Me.ToolStripButton49.Text = "Elimina Selezione"
        '
        'ToolStripSeparator54
        '
        Me.ToolStripSeparator54.Name = "ToolStripSeparator54"
        '
        'ToolStripButton55
        '
        Me.ToolStripButton55.Name = "ToolStripButton55"
        Me.ToolStripButton55.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton55.ToolTipText = "Unisci a Punto Precedente"
        Me.ToolStripButton55.Text = "Unisci a Punto Precedente"
        '
        'ToolStripButton56
        '
        Me.ToolStripButton56.Name = "ToolStripButton56"
        Me.ToolStripButton56.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton56.ToolTipText = "Sposta Linea con Punto"
        Me.ToolStripButton56.Text = "Sposta Linea con Punto"
        '
        'ToolStripSeparator55
        '
        Me.ToolStripSeparator55.Name = "ToolStripSeparator55"
        '
        'ToolStripButton57
        '
        Me.ToolStripButton57.Name = "ToolStripButton57"
        Me.ToolStripButton57.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton57.ToolTipText = "Punti Estremo Linea"
        Me.ToolStripButton57.Text = "Punti Estremo Linea"
        '
        'ToolStripSeparator56
        '
        Me.ToolStripSeparator56.Name = "ToolStripSeparator56"
        '
        'ToolStripButton58
        '
        Me.ToolStripButton58.Name = "ToolStripButton58"
        Me.ToolStripButton58.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton58.ToolTipText = "Riapri Ultimo"
        Me.ToolStripButton58.Text = "Riapri Ultimo"
        '
        'ToolStripButton61
        '
        Me.ToolStripButton61.Name = "ToolStripButton61"
        Me.ToolStripButton61.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton61.ToolTipText = "Orto"
        Me.ToolStripButton61.Text = "Orto"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel4, Me.ToolStripStatusLabel6, Me.ToolStripStatusLabel7, Me.ToolStripStatusLabel8})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 960)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.TabIndex = 6
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Text = ""
        Me.ToolStripStatusLabel1.AutoSize = False
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(160, 17)
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Text = ""
        Me.ToolStripStatusLabel2.AutoSize = False
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(160, 17)
        Me.ToolStripStatusLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Text = ""
        Me.ToolStripStatusLabel3.AutoSize = False
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(160, 17)
        Me.ToolStripStatusLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Text = "Colore"
        Me.ToolStripStatusLabel4.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        '
        'ToolStripStatusLabel6
        '
        Me.ToolStripStatusLabel6.Name = "ToolStripStatusLabel6"
        Me.ToolStripStatusLabel6.Text = "Layer"
        Me.ToolStripStatusLabel6.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        '
        'ToolStripStatusLabel7
        '
        Me.ToolStripStatusLabel7.Name = "ToolStripStatusLabel7"
        Me.ToolStripStatusLabel7.Text = "Font"
        Me.ToolStripStatusLabel7.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        '
        'ToolStripStatusLabel8
        '
        Me.ToolStripStatusLabel8.Name = "ToolStripStatusLabel8"
        Me.ToolStripStatusLabel8.Text = ""
        Me.ToolStripStatusLabel8.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Location = New System.Drawing.Point(0, 24)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(1000, 856)
        Me.PictureBox1.TabIndex = 10
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.LightYellow
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Location = New System.Drawing.Point(40, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 15)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Label1"
        Me.Label1.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(100, 100)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Label2"
        Me.Label2.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(100, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Label3"
        Me.Label3.Visible = False
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(200, 100)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(120, 95)
        Me.ListBox1.TabIndex = 14
        Me.ListBox1.Visible = False
        '
        'ListBox2
        '
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.Location = New System.Drawing.Point(330, 100)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(120, 95)
        Me.ListBox2.TabIndex = 15
        Me.ListBox2.Visible = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = New System.Drawing.Bitmap(100, 100)
        Me.PictureBox5.Location = New System.Drawing.Point(460, 100)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(100, 100)
        Me.PictureBox5.TabIndex = 16
        Me.PictureBox5.TabStop = False
        Me.PictureBox5.Visible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'OpenFileDialog2
        '
        Me.OpenFileDialog2.FileName = "OpenFileDialog2"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 850)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.Controls.Add(Me.ToolStrip3)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.MenuFree)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.Text = "RenlaTia"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.MenuFree.ResumeLayout(False)
        Me.MenuFree.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.ContentPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public ArchivioDitte As String
    Public CartellaJalraTroRisorse As String

    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StampaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DuplicaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ChiudiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StampaRasterEStrattoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem19 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem21 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem22 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripMenuItem24 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportaFileCSVTXTPNEQDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportaEstrattoSMPDiPregeoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IncollaDaFoglioDiCalcoloToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolStripStatusLabel6 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel7 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripMenuItem25 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem33 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GestioneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem20 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem28 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem37 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem36 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem38 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem39 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EliminaSelezioneToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpostaToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IMMAGINIToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NuovaImmagineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PuntoToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IncollaDaDioptraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem40 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem42 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ParallelaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EliminaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NodoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AperturaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PiedeToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents IncrocioToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BilateraToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MedioToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SquadroToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopiaPerFoglioDiCalcoloToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EliminaToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem44 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem45 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem46 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisegnaTriangoloFiducialeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisegnaSchemaLibrettoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FinestraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TuttoToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StazioniToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StazionePuntiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PuntiFiducialiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EscludiPuntiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GPSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DescrizioneToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TuttiIPuntiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MantieniSoloIPuntiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Punti100ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PuntiNONNumericiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CONTORNI7ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NuovoContornoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DistanzaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem34 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InquadramentoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SERIEToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllineataToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LineareToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RettangolareToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CircolareToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PuntiInArcoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RototraslazioneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ParallelaToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem50 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator29 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem52 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AngoloToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AreaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListaDistanzeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PuntiDoppiToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PuntiCoincidentiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArchivioImmaginiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator30 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator31 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator32 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem26 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator33 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AssociaEstrattoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator34 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PropostaDaLibrettoDATToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents COPIAToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GraficaSchermoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GraficaRasterToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PNGEStrattoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EsportaEStrattoDXFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator36 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator37 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PulisciMappaToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportaMappaESplosaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VettorizzaLineaToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EliminaPixelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScaricoTAFMisurateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MisurateDa1PFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CSVPNEQDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CSVPENQDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ENTITAToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PuntoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LineaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContorniToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator39 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents QuotaDaAToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DalPuntoAlPuntoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QuotaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LibrettoDaDisegnoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator35 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PuntoPlanimetricoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RendiPuntoAltimetricoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PuntiPlanimetriciPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem23 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LibrettoPerSoleCoordinateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TracciamentoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator26 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem35 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TuttiIContorniToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PoligonaliToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem48 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AssociaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator28 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem49 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DXFIxvevanToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents POLILINEAToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NuovaPolilineaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoomTUTTOToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ElencoPOLILINEEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator44 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents IoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FinestraToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LayerToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LayerToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RigenerazioneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DISAssociaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RIAssociaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GeoRefMappaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScalaToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InquadramentoRasterEstrattoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScalaGraficacalcolaScalaSu2PuntiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScalaRasterEstrattoManualeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DaModulisticaPDFToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DaPregeoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator46 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator48 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem57 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IncollaCSVPENQDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem58 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CSVPENQDToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CSVPNEQDToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DaFILEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton16 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton18 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton21 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripMenuItem41 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem59 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpostaPuntoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LunghezzaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IncollaPolilineeDaListInCADToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton22 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton23 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton24 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton25 As System.Windows.Forms.ToolStripButton
    Friend WithEvents LINEEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StazioneStazioneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StazionePFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StazionePuntoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem54 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ElencoMAPPEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem61 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem62 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem63 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PFPFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisegnaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EliminaToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DaLibrettoDATToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DaModulisticaPDFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TriangolaSelezioneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnnullaTriangolazioneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Asse2PuntiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents INFOToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AreeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScadenzaToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DitteToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ParticelleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CodiciPuntiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MisurateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EMPPNGToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem65 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InquadraEStrattoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpostaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AzzeraSpostamentoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sposta2PuntiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EsplodiPFNelDisegnoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem68 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CentraSuPuntoMouseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents JalraTroMappaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OmniaGeoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScaricoMonografieToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScaricoTAFMisurateToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem47 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem51 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelezionaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LineaToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem66 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem67 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem69 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem70 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem71 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton38 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton39 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ModificaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisegnaToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LineePiccoleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisegnaToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem72 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScambioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RinominaVeloceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComandoDisegnoEditorNomeCambiaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SchemaCompressoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RinominaNomeNomeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem73 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem74 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EsportaEStrattoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EsportaImmagineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ToolStripMenuItem77 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem78 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem82 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DecimaliToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IncollaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem84 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton40 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton41 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton42 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton43 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton44 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton45 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton46 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton47 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton48 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator41 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImportaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DescrizioneDaLibrettoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HprismaStazioneDaLibrettoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContorniDaLibrettoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComuniDATToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AzzeraScalaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpostaToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AzzeraSpostaNomeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WEBToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GeoReferenziatiToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem85 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel8 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents IncollaDaCartellaCopiaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton50 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator38 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator49 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator50 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton51 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator51 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EsplodiEstrattoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AssegnaNomeAPuntiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PuntiComeRighe8ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DXFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator52 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton54 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TutteLineeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton17 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton26 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton28 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton29 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton31 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton33 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton34 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator53 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton49 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator54 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton55 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton56 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator55 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton57 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator56 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton58 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripMenuItem76 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MonografiaPFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton61 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton62 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents BiancoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NeroToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator24 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GrigioChiaroToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator25 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GrigioScuroToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton63 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton64 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripMenuItem18 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator40 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator27 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator42 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem27 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton30 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton36 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripMenuItem29 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton59 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton60 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton20 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton52 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton53 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton27 As System.Windows.Forms.ToolStripButton
    Friend WithEvents DaDioptraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PpToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DaXDPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DaDP4LToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PuntoIncricioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IncollaLISTDaCADToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton32 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ProiettaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem30 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem31 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem32 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton35 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImportaDaModulisticaPDFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GrigliaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem43 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem53 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EstrattoDaModulisticaPDFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConfiguraTecnicoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton12 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton14 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator45 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton19 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton11 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton10 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton37 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton13 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton15 As System.Windows.Forms.ToolStripButton
    Friend WithEvents PuntiDXFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ZoomTuttoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileSMPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileAGGToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileXMPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MappeInDXFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FattoreDiZoomToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFree As System.Windows.Forms.MenuStrip
    Friend WithEvents MenuEBarreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AliasingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AreaParticelleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CongelaRasterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem17 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem55 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents GeorefAutomaticoDaPNGToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
