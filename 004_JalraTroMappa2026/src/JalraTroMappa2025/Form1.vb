' Declares part of a Windows Forms window class: a public string field, the designer's component
' container, and a set of toolbar and menu controls. The controls are declared WithEvents, so
' methods using Handles clauses can respond to their events.
Imports System.ComponentModel
Imports System.Security.Cryptography

Namespace JalraTroMappa2025
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Public, so code outside the form can read or assign it; as a String field it stays Nothing
    ''' until something sets it.
    ''' </summary>
    Public OKComando As String

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend lets other code in the same assembly reach these items; reassigning a WithEvents
    ''' field moves any Handles-bound handlers to the new instance.
    ''' </summary>
    Friend WithEvents DaEstrattoInModulisticaPDFADXFToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DaPropostaInMopdulisticaADXFToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DaEstrattoWEGISEmpADXFToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DaEstrattoWEGISZIPADXFToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DaCopiaImmagineEstrattoPDFADXFToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem20 As ToolStripMenuItem
    Friend WithEvents PreferenzeEstratti2DXFToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    ''' <summary>
    ''' A split button offers both a clickable default action and a drop-down list of items.
    ''' </summary>
    Friend WithEvents ToolStripButton10 As ToolStripSplitButton
    Friend WithEvents DaElaborazionePregeoADXFToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DaXYZDiPregeoADXFToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DaCopiaElaborazionePregeoNaDXFToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DaESTRDATCSVADXFToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem19 As ToolStripMenuItem
    Friend WithEvents ConfiguraElab2DXFToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator10 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As ToolStripSeparator
    Friend WithEvents ScaricaComuntDATToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AggiornamentoComunTDATToolStripMenuItem As ToolStripMenuItem

End Class
End Namespace
