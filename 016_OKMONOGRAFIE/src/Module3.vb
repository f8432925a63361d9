''' <summary>
''' Holds public module-level variables shared across the program.
''' </summary>
Module Module3
    Public NomePNGdaDXF As String
    Public NumeroElenco As Long
    ''' <summary>
    ''' Starts as an empty string rather than Nothing.
    ''' </summary>
    Public Comando As String = ""
    Public Codice5 As Long = 186
    Public EsaCodice5 As String
    Public EstMedia As String
End Module
