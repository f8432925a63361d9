Namespace JalraTroMappa2025
Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label6 As Label
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents RisorseWindowsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MSPaintToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents WordPadToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BloccoNoteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents CalcolatriceToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExcelToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents WordToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents CADXXToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CartellaJalraTroToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents QualitàToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents QualitàOrdineNumericoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents QuoteMedieComuniToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DocumentiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem6 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As ToolStripMenuItem
    Friend WithEvents ToolStripButton8 As ToolStripButton
    Friend WithEvents IOPreToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator16 As ToolStripSeparator
    Friend WithEvents ToolStripButton9 As ToolStripButton
    Friend WithEvents RifereLoginToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RifareLoginToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GeoPortaleToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator23 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem5 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStripButton7 As ToolStripButton
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents NormalizzaPregeoCONFIGToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents InternalVersionToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents ScadeIlToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents VersioneToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As ToolStripMenuItem
End Class
End Namespace
