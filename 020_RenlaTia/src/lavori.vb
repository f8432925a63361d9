''' <summary>
''' Manages the job files in the LAVORI folder. The list shows file names only, and Scelto rebuilds
''' the full path from the folder and the selected name. It returns "" when nothing is selected, and
''' every button stops on that. Apri sets NomeLavoro and loads the job after the form closes. Copia
''' and Elimina act on the file and then rebuild the list, so it matches the folder.
''' </summary>
Public Class lavori
    ' The jobs kept in JalraTro\RenlaTia\LAVORI (*.TGC): open, copy under a new name, delete.

    Private Function CartellaLavori() As String
        Return CartellaJalraTro & "\RenlaTia\LAVORI"
    End Function

    Private Sub AggiornaLista()
        ListBox1.Items.Clear()
        ' The folder is created if it is missing, so GetFiles does not fail on first use; when the
        ' folder already exists, nothing changes.
        IO.Directory.CreateDirectory(CartellaLavori())
        For Each Lavoro As String In IO.Directory.GetFiles(CartellaLavori(), "*.TGC")
            ListBox1.Items.Add(IO.Path.GetFileName(Lavoro))
        Next
    End Sub

    Private Sub lavori_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AggiornaLista()
    End Sub

    Private Function Scelto() As String
        If ListBox1.SelectedIndex < 0 Then
            MsgBox("Seleziona un Lavoro!")
            Return ""
        End If
        Return CartellaLavori() & "\" & ListBox1.SelectedItem
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click, ListBox1.DoubleClick
        Dim Lavoro As String = Scelto()
        If Lavoro = "" Then Exit Sub
        NomeLavoro = Lavoro
        Me.Close()
        Me.Dispose()
        SalvaUltimoLavoro()
        CaricaDisegno()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim Lavoro As String = Scelto()
        If Lavoro = "" Then Exit Sub
        Dim Nuovo As String = InputBox("Nome della copia:", "Copia Lavoro", IO.Path.GetFileNameWithoutExtension(Lavoro) & "_COPIA")
        If Trim(Nuovo) = "" Then Exit Sub
        ' The typed name is given the .TGC extension: "ROSSI_COPIA" becomes "ROSSI_COPIA.TGC", and
        ' any existing extension is replaced, so "A.1" becomes "A.TGC".
        Nuovo = CartellaLavori() & "\" & IO.Path.ChangeExtension(Trim(Nuovo), "TGC")
        ' An existing job is never overwritten; the check stops the copy before File.Copy is
        ' reached.
        If IO.File.Exists(Nuovo) Then
            MsgBox("Lavoro Esistente!")
            Exit Sub
        End If
        IO.File.Copy(Lavoro, Nuovo)
        AggiornaLista()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim Lavoro As String = Scelto()
        If Lavoro = "" Then Exit Sub
        If MsgBox("Eliminare il Lavoro " & ListBox1.SelectedItem & "?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
        ' The file is deleted only after a Yes answer, and the list is then reloaded from the
        ' folder.
        IO.File.Delete(Lavoro)
        AggiornaLista()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
        Me.Dispose()
    End Sub
End Class
