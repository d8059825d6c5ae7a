' A volume dialog that sends the Windows volume up/down app-command messages to itself, reading
' the level back from Form2.GetVol and showing it as a percentage. Keyboard keys and the arrow
' keys in ProcessCmdKey each change the level one step. Holding the Up or Down button starts
' KnopTimer, which repeats the last direction stored in GoUp until the mouse is released. On load
' the controls are scaled by Scorebord.Verhh and the cursor is moved onto the Okay button.
Imports System.Runtime.InteropServices

Public Class Geluidsetting
    ''' <summary>
    ''' Read by KnopTimer_Tick to pick the direction; each Up/Down press sets it before the timer
    ''' runs.
    ''' </summary>
    Dim GoUp As Boolean = False 'if the knob is held it knows what to do
    ''' <summary>
    ''' Cached level, compared against 0 and 100 so no message is sent once a limit is reached.
    ''' </summary>
    Dim Vol As Integer = 0      'keeps track of volume

#Region "to control the mixer"
    Declare Function SendMessageW Lib "user32" (ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    ''' <summary>
    ''' lParam values carry the command in the high word, as the Windows app-command message
    ''' expects.
    ''' </summary>
    Const VolUp As Int32 = &HA0000
    Const VolDn As Int32 = &H90000
    ''' <summary>
    ''' The Windows app-command message, sent to this form's own handle so the system handles the
    ''' volume change.
    ''' </summary>
    Const MsgNo As Int32 = &H319
#End Region
    'by moving the mouse when the form gets shown the user knows he can adjust the volume by using the arrows'
    <DllImport("user32", CharSet:=CharSet.Ansi, _
SetLastError:=True, ExactSpelling:=True)> _
    Private Shared Function SetCursorPos(ByVal X As Integer, ByVal Y As Integer) As Int32
    End Function
    ''' <summary>
    ''' Timer interval in milliseconds between repeats while a button is held.
    ''' </summary>
    Dim interv As Integer = 150
    Dim KeyBlock As Boolean = False
    Dim Mepos As Integer = 0

    ''' <summary>
    ''' Releasing any key stops hold-repeat and resyncs the label with the real system level.
    ''' </summary>
    Private Sub me_keyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        KnopTimer.Stop()
        Vol = Form2.GetVol()
        Volume.Text = Vol & "%"
    End Sub
    Private Sub me_keyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Suppressing the KeyPress for every key stops typed keys from reaching controls.
        e.SuppressKeyPress = True
        ' Keys.Clear is what NumPad5 reports when NumLock is off, so both states play the bell.
        If e.KeyCode = Keys.NumPad5 Or e.KeyCode = Keys.F10 Or e.KeyCode = Keys.Clear Then
            My.Computer.Audio.Play(My.Resources.Bell, AudioPlayMode.Background)
        End If
        If e.KeyCode = Keys.NumPad8 Or e.KeyCode = Keys.F12 Then
            If Vol < 100 Then
                SendMessageW(Handle, MsgNo, Handle, VolUp)
                Vol = Form2.GetVol()
                Volume.Text = Vol & "%"
            End If
        End If
        If e.KeyCode = Keys.NumPad2 Or e.KeyCode = Keys.F11 Then
            If Vol > 0 Then
                SendMessageW(Handle, MsgNo, Handle, VolDn)
                Vol = Form2.GetVol()
                Volume.Text = Vol & "%"
            End If
        End If
        ' Return or F9 closes the dialog; the timer is stopped first so no tick fires during
        ' closing.
        If e.KeyCode = Keys.Return Or e.KeyCode = Keys.F9 Then
            KnopTimer.Stop()
            Close()
        End If
    End Sub
    ''' <summary>
    ''' The function never sets a return value, so it returns False and the keys still go on to
    ''' normal processing after the volume step.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        Select Case keyData
            Case Keys.Up
                keyData = Keys.Clear
                If Vol < 100 Then
                    ' Resets the repeat rate to interv, though these arrow paths do not start the
                    ' timer themselves.
                    KnopTimer.Interval = interv
                    GoUp = True  'so the knob knows what to do (for when it's held)
                    SendMessageW(Handle, MsgNo, Handle, VolUp)
                    Vol = Form2.GetVol()
                    Volume.Text = Vol & "%"
                End If
            Case Keys.Down
                keyData = Keys.Clear
                If Vol > 0 Then
                    KnopTimer.Interval = interv
                    GoUp = False 'so the knob knows what to do (for when it's held)
                    SendMessageW(Handle, MsgNo, Handle, VolDn)
                    Vol = Form2.GetVol()
                    Volume.Text = Vol & "%"
                End If
            Case Keys.Left
                keyData = Keys.Clear
            Case Keys.Right
                keyData = Keys.Clear
                My.Computer.Audio.Play(My.Resources.Bell, AudioPlayMode.Background)
        End Select
    End Function
    ''' <summary>
    ''' AcceptButton is cleared so Return reaches the KeyDown handler instead of clicking a button.
    ''' </summary>
    Private Sub Geluidsetting_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AcceptButton = Nothing
        Cursor = Form2.cur
        With Me
            ' Sizes are multiplied by the scale factor; for example with Verhh 1.5 a width of 200
            ' becomes 300, and with ResH 1920 Left becomes 960 - 150 = 810, centring the form
            ' horizontally.
            .Width = Scorebord.Verhh * .Width
            .Height = Scorebord.Verhh * .Height + Scorebord.TitlebarHeight
            .Left = Scorebord.ResH / 2 - .Width / 2
        End With
        With LVolume
            .Top = .Top * Scorebord.Verhh
            .Left = .Left * Scorebord.Verhh
            .Height = .Height * Scorebord.Verhh
            .Width = .Width * Scorebord.Verhh
        End With
        With Volume
            .Top = LVolume.Top
            .Left = LVolume.Right + 10 * Scorebord.Verhh
            .Width = .Width * Scorebord.Verhh
            .Height = LVolume.Height
            ' Font size is half the label height, so text grows with the scaled layout.
            .Font = New Font(Volume.Font.Name, (Volume.Height * 0.5))
        End With
        With Up
            .Top = .Top * Scorebord.Verhh
            .Left = .Left * Scorebord.Verhh
            .Height = .Height * Scorebord.Verhh
            .Width = .Width * Scorebord.Verhh
        End With
        With Down
            .Top = Up.Top
            .Height = Up.Height
            .Width = Up.Width
            .Left = Up.Right + 5 * Scorebord.Verhh
        End With
        With Test
            .Top = Up.Top
            .Height = Up.Height
            .Width = .Width * Scorebord.Verhh
            .Left = Down.Right + 5 * Scorebord.Verhh
            .Font = New Font(Test.Font.Name, (.Height * 0.5))
        End With
        ' Okay spans from Up's left edge to Test's right edge, lining up under the three buttons.
        With Okay
            .Top = .Top * Scorebord.Verhh
            .Left = Up.Left
            .Height = Up.Height
            .Width = Test.Right - Up.Left
            .Font = Test.Font
            .Cursor = Form2.cur
        End With
        Vol = Form2.GetVol()
        Volume.Text = Vol & "%"
        ' Screen coordinates: the form's position plus the button's right end moved in by half its
        ' height, centred vertically and shifted down by the title bar.
        SetCursorPos(Left + Okay.Right - Okay.Height / 2, Top + Okay.Top + Okay.Height / 2 + Scorebord.TitlebarHeight)
        KnopTimer.Interval = interv
    End Sub
    Private Sub Okay_Click(sender As Object, e As EventArgs) Handles Okay.Click
        KnopTimer.Stop()
        ' Queues a Tab keystroke to the active application before the dialog closes.
        SendKeys.Send("{TAB}")
        Close()
    End Sub

    Private Sub Down_MouseDown(sender As Object, e As EventArgs) Handles Down.MouseDown
        Vol = Form2.GetVol()
        GoUp = False     'so the knob knows what to do (for when it's held)
        ' The level is reread first so the check uses the current system value, not a stale cache.
        If Vol > 0 Then  'to prevent it going to -10% (changing the key from 'down' to 'up'
            SendMessageW(Handle, MsgNo, Handle, VolDn)
            Volume.Text = Form2.GetVol() & "%"
            KnopTimer.Start()
        End If
    End Sub

    Private Sub Up_MouseDown(sender As Object, e As EventArgs) Handles Up.MouseDown
        Vol = Form2.GetVol()
        GoUp = True  'so the knob knows what to do (for when it's held)
        If Vol < 100 Then   'to prevent it going to +10% (changing the key from 'up' to 'down'
            SendMessageW(Handle, MsgNo, Handle, VolUp)
            Volume.Text = Form2.GetVol() & "%"
            KnopTimer.Start()
        End If
    End Sub

    ''' <summary>
    ''' Vol only changes when a message is sent; at a limit the timer keeps ticking without effect
    ''' until the mouse is released.
    ''' </summary>
    Private Sub KnopTimer_Tick(sender As Object, e As EventArgs) Handles KnopTimer.Tick
        'to repeat when a knob is held in mouse mode
        Select Case GoUp
            Case True
                If Vol < 100 Then
                    SendMessageW(Handle, MsgNo, Handle, VolUp)
                    Vol = Form2.GetVol()
                End If
            Case Else
                If Vol > 0 Then
                    SendMessageW(Handle, MsgNo, Handle, VolDn)
                    Vol = Form2.GetVol()
                End If
        End Select
        Volume.Text = Vol & "%"
    End Sub

    Private Sub Up_MouseUp(sender As Object, e As MouseEventArgs) Handles Up.MouseUp
        KnopTimer.Stop()
    End Sub

    Private Sub Down_MouseUp(sender As Object, e As MouseEventArgs) Handles Down.MouseUp
        KnopTimer.Stop()
    End Sub

    Private Sub Test_Click(sender As Object, e As EventArgs) Handles Test.Click
        My.Computer.Audio.Play(My.Resources.Bell, AudioPlayMode.Background)
    End Sub
End Class
