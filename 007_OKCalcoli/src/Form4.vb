' Loads a list of survey points into ListBox1 from the saved resources file, from an imported CSV,
' TXT or XYZ text, or from a GPS DAT file run through an external converter. The user picks a
' station point and a second point from that list. CalcolaTutto then turns the rows into
' pipe-delimited record lines in ListBox2, ListBox4, ListBox5 and ListBox6. The coordinate work
' sets the shared globals X1 to Z2, HS and HP1 before each CARPO call and reads AZ and D right
' after it, so every call depends on the inputs set just before it. Output lists can be opened in
' Notepad through a shared temp file or exported with a fixed header to a companion program, and
' on closing ListBox1 is written back to the file that Form4_Load reads.
Imports System.ComponentModel

Public Class Form4
    ''' <summary>
    ''' Fills ListBox1 from the saved point file, then fills the station boxes (TextBox1 to
    ''' TextBox6) from the first line of the origin file and the second-point boxes from its second
    ''' line, then computes once; if either file is missing it stops early and CalcolaTutto is not
    ''' run.
    ''' </summary>
    Private Sub Form4_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim testotrovato As String
        Dim righe
        Dim campi
        Dim i As Long
        ListBox1.Items.Clear()
        If Dir(CartellaJalraTro & "\risorse\tracciamento.txt", vbNormal) = "" Then Exit Sub
        testotrovato = My.Computer.FileSystem.ReadAllText(CartellaJalraTro & "\risorse\tracciamento.txt")
        righe = Split(testotrovato, vbNewLine)
        ' The last Split element is skipped; it is the empty piece after a trailing newline, so a
        ' final line with no newline after it is not loaded.
        For i = 0 To UBound(righe) - 1
            ListBox1.Items.Add(Trim(righe(i)))
        Next i
        If Dir(CartellaJalraTro & "\risorse\Origine_tracciamento.txt", vbNormal) = "" Then Exit Sub
        testotrovato = My.Computer.FileSystem.ReadAllText(CartellaJalraTro & "\risorse\Origine_tracciamento.txt")
        righe = Split(testotrovato, vbNewLine)
        ' Appending two commas adds two empty fields, so a line with four values such as
        ' "P1,100,200,5" yields six elements and campi(4) and campi(5) read as empty.
        campi = Split(righe(0) & ",,", ",")
        TextBox1.Text = campi(0)
        TextBox2.Text = campi(1)
        TextBox3.Text = campi(2)
        TextBox4.Text = campi(3)
        TextBox5.Text = campi(4)
        TextBox6.Text = campi(5)

        ' The second line uses the same field order but fills the boxes numbered downward from
        ' TextBox12.
        campi = Split(righe(1) & ",,", ",")
        TextBox12.Text = campi(0)
        TextBox11.Text = campi(1)
        TextBox10.Text = campi(2)
        TextBox9.Text = campi(3)
        TextBox8.Text = campi(4)
        TextBox7.Text = campi(5)
        CalcolaTutto()
    End Sub

    ''' <summary>
    ''' While RadioButton1 is checked a click copies the row into the station boxes and then checks
    ''' RadioButton2, so the following clicks fill the second-point boxes instead.
    ''' </summary>
    Private Sub ListBox1_Click(sender As Object, e As EventArgs) Handles ListBox1.Click
        Dim riga As String
        Dim campi
        If ListBox1.SelectedIndex < 0 Then Exit Sub

        ' Four extra commas make indexes up to 5 exist even for a two-value row: "P1,100" becomes
        ' "P1,100,,,," with six elements.
        riga = ListBox1.Items(ListBox1.SelectedIndex) & ",,,,"
        campi = Split(riga, ",")
        If RadioButton1.Checked = True Then
            TextBox1.Text = Trim(campi(0))
            TextBox2.Text = Trim(campi(1))
            TextBox3.Text = Trim(campi(2))
            TextBox4.Text = Trim(campi(3))
            TextBox5.Text = Trim(campi(4))
            TextBox6.Text = Trim(campi(5))
            RadioButton2.Checked = True
        Else
            TextBox12.Text = Trim(campi(0))
            TextBox11.Text = Trim(campi(1))
            TextBox10.Text = Trim(campi(2))
            TextBox9.Text = Trim(campi(3))
            TextBox8.Text = Trim(campi(4))
            TextBox7.Text = Trim(campi(5))
        End If
    End Sub

    ''' <summary>
    ''' Semicolons, tabs and underscores all become commas, each line goes trimmed into ListBox1,
    ''' and a file with the same name but extension DAT, if present, fills ListBox3 line by line.
    ''' </summary>
    Private Sub ApriDatabasePuntiToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ApriDatabasePuntiToolStripMenuItem1.Click
        Dim [of] As New OpenFileDialog
        Dim campi
        Dim i As Long
        Dim righe
        Dim nomefile As String = ""
        Dim nomefileori As String
        Dim testoord As String = ""
        Dim testotrovato As String
        [of].Filter = "XYZ file Pregeo (*.xyz)|*.xyz"
        [of].FilterIndex = 1
        [of].RestoreDirectory = False
        If [of].ShowDialog() = DialogResult.OK Then
            nomefile = [of].FileName
        End If
        If nomefile = "" Then Exit Sub
        testotrovato = My.Computer.FileSystem.ReadAllText(nomefile)
        testotrovato = Replace(testotrovato, ";", ",")
        testotrovato = Replace(testotrovato, vbTab, ",")
        testotrovato = Replace(testotrovato, "_", ",")
        ' Only the part after the last dot is replaced, so "C:\rilievi\lotto.1.xyz" looks for
        ' "C:\rilievi\lotto.1.DAT".
        campi = Split(nomefile, ".")
        campi(UBound(campi)) = "DAT"
        nomefileori = Join(campi, ".")
        ' Without that file testoord stays empty, so ListBox3 is cleared and nothing is added to
        ' it.
        If Dir(nomefileori, vbNormal) <> "" Then testoord = My.Computer.FileSystem.ReadAllText(nomefileori)
        ListBox1.Items.Clear()
        righe = Split(testotrovato, vbNewLine)
        For i = 0 To UBound(righe) - 1
            ListBox1.Items.Add(Trim(righe(i)))
        Next i
        ListBox3.Items.Clear()
        righe = Split(testoord, vbNewLine)
        For i = 0 To UBound(righe) - 1
            ListBox3.Items.Add(Trim(righe(i)))
        Next i
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        Me.Close()
    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        ScattaUnaFoto()
    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        CalcolaTutto()
    End Sub
    ''' <summary>
    ''' Rebuilds the four output lists from ListBox1 and the station and second-point boxes; blank
    ''' heights get defaults (1.50 for the station, 2 for points) and blank codes get "***", both in
    ''' the boxes and per row.
    ''' </summary>
    Public Sub CalcolaTutto()
        ListBox2.Items.Clear()
        ListBox4.Items.Clear()
        ListBox5.Items.Clear()
        ListBox6.Items.Clear()
        If Trim(TextBox6.Text) = "" Then TextBox6.Text = "1.50"
        If Trim(TextBox5.Text) = "" Then TextBox5.Text = "***"
        ' The header row of each list carries the station name from TextBox1; ListBox6 gets no
        ' header row.
        ListBox2.Items.Add("1" + "|" + TextBox1.Text + "|" + TextBox6.Text + "|" + TextBox5.Text + "|")
        ListBox4.Items.Add("1" + "|" + TextBox1.Text + "|" + TextBox5.Text + "|")
        ListBox5.Items.Add("4" + "|" + TextBox1.Text + "|" + TextBox12.Text + "|")
        Dim NA As String = Trim(TextBox1.Text)

        Dim riga As String
        Dim campi
        Dim i As Long
        ' The second box and second CSV field go to Y and the third to X, for the station and for
        ' every row alike.
        X1 = Val(Trim(TextBox3.Text))
        Y1 = Val(Trim(TextBox2.Text))
        Z1 = Val(Trim(TextBox4.Text))
        HS = Val(Trim(TextBox6.Text))
        X2 = Val(Trim(TextBox10.Text))
        Y2 = Val(Trim(TextBox11.Text))
        Z2 = Val(Trim(TextBox9.Text))
        If Trim(TextBox8.Text) = "" Then TextBox8.Text = "***"
        If Trim(TextBox7.Text) = "" Then TextBox7.Text = "2"
        HP1 = Val(Trim(TextBox7.Text))
        ' X3, Y3 and Z3 keep the station position because the loop overwrites X1, Y1 and Z1 for
        ' its second CARPO call.
        X3 = X1 : Y3 = Y1 : Z3 = Z1


        ' The first call pairs the station with the second point; its AZ is kept as ANGCAR and is
        ' subtracted from every row's angle when DX and DY are computed.
        CARPO()
        Dim ANGCAR As Double = AZ

        Dim ANGO As Double
        Dim DM As Double
        Dim ANGV As Double
        Dim DV As Double
        Dim DX As Double
        Dim DY As Double
        Dim DMD As Double
        For i = 0 To ListBox1.Items.Count - 1
            ' Restores the station before each row, undoing the X1 and Y1 values set later in the
            ' previous iteration.
            X1 = X3 : Y1 = Y3 : Z1 = Z3
            riga = ListBox1.Items(i)
            ' Six extra commas guarantee that indexes 0 to 5 exist for any row.
            campi = Split(riga + ",,,,,,", ",")
            ' The station's own row gets no computed records and jumps to the type 8 record, which
            ' every row receives, including this one.
            If NA = Trim(campi(0)) Then GoTo NextRiga
            X2 = Val(Trim(campi(2)))
            Y2 = Val(Trim(campi(1)))
            Z2 = Val(Trim(campi(3)))
            If Trim(campi(5)) = "" Then campi(5) = "2"
            HP1 = Val(Trim(campi(5)))
            CARPO()
            ANGO = AZ
            ' Multiplying by 200/π turns radians into gon, so an AZ of π/2 gives DM = 100.
            DM = AZ / Math.PI * 200
            DMD = D
            ' DX and DY place the point in a frame rotated by ANGCAR; with DMD = 10 and ANGO −
            ' ANGCAR = π/2, DX ≈ 0 and DY = 10.
            DX = DMD * Math.Cos(ANGO - ANGCAR)
            DY = DMD * Math.Sin(ANGO - ANGCAR)
            ' The routine is reused on a vertical plane: the horizontal axis runs from 0 to the
            ' first call's D, and the vertical axis takes station elevation plus HS and point
            ' elevation plus HP1, so this call's D and AZ become DV and ANGV.
            X1 = 0 : Y1 = Z1 + HS
            X2 = DMD
            Y2 = Z2 + HP1
            CARPO()
            DV = D
            ANGV = AZ / Math.PI * 200
            If Trim(campi(4)) = "" Then campi(4) = "***"
            ' The patterns give at least one integer digit and fixed decimals, so 12.3456789 with
            ' "######0.0000" becomes "12.3457".
            riga = "2" & "|" & Trim(campi(0)) & "|" & Format(DM, "######0.0000") & "|" & Format(ANGV, "#########0.0000") & "|" & Format(DV, "##########0.000") & "|" & Format(HP1, "####0.000") & "|" & Trim(campi(4) & "|")
            ' Format follows the current culture's decimal separator, so commas are turned into
            ' dots; any comma in the description field changes too.
            riga = Replace(riga, ",", ".")
            ListBox2.Items.Add(riga)

            riga = "2" & "|" & Trim(campi(0)) & "|" & Format(DM, "######0.0000") & "|" & Format(DMD, "##########0.000") & "|" & Trim(campi(4) & "|")
            riga = Replace(riga, ",", ".")
            ListBox4.Items.Add(riga)

            riga = "5" & "|" & Trim(campi(0)) & "|" & Format(DX, "######0.000") & "|" & Format(DY, "##########0.000") & "|" & Trim(campi(4) & "|")
            riga = Replace(riga, ",", ".")
            ListBox5.Items.Add(riga)
NextRiga:
            ' Type 8 rows repeat the file coordinates in file order with three decimals, so
            ' "100.5" becomes "100.500"; Val always reads a dot as the decimal point.
            riga = "8" & "|" & Trim(campi(0)) & "|" & Trim(Format(Val(campi(1)), "##########0.000")) & "|" & Trim(Format(Val(campi(2)), "##########0.000")) & "|" & Trim(campi(4)) & "|"
            riga = Replace(riga, ",", ".")
            ListBox6.Items.Add(riga)
        Next i
    End Sub
    ''' <summary>
    ''' Writes ListBox2 to the shared temp file and opens it; ListBox4, ListBox5 and ListBox6 use
    ''' the same path, so each opening overwrites the previous content.
    ''' </summary>
    Sub EditTracciamento()
        Dim testo As String = ""
        Dim i As Long
        For i = 0 To ListBox2.Items.Count - 1
            testo = testo & ListBox2.Items(i) & vbNewLine
        Next i
        ' ASCII encoding writes any non-ASCII character, such as an accented letter, as "?".
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\temp\tracciamento.txt", testo, False, System.Text.Encoding.ASCII)
        ' Notepad is not waited for, so edits made there do not come back to the list.
        Dim p As Process = Process.Start("Notepad.EXE", CartellaJalraTro & "\temp\tracciamento.txt")
    End Sub
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        EditDatabase()
    End Sub
    ''' <summary>
    ''' Blocks until Notepad exits, then reloads ListBox1 from the edited file; unlike the imports
    ''' these lines are not trimmed, and CalcolaTutto is not rerun.
    ''' </summary>
    Sub EditDatabase()
        Dim testo As String = ""
        Dim i As Long
        For i = 0 To ListBox1.Items.Count - 1
            testo = testo & ListBox1.Items(i) & vbNewLine
        Next i
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\temp\tracciamento.txt", testo, False, System.Text.Encoding.ASCII)
        Dim p As Process = Process.Start("Notepad.EXE", CartellaJalraTro & "\temp\tracciamento.txt")
        p.WaitForExit()
        ListBox1.Items.Clear()
        testo = My.Computer.FileSystem.ReadAllText(CartellaJalraTro & "\temp\tracciamento.txt")
        Dim righe
        righe = Split(testo, vbNewLine)
        For i = 0 To UBound(righe) - 1
            ListBox1.Items.Add(righe(i))
        Next i
    End Sub

    ''' <summary>
    ''' Replaces the resources point file with ListBox1, so edits and imports are what the next
    ''' Form4_Load shows.
    ''' </summary>
    Private Sub Form4_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        Dim testo As String = ""
        Dim i As Long
        For i = 0 To ListBox1.Items.Count - 1
            testo = testo & ListBox1.Items(i) & vbNewLine
        Next i
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\risorse\tracciamento.txt", testo, False, System.Text.Encoding.ASCII)
        Me.Dispose()
    End Sub


    Private Sub ListBox2_Click(sender As Object, e As EventArgs) Handles ListBox2.Click
        EditTracciamento()
    End Sub

    Private Sub CSVTXTPNEQDToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CSVTXTPNEQDToolStripMenuItem.Click
        Dim [of] As New OpenFileDialog
        Dim campi
        Dim i As Long
        Dim righe
        Dim nomefile As String = ""
        Dim nomefileori As String
        Dim testoord As String = ""
        Dim testotrovato As String
        [of].Filter = "CSV PNEQ (*.CSV)|*.CSV|TXT PNEQ (*.TXT)|*.TXT"
        [of].FilterIndex = 1
        [of].RestoreDirectory = False
        If [of].ShowDialog() = DialogResult.OK Then
            nomefile = [of].FileName
        End If
        If nomefile = "" Then Exit Sub
        testotrovato = My.Computer.FileSystem.ReadAllText(nomefile)
        testotrovato = Replace(testotrovato, ";", ",")
        testotrovato = Replace(testotrovato, vbTab, ",")
        testotrovato = Replace(testotrovato, "_", ",")
        campi = Split(nomefile, ".")
        campi(UBound(campi)) = "DAT"
        nomefileori = Join(campi, ".")
        If Dir(nomefileori, vbNormal) <> "" Then testoord = My.Computer.FileSystem.ReadAllText(nomefileori)
        ListBox1.Items.Clear()
        righe = Split(testotrovato, vbNewLine)
        For i = 0 To UBound(righe) - 1
            ListBox1.Items.Add(Trim(righe(i)))
        Next i
        ListBox3.Items.Clear()
        righe = Split(testoord, vbNewLine)
        For i = 0 To UBound(righe) - 1
            ListBox3.Items.Add(Trim(righe(i)))
        Next i
    End Sub

    Private Sub ListBox4_Click(sender As Object, e As EventArgs) Handles ListBox4.Click
        EditTracciamento1()
    End Sub
    Sub EditTracciamento1()
        Dim testo As String = ""
        Dim i As Long
        For i = 0 To ListBox4.Items.Count - 1
            testo = testo & ListBox4.Items(i) & vbNewLine
        Next i
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\temp\tracciamento.txt", testo, False, System.Text.Encoding.ASCII)
        Dim p As Process = Process.Start("Notepad.EXE", CartellaJalraTro & "\temp\tracciamento.txt")
    End Sub

    ''' <summary>
    ''' Works like the PNEQ import except that fields 1 and 2 of every line are swapped before
    ''' listing, giving the field order CalcolaTutto reads; each line needs at least three
    ''' comma-separated fields because campi(2) is read.
    ''' </summary>
    Private Sub CSVTXTPENQDToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CSVTXTPENQDToolStripMenuItem.Click
        Dim [of] As New OpenFileDialog
        Dim NPT As String
        Dim campi
        Dim i As Long
        Dim righe
        Dim nomefile As String = ""
        Dim nomefileori As String
        Dim testoord As String = ""
        Dim testotrovato As String
        [of].Filter = "CSV PENQ (*.CSV)|*.CSV|TXT PENQ (*.TXT)|*.TXT"
        [of].FilterIndex = 1
        [of].RestoreDirectory = False
        If [of].ShowDialog() = DialogResult.OK Then
            nomefile = [of].FileName
        End If
        If nomefile = "" Then Exit Sub
        testotrovato = My.Computer.FileSystem.ReadAllText(nomefile)
        testotrovato = Replace(testotrovato, ";", ",")
        testotrovato = Replace(testotrovato, vbTab, ",")
        testotrovato = Replace(testotrovato, "_", ",")
        campi = Split(nomefile, ".")
        campi(UBound(campi)) = "DAT"
        nomefileori = Join(campi, ".")
        If Dir(nomefileori, vbNormal) <> "" Then testoord = My.Computer.FileSystem.ReadAllText(nomefileori)
        ListBox1.Items.Clear()
        righe = Split(testotrovato, vbNewLine)
        For i = 0 To UBound(righe) - 1
            campi = Split(righe(i), ",")
            NPT = campi(1)
            ' nomefileori serves as swap temporary here because the DAT file has already been
            ' read.
            nomefileori = campi(2)
            campi(1) = nomefileori
            campi(2) = NPT
            righe(i) = Join(campi, ",")
            ListBox1.Items.Add(Trim(righe(i)))
        Next i
        ListBox3.Items.Clear()
        righe = Split(testoord, vbNewLine)
        For i = 0 To UBound(righe) - 1
            ListBox3.Items.Add(Trim(righe(i)))
        Next i
    End Sub

    ''' <summary>
    ''' Opens ListBox5 in Notepad through the shared temp file, without waiting.
    ''' </summary>
    Private Sub ListBox5_Click(sender As Object, e As EventArgs) Handles ListBox5.Click
        Dim testo As String = ""
        Dim i As Long
        For i = 0 To ListBox5.Items.Count - 1
            testo = testo & ListBox5.Items(i) & vbNewLine
        Next i
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\temp\tracciamento.txt", testo, False, System.Text.Encoding.ASCII)
        Dim p As Process = Process.Start("Notepad.EXE", CartellaJalraTro & "\temp\tracciamento.txt")
    End Sub

    ''' <summary>
    ''' Writes ListBox2 after a fixed two-line header to provviso.txt and passes that path to the
    ''' companion program in the startup folder; Label20, Label21 and Label22 do the same for
    ''' ListBox4, ListBox5 and ListBox6.
    ''' </summary>
    Private Sub Label19_Click(sender As Object, e As EventArgs) Handles Label19.Click
        Dim i As Long
        Dim testo As String = "0|10122010|1|D040|0220|1|COGNOME NOME|GEOMETRA|PADOVA|" + vbNewLine +
                              "9|2|10|20|9995|PREGEO 10.00-G,APAG 2.12|FM|STAZIONE TOTALE|" + vbNewLine
        For i = 0 To ListBox2.Items.Count - 1
            testo = testo & ListBox2.Items(i) & vbNewLine
        Next i
        ' The companion program is started without waiting, and each export overwrites this file.
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\provviso.txt", testo, False, System.Text.Encoding.ASCII)
        Dim p As Process = Process.Start(Application.StartupPath & "\JalraTroLibretti.exe", CartellaJalraTro & "\provviso.txt")
    End Sub

    Private Sub Label20_Click(sender As Object, e As EventArgs) Handles Label20.Click
        Dim i As Long
        Dim testo As String = "0|10122010|1|D040|0220|1|COGNOME NOME|GEOMETRA|PADOVA|" + vbNewLine +
                              "9|2|10|20|9995|PREGEO 10.00-G,APAG 2.12|FM|STAZIONE TOTALE|" + vbNewLine
        For i = 0 To ListBox4.Items.Count - 1
            testo = testo & ListBox4.Items(i) & vbNewLine
        Next i
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\provviso.txt", testo, False, System.Text.Encoding.ASCII)
        Dim p As Process = Process.Start(Application.StartupPath & "\JalraTroLibretti.exe", CartellaJalraTro & "\provviso.txt")
    End Sub

    Private Sub Label21_Click(sender As Object, e As EventArgs) Handles Label21.Click
        Dim i As Long
        Dim testo As String = "0|10122010|1|D040|0220|1|COGNOME NOME|GEOMETRA|PADOVA|" + vbNewLine +
                              "9|2|10|20|9995|PREGEO 10.00-G,APAG 2.12|FM|STAZIONE TOTALE|" + vbNewLine
        For i = 0 To ListBox5.Items.Count - 1
            testo = testo & ListBox5.Items(i) & vbNewLine
        Next i
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\provviso.txt", testo, False, System.Text.Encoding.ASCII)
        Dim p As Process = Process.Start(Application.StartupPath & "\JalraTroLibretti.exe", CartellaJalraTro & "\provviso.txt")
    End Sub

    ''' <summary>
    ''' Only some records reach ListBox3: types 0 and 9 always, type 1 when it contains a comma, and
    ''' types 2 and 6 when they contain "PDOP"; Val reads the leading number, so "2|..." counts as
    ''' type 2 and a line with no leading digits counts as 0.
    ''' </summary>
    Private Sub LibrettoGPSDATToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LibrettoGPSDATToolStripMenuItem.Click
        Dim [of] As New OpenFileDialog
        Dim i As Long
        Dim righe
        Dim nomefile As String = ""
        [of].Filter = "Libretto DAT GPS (*.DAT)|*.DAT"
        [of].FilterIndex = 1
        [of].RestoreDirectory = False
        If [of].ShowDialog() = DialogResult.OK Then
            nomefile = [of].FileName
        End If
        If nomefile = "" Then Exit Sub
        ListBox1.Items.Clear()
        Dim testotrovato As String = My.Computer.FileSystem.ReadAllText(nomefile)
        ListBox3.Items.Clear()
        righe = Split(testotrovato, vbNewLine)
        For i = 0 To UBound(righe) - 1
            Select Case Val(righe(i))
                Case 0, 9
                    ListBox3.Items.Add(righe(i))
                Case 1
                    If InStr(righe(i), ",") > 0 Then ListBox3.Items.Add(righe(i))
                Case 2, 6
                    If InStr(righe(i), "PDOP") <> 0 Then ListBox3.Items.Add(righe(i))
            End Select
        Next i
        CalcolaGPS()
    End Sub
    ''' <summary>
    ''' Writes ListBox3 to temp\GPS.DAT, runs the converter from the startup folder and waits for
    ''' it, then reloads ListBox1 from the resources point file with fields 1 and 2 swapped as in
    ''' the PENQ import; if that file is absent ListBox1 stays empty.
    ''' </summary>
    Sub CalcolaGPS()
        Dim i As Long
        Dim testo As String = ""
        For i = 0 To ListBox3.Items.Count - 1
            testo = testo & ListBox3.Items(i) & vbNewLine
        Next i
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\temp\GPS.DAT", testo, False, System.Text.Encoding.ASCII)
        Dim p As Process = Process.Start(Application.StartupPath & "\GPStoCSV.exe")
        p.WaitForExit()
        ListBox1.Items.Clear()
        If Dir(CartellaJalraTro & "\risorse\tracciamento.txt", vbNormal) = "" Then Exit Sub
        testo = My.Computer.FileSystem.ReadAllText(CartellaJalraTro & "\risorse\tracciamento.txt")
        Dim righe As Object = Split(testo, vbNewLine)
        Dim campi As Object, NPT As String
        For i = 0 To UBound(righe) - 1
            campi = Split(righe(i), ",")
            NPT = campi(1)
            campi(1) = campi(2)
            campi(2) = NPT
            testo = Join(campi, ",")
            ListBox1.Items.Add(Trim(testo))
        Next i
    End Sub


    Private Sub Label22_Click(sender As Object, e As EventArgs) Handles Label22.Click
        Dim i As Long
        Dim testo As String = "0|10122010|1|D040|0220|1|COGNOME NOME|GEOMETRA|PADOVA|" + vbNewLine +
                              "9|2|10|20|9995|PREGEO 10.00-G,APAG 2.12|FM|STAZIONE TOTALE|" + vbNewLine
        For i = 0 To ListBox6.Items.Count - 1
            testo = testo & ListBox6.Items(i) & vbNewLine
        Next i
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\provviso.txt", testo, False, System.Text.Encoding.ASCII)
        Dim p As Process = Process.Start(Application.StartupPath & "\JalraTroLibretti.exe", CartellaJalraTro & "\provviso.txt")
    End Sub

    ''' <summary>
    ''' Opens ListBox6 in Notepad through the shared temp file, without waiting.
    ''' </summary>
    Private Sub ListBox6_Click(sender As Object, e As EventArgs) Handles ListBox6.Click
        Dim testo As String = ""
        Dim i As Long
        For i = 0 To ListBox6.Items.Count - 1
            testo = testo & ListBox6.Items(i) & vbNewLine
        Next i
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\temp\tracciamento.txt", testo, False, System.Text.Encoding.ASCII)
        Dim p As Process = Process.Start("Notepad.EXE", CartellaJalraTro & "\temp\tracciamento.txt")
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged

    End Sub
End Class
