<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Wegis
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ListaLayer = New System.Windows.Forms.ListBox()
        Me.ListaEntita = New System.Windows.Forms.ListBox()
        Me.ListaCase = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'ListaLayer
        '
        Me.ListaLayer.Location = New System.Drawing.Point(12, 12)
        Me.ListaLayer.Name = "ListaLayer"
        Me.ListaLayer.Size = New System.Drawing.Size(120, 95)
        Me.ListaLayer.Visible = False
        '
        'ListaEntita
        '
        Me.ListaEntita.Location = New System.Drawing.Point(138, 12)
        Me.ListaEntita.Name = "ListaEntita"
        Me.ListaEntita.Size = New System.Drawing.Size(120, 95)
        Me.ListaEntita.Visible = False
        '
        'ListaCase
        '
        Me.ListaCase.Location = New System.Drawing.Point(264, 12)
        Me.ListaCase.Name = "ListaCase"
        Me.ListaCase.Size = New System.Drawing.Size(120, 95)
        Me.ListaCase.Visible = False
        '
        'Wegis
        '
        Me.ClientSize = New System.Drawing.Size(400, 300)
        Me.Controls.Add(Me.ListaLayer)
        Me.Controls.Add(Me.ListaEntita)
        Me.Controls.Add(Me.ListaCase)
        Me.Name = "Wegis"
        Me.Text = "Estratti2DXF"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListaLayer As System.Windows.Forms.ListBox
    Friend WithEvents ListaEntita As System.Windows.Forms.ListBox
    Friend WithEvents ListaCase As System.Windows.Forms.ListBox
End Class
