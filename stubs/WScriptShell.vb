''' <summary>
''' Stand-in for Windows Script Host's WScript.Shell, which has no COM here: CreateObject("WScript.Shell")
''' makes this class. It holds only the members that the installer calls, and a shortcut is saved as
''' a small text file that names its target.
''' </summary>
<System.Runtime.InteropServices.ProgId("WScript.Shell")> _
Public Class WScriptShell
    Public Function CreateShortcut(ByVal PathLink As String) As WshShortcut
        Return New WshShortcut(PathLink)
    End Function
End Class

Public Class WshShortcut
    Private ReadOnly PathLink As String

    Public TargetPath As String

    Public Sub New(ByVal PathLink As String)
        Me.PathLink = PathLink
    End Sub

    Public Sub Save()
        IO.File.WriteAllText(PathLink, "TargetPath=" & TargetPath & vbCrLf)
    End Sub
End Class
