''' <summary>
''' Holds program-wide public globals and a routine that passes control to
''' Estratti2DXF.TEMPOSCADUTO.TempoScadutoOld.
''' </summary>
Module Module1
    Public NomeFilePDFDaCaricare, ProvinciaComuneFoglio As String
    Public Verifica As Long


    Public Pass As String
    Public Pass1 As String
    Public DiscoInstallazione As String


    Sub VerificaTempoScaduto()
        Dim data As Date
        data = Now
        data = Left(data, 10)
        ' Global resolves Estratti2DXF from the root namespace, so a same-named nested namespace
        ' cannot shadow it.
        Global.Estratti2DXF.TEMPOSCADUTO.TempoScadutoOld()
    End Sub
End Module
