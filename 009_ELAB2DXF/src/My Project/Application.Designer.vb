Namespace My
    ' The start of ELAB2DXF: Visual Basic's application model. After the licence check and the
    ' configuration, the launcher's command chooses the form: DaElabPregeoADXF the list of Pregeo's
    ' elaborated booklets; ALLTOALL, DaXYZPregeoADXF, ESTRDATI, INCOLLAELABORAPREGEO or none the
    ' All2All editor (All2All_Shown runs the command's first step); any other command names a
    ' booklet to open at once (Libretto2DXF).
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
            TempoScadutoNew()
            ' Every undo snapshot (SalvaUndoRedo) is written into JalraTro\UNDOREDO.
            IO.Directory.CreateDirectory(CartellaJalraTro & "\UNDOREDO")
            CaricaConfigurazione()
            Select Case UCase(Trim(Command()))
                Case "DAELABPREGEOADXF"
                    Me.MainForm = Global.ELAB2DXF.Dapregeoadxf
                Case "", "ALLTOALL", "DAXYZPREGEOADXF", "ESTRDATI", "INCOLLAELABORAPREGEO"
                    Me.MainForm = Global.ELAB2DXF.All2All
                Case Else
                    Libretto2DXF = Trim(Command())
                    Me.MainForm = Global.ELAB2DXF.Dapregeoadxf
            End Select
        End Sub
    End Class
End Namespace
