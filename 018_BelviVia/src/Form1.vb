''' <summary>
''' Edits the backup settings and lists the files found in the backup folder PregeoPercorsoArch2.
''' Load fills the three text boxes from the shared globals once the configuration is loaded.
''' Button1 writes the boxes back into those globals before saving them. Button2 runs SalvaArch2 and
''' then lists the folder again.
''' </summary>
Public Class Form1
    ' Finestra principale di BelviVia (Pregeo Backup): la configurazione dei backup (JalraTro\OK_Pregeo.INI),
    ' il backup dell'archivio di Pregeo (SalvaArch2), la verifica degli aggiornamenti e il collegamento sul desktop.

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreaCartellaJalraTro()
        CaricaConfigurazioneBackGeo()
        TextBox1.Text = PregeoPercorsoEXE
        TextBox2.Text = PregeoPercorsoArch2
        TextBox3.Text = PregeoTestoDaPreporre
        ElencaBackup()
    End Sub

    Sub ElencaBackup()
        ListBox1.Items.Clear()
        ' Dir with a pattern starts a search, and each call to Dir() with no argument returns the
        ' next name. An empty string ends the loop.
        Dim NomeFile As String = Dir(PregeoPercorsoArch2 & "\*.*", vbNormal)
        Do While NomeFile <> ""
            ListBox1.Items.Add(NomeFile)
            ' Dir keeps one search state for the whole program, so nothing that itself calls Dir
            ' may run inside this loop.
            NomeFile = Dir()
        Loop
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        PregeoPercorsoEXE = TextBox1.Text
        PregeoPercorsoArch2 = TextBox2.Text
        PregeoTestoDaPreporre = TextBox3.Text
        SalvaConfigurazioneBackGeo()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        SalvaArch2()
        ElencaBackup()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        VerificaAggiornamenti()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Collegamentodesk()
    End Sub
End Class
