''' <summary>
''' Archive of the DXF sheets, JalraTro\ARCHIVI\DXF\, which the p7m import fills. A selected
''' sheet shows its first lines, where a migrated DXF carries its "999" heading.
''' </summary>
Public Class FOGLIDXF
    ''' <summary>
    ''' Archive folder, set on load; listing, preview and opening all build paths from it.
    ''' </summary>
    Public CartellaDXF As String

    Private Sub FOGLIDXF_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Uses the same saved colour setting as the other archive form, falling back to "White".
        Me.BackColor = Color.FromName(GetSetting("JalraTroMappa", "Configura", "Colore", "White"))
        CartellaDXF = CartellaJalraTro & "\ARCHIVI\DXF"
        CaricaFogli()
    End Sub

    Public Sub CaricaFogli()
        ListBox1.Items.Clear()
        TextBox1.Text = ""
        ' Creating the folder before listing keeps GetFiles working when the archive is still
        ' missing.
        IO.Directory.CreateDirectory(CartellaDXF)
        For Each FileDXF As String In My.Computer.FileSystem.GetFiles(CartellaDXF)
            ' Upper-casing the extension lets ".dxf" and ".DXF" both be listed.
            If UCase(Path.GetExtension(FileDXF)) = ".DXF" Then ListBox1.Items.Add(Path.GetFileName(FileDXF))
        Next
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        ' FileRemoto is shared with other forms, so choosing a sheet here replaces whatever path
        ' it held.
        FileRemoto = CartellaDXF & "\" & ListBox1.Items(ListBox1.SelectedIndex)
        ' ReadLines reads lazily, so Take(20) stops after twenty lines without loading the whole
        ' sheet; shorter files show all their lines.
        TextBox1.Text = Join(File.ReadLines(FileRemoto).Take(20).ToArray, vbCrLf)
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Dim ApriFile As New OpenFileDialog
        ApriFile.Title = "Indica i Fogli DXF da archiviare"
        ApriFile.Filter = "Fogli DXF (*.DXF)|*.DXF"
        ApriFile.Multiselect = True
        If ApriFile.ShowDialog() <> DialogResult.OK Then Exit Sub
        For Each FileDXF As String In ApriFile.FileNames
            ' FileCopy replaces a sheet of the same name already in the archive.
            FileCopy(FileDXF, CartellaDXF & "\" & Path.GetFileName(FileDXF))
        Next
        CaricaFogli()
    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        Process.Start(CartellaDXF & "\" & ListBox1.Items(ListBox1.SelectedIndex))
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Process.Start(CartellaDXF)
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        ScattaUnaFoto()
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        CaricaFogli()
    End Sub
End Class
