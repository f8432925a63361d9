' Shared by the converter stand-ins (pdftotext, OK_pdftopng, PDFtoIMG, P7mTOTUS): they copy their input into a
' fresh temporary folder, run the Debian tool there on plain paths, and copy its output to where the callers look.
Module Strumento
    Function NuovaCartella() As String
        Dim Cartella = IO.Path.Combine(IO.Path.GetTempPath(), "standin-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(Cartella)
        Return Cartella
    End Function

    ''' <summary>Runs Programma with Argomenti in Cartella, waits for it and returns its exit code.</summary>
    Function Esegui(Programma As String, Argomenti As String, Cartella As String) As Integer
        Dim Info As New ProcessStartInfo(Programma, Argomenti) With {.WorkingDirectory = Cartella, .UseShellExecute = False}
        Using Processo = Process.Start(Info)
            Processo.WaitForExit()
            Return Processo.ExitCode
        End Using
    End Function
End Module
