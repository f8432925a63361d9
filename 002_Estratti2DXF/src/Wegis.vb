Public Class Wegis
    ' Main form of Estratti2DXF. ListaLayer, ListaEntita and ListaCase collect the DXF lines that
    ' Module1's writers make (layer table, entities, building outlines).

    Private Comando As String

    Private Sub Wegis_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CreaCartellaJalraTro()
        TempoScadutoNew()
        CaricaConfigurazione()
        Comando = Trim(Replace(Command(), """", ""))
        If MostraPreferenzeSINO = 1 And UCase(Comando) <> "PREFERENZE" Then Preferenze.ShowDialog()
    End Sub

    Private Sub Wegis_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        If Comando = "" Then Exit Sub
        Esegui(Comando)
        Me.Close()
    End Sub

    ''' <summary>Each button carries its command in Tag, as the launcher passes it.</summary>
    Private Sub Comando_Click(sender As Object, e As EventArgs) Handles BottoneCXF.Click, BottoneVAXPNG.Click, BottoneVAXPDF.Click,
            BottoneVAXPDF2.Click, BottoneModulistica.Click, BottoneProposta.Click, BottoneEMP.Click, BottoneZIP.Click,
            BottoneIncolla.Click, BottoneP7M.Click, BottonePreferenze.Click
        Esegui(CStr(DirectCast(sender, Button).Tag))
    End Sub

    Private Sub BottoneVersione_Click(sender As Object, e As EventArgs) Handles BottoneVersione.Click
        MostraVersione()
    End Sub

    Private Sub Esegui(Parola As String)
        Me.Cursor = Cursors.WaitCursor
        TestoEsito.Text = Parola & " ..."
        Application.DoEvents()
        LibrettoSplit.EstrattoReport = ""
        EseguiComandoEstratti(Parola)
        Me.Cursor = Cursors.Default
        TestoEsito.Text = Parola & vbCrLf & If(UltimoDXF <> "", "DXF: " & UltimoDXF & vbCrLf & vbCrLf & LibrettoSplit.EstrattoReport, "")
    End Sub
End Class
