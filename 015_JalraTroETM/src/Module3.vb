' Builds a list of fiducial points and distance records from fixed-width data files and writes
' them, with the blocks of a loaded extract, into a pipe-delimited EMP file. CaricaFiduciali reads
' one .TAF file per name in ListBox3 and filters the decoded records into ListBox2. When CheckBox1
' is checked it also reads the .DDD file named by Label3 into Lista1 and ListBox5.
' ComponiEstratto10 depends on those results: it writes the ListBox2 lines and the Lista1 lines
' into temp\OK_ETM.EMP beside a PNG, then hands the file to one of three outside programs chosen
' by SalvaEstrattoArricchito.
Imports System.IO
Imports System.Text
Imports System.Diagnostics

Module Module3
    Public Codice5 As Long = 186
    Public NumeroElenco As Long
    Public NomePNGdaDXF As String
    Public EsaCodice5 As String
    Public EstMedia As String
    Public ListaEMP As New List(Of String)
    ''' <summary>
    ''' Distance records from the .DDD file. CaricaFiduciali fills it and rewrites each entry in
    ''' place as five pipe-closed fields, and ComponiEstratto10 writes each entry as a 6|DISTANZA|
    ''' line.
    ''' </summary>
    Public Lista1 As New List(Of String)
    ''' <summary>
    ''' Raw 251-character records cut from the .TAF files. It is cleared once before the ListBox3
    ''' loop, not per file, so it grows across all files.
    ''' </summary>
    Public ListaTAF As New List(Of String)
    ''' <summary>
    ''' Declared without a type, so it holds an Object. ComponiEstratto10 compares it with 1 and 2
    ''' to pick its final action.
    ''' </summary>
    Public SalvaEstrattoArricchito
    Public Comando As String = ""

    Public Sub CaricaFiduciali()
        Form1.ListBox2.Items.Clear()
        Dim Linea1 As Long
        Dim I, L1 As Long
        Dim Nome, Cambi As String
        Dim EstrazioneSoloPE1, EstrazioneSoloPE2, EstrazioneSoloPT1 As Integer
        ' These are Integer variables, so a checked box stores -1. The later "= True" tests
        ' compare against -1 and still hold.
        EstrazioneSoloPT1 = Form1.CheckBox2.Checked
        EstrazioneSoloPE1 = Form1.CheckBox3.Checked
        EstrazioneSoloPE2 = Form1.CheckBox4.Checked
        ListaTAF.Clear()
        Form1.ListBox2.Items.Clear()
        Form1.ListBox5.Items.Clear()
        Form1.Label8.Visible = True
        Form1.Refresh()
        ' Province marker searched for inside records. For Label15 text "XAB" it becomes "/AB|":
        ' the text after the first character, between a slash and a pipe.
        Dim CancellaProvincia As String = "/" & Mid(Form1.Label15.Text, 2) & "|"
        Dim Punti
        For I = 0 To Form1.ListBox3.Items.Count - 1
            Nome = Form1.ListBox3.Items(I)
            If Dir(DrivePregeoProg & "\fiducial\dati\" & Nome & ".TAF", vbNormal) <> "" Then
                Cambi = My.Computer.FileSystem.ReadAllText(DrivePregeoProg & "\fiducial\dati\" & Nome & ".TAF")
                L1 = Len(Cambi)
                ' Records are 251 characters with a one-character gap every 252, so a
                ' 504-character file yields records starting at positions 1 and 253.
                For Linea1 = 1 To L1 Step 252
                    ListaTAF.Add(Mid(Cambi, Linea1, 251))
                Next
                ' ListaTAF still holds records from earlier files, so this walk revisits them.
                ' FindString below skips any record when an existing ListBox2 item already begins
                ' with that text.
                For Linea1 = 0 To ListaTAF.Count - 1
                    TempTaf = ListaTAF.Item(Linea1)
                    ' DecoTaf works on the shared TempTaf, so TempTaf is set just before the call
                    ' and read right after it. The filters below index the third pipe field of the
                    ' result.
                    DecoTaf()
                    ' Under CheckBox3 only records whose third field is at least 1000000 survive,
                    ' and CheckBox2 keeps only those at most 1000000. A value of exactly 1000000
                    ' passes both filters, while 2500000 is kept by CheckBox3 but dropped by
                    ' CheckBox2.
                    If EstrazioneSoloPE1 = True Then 'escl. PE2-3
                        Punti = Split(TempTaf, "|")
                        If Val(Punti(2)) < 1000000 Then TempTaf = ""
                    End If
                    If EstrazioneSoloPT1 = True And TempTaf <> "" Then 'escl. PE1-3
                        Punti = Split(TempTaf, "|")
                        If Val(Punti(2)) > 1000000 Then TempTaf = ""
                    End If
                    ' An emptied TempTaf marks a dropped record, so each later filter and the add
                    ' step test for "" first.
                    If EstrazioneSoloPE2 = True And TempTaf <> "" Then 'escl.PT-PE2
                        If InStr(TempTaf, CancellaProvincia) <= 0 Then
                            TempTaf = ""
                        End If
                    End If
                    If TempTaf <> "" Then
                        If Form1.ListBox2.FindString(TempTaf) < 0 Then Form1.ListBox2.Items.Add(TempTaf)
                    End If
                Next
            End If
        Next

        Form1.Refresh()

        Lista1.Clear()

        Dim Q1 As Long
        If Form1.CheckBox1.Checked = True Then
            Dim MisureProva As String = ""
            For I = 0 To Form1.ListBox2.Items.Count - 1
                MisureProva = MisureProva & Form1.ListBox2.Items.Item(I) & vbCrLf
            Next
            Form1.ListBox5.Items.Clear()
            Lista1.Clear()
            Dim FileEstratto, TestoEstratto As String
            FileEstratto = DrivePregeoProg & "\fiducial\dati\" & Form1.Label3.Text & ".DDD"
            ' When the .DDD file is missing, TestoEstratto stays Nothing, Len gives 0 and the
            ' record loop adds nothing. Only the No answer leaves early, and it leaves Label8
            ' showing.
            If Dir(FileEstratto, vbNormal) <> "" Then
                TestoEstratto = My.Computer.FileSystem.ReadAllText(FileEstratto)
            Else
                If InStr(FileEstratto, "0.DDD") < 1 Then
                    If MsgBox("Il File : " & vbCrLf & FileEstratto & vbCrLf & "Non è stato trovato!" & vbCrLf & "Utilizzare OK_TAFMIS per scaricarlo?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        Process.Start(Application.StartupPath & "\OK_TAFMIS.EXE")
                    Else
                        Exit Sub
                    End If
                Else
                    MsgBox(Form1.Label1.Text & vbCrLf & "E' un Estratto Autoallestito." & vbCrLf & "Indicare manualmente la Provincia e il Comune!")
                End If
            End If
            Dim Misura150 As String
            Dim Misura300 As String
            Misura150 = ""
            ' The ListBox3 names are joined with CrLf into one string, which record codes are
            ' searched in.
            For I = 0 To Form1.ListBox3.Items.Count - 1
                Misura150 &= Form1.ListBox3.Items.Item(I) & vbCrLf
            Next
            Q1 = Len(TestoEstratto)
            ' Records are 71 characters plus CrLf, hence the step of 73. A record is kept when its
            ' trimmed code from columns 11–15 occurs as a substring of the name list.
            For Linea1 = 1 To Q1 Step 73
                FileEstratto = Mid(TestoEstratto, Linea1, 71)
                TempMIS = Trim(Mid(FileEstratto, 11, 5))
                Misura300 = Trim(Mid(FileEstratto, 29, 5))
                If InStr(Misura150, TempMIS) > 0 And InStr(FileEstratto, Misura300) > 0 Then
                    Lista1.Add(FileEstratto)
                End If
            Next

            Q1 = Lista1.Count - 1
            For Linea1 = 0 To Q1
                FileEstratto = Lista1.Item(Linea1)
                ' Columns 1–15, 18–32, 33–46, 50–57 and 60–71 become five trimmed fields, each
                ' followed by a pipe.
                TempMIS = Trim(Mid(FileEstratto, 1, 15)) & "|" & Trim(Mid(FileEstratto, 18, 15)) & "|" & Trim(Mid(FileEstratto, 33, 14)) & "|" & Trim(Mid(FileEstratto, 50, 8)) & "|" & Trim(Mid(FileEstratto, 60, 12)) & "|"
                Lista1.Item(Linea1) = TempMIS
            Next

            Q1 = Lista1.Count - 1

            Form1.ListBox5.Visible = False

            For Linea1 = 0 To Q1
                TempTaf = Lista1.Item(Linea1)
                ' Under CheckBox4 a row stays only if the province marker appears both in its
                ' first 16 characters and from character 14 on. This filter changes ListBox5 only,
                ' not Lista1.
                If EstrazioneSoloPE2 = True Then 'escl.PT-PE2
                    If InStr(Mid(TempTaf, 1, 16), CancellaProvincia) <= 0 Or InStr(Mid(TempTaf, 14), CancellaProvincia) <= 0 Then
                        TempTaf = ""
                    End If
                End If
                If TempTaf <> "" Then
                    Form1.ListBox5.Items.Add(TempTaf)
                End If
            Next
            Form1.ListBox5.Visible = True
        End If
        ' ListBox5 was cleared at the start, so it reports 0 when CheckBox1 is unchecked.
        Form1.Label5.Text = Form1.ListBox5.Items.Count
        Form1.Label7.Text = "Punti Fiduciali : " & Form1.ListBox2.Items.Count
        Form1.Label8.Visible = False
        Form1.Refresh()

        Exit Sub

    End Sub
    Public Sub ComponiEstratto10()
        Dim REDITO
        Dim E, L1 As Long
        Dim EstrattoQuarantaNove As New List(Of String)
        Dim Eureka As String
        Call EsplodiEstratto()
        With LibrettoSplit
            ' With no header loaded, a header is built and its field at index 6 is set to Label3's
            ' text, giving 0|AUTOALLESTITO|0|0|0|0|<Label3>|0|0|0|.
            If .Estratto0 = "" Then 'Nessun estratto caricato
                .Estratto0 = "0|AUTOALLESTITO|0|0|0|0|0|0|0|0|"
                REDITO = Split(.Estratto0, "|")
                REDITO(6) = Form1.Label3.Text
                .Estratto0 = Join(REDITO, "|")
            End If
            Eureka = ""
            .EstrattoDISTANZA = ""
            If .EstrattoINQUADRAMENTO = "" Then
                ' The third and fourth fields of the first ListBox2 item are used, so ListBox2
                ' needs at least one entry or Items(0) throws.
                REDITO = Split(Form1.ListBox2.Items.Item(0), "|")

                .EstrattoINQUADRAMENTO = "6|INQUADRAMENTO|" & REDITO(2) & "|" & REDITO(3) & "|1|0|0|0|"

            End If

            Dim NomeEMP As String = JalraTro.CartellaJalraTro & "\temp\OK_ETM.EMP"
            ' Append is False, so each run overwrites the temp EMP, which is written as ASCII with
            ' CrLf line ends.
            Dim FILE_OUTPUT As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(NomeEMP, False, Text.Encoding.ASCII)
            FILE_OUTPUT.NewLine = vbCrLf
            ' File order is the header, Estratto8, the fiducial points, Estratto7, DITTA,
            ' PARTICELLA, the distances, then optional DISTORSIONE and SCALAORIGINARIA, and
            ' INQUADRAMENTO last.
            FILE_OUTPUT.WriteLine(Replace(.Estratto0, vbCrLf, ""))
            REDITO = Split(.Estratto8, vbCrLf)
            ' Each block is split on CrLf and its last piece is skipped. That piece is the empty
            ' tail when the block ends with CrLf; otherwise the block's final line is not written.
            For L1 = 0 To UBound(REDITO) - 1
                FILE_OUTPUT.WriteLine(REDITO(L1))
            Next
            For E = 0 To Form1.ListBox2.Items.Count - 1
                Eureka = Form1.ListBox2.Items.Item(E)
                FILE_OUTPUT.WriteLine(Eureka)
            Next

            REDITO = Split(LibrettoSplit.Estratto7, vbCrLf)
            For L1 = 0 To UBound(REDITO) - 1
                FILE_OUTPUT.WriteLine(REDITO(L1))
            Next
            REDITO = Split(LibrettoSplit.EstrattoDITTA, vbCrLf)
            For L1 = 0 To UBound(REDITO) - 1
                FILE_OUTPUT.WriteLine(REDITO(L1))
            Next
            REDITO = Split(LibrettoSplit.EstrattoPARTICELLA, vbCrLf)
            For L1 = 0 To UBound(REDITO) - 1
                FILE_OUTPUT.WriteLine(REDITO(L1))
            Next


            For E = 0 To Lista1.Count - 1
                ' Lista1 items already end with a pipe, so each line reads
                ' 6|DISTANZA|f1|f2|f3|f4|f5|.
                FILE_OUTPUT.WriteLine("6|DISTANZA|" & Lista1.Item(E))
            Next
            If .EstrattoDISTORSIONE <> "" Then FILE_OUTPUT.WriteLine(Replace(.EstrattoDISTORSIONE, vbCrLf, ""))
            If .EstrattoSCALAORIGINARIA <> "" Then FILE_OUTPUT.WriteLine(Replace(.EstrattoSCALAORIGINARIA, vbCrLf, ""))
            FILE_OUTPUT.WriteLine(Replace(.EstrattoINQUADRAMENTO, vbCrLf, ""))
            FILE_OUTPUT.Close()
            Dim NomePNG As String

            ' The PNG beside the file named in Label1 is copied into temp. When none exists,
            ' CreaImmagine1x1 writes one, so the EMP always has a PNG next to it.
            NomePNG = Path.ChangeExtension(Form1.Label1.Text, "PNG")
            If System.IO.File.Exists(JalraTro.CartellaJalraTro & "\temp\OK_ETM.PNG") = True Then Kill(JalraTro.CartellaJalraTro & "\temp\OK_ETM.PNG")
            If System.IO.File.Exists(NomePNG) = True Then
                FileCopy(NomePNG, JalraTro.CartellaJalraTro & "\temp\OK_ETM.PNG")
            Else
                CreaImmagine1x1(JalraTro.CartellaJalraTro & "\temp\OK_ETM.PNG")
            End If

            MsgBox(SalvaEstrattoArricchito)


            ' With 1 the user picks a save path, both files are copied there, and the viewer opens
            ' on the PNG while this method waits for it. With 2, RenlaTia.exe starts on the temp
            ' EMP and End stops this application at once. Any other value starts OUtDXF.exe
            ' without waiting.
            If SalvaEstrattoArricchito = 1 Then
                Dim SaveFileDialog1 As New SaveFileDialog()
                SaveFileDialog1.Filter = "Estratto EMP (*.EMP)|*.EMP"
                SaveFileDialog1.FilterIndex = 1
                SaveFileDialog1.RestoreDirectory = False
                If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                    'Copia il file EMP
                    NomeEMP = SaveFileDialog1.FileName
                    FileRemoto = JalraTro.CartellaJalraTro & "\temp\OK_ETM.EMP"
                    FileLocale = NomeEMP
                    FileCopy(FileRemoto, FileLocale)
                    'Copia il file PNG
                    FileRemoto = JalraTro.CartellaJalraTro & "\temp\OK_ETM.PNG"
                    ' The PNG takes the EMP's name and folder, whatever the case of its extension.
                    FileLocale = Path.ChangeExtension(NomeEMP, "PNG")
                    FileCopy(FileRemoto, FileLocale)
                    'Apre visualizzatore
                    Dim VisualizzaTutto As Process = Process.Start(Application.StartupPath & "\JalraTroVisualizza.exe", FileLocale)
                    VisualizzaTutto.WaitForExit()

                End If
            ElseIf SalvaEstrattoArricchito = 2 Then
                Dim TeaamGeoCAD As Process = Process.Start(Application.StartupPath & "\RenlaTia.exe", JalraTro.CartellaJalraTro & "\temp\OK_ETM.EMP")
                End
            Else
                Dim VisualizzaDXF As Process = Process.Start(Application.StartupPath & "\OUtDXF.exe", JalraTro.CartellaJalraTro & "\temp\OK_ETM.EMP")

            End If
        End With

    End Sub

End Module
