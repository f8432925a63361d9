' Manages "Estratti", each a pair of .EMP and .PNG files sharing a base name, in the folder whose
' path is shown in Label1.Text and listed in ListBox1. A single Estratto can be copied into a
' COPIA folder under CartellaJalraTroRISORSE, and that folder can later be pasted back, zipped or
' emptied. The handlers also archive every qualifying Estratto into ASEDM subfolders, naming each
' copy from fields in its EMP header, and they rename, delete and import Estratti. After each
' change to the folder, AggiornaListon is called, and the list item names are treated as base
' names plus a four-character extension such as ".PNG".
Imports System.IO
Imports System.IO.Compression
Imports Microsoft.VisualBasic.FileIO
Partial Public Class Form9
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the selected Estratto's EMP and PNG into the COPIA folder under its own base name.
    ''' </summary>
    Private Sub CopiaEstrattoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopiaEstrattoToolStripMenuItem.Click
        If ListBox1.SelectedIndex < 0 Then MsgBox("Seleziona un Estratto!") : Exit Sub
        Dim EstrattoX As String
        Dim PartiPercorso As Object
        EstrattoX = Label1.Text & "\" & ListBox1.Items(ListBox1.SelectedIndex)
        ' Drops the last four characters, the dot and extension, so "...\ABC.PNG" becomes
        ' "...\ABC" and both file types can be rebuilt from it.
        EstrattoX = Mid(EstrattoX, 1, Len(EstrattoX) - 4)

        PartiPercorso = Split(EstrattoX, "\")
        ' The last element after splitting on "\" is the bare base name, so the copies land
        ' directly in COPIA with no source folders.
        FileCopy(EstrattoX & ".PNG", CartellaJalraTroRISORSE & "\COPIA\" & PartiPercorso(UBound(PartiPercorso)) & ".PNG")
        FileCopy(EstrattoX & ".EMP", CartellaJalraTroRISORSE & "\COPIA\" & PartiPercorso(UBound(PartiPercorso)) & ".EMP")
        MsgBox("Estratto copiato in " & CartellaJalraTroRISORSE & "\COPIA")
        Exit Sub
    End Sub

    Private Sub IncollaEstrattiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IncollaEstrattiToolStripMenuItem.Click

        ' Disposes the displayed image first, so a file it may keep open can be overwritten by the
        ' copy below.
        If PictureBox1.Image IsNot Nothing Then PictureBox1.Image.Dispose()


        ' The True argument overwrites any same-named files already in the current folder with the
        ' ones held in COPIA.
        My.Computer.FileSystem.CopyDirectory(CartellaJalraTroRISORSE & "\COPIA", Label1.Text, True)

        AggiornaListon()

    End Sub

    ''' <summary>
    ''' Copies every qualifying Estratto of the current folder into the ASEDM archive, renaming each
    ''' copy from fields in the first line of its EMP.
    ''' </summary>
    Private Sub ArchiviaTuttoSuASEDMToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ArchiviaTuttoSuASEDMToolStripMenuItem.Click

        Dim I As Integer
        Dim stemp As String
        Dim sVettATTR As Object
        Dim sVettDATA As Object
        Dim sNrEstD As String = ""
        Dim sProgr As String
        Dim sDD As String
        Dim sPcode As String = ""
        Dim sStringa5 As String
        Dim sSCartellaAlfa2 As String = ""
        Dim sDATAinv As String = ""

        ' The comparison is case-insensitive, and it blocks archiving from a folder that is
        ' already inside the archive.
        If InStr(UCase(Label1.Text), "\JALRATRO\ASEDM\") > 0 Then
            MsgBox("Archiviazione Impossibile!" & vbCrLf & vbCrLf & " Sei già nella cartella Archivio!!!")

            Exit Sub

        End If
        ListBox1.SelectedIndex = -1

        If ListBox1.SelectedIndex > -1 Then
            MsgBox("Operazione permessa solo se nessun Estratto è selezionato!")
            Exit Sub
        End If

        For I = 0 To ListBox1.Items.Count - 1
            stemp = ListBox1.Items(I)

            ' The base name is the text before the first dot, so a name with extra dots is cut at
            ' the first one.
            sVettATTR = Split(stemp, ".")
            ' The form title shows the item being processed, as a simple progress indicator.
            Me.Text = stemp
            stemp = sVettATTR(0)
            If Dir(Label1.Text & "\" & stemp & ".EMP") <> "" And Dir(Label1.Text & "\" & stemp & ".PNG") <> "" Then
                sStringa5 = My.Computer.FileSystem.ReadAllText(Label1.Text & "\" & stemp & ".EMP")
                sVettATTR = Split(sStringa5, vbCrLf)
                ' Archives only EMP files whose first line contains "|PUB|" and not
                ' "0|AUTOALLESTITO|", and whose text has more than six lines.
                If InStr(sVettATTR(0), "0|AUTOALLESTITO|") < 1 And InStr(sVettATTR(0), "|") > 0 And InStr(sVettATTR(0), "|PUB|") > 0 And UBound(sVettATTR) > 5 Then

                    sVettATTR = Split(sVettATTR(0), "|")

                    ' The header needs at least ten "|"-separated fields, and its first field must
                    ' be "0".
                    If UBound(sVettATTR) > 8 And sVettATTR(0) = "0" Then

                        sNrEstD = sVettATTR(6)
                        sProgr = sVettATTR(4)
                        sVettDATA = Split(sVettATTR(2), "/")
                        ' Reorders the eight characters of field 1 as characters 5-8, then 3-4,
                        ' then 1-2, so "12345678" becomes "56783412".
                        sDATAinv = Mid(sVettATTR(1), 5, 4) & Mid(sVettATTR(1), 3, 2) & Mid(sVettATTR(1), 1, 2)
                        ' Builds the archive name from these parts: field 6, the first five
                        ' characters of field 3 padded with one "0", field 4, the reordered field
                        ' 1, and the part of field 2 before the first "/" from its third character
                        ' onward. With fields "AB12", "123", "7", "12345678" and "XY45/9", the
                        ' result is "AB12_1230_7_56783412_45".
                        sDD = sNrEstD & "_" & Mid(sVettATTR(3) & "0", 1, 5) & "_" & sProgr & "_" & sDATAinv & "_" & Mid(sVettDATA(0), 3)


                        If Dir(Label1.Text & "\" & stemp & ".PNG") <> "" Then
                            ' The subfolder is named after the first two characters of the archive
                            ' name, which are the first two characters of field 6.
                            sSCartellaAlfa2 = Mid(sDD, 1, 2)
                            System.IO.Directory.CreateDirectory(CartellaJalraTro & "\ASEDM\" & sSCartellaAlfa2)
                            FileCopy(Label1.Text & "\" & stemp & ".EMP", CartellaJalraTro & "\ASEDM\" & sSCartellaAlfa2 & "\" & sDD & ".EMP")
                            FileCopy(Label1.Text & "\" & stemp & ".PNG", CartellaJalraTro & "\ASEDM\" & sSCartellaAlfa2 & "\" & sDD & ".PNG")
                        End If
                    End If
                End If

            End If
        Next
        MsgBox("Archiviazione terminata!")


    End Sub


    ''' <summary>
    ''' Renames both files of the selected Estratto to a name the user types, keeping their
    ''' extensions.
    ''' </summary>
    Private Sub RinominaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RinominaToolStripMenuItem.Click

        If ListBox1.SelectedIndex < 0 Then MsgBox("Seleziona un Estratto!") : Exit Sub

        Dim sNomeOrig As String
        Dim sPrompt As String
        Dim sTitle As String
        Dim sNome As String
        Dim vEstratto As Object

        sNomeOrig = ListBox1.Items(ListBox1.SelectedIndex)
        sPrompt = "Nuovo Nome Estratto"
        sTitle = "Rinomina EStratto"
        vEstratto = Split(sNomeOrig, ".", -1)
        sNome = vEstratto(0)
        sNome = InputBox(sPrompt, sTitle, sNome)
        If sNome Is "" Then Exit Sub

        ' Refuses the rename if either target file already exists, so no file with the new name is
        ' ever overwritten.
        If Dir(Label1.Text & "\" & sNome & ".EMP") <> "" Or Dir(Label1.Text & "\" & sNome & ".PNG") <> "" Then
            MsgBox("Estratto Esistente!  " & sNome)
            Exit Sub
        End If


        ' Each file is renamed only if it exists, so an Estratto with only one of its two files
        ' can still be renamed.
        If Dir(Label1.Text & "\" & vEstratto(0) & ".EMP") <> "" Then
            Rename(Label1.Text & "\" & vEstratto(0) & ".EMP", Label1.Text & "\" & sNome & ".EMP")
        End If

        If Dir(Label1.Text & "\" & vEstratto(0) & ".PNG") <> "" Then
            Rename(Label1.Text & "\" & vEstratto(0) & ".PNG", Label1.Text & "\" & sNome & ".PNG")
        End If

        AggiornaListon()
    End Sub

    Private Sub RifareCopiaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RifareCopiaToolStripMenuItem.Click

        ' Kill with a wildcard deletes only the files in COPIA and leaves any subfolders in place.
        If Dir(CartellaJalraTroRISORSE & "\COPIA\*.*") <> "" Then
            Kill(CartellaJalraTroRISORSE & "\COPIA\*.*")
            MsgBox("Azzerato Copia Estratti!")
        Else
            MsgBox("La cartella " & CartellaJalraTroRISORSE & "\COPIA" & vbCrLf & " è vuota!")
        End If

    End Sub

    ''' <summary>
    ''' Packs the COPIA contents into a ZIP file at a path the user chooses.
    ''' </summary>
    Private Sub ZipCartellaCopiaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ZipCartellaCopiaToolStripMenuItem.Click
        If Dir(CartellaJalraTroRISORSE & "\COPIA\*.*") = "" Then MsgBox("Non vi sono Estratti copiati!") : Exit Sub
        Dim savefiledialog1 As New SaveFileDialog
        Dim sZFilePath As String


        savefiledialog1.Filter = "Zip File (*.ZIP)|*.ZIP"
        savefiledialog1.FilterIndex = 1
        savefiledialog1.RestoreDirectory = False

        If savefiledialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            sZFilePath = savefiledialog1.FileName
        Else
            Exit Sub
        End If

        If Dir(sZFilePath) <> "" Then
            ' Style 4 shows Yes/No buttons, and a return value of 6 means the user pressed Yes, so
            ' the existing file is deleted before zipping.
            If MsgBox("Il file " & vbCrLf & sZFilePath & vbCrLf & " è esistente. Sovrascrivere ???", 4) = 6 Then
                Kill(sZFilePath)
            Else
                Exit Sub
            End If
        End If

        ' With includeBaseDirectory set to True, every entry in the archive sits under a top-level
        ' COPIA folder.
        ZipFile.CreateFromDirectory(CartellaJalraTro & "\risorse\COPIA", sZFilePath, CompressionLevel.Optimal, True)

        MsgBox("Fatto!")
    End Sub

    Private Sub ToolStripButton5_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton5.Click

        ScattaUnaFoto()

    End Sub


    ''' <summary>
    ''' Sends the selected Estratto's EMP and PNG to the recycle bin, then keeps the selection at
    ''' the same position.
    ''' </summary>
    Private Sub ELIMINAESTRATTOToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ELIMINAESTRATTOToolStripMenuItem.Click

        Dim sPathIn As String
        Dim selitem As Integer
        If ListBox1.SelectedIndex < 0 Then MsgBox("Dove vuto ndare sensa un Estratto?" & vbCrLf & "Selezionare un Estratto!") : Exit Sub

        selitem = ListBox1.SelectedIndex
        sPathIn = Label1.Text & "\" & ListBox1.Items(ListBox1.SelectedIndex)

        sPathIn = Path.ChangeExtension(sPathIn, "EMP")

        If Dir(sPathIn) <> "" Then
            ' With AllDialogs, the system shows its confirmation, and a user cancel is ignored
            ' (DoNothing) rather than raised as an exception.
            My.Computer.FileSystem.DeleteFile(sPathIn, UIOption.AllDialogs, RecycleOption.SendToRecycleBin, UICancelOption.DoNothing)
        End If
        sPathIn = Path.ChangeExtension(sPathIn, "PNG")

        If Dir(sPathIn) <> "" Then
            My.Computer.FileSystem.DeleteFile(sPathIn, UIOption.AllDialogs, RecycleOption.SendToRecycleBin, UICancelOption.DoNothing)
        End If

        AggiornaListon()
        ' Clamps the old index to the shortened list. If the list is now empty, Count - 1 is -1,
        ' which clears the selection.
        ListBox1.SelectedIndex = Math.Min(selitem, ListBox1.Items.Count - 1)

    End Sub


    Private Sub Label5_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Imports an Estratto from a chosen EMP, together with its sibling PNG, or from a ZIP file,
    ''' then selects the imported Estratto in the list.
    ''' </summary>
    Private Sub ToolStripButton8_Click_3(sender As Object, e As EventArgs) Handles ToolStripButton8.Click   '(IMPORTA ESTRATTO)

        Dim ofAppl As OpenFileDialog = New OpenFileDialog()
        Dim sPathscActor As String
        Dim sNomeP1 As String
        Dim sPathscIN As String
        Dim vETT As Object
        ofAppl.Filter = "EMP-ZIP files (*.EMP;*.ZIP)|*.EMP;*.ZIP"
        ofAppl.RestoreDirectory = False

        If ofAppl.ShowDialog() = DialogResult.OK Then
            ' The extension is upper-cased below, so it matches whatever case the user typed; the path keeps its
            ' own case, which a case-sensitive file system needs.
            sPathscActor = ofAppl.FileName
            sNomeP1 = UCase(ofAppl.SafeFileName)

            sPathscIN = Label1.Text & "\" & sNomeP1

            vETT = Split(sPathscActor, ".")
            ' The extension is taken as the text after the last dot of the full path.
            Select Case UCase(vETT(UBound(vETT)))
                Case Is = "EMP"
                    ' The check is case-insensitive, so picking a file from the current folder
                    ' itself is refused, even when the two paths differ only in case.
                    If UCase(sPathscActor) = UCase(sPathscIN) Then MsgBox("Impossibile copiare su se stessi!") : Exit Sub
                    ' The copies take the upper-cased file name, and that name is also stored in
                    ' EstrattoSelezione for the reselect loop below.
                    FileCopy(sPathscActor, sPathscIN)
                    FileCopy(Replace(sPathscActor, ".EMP", ".PNG"), Replace(sPathscIN, ".EMP", ".PNG"))
                    MsgBox(sNomeP1 & " importato in " & Label1.Text & "\")
                    EstrattoSelezione = UCase(sNomeP1)
                    AggiornaListon()


                ' A PNG or PDF pick is accepted but imports nothing.
                Case Is = "PNG", "PDF"


                Case Is = "ZIP"
                    ' ExtractToDirectory throws if a file to extract already exists, so earlier
                    ' contents are removed first.
                    If Dir(CartellaJalraTro & "\temp\*.EMP") <> "" Then Kill(CartellaJalraTro & "\temp\*.EMP")
                    If Dir(CartellaJalraTro & "\temp\*.PNG") <> "" Then Kill(CartellaJalraTro & "\temp\*.PNG")
                    If Dir(CartellaJalraTro & "\temp\*.PDF") <> "" Then Kill(CartellaJalraTro & "\temp\*.PDF")
                    Dim sZipTemp As String = CartellaJalraTro & "\temp\IMPORTAZIP"
                    ' The extraction folder is deleted recursively, subfolders included, before
                    ' each import.
                    If Directory.Exists(sZipTemp) Then Directory.Delete(sZipTemp, True)
                    ZipFile.ExtractToDirectory(sPathscActor, sZipTemp)
                    ' Only the first EMP and first PNG found, in any subfolder, are imported.
                    sPathscIN = Directory.GetFiles(sZipTemp, "*.EMP", System.IO.SearchOption.AllDirectories)(0)
                    sNomeP1 = Path.GetFileName(sPathscIN)
                    ' Files from a ZIP keep their names as stored in the archive, not upper-cased.
                    FileCopy(sPathscIN, Label1.Text & "\" & sNomeP1)
                    sPathscIN = Directory.GetFiles(sZipTemp, "*.PNG", System.IO.SearchOption.AllDirectories)(0)
                    sNomeP1 = Path.GetFileName(sPathscIN)
                    FileCopy(sPathscIN, Label1.Text & "\" & sNomeP1)
                    ' The PNG's name drives the reselect, and it matches its EMP because the
                    ' comparison below ignores the extension.
                    EstrattoSelezione = UCase(sNomeP1)

            End Select


        End If

        ' Runs even when the dialog was cancelled, so the list is refreshed in every case.
        AggiornaListon()

        ' Compares names without their four-character extension and in upper case, so "ABC.EMP"
        ' selects a list item "abc.png". The loop stops at the first match.
        For I As Integer = 0 To ListBox1.Items.Count - 1

            sPathscActor = UCase(ListBox1.Items(I))
            sPathscActor = Mid(sPathscActor, 1, Len(sPathscActor) - 4)
            If sPathscActor = Mid(EstrattoSelezione, 1, Len(EstrattoSelezione) - 4) Then
                ListBox1.SelectedIndex = I

                Exit For
            End If
        Next
    End Sub

    Private Sub ToolStripButton1_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton1.Click

        VerificaEstratto.ShowDialog()

    End Sub

    Private Sub CheckBox3_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripLabel1_Click_1(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripButton9_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton9.Click
        ' AttivaModulo runs with the module name set here, and End then terminates the whole
        ' application.
        ModuloDaAttivare = "ASEDM.EXE"
        AttivaModulo()
        End
    End Sub

    Private Sub ToolStripButton11_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton11.Click
        ' After returning to Geomappa, End terminates this application at once.
        TornaAGeomappa()
        End

    End Sub

    Private Sub ToolStripLabel1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Form9_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Dim L As Integer
        Dim sy As Integer

        ' Splits the width left after ListBox1, ToolStrip2, ListBox6 and 60 pixels of margins into
        ' two equal columns. With Width 1200, ListBox1 300, ToolStrip2 40 and ListBox6 200, L =
        ' (1200 - 600) / 2 = 300.
        L = (Me.Width - (ListBox1.Width + ToolStrip2.Width + 60 + ListBox6.Width)) / 2
        ListBox2.Width = L
        ListBox5.Width = L
        PictureBox1.Width = L

        ' ListBox5 and PictureBox1 share the first column, ListBox2 takes the second, and ListBox6
        ' and ListBox7 take the third, with 10-pixel gaps between columns.
        ListBox5.Left = ListBox1.Width + 20
        ListBox2.Left = ListBox5.Left + L + 10
        PictureBox1.Left = ListBox1.Width + 20
        ListBox6.Left = ListBox2.Left + L + 10
        ListBox7.Left = ListBox2.Left + L + 10

        Label3.Left = ListBox6.Left
        Label7.Left = ListBox6.Left
        Label10.Left = ListBox6.Left
        ' Label17 is right-aligned with the right edge of ListBox6.
        Label17.Left = ListBox6.Left + ListBox6.Width - Label17.Width


        ' ListBox1 and ListBox2 stretch to the form's bottom, leaving room for ToolStrip1 and a
        ' 40-pixel margin.
        sy = Me.Height - (ListBox1.Top + ToolStrip1.Height + 40)
        ListBox1.Height = sy
        ListBox2.Height = sy

        sy = Me.Height - (PictureBox1.Top + ToolStrip1.Height + 50)

        PictureBox1.Height = sy

        ' ListBox7 leaves two label heights free below it for Label10, which sits half a label
        ' height under it, with Label17 on the same row.
        sy = Me.Height - (ListBox7.Top + ToolStrip1.Height + 40 + Label10.Height * 2)

        ListBox7.Height = sy
        Label10.Top = ListBox7.Top + ListBox7.Height + (Label10.Height / 2)
        Label17.Top = Label10.Top

    End Sub

End Class
