''' <summary>
''' Marks entities as selected by setting their Selezionato flag to 1 in the shared arrays Punto,
''' Linea, ContornoSette, Polilinea, Raster and Rigenera, each scanned from 0 to its Tot count minus
''' one. Every routine ends with Rigenerazione.RigeneraTutto so the display shows the new flags.
''' Selections add to whatever is already selected; only Seleziona_Escludi_Punti and
''' Seleziona_Mantieni_Punti clear flags. Some routines skip items whose Eliminato or Congelato flag
''' is nonzero, while others test only the name or description.
''' </summary>
Module Seleziona

    Public Sub Seleziona_Tutto()
        Dim cont As Long
        For cont = 0 To PuntoTot - 1
            If Punto(cont).Eliminato = 0 And Punto(cont).Congelato = 0 Then
                Punto(cont).Selezionato = 1
            End If
        Next
        For cont = 0 To LineaTot - 1
            If Linea(cont).Eliminato = 0 And Linea(cont).Congelato = 0 Then
                Linea(cont).Selezionato = 1
            End If
        Next
        For cont = 0 To SetteTot - 1
            If ContornoSette(cont).Eliminato = 0 And ContornoSette(cont).Congelato = 0 Then
                ContornoSette(cont).Selezionato = 1
            End If
        Next
        For cont = 0 To PolilineaTot - 1
            If Polilinea(cont).Eliminato = 0 And Polilinea(cont).Congelato = 0 Then
                Polilinea(cont).Selezionato = 1
            End If
        Next
        For cont = 0 To RasterTot - 1
            If Raster(cont).Eliminato = 0 And Raster(cont).Congelato = 0 Then
                Raster(cont).Selezionato = 1
            End If
        Next
        Rigenerazione.RigeneraTutto()
    End Sub

    Public Sub Seleziona_Stazioni()

        Dim cont As Long
        Dim Nome As String
        For cont = 0 To PuntoTot - 1
            If Punto(cont).Congelato = 0 And Punto(cont).Eliminato = 0 Then
                Nome = Punto(cont).Nome
                ' A station name is three characters ending in 00, such as 300, or longer and
                ' ending in 000, such as 12000.
                If Len(Nome) = 3 And Right(Nome, 2) = "00" Then
                    Punto(cont).Selezionato = 1
                End If
                If Len(Nome) > 3 And Right(Nome, 3) = "000" Then
                    Punto(cont).Selezionato = 1
                End If
            End If
        Next cont
        Rigenerazione.RigeneraTutto()

    End Sub

    Public Sub Seleziona_Stazione_Punti()
        Dim cont As Long
        Dim NomeInput As String
        Dim TipoSt As Integer = -1
        NomeInput = InputBox("Nome Stazione" & vbCrLf & vbCrLf, "Seleziona Stazione con Punti", "")
        If NomeInput = "" Then Exit Sub
        Dim Nome As String
        Nome = NomeInput

        ' Type 1 covers the hundred numbers from the input upward, and type 2 covers the thousand:
        ' input 300 selects names with Val 300 to 399, and input 2000 selects 2000 to 2999.
        If Len(Nome) = 3 And Right(Nome, 2) = "00" Then TipoSt = 1
        If Len(Nome) > 3 And Right(Nome, 3) = "000" Then TipoSt = 2

        If TipoSt = -1 Then
            MsgBox("NON è una Stazione!")
            Exit Sub
        End If

        For cont = 0 To PuntoTot - 1
            If Punto(cont).Eliminato = 0 And Punto(cont).Congelato = 0 Then
                Select Case TipoSt
                    Case 1
                        Nome = Punto(cont).Nome
                        ' Val reads leading digits only, so a name such as 305A counts as 305, and
                        ' a name with no leading digits counts as 0.
                        If Val(Nome) - Val(NomeInput) < 100 And Val(Nome) >= Val(NomeInput) Then Punto(cont).Selezionato = 1
                    Case 2
                        Nome = Punto(cont).Nome
                        If Val(Nome) - Val(NomeInput) < 1000 And Val(Nome) >= Val(NomeInput) Then Punto(cont).Selezionato = 1
                End Select

            End If
        Next cont
        Rigenerazione.RigeneraTutto()
    End Sub

    Public Sub Seleziona_PF()

        Dim cont As Long
        For cont = 0 To PuntoTot - 1
            ' Only the first two characters are compared, case-sensitively, and deleted or frozen
            ' points are not excluded here.
            If Mid(Punto(cont).Nome, 1, 2) = "PF" Then
                Punto(cont).Selezionato = 1
            End If
        Next
        Rigenerazione.RigeneraTutto()

    End Sub

    Public Sub Seleziona_Escludi_Punti()
        Dim cont As Long
        For cont = 0 To PuntoTot - 1
            Punto(cont).Selezionato = 0
        Next cont
        Rigenerazione.RigeneraTutto()
    End Sub

    Public Sub Seleziona_GPS()

        If LibrettoSplit.Libretto = "" Then
            MsgBox("Nessun riferimento nel Libretto Misure a Punti GPS!")
        Else
            Dim ListaPuntiLibretto As String = " "
            Dim cont As Long
            ' Runs before Riga12 is split, so the rows read below are whatever LibrettoSplit holds
            ' after this call.
            EsplodiLibretto()

            Dim riga As Object = Split(LibrettoSplit.Riga12, vbCrLf)
            Dim riga2 As Object

            ' Stops one short of UBound, so the piece after the last line break is not read. Field
            ' 0 is the row type: type 1 rows always add their field 1 name, and type 2 rows add it
            ' only when the row contains a comma.
            For cont = 0 To UBound(riga) - 1
                riga2 = Split(riga(cont), "|")
                If Val(riga2(0)) = 1 Then
                    ListaPuntiLibretto = ListaPuntiLibretto & riga2(1) & " "
                End If
                If Val(riga2(0)) = 2 Then
                    If InStr(riga(cont), ",") > 0 Then
                        ListaPuntiLibretto = ListaPuntiLibretto & riga2(1) & " "
                    End If
                End If
            Next cont

            For cont = 0 To PuntoTot - 1
                ' The list starts and ends with a space, and each name is padded with spaces, so
                ' only whole names match: in " 12 PF3 " the name 12 matches but 1 does not.
                If InStr(ListaPuntiLibretto, " " & Punto(cont).Nome & " ") > 0 Then Punto(cont).Selezionato = 1
            Next cont
            Rigenerazione.RigeneraTutto()
        End If
    End Sub

    Public Sub Seleziona_Descrizione()
        ' Set before the prompt, so it stays -1 even when the input is cancelled or left empty.
        ContinuaSiNo = -1
        Dim cont As Long
        Dim Descr As String
        Descr = InputBox("Inserisci Descrizione" & vbCrLf & vbCrLf, "Seleziona per Descrizione", "")
        If Descr = "" Then Exit Sub

        For cont = 0 To PuntoTot - 1
            ' Case-insensitive substring match on the description, with no check of the Eliminato
            ' or Congelato flags.
            If InStr(UCase(Punto(cont).Descrizione), UCase(Descr)) > 0 Then
                Punto(cont).Selezionato = 1
            End If
        Next cont
        Rigenerazione.RigeneraTutto()
    End Sub

    Public Sub Seleziona_Tutti_Punti()
        Dim cont As Long
        For cont = 0 To PuntoTot - 1
            If Punto(cont).Congelato = 0 And Punto(cont).Eliminato = 0 Then Punto(cont).Selezionato = 1
        Next cont
        Rigenerazione.RigeneraTutto()
    End Sub

    Public Sub Seleziona_Mantieni_Punti()
        Dim cont As Long
        For cont = 0 To RigeneraTot - 1
            ' Clears Rigenera entries whose Entita is not 1, along with the four non-point arrays.
            ' The Punto array is not touched, so its flags keep their values.
            If Rigenera(cont).Entita <> 1 Then
                Rigenera(cont).Selezionato = 0
            End If
        Next cont
        For cont = 0 To LineaTot - 1
            Linea(cont).Selezionato = 0
        Next cont
        For cont = 0 To SetteTot - 1
            ContornoSette(cont).Selezionato = 0
        Next cont
        For cont = 0 To PolilineaTot - 1
            Polilinea(cont).Selezionato = 0
        Next cont
        For cont = 0 To RasterTot - 1
            Raster(cont).Selezionato = 0
        Next cont
        Rigenerazione.RigeneraTutto()
    End Sub

    Public Sub Seleziona_Punti_100()
        Dim cont As Long
        For cont = 0 To PuntoTot - 1
            ' Selects names whose Val is above 0 and below 100: for example, 5 and 45A are
            ' selected, while 0, 100 and ABC are not.
            If Val(Punto(cont).Nome) < 100 And Val(Punto(cont).Nome) > 0 Then
                Punto(cont).Selezionato = 1
            End If
        Next cont

        Rigenerazione.RigeneraTutto()
    End Sub

    Public Sub Seleziona_Punti_Nonumeri()
        Dim cont As Long
        For cont = 0 To PuntoTot - 1
            If Not IsNumeric(Punto(cont).Nome) Then Punto(cont).Selezionato = 1
        Next cont
        Rigenerazione.RigeneraTutto()
    End Sub


End Module
