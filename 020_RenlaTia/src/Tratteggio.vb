''' <summary>
''' Lists the five styles in order, so that the list index equals the style number, and preselects
''' the current default only when it lies in 0 to 4. Conferma or a double click stores the selected
''' index and sets ContinuaSiNo to 1. With nothing selected, a message is shown and the form stays
''' open. Annulla sets ContinuaSiNo to -1.
''' </summary>
Public Class Tratteggio
    ' Line style 0-4 (as the Layers form lists them) into Configura.TratteggioDefault.

    Private Sub Tratteggio_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ContinuaSiNo = -1
        ListBox1.Items.AddRange(New Object() {"Continua", "Tratteggiata", "Punteggiata", "Tratto-punto", "Tratto-punto-punto"})
        If Configura.TratteggioDefault >= 0 And Configura.TratteggioDefault < 5 Then ListBox1.SelectedIndex = Configura.TratteggioDefault
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click, ListBox1.DoubleClick
        If ListBox1.SelectedIndex < 0 Then
            MsgBox("Seleziona un tratteggio!")
            Exit Sub
        End If
        Configura.TratteggioDefault = ListBox1.SelectedIndex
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
