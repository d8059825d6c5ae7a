' Drives the selection and opening of the four matches shown as buttons W1 to W4, whose BackColor
' carries their state: Yellow marks the selected match, Lime marks a match that the navigation
' skips, and Aqua or GhostWhite is put back when a selection is cleared. ControlInput turns the
' key stored in InputKey into PerformClick calls on those buttons, or into Opgaan1Click or
' Opgaan2Click for the selected match; the LThuisploeg and LBezoekers clicks reach the same two
' routines with the mouse. Timer1, counted through t1tick and started by Me_MouseEnter, MidTime
' and LongTime, pulls focus back to LLokaal after idle time, while Timer2 runs a single deferred
' refocus requested by Setfocus. BackUpControle looks for a USB backup device and either refreshes
' it from iniDir or offers to restart from the match files it holds. Much of the state lives in
' class-level fields such as BlockOpgaan, BlockSelecteren, ResetTime, RecoverWed and
' FieldHasNochars, which these methods set and test across calls.
Imports System.IO
Imports System.Threading
Imports Newtonsoft.Json
Imports System.Runtime.InteropServices
Imports System.Management
Imports WMPLib
Imports GalroFen.ACSELib
Imports GalroFen.SMS
Imports WinSCP
Imports NAudio.Wave

Partial Public Class Form2
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter
    ''' <summary>
    ''' Takes no parameter and reads the key already stored in InputKey. It acts by focusing LLokaal
    ''' and calling PerformClick on one match button, so whatever the W buttons' Click handlers do
    ''' runs for the chosen match. Most branches exit right after their click.
    ''' </summary>
    Public Sub ControlInput()
        ' The whole test is a negated chain of inequalities, so the method goes on only when
        ' InputKey equals one of the keys in this list; any other key leaves without effect.
        If NOT((InputKey <> Keys.Subtract) And (InputKey <> WH_KEYBOARD_LL) And (InputKey <> Keys.Divide) And (InputKey <> Keys.OemQuestion) And (InputKey <> Keys.PageUp) And (InputKey <> Keys.PageDown) And (InputKey <> Keys.Left) And (InputKey <> Keys.Up) And (InputKey <> Keys.Right) And (InputKey <> Keys.Down) And (InputKey <> 66)) Then
            ' While any flag in ForfaitT or ForfaitB is set and one of the eight TSPS fields has
            ' the focus, the key is left to that field and nothing else happens.
            If NOT((ForfaitT(1) Or ForfaitT(2) Or ForfaitT(3) Or ForfaitT(4) Or ForfaitB(1) Or ForfaitB(2) Or ForfaitB(3) Or ForfaitB(4)) And (TSPST1.Focused Or TSPST2.Focused Or TSPST3.Focused Or TSPST4.Focused Or TSPSB1.Focused Or TSPSB2.Focused Or TSPSB3.Focused Or TSPSB4.Focused)) Then
                If (InputKey < Keys.Left And InputKey > Keys.Down And (SPT1.BackColor = Color.Lime Or SPT2.BackColor = Color.Lime Or SPT3.BackColor = Color.Lime Or SPT4.BackColor = Color.Lime Or SPB1.BackColor = Color.Lime Or SPB2.BackColor = Color.Lime Or SPB3.BackColor = Color.Lime Or SPB4.BackColor = Color.Lime)) Then
                    LLokaal.Focus()
                End If
                ' DoEvents lets the focus change settle before LLokaal.Focused is tested, and
                ' everything below runs only while LLokaal holds the focus.
                Application.DoEvents()
                If (LLokaal.Focused) Then

                    ' With any of the eight player fields showing Lime and one of these keys, the
                    ' key opens the selected match instead of moving the selection.
                    If (SPT1.BackColor = Color.Lime Or SPT2.BackColor = Color.Lime Or SPT3.BackColor = Color.Lime Or SPT4.BackColor = Color.Lime Or SPB1.BackColor = Color.Lime Or SPB2.BackColor = Color.Lime Or SPB3.BackColor = Color.Lime Or SPB4.BackColor = Color.Lime) And (InputKey = Keys.Subtract Or InputKey = Keys.OemMinus Or InputKey = Keys.PageUp Or InputKey = Keys.PageDown Or InputKey = Keys.Left Or InputKey = Keys.Right) Then
                        ' BlockOpgaan is set but never cleared in this method, so while it stays
                        ' True every later call that reaches this line exits at once.
                        If BlockOpgaan Then Exit Sub
                        BlockOpgaan = True
                        ' W1 to W4 are checked in order and only the first Yellow one is used.
                        ' RecoverWed records its number (1 to 4), and the visibility of its T
                        ' panel picks Opgaan2Click over Opgaan1Click. If no button is Yellow,
                        ' control falls through to the selection code with BlockOpgaan still set.
                        If W1.BackColor = Color.Yellow Then
                            ResetTime = True
                            LLokaal.Focus()
                            FieldHasNochars = False
                            RecoverWed = 1
                            If T1.Visible Then
                                Opgaan2Click()
                            Else
                                Opgaan1Click()
                            End If
                            LLokaal.Focus()
                            FieldHasNochars = False
                            Exit Sub
                        End If
                        If W2.BackColor = Color.Yellow Then
                            ResetTime = True
                            LLokaal.Focus()
                            FieldHasNochars = False
                            RecoverWed = 2
                            If T2.Visible Then
                                Opgaan2Click()
                            Else
                                Opgaan1Click()
                            End If
                            LLokaal.Focus()
                            FieldHasNochars = False
                            Exit Sub
                        End If
                        If W3.BackColor = Color.Yellow Then
                            ResetTime = True
                            LLokaal.Focus()
                            FieldHasNochars = False
                            RecoverWed = 3
                            If T3.Visible Then
                                Opgaan2Click()
                            Else
                                Opgaan1Click()
                            End If
                            LLokaal.Focus()
                            FieldHasNochars = False
                            Exit Sub
                        End If
                        If W4.BackColor = Color.Yellow Then
                            ResetTime = True
                            LLokaal.Focus()
                            FieldHasNochars = False
                            RecoverWed = 4
                            If T4.Visible Then
                                Opgaan2Click()
                            Else
                                Opgaan1Click()
                            End If
                            LLokaal.Focus()
                            FieldHasNochars = False
                            Exit Sub
                        End If
                    End If
                    ' ResetTime is True only on the paths that open a match; plain navigation
                    ' leaves it False.
                    ResetTime = False
                    Dim i As Byte = 0
                    ' Forward step to the next free match. Divide, NumPad2 and Oemplus always
                    ' qualify; PageUp and PageDown qualify only while none of the eight T and B
                    ' panels is visible.
                    If InputKey = Keys.Divide Or InputKey = Keys.NumPad2 Or InputKey = Keys.Oemplus Or (Not T1.Visible And Not T2.Visible And Not T3.Visible And Not T4.Visible And Not B1.Visible And Not B2.Visible And Not B3.Visible And Not B4.Visible And
                (InputKey = Keys.PageUp Or InputKey = Keys.PageDown)) Then
                        ' Like BlockOpgaan, BlockSelecteren is set but not cleared here, so while
                        ' it is True this branch ends the whole method at once.
                        If BlockSelecteren Then Exit Sub
                        BlockSelecteren = True
                        ' A focused match button would keep the focus test below false, so focus
                        ' goes back to LLokaal first; if that does not take, the key is dropped.
                        If W1.Focused Or W2.Focused Or W3.Focused Or W4.Focused Then LLokaal.Focus()
                        If Not LLokaal.Focused Then Exit Sub
                        ' i ends up as the number of the Yellow button (the highest one if several
                        ' are Yellow), or 0 when none is selected.
                        i = 0
                        If W1.BackColor = Color.Yellow Then i = 1
                        If W2.BackColor = Color.Yellow Then i = 2
                        If W3.BackColor = Color.Yellow Then i = 3
                        If W4.BackColor = Color.Yellow Then i = 4
                        Application.DoEvents()
                        ' Clicks the lowest-numbered button that is neither Lime nor Yellow.
                        ' Example: W1 Lime, W2 Yellow and W3 GhostWhite give a click on W3. When
                        ' all four are Lime or Yellow, nothing is clicked and the key falls
                        ' through to the branch below.
                        If i = 0 And W1.BackColor <> Color.Lime And W1.BackColor <> Color.Yellow Then
                            W1.PerformClick()
                            Exit Sub
                        End If
                        If W1.BackColor <> Color.Lime And W1.BackColor <> Color.Yellow Then
                            W1.PerformClick()
                            Exit Sub
                        End If
                        If W2.BackColor <> Color.Lime And W2.BackColor <> Color.Yellow Then
                            W2.PerformClick()
                            Exit Sub
                        End If
                        If W3.BackColor <> Color.Lime And W3.BackColor <> Color.Yellow Then
                            W3.PerformClick()
                            Exit Sub
                        End If
                        If W4.BackColor <> Color.Lime And W4.BackColor <> Color.Yellow Then
                            W4.PerformClick()
                            Exit Sub
                        End If
                        If W1.BackColor <> Color.Lime And W1.BackColor <> Color.Yellow Then
                            W1.PerformClick()
                        End If
                    End If
                    ' Up and NumPad2 step backwards and the other keys of this test step forwards.
                    ' Both directions wrap around and skip Lime buttons, starting from the Yellow
                    ' button in i. With nothing selected, the search starts at W4 going backwards
                    ' or at W1 going forwards.
                    If InputKey = Keys.NumPad8 Or InputKey = Keys.OemMinus Or InputKey = Keys.Up Or InputKey = Keys.Down Or InputKey = Keys.NumPad8 Or InputKey = Keys.NumPad2 Then
                        If W1.Focused Or W2.Focused Or W3.Focused Or W4.Focused Then LLokaal.Focus()
                        If LLokaal.Focused Then
                            i = 0
                            If W1.BackColor = Color.Yellow Then i = 1
                            If W2.BackColor = Color.Yellow Then i = 2
                            If W3.BackColor = Color.Yellow Then i = 3
                            If W4.BackColor = Color.Yellow Then i = 4
                            ' Backward order for each start: from 0 it tries 4, 3, 2, 1; from 4 it
                            ' tries 3, 2, 1; from 3 it tries 2, 1, 4; from 2 it tries 1, 4, 3;
                            ' from 1 it tries 4, 3, 2. Example: i = 3 with W2 Lime gives a click
                            ' on W1.
                            If InputKey = Keys.Up Or InputKey = Keys.NumPad2 Then
                                If i = 0 Then
                                    If W4.BackColor <> Color.Lime Then
                                        W4.PerformClick()
                                        Exit Sub
                                    End If
                                    If W3.BackColor <> Color.Lime Then
                                        W3.PerformClick()
                                        Exit Sub
                                    End If
                                    If W2.BackColor <> Color.Lime Then
                                        W2.PerformClick()
                                        Exit Sub
                                    End If
                                    If W1.BackColor <> Color.Lime Then
                                        W1.PerformClick()
                                        Exit Sub
                                    End If
                                End If
                                If i = 4 Then
                                    If W3.BackColor <> Color.Lime Then
                                        W3.PerformClick()
                                        Exit Sub
                                    End If
                                    If W2.BackColor <> Color.Lime Then
                                        W2.PerformClick()
                                        Exit Sub
                                    End If
                                    If W1.BackColor <> Color.Lime Then
                                        W1.PerformClick()
                                        Exit Sub
                                    End If
                                End If
                                If i = 3 Then
                                    If W2.BackColor <> Color.Lime Then
                                        W2.PerformClick()
                                        Exit Sub
                                    End If
                                    If W1.BackColor <> Color.Lime Then
                                        W1.PerformClick()
                                        Exit Sub
                                    End If
                                    If W4.BackColor <> Color.Lime Then
                                        W4.PerformClick()
                                        Exit Sub
                                    End If
                                End If
                                If i = 2 Then
                                    If W1.BackColor <> Color.Lime Then
                                        W1.PerformClick()
                                        Exit Sub
                                    End If
                                    If W4.BackColor <> Color.Lime Then
                                        W4.PerformClick()
                                        Exit Sub
                                    End If
                                    If W3.BackColor <> Color.Lime Then
                                        W3.PerformClick()
                                        Exit Sub
                                    End If
                                End If
                                If i = 1 Then
                                    If W4.BackColor <> Color.Lime Then
                                        W4.PerformClick()
                                        Exit Sub
                                    End If
                                    If W3.BackColor <> Color.Lime Then
                                        W3.PerformClick()
                                        Exit Sub
                                    End If
                                    If W2.BackColor <> Color.Lime Then
                                        W2.PerformClick()
                                        Exit Sub
                                    End If
                                End If
                            Else
                                ' Forward order for each start: from 0 it tries 1, 2, 3, 4; from 1
                                ' it tries 2, 3, 4; from 2 it tries 3, 4, 1; from 3 it tries 4, 1,
                                ' 2; from 4 it tries 1, 2, 3. The current button is never a
                                ' candidate, so if every other button is Lime nothing is clicked.
                                ' Example: i = 2 with W3 Lime gives a click on W4.
                                If i = 0 Then
                                    If W1.BackColor <> Color.Lime Then
                                        W1.PerformClick()
                                        Exit Sub
                                    End If
                                    If W2.BackColor <> Color.Lime Then
                                        W2.PerformClick()
                                        Exit Sub
                                    End If
                                    If W3.BackColor <> Color.Lime Then
                                        W3.PerformClick()
                                        Exit Sub
                                    End If
                                    If W4.BackColor <> Color.Lime Then
                                        W4.PerformClick()
                                        Exit Sub
                                    End If
                                End If
                                If i = 1 Then
                                    If W2.BackColor <> Color.Lime Then
                                        W2.PerformClick()
                                        Exit Sub
                                    End If
                                    If W3.BackColor <> Color.Lime Then
                                        W3.PerformClick()
                                        Exit Sub
                                    End If
                                    If W4.BackColor <> Color.Lime Then
                                        W4.PerformClick()
                                        Exit Sub
                                    End If
                                End If
                                If i = 2 Then
                                    If W3.BackColor <> Color.Lime Then
                                        W3.PerformClick()
                                        Exit Sub
                                    End If
                                    If W4.BackColor <> Color.Lime Then
                                        W4.PerformClick()
                                        Exit Sub
                                    End If
                                    If W1.BackColor <> Color.Lime Then
                                        W1.PerformClick()
                                        Exit Sub
                                    End If
                                End If
                                If i = 3 Then
                                    If W4.BackColor <> Color.Lime Then
                                        W4.PerformClick()
                                        Exit Sub
                                    End If
                                    If W1.BackColor <> Color.Lime Then
                                        W1.PerformClick()
                                        Exit Sub
                                    End If
                                    If W2.BackColor <> Color.Lime Then
                                        W2.PerformClick()
                                        Exit Sub
                                    End If
                                End If
                                If i = 4 Then
                                    If W1.BackColor <> Color.Lime Then
                                        W1.PerformClick()
                                        Exit Sub
                                    End If
                                    If W2.BackColor <> Color.Lime Then
                                        W2.PerformClick()
                                        Exit Sub
                                    End If
                                    If W3.BackColor <> Color.Lime Then
                                        W3.PerformClick()
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' For each match whose button is not Yellow, sets its top and bottom player fields back to
    ''' White and hides its T and B panels. Only the selected match keeps its highlighted fields and
    ''' visible panels.
    ''' </summary>
    Public Sub SetDefaultColor()
        If Not W1.BackColor = Color.Yellow Then
            SPT1.BackColor = Color.White
            T1.Visible = False
            SPB1.BackColor = Color.White
            B1.Visible = False
        End If
        If Not W2.BackColor = Color.Yellow Then
            SPT2.BackColor = Color.White
            T2.Visible = False
            SPB2.BackColor = Color.White
            B2.Visible = False
        End If
        If Not W3.BackColor = Color.Yellow Then
            SPT3.BackColor = Color.White
            T3.Visible = False
            SPB3.BackColor = Color.White
            B3.Visible = False
        End If
        If Not W4.BackColor = Color.Yellow Then
            SPT4.BackColor = Color.White
            T4.Visible = False
            SPB4.BackColor = Color.White
            B4.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Clears the selection: each Yellow button becomes Aqua when MatchStarted for its number is
    ''' True and GhostWhite otherwise. Afterwards no button is Yellow, so the navigation in
    ''' ControlInput starts again from i = 0.
    ''' </summary>
    Public Sub SetWedstrijd()
        If W1.BackColor = Color.Yellow Then
            If MatchStarted(1) Then
                W1.BackColor = Color.Aqua
            Else
                W1.BackColor = Color.GhostWhite
            End If
        End If
        If W2.BackColor = Color.Yellow Then
            If MatchStarted(2) Then
                W2.BackColor = Color.Aqua
            Else
                W2.BackColor = Color.GhostWhite
            End If
        End If
        If W3.BackColor = Color.Yellow Then
            If MatchStarted(3) Then
                W3.BackColor = Color.Aqua
            Else
                W3.BackColor = Color.GhostWhite
            End If
        End If
        If W4.BackColor = Color.Yellow Then
            If MatchStarted(4) Then
                W4.BackColor = Color.Aqua
            Else
                W4.BackColor = Color.GhostWhite
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mouse route to Opgaan1Click for the selected match, with the same steps ControlInput takes
    ''' from the keyboard. Timer1 is stopped first so its idle tick cannot move the focus and the
    ''' cursor while the match opens.
    ''' </summary>
    Private Sub LThuisploeg_Click(sender As System.Object, e As System.EventArgs) Handles LThuisploeg.Click
        ' While Scorebord is showing, a click here only brings the board back on top and changes
        ' nothing else.
        If Scorebord.Visible Then
            Scorebord.TopMost = True
            Exit Sub
        End If
        ResetTime = True
        t1tick = 0
        Timer1.Stop()
        t1tick = 0
        Timer1.Stop()
        ' Only the first Yellow button in W1 to W4 order is opened, and its number goes to
        ' RecoverWed.
        If W1.BackColor = Color.Yellow Then
            LLokaal.Focus()
            FieldHasNochars = False
            RecoverWed = 1
            Opgaan1Click()
            Exit Sub
        End If
        If W2.BackColor = Color.Yellow Then
            LLokaal.Focus()
            FieldHasNochars = False
            RecoverWed = 2
            Opgaan1Click()
            Exit Sub
        End If
        If W3.BackColor = Color.Yellow Then
            LLokaal.Focus()
            FieldHasNochars = False
            RecoverWed = 3
            Opgaan1Click()
            Exit Sub
        End If
        If W4.BackColor = Color.Yellow Then
            LLokaal.Focus()
            FieldHasNochars = False
            RecoverWed = 4
            Opgaan1Click()
            Exit Sub
        End If
        ' With no match selected, the click only returns the focus to LLokaal.
        LLokaal.Focus()
        FieldHasNochars = False
    End Sub
    ''' <summary>
    ''' Mirrors LThuisploeg_Click, but the selected match is opened through Opgaan2Click.
    ''' </summary>
    Private Sub LBezoekers_Click(sender As System.Object, e As System.EventArgs) Handles LBezoekers.Click
        If Scorebord.Visible Then
            Scorebord.TopMost = True
            Exit Sub
        End If
        ResetTime = True
        t1tick = 0
        Timer1.Stop()
        If W1.BackColor = Color.Yellow Then
            LLokaal.Focus()
            FieldHasNochars = False
            RecoverWed = 1
            Opgaan2Click()
            Exit Sub
        End If
        If W2.BackColor = Color.Yellow Then
            LLokaal.Focus()
            FieldHasNochars = False
            RecoverWed = 2
            Opgaan2Click()
            Exit Sub
        End If
        If W3.BackColor = Color.Yellow Then
            LLokaal.Focus()
            FieldHasNochars = False
            RecoverWed = 3
            Opgaan2Click()
            Exit Sub
        End If
        If W4.BackColor = Color.Yellow Then
            LLokaal.Focus()
            FieldHasNochars = False
            RecoverWed = 4
            Opgaan2Click()
            Exit Sub
        End If
        LLokaal.Focus()
        FieldHasNochars = False
    End Sub
    ''' <summary>
    ''' Counts ticks and acts once t1tick exceeds 10. From a start at 0 that is the twelfth
    ''' tick: about 12 s at 1000 ms, 24 s after MidTime and 72 s after LongTime. It then
    ''' refocuses LLokaal, moves the cursor below LThuisploeg and stops. The increment runs
    ''' after the reset, so t1tick is left at 1; MidTime, LongTime and Me_MouseEnter set it to 0
    ''' before starting. The focus and the cursor are taken only while this page is the form in
    ''' front: under Mono a form shown over it (the board, the sheet) gives it a MouseEnter that
    ''' starts this timer, and that form would lose its keys.
    ''' </summary>
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        If t1tick > 10 Then
            If ActiveForm Is Me Then
                LLokaal.Focus()
                ' Example: LThuisploeg at X = 100 with Width 80, Bottom 200 and Height 30 puts the
                ' cursor at (140, 260), which is half the width in from its left edge and two
                ' label heights below its lower edge. CInt rounds a half to even, so a Width of 81
                ' also gives 140.
                SetCursorPos(CInt(LThuisploeg.Location.X + LThuisploeg.Width / 2), LThuisploeg.Bounds.Bottom + LThuisploeg.Height * 2)
            End If
            FieldHasNochars = False
            Timer1.Stop()
            t1tick = 0
        End If
        t1tick += 1
    End Sub
    ''' <summary>
    ''' Runs ValidateDate each time the mouse enters, then acts only when the header fields and all
    ''' four top player fields with their TSPST fields are filled. If any bottom field is still
    ''' empty, Shorttime is called. With every field filled, Timer1 restarts at 1000 ms from a count
    ''' of 0.
    ''' </summary>
    Private Sub Me_MouseEnter(sender As Object, e As System.EventArgs) Handles Me.MouseEnter
        ValidateDate()
        If Not (Lokaal.Text = "" Or Week.Text = "" Or Afdeling.Text = "" Or Thuisploeg.Text = "" Or Bezoekers.Text = "" Or SPT1.Text = "" Or TSPST1.Text = "" Or SPT2.Text = "" Or TSPST2.Text = "" Or
        SPT3.Text = "" Or TSPST3.Text = "" Or SPT4.Text = "" Or TSPST4.Text = "") Then
            If SPB1.Text = "" Or TSPSB1.Text = "" Or SPB2.Text = "" Or TSPSB2.Text = "" Or SPB3.Text = "" Or
            TSPSB3.Text = "" Or SPB4.Text = "" Or
            TSPSB4.Text = "" Then
                Shorttime()
            Else
                t1tick = 0
                Timer1.Interval = 1000
                Timer1.Start()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Defers the refocus to Timer2's tick, so it runs on a later pass of the message loop rather
    ''' than inside the caller.
    ''' </summary>
    Friend Sub Setfocus()
        Timer2.Start()
    End Sub
    ''' <summary>
    ''' Stops itself after a single tick. The focus goes to LLokaal only while the form is visible,
    ''' and FieldHasNochars is cleared only when no match is Yellow. TopMost is dropped after
    ''' DoEvents, so the form no longer stays above other windows.
    ''' </summary>
    Private Sub Timer2_Tick(sender As System.Object, e As System.EventArgs) Handles Timer2.Tick
        BlockNlockMessage = False
        If W1.BackColor <> Color.Yellow And W2.BackColor <> Color.Yellow And W3.BackColor <> Color.Yellow And W4.BackColor <> Color.Yellow Then
            If Me.Visible Then LLokaal.Focus()
            FieldHasNochars = False
        Else
            If Me.Visible Then LLokaal.Focus()
        End If
        Application.DoEvents()
        TopMost = False
        Timer2.Stop()
    End Sub
    ''' <summary>
    ''' When all sixteen player fields (SPT, SPB, TSPST and TSPSB, 1 to 4) are empty, Timer1 is
    ''' stopped with its count reset. Any filled field hands over to Shorttime.
    ''' </summary>
    Public Sub Spdata()
        If (SPT1.Text = "" And SPT2.Text = "" And SPT3.Text = "" And SPT4.Text = "" And SPB1.Text = "" And SPB2.Text = "" And SPB3.Text = "" And SPB4.Text = "" And
        TSPST1.Text = "" And TSPST2.Text = "" And TSPST3.Text = "" And TSPST4.Text = "" And TSPSB1.Text = "" And TSPSB2.Text = "" And TSPSB3.Text = "" And
        TSPSB4.Text = "") Then
            t1tick = 0
            Timer1.Stop()
        Else
            Shorttime()
        End If
    End Sub

    ''' <summary>
    ''' Timer1 is stopped before its interval changes and the count is reset, so the new 2000 ms
    ''' period starts from a full count. The resulting delay is worked out at Timer1_Tick.
    ''' </summary>
    Public Sub MidTime()
        Timer1.Stop()
        t1tick = 0
        Timer1.Interval = 2000
        Application.DoEvents()
        Timer1.Start()
    End Sub

    ''' <summary>
    ''' Same restart as MidTime, with a 6000 ms period.
    ''' </summary>
    Public Sub LongTime()
        Timer1.Stop()
        t1tick = 0
        Timer1.Interval = 6000
        Application.DoEvents()
        Timer1.Start()
    End Sub

    ''' <summary>
    ''' Hovering CloseLabel shows Afsluiten on top of it in the same back colour. Leaving Afsluiten
    ''' hides it again and gives CloseLabel the form's colour, so the pair behaves as one hover
    ''' button.
    ''' </summary>
    Private Sub CloseLabel_MouseEnter() Handles CloseLabel.MouseEnter
        Afsluiten.Visible = True
        Afsluiten.BringToFront()
        CloseLabel.BackColor = Afsluiten.BackColor
    End Sub

    Private Sub Afsluiten_Mouseleave() Handles Afsluiten.MouseLeave
        Afsluiten.Visible = False
        CloseLabel.BackColor = Me.BackColor
    End Sub
    ''' <summary>
    ''' Closes the form, unless Scorebord is showing; in that case the board is only brought back on
    ''' top.
    ''' </summary>
    Private Sub Afsluiten_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Afsluiten.Click
        If Scorebord.Visible Then
            Scorebord.TopMost = True
            Exit Sub
        End If
        Afsluiten.Visible = False
        Afsluiten.SendToBack()
        Me.Close()
    End Sub
    Private Sub Backup_Click_1(sender As System.Object, e As System.EventArgs) Handles Backup.Click
        BackUpControle()
    End Sub
    ''' <summary>
    ''' Looks for a USB backup device, then either refreshes the device or offers a restart from it.
    ''' It runs only from the no-device state: the Backup text must read "Geen backup apparaat" and
    ''' USBDetected must be hidden, otherwise it exits at once. CheckUSBDrive stays True while the
    ''' search and the device handling run.
    ''' </summary>
    Private Sub BackUpControle()
        TopMost = False
        If Scorebord.Visible Then
            Scorebord.TopMost = True
            Exit Sub
        End If
        If Backup.Text <> "Geen backup apparaat" Or USBDetected.Visible Then Exit Sub
        TopMost = True
        ' SpaceToLow is cleared before the search and tested at the end. If it is True by then,
        ' the Backup text returns to the no-device state and Timer4 is not started.
        SpaceToLow = False
        Backup.Text = "Zoeken"
        Application.DoEvents()
        CheckUSBDrive = True
        StartFromBackup = False
        USBDrivecheck()
        ' An empty USBDrive after USBDrivecheck means no device, and the method goes straight to
        ' the common ending below.
        If USBDrive <> "" Then
            ' Toggling TopMost with a DoEvents in between lifts the form to the front once without
            ' keeping it above other windows.
            TopMost = True
            Application.DoEvents()
            TopMost = False
            BackupChanged = True
            ' Relies on USBDrive ending with a separator; for example, "E:\" becomes
            ' "E:\SeldaVik\Wedstrijddata\".
            USBDrive += "SeldaVik\Wedstrijddata\"
            Backup.Text = "Backup-apparaat gevonden"
            Application.DoEvents()
            If USBDrive <> "" Then
                Try
                    Dim PersoonlijkeSleutelDat As String = ""
                    Dim UserLocalNumber As String = ""
                    Dim Functie As String = ""
                    ' Backup.dat is read as three lines: a key compared with Pnr, a user number
                    ' compared with UserMap, and a function word.
                    If File.Exists(USBDrive & "Backup.dat") Then
                        Using loadReader As New StreamReader(USBDrive & "Backup.dat")
                            PersoonlijkeSleutelDat = loadReader.ReadLine()
                            UserLocalNumber = loadReader.ReadLine()
                            Functie = loadReader.ReadLine()
                        End Using
                        Application.DoEvents()
                        ' A Backup.dat whose function word is "Backup" but whose key or user
                        ' number differs marks the device as a source to start from. In every
                        ' other case the device is overwritten with this computer's data.
                        If (PersoonlijkeSleutelDat <> Pnr Or UserLocalNumber <> UserMap) And Functie = "Backup" Then
                            StartFromBackup = True
                        Else
                            Try
                                ' Only files directly in the folder are deleted, and Backup.dat is
                                ' kept. Subfolders stay, and CopyDirectory then copies iniDir over
                                ' the folder with overwriting on.
                                For Each bestand As String In Directory.GetFiles(USBDrive)
                                    If UCase(Path.GetFileName(bestand)) <> "BACKUP.DAT" Then
                                        fso.DeleteFile(bestand, True)
                                    End If
                                Next
                                My.Computer.FileSystem.CopyDirectory(iniDir, USBDrive, True)
                                AskBackup = False
                            Catch ex As Exception
                                With Dialog7
                                    .Width *= 1.3
                                    Dialog7.Label1.Text = "USB BackUp schijf is onbeschrijfbaar"
                                    Dialog7.ShowDialog()
                                    Dialog7.Dispose()
                                    USBDrive = ""
                                    AskBackup = False
                                    Backup.Text = "Geen backup apparaat"
                                    Backup.Visible = True
                                    StartFromBackup = False
                                End With
                            End Try
                        End If
                    Else
                        ' A device with no Backup.dat is treated as a source to start from as
                        ' well; the prompt still needs one of the Wed files to be present.
                        StartFromBackup = True
                    End If
                    ' AddMessageFilter makes this form's IMessageFilter implementation see the
                    ' application's messages before they are dispatched.
                    Application.AddMessageFilter(Me)
                    Application.DoEvents()
                    ' The restart is offered only when the device is a start source and holds at
                    ' least one of Wed1.dat to Wed4.dat.
                    If StartFromBackup And (File.Exists(USBDrive & "Wed1.dat") Or File.Exists(USBDrive & "Wed2.dat") Or File.Exists(USBDrive & "Wed3.dat") Or File.Exists(USBDrive & "Wed4.dat")) Then
                        MouseOffTimer.Start()
                        Backup.Text = "Backup-apparaat verbonden"
                        AskBackup = True
                        TopMost = True
                        ' Timer1 is stopped so its idle refocus cannot pull the focus away while
                        ' the modal Dialog24 is open.
                        Timer1.Stop()
                        t1tick = 0
                        Dialog24.ShowDialog()
                        ' OK restarts the program after the restart label has been shown. Cancel
                        ' forgets the device and shows the board's ScBackup. Any other result
                        ' keeps the device connected, disposes the dialog and starts Timer4.
                        If Dialog24.DialogResult = System.Windows.Forms.DialogResult.OK Then
                            ' USBDrive is tested again after the modal dialog returns; if it is
                            ' empty by then, the OK answer is handled as no device.
                            If USBDrive = "" Then
                                AskBackup = False
                                Backup.Text = "Geen backup apparaat"
                                TopMost = False
                                CheckUSBDrive = False
                                Exit Sub
                            Else
                                ProgramReset = True
                                BackupLabel.Text = "Scorebord wordt herstart"
                                BackupLabel.BringToFront()
                                BackupLabel.Visible = True
                                ' DoEvents paints the restart label before Thread.Sleep blocks the
                                ' UI thread for 3 s, so the message stays on screen until the form
                                ' is hidden.
                                Application.DoEvents()
                                Thread.Sleep(3000)
                                Me.Hide()
                                Application.Restart()
                                ' The program ends: under Mono a DoEvents below would take its quit message.
                                Exit Sub
                            End If
                        End If
                        If Dialog24.DialogResult = System.Windows.Forms.DialogResult.Cancel Then
                            Backup.Text = "Geen backup apparaat"
                            USBDrive = ""

                            Backup.Visible = True
                            AskBackup = False
                            Scorebord.ScBackup.Visible = True
                            Application.DoEvents()
                            TopMost = False
                            CheckUSBDrive = False
                            Exit Sub
                        End If
                        Dialog24.Dispose()
                        Timer4.Start()
                    Else
                        ' Reached when the device is not used as a start source: its folder is
                        ' created if missing, and when none of the four Wed files is present
                        ' AskBackup is cleared.
                        If Not Directory.Exists(USBDrive) Then Directory.CreateDirectory(USBDrive)
                        If Not File.Exists(USBDrive & "Wed1.dat") And Not File.Exists(USBDrive & "Wed2.dat") And Not File.Exists(USBDrive & "Wed3.dat") And Not File.Exists(USBDrive & "Wed4.dat") Then AskBackup = False
                        Application.DoEvents()
                    End If
                    TopMost = False
                Catch
                    MouseOffTimer.Start()
                    Backup.Visible = True
                    With Dialog15
                        .Width *= 1.3
                        Dialog15.Label1.Text = "USB-Apparaat Is niet toegankelijk!"
                        Dialog15.Label2.Text = "Uitslagen worden enkel op computer opgeslagen"
                        Dialog15.ShowDialog()
                        Dialog15.Dispose()
                        USBDrive = ""
                        Backup.Text = "Geen backup apparaat"
                        AskBackup = False
                        TopMost = False
                        Application.DoEvents()
                    End With
                End Try
            End If
        End If
        ' Common ending for the paths that did not return early. The restart, Cancel and
        ' no-drive-after-OK paths return before it, and so do the two early exits at the top of
        ' the method.
        Application.DoEvents()
        CheckUSBDrive = False
        If SpaceToLow Then
            Backup.Text = "Geen backup apparaat"
        Else
            Timer4.Start()
        End If
        MouseOffTimer.Start()
        TopMost = False
    End Sub
End Class
