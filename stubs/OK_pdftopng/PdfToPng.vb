' Stand-in for OK_pdftopng.exe, the suite's converter that 002 (EStraiPNGDAPDF) and RenlaTia start from bin/ with no
' argument after copying the PDF to Documents\OK_pdftopng.PDF: it writes the first page as Documents\OK_pdftopng.PNG,
' which the callers read next. The work is done by poppler-utils' pdftoppm (300 dpi).
Module PdfToPng
    Function Main() As Integer
        Dim Documenti = FileIO.SpecialDirectories.MyDocuments
        Dim Cartella = NuovaCartella()
        IO.File.Copy(Documenti & "\OK_pdftopng.PDF", IO.Path.Combine(Cartella, "in.pdf"))
        Dim Esito = Esegui("pdftoppm", "-png -r 300 -singlefile in.pdf out", Cartella)
        If Esito = 0 Then IO.File.Copy(IO.Path.Combine(Cartella, "out.png"), Documenti & "\OK_pdftopng.PNG", True)
        IO.Directory.Delete(Cartella, True)
        Return Esito
    End Function
End Module
