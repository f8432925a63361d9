' Stand-in for P7mTOTUS.EXE, the extractor of signed files that the launcher (P7m Totus), NorleTec (p7mTotus) and
' 002 (P7MTODXF) start from bin/ with no argument after copying the .p7m files into C:\P7M: it writes the signed
' content of each .p7m of C:\P7M (or of each .p7m given as argument) beside it, under its name without ".p7m"; a
' content that is a ZIP archive also has its files extracted there, so the callers find the CXF, DXF, CMF ... they
' file next. The work is done by openssl cms, as "openssl cms -verify -noverify -inform DER" does it.
Module P7mTotus
    Function Main(Argomenti As String()) As Integer
        Dim Firmati As New List(Of String)(Argomenti)
        If Firmati.Count = 0 Then
            ' Listed with "/" as the callers' file copies into "C:\P7M\" resolve it under MONO_IOMAP.
            Firmati.AddRange(IO.Directory.GetFiles(Replace("C:\P7M", "\", "/")).Where(Function(F) UCase(IO.Path.GetExtension(F)) = ".P7M"))
        End If
        Dim Esito = 0
        For Each Firmato In Firmati
            Dim Cartella = NuovaCartella()
            IO.File.Copy(Firmato, IO.Path.Combine(Cartella, "in.p7m"))
            If Esegui("openssl", "cms -verify -noverify -binary -inform DER -in in.p7m -out contenuto", Cartella) = 0 Then
                Dim Contenuto = IO.Path.Combine(IO.Path.GetDirectoryName(Firmato), IO.Path.GetFileNameWithoutExtension(Firmato))
                IO.File.Copy(IO.Path.Combine(Cartella, "contenuto"), Contenuto, True)
                If UCase(IO.Path.GetExtension(Contenuto)) = ".ZIP" Then
                    Using Archivio = IO.Compression.ZipFile.OpenRead(IO.Path.Combine(Cartella, "contenuto"))
                        For Each Voce In Archivio.Entries.Where(Function(V) V.Name <> "")
                            IO.Compression.ZipFileExtensions.ExtractToFile(Voce, IO.Path.Combine(IO.Path.GetDirectoryName(Firmato), Voce.Name), True)
                        Next
                    End Using
                End If
            Else
                Esito = 1
            End If
            IO.Directory.Delete(Cartella, True)
        Next
        Return Esito
    End Function
End Module
