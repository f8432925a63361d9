''' <summary>
''' Renames an extract image and its text sidecar from codes the user picks. On load it shows the
''' image named by LibrettoSplit.EstrattoNome in the folder held in Form9.Label1, reads the sidecar
''' (same path with the extension replaced by "EMP") into ListBox5, and splits its first
''' pipe-separated line into the province, comune, foglio, allegato, date and image-code boxes.
''' Every list click and every edit of TextBox5 or TextBox6 calls ComponiNome, which rebuilds the
''' new base name in Label8 and a replacement header line in Label9. ToolStripButton1 writes the
''' lines back, renames both files to Label8's name, closes the form and refreshes Form9's list.
''' </summary>
Public Class Form4
    Private Sub Form4_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim ColoreFirma As String = GetSetting("JalraTroMappa", "Configura", "Colore", "White")
        Me.BackColor = Color.FromName(ColoreFirma)
        Label10.Text = "Rinomina" & vbCrLf & "Autoallestito"
        ' The empty first entry lets the mosaic position be cleared; whatever the combo shows is
        ' copied into TextBox6 by its handlers.
        ComboBox1.Items.Add("")
        ComboBox1.Items.Add("N")
        ComboBox1.Items.Add("NE")
        ComboBox1.Items.Add("NW")
        ComboBox1.Items.Add("S")
        ComboBox1.Items.Add("SE")
        ComboBox1.Items.Add("SW")
        Call TempoScadutoOld() : Call CreaCartellaJalraTro()
        CaricaRisorsePregeo()
        ' The loop starts at index 1, so any text before the first "@B" marker is skipped.
        ' ListBox3_Click reads each record at fixed columns.
        Dim Result() = Split(Comuni, "@B")
        For I = 1 To UBound(Result)
            ListBox7.Items.Add(Result(I))
        Next
        ListaProvince() : ListBox4.Items.Clear()
        ' Sheet numbers are padded to at least three digits: 7 becomes "007", while 1000 to 1190
        ' keep four digits.
        For i = 1 To 1190
            ListBox4.Items.Add(Trim(Format(i, "000")))
        Next
        ' ListBox1 offers 0 or a letter from A to K as the allegato, copied into TextBox4 on
        ' click.
        ListBox1.Items.Clear() : ListBox1.Items.Add(0)
        For I = Asc("A") To Asc("K")
            ListBox1.Items.Add(Chr(I))
        Next
        Label1.Text = LibrettoSplit.EstrattoNome
        Dim EstrattoData As String
        ' The date is taken from the text form of the file's timestamp, keeping only its first ten
        ' characters. Further down, the date field of the sidecar header replaces it.
        EstrattoData = FileDateTime(Form9.Label1.Text & "\" & LibrettoSplit.EstrattoNome)
        EstrattoData = Mid(EstrattoData, 1, 10)
        TextBox5.Text = EstrattoData
        ' Image.FromFile keeps the file open while the image lives, which is why ToolStripButton1
        ' disposes the image before renaming.
        PictureBox1.Image = Image.FromFile(Form9.Label1.Text & "\" & LibrettoSplit.EstrattoNome)
        Dim FileImage = Form9.Label1.Text & "\" & LibrettoSplit.EstrattoNome
        ' Only the last dot-separated part is replaced. For example, "dir\A.B.png" becomes
        ' "dir\A.B.EMP".
        Result = Split(FileImage, ".")
        Result(UBound(Result)) = "EMP"
        FileImage = Join(Result, ".")
        Dim FileMPP = My.Computer.FileSystem.ReadAllText(FileImage)
        Result = Split(FileMPP, vbCrLf)
        ' The piece after the final vbCrLf is not listed. The save below ends every line with
        ' vbCrLf, so a file written by this form reads back whole.
        For I = 0 To UBound(Result) - 1
            ListBox5.Items.Add(Result(I))
        Next
        ' Example fields, by index: 4 = "01230" gives foglio "123" and allegato "0"; 1 = "1234567"
        ' gives "01234567"; 2 = "PA1234567/X" gives code "1234567" (characters 3 to 9 before the
        ' slash).
        Label9.Text = Result(0) : Result = Split(Label9.Text, "|")
        TextBox3.Text = Result(6) ' Provincia
        ' A four-character comune code gets a trailing "0". A five-character code is unchanged.
        TextBox2.Text = Mid(Result(3) & "0", 1, 5) ' Comune
        TextBox1.Text = Mid(Result(4), 2, 3) ' Foglio
        TextBox4.Text = Mid(Result(4), 5, 1) ' Allegato
        TextBox5.Text = Format(Val(Result(1)), "00000000") ' Data
        TextBox6.Text = Mid(Split(Result(2), "/")(0), 3, 7) ' Codice Immagine
    End Sub
    Sub ComponiNome()
        Dim NuovoNome, Data, PosizioneMosaicatura, FoglioDopo As String
        PosizioneMosaicatura = Trim(ComboBox1.Text)
        ' TextBox5 is read as DDMMYYYY and reordered to YYYYMMDD for the name.
        Data = Mid(TextBox5.Text, 5, 4) & Mid(TextBox5.Text, 3, 2) & Mid(TextBox5.Text, 1, 2)
        ' The shared TempFoglio is set before ComprimiFoglio runs, and Pregeo.FoglioDopo is read
        ' after it, so this order matters. The local FoglioDopo further down is a different value.
        TempFoglio = TextBox1.Text & TextBox4.Text
        ComprimiFoglio()
        ' The name has the layout province_comune_foglio_date_code, without an extension.
        ' ToolStripButton1 adds ".EMP" and ".PNG" to it.
        NuovoNome = TextBox3.Text + "_" + Mid(TextBox2.Text & "0", 1, 5) + "_" + Pregeo.FoglioDopo & "_" + Data & "_" + TextBox6.Text
        Label8.Text = NuovoNome
        FoglioDopo = TextBox1.Text & TextBox4.Text
        ' The foglio and allegato are padded to the five-character layout that Load reads back.
        ' For example, "123" plus "A" gives "0123A", so characters 2 to 4 hold the foglio and
        ' character 5 the allegato.
        If Len(FoglioDopo) = 4 Then FoglioDopo = "0" & FoglioDopo
        ' Fields sit at the indexes Load parses: 1 is the date, 2 is the province plus image code,
        ' then "/", then characters 5 to 8 of the date, 3 is the comune, 4 is the foglio and 6 is
        ' the province.
        Label9.Text = "0|" + TextBox5.Text + "|" + TextBox3.Text + TextBox6.Text & "/" & Mid(TextBox5.Text, 5, 4) & "|" + TextBox2.Text + "|" & FoglioDopo & "|0|" & TextBox3.Text & "|PUB|ABCDEF|AUTOALLESTITO1|"
    End Sub
    Public Sub ListaProvince()
        Dim PROVINCE, Result(), NomeComune As String
        PROVINCE = "AG,AGRIGENTO" & vbCrLf &
                            "AL,ALESSANDRIA" & vbCrLf &
                            "AN,ANCONA" & vbCrLf &
                            "AO,AOSTA" & vbCrLf &
                            "AQ,AQUILA" & vbCrLf &
                            "AR,AREZZO" & vbCrLf &
                            "AP,ASCOLI PICENO" & vbCrLf &
                            "AT,ASTI" & vbCrLf &
                            "AV,AVELLINO" & vbCrLf &
                            "BA,BARI" & vbCrLf &
                            "BL,BELLUNO" & vbCrLf &
                            "BN,BENEVENTO" & vbCrLf &
                            "BG,BERGAMO" & vbCrLf &
                            "BI,BIELLA" & vbCrLf &
                            "BO,BOLOGNA" & vbCrLf &
                            "BS,BRESCIA" & vbCrLf &
                            "BR,BRINDISI" & vbCrLf &
                            "CA,CAGLIARI" & vbCrLf &
                            "CL,CALTANISSETTA" & vbCrLf &
                            "CB,CAMPOBASSO" & vbCrLf &
                            "CE,CASERTA" & vbCrLf &
                            "CT,CATANIA" & vbCrLf &
                            "CZ,CATANZARO" & vbCrLf &
                            "CH,CHIETI" & vbCrLf &
                            "CO,COMO" & vbCrLf &
                            "CS,COSENZA" & vbCrLf &
                            "CR,CREMONA" & vbCrLf &
                            "KR,CROTONE" & vbCrLf &
                            "CN,CUNEO" & vbCrLf &
                            "EN,ENNA" & vbCrLf &
                            "FE,FERRARA" & vbCrLf &
                            "FI,FIRENZE" & vbCrLf &
                            "FG,FOGGIA" & vbCrLf &
                            "FO,FORLI" & vbCrLf &
                            "FR,FROSINONE" & vbCrLf &
                            "GE,GENOVA" & vbCrLf &
                            "GO,GORIZIA" & vbCrLf &
                            "GR,GROSSETO" & vbCrLf &
                            "IM,IMPERIA" & vbCrLf &
                            "IS,ISERNIA" & vbCrLf &
                            "LT,LATINA" & vbCrLf &
                            "LE,LECCE" & vbCrLf &
                            "LC,LECCO" & vbCrLf &
                            "LI,LIVORNO" & vbCrLf &
                            "LO,LODI" & vbCrLf &
                            "LU,LUCCA" & vbCrLf &
                            "MC,MACERATA" & vbCrLf &
                            "MN,MANTOVA" & vbCrLf &
                            "MS,MASSA" & vbCrLf &
                            "MT,MATERA" & vbCrLf &
                            "ME,MESSINA" & vbCrLf &
                            "MI,MILANO" & vbCrLf &
                            "MO,MODENA" & vbCrLf &
                            "NA,NAPOLI" & vbCrLf &
                            "NO,NOVARA" & vbCrLf &
                            "NU,NUORO" & vbCrLf &
                            "OR,ORISTANO" & vbCrLf &
                            "PD,PADOVA" & vbCrLf &
                            "PA,PALERMO" & vbCrLf &
                            "PR,PARMA" & vbCrLf &
                            "PV,PAVIA" & vbCrLf &
                            "PG,PERUGIA" & vbCrLf &
                            "PS,PESARO E URBINO" & vbCrLf &
                            "PE,PESCARA" & vbCrLf &
                            "PC,PIACENZA" & vbCrLf &
                            "PI,PISA" & vbCrLf &
                            "PT,PISTOIA" & vbCrLf &
                            "PN,PORDENONE" & vbCrLf &
                            "PZ,POTENZA" & vbCrLf &
                            "PO,PRATO" & vbCrLf &
                            "RG,RAGUSA" & vbCrLf &
                            "RA,RAVENNA" & vbCrLf &
                            "RC,REGGIO CALABRIA" & vbCrLf &
                            "RE,REGGIO EMILIA" & vbCrLf &
                            "RI,RIETI" & vbCrLf &
                            "RN,RIMINI" & vbCrLf &
                            "RM,ROMA" & vbCrLf &
                            "RO,ROVIGO" & vbCrLf &
                            "SA,SALERNO" & vbCrLf &
                            "SS,SASSARI" & vbCrLf &
                            "SV,SAVONA" & vbCrLf &
                            "SI,SIENA" & vbCrLf &
                            "SR,SIRACUSA" & vbCrLf &
                            "SO,SONDRIO" & vbCrLf &
                            "SP,SPEZIA" & vbCrLf &
                            "TA,TARANTO" & vbCrLf &
                            "TE,TERAMO" & vbCrLf &
                            "TR,TERNI" & vbCrLf &
                            "TO,TORINO" & vbCrLf &
                            "TP,TRAPANI" & vbCrLf &
                            "TV,TREVISO" & vbCrLf &
                            "TS,TRIESTE" & vbCrLf &
                            "UD,UDINE" & vbCrLf &
                            "VA,VARESE" & vbCrLf &
                            "VE,VENEZIA" & vbCrLf &
                            "VB,VERBANO-CUSIO-OSSOLA" & vbCrLf &
                            "VC,VERCELLI" & vbCrLf &
                            "VR,VERONA" & vbCrLf &
                            "VV,VIBO VALENTIA" & vbCrLf &
                            "VI,VICENZA" & vbCrLf &
                            "VT,VITERBO"
        ' Each "sigla,name" entry is added whole. ListBox3_Click later splits it on the comma.
        Result = Split(PROVINCE, vbCrLf)
        For I As Long = 0 To UBound(Result)
            NomeComune = Mid(Result(I), 1, 2)
            ListBox3.Items.Add(Result(I))
        Next
    End Sub
    Private Sub ListBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox3.SelectedIndexChanged

    End Sub
    Private Sub ListBox3_Click(sender As Object, e As EventArgs) Handles ListBox3.Click
        ' The sigla before the comma becomes the province. ListBox2 is then refilled with only the
        ' ListBox7 records whose characters 25 and 26 equal it.
        Dim Sigla = Split(ListBox3.Items(ListBox3.SelectedIndex), ",")
        Dim J As Long
        Dim vSigla As String = Sigla(0)
        TextBox3.Text = vSigla
        ListBox2.Items.Clear()
        For J = 0 To ListBox7.Items.Count - 1
            ' Each entry is built as sigla|chars 2-5|char 1|chars 63-66|chars 29-62|.
            ' ListBox2_Click joins fields 1 and 2, so a record starting "XA123" yields the comune
            ' "A123X".
            If Mid(ListBox7.Items(J), 25, 2) = vSigla Then ListBox2.Items.Add(vSigla & "|" & Mid(ListBox7.Items(J), 2, 4) & "|" & Mid(ListBox7.Items(J), 1, 1) & "|" & Mid(ListBox7.Items(J), 63, 4) & "|" & Mid(ListBox7.Items(J), 29, 34) & "|")
        Next
        Call ComponiNome()
    End Sub
    Private Sub ListBox2_Click(sender As Object, e As EventArgs) Handles ListBox2.Click
        If ListBox2.SelectedIndex < 0 Then Exit Sub
        Dim Result() = Split(ListBox2.Items(ListBox2.SelectedIndex), "|")
        ' Trim removes spaces left over when the fixed-width columns are blank.
        TextBox2.Text = Trim(Result(1) & Result(2))
        Call ComponiNome()
    End Sub
    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        Call ComponiNome()
    End Sub
    Private Sub ListBox1_Click(sender As Object, e As EventArgs) Handles ListBox1.Click
        If ListBox1.SelectedIndex < 0 Then
            MsgBox("Selezionare un Foglio!") : Exit Sub
        Else
            ' The allegato letter or 0 goes into TextBox4, which ComponiNome joins after the
            ' foglio.
            TextBox4.Text = ListBox1.Items(ListBox1.SelectedIndex)
            Call ComponiNome()
        End If
    End Sub
    Private Sub ListBox4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox4.SelectedIndexChanged

    End Sub

    Private Sub ListBox4_Click(sender As Object, e As EventArgs) Handles ListBox4.Click
        If ListBox4.SelectedIndex < 0 Then
            MsgBox("Selezionare un Allegato!") : Exit Sub
        Else
            ' An empty allegato defaults to "0", so the foglio and allegato still fill five
            ' characters after padding.
            If Trim(TextBox4.Text) = "" Then TextBox4.Text = "0"
            TextBox1.Text = ListBox4.Items(ListBox4.SelectedIndex)
            Call ComponiNome()
        End If
    End Sub
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Dim J As Long
        Dim DatiBR = "", FileDaCreareEMP, FileDaCreare, FileOld, FileNew, NuovaRiga As String
        FileDaCreare = Label8.Text
        NuovaRiga = Label9.Text
        ' Only the header line is replaced. The other sidecar lines are written back unchanged.
        ListBox5.Items(0) = NuovaRiga
        ' The sidecar is found as in Load, by replacing the last extension with "EMP".
        Dim PartiNome() As String = Split(Form9.Label1.Text & "\" & Label1.Text, ".")
        PartiNome(UBound(PartiNome)) = "EMP"
        FileDaCreareEMP = Join(PartiNome, ".")
        For J = 0 To ListBox5.Items.Count - 1
            DatiBR = DatiBR & ListBox5.Items(J) & vbCrLf
        Next
        ' The old sidecar is overwritten in ASCII, with each line ending in vbCrLf.
        My.Computer.FileSystem.WriteAllText(FileDaCreareEMP, DatiBR, False, System.Text.Encoding.ASCII)
        ' Disposing the image releases the open file so the rename below can succeed.
        PictureBox1.Image.Dispose()
        FileOld = FileDaCreareEMP : FileNew = Form9.Label1.Text & "\" & Label8.Text & ".EMP"
        ' The sidecar is renamed to the new name with ".EMP", in the same folder.
        Rename(FileOld, FileNew)
        FileOld = Form9.Label1.Text & "\" & Label1.Text : FileNew = Form9.Label1.Text & "\" & Label8.Text & ".PNG"
        ' The image always gets the ".PNG" extension, whatever its original extension was.
        Rename(FileOld, FileNew)
        ' The form is disposed first, then Form9 rebuilds its list so it shows the renamed files.
        Me.Dispose()
        Form9.AggiornaListon()
    End Sub
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Me.Dispose()
    End Sub
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        Dim VisualizzaPath = Form9.Label1.Text & "\" & LibrettoSplit.EstrattoNome
        Dim MyProcess As Process
        ' The external viewer receives the image path. WaitForExit blocks this form until the
        ' viewer closes.
        MyProcess = Process.Start(Application.StartupPath & "\JalraTroVisualizza.exe", VisualizzaPath)
        MyProcess.WaitForExit()
    End Sub

    Private Sub TextBox5_TextChanged(sender As Object, e As EventArgs) Handles TextBox5.TextChanged
        ' Load's assignments to TextBox5 also fire this handler, so the name is rebuilt while
        ' loading too.
        Call ComponiNome()

    End Sub

    Private Sub TextBox6_TextChanged(sender As Object, e As EventArgs) Handles TextBox6.TextChanged
        Call ComponiNome()

    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Call ScattaUnaFoto()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Picking a direction replaces the image code in TextBox6, and its TextChanged handler
        ' rebuilds the name.
        TextBox6.Text = ComboBox1.Text

    End Sub


    Private Sub ComboBox1_TextChanged(sender As Object, e As EventArgs) Handles ComboBox1.TextChanged
        ' Typed text is copied the same way, so free entries also become the image code.
        TextBox6.Text = ComboBox1.Text

    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs)

    End Sub

End Class
