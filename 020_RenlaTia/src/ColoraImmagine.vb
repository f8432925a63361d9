Imports System.Drawing.Imaging

''' <summary>
''' Only palette index 0 changes, so pixel data stay untouched.
''' </summary>
Module ColoraImmagine
    ''' <summary>
    ''' Modifica il colore della prima entry di una bitmap monocromatica (0000) e salva il risultato come nuovo file.
    ''' </summary>
    Public Sub Bestia(ByVal NomeImmagine As String, ByVal Nuovocolore As Color)


        Dim InputPath As String = NomeImmagine
        Dim OutputPath As String
        Dim NewColor As Color = Nuovocolore

        ' --- 1. Validazione Input ---
        If Not System.IO.File.Exists(InputPath) Then
            MsgBox("Errore: File non trovato.")
            Exit Sub

        End If

        ' Failures inside this block are shown to the user, like a missing file or a wrong
        ' format.
        Try
            ' Usiamo Using per garantire che le risorse del Bitmap vengano rilasciate correttamente
            Using originalBmp As New Bitmap(InputPath)

                ' Controlla che l'immagine sia monocromatica (1bpp) come richiesto
                If originalBmp.PixelFormat <> PixelFormat.Format1bppIndexed Then
                    ' Any pixel format other than 1bpp indexed ends the call without saving
                    ' anything.
                    MsgBox("Errore: L'immagine non è in formato 1bpp Indexed.")
                    Exit Sub

                End If

                ' --- 3. Crea la Nuova Palette e Aggiorna ---

                ' Lavora sulla palette esistente
                Dim newPalette As ColorPalette = originalBmp.Palette

                ' Sostituisci la prima entry (indice 0) con il nuovo colore
                ' Poiché non ci sono riferimenti diretti ai pixel, questo è l'unico modo robusto
                newPalette.Entries(0) = NewColor

                ' Applica la palette modificata al Bitmap originale
                originalBmp.Palette = newPalette

                ' --- 5. Salvataggio ---
                Dim OutputDir As String = JalraTro.CartellaJalraTro & "\temp"
                Dim NomeFile As String = "Temp"
                Dim Estensione As String = ".PNG"
                ' The name is fixed, so every call overwrites the same Temp_modificato.PNG. The
                ' data follow the source's RawFormat, which need not be PNG despite the extension.
                OutputPath = System.IO.Path.Combine(OutputDir, NomeFile & "_modificato" & Estensione)


                ' Il Bitmap viene salvato nel formato originale (PNG presumibilmente)
                originalBmp.Save(OutputPath, originalBmp.RawFormat)

                originalBmp.Dispose()

            End Using

        Catch ex As Exception
            ' Gestione generica di eventuali errori durante l'elaborazione (permessi, file corrotto, ecc.)
            MsgBox("Errore durante l'elaborazione: " & ex.Message)
        End Try

    End Sub

End Module
