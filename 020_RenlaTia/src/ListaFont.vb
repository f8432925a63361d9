Imports System.Drawing.Text

Public Class ListaFont

    ''' <summary>
    ''' Preview font currently assigned to Label1, kept so the previous one can be disposed when a
    ''' new family is shown.
    ''' </summary>
    Private fontAnteprima As Font

    Private Sub ListaFont_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The list shows the installed family names in the order the collection returns them.
        Dim installedFonts As New InstalledFontCollection()

        Dim font As FontFamily
        For Each font In installedFonts.Families
            ListBox1.Items.Add(font.Name)

        Next
        installedFonts.Dispose()


        Dim Index As Integer
        ' FindString matches a prefix, ignoring case, so the first family starting with
        ' FontDefault is chosen; setting SelectedIndex raises SelectedIndexChanged, which draws
        ' the preview.
        Index = ListBox1.FindString(Configura.FontDefault)
        ' Starting at -1 means that closing the window any other way than a confirm leaves the
        ' result as cancelled.
        ContinuaSiNo = -1
        If Index >= 0 Then
            ListBox1.SelectedIndex = Index
        End If


    End Sub
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ScattaUnaFoto()
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        ' ContinuaSiNo tells the caller the outcome: -1 cancelled, 1 confirmed.
        ContinuaSiNo = -1
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' With nothing selected the dialog stays open and FontDefault keeps its value.
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        ' The items are plain family-name strings, so FontDefault stores a name, not a Font.
        Configura.FontDefault = ListBox1.Items(ListBox1.SelectedIndex)
        ContinuaSiNo = 1
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        Dim INDICE As Integer = ListBox1.SelectedIndex
        If INDICE < 0 Then Exit Sub
        Label1.Text = ListBox1.Items(INDICE)
        ' The preview tries Regular, then Bold, then Italic, then Bold Or Italic, because creating
        ' a Font with a style the family lacks throws; a family that only has bold italic ends on
        ' the last choice.
        Dim stile As FontStyle = FontStyle.Regular
        Using famiglia As New FontFamily(Label1.Text)
            If Not famiglia.IsStyleAvailable(stile) Then stile = FontStyle.Bold
            If Not famiglia.IsStyleAvailable(stile) Then stile = FontStyle.Italic
            If Not famiglia.IsStyleAvailable(stile) Then stile = FontStyle.Bold Or FontStyle.Italic
        End Using
        Dim nuovo As New Font(Label1.Text, 14, stile)
        Label1.Font = nuovo
        ' The old font is disposed only after Label1 points to the new one, so the label never
        ' draws with a disposed font.
        If fontAnteprima IsNot Nothing Then fontAnteprima.Dispose()
        fontAnteprima = nuovo

    End Sub

    Private Sub ListBox1_DoubleClick(sender As Object, e As EventArgs) Handles ListBox1.DoubleClick
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        ' A double-click confirms exactly like ToolStripButton1.
        Configura.FontDefault = ListBox1.Items(ListBox1.SelectedIndex)
        ContinuaSiNo = 1
        Me.Close()
        Me.Dispose()
    End Sub
End Class
