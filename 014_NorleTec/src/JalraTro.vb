' Sets up a per-user JalraTro folder tree under My Documents and downloads a remote file to a
' local path through urlmon. CreaCartellaJalraTro fills the shared folder paths and loads the
' mail-program setting, so it must run before code that builds paths from those fields. The
' download subs read FileRemoto and FileLocale, which callers must set first.
Imports System.IO
Imports System.Runtime.InteropServices

Module JalraTro

    ''' <summary>
    ''' Both are set only by CreaCartellaJalraTro and stay Nothing until it runs.
    ''' </summary>
    Public CartellaJalraTroRISORSE As String
    Public CartellaJalraTro As String
  
    Public FileRemoto As String
    Public FileLocale As String
    Public CartellaLocale As String

    Public InserimentoX, InserimentoY, MappaAltezza, MappaLarghezza As Double
    Public ModuloDaAttivare As String
    Public ProgrammaDiPosta As String

    Sub CreaCartellaJalraTro()

        Dim MieiDocumenti = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

        CartellaJalraTro = MieiDocumenti & "\JalraTro"
        CartellaJalraTroRISORSE = CartellaJalraTro & "\RISORSE"

        Directory.CreateDirectory(CartellaJalraTro)
        Directory.CreateDirectory(CartellaJalraTroRISORSE)

        If System.IO.Directory.Exists(CartellaJalraTro & "\TEMP") = False Then Directory.CreateDirectory(CartellaJalraTro & "\TEMP")
        If System.IO.Directory.Exists(CartellaJalraTro & "\AGGIORNAMENTO") = False Then Directory.CreateDirectory(CartellaJalraTro & "\AGGIORNAMENTO")
        If System.IO.Directory.Exists(CartellaJalraTro & "\AGGIORNAMENTI_ZIP") = False Then Directory.CreateDirectory(CartellaJalraTro & "\AGGIORNAMENTI_ZIP")

        If System.IO.Directory.Exists(CartellaJalraTro & "\TempDocfa") = False Then Directory.CreateDirectory(CartellaJalraTro & "\TempDocfa")
        ' CreateDirectory also creates any missing parent folders, so RISORSE\DOCFA is made here
        ' too.
        If System.IO.Directory.Exists(CartellaJalraTro & "\RISORSE\DOCFA\PLANIMETRIE") = False Then Directory.CreateDirectory(CartellaJalraTro & "\RISORSE\DOCFA\PLANIMETRIE")

        ' Windows paths ignore case, so "risorse" resolves to the same RISORSE folder created
        ' above.
        If System.IO.Directory.Exists(CartellaJalraTro & "\risorse\PregeoBackup") = False Then Directory.CreateDirectory(CartellaJalraTro & "\risorse\PregeoBackup")
        If System.IO.Directory.Exists(CartellaJalraTro & "\risorse\DocfaBackup") = False Then Directory.CreateDirectory(CartellaJalraTro & "\risorse\DocfaBackup")

        'Creazione sottocartelle
        If Dir(CartellaJalraTroRISORSE & "\Programmadiposta.TXT") <> "" Then
            ' The file is read only when it exists; otherwise ProgrammaDiPosta keeps its previous
            ' value, which is Nothing on first run.
            ProgrammaDiPosta = My.Computer.FileSystem.ReadAllText(CartellaJalraTroRISORSE & "\programmadiposta.txt")
        End If
        If System.IO.Directory.Exists(CartellaJalraTro & "\RISORSE\DOWNLOAD") = False Then Directory.CreateDirectory(CartellaJalraTro & "\RISORSE\DOWNLOAD")

        Directory.CreateDirectory(CartellaJalraTroRISORSE & "\CFG")
        Directory.CreateDirectory(CartellaJalraTroRISORSE & "\COPIA")
        Directory.CreateDirectory(CartellaJalraTro & "\risorse\guide")
        Directory.CreateDirectory(CartellaJalraTro & "\CES")

    End Sub

    Sub DownLoadDiretto()

        ' Any existing local copy is deleted first; DownLoadDiretto2 skips this step.
        If Dir(FileLocale) <> "" Then Kill(FileLocale)
        DownloadFileThread.Urldownloadtofile(0, FileRemoto, FileLocale, 0, 0)
    End Sub
    Sub DownLoadDiretto2()
        DownloadFileThread.Urldownloadtofile(0, FileRemoto, FileLocale, 0, 0)
    End Sub

    Public Class DownloadFileThread

        ''' <summary>
        ''' Binds to the Windows URLDownloadToFileW API. The zeros pass no caller object, reserved
        ''' value or status callback, and the call blocks until the download ends, returning an
        ''' HRESULT.
        ''' </summary>
        <DllImport("urlmon.dll", EntryPoint:="URLDownloadToFileW", ExactSpelling:=True, CharSet:=CharSet.Unicode, SetLastError:=True, CallingConvention:=CallingConvention.StdCall)>
        Public Shared Function Urldownloadtofile(pCaller As Integer, szurl As String, szfilename As String, reserved As Integer, callback As Integer) As Integer
        End Function
    End Class


End Module
