''' <summary>
''' Imports drawing geometry from clipboard text holding CAD command output, in Italian or English
''' wording. Both routines read the clipboard, stop with a message if it is empty, ask for
''' confirmation, then scan the text line by line, taking X, Y and Z values and passing them to
''' AggiungiPunto, AggiungiLinea and AggiungiEstremoLinea. Coordinates and the current entity carry
''' from one line to the next through fields of Configura, so what a line does depends on the lines
''' before it. RigeneraTutto runs once, after the whole text is processed.
''' </summary>
Module DACAD

    ''' <summary>
    ''' Incolla i comandi dal clipboard di windows alla griglia
    ''' </summary>
    Public Sub IncollaComandiDaCad()
        Dim Riga As String = ""
        Dim Elaborato As String
        Dim Args As Object
        Dim i As Long

        Elaborato = Clipboard.GetText ' Incolla dal clipboard
        If Elaborato = "" Then
            MsgBox("Nessun dato in memoria!")
            Exit Sub
        End If
        ' Style 52 is Yes/No buttons (4) plus the exclamation icon (48); any answer but Yes leaves
        ' the drawing untouched.
        If MsgBox("Importare Disegno da Cad?", 52, "Importa Comandi da CAD") = MsgBoxResult.Yes Then
            Args = Split(Elaborato, vbCrLf)
            ' The loop stops before the last piece, so text after the final CRLF is not read.
            For i = 0 To UBound(Args) - 1
                Args(i) = Trim(Args(i))
                ' Blank lines and prompt lines starting with "Premere" are dropped; every kept
                ' line gets a trailing CRLF, so the next split ends with one empty piece that the
                ' second loop skips.
                If Args(i) <> "" And Left(Args(i), 7) <> "Premere" Then Riga = Riga & Args(i) & vbCrLf
            Next i
            Args = Split(Riga, vbCrLf)
            For i = 0 To UBound(Args) - 1
                Elaborato = Args(i)
                With Configura
                    ' Only the first seven characters are compared, so a keyword must start the
                    ' line. Entita is kept in Configura: a line with no keyword is read as part of
                    ' the last entity named, and entities 3 to 5 are recognised but add nothing.
                    Select Case Trim(Left(Trim(Elaborato), 7))
                        Case "PUNTO"
                            .Entita = 1
                        Case "LINEA", "LINE"
                            .Entita = 2
                        Case "CERCHIO", "CIRCLE"
                            .Entita = 3
                        Case "ARCO", "ARC"
                            .Entita = 4
                        Case "TESTO", "TEXT"
                            .Entita = 5
                    End Select
                    Select Case .Entita
                        Case 1
                            If InStr(Elaborato, "al punto") Or InStr(Elaborato, "a punto") Or InStr(Elaborato, "to point") Then
                                ' Val reads from just after "X=" and stops at the first character
                                ' that is not part of a number. For "a punto X=10.5 Y=2 Z=0" this
                                ' gives 10.5, 2 and 0.
                                .X1 = Val(Mid(Elaborato, InStr(Elaborato, "X=") + 2))
                                .Y1 = Val(Mid(Elaborato, InStr(Elaborato, "Y=") + 2))
                                .Z1 = Val(Mid(Elaborato, InStr(Elaborato, "Z=") + 2))
                                AggiungiPunto("*", .X1, .Y1, .Z1, "DaCad", "DADXF")
                            End If
                        Case 2
                            If InStr(Elaborato, "da punto") Or InStr(Elaborato, "dal punto") Or InStr(Elaborato, "from point") Then
                                .X1 = Val(Mid(Elaborato, InStr(Elaborato, "X=") + 2))
                                .Y1 = Val(Mid(Elaborato, InStr(Elaborato, "Y=") + 2))
                                .Z1 = Val(Mid(Elaborato, InStr(Elaborato, "Z=") + 2))
                            End If
                            ' "da punto" contains "a punto" and "dal punto" contains "al punto",
                            ' so start lines must be excluded here or they would also close a
                            ' line.
                            If InStr(Elaborato, "dal punto") = False And InStr(Elaborato, "da punto") = False Then
                                If InStr(Elaborato, "al punto") Or InStr(Elaborato, "a punto") Or InStr(Elaborato, "to point") Then
                                    .X2 = Val(Mid(Elaborato, InStr(Elaborato, "X=") + 2))
                                    .Y2 = Val(Mid(Elaborato, InStr(Elaborato, "Y=") + 2))
                                    .Z2 = Val(Mid(Elaborato, InStr(Elaborato, "Z=") + 2))
                                    ' The start point comes from X1..Z1 as set by the last "from"
                                    ' line, which may lie several lines earlier.
                                    AggiungiLinea(.X1, .Y1, .Z1, .X2, .Y2, .Z2, "DaCad", .ColoreDefault, .TratteggioDefault, .SpessoreDefault)
                                End If
                            End If
                    End Select
                End With
            Next
            RigeneraTutto()
        End If
    End Sub
    Public Sub IncollaPolilinee()
        Dim Elaborato As String
        Dim Riga As String = ""
        Dim i As Long
        Dim Args As Object
        Dim ArgsPt As Object
        Dim ArgChar As String

        Elaborato = Clipboard.GetText ' Incolla dal clipboard
        If Elaborato = "" Then
            MsgBox("Nessun dato in memoria!")
            Exit Sub
        End If
        Args = Split(Elaborato, vbCrLf)
        If MsgBox("Importare Disegno da Cad?", 52, "Importa Comandi da CAD") = MsgBoxResult.Yes Then
            NomePunto.ShowDialog()
            ' The import stops here when ContinuaSiNo is True after the dialog closes.
            If ContinuaSiNo = True Then Exit Sub
            For i = 0 To UBound(Args) - 1
                ArgsPt = Split(Args(i), "=")
                ' Splitting on "=" gives more than three pieces only when the line holds at least
                ' three "=" signs. For "X=1 Y=2 Z=3" the pieces are "X", "1 Y", "2 Z" and "3", so
                ' Val gives 1, 2 and 3.
                If UBound(ArgsPt) > 2 Then
                    If i > 0 Then ArgChar = UCase(Args(i - 1)) Else ArgChar = ""
                    ' A coordinate line that follows another line with "=" continues the polyline.
                    ' Otherwise it starts a new one and only sets X1..Z1. For the lines (0,0,0),
                    ' (5,0,0), (5,5,0) this adds two segments that share (5,0,0).
                    If InStr(ArgChar, "=") > 0 Then
                        With Configura
                            .X2 = Val(ArgsPt(1))
                            .Y2 = Val(ArgsPt(2))
                            .Z2 = Val(ArgsPt(3))
                            AggiungiLinea(.X1, .Y1, .Z1, .X2, .Y2, .Z2, "DaCad", .ColoreDefault, .TratteggioDefault, .SpessoreDefault)
                            AggiungiEstremoLinea(.X1, .Y1, .Z1)
                            AggiungiEstremoLinea(.X2, .Y2, .Z2)
                            ' The end just added becomes the start of the next segment.
                            .X1 = .X2
                            .Y1 = .Y2
                            .Z1 = .Z2
                        End With
                    Else
                        With Configura
                            .X1 = Val(ArgsPt(1))
                            .Y1 = Val(ArgsPt(2))
                            .Z1 = Val(ArgsPt(3))
                        End With
                    End If
                End If
            Next i
            RigeneraTutto()
        End If
    End Sub

End Module
