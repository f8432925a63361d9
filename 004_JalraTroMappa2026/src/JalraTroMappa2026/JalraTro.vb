' Sets up the JalraTro working folders under the user's Documents folder and downloads a remote
' file to a local path through urlmon's URLDownloadToFileW. CreaCartellaJalraTro fills the
' module-wide folder paths and reads the mail program setting, and later code builds its paths
' from those fields. The download routines take FileRemoto and FileLocale from shared module
' fields, so callers assign both before calling DownLoadDiretto or DownLoadDiretto2.
Namespace JalraTroMappa2026
Module JalraTro
    Public Class DownloadFileThread
        ''' <summary>
        ''' Returns an HRESULT that DownLoadDiretto2 discards. The zero pCaller, reserved and
        ''' callback arguments mean no caller object and no progress callback.
        ''' </summary>
        Declare Unicode Function Urldownloadtofile Lib "urlmon.dll" Alias "URLDownloadToFileW" (ByVal pCaller As Integer, ByVal szurl As String,
        ByVal szfilename As String, ByVal reserved As Integer, ByVal callback As Integer) As Integer


    End Class
    Public CartellaJalraTroRISORSE As String
    Public CartellaJalraTro As String
    Public FileRemoto As String
    Public FileLocale As String
    Public CartellaLocale As String
    Public InserimentoX As Double
    Public InserimentoY As Double
    Public MappaAltezza As Double
    Public MappaLarghezza As Double
    Public ModuloDaAttivare As String
    ''' <summary>
    ''' Holds the whole text of programmadiposta.txt when CreaCartellaJalraTro finds that file, and
    ''' keeps its earlier value otherwise.
    ''' </summary>
    Public ProgrammaDiPosta As String
    ''' <summary>
    ''' Must run before VerificaAggiornamento, which reads CartellaJalraTro. CreateDirectory also
    ''' builds missing parents and ignores existing folders.
    ''' </summary>
    Public Sub CreaCartellaJalraTro()
        Dim CartellaBase = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        CartellaJalraTro = CartellaBase & "\JalraTro"
        CartellaJalraTroRISORSE = CartellaJalraTro & "\RISORSE"
        IO.Directory.CreateDirectory(CartellaJalraTro)
        IO.Directory.CreateDirectory(CartellaJalraTroRISORSE)
        If IO.Directory.Exists(CartellaJalraTro + "\TEMP") = False Then IO.Directory.CreateDirectory(CartellaJalraTro + "\TEMP")
        If IO.Directory.Exists(CartellaJalraTro + "\AGGIORNAMENTO") = False Then IO.Directory.CreateDirectory(CartellaJalraTro + "\AGGIORNAMENTO")
        If IO.Directory.Exists(CartellaJalraTro + "\AGGIORNAMENTI_ZIP") = False Then IO.Directory.CreateDirectory(CartellaJalraTro + "\AGGIORNAMENTI_ZIP")
        If IO.Directory.Exists(CartellaJalraTro + "\TempDocfa") = False Then IO.Directory.CreateDirectory(CartellaJalraTro + "\TempDocfa")
        ' Creating PLANIMETRIE also creates the intermediate DOCFA folder inside RISORSE.
        If IO.Directory.Exists(CartellaJalraTro & "\RISORSE\DOCFA\PLANIMETRIE") = False Then
            IO.Directory.CreateDirectory(CartellaJalraTro & "\RISORSE\DOCFA\PLANIMETRIE")
        End If
        ' The lowercase "risorse" names the same RISORSE folder, because Windows paths are
        ' case-insensitive by default.
        If IO.Directory.Exists(CartellaJalraTro & "\risorse\PregeoBackup") = False Then
            IO.Directory.CreateDirectory(CartellaJalraTro & "\risorse\PregeoBackup")
        End If
        If IO.Directory.Exists(CartellaJalraTro & "\risorse\DocfaBackup") = False Then
            IO.Directory.CreateDirectory(CartellaJalraTro & "\risorse\DocfaBackup")
        End If
        ' Dir returns an empty string when no file matches, so the file is read only when it
        ' exists. The different letter case of the two names does not matter on Windows.
        If Dir(CartellaJalraTroRISORSE + "\Programmadiposta.TXT") <> "" Then
            ProgrammaDiPosta = My.Computer.FileSystem.ReadAllText(CartellaJalraTroRISORSE + "\programmadiposta.txt")
        End If

        If IO.Directory.Exists(CartellaJalraTro + "\RISORSE\DOWNLOAD") = False Then IO.Directory.CreateDirectory(CartellaJalraTro + "\RISORSE\DOWNLOAD")
        IO.Directory.CreateDirectory(CartellaJalraTroRISORSE & "\CFG")
        IO.Directory.CreateDirectory(CartellaJalraTroRISORSE & "\COPIA")
        IO.Directory.CreateDirectory(CartellaJalraTro & "\risorse\guide")
        IO.Directory.CreateDirectory(CartellaJalraTro & "\CES")
    End Sub

    Public Sub DownLoadDiretto()

        ' Deleting the file first means a failed download leaves no stale copy that could pass for
        ' a fresh one.
        If Dir(FileLocale) <> "" Then Kill(FileLocale)

        DownLoadDiretto2()

    End Sub
    Sub DownLoadDiretto2()
        ' Unlike DownLoadDiretto, an existing FileLocale is not deleted first. Both need
        ' FileRemoto and FileLocale set beforehand. Where urlmon.dll does not exist the download
        ' fails as an offline one does: no file.
        Try
            ' Only a missing DLL is caught here. Any other exception reaches the caller.
            DownloadFileThread.Urldownloadtofile(0, FileRemoto, FileLocale, 0, 0)
        Catch ex As DllNotFoundException
        End Try
    End Sub

End Module
End Namespace
