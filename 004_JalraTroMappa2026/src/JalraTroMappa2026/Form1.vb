' Declares a Windows Forms window with public fields that other code can read or change, and
' builds its designer-defined controls when constructed.
Namespace JalraTroMappa2026
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public OKComando As String
    Public Ichese As Integer = 50
    Public Ichese2 As Integer = 25
    Public fontTitolo As Font = New Font("Segoe UI", 10, FontStyle.Bold)
    Public fontSotto As Font = New Font("Segoe UI", 8, FontStyle.Italic)
    Public Interfaccia As Integer
    ''' <summary>
    ''' Bounds are inclusive, so this holds 27 untyped slots, indexes 0 through 26.
    ''' </summary>
    Public Bottoni(26)

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
End Namespace
