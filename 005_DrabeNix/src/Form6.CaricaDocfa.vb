Partial Class Form6
    ' Numero della pratica scelta nella griglia (SelezionaGriglia): nome della sua cartella in PRATICHEDOCFA.
    Public NomePratica As String

    ' Riempie la griglia con le pratiche della cartella di Docfa: una riga per ogni <NUMERO>ATT.DAT di doc\.
    Sub CaricaDocfa()
        Label1.Text = CartellaDocfa
        DataGridView1.Rows.Clear()
        If Not IO.Directory.Exists(CartellaDocfa & "\doc") Then Exit Sub
        Dim Pratiche = IO.Directory.GetFiles(CartellaDocfa & "\doc", "*ATT.DAT")
        Array.Sort(Pratiche)
        For Each FileAtt As String In Pratiche
            Dim Numero$ = IO.Path.GetFileName(FileAtt)
            Numero = Microsoft.VisualBasic.Left(Numero, Len(Numero) - 7)
            ' Il codice non dice da quale file vengano descrizione, comune e soggetto: restano vuoti.
            DataGridView1.Rows.Add(Numero, "", "", Format(IO.File.GetLastWriteTime(FileAtt), "dd/MM/yyyy"), "")
        Next
        ' La pratica su cui resta la griglia mostra le sue planimetrie, non quelle della cartella di prima.
        If DataGridView1.CurrentCell IsNot Nothing Then SelezionaGriglia()
    End Sub
End Class
