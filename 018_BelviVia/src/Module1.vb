' Holds shared state for a floor plan and DOCFA settings, plus two helpers. One fetches a web page
' of updates, cuts it down to the text of its "in data" list items and opens the result in
' Notepad. The other places a desktop shortcut to the running program. VerificaAggiornamenti sets
' FileRemoto and FileLocale before calling DownLoadDiretto, then reads the file back from the same
' path it gave FileLocale.
Imports System.IO
Imports System.IO.Compression
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports System.Drawing
Imports System.Text
Imports System.Math
Imports System.Security.Cryptography

Module Module1
    Public Planimetria As Image
    Public NomePlanimetria, ProvinciaDocfa As String
    Public CartellaDocfa As String = "C:\DOCFA4"
    Public XPLA, YPLA, OldMousX, OldMousY As Double
    Public PosizmouX, PosizmouY As Single
    Public XX1 As Integer = 0, YY1 As Single = 0
    Public CartellaSalvataggio, NomeDocfa, ProsigleComplete, Comunt As String
    Public ScalaPla As Single = 0.3, Rotazione As Long = 1
    Public IndiceProvincia As Integer

    Private Property WshShell() As Object
    Private Property oMyShortcut() As Object

    Public Sub VerificaAggiornamenti()
        Dim stringa As String
        Dim nomelog As String
        Dim LISTA As Object
        Dim CONTAESTUDENTE As Integer
        FileRemoto = "https://www.agenziaentrate.gov.it/portale/web/guest/software-docfa-4005"
        FileLocale = CartellaJalraTro & "\tempdocfa\aggiornamenti.txt"
        DownLoadDiretto()

        stringa = My.Computer.FileSystem.ReadAllText(CartellaJalraTro & "\tempdocfa\aggiornamenti.txt")
        LISTA = Split(stringa, "<li>in data")
        stringa = ""
        ' Piece 0 is the text before the first "<li>in data" and the last piece is skipped too, so
        ' with fewer than three pieces the loop never runs and an empty file is written.
        For CONTAESTUDENTE = 1 To UBound(LISTA) - 1
            stringa = stringa & Trim(LISTA(CONTAESTUDENTE))
        Next CONTAESTUDENTE
        ' The punctuated closing tags are removed before the bare "</li>", otherwise their
        ' trailing semicolon, comma or full stop would be left behind.
        stringa = Replace(stringa, ";</li>", "")
        stringa = Replace(stringa, ",</li>", "")
        stringa = Replace(stringa, ".</li>", "")
        stringa = Replace(stringa, "</li>", "")
        stringa = Replace(stringa, vbTab, "")
        ' Overwrites the downloaded page with the cleaned text; ASCII encoding turns every
        ' non-ASCII character, such as an accented letter, into "?".
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\tempdocfa\aggiornamenti.txt", stringa, False, System.Text.Encoding.ASCII)
        nomelog = CartellaJalraTro & "\tempdocfa\aggiornamenti.txt"
        stringa = Environment.GetFolderPath(Environment.SpecialFolder.System)
        Process.Start(stringa & "\NOTEPAD.EXE", nomelog)
    End Sub

    Public Sub Collegamentodesk()

        Dim desk, txt As String
        Dim lista As Object

        ' Late-bound COM object, so CreateShortcut, TargetPath and Save are resolved only at run
        ' time.
        WshShell = CreateObject("WScript.Shell")

        desk = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        txt = System.IO.Path.GetFileName(System.Windows.Forms.Application.ExecutablePath)
        ' Only the text before the first dot is kept, so an executable named "a.b.exe" gives the
        ' shortcut "a.lnk".
        lista = Split(txt, ".")
        oMyShortcut = WshShell.CreateShortcut(desk & "\" & lista(0) & ".lnk")
        oMyShortcut.TargetPath = System.Windows.Forms.Application.ExecutablePath
        oMyShortcut.Save()
    End Sub
End Module
