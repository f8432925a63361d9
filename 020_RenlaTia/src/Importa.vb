' Loads a .DAT measurement booklet and turns its proposal points into drawing points, then fills
' in each point's description and two heights from the booklet's type 1, 2 and 5 records, matching
' point names with their last character removed. A second routine copies every PNG background
' sheet, together with its .EMP companion, into the work folder under a new unique number. It then
' adds an INQUADRAMENTO record built from the EMP file to MAPPE.TXT and reloads the rasters. Both
' routines work through shared module state (Commando, FileRemoto, Configura, Punto, PuntoTot,
' Mappe_TXT).
Imports System.IO
Module Importa
    ''''''''''''''''''''''''''''''''''''''''''''''''''
    'Routine di Caricamento Libretto delle Misure .DAT
    'Modificato il 15.02.2025
    ''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Sub CaricaDaLibrettoDat()
        Dim Libretto
        Dim ComandoPrecedente As String
        Dim i As Integer
        Dim j As Integer
        Dim RigaDati
        Dim Tipo As Double
        Dim EtichettaTratteggiata As String
        'Devo vedere se mi e' stato dato un comando (Caso Desktop Void)
        ComandoPrecedente = Commando
        Commando = ""
        Dim FD As New OpenFileDialog
        If ComandoPrecedente = "" Then
            With FD
                .Title = "Indica il Libretto delle Misure con Proposta di Aggiornamento"
                .Filter = "Libretto DAT (*.DAT)|*.DAT"
                .FilterIndex = 1
                .RestoreDirectory = False
                If .ShowDialog() = DialogResult.OK Then
                    FileRemoto = .FileName
                    ContinuaSiNo = 1
                Else
                    ' ContinuaSiNo tells the caller the outcome: 1 when a file was chosen, -1 when
                    ' the dialog was cancelled.
                    ContinuaSiNo = -1
                    Exit Sub
                End If
            End With
        End If
        LibrettoSplit.Libretto = My.Computer.FileSystem.ReadAllText(FileRemoto)
        ' EsplodiLibretto must run after Libretto is filled, because the loops below read its
        ' sections PuntiProposta and PuntiLProposta.
        Call EsplodiLibretto()
        'Prima i punti della Proposta
        Libretto = Split(LibrettoSplit.PuntiProposta, vbCrLf)
        With Configura
            ' The loop stops at UBound - 1 because splitting text that ends in vbCrLf leaves an
            ' empty last element, so a final line with no newline after it is skipped. Field 1 is
            ' the name, and field 3 is passed before field 2.
            For i = 0 To UBound(Libretto) - 1
                RigaDati = Split(Libretto(i), "|")
                ' The Configura defaults are set before each AggiungiPunto, so every proposal
                ' point is locked, has zero heights and goes on layer PROPOSTA_PUNTO.
                .BloccatoDefault = 1
                .HPDefault = 0
                .HSDefault = 0
                .NomeLayer = "PROPOSTA_PUNTO"
                Call AggiungiPunto(RigaDati(1), Val(RigaDati(3)), Val(RigaDati(2)), 0, "", .NomeLayer)
            Next
            '
            'Importo DESCRIZIONE
            '
            Libretto = Split(LibrettoSplit.Libretto, vbCrLf)
            ComandoPrecedente = ""
            For i = 0 To UBound(Libretto) - 1
                RigaDati = Split(Libretto(i), "|")
                Tipo = Val(RigaDati(0))
                If Tipo = 1 Or Tipo = 2 Or Tipo = 5 Then
                    ' The second-to-last field is taken because records end with "|". For fields
                    ' 2, P12, 5.0, Muro and an empty one, UBound is 4, so field 3 gives the line
                    ' P12|Muro.
                    If IsNumeric(RigaDati(UBound(RigaDati) - 1)) = False Then
                        ComandoPrecedente = ComandoPrecedente & RigaDati(1) & "|" & RigaDati(UBound(RigaDati) - 1) & vbCrLf
                    End If
                End If
            Next
            Libretto = Split(ComandoPrecedente, vbCrLf)
            For i = 0 To PuntoTot - 1
                ' Dropping the last character lets a drawing point named P12A match booklet name
                ' P12. When a name appears more than once, the last match wins.
                ComandoPrecedente = Mid(Punto(i).Nome, 1, Len(Punto(i).Nome) - 1)
                For j = 0 To UBound(Libretto) - 1
                    RigaDati = Split(Libretto(j), "|")
                    If RigaDati(0) = ComandoPrecedente Then
                        Punto(i).Descrizione = RigaDati(1)
                    End If
                Next
            Next
            '
            Libretto = Split(LibrettoSplit.Libretto, vbCrLf)
            ComandoPrecedente = ""
            For i = 0 To UBound(Libretto) - 1
                RigaDati = Split(Libretto(i), "|")
                Tipo = Val(RigaDati(0))
                If Tipo = 1 Or Tipo = 2 Then
                    ' The HP pass keeps only numeric values from type 1 or 2 records that have
                    ' more than five fields (UBound > 4).
                    If IsNumeric(RigaDati(UBound(RigaDati) - 1)) = True And UBound(RigaDati) > 4 Then
                        ComandoPrecedente = ComandoPrecedente & RigaDati(1) & "|" & RigaDati(UBound(RigaDati) - 1) & vbCrLf
                    End If
                End If
            Next
            Libretto = Split(ComandoPrecedente, vbCrLf)
            For i = 0 To PuntoTot - 1
                ComandoPrecedente = Mid(Punto(i).Nome, 1, Len(Punto(i).Nome) - 1)
                For j = 0 To UBound(Libretto) - 1
                    RigaDati = Split(Libretto(j), "|")
                    If RigaDati(0) = ComandoPrecedente Then
                        Punto(i).HP = Val(RigaDati(1))
                    End If
                Next
            Next
            Libretto = Split(LibrettoSplit.Libretto, vbCrLf)
            ComandoPrecedente = ""
            For i = 0 To UBound(Libretto) - 1
                RigaDati = Split(Libretto(i), "|")
                Tipo = Val(RigaDati(0))
                ' The HS pass reads type 1 records only, so a type 2 record sets HP but leaves HS
                ' at its default.
                If Tipo = 1 Then
                    If IsNumeric(RigaDati(UBound(RigaDati) - 1)) = True And UBound(RigaDati) > 4 Then
                        ComandoPrecedente = ComandoPrecedente & RigaDati(1) & "|" & RigaDati(UBound(RigaDati) - 1) & vbCrLf
                    End If
                End If
            Next
            Libretto = Split(ComandoPrecedente, vbCrLf)
            For i = 0 To PuntoTot - 1
                ComandoPrecedente = Mid(Punto(i).Nome, 1, Len(Punto(i).Nome) - 1)
                For j = 0 To UBound(Libretto) - 1
                    RigaDati = Split(Libretto(j), "|")
                    If RigaDati(0) = ComandoPrecedente Then
                        Punto(i).HS = Val(RigaDati(1))
                    End If
                Next
            Next
            'Poi gli Punti a L della Proposta
            Libretto = Split(LibrettoSplit.PuntiLProposta, vbCrLf)
            For i = 0 To UBound(Libretto) - 1
                RigaDati = Split(Libretto(i), "|")
                ' L points are added after the matching passes, which loop only up to the PuntoTot
                ' of that moment, so these points get no booklet description or heights.
                .DescrizioneDefault = ""
                .ColoreDefault = "Blue"
                .BloccatoDefault = 1
                .HPDefault = 0
                .HSDefault = 0
                .NomeLayer = "PROPOSTA_PUNTO_ELLE"
                Call AggiungiPunto(RigaDati(1), Val(RigaDati(3)), Val(RigaDati(2)), 0, "", .NomeLayer)
            Next
            Call ImportaTratteggiateProposta()
            Call Importa7Proposta()
            ZoomTuttoSiNo = 1
            Call RigeneraTutto()
        End With
    End Sub
    '
    'Importo tutte le Tavolette di sfondo presenti in un Cartella per JalraTro
    'Comando DO, modificata il 28.01.2025
    '
    Public Sub ImportaDaCartellaCopia()
        Dim Stringa As String = ""
        Dim DatiOK
        Dim DatiEMP
        Dim DatiRiga
        ' GetDirectoryName on a path ending in "\" returns the COPIA folder itself. Only PNG files
        ' at its top level are listed.
        For Each FileCopia As String In My.Computer.FileSystem.GetFiles(Path.GetDirectoryName(CartellaJalraTro & "\RISORSE\COPIA\"), FileIO.SearchOption.SearchTopLevelOnly, "*.PNG")
            Stringa = Stringa & FileCopia & vbCrLf
        Next
        DatiOK = Split(Stringa, vbCrLf)
        With Configura
            For i As Integer = 0 To UBound(DatiOK) - 1
                ' NumeroUnico runs for each sheet so that every copy gets a new file name. The EMP
                ' file with the same base name must sit next to each PNG for the second FileCopy
                ' to succeed.
                Call NumeroUnico()
                FileRemoto = DatiOK(i)
                FileLocale = .CartellaLavoro & "\" & .NumeroUnico & ".PNG"
                FileCopy(FileRemoto, FileLocale)
                FileCopy(Path.ChangeExtension(FileRemoto, "EMP"), Path.ChangeExtension(FileLocale, "EMP"))
                'Vado a leggere il File .EMP
                Stringa = My.Computer.FileSystem.ReadAllText(Path.ChangeExtension(FileLocale, "EMP"))
                DatiEMP = Split(Stringa, vbCrLf)
                ' The last non-empty line of the EMP file supplies fields 2 to 4 of the
                ' INQUADRAMENTO record.
                DatiRiga = Split(DatiEMP(UBound(DatiEMP) - 1), "|")
                'Mappe TXT
                Mappe_TXT = Mappe_TXT & "6|INQUADRAMENTO|" & DatiRiga(2) & "|" & DatiRiga(3) & "|" & DatiRiga(4) & "|" & Path.ChangeExtension(Path.GetFileName(FileLocale), "PNG") & "|0|0|0|||" & vbCrLf
            Next
            ' The whole of Mappe_TXT overwrites MAPPE.TXT as ASCII before DP_CaricaRaster reloads
            ' the sheets.
            My.Computer.FileSystem.WriteAllText(.CartellaLavoro & "\MAPPE.TXT", Mappe_TXT, False, System.Text.Encoding.ASCII)
            .AntiAliasing = 1
            Call DP_CaricaRaster()
            Call InterrompiComando()
            Call Zoom_Tutto()
        End With
    End Sub
End Module
