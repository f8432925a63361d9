''' <summary>
''' Declares public variables shared across the program; only Codice5 and Comando get initial
''' values.
''' </summary>
Module Module3
    Public NumeroElenco As Long
    Public NomePNGdaDXF As String
    Public Codice5 As Long = 186
    Public EsaCodice5 As String
    Public Comando As String = ""
    Public EstMedia As String
End Module
