''' <summary>
''' The progress window. Callers show it, set ProgressBar1's Maximum and Value as their work
''' goes on, and close it.
''' </summary>
Public Class Form1

End Class
