' Exposes one string list, starting empty, shared program-wide through this module.
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D

Module Comandi
	Public Lista1 As New List(Of String)
End Module
