''' <summary>
''' Starts the program's companion executables and help guides, optionally fetching fresh copies
''' first. AttivaModulo normalises ModuloDaAttivare, kills and closes running copies of that
''' process, then hands off to ScaricaModulo. ScaricaModulo may refresh the copy beside the running
''' executable from the temp folder, then starts it. ScaricaGuida fetches a guide into the guides
''' folder and opens it. The shared fields Modulo, FileRemoto, FileLocale and ModuloDaAttivare carry
''' names between routines, so each must be set before the routine that reads it.
''' </summary>
Module RoutineComuni
    Public Modulo As String
    Public NomeGuida As String
    Public Logato As String
    Public Connessione As Integer

    Public Sub ScaricaModulo()
        Dim NunchiedereMelopiu As String

        NunchiedereMelopiu = ""

        If Logato > 0 Then
            If Dir(CartellaJalraTro + "\RISORSE\CFG\NONCHIEDERMELO_PIU.TXT") <> "" Then
                NunchiedereMelopiu = My.Computer.FileSystem.ReadAllText(CartellaJalraTro + "\RISORSE\CFG\NONCHIEDERMELO_PIU.TXT")
            End If

            Dim RisCanc As Object
            ' Runs the Internet Options clear-tracks routine with a hidden window; Shell returns
            ' without waiting for it to finish.
            RisCanc = Shell("RunDll32.exe InetCpl.cpl,ClearMyTracksByProcess 260", 0)

            FileRemoto = "https://download.example/rete/moduli/" + Modulo
            FileLocale = CartellaJalraTro + "\temp\" + Modulo
            ' Only a flag file whose whole text is exactly "1" enables the refresh; other content,
            ' or no file, skips straight to starting the existing copy.
            If NunchiedereMelopiu = "1" Then
                ' The old temp copy is deleted first, so the check below succeeds only if
                ' DownLoadDiretto produced a new file.
                If Dir(FileLocale) <> "" Then Kill(FileLocale)
                DownLoadDiretto()
                If Dir(FileLocale) = "" Then
                    MsgBox("Il file " + FileLocale + vbCrLf + vbCrLf + " NON è stato trovato!")
                    FileLocale = System.Windows.Forms.Application.StartupPath + "\" + Modulo
                Else
                    FileCopy(FileLocale, System.Windows.Forms.Application.StartupPath + "\" + Modulo)
                End If
            End If
        End If

        ' Always starts the copy in the startup folder, not the temp one, whether or not a
        ' download happened; Process.Start throws if that file is absent.
        Process.Start(System.Windows.Forms.Application.StartupPath + "\" + Modulo)

    End Sub

    Public Sub ScaricaGuida()
        FileRemoto = "https://download.example/rete/moduli/" + NomeGuida
        FileLocale = CartellaJalraTro + "\risorse\guide\" + NomeGuida
        If Dir(FileLocale) <> "" Then
            ' Once reached, this stays active for the rest of the routine, so a failed delete or
            ' download raises no error.
            On Error Resume Next
            Kill(FileLocale)
        End If
        DownLoadDiretto()
        If Dir(FileLocale) <> "" Then
            Process.Start(FileLocale)
        Else
            MsgBox("Guida " + vbLf + vbLf + NomeGuida + vbLf + vbLf + "NON presente!")
        End If
    End Sub

    Public Sub AttivaModulo()
        ' Ends the whole application at once if DP2000.EXE is in the startup folder.
        If Dir(System.Windows.Forms.Application.StartupPath + "\DP2000.EXE") <> "" Then
            End
        End If

        ' Replace is case-sensitive here, hence UCase first: "JalraTroMappa.exe" becomes
        ' "JALRATROMAPPA", the extension-less form GetProcessesByName expects.
        ModuloDaAttivare = Replace(UCase(ModuloDaAttivare), ".EXE", "")

        ChiudiPregeo(ModuloDaAttivare)

        Dim A() As Process
        A = Process.GetProcessesByName(ModuloDaAttivare)
        Dim myp As Process
        For Each myp In A
            ' Each matching process costs one second; only one whose window title equals the bare
            ' name is asked to close.
            Threading.Thread.Sleep(1000)
            If myp.MainWindowTitle = ModuloDaAttivare Then
                myp.CloseMainWindow()
            End If
        Next
        Modulo = ModuloDaAttivare + ".EXE"
        ScaricaModulo()

    End Sub

    Public Sub ChiudiPregeo(ByVal TempA As String)
        Dim A() As Process, myp As Process
        ' Errors, such as a process that already exited, are ignored so the remaining matches are
        ' still killed.
        On Error Resume Next
        A = Process.GetProcessesByName(TempA)
        For Each myp In A
            myp.Kill()
        Next

    End Sub

    Public Sub MostraVersione()
        ' mostra titolo, descrizione e versioni dell'eseguibile principale
        Dim A As String
        Dim CreationTime As Date
        Dim versione As FileVersionInfo

        A = System.Windows.Forms.Application.ExecutablePath
        CreationTime = System.IO.File.GetCreationTime(A)

        versione = System.Diagnostics.FileVersionInfo.GetVersionInfo(System.IO.Path.Combine({A}))
        versione = System.Diagnostics.FileVersionInfo.GetVersionInfo(A)

        ' Versione comes from assembly metadata, Versione File from the executable's file version
        ' resource.
        A = "Titolo : " + vbTab + vbTab + My.Application.Info.Title _
        + vbCrLf + "Descrizione : " + vbTab + My.Application.Info.Description _
        + vbCrLf + "Società : " + vbTab + vbTab + My.Application.Info.CompanyName _
        + vbCrLf + "Prodotto : " + vbTab + My.Application.Info.ProductName _
        + vbCrLf + "Copright : " + vbTab + My.Application.Info.Copyright _
        + vbCrLf + "Marchio : " + vbTab + My.Application.Info.Trademark _
        + vbCrLf + "Versione : " + vbTab + My.Application.Info.Version.ToString _
        + vbCrLf + "Versione File : " + vbTab + versione.FileVersion

        MsgBox(A)

    End Sub

    Public Sub TornaAGeomappa()
        ModuloDaAttivare = "JalraTroMappa.EXE"
        AttivaModulo()
    End Sub

End Module
