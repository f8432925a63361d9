' Stand-in for the outside programs that the suite's jobs start and that are not in this code or not on Linux:
' Pregeo (pregeo.exe, IOPRE2.exe, ELAB.EXE, ark_comter.exe), Docfa (docfa40.exe, aggiornadocfa.exe, DP2000.exe,
' DocfaPDF.exe), the suite's programs JalraTroLibretti, JalraTroVisualizza, OK_Geovisualizza, ASEDM, CES, Consistenza,
' Consisto, Planimetrie2DXF, OK_DocfaBackup, OK_BackGeo, OK_BackGeoConfigura, PellaRix, IOPre, SOKKIASET5X,
' OK_GEOLIBRETTI, OUTDXF, GPStoCSV, and Windows' notepad, mspaint, write, WINWORD, EXCEL, explorer, icacls, RunDll32, regsvr32 and the web browser
' (xdg-open, which mono hands an address or a document to). The build copies it into bin/ under each of those names;
' stubs/path/ puts the bare names on PATH. As IOPRE2 ELENCO_LIBRETTI it also writes the empty list of an empty Pregeo archive.
' It shows the name it was started by and its arguments (for a text file, its text, also where mono dropped the
' backslashes of an unquoted path; notepad's arguments joined as one path), adds them to $HOME/StandIn.log,
' and ends when closed, after STANDIN_SECONDI seconds when that is set, or at once when there is no display.
Module StandIn
    Sub Main(Argomenti As String())
        Dim Nome = IO.Path.GetFileName(Reflection.Assembly.GetEntryAssembly().Location)
        Dim Riga = Nome & " " & String.Join(" ", Argomenti)
        IO.File.AppendAllText(IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "StandIn.log"), Riga & vbLf)
        ' As Pregeo's IOPRE2 with an empty archive: the list of booklets that its callers read, in the
        ' folder named in %TEMP%\CARTELLADOCUMENTI.TXT, has no rows.
        If UCase(Nome) = "IOPRE2.EXE" AndAlso Argomenti.Length > 0 AndAlso Argomenti(0) = "ELENCO_LIBRETTI" AndAlso IO.File.Exists(Environ("temp") & "\CARTELLADOCUMENTI.TXT") Then
            My.Computer.FileSystem.WriteAllText(IO.File.ReadAllText(Environ("temp") & "\CARTELLADOCUMENTI.TXT") & "\TEMP\ELENCO_LIBRETTI.TXT", "", False)
        End If
        If Environment.GetEnvironmentVariable("DISPLAY") = "" Then Exit Sub

        Dim Testo = "Stand-in di " & Nome & vbCrLf & "Argomenti: " & String.Join(" ", Argomenti) & vbCrLf
        ' Windows' notepad takes its whole command line as one file name.
        For Each Argomento In If(UCase(Nome).StartsWith("NOTEPAD"), {String.Join(" ", Argomenti)}, Argomenti)
            Dim Percorso = Argomento
            ' A Windows path is shorter than 260 characters. A name not found in the working folder is looked for from the root too
            ' (Windows' folder is "" under mono, so "\pregeo.ini" there arrives as "pregeo.ini").
            If Not IO.File.Exists(Percorso) AndAlso Argomento.Length < 260 Then Percorso = If(Ritrova(If(Argomento.StartsWith("/"), "/", Environment.CurrentDirectory), Argomento), Ritrova("/", Argomento))
            ' A file with no NUL byte is shown as text.
            If IO.File.Exists(Percorso) AndAlso Not IO.File.ReadAllBytes(Percorso).Contains(CByte(0)) Then
                Testo &= vbCrLf & "--- " & Percorso & vbCrLf & IO.File.ReadAllText(Percorso).Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf)
            End If
        Next
        Dim Finestra As New Form With {.Text = Nome, .Width = 700, .Height = 500}
        Finestra.Controls.Add(New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .Dock = DockStyle.Fill, .Text = Testo})
        Dim Secondi As Integer
        If Integer.TryParse(Environment.GetEnvironmentVariable("STANDIN_SECONDI"), Secondi) AndAlso Secondi > 0 Then
            Dim Orologio As New Timer With {.Interval = Secondi * 1000}
            AddHandler Orologio.Tick, Sub() Finestra.Close()
            Orologio.Start()
        End If
        Application.Run(Finestra)
    End Sub

    ''' <summary>Mono splits a program's arguments as a shell does, so an unquoted Windows path
    ''' arrives without its backslashes ("/root/JalraTroTEMPa.TXT"). The file is found again by
    ''' matching the names in each folder, from Cartella down, against the start of the text.</summary>
    Function Ritrova(Cartella As String, Resto As String) As String
        Resto = Resto.TrimStart("/"c)
        If Resto = "" Then Return Cartella
        Dim Voci As String()
        Try
            Voci = IO.Directory.GetFileSystemEntries(Cartella)
        Catch ex As Exception
            Return Nothing
        End Try
        For Each Voce In Voci.Select(Function(V) IO.Path.GetFileName(V)).OrderByDescending(Function(V) V.Length)
            If Voce <> "" AndAlso Resto.StartsWith(Voce, StringComparison.OrdinalIgnoreCase) Then
                Dim Trovato = Ritrova(IO.Path.Combine(Cartella, Voce), Resto.Substring(Voce.Length))
                If Trovato IsNot Nothing Then Return Trovato
            End If
        Next
        Return Nothing
    End Function
End Module
