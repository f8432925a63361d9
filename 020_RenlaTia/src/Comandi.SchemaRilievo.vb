' Builds drawing entities from the survey booklet and from the selected points. CreaSchemaRilievo
' flags old "SCHEMA" lines as deleted, has EsplodiLibretto split the booklet into LibrettoSplit,
' draws a line from each GPS station to the points observed from it, and then calls
' SchemaRilievoSoloStazioni for the non-GPS rows. Aggiunge_Entità_Righe7 turns outline and
' right-angle rows into entities through AggiungiSette. CreaTriangoliFiduciali joins the selected
' points with short segments that do not cross. The Cerca…Punto routines share module-level state:
' the caller sets a name, calls the search and reads back the coordinates, description and index,
' which keep their previous values when no live point matches.
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.Drawing.Printing

Partial Module Comandi


    ''' <summary>
    ''' Disegna schema del rilievo, partendo dal libretto pregeo
    ''' </summary>
    ''' <remarks></remarks>
    Sub CreaSchemaRilievo()
        Dim Separatore() As String
        Dim Separatore1() As String
        Dim i As Long
        Dim s As String = ""

        ' With an empty booklet the routine exits before anything else, so old schema lines stay
        ' visible.
        If LibrettoSplit.Libretto = "" Then Exit Sub

        ' Resets the schema style on every run. ColoreSchema is then replaced by each station's
        ' colour in the loop below.
        With Configura
            .ColoreSchema = "Fuchsia"
            .TratteggioDefault = 1
            .SpessoreDefault = 2
            .FontDefault = "Calibri"
            .HFontDefault = 10
        End With

        ' cancella vecchi schemi
        For i = 0 To LineaTot - 1
            ' The description match ignores case. Lines are only flagged as deleted and are not
            ' removed from the array.
            If UCase(Linea(i).Descrizione) = "SCHEMA" Then Linea(i).Eliminato = 1
        Next


        ' Runs before any LibrettoSplit field is read, because these routines take their rows from
        ' it.
        EsplodiLibretto()

        If LibrettoSplit.Righe12GPS <> "" Then
            Dim Codice As String = ""
            Separatore = Split(LibrettoSplit.Righe12GPS, vbCrLf)
            ' The loop stops at UBound - 1, so the last piece after the final vbCrLf is not
            ' processed.
            For i = 0 To UBound(Separatore) - 1
                Separatore1 = Split(Separatore(i), "|")
                ' Val reads the leading number of the whole row and stops at the first "|", so
                ' "2|105|…" gives row type 2.
                If Val(Separatore(i)) = 1 Then
                    ' A type-1 row names the station in field 1. Every type-2 row that follows is
                    ' drawn from this station until the next type-1 row.
                    s = Separatore1(1)
                ElseIf Val(Separatore(i)) = 2 Then
                    PrimoPuntoNome = s
                    Call CercaPrimoPunto()
                    ' Reads the colour through IndiceSelezionato1, which CercaPrimoPunto sets only
                    ' on a match. If there is no match, the index from an earlier search is used.
                    Configura.ColoreSchema = Punto(IndiceSelezionato1).ColoreNome
                    SecondoPuntoNome = Separatore1(1)
                    Call CercaSecondoPunto()
                    ' Tagging the line "SCHEMA" lets the next run of this command flag it as
                    ' deleted.
                    Call AggiungiLinea(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ,
                                   SecondoPuntoX, SecondoPuntoY, SecondoPuntoZ,
                                   "SCHEMA", Configura.ColoreSchema, Configura.TratteggioDefault, Configura.SpessoreDefault)
                End If

            Next
        End If

        ' Resets the style and splits the booklet again. The non-GPS lines are therefore drawn in
        ' Fuchsia, not in a station colour.
        Call SchemaRilievoSoloStazioni()

        Call InterrompiComando()

    End Sub

    ''' <summary>
    ''' disegna schema rilievo solo stazioni
    ''' Dipende da Pregeo letto.
    ''' </summary>
    ''' <remarks></remarks>
    Sub SchemaRilievoSoloStazioni()
        ' Draws only some of the station-to-point links from the non-GPS rows. Which links are
        ' drawn depends on the point names, as the branches below decide.
        Dim Separatore() As String
        Dim Separatore1() As String
        Dim i As Long
        Dim s As String = ""

        If LibrettoSplit.Libretto = "" Then Exit Sub

        With Configura
            .ColoreSchema = "Fuchsia"
            .TratteggioDefault = 1
            .SpessoreDefault = 2
            .FontDefault = "Calibri"
            .HFontDefault = 10
        End With

        EsplodiLibretto()

        ' Uses the same row layout as the GPS part: type 1 gives the station and type 2 gives an
        ' observed point.
        If LibrettoSplit.Righe12NoGPS <> "" Then
            Separatore = Split(LibrettoSplit.Righe12NoGPS, vbCrLf)
            For i = 0 To UBound(Separatore) - 1
                Separatore1 = Split(Separatore(i), "|")
                If Val(Separatore(i)) = 1 Then
                    s = Separatore1(1)
                ElseIf Val(Separatore(i)) = 2 Then
                    PrimoPuntoNome = s
                    SecondoPuntoNome = Separatore1(1)
                    Call CercaPrimoPunto()
                    Call CercaSecondoPunto()

                    ' A name starting with "PF" is always joined. Otherwise Val of both names
                    ' decides. For a 3-character station "100", point "205" gives 105 > 99 and is
                    ' drawn, "150" gives 50 and is skipped, and "050" gives -50 < 1 and is drawn.
                    ' Names that do not start with digits give Val 0.
                    If Mid(SecondoPuntoNome, 1, 2) = "PF" Then
                        Call AggiungiLinea(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ,
                                   SecondoPuntoX, SecondoPuntoY, SecondoPuntoZ,
                                   "SCHEMA", Configura.ColoreSchema, Configura.TratteggioDefault, Configura.SpessoreDefault)
                    ElseIf Val(SecondoPuntoNome) - Val(PrimoPuntoNome) > 99 And Len(PrimoPuntoNome) = 3 Then
                        Call AggiungiLinea(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ,
                                   SecondoPuntoX, SecondoPuntoY, SecondoPuntoZ,
                                   "SCHEMA", Configura.ColoreSchema, Configura.TratteggioDefault, Configura.SpessoreDefault)
                    ElseIf Val(SecondoPuntoNome) - Val(PrimoPuntoNome) < 1 And Len(PrimoPuntoNome) = 3 Then
                        Call AggiungiLinea(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ,
                                   SecondoPuntoX, SecondoPuntoY, SecondoPuntoZ,
                                   "SCHEMA", Configura.ColoreSchema, Configura.TratteggioDefault, Configura.SpessoreDefault)
                    ElseIf Val(SecondoPuntoNome) - Val(PrimoPuntoNome) > 999 And Len(PrimoPuntoNome) > 3 Then
                        ' For stations longer than 3 characters the gap must exceed 999. With
                        ' station "1000", point "2001" gives 1001 and is drawn, while "1500" gives
                        ' 500 and is skipped.
                        Call AggiungiLinea(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ,
                                   SecondoPuntoX, SecondoPuntoY, SecondoPuntoZ,
                                   "SCHEMA", Configura.ColoreSchema, Configura.TratteggioDefault, Configura.SpessoreDefault)
                    ElseIf Val(SecondoPuntoNome) - Val(PrimoPuntoNome) < 1 And Len(PrimoPuntoNome) > 3 Then
                        Call AggiungiLinea(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ,
                                   SecondoPuntoX, SecondoPuntoY, SecondoPuntoZ,
                                   "SCHEMA", Configura.ColoreSchema, Configura.TratteggioDefault, Configura.SpessoreDefault)
                    End If
                End If

            Next
        End If

    End Sub

    ''' <summary>
    ''' Adds entities in two passes: outlines built from type 6/7 rows of Riga7, then right-angle
    ''' entities built from type 4/5 rows of Riga45. It leaves Configura.DescrizioneDefault and the
    ''' colour and area fields set to the last values read.
    ''' </summary>
    Sub Aggiunge_Entità_Righe7()
        Dim Separatore() As String
        Dim Separatore1() As String
        Dim i As Long
        Dim s As String = ""
        Dim j As Long
        Dim Codice As String = ""
        Dim IndiceOldSpazio As Integer
        With Configura

            ' Refreshes the LibrettoSplit fields before Riga7 and Riga45 are read.
            EsplodiLibretto()

            ' aggiunge i vertici di area residua e di lotto
            Separatore = Split(LibrettoSplit.Riga7, vbCrLf)
            For i = 0 To UBound(Separatore) - 1
                ' The appended "||||" supplies empty fields, so the attribute reads at
                ' IndiceOldSpazio + 3 stay within the array on short rows.
                Separatore1 = Split(Separatore(i) + "||||", "|")
                If Val(Separatore1(0)) = 6 Then
                    ' The pending outline is flushed before the description is set, so that
                    ' outline is stored with its own description.
                    If s <> "" Then
                        Call AggiungiSette(s, Configura.DescrizioneDefault, Configura.ColoreCatastale, Configura.Figlia, Configura.Madre, Configura.Area)
                        s = ""
                    End If
                    Configura.DescrizioneDefault = Separatore1(1)
                ElseIf Val(Separatore1(0)) = 7 Then
                    ' Vertex names are numeric or start with "PF". The first field that is neither
                    ' marks where the attributes begin. IndiceOldSpazio is not reset, so a row
                    ' without such a field reuses the previous position.
                    For j = 2 To UBound(Separatore1) - 1
                        If Not IsNumeric(Separatore1(j)) And Mid(Separatore1(j), 1, 2) <> "PF" Then
                            IndiceOldSpazio = j
                            Exit For
                        End If
                    Next

                    ' Field 1 = "0" continues the pending outline. Any other value flushes it and
                    ' starts a new one with its own attributes. For example,
                    ' "7|1|12|13|PF01|Red|a|b|100" gives IndiceOldSpazio = 5, s = "12,13,PF01,",
                    ' colour Red, Figlia a, Madre b and Area 100.
                    If Separatore1(1) = "0" Then
                        For j = 2 To IndiceOldSpazio - 1
                            s = s + Separatore1(j) + ","
                        Next
                    Else
                        If s <> "" Then
                            Call AggiungiSette(s, Configura.DescrizioneDefault, Configura.ColoreCatastale, Configura.Figlia, Configura.Madre, Configura.Area)
                            s = ""
                        End If
                        For j = 2 To IndiceOldSpazio - 1
                            s = s + Separatore1(j) + ","
                        Next
                        Configura.ColoreCatastale = Separatore1(IndiceOldSpazio)
                        Configura.Figlia = Separatore1(IndiceOldSpazio + 1)
                        Configura.Madre = Separatore1(IndiceOldSpazio + 2)
                        Configura.Area = Separatore1(IndiceOldSpazio + 3)
                    End If
                End If

            Next
            ' Flushes the last outline once the loop ends. This call is made even when s is empty.
            Call AggiungiSette(s, Configura.DescrizioneDefault, Configura.ColoreCatastale, Configura.Figlia, Configura.Madre, Configura.Area)

            ' aggiunge i poligoni catastali
            Separatore = Split(LibrettoSplit.Riga45, vbCrLf)
            ' A type-4 row stores two point names. The next type-5 row adds a third name and sends
            ' all three to AggiungiSette, with "SQUADRO" as the second argument and the current
            ' description as the third.
            For i = 0 To UBound(Separatore) - 1
                Separatore1 = Split(Separatore(i) + "||||", "|")
                Select Case Val(Separatore1(0))
                    Case 6
                        Configura.DescrizioneDefault = Separatore1(1)
                    Case 4
                        s = Separatore1(1) + "," + Separatore1(2) + ","
                    Case 5
                        Call AggiungiSette(s + Separatore1(1) + ",", "SQUADRO", Configura.DescrizioneDefault, "", "", "")
                End Select
            Next

        End With

    End Sub

    ''' <summary>
    ''' Joins every selected, live point to nearby points with green "Triangola" lines and drops
    ''' pairs that cross. Form5 shows progress through five stages.
    ''' </summary>
    Sub CreaTriangoliFiduciali()
        Dim s As String
        Dim Separatore As Object
        Dim Separatore1() As String
        Dim i As Long
        Dim j As Integer
        Dim ListaOrdinataPuntiSelezionati As New List(Of String)
        Dim ListaDistanze As New List(Of String)
        Dim ListaTriangoli As New List(Of String)
        Dim ListaSegmentiDaEliminare As New List(Of String)
        Dim ii As Integer
        Dim jj As Integer
        Dim d As Double
        Dim NP As Integer
        Dim i1 As Integer
        Dim i2 As Integer
        Dim iq As Integer

        With Configura

            ' Centres the wait label over the drawing area before the long loops start.
            Form5.Label1.Top = Form1.PictureBox1.Height / 2
            Form5.Label1.Left = Form1.PictureBox1.Width / 2
            Form5.Label1.Text = "Attendere, Prego ... 1/5"
            Form5.Show()
            Form5.Refresh()

            ' trova indice punti selezionati
            For i = 0 To PuntoTot - 1
                ' Only points that are not deleted, not frozen and selected take part. Their array
                ' indexes are stored as strings in ascending order.
                If Punto(i).Eliminato = 0 And Punto(i).Congelato = 0 And Punto(i).Selezionato = 1 Then
                    ListaOrdinataPuntiSelezionati.Add(i.ToString)
                End If
            Next


            '   trova tutte le distanze tra i punti selezionati,
            '   le ordina per lunghezza e tiene i segmenti più corti

            For i = 0 To ListaOrdinataPuntiSelezionati.Count - 2
                ' For each point only the later points in the list are measured, so each pair is
                ' considered once.
                ListaDistanze.Clear()
                For j = i + 1 To ListaOrdinataPuntiSelezionati.Count - 1
                    NP = Val(ListaOrdinataPuntiSelezionati(i))
                    i1 = Val(ListaOrdinataPuntiSelezionati(j))
                    d = Sqrt((Punto(NP).X1 - Punto(i1).X1) ^ 2 + (Punto(NP).Y1 - Punto(i1).Y1) ^ 2)
                    If NP < i1 Then
                        ' The distance is right-aligned to 12 characters so that a plain string
                        ' sort orders rows by length, with the smaller index first. For example, d
                        ' = 3.5 between points 9 and 4 becomes "       3.500-4-9".
                        s = Right("             " & Format(d, "############0.000"), 12) + "-" + NP.ToString + "-" + i1.ToString
                    Else
                        s = Right("             " & Format(d, "############0.000"), 12) + "-" + i1.ToString + "-" + NP.ToString
                    End If
                    If Not ListaDistanze.Contains(s) Then
                        ListaDistanze.Add(s)
                    End If
                Next

                ListaDistanze.Sort()

                '   non considera i segmenti oltre i 6 più corti per punto.
                iq = ListaDistanze.Count
                ' Keeps at most the six shortest segments from this point to the later points.
                If iq > 6 Then iq = 6
                For j = 0 To iq - 1
                    Separatore = Split(ListaDistanze(j), "-")
                    ' Stores only the "low-high" index pair and drops the distance.
                    ListaTriangoli.Add(Separatore(1) + "-" + Separatore(2))
                Next
            Next
            Form5.Label1.Text = "Attendere, Prego ... 2/5"
            Form5.Refresh()


            ' verifica che non ci siano intersezioni tra segmenti
            s = "p"
            If s <> "" Then
                For i = 0 To ListaTriangoli.Count - 2
                    For j = i + 1 To ListaTriangoli.Count - 1
                        Separatore = Split(ListaTriangoli(i), "-")
                        Separatore1 = Split(ListaTriangoli(j), "-")
                        ' ora si prendono i punti
                        i1 = Val(Separatore(0))
                        i2 = Val(Separatore(1))
                        ii = Val(Separatore1(0))
                        jj = Val(Separatore1(1))
                        ' Only segments with no shared endpoint are tested, since segments that
                        ' meet at a vertex always touch.
                        If i1 <> ii And i1 <> jj And i2 <> ii And i2 <> jj Then
                            Call Incrocio(Punto(i1).X1, Punto(i1).Y1, Punto(i1).Z1,
                                          Punto(i2).X1, Punto(i2).Y1, Punto(i2).Z1,
                                          Punto(ii).X1, Punto(ii).Y1, Punto(ii).Z1,
                                          Punto(jj).X1, Punto(jj).Y1, Punto(jj).Z1,
                                          QuintoPuntoX, QuintoPuntoY, QuintoPuntoZ)
                            ' When Incrocio leaves Suretta1 and Suretta2 both at 0, one segment is
                            ' queued for removal: the second one if D12 < D34, otherwise the
                            ' first.
                            If Configura.Suretta1 = 0 And Configura.Suretta2 = 0 Then
                                If Configura.D12 < Configura.D34 Then
                                    ListaSegmentiDaEliminare.Add(ii.ToString + "-" + jj.ToString)
                                Else
                                    ListaSegmentiDaEliminare.Add(i1.ToString + "-" + i2.ToString)
                                End If
                            End If
                        End If
                    Next
                Next
                Form5.Label1.Text = "Attendere, Prego ... 3/5"
                Form5.Refresh()

                ' After sorting, equal entries sit next to each other. The backward loop then
                ' removes repeats without shifting the indexes still to be checked.
                ListaTriangoli.Sort()
                For j = ListaTriangoli.Count - 1 To 1 Step -1
                    If ListaTriangoli(j) = ListaTriangoli(j - 1) Then
                        ListaTriangoli.RemoveAt(j)
                    End If
                Next

                ' elimina dalla lista triangoli i segmenti che si incrociano
                Form5.Label1.Text = "Attendere, Prego ... 4/5"
                Form5.Refresh()
                For j = 0 To ListaSegmentiDaEliminare.Count - 1
                    ' List.Remove deletes the first matching pair and ignores names that are no
                    ' longer present, so repeated removal entries do no harm.
                    ListaTriangoli.Remove(ListaSegmentiDaEliminare(j))
                Next
            End If

            Form5.Label1.Text = "Attendere, Prego ... 5/5"
            Form5.Refresh()

            For i = 0 To ListaTriangoli.Count - 1
                If ListaTriangoli(i) <> "" Then
                    Separatore = Split(ListaTriangoli(i), "-")
                    i1 = Val(Separatore(0))
                    i2 = Val(Separatore(1))
                    ' Each remaining pair becomes a line with description "Triangola", colour
                    ' Green, dash style 0 and thickness 1.
                    Call AggiungiLinea(Punto(i1).X1, Punto(i1).Y1, Punto(i1).Z1,
                                       Punto(i2).X1, Punto(i2).Y1, Punto(i2).Z1,
                                       "Triangola", "Green", 0, 1)
                End If
            Next

            ' Redraws everything and ends the command before the wait form is disposed.
            Call RigeneraTutto()
            Call InterrompiComando()
            Form5.Dispose()
        End With


    End Sub

    ''' <summary>
    ''' Cerca indice punto con nome Primopuntonome
    ''' </summary>
    ''' <remarks></remarks>
    Sub CercaPrimoPunto()
        ' Scans in array order and stops at the first live point whose Nome equals PrimoPuntoNome.
        ' Deleted or frozen points with the same name are skipped.
        Dim i As Long

        For i = 0 To PuntoTot - 1
            If Punto(i).Eliminato = 0 And Punto(i).Congelato = 0 Then
                If Punto(i).Nome = PrimoPuntoNome Then
                    PrimoPuntoX = Punto(i).X1
                    PrimoPuntoY = Punto(i).Y1
                    PrimoPuntoZ = Punto(i).Z1
                    PrimopuntoD = Punto(i).Descrizione
                    IndiceSelezionato1 = i
                    Configura.IndicePunto = i
                    Exit For
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' cerca Punto nome Secondopuntonome, trova x,y assegnano a Secondapuntox...
    ''' </summary>
    ''' <remarks></remarks>
    Sub CercaSecondoPunto()
        Dim i As Long
        ' Works like CercaPrimoPunto but fills the SecondoPunto variables and IndiceSelezionato2.
        ' It also writes Configura.IndicePunto1, the same field that CercaTerzoPunto and
        ' CercaQuartoPunto write.
        For i = 0 To PuntoTot - 1
            If Punto(i).Eliminato = 0 And Punto(i).Congelato = 0 Then
                If Punto(i).Nome = SecondoPuntoNome Then
                    SecondoPuntoX = Punto(i).X1
                    SecondoPuntoY = Punto(i).Y1
                    SecondoPuntoZ = Punto(i).Z1
                    SecondoPuntoD = Punto(i).Descrizione
                    Configura.IndicePunto1 = i
                    IndiceSelezionato2 = i
                    Exit For
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' cerca Punto nome TerzoPuntoNome, trova x,y assegnano a TerzoPuntox...
    ''' </summary>
    ''' <remarks></remarks>
    Sub CercaTerzoPunto()
        Dim i As Long
        ' Matches TerzoPuntoNome and writes Configura.IndicePunto1, replacing the value left by
        ' CercaSecondoPunto.
        For i = 0 To PuntoTot - 1
            If Punto(i).Eliminato = 0 And Punto(i).Congelato = 0 Then
                If Punto(i).Nome = TerzoPuntoNome Then
                    TerzoPuntoX = Punto(i).X1
                    TerzoPuntoY = Punto(i).Y1
                    TerzoPuntoZ = Punto(i).Z1
                    TerzoPuntoD = Punto(i).Descrizione
                    Configura.IndicePunto1 = i
                    IndiceSelezionato3 = i
                    Exit For
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' cerca Punto nome QuartoPuntoNome, trova x,y assegnano a TerzoPuntox...
    ''' </summary>
    ''' <remarks></remarks>
    Sub CercaQuartoPunto()
        Dim i As Long
        ' Matches QuartoPuntoNome but stores the result in the TerzoPunto variables and
        ' Configura.IndicePunto1. After this call those variables describe the fourth point, and
        ' only IndiceSelezionato4 is its own.
        For i = 0 To PuntoTot - 1
            If Punto(i).Eliminato = 0 And Punto(i).Congelato = 0 Then
                If Punto(i).Nome = QuartoPuntoNome Then
                    TerzoPuntoX = Punto(i).X1
                    TerzoPuntoY = Punto(i).Y1
                    TerzoPuntoZ = Punto(i).Z1
                    TerzoPuntoD = Punto(i).Descrizione
                    Configura.IndicePunto1 = i
                    IndiceSelezionato4 = i
                    Exit For
                End If
            End If
        Next
    End Sub


End Module
