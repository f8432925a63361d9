''' <summary>
''' Archive of the XML cadastral searches, JalraTro\ARCHIVI\XML\. A search is read with
''' LetturaXML; importing one with NomePartNML also files its parcel in ARCHIVI\PARTICELLE and
''' its owners in ARCHIVI\DITTE.
''' </summary>
Public Class EsploraVisure
    ''' <summary>
    ''' Archive folder, set when the form loads; listing, reading and selection all build their
    ''' paths from it, so it must be set before CaricaVisure runs.
    ''' </summary>
    Public CartellaVisure As String

    Private Sub EsploraVisure_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The background colour comes from the saved "Colore" setting, and is "White" when nothing
        ' has been saved.
        Me.BackColor = Color.FromName(GetSetting("JalraTroMappa", "Configura", "Colore", "White"))
        CartellaVisure = CartellaJalraTro & "\ARCHIVI\XML"
        CaricaVisure()
    End Sub

    ''' <summary>
    ''' Rebuilds the list from the folder on each call, so searches added or removed outside this
    ''' form show up after a reload.
    ''' </summary>
    Public Sub CaricaVisure()
        ListBox1.Items.Clear()
        TextBox1.Text = ""
        ' Creating the folder first lets GetFiles work on first use, when the archive does not yet
        ' exist.
        IO.Directory.CreateDirectory(CartellaVisure)
        For Each FileVisura As String In My.Computer.FileSystem.GetFiles(CartellaVisure)
            ' The extension is upper-cased before the check, so ".xml" and ".XML" both appear;
            ' only the file name is listed.
            If UCase(Path.GetExtension(FileVisura)) = ".XML" Then ListBox1.Items.Add(Path.GetFileName(FileVisura))
        Next
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        ' An index of -1 means nothing is selected, so nothing is read.
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        ' LetturaXML must run first because it fills Mappale, whose fields the report below reads.
        LetturaXML(CartellaVisure & "\" & ListBox1.Items(ListBox1.SelectedIndex))
        With Mappale
            TextBox1.Text = .TitoloDiVisura & " del " & .VisuraData & " " & .VisuraOra & vbCrLf & vbCrLf &
                "Comune       : " & .NomeComune & " (" & .CodiceComune & ") " & .SiglaProvincia & vbCrLf &
                "Foglio       : " & .Foglio & vbCrLf &
                "Particella   : " & .NomeParticella & vbCrLf &
                "Qualita      : " & .Qualita & vbCrLf &
                "Classe       : " & .Classe & vbCrLf &
                "Superficie   : " & .SuperficieNominale & vbCrLf &
                "R.Dominicale : " & .RedditoDominicale & vbCrLf &
                "R.Agrario    : " & .RedditoAgrario & vbCrLf & vbCrLf &
                .Intestati & vbCrLf & .IntestatixPregeo
        End With
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Dim ApriFile As New OpenFileDialog
        ApriFile.Title = "Indica le Visure XML da archiviare"
        ApriFile.Filter = "Visura XML (*.XML)|*.XML"
        ApriFile.Multiselect = True
        If ApriFile.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' Each chosen file is passed on its own to NomePartNML; the list is reloaded once, after
        ' all of them.
        For Each FileVisura As String In ApriFile.FileNames
            NomePartNML(FileVisura)
        Next
        CaricaVisure()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Process.Start(CartellaVisure)
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        ScattaUnaFoto()
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        CaricaVisure()
    End Sub
End Class
