' Handles the main form's menu and toolbar events for a drawing of points, lines, polylines and
' raster images kept in shared arrays (Punto, Linea, Polilinea, Raster), each read from index 0 up
' to its matching *Tot count. Many handlers only store a command code in Comando_Disegno and then
' call EseguiComando, which takes no arguments, so the field must be set first. Others loop over
' one of the arrays, change flags or fields on matching items, and finish with RigeneraTutto,
' Ridisegna2 or InterrompiComando. Modal dialogs report back through the shared ContinuaSiNo flag,
' where 1 means confirmed, and pass values through fields of Configura.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub RinominaVeloceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RinominaVeloceToolStripMenuItem.Click
        ' The command code goes into the shared Comando_Disegno before EseguiComando is called,
        ' because that call takes no arguments. The same set-then-run order is used by every
        ' handler here that starts a drawing command.
        Comando_Disegno = Rinomina_Veloce
        EseguiComando()

    End Sub

    Private Sub ComandoDisegnoEditorNomeCambiaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ComandoDisegnoEditorNomeCambiaToolStripMenuItem.Click
        Comando_Disegno = EditorNomeCambia
        ' IndiceSelezionato is reset to -1, a value outside the valid range 0..PuntoTot-1, so no
        ' earlier selection carries into the name-editing command.
        IndiceSelezionato = -1

        EseguiComando()

    End Sub

    Private Sub SchemaCompressoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SchemaCompressoToolStripMenuItem.Click
        ' Lines are only flagged with Eliminato = 1 and are not removed, so LineaTot and the array
        ' indices stay the same. Only Descrizione is upper-cased, so "Schema" and "schema" match
        ' the literal, but " SCHEMA" with a space does not. No redraw is called here.
        For zzz = 0 To LineaTot - 1
            If UCase(Linea(zzz).Descrizione) = "SCHEMA" Then
                Linea(zzz).Eliminato = 1
            End If
        Next
    End Sub

    Private Sub ColoreToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub SpessoreToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ColoreToolStripMenuItem1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub SpessoreTratteggioToolStripMenuItem1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub EliminaToolStripMenuItem4_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub RinominaNomeNomeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RinominaNomeNomeToolStripMenuItem.Click
        Dim xxx As Long
        Dim Nome As String
        Dim NomeNuovo As String

        ' InputBox returns "" both on Cancel and on an empty entry, so either one ends the rename
        ' with Comando_Disegno set to 0.
        Nome = InputBox("Dal Nome:", "Inserisci Nome Punto")

        If Nome = "" Then
            Comando_Disegno = 0
        Else
            ' ContinuaSiNo is reused here as a local flag, where -1 means not found and 1 means
            ' found. Only points that are neither deleted nor locked are searched. The first match
            ' wins, and its index is kept in IndiceSelezionato1 for the steps below.
            ContinuaSiNo = -1
            For xxx = 0 To PuntoTot - 1

                If (Punto(xxx).Eliminato = 0 And Punto(xxx).Bloccato = 0 And Punto(xxx).Nome = Nome) Then
                    ContinuaSiNo = 1
                    IndiceSelezionato1 = xxx
                    Exit For
                End If
            Next

            If ContinuaSiNo <> 1 Then
                MsgBox("Seleziona un Punto Esistente!")
            Else
                NomeNuovo = InputBox("Al Nome:", "Nuovo Nome Punto")
                If NomeNuovo = "" Then
                    Comando_Disegno = 0
                Else
                    ' The second scan reverses the flag's meaning. It starts at 1, meaning the new
                    ' name is free, and drops to -1 if an active, unlocked point already has that
                    ' name. Deleted or locked points are not checked here.
                    ContinuaSiNo = 1
                    For xxx = 0 To PuntoTot - 1

                        If (Punto(xxx).Eliminato = 0 And Punto(xxx).Bloccato = 0 And Punto(xxx).Nome = NomeNuovo) Then
                            ContinuaSiNo = -1
                            Exit For
                        End If
                    Next

                    If ContinuaSiNo <> 1 Then
                        MsgBox("Punto Esistente!" & vbCrLf & "Utilizza Punto Scambio Nome!")
                    Else


                        ' Both helpers receive the old name, read from
                        ' Punto(IndiceSelezionato1).Nome, so they must run before the next
                        ' assignment overwrites it. For example, renaming "12" to "12A" calls both
                        ' with ("12", "12A"). With the order swapped, they would get ("12A",
                        ' "12A").
                        RinominaPuntoLibretto(Punto(IndiceSelezionato1).Nome, NomeNuovo)
                        RinominaPuntoRighe7(Punto(IndiceSelezionato1).Nome, NomeNuovo)

                        Punto(IndiceSelezionato1).Nome = NomeNuovo
                        RigeneraTutto()


                    End If
                End If
            End If
        End If
    End Sub

    Private Sub ToolStripMenuItem73_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem73.Click
        Comando_Disegno = Inquadra_Manuale
        ' Show is not modal, so this handler returns at once and Inquadramanuale stays open next
        ' to the main form while the Inquadra_Manuale command is active.
        Inquadramanuale.Show()
    End Sub

    Private Sub ToolStripMenuItem74_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem74.Click
        Dim xxx As Integer

        Dim Colore As Color = Color.Red

        ' The chosen colour is not returned by the dialog call. It is read afterwards from
        ' Configura.ColoreDefault, and only when the dialog has set ContinuaSiNo to 1.
        ElencoColoriConNome.ShowDialog()
        If ContinuaSiNo = 1 Then
            With Configura
                For xxx = 0 To RasterTot - 1
                    If Raster(xxx).Selezionato = 1 Then

                        ' "White" and "Black" clear Colore and reload the untouched file from
                        ' CartellaLavoro. Any other colour name goes through Bestia together with
                        ' Color.FromName, and the image is then loaded from the fixed file
                        ' temp\temp_modificato.PNG, so that file must hold the recoloured result
                        ' once Bestia returns. Each selected raster passes through the same temp
                        ' path in turn.
                        Select Case .ColoreDefault
                            Case "White", "Black"

                                Raster(xxx).Colore = ""
                                Raster(xxx).Immagine = ImageFromFile(.CartellaLavoro & "\" & Raster(xxx).Nome)

                            Case Else
                                Raster(xxx).Colore = .ColoreDefault
                                Bestia(.CartellaLavoro & "\" & Raster(xxx).Nome, Color.FromName(Raster(xxx).Colore))

                                Dim Immagine As String
                                Immagine = CartellaJalraTro & "\temp\temp_modificato.PNG"
                                Raster(xxx).Immagine = ImageFromFile(Immagine)
                        End Select
                        ' A freshly loaded image has no rotation, so the stored Rotazione is
                        ' applied again. Only 1, 2 and 3 are cast, and these map to
                        ' Rotate90FlipNone, Rotate180FlipNone and Rotate270FlipNone. For example,
                        ' Rotazione = 2 turns the image 180 degrees, while 0 or any value outside
                        ' 1..3 leaves it as loaded.
                        If Raster(xxx).Rotazione >= 1 And Raster(xxx).Rotazione <= 3 Then Raster(xxx).Immagine.RotateFlip(CType(Raster(xxx).Rotazione, System.Drawing.RotateFlipType))

                    End If
                Next
            End With
            ' InterrompiComando runs only on the confirmed path. A cancelled dialog leaves the
            ' current command as it was.
            InterrompiComando()
        End If
    End Sub

    Private Sub EsportaEstrattoColoratoToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub EsportaEStrattoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EsportaEStrattoToolStripMenuItem.Click

        With Configura

            ' Dir returns "" when the file is missing. Only the PNG is checked before both files
            ' are copied.
            If Dir(.CartellaLavoro & "\ESTRATTO.PNG") = "" Then
                MsgBox("Estratto non Associato!")
            Else
                Dim SaveFileDialog1 = New SaveFileDialog
                SaveFileDialog1.Filter = "PNG Image|*.png"

                If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                    FileCopy(Configura.CartellaLavoro & "\ESTRATTO.PNG", SaveFileDialog1.FileName)
                    ' The EMP companion file keeps the base name the user chose. For example,
                    ' saving as C:\out\mappa.png also writes C:\out\mappa.EMP.
                    FileCopy(Configura.CartellaLavoro & "\ESTRATTO.EMP", Path.ChangeExtension(SaveFileDialog1.FileName, "EMP"))

                End If

            End If

        End With

    End Sub

    Private Sub ToolStripMenuItem26_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem26.Click

    End Sub

    Private Sub EsportaImmagineToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EsportaImmagineToolStripMenuItem.Click
        Dim xxx As Integer
        Dim CartellaOrigine As String

        Dim Ris As DialogResult

        Dim oSimple As FolderBrowserDialog
        oSimple = New FolderBrowserDialog


        ' Nothing is copied unless the folder dialog returns OK.
        Ris = oSimple.ShowDialog()
        If Ris = DialogResult.OK Then
            CartellaOrigine = oSimple.SelectedPath

            For xxx = 0 To RasterTot - 1
                If Raster(xxx).Selezionato = 1 Then

                    ' Each selected raster is copied under its own file name, together with its
                    ' EMP file of the same base name. For example, "foglio1.png" also brings
                    ' "foglio1.EMP".
                    FileCopy(Configura.CartellaLavoro & "\" & Raster(xxx).Nome, CartellaOrigine & "\" & Raster(xxx).Nome)
                    FileCopy(Configura.CartellaLavoro & "\" & Path.ChangeExtension(Raster(xxx).Nome, "EMP"), CartellaOrigine & "\" & Path.ChangeExtension(Raster(xxx).Nome, "EMP"))

                End If
            Next
        End If

    End Sub

    Private Sub ToolStripMenuItem75_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub OriginaleToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ColoratoToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripMenuItem76_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripMenuItem77_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub CopiaEstrattoToolStripMenuItem_Click(sender As Object, e As EventArgs)


    End Sub

    Private Sub ToolStripMenuItem77_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem77.Click
        Dim xxx As Integer
        With Configura

            For xxx = 0 To RasterTot - 1
                If Raster(xxx).Selezionato = 1 Then

                    ' The 90-degree clockwise turn and the white-to-transparent step are saved
                    ' over the raster's file in CartellaLavoro, so they become part of the file.
                    ' The Rotazione field is not changed here.
                    Raster(xxx).Immagine.RotateFlip(RotateFlipType.Rotate90FlipNone)
                    Raster(xxx).Immagine.MakeTransparent(Color.White)

                    Raster(xxx).Immagine.Save(.CartellaLavoro & "\" & Raster(xxx).Nome)



                End If
            Next
        End With
        InterrompiComando()
    End Sub

    Private Sub IncollaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IncollaToolStripMenuItem.Click
        Comando_Disegno = Editor_QuotaIncolla
        EseguiComando()

    End Sub

    Private Sub DecimaliToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DecimaliToolStripMenuItem.Click
        ' These handlers forward straight to parameterless helpers, with no state of their own set
        ' first.
        DecimaliQuote()
    End Sub

    Private Sub ToolStripButton42_Click(sender As Object, e As EventArgs) Handles ToolStripButton42.Click
        ColoreSimboliPunto()
    End Sub

    Private Sub ToolStripButton41_Click(sender As Object, e As EventArgs) Handles ToolStripButton41.Click
        ColoreNomiPunto()
    End Sub

    Private Sub ToolStripButton40_Click(sender As Object, e As EventArgs) Handles ToolStripButton40.Click
        ColoreDescrizioniPunto()
    End Sub

    Private Sub ToolStripButton43_Click(sender As Object, e As EventArgs) Handles ToolStripButton43.Click
        ColoreQuotePunto()
    End Sub

    Private Sub ToolStripButton44_Click(sender As Object, e As EventArgs) Handles ToolStripButton44.Click
        ColoreFontEstratto()
    End Sub

    Private Sub ToolStripButton45_Click(sender As Object, e As EventArgs) Handles ToolStripButton45.Click
        AltezzaNomiPunto()
    End Sub

    Private Sub ToolStripButton46_Click(sender As Object, e As EventArgs) Handles ToolStripButton46.Click
        AltezzaDescrizioniPunto()
    End Sub

    Private Sub ToolStripButton47_Click(sender As Object, e As EventArgs) Handles ToolStripButton47.Click
        AltezzaQuotePunto()
    End Sub

    Private Sub ToolStripButton48_Click(sender As Object, e As EventArgs) Handles ToolStripButton48.Click
        CambiaFontEstratto()
    End Sub

    Private Sub ScaricoTAFMisurateToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ScaricoTAFMisurateToolStripMenuItem2.Click
        ' OK_TAFMIS.EXE is looked up in the application's startup folder. Process.Start does not
        ' wait here, so the form stays usable while it runs.
        Process.Start(Application.StartupPath & "\OK_TAFMIS.EXE")
    End Sub

    Private Sub Form4ToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub DescrizioneDaLibrettoToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles DescrizioneDaLibrettoToolStripMenuItem1.Click
        DescrizioneDaLibretto()
    End Sub

    Private Sub HprismaStazioneDaLibrettoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HprismaStazioneDaLibrettoToolStripMenuItem.Click
        HPSDaLibretto()
    End Sub

    Private Sub ContorniDaLibrettoToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ContorniDaLibrettoToolStripMenuItem1.Click
        Righe7DaLibretto()
    End Sub

    Private Sub ComuniDATToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ComuniDATToolStripMenuItem.Click

        ' Comunidat is shown modally, and no result flag is read afterwards.
        Comunidat.ShowDialog()

    End Sub

    Private Sub ToolStripButton49_Click(sender As Object, e As EventArgs) Handles ToolStripButton49.Click
        Comando_Disegno = Elimina_Selezione
        EseguiComando()

    End Sub

    Private Sub AzzeraScalaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AzzeraScalaToolStripMenuItem.Click
        ' Only Raster(0) is changed, whatever is selected, and its Scala is reset to 1.
        Raster(0).Scala = 1
    End Sub

    Private Sub SpostaToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles SpostaToolStripMenuItem2.Click

        Comando_Disegno = Edit_Sposta_Nome
        EseguiComando()

    End Sub

    Private Sub AzzeraSpostaNomeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AzzeraSpostaNomeToolStripMenuItem.Click
        Dim x0 As Integer


        ' The SpoX, SpoY and SpoZ offsets of every selected point are set to 0. The points stay
        ' selected, and InterrompiComando then ends the current command.
        For x0 = 0 To PuntoTot - 1
            If Punto(x0).Selezionato = 1 Then
                Punto(x0).SpoX = 0
                Punto(x0).SpoY = 0
                Punto(x0).SpoZ = 0
            End If
        Next
        InterrompiComando()
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripMenuItem13_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem13.Click
        sblocca()

    End Sub

    Private Sub GeoreferenziatiToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub GeoReferenziatiToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles GeoReferenziatiToolStripMenuItem1.Click
        ' Passing an address to Process.Start opens it through the shell with its default handler.
        Process.Start("https://georeferenziati.forumcommunity.net/")
    End Sub

    Private Sub ToolStripStatusLabel11_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripMenuItem85_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem85.Click
        Dim x1 As Integer

        ' Every locked item in all four arrays becomes selected. Eliminato is not tested, so
        ' deleted items that are locked are selected too. Unlocked items keep their current
        ' selection state.
        For x1 = 0 To PuntoTot - 1
            If Punto(x1).Bloccato = 1 Then
                Punto(x1).Selezionato = 1
            End If
        Next

        For x1 = 0 To LineaTot - 1
            If Linea(x1).Bloccato = 1 Then
                Linea(x1).Selezionato = 1
            End If
        Next

        For x1 = 0 To PolilineaTot - 1
            If Polilinea(x1).Bloccato = 1 Then
                Polilinea(x1).Selezionato = 1
            End If
        Next

        For x1 = 0 To RasterTot - 1
            If Raster(x1).Bloccato = 1 Then
                Raster(x1).Selezionato = 1
            End If
        Next

        RigeneraTutto()
    End Sub

    Private Sub ToolStripStatusLabel8_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub TuttoToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub DallaStazioneToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub IncollaDaCartellaCopiaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IncollaDaCartellaCopiaToolStripMenuItem.Click
        ImportaDaCartellaCopia()
    End Sub

    Private Sub OutDXFToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripButton50_Click(sender As Object, e As EventArgs) Handles ToolStripButton50.Click
        ConfiguraEstrattoRaster()

    End Sub

    Private Sub EsplodiEstrattoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EsplodiEstrattoToolStripMenuItem.Click
        Dim xxx As Long
        Dim NomeLayerTemp As String
        With Configura
            ' The current layer is saved because the loop below overwrites Configura.NomeLayer. It
            ' is restored once the loop ends.
            NomeLayerTemp = .NomeLayer
            For xxx = 0 To RigeneraTot - 1
                ' Entita 11, 12 and 13 become points on layers PUNTIESTRATTO, NOMIPARTICELLE and
                ' NOMIFABBRICATI. Codes 100 to 104 become lines that copy colour, hatch and
                ' thickness. Any other code is skipped. Everything created here is locked through
                ' BloccatoDefault = 1.
                Select Case Rigenera(xxx).Entita
                    Case 11
                        .BloccatoDefault = 1
                        .NomeLayer = "PUNTIESTRATTO"
                        AggiungiPunto(Rigenera(xxx).Nome, Rigenera(xxx).X1, Rigenera(xxx).Y1, Rigenera(xxx).Z1, Rigenera(xxx).Descrizione, .NomeLayer)
                    Case 12
                        .BloccatoDefault = 1
                        .NomeLayer = "NOMIPARTICELLE"
                        AggiungiPunto(Rigenera(xxx).Nome, Rigenera(xxx).X1, Rigenera(xxx).Y1, Rigenera(xxx).Z1, Rigenera(xxx).Descrizione, .NomeLayer)
                    Case 13
                        .NomeLayer = "NOMIFABBRICATI"
                        .BloccatoDefault = 1
                        AggiungiPunto(Rigenera(xxx).Nome, Rigenera(xxx).X1, Rigenera(xxx).Y1, Rigenera(xxx).Z1, Rigenera(xxx).Descrizione, .NomeLayer)
                    Case 100 To 104
                        .BloccatoDefault = 1
                        ' The line case does not set NomeLayer, so a line goes on whichever layer
                        ' the last point case left behind. For example, the sequence 11 then 101
                        ' puts the line on PUNTIESTRATTO, while a 101 that comes before any point
                        ' case uses the saved original layer.
                        AggiungiLinea(Rigenera(xxx).X1, Rigenera(xxx).Y1, Rigenera(xxx).Z1, Rigenera(xxx).X2, Rigenera(xxx).Y2, Rigenera(xxx).Z2, Rigenera(xxx).Descrizione, Rigenera(xxx).Colore, Rigenera(xxx).Tratteggio, Rigenera(xxx).Spessore)
                End Select

            Next
            ' What comes after is drawn unlocked, on the layer it had.
            .BloccatoDefault = 0
            .NomeLayer = NomeLayerTemp
        End With
        ' The extract is disassociated only after every Rigenera entry has been copied into points
        ' and lines.
        DisAssociaEstratto()
        InterrompiComando()
    End Sub

    Private Sub IMMAGINIToolStripMenuItem2_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripButton52_Click(sender As Object, e As EventArgs) Handles ToolStripButton52.Click, CongelaRasterToolStripMenuItem.Click
        CongelaImmagini_SiNo()
    End Sub

    Private Sub ToolStripButton53_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub AssegnaNomeAPuntiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AssegnaNomeAPuntiToolStripMenuItem.Click
        Dim xxx As Integer

        NomePunto.ShowDialog()
        ' Only -1 aborts here, so any other value left in ContinuaSiNo goes ahead. This is unlike
        ' most dialogs in this form, which require exactly 1.
        If ContinuaSiNo = -1 Then
            Comando_Disegno = 0
        Else
            For xxx = 0 To PuntoTot - 1
                If Punto(xxx).Selezionato = 1 Then
                    ' Selected points take Configura.NuovoNomePunto in array order, and
                    ' IncrementaNuovoNome advances it after each one, so every selected point gets
                    ' the value current at its turn.
                    Punto(xxx).Nome = Configura.NuovoNomePunto
                    IncrementaNuovoNome()
                End If
            Next
            InterrompiComando()
        End If

    End Sub

    Private Sub PuntiComeRighe8ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PuntiComeRighe8ToolStripMenuItem.Click
        Dim xxx As Integer
        Dim loootxt As String
        Dim Blocco As Process
        For xxx = 0 To PuntoTot - 1
            If Punto(xxx).Selezionato = 1 Then
                ' Each selected point becomes one line: 8|Nome|Y|X|Descrizione| followed by CRLF,
                ' with Y written before X. Coordinates are rounded to three decimals, and any
                ' comma is swapped for a dot, so the output does not depend on the locale. For
                ' example, Y1 = 5012345.6789 and X1 = 1234.5 give "5012345.679|1234.500".
                loootxt = loootxt & "8|" & Punto(xxx).Nome & "|" & Replace(Format(Punto(xxx).Y1, "#############0.000"), ",", ".") & "|" & Replace(Format(Punto(xxx).X1, "#############0.000"), ",", ".") & "|" & Punto(xxx).Descrizione & "|" & vbCrLf
            End If
        Next
        ' The file is overwritten, not appended. ASCII encoding turns any non-ASCII character in
        ' names or descriptions into "?".
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\temp\Righe8.txt", loootxt, False, System.Text.Encoding.ASCII)
        Blocco = Process.Start("notepad.exe", CartellaJalraTro & "\temp\Righe8.txt")
        ' WaitForExit blocks this handler, and with it the form, until Notepad is closed.
        Blocco.WaitForExit()
    End Sub

    Private Sub DXFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DXFToolStripMenuItem.Click
        CaricaDXF()

    End Sub

    Private Sub DaDP2000ToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripButton51_Click(sender As Object, e As EventArgs) Handles ToolStripButton51.Click

        ' The flag toggles between 0 and 1. Any value other than 0 becomes 0.
        If Configura.EstrattoSiNo = 0 Then
            Configura.EstrattoSiNo = 1
        Else
            Configura.EstrattoSiNo = 0
        End If

        ' DP_SalvaGeoTGC is called before the redraw, the same order used by the background colour
        ' items below.
        DP_SalvaGeoTGC()
        RigeneraTutto()


    End Sub

    Private Sub ToolStripButton54_Click(sender As Object, e As EventArgs) Handles ToolStripButton54.Click, AreaParticelleToolStripMenuItem.Click
        AreaParticelle_Sino()
    End Sub

    Private Sub TutteLineeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TutteLineeToolStripMenuItem.Click
        Dim xxx As Integer

        For xxx = 0 To LineaTot - 1

            ' Only lines that are unlocked, not deleted and not frozen are selected. The selection
            ' of points, polylines and rasters is left as it is.
            If (Linea(xxx).Bloccato = 0 And Linea(xxx).Eliminato = 0 And Linea(xxx).Congelato = 0) Then
                Linea(xxx).Selezionato = 1
            End If
        Next
        RigeneraTutto()
    End Sub

    Private Sub ToolStrip3_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip3.ItemClicked

    End Sub

    Private Sub ToolStripMenuItem75_Click_1(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripButton55_Click(sender As Object, e As EventArgs) Handles ToolStripButton55.Click
        UnisciConPuntoPrecedenteSINO()
    End Sub

    Private Sub ToolStripButton56_Click(sender As Object, e As EventArgs) Handles ToolStripButton56.Click
        SpostaLineaConPuntoSINO()
    End Sub

    Private Sub ToolStripButton57_Click(sender As Object, e As EventArgs) Handles ToolStripButton57.Click
        AggiungiPuntiEstremolineaSINO()
    End Sub

    Private Sub ToolStripButton58_Click(sender As Object, e As EventArgs) Handles ToolStripButton58.Click
        RiapriUltimoSINO()
    End Sub

    Private Sub MONOGRAFIEToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripMenuItem76_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem76.Click
        Process.Start("www.geotopo.example")
    End Sub

    Private Sub MonografiaPFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MonografiaPFToolStripMenuItem.Click
        Comando_Disegno = Info_Monografia
        EseguiComando()
    End Sub

    Private Sub ToolStripMenuItem78_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem78.Click
        DescrizionePunti()

    End Sub

    Private Sub ToolStripButton59_Click(sender As Object, e As EventArgs) Handles ToolStripButton59.Click
        Tratteggio.ShowDialog()

        ' If the hatch dialog is cancelled, the handler stops before AssegnaTratteggi, so no hatch
        ' settings are applied and no command starts.
        If ContinuaSiNo <> 1 Then
            Exit Sub
        End If
        AssegnaTratteggi()

        Comando_Disegno = Disegna_Tratteggio_Singolo
        EseguiComando()
    End Sub

    Private Sub ToolStripButton60_Click(sender As Object, e As EventArgs) Handles ToolStripButton60.Click
        LimitiDisegno()
    End Sub

    Private Sub ToolStripButton61_Click(sender As Object, e As EventArgs) Handles ToolStripButton61.Click
        ' The change is shown through Ridisegna2 here, not through RigeneraTutto.
        OrtoSiNo()

        Ridisegna2()
    End Sub


    Private Sub ToolStripMenuItem75_Click_2(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripButton62_Click(sender As Object, e As EventArgs) Handles ToolStripButton62.Click
        With Configura
            ' InputNumero exchanges data through Configura. InputNumeroMe and InputNumeroText hold
            ' its labels, and InputNumero holds the text in and out.
            .InputNumeroMe = "Altezza Font Estratto"
            .InputNumero = .AltezzaFontEstratto.ToString()
            .InputNumeroText = "Altezza Font Estratto"

            InputNumero.ShowDialog()
            If ContinuaSiNo = 1 Then
                ' Val reads only a leading number that uses a dot as the decimal mark. For
                ' example, "2.5" gives 2.5, "2,5" gives 2 and "abc" gives 0. RigeneraTutto runs
                ' below even when the dialog is cancelled.
                .AltezzaFontEstratto = Val(.InputNumero)
            End If
            RigeneraTutto()
        End With
    End Sub

    Private Sub CentraPuntoEstrattoToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub BiancoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BiancoToolStripMenuItem.Click
        ' The four background items share one order: store the colour name, call DP_SalvaGeoTGC,
        ' then redraw with Ridisegna2.
        Configura.ColoreFondo = "White"
        DP_SalvaGeoTGC()
        Ridisegna2()
    End Sub

    Private Sub NeroToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NeroToolStripMenuItem.Click
        Configura.ColoreFondo = "Black"
        DP_SalvaGeoTGC()
        Ridisegna2()

    End Sub

    Private Sub GrigioChiaroToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GrigioChiaroToolStripMenuItem.Click
        Configura.ColoreFondo = "LightGray"
        DP_SalvaGeoTGC()
        Ridisegna2()

    End Sub

    Private Sub GrigioScuroToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GrigioScuroToolStripMenuItem.Click
        Configura.ColoreFondo = "Gray"
        DP_SalvaGeoTGC()
        Ridisegna2()

    End Sub

    Private Sub ToolStripMenuItem30_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripMenuItem4_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click

    End Sub

    Private Sub TriangolaI4ToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub MemoPuntoToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub XDPDiDP2000ToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripButton63_Click(sender As Object, e As EventArgs) Handles ToolStripButton63.Click
        Comando_Disegno = Memo_Punto
        ' Etichetta_Comando is set along with the command code here and for Punto_Angolo below.
        ' Most other commands in this form set only the code.
        Etichetta_Comando = "Memo Punto"
        EseguiComando()
    End Sub

    Private Sub ToolStripButton17_Click(sender As Object, e As EventArgs) Handles ToolStripButton17.Click
        SnapPuntoSiNo()
    End Sub

    Private Sub ToolStripButton29_Click(sender As Object, e As EventArgs) Handles ToolStripButton29.Click
        SnapFineSiNo()
    End Sub
    Private Sub ToolStripButton26_Click(sender As Object, e As EventArgs) Handles ToolStripButton26.Click
        SnapOrtoSiNo()
    End Sub

    Private Sub ToolStripButton34_Click(sender As Object, e As EventArgs) Handles ToolStripButton34.Click
        SnapMedioSiNo()
    End Sub

    Private Sub ToolStripButton30_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripButton31_Click(sender As Object, e As EventArgs) Handles ToolStripButton31.Click
        SnapQuadranteSiNo()
    End Sub

    Private Sub ToolStripButton28_Click(sender As Object, e As EventArgs) Handles ToolStripButton28.Click
        SnapVicinoSiNo()
    End Sub

    Private Sub ToolStripButton33_Click(sender As Object, e As EventArgs) Handles ToolStripButton33.Click
        SnapIncrocioSiNo()
    End Sub

    Private Sub ToolStripMenuItem18_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem18.Click
        Dim y1 As Integer


        ' The Spostamentox and SpostamentoY offsets of selected rasters are set to 0, and the
        ' rasters are then deselected. Unlike the point-offset reset above, this path calls
        ' RigeneraTutto, not InterrompiComando.
        For y1 = 0 To RasterTot - 1
            If Raster(y1).Selezionato = 1 Then
                Raster(y1).Spostamentox = 0
                Raster(y1).SpostamentoY = 0
                Raster(y1).Selezionato = 0
            End If
        Next
        RigeneraTutto()
    End Sub


    Private Sub ToolStripMenuItem36_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripMenuItem53_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem53.Click

    End Sub

    Private Sub ToolStripMenuItem39_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripMenuItem27_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem27.Click
        Comando_Disegno = Punto_Angolo
        Etichetta_Comando = "Punto Angolo"
        EseguiComando()
    End Sub


    Private Sub ToolStripButton9_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton9.Click
        LineeSINO_SINO()
    End Sub

    Private Sub ToolStripButton30_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton30.Click
        ' This follows the same steps as ToolStripButton59_Click, so both hatch buttons start
        ' Disegna_Tratteggio_Singolo only after a confirmed dialog.
        Tratteggio.ShowDialog()

        If ContinuaSiNo <> 1 Then
            Exit Sub
        End If
        AssegnaTratteggi()

        Comando_Disegno = Disegna_Tratteggio_Singolo
        EseguiComando()

    End Sub

    Private Sub ToolStripButton36_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton36.Click
        ' This mirrors the hatch flow, using the Spessori dialog, AssegnaSpessori and the
        ' Disegna_Spessore_Singolo command. A cancelled dialog starts nothing.
        Spessori.ShowDialog()

        If ContinuaSiNo <> 1 Then
            Exit Sub
        End If
        AssegnaSpessori()

        Comando_Disegno = Disegna_Spessore_Singolo
        EseguiComando()

    End Sub

End Class
