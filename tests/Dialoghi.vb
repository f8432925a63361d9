' Helpers of the tests: a JalraTro folder of the test's own, and a closer for the modal dialogs
' (MsgBox, MessageBox, ShowDialog) that a job opens on the test's own thread.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Dialoghi
    ''' <summary>Makes a new folder with a JalraTro tree (stubs/casa.sh), points the code's
    ''' JalraTro and Windows folder globals at it and returns the JalraTro folder.</summary>
    Function NuovaCasa() As String
        Dim Casa = Path.Combine(Path.GetTempPath(), "jalratro-test-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Casa)
        Process.Start("bash", Path.Combine(Application.StartupPath, "..", "stubs", "casa.sh") & " " & Casa).WaitForExit()
        CartellaJalraTro = Path.Combine(Casa, "JalraTro")
        CartellaJalraTroRISORSE = CartellaJalraTro & "\RISORSE"
        ' The Windows folder, whose pregeo.ini CaricaComuni reads: the test's own.
        PercorsoWindows = Casa
        File.WriteAllText(Casa & "/pregeo.ini", "")
        Return CartellaJalraTro
    End Function

    ''' <summary>Runs Azione; each modal form that opens meanwhile is closed and its text and
    ''' message are returned, one dialog an item. A file dialog (mono's own form) gets the next
    ''' name of File, if any, typed in and confirmed. A form whose class name is a key of Risposte
    ''' is handed to that answer instead (which acts on it as a user would, and closes it).</summary>
    Function ChiudendoDialoghi(Azione As Action, Optional Risposta As DialogResult = DialogResult.OK, Optional File As String() = Nothing,
                               Optional Risposte As Dictionary(Of String, Action(Of Form)) = Nothing) As List(Of String)
        Dim Scelte As New Queue(Of String)(If(File, {}))
        Dim Risposti As New HashSet(Of Form)
        Dim Visti As New List(Of String)
        Dim Orologio As New Timer With {.Interval = 200}
        AddHandler Orologio.Tick,
            Sub()
                For Each F As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If F.Modal AndAlso Risposte IsNot Nothing AndAlso Risposte.ContainsKey(F.GetType().Name) Then
                        If Not Risposti.Add(F) Then Continue For
                        Visti.Add(F.GetType().Name)
                        Dim Modulo = F
                        ' Posted, so that a dialog the answer opens is closed by a later tick.
                        F.BeginInvoke(Sub() Risposte(Modulo.GetType().Name)(Modulo))
                    ElseIf F.Modal AndAlso F.GetType().Name = "DialogForm" AndAlso Scelte.Count > 0 Then
                        Dim Nome = Controlli(F).OfType(Of ComboBox).First(Function(C) C.DropDownStyle = ComboBoxStyle.DropDown)
                        Visti.Add(F.Text & "|" & Scelte.Peek())
                        Nome.Text = Scelte.Dequeue()
                        ' Posted, so that a prompt the button opens (create / overwrite) is closed by a later tick.
                        F.BeginInvoke(New Action(AddressOf Controlli(F).OfType(Of Button).First(Function(B) B.Text = "Open" Or B.Text = "Save").PerformClick))
                    ElseIf F.Modal Then
                        Dim Messaggio = F.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                        Visti.Add(F.Text & "|" & If(Messaggio Is Nothing, String.Join("|", TestiDi(F)), Messaggio.GetValue(F)))
                        F.DialogResult = Risposta
                        F.Close()
                    End If
                Next
            End Sub
        Orologio.Start()
        Try
            Azione()
        Finally
            Orologio.Stop()
            Orologio.Dispose()
        End Try
        Return Visti
    End Function

    ''' <summary>Calls a form's event handler by name, as its control's event does.</summary>
    Sub Chiama(Oggetto As Object, Metodo As String)
        Oggetto.GetType().GetMethod(Metodo, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).Invoke(Oggetto, {Oggetto, EventArgs.Empty})
    End Sub

    ''' <summary>Clicks a control or tool strip item through its OnClick, as a user's click does
    ''' (PerformClick skips a control whose form is not shown).</summary>
    Sub Clic(Controllo As Object)
        Controllo.GetType().GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Controllo, {EventArgs.Empty})
    End Sub

    Private Function TestiDi(C As Control) As IEnumerable(Of String)
        Return Controlli(C).Where(Function(Figlio) Figlio.Text <> "").Select(Function(Figlio) Figlio.Text)
    End Function

    Function Controlli(C As Control) As List(Of Control)
        Dim Tutti As New List(Of Control)
        For Each Figlio As Control In C.Controls
            Tutti.Add(Figlio)
            Tutti.AddRange(Controlli(Figlio))
        Next
        Return Tutti
    End Function
End Module
