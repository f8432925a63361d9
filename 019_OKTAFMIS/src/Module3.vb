''' <summary>
''' Holds shared public values that are used across the program's modules.
''' </summary>
Module Module3
    Public NumeroElenco As Long
    Public Codice5 As Long = 186
    Public Comando As String = ""
    Public NomePNGdaDXF As String
    Public EsaCodice5 As String
    Public EstMedia As String
End Module
