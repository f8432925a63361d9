''' <summary>
''' Tests OK_SalvaIstantanea through its default Form2 instance and Module1. The first test points
''' ToolStripLabel1 at a fresh home folder and picks PNG. It puts a 30 x 20 bitmap in
''' Pregeo.DecoMappa.Immagine and clicks ToolStripButton1, then expects exactly one PNG file of that
''' format and size. The second test saves "0.5" and "GIF", blanks both controls and reloads them.
''' It then deletes JalraTroIstantanea.TXT and checks that an empty format reloads as BMP.
''' </summary>
Public Class SalvaIstantanea001
    <Fact>
    Sub SalvaScriveLImmagineNelFormatoScelto()
        Dim Cartella = NuovaCasa()
        Dim F = OK_SalvaIstantanea.My.MyProject.Forms.Form2
        F.ToolStripLabel1.Text = Cartella
        F.PNGToolStripMenuItem.PerformClick()
        Pregeo.DecoMappa.Immagine = New Bitmap(30, 20)
        F.ToolStripButton1.PerformClick()
        Dim Salvato = Directory.GetFiles(Cartella, "*.png").Single()
        Using Letta = Image.FromFile(Salvato)
            Assert.Equal(Imaging.ImageFormat.Png.Guid, Letta.RawFormat.Guid)
            Assert.Equal(New Size(30, 20), Letta.Size)
        End Using
    End Sub

    <Fact>
    Sub ConfigurazioneTornaComeSalvataEFormatoVuotoDiventaBMP()
        NuovaCasa()
        Dim F = OK_SalvaIstantanea.My.MyProject.Forms.Form2
        F.ToolStripLabel3.Text = "0.5"
        F.ToolStripDropDownButton2.Text = "GIF"
        OK_SalvaIstantanea.Module1.SalvaConfigurazione()
        F.ToolStripLabel3.Text = "" : F.ToolStripDropDownButton2.Text = ""
        OK_SalvaIstantanea.Module1.CaricaConfigurazione()
        Assert.Equal("0.5", F.ToolStripLabel3.Text)
        Assert.Equal("GIF", F.ToolStripDropDownButton2.Text)
        File.Delete(CartellaJalraTro & "\risorse\JalraTroIstantanea.TXT")
        F.ToolStripDropDownButton2.Text = ""
        OK_SalvaIstantanea.Module1.CaricaConfigurazione()
        Assert.Equal("BMP", F.ToolStripDropDownButton2.Text)
    End Sub
End Class
