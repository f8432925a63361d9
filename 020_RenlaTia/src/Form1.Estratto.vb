' Menu and toolbar click handlers for the main drawing form. Most of them set the shared
' Comando_Disegno code, sometimes with an Etichetta_Comando label, and then call EseguiComando.
' Others work directly on the shared Punto, Linea and Rigenera arrays: they select by elevation
' range or point-name range, shift elevations, toggle the planimetric marker or export selected
' points to CSV. Several handlers exchange data with external programs through text files under
' CartellaJalraTro or Configura.CartellaLavoro, and some wait for those programs to exit. Handlers
' that only change the selection end with Ridisegna2, while those that edit values end with
' InterrompiComando.
Imports System.Math
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub InquadramentoToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles InquadramentoToolStripMenuItem1.Click
        ' Only the command code is set here, so Etichetta_Comando keeps whatever value the
        ' previous command left in it.
        Comando_Disegno = Inquadra_Manuale
        EseguiComando()
    End Sub

    Private Sub AllineataToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles AllineataToolStripMenuItem1.Click
        ' Both the command code and its label are assigned before EseguiComando is called, so the
        ' call runs with both shared fields already in place. The other series handlers below
        ' follow the same order.
        Comando_Disegno = Serie_Allineata
        Etichetta_Comando = "Serie Allineata"
        EseguiComando()
    End Sub

    Private Sub LineareToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles LineareToolStripMenuItem1.Click
        Comando_Disegno = Serie_Lineare
        Etichetta_Comando = "Serie Lineare"
        EseguiComando()
    End Sub

    Private Sub RettangolareToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles RettangolareToolStripMenuItem1.Click
        Comando_Disegno = Serie_Rettangolare
        Etichetta_Comando = "Serie Rettangolare"
        EseguiComando()
    End Sub

    Private Sub CircolareToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles CircolareToolStripMenuItem1.Click
        Comando_Disegno = Serie_Circolare
        Etichetta_Comando = "Serie Circolare"
        EseguiComando()
    End Sub

    Private Sub PuntiInArcoToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles PuntiInArcoToolStripMenuItem.Click
        Comando_Disegno = Punti_In_Arco
        Etichetta_Comando = "Punti in Arco"
        EseguiComando()
    End Sub

    Private Sub ToolStripMenuItem27_Click_1(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripMenuItem50_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem50.Click
        ' Opens ConfiguraInfo as a modal dialog, so this handler does not return until the dialog
        ' is closed.
        ConfiguraInfo.ShowDialog()

    End Sub

    Private Sub RinominaToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripMenuItem6_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem6.Click
        Comando_Disegno = Info_Punto
        EseguiComando()
    End Sub

    Private Sub ToolStripMenuItem52_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem52.Click
        Comando_Disegno = Info_Linea
        EseguiComando()
    End Sub

    Private Sub ToolStripMenuItem35_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub AngoloToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AngoloToolStripMenuItem.Click
        Comando_Disegno = Info_Angolo
        EseguiComando()
    End Sub

    Private Sub AreaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AreaToolStripMenuItem.Click
        Comando_Disegno = Info_Area
        EseguiComando()
    End Sub

    Private Sub MisurateDaUnPFToolStripMenuItem1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ElencoPuntiToolStripMenuItem1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ListaDistanzeToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles ListaDistanzeToolStripMenuItem.Click
        Comando_Disegno = Lista_Distanze
        EseguiComando()
    End Sub

    Private Sub PuntiDoppiToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles PuntiDoppiToolStripMenuItem1.Click
        Comando_Disegno = Punti_Doppi
        EseguiComando()
    End Sub

    Private Sub ToolStripMenuItem45_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub PuntiCoincidentiToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles PuntiCoincidentiToolStripMenuItem.Click
        Comando_Disegno = Punti_Coincidenti
        EseguiComando()
    End Sub

    Private Sub ArchivioImmaginiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ArchivioImmaginiToolStripMenuItem.Click
        With Configura
            .VariabileCondivisa = Mappe_TXT
            ' Both shared fields are set before EsportaInfo is called. The info file goes to the
            ' TEMP folder under CartellaJalraTro.
            .nomeFileCondiviso = CartellaJalraTro & "\TEMP\Info_Mappe.txt"
        End With
        ' EsportaInfo is called only after both shared fields have been set, so they must keep
        ' this order.
        EsportaInfo()
    End Sub

    Private Sub LibrettoCampagnaToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub AssociaEstrattoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AssociaEstrattoToolStripMenuItem.Click
        ' An empty NomeLavoro means no job is open, so NuovoLavoro runs first and the association
        ' command starts with a job in place.
        If NomeLavoro = "" Then NuovoLavoro()
        Comando_Disegno = Associa_Estratto
        EseguiComando()
    End Sub

    Private Sub ConfiguraToolStripMenuItem_Click_1(sender As Object, e As EventArgs)

    End Sub

    Private Sub AreeToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles AreeToolStripMenuItem.Click
        InfoAreeEstratto()
    End Sub

    Private Sub GraficaSchermoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GraficaSchermoToolStripMenuItem.Click
        CopiaSchermo()
    End Sub

    Private Sub GraficaRasterToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles GraficaRasterToolStripMenuItem1.Click
        CopiaRaster()
    End Sub

    Private Sub PNGEStrattoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PNGEStrattoToolStripMenuItem.Click
        ' The clipboard is cleared before the check, so when no extract is loaded it is left empty
        ' and the external program is not started.
        Clipboard.Clear()
        If BitMap Is Nothing Then
            MsgBox("Nessuna Estratto Caricato!")
            Exit Sub
        Else
            Clipboard.SetImage(BitMap)
        End If
        ' Starts the helper from the application folder without waiting for it. At this point the
        ' extract image is already on the clipboard.
        System.Diagnostics.Process.Start(Application.StartupPath & "\OK_SalvaIstantanea.exe")

    End Sub

    Private Sub EsportaEStrattoDXFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EsportaEStrattoDXFToolStripMenuItem.Click
        EsportaEstrattoDXF()
    End Sub

    Private Sub ScadenzaToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ScadenzaToolStripMenuItem1.Click
        ' These extract reports are delegated straight to the Comandi methods, and no command code
        ' is set.
        Comandi.EstrattoScadenza()
    End Sub


    Private Sub DitteToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles DitteToolStripMenuItem1.Click
        Comandi.EstrattoDitte()
    End Sub

    Private Sub PFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PFToolStripMenuItem.Click
        Comandi.EstrattoPF()
    End Sub

    Private Sub ParticelleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ParticelleToolStripMenuItem.Click
        Comandi.EstrattoParticelle()
    End Sub

    Private Sub InfoEstrattoToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub CodiciPuntiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CodiciPuntiToolStripMenuItem.Click
        Comandi.EstrattoCodiciPunti()
    End Sub

    Private Sub MisurateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MisurateToolStripMenuItem.Click
        Comandi.EstrattoMisurate()
    End Sub
    Private Sub ImportaMappaESplosaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportaMappaESplosaToolStripMenuItem.Click
        Comando_Disegno = Importa_Mappa_Esplosa
        Comandi.EseguiComando()
    End Sub

    Private Sub PulisciMappaToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles PulisciMappaToolStripMenuItem1.Click
        Comando_Disegno = Pulisci_Mappa
        Comandi.EseguiComando()
    End Sub

    Private Sub VettorizzaLineaToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles VettorizzaLineaToolStripMenuItem1.Click
        Comando_Disegno = Vettorizza_Linea
        Comandi.EseguiComando()
    End Sub

    Private Sub EliminaPixelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EliminaPixelToolStripMenuItem.Click
        ' Unlike the two handlers above, this one calls the unqualified EseguiComando.
        Comando_Disegno = Elimina_Pixel
        EseguiComando()
    End Sub


    Private Sub MisurateDa1PFToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles MisurateDa1PFToolStripMenuItem.Click
        Comando_Disegno = Info_MisurateDa1PF
        EseguiComando()
    End Sub

    Private Sub AggiungimiAlDeskToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub EMPPNGToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EMPPNGToolStripMenuItem.Click
        With Configura
            .VariabileCondivisa = EMP
            .nomeFileCondiviso = CartellaJalraTro & "\TEMP\Info_EMP.txt"
        End With
        EsportaInfo()
    End Sub

    Private Sub CSVPNEQDToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CSVPNEQDToolStripMenuItem.Click
        Dim linea As String
        Dim testo As String = ""
        Dim Nomefile As String
        Dim fileSelezionato As New SaveFileDialog
        ' ContinuaSiNo is set to -1 before the export begins.
        ContinuaSiNo = -1
        fileSelezionato.Title = "Indica il Nome del file CSV da Salvare"
        fileSelezionato.Filter = "CSV file (*.CSV)|*.CSV"
        ' The proposed file name is the job name with its extension replaced by CSV.
        fileSelezionato.FileName = System.IO.Path.ChangeExtension(NomeLavoro, "CSV")
        ' With CreatePrompt set, the dialog asks for confirmation before it creates a file that
        ' does not exist yet.
        fileSelezionato.CreatePrompt = True

        ' Builds one line per selected point in the order name, Y1, X1, Z1, description, with "|"
        ' as a temporary separator. Y comes before X here, which is the only difference from the
        ' handler below.
        For nun = 0 To PuntoTot - 1
            If Punto(nun).Selezionato = 1 Then
                linea = Punto(nun).Nome & "|" & Punto(nun).Y1.ToString & "|" & Punto(nun).X1.ToString & "|" & Punto(nun).Z1.ToString & "|" & Punto(nun).Descrizione
                testo = testo & linea & vbCrLf
            End If
        Next
        ' An empty text means no point was selected, so the save dialog is never shown.
        If testo = "" Then
            MsgBox("Nessun Punto Selezionato!")
        Else
            If fileSelezionato.ShowDialog() = DialogResult.OK Then
                Nomefile = fileSelezionato.FileName
                ' Commas are replaced with dots first, and only then are the "|" separators turned
                ' into commas, so the order of the two Replace calls matters. For example,
                ' "P1|1234,5|..." becomes "P1|1234.5|..." and then "P1,1234.5,...". Reversing the
                ' order would turn the new separators into dots as well. Any comma inside a
                ' description also becomes a dot.
                testo = Replace(testo, ",", ".")
                testo = Replace(testo, "|", ",")
                ' The file is overwritten (append is False) and written as ASCII, so characters
                ' outside ASCII in descriptions are not kept as written.
                My.Computer.FileSystem.WriteAllText(Nomefile, testo, False, System.Text.Encoding.ASCII)
            End If
        End If
        ' The selection is cleared and the view redrawn in every case, even when the user cancels
        ' the dialog or nothing was selected.
        AzzeraSelezione()
        Ridisegna2()

    End Sub

    Private Sub CSVPENQDToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CSVPENQDToolStripMenuItem.Click

        Dim linea As String
        Dim testo As String = ""
        Dim Nomefile As String
        Dim fileSelezionato As New SaveFileDialog
        ContinuaSiNo = -1
        fileSelezionato.Title = "Indica il Nome del file CSV da Salvare"
        fileSelezionato.Filter = "CSV file (*.CSV)|*.CSV"
        fileSelezionato.FileName = System.IO.Path.ChangeExtension(NomeLavoro, "CSV")
        fileSelezionato.CreatePrompt = True

        For nun = 0 To PuntoTot - 1
            If Punto(nun).Selezionato = 1 Then
                ' Same export as the handler above, but the columns are in the order name, X1, Y1,
                ' Z1, description.
                linea = Punto(nun).Nome & "|" & Punto(nun).X1.ToString & "|" & Punto(nun).Y1.ToString & "|" & Punto(nun).Z1.ToString & "|" & Punto(nun).Descrizione
                testo = testo & linea & vbCrLf
            End If
        Next
        If testo = "" Then
            MsgBox("Nessun Punto Selezionato!")
        Else
            If fileSelezionato.ShowDialog() = DialogResult.OK Then
                Nomefile = fileSelezionato.FileName
                testo = Replace(testo, ",", ".")
                testo = Replace(testo, "|", ",")
                My.Computer.FileSystem.WriteAllText(Nomefile, testo, False, System.Text.Encoding.ASCII)
            End If
        End If
        AzzeraSelezione()
        Ridisegna2()

    End Sub


    Private Sub ToolStripMenuItem13_Click_1(sender As Object, e As EventArgs)

    End Sub


    Private Sub PuntoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PuntoToolStripMenuItem.Click
        ' The command code is set before the modal point list opens, and RigeneraTutto runs only
        ' after the list is closed.
        Comando_Disegno = Info_ElencoPunti
        ElencoPunti.ShowDialog()
        RigeneraTutto()
    End Sub

    Private Sub LineaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LineaToolStripMenuItem.Click
        ' ContinuaSiNo is set to 1 before DP_SALVAUNDO is called. If that call leaves it at any
        ' other value, the handler stops before touching any file.
        ContinuaSiNo = 1
        DP_SALVAUNDO()
        If ContinuaSiNo <> 1 Then Exit Sub
        FileRemoto = Configura.CartellaLavoro & "\LINEE.TXT"
        FileLocale = CartellaJalraTro & "\TEMP\LINEE.TXT"
        ' Dir returns an empty string when LINEE.TXT is missing from the work folder. Otherwise
        ' the file is copied to TEMP and the copy is opened in Notepad, and the handler waits
        ' until Notepad exits.
        If Dir(FileRemoto, vbNormal) <> "" Then
            FileCopy(FileRemoto, FileLocale)
            Dim myProcess As System.Diagnostics.Process = System.Diagnostics.Process.Start("notepad.exe", FileLocale)
            myProcess.WaitForExit()
        Else
            MsgBox("NESSUNA LINEA NEL DISEGNO!")
        End If

    End Sub

    Private Sub ContorniToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ContorniToolStripMenuItem.Click
        ContinuaSiNo = 1
        DP_SALVAUNDO()
        If ContinuaSiNo <> 1 Then Exit Sub
        ' Same steps as the line editor above, but for SETTE.TXT, the file of type-7 contours.
        FileRemoto = Configura.CartellaLavoro & "\SETTE.TXT"
        FileLocale = CartellaJalraTro & "\TEMP\SETTE.TXT"
        If Dir(FileRemoto, vbNormal) <> "" Then
            FileCopy(FileRemoto, FileLocale)
            Dim myProcess As System.Diagnostics.Process = System.Diagnostics.Process.Start("notepad.exe", FileLocale)
            myProcess.WaitForExit()
        Else
            MsgBox("NESSUN CONTORNO 7 NEL DISEGNO!")
        End If

    End Sub

    Private Sub ToolStripMenuItem15_Click_1(sender As Object, e As EventArgs)

    End Sub


    Private Sub ToolStripMenuItem29_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem29.Click


    End Sub

    Private Sub ToolStripMenuItem30_Click_1(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripStatusLabel10_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub OsnapToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub QuotaDaAToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles QuotaDaAToolStripMenuItem.Click
        Dim Valore As String
        Dim Valore1 As String

        ' An empty answer, which InputBox also returns on Cancel, resets Comando_Disegno to 0 and
        ' ends the handler. The second input box is handled the same way.
        Valore = InputBox("Dalla Quota:", "Seleziona Quota")
        If Valore = "" Then
            Comando_Disegno = 0
            Exit Sub
        End If
        ContinuaSiNo = -1
        ' IsNumeric rejects text that is not a number before Val is used below.
        If Not IsNumeric(Valore) Then
            MsgBox("Inserire una quota!")
            Comando_Disegno = 0
            Exit Sub
        End If
        Valore1 = InputBox("Alla Quota:", "Seleziona Quota")
        If Valore1 = "" Then
            Comando_Disegno = 0
            Exit Sub
        End If
        If Not IsNumeric(Valore1) Then
            MsgBox("Inserire una quota!")
            Comando_Disegno = 0
            Exit Sub
        End If
        ' Val reads the two inputs into Configura.X1 and X2. If they were entered high to low,
        ' they are swapped through X3 so that X1 <= X2. For example, 120 then 100 gives X1 = 100
        ' and X2 = 120.
        With Configura
            .X1 = Val(Valore)
            .X2 = Val(Valore1)
            If .X1 > .X2 Then
                .X3 = .X1
                .X1 = .X2
                .X2 = .X3
            End If
        End With
        Dim r As Long

        ' First pass over the regenerated entities. Each point entity (Entita 1) whose Z1 lies in
        ' the closed range is selected, both in Rigenera and in the Punto entry at its
        ' IndiceEntita.
        For r = 0 To RigeneraTot - 1
            If Rigenera(r).Entita = 1 Then
                If Rigenera(r).Z1 >= Configura.X1 And Rigenera(r).Z1 <= Configura.X2 Then
                    Rigenera(r).Selezionato = 1
                    With Rigenera(r)
                        Punto(.IndiceEntita).Selezionato = 1
                    End With
                End If
            End If
        Next
        ' Second pass over line entities (Entita 2). Both ends must lie in the range. With a range
        ' of 100–120, a line with Z1 = 110 and Z2 = 125 is not selected.
        For r = 0 To RigeneraTot - 1
            If Rigenera(r).Entita = 2 Then
                With Rigenera(r)
                    If .Z1 >= Configura.X1 And .Z1 <= Configura.X2 And .Z2 >= Configura.X1 And .Z2 <= Configura.X2 Then
                        .Selezionato = 1
                        Linea(.IndiceEntita).Selezionato = 1
                    End If
                End With
            End If
        Next
        Ridisegna2()
    End Sub

    Private Sub DalPuntoAlPuntoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DalPuntoAlPuntoToolStripMenuItem.Click
        Dim Valore As String
        Dim Valore1 As String

        Valore = InputBox("Dal Punto:", "Seleziona Dal Punto Al Punto")
        If Valore = "" Then
            Comando_Disegno = 0
            Exit Sub
        End If
        ' No IsNumeric check is made here. A non-numeric answer gives Val = 0, so that bound
        ' becomes 0.
        ContinuaSiNo = -1
        Valore1 = InputBox("Al Punto:", "Seleziona Dal Punto Al Punto")
        If Valore1 = "" Then
            Comando_Disegno = 0
            Exit Sub

        End If
        Dim Bb1 As Integer
        Dim Bb2 As Integer
        Dim Tempo As Integer
        Dim p As Long
        With Configura
            ' CInt rounds the value from Val, and the bounds are swapped so that Bb1 <= Bb2. For
            ' example, "30" and "10" give the range 10 to 30.
            Bb1 = CInt(Val(Valore))
            Bb2 = CInt(Val(Valore1))
            If Bb1 > Bb2 Then
                Tempo = Bb1
                Bb1 = Bb2
                Bb2 = Tempo
            End If
            For p = 0 To PuntoTot - 1
                ' Point names are compared through Val, which reads a leading number and ignores
                ' what follows. A name "15A" counts as 15 and falls in 10–30, while a name with no
                ' leading digits counts as 0.
                If Val(Punto(p).Nome) >= Bb1 And Val(Punto(p).Nome) <= Bb2 Then
                    Punto(p).Selezionato = 1
                    ' RigeneraTutto is called once for each matching point, inside the loop,
                    ' rather than once at the end.
                    RigeneraTutto()
                End If
            Next
        End With
        Ridisegna2()
    End Sub

    Private Sub QuotaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles QuotaToolStripMenuItem.Click
        Dim Spostamento As Double
        Dim Valore1 As String
        Dim t As Long

        Valore1 = InputBox("Incremento di Quota:", "Cambia Quota")
        If Valore1 = "" Then
            Comando_Disegno = 0
            Exit Sub
        End If
        With Configura
            ' Val turns a non-numeric answer into 0, which leaves every elevation unchanged. A
            ' negative value lowers the elevations. For example, 1.5 raises Z1 = 100 to 101.5.
            Spostamento = Val(Valore1)
            For t = 0 To PuntoTot - 1
                If Punto(t).Selezionato = 1 Then
                    Punto(t).Z1 = Punto(t).Z1 + Spostamento
                End If
            Next
            ' For selected lines, both end elevations Z1 and Z2 are shifted by the same amount.
            ' Only Punto and Linea are changed here, not the Rigenera entries.
            For t = 0 To LineaTot - 1
                If Linea(t).Selezionato = 1 Then
                    Linea(t).Z1 = Linea(t).Z1 + Spostamento
                    Linea(t).Z2 = Linea(t).Z2 + Spostamento
                End If
            Next

        End With
        InterrompiComando()
    End Sub

    Private Sub ToolStripMenuItem23_Click(sender As Object, e As EventArgs)

    End Sub


    Private Sub ToolStripMenuItem49_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripButton15_Click(sender As Object, e As EventArgs) Handles ToolStripButton15.Click
        InterrompiComando()
    End Sub

    Private Sub NomiSiNoToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub QuoteSiNoToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub


    Private Sub DescrizioniSiNoToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub DecimaliQuoteToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub DescrizioneToolStripMenuItem_Click_1(sender As Object, e As EventArgs)

    End Sub

    Private Sub CambiaDescrizioneToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub


    Private Sub PuntoPlanimetricoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PuntoPlanimetricoToolStripMenuItem.Click
        With Configura
            Dim s As Integer
            For s = 0 To PuntoTot - 1
                ' Only points that are selected and not locked (Bloccato = 0) are changed.
                If Punto(s).Selezionato = 1 And Punto(s).Bloccato = 0 Then
                    ' Any existing " !P" and then any bare "!P" is removed before " !P" is
                    ' appended, so the marker appears exactly once. For example, "muro !P" becomes
                    ' "muro" and then "muro !P" again.
                    Punto(s).Descrizione = Replace(Replace(Punto(s).Descrizione, " !P", ""), "!P", "")
                    Punto(s).Descrizione = Punto(s).Descrizione & " !P"
                    Punto(s).Planimetrico = 1
                End If
            Next
            ' PDescrizioneSiNo is set to 0 after the loop, whether or not any point was changed.
            .PDescrizioneSiNo = 0
        End With
        InterrompiComando()

    End Sub

    Private Sub RendiPuntoAltimetricoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RendiPuntoAltimetricoToolStripMenuItem.Click
        With Configura
            Dim s As Integer
            For s = 0 To PuntoTot - 1
                If Punto(s).Selezionato = 1 And Punto(s).Bloccato = 0 Then
                    ' Removes the marker in the same way as the handler above, but appends
                    ' nothing, and clears the Planimetrico flag.
                    Punto(s).Descrizione = Replace(Replace(Punto(s).Descrizione, " !P", ""), "!P", "")
                    Punto(s).Planimetrico = 0
                End If
            Next
            .PDescrizioneSiNo = 0
        End With
        InterrompiComando()

    End Sub

    Private Sub PuntiPlanimetriciPToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PuntiPlanimetriciPToolStripMenuItem.Click
        With Configura
            Dim s As Long

            For s = 0 To RigeneraTot - 1
                ' Selection is based on the "!P" text found anywhere in the Rigenera description
                ' (InStr > 0), not on the Planimetrico flag. It follows the regenerated entity
                ' back to its Punto through IndiceEntita.
                If Rigenera(s).Entita = 1 And InStr(Rigenera(s).Descrizione, "!P") > 0 Then
                    Rigenera(s).Selezionato = 1
                    With Punto(Rigenera(s).IndiceEntita)
                        .Selezionato = 1
                    End With
                End If
            Next
            Ridisegna2()
        End With
    End Sub

    Private Sub ToolStripMenuItem23_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem23.Click
        ' The extract is detached first, and InterrompiComando is called afterward.
        DisAssociaEstratto()
        InterrompiComando()

    End Sub
    ''' <summary>
    ''' Detaches the extract image: it resets the extract state, releases the loaded bitmap and
    ''' deletes the extract files from the work folder.
    ''' </summary>
    Sub DisAssociaEstratto()
        AzzeraEstratto()
        If BitMap IsNot Nothing Then
            ' The bitmap is disposed and then set to Nothing, so the PNG copy handler above finds
            ' no extract loaded. MancaImmagine is set to -1 only when a bitmap was actually
            ' loaded.
            BitMap.Dispose()
            BitMap = Nothing
            MancaImmagine = -1
        End If
        With Configura
            ' Dir is checked before each Kill, so a missing ESTRATTO.PNG or ESTRATTO.EMP is
            ' skipped instead of being passed to Kill.
            If Dir(.CartellaLavoro & "\ESTRATTO.PNG", vbNormal) <> "" Then
                Kill(.CartellaLavoro & "\ESTRATTO.PNG")
            End If
            If Dir(.CartellaLavoro & "\ESTRATTO.EMP", vbNormal) <> "" Then
                Kill(.CartellaLavoro & "\ESTRATTO.EMP")
            End If
        End With
    End Sub
    Private Sub StazioneCelerimetricaToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripMenuItem12_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem12.Click

    End Sub


    Private Sub ModestaEntitàToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripMenuItem31_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem31.Click

    End Sub



    Private Sub TracciamentoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TracciamentoToolStripMenuItem.Click
        Dim stringa As String = ""

        Dim linea As String
        Dim x As Long
        For x = 0 To PuntoTot - 1
            If Punto(x).Selezionato = 1 Then
                ' Each selected point becomes a line in the order name, Y1, X1, Z1, description,
                ' HP, with a separator after the last field as well.
                linea = Punto(x).Nome & "|" & Punto(x).Y1.ToString & "|" & Punto(x).X1.ToString & "|" & Punto(x).Z1.ToString & "|" & Punto(x).Descrizione & "|" & Punto(x).HP.ToString & "|" & vbCrLf
                stringa = stringa & linea
            End If
        Next
        ' The same comma-to-dot and "|"-to-comma order as in the CSV export is applied. Replacing
        ' text in an empty string leaves it empty, so the emptiness check after this still works.
        stringa = Replace(stringa, ",", ".")
        stringa = Replace(stringa, "|", ",")
        If stringa = "" Then
            MsgBox("Seleziona i Punti da Tracciare!")
            Exit Sub
        End If
        ' The file is overwritten before the command starts, so the tracing command finds it in
        ' the resources folder when EseguiComando runs. The selection is not cleared here.
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\risorse\tracciamento.txt", stringa, False, System.Text.Encoding.ASCII)
        Comando_Disegno = Disegno_Tracciamento
        EseguiComando()
    End Sub

    Private Sub GuidaToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Numerico8SpostaSuToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripMenuItem18_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub LibrettoDaDisegnoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LibrettoDaDisegnoToolStripMenuItem.Click
        ' Show is not modal, so the form stays usable while the booklet window is open.
        LibrettoDaDisegno.Show()
    End Sub

    Private Sub ToolStripMenuItem11_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem11.Click
        ' The booklet text is written to provviso.txt and the external program is started.
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\provviso.txt", LibrettoSplit.Libretto, False, System.Text.Encoding.ASCII)
        Dim myProcess As System.Diagnostics.Process = System.Diagnostics.Process.Start(Application.StartupPath & "\JalraTroLibretti.EXE")
        ' The handler waits for the program to exit before reading the file back. Libretto is then
        ' replaced with whatever the program left in provviso.txt, and reading any earlier would
        ' return the old text.
        myProcess.WaitForExit()
        LibrettoSplit.Libretto = My.Computer.FileSystem.ReadAllText(CartellaJalraTro & "\provviso.txt")
    End Sub

End Class
