' Stand-in for the COM object WScript.Shell (Windows Script Host) that the programs' "add me to the desktop" commands
' make with CreateObject("WScript.Shell") and use as CreateShortcut(path), .TargetPath = ..., .Save(). Mono's Visual
' Basic runtime finds this class by its ProgId among the assemblies in the caller's folder (bin/). Save writes the
' shortcut as a small text file at its path with its target.
<Runtime.InteropServices.ProgId("WScript.Shell")>
Public Class WshShell
    Public Function CreateShortcut(PercorsoCollegamento As String) As WshShortcut
        Return New WshShortcut With {.FullName = PercorsoCollegamento}
    End Function
End Class

Public Class WshShortcut
    Public Property FullName As String
    Public Property TargetPath As String

    Public Sub Save()
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(FullName))
        IO.File.WriteAllText(FullName, "TargetPath=" & TargetPath & vbCrLf)
    End Sub
End Class
