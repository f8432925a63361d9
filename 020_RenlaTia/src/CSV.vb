' Shows the rows of a point file in an editable list and imports them as drawing points. Load
' takes the file from the global NomeDelFile and an optional one-shot settings file, then fills
' ListBox1 with the point rows. From the companion .DAT text it fills the other lists with its
' lines and with the type 7 rows of its two map extract sections. The user can drop rows, rewrite
' separators, swap the coordinate columns, save or reload. CaricaCSV then parses each row with the
' chosen separator and column order, adds the points, runs the follow-up steps when .DAT text was
' read, and closes the form.
Imports System.IO

Public Class CSV
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click

        ScattaUnaFoto()

    End Sub
    Private Sub CSV_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim Dati As Object
        Dim TipoProgetto As Integer
        '//CONFIGURA//
        If Dir(CartellaJalraTro + "\CONFIGURAcsv.TXT") <> "" Then
            Dim Contenuto As String = My.Computer.FileSystem.ReadAllText(CartellaJalraTro + "\CONFIGURAcsv.TXT")
            ' The four extra pipes make sure Dati(1) exists even for a one-field or empty file, so
            ' Val gives 0 instead of an index error.
            Dati = Split(Contenuto & "||||", "|")
            ' Any other first value leaves CheckBox1 as it was.
            If Dati(0) = "PNEQD" Then CheckBox1.Checked = True Else If Dati(0) = "PENQD" Then CheckBox1.Checked = False
            TipoProgetto = Val(Dati(1))
            Kill(CartellaJalraTro + "\CONFIGURAcsv.TXT")
        End If
        Dim Tip As String
        Dim i As Long

        GroupBox1.Enabled = True
        RadioButton1.Checked = True

        ' The title holds the path, and saving and reloading use Me.Text as the file
        ' name, so the title must not be changed.
        Me.Text = NomeDelFile
        Dati = Split(NomeDelFile, ".")
        Tip = Replace(UCase(Path.GetExtension(NomeDelFile)), ".", "")
        ' A .DAT source fixes the layout to the pipe separator and name-y-x order, and disables
        ' saving.
        If Tip = "DAT" Then RadioButton5.Checked = True : GroupBox1.Enabled = False : CheckBox1.Checked = True : CheckBox1.Enabled = False : ToolStripButton8.Enabled = False

        ' With no source file the form stays open with empty lists and sets ContinuaSiNo.
        If File.Exists(NomeDelFile) = False Then ContinuaSiNo = True : Exit Sub

        Dim frasi As String = My.Computer.FileSystem.ReadAllText(NomeDelFile)
        Dati = Split(frasi, vbCrLf)
        Dati = Split(frasi, vbCrLf)
        ListBox1.Items.Clear()
        ListBox2.Items.Clear()


        If Tip <> "DAT" Then GoTo DAVVEROCSV
        ' Only rows whose leading number is 8 are kept, without the "8|" prefix. The loop stops
        ' before the last element, which is the text after the final CRLF.
        For i = 0 To UBound(Dati) - 1
            If Val(Dati(i)) = 8 Then ListBox1.Items.Add(Mid(Dati(i), 3))
        Next
        GoTo LIBRETTO
DAVVEROCSV:
        ' Line ends are normalised so that files with CRLF or bare LF both split into one element
        ' per row.
        Dati = Split(Replace(frasi, vbCrLf, vbLf), vbLf)
        For i = 0 To UBound(Dati)
            ' Blank rows are kept, except an empty last element: "a\nb\n" splits to "a", "b", ""
            ' and adds two rows.
            If i < UBound(Dati) Or Dati(i) <> "" Then ListBox1.Items.Add(Dati(i))
        Next
LIBRETTO:
        ' From here NomeDelFile names the companion .DAT file for both CSV and DAT sources, and
        ' the global keeps this value.
        NomeDelFile = Path.ChangeExtension(NomeDelFile, ("DAT"))

        Dim NomeP2 As String = ""

        ListBox2.Items.Clear()
        ListBox3.Items.Clear()
        ListBox4.Items.Clear()
        If Dir(NomeDelFile) <> "" Then


            LibrettoSplit.Libretto = My.Computer.FileSystem.ReadAllText(NomeDelFile)
            Dati = Split(LibrettoSplit.Libretto, vbCrLf)
            ' As above, the last split element is skipped, so ListBox2 gets each CRLF-terminated
            ' line of the .DAT text.
            For i = 0 To UBound(Dati) - 1
                ListBox2.Items.Add(Dati(i))
            Next
        End If
        With LibrettoSplit
            .Estratto = ""
            .Proposta = ""
            NomeP2 = .Libretto
            ' The text after the updated-extract marker becomes the proposal. Only the part before
            ' it is then searched for the original extract, so type 7 rows of one section never
            ' land in the other list. With repeated markers, only the text up to the next marker
            ' is kept.
            If InStr(.Libretto, "6|ESTRATTO DI MAPPA AGGIORNATO|") > 0 Then
                Dati = Split(.Libretto, "6|ESTRATTO DI MAPPA AGGIORNATO|")
                .Proposta = Dati(1)
                NomeP2 = Dati(0)
            End If
            'ESTRATTO
            If InStr(NomeP2, "6|ESTRATTO DI MAPPA|") > 0 Then
                Dati = Split(NomeP2, "6|ESTRATTO DI MAPPA|")
                .Estratto = Dati(1)

            End If
            If .Proposta <> "" Then
                Dati = Split(.Proposta, vbCrLf)
                For i = 0 To UBound(Dati) - 1
                    ' Val reads the leading number, so rows starting with "7|" are the ones
                    ' listed.
                    If Val(Dati(i)) = 7 Then ListBox4.Items.Add(Dati(i))
                Next
            End If

            If (.Estratto) <> "" Then
                Dati = Split(.Estratto, vbCrLf)
                For i = 0 To UBound(Dati) - 1
                    If Val(Dati(i)) = 7 Then ListBox3.Items.Add(Dati(i))
                Next
            End If

        End With

        ' In the Pregeo drawing case, or with project type 999 from the settings file, the import
        ' runs at once and closes the form without user input. The Pregeo case forces x-y order.
        If Comando_Disegno = Apri_Grafica_Pregeo Then CheckBox1.Checked = False : CaricaCSV() : Exit Sub


        If TipoProgetto = 999 Then CaricaCSV() : Exit Sub

    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click

        CaricaCSV()

    End Sub
    ''' <summary>
    ''' Turns each ListBox1 row into a point with the separator and order chosen on the form. When
    ''' .DAT text was loaded it then runs the follow-up steps in a fixed order. It also handles the
    ''' map extract, saves an undo step and closes the form.
    ''' </summary>
    Sub CaricaCSV()
        Dim i As Long
        Dim frase As String
        Dim Dati As Object
        Dim NomeDiUnPunto, Separatore As String


        ' With no option button checked, the separator stays empty.
        Separatore = ""
        If RadioButton1.Checked = True Then Separatore = ","
        If RadioButton2.Checked = True Then Separatore = ";"
        If RadioButton3.Checked = True Then Separatore = vbTab
        If RadioButton4.Checked = True Then Separatore = "_"
        If RadioButton5.Checked = True Then Separatore = "|"

        ' Checked means rows are name, y, x. Unchecked means name, x, y.
        If CheckBox1.Checked = True Then
            TipologiaCSV = 0
        Else
            TipologiaCSV = 1
        End If

        With Configura
            .ColoreDefault = "Red"
            .TratteggioDefault = 0
            .SpessoreDefault = 1
            If .FontDefault = "" Then .FontDefault = "Calibri"

            .HNomi = 10
            .HQuotaDefault = 10
            .ColoreQuotaDefault = "Red"
            .HDescrizioneDefault = 10
            .ColoreDescrizioneDefault = "Red"
            .HFontDefault = 10
            'coppie 1:1
            .PQuoteSiNo = 1
            .PDescrizioneSiNo = 1
            .PNomiSino = 0
            For i = 0 To ListBox1.Items.Count - 1
                frase = ListBox1.Items.Item(i)
                If Mid(frase, 1, 2) = "8|" Then frase = Mid(frase, 3)
                ' Five extra separators make sure Dati(0) to Dati(4) exist for short rows. With a
                ' comma and x-y order, "P1,10,20" becomes "P1,10,20,,,,,", giving X 10, Y 20, Z 0
                ' and an empty description.
                Dati = Split(frase & Separatore & Separatore & Separatore & Separatore & Separatore, Separatore)

                NomeDiUnPunto = Trim(Dati(0))

                Select Case TipologiaCSV
                    Case 0 'Dati(0)=Nome 1=ycsv 2=xcsv 3=z 4=Descrizione
                        ' Val stops at the first character it cannot read, so "10,5" under the
                        ' semicolon option gives 10. The comma-to-point command converts such
                        ' decimals first.
                        .X1 = Val(Dati(2))
                        .Y1 = Val(Dati(1))

                    Case 1 'Dati(0)=Nome 1=xcsv 2=ycsv 3=z 4=Descrizione
                        .X1 = Val(Dati(1))
                        .Y1 = Val(Dati(2))
                End Select
                .Z1 = Val(Dati(3))
                AggiungiPunto(NomeDiUnPunto, .X1, .Y1, .Z1, Trim(Dati(4)), .NomeLayerDefault)

            Next
            ' Points whose names start with "PF" are selected before the following steps, which
            ' run only when .DAT text was read.
            If LibrettoSplit.Libretto <> "" Then
                For i = 0 To PuntoTot - 1
                    If Mid(Punto(i).Nome, 1, 2) = "PF" Then Punto(i).Selezionato = 1
                Next
                CreaTriangoliFiduciali()
                DescrizioneDaLibretto()
                HPSDaLibretto()
                Aggiunge_Entità_Righe7()
                CreaSchemaRilievo()
            End If

            ContinuaSiNo = 1
            ' With CheckBox2 checked, the extract is associated and redrawn. Otherwise, when both
            ' temporary extract files exist, they are copied into the work folder as ESTRATTO and
            ' loaded with their display flags off.
            If CheckBox2.Checked = True Then
                AssociaEstratto()
                RigeneraTutto()
                ZoomImmagineEstratto()
            Else
                If Dir(CartellaJalraTro + "\temp\temp.EMP") <> "" And Dir(CartellaJalraTro + "\temp\temp.PNG") <> "" Then
                    FileCopy(CartellaJalraTro + "\temp\temp.EMP", Configura.CartellaLavoro + "\ESTRATTO.EMP")
                    FileCopy(CartellaJalraTro + "\temp\temp.PNG", Configura.CartellaLavoro + "\ESTRATTO.PNG")
                    CaricaEstrattoOriginale()
                    Configura.PuntiEstrattoSiNo = 0
                    Configura.MappaSiNo = 0
                    Configura.EstrattoSiNo = 0
                End If
            End If
        End With

        RipristinaTuttoSiNo()
        DP_SALVAUNDO()
        ' The form is closed and disposed after one import, so it must be opened again for another
        ' file.
        Close()
        Dispose()

    End Sub

    Private Sub ListBox1_DoubleClick(sender As Object, e As System.EventArgs) Handles ListBox1.DoubleClick
        ' Double-clicking removes a row, such as a header that would otherwise be read as a point.
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        ListBox1.Items.RemoveAt(ListBox1.SelectedIndex)
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged

    End Sub


    Private Sub ToolStripButton3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        Dim i As Integer
        Dim s As String
        ' s starts as Nothing, which concatenation treats as empty. Each row gets a CRLF, so the
        ' saved file reloads without an extra row.
        For i = 0 To ListBox1.Items.Count - 1
            s = s & ListBox1.Items(i) & vbCrLf
        Next
        ' This overwrites the loaded file, in UTF-8 as it is read. A .DAT source cannot be saved
        ' (Load disables the button), since the list holds only its stripped type 8 rows.
        My.Computer.FileSystem.WriteAllText(Me.Text, s, False, System.Text.Encoding.UTF8)
        MsgBox("Fatto!")
    End Sub

    Private Sub VirgolaInPuntoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VirgolaInPuntoToolStripMenuItem.Click
        Dim i As Integer
        Dim frase As String

        '_,;-\t
        For i = 0 To ListBox1.Items.Count - 1
            frase = ListBox1.Items.Item(i)
            ' Every comma becomes a point, field separators included, so this suits only rows
            ' whose separator is not a comma.
            frase = Replace(frase, ",", ".")
            ListBox1.Items.Item(i) = frase
        Next

    End Sub

    Private Sub TABInVirgolaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TABInVirgolaToolStripMenuItem.Click
        Dim i As Integer
        Dim frase As String

        '_,;-\t
        For i = 0 To ListBox1.Items.Count - 1
            frase = ListBox1.Items.Item(i)
            ' The rows become comma-separated, so the comma option must be chosen before
            ' importing. The same holds for the pipe, underscore and semicolon commands below.
            frase = Replace(frase, vbTab, ",")
            ListBox1.Items.Item(i) = frase
        Next

    End Sub

    Private Sub PipeInVirgolaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PipeInVirgolaToolStripMenuItem.Click
        Dim i As Integer
        Dim frase As String

        '_,;-\t
        For i = 0 To ListBox1.Items.Count - 1
            frase = ListBox1.Items.Item(i)
            frase = Replace(frase, "|", ",")
            ListBox1.Items.Item(i) = frase
        Next

    End Sub

    Private Sub UnderscoreInVirgolaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnderscoreInVirgolaToolStripMenuItem.Click
        Dim i As Integer
        Dim frase As String

        '_,;-\t
        For i = 0 To ListBox1.Items.Count - 1
            frase = ListBox1.Items.Item(i)
            frase = Replace(frase, "_", ",")
            ListBox1.Items.Item(i) = frase
        Next

    End Sub

    Private Sub PuntoevirgolaInVirgolaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PuntoevirgolaInVirgolaToolStripMenuItem.Click
        Dim i As Integer
        Dim frase As String

        '_,;-\t
        For i = 0 To ListBox1.Items.Count - 1
            frase = ListBox1.Items.Item(i)
            frase = Replace(frase, ";", ",")
            ListBox1.Items.Item(i) = frase
        Next

    End Sub

    Private Sub ToolStripButton3_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Dim i As Integer
        Dim frase As String
        Dim Dati As Object

        '_,;-\t
        For i = 0 To ListBox1.Items.Count - 1
            frase = ListBox1.Items.Item(i)
            '---
            Dati = Split(frase, ",")
            ' Rows with fewer than three comma fields are left unchanged. The split always uses a
            ' comma, whatever separator option is set.
            If UBound(Dati) < 2 Then Continue For

            Dim c As String
            c = Dati(1)
            Dati(1) = Dati(2)
            Dati(2) = c
            ' "P1,10,20,5" becomes "P1,20,10,5", switching the row between x-y and y-x order.
            frase = Join(Dati, ",")
            ListBox1.Items.Item(i) = frase
        Next

    End Sub

    Private Sub ToolStripButton4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        Dim frase As String
        Dim Dati As Object
        Dim i As Integer
        ' Reloads the file named in the title and drops all edits. It uses the same row rules as
        ' the CSV branch of Load but without the type 8 filter, so a .DAT source lists all of its
        ' rows here.
        frase = My.Computer.FileSystem.ReadAllText(Me.Text)
        Dati = Split(Replace(frase, vbCrLf, vbLf), vbLf)
        ListBox1.Items.Clear()

        For i = 0 To UBound(Dati)
            If i < UBound(Dati) Or Dati(i) <> "" Then ListBox1.Items.Add(Dati(i))
        Next
    End Sub

End Class
