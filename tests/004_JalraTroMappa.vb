' The launcher's jobs, through its controls as Form1 joins them; the form is made but not shown, so its
' Load (with the licence check) does not run.
Public Class JalraTroMappa004

    ''' <summary>Makes a working folder with the outside program's folder Cartella (c:\pregeo\exe ...) in it,
    ''' as the run prepares it, and makes it the current folder.</summary>
    Private Shared Function Lavoro(Cartella As String) As String
        ' A GUID in the name gives every call its own folder, so tests never share or clobber a
        ' working folder.
        Dim Dove = Path.Combine(Path.GetTempPath(), "jalratro-lavoro-" & Guid.NewGuid().ToString("N"))
        ' With backslashes turned into slashes, "c:\pregeo\exe" becomes the nested folders c:,
        ' pregeo and exe under Dove. Once Dove is current, a relative "c:/pregeo/exe/..." path
        ' resolves inside it.
        Directory.CreateDirectory(Path.Combine(Dove, Cartella.Replace("\", "/")))
        ' This changes the process-wide current folder, so each caller saves CurDir first and
        ' restores it in a Finally.
        Directory.SetCurrentDirectory(Dove)
        Return Dove
    End Function

    <Fact>
    Sub UnPulsanteAvviaIlSuoProgrammaEChiudeIlLauncher()
        NuovaCasa()
        Dim F As New JalraTroMappa2026.Form1()
        ' No dialog is expected. The button only records the module to start in ModuloDaAttivare
        ' and then disposes the launcher.
        Assert.Empty(ChiudendoDialoghi(Sub() Clic(F.Button2)))
        Assert.Equal("JALRATROLIBRETTI", ModuloDaAttivare)
        Assert.True(F.IsDisposed)
    End Sub

    <Fact>
    Sub SenzaComuntDatIProgrammiPregeoNonPartono()
        NuovaCasa()
        Dim Comuni = Pregeo.Comuni
        Pregeo.Comuni = ""
        ' ModuloDaAttivare is cleared so the later check sees what this click did, not what an
        ' earlier test left there.
        ModuloDaAttivare = ""
        Dim F As New JalraTroMappa2026.Form1()
        Dim Dialoghi = ChiudendoDialoghi(Sub() Clic(F.Button4))
        ' Pregeo.Comuni is put back before the asserts, so a failing assertion cannot leave it
        ' empty for other tests.
        Pregeo.Comuni = Comuni
        Assert.Contains(Dialoghi, Function(D) D.Contains("Comunt.DAT NON è stato trovato"))
        Assert.Equal("", ModuloDaAttivare)
        Assert.False(F.IsDisposed)
    End Sub

    <Fact>
    Sub TafVecchieMostranoLAvvisoFinoANonChiedermeloPiu()
        ' This flag file holds the "don't ask again" choice: Button5 writes "0", Form7's Button2
        ' writes "1", and once it is "1" TafScaduta shows nothing.
        Dim Avviso = NuovaCasa() & "\RISORSE\CFG\NONCHIEDERMELOPIUAggiornaTaf.TXT"
        ChiudendoDialoghi(Sub() Clic(New JalraTroMappa2026.Form1().Button5))
        Assert.Equal("0", File.ReadAllText(Avviso))
        Assert.Equal("OK_TAFMIS", ModuloDaAttivare)

        Dim Misurate = Pregeo.MisurateAssociate
        Pregeo.MisurateAssociate = "c:\pregeo\arch\20200305.TAF"
        Dim F As New JalraTroMappa2026.Form1()
        Assert.Contains(ChiudendoDialoghi(Sub() F.TafScaduta()), Function(D) D.StartsWith("Avviso Nuove TAF/Misurate"))
        Clic(New JalraTroMappa2026.Form7().Button2)
        Assert.Equal("1", File.ReadAllText(Avviso))
        Assert.Empty(ChiudendoDialoghi(Sub() F.TafScaduta()))
        Pregeo.MisurateAssociate = Misurate
    End Sub

    <Fact>
    Sub QualitaInOrdineNumerico()
        Dim Temp = NuovaCasa() & "\temp\"
        Dim Qualita = Pregeo.Qualita
        ' Each row is the name padded to 21 columns followed by a three-digit code, under a
        ' QUALITA header. The output puts the code first and sorts by it: 001, 005, 009. Lines are
        ' trimmed on reading because they may keep the padding.
        Pregeo.Qualita = "QUALITA" & vbCrLf & "SEMINATIVO".PadRight(21) & "001" & vbCrLf & "PASCOLO".PadRight(21) & "009" & vbCrLf & "BOSCO ALTO".PadRight(21) & "005" & vbCrLf
        Dim F As New JalraTroMappa2026.Form1()
        F.QualitàOrdineNumericoToolStripMenuItem.PerformClick()
        Pregeo.Qualita = Qualita
        Assert.Equal({"001 SEMINATIVO", "005 BOSCO ALTO", "009 PASCOLO"}, File.ReadAllLines(Temp & "qualita.TXT").Select(Function(R) R.TrimEnd()))
    End Sub

    <Fact>
    Sub ComuniPregeoUnoARiga()
        Dim Temp = NuovaCasa() & "\temp\"
        Dim Comuni = Pregeo.Comuni
        ' Pieces are separated by "@B". The expected file puts each piece on its own CRLF line and
        ' writes no line for the empty piece after the last marker.
        Pregeo.Comuni = "COMUNT@B H501 ROMA@B F205 MILANO@B"
        Dim F As New JalraTroMappa2026.Form1()
        F.ToolStripMenuItem6.PerformClick()
        Pregeo.Comuni = Comuni
        Assert.Equal("COMUNT" & vbCrLf & " H501 ROMA" & vbCrLf & " F205 MILANO" & vbCrLf, File.ReadAllText(Temp & "comuni.TXT"))
    End Sub

    <Fact>
    Sub NormalizzaPregeoConfigRiscriveLeRigheConCrLf()
        Dim Cartella = CurDir()
        Dim Dove = Lavoro("c:\pregeo\exe")
        Try
            ' The input mixes a bare LF, a blank line, a CRLF and a trailing bare CR. The expected
            ' file drops the blank line and ends every line with CRLF.
            File.WriteAllText("c:/pregeo/exe/pregeo.config", "[DISCHI]" & vbLf & vbLf & "DskAPPLexe=C:" & vbCrLf & "DskAPPLada=C:" & vbCr)
            Dim F As New JalraTroMappa2026.Form1()
            Dim Dialoghi = ChiudendoDialoghi(
                Sub()
                    Try
                        F.NormalizzaPregeoCONFIGToolStripMenuItem.PerformClick()
                    Catch ex As ComponentModel.Win32Exception
                        ' Pregeo is started last, by its drive path, which mono starts nothing by.
                    End Try
                End Sub)
            Assert.Contains(Dialoghi, Function(D) D.Contains("Fatto!"))
            Assert.Equal("[DISCHI]" & vbCrLf & "DskAPPLexe=C:" & vbCrLf & "DskAPPLada=C:" & vbCrLf, File.ReadAllText("c:/pregeo/exe/pregeo.config"))
        Finally
            Directory.SetCurrentDirectory(Cartella)
        End Try
    End Sub

    <Fact>
    Sub MessaggiDiPregeoEDellaScadenza()
        Dim Casa = NuovaCasa()
        Dim F As New JalraTroMappa2026.Form1()
        Assert.Contains(ChiudendoDialoghi(Sub() F.InternalVersionToolStripMenuItem.PerformClick()), Function(D) D.Contains("Pregeo " & Pregeo.InternalVersion))
        Assert.Contains(ChiudendoDialoghi(Sub() F.ScadeIlToolStripMenuItem.PerformClick()), Function(D) D.Contains("Scadenza non pervenuta!"))
        ' Without Scadenza.txt the menu reports "Scadenza non pervenuta!". Once the file exists,
        ' its own text is shown instead.
        Directory.CreateDirectory(Casa & "/RISORSE/utente")
        File.WriteAllText(Casa & "/RISORSE/utente/Scadenza.txt", "Scade tra 30 giorni")
        Assert.Contains(ChiudendoDialoghi(Sub() F.ScadeIlToolStripMenuItem.PerformClick()), Function(D) D.Contains("Scade tra 30 giorni"))
    End Sub

    <Fact>
    Sub NonAvvisarmiPiuSpegneLaVerificaAggiornamento()
        Dim Casa = NuovaCasa()
        ' Button2 of Aggiornamento writes DisattivaAvvisoAggiornamenti.TXT. The following
        ' VerificaAggiornamento call only has to finish with the flag present.
        Clic(New JalraTroMappa2026.Aggiornamento().Button2)
        Assert.True(File.Exists(Casa & "\RISORSE\DisattivaAvvisoAggiornamenti.TXT"))
        JalraTroMappa2026.Module1.VerificaAggiornamento()
    End Sub

    <Fact>
    Sub P7mTotusArchiviaEstrattoEContenuto()
        Dim Casa = NuovaCasa()
        Dim Cartella = CurDir()
        Dim Dove = Lavoro("C:\P7M")
        Try
            ' A signed extract, made as the maker's server signs them (CMS, DER).
            File.WriteAllText("ESTRATTO.XML", "<estratto/>")
            ' openssl must be on the PATH. It makes a one-day self-signed key and certificate,
            ' which sign the extract on the next line.
            Process.Start("openssl", "req -x509 -newkey rsa:2048 -nodes -keyout k.pem -out c.pem -subj /CN=prova -days 1").WaitForExit()
            ' -nodetach embeds ESTRATTO.XML in the signature, so its content can be recovered from
            ' the .p7m alone. -outform DER writes it binary.
            Process.Start("openssl", "cms -sign -nodetach -binary -in ESTRATTO.XML -signer c.pem -inkey k.pem -outform DER -out ESTRATTO.XML.p7m").WaitForExit()
            Dim F As New JalraTroMappa2026.Form1()
            ' The File argument supplies the path that the open-file dialog returns.
            ChiudendoDialoghi(Sub() F.P7mTotusToolStripMenuItem.PerformClick(), File:={Path.Combine(Dove, "ESTRATTO.XML.p7m")})
            Assert.True(File.Exists(Casa & "\ARCHIVI\P7M\ESTRATTO.XML.p7m"))
            ' Both the signed file and its extracted content are archived, in ARCHIVI\P7M and
            ' ARCHIVI\XML respectively.
            Assert.Equal("<estratto/>", File.ReadAllText(Casa & "\ARCHIVI\XML\ESTRATTO.XML"))
        Finally
            Directory.SetCurrentDirectory(Cartella)
        End Try
    End Sub
End Class
