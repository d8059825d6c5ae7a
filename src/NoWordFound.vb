' NoWordFound: the help search found nothing (more). Help never disposes it, so closing restores the designer text.
Public Class NoWordFound
    Private Declare Function SetCursorPos Lib "user32" (ByVal X As Integer, ByVal Y As Integer) As Integer

    Private Sub me_keyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        e.SuppressKeyPress = True
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.B Then OK_Button.PerformClick()
    End Sub

    Private Sub NoWordFound_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim v As Single = Scorebord.Verhh
        Me.Cursor = Form2.cur
        ' Help shows the same instance again, so every size is set absolutely.
        Me.Width = 700 * v
        With Label1
            .AutoSize = False
            .TextAlign = ContentAlignment.MiddleCenter
            .Font = New Font(.Font.FontFamily, 24 * v)
            .Width = Me.Width
            ' Long texts wrap: the label grows to the wrapped height.
            .Height = Math.Max(60 * v, TextRenderer.MeasureText(.Text, .Font, New Size(.Width - 10, 0), TextFormatFlags.WordBreak).Height + 20 * v)
            .Location = New Point(0, 20 * v)
        End With
        With OK_Button
            .Size = New Size(129 * v, 62 * v)
            .Font = New Font(.Font.FontFamily, .Height * 0.4)
            .Location = New Point((Me.Width - .Width) / 2, Label1.Bottom + 20 * v)
        End With
        Me.Height = OK_Button.Bottom + 20 * v
        Me.Location = New Point((Screen.PrimaryScreen.Bounds.Width - Width) / 2 - 4, (Screen.PrimaryScreen.Bounds.Height - Height) / 2)
        Me.AcceptButton = OK_Button
        Me.TopMost = True
        SetCursorPos(Left + Width / 2, Top + OK_Button.Top + OK_Button.Height / 2)
    End Sub

    Private Sub NoWordFound_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Label1.Text = "Geen verdere resultaten gevonden"
    End Sub
End Class
