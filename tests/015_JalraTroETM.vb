''' <summary>
''' Runs the JalraTroETM main form through its button handlers, called by name via Chiama, and
''' checks the labels, lists and files they produce. Estratto is one shared extract written to disk
''' as A123_12.EMP, and Taf builds the fixed-width records of a TAF file. The tests follow the
''' form's own chain: open an extract, load the fiducial points and distances, then export. Each
''' test starts from NuovaCasa and presets the form state its button reads, using the values the
''' previous test asserts, so no test relies on another having run.
''' </summary>
Public Class JalraTroETM015
    ''' <summary>
    ''' Four CRLF-terminated records, typed 0, 8, 7 and 6 by their first field. The export test
    ''' shows how they are enriched: the new 8 record goes after the existing 8, and the DISTANZA
    ''' and INQUADRAMENTO 6 records go after the existing 6.
    ''' </summary>
    Private Const Estratto = "0|15122026|0|A123|12|100|MI|0|0|0|" & vbCrLf & "8|%1|5000100.00|1500400.00|" & vbCrLf & "7|%1|%2|" & vbCrLf & "6|PARTICELLA|100|" & vbCrLf

    Private Sub Clic(Nome As String)
        ' Every test goes through the default Form1 instance, so controls set in one call are
        ' still there for the next.
        Chiama(JalraTroETM.My.MyProject.Forms.Form1, Nome)
    End Sub

    ' Record TAF di 251 caratteri: comune, numero, zona, PF, descrizione, nord, est.
    Private Function Taf(Numero As String, Zona As String, Pf As String, Nord As String, Est As String) As String
        ' Space(251) fixes the record length, and the Mid statement overwrites characters in place
        ' without changing that length, so every field keeps its 1-based column. Callers pad their
        ' values to the field width: Numero "  45" fills columns 7 to 10, and Nord "  5000123.00"
        ' fills columns 102 to 113.
        Dim R = Space(251)
        Mid(R, 1) = "A123" : Mid(R, 7) = Numero : Mid(R, 12) = Zona : Mid(R, 16) = Pf : Mid(R, 30) = "SPIGOLO"
        Mid(R, 102) = Nord : Mid(R, 115) = Est : Mid(R, 128) = "10" : Mid(R, 131) = " 123" : Mid(R, 137) = "  45" : Mid(R, 143) = "150399"
        Return R
    End Function

    <Fact>
    Sub ApriEstrattoNeElencaComuneEProvincia()
        Dim Cartella = NuovaCasa()
        CaricaComuni()
        ' The open-file dialog that Button1 raises is answered with this path through the File
        ' argument of ChiudendoDialoghi.
        File.WriteAllText(Cartella & "/A123_12.EMP", Estratto)
        Dim F = JalraTroETM.My.MyProject.Forms.Form1
        ChiudendoDialoghi(Sub() Clic("Button1_Click"), File:={Cartella & "/A123_12.EMP"})
        ' Label3 takes the seventh field of the 0 record and ListBox3 takes the fourth.
        Assert.Equal("MI", F.Label3.Text)
        Assert.Equal("XA123", F.Label15.Text)
        Assert.Equal({"A123"}, F.ListBox3.Items.Cast(Of String))
    End Sub

    <Fact>
    Sub CaricaFiducialiEMisurateDelComune()
        Dim Cartella = NuovaCasa()
        Directory.CreateDirectory(Cartella & "/fiducial/dati")
        ' Padded fields turn into the point name of the listed record: Pf " 1", Numero "  45",
        ' Zona "A" and comune A123 give PF01/045A/A123. That record also carries the Nord and Est
        ' columns, trimmed.
        File.WriteAllText(Cartella & "/fiducial/dati/A123.TAF", Taf("  45", "A", " 1", "  5000123.00", "  1500456.00") & vbLf & Taf(" 460", "B", " 2", "    12345.00", "     6789.00") & vbLf)
        ' The second distance runs to PF07/111A/B999, which is absent from the TAF. The assertion
        ' below keeps only the first row, made pipe-separated with its last two columns joined.
        File.WriteAllText(Cartella & "/fiducial/dati/MI.DDD", "PF01/045A/A123 - PF02/460B/A123       123.456       0.050  1234 1999/01" & vbCrLf &
                                                              "PF01/045A/A123 - PF07/111A/B999        87.500       0.100  1234 1999/01" & vbCrLf)
        ' The fiducial/dati paths above are written under this folder.
        DrivePregeoProg = Cartella
        Dim F = JalraTroETM.My.MyProject.Forms.Form1
        F.ListBox3.Items.Clear() : F.ListBox3.Items.Add("A123")
        F.Label3.Text = "MI" : F.Label15.Text = "XA123"
        F.CheckBox1.Checked = True : F.CheckBox2.Checked = False : F.CheckBox3.Checked = False : F.CheckBox4.Checked = True
        Clic("Button2_Click")
        Assert.Equal(2, F.ListBox2.Items.Count)
        Assert.StartsWith("8|PF01/045A/A123|5000123.00|1500456.00|", F.ListBox2.Items(0))
        Assert.Equal({"PF01/045A/A123|PF02/460B/A123|123.456|0.050|1234 1999/01|"}, F.ListBox5.Items.Cast(Of String))
        ' With CheckBox3 also checked, the same data gives Label7 a count of 1 instead of listing
        ' two points.
        F.CheckBox3.Checked = True
        Clic("Button2_Click")
        Assert.Equal("Punti Fiduciali : 1", F.Label7.Text)
    End Sub

    <Fact>
    Sub EstrattoArricchitoEsportatoInDXF()
        Dim Cartella = NuovaCasa()
        CaricaComuni()
        File.WriteAllText(Cartella & "/A123_12.EMP", Estratto)
        ' A 20 x 10 image saved beside the EMP under the same base name. The export writes it out
        ' as OK_ETM.PNG, and the check compares its size.
        Using Immagine As New Bitmap(20, 10)
            Immagine.Save(Cartella & "/A123_12.PNG", Imaging.ImageFormat.Png)
        End Using
        Dim F = JalraTroETM.My.MyProject.Forms.Form1
        ' Button5 reads Label1, LibrettoSplit.Estratto, ListBox2 and Module3.Lista1, so these
        ' stand in for the results of the earlier buttons.
        F.Label1.Text = Cartella & "/A123_12.EMP"
        LibrettoSplit.Estratto = Estratto
        F.ListBox2.Items.Clear() : F.ListBox2.Items.Add("8|PF01/045A/A123|5000123.00|1500456.00|")
        JalraTroETM.Module3.Lista1.Clear() : JalraTroETM.Module3.Lista1.Add("PF01/045A/A123|PF02/460B/A123|123.456|0.050|1234 1999/01|")
        ChiudendoDialoghi(Sub() Clic("Button5_Click"))
        Assert.Equal({"0|15122026|0|A123|12|100|MI|0|0|0|", "8|%1|5000100.00|1500400.00|", "8|PF01/045A/A123|5000123.00|1500456.00|", "7|%1|%2|", "6|PARTICELLA|100|",
                      "6|DISTANZA|PF01/045A/A123|PF02/460B/A123|123.456|0.050|1234 1999/01|", "6|INQUADRAMENTO|5000123.00|1500456.00|1|0|0|0|"}, File.ReadAllText(Cartella & "/TEMP/OK_ETM.EMP").Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries))
        Using Immagine = Image.FromFile(Cartella & "/TEMP/OK_ETM.PNG")
            Assert.Equal(New Size(20, 10), Immagine.Size)
        End Using
    End Sub
End Class
