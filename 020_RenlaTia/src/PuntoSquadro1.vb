''' <summary>
''' Collects point names and numeric values for whichever drawing command Comando_Disegno holds,
''' then runs that command. Load relabels or hides the boxes for the active command. Typing a name
''' in TextBox3 or TextBox4 (and in TextBox1 or TextBox2 for some commands) finds the point with
''' TrovaPuntoNome1 and copies its coordinates from Rigenera into the shared first to fourth point
''' globals, while numbers go into Configura fields. Enter moves focus TextBox3 → TextBox4 →
''' TextBox1 → TextBox2, and Enter in TextBox2 or the confirm button calls ConfermaEsegui, which
''' picks the routine for the command. All state is shared, so the first and second points must be
''' set before any value that reads the CARPO results taken from them.
''' </summary>
Public Class PuntoSquadro1
  Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click

    ' Close comes first, so Closing saves the window position before the command is stopped.
    Me.Close()
    ' Stops the running command, then frees the form, so nothing on it can be used after this
    ' handler.
    Call InterrompiComando()
    Me.Dispose()
  End Sub
  Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
    Call ScattaUnaFoto()
  End Sub
  Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click

    Call ConfermaEsegui()
  End Sub

  Private Sub PuntoSquadro_Load(sender As Object, e As EventArgs) Handles Me.Load
    ' GetSetting returns the saved value as a string, which is converted on assignment. A position
    ' saved while the window was partly off screen is clamped to 0 on each axis.
    Me.Top = GetSetting("TGC", "PuntoSquadro", "Top", 0)
    Me.Left = GetSetting("TGC", "PuntoSquadro", "Left", 0)
    If Me.Top < 0 Then
      Me.Top = 0
    End If
    If Me.Left < 0 Then
      Me.Left = 0
    End If
    Label4.Text = Configura.NuovoNomePunto
    TextBox3.Text = PrimoPuntoNome
    TextBox4.Text = SecondoPuntoNome
    ' Computes the results between the two starting points so that Configura.D holds their
    ' distance before Label9 shows it.
    Call CARPO(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ, SecondoPuntoX, SecondoPuntoY, SecondoPuntoZ)
    ' Format uses the current culture, so "12,500" becomes "12.500". Val reads a dot as the
    ' decimal separator in every culture, so text copied back into the input boxes parses
    ' correctly.
    Label9.Text = Replace(Format(Configura.D, "####0.000"), ",", ".")
    Select Case Comando_Disegno

      Case Serie_Rettangolare, Serie_Griglia
        Label3.Visible = False
        Label4.Visible = False
        Label1.Visible = False
        Label2.Visible = False
        TextBox1.Visible = False
        TextBox2.Visible = False
      Case Punto_Distanza_Seleziona
        Label1.Text = "Azimut"
        Label2.Text = "Distanza da " & TextBox3.Text
        Me.Text = "Punto Distanza"
        Label3.Visible = False
        Label4.Visible = False
        Label1.Visible = False
        TextBox1.Visible = False
      Case Punto_Parallela
        Label1.Visible = False
        TextBox1.Visible = False
        Label2.Text = "Distanza X Parallela"
        Me.Text = Etichetta_Comando
      Case Punto_Squadro
        Label1.Text = "Distanza"
        Label2.Text = "Squadro"
        Me.Text = "Punto Squadro"
      Case Punto_Bilatera
        Label1.Text = "Distanza da " & TextBox3.Text
        Label2.Text = "Distanza da " & TextBox4.Text
        Me.Text = Etichetta_Comando
      Case Punto_Apertura
        Label1.Text = "Angolo"
        Label2.Text = "Distanza da " & TextBox3.Text
        Me.Text = Etichetta_Comando
      Case Serie_Allineata
        Label1.Text = "Distanza tra i Punti"
        Label2.Text = "Numero Punti "
        Me.Text = Etichetta_Comando
      Case Punto_Parallela_Sghemba
        Label1.Text = "Distanza da " & TextBox3.Text
        Label2.Text = "Distanza da " & TextBox4.Text
        Me.Text = Etichetta_Comando
      Case Punto_Incrocio
        Label5.Text = "Primo Punto"
        Label6.Text = "Secondo Punto"
        Label1.Text = "Terzo Punto"
        Label2.Text = "Quarto Punto"
        Me.Text = "Punto Incrocio"
      Case Disegno_Linea
        Label5.Text = "dal Punto"
        Label6.Text = "al Punto"
        Label1.Visible = False
        Label2.Visible = False
        TextBox1.Visible = False
        TextBox2.Visible = False
        Me.Text = "Disegno Linea"
      Case Punto_Piede
        Label5.Text = "Primo Punto"
        Label6.Text = "Secondo Punto"
        Label2.Visible = False
        Label1.Text = "Terzo Punto"
        TextBox2.Visible = False
        Me.Text = Etichetta_Comando
      Case Asse_2Punti, Punto_Medio
        Label5.Text = "Primo Punto"
        Label6.Text = "Secondo Punto"
        Label1.Visible = False
        Label2.Visible = False
        TextBox1.Visible = False
        TextBox2.Visible = False
        Me.Text = Etichetta_Comando
      Case Serie_Lineare
        Label5.Text = "Primo Punto"
        Label6.Text = "Secondo Punto"
        Label1.Text = "Numero Punti da Inserire"
        Label2.Visible = False
        TextBox2.Visible = False
        Me.Text = Etichetta_Comando
      Case Serie_Circolare
        Label5.Text = "Primo Punto"
        Label6.Text = "Secondo Punto"
        Label1.Text = "Raggio di Curvatura"
        Label2.Text = "Numero Punti"
        Me.Text = Etichetta_Comando
      Case Punto_Angolo
        Label3.Visible = False
        Label4.Visible = False
        Label5.Text = "Primo Punto"
        Label6.Text = "Secondo Punto"
        Label1.Text = "Punto da Ruotare"
        Label2.Text = "Nuovo angolo"
        Me.Text = Etichetta_Comando
      Case Punto_Rototraslazione
        Label3.Visible = False
        Label4.Visible = False
        Label5.Text = "Primo Punto"
        Label6.Text = "Secondo Punto"
        Label1.Text = "Terzo Punto"
        Label2.Text = "Quarto Punto"
        Me.Text = Etichetta_Comando
      Case Punti_In_Arco
        Label3.Visible = False
        Label4.Visible = False
        Label5.Text = "Primo Punto"
        Label6.Text = "Secondo Punto"
        Label1.Text = "Terzo Punto"
        Label2.Text = "Numero Punti"
        Me.Text = Etichetta_Comando
      Case Memo_Punto
        TextBox1.Visible = False
        TextBox2.Visible = False
        TextBox3.Visible = False
        Label1.Visible = False
        Label2.Visible = False
        Label3.Visible = False
        Label4.Visible = False
        Label5.Visible = True
        Label7.Visible = False
        Label8.Visible = False
        Label9.Visible = False

    End Select
    ' Focus starts on the first point name, the first step of the Enter chain.
    TextBox3.Select()
  End Sub
  Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
    With Configura
      Select Case Comando_Disegno
        ' For these commands TextBox1 holds a third point name instead of a number. Empty text or
        ' "*" skips the lookup, and a name that is not found leaves the previous third point in
        ' place.
        Case Punto_Incrocio, Punto_Piede, Punto_Angolo, Punto_Rototraslazione, Punti_In_Arco
          If TextBox1.Text <> "" And TextBox1.Text <> "*" Then
            Call TrovaPuntoNome1(TextBox1.Text)
            If IndiceSelezionato >= 0 Then
              TerzoPuntoX = Rigenera(IndiceSelezionato).X1
              TerzoPuntoY = Rigenera(IndiceSelezionato).Y1
              TerzoPuntoZ = Rigenera(IndiceSelezionato).Z1
              TerzoPuntoNome = Rigenera(IndiceSelezionato).Nome
              TerzoPuntoD = Rigenera(IndiceSelezionato).Descrizione
            End If
          End If
        Case Serie_Lineare
          .Distanza1 = Val(TextBox1.Text)
        Case Serie_Circolare
          .Raggio = Val(TextBox1.Text)
        Case Else
          ' Any other command reads TextBox1 as the first distance. Val gives 0 for text that is
          ' not a number.
          Configura.Distanza1 = Val(TextBox1.Text)
      End Select
    End With
  End Sub

  Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
    If (e.KeyChar = Convert.ToChar(Keys.Return)) Then
      With Configura
        Select Case Comando_Disegno
          Case Punto_Piede
            Call PuntoPiede()
            ' Clearing the box makes the next Enter compute a new foot point from a freshly typed
            ' third point.
            TextBox1.Text = ""
          Case Serie_Lineare
            Call SerieLineare()
          Case Punto_Angolo
            ' AZ1 is the azimuth from the first point to the second, saved in
            ' TextBox4_TextChanged. Multiplying radians by 200/π converts it to gon, for example
            ' π/2 becomes 100.
            .AngoloInizio = .AZ1 / Math.PI * 200
            Call CARPO(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ, TerzoPuntoX, TerzoPuntoY, TerzoPuntoZ)
            ' CARPO is run again from the first point to the third point, and the end angle is its
            ' AZCent.
            .AngoloFine = .AZCent
            ' Writing the difference fires TextBox2_TextChanged, which for Punto_Angolo stores it
            ' back in AZCent. With a start of 50 and an end of 80, TextBox2 shows "30" and AZCent
            ' becomes 30.
            TextBox2.Text = Replace((.AngoloFine - .AngoloInizio).ToString, ",", ".")
            TextBox2.Focus()
          Case Else
            TextBox2.Focus()
        End Select
      End With
    End If
  End Sub
  Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged
    With Configura
      Select Case Comando_Disegno
        Case Punto_Incrocio, Punto_Rototraslazione
          If TextBox2.Text <> "" And TextBox2.Text <> "*" Then
            Call TrovaPuntoNome1(TextBox2.Text)
            If IndiceSelezionato >= 0 Then
              QuartoPuntoX = Rigenera(IndiceSelezionato).X1
              QuartoPuntoY = Rigenera(IndiceSelezionato).Y1
              QuartoPuntoZ = Rigenera(IndiceSelezionato).Z1
              QuartoPuntoNome = Rigenera(IndiceSelezionato).Nome
              QuartoPuntoD = Rigenera(IndiceSelezionato).Descrizione
            End If
          End If
        Case Serie_Circolare
          ' Int truncates, so "3.7" gives 3 points.
          .NumeroPunti = Int(Val(TextBox2.Text))
        Case Punti_In_Arco
          .NumeroPunti = Int(Val(TextBox2.Text))
        Case Punto_Angolo
          .AZCent = Val(TextBox2.Text)
        Case Punto_Rototraslazione
          Call PuntoRototraslazione()
        Case Else
          .Distanza2 = Val(TextBox2.Text)
      End Select
    End With
  End Sub
  Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
    If (e.KeyChar = Convert.ToChar(Keys.Return)) Then
      Call ConfermaEsegui()
    End If
  End Sub
  Private Sub PuntoSquadro_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
    ' Clearing the command code ends the command's state when the window closes, however it was
    ' closed.
    Comando_Disegno = 0
    Configura.Evidenzia2punti = 0
    SaveSetting("TGC", "PuntoSquadro", "Top", Me.Top)
    SaveSetting("TGC", "PuntoSquadro", "Left", Me.Left)
  End Sub


  Private Sub TextBox1_Enter(sender As Object, e As EventArgs) Handles TextBox1.Enter
    ' Seleziona tutto il testo nella TextBox
    If Not String.IsNullOrEmpty(TextBox1.Text) Then
      TextBox1.SelectionStart = 0
      TextBox1.SelectionLength = TextBox1.Text.Length
    End If
  End Sub
  Private Sub TextBox2_Enter(sender As Object, e As EventArgs) Handles TextBox2.Enter
    ' Seleziona tutto il testo nella TextBox
    If Not String.IsNullOrEmpty(TextBox2.Text) Then
      TextBox2.SelectionStart = 0
      TextBox2.SelectionLength = TextBox2.Text.Length
    End If
  End Sub
  Public Sub ConfermaEsegui()
    Select Case Comando_Disegno
      Case Punto_Distanza_Seleziona
        ' A second pick that caught no point leaves nothing to move.
        If IndiceSelezionato2 < 0 Then Exit Sub
        With Configura
          ' Refreshes AZ and Pendenza from the current first and second points before the second
          ' point is moved.
          Call CARPO(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ, SecondoPuntoX, SecondoPuntoY, SecondoPuntoZ)
          ' The old position is kept because SpostaTutteLineeConPunto needs it to find the lines
          ' attached to the point.
          Dim VecchioX As Double = Punto(IndiceSelezionato2).X1, VecchioY As Double = Punto(IndiceSelezionato2).Y1
          ' AZ is in radians and measured from the Y axis, so X uses Sin and Y uses Cos. With AZ =
          ' π/2 and a distance of 10, X grows by 10 and Y does not change. Z rises by Pendenza
          ' times the distance.
          Punto(IndiceSelezionato2).X1 = PrimoPuntoX + Val(TextBox2.Text) * Math.Sin(.AZ)
          Punto(IndiceSelezionato2).Y1 = PrimoPuntoY + Val(TextBox2.Text) * Math.Cos(.AZ)
          Punto(IndiceSelezionato2).Z1 = PrimoPuntoZ + Val(TextBox2.Text) * .Pendenza
          Call SpostaTutteLineeConPunto(VecchioX, VecchioY, Punto(IndiceSelezionato2).X1, Punto(IndiceSelezionato2).Y1)

          ' Rebuilds everything once the point and its lines have moved.
          Call RigeneraTutto()
        End With
      Case Punto_Squadro
        Call CalcolaPuntoSquadro()
      Case Punto_Bilatera
        Call PuntoBilatera()
      Case Punto_Apertura
        Call PuntoApertura()
      Case Serie_Allineata
        Call SerieAllineata()
      Case Punto_Parallela_Sghemba
        Call PuntoParallelaSghemba()
      Case Punto_Parallela
        ' Load hides TextBox1 for this command, so the distance comes from TextBox2.
        Configura.Distanza1 = Val(TextBox2.Text)
        Call PuntoParallela()
      Case Punto_Incrocio
        Call PuntoIncrocio()
      Case Serie_Circolare
        Call SerieCircolare()
      Case Punto_Angolo
        Call PuntoAngolo()
      Case Punto_Rototraslazione
        Call PuntoRototraslazione()
      Case Punti_In_Arco
        Call PuntiInArco()
      Case Serie_Lineare
        Call SerieLineare()
    End Select
    ' Shows the name of the next new point and sends focus back to TextBox1 for the next entry.
    Label4.Text = Configura.NuovoNomePunto
    TextBox1.Focus()

  End Sub
  Private Sub TextBox3_TextChanged(sender As Object, e As EventArgs) Handles TextBox3.TextChanged
    If TextBox3.Text <> "" And TextBox3.Text <> "*" Then
      Call TrovaPuntoNome1(TextBox3.Text)
      ' A name that is not found leaves the first point and the labels unchanged.
      If IndiceSelezionato >= 0 Then
        PrimoPuntoX = Rigenera(IndiceSelezionato).X1
        PrimoPuntoY = Rigenera(IndiceSelezionato).Y1
        PrimoPuntoZ = Rigenera(IndiceSelezionato).Z1
        PrimoPuntoNome = Rigenera(IndiceSelezionato).Nome
        PrimoPuntoD = Rigenera(IndiceSelezionato).Descrizione
        Call CARPO(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ, SecondoPuntoX, SecondoPuntoY, SecondoPuntoZ)
        Label9.Text = Replace(Format(Configura.D, "####0.000"), ",", ".")
        ' Label8 shows the azimuth to four decimals and Label9 the distance to three.
        Label8.Text = Replace(Format(Configura.AZCent, "####0.0000"), ",", ".")
        ' Redraws with the new first point.
        Call Ridisegna2()

      End If
    End If


  End Sub
  Private Sub TextBox4_TextChanged(sender As Object, e As EventArgs) Handles TextBox4.TextChanged
    If TextBox4.Text <> "" And TextBox4.Text <> "*" Then
      With Configura
        Call TrovaPuntoNome1(TextBox4.Text)
        If IndiceSelezionato >= 0 Then
          SecondoPuntoX = Rigenera(IndiceSelezionato).X1
          SecondoPuntoY = Rigenera(IndiceSelezionato).Y1
          SecondoPuntoZ = Rigenera(IndiceSelezionato).Z1
          SecondoPuntoNome = Rigenera(IndiceSelezionato).Nome
          SecondoPuntoD = Rigenera(IndiceSelezionato).Descrizione
          Call CARPO(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ, SecondoPuntoX, SecondoPuntoY, SecondoPuntoZ)
          ' Stores the first-to-second azimuth in AZ1 because later CARPO calls overwrite AZ. The
          ' Punto_Angolo start angle depends on it.
          .AZ1 = .AZ
          Label9.Text = Replace(Format(Configura.D, "####0.000"), ",", ".")
          Label8.Text = Replace(Format(Configura.AZCent, "####0.0000"), ",", ".")

          If Comando_Disegno = Punto_Distanza_Seleziona Then
            ' Writing these boxes fires their TextChanged handlers, so Distanza1 and Distanza2 are
            ' filled from the computed azimuth and distance with no typing needed.
            TextBox1.Text = Label8.Text
            TextBox2.Text = Label9.Text
            Label2.Text = "Distanza " & TextBox3.Text & " - " & TextBox4.Text
          ElseIf Comando_Disegno = Punto_Apertura Then
            Label2.Text = "Distanza da " & TextBox3.Text
          End If


        End If
      End With
    End If
  End Sub
  Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
    If (e.KeyChar = Convert.ToChar(Keys.Return)) Then
      ' Resets AnteprimaTot before the second point is entered.
      AnteprimaTot = 0
      TextBox4.Focus()
    End If
  End Sub
  Private Sub TextBox4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox4.KeyPress


    If (e.KeyChar = Convert.ToChar(Keys.Return)) Then
      Select Case Comando_Disegno
        Case Disegno_Linea
          Call DisegnoLinea()
          ' Setting TextBox3 fires its TextChanged handler, which reloads the first point.
          ' Clearing TextBox4 skips the second point lookup, so the old second point stays until a
          ' new name is typed.
          TextBox3.Text = PrimoPuntoNome
          TextBox4.Text = ""
          TextBox3.Focus()
        Case Punto_Medio
          Call PuntoMedio()
          ' The second point becomes the first point of the next pair, so pairs can be entered in
          ' a chain.
          TextBox3.Text = SecondoPuntoNome
          TextBox4.Text = ""
          TextBox3.Focus()
        Case Asse_2Punti
          Call CalcolaAsse2P()
          TextBox3.Text = SecondoPuntoNome
          TextBox4.Text = ""
          TextBox3.Focus()
        Case Punto_Apertura, Punto_Bilatera, Punto_Parallela, Punto_Parallela_Sghemba, Serie_Allineata, Serie_Lineare
          Call Anteprima2Punti()
        Case Serie_Rettangolare
          ' Opens the PuntoSquadro form modally, then frees this form once that dialog closes.
          PuntoSquadro.ShowDialog()
          Me.Dispose()


        Case Else
          ' Some commands hide TextBox1 in Load, so focus goes to TextBox2 instead.
          If TextBox1.Visible Then
            TextBox1.Focus()
          Else
            TextBox2.Focus()
          End If
      End Select


    End If
  End Sub

End Class
