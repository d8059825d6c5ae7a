' Dialog15: two-line message (Label1, Label2) with one button, laid out as Dialog13.
Public Class Dialog15
    ''' <summary>
    ''' Moves the mouse pointer to a screen position; Load uses it to put the pointer on the button.
    ''' </summary>
    Private Declare Function SetCursorPos Lib "user32" (ByVal X As Integer, ByVal Y As Integer) As Integer

    Private Sub me_keyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Every key is swallowed, so nothing is typed into the form; only Enter or B acts, by
        ' pressing OK.
        e.SuppressKeyPress = True
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.B Then OK_Button.PerformClick()
    End Sub

    Private Sub Dialog15_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim v As Single = Scorebord.Verhh
        Me.Cursor = Form2.cur
        Me.Width *= v
        Label1.Font = New Font(Label1.Font.FontFamily, Label1.Font.Size * v)
        Label2.Font = Label1.Font
        Label1.SetBounds(0, 20 * v, Width, 50 * v)
        Label2.SetBounds(0, Label1.Bottom, Width, 50 * v)
        With OK_Button
            .Size = New Size(129 * v, 62 * v)
            ' The font follows the scaled button height, e.g. v = 1 gives height 62 and size 24.8.
            .Font = New Font(.Font.FontFamily, .Height * 0.4)
            .Location = New Point((Me.Width - .Width) / 2, Label2.Bottom + 20 * v)
        End With
        Me.Height = OK_Button.Bottom + 20 * v
        Me.Location = New Point((Screen.PrimaryScreen.Bounds.Width - Width) / 2 - 6, (Screen.PrimaryScreen.Bounds.Height - Height) / 2)
        Me.AcceptButton = OK_Button
        ' Puts the pointer at the horizontal middle of the dialog, at the height of the button's
        ' centre.
        SetCursorPos(Left + Width / 2, Top + OK_Button.Top + OK_Button.Height / 2)
    End Sub
End Class
