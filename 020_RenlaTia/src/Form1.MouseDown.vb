' Turns each mouse press on the drawing surface into one step of the active drawing, editing or
' query command. Comando_Disegno selects the command and PrimoPunto counts the clicks already
' taken within it. Each pick runs a snapping routine and then copies the PuntoMouse fields into
' the Primo, Secondo, Terzo or Quarto point fields. The routine that finishes the command reads
' those shared fields, and the counter is then reset or kept for chaining. Every path that does
' not leave early ends with a full regeneration and an undo save, so one click can change the
' drawing and record an undo step in a single call.
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.reflection
Imports Microsoft.VisualBasic.FileIO.FileSystem
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once for each mouse press on PictureBox1, and the button pressed picks the branch. The
    ''' middle button records an offset, the right button repeats or cancels a command, and the left
    ''' button advances the active command. Progress inside a multi-click command is kept in
    ''' PrimoPunto and the point fields, not in local variables, so separate calls of this handler
    ''' continue where the last one stopped.
    ''' </summary>
    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        ' Converts the pixel position into world coordinates, with pixel (0,0) at (CentroX,
        ' CentroY) and Scala pixels per world unit. For example, CentroX = 1000, Scala = 2 and e.X
        ' = 300 give 1000 + 150 = 1150.
        IncrocioXX = CentroX + e.X / Scala
        ' Y is negated because screen rows grow downward while world Y grows upward. CentroY =
        ' 500, Scala = 2 and e.Y = 100 give 500 - 50 = 450.
        IncrocioYY = CentroY + e.Y / Scala * -1
        ' Members written with a leading dot inside this block belong to Configura, including the
        ' snapped indices IndicePunto, IndiceEntita and Entita and the drawing defaults.
        With Configura
            Select Case e.Button
                Case Windows.Forms.MouseButtons.Middle
                    ' Only the cursor offset from the picture's top-left corner, in world units,
                    ' is stored; no command state changes here. Execution then falls through to
                    ' the regeneration and undo save at the end of the handler.
                    MouseDiffX = e.X / Scala
                    MouseDiffY = e.Y / Scala
                Case Windows.Forms.MouseButtons.Right
                    ' With no command running and a remembered last command, a right click runs
                    ' that command again through EseguiComando. In every other case the current
                    ' command is cancelled. Both comparisons are joined with And, so both are
                    ' evaluated.
                    If Comando_Disegno = 0 And Ultimo_Comando <> 0 Then
                        Comando_Disegno = Ultimo_Comando
                        EseguiComando()
                    Else
                        interrompiComando()
                    End If

                    ' Leaving here skips the regeneration and undo save at the bottom, so the
                    ' right-click path never reaches DP_SALVAUNDO.
                    Exit Sub
                Case Windows.Forms.MouseButtons.Left
                    ' A left click with no active command starts a window selection from scratch.
                    ' Ortho mode is switched off, the rubber-band flag FinestraSiNo is cleared and
                    ' the step counter is set back to the first corner.
                    If Comando_Disegno = 0 Then
                        Comando_Disegno = Seleziona_Finestra
                        .OrtoSiNo = 0
                        FinestraSiNo = 0
                        PrimoPunto = 0
                    End If
                    ' Dispatches on the active command. In most branches PrimoPunto is the index
                    ' of the click expected next. Each click stores its point and advances the
                    ' counter, and the final click runs the command's routine and usually sets the
                    ' counter back to 0. Some commands keep it at 1 so further clicks chain on.
                    Select Case Comando_Disegno
                        Case Disegno_Zoom_Finestra
                            ' Two clicks give opposite corners of the zoom window. The first click
                            ' raises FinestraSiNo, and the second passes both stored corners to
                            ' CalcolaZoomScala through the point fields.
                            Select Case PrimoPunto
                                Case 0
                                    ' Each pick calls a snapping routine before reading
                                    ' PuntoMouseX, PuntoMouseY and the related fields. Keep that
                                    ' order when adding a step, otherwise the pick stores the
                                    ' values left over from before the snap.
                                    OsnapPunto()
                                    PrimoPuntoX = PuntoMouseX
                                    PrimoPuntoY = PuntoMouseY
                                    Label1.Text = "Zoom Finestra" & vbCrLf & vbCrLf & "al Punto"
                                    FinestraSiNo = 1
                                    PrimoPunto = 1
                                Case 1
                                    OsnapPunto()
                                    SecondoPuntoX = PuntoMouseX
                                    SecondoPuntoY = PuntoMouseY
                                    PrimoPunto = 0
                                    Label1.Text = "Zoom Finestra" & vbCrLf & "dal Punto "
                                    CalcolaZoomScala()
                            End Select
                        Case Seleziona_Finestra
                            ' Follows the same two-corner flow as the zoom window. Here the second
                            ' corner runs SelezionaFinestra and then clears FinestraSiNo, which
                            ' ends the window.
                            Select Case PrimoPunto
                                Case 0
                                    OsnapPunto()
                                    PrimoPuntoX = PuntoMouseX
                                    PrimoPuntoY = PuntoMouseY
                                    Label1.Text = "Finestra" & vbCrLf & vbCrLf & "al Punto"
                                    FinestraSiNo = 1
                                    PrimoPunto = 1
                                Case 1
                                    OsnapPunto()
                                    SecondoPuntoX = PuntoMouseX
                                    SecondoPuntoY = PuntoMouseY
                                    PrimoPunto = 0
                                    Label1.Text = "Finestra" & vbCrLf & "dal Punto "
                                    SelezionaFinestra()
                                    FinestraSiNo = 0
                            End Select
                        ' Works on pixels rather than points. OsnapPixel chooses the target and
                        ' EliminaPixel acts on it in the same click. The counter is never
                        ' advanced, so every click is a fresh pick.
                        Case Elimina_Pixel
                            Select Case PrimoPunto
                                Case 0
                                    OsnapPixel()
                                    EliminaPixel()
                            End Select
                        Case Elimina_Punto
                            Select Case PrimoPunto
                                Case 0
                                    OsnapSoloPunto()
                                    ' A negative IndicePunto means the snap found no point, and
                                    ' nothing is changed in that case.
                                    If .IndicePunto >= 0 Then
                                        ' The point is flagged with Eliminato = -1 and stays in
                                        ' the Punto array. The indices of all other points
                                        ' therefore stay the same, so any stored index such as
                                        ' IndiceSelezionato1 remains valid.
                                        Punto(.IndicePunto).Eliminato = -1
                                        Rigenerazione.RigeneraTutto()
                                    End If
                            End Select
                        Case Info_Monografia
                            Select Case PrimoPunto
                                Case 0
                                    OsnapSoloPunto()
                                    ' AndAlso keeps Punto from being indexed unless ContinuaSiNo
                                    ' is 1. The prefix test is case-sensitive on the first two
                                    ' characters. A name such as PF0123 opens the record, while
                                    ' pf0123 or a click on no point shows the message.
                                    If ContinuaSiNo = 1 AndAlso Mid(Punto(.IndicePunto).Nome, 1, 2) = "PF" Then
                                        CaricaMonografia()
                                    Else
                                        MsgBox("Seleziona un Punto Fiduciale!")
                                    End If
                            End Select
                        Case Colora_Punto
                            Select Case PrimoPunto
                                Case 0
                                    OsnapSoloPunto()
                                    ' Gives the picked point the current default colour name. The
                                    ' regeneration follows right away, then the end-of-handler
                                    ' regeneration runs once more.
                                    If .IndicePunto >= 0 Then
                                        Punto(.IndicePunto).ColoreNome = .ColoreDefault
                                        Rigenerazione.RigeneraTutto()
                                    End If
                            End Select
                        Case Altezza_Nomi_Punto
                            Select Case PrimoPunto
                                Case 0
                                    OsnapSoloPunto()
                                    ' The picked point is flagged as selected and then
                                    ' AssegnaAltezzaNomiPunto runs. This handler never clears the
                                    ' flag afterwards. The six cases that follow repeat this
                                    ' single-click pattern and differ only in the routine they
                                    ' call.
                                    If .IndicePunto >= 0 Then
                                        Punto(.IndicePunto).selezionato = 1
                                        AssegnaAltezzaNomiPunto()
                                    End If
                            End Select
                        Case Altezza_Descrizioni_Punto
                            Select Case PrimoPunto
                                Case 0
                                    OsnapSoloPunto()
                                    ' Uses the same flag-then-assign step as the name heights.
                                    ' Here AssegnaAltezzaDescrizioniPunto is the routine that
                                    ' runs.
                                    If .IndicePunto >= 0 Then
                                        Punto(.IndicePunto).selezionato = 1
                                        AssegnaAltezzaDescrizioniPunto()
                                    End If
                            End Select
                        Case Altezza_Quote_Punto
                            Select Case PrimoPunto
                                Case 0
                                    OsnapSoloPunto()
                                    If .IndicePunto >= 0 Then
                                        Punto(.IndicePunto).selezionato = 1
                                        AssegnaAltezzaQuotePunto()
                                    End If
                            End Select
                        Case Colore_Simboli_Punto
                            Select Case PrimoPunto
                                Case 0
                                    OsnapSoloPunto()
                                    ' The colour cases work like the height cases. A click on no
                                    ' point, where IndicePunto is negative, calls nothing.
                                    If .IndicePunto >= 0 Then
                                        Punto(.IndicePunto).selezionato = 1
                                        AssegnaColoreSimboliPunto()
                                    End If
                            End Select
                        Case Colore_Nomi_Punto
                            Select Case PrimoPunto
                                Case 0
                                    OsnapSoloPunto()
                                    If .IndicePunto >= 0 Then
                                        Punto(.IndicePunto).selezionato = 1
                                        AssegnaColoreNomiPunto()
                                    End If
                            End Select
                        Case Colore_Descrizioni_Punto
                            Select Case PrimoPunto
                                Case 0
                                    OsnapSoloPunto()
                                    If .IndicePunto >= 0 Then
                                        Punto(.IndicePunto).selezionato = 1
                                        AssegnaColoreDescrizionePunto()
                                    End If
                            End Select
                        Case Colore_Quote_Punto
                            Select Case PrimoPunto
                                Case 0
                                    OsnapSoloPunto()
                                    If .IndicePunto >= 0 Then
                                        Punto(.IndicePunto).selezionato = 1
                                        AssegnaColoreQuotePunto()
                                    End If
                            End Select
                        ' This case has no step check, so it acts on every click while the command
                        ' is active. The default description is written into the point and then
                        ' passed by point name to CambiaDescrizioneALibretto. PDescrizioneSiNo is
                        ' cleared whether or not a point was found.
                        Case Editor_Cambia_Descrizione
                            OsnapSoloPunto()
                            If ContinuaSiNo = 1 Then
                                Punto(.IndicePunto).descrizione = .DescrizioneDefault
                                CambiaDescrizioneALibretto(Punto(.IndicePunto).nome)
                            End If
                            .PDescrizioneSiNo = 0
                        Case Disegna_Linea_Lunghezza
                            Select Case PrimoPunto
                                Case 0
                                    ' No snapping routine runs before these reads. TerzoPunto
                                    ' therefore takes whatever PuntoMouseX and PuntoMouseY hold
                                    ' when the click arrives.
                                    TerzoPuntoX = PuntoMouseX
                                    TerzoPuntoY = PuntoMouseY
                                    LapiuVicinaLinea()
                                    ' Only an entity of kind 2 qualifies. A negative IndiceEntita
                                    ' or any other kind leaves the drawing unchanged.
                                    If .IndiceEntita >= 0 And .Entita = 2 Then
                                        DisegnaLineaLunghezza()
                                    End If
                            End Select
                        Case Info_Linea
                            Select Case PrimoPunto
                                Case 0
                                    LapiuVicinaLinea()
                                    ' Uses the same entity test as the line-length command.
                                    ' InfoLinea runs only when the nearest entity is of kind 2.
                                    If .IndiceEntita >= 0 And .Entita = 2 Then
                                        InfoLinea()
                                    End If
                            End Select
                        ' Places points one after another. The first click adds a point. Every
                        ' later click adds a point as well, and when UnisciConPuntoPrecedente is 1
                        ' it also adds a segment from the previous point, styled with the current
                        ' default colour, hatch and thickness.
                        Case Disegno_Punto_Top
                            Select Case PrimoPunto
                                Case 0
                                    OsnapPunto()
                                    PrimoPuntoNome = PuntoMouseNome
                                    PrimopuntoD = PuntoMouseD
                                    PrimoPuntoX = PuntoMouseX
                                    PrimoPuntoY = PuntoMouseY
                                    PrimoPuntoZ = PuntoMouseZ
                                    AggiungiEstremoLinea(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ)
                                    PrimoPunto = 1
                                Case 1
                                    OsnapPunto()
                                    SecondoPuntoNome = PuntoMouseNome
                                    SecondoPuntoD = PuntoMouseD
                                    SecondoPuntoX = PuntoMouseX
                                    SecondoPuntoY = PuntoMouseY
                                    SecondoPuntoZ = PuntoMouseZ
                                    AggiungiEstremoLinea(SecondoPuntoX, SecondoPuntoY, SecondoPuntoZ)
                                    ' The counter stays at 1 and the second point is copied into
                                    ' the first just below, so the next click chains on from this
                                    ' one.
                                    PrimoPunto = 1
                                    If .UnisciConPuntoPrecedente = 1 Then
                                        AggiungiLinea(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ, SecondoPuntoX, SecondoPuntoY, SecondoPuntoZ, "", .ColoreDefault, .TratteggioDefault, .SpessoreDefault)
                                    End If
                                    PrimoPuntoNome = SecondoPuntoNome
                                    PrimopuntoD = SecondoPuntoD
                                    PrimoPuntoX = SecondoPuntoX
                                    PrimoPuntoY = SecondoPuntoY
                                    PrimoPuntoZ = SecondoPuntoZ
                            End Select
                            ' If NuovoNomePunto holds a number, Str puts a leading space before a
                            ' non-negative value, so 12 is shown as " 12". This prompt is
                            ' rewritten on every click, whatever the step.
                            Label1.Text = "Disegna Punto" + vbCrLf + "Indica il Punto " + Str(.NuovoNomePunto) & vbCrLf & .DescrizioneDefault
                            Label1.Visible = True
                        Case Disegno_Linea_Proietta
                            Select Case PrimoPunto
                                Case 0
                                    LapiuVicinaLineaTutto()
                                    ' Both endpoints of the nearest entity are copied from
                                    ' Rigenera on the first click. Every later click leaves them
                                    ' in PrimoPunto and SecondoPunto and puts the clicked point in
                                    ' TerzoPunto before PuntoPiede runs.
                                    PrimoPuntoX = Rigenera(.IndiceEntita).X1
                                    PrimoPuntoY = Rigenera(.IndiceEntita).Y1
                                    PrimoPuntoZ = Rigenera(.IndiceEntita).Z1
                                    SecondoPuntoX = Rigenera(.IndiceEntita).X2
                                    SecondoPuntoY = Rigenera(.IndiceEntita).Y2
                                    SecondoPuntoZ = Rigenera(.IndiceEntita).Z2
                                    Label1.Text = "Linea Proietta" + vbCrLf + "Indica un Punto"
                                    PrimoPunto = 1
                                Case 1
                                    OsnapPunto()
                                    ' Only X and Y of the clicked point are stored here, so
                                    ' TerzoPuntoZ keeps the value set by an earlier command.
                                    TerzoPuntoX = PuntoMouseX
                                    TerzoPuntoY = PuntoMouseY
                                    PuntoPiede()
                                    ' The entity is picked once; staying at step 1 means each
                                    ' further click projects a new point.
                                    PrimoPunto = 1
                                    Label1.Text = "Linea Proietta" + vbCrLf + "Indica un Punto"
                            End Select

                        Case Offset
                            Select Case PrimoPunto
                                Case 0
                                    LapiuVicinaLineaTutto()
                                    ' The entity to offset is captured from Rigenera on the first
                                    ' click. The second click gives the side. OffsetEntita then
                                    ' runs with the endpoints in PrimoPunto and SecondoPunto and
                                    ' the side in TerzoPunto.
                                    PrimoPuntoX = Rigenera(.IndiceEntita).X1
                                    PrimoPuntoY = Rigenera(.IndiceEntita).Y1
                                    PrimoPuntoZ = Rigenera(.IndiceEntita).Z1
                                    SecondoPuntoX = Rigenera(.IndiceEntita).X2
                                    SecondoPuntoY = Rigenera(.IndiceEntita).Y2
                                    SecondoPuntoZ = Rigenera(.IndiceEntita).Z2
                                    Label1.Text = "Linea Parallela Dalla Parte"
                                    PrimoPunto = 1
                                Case 1
                                    OsnapPunto()
                                    TerzoPuntoX = PuntoMouseX
                                    TerzoPuntoY = PuntoMouseY
                                    OffsetEntita()
                                    ' Returning to step 0 means every offset needs a fresh entity
                                    ' pick.
                                    PrimoPunto = 0
                                    Label1.Text = "Linea Parallela" + vbCrLf + "Prima Linea"
                            End Select
                        Case Disegno_Linea_Incrocio
                            Select Case PrimoPunto
                                Case 0
                                    LapiuVicinaLineaTutto()
                                    ' The first entity's index is kept here because the second
                                    ' LapiuVicinaLineaTutto call overwrites IndiceEntita.
                                    IndiceSelezionato1 = .IndiceEntita
                                    Label1.Text = "Linea Incrocio" + vbCrLf + "Seconda Linea"
                                    PrimoPunto = 1
                                Case 1
                                    LapiuVicinaLineaTutto()
                                    IndiceSelezionato2 = .IndiceEntita
                                    ' Endpoints of both entities are read only after the second
                                    ' pick. Entity one goes into PrimoPunto and SecondoPunto, and
                                    ' entity two into TerzoPunto and QuartoPunto, which are the
                                    ' fields PuntoIncrocio then finds filled.
                                    PrimoPuntoX = Rigenera(IndiceSelezionato1).X1
                                    PrimoPuntoY = Rigenera(IndiceSelezionato1).Y1
                                    PrimoPuntoZ = Rigenera(IndiceSelezionato1).Z1
                                    SecondoPuntoX = Rigenera(IndiceSelezionato1).X2
                                    SecondoPuntoY = Rigenera(IndiceSelezionato1).Y2
                                    SecondoPuntoZ = Rigenera(IndiceSelezionato1).Z2
                                    TerzoPuntoX = Rigenera(IndiceSelezionato2).X1
                                    TerzoPuntoY = Rigenera(IndiceSelezionato2).Y1
                                    TerzoPuntoZ = Rigenera(IndiceSelezionato2).Z1
                                    QuartoPuntoX = Rigenera(IndiceSelezionato2).X2
                                    QuartoPuntoY = Rigenera(IndiceSelezionato2).Y2
                                    QuartoPuntoZ = Rigenera(IndiceSelezionato2).Z2
                                    ' EvidenziaSiNo is cleared just before the intersection is
                                    ' computed, so this entity-based path runs PuntoIncrocio with
                                    ' that flag at 0.
                                    EvidenziaSiNo = 0
                                    PuntoIncrocio()
                                    PrimoPunto = 0
                                    Label1.Text = "Linea Incrocio" + vbCrLf + "Prima Linea"
                            End Select
                        ' Nine construction commands share one two-click flow. The picked names
                        ' are written into TextBox3 and TextBox4 of PuntoSquadro1 as they arrive.
                        ' After the second click the preview is drawn, the form is shown and the
                        ' counter returns to 0 for a new pair.
                        Case Punto_Parallela, Punto_Squadro, Punto_Parallela_Sghemba, Punto_Apertura, Punto_Distanza_Seleziona, Punto_Bilatera, Serie_Circolare, Serie_Allineata, Serie_Lineare
                            Select Case PrimoPunto
                                Case 0
                                    OsnapPunto()
                                    PrimoPuntoX = PuntoMouseX
                                    PrimoPuntoY = PuntoMouseY
                                    PrimoPuntoNome = PuntoMouseNome
                                    ' Etichetta_Comando serves as the title line, so one prompt
                                    ' text covers all nine commands.
                                    Label1.Text = Etichetta_Comando + vbCrLf + "Primo Punto=" + PrimoPuntoNome + vbCrLf + "Secondo Punto"
                                    PrimoPunto = 1
                                    PuntoSquadro1.TextBox3.Text = PrimoPuntoNome
                                Case 1
                                    OsnapPunto()
                                    ' The point that Punto_Distanza_Seleziona moves.
                                    IndiceSelezionato2 = IndiceSelezionato
                                    SecondoPuntoX = PuntoMouseX
                                    SecondoPuntoY = PuntoMouseY
                                    SecondoPuntoNome = PuntoMouseNome
                                    Label1.Text = Etichetta_Comando + vbCrLf + "Primo Punto=" + PrimoPuntoNome + vbCrLf + "Secondo Punto=" + SecondoPuntoNome
                                    ' The preview is drawn from the two stored points before the
                                    ' form opens.
                                    Anteprima2Punti()
                                    PuntoSquadro1.TextBox4.Text = SecondoPuntoNome
                                    PuntoSquadro1.Show()
                                    PrimoPunto = 0
                                    Label1.Text = Etichetta_Comando + vbCrLf + "Primo Punto"
                            End Select
                        ' Three clicks build this command. The names go to TextBox3, TextBox4 and
                        ' TextBox2 in that order, and PuntoPiede runs after the third.
                        Case Punto_Piede
                            Select Case PrimoPunto
                                Case 0
                                    OsnapPunto()
                                    PrimoPuntoX = PuntoMouseX
                                    PrimoPuntoY = PuntoMouseY
                                    PrimoPuntoZ = PuntoMouseZ
                                    PrimoPuntoNome = PuntoMouseNome
                                    Label1.Text = Etichetta_Comando + vbCrLf + "Primo Punto=" + PrimoPuntoNome + vbCrLf + "Secondo Punto"
                                    PrimoPunto = 1
                                    PuntoSquadro1.TextBox3.Text = PrimoPuntoNome
                                Case 1
                                    OsnapPunto()
                                    SecondoPuntoX = PuntoMouseX
                                    SecondoPuntoY = PuntoMouseY
                                    SecondoPuntoZ = PuntoMouseZ
                                    SecondoPuntoNome = PuntoMouseNome
                                    Label1.Text = Etichetta_Comando + vbCrLf + "Primo Punto=" + PrimoPuntoNome + vbCrLf + "Secondo Punto=" + SecondoPuntoNome + vbCrLf + "Terzo Punto"
                                    PuntoSquadro1.TextBox4.Text = SecondoPuntoNome
                                    ' The preview of the first two points appears before the third
                                    ' click is requested.
                                    Anteprima2Punti()
                                    PrimoPunto = 2
                                Case 2
                                    OsnapPunto()
                                    TerzoPuntoX = PuntoMouseX
                                    TerzoPuntoY = PuntoMouseY
                                    TerzoPuntoZ = PuntoMouseZ
                                    TerzoPuntoNome = PuntoMouseNome
                                    PuntoSquadro1.TextBox2.Text = TerzoPuntoNome
                                    Label1.Text = Etichetta_Comando + vbCrLf + "Primo Punto=" + PrimoPuntoNome + vbCrLf + "Secondo Punto=" + SecondoPuntoNome + vbCrLf + "Terzo Punto=" + TerzoPuntoNome
                                    ' PrimoPunto is left at 2. Every further click therefore
                                    ' replaces only the third point and runs PuntoPiede again
                                    ' against the same first two.
                                    PuntoPiede()
                                    Label1.Text = Etichetta_Comando + vbCrLf + "Primo Punto"
                            End Select
                        ' Two clicks, then CalcolaAsse2P runs on the stored pair. Unlike the
                        ' shared two-click group, this branch shows no form.
                        Case Asse_2Punti
                            Select Case PrimoPunto
                                Case 0
                                    OsnapPunto()
                                    PrimoPuntoX = PuntoMouseX
                                    PrimoPuntoY = PuntoMouseY
                                    PrimoPuntoZ = PuntoMouseZ
                                    PrimoPuntoNome = PuntoMouseNome
                                    Label1.Text = Etichetta_Comando + vbCrLf + "Primo Punto " + PrimoPuntoNome + vbCrLf + "Secondo Punto"
                                    PrimoPunto = 1
                                    PuntoSquadro1.TextBox3.Text = PrimoPuntoNome
                                Case 1
                                    OsnapPunto()
                                    SecondoPuntoX = PuntoMouseX
                                    SecondoPuntoY = PuntoMouseY
                                    SecondoPuntoZ = PuntoMouseZ
                                    SecondoPuntoNome = PuntoMouseNome
                                    PuntoSquadro1.TextBox4.Text = SecondoPuntoNome
                                    CalcolaAsse2P()
                                    PrimoPunto = 0
                                    Label1.Text = Etichetta_Comando + vbCrLf + "Primo Punto"
                            End Select
                        ' Three clicks give the start, the end and a third point of the arc. The
                        ' third name goes to TextBox1 and the form is shown, with no computation
                        ' run in this handler.
                        Case Punti_In_Arco
                            Select Case PrimoPunto
                                Case 0
                                    OsnapPunto()
                                    PrimoPuntoX = PuntoMouseX
                                    PrimoPuntoY = PuntoMouseY
                                    PrimoPuntoNome = PuntoMouseNome
                                    Label1.Text = Etichetta_Comando + vbCrLf + "Inizio Arco"
                                    PrimoPunto = 1
                                    PuntoSquadro1.TextBox3.Text = PrimoPuntoNome
                                Case 1
                                    OsnapPunto()
                                    SecondoPuntoX = PuntoMouseX
                                    SecondoPuntoY = PuntoMouseY
                                    SecondoPuntoNome = PuntoMouseNome
                                    Label1.Text = Etichetta_Comando + vbCrLf + "Fine Arco"
                                    PuntoSquadro1.TextBox4.Text = SecondoPuntoNome
                                    Anteprima2Punti()
                                    PrimoPunto = 2
                                Case 2
                                    OsnapPunto()
                                    TerzoPuntoX = PuntoMouseX
                                    TerzoPuntoY = PuntoMouseY
                                    TerzoPuntoNome = PuntoMouseNome
                                    PuntoSquadro1.TextBox1.Text = TerzoPuntoNome
                                    PuntoSquadro1.Show()
                                    PrimoPunto = 0
                                    Label1.Text = Etichetta_Comando + vbCrLf + "Centro di Curvatura"
                            End Select
                        ' Four clicks fill the Primo through Quarto fields. The names land in
                        ' TextBox3, TextBox4, TextBox1 and TextBox2 in that order, and
                        ' PuntoIncrocio runs after the fourth.
                        Case Punto_Incrocio
                            Select Case PrimoPunto
                                Case 0
                                    OsnapPunto()
                                    PrimoPuntoX = PuntoMouseX
                                    PrimoPuntoY = PuntoMouseY
                                    PrimoPuntoZ = PuntoMouseZ
                                    PrimoPuntoNome = PuntoMouseNome
                                    Label1.Text = Etichetta_Comando + vbCrLf + "Primo Punto=" + PrimoPuntoNome + vbCrLf + "Secondo Punto"
                                    PrimoPunto = 1
                                    PuntoSquadro1.TextBox3.Text = PrimoPuntoNome
                                Case 1
                                    OsnapPunto()
                                    SecondoPuntoX = PuntoMouseX
                                    SecondoPuntoY = PuntoMouseY
                                    SecondoPuntoZ = PuntoMouseZ
                                    SecondoPuntoNome = PuntoMouseNome
                                    Label1.Text = Etichetta_Comando + vbCrLf + "Primo Punto=" + PrimoPuntoNome + vbCrLf + "Secondo Punto=" + SecondoPuntoNome + vbCrLf + "Terzo Punto"
                                    PrimoPunto = 2
                                    PuntoSquadro1.TextBox4.Text = SecondoPuntoNome
                                Case 2
                                    OsnapPunto()
                                    TerzoPuntoX = PuntoMouseX
                                    TerzoPuntoY = PuntoMouseY
                                    TerzoPuntoZ = PuntoMouseZ
                                    TerzoPuntoNome = PuntoMouseNome
                                    Label1.Text = Etichetta_Comando + vbCrLf + "Primo Punto=" + PrimoPuntoNome + vbCrLf + "Secondo Punto=" + SecondoPuntoNome + vbCrLf + "Terzo Punto=" + TerzoPuntoNome
                                    PrimoPunto = 3
                                    PuntoSquadro1.TextBox1.Text = TerzoPuntoNome
                                Case 3
                                    OsnapPunto()
                                    QuartoPuntoX = PuntoMouseX
                                    QuartoPuntoY = PuntoMouseY
                                    QuartoPuntoZ = PuntoMouseZ
                                    QuartoPuntoNome = PuntoMouseNome
                                    PuntoSquadro1.TextBox2.Text = QuartoPuntoNome
                                    Label1.Text = Etichetta_Comando + vbCrLf + "Primo Punto=" + PrimoPuntoNome + vbCrLf + "Secondo Punto=" + SecondoPuntoNome + vbCrLf + "Terzo Punto=" + TerzoPuntoNome
                                    PuntoIncrocio()
                                    PrimoPunto = 0
                                    Label1.Text = Etichetta_Comando + vbCrLf + "Primo Punto"
                            End Select
                        ' Uses the two-click flow of the shared group, but PuntoSquadro1 is
                        ' disposed before the preview and the form PuntoSquadro is shown instead.
                        Case Serie_Rettangolare
                            Select Case PrimoPunto
                                Case 0
                                    OsnapPunto()
                                    PrimoPuntoX = PuntoMouseX
                                    PrimoPuntoY = PuntoMouseY
                                    PrimoPuntoNome = PuntoMouseNome
                                    Label1.Text = Etichetta_Comando + vbCrLf + "Primo Punto=" + PrimoPuntoNome + vbCrLf + "Secondo Punto"
                                    PrimoPunto = 1
                                Case 1
                                    OsnapPunto()
                                    SecondoPuntoX = PuntoMouseX
                                    SecondoPuntoY = PuntoMouseY
                                    SecondoPuntoNome = PuntoMouseNome
                                    Label1.Text = Etichetta_Comando + vbCrLf + "Primo Punto=" + PrimoPuntoNome + vbCrLf + "Secondo Punto=" + SecondoPuntoNome
                                    PuntoSquadro1.Dispose()
                                    Anteprima2Punti()
                                    PuntoSquadro.Show()
                                    PrimoPunto = 0
                                    Label1.Text = Etichetta_Comando + vbCrLf + "Primo Punto"
                            End Select

                        Case Serie_Griglia
                            Select Case PrimoPunto
                                Case 0
                                    OsnapPunto()
                                    PrimoPuntoX = PuntoMouseX
                                    PrimoPuntoY = PuntoMouseY
                                    PrimoPuntoZ = PuntoMouseZ
                                    PrimoPuntoNome = PuntoMouseNome
                                    ' A single click is enough here. The second point is made up
                                    ' 10 units along +X from the first, at Z 0 and named "*",
                                    ' which gives a fixed direction. A click at (100, 200) yields
                                    ' (110, 200). The counter stays at 0.
                                    SecondoPuntoX = PrimoPuntoX + 10
                                    SecondoPuntoY = PrimoPuntoY
                                    SecondoPuntoZ = 0
                                    SecondoPuntoNome = "*"
                                    PuntoSquadro.Show()
                            End Select

                        ' Four clicks give the origin, the orientation point, the new origin and
                        ' the new orientation. The names go to TextBox3, TextBox4, TextBox1 and
                        ' TextBox2, and PuntoRototraslazione runs on the fourth.
                        Case Punto_Rototraslazione
                            Select Case PrimoPunto
                                Case 0
                                    OsnapPunto()
                                    PrimoPuntoX = PuntoMouseX
                                    PrimoPuntoY = PuntoMouseY
                                    PrimoPuntoZ = PuntoMouseZ
                                    PrimoPuntoNome = PuntoMouseNome
                                    Label1.Text = Etichetta_Comando + vbCrLf + "Origine=" + PrimoPuntoNome + vbCrLf + "Orientamento"
                                    PrimoPunto = 1
                                    PuntoSquadro1.TextBox3.Text = PrimoPuntoNome
                                Case 1
                                    OsnapPunto()
                                    SecondoPuntoX = PuntoMouseX
                                    SecondoPuntoY = PuntoMouseY
                                    SecondoPuntoZ = PuntoMouseZ
                                    SecondoPuntoNome = PuntoMouseNome
                                    Label1.Text = Etichetta_Comando + vbCrLf + "Origine=" + PrimoPuntoNome + vbCrLf + "Orientamento=" + SecondoPuntoNome + vbCrLf + "Nuova Origine"
                                    PrimoPunto = 2
                                    PuntoSquadro1.TextBox4.Text = SecondoPuntoNome
                                Case 2
                                    OsnapPunto()
                                    TerzoPuntoX = PuntoMouseX
                                    TerzoPuntoY = PuntoMouseY
                                    TerzoPuntoZ = PuntoMouseZ
                                    TerzoPuntoNome = PuntoMouseNome
                                    Label1.Text = Etichetta_Comando + vbCrLf + "Origine=" + PrimoPuntoNome + vbCrLf + "Orientamento=" + SecondoPuntoNome + vbCrLf + _
                                        "Nuova Origine=" + TerzoPuntoNome + vbCrLf + "Nuovo Orientamento"
                                    PrimoPunto = 3
                                    PuntoSquadro1.TextBox1.Text = TerzoPuntoNome
                                Case 3
                                    OsnapPunto()
                                    QuartoPuntoX = PuntoMouseX
                                    QuartoPuntoY = PuntoMouseY
                                    QuartoPuntoZ = PuntoMouseZ
                                    QuartoPuntoNome = PuntoMouseNome
                                    PuntoSquadro1.TextBox2.Text = QuartoPuntoNome
                                    Label1.Text = Etichetta_Comando + vbCrLf + "Origine=" + PrimoPuntoNome + vbCrLf + "Orientamento=" + SecondoPuntoNome + vbCrLf + _
                                      "Nuova Origine=" + TerzoPuntoNome + vbCrLf + "Nuovo Orientamento=" + QuartoPuntoNome
                                    PuntoRototraslazione()
                                    PrimoPunto = 0
                                    Label1.Text = Etichetta_Comando + vbCrLf + "Primo Punto"
                            End Select
                        ' Two clicks, then PuntoMedio runs on the stored pair and the counter
                        ' returns to 0.
                        Case Punto_Medio
                            Select Case PrimoPunto
                                Case 0
                                    OsnapPunto()
                                    PrimoPuntoX = PuntoMouseX
                                    PrimoPuntoY = PuntoMouseY
                                    PrimoPuntoNome = PuntoMouseNome
                                    Label1.Text = Etichetta_Comando + vbCrLf + "Primo Punto=" + PrimoPuntoNome + vbCrLf + "Secondo Punto"
                                    PrimoPunto = 1
                                    PuntoSquadro1.TextBox3.Text = PrimoPuntoNome
                                Case 1
                                    OsnapPunto()
                                    SecondoPuntoX = PuntoMouseX
                                    SecondoPuntoY = PuntoMouseY
                                    SecondoPuntoNome = PuntoMouseNome
                                    Label1.Text = Etichetta_Comando + vbCrLf + "Primo Punto=" + PrimoPuntoNome + vbCrLf + "Secondo Punto=" + SecondoPuntoNome
                                    PuntoSquadro1.TextBox4.Text = SecondoPuntoNome
                                    PuntoMedio()
                                    PrimoPunto = 0
                                    Label1.Text = Etichetta_Comando + vbCrLf + "Primo Punto"
                            End Select
                        ' One click stores the snapped point, with name and Z, and
                        ' SalvaPuntoMemoPunto runs on it at once.
                        Case Memo_Punto
                            Select Case PrimoPunto
                                Case 0
                                    OsnapPunto()
                                    PrimoPuntoX = PuntoMouseX
                                    PrimoPuntoY = PuntoMouseY
                                    PrimoPuntoZ = PuntoMouseZ
                                    PrimoPuntoNome = PuntoMouseNome
                                    SalvaPuntoMemoPunto()
                            End Select
                        Case Disegno_Zoom_Punto
                            Select Case PrimoPunto
                                Case 0
                                    OsnapPunto()
                                    PrimoPuntoX = PuntoMouseX
                                    PrimoPuntoY = PuntoMouseY
                                    PrimoPuntoZ = PuntoMouseZ
                                    PrimoPuntoNome = PuntoMouseNome
                                    Dim ScalaX As Double
                                    Dim ScalaY As Double
                                    ' ScalaX and ScalaY are half the visible width and height in
                                    ' world units, with ScalaY negative because world Y runs
                                    ' opposite to pixel rows.
                                    ScalaX = PictureBox1.Width / Scala / 2
                                    ScalaY = PictureBox1.Height / Scala / 2 * -1
                                    ' Simplified, these two lines set CentroX = PrimoPuntoX -
                                    ' ScalaX and CentroY = PrimoPuntoY - ScalaY, which puts the
                                    ' picked point in the middle of the picture box. Take width
                                    ' 800, Scala 2 and a pick at X 5000: ScalaX is 200 and CentroX
                                    ' becomes 4800. With height 600 and a pick at Y 3000, ScalaY
                                    ' is -150 and CentroY becomes 3150. The middle row, 300, then
                                    ' maps back to 3150 - 300/2 = 3000.
                                    CentroX = CentroX - ((CentroX + ScalaX) - PrimoPuntoX)
                                    CentroY = CentroY - ((CentroY + ScalaY) - PrimoPuntoY)
                                    Ridisegna2()
                                    Label1.Text = "Zoom Punto" + vbCrLf + "Indica un Punto"
                            End Select
                        ' Linea_Seleziona and Linea_Elimina run the same steps in this handler.
                        ' Both take one click and then run CalcolaDisDaRetta on it.
                        Case Linea_Seleziona
                            Select Case PrimoPunto
                                Case 0
                                    OsnapPunto()
                                    PrimoPuntoX = PuntoMouseX
                                    PrimoPuntoY = PuntoMouseY
                                    PrimoPuntoNome = PuntoMouseNome
                                    CalcolaDisDaRetta()
                            End Select
                        Case Linea_Elimina
                            Select Case PrimoPunto
                                Case 0
                                    OsnapPunto()
                                    PrimoPuntoX = PuntoMouseX
                                    PrimoPuntoY = PuntoMouseY
                                    PrimoPuntoNome = PuntoMouseNome
                                    CalcolaDisDaRetta()
                            End Select
                        Case Editor_QuotaIncolla
                            Select Case PrimoPunto
                                Case 0
                                    OsnapPunto()
                                    ' A negative IndiceSelezionato after the snap means no
                                    ' existing point was hit, and then no form opens.
                                    If IndiceSelezionato >= 0 Then
                                        EditorCambiaNome.Show()
                                    End If
                            End Select
                        Case edit_Modifica
                            Select Case PrimoPunto
                                Case 0
                                    OsnapPunto()
                                    ' An IndiceSelezionato of -1 means an empty spot was clicked.
                                    ' The form is then filled for a new point named "*", with the
                                    ' default description, height and colour and the snapped
                                    ' coordinates. TextBox7 carries the index, -1 here.
                                    If IndiceSelezionato = -1 Then
                                        EditModificaPunto.TextBox1.Text = "*"
                                        EditModificaPunto.TextBox2.Text = .DescrizioneDefault
                                        ' Format uses the current culture's decimal separator, and
                                        ' the Replace turns it into a dot. Under a comma culture,
                                        ' 1234.5 becomes "1234,500" and then "1234.500".
                                        EditModificaPunto.TextBox3.Text = Replace(Format(PuntoMouseX, "##########0.000"), ",", ".")
                                        EditModificaPunto.TextBox4.Text = Replace(Format(PuntoMouseY, "##########0.000"), ",", ".")
                                        EditModificaPunto.TextBox5.Text = Replace(Format(PuntoMouseZ, "##########0.000"), ",", ".")
                                        EditModificaPunto.TextBox6.Text = Replace(Format(Configura.HPDefault, "##########0.00"), ",", ".")
                                        EditModificaPunto.TextBox7.Text = IndiceSelezionato.ToString
                                        EditModificaPunto.TextBox8.Text = Configura.ColoreDefault
                                        EditModificaPunto.TextBox8.BackColor = Color.FromName(.ColoreDefault)
                                    Else
                                        ' An existing point fills the form from its stored record.
                                        ' The one-character-shorter patterns below give the same
                                        ' text, because extra integer digits are never cut off by
                                        ' the # placeholders.
                                        EditModificaPunto.TextBox1.Text = Punto(IndiceSelezionato).Nome
                                        EditModificaPunto.TextBox2.Text = Punto(IndiceSelezionato).Descrizione
                                        EditModificaPunto.TextBox3.Text = Replace(Format(Punto(IndiceSelezionato).X1, "#########0.000"), ",", ".")
                                        EditModificaPunto.TextBox4.Text = Replace(Format(Punto(IndiceSelezionato).Y1, "#########0.000"), ",", ".")
                                        EditModificaPunto.TextBox5.Text = Replace(Format(Punto(IndiceSelezionato).Z1, "#########0.000"), ",", ".")
                                        EditModificaPunto.TextBox6.Text = Replace(Format(Punto(IndiceSelezionato).HP, "#########0.00"), ",", ".")
                                        EditModificaPunto.TextBox7.Text = IndiceSelezionato.ToString
                                        EditModificaPunto.TextBox8.Text = Punto(IndiceSelezionato).ColoreNome
                                        EditModificaPunto.TextBox8.BackColor = Color.FromName(Punto(IndiceSelezionato).ColoreNome)
                                    End If
                            End Select
                        Case Punto_Seleziona
                            Select Case PrimoPunto
                                Case 0
                                    OsnapPunto()
                                    PrimoPuntoX = PuntoMouseX
                                    PrimoPuntoY = PuntoMouseY
                                    PrimoPuntoNome = PuntoMouseNome
                                    ' The empty name and the "*" name are both skipped, so only a
                                    ' named point fills Input_Punto.
                                    If PrimoPuntoNome <> "" And PrimoPuntoNome <> "*" Then
                                        Input_Punto.TextBox1.Text = PrimoPuntoNome
                                        ' The selection flag is set only when the snapped object
                                        ' is of kind 1. It uses the IndiceSelezionato left by the
                                        ' same snap.
                                        If .Entita = 1 Then Punto(IndiceSelezionato).selezionato = 1
                                    End If
                            End Select
                        Case Seleziona_Libero
                            Select Case PrimoPunto
                                Case 0
                                    OsnapPunto()
                                    PrimoPuntoX = PuntoMouseX
                                    PrimoPuntoY = PuntoMouseY
                                    ' After PrimoPunto holds the click, CalcolaDisDaTutto runs on
                                    ' IlPiuvicinoTutto. The four cases that follow repeat this
                                    ' search and then assign colour, hatch, thickness or font.
                                    IlPiuvicinoTutto.CalcolaDisDaTutto()
                            End Select
                        Case Disegna_Colore_Singolo
                            Select Case PrimoPunto
                                Case 0
                                    OsnapPunto()
                                    PrimoPuntoX = PuntoMouseX
                                    PrimoPuntoY = PuntoMouseY
                                    IlPiuvicinoTutto.CalcolaDisDaTutto()
                                    AssegnaColori()
                            End Select
                        Case Disegna_Tratteggio_Singolo
                            Select Case PrimoPunto
                                Case 0
                                    OsnapPunto()
                                    PrimoPuntoX = PuntoMouseX
                                    PrimoPuntoY = PuntoMouseY
                                    IlPiuvicinoTutto.CalcolaDisDaTutto()
                                    AssegnaTratteggi()
                            End Select
                        Case Disegna_Spessore_Singolo
                            Select Case PrimoPunto
                                Case 0
                                    OsnapPunto()
                                    PrimoPuntoX = PuntoMouseX
                                    PrimoPuntoY = PuntoMouseY
                                    IlPiuvicinoTutto.CalcolaDisDaTutto()
                                    AssegnaSpessori()
                            End Select

                        Case Assegna_Font_Singolo
                            Select Case PrimoPunto
                                Case 0
                                    OsnapPunto()
                                    PrimoPuntoX = PuntoMouseX
                                    PrimoPuntoY = PuntoMouseY
                                    IlPiuvicinoTutto.CalcolaDisDaTutto()
                                    AssegnaFont()
                            End Select
                        ' Two clicks, then InquadraGrip runs. The counter stays at 1, so every
                        ' later click replaces only the second point and runs InquadraGrip again.
                        Case Inquadra_Grip
                            Select Case PrimoPunto
                                Case 0
                                    OsnapPunto()
                                    PrimoPuntoZ = PuntoMouseZ
                                    PrimoPuntoX = PuntoMouseX
                                    PrimoPuntoY = PuntoMouseY
                                    PrimoPuntoNome = PuntoMouseNome
                                    Label1.Text = "Inquadra GRIP" + vbCrLf + "Primo Punto=" + PrimoPuntoNome + vbCrLf + "Secondo Punto"
                                    PrimoPunto = 1
                                Case 1
                                    OsnapPunto()
                                    SecondoPuntoZ = PuntoMouseZ
                                    SecondoPuntoX = PuntoMouseX
                                    SecondoPuntoY = PuntoMouseY
                                    SecondoPuntoNome = PuntoMouseNome
                                    Label1.Text = "Inquadra GRIP" + vbCrLf + "Primo Punto=" + PrimoPuntoNome + vbCrLf + "Secondo Punto=" + SecondoPuntoNome
                                    InquadraGrip()
                            End Select
                        Case InquadraSu2PF
                            Select Case PrimoPunto
                                Case 0
                                    OsnapPunto()
                                    PrimoPuntoZ = PuntoMouseZ
                                    PrimoPuntoX = PuntoMouseX
                                    PrimoPuntoY = PuntoMouseY
                                    PrimoPuntoNome = PuntoMouseNome
                                    ' The prefix test is case-sensitive. Leaving here skips the
                                    ' regeneration and undo save, and since the counter was not
                                    ' advanced, the next click retries this same pick.
                                    If Mid(PuntoMouseNome, 1, 2) <> "PF" Then
                                        MsgBox("Selezionare un Punto Fiduciale!")
                                        Exit Sub
                                    End If
                                    Label1.Text = "Inquadra su 2 PF" + vbCrLf + "Primo PF=" + PrimoPuntoNome + vbCrLf + "Secondo PF"
                                    PrimoPunto = 1
                                Case 1
                                    OsnapPunto()
                                    SecondoPuntoZ = PuntoMouseZ
                                    SecondoPuntoX = PuntoMouseX
                                    SecondoPuntoY = PuntoMouseY
                                    SecondoPuntoNome = PuntoMouseNome
                                    If Mid(PuntoMouseNome, 1, 2) <> "PF" Then
                                        MsgBox("Selezionare un Punto Fiduciale!")
                                        Exit Sub
                                    End If
                                    Label1.Text = "Inquadra su 2 PF" + vbCrLf + "Primo PF=" + PrimoPuntoNome + vbCrLf + "Secondo PF=" + SecondoPuntoNome
                                    ' Like the GRIP framing, the counter stays at 1 after
                                    ' Inquadra2PF runs, so a later click retries with a new second
                                    ' point.
                                    Inquadra2PF()
                            End Select
                        Case Disegno_Tracciamento
                            Dim CdsIniziale As String
                            Dim CdsFinale As String
                            Select Case PrimoPunto
                                Case 0
                                    OsnapPunto()
                                    PrimoPuntoX = PuntoMouseX
                                    PrimoPuntoY = PuntoMouseY
                                    PrimoPuntoZ = PuntoMouseZ
                                    PrimoPuntoNome = PuntoMouseNome
                                    ' The first click stores the station point. The second click
                                    ' builds the export and ends the command.
                                    Label1.Text = "Tracciamento" + vbCrLf + "Punto Stazione =" + PrimoPuntoNome + vbCrLf + "Punto Orientamento"
                                    PrimoPunto = 1
                                Case 1
                                    OsnapPunto()

                                    SecondoPuntoNome = PuntoMouseNome
                                    SecondoPuntoZ = PuntoMouseZ
                                    SecondoPuntoX = PuntoMouseX
                                    SecondoPuntoY = PuntoMouseY
                                    ' Both lookups take no arguments. PrimoPunto is 0 before the
                                    ' first and 1 before the second, and PrimoPuntoNome is
                                    ' overwritten with the second name before the second. Moving
                                    ' these assignments changes the state each lookup sees.
                                    PrimoPunto = 0
                                    CercaPrimoPunto()
                                    ' Each record is name|X|Y|Z|D|height|, followed by a line
                                    ' break. The first record takes HS from Punto(.IndicePunto)
                                    ' and the second takes HP from Punto(.IndicePunto1).
                                    CdsIniziale = PrimoPuntoNome & "|" & PrimoPuntoX.ToString & "|" & PrimoPuntoY.ToString & _
                                    "|" & PrimoPuntoZ.ToString & "|" & PrimopuntoD & "|" & Punto(.IndicePunto).HS.ToString & "|" & vbCrLf
                                    PrimoPunto = 1
                                    PrimoPuntoNome = SecondoPuntoNome
                                    CercaSecondoPunto()
                                    CdsFinale = SecondoPuntoNome & "|" & SecondoPuntoX.ToString & "|" & SecondoPuntoY.ToString & _
                                    "|" & SecondoPuntoZ.ToString & "|" & SecondoPuntoD & "|" & Punto(.IndicePunto1).HP.ToString & "|" & vbCrLf
                                    CdsIniziale = CdsIniziale & CdsFinale
                                    ' The order of these two replacements matters. Decimal commas
                                    ' from ToString become dots first, and only then do the pipes
                                    ' become field commas. For example, "PF1|1234,56|" becomes
                                    ' "PF1|1234.56|" and then "PF1,1234.56,". Swapping them would
                                    ' mix the two kinds of comma.
                                    CdsIniziale = Replace(CdsIniziale, ",", ".")
                                    CdsIniziale = Replace(CdsIniziale, "|", ",")
                                    ContinuaSiNo = 1
                                    ' The file is overwritten, not appended to, and written as
                                    ' ASCII, so any non-ASCII character in a point name is stored
                                    ' as "?".
                                    My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\risorse\Origine_tracciamento.txt", CdsIniziale, False, System.Text.Encoding.Ascii)
                                    If ContinuaSiNo = -1 Then
                                        interrompiComando()
                                    Else
                                        Dim Lancia As Process
                                        ' The external program gets the argument TRACCIAMENTO, and
                                        ' WaitForExit blocks this UI thread until it ends. The
                                        ' command is then cancelled, so a new station needs a new
                                        ' start.
                                        Lancia = Process.Start(Application.StartupPath & "\OK_CALCOLI.exe", "TRACCIAMENTO")
                                        Lancia.WaitForExit()
                                        Lancia.Dispose()
                                        interrompiComando()
                                    End If
                            End Select
                        ' Two clicks, then PuntiGrip runs. The counter stays at 1, so each further
                        ' click supplies a new second point.
                        Case Punti_Grip
                            Select Case PrimoPunto
                                Case 0
                                    OsnapPunto()
                                    PrimoPuntoZ = PuntoMouseZ
                                    PrimoPuntoX = PuntoMouseX
                                    PrimoPuntoY = PuntoMouseY
                                    PrimoPuntoNome = PuntoMouseNome
                                    Label1.Text = "Punti GRIP" + vbCrLf + "Primo Punto=" + PrimoPuntoNome + vbCrLf + "Secondo Punto"
                                    PrimoPunto = 1
                                Case 1
                                    OsnapPunto()
                                    SecondoPuntoZ = PuntoMouseZ
                                    SecondoPuntoX = PuntoMouseX
                                    SecondoPuntoY = PuntoMouseY
                                    SecondoPuntoNome = PuntoMouseNome
                                    Label1.Text = "Punti GRIP" + vbCrLf + "Primo Punto=" + PrimoPuntoNome + vbCrLf + "Secondo Punto=" + SecondoPuntoNome
                                    PuntiGrip()
                            End Select
                        Case Editor_SpostaPunto
                            Select Case PrimoPunto
                                Case 0
                                    ' The start must be a point, so OsnapSoloPunto is used. The
                                    ' destination uses OsnapPunto and may be any snapped position.
                                    ' EditorSpostaPunto then moves the point using the two stored
                                    ' positions.
                                    OsnapSoloPunto()
                                    PrimoPuntoX = PuntoMouseX
                                    PrimoPuntoY = PuntoMouseY
                                    PrimoPuntoNome = PuntoMouseNome
                                    Label1.Text = "dal Punto" + vbCrLf + vbCrLf + "al Punto"
                                    PrimoPunto = 1
                                Case 1
                                    OsnapPunto()
                                    SecondoPuntoX = PuntoMouseX
                                    SecondoPuntoY = PuntoMouseY
                                    SecondoPuntoNome = PuntoMouseNome
                                    EditorSpostaPunto()
                                    PrimoPunto = 0
                            End Select
                        Case EditorNomeCambia
                            Select Case PrimoPunto
                                Case 0
                                    OsnapPunto()
                                    ' Without an existing point under the cursor the handler
                                    ' leaves early and skips the regeneration and undo save.
                                    ' Otherwise the rename form opens and the counter stays at 0.
                                    If IndiceSelezionato < 0 Then
                                        MsgBox("Selezionare un Punto esistente!")
                                        Exit Sub
                                    End If
                                    PrimoPuntoX = PuntoMouseX
                                    PrimoPuntoY = PuntoMouseY
                                    PrimoPuntoNome = PuntoMouseNome
                                    Label1.Text = "Indica un Punto"
                                    PrimoPunto = 0
                                    EditorCambiaNome.Show()
                            End Select

                        Case Disegna_Sposta
                            Select Case PrimoPunto
                                Case 0
                                    OsnapPunto()
                                    PrimoPuntoX = PuntoMouseX
                                    PrimoPuntoY = PuntoMouseY
                                    PrimoPuntoNome = PuntoMouseNome
                                    Label1.Text = "dal Punto" + vbCrLf + vbCrLf + "al Punto"
                                    PrimoPunto = 1
                                Case 1
                                    OsnapPunto()
                                    SecondoPuntoX = PuntoMouseX
                                    SecondoPuntoY = PuntoMouseY
                                    SecondoPuntoNome = PuntoMouseNome
                                    ' After a single move the command ends. InterrompiComando
                                    ' names the same routine as interrompiComando, because Visual
                                    ' Basic ignores case.
                                    DisegnaSposta()
                                    InterrompiComando()
                            End Select
                        ' Three clicks give the start of the angle, its end and a third point.
                        ' Infoangolo then runs and the counter returns to 0.
                        Case Info_Angolo
                            Select Case PrimoPunto
                                Case 0
                                    OsnapPunto()
                                    PrimoPuntoX = PuntoMouseX
                                    PrimoPuntoY = PuntoMouseY
                                    PrimoPuntoNome = PuntoMouseNome
                                    Label1.Text = "Info Angolo" + vbCrLf + "Inizio Angolo"
                                    PrimoPunto = 1
                                Case 1
                                    OsnapPunto()
                                    SecondoPuntoX = PuntoMouseX
                                    SecondoPuntoY = PuntoMouseY
                                    SecondoPuntoNome = PuntoMouseNome
                                    Label1.Text = "Info Angolo" + vbCrLf + "Fine Angolo"
                                    PrimoPunto = 2
                                Case 2
                                    OsnapPunto()
                                    TerzoPuntoX = PuntoMouseX
                                    TerzoPuntoY = PuntoMouseY
                                    TerzoPuntoNome = PuntoMouseNome
                                    Infoangolo()
                                    PrimoPunto = 0
                                    Label1.Text = "Info Angolo" + vbCrLf + "Centro di Curvatura"
                            End Select
                        ' Two clicks, with Z stored for both, then InfoDistanza runs and the
                        ' counter returns to 0 for a new pair.
                        Case Info_Distanza2P
                            Select Case PrimoPunto
                                Case 0
                                    OsnapPunto()
                                    PrimoPuntoX = PuntoMouseX
                                    PrimoPuntoY = PuntoMouseY
                                    PrimoPuntoZ = PuntoMouseZ
                                    PrimoPuntoNome = PuntoMouseNome
                                    Label1.Text = "Info Distanza 2P" + vbCrLf + "dal Punto " + PrimoPuntoNome + vbCrLf + "al Punto"
                                    PrimoPunto = 1

                                Case 1
                                    OsnapPunto()
                                    SecondoPuntoX = PuntoMouseX
                                    SecondoPuntoY = PuntoMouseY
                                    SecondoPuntoZ = PuntoMouseZ
                                    SecondoPuntoNome = PuntoMouseNome
                                    InfoDistanza()
                                    PrimoPunto = 0
                                    Label1.Text = "Info Distanza 2P" + vbCrLf + "dal Punto"
                            End Select
                        ' Two clicks give the from and to points for SpostamentoEstratto. The
                        ' counter returns to 0, so every move needs two fresh picks.
                        Case EstrattoSposta2P
                            Select Case PrimoPunto
                                Case 0
                                    OsnapPunto()
                                    PrimoPuntoX = PuntoMouseX
                                    PrimoPuntoY = PuntoMouseY
                                    PrimoPuntoZ = PuntoMouseZ
                                    PrimoPuntoNome = PuntoMouseNome
                                    Label1.Text = "Sposta Estratto 2P" + vbCrLf + "dal Punto " + PrimoPuntoNome + vbCrLf + "al Punto"
                                    PrimoPunto = 1

                                Case 1
                                    OsnapPunto()
                                    SecondoPuntoX = PuntoMouseX
                                    SecondoPuntoY = PuntoMouseY
                                    SecondoPuntoZ = PuntoMouseZ
                                    SecondoPuntoNome = PuntoMouseNome
                                    SpostamentoEstratto()
                                    PrimoPunto = 0
                                    Label1.Text = "Estratto Sposta 2P" + vbCrLf + "dal Punto"
                            End Select
                        Case Punto_Angolo
                            Select Case PrimoPunto
                                Case 0
                                    OsnapPunto()
                                    PrimoPuntoX = PuntoMouseX
                                    PrimoPuntoY = PuntoMouseY
                                    PrimoPuntoZ = PuntoMouseZ
                                    PrimoPuntoNome = PuntoMouseNome
                                    Label1.Text = Etichetta_Comando + vbCrLf + "Primo Punto " + PrimoPuntoNome + vbCrLf + "Secondo Punto"
                                    PrimoPunto = 1
                                    PuntoSquadro1.TextBox3.Text = PrimoPuntoNome
                                Case 1
                                    OsnapPunto()
                                    SecondoPuntoX = PuntoMouseX
                                    SecondoPuntoY = PuntoMouseY
                                    SecondoPuntoZ = PuntoMouseZ
                                    SecondoPuntoNome = PuntoMouseNome
                                    PrimoPunto = 2
                                    PuntoSquadro1.TextBox4.Text = SecondoPuntoNome
                                    Label1.Text = Etichetta_Comando + vbCrLf + "Primo Punto " + PrimoPuntoNome + vbCrLf + "Secondo Punto " + SecondoPuntoNome + vbCrLf + "Terzo Punto "
                                Case 2
                                    OsnapPunto()
                                    TerzoPuntoX = PuntoMouseX
                                    TerzoPuntoY = PuntoMouseY
                                    TerzoPuntoZ = PuntoMouseZ
                                    TerzoPuntoNome = PuntoMouseNome
                                    ' CARPO is called twice from the first point, and AZCent is
                                    ' read right after each call. The first call measures toward
                                    ' the second point and the second toward the third.
                                    CARPO(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ, SecondoPuntoX, SecondoPuntoY, SecondoPuntoZ)
                                    .AngoloInizio = .AZCent
                                    CARPO(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ, TerzoPuntoX, TerzoPuntoY, TerzoPuntoZ)
                                    .AngoloFine = .AZCent
                                    ' The difference is not wrapped into a range. With 350 at the
                                    ' start and 10 at the end, the box shows -340. Commas are
                                    ' turned into dots as in the other fields.
                                    PuntoSquadro1.TextBox2.Text = Replace((.AngoloFine - .AngoloInizio).ToString, ",", ".")
                                    PuntoSquadro1.TextBox1.Text = TerzoPuntoNome
                                    PuntoSquadro1.Show()
                                    PrimoPunto = 0
                                    Label1.Text = Etichetta_Comando + vbCrLf + "Primo Punto"
                            End Select
                        Case Edit_Sposta_Nome
                            Select Case PrimoPunto
                                Case 0
                                    OsnapPunto()
                                    PrimoPuntoX = PuntoMouseX
                                    PrimoPuntoY = PuntoMouseY
                                    PrimoPuntoZ = PuntoMouseZ
                                    PrimoPuntoNome = PuntoMouseNome
                                    ' The index is copied before the guard, and the guard leaves
                                    ' early without advancing the counter when no point was hit.
                                    IndiceSelezionato1 = IndiceSelezionato
                                    If IndiceSelezionato < 0 Then MsgBox("Selezionare un Punto esistente!") : Exit Sub
                                    Label1.Text = "Sposta Nome" & vbCrLf & "del Punto" & PrimoPuntoNome & vbCrLf & "al Punto"
                                    PrimoPunto = 1
                                Case 1
                                    OsnapPunto()
                                    SecondoPuntoX = PuntoMouseX
                                    SecondoPuntoY = PuntoMouseY
                                    SecondoPuntoZ = PuntoMouseZ
                                    SecondoPuntoNome = PuntoMouseNome
                                    If IndiceSelezionato1 >= 0 Then
                                        ' The label offset is the vector from the first click to
                                        ' the second. First (100, 50) and second (103, 48) give
                                        ' SpoX = 3 and SpoY = -2. The move is skipped if the
                                        ' stored index is negative.
                                        Punto(IndiceSelezionato1).SpoX = SecondoPuntoX - PrimoPuntoX
                                        Punto(IndiceSelezionato1).SpoY = SecondoPuntoY - PrimoPuntoY
                                    End If
                                    PrimoPunto = 0
                                    Label1.Text = "Sposta Nome" & vbCrLf & "del Punto"
                            End Select
                        Case Editor_Nome_Scambio
                            Select Case PrimoPunto
                                Case 0
                                    OsnapPunto()
                                    ' Both clicks must hit existing points. A miss leaves early at
                                    ' the same step, so the user can simply click again.
                                    If IndiceSelezionato < 0 Then
                                        MsgBox("Selezionare un Punto esistente!")
                                        Exit Sub
                                    End If
                                    PrimoPuntoX = PuntoMouseX
                                    PrimoPuntoY = PuntoMouseY
                                    PrimoPuntoZ = PuntoMouseZ
                                    IndiceSelezionato1 = IndiceSelezionato
                                    PrimoPuntoNome = PuntoMouseNome
                                    Label1.Text = "Nome Scambio" & vbCrLf & "Primo Punto " & PrimoPuntoNome & vbCrLf & "Secondo Punto"
                                    PrimoPunto = 1
                                Case 1
                                    OsnapPunto()
                                    If IndiceSelezionato < 0 Then
                                        MsgBox("Selezionare un Punto esistente!")
                                        Exit Sub
                                    End If
                                    IndiceSelezionato2 = IndiceSelezionato
                                    SecondoPuntoX = PuntoMouseX
                                    SecondoPuntoY = PuntoMouseY
                                    SecondoPuntoZ = PuntoMouseZ
                                    SecondoPuntoNome = PuntoMouseNome
                                    Dim NomePrimo As String
                                    Dim NomeSecondo As String
                                    ' The swap goes through two temporaries. With "A" on the first
                                    ' point and "B" on the second, the first becomes "B" and the
                                    ' second "A". The original pair is then passed to
                                    ' Scambio2NomiLibretto. Picking the same point twice leaves
                                    ' its name unchanged.
                                    NomePrimo = Punto(IndiceSelezionato1).Nome
                                    NomeSecondo = Punto(IndiceSelezionato2).Nome
                                    Punto(IndiceSelezionato1).Nome = NomeSecondo
                                    Punto(IndiceSelezionato2).Nome = NomePrimo
                                    Scambio2NomiLibretto(NomePrimo, NomeSecondo)
                                    PrimoPunto = 0
                                    Label1.Text = "Nome Scambio" & vbCrLf & "Primo Punto"
                            End Select
                        Case Info_Punto
                            ' These two cases have no step check, so every click runs them
                            ' directly.
                            InfoPunto()
                        Case Rinomina_Veloce
                            RinominaVeloce()
                            ' The prompt is rewritten after each rename so that it shows the next
                            ' name to be assigned.
                            Label1.Text = "Rinomina Veloce" & vbCrLf & "Assegna " + .NuovoNomePunto
                            Label1.Visible = True
                        Case Info_Area
                            Select Case PrimoPunto
                                Case 0
                                    OsnapPunto()
                                    PrimoPuntoX = PuntoMouseX
                                    PrimoPuntoY = PuntoMouseY
                                    PrimoPuntoNome = PuntoMouseNome
                                    Label1.Text = "Info Area" & vbCrLf & vbCrLf & "al Punto"
                                    PrimoPunto = 1
                                    ' InfoArea already runs on the first vertex. From then on each
                                    ' click runs it again, redraws, and makes the clicked vertex
                                    ' the start of the next edge while the counter stays at 1.
                                    InfoArea()
                                Case 1
                                    OsnapPunto()
                                    SecondoPuntoX = PuntoMouseX
                                    SecondoPuntoY = PuntoMouseY
                                    SecondoPuntoNome = PuntoMouseNome 'prendo solo da mouse perchè se indico un punto devo averne anche uno da mouse vecchio senò istruzioni. insiemi in loop
                                    InfoArea()
                                    Ridisegna2()
                                    PrimoPuntoX = SecondoPuntoX
                                    PrimoPuntoY = SecondoPuntoY
                                    PrimoPunto = 1
                                    Label1.Text = "Info Area" & vbCrLf & "al Punto"
                            End Select
                        Case Contorno7
                            Select Case PrimoPunto
                                Case 0
                                    OsnapSoloPunto()
                                    ' An empty PuntoMouseNome means OsnapSoloPunto found no point.
                                    ' The message is shown and the step is left unchanged.
                                    If PuntoMouseNome <> "" Then
                                        PrimoPuntoX = PuntoMouseX
                                        PrimoPuntoY = PuntoMouseY
                                        PrimoPuntoNome = PuntoMouseNome
                                        PrimoPuntoZ = PuntoMouseZ
                                        PrimopuntoD = PuntoMouseD
                                        Label1.Text = "Contorno7" & vbCrLf & vbCrLf & "al Punto"
                                        PrimoPunto = 1
                                        ' Z and D are taken from the picked point as well.
                                        AggiungiContorno(PrimoPuntoNome, PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ, PrimopuntoD)
                                        MostraContorno.Show()
                                    Else
                                        MsgBox("Selezionare un PUNTO!")
                                    End If

                                Case 1
                                    OsnapSoloPunto()
                                    If PuntoMouseNome <> "" Then
                                        SecondoPuntoX = PuntoMouseX
                                        SecondoPuntoY = PuntoMouseY
                                        SecondoPuntoNome = PuntoMouseNome
                                        SecondoPuntoZ = PuntoMouseZ
                                        SecondoPuntoD = PuntoMouseD
                                        ' Each new vertex is added to the contour and the list
                                        ' form is shown again. Its TextBox1 text is fully
                                        ' selected, then the drawing is refreshed and the vertex
                                        ' becomes the start of the next edge.
                                        AggiungiContorno(SecondoPuntoNome, SecondoPuntoX, SecondoPuntoY, SecondoPuntoZ, SecondoPuntoD)
                                        MostraContorno.Show()
                                        MostraContorno.TextBox1.SelectAll()
                                        Ridisegna2()
                                        PrimoPuntoX = SecondoPuntoX
                                        PrimoPuntoY = SecondoPuntoY
                                        PrimoPunto = 1
                                        Label1.Text = "Contorno7" & vbCrLf & "al Punto"
                                    Else
                                        MsgBox("Selezionare un PUNTO!")
                                    End If
                            End Select
                        Case Disegna_Polilinea
                            Select Case PrimoPunto
                                Case 0
                                    ' Works like Contorno7, but it uses OsnapPunto and has no name
                                    ' check, so unnamed snapped positions are added to the contour
                                    ' as well. The prompt text is shared with Contorno7.
                                    OsnapPunto()
                                    PrimoPuntoX = PuntoMouseX
                                    PrimoPuntoY = PuntoMouseY
                                    PrimoPuntoNome = PuntoMouseNome
                                    PrimoPuntoZ = PuntoMouseZ
                                    PrimopuntoD = PuntoMouseD
                                    Label1.Text = "Contorno7" & vbCrLf & vbCrLf & "al Punto"
                                    PrimoPunto = 1
                                    AggiungiContorno(PrimoPuntoNome, PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ, PrimopuntoD)
                                    MostraContorno.Show()
                                Case 1
                                    OsnapPunto()
                                    SecondoPuntoX = PuntoMouseX
                                    SecondoPuntoY = PuntoMouseY
                                    SecondoPuntoNome = PuntoMouseNome
                                    SecondoPuntoZ = PuntoMouseZ
                                    SecondoPuntoD = PuntoMouseD
                                    AggiungiContorno(SecondoPuntoNome, SecondoPuntoX, SecondoPuntoY, SecondoPuntoZ, SecondoPuntoD)
                                    MostraContorno.Show()
                                    MostraContorno.TextBox1.SelectAll()
                                    Ridisegna2()
                                    PrimoPuntoX = SecondoPuntoX
                                    PrimoPuntoY = SecondoPuntoY
                                    PrimoPunto = 1
                                    Label1.Text = "Contorno7" & vbCrLf & "al Punto"
                            End Select

                        Case Info_MisurateDa1PF
                            OsnapSoloPunto()
                            ' A ContinuaSiNo of -1 after the snap means no point was found, and
                            ' the handler leaves early.
                            If ContinuaSiNo = -1 Then
                                MsgBox("Selezionare un PF!")
                                Exit Sub
                            End If
                            PrimoPuntoX = PuntoMouseX
                            PrimoPuntoY = PuntoMouseY
                            PrimoPuntoNome = PuntoMouseNome
                            ' UCase makes this prefix test case-insensitive, unlike the other PF
                            ' checks in this handler.
                            If Mid(UCase(PuntoMouseNome), 1, 2) <> "PF" Then
                                MsgBox("Selezionare un Punto Fiduciale!")
                                Exit Sub
                            End If
                            ' The asterisk is removed only after the PF test passes, and only from
                            ' PuntoMouseNome. "PF12*" becomes "PF12", while PrimoPuntoNome keeps
                            ' the asterisk.
                            PuntoMouseNome = Replace(PuntoMouseNome, "*", "")
                            MisurateDa1PF()
                        Case Scala_Grafica
                            Select Case PrimoPunto
                                Case 0
                                    OsnapPunto()
                                    PrimoPuntoX = PuntoMouseX
                                    PrimoPuntoY = PuntoMouseY
                                    PrimoPunto = 1
                                    Label1.Text = "Scala Grafica" + vbCrLf + "Secondo Punto"
                                Case 1
                                    OsnapPunto()
                                    SecondoPuntoX = PuntoMouseX
                                    SecondoPuntoY = PuntoMouseY
                                    ' This is the plane distance between the two picks. (0, 0) and
                                    ' (3, 4) give 5.
                                    DistanzaMisurata = Sqrt((SecondoPuntoX - PrimoPuntoX) ^ 2 + (SecondoPuntoY - PrimoPuntoY) ^ 2)
                                    ' The dialog is modal, so the lines below run only after Form2
                                    ' closes.
                                    Form2.ShowDialog()
                                    PrimoPunto = 0
                                    Label1.Visible = False
                                    ' The command ends here. If the dialog set ContinuaSiNo below
                                    ' zero, the early exit skips the regeneration and undo save.
                                    Comando_Disegno = 0
                                    If ContinuaSiNo < 0 Then Exit Sub
                            End Select

                        Case Disegno_Linea
                            Dim XXXX1 As Double
                            Dim YYYY1 As Double
                            Select Case PrimoPunto
                                Case 0
                                    OsnapPunto()
                                    PrimoPuntoX = PuntoMouseX
                                    PrimoPuntoY = PuntoMouseY
                                    PrimoPuntoZ = PuntoMouseZ
                                    PrimoPuntoNome = PuntoMouseNome
                                    Label1.Text = "Disegno Linea" + vbCrLf + "dal Punto " + PrimoPuntoNome + vbCrLf + "al Punto"
                                    PrimoPunto = 1
                                    PuntoSquadro1.TextBox3.Text = PrimoPuntoNome
                                Case 1
                                    OsnapPunto()
                                    ' In ortho mode the segment follows whichever axis has the
                                    ' larger change. From (10, 10) to a cursor at (50, 15), dx 40
                                    ' beats dy 5, so the end becomes (50, 10). A tie, such as dx =
                                    ' dy, goes to the vertical branch.
                                    If Configura.OrtoSiNo = 1 Then
                                        XXXX1 = Abs(PuntoMouseX - PrimoPuntoX)
                                        YYYY1 = Abs(PuntoMouseY - PrimoPuntoY)
                                        If XXXX1 > YYYY1 Then
                                            SecondoPuntoX = PuntoMouseX
                                            SecondoPuntoY = PrimoPuntoY
                                        Else
                                            SecondoPuntoX = PrimoPuntoX
                                            SecondoPuntoY = PuntoMouseY
                                        End If
                                    Else
                                        SecondoPuntoX = PuntoMouseX
                                        SecondoPuntoY = PuntoMouseY
                                    End If
                                    ' Z and the name always come from the snapped cursor, even
                                    ' when ortho has moved X or Y.
                                    SecondoPuntoZ = PuntoMouseZ
                                    SecondoPuntoNome = PuntoMouseNome
                                    PuntoSquadro1.TextBox4.Text = SecondoPuntoNome
                                    DisegnoLinea()
                                    ' TextBox3 is filled twice in this step. The last assignment,
                                    ' the second point's name, is the one that remains. TextBox4
                                    ' is cleared for the next end.
                                    PuntoSquadro1.TextBox3.Text = PrimoPuntoNome
                                    PuntoSquadro1.TextBox4.Text = ""
                                    PuntoSquadro1.TextBox3.Focus()
                                    PrimoPunto = 1
                                    Label1.Text = "Disegno Linea" + vbCrLf + "dal Punto " + PrimoPuntoNome + vbCrLf + "al Punto"
                                    PuntoSquadro1.TextBox3.Text = SecondoPuntoNome
                            End Select
                        Case Disegno_Linea_Schema
                            Select Case PrimoPunto
                                Case 0
                                    OsnapPunto()
                                    ' Both ends of a survey-schema segment must be existing
                                    ' points. A miss leaves early without advancing the counter.
                                    If IndiceSelezionato < 0 Then
                                        MsgBox("Seleziona un Punto esistente!") : Exit Sub
                                    End If
                                    IndiceSelezionato1 = IndiceSelezionato
                                    PrimoPuntoX = PuntoMouseX
                                    PrimoPuntoY = PuntoMouseY
                                    PrimoPuntoZ = PuntoMouseZ
                                    PrimoPuntoNome = PuntoMouseNome
                                    Label1.Text = "Schema Rilievo" + vbCrLf + "dal Punto " + PrimoPuntoNome + vbCrLf + "al Punto"
                                    PrimoPunto = 1
                                Case 1
                                    OsnapPunto()
                                    If IndiceSelezionato < 0 Then
                                        MsgBox("Seleziona un Punto esistente!") : Exit Sub
                                    End If
                                    IndiceSelezionato2 = IndiceSelezionato
                                    SecondoPuntoX = PuntoMouseX
                                    SecondoPuntoY = PuntoMouseY
                                    SecondoPuntoZ = PuntoMouseZ
                                    SecondoPuntoNome = PuntoMouseNome
                                    ' The segment is tagged "SCHEMA" and uses ColoreSchema with
                                    ' the fixed values 1 and 0 in place of the hatch and thickness
                                    ' defaults. The counter returns to 0, so segments do not
                                    ' chain.
                                    AggiungiLinea(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ, SecondoPuntoX, SecondoPuntoY, SecondoPuntoZ, "SCHEMA", .ColoreSchema, 1, 0)
                                    PrimoPunto = 0
                                    Label1.Text = "Schema Rilievo" + vbCrLf + "dal Punto " + PrimoPuntoNome + vbCrLf + "al Punto"
                            End Select
                        Case Punto_neq_rel
                            Select Case PrimoPunto
                                Case 0
                                    OsnapPunto()
                                    PrimoPuntoX = PuntoMouseX
                                    PrimoPuntoY = PuntoMouseY
                                    PrimoPuntoZ = PuntoMouseZ
                                    PrimoPuntoNome = PuntoMouseNome
                                    ' One click stores the point, then the PuntoNotoRel form opens
                                    ' while the counter stays at 0.
                                    PuntoNotoRel.Show()
                            End Select
                        Case Punti_Inquadramento
                            Select Case PrimoPunto
                                Case 0
                                    OsnapPunto()
                                    PrimoPuntoX = PuntoMouseX
                                    PrimoPuntoY = PuntoMouseY
                                    PrimoPuntoZ = PuntoMouseZ
                                    PrimoPuntoNome = PuntoMouseNome
                                    PrimopuntoD = PuntoMouseD
                                    Label1.Text = "Inquadramento" & PrimoPuntoNome + vbCrLf + "Secondo Punto"
                                    PrimoPunto = 1
                                Case 1
                                    OsnapPunto()
                                    SecondoPuntoX = PuntoMouseX
                                    SecondoPuntoY = PuntoMouseY
                                    SecondoPuntoZ = PuntoMouseZ
                                    SecondoPuntoNome = PuntoMouseNome
                                    SecondoPuntoD = PuntoMouseD
                                    PrimoPunto = 0
                                    Dim RecordInquadramento As String
                                    ' Each record is name|X|Y|Z|0|0|0|D|0|, followed by a line
                                    ' break. Unlike the tracciamento export, no replacements are
                                    ' made, so the numbers keep the current culture's decimal
                                    ' separator and the fields stay separated by pipes.
                                    RecordInquadramento = PrimoPuntoNome & "|" & PrimoPuntoX.ToString & "|" & PrimoPuntoY.ToString & _
                                    "|" & PrimoPuntoZ.ToString & "|0|0|0|" & PrimopuntoD & "|0|" & vbCrLf & _
                                    SecondoPuntoNome & "|" & SecondoPuntoX.ToString & "|" & SecondoPuntoY.ToString & _
                                    "|" & SecondoPuntoZ.ToString & "|0|0|0|" & SecondoPuntoD & "|0|" & vbCrLf
                                    ' The file is overwritten on every completed pair and written
                                    ' as ASCII. The counter was already set back to 0 above.
                                    My.Computer.FileSystem.WriteAllText(CartellaJalraTro + "\TEMP\Inquadramento.TXT", RecordInquadramento, False, System.Text.Encoding.Ascii)
                            End Select
                        Case Vettorizza_Linea
                            Select Case PrimoPunto
                                Case 0
                                    OsnapPixel()
                                    ' The vertex is the result left in Configura.X and Configura.Y
                                    ' by BaricentroPixel, not the cursor position. Z is 0 and the
                                    ' name is empty.
                                    BaricentroPixel()
                                    PrimoPuntoX = .X
                                    PrimoPuntoY = .Y
                                    PrimoPuntoZ = 0
                                    PrimoPuntoNome = ""
                                    Label1.Text = "Vettorizza Linea al Punto"
                                    PrimoPunto = 1
                                Case 1
                                    OsnapPixel()
                                    BaricentroPixel()
                                    SecondoPuntoX = .X
                                    SecondoPuntoY = .Y
                                    SecondoPuntoZ = 0
                                    SecondoPuntoNome = ""
                                    AggiungiLinea(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ, SecondoPuntoX, SecondoPuntoY, SecondoPuntoZ, "", .ColoreDefault, .TratteggioDefault, .SpessoreDefault)
                                    ' When AggiungiPuntoEstremoLinea is 1, both ends are also
                                    ' added as points. The end just drawn becomes the start of the
                                    ' next segment, so clicks chain.
                                    If .AggiungiPuntoEstremoLinea = 1 Then
                                        AggiungiEstremoLinea(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ)
                                        AggiungiEstremoLinea(SecondoPuntoX, SecondoPuntoY, SecondoPuntoZ)
                                    End If
                                    Ridisegna2()
                                    PrimoPuntoNome = SecondoPuntoNome
                                    PrimoPuntoX = SecondoPuntoX
                                    PrimoPuntoY = SecondoPuntoY
                                    PrimoPuntoZ = SecondoPuntoZ
                                    PrimoPunto = 1
                                    Label1.Text = "Vettorizza Linea al Punto"
                            End Select
                        Case Inquadra_Manuale
                            Select Case PrimoPunto
                                Case 0
                                    OsnapPunto()
                                    PrimoPuntoX = PuntoMouseX
                                    PrimoPuntoY = PuntoMouseY
                                    PrimoPuntoZ = PuntoMouseZ
                                    PrimoPuntoNome = PuntoMouseNome
                                    Label1.Text = "Inquadramento Manuale" + vbCrLf + "Indica il Centro di Rotazione"
                                    ' One click stores the centre of rotation, and the
                                    ' Inquadramanuale form opens with the counter still at 0.
                                    Inquadramanuale.Show()
                            End Select
                    End Select
            End Select
        End With
        ' Every path that reaches this point regenerates the whole drawing and saves an undo step.
        ' That includes middle clicks and clicks that changed nothing, while the early exits above
        ' skip both.
        Rigenerazione.RigeneraTutto()
        DP_SALVAUNDO()
    End Sub

End Class
