' Shows the parcel rows of the current map extract, lets the user pick one or more of them and
' builds from them the pipe-separated "6|..." model lines whose layout depends on the shared
' TipologiaAutomatizzata value. Load filters the rows into ListBox1 and sets up the controls. Each
' selection change runs AggiornaListaparticelle, which fills ListBox3 and, for type 18 and the
' single-parcel types, writes the model into ListBox4 at once; for fusion and confirmation types a
' click on ListBox3 runs one of the CreaCensuario builders instead. Every builder leaves its lines
' in ListBox4 and mirrors them into the shared ModelloCensuario string. The archive buttons append
' to or overwrite Censuario.TXT under the resources folder, and the confirm button reloads that
' file, publishes it to LibrettoSplit.Censuario and sets ContinuaSiNo to 1 before closing.
Imports System.IO
Imports System.Text

Public Class Mappali

    ''' <summary>
    ''' Prepares the form from the shared extract data before it is shown: it fills the three parcel
    ''' lists, loads the preview image, adapts labels and lists to TipologiaAutomatizzata, and loads
    ''' the current archive into ListBox6.
    ''' </summary>
    Private Sub Mappali_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' CreateDirectory does nothing when the folder already exists, so it can run on every
        ' load; it makes sure the later writes of Censuario.TXT by the archive buttons have a
        ' folder to go into.
        Directory.CreateDirectory(CartellaJalraTro & "\risorse\Censuario\")
        'aggiunto richiesta
        TextBox1.Text = ""
        ' Leftovers from a previous showing are cleared before anything is filled.
        ListBox1.Items.Clear()
        ListBox2.Items.Clear()
        ListBox3.Items.Clear()
        Label5.Text = ""
        ' These three controls start hidden because only type 10 (CheckBox1) and type 25 (Label8
        ' with the TextBox2 lookup) reveal them in the filter below.
        CheckBox1.Visible = False
        Label8.Visible = False
        TextBox2.Visible = False
        Dim ImmaginePath As String
        Dim x As Object
        ' Each line of the extract's PARTICELLA text is one pipe-separated parcel row. The loop
        ' stops at UBound - 1, so the last element, which is empty when the text ends with a line
        ' break, is never added. Every row goes to ListBox2; ListBox1 only gets the rows the
        ' current type accepts.
        x = Split(LibrettoSplit.EstrattoPARTICELLA, vbNewLine)
        For i As Long = 0 To UBound(x) - 1
            ListBox2.Items.Add(x(i))
            ' Filter by type: 2 and 5 keep only rows containing "|ENTE URBANO", 6 and 14 keep only
            ' rows without it (InStr returns 0 when the text is absent), and every other value
            ' keeps all rows. Label5 set here may be overwritten by the second Select below, as
            ' happens for type 6.
            Select Case TipologiaAutomatizzata

                Case 1
                    ListBox1.Items.Add(x(i))
                Case 2
                    If InStr(x(i), "|ENTE URBANO") > 0 Then
                        ListBox1.Items.Add(x(i))
                    End If
                Case 5
                    Label5.Text = "Distacco Fabbricato <= 20 mq da EU"
                    If InStr(x(i), "|ENTE URBANO") > 0 Then
                        ListBox1.Items.Add(x(i))
                    End If
                Case 6
                    Label5.Text = "Distacco Fabbricato <= 20 mq da Terreni"
                    If InStr(x(i), "|ENTE URBANO") < 1 Then
                        ListBox1.Items.Add(x(i))
                    End If
                Case 10
                    ListBox1.Items.Add(x(i))
                    CheckBox1.Visible = True
                Case 11
                    ListBox1.Items.Add(x(i))
                Case 14
                    If InStr(x(i), "|ENTE URBANO") < 1 Then
                        ListBox1.Items.Add(x(i))
                    End If
                    Label5.Text = "Conferma Topografica"
                Case 15
                    ListBox1.Items.Add(x(i))
                Case 16
                    ListBox1.Items.Add(x(i))
                Case 18
                    ListBox1.Items.Add(x(i))
                Case 19
                    ListBox1.Items.Add(x(i))
                Case 20
                    ListBox1.Items.Add(x(i))
                Case 21
                    ListBox1.Items.Add(x(i))
                Case 25
                    ListBox1.Items.Add(x(i))
                    Label8.Visible = True
                    TextBox2.Visible = True
                Case Else
                    ListBox1.Items.Add(x(i))
            End Select
        Next
        ' The preview path is derived from the extract file name by replacing only the text after
        ' the last dot, e.g. "C:\Dati\F12.EMP" becomes "C:\Dati\F12.PNG". Label1 keeps this PNG
        ' path and several handlers later swap its extension back to EMP.
        x = Split(LibrettoSplit.EstrattoNomeCompleto, ".")
        x(UBound(x)) = "PNG"
        ImmaginePath = Join(x, ".")
        PictureBox1.Load(ImmaginePath)
        Label1.Text = ImmaginePath

        ' -1 marks the form as left without confirmation; only ToolStripButton1 sets it to 1, so
        ' closing through ToolStripButton3 or the window leaves -1 for whatever reads ContinuaSiNo
        ' after the form closes.
        ContinuaSiNo = -1
        ' The second pass sets the instruction labels and decides whether ListBox3 (the choice of
        ' resulting parcel) and ListBox4 (the generated model) are visible. Types 10, 14, 25 and
        ' 27 show ListBox3 because their model is built only when the user clicks an entry there.
        Select Case TipologiaAutomatizzata

            Case 1
                Label5.Text = "Demolizione Totale di Fabbricati"
                Label2.Visible = False
                ListBox3.Visible = False
                Label3.Text = "Seleziona una sola particella"
            Case 2
                Label5.Text = "Distacco di corte da EU"
                Label2.Visible = False
                ListBox3.Visible = False
                Label3.Text = "Seleziona una sola Particella"
            Case 5
                Label2.Visible = False
                ListBox3.Visible = False
                Label3.Text = "Seleziona una sola Particella"
                Label5.Text = "Distacco Fabbricato <= 20 mq da EU"
            Case 6
                Label2.Visible = False
                ListBox3.Visible = False
                Label3.Text = "Seleziona una sola Particella"
                Label5.Text = "Distacco Fabbricato <= 20 mq da NON EU"
            Case 10
                Label2.Text = "Indica il Lotto Proposto (da fusione)"
                Label3.Text = "Seleziona le Particelle per stralcio"
                Label2.Visible = True
                ListBox3.Visible = True
                Label4.Visible = True
                ListBox4.Visible = True
                Label5.Text = "Fusione / Accorpamento di Particelle"
            Case 11
                Label3.Text = "Seleziona una sola Particella"
                Label5.Text = "Demolizione Parziale di Fabbricati"
                Label2.Visible = False
                ListBox3.Visible = False
            Case 14
                Label2.Text = "Nuovo numero di Particella"
                Label3.Text = "Selezionare una sola Particella"
                Label2.Visible = True
                ListBox3.Visible = True
            Case 15
                Label3.Text = "Seleziona una sola Particella"
                Label2.Visible = False
                ListBox3.Visible = False
                Label4.Visible = True
                ListBox4.Visible = True
                Label5.Text = "Costruzione intera Particella"
            Case 16
                Label2.Visible = False
                Label3.Visible = True
                Label3.Text = "Seleziona una sola Particella"
                Label4.Visible = True
                ListBox4.Visible = True
                Label5.Text = "Ampliamento ad intera Particella"
            Case 18
                Label2.Visible = False
                Label3.Visible = True
                Label3.Text = "Seleziona una sola Particella"
                ListBox3.Visible = False
                Label4.Visible = True
                ListBox4.Visible = True
                Label5.Text = "Elimina linee Tratteggiate e Punteggiate"
            Case 19
                Label2.Visible = False
                Label3.Visible = True
                Label3.Text = "Seleziona una sola Particella"
                ListBox3.Visible = False
                Label4.Visible = True
                Label5.Text = "Variazione di Modesta Entità"
            Case 20
                Label2.Visible = False
                Label3.Visible = True
                Label3.Text = "Seleziona una sola Particella"
                ListBox3.Visible = False
                Label4.Visible = True
                ListBox4.Visible = True
                Label5.Text = "Costruzione <= 20 mq"
                CheckBox2.Visible = True
            Case 21
                Label2.Visible = False
                Label3.Visible = True
                Label3.Text = "Seleziona una sola Particella"
                ListBox3.Visible = False
                Label4.Visible = True
                ListBox4.Visible = True
                Label5.Text = "Variazione di Modesta Entità"
            Case 25
                Label2.Text = "Indica il Mappale Proposto (da fusione)"
                Label3.Text = "Seleziona le Particelle per stralcio"
                Label2.Visible = True
                ListBox3.Visible = True
                Label4.Visible = True
                ListBox4.Visible = True
                Label5.Text = "Fusione / Accorpamento di Particelle"
                CheckBox1.Visible = False
            Case 27
                Label2.Visible = True
                Label3.Text = "Seleziona una sola particella"
                Label3.Visible = True
                ListBox3.Visible = True
                Label4.Visible = True
                ListBox4.Visible = True
                CheckBox1.Visible = False
            Case Else
                Label2.Visible = False
                ListBox3.Visible = False
                Label4.Visible = False
                ListBox4.Visible = False
        End Select

        ' No usable row for this type: the user is told and the form is closed.
        If ListBox1.Items.Count < 1 Then
            MsgBox("Non sono state trovate Particelle valide nell'Estratto di Mappa!")
            Me.Close()
        End If
        ' With a single candidate the row is preselected and the lists are rebuilt at once, so no
        ' click is needed.
        If ListBox1.Items.Count = 1 Then
            ListBox1.SelectedIndex = 0
            AggiornaListaparticelle()
        End If

        ' ListBox6 shows what is already archived in Censuario.TXT, one line per item without the
        ' empty element after the final line break; when the file is absent the list stays empty.
        ListBox6.Items.Clear()
        If Dir(CartellaJalraTro & "\risorse\Censuario\Censuario.TXT") <> "" Then
            Dim CensuarioLibrettoxxx As String = My.Computer.FileSystem.ReadAllText(CartellaJalraTro & "\risorse\Censuario\Censuario.TXT")
            Dim CensuarioSPLIT As Object = Split(CensuarioLibrettoxxx, vbNewLine)
            For i As Long = 0 To UBound(CensuarioSPLIT) - 1
                ListBox6.Items.Add(CensuarioSPLIT(i))
            Next
        End If

        'fine modifica
    End Sub

    ''' <summary>
    ''' Leaves without confirming, so ContinuaSiNo keeps the -1 set in Load.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Me.Close()
        Me.Dispose()

    End Sub
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        ScattaUnaFoto()
    End Sub
    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        ' Sets each row in turn as SelectedIndex, then rebuilds once from whatever GetSelected
        ' reports instead of rebuilding per row.
        For i = 0 To ListBox1.Items.Count - 1
            ListBox1.SelectedIndex = CInt(i)
        Next
        AggiornaListaparticelle()
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        ' Clears every row's selection; the rebuild then finds no selected row, so TextBox1 and
        ' ParticelleAssociate end up empty.
        For i = 0 To ListBox1.Items.Count - 1
            ListBox1.SetSelected(CInt(i), False)
        Next
        AggiornaListaparticelle()
    End Sub
    ''' <summary>
    ''' Confirms the form. When Censuario.TXT exists, ListBox4 is replaced by the whole archive, so
    ''' the archived lines rather than the on-screen model become the result; without the file
    ''' ListBox4 keeps what the builders produced. ModelloCensuario and ParticelleAssociate are then
    ''' derived from ListBox4, checked, published to LibrettoSplit.Censuario, and ContinuaSiNo is
    ''' set to 1.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click

        If Dir(CartellaJalraTro & "\risorse\Censuario\Censuario.TXT") <> "" Then
            Dim CensuarioLibrettoxxx As String = My.Computer.FileSystem.ReadAllText(CartellaJalraTro & "\risorse\Censuario\Censuario.TXT")
            Dim CensuarioSPLIT As Object = Split(CensuarioLibrettoxxx, vbNewLine)
            ' The second line is the count line; its third field is rewritten with the number of
            ' record lines, i.e. all elements minus the header, the count line and the empty tail.
            ' Example: header, count line and six records ending in a line break split into nine
            ' elements, UBound 8, 8 - 2 = 6, written as "006".
            Dim SplitConta As Object = Split(CensuarioSPLIT(1), "|")
            SplitConta(2) = Format(UBound(CensuarioSPLIT) - 2, "000")
            CensuarioSPLIT(1) = Join(SplitConta, "|")
            ListBox4.Items.Clear()
            For i As Integer = 0 To UBound(CensuarioSPLIT) - 1
                ListBox4.Items.Add(CensuarioSPLIT(i))
            Next
        Else
            MsgBox("Censuario.TXT non trovato.")

        End If

        ' Both shared strings are rebuilt from ListBox4: every line goes into ModelloCensuario
        ' followed by a line break, and each line starting "6|O|" adds its trimmed third field to
        ' the comma list, e.g. "12   " and "15   " give "12,15" once the trailing comma is
        ' trimmed.
        ModelloCensuario = ""
        ParticelleAssociate = ""

        For i = 0 To ListBox4.Items.Count - 1
            ModelloCensuario = ModelloCensuario & ListBox4.Items(i) & vbNewLine
            'PARTICELLE
            If Mid(ListBox4.Items(i), 1, 4) = "6|O|" Then
                Dim splitCENSUARIO As Object = Split(ListBox4.Items(i), "|")
                ParticelleAssociate = ParticelleAssociate & Trim(splitCENSUARIO(2)) & ","
            End If
        Next
        ParticelleAssociate = ParticelleAssociate.Trim(",")
        ' ModelloCensuario is empty only when ListBox4 had no lines; the user is asked whether to
        ' go on.
        If ModelloCensuario = "" Then
            If MsgBox("Modello Censuario non presente!" & vbNewLine & "Proseguire ugualmente?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
        End If
        ' Without any "6|O|" line there is no parcel to report, so confirmation is refused and the
        ' form stays open.
        If ParticelleAssociate = "" Then
            MsgBox("Non ci sono Particelle Selezionate!")
            Exit Sub
        End If

        ' For TipologiaCensuario 10 at least six lines are needed; CreaCensuarioFusione with a
        ' real target and one merged parcel gives exactly that: header, count line, O and V for
        ' the kept parcel, O and S for the merged one.
        If ListBox4.Items.Count < 6 And TipologiaCensuario = 10 Then
            MsgBox("Fusione Particelle con almeno 2 Particelle!" & vbNewLine & "Seleziona Particella di Fusione!")
            Exit Sub
        End If

        LibrettoSplit.Censuario = ModelloCensuario

        ContinuaSiNo = 1
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' A click on a parcel rebuilds the selection text and the lists that depend on it.
    ''' </summary>
    Private Sub ListBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.Click
        AggiornaListaparticelle()

    End Sub
    ''' <summary>
    ''' Rebuilds everything that depends on ListBox1's selection. It first gathers field 2 of each
    ''' selected row into a comma list shown in TextBox1 and stored in ParticelleAssociate, then
    ''' branches on TipologiaAutomatizzata: fusion and confirmation types only prepare candidates in
    ''' ListBox3 and wait for a click there, while type 18 and the single-parcel types write the
    ''' model lines into ListBox4 and ModelloCensuario straight away. Several branches test TextBox1
    ''' for a comma, so it must be set before the Select.
    ''' </summary>
    Public Sub AggiornaListaparticelle()
        Dim x As Object
        Dim CSV As Object
        Dim conti As String
        ' x is the shared Qualita table split into lines; rows are looked up in it by substring,
        ' and characters 22 to 24 of the first matching line give the three-character quality
        ' code.
        x = Split(Qualita, vbNewLine)
        For i = 0 To ListBox1.Items.Count - 1
            If ListBox1.GetSelected(CInt(i)) = True Then
                ' Rows are pipe-separated; this method and the builders read field 2 as the parcel
                ' number, field 3 as a code that is blanked for qualities above 129, field 4 as
                ' the key looked up in Qualita, field 5 as the area and field 9 as the value
                ' copied into the flag column. Example: selected rows 12 and 15 give ",12,15",
                ' trimmed to "12,15".
                CSV = Split(ListBox1.Items(CInt(i)), "|")
                conti = conti & "," & CSV(2)
            End If
        Next
        If conti <> "" Then conti = conti.Trim(",")
        TextBox1.Text = conti
        ParticelleAssociate = conti
        ' ListBox4 is emptied first so no earlier model survives a selection change; only the
        ' branches that build a model refill it.
        ListBox4.Items.Clear()
        Select Case TipologiaAutomatizzata
            Case 2
                MsgBox("Questa casistica non permette la redazione automatica del Modello Censuario in quanto non si conosce a priori la Proposta di Aggiornamento!")
            Case 10
                ' Fusion: ListBox3 offers the placeholder row numbered AAA, which makes
                ' CreaCensuarioFusione point every selected row at "AAA", followed by the selected
                ' urban rows as existing targets; with CheckBox1 ticked only the placeholder is
                ' offered.
                ListBox3.Items.Clear()
                ListBox3.Items.Add("6|PARTICELLA|AAA|00|ENTE URBANO |")
                If CheckBox1.Checked = False Then
                    For i = 0 To ListBox1.Items.Count - 1
                        If ListBox1.GetSelected(CInt(i)) = True Then
                            If InStr(ListBox1.Items(i), "|ENTE URBANO") > 0 Then
                                ListBox3.Items.Add(ListBox1.Items(i))
                            End If
                        End If
                    Next

                End If
            ' Every selected row is a candidate target and the one with the largest area in field
            ' 5 is preselected. Example: areas 120, 340 and 340 give mapLarg 340, and the first
            ' 340 row is chosen because the second loop stops at the first equal value. The model
            ' itself is still built only from ListBox3_Click.
            Case 25
                ListBox3.Items.Clear()
                Dim mapLarg As Long = 0
                Dim Pxx As String
                For i = 0 To ListBox1.Items.Count - 1
                    If ListBox1.GetSelected(CInt(i)) = True Then
                        Pxx = ListBox1.Items(CInt(i))
                        Dim VSx As Object = Split(Pxx, "|")
                        If Val(VSx(5)) > mapLarg Then mapLarg = Val(VSx(5))
                        ListBox3.Items.Add(ListBox1.Items(CInt(i)))
                    End If
                Next
                For i As Long = 0 To ListBox3.Items.Count - 1
                    Pxx = ListBox3.Items(CInt(i))
                    Dim VSx As Object = Split(Pxx, "|")
                    If Val(VSx(5)) = mapLarg Then
                        ListBox3.SelectedIndex = CInt(i)
                        Exit For
                    End If
                Next
            ' Same largest-area preselection as type 25, but only after checking that TextBox1
            ' holds a single number; a comma means more than one parcel, and the rebuild stops
            ' with ListBox4 left empty.
            Case 27
                If InStr(TextBox1.Text, ",") > 0 Then
                    MsgBox("Selezionare UN solo Mappale!")
                    Exit Sub
                End If
                ListBox3.Items.Clear()
                Dim mapLarg As Long = 0
                Dim Pxx As String
                For i = 0 To ListBox1.Items.Count - 1
                    If ListBox1.GetSelected(CInt(i)) = True Then
                        Pxx = ListBox1.Items(CInt(i))
                        Dim VSx As Object = Split(Pxx, "|")
                        If Val(VSx(5)) > mapLarg Then mapLarg = Val(VSx(5))
                        ListBox3.Items.Add(ListBox1.Items(CInt(i)))
                    End If
                Next
                For i As Long = 0 To ListBox3.Items.Count - 1
                    Pxx = ListBox3.Items(CInt(i))
                    Dim VSx As Object = Split(Pxx, "|")
                    If Val(VSx(5)) = mapLarg Then
                        ListBox3.SelectedIndex = CInt(i)
                        Exit For
                    End If
                Next
            ' Single parcel only. ListBox3 gets just the AAA placeholder, which steers
            ' CreaCensuarioConferma into its branch with a blank primary number, and the labels
            ' switch to ask for the resulting parcel.
            Case 14
                If InStr(TextBox1.Text, ",") > 0 Then
                    MsgBox("Selezionare UN solo Mappale!")
                    Exit Sub
                End If
                ListBox3.Items.Clear()
                ListBox3.Items.Add("6|PARTICELLA|AAA|00|ENTE URBANO |")
                Label2.Visible = True
                ListBox3.Visible = True
                Label2.Text = "Indica la Particella risultante"
                Label4.Visible = True
                ListBox4.Visible = True
            ' Builds the model directly from every selected row: a header, a count line with two
            ' lines per row (three rows give "006"), then an O and a V line per row, both carrying
            ' the literal 282 in the quality column.
            Case 18
                Label4.Visible = True
                ListBox4.Visible = True
                ListBox3.Items.Clear()
                For i = 0 To ListBox1.Items.Count - 1
                    If ListBox1.GetSelected(CInt(i)) = True Then
                        ListBox3.Items.Add(ListBox1.Items(CInt(i)))
                    End If
                Next
                ListBox4.Items.Clear()
                If ListBox3.Items.Count > 0 Then
                    ListBox4.Items.Add("6|Dati per aggiornare il D.B. Censuario dell'Ufficio Tecnico Erariale|")
                    ListBox4.Items.Add("6|3SPC |" & Format(ListBox3.Items.Count * 2, "000") & "|                                                         |")
                    For i = 0 To ListBox3.Items.Count - 1
                        ' Appending "SN|" before splitting guarantees an index 9: a row
                        ' "0|1|2|3|4|5|6|7|8|" gets "SN" there, while a row that already has a
                        ' field 9 keeps its own value.
                        Dim split1 As Object = Split(ListBox3.Items(i) & "SN|", "|")
                        Dim par As String = split1(2)
                        Dim mq As Long = Val(split1(5))
                        Dim ctrl As String = split1(3)
                        Dim cont As String = split1(4)
                        Dim ut As String = split1(9)
                        ' This local hides the shared Qualita only inside this branch; x was split
                        ' from the shared text before, so the lookup table is not affected.
                        Dim Qualita As String
                        For gg As Long = 0 To UBound(x) - 1
                            If InStr(x(gg), cont) Then
                                Qualita = Mid(x(gg), 22, 3)
                                Exit For
                            End If
                        Next
                        ' A text comparison; with the three-character slice taken above it orders
                        ' like numbers when both sides are three digits, e.g. "130" > "129".
                        If Qualita > "129" Then ctrl = "  "
                        ' Fixed-width columns: the parcel number is padded to five characters
                        ' ("12" becomes "12   ") and the area to nine digits (1520 becomes
                        ' "000001520").
                        ListBox4.Items.Add("6|O|" & Mid(par & "     ", 1, 5) & "|000|  |     |" & Format(mq, "000000000") & "|" & ut & "|  |     |282|  |                 |")
                        ListBox4.Items.Add("6|V|" & Mid(par & "     ", 1, 5) & "|000|  |     |" & Format(mq, "000000000") & "|" & ut & "|  |     |282|  |                 |")
                    Next
                    ' The shared string mirrors ListBox4 line by line, each line followed by a
                    ' line break.
                    ModelloCensuario = ""
                    'MODIFICATA
                    For i = 0 To ListBox4.Items.Count - 1
                        ModelloCensuario = ModelloCensuario & ListBox4.Items(i) & vbNewLine
                    Next
                End If

            ' Single-parcel types. After refusing more than one number, the selected row goes into
            ' ListBox3 and one of five record patterns is chosen: type 5, type 6, type 20 with
            ' CheckBox2 ticked, a row whose looked-up quality is 282 (except type 1), or the
            ' general case. contapart counts the record lines produced, and contaLettera letters
            ' the new C lines a, b with matching codes AAA, AAB.
            Case 1, 5, 6, 11, 15, 16, 19, 20, 21
                If InStr(TextBox1.Text, ",") > 0 Then
                    MsgBox("Selezionare UN solo Mappale!")
                    Exit Sub
                End If
                Dim Qualita As String
                Dim parPrimaria As String = ""
                Dim contapart As Long = 0
                Dim contaLettera As Integer
                ListBox3.Items.Clear()
                For i = 0 To ListBox1.Items.Count - 1
                    If ListBox1.GetSelected(CInt(i)) = True Then
                        ListBox3.Items.Add(ListBox1.Items(CInt(i)))
                    End If
                Next
                ListBox4.Items.Clear()

                Label4.Visible = True
                ListBox4.Visible = True
                ListBox3.Items.Clear()
                For i = 0 To ListBox1.Items.Count - 1
                    If ListBox1.GetSelected(CInt(i)) = True Then
                        ListBox3.Items.Add(ListBox1.Items(CInt(i)))
                    End If
                Next
                ListBox4.Items.Clear()
                If ListBox3.Items.Count > 0 Then
                    For i = 0 To ListBox3.Items.Count - 1
                        ' Same "SN|" padding as in type 18, so index 9 always exists.
                        Dim split1 As Object = Split(ListBox3.Items(i) & "SN|", "|")
                        Dim par As String = split1(2)
                        Dim mq As Long = Val(split1(5))
                        Dim ctrl As String = split1(3)
                        Dim cont As String = split1(4)
                        Dim ut As String = split1(9)
                        ' Only the first Qualita line containing the row's field 4 counts. Once a
                        ' match is found, CheckBox2 is hidden and unticked for every type but 20;
                        ' for type 20 it stays as the user set it.
                        For gg As Long = 0 To UBound(x) - 1
                            If InStr(x(gg), cont) Then
                                Qualita = Mid(x(gg), 22, 3)
                                If TipologiaAutomatizzata <> 20 Then
                                    CheckBox2.Visible = False
                                    CheckBox2.Checked = False
                                End If
                                Exit For
                            End If
                        Next
                        If Qualita > "129" Then ctrl = "  "
                        QualitaParticellaOriginaria = Qualita
                        If TipologiaAutomatizzata = 5 Then
                            '5CONFERMA NC NO PUNTI FIDUCIALI
                            Dim tipol5 As String = TextBox1.Text
                            ' Finds in Estratto7 the line whose fourth-from-last field equals the
                            ' parcel number plus "+", and takes the second-from-last field as
                            ' mq17. Example: "x|12+|y|85|" splits into five elements, UBound 4, so
                            ' index 1 is "12+" and index 3 is "85". Without a match mq17 is not
                            ' assigned here.
                            CSV = Split(LibrettoSplit.Estratto7, vbNewLine)
                            Dim test As Object
                            Dim mq17 As Long
                            For gg As Long = 0 To UBound(CSV) - 1
                                test = Split(CSV(gg), "|")
                                If test(UBound(test) - 3) = tipol5 & "+" Then
                                    mq17 = Val(test(UBound(test) - 1))
                                    Exit For
                                End If
                            Next
                            ' Three record lines: O with the full area, V with area mq17 and flag
                            ' SN, and C with the rest of the area, e.g. 500 and 85 give a C area
                            ' of 415, written "000000415".
                            contapart = 3
                            parPrimaria = parPrimaria & "6|O|" & Mid(par & "     ", 1, 5) & "|000|  |     |" & Format(mq, "000000000") & "|" & ut & "|  |     |282|  |                 |" & vbNewLine
                            ut = "SN"
                            parPrimaria = parPrimaria & "6|V|" & Mid(par & "     ", 1, 5) & "|000|  |     |" & Format(mq17, "000000000") & "|" & ut & "|  |     |000|  |                 |" & vbNewLine
                            parPrimaria = parPrimaria & "6|C|     |000|a |AAA  |" & Format(mq - mq17, "000000000") & "|" & ut & "|  |     |282|  |                 |" & vbNewLine
                        ElseIf TipologiaAutomatizzata = 6 Then
                            '6CONFERMA NC NO PUNTI FIDUCIALI
                            Dim tipol5 As String = TextBox1.Text
                            CSV = Split(LibrettoSplit.Estratto7, vbNewLine)
                            Dim test As Object
                            Dim mq17 As Long
                            For gg As Long = 0 To UBound(CSV) - 1
                                test = Split(CSV(gg), "|")
                                If test(UBound(test) - 3) = tipol5 & "+" Then
                                    mq17 = Val(test(UBound(test) - 1))
                                    Exit For
                                End If
                            Next
                            ' Four lines: O and a zeroed S line for the parcel, then two C lines,
                            ' a/AAA with the area minus mq17 and b/AAB with mq17 and quality 282;
                            ' Chr(97 + n) and Chr(65 + n) turn contaLettera 0 and 1 into a, A and
                            ' b, B.
                            contapart = 4
                            parPrimaria = parPrimaria & "6|O|" & Mid(par & "     ", 1, 5) & "|000|  |     |" & Format(mq, "000000000") & "|" & ut & "|  |     |" & Qualita & "|" & ctrl & "|                 |" & vbNewLine
                            parPrimaria = parPrimaria & "6|S|" & Mid(par & "     ", 1, 5) & "|000|  |     |000000000|  |  |     |000|  |                 |" & vbNewLine
                            ut = "SN"
                            parPrimaria = parPrimaria & "6|C|     |000|" & Chr(97 + contaLettera) & " |AA" & Chr(65 + contaLettera) & "  |" & Format(mq - mq17, "000000000") & "|" & ut & "|  |     |" & Qualita & "|" & ctrl & "|                 |" & vbNewLine
                            contaLettera += 1
                            parPrimaria = parPrimaria & "6|C|     |000|" & Chr(97 + contaLettera) & " |AA" & Chr(65 + contaLettera) & "  |" & Format(mq17, "000000000") & "|" & ut & "|  |     |282|  |                 |" & vbNewLine
                        ElseIf TipologiaAutomatizzata = 20 And CheckBox2.Checked = True Then
                            '20CONFERMA NC NO PUNTI FIDUCIALI
                            Dim tipol5 As String = TextBox1.Text
                            CSV = Split(LibrettoSplit.Estratto7, vbNewLine)
                            Dim test As Object
                            Dim mq17 As Long
                            For gg As Long = 0 To UBound(CSV) - 1
                                test = Split(CSV(gg), "|")
                                If test(UBound(test) - 3) = tipol5 & "+" Then
                                    mq17 = Val(test(UBound(test) - 1))
                                    Exit For
                                End If
                            Next
                            contapart = 4
                            ' The area found in Estratto7 is replaced by the integer part of the
                            ' shared AreaGauss, e.g. 18.7 becomes 18; the two checks below only
                            ' warn, and the lines are built anyway.
                            mq17 = Int(AreaGauss)
                            If mq17 > 20 Then
                                MsgBox("La nuova costruzione supera i 20 mq." & vbNewLine & "Il Tipo necessita dell'utilizzo dei Punti Fiduciali!")
                            End If
                            ' A floating division: a parcel of 250 with a building of 18 gives
                            ' about 13.9, above 10, so the warning appears.
                            If ((mq / mq17) > 10) Then
                                MsgBox("L'area della particella è maggiore di 10 volte quella del fabbricato")
                            End If
                            parPrimaria = parPrimaria & "6|O|" & Mid(par & "     ", 1, 5) & "|000|  |     |" & Format(mq, "000000000") & "|" & ut & "|  |     |" & Qualita & "|" & ctrl & "|                 |" & vbNewLine
                            parPrimaria = parPrimaria & "6|S|" & Mid(par & "     ", 1, 5) & "|000|  |     |000000000|  |  |     |000|  |                 |" & vbNewLine
                            ut = "SN"
                            parPrimaria = parPrimaria & "6|C|     |000|" & Chr(97 + contaLettera) & " |AA" & Chr(65 + contaLettera) & "  |" & Format(mq - mq17, "000000000") & "|" & ut & "|  |     |" & Qualita & "|" & ctrl & "|                 |" & vbNewLine
                            contaLettera += 1
                            parPrimaria = parPrimaria & "6|C|     |000|" & Chr(97 + contaLettera) & " |AA" & Chr(65 + contaLettera) & "  |" & Format(mq17, "000000000") & "|" & ut & "|  |     |282|  |                 |" & vbNewLine
                        ElseIf Qualita = "282" And TipologiaAutomatizzata <> 1 Then
                            contapart += 2
                            parPrimaria = parPrimaria & "6|O|" & Mid(par & "     ", 1, 5) & "|000|  |     |" & Format(mq, "000000000") & "|" & ut & "|  |     |282|  |                 |" & vbNewLine
                            ut = "SN"
                            parPrimaria = parPrimaria & "6|V|" & Mid(par & "     ", 1, 5) & "|000|  |     |" & Format(mq, "000000000") & "|" & ut & "|  |     |282|  |                 |" & vbNewLine
                            Select Case TipologiaAutomatizzata
                                Case 11, 15, 16, 18, 19, 20, 21
                                    LibrettoSplit.LibrettoTipologiaPregeo = "TM"
                            End Select

                        Else
                            ' General case, three lines: O with the row's own quality and code, a
                            ' zeroed S line, and one lettered C line with the full area and
                            ' quality 282.
                            contapart += 3
                            parPrimaria = parPrimaria & "6|O|" & Mid(par & "     ", 1, 5) & "|000|  |     |" & Format(mq, "000000000") & "|" & ut & "|  |     |" & Qualita & "|" & ctrl & "|                 |" & vbNewLine
                            parPrimaria = parPrimaria & "6|S|" & Mid(par & "     ", 1, 5) & "|000|  |     |000000000|  |  |     |000|  |                 |" & vbNewLine
                            ut = "SN"
                            parPrimaria = parPrimaria & "6|C|     |000|" & Chr(97 + contaLettera) & " |AA" & Chr(65 + contaLettera) & "  |" & Format(mq, "000000000") & "|" & ut & "|  |     |282|  |                 |" & vbNewLine
                            contaLettera += 1
                            Select Case TipologiaAutomatizzata
                                Case 11, 15, 16, 18, 19, 20, 21
                                    LibrettoSplit.LibrettoTipologiaPregeo = "MC"
                            End Select
                        End If
                    Next
                    ' The count line carries contapart as three digits; type 5 uses the code 51FTP
                    ' and the others 3SPC. Example: the general branch with one row gives "6|3SPC
                    ' |003|".
                    If TipologiaAutomatizzata = 5 Then
                        ModelloCensuario = "6|Dati per aggiornare il D.B. Censuario dell'Ufficio Tecnico Erariale|" & vbNewLine & "6|51FTP|" & Format(contapart, "000") & "|                                                         |" & vbNewLine & parPrimaria
                    ElseIf TipologiaAutomatizzata = 6 Then
                        ModelloCensuario = "6|Dati per aggiornare il D.B. Censuario dell'Ufficio Tecnico Erariale|" & vbNewLine & "6|3SPC |" & Format(contapart, "000") & "|                                                         |" & vbNewLine & parPrimaria
                    ElseIf TipologiaAutomatizzata = 27 Then
                    Else
                        ModelloCensuario = "6|Dati per aggiornare il D.B. Censuario dell'Ufficio Tecnico Erariale|" & vbNewLine & "6|3SPC |" & Format(contapart, "000") & "|                                                         |" & vbNewLine & parPrimaria
                    End If
                    ' ModelloCensuario ends with a line break, so the final empty element is
                    ' skipped when refilling ListBox4, and the string is then rebuilt from the
                    ' list so both hold the same lines.
                    CSV = Split(ModelloCensuario, vbNewLine)
                    ListBox4.Items.Clear()
                    For i = 0 To UBound(CSV) - 1
                        ListBox4.Items.Add(CSV(i))
                    Next
                    ModelloCensuario = ""
                    For i = 0 To ListBox4.Items.Count - 1
                        ModelloCensuario = ModelloCensuario & ListBox4.Items(i) & vbNewLine
                    Next
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Opens the EMP file beside the shown image in an external program; the quotes keep a path
    ''' with spaces as one argument, and ChangeExtension swaps only the last extension.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        System.Diagnostics.Process.Start("RenlaTia.exe", ControlChars.Quote & System.IO.Path.ChangeExtension(Label1.Text, "EMP") & ControlChars.Quote)
    End Sub

    ''' <summary>
    ''' Any selection in ListBox2 opens the extract's EMP file in Notepad; the clicked row itself is
    ''' not used. The path is built as in Load, replacing the text after the last dot.
    ''' </summary>
    Private Sub ListBox2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox2.SelectedIndexChanged
        Dim FilePath As String = Label1.Text
        Dim FilePathSegmentato As Object = Split(FilePath, ".")
        FilePathSegmentato(UBound(FilePathSegmentato)) = "EMP"
        FilePath = Join(FilePathSegmentato, ".")
        System.Diagnostics.Process.Start("NOTEPAD.EXE", FilePath)
    End Sub

    ''' <summary>
    ''' Choosing the resulting parcel runs the builder for the current type. Fusion types 10 and 25
    ''' first require a comma in TextBox1, i.e. at least two selected parcels.
    ''' </summary>
    Private Sub ListBox3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox3.Click

        Select Case TipologiaAutomatizzata
            Case 10
                If InStr(TextBox1.Text, ",") < 1 Then
                    MsgBox("La fusione prevede almeno 2 Particelle!")
                    Exit Sub
                End If
                CreaCensuarioFusione()
            Case 25
                If InStr(TextBox1.Text, ",") < 1 Then
                    MsgBox("La fusione prevede almeno 2 Particelle!")
                    Exit Sub
                End If
                CreaCensuarioFusioneTerreni()
            Case 27
                CreaCensuarioRT()
            Case 14
                CreaCensuarioConferma()
            Case Else
                CreaCensuarioFusione()
        End Select
    End Sub
    ''' <summary>
    ''' Builds a fixed model for the row at ListBox1.SelectedIndex, the lowest selected index:
    ''' header, an M31FU count line of 002, then O and V lines with the same area, flag and quality.
    ''' Field 4 is replaced by the last three characters of the first Qualita line containing it,
    ''' and a field 3 of "00" is written as two spaces.
    ''' </summary>
    Public Sub CreaCensuarioRT()
        Dim x As Object
        Dim CSV As Object
        x = Split(Qualita, vbNewLine)
        ListBox4.Items.Clear()
        ListBox4.Items.Add("6|Dati per aggiornare il D.B. Censuario dell'Ufficio Tecnico Erariale|")
        CSV = Split(ListBox1.Items(ListBox1.SelectedIndex), "|")
        ListBox4.Items.Add("6|M31FU|002|                                                         |")
        Dim parPrimaria As String = CSV(2)
        Dim mq As Long = CSV(5)
        Dim UT As String = CSV(9)
        Dim CTRL As String = CSV(4)
        Dim ICONT As String = CSV(3)
        If ICONT = "00" Then ICONT = "  "
        For gg As Long = 0 To UBound(x) - 1
            If InStr(x(gg), CTRL) > 0 Then
                CTRL = Microsoft.VisualBasic.Right(x(gg), 3)
                Exit For
            End If
        Next
        ListBox4.Items.Add("6|O|" & Mid(parPrimaria & "     ", 1, 5) & "|000|  |     |" & Format(mq, "000000000") & "|" & UT & "|  |     |" & CTRL & "|" & ICONT & "|                 |")
        ListBox4.Items.Add("6|V|" & Mid(parPrimaria & "     ", 1, 5) & "|000|  |     |" & Format(mq, "000000000") & "|" & UT & "|  |     |" & CTRL & "|" & ICONT & "|                 |")
        ModelloCensuario = ""
        For i = 0 To ListBox4.Items.Count - 1
            ModelloCensuario = ModelloCensuario & ListBox4.Items(i) & vbNewLine
        Next
    End Sub
    ''' <summary>
    ''' Builds the model once a target is picked in ListBox3. The first selected ListBox3 row is the
    ''' target and every other selected ListBox1 row goes to ListBox5 as a secondary. With the AAA
    ''' placeholder each secondary gets O, S and a lettered C line; otherwise the target keeps its
    ''' number with an O line and a V line of quality 282, and each secondary gets O and an S line
    ''' pointing at it.
    ''' </summary>
    Public Sub CreaCensuarioConferma()
        Dim x As Object
        Dim CSV As Object
        x = Split(Qualita, vbNewLine)
        ' Stays a single space when nothing in ListBox3 is selected.
        Dim FusioneDestra As String = " "
        For i = 0 To ListBox3.Items.Count - 1
            If ListBox3.GetSelected(CInt(i)) = True Then
                FusioneDestra = ListBox3.Items(CInt(i))
                Exit For
            End If
        Next
        ListBox5.Items.Clear()
        For i = 0 To ListBox1.Items.Count - 1
            If ListBox1.GetSelected(CInt(i)) = True Then
                ' Rows are compared as whole strings, so the target row is left out of the
                ' secondaries.
                If Not ListBox1.Items(CInt(i)) = FusioneDestra Then
                    ListBox5.Items.Add(ListBox1.Items(CInt(i)))
                End If
            End If
        Next
        ListBox4.Items.Clear()
        If InStr(FusioneDestra, "|AAA|") > 0 Then
            ' Three lines per secondary, so two secondaries give the count "006".
            Dim Ncont As Long = ListBox5.Items.Count * 3
            ListBox4.Items.Add("6|Dati per aggiornare il D.B. Censuario dell'Ufficio Tecnico Erariale|")
            ListBox4.Items.Add("6|3SPC |" & Format(Ncont, "000") & "|                                                         |")
            ' With the placeholder the S lines carry five spaces where the primary number goes.
            Dim parPrimaria As String = "   "
            For i = 0 To ListBox5.Items.Count - 1
                CSV = Split(ListBox5.Items(i), "|")
                Dim parSecondaria As String = CSV(2)
                Dim parSecoMq As Long = Val(CSV(5))
                Dim parSecoProprieta As String = CSV(3)
                Dim parSecoCategoria As String = CSV(4)
                Dim parSecoCtrlCambio As String = CSV(9)
                Dim parSecoQualita As String
                For gg As Long = 0 To UBound(x) - 1
                    If InStr(x(gg), parSecoCategoria) Then
                        parSecoQualita = Mid(x(gg), 22, 3)
                        Exit For
                    End If
                Next
                If parSecoQualita > "129" Then parSecoProprieta = "  "
                ListBox4.Items.Add("6|O|" & Mid(parSecondaria & "     ", 1, 5) & _
                             "|000|  |     |" & Format(parSecoMq, "000000000") & "|" & parSecoCtrlCambio & "|  |     |" & parSecoQualita & "|" & parSecoProprieta & "|                 |")
                ListBox4.Items.Add("6|S|" & Mid(parSecondaria & "     ", 1, 5) & "|000|  |     |000000000|  |  |" & Mid(parPrimaria & "     ", 1, 5) & "|000|  |                 |")
                parSecoCtrlCambio = "SN"
                ' Letters follow the secondary's index i: the first gets "a |AAA  ", the second "b
                ' |AAB  ".
                ListBox4.Items.Add("6|C|     |000|" & _
                                   Chr(97 + i) & " |AA" & Chr(65 + i) & "  |" & Format(parSecoMq, "000000000") & "|" & parSecoCtrlCambio & "|  |     |282|  |                 |")
            Next
            ModelloCensuario = ""
            For i = 0 To ListBox4.Items.Count - 1
                ModelloCensuario = ModelloCensuario & ListBox4.Items(i) & vbNewLine
            Next
        Else

            Dim parPrimaria As String = "   "
            ' The count line states 002 here, matching the O and V lines of the kept parcel.
            Dim Ncont As Long = 2
            CSV = Split(FusioneDestra, "|")
            parPrimaria = CSV(2)
            Dim parSecoMq As Long = Val(CSV(5))
            Dim parSecoCtrlCambio As String = CSV(9)
            Dim parSecoProprieta As String = CSV(3)
            Dim parSecoCategoria As String = CSV(4)
            Dim parSecoQualita As String
            For gg As Long = 0 To UBound(x) - 1
                If InStr(x(gg), parSecoCategoria) Then
                    parSecoQualita = Mid(x(gg), 22, 3)
                    Exit For
                End If
            Next
            If parSecoQualita > "129" Then parSecoProprieta = "  "

            'Non mette più AAA ma tiene la PRIMA

            ListBox4.Items.Add("6|Dati per aggiornare il D.B. Censuario dell'Ufficio Tecnico Erariale|")
            ListBox4.Items.Add("6|3SPC |" & Format(Ncont, "000") & "|                                                         |")
            ListBox4.Items.Add("6|O|" & Mid(parPrimaria & "     ", 1, 5) & _
            "|000|  |     |" & Format(parSecoMq, "000000000") & "|" & parSecoCtrlCambio & "|  |     |" & parSecoQualita & "|" & parSecoProprieta & "|                 |")
            ' The V line carries quality 282 and a blank code column, whatever the kept parcel's
            ' own quality.
            parSecoQualita = "282"
            ListBox4.Items.Add("6|V|" & Mid(parPrimaria & "     ", 1, 5) & _
            "|000|  |     |" & Format(parSecoMq, "000000000") & "|" & parSecoCtrlCambio & "|  |     |" & parSecoQualita & "|  |                 |")

            Dim parSecondaria As String
            For i = 0 To ListBox5.Items.Count - 1
                CSV = Split(ListBox5.Items(i), "|")
                parSecondaria = CSV(2)
                parSecoMq = Val(CSV(5))
                parSecoProprieta = CSV(3)
                parSecoCategoria = CSV(4)
                For gg As Long = 0 To UBound(x) - 1
                    If InStr(x(gg), parSecoCategoria) Then
                        parSecoQualita = Mid(x(gg), 22, 3)
                        Exit For
                    End If
                Next
                If parSecoQualita > "129" Then parSecoProprieta = "  "
                ListBox4.Items.Add("6|O|" & Mid(parSecondaria & "     ", 1, 5) & _
                             "|000|  |     |" & Format(parSecoMq, "000000000") & "|SN|  |     |" & parSecoQualita & "|" & parSecoProprieta & "|                 |")
                ' Each secondary's S line carries "A " and the kept parcel's five-character
                ' number, linking the two.
                ListBox4.Items.Add("6|S|" & Mid(parSecondaria & "     ", 1, 5) & "|000|  |     |000000000|  |A |" & Mid(parPrimaria & "     ", 1, 5) & "|000|  |                 |")
            Next
            ModelloCensuario = ""
            For i = 0 To ListBox4.Items.Count - 1
                ModelloCensuario = ModelloCensuario & ListBox4.Items(i) & vbNewLine
            Next

        End If
    End Sub
    ''' <summary>
    ''' Fusion model for type 10 and the fallback of ListBox3_Click. Target and secondaries are
    ''' split as in CreaCensuarioConferma. With the AAA placeholder each secondary gets an O line
    ''' and an S line pointing at "AAA  ", two lines each; with a real target its own O and V lines
    ''' are added, so Ncont is secondaries * 2 + 2, e.g. two secondaries give "006".
    ''' </summary>
    Public Sub CreaCensuarioFusione()
        Dim x As Object
        Dim CSV As Object
        x = Split(Qualita, vbNewLine)
        Dim FusioneDestra As String = " "
        For i = 0 To ListBox3.Items.Count - 1
            If ListBox3.GetSelected(CInt(i)) = True Then
                FusioneDestra = ListBox3.Items(CInt(i))
                Exit For
            End If
        Next
        ListBox5.Items.Clear()
        For i = 0 To ListBox1.Items.Count - 1
            If ListBox1.GetSelected(CInt(i)) = True Then
                If Not ListBox1.Items(CInt(i)) = FusioneDestra Then
                    ListBox5.Items.Add(ListBox1.Items(CInt(i)))
                End If
            End If
        Next
        ListBox4.Items.Clear()
        If InStr(FusioneDestra, "|AAA|") > 0 Then
            Dim Ncont As Long = ListBox5.Items.Count * 2
            ListBox4.Items.Add("6|Dati per aggiornare il D.B. Censuario dell'Ufficio Tecnico Erariale|")
            ListBox4.Items.Add("6|3SPC |" & Format(Ncont, "000") & "|                                                         |")
            Dim parPrimaria As String = "AAA"
            For i = 0 To ListBox5.Items.Count - 1
                CSV = Split(ListBox5.Items(i), "|")
                Dim parSecondaria As String = CSV(2)
                Dim parSecoMq As Long = Val(CSV(5))
                Dim parSecoProprieta As String = CSV(3)
                Dim parSecoCategoria As String = CSV(4)
                Dim parSecoCtrlCambio As String = CSV(9)
                Dim parSecoQualita As String
                For gg As Long = 0 To UBound(x) - 1
                    If InStr(x(gg), parSecoCategoria) Then
                        parSecoQualita = Mid(x(gg), 22, 3)
                        Exit For
                    End If
                Next
                ' Val makes this a numeric comparison: a quality of 130 blanks the field-3 code,
                ' 129 keeps it.
                If Val(parSecoQualita) > 129 Then parSecoProprieta = "  "
                ListBox4.Items.Add("6|O|" & Mid(parSecondaria & "     ", 1, 5) & _
                             "|000|  |     |" & Format(parSecoMq, "000000000") & "|" & parSecoCtrlCambio & "|  |     |" & parSecoQualita & "|" & parSecoProprieta & "|                 |")
                ListBox4.Items.Add("6|S|" & Mid(parSecondaria & "     ", 1, 5) & "|000|  |     |000000000|  |A |" & Mid(parPrimaria & "     ", 1, 5) & "|000|  |                 |")
            Next
            ModelloCensuario = ""
            For i = 0 To ListBox4.Items.Count - 1
                ModelloCensuario = ModelloCensuario & ListBox4.Items(i) & vbNewLine
            Next
        Else
            Dim Ncont As Long = ListBox5.Items.Count * 2 + 2
            CSV = Split(FusioneDestra, "|")
            Dim parPrimaria As String = CSV(2)
            Dim parSecoMq As Long = Val(CSV(5))
            Dim parSecoCtrlCambio As String = CSV(9)
            Dim parSecoProprieta As String = CSV(3)
            Dim parSecoCategoria As String = CSV(4)
            Dim parSecoQualita As String
            For gg As Long = 0 To UBound(x) - 1
                If InStr(x(gg), parSecoCategoria) Then
                    parSecoQualita = Mid(x(gg), 22, 3)
                    Exit For
                End If
            Next
            ListBox4.Items.Add("6|Dati per aggiornare il D.B. Censuario dell'Ufficio Tecnico Erariale|")
            ListBox4.Items.Add("6|3SPC |" & Format(Ncont, "000") & "|                                                         |")
            ' The kept parcel's O line has a blank code column, and its V line names the parcel
            ' itself after "A ", keeping its area and quality.
            ListBox4.Items.Add("6|O|" & Mid(parPrimaria & "     ", 1, 5) & _
                               "|000|  |     |" & Format(parSecoMq, "000000000") & "|" & parSecoCtrlCambio & "|  |     |" & parSecoQualita & "|  |                 |")
            ListBox4.Items.Add("6|V|" & Mid(parPrimaria & "     ", 1, 5) & _
                               "|000|  |     |" & Format(parSecoMq, "000000000") & "|" & parSecoCtrlCambio & "|A |" & Mid(parPrimaria & "     ", 1, 5) & "|" & parSecoQualita & "|  |                 |")
            Dim parSecondaria As String
            For i = 0 To ListBox5.Items.Count - 1
                CSV = Split(ListBox5.Items(i), "|")
                parSecondaria = CSV(2)
                parSecoMq = Val(CSV(5))
                parSecoProprieta = CSV(3)
                parSecoCategoria = CSV(4)
                For gg As Long = 0 To UBound(x) - 1
                    If InStr(x(gg), parSecoCategoria) Then
                        parSecoQualita = Mid(x(gg), 22, 3)
                        Exit For
                    End If
                Next
                If Val(parSecoQualita) > 129 Then parSecoProprieta = "  "
                ListBox4.Items.Add("6|O|" & Mid(parSecondaria & "     ", 1, 5) & _
                             "|000|  |     |" & Format(parSecoMq, "000000000") & "|SN|  |     |" & parSecoQualita & "|" & parSecoProprieta & "|                 |")
                ListBox4.Items.Add("6|S|" & Mid(parSecondaria & "     ", 1, 5) & "|000|  |     |000000000|  |A |" & Mid(parPrimaria & "     ", 1, 5) & "|000|  |                 |")
            Next
            ModelloCensuario = ""
            For i = 0 To ListBox4.Items.Count - 1
                ModelloCensuario = ModelloCensuario & ListBox4.Items(i) & vbNewLine
            Next
        End If
    End Sub
    ''' <summary>
    ''' Fusion model for type 25. The target keeps its number and receives the summed area. Lines:
    ''' header, an M31FU count, one O for the target, one V (first secondary) or D (others) line per
    ''' secondary naming it after "CO", then O and an "SU" S line per secondary. Ncont = 3n + 1
    ''' matches: two secondaries give 1 + 2 + 4 = 7, written "007".
    ''' </summary>
    Public Sub CreaCensuarioFusioneTerreni()
        Dim x As Object
        Dim CSV As Object
        x = Split(Qualita, vbNewLine)
        Dim FusioneDestra As String = " "
        For i = 0 To ListBox3.Items.Count - 1
            If ListBox3.GetSelected(CInt(i)) = True Then
                FusioneDestra = ListBox3.Items(CInt(i))
                Exit For
            End If
        Next
        ListBox5.Items.Clear()
        For i = 0 To ListBox1.Items.Count - 1
            If ListBox1.GetSelected(CInt(i)) = True Then
                If Not ListBox1.Items(CInt(i)) = FusioneDestra Then
                    ListBox5.Items.Add(ListBox1.Items(CInt(i)))
                End If
            End If
        Next
        ListBox4.Items.Clear()
        Dim Ncont As Long = ListBox5.Items.Count * 3 + 1
        CSV = Split(FusioneDestra, "|")
        Dim parPrimaria As String = CSV(2)
        Dim parPrimariaMq As Long = Val(CSV(5))
        ' The primary line needs at least ten fields, because index 9 is read before the value
        ' is replaced by "SN".
        Dim parSecoCtrlCambio As String = CSV(9)
        Dim parSecoProprieta As String = CSV(3)
        Dim parSecoCategoria As String = CSV(4)
        Dim parSecoQualita As String
        For gg As Long = 0 To UBound(x) - 1
            If InStr(x(gg), parSecoCategoria) Then
                parSecoQualita = Mid(x(gg), 22, 3)
                Exit For
            End If
        Next
        ListBox4.Items.Add("6|Dati per aggiornare il D.B. Censuario dell'Ufficio Tecnico Erariale|")

        ' Example: target 1000 and secondaries 250 and 400 sum to 1650, written "000001650" on
        ' every V and D line.
        Dim MqTotale11 As Long = parPrimariaMq
        For i = 0 To ListBox5.Items.Count - 1
            CSV = Split(ListBox5.Items(i), "|")
            Dim MqTotale917 As Long = Val(CSV(5))
            MqTotale11 = MqTotale917 + MqTotale11
        Next

        ListBox4.Items.Add("6|M31FU|" & Format(Ncont, "000") & "|                                                         |")

        ' The target's flag column is written as SN regardless of what its field 9 held.
        parSecoCtrlCambio = "SN"
        ListBox4.Items.Add("6|O|" & Mid(parPrimaria & "     ", 1, 5) & _
                           "|000|  |     |" & Format(parPrimariaMq, "000000000") & "|" & parSecoCtrlCambio & "|  |     |" & parSecoQualita & "|" & parSecoProprieta & "|                 |")

        Dim parSecondaria As String
        Dim parSecoMq As Long
        For i = 0 To ListBox5.Items.Count - 1
            CSV = Split(ListBox5.Items(i), "|")
            parSecondaria = CSV(2)
            parSecoMq = Val(CSV(5))
            parSecoProprieta = CSV(3)
            parSecoCategoria = CSV(4)
            For gg As Long = 0 To UBound(x) - 1
                If InStr(x(gg), parSecoCategoria) Then
                    parSecoQualita = Mid(x(gg), 22, 3)
                    Exit For
                End If
            Next
            If Val(parSecoQualita) > 129 Then parSecoProprieta = "  "
            ' Only the first secondary produces the V line; each further one adds a D line with
            ' the same total area.
            If i = 0 Then
                ListBox4.Items.Add("6|V|" & Mid(parPrimaria & "     ", 1, 5) & _
                             "|000|  |     |" & Format(MqTotale11, "000000000") & "|SN|CO|" & Mid(parSecondaria & "     ", 1, 5) & "|" & parSecoQualita & "|" & parSecoProprieta & "|                 |")
            Else
                ListBox4.Items.Add("6|D|" & Mid(parPrimaria & "     ", 1, 5) & _
                             "|000|  |     |" & Format(MqTotale11, "000000000") & "|SN|CO|" & Mid(parSecondaria & "     ", 1, 5) & "|" & parSecoQualita & "|" & parSecoProprieta & "|                 |")
            End If
        Next

        For i = 0 To ListBox5.Items.Count - 1
            CSV = Split(ListBox5.Items(i), "|")
            parSecondaria = CSV(2)
            parSecoMq = Val(CSV(5))
            parSecoProprieta = CSV(3)
            parSecoCategoria = CSV(4)
            For gg As Long = 0 To UBound(x) - 1
                If InStr(x(gg), parSecoCategoria) Then
                    parSecoQualita = Mid(x(gg), 22, 3)
                    Exit For
                End If
            Next
            If Val(parSecoQualita) > 129 Then parSecoProprieta = "  "
            ListBox4.Items.Add("6|O|" & Mid(parSecondaria & "     ", 1, 5) & _
                         "|000|  |     |" & Format(parSecoMq, "000000000") & "|SN|  |     |" & parSecoQualita & "|" & parSecoProprieta & "|                 |")
            ListBox4.Items.Add("6|S|" & Mid(parSecondaria & "     ", 1, 5) & "|000|  |     |000000000|  |SU|" & Mid(parPrimaria & "     ", 1, 5) & "|000|  |                 |")
        Next
        ModelloCensuario = ""
        For i = 0 To ListBox4.Items.Count - 1
            ModelloCensuario = ModelloCensuario & ListBox4.Items(i) & vbNewLine
        Next
    End Sub

    ''' <summary>
    ''' Only types 1 and 10 respond. The EMP file beside the image (path upper-cased, last extension
    ''' replaced) is read into LibrettoSplit.Estratto, EsplodiEstratto and SplitEstrattoSette run,
    ''' and whatever Estratto then holds is written as ASCII to temp\Temp.EMP beside a copy of the
    ''' PNG, which the viewer in the application folder opens.
    ''' </summary>
    Private Sub ToolStripButton6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        Select Case TipologiaAutomatizzata
            Case 1, 10
                Dim FilePath As String = UCase(Me.Label1.Text)
                Dim FilePathSegmentato As Object = Split(FilePath, ".")
                FilePathSegmentato(UBound(FilePathSegmentato)) = "EMP"
                FilePath = Join(FilePathSegmentato, ".")
                LibrettoSplit.Estratto = My.Computer.FileSystem.ReadAllText(FilePath)
                EsplodiEstratto()
                SplitEstrattoSette()
                My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\temp\Temp.EMP", LibrettoSplit.Estratto, False, System.Text.Encoding.ASCII)
                FileCopy(Label1.Text, CartellaJalraTro & "\temp\Temp.PNG")
                System.Diagnostics.Process.Start(Application.StartupPath & "\OK_Geovisualizza.exe", ControlChars.Quote & CartellaJalraTro & "\temp\Temp.PNG" & ControlChars.Quote)
        End Select
    End Sub

    ''' <summary>
    ''' Same as the ListBox2 handler: opens the EMP version of Label1's path in Notepad.
    ''' </summary>
    Private Sub Label6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label6.Click
        Dim FilePath As String = Label1.Text
        Dim FilePathSegmentato As Object = Split(FilePath, ".")
        FilePathSegmentato(UBound(FilePathSegmentato)) = "EMP"
        FilePath = Join(FilePathSegmentato, ".")
        System.Diagnostics.Process.Start("NOTEPAD.EXE", FilePath)
    End Sub

    ''' <summary>
    ''' Opens the PNG in Label1 with the viewer named without a folder, unlike ToolStripButton6,
    ''' which prefixes Application.StartupPath.
    ''' </summary>
    Private Sub Label7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label7.Click
        System.Diagnostics.Process.Start("OK_Geovisualizza.exe", ControlChars.Quote & Label1.Text & ControlChars.Quote)
    End Sub

    ''' <summary>
    ''' CheckBox1 decides whether type 10 offers existing urban rows in ListBox3, so the lists are
    ''' rebuilt.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        AggiornaListaparticelle()
    End Sub

    ''' <summary>
    ''' CheckBox2 switches type 20 between its own four-line pattern and the shared ones, so the
    ''' model is rebuilt.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        AggiornaListaparticelle()

    End Sub

    ''' <summary>
    ''' Appends the current model to the archive. When the file exists only ListBox4's record lines
    ''' (index 2 onward) are added after its text, keeping one header and count line; the count
    ''' field is not updated here and is recomputed by ToolStripButton1. Without the file all of
    ''' ListBox4 is written. AzzeraCensuarioArchiviato then resets the lists.
    ''' </summary>
    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        If ListBox4.Items.Count <= 0 Then
            MsgBox("Nessun Censuario da archiviare!")
            Exit Sub
        End If

        ' For TipologiaCensuario 2 the sixth field of the last model line is renumbered from the
        ' archive: (ListBox6 count - 2) / 3, e.g. 8 archived lines give 2, and Chr(65 + 2) makes
        ' "AAC  ".
        If TipologiaCensuario = 2 Then
            If ListBox6.Items.Count > 0 Then

                Dim ncontPar As Integer = (ListBox6.Items.Count - 2) / 3
                Dim conritipa As String = ListBox4.Items(ListBox4.Items.Count - 1)

                Dim spliti As Object = Split(conritipa, "|")

                spliti(5) = "AA" & Chr(65 + ncontPar) & "  "

                ListBox4.Items(ListBox4.Items.Count - 1) = Join(spliti, "|")

            End If
        End If

        ' The existing file text comes first and the ListBox4 lines follow, each ending in a line
        ' break; WriteAllText with False then rewrites the whole file as ASCII.
        Dim CensuarioPath As String
        If Dir(CartellaJalraTro & "\risorse\Censuario\Censuario.TXT") <> "" Then
            CensuarioPath = My.Computer.FileSystem.ReadAllText(CartellaJalraTro & "\risorse\Censuario\Censuario.TXT")
            For i As Integer = 2 To ListBox4.Items.Count - 1
                CensuarioPath = CensuarioPath & ListBox4.Items(i) & vbNewLine
            Next
        Else
            For i = 0 To ListBox4.Items.Count - 1
                CensuarioPath = CensuarioPath & ListBox4.Items(i) & vbNewLine
            Next
        End If
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\risorse\Censuario\Censuario.TXT", CensuarioPath, False, System.Text.Encoding.ASCII)
        AzzeraCensuarioArchiviato()
    End Sub

    ''' <summary>
    ''' Replaces the archive with all current ListBox4 lines, header and count included, then resets
    ''' the lists as the append button does.
    ''' </summary>
    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click
        If ListBox4.Items.Count <= 0 Then
            MsgBox("Nessun Censuario da archiviare!")
            Exit Sub
        End If
        Dim CensuarioPath As String
        For i = 0 To ListBox4.Items.Count - 1
            CensuarioPath = CensuarioPath & ListBox4.Items(i) & vbNewLine
        Next
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\risorse\Censuario\Censuario.TXT", CensuarioPath, False, System.Text.Encoding.ASCII)
        AzzeraCensuarioArchiviato()
    End Sub

    Private Sub ToolStripButton9_Click(sender As Object, e As EventArgs) Handles ToolStripButton9.Click
        ' Opens the archive in Notepad; WaitForExit runs on the UI thread, so this form does not
        ' respond until Notepad closes, and ListBox6 is not reloaded afterwards.
        Dim prog As Process
        prog = Process.Start("notepad.exe", CartellaJalraTro & "\risorse\Censuario\Censuario.TXT")
        prog.WaitForExit()
    End Sub
    ''' <summary>
    ''' Copies the archived lines shown in ListBox6 to the clipboard with tabs in place of pipes,
    ''' e.g. "6|O|12" becomes three tab-separated cells; the empty check comes first because
    ''' Clipboard.SetText rejects an empty string.
    ''' </summary>
    Private Sub ToolStripButton10_Click(sender As Object, e As EventArgs) Handles ToolStripButton10.Click
        Dim SplitIN As String
        Dim TestoOut As String
        For i As Integer = 0 To ListBox6.Items.Count - 1
            SplitIN = ListBox6.Items(i)
            Dim SplitOUT As Object = Replace(SplitIN, "|", vbTab)
            TestoOut = TestoOut & SplitOUT & vbNewLine
        Next
        If TestoOut <> "" Then
            Clipboard.SetText(TestoOut)
            MsgBox(TestoOut)
        Else
            MsgBox("Nessun Censuario da copiare!")
        End If
    End Sub

    ''' <summary>
    ''' After archiving, removes from ListBox1 each parcel that was in ListBox3, leaving only
    ''' unarchived parcels to pick, clears ListBox3 and ListBox4, and reloads ListBox6 from the file
    ''' just written.
    ''' </summary>
    Public Sub AzzeraCensuarioArchiviato()
        ListBox4.Items.Clear()

        For ii As Integer = 0 To ListBox3.Items.Count - 1
            Dim ParticellaStripped As String = ListBox3.Items(ii)
            Dim isInList As Integer
            ' FindString returns the first item that starts with the given text, ignoring case, or
            ' -1 when none does, so at most one ListBox1 row goes per ListBox3 row.
            isInList = ListBox1.FindString(ParticellaStripped)
            If isInList >= 0 Then
                ListBox1.Items.RemoveAt(isInList)
            End If
        Next
        ListBox3.Items.Clear()
        If Dir(CartellaJalraTro & "\risorse\Censuario\Censuario.TXT") <> "" Then
            Dim CensuarioLibrettoxxx As String = My.Computer.FileSystem.ReadAllText(CartellaJalraTro & "\risorse\Censuario\Censuario.TXT")
            Dim CensuarioSPLIT As Object = Split(CensuarioLibrettoxxx, vbNewLine)
            ListBox6.Items.Clear()
            For i As Integer = 0 To UBound(CensuarioSPLIT) - 1
                ListBox6.Items.Add(CensuarioSPLIT(i))
            Next
        End If
    End Sub

    ''' <summary>
    ''' On Enter, selects each ListBox1 row whose field 2 equals the typed text exactly ("12" does
    ''' not match "12A"), rebuilds, and returns focus to TextBox2 with its text selected for the
    ''' next entry.
    ''' </summary>
    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim MAPPALE As String = TextBox2.Text
            For i As Integer = 0 To ListBox1.Items.Count - 1
                Dim xxx As Object = Split(ListBox1.Items(i), "|")
                If MAPPALE = xxx(2) Then
                    Me.ListBox1.SelectedIndex = i
                    AggiornaListaparticelle()
                    TextBox2.SelectAll()
                    TextBox2.Focus()
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' Clears the archive: ListBox6 is emptied and Censuario.TXT deleted when present; the model in
    ''' ListBox4 is left as it is.
    ''' </summary>
    Private Sub ToolStripButton11_Click(sender As Object, e As EventArgs) Handles ToolStripButton11.Click
        ListBox6.Items.Clear()

        If Dir(CartellaJalraTro & "\risorse\Censuario\Censuario.TXT") <> "" Then
            Kill(CartellaJalraTro & "\risorse\Censuario\Censuario.TXT")
        End If
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged

    End Sub

    Private Sub ListBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox3.SelectedIndexChanged

    End Sub
End Class
