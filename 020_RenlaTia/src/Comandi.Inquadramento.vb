' Moves a selection between drawings through text files in the temp folder and repositions it
' using two pairs of reference points. CopiaInFile writes each selected entity as one
' comma-separated line and sets ContinuaSiNo to 1 when anything was written. InquadraGrip reads
' the point and line files back and rotates and shifts them when that flag is 1.
' AnteprimaInquadramento fills the confirmation grid that InquadraGrip shows before the transform.
' ApriGraficaPregeo runs an external program over an emptied temp folder, merges its exports and
' loads an associated extract into the working folder. Shared state lives in Configura, whose AZ,
' D and X1..Z2 fields are scratch slots overwritten by each CARPO call and each record.
Imports System.Drawing.Imaging
Imports System.IO

Imports RenlaTia.Comandi

Partial Module Comandi


    ''' <summary>
    ''' Rebuilds copied points and lines from CopiaPunti.TXT and CopiaLinee.TXT. When ContinuaSiNo
    ''' is 1, each coordinate is moved from the frame of the third/fourth points into the frame of
    ''' the first/second points before the entity is added.
    ''' </summary>
    Public Sub InquadraGrip()

        With Configura
            Dim n As Long
            Dim NomeSt As String
            Dim ContenutoArchivio
            Dim ogniPunto
            Dim a$
            Dim ogniDato

            NomeSt = CartellaJalraTro + "\temp\" + "CopiaPunti.TXT"
            If System.IO.File.Exists(NomeSt) = True Then
                a$ = My.Computer.FileSystem.ReadAllText(NomeSt)
                ContenutoArchivio = Split(a$, vbNewLine)
                ' The preview runs before the baricentric averaging below, so the grid shows the
                ' points as picked. The dialog can set ContinuaSiNo to -1, which abandons the
                ' whole paste, lines included.
                If ContinuaSiNo = 1 Then
                    AnteprimaInquadramento()
                    Messaggi.ShowDialog()
                    If ContinuaSiNo = -1 Then Exit Sub
                    ' With this option on, each reference pair is replaced in its first slot by
                    ' its midpoint while the second point stays put, so only the pivot and the
                    ' target move. For example, third (0,0) and fourth (0,10) give a pivot at
                    ' (0,5).
                    If Configura.InquadraBaricentrico = 1 Then
                        TerzoPuntoX = (TerzoPuntoX + QuartoPuntoX) / 2
                        TerzoPuntoY = (TerzoPuntoY + QuartoPuntoY) / 2
                        TerzoPuntoZ = (TerzoPuntoZ + QuartoPuntoZ) / 2
                        PrimoPuntoX = (PrimoPuntoX + SecondoPuntoX) / 2
                        PrimoPuntoY = (PrimoPuntoY + SecondoPuntoY) / 2
                        PrimoPuntoZ = (PrimoPuntoZ + SecondoPuntoZ) / 2
                    End If

                    ' The rotation is the difference between the two pair angles that CARPO leaves
                    ' in .AZ. If AZ1 is 0.30 and AZ2 is 0.50, AZ3 is 0.20 and every copied point
                    ' is turned by 0.20 about the source pivot. Z3 is a plain height offset: first
                    ' Z 105 and third Z 100 give +5.
                    CARPO(TerzoPuntoX, TerzoPuntoY, TerzoPuntoZ, QuartoPuntoX, QuartoPuntoY, QuartoPuntoZ)
                    .AZ1 = .AZ

                    CARPO(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ, SecondoPuntoX, SecondoPuntoY, SecondoPuntoZ)
                    .AZ2 = .AZ

                    .AZ3 = .AZ2 - .AZ1
                    .Z3 = PrimoPuntoZ - TerzoPuntoZ

                End If

                ' Splitting on vbNewLine leaves an empty element after the last vbCrLf written by
                ' CopiaInFile, so the loop stops one short of UBound. An empty file gives UBound 0
                ' and no iterations.
                For n = 0 To UBound(ContenutoArchivio) - 1
                    ' The trailing commas guarantee that indexes up to 12 exist on short records,
                    ' so missing numeric fields read as 0 through Val and missing text fields as
                    ' empty. Field 0 is the name, 1-3 are the coordinates, and 4 is passed trimmed
                    ' to AggiungiPunto.
                    ogniPunto = Split(ContenutoArchivio(n) + ",,,,,,,,,,,,,,", ",")
                    .Entita = 1
                    .X1 = Val(ogniPunto(1))
                    .Y1 = Val(ogniPunto(2))
                    .Z1 = Val(ogniPunto(3))
                    .HSDefault = Val(ogniPunto(5))
                    .HPDefault = Val(ogniPunto(6))
                    .LayerDefault = Val(ogniPunto(7))
                    .BloccatoDefault = Val(ogniPunto(8))
                    .CongelatoDefault = Val(ogniPunto(9))
                    .FontDefault = ogniPunto(10)
                    .HFontDefault = Val(ogniPunto(11))
                    .ColoreDefault = ogniPunto(12)


                    If ContinuaSiNo = 1 Then
                        ' Each point is turned into polar form around the source pivot (.D and .AZ
                        ' from CARPO), its angle is shifted by AZ3, and it is rebuilt from the
                        ' target pivot with X from Sin and Y from Cos. Distances to the pivot are
                        ' therefore kept and no scale is applied.
                        CARPO(TerzoPuntoX, TerzoPuntoY, TerzoPuntoZ, .X1, .Y1, .Z1)
                        .AZ = .AZ + .AZ3
                        .X1 = PrimoPuntoX + .D * Math.Sin(.AZ)
                        .Y1 = PrimoPuntoY + .D * Math.Cos(.AZ)
                        .Z1 = .Z1 + .Z3
                    End If

                    ' The last argument tags every pasted point as "GRIP".
                    AggiungiPunto(Trim(ogniPunto(0)), .X1, .Y1, .Z1, Trim(ogniPunto(4)), "GRIP")
                Next
            End If


            NomeSt = CartellaJalraTro + "\temp\" + "CopiaLinee.TXT"
            If System.IO.File.Exists(NomeSt) = True Then
                a$ = My.Computer.FileSystem.ReadAllText(NomeSt)
                ContenutoArchivio = Split(a$, vbNewLine)
                For n = 0 To UBound(ContenutoArchivio) - 1
                    ' Line records carry both endpoints in fields 0-5. Fields 6 and 10-12 go
                    ' straight to AggiungiLinea, fields 8-9 and 13-14 go through the Configura
                    ' defaults, and the padding covers indexes up to 14.
                    ogniDato = Split(ContenutoArchivio(n) + ",,,,,,,,,,,,,,,,,,", ",")
                    .X1 = Val(ogniDato(0))
                    .Y1 = Val(ogniDato(1))
                    .Z1 = Val(ogniDato(2))
                    .X2 = Val(ogniDato(3))
                    .Y2 = Val(ogniDato(4))
                    .Z2 = Val(ogniDato(5))
                    .BloccatoDefault = Val(ogniDato(8))
                    .CongelatoDefault = Val(ogniDato(9))
                    .FontDefault = ogniDato(13)
                    .HFontDefault = Val(ogniDato(14))


                    ' Both endpoints go through the same polar rotation as the points, using the
                    ' AZ3 and Z3 computed in the points block above.
                    If ContinuaSiNo = 1 Then
                        CARPO(TerzoPuntoX, TerzoPuntoY, TerzoPuntoZ, .X1, .Y1, .Z1)
                        .AZ = .AZ + .AZ3
                        .X1 = PrimoPuntoX + .D * Math.Sin(.AZ)
                        .Y1 = PrimoPuntoY + .D * Math.Cos(.AZ)
                        .Z1 = .Z1 + .Z3

                        CARPO(TerzoPuntoX, TerzoPuntoY, TerzoPuntoZ, .X2, .Y2, .Z2)
                        .AZ = .AZ + .AZ3
                        .X2 = PrimoPuntoX + .D * Math.Sin(.AZ)
                        .Y2 = PrimoPuntoY + .D * Math.Cos(.AZ)
                        .Z2 = .Z2 + .Z3
                    End If

                    AggiungiLinea(.X1, .Y1, .Z1, .X2, .Y2, .Z2, Trim(ogniDato(6)), ogniDato(10), Val(ogniDato(11)), Val(ogniDato(12)))
                Next
            End If

            ' Called once, after both files have been read.
            RigeneraTutto()

        End With
    End Sub
    ''' <summary>
    ''' Fills the five-row grid on Messaggi. Rows 0-3 list the four reference points, with Nord
    ''' taken from Y and EST from X. Rows 1 and 3 also show each pair's distance and height
    ''' difference from CARPO's .D and .Dislivello. Row 4 shows the third/fourth pair minus the
    ''' first/second pair: 100.000 against 100.050 shows 0.050, a length mismatch that the rotation
    ''' in InquadraGrip does not correct.
    ''' </summary>
    Sub AnteprimaInquadramento()

        Dim A As Double
        Dim B As Double
        Dim C As Double
        Dim D As Double


        With Messaggi.DataGridView1
            .RowCount = 5
            .ColumnCount = 6
            .Columns(0).HeaderText = " NOME "
            .Columns(1).HeaderText = " Nord "
            .Columns(2).HeaderText = " EST "
            .Columns(3).HeaderText = " QUOTA "
            .Columns(4).HeaderText = " DISTANZA "
            .Columns(5).HeaderText = " DISLIVELLO "
            .Rows(0).Cells(0).Value = PrimoPuntoNome
            ' The format gives at least one integer digit and always three decimals, so 1234.5
            ' shows as 1234.500.
            .Rows(0).Cells(1).Value = Format(PrimoPuntoY, "##########0.000")
            .Rows(0).Cells(2).Value = Format(PrimoPuntoX, "##########0.000")
            .Rows(0).Cells(3).Value = Format(PrimoPuntoZ, "##########0.000")
            .Rows(1).Cells(0).Value = SecondoPuntoNome
            .Rows(1).Cells(1).Value = Format(SecondoPuntoY, "##########0.000")
            .Rows(1).Cells(2).Value = Format(SecondoPuntoX, "##########0.000")
            .Rows(1).Cells(3).Value = Format(SecondoPuntoZ, "##########0.000")
            .Rows(2).Cells(0).Value = TerzoPuntoNome
            .Rows(2).Cells(1).Value = Format(TerzoPuntoY, "##########0.000")
            .Rows(2).Cells(2).Value = Format(TerzoPuntoX, "##########0.000")
            .Rows(2).Cells(3).Value = Format(TerzoPuntoZ, "##########0.000")
            .Rows(3).Cells(0).Value = QuartoPuntoNome
            .Rows(3).Cells(1).Value = Format(QuartoPuntoY, "##########0.000")
            .Rows(3).Cells(2).Value = Format(QuartoPuntoX, "##########0.000")
            .Rows(3).Cells(3).Value = Format(QuartoPuntoZ, "##########0.000")

            CARPO(PrimoPuntoX, PrimoPuntoY, PrimoPuntoZ, SecondoPuntoX, SecondoPuntoY, SecondoPuntoZ)
            A = Configura.D
            B = Configura.Dislivello

            .Rows(1).Cells(4).Value = Format(A, "##########0.000")
            .Rows(1).Cells(5).Value = Format(B, "##########0.000")

            CARPO(TerzoPuntoX, TerzoPuntoY, TerzoPuntoZ, QuartoPuntoX, QuartoPuntoY, QuartoPuntoZ)
            C = Configura.D
            D = Configura.Dislivello

            .Rows(3).Cells(4).Value = Format(C, "##########0.000")
            .Rows(3).Cells(5).Value = Format(D, "##########0.000")
            .Rows(4).Cells(4).Value = Format(C - A, "##########0.000")
            .Rows(4).Cells(5).Value = Format(D - B, "##########0.000")
            .Rows(4).Cells(3).Value = "Differenza"

        End With
        Messaggi.CheckBox1.Text = "Inquadramento Baricentrico"
    End Sub

    ''' <summary>
    ''' Writes each selected entity of the four collections to its own file in temp, one line per
    ''' entity, overwriting earlier copies. ContinuaSiNo starts at -1 and becomes 1 once anything is
    ''' written; this is the flag InquadraGrip tests.
    ''' </summary>
    Public Sub CopiaInFile()
        Dim n As Long
        Dim NomeSt As String
        Dim oGniDato As String
        Dim w As System.IO.StreamWriter
        If System.IO.File.Exists(CartellaJalraTro & "\temp\" & "GRIP.txt") Then Kill(CartellaJalraTro & "\temp\" & "GRIP.txt")
        ContinuaSiNo = -1
        NomeSt = CartellaJalraTro & "\temp\" & "CopiaPunti.TXT"
        ' ASCII encoding turns any non-ASCII character in the written text into '?'.
        w = My.Computer.FileSystem.OpenTextFileWriter(NomeSt, False, System.Text.Encoding.ASCII)
        For n = 0 To PuntoTot - 1
            If Punto(n).Selezionato = 1 Then
                ' CompattaPunti leaves its text in Configura.ArchivioCompattato, so the value is
                ' read right after each call, before the next entity overwrites it.
                CompattaPunti(n)
                oGniDato = Configura.ArchivioCompattato
                ' The vbCrLf after every record is why InquadraGrip ends its loops one before
                ' UBound.
                w.Write(oGniDato & vbCrLf)
                ContinuaSiNo = 1
            End If
        Next
        w.Close()

        NomeSt = CartellaJalraTro & "\temp\" & "CopiaLinee.TXT"
        w = My.Computer.FileSystem.OpenTextFileWriter(NomeSt, False, System.Text.Encoding.ASCII)
        For n = 0 To LineaTot - 1
            If Linea(n).Selezionato = 1 Then
                CompattaLinee(n)
                oGniDato = Configura.ArchivioCompattato
                w.Write(oGniDato & vbCrLf)
                ContinuaSiNo = 1
            End If
        Next
        w.Close()

        NomeSt = CartellaJalraTro & "\temp\" & "CopiaSette.TXT"
        w = My.Computer.FileSystem.OpenTextFileWriter(NomeSt, False, System.Text.Encoding.ASCII)
        For n = 0 To SetteTot - 1
            If ContornoSette(n).Selezionato = 1 Then
                CompattaSette(n)
                oGniDato = Configura.ArchivioCompattato
                w.Write(oGniDato & vbCrLf)
                ContinuaSiNo = 1
            End If
        Next
        w.Close()

        NomeSt = CartellaJalraTro & "\temp\" & "CopiaPoliLinee.TXT"
        w = My.Computer.FileSystem.OpenTextFileWriter(NomeSt, False, System.Text.Encoding.ASCII)
        For n = 0 To PolilineaTot - 1
            If Polilinea(n).Selezionato = 1 Then
                CompattaPolilinea(n)
                oGniDato = Configura.ArchivioCompattato
                w.Write(oGniDato & vbCrLf)
                ContinuaSiNo = 1
            End If
        Next
        w.Close()
        ' The offer to start placing the two GRIP points through EseguiComando appears only after
        ' something was copied.
        If ContinuaSiNo = 1 Then
            If MsgBox("Selezione copiata!" + vbNewLine + vbNewLine + "Vuoi inserire due Punti GRIP per Inquadramento?", MsgBoxStyle.Exclamation + vbYesNo, "Inserimento Punti GRIP") = vbYes Then
                Comando_Disegno = Punti_Grip
                EseguiComando()
            End If
        Else
            MsgBox("Selezionare entità prima di usare questo comando!")
        End If
    End Sub
    ''' <summary>
    ''' Compares the answer with vbYes before switching Comando_Disegno to Punti_Inquadramento and
    ''' dispatching it through EseguiComando.
    ''' </summary>
    Sub AggiungiInquadramento()
        Dim Risposta As String
        Risposta = (MessageBox.Show("Aggiungere 2 Punti per Inquadramento?", "Inquadramento", MessageBoxButtons.YesNo, MessageBoxIcon.Hand, MessageBoxDefaultButton.Button1))
        If Risposta = vbYes Then
            Comando_Disegno = Punti_Inquadramento
            EseguiComando()
        End If

    End Sub
    ''' <summary>
    ''' Clears the temp folder, starts OK_OmniaGeo.EXE from the application folder and blocks until
    ''' it exits, then processes the files found in temp.
    ''' </summary>
    Sub ApriGraficaPregeo()
        ' Dir with a wildcard only tests whether at least one file exists, so Kill is not called
        ' on an empty folder.
        If Dir(CartellaJalraTro + "\temp\" + "*.*") <> "" Then Kill(CartellaJalraTro + "\temp\" + "*.*")
        Dim ProgrammaOK As Process = Process.Start(Application.StartupPath & "\OK_OmniaGeo.EXE")
        ProgrammaOK.WaitForExit()

        NomeDelFile = CartellaJalraTro + "\temp\esporta_punti_elaborati.txt"
        If System.IO.File.Exists(CartellaJalraTro + "\temp\ESPORTA_PROPOSTA.txt") Then

        End If

        Dim Unione$
        ' The booklet export is copied to esporta_punti_elaborati.DAT, with LibrettoSplit.Estratto
        ' appended unless that value is "N".
        If System.IO.File.Exists(CartellaJalraTro + "\temp\ESPORTA_LIBRETTO.txt") Then
            Unione$ = My.Computer.FileSystem.ReadAllText(CartellaJalraTro + "\temp\ESPORTA_LIBRETTO.txt")
            If LibrettoSplit.Estratto <> "N" Then Unione$ += LibrettoSplit.Estratto
            My.Computer.FileSystem.WriteAllText(CartellaJalraTro & "\temp\" & "esporta_punti_elaborati.DAT", Unione$, False, System.Text.Encoding.ASCII)
        End If
        CSV.ShowDialog()

        With Configura
            ' associa_estratto.TXT holds a file name under C:\PREGEO\ESTRATTI. When that file
            ' exists, the association file and the .EMP and .PNG with the same base name are
            ' copied into the working folder under fixed names.
            If Dir(CartellaJalraTro + "\temp\associa_estratto.TXT") <> "" Then
                Unione$ = My.Computer.FileSystem.ReadAllText(CartellaJalraTro + "\temp\associa_estratto.TXT")
                If Dir("C:\PREGEO\ESTRATTI\" & Unione$) <> "" Then
                    FileCopy(CartellaJalraTro + "\temp\associa_estratto.TXT", .CartellaLavoro & "\EstrattoAssociato.TXT")
                    FileLocale = "c:\pregeo\estratti\" + Path.ChangeExtension(Unione$, "EMP")
                    FileCopy(FileLocale, .CartellaLavoro & "\ESTRATTO.EMP")
                    ' The colon keeps both statements inside the single-line If, so MancaImmagine
                    ' becomes -1 only when a bitmap was disposed. The disposal happens before
                    ' ESTRATTO.PNG is overwritten.
                    If BitMap IsNot Nothing Then BitMap.Dispose() : MancaImmagine = -1
                    FileCopy(Path.ChangeExtension(FileLocale, "PNG"), .CartellaLavoro & "\ESTRATTO.PNG")
                End If

                ' These flags are set whenever the association file exists, even if the named
                ' extract was not found. PuntiEstrattoSiNo is 1 only while CaricaEstrattoOriginale
                ' runs.
                .MappaSiNo = 1
                .PuntiEstrattoSiNo = 1
                .EstrattoSiNo = 1
                .AreaParticelleSiNo = 1
                .MisurateSiNo = 0
                CaricaEstrattoOriginale()
                .AntiAliasing = 1
                .PuntiEstrattoSiNo = 0
            End If

            ' The regeneration, with ZoomTuttoSiNo set, comes before DP_SALVAUNDO, so that call
            ' sees the final state.
            .PDescrizioneSiNo = 1
            .PQuoteSiNo = 1
            ZoomTuttoSiNo = 1
            RigeneraTutto()
            DP_SALVAUNDO()
        End With


    End Sub
End Module
