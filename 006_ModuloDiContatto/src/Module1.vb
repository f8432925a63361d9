Module Module1
    Public DrivePregeoProg As String
    Public Verifica As Long

    Public Pass As String
    Public Pass1 As String


    Public DiscoInstallazione As String

    Public ReadOnly Property OSVersion As OperatingSystem
    Public Sub LeggiDrivers()

        'Su molti PC non riconosceva gli SSD M2. 
        'Lo sostituito con Win32_DiskDrive 

        On Error Resume Next

        Dim ServerName As String = "."
        Dim objWmi As Object
        Dim colItems As Object
        Dim colpartitions As Object
        Dim colLogicalDisks As Object
        Dim objItem As Object
        Dim objPartition As Object
        Dim objLogicalDisk As Object
        Dim strQuery As String
        Dim strResult As String
        Dim a


        Dim objWMIService As Object = GetObject("winmgmts:{impersonationLevel=impersonate}!\\" & ServerName & "\root\cimv2")
        Dim colOperatingSystem As Object = objWMIService.ExecQuery("Select * from Win32_OperatingSystem")


        objWmi = GetObject("winmgmts:{impersonationLevel=Impersonate}!//" & ServerName)      'comando per accedere a ServerName
        colItems = objWmi.ExecQuery("SELECT Caption, DeviceID, PNPDeviceID FROM Win32_DiskDrive")           ' restituisce il modello del disco


        strResult = ""
        For Each objItem In colItems
            strQuery = "ASSOCIATORS OF " _
                & "{Win32_DiskDrive.DeviceID='" _
                & objItem.DeviceID _
                & "'} WHERE AssocClass = Win32_DiskDriveToDiskPartition"

            colpartitions = objWmi.ExecQuery(strQuery)


            ' A disk with several partitions can give several drive letters. A disk with no
            ' letters adds nothing.
            For Each objPartition In colpartitions
                colLogicalDisks = objWmi.ExecQuery( _
                    "ASSOCIATORS OF {Win32_DiskPartition.DeviceID='" _
                    & objPartition.DeviceID _
                    & "'} WHERE AssocClass = Win32_LogicalDiskToPartition")
                For Each objLogicalDisk In colLogicalDisks
                    ' Each line is the drive letter, a backslash, then the disk's PNP identifier.
                    ' For example, "C:" gives "C:\" followed by that identifier.
                    strResult = strResult & objLogicalDisk.DeviceID _
                        & "\" & objItem.PNPDeviceID & vbCrLf
                Next
            Next
        Next
        ' Every entry ends with vbCrLf, so Split also returns an empty last element, which the
        ' loop below skips. With no drives it returns one empty element.
        a = Split(strResult, vbCrLf)

        ' Clearing first stops repeated calls from piling up entries.
        Form1.ListBox1.Items.Clear()
        For i As Integer = 0 To UBound(a) - 1
            Form1.ListBox1.Items.Add(a(i))
        Next

    End Sub
End Module
