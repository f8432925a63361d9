''' <summary>
''' Lets the user pick an entry from a list produced by the external helper iopre2.exe and turns it
''' into input files for the All2All dialog. On load, the helper writes ELENCO_LIBRETTI.TXT. Records
''' whose fifth field is "E" are reformatted into pipe-separated rows and kept in ListBox2 as the
''' master list. ListBox1 shows a year-filtered view and ListBox3 lists the years.
''' LancioEstrazioneDaPregeo reads the selected row's last field into the shared FileLocale and runs
''' the helper again for that value. It then writes four files under risorse\cfg, shows All2All
''' modally and disposes this form. A non-empty Libretto2DXF makes the load step launch this
''' automatically.
''' </summary>
Public Class Dapregeoadxf
    Private Sub Dapregeoadxf_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim vbRisp As MsgBoxResult, objProcess As Process, iRes As Object, sLong As String, sCog As Object, sNom As String, I As Integer, voci
        Dim sAnno As String, EleBuf As String, iAnno As Integer

        objProcess = Process.Start(Application.StartupPath & "\iopre2.exe", "ELENCO_LIBRETTI") 'iOPre2
        ' The list file is read straight after, so the helper has to have exited first.
        objProcess.WaitForExit()
        objProcess.Dispose()

        Me.Text = "Da Pregeo Elaborato a DXF - Ultimi libretti elaborati"
        ListBox3.Items.Clear()
        ListBox3.Sorted = True
        ListBox3.Visible = True
        ElencoLibretti = My.Computer.FileSystem.ReadAllText(CartellaJalraTro & "\TEMP\ELENCO_LIBRETTI.TXT")

        voci = Split(ElencoLibretti, vbNewLine)
        EleBuf = ""
        ' Stopping at UBound - 1 leaves out the piece after the last newline.
        For I = 0 To UBound(voci) - 1
            sLong = voci(I)
            ' The ten extra pipes make short lines yield empty trailing fields instead of fewer
            ' elements.
            sCog = Split(sLong & "||||||||||", "|")
            If sCog(4) = "E" Then
                sAnno = sCog(1)
                ' The year comes first because every filter compares the row's first four
                ' characters. Right(spaces & value, 8) right-aligns field 2, so "123" becomes five
                ' spaces then "123". The Mid(value & spaces, 1, n) terms pad and cut columns to
                ' fixed widths. The row ends with field 5, which later becomes FileLocale.
                EleBuf = EleBuf &
                                sAnno & "|" &
                                Microsoft.VisualBasic.Right("        " & sCog(2), 8) & "|" &
                                sCog(22) & "|" &
                                sCog(3) & "|" &
                                sCog(4) & "|" &
                                Mid(sCog(9) & "     ", 1, 5) & "|" &
                                sCog(10) & "|" &
                                Mid(sCog(11) & "           ", 1, 10) & "|" &
                                Mid(sCog(12) & "                ", 1, 20) & "|" &
                                Mid(sCog(13) & "                   ", 1, 19) & "|" &
                                Mid(sCog(14) & "          ", 1, 10) & "|" &
                                Mid(sCog(23) & "                              ", 1, 30) & "|" &
                                sCog(25) & "|" &
                                sCog(5) &
                                vbCrLf
            End If
        Next
        ListBox1.Items.Clear()
        ListBox2.Items.Clear()

        ' EleBuf ends with vbCrLf, so the last split piece is empty and the loop bound skips it.
        voci = Split(EleBuf, vbCrLf)
        For I = 0 To UBound(voci) - 1
            ListBox2.Items.Add(voci(I))
        Next

        Dim EleBuf1 As String
        sAnno = Today.Year.ToString
        ' Walking backwards puts ListBox2's last rows at the top of ListBox1.
        For I = ListBox2.Items.Count - 1 To 0 Step -1
            If Mid(ListBox2.Items(I), 1, 4) = sAnno Then ListBox1.Items.Add(ListBox2.Items(I))
        Next
        Rem se no inizio C'è da prelevare i 4 numeri delle lista perchè skippati
        EleBuf1 = ""
        ' Each year appears only once, since a year already in the buffer is found by InStr and
        ' skipped.
        For I = 0 To ListBox2.Items.Count - 1
            sAnno = Mid(ListBox2.Items(I), 1, 4)
            If InStr(EleBuf1, sAnno) <= 0 Then
                EleBuf1 = EleBuf1 & sAnno & vbCrLf
            End If
        Next
        ToolStripLabel1.Text = ListBox1.Items.Count.ToString
        voci = Split(EleBuf1, vbCrLf)
        ' EleBuf1 ends with vbCrLf, so the split adds an empty string. ListBox3 is sorted, and the
        ' empty string sorts before any year, so it lands at index 0. That slot is then relabelled
        ' "Tutti".
        ListBox3.Items.AddRange(voci)
        ListBox3.Items(0) = "Tutti"
        Rem *********************************************************************
        Rem se c'è libretto da Aprire allora simula la pressione del primo e uico uulteriore pulsante
        Rem 2198_40_Lavoro_0002
        If Libretto2DXF <> "" Then
            ' Only the part before the first pipe is used. For "2198_40_Lavoro_0002", voci(1) is
            ' "40" and voci(2) is "Lavoro". A row matches when one trimmed field equals "40" and
            ' "Lavoro|" occurs in it. Only the rows currently in ListBox1 are searched, and the
            ' first match is launched.
            sCog = Split(Libretto2DXF, "|")
            voci = Split(sCog(0), "_")

            For I = 0 To ListBox1.Items.Count - 1
                sLong = ListBox1.Items(I)
                If UBound(voci) > 1 Then
                    If CampoPresente(sLong, voci(1)) And InStr(sLong, voci(2) & "|") > 0 Then
                        ListBox1.SelectedIndex = I
                        LancioEstrazioneDaPregeo()
                        Exit For
                    End If
                End If
            Next
        End If
        Rem *********************************************************************
    End Sub
    ''' <summary>
    ''' Fields are trimmed before comparing, so the space-padded columns still match exactly. A row
    ''' with no equal field returns False.
    ''' </summary>
    Private Function CampoPresente(riga As String, valore As String) As Boolean
        For Each campo As String In Split(riga, "|")
            If Trim(campo) = valore Then Return True
        Next
        Return False
    End Function

    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click
        ScattaUnaFoto()
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        LancioEstrazioneDaPregeo()
    End Sub
    Public Sub LancioEstrazioneDaPregeo()
        Dim vbRisp As MsgBoxResult, objProcess As Process, iRes As Object, sLong As String, sCog As String, sNom As String, I As Integer, voci
        ' With nothing selected the user is warned and no files are touched.
        If ListBox1.SelectedIndex < 0 Then
            iRes = MsgBox("Seleziona un libretto!")
            Exit Sub
        End If
        sLong = ListBox1.Items(ListBox1.SelectedIndex)
        voci = Split(sLong, "|")
        FileLocale = voci(UBound(voci))
        ' Emptying temp first means the Dir checks below only see files produced by this run of
        ' the helper.
        If Dir(CartellaJalraTro & "\temp\*.*") <> "" Then Kill(CartellaJalraTro & "\temp\*.*")
        If Dir(Application.StartupPath & "\iopre2.exe") = "" Then
            iRes = MsgBox("IoPre2.EXE NON trovato!")
            Exit Sub
        End If

        objProcess = Process.Start(Application.StartupPath & "\iopre2.exe", "ESPORTA_TUTTO " & FileLocale) 'iOPre2
        objProcess.WaitForExit() '*********
        objProcess.Dispose()
        Dim EleBuf As String, objAll As Object, txt As String
        If Dir(CartellaJalraTro & "\TEMP\ESPORTA_PUNTI_ELABORATI.TXT") <> "" Then
            EleBuf = My.Computer.FileSystem.ReadAllText(CartellaJalraTro & "\TEMP\ESPORTA_PUNTI_ELABORATI.TXT")
            voci = Split(EleBuf, vbCrLf)
            ' Swaps the second and third comma-separated fields of each line. For example,
            ' "P1,10.5,20.7,3" becomes "P1,20.7,10.5,3". The final piece after the last vbCrLf is
            ' left as is and kept by Join.
            For I = 0 To UBound(voci) - 1
                objAll = Split(voci(I), ",")
                txt = objAll(1)
                sLong = objAll(2)
                objAll(1) = sLong
                objAll(2) = txt
                voci(I) = Join(objAll, ",")
            Next
            EleBuf = Join(voci, vbCrLf)
        Else
            iRes = MsgBox("Non sono presenti Punti elaborati!")
            Exit Sub
        End If
        ' ASCII encoding turns any non-ASCII character into "?".
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\risorse\cfg\All2All.TXT", EleBuf, False, System.Text.Encoding.ASCII)
        ' A missing export gives an empty file, so older content is overwritten rather than
        ' reused.
        If Dir(CartellaJalraTro & "\temp\ESPORTA_LIBRETTO.TXT") <> "" Then EleBuf = My.Computer.FileSystem.ReadAllText(CartellaJalraTro & "\temp\ESPORTA_LIBRETTO.TXT") Else EleBuf = ""
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\risorse\cfg\Libretto_All2All.TXT", EleBuf, False, System.Text.Encoding.ASCII)
        ' The helper's text is appended to a fixed folder path. Without the file, the literal
        ' "Estratto" is written.
        If Dir(CartellaJalraTro & "\temp\ASSOCIA_ESTRATTO.TXT") <> "" Then EleBuf = "C:\Pregeo\EStratti\" & My.Computer.FileSystem.ReadAllText(CartellaJalraTro & "\temp\ASSOCIA_ESTRATTO.TXT") Else EleBuf = "Estratto"
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\risorse\cfg\Estratto_All2All.TXT", EleBuf, False, System.Text.Encoding.ASCII)
        Rem crea file pregeo attivato e predispoto il 09/01/2025
        EleBuf = ""
        ' The file is truncated to empty on every launch.
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\risorse\cfg\Lavoro_All2All.TXT", EleBuf, False, System.Text.Encoding.ASCII)
        ' The form is disposed only after the modal dialog closes. This also applies when the
        ' launch happens from the Load handler.
        All2All.ShowDialog()
        Me.Dispose()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' The form closes with ContinuaSiNo set to -1, a value the launch path never assigns.
        ContinuaSiNo = -1
        Me.Dispose()

    End Sub

    Private Sub ListBox1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles ListBox1.MouseDoubleClick
        LancioEstrazioneDaPregeo()
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        Dim ID As String, txt As String
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        txt = ListBox1.Items(ListBox1.SelectedIndex)
        Dim voci As Object = Split(txt, "|")
        FileLocale = voci(UBound(voci))
        ' Builds the label from the year's last two digits, the trimmed second column and the last
        ' field. For example, "2024|     123|…|ABC" gives "24_123_ABC".
        ToolStripTextBox1.Text = Microsoft.VisualBasic.Right(voci(0), 2) & "_" & Trim(voci(1)) & "_" & voci(UBound(voci))
    End Sub
    Private Sub ListBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox3.SelectedIndexChanged
        Dim ID As String
        If ListBox3.SelectedIndex < 0 Then Exit Sub
        ' ListBox1 is rebuilt from ListBox2 in reverse, either in full for "Tutti" or only for
        ' rows starting with the chosen year. The count label is then refreshed.
        ID = ListBox3.Items(ListBox3.SelectedIndex)
        If ID = "Tutti" Then
            ListBox1.Items.Clear()
            For I = ListBox2.Items.Count - 1 To 0 Step -1
                ListBox1.Items.Add(ListBox2.Items(I))
            Next
        Else
            ListBox1.Items.Clear()
            For I = ListBox2.Items.Count - 1 To 0 Step -1
                If Mid(ListBox2.Items(I), 1, 4) = ID Then ListBox1.Items.Add(ListBox2.Items(I))
            Next
        End If

        ToolStripLabel1.Text = ListBox1.Items.Count.ToString
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs)

    End Sub
End Class
