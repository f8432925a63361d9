Public Class ConfiguraInfo
    ' Where the info reports go (Configura.VisualizzaInfo, read by EsportaInfo): last digit
    ' 1 Notepad, 2 clipboard, 3 WRITE, 4 clipboard and message; 30 more keeps the earlier file
    ' below the new report.

    Private Sub ConfiguraInfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ContinuaSiNo = -1
        Dim Modo As Integer = Configura.VisualizzaInfo Mod 10
        RadioButton1.Checked = (Modo <> 2 And Modo <> 3 And Modo <> 4)
        RadioButton2.Checked = (Modo = 2)
        RadioButton3.Checked = (Modo = 3)
        RadioButton4.Checked = (Modo = 4)
        CheckBox1.Checked = (Configura.VisualizzaInfo > 30)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim Modo As Integer = 1
        If RadioButton2.Checked Then Modo = 2
        If RadioButton3.Checked Then Modo = 3
        If RadioButton4.Checked Then Modo = 4
        If CheckBox1.Checked Then Modo = Modo + 30
        Configura.VisualizzaInfo = Modo
        DP_SalvaGeoTGC()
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
