''' <summary>
''' Drives OK_OmniaGeo6's DaElaborazionePregeoaEStratto9999 on a small processed booklet and point
''' list written to TEMP, then inspects the RILIEVO files it leaves in the archive folder. Converti
''' prepares every input and starts a background watcher that kills the external process the routine
''' waits on. The two tests differ only in whether ASSOCIA_ESTRATTO.TXT names an extract. With a
''' name given (here in lower case), RILIEVO.EMP equals the content of A123.EMP. With none, it
''' starts with an AUTOALLESTITO record and a PNG is written beside it.
''' </summary>
Public Class OmniaGeo017
    ''' <summary>Runs the conversion on a small elaborated booklet, with Associato (a name, or "" for none)
    ''' in ASSOCIA_ESTRATTO.TXT and A123.EMP in Pregeo's extract folder; a question is answered No.
    ''' Returns the folder of RILIEVO.*.</summary>
    Private Function Converti(Associato As String) As String
        Dim Cartella = NuovaCasa()
        ' The 7 row names 100, 101 and 102 with RECINZIONE, and the DXC later shows a
        ' RILIEVO_RECINZIONE line from 101 to 102.
        File.WriteAllText(Cartella & "/TEMP/ESPORTA_LIBRETTO.TXT", "1|100|0.000|1.500|" & vbCrLf & "2|101|100.0000|90.0000|10.000|" & vbCrLf &
            "2|PF01/0010/A123|50.0000|90.0000|28.284|" & vbCrLf & "1|101|0.000|1.500|" & vbCrLf & "2|102|0.0000|90.0000|10.000|" & vbCrLf & "7|0|100|101|102|RECINZIONE|" & vbCrLf)
        ' Each row is name, x, y, z, and the DXC repeats these values verbatim for every endpoint.
        File.WriteAllText(Cartella & "/TEMP/ESPORTA_PUNTI_ELABORATI.TXT", "100,1000.000,2000.000,0.000" & vbCrLf & "101,1010.000,2000.000,0.000" & vbCrLf &
            "102,1010.000,2010.000,0.000" & vbCrLf & "PF01/0010/A123,1020.000,2020.000,0.000" & vbCrLf)
        If Associato <> "" Then File.WriteAllText(Cartella & "/TEMP/ASSOCIA_ESTRATTO.TXT", Associato & vbCrLf)
        Directory.CreateDirectory(Cartella & "/estratti")
        File.WriteAllText(Cartella & "/estratti/A123.EMP", "0|ESTRATTO|")
        Pregeo.CartellaEstratti = Cartella & "/estratti/"
        ' Converti looks for the output under ARCHIVI/LibrettiElaborati/2024/, matching this "24".
        OK_OmniaGeo6.My.MyProject.Forms.Form1.Label1.Text = "24"
        ' La routine avvia ESTRATTI2DXF.EXE sul RILIEVO.EMP e ne attende la fine: qui lo si chiude (per id).
        Dim Segno = Path.GetFileName(Path.GetDirectoryName(Cartella))
        Dim Fatto = False
        Task.Run(Sub()
                 Do Until Fatto
                     For Each P In Process.GetProcesses()
                         Try
                             If File.ReadAllText("/proc/" & P.Id & "/cmdline").Contains(Segno) Then P.Kill() : Exit Sub
                         Catch
                         End Try
                     Next
                     ' Polls every 300 ms until Fatto is set.
                     Threading.Thread.Sleep(300)
                 Loop
             End Sub)
        ' Any question the routine asks is answered No.
        ChiudendoDialoghi(AddressOf OK_OmniaGeo6.Module3.DaElaborazionePregeoaEStratto9999, DialogResult.No)
        ' Stops the watcher even when no matching process was found.
        Fatto = True
        Return Cartella & "/ARCHIVI/LibrettiElaborati/2024/"
    End Function

    <Fact>
    Sub DaLibrettoElaboratoARilievoDXCConLEstrattoAssociato()
        Dim Rilievo = Converti("a123.emp")
        Assert.Equal("0|ESTRATTO|", File.ReadAllText(Rilievo & "RILIEVO.EMP"))
        Dim DXC = File.ReadAllLines(Rilievo & "RILIEVO.DXC")
        ' P rows are single points and L rows are segments. Each endpoint is written as
        ' name,x,y,z, followed by the RILIEVO_ layer suffix.
        Assert.Contains("P|PF01/0010/A123,1020.000,2020.000,0.000,RILIEVO_PF", DXC)
        Assert.Contains("L|101,1010.000,2000.000,0.000|102,1010.000,2010.000,0.000,RILIEVO_RECINZIONE", DXC)
        ' The SC segment joins PF01/0010/A123 to station 100, from which it was read in the
        ' booklet.
        Assert.Contains("L|PF01/0010/A123,1020.000,2020.000,0.000|100,1000.000,2000.000,0.000,RILIEVO_SC", DXC)
    End Sub

    <Fact>
    Sub SenzaEstrattoAssociatoScriveUnEstrattoAutoallestitoConImmagine()
        Dim Rilievo = Converti("")
        Assert.StartsWith("0|AUTOALLESTITO|", File.ReadAllText(Rilievo & "RILIEVO.EMP"))
        Assert.True(File.Exists(Rilievo & "RILIEVO.PNG"))
    End Sub
End Class
