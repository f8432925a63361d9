' Calculates points on a circular arc or full circle, with angles in gon where 400 is a full turn,
' and turns them into a numbered point-and-line file. Button3, Button1 and Button2 each start from
' a different given value (point count, Freccia or chord), so each derives the missing chord or
' Freccia differently. Each one reads the text boxes through AssegnaValori first. Calcola then
' fills the step angle, point count and lengths, Visualizza writes them back, and GeneraLibretto8
' lists the records ProduciEMP builds. The public fields are the state shared between these steps,
' so ProduciEMP uses the last calculation rather than the current box text. Form5_Load reads the
' thirteen box values from a pipe-separated file, and Form5_Closing rewrites it.
Imports System.ComponentModel

Public Class Form5

    ''' <summary>
    ''' The Temp fields hold the current calculation, with lengths in box units and angles in gon;
    ''' AssegnaValori loads them from the boxes and the button handlers and Calcola overwrite them.
    ''' </summary>
    Public TempRaggio As Double

    Public TempFreccia As Double

    Public TempCorda As Double

    Public TempCalcolo1 As Double

    Public TempAngoloAlCentro As Double

    Public TempAngoloSotteso As Double

    Public TempLunghezzaArco As Double

    Public TempLunghezzaArcoPiccolo As Double
    ''' <summary>
    ''' Number of equal steps along the arc; a full circle has this many points, an arc one more.
    ''' </summary>
    Public TempNumeroPunti As Long
    Public TempLunghezza As Double

    ''' <summary>
    ''' NC and EC are filled from TextBox10 and TextBox11, and ProduciEMP places every arc point at
    ''' TempRaggio from this north/east pair.
    ''' </summary>
    Public NC As Double

    Public EC As Double

    ''' <summary>
    ''' NI and EI are filled from TextBox13 and TextBox12 and are used only to derive AZIMUT.
    ''' </summary>
    Public NI As Double

    Public EI As Double
    ''' <summary>
    ''' Direction in radians from the NC/EC pair to the NI/EI pair, measured from north towards
    ''' east; point 1 is placed on it.
    ''' </summary>
    Public AZIMUT As Double
    ''' <summary>
    ''' Text of the point file last built by ProduciEMP, shared by the list view and the file
    ''' export.
    ''' </summary>
    Public calcoloPunti As String

    ''' <summary>
    ''' RC is 200/π and turns radians into gon; CR is π/200 and turns gon into radians, so 50 gon *
    ''' CR = 0.7854 rad.
    ''' </summary>
    Public RC As Double = 63.66197723675813, CR As Double = 0.015707963267948967
    Private Sub Form5_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Parametri As String = "1.4500|230.0000|0.0236|0.5210|23.0000|10|5.2386|0.5239|1.4264||||1|"

        ' Writes default values on first use so that the read below finds a file.
        If Dir(CartellaJalraTro & "\risorse\puntiinarco.txt") = "" Then
            My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\risorse\puntiinarco.txt", Parametri, False, System.Text.Encoding.ASCII)
        End If
        Parametri = My.Computer.FileSystem.ReadAllText(CartellaJalraTro & "\risorse\puntiinarco.txt")
        Dim risp
        ' The extra separators give elements for indices 0 to 12 even when the saved file has
        ' fewer fields; the order matches what Form5_Closing writes.
        risp = Split(Parametri & "||||||||||||||||||||||||", "|")
        TextBox1.Text = risp(0)
        TextBox2.Text = risp(1)
        TextBox3.Text = risp(2)
        TextBox4.Text = risp(3)
        TextBox5.Text = risp(4)
        TextBox6.Text = risp(5)
        TextBox7.Text = risp(6)
        TextBox8.Text = risp(7)
        TextBox9.Text = risp(8)
        TextBox10.Text = risp(9)
        TextBox11.Text = risp(10)
        TextBox12.Text = risp(11)
        TextBox13.Text = risp(12)
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        Me.Close()
    End Sub

    Private Sub Label9_Click(sender As Object, e As EventArgs) Handles Label9.Click
        MsgBox("Distanza = distanza ortogonale tra il Centro dell'Arco e la Corda.")

    End Sub

    Private Sub Label8_Click(sender As Object, e As EventArgs) Handles Label8.Click
        MsgBox("Lunghezza alla Corda = Lunghezza dell'Arco a cui sottende la Corda.")

    End Sub

    Private Sub Label5_Click(sender As Object, e As EventArgs) Handles Label5.Click
        MsgBox("Angolo alla Corda = Misura dell'Angolo sotteso alla Corda.")

    End Sub

    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click
        MsgBox("Corda = Distanza tra due Punti sulla Corconferenza.")

    End Sub


    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click
        MsgBox("Freccia o Saetta = Distanza tra il punto medio dell'Arco e il punto medio della Corda sottesa" & vbCrLf &
               "Altezza del segmento circolare.")
    End Sub


    Private Sub Label6_Click(sender As Object, e As EventArgs) Handles Label6.Click
        MsgBox("Numero Punti Totali= Numero Punti sulla Circonferenza/Arco compresi gli estremi dell'Arco.")

    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click
        MsgBox("Raggio = Raggio del Cerchio o Arco.")

    End Sub
    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click
        MsgBox("Angolo al Centro = Angolo al Centro del Cerchio o dell'Arco.")

    End Sub

    Private Sub Label7_Click(sender As Object, e As EventArgs) Handles Label7.Click
        MsgBox("Lunghezza Arco/Cerchio = Lunghezza dell'Arco o circonferenza del Cerchio.")
    End Sub

    Private Sub Label13_Click(sender As Object, e As EventArgs) Handles Label13.Click
        MsgBox("Inserire la coordinata Nord di un Punto sulla direzione di inizio dell'Arco." & vbCrLf &
               "Ininfluente nel caso di un Cerchio.")
    End Sub

    Private Sub TextBox11_TextChanged(sender As Object, e As EventArgs) Handles TextBox11.TextChanged

    End Sub

    Private Sub Label11_Click(sender As Object, e As EventArgs) Handles Label11.Click
        MsgBox("Inserire la coordinata Est del Centro dell'Arco o Cerchio per inquadramento.")
    End Sub

    Private Sub Label12_Click(sender As Object, e As EventArgs) Handles Label12.Click
        MsgBox("Inserire la coordinata Est di un Punto sulla direzione di inizio dell'Arco." & vbCrLf &
               "Ininfluente nel caso di un Cerchio.")
    End Sub

    Private Sub Label10_Click(sender As Object, e As EventArgs) Handles Label10.Click
        MsgBox("Inserire la coordinata Nord del Centro dell'Arco o Cerchio per inquadramento.")
    End Sub

    Private Sub Label14_Click(sender As Object, e As EventArgs) Handles Label14.Click
        Dim testo As String = "Calcolo Punti in Arco/Cerchio " &
                              "Calcola un determinato numero di Punti sulla circonferenza in funzione di alcuni parametri opzionali: Corda, Freccia." & vbCrLf &
                              "Si devono inserire obbligatoriamente Raggio e Angolo di curvatura. Per il Cerchio = 400." & vbCrLf &
                              "Poi si può inserire la Freccia oppure la Corda e selezionare ''Calcola''. Verrà calcolato il numero di punti relativo. Per ottenere il numero di corde uguali sarà necessario cliccare su calcola relativo a Numero Punti." & vbCrLf &
                              "Per inquadrare i Punti calcolati inserire le coordinate del Centro del Cerchio/Arco e, per l'arco, il Punto di inizio o un Punto sulla direzione."

        ' The help text also goes to the clipboard.
        Clipboard.SetText(testo)
        MsgBox(testo)
    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub Label15_Click(sender As Object, e As EventArgs) Handles Label15.Click
        Dim testo As String = Clipboard.GetText()
        Dim risp
        risp = Split(testo, "|")
        ' Takes the third and fourth fields of INFO_PUNTO text as east and north of the centre, so
        ' the clipboard text needs at least four fields.
        If risp(0) = "INFO_PUNTO" Then
            TextBox11.Text = risp(2)
            TextBox10.Text = risp(3)
        End If
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        GeneraLibretto8()
    End Sub

    Sub GeneraLibretto8()
        ' If ProduciEMP stops on a count below 1, calcoloPunti keeps its previous text, and the
        ' list shows that.
        ProduciEMP()
        ListBox1.Items.Clear()
        Dim tt
        tt = Split(calcoloPunti, vbCrLf)
        ListBox1.Items.AddRange(tt)
    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        ScattaUnaFoto()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ProduciEMP()
        Dim Parametri As String
        Parametri = calcoloPunti
        ' The viewer receives the path of the file just written as its argument.
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\temp\silos.EMP", Parametri, False, System.Text.Encoding.ASCII)
        Process.Start(Application.StartupPath & "\JalraTroVisualizza.exe", CartellaJalraTro & "\temp\silos.EMP")
    End Sub

    Sub ProduciEMP()
        '0|AUTOALLESTITO|0|0|0|0|0|0|0|0|
        '8|1|563147.783|5123248.229|
        '8|2|563172.269|5123190.368|
        '7|1|2|NC|
        '1|1|1|
        '6|INQUADRAMENTO|563172.269|5123190.368|1|0|0|0|

        Dim a As Long
        Dim x As Double
        Dim y As Double
        Dim s1 As String = ""
        Dim vs7 As String
        Dim vs
        Dim n9 As Long
        Dim nArco As Long
        Dim testo As String
        ' The check reads TextBox6, but the loops count with TempNumeroPunti, so a call straight
        ' from ToolStripButton1 lays out the last calculation.
        If Val(TextBox6.Text) < 1 Then
            MsgBox("Numero punti da creare < 1 !" & vbCrLf & "No digo altro!")
            Exit Sub
        Else

            ' Header record that every file starts with.
            testo = "0|AUTOALLESTITO|0|0|0|0|0|0|0|0|" & vbCrLf
            ' An arc ends on its last step, so it gets one point more than its step count.
            nArco = TempNumeroPunti
            If TempAngoloAlCentro < 400 Then nArco = TempNumeroPunti + 1
            For a = 0 To nArco - 1
                ' Point a sits a step angles past AZIMUT; sine gives the east offset and cosine
                ' the north offset, so angles run clockwise from north. For a 100 gon arc in 4
                ' steps, points 1 to 5 lie at 0, 25, 50, 75 and 100 gon.
                x = EC + TempRaggio * Math.Sin(TempAngoloSotteso * CR * a + AZIMUT)
                y = NC + TempRaggio * Math.Cos(TempAngoloSotteso * CR * a + AZIMUT)
                ' Point record 8|number|north|east|, with locale decimal commas turned into dots.
                testo = testo & "8|" & Format(a + 1, "###") & "|" &
                                Replace(Format(y, "#########0.000"), ",", ".") & "|" &
                                Replace(Format(x, "#########0.000"), ",", ".") & "|" & vbCrLf
            Next
            ' An arc also gets the centre as the point after its last arc point. A full circle does not.
            If TempAngoloAlCentro < 400 Then
                testo = testo & "8|" & Format(nArco + 1, "###") & "|" &
                                Replace(Format(NC, "#########0.000"), ",", ".") & "|" &
                                Replace(Format(EC, "#########0.000"), ",", ".") & "|" & vbCrLf
            End If
            ' Vertex list 1|2|...|nArco| that the 7 records below join in order.
            For a = 0 To nArco - 1
                s1 = s1 & Format(a + 1, "###") & "|"
            Next
            ' A full circle repeats point 1 at the end to close the ring, so its vertex count is
            ' TempNumeroPunti + 1; an arc uses nArco.
            If TempAngoloAlCentro = 400 Then
                s1 = s1 & "1|"
                vs7 = "7|" & Format(TempNumeroPunti + 1, "###") & "|"
            Else
                vs7 = "7|" & Format(nArco, "###") & "|"
            End If
            vs = Split(s1, "|")
            n9 = 0
            s1 = ""
            ' The split leaves an empty element after the last separator, hence UBound - 1. Every
            ' tenth vertex closes the record with NC and opens a continuation 7|0|. A 12-point
            ' circle gives 7|13|1|...|10|NC| then 7|0|11|12|1|NC|.
            For a = 0 To UBound(vs) - 1
                vs7 = vs7 & vs(a) & "|"
                n9 = n9 + 1
                If n9 = 10 Then
                    vs7 = vs7 & "NC|" & vbCrLf
                    s1 = s1 & vs7
                    vs7 = "7|0|"
                    n9 = 0
                End If
            Next
            If n9 > 0 Then
                s1 = s1 & vs7 & "NC|" & vbCrLf
            End If
            vs = Split(s1, vbCrLf)
            ' Only the first 7 record, the one carrying the vertex count, gets 1|1|1| after its
            ' NC|.
            vs(0) = vs(0) & "1|1|1|"
            s1 = Join(vs, vbCrLf)
            If TempAngoloAlCentro < 400 Then
                ' An arc gets a three-vertex record from the first arc point through the centre to
                ' the last arc point; with 4 steps it is 7|3|1|6|5|NC|2|2|2|.
                s1 = s1 & "7|3|1|" & Format(nArco + 1, "###") & "|" & Format(nArco, "###") & "|NC|2|2|2|" & vbCrLf
            End If
            testo = testo & s1
            ' x and y still hold the last point of the loop, so the framing record uses the last
            ' arc point.
            testo = testo & "6|INQUADRAMENTO|" &
                                Replace(Format(y, "#########0.000"), ",", ".") & "|" &
                                Replace(Format(x, "#########0.000"), ",", ".") & "|1|0|0|0|" & vbCrLf
            calcoloPunti = testo
        End If


    End Sub

    Private Sub TextBox5_TextChanged(sender As Object, e As EventArgs) Handles TextBox5.TextChanged

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        AssegnaValori()
        If TempNumeroPunti < 1 Then
            MsgBox("Numero punti da creare < 1 !" & vbCrLf & "No digo altro!")
            Exit Sub
        End If
        ' Equal step angle from the count, then chord 2R·sin(step/2) and Freccia from R and half
        ' chord. R = 10, 400 gon, 8 points: step 50 gon, chord 7.6537, Freccia 0.7612; Calcola
        ' gets back 50 gon and 8 points.
        TempAngoloSotteso = TempAngoloAlCentro / TempNumeroPunti
        TempCorda = 2 * TempRaggio * Math.Sin(TempAngoloSotteso / 2 * CR)
        TempFreccia = TempRaggio - Math.Sqrt(TempRaggio ^ 2 - (TempCorda / 2) ^ 2)
        Calcola()
        Visualizza()
        GeneraLibretto8()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        AssegnaValori()

        ' Half chord is the leg of the right triangle with hypotenuse R and other leg R - Freccia:
        ' R = 10, Freccia 2 gives sqrt(100 - 64) * 2 = 12.
        TempCorda = Math.Sqrt(TempRaggio ^ 2 - (TempRaggio - TempFreccia) ^ 2) * 2

        Calcola()

        Visualizza()
        GeneraLibretto8()
    End Sub


    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        AssegnaValori()

        ' Same triangle solved for Freccia: R = 10, chord 12 gives 10 - sqrt(100 - 36) = 2.
        TempFreccia = TempRaggio - Math.Sqrt(TempRaggio ^ 2 - (TempCorda / 2) ^ 2)
        Calcola()

        Visualizza()
        GeneraLibretto8()
    End Sub

    Sub Calcola()
        ' Twice the angle with half chord opposite and centre-to-chord distance adjacent, in gon;
        ' a Freccia above the radius makes the second argument negative and the step exceed 200
        ' gon.
        TempAngoloSotteso = 2 * Math.Atan2(TempCorda / 2, TempRaggio - TempFreccia) * RC

        ' Math.Round sends halves to the even value, and the step is not adjusted to the rounded
        ' count, so after Button1 or Button2 count times step can differ from the central angle;
        ' Button3 derives the step from the count.
        TempNumeroPunti = Math.Round(TempAngoloAlCentro / TempAngoloSotteso)
        ' Whole length is angle/400 of the circumference; TempLunghezzaArcoPiccolo is the length
        ' of one step.
        TempLunghezzaArco = TempAngoloAlCentro * 2 * Math.PI * TempRaggio / 400
        TempLunghezzaArcoPiccolo = (TempAngoloSotteso / 400) * (2 * Math.PI * TempRaggio)
    End Sub

    Sub Visualizza()

        ' Dots replace locale commas so that Val, which reads only dots as decimal separators,
        ' parses these boxes back in AssegnaValori.
        TextBox1.Text = Replace(Format(TempRaggio, "#######0.0000"), ",", ".")

        TextBox2.Text = Replace(Format(TempAngoloAlCentro, "#######0.0000"), ",", ".")

        TextBox3.Text = Replace(Format(TempFreccia, "#######0.0000"), ",", ".")

        TextBox4.Text = Replace(Format(TempCorda, "#######0.0000"), ",", ".")

        TextBox5.Text = Replace(Format(TempAngoloSotteso, "#######0.0000"), ",", ".")

        TextBox6.Text = Format(TempNumeroPunti, "#######0")

        TextBox7.Text = Replace(Format(TempLunghezzaArco, "#######0.0000"), ",", ".")

        TextBox8.Text = Replace(Format(TempLunghezzaArcoPiccolo, "#######0.0000"), ",", ".")
        ' Radius minus Freccia is the distance from centre to chord.
        TempLunghezza = TempRaggio - TempFreccia
        TextBox9.Text = Replace(Format(TempLunghezza, "#######0.0000"), ",", ".")

    End Sub


    Sub AssegnaValori()

        TempRaggio = Val(TextBox1.Text)

        TempCorda = Val(TextBox4.Text)
        ' Any chord below 0.1, including an empty box, is taken as 0.1.
        If TempCorda < 0.1 Then TempCorda = 0.1
        TempFreccia = Val(TextBox3.Text)
        TempAngoloAlCentro = Val(TextBox2.Text)
        ' Removes whole turns but leaves exactly 400 as a full circle: 450 becomes 50 and 800
        ' stays 400.
        While TempAngoloAlCentro > 400
            TempAngoloAlCentro = TempAngoloAlCentro - 400
        End While
        TempAngoloSotteso = Val(TextBox5.Text)

        TempNumeroPunti = Val(TextBox6.Text)

        TempLunghezzaArco = Val(TextBox7.Text)

        TempLunghezzaArcoPiccolo = Val(TextBox8.Text)


        NC = Val(TextBox10.Text)
        EC = Val(TextBox11.Text)
        NI = Val(TextBox13.Text)
        EI = Val(TextBox12.Text)
        ' When both pairs coincide Atan2(0, 0) returns 0, so point 1 lies due north of the centre.
        AZIMUT = Math.Atan2(EI - EC, NI - NC)


    End Sub

    Private Sub Form5_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        Dim Parametri As String = ""
        ' Thirteen fields, each followed by a separator, in the order Form5_Load reads them.
        Parametri = TextBox1.Text & "|" &
                    TextBox2.Text & "|" &
                    TextBox3.Text & "|" &
                    TextBox4.Text & "|" &
                    TextBox5.Text & "|" &
                    TextBox6.Text & "|" &
                    TextBox7.Text & "|" &
                    TextBox8.Text & "|" &
                    TextBox9.Text & "|" &
                    TextBox10.Text & "|" &
                    TextBox11.Text & "|" &
                    TextBox12.Text & "|" &
                    TextBox13.Text & "|"
        My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\risorse\puntiinarco.txt", Parametri, False, System.Text.Encoding.ASCII)
    End Sub

End Class
