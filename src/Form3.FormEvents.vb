' Shows a borderless maximized form that calls Openform on load. Each activation covers the
' primary screen with Gordijn and a wait cursor. Closing restores NumLock to
' Form2.NumLockBeginpagina and hands focus back to Form2.
Imports System.IO
Partial Public Class Form3
    Inherits System.Windows.Forms.Form

    Public Shared Function RemoveAttribute(ByVal attributes As FileAttributes, ByVal attributesToRemove As FileAttributes) As FileAttributes
        ' Clears only the given flags, so ReadOnly Or Hidden minus Hidden leaves ReadOnly.
        Return attributes And Not attributesToRemove
    End Function
    Private Sub form_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Form2.BlockNlockMessage = True

        'toggle numlock
        If (Form2.NumLockBeginpagina = False And (GetKeyState(VK_NUMLOCK) = 1 Or GetKeyState(VK_NUMLOCK) = -127)) Or (Form2.NumLockBeginpagina = True And (GetKeyState(VK_NUMLOCK) = 0 Or GetKeyState(VK_NUMLOCK) = -128)) Then
            ' GetKeyState gives 1 or -127 when NumLock is on and 0 or -128 when it is off; a
            ' mismatch with Form2.NumLockBeginpagina is undone by one press.
            keybd_event(VK_NUMLOCK, 0, 0, 0)
            ' Flag 2 is the key-up event, which completes the press.
            keybd_event(VK_NUMLOCK, 0, 2, 0)
        End If

        SendKeys.Send("{TAB}")
        Form2.Setfocus()
    End Sub

    Private Sub Me_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If Not BlockActivation Then
            ' Redraw is held while Gordijn is sized and raised, so the cover appears without
            ' flicker.
            LockWindowUpdate(Handle)
            Gordijn.Location = New Drawing.Point(0, 0)
            Gordijn.Size = New Size(Screen.PrimaryScreen.Bounds.Right, Screen.PrimaryScreen.Bounds.Bottom)
            Gordijn.BringToFront()
            Gordijn.Visible = True
            Cursor = Cursors.WaitCursor
            LockWindowUpdate(0)
        End If
    End Sub
    Private Sub Form3_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FormBorderStyle = FormBorderStyle.None
        WindowState = FormWindowState.Maximized
        Openform()
    End Sub
End Class
