' Lets the user choose which layers of the DXF named by FileRemoto feed each kind of drawing
' element, then imports them. The Load handler fills ListBox1 with the distinct layer names of the
' ENTITIES section and ListBox7 with the lines of a .DAT libretto of the same base name. The Label
' handlers copy layers into ListBox2 for lines, ListBox3 for points, ListBox4 for name texts and
' ListBox5 for description texts. ToolStripButton1 rereads the file and runs several passes over
' the same code/value pairs. Configura's X1, Y1 and similar fields serve as scratch between group
' codes. The passes add lines, then points, then write names and descriptions into
' ArchivioEntita.Punto, and finally apply the libretto.
Imports System.ComponentModel

Public Class DXFIN

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ScattaUnaFoto()
    End Sub

    ''' <summary>
    ''' Each pass walks the ENTITIES section two lines at a time, a group code and then its value,
    ''' and relies on StartR landing on a group code line; an entity is complete only when the next
    ''' code 0 arrives, so geometry is emitted at that moment from the values gathered since.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click

        Dim Layer As String = ""
        Dim Layer1 As String
        Dim Layer2 As String
        Dim Layer3 As String
        Dim Layer4 As String


        Dim LayerL As String = "0"

        Dim Libretto As String
        Dim Quota As String = ""

        Dim Nome2 As String
        Dim Riga As Long

        Dim StartR As Long
        Dim EndR As Long

        Dim Fileletto As New List(Of String)
        Dim EntitaCorrente As String = ""


        ' Each list becomes a pipe-delimited string so a layer test is an InStr on "|name|": with
        ' SCH4 and EST in ListBox2, LayerL is "|SCH4|EST|", which contains "|EST|" but not "|ES|",
        ' so partial names never match. An empty list gives "||", which matches only a layer read
        ' as empty.
        Layer1 = "|" & String.Join("|", ListBox3.Items.Cast(Of Object)()) & "|"
        Layer3 = "|" & String.Join("|", ListBox4.Items.Cast(Of Object)()) & "|"
        Layer2 = "|" & String.Join("|", ListBox5.Items.Cast(Of Object)()) & "|"
        Layer4 = "|" & String.Join("|", ListBox6.Items.Cast(Of Object)()) & "|"
        LayerL = "|" & String.Join("|", ListBox2.Items.Cast(Of Object)()) & "|"

        ' The whole file is read into Fileletto first because all the passes below go over the
        ' same lines.
        Dim DXF As New System.IO.StreamReader(FileRemoto)
        Dim nuovariga As String = ""

        '''''''''' Carico il DXF
        Do
            nuovariga = DXF.ReadLine
            If nuovariga IsNot Nothing Then Fileletto.Add(nuovariga)
        Loop Until nuovariga Is Nothing
        DXF.Close()

        'Ricerco le entità
        With Configura

            ' StartR is the line after the ENTITIES value, which in a DXF is the group code of the
            ' first entity's opening 0; without an ENTITIES section it stays 0 and the passes
            ' start from the top of the file.
            For Riga = 0 To Fileletto.Count - 1
                If Trim(Fileletto(Riga)) = "ENTITIES" Then
                    StartR = Riga + 1
                    Exit For
                End If
            Next
            ' EndR is the ENDSEC value line, which has the parity of the ENTITIES line, so
            ' stepping by 2 from StartR stops one line earlier, on the 0 code that opens ENDSEC;
            ' that final code 0 is what flushes the last LINE or POINT. If none is found, EndR
            ' stays 0.
            For Riga = StartR To Fileletto.Count - 1
                If Trim(Fileletto(Riga)) = "ENDSEC" Then
                    EndR = Riga
                    Exit For
                End If
            Next

            '''''''''' Carico la lista dei layers nciclando per tipo di entità

            ' Entità LINEA
            '''''''''''''''
            For Riga = StartR To EndR Step 2

                ' Codes 10/20/30 and 11/21/31 are the two ends of a LINE; they land in Configura's
                ' X1 to Z2, which every pass shares as scratch, so a value missing from one entity
                ' keeps whatever an earlier entity left there.
                Select Case Trim(Fileletto(Riga))

                    Case "0"
                        ' A LINE is added only here, when the next entity's code 0 shows its data
                        ' is complete, and only if the layer last read under code 8 is among the
                        ' line layers.
                        If EntitaCorrente = "LINE" And InStr(LayerL, "|" & Layer & "|") > 0 Then
                            AggiungiLinea(.X1, .Y1, .Z1, .X2, .Y2, .Z2, "", .ColoreDefault, .TratteggioDefault, .SpessoreDefault)
                            EntitaCorrente = ""
                        End If
                        EntitaCorrente = Trim(Fileletto(Riga + 1))

                    Case "8"
                        Layer = Trim(Fileletto(Riga + 1))
                        ' NomeLayer is overwritten on every code 8, so after the pass it holds the
                        ' layer of the last entity in the section.
                        .NomeLayer = Layer

                    Case "62"             ' Colore
                        ' FareColore (non si assegna granchè . la variabile colore è predefinita e copiata da quella del layer
                        Dim valore As String = Trim(Fileletto(Riga + 1))
                        ' Colour numbers 1 to 9 map to named colours; any other value leaves
                        ' ColoreDefault as it was, so a line without its own 62 takes the colour
                        ' of the last entity that had one, and the change stays in Configura after
                        ' the import.
                        Select Case valore
                            Case "1"
                                .ColoreDefault = "Red"
                            Case "2"
                                .ColoreDefault = "Yellow"
                            Case "3"
                                .ColoreDefault = "Green"
                            Case "4"
                                .ColoreDefault = "LightBlue"
                            Case "5"
                                .ColoreDefault = "Blue"
                            Case "6"
                                .ColoreDefault = "Magenta"
                            Case "7"
                                .ColoreDefault = "Black"
                            Case "8"
                                .ColoreDefault = "Gray"
                            Case "9"
                                .ColoreDefault = "LightGray"

                            Case Else
                        End Select

                    Case "10"
                        ' Val reads the number with a dot decimal whatever the system culture and
                        ' gives 0 for text it cannot parse.
                        .X1 = Val(Fileletto(Riga + 1))

                    Case "20"
                        .Y1 = Val(Fileletto(Riga + 1))

                    Case "30"
                        .Z1 = Val(Fileletto(Riga + 1))

                    Case "11"
                        .X2 = Val(Fileletto(Riga + 1))

                    Case "21"
                        .Y2 = Val(Fileletto(Riga + 1))

                    Case "31"
                        .Z2 = Val(Fileletto(Riga + 1))
                End Select
            Next

            '''''''''  CICLO X ENTITA PUNTO

            For Riga = StartR To EndR Step 2

                ' Points use the same flush-on-next-code-0 scheme as lines; only 10/20/30 are
                ' read, so a POINT without a 30 code gets whatever Z1 the previous entity left.
                Select Case Trim(Fileletto(Riga))

                    Case "0"
                        If EntitaCorrente = "POINT" And InStr(Layer1, "|" & Layer & "|") > 0 Then
                            ' Points are added with an empty name; the TEXT passes below fill in
                            ' names and descriptions afterwards.
                            .Nome = ""
                            AggiungiPunto(.Nome, .X1, .Y1, .Z1, "", "DADXF")
                        End If
                        EntitaCorrente = Trim(Fileletto(Riga + 1))

                    Case "8"
                        Layer = Trim(Fileletto(Riga + 1))

                    Case "10"
                        .X1 = Val(Fileletto(Riga + 1))

                    Case "20"
                        .Y1 = Val(Fileletto(Riga + 1))

                    Case "30"
                        .Z1 = Val(Fileletto(Riga + 1))

                End Select
            Next

            ' E' qui si fa il ciclo in cui si sostituiscono i nomi

            Tuttinomi.Items.Clear()
            ' Ciclo x il lavoro 
            For Riga = StartR To EndR Step 2

                ' First name pass: a TEXT on a name layer is matched to a point by
                ' IlPiuVicinoCoordinateCoincidenti, called with no arguments once X1 and Y1 hold
                ' the text's codes 10 and 20; the index comes back in IndiceSelezionato, and a
                ' negative value leaves the text unused.
                Select Case Trim(Fileletto(Riga))

                    Case "0"
                        EntitaCorrente = Trim(Fileletto(Riga + 1))

                    Case "8"
                        Layer = Trim(Fileletto(Riga + 1))

                    Case "10"
                        .X1 = Val(Fileletto(Riga + 1))

                    Case "20"
                        .Y1 = Val(Fileletto(Riga + 1))

                    Case "1"
                        Nome2 = Trim(Fileletto(Riga + 1))
                        ' Identifico il punto nel layer dei nomi X agganciare il nome
                        If EntitaCorrente = "TEXT" And InStr(Layer3, "|" & Layer & "|") > 0 Then

                            ' Tuttinomi records names already placed. FindString matches any item
                            ' that begins with the given text, ignoring case, so a name is also
                            ' skipped when it is the start of one already placed, such as P1 after
                            ' P12.
                            If Tuttinomi.FindString(Nome2) < 0 Then

                                IlPiuVicinoCoordinateCoincidenti()
                                If IndiceSelezionato >= 0 Then
                                    ArchivioEntita.Punto(IndiceSelezionato).Nome = Nome2
                                    Tuttinomi.Items.Add(Nome2)
                                End If

                            End If
                            ' Clearing EntitaCorrente makes any further code 1 of the same entity
                            ' fail the TEXT test, so one text yields at most one name.
                            EntitaCorrente = ""
                        End If

                End Select
            Next

            ' Il secondo ciclo per il lavoro con i nomi  nel libretto.

            For Riga = StartR To EndR Step 2

                ' Second name pass, using IlPiuVicinoCoordinate. Names go into Tuttinomi wrapped
                ' in pipes, so the lookup is an exact case-insensitive match: "|P1|" is not the
                ' start of "|P12|". Entries from the first pass are unwrapped and never match, so
                ' texts named there are tried again here.
                Select Case Trim(Fileletto(Riga))

                    Case "0"
                        EntitaCorrente = Trim(Fileletto(Riga + 1))

                    Case "8"
                        Layer = Trim(Fileletto(Riga + 1))

                    Case "10"
                        .X1 = Val(Fileletto(Riga + 1))

                    Case "20"
                        .Y1 = Val(Fileletto(Riga + 1))

                    Case "1"
                        Nome2 = Trim(Fileletto(Riga + 1))
                        ' Identifico il punto nel layer dei nomi X agganciare il nome
                        If EntitaCorrente = "TEXT" And InStr(Layer3, "|" & Layer & "|") > 0 Then

                            If Tuttinomi.FindString("|" & Nome2 & "|") < 0 Then
                                IlPiuVicinoCoordinate()

                                If IndiceSelezionato >= 0 Then
                                    ArchivioEntita.Punto(IndiceSelezionato).Nome = Nome2
                                    Tuttinomi.Items.Add("|" & Nome2 & "|")

                                End If
                                ' EntitaCorrente is cleared here only when the name was not yet
                                ' placed, whether or not a point was found.
                                EntitaCorrente = ""
                            End If
                        End If

                End Select
            Next

            For Riga = StartR To EndR Step 2

                ' Description pass: each TEXT on a description layer goes to the point
                ' IlPiuVicinoCoordinateAssoluto picks, with no check for repeats, so when several
                ' texts reach the same point the last one in the file wins.
                Select Case Trim(Fileletto(Riga))

                    Case "0"
                        EntitaCorrente = Trim(Fileletto(Riga + 1))

                    Case "8"
                        Layer = Trim(Fileletto(Riga + 1))

                    Case "10"
                        .X1 = Val(Fileletto(Riga + 1))

                    Case "20"
                        .Y1 = Val(Fileletto(Riga + 1))

                    Case "1"
                        Libretto = Trim(Fileletto(Riga + 1))

                        'Identifico il punto nel layer delle Quote per agganciare con il Nome oramai sistemato il testo
                        If EntitaCorrente = "TEXT" And InStr(Layer2, "|" & Layer & "|") > 0 Then
                            IlPiuVicinoCoordinateAssoluto()
                            If IndiceSelezionato >= 0 Then
                                ArchivioEntita.Punto(IndiceSelezionato).Descrizione = Libretto
                            End If

                        End If

                End Select
            Next


            ' Caricamento del file libretto
            LibrettoSplit.Libretto = ""
            ' Dir returns an empty string when the file is missing, so the libretto is loaded only
            ' if a .DAT with the DXF's base name exists; otherwise LibrettoSplit.Libretto stays
            ' empty.
            If Dir(System.IO.Path.ChangeExtension(FileRemoto, "DAT")) <> "" Then

                LibrettoSplit.Libretto = My.Computer.FileSystem.ReadAllText(System.IO.Path.ChangeExtension(FileRemoto, "DAT"))
                ' carica le descrizioni da Libretto con gestione delle H spostate
                If CheckBox1.Checked Then DescrizioneDaLibretto()
                ' Carica le HPS da libretto ( se spostate non funziona )
                If CheckBox2.Checked Then HPSDaLibretto()


            End If


            ZoomTuttoSiNo = 1
            RigeneraTutto()

        End With
        ' The form disposes itself once the import is done, so each import needs a new instance of
        ' the form.
        MyBase.Dispose()

    End Sub

    ''' <summary>
    ''' Layers are collected only from code 8 values inside ENTITIES, so layers that hold no
    ''' entities are not offered.
    ''' </summary>
    Private Sub DXFIN_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim Riga As Long
        Dim Layer As String = ""
        Dim LayerN As String

        Dim Fileletto As New List(Of String)
        Dim Nuovariga As String = ""

        Dim StartR As Long
        Dim EndR As Long
        Dim gio As Object

        '''''''''' Carico il DXF
        Dim DXF As New System.IO.StreamReader(FileRemoto)
        Do
            Nuovariga = DXF.ReadLine
            If Nuovariga IsNot Nothing Then Fileletto.Add(Nuovariga)
        Loop Until Nuovariga Is Nothing
        DXF.Close()

        'Ricerco le entità
        With Configura

            For Riga = 0 To Fileletto.Count - 1
                If Trim(Fileletto(Riga)) = "ENTITIES" Then
                    StartR = Riga + 1
                    Exit For
                End If
            Next
            For Riga = StartR To Fileletto.Count - 1
                If Trim(Fileletto(Riga)) = "ENDSEC" Then
                    EndR = Riga
                    Exit For
                End If
            Next

            ' Carico la lista dei layers nciclando per tipo di entità


            Layer = ""

            For Riga = StartR To EndR Step 2

                LayerN = Fileletto(Riga)
                If Trim(LayerN) = "8" Then
                    LayerN = Trim(Fileletto(Riga + 1))
                    ' Layer is a CrLf-separated list; prefixing a CrLf lets the first name match
                    ' too, and the CrLf on both sides keeps a name from matching inside a longer
                    ' one, such as EST inside WEST. Each name is added once, in order of first
                    ' appearance.
                    If InStr(vbCrLf & Layer, vbCrLf & LayerN & vbCrLf) < 1 Then
                        Layer = Layer & LayerN & vbCrLf
                    End If

                End If

            Next

            Label2.Text = FileRemoto

            ListBox1.Items.Clear()

            ' Layer ends with a CrLf, so Split yields one trailing empty element, which the loop
            ' skips by stopping at UBound - 1; with no layers gio holds only that element, UBound
            ' is 0 and the list stays empty.
            gio = Split(Layer, vbCrLf)

            For Riga = 0 To UBound(gio) - 1
                ListBox1.Items.Add(gio(Riga))
            Next

        End With


        ' ToolStripButton3 uses the number of these libretto lines to decide whether to check
        ' CheckBox1.
        If Dir(System.IO.Path.ChangeExtension(FileRemoto, "DAT")) <> "" Then


            Dim RigheDAT() As String = System.IO.File.ReadAllLines(System.IO.Path.ChangeExtension(FileRemoto, "DAT"))
            ListBox7.Items.Clear()
            For Each li As String In RigheDAT
                ListBox7.Items.Add(li)
            Next

        End If


    End Sub

    ''' <summary>
    ''' Reads LWPOLYLINE vertices on the layers in LayerL into ListBox1, which is cleared and reused
    ''' as a work list, then turns them into polylines. Lines are split on CrLf only, so a file with
    ''' bare LF endings becomes a single element and no pair is found.
    ''' </summary>
    Sub PolilineedaDaDX()
        ' Entità POLILINEA
        ''''''''''''''''''
        Dim Layer As String
        Dim EntitaCorrente As String

        ' Layer names are matched as " NAME " against this space-delimited list, so partial names
        ' do not match.
        Dim LayerL As String = " RC RT RP NC VC VT VP "

        Dim ValoreDoppio As String
        Dim ValoreCodice As String
        Dim Fileletto As Object
        Dim Contaletto As Long

        Dim X As String
        Dim Y As String
        Dim ElencoTestoFinestreCoordinate As String

        ListBox1.Items.Clear()
        ListBox3.Items.Clear()
        ListBox6.Items.Clear()

        Dim vuoto = My.Computer.FileSystem.ReadAllText(System.IO.Path.ChangeExtension(FileRemoto, "DXF"))
        Fileletto = Split(vuoto, vbCrLf)

        Dim VersioneDXF As String = "1014"
        ' In prima battuta prendo l'intestazione per avere la versione
        For Contaletto = 0 To UBound(Fileletto) - 1 Step 2
            ' The header holds 9, $ACADVER, 1 and then the version string, such as AC1015; the
            ' check runs on value lines, and Mid from the third character of the line two further
            ' on keeps the digits, giving 1015. Without $ACADVER the default 1014 is kept and the
            ' warning below appears.
            If InStr(Trim(Fileletto(Contaletto + 1)), "$ACADVER") > 0 Then
                ' Se trovo la definizione di versione
                VersioneDXF = Mid(Fileletto(Contaletto + 3), 3)
                Exit For
            End If
        Next

        ' The version only triggers a warning; the read goes on in every case.
        If Val(VersioneDXF) < 1015 Then
            MsgBox("La versione del file DXF '" & VersioneDXF & "' potrebbe essere non compatibile!" & vbCrLf & _
                   "Utilizzare versioni LT2000 o 2000 o più recenti !!!")
        End If

        ' Stopping at UBound - 2 keeps Contaletto + 1 in range.
        For Contaletto = 0 To UBound(Fileletto) - 2 Step 2

            ValoreCodice = Trim(Fileletto(Contaletto))
            ValoreDoppio = Trim(Fileletto(Contaletto + 1))
            ' Sequeza di AGGIUNTA delle ENTITà
            If InStr(UCase(ValoreDoppio), ".PNG") > 0 Then ListBox6.Items.Add(ValoreDoppio)

            Select Case ValoreCodice

                ' Se incontra ZERO metto il contenuto in ENTITYC (Entità Corrente)
                Case Is = "0"
                    EntitaCorrente = ValoreDoppio

                Case Is = "1"
                    If EntitaCorrente = "MTEXT" And Layer = "DESCRIZIONI" Then
                    End If

                    ' Se incontra 8 metto il layer Nella entità corrente 
                Case Is = "8"
                    Layer = ValoreDoppio
                    ' Metto le entità raccolte nella Listbox
                    If EntitaCorrente = "LWPOLYLINE" And InStr(LayerL, " " & UCase(ValoreDoppio) & " ") > 0 Then

                        ListBox1.Items.Add(EntitaCorrente)
                        If Layer = "RC" Then
                        End If

                        ListBox1.Items.Add("Layer : " & Layer)
                        If Layer = "RC" Then
                        End If

                    End If

                Case Is = "10"
                    ' variabile valore = X attende il Codice 20 
                    X = Trim(Replace(Format(Val(ValoreDoppio), "########0.00"), ",", "."))

                    ' Codice 20
                    ' Ed Aggiungo l'elemento
                Case Is = "20"
                    Y = Trim(Replace(Format(Val(ValoreDoppio), "########0.00"), ",", "."))

                    If EntitaCorrente = "LWPOLYLINE" And InStr(LayerL, " " & UCase(Layer) & " ") > 0 Then

                        ' Each vertex is stored Y first, as |Y|X|.
                        ListBox1.Items.Add("|" & Y & "|" & X & "|")
                        If Layer = "RC" Then
                            ElencoTestoFinestreCoordinate = ElencoTestoFinestreCoordinate & "|" & Y & "|" & X & "|" & vbCrLf
                        End If
                    End If
            End Select
        Next


        ' Each LWPOLYLINE of those layers becomes a polyline of the drawing, "x=y," per vertex as
        ' AggiungiPolilinea stores them.
        Dim SETTE As String = ""
        For Each Riga As String In ListBox1.Items
            If Riga = "LWPOLYLINE" Then
                ' A polyline is flushed at the next marker, and once more after the loop for the
                ' last one, only with at least two vertices: "10.00=20.00,30.00=40.00," splits
                ' into three parts, UBound 2, while a single vertex gives UBound 1 and is dropped.
                If UBound(Split(SETTE, ",")) > 1 Then AggiungiPolilinea(SETTE)
                SETTE = ""
            ElseIf Riga.StartsWith("|") Then
                ' "|20.00|10.00|" splits into "", "20.00", "10.00", "", so index 2 is X and index
                ' 1 is Y, giving "10.00=20.00,"; "Layer : " lines match neither branch and are
                ' ignored.
                SETTE = SETTE & Split(Riga, "|")(2) & "=" & Split(Riga, "|")(1) & ","
            End If
        Next
        If UBound(Split(SETTE, ",")) > 1 Then AggiungiPolilinea(SETTE)
    End Sub


    Private Sub Label10_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Label3, Label4, Label6, Label5 and Label12 copy the layer selected in ListBox1 into
    ''' ListBox3, ListBox4, ListBox5, ListBox6 and ListBox2 respectively, doing nothing without a
    ''' selection or when the layer is already there.
    ''' </summary>
    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click
        Dim c As Integer = ListBox1.SelectedIndex
        If c < 0 Then Exit Sub
        If ListBox3.Items.Contains(ListBox1.Items(c)) Then Exit Sub
        ListBox3.Items.Add(ListBox1.Items(c))
    End Sub

    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click
        Dim c As Integer = ListBox1.SelectedIndex
        If c < 0 Then Exit Sub
        If ListBox4.Items.Contains(ListBox1.Items(c)) Then Exit Sub
        ListBox4.Items.Add(ListBox1.Items(c))
    End Sub

    Private Sub Label9_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Label6_Click(sender As Object, e As EventArgs) Handles Label6.Click
        Dim c As Integer = ListBox1.SelectedIndex
        If c < 0 Then Exit Sub
        If ListBox5.Items.Contains(ListBox1.Items(c)) Then Exit Sub
        ListBox5.Items.Add(ListBox1.Items(c))
    End Sub

    Private Sub Label5_Click(sender As Object, e As EventArgs) Handles Label5.Click
        Dim c As Integer = ListBox1.SelectedIndex
        If c < 0 Then Exit Sub
        If ListBox6.Items.Contains(ListBox1.Items(c)) Then Exit Sub
        ListBox6.Items.Add(ListBox1.Items(c))
    End Sub

    Private Sub Label12_Click(sender As Object, e As EventArgs) Handles Label12.Click
        Dim c As Integer = ListBox1.SelectedIndex
        If c < 0 Then Exit Sub
        If ListBox2.Items.Contains(ListBox1.Items(c)) Then Exit Sub
        ListBox2.Items.Add(ListBox1.Items(c))
    End Sub

    ''' <summary>
    ''' Label7, Label8 and Label9 replace ListBox2, ListBox3 and ListBox4 with every layer of
    ''' ListBox1.
    ''' </summary>
    Private Sub Label7_Click(sender As Object, e As EventArgs) Handles Label7.Click
        ' tutti i layer 
        ListBox2.Items.Clear()
        For Each lay As Object In ListBox1.Items
            ListBox2.Items.Add(lay)
        Next
    End Sub

    Private Sub Label8_Click(sender As Object, e As EventArgs) Handles Label8.Click
        ListBox3.Items.Clear()
        For Each lay As Object In ListBox1.Items
            ListBox3.Items.Add(lay)
        Next
    End Sub

    Private Sub Label9_Click_1(sender As Object, e As EventArgs) Handles Label9.Click
        ListBox4.Items.Clear()
        For Each lay As Object In ListBox1.Items
            ListBox4.Items.Add(lay)
        Next
    End Sub

    ''' <summary>
    ''' Preset: points on PUNTI, names on NOMEP, lines on SCH4 and EST, text heights 10. CheckBox1
    ''' is checked when the libretto has more than five lines; a change to checked raises
    ''' CheckedChanged, which empties ListBox5.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        ListBox3.Items.Clear()
        ListBox3.Items.Add("PUNTI")
        ListBox4.Items.Clear()
        ListBox4.Items.Add("NOMEP")
        Configura.HQuotaDefault = 10
        Configura.HNomeDefault = 10
        Configura.HDescrizioneDefault = 10

        ListBox2.Items.Clear()
        ListBox2.Items.Add("SCH4")
        ListBox2.Items.Add("EST")
        If ListBox7.Items.Count > 5 Then
            CheckBox1.Checked = True
            CheckBox1.Checked = True
            CheckBox1.Checked = True
        Else
            CheckBox1.Checked = False
            CheckBox1.Checked = False
            CheckBox1.Checked = False
        End If


    End Sub

    ''' <summary>
    ''' Clears every layer choice; ListBox1 and ListBox7 keep their content.
    ''' </summary>
    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        ListBox2.Items.Clear()
        ListBox3.Items.Clear()
        ListBox4.Items.Clear()
        ListBox5.Items.Clear()
        ListBox6.Items.Clear()
    End Sub

    Private Sub ListBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox2.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Double-clicking an entry removes it from its list; ListBox3 to ListBox6 behave the same way.
    ''' </summary>
    Private Sub ListBox2_DoubleClick(sender As Object, e As EventArgs) Handles ListBox2.DoubleClick
        If ListBox2.SelectedIndex >= 0 Then ListBox2.Items.RemoveAt(ListBox2.SelectedIndex)
    End Sub

    Private Sub ListBox6_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox6.SelectedIndexChanged

    End Sub

    Private Sub ListBox6_DoubleClick(sender As Object, e As EventArgs) Handles ListBox6.DoubleClick
        If ListBox6.SelectedIndex >= 0 Then ListBox6.Items.RemoveAt(ListBox6.SelectedIndex)
    End Sub

    Private Sub ListBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox3.SelectedIndexChanged
    End Sub

    Private Sub ListBox3_DoubleClick(sender As Object, e As EventArgs) Handles ListBox3.DoubleClick
        If ListBox3.SelectedIndex >= 0 Then ListBox3.Items.RemoveAt(ListBox3.SelectedIndex)
    End Sub

    Private Sub ListBox4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox4.SelectedIndexChanged
    End Sub

    Private Sub ListBox4_DoubleClick(sender As Object, e As EventArgs) Handles ListBox4.DoubleClick
        If ListBox4.SelectedIndex >= 0 Then ListBox4.Items.RemoveAt(ListBox4.SelectedIndex)
    End Sub

    Private Sub ListBox5_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox5.SelectedIndexChanged
    End Sub

    Private Sub ListBox5_DoubleClick(sender As Object, e As EventArgs) Handles ListBox5.DoubleClick
        If ListBox5.SelectedIndex >= 0 Then ListBox5.Items.RemoveAt(ListBox5.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Checking CheckBox1 empties the description layers, so unless some are added again the
    ''' description pass of the import matches no text.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked Then ListBox5.Items.Clear()
    End Sub

    Private Sub DXFIN_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing


    End Sub
End Class
