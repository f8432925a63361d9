''' <summary>
''' Edits the clicked point's name or its height, depending on Comando_Disegno. Load copies
''' IndiceSelezionato into Indice, so Button1 works on the point shown. In height mode the name is
''' read-only and the entered height also becomes the new default. In name mode the new name is
''' checked against the active points, then passed on together with the old name before the point is
''' renamed. Both modes end with a redraw and an undo save.
''' </summary>
Public Class EditorCambiaNome
    ' Name (EditorNomeCambia) or height (Editor_QuotaIncolla) of the clicked point.
    Private Indice As Integer

    Private Sub EditorCambiaNome_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Indice = IndiceSelezionato
        TextBox1.Text = Punto(Indice).Nome
        ' Three decimals with a dot; Z1 1234.5 shows as "1234.500".
        TextBox2.Text = Replace(Format(Punto(Indice).Z1, "#########0.000"), ",", ".")
        If Comando_Disegno = Editor_QuotaIncolla Then
            Me.Text = "Quota Incolla"
            TextBox1.ReadOnly = True
            TextBox2.Text = Replace(Configura.QuotaDefault.ToString, ",", ".")
            TextBox2.SelectAll()
            TextBox2.Select()
        Else
            TextBox2.ReadOnly = True
            TextBox1.SelectAll()
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim NomeNuovo As String = Trim(TextBox1.Text)
        If Comando_Disegno = Editor_QuotaIncolla Then
            Configura.QuotaDefault = Val(TextBox2.Text)
            Punto(Indice).Z1 = Configura.QuotaDefault
        ElseIf NomeNuovo <> Punto(Indice).Nome Then
            For xxx = 0 To PuntoTot - 1
                ' Deleted points are ignored, so their names can be reused; locked points still
                ' count as taken.
                If Punto(xxx).Eliminato = 0 And Punto(xxx).Nome = NomeNuovo Then
                    MsgBox("Punto Esistente!" & vbCrLf & "Utilizza Punto Scambio Nome!")
                    Exit Sub
                End If
            Next
            ' The booklet and the type-7 rows are renamed while the point still has its old name.
            RinominaPuntoLibretto(Punto(Indice).Nome, NomeNuovo)
            RinominaPuntoRighe7(Punto(Indice).Nome, NomeNuovo)
            Punto(Indice).Nome = NomeNuovo
        End If
        RigeneraTutto()
        DP_SALVAUNDO()
        ' A duplicate name leaves by Exit Sub before this line, so the form stays open for another
        ' try.
        Me.Dispose()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Dispose()
    End Sub
End Class
