' Stand-in for PDFtoIMG.exe, the converter that 002's PDFtoDXF starts from bin/ with no argument after copying the
' PDF to c:\docs\OK_pdftopng.PDF: it writes every page as a PNG into c:\docs (OK_pdftopng-1.PNG, -2 ...), where the
' caller lists the *.PNG files. The work is done by poppler-utils' pdftoppm (300 dpi).
Module PdfToImg
    Function Main() As Integer
        Dim Cartella = NuovaCartella()
        IO.File.Copy("c:\docs\OK_pdftopng.PDF", IO.Path.Combine(Cartella, "in.pdf"))
        Dim Esito = Esegui("pdftoppm", "-png -r 300 in.pdf pag", Cartella)
        For Each Pagina In IO.Directory.GetFiles(Cartella, "pag-*.png")
            IO.File.Copy(Pagina, "c:\docs\OK_pdftopng" & IO.Path.GetFileNameWithoutExtension(Pagina).Substring(3) & ".PNG", True)
        Next
        IO.Directory.Delete(Cartella, True)
        Return Esito
    End Function
End Module
