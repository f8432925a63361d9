' Custom paint handlers draw multi-line captions on the form's buttons in place of their standard
' text, and the designer's Dispose override releases the form's components. Each handler reads the
' text in Bottoni at the same index as its button number, splits it on vbCrLf, and draws the first
' line at y = 5 in fontTitolo and the second at y = 25 in fontSotto. The x position comes from
' Ichese. The fields Interfaccia, Bottoni, fontTitolo, fontSotto and Ichese are shared by every
' handler here, so changing one affects all of these buttons.
Imports System.Math
Imports System.Drawing.Drawing2D
Namespace JalraTroMappa2026
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    'Richiesto da Progettazione Windows Form

    Private Sub Button1_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Button1.Paint
        ' When Interfaccia is zero or negative the handler returns before touching the caption, so
        ' the button keeps its normal Text and the standard drawing is left as it is.
        If Interfaccia <= 0 Then Exit Sub
        ' The caption is emptied so the standard button drawing shows no text underneath the two
        ' custom lines drawn below.
        Button1.Text = ""
        ' Bottoni(1) must hold at least two lines joined by vbCrLf, because c(1) is read
        ' unconditionally. For example, "Mappa" & vbCrLf & "Apri" splits into {"Mappa", "Apri"}.
        ' Any third or later line is ignored by this handler.
        Dim c() As String = Split(Bottoni(1), vbCrLf)
        With e.Graphics
            ' Coordinates are in the button's client area. The title sits 5 pixels from the top
            ' and the subtitle 20 pixels lower, so a larger fontTitolo can overlap the second
            ' line.
            .DrawString(c(0), fontTitolo, Brushes.Black, Ichese, 5)
            .DrawString(c(1), fontSotto, Brushes.Black, Ichese, 25)
        End With

    End Sub
    ''' <summary>
    ''' This handler follows the same pattern as Button1_Paint, taking its text from index 20. The
    ''' handlers below differ only in their index, except for Button17.
    ''' </summary>
    Private Sub Button20_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Button20.Paint
        If Interfaccia <= 0 Then Exit Sub
        Button20.Text = ""
        Dim c() As String = Split(Bottoni(20), vbCrLf)
        With e.Graphics
            .DrawString(c(0), fontTitolo, Brushes.Black, Ichese, 5)
            .DrawString(c(1), fontSotto, Brushes.Black, Ichese, 25)
        End With

    End Sub

    Private Sub Button21_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Button21.Paint
        If Interfaccia <= 0 Then Exit Sub
        Button21.Text = ""
        Dim c() As String = Split(Bottoni(21), vbCrLf)
        With e.Graphics
            .DrawString(c(0), fontTitolo, Brushes.Black, Ichese, 5)
            .DrawString(c(1), fontSotto, Brushes.Black, Ichese, 25)
        End With

    End Sub

    Private Sub Button18_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Button18.Paint
        If Interfaccia <= 0 Then Exit Sub
        Button18.Text = ""
        Dim c() As String = Split(Bottoni(18), vbCrLf)
        With e.Graphics
            .DrawString(c(0), fontTitolo, Brushes.Black, Ichese, 5)
            .DrawString(c(1), fontSotto, Brushes.Black, Ichese, 25)
        End With

    End Sub

    Private Sub Button19_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Button19.Paint
        If Interfaccia <= 0 Then Exit Sub
        Button19.Text = ""
        Dim c() As String = Split(Bottoni(19), vbCrLf)
        With e.Graphics
            .DrawString(c(0), fontTitolo, Brushes.Black, Ichese, 5)
            .DrawString(c(1), fontSotto, Brushes.Black, Ichese, 25)
        End With

    End Sub

    Private Sub Button17_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Button17.Paint
        If Interfaccia <= 0 Then Exit Sub
        Button17.Text = ""
        ' Button17 draws three lines, and the extra vbCrLf guarantees that c(2) exists when the
        ' entry has only two. For example, "A" & vbCrLf & "B" becomes {"A", "B", ""}, so the third
        ' line draws as empty. A three-line entry gives {"A", "B", "C", ""}, and the trailing
        ' element is not drawn.
        Dim c() As String = Split(Bottoni(17) & vbCrLf, vbCrLf)
        With e.Graphics
            .DrawString(c(0), fontTitolo, Brushes.Black, Ichese, 5)
            .DrawString(c(1), fontSotto, Brushes.Black, Ichese, 25)
            ' The third line uses fontSotto, positioned 15 pixels below the subtitle. This spacing
            ' is tighter than the 20-pixel gap between the title and the subtitle.
            .DrawString(c(2), fontSotto, Brushes.Black, Ichese, 40)

        End With

    End Sub

    Private Sub Button16_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Button16.Paint
        If Interfaccia <= 0 Then Exit Sub
        Button16.Text = ""
        Dim c() As String = Split(Bottoni(16), vbCrLf)
        With e.Graphics
            .DrawString(c(0), fontTitolo, Brushes.Black, Ichese, 5)
            .DrawString(c(1), fontSotto, Brushes.Black, Ichese, 25)
        End With

    End Sub

    Private Sub Button22_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Button22.Paint
        If Interfaccia <= 0 Then Exit Sub
        Button22.Text = ""
        Dim c() As String = Split(Bottoni(22), vbCrLf)
        With e.Graphics
            .DrawString(c(0), fontTitolo, Brushes.Black, Ichese, 5)
            .DrawString(c(1), fontSotto, Brushes.Black, Ichese, 25)
        End With

    End Sub

    Private Sub Button23_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Button23.Paint
        If Interfaccia <= 0 Then Exit Sub
        Button23.Text = ""
        Dim c() As String = Split(Bottoni(23), vbCrLf)
        With e.Graphics
            .DrawString(c(0), fontTitolo, Brushes.Black, Ichese, 5)
            .DrawString(c(1), fontSotto, Brushes.Black, Ichese, 25)
        End With

    End Sub

    ''' <summary>
    ''' Bottoni(2) has the same two-line requirement as the other handlers: an entry without vbCrLf
    ''' leaves c with one element.
    ''' </summary>
    Private Sub Button2_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Button2.Paint
        If Interfaccia <= 0 Then Exit Sub
        Button2.Text = ""
        Dim c() As String = Split(Bottoni(2), vbCrLf)
        With e.Graphics
            .DrawString(c(0), fontTitolo, Brushes.Black, Ichese, 5)
            .DrawString(c(1), fontSotto, Brushes.Black, Ichese, 25)
        End With

    End Sub

    Private Sub Button13_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Button13.Paint
        If Interfaccia <= 0 Then Exit Sub
        Button13.Text = ""
        Dim c() As String = Split(Bottoni(13), vbCrLf)
        With e.Graphics
            .DrawString(c(0), fontTitolo, Brushes.Black, Ichese, 5)
            .DrawString(c(1), fontSotto, Brushes.Black, Ichese, 25)
        End With

    End Sub

    Private Sub Button14_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Button14.Paint
        If Interfaccia <= 0 Then Exit Sub
        Button14.Text = ""
        Dim c() As String = Split(Bottoni(14), vbCrLf)
        With e.Graphics
            .DrawString(c(0), fontTitolo, Brushes.Black, Ichese, 5)
            .DrawString(c(1), fontSotto, Brushes.Black, Ichese, 25)
        End With

    End Sub

    Private Sub Button15_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Button15.Paint
        If Interfaccia <= 0 Then Exit Sub
        Button15.Text = ""
        Dim c() As String = Split(Bottoni(15), vbCrLf)
        With e.Graphics
            .DrawString(c(0), fontTitolo, Brushes.Black, Ichese, 5)
            .DrawString(c(1), fontSotto, Brushes.Black, Ichese, 25)
        End With

    End Sub

    Private Sub Button7_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Button7.Paint
        If Interfaccia <= 0 Then Exit Sub
        Button7.Text = ""
        Dim c() As String = Split(Bottoni(7), vbCrLf)
        With e.Graphics
            .DrawString(c(0), fontTitolo, Brushes.Black, Ichese, 5)
            .DrawString(c(1), fontSotto, Brushes.Black, Ichese, 25)
        End With

    End Sub

    Private Sub Button9_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Button9.Paint
        If Interfaccia <= 0 Then Exit Sub
        Button9.Text = ""
        Dim c() As String = Split(Bottoni(9), vbCrLf)
        With e.Graphics
            .DrawString(c(0), fontTitolo, Brushes.Black, Ichese, 5)
            .DrawString(c(1), fontSotto, Brushes.Black, Ichese, 25)
        End With

    End Sub

    Private Sub Button12_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Button12.Paint
        If Interfaccia <= 0 Then Exit Sub
        Button12.Text = ""
        Dim c() As String = Split(Bottoni(12), vbCrLf)
        With e.Graphics
            .DrawString(c(0), fontTitolo, Brushes.Black, Ichese, 5)
            .DrawString(c(1), fontSotto, Brushes.Black, Ichese, 25)
        End With

    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base Form disposal still runs if disposing the components
        ' container throws.
        Try
            ' Components are released only on an explicit Dispose call (disposing = True), not
            ' when the runtime finalizes the form. The components container may be Nothing when
            ' the designer added no components to it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call runs last, after the form's own components are released, and it
            ' receives the same disposing flag.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
