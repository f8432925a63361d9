Namespace My
    ' The start of OK_Calcoli: Visual Basic's application model. The licence check runs first;
    ' "TRACCIAMENTO" (RenlaTia) opens the stakeout form, no command (the launcher) the start window
    ' with the three calculations.
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = False
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            TempoScadutoOld()
            If UCase(Trim(Command())) = "TRACCIAMENTO" Then
                Me.MainForm = Global.OK_Calcoli.Form4
            Else
                Me.MainForm = Global.OK_Calcoli.Form1
            End If
        End Sub
    End Class
End Namespace
