' Computes a new point from two known points and its horizontal distances to each, then turns the
' result into libretto record lines. CalcolaBilatera reads and normalises the text boxes into
' shared variables (X1, Y1, Z1, HS, DD1 and others). It then calls Bilatera, which calls Ruttino
' and then Quota5, and fills four list boxes with pipe-separated rows. Between steps the outside
' routine CARPO is called and its AZ and D are read back, and A0 = 4 is the signal to stop. The
' form restores its twenty fields from Bilatera.txt on load and writes them back on closing;
' clicking a list opens its rows in Notepad, and the export buttons pass one list to
' EsportaInGeoLibretti.
Imports System.Windows.Forms
Imports System.Windows.Forms.Clipboard
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.ComponentModel

Public Class Form3
    Private Sub Button1_Click(sender As Object, e As EventArgs)

    End Sub
    ''' <summary>
    ''' Drives one calculation: cleans the inputs, solves the new point, fills TextBox18 to
    ''' TextBox20 and rebuilds the four lists. If Bilatera reports A0 = 4, the lists stay empty and
    ''' the result boxes keep their previous values.
    ''' </summary>
    Sub CalcolaBilatera()

        ' Blank or non-numeric heights become "0", so the formatting below and the later Val reads
        ' get a number.
        If Val(TextBox5.Text) = 0 Then TextBox5.Text = "0"
        If Val(TextBox11.Text) = 0 Then TextBox11.Text = "0"
        If Val(TextBox17.Text) = 0 Then TextBox17.Text = "0"

        ListBox1.Items.Clear()
        ListBox2.Items.Clear()
        ListBox3.Items.Clear()
        ListBox4.Items.Clear()
        ' Format writes the current culture's decimal separator but Val only reads a dot, so the
        ' comma is swapped back. Typed "1,5" is read by Val as 1 and shown as "1.000", so every
        ' box ends up in a form Val reads back.
        TextBox2.Text = Replace(Format(Val(TextBox2.Text), "##########0.000"), ",", ".")
        TextBox3.Text = Replace(Format(Val(TextBox3.Text), "##########0.000"), ",", ".")
        TextBox4.Text = Replace(Format(Val(TextBox4.Text), "##########0.000"), ",", ".")
        TextBox5.Text = Replace(Format(Val(TextBox5.Text), "##########0.000"), ",", ".")
        TextBox8.Text = Replace(Format(Val(TextBox8.Text), "##########0.000"), ",", ".")
        TextBox9.Text = Replace(Format(Val(TextBox9.Text), "##########0.000"), ",", ".")
        TextBox10.Text = Replace(Format(Val(TextBox10.Text), "##########0.000"), ",", ".")
        TextBox11.Text = Replace(Format(Val(TextBox11.Text), "##########0.000"), ",", ".")
        TextBox20.Text = Replace(Format(Val(TextBox20.Text), "##########0.000"), ",", ".")
        TextBox19.Text = Replace(Format(Val(TextBox19.Text), "##########0.000"), ",", ".")
        TextBox18.Text = Replace(Format(Val(TextBox18.Text), "##########0.000"), ",", ".")
        TextBox17.Text = Replace(Format(Val(TextBox17.Text), "##########0.000"), ",", ".")
        ' The calculation stops here only when both distances are under 0.1; a single zero
        ' distance goes on to the triangle test in Bilatera.
        If Val(TextBox13.Text) < 0.1 And Val(TextBox14.Text) < 0.1 Then MsgBox("Inserire distanze dai Punti Noti!!!") : Exit Sub
        ' X is the East box and Y the North box, so X1/Y1 is the station and X2/Y2 the orientation
        ' point as east/north pairs, read by Bilatera through the shared variables.
        X1 = Val(TextBox3.Text) : Y1 = Val(TextBox2.Text) : Z1 = Val(TextBox4.Text)
        X2 = Val(TextBox9.Text) : Y2 = Val(TextBox8.Text) : Z2 = Val(TextBox10.Text)
        HS = Val(TextBox5.Text)
        HP1 = Val(TextBox11.Text) : HP2 = Val(TextBox17.Text)
        DD1 = Val(TextBox13.Text) : DD2 = Val(TextBox14.Text)
        ' A0 = 4: the sides cannot close a triangle, so nothing is computed after the warning.
        Bilatera() : If A0 = 4 Then Exit Sub
        ' CARPO is used again, this time in a vertical plane. X runs along the horizontal baseline
        ' and Y holds ground height plus instrument or prism height, so D is read as the slope
        ' distance and AZ, converted to gon by /π*200, as the vertical angle toward the
        ' orientation point.
        X1 = 0 : Y1 = Z1 + HS
        X2 = Distanza1 : Y2 = Z2 + HP1 : CARPO()
        Dinclinata1 = D : Verticale1 = AZ / Math.PI * 200
        ' X5 and Y5 hold the new point after Bilatera, while Z5 comes from Quota5, interpolated
        ' along the baseline.
        TextBox19.Text = Replace(Format(X5, "#########0.000"), ",", ".")
        TextBox20.Text = Replace(Format(Y5, "#########0.000"), ",", ".")
        TextBox18.Text = Replace(Format(Z5, "#########0.000"), ",", ".")

        ListBox1.Items.Clear()

        ' Distanza1 is the baseline length. At 0.1 or less the two known points are treated as
        ' one, and only the coordinate rows further down are written.
        If Distanza1 > 0.1 Then
            ListBox1.Items.Add("1" & "|" & TextBox1.Text & "|" & TextBox5.Text & "|" & TextBox6.Text & "|")
            ' The horizontal field holds the baseline azimuth in gon (π radians = 200 gon), so a
            ' direction of π/2 is written as 100.0000.
            ListBox1.Items.Add("2" & "|" & TextBox7.Text & "|" & Replace(Format(Azimut1 / Math.PI * 200, "###0.0000"), ",", ".") & "|" & Replace(Format(Verticale1, "###0.0000"), ",", ".") & "|" & Replace(Format(Dinclinata1, "###0.000"), ",", ".") & "|" & Replace(Format(HP1, "###0.000"), ",", ".") & "|" & TextBox12.Text & "|")


            ' The same vertical-plane setup is repeated for the new point: horizontal distance DD1
            ' from the station and target height Z5 + HP2.
            X1 = 0 : Y1 = Z1 + HS
            X2 = DD1 : Y2 = Z5 + HP2
            CARPO()
            Dinclinata2 = D : Verticale2 = AZ / Math.PI * 200
            ListBox1.Items.Add("2" & "|" & TextBox15.Text & "|" & Replace(Format(Azimut2 / Math.PI * 200, "###0.0000"), ",", ".") & "|" & Replace(Format(Verticale2, "###0.0000"), ",", ".") & "|" & Replace(Format(Dinclinata2, "###0.000"), ",", ".") & "|" & Replace(Format(HP2, "###0.000"), ",", ".") & "|" & TextBox16.Text & "|")


            ' ListBox2 describes the new point by right-angle offsets. DSQ1 is the baseline
            ' length, Squadro1 the distance from the station along the baseline to the foot, and
            ' Squadro2 the offset from that foot.
            ListBox2.Items.Add("4" & "|" & TextBox1.Text & "|" & TextBox7.Text & "|0|" & "*S* " & TextBox6.Text & "|")
            ListBox2.Items.Add("5" & "|" & TextBox7.Text & "|" & Replace(Format(DSQ1, "###0.000"), ",", ".") & "|0.000|" & TextBox12.Text)
            ListBox2.Items.Add("5" & "|" & TextBox15.Text & "|" & Replace(Format(Squadro1, "###0.000"), ",", ".") & "|" & Replace(Format(Squadro2, "###0.000"), ",", ".") & "|" & TextBox16.Text & "|")
            ListBox2.Items.Add("6" & "|" & "---" & "|")
            ListBox2.Items.Add("4" & "|" & TextBox1.Text & "|" & TextBox5.Text & "|")
            ListBox2.Items.Add("5" & "|" & TextBox15.Text & "|" & TextBox17.Text & "|")

        End If


        If Distanza1 > 0.1 Then
            ListBox3.Items.Clear()

            ' ListBox3 repeats the baseline, then gives each measured distance its own block: one
            ' from the station (TextBox13) and one from the orientation point (TextBox14). These
            ' blocks carry 50 and -50 in the field where the first block has 0.
            ListBox3.Items.Add("4" & "|" & TextBox1.Text & "|" & TextBox7.Text & "|0|" & "*S* " & TextBox6.Text & "|")
            ListBox3.Items.Add("5" & "|" & TextBox7.Text & "|" & Replace(Format(DSQ1, "###0.000"), ",", ".") & "|0|" & TextBox6.Text & "|")
            ListBox3.Items.Add("6" & "|" & "---" & "|")
            ListBox3.Items.Add("4" & "|" & TextBox1.Text & "|" & TextBox7.Text & "|50|" & "*S* " & TextBox6.Text & "|")
            ListBox3.Items.Add("5" & "|" & TextBox15.Text & "|" & TextBox13.Text & "|0.000|" & TextBox12.Text & "|")
            ListBox3.Items.Add("6" & "|" & "---" & "|")
            ListBox3.Items.Add("4" & "|" & TextBox7.Text & "|" & TextBox1.Text & "|-50|" & "*S* " & TextBox12.Text & "|")
            ListBox3.Items.Add("5" & "|" & TextBox15.Text & "|" & TextBox14.Text & "|0.000|" & TextBox12.Text & "|")
            ListBox3.Items.Add("6" & "|" & "---" & "|")
            ListBox3.Items.Add("4" & "|" & TextBox1.Text & "|" & TextBox5.Text & "|")
            ListBox3.Items.Add("5" & "|" & TextBox15.Text & "|" & TextBox17.Text & "|")

            ListBox4.Items.Clear()
            ListBox3.Items.Add("6" & "|" & "---" & "|")
            ' ListBox4 carries only code 8 rows: name, north, east and description for all three
            ' points.
            ListBox4.Items.Add("8" & "|" & TextBox1.Text & "|" & TextBox2.Text & "|" & TextBox3.Text & "|" & TextBox6.Text & "|")
            ListBox4.Items.Add("8" & "|" & TextBox7.Text & "|" & TextBox8.Text & "|" & TextBox9.Text & "|" & TextBox12.Text & "|")
            ListBox4.Items.Add("8" & "|" & TextBox15.Text & "|" & TextBox20.Text & "|" & TextBox19.Text & "|" & TextBox16.Text & "|")

        End If


        ' The two known points' coordinate rows are appended even when Distanza1 is 0.1 or less,
        ' so each list ends with them.
        ListBox1.Items.Add("6" & "|" & "---" & "|")
        ListBox1.Items.Add("8" & "|" & TextBox1.Text & "|" & TextBox2.Text & "|" & TextBox3.Text & "|" & TextBox6.Text & "|")
        ListBox1.Items.Add("8" & "|" & TextBox7.Text & "|" & TextBox8.Text & "|" & TextBox9.Text & "|" & TextBox12.Text & "|")
        ListBox2.Items.Add("6" & "|" & "---" & "|")
        ListBox2.Items.Add("8" & "|" & TextBox1.Text & "|" & TextBox2.Text & "|" & TextBox3.Text & "|" & TextBox6.Text & "|")
        ListBox2.Items.Add("8" & "|" & TextBox7.Text & "|" & TextBox8.Text & "|" & TextBox9.Text & "|" & TextBox12.Text & "|")
        ListBox3.Items.Add("6" & "|" & "---" & "|")
        ListBox3.Items.Add("8" & "|" & TextBox1.Text & "|" & TextBox2.Text & "|" & TextBox3.Text & "|" & TextBox6.Text & "|")
        ListBox3.Items.Add("8" & "|" & TextBox7.Text & "|" & TextBox8.Text & "|" & TextBox9.Text & "|" & TextBox12.Text & "|")

    End Sub


    ''' <summary>
    ''' Solves the triangle station–orientation–new point from the baseline D and the distances DD1
    ''' (from the station) and DD2 (from the orientation point). It sets Azimut1, Azimut2,
    ''' Distanza1, Distanza2 and DSQ1, and leaves the new point in X5, Y5 with its height in Z5.
    ''' </summary>
    Sub Bilatera()
        A0 = 1 : CARPO() : Azimut1 = AZ : Distanza1 = D : DSQ1 = D
        ' S1 is the semi-perimeter, and each test is one triangle inequality: S1*2 - D < D means
        ' DD1 + DD2 < D. With D = 10, DD1 = 3 and DD2 = 5 the sum 8 falls short, and A0 = 4 stops
        ' the calculation.
        Dim S1 As Double : S1 = (DD1 + DD2 + D) / 2
        If S1 * 2 - D < D Or S1 * 2 - DD1 < DD1 Or S1 * 2 - DD2 < DD2 Then
            A0 = 4 : MsgBox("Alcune Soluzioni non sono possibili!") : Exit Sub
        End If
        Dim DeltaAZ As Double
        ' This is the half-angle formula for the angle at the station, opposite DD2. With the
        ' station at 0,0, orientation 10 east, DD1 = 9 and DD2 = 7: S1 = 13, ratio 4·3/(6·13) =
        ' 0.1538, so ΔAZ = 2·atan(0.392) ≈ 0.7475 rad (42.8°). If DD2 = DD1 + D the divisor is 0,
        ' the double division gives infinity, and atan returns π/2, so ΔAZ = π.
        If D = DD1 + DD2 Then DeltaAZ = 0 Else DeltaAZ = 2 * Math.Atan(Math.Sqrt((S1 - DD1) * (S1 - D) / ((S1 - DD2) * S1)))
        ' The angle is added, so the new point is placed clockwise of the station→orientation
        ' direction and its mirror position is not produced. Taking AZ as π/2 for the eastward
        ' baseline gives 2.318 rad, X3 = 9·sin = 6.600 and Y3 = 9·cos = -6.119.
        AZ = AZ + DeltaAZ : Azimut2 = AZ : Distanza2 = DD1
        X3 = X1 + Math.Sin(AZ) * DD1 : Y3 = Y1 + Math.Cos(AZ) * DD1
        ' Ruttino finds the foot on the baseline and the height. X5 and Y5 are then overwritten
        ' with the new point, so the foot survives only through Squadro1 and Squadro2.
        Ruttino() : X5 = X3 : Y5 = Y3


    End Sub


    ''' <summary>
    ''' Builds a second line through the new point (X3, Y3) at right angles to AZ and intersects it
    ''' with the baseline P1–P2 by Cramer's rule, so X5, Y5 becomes the foot of the perpendicular.
    ''' </summary>
    Sub Ruttino()
        CARPO() : Dim Az3 As Double = AZ
        ' Adding π/2 turns the direction a quarter turn, so X4, Y4 lies on the perpendicular; its
        ' length of 1 only needs to be nonzero.
        X4 = X3 + 1 * Math.Sin(Az3 + Math.PI / 2) : Y4 = Y3 + 1 * Math.Cos(Az3 + Math.PI / 2) : A0 = 1
        Dim DXY1 As Double
        Dim DET As Double = ((Y2 - Y1) * (X4 - X3)) - ((Y4 - Y3) * (X2 - X1))
        ' With a zero-length baseline both Y2-Y1 and X2-X1 are 0, so the determinant vanishes; A0
        ' = 4 is set and the previous X5, Y5 stay.
        If Math.Abs(DET) < 0.0000001 Then A0 = 4 : Exit Sub
        Y5 = ((Y2 - Y1) * (Y3 * X4 - Y4 * X3) - (Y4 - Y3) * (Y1 * X2 - Y2 * X1)) / DET
        X5 = ((X2 - X1) * (Y3 * X4 - Y4 * X3) - (X4 - X3) * (Y1 * X2 - Y2 * X1)) / DET
        ' In the example the foot is at 6.600 east, 0 north. D2 = Squadro1 = 6.600 is the distance
        ' from the station along the baseline and D1 = Squadro2 = 6.119 the distance off it; 6.6²
        ' + 6.119² = 81 = 9² confirms the triangle. D3 is the foot's distance to the orientation
        ' point.
        DXY = DXY1 : D1 = Math.Sqrt((X5 - X3) ^ 2 + (Y5 - Y3) ^ 2) : Squadro2 = D1 : D2 = Math.Sqrt((X5 - X1) ^ 2 + (Y5 - Y1) ^ 2) : Squadro1 = D2
        D3 = Math.Sqrt((X5 - X2) ^ 2 + (Y5 - Y2) ^ 2) : Quota5()
    End Sub

    ''' <summary>
    ''' Interpolates the height linearly along the baseline at the foot X5, Y5. It starts from Z1,
    ''' so a zero-length baseline leaves the station height.
    ''' </summary>
    Sub Quota5()
        Z5 = Z1 : Dim DXY2 As Double
        DXY2 = Math.Sqrt((X1 - X2) ^ 2 + (Y1 - Y2) ^ 2)
        Dim DXY3 As Double = Math.Sqrt((X5 - X1) ^ 2 + (Y5 - Y1) ^ 2)
        Dim DXY4 As Double = Math.Sqrt((X5 - X2) ^ 2 + (Y5 - Y2) ^ 2)
        ' Both unequal branches follow the same straight line through Z1 and Z2, and with unsigned
        ' distances a foot beyond either end is extrapolated. With a baseline of 10, Z1 = 0, Z2 =
        ' 10 and a foot 7 from the station and 3 from the orientation point: Z5 = 0 + 10/10·7 = 7.
        If DXY3 = DXY4 Then Z5 = (Z1 + Z2) / 2
        If DXY3 > DXY4 And DXY2 * DXY3 <> 0 Then Z5 = Z1 + (Z2 - Z1) / DXY2 * DXY3
        If DXY4 > DXY3 And DXY2 * DXY4 <> 0 Then Z5 = Z2 + (Z1 - Z2) / DXY2 * DXY4
    End Sub

    ''' <summary>
    ''' Joins every row with CRLF, overwrites temp\lib.dat as ASCII (characters outside ASCII become
    ''' "?") and opens it in Notepad. The ListBox2 to ListBox4 handlers repeat this for their own
    ''' lists.
    ''' </summary>
    Private Sub ListBox1_Click(sender As Object, e As EventArgs) Handles ListBox1.Click
        Dim X As Integer
        Dim X1 As String
        For X = 0 To ListBox1.Items.Count - 1
            ' X1 starts as Nothing, which VB concatenation treats as an empty string; this local
            ' hides the shared X1 used by the calculation.
            X1 = X1 & ListBox1.Items(X) & vbCrLf
        Next
        My.Computer.FileSystem.WriteAllText(JalraTro.CartellaJalraTro & "\temp\lib.dat", X1, False, System.Text.Encoding.ASCII)
        System.Diagnostics.Process.Start("NOTEPAD.EXE", JalraTro.CartellaJalraTro & "\temp\lib.dat")
    End Sub

    Private Sub ListBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox2.SelectedIndexChanged

    End Sub
    Private Sub ListBox2_Click(sender As Object, e As EventArgs) Handles ListBox2.Click
        Dim X As Integer
        Dim X1 As String
        For X = 0 To ListBox2.Items.Count - 1
            X1 = X1 & ListBox2.Items(X) & vbCrLf
        Next
        My.Computer.FileSystem.WriteAllText(JalraTro.CartellaJalraTro & "\temp\lib.dat", X1, False, System.Text.Encoding.ASCII)
        System.Diagnostics.Process.Start("NOTEPAD.EXE", JalraTro.CartellaJalraTro & "\temp\lib.dat")

    End Sub

    Private Sub ListBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox3.SelectedIndexChanged

    End Sub

    Private Sub ListBox3_Click(sender As Object, e As EventArgs) Handles ListBox3.Click
        Dim X As Integer
        Dim X1 As String
        For X = 0 To ListBox3.Items.Count - 1
            X1 = X1 & ListBox3.Items(X) & vbCrLf
        Next
        My.Computer.FileSystem.WriteAllText(JalraTro.CartellaJalraTro & "\temp\lib.dat", X1, False, System.Text.Encoding.ASCII)
        System.Diagnostics.Process.Start("NOTEPAD.EXE", JalraTro.CartellaJalraTro & "\temp\lib.dat")

    End Sub

    ''' <summary>
    ''' The file must hold at least twenty |-separated fields, in the order Form3_Closing writes
    ''' them; with fewer, the index lookups below throw.
    ''' </summary>
    Private Sub Form3_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Dati As String

        ' Dir returns an empty string when the file is absent, so a default set is written first
        ' and the read below always finds a file.
        If Dir(JalraTro.CartellaJalraTro & "\risorse\Bilatera.txt") = "" Then
            ' The default set is a worked case: known points at 0,0 and at 10 north 10 east, both
            ' distances 20. With the baseline azimuth π/4, the new point comes out at 18.229 east,
            ' -8.229 north, as stored in the last fields.
            Dati = "100|0.000|0.000|0.000|1.500|chiodo|101|10.000|10.000|10.000|2.000|chiodo|20|20|102|sf|2.000|-8.229|18.229|-8.229"
            My.Computer.FileSystem.WriteAllText(JalraTro.CartellaJalraTro & "\risorse\Bilatera.txt", Dati, False, System.Text.Encoding.ASCII)
        End If
        Dati = My.Computer.FileSystem.ReadAllText(JalraTro.CartellaJalraTro & "\risorse\Bilatera.txt")
        ' Split keeps empty fields, so blank boxes survive the round trip; a "|" typed into a box
        ' adds a field and shifts every later one.
        Dim MyDatas As Object : MyDatas = Split(Dati, "|")
        TextBox1.Text = MyDatas(0) 'Punto Origine
        TextBox2.Text = MyDatas(1) 'Nord1
        TextBox3.Text = MyDatas(2) 'Est1
        TextBox4.Text = MyDatas(3) 'Quota1
        TextBox5.Text = MyDatas(4) 'HS
        TextBox6.Text = MyDatas(5) 'Descrizione Stazione
        TextBox7.Text = MyDatas(6) 'Punto Orientamento
        TextBox8.Text = MyDatas(7) 'Nord2
        TextBox9.Text = MyDatas(8) 'Est2
        TextBox10.Text = MyDatas(9) 'Quota2
        TextBox11.Text = MyDatas(10) 'HP1

        TextBox12.Text = MyDatas(11) 'Descrizione Orientamento
        TextBox13.Text = MyDatas(12) 'Dist1
        TextBox14.Text = MyDatas(13) 'Dist2
        TextBox15.Text = MyDatas(14) 'Nuovo Punto
        TextBox16.Text = MyDatas(15) 'Descrizione Nuovo Punto
        TextBox17.Text = MyDatas(16) 'HP2
        TextBox18.Text = MyDatas(17) 'Quota3
        TextBox19.Text = MyDatas(18) 'Est3
        TextBox20.Text = MyDatas(19) 'Nord3
        CaricaRisorsePregeo()
    End Sub

    Private Sub Form3_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        ' Saves the fields in the same twenty-field order Form3_Load reads, overwriting the
        ' previous file.
        Dim Dati As String = TextBox1.Text & "|" & TextBox2.Text & "|" & TextBox3.Text & "|" & TextBox4.Text & "|" & TextBox5.Text & "|" & TextBox6.Text & "|" & TextBox7.Text & "|" & TextBox8.Text & "|" & TextBox9.Text & "|" & TextBox10.Text & "|" & TextBox11.Text & "|" & TextBox12.Text & "|" & TextBox13.Text & "|" & TextBox14.Text & "|" & TextBox15.Text & "|" & TextBox16.Text & "|" & TextBox17.Text & "|" & TextBox18.Text & "|" & TextBox19.Text & "|" & TextBox20.Text
        My.Computer.FileSystem.WriteAllText(JalraTro.CartellaJalraTro & "\risorse\Bilatera.txt", Dati, False, System.Text.Encoding.ASCII)

    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs)

    End Sub
    Private Sub Button8_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' Builds a viewer file. The fixed first row is copied as is, followed by three 7 rows
        ' joining each pair of points, three 8 rows with name, north and east, and a 6 row
        ' carrying the station's north and east.
        Dim NewGe4 As String : NewGe4 = "0|23112021|PD0112939/2021|G693|00310|114,1155,1962|PD|PUB|RSSMRA|87115889912529|" & vbCrLf
        NewGe4 = NewGe4 & "7|2|" & TextBox1.Text & "|" & TextBox7.Text & "|NC|11|22|23|" & vbCrLf
        NewGe4 = NewGe4 & "7|2|" & TextBox1.Text & "|" & TextBox15.Text & "|RC|11|22|23|" & vbCrLf
        NewGe4 = NewGe4 & "7|2|" & TextBox7.Text & "|" & TextBox15.Text & "|RC|11|22|23|" & vbCrLf
        NewGe4 = NewGe4 & "8|" & TextBox1.Text & "|" & TextBox2.Text & "|" & TextBox3.Text & "|" & vbCrLf
        NewGe4 = NewGe4 & "8|" & TextBox7.Text & "|" & TextBox8.Text & "|" & TextBox9.Text & "|" & vbCrLf
        NewGe4 = NewGe4 & "8|" & TextBox15.Text & "|" & TextBox20.Text & "|" & TextBox19.Text & "|" & vbCrLf
        NewGe4 = NewGe4 & "6|INQUADRAMENTO|" & TextBox2.Text & "|" & TextBox3.Text & "|1|0|0|0|" & vbCrLf
        My.Computer.FileSystem.WriteAllText(JalraTro.CartellaJalraTro & "\temp\calcoli.emp", NewGe4, False, System.Text.Encoding.ASCII)
        ' Kill is called only when Dir finds the file, because Kill on a missing file raises an
        ' error.
        If Dir(JalraTro.CartellaJalraTro & "\temp\calcoli.png") <> "" Then Kill(JalraTro.CartellaJalraTro & "\temp\calcoli.png")
        ' The viewer is looked up in the same folder as this program's executable.
        System.Diagnostics.Process.Start(Application.StartupPath & "\JalraTroVisualizza.exe", JalraTro.CartellaJalraTro & "\temp\calcoli.emp")
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ' Writes the same file without the 7 rows. Process.Start with only the file path lets the
        ' shell open it with the program associated with .emp.
        Dim NewGe4 As String : NewGe4 = "0|23112021|PD0112939/2021|G693|00310|114,1155,1962|PD|PUB|RSSMRA|87115889912529|" & vbCrLf
        NewGe4 = NewGe4 & "8|" & TextBox1.Text & "|" & TextBox2.Text & "|" & TextBox3.Text & "|" & vbCrLf
        NewGe4 = NewGe4 & "8|" & TextBox7.Text & "|" & TextBox8.Text & "|" & TextBox9.Text & "|" & vbCrLf
        NewGe4 = NewGe4 & "8|" & TextBox15.Text & "|" & TextBox20.Text & "|" & TextBox19.Text & "|" & vbCrLf
        NewGe4 = NewGe4 & "6|INQUADRAMENTO|" & TextBox2.Text & "|" & TextBox3.Text & "|1|0|0|0|" & vbCrLf
        My.Computer.FileSystem.WriteAllText(JalraTro.CartellaJalraTro & "\temp\calcoli.emp", NewGe4, False, System.Text.Encoding.ASCII)
        System.Diagnostics.Process.Start(JalraTro.CartellaJalraTro & "\temp\calcoli.emp")

    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        ' Fills in a sample case with blank coordinates, which CalcolaBilatera turns into 0:
        ' station at 0,0, orientation 10 east, distances 9 and 7. The worked numbers in Bilatera
        ' use this set.
        TextBox1.Text = "101"
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox5.Text = "1.50"
        TextBox6.Text = "chiodo"

        TextBox7.Text = "102"
        TextBox8.Text = ""
        TextBox9.Text = "10"
        TextBox10.Text = ""
        TextBox11.Text = "2.00"
        TextBox12.Text = "chiodo"

        TextBox13.Text = "9"
        TextBox14.Text = "7"
        TextBox15.Text = "103"
        TextBox16.Text = "sf"
        TextBox17.Text = "2.00"
        TextBox18.Text = ""
        TextBox19.Text = ""
        TextBox20.Text = ""

    End Sub


    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox5.Text = ""
        TextBox6.Text = ""
        TextBox7.Text = ""
        TextBox8.Text = ""
        TextBox9.Text = ""
        TextBox10.Text = ""
        TextBox11.Text = ""
        TextBox12.Text = ""
        TextBox13.Text = ""
        TextBox14.Text = ""
        TextBox15.Text = ""
        TextBox16.Text = ""
        TextBox17.Text = ""
        TextBox18.Text = ""
        TextBox19.Text = ""
        TextBox20.Text = ""


    End Sub


    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        CalcolaBilatera()
    End Sub

    Private Sub ListBox4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox4.SelectedIndexChanged

    End Sub

    Private Sub ListBox4_Click(sender As Object, e As EventArgs) Handles ListBox4.Click
        Dim X As Integer
        Dim X1 As String
        For X = 0 To ListBox4.Items.Count - 1
            X1 = X1 & ListBox4.Items(X) & vbCrLf
        Next
        My.Computer.FileSystem.WriteAllText(JalraTro.CartellaJalraTro & "\temp\lib.dat", X1, False, System.Text.Encoding.ASCII)
        System.Diagnostics.Process.Start("NOTEPAD.EXE", JalraTro.CartellaJalraTro & "\temp\lib.dat")

    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        RoutineComuni.ScattaUnaFoto()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim aa As String : aa = "Compone un Libretto delle Misure formato Pregeo per la soluzione Stazione e Orientamento"
        Call SetText(aa)
        MsgBox(aa)
    End Sub

    Private Sub Label15_Click(sender As Object, e As EventArgs) Handles Label15.Click
        ' Each label click hands its help text to SetText and also shows it in a message box.
        Dim aa As String : aa = "Inserire il Nome del Nuovo Punto da calcolare. Obbligatorio." : Call SetText(aa) : MsgBox(aa)

    End Sub

    Private Sub Label12_Click(sender As Object, e As EventArgs) Handles Label12.Click
        Dim aa As String : aa = "Inserire il Nome del Secondo Punto o del Punto di Orientamento. Obbligatorio." : Call SetText(aa) : MsgBox(aa)

    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click
        Dim aa As String : aa = "Inserire il Nome del Punto Origine o della Stazione. Obbligatorio." : Call SetText(aa) : MsgBox(aa)

    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click
        Dim aa As String : aa = "Inserire la coordinata Nord della Stazione. Obbligatorio." : Call SetText(aa) : MsgBox(aa)

    End Sub

    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click
        Dim aa As String : aa = "Inserire la coordinata EST della Stazione. Obbligatorio." : Call SetText(aa) : MsgBox(aa)

    End Sub

    Private Sub Label11_Click(sender As Object, e As EventArgs) Handles Label11.Click
        Dim aa As String : aa = "Inserire la coordinata Nord dell' Orientamento. Obbligatorio." : Call SetText(aa) : MsgBox(aa)

    End Sub

    Private Sub Label10_Click(sender As Object, e As EventArgs) Handles Label10.Click
        Dim aa As String : aa = "Inserire la coordinata Est dell' Orientamento. Obbligatorio." : Call SetText(aa) : MsgBox(aa)

    End Sub

    Private Sub Label13_Click(sender As Object, e As EventArgs) Handles Label13.Click
        Dim aa As String : aa = "Inserire la Distanza del Nuovo Punto dalla stazione. Obbligatorio." : Call SetText(aa) : MsgBox(aa)

    End Sub

    Private Sub Label14_Click(sender As Object, e As EventArgs) Handles Label14.Click
        Dim aa As String : aa = "Inserire la Distanza del Nuovo Punto dall' Orientamento. Obbligatorio." : Call SetText(aa) : MsgBox(aa)

    End Sub

    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click
        Dim aa As String : aa = "Inserire la Quota della Stazione." : Call SetText(aa) : MsgBox(aa)

    End Sub

    Private Sub Label5_Click(sender As Object, e As EventArgs) Handles Label5.Click
        Dim aa As String : aa = "Inserire l' Altezza della Stazione." : Call SetText(aa) : MsgBox(aa)

    End Sub

    Private Sub Label6_Click(sender As Object, e As EventArgs) Handles Label6.Click
        Dim aa As String : aa = "Inserire la Descrizione della Stazione." : Call SetText(aa) : MsgBox(aa)

    End Sub

    Private Sub Label7_Click(sender As Object, e As EventArgs) Handles Label7.Click
        Dim aa As String : aa = "Inserire la Descrizione dell' Orientamento." : Call SetText(aa) : MsgBox(aa)

    End Sub

    Private Sub Label16_Click(sender As Object, e As EventArgs) Handles Label16.Click
        Dim aa As String : aa = "Inserire la Descrizione del Nuovo Punto." : Call SetText(aa) : MsgBox(aa)

    End Sub

    Private Sub Label8_Click(sender As Object, e As EventArgs) Handles Label8.Click
        Dim aa As String : aa = "Inserire l' Altezza Prisma dell'Orientamento." : Call SetText(aa) : MsgBox(aa)

    End Sub

    Private Sub Label9_Click(sender As Object, e As EventArgs) Handles Label9.Click
        Dim aa As String : aa = "Inserire la Quota dell'Orientamento." : Call SetText(aa) : MsgBox(aa)

    End Sub

    Private Sub Label20_Click(sender As Object, e As EventArgs) Handles Label20.Click
        Dim aa As String : aa = "Coordinata Nord calcolata del Nuovo Punto." : Call SetText(aa) : MsgBox(aa)

    End Sub


    Private Sub Label19_Click(sender As Object, e As EventArgs) Handles Label19.Click
        Dim aa As String : aa = "Coordinata Est calcolata del Nuovo Punto." : Call SetText(aa) : MsgBox(aa)

    End Sub

    Private Sub Label18_Click(sender As Object, e As EventArgs) Handles Label18.Click
        Dim aa As String : aa = "Quota calcolata del Nuovo Punto." : Call SetText(aa) : MsgBox(aa)

    End Sub

    Private Sub Label17_Click(sender As Object, e As EventArgs) Handles Label17.Click
        Dim aa As String : aa = "Inserire Altezza Prisma del Nuovo Punto." : Call SetText(aa) : MsgBox(aa)

    End Sub

    ''' <summary>
    ''' Export buttons 1, 5, 6 and 7 send ListBox1, ListBox2, ListBox3 and ListBox4 respectively.
    ''' </summary>
    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        EsportaInGeoLibretti(ListBox1)
    End Sub
    ''' <summary>
    ''' The LibrettoSplit fields are set before ComponiRigaZeroNove is called, and its RigaZero and
    ''' RigaNove then head the file, ahead of the list rows.
    ''' </summary>
    Sub EsportaInGeoLibretti(Lista As ListBox)
        Dim DataOdierna As String
        ' Today converted to a string follows the current culture's short date format; removing
        ' "/" leaves only digits where that format uses slashes.
        DataOdierna = Today
        DataOdierna = Replace(DataOdierna, "/", "")
        LibrettoSplit.LibrettoData = DataOdierna
        LibrettoSplit.LibrettoProtocollo = "9999"
        LibrettoSplit.LibrettoQMedia = "0"
        LibrettoSplit.LibrettoTipologiaPregeo = "TM"
        LibrettoSplit.LibrettoStrumentazione = "Stazione Totale"
        ' The station's east coordinate is rounded to a whole number, so 1234.6 becomes "1235".
        LibrettoSplit.LibrettoEstMedia = Format(Val(TextBox3.Text), "########0")
        ComponiRigaZeroNove()

        Dim NewLib1 As String : NewLib1 = LibrettoSplit.RigaZero & LibrettoSplit.RigaNove
        Dim X As Long
        ' Each export button passes the list beside it.
        For X = 0 To Lista.Items.Count - 1
            NewLib1 = NewLib1 & Lista.Items(X) & vbCrLf
        Next

        ' provviso.txt is overwritten on each export and passed as the only argument to
        ' OK_GEOLIBRETTI.EXE, taken from the program folder.
        My.Computer.FileSystem.WriteAllText(JalraTro.CartellaJalraTro & "\provviso.txt", NewLib1, False, System.Text.Encoding.ASCII)
        Dim Pippo As System.Diagnostics.Process
        Pippo = System.Diagnostics.Process.Start(Application.StartupPath & "\OK_GEOLIBRETTI.EXE", JalraTro.CartellaJalraTro & "\provviso.txt")

    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        EsportaInGeoLibretti(ListBox2)

    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        EsportaInGeoLibretti(ListBox3)

    End Sub

    Private Sub Button7_Click_1(sender As Object, e As EventArgs) Handles Button7.Click
        EsportaInGeoLibretti(ListBox4)

    End Sub

    Private Sub Label21_Click(sender As Object, e As EventArgs) Handles Label21.Click
        Dim aa As String : aa = "Calcoli - Bilatera" & vbCrLf & "Calcola la posizione di un Punto Incognito in appoggio a 2 Punti Noti e note le due distanze da essi." : Call SetText(aa) : MsgBox(aa)

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim aa As String : aa = "Compone un Libretto delle Misure formato Pregeo per la soluzione Allineamenti e Squadri con Livellazione" : Call SetText(aa) : MsgBox(aa)

    End Sub


    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim aa As String : aa = "Compone un Libretto delle Misure formato Pregeo per la soluzione 2 Punti Noti e le distanze da essi" : Call SetText(aa) : MsgBox(aa)

    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Dim aa As String : aa = "Compone un Libretto delle Misure formato Pregeo per la soluzione Righe 8" : Call SetText(aa) : MsgBox(aa)

    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        ' Closing raises Form3_Closing, which saves the current fields to Bilatera.txt.
        Me.Close()
    End Sub
End Class
