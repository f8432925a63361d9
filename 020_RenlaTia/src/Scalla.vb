''' <summary>
''' Dialog that lets the user pick a drawing scale from a fixed list or type one, then stores it in
''' shared variables, redraws and closes. Load fills the list and sets ContinuaSiNo to 0. A
''' double-click, Enter on the list, or Button1 all go through SelezionaScala, which sets
''' ContinuaSiNo to 1, writes TempScalaDXF and ScalaImmagine, calls Ridisegna.Ridisegna2 and
''' disposes the form. The list order must match the Case indexes in SelezionaScala.
''' </summary>
Public Class Scalla
    Private Sub Scala_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Stays 0 if the form closes without a choice, since only SelezionaScala sets it to 1.
        ContinuaSiNo = 0
        ListBox1.Items.Clear()
        ListBox1.Items.Add("500")
        ListBox1.Items.Add("750")
        ListBox1.Items.Add("1000")
        ListBox1.Items.Add("1500")
        ListBox1.Items.Add("2000")
        ListBox1.Items.Add("4000")
        ListBox1.Items.Add("1940x1380 Foglio Intero")
        ListBox1.Items.Add("1552x1104 Foglio Intero")
        ListBox1.Items.Add("1 Scala reale")
        ListBox1.Items.Add("Planimetria 1:100")
        ListBox1.Items.Add("Planimetria 1:200")
        ListBox1.Items.Add("Planimetria 1:500")
        ListBox1.Items.Add("Planimetria 1:1000")
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        SelezionaScala()
    End Sub

    Private Sub ListBox1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles ListBox1.MouseDoubleClick
        SelezionaScala()
    End Sub

    Sub SelezionaScala()
        Dim ScelScala As Integer = -1
        ' SelectedIndex is -1 when nothing is picked, which sends control to the typed-value
        ' branch below.
        ScelScala = ListBox1.SelectedIndex
        Dim InchScala As Double = 0.02539298669
        If ScelScala >= 0 Then

            ContinuaSiNo = 1

            TempScalaDXF = 1
            Select Case ScelScala
                Case 0 '1:500
                    TempScalaDXF = 0.0423333333 '1:500
                Case 1 '1:750
                    TempScalaDXF = 0.063499999995 '1:750
                Case 2 '1:1000
                    TempScalaDXF = 0.0846666667 '1:1000
                Case 3 '1:1500
                    TempScalaDXF = 0.1269999999 '1:1500
                Case 4 '1:2000
                    TempScalaDXF = 0.1693333333 '1:2000
                Case 5 '1:4000
                    TempScalaDXF = 0.3386666667 '1:4000
                Case 6 '1:1940x1380 
                    TempScalaDXF = 0.423333333  '1:1940x1380 Foglio Intero
                Case 7 '1:1552x1104 
                    TempScalaDXF = 0.3386666667 '1:1552x1104 Foglio Intero
                Case 8 '1:1
                    TempScalaDXF = 1 '1:1
                Case 9 '1:100
                    ' Cases 9 to 12 are derived from InchScala: 9 halves it, 10 uses it as is, 11
                    ' gives 0.02539298669 × 2.5 ≈ 0.0634825, and 12 gives it × 5 ≈ 0.1269649.
                    TempScalaDXF = (InchScala / 2.0) '1:100
                Case 10 '1:200
                    TempScalaDXF = (InchScala) '1:200
                Case 11 '1:500
                    TempScalaDXF = (InchScala * 2.5) '1:500
                Case 12 '1:1000 wide
                    TempScalaDXF = (InchScala / 2 * 10) '1:1000 wide
            End Select

            PlanimetriaSiNo = ScelScala
            ScalaInTesto = ListBox1.Items(ScelScala)
            ScalaImmagine = TempScalaDXF
            ' Formats with at least three and up to eleven decimals, then turns a comma into a dot
            ' so the text always uses a dot whatever the locale; for example, a factor of 1 gives
            ' 1.000.
            TempEstrattoScala = Replace(Trim(Format(ScalaImmagine, "###############0.000########")), ",", ".")

            Ridisegna.Ridisegna2()
            MyBase.Dispose()
            Ridisegna.Ridisegna2()
            MyBase.Dispose()
        Else
            ' Val returns 0 for empty or non-numeric text, so such input falls back to factor 1.
            ' This branch leaves PlanimetriaSiNo, ScalaInTesto and TempEstrattoScala with their
            ' earlier values.
            TempScalaDXF = Val(TextBox1.Text)

            If TempScalaDXF = 0 Then
                TempScalaDXF = 1
            End If
            ContinuaSiNo = 1
            ScalaImmagine = TempScalaDXF
            Ridisegna.Ridisegna2()
            MyBase.Dispose()
        End If
    End Sub

    Private Sub ListBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles ListBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            SelezionaScala()
        End If
    End Sub

    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown

        ' A zero or unreadable value is replaced by 1 before focus moves to Button1, where the
        ' next Enter clicks it.
        If e.KeyCode = Keys.Enter AndAlso Val(TextBox1.Text) = 0 Then TextBox1.Text = "1"
        If e.KeyCode = Keys.Enter Then
            Button1.Focus()
        End If
    End Sub
End Class
