Public Class Dialog10
    ''' <summary>
    ''' Key-event flags and the NumLock virtual-key code, used when the form closes to switch
    ''' NumLock back on.
    ''' </summary>
    Private Const KEYEVENTF_KEYUP = &H2
    Private Const VK_NUMLOCK = &H90
    Private Const KEYEVENTF_EXTENDEDKEY = &H1
    Private Declare Function SetCursorPos Lib "user32" (ByVal X As Integer, ByVal Y As Integer) As Integer
    Private Declare Sub keybd_event Lib "user32" (ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Integer, ByVal dwExtraInfo As IntPtr)
    ''' <summary>
    ''' GetKeyState returns a Short whose low bit is the key's toggle state and whose high bit is
    ''' set while the key is held down.
    ''' </summary>
    Public Declare Function GetKeyState Lib "user32" (ByVal ByValnVirtKey As Integer) As Short
    Public Declare Function LockWindowUpdate Lib "user32" (ByVal hWnd As IntPtr) As Boolean
   
    ''' <summary>
    ''' Setting DialogResult before Close lets a caller that opened the form with ShowDialog read OK
    ''' as the result.
    ''' </summary>
    Private Sub Ja_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' We can simply set the values from the users choice.
        Me.DialogResult = DialogResult.OK
        ' ... Then close the Form.
        Me.Close()
    End Sub
    ''' <summary>
    ''' Builds the whole score sheet in code. The form takes the scoreboard's size, then header
    ''' labels and six columns of 100 turn labels are created and parented to the form, scaled by
    ''' Scorebord.Verhh horizontally and Scorebord.Verhv vertically.
    ''' </summary>
    Private Sub Dialog10_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Width = Scorebord.Width
        Height = Scorebord.Height
        ' dik becomes true once either player's running sum passes 99, so three-digit totals get
        ' the smaller font factor below; once set it stays true.
        Dim dik As Boolean = False
        Dim Punten As Integer = 0
        ' This sum runs over indexes 0 to 100, while the rows below show indexes 1 to 100.
        For I = 0 To 100
            Punten += Scorebord.PuntenSA(I)
            If Punten > 99 Then
                dik = True
            End If
        Next
        Punten = 0
        For I = 0 To 100
            Punten += Scorebord.PuntenSB(I)
            If Punten > 99 Then
                dik = True
            End If
        Next
        Punten = 0

        Me.Location = New Point(0, 0)
        Me.AcceptButton = Button1 ' Close this with Enter key
        ' Form2.ShowCursor(-1) is called again and its result stored in Form2.MouseStatus until
        ' that value is zero or more.
        Do While Form2.MouseStatus < 0
            Form2.MouseStatus = Form2.ShowCursor(-1)
        Loop
        ' Name labels are 40 pixels tall at scale 1, and their width is the designer width times
        ' Verhh.
        SpelerA.Height = 40 * Scorebord.Verhh
        SpelerB.Height = SpelerA.Height
        SpelerA.Width = SpelerA.Width * Scorebord.Verhh
        SpelerB.Width = SpelerA.Width
        ' HO1 and B1 are Bytes, so the scaled sizes are rounded to whole pixels and must stay
        ' within 0 to 255.
        Dim HO1 As Byte = SpelerA.Height
        ' B1 is the width of one turn column: 55 at Verhh = 1.
        Dim B1 As Byte = 55 * Scorebord.Verhh
        ' At Verhh = Verhv = 1 this gives X = 275 + 120 + 12 - 6.6 = 400.4, rounded to 400, and Y
        ' = 14.
        SpelerA.Location = New Point(5 * B1 + 120 * Scorebord.Verhh + 12 - (B1 * 0.12), 8 + 6 * Scorebord.Verhv)
        SpelerB.Location = New Point(SpelerA.Location.X, SpelerA.Location.Y + SpelerA.Height)
        SpelerA.Font = New Drawing.Font(SpelerA.Font.Name, SpelerA.Font.Size * Scorebord.Verhh)
        SpelerB.Font = SpelerA.Font
        Dim Font1 As Drawing.Font = SpelerA.Font

        ' The player names from the scoreboard are appended to the labels' designer text.
        SpelerA.Text = SpelerA.Text & Scorebord.SPA.Text
        SpelerB.Text = SpelerB.Text & Scorebord.SPB.Text
        ' BasisLaX and BasisLaY are the left and top of the grid. BL1X then carries the vertical
        ' position and BL1Y the horizontal one.
        Dim BasisLaX As Integer = 120 * Scorebord.Verhh
        Dim BasisLaY As Integer = 100 * Scorebord.Verhv
        Dim BL1X As Integer = BasisLaY
        Dim BL1Y As Integer = BasisLaX
        ' Each total box sits right of its name label, is 1.25 columns wide and copies the
        ' scoreboard's current total.
        TSPA.Location = New Point(SpelerA.Bounds.Right, SpelerA.Location.Y)
        TSPA.Height = HO1
        TSPA.Width = B1 * 1.25
        TSPA.Font = Font1
        TSPA.Text = Scorebord.TSPA.Text
        TSPB.Location = New Point(SpelerB.Bounds.Right, SpelerA.Location.Y + SpelerA.Height)
        TSPB.Height = HO1
        TSPB.Width = B1 * 1.25
        TSPB.Font = Font1
        TSPB.Text = Scorebord.TSPB.Text
        Button1.Width = Button1.Width * Scorebord.Verhh
        Button1.Height = Button1.Height * Scorebord.Verhh
        Button1.Location = New Point(TSPA.Right + 100 * Scorebord.Verhh, SpelerA.Top + B1 / 4)
        Button1.Font = Font1
        ' Turn numbers use Font2, which is 0.6 of the name font when dik is set and 0.7 otherwise.
        Dim Font2 As Drawing.Font
        If dik Then
            Font2 = New Drawing.Font(Font1.FontFamily, Font1.Size * 0.6)
        Else
            Font2 = New Drawing.Font(Font1.FontFamily, Font1.Size * 0.7)
        End If
        ' fSize is a Byte, so the bold font is rounded. For example, a 12-point name font with dik
        ' false gives Font2 at 8.4 and the bold font at 8.
        Dim fSize As Byte = 0
        If dik Then
            fSize = Font1.Size * 0.6
        Else
            fSize = Font1.Size * 0.7
        End If
        Font1 = New Drawing.Font(Font1.FontFamily, fSize, Drawing.FontStyle.Bold)
        ' Row height becomes 70 percent of the name label height, so 40 becomes 28 at scale 1.
        HO1 = HO1 * 0.7
        ' There are four "A" headers, each three columns wide, one per group of 25 turns. Groups
        ' are spaced B1 * 6 + 8 apart, which is 338 pixels at scale 1.
        For I = 1 To 4
            Dim Label1 As New Label
            Label1.BackColor = Color.FromArgb(250, 250, 250)
            Label1.Text = "A"
            Label1.Width = B1 * 3
            Label1.TextAlign = ContentAlignment.MiddleCenter
            Label1.Height = HO1
            Label1.Font = Font1
            Label1.BorderStyle = BorderStyle.FixedSingle
            Label1.Top = BL1X
            Label1.Left = BL1Y
            Label1.Parent = Me
            BL1Y = BL1Y + B1 * 6 + 8
        Next
        ' The "B" headers start three columns plus 2 pixels further right, over player B's three
        ' columns.
        BL1Y = BasisLaX + 3 * B1 + 2
        BL1X = BasisLaY
        For I = 1 To 4
            Dim Label1 As New Label
            Label1.BackColor = Color.FromArgb(250, 250, 250)
            Label1.Text = "B"
            Label1.Width = B1 * 3
            Label1.TextAlign = ContentAlignment.MiddleCenter
            Label1.Height = HO1
            Label1.Font = Font1
            Label1.BorderStyle = BorderStyle.FixedSingle
            Label1.Top = BL1X
            Label1.Left = BL1Y
            Label1.Parent = Me
            BL1Y = BL1Y + B1 * 6 + 8
        Next
        BL1Y = BasisLaX
        BL1X = BasisLaY
        ' Each of the six column loops places 100 rows as four groups of 25. At turns 26, 51 and
        ' 76 it moves one group right and back to the top.
        For I = 1 To 100
            Dim Label1 As New Label
            If I = 26 Or I = 51 Or I = 76 Then
                BL1Y = BL1Y + B1 * 6 + 8
                BL1X = BasisLaY
            End If
            ' The position moves down before the label is placed, so turn 1 lands one row below
            ' the header, and so does turn 26 in the next group.
            BL1X = BL1X + HO1
            ' Val reads the leading number of the played-turn count, and rows beyond it stay
            ' empty. Text with no leading number yields 0, which leaves every row blank.
            If I <= Val(Scorebord.BRT.Text) Then
                Label1.Text = I
            Else
                Label1.Text = ""
            End If
            Label1.TextAlign = ContentAlignment.MiddleCenter
            Label1.BackColor = Color.FromArgb(240, 240, 240)
            Label1.Height = HO1
            Label1.Width = B1
            Label1.Font = Font2
            Label1.BorderStyle = BorderStyle.FixedSingle
            Label1.Top = BL1X
            Label1.Left = BL1Y
            Label1.ForeColor = Color.DimGray
            Label1.Parent = Me
            ' Update paints each label as soon as it is added.
            Label1.Update()
        Next
        ' Player A's points column sits one column right of the turn numbers.
        BL1Y = BasisLaX + B1
        BL1X = BasisLaY
        For I = 1 To 100
            Dim Label1 As New Label
            If I = 26 Or I = 51 Or I = 76 Then
                BL1Y = BL1Y + B1 * 6 + 8
                BL1X = BasisLaY
            End If
            BL1X = BL1X + HO1
            If I <= Val(Scorebord.BRT.Text) Then
                Label1.Text = Scorebord.PuntenSA(I)
            Else
                Label1.Text = ""
            End If
            Label1.TextAlign = ContentAlignment.MiddleCenter
            Label1.BackColor = Color.FromArgb(240, 240, 240)
            Label1.Height = HO1
            Label1.Width = B1
            Label1.Font = Font1
            Label1.BorderStyle = BorderStyle.FixedSingle
            Label1.Top = BL1X
            Label1.Left = BL1Y
            Label1.Parent = Me
            Label1.Update()
        Next
        BL1Y = BasisLaX + B1 + B1
        BL1X = BasisLaY
        ' Punten was reset to 0 before the layout, so this column shows A's running total: points
        ' 10 then 15 show as 10 then 25.
        For I = 1 To 100
            Dim Label1 As New Label
            If I = 26 Or I = 51 Or I = 76 Then
                BL1Y = BL1Y + B1 * 6 + 8
                BL1X = BasisLaY
            End If
            BL1X = BL1X + HO1
            If I <= Val(Scorebord.BRT.Text) Then
                Punten += Scorebord.PuntenSA(I)
                Label1.Text = Punten
            Else
                Label1.Text = ""
            End If
            Label1.TextAlign = ContentAlignment.MiddleCenter
            Label1.BackColor = Color.FromArgb(240, 240, 240)
            Label1.Height = HO1
            Label1.Width = B1
            Label1.Font = Font1
            Label1.BorderStyle = BorderStyle.FixedSingle
            Label1.Top = BL1X
            Label1.Left = BL1Y
            Label1.Parent = Me
            Label1.Update()
        Next
        ' Player B's columns start after A's three columns plus a 2-pixel gap, and B's rows are
        ' filled only where Scorebord.SPBenter(I) is true.
        BL1Y = BasisLaX + 3 * B1 + 2
        BL1X = BasisLaY
        For I = 1 To 100
            Dim Label1 As New Label
            If I = 26 Or I = 51 Or I = 76 Then
                BL1Y = BL1Y + B1 * 6 + 8
                BL1X = BasisLaY
            End If
            BL1X = BL1X + HO1
            If I <= Val(Scorebord.BRT.Text) And CBool(Scorebord.SPBenter(I)) Then
                Label1.Text = I
            Else
                Label1.Text = ""
            End If
            Label1.TextAlign = ContentAlignment.MiddleCenter
            Label1.BackColor = Color.FromArgb(240, 240, 240)
            Label1.Height = HO1
            Label1.Width = B1
            Label1.Font = Font2
            Label1.BorderStyle = BorderStyle.FixedSingle
            Label1.Top = BL1X
            Label1.Left = BL1Y
            Label1.Parent = Me
            Label1.ForeColor = Color.DimGray
            Label1.Update()
        Next
        BL1Y = BasisLaX + 4 * B1 + 2
        BL1X = BasisLaY
        For I = 1 To 100
            Dim Label1 As New Label
            If I = 26 Or I = 51 Or I = 76 Then
                BL1Y = BL1Y + B1 * 6 + 8
                BL1X = BasisLaY
            End If
            BL1X = BL1X + HO1
            If I <= Val(Scorebord.BRT.Text) And CBool(Scorebord.SPBenter(I)) Then
                Label1.Text = Scorebord.PuntenSB(I)
            Else
                Label1.Text = ""
            End If
            Label1.TextAlign = ContentAlignment.MiddleCenter
            Label1.BackColor = Color.FromArgb(240, 240, 240)
            Label1.Height = HO1
            Label1.Width = B1
            Label1.Font = Font1
            Label1.BorderStyle = BorderStyle.FixedSingle
            Label1.Top = BL1X
            Label1.Left = BL1Y
            Label1.Parent = Me
            Label1.Update()
        Next
        ' Punten is reset so that B's running total starts at zero instead of continuing from A's
        ' final total.
        Punten = 0
        BL1Y = BasisLaX + 5 * B1 + 2
        BL1X = BasisLaY
        For I = 1 To 100
            Dim Label1 As New Label
            If I = 26 Or I = 51 Or I = 76 Then
                BL1Y = BL1Y + B1 * 6 + 8
                BL1X = BasisLaY
            End If
            BL1X = BL1X + HO1
            If I <= Val(Scorebord.BRT.Text) And CBool(Scorebord.SPBenter(I)) Then
                Punten += Scorebord.PuntenSB(I)
                Label1.Text = Punten
            Else
                Label1.Text = ""
            End If
            Label1.TextAlign = ContentAlignment.MiddleCenter
            Label1.BackColor = Color.FromArgb(240, 240, 240)
            Label1.Height = HO1
            Label1.Width = B1
            Label1.Font = Font1
            Label1.BorderStyle = BorderStyle.FixedSingle
            Label1.Top = BL1X
            Label1.Left = BL1Y
            Label1.Parent = Me
            Label1.Update()
        Next
        ' Pending paint messages are processed before the pointer is placed.
        Application.DoEvents()
        Me.Cursor = Form2.cur
        ' Button coordinates are relative to the client area. With the form at the screen origin,
        ' the pointer lands about 80 pixels right of the button at its lower edge.
        SetCursorPos(Button1.Right + 80, Button1.Top + Button1.Height)
        ' Opacity is a fraction from 0 to 1, so 100 leaves the form fully opaque.
        Opacity = 100
        Me.Focus()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' A value of 0 means NumLock is off and not held, and -128 has the high bit set with the
        ' low bit clear, so NumLock is off while held. In either case a synthesized press and
        ' release switches it on.
        If GetKeyState(VK_NUMLOCK) = 0 Or GetKeyState(VK_NUMLOCK) = -128 Then
            keybd_event(VK_NUMLOCK, 0, 0, IntPtr.Zero)
            keybd_event(VK_NUMLOCK, 0, KEYEVENTF_KEYUP, IntPtr.Zero)
            Application.DoEvents()
        End If
        ' While the start button is visible the pointer stays shown. Otherwise Form2.ShowCursor(0)
        ' is called until MouseStatus is below zero.
        If Scorebord.BeginKnop.Visible Then
            Do While Form2.MouseStatus < 0
                Form2.MouseStatus = Form2.ShowCursor(-1)
            Loop
        Else
            While Form2.MouseStatus > -1
                Form2.MouseStatus = Form2.ShowCursor(0)
            End While
        End If
    End Sub
    ''' <summary>
    ''' Any key other than F2 and NumLock closes the sheet. Keys consumed in ProcessCmdKey never
    ''' reach this handler.
    ''' </summary>
    Private Sub me_keyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode <> Keys.F2 Then
            If e.KeyCode <> Keys.NumLock Then
                Close()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter, the keypad plus and minus, and the Left and Right arrows return True and are consumed
    ''' here, so they don't close the form. Every other key falls through to the function's default
    ''' False result and goes on to KeyDown.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Select Case keyData
            Case Keys.Enter
                Return True

            Case Keys.Add
                Return True
            Case Keys.Subtract
                Return True
            Case Keys.Left
                Return True
            Case Keys.Right
                Return True
        End Select
    End Function

End Class
