''' <summary>
''' Lets the user browse the records found under the folder held in CartellaDocfa and export their
''' plan images. Choosing a grid row reads that row's ATT.DAT file into ListBox2 (image file names),
''' ListBox7 (sheet and scale text) and ListBox6 (companion "N" files); these three lists are filled
''' in step, so an index in one names the same plan in the others. Choosing a plan shows its image
''' and rebuilds temp\plani.emp, a pipe-delimited file, from the plan's "N" coordinate file. The
''' export commands copy plan files into PRATICHEDOCFA\NomePratica and start an external converter,
''' while other menu items write .dat files out as text for Notepad or set ModuloDaAttivare, call
''' AttivaModulo and dispose the form.
''' </summary>
Public Class Form6
    ''' <summary>
    ''' Full path of the plan chosen in ListBox2, or "" when none is chosen; set by
    ''' ListBox2_SelectedIndexChanged and EsportaPlanimetrio.
    ''' </summary>
    Public NomePlanimetria As String
    Private Sub Form6_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim stringa As String
        ' The saved colour name is read from the application's registry settings, with "Beige"
        ' when none is stored, and applied to both the form and the picture box.
        Dim Col = GetSetting("JalraTroMappa", "Configura", "Colore", "Beige")
        Me.BackColor = Color.FromName(Col)
        PictureBox1.BackColor = Color.FromName(Col)

        Dim AA
        CreaCartellaJalraTro()
        TempoScadutoNew()

        ' Logato = 10 disables plan selection and the picture box, so in that mode no plan can be
        ' picked and no plani.emp is produced.
        If Logato = 10 Then
            ToolStripLabel7.Text = "Modalità Demo"
            ListBox2.Enabled = False
            PictureBox1.Enabled = False
        Else
            ToolStripLabel7.Text = "Modalità Attiva"
            ListBox2.Enabled = True
            PictureBox1.Enabled = True
        End If

        ' From here on any runtime error is skipped and the next statement runs, so a missing
        ' tariffe.dat or comuni.dat leaves the title without a province and loading goes on.
        On Error Resume Next

        CaricaCartellaDefaultDocfa()

        DataGridView1.ScrollBars = ScrollBars.Both
        DataGridView1.ColumnCount = 5
        DataGridView1.RowCount = 1
        DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        DataGridView1.DefaultCellStyle.Font = New Font("Courier New", 8)
        DataGridView1.Columns(0).HeaderText = " NUMERO"
        DataGridView1.Columns(1).HeaderText = " DESCRIZIONE"
        DataGridView1.Columns(2).HeaderText = " COMUNE"
        DataGridView1.Columns(3).HeaderText = " DATA ACQ"
        DataGridView1.Columns(4).HeaderText = " SOGGETTO DELLA NOTIFICA"
        DataGridView1.DefaultCellStyle.Font = New Font("Arial", 12, FontStyle.Bold)
        ' Integer division sets rows to one and a half times the font height: a font height of 19
        ' gives 28.
        DataGridView1.RowTemplate.Height = DataGridView1.DefaultCellStyle.Font.Height * 3 \ 2
        With DataGridView1
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False
        End With
        CaricaDocfa()

        ' The first 4 characters of tariffe.dat are matched against the first 4 characters of each
        ' "@F" record in comuni.dat; a match sets ProvinciaDocfa from characters 60-61 of that
        ' record, so the last match wins and no match leaves it unchanged.
        stringa = My.Computer.FileSystem.ReadAllText(CartellaDocfa & "\tariffe.dat")
        Dim Dep1 = Mid(stringa, 1, 4)
        stringa = My.Computer.FileSystem.ReadAllText(CartellaDocfa & "\comuni.dat")
        Dim riga
        riga = Split(stringa, "@F")
        ' Index 0 is the text before the first "@F" and is skipped.
        For I = 1 To UBound(riga)
            If Dep1 = Mid(riga(I), 1, 4) Then   ' tassa uguale
                ProvinciaDocfa = Mid(riga(I), 60, 2)
            End If
        Next
        Me.Text = "DrabeNix - Planimetrie Docfa " & ProvinciaDocfa

        On Error Resume Next
        ToolStripComboBox1.Items.Clear()
        ' Each subfolder of RISORSE\DocfaBackup is added by its last path segment; choosing one in
        ' the combo box points CartellaDocfa at that backup and reloads.
        For Each foundDir As String In My.Computer.FileSystem.GetDirectories(CartellaJalraTro & "\RISORSE\DocfaBackup")
            AA = Split(foundDir, IO.Path.DirectorySeparatorChar)
            ToolStripComboBox1.Items.Add(AA(UBound(AA)))
        Next


        DataGridView1.Focus()


    End Sub

    Private Sub Form6_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint

        ' The picture box stretches to 30 pixels short of the right edge, and the grid's height is
        ' set so its bottom lines up with the picture box's bottom.
        PictureBox1.Width = Me.Width - PictureBox1.Left - 30
        PictureBox1.Height = Me.Height - (PictureBox1.Top + ToolStrip1.Height * 3)
        DataGridView1.Height = PictureBox1.Top + PictureBox1.Height - DataGridView1.Top
    End Sub
    Private Sub ListBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox2.SelectedIndexChanged
        ' ImageFromFile returns Nothing for a missing file, so the size and pixel format labels
        ' keep their old text in that case.
        Dim AA = ImageFromFile(CartellaDocfa & "\doc\" & ListBox2.Items(ListBox2.SelectedIndex))
        PictureBox1.Image = AA
        ' A plan whose image is missing still gets its plani.emp below.
        If AA IsNot Nothing Then
            ToolStripLabel6.Text = PictureBox1.Image.Width.ToString + " x " + PictureBox1.Image.Height.ToString
            ToolStripLabel5.Text = PictureBox1.Image.PixelFormat.ToString
        End If

        ' The stored scale and offsets are reset and the old temp files deleted before anything
        ' else, so a plan that produces no coordinates still leaves a fresh plani.emp rather than
        ' the previous plan's.
        ScalaPla = 0.3
        XPLA = 0
        YPLA = 0
        If Dir(CartellaJalraTro & "\temp\plani.emp") <> "" Then Kill(CartellaJalraTro & "\temp\plani.emp")
        If Dir(CartellaJalraTro & "\temp\plani.PNG") <> "" Then Kill(CartellaJalraTro & "\temp\plani.PNG")
        NomePlanimetria = ""

        Dim Delta As Double
        Dim Riga0$
        Dim FIE_EMP
        Dim NumFIE& = ListBox2.SelectedIndex
        ' An index of -1 comes up when the list is cleared; NomePlanimetria is then left "".
        If NumFIE < 0 Then Exit Sub
        Dim Rigap$
        Dim Riga1$
        Dim Num&
        Dim RigaEMP$
        Dim CC As String
        Dim LargP As Double
        Dim RigaScala$
        ' ListBox7 holds text such as "A4  200": characters 1-2 give the sheet size ("A4") and the
        ' trimmed text from character 4 gives the scale ("200").
        Dim Scala$ = Trim(Mid(ListBox7.Items(NumFIE), 4))
        Dim ScalaR$ = Mid(ListBox7.Items(NumFIE), 1, 2)
        NomePlanimetria = CartellaDocfa & "\doc\" & ListBox2.Items(NumFIE)
        Dim RigaAT$ = CartellaDocfa & "\doc\N" & ListBox2.Items(NumFIE)
        ListBox3.Items.Clear()
        ListBox4.Items.Clear()
        ListBox5.Items.Clear()
        PictureBox1.Refresh()
        ' The companion file has the plan's name with an "N" in front; without it the lists stay
        ' empty and plani.emp gets only its header and the INQUADRAMENTO line.
        If Dir(RigaAT) <> "" Then ' c'è EE2
            CC = My.Computer.FileSystem.ReadAllText(RigaAT)
            Dim N%
            FIE_EMP = Split(CC, vbCr)
            ' Lines are split on carriage returns and read from index 3. A line starting "21"
            ' whose characters 10-13 are above 1 starts a new shape: the previous shape's text is
            ' stored in ListBox3 and the new text is taken from character 14, minus its last 2
            ' characters, with runs of twelve zeros removed. A line starting "00" continues the
            ' current shape from character 3, so each ListBox3 item ends up as space-separated
            ' coordinate tokens.
            For NumFIE = 3 To UBound(FIE_EMP)
                RigaAT = FIE_EMP(NumFIE)

                Rigap$ = Mid(FIE_EMP(NumFIE), 10, 4)  ' qui deve esserci il numero di catasto
                Riga0$ = FIE_EMP(NumFIE)
                If Microsoft.VisualBasic.Left(RigaAT, 2) = "21" And Val(Rigap$) > 1 Then  ' se diverso da 1
                    If Riga1$ <> "" Then ListBox3.Items.Add(Riga1$)
                    Riga1$ = Mid(FIE_EMP(NumFIE), 14)
                    Riga1$ = Trim(Microsoft.VisualBasic.Left(Riga1$, Len(Riga1$) - 2))
                    Riga1$ = Trim(Replace(Riga1$, "000000000000", ""))
                End If
                If Microsoft.VisualBasic.Left(Riga0$, 2) = "00" Then
                    Riga0$ = Mid(Riga0$, 3)
                    Riga0$ = Trim(Microsoft.VisualBasic.Left(Riga0$, Len(Riga0$) - 2))
                    Riga0$ = Replace(Riga0$, " 000000000000", "")
                    Riga1$ = Riga1$ & " " & Riga0$
                End If
            Next
            ' Stores the last shape, which no following "21" line has flushed.
            If Riga1$ <> "" Then ListBox3.Items.Add(Riga1$)

            ' Num is not reset per shape, so point numbers run on across all shapes and each stays
            ' unique in the file.
            Num = 0
            For NumFIE = 0 To ListBox3.Items.Count - 1
                RigaAT = ListBox3.Items(NumFIE)
                FIE_EMP = Split(RigaAT, " ")
                Riga1$ = ""
                For N = 0 To UBound(FIE_EMP)
                    Num = Num + 1
                    ' For each token, characters 7 onward give the third field and the first 6
                    ' characters the fourth, each divided by 100 and multiplied by scale/100.
                    ' Example: token "012345067890" at scale 200 gives "8|1|1357.800|246.900|".
                    ' Commas are then swapped for dots so the numbers do not depend on the locale.
                    Rigap$ = "8|" + Trim(Str(Num)) + "|" + Format(Val(Mid(FIE_EMP(N), 7)) / 100 * Val(Scala / 100), "########0.000") + "|" + Format(Val(Microsoft.VisualBasic.Left(FIE_EMP(N), 6)) / 100 * Val(Scala / 100), "########0.000") + "|"
                    Rigap$ = Replace(Rigap$, ",", ".")
                    ListBox4.Items.Add(Rigap$)
                    Riga1$ = Riga1$ & Trim(Str(Num)) & "|"

                Next
                ' One "7" line per shape lists how many points it has and their numbers: two
                ' shapes of 3 and 2 points give "7|3|1|2|3|NC|0|0|0|" and "7|2|4|5|NC|0|0|0|".
                Riga1$ = "7|" & Trim(Str(UBound(FIE_EMP) + 1)) & "|" & Riga1$ & "NC|0|0|0|"
                ListBox5.Items.Add(Riga1$)
            Next
        End If

        ' The file is built in a fixed order: header line, every "8" point line, every "7" shape
        ' line, then the "6" line.
        RigaEMP$ = "0|AUTOALLESTITO|0|0|0|0|0|0|0|PLANIMETRIA|" & vbCrLf
        For NumFIE = 0 To ListBox4.Items.Count - 1
            RigaEMP$ = RigaEMP$ & ListBox4.Items(NumFIE) & vbCrLf
        Next
        For NumFIE = 0 To ListBox5.Items.Count - 1
            RigaEMP$ = RigaEMP$ & ListBox5.Items(NumFIE) & vbCrLf
        Next

        ' Only A4 (29.7) and A3 (42) set a width; any other sheet leaves LargP at 0, so the width
        ' field becomes "0.00".
        If ScalaR$ = "A4" Then
            LargP = 29.7
        ElseIf ScalaR$ = "A3" Then
            LargP = 42
        End If


        Delta = 0.012696493345

        ' At scale 200 Delta becomes 0.02539298669 and RigaScala for A4 becomes 29.7 × 2 =
        ' "59.40".
        Delta = Delta * (Scala / 100)

        RigaScala = Replace(Format(LargP * Val(Scala) / 100, "#######0.00#######"), ",", ".")
        RigaEMP$ = RigaEMP$ & "6|INQUADRAMENTO|" & RigaScala & "|0|" & Replace(Format(Delta, "0.00000000000"), ",", ".") & "|0|0|0|" + vbCrLf
        ' Written as ASCII, overwriting; EsportaPlanimetrio copies this file as the input for
        ' OUTDXF.exe.
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\temp\plani.emp", RigaEMP$, False, System.Text.Encoding.ASCII)
    End Sub
    ''' <summary>
    ''' Copies every plan image (as .TIF) and any "N" companion (as .NTF) of the current record into
    ''' its PRATICHEDOCFA folder, then copies temp\plani.EMP there under the chosen plan's name and
    ''' starts OUTDXF.exe on it without waiting.
    ''' </summary>
    Sub EsportaPlanimetrio()
        Dim NumFIE& = ListBox2.SelectedIndex, NumFi$
        Dim RigaAT$ = ListBox2.Items(NumFIE)
        NomePlanimetria = CartellaDocfa & "\doc\" & RigaAT
        If Dir(CartellaJalraTro & "\temp\9999.dxc") <> "" Then Kill(CartellaJalraTro & "\temp\9999.dxc")
        CartellaSalvataggio = CartellaJalraTro & "\PRATICHEDOCFA\" & NomePratica
        IO.Directory.CreateDirectory(CartellaSalvataggio)
        For NumFIE = 0 To ListBox2.Items.Count - 1
            NumFi$ = ListBox2.Items(NumFIE)
            If IO.File.Exists(CartellaDocfa & "\DOC\" & NumFi$) = True Then FileCopy(CartellaDocfa & "\DOC\" & NumFi$, CartellaSalvataggio & "\" & NumFi$ & ".TIF")
            NumFi$ = "N" & NumFi$
            If IO.File.Exists(CartellaDocfa & "\DOC\" & NumFi$) = True Then FileCopy(CartellaDocfa & "\DOC\" & NumFi$, CartellaSalvataggio & "\" & NumFi$ & ".NTF")
        Next

        If NomePlanimetria = "" Then
            MsgBox("Selezionare una Planimetria!")
            Exit Sub
        End If

        Label7.Visible = True
        ' Refresh repaints the form at once so Label7 shows before the file copies begin.
        Me.Refresh()

        Dim AA1 = Split(NomePlanimetria, "\")
        Dim NOption$ = AA1(UBound(AA1))
        RigaAT = CartellaSalvataggio & "\" + NOption$ & ".PNG"
        If Dir(CartellaJalraTro & "\temp\plani.EMP") <> "" Then
            RigaAT = CartellaSalvataggio & "\" + NOption$ & ".EMP"
            FileCopy(CartellaJalraTro & "\temp\plani.EMP", RigaAT)
            System.Diagnostics.Process.Start(Application.StartupPath + "\OUTDXF.exe", RigaAT)
        Else
            MsgBox("Selezionare una Planimetria!!!")
        End If

        Label7.Visible = False
    End Sub
    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        SelezionaCartellaDocfa()
    End Sub
    ''' <summary>
    ''' An empty path from the folder dialog restores the previous CartellaDocfa and saves nothing;
    ''' any other path is written to JalraTroPlan.TXT and the list is reloaded from it.
    ''' </summary>
    Sub SelezionaCartellaDocfa()
        Dim CartellaDocfaP$ = CartellaDocfa
        FolderBrowserDialog1.Description = "Seleziona la cartella di Installazione di DOCFA"
        FolderBrowserDialog1.ShowDialog()
        CartellaDocfa = FolderBrowserDialog1.SelectedPath

        If CartellaDocfa <> "" Then
            My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\JalraTroPlan.TXT", CartellaDocfa, False, System.Text.Encoding.ASCII)
        Else
            CartellaDocfa = CartellaDocfaP
            Exit Sub
        End If

        CaricaDocfa()

    End Sub
    Private Sub ProvinceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProvinceToolStripMenuItem.Click
        Comunt = My.Computer.FileSystem.ReadAllText(CartellaDocfa + "\comuni.dat")
        Dim riga = Split(Comunt, "@F")
        Dim RigaComunt$
        For I = 1 To UBound(riga)
            ' Only "@F" records whose characters 62-63 are "1 " go into Province.TXT, which is
            ' then opened in the system Notepad.
            If Mid(riga(I), 62, 2) = "1 " Then RigaComunt$ = RigaComunt$ & riga(I) & vbCrLf
        Next

        My.Computer.FileSystem.WriteAllText(CartellaJalraTro + "\temp\Province.TXT", RigaComunt$, False, System.Text.Encoding.ASCII)
        RigaComunt$ = CartellaJalraTro & "\temp\Province.TXT"
        Dim InfoAT = System.Environment.GetFolderPath(System.Environment.SpecialFolder.System)
        System.Diagnostics.Process.Start(InfoAT & "\NOTEPAD.EXE", RigaComunt$)
    End Sub

    Private Sub ComuniToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ComuniToolStripMenuItem.Click
        Comunt = My.Computer.FileSystem.ReadAllText(CartellaDocfa + "\comunt.dat")
        Dim riga = Split(Comunt, "@B ")
        Dim RigaComunt$
        For I = 1 To UBound(riga)
            ' Each "@B " record of comunt.dat is written out as characters 1-4, 5-23 and 25-26,
            ' separated by spaces.
            RigaComunt$ = RigaComunt$ + Mid(riga(I), 1, 4) & " " & Mid(riga(I), 5, 19) & " " & Mid(riga(I), 25, 2) + vbCrLf
        Next

        My.Computer.FileSystem.WriteAllText(CartellaJalraTro + "\temp\Comunt.TXT", RigaComunt$, False, System.Text.Encoding.ASCII)
        RigaComunt$ = CartellaJalraTro & "\temp\Comunt.TXT"
        Dim InfoAT = System.Environment.GetFolderPath(System.Environment.SpecialFolder.System)
        System.Diagnostics.Process.Start(InfoAT & "\NOTEPAD.EXE", RigaComunt$)
    End Sub

    Private Sub Comuni1ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Comuni1ToolStripMenuItem.Click
        Comunt = My.Computer.FileSystem.ReadAllText(CartellaDocfa + "\comuni.dat")
        Dim riga = Split(Comunt, "@F")
        Dim RigaComunt$
        For I = 1 To UBound(riga)
            ' Every "@F" record of comuni.dat is written out unchanged, one per line.
            RigaComunt$ = RigaComunt$ & riga(I) & vbCrLf
        Next

        My.Computer.FileSystem.WriteAllText(CartellaJalraTro + "\temp\Comuni.TXT", RigaComunt$, False, System.Text.Encoding.ASCII)
        RigaComunt$ = CartellaJalraTro & "\temp\Comuni.TXT"
        Dim InfoAT = System.Environment.GetFolderPath(System.Environment.SpecialFolder.System)
        System.Diagnostics.Process.Start(InfoAT & "\NOTEPAD.EXE", RigaComunt$)
    End Sub

    Private Sub TecniciToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TecniciToolStripMenuItem.Click
        Dim stringa$
        Dim RigaI$
        Dim RigaP$
        Dim I%
        Dim AA1
        Dim RigaComunt$
        Dim Titoloprof$ = "|Agrotecnici|Architetti|Ingegneri|Geometri|Periti edili|Dottori agronomi e forestali|Periti agrari|_
                Agrotecnico Dipendente Pubblico|Architetto Dipendente Pubblico|Ingegnere Dipendente Pubblico|Geometra Dipendente Pubblico|_
                Perito edile Dipendente Pubblico|Dottore agronomo o forestale Dipendente Pubblico"
        ' The leading "|" makes element 0 empty, so a record whose character 70 gives 0 (as Val
        ' does for a non-digit) ends the list.
        AA1 = Split(Titoloprof$, "|")
        stringa = My.Computer.FileSystem.ReadAllText(CartellaDocfa & "\setup.dat")
        ' setup.dat is read as fixed 77-character records; for each, characters 9-28, 33-52 and
        ' 53-68, the title picked by the digit at 70, and characters 71-75 and 76-77 make one
        ' output line.
        For I = 1 To Len(stringa) Step 77
            RigaI = Mid(stringa, I, 77)
            Titoloprof = AA1(Val(Mid(RigaI, 70, 1)))
            If Trim(Titoloprof) = "" Then Exit For
            RigaComunt$ = RigaComunt$ + Mid(RigaI, 9, 20) & Mid(RigaI, 33, 20) & Mid(RigaI, 53, 16) & " " & Titoloprof & " " & Mid(RigaI, 71, 5) & " " & Mid(RigaI, 76, 2) & vbCrLf
        Next
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro + "\temp\tecnici.TXT", RigaComunt$, False, System.Text.Encoding.ASCII)
        RigaI$ = CartellaJalraTro & "\temp\tecnici.TXT"
        RigaP$ = System.Environment.GetFolderPath(System.Environment.SpecialFolder.System)
        System.Diagnostics.Process.Start(RigaP$ & "\NOTEPAD.EXE", RigaI$)
    End Sub

    Private Sub StradarioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StradarioToolStripMenuItem.Click
        Dim AA1
        Dim Riga As String
        Dim I&
        Dim Riga1$
        ' stradari.TXT is built only when it does not yet exist; after that the existing file is
        ' opened as it is, even if CartellaDocfa has changed since.
        If Dir(CartellaJalraTro + "\temp\stradari.TXT") = "" Then
            Comunt = My.Computer.FileSystem.ReadAllText(CartellaDocfa + "\stradari.dat")
            Dim separatore$ = "@"
            AA1 = Split(Comunt, separatore$)
            For I = 1 To UBound(AA1)
                ' Each "@" record loses its first character, and the title bar shows the loop's
                ' progress as "current total".
                Riga = Riga + Mid(AA1(I), 2) + vbCrLf
                Me.Text = I & " " & UBound(AA1)
            Next
            My.Computer.FileSystem.WriteAllText(CartellaJalraTro + "\temp\stradari.TXT", Riga, False, System.Text.Encoding.ASCII)
        End If
        Riga = CartellaJalraTro & "\temp\stradari.TXT"
        Riga1$ = System.Environment.GetFolderPath(System.Environment.SpecialFolder.System)
        System.Diagnostics.Process.Start(Riga1 & "\NOTEPAD.EXE", Riga)
    End Sub

    Private Sub EsportaListaPraticheToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EsportaListaPraticheToolStripMenuItem.Click
        Dim N$, I&
        For I = 0 To DataGridView1.RowCount - 1
            ' Columns are padded by appending spaces and cutting to a fixed width: 30 for column
            ' 1, 5 for column 2, 10 for column 3 and 40 for column 4; column 0 is not padded.
            N$ = N$ & DataGridView1.Rows(I).Cells(0).Value & " " & Mid(DataGridView1.Rows(I).Cells(1).Value & "                                ", 1, 30) & " " & Mid(DataGridView1.Rows(I).Cells(2).Value & "                        ", 1, 5) & " " & Mid(DataGridView1.Rows(I).Cells(3).Value & "                            ", 1, 10) & " " & Mid(DataGridView1.Rows(I).Cells(4).Value & "                                                  ", 1, 40) & vbCrLf
        Next
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro + "\temp\ListaPratiche.TXT", N$, False, System.Text.Encoding.ASCII)
        N$ = CartellaJalraTro & "\temp\ListaPratiche.TXT"
        Dim AA1$ = System.Environment.GetFolderPath(System.Environment.SpecialFolder.System)
        System.Diagnostics.Process.Start(AA1 & "\NOTEPAD.EXE", N$)
    End Sub

    Private Sub AggiornamentiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AggiornamentiToolStripMenuItem.Click
        VerificaAggiornamenti()
    End Sub

    Private Sub CopiaImmagineToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopiaImmagineToolStripMenuItem.Click
        ' Puts the displayed image on the clipboard before starting OK_SalvaIstantanea.exe.
        Clipboard.SetImage(PictureBox1.Image)
        Process.Start(Application.StartupPath + "\OK_SalvaIstantanea.exe")

    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click
        CaricaCartellaDefaultDocfa()
        CaricaDocfa()
    End Sub

    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click
        ' ModuloDaAttivare must be set before AttivaModulo is called; the form is then disposed,
        ' and the same pattern is used by the other module menu items.
        ModuloDaAttivare = "OK_DocfaBackup"
        AttivaModulo()
        Me.Dispose()
    End Sub

    Private Sub ListBox6_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox6.SelectedIndexChanged
        ' "-" marks a plan with no "N" file, so only real companion files are opened in Notepad.
        If Trim(ListBox6.Items(ListBox6.SelectedIndex)) = "-" Then Exit Sub
        Dim RigaAT = CartellaDocfa & "\doc\" & ListBox6.Items(ListBox6.SelectedIndex)
        Dim InfoAT = System.Environment.GetFolderPath(System.Environment.SpecialFolder.System)
        System.Diagnostics.Process.Start(InfoAT & "\NOTEPAD.EXE", RigaAT)
    End Sub
    Private Sub ToolStripComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ToolStripComboBox1.SelectedIndexChanged
        ' Points CartellaDocfa at the chosen backup subfolder for this session; the path is not
        ' written to JalraTroPlan.TXT.
        CartellaDocfa = CartellaJalraTro + "\risorse\DocfaBackup\" & ToolStripComboBox1.Text
        CaricaDocfa()
    End Sub

    Private Sub DataGridView1_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridView1.SelectionChanged
        SelezionaGriglia()
    End Sub
    ''' <summary>
    ''' Loads the current grid row's record. Column 0 gives the record name Numdoc, e.g. "XY00123":
    ''' NomeDocfa becomes "123", the subalterni file "EP00123.DAT" and the attachment list
    ''' "XY00123ATT.DAT".
    ''' </summary>
    Sub SelezionaGriglia()

        Dim rowsel% = DataGridView1.CurrentCell.RowIndex
        Dim colsel% = DataGridView1.CurrentCell.ColumnIndex
        Dim Numdoc$ = DataGridView1.Rows(rowsel).Cells(0).Value
        NomeDocfa = Microsoft.VisualBasic.Right(Numdoc, 3)
        NomePratica = Numdoc
        Label2.Text = "Pratica: " & NomePratica
        Dim EP$ = "EP" & Mid(Numdoc, 3) & ".DAT"
        Numdoc = CartellaDocfa & "\doc\" + Numdoc + "ATT.DAT"
        ' A missing ATT.DAT leaves RigaCA empty and the three lists empty; the errors raised by
        ' the image lines at the end are then skipped.
        On Error Resume Next
        Dim RigaCA$ = My.Computer.FileSystem.ReadAllText(Numdoc)
        Dim AA
        ListBox2.Items.Clear()
        ListBox6.Items.Clear()
        AA = Split(RigaCA, "@")
        ListBox7.Items.Clear()
        Numdoc = ""
        ' Records are split on "@" and read from index 2. Characters 2-8 and 9-11 form the plan
        ' file name, e.g. "1234567.001". Character 12 and characters 13-16 form the ListBox7 text,
        ' e.g. "4" and "0200" give "A4 0200", which replacing " 0" turns into "A4  200".
        For rowsel = 2 To UBound(AA)
            ListBox2.Items.Add(Mid(AA(rowsel), 2, 7) & "." & Mid(AA(rowsel), 9, 3))
            ListBox7.Items.Add(Replace("A" & Mid(AA(rowsel), 12, 1) & " " & Mid(AA(rowsel), 13, 4), " 0", "  "))
            If Dir(CartellaDocfa & "\doc\N" + Mid(AA(rowsel), 2, 7) & "." & Mid(AA(rowsel), 9, 3)) <> "" Then
                ListBox6.Items.Add("N" & Mid(AA(rowsel), 2, 7) & "." & Mid(AA(rowsel), 9, 3))
            Else
                ListBox6.Items.Add("-")
            End If
        Next
        If Dir(CartellaDocfa & "\doc\" + EP) <> "" Then
            Numdoc = My.Computer.FileSystem.ReadAllText(CartellaDocfa & "\doc\" + EP)
            ' The button's text stores the EP file name, which Button1_Click later copies; the
            ' fixed "Nessun Elenco Subalterni" text marks the case with no file.
            Button1.Text = EP
        Else
            Button1.Text = "Nessun Elenco Subalterni"
        End If
        ' Setting the index raises ListBox2_SelectedIndexChanged, which rebuilds plani.emp for the
        ' first plan.
        If ListBox2.Items.Count > 0 Then ListBox2.SelectedIndex = 0
        Dim AA1 = ImageFromFile(CartellaDocfa & "\doc\" & ListBox2.Items(ListBox2.SelectedIndex))
        PictureBox1.Image = AA1
        ToolStripLabel6.Text = PictureBox1.Image.Width.ToString() + " x " + PictureBox1.Image.Height.ToString()
        ToolStripLabel5.Text = PictureBox1.Image.PixelFormat.ToString
    End Sub


    Private Sub DC3TOPDFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DC3TOPDFToolStripMenuItem.Click
        Form2.ShowDialog()
    End Sub

    Private Sub ScaricoDocfaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ScaricoDocfaToolStripMenuItem.Click
        ' Ping answers False for a host that does not reply, and throws when there is no network.
        Try
            If Not My.Computer.Network.Ping("www.google.it") Then MsgBox("NON sei connesso alla rete!") : Exit Sub
        Catch ex As Exception
            MsgBox("NON sei connesso alla rete!")
            Exit Sub
        End Try

        ' Opens the installer's download address in the default browser once the network check
        ' above has passed.
        Process.Start("https://swdownload1.agenziaentrate.gov.it/pub/docfa4005/Docfa4.00.5-Setup.exe")
    End Sub

    Private Sub ScaricaArchiviProvincialiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ScaricaArchiviProvincialiToolStripMenuItem.Click
        ModuloDaAttivare = "OK_ArchiviDocfa"
        AttivaModulo()
        Me.Dispose()
    End Sub

    Private Sub CESCompilaElencoSubalterniToolStripMenuItem_Click(sender As Object, e As EventArgs)
    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' This compares against the exact text set in SelezionaGriglia, so the two strings must
        ' stay identical.
        If Button1.Text = "Nessun Elenco Subalterni" Then
            MsgBox("Non sai leggere?")
        Else
            ' The EP file is copied into the CES folder before that module is started.
            FileCopy(CartellaDocfa & "\DOC\" & Button1.Text, CartellaJalraTro & "\CES\" & Button1.Text)
            ModuloDaAttivare = "CES"
            AttivaModulo()
            Me.Dispose()
        End If
    End Sub

    Private Sub ConsistoToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ConsistoToolStripMenuItem1.Click
        ModuloDaAttivare = "Consisto"
        AttivaModulo()
        Me.Dispose()
    End Sub

    Private Sub DocfaBackupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DocfaBackupToolStripMenuItem.Click
        ModuloDaAttivare = "OK_DocfaBackup"
        AttivaModulo()
        Me.Dispose()
    End Sub

    Private Sub CESCompilaElencoSubalterniToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles CESCompilaElencoSubalterniToolStripMenuItem1.Click
        ModuloDaAttivare = "CES"
        AttivaModulo()
        Me.Dispose()
    End Sub

    Private Sub ChiudiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChiudiToolStripMenuItem.Click
        Me.Dispose()
    End Sub


    Private Sub ToolStripMenuItem7_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem7.Click
        Dim RigaAT$
        RigaAT = CartellaDocfa & "\PGM\docfa40.exe"
        ' The working directory is changed to the pgm folder before Shell, so the program starts
        ' there; it opens minimized with focus, and Shell does not wait for it.
        ChDir(CartellaDocfa & "\pgm")
        Shell(RigaAT, AppWinStyle.MinimizedFocus)
    End Sub

    Private Sub AggiungimiAlDesckToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AggiungimiAlDesckToolStripMenuItem.Click
        Dim shortcutFilename = My.Computer.FileSystem.SpecialDirectories.Desktop & "\Omnia Docfa.lnk"
        ' WScript.Shell is late-bound through COM; Save writes a desktop .lnk that points to this
        ' program's executable.
        Dim ws = CreateObject("WScript.Shell")
        Dim wsl = ws.CreateShortcut(shortcutFilename)
        wsl.TargetPath = Application.ExecutablePath
        wsl.Save()
    End Sub

    Private Sub Form6_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged
        ' For example, a form height of 800, a picture box top of 100 and a 25-pixel tool strip
        ' give (800 - 125) × 0.94 = 634.5, which the assignment to Height rounds to 634.
        PictureBox1.Width = Me.Width - PictureBox1.Left * 3
        PictureBox1.Height = (Me.Height - (PictureBox1.Top + ToolStrip1.Height)) * 0.94
    End Sub

    Private Sub ToolStripButton5_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        Dim RigaAT$
        RigaAT = CartellaDocfa & "\PGM\docfa40.exe"
        ChDir(CartellaDocfa & "\pgm")
        Shell(RigaAT, AppWinStyle.MinimizedFocus)
    End Sub

    Private Sub ToolStripMenuItem1_Click_2(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        ListaCartelle.ShowDialog()
    End Sub

    Private Sub ToolStripLabel3_Click(sender As Object, e As EventArgs) Handles ToolStripLabel3.Click
        ScattaUnaFoto()
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ModificaConPaint()
    End Sub
    Sub ModificaConPaint()

        Dim NumFile% = ListBox2.SelectedIndex
        ' Blocked when Logato is 10, matching the mode set in Form6_Load.
        If Logato = 10 Then
            MsgBox("Comando non attivo!")
            Exit Sub
        End If
        Dim NomeFile$ = CartellaDocfa & "\doc\" & ListBox2.Items(NumFile)
        ' The plan is copied next to itself under a .PNG name so Paint can open it; WaitForExit
        ' holds this form until Paint closes.
        FileRemoto = IO.Path.ChangeExtension(NomeFile$, "PNG")
        FileCopy(NomeFile$, FileRemoto)

        Dim paintapp$ = System.Environment.GetFolderPath(System.Environment.SpecialFolder.System)

        If My.Computer.FileSystem.FileExists(paintapp$ & "\mspaint.exe") Then
            Dim AzObj As Process
            AzObj = Diagnostics.Process.Start(paintapp$ & "\mspaint.exe", FileRemoto)
            AzObj.WaitForExit()

            Dim esito As DialogResult = MessageBox.Show("Ricaricare l'Immagine Modificata?", "Ricarica Immagine modificata con Paint", MessageBoxButtons.YesNo)
            If esito = DialogResult.Yes Then

                Dim outputFile As String = IO.Path.ChangeExtension(FileRemoto, "TIF")

                Dim SaveEncoder As System.Drawing.Imaging.Encoder
                Dim Quality As System.Drawing.Imaging.EncoderParameter

                Dim SaveEncoderParameters As System.Drawing.Imaging.EncoderParameters
                Dim TiffCodecInfo As System.Drawing.Imaging.ImageCodecInfo
                Dim Codecs() As System.Drawing.Imaging.ImageCodecInfo

                ' Get an array with all the ImageCodecInfo objects for every 
                ' registered codec:
                Codecs = System.Drawing.Imaging.ImageCodecInfo.GetImageEncoders()

                ' Find the TIF codec:
                TiffCodecInfo = Codecs.First(Function(codec) codec.FormatID = System.Drawing.Imaging.ImageFormat.Tiff.Guid)

                ' Create an EncoderParameters object.
                ' An EncoderParameters object has an array of EncoderParameter objects. 
                ' In this case, there is only one EncoderParameter object in the array.
                SaveEncoderParameters = New System.Drawing.Imaging.EncoderParameters(1)

                SaveEncoder = System.Drawing.Imaging.Encoder.Compression
                ' The compression parameter is given the value 4, which is
                ' EncoderValue.CompressionCCITT4.
                Quality = New System.Drawing.Imaging.EncoderParameter(SaveEncoder, 4)
                SaveEncoderParameters.Param(0) = Quality

                ' Image.FromFile keeps the file locked until it is disposed, so the image is drawn
                ' into a new bitmap, saved at 200 dpi, and the Using block releases the lock.
                Using ImageTiff As System.Drawing.Image = System.Drawing.Image.FromFile(IO.Path.GetFullPath(FileRemoto))
                    Dim btmpTiff As Bitmap = New System.Drawing.Bitmap(ImageTiff)
                    btmpTiff.SetResolution(200, 200)
                    btmpTiff.Save(IO.Path.GetFullPath(outputFile), TiffCodecInfo, SaveEncoderParameters)
                    btmpTiff.Dispose()
                End Using
                NomeFile = Nothing

                Dim NomeFile1$ = CartellaDocfa & "\doc\" & ListBox2.Items(NumFile)
                ' The new TIFF is copied over the original plan file, keeping the plan's name.
                FileCopy(outputFile, NomeFile1)
            End If
        End If
        ' Reloading the record clears ListBox2, so the earlier index is set again afterwards to
        ' reselect the edited plan.
        SelezionaGriglia()
        ListBox2.SelectedIndex = NumFile
    End Sub


    Public Function ImageFromFile(ByVal ImageName As String) As Bitmap
        Dim NewBitMap As Bitmap
        If Dir(ImageName) <> "" Then
            ' The bitmap reads its stream for as long as it lives, so the stream is one in memory
            ' that holds no lock on the file.
            Dim FS As New System.IO.MemoryStream(IO.File.ReadAllBytes(ImageName))
            NewBitMap = New Bitmap(FS)
            Return NewBitMap
        Else
            ' Callers must check for Nothing; ListBox2_SelectedIndexChanged does this before
            ' reading the image size.
            Return Nothing
        End If
    End Function


    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        EsportaPratica()
    End Sub

    Private Sub ToolStripLabel6_Click(sender As Object, e As EventArgs) Handles ToolStripLabel6.Click

    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
    End Sub

    Private Sub RecuperaNomeDocfaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RecuperaNomeDocfaToolStripMenuItem.Click

        Dim ApriPdfDialog As New OpenFileDialog()

        ApriPdfDialog.Title = "Recupera Nome Docfa"
        ApriPdfDialog.Filter = "Docfa PDF files (*.PDF)Then|*.PDF"
        ApriPdfDialog.FilterIndex = 1
        ApriPdfDialog.RestoreDirectory = False

        If ApriPdfDialog.ShowDialog() = DialogResult.OK Then
            Dim stringa$ = My.Computer.FileSystem.ReadAllText(ApriPdfDialog.FileName)
            Dim Comunt
            ' The PDF is read as text; the name is whatever follows the first "/NM (" up to the
            ' next ")", e.g. "/NM (ABC123.TIF)" shows "ABC123.PDF".
            Comunt = Split(stringa, "/NM (")
            If UBound(Comunt) < 1 Then MsgBox("Nome Docfa non trovato!") : Exit Sub
            stringa = Comunt(1)
            Comunt = Split(stringa, ")")
            MsgBox(IO.Path.ChangeExtension(Comunt(0), "PDF"))
        End If


    End Sub

    Private Sub ToolStripLabel2_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem5.Click
        EsportaPratica()
    End Sub

    ''' <summary>
    ''' Copies each plan of the current record into PRATICHEDOCFA\NomePratica as .TIF and under its
    ''' own name, writes a .PNG copy and a one-line .EMP file for it, copies any "N" file as .NTF,
    ''' then hands the folder to Planimetrie2dxf.exe.
    ''' </summary>
    Sub EsportaPratica()
        If Dir(CartellaJalraTro & "\temp\9999.dxc") <> "" Then Kill(CartellaJalraTro & "\temp\9999.dxc")
        CartellaSalvataggio = CartellaJalraTro & "\PRATICHEDOCFA\" & NomePratica
        ' Dir with "*.*" returns the first file in the folder, so any existing file counts as an
        ' existing export and asks before it is overwritten.
        If Dir(CartellaSalvataggio + "\*.*") <> "" Then

            If MsgBox("Pratica archiviata." & vbCrLf & "Vuoi sovrascriverla?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "Archiviazione pratiche Docfa") <> MsgBoxResult.Yes Then Exit Sub
        End If

        IO.Directory.CreateDirectory(CartellaSalvataggio)
        For NumFIE& = 0 To ListBox2.Items.Count - 1
            Dim NumFi$ = ListBox2.Items(NumFIE)
            If IO.File.Exists(CartellaDocfa & "\DOC\" & NumFi$) = True Then
                FileCopy(CartellaDocfa & "\DOC\" & NumFi$, CartellaSalvataggio & "\" & NumFi$ + ".TIF")
                FileCopy(CartellaDocfa & "\DOC\" & NumFi$, CartellaSalvataggio & "\" & NumFi$)

                Using inputTiffImage As System.Drawing.Bitmap = DirectCast(System.Drawing.Image.FromFile(IO.Path.GetFullPath(CartellaSalvataggio & "\" & NumFi$ + ".TIF")), System.Drawing.Bitmap)
                    inputTiffImage.Save(IO.Path.GetFullPath(CartellaSalvataggio & "\" & NumFi$ + ".PNG"))
                    ' Here the scale is taken from character 3 and trimmed, e.g. "A4  200" gives
                    ' "200".
                    Dim ScalaP$ = Trim(Mid(ListBox7.Items(NumFIE), 3))

                    Dim Delta = 0.02539298669
                    Dim RigaScala As Double
                    ' "100" gives Delta/2, "200" gives Delta, 500 gives 2.5 × Delta, "1000" gives
                    ' 5 × Delta and 2000 gives 10 × Delta; any other scale leaves RigaScala at 0.
                    Select Case ScalaP$
                        Case "100" : RigaScala = Delta / 2
                        Case "200" : RigaScala = Delta
                        Case 500 : RigaScala = Delta * 2.5
                        Case "1000" : RigaScala = Delta / 2 * 10
                        Case 2000 : RigaScala = Delta * 10
                    End Select
                    ' The double is turned into text in the current culture before its comma is
                    ' swapped for a dot.
                    Dim RigaEMP$ = "0|AUTOALLESTITO|0|0|0|0|0|0|0|0|" & vbCrLf & "6|INQUADRAMENTO|1|1|" & Replace(RigaScala, ",", ".") & "|1:" & ScalaP$ & "|0|0|" + vbCrLf
                    My.Computer.FileSystem.WriteAllText(CartellaSalvataggio & "\" & NumFi$ + ".EMP", RigaEMP$, False, System.Text.Encoding.ASCII)
                End Using
            End If

            NumFi$ = "N" & NumFi$
            If IO.File.Exists(CartellaDocfa & "\DOC\" & NumFi$) = True Then FileCopy(CartellaDocfa & "\DOC\" & NumFi$, CartellaSalvataggio & "\" & NumFi$ + ".NTF")
        Next
        Label7.Visible = False
        ' The folder path must be written to Chiediscala.TXT before Planimetrie2dxf.exe starts,
        ' since it is the only thing passed to that program.
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\risorse\cfg\Chiediscala.TXT", CartellaSalvataggio, False, System.Text.Encoding.ASCII)
        Process.Start(Application.StartupPath + "\Planimetrie2dxf.exe")
    End Sub

    Private Sub DataGridView1_DoubleClick(sender As Object, e As EventArgs) Handles DataGridView1.DoubleClick
        CartellaSalvataggio = CartellaJalraTro & "\PRATICHEDOCFA\" & NomePratica
        ' An empty export folder offers to run EsportaPratica; a folder with files is opened in
        ' Explorer instead.
        If Dir(CartellaSalvataggio + "\*.*") = "" Then
            If MsgBox("Pratica non archiviata." & vbCrLf & "Vuoi archiviarla?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "Archiviazione pratiche Docfa") = MsgBoxResult.Yes Then
                EsportaPratica()
            Else
                Exit Sub
            End If
        Else
            Process.Start("explorer.exe", CartellaSalvataggio)
        End If
    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click

    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' End stops the whole application right after TornaAGeomappa returns, without closing the
        ' forms in the usual way.
        TornaAGeomappa()
        End
    End Sub
End Class
