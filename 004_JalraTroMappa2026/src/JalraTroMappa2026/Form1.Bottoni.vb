' Runs the launcher window: nearly every button or menu item stores a module name in
' ModuloDaAttivare, calls AttivaModulo, and then leaves the form open, releases it with Dispose,
' or ends the program with End. Some launches first require Pregeo.Comuni to be non-empty. The P7m
' menu item copies chosen extracts into a fixed work folder and runs P7mTOTUS.EXE on it. It then
' sorts the results into archive folders and starts NorleTec.EXE. The rest of the file lays out
' the buttons in three columns, saves the window position, and paints button captions from Bottoni
' when Interfaccia is positive.
Option Explicit On

Imports System
Imports System.IO
Imports System.IO.Path
Imports System.Text
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports System.Drawing
Imports System.ComponentModel

Namespace JalraTroMappa2026
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Launches only when Pregeo.Comuni is non-empty; on an empty value it just warns and the form
    ''' stays open.
    ''' </summary>
    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        If Pregeo.Comuni = "" Then
            MsgBox("Il file Comunt.DAT NON è stato trovato." & vbCrLf & "Installare correttamente Pregeo." & vbCrLf & "Impossibile continuare!")
        Else
            ' After this launch the handler uses End rather than Dispose, so the process stops at
            ' once and Form1_Closing does not run to save the window position.
            ModuloDaAttivare = "OK_MONOGRAFIE.exe"
            AttivaModulo()
            End
        End If

    End Sub

    ''' <summary>
    ''' This follows the same guard as Button21, but it releases the form with Dispose instead of
    ''' ending the process.
    ''' </summary>
    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        If Pregeo.Comuni = "" Then
            MsgBox("Il file Comunt.DAT NON è stato trovato." & vbCrLf & "Installare correttamente Pregeo." & vbCrLf & "Impossibile continuare!")
        Else
            ModuloDaAttivare = "JalraTroETM.exe"
            AttivaModulo()
            Dispose()
        End If
    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        If Pregeo.Comuni = "" Then
            MsgBox("Il file Comunt.DAT NON è stato trovato." & vbCrLf & "Installare correttamente Pregeo." & vbCrLf & "Impossibile continuare!")
        Else
            ModuloDaAttivare = "OK_OmniaGeo.exe"
            AttivaModulo()
            Dispose()
        End If
    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        If Pregeo.Comuni = "" Then
            MsgBox("Il file Comunt.DAT NON è stato trovato." & vbCrLf & "Installare correttamente Pregeo." & vbCrLf & "Impossibile continuare!")
        Else
            ModuloDaAttivare = "OK_AutoTipologie.exe"
            AttivaModulo()
            Dispose()
        End If
    End Sub

    ''' <summary>
    ''' This handler and Button16 are the only module launches without Dispose or End, so the
    ''' launcher stays usable afterwards.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        ModuloDaAttivare = "OK_SalvaIstantanea"
        AttivaModulo()
    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        ModuloDaAttivare = "JalraTroVisualizza.exe"
        AttivaModulo()
    End Sub

    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click
        ModuloDaAttivare = "RenlaTia.EXE"
        AttivaModulo()
        Dispose()
    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        ModuloDaAttivare = "OK_DocfaBackup.exe"
        AttivaModulo()
        Dispose()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ModuloDaAttivare = "OK_ArchiviDocfa"
        AttivaModulo()
        Dispose()
    End Sub
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ModuloDaAttivare = "CES"
        AttivaModulo()
        Dispose()
    End Sub
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        ModuloDaAttivare = "DrabeNix"
        AttivaModulo()
        Dispose()
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        ModuloDaAttivare = "Planimetrie2DXF"
        AttivaModulo()
        Dispose()
    End Sub

    ''' <summary>
    ''' Before launching, this handler overwrites the CFG text file with the single ASCII character
    ''' 0. The False argument replaces any earlier content instead of appending.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim letto As String
        letto = "0"
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\RISORSE\CFG\NONCHIEDERMELOPIUAggiornaTaf.TXT", letto, False, System.Text.Encoding.ASCII)
        ModuloDaAttivare = "OK_TAFMIS"
        AttivaModulo()
        Dispose()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ModuloDaAttivare = "OK_Misurate"
        AttivaModulo()
        Dispose()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ModuloDaAttivare = "JalraTroLibretti.exe"
        AttivaModulo()
        Dispose()
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ModuloDaAttivare = "BelviVia"
        AttivaModulo()
        Dispose()
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If Pregeo.Comuni = "" Then
            MsgBox("Il file Comunt.DAT NON è stato trovato." & vbCrLf & "Installare correttamente Pregeo." & vbCrLf & "Impossibile continuare!")
        Else
            ModuloDaAttivare = "OK_ESTRATTI"
            AttivaModulo()
            Dispose()
        End If
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ModuloDaAttivare = "ASEDM.EXE"
        AttivaModulo()
        Dispose()
    End Sub
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ModuloDaAttivare = "Elab2DXF.exe"
        AttivaModulo()
        Dispose()
    End Sub
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        ModuloDaAttivare = "Estratti2DXF"
        AttivaModulo()
        Dispose()
    End Sub
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        ' This button starts no module; it hands the CXF2EMP command to ComandiJalraTroMappa inside
        ' this program.
        OKComando = "CXF2EMP"
        ComandiJalraTroMappa()
    End Sub
    ''' <summary>
    ''' This handler has no Handles clause, so clicking Label1 reaches MostraVersione only if
    ''' something else attaches it; Button24 calls the same routine.
    ''' </summary>
    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MostraVersione()
    End Sub

    ''' <summary>
    ''' Like Button21, this handler ends the process with End, so the window settings are not saved.
    ''' </summary>
    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        ModuloDaAttivare = "NorleTec"
        AttivaModulo()
        End
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        ModuloDaAttivare = "Consistenza"
        AttivaModulo()
        Dispose()
    End Sub

    Private Sub CalcoliToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalcoliToolStripMenuItem.Click
        ModuloDaAttivare = "OK_Calcoli"
        AttivaModulo()
        Dispose()
    End Sub

    Private Sub Button24_Click_1(sender As Object, e As EventArgs) Handles Button24.Click
        MostraVersione()
    End Sub

    Private Sub Button25_Click(sender As Object, e As EventArgs) Handles Button25.Click
        ' Process.Start with a web address opens it in the default browser, and the launcher keeps
        ' running.
        Process.Start("https://www.software-catasto.example")
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ' Dir returns an empty string when the file is missing, so the executable is started only
        ' when it exists. The program then ends with End, and Form1_Closing does not run.
        If Dir(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86) & "\dp2020\DP2000.exe", FileAttribute.Normal) <> "" Then
            Process.Start(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86) & "\dp2020\DP2000.exe")
            End
        Else
            MsgBox("Dp2000 non trovato!")

        End If
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        Process.Start("https://forum-topografia.example/")
    End Sub

    ''' <summary>
    ''' The extract folder is emptied and the archive folders are created before the dialog opens. A
    ''' cancelled dialog therefore still leaves C:\P7m empty.
    ''' </summary>
    Private Sub P7mTotusToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles P7mTotusToolStripMenuItem.Click
        Dim openFileDialog1 As OpenFileDialog = New OpenFileDialog()

        ' La cartella sotto C:\P7m verrà creata se non esiste già
        ' e sarà usata in seguito da P7mTOTUS.EXE
        Directory.CreateDirectory("c:\P7m\")
        ' Kill with a wildcard raises an error when nothing matches, so Dir first checks that at
        ' least one file is present.
        If Dir("c:\p7m\*.*") <> "" Then
            Kill("c:\p7m\*.*")
        End If

        ' CreateDirectory does nothing for folders that already exist, so these calls can repeat
        ' on every import.
        Directory.CreateDirectory(CartellaJalraTro & "\ARCHIVI\CXF\")
        Directory.CreateDirectory(CartellaJalraTro & "\ARCHIVI\DXF\")
        Directory.CreateDirectory(CartellaJalraTro & "\ARCHIVI\CMF\")
        Directory.CreateDirectory(CartellaJalraTro & "\ARCHIVI\GEOJSON\")
        Directory.CreateDirectory(CartellaJalraTro & "\ARCHIVI\XML\")
        Directory.CreateDirectory(CartellaJalraTro & "\ARCHIVI\P7M\")

        openFileDialog1.Title = "Indica i file P7m da analizzare"
        openFileDialog1.Filter = "Estratti P7m|*.P7m"
        openFileDialog1.Multiselect = True
        openFileDialog1.FilterIndex = 1
        openFileDialog1.RestoreDirectory = False
        Dim Provincia$
        Dim CartellaEstratto$
        If openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dim source As Object = openFileDialog1.FileNames.ToArray
            Dim index As Integer
            ' Each selected file goes both to the work folder read by P7mTOTUS.EXE and to the P7M
            ' archive. The paths c:\p7m and C:\P7M name the same folder because Windows paths
            ' ignore case.
            For index = 0 To UBound(source)
                FileRemoto = source(index)
                FileCopy(FileRemoto, "C:\P7M\" & GetFileName(FileRemoto))
                FileCopy(FileRemoto, CartellaJalraTro & "\ARCHIVI\P7M\" & GetFileName(FileRemoto))
            Next
            ' After the loop, FileRemoto holds the last selected file, so CartellaEstratto is that
            ' file's folder even when the selection spans several folders.
            CartellaEstratto = Path.GetDirectoryName(FileRemoto)
            ' WaitForExit blocks until P7mTOTUS.EXE finishes, so the scan below sees the files it
            ' leaves in C:\P7M.
            Process.Start(Application.StartupPath & "\P7mTOTUS.EXE").WaitForExit()
            ContinuaSiNo = 1 ' Si si si

            ' Only the top level of C:\P7M is scanned. Extensions are compared in upper case, so
            ' .cxf and .CXF match alike, and any other extension, including the copied .P7m files,
            ' is skipped.
            For Each foundFile As String In My.Computer.FileSystem.GetFiles(
                     "C:\P7M", Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, "*.*")
                Select Case Path.GetExtension(UCase(foundFile))
                    Case ".CXF"
                        FileRemoto = foundFile
                        ' FileRemoto is set first because CalcolaNuovoNomeFoglioCXF is called
                        ' next. The archive copy then takes its name from FileLocale as it stands
                        ' after that call.
                        CalcolaNuovoNomeFoglioCXF()
                        FileCopy(FileRemoto, CartellaJalraTro & "\ARCHIVI\CXF\" & GetFileName(FileLocale))
                        ' A SUP file with the same base name is copied only when present, and it
                        ' goes to FileLocale's full path with the SUP extension, not into the CXF
                        ' archive.
                        If Dir(ChangeExtension(FileRemoto, "SUP")) <> "" Then
                            FileCopy(ChangeExtension(FileRemoto, "SUP"), ChangeExtension(FileLocale, "SUP"))
                        End If
                    Case ".DXF"
                        ' The first four characters of the file name are passed to
                        ' ProvinciaDaComune, and the prefix comes from TempProvincia. For example,
                        ' for ABCD_xyz.DXF the code passes ABCD, and with TempProvincia equal to
                        ' PR the copies are named PR_ABCD_xyz.DXF.
                        ProvinciaDaComune(Mid(GetFileName(foundFile), 1, 4), Provincia)
                        FileCopy(foundFile, CartellaJalraTro & "\ARCHIVI\DXF\" & TempProvincia & "_" & GetFileName(foundFile))
                        ' CartellaEstratto holds the folder of the last selected extract, so the
                        ' copy lands beside it whatever the file order.
                        FileCopy(foundFile, CartellaEstratto & "\" & TempProvincia & "_" & GetFileName(foundFile))
                    Case ".CMF"
                        ProvinciaDaComune(Mid(GetFileName(foundFile), 1, 4), Provincia)
                        FileCopy(foundFile, CartellaJalraTro & "\ARCHIVI\CMF\" & TempProvincia & "_" & GetFileName(foundFile))
                        FileCopy(foundFile, CartellaEstratto & "\" & TempProvincia & "_" & GetFileName(foundFile))
                    ' CMB files follow the CMF branch, including the CMF archive folder.
                    Case ".CMB"
                        ProvinciaDaComune(Mid(GetFileName(foundFile), 1, 4), Provincia)
                        FileCopy(foundFile, CartellaJalraTro & "\ARCHIVI\CMF\" & TempProvincia & "_" & GetFileName(foundFile))
                        FileCopy(foundFile, CartellaEstratto & "\" & TempProvincia & "_" & GetFileName(foundFile))
                    Case ".GEOJSON"
                        ProvinciaDaComune(Mid(GetFileName(foundFile), 1, 4), Provincia)
                        FileCopy(foundFile, CartellaJalraTro & "\ARCHIVI\GEOJSON\" & TempProvincia & "_" & GetFileName(foundFile))
                        FileCopy(foundFile, CartellaEstratto & "\" & TempProvincia & "_" & GetFileName(foundFile))
                    ' XML files keep their name without a province prefix and are not copied
                    ' beside the extract.
                    Case ".XML"
                        FileCopy(foundFile, CartellaJalraTro & "\ARCHIVI\XML\" & GetFileName(foundFile))
                End Select
            Next
            ' NorleTec.EXE is started without waiting, and the launcher form stays open.
            Process.Start(Application.StartupPath & "\NorleTec.EXE")
        End If
    End Sub

    ''' <summary>
    ''' Every resize snaps the height back to 630, and only the width drives the layout.
    ''' </summary>
    Private Sub Form1_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Me.Height = 630
        Dim posSinistra, wid As Integer
        ' The three columns share the width minus 40 pixels. Because / gives a Double that is
        ' rounded when stored in an Integer, a width of 941 gives 901/3 = 300.33, so wid is 300.
        wid = (Me.Width - 40) / 3
        posSinistra = 5
        Button3.Width = wid
        Button3.Left = posSinistra
        Button4.Width = wid
        Button4.Left = posSinistra
        Button6.Width = Button3.Width
        Button6.Left = posSinistra
        Button8.Width = Button3.Width
        Button8.Left = posSinistra
        Button10.Width = Button3.Width
        Button10.Left = posSinistra
        Button11.Width = Button3.Width
        Button11.Left = posSinistra
        ' The second column starts 5 pixels past the end of the first. With wid 300 the columns
        ' begin at 5, 310 and 615.
        posSinistra = wid + 10

        Button1.Width = wid
        Button1.Left = posSinistra
        Button5.Width = wid
        Button5.Left = posSinistra
        Button16.Width = wid
        Button16.Left = posSinistra
        Button17.Width = wid
        Button17.Left = posSinistra
        Button18.Width = wid
        Button18.Left = posSinistra
        Button19.Width = wid
        Button19.Left = posSinistra
        Button20.Width = wid
        Button20.Left = posSinistra
        Button21.Width = wid
        Button21.Left = posSinistra
        Button22.Width = wid
        Button22.Left = posSinistra

        ' The third column adds the same 5-pixel gap again: 2*300 + 15 = 615.
        posSinistra = (wid * 2) + 15
        Button2.Width = wid
        Button2.Left = posSinistra
        Button7.Width = wid
        Button7.Left = posSinistra
        Button9.Width = wid
        Button9.Left = posSinistra
        Button12.Width = wid
        Button12.Left = posSinistra
        Button13.Width = wid
        Button13.Left = posSinistra
        Button14.Width = wid
        Button14.Left = posSinistra
        Button15.Width = wid
        Button15.Left = posSinistra
        Button23.Width = wid
        Button23.Left = posSinistra
        Button24.Width = wid
        Button24.Left = posSinistra

        ' Button25 spans the first two columns plus the gap between them, so with wid 300 it is
        ' 605 wide starting at 5.
        Button25.Left = 5
        Button25.Width = wid * 2 + 5


    End Sub

    ''' <summary>
    ''' Position and size are saved as strings under the JalraTroMappa / Finestra registry keys. The
    ''' saved height is normally 630 because Form1_Resize forces it.
    ''' </summary>
    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        SaveSetting("JalraTroMappa", "Finestra", "Left", Me.Location.X.ToString)
        SaveSetting("JalraTroMappa", "Finestra", "Top", Me.Location.Y.ToString)
        SaveSetting("JalraTroMappa", "Finestra", "Width", Me.Size.Width.ToString)
        SaveSetting("JalraTroMappa", "Finestra", "Height", Me.Size.Height.ToString)
    End Sub

    ''' <summary>
    ''' Clicking this menu item runs no code.
    ''' </summary>
    Private Sub RifereLoginToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RifereLoginToolStripMenuItem.Click

    End Sub

    Private Sub Button24_Paint(sender As Object, e As PaintEventArgs) Handles Button24.Paint
        ' The Paint event fires after the button has drawn itself. Clearing Text stops the stock
        ' caption from showing under the lines drawn here, and nothing changes when Interfaccia is
        ' zero or less.
        If Interfaccia > 0 Then
            Button24.Text = ""

            Dim A As Object
            ' Without an appended line break, the Bottoni entry must contain at least one vbCrLf,
            ' or A(1) is out of range. The first line is drawn in fontTitolo at y 5 and the second
            ' in fontSotto at y 25, both at x Ichese.
            A = Split(CType(Bottoni(24), String), vbCrLf)
            With e.Graphics
                .DrawString(A(0), fontTitolo, Brushes.Black, Ichese, 5)
                .DrawString(A(1) & vbCrLf, fontSotto, Brushes.Black, Ichese, 25)
            End With

        End If
    End Sub

    Private Sub Button25_Paint(sender As Object, e As PaintEventArgs) Handles Button25.Paint
        If Interfaccia > 0 Then
            Dim Comando$
            Comando = CType(Bottoni(25), String)
            Button25.Text = ""
            Dim A As Object
            ' Appending vbCrLf adds one element to the split, so the entry needs at least one line
            ' break to yield A(2). For example, "Title" & vbCrLf & "Sub" splits into Title, Sub
            ' and an empty third line drawn at y 40.
            A = Split(Comando & vbCrLf, vbCrLf)
            With e.Graphics
                .DrawString(A(0), fontTitolo, Brushes.Black, Ichese, 5)
                .DrawString(A(1), fontSotto, Brushes.Black, Ichese, 25)
                .DrawString(A(2), fontSotto, Brushes.Black, Ichese, 40)
            End With

        End If
    End Sub

    Private Sub Button11_Paint(sender As Object, e As PaintEventArgs) Handles Button11.Paint
        If Interfaccia > 0 Then
            Button11.Text = ""
            Dim A As Object
            ' This uses the same three-line scheme as Button25: the extra vbCrLf gives a blank
            ' third line when the entry has only two.
            A = Split(Bottoni(11) & vbCrLf, vbCrLf)
            With e.Graphics
                .DrawString(A(0), fontTitolo, Brushes.Black, Ichese, 5)
                .DrawString(A(1), fontSotto, Brushes.Black, Ichese, 25)
                .DrawString(A(2), fontSotto, Brushes.Black, Ichese, 40)
            End With
        End If
    End Sub

    Private Sub Button10_Paint(sender As Object, e As PaintEventArgs) Handles Button10.Paint
        If Interfaccia > 0 Then
            Button10.Text = ""
            Dim A As Object
            A = Split(Bottoni(10) & vbCrLf, vbCrLf)
            With e.Graphics
                .DrawString(A(0), fontTitolo, Brushes.Black, Ichese, 5)
                .DrawString(A(1), fontSotto, Brushes.Black, Ichese, 25)
                .DrawString(A(2), fontSotto, Brushes.Black, Ichese, 40)
            End With
        End If
    End Sub

    Private Sub Button3_Paint(sender As Object, e As PaintEventArgs) Handles Button3.Paint
        If Interfaccia > 0 Then
            Button3.Text = ""
            Dim A As Object
            A = Split(Bottoni(3) & vbCrLf, vbCrLf)
            With e.Graphics
                .DrawString(A(0), fontTitolo, Brushes.Black, Ichese, 5)
                .DrawString(A(1), fontSotto, Brushes.Black, Ichese, 25)
                .DrawString(A(2), fontSotto, Brushes.Black, Ichese, 40)
            End With
        End If
    End Sub

    Private Sub Button8_Paint(sender As Object, e As PaintEventArgs) Handles Button8.Paint
        If Interfaccia > 0 Then
            Button8.Text = ""
            Dim A As Object
            ' This uses the two-line scheme, as Button24, Button4 and Button5 do, so the entry
            ' needs at least one vbCrLf.
            A = Split(CType(Bottoni(8), String), vbCrLf)
            With e.Graphics
                .DrawString(A(0), fontTitolo, Brushes.Black, Ichese, 5)
                .DrawString(A(1), fontSotto, Brushes.Black, Ichese, 25)
            End With
        End If
    End Sub

    Private Sub Button6_Paint(sender As Object, e As PaintEventArgs) Handles Button6.Paint
        If Interfaccia > 0 Then
            Button6.Text = ""
            Dim A As Object
            A = Split(Bottoni(6) & vbCrLf, vbCrLf)
            With e.Graphics
                .DrawString(A(0), fontTitolo, Brushes.Black, Ichese, 5)
                .DrawString(A(1), fontSotto, Brushes.Black, Ichese, 25)
                .DrawString(A(2), fontSotto, Brushes.Black, Ichese, 40)
            End With
        End If
    End Sub

    Private Sub Button4_Paint(sender As Object, e As PaintEventArgs) Handles Button4.Paint
        If Interfaccia > 0 Then
            Button4.Text = ""
            Dim A As Object
            A = Split(CType(Bottoni(4), String), vbCrLf)
            With e.Graphics
                .DrawString(A(0), fontTitolo, Brushes.Black, Ichese, 5)
                .DrawString(A(1), fontSotto, Brushes.Black, Ichese, 25)
            End With
        End If
    End Sub

    Private Sub Button5_Paint(sender As Object, e As PaintEventArgs) Handles Button5.Paint
        If Interfaccia > 0 Then
            Button5.Text = ""
            Dim A As Object
            A = Split(CType(Bottoni(5), String), vbCrLf)
            With e.Graphics
                .DrawString(A(0), fontTitolo, Brushes.Black, Ichese, 5)
                .DrawString(A(1), fontSotto, Brushes.Black, Ichese, 25)
            End With
        End If
    End Sub


End Class
End Namespace
