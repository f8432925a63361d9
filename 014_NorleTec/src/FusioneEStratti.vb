''' <summary>
''' Archive of the merged extracts, JalraTro\ARCHIVI\FUSIONI\: an EMP extract with its PNG
''' image, or a DXF. An EMP opens in Estratti2DXF, which takes the extract as its argument.
''' </summary>
Public Class FusioneEStratti
    ''' <summary>
    ''' Set on each Load from CartellaJalraTro. Every list, read, copy and open in this form builds
    ''' its path from it.
    ''' </summary>
    Public CartellaFusioni As String

    Private Sub FusioneEStratti_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The colour name is read from the JalraTroMappa\Configura settings, and is White when it
        ' is missing.
        Me.BackColor = Color.FromName(GetSetting("JalraTroMappa", "Configura", "Colore", "White"))
        CartellaFusioni = CartellaJalraTro & "\ARCHIVI\FUSIONI"
        CaricaFusioni()
    End Sub

    Public Sub CaricaFusioni()
        ListBox1.Items.Clear()
        TextBox1.Text = ""
        ' CreateDirectory does nothing if the folder already exists, and it keeps GetFiles from
        ' failing on a first run.
        IO.Directory.CreateDirectory(CartellaFusioni)
        For Each FileFusione As String In My.Computer.FileSystem.GetFiles(CartellaFusioni)
            ' Only the file name is listed, and the handlers rebuild the full path by putting
            ' CartellaFusioni in front of it.
            ListBox1.Items.Add(Path.GetFileName(FileFusione))
        Next
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        FileRemoto = CartellaFusioni & "\" & ListBox1.Items(ListBox1.SelectedIndex)
        ' UCase makes the match ignore case, so a.emp and A.EMP both show as text. A PNG or any
        ' other file clears the box.
        Select Case UCase(Path.GetExtension(FileRemoto))
            Case ".EMP", ".DXF", ".TXT"
                TextBox1.Text = My.Computer.FileSystem.ReadAllText(FileRemoto)
            Case Else
                TextBox1.Text = ""
        End Select
    End Sub
    ''' <summary>
    ''' Copies the chosen files into the archive; an EMP brings its PNG along when there is one.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Dim ApriFile As New OpenFileDialog
        ApriFile.Title = "Indica le Fusioni da archiviare"
        ApriFile.Filter = "Fusioni Estratti (*.EMP;*.DXF)|*.EMP;*.DXF"
        ApriFile.Multiselect = True
        If ApriFile.ShowDialog() <> DialogResult.OK Then Exit Sub
        For Each FileFusione As String In ApriFile.FileNames
            ' FileCopy overwrites a file of the same name that is already in the archive.
            FileCopy(FileFusione, CartellaFusioni & "\" & Path.GetFileName(FileFusione))
            ' And does not short-circuit, so Dir runs for every file and returns an empty string
            ' when the PNG is absent. ChangeExtension turns C:\X\A.EMP into C:\X\A.PNG.
            If UCase(Path.GetExtension(FileFusione)) = ".EMP" And Dir(Path.ChangeExtension(FileFusione, "PNG")) <> "" Then
                FileCopy(Path.ChangeExtension(FileFusione, "PNG"), CartellaFusioni & "\" & Path.GetFileName(Path.ChangeExtension(FileFusione, "PNG")))
            End If
        Next
        CaricaFusioni()
    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        FileRemoto = CartellaFusioni & "\" & ListBox1.Items(ListBox1.SelectedIndex)
        If UCase(Path.GetExtension(FileRemoto)) = ".EMP" Then
            ' The EMP path is wrapped in Chr(34) quotes so that spaces in it stay a single
            ' argument.
            Process.Start(Application.StartupPath & "\ESTRATTI2DXF.EXE", Chr(34) & FileRemoto & Chr(34))
        Else
            ' Any other file opens with the program that Windows associates with its extension.
            Process.Start(FileRemoto)
        End If
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Process.Start(CartellaFusioni)
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        ScattaUnaFoto()
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        CaricaFusioni()
    End Sub
End Class
