' The start of Form9 and the events of its controls: the licence check, the caller's command,
' the list of the extracts of the folder in Label1 and the display of the chosen one.
Partial Public Class Form9
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The command the program was started with: "" (browse the extracts), "ASSOCIA" (the chosen extract is
    ''' written to TEMP\ESTRATTOASSOCIATO.txt for the caller), "CHIUDI" (closing does not return to the launcher)
    ''' or the base name of an extract of Pregeo's folder to select.
    ''' </summary>
    Public ComandoAvvio As String = ""

    Private Sub Form9_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim ColoreFirma As String = GetSetting("JalraTroMappa", "Configura", "Colore", "White")
        Me.BackColor = Color.FromName(ColoreFirma)
        Call TempoScadutoOld() : Call CreaCartellaJalraTro()
        CaricaRisorsePregeo()
        ComandoAvvio = UCase(Trim(Command()))
        Label1.Text = UCase(DrivePregeoProg & "\pregeo\Estratti")
        AvviaComando()
    End Sub

    ''' <summary>
    ''' Lists the extracts of the folder in Label1 (Pregeo's) for the command in ComandoAvvio. With ASSOCIA the
    ''' file of the last association is removed first, so after the exit it exists only if an extract was
    ''' chosen; a base name selects that extract.
    ''' </summary>
    Sub AvviaComando()
        If ComandoAvvio = "ASSOCIA" And Dir(CartellaJalraTro & "\TEMP\ESTRATTOASSOCIATO.txt") <> "" Then Kill(CartellaJalraTro & "\TEMP\ESTRATTOASSOCIATO.txt")
        AggiornaListon()
        If ComandoAvvio = "" Or ComandoAvvio = "ASSOCIA" Or ComandoAvvio = "CHIUDI" Then Exit Sub
        For I As Integer = 0 To ListBox1.Items.Count - 1
            If UCase(Split(ListBox1.Items(I), ".")(0)) = ComandoAvvio Then ListBox1.SelectedIndex = I : Exit For
        Next
    End Sub

    Private Sub Form9_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Started by another program (ASSOCIA, CHIUDI) the window ends there; otherwise the launcher comes back.
        If ComandoAvvio <> "ASSOCIA" And ComandoAvvio <> "CHIUDI" Then TornaAGeomappa()
    End Sub

    ''' <summary>
    ''' Fills ListBox1 with the extracts of the folder in Label1, one item "NAME.PNG" for each PNG, and clears
    ''' what was shown of the previous choice.
    ''' </summary>
    Friend Sub AggiornaListon()
        If PictureBox1.Image IsNot Nothing Then PictureBox1.Image.Dispose() : PictureBox1.Image = Nothing
        ListBox1.Items.Clear()
        ListBox2.Items.Clear()
        ListBox2.Visible = False
        Label13.Text = "Provincia : "
        Dim FilePNG = Dir(Label1.Text & "\*.PNG")
        Do While FilePNG <> ""
            ListBox1.Items.Add(FilePNG)
            FilePNG = Dir()
        Loop
        ToolStripLabel1.Text = "Estratti : " & ListBox1.Items.Count
    End Sub

    ''' <summary>
    ''' Shows the chosen extract: its EMP lines in ListBox2, its PNG in PictureBox1, its province in Label13,
    ''' and keeps it in LibrettoSplit for the commands.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        Selezione = ListBox1.SelectedIndex
        EstrattoSelezione = ListBox1.Items(Selezione)
        EstrattoNomePuro = Split(EstrattoSelezione, ".")(0)
        LibrettoSplit.EstrattoNome = EstrattoSelezione
        LibrettoSplit.EstrattoNomeCompleto = Label1.Text & "\" & EstrattoSelezione
        LibrettoSplit.Estratto = ""
        If Dir(IO.Path.ChangeExtension(LibrettoSplit.EstrattoNomeCompleto, "EMP")) <> "" Then LibrettoSplit.Estratto = My.Computer.FileSystem.ReadAllText(IO.Path.ChangeExtension(LibrettoSplit.EstrattoNomeCompleto, "EMP"))
        ListBox2.Items.Clear()
        For Each Riga In Split(LibrettoSplit.Estratto, vbCrLf)
            If Riga <> "" Then ListBox2.Items.Add(Riga)
        Next
        ListBox2.Visible = True
        EsplodiEstratto()
        Label13.Text = "Provincia : " & LibrettoSplit.EstrattoProvincia
        If PictureBox1.Image IsNot Nothing Then PictureBox1.Image.Dispose()
        ' Read through IO, which takes the "\" joins under mono as System.Drawing does not; the file stays free.
        PictureBox1.Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(LibrettoSplit.EstrattoNomeCompleto)))
    End Sub

    Private Sub ListBox1_Click(sender As Object, e As EventArgs) Handles ListBox1.Click
        ' Started with ASSOCIA, a click on an extract is the choice: its EMP goes to the caller and the program ends.
        If ComandoAvvio <> "ASSOCIA" Or ListBox1.SelectedIndex < 0 Then Exit Sub
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\TEMP\ESTRATTOASSOCIATO.txt", Label1.Text & "\" & IO.Path.ChangeExtension(ListBox1.Items(ListBox1.SelectedIndex), "EMP"), False, System.Text.Encoding.ASCII)
        Me.Close()
    End Sub

    Private Sub ListBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox2.SelectedIndexChanged, ListBox2.Click
        ' The chosen EMP line in full, also where the list cuts it.
        If ListBox2.SelectedIndex > -1 Then ToolStripLabel1.Text = ListBox2.Items(ListBox2.SelectedIndex)
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        Process.Start(Application.StartupPath & "\JalraTroVisualizza.exe", """" & LibrettoSplit.EstrattoNomeCompleto & """")
    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click
        FolderBrowserDialog1.SelectedPath = Label1.Text
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            Label1.Text = FolderBrowserDialog1.SelectedPath
            AggiornaListon()
        End If
    End Sub

    Private Sub ArchiviaDitteSuEstrattoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ArchiviaDitteSuEstrattoToolStripMenuItem.Click
        If ListBox1.SelectedIndex < 0 Then MsgBox("Seleziona un Estratto!") : Exit Sub
        ArchiviaDitte()
        MsgBox("Ditte archiviate in " & CartellaJalraTro & "\ARCHIVI\DITTE")
    End Sub

    Private Sub ArchiviaParticelleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ArchiviaParticelleToolStripMenuItem.Click
        If ListBox1.SelectedIndex < 0 Then MsgBox("Seleziona un Estratto!") : Exit Sub
        ' ArchiviaParticelle reads the text in LibrettoSplit.Libretto.
        LibrettoSplit.Libretto = LibrettoSplit.Estratto
        ArchiviaParticelle()
        MsgBox("Particelle archiviate in " & CartellaJalraTro & "\ARCHIVI\PARTICELLE")
    End Sub
End Class
