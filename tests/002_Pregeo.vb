' Tests of 002's shared jobs that most programs rest on: a Pregeo booklet, an EMP extract, a TAF
' record and the JalraTro folder tree.
Public Class Pregeo002
    <Fact>
    Sub EsplodiLibrettoDivideLeSezioni()
        LibrettoSplit.Libretto = Join({"0|15012021|PROT123|A001|0001|101|ROSSI MARIO|GEOMETRA|PADOVA|",
            "9|5|10|20|1010|10.6|TF|STAZIONE|", "6|<TEL>|0491234567|", "6|<TIT>|BIANCHI|LUIGI|", "6|<TIT>|VERDI ANNA|",
            "1|PF01/0010/A001|1.500|", "2|100|100.0000|90.0000|50.000|1.500|", "1|100|1.500|", "2|200|0.0000|90.0000|30.000|1.500|",
            "4|101|1000.00|5000.00|", "3|100|200|", "6|ESTRATTO DI MAPPA|", "8|1|5000.000|1000.000|", "8|2|5000.000|1020.000|L|",
            "7|2|1|2|%|101|101|0|", "6|ESTRATTO DI MAPPA AGGIORNATO|", "8|3|5020.000|1020.000|", "7|2|1|3|%|101|101|0|", ""}, vbCrLf)
        ' EsplodiLibretto reads the global LibrettoSplit.Libretto and fills LibrettoSplit's fields
        ' from its rows.
        EsplodiLibretto()
        With LibrettoSplit
            Assert.Equal("15012021", .LibrettoData)
            Assert.Equal("ROSSI MARIO", .Tecnico)
            Assert.Equal("TF", .LibrettoTipologiaPregeo)
            Assert.Equal("0491234567", .TecnicoTelefono)
            ' Each <TIT> row becomes one line ending CRLF. The fields of "BIANCHI|LUIGI" are
            ' joined with no separator, giving BIANCHILUIGI.
            Assert.Equal("BIANCHILUIGI" & vbCrLf & "VERDI ANNA" & vbCrLf, .Titolari)
            ' There are two rows 1 and two rows 2, each ending CRLF. Split gives five pieces, and
            ' minus one that makes four rows.
            Assert.Equal(4, Split(.Riga12, vbCrLf).Length - 1)
            Assert.Equal("4|101|1000.00|5000.00|" & vbCrLf, .Riga45)
            Assert.Equal("3|100|200|" & vbCrLf, .Poligonali)
            Assert.Equal("PF01/0010/A001" & vbCrLf, .LibrettoPFSchema)
            ' One line per station and the point it sights, built from the rows 1 and 2:
            ' PF01/0010/A001 sights 100, and 100 sights 200.
            Assert.Equal("PF01/0010/A001|100" & vbCrLf & "100|200" & vbCrLf, .LibrettoStazioniSchema)
            Assert.StartsWith("6|ESTRATTO DI MAPPA|", .Estratto)
            Assert.Equal("8|1|5000.000|1000.000|" & vbCrLf, .PuntiEstratto)
            Assert.Equal("8|2|5000.000|1020.000|L|" & vbCrLf, .PuntiLEstratto)
            Assert.Equal("7|2|1|2|%|101|101|0|" & vbCrLf, .Righe7Estratto)
            ' The proposal takes its own point and the extract's point 1 that its row names.
            Assert.Equal("8|3|5020.000|1020.000|" & vbCrLf & "8|1|5000.000|1000.000|" & vbCrLf, .PuntiProposta)
        End With
        ' A booklet without a row 0 is split all the same.
        LibrettoSplit.Libretto = "9|5|10|20|1010|10.6|TF|STAZIONE|" & vbCrLf
        EsplodiLibretto()
        Assert.Equal("TF", LibrettoSplit.LibrettoTipologiaPregeo)
    End Sub

    <Fact>
    Sub VerificaLibrettoSegnalaIPuntiNonConformiCirc288()
        NuovaCasa()
        ' From station 300, point 200 is an earlier station; point 150 breaks the numbering.
        LibrettoSplit.Libretto = Join({"0|15012021|1234|A001|0010|101|ROSSI MARIO|GEOMETRA|", "9|0|10|20|1010|10.6|TF|GPS|",
            "1|300|1.500|", "2|200|0.0000|90.0000|30.000|1.500|", "2|150|0.0000|90.0000|30.000|1.500|", ""}, vbCrLf)
        VerificaLibrettoMisure()
        ' VerificaLibrettoMisure writes its findings to TEMP\Report.TXT in the JalraTro folder.
        Dim Report = File.ReadAllText(CartellaJalraTro & "\TEMP\Report.TXT")
        Assert.Contains("circ. 2/88 : 2|150|", Report)
        Assert.DoesNotContain("circ. 2/88 : 2|200|", Report)
    End Sub

    <Fact>
    Sub EsplodiEstrattoDivideSezioniEResoconto()
        ' The comune table has to be loaded so that A001 can be resolved to ABANO TERME.
        CaricaComuni()
        LibrettoSplit.Estratto = Join({"0|08012021|PROT|A001|00010|101|PD|", "8|1|5000.000|1000.000|%|", "8|2|5000.000|1020.000|%|",
            "8|3|5020.000|1020.000|%|", "8|4|5000.050|1000.000|%|", "8|5|5010.000|1010.000|L|", "8|PF01/0010/A001|5010.000|1015.000|",
            "7|4|1|2|3|4|%|101|101|400|", "7|3|1|2|3|%|101+|101+|12|", "6|DITTA|101|ROSSI MARIO|", "6|INQUADRAMENTO|5100.000|900.000|1|0|0|0|", ""}, vbCrLf)
        EsplodiEstratto()
        With LibrettoSplit
            Assert.Equal("A001", .EstrattoComune)
            Assert.Equal("ABANO TERME", .EstrattoComuneEsteso)
            Assert.Equal("8|PF01/0010/A001|5010.000|1015.000|" & vbCrLf, .EstrattoPF8)
            ' Only the four % points stay here. The L point and the PF go to their own fields.
            Assert.Equal(4, Split(.PuntiEstratto, vbCrLf).Length - 1)
            Assert.Equal("8|5|5010.000|1010.000|L|" & vbCrLf, .PuntiLEstratto)
            Assert.Equal("6|DITTA|101|ROSSI MARIO|" & vbCrLf, .EstrattoDITTA)
            Assert.StartsWith("6|INQUADRAMENTO|5100.000", .EstrattoINQUADRAMENTO)
            ' 1010 is the mean of the four % points' second coordinates: 1000, 1020, 1020 and
            ' 1000.
            Assert.Equal(1010, .EstrattoEstMedia)
            Assert.Contains("Comune di       : ABANO TERME - (A001)", .EstrattoReport)
            Assert.Contains("N° Vertici              (%) 4", .EstrattoReport)
            Assert.Contains("N° Fabbricati (+)           1", .EstrattoReport)
            ' Points 1 and 4 differ by 0.05 in their first coordinate (5000.000 against 5000.050),
            ' and the report lists that gap.
            Assert.Contains("1-4=0.0500", .EstrattoReport)
        End With
        ' Only the rows 7 of an associated parcel stay: 101 is not 1010.
        ParticelleAssociate = "1010,12"
        SplitEstrattoSette()
        Assert.Equal("", LibrettoSplit.Estratto7)
    End Sub

    <Fact>
    Sub DecoTafLeggeIlRecord()
        Dim Riga As New System.Text.StringBuilder(New String(" "c, 252))
        ' Metti writes Testo at a 1-based column of the 252-character record. It removes as many
        ' characters as it inserts, so every other field keeps its column.
        Dim Metti = Sub(Posizione As Integer, Testo As String) Riga.Remove(Posizione - 1, Testo.Length).Insert(Posizione - 1, Testo)
        Metti(1, "A001") : Metti(7, "  12") : Metti(16, "01") : Metti(19, "AB7") : Metti(30, "SPIGOLO FABBRICATO")
        Metti(102, "5012345.678") : Metti(115, "1234567.890") : Metti(128, "12") : Metti(131, "12") : Metti(137, "0003")
        Metti(143, "150121") : Metti(237, "QT") : Metti(244, "123.45")
        TempTaf = Riga.ToString
        DecoTaf()
        ' The date 150121 comes out as 15-01-21. The column-7 value "  12" with "01" gives
        ' PF01/0120/A001.
        Assert.Equal("8|PF01/0120/A001|5012345.678|1234567.890|AB7|SPIGOLO FABBRICATO|12|A001,0120,0003|15-01-21|MANCA DESCRIZIONE|", TempTaf)
        Assert.Equal("8|PF01/0120/A001|123.45|QT|MANCA DESCRIZIONE|", TempOttoAlt)
        ' X comes from column 115 and Y from column 102.
        Assert.Equal(1234567.89, PrimoPuntoX)
        Assert.Equal(5012345.678, PrimoPuntoY)
        ' Changing column 7 to 1012 changes the name to A120, as the next assertion checks.
        Metti(7, "1012")
        TempTaf = Riga.ToString
        DecoTaf()
        Assert.StartsWith("8|PF01/A120/A001|", TempTaf)
    End Sub

    <Fact>
    Sub CreaCartellaJalraTroFaLAlberoNellaCasa()
        ' MyDocuments is the run's HOME; the folders that only this routine makes are taken away first.
        Dim Casa = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        ' These folders are deleted first, so the assertions can only pass if CreaCartellaJalraTro
        ' makes them again.
        For Each Cartella In {"CES", "AGGIORNAMENTI_ZIP", "RISORSE/DOCFA", "RISORSE/DOWNLOAD"}
            If Directory.Exists(Path.Combine(Casa, "JalraTro", Cartella)) Then Directory.Delete(Path.Combine(Casa, "JalraTro", Cartella), True)
        Next
        CreaCartellaJalraTro()
        ' The path is the home folder joined with a backslash, as the code writes Windows paths.
        Assert.Equal(Casa & "\JalraTro", CartellaJalraTro)
        For Each Cartella In {"RISORSE\CFG", "TEMP", "RISORSE\DOCFA\PLANIMETRIE", "RISORSE\DOWNLOAD", "CES", "AGGIORNAMENTI_ZIP"}
            Assert.True(Directory.Exists(CartellaJalraTro & "\" & Cartella), Cartella)
        Next
    End Sub
End Class
