' Sums a directory tree's size and routes keystrokes for the scoreboard form. GetDirSize recurses
' through subfolders, adding every file length into the shared Form2.TotalSize field, which it
' never resets, so a fresh measurement needs it cleared first. ProcessCmdKey takes volume, NumLock
' and arrow keys; arrows set KEY and FromKeys before calling Dokey.
Imports System.IO
Imports System.Runtime.InteropServices

Partial Public Class Scorebord
    Inherits System.Windows.Forms.Form

    Function GetDirSize(ByVal RootFolder As String) As Long
        ' Loop through all the files in the current parent and
        ' sum their lengths
        Dim di As New IO.DirectoryInfo(RootFolder)
        Dim cFile As System.IO.FileInfo
        For Each cFile In di.GetFiles()
            Form2.TotalSize = Form2.TotalSize + cFile.Length
        Next
        ' Loop through all the subfolders of the current parent
        ' and make a recursive call to this routine
        Dim dRek As System.IO.DirectoryInfo
        For Each dRek In di.GetDirectories()
            ' The recursive result is ignored because every call adds into the same shared total.
            GetDirSize(dRek.FullName)
        Next
        Return Form2.TotalSize
    End Function

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        Select Case keyData
            Case Keys.VolumeUp
                ' Redraw stays locked during the send and is released afterwards even if the send
                ' throws, since the Catch swallows the error.
                LockWindowUpdate(Me.Handle)
                Try
                    SendMessageW(Me.Handle, MsgNo, Me.Handle, New IntPtr(VolUp))
                Catch
                End Try
                LockWindowUpdate(0)
                Return True
            Case Keys.VolumeDown
                LockWindowUpdate(Me.Handle)
                Try
                    SendMessageW(Me.Handle, MsgNo, Me.Handle, New IntPtr(VolDn))
                Catch
                End Try
                LockWindowUpdate(0)
                Return True
            Case Keys.NumLock
                ' NumLock is always reported handled, but NumlockONOff runs only when GetKeyState
                ' returns exactly 0 or -128.
                If GetKeyState(VK_NUMLOCK) = 0 Or GetKeyState(VK_NUMLOCK) = -128 Then
                    NumlockONOff()
                End If
                Return True
            Case Keys.Up
                ' Windows virtual-key codes: 38 up, 40 down, 37 left, 39 right.
                KEY = 38
                FromKeys = True
                keyData = Keys.Clear
                Dokey()
            Case Keys.Down
                KEY = 40
                FromKeys = True
                keyData = Keys.Clear
                Dokey()
            Case Keys.Left
                KEY = 37
                FromKeys = True
                keyData = Keys.Clear
                Dokey()
            Case Keys.Right
                KEY = 39
                FromKeys = True
                keyData = Keys.Clear
                Dokey()
        End Select

        ' Arrow and unlisted keys end here with the default False return.
        keyData = Keys.Clear
    End Function
    Private Function IsEven(ByVal numToCheck As Integer) As Boolean
        ' Tests the lowest bit: 6 And 1 is 0, so even; -3 And 1 is 1, so odd.
        Return (numToCheck And 1) = 0
    End Function
End Class
