''' <summary>
''' Globals that NorleTec's forms share.
''' </summary>
Module Globali
    ''' <summary>
    ''' The answer typed in Form1, the input dialog. It is set only when the dialog ends with OK
    ''' (ContinuaSiNo = 1).
    ''' </summary>
    Public Risposta As String
    ''' <summary>
    ''' Text of an archive file (DITTE, PARTICELLE) being rewritten before Notepad opens it.
    ''' </summary>
    Public ArchivioDitte As String
    ''' <summary>
    ''' Folder that LibrettiElaborati opens first (command LIBRETTIELABORATI|folder). Empty opens
    ''' the archive JalraTro\ARCHIVI\LibrettiElaborati.
    ''' </summary>
    Public CartellaDaAprire As String = ""
End Module
