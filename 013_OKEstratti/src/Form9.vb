' Declares a Windows Forms window whose partial class holds its toolbar, drop-down menu item,
' separator and label fields, plus three public fields that other code can read or set.
' Construction runs InitializeComponent before anything else, and disposal releases the components
' container before the base form disposes itself.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form9
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring these fields WithEvents lets Handles clauses attach event handlers to them, and
    ''' assigning a new object to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents ToolStripButton10 As ToolStripDropDownButton
    Friend WithEvents CopiaEstrattoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents IncollaEstrattiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ArchiviaTuttoSuASEDMToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RinominaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents RifareCopiaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ZipCartellaCopiaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripButton5 As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ELIMINAESTRATTOToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents ToolStripLabel2 As ToolStripLabel
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents ToolStripLabel3 As ToolStripLabel
    Friend WithEvents ToolStripButton8 As ToolStripButton
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents ToolStripButton1 As ToolStripButton
    Friend WithEvents Label5 As Label
    Friend WithEvents ToolStripLabel1 As ToolStripLabel
    Friend WithEvents Label3 As Label
    Friend WithEvents ToolStripButton9 As ToolStripButton
    Friend WithEvents ToolStripButton11 As ToolStripButton
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Friend WithEvents ToolStripButton12 As ToolStripButton
    Friend WithEvents ToolStripSeparator9 As ToolStripSeparator

    ''' <summary>
    ''' These public fields have no guard on them, and EstrattoSelezione and EstrattoNomePuro start
    ''' as Nothing.
    ''' </summary>
    Public EstrattoSelezione As String
    Public EstrattoNomePuro As String
    ''' <summary>
    ''' This field starts at -1, so any code that reads it before it is assigned must handle that
    ''' value.
    ''' </summary>
    Public Selezione As Integer = -1

    ''' <summary>
    ''' InitializeComponent must run first so that the controls exist before anything uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if components.Dispose throws.
        Try
            ' Managed cleanup runs only when disposing is True and a container exists, so the
            ' finalizer path skips it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
