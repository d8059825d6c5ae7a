' Dialog24: a backup device with a match was found. Terugzetten returns OK (restart from the backup),
' Enkel als backup returns Ignore (keep the device, no restore), Niet gebruiken returns Cancel.
Public Class Dialog24
    ''' <summary>
    ''' Index into Knoppen of the highlighted button; 1 is Ignore_Button, which Load selects first.
    ''' </summary>
    Private Sel As Integer = 1
    Private Declare Function SetCursorPos Lib "user32" (ByVal X As Integer, ByVal Y As Integer) As Integer

    ''' <summary>
    ''' The order fixes the index: 0 is OK, 1 is Ignore, 2 is Cancel.
    ''' </summary>
    Private Function Knoppen() As Button()
        Return {OK_Button, Ignore_Button, Cancel_Button}
    End Function

    Private Sub Kies(i As Integer)
        ' Clamps without wrapping: Kies(-1) gives 0 and Kies(3) gives 2.
        Sel = Math.Max(0, Math.Min(2, i))
        For Each b As Button In Knoppen()
            b.BackColor = Color.LightGray
        Next
        Dim k As Button = Knoppen()(Sel)
        k.BackColor = Color.Aqua
        ' The frame sits 4 pixels outside each side of the chosen button.
        Selkader.Bounds = Rectangle.Inflate(k.Bounds, 4, 4)
        Me.AcceptButton = k
        k.Select()
    End Sub

    Private Sub me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.PageUp, Keys.NumPad4 : Kies(Sel - 1)
            Case Keys.PageDown, Keys.NumPad6 : Kies(Sel + 1)
            Case Keys.B : Knoppen()(Sel).PerformClick()
        End Select
    End Sub

    ''' <summary>
    ''' Returning True consumes Left, Right and Enter before the focused button sees them, and Enter
    ''' clicks the highlighted button.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        Select Case keyData
            Case Keys.Left : Kies(Sel - 1)
            Case Keys.Right : Kies(Sel + 1)
            Case Keys.Enter : Knoppen()(Sel).PerformClick()
            Case Else : Return MyBase.ProcessCmdKey(msg, keyData)
        End Select
        Return True
    End Function

    Private Sub Dialog24_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim v As Single = Scorebord.Verhh
        Me.Cursor = Form2.cur
        Me.Width *= v
        Me.TopMost = True
        Label1.Font = New Font(Label1.Font.FontFamily, Label1.Font.Size * v)
        Label2.Font = Label1.Font
        Label1.SetBounds(0, 15 * v, Width, 50 * v)
        Label2.SetBounds(0, Label1.Bottom, Width, 50 * v)
        ' Centres three 320-wide buttons with two 30-wide gaps, 1020 scaled pixels in all, so the
        ' loop steps by 350, which is width plus gap.
        Dim x As Integer = (Width - 3 * 320 * v - 2 * 30 * v) / 2
        For Each b As Button In Knoppen()
            b.SetBounds(x, Label2.Bottom + 20 * v, 320 * v, 55 * v)
            b.Font = New Font(b.Font.FontFamily, 20 * v)
            x += 350 * v
        Next
        Me.Height = OK_Button.Bottom + 20 * v
        Me.Location = New Point((Screen.PrimaryScreen.Bounds.Width - Width) / 2 - 4, (Screen.PrimaryScreen.Bounds.Height - Height) / 2)
        Kies(1)
        ' Puts the mouse pointer at the form's horizontal centre, level with the button row.
        SetCursorPos(Left + Width / 2, Top + OK_Button.Top + OK_Button.Height / 2)
    End Sub
End Class
