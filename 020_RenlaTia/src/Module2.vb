' Loads the booklet via EsplodiPDFPubblicoPregeo and searches the pregeo\estratti folder for the
' extract whose first line contains PDF_CodiceEstratto. It then separates the updated map-extract
' section from the proposal text and loads the matching PNG into BitMap. If no extract is found,
' the image comes from PictureBox5.
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Drawing.Drawing2D


Module Module2

    Public Sub EsplodiPDFPubblico()
        EsplodiPDFPubblicoPregeo()

        LibrettoSplit.Libretto = PDF_TempLibretto & PDF_Proposta

        NomeDelFile = Path.ChangeExtension(NomeDelFile, "DAT")

        Form1.ListBox2.Items.Clear()
        Dim Percorso As String = ""
        Dim a As Long

        ' Matching is on the upper-cased full path, not only the extension.
        For Each foundFile As String In My.Computer.FileSystem.GetFiles(DrivePregeoProg & "\pregeo\estratti")
            If InStr(UCase(foundFile), ".EMP") > 0 Then Form1.ListBox2.Items.Add(foundFile)
        Next

        Dim myOutStream As System.IO.StreamReader
        Dim InfoFile As String
        NomeEstratto = ""
        For a = 0 To Form1.ListBox2.Items.Count - 1
            Percorso = Form1.ListBox2.Items.Item(a)
            myOutStream = New System.IO.StreamReader(Percorso)
            InfoFile = ""
            InfoFile = myOutStream.ReadLine()
            myOutStream.Close()
            ' The first matching file wins; with no match NomeEstratto stays empty.
            If InStr(InfoFile, PDF_CodiceEstratto) > 0 Then
                NomeEstratto = Percorso
                Exit For

            End If
        Next

        StringaProposta = PDF_Proposta

        ' Rimuove l'estratto dalla stringa della proposta (dopo aver acquisito l'estratto e averlo processato correttamente)

        EMP = PDF_Proposta
        Dim Array As Object
        Array = Split(EMP, "6|ESTRATTO DI MAPPA AGGIORNATO|", -1)

        EMP = Array(0)

        ' Without the marker, PDF_Proposta and SplitProposta keep their earlier values.
        If UBound(Array) > 0 Then
            PDF_Proposta = Array(1)
            SplitProposta = Split(PDF_Proposta, vbNewLine)

        End If


        Dim DaPictureBox As Boolean = False
        If NomeEstratto = "" Then
            DaPictureBox = True
            Dim DaCopiare As String = CartellaJalraTro & "\Dioptra.PNG"
            Form1.PictureBox5.Image.Save(DaCopiare)
            NomeEstratto = DaCopiare
        End If

        Dim NomeBMP As String = Path.ChangeExtension(NomeEstratto, "PNG")
        ' MancaImmagine becomes 1 only when a found extract already has a PNG beside it; otherwise
        ' it stays -1.
        MancaImmagine = -1

        If My.Computer.FileSystem.FileExists(NomeBMP) = True Then
            If Not DaPictureBox Then MancaImmagine = 1
            BitMap = New Bitmap(NomeBMP)
        Else
            ' A missing PNG is written from PictureBox5's image first.
            Form1.PictureBox5.Image.Save(NomeBMP)
            BitMap = New Bitmap(NomeBMP)
        End If

    End Sub

End Module
