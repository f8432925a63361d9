' Helpers of the tests: a JalraTro folder of the test's own, and a closer for the modal dialogs
' (MsgBox, MessageBox, ShowDialog) that a job opens on the test's own thread.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Dialoghi
    ''' <summary>Makes a new folder with a JalraTro tree (stubs/casa.sh), points the code's
    ''' JalraTro folder globals at it and returns it.</summary>
    Function NuovaCasa() As String
        Dim Casa = Path.Combine(Path.GetTempPath(), "jalratro-test-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Casa)
        Process.Start("bash", Path.Combine(Application.StartupPath, "..", "stubs", "casa.sh") & " " & Casa).WaitForExit()
        CartellaJalraTro = Path.Combine(Casa, "JalraTro")
        CartellaJalraTroRISORSE = CartellaJalraTro & "\RISORSE"
        Return CartellaJalraTro
    End Function

    ''' <summary>Runs Azione; each modal form that opens meanwhile is closed and its text and
    ''' message are returned, one dialog an item.</summary>
    Function ChiudendoDialoghi(Azione As Action, Optional Risposta As DialogResult = DialogResult.OK) As List(Of String)
        Dim Visti As New List(Of String)
        Dim Orologio As New Timer With {.Interval = 200}
        AddHandler Orologio.Tick,
            Sub()
                For Each F As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If F.Modal Then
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

    Private Function TestiDi(C As Control) As IEnumerable(Of String)
        Dim Testi As New List(Of String)
        For Each Figlio As Control In C.Controls
            If Figlio.Text <> "" Then Testi.Add(Figlio.Text)
            Testi.AddRange(TestiDi(Figlio))
        Next
        Return Testi
    End Function
End Module
