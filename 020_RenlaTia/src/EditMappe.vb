''' <summary>
''' Lets the user edit the job's images one at a time. Load fills the list from Raster in array
''' order, so a list index is also the Raster index used by every handler. Picking an entry copies
''' that image's fields into the boxes, and Button3 writes them back. Button1 applies the pending
''' edits, saves, reloads, closes and redraws. ContinuaSiNo is 1 only on that path and -1 on load or
''' cancel.
''' </summary>
Public Class EditMappe
    ' The job's images (Raster(), MAPPE.TXT): place, scale, layer, lock or delete each one;
    ' Conferma saves MAPPE.TXT and reloads the images.

    Private Sub EditMappe_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ContinuaSiNo = -1
        ListBox1.Items.Clear()
        For i = 0 To RasterTot - 1
            ListBox1.Items.Add(Raster(i).NomeCorto)
        Next
        If ListBox1.Items.Count > 0 Then ListBox1.SelectedIndex = 0
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        Dim i As Integer = ListBox1.SelectedIndex
        If i < 0 Then Exit Sub
        ' Commas become dots because Val reads only a dot as the decimal mark, so a comma-decimal
        ' culture still reads back correctly.
        TextBox1.Text = Replace(Raster(i).X.ToString, ",", ".")
        TextBox2.Text = Replace(Raster(i).Y.ToString, ",", ".")
        TextBox3.Text = Replace(Raster(i).Scala.ToString, ",", ".")
        TextBox4.Text = Raster(i).NomeLayer
        CheckBox1.Checked = (Raster(i).Bloccato <> 0)
        CheckBox2.Checked = (Raster(i).Eliminato <> 0)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim i As Integer = ListBox1.SelectedIndex
        If i < 0 Then
            MsgBox("Seleziona un'Immagine!")
            Exit Sub
        End If
        Raster(i).X = Val(TextBox1.Text)
        Raster(i).Y = Val(TextBox2.Text)
        ' A zero, negative or non-numeric scale is ignored and the old scale is kept; "abc" gives
        ' 0 and changes nothing.
        If Val(TextBox3.Text) > 0 Then Raster(i).Scala = Val(TextBox3.Text)
        Raster(i).NomeLayer = TextBox4.Text
        Raster(i).Bloccato = If(CheckBox1.Checked, 1, 0)
        Raster(i).Eliminato = If(CheckBox2.Checked, -1, 0)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The boxes are applied before saving so unsaved edits are not lost; with nothing selected
        ' the message appears but the save still runs.
        Button3_Click(sender, e)
        DP_SalvaRaster()
        DP_CaricaRaster()
        ContinuaSiNo = 1
        Me.Close()
        Me.Dispose()
        RigeneraTutto()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ContinuaSiNo = -1
        Me.Close()
        Me.Dispose()
    End Sub
End Class
