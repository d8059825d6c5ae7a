''' <summary>
''' Full-screen timer form that runs in one of three modes, chosen through KlokMode and Cronomode
''' before it loads: a three-minute countdown when neither is set, a stopwatch counting up in
''' minutes and seconds, or a time-of-day clock. Load hides the cursor, switches NumLock on and
''' sizes the labels from Scorebord's resolution and scale factor, and starts Klok itself only for
''' the stopwatch and clock modes. Each Klok tick moves the shared Uur, min and sec fields and
''' rewrites Afteltijd, padded through InputCorrectie. In countdown mode, keys restart the countdown
''' or toggle the beep setting kept in Form2 and Beep.ini. Closing restores the cursor, the NumLock
''' state and focus on Form2.
''' </summary>
Public Class Aftelklok
    Friend KlokMode As Boolean
    Friend Cronomode As Boolean

    ''' <summary>
    ''' Current time as hours, minutes and seconds, shared by Load, Klok_Tick and KeyDown; the
    ''' defaults give the 3:00 that the countdown starts from.
    ''' </summary>
    Private Uur As Byte = 0
    Private min As Byte = 3
    Private sec As Byte = 0
    ''' <summary>
    ''' Two-digit text forms of Uur, min and sec, filled by InputCorrectie.
    ''' </summary>
    Private Tuur As String = ""
    Private tMin As String = ""
    Private TSec As String = ""
    ''' <summary>
    ''' Set on the first KeyDown and cleared on KeyUp, so auto-repeat while a key is held acts only
    ''' once.
    ''' </summary>
    Private keyIsUp As Boolean = False
    Public Const VK_NUMLOCK = &H90
    Public Declare Function LockWindowUpdate Lib "user32" (ByVal hWnd As IntPtr) As Boolean
    Private Declare Function SetCursorPos Lib "user32" (ByVal X As Integer, ByVal Y As Integer) As Integer
    Public Declare Function GetKeyState Lib "user32" (ByVal ByValnVirtKey As Int32) As Int16
    Private Const KEYEVENTF_KEYUP As Integer = &H2
    Private Declare Sub keybd_event Lib "user32" (ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Integer, ByVal dwExtraInfo As IntPtr)
    ''' <summary>
    ''' Starts True and is cleared only by the first KeyUp, so a key still held when the form opens
    ''' cannot toggle the beep.
    ''' </summary>
    Dim SoundBlock As Boolean = True

    Private Sub Aftelklok_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Scherm laten vernieuwen stopzetten.
        Call LockWindowUpdate(Me.Handle)
        Form2.BlockNlockMessage = True
        ' ShowCursor returns the new display count; calling it with False until the count drops
        ' below zero makes sure the cursor is hidden.
        Do While Form2.MouseStatus > -1
            Form2.MouseStatus = Form2.ShowCursor(False)
        Loop
        ' GetKeyState returns 0, or -128 while the key is held, when NumLock's toggle bit is off;
        ' a simulated press and release then switches it on.
        If GetKeyState(&H90) = 0 Or GetKeyState(&H90) = -128 Then
            keybd_event(VK_NUMLOCK, 0, 0, 0)
            keybd_event(VK_NUMLOCK, 0, KEYEVENTF_KEYUP, 0)
        End If

        'Vormgeven aftelklok
        Me.Width = Scorebord.ResH         'Schermresolutie ophalen 
        Me.Height = Scorebord.ResV
        ' Centres the form horizontally on Scorebord.Midden; because the height equals ResV, Top
        ' works out to 0.
        Me.Left = Scorebord.Midden - Me.Width / 2
        Me.Top = Scorebord.ResV / 2 - Me.Height / 2


        'Vormgeven Inspeeltijd
        Inspeeltijd.Width = Me.Width
        Inspeeltijd.Height *= Scorebord.Verhh
        Inspeeltijd.Location = New Point(0, 0)
        Inspeeltijd.ForeColor = Color.FromArgb(255, 230, 0)
        Inspeeltijd.Font = New Font(Inspeeltijd.Font.Name, Inspeeltijd.Font.Size * Scorebord.Verhh)


        'Vormgeven Afteltijd
        Afteltijd.Width = Me.Width
        ' Afteltijd fills the height left below the scaled Inspeeltijd label.
        Afteltijd.Height = Me.Height - Inspeeltijd.Height
        Afteltijd.Left = 0
        Afteltijd.Top = Inspeeltijd.Bottom
        Afteltijd.Font = New Font(Afteltijd.Font.Name, Afteltijd.Font.Size * Scorebord.Verhh)
        Afteltijd.ForeColor = Color.White


        'Vormegeven Luidspreker
        PictureBox1.Height *= Scorebord.Verhh
        PictureBox1.Width = PictureBox1.Height
        PictureBox1.Left = 10 * Scorebord.Verhh
        PictureBox1.Top = PictureBox1.Left
        If Form2.BeepOn = True Then
            PictureBox1.Visible = True
        Else
            PictureBox1.Visible = False
        End If

        ' The stopwatch starts from zero and shows only minutes and seconds, so the speaker icon
        ' and the Inspeeltijd text are cleared.
        If Cronomode = True Then
            Me.Afteltijd.Text = "00:00"
            Me.PictureBox1.Visible = False
            Me.Inspeeltijd.Text = ""
            sec = 0
            min = 0
            Uur = 0
            Klok.Start()
        End If
        If KlokMode = True Then
            Me.BackColor = Color.Black
            Application.DoEvents()
            Me.PictureBox1.Visible = False
            Me.Inspeeltijd.Text = ""
            ' Seeds the fields from the current time so the text shows before the first tick, e.g.
            ' 9:05:03 is displayed as 09:05:03.
            sec = CType(Date.Now.TimeOfDay.Seconds, Byte)
            min = CType(Date.Now.TimeOfDay.Minutes, Byte)
            Uur = CType(Date.Now.TimeOfDay.Hours, Byte)
            InputCorrectie()
            Afteltijd.Text = Tuur & ":" & tMin & ":" & TSec
            Klok.Start()
        End If

        'Scherm laten vernieuwen starten.

        Call LockWindowUpdate(0)
    End Sub


    ''' <summary>
    ''' Pads each field to two digits for display: sec = 7 gives "07", sec = 42 gives "42".
    ''' </summary>
    Sub InputCorrectie()
        If sec < 10 Then
            TSec = "0" & sec
        Else
            TSec = sec
        End If
        If min < 10 Then
            tMin = "0" & min
        Else
            tMin = min
        End If
        If Uur < 10 Then
            Tuur = "0" & Uur
        Else
            Tuur = Uur
        End If
    End Sub

    Private Sub Klok_Tick(sender As Object, e As EventArgs) Handles Klok.Tick

        If Cronomode = True Then
            ' Counting stops once min reaches 240, so the display stays at 240:00 while the timer
            ' keeps ticking; minutes are never folded into hours here.
            If min < 240 Then
                If sec = 59 Then
                    min += 1
                    sec = 0
                Else
                    sec += 1
                End If
                InputCorrectie()
                Me.Afteltijd.Text = tMin & ":" & TSec
            End If
        Else

            ' Each tick reads Date.Now one second back and advances that by one second, so the
            ' time of day follows the system clock.
            If KlokMode Then
                Dim vorigeSeconde As TimeSpan = Date.Now.AddSeconds(-1).TimeOfDay
                sec = CType(vorigeSeconde.Seconds, Byte)
                min = CType(vorigeSeconde.Minutes, Byte)
                Uur = CType(vorigeSeconde.Hours, Byte)
                ' The day rollover is handled separately, because adding one hour to 23 would give
                ' 24.
                If Uur = 23 And min = 59 And sec = 59 Then
                    Uur = 0
                    min = 0
                    sec = 0
                    Me.Afteltijd.Text = "00:00:00"
                Else
                    If min = 59 And sec = 59 Then
                        sec = 0
                        min = 0
                        Uur += 1
                        InputCorrectie()
                        Me.Afteltijd.Text = Tuur & ":" & tMin & ":" & TSec

                    Else
                        If sec = 59 Then
                            sec = 0
                            min += 1
                            InputCorrectie()
                            Me.Afteltijd.Text = Tuur & ":" & tMin & ":" & TSec
                        Else
                            sec += 1
                            InputCorrectie()
                            Me.Afteltijd.Text = Tuur & ":" & tMin & ":" & TSec
                            Application.DoEvents()
                        End If
                    End If
                End If
            Else
                ' Borrows a minute when the seconds reach zero, e.g. 3:00 becomes 2:59.
                If sec = 0 Then
                    min -= 1
                    sec = 59
                Else
                    sec -= 1
                End If

                ' Reached from 0:01. The timer stops, and the beep resource plays in the
                ' background if the beep is on.
                If min = 0 And sec = 0 Then

                    Me.Afteltijd.ForeColor = Color.White
                    Me.Afteltijd.Text = "0:00"
                    Klok.Stop()
                    If Form2.BeepOn = True Then
                        My.Computer.Audio.Play(My.Resources.Beep, AudioPlayMode.Background)
                    End If
                Else
                    ' Minutes are shown unpadded and seconds padded, e.g. min = 2, sec = 5 gives
                    ' 2:05.
                    Me.Afteltijd.Text = min & ":"
                    If sec < 10 Then
                        Me.Afteltijd.Text &= "0" & sec
                    Else
                        Me.Afteltijd.Text &= sec
                    End If
                    Application.DoEvents()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' A mouse click closes the form in any mode.
    ''' </summary>
    Private Sub Me_MouseClick(sender As Object, e As MouseEventArgs) Handles Me.MouseClick
        Me.Close()
    End Sub

    Sub Me_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        ' Releasing a key re-enables KeyDown handling and lifts both SoundBlock and
        ' Form2.blockKlok.
        keyIsUp = False
        SoundBlock = False
        Form2.blockKlok = False
    End Sub

    Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Ignores repeats of a held key and any key pressed while Form2.blockKlok is set; F1 opens
        ' Help without setting keyIsUp.
        If keyIsUp Or Form2.blockKlok = True Then Exit Sub
        If e.KeyCode = Keys.F1 Then
            Help.ShowDialog()
            Help.Dispose()
            Exit Sub
        End If
        keyIsUp = True

        ' In stopwatch or clock mode, any key other than F1 closes the form; Enter closes it in
        ' every mode.
        If Cronomode = True Or KlokMode = True Or e.KeyCode = 13 Then
            Form2.BlockKeyUp = True
            Me.Close()
            Exit Sub
        End If

        ' Only NumPad0, D0, Back, B, the two minus keys, Page Up/Down, Left/Right, Decimal,
        ' period, Delete, Shift and Escape get past here; any other key is suppressed and ignored.
        If e.KeyCode <> 96 And e.KeyCode <> 110 And e.KeyCode <> 190 And e.KeyCode <> 46 And e.KeyCode <> 109 And e.KeyCode <> 189 And e.KeyCode <> 48 And e.KeyCode <> 8 And e.KeyCode <> 66 And e.KeyCode <> 33 And e.KeyCode <> 34 _
            And e.KeyCode <> 16 And e.KeyCode <> 27 And e.KeyCode <> 37 And e.KeyCode <> 39 Then
            e.SuppressKeyPress = True
            Exit Sub
        End If

        If KlokMode = False And Cronomode = False Then
            ' Minus, Page Up/Down and the arrow keys toggle the beep, and the new state is saved
            ' as On or Off in Settings\Beep.ini under Form2.UserMap.
            If e.KeyCode = 109 Or e.KeyCode = 189 Or e.KeyCode = 33 Or e.KeyCode = 34 _
                Or e.KeyCode = 37 Or e.KeyCode = 39 Then
                If SoundBlock = True Then Exit Sub
                If Form2.BeepOn = True Then
                    Me.PictureBox1.Visible = False
                    Form2.BeepOn = False
                    Using SW As New IO.StreamWriter(Form2.UserMap & "Settings\Beep.ini")
                        SW.Write("Off")
                    End Using
                Else
                    Me.PictureBox1.Visible = True
                    Form2.BeepOn = True
                    Using SW As New IO.StreamWriter(Form2.UserMap & "Settings\Beep.ini")
                        SW.Write("On")
                    End Using
                End If
                Application.DoEvents()
            Else
                ' 0, Backspace and B act as start and stop: a running countdown is stopped and
                ' reset to 3:00 in white, while a stopped one restarts from 3:00 in yellow.
                If e.KeyCode = 96 Or e.KeyCode = 48 Or e.KeyCode = 8 Or e.KeyCode = 66 Then
                    If Me.Klok.Enabled = True Then
                        Klok.Stop()
                        Me.Afteltijd.Text = "3:00"
                        min = 3
                        sec = 0
                        Me.Afteltijd.ForeColor = Color.White
                    Else
                        Me.Afteltijd.Text = "3:00"
                        Me.Klok.Start()
                        min = 3
                        sec = 0
                        Me.Afteltijd.ForeColor = Color.FromArgb(255, 230, 0)
                    End If
                Else
                    ' The remaining allowed keys (Decimal, period, Delete, Shift and Escape) close
                    ' the form.
                    Me.Close()
                End If
            End If
        End If

    End Sub

    Private Sub Form_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        'Muis naar variabele positie en zichtbaar/zzichtbaar maken
        SetCursorPos(Form2.LThuisploeg.Location.X + Form2.LThuisploeg.Width / 2, Form2.LThuisploeg.Bounds.Bottom + Form2.LThuisploeg.Height * 2)
        If Form2.ControlBox = True Then
            Form2.ControlBox = False
            Form2.FormBorderStyle = FormBorderStyle.None
        End If
        ' Raises the ShowCursor count back to zero or above, so the cursor shows again.
        Do While Form2.MouseStatus < 0
            Form2.MouseStatus = Form2.ShowCursor(True)
        Loop
        ' GetKeyState returns 1, or -127 while the key is held, when NumLock is on; NumLock is
        ' toggled only when its state differs from the state stored in Form2.NumLockBeginpagina.
        If (Form2.NumLockBeginpagina = False And (GetKeyState(&H90) = 1 Or GetKeyState(&H90) = -127)) Or
            (Form2.NumLockBeginpagina = True And (GetKeyState(&H90) = 0 Or GetKeyState(&H90) = -128)) Then
            keybd_event(VK_NUMLOCK, 0, 0, 0)
            keybd_event(VK_NUMLOCK, 0, KEYEVENTF_KEYUP, 0)
        End If
        ' Both flags are cleared, so the next showing defaults to the countdown unless the caller
        ' sets a mode again.
        Cronomode = False
        KlokMode = False
        ' No Dispose here: the close ends ShowDialog and the caller disposes the form; disposed
        ' while closing, the form left the start page in ShowDialog under Mono.
        SendKeys.Send("{TAB}")
        ' Processes the pending Tab keystroke before focus is handed back to Form2.
        Application.DoEvents()
        Form2.Setfocus()
    End Sub
End Class
