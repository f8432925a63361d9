<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1, TextBox1: cartella dei programmi di Pregeo
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Text = "Cartella Pregeo (exe)"
        Me.TextBox1.Location = New System.Drawing.Point(170, 9)
        Me.TextBox1.Size = New System.Drawing.Size(300, 20)
        '
        'Label2, TextBox2: cartella dei backup
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 38)
        Me.Label2.Text = "Cartella dei Backup"
        Me.TextBox2.Location = New System.Drawing.Point(170, 35)
        Me.TextBox2.Size = New System.Drawing.Size(300, 20)
        '
        'Label3, TextBox3: testo da preporre al nome dei backup
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 64)
        Me.Label3.Text = "Testo da preporre"
        Me.TextBox3.Location = New System.Drawing.Point(170, 61)
        Me.TextBox3.Size = New System.Drawing.Size(300, 20)
        '
        'ListBox1: i backup nella cartella
        '
        Me.ListBox1.Location = New System.Drawing.Point(12, 90)
        Me.ListBox1.Size = New System.Drawing.Size(458, 200)
        '
        'Button1..4
        '
        Me.Button1.Location = New System.Drawing.Point(12, 300)
        Me.Button1.Size = New System.Drawing.Size(110, 40)
        Me.Button1.Text = "Salva Configurazione"
        Me.Button2.Location = New System.Drawing.Point(128, 300)
        Me.Button2.Size = New System.Drawing.Size(110, 40)
        Me.Button2.Text = "Backup Pregeo"
        Me.Button3.Location = New System.Drawing.Point(244, 300)
        Me.Button3.Size = New System.Drawing.Size(110, 40)
        Me.Button3.Text = "Verifica Aggiornamenti"
        Me.Button4.Location = New System.Drawing.Point(360, 300)
        Me.Button4.Size = New System.Drawing.Size(110, 40)
        Me.Button4.Text = "Aggiungimi sul DESK"
        '
        'Form1
        '
        Me.ClientSize = New System.Drawing.Size(482, 352)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.TextBox1, Me.Label2, Me.TextBox2, Me.Label3, Me.TextBox3, Me.ListBox1, Me.Button1, Me.Button2, Me.Button3, Me.Button4})
        Me.Name = "Form1"
        Me.Text = "Pregeo Backup"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
End Class
