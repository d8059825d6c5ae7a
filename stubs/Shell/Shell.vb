' Stand-ins for Windows' COM classes WScript.Shell (Windows Script Host) and Shell.Application
' (Explorer), found by CreateObject through their ProgId. Only the members that GalroFen calls.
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

' There is no Explorer here, so no shell window is open.
<ProgId("Shell.Application")>
Public Class ShellApplication
    Public Function Windows() As Collections.ArrayList
        Return New Collections.ArrayList
    End Function
End Class
