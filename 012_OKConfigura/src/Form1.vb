' Provides a Windows Forms window for configuring the program and for diagnosing the machine. On
' load it prepares the program folder, restores the temp-clearing checkbox from the Visual Basic
' registry settings, and fills ListBox1 with a system report. IlMioPC builds that report: it calls
' ConSeriale, which walks the WMI chain from disk drive to partition to logical disk and puts a
' text report on the clipboard, then reads the clipboard back into the list, so that call must
' come first. The menu and toolbar handlers do maintenance tasks, such as resetting settings and
' relaunching the main module through AttivaModulo, handling pregeo.ini, emptying TEMP,
' registering the .emp association and an OCX, and exporting the list.
Imports System.IO
Imports Microsoft.Win32

Public Class Form1
    ''' <summary>
    ''' NumeroSerialeDisco is filled only by GetDriveSerialNumber, in dashed form. Password only
    ''' grows: each DischiPC run appends to it, and nothing in this class clears it.
    ''' </summary>
    Public NumeroSerialeDisco, Password As String
    ''' <summary>
    ''' Reads drive C's volume serial through a late-bound FileSystemObject COM object. It returns
    ''' the plain hex string and stores a dashed copy in NumeroSerialeDisco. For example, serial
    ''' &amp;H1A2B3C4D returns "1A2B3C4D" and stores "1A2B-3C4D". A drive that is not ready gives
    ''' -1, and Hex$ of a Long -1 gives sixteen F digits.
    ''' </summary>
    Function GetDriveSerialNumber() As String
        Dim SerialNumber As Long
        Dim fso, d
        fso = CreateObject("Scripting.FileSystemObject")
        d = fso.GetDrive(fso.GetDriveName("C:"))
        With d
            If .IsReady Then
                SerialNumber = .SerialNumber
            Else
                SerialNumber = -1
            End If
        End With
        d = Nothing
        fso = Nothing
        Dim ris As String
        ris = Hex$(SerialNumber)
        ' Mid is 1-based: the first four hex digits, a dash, then everything from the fifth digit
        ' on.
        NumeroSerialeDisco = Mid(ris, 1, 4) & "-" & Mid(ris, 5)
        Return ris
    End Function

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CreaCartellaJalraTro()
        ' The default "1" makes the box checked when no value was ever saved. CBool accepts both
        ' "1" and the "True"/"False" text that SaveSetting writes. Setting Checked here fires
        ' CheckBox1_CheckedChanged, which saves the same value back.
        Me.CheckBox1.Checked = CBool(GetSetting("JalraTroMappa", "JalraTroMappa", "svuotatemporanei", "1"))
        Call IlMioPC()
    End Sub

    Sub IlMioPC()
        Dim SpecialDirectoryPath, cartella As String
        Dim ris

        '-----------------------------Informazioni su Windows------------------------------------
        ListBox1.Items.Clear()
        ListBox1.Items.Add("Computer Name: " & My.Computer.Name)
        ListBox1.Items.Add("Sei loggato come : " & Environment.UserName)
        ' Environment.Version is the version of the running .NET runtime, not of Windows.
        ListBox1.Items.Add("Versione : " & Environment.Version.ToString())
        SpecialDirectoryPath = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        ListBox1.Items.Add("Cartella Desktop : " & SpecialDirectoryPath)
        SpecialDirectoryPath = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        ListBox1.Items.Add("Cartella Documenti : " & SpecialDirectoryPath)
        SpecialDirectoryPath = Environment.GetFolderPath(Environment.SpecialFolder.Windows)
        ListBox1.Items.Add("Cartella Windows : " & SpecialDirectoryPath)
        SpecialDirectoryPath = My.Computer.FileSystem.SpecialDirectories.Temp
        ListBox1.Items.Add("Cartella Temporanei : " & SpecialDirectoryPath)
        SpecialDirectoryPath = Environment.GetFolderPath(Environment.SpecialFolder.Windows) + "\system32"
        ListBox1.Items.Add("Cartella System32 : " & SpecialDirectoryPath)
        SpecialDirectoryPath = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86)
        ListBox1.Items.Add("Cartella Programmi : " & SpecialDirectoryPath)

        'Print the total virtual memory on the system.
        ListBox1.Items.Add("")
        ' The byte count is divided by 1073741824 (2^30) to give gigabytes, and the all-# format
        ' rounds to a whole number. For example, 137438953472 bytes shows as 128. A value that
        ' rounds to zero shows nothing after "Gb".
        ListBox1.Items.Add("Memoria virtuale disponibile del PC: Gb " & Format(My.Computer.Info.TotalVirtualMemory / 1073741824, "#####################"))

        ListBox1.Items.Add("Computer's operating system platform: " & My.Computer.Info.OSPlatform)

        ' OSVersion is an OperatingSystem object, so the list shows its ToString text.
        ListBox1.Items.Add(Environment.OSVersion)

        ListBox1.Items.Add("Computer's operating system name:     " & My.Computer.Info.OSFullName)

        ListBox1.Items.Add("Computer's operating system version:  " & My.Computer.Info.OSVersion)

        ListBox1.Items.Add("Computer's UI culture name: " & My.Computer.Info.InstalledUICulture.DisplayName)

        ListBox1.Items.Add("Display name:        " & My.Computer.Screen.DeviceName)
        ListBox1.Items.Add("Display Bit x Pixel: " & My.Computer.Screen.BitsPerPixel)

        ListBox1.Items.Add("Display Bit x Pixel: " & My.Computer.Screen.WorkingArea.Size.ToString())

        ListBox1.Items.Add("********************************************************************")
        'Loop through the local file system's drives and print their names and drive types.
        Dim allDrives() As System.IO.DriveInfo = System.IO.DriveInfo.GetDrives()
        Dim d As System.IO.DriveInfo

        ' Only fixed and CD-ROM drives get a type line. Other drive types show just their name.
        For Each d In allDrives
            ListBox1.Items.Add("")
            ListBox1.Items.Add("" & d.Name)
            If d.DriveType = System.IO.DriveType.Fixed Then
                ListBox1.Items.Add("Fisso")
            Else
                If d.DriveType = System.IO.DriveType.CDRom Then
                    ListBox1.Items.Add("CD")
                End If
            End If

            ' On a drive that is not ready, such as an empty CD tray, DriveInfo throws on the
            ' label, format and size properties, so they are read only inside this check.
            If d.IsReady Then
                ' Print some drive info.
                ListBox1.Items.Add("  Volume label: " & d.VolumeLabel)
                ListBox1.Items.Add("  File system:  " & d.DriveFormat)
                ' AvailableFreeSpace takes the current user's disk quota into account, while
                ' TotalFreeSpace on the next line does not.
                ListBox1.Items.Add("  Available space to current user: Gb " & Format((d.AvailableFreeSpace / 1073741824), "#####################"))
                ListBox1.Items.Add("  Total available space:           Gb " & Format((d.TotalFreeSpace / 1073741824), "#####################"))
                ListBox1.Items.Add("  Total size of drive:             Gb " & Format((d.TotalSize / 1073741824), "#####################"))
            End If
        Next

        ListBox1.Items.Add("********************************************************************")


        Call ConSeriale()


        ListBox1.Items.Add("----------------------------------")
        ' The report ends with vbCrLf, so the last element of the split is an empty string and
        ' shows as a blank line. An empty clipboard gives one empty item.
        ris = Split(Clipboard.GetText, vbCrLf)
        ListBox1.Items.AddRange(ris)

        ListBox1.Items.Add("********************************************************************")
        ' Each subfolder of this fixed path whose name starts with "v" is listed as an installed
        ' framework version.
        cartella = "C:\Windows\Microsoft.NET\Framework\"
        ListBox1.Items.Add("Versione Framework installato")
        Try

            ' Verifica se la cartella esiste
            If Directory.Exists(cartella) Then
                ' Console output is not shown in the list. Only the version names and the error
                ' messages reach ListBox1.
                Console.WriteLine("Framework installati trovati in: " & cartella)
                Console.WriteLine(New String("-"c, 40))

                ' Ottiene l'elenco delle sottocartelle che iniziano con "v"
                Dim directoryFrameworks() As String = Directory.GetDirectories(cartella, "v*")

                For Each dirFramework As String In directoryFrameworks
                    ' Ottiene solo il nome della sottocartella
                    Dim nomeVersione As String = New DirectoryInfo(dirFramework).Name

                    ' Stampa il nome della versione
                    ListBox1.Items.Add("- " & nomeVersione)
                Next

            Else
                ListBox1.Items.Add("Il percorso specificato non esiste.")
            End If

        Catch ex As Exception
            ListBox1.Items.Add("Errore durante la lettura: " & ex.Message)
        End Try


        ListBox1.Items.Add("********************************************************************")
        If Environment.Is64BitProcess Then
            ListBox1.Items.Add(" Il processore è a 64 bit!")
        Else
            ListBox1.Items.Add(" Il processore NON è a 64 bit!")
        End If

        If Environment.Is64BitOperatingSystem Then
            ListBox1.Items.Add(" Il sistema è a 64 bit")
        Else
            ListBox1.Items.Add(" Il sistema è a 32 bit")
        End If
    End Sub
    ''' <summary>
    ''' Builds one text block per physical disk with its lettered partitions and volume serials, its
    ''' model, its hardware serial and its PNP ID, then copies the block to the clipboard. An error
    ''' anywhere shows a message box and leaves the clipboard unchanged. The member calls on Object
    ''' values are late-bound, which needs Option Strict Off.
    ''' </summary>
    Sub ConSeriale()
        Dim risGeneraleDiscoFisico As String
        Try



            'Crea l'oggetto WMI
            Dim oWMI As Object = GetObject("winmgmts:\\.\root\cimv2")
            ' 1. Ottiene l'elenco di tutti i dischi fisici
            Dim oColDiskDrives As Object = oWMI.ExecQuery("SELECT * FROM Win32_DiskDrive")

            ' Inizializza il report finale
            risGeneraleDiscoFisico = "REPORT COMPLETO DISCHI - " & Now.ToString() & vbCrLf
            risGeneraleDiscoFisico = risGeneraleDiscoFisico + "==========================================" & vbCrLf & vbCrLf

            ' 2. Itera su ongni disco fisico (HDD, SSD, USB)
            For Each oDrive As Object In oColDiskDrives


                ' Accesso sicuro alle proprietà del disco fisico
                Dim driveID As String = oDrive.PNPDeviceID
                Dim deviceID As String = oDrive.DeviceID
                Dim modello As String = oDrive.Caption
                ' Some drives report no hardware serial. Those get "N/D" instead of a trimmed
                ' value.
                Dim serialeHW As String = If(oDrive.SerialNumber IsNot Nothing, oDrive.SerialNumber.ToString().Trim(), "N/D")




                Dim listaUnitaMontate As String = ""

                ' La catena segue: DiskDrive -> Partition -> LogicalDisk
                Dim queryPartizioni As String = "ASSOCIATORS OF {Win32_DiskDrive.DeviceID='" & deviceID & "'} WHERE AssocClass = Win32_DiskDriveToDiskPartition"

                Dim oColPartizioni As Object = oWMI.ExecQuery(queryPartizioni)


                For Each oPartition As Object In oColPartizioni
                    ' 4. Collega la partizione alle unità logiche
                    Dim queryUnitaLogiche As String = "ASSOCIATORS OF {Win32_DiskPartition.DeviceID='" & oPartition.DeviceID & "'} WHERE AssocClass = Win32_LogicalDiskToPartition"

                    Dim oColUnitaLogiche As Object = oWMI.ExecQuery(queryUnitaLogiche)


                    For Each oLogicalDisk As Object In oColUnitaLogiche
                        Dim letteraUnita As String = oLogicalDisk.DeviceID
                        ' Only an 8-character serial is split into 4-4 form. For example,
                        ' "1A2B3C4D" becomes "1A2B-3C4D". Any other length is shown as it is.
                        Dim serialeVolumeRaw As String = oLogicalDisk.VolumeSerialNumber.ToString()

                        ' Il seriale volume è 8 cifre esadecimali (es: 12345678) che formatiamo come 1234-5678
                        Dim serialeFormattato As String = "N/D"
                        If serialeVolumeRaw.Length = 8 Then
                            serialeFormattato = serialeVolumeRaw.Substring(0, 4) & "-" & serialeVolumeRaw.Substring(4, 4)
                        Else
                            serialeFormattato = serialeVolumeRaw
                        End If

                        listaUnitaMontate += "   - Unità " & letteraUnita & " [Seriale Volume: " & serialeFormattato & "]" & vbCrLf
                    Next
                Next

                ' 5. Aggiunta al Report del disco finale
                risGeneraleDiscoFisico += "PARTIZIONI:" & vbCrLf
                ' A disk whose partitions have no drive letter gets a placeholder line, so every
                ' disk still has a PARTIZIONI section.
                risGeneraleDiscoFisico += If(listaUnitaMontate = "", "   (Nessuna lettera assegnata)" & vbCrLf, listaUnitaMontate)
                risGeneraleDiscoFisico += "MODELLO:  " & modello & vbCrLf
                risGeneraleDiscoFisico += "S/N HW:   " & serialeHW & vbCrLf
                risGeneraleDiscoFisico += "ID PNP:   " & driveID & vbCrLf
                risGeneraleDiscoFisico += "------------------------------------------" & vbCrLf
            Next
            ' 6. Invio del Report Finale negli Appunti (Appunti)
            Clipboard.SetText(risGeneraleDiscoFisico)
        Catch ex As Exception
            MsgBox("Errore: " & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Lists each drive letter joined with the PNP ID of the physical disk it sits on, and appends
    ''' the same text to Password with no separator between entries. On Error Resume Next skips any
    ''' failing statement without a message.
    ''' </summary>
    Sub DischiPC()
        'UNITA COLLEGATE Al PC
        ListBox1.Items.Add("")
        ListBox1.Items.Add("PNP DEVICE")
        On Error Resume Next
        Dim strComputer As String
        Dim objWMIService As Object
        Dim colDiskDrives As Object
        Dim queryPartitions As String
        Dim colPartitions As Object
        Dim ssolet As Object
        Dim colLogicalDisks As Object
        Dim objDiskDrive As Object
        Dim objPartition As Object
        Dim objLogicalDisk As Object

        strComputer = "."
        objWMIService = GetObject("winmgmts:{impersonationLevel=Impersonate}!//" & strComputer)
        ' Only the three properties that the loops read are requested.
        colDiskDrives = objWMIService.ExecQuery("SELECT Caption, DeviceID, PNPDeviceID FROM Win32_DiskDrive")

        For Each objDiskDrive In colDiskDrives
            queryPartitions = "ASSOCIATORS OF {Win32_DiskDrive.DeviceID='" & _
                objDiskDrive.DeviceID & _
                "'} WHERE AssocClass = Win32_DiskDriveToDiskPartition"
            colPartitions = objWMIService.ExecQuery(queryPartitions)
            For Each objPartition In colPartitions
                colLogicalDisks = objWMIService.ExecQuery("ASSOCIATORS OF " & _
                    "{Win32_DiskPartition.DeviceID='" & _
                    objPartition.DeviceID & _
                    "'} WHERE AssocClass = Win32_LogicalDiskToPartition")
                For Each ssolet In colLogicalDisks
                    ListBox1.Items.Add(ssolet.DeviceID & "\" & objDiskDrive.PNPDeviceID)
                    Password = Password & ssolet.DeviceID & "\" & objDiskDrive.PNPDeviceID
                Next
            Next
        Next
    End Sub
    Sub AttivaModulo()
        'attiva il Modulo passato nella ModuloDaAttivare

        Dim PCC As Process()
        Dim PV As String
        ' Normalises the name for GetProcessesByName, which expects no extension. For example,
        ' "JalraTroMappa.EXE" becomes "OK_GEOMAPPA". Dir returns "" when the file is absent.
        ModuloDaAttivare = Replace(UCase(ModuloDaAttivare), ".EXE", "")
        PV = Dir(Application.StartupPath & "\" & ModuloDaAttivare & ".EXE")
        If PV = "" Then
            MsgBox(Application.StartupPath & "\" & ModuloDaAttivare & ".EXE NON è stato trovato!" & vbCrLf & " Ripetere l'installazione o Aggiornare il programma!")
        Else
            ' GetProcessesByName needs the name without ".EXE", which the normalisation above
            ' provides. CloseMainWindow only asks each running copy to close and does not wait for
            ' it.
            PCC = Process.GetProcessesByName(ModuloDaAttivare)
            Dim pr As Process
            For Each pr In PCC
                pr.CloseMainWindow()
            Next
            ' After the module starts, End stops this program at once, so no code after this call
            ' runs.
            Process.Start(Application.StartupPath & "\" & ModuloDaAttivare & ".EXE")
            End
        End If
    End Sub

    Private Sub AzzeraConfigurazioneJalraTroMappaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AzzeraConfigurazioneJalraTroMappaToolStripMenuItem.Click

        On Error Resume Next
        ' DeleteSetting removes this program's whole settings section. On Error Resume Next lets
        ' the reset go on when the section does not exist.
        DeleteSetting("JalraTroMappa")

        ' The saved configuration file is deleted only if Dir finds it. The main module is then
        ' relaunched so it starts from defaults.
        If Dir(CartellaJalraTroRISORSE & "\CFG\CFGGeoMappa.TXT") <> "" Then Kill(CartellaJalraTroRISORSE & "\CFG\CFGGeoMappa.TXT")
        ModuloDaAttivare = "JalraTroMappa.EXE"
        AttivaModulo()
    End Sub

    Private Sub EditPregeoINIToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditPregeoINIToolStripMenuItem.Click
        Process.Start("NOTEPAD", "C:\windows\pregeo.ini")
    End Sub

    Private Sub AttivaPermessiPregeoINIToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AttivaPermessiPregeoINIToolStripMenuItem.Click
        ' Shell does not wait for icacls, so "Fatto!" can appear before the grant of full control
        ' to Everyone has finished.
        Shell("icacls.exe C:\windows\pregeo.ini /grant Everyone:F /T", AppWinStyle.Hide)
        MsgBox("Fatto!")

    End Sub

    Private Sub VuotaCartellaTempJalraTroMappaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VuotaCartellaTempJalraTroMappaToolStripMenuItem.Click
        ' Dir without attribute flags matches files only. A TEMP folder that holds only
        ' subfolders, or that does not exist, is reported as empty.
        If Dir(CartellaJalraTro & "\TEMP\*.*") = "" Then
            MsgBox("La cartella " & CartellaJalraTro & "\TEMP è vuota!")
            Exit Sub
        End If
        My.Computer.FileSystem.DeleteDirectory(CartellaJalraTro & "\TEMP", FileIO.UIOption.AllDialogs, FileIO.RecycleOption.SendToRecycleBin)
        My.Computer.FileSystem.CreateDirectory(CartellaJalraTro & "\TEMP")
        MsgBox("Fatto!")

    End Sub

    Private Sub ProgrammaDiPostaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProgrammaDiPostaToolStripMenuItem.Click
        Dim risposta As Object = InputBox("Inserisci il Nome del Programma di Posta Elettronica", "Programma di Posta Elettronic", ProgrammaDiPosta)
        If risposta Is "" Then risposta = ProgrammaDiPosta
        ' Only a non-empty name is saved. It is written as ASCII over programmadiposta.TXT, and
        ' the shared ProgrammaDiPosta is updated to match.
        If risposta <> "" Then
            My.Computer.FileSystem.WriteAllText(CartellaJalraTroRISORSE & "\programmadiposta.TXT", risposta, False, System.Text.Encoding.ASCII)
            ProgrammaDiPosta = risposta
        End If
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        SaveSetting("JalraTroMappa", "JalraTroMappa", "svuotatemporanei", CheckBox1.Checked)
    End Sub

    Private Sub NumeroUnivocoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NumeroUnivocoToolStripMenuItem.Click
        ' Removing the separators leaves the year, month, day, hour, minute, second and
        ' milliseconds as one digit run, followed by the culture's AM/PM designator. Two clicks
        ' within the same millisecond give the same value.
        Dim ris As String = Date.Now.ToString("yyyy/MM/dd HH:mm:ss.fff tt")
        ris = Replace(ris, "/", "")
        ris = Replace(ris, ":", "")
        ris = Replace(ris, " ", "")
        ris = Replace(ris, ".", "")
        MsgBox(ris)
    End Sub

    Private Sub ApriEMPConCADxxToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ApriEMPConCADxxToolStripMenuItem.Click
        RegisterProgram()
    End Sub

    ''' <summary>
    ''' Returns at once if HKEY_CLASSES_ROOT already has a .emp key, so an existing association is
    ''' never replaced. Creating keys under ClassesRoot needs write access there, and CreateSubKey
    ''' throws without it.
    ''' </summary>
    Private Sub RegisterProgram()
        Dim Chiave As RegistryKey = Registry.ClassesRoot.OpenSubKey(".emp")
        Dim rightAccess As Microsoft.Win32.RegistryKeyPermissionCheck = _
        RegistryKeyPermissionCheck.ReadWriteSubTree

        If Not Chiave Is Nothing Then
            Return
        End If
        Chiave = Registry.ClassesRoot.CreateSubKey(".emp", rightAccess)
        Chiave.SetValue("", "JalraTroMappa")
        Chiave = Registry.ClassesRoot.CreateSubKey("JalraTroMappa", rightAccess)
        Chiave.SetValue("", "JalraTroMappa")
        Chiave = Registry.ClassesRoot.OpenSubKey("JalraTroMappa", True)
        Chiave = Chiave.CreateSubKey("shell\open\command", rightAccess)
        ' The stored open command is "JalraTroMappa.EXE" "%1", and the shell puts the opened
        ' file's path in place of %1.
        Chiave.SetValue("", String.Format("""JalraTroMappa.EXE"" ""%1""", _
        System.Windows.Forms.Application.ExecutablePath))

    End Sub

    Private Sub NumeroSerialeDiscoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NumeroSerialeDiscoToolStripMenuItem.Click

    End Sub

    Private Sub RegistraMsflxgrd32ocxToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RegistraMsflxgrd32ocxToolStripMenuItem.Click
        Dim SpecialDirectoryPath As String = Environment.GetFolderPath(Environment.SpecialFolder.Windows)
        ' regsvr32 is started only when the OCX is already in System32. ChDir makes that folder
        ' current so the relative file name resolves. Shell returns without waiting for the
        ' registration.
        If Dir(SpecialDirectoryPath & "\System32\MSFlxGrd.ocx") = "" Then
            MsgBox("Copiare nella cartella " & vbCrLf & SpecialDirectoryPath & "\System32" & vbCrLf & "il file : MSFlxGrd.ocx" & vbCrLf & "e poi attivare questo comando!")
            Exit Sub
        End If
        ChDir(SpecialDirectoryPath + "\System32")
        Shell("regsvr32 MSFlxGrd.ocx", AppWinStyle.Hide)
    End Sub

    Private Sub EliminaTemporaneiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EliminaTemporaneiToolStripMenuItem.Click

        Dim ris As String
        ris = Environment.GetFolderPath(Environment.SpecialFolder.InternetCache) & "\*.*"
        Dim I
        I = Shell("RunDll32.exe InetCpl.cpl,ClearMyTracksByProcess 8", AppWinStyle.Hide)
        MsgBox("Fatto!")

    End Sub

    'INSERIMENTO BARRE
    '---------------------------------------------------------
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        ' Dispose runs after TornaAGeomappa and closes this form.
        TornaAGeomappa()
        Dispose()
    End Sub

    Private Sub ToolStripButton12_Click(sender As Object, e As EventArgs) Handles ToolStripButton12.Click
        Process.Start("notepad", Application.StartupPath & "\VBNET.TXT")
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Call IlMioPC()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Dim ris As String
        For i As Long = 0 To ListBox1.Items.Count - 1
            Dim riga As String = ListBox1.Items(i).ToString
            ris = ris & riga & vbCrLf
        Next
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\temp\InfoPC.TXT", ris, False, System.Text.Encoding.ASCII)
        Process.Start("notepad.exe", CartellaJalraTro & "\temp\InfoPC.TXT")


    End Sub

    Private Sub ToolStripButton14_Click(sender As Object, e As EventArgs) Handles ToolStripButton14.Click
        MostraVersione()
    End Sub

    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click
        ' Clearing the clipboard first means it holds only the new Alt+PrintScreen capture of the
        ' active window when OK_SalvaIstantanea starts.
        Clipboard.Clear()
        SendKeys.Send("%{PRTSC}")
        Process.Start(Application.StartupPath & "\OK_SalvaIstantanea.EXE")

    End Sub

    Private Sub ToolStripButton13_Click(sender As Object, e As EventArgs) Handles ToolStripButton13.Click

        Dim sApp, s_Link, shortcut As Object
        'define la shell (la casella dei collegamenti)
        sApp = CreateObject("WScript.Shell")

        'nel desktop metto un collegamento a questo programma
        s_Link = My.Computer.FileSystem.SpecialDirectories.Desktop & "\OK_Configura.lnk"
        ' WScript.Shell's CreateShortcut builds a shortcut object for that .lnk path. Save writes
        ' it to the Desktop and replaces any file with the same name.
        shortcut = sApp.CreateShortcut(s_Link)
        shortcut.TargetPath = Application.ExecutablePath
        shortcut.Save()
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs)

    End Sub
End Class
