''' <summary>
''' Holds program-wide state as public fields (a floor-plan image with scale, rotation and position
''' values, mouse coordinates, and DOCFA folder and province data) plus two routines. One downloads
''' a public web page, keeps only the text of its list items that begin with "in data", saves that
''' text to a temp file and opens it in Notepad. The other resolves the DOCFA install folder from a
''' saved setting or a folder dialog, accepting it only if NCUSTO.DAT is present there.
''' </summary>
Module Module1


    Public Planimetria As Image
    Public NomePlanimetria As String
    Public ScalaPla As Single = 0.3
    Public Rotazione As Long = 1
    Public XPLA As Double
    Public YPLA As Double
    ''' <summary>
    ''' This default is replaced by CaricaCartellaDefaultDocfa, which sets "C:\Docfa4" or a saved
    ''' path.
    ''' </summary>
    Public CartellaDocfa As String = "C:\DOCFA4"
    Public CartellaSalvataggio As String
    Public XX1 As Integer = 0
    Public YY1 As Single = 0
    Public OldMousX As Double
    Public OldMousY As Double
    Public PosizmouX As Single
    Public PosizmouY As Single
    '------------------------------------------------------
    Public NomeDocfa As String
    Public ProsigleComplete As String
    Public Comunt As String
    Public IndiceProvincia As Integer
    Public ProvinciaDocfa As String

    '-------------------------------------------------------
    '-------------------------------------------------------
    Public Sub VerificaAggiornamenti()
        '-----------------------------------------------
        Call VerificaConnessione()
        '-----------------
        Dim Address As String = "https://www.agenziaentrate.gov.it/portale/web/guest/software-docfa-4005"
        Dim Desti As String
        Desti = CartellaJalraTro & "\tempdocfa\aggiornamenti.txt"
        ' FileRemoto and FileLocale are set before calling DownLoadDiretto, which takes no
        ' arguments.
        FileRemoto = Address
        FileLocale = Desti
        Call DownLoadDiretto()
        Dim Testolow As String
        Testolow = My.Computer.FileSystem.ReadAllText(CartellaJalraTro & "\tempdocfa\aggiornamenti.txt")
        Dim Lista
        Lista = Split(Testolow, "<li>in data")
        Testolow = ""
        Dim IXL As Integer
        ' Index 0 (text before the first marker) and the last piece are skipped; with 4 pieces
        ' (UBound 3) only pieces 1 and 2 are joined.
        For IXL = 1 To UBound(Lista) - 1
            Dim ll1 As String = Lista(IXL)
            Testolow = Testolow & Trim(ll1)
        Next
        ' Closing tags with trailing punctuation go first, so the plain "</li>" pass does not
        ' leave stray ";", "," or "." behind.
        Testolow = Replace(Testolow, ";</li>", "")
        Testolow = Replace(Testolow, ",</li>", "")
        Testolow = Replace(Testolow, ".</li>", "")
        Testolow = Replace(Testolow, "</li>", "")
        Testolow = Replace(Testolow, vbTab, "")
        ' Overwrites the downloaded page with the cleaned text.
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\tempdocfa\aggiornamenti.txt", Testolow, False, System.Text.Encoding.ASCII)
        Testolow = CartellaJalraTro & "\tempdocfa\aggiornamenti.txt"
        Desti = System.Environment.GetFolderPath(Environment.SpecialFolder.System)
        Call Process.Start(Desti & "\NOTEPAD.EXE", Testolow)

    End Sub


    '-------------------------------------------------------
    '-------------------------------------------------------


    Public Sub CaricaCartellaDefaultDocfa()
        Dim Testo As String
        If Dir(CartellaJalraTro & "\plani.emp") <> "" Then
            Kill(CartellaJalraTro & "\plani.emp")
        End If
        If Dir(CartellaJalraTro & "\plani.png") <> "" Then
            Kill(CartellaJalraTro & "\plani.png")
        End If
        CartellaDocfa = "C:\Docfa4"
        ' The saved file's whole content is taken as the folder path, with no trimming.
        If Dir(CartellaJalraTro & "\JalraTroPlan.TXT") <> "" Then
            Testo = My.Computer.FileSystem.ReadAllText(CartellaJalraTro & "\JalraTroPlan.TXT")
            CartellaDocfa = Testo
        End If
        If Dir(CartellaDocfa & "\NCUSTO.DAT") = "" Then
            Form1.FolderBrowserDialog1.Description = "Seleziona la cartella di Installazione di DOCFA"
            Form1.FolderBrowserDialog1.ShowDialog()
            CartellaDocfa = Form1.FolderBrowserDialog1.SelectedPath
            If CartellaDocfa <> "" AndAlso Dir(CartellaDocfa & "\NCUSTO.DAT") <> "" Then
                My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\JalraTroPlan.TXT", CartellaDocfa, False, System.Text.Encoding.ASCII)
            Else
                MsgBox("IL file NCUSTO.DAT NON è STATO TROVATO!" & vbCrLf & "Verificare installazione di Docfa!")
                End
            End If
        End If
    End Sub

    '-------------------------------------------------
    '-------------------------------------------------





End Module
