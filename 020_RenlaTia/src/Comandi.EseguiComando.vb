' Starts whichever drawing or editing command is currently stored in Comando_Disegno. Commands
' that create named points first open the NomePunto dialog modally and give up if the user
' cancels. Interactive commands then write a two-line prompt (command title, then the first thing
' to pick) into Form1.Label1 and may open a modeless helper window, leaving the real work to
' whatever handles the user's picks. Other commands call their routine directly and finish at
' once. PrimoPunto, FinestraSiNo, ContornoTot and IndiceSelezionato are shared state reset here,
' and Ultimo_Comando records the command when the sub reaches its end.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Imports Microsoft.VisualBasic.FileIO
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Math
Imports System.Windows.Forms
Imports System.IO.Compression
Imports System.IO.FileInfo
Partial Module Comandi
    ''' <summary>
    ''' Avvia il comando impostato in Comando_Disegno: chiede i dati mancanti tramite finestre (NomePunto, PuntoSquadro, ecc.) e mostra in Form1 la richiesta successiva
    ''' </summary>
    Public Sub EseguiComando()
        ' ------------------------------------------------------------
        'Comanda l'esecuzione del comando impostato dalla Routine Ricevi_Comando


        PrimoPunto = 0
        ' PrimoPunto has just been cleared and FinestraSiNo is set here for every command, so each
        ' one starts from a clean state. Some cases below set these fields again for their own
        ' needs.
        FinestraSiNo = True
        ' On every call the current layer becomes the default layer, before any case runs.
        Configura.LayerDefault = Configura.LayerCorrente
        ' A command value with no matching case shows no prompt and opens no window, but it is
        ' still copied into Ultimo_Comando at the end.
        Select Case Comando_Disegno

            ' Every command in this group follows the same steps: ask for the point name, prompt
            ' for the first point, then show PuntoSquadro1 with Show rather than ShowDialog, so
            ' Form1 stays usable for picking while it is open.
            Case Serie_Allineata, Serie_Lineare, Serie_Circolare, Punto_Squadro, Punto_Bilatera, Punto_Apertura, Punto_Parallela, Punto_Parallela_Sghemba, Asse_2Punti, Punto_Medio, Punto_Angolo, Punto_Incrocio, Punto_Piede, Punti_In_Arco
                '----------------------
                NomePunto.ShowDialog()
                ' NomePunto is modal, so ContinuaSiNo is read only after the dialog has closed.
                ' When the flag is True, the command is cleared to 0 and the sub returns before
                ' any prompt is shown and before Ultimo_Comando is updated.
                If ContinuaSiNo = True Then
                    Comando_Disegno = 0
                    Return
                End If
                Form1.Label1.Text = Etichetta_Comando & vbCrLf & "Primo Punto"
                Form1.Label1.Visible = True
                PuntoSquadro1.Show()

            ' Same steps as the group above; only the case label differs.
            Case Serie_Rettangolare
                '----------------------
                NomePunto.ShowDialog()
                If ContinuaSiNo = True Then
                    Comando_Disegno = 0
                    Return
                End If
                Form1.Label1.Text = Etichetta_Comando & vbCrLf & "Primo Punto"
                Form1.Label1.Visible = True
                PuntoSquadro1.Show()

            ' The "Primo Punto" prompt is visible while the name dialog is open. It is replaced by
            ' "Indica un Punto" once the dialog is confirmed. Unlike the series commands above, no
            ' PuntoSquadro1 window is opened.
            Case Serie_Griglia
                Form1.Label1.Text = Etichetta_Comando & vbCrLf & "Primo Punto"
                Form1.Label1.Visible = True
                NomePunto.ShowDialog()
                If ContinuaSiNo = True Then
                    Comando_Disegno = 0
                    Return
                End If
                Form1.Label1.Text = Etichetta_Comando & vbCrLf & "Indica un Punto"
                Form1.Label1.Visible = True


            ' No name dialog here: the prompt appears and PuntoSquadro1 opens at once.
            Case Memo_Punto
                '----------------------
                Form1.Label1.Text = Etichetta_Comando & vbCrLf & "Indica un Punto"
                Form1.Label1.Visible = True
                PuntoSquadro1.Show()

            ' The line commands that create a point (projection, intersection) ask for the new
            ' point's name before prompting for a line. Linea_Elimina below creates nothing, so it
            ' goes straight to the prompt.
            Case Disegno_Linea_Proietta
                '----------------------
                NomePunto.ShowDialog()
                If ContinuaSiNo = True Then
                    Comando_Disegno = 0
                    Return
                End If
                Form1.Label1.Text = "Linea Proietta" & vbCrLf & "Indica una Linea"
                Form1.Label1.Visible = True

            Case Linea_Elimina
                '-------------------
                Form1.Label1.Text = "Linea Elimina" & vbCrLf & "Indica una Linea"
                Form1.Label1.Visible = True

            Case Disegno_Linea_Incrocio
                '----------------------
                NomePunto.ShowDialog()
                If ContinuaSiNo = True Then
                    Comando_Disegno = 0
                    Return
                End If
                Form1.Label1.Text = "Linea Punto Incrocio" & vbCrLf & "Indica una Linea"
                Form1.Label1.Visible = True

            ' The colour and height commands for point symbols, heights, descriptions and names
            ' only set a prompt. The point picked later decides which point's attribute changes.
            Case Colore_Simboli_Punto
                '----------------------
                Form1.Label1.Text = "Colore Simbolo Punto" & vbCrLf & "Indica un Punto"
                Form1.Label1.Visible = True

            Case Colore_Quote_Punto
                '----------------------
                Form1.Label1.Text = "Colore Quota Punto" & vbCrLf & "Indica un Punto"
                Form1.Label1.Visible = True

            Case Colore_Descrizioni_Punto
                '----------------------
                Form1.Label1.Text = "Colore Descrizione Punto" & vbCrLf & "Indica un Punto"
                Form1.Label1.Visible = True


            Case Colore_Nomi_Punto
                '----------------------
                Form1.Label1.Text = "Colore Nome Punto" & vbCrLf & "Indica un Punto"
                Form1.Label1.Visible = True


            Case Altezza_Nomi_Punto
                '----------------------
                Form1.Label1.Text = "Altezza Nome Punto" & vbCrLf & "Indica un Punto"
                Form1.Label1.Visible = True


            Case Altezza_Descrizioni_Punto
                '----------------------
                Form1.Label1.Text = "Altezza Descrizione Punto" & vbCrLf & "Indica un Punto"
                Form1.Label1.Visible = True


            Case Altezza_Quote_Punto
                '----------------------
                Form1.Label1.Text = "Altezza Quota Punto" & vbCrLf & "Indica un Punto"
                Form1.Label1.Visible = True


            ' The single-entity commands (colour, hatch, thickness, font) share this prompt
            ' pattern and differ only in the title text.
            Case Disegna_Colore_Singolo
                '-----------------------
                Form1.Label1.Text = "Colora Entità singola" & vbCrLf & "Seleziona Entità"
                Form1.Label1.Visible = True

            Case Disegna_Tratteggio_Singolo
                '-----------------------
                Form1.Label1.Text = "Tratteggio Entità singola" & vbCrLf & "Seleziona Entità"
                Form1.Label1.Visible = True


            Case Disegna_Spessore_Singolo
                '-----------------------
                Form1.Label1.Text = "Spessore Entità singola" & vbCrLf & "Seleziona Entità"
                Form1.Label1.Visible = True

            Case Assegna_Font_Singolo
                '-----------------------
                Form1.Label1.Text = "Font Entità singola" & vbCrLf & "Seleziona Entità"
                Form1.Label1.Visible = True

            Case Editor_Nome_Scambio
                '---------------------------
                Form1.Label1.Text = "Nome Scambio" & vbCrLf & "Primo Punto"
                Form1.Label1.Visible = True


            ' This case does its work by calling the routine directly. It shows no prompt and
            ' waits for no pick.
            Case Seleziona_Linee_Piccole
                '---------------------------
                SelezionaLineePiccole()


            Case Editor_QuotaIncolla
                '---------------------------
                IndiceSelezionato = -1
                Form1.Label1.Text = "Editor Quota Incolla" & vbCrLf & "Indica un Punto"
                Form1.Label1.Visible = True


            Case Edit_Modifica
                '---------------------------
                IndiceSelezionato = -1
                ' EditModificaPunto opens modeless, then the prompt is set, so both the window and
                ' Form1 stay usable at the same time.
                EditModificaPunto.Show()
                Form1.Label1.Text = "Editor Modifica" & vbCrLf & "Indica un Punto"
                Form1.Label1.Visible = True


            Case Linea_Seleziona
                '---------------
                Form1.Label1.Text = "Seleziona Linea" & vbCrLf & "Indica una Linea"
                Form1.Label1.Visible = True


            Case Punto_Seleziona
                '---------------
                Form1.Label1.Text = "Seleziona Punto" & vbCrLf & "Indica un Punto"
                Form1.Label1.Visible = True
                ' Input_Punto's title is set before showing it, so the same form serves both
                ' Punto_Seleziona and Elimina_Punto with different captions.
                Input_Punto.Text = "Seleziona Punto"
                Input_Punto.Show()

            Case Seleziona_Libero
                '---------------
                Form1.Label1.Text = "Seleziona Libero" & vbCrLf & "Indica una Entita"
                Form1.Label1.Visible = True

            ' Runs immediately, like the other direct calls, with no prompt.
            Case Info_MisuratePF
                '---------------
                InfoMisuratePF()

            Case Disegno_Zoom_Punto
                '----------------------
                Form1.Label1.Text = "Zoom Punto" & vbCrLf & "Indica il Punto"
                Form1.Label1.Visible = True

            Case Disegno_Zoom_Finestra
                '----------------------
                Form1.Label1.Text = "Zoom Finestra" & vbCrLf & "Primo Punto"
                Form1.Label1.Visible = True
                ' For window zoom, PrimoPunto is cleared again and FinestraSiNo is set to 1 next
                ' to the prompt. This groups the two-corner setup with the command.
                PrimoPunto = 0
                FinestraSiNo = 1

            ' Two-step commands such as this one and Edit_Sposta_Nome clear PrimoPunto beside
            ' their prompt, so the first pick is taken as the starting point.
            Case EstrattoSposta2P
                '----------------------
                Form1.Label1.Text = "Sposta Estratto" & vbCrLf & "Dal Punto"
                Form1.Label1.Visible = True
                PrimoPunto = 0

            Case EditorNomeCambia
                '---------------------
                Form1.Label1.Text = "Editor Cambia Nome" & vbCrLf & "Seleziona un Punto"
                Form1.Label1.Visible = True


            Case Edit_Sposta_Nome
                Form1.Label1.Text = "Sposta Nome" & vbCrLf & "del Punto"
                Form1.Label1.Visible = True
                PrimoPunto = 0

            Case Offset
                '---------------------
                Form1.Label1.Text = "Parallela" & vbCrLf & "Seleziona Segmento"
                Form1.Label1.Visible = True
                PrimoPunto = 0

            Case Seleziona_Finestra
                '---------------------
                Configura.OrtoSiNo = 0
                FinestraSiNo = 1
                PrimoPunto = 0


            Case Punto_Rototraslazione
                '-----------------------
                Etichetta_Comando = "Rototraslazione"
                Form1.Label1.Text = Etichetta_Comando & vbCrLf & "Origine"
                Form1.Label1.Visible = True
                PuntoSquadro1.Show()

            Case Disegno_Tracciamento
                '----------------------
                Form1.Label1.Text = "Tracciamento" & vbCrLf & "Punto Stazione"
                Form1.Label1.Visible = True

            Case InquadraSu2PF
                '----------------------
                Form1.Label1.Text = "Inquadra su 2 PF" & vbCrLf & "Primo PF"
                Form1.Label1.Visible = True

            Case Inquadra_Grip
                '----------------------
                Form1.Label1.Text = "Inquadra Punti GRIP" & vbCrLf & "Primo Punto"
                Form1.Label1.Visible = True

            Case Punti_Grip
                '----------------------
                Form1.Label1.Text = "Punti GRIP" & vbCrLf & "Primo Punto"
                Form1.Label1.Visible = True

            Case Rinomina_Veloce
                '----------------------
                NomePunto.ShowDialog()
                If ContinuaSiNo = True Then
                    Comando_Disegno = 0
                    Return
                End If
                ' Configura.NuovoNomePunto is read after NomePunto has closed, so the prompt shows
                ' the name that dialog left in Configura.
                Form1.Label1.Text = "Rinomina Veloce" & vbCrLf & "Assegna " & Configura.NuovoNomePunto
                Form1.Label1.Visible = True


            Case Contorno7
                '----------------------
                Form1.Label1.Text = "Contorno7" & vbCrLf & "Seleziona Punto"
                Form1.Label1.Visible = True
                ' ContornoTot is reset to 0 before a new sequence of point picks starts.
                ' Disegna_Polilinea and Info_Area below do the same.
                ContornoTot = 0

            Case Disegna_Polilinea
                '----------------------
                Form1.Label1.Text = "Polilinea" & vbCrLf & "Seleziona Punto"
                Form1.Label1.Visible = True
                ContornoTot = 0

            Case Info_Area
                '----------------------
                Form1.Label1.Text = "Info Area" & vbCrLf & "Seleziona Punto"
                Form1.Label1.Visible = True
                ContornoTot = 0

            Case Info_Angolo
                '----------------------
                Form1.Label1.Text = "Info Angolo" & vbCrLf & "Centro di Curvatura"
                Form1.Label1.Visible = True

            ' Copy for spreadsheet and delete selection run immediately on the current state, with
            ' no prompt.
            Case Copia_Per_Foglio_Calcolo
                '----------------------
                CopiaPerFoglioCalcolo()

            Case Elimina_Selezione
                '----------------------
                EliminaSelezione()

            Case Disegno_Punto_Top
                '----------------------
                NomePunto.ShowDialog()
                If ContinuaSiNo = True Then
                    Comando_Disegno = 0
                    Return
                End If
                ' The prompt has three lines: the title, the point name taken from the dialog, and
                ' Configura.DescrizioneDefault.
                Form1.Label1.Text = "Disegna Punto" & vbCrLf & "Indica il Punto " & Configura.NuovoNomePunto & vbCrLf & Configura.DescrizioneDefault
                Form1.Label1.Visible = True

            Case Disegna_Sposta
                '----------------------
                Form1.Label1.Text = "Sposta : " & vbCrLf & "dal Punto"
                Form1.Label1.Visible = True

            Case Punto_NEQ
                '----------------------
                NomePunto.ShowDialog()
                If ContinuaSiNo = True Then
                    Comando_Disegno = 0
                    Return
                End If
                ' After a confirmed name, PuntoNotoNEQ opens modeless. No Label1 prompt is written
                ' for this command.
                PuntoNotoNEQ.Show()


            Case Editor_SpostaPunto
                '----------------------
                Form1.Label1.Text = "Sposta Punto" & vbCrLf & "Indica il Punto"
                Form1.Label1.Visible = True

            Case Punto_Distanza_Seleziona
                '----------------------
                Form1.Label1.Text = Etichetta_Comando & vbCrLf & "Primo Punto"
                Form1.Label1.Visible = True
                PuntoSquadro1.Show()

            ' Both line-drawing commands set Configura.PLineeSINO to 0. Only Disegno_Linea also
            ' clears PrimoPunto and opens PuntoSquadro1.
            Case Disegno_Linea
                '------------------------
                PrimoPunto = 0
                Configura.PLineeSINO = 0
                Form1.Label1.Text = "Disegno Linea" & vbCrLf & "dal Punto"
                Form1.Label1.Visible = True
                PuntoSquadro1.Show()

            Case Disegno_Linea_Schema
                '------------------------
                Configura.PLineeSINO = 0
                Form1.Label1.Text = "Schema Rilievo" & vbCrLf & "dal Punto"
                Form1.Label1.Visible = True

            Case Inquadra_Manuale
                '----------------------
                Form1.Label1.Text = "Inquadramento Manuale" & vbCrLf & "Indica Centro di Rotazione"
                Form1.Label1.Visible = True

            Case Info_Punto
                '----------------------
                Form1.Label1.Text = "Info Punto" & vbCrLf & "Indica il Punto"
                Form1.Label1.Visible = True

            Case Punto_neq_rel
                '----------------------
                NomePunto.ShowDialog()
                If ContinuaSiNo = True Then
                    Comando_Disegno = 0
                    Return
                End If
                Form1.Label1.Text = "Punto n.e.q." & vbCrLf & "Indica Punto Origine"
                Form1.Label1.Visible = True

            Case Info_Linea
                '----------------------
                Form1.Label1.Text = "Info Linea" & vbCrLf & "Indica la Linea"
                Form1.Label1.Visible = True

            Case Info_Monografia
                '----------------------
                Form1.Label1.Text = "Info mONOGRAFIA" & vbCrLf & "Indica un Punto Fiduciale"
                Form1.Label1.Visible = True

            Case Elimina_Punto
                '----------------------
                Form1.Label1.Text = "Elimina Punto" & vbCrLf & "Indica un Punto"
                Form1.Label1.Visible = True
                Input_Punto.Text = "Elimina Punto"
                Input_Punto.Show()

            Case Colora_Punto
                '----------------------
                ElencoColoriConNome.ShowDialog()
                ' This test differs from the NomePunto cases: the command goes on only when
                ' ContinuaSiNo equals 1. Any other value leaves through Exit Sub, which keeps
                ' Comando_Disegno as it is and skips the Ultimo_Comando update.
                If ContinuaSiNo <> 1 Then
                    Exit Sub
                End If
                Form1.Label1.Text = "Colora Punto" & vbCrLf & "Indica un Punto"
                Form1.Label1.Visible = True

            Case Associa_Estratto
                '----------------------
                AssociaEstratto()
                RigeneraTutto()
                ZoomImmagineEstratto()
                DP_SALVAUNDO()

            Case Info_Distanza2P
                '----------------------
                Form1.Label1.Text = "Info Distanza 2p" & vbCrLf & "dal Punto"
                Form1.Label1.Visible = True
                PrimoPunto = 0
                ' Exit Sub ends the routine here, so Ultimo_Comando keeps the previous command
                ' rather than Info_Distanza2P.
                Exit Sub


            Case Elenco_Punti
                '----------------------
                ElencaPunti()

            Case Lista_Distanze
                '----------------------
                Dim NomeFileFinale = JalraTro.CartellaJalraTro & "\TEMP" & "\InfoDistanza.TXT"
                Process.Start("NOTEPAD.EXE", NomeFileFinale)

            Case Info_MisurateDa1PF
                '----------------------
                Form1.Label1.Text = "Info Misurate da 1 PF" & vbCrLf & "Indica il PF"
                Form1.Label1.Visible = True

            ' Duplicate and coincident point checks and the map import and cleanup run immediately
            ' through their own routines.
            Case Punti_Doppi
                '----------------------
                PuntiDoppi()

            Case Punti_Coincidenti
                '----------------------
                PuntiCoincidenti()

            Case Importa_Mappa_Esplosa
                '----------------------
                ImportaMappaEsplosa()

            Case Pulisci_Mappa
                '----------------------
                PulisciMappa()

            ' Pixel deletion and line vectorisation only set a prompt. The picks that follow
            ' choose the pixel group or the starting point.
            Case Elimina_Pixel
                '----------------------
                Form1.Label1.Text = "Elimina Pixel" & vbCrLf & "Indica Gruppo di Pixel"
                Form1.Label1.Visible = True


            Case Vettorizza_Linea
                '----------------------
                Form1.Label1.Text = "Vettorizza Linea" & vbCrLf & "dal Punto"
                Form1.Label1.Visible = True

            Case Info_Mappa_Esplosa
                '----------------------
                InfoMappaEsplosa()


            ' The remaining direct commands (graphics opening, fiducial triangles, survey schema,
            ' paste from file) run immediately with no prompt.
            Case Apri_Grafica_Pregeo
                '----------------------
                ApriGraficaPregeo()

            Case Disegna_Triangolo_Fiduciale
                '----------------------
                CreaTriangoliFiduciali()

            Case Disegna_Schema_Rilievo
                '----------------------
                CreaSchemaRilievo()

            Case Incolla_Da_File
                '----------------------
                IncollaDaFile()

            ' Last prompt-only case: inquadramento starts by waiting for its first point.
            Case Punti_Inquadramento
                '----------------------
                Form1.Label1.Text = "Inquadramento" & vbCrLf & "Primo Punto"
                Form1.Label1.Visible = True
        End Select
        ' Reached only when no branch left early with Return or Exit Sub. The value stored is
        ' Comando_Disegno as it stands after the case ran.
        Ultimo_Comando = Comando_Disegno
    End Sub

End Module
