''' <summary>
''' Turns survey results exported as TEMP text files into one schema file beside the current remote
''' file, then passes it to an external program. The point lines are read once and reused by every
''' stage. Row 7 records of the loaded booklet become owner-labelled point pairs, which become "L|"
''' lines once both endpoints are found. The booklet's combination and station lists add more "L|"
''' lines, and each point becomes a "P|" line. PerDioptra sets the shared ComandoDaPassare flag
''' around the same routine, which then writes a comma template file instead. JalraTro.FileRemoto is
''' shared state that both routines rewrite.
''' </summary>
Module DaElabPregeoADXF
    Public Sub DaElaborazionePregeoADXF()

        Dim Stringa As String
        Dim Stringa2 As String
        Dim EstrattoLetto As String
        Dim ArrayCoordinateTemp As Object
        Dim ArrayCoordinate As Object
        Dim ArrayCoordinate2 As Object
        Dim Conta As Integer
        Dim Aggiorna As Integer
        Dim NumeroCampi As Integer
        Dim DaCoordinate As String
        Dim CampoPF As String
        Dim ContaSubString As Long
        Dim Libretto As String = ""
        Dim RigaSubstring As String = ""
        Dim EstrattoAssociato As String = ""
        Dim SchemaTrasparenze As String = ""
        Dim SchemaPianta As String = ""
        Dim SchemaSchede As String = ""
        Dim StringaSiglaSimbolo As String
        Dim SchemaSimboli As String
        Dim ParametriPianta As Object

        ' From here on, FileRemoto carries the DXF extension, and every companion file (EMP, PNG,
        ' DXC) is derived from it by swapping the extension again.
        JalraTro.FileRemoto = System.IO.Path.ChangeExtension(JalraTro.FileRemoto, "DXF")
        ' This is the default extract path. It is overwritten below when ASSOCIA_ESTRATTO.TXT or
        ' the association tool supplies another one.
        EstrattoAssociato = System.IO.Path.ChangeExtension(JalraTro.FileRemoto, "EMP")

        ' EsplodiLibretto fills the LibrettoSplit fields read later (Riga7, the schema lists, the
        ' descriptions). When no booklet file exists, those fields keep whatever they already
        ' held.
        If Dir(JalraTro.CartellaJalraTro + "\TEMP\ESPORTA_LIBRETTO.TXT") <> "" Then
            Libretto = My.Computer.FileSystem.ReadAllText(JalraTro.CartellaJalraTro + "\TEMP\ESPORTA_LIBRETTO.TXT")
            LibrettoSplit.Libretto = Libretto
            EsplodiLibretto()
        End If


        ' Each element is one point line with comma fields. Later stages assume name, two
        ' coordinates and a fourth field, with the last element being the empty text after the
        ' final CRLF.
        If Dir(JalraTro.CartellaJalraTro + "\TEMP\ESPORTA_PUNTI_ELABORATI.TXT") <> "" Then
            Stringa = My.Computer.FileSystem.ReadAllText(JalraTro.CartellaJalraTro + "\TEMP\ESPORTA_PUNTI_ELABORATI.TXT")
            ArrayCoordinateTemp = Split(Stringa, vbCrLf)
        Else
            MsgBox("Punti Elaborati non trovati!")
            Exit Sub
        End If

        ChiudiPregeoInEsecuzione()

        ' The stored path is upper-cased and has its CRLFs removed so that Dir receives a
        ' single-line path.
        If Dir(JalraTro.CartellaJalraTro + "\TEMP\ASSOCIA_ESTRATTO.TXT") <> "" Then
            EstrattoAssociato = My.Computer.FileSystem.ReadAllText(JalraTro.CartellaJalraTro + "\TEMP\ASSOCIA_ESTRATTO.TXT")
            EstrattoAssociato = UCase(EstrattoAssociato)
            EstrattoAssociato = Replace(EstrattoAssociato, vbCrLf, "")
        End If

        ' Only a path that exists as a normal file counts as an associated extract. Otherwise the
        ' user may run the association tool, and this routine blocks until that tool exits.
        If Dir(EstrattoAssociato, vbNormal) = "" Then

            If MsgBox("Nessun EStratto Associato a questo Libretto!" & vbCrLf & vbCrLf & "Vuoi associare un EStratto Georeferenziato?", vbYesNo) = vbYes Then
                Stringa2 = "ASSOCIA"
                Dim myProcesso As Process = Process.Start(Application.StartupPath + "\OK_Estratti.exe", Stringa2)
                myProcesso.WaitForExit()
                If Dir(JalraTro.CartellaJalraTro + "\TEMP\ESTRATTOASSOCIATO.txt") <> "" Then
                    ' The path read back here is used as it stands, without the upper-casing and
                    ' CRLF removal applied to ASSOCIA_ESTRATTO.TXT.
                    EstrattoLetto = My.Computer.FileSystem.ReadAllText(JalraTro.CartellaJalraTro + "\TEMP\ESTRATTOASSOCIATO.txt")
                    EstrattoAssociato = EstrattoLetto
                End If
            End If

        End If

        ' When there is still no extract, a minimal EMP is generated. Its INQUADRAMENTO row uses
        ' fields 1 and 2 of the first point line, so that line must have at least three comma
        ' fields. A 1x1 image is created next to it.
        If Dir(EstrattoAssociato, vbNormal) = "" Then
            EstrattoAssociato = System.IO.Path.ChangeExtension(JalraTro.FileRemoto, "EMP")
            ArrayCoordinate = Split(ArrayCoordinateTemp(0), ",")
            SchemaTrasparenze = "0|AUTOALLESTITO|0|0|0|0|0|0|0|0|" + vbCrLf + "6|INQUADRAMENTO|" + ArrayCoordinate(1) + "|" + ArrayCoordinate(2) + "|1|0|0|0|" + vbCrLf
            My.Computer.FileSystem.WriteAllText(System.IO.Path.ChangeExtension(JalraTro.FileRemoto, "EMP"), SchemaTrasparenze, False, System.Text.Encoding.ASCII)
            CreaImmagine1x1(JalraTro.FileRemoto)
        End If

        ' An existing EMP or PNG beside the DXF is never overwritten. After the placeholder branch
        ' above, both tests fail, so nothing is copied.
        If Dir(EstrattoAssociato, vbNormal) <> "" And Dir(System.IO.Path.ChangeExtension(JalraTro.FileRemoto, "EMP"), vbNormal) = "" Then
            FileCopy(EstrattoAssociato, System.IO.Path.ChangeExtension(JalraTro.FileRemoto, "EMP"))
            If Dir(System.IO.Path.ChangeExtension(EstrattoAssociato, "PNG"), vbNormal) <> "" And Dir(System.IO.Path.ChangeExtension(JalraTro.FileRemoto, "PNG"), vbNormal) = "" Then FileCopy(System.IO.Path.ChangeExtension(EstrattoAssociato, "PNG"), System.IO.Path.ChangeExtension(JalraTro.FileRemoto, "PNG"))
        End If

        '********************************************************************************************************
        ' IMPOSTO I SIMBOLI PF IN SCHEMA CON IL NOME PROPRIETARIO
        '********************************************************************************************************
        Dim CampoApice As String
        Dim CampoSuccessivo As String

        RigaSubstring = LibrettoSplit.Riga7
        Dim ArraySiglaStazionProprietario As Object
        Dim ContaCoordinate As String = ""
        ' Lines are read up to UBound minus one, which skips the empty element after the last
        ' CRLF.
        ArraySiglaStazionProprietario = Split(RigaSubstring, vbCrLf)

        RigaSubstring = ""
        ContaSubString = 0
        While ContaSubString < UBound(ArraySiglaStazionProprietario)
            ArrayCoordinate = Split(ArraySiglaStazionProprietario(ContaSubString), "|")
            ' For a record such as "7|0|A|B|C|OWN|", NumeroCampi is 3 and the owner is field 5
            ' (OWN). The loop visits A, B and C and emits "A B RILIEVO_OWN" and "B C RILIEVO_OWN".
            If Mid(ArraySiglaStazionProprietario(ContaSubString), 1, 4) = "7|0|" Then
                'IMPOSTO IL CAMPO APICE CHE SARÀ IL PUNTO PROPRIETARIO
                NumeroCampi = UBound(ArrayCoordinate) - 3
                CampoApice = ArrayCoordinate(NumeroCampi + 2)
                For Conta = 2 To NumeroCampi + 1
                    CampoSuccessivo = ArrayCoordinate(Conta)

                    ' ContaCoordinate is not reset between records, so the first field here is
                    ' paired with the last point of the previous row 7 record when there is one.
                    If ContaCoordinate <> "" Then RigaSubstring = RigaSubstring + ContaCoordinate + " " + CampoSuccessivo + " " + "RILIEVO_" + CampoApice + vbCrLf
                    ContaCoordinate = CampoSuccessivo
                Next 'Fine del conta dei campi all'interno dello slit per record

            ElseIf Mid(ArraySiglaStazionProprietario(ContaSubString), 1, 2) = "7|" Then
                ' The scan stops before the last field; when it finds no owner, the last non-empty
                ' field is taken as the owner. For example, "7|S|PF01|12|34|OWN|" stops at OWN, giving
                ' NumeroCampi 3 and the segments PF01-12 and 12-34.
                If ArrayCoordinate(UBound(ArrayCoordinate)) = "" Then NumeroCampi = UBound(ArrayCoordinate) - 3 Else NumeroCampi = UBound(ArrayCoordinate) - 2
                For Aggiorna = 2 To UBound(ArrayCoordinate) - 1
                    If Mid(ArrayCoordinate(Aggiorna), 1, 2) <> "PF" And Not IsNumeric(ArrayCoordinate(Aggiorna)) Then
                        NumeroCampi = Aggiorna - 2
                        Exit For
                    End If
                Next
                If NumeroCampi > 10 Then NumeroCampi = 10
                DaCoordinate = ArraySiglaStazionProprietario(ContaSubString)
                CampoApice = ArrayCoordinate(NumeroCampi + 2)
                'SE LA COORDINATA È UNDICESIMO CAMPO MAGGIORE DI 10 
                'CONSIDERO LA PROPRIETA FINO AL 10 CAMPO PERCHÉ 
                'SU JALRATRO SI PUÒ AVERE SOLO FINO A 10 COORDINATE
                'QUINDI SE CE NE SONO 11 LE TROVO SICURAMENTE PER
                'PASSAGGIO IN PF
                For Conta = 2 To NumeroCampi
                    ' Each pair is written as "from to RILIEVO_owner", separated by spaces. That
                    ' is the layout the next stage splits on " ".
                    ContaCoordinate = ArrayCoordinate(Conta)
                    CampoSuccessivo = ArrayCoordinate(Conta + 1)

                    RigaSubstring = RigaSubstring + ContaCoordinate + " " + CampoSuccessivo + " " + "RILIEVO_" + CampoApice + vbCrLf
                    ContaCoordinate = CampoSuccessivo
                Next 'Fine del conta dei campi all'interno dello slit per record
            End If
            ContaSubString = ContaSubString + 1
        End While

        '*******************************************************************************************************************
        ' COSTRUISCO SCHEMA DI INSERIMENTO DEI PUNTI FISSI PF
        '*******************************************************************************************************************

        ArraySiglaStazionProprietario = Split(RigaSubstring, vbCrLf)
        Stringa2 = ""

        ContaSubString = 0

        ' Each pair from the row 7 stage becomes a line
        ' "L|name,c1,c2,c3|name,c1,c2,c3,RILIEVO_owner". The two halves come from separate scans
        ' of the point lines.
        While ContaSubString < UBound(ArraySiglaStazionProprietario)
            ArrayCoordinate = Split(ArraySiglaStazionProprietario(ContaSubString), " ")

            For Aggiorna = 0 To UBound(ArrayCoordinateTemp) - 1

                ' Requiring the name followed by a comma at position 1 matches only a whole first
                ' field, so PF1 does not match PF10. Every matching line is appended, not just the
                ' first.
                If InStr(ArrayCoordinateTemp(Aggiorna), ArrayCoordinate(0) + ",") = 1 Then
                    ArrayCoordinate2 = Split(ArrayCoordinateTemp(Aggiorna), ",")
                    Stringa2 = Stringa2 + "L|" + ArrayCoordinate2(0) + "," + ArrayCoordinate2(1) + "," + ArrayCoordinate2(2) + "," + ArrayCoordinate2(3)
                End If

            Next
            For Aggiorna = 0 To UBound(ArrayCoordinateTemp) - 1
                If InStr(ArrayCoordinateTemp(Aggiorna), ArrayCoordinate(1) + ",") = 1 Then
                    ArrayCoordinate2 = Split(ArrayCoordinateTemp(Aggiorna), ",")
                    Stringa2 = Stringa2 + "|" + ArrayCoordinate2(0) + "," + ArrayCoordinate2(1) + "," + ArrayCoordinate2(2) + "," + ArrayCoordinate2(3) + "," + ArrayCoordinate(2) + vbCrLf
                End If
            Next

            ContaSubString = ContaSubString + 1
        End While
        SchemaSimboli = Stringa2
        '*******************************************************************************************************************
        ' FINE COSTRUISCO SCHEMA DI INSERIMENTO DEI PUNTI FISSI PF
        '*******************************************************************************************************************

        '********************************************************************************
        ' IMPOSTO PRIMA I SIMBOLI PF POI IL REST E INFINE LE COORDINATE AI PUNTI IN PUNTI_ELABORATI ".P"
        '********************************************************************************

        Stringa2 = ""

        With LibrettoSplit
            ' Both schema lists are read only when the combination list is non-empty. Otherwise
            ' SchemaPianta stays empty and SchemaSchede receives the empty Stringa2.
            If .LibrettoPFSchemaCombinazioni <> "" Then
                'LIBRETTO DA INVERSIONE SI PRENDONO SOLO LE STAZIONI DA APPARENZA E PF
                For ContaSubString = 0 To UBound(.SplitLibrettoPFSchemaCombinazioni) - 1

                    ' Fields 0 and 1 of a combination entry are the two endpoint names. The
                    ' resulting segments are tagged RILIEVO_MI.
                    ArraySiglaStazionProprietario = Split(.SplitLibrettoPFSchemaCombinazioni(ContaSubString), "|")
                    For Conta = 0 To UBound(ArrayCoordinateTemp) - 1

                        If InStr(ArrayCoordinateTemp(Conta), ArraySiglaStazionProprietario(0) + ",") = 1 Then
                            ArrayCoordinate2 = Split(ArrayCoordinateTemp(Conta), ",")
                            Stringa2 = Stringa2 + "L|" + ArrayCoordinate2(0) + "," + ArrayCoordinate2(1) + "," + ArrayCoordinate2(2) + "," + ArrayCoordinate2(3)
                        End If
                    Next
                    For Conta = 0 To UBound(ArrayCoordinateTemp) - 1

                        If InStr(ArrayCoordinateTemp(Conta), ArraySiglaStazionProprietario(1) + ",") = 1 Then
                            ArrayCoordinate2 = Split(ArrayCoordinateTemp(Conta), ",")
                            Stringa2 = Stringa2 + "|" + ArrayCoordinate2(0) + "," + ArrayCoordinate2(1) + "," + ArrayCoordinate2(2) + "," + ArrayCoordinate2(3) + ",RILIEVO_MI" + vbCrLf
                        End If
                    Next
                Next
                SchemaPianta = Stringa2
                Stringa2 = ""

                For ContaSubString = 0 To UBound(.SplitLibrettoStazioniSchema) - 1

                    ArraySiglaStazionProprietario = Split(.SplitLibrettoStazioniSchema(ContaSubString), "|")
                    'PF AL POSTO DEL NOME INSERISCO TUTTO IL NOME STAZIONE
                    If Mid(ArraySiglaStazionProprietario(0), 1, 2) = "PF" And Len(ArraySiglaStazionProprietario(0)) < 14 Then
                        MsgBox("I PF vanno inseriti nel libretto con il nome completo!" + vbCrLf + "Operazione Interrotta!")
                        Exit Sub
                    End If
                    If Mid(ArraySiglaStazionProprietario(1), 1, 2) = "PF" And Len(ArraySiglaStazionProprietario(1)) < 14 Then
                        MsgBox("I PF vanno inseriti nel libretto con il nome completo!" + vbCrLf + "Operazione Interrotta!")
                        Exit Sub
                    End If
                    For Conta = 0 To UBound(ArrayCoordinateTemp) - 1

                        ArrayCoordinate2 = Split(ArrayCoordinateTemp(Conta), ",")
                        ' Here the first field must equal the name exactly, and the search stops
                        ' at the first match. The resulting segment is tagged RILIEVO_SC.
                        If ArrayCoordinate2(0) = ArraySiglaStazionProprietario(0) Then
                            Stringa2 = Stringa2 + "L|" + ArrayCoordinate2(0) + "," + ArrayCoordinate2(1) + "," + ArrayCoordinate2(2) + "," + ArrayCoordinate2(3)
                            Exit For
                        End If
                    Next
                    For Conta = 0 To UBound(ArrayCoordinateTemp) - 1

                        ArrayCoordinate2 = Split(ArrayCoordinateTemp(Conta), ",")
                        If ArrayCoordinate2(0) = ArraySiglaStazionProprietario(1) Then
                            Stringa2 = Stringa2 + "|" + ArrayCoordinate2(0) + "," + ArrayCoordinate2(1) + "," + ArrayCoordinate2(2) + "," + ArrayCoordinate2(3) + "," + "RILIEVO_SC" + vbCrLf
                            Exit For
                        End If
                    Next

                Next
            End If

        End With
        SchemaSchede = Stringa2
        '*******************************************************************************************************************
        'Fine Elaborazione Libretto 
        '*******************************************************************************************************************
        ArrayCoordinate = Split(Stringa, vbCrLf)
        ' The last element is left alone and stays empty, so after Join the text still ends with a
        ' CRLF and the appended schemas start on their own line.
        For ContaSubString = 0 To UBound(ArrayCoordinate) - 1
            ArrayCoordinate2 = Split(ArrayCoordinate(ContaSubString), ",")
            ' The test looks for "PF" anywhere in the line, not only in the name. For example,
            ' "PF01,100,200,5" becomes "P|PF01,100,200,5,RILIEVO_PF".
            If InStr(ArrayCoordinate(ContaSubString), "PF") > 0 Then
                ArrayCoordinate2(3) = ArrayCoordinate2(3) + ",RILIEVO_PF"
                ArrayCoordinate(ContaSubString) = Join(ArrayCoordinate2, ",")
            Else
                ArrayCoordinate2(3) = ArrayCoordinate2(3) + ",RILIEVO_NP"
                ArrayCoordinate(ContaSubString) = Join(ArrayCoordinate2, ",")
            End If
            ArrayCoordinate(ContaSubString) = "P" & "|" & ArrayCoordinate(ContaSubString)
        Next
        Stringa = Join(ArrayCoordinate, vbCrLf)

        If LibrettoSplit.Libretto <> "" Then

            ArrayCoordinate = Split(Stringa, vbCrLf)

            For ContaSubString = 0 To UBound(ArrayCoordinate) - 1


                ArrayCoordinate2 = Split(ArrayCoordinate(ContaSubString), ",")

                ' Field 0 now reads "P|name", so the name starts at character 3.
                StringaSiglaSimbolo = Mid(ArrayCoordinate2(0), 3)

                For Conta = 0 To UBound(LibrettoSplit.SplitRaccoltaDescrizioni) - 1


                    Dim SplitLibrettoTemp As String()

                    SplitLibrettoTemp = Split(LibrettoSplit.SplitRaccoltaDescrizioni(Conta), "|")

                    If StringaSiglaSimbolo = SplitLibrettoTemp(0) Then
                        ' This needs at least six fields, so the original point line needed five.
                        ' The description's commas become dots so the comma layout survives. For
                        ' example, "Chiodo, muro" is stored as "Chiodo. muro," and its trailing
                        ' comma adds an empty field.
                        ArrayCoordinate2(5) = Replace(SplitLibrettoTemp(1), ",", ".") + ","
                        ArrayCoordinate(ContaSubString) = Join(ArrayCoordinate2, ",")
                        Exit For
                    End If

                Next

            Next
            Stringa = Join(ArrayCoordinate, vbCrLf)

        End If

        '**************************************************************************************
        ' se è stato elaborato un libretto inverso unisco gli schemi nelle nuove variabili, poi aggiungo gli schemi agli elaborati di solito
        '**************************************************************************************

        '--------------------------------------------------
        'Inserisco lo schema pianta
        Stringa2 = Stringa + SchemaSimboli + SchemaPianta + SchemaSchede

        My.Computer.FileSystem.WriteAllText(System.IO.Path.ChangeExtension(JalraTro.FileRemoto, "DXC"), Stringa2, False, System.Text.Encoding.ASCII)

        If ComandoDaPassare = "PERDIOPTRA" Then

            CampoPF = ""
            Dim SplittaTemp As Object
            SplittaTemp = Split(Stringa2, vbCrLf)

            'PASSAGGIO COORDINATE TOPOGRAFICHE PER DIOPTRA
            For ContaSubString = 0 To UBound(SplittaTemp) - 1
                ArrayCoordinate = Split(SplittaTemp(ContaSubString), ",")
                ' Dispatch uses the first character only. A "P" line maps to the point template,
                ' and an "L" line maps to the line template.
                Select Case Mid(SplittaTemp(ContaSubString), 1, 1)
                    Case "P"
                        ParametriPianta = Split("P,11,1,0,1.5,chiodo miniato,1,-1,1.5,15.3325119018555,80.6650257110596,0,0,0,0,2,1,0,1.5,1,-1,1.5,0,0,Arial,0,0", ",")
                        ' The template's X and Y slots take fields 2 and 1 in that order, swapping
                        ' the file's coordinate order. Field 5 carries the description written
                        ' above.
                        ParametriPianta(1) = Mid(ArrayCoordinate(0), 3)
                        ParametriPianta(9) = ArrayCoordinate(2) 'Y
                        ParametriPianta(10) = ArrayCoordinate(1) 'X
                        ParametriPianta(11) = ArrayCoordinate(3) 'CODICE TIPO PF

                        ParametriPianta(5) = ArrayCoordinate(5) 'DESCRIZIONE
                    Case "L"
                        ' The "L|n1,x1,y1,z1|n2,x2,y2,z2,label" line splits on commas into eight
                        ' fields. Field 3 holds "z1|n2", hence the split on "|" below. Both
                        ' vertices are swapped the same way, and the label is dropped.
                        ParametriPianta = Split("L,28.5098533630371,71.305419921875,0,39.8399038314819,79.6798038482666,0,1,1,0,0,0", ",")
                        ParametriPianta(1) = ArrayCoordinate(2) 'X primo vertice
                        ParametriPianta(2) = ArrayCoordinate(1) 'Y primo vertice
                        ParametriPianta(3) = Split(ArrayCoordinate(3), "|")(0)
                        ParametriPianta(4) = ArrayCoordinate(5)
                        ParametriPianta(5) = ArrayCoordinate(4)
                        ParametriPianta(6) = ArrayCoordinate(6)
                End Select
                CampoPF = CampoPF + Join(ParametriPianta, ",") + vbCrLf
            Next
            ' FileRemoto is overwritten with the clipboard file path. This is the value left in
            ' the shared state after the routine returns.
            JalraTro.FileRemoto = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) + "\dp2000\temp\CopiaInFile.TXT"
            My.Computer.FileSystem.WriteAllText(JalraTro.FileRemoto, CampoPF, False, System.Text.Encoding.ASCII)

            MsgBox("File CopiaInFile.TXT creato in " + vbCrLf + JalraTro.FileRemoto + vbCrLf + "Ora puoi usare il comando ''Incolla da File'' di DP2000!")
            If MsgBox("Aprire il CAD Topografico DP2000?", vbYesNo) = vbYes Then
                CampoPF = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86)
                ' End terminates the whole application right after launching the CAD executable,
                ' so the caller's flag reset never runs.
                System.Diagnostics.Process.Start(CampoPF + "\DP2020\DP2000.exe")
                End
            End If


        Else
            ' With Logato equal to 10, the viewer starts with the quoted PNG path and is not
            ' waited for. In every other case the converter receives the unquoted PNG path, and
            ' this routine blocks until it exits.
            If Logato = 10 Then
                System.Diagnostics.Process.Start(Application.StartupPath + "\OK_Geovisualizza.exe", ControlChars.Quote & System.IO.Path.ChangeExtension(JalraTro.FileRemoto, "PNG") & ControlChars.Quote)
            Else
                Dim myProcess As Process = Process.Start(Application.StartupPath + "\OUTDXF.EXE", System.IO.Path.ChangeExtension(JalraTro.FileRemoto, "PNG"))
                myProcess.WaitForExit()
            End If

        End If
    End Sub

    Public Sub PerDioptra()
        ' The main routine reads this shared flag near its end to choose the clipboard output over
        ' the viewer or converter launch.
        ComandoDaPassare = "PERDIOPTRA"
        DaElaborazionePregeoADXF()
        ' The flag is cleared only on a normal return, so later plain calls take the default
        ' branch.
        ComandoDaPassare = ""

    End Sub

End Module
