Imports System.Net
Imports System.IO

''' <summary>
''' Checks whether this machine is licensed and how many days of use remain, and quits or warns when
''' the time is up. Each login routine builds a list of local disk identifiers through WMI, turns
''' each one into a code with Criptare, and looks for that code in a downloaded user list. It falls
''' back to a per-day cache file under CartellaJalraTro. The routines share module-level state:
''' Criptare reads DaCriptare and leaves its result in Criptato, and Logato carries the outcome back
''' to the matching TempoScaduto routine.
''' </summary>
Module TEMPOSCADUTO
    Public Versione As String   'Versione del programma formato AAAAMMGG
    ''' <summary>
    ''' Older entry point, which must run after the working folder exists. Any Logato other than 1,
    ''' including the 10 set when Connessione is -1, opens the contact module and ends the program.
    ''' </summary>
    Public Sub TempoScadutoOld()
        Call CreaCartellaJalraTro()
        Call Login()
        If Logato <> 1 Then
            MsgBox("Non sei registrato!")
            ModuloDaAttivare = "OK_modulodicontatto.exe"
            Call AttivaModulo()
            End
        End If
    End Sub
    '
    Public Sub Login()
        ' Sets Logato to 1 when a disk code matches a user line or today's cache file, to 10 when
        ' Connessione is -1, and otherwise leaves it at -1.
        Dim StrComputer As String
        Dim Matricole As String
        Dim WMI As Object
        Dim PDB As String
        Dim Avviso As String
        Matricole = ""
        Logato = -1
        Avviso = ""
        StrComputer = "."
        Dim objItems As Object, Disc As Object, Partz As Object, Item As Object, Partizione As Object, Partition As Object
        ' Where WMI cannot be reached the disk query finds no disk, and the rules below decide.
        Try
        WMI = GetObject("winmgmts:{impersonationLevel=Impersonate}!//" & StrComputer)
        objItems = WMI.ExecQuery("SELECT Caption, DeviceID, PNPDeviceID FROM Win32_DiskDrive")
        For Each Disc In objItems
            ' Follows each physical disk to its partitions and then to their logical drives, so
            ' every drive letter is paired with the serial of the disk it lives on.
            PDB = "ASSOCIATORS OF {Win32_DiskDrive.DeviceID='" & Disc.DeviceID & "'} WHERE AssocClass = Win32_DiskDriveToDiskPartition"
            Partz = WMI.ExecQuery(PDB)
            For Each Item In Partz
                Partizione = WMI.ExecQuery("ASSOCIATORS OF {Win32_DiskPartition.DeviceID='" & Item.DeviceID & "'} WHERE AssocClass = Win32_LogicalDiskToPartition")
                For Each Partition In Partizione
                    ' Each entry ends in vbCrLf, so a non-empty list always splits with a trailing
                    ' empty element.
                    Matricole = Matricole & Partition.DeviceID & "\" & Disc.PNPDeviceID & vbCrLf
                Next
            Next
        Next
        Catch ex As Exception
        End Try

        Call VerificaConnessione()

        If Connessione = -1 Then
            Logato = 10
            Exit Sub
        End If

        Dim DataOggiscr As String
        ' Assigning Today to a String gives the current-culture short date. The slashes are
        ' replaced so the text can be used in a file name, for example dd/MM/yyyy becomes
        ' dd_MM_yyyy.
        DataOggiscr = Today
        DataOggiscr = Replace(DataOggiscr, "/", "_")
        DaCriptare = DataOggiscr
        Call Criptare()
        DataOggiscr = Criptato

        Directory.CreateDirectory(CartellaJalraTro & "\risorse\login")
        ' The cache file is named after the coded date, so a new day means no cache file and a
        ' fresh download.
        FileLocale = CartellaJalraTro & "\risorse\login\" & DataOggiscr & ".txt"

        Dim contenuto2b As String
        Dim profilo, profilo_cliente As Object
        Dim BloccoProfili, BloccoDatiUtente As Object
        Dim x As Long
        Dim y As Integer
        Dim content As String

        If Dir(FileLocale, FileAttribute.Normal) = "" Then
            If (Dir(CartellaJalraTro & "\risorse\login\" & "*.*", FileAttribute.Normal) <> "") Then
                ' Clears the older day files so that at most today's cache is left in the folder.
                Kill(CartellaJalraTro & "\risorse\login\" & "*.*") 'Delete files
            End If

            Dim urlText As String = "https://licenze.example/ok_geomappa2025/login2025.txt" 'Questo va modificato all'anno
            Using client As New WebClient()
                Try
                    ' Apri lo stream dal server
                    Dim flusso As Stream = client.OpenRead(urlText)
                    ' Legge il contenuto del file di testo
                    content = New StreamReader(flusso).ReadToEnd()
                Catch ex As Exception
                    MessageBox.Show($"Errore durante il download del file di testo: {ex.Message}")
                End Try
            End Using
            ' If the download failed, content is Nothing, and the split below yields no lines to
            ' test.
            contenuto2b = content
        Else
            ' The cached file holds only the Criptato written on an earlier run today. It has no
            ' line break, so the inner loop below runs zero times, and the check at the end of the
            ' outer loop compares the whole file directly with the disk code.
            contenuto2b = My.Computer.FileSystem.ReadAllText(FileLocale)
        End If

        BloccoProfili = Split(Matricole, vbCrLf)
        BloccoDatiUtente = Split(contenuto2b, vbCrLf)
        ' The upper bound stops one short of UBound to skip the empty element after the last
        ' vbCrLf. With no disks found, the range is 0 to -1 and nothing runs.
        For x = 0 To UBound(BloccoProfili) - 1
            ' Mid from position 4 drops the drive letter, the colon and the backslash, so only the
            ' disk serial is coded. For example, "C:\" followed by the serial becomes just the
            ' serial.
            DaCriptare = Mid(BloccoProfili(x), 4)
            Call Criptare()
            For y = 0 To UBound(BloccoDatiUtente) - 1
                ' A user line is read as space-separated fields. Fields 1 to 3 hold the expiry
                ' date, and the last field holds the code and the user name joined by an
                ' underscore.
                profilo = Split(BloccoDatiUtente(y), " ")
                profilo_cliente = Split(profilo(UBound(profilo)), "_")
                If profilo_cliente(0) = Criptato Then
                    ' Overwriting contenuto2b with the matched code is what lets the check after
                    ' the inner loop recognise a match.
                    contenuto2b = profilo_cliente(0)
                    Dim nome_utente_s As String
                    nome_utente_s = profilo_cliente(1)
                    'Qui faccio la verifica della data
                    Dim tempo_utilizzo_str As String
                    tempo_utilizzo_str = profilo(1) & " " & profilo(2) & " " & profilo(3)
                    '
                    ' Conversion of text to date object.
                    '
                    Dim dataBase As Date = DateTime.Parse(tempo_utilizzo_str)
                    ' The Date is turned back into culture-formatted text and parsed again inside
                    ' the Try, so a failure in that second parse is reported and ends the program.
                    Dim newText As String = dataBase
                    Try
                        ' Parse the text into a date object
                        Dim parsedDateGmb As DateTime = DateTime.Parse(newText)

                        ' Calculate the difference in days between the parsed date and today's date
                        Dim dataodierna As Date
                        dataodierna = Now
                        ' Before a fixed floor date, both today and the expiry are raised to that
                        ' floor, so neither can fall earlier than it.
                        If dataodierna < CDate("01/01/2025") Then
                            dataodierna = CDate("01/01/2025")
                            If parsedDateGmb < dataodierna Then parsedDateGmb = dataodierna
                        End If

                        Dim diff As Long
                        diff = DateDiff(DateInterval.Day, dataodierna, parsedDateGmb)
                        Dim differenza As Long
                        ' Adds a 10-day grace period. An expiry 20 days ahead gives 30 and shows
                        ' the warning. An expiry 15 days past gives -5 and stops the program.
                        differenza = diff + 10
                        Directory.CreateDirectory(CartellaJalraTro & "\RISORSE\utente")
                        ' Stores the day count, overwriting the file each time a user line
                        ' matches.
                        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\RISORSE\utente\" & "Scadenza.txt", differenza.ToString, False, System.Text.Encoding.ASCII)

                        If differenza >= 0 And differenza <= 30 Then
                            MsgBox("Salve. Mancano " & differenza.ToString & " giorni alla mia scadenza. Contribuisci al mio sviluppo e mantenimento." & vbCrLf & "Comunica gli estremi del contributo e il codice utente a info@licenze.example e non mi vedrai più per un anno. " & vbCrLf & "Codice Utente: " & vbCrLf & Criptato & "_" & nome_utente_s & vbCrLf & "Copiato in memoria!")
                            ' The user code is put on the clipboard so it can be pasted into the
                            ' contribution message.
                            Clipboard.SetText(Criptato & "_" & nome_utente_s)
                        ElseIf differenza < 0 Then
                            MsgBox("Il programma è stato disattivato per decorrenza del tempo di utilizzo!" & vbCrLf & "Contribuisci al mio sviluppo e mantenimento." & vbCrLf & "Comunica gli estremi del contributo e il codice utente a info@licenze.example e mi potrai utilizzare per un anno." & vbCrLf & "Codice Utente: " & vbCrLf & Criptato & "_" & nome_utente_s & vbCrLf & "Copiato in memoria!")
                            Clipboard.SetText(Criptato & "_" & nome_utente_s)
                            Process.Start("https://www.licenze.example/JalraTroMappa2025/donazioni/donazionegeomappa.htm")
                            End
                        End If
                    Catch ex As Exception
                        ' Handle the exception if parsing fails
                        MessageBox.Show("Invalid Date: " & ex.Message)
                        End
                    End Try
                End If

            Next
            If contenuto2b = Criptato Then
                Logato = 1

                ' Caches the code under today's file name, so later runs today skip the download.
                My.Computer.FileSystem.WriteAllText(FileLocale, Criptato, False, System.Text.Encoding.ASCII)  'Scrive nel file del pc il codice criptato per identificare il pc personale
                Exit For
            End If
        Next x

    End Sub


    ''' <summary>
    ''' Newer entry point. Only a Logato of -1 stops here, so an expired licence (10) and an offline
    ''' run (1) both let the program continue.
    ''' </summary>
    Public Sub TempoScadutoNew()
        Call CreaCartellaJalraTro()
        Call LoginNew()
        If Logato <> 1 And Logato <> 10 Then
            MsgBox("Non sei registrato!")
            ModuloDaAttivare = "OK_modulodicontatto.exe"
            Call AttivaModulo()
            End
        End If
    End Sub
    '
    Public Sub LoginNew()
        ' Works like Login, but it caches the whole matched user line, so the expiry check runs
        ' again on every start. Being offline counts as logged in, and being expired or not
        ' matching a disk gives 10.
        Dim StrComputer As String
        Dim Matricole As String
        Dim WMI As Object
        Dim PDB As String
        Dim Avviso As String
        Matricole = ""
        Logato = -1
        Avviso = ""
        StrComputer = "."
        Dim objItems As Object, Disc As Object, Partz As Object, Item As Object, Partizione As Object, Partition As Object
        ' Where WMI cannot be reached the disk query finds no disk, and the rules below decide.
        Try
        WMI = GetObject("winmgmts:{impersonationLevel=Impersonate}!//" & StrComputer)
        objItems = WMI.ExecQuery("SELECT Caption, DeviceID, PNPDeviceID FROM Win32_DiskDrive")
        For Each Disc In objItems
            PDB = "ASSOCIATORS OF {Win32_DiskDrive.DeviceID='" & Disc.DeviceID & "'} WHERE AssocClass = Win32_DiskDriveToDiskPartition"
            Partz = WMI.ExecQuery(PDB)
            For Each Item In Partz
                Partizione = WMI.ExecQuery("ASSOCIATORS OF {Win32_DiskPartition.DeviceID='" & Item.DeviceID & "'} WHERE AssocClass = Win32_LogicalDiskToPartition")
                For Each Partition In Partizione
                    Matricole = Matricole & Partition.DeviceID & "\" & Disc.PNPDeviceID & vbCrLf
                Next
            Next
        Next
        Catch ex As Exception
        End Try

        Dim DataOggiscr As String
        DataOggiscr = Today
        DataOggiscr = Replace(DataOggiscr, "/", "_")
        DaCriptare = DataOggiscr
        Call Criptare()
        DataOggiscr = Criptato

        Directory.CreateDirectory(CartellaJalraTro & "\risorse\login")
        FileLocale = CartellaJalraTro & "\risorse\login\" & DataOggiscr & ".txt"
        Call VerificaConnessione()

        Dim contenuto2b As String
        Dim profilo, profilo_cliente As Object
        Dim BloccoProfili, BloccoDatiUtente As Object
        Dim x As Long
        Dim y As Integer
        Dim differenza As Long
        Dim content As String

        ' Offline, the program is let through as logged in without any disk or date check.
        If Connessione = -1 Then
            MsgBox("Non sei connesso alla rete!" & vbCrLf & "Alcuni comandi che lo richiedono potrebbero non funzionare correttamente!")
            Logato = 1
            Exit Sub
        End If


        ' The daily cache for this routine is the INI file next to FileLocale. The .txt file
        ' written at the end is not read here.
        If (Dir(Path.ChangeExtension(FileLocale, "INI"), FileAttribute.Normal) = "") Then
            Dim urlText As String = "https://licenze.example/ok_geomappa2025/login2025.txt" 'Questo va modificato all'anno
            Using client As New WebClient()
                Try
                    ' Apri lo stream dal server
                    Dim flusso As Stream = client.OpenRead(urlText)
                    ' Legge il contenuto del file di testo
                    content = New StreamReader(flusso).ReadToEnd()
                Catch ex As Exception
                    MessageBox.Show($"Errore durante il download del file di testo: {ex.Message}")
                End Try
            End Using
            contenuto2b = content
        Else
            ' A line break is appended so the single stored line survives the UBound - 1 bound
            ' below.
            contenuto2b = My.Computer.FileSystem.ReadAllText(Path.ChangeExtension(FileLocale, "INI")) & vbCrLf
        End If

        BloccoProfili = Split(Matricole, vbCrLf)
        BloccoDatiUtente = Split(contenuto2b, vbCrLf)
        For x = 0 To UBound(BloccoProfili) - 1
            DaCriptare = Mid(BloccoProfili(x), 4)
            Call Criptare()
            For y = 0 To UBound(BloccoDatiUtente) - 1
                profilo = Split(BloccoDatiUtente(y), " ")
                profilo_cliente = Split(profilo(UBound(profilo)), "_")
                If profilo_cliente(0) = Criptato Then
                    ' Saves the matched line to today's INI file, so the next run today reads it
                    ' instead of downloading.
                    My.Computer.FileSystem.WriteAllText(Path.ChangeExtension(FileLocale, "INI"), BloccoDatiUtente(y), False, System.Text.Encoding.ASCII)
                    contenuto2b = profilo_cliente(0)
                    Dim nome_utente_s As String
                    nome_utente_s = profilo_cliente(1)
                    'Qui faccio la verifica della data
                    Dim tempo_utilizzo_str As String
                    tempo_utilizzo_str = profilo(1) & " " & profilo(2) & " " & profilo(3)
                    '
                    ' Conversion of text to date object.
                    '
                    Dim dataBase As Date = DateTime.Parse(tempo_utilizzo_str)
                    Dim newText As String = dataBase
                    Try
                        ' Parse the text into a date object
                        Dim parsedDateGmb As DateTime = DateTime.Parse(newText)

                        ' Calculate the difference in days between the parsed date and today's date
                        Dim dataodierna As Date
                        dataodierna = Now
                        Dim diff As Long = DateDiff(DateInterval.Day, dataodierna, parsedDateGmb)
                        ' The grace period here is 5 days. An expiry 2 days past gives 3, which
                        ' falls in the warning branch.
                        differenza = diff + 5
                        Directory.CreateDirectory(CartellaJalraTro & "\RISORSE\utente")
                        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\RISORSE\utente\" & "Scadenza.txt", differenza.ToString, False, System.Text.Encoding.ASCII)


                        If differenza < 0 Then
                            ' The message is shown and saved only when the running executable has
                            ' this process name, while other executables sharing the module stay
                            ' silent. Logato is set the same way either way.
                            If UCase(Process.GetCurrentProcess.ProcessName) = "OK_GEOMAPPA" Then
                                Avviso = "JalraTroMappa è scaduto da " & Math.Abs(differenza).ToString & " giorni. " & vbCrLf & "Contribuisci al suo sviluppo e mantenimento." & vbCrLf & "Comunica gli estremi del contributo e il codice utente a info@licenze.example e potrai utilizzare JalraTroMappa per un anno. " & vbCrLf & "Codice Utente: " & vbCrLf & Criptato & "_" & nome_utente_s
                                MsgBox(Avviso & vbCrLf & vbCrLf & "Messaggio copiato in : " & vbCrLf & CartellaJalraTro & "\" & "RISORSE\utente\Scadenza.txt")
                                My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\RISORSE\utente\" & "Scadenza.txt", Avviso, False, System.Text.Encoding.ASCII)
                                MsgBox("Puoi richiedere una ulteriore prova di JalraTroMappa inviando una richiesta a info@licenze.example, allegando questo messaggio.")
                            End If
                            ' An expired licence returns 10 without ending the program, and
                            ' TempoScadutoNew lets it continue.
                            Logato = 10
                            Exit Sub

                        ElseIf differenza <= 5 Then 'Se mancano 5 giorni o meno visualizza il messaggio ogni giorno come se fosse la prima volta
                            If UCase(Process.GetCurrentProcess.ProcessName) = "OK_GEOMAPPA" Then
                                Avviso = "Mancano " & differenza.ToString & " giorni alla scadenza di JalraTroMappa. " & vbCrLf & "Contribuisci al suo sviluppo e mantenimento." & vbCrLf & "Comunica gli estremi del contributo e il codice utente a info@licenze.example e non vedrai più questo messaggio per un anno. " & vbCrLf & "Codice Utente: " & vbCrLf & Criptato & "_" & nome_utente_s
                                MsgBox(Avviso & vbCrLf & vbCrLf & "Messaggio copiato in : " & vbCrLf & CartellaJalraTro & "\" & "RISORSE\utente\Scadenza.txt")
                                My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\RISORSE\utente\" & "Scadenza.txt", Avviso, False, System.Text.Encoding.ASCII)
                            End If
                        End If
                    Catch ex As Exception
                        ' Handle the exception if parsing fails
                        MessageBox.Show("Invalid Date: " & ex.Message)
                        End
                    End Try
                End If

            Next
            ' This is reset for each disk, so it holds 10 only when the last disk examined had no
            ' match.
            Logato = 10
            If contenuto2b = Criptato Then
                Logato = 1

                My.Computer.FileSystem.WriteAllText(FileLocale, Criptato, False, System.Text.Encoding.ASCII)  'Scrive nel file del pc il codice criptato per identificare il pc personale
                Exit For
            End If
        Next x

    End Sub
End Module
