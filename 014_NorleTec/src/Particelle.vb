' Keeps an archive of parcel text files in CartellaParticelle, one file per name of the form
' PARTICELLE-…txt, holding lines that start with "6|PARTICELLA|". Files enter the archive two
' ways: CaricaParticelleDaEstratti merges parcel lines from .EMP files in a chosen folder, and the
' XML button writes one file per parcel found in a visura. Both paths build target names through
' PercorsoInCartella, and each load, import or refresh ends with SoloParticelle rebuilding
' ListBox1. Picking a file fills ListBox2 with its lines, editing in TextBox1 writes the whole
' list back, and two buttons export the lines to the clipboard or to Notepad.
Imports System.IO
Public Class Particelle

    ''' <summary>
    ''' Ends with a backslash; the folder is created before every SoloParticelle call so that
    ''' GetFiles never lists a missing directory.
    ''' </summary>
    Public CartellaParticelle As String = CartellaJalraTro & "\archivi\Particelle\"

    Private Sub Particelle_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The colour name comes from the saved settings and defaults to White when none is stored.
        Dim colore2 As String = GetSetting("JalraTroMappa", "Configura", "Colore", "White")
        Me.BackColor = Color.FromName(colore2)

        IO.Directory.CreateDirectory(CartellaParticelle)
        SoloParticelle()

        Label1.Text = "Numero File : " & ListBox1.Items.Count.ToString

        Cartella.Text = CartellaParticelle
        Cartella.Font = BarraSotto.Font

    End Sub

    ''' <summary>
    ''' Fills ListBox1 with .EMP paths, then uses fields 3 and 4 of each file's first line to pick
    ''' the archive file its parcel lines are merged into; ListBox1 is reloaded with archive names
    ''' at the end.
    ''' </summary>
    Sub CaricaParticelleDaEstratti()

        FolderBrowserDialog1.Description = "Seleziona la cartella EStratti"
        If FolderBrowserDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub

        Dim cartellaEstratti As String = FolderBrowserDialog1.SelectedPath
        If Trim(cartellaEstratti) = "" Then Exit Sub

        ListBox1.Items.Clear()

        For Each ff As String In My.Computer.FileSystem.GetFiles(cartellaEstratti)
            ' The test looks at the whole upper-cased path, so ".EMP" anywhere in it matches, not
            ' only as the extension.
            If InStr(UCase(ff), ".EMP") Then ListBox1.Items.Add(ff)

        Next


        Dim ii As Long, k As Long, kx As Long, Schedev As String, Riga As Object, Dati As Object, A As String, kk As Long
        For k = 0 To ListBox1.Items.Count - 1
            Schedev = My.Computer.FileSystem.ReadAllText(ListBox1.Items(k))

            A = ""
            Riga = Split(Schedev, vbCrLf)
            ' The added "|||" makes sure indexes 3 and 4 exist: a header "A|B" yields A, B, "",
            ' "", "" and so the name PARTICELLE--.txt.
            Dati = Split(Riga(0) & ("|||"), "|")
            Dim fileParticelle As String = ""
            ' Files whose header contains AUTOALLESTITO keep an empty target name and are skipped.
            If Not (InStr(Riga(0), "AUTOALLESTITO") > 0) Then
                fileParticelle = PercorsoInCartella(CartellaParticelle, "PARTICELLE-" & Dati(3) & "-" & Dati(4) & ".txt")
            End If
            If fileParticelle <> "" Then
                ' Existing archive content is loaded first, so new lines are merged into it rather
                ' than replacing it.
                If Dir(fileParticelle) <> "" Then
                    A = My.Computer.FileSystem.ReadAllText(fileParticelle)
                End If
                ' Stops before the last split element, which is the empty text after a final
                ' vbCrLf, or an unterminated last line.
                For kx = 0 To UBound(Riga) - 1
                    If InStr(Riga(kx), "6|PARTICELLA|") > 0 Then
                        ' Substring test on the whole text gathered so far, so a line already
                        ' contained inside a longer stored line also counts as present.
                        If Not InStr(A, Riga(kx)) > 0 Then
                            A = A & Riga(kx) & vbCrLf
                        End If
                    End If
                Next


                ' ASCII encoding turns non-ASCII characters into '?'.
                My.Computer.FileSystem.WriteAllText(fileParticelle, A, False, System.Text.ASCIIEncoding.ASCII)
            End If

        Next
        SoloParticelle()


    End Sub

    ''' <summary>
    ''' Returns the full path of nome inside cartella, or "" when nome holds invalid file-name
    ''' characters (separators included) or resolves outside the folder; callers skip the write on
    ''' "".
    ''' </summary>
    Private Function PercorsoInCartella(cartella As String, nome As String) As String
        If nome.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0 Then Return ""
        Dim baseCompleta As String = Path.GetFullPath(cartella)
        ' The trailing separator stops a prefix match such as base C:\x\Particelle accepting
        ' C:\x\Particelle2\f.
        If Not baseCompleta.EndsWith(Path.DirectorySeparatorChar.ToString()) Then baseCompleta &= Path.DirectorySeparatorChar
        Dim completo As String = Path.GetFullPath(Path.Combine(baseCompleta, nome))
        If Not completo.StartsWith(baseCompleta, StringComparison.OrdinalIgnoreCase) Then Return ""
        Return completo
    End Function
    ''' <summary>
    ''' Clears both lists and shows only the bare file names of archive files; ListBox2 empties
    ''' because no file stays selected.
    ''' </summary>
    Sub SoloParticelle()
        Dim nomefile As String
        Dim m0

        ListBox1.Items.Clear()
        ListBox2.Items.Clear()
        For Each ff As String In My.Computer.FileSystem.GetFiles(CartellaParticelle)
            'ff è il percorso e il nome del file esistente 
            ' Mono gives the path with "/"; the lines below look for "\".
            ff = Replace(ff, "/", "\")
            If InStr(UCase(ff), ".TXT") > 0 And InStr(ff, "\PARTICELLE-") > 0 Then

                nomefile = ff
                m0 = Split(ff, "\")
                'scrivo solo il nome del file, tolgo la cartella
                If FileSystem.FileLen(ff) > 10 Then
                    ListBox1.Items.Add(m0(UBound(m0)))
                End If

            End If
        Next


    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        Dim A As String, i As Long, M As Object, cx As String, cc As String, ci As String

        ListBox2.Items.Clear()
        ' SelectedIndex is -1 after SoloParticelle clears the list, and that case must not read a
        ' file.
        If ListBox1.SelectedIndex < 0 Then Exit Sub

        Me.Text = "Archivio Particelle : " & ListBox1.Items(ListBox1.SelectedIndex)

        A = My.Computer.FileSystem.ReadAllText(CartellaJalraTro & "\ARCHIVI\PARTICELLE\" & ListBox1.Items(ListBox1.SelectedIndex))
        M = Split(A, vbCrLf)
        For i = 0 To UBound(M) - 1
            ListBox2.Items.Add(M(i))

        Next
        ' Walking backwards keeps indexes valid after RemoveAt; only adjacent repeats go, so A, A,
        ' B, A becomes A, B, A.
        For i = ListBox2.Items.Count - 1 To 1 Step -1
            If ListBox2.Items.Item(i) = ListBox2.Items.Item(i - 1) Then
                ListBox2.Items.RemoveAt(i)
            End If
        Next
        Label2.Text = "Particelle : " & ListBox2.Items.Count.ToString

    End Sub

    Private Sub ListBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox2.SelectedIndexChanged


    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Dim a As Process
        a = Process.Start(CartellaParticelle)

    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs)



    End Sub

    ''' <summary>
    ''' Builds tab-separated text for pasting into a spreadsheet: "|", "," and "per " all become
    ''' column breaks, so "6|PARTICELLA|12" turns into three cells.
    ''' </summary>
    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        Clipboard.Clear()

        Dim c As String, i As Long

        Dim B As String
        c = ""
        For i = 0 To ListBox2.Items.Count - 1
            B = ListBox2.Items(i)
            B = Replace(B, "|", vbTab)
            B = Replace(B, "per ", "per" & vbTab)
            B = Replace(B, ",", vbTab)
            c = c & B & vbCrLf

        Next

        ' With an empty list the clipboard is left cleared and no message appears.
        If c = "" Then Exit Sub

        Clipboard.SetText(c)
        MsgBox("Fatto!", MsgBoxStyle.Exclamation)

    End Sub

    ''' <summary>
    ''' Overwrites the shared ArchivioDitte with the ListBox2 lines, dropping any line already
    ''' contained in the text, and then shows it in Notepad.
    ''' </summary>
    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click

        Dim c As String, i As Long

        c = ""

        ArchivioDitte = ""
        Dim A As Process

        For i = 0 To ListBox2.Items.Count - 1
            c = ListBox2.Items(i)

            If Not (InStr(ArchivioDitte, c)) > 0 Then
                ArchivioDitte = ArchivioDitte & c & vbCrLf
            End If

        Next

        Clipboard.Clear()
        If ArchivioDitte = "" Then Exit Sub
        ' The temp folder is not created here and must already exist.
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\temp\" & "particelle.TXT", ArchivioDitte, False, System.Text.ASCIIEncoding.ASCII)
        A = Process.Start("NOTEPAD.EXE", CartellaJalraTro & "\temp\" & "particelle.TXT")
        ' WaitForExit blocks this form until Notepad is closed.
        A.WaitForExit()

    End Sub

    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs)


    End Sub

    Private Sub ToolStripButton9_Click(sender As Object, e As EventArgs)


    End Sub

    ''' <summary>
    ''' Splits the visura on "IdentificativoDefinitivo "; element 0 is the text before the first
    ''' match, so the loop starts at 1, and blocks without RedditoDominicaleEuro are skipped.
    ''' </summary>
    Private Sub ToolStripButton2_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Dim Gestione As New OpenFileDialog
        Dim svisura As String
        'setto le proprieta
        Gestione.Filter = "Visura XML (*.XML)|*.XML"
        Gestione.Multiselect = False
        Gestione.RestoreDirectory = False
        Gestione.Multiselect = True

        If Gestione.ShowDialog() = Windows.Forms.DialogResult.OK Then
            FileRemoto = Gestione.FileName
            svisura = My.Computer.FileSystem.ReadAllText(FileRemoto)


            Dim Ricerca0 As Object, Ricerca As Integer, Sep As String
            Dim Cat, Codcom, Fg, Par, Quadro, Classe, Qualita, Area, Red, etich, Rigac, Porz, redditodominicale As String
            Ricerca0 = Split(svisura, "IdentificativoDefinitivo ")


            Dim Mx As Object

            Dim m0

            For Ricerca = 1 To UBound(Ricerca0)

                ' Sep only collects the summary text shown in the message box at the end.
                Sep = Sep & "6|PARTICELLE|"
                If InStr(Ricerca0(Ricerca), "RedditoDominicaleEuro") > 0 Then

                    m0 = Split(Ricerca0(Ricerca), "Provincia=")
                    ' 'Comune="D994"  /
                    Mx = Split(m0(1), """")
                    Sep = Sep & Mx(1) & "|"

                    Codcom = Mx(1)

                    m0 = Split(Ricerca0(Ricerca), "Comune=")
                    ' 'Comune="D994"  /
                    Mx = Split(m0(1), """")
                    Sep = Sep & Mx(1) & "|"
                    Cat = Mx(1)
                    m0 = Split(Ricerca0(Ricerca), "Foglio=")
                    ' 'Comune="D994"  /
                    Mx = Split(m0(1), """")
                    Sep = Sep & Mx(1) & "0" & "|"
                    Fg = Mx(1)

                    m0 = Split(Ricerca0(Ricerca), "ParticellaNum=")
                    ' 'Comune="D994"  /
                    Mx = Split(m0(1), """")
                    Sep = Sep & Mx(1) & "|"
                    Par = Mx(1)

                    m0 = Split(Ricerca0(Ricerca), "Qualita=")
                    ' 'Comune="D994"  /
                    Mx = Split(m0(1), """")
                    ' Pads with ten spaces and keeps the first 12 characters, so "ABCDE" becomes
                    ' 12 characters and longer values are cut.
                    Sep = Sep & Mid(Mx(1) & "          ", 1, 12) & "|"
                    Quadro = Mid(Mx(1) & "          ", 1, 12)

                    m0 = Split(Ricerca0(Ricerca), "Classe=")

                    ' A missing Classe gives "00"; a present one goes through Val, so "3" gives
                    ' "03" and non-numeric text gives "00".
                    If UBound(m0) > 0 Then
                        ' 'Comune="D994"  /
                        Mx = Split(m0(1), """")
                        Sep = Sep & Format(Val(Mx(1)), "00") & "|"
                        Classe = Format(Val(Mx(1)), "00")
                    Else
                        Sep = Sep & "00" & "|"
                        Classe = "00"

                    End If

                    m0 = Split(Ricerca0(Ricerca), "SuperficieMQ=")
                    ' 'Comune="D994"  /
                    Mx = Split(m0(1), """")
                    ' Dots are dropped, so "1.234" becomes 1234.
                    Sep = Sep & Replace(Mx(1), ".", "") & "|"
                    Area = Replace(Mx(1), ".", "")

                    m0 = Split(Ricerca0(Ricerca), "Porzione=")
                    ' A Porzione only raises a warning; the parcel is still written.
                    If UBound(m0) > 0 Then
                        ' 'Comune="D994"  /
                        Mx = Split(m0(1), """")
                        Porz = Mx(1)
                        MsgBox("La particella " & Par & vbCrLf & "è divisa in Porzioni: " & Porz & vbCrLf & "per l'utilizzo è necessario riunirle.")

                    End If

                    m0 = Split(Ricerca0(Ricerca), "RedditoDominicaleEuro=")
                    ' 'Comune="D994"  /
                    Mx = Split(m0(1), """")
                    Sep = Sep & Mx(1) & "|"
                    redditodominicale = Mx(1)

                    m0 = Split(Ricerca0(Ricerca), "RedditoAgrarioEuro=")
                    ' 'Comune="D994"  /
                    Mx = Split(m0(1), """")
                    Sep = Sep & Mx(1) & "|"
                    Red = Mx(1)


                    Sep = Sep & "SN|" & vbCrLf


                    ' A Foglio of "12" becomes 0012 followed by 0, that is 00120, as used in the
                    ' file name.
                    Fg = Format(Val(Fg), "0000") & "0"


                    ' The upper-case .TXT still passes the ".TXT" test in SoloParticelle.
                    etich = "PARTICELLE-" & Codcom & "-" & Cat & "-" & Fg & "-" & Par & ".TXT"
                    ' Same "6|PARTICELLA|" layout as the lines merged from .EMP files, with the
                    ' area written twice.
                    Rigac = "6|PARTICELLA|" & Par & "|" & Classe & "|" & Quadro & "|" & Area & "|" & Area & "|" & redditodominicale & "|" & Red & "|SN|" & vbCrLf

                    Dim fileEtichetta As String = PercorsoInCartella(CartellaJalraTro & "\archivi\PARTICELLE\", etich)
                    If fileEtichetta <> "" Then
                        ' Writing without append replaces any earlier file for the same parcel.
                        My.Computer.FileSystem.WriteAllText(fileEtichetta, Rigac, False, System.Text.ASCIIEncoding.ASCII)
                    End If
                End If

            Next
            MsgBox(Sep)

        End If
        ' The refresh runs even when the dialog is cancelled.
        IO.Directory.CreateDirectory(CartellaParticelle)
        SoloParticelle()

        Label1.Text = "Numero File : " & ListBox1.Items.Count.ToString

    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click

        ScattaUnaFoto()

    End Sub

    Private Sub Particelle_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing


    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs)


    End Sub


    Private Sub ToolStripButton10_Click(sender As Object, e As EventArgs)

    End Sub


    Private Sub Particelle_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked

        Process.Start("https://www.manuali-geo.example/guida/16_NorleTec_Particelle.pdf")
        ' Cancelling stops the form from entering its own help mode after the guide is opened.
        e.Cancel = True


    End Sub

    Private Sub Particelle_DragLeave(sender As Object, e As EventArgs) Handles Me.DragLeave


    End Sub

    Private Sub ToolStripButton8_Click_1(sender As Object, e As EventArgs)


    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged


    End Sub

    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress

    End Sub
    ''' <summary>
    ''' On Enter, replaces the selected ListBox2 line with the TextBox1 text and rewrites the whole
    ''' selected archive file from the list. Adjacent repeats removed on loading are therefore
    ''' dropped from the file too.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextBox1.KeyDown
        Dim riga As Integer = ListBox2.SelectedIndex
        Dim ScriviFile As String, k As Integer
        If e.KeyCode = Keys.Enter Then
            If riga >= 0 Then
                ListBox2.Items.Item(riga) = TextBox1.Text

            End If
            For k = 0 To ListBox2.Items.Count - 1

                ScriviFile = ScriviFile & ListBox2.Items(k) & vbCrLf
            Next
            ' With no file selected the edit stays only in the list.
            If ListBox1.SelectedIndex >= 0 Then
                My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\archivi\PARTICELLE\" & ListBox1.Items(ListBox1.SelectedIndex), ScriviFile, False, System.Text.ASCIIEncoding.ASCII)
            End If

        End If

    End Sub


    ''' <summary>
    ''' Copies the clicked line into TextBox1 so that it can be edited and saved with Enter.
    ''' </summary>
    Private Sub ListBox2_Click(sender As Object, e As EventArgs) Handles ListBox2.Click
        If ListBox2.SelectedIndex >= 0 Then
            TextBox1.Text = ListBox2.Items(ListBox2.SelectedIndex)
        End If

    End Sub

    Private Sub ToolStripButton10_Click_1(sender As Object, e As EventArgs)
        Dim riga As Integer
        riga = ListBox1.SelectedIndex
        If riga < 0 Then
            MsgBox("Seleziona un Archivio!")
        End If

    End Sub

    Private Sub ToolStripButton11_Click(sender As Object, e As EventArgs) Handles ToolStripButton11.Click
        IO.Directory.CreateDirectory(CartellaParticelle)
        ' Rereads the folder so that files added or removed outside the form show up.
        SoloParticelle()

        Label1.Text = "Numero File : " & ListBox1.Items.Count.ToString

    End Sub

    Private Sub ToolStripButton10_Click_2(sender As Object, e As EventArgs)

    End Sub


End Class
