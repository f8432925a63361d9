' OK_Estratti (013): the extract manager's jobs on a folder of EMP+PNG extracts made here, called through
' Form9's controls behind the licence check of Form9_Load.
Public Class Estratti013
    ''' <summary>
    ''' Only the last seven digits and the five characters from position 10 of each name are used;
    ''' for Primo they give 0112939 and 00310 in the header.
    ''' </summary>
    Const Primo = "RM_H5010_00310_20211123_0112939"
    Const Secondo = "RM_H5010_00420_20211123_0112950"

    ''' <summary>A new folder with two extracts (EMP + PNG), the second with 8 lines.</summary>
    Private Function Estratti(Optional Cartella As String = Nothing) As String
        NuovaCasa()
        Directory.CreateDirectory(CartellaJalraTroRISORSE & "\COPIA")
        CaricaComuni()
        If Cartella Is Nothing Then Cartella = Path.Combine(Path.GetTempPath(), "estratti-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Cartella)
        For Each Nome In {Primo, Secondo}
            ' Each extract has eight lines: a header, three 8 points, one 7 line, DITTA,
            ' PARTICELLA and INQUADRAMENTO. The header takes Right(Nome, 7) and Mid(Nome, 10, 5),
            ' so Primo's holds RM0112939/2021 and 00310.
            File.WriteAllText(Path.Combine(Cartella, Nome & ".EMP"),
                "0|23112021|RM" & Right(Nome, 7) & "/2021|H501|" & Mid(Nome, 10, 5) & "|114,115|RM|PUB|RSSMRA|87115889912529|" & vbCrLf &
                "8|1%|4640000.00|1500000.00|" & vbCrLf & "8|2%|4640010.00|1500000.00|" & vbCrLf & "8|3%|4640010.00|1500010.00|" & vbCrLf &
                "7|114|1|2|3|1|" & vbCrLf & "6|DITTA|114|ROSSI MARIO|RSSMRA|Proprieta' per 1/1|" & vbCrLf &
                "6|PARTICELLA|114|100|" & vbCrLf & "6|INQUADRAMENTO|1500000|4640000|1|0|0|0|" & vbCrLf)
            ' A blank 40 by 30 PNG sits beside each EMP, since ListBox1 lists the PNG names and
            ' PictureBox1 shows the picture.
            Using Immagine As New Bitmap(40, 30)
                Immagine.Save(Path.Combine(Cartella, Nome & ".PNG"), Imaging.ImageFormat.Png)
            End Using
        Next
        Return Cartella
    End Function

    ''' <summary>A new Form9 (the default instance, as Form4 and Form6 reach it) on Cartella, with Riga chosen.</summary>
    Private Function Form9Su(Cartella As String, Optional Riga As Integer = -1) As Form9
        ' Assigning Nothing disposes the default instance, so the next read builds a new Form9 and
        ' no folder or selection carries over from an earlier test.
        OK_Estratti.My.MyProject.Forms.Form9 = Nothing
        Dim F = OK_Estratti.My.MyProject.Forms.Form9
        F.Label1.Text = Cartella
        ' Label1 must hold the folder before AggiornaListon fills ListBox1 from it; a Riga of -1
        ' leaves nothing chosen.
        F.AggiornaListon()
        F.ListBox1.SelectedIndex = Riga
        Return F
    End Function

    Private Function Righe(Cartella As String, Nome As String) As String()
        ' Dropping empty entries stops the trailing CRLF from counting as a line, so a full
        ' extract gives 8.
        Return File.ReadAllText(Path.Combine(Cartella, Nome & ".EMP")).Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    <Fact>
    Sub SceltaMostraEMPImmagineEProvincia()
        Dim F = Form9Su(Estratti(), 1)
        Assert.Equal({Primo & ".PNG", Secondo & ".PNG"}, F.ListBox1.Items.Cast(Of String)())
        Assert.Equal(8, F.ListBox2.Items.Count)
        Assert.NotNull(F.PictureBox1.Image)
        Assert.Equal("Provincia : RM", F.Label13.Text)
        ' Index 4 is the fifth line of the second extract, its 7 line.
        F.ListBox2.SelectedIndex = 4
        Assert.Equal("7|114|1|2|3|1|", F.ToolStripLabel1.Text)
    End Sub

    <Fact>
    Sub NomeDiBaseScegliLEstrattoDiPregeo()
        ' Pregeo's folder as Form9_Load names it: C:\ is a folder of the working folder.
        DrivePregeoProg = "c:"
        Estratti("C:/PREGEO/ESTRATTI")
        Dim F = Form9Su(UCase(DrivePregeoProg & "\pregeo\Estratti"))
        ' ComandoAvvio holds a base name without extension; AvviaComando must pick the matching
        ' PNG and load that extract's 8 lines.
        F.ComandoAvvio = Secondo
        F.AvviaComando()
        Assert.Equal(Secondo & ".PNG", F.ListBox1.SelectedItem)
        Assert.Equal(8, F.ListBox2.Items.Count)
    End Sub

    <Fact>
    Sub AssociaScriveLEMPSceltoSoloDopoLaScelta()
        Dim Cartella = Estratti()
        Dim Associato = CartellaJalraTro & "\TEMP\ESTRATTOASSOCIATO.txt"
        ' A stale file is written first, so the assertion below shows that ASSOCIA removes it
        ' before any choice is made.
        File.WriteAllText(Associato, "vecchio")
        Dim F = Form9Su(Cartella)
        F.ComandoAvvio = "ASSOCIA"
        F.AvviaComando()
        Assert.False(File.Exists(Associato))
        F.ListBox1.SelectedIndex = 1
        Clic(F.ListBox1)
        ' After the click the file holds the full path of the chosen EMP, with folder and name
        ' joined by a backslash.
        Assert.Equal(Cartella & "\" & Secondo & ".EMP", File.ReadAllText(Associato))
    End Sub

    <Fact>
    Sub ChiudiEAssociaNonTornanoAlLanciatore()
        For Each Comando In {"CHIUDI", "ASSOCIA"}
            Dim F = Form9Su(Estratti())
            F.ComandoAvvio = Comando
            ModuloDaAttivare = ""
            ' OnClosing is Protected, so it is called through reflection with an uncancelled
            ' CancelEventArgs. The form runs its closing logic without being closed, and
            ' ModuloDaAttivare was cleared first so that any write to it would show.
            GetType(Form).GetMethod("OnClosing", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F, {New ComponentModel.CancelEventArgs()})
            Assert.Equal("", ModuloDaAttivare)
        Next
    End Sub

    <Fact>
    Sub ModificaEMPApreIlBloccoNote()
        Dim F = Form9Su(Estratti(), 1)
        ' The command runs only while ListBox2 is shown: shown here in a window of its own, as Form9 is not.
        Dim Finestra As New Form
        Finestra.Controls.Add(F.ListBox2)
        Finestra.Show()
        F.ModificaEMPToolStripMenuItem.PerformClick()
        Finestra.Dispose()
        ' Launched programs are recorded as lines of a log in the Personal folder; the last line
        ' must open the second EMP with notepad.
        Dim Registro = File.ReadAllLines(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "StandIn.log"))
        Assert.StartsWith("notepad ", Registro.Last())
        Assert.EndsWith(Secondo & ".EMP", Registro.Last())
    End Sub

    <Fact>
    Sub RendiAutoallestitoTieneSoloRighe78EInquadramento()
        Dim Cartella = Estratti()
        Dim F = Form9Su(Cartella, 1)
        ' DialogResult.Yes is given to the question asked before the rewrite.
        ChiudendoDialoghi(Sub() F.RendiAutoallestitoToolStripMenuItem.PerformClick(), DialogResult.Yes)
        Dim Testo = Righe(Cartella, Secondo)
        Assert.Equal("0|AUTOALLESTITO|0|0|0|0|0|0|0|0|", Testo(0))
        ' Six lines stay: the new header, the three 8 lines, the 7 line and INQUADRAMENTO; DITTA
        ' and PARTICELLA are dropped.
        Assert.Equal(6, Testo.Length)
        Assert.DoesNotContain(Testo, Function(R) R.StartsWith("6|DITTA|"))
    End Sub

    <Fact>
    Sub DuplicaEstrattoCopiaColNumeroSeguente()
        Dim Cartella = Estratti()
        Dim F = Form9Su(Cartella, 0)
        F.DuplicaEstrattoToolStripMenuItem.PerformClick()
        ' The copy takes the next number, 0112939 + 1 = 0112940, both in the file name and in the
        ' header.
        Dim Copia = "RM_H5010_00310_20211123_0112940"
        Assert.StartsWith("0|23112021|RM0112940/2021|", Righe(Cartella, Copia)(0))
        Assert.Equal(8, Righe(Cartella, Copia).Length)
        Assert.True(File.Exists(Path.Combine(Cartella, Copia & ".PNG")))
        Assert.Equal(Copia & ".PNG", F.ListBox1.SelectedItem)
    End Sub

    <Fact>
    Sub EliminaGeometriaLasciaTestataEUltimaRigaNellaCopia()
        Dim Cartella = Estratti()
        ' A copy of the first extract under a name of the user's: its own copy does not sort right after it.
        File.Copy(Path.Combine(Cartella, Primo & ".EMP"), Path.Combine(Cartella, "NUOVO.EMP"))
        File.Copy(Path.Combine(Cartella, Primo & ".PNG"), Path.Combine(Cartella, "NUOVO.PNG"))
        Dim F = Form9Su(Cartella, 0)
        F.EliminaGeometriaToolStripMenuItem.PerformClick()
        ' The copy still gets the number after Primo's, 0112940, and keeps only the header and the
        ' INQUADRAMENTO line, while Primo keeps all 8.
        Dim Copia = Righe(Cartella, "RM_H5010_00310_20211123_0112940")
        Assert.Equal({"0|23112021|RM0112940/2021|H501|00310|114,115|RM|PUB|RSSMRA|87115889912529|", "6|INQUADRAMENTO|1500000|4640000|1|0|0|0|"}, Copia)
        Assert.Equal(8, Righe(Cartella, Primo).Length)
    End Sub

    <Fact>
    Sub RinominaCambiaNomeAEMPEPNG()
        Dim Cartella = Estratti()
        Dim F = Form9Su(Cartella, 0)
        ' The rename prompt is modal and blocks the call, so a 50 ms timer ticking on the same
        ' message loop types NUOVO into every TextBox of any modal form.
        Dim Scrivi As New Timer With {.Interval = 50}
        AddHandler Scrivi.Tick, Sub()
                                    For Each Casella In Application.OpenForms.Cast(Of Form).Where(Function(D) D.Modal).SelectMany(Function(D) D.Controls.OfType(Of TextBox))
                                        Casella.Text = "NUOVO"
                                    Next
                                End Sub
        Scrivi.Start()
        ChiudendoDialoghi(Sub() F.RinominaToolStripMenuItem.PerformClick())
        ' Stopped here so it writes into no later dialog.
        Scrivi.Dispose()
        Assert.True(File.Exists(Path.Combine(Cartella, "NUOVO.EMP")) And File.Exists(Path.Combine(Cartella, "NUOVO.PNG")))
        Assert.False(File.Exists(Path.Combine(Cartella, Primo & ".EMP")))
        ' NUOVO.PNG now sorts ahead of the second extract, in the place Primo held.
        Assert.Equal({"NUOVO.PNG", Secondo & ".PNG"}, F.ListBox1.Items.Cast(Of String)())
    End Sub

    <Fact>
    Sub EliminaEstrattoToglieEMPEPNG()
        Dim Cartella = Estratti()
        Dim F = Form9Su(Cartella, 0)
        ChiudendoDialoghi(Sub() F.ELIMINAESTRATTOToolStripMenuItem.PerformClick(), DialogResult.Yes)
        ' Sorted by name, since GetFiles returns no fixed order.
        Assert.Equal({Secondo & ".EMP", Secondo & ".PNG"}, Directory.GetFiles(Cartella).Select(Function(N) Path.GetFileName(N)).OrderBy(Function(N) N))
    End Sub

    <Fact>
    Sub CopiaEIncollaPassanoPerLaCartellaCOPIA()
        Dim F = Form9Su(Estratti(), 1)
        ChiudendoDialoghi(Sub() F.CopiaEstrattoToolStripMenuItem.PerformClick())
        ' The chosen extract's EMP and PNG, two files, go to RISORSE\COPIA.
        Assert.Equal(2, Directory.GetFiles(CartellaJalraTroRISORSE & "/COPIA").Length)
        Dim Altra = Path.Combine(Path.GetTempPath(), "estratti-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Altra)
        ' Pointing Label1 at an empty folder lets the pasted extract be seen as the only one
        ' there.
        F.Label1.Text = Altra
        F.IncollaEstrattiToolStripMenuItem.PerformClick()
        Assert.Equal({Secondo & ".PNG"}, F.ListBox1.Items.Cast(Of String)())
    End Sub

    <Fact>
    Sub ZipEAzzeramentoDellaCartellaCOPIA()
        Dim F = Form9Su(Estratti(), 1)
        ChiudendoDialoghi(Sub() F.CopiaEstrattoToolStripMenuItem.PerformClick())
        Dim Zip = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".ZIP")
        ' File passes Zip as the path for the file dialog the click opens.
        ChiudendoDialoghi(Sub() F.ZipCartellaCopiaToolStripMenuItem.PerformClick(), File:={Zip})
        Using Archivio = IO.Compression.ZipFile.OpenRead(Zip)
            ' Two entries: the EMP and the PNG copied above.
            Assert.Equal(2, Archivio.Entries.Count)
        End Using
        Dim Messaggi = ChiudendoDialoghi(Sub() F.RifareCopiaToolStripMenuItem.PerformClick())
        Assert.Contains(Messaggi, Function(M) M.Contains("Azzerato Copia Estratti!"))
        Assert.Empty(Directory.GetFiles(CartellaJalraTroRISORSE & "/COPIA"))
    End Sub

    <Fact>
    Sub ImportaEMPConLaSuaPNGESceglieLImportato()
        Dim Sorgente = Estratti()
        Dim F = Form9Su(Path.Combine(Path.GetTempPath(), "vuota-" & Guid.NewGuid().ToString("N")))
        Directory.CreateDirectory(F.Label1.Text)
        ' Only the EMP is chosen; its PNG must come along for ListBox1 to list the import, which
        ' is then selected at index 0.
        ChiudendoDialoghi(Sub() F.ToolStripButton8.PerformClick(), File:={Path.Combine(Sorgente, Secondo & ".EMP")})
        Assert.Equal({Secondo & ".PNG"}, F.ListBox1.Items.Cast(Of String)())
        Assert.Equal(0, F.ListBox1.SelectedIndex)
    End Sub

    <Fact>
    Sub ImportaZIPNeCopiaEMPEPNG()
        Dim Sorgente = Estratti()
        Dim Zip = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".ZIP")
        Using Archivio = IO.Compression.ZipFile.Open(Zip, IO.Compression.ZipArchiveMode.Create)
            For Each Estensione In {".EMP", ".PNG"}
                ' Entries are stored under bare file names, with no folder part.
                IO.Compression.ZipFileExtensions.CreateEntryFromFile(Archivio, Path.Combine(Sorgente, Primo & Estensione), Primo & Estensione)
            Next
        End Using
        Dim F = Form9Su(Path.Combine(Path.GetTempPath(), "vuota-" & Guid.NewGuid().ToString("N")))
        Directory.CreateDirectory(F.Label1.Text)
        ChiudendoDialoghi(Sub() F.ToolStripButton8.PerformClick(), File:={Zip})
        Assert.Equal({Primo & ".PNG"}, F.ListBox1.Items.Cast(Of String)())
        Assert.True(File.Exists(Path.Combine(F.Label1.Text, Primo & ".EMP")))
    End Sub

    <Fact>
    Sub ArchiviaTuttoSuASEDMPerProvincia()
        Dim F = Form9Su(Estratti())
        ChiudendoDialoghi(Sub() F.ArchiviaTuttoSuASEDMToolStripMenuItem.PerformClick())
        ' Four files, the EMP and PNG of both extracts, land under ASEDM/RM, RM being the province
        ' the headers carry.
        Assert.Equal(4, Directory.GetFiles(CartellaJalraTro & "/ASEDM/RM").Length)
        Assert.True(File.Exists(CartellaJalraTro & "/ASEDM/RM/" & Secondo & ".EMP"))
    End Sub

    <Fact>
    Sub ArchiviaDitteEParticelleDellEstrattoScelto()
        Dim F = Form9Su(Estratti(), 1)
        ChiudendoDialoghi(Sub() F.ArchiviaDitteSuEstrattoToolStripMenuItem.PerformClick())
        ChiudendoDialoghi(Sub() F.ArchiviaParticelleToolStripMenuItem.PerformClick())
        ' The archive names join the province, the code, the second extract's 00420 and parcel
        ' 114; each file holds just the matching line.
        Assert.Equal("6|DITTA|114|ROSSI MARIO|RSSMRA|Proprieta' per 1/1|" & vbCrLf, File.ReadAllText(CartellaJalraTro & "/ARCHIVI/DITTE/DITTE-RM-H501-00420-114.TXT"))
        Assert.Equal("6|PARTICELLA|114|100|" & vbCrLf, File.ReadAllText(CartellaJalraTro & "/ARCHIVI/PARTICELLE/PARTICELLE-RM-H501-00420-114.TXT"))
    End Sub

    <Fact>
    Sub VerificaEstrattoMostraIlRapporto()
        Dim F = Form9Su(Estratti(), 1)
        Dim Dialoghi = ChiudendoDialoghi(Sub() F.ToolStripButton1.PerformClick())
        Assert.Contains(Dialoghi, Function(D) D.StartsWith("Verifica Estratto|") And D.Contains("Comune di       : ROMA - (H501)"))
    End Sub

    <Fact>
    Sub NuovaCartellaEstrattiLaCreaELApre()
        Dim F = Form9Su(Estratti())
        Dim Nuova = Path.Combine(Path.GetTempPath(), "nuova-" & Guid.NewGuid().ToString("N"))
        ' Form6 is a separate dialog; its button must create the folder and retarget Form9's
        ' default instance.
        Dim Dialogo As New Form6
        Dialogo.TextBox1.Text = Nuova
        Clic(Dialogo.Button1)
        Assert.True(Directory.Exists(Nuova))
        Assert.Equal(Nuova, F.Label1.Text)
        ' The new folder is empty, so the list is empty too.
        Assert.Empty(F.ListBox1.Items)
    End Sub

    <Fact>
    Sub ClicSullImmagineApreIlVisualizzatore()
        Dim F = Form9Su(Estratti(), 1)
        Dim Registro = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "StandIn.log")
        Dim Prima = If(File.Exists(Registro), File.ReadAllLines(Registro).Length, 0)
        Clic(F.PictureBox1)
        ' The viewer is started as a separate process, so the log is polled up to 50 times at 200
        ' ms, 10 seconds in all, until a new line appears.
        For Attesa = 1 To 50
            If File.Exists(Registro) AndAlso File.ReadAllLines(Registro).Length > Prima Then Exit For
            Threading.Thread.Sleep(200)
        Next
        Assert.Equal("JalraTroVisualizza.exe " & F.Label1.Text & "\" & Secondo & ".PNG", File.ReadAllLines(Registro).Last())
    End Sub

    <Fact>
    Sub ClicSullaCartellaNeScegliEAggiornaLElenco()
        Dim F = Form9Su(Estratti())
        ' A third PNG added behind the form's back shows up only after the click on Label1
        ' re-reads the folder.
        File.Copy(Path.Combine(F.Label1.Text, Primo & ".PNG"), Path.Combine(F.Label1.Text, "TERZO.PNG"))
        ChiudendoDialoghi(Sub() Clic(F.Label1))
        Assert.Equal(3, F.ListBox1.Items.Count)
    End Sub

    <Fact>
    Sub PregeoEstrattiApreLaCartellaDiPregeo()
        Dim F = Form9Su(Estratti(), 1)
        DrivePregeoProg = "c:"
        ' A GUID file name tells this run's file apart from others left in the shared folder.
        Dim Nome = Guid.NewGuid().ToString("N") & ".PNG"
        File.Copy(Path.Combine(F.Label1.Text, Primo & ".PNG"), "C:/PREGEO/ESTRATTI/" & Nome)
        F.PregeoEstrattiToolStripMenuItem.PerformClick()
        Assert.Equal("C:\PREGEO\ESTRATTI", F.Label1.Text)
        Assert.Contains(Nome, F.ListBox1.Items.Cast(Of String))
    End Sub

    <Fact>
    Sub AttivaPregeoAvviaOKBackGeo()
        Dim F = Form9Su(Estratti(), 1)
        Dim Registro = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "StandIn.log")
        Dim Prima = If(File.Exists(Registro), File.ReadAllLines(Registro).Length, 0)
        ' PregeoSiNo is set to 1 before the click, and the launch is then awaited as in the viewer
        ' test.
        PregeoSiNo = 1
        F.AttivaPregeoToolStripMenuItem.PerformClick()
        For Attesa = 1 To 50
            If File.Exists(Registro) AndAlso File.ReadAllLines(Registro).Length > Prima Then Exit For
            Threading.Thread.Sleep(200)
        Next
        Assert.StartsWith("OK_BackGeo.exe", File.ReadAllLines(Registro).Last())
    End Sub
End Class
