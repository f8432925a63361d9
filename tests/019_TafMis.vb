Public Class TafMis019
    <Fact>
    Sub GeneraMisurateFaIlFileDDDDalleDistanzeDiPregeo()
        Dim Cartella = NuovaCasa()
        Directory.CreateDirectory(Cartella & "/pregeo/arch")
        Directory.CreateDirectory(Cartella & "/fiducial/dati")
        ' Record di Pregeo: foglio, numero (da 1000 in su con lettera), PF, altro punto, distanza e SQM.
        File.WriteAllText(Cartella & "/pregeo/arch/MIDIS.DAT",
            "A123X   45 A    1 A123X  460 B    2 12341999/01        123.456        0.050" & vbCrLf &
            "B456Y 1023 C    3 A123X   45 A    1 12341999/01         87.500        0.100" & vbCrLf)
        DrivePregeoProg = Cartella
        Dim F = OK_TAFMIS.My.MyProject.Forms.Form1
        F.ListBox1.Items.Add("MIDIS.DAT")
        F.ListBox1.SelectedIndex = 0
        F.GetType().GetMethod("Button1_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F, {F.Button1, EventArgs.Empty})
        ' Records of 71 characters and CRLF, as 015 reads them.
        Assert.Equal("PF01/045A/A123X- PF02/460B/A123X      123.456       0.050  1234 1999/01" & vbCrLf &
                     "PF01/045A/A123X- PF03/A23C/B456Y       87.500       0.100  1234 1999/01" & vbCrLf, File.ReadAllText(Cartella & "/fiducial/dati/MI.DDD"))
    End Sub
End Class
