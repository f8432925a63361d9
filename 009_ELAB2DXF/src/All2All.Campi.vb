' Edits a list of comma-separated rows in ListBox1 alongside a list of pipe-separated measurement
' lines in ListBox2. Rows arrive from clipboard text, and ListBox2 from a file chosen in a dialog
' or edited in Notepad through a temp file. Most handlers that change a list call SalvaUndoRedo
' first. They then reshape the rows by moving, dropping, trimming or joining fields, replacing
' text at the start, end or anywhere, and filling the fifth field from ListBox2 where the first
' field matches. On closing, both lists, the caption and ToolStripLabel1 are written to four ASCII
' files under the cfg folder of CartellaJalraTro.
Imports System.ComponentModel

Imports System.Windows.Forms
Imports System.IO

Partial Public Class All2All
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each item is followed by CRLF, so the saved text ends with a line break. The False argument
    ''' overwrites the file rather than appending. ASCII encoding turns any non-ASCII character into
    ''' a question mark.
    ''' </summary>
    Private Sub All2All_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        Dim i As Integer
        Dim S As String

        For i = 0 To ListBox1.Items.Count - 1
            S = S & ListBox1.Items(i) & vbCrLf
        Next
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\risorse\cfg\All2All.TXT", S, False, System.Text.Encoding.ASCII)

        ' Reset so the ListBox2 text does not start with the ListBox1 rows just saved.
        S = ""
        For i = 0 To ListBox2.Items.Count - 1
            S = S & ListBox2.Items(i) & vbCrLf
        Next
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\risorse\cfg\Libretto_All2All.TXT", S, False, System.Text.Encoding.ASCII)

        S = Me.Text
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\risorse\cfg\Lavoro_All2All.TXT", S, False, System.Text.Encoding.ASCII)

        S = ToolStripLabel1.Text
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\risorse\cfg\Estratto_All2All.TXT", S, False, System.Text.Encoding.ASCII)
    End Sub

    Private Sub ToolStripButton28_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Turns underscore-separated pieces into extra fields in non-empty rows, e.g. "A_1,2" becomes
    ''' "A,1,2".
    ''' </summary>
    Public Sub UnderscoreInVirgola()
        Dim i As Integer
        For i = 0 To ListBox1.Items.Count - 1
            If ListBox1.Items(i) <> "" Then
                ListBox1.Items(i) = Replace(ListBox1.Items(i), "_", ",")
            End If
        Next
    End Sub
    Private Sub ToolStripButton29_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Moves the last field to the front: "a,b,c" splits to [a,b,c], element 0 becomes "c,a", the
    ''' last becomes empty, and the join gives "c,a,b,". A single-field row ends up empty, because
    ''' element 0 is also the last one.
    ''' </summary>
    Public Sub SpostaCampoDXaSX()
        Dim i As Integer
        Dim Riga As Object

        For i = 0 To ListBox1.Items.Count - 1
            If ListBox1.Items(i) <> "" Then
                Riga = Split(ListBox1.Items(i), ",")
                Riga(0) = Riga(UBound(Riga)) & "," & Riga(0)
                Riga(UBound(Riga)) = ""
                ListBox1.Items(i) = Join(Riga, ",")
            End If
        Next
        ' Blanking the last element leaves a trailing comma that must be trimmed away.
        RimuoviVirgoleADestra()
    End Sub
    ''' <summary>
    ''' TrimEnd drops every trailing comma, including those of empty trailing fields, so "1,2,,,"
    ''' becomes "1,2". It runs on every row, empty ones included.
    ''' </summary>
    Public Sub RimuoviVirgoleADestra()
        Dim Riga As String
        Dim i As Integer

        For i = 0 To ListBox1.Items.Count - 1
            Riga = CStr(ListBox1.Items(i))
            Riga = Riga.TrimEnd(",")
            ListBox1.Items(i) = Riga
        Next

    End Sub
    Private Sub ToolStripButton30_Click(sender As Object, e As EventArgs)
    End Sub
    ''' <summary>
    ''' For example, "a,b,c" becomes "a,b," and then "a,b". For "a,,c" the trim also removes the
    ''' empty middle field, giving "a".
    ''' </summary>
    Public Sub RimuoviCampoADX()
        Dim i As Integer
        Dim Riga As Object

        For i = 0 To ListBox1.Items.Count - 1
            If ListBox1.Items(i) <> "" Then
                Riga = Split(ListBox1.Items(i), ",")
                Riga(UBound(Riga)) = ""
                ListBox1.Items(i) = Join(Riga, ",")
            End If
        Next
        ' --sostituisce nulla a ciò che è a destra, lasciando una virgola finale dove occorre... a cui poi...
        RimuoviVirgoleADestra()
        ' --...dopo elimina le ultime consecutive
    End Sub

    ''' <summary>
    ''' Appends the clipboard lines after the existing rows. Text ending in CRLF adds one empty
    ''' final item, and LF-only line breaks stay inside a single item.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        SalvaUndoRedo()
        TextFile = Clipboard.GetText
        Dim riordino As Object
        riordino = Split(TextFile, vbCrLf)
        ListBox1.Items.AddRange(riordino)
    End Sub

    Private Sub ToolStripButton31_Click(sender As Object, e As EventArgs)
    End Sub
    ''' <summary>
    ''' Keeps a comma after each of the first four fields and joins the rest with spaces, merging a
    ''' description that was split by commas. "1,2,3,4,VIA,ROMA" becomes "1,2,3,4,VIA ROMA " with a
    ''' trailing space, and "1,2" becomes "1,2,".
    ''' </summary>
    Public Sub RicomponiDescrizione()
        Dim i, j As Integer
        Dim S As String
        Dim riordino As Object

        For i = 0 To ListBox1.Items.Count - 1
            riordino = Split(ListBox1.Items(i), ",")
            S = ""
            For j = 0 To UBound(riordino)
                If j < 4 Then
                    S = S & riordino(j) & ","
                Else
                    S = S & riordino(j) & " "
                End If
            Next
            ListBox1.Items(i) = S
        Next

    End Sub
    Private Sub ToolStripButton32_Click(sender As Object, e As EventArgs)
    End Sub
    ''' <summary>
    ''' Applies to every row and every field, so "9999.5" becomes "0.5".
    ''' </summary>
    Public Sub Quota9999in0()
        Dim i As Integer
        For i = 0 To ListBox1.Items.Count - 1
            ' "9999." is changed only where no digit precedes it, so 4519999.5 is left alone.
            ListBox1.Items(i) = System.Text.RegularExpressions.Regex.Replace(ListBox1.Items(i), "(?<![0-9])9999\.", "0.")
        Next
    End Sub

    Private Sub FileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FileToolStripMenuItem.Click

    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs)
    End Sub
    ''' <summary>
    ''' On OK, the whole file is kept as raw text in LibrettoSplit.Libretto and replaces ListBox2
    ''' line by line. Cancel changes neither.
    ''' </summary>
    Public Sub AssociaLibrettoMisure()
        Dim Testo As String
        Dim riordino As Object

        Dim FileElab As New OpenFileDialog
        FileElab.Title = "Associa un Libretto Misure DAT"
        FileElab.Filter = "Libretto Misure DAT (*.*)|*.*"
        FileElab.FilterIndex = 1
        FileElab.RestoreDirectory = False
        If FileElab.ShowDialog() = DialogResult.OK Then
            Testo = My.Computer.FileSystem.ReadAllText(FileElab.FileName)
            LibrettoSplit.Libretto = Testo
            riordino = Split(Testo, vbCrLf)

            ListBox2.Items.Clear()
            ListBox2.Items.AddRange(riordino)

        End If
    End Sub

    ''' <summary>
    ''' VB Trim strips spaces around each field, so " 1 , A " becomes "1,A". This also helps the
    ''' exact key match in DescrizionidaLibrettoMisure.
    ''' </summary>
    Public Sub TrimSuCampi()
        Dim i, j As Integer
        Dim riordino As Object
        For i = 0 To ListBox1.Items.Count - 1
            riordino = Split(ListBox1.Items(i), ",")

            For j = 0 To UBound(riordino)
                riordino(j) = Trim(riordino(j))
            Next
            ListBox1.Items(i) = Join(riordino, ",")
        Next
    End Sub

    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        DescrizionidaLibrettoMisure()
    End Sub
    ''' <summary>
    ''' Builds a "key|description" lookup from the measurement lines, then writes the description
    ''' into the fifth field of each ListBox1 row whose first field equals a key. Rows without a
    ''' match are left as they were.
    ''' </summary>
    Public Sub DescrizionidaLibrettoMisure()
        Dim i, j As Integer
        Dim Testo, TestoDistinta As Object
        Dim TestoLM, segmento, riordino As Object

        ' Prompts for a file when none is loaded. If that is cancelled, or the file is short, only
        ' the undo snapshot is taken.
        If ListBox2.Items.Count < 1 Then
            AssociaLibrettoMisure()
        End If


        SalvaUndoRedo()
        Dim S As String

        S = ""

        ' Five lines or fewer skip the whole lookup.
        If ListBox2.Items.Count > 5 Then
            Dim NuovoLibretto As String = ""
            For i = 0 To ListBox2.Items.Count - 1
                NuovoLibretto = NuovoLibretto & ListBox2.Items(i) & vbCrLf
            Next
            'Testo e' il libretto originale
            Testo = Split(NuovoLibretto, vbCrLf)

            ' UBound - 1 skips the final element, which is the empty string after the trailing
            ' CRLF added by the join loop.
            For i = 0 To UBound(Testo) - 1
                ' Val reads the leading number of the line, e.g. "4|12|..." gives 4. A line
                ' starting with text gives 0 and is skipped.
                If Val(Testo(i)) = 1 Or Val(Testo(i)) = 2 Or Val(Testo(i)) = 4 Or Val(Testo(i)) = 5 Or Val(Testo(i)) = 8 Then
                    TestoDistinta = Split(Testo(i), "|")
                    ' For "1|12|x|CASA|" the split is [1,12,x,CASA,""], UBound is 4, and index 3
                    ' is taken, producing "12|CASA".
                    S = S & TestoDistinta(1) & "|" & TestoDistinta(UBound(TestoDistinta) - 1) & vbCrLf
                End If
            Next
            '-------------- DESCRIZIONI DI LIBRETTO
            TestoLM = Split(S, vbCrLf)

            For i = 0 To ListBox1.Items.Count - 1
                ' Padding with four empty fields gives index 4 to any row, so the description
                ' always lands in the fifth column. For example
                ' "12,100.5,200.3" becomes "12,100.5,200.3,,DESC".
                riordino = Split(ListBox1.Items(i) & ",,,,", ",")
                ' Exit For makes the first matching key win, and later duplicates are ignored.
                For j = 0 To UBound(TestoLM) - 1
                    segmento = Split(TestoLM(j), "|")
                    ' The comparison is exact text, so "12" does not match "012" or "12 ".
                    If segmento(0) = riordino(0) Then
                        riordino(4) = segmento(1)
                        ListBox1.Items(i) = Join(riordino, ",")
                        ' Removes the unused padding commas that follow the description.
                        ListBox1.Items(i) = ListBox1.Items(i).TrimEnd(",")
                        Exit For
                    End If
                Next
            Next
        End If

    End Sub
    ''' <summary>
    ''' Element 0 is blanked, so the join starts with a comma that Mid drops: "a,b,c" becomes ",b,c"
    ''' and then "b,c". A single-field row becomes empty.
    ''' </summary>
    Public Sub RimuoviCampoASX()
        Dim i As Integer
        Dim Riga As Object
        Dim RigaImplosa As String
        'Elimina l aprima cella della stringa e sposta tutto a sx
        For i = 0 To ListBox1.Items.Count - 1
            If ListBox1.Items(i) <> "" Then
                Riga = Split(ListBox1.Items(i), ",")
                Riga(0) = ""
                RigaImplosa = Join(Riga, ",")
                ListBox1.Items(i) = Mid(RigaImplosa, 2)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Only resets the label text, and Closing then saves this placeholder to the Estratto file.
    ''' </summary>
    Private Sub DisassociaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DisassociaToolStripMenuItem.Click
        SalvaUndoRedo()
        ToolStripLabel1.Text = "Estratto"
    End Sub

    ''' <summary>
    ''' The three font presets are copied from Label4, Label3 and Label2.
    ''' </summary>
    Private Sub FontMaxToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FontMaxToolStripMenuItem.Click
        ListBox1.Font = Label4.Font
    End Sub

    Private Sub FontMedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FontMedToolStripMenuItem.Click
        ListBox1.Font = Label3.Font
    End Sub

    Private Sub FontMinToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FontMinToolStripMenuItem.Click
        ListBox1.Font = Label2.Font
    End Sub

    ''' <summary>
    ''' Clears only the list, and LibrettoSplit.Libretto keeps the text loaded earlier.
    ''' </summary>
    Private Sub DisassociaLibrettoToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles DisassociaLibrettoToolStripMenuItem1.Click
        SalvaUndoRedo()
        ListBox2.Items.Clear()
    End Sub

    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click
        SalvaUndoRedo()
        AssociaLibrettoMisure()
    End Sub

    Private Sub AssociaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AssociaToolStripMenuItem.Click
        SalvaUndoRedo()
        AssociaEstratto()
    End Sub

    ''' <summary>
    ''' Only the chosen path is stored, in the label; the file is not read here.
    ''' </summary>
    Public Sub AssociaEstratto()
        Dim FileElab As New OpenFileDialog

        FileElab.Filter = "Estratto di Mappa Wegis EMP (*.EMP)|*.EMP"
        FileElab.FilterIndex = 1
        FileElab.RestoreDirectory = False

        If FileElab.ShowDialog() = DialogResult.OK Then
            ToolStripLabel1.Text = FileElab.FileName
        End If
    End Sub

    Private Sub ToolStripButton25_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton25.Click
        InviaTabella()
    End Sub

    Private Sub CrescenteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CrescenteToolStripMenuItem.Click
        SalvaUndoRedo()
        RiordinoCrescente()
    End Sub

    Private Sub DecrescenteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DecrescenteToolStripMenuItem.Click
        SalvaUndoRedo()
        RiordinoDecrescente()
    End Sub
    ''' <summary>
    ''' Parses a CAD listing from the clipboard, adding one row for each line containing "TESTO"
    ''' with the coordinates of the last "X=…Y=" line seen before it.
    ''' </summary>
    Private Sub DaListInCADToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DaListInCADToolStripMenuItem.Click
        SalvaUndoRedo()
        Dim Testo As String = Clipboard.GetText()
        Dim text1 As Object = Split(Testo, vbCrLf)
        Dim i As Integer
        Dim YX, Y, X, ZZ As String
        Dim Y_X As Object
        Dim zz1 As Object

        'una clipboard da lista  - contiene i,x,y,z dob
        '--INGLESE---------------------------------
        'X          418445.84
        'Y          4978167.31
        'Z          800.02
        '------------------------------------------
        '--ITALIANO-------------------------------
        'X=418460.0286, Y=4978147.8664, Z=800.002
        '-----------------------------------------

        For i = 0 To UBound(text1)
            If InStr(text1(i), "X=") > 0 And InStr(text1(i), "Y=") > 0 Then
                Testo = Trim(text1(i))
                ' "X=418460.0286, Y=4978147.8664, Z=800.002" splits into ["X","418460.0286,
                ' Y","4978147.8664, Z","800.002"], and Val keeps only each leading number.
                Y_X = Split(Testo, "=")
                ' Double.ToString follows the current culture and may use a decimal comma, which
                ' would clash with the field separator, so it is turned back into a dot.
                Y = Replace(Val(Y_X(1)).ToString, ",", ".")
                X = Replace(Val(Y_X(2)).ToString, ",", ".")
                ZZ = Replace(Val(Y_X(3)).ToString, ",", ".")
                ' With the example above, YX becomes ",4978147.8664,418460.0286,800.002": the
                ' second value comes first.
                YX = "," & X & "," & Y & "," & ZZ   ' spazio per una prima colonna libera dove avverra' inserimeno 
            End If

            ' UCase makes the "TESTO" check case-insensitive.
            zz1 = UCase(text1(i))
            '–Provo a gestire anche le stringhe, ossia
            '–devo considerare che, in teoria, possono avere questo connotato:

            '',",0.00",0.00,0.00,6.888,",=0.00, =0.00 6.888"
            'TESTO:PUNTO 1:POSIZIONE:0.00, 0.00 6.888

            '',",0.00",0.00,0.00,6.888,",=0.00, =0.00 6.888"
            '"TESTO:7:POSIZIONE:385502.75 5031581.04 650.06",",", 65.05",",", -0.43",",=92.61°, =218.82°","0.50m"

            '',",12.17",66.60,91.33,6.33,",=89.98°, =272.21°","0.50m"


            If InStr(zz1, "TESTO") > 0 Then
                ' Mid from 20 drops the first 19 characters. YX keeps its value from an earlier
                ' coordinate line and is empty if none came before.
                ListBox1.Items.Add(Trim(Mid(text1(i), 20)) & YX)   ' spazio per una prima colonna libera dove avverra' inserimeno 
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes ListBox2 to a UTF-8 temp file and opens it in Notepad. The form waits until Notepad
    ''' closes, then reloads the edited text. The final CRLF reloads as an empty last item.
    ''' </summary>
    Private Sub ListBox2_Click(sender As Object, e As EventArgs) Handles ListBox2.Click
        Dim i As Integer
        Dim File As String
        Dim S As String

        File = CartellaJalraTro & "\temp\tempLibretto.TXT"

        For i = 0 To ListBox2.Items.Count - 1
            S = S & ListBox2.Items(i) & vbCrLf
        Next
        My.Computer.FileSystem.WriteAllText(File, S, False, System.Text.Encoding.UTF8)

        Dim miaProcessInfo As Process
        miaProcessInfo = System.Diagnostics.Process.Start("Notepad.exe", File)
        miaProcessInfo.WaitForExit()

        Dim Testo As String
        ListBox2.Items.Clear()
        Testo = My.Computer.FileSystem.ReadAllText(File)
        Dim riordino As Object = Split(Testo, vbCrLf)
        ListBox2.Items.AddRange(riordino)
    End Sub

    ''' <summary>
    ''' Replaces a matching prefix, e.g. Trova "P" and Sostituisci "Q" turn "P12,1" into "Q12,1". It
    ''' only runs when the dialog leaves ContinuaSiNo at 1. An empty Trova matches every row, so
    ''' Sostituisci is prefixed to all rows.
    ''' </summary>
    Private Sub DaSXToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DaSXToolStripMenuItem.Click
        Trovaesostituisci.ShowDialog()
        If ContinuaSiNo <> 1 Then
            Exit Sub
        Else
            SalvaUndoRedo()
        End If

        Dim i As Integer
        Dim S As String
        Dim L As Integer

        L = Len(Trova)
        Dim Testo As String

        For i = 0 To ListBox1.Items.Count - 1
            Testo = ListBox1.Items(i)
            S = Microsoft.VisualBasic.Left(Testo, L)
            If S = Trova Then
                ListBox1.Items(i) = Sostituisci & Microsoft.VisualBasic.Mid(Testo, L + 1)
            End If
        Next i

    End Sub

    ''' <summary>
    ''' Replaces a matching suffix: for "12,A" with Trova "A" and Sostituisci "B", Mid keeps "12,"
    ''' and appends "B". An empty Trova appends Sostituisci to every row.
    ''' </summary>
    Private Sub DaDXToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DaDXToolStripMenuItem.Click
        Trovaesostituisci.ShowDialog()
        If ContinuaSiNo <> 1 Then
            Exit Sub
        Else
            SalvaUndoRedo()
        End If

        Dim i As Integer
        Dim S As String
        Dim L As Integer

        L = Len(Trova)

        Dim Testo As String

        For i = 0 To ListBox1.Items.Count - 1
            Testo = ListBox1.Items(i)
            S = Microsoft.VisualBasic.Right(Testo, L)
            If S = Trova Then
                ListBox1.Items(i) = Microsoft.VisualBasic.Mid(Testo, 1, Len(Testo) - L) & Sostituisci
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Replaces every occurrence anywhere in each row. With an empty Trova, VB Replace returns the
    ''' row unchanged.
    ''' </summary>
    Private Sub CompresoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CompresoToolStripMenuItem.Click
        Trovaesostituisci.ShowDialog()
        If ContinuaSiNo <> 1 Then
            Exit Sub
        Else
            SalvaUndoRedo()
        End If

        Dim i As Integer
        Dim S As String

        For i = 0 To ListBox1.Items.Count - 1
            S = ListBox1.Items(i)
            S = Replace(S, Trova, Sostituisci)
            ListBox1.Items(i) = S
        Next i
    End Sub


End Class
