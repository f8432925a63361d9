''' <summary>
''' Archive of the booklets elaborated by Pregeo, the files filed under
''' JalraTro\ARCHIVI\LibrettiElaborati\ by year (RILIEVO.DAT, RILIEVO.CSV, RILIEVO.EMP ...).
''' CartellaDaAprire, when set (command LIBRETTIELABORATI|folder), is opened instead.
''' </summary>
Public Class LibrettiElaborati
    Public Cartella As String

    Private Sub LibrettiElaborati_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = Color.FromName(GetSetting("JalraTroMappa", "Configura", "Colore", "White"))
        Cartella = CartellaJalraTro & "\ARCHIVI\LibrettiElaborati"
        If Trim(CartellaDaAprire) <> "" Then Cartella = CartellaDaAprire
        IO.Directory.CreateDirectory(Cartella)
        CaricaLibretti()
    End Sub
    ''' <summary>
    ''' Lists every file under Cartella by its path inside it, for example "2024\RILIEVO.DAT".
    ''' </summary>
    Public Sub CaricaLibretti()
        ListBox1.Items.Clear()
        TextBox1.Text = ""
        Me.Text = "Archivio Libretti Elaborati di Pregeo : " & Cartella
        For Each FileLibretto As String In Directory.GetFiles(Cartella, "*", SearchOption.AllDirectories)
            ListBox1.Items.Add(Mid(FileLibretto, Len(Cartella) + 2))
        Next
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        FileRemoto = Cartella & "\" & ListBox1.Items(ListBox1.SelectedIndex)
        ' Images and PDF files are opened with Apri File; the booklet, points and reports are text.
        Select Case UCase(Path.GetExtension(FileRemoto))
            Case ".PNG", ".PDF", ".JPG", ".TIF"
                TextBox1.Text = ""
            Case Else
                TextBox1.Text = My.Computer.FileSystem.ReadAllText(FileRemoto)
        End Select
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        ScattaUnaFoto()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Process.Start(Cartella)
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        Process.Start(Cartella & "\" & ListBox1.Items(ListBox1.SelectedIndex))
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        CaricaLibretti()
    End Sub
End Class
