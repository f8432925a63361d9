' Stand-in for pdftotext.exe (Xpdf/Poppler for Windows), which NorleTec's PlanimetriePDF and VisurePDF start from
' bin/ with one argument, the PDF: like it, it writes the PDF's text beside it under the same name with the extension
' TXT that the callers read, in lines ending CRLF as they split them. The work is done by poppler-utils' pdftotext.
Module PdfToText
    Function Main(Argomenti As String()) As Integer
        Dim Pdf = Argomenti(0)
        Dim Cartella = NuovaCartella()
        IO.File.Copy(Pdf, IO.Path.Combine(Cartella, "in.pdf"))
        Dim Esito = Esegui("pdftotext", "-enc UTF-8 in.pdf out.txt", Cartella)
        If Esito = 0 Then
            Dim Testo = IO.File.ReadAllText(IO.Path.Combine(Cartella, "out.txt"))
            IO.File.WriteAllText(IO.Path.ChangeExtension(Pdf, "TXT"), Testo.Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf))
        End If
        IO.Directory.Delete(Cartella, True)
        Return Esito
    End Function
End Module
