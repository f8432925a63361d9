' Handles the main window's toolbar, menu and picture clicks: each one opens a document or web
' page in its default handler, starts a companion executable, or passes a command to the form's
' dispatcher. Launches go through shared fields: a handler stores a module name in
' ModuloDaAttivare before calling AttivaModulo, or a command keyword in OKComando before calling
' ComandiJalraTroMappa, so the assignment must always come first. Downloads work the same way,
' with FileRemoto and FileLocale set before DownLoadDiretto runs. Several launches first require
' Comuni to be non-empty, and a few dispose the form after starting another program.
Option Strict Off
Imports System.Data
Imports System.Data.SqlTypes
Imports System.IO
Imports System.Object
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports System.Net.Mail
Imports System.Diagnostics
Imports System.Text

Namespace JalraTroMappa2025
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub VersioneToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VersioneToolStripMenuItem.Click
        ' Dir returns an empty string when the flag file is absent, so Kill runs only when the
        ' file exists and cannot fail on a missing file. Removing the file turns the update notice
        ' back on before the document opens.
        If FileSystem.Dir(CartellaJalraTro & "\RISORSE\DisattivaAvvisoAggiornamenti.TXT") <> "" Then FileSystem.Kill(CartellaJalraTro & "\RISORSE\DisattivaAvvisoAggiornamenti.TXT")
        Process.Start("https://www.geo-software.example/collaudo/collaudo.pdf")
    End Sub

    Private Sub ToolStripMenuItem4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        ' AttivaModulo reads ModuloDaAttivare, so the name must be assigned before the call.
        ModuloDaAttivare = "RenlaTia.EXE"
        AttivaModulo()
        ' The main window closes once RenlaTia is started.
        Me.Dispose()
    End Sub

    Private Sub RegistratiToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles RegistratiToolStripMenuItem.Click
        ' The message only informs the user; nothing returns here, so the contact module is
        ' started and the form disposed whether or not Logato is positive.
        If Logato > 0 Then MsgBox("Sei già Registrato!")
        ModuloDaAttivare = "OK_modulodicontatto.exe"
        ' Starts the program from the application's own folder with Process.Start instead of going
        ' through AttivaModulo.
        Process.Start(Application.StartupPath & "\" & ModuloDaAttivare)

        ' Disposing the form runs the Dispose override at the end of this class with disposing set
        ' to True.
        Me.Dispose()
    End Sub

    Private Sub MostraVersioneToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MostraVersioneToolStripMenuItem.Click
        MostraVersione()
    End Sub

    Private Sub DownloadPregeoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DownloadPregeoToolStripMenuItem.Click
        Process.Start("https://www.agenziaentrate.gov.it/portale/schede/fabbricatiterreni/aggiornamento-catasto-terreni-pregeo/software-pregeo/versioni-precedenti-del-software-pregeo")
    End Sub

    Private Sub ToolStripButton1_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        MostraVersione()
    End Sub


    Private Sub INostriVideoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles INostriVideoToolStripMenuItem.Click
        Process.Start("https://www.youtube.com/channel/UC0000000000000000000000")

    End Sub

    Private Sub LeNostraGuideToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LeNostraGuideToolStripMenuItem.Click
        Process.Start("https://www.geo-software.example/Guida/guida.PDF")

    End Sub

    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click
        Process.Start("https://forum.geo-community.example/")
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ' ComandiJalraTroMappa reads OKComando. This button sends the same keyword as the
        ' CXFEMPDXF menu item below, so both start the same conversion.
        OKComando = "CXF2EMP"
        ComandiJalraTroMappa()
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripButton10_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripButton12_Click(sender As Object, e As EventArgs) Handles ToolStripButton12.Click
        ' An empty Comuni is taken to mean Comunt.DAT was not found. The module is then not
        ' started and only the message appears. The same guard is used by several other buttons
        ' below.
        If Comuni = "" Then
            MsgBox("Il file Comunt.DAT NON è stato trovato." & vbCrLf & "Installare correttamente Pregeo." & vbCrLf & "Impossibile continuare!")
        Else
            ModuloDaAttivare = "OK_ESTRATTI"
            AttivaModulo()
        End If


    End Sub

    Private Sub ToolStripButton13_Click(sender As Object, e As EventArgs) Handles ToolStripButton13.Click
        ModuloDaAttivare = "BelviVia"
        AttivaModulo()

    End Sub

    Private Sub ToolStripButton14_Click(sender As Object, e As EventArgs) Handles ToolStripButton14.Click
        ModuloDaAttivare = "JalraTroLibretti.exe"
        AttivaModulo()

    End Sub

    Private Sub ToolStripButton29_Click(sender As Object, e As EventArgs) Handles ToolStripButton29.Click

        Dim Daaggiornare As String
        Daaggiornare = "0"
        ' Writes the single character "0" in ASCII and overwrites any earlier content, because the
        ' append argument is False. This happens before the TAF module starts, so the file is in
        ' place when that module runs.
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\RISORSE\CFG\" & "NONCHIEDERMELOPIUAggiornaTaf.TXT", Daaggiornare, False, System.Text.Encoding.ASCII)
        ModuloDaAttivare = "OK_TAFMIS"
        AttivaModulo()

    End Sub

    Private Sub ToolStripButton16_Click(sender As Object, e As EventArgs) Handles ToolStripButton16.Click
        ModuloDaAttivare = "OK_Misurate"
        AttivaModulo()

    End Sub

    Private Sub ToolStripButton27_Click(sender As Object, e As EventArgs) Handles ToolStripButton27.Click
        If Comuni = "" Then
            MsgBox("Il file Comunt.DAT NON è stato trovato." & vbCrLf & "Installare correttamente Pregeo." & vbCrLf & "Impossibile continuare!")
        Else
            ModuloDaAttivare = "OK_OmniaGeo.exe"
            AttivaModulo()

        End If


    End Sub

    Private Sub ToolStripButton26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton26.Click
        If Comuni = "" Then
            MsgBox("Il file Comunt.DAT NON è stato trovato." & vbCrLf & "Installare correttamente Pregeo." & vbCrLf & "Impossibile continuare!")
        Else
            ModuloDaAttivare = "OK_AutoTipologie.exe"
            AttivaModulo()
        End If
    End Sub

    Private Sub ToolStripButton25_Click(sender As Object, e As EventArgs) Handles ToolStripButton25.Click
        ModuloDaAttivare = "OK_SalvaIstantanea"
        AttivaModulo()

    End Sub

    Private Sub ToolStripButton24_Click(sender As Object, e As EventArgs) Handles ToolStripButton24.Click
        ModuloDaAttivare = "JalraTroVisualizza.exe"
        AttivaModulo()

    End Sub

    Private Sub ToolStripButton20_Click(sender As Object, e As EventArgs) Handles ToolStripButton20.Click
        ModuloDaAttivare = "OK_DocfaBackup.exe"
        AttivaModulo()

    End Sub

    Private Sub ToolStripButton19_Click(sender As Object, e As EventArgs) Handles ToolStripButton19.Click
        ModuloDaAttivare = "DrabeNix"
        AttivaModulo()

    End Sub

    Private Sub ToolStripButton18_Click(sender As Object, e As EventArgs) Handles ToolStripButton18.Click
        ModuloDaAttivare = "Planimetrie2DXF"
        AttivaModulo()

    End Sub

    Private Sub ToolStripButton28_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton28.Click
        If Comuni = "" Then
            MsgBox("Il file Comunt.DAT NON è stato trovato." & vbCrLf & "Installare correttamente Pregeo." & vbCrLf & "Impossibile continuare!")
        Else
            ModuloDaAttivare = "JalraTroETM.exe"
            AttivaModulo()

        End If


    End Sub

    Private Sub ToolStripButton17_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton17.Click
        If Comuni = "" Then
            MsgBox("Il file Comunt.DAT NON è stato trovato." & vbCrLf & "Installare correttamente Pregeo." & vbCrLf & "Impossibile continuare!")
        Else
            ModuloDaAttivare = "OK_MONOGRAFIE.exe"
            AttivaModulo()

        End If

    End Sub

    Private Sub ToolStripMenuItem16_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem16.Click
        ModuloDaAttivare = "OK_ArchiviDocfa"
        AttivaModulo()

    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripMenuItem18_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem18.Click
        ModuloDaAttivare = "Consistenza"
        AttivaModulo()

    End Sub

    Private Sub ToolStripMenuItem17_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem17.Click
        ModuloDaAttivare = "CES"
        AttivaModulo()
        ' As with RenlaTia, the main window is disposed once the CES module has been started.
        Me.Dispose()

    End Sub

    Private Sub ToolStripMenuItem10_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem10.Click
        ModuloDaAttivare = "OK_Configura"
        AttivaModulo()

    End Sub

    Private Sub ToolStripMenuItem11_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem11.Click
        ModuloDaAttivare = "OK_BackGeoConfigura"
        AttivaModulo()

    End Sub

    Private Sub ToolStripMenuItem12_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem12.Click
        ' ShowDialog opens the default instance of Form7 as a modal window, so this handler blocks
        ' until that window closes.
        Form7.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem13_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem13.Click
        ModuloDaAttivare = "OK_Calcoli"
        AttivaModulo()

    End Sub

    Private Sub ToolStripMenuItem14_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem14.Click
        ModuloDaAttivare = "NorleTec"
        AttivaModulo()

    End Sub

    Private Sub ToolStripMenuItem15_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem15.Click
        ModuloDaAttivare = "DXF2WEGIS"
        AttivaModulo()

    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        ' The path is built from the 32-bit Program Files folder. Process.Start raises an
        ' exception if the executable is not there, and this handler does not catch it.
        Process.Start(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86) + "\dp2020\DP2000.exe")
    End Sub

    Private Sub IMieiPreferitiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IMieiPreferitiToolStripMenuItem.Click
        Process.Start(Application.StartupPath & "\" & "PellaRix.exe")

    End Sub

    Private Sub ToolStripMenuItem1_Click_1(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        Process.Start("https://forum.geo-community.example/?t=61774990&st=270#lastpost")

    End Sub

    ''' <summary>
    ''' Runs only after DragEnter has set the Copy effect. With the effect left at None, WinForms
    ''' does not raise DragDrop.
    ''' </summary>
    Private Sub ToolStripButton2_DragDrop(sender As Object, e As DragEventArgs) Handles ToolStripButton2.DragDrop
        Try
            Dim Dato1 As String
            ' Only the first dropped path is used; any other files in the same drop are ignored.
            Dim s As String = CType(e.Data.GetData(DataFormats.FileDrop), Array).GetValue(0).ToString
            ' Removes double quotes and upper-cases the path, so the extension test is
            ' case-insensitive. For example, "c:\dati\foglio.cxf" becomes "C:\DATI\FOGLIO.CXF",
            ' and its extension ".CXF" matches.
            Dato1 = UCase(Replace(s, Chr(34), "")) ' Sostituzione.
            ' Path.GetExtension includes the leading dot, which is why the literals start with "."
            ' too. Files of any other type fall through without an action or a message.
            If Path.GetExtension(Dato1) = ".P7M" Or Path.GetExtension(Dato1) = ".CXF" Then
                ' The path is stored before the converter starts. The converter gets only the
                ' keyword "CXF2WEGIS" as its argument, not the file path.
                SalvaLinkCXF(Dato1)
                Process.Start(Application.StartupPath & "\ESTRATTI2DXF.EXE", "CXF2WEGIS")
                End
            End If


        Catch ex As Exception
            ' Any exception in the drop, such as data that is not a file list, produces only this
            ' generic message; the form stays open.
            MessageBox.Show("Errore durante Drag & Drop")
        End Try

    End Sub

    Private Sub ToolStripButton2_DragEnter(sender As Object, e As DragEventArgs) Handles ToolStripButton2.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' Without this effect the cursor shows that dropping is not allowed, and DragDrop is
            ' never raised. Data that is not a file list is therefore refused here.
            e.Effect = DragDropEffects.Copy
        End If

    End Sub

    Private Sub ToolStripDropDownButton1_Click(sender As Object, e As EventArgs) Handles ToolStripDropDownButton1.Click

    End Sub
    Private Sub ToolStripMenuItem19_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub EstrattiVAXPNGDXFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EstrattiVAXPNGDXFToolStripMenuItem.Click
        OKComando = "VAXPNGDXF"
        ComandiJalraTroMappa()
    End Sub

    Private Sub CXFEMPDXFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CXFEMPDXFToolStripMenuItem.Click
        OKComando = "CXF2EMP"
        ComandiJalraTroMappa()
    End Sub

    Private Sub EstrattiVAXPDFDXFToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles EstrattiVAXPDFDXFToolStripMenuItem1.Click
        OKComando = "VAXPDF2DXF"
        ComandiJalraTroMappa()
    End Sub

    Private Sub EstrattiVAXPDFDXFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EstrattiVAXPDFDXFToolStripMenuItem.Click
        OKComando = "VAXPDFDXF"
        ComandiJalraTroMappa()
    End Sub

    Private Sub PreferenzeEstratti2DXFToolStripMenuItem_Click(sender As Object, e As EventArgs)
        OKComando = "PREFERENZE"
        ComandiJalraTroMappa()
    End Sub

    Private Sub ToolStripDropDownButton1_MouseEnter(sender As Object, e As EventArgs) Handles ToolStripDropDownButton1.MouseEnter
    End Sub

    Private Sub ToolStripDropDownButton1_ButtonClick(sender As Object, e As EventArgs) Handles ToolStripDropDownButton1.ButtonClick
        ' The main part of the split button starts the Estratti2DXF module, while its drop-down
        ' items send conversion keywords through OKComando.
        ModuloDaAttivare = "Estratti2DXF"
        AttivaModulo()

    End Sub

    Private Sub DaEstrattoInModulisticaPDFADXFToolStripMenuItem_Click(sender As Object, e As EventArgs)
        OKComando = "MODULISTICADXF"
        ComandiJalraTroMappa()
    End Sub

    Private Sub DaPropostaInMopdulisticaADXFToolStripMenuItem_Click(sender As Object, e As EventArgs)
        OKComando = "PROPOSTAMODULISTICADXF"
        ComandiJalraTroMappa()
    End Sub

    Private Sub DaEstrattoWEGISEmpADXFToolStripMenuItem_Click(sender As Object, e As EventArgs)
        OKComando = "ESTRATTOEMPTODXF"
        ComandiJalraTroMappa()
    End Sub

    Private Sub DaEstrattoWEGISZIPADXFToolStripMenuItem_Click(sender As Object, e As EventArgs)
        OKComando = "ESTRATTOZIPTODXF"
        ComandiJalraTroMappa()
    End Sub

    Private Sub DaCopiaImmagineEstrattoPDFADXFToolStripMenuItem_Click(sender As Object, e As EventArgs)
        OKComando = "INCOLLADAPDF"
        ComandiJalraTroMappa()
    End Sub

    Private Sub ToolStripMenuItem20_Click(sender As Object, e As EventArgs)
        OKComando = "P7MTODXF"
        ComandiJalraTroMappa()
    End Sub

    Private Sub DaElaborazionePregeoADXFToolStripMenuItem_Click(sender As Object, e As EventArgs)
        OKComando = "DaElabPregeoADXF"
        ComandiJalraTroMappa()
    End Sub

    Private Sub ToolStripButton10_ButtonClick(sender As Object, e As EventArgs)
        ModuloDaAttivare = "Elab2DXF.exe"
        AttivaModulo()

    End Sub

    Private Sub DaXYZDiPregeoADXFToolStripMenuItem_Click(sender As Object, e As EventArgs)
        OKComando = "DaXYZPregeoADXF"
        ComandiJalraTroMappa()
    End Sub

    Private Sub ToolStripButton11_Click(sender As Object, e As EventArgs) Handles ToolStripButton11.Click
        ModuloDaAttivare = "ASEDM.EXE"
        AttivaModulo()

    End Sub

    Private Sub DaCopiaElaborazionePregeoNaDXFToolStripMenuItem_Click(sender As Object, e As EventArgs)
        OKComando = "INCOLLAELABORAPREGEO"
        ComandiJalraTroMappa()
    End Sub

    Private Sub ToolStripMenuItem19_Click_1(sender As Object, e As EventArgs)
        OKComando = "ALLTOALL"
        ComandiJalraTroMappa()
    End Sub

    Private Sub DaESTRDATCSVADXFToolStripMenuItem_Click(sender As Object, e As EventArgs)
        OKComando = "ESTRDATI"
        ComandiJalraTroMappa()
    End Sub

    Private Sub ScaricaComuntDATToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' DownLoadDiretto reads FileRemoto and FileLocale, so both must be set before it is
        ' called.
        FileRemoto = "https://swdownload2.agenziaentrate.gov.it/pub/docfa4004/ark_comter.exe"
        ' ChDir changes the process-wide current directory, and that change remains for all later
        ' relative paths in the program.
        ChDir("c:\pregeo\arch")
        FileLocale = "c:\pregeo\arch\ark_comter.exe"
        DownLoadDiretto()
        ' Runs the downloaded file straight away. If the download did not produce it,
        ' Process.Start raises an exception, which is not caught here.
        Process.Start("c:\pregeo\arch\ark_comter.exe")
    End Sub


    Private Sub AggiornamentoComunTDATToolStripMenuItem_Click(sender As Object, e As EventArgs)
        FileRemoto = "https://www.agenziaentrate.gov.it/portale/software-docfa-4005"
        FileLocale = CartellaJalraTro & "\temp\aggiornamenti.txt"
        ' Deleting the old copy makes sure the read below sees only what this download writes. If
        ' no file is written, ReadAllText fails because the file does not exist.
        If Dir(FileLocale) <> "" Then Kill(FileLocale)
        DownLoadDiretto()

        Dim myValue As String
        myValue = My.Computer.FileSystem.ReadAllText(CartellaJalraTro & "\temp\aggiornamenti.txt")
        ' With Option Strict Off, the Object result is indexed with late binding. The split string
        ' appears as the marker's first piece, and each occurrence of the marker starts a new
        ' element.
        Dim array As Object = Split(myValue, "Ultimo aggiornamento:")

        Dim dat As String
        ' This first parse is replaced two lines below, so only the text after the second
        ' occurrence of the marker reaches the message.
        dat = (array(1))
        Dim datnew As Object = Split(dat, ".")
        ' array(2) exists only if the page contains the marker at least twice. With fewer
        ' occurrences the index raises an exception that is not caught.
        dat = (array(2))
        datnew = Split(dat, ".")

        ' datnew(0) is the text from the end of the second marker up to the first period. For
        ' example, " X. resto" gives " X", so the message reads "Ultimo aggiornamento:  X" with
        ' the leading space kept.
        MsgBox("Ultimo aggiornamento: " & datnew(0))

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form is always disposed, even if disposing the designer
        ' components throws.
        Try
            ' components is the designer's container. It can be Nothing when no component needed
            ' one, and it is disposed only on an explicit Dispose, not during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Releases the window handle and child controls. Every handler that calls Me.Dispose
            ' ends up here.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
