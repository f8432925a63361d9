Imports System.Environment
Imports Microsoft.Win32

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ' The wheel reaches the control that has the focus: the canvas takes it when the pointer
    ' enters it, so wheel zoom and the keys act on the drawing.
    Private Sub PictureBox1_MouseEnter(sender As Object, e As EventArgs) Handles PictureBox1.MouseEnter
        PictureBox1.Focus()
    End Sub

    ' Menu items that call the routine their name asks for.

    Private Sub ToolStripButton35_Click(sender As Object, e As EventArgs) Handles ToolStripButton35.Click
        SnapLiberoSiNo()
    End Sub

    Private Sub ImportaDaModulisticaPDFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportaDaModulisticaPDFToolStripMenuItem.Click
        ApriModulistica()
    End Sub

    Private Sub IncollaLISTDaCADToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IncollaLISTDaCADToolStripMenuItem.Click
        IncollaComandiDaCad()
    End Sub

    Private Sub GrigliaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GrigliaToolStripMenuItem.Click
        ' The command code must be in Comando_Disegno before EseguiComando runs. Unlike the two
        ' items below, this one also sets Etichetta_Comando.
        Comando_Disegno = Serie_Griglia
        Etichetta_Comando = "Serie Griglia"
        EseguiComando()
    End Sub

    Private Sub PuntoIncricioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PuntoIncricioToolStripMenuItem.Click
        Comando_Disegno = Disegno_Linea_Incrocio
        EseguiComando()
    End Sub

    Private Sub ProiettaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProiettaToolStripMenuItem.Click
        Comando_Disegno = Disegno_Linea_Proietta
        EseguiComando()
    End Sub

    Private Sub GeorefAutomaticoDaPNGToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GeorefAutomaticoDaPNGToolStripMenuItem.Click
        ImportaMappaPNG()
    End Sub

    ' The extract inside a filing PDF (Modulistica): its text is split by EsplodiPDFPubblico, and
    ' the Pregeo extract it names (EMP and PNG) is copied into the job, whose ESTRATTO.EMP/.PNG
    ' CaricaEstrattoOriginale reads, and shown, as the other extract imports do.
    Private Sub EstrattoDaModulisticaPDFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EstrattoDaModulisticaPDFToolStripMenuItem.Click
        Dim Scelta As New OpenFileDialog With {.Filter = "Modulistica (*.PDF)|*.PDF"}
        ' Cancelling the dialog leaves the job, the flags and the view unchanged.
        If Scelta.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' The whole PDF is read as text into PDF_Modulistica and its path is kept in NomeDelFile,
        ' both before EsplodiPDFPubblico splits it.
        PDF_Modulistica = My.Computer.FileSystem.ReadAllText(Scelta.FileName)
        NomeDelFile = Scelta.FileName
        EsplodiPDFPubblico()
        ' Files are copied and the extract, points and map flags are raised only when the named
        ' extract ends in .EMP, in any case. Otherwise CaricaEstrattoOriginale still runs on
        ' whatever ESTRATTO files the job already holds.
        If UCase(System.IO.Path.GetExtension(NomeEstratto)) = ".EMP" Then
            FileCopy(NomeEstratto, Configura.CartellaLavoro & "\ESTRATTO.EMP")
            ' The PNG must sit beside the EMP under the same name: ChangeExtension turns "X.EMP"
            ' into "X.PNG".
            FileCopy(System.IO.Path.ChangeExtension(NomeEstratto, "PNG"), Configura.CartellaLavoro & "\ESTRATTO.PNG")
            Configura.EstrattoSiNo = 1
            Configura.PuntiEstrattoSiNo = 1
            Configura.MappaSiNo = 1
        End If
        CaricaEstrattoOriginale()
        ' ZoomTuttoSiNo is raised before RigeneraTutto so that this regeneration uses it, the same
        ' pair used after the DXF import.
        ZoomTuttoSiNo = 1
        RigeneraTutto()
    End Sub

    Private Sub ConfiguraTecnicoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConfiguraTecnicoToolStripMenuItem.Click
        ModuloDaAttivare = "OK_Configura"
        ' AttivaModulo acts on the module named in ModuloDaAttivare, so the name has to be set
        ' first.
        AttivaModulo()
    End Sub

    ' Menus and toolbars shown (ToolBar = 0) or hidden (1), saved with the other settings;
    ' MenuFree stays to bring them back.
    Private Sub MenuEBarreToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MenuEBarreToolStripMenuItem.Click
        ' The value flips between 0 and 1; any other stored value (2, for example) becomes 1,
        ' because only 0 turns into 0's opposite... no: any value other than 0 becomes 0.
        ToolBar = If(ToolBar = 0, 1, 0)
        ApplicaToolBar()
        ' The new state is applied first and then saved with the other settings, so it comes back
        ' on the next load.
        DP_SalvaGeoTGC()
    End Sub

    Sub ApplicaToolBar()
        ' All four bars follow one test, so any value other than 0 hides every one of them.
        MenuStrip1.Visible = (ToolBar = 0)
        ToolStrip1.Visible = (ToolBar = 0)
        ToolStrip2.Visible = (ToolBar = 0)
        ToolStrip3.Visible = (ToolBar = 0)
    End Sub

    Private Sub MappeInDXFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MappeInDXFToolStripMenuItem.Click
        Dim Scelta As New OpenFileDialog With {.Filter = "File DXF (*.DXF)|*.DXF"}
        If Scelta.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' DXFIN reads the chosen file through FileRemoto, so it must be set before
        ' PolilineedaDaDX. DXFIN is disposed once the polylines are in.
        FileRemoto = Scelta.FileName
        DXFIN.PolilineedaDaDX()
        DXFIN.Dispose()
        ZoomTuttoSiNo = 1
        RigeneraTutto()
        ' The undo snapshot is taken last, after both the import and the redraw.
        DP_SALVAUNDO()
    End Sub

    Private Sub DaXDPToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DaXDPToolStripMenuItem.Click
        ImportaDaXDP()
    End Sub

    Private Sub DaDioptraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DaDioptraToolStripMenuItem.Click
        ImportaDaDP2000()
    End Sub

    Private Sub DescrizioneToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles DescrizioneToolStripMenuItem1.Click
        Seleziona.Seleziona_Descrizione()
    End Sub

    Private Sub FattoreDiZoomToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FattoreDiZoomToolStripMenuItem.Click
        With Configura
            .InputNumeroMe = "Fattore di Zoom"
            .InputNumeroText = "Fattore di Zoom"
            ' The current factor is shown with a dot decimal because Val stops at a comma: "1,5"
            ' would read back as 1, while "1.5" reads as 1.5.
            .InputNumero = Replace(.FattoreDiZoom.ToString, ",", ".")
            InputNumero.ShowDialog()
            ' The new factor is kept only when the dialog was confirmed and the value is positive.
            ' Zero, a negative number or text leaves the old factor.
            If ContinuaSiNo = 1 And Val(.InputNumero) > 0 Then .FattoreDiZoom = Val(.InputNumero)
            ' The settings are saved even after a cancel; in that case the unchanged factor is
            ' rewritten.
            DP_SalvaGeoTGC()
        End With
    End Sub

End Class
