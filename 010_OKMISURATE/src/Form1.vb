''' <summary>
''' Lets the user run reports over the measurement rows in Form3.Lista1, show the results in
''' ListBox1, and export the listed lines to a text file. Each toolbar handler clears the list box,
''' adds a header line, then scans every row. Most handlers read a distance from the fixed columns
''' 33 to 46. Button1 writes whatever is currently listed to a file and opens it in Notepad.
''' </summary>
Public Class Form1
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim righe As String
        Dim riga As Long
        ' Every item is followed by vbCrLf. An item that already ends with vbCrLf, such as the SQM
        ' header, therefore produces a blank line in the file.
        For riga = 0 To ListBox1.Items.Count - 1
            righe = righe & ListBox1.Items(riga) & vbCrLf
        Next

        ' False overwrites the file instead of appending. ASCII encoding turns any non-ASCII
        ' character into '?'.
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\temp\OK_Info.TXT", righe, False, System.Text.Encoding.ASCII)

        ' Notepad is started from the Windows system folder and opens the file that was just
        ' written.
        Dim percorsoNotepad = Environment.GetFolderPath(Environment.SpecialFolder.System)

        Process.Start(percorsoNotepad & "\NOTEPAD.EXE", CartellaJalraTro & "\temp\OK_Info.TXT")

    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ListBox1.Items.Clear()
        ListBox1.Items.Add("SQM Assente -9999.000" & vbCrLf)
        ListBox1.Items.Add("----")
        Dim righe
        Dim riga As Long
        Dim stringa As String
        For riga = 0 To Form3.Lista1.Count - 1
            If InStr(Form3.Lista1(riga), "-9999.000") > 0 Then
                stringa = stringa & Form3.Lista1(riga) & vbCrLf
            End If
        Next
        ' Each matching row ends with vbCrLf, so the array ends with an empty element, which the
        ' loop below stops short of.
        righe = Split(stringa, vbCrLf)

        For riga = 0 To UBound(righe) - 1
            ListBox1.Items.Add(righe(riga))
        Next

    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' Fewer than 10 rows shows nothing; this also guarantees that index 3 exists for the seed.
        If Form3.Lista1.Count < 10 Then Exit Sub

        Dim stringa As String
        Dim riga As Long

        ' Row 3 seeds the maximum tracker, so it is reported unless a later row beats it.
        Dim NumDistMinima As String
        stringa = Form3.Lista1(3)
        Dim Dist As Double = Val(Trim(Mid$(stringa, 33, 14)))
        Dim DistMax = Dist
        ' Double.MaxValue is a sentinel, so the first qualifying row always replaces it; if no row
        ' qualifies, the matching line stays Nothing.
        Dim DistMin1 = Double.MaxValue
        Dim DistMin2 = Double.MaxValue

        Dim numDistMassima As String = Form3.Lista1(3)

        ListBox1.Items.Clear()
        Dim NumDistMinima20 As String
        For riga = 0 To Form3.Lista1.Count - 1
            stringa = Trim(Mid$(Form3.Lista1(riga), 33, 14))
            If Val(stringa) > DistMax Then
                DistMax = Val(stringa)
                numDistMassima = Form3.Lista1(riga)
            End If

            ' For distances 5, 12 and 40, the minimum above 10 is 12 and the minimum above 0 is 5;
            ' strict comparisons keep the first row on ties.
            If (Val(stringa)) > 10 And (Val(stringa) < DistMin1) Then
                DistMin1 = Val(stringa)
                NumDistMinima = Form3.Lista1(riga)
            End If

            If (Val(stringa)) > 0 And (Val(stringa) < DistMin2) Then
                DistMin2 = Val(stringa)
                NumDistMinima20 = Form3.Lista1(riga)
            End If
        Next

        ListBox1.Items.Add("Distanza Massima     " & vbCrLf & numDistMassima)
        ListBox1.Items.Add("Distanza Minima > 10 " & vbCrLf & NumDistMinima)
        ListBox1.Items.Add("Distanza Minima > 0  " & vbCrLf & NumDistMinima20)
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        Dim stringa As String
        ListBox1.Items.Clear()
        ListBox1.Items.Add("Distanza < 10")

        For riga = 0 To Form3.Lista1.Count - 1
            stringa = Trim(Mid$(Form3.Lista1(riga), 33, 14))
            ' Val returns 0 for a blank or non-numeric field, so such rows pass this test and also
            ' the one below 100.
            If Val(stringa) < 10 Then
                ListBox1.Items.Add(Form3.Lista1(riga))
            End If
        Next
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        Dim stringa As String
        ListBox1.Items.Clear()
        ListBox1.Items.Add("Distanza < 100")

        For riga = 0 To Form3.Lista1.Count - 1
            stringa = Trim(Mid$(Form3.Lista1(riga), 33, 14))
            If Val(stringa) < 100 Then
                ListBox1.Items.Add(Form3.Lista1(riga))
            End If
        Next

    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        Dim NumMsqm As Integer
        Dim riga As Long
        ListBox1.Items.Clear()
        ListBox1.Items.Add("Max num PF ")
        Dim stringa As String
        For j = 0 To Form3.Lista1.Count - 1
            ' Two counts, in columns 3-4 and 20-21, share one running maximum. It starts at 0, so
            ' if every count is 0, row 0 is reported.
            stringa = Mid$(Form3.Lista1(j), 3, 2)
            If Val(stringa) > NumMsqm Then
                NumMsqm = CInt(Val(stringa))
                riga = j
            End If

            stringa = Mid$(Form3.Lista1(j), 20, 2)
            If Val(stringa) > NumMsqm Then
                NumMsqm = CInt(Val(stringa))
                riga = j
            End If

        Next
        If Form3.Lista1.Count > 0 Then ListBox1.Items.Add(Form3.Lista1(riga))
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        ' Disposing the form closes it.
        Me.Dispose()
    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click

        ScattaUnaFoto()
    End Sub
End Class
