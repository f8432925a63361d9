Imports System.IO

' Helpers of the tests: a test home for the JalraTro folders, and a closer for the modal dialogs
' (MsgBox, MessageBox, ShowDialog) that a job opens on the test's own thread.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Dialoghi
    ''' <summary>Makes a new empty folder and points HOME (MyDocuments under mono) at it.</summary>
    Function NuovaCasa() As String
        Dim Casa = Path.Combine(Path.GetTempPath(), "jalratro-test-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Casa)
        Environment.SetEnvironmentVariable("HOME", Casa)
        Return Casa
    End Function

    ''' <summary>Runs Azione; each modal form that opens meanwhile is closed and its text and
    ''' labels are returned, one dialog a line.</summary>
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
