''' <summary>
''' Shows every KnownColor name that is not a system colour, with a swatch painted next to each
''' name. Load preselects the current default. OK or a double-click stores the chosen name.
''' </summary>
Public Class ElencoColoriConNome
    ' The named colours; the chosen name goes to Configura.ColoreDefault (read with
    ' Color.FromName), ContinuaSiNo 1; closing without a choice gives -1.

    Private Sub ElencoColoriConNome_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ContinuaSiNo = -1
        ListBox1.DrawMode = DrawMode.OwnerDrawFixed
        For Each Nome As String In [Enum].GetNames(GetType(KnownColor))
            If Not Color.FromName(Nome).IsSystemColor Then ListBox1.Items.Add(Nome)
        Next
        ' IndexOf gives -1 when the default is not listed, such as an empty or system colour name,
        ' so nothing is selected.
        ListBox1.SelectedIndex = ListBox1.Items.IndexOf(Configura.ColoreDefault)
    End Sub

    Private Sub ListBox1_DrawItem(sender As Object, e As DrawItemEventArgs) Handles ListBox1.DrawItem
        If e.Index < 0 Then Exit Sub
        e.DrawBackground()
        Dim Nome As String = ListBox1.Items(e.Index)
        Using Pennello As New SolidBrush(Color.FromName(Nome))
            ' The swatch is 20 px wide inside a 2 px margin, and the name starts at 26 px, 4 px
            ' past the swatch.
            e.Graphics.FillRectangle(Pennello, e.Bounds.Left + 2, e.Bounds.Top + 2, 20, e.Bounds.Height - 4)
        End Using
        e.Graphics.DrawString(Nome, e.Font, Brushes.Black, e.Bounds.Left + 26, e.Bounds.Top)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click, ListBox1.DoubleClick
        ' A double-click on empty space also lands here, and with no selection it only shows the
        ' message.
        If ListBox1.SelectedIndex < 0 Then
            MsgBox("Seleziona un colore!")
            Exit Sub
        End If
        Configura.ColoreDefault = ListBox1.SelectedItem
        ContinuaSiNo = 1
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ContinuaSiNo = -1
        Me.Close()
        Me.Dispose()
    End Sub
End Class
