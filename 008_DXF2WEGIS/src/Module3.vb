''' <summary>
''' Converts the point and entity listing held in Form1.ListBox1 into pipe-delimited cadastral rows,
''' taking the header layout from the first line of the matching .EMP file. CaricaTutto rewrites
''' ListBox1 in successive passes and uses ListBox2, ListBox3 and ListBox4 as scratch lists. It sets
''' aside the INQUADRAMENTO layer, numbers the coordinate lines, builds one header row plus "8|"
''' point rows and "7|" outline rows, then recomputes and nets the outline areas. For each outline
''' it fills the shared ElencoNome/ElencoX/ElencoY arrays with NumeroElenco as the count, calls
''' AreaContorno and reads the result back from Arrea. The modal Form12 must set ContinuaSiNo and
''' ProvinciaComuneFoglio before the header is built.
''' </summary>
Module Module3

    ''' <summary>
    ''' Unsigned, rounded polygon area written by AreaContorno and read by CaricaTutto right after
    ''' each call.
    ''' </summary>
    Public Arrea As Long


    Public TempScalaDXF As Double         'Scala del disegno DXF dalla quale ricavare la X e Y.
    Public NomePNGdaDXF As String         'ripeto alcune VARIABILI

    'ENTItA'
    Public ElencoX(13500) As Double       'salvo nome, X e Y dei punti ENTItA' del DXF
    Public ElencoY(13500) As Double
    Public ElencoNome(13500) As String
    ''' <summary>
    ''' Number of vertices loaded into the three arrays. AreaContorno also writes the slot at this
    ''' index to close the ring, so the value must not exceed 13500.
    ''' </summary>
    Public NumeroElenco As Long

    Public Comando As String = ""


    ''' <summary>
    ''' Runs the whole conversion in place on Form1.ListBox1. On completion, ListBox1 holds the
    ''' header, the point rows, the outline rows and then the INQUADRAMENTO text. Cancelling in
    ''' Form12 leaves ListBox1 partly rewritten.
    ''' </summary>
    Sub CaricaTutto()

        Dim Indice As Long
        Dim Riga_ListBox1 As String
        Dim Elenco As Object


        Dim ELNome(5000) As String       'Elenco Nomi ENTItA da estrarre
        Dim ELX(5000) As Double          'Elenco X
        Dim ELY(5000) As Double          'Elenco Y
        ' Reused as the layer switch, as a chunk counter and as a loop index in different passes.
        Dim Niente As Long
        Dim Centro As Object
        Dim Testo As String
        Dim Testo2 As String
        Dim LineaSorgente As String
        Dim indice2 As Long
        Dim temp1 As String
        Dim Temp2 As Object
        Dim RigheContorno As String
        Dim RigheMeno As String


        ' The .EMP file with the same path and base name as the PDF supplies the header template.
        ' ReadAllText throws if that file is missing.
        FileRemoto = System.IO.Path.ChangeExtension(NomeFilePDFDaCaricare, "EMP")
        Dim FileAperto As String = My.Computer.FileSystem.ReadAllText(FileRemoto)

        'CARICO LisBox1 in params EstrattoMappa
        Form1.ListBox1.Visible = True
        Form1.ListBox2.Items.Clear()
        Form1.ListBox3.Items.Clear()
        Form1.ListBox4.Items.Clear()
        ' ELEMENTI RIQUADRO
        temp1 = ""

        For Indice = 0 To Form1.ListBox1.Items.Count - 1
            Riga_ListBox1 = Form1.ListBox1.Items(Indice)
            ' Niente works as a switch that persists across lines. Each line containing "ayer"
            ' starts a new layer section, and Niente becomes 1 only when that layer name contains
            ' INQUADRAMENTO. That layer line and all lines up to the next layer line are then
            ' moved to ListBox4 and blanked. Niente starts at 0, so lines before the first layer
            ' line stay.
            If InStr(Riga_ListBox1, "ayer") > 0 Then
                If InStr(UCase(Riga_ListBox1), "INQUADRAMENTO") > 0 Then
                    Niente = 1
                Else
                    Niente = 0
                End If
            End If
            If Niente = 1 Then
                Form1.ListBox4.Items.Add(Riga_ListBox1)
                Form1.ListBox1.Items(Indice) = "" 'tolgo l'interalinea dal Pregeo
            End If
        Next

        ' Removal runs backward so that RemoveAt does not shift indexes that are still to be
        ' visited.
        For Indice = Form1.ListBox1.Items.Count - 1 To 0 Step -1
            If Form1.ListBox1.Items(Indice) = "" Then Form1.ListBox1.Items.RemoveAt(Indice)
        Next

        'e inizio a "UNIVOCIZZARLI"
        For Indice = 0 To Form1.ListBox1.Items.Count - 1
            Riga_ListBox1 = Form1.ListBox1.Items(Indice)
            If InStr(Riga_ListBox1, "X=") > 0 Then
                Form1.ListBox2.Items.Add(Riga_ListBox1)
            End If
        Next


        ' Only consecutive repeats are dropped, so one coordinate line found in two separate
        ' places keeps two entries.
        For Indice = Form1.ListBox2.Items.Count - 1 To 1 Step -1
            If Form1.ListBox2.Items(Indice) = Form1.ListBox2.Items(Indice - 1) Then Form1.ListBox2.Items.RemoveAt(Indice)
        Next

        For Indice = 0 To Form1.ListBox2.Items.Count - 1
            Riga_ListBox1 = Form1.ListBox2.Items(Indice)
            ' Numbers start at 1 and end in "%", so the third entry becomes "3% X=...". Later
            ' passes use the "%" to recognise point rows.
            Riga_ListBox1 = Trim(Str(Indice + 1)) & "% " & Riga_ListBox1
            Form1.ListBox3.Items.Add(Riga_ListBox1)
        Next

        'metto param num pc
        For Indice = 0 To Form1.ListBox1.Items.Count - 1
            Riga_ListBox1 = Form1.ListBox1.Items(Indice)
            If InStr(Riga_ListBox1, "X=") > 0 Then
                For indice2 = 0 To Form1.ListBox3.Items.Count - 1
                    ' The lookup is a substring match, and the last matching entry in ListBox3
                    ' wins. As a result, repeated coordinates end up sharing one number.
                    If InStr(Form1.ListBox3.Items(indice2), Riga_ListBox1) > 0 Then
                        Form1.ListBox1.Items(Indice) = Form1.ListBox3.Items(indice2)
                    End If

                Next

            End If
        Next

        ' The tags become "|" separators and all spaces are removed. For example, "3% X= 100.5 Y=
        ' 200.25" becomes "3%|100.5|200.25".
        For Indice = 0 To Form1.ListBox1.Items.Count - 1
            If Form1.ListBox1.Items(Indice) <> "" Then
                Form1.ListBox1.Items(Indice) = Replace(Form1.ListBox1.Items(Indice), "X=", "|")
                Form1.ListBox1.Items(Indice) = Replace(Form1.ListBox1.Items(Indice), "Y=", "|")
                Form1.ListBox1.Items(Indice) = Replace(Form1.ListBox1.Items(Indice), "Z=", "|")
                Form1.ListBox1.Items(Indice) = Replace(Form1.ListBox1.Items(Indice), "   0.0000", "")
                Form1.ListBox1.Items(Indice) = Replace(Form1.ListBox1.Items(Indice), "Z=0.000", "")
                Form1.ListBox1.Items(Indice) = Replace(Form1.ListBox1.Items(Indice), "al punto", "")
                Form1.ListBox1.Items(Indice) = Replace(Form1.ListBox1.Items(Indice), " ", "")
                Form1.ListBox1.Items(Indice) = Replace(Form1.ListBox1.Items(Indice), "Locazione:", "")
                Form1.ListBox1.Items(Indice) = Replace(Form1.ListBox1.Items(Indice), "Area:", "area")
                Form1.ListBox1.Items(Indice) = Replace(Form1.ListBox1.Items(Indice), "Area totale:", "area")
                Form1.ListBox1.Items(Indice) = Replace(Form1.ListBox1.Items(Indice), "Punto:", "")
            End If
        Next

        Form1.ListBox2.Items.Clear()

        'separo in split per campi gli elementi con il nome ENTItA in posizione 1
        For Indice = 0 To Form1.ListBox1.Items.Count - 1
            Riga_ListBox1 = Form1.ListBox1.Items(Indice)
            If InStr(Riga_ListBox1, "%") > 0 Then
                ' Swaps the two coordinate fields and adds a closing "|": "3%|100.5|200.25"
                ' becomes "3%|200.25|100.5|". Field 2 then holds Y and field 3 holds X, which is
                ' the order the "8|" rows are read back in later.
                Elenco = Split(Riga_ListBox1, "|")
                Riga_ListBox1 = Elenco(1)
                Elenco(1) = Elenco(2)
                Elenco(2) = Riga_ListBox1
                Riga_ListBox1 = Join(Elenco, "|") & "|"
                Form1.ListBox1.Items(Indice) = Riga_ListBox1
            End If
        Next

        'elimino il nome ENTItA dentro coi lavori Pregeo
        For Indice = 0 To Form1.ListBox1.Items.Count - 1
            Riga_ListBox1 = Form1.ListBox1.Items(Indice)
            ' Area rows lose their label and gain a leading "|", which is how the outline pass
            ' recognises them.
            If InStr(Riga_ListBox1, "area") > 0 Then
                Riga_ListBox1 = Replace(Riga_ListBox1, "area", "")
                Form1.ListBox1.Items(Indice) = "|" & Riga_ListBox1
            End If
        Next

        For Indice = 0 To Form1.ListBox1.Items.Count - 1
            Riga_ListBox1 = Form1.ListBox1.Items(Indice)
            ' Any remaining row with ":" is taken as an entity name. The text after the first
            ' colon, without quotes, is wrapped in underscores, so A12 becomes "_A12_".
            If InStr(Riga_ListBox1, ":") > 0 Then 'è il nome ENTItA
                Elenco = Split(Riga_ListBox1, ":")
                Riga_ListBox1 = Replace(Elenco(1), """", "")
                Form1.ListBox1.Items(Indice) = "_" & Riga_ListBox1 & "_"
            End If
        Next

        Testo = ""
        Form1.ListBox2.Items.Clear()

        For Indice = 0 To Form1.ListBox1.Items.Count - 1
            Riga_ListBox1 = Form1.ListBox1.Items(Indice)
            If Left(Riga_ListBox1, 1) = "_" Then
                ' Names are padded to ten characters, right-aligned. A name longer than ten keeps
                ' only its last ten characters.
                Form1.ListBox2.Items.Add(Right("            " & Replace(Riga_ListBox1, "_", ""), 10))
            End If
        Next

        ' Names ending in "+" or "-" are left out of the list. Index 0 is checked too.
        For indice2 = Form1.ListBox2.Items.Count - 1 To 0 Step -1
            If Right(Form1.ListBox2.Items(indice2), 1) = "+" Or Right(Form1.ListBox2.Items(indice2), 1) = "-" Then Form1.ListBox2.Items.RemoveAt(indice2)
        Next
        ' Only adjacent duplicates are removed, so a name that recurs elsewhere in the list
        ' appears twice.
        For indice2 = Form1.ListBox2.Items.Count - 1 To 1 Step -1
            If Form1.ListBox2.Items(indice2) = Form1.ListBox2.Items(indice2 - 1) Then Form1.ListBox2.Items.RemoveAt(indice2)
        Next

        ' Builds a comma list with no trailing comma: names A1, A2 and A3 give "A1,A2,A3", and an
        ' empty list gives "".
        For Indice = 0 To Form1.ListBox2.Items.Count - 2
            Testo = Testo & Trim(Form1.ListBox2.Items(Indice)) & ","
        Next
        If Form1.ListBox2.Items.Count > 0 Then Testo = Testo & Trim(Form1.ListBox2.Items(Form1.ListBox2.Items.Count - 1))
        Testo2 = Testo


        Form1.ListBox3.Items.Clear()

        LibrettoSplit.EstrattoMappali = Testo2
        'PROPONGO IL FOGLIO DA USARE
        Form12.ShowDialog()
        ' If ContinuaSiNo is below 1 after Form12 closes, the conversion stops here. The header
        ' below needs ProvinciaComuneFoglio to hold at least three "|"-separated parts.
        If ContinuaSiNo < 1 Then Exit Sub

        Dim ProvinciaComuneFoglioSplit As Object
        If ProvinciaComuneFoglio <> "" Then ProvinciaComuneFoglioSplit = Split(ProvinciaComuneFoglio, "|")

        Elenco = Split(FileAperto, vbCrLf)
        ' Only the first line of the .EMP file is used. If it is empty, a built-in template with
        ' the same field layout is used instead.
        Riga_ListBox1 = Elenco(0)
        If Riga_ListBox1 = "" Then
            Riga_ListBox1 = "0|02102020|PD0079476/2020|G693|00370|412|PD|0|0|0|"
        End If

        Elenco = Split(Riga_ListBox1, "|")

        ' Field 5 receives the comma list of names. Fields 6 and 3 receive the first and second
        ' parts of ProvinciaComuneFoglio, field 4 receives the third part with "0" appended, and
        ' field 2 is built from the first part plus the current year.
        Elenco(5) = Testo2
        Elenco(6) = ProvinciaComuneFoglioSplit(0)
        Elenco(3) = ProvinciaComuneFoglioSplit(1)
        Elenco(4) = ProvinciaComuneFoglioSplit(2) & "0"
        Elenco(2) = ProvinciaComuneFoglioSplit(0) & "0000001/" & Year(Date.Today)

        ' The date field assumes the culture's short date uses "/". For example, "02/10/2020
        ' 00:00:00" loses its slashes, and its first eight characters give "02102020".
        Elenco(1) = Date.Today.ToString
        Elenco(1) = Replace(Elenco(1), "/", "")
        Elenco(1) = Mid(Elenco(1), 1, 8)

        Riga_ListBox1 = Join(Elenco, "|")
        Form1.ListBox3.Items.Add(Riga_ListBox1)

        Form1.ListBox2.Items.Clear()

        For Indice = 0 To Form1.ListBox1.Items.Count - 1
            Riga_ListBox1 = Form1.ListBox1.Items(Indice)
            If InStr(Riga_ListBox1, "%") > 0 Then
                Elenco = Split(Riga_ListBox1, "|")
                Riga_ListBox1 = Elenco(0)

                ' Prefixes "8|" to the point number; the padding is later removed by Trim, giving
                ' "8|3%|200.25|100.5|". A number longer than eight characters would be cut from
                ' the left.
                Riga_ListBox1 = Right("             8|" & Riga_ListBox1, 10)


                Elenco(0) = Riga_ListBox1

                Riga_ListBox1 = Join(Elenco, "|")
                Form1.ListBox2.Items.Add(Riga_ListBox1)
            End If
        Next

        ' Ignores padding when comparing and drops only consecutive identical point rows.
        For indice2 = Form1.ListBox2.Items.Count - 1 To 1 Step -1
            If Trim(Form1.ListBox2.Items(indice2)) = Trim(Form1.ListBox2.Items(indice2 - 1)) Then
                Form1.ListBox2.Items.RemoveAt(indice2)
            End If
        Next


        For indice2 = 0 To Form1.ListBox2.Items.Count - 1
            Form1.ListBox3.Items.Add(Trim(Form1.ListBox2.Items(indice2)))
        Next

        'ELEMENTO 7 PROGRESSIVO N
        'CHIUDO IL LAVORO PREGEO COMBINANDO I PUNTI E SCRIVO GLI ALTRI IN UNA RIGA
        'metto param num pc  

        Testo = ""

        Form1.ListBox2.Items.Clear()

        ' Walks the rows backward, so the point rows that follow a name are gathered before that
        ' name is reached. At the name row, Testo holds the vertex numbers in reverse order, and
        ' temp1 holds the value of the nearest area row after the name.
        For Indice = Form1.ListBox1.Items.Count - 1 To 0 Step -1
            Riga_ListBox1 = Form1.ListBox1.Items(Indice)
            If InStr(Riga_ListBox1, "%") > 0 Then
                Elenco = Split(Riga_ListBox1, "|")
                Testo = Testo & Elenco(0) & "|"
            ElseIf Left(Riga_ListBox1, 1) = "|" Then
                temp1 = Replace(Riga_ListBox1, "|", "")

            ElseIf Left(Riga_ListBox1, 1) = "_" Then

                'prendo l'ultimo PC x aggiungere le coordiate
                Elenco = Split(Testo, "|")

                indice2 = UBound(Elenco)
                ' Closes the ring. "3%|2%|1%|" splits into four items with an empty last one, so
                ' UBound gives 3, the vertex count. Because "3%" differs from "1%", the first
                ' vertex is appended and the count becomes 4.
                If indice2 > 0 AndAlso Elenco(0) <> Elenco(indice2 - 1) Then
                    indice2 = indice2 + 1
                    'se il primo PC non è quello dell'ultimo vertice lo metto altrimenti scade!
                    Testo = Testo & Elenco(0) & "|"
                End If

                ' Each outline row has the form "7|count|vertices|NC|name|name|area|" with the
                ' area rounded to an integer, for example "7|4|3%|2%|1%|3%|NC|A12|A12|500|".
                Form1.ListBox2.Items.Add("7|" & Trim(Str(indice2)) & "|" & Testo & "NC|" & Replace(Riga_ListBox1, "_", "") & "|" & Replace(Riga_ListBox1, "_", "") & "|" & Trim(Format(Val(temp1), "########0")) & "|")

                Testo = ""
            End If
        Next


        For Indice = 0 To Form1.ListBox2.Items.Count - 1
            Form1.ListBox3.Items.Add((Form1.ListBox2.Items(Indice)))
        Next

        ' ListBox1 now holds the header at index 0, then the "8|" rows, then the "7|" rows. This
        ' is why the loops below start at index 1.
        Form1.ListBox1.Items.Clear()
        For Indice = 0 To Form1.ListBox3.Items.Count - 1
            Form1.ListBox1.Items.Add(Form1.ListBox3.Items(Indice))
        Next


        'PRENDO I PUNTI X /Y e li salvo nelle mie variabili
        Form1.ListBox3.Items.Clear()
        Form1.ListBox4.Items.Clear()

        Dim ContIndice As Long


        ContIndice = 0
        For Indice = 0 To Form1.ListBox1.Items.Count - 1
            Riga_ListBox1 = Form1.ListBox1.Items(Indice)
            ' Builds the name-to-coordinate table from the point rows. ELNome and its sibling
            ' arrays have 5001 slots, which limits how many point rows can be read.
            If Left(Riga_ListBox1, 2) = "8|" Then
                Elenco = Split(Riga_ListBox1, "|")
                ELNome(ContIndice) = Elenco(1)
                ELX(ContIndice) = Val(Elenco(3))
                ELY(ContIndice) = Val(Elenco(2))
                ContIndice = ContIndice + 1
            End If
        Next

        'PRENDO PRIMO PUNTO NEI PREGEO
        For Indice = 1 To Form1.ListBox1.Items.Count - 1
            Riga_ListBox1 = Form1.ListBox1.Items(Indice)
            ' Vertex names lie between field 2 and the field five places before the end. In
            ' "7|4|3%|2%|1%|3%|NC|A12|A12|500|", UBound is 10, so fields 2 to 5 are read.
            ' Coordinates come from a linear search, and the last matching name wins.
            If Left(Riga_ListBox1, 2) = "7|" Then   ' mette X, Y
                Elenco = Split(Riga_ListBox1, "|")
                NumeroElenco = 0
                For indice2 = 2 To UBound(Elenco) - 5
                    ElencoNome(NumeroElenco) = Elenco(indice2)
                    For Niente = 0 To ContIndice - 1
                        If ElencoNome(NumeroElenco) = ELNome(Niente) Then
                            ElencoX(NumeroElenco) = ELX(Niente)
                            ElencoY(NumeroElenco) = ELY(Niente)
                        End If
                    Next
                    NumeroElenco = NumeroElenco + 1
                Next
                AreaContorno()
                ' Replaces the file's area with the value computed from the coordinates. The
                ' repeated closing vertex adds a zero-length edge and so does not change the sum.
                Elenco(UBound(Elenco) - 1) = Arrea


                Riga_ListBox1 = Join(Elenco, "|")
                Form1.ListBox1.Items(Indice) = Riga_ListBox1
            End If
        Next


        Form1.ListBox3.Items.Clear()
        Form1.ListBox4.Items.Clear()

        For Indice = 1 To Form1.ListBox1.Items.Count - 1
            If Left(Form1.ListBox1.Items(Indice), 2) = "7|" Then
                Elenco = Split(Form1.ListBox1.Items(Indice), "|")
                ' Outlines with fewer than three vertex entries are blanked. Those with more than
                ' ten move to ListBox3 to be split into continuation rows.
                If Val(Elenco(1)) < 3 Then
                    Form1.ListBox1.Items(Indice) = ""
                ElseIf Val(Elenco(1)) > 10 Then
                    Form1.ListBox3.Items.Add(Form1.ListBox1.Items(Indice))
                    Form1.ListBox1.Items(Indice) = ""
                End If
            End If
        Next
        If Form1.ListBox3.Items.Count > 0 Then
            'preparo la riga
            For Indice = 0 To Form1.ListBox3.Items.Count - 1
                Riga_ListBox1 = ""
                LineaSorgente = ""
                Form1.ListBox4.Items.Clear()
                Elenco = Split(Form1.ListBox3.Items(Indice), "|")
                Niente = 0
                Testo = ""

                indice2 = Val(Elenco(1))
                ' Groups the vertices in chunks of ten in ListBox4; for example, 23 vertices give
                ' chunks of 10, 10 and 3.
                For indice2 = 2 To UBound(Elenco) - 5

                    Niente = Niente + 1
                    If Niente > 10 Then
                        Form1.ListBox4.Items.Add(Testo)
                        Testo = Elenco(indice2) & "|"
                        Niente = 1
                    Else
                        Testo = Testo & Elenco(indice2) & "|"
                    End If
                Next
                Form1.ListBox4.Items.Add(Testo)

                'scrivo le righe FINALI
                Riga_ListBox1 = Elenco(0) & "|" & Elenco(1) & "|" & Form1.ListBox4.Items(0) & Elenco(UBound(Elenco) - 4) & "|" & Elenco(UBound(Elenco) - 3) & "|" & Elenco(UBound(Elenco) - 2) & "|" & Elenco(UBound(Elenco) - 1) & "|" & vbCrLf


                'prima  riga senza nome sempre
                LineaSorgente = "7|0|"
                'scrivo le righe INTERMEDIE
                For Niente = 1 To Form1.ListBox4.Items.Count - 1
                    ' The first chunk stays on the main row together with NC, the names and the
                    ' area. Each further chunk becomes a "7|0|...|NC|" row.
                    LineaSorgente = LineaSorgente & Form1.ListBox4.Items(Niente) & "NC|" & vbCrLf & "7|0|"
                Next
                Riga_ListBox1 = Riga_ListBox1 & LineaSorgente

                ' The string ends with an unfinished "7|0|". The loop below stops before the last
                ' split item, so that fragment is never added.
                ProvinciaComuneFoglioSplit = Split(Riga_ListBox1, vbCrLf)
                For Niente = 0 To UBound(ProvinciaComuneFoglioSplit) - 1

                    Form1.ListBox1.Items.Add(ProvinciaComuneFoglioSplit(Niente))
                Next
            Next

        End If

        'elimino eventuali righe vuote DEL PREGEO
        For Indice = Form1.ListBox1.Items.Count - 1 To 1 Step -1
            ' Removes the rows blanked above. Index 0, the header, is never checked.
            If Trim(Form1.ListBox1.Items(Indice)) = "" Then Form1.ListBox1.Items.RemoveAt(Indice)
        Next

        For Indice = 0 To Form1.ListBox1.Items.Count - 1
            Testo = Form1.ListBox1.Items(Indice)
            ' Selects main outline rows, excluding "7|0|" continuations, that contain NC and have
            ' no "+" or "-" anywhere.
            If Val(Testo) = 7 And Mid(Testo, 1, 4) <> "7|0|" And InStr(Testo, "+") < 1 And InStr(Testo, "NC") > 0 And InStr(Testo, "-") < 1 Then
                RigheContorno = RigheContorno & Testo & vbCrLf
            End If
            ' Collects main rows containing "-", such as those whose name ends in "-". Their areas
            ' are subtracted below.
            If Val(Testo) = 7 And Mid(Testo, 1, 4) <> "7|0|" And InStr(Testo, "-") > 0 Then
                RigheMeno = RigheMeno & Testo & vbCrLf
            End If
        Next

        Temp2 = Split(RigheContorno, vbCrLf)
        Centro = Split(RigheMeno, vbCrLf)

        For Indice = 0 To UBound(Temp2) - 1
            Elenco = Split(Temp2(Indice), "|")
            ' Pairs each outline with rows named after it plus "-": A12 with area 500 and A12-
            ' with area 120 give 380. Because Elenco is updated after every match, several matches
            ' are subtracted in turn.
            Riga_ListBox1 = Elenco(UBound(Elenco) - 2) & "-"
            For indice2 = 0 To UBound(Centro) - 1
                ProvinciaComuneFoglioSplit = Split(Centro(indice2), "|")
                Testo = ProvinciaComuneFoglioSplit(UBound(ProvinciaComuneFoglioSplit) - 2)
                If Riga_ListBox1 = Testo Then
                    temp1 = Format(Val(Elenco(UBound(Elenco) - 1)) - Val(ProvinciaComuneFoglioSplit(UBound(ProvinciaComuneFoglioSplit) - 1)), "###########0")
                    Elenco(UBound(Elenco) - 1) = temp1
                    Temp2(Indice) = Join(Elenco, "|")
                End If
            Next
        Next
        'SCRIVO IL RIQUADRO
        For Indice = 0 To UBound(Temp2) - 1
            Elenco = Split(Temp2(Indice), "|")
            Riga_ListBox1 = Elenco(UBound(Elenco) - 2)
            For indice2 = 0 To Form1.ListBox1.Items.Count - 1
                If Val(Form1.ListBox1.Items(indice2)) = 7 Then
                    ProvinciaComuneFoglioSplit = Split(Form1.ListBox1.Items(indice2), "|")
                    Testo = ProvinciaComuneFoglioSplit(UBound(ProvinciaComuneFoglioSplit) - 2)
                    ' Writes the netted rows back to every main row with the same name.
                    ' Continuation rows are skipped because their count field is 0.
                    If Val(ProvinciaComuneFoglioSplit(1)) > 0 And Testo = Riga_ListBox1 Then
                        Form1.ListBox1.Items(indice2) = Temp2(Indice)
                    End If
                End If
            Next
        Next

        'aggiungo contenuto INQUADRAMENTO
        'SCRIVO L'INQUADRAMENTO
        Form1.ListBox1.Items.Add(Replace(LibrettoSplit.EstrattoINQUADRAMENTO, vbCrLf, ""))

    End Sub


    ''' <summary>
    ''' Computes the area enclosed by the first NumeroElenco points of ElencoX/ElencoY using the
    ''' trapezoid sum, and stores it in Arrea rounded and without sign.
    ''' </summary>
    Sub AreaContorno()
        Dim IndicePar As Long
        Dim XPA, YPA As Double
        Dim XPB, YPB As Double
        Dim StX As Double
        Dim A As Double

        ' Copies the first vertex after the last so the loop covers the closing edge. With
        ' NumeroElenco = 0 the loop does not run and Arrea becomes 0.
        ElencoX(NumeroElenco) = ElencoX(0)
        ElencoY(NumeroElenco) = ElencoY(0)

        For IndicePar = 0 To NumeroElenco - 1
            XPA = ElencoX(IndicePar)
            YPA = ElencoY(IndicePar)

            XPB = ElencoX(IndicePar + 1)
            YPB = ElencoY(IndicePar + 1)

            StX = XPB - XPA


            ' Each edge adds the signed trapezoid between itself and the X axis. For the square
            ' (0,0),(1,0),(1,1),(0,1), only the edge from (1,1) to (0,1) contributes, giving -1.
            A = A + (YPB + YPA) / 2 * StX        'addendo

        Next

        ' Rounds to an integer and replaces the minus sign so that either vertex order yields a
        ' positive area: -1 becomes " 1", then "1" after Trim, so Arrea = 1.
        Arrea = Trim(Replace(Format(A, "#########0"), "-", " "))

    End Sub

End Module
