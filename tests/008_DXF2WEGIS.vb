''' <summary>
''' Tests DXF2WEGIS's conversion of a DXF into an extract under both answers to its question. The
''' theory writes a DXF with two adjacent 10×10 squares on layers 100 and 101, an EMP header and a
''' PNG, and runs DadxfAEMP1. It then reads the rewritten EMP back. The shared edge merges eight
''' corners into six points, written Y first and marked with "%", and the header lists both layers
''' as "100,101". Only a Yes answer copies the EMP and PNG into c:/pregeo/estratti under the
''' temporary current folder.
''' </summary>
Public Class DXF2WEGIS008
    ''' <summary>
    ''' Values come in (x, y) pairs. Each pair becomes group codes 10 and 20 with four decimals in
    ''' the invariant culture, so the separator is a dot in any locale.
    ''' </summary>
    Private Function Polilinea(Layer As String, ParamArray Punti() As Double) As String
        Dim Testo = "  0" & vbCrLf & "LWPOLYLINE" & vbCrLf & "  8" & vbCrLf & Layer & vbCrLf
        For I = 0 To Punti.Length - 1 Step 2
            Testo &= " 10" & vbCrLf & Punti(I).ToString("0.0000", Globalization.CultureInfo.InvariantCulture) & vbCrLf & " 20" & vbCrLf & Punti(I + 1).ToString("0.0000", Globalization.CultureInfo.InvariantCulture) & vbCrLf
        Next
        Return Testo
    End Function

    <Theory>
    <InlineData(DialogResult.No)>
    <InlineData(DialogResult.Yes)>
    Sub DaDXFAEstrattoAutoallestitoEInPregeo(Risposta As DialogResult)
        NuovaCasa()
        CaricaComuni()
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop)) ' il dialogo dei file di mono vi si apre
        Dim Nome = "e" & Guid.NewGuid().ToString("N")
        Dim Cartella = Path.Combine(Path.GetTempPath(), "jalratro008-" & Nome)
        Dim Prima = Environment.CurrentDirectory
        Try
            ' "c:" is an ordinary folder name here, so the program's c:/pregeo/estratti path lands
            ' inside Cartella once that is current.
            Directory.CreateDirectory(Cartella & "/c:/pregeo/estratti")
            Environment.CurrentDirectory = Cartella
            File.WriteAllText(Cartella & "/" & Nome & ".DXF", "  0" & vbCrLf & "SECTION" & vbCrLf & "  2" & vbCrLf & "ENTITIES" & vbCrLf &
                Polilinea("100", 1000, 2000, 1010, 2000, 1010, 2010, 1000, 2010) & Polilinea("101", 1010, 2000, 1020, 2000, 1020, 2010, 1010, 2010) & "  0" & vbCrLf & "EOF" & vbCrLf)
            File.WriteAllText(Cartella & "/" & Nome & ".EMP", "0|15122026|MI0000001/2026|A123|00370|100|MI|0|0|0|" & vbCrLf & "6|INQUADRAMENTO|1000|2000|1|0|0|0|" & vbCrLf)
            File.WriteAllText(Cartella & "/" & Nome & ".PNG", "png")
            Dim Dialoghi As List(Of String) = Nothing
            Try
                ' A Win32Exception is swallowed only when OK_Estratti.EXE is absent from the
                ' output folder. Any other failure still fails the test.
                Dialoghi = ChiudendoDialoghi(Sub() DXF2WEGIS.My.MyProject.Forms.Form1.DadxfAEMP1(), Risposta, {Cartella & "/" & Nome & ".DXF"})
            Catch Assente As ComponentModel.Win32Exception When Not File.Exists(Application.StartupPath & "/OK_Estratti.EXE")
            End Try
            ' OK_Estratti, avviato con il nome dell'estratto, si chiude qui (per id).
            For Each P In Process.GetProcesses()
                Try
                    ' Each process's /proc command line is checked for the unique Nome, so only
                    ' the program started for this test is killed. Unreadable or vanished
                    ' processes are skipped.
                    If File.ReadAllText("/proc/" & P.Id & "/cmdline").Contains(Nome) Then P.Kill()
                Catch
                End Try
            Next
            Dim Estratto = File.ReadAllLines(Cartella & "/" & Nome & ".EMP")
            ' The pattern allows any eight-digit date and any four-digit year, since the header's
            ' date is rewritten.
            Assert.Matches("^0\|\d{8}\|MI0000001/\d{4}\|A123\|00370\|100,101\|MI\|", Estratto(0))
            Assert.Equal({"8|1%|2000.000|1000.000|", "8|2%|2010.000|1000.000|", "8|3%|2000.000|1010.000|", "8|4%|2010.000|1010.000|", "8|5%|2000.000|1020.000|", "8|6%|2010.000|1020.000|",
                          "7|5|2%|4%|3%|1%|2%|NC|100|100|100|", "7|5|4%|6%|5%|3%|4%|NC|101|101|100|", "6|INQUADRAMENTO|1000|2000|1|0|0|0|"}, Estratto.Skip(1))
            Assert.Equal(Risposta = DialogResult.Yes, File.Exists(Cartella & "/c:/pregeo/estratti/" & Nome & ".EMP"))
            Assert.Equal(Risposta = DialogResult.Yes, File.Exists(Cartella & "/c:/pregeo/estratti/" & Nome & ".PNG"))
        Finally
            Environment.CurrentDirectory = Prima
            Directory.Delete(Cartella, True)
        End Try
    End Sub
End Class
