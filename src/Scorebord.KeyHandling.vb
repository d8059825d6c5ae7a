' Routes every key pressed on the scoreboard form to one action: a dialog, a volume or bell
' command, a toggle of the averages display, a close, a backup check, or a byte code stored in KEY
' and passed to Dokey. The handler checks keys in a fixed order and leaves at the first match, so
' an earlier test always takes priority over a later one. The flags ControlekeyPressed,
' NulKeydown, AllButtonsBlock and NoVarkenOrVinger carry state from one key press to the next. The
' currentKeys list gathers keys so that multi-key combinations can be matched.
Imports System.Runtime.InteropServices

Partial Public Class Scorebord
    Inherits System.Windows.Forms.Form


    Private Sub Me_keyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' F5 is always ignored, and so is every key while KeyIn is set. Ctrl+R below clears KeyIn
        ' and starts KeyInTimer.
        If e.KeyCode = Keys.F5 Or KeyIn Then Exit Sub

        If e.KeyCode = Keys.Tab Then
            ' Freezes redrawing of the form while pending messages are processed, then unlocks it,
            ' and leaves without passing Tab on.
            LockWindowUpdate(Me.Handle)
            Application.DoEvents()
            LockWindowUpdate(0)
            Exit Sub
        End If

        If e.KeyCode = Keys.B Or e.KeyCode = Keys.Enter Then
            ' Restarting InputTimer on every B or Enter means its interval counts from the latest
            ' of these keys.
            InputTimer.Stop()
            Application.DoEvents()
            InputTimer.Start()
            If Form2.BlockScorebordEnter Then Exit Sub

        End If

        ' The Control state stays set across later key presses. Only the Ctrl+R and Ctrl+M
        ' branches in this method clear it.
        If e.KeyCode = Keys.ControlKey Then ControlekeyPressed = True
        ' While Zoeken is set, every key that gets this far is suppressed.
        If Zoeken Then
            e.SuppressKeyPress = True
            Exit Sub
        End If

        If e.KeyCode = Keys.F12 Then
            e.SuppressKeyPress = True
            ' Sends message &H319 to this form's own window with VolUp as the parameter. F11 below
            ' does the same with VolDn.
            SendMessageW(Me.Handle, &H319, Me.Handle, VolUp)
            Exit Sub
        End If

        If ControlekeyPressed And e.KeyCode = Keys.R Then
            RemoteSetting.FromOpenScorebord = True
            KeepMouseOn = True
            RemoteSetting.ShowDialog()
            RemoteSetting.Dispose()
            KeepMouseOn = False
            Application.DoEvents()
            ControlekeyPressed = False
            ' KeyIn is cleared here and KeyInTimer is started after the dialog closes.
            KeyIn = False
            KeyInTimer.Start()
            Exit Sub
        End If

        If ControlekeyPressed And e.KeyCode = Keys.M Then
            MaximumTijd.ShowDialog()
            MaximumTijd.Dispose()
            ControlekeyPressed = False
            Exit Sub
        End If

        If e.KeyCode = Keys.F11 Then
            e.SuppressKeyPress = True
            SendMessageW(Me.Handle, &H319, Me.Handle, VolDn)
            Exit Sub
        End If

        If e.KeyCode = Keys.F10 Then
            e.SuppressKeyPress = True
            My.Computer.Audio.Play(My.Resources.Bell, AudioPlayMode.Background)
            Exit Sub
        End If

        ' Control also sets NulKeydown, so Control and NumPad0 both act as the modifier for the
        ' Home/NumPad7, NumPad6 and NumPad3/Add/Subtract checks below.
        If e.KeyCode = Keys.NumPad0 Or e.KeyCode = Keys.ControlKey Then NulKeydown = True

        If NulKeydown And (e.KeyCode = Keys.Home Or e.KeyCode = Keys.NumPad7) Then
            KEY = CByte(79)
            Dokey()
            Exit Sub
        End If

        ' And binds tighter than Or, so F6 on its own also enters this branch. NumPad6 enters it
        ' only together with NulKeydown.
        If NulKeydown And e.KeyCode = Keys.NumPad6 Or e.KeyCode = Keys.F6 Then
            Form2.TimeMode = Not (Form2.TimeMode)
            Application.DoEvents()
            If Form2.TimeMode Then
                ' In time mode the four average controls move left by lgem. The other mode puts
                ' them back at the saved PosGem positions.
                GemLA.Left -= lgem
                GemLB.Left -= lgem
                GemA.Left -= lgem
                GemB.Left -= lgem

                If (Val(BPA.Text) > 0 Or Val(BRT.Text) > 0) And Val(BRT.Text) + Val(BPA.Text) > 0 Then
                    ' The divisor is BRT+BPA, less one when BPA equals TSPA and the sum is above
                    ' 1. For example, Speeltijd1=600, BRT=9 and BPA=1 give 600/10=60 Sec. If BPA
                    ' equals TSPA, the result is 600/9, which CInt rounds to 67.
                    If Val(BPA.Text) = Val(TSPA.Text) And Val(BRT.Text) + Val(BPA.Text) > 1 Then
                        ' When Speeltijd1 is 0, PlaytimePerBeurtA keeps its previous value, and
                        ' that value is shown.
                        If Speeltijd1 > 0 Then PlaytimePerBeurtA = CInt(Speeltijd1 / (Val(BRT.Text) + Val(BPA.Text) - 1))
                    Else
                        If Speeltijd1 > 0 Then PlaytimePerBeurtA = CInt(Speeltijd1 / (Val(BRT.Text) + Val(BPA.Text)))
                    End If
                    GemA.Text = PlaytimePerBeurtA & " Sec"
                    GemA.BackColor = Me.BackColor
                    GemLA.ForeColor = Color.White
                    GemLA.BackColor = Me.BackColor
                Else
                    GemA.Text = "0 Sec"
                    GemA.BackColor = Me.BackColor
                    GemLA.ForeColor = Color.White
                    GemLA.BackColor = Me.BackColor
                End If
                ' Same calculation for side B, using BPB, TSPB, Speeltijd2 and PlaytimePerBeurtB.
                If (Val(BPB.Text) > 0 Or Val(BRT.Text) > 0) And Val(BRT.Text) + Val(BPB.Text) > 0 Then
                    If Val(BPB.Text) = Val(TSPB.Text) And Val(BRT.Text) + Val(BPB.Text) > 1 Then
                        If Speeltijd2 > 0 Then PlaytimePerBeurtB = CInt(Speeltijd2 / (Val(BRT.Text) + Val(BPB.Text) - 1))
                    Else
                        If Speeltijd2 > 0 Then PlaytimePerBeurtB = CInt(Speeltijd2 / (Val(BRT.Text) + Val(BPB.Text)))
                    End If
                    GemB.Text = PlaytimePerBeurtB & " Sec"
                    GemB.BackColor = Me.BackColor
                    GemLB.BackColor = Me.BackColor
                    GemLB.ForeColor = Color.White
                Else
                    GemB.Text = "0 Sec"
                    GemB.BackColor = Me.BackColor
                    GemLB.BackColor = Me.BackColor
                    GemLB.ForeColor = Color.White
                End If

            Else
                GemLA.Left = PosGemLA
                GemLB.Left = PosGemLB
                GemA.Left = PosGemA
                GemB.Left = PosGemB
                If Val(BRT.Text) > 0 Then
                    Dim txt As String = ""
                    ' Takes the truncated thousandfold ratio BPA/BRT, pads it with zeros to at
                    ' least three digits, and puts a comma before the last three. For example,
                    ' 25/10 gives 2500, shown as "2,500". 1/20 gives 50, padded to "050", which
                    ' becomes ",050" and then "0,050". 0 pads to "000", so Gem1 becomes 0 instead.
                    txt = CStr(Math.Truncate(Val(BPA.Text) * 1000 / Val(BRT.Text)))
                    If Val(txt) < 100 Then txt = "0" + txt
                    If Val(txt) < 10 Then txt = "0" + txt
                    If CDbl(txt) > 0 Then
                        Gem1 = txt.Insert(txt.Length - 3, ",")
                    Else
                        Gem1 = 0
                    End If
                    If Mid(Gem1, 1, 1) = "," Then Gem1 = "0" + Gem1
                    GemA.Text = Gem1
                    ' Same formatting for BPB over the same BRT divisor.
                    txt = CStr(Math.Truncate(Val(BPB.Text) * 1000 / Val(BRT.Text)))
                    If Val(txt) < 100 Then txt = "0" + txt
                    If Val(txt) < 10 Then txt = "0" + txt
                    If CDbl(txt) > 0 Then
                        Gem2 = txt.Insert(txt.Length - 3, ",")
                    Else
                        Gem2 = 0
                    End If
                    If Mid(Gem2, 1, 1) = "," Then Gem2 = "0" + Gem2
                    GemB.Text = Gem2
                Else
                    ' With BRT at zero, the division is skipped and both averages show "0".
                    GemA.Text = "0"
                    GemB.Text = "0"
                End If
            End If

            Exit Sub
        End If

        ' Because NumPad3 exits here while NulKeydown is set, the NumPad3 branch further down runs
        ' only without that modifier.
        If NulKeydown And (e.KeyCode = Keys.NumPad3 Or e.KeyCode = Keys.Add Or e.KeyCode = Keys.Subtract) Then Exit Sub

        ' F2 is handled only while NoInputAllowed is false. This branch sets that flag itself.
        If NoInputAllowed = False And e.KeyCode = Keys.F2 Then
            Nmloc = True
            NoInputAllowed = True
            LostTopMostCheck = True
            MouseHideTimer.Stop()
            Application.DoEvents()
            ' Calls Form2.ShowCursor until Form2.MouseStatus is no longer negative, so the cursor
            ' is shown while Dialog17 is open.
            Do Until Form2.MouseStatus > -1
                Form2.MouseStatus = Form2.ShowCursor(-1)
            Loop
            Dialog17.TopMost = True
            Dialog17.ShowDialog()
            Dialog17.Dispose()
            LostTopMostCheck = False
            ' After the dialog closes, the cursor is hidden again, but only if BeginKnop is not
            ' visible.
            If Not BeginKnop.Visible And Form2.MouseStatus > -1 Then
                Do While Form2.MouseStatus > -1
                    Form2.MouseStatus = Form2.ShowCursor(0)
                Loop
            End If
            ' Unless GetKeyState returns 1 or -127 for NumLock, a NumLock key press is sent, and
            ' D4Openend is set first.
            If GetKeyState(VK_NUMLOCK) <> 1 And GetKeyState(VK_NUMLOCK) <> -127 Then
                D4Openend = True
                Application.DoEvents()
                SendKeys.Send("{Numlock}")
                Application.DoEvents()
            End If
            ' Puts the mouse at x = 100*Verhh, just above ScBackup by the height of BeginKnop.
            SetCursorPos(CInt(100 * Verhh), ScBackup.Top - BeginKnop.Height)
            Application.DoEvents()
            Exit Sub
        End If

        ' Each of these dialogs opens only while NoVarkenOrVinger is false, and opening one sets
        ' the flag. Keys 1 and 2 both show Varken; only key 1 sets Geluid1.
        If NoVarkenOrVinger = False And (e.KeyCode = Keys.NumPad1 Or e.KeyCode = Keys.D1) Then
            NoVarkenOrVinger = True
            Varken.Geluid1 = True
            Varken.TopMost = True
            LostTopMostCheck = True
            Varken.ShowDialog()
            Varken.Dispose()
            LostTopMostCheck = False
            Exit Sub
        End If
        If NoVarkenOrVinger = False And (e.KeyCode = Keys.NumPad2 Or e.KeyCode = Keys.D2) Then
            NoVarkenOrVinger = True
            Varken.TopMost = True
            LostTopMostCheck = True
            Varken.ShowDialog()
            Varken.Dispose()
            LostTopMostCheck = False
            Exit Sub
        End If
        If NoVarkenOrVinger = False And (e.KeyCode = Keys.NumPad3 Or e.KeyCode = Keys.D3) Then
            NoVarkenOrVinger = True
            Vingerknip.TopMost = True
            LostTopMostCheck = True
            Vingerknip.ShowDialog()
            Vingerknip.Dispose()
            LostTopMostCheck = False
            Exit Sub
        End If
        ' Closing is allowed only while NPA, BPA and BPB are all zero and BRT reads exactly "0".
        ' Before the form closes, the cursor is made visible.
        If (e.KeyCode = Keys.ShiftKey Or e.KeyCode = Keys.Escape Or e.KeyCode = Keys.NumPad4 Or e.KeyCode = Keys.Left Or e.KeyCode = Keys.Divide) AndAlso Val(NPA.Text) = 0 And Val(BPA.Text) = 0 And Val(BPB.Text) = 0 And BRT.Text = "0" Then
            Do While Form2.MouseStatus < 0
                Form2.MouseStatus = Form2.ShowCursor(-1)
            Loop
            Application.DoEvents()
            Me.Close()
            Exit Sub
        End If

        ' No further keys are handled while right Shift is down (GetAsyncKeyState returns nonzero)
        ' or USBDetected is visible.
        If Convert.ToBoolean(GetAsyncKeyState(Keys.RShiftKey)) OrElse USBDetected.Visible OrElse Control.ModifierKeys = Keys.LShiftKey Then Exit Sub

        If ControlekeyPressed And e.KeyCode = Keys.B Then
            e.SuppressKeyPress = True
            If ScBackup.Visible Then DetectBackUp()
            Exit Sub
        End If

        ' Every key that gets here checks the USB path again. If the folder is gone, the path is
        ' cleared and both backup indicators are shown.
        If Form2.USBDrive <> "" And IO.Directory.Exists(Form2.USBDrive) Then
            MakeBackup = True
        Else
            MakeBackup = False
            Form2.USBDrive = ""
            Form2.Backup.Visible = True
            ScBackup.Visible = True
        End If

        If BeginKnop.Visible And (e.KeyCode = Keys.NumPad4 Or e.KeyCode = Keys.Escape Or e.KeyCode = Keys.ShiftKey) Then
            BeginKnop.PerformClick()
            Exit Sub
        End If

        ' Seeds currentKeys with NumPad0 and NumPad4. A single Shift or Escape press can then
        ' complete a combination check below as if those keys were also held.
        If (e.KeyCode = Keys.ShiftKey Or e.KeyCode = Keys.Escape) AndAlso NPA.Visible And Val(NPA.Text) = 0 And BRT.Text = "0" Then
            currentKeys.Clear()
            currentKeys.Add(Keys.NumPad0)
            currentKeys.Add(Keys.NumPad4)
        End If

        ' Shift is recorded as Divide, so it matches combinations that contain Divide.
        If e.KeyCode = Keys.ShiftKey Then
            currentKeys.Add(Keys.Divide)
        Else
            currentKeys.Add(e.KeyCode)
        End If
        ' A combination matches when every one of its keys is in currentKeys, in any order.
        If currentKeys.Intersect(combination3).Count = combination3.Count And ScBackup.Visible Then
            If ScBackup.Visible Then DetectBackUp()
            Exit Sub
        ElseIf currentKeys.Intersect(combination).Count = combination.Count Or e.KeyCode = Keys.Home Or ControlekeyPressed And e.KeyCode = Keys.A Then
            CloseScorebord()
            Exit Sub
        End If

        ' While AllButtonsBlock is set, only C or Divide gets past this check, and either of them
        ' clears the flag.
        If e.KeyCode = Keys.C Or e.KeyCode = Keys.Divide Then AllButtonsBlock = False
        If AllButtonsBlock Then
            e.SuppressKeyPress = True
            Exit Sub
        End If
        If CInt(e.KeyCode) < 95 And CInt(e.KeyCode) > 105 Then AllButtonsBlock = True
        ' Control and the numeric-keypad digits (NumPad0 to NumPad9 are 96–105 in Keys) are
        ' suppressed without a code being sent.
        If e.KeyCode = Keys.ControlKey Or (CInt(e.KeyCode) > 95 And CInt(e.KeyCode) < 106) Then
            e.SuppressKeyPress = True
            Exit Sub
        Else
            BlockTimer.Start()
            Select Case e.KeyCode
                Case Keys.B
                    EnterTimer.Stop()
                    EnterTimer.Start()
                    ' Entercounter rises with each B. Once it is above 1, further B presses are
                    ' ignored while neither NPA nor NPB has a blue background.
                    If Entercounter > 1 And EnterTimer.Enabled And NPA.BackColor <> Color.Blue And NPB.BackColor <> Color.Blue Then Exit Sub
                    Entercounter += 1
                    ' KEY and Key are the same variable, because Visual Basic identifiers are
                    ' case-insensitive.
                    KEY = CByte(13)
                    Dokey()

                Case Keys.C, Keys.ShiftKey, Keys.Escape
                    KEY = CByte(111)
                    e.SuppressKeyPress = True
                    Dokey()
                Case Keys.Capital
                    e.SuppressKeyPress = True
                    Exit Sub
                Case Keys.Apps
                    e.SuppressKeyPress = True
                    Exit Sub
                Case Keys.RWin
                    e.SuppressKeyPress = True
                    Exit Sub
                Case Keys.LWin
                    e.SuppressKeyPress = True
                    Exit Sub
                Case Else
                    e.SuppressKeyPress = True
                    ' The guard keeps the CByte conversion within a byte's range of 0–255. Other
                    ' keys are suppressed but not passed to Dokey.
                    If CInt(e.KeyCode) < 256 Then
                        Key = CByte(CInt(e.KeyCode))
                        Dokey()
                    End If
            End Select
        End If

    End Sub

End Class
