' Checks whether a different program version is published online and, if so, opens the
' Aggiornamento dialog. The local executable's file version, with its dots removed, is compared
' with the first ten characters of a remote version text file. A connection check runs first and
' can end the routine early.
Namespace JalraTroMappa2026
Module Module1

    Sub VerificaAggiornamento()
        ' This file in RISORSE turns the check off; CartellaJalraTro must already be set.
        If Dir(JalraTro.CartellaJalraTro + "\RISORSE\DisattivaAvvisoAggiornamenti.TXT") <> "" Then Exit Sub
        Dim Dati As String
        Dim DatiGitHub As String        ' Dati del file versione sul server
        Dim Cartella As String = Application.StartupPath & "\" & Application.ProductName
        Dim fileversion As FileVersionInfo = FileVersionInfo.GetVersionInfo(Cartella)
        Dim FileVersione As String = fileversion.FileVersion.ToString
        Dati = Replace(FileVersione, ".", "")

        VerificaConnessione()
        ' A Connessione value of -1 is treated as offline: Logato is set to 1 and the server is
        ' not contacted.
        If Connessione = -1 Then
            Logato = 1
            Exit Sub
        End If

        Dim datipath As String = "https://aggiornamenti.example/collaudo/VERSIONE.TXT"
        Using wb As New System.Net.WebClient()
            Try
                Using stream As System.IO.Stream = wb.OpenRead(datipath)
                    Using webread As New System.IO.StreamReader(stream)
                        DatiGitHub = webread.ReadToEnd   ' Legge l'intero contenuto del webread
                    End Using
                End Using
            Catch ex As Exception
            End Try

        End Using
        DatiGitHub = Mid(DatiGitHub, 1, 10)
        ' A failed read leaves nothing after Trim, so no dialog opens. Otherwise any difference
        ' opens the dialog, not only a higher version number.
        If Trim(DatiGitHub) <> "" AndAlso Trim(Dati) <> Trim(DatiGitHub) Then
            Aggiornamento.ShowDialog()
        End If

    End Sub
End Module
End Namespace
