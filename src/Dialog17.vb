' Dialog17 (F2 on the scoreboard): a card of the scoreboard's keys. Sluiten or Enter closes it.
Public Class Dialog17
    ''' <summary>
    ''' Moves the mouse pointer to a screen position; the end of Load uses it.
    ''' </summary>
    Private Declare Function SetCursorPos Lib "user32" (ByVal X As Integer, ByVal Y As Integer) As Integer

    Private Sub me_keyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Every key is swallowed; only Enter acts, by pressing OK.
        e.SuppressKeyPress = True
        If e.KeyCode = Keys.Enter Then OK_Button.PerformClick()
    End Sub

    Private Sub Dialog17_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim v As Single = Scorebord.Verhh
        Me.Cursor = Form2.cur
        Me.Width *= v
        Label1.Font = New Font(Label1.Font.FontFamily, Label1.Font.Size * v)
        Label2.Font = New Font(Label2.Font.FontFamily, Label2.Font.Size * v)
        ' Both columns share one font, so their rows line up.
        Label3.Font = Label2.Font
        Label1.SetBounds(0, 15 * v, Width, 55 * v)
        ' The two columns (keys, what they do) are centred together.
        Label2.Location = New Point((Width - Label2.Width - 40 * v - Label3.Width) / 2, Label1.Bottom + 10 * v)
        ' The second column starts 40·v to the right of the first and at the same top.
        Label3.Location = New Point(Label2.Right + 40 * v, Label2.Top)
        With OK_Button
            .Size = New Size(160 * v, 55 * v)
            .Font = New Font(.Font.FontFamily, .Height * 0.4)
            ' Goes under the taller column, e.g. v = 1 with bottoms 300 and 320 puts it at 340;
            ' the font is 0.4 × 55 = 22.
            .Location = New Point((Me.Width - .Width) / 2, Math.Max(Label2.Bottom, Label3.Bottom) + 20 * v)
        End With
        Me.Height = OK_Button.Bottom + 20 * v
        Me.Location = New Point((Screen.PrimaryScreen.Bounds.Width - Width) / 2, (Screen.PrimaryScreen.Bounds.Height - Height) / 2)
        ' Puts the pointer over the button so Sluiten is under it when the card opens.
        SetCursorPos(Left + Width / 2, Top + OK_Button.Top + OK_Button.Height / 2)
    End Sub
End Class
