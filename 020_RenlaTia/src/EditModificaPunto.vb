''' <summary>
''' Adds or edits one point from the boxes filled by the canvas click. The index in TextBox7 chooses
''' the case: -1 appends a new point, and any other value overwrites that point. Either way HP and
''' the colour name are set, the index box is cleared, the drawing is redrawn and an undo step is
''' saved.
''' </summary>
Public Class EditModificaPunto
    ' The clicked point's data (filled by the canvas click): index -1 (TextBox7) adds a new point,
    ' else the point of that index is changed.

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Val of empty text is 0, so the emptiness test below keeps an empty box from editing
        ' point 0.
        Dim Indice As Integer = Val(TextBox7.Text)
        If TextBox7.Text = "" Then
            MsgBox("Indica un Punto!")
            Exit Sub
        End If
        If Indice = -1 Then
            If Trim(TextBox1.Text) = "" Or TextBox1.Text = "*" Then
                MsgBox("Indica il nome del nuovo punto!")
                Exit Sub
            End If
            AggiungiPunto(Trim(TextBox1.Text), Val(TextBox3.Text), Val(TextBox4.Text), Val(TextBox5.Text), TextBox2.Text, Configura.NomeLayer)
            ' The new point is taken to be in the last slot, so the HP and colour lines below
            ' reach it.
            Indice = PuntoTot - 1
        Else
            Punto(Indice).Nome = Trim(TextBox1.Text)
            Punto(Indice).Descrizione = TextBox2.Text
            Punto(Indice).X1 = Val(TextBox3.Text)
            Punto(Indice).Y1 = Val(TextBox4.Text)
            Punto(Indice).Z1 = Val(TextBox5.Text)
        End If
        Punto(Indice).HP = Val(TextBox6.Text)
        Punto(Indice).ColoreNome = TextBox8.Text
        ' With the index cleared, a second click without a new pick shows the message instead of
        ' applying the data again.
        TextBox7.Text = ""
        RigeneraTutto()
        DP_SALVAUNDO()
    End Sub

    Private Sub TextBox8_DoubleClick(sender As Object, e As EventArgs) Handles TextBox8.DoubleClick
        Dim Colore As String = Configura.ColoreDefault
        ' The point's colour is lent to the shared default so the colour list opens on it, and the
        ' old default is restored at the end.
        Configura.ColoreDefault = TextBox8.Text
        ElencoColoriConNome.ShowDialog()
        If ContinuaSiNo = 1 Then
            TextBox8.Text = Configura.ColoreDefault
            TextBox8.BackColor = Color.FromName(TextBox8.Text)
        End If
        Configura.ColoreDefault = Colore
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        InterrompiComando()
    End Sub
End Class
