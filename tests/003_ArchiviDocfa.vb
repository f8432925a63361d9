''' <summary>
''' Tests for the Docfa archive form, each building a fresh home and Docfa folder through
''' Form1ConDocfa and then calling the form's methods directly. The tests check files, list items,
''' captured dialogs or the clipboard. BackuppaProvinciaInDocfa copies the province's tables under
''' BackDocfa, CaricaProvinceRecenti lists the saved provinces, and ImpostaProvincia copies the
''' selected one back into the Docfa folder. The jobs change the current directory, so Dispose puts
''' back the folder captured when the instance was made. xUnit makes one instance per test and
''' disposes it afterwards.
''' </summary>
Public Class ArchiviDocfa003
    Implements IDisposable
    ' I lavori fanno ChDir (in Docfa, in TempDocfa): gli altri test ritrovano la loro cartella di lavoro.
    Private ReadOnly Cartella As String = Environment.CurrentDirectory
    Sub Dispose() Implements IDisposable.Dispose
        Environment.CurrentDirectory = Cartella
    End Sub

    ''' <summary>
    ''' The shared settings are assigned before the form is constructed, and NuovaCasa runs first so
    ''' the new Docfa folder belongs to this test's home.
    ''' </summary>
    Private Function Form1ConDocfa() As OK_ArchiviDocfa.Form1
        NuovaCasa()
        OK_ArchiviDocfa.CartellaDocfa = NuovaCartellaDocfa()
        ' The province is given with a comma, but its backup and list entry use a hyphen:
        ' "GE,GENOVA" comes back as "GE-GENOVA" under BackDocfa.
        OK_ArchiviDocfa.ProvinciaDocfa = "GE,GENOVA"
        Return New OK_ArchiviDocfa.Form1
    End Function

    <Fact>
    Sub BackupDellaProvinciaInUso()
        Dim Archivi = Form1ConDocfa()
        Archivi.BackuppaProvinciaInDocfa()
        Archivi.CaricaProvinceRecenti()
        Assert.Equal({"GE-GENOVA"}, Archivi.ListBox3.Items.Cast(Of String)())
        Assert.Equal("classi", File.ReadAllText(CartellaJalraTro & "\BackDocfa\GE-GENOVA\CLASSA\CL.DAT"))
        Assert.Equal("0042TARIFFE", File.ReadAllText(CartellaJalraTro & "\BackDocfa\GE-GENOVA\TARIFFE.DAT"))
    End Sub

    <Fact>
    Sub ReimpostaProvinciaRecente()
        Dim Archivi = Form1ConDocfa()
        Archivi.BackuppaProvinciaInDocfa()
        ' Overwriting CL.DAT after the backup makes the restore visible: only a copy back from
        ' BackDocfa turns it into "classi" again.
        File.WriteAllText(OK_ArchiviDocfa.CartellaDocfa & "\CLASSA\CL.DAT", "altra provincia")
        Archivi.CaricaProvinceRecenti()
        Archivi.ListBox3.SelectedIndex = 0
        Archivi.ImpostaProvincia()
        Assert.Equal("classi", File.ReadAllText(OK_ArchiviDocfa.CartellaDocfa & "\CLASSA\CL.DAT"))
        Assert.True(Archivi.IsDisposed)
        Assert.True(Avviato("docfa40.exe"))
    End Sub

    <Fact>
    Sub ScaricaProvinciaSenzaRete()
        Dim Archivi = Form1ConDocfa()
        Archivi.ListBox2.Items.Add("GE,GENOVA")
        Archivi.ListBox2.SelectedIndex = 0
        ' No network is reachable here, so the download fails, and ChiudendoDialoghi returns each
        ' closed dialog as "title|text".
        Dim Dialoghi = ChiudendoDialoghi(Sub() Archivi.ScaricaProvince())
        Assert.Equal({"OK_ArchiviDocfa|Download non riuscito!"}, Dialoghi)
    End Sub

    <Fact>
    Sub IndirizzoTarNegliAppunti()
        Dim Archivi = Form1ConDocfa()
        Archivi.ListBox1.Items.Add("GE")
        Archivi.ListBox1.SelectedIndex = 0
        Dim Dialoghi = ChiudendoDialoghi(Sub() Chiama(Archivi, "Button2_Click"))
        Assert.Equal(CartellaJalraTro & "\TempDocfa\GE\GE-TAR.DAT", Clipboard.GetText())
        Assert.Equal({"OK_ArchiviDocfa|copiato " & Clipboard.GetText()}, Dialoghi)
    End Sub
End Class
