Imports System.IO

''' <summary>
''' Single-button form: prepares C:\DOCFAPDF, installs DocfaPDF when absent, then converts
''' NCV029.DAT and opens NCV029.PDF.
''' </summary>
Public Class Form2
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' APRO la path e vi copio il File EXE da lanciare

        If Dir("C:\DOCFAPDF", vbDirectory) = "" Then
            ' The parent is the drive root, so one MkDir level suffices.
            MkDir("C:\DOCFAPDF")
        End If
        ChDir("C:\DOCFAPDF")

        ' Dir returns an empty string when the file is absent, which triggers the setup copy.
        Dim Esistenza_file As String = Dir("C:\DOCFAPDF\DOCFAPDF.EXE")
        If Esistenza_file = "" Then
            'PROVVEDO A COPIARE IL SETUP
            FileCopy(Application.StartupPath & "\DocfaPDF_setup.EXE", "C:\DOCFAPDF\DocfaPDF_setup.EXE")
            'LO MANDO IN ESECUZIONE
            Process.Start("C:\DOCFAPDF\DOCFAPDF_SETUP.EXE").WaitForExit()

        End If
        'LANCIO sempre docfapdf con la tabella
        Process.Start("C:\DOCFAPDF\DocfaPDF.exe", "C:\DOCFAPDF\PDF\NCV029.DAT").WaitForExit()

        ' lancio il file PDF
        Process.Start("C:\DOCFAPDF\PDF\NCV029.PDF")

    End Sub

    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub
End Class
