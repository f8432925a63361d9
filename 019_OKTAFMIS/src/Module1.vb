''' <summary>
''' Converts a fixed-width distance file from the pregeo\arch folder into a text list under
''' fiducial\dati. The file is split into 76-character records, and each record holds two point
''' identifiers. Each identifier is turned into a "PF" name through the shared Pregeo fields
''' PFNomeDopo and PFNomePrima and the Pregeo.ComponiPF call. The two names are ordered, and
''' measurement columns are added after them. The rebuilt lines replace the records in ElencoDis and
''' are then written out in ASCII with CRLF line endings.
''' </summary>
Module Module1

    Public Sub GeneraMisUmana()
            Dim RigaDis As String
            Dim Righe As Double
            Dim DD As Double
            Dim RR As String
            Dim ElencoDis As New List(Of String)
            Dim PFRif As String
            Dim PFMis As String
            Dim A1 As String
            Dim FileNomeCompleto As String
            Dim FileDis As IO.StreamWriter

            ' With no file name set, nothing is read or written.
            If Pregeo.NomeFileDis = "" Then Exit Sub

            RigaDis = My.Computer.FileSystem.ReadAllText(Pregeo.DrivePregeoProg & "\pregeo\arch\" & Pregeo.NomeFileDis)
            Righe = Len(RigaDis)

            ' Records are taken as 76 characters plus one separator, so they start at 1, 78, 155
            ' and so on; a short final piece is kept as it is.
            For DD = 1 To Righe Step 77
                ElencoDis.Add(Mid(RigaDis, DD, 76))
            Next

            RR = ""
            Righe = ElencoDis.Count - 1

            For DD = 0 To Righe
                RigaDis = ElencoDis(DD)
                A1 = Mid(RigaDis, 7, 4)
                ' A code below 1000 keeps its last three characters with spaces turned into zeros,
                ' so "  12" becomes "012".
                If Val(A1) < 1000 Then
                    A1 = Right(A1, 3)
                    A1 = Replace(A1, " ", "0")
                    Pregeo.PFNomeDopo = "PF" & Replace(Mid(RigaDis, 16, 2), " ", "0") & "/" & A1 & Replace(Mid(RigaDis, 12, 1), " ", "0") & "/" & Left(RigaDis, 5)
                Else
                    Pregeo.PFNomePrima = "PF" & Replace(Mid(RigaDis, 16, 2), " ", "0") & "/" & A1 & Replace(Mid(RigaDis, 12, 1), " ", "0") & "/" & Left(RigaDis, 5)
                    ' Both branches then read the name from PFNomeDopo, so ComponiPF runs right
                    ' after PFNomePrima is set.
                    Pregeo.ComponiPF()
                End If
                PFRif = Pregeo.PFNomeDopo

                ' The second point uses the same layout as the first, shifted by 18 columns.
                A1 = Mid(RigaDis, 25, 4)
                If Val(A1) < 1000 Then
                    A1 = Right(A1, 3)
                    A1 = Replace(A1, " ", "0")
                    Pregeo.PFNomeDopo = "PF" & Replace(Mid(RigaDis, 34, 2), " ", "0") & "/" & A1 & Replace(Mid(RigaDis, 30, 1), " ", "0") & "/" & Mid(RigaDis, 19, 5)
                Else
                    Pregeo.PFNomePrima = "PF" & Replace(Mid(RigaDis, 34, 2), " ", "0") & "/" & A1 & Replace(Mid(RigaDis, 30, 1), " ", "0") & "/" & Mid(RigaDis, 19, 5)
                    Pregeo.ComponiPF()
                End If
                PFMis = Pregeo.PFNomeDopo
                A1 = " " & Mid(RigaDis, 51, 12) & Mid(RigaDis, 64, 12) & "  " & Mid(RigaDis, 37, 4) & " " & Mid(RigaDis, 41, 7)
                ' The comparison is on strings, so each line puts the lexically smaller name
                ' first.
                If PFRif < PFMis Then
                    RR = PFRif & "- " & PFMis & A1
                Else
                    RR = PFMis & "- " & PFRif & A1
                End If
                ElencoDis(DD) = RR
            Next

            ' The output name is built from the first two characters of the input name, so "AB123"
            ' gives "AB.DDD", and an existing file is overwritten.
            RR = Mid(Pregeo.NomeFileDis, 1, 2) & ".DDD"
            FileNomeCompleto = Pregeo.DrivePregeoProg & "\fiducial\dati\" & RR
            FileDis = My.Computer.FileSystem.OpenTextFileWriter(FileNomeCompleto, False, System.Text.Encoding.ASCII)
            FileDis.NewLine = vbCrLf
            For DD = 0 To Righe Step 1
                FileDis.WriteLine(ElencoDis(DD))
            Next
            FileDis.Close()
    End Sub

End Module
