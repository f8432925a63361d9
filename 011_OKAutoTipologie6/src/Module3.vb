Module Module3
    ''' <summary>
    ''' The start command, upper-case and without quotes (Form1_Load); "" with no argument.
    ''' </summary>
    Public Comando As String = ""
    ''' <summary>
    ''' The PNG named in the DXF that the modest-entity types take (Form7 when there are several).
    ''' </summary>
    Public NomePNGdaDXF As String
End Module
