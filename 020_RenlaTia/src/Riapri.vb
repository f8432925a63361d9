''' <summary>
''' Loads the list from Riapri.TXT, one job path per CRLF-separated line, skipping blank lines and
''' selecting the first entry. If the file is missing, the list stays empty. Apri or a double click
''' checks that an entry is selected and that its file still exists, then sets NomeLavoro and
''' ContinuaSiNo to 1. It closes the form before saving the last job and loading the drawing.
''' </summary>
Public Class Riapri
    ' The recent jobs (JalraTro\RenlaTia\Riapri.TXT, most recent first); Apri loads the chosen one.

    Private Sub Riapri_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ContinuaSiNo = -1
        ListBox1.Items.Clear()
        If Dir(CartellaJalraTro & "\RenlaTia\Riapri.TXT") = "" Then Exit Sub
        For Each Riga As String In Split(My.Computer.FileSystem.ReadAllText(CartellaJalraTro & "\RenlaTia\Riapri.TXT"), vbCrLf)
            If Trim(Riga) <> "" Then ListBox1.Items.Add(Riga)
        Next
        If ListBox1.Items.Count > 0 Then ListBox1.SelectedIndex = 0
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click, ListBox1.DoubleClick
        If ListBox1.SelectedIndex < 0 Then
            MsgBox("Seleziona un Lavoro!")
            Exit Sub
        End If
        ' Dir returns "" for a path that no longer exists, so a moved or deleted job is reported
        ' instead of loaded.
        If Dir(ListBox1.SelectedItem) = "" Then
            MsgBox("Il Lavoro " & ListBox1.SelectedItem & vbCrLf & "non è stato trovato!")
            Exit Sub
        End If
        NomeLavoro = ListBox1.SelectedItem
        ContinuaSiNo = 1
        Me.Close()
        Me.Dispose()
        ' These calls run after the form is disposed; they rely only on NomeLavoro, which is
        ' already set.
        SalvaUltimoLavoro()
        CaricaDisegno()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ContinuaSiNo = -1
        Me.Close()
        Me.Dispose()
    End Sub
End Class
