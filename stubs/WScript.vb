' Stands in for the Windows Script Host shell ("WScript.Shell", reached late-bound through
' CreateObject) for the desktop shortcut made at login in Galrotia_giris. Save writes the
' shortcut file with its target path as its text.
Namespace WScript

    Public Class Shell
        Public Function CreateShortcut(ByVal PathLink As String) As Shortcut
            Return New Shortcut(PathLink)
        End Function
    End Class

    Public Class Shortcut
        Private ReadOnly path As String
        Public Property TargetPath As String = ""
        Public Property WindowStyle As Integer = 1

        Friend Sub New(ByVal path As String)
            Me.path = path
        End Sub

        Public Sub Save()
            System.IO.File.WriteAllText(path, TargetPath)
        End Sub
    End Class

End Namespace
