Public Class Form5
    ' The wait window: callers set Label1's text and place, show it, refresh it and dispose it.
End Class
