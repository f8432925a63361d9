' Menu and toolbar handlers for the drawing form. Most of them set Comando_Disegno, sometimes with
' a label in Etichetta_Comando, and then call EseguiComando. Others go through the shared Linea or
' Punto arrays, set the Selezionato or Eliminato flags, and call RigeneraTutto to redraw. The
' station-selection handlers find each line's endpoint names by writing the coordinates into
' Configura.X/Y, calling TrovaPuntoDaCoordinate and reading PrimoPuntoNome; they then classify the
' line by a "PF" name prefix and a "00" name suffix. Other handlers open copies of working-folder
' text files in Notepad, import a pipe-delimited XPF file, export points and lines as
' comma-separated text, or start companion executables.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Selects every active line that joins a "PF" point to a point whose name ends in "00", in
    ''' either direction. Each endpoint needs its own TrovaPuntoDaCoordinate call, and
    ''' PrimoPuntoNome must be read before the next call overwrites it. Lines that are already
    ''' selected stay selected, because the handler only sets flags and never clears them.
    ''' </summary>
    Private Sub StazionePFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StazionePFToolStripMenuItem.Click
        Dim i As Integer
        Dim DaPCh As String
        Dim APCh As String

        With Configura
            For i = 0 To LineaTot - 1
                ' Deleted or frozen lines are skipped in every one of these selection passes.
                If Linea(i).Eliminato = 0 And Linea(i).Congelato = 0 Then
                    .X = Linea(i).X1
                    .Y = Linea(i).Y1
                    TrovaPuntoDaCoordinate()
                    DaPCh = PrimoPuntoNome
                    .X = Linea(i).X2
                    .Y = Linea(i).Y2
                    TrovaPuntoDaCoordinate()
                    APCh = PrimoPuntoNome
                    ' This branch is empty on purpose, so that lines running from PF to PF are
                    ' excluded. For example, "PF1200" to "PF03" would otherwise be caught by the
                    ' next test because the first name ends in "00".
                    If Strings.Left(DaPCh, 2) = "PF" And Strings.Left(APCh, 2) = "PF" Then
                    ElseIf Strings.Left(DaPCh, 2) = "PF" And Strings.Right(APCh, 2) = "00" Then
                        Linea(i).Selezionato = 1
                    ElseIf Strings.Left(APCh, 2) = "PF" And Strings.Right(DaPCh, 2) = "00" Then
                        Linea(i).Selezionato = 1
                    End If
                End If
            Next
        End With

        ' Redraws so the new selection becomes visible.
        RigeneraTutto()
    End Sub

    ''' <summary>
    ''' Selects active lines whose two endpoint names both end in "00", for example "1200" to
    ''' "1300".
    ''' </summary>
    Private Sub StazioneStazioneToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StazioneStazioneToolStripMenuItem.Click
        Dim i As Integer
        Dim DaPCh As String
        Dim APCh As String


        With Configura
            For i = 0 To LineaTot - 1
                If Linea(i).Eliminato = 0 And Linea(i).Congelato = 0 Then
                    .X = Linea(i).X1
                    .Y = Linea(i).Y1
                    TrovaPuntoDaCoordinate()
                    DaPCh = PrimoPuntoNome
                    .X = Linea(i).X2
                    .Y = Linea(i).Y2
                    TrovaPuntoDaCoordinate()
                    APCh = PrimoPuntoNome
                    If Strings.Right(DaPCh, 2) = "00" And Strings.Right(APCh, 2) = "00" Then
                        Linea(i).Selezionato = 1
                    End If
                End If
            Next
        End With

        RigeneraTutto()
    End Sub


    ''' <summary>
    ''' Selects active lines where exactly one end ends in "00" and the other end neither ends in
    ''' "00" nor starts with "PF". For example, "1200" to "15" is selected, while "1200" to "PF03"
    ''' and "1200" to "1300" are not.
    ''' </summary>
    Private Sub StazionePuntoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StazionePuntoToolStripMenuItem.Click
        Dim i As Integer
        Dim DaPCh As String
        Dim APCh As String


        With Configura
            For i = 0 To LineaTot - 1
                If Linea(i).Eliminato = 0 And Linea(i).Congelato = 0 Then
                    .X = Linea(i).X1
                    .Y = Linea(i).Y1
                    TrovaPuntoDaCoordinate()
                    DaPCh = PrimoPuntoNome
                    .X = Linea(i).X2
                    .Y = Linea(i).Y2
                    TrovaPuntoDaCoordinate()
                    APCh = PrimoPuntoNome
                    If Strings.Right(DaPCh, 2) = "00" And Strings.Right(APCh, 2) <> "00" And Strings.Left(APCh, 2) <> "PF" Then
                        Linea(i).Selezionato = 1
                    ElseIf Strings.Right(APCh, 2) = "00" And Strings.Right(DaPCh, 2) <> "00" And Strings.Left(DaPCh, 2) <> "PF" Then
                        Linea(i).Selezionato = 1
                    End If
                End If
            Next
        End With

        RigeneraTutto()
    End Sub

    Private Sub ToolStripButton36_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Starts the Punto_Parallela_Sghemba command and shows "Doppio Squadro" as its label.
    ''' </summary>
    Private Sub ToolStripMenuItem54_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem54.Click
        Comando_Disegno = Punto_Parallela_Sghemba
        Etichetta_Comando = "Doppio Squadro"
        EseguiComando()
    End Sub

    ''' <summary>
    ''' ContinuaSiNo is set to 1 before DP_SALVAUNDO so the handler can tell if that call cancelled;
    ''' any other value stops here. The polyline list is copied to the local TEMP folder so Notepad
    ''' opens the copy, and WaitForExit blocks this form until Notepad is closed.
    ''' </summary>
    Private Sub ElencoPOLILINEEToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ElencoPOLILINEEToolStripMenuItem.Click
        Dim MioP As Process
        ContinuaSiNo = 1
        DP_SALVAUNDO()
        If ContinuaSiNo <> 1 Then Exit Sub

        FileRemoto = Configura.CartellaLavoro & "\POLILINEE.TXT"
        FileLocale = CartellaJalraTro & "\TEMP\POLILINEE.TXT"
        ' Dir returns an empty string when the file does not exist, which is taken to mean the
        ' drawing has no polylines.
        If Dir(FileRemoto) <> "" Then
            FileCopy(FileRemoto, FileLocale)
            MioP = Process.Start("notepad.exe", FileLocale)
            MioP.WaitForExit()
        Else
            MsgBox("NESSUNA POLILINEA NEL DISEGNO!")
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the polyline list, but for MAPPE.TXT: save undo, copy to TEMP, then open in
    ''' Notepad and wait.
    ''' </summary>
    Private Sub ElencoMAPPEToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ElencoMAPPEToolStripMenuItem.Click
        Dim MioP As Process
        ContinuaSiNo = 1
        DP_SALVAUNDO()
        If ContinuaSiNo <> 1 Then Exit Sub

        FileRemoto = Configura.CartellaLavoro & "\MAPPE.TXT"
        FileLocale = CartellaJalraTro & "\TEMP\MAPPE.TXT"
        If Dir(FileRemoto) <> "" Then
            FileCopy(FileRemoto, FileLocale)
            MioP = Process.Start("notepad.exe", FileLocale)
            MioP.WaitForExit()
        Else
            MsgBox("NESSUNA MAPPA NEL DISEGNO!")
        End If

    End Sub

    Private Sub ToolStripMenuItem61_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem61.Click
        Congela()
    End Sub

    Private Sub ToolStripMenuItem62_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem62.Click
        Blocca()
    End Sub

    Private Sub ToolStripMenuItem63_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem63.Click
        ZoomImmagineEstratto()
    End Sub

    Private Sub ToolStripMenuItem64_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Selects active lines whose two endpoint names both start with "PF".
    ''' </summary>
    Private Sub PFPFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PFPFToolStripMenuItem.Click
        Dim i As Integer
        Dim DaPCh As String
        Dim APCh As String

        With Configura
            For i = 0 To LineaTot - 1
                If Linea(i).Eliminato = 0 And Linea(i).Congelato = 0 Then
                    .X = Linea(i).X1
                    .Y = Linea(i).Y1
                    TrovaPuntoDaCoordinate()
                    DaPCh = PrimoPuntoNome
                    .X = Linea(i).X2
                    .Y = Linea(i).Y2
                    TrovaPuntoDaCoordinate()
                    APCh = PrimoPuntoNome
                    If Strings.Left(DaPCh, 2) = "PF" And Strings.Left(APCh, 2) = "PF" Then
                        Linea(i).Selezionato = 1
                    End If
                End If
            Next
        End With

        RigeneraTutto()
    End Sub

    ''' <summary>
    ''' Reduces the point selection to points that are already selected and whose names start with
    ''' "PF"; all other points are deselected. The triangle command then runs on the Triangola_PF
    ''' layer.
    ''' </summary>
    Private Sub DisegnaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DisegnaToolStripMenuItem.Click
        Comando_Disegno = Disegna_Triangolo_Fiduciale
        For i As Integer = 0 To PuntoTot - 1
            If Punto(i).Selezionato = 1 And Mid(Punto(i).Nome, 1, 2) = "PF" Then
                Punto(i).Selezionato = 1
            Else
                Punto(i).Selezionato = 0
            End If
        Next
        Configura.NomeLayer = "Triangola_PF"
        EseguiComando()
    End Sub

    Private Sub EliminaToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles EliminaToolStripMenuItem2.Click
        Elimina_Triangolo_Fiduciale()
    End Sub

    Private Sub DaLibrettoDATToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles DaLibrettoDATToolStripMenuItem.Click
        CaricaDaLibrettoDat()
    End Sub

    Private Sub DaModulisticaPDFToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles DaModulisticaPDFToolStripMenuItem.Click
        ApriModulistica()
    End Sub

    ''' <summary>
    ''' Clears the pending drawing command before building triangles on the "Triangola" layer.
    ''' </summary>
    Private Sub TriangolaSelezioneToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TriangolaSelezioneToolStripMenuItem.Click
        Comando_Disegno = 0
        Configura.NomeLayer = "Triangola"
        CreaTriangoliFiduciali()
    End Sub

    ''' <summary>
    ''' Removes the "Triangola" lines by setting their Eliminato flag, not by shrinking the array.
    ''' Frozen or locked lines are kept.
    ''' </summary>
    Private Sub AnnullaTriangolazioneToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AnnullaTriangolazioneToolStripMenuItem.Click
        Dim i As Integer

        For i = 0 To LineaTot - 1
            If Linea(i).NomeLayer = "Triangola" And Linea(i).Congelato = 0 And Linea(i).Bloccato = 0 Then
                Linea(i).Eliminato = 1
            End If
        Next
        RigeneraTutto()
    End Sub

    Private Sub Asse2PuntiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Asse2PuntiToolStripMenuItem.Click
        Comando_Disegno = Asse_2Punti
        Etichetta_Comando = "Asse 2 Punti"
        EseguiComando()
    End Sub

    Private Sub ToolStripMenuItem65_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem65.Click
        ' Opens the extract check window as a modal dialog.
        Call New OK_Estratti.VerificaEstratto().ShowDialog()
    End Sub

    ''' <summary>
    ''' Input_Punto is shown non-modally, so EseguiComando runs while the input window stays open.
    ''' </summary>
    Private Sub ToolStripButton37_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton37.Click
        Comando_Disegno = Disegno_Zoom_Punto
        Input_Punto.Show()
        EseguiComando()
    End Sub

    Private Sub SpostaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SpostaToolStripMenuItem.Click
        Comando_Disegno = InquadraEstratto
        Inquadramanuale.Show()
    End Sub

    ''' <summary>
    ''' Zeroes the extract offset in both Configura and EstrattoWegis so the two stay consistent,
    ''' saves with DP_SalvaGeoTGC, and then redraws.
    ''' </summary>
    Private Sub AzzeraSpostamentoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AzzeraSpostamentoToolStripMenuItem.Click
        With Configura
            .SpostaEstrattoX = 0
            .SpostaEstrattoY = 0
            EstrattoWegis.Spostamentox = 0
            EstrattoWegis.SpostamentoY = 0
            DP_SalvaGeoTGC()
            RigeneraTutto()
        End With
    End Sub

    Private Sub Sposta2PuntiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Sposta2PuntiToolStripMenuItem.Click
        Comando_Disegno = EstrattoSposta2P
        EseguiComando()
    End Sub

    ''' <summary>
    ''' Copies every extract point whose name starts with "PF" into the drawing as a point tagged
    ''' "PF". Running it again calls AggiungiPunto again for the same names.
    ''' </summary>
    Private Sub EsplodiPFNelDisegnoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EsplodiPFNelDisegnoToolStripMenuItem.Click
        Dim i As Long
        For i = 0 To PuntoEstrattoTot - 1
            If Mid(PuntoEstratto(i).Nome, 1, 2) = "PF" Then
                AggiungiPunto(PuntoEstratto(i).Nome, PuntoEstratto(i).X1, PuntoEstratto(i).Y1, PuntoEstratto(i).Z1, PuntoEstratto(i).Descrizione, "PF")
            End If
        Next
        RigeneraTutto()
    End Sub

    ''' <summary>
    ''' Exports active points and lines as comma-separated records built from fixed template rows.
    ''' The file is written in ASCII and replaces any earlier CopiaInFile.TXT. testo starts as
    ''' Nothing, and concatenating onto it yields a plain string.
    ''' </summary>
    Private Sub ToolStripMenuItem68_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem68.Click
        Dim testo As String
        Dim Mi As Integer
        Dim d As Object
        For Mi = 0 To PuntoTot - 1
            If Punto(Mi).Congelato = 0 And Punto(Mi).Eliminato = 0 Then
                ' The template row gives every field a default. Only these fields are replaced: 1
                ' is the name, 5 the description, 9 to 11 the X, Y and height, and 24 the font.
                d = Split("P,11,1,0,1.5,chiodo miniato,1,-1,1.5,15.3325119018555,80.6650257110596,0,0,0,0,2,1,0,1.5,1,-1,1.5,0,0,Arial,0,0", ",")
                ' Commas inside names and descriptions become spaces so the record keeps its field
                ' count.
                d(1) = Replace(Punto(Mi).Nome, ",", " ") ' nome punto
                ' Under a locale that uses a decimal comma, ToString gives "12,5"; the replace
                ' turns it into "12.5" so the value does not split into two fields.
                d(9) = Replace(Punto(Mi).X1.ToString, ",", ".") 'coord x
                d(10) = Replace(Punto(Mi).Y1.ToString, ",", ".") 'coord y
                d(11) = Replace(Punto(Mi).Z1.ToString, ",", ".") 'coord h
                d(5) = Replace(Punto(Mi).Descrizione, ",", " ") ' descrizione
                d(24) = Punto(Mi).Font
                testo = testo & Join(d, ",") & vbCrLf
            End If
        Next

        For Mi = 0 To LineaTot - 1
            If Linea(Mi).Congelato = 0 And Linea(Mi).Eliminato = 0 Then
                ' Line template: fields 1 to 3 hold the start X, Y and Z, fields 4 to 6 the end X,
                ' Y and Z, and the remaining fields keep their template values.
                d = Split("L,28.5098533630371,71.305419921875,0,39.8399038314819,79.6798038482666,0,1,1,0,0,0", ",")
                d(1) = Replace(Linea(Mi).X1.ToString, ",", ".")
                d(2) = Replace(Linea(Mi).Y1.ToString, ",", ".")
                d(3) = Replace(Linea(Mi).Z1.ToString, ",", ".")
                d(4) = Replace(Linea(Mi).X2.ToString, ",", ".")
                d(5) = Replace(Linea(Mi).Y2.ToString, ",", ".")
                d(6) = Replace(Linea(Mi).Z2.ToString, ",", ".")
                testo = testo & Join(d, ",") & vbCrLf
            End If
        Next
        FileRemoto = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\dp2000\temp\CopiaInFile.TXT"
        My.Computer.FileSystem.WriteAllText(FileRemoto, testo, False, System.Text.Encoding.ASCII)
        MsgBox("File CopiaInFile.TXT creato in " & vbCrLf & FileRemoto & vbCrLf & "Ora puoi usare il comando ''Incolla da File'' di DP2000!")
        ' Optionally launches DP2000.exe from the DP2020 folder under the 32-bit Program Files
        ' path.
        If MsgBox("Aprire il CAD Topografico DP2000?", vbYesNo) = vbYes Then
            testo = System.Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86)
            Process.Start(testo & "\DP2020\DP2000.exe")
        End If
    End Sub

    Private Sub CentraSuPuntoMouseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CentraSuPuntoMouseToolStripMenuItem.Click
        Comando_Disegno = Disegno_Zoom_Punto
        ' Same zoom command as the toolbar button, but with the input window titled "Zoom Punto".
        Input_Punto.Text = "Zoom Punto"
        Input_Punto.Show()
        EseguiComando()
    End Sub

    Private Sub JalraTroMappaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles JalraTroMappaToolStripMenuItem.Click
        Process.Start(Application.StartupPath & "\JalraTroMappa.EXE")
    End Sub

    Private Sub OmniaGeoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OmniaGeoToolStripMenuItem.Click
        Process.Start(Application.StartupPath & "\OK_OmniaGeo.EXE")
    End Sub

    Private Sub ScaricoMonografieToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles ScaricoMonografieToolStripMenuItem.Click
        Process.Start(Application.StartupPath & "\OK_Monografie.EXE")
    End Sub

    ''' <summary>
    ''' Imports a pipe-delimited XPF file as points tagged "TAF". The Configura defaults are set
    ''' first so each new point takes red Calibri text at height 10, with heights shown and
    ''' descriptions hidden.
    ''' </summary>
    Private Sub ScaricoTAFMisurateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ScaricoTAFMisurateToolStripMenuItem.Click
        Dim Testo As String
        OpenFileDialog1.Title = "Importa File XPF"
        OpenFileDialog1.Filter = "File TAF (*.XPF)|*.XPF"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = False
        OpenFileDialog1.InitialDirectory = "c:\fiducial\dati\"
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            With Configura
                Testo = My.Computer.FileSystem.ReadAllText(OpenFileDialog1.FileName)
                ' Splits the file on CRLF only, so a file with bare LF line endings arrives as a
                ' single record.
                Dim B1() As String = Split(Testo, vbCrLf)
                Dim i As Integer
                Dim b2() As String
                .CongelatoDefault = 0
                .BloccatoDefault = 0
                .FontDefault = "Calibri"
                .ColoreNomeDefault = "Red"
                .ColoreDescrizioneDefault = "Red"
                .ColoreQuotaDefault = "Red"
                .ColoreSimboloDefault = "Red"
                .HNomeDefault = 10
                .HDescrizioneDefault = 10
                .HQuotaDefault = 10
                .PQuoteSiNo = 1
                .PDescrizioneSiNo = 0
                ' The loop stops at UBound - 1, so the last piece after the final CRLF is not
                ' imported. If the file has no trailing CRLF, that means its last real record is
                ' skipped.
                For i = 0 To UBound(B1) - 1
                    b2 = Split(B1(i), "|")
                    PrimoPuntoNome = b2(1)
                    ' Field 3 becomes X and field 2 becomes Y, so the file holds Y before X. Field
                    ' 9 is the height and field 5 the description. Val returns 0 for text that is
                    ' not numeric.
                    PrimoPuntoX = Val(b2(3))
                    PrimoPuntoY = Val(b2(2))
                    PrimoPuntoZ = Val(b2(9))
                    PrimopuntoD = b2(5)
                    AggiungiPunto(PrimoPuntoNome, PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ, PrimopuntoD, "TAF")

                Next
                .CongelatoDefault = 0
                .BloccatoDefault = 0
                ' After the import, descriptions are shown again. IngombroDisegno is reset and
                ' ZoomTuttoSiNo is set so that RigeneraTutto recomputes the extent and zooms to
                ' the whole drawing.
                .PDescrizioneSiNo = 1
                .IngombroDisegno = 0
                ZoomTuttoSiNo = 1
                RigeneraTutto()
            End With
        End If
    End Sub

    Private Sub ToolStripMenuItem47_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem47.Click
        Dim i As Integer
        ' Adds every locked point (Bloccato not 0) to the selection; points already selected stay
        ' selected.
        For i = 0 To PuntoTot - 1
            If Punto(i).Bloccato <> 0 Then
                Punto(i).Selezionato = 1
            End If
        Next
        RigeneraTutto()

    End Sub

    Private Sub ToolStripMenuItem51_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem51.Click
        Comando_Disegno = Info_MisuratePF
        EseguiComando()
    End Sub

    Private Sub SelezionaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelezionaToolStripMenuItem.Click
        Comando_Disegno = Linea_Seleziona
        EseguiComando()
    End Sub

    Private Sub LineaToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles LineaToolStripMenuItem1.Click
        Comando_Disegno = Linea_Seleziona
        EseguiComando()
    End Sub

    Private Sub ToolStripMenuItem66_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem66.Click
        Comando_Disegno = Seleziona_Libero
        EseguiComando()
    End Sub

    Private Sub ToolStripMenuItem67_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem67.Click
        Comando_Disegno = Linea_Seleziona
        EseguiComando()
    End Sub

    Private Sub ToolStripMenuItem69_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem69.Click
        Comando_Disegno = Punto_Seleziona
        EseguiComando()
    End Sub

    Private Sub ToolStripMenuItem70_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem70.Click
        Comando_Disegno = Punto_Seleziona
        EseguiComando()
    End Sub

    Private Sub ToolStripMenuItem71_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem71.Click
        ' Saves the open drawing and the last-job record, then restarts the application. A
        ' ContinuaSiNo of -1 cancels the restart.
        SalvareDisegnoAperto()
        SalvaUltimoLavoro()
        If ContinuaSiNo = -1 Then Exit Sub
        Application.Restart()
    End Sub

    Private Sub ToolStripButton38_Click(sender As Object, e As EventArgs) Handles ToolStripButton38.Click
        RasterEstratto_Sino()
    End Sub

    Private Sub DuplicaToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripButton39_Click(sender As Object, e As EventArgs) Handles ToolStripButton39.Click
        PuntiEstratto_Sino()
    End Sub

    Private Sub ModificaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ModificaToolStripMenuItem.Click
        Comando_Disegno = Edit_Modifica
        EseguiComando()
    End Sub

    Private Sub DisegnaToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles DisegnaToolStripMenuItem1.Click
        Comando_Disegno = Disegna_Schema_Rilievo
        EseguiComando()
    End Sub

    Private Sub LineePiccoleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LineePiccoleToolStripMenuItem.Click
        Comando_Disegno = Seleziona_Linee_Piccole
        EseguiComando()
    End Sub

    Private Sub DisegnaToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles DisegnaToolStripMenuItem2.Click
        ' Clears IndiceSelezionato and PrimoPunto before the schema-line command starts, so no
        ' earlier selection or first point carries over.
        IndiceSelezionato = -1
        Comando_Disegno = Disegno_Linea_Schema
        PrimoPunto = 0
        EseguiComando()
    End Sub

    Private Sub ScambioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ScambioToolStripMenuItem.Click
        Comando_Disegno = Editor_Nome_Scambio
        EseguiComando()
    End Sub
End Class
