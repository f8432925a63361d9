''' <summary>
''' Shows the clipboard image, saves it under a unique name in a chosen format, and can resize it or
''' strip its border first. Every handler shares one current image, Pregeo.DecoMappa.Immagine.
''' LeggiAppunti fills it from the clipboard, the save button writes it, and the resize and border
''' commands change it. The save folder is the text of ToolStripLabel1; it comes from the
''' configuration at load, defaults to the JalraTro folder and is written back on close.
''' </summary>
Public Class Form2
    ' Finestra principale di OK_SalvaIstantanea: mostra l'immagine degli Appunti (messa da ScattaUnaFoto)
    ' e la salva con un nome unico nel formato scelto; Ridimensiona ed EliminaCornice la elaborano.

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CreaCartellaJalraTro()
        CaricaConfigurazione()
        If ToolStripLabel1.Text = "" Then ToolStripLabel1.Text = CartellaJalraTro
        LeggiAppunti()
    End Sub

    Private Sub Form2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SalvaConfigurazione()
    End Sub

    Public Sub LeggiAppunti()
        ' Clipboard.GetImage gives Nothing when the clipboard holds no image, which empties the
        ' picture box and makes the save and edit commands stop early.
        Pregeo.DecoMappa.Immagine = Clipboard.GetImage
        PictureBox1.Image = Pregeo.DecoMappa.Immagine
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Dim NomeFile As String = ""
        Dim Formato As Imaging.ImageFormat = Imaging.ImageFormat.Bmp
        If Pregeo.DecoMappa.Immagine Is Nothing Then
            MsgBox("Negli Appunti non c'è nessuna immagine.")
            Exit Sub
        End If
        ' Any text other than the four listed, "BMP" included, keeps the Bmp default; the same
        ' text lower-cased becomes the extension, so "JPG" gives ".jpg".
        Select Case ToolStripDropDownButton2.Text
            Case "PNG" : Formato = Imaging.ImageFormat.Png
            Case "JPG" : Formato = Imaging.ImageFormat.Jpeg
            Case "GIF" : Formato = Imaging.ImageFormat.Gif
            Case "TIF" : Formato = Imaging.ImageFormat.Tiff
        End Select
        NumeroUnico(NomeFile)
        ' For example folder C:\Img, number 123 and PNG give C:\Img\123.png; File.Create
        ' overwrites a file of that name.
        NomeFile = ToolStripLabel1.Text & "\" & NomeFile & "." & LCase(ToolStripDropDownButton2.Text)
        Using Flusso = System.IO.File.Create(NomeFile)
            Pregeo.DecoMappa.Immagine.Save(Flusso, Formato)
        End Using
        Me.Text = "Gestione Immagini - " & NomeFile
    End Sub

    Private Sub Formato_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BMPToolStripMenuItem.Click, PNGToolStripMenuItem.Click, JPGToolStripMenuItem.Click, GIFToolStripMenuItem.Click, TIFToolStripMenuItem.Click
        ToolStripDropDownButton2.Text = sender.Text
    End Sub

    Private Sub VisualizzaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VisualizzaToolStripMenuItem.Click
        LeggiAppunti()
    End Sub

    Private Sub RidimensionaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RidimensionaToolStripMenuItem.Click
        If Pregeo.DecoMappa.Immagine Is Nothing Then Exit Sub
        ' Val reads only the leading number of the label, so empty or non-numeric text gives a
        ' scale of 0.
        ScalaDiRiduzione = Val(ToolStripLabel3.Text)
        Ridimensiona()
        PictureBox1.Image = Pregeo.DecoMappa.Immagine
    End Sub

    Private Sub EliminaCorniceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EliminaCorniceToolStripMenuItem.Click
        If Pregeo.DecoMappa.Immagine Is Nothing Then Exit Sub
        ' One width is used for all four sides of the border.
        CorniceX1 = Val(ToolStripLabel4.Text)
        CorniceY1 = CorniceX1
        CorniceX2 = CorniceX1
        CorniceY2 = CorniceX1
        EliminaCornice()
        ' The picture is refreshed from the clipboard here, not from Immagine as after resizing.
        LeggiAppunti()
    End Sub

    Private Sub ToolStripLabel3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel3.Click
        ToolStripLabel3.Text = InputBox("Scala di riduzione", "Ridimensiona", ToolStripLabel3.Text)
    End Sub

    Private Sub ToolStripLabel4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel4.Click
        ToolStripLabel4.Text = InputBox("Larghezza della cornice in pixel", "Elimina Cornice", ToolStripLabel4.Text)
    End Sub
End Class
