' Lets the user choose or type a protocol number for a booklet, from the list that
' Elenco_Libretti_Pregeo writes to a text file. On load, each file line is formatted into
' ListBox2, which is the master list. ListBox1 shows a subset of it, either the current year or
' the year picked in ListBox4, and TextBox1 holds the candidate number. Toolbar buttons suggest
' free numbers, confirm or cancel. The result goes back through the shared ContinuaSiNo (1 on
' confirm, -1 otherwise), ProtocolloSelezionato and LibrettoSplit.LibrettoProtocollo.
Imports System.IO


Public Class Form8

    Private Sub Form8_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ColoreMappa As String = GetSetting("JalraTroMappa", "Configura", "Colore", "White")
        Me.BackColor = System.Drawing.Color.FromName(ColoreMappa)

        Me.Width = Form1.Width
        Me.Height = Form1.Height
        Me.Top = Form1.Top
        Me.Left = Form1.Left
        ' Starting at -1 means that closing the form any way other than a valid confirm leaves the
        ' choice unconfirmed.
        ContinuaSiNo = -1

        ' Without Iopre2.exe in the startup folder the form closes at once, before any list is
        ' filled.
        If File.Exists(Application.StartupPath & "\Iopre2.exe") = False Then
            MsgBox("IOPre2.EXE NON trovato!")
            Me.Close()
            Me.Dispose()
            Exit Sub
        End If


        Dim ProprietaProtocollo As Object
        Dim DictionaryProprietaProtocollo As Object
        Dim kk As Long
        Dim ProtocolloAnno As String
        Dim Anno As String
        Dim LibrettoSelezionato As Process = Nothing

        Elenco_Libretti_Pregeo()

        ListBox1.Items.Clear()
        ListBox2.Items.Clear()


        ' Each line holds pipe-separated fields. The loop stops one short of UBound because text
        ' ending in a CRLF leaves an empty last element after Split.
        ElencoLibretti = My.Computer.FileSystem.ReadAllText(CartellaJalraTro & "\TEMP\ELENCO_LIBRETTI.TXT")
        ProprietaProtocollo = Split(ElencoLibretti, vbCrLf)
        For kk = 0 To UBound(ProprietaProtocollo) - 1
            DictionaryProprietaProtocollo = Split(ProprietaProtocollo(kk), "|")

            ' The item is field 1, then field 2 right-aligned in 10 characters, two spaces, and
            ' the second-to-last field. With a four-character field 1, the number sits in columns
            ' 5 to 14 followed by spaces, so field 2 "12" gives "        12  ". Later code relies
            ' on this layout through Mid(...,5,...) and the " number " search.
            ListBox2.Items.Add(DictionaryProprietaProtocollo(1) & Microsoft.VisualBasic.Right("           " & DictionaryProprietaProtocollo(2), 10) & "  " & DictionaryProprietaProtocollo(UBound(DictionaryProprietaProtocollo) - 1))
        Next


        ProtocolloAnno = Date.Today.Year.ToString
        ' The initial ListBox1 view keeps only entries whose first four characters equal the
        ' current year.
        For kk = 0 To ListBox2.Items.Count - 1
            If Mid(ListBox2.Items(kk), 1, 4) = ProtocolloAnno Then
                ListBox1.Items.Add(Trim(ListBox2.Items(kk)))
            End If
        Next


        ProtocolloAnno = ""
        ' Collects distinct years. InStr on the growing string serves as the already-seen test,
        ' and each year ends with a CRLF, so Split also yields a trailing empty entry that goes
        ' into ListBox4.
        For kk = 0 To ListBox2.Items.Count - 1
            Anno = Mid(ListBox2.Items(kk), 1, 4)
            If InStr(ProtocolloAnno, Anno) <= 0 Then


                ProtocolloAnno = ProtocolloAnno & Anno & vbCrLf

            End If
        Next

        ProprietaProtocollo = Split(ProtocolloAnno, vbCrLf)

        ListBox4.Items.AddRange(ProprietaProtocollo)

        ' Entry 0 is relabelled "Tutti", and ListBox4_SelectedIndexChanged treats index 0 as show
        ' every year.
        ListBox4.Items.Item(0) = "Tutti"

        ToolStripLabel1.Text = ListBox1.Items.Count.ToString


        ' Preselects the first ListBox1 item containing both the stored protocol and
        ' DataLibrettoAttuale. When nothing is stored, PregeoProtocollo is used only to fill the
        ' text box.
        ProtocolloSelezionato = LibrettoSplit.LibrettoProtocollo
        If ProtocolloSelezionato <> "" Then
            For kk = 0 To ListBox1.Items.Count - 1

                If InStr(ListBox1.Items(kk), ProtocolloSelezionato) > 0 And InStr(ListBox1.Items(kk), DataLibrettoAttuale) > 0 Then


                    ListBox1.SelectedIndex = kk
                    Exit For
                End If


            Next

        End If

        If ProtocolloSelezionato = "" Then
            ProtocolloSelezionato = LibrettoSplit.PregeoProtocollo
        End If

        ' This assignment raises TextBox1_TextChanged, which recomputes the selection and label
        ' from the text.
        TextBox1.Text = ProtocolloSelezionato


    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged

    End Sub


    Private Sub ListBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.Click
        If ListBox1.SelectedIndex < 0 Then
            Exit Sub
        End If


        ' Mid(…,5,12) takes the right-aligned number column plus its trailing spaces, and Trim
        ' leaves only the digits.
        TextBox1.Text = Trim(Mid(ListBox1.Items(ListBox1.SelectedIndex), 5, 12))

    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click

        ' Cancel clears the chosen protocol so callers see neither a number nor a confirmation.
        ProtocolloSelezionato = ""
        ContinuaSiNo = -1
        Me.Close()
        Me.Dispose()

    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click

        ' IsNumeric rejects an empty box too, so only a non-empty numeric text without a leading
        ' zero reaches the shared variables.
        If Not IsNumeric(TextBox1.Text) Then
            MessageBox.Show("Solo numeri!")
            Exit Sub
        End If

        If Mid(TextBox1.Text, 1, 1) = "0" Then
            MessageBox.Show("Il protocollo NON può iniziare con 0 Zero")
            Exit Sub
        End If

        ContinuaSiNo = 1
        ProtocolloSelezionato = TextBox1.Text
        LibrettoSplit.LibrettoProtocollo = ProtocolloSelezionato

        If Trim(ProtocolloSelezionato) = "" Then
            ContinuaSiNo = -1
        End If


        Me.Close()
        Me.Dispose()

    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click

        ScattaUnaFoto()

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

        Dim kk As Long
        Dim Protocollo_Path As String

        ' The label reads "Nuovo" unless the loop below finds the number already in ListBox1 for
        ' the same year.
        Label2.Text = "Nuovo " & DataLibrettoAttuale

        Protocollo_Path = TextBox1.Text


        Dim Anno As String

        ' The year is read from the selection before it is cleared, falling back to the current
        ' year.
        If ListBox1.SelectedIndex >= 0 Then
            Anno = Mid(ListBox1.Items(ListBox1.SelectedIndex), 1, 4)
        Else
            Anno = Date.Today.Year.ToString
        End If


        ListBox1.SelectedIndex = -1
        For kk = 0 To ListBox1.Items.Count - 1


            ' The surrounding spaces make "12" match only a whole number column, not "112" or
            ' "120".
            If InStr(ListBox1.Items(kk), " " & Protocollo_Path & " ") > 0 And Mid(ListBox1.Items(kk), 1, 4) = Anno Then

                ListBox1.SelectedIndex = kk
                Label2.Text = "Esistente " & DataLibrettoAttuale
                Exit For
            End If

        Next

        ' Removing leading zeros changes Text and so re-enters this handler once with the trimmed
        ' value. That second pass sets the same text and raises no further event.
        TextBox1.Text = TextBox1.Text.TrimStart("0"c)


    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click

        Dim KK As String
        ' Converts through the current culture's short date. With dd/MM/yyyy, 05/03/2024 becomes
        ' "05032024", and TextChanged then trims it to "5032024".
        KK = Today

        TextBox1.Text = Replace(KK, "/", "")


    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        Dim Protocollo As String
        Dim ProtocolloMese As String
        Dim collection As Object
        Dim TT As Long
        Dim ProtocolloNumero As Long


        If ListBox1.Items.Count <= 0 Then
            MsgBox("Seleziona un anno.")
            Exit Sub
        End If

        ' The year comes from the selected item or, with no selection, from today.
        If ListBox1.SelectedIndex >= 0 Then
            Protocollo = Mid(ListBox1.Items(ListBox1.SelectedIndex), 1, 4)
        Else
            Protocollo = Date.Today.Year.ToString
        End If

        ProtocolloMese = Protocollo

        ListBox3.Items.Clear()

        For TT = 0 To ListBox1.Items.Count - 1

            If Trim(Mid(ListBox1.Items(TT), 1, 4)) = ProtocolloMese Then

                ListBox3.Items.Add(ListBox1.Items(TT))

            End If

        Next
        ' A year with no entries starts numbering at 1.
        If ListBox3.Items.Count = 0 Then
            ProtocolloNumero = 1
            TextBox1.Text = Trim(Format(ProtocolloNumero, "#############0"))
            Exit Sub
        End If
        ProtocolloNumero = Val(TextBox1.Text)
        '-----------------------------------------------------------------------
        Protocollo = ""

        ' Mid(…,5,11) reads the number column of each same-year entry, joined with "|".
        For TT = 0 To ListBox3.Items.Count - 1
            Protocollo = Protocollo & Trim(Mid(ListBox3.Items(TT), 5, 11)) & "|"


        Next
        '-----------------------------------------------------------------------
        collection = Split(Protocollo, "|")
        Dim PrimoProto As Long
        Dim SecondoProto As Long
        Dim ProtoMax As Long

        ' The final "|" leaves an empty last element, so UBound-1 is the last listed number. It is
        ' the maximum only if entries are in ascending order.
        ProtoMax = Val(collection(UBound(collection) - 1))

        ' If the first listed number is above 1, then 1 is free.
        If Val(collection(0)) > 1 Then

            ProtocolloNumero = 1
            TextBox1.Text = Trim(Format(ProtocolloNumero, "#############0"))
            Exit Sub

        End If


        ' Returns the first gap between neighbours: for 1, 2, 4 the collection is {1,2,4,""}, the
        ' pair (2,4) fails the +1 test, and 3 is suggested.
        For TT = 0 To UBound(collection) - 2
            PrimoProto = Val(collection(TT))
            SecondoProto = Val(collection(TT + 1))

            If SecondoProto > PrimoProto + 1 Then

                ProtocolloNumero = PrimoProto + 1
                TextBox1.Text = Trim(Format(ProtocolloNumero, "#############0"))
                Exit Sub

            End If

        Next

        ' With no gap, as in 1, 2, 3, the suggestion is 4.
        ProtocolloNumero = ProtoMax + 1
        TextBox1.Text = Trim(Format(ProtocolloNumero, "#############0"))

    End Sub

    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click

        '----------------------------------------
        Dim ProtocolloNumero As Long
        Dim Protocollo As String
        Dim collection As Object

        ProtocolloNumero = Val(TextBox1.Text)

        ' The list starts with the current text, then adds every ListBox1 number larger than it,
        ' whatever its year, in list order.
        Protocollo = TextBox1.Text & "|"
        Dim TT As Long
        Dim PrimoProto As Long
        Dim SecondoProto As Long

        For TT = 0 To ListBox1.Items.Count - 1

            If ProtocolloNumero < Val(Trim(Mid(ListBox1.Items(TT), 5, 11))) Then

                Protocollo = Protocollo & Trim(Mid(ListBox1.Items(TT), 5, 11)) & "|"

            End If

        Next
        collection = Split(Protocollo, "|")

        ' If no larger number was added, the last element is the text itself and the next number
        ' is simply text + 1.
        If TextBox1.Text = collection(UBound(collection) - 1) Then
            ProtocolloNumero = Val(TextBox1.Text) + 1
            TextBox1.Text = Trim(Format(ProtocolloNumero, "#############0"))
            Exit Sub
        End If


        ' Scans upward from the current number. For text 5 and entries 3, 5, 6, 8 the collection
        ' is {5,6,8,""}, and the pair (6,8) gives 7.
        For TT = 0 To UBound(collection) - 2
            PrimoProto = Val(collection(TT))
            SecondoProto = Val(collection(TT + 1))

            If SecondoProto > PrimoProto + 1 Then

                ProtocolloNumero = PrimoProto + 1
                TextBox1.Text = Trim(Format(ProtocolloNumero, "#############0"))
                Exit Sub

            End If

        Next

        'se arrivo quì
        ProtocolloNumero = SecondoProto + 1
        ' With no gap, SecondoProto still holds the last listed number, so 5, 6, 7 gives 8.
        TextBox1.Text = Trim(Format(ProtocolloNumero, "#############0"))


        '----------------------------------------

    End Sub

    Private Sub ListBox4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox4.SelectedIndexChanged

        If ListBox4.SelectedIndex < 0 Then Exit Sub


        Dim kk As Integer
        Dim Anno As String

        ListBox1.Items.Clear()


        ' "Tutti" copies every ListBox2 item as is, while the per-year branch below trims each
        ' item.
        If ListBox4.SelectedIndex = 0 Then

            For kk = 0 To ListBox2.Items.Count - 1

                ListBox1.Items.Add(ListBox2.Items(kk))

            Next

            ToolStripLabel1.Text = ListBox1.Items.Count.ToString

            Exit Sub

        End If

        Anno = ListBox4.Items(ListBox4.SelectedIndex)

        For kk = 0 To ListBox2.Items.Count - 1
            If Mid(ListBox2.Items(kk), 1, 4) = Anno Then
                ListBox1.Items.Add(Trim(ListBox2.Items(kk)))
            End If
        Next

        ToolStripLabel1.Text = ListBox1.Items.Count.ToString

    End Sub

    Private Sub NumericUpDown1_ValueChanged(sender As Object, e As EventArgs)

    End Sub
End Class
