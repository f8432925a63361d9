' Shared state and helpers for a map image: scaling it down, cutting away a border, saving and
' restoring toolbar settings in a text file, and building a timestamp string for file names.
' Ridimensiona and EliminaCornice both read Pregeo.DecoMappa.Immagine and pass their result
' through the system clipboard. Ridimensiona writes the result back into Immagine, while
' EliminaCornice leaves it only on the clipboard. SalvaConfigurazione and CaricaConfigurazione use
' the same six-line order, so both must change together.
Imports System.Drawing.Drawing2D

Module Module1
    Public DrivePregeoProg As String
    Public Verifica As Long
    Public Pass As String
    Public Pass1 As String
    Public DiscoInstallazione As String
    Public Immagine As Image
    Public ImmagineDaStampare As String
    ''' <summary>
    ''' As EliminaCornice uses them, X1 and Y1 are the left and top border widths and X2 and Y2 the
    ''' right and bottom ones, in pixels; they must be set before it runs.
    ''' </summary>
    Public CorniceX1 As Integer 'variabili usate per eliminare la cornice dalla mappa
    Public CorniceY1 As Integer 'variabili usate per eliminare la cornice dalla mappa
    Public CorniceX2 As Integer 'variabili usate per eliminare la cornice dalla mappa
    Public CorniceY2 As Integer 'variabili usate per eliminare la cornice dalla mappa
    Public NomeColore As String
    ''' <summary>
    ''' Zero means unset: Ridimensiona then replaces it with 0.8, and that value stays for later
    ''' calls.
    ''' </summary>
    Public ScalaDiRiduzione As Double 'variabili usate per elaborare le immagini
    Public ModuloX As Integer
    Public ModuloY As Integer
    Public ComandoModuli As Integer
    Public ScalaModuli As Double
    Public Sub Ridimensiona()
        Dim Bitmap1 As Bitmap
        Dim Graphics1 As Graphics
        Dim AltezzaCalcolata As Integer
        Dim LarghezzaCalcolata As Integer
        Dim Bitmap2 As Bitmap

        Bitmap1 = New System.Drawing.Bitmap(Pregeo.DecoMappa.Immagine)
        If ScalaDiRiduzione = 0 Then ScalaDiRiduzione = 0.8
        LarghezzaCalcolata = Bitmap1.Width
        AltezzaCalcolata = Bitmap1.Height
        ' Int truncates toward the lower whole pixel, so a 1000x750 image at 0.8 becomes 800x600.
        LarghezzaCalcolata = Int(LarghezzaCalcolata * ScalaDiRiduzione)
        AltezzaCalcolata = Int(AltezzaCalcolata * ScalaDiRiduzione)

        Bitmap2 = New Bitmap(LarghezzaCalcolata, AltezzaCalcolata)
        Graphics1 = Graphics.FromImage(Bitmap2)
        Graphics1.InterpolationMode = Drawing2D.InterpolationMode.Low
        Graphics1.DrawImage(Bitmap1, New Rectangle(0, 0, LarghezzaCalcolata, AltezzaCalcolata), _
        New Rectangle(0, 0, Bitmap1.Width, Bitmap1.Height), GraphicsUnit.Pixel)
        Graphics1.Dispose()
        Clipboard.SetImage(Bitmap2)
        ' Immagine is read back from the clipboard rather than assigned Bitmap2, so disposing
        ' Bitmap2 below does not touch the stored image.
        Pregeo.DecoMappa.Immagine = Clipboard.GetImage
        Bitmap1.Dispose()
        Bitmap2.Dispose()
    End Sub
    Public Function EliminaCornice() As Boolean
        Dim Bitmap1 As Bitmap
        Dim Graphics1 As Graphics
        Dim Bitmap2 As Bitmap
        Dim AltezzaCalcolata As Integer
        Dim LarghezzaCalcolata As Integer
        Dim CorniceY3 As Integer
        Dim CorniceX3 As Integer
        Dim CorniceY4 As Integer
        Dim CorniceX4 As Integer

        Bitmap1 = New System.Drawing.Bitmap(Pregeo.DecoMappa.Immagine)
        LarghezzaCalcolata = Bitmap1.Width
        AltezzaCalcolata = Bitmap1.Height
        LarghezzaCalcolata = LarghezzaCalcolata
        AltezzaCalcolata = AltezzaCalcolata
        CorniceY3 = CorniceY1
        CorniceX3 = CorniceX1
        CorniceY4 = CorniceY2
        CorniceX4 = CorniceX2
        ' The output keeps the full source size; only the inner area is copied in, and the border
        ' area keeps a new bitmap's blank pixels.
        Bitmap2 = New Bitmap(LarghezzaCalcolata, AltezzaCalcolata)
        Graphics1 = Graphics.FromImage(Bitmap2)
        Graphics1.InterpolationMode = Drawing2D.InterpolationMode.Low
        ' Source and destination rectangles are identical, so the copy is 1:1 with no scaling: for
        ' a 1000-pixel width with X1=10 and X2=20, columns 10 to 979 are copied in place.
        Graphics1.DrawImage(Bitmap1, New Rectangle(CorniceX3, CorniceY3, LarghezzaCalcolata - (CorniceX3 + CorniceX4), AltezzaCalcolata - (CorniceY3 + CorniceY4)), _
        New Rectangle(CorniceX3, CorniceY3, Bitmap1.Width - (CorniceX3 + CorniceX4), Bitmap1.Height - (CorniceY3 + CorniceY4)), GraphicsUnit.Pixel)
        Clipboard.SetImage(Bitmap2)
        Graphics1.Dispose()
        Bitmap1.Dispose()
        Bitmap2.Dispose()
        ' The result is always True; an error surfaces as an exception, not as False.
        EliminaCornice = True
    End Function
    Public Sub SalvaConfigurazione()
        Dim Sw As System.IO.StreamWriter
        ' False overwrites the file, so each save replaces the previous settings.
        Sw = My.Computer.FileSystem.OpenTextFileWriter(JalraTro.CartellaJalraTro & "\risorse\" & "JalraTroIstantanea.TXT", False)
        Sw.WriteLine(Form2.ToolStripLabel1.Text)
        Sw.WriteLine(Form2.ToolStripLabel3.Text)
        Sw.WriteLine(Form2.ToolStripLabel4.Text)
        Sw.WriteLine(Form2.ToolStripDropDownButton1.Text)
        Sw.WriteLine(Form2.ToolStripDropDownButton2.Text)
        Sw.WriteLine(Form2.VisualizzaToolStripMenuItem.Text)
        Sw.Close()
    End Sub
    Public Sub CaricaConfigurazione()
        ' Without the file, the current toolbar texts stay as they are.
        If My.Computer.FileSystem.FileExists(JalraTro.CartellaJalraTro & "\risorse\" & "JalraTroIstantanea.TXT") = True Then
            Dim Sr As System.IO.StreamReader
            Sr = My.Computer.FileSystem.OpenTextFileReader(JalraTro.CartellaJalraTro & "\risorse\" & "JalraTroIstantanea.TXT")
            Form2.ToolStripLabel1.Text = Sr.ReadLine
            Form2.ToolStripLabel3.Text = Sr.ReadLine
            Form2.ToolStripLabel4.Text = Sr.ReadLine
            Form2.ToolStripDropDownButton1.Text = Sr.ReadLine
            Form2.ToolStripDropDownButton2.Text = Sr.ReadLine
            Form2.VisualizzaToolStripMenuItem.Text = Sr.ReadLine
            Sr.Close()
        End If
        ' This default also applies when the file is present but this line is empty.
        If Form2.ToolStripDropDownButton2.Text = "" Then Form2.ToolStripDropDownButton2.Text = "BMP"
    End Sub

    'crea un Tempp per i nomi dei file con data e ora al millesimo di secondo
    Public Sub NumeroUnico(ByRef Tempp As String)
        ' After removing the separators, the string is the date digits, the time digits and three
        ' millisecond digits, followed by the culture's AM/PM designator.
        Dim TempData = System.DateTime.Now.ToString("yyyy/MM/dd HH:mm:ss.fff tt")
        TempData = Replace(TempData, "/", "")
        TempData = Replace(TempData, ":", "")
        TempData = Replace(TempData, " ", "")
        TempData = Replace(TempData, ".", "")
        Tempp = TempData
    End Sub
End Module
