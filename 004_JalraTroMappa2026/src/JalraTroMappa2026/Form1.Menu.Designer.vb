Namespace JalraTroMappa2026
Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripMenuItem12 As ToolStripMenuItem
    Friend WithEvents IMieiPreferitiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ScaricaComuntDATToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AggiornamentoComunTDATToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GestioneRegistratoriDatiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SOKKIASet5XSDR20ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CalcoliToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Button24 As Button
    Friend WithEvents Button25 As Button
    Friend WithEvents P7mTotusToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents Button7 As Button
    Friend WithEvents Button5 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents Button8 As Button
    Friend WithEvents Button10 As Button
    Friend WithEvents Button21 As Button
    Friend WithEvents Button20 As Button
    Friend WithEvents Button19 As Button
    Friend WithEvents Button18 As Button
    Friend WithEvents Button17 As Button
    Friend WithEvents Button16 As Button
    Friend WithEvents Button15 As Button
    Friend WithEvents Button14 As Button
    Friend WithEvents Button13 As Button
    Friend WithEvents Button9 As Button
    Friend WithEvents Button12 As Button
    Friend WithEvents Button22 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button23 As Button
    Friend WithEvents ToolStripButton2 As ToolStripButton
    Friend WithEvents ToolStripButton4 As ToolStripButton
    Friend WithEvents Button11 As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
End Class
End Namespace
