Public Class VerificaEstratto
    ' Checks the job's associated extract (ESTRATTO.EMP and .PNG in the job folder): both files,
    ' the issue date and its 180 days, how many PF and particles it holds.

    Private Sub VerificaEstratto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ListBox1.Items.Clear()
        Dim FileEMP As String = Configura.CartellaLavoro & "\ESTRATTO.EMP"
        Dim FilePNG As String = Configura.CartellaLavoro & "\ESTRATTO.PNG"
        ListBox1.Items.Add("ESTRATTO.EMP : " & If(IO.File.Exists(FileEMP), "presente", "MANCANTE"))
        ListBox1.Items.Add("ESTRATTO.PNG : " & If(IO.File.Exists(FilePNG), "presente", "MANCANTE"))
        If Not IO.File.Exists(FileEMP) Then
            ListBox1.Items.Add("Estratto NON Associato!")
            Exit Sub
        End If
        Dim Righe = Split(My.Computer.FileSystem.ReadAllText(FileEMP), vbCrLf)
        Dim Campi = Split(Righe(0) & "||", "|")
        Dim Rilascio As DateTime
        If DateTime.TryParseExact(Campi(1), "ddMMyyyy", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, Rilascio) Then
            Dim Giorni As Long = 180 - DateDiff(DateInterval.Day, Rilascio, Today)
            ListBox1.Items.Add("Rilasciato il : " & Rilascio.ToString("dd/MM/yyyy"))
            ListBox1.Items.Add(If(Giorni < 1, "Estratto scaduto da " & Math.Abs(Giorni) & " giorni", "Estratto valido, scade tra " & Giorni & " giorni"))
        Else
            ListBox1.Items.Add("Data non trovata o non valida: " & Campi(1))
        End If
        Dim PF As Integer, Particelle As Integer
        For Each Riga As String In Righe
            If InStr(Riga, "8|PF") > 0 Or InStr(Riga, "6|PF") > 0 Then PF += 1
            If InStr(Riga, "6|PARTICELLA") > 0 Then Particelle += 1
        Next
        ListBox1.Items.Add("Punti Fiduciali : " & PF)
        ListBox1.Items.Add("Particelle : " & Particelle)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Dispose()
    End Sub
End Class
