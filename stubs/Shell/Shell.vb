' Stand-in for Windows' COM class WScript.Shell (Windows Script Host), found by CreateObject
' through its ProgId. Only the members that GalroFen calls.
Imports System.Runtime.InteropServices

<ProgId("WScript.Shell")>
Public Class WScriptShell
    Public Function CreateShortcut(PathLink As String) As WshShortcut
        Return New WshShortcut With {.FullName = PathLink}
    End Function
End Class

' A shortcut is kept as a small text file at its own path (there is no .lnk format here).
Public Class WshShortcut
    Public FullName, TargetPath As String
    Public WindowStyle As Integer = 1

    Public Sub Save()
        IO.File.WriteAllText(FullName, "[Desktop Entry]" & vbLf & "Type=Application" & vbLf & "Exec=" & TargetPath & vbLf & "WindowStyle=" & WindowStyle & vbLf)
    End Sub
End Class
