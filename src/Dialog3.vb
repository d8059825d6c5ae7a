' Dialog3: Ja/Nee question in two lines (Label1, Label2). Ja returns OK, Nee (the default) Cancel.
' Dialog4, 5, 6 and 8 inherit it with their own texts and sizes; Dialog4's Label2 is empty: one line.
Public Class Dialog3
    ''' <summary>
    ''' The current choice: True for Ja (OK_Button), False for Nee (Cancel_Button). Kies sets it and
    ''' Druk reads it.
    ''' </summary>
    Private SetOK As Boolean
    Private Declare Function SetCursorPos Lib "user32" (ByVal X As Integer, ByVal Y As Integer) As Integer

    ''' <summary>
    ''' Marks the chosen button in aqua and the other in light grey. It moves Selkader to frame the
    ''' chosen button 4 pixels wider on each side, and makes that button AcceptButton and the focus.
    ''' </summary>
    Private Sub Kies(ja As Boolean)
        SetOK = ja
        Dim b As Button = If(ja, OK_Button, Cancel_Button)
        OK_Button.BackColor = If(ja, Color.Aqua, Color.LightGray)
        Cancel_Button.BackColor = If(ja, Color.LightGray, Color.Aqua)
        Selkader.Bounds = Rectangle.Inflate(b.Bounds, 4, 4)
        Me.AcceptButton = b
        b.Select()
    End Sub

    ''' <summary>
    ''' Clicks whichever button the last Kies chose. Load calls Kies(False), so the choice is Nee
    ''' until a key changes it.
    ''' </summary>
    Private Sub Druk()
        If SetOK Then OK_Button.PerformClick() Else Cancel_Button.PerformClick()
    End Sub

    Private Sub me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.PageUp, Keys.NumPad4 : Kies(True)
            Case Keys.PageDown, Keys.NumPad6 : Kies(False)
            Case Keys.B : Druk()
        End Select
    End Sub

    ''' <summary>
    ''' Left, Right and Enter are handled here before any control sees them, and returning True
    ''' consumes them. Other keys go to the base class and can then reach me_KeyDown.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        Select Case keyData
            Case Keys.Left : Kies(True)
            Case Keys.Right : Kies(False)
            Case Keys.Enter
                ' As in Dialog1: a held Enter must not reach Form2 after Ja.
                If SetOK Then Form2.BlockEnterKey = True
                Druk()
            Case Else : Return MyBase.ProcessCmdKey(msg, keyData)
        End Select
        Return True
    End Function

    Private Sub Dialog3_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Every size is multiplied by v. With v = 1.5 each button becomes 180 by 75.
        Dim v As Single = Scorebord.Verhh
        Me.Cursor = Form2.cur
        Me.Width *= v
        Label1.Font = New Font(Label1.Font.FontFamily, Label1.Font.Size * v)
        Label2.Font = Label1.Font
        ' With an empty Label2, Label1 starts at 25*v and is 60*v high, and Label2 gets height 0.
        Dim EenRegel As Boolean = Label2.Text = ""
        Label1.SetBounds(0, If(EenRegel, 25, 15) * v, Width, If(EenRegel, 60, 50) * v)
        Label2.SetBounds(0, Label1.Bottom, Width, If(EenRegel, 0, 50) * v)
        OK_Button.Size = New Size(120 * v, 50 * v)
        OK_Button.Font = New Font(OK_Button.Font.FontFamily, OK_Button.Height * 0.5)
        Cancel_Button.Size = OK_Button.Size
        Cancel_Button.Font = OK_Button.Font
        ' The two buttons sit 50*v to either side of the form's centre.
        OK_Button.Location = New Point(Width / 2 - OK_Button.Width - 50 * v, Label2.Bottom + 20 * v)
        Cancel_Button.Location = New Point(Width / 2 + 50 * v, OK_Button.Top)
        Me.Height = OK_Button.Bottom + 20 * v
        Me.Location = New Point((Screen.PrimaryScreen.Bounds.Width - Width) / 2 - 4, (Screen.PrimaryScreen.Bounds.Height - Height) / 2)
        Kies(False)
        ' Puts the pointer at the form's horizontal centre, in the gap between the buttons,
        ' roughly level with them.
        SetCursorPos(Left + Width / 2, Top + OK_Button.Top + OK_Button.Height / 2)
    End Sub
End Class
