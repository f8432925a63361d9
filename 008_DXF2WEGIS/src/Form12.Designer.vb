<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form12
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
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label4: le particelle trovate nel DXF
        '
        Me.Label4.Location = New System.Drawing.Point(12, 9)
        Me.Label4.Size = New System.Drawing.Size(300, 30)
        '
        'Label1..3, TextBox1..3: provincia, comune, foglio proposti
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 48)
        Me.Label1.Text = "Provincia"
        Me.TextBox1.Location = New System.Drawing.Point(100, 45)
        Me.TextBox1.Size = New System.Drawing.Size(80, 20)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 74)
        Me.Label2.Text = "Comune"
        Me.TextBox2.Location = New System.Drawing.Point(100, 71)
        Me.TextBox2.Size = New System.Drawing.Size(80, 20)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 100)
        Me.Label3.Text = "Foglio"
        Me.TextBox3.Location = New System.Drawing.Point(100, 97)
        Me.TextBox3.Size = New System.Drawing.Size(80, 20)
        '
        'Button1, Button2
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button1.Location = New System.Drawing.Point(12, 130)
        Me.Button1.Size = New System.Drawing.Size(145, 28)
        Me.Button1.Text = "Continua"
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(167, 130)
        Me.Button2.Size = New System.Drawing.Size(145, 28)
        Me.Button2.Text = "Annulla"
        '
        'Form12
        '
        Me.AcceptButton = Me.Button1
        Me.CancelButton = Me.Button2
        Me.ClientSize = New System.Drawing.Size(324, 170)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label4, Me.Label1, Me.TextBox1, Me.Label2, Me.TextBox2, Me.Label3, Me.TextBox3, Me.Button1, Me.Button2})
        Me.Name = "Form12"
        Me.Text = "Foglio dell'Estratto Autoallestito"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
