Public Class PuntoSquadro
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Me.Close()
        ConfiguraGrafica.InterrompiComando()
        Me.Dispose()

    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ScattaUnaFoto()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ConfermaEsegui()

    End Sub

    Private Sub PuntoSquadro_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        ' These section and key names must match the ones SaveSetting writes on closing, or the
        ' position is lost.
        Me.Top = GetSetting("TGC", "PuntoSerie", "Top", 0)
        Me.Left = GetSetting("TGC", "PuntoSerie", "Left", 0)

        'Controllo che la posizione del form sia in uno schermo gia presente sul sistema
        If Me.Top < 0 Then Me.Top = 0
        If Me.Left < 0 Then Me.Left = 0

        Label4.Text = Configura.NuovoNomePunto

        Label7.Text = PrimoPuntoNome

        Label8.Text = SecondoPuntoNome


        Me.Text = Etichetta_Comando
        Select Case Comando_Disegno
            Case Serie_Rettangolare
                    Label1.Text = "Dimensione Maglia"
                    Label2.Text = "Punti in Ascissa"
                    Label9.Text = "Punti in Ordinata"

                ' The orientation point is computed in ConfermaEsegui for a grid, so its labels
                ' are hidden.
                Case Serie_Griglia
                    Label6.Visible = False
                    Label8.Visible = False

                    Label1.Text = "Dimensione Maglia"
                    Label2.Text = "Punti in Ascissa"
                    Label9.Text = "Punti in Ordinata"

        End Select
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        ' Val reads only the leading number and always uses a period as the decimal point. "12,5"
        ' gives 12 and "abc" gives 0.
        Configura.Distanza1 = Val(TextBox1.Text)
    End Sub

    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress
        ' Enter moves the focus from TextBox1 to TextBox2 to TextBox3. Enter in TextBox3 confirms.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            TextBox2.Focus()

        End If

    End Sub

    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged
        Configura.Distanza2 = Val(TextBox2.Text)

    End Sub

    Private Sub TextBox2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox2.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            TextBox3.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Clears the command state and saves the position on every close.
    ''' </summary>
    Private Sub PuntoSquadro_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Comando_Disegno = 0
        Comando_Disegno = 0

        Configura.Evidenzia2punti = 0

        SaveSetting("TGC", "PuntoSerie", "Top", Me.Top)
        SaveSetting("TGC", "PuntoSerie", "Left", Me.Left)

    End Sub

Private Sub TextBox1_Enter(sender As Object, e As EventArgs) Handles TextBox1.Enter
    ' Verifica che ci sia del testo da selezionare
    If Not String.IsNullOrEmpty(TextBox1.Text) Then
            ' Imposta l'inizio della selezione all'inizio del testo
            TextBox1.SelectionStart = 0
            ' Imposta la lunghezza della selezione all'intero testo
            TextBox1.SelectionLength = TextBox1.Text.Length
        End If
    End Sub

    Private Sub TextBox2_Enter(sender As Object, e As EventArgs) Handles TextBox2.Enter
        ' Verifica che ci sia del testo da selezionare
        If Not String.IsNullOrEmpty(TextBox2.Text) Then
            ' Imposta l'inizio della selezione all'inizio del testo
            TextBox2.SelectionStart = 0
            ' Imposta la lunghezza della selezione all'intero testo
            TextBox2.SelectionLength = TextBox2.Text.Length
        End If
    End Sub

    ''' <summary>
    ''' Runs the current command from the values already stored in Configura by the TextChanged
    ''' handlers.
    ''' </summary>
    Public Sub ConfermaEsegui()
        'Aggiorno le impostazioni attuali, le configurazioni di Comando
        'Qundi predo la seguente serie e le inserisco nel Blocco
        Select Case Comando_Disegno
            Case Serie_Rettangolare
                Calcolo.SerieRettangolare()

            Case Serie_Griglia
                    ' The grid step divides below, so an empty or zero first distance stops here.
                    If Configura.Distanza1 = 0 Then MsgBox("Inserire la Distanza!") : Exit Sub
                    'Arrotondo il primoPunto a una coordinata compresa nella griglia
                    PrimoPuntoX = Int(PrimoPuntoX / Configura.Distanza1) * Configura.Distanza1
                    PrimoPuntoY = Int(PrimoPuntoY / Configura.Distanza1) * Configura.Distanza1

                    ' The second point is derived, never picked: 100 units along X at the same Y,
                    ' so the grid lies parallel to the X axis.
                    SecondoPuntoX = PrimoPuntoX + 100
                    SecondoPuntoY = PrimoPuntoY


                    Configura.NomeLayerDefault = "GRIGLIA"

                    Calcolo.SerieRettangolare()

        End Select

        ' Refreshed after the series so the label shows the current NuovoNomePunto.
        Label4.Text = Configura.NuovoNomePunto
        TextBox1.Focus()

    End Sub

    Private Sub TextBox3_TextChanged(sender As Object, e As EventArgs) Handles TextBox3.TextChanged
        Configura.Distanza3 = Val(TextBox3.Text)

    End Sub

    Private Sub TextBox3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox3.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            ConfermaEsegui()

        End If

    End Sub
    Private Sub TextBox3_Enter(sender As Object, e As EventArgs) Handles TextBox3.Enter

        ' Verifica che ci sia del testo da selezionare
        If Not String.IsNullOrEmpty(TextBox3.Text) Then
            ' Imposta l'inizio della selezione all'inizio del testo
            TextBox3.SelectionStart = 0
            ' Imposta la lunghezza della selezione all'intero testo
            TextBox3.SelectionLength = TextBox3.Text.Length
        End If
    End Sub

    Private Sub TextBox3_HideSelectionChanged(sender As Object, e As EventArgs) Handles TextBox3.HideSelectionChanged

        ' Verifica che ci sia del testo da selezionare
        If Not String.IsNullOrEmpty(TextBox3.Text) Then
            ' Imposta l'inizio della selezione all'inizio del testo
            TextBox3.SelectionStart = 0
            ' Imposta la lunghezza della selezione all'intero testo
            TextBox3.SelectionLength = TextBox3.Text.Length
        End If
    End Sub

End Class
