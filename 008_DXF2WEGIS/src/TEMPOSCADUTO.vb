Imports System.Net

Module TEMPOSCADUTO
    Public Versione As String
    ''' <summary>
    ''' Runs the older licence check: makes sure the program folder exists, runs Login, and only
    ''' continues when Logato is exactly 1. The offline result 10 is also refused here.
    ''' </summary>
    Public Sub TempoScadutoOld()
        JalraTro.CreaCartellaJalraTro()
        Login()
        'VERIFICA LOGIN SENZA CONNESSIONE
        If Logato = 1 Then
        Else
            MsgBox("Non sei registrato!")
            ' Names the contact module, launches it through AttivaModulo, and then terminates the
            ' whole application with End.
            ModuloDaAttivare = "OK_modulodicontatto.exe" : AttivaModulo() : End
        End If
    End Sub
    ''' <summary>
    ''' Identifies this machine by the PNP IDs of its physical disks and encrypts each one. It looks
    ''' for the encrypted value in a downloaded list, or in a cached file for today, and sets
    ''' Logato: -1 means no match, 1 means matched, and 10 means offline. It relies on shared
    ''' globals: DaCriptare goes into Criptare, Criptato comes out, and FileLocale and Connessione
    ''' are also shared.
    ''' </summary>
    Public Sub Login()
        Dim a, s, h As String : Dim ss, ss2, ss3 : Dim UnId As Long
        Dim SerialNumber
        Dim Partitions
        Dim oWMIService, disks, partitions2, cDrives
        Dim ID = ""
        ' Starts from the failure value, so any path that finds no matching disk leaves the caller
        ' refusing the licence.
        Logato = -1
        Dim RMseriale, LocalMachine As String : Dim DriveLevel() : Dim item
        RMseriale = "" : LocalMachine = "."
        ' Connects to WMI on the local machine (".") so that physical disks can be walked down to
        ' partitions and drive letters.
        oWMIService = GetObject("winmgmts:{impersonationLevel=Impersonate}!//" & LocalMachine)
        disks = oWMIService.ExecQuery("SELECT Caption, DeviceID, PNPDeviceID FROM Win32_DiskDrive")
        For Each disk In disks
            s = "ASSOCIATORS OF {Win32_DiskDrive.DeviceID='" & disk.DeviceID & "'} WHERE AssocClass = Win32_DiskDriveToDiskPartition"
            partitions2 = oWMIService.ExecQuery(s)
            For Each partition In partitions2
                cDrives = oWMIService.ExecQuery("ASSOCIATORS OF {Win32_DiskPartition.DeviceID='" & partition.DeviceID & "'} WHERE AssocClass = Win32_LogicalDiskToPartition")
                For Each cDrive In cDrives
                    ' Each mounted drive adds one line shaped like "C:\" followed by the disk's
                    ' PNP ID and a CRLF. A disk with several partitions gives the same PNP ID
                    ' several times, which only repeats the comparison.
                    ID = ID & cDrive.DeviceID & "\" & disk.PNPDeviceID & vbCrLf
                Next
            Next
        Next
        'CONTROLLO CONNESSIONE
        'VERIFICA SE CONNESSO ALLA RETE
        VerificaConnessione()
        ' When offline, it returns 10 before touching the cache or the list, so the old check
        ' treats an offline machine as unregistered.
        If Connessione = -1 Then Logato = 10 : Exit Sub
        h = Today
        ' Today is turned into text using the current culture's short date format. Slashes are
        ' replaced so the text can be used inside a file name.
        h = Replace(h, "/", "_")
        DaCriptare = h
        ' The encrypted date names the per-day cache file. A new day gives a new name, which
        ' forces a fresh download.
        Criptare()
        h = Criptato
        IO.Directory.CreateDirectory(CartellaJalraTro & "\risorse\login")
        FileLocale = CartellaJalraTro & "\risorse\login\" & h & ".txt"
        If Dir(FileLocale, vbNormal) = "" Then
            ' Before downloading, it clears every file in the login folder, which drops the caches
            ' from earlier days.
            If Dir(CartellaJalraTro & "\risorse\login\" & "*.*", vbNormal) <> "" Then
                Kill(CartellaJalraTro & "\risorse\login\" & "*.*")
            End If
            Dim url As String = "https://fornitore.example/ok_geomappa2025/login2025.txt" ' Cambia con l'URL del tuo file di testo
            Dim fileText As String
            Using client As New WebClient()
                Try
                    Dim stream As IO.Stream = client.OpenRead(url)
                    Dim reader As New IO.StreamReader(stream)
                    fileText = reader.ReadToEnd()
                Catch ex As Exception
                    MessageBox.Show($"Errore durante il download del file di testo: {ex.Message}")
                End Try
            End Using

            ' On the download path, s holds the whole list text. On the cache path below, s holds
            ' only the encrypted disk ID saved on the last success.
            s = fileText
        Else
            s = My.Computer.FileSystem.ReadAllText(FileLocale)
        End If
        ss = Split(ID, vbCrLf)
        ss2 = Split(s, vbCrLf)
        ' Both splits end with an empty element after the trailing CRLF, so the loops stop at
        ' UBound - 1 to skip it. A list line with no CRLF after it is skipped as well.
        For UnId = 0 To UBound(ss) - 1
            ' Mid from position 4 removes the three-character drive prefix such as "C:\". This
            ' leaves only the PNP ID, so the key does not depend on which letter is mounted.
            DaCriptare = Mid(ss(UnId), 4)
            Criptare()
            For Q = 0 To UBound(ss2) - 1
                ' A list line is split on spaces. Tokens 1 to 3 make up the expiry date text, and
                ' the last token is "<encrypted id>_<code>".
                SerialNumber = Split(ss2(Q), " ")
                Partitions = Split(SerialNumber(UBound(SerialNumber)), "_")
                'CONFRONTO
                If Partitions(0) = Criptato Then
                    s = Partitions(0)
                    ' The part after the underscore is the user code. It is shown and copied
                    ' together with the encrypted ID in the messages.
                    a = Partitions(1)
                    Dim stringaDate As String = SerialNumber(1) & " " & SerialNumber(2) & " " & SerialNumber(3)

                    ' Parsing della stringa di date
                    Dim newDate As DateTime = DateTime.Parse(stringaDate)
                    ' Assigning the DateTime to a String formats it with the current culture, and
                    ' the next Parse reads it back in that same culture.
                    Dim dateString As String = newDate
                    Dim parsedDate As DateTime

                    Try
                        parsedDate = DateTime.Parse(dateString)

                        ' Utilizza la data in base alle tue esigenze
                        Dim dataAttuale As DateTime = Now()

                        ' If the system clock is before the fixed floor date, both "now" and an
                        ' earlier expiry are raised to the floor. The result is then at least 10
                        ' days: an expiry before the floor gives a difference of 0, plus 10.
                        If dataAttuale < CDate("01/01/2025") Then
                            dataAttuale = CDate("01/01/2025")

                            If parsedDate < dataAttuale Then
                                parsedDate = dataAttuale
                            End If
                        End If

                        Dim millisecondi As Long = DateDiff(DateInterval.Day, dataAttuale, parsedDate)
                        ' Adds a 10-day grace period. For example, an expiry 12 days in the past
                        ' gives -12 + 10 = -2, which counts as expired. An expiry 3 days ahead
                        ' gives 13, which triggers the reminder.
                        Dim Giorni As Long = millisecondi + 10

                        System.IO.Directory.CreateDirectory(CartellaJalraTro & "\RISORSE\utente")
                        ' Scadenza.txt is overwritten with the bare day count on each match.
                        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\RISORSE\utente\Scadenza.txt", Giorni.ToString, False, System.Text.Encoding.ASCII)

                        ' From 0 to 30 days left, it only warns and copies the user code to the
                        ' clipboard. Login continues and can still succeed.
                        If Giorni >= 0 And Giorni <= 30 Then
                            MsgBox("Salve. Mancano " & Giorni.ToString & " giorni alla mia scadenza. Contribuisci al mio sviluppo e mantenimento." &
                                vbCrLf & "Comunica gli estremi del contributo e il codice utente a info@fornitore.example e non mi vedrai più per un anno. " & vbCrLf & "Codice Utente: " & vbCrLf & Criptato & "_" & a & vbCrLf & "Copiato in memoria!")

                            Clipboard.SetText(Criptato & "_" & a)

                        ElseIf Giorni < 0 Then
                            MsgBox("Il programma è stato disattivato per decorrenza del tempo di utilizzo!" & vbCrLf & "Contribuisci al mio sviluppo e mantenimento." _
                                   & vbCrLf & "Comunica gli estremi del contributo e il codice utente a info@fornitore.example e mi potrai utilizzare per un anno." _
                                   & vbCrLf & "Codice Utente: " & vbCrLf & Criptato & "_" & a & vbCrLf & "Copiato in memoria!")
                            Clipboard.SetText(Criptato & "_" & a)
                            ' On expiry, it shows the message, copies the code, opens the donation
                            ' page in the default browser, and ends the process.
                            System.Diagnostics.Process.Start("https://www.fornitore.example/JalraTroMappa2025/donazioni/donazionegeomappa.htm")
                            End
                        End If
                    Catch ex As Exception
                        MessageBox.Show("Invalid Date: " & ex.Message)
                        End
                    End Try
                Else
                End If
            Next
            ' A match sets s to the encrypted ID. On the cache path, s already holds the saved
            ' encrypted ID, so a same-day rerun passes here without any date check.
            If s = Criptato Then
                Logato = 1
                ' Writes today's cache file with the matched encrypted ID. This is the value that
                ' later runs on the same day read back into s.
                My.Computer.FileSystem.WriteAllText(FileLocale, Criptato, False, System.Text.Encoding.ASCII)
                Exit Sub
            Else
            End If
        Next
    End Sub
    ''' <summary>
    ''' Runs the newer check. It accepts Logato 1 (registered, or offline) and 10 (expired) and
    ''' refuses only when no disk matched.
    ''' </summary>
    Public Sub TempoScadutoNew()
        JalraTro.CreaCartellaJalraTro()
        LoginNew()
        'VERIFICA LOGIN SENZA CONNESSIONE
        If (Logato <> 1) And (Logato <> 10) Then
            MsgBox("Non sei registrato!")
            ModuloDaAttivare = "OK_modulodicontatto.exe" : AttivaModulo() : End
        End If
    End Sub
    ''' <summary>
    ''' Follows the same disk-ID matching as Login, with these differences: being offline grants
    ''' access, the matched list line is cached in an .INI file, the grace warning applies at 5 days
    ''' or fewer, and expiry is written to Scadenza.txt as text instead of blocking.
    ''' </summary>
    Public Sub LoginNew()
        Dim a, s, h As String : Dim ss, ss2, ss3 : Dim UnId As Long
        ' Declared once for the whole procedure, so it starts at 0 and keeps the value from the
        ' last matched list line across all drives.
        Dim Giorni As Long
        Dim SerialNumber
        Dim Partitions
        Dim oWMIService, disks, partitions2, cDrives
        Dim ID = ""
        Logato = -1
        Dim RMseriale, LocalMachine As String : Dim DriveLevel() : Dim item
        RMseriale = "" : LocalMachine = "."
        oWMIService = GetObject("winmgmts:{impersonationLevel=Impersonate}!//" & LocalMachine)
        disks = oWMIService.ExecQuery("SELECT Caption, DeviceID, PNPDeviceID FROM Win32_DiskDrive")
        For Each disk In disks
            s = "ASSOCIATORS OF {Win32_DiskDrive.DeviceID='" & disk.DeviceID & "'} WHERE AssocClass = Win32_DiskDriveToDiskPartition"
            partitions2 = oWMIService.ExecQuery(s)
            For Each partition In partitions2
                cDrives = oWMIService.ExecQuery("ASSOCIATORS OF {Win32_DiskPartition.DeviceID='" & partition.DeviceID & "'} WHERE AssocClass = Win32_LogicalDiskToPartition")
                For Each cDrive In cDrives
                    ID = ID & cDrive.DeviceID & "\" & disk.PNPDeviceID & vbCrLf
                Next
            Next
        Next
        'CONTROLLO CONNESSIONE
        h = Today
        h = Replace(h, "/", "_")
        DaCriptare = h
        Criptare()
        h = Criptato
        IO.Directory.CreateDirectory(CartellaJalraTro & "\risorse\login")
        FileLocale = CartellaJalraTro & "\risorse\login\" & h & ".txt"
        VerificaConnessione()
        ' Offline is treated as registered after a warning, so no list or cache is consulted.
        If Connessione = -1 Then
            MsgBox("Non sei connesso alla rete!" & vbCrLf & "Alcuni comandi che lo richiedono potrebbero non funzionare correttamente!")
            Logato = 1
        Else
            ' The cache is today's FileLocale with an .INI extension. Old .INI files are never
            ' deleted here; they stop being used once the date changes.
            If Dir(IO.Path.ChangeExtension(FileLocale, "INI"), vbNormal) = "" Then
                Dim url As String = "https://fornitore.example/ok_geomappa2025/login2025.txt" ' Cambia con l'URL del tuo file di testo
                Dim fileText As String
                Using client As New WebClient()
                    Try
                        Dim stream As IO.Stream = client.OpenRead(url)
                        Dim reader As New IO.StreamReader(stream)
                        fileText = reader.ReadToEnd()
                    Catch ex As Exception
                        MessageBox.Show($"Errore durante il download del file di testo: {ex.Message}")
                    End Try
                End Using

                s = fileText
            Else
                ' The cached file holds one list line without a line break. Appending CRLF brings
                ' that line inside the UBound - 1 loop bound.
                s = My.Computer.FileSystem.ReadAllText(IO.Path.ChangeExtension(FileLocale, "INI")) & vbCrLf

            End If

            ss = Split(ID, vbCrLf)
            ss2 = Split(s, vbCrLf)
            For UnId = 0 To UBound(ss) - 1
                DaCriptare = Mid(ss(UnId), 4)
                Criptare()
                For Q = 0 To UBound(ss2) - 1
                    SerialNumber = Split(ss2(Q), " ")
                    Partitions = Split(SerialNumber(UBound(SerialNumber)), "_")
                    'CONFRONTO
                    If Partitions(0) = Criptato Then
                        ' Saves the matched list line as today's .INI cache, so a later run on the
                        ' same day re-parses it without downloading.
                        My.Computer.FileSystem.WriteAllText(IO.Path.ChangeExtension(FileLocale, "INI"), ss2(Q), False, System.Text.Encoding.ASCII)
                        s = Partitions(0)
                        a = Partitions(1)
                        Dim stringaDate As String = SerialNumber(1) & " " & SerialNumber(2) & " " & SerialNumber(3)

                        ' Parsing della stringa di date
                        Dim newDate As DateTime = DateTime.Parse(stringaDate)
                        Dim dateString As String = newDate
                        Dim parsedDate As DateTime

                        Try
                            parsedDate = DateTime.Parse(dateString)

                            ' Utilizza la data in base alle tue esigenze
                            Dim dataAttuale As DateTime = Now()

                            If dataAttuale < CDate("01/01/2025") Then
                                dataAttuale = CDate("01/01/2025")

                                If parsedDate < dataAttuale Then
                                    parsedDate = dataAttuale
                                End If
                            End If

                            ' Counts whole days from now to the expiry. The grace value is
                            ' computed the same way as in Login.
                            Dim millisecondi As Long = DateDiff(DateInterval.Day, dataAttuale, parsedDate)
                            Giorni = millisecondi + 10

                            System.IO.Directory.CreateDirectory(CartellaJalraTro & "\RISORSE\utente")
                            My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\RISORSE\utente\Scadenza.txt", Giorni.ToString, False, System.Text.Encoding.ASCII)

                            ' At 0 to 5 days left, the reminder text replaces the bare count in
                            ' Scadenza.txt instead of being shown in a message box.
                            If Giorni >= 0 And Giorni <= 5 Then
                                My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\RISORSE\utente\Scadenza.txt", "Mancano " & Giorni.ToString & " giorni alla mia scadenza. " &
                                "" & vbCrLf & "Contribuisci al mio sviluppo e mantenimento." & vbCrLf & "Comunica gli estremi del contributo e il codice utente a info@fornitore.example e non mi vedrai più per un anno. " & vbCrLf & "Codice Utente: " & vbCrLf & Criptato & "_" & a, False, System.Text.Encoding.ASCII)
                            ElseIf Giorni < 0 Then
                                ' When expired, the text notes the negative day count, but
                                ' execution continues. The outcome is decided after the loop.
                                My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\RISORSE\utente\Scadenza.txt", "Sono scaduto da " & Giorni.ToString & " giorni. " &
                                    "" & vbCrLf & "Contribuisci al mio sviluppo e mantenimento." _
                                   & vbCrLf & "Comunica gli estremi del contributo e il codice utente a info@fornitore.example e non mi vedrai più per un anno. " & vbCrLf & "Codice Utente: " & vbCrLf & Criptato & "_" & a, False, System.Text.Encoding.ASCII)
                            End If
                        Catch ex As Exception
                            MessageBox.Show("Invalid Date: " & ex.Message)
                            End
                        End Try
                    Else
                    End If

                Next
                If s = Criptato Then
                    ' A negative Giorni turns a successful match into 10, which TempoScadutoNew
                    ' still lets run.
                    If (Giorni < 0) Then
                        Logato = 10
                    Else
                        Logato = 1
                    End If

                    ' Writes the encrypted ID to the .txt FileLocale. The next same-day run still
                    ' reads the .INI file, not this one.
                    My.Computer.FileSystem.WriteAllText(FileLocale, Criptato, False, System.Text.Encoding.ASCII)
                    Exit Sub
                Else
                End If
            Next
        End If
    End Sub
End Module
