' Builds a survey field book from the drawing and lets the user choose, section by section,
' whether to keep the lines already in the loaded field book or to regenerate them.
' CalcolaLibrettoDaDisegno runs on load, on the refresh button and after every source switch. It
' fills one list box per section from the shared LibrettoSplit fields and the global Punto, Linea
' and ContornoSette arrays, writes the generated text back into LibrettoSplit, and finally joins
' everything into ListBox10. The export button writes ListBox10 to a text file, runs an external
' program on it, waits for it to exit and loads the file back as LibrettoSplit.Libretto. Point
' lookups pass names and results through shared globals, so their call order matters.
Imports System.Windows.Forms
Public Class LibrettoDaDisegno
    ''' <summary>
    ''' The four Mantieni flags choose each section's source: 1 keeps the lines already in
    ''' LibrettoSplit, 0 regenerates them from the drawing. As Integer fields they start at 0, so
    ''' the first calculation regenerates every section.
    ''' </summary>
    Public MantieniRighe8 As Integer
    Public OrientaStazioni As Integer
    Public MantieniRighe7 As Integer
    Public MantieniPoligonali As Integer
    Public MantieniSquadri As Integer
    ''' <summary>
    ''' Hands the assembled field book to an external program and takes back whatever that program
    ''' leaves in the same file; the form stops being topmost while the program runs.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        TopMost = False
        Dim s As String = String.Join(Environment.NewLine, ListBox10.Items.Cast(Of Object).Select(Function(k) k.ToString()))
        ' Overwrites the file rather than appending to it; ASCII encoding turns any non-ASCII
        ' character in the lines into '?'.
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\provviso.txt", s, False, System.Text.Encoding.ASCII)
        Dim pProcess As Process = System.Diagnostics.Process.Start(Application.StartupPath & "\JalraTroLibretti.EXE")
        ' WaitForExit blocks the UI thread, so the form does not repaint until the external
        ' program closes.
        pProcess.WaitForExit()
        ' Only Libretto is replaced here; the list boxes keep showing the old result until
        ' CalcolaLibrettoDaDisegno runs again.
        Pregeo.LibrettoSplit.Libretto = My.Computer.FileSystem.ReadAllText(CartellaJalraTro & "\provviso.txt")
        TopMost = True
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ScattaUnaFoto()
    End Sub

    Private Sub LibrettoDaDisegno_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CalcolaLibrettoDaDisegno()
    End Sub

    ''' <summary>
    ''' Rebuilds every section from scratch on each call; each list box is cleared before it is
    ''' refilled, so repeated calls do not pile up lines.
    ''' </summary>
    Public Sub CalcolaLibrettoDaDisegno()
        Dim RigheFile As Object
        Dim TestoA As String
        Dim TestoB As String
        Dim Indice As Long
        Dim Campi As Object
        Dim UltimoIndice As Long
        Dim Dati As Object
        Dim IndiceB As Long
        Dim Parti As Object
        Dim IndiceRiga As Long
        Dim AltezzaStrumento As Double
        Dim AltezzaPrisma As Double
        Dim Azimut As Double
        Dim Dislivello As Double
        Dim Distanza As Double
        Dim AngoloZenitale As Double
        Dim DistInclinata As Double
        Dim S As String = ""
        ListBox1.Items.Clear()
        ListBox2.Items.Clear()
        ListBox3.Items.Clear()
        ListBox4.Items.Clear()
        ListBox5.Items.Clear()
        ListBox6.Items.Clear()
        ListBox7.Items.Clear()
        ListBox8.Items.Clear()
        ListBox8.Items.Clear()

        ' The loop stops before the last piece of the split, which is the empty string left after
        ' a trailing CRLF; the same pattern is used for every split below.
        Campi = Split(LibrettoSplit.Libretto, vbCrLf)
        For Indice = 0 To UBound(Campi) - 1
            ListBox2.Items.Add(Campi(Indice))
        Next
        ' Runs before the LibrettoSplit fields below are read, so the headers, GPS lines and kept
        ' sections reflect what it leaves there.
        EsplodiLibretto()

        ' CRLFs are stripped so each header fits on one label; these label texts become the first
        ' two lines of ListBox10.
        Label5.Text = Replace(LibrettoSplit.RigaZero, vbCrLf, "")
        Label6.Text = Replace(LibrettoSplit.RigaNove, vbCrLf, "")

        Campi = Split(LibrettoSplit.Righe12GPS, vbCrLf)
        ListBox5.Items.Clear()
        For Indice = 0 To UBound(Campi) - 1
            ListBox5.Items.Add(Campi(Indice))
        Next

        ' Station lines ('1|') come from live points whose name is in station form: three
        ' characters ending in 00, such as 100, or longer names ending in 000, such as 1000. An
        ' empty description is replaced by Note in the Punto array itself, not only in the output.
        For Indice = 0 To PuntoTot - 1
            If Punto(Indice).Eliminato = False And Punto(Indice).Congelato = False Then
                If Punto(Indice).Descrizione = "" Then Punto(Indice).Descrizione = "Note"
                ' Format can produce a comma decimal separator under some cultures, and the
                ' Replace turns it into a dot. Example: HS 1.5 on point 100 with no description
                ' gives 1|100|1.500|Note|.
                If Len(Punto(Indice).Nome) = 3 And Strings.Right(Punto(Indice).Nome, 2) = "00" Then ListBox1.Items.Add(Replace("1" & "|" & Punto(Indice).Nome & "|" & Format(Punto(Indice).HS, "####0.000") & "|" & Punto(Indice).Descrizione & "|", ",", "."))
                If Len(Punto(Indice).Nome) > 3 And Strings.Right(Punto(Indice).Nome, 3) = "000" Then ListBox1.Items.Add(Replace("1" & "|" & Punto(Indice).Nome & "|" & Format(Punto(Indice).HS, "####0.000") & "|" & Punto(Indice).Descrizione & "|", ",", "."))
            End If
        Next

        With Configura
            ' Each live line is turned into station-to-target pairs in ListBox4. Both end names
            ' come from TrovaPuntoDaCoordinate through Configura.X/Y and the shared
            ' PrimoPuntoNome, so the first name is copied into S before the second lookup
            ' overwrites it.
            For Indice = 0 To LineaTot - 1
                If Linea(Indice).Eliminato = False And Linea(Indice).Congelato = False Then
                    .X = Linea(Indice).X1
                    .Y = Linea(Indice).Y1
                    TrovaPuntoDaCoordinate()
                    S = PrimoPuntoNome
                    .X = Linea(Indice).X2
                    .Y = Linea(Indice).Y2
                    TrovaPuntoDaCoordinate()
                    TestoA = PrimoPuntoNome
                    If S <> "" And TestoA <> "" Then
                        If Strings.Right(S, 2) = "00" And Len(S) = 3 Then
                            ListBox4.Items.Add(S & "|" & TestoA)
                            If Strings.Right(TestoA, 3) = "000" And Len(TestoA) > 3 Then ListBox4.Items.Add(TestoA & "|" & S)
                            If Strings.Right(TestoA, 2) = "00" And Len(TestoA) = 3 Then ListBox4.Items.Add(TestoA & "|" & S)
                        ElseIf Strings.Right(S, 3) = "000" And Len(S) > 3 Then
                            ListBox4.Items.Add(S & "|" & TestoA)
                            If Strings.Right(TestoA, 3) = "000" And Len(TestoA) > 3 Then ListBox4.Items.Add(TestoA & "|" & S)
                            If Strings.Right(TestoA, 2) = "00" And Len(TestoA) = 3 Then ListBox4.Items.Add(TestoA & "|" & S)
                        ElseIf Strings.Right(TestoA, 2) = "00" And Len(TestoA) = 3 Then
                            ListBox4.Items.Add(TestoA & "|" & S)
                            If Strings.Right(S, 3) = "000" And Len(S) > 3 Then ListBox4.Items.Add(S & "|" & TestoA)
                            If Strings.Right(S, 2) = "00" And Len(S) = 3 Then ListBox4.Items.Add(S & "|" & TestoA)
                        ElseIf Strings.Right(TestoA, 3) = "000" And Len(TestoA) > 3 Then
                            ListBox4.Items.Add(TestoA & "|" & S)
                            If Strings.Right(S, 3) = "000" And Len(S) > 3 Then ListBox4.Items.Add(S & "|" & TestoA)
                            If Strings.Right(S, 2) = "00" And Len(S) = 3 Then ListBox4.Items.Add(S & "|" & TestoA)
                        End If
                    End If
                End If
            Next
        End With

        ' These passes walk backwards so RemoveAt does not shift items not yet visited; the first
        ' two drop entries whose leading name is not in station form.
        For Indice = ListBox4.Items.Count - 1 To 1 Step -1
            Campi = Split(ListBox4.Items(Indice), "|")
            If Len(Campi(0)) = 3 And Strings.Right(Campi(0), 2) <> "00" Then ListBox4.Items.RemoveAt(Indice)
        Next
        For Indice = ListBox4.Items.Count - 1 To 1 Step -1
            Campi = Split(ListBox4.Items(Indice), "|")
            If Len(Campi(0)) > 3 And Strings.Right(Campi(0), 3) <> "000" Then ListBox4.Items.RemoveAt(Indice)
        Next
        ' An item is removed only when it equals the item just before it, so duplicates are merged
        ' only when they are adjacent.
        For Indice = ListBox4.Items.Count - 1 To 1 Step -1
            If ListBox4.Items(Indice) = ListBox4.Items(Indice - 1) Then ListBox4.Items.RemoveAt(Indice)
        Next

        ' ListBox3 receives each station line followed by '2|name|' placeholders for its targets:
        ' first the partners found through lines, then the numbered points.
        UltimoIndice = ListBox1.Items.Count - 1
        For Indice = 0 To UltimoIndice
            S = ListBox1.Items(Indice)
            ListBox3.Items.Add(S)
            Dati = Split(S, "|")
            S = Dati(1)
            For IndiceB = 0 To ListBox4.Items.Count - 1
                TestoA = ListBox4.Items(IndiceB)
                ' Matching at position 1 together with the trailing '|' ties the pair to this
                ' exact station: 100| does not match an entry that starts with 1000|.
                If InStr(TestoA, S & "|") = 1 Then
                    Campi = Split(TestoA, "|")
                    ListBox3.Items.Add("2" & "|" & Campi(1) & "|")
                End If
            Next
            For IndiceB = 0 To PuntoTot - 1
                If Punto(IndiceB).Eliminato = False And Punto(IndiceB).Congelato = False Then
                    TestoA = Punto(IndiceB).Nome
                    ' Numbered targets have the same name length as the station and lie just above
                    ' it: station 100 takes 101 to 199, station 1000 takes 1001 to 1999. Val reads
                    ' the leading digits of each name.
                    If Len(S) = 3 And Len(TestoA) = 3 Then
                        If Val(TestoA) - Val(S) > 0 And Val(TestoA) - Val(S) < 100 And S <> TestoA Then ListBox3.Items.Add("2" & "|" & TestoA & "|")
                    ElseIf Len(S) > 3 And Len(TestoA) = Len(S) Then
                        If Val(TestoA) - Val(S) > 0 And Val(TestoA) - Val(S) < 1000 And S <> TestoA Then ListBox3.Items.Add("2" & "|" & TestoA & "|")
                    End If
                End If
            Next
        Next

        ' This second pass replaces each placeholder with a computed observation. A '1' line only
        ' looks up the station; the '2' branch reads the station from IndiceSelezionato1, so it
        ' depends on the last '1' line before it, which the build order above places first.
        For Indice = 0 To ListBox3.Items.Count - 1
            S = ListBox3.Items(Indice)
            Campi = Split(S, "|")
            If Campi(0) = "1" Then
                PrimoPuntoNome = Campi(1)
                CercaPrimoPunto()
            ElseIf Campi(0) = "2" Then
                SecondoPuntoNome = Campi(1)
                CercaSecondoPunto()
                PrimoPuntoNome = Punto(IndiceSelezionato1).Nome
                PrimoPuntoX = Punto(IndiceSelezionato1).X1
                PrimoPuntoY = Punto(IndiceSelezionato1).Y1
                PrimoPuntoZ = Punto(IndiceSelezionato1).Z1
                AltezzaStrumento = Punto(IndiceSelezionato1).HS
                SecondoPuntoNome = Punto(IndiceSelezionato2).Nome
                SecondoPuntoX = Punto(IndiceSelezionato2).X1
                SecondoPuntoY = Punto(IndiceSelezionato2).Y1
                SecondoPuntoZ = Punto(IndiceSelezionato2).Z1
                AltezzaPrisma = Punto(IndiceSelezionato2).HP
                ' Azimuth and horizontal distance are read back from Configura.AZCent and
                ' Configura.D after CARPO.
                CARPO(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ, SecondoPuntoX, SecondoPuntoY, SecondoPuntoZ)
                Azimut = Configura.AZCent
                Distanza = Configura.D
                ' Height difference seen from the instrument is Z2 - Z1 - HS + HP. Example: Z1 =
                ' 10, Z2 = 12, HS = 1.50, HP = 1.80 gives 2.30.
                Dislivello = SecondoPuntoZ - PrimoPuntoZ - AltezzaStrumento + AltezzaPrisma
                ' Reuses CARPO in a vertical plane, with horizontal distance as the first
                ' coordinate and height difference as the second, so AZCent then gives the zenith
                ' angle and DistanzaInclinata the slope distance.
                CARPO(0, 0, 0, Distanza, Dislivello, 0)
                AngoloZenitale = Configura.AZCent
                DistInclinata = Configura.DistanzaInclinata
                ' A description that contains !P selects the short form, with azimuth and
                ' horizontal distance only, and the marker is removed from the written
                ' description. Otherwise the line carries azimuth, zenith angle, slope distance,
                ' prism height and description. Angles get four decimals, lengths three.
                If InStr(Punto(IndiceSelezionato2).Descrizione, "!P") > 0 Then
                    S = (Replace("2" & "|" & SecondoPuntoNome & "|" & Format(Azimut, "#####0.0000") & "|" & Format(Distanza, "#####0.000") & "|" & Trim(Replace(Punto(IndiceSelezionato2).Descrizione, "!P", "")) & "|", ",", "."))
                    ' Writing back at the same index keeps ListBox3 in station order.
                    ListBox3.Items(Indice) = S
                Else
                    ' The Replace covers the whole line, so a comma inside the description also
                    ' becomes a dot.
                    S = (Replace("2" & "|" & SecondoPuntoNome & "|" & Format(Azimut, "#####0.0000") & "|" & Format(AngoloZenitale, "#####0.0000") & "|" & Format(DistInclinata, "#####0.000") & "|" & Format(AltezzaPrisma, "####0.000") & "|" & Punto(IndiceSelezionato2).Descrizione & "|", ",", "."))
                    ListBox3.Items(Indice) = S
                End If
            End If
        Next

        ' Riga12 holds the GPS lines followed by the station and observation lines, each ending in
        ' CRLF.
        S = ""
        For Indice = 0 To ListBox5.Items.Count - 1
            S = S & ListBox5.Items(Indice) & vbCrLf
        Next
        For Indice = 0 To ListBox3.Items.Count - 1
            S = S & ListBox3.Items(Indice) & vbCrLf
        Next
        LibrettoSplit.Riga12 = S

        ListBox7.Items.Clear()
        ' The keep branch reads LibrettoSplit.Riga7, and the other branch writes into that same
        ' field.
        If MantieniRighe7 = 1 Then
            ' Righe 7 basate sulla ListBox2 ......
            Campi = Split(LibrettoSplit.Riga7, vbCrLf)
            For Indice = 0 To UBound(Campi) - 1
                ListBox7.Items.Add(Campi(Indice))
            Next
        Else
            ' Righe 7 basate sui contorni nel disegno (escluse poligonali / squadri / livellazioni)....
            S = ""
            ' Each contour other than a polygonal, square or levelling gives a '6|description|'
            ' line and a '7|' line. The count is the UBound of the comma split, which is the
            ' number of commas: with SETTE 'P1,P2,P3,' it is 3, and the trailing comma becomes the
            ' '|' placed before ColoreCatastale.
            For Indice = 0 To SetteTot - 1
                Select Case ContornoSette(Indice).Descrizione
                    Case "POLIGONALE", "SQUADRO", "LIVELLAZIONE_E", "LIVELLAZIONE_M"
                    Case Else
                        S = S & "6|" & ContornoSette(Indice).Descrizione & "|" & vbCrLf
                        Campi = Split(ContornoSette(Indice).SETTE, ",")
                        S = S & "7|" & Trim(UBound(Campi).ToString) & "|" & Replace(ContornoSette(Indice).SETTE, ",", "|") & ContornoSette(Indice).ColoreCatastale & "|" & vbCrLf
                End Select
            Next
            LibrettoSplit.Riga7 = S
            Campi = Split(LibrettoSplit.Riga7, vbCrLf)
            For Indice = 0 To UBound(Campi) - 1
                ListBox7.Items.Add(Campi(Indice))
            Next
        End If

        ListBox8.Items.Clear()
        If MantieniRighe8 = 1 Then
            ' Righe 8 basate sulla ListBox2.....
            Campi = Split(LibrettoSplit.Riga8, vbCrLf)
            For Indice = 0 To UBound(Campi) - 1
                ListBox8.Items.Add(Campi(Indice))
            Next
        Else
            ' Righe 8 basate sui punti fiduciali del disegno...
            S = ""
            For Indice = 0 To PuntoTot - 1
                If Punto(Indice).Eliminato = False And Punto(Indice).Congelato = False And Strings.Left(Punto(Indice).Nome, 2) = "PF" Then
                    TestoA = Punto(Indice).Nome
                    ' A name already contained in the text gathered so far is not looked up again.
                    If InStr(S, TestoA) <= 0 Then
                        Campi = Split(TestoA, "/")
                        TestoB = DrivePregeoProg & "\FIDUCIAL\DATI\" & Campi(2) & ".XPF"
                        ' Dir returns a non-empty name only when the file exists, so a missing
                        ' file is passed over.
                        If Dir(TestoB) <> "" Then
                            Dati = My.Computer.FileSystem.ReadAllText(TestoB)
                            RigheFile = Split(Dati, vbCrLf)
                            For IndiceRiga = 0 To UBound(RigheFile) - 1
                                ' Each file line that contains the point name is split at '--|',
                                ' and its first two pieces become two separate output lines.
                                If InStr(RigheFile(IndiceRiga), TestoA) > 0 Then
                                    Parti = Split(RigheFile(IndiceRiga), "--|")
                                    S = S & Parti(0) & vbCrLf & Parti(1) & vbCrLf
                                End If
                            Next
                        End If
                    End If
                End If
            Next
            ' When no PF data is found, PF and Riga8 keep their previous values and ListBox8 stays
            ' empty.
            If S <> "" Then
                LibrettoSplit.PF = S
                LibrettoSplit.Riga8 = S
                Campi = Split(S, vbCrLf)
                For Indice = 0 To UBound(Campi) - 1
                    ListBox8.Items.Add(Campi(Indice))
                Next
            End If
        End If

        ListBox6.Items.Clear()
        If MantieniPoligonali = 1 Then
            Campi = Split(LibrettoSplit.Poligonali, vbCrLf)
            For Indice = 0 To UBound(Campi) - 1
                ListBox6.Items.Add(Campi(Indice))
            Next
        Else
            S = ""
            For Indice = 0 To SetteTot - 1
                Select Case ContornoSette(Indice).Descrizione
                    Case "POLIGONALE"
                        Campi = Split(ContornoSette(Indice).SETTE, ",")
                        S = S & "3|" & Trim(UBound(Campi).ToString) & "|" & Replace(ContornoSette(Indice).SETTE, ",", "|") & vbCrLf
                End Select
            Next
            LibrettoSplit.Poligonali = S

            Campi = Split(S, vbCrLf)
            For Indice = 0 To UBound(Campi) - 1
                ListBox6.Items.Add(Campi(Indice))
            Next

        End If

        ListBox9.Items.Clear()
        If MantieniSquadri = 1 Then
            Campi = Split(LibrettoSplit.Riga45, vbCrLf)
            For Indice = 0 To UBound(Campi) - 1
                ListBox9.Items.Add(Campi(Indice))
            Next
        Else
            S = ""
            ' Each SQUADRO contour lists at least three names: two base points and the measured
            ' point. The '4|' line takes PrimopuntoD as it stands after the first two lookups, and
            ' the '5|' line uses Configura values read after CercaTerzoPunto and Ruttino, so this
            ' order must be kept.
            For Indice = 0 To SetteTot - 1
                Select Case ContornoSette(Indice).Descrizione
                    Case "SQUADRO"
                        Campi = Split(ContornoSette(Indice).SETTE, ",")
                        PrimoPuntoNome = Campi(0)
                        CercaPrimoPunto()
                        SecondoPuntoNome = Campi(1)
                        CercaSecondoPunto()
                        S = S & "4|" & PrimoPuntoNome & "|" & SecondoPuntoNome & "|0.00" & "|" & PrimopuntoD & "|" & vbCrLf
                        TerzoPuntoNome = Campi(2)
                        CercaTerzoPunto()
                        Ruttino()

                        TestoA = Replace(Format(Configura.D35, "####0.00"), ",", ".")
                        TestoB = Replace(Format(Configura.D15, "####0.00"), ",", ".")

                        ' Both azimuths are taken from the first point, and negative values are
                        ' brought into 0–400 gon by adding a full turn.
                        CARPO(Configura.X1, Configura.Y1, Configura.Z1, Configura.X2, Configura.Y2, Configura.Z2)
                        Dim AzimutSecondo As Double = Configura.AZCent
                        If AzimutSecondo < 0 Then AzimutSecondo = AzimutSecondo + 400

                        CARPO(Configura.X1, Configura.Y1, Configura.Z1, Configura.X3, Configura.Y3, Configura.Z3)
                        Dim AzimutTerzo As Double = Configura.AZCent
                        If AzimutTerzo < 0 Then AzimutTerzo = AzimutTerzo + 400

                        ' After this step the difference between the two azimuths lies between 0
                        ' and 400. Over 200 negates the D35 value, and between 100 and 300 negates
                        ' the D15 value. Example: 50 and 380 give 330, so only D35 is negated; 350
                        ' and 20 give 420 − 350 = 70, so neither is; 50 and 200 give 150, so only
                        ' D15 is.
                        If AzimutTerzo < AzimutSecondo Then AzimutTerzo = AzimutTerzo + 400
                        If AzimutTerzo - AzimutSecondo > 200 Or AzimutTerzo - AzimutSecondo < 0 Then TestoA = "-" & TestoA
                        If AzimutTerzo - AzimutSecondo > 100 And AzimutTerzo - AzimutSecondo < 300 Then TestoB = "-" & TestoB

                        ' The '5|' line writes the D15 value before the D35 value.
                        S = S & "5|" & TerzoPuntoNome & "|" & TestoB & "|" & TestoA & "|" & vbCrLf
                End Select
            Next
            LibrettoSplit.Riga45 = S
            Campi = Split(S, vbCrLf)
            For Indice = 0 To UBound(Campi) - 1
                ListBox9.Items.Add(Campi(Indice))
            Next
        End If

        ' The labels double as toggles (see their Click handlers), so their text reports the
        ' current source of each section.
        If MantieniRighe8 = 0 Then Label9.Text = "Righe 8 da TAF" Else Label9.Text = "Righe 8 da Libretto"
        If MantieniRighe7 = 0 Then Label10.Text = "Righe 7 da Disegno" Else Label10.Text = "Righe 7 da Libretto"
        If MantieniPoligonali = 0 Then Label8.Text = "Poligonali da Disegno" Else Label8.Text = "Poligonali da Libretto"
        If MantieniSquadri = 0 Then Label11.Text = "Squadri da Disegno" Else Label11.Text = "Squadri da Libretto"

        ListBox10.Items.Clear()
        ListBox10.Items.Add(Label5.Text)
        ListBox10.Items.Add(Label6.Text)
        If ListBox5.Items.Count > 0 Then ListBox10.Items.AddRange(ListBox5.Items.Cast(Of Object).ToArray())
        If ListBox6.Items.Count > 0 Then ListBox10.Items.AddRange(ListBox6.Items.Cast(Of Object).ToArray())
        If ListBox3.Items.Count > 0 Then ListBox10.Items.AddRange(ListBox3.Items.Cast(Of Object).ToArray())
        If ListBox9.Items.Count > 0 Then ListBox10.Items.AddRange(ListBox9.Items.Cast(Of Object).ToArray())
        If ListBox7.Items.Count > 0 Then ListBox10.Items.AddRange(ListBox7.Items.Cast(Of Object).ToArray())
        If ListBox8.Items.Count > 0 Then ListBox10.Items.AddRange(ListBox8.Items.Cast(Of Object).ToArray())

    End Sub
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub ToolStripButton3_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        CalcolaLibrettoDaDisegno()
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Menu items set a section's source explicitly and recompute at once; the label clicks below
    ''' toggle the source instead.
    ''' </summary>
    Private Sub Righe8DaDisegnoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Righe8DaDisegnoToolStripMenuItem.Click
        MantieniRighe8 = 0
        CalcolaLibrettoDaDisegno()
    End Sub

    Private Sub Righe8DaLibrettoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Righe8DaLibrettoToolStripMenuItem.Click
        MantieniRighe8 = 1
        CalcolaLibrettoDaDisegno()
    End Sub


    Private Sub ToolStripDropDownButton1_Click(sender As Object, e As EventArgs) Handles ToolStripDropDownButton1.Click

    End Sub

    Private Sub Righe7DaDisegnoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Righe7DaDisegnoToolStripMenuItem.Click
        MantieniRighe7 = 0
        CalcolaLibrettoDaDisegno()
    End Sub

    Private Sub Righe7DaLibrettoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Righe7DaLibrettoToolStripMenuItem.Click
        MantieniRighe7 = 1
        CalcolaLibrettoDaDisegno()
    End Sub

    Private Sub PoligonaliDaLibrettoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PoligonaliDaLibrettoToolStripMenuItem.Click
        MantieniPoligonali = 1
        CalcolaLibrettoDaDisegno()
    End Sub

    Private Sub PoligonaliDaDisegnoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PoligonaliDaDisegnoToolStripMenuItem.Click
        MantieniPoligonali = 0
        CalcolaLibrettoDaDisegno()
    End Sub

    Private Sub Label10_Click(sender As Object, e As EventArgs) Handles Label10.Click
        If MantieniRighe7 = 0 Then
            MantieniRighe7 = 1
        Else
            MantieniRighe7 = 0
        End If
        CalcolaLibrettoDaDisegno()
    End Sub

    Private Sub Label9_Click(sender As Object, e As EventArgs) Handles Label9.Click
        If MantieniRighe8 = 0 Then
            MantieniRighe8 = 1
        Else
            MantieniRighe8 = 0
        End If
        CalcolaLibrettoDaDisegno()
    End Sub

    Private Sub Label8_Click(sender As Object, e As EventArgs) Handles Label8.Click
        If MantieniPoligonali = 0 Then
            MantieniPoligonali = 1
        Else
            MantieniPoligonali = 0
        End If
        CalcolaLibrettoDaDisegno()
    End Sub

    ''' <summary>
    ''' Within this form, this click is the only place that switches the squares source.
    ''' </summary>
    Private Sub Label11_Click(sender As Object, e As EventArgs) Handles Label11.Click
        If MantieniSquadri = 0 Then
            MantieniSquadri = 1
        Else
            MantieniSquadri = 0
        End If
        CalcolaLibrettoDaDisegno()

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim X As Integer
        Dim S As String

        For X = 0 To ListBox7.Items.Count - 1
            S = S & ListBox7.Items(X) & vbCrLf
        Next
        If S <> "" Then Clipboard.SetText(S)
    End Sub

    Private Sub ListBox7_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox7.SelectedIndexChanged

    End Sub
End Class
