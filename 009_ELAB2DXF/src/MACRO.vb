' Builds, saves, reloads and runs macros, each an ordered list of numbered text steps carried out
' through All2All methods. ListBox1 holds the step catalogue, ListBox2 the macro being edited, and
' ListBox3 the macro files found in the MACRO folder under CartellaJalraTro. Saving writes the
' ListBox2 lines to "<name>.MCR" as ASCII, one CRLF-terminated line per step, and picking a name
' in ListBox3 reads that file back into ListBox2. Running copies each ListBox2 line in turn into
' EseguiComando and calls Eseguimacro, which picks the method by the line's leading number, so
' catalogue texts and Select Case codes must agree.
Imports System.Windows.Forms.ListBox

Public Class MACRO
    ''' <summary>
    ''' Holds the step text being run; ToolStripButton1_Click sets it before each Eseguimacro call,
    ''' which reads only this field.
    ''' </summary>
    Public EseguiComando As String
    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click
        Call ScattaUnaFoto()
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        ' Close ends ShowDialog; under Mono a Dispose there leaves All2All disabled.
        Me.Close()

    End Sub

    Private Sub MACRO_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim s As String
        ' Clearing first keeps a repeated Load from listing the catalogue twice. Codes 13 and 17
        ' are absent here, and Eseguimacro has no case for them either.
        ListBox1.Items.Clear()
        ListBox1.Items.Add("01 Elimina Righe Vuote")
        ListBox1.Items.Add("02 Elimina Spazi Estremi Riga")
        ListBox1.Items.Add("03 Elimina Virgole a DX")
        ListBox1.Items.Add("04 Elimina Virgole a SX")
        ListBox1.Items.Add("05 Elimina Virgolette ")
        ListBox1.Items.Add("06 Elimina Campo a DX")
        ListBox1.Items.Add("07 Elimina Campo a SX")
        ListBox1.Items.Add("08 Elimina Codici Cat. % * @ # L")
        ListBox1.Items.Add("09 Elimina Toponimi (T)")
        ListBox1.Items.Add("10 Elimina Simboli Cat. (S)")
        ListBox1.Items.Add("11 Aggiungi Virgola a DX")
        ListBox1.Items.Add("12 Aggiungi Virgola a SX")
        ListBox1.Items.Add("14 Sposta Campo DX")
        ListBox1.Items.Add("15 Sposta Campo SX")
        ListBox1.Items.Add("16 Campo Nord <> Campo Est")
        ListBox1.Items.Add("18 Sposta Campo DX a SX")
        ListBox1.Items.Add("19 Spazi in Virgola")
        ListBox1.Items.Add("20 Punto e Virgola in Virgola")
        ListBox1.Items.Add("21 TAB in Virgola")
        ListBox1.Items.Add("22 Underscore _ in Virgola")
        ListBox1.Items.Add("23 Pipe | in Virgola")
        ListBox1.Items.Add("24 Punto . in Virgola")
        ListBox1.Items.Add("25 TAB in Punto .")
        ListBox1.Items.Add("26 Virgola in Pipe |")
        ListBox1.Items.Add("27 Virgola in Punto .")
        ListBox1.Items.Add("28 Virgola in TAB")
        ListBox1.Items.Add("29 Sostituisci ,, con ,")
        ListBox1.Items.Add("30 9999.000 > 0.000")
        ListBox1.Items.Add("31 Trim su Campi")
        ListBox1.Items.Add("32 Ricomponi DEscrizione")
        ListBox1.Items.Add("33 Riordino Crescente")
        ListBox1.Items.Add("34 Riordino Decrescente")
        ListBox3.Items.Clear()
        ' CreateDirectory does nothing when the folder already exists, and on a first run it lets
        ' the GetFiles call below find an empty folder.
        System.IO.Directory.CreateDirectory(CartellaJalraTro & "\MACRO\")

        For Each s In My.Computer.FileSystem.GetFiles(CartellaJalraTro & "\MACRO")
            ' Names are shown without their extension; ListBox3_SelectedIndexChanged appends
            ' ".MCR" to rebuild the path.
            ListBox3.Items.Add(System.IO.Path.GetFileNameWithoutExtension(s))
        Next
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged

    End Sub

    Private Sub ListBox1_DoubleClick(sender As Object, e As EventArgs) Handles ListBox1.DoubleClick
        ' With no selection SelectedIndex is -1, and indexing Items with it would throw.
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        ListBox2.Items.Add(ListBox1.Items(ListBox1.SelectedIndex))
    End Sub

    Private Sub ListBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox2.SelectedIndexChanged

    End Sub

    Private Sub ListBox2_DoubleClick(sender As Object, e As EventArgs) Handles ListBox2.DoubleClick
        If ListBox2.Items.Count < 1 Then Exit Sub
        If ListBox2.SelectedIndex < 0 Then Exit Sub
        ListBox2.Items.RemoveAt(ListBox2.SelectedIndex)
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Dim I As Integer
        Dim s As String

        System.IO.Directory.CreateDirectory(CartellaJalraTro & "\MACRO")
        If ListBox2.Items.Count < 1 Then Exit Sub
        ' Nothing is written for an empty macro or an empty name, though the folder has already
        ' been created above.
        If TextBox1.Text = "" Then Exit Sub
        For I = 0 To ListBox2.Items.Count - 1
            ' Each step ends with CRLF, so steps "01 ..." and "03 ..." give "01 ...\r\n03
            ' ...\r\n"; s starts as Nothing, which concatenation treats as an empty string.
            s = s & ListBox2.Items(I) & vbCrLf
        Next
        ' Append is False, so saving under an existing name replaces that file's contents.
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\MACRO\" & TextBox1.Text & ".MCR", s, False, System.Text.Encoding.ASCII)
        ListBox3.Items.Add(TextBox1.Text)


    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        ListBox2.Items.Clear()
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        ListBox2.Items.Add(ListBox1.Items(ListBox1.SelectedIndex))
    End Sub

    Private Sub ListBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox3.SelectedIndexChanged
        Dim T As String
        Dim a As Object
        Dim i As Integer

        T = My.Computer.FileSystem.ReadAllText(CartellaJalraTro & "\MACRO\" & ListBox3.Items(ListBox3.SelectedIndex) & ".MCR")
        a = Split(T, vbCrLf)
        ListBox2.Items.Clear()
        ' The saved text ends with CRLF, so Split yields one trailing empty element; for two steps
        ' UBound is 2 and the loop reads indices 0 and 1 only.
        For i = 0 To UBound(a) - 1
            ListBox2.Items.Add(a(i))
        Next

        ' Putting the loaded name back into TextBox1 means a later save overwrites the same file.
        TextBox1.Text = ListBox3.Items(ListBox3.SelectedIndex)

    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Dim I As Integer
        If ListBox2.Items.Count < 1 Then Exit Sub

        ' Called once before the whole macro, not between its steps.
        Call SalvaUndoRedo()
        For I = 0 To ListBox2.Items.Count - 1
            ' Steps run top to bottom in ListBox2 order, and each one works on whatever the step
            ' before it left behind.
            EseguiComando = ListBox2.Items(I)
            Eseguimacro()
        Next
    End Sub
#Region "MACRO"

    Sub Eseguimacro()
        ' Val reads the number of the step text's first field, so "01 Elimina Righe Vuote" runs
        ' case 1. Text with no leading number gives 0, and any code without a case does nothing.
        Select Case CInt(Val(Split(EseguiComando, " ")(0)))
            Case 1
                All2All.EliminaRigheVuote()
            Case 2
                All2All.EliminaSpaziEstremi()

            Case 3
                All2All.RimuoviVirgoleADestra()
            Case 4
                All2All.RimuoviVirgoleASinistra()

            Case 5
                All2All.EliminaVirgolette()

            Case 6
                All2All.RimuoviCampoADX()


            Case 7
                All2All.RimuoviCampoASX()


            Case 8
                All2All.EliminaSimboliDaPunti()


            Case 9
                All2All.EliminaToponimi()


            Case 10
                All2All.EliminaSimboli()


            Case 11
                All2All.AggiungiVirgoleADestra()

            Case 12
                All2All.AggiungiVirgoleASinistra()

            Case 14
                All2All.SpostaCampoADX()

            Case 15
                All2All.SpostaCampoASX()

            Case 16
                All2All.Nord_Est()

            Case 18
                All2All.SpostaCampoDXaSX()

            Case 19
                All2All.SpaziInVirgola()

            Case 20
                All2All.PuntoEVirgolaInVirgola()

            Case 21
                All2All.TabInVirgola()

            Case 22
                All2All.UnderscoreInVirgola()

            Case 23
                All2All.PipeInVirgola()

            Case 24
                All2All.PuntoInVirgola()

            Case 25
                All2All.TabInPunto()

            Case 26
                All2All.VirgolaInPipe()

            Case 27
                All2All.VirgolaInPunto()

            Case 28
                All2All.VirgolaInTab()

            Case 29
                All2All.Sostituisci2VirgoleCon1()

            Case 30
                All2All.Quota9999in0()

            Case 31
                All2All.TrimSuCampi()

            Case 32
                All2All.RicomponiDescrizione()


            Case 33
                All2All.RiordinoCrescente()

            Case 34
                All2All.RiordinoDecrescente()

            ' Code 35 is matched but runs nothing, the same as codes that have no case; no
            ' catalogue entry carries 35.
            Case 35

        End Select
    End Sub
#End Region

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        Dim indice As Integer
        Dim A As String

        ' The first item cannot move up, so an index of 0 or -1 exits. Selecting index 2 swaps it
        ' with index 1, and the selection then moves to 1.
        If ListBox2.SelectedIndex < 1 Then Exit Sub
        indice = ListBox2.SelectedIndex
        ' The selected item is held in A so the two items can swap without losing one.
        A = ListBox2.Items(indice)
        ListBox2.Items(indice) = ListBox2.Items(indice - 1)
        ListBox2.Items(indice - 1) = A
        ListBox2.SelectedIndex = indice - 1

    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        Dim indice As Integer
        Dim A As String

        If ListBox2.SelectedIndex < 0 Then Exit Sub
        ' The last item cannot move down; with 4 items, index 3 is greater than 2 and exits.
        If ListBox2.SelectedIndex > ListBox2.Items.Count - 2 Then Exit Sub
        indice = ListBox2.SelectedIndex
        A = ListBox2.Items(indice + 1)
        ListBox2.Items(indice + 1) = ListBox2.Items(indice)
        ListBox2.Items(indice) = A
        ' Moving the selection along with the item lets repeated clicks keep pushing the same step
        ' down.
        ListBox2.SelectedIndex = indice + 1

    End Sub
End Class
