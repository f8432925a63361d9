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
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ListBox3 = New System.Windows.Forms.ListBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ListBox5 = New System.Windows.Forms.ListBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Button1, Label1: l'estratto (EMP) caricato
        '
        Me.Button1.Location = New System.Drawing.Point(12, 10)
        Me.Button1.Size = New System.Drawing.Size(120, 24)
        Me.Button1.Text = "Apri Estratto"
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(140, 15)
        '
        'Label3: provincia (nome del file .DDD); Label15: X + codice del comune
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 42)
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(80, 42)
        '
        'ListBox3: i codici dei file TAF
        '
        Me.ListBox3.Location = New System.Drawing.Point(12, 62)
        Me.ListBox3.Size = New System.Drawing.Size(120, 95)
        '
        'CheckBox1..4
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(140, 62)
        Me.CheckBox1.Text = "Misurate"
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(140, 84)
        Me.CheckBox2.Text = "Solo PF fino a 1000000"
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(140, 106)
        Me.CheckBox3.Text = "Solo PF da 1000000"
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(140, 128)
        Me.CheckBox4.Text = "Solo PF del Comune"
        '
        'Button2, Label8 (in corso), Label7 (numero PF), ListBox2 (PF), Label5 (numero misurate), ListBox5 (misurate)
        '
        Me.Button2.Location = New System.Drawing.Point(12, 165)
        Me.Button2.Size = New System.Drawing.Size(120, 24)
        Me.Button2.Text = "Carica Fiduciali"
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(140, 170)
        Me.Label8.Text = "Attendere..."
        Me.Label8.Visible = False
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 197)
        Me.ListBox2.HorizontalScrollbar = True
        Me.ListBox2.Location = New System.Drawing.Point(12, 215)
        Me.ListBox2.Size = New System.Drawing.Size(560, 108)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 330)
        Me.ListBox5.HorizontalScrollbar = True
        Me.ListBox5.Location = New System.Drawing.Point(12, 348)
        Me.ListBox5.Size = New System.Drawing.Size(560, 108)
        '
        'Button3..5: estratto arricchito salvato, in RenlaTia, in DXF
        '
        Me.Button3.Location = New System.Drawing.Point(12, 465)
        Me.Button3.Size = New System.Drawing.Size(180, 28)
        Me.Button3.Text = "Salva Estratto"
        Me.Button4.Location = New System.Drawing.Point(202, 465)
        Me.Button4.Size = New System.Drawing.Size(180, 28)
        Me.Button4.Text = "Apri in RenlaTia"
        Me.Button5.Location = New System.Drawing.Point(392, 465)
        Me.Button5.Size = New System.Drawing.Size(180, 28)
        Me.Button5.Text = "Esporta DXF"
        '
        'Form1
        '
        Me.ClientSize = New System.Drawing.Size(584, 505)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Button1, Me.Label1, Me.Label3, Me.Label15, Me.ListBox3, Me.CheckBox1, Me.CheckBox2, Me.CheckBox3, Me.CheckBox4, Me.Button2, Me.Label8, Me.Label7, Me.ListBox2, Me.Label5, Me.ListBox5, Me.Button3, Me.Button4, Me.Button5})
        Me.Name = "Form1"
        Me.Text = "Estratto + TAF + Misurate"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ListBox3 As System.Windows.Forms.ListBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ListBox5 As System.Windows.Forms.ListBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
End Class
