' Menu, toolbar and status-bar handlers of the main drawing form. Most of them set the shared
' Comando_Disegno value and call EseguiComando, so the interactive drawing loop takes over, or
' they flip a display toggle. Several handlers work directly on the shared entity tables. Rigenera
' lists the drawn items, each with an Entita type code (1, 2, 7 and 70 appear here) and an
' IndiceEntita index into Punto, Linea, ContornoSette or Polilinea, so selection and layer changes
' are written through that index. Handlers that open a dialog read the shared ContinuaSiNo flag
' after ShowDialog returns. Imports add data and then call Rigenerazione.RigeneraTutto to rebuild
' the view.
Imports System.Math
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.IO.Compression
Imports Microsoft.VisualBasic.Devices
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub LibrettoPerSoleCoordinateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LibrettoPerSoleCoordinateToolStripMenuItem.Click
        ' Delegates entirely to ModestaEntita with no arguments.
        ModestaEntita()
    End Sub

    Private Sub ToolStripMenuItem32_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem32.Click
    End Sub
    Private Sub DescrizioneDaLibrettoToolStripMenuItem_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub HStazioneHprismaDaLibrettoToolStripMenuItem_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub ContorniDaLibrettoToolStripMenuItem_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub EliminaPoligonaliToolStripMenuItem_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub ToolStripMenuItem44_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Selects every type-7 entry whose description is exactly "POLIGONALE". The flag is set both
    ''' on the Rigenera row and on the ContornoSette it points to, so Ridisegna2 and later commands
    ''' agree whichever table they read. Items that are already selected stay selected; nothing is
    ''' cleared.
    ''' </summary>
    Private Sub PoligonaliToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PoligonaliToolStripMenuItem.Click
        Dim J As Long
        For J = 0 To RigeneraTot - 1
            If Rigenera(J).Entita = 7 And Rigenera(J).Descrizione = "POLIGONALE" Then
                Rigenera(J).Selezionato = 1
                ContornoSette(Rigenera(J).IndiceEntita).Selezionato = 1
            End If
        Next
        Ridisegna2()
    End Sub

    ''' <summary>
    ''' Same pattern as the polygon selection above, but every type-7 contour qualifies regardless
    ''' of its description.
    ''' </summary>
    Private Sub TuttiIContorniToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TuttiIContorniToolStripMenuItem.Click
        Dim J As Long
        For J = 0 To RigeneraTot - 1
            If Rigenera(J).Entita = 7 Then
                Rigenera(J).Selezionato = 1
                ContornoSette(Rigenera(J).IndiceEntita).Selezionato = 1
            End If
        Next
        Ridisegna2()
    End Sub

    Private Sub ToolStripMenuItem47_Click(sender As Object, e As EventArgs)
    End Sub
    ''' <summary>
    ''' Imports an associated drawing. The chosen file is handled as a ZIP archive: it is copied
    ''' into a scratch folder under CartellaJalraTro with a .ZIP extension, extracted, and any of
    ''' five known text files are copied into the working folder under fixed names that
    ''' CaricaDisegnoAssociato then loads.
    ''' </summary>
    Private Sub AssociaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AssociaToolStripMenuItem.Click
        ' Importa associato
        Dim DICOM As New OpenFileDialog()
        DICOM.Title = "Indica il File da Associare"
        DICOM.Filter = "PellaRix file (*.TGC)|*.TGC"
        Dim Percorso As String
        If DICOM.ShowDialog = Windows.Forms.DialogResult.OK Then
            Percorso = DICOM.FileName  'Selezione del file
        Else : Exit Sub
        End If

        ' Strips the extension by splitting on dots and blanking only the last piece; the join
        ' keeps the trailing dot, so "C:\x.y\rilievo.TGC" becomes "C:\x.y\rilievo." and appending
        ' "TGC" on the copy line rebuilds the full name. Dots in folder names survive because only
        ' the final segment is cleared.
        Dim parole() = Split(Percorso, ".")
        parole(UBound(parole)) = ""
        Percorso = Join(parole, ".")

        ' A single CreateDirectory call creates both ZIP and ZIP\Unzip, and it does nothing if
        ' they already exist.
        Directory.CreateDirectory(CartellaJalraTro & "\RenlaTia\ZIP\Unzip")

        ' Both folders are emptied first because ExtractToDirectory throws when a file it extracts
        ' already exists, so leftovers from an earlier import would stop this one. The wildcard
        ' Kill removes files only, so the Unzip subfolder itself stays.
        If Dir$(CartellaJalraTro & "\RenlaTia\ZIP\*.*") <> "" Then Kill(CartellaJalraTro & "\RenlaTia\ZIP\*.*")
        If Dir$(CartellaJalraTro & "\RenlaTia\ZIP\Unzip\*.*") <> "" Then Kill(CartellaJalraTro & "\RenlaTia\ZIP\Unzip\*.*")

        FileCopy(Percorso & "TGC", CartellaJalraTro & "\RenlaTia\ZIP\Pippo.ZIP")

        ZipFile.ExtractToDirectory(CartellaJalraTro & "\RenlaTia\ZIP\Pippo.ZIP", CartellaJalraTro & "\RenlaTia\ZIP\Unzip")

        ' Each of the five files is optional and a missing one is simply skipped. In that case any
        ' copy left in the working folder by an earlier import is not removed.
        If Dir$(CartellaJalraTro & "\RenlaTia\ZIP\Unzip\PUNTI.TXT") <> "" Then FileCopy(CartellaJalraTro & "\RenlaTia\ZIP\Unzip\PUNTI.TXT", Configura.CartellaLavoro & "\PUNTI_ASSOCIATI.TXT")
        If Dir$(CartellaJalraTro & "\RenlaTia\ZIP\Unzip\LINEE.TXT") <> "" Then FileCopy(CartellaJalraTro & "\RenlaTia\ZIP\Unzip\LINEE.TXT", Configura.CartellaLavoro & "\LINEE_ASSOCIATE.TXT")
        If Dir$(CartellaJalraTro & "\RenlaTia\ZIP\Unzip\POLILINEE.TXT") <> "" Then FileCopy(CartellaJalraTro & "\RenlaTia\ZIP\Unzip\POLILINEE.TXT", Configura.CartellaLavoro & "\POLILINEE_ASSOCIATE.TXT")
        If Dir$(CartellaJalraTro & "\RenlaTia\ZIP\Unzip\SETTE.TXT") <> "" Then FileCopy(CartellaJalraTro & "\RenlaTia\ZIP\Unzip\SETTE.TXT", Configura.CartellaLavoro & "\SETTE_ASSOCIATE.TXT")

        If Dir$(CartellaJalraTro & "\RenlaTia\ZIP\Unzip\LAYER.TXT") <> "" Then FileCopy(CartellaJalraTro & "\RenlaTia\ZIP\Unzip\LAYER.TXT", Configura.CartellaLavoro & "\LAYER_ASSOCIATI.TXT")
        'rimette i layer , disegna etc
        CaricaDisegnoAssociato()
        ' Runs after CaricaDisegnoAssociato, so the rebuilt view includes what was just loaded.
        Rigenerazione.RigeneraTutto()
    End Sub

    ''' <summary>
    ''' Counts selected points (1), lines (2) and polylines (70). Contours (7) are not counted, so a
    ''' selection made only of contours is refused by the message below.
    ''' </summary>
    Private Sub RototraslazioneToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RototraslazioneToolStripMenuItem.Click
        Dim i As Integer
        Dim Conta As Integer
        For i = 0 To RigeneraTot - 1
            Select Case Rigenera(i).Entita
                Case 1, 2, 70
                    If Rigenera(i).Selezionato = 1 Then
                        Conta += 1
                    End If
            End Select
        Next
        If Conta = 0 Then
            MsgBox("Devi selezionare almeno una Entità : " + vbCrLf + "Punto, Linea, Polilinea!")
            Exit Sub
        End If
        ' The count only gates entry; the rototranslation command works on the current selection
        ' itself.
        Comando_Disegno = Punto_Rototraslazione
        EseguiComando()

    End Sub

    Private Sub ToolStripMenuItem28_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub ToolStripMenuItem49_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem49.Click
        Comando_Disegno = InquadraSu2PF
        EseguiComando()

    End Sub
    ''' <summary>
    ''' DXF import shared by two menu items. The file is read whole into a list of lines, then
    ''' scanned twice: first for THPUNTO markers that yield named points, then for LINE entities.
    ''' Values are taken at fixed offsets from a marker line rather than by pairing group codes with
    ''' values, so the file's layout must match those offsets exactly.
    ''' </summary>
    Private Sub DXFIxvevanToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DXFIxvevanToolStripMenuItem.Click, PuntiDXFToolStripMenuItem.Click
        Dim DXFFile As String = ""
        Dim Percorso As String
        Dim i As Long
        Dim ListaDXF As New List(Of String)
        Dim NomeProprieta As String = ""

        Dim DICOM As New OpenFileDialog()
        DICOM.Filter = "File DXF (*.DXF)|*.DXF"
        DICOM.FilterIndex = 1
        DICOM.RestoreDirectory = False

        If DICOM.ShowDialog = Windows.Forms.DialogResult.OK Then
            Percorso = DICOM.FileName  'Selezione del file
        Else : Exit Sub
        End If

        ' Reads until ReadLine returns Nothing at end of file. Empty lines are added too, which
        ' keeps list positions equal to file line positions for the offset arithmetic.
        Dim reader As New StreamReader(Percorso)
        Dim Riga As String = ""
        Do
            Riga = reader.ReadLine
            If Riga IsNot Nothing Then
                ListaDXF.Add(Riga)
            End If
        Loop Until Riga Is Nothing
        reader.Close()

        With Configura
            For i = 0 To ListaDXF.Count - 1
                ' A point record is recognised when the marker is followed by the group-code line
                ' " 10" with its leading space. X, Y and Z are the value lines at +2, +4 and +6,
                ' and the name is taken 28 lines after the marker. For example, a marker at 100
                ' gives X at 102, Y at 104, Z at 106 and the name at 128.
                If ListaDXF(i) = "THPUNTO" Then
                    If ListaDXF(i + 1) = " 10" Then
                        ' Val reads the leading number, uses "." as the decimal separator whatever
                        ' the locale, and yields 0 for text that does not start with a number.
                        .X1 = Val(ListaDXF(i + 2))
                        .Y1 = Val(ListaDXF(i + 4))
                        .Z1 = Val(ListaDXF(i + 6))
                        .Nome = ListaDXF(i + 28)
                        'Leggi il nome del punto --> 
                        AggiungiPunto(.Nome, .X1, .Y1, .Z1, "", "0")
                    End If
                End If

            Next i
            For i = 0 To ListaDXF.Count - 1
                ' NomeProprieta works as a one-shot latch. A LINE marker arms it, the next line
                ' whose trimmed text is "10" consumes it, and then it is cleared, so further 10
                ' codes are ignored until another LINE appears.
                If ListaDXF(i) = "LINE" Then NomeProprieta = "LINE"
                If Trim(ListaDXF(i)) = "10" And NomeProprieta = "LINE" Then
                    ' The start point comes from the value lines after codes 10/20/30 (+1, +3, +5)
                    ' and the end point from those after 11/21/31 (+7, +9, +11). For example, a
                    ' "10" at 500 gives X1 at 501, Y1 at 503 and Z2 at 511.
                    .X1 = Val(ListaDXF(i + 1))
                    .Y1 = Val(ListaDXF(i + 3))
                    .Z1 = Val(ListaDXF(i + 5))
                    .X2 = Val(ListaDXF(i + 7))
                    .Y2 = Val(ListaDXF(i + 9))
                    .Z2 = Val(ListaDXF(i + 11))
                    ' The pattern and thickness are written into Configura's defaults, so they
                    ' remain 0 and 1 after the import. Each line uses the current default colour.
                    .TratteggioDefault = 0
                    .SpessoreDefault = 1
                    AggiungiLinea(.X1, .Y1, .Z1, .X2, .Y2, .Z2, "", .ColoreDefault, .TratteggioDefault, .SpessoreDefault)
                    NomeProprieta = ""
                End If
            Next i
            ' A single regeneration after both passes, inside the With block.
            Rigenerazione.RigeneraTutto()

        End With
    End Sub

    Private Sub NuovaPolilineaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NuovaPolilineaToolStripMenuItem.Click
        Comando_Disegno = Disegna_Polilinea
        EseguiComando()

    End Sub

    ''' <summary>
    ''' Opens the layer dialog; its result is not checked here.
    ''' </summary>
    Private Sub ToolStripStatusLabel6_Click(sender As Object, e As EventArgs) Handles ToolStripStatusLabel6.Click
        Layers.ShowDialog()

    End Sub

    Private Sub ZoomTUTTOToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ZoomTUTTOToolStripMenuItem.Click, ZoomTuttoToolStripMenuItem1.Click
        Zoom_Tutto()
    End Sub

    Private Sub ToolStripMenuItem34_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem34.Click
        Comando_Disegno = Disegno_Linea
        EseguiComando()
    End Sub

    Private Sub IoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IoToolStripMenuItem.Click
        IOWelnoren()
    End Sub

    Private Sub UuToolStripMenuItem_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub FinestraToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles FinestraToolStripMenuItem1.Click
        Comando_Disegno = Disegno_Zoom_Finestra
        EseguiComando()

    End Sub

    ''' <summary>
    ''' After the layer dialog, where -1 in ContinuaSiNo means abandon, every selected entity whose
    ''' Bloccato is 0 is moved to the current layer. The layer is written to the typed array entry
    ''' reached through its type code and index. Types other than 1, 2, 7 and 70 fall through the
    ''' Select unchanged.
    ''' </summary>
    Private Sub LayerToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles LayerToolStripMenuItem1.Click
        Layers.ShowDialog()
        If ContinuaSiNo = -1 Then Exit Sub
        Dim J As Long
        With Configura
            For J = 0 To RigeneraTot - 1
                If Rigenera(J).Selezionato = 1 And Rigenera(J).Bloccato = 0 Then
                    Select Case Rigenera(J).Entita
                        Case 1
                            Punto(Rigenera(J).IndiceEntita).Layer = .LayerCorrente
                        Case 2
                            Linea(Rigenera(J).IndiceEntita).Layer = .LayerCorrente
                        Case 7
                            ContornoSette(Rigenera(J).IndiceEntita).Layer = .LayerCorrente
                        Case 70
                            Polilinea(Rigenera(J).IndiceEntita).Layer = .LayerCorrente
                    End Select
                End If
            Next J
        End With
        ' Ends the active command once the layer change is done.
        InterrompiComando()
    End Sub

    ''' <summary>
    ''' Selects every Rigenera item whose layer equals the current layer picked in the dialog. Only
    ''' lines (type 2) also get the flag in their typed array; other types are marked on the
    ''' Rigenera row alone.
    ''' </summary>
    Private Sub LayerToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles LayerToolStripMenuItem2.Click
        Layers.ShowDialog()
        If ContinuaSiNo = -1 Then Exit Sub
        Dim J As Long
        For J = 0 To RigeneraTot - 1
            If Rigenera(J).Layer = Configura.LayerCorrente Then
                Rigenera(J).Selezionato = 1
                Select Case Rigenera(J).Entita
                    Case 2
                        Linea(Rigenera(J).IndiceEntita).Selezionato = 1

                End Select
            End If
        Next
        Ridisegna2()
    End Sub

    ''' <summary>
    ''' Recomputes the drawing limits before regenerating, unlike the toolbar button below, which
    ''' only regenerates.
    ''' </summary>
    Private Sub RigenerazioneToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RigenerazioneToolStripMenuItem.Click
        CalcolaLimitiDisegno()
        Rigenerazione.RigeneraTutto()
    End Sub

    Private Sub ToolStripButton10_Click(sender As Object, e As EventArgs) Handles ToolStripButton10.Click
        Rigenerazione.RigeneraTutto()
    End Sub

    ''' <summary>
    ''' Detaches the associated drawing. The associated item count is zeroed and the five files
    ''' copied in by the import are deleted from the working folder, each only if present, so a
    ''' repeated call finds nothing to delete and raises no error.
    ''' </summary>
    Private Sub DISAssociaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DISAssociaToolStripMenuItem.Click
        'svuota archivio Associato
        ARCHIVIOASSOCIATOTOT = 0
        With Configura
            If Dir$(.CartellaLavoro + "\PUNTI_ASSOCIATI.TXT") <> "" Then Kill(.CartellaLavoro + "\PUNTI_ASSOCIATI.TXT")
            If Dir$(.CartellaLavoro + "\LINEE_ASSOCIATE.TXT") <> "" Then Kill(.CartellaLavoro + "\LINEE_ASSOCIATE.TXT")
            If Dir$(.CartellaLavoro + "\POLILINEE_ASSOCIATE.TXT") <> "" Then Kill(.CartellaLavoro + "\POLILINEE_ASSOCIATE.TXT")
            If Dir$(.CartellaLavoro + "\SETTE_ASSOCIATE.TXT") <> "" Then Kill(.CartellaLavoro + "\SETTE_ASSOCIATE.TXT")
            If Dir$(.CartellaLavoro + "\LAYER_ASSOCIATI.TXT") <> "" Then Kill(.CartellaLavoro + "\LAYER_ASSOCIATI.TXT")
        End With
        Rigenerazione.RigeneraTutto()
    End Sub

    Private Sub ToolStripButton12_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton12.Click
        Salvatutto()
    End Sub

    ''' <summary>
    ''' Asks for a file name first and saves only if that step was not abandoned (ContinuaSiNo -1);
    ''' otherwise it behaves like the plain save button.
    ''' </summary>
    Private Sub ToolStripButton14_Click(sender As Object, e As EventArgs) Handles ToolStripButton14.Click
        Comandi.CaricaNomeDelFile()
        If ContinuaSiNo = -1 Then Exit Sub
        Salvatutto()
    End Sub

    Private Sub ToolStripMenuItem51_Click_1(sender As Object, e As EventArgs)
    End Sub

    Private Sub ScalaToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ScalaToolStripMenuItem1.Click
        Scalla.ShowDialog()

    End Sub

    ''' <summary>
    ''' Delegates to InquadraImmagine; no command value is set here.
    ''' </summary>
    Private Sub InquadramentoRasterEstrattoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InquadramentoRasterEstrattoToolStripMenuItem.Click
        ' carica un sfondo raster estratto georeferenziato  ..... !!
        InquadraImmagine()

    End Sub

    Private Sub GeorefToolStripMenuItem_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Unlike most handlers, this does not call EseguiComando. It shows the prompt label, sets the
    ''' command, and resets FinestraSiNo and PrimoPunto to 0 so the next click counts as the first
    ''' of the two points.
    ''' </summary>
    Private Sub ScalaGraficacalcolaScalaSu2PuntiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ScalaGraficacalcolaScalaSu2PuntiToolStripMenuItem.Click
        Label1.Text() = "Scala Grafica" + vbCrLf + "Primo Punto"
        Label1.Visible = True
        Comando_Disegno = Scala_Grafica
        FinestraSiNo = 0
        PrimoPunto = 0
    End Sub

    ''' <summary>
    ''' The command value is set before Form8 opens modally, so it is already current while that
    ''' form is shown.
    ''' </summary>
    Private Sub ScalaRasterEstrattoManualeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ScalaRasterEstrattoManualeToolStripMenuItem.Click
        Comando_Disegno = Scala_Raster_Estratto_Manuale
        Form8.ShowDialog()

    End Sub

    Private Sub ToolStripMenuItem24_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub ToolStripButton16_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub DaModulisticaPDFToolStripMenuItem_Click(sender As Object, e As EventArgs)


    End Sub


    Private Sub DaLibrettoDATToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub DaPregeoToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub DaModulisticaPDFToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles DaModulisticaPDFToolStripMenuItem1.Click
    End Sub

    Private Sub DaLibrettoDATToolStripMenuItem1_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub DaPregeoToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles DaPregeoToolStripMenuItem1.Click
        ' Delegates to ApriModulisticaDaPregeo.
        ApriModulisticaDaPregeo()

    End Sub

    Private Sub DISAssociaPropostaToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripMenuItem46_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub MostraPropostaToolStripMenuItem_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub ToolStripMenuItem54_Click(sender As Object, e As EventArgs)


    End Sub

    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripMenuItem29_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ParallelaToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ParallelaToolStripMenuItem1.Click
        ' Sets the Offset command and hands control to the shared command loop.
        Comando_Disegno = Offset
        EseguiComando()
    End Sub

    Private Sub ToolStripMenuItem57_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem57.Click
    End Sub

    Private Sub ToolStripMenuItem38_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub ToolStripMenuItem43_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem43.Click
    End Sub

    Private Sub EsportaEstrattoDXFToolStripMenuItem1_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub CSVPENQDToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles CSVPENQDToolStripMenuItem1.Click
        IncollaCSVPENQD()
    End Sub

    Private Sub CSVPNEQDToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles CSVPNEQDToolStripMenuItem1.Click
        IncollaCSVPNEQD()
    End Sub

    Private Sub DaFILEToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DaFILEToolStripMenuItem.Click
        Comando_Disegno = Incolla_Da_File
        EseguiComando()
    End Sub

    ''' <summary>
    ''' One toggle routine serves both the toolbar button and the menu item.
    ''' </summary>
    Private Sub ToolStripButton16_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton16.Click, AliasingToolStripMenuItem.Click
        AliasingSiNo()

    End Sub


    Private Sub ToolStripButton18_Click(sender As Object, e As EventArgs) Handles ToolStripButton18.Click
        ContornoEstratto()

    End Sub

    Private Sub ToolStripButton20_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton20.Click
        ImageFrame_SiNo()
    End Sub

    Private Sub ToolStripButton21_Click(sender As Object, e As EventArgs) Handles ToolStripButton21.Click
        Misurate_SINO()

    End Sub

    Private Sub IconeToolStripMenuItem_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub TestiToolStripMenuItem_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub IconetestiToolStripMenuItem_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub ToolStripMenuItem41_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem41.Click
        ' Also sets the Etichetta_Comando text before the command loop starts, unlike the other
        ' command handlers here.
        Comando_Disegno = Punto_Distanza_Seleziona
        Etichetta_Comando = "Punto Distanza"
        EseguiComando()
    End Sub

    Private Sub ToolStripMenuItem59_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem59.Click
        Comando_Disegno = Punto_neq_rel
        EseguiComando()

    End Sub

    ''' <summary>
    ''' Only when the colour dialog confirms with ContinuaSiNo = 1 is the colour applied to the
    ''' selection by AssegnaColori. The single-colour command then starts for further picks.
    ''' </summary>
    Private Sub ToolStripStatusLabel4_Click(sender As Object, e As EventArgs) Handles ToolStripStatusLabel4.Click
        ElencoColoriConNome.ShowDialog()
        If ContinuaSiNo = 1 Then
            AssegnaColori()
            Comando_Disegno = Disegna_Colore_Singolo
            EseguiComando()

        End If
    End Sub

    Private Sub SpostaPuntoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SpostaPuntoToolStripMenuItem.Click
        Comando_Disegno = Editor_SpostaPunto
        EseguiComando()
    End Sub

    Private Sub ToolStripMenuItem60_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub LunghezzaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LunghezzaToolStripMenuItem.Click
        Comando_Disegno = Disegna_Linea_Lunghezza
        EseguiComando()
    End Sub

    Private Sub ToolStripStatusLabel9_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Same flow as ToolStripButton25: apply the font to the selection, regenerate, then leave
    ''' Assegna_Font_Singolo as the current command without calling EseguiComando.
    ''' </summary>
    Private Sub ToolStripStatusLabel7_Click(sender As Object, e As EventArgs) Handles ToolStripStatusLabel7.Click
        ListaFont.ShowDialog()
        If ContinuaSiNo = 1 Then
            AssegnaFont()
            Rigenerazione.RigeneraTutto()
            Comando_Disegno = Assegna_Font_Singolo
        End If

    End Sub

    ''' <summary>
    ''' Gives every selected point, line, contour and polyline the default font, then clears their
    ''' selection. A second call therefore changes nothing.
    ''' </summary>
    Sub AssegnaFont()

        ' Each typed array is scanned directly, not through Rigenera, so the flags on Rigenera
        ' rows are left unchanged. A zero count makes the matching loop do nothing.
        Dim J As Long
        With Configura
            .FontDefault = .FontDefault

            For J = 0 To PuntoTot - 1
                If Punto(J).Selezionato = 1 Then
                    Punto(J).Font = .FontDefault
                    Punto(J).Selezionato = 0
                End If
            Next
            For J = 0 To LineaTot - 1
                If Linea(J).Selezionato = 1 Then
                    Linea(J).Font = .FontDefault
                    Linea(J).Selezionato = 0
                End If
            Next
            For J = 0 To SetteTot - 1
                If ContornoSette(J).Selezionato = 1 Then
                    ContornoSette(J).Font = .FontDefault
                    ContornoSette(J).Selezionato = 0
                End If
            Next
            For J = 0 To PolilineaTot - 1
                If Polilinea(J).Selezionato = 1 Then
                    Polilinea(J).Font = .FontDefault
                    Polilinea(J).Selezionato = 0
                End If
            Next
        End With
    End Sub

    Private Sub ScaricoTAFMisurateToolStripMenuItem1_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub IncollaPolilineeDaListInCADToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IncollaPolilineeDaListInCADToolStripMenuItem.Click
        ' Delegates to IncollaPolilinee; no command value is set.
        IncollaPolilinee()
    End Sub

    Private Sub ToolStripStatusLabel5_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub ToolStripButton22_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton22.Click
        ' descrizioni SI        
        Descrizioni_SiNo()

    End Sub


    Private Sub ToolStripButton23_Click(sender As Object, e As EventArgs) Handles ToolStripButton23.Click
        Quote_SINO()

    End Sub

    Private Sub ToolStripButton24_Click(sender As Object, e As EventArgs) Handles ToolStripButton24.Click
        Nomi_SINO()

    End Sub


    Private Sub ToolStripButton25_Click(sender As Object, e As EventArgs) Handles ToolStripButton25.Click
        ListaFont.ShowDialog()
        If ContinuaSiNo = 1 Then
            AssegnaFont()
            Rigenerazione.RigeneraTutto()
            Comando_Disegno = Assegna_Font_Singolo
        End If
    End Sub
    ''' <summary>
    ''' Shows an information box with the product name and version.
    ''' </summary>
    Sub IOWelnoren()
        Dim StrVersione As String
        If File.Exists(Application.StartupPath & "\aggiornamento.txt") Then
            StrVersione = My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\aggiornamento.txt")
        End If
        Dim Data = FileSystem.FileDateTime(Application.ExecutablePath)
        ' The version shown is the assembly version from My.Application.Info, not the file date
        ' read above.
        MsgBox("Prodotto      : " + Application.ProductName + vbCrLf +
               "di: Geom. Welnoren Calvozo" + vbCrLf +
               "Versione : " + My.Application.Info.Version.ToString())

    End Sub

End Class
