Imports System.IO
Imports Microsoft.Win32
Imports Newtonsoft.Json
Imports Media = System.Windows.Media
Imports System.Management
Imports System.Printing
Imports Newtonsoft.Json.Linq
Imports System.Runtime.InteropServices
Imports NAudio.Wave
Imports System.Drawing.Drawing2D
Partial Public Class Scorebord
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Dokey acts on the key code held in KEY for the score entry. F1 and O open modal dialogs.
    ''' Every other key needs both target totals, TSPA and TSPB, to be at least 1. Which entry box
    ''' is visible and which finished flags are set decide what the key does: it reopens B's last
    ''' entry after the match end, reopens A's last turn, or steps, corrects or confirms the pending
    ''' run in NPA or NPB. Confirmed runs go into the PuntenA and PuntenB arrays and are appended to
    ''' Form2.RunningGame, with a backup write when MakeBackup is set.
    ''' </summary>
    Public Sub Dokey()
        ' Nothing in this method sets WriteOnDisk. While it is set, KEY is left exactly as it is
        ' and none of the flags below change. A's Enter clears it after its file writes.
        If Not WriteOnDisk Then
            ' Key codes 37 to 40 are Left, Up, Right and Down. They are handled only while
            ' FromKeys is set. FromKeys is cleared on every accepted key, so each arrow press
            ' needs the flag set again.
            If Not FromKeys And KEY > 36 And KEY < 41 Then
                'If swallowed keycodes happen
                KEY = 0
                Return
            End If
            FromKeys = False
            ' KeyIn is set for every key that passes the arrow gate, including F1 and keys that
            ' are refused further down.
            KeyIn = True
            ' PlayTimer is started on the first accepted key if it is not already running. The F1
            ' and O dialogs stop it and start it again after they close.
            If Not PlayTimer.Enabled Then PlayTimer.Start()
            ' F1 acts only while Help is not already visible. With Help visible the key drops out
            ' of the whole chain with KEY unchanged and KeyContr untouched. F1 is checked before
            ' the KeyContr busy test, so it still works while that flag is set.
            If KEY = Keys.F1 Then
                If Not Help.Visible Then
                    ' No PlayTimer ticks occur while the modal help blocks this method. The
                    ' timer restarts after the help closes.
                    PlayTimer.Stop()
                    ' KeepMouseOn and LostTopMostCheck are set only while Help is open, and both
                    ' are cleared again once it has closed.
                    KeepMouseOn = True
                    Help.TopMost = True
                    LostTopMostCheck = True
                    ' ShowDialog blocks here until Help is closed, so everything below runs only
                    ' afterwards. The pointer is then placed at x = 100 * Verhh and y =
                    ' ScBackup.Top - BeginKnop.Height, the same spot the other dialog and backup
                    ' paths use.
                    Help.ShowDialog()
                    SetCursorPos(100 * Verhh, ScBackup.Top - BeginKnop.Height)
                    Help.Dispose()
                    ' Setting TopMost on and straight off again, with DoEvents between so each
                    ' change is processed, lifts the form above other windows without leaving
                    ' it always on top. This is done once before the timers restart and once
                    ' after.
                    Application.DoEvents()
                    TopMost = True
                    Application.DoEvents()
                    TopMost = False
                    LostTopMostCheck = False
                    KeepMouseOn = False
                    ' KEY is cleared so the F1 press is used once, and KeyInTimer and PlayTimer
                    ' are started again after the help has closed.
                    KEY = Nothing
                    KeyInTimer.Start()
                    PlayTimer.Start()
                    Application.DoEvents()
                    TopMost = True
                    Application.DoEvents()
                    TopMost = False
                    Return
                End If
            ElseIf KEY = Keys.Enter And Not NPA.Visible And Not NPB.Visible Then
                KEY = Nothing
                Return
            ElseIf KeyContr Then
                KEY = Nothing
                Return
            Else
                KeyContr = True
                ' O opens Dialog10 as a modal dialog. When D4Openend is already set, the press
                ' only clears that flag, so the next O press opens the dialog.
                If KEY = Keys.O Then
                    If D4Openend Then
                        D4Openend = False
                        Return
                    Else
                        ' The pointer is made visible while Dialog10 is open. It is hidden again
                        ' after the dialog closes, unless BeginKnop is showing.
                        KeepMouseOn = True
                        ' ShowCursor keeps a display counter, and each call moves it by only
                        ' one. The loop repeats until the returned count is 0 or more, so the
                        ' pointer shows however many hides are outstanding. The loops with
                        ' ShowCursor(0) push the count below 0 to hide it.
                        While Form2.MouseStatus < 0
                            Form2.MouseStatus = Form2.ShowCursor(-1)
                        End While
                        PlayTimer.Stop()
                        Dialog10.TopMost = True
                        LostTopMostCheck = True
                        ' ShowDialog blocks until Dialog10 closes, and PlayTimer stays stopped for
                        ' that whole time.
                        Dialog10.ShowDialog()
                        Dialog10.Dispose()
                        LostTopMostCheck = False
                        KeyInTimer.Start()
                        PlayTimer.Start()
                        SetCursorPos(100 * Verhh, ScBackup.Top - BeginKnop.Height)
                        KeepMouseOn = False
                        ' BeginKnop is hidden when a reopen starts and is shown at the match end.
                        ' So while a match is in progress the pointer is hidden again here, and
                        ' after the end it stays visible.
                        If Not BeginKnop.Visible Then
                            While Form2.MouseStatus > -1
                                Form2.MouseStatus = Form2.ShowCursor(0)
                            End While
                        End If
                        ' KeyContr is cleared here, so keys are accepted again straight after
                        ' Dialog10 closes.
                        KeyContr = False
                        KEY = Nothing
                        SetCursorPos(100 * Verhh, ScBackup.Top - BeginKnop.Height)
                        Return
                    End If
                Else
                    ' These flags are reset for every key except O that reaches score entry.
                    ' AEnter and BEnter are set again only by A's and B's Enter, so each stays set
                    ' only until the next key arrives.
                    Nmloc = False
                    AEnter = False
                    BEnter = False
                    FirstOPen = True
                    ' No score entry is possible until both TSPA and TSPB read at least 1. An
                    ' empty box reads as 0 and stops here.
                    If Val(TSPA.Text) < 1 Or Val(TSPB.Text) < 1 Then
                        KEY = Nothing
                        Return
                    End If
                    ' BackBlock keeps the decrement keys from resetting the pending run to its
                    ' normal colours. The next Enter clears it.
                    If KEY = Keys.Divide Then
                        BackBlock = True
                    End If
                    ' With both SpelerAUit and SpelerBUit set, the match has ended. Divide,
                    ' Left or PageUp then reopens B's entry for turn BRT so it can be
                    ' corrected. A's entry for that turn stays stored.
                    If (KEY = Keys.Divide Or KEY = Keys.Left Or KEY = Keys.PageUp) And SpelerAUit = True And SpelerBUit = True Then
                        ' WedStarted, Entercounter and AllowWissel change even when the reopen is
                        ' refused just below. AllowWissel is set to True here so that the
                        ' following A reopen through Divide does not set BlockAllCor.
                        WedStarted = True
                        Entercounter = 0
                        AllowWissel = True
                        ' At BRT 0 there is no turn to reopen. blok stops a second reopen
                        ' until an Enter clears it.
                        If Val(BRT.Text) = 0 Or blok Then
                            KEY = Nothing
                            Return
                        End If
                        ' LockWindowUpdate stops the form from painting, so the many label
                        ' changes below appear at once. Every exit after this call must pass
                        ' LockWindowUpdate(0), or the window stays unpainted.
                        LockWindowUpdate(Me.Handle)
                        ' A's sum for turns from 100 on comes back from slot 100 of PuntenSA. B's
                        ' sum comes back from LastPAbove100B, the value left by B's last Enter.
                        PAbove100A = PuntenSA(100)
                        PAbove100B = LastPAbove100B
                        ' Below turn 100 the running-game file gets one line per entry, A then
                        ' B for each turn. Deleting the last line therefore removes B's final
                        ' entry.
                        If Val(BRT.Text) < 100 Then
                            DelLastLine()
                        End If
                        ' From turn 100 on, runs are kept as sums in PAbove100A and PAbove100B
                        ' rather than per turn. So B's reopened run is taken back out of the
                        ' sum. Example: PAbove100B 40 and PuntenB(BRT) 7 leave 33.
                        If Val(BRT.Text) > 100 Then
                            PAbove100B -= PuntenB(Val(BRT.Text))
                        End If
                        ' BackFromUit makes B's next Enter at turn 100 or later remove only one
                        ' line and write back only B's sum. That Enter clears the flag at any
                        ' turn.
                        BackFromUit = True
                        ' The recent-run columns are hidden at the match end, and they are shown
                        ' again here for the reopened match.
                        PTS1.Visible = True
                        PTS2.Visible = True
                        PTS3.Visible = True
                        PTS4.Visible = True
                        PTS5.Visible = True
                        PBS1.Visible = True
                        PBS2.Visible = True
                        PBS3.Visible = True
                        PBS4.Visible = True
                        PBS5.Visible = True
                        ' PTS1 to PTS5 show A's entries newest first, PTS1 for turn BRT down
                        ' to PTS5 for BRT - 4. A slot keeps its old text while BRT is too
                        ' small to fill it.
                        If Val(BRT.Text) > 0 Then PTS1.Text = PuntenA(Val(BRT.Text))
                        If Val(BRT.Text) > 1 Then PTS2.Text = PuntenA(Val(BRT.Text) - 1)
                        If Val(BRT.Text) > 2 Then PTS3.Text = PuntenA(Val(BRT.Text) - 2)
                        If Val(BRT.Text) > 3 Then PTS4.Text = PuntenA(Val(BRT.Text) - 3)
                        If Val(BRT.Text) > 4 Then PTS5.Text = PuntenA(Val(BRT.Text) - 4)
                        If Val(BRT.Text) > 0 Then PBS1.Text = PuntenB(Val(BRT.Text))
                        If Val(BRT.Text) > 1 Then PBS2.Text = PuntenB(Val(BRT.Text) - 1)
                        If Val(BRT.Text) > 2 Then PBS3.Text = PuntenB(Val(BRT.Text) - 2)
                        If Val(BRT.Text) > 3 Then PBS4.Text = PuntenB(Val(BRT.Text) - 3)
                        If Val(BRT.Text) > 4 Then PBS5.Text = PuntenB(Val(BRT.Text) - 4)
                        ' Red on yellow marks B's entry as the one being reopened. BRed, together
                        ' with the SpelerAUit flag that stays set, is what lets the next Divide
                        ' take the branch that reopens A's turn.
                        NPB.BackColor = Color.Red
                        NPB.ForeColor = Color.Yellow
                        BRed = True
                        Ared = False
                        BBlue = False
                        ' SPBenter for this turn stays cleared until B's Enter confirms it again.
                        ' Below turn 100 that Enter sets it, and the match end sets it at any
                        ' turn.
                        SPBenter(Val(BRT.Text)) = False
                        ' Reopening clears MatchEnded and marks the W box for the current
                        ' RecoverWed. A RecoverWed outside 1 to 4 marks none.
                        Form2.MatchEnded(Form2.RecoverWed) = False
                        Select Case Form2.RecoverWed
                            Case 1 : Form2.W1.BackColor = Color.Yellow
                            Case 2 : Form2.W2.BackColor = Color.Yellow
                            Case 3 : Form2.W3.BackColor = Color.Yellow
                            Case 4 : Form2.W4.BackColor = Color.Yellow
                        End Select
                        ' DoEvents lets pending messages run at this point, including repaints of
                        ' Form2. Only this form's window was passed to LockWindowUpdate.
                        Application.DoEvents()
                        ' SpelerAUit stays set. With NPB visible and BRed set, the next Divide
                        ' reopens A's turn through the branch below. Step keys and Enter skip that
                        ' branch and reach B's key handling, because SpelerBUit is now clear.
                        SpelerBUit = False
                        LEindpuntenA.Visible = False
                        EindpuntenA.Visible = False
                        LEindpuntenB.Visible = False
                        EindpuntenB.Visible = False
                        blok = True
                        AdjustBackColorsBlack()
                        ' Only NPB is shown, so the keys that follow work on B's run.
                        NPB.Visible = True
                        NPA.Visible = False
                        ' NPB must be loaded from PuntenB before BPB is reduced with it and
                        ' before the stored entry is zeroed below.
                        NPB.Text = PuntenB(Val(BRT.Text))
                        ' CorPuntenB keeps the reopened value. A's next Enter caps it so that it
                        ' never takes BPB past TSPB.
                        CorPuntenB = Val(NPB.Text)
                        ' NPB is centred under BPB: its X is BPB's centre minus half of NPB's own
                        ' width, and its Y is taken from NPA so both boxes sit at the same height.
                        ' Example: BPB at X 400 with width 200 and NPB width 60 give 400 + 100 -
                        ' 30 = 470.
                        NPB.Location = New System.Drawing.Point(CInt(BPB.Location.X + BPB.Width / 2 - NPB.Width / 2), NPA.Top)
                        ' NTMB is placed just right of NPB, and Shield3 and Shield4 take NPB's
                        ' left edge and width, so all of them move with the box.
                        NTMB.Left = NPB.Bounds.Right
                        Shield3.Left = NPB.Left
                        Shield3.Width = NPB.Width
                        Shield4.Left = NPB.Left
                        Shield4.Width = NPB.Width
                        ' HSB starts again at 0 so that the loop below can rebuild it from the
                        ' stored runs.
                        HSB.Text = 0
                        ' The high run is rebuilt over the turns before BRT only, because B's
                        ' run for BRT is being reopened. Turns from 100 on never count toward
                        ' the high run.
                        For y = 0 To Val(BRT.Text) - 1
                            If y < 100 And PuntenB(y) > Val(HSB.Text) Then HSB.Text = PuntenB(y)
                        Next
                        ' BPB loses the reopened run, so B's Enter can add back whatever value is
                        ' confirmed. Example: BPB 60 and NPB 7 leave 53. Confirming 7 again brings
                        ' BPB back to 60.
                        BPB.Text = Val(BPB.Text) - Val(NPB.Text)
                        ' NTMB shows the gap TSPB - BPB - NPB only when it is 1, 2 or 3.
                        ' Example: TSPB 60, BPB 52, NPB 5 gives 3, which is shown. A gap of 4,
                        ' or of 0, hides it.
                        If Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) < 4 And Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) > 0 Then
                            NTMB.Text = Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text)
                            NTMB.Visible = True
                        Else
                            NTMB.Visible = False
                        End If
                        ' The reopened entry is cleared in both arrays, so the next Enter
                        ' stores it again.
                        PuntenB(Val(BRT.Text)) = 0
                        PuntenSB(Val(BRT.Text)) = 0
                        ' BeginKnop is hidden again, and the next match end shows it.
                        BeginKnop.Visible = False
                        UpDown = True
                        SetCursorPos(100 * Verhh, ScBackup.Top - BeginKnop.Height)
                        KEY = Nothing
                        While Form2.MouseStatus > -1
                            Form2.MouseStatus = Form2.ShowCursor(0)
                        End While
                        LockWindowUpdate(0)
                        Application.DoEvents()
                        Return
                    ElseIf NPB.Visible And SpelerAUit = True And BRed = True Then
                        ' Only Divide acts in this branch. With any other key, control leaves the
                        ' branch and reaches B's key handling further down when SpelerBUit is
                        ' clear.
                        If KEY = Keys.Divide Then
                            ' With BlockAllCor set this reopen is refused, and the flags, scores
                            ' and file stay as they were.
                            If BlockAllCor Then
                                KEY = Nothing
                                LockWindowUpdate(0)
                                Return
                            End If
                            LockWindowUpdate(Me.Handle)
                            ' B's pending value is saved at PuntenB(BRT) before BRT is lowered
                            ' below. A's Enter then finds it at PuntenB(BRT + 1) and puts it
                            ' back into NPB.
                            PuntenB(Val(BRT.Text)) = Val(NPB.Text)
                            correctionB = True
                            ' From turn 100 on, the file ends with A's sum line and B's sum line,
                            ' so both are removed. Below turn 100 each entry is its own line, so
                            ' only the last line goes. In both cases correctionB tells A's next
                            ' Enter not to remove them again.
                            If Val(BRT.Text) > 99 Then
                                DelLast2Lines()
                            Else
                                DelLastLine()

                            End If
                            Application.DoEvents()
                            ' With AllowWissel false, BlockAllCor forbids a further correction
                            ' until an Enter clears it.
                            If Not AllowWissel Then BlockAllCor = True
                            ' NPA turns red on yellow and Ared is set. This is the same marking
                            ' B's Divide uses for a reopened A run.
                            NPA.BackColor = Color.Red
                            NPA.ForeColor = Color.Yellow
                            Ared = True
                            BRed = False
                            WedStarted = True
                            ' Both finished flags are cleared, so the next keys reach A's key
                            ' handling with NPA visible.
                            SpelerAUit = False
                            SpelerBUit = False
                            If Val(BRT.Text) > 99 Then
                                ' From turn 100 on, A's sum must lose the run being reopened.
                                ' Example: PuntenSA(100) 55 and LastNPA 6 leave 49.
                                PAbove100A = PuntenSA(100) - LastNPA(Form2.RecoverWed)
                                LastPAbove100A = PAbove100A
                            End If
                            ' BackCtr, UDContr, UpDown and blok are set as B's Divide sets them.
                            ' A's Enter clears BackCtr, UpDown and blok again.
                            BackCtr = True
                            UDContr = True
                            UpDown = True
                            blok = True
                            NPA.Visible = True
                            NPB.Visible = False
                            ' NPA is refilled from LastNPA, which each A Enter sets for the
                            ' current RecoverWed.
                            NPA.Text = LastNPA(Form2.RecoverWed)
                            ' HSA starts again at 0 before the rebuild below.
                            HSA.Text = 0
                            ' A's high run is rebuilt before BRT is lowered, so the reopened
                            ' turn is left out.
                            For x = 0 To Val(BRT.Text) - 1
                                If x < 100 And PuntenA(x) > Val(HSA.Text) Then HSA.Text = PuntenA(x)
                            Next
                            ' BRT rose on A's Enter, so reopening A's turn lowers it by one.
                            BRT.Text = Val(BRT.Text) - 1
                            ' BPA loses the reopened run. Example: BPA 50 and NPA 6 leave 44, and
                            ' with TSPA 50 the gap 50 - 44 - 6 = 0 hides NTMA.
                            BPA.Text = Val(BPA.Text) - Val(NPA.Text)
                            If Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) < 4 And Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) > 0 Then
                                NTMA.Text = Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text)
                                NTMA.Visible = True
                            Else
                                NTMA.Visible = False
                            End If
                            ' NTMB is hidden because B's box is no longer shown.
                            NTMB.Visible = False
                            ' NPA is centred under BPA again, because the number of digits it
                            ' shows may have changed. Shield1, Shield2 and NTMA follow it.
                            NPA.Location = New System.Drawing.Point(CInt(BPA.Location.X + BPA.Width / 2 - NPA.Width / 2), NPA.Top)
                            Shield1.Left = NPA.Left
                            Shield1.Width = NPA.Width
                            Shield2.Left = NPA.Left
                            Shield2.Width = NPA.Width
                            NTMA.Left = NPA.Bounds.Right
                            Application.DoEvents()
                            ' Painting is released only after every change in this branch, so the
                            ' reopened turn appears in one step.
                            LockWindowUpdate(0)
                            Return
                        End If
                    ElseIf NPA.Visible And SpelerAUit = False Then
                        Select Case KEY
                            ' PageUp, Left, Down and Subtract all lower the pending run by
                            ' one, never below 0. At 0, UpDown and UDContr are cleared.
                            Case Keys.PageUp
                                ' UpDown is set for any step key. It goes back to False only when
                                ' a step down brings the run to 0.
                                UpDown = True
                                ' HideCaret is called on the TSPA and TSPB boxes so their text
                                ' caret does not show while the run is being stepped.
                                HideCaret(TSPA.Handle)
                                HideCaret(TSPB.Handle)
                                ' With BlockAllCor set this first repaint is skipped. The colours
                                ' can then change only through the BackBlock test further down.
                                If BlockAllCor = False And Val(NPA.Text) > 0 Then
                                    NPA.BackColor = Color.White
                                    NPA.ForeColor = Color.Red
                                End If
                                ' At 0 the run is not lowered and NTMA keeps its last state.
                                ' Example: TSPA 50, BPA 44 and NPA 4 step down to 3, and the gap
                                ' 50 - 44 - 3 = 3 shows in NTMA. One more step gives a gap of 4,
                                ' which hides it.
                                If Val(NPA.Text) > 0 Then
                                    ' Arithmetic on Text relies on Option Strict Off
                                    ' converting between text and number.
                                    NPA.Text -= 1
                                    If Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) < 4 And Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) > 0 Then
                                        NTMA.Text = Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text)
                                        NTMA.Visible = True
                                    Else
                                        NTMA.Visible = False
                                    End If
                                    If Ared = False Then
                                        Ared = False
                                        Ablue = False
                                    End If
                                    If Val(NPA.Text) = 0 Then UpDown = False
                                    Ablue = False
                                End If
                                ' Unless BackBlock is set, any total other than TSPA paints
                                ' NPA white on red and clears Ared and Ablue.
                                If BackBlock = False Then
                                    If Val(BPA.Text) + Val(NPA.Text) <> Val(TSPA.Text) Then
                                        NPA.BackColor = Color.White
                                        NPA.ForeColor = Color.Red
                                        Ared = False
                                        Ablue = False
                                    End If
                                End If
                                If Val(NPA.Text) = 0 Then UDContr = False Else UDContr = True
                            ' PageDown, Up, Right and Add raise the run by one only while BPA
                            ' + NPA is below TSPA, so the total never passes TSPA.
                            Case Keys.PageDown
                                ' Without BlockAllCor the run is reset to white on red before the
                                ' step. A run already at TSPA does not change, and it is painted
                                ' blue again below.
                                If BlockAllCor = False Then NPA.BackColor = Color.White : NPA.ForeColor = Color.Red
                                UpDown = True
                                HideCaret(TSPA.Handle)
                                HideCaret(TSPB.Handle)
                                ' Example: TSPA 50, BPA 45 and NPA 4 step up to 5, making the
                                ' total 50. A further press leaves NPA at 5.
                                If Val(NPA.Text) + Val(BPA.Text) < Val(TSPA.Text) Then NPA.Text += 1
                                ' NTMA shows the remaining gap only while it is 1 to 3. At 0
                                ' it is hidden.
                                If Val(BPA.Text) + Val(NPA.Text) >= Val(TSPA.Text) - 3 Then
                                    NTMA.Visible = True
                                    If Val(TSPA.Text) - (Val(BPA.Text) + Val(NPA.Text)) > 0 Then
                                        NTMA.Text = Val(TSPA.Text) - (Val(BPA.Text) + Val(NPA.Text))
                                    Else
                                        NTMA.Visible = False
                                    End If
                                Else
                                    NTMA.Visible = False
                                End If
                                ' The bell rings only when a step up lands the total exactly 3
                                ' short of TSPA, for example 47 with TSPA 50. Stepping down
                                ' onto 47 does not ring.
                                If Val(BPA.Text) + Val(NPA.Text) = Val(TSPA.Text) - 3 Then My.Computer.Audio.Play(My.Resources.Bell, AudioPlayMode.Background)
                                ' Blue marks a total exactly equal to TSPA.
                                If Val(BPA.Text) + Val(NPA.Text) = Val(TSPA.Text) Then
                                    NPA.BackColor = Color.Blue
                                    NPA.ForeColor = Color.White
                                    Ablue = True
                                    BBlue = False
                                End If
                                ' UDContr is set after every step up, even when the cap stopped
                                ' the step.
                                UDContr = True
                            ' Left is the same step down as PageUp. As an arrow key it reaches
                            ' this point only when FromKeys was set for this press.
                            Case Keys.Left
                                UpDown = True
                                HideCaret(TSPA.Handle)
                                HideCaret(TSPB.Handle)
                                If BlockAllCor = False And Val(NPA.Text) > 0 Then
                                    NPA.BackColor = Color.White
                                    NPA.ForeColor = Color.Red
                                End If
                                If Val(NPA.Text) > 0 Then
                                    NPA.Text -= 1
                                    If Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) < 4 And Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) > 0 Then
                                        NTMA.Text = Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text)
                                        NTMA.Visible = True
                                    Else
                                        NTMA.Visible = False
                                    End If
                                    If Ared = False Then
                                        Ared = False
                                        Ablue = False
                                    End If
                                    If Val(NPA.Text) = 0 Then UpDown = False
                                    Ablue = False
                                End If
                                If BackBlock = False Then
                                    If Val(BPA.Text) + Val(NPA.Text) <> Val(TSPA.Text) Then
                                        NPA.BackColor = Color.White
                                        NPA.ForeColor = Color.Red
                                        Ared = False
                                        Ablue = False
                                    End If
                                End If
                                If Val(NPA.Text) = 0 Then UDContr = False Else UDContr = True
                            ' Up is the same step up as PageDown. Like the other arrows, it needs
                            ' FromKeys set for each press.
                            Case Keys.Up
                                If BlockAllCor = False Then NPA.BackColor = Color.White : NPA.ForeColor = Color.Red
                                UpDown = True
                                HideCaret(TSPA.Handle)
                                HideCaret(TSPB.Handle)
                                If Val(NPA.Text) + Val(BPA.Text) < Val(TSPA.Text) Then NPA.Text += 1
                                If Val(BPA.Text) + Val(NPA.Text) >= Val(TSPA.Text) - 3 Then
                                    NTMA.Visible = True
                                    If Val(TSPA.Text) - (Val(BPA.Text) + Val(NPA.Text)) > 0 Then
                                        NTMA.Text = Val(TSPA.Text) - (Val(BPA.Text) + Val(NPA.Text))
                                    Else
                                        NTMA.Visible = False
                                    End If
                                Else
                                    NTMA.Visible = False
                                End If
                                If Val(BPA.Text) + Val(NPA.Text) = Val(TSPA.Text) - 3 Then My.Computer.Audio.Play(My.Resources.Bell, AudioPlayMode.Background)
                                If Val(BPA.Text) + Val(NPA.Text) = Val(TSPA.Text) Then
                                    NPA.BackColor = Color.Blue
                                    NPA.ForeColor = Color.White
                                    Ablue = True
                                    BBlue = False
                                End If
                                UDContr = True
                            ' Right is the same step up as PageDown. The run still stops once BPA
                            ' + NPA equals TSPA.
                            Case Keys.Right
                                If BlockAllCor = False Then NPA.BackColor = Color.White : NPA.ForeColor = Color.Red
                                UpDown = True
                                HideCaret(TSPA.Handle)
                                HideCaret(TSPB.Handle)
                                If Val(NPA.Text) + Val(BPA.Text) < Val(TSPA.Text) Then NPA.Text += 1
                                If Val(BPA.Text) + Val(NPA.Text) >= Val(TSPA.Text) - 3 Then
                                    NTMA.Visible = True
                                    If Val(TSPA.Text) - (Val(BPA.Text) + Val(NPA.Text)) > 0 Then
                                        NTMA.Text = Val(TSPA.Text) - (Val(BPA.Text) + Val(NPA.Text))
                                    Else
                                        NTMA.Visible = False
                                    End If
                                Else
                                    NTMA.Visible = False
                                End If
                                If Val(BPA.Text) + Val(NPA.Text) = Val(TSPA.Text) - 3 Then My.Computer.Audio.Play(My.Resources.Bell, AudioPlayMode.Background)
                                If Val(BPA.Text) + Val(NPA.Text) = Val(TSPA.Text) Then
                                    NPA.BackColor = Color.Blue
                                    NPA.ForeColor = Color.White
                                    Ablue = True
                                    BBlue = False
                                End If
                                UDContr = True
                            ' Down is the same step down as PageUp, and it never takes the run
                            ' below 0.
                            Case Keys.Down
                                UpDown = True
                                HideCaret(TSPA.Handle)
                                HideCaret(TSPB.Handle)
                                If BlockAllCor = False And Val(NPA.Text) > 0 Then
                                    NPA.BackColor = Color.White
                                    NPA.ForeColor = Color.Red
                                End If
                                If Val(NPA.Text) > 0 Then
                                    NPA.Text -= 1
                                    If Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) < 4 And Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) > 0 Then
                                        NTMA.Text = Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text)
                                        NTMA.Visible = True
                                    Else
                                        NTMA.Visible = False
                                    End If
                                    If Ared = False Then
                                        Ared = False
                                        Ablue = False
                                    End If
                                    If Val(NPA.Text) = 0 Then UpDown = False
                                    Ablue = False
                                End If
                                If BackBlock = False Then
                                    If Val(BPA.Text) + Val(NPA.Text) <> Val(TSPA.Text) Then
                                        NPA.BackColor = Color.White
                                        NPA.ForeColor = Color.Red
                                        Ared = False
                                        Ablue = False
                                    End If
                                End If
                                If Val(NPA.Text) = 0 Then UDContr = False Else UDContr = True
                            ' Add is the same step up as PageDown. Repeated presses stop changing
                            ' NPA once BPA + NPA equals TSPA.
                            Case Keys.Add
                                If BlockAllCor = False Then NPA.BackColor = Color.White : NPA.ForeColor = Color.Red
                                UpDown = True
                                HideCaret(TSPA.Handle)
                                HideCaret(TSPB.Handle)
                                If Val(NPA.Text) + Val(BPA.Text) < Val(TSPA.Text) Then NPA.Text += 1
                                If Val(BPA.Text) + Val(NPA.Text) >= Val(TSPA.Text) - 3 Then
                                    NTMA.Visible = True
                                    If Val(TSPA.Text) - (Val(BPA.Text) + Val(NPA.Text)) > 0 Then
                                        NTMA.Text = Val(TSPA.Text) - (Val(BPA.Text) + Val(NPA.Text))
                                    Else
                                        NTMA.Visible = False
                                    End If
                                Else
                                    NTMA.Visible = False
                                End If
                                If Val(BPA.Text) + Val(NPA.Text) = Val(TSPA.Text) - 3 Then My.Computer.Audio.Play(My.Resources.Bell, AudioPlayMode.Background)
                                If Val(BPA.Text) + Val(NPA.Text) = Val(TSPA.Text) Then
                                    NPA.BackColor = Color.Blue
                                    NPA.ForeColor = Color.White
                                    Ablue = True
                                    BBlue = False
                                End If
                                UDContr = True
                            ' Subtract is the same step down as PageUp. Repeated presses stop at
                            ' 0, where UpDown and UDContr are cleared.
                            Case Keys.Subtract
                                UpDown = True
                                HideCaret(TSPA.Handle)
                                HideCaret(TSPB.Handle)
                                If BlockAllCor = False And Val(NPA.Text) > 0 Then
                                    NPA.BackColor = Color.White
                                    NPA.ForeColor = Color.Red
                                End If
                                If Val(NPA.Text) > 0 Then
                                    NPA.Text -= 1
                                    If Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) < 4 And Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) > 0 Then
                                        NTMA.Text = Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text)
                                        NTMA.Visible = True
                                    Else
                                        NTMA.Visible = False
                                    End If
                                    If Ared = False Then
                                        Ared = False
                                        Ablue = False
                                    End If
                                    If Val(NPA.Text) = 0 Then UpDown = False
                                    Ablue = False
                                End If
                                If BackBlock = False Then
                                    If Val(BPA.Text) + Val(NPA.Text) <> Val(TSPA.Text) Then
                                        NPA.BackColor = Color.White
                                        NPA.ForeColor = Color.Red
                                        Ared = False
                                        Ablue = False
                                    End If
                                End If
                                If Val(NPA.Text) = 0 Then UDContr = False Else UDContr = True
                            ' Divide pressed while A's run is pending reopens B's last confirmed
                            ' entry. A's value is parked, B's run is taken back out of BPB and out
                            ' of the file, and NPB is shown in red for correction. BRT does not
                            ' change, because B's entry does not raise it.
                            Case Keys.Divide
                                ' Once both BlockCorA and BlockCorB are set, Divide is ignored
                                ' until an Enter clears both.
                                If BlockCorA And BlockCorB Then
                                    LockWindowUpdate(0)
                                    Return
                                Else
                                    ' CorPressed and BlockCorA stay set until an Enter. B's Divide
                                    ' sets BlockCorB, and once both are set any further Divide is
                                    ' refused.
                                    CorPressed = True
                                    BlockCorA = True
                                    ' At BRT 0 there is no B entry to reopen.
                                    If Val(BRT.Text) = 0 Then
                                        KEY = Nothing
                                        LockWindowUpdate(0)
                                        Return
                                    End If
                                    If BlockAllCor And Ared And Val(BRT.Text > 99) Then
                                        KEY = Nothing
                                        LockWindowUpdate(0)
                                        Return
                                    End If
                                    ' Entercounter drops by one on each correction but never
                                    ' below 0.
                                    If Entercounter > 0 Then Entercounter -= 1
                                    ' Rcorrection records that a correction of A was already under
                                    ' way. A's Enter keeps Ared only when Rcorrection is set, and
                                    ' B's Enter copies Rcorrection into Ared.
                                    If Ared Then Rcorrection = True
                                    ' The match for RecoverWed is marked as not closed. The match
                                    ' end sets this again.
                                    Form2.WedstrijdAfgesloten(Form2.RecoverWed) = False
                                    ' CorPuntenB takes NPB's current value, and A's next Enter
                                    ' caps it against TSPB.
                                    CorPuntenB = Val(NPB.Text)
                                    ' A's pending value is parked at PuntenA(BRT + 1). B's
                                    ' Enter reads it back into NPA once the reopened B entry
                                    ' is confirmed.
                                    PuntenA(Val(BRT.Text) + 1) = Val(NPA.Text)
                                    ' A red NPA means a correction is already in progress, so
                                    ' further corrections are blocked.
                                    If NPA.BackColor = Color.Red Then BlockAllCor = True
                                    ' NPB red on yellow, with BRed set, marks B's entry as
                                    ' reopened.
                                    NPB.BackColor = Color.Red
                                    NPB.ForeColor = Color.Yellow
                                    Ared = False
                                    BRed = True
                                    WedStarted = True
                                    If UsedBackB Then DubbelOpB = True
                                    ' UsedBackA stays set until the next Enter, so a B Divide
                                    ' straight after this one sets DubbelOpA. UsedBackB is cleared
                                    ' for the matching check in A's Divide.
                                    UsedBackA = True
                                    UsedBackB = False
                                    ' What leaves the file depends on BRT. Below 100, only B's
                                    ' last line goes. At 100 and 101, the two sum lines go.
                                    ' Above 101 nothing is deleted here, and PAbove100B is
                                    ' only restored from the snapshot taken on B's last Enter.
                                    If Val(BRT.Text) < 100 Then
                                        ' Below turn 100 B's sum is not in use and is held at 0.
                                        ' WriteSingle is read by the next Enter that writes sum
                                        ' lines. Example: at BRT 99 the next A Enter raises BRT to
                                        ' 100 and then appends only A's sum line.
                                        PAbove100B = 0
                                        WriteSingle = True
                                        DelLastLine()
                                    End If
                                    ' At 100 and at 101 the two sum lines are removed and B's sum
                                    ' goes back to the snapshot taken before B's last Enter.
                                    ' BackFromA then tells B's next Enter that the lines are
                                    ' already gone.
                                    If Val(BRT.Text) = 100 Then
                                        PAbove100B = LastPAbove100BeforeB
                                        BackFromA = True
                                        DelLast2Lines()
                                    End If
                                    If Val(BRT.Text) = 101 Then
                                        DelLast2Lines()
                                        PAbove100B = LastPAbove100BeforeB
                                        BackFromA = True
                                    End If
                                    If Val(BRT.Text) > 101 Then
                                        PAbove100B = LastPAbove100BeforeB
                                    End If
                                    DubbelOpB = False
                                    Application.DoEvents()
                                    ' NPB is loaded before PuntenB(BRT) is zeroed a few steps
                                    ' below. In the other order a 0 would be reopened.
                                    NPB.Text = PuntenB(Val(BRT.Text))
                                    ' SPBenter for this turn is cleared until B confirms it again.
                                    SPBenter(Val(BRT.Text)) = False
                                    SpelerBUit = False
                                    BackCtr = True
                                    UDContr = True
                                    UpDown = True
                                    SpelerBUit = False
                                    blok = True
                                    ' NPB is shown and NPA hidden. The A branch above needs NPA
                                    ' visible, so the next keys fall through to B's key handling.
                                    NPB.Visible = True
                                    NPA.Visible = False
                                    NTMA.Visible = False
                                    HSB.Text = 0
                                    PuntenB(Val(BRT.Text)) = 0
                                    PuntenSB(Val(BRT.Text)) = 0
                                    ' Unlike the other rebuilds, this loop includes BRT, whose
                                    ' entry was just set to 0.
                                    For y = 0 To Val(BRT.Text)
                                        If y < 100 And PuntenB(y) > Val(HSB.Text) Then HSB.Text = PuntenB(y)
                                    Next
                                    ' BPB loses the reopened run, so B's Enter can add the
                                    ' corrected value. Example: BPB 30 and NPB 8 leave 22, and
                                    ' NTMB then shows only if TSPB - 22 - 8 is between 1 and 3.
                                    BPB.Text = Val(BPB.Text) - Val(NPB.Text)
                                    If Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) < 4 And Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) > 0 Then
                                        NTMB.Text = Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text)
                                        NTMB.Visible = True
                                    Else
                                        NTMB.Visible = False
                                    End If
                                    NPB.Location = New System.Drawing.Point(CInt(BPB.Location.X + BPB.Width / 2 - NPB.Width / 2), NPA.Top)
                                    Shield3.Left = NPB.Left
                                    Shield3.Width = NPB.Width
                                    Shield4.Left = NPB.Left
                                    Shield4.Width = NPB.Width
                                    NTMB.Left = NPB.Bounds.Right
                                End If
                            ' Enter confirms A's pending run. The run is capped and added to BPA,
                            ' BRT rises and the run is stored for the new turn, then it is written
                            ' to the running-game file and the backup. NPB is brought up for B
                            ' with any value a Divide parked.
                            Case Keys.Enter
                                ' Enter ends any correction. The Divide blocks, the back-step
                                ' flags and Score100Start are cleared, so Divide works again on
                                ' the next turn.
                                CorPressed = False
                                ' CorPuntenB is capped so it never takes BPB past TSPB. TSPB.Text
                                ' is compared as a number through Option Strict Off. Example:
                                ' CorPuntenB 8, BPB 45 and TSPB 50 give 5.
                                If CorPuntenB + Val(BPB.Text) > TSPB.Text Then CorPuntenB = Val(TSPB.Text) - Val(BPB.Text)
                                ' This restores the B value parked at PuntenB(BRT + 1) by B's
                                ' Divide.
                                NPB.Text = PuntenB(Val(BRT.Text) + 1)
                                ' Ared stays set only when Rcorrection was set by A's Divide.
                                ' Rcorrection itself is cleared on every A Enter.
                                If Not Rcorrection Then Ared = False
                                Rcorrection = False
                                BackFromA = False
                                UsedBackA = False
                                UsedBackB = False
                                BlockCorA = False
                                BlockCorB = False
                                Score100Start = False
                                ' BlockAllCor survives this Enter while NPA still shows the
                                ' red correction colour.
                                If NPA.BackColor = Color.White Or NPA.BackColor = Color.Blue Or NPA.BackColor = Color.Transparent Then BlockAllCor = False
                                ' NPB gets B's normal colours, yellow with red text, and loses any
                                ' red or blue marking.
                                NPB.BackColor = Color.Yellow
                                NPB.ForeColor = Color.Red
                                BRed = False
                                BBlue = False
                                NTMA.Visible = False
                                BackBlock = False
                                WedStarted = True
                                BackCtr = False
                                ' AEnter marks this key as A's Enter. The next key that reaches
                                ' score entry clears it.
                                AEnter = True
                                UpDown = False
                                blok = False
                                ' A run can never push BPA past TSPA. Example: TSPA 50, BPA
                                ' 48, NPA 5 cuts NPA to 2. BPA becomes 50, which sets
                                ' SpelerAUit.
                                If Val(BPA.Text) + Val(NPA.Text) > Val(TSPA.Text) Then
                                    NPA.Text = Val(TSPA.Text) - Val(BPA.Text)
                                End If
                                ' BPA takes the capped run, so it can equal TSPA but never pass
                                ' it.
                                BPA.Text = Val(BPA.Text) + Val(NPA.Text)
                                Application.DoEvents()
                                ' A reaching TSPA sets SpelerAUit. B's Enter for the same turn
                                ' then decides whether the match ends.
                                If Val(BPA.Text) = Val(TSPA.Text) Then SpelerAUit = True
                                ' BRT rises only on A's Enter, so one turn is an A entry
                                ' followed by a B entry. It stops at 251.
                                If Val(BRT.Text) < 251 Then BRT.Text += 1
                                ' PuntenA is indexed by the new BRT, so the first turn is slot 1.
                                ' At the cap of 251, BRT does not rise and the new run overwrites
                                ' slot 251.
                                PuntenA(Val(BRT.Text)) = NPA.Text
                                ' The high run is tracked only below turn 100.
                                If Val(BRT.Text) < 100 Then
                                    ' HSA becomes the largest run in slots 0 to BRT. Example: runs
                                    ' 3, 9 and 4 give 9.
                                    For y = 0 To Val(BRT.Text)
                                        If PuntenA(y) >= Val(HSA.Text) Then HSA.Text = PuntenA(y)
                                    Next
                                End If
                                ' This snapshot is taken before this entry changes PAbove100A.
                                ' B's Divide restores A's sum from it.
                                LastPAbove100BeforeA = PAbove100A
                                ' Below turn 100 each entry is appended as one new line. The
                                ' sum is reset to 0, so the first entry at turn 100 starts the
                                ' sum from nothing.
                                If Val(BRT.Text) < 100 Then
                                    PuntenSA(Val(BRT.Text)) = NPA.Text
                                    ' Below turn 100 the file is opened for appending and one line
                                    ' holding NPA is added. The Using block closes the file before
                                    ' anything else runs.
                                    Using FileWrite As StreamWriter = New StreamWriter(Form2.RunningGame, True)
                                        FileWrite.Write(vbNewLine & NPA.Text)
                                    End Using
                                    PAbove100A = 0
                                Else
                                    'IN DE LAATSTE WEDNEDSTRIJD EERST POSITIE DAN FLUSHEN
                                    Using writePosLast As StreamWriter = New StreamWriter(Form2.iniDir & "StartPositie")
                                        For n = 1 To 4
                                            If n = Form2.RecoverWed Then
                                                Form2.StartPositie(n) = "A"
                                                writePosLast.WriteLine("A")
                                            Else
                                                writePosLast.WriteLine(Form2.StartPositie(n))
                                            End If
                                        Next
                                    End Using
                                    'CORRECTIONS BOVEN 100 SCORES
                                    If Val(BRT.Text) > 100 And correctionB = False And BackFromB = False Then DelLast2Lines()
                                    ' correctionB and BackFromB skip the delete above once,
                                    ' because the correction that set them already removed the
                                    ' two sum lines. Both flags are consumed here.
                                    correctionB = False
                                    BackFromB = False
                                    ' DubbelOpA is set when B's Divide followed A's Divide. It
                                    ' makes this write append only A's sum line, and it is cleared
                                    ' once read.
                                    If DubbelOpA Then WriteSingle = True
                                    DubbelOpA = False
                                    ' A's run is added to A's sum for turns from 100 on.
                                    PAbove100A += Val(NPA.Text)
                                    ' A's sum is capped so that it plus PuntenSA(99) does not pass
                                    ' TSPA. Example: TSPA 200, PuntenSA(99) 150 and a sum of 60
                                    ' give 210, so the sum becomes 50. When the cap applies, the
                                    ' capped A sum and B's sum are also appended at this point.
                                    If PAbove100A + PuntenSA(99) > Val(TSPA.Text) Then
                                        PAbove100A = Val(TSPA.Text) - PuntenSA(99)
                                        Using FileWrite As StreamWriter = New StreamWriter(Form2.RunningGame, True)
                                            FileWrite.Write(vbNewLine & PAbove100A)
                                            FileWrite.Write(vbNewLine & PAbove100B)
                                        End Using
                                        Application.DoEvents()
                                    End If
                                    ' Slot 100 of PuntenSA holds A's sum for every turn from
                                    ' 100 on.
                                    PuntenSA(100) = PAbove100A
                                    Using FileWrite As StreamWriter = New StreamWriter(Form2.RunningGame, True)
                                        ' With WriteSingle only A's sum is appended. Otherwise A's
                                        ' sum is followed by B's, so the file ends with that pair.
                                        If WriteSingle Then
                                            FileWrite.Write(vbNewLine & PAbove100A)
                                        Else
                                            FileWrite.Write(vbNewLine & PAbove100A)
                                            FileWrite.Write(vbNewLine & PAbove100B)
                                        End If
                                    End Using
                                End If
                                ScoreAUsed = True
                                LastNPAEntertA = Val(NPA.Text)
                                WriteSingle = False
                                LastPAbove100A = PAbove100A
                                ' LastNPA is kept per match slot, and a later reopen of A's
                                ' turn reads it back.
                                LastNPA(Form2.RecoverWed) = Val(NPA.Text)
                                Form2.LastInputA = NPA.Text
                                ' The boxes switch: NPA is hidden and NPB shown, so the next keys
                                ' reach B's key handling.
                                NPA.Visible = False
                                NPB.Visible = True
                                ' NTMB is worked out for the value now in NPB, which is the value
                                ' a B Divide parked, if one did.
                                If Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) < 4 And Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) > 0 Then
                                    NTMB.Text = Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text)
                                    NTMB.Visible = True
                                Else
                                    NTMB.Visible = False
                                End If
                                ' If B's pending run already brings BPB exactly to TSPB, NPB
                                ' turns blue at once.
                                If Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) = 0 Then
                                    NPB.BackColor = Color.Blue
                                    NPB.ForeColor = Color.White
                                    BBlue = True
                                End If
                                Dim gemstr As String = ""
                                ' The average is BPA / BRT times 1000, truncated, with a comma
                                ' inserted before the last three digits. Zeros are padded so
                                ' there are always three digits after the comma. Examples: BPA
                                ' 37 and BRT 12 give 3083, shown as "3,083". BPA 5 and BRT 12
                                ' give 416, shown as "0,416". BPA 1 and BRT 200 give 5, padded
                                ' to "005" and shown as "0,005". A result of 0 shows 0.
                                gemstr = Math.Truncate(Val(BPA.Text) * 1000 / Val(BRT.Text))
                                ' Val reads a padded string as the same number, so the second test
                                ' still sees the original value.
                                If Val(gemstr) < 100 Then gemstr = "0" & gemstr
                                If Val(gemstr) < 10 Then gemstr = "0" & gemstr
                                ' For results of 1000 or more, the comma separates the whole part
                                ' from the three decimals. Example: 12500 becomes "12,500". A
                                ' result of 0 leaves Gem1 as the number 0.
                                If CDbl(gemstr) > 0 Then Gem1 = gemstr.Insert(gemstr.Length - 3, ",") Else Gem1 = 0
                                ' For results under 1000 the padding leaves exactly three digits,
                                ' so the comma is inserted at the very start. This line puts the
                                ' leading 0 in front of it.
                                If Mid(Gem1, 1, 1) = "," Then Gem1 = "0" & Gem1
                                ' The recent-run column now includes the turn just entered.
                                If Val(BRT.Text) > 0 Then PTS1.Text = PuntenA(Val(BRT.Text))
                                ' BRT.Text - 1 is worked as a number through Option Strict Off, so
                                ' these lines index the same slots as Val(BRT.Text) - 1.
                                If Val(BRT.Text) > 1 Then PTS2.Text = PuntenA(Val(BRT.Text - 1))
                                If Val(BRT.Text) > 2 Then PTS3.Text = PuntenA(Val(BRT.Text - 2))
                                If Val(BRT.Text) > 3 Then PTS4.Text = PuntenA(Val(BRT.Text - 3))
                                If Val(BRT.Text) > 4 Then PTS5.Text = PuntenA(Val(BRT.Text - 4))
                                ' And binds tighter than Or, so TimeMode alone selects the
                                ' time display. Without TimeMode, three things must all hold:
                                ' MaximumTPS is positive, Speeltijd1 divided by BRT + BPA
                                ' exceeds MaximumTPS - 3, and BRT + BPA is above 0.
                                If Form2.TimeMode Or Form2.MaximumTPS > 0 And Speeltijd1 / (Val(BRT.Text) + Val(BPA.Text)) > Form2.MaximumTPS - 3 And Val(BRT.Text) + Val(BPA.Text) > 0 Then
                                    ' The divisor is BRT + BPA, or one less once BPA equals
                                    ' TSPA. Example: Speeltijd1 300, BRT 10, BPA 20 gives 10
                                    ' Sec. If 20 is also TSPA, it gives 300 / 29 instead.
                                    If Val(BPA.Text) = Val(TSPA.Text) Then
                                        If Speeltijd1 > 0 Then
                                            PlaytimePerBeurtA = Speeltijd1 / (Val(BRT.Text) + Val(BPA.Text) - 1)
                                        End If
                                    Else
                                        If Speeltijd1 > 0 Then
                                            PlaytimePerBeurtA = Speeltijd1 / (Val(BRT.Text) + Val(BPA.Text))
                                        End If
                                    End If
                                    ' PlaytimePerBeurtA keeps its previous value when Speeltijd1
                                    ' is 0. The label then shows that older figure.
                                    GemA.Text = PlaytimePerBeurtA & " Sec"
                                    ' GemA and its label turn red, with yellow label text, only
                                    ' when MaximumTPS is set and the time per turn is above it.
                                    ' Otherwise they take the form's own back colour and white
                                    ' text.
                                    If Form2.MaximumTPS > 0 And PlaytimePerBeurtA > Form2.MaximumTPS Then
                                        GemA.BackColor = Color.Red
                                        GemLA.BackColor = Color.Red
                                        GemLA.ForeColor = Color.Yellow
                                    Else
                                        GemA.BackColor = BackColor
                                        GemLA.BackColor = BackColor
                                        GemLA.ForeColor = Color.White
                                    End If
                                Else
                                    ' Without the time display, GemA shows the formatted average
                                    ' from Gem1.
                                    GemA.Text = Gem1
                                    GemA.BackColor = BackColor
                                    GemLA.BackColor = BackColor
                                    GemLA.ForeColor = Color.White
                                End If
                                Application.DoEvents()
                                'BREAK 100
                                If Val(BRT.Text) > 99 Then
                                    If MakeBackup Then
                                        ' Timer5 is stopped and started again before each backup
                                        ' write.
                                        Form2.Timer5.Stop()
                                        Form2.Timer5.Start()
                                        Try
                                            If File.Exists(Form2.iniDir & "StartPositie") Then fso.CopyFile(Form2.iniDir & "StartPositie", Form2.USBDrive & "StartPositie", True)
                                            fso.CopyFile(Form2.RunningGame, Form2.USBRunningGame, True)
                                        Catch ex As Exception
                                            ' Any failure of the backup clears Form2.USBDrive,
                                            ' shows the Backup control on Form2 and ScBackup here,
                                            ' and makes the pointer visible at the ScBackup spot.
                                            Form2.USBDrive = ""
                                            Form2.Backup.Visible = True
                                            ScBackup.Visible = True
                                            SetCursorPos(100 * Verhh, ScBackup.Top - BeginKnop.Height)
                                            While Form2.MouseStatus < 0
                                                Form2.MouseStatus = Form2.ShowCursor(-1)
                                            End While
                                        End Try
                                    End If
                                Else
                                    ' Below turn 100 the backup file gets the same single line
                                    ' that the running-game file got.
                                    If MakeBackup Then
                                        Form2.Timer5.Stop()
                                        Form2.Timer5.Start()
                                        Try
                                            Using fs As StreamWriter = New StreamWriter(Form2.USBRunningGame, True)
                                                fs.Write(vbNewLine & NPA.Text)
                                            End Using

                                            Application.DoEvents()
                                        Catch
                                            Form2.USBDrive = ""
                                            Form2.Backup.Visible = True
                                            ScBackup.Visible = True
                                            SetCursorPos(100 * Verhh, ScBackup.Top - BeginKnop.Height)
                                            While Form2.MouseStatus < 0
                                                Form2.MouseStatus = Form2.ShowCursor(-1)
                                            End While
                                        End Try
                                    End If
                                End If
                                'ENDBREAK
                                NPA.Text = 0
                                ' Dokey ignores every key while WriteOnDisk is set.
                                WriteOnDisk = False
                                Application.DoEvents()
                                Exit Select
                            ' These keys are consumed with no change.
                            Case Keys.Decimal
                            Case Keys.End
                            Case Keys.Home
                            Case Keys.Separator
                        End Select
                        KEY = Nothing
                        ' NPA and NPB are recentred under BPA and BPB after every key, because
                        ' their width changes with the number of digits. The shields and the
                        ' NTMA label follow.
                        NPA.Location = New System.Drawing.Point(CInt(BPA.Location.X + BPA.Width / 2 - NPA.Width / 2), NPA.Top)
                        NPB.Location = New System.Drawing.Point(CInt(BPB.Location.X + BPB.Width / 2 - NPB.Width / 2), NPA.Top)
                        Shield1.Left = NPA.Left
                        Shield1.Width = NPA.Width
                        Shield2.Left = NPA.Left
                        Shield2.Width = NPA.Width
                        Shield3.Left = NPB.Left
                        Shield3.Width = NPB.Width
                        Shield4.Left = NPB.Left
                        Shield4.Width = NPB.Width
                        NTMA.Left = NPA.Bounds.Right
                        Application.DoEvents()
                        LockWindowUpdate(0)
                        Return
                    End If
                    ' B's key handling is reached when A's branch above was not taken. Examples
                    ' are NPB visible after A's Enter, or a reopen from the finished state when
                    ' the key is not Divide.
                    If NPB.Visible And SpelerBUit = False Then
                        Select Case KEY
                            ' Same handling as for A, using NPB, BPB and TSPB, with yellow
                            ' instead of white as the normal background.
                            Case Keys.PageUp
                                UpDown = True
                                HideCaret(TSPA.Handle)
                                HideCaret(TSPB.Handle)
                                If BlockAllCor = False And Val(NPB.Text) > 0 Then
                                    NPB.BackColor = Color.Yellow
                                    NPB.ForeColor = Color.Red
                                End If
                                If Val(NPB.Text) > 0 Then
                                    ' Example: TSPB 40, BPB 35 and NPB 3 step down to 2, and the
                                    ' gap 40 - 35 - 2 = 3 shows in NTMB.
                                    NPB.Text -= 1
                                    If Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) < 4 And Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) > 0 Then
                                        NTMB.Text = Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text)
                                        NTMB.Visible = True
                                    Else
                                        NTMB.Visible = False
                                    End If
                                    If BRed = False Then
                                        BRed = False
                                        BBlue = False
                                    End If
                                    If Val(NPB.Text) = 0 Then UpDown = False
                                    BBlue = False
                                End If
                                If BackBlock = False Then
                                    If Val(BPB.Text) + Val(NPB.Text) <> Val(TSPB.Text) Then
                                        NPB.BackColor = Color.Yellow
                                        NPB.ForeColor = Color.Red
                                        BRed = False
                                        BBlue = False
                                    End If
                                End If
                                If Val(NPB.Text) = 0 Then UDContr = False Else UDContr = True
                            Case Keys.PageDown
                                ' As for A, the step never lets BPB + NPB pass TSPB. Example: TSPB
                                ' 40, BPB 30 and NPB 7 step up to 8, and the total 38 shows 2 in
                                ' NTMB.
                                If BlockAllCor = False Then NPB.BackColor = Color.Yellow : NPB.ForeColor = Color.Red
                                UpDown = True
                                HideCaret(TSPA.Handle)
                                HideCaret(TSPB.Handle)
                                If Val(NPB.Text) + Val(BPB.Text) < Val(TSPB.Text) Then NPB.Text += 1
                                If Val(BPB.Text) + Val(NPB.Text) >= Val(TSPB.Text) - 3 Then
                                    NTMB.Visible = True
                                    If Val(TSPB.Text) - (Val(BPB.Text) + Val(NPB.Text)) > 0 Then
                                        NTMB.Text = Val(TSPB.Text) - (Val(BPB.Text) + Val(NPB.Text))
                                    Else
                                        NTMB.Visible = False
                                    End If
                                Else
                                    NTMB.Visible = False
                                End If
                                ' The bell rings when a step up lands the total exactly three
                                ' short of TSPB. The run turns blue, with BBlue set and Ablue
                                ' cleared, when it equals TSPB.
                                If Val(BPB.Text) + Val(NPB.Text) = Val(TSPB.Text) - 3 Then My.Computer.Audio.Play(My.Resources.Bell, AudioPlayMode.Background)
                                If Val(BPB.Text) + Val(NPB.Text) = Val(TSPB.Text) Then
                                    NPB.BackColor = Color.Blue
                                    NPB.ForeColor = Color.White
                                    BBlue = True
                                    Ablue = False
                                End If
                                UDContr = True
                            ' Left is the same step down as PageUp for B, and it needs FromKeys
                            ' set for each press.
                            Case Keys.Left
                                UpDown = True
                                HideCaret(TSPA.Handle)
                                HideCaret(TSPB.Handle)
                                If BlockAllCor = False And Val(NPB.Text) > 0 Then
                                    NPB.BackColor = Color.Yellow
                                    NPB.ForeColor = Color.Red
                                End If
                                If Val(NPB.Text) > 0 Then
                                    NPB.Text -= 1
                                    If Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) < 4 And Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) > 0 Then
                                        NTMB.Text = Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text)
                                        NTMB.Visible = True
                                    Else
                                        NTMB.Visible = False
                                    End If
                                    If BRed = False Then
                                        BRed = False
                                        BBlue = False
                                    End If
                                    If Val(NPB.Text) = 0 Then UpDown = False
                                    BBlue = False
                                End If
                                If BackBlock = False Then
                                    If Val(BPB.Text) + Val(NPB.Text) <> Val(TSPB.Text) Then
                                        NPB.BackColor = Color.Yellow
                                        NPB.ForeColor = Color.Red
                                        BRed = False
                                        BBlue = False
                                    End If
                                End If
                                If Val(NPB.Text) = 0 Then UDContr = False Else UDContr = True
                            ' Up is the same step up as PageDown for B, and it needs FromKeys set
                            ' for each press.
                            Case Keys.Up
                                If BlockAllCor = False Then NPB.BackColor = Color.Yellow : NPB.ForeColor = Color.Red
                                UpDown = True
                                HideCaret(TSPA.Handle)
                                HideCaret(TSPB.Handle)
                                If Val(NPB.Text) + Val(BPB.Text) < Val(TSPB.Text) Then NPB.Text += 1
                                If Val(BPB.Text) + Val(NPB.Text) >= Val(TSPB.Text) - 3 Then
                                    NTMB.Visible = True
                                    If Val(TSPB.Text) - (Val(BPB.Text) + Val(NPB.Text)) > 0 Then
                                        NTMB.Text = Val(TSPB.Text) - (Val(BPB.Text) + Val(NPB.Text))
                                    Else
                                        NTMB.Visible = False
                                    End If
                                Else
                                    NTMB.Visible = False
                                End If
                                If Val(BPB.Text) + Val(NPB.Text) = Val(TSPB.Text) - 3 Then My.Computer.Audio.Play(My.Resources.Bell, AudioPlayMode.Background)
                                If Val(BPB.Text) + Val(NPB.Text) = Val(TSPB.Text) Then
                                    NPB.BackColor = Color.Blue
                                    NPB.ForeColor = Color.White
                                    BBlue = True
                                    Ablue = False
                                End If
                                UDContr = True
                            ' Right is the same step up as PageDown for B.
                            Case Keys.Right
                                If BlockAllCor = False Then NPB.BackColor = Color.Yellow : NPB.ForeColor = Color.Red
                                UpDown = True
                                HideCaret(TSPA.Handle)
                                HideCaret(TSPB.Handle)
                                If Val(NPB.Text) + Val(BPB.Text) < Val(TSPB.Text) Then NPB.Text += 1
                                If Val(BPB.Text) + Val(NPB.Text) >= Val(TSPB.Text) - 3 Then
                                    NTMB.Visible = True
                                    If Val(TSPB.Text) - (Val(BPB.Text) + Val(NPB.Text)) > 0 Then
                                        NTMB.Text = Val(TSPB.Text) - (Val(BPB.Text) + Val(NPB.Text))
                                    Else
                                        NTMB.Visible = False
                                    End If
                                Else
                                    NTMB.Visible = False
                                End If
                                If Val(BPB.Text) + Val(NPB.Text) = Val(TSPB.Text) - 3 Then My.Computer.Audio.Play(My.Resources.Bell, AudioPlayMode.Background)
                                If Val(BPB.Text) + Val(NPB.Text) = Val(TSPB.Text) Then
                                    NPB.BackColor = Color.Blue
                                    NPB.ForeColor = Color.White
                                    BBlue = True
                                    Ablue = False
                                End If
                                UDContr = True
                            ' Down is the same step down as PageUp for B, and it never takes NPB
                            ' below 0.
                            Case Keys.Down
                                UpDown = True
                                HideCaret(TSPA.Handle)
                                HideCaret(TSPB.Handle)
                                If BlockAllCor = False And Val(NPB.Text) > 0 Then
                                    NPB.BackColor = Color.Yellow
                                    NPB.ForeColor = Color.Red
                                End If
                                If Val(NPB.Text) > 0 Then
                                    NPB.Text -= 1
                                    If Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) < 4 And Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) > 0 Then
                                        NTMB.Text = Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text)
                                        NTMB.Visible = True
                                    Else
                                        NTMB.Visible = False
                                    End If
                                    If BRed = False Then
                                        BRed = False
                                        BBlue = False
                                    End If
                                    If Val(NPB.Text) = 0 Then UpDown = False
                                    BBlue = False
                                End If
                                If BackBlock = False Then
                                    If Val(BPB.Text) + Val(NPB.Text) <> Val(TSPB.Text) Then
                                        NPB.BackColor = Color.Yellow
                                        NPB.ForeColor = Color.Red
                                        BRed = False
                                        BBlue = False
                                    End If
                                End If
                                If Val(NPB.Text) = 0 Then UDContr = False Else UDContr = True
                            ' Add is the same step up as PageDown for B. It stops once BPB + NPB
                            ' equals TSPB.
                            Case Keys.Add
                                If BlockAllCor = False Then NPB.BackColor = Color.Yellow : NPB.ForeColor = Color.Red
                                UpDown = True
                                HideCaret(TSPA.Handle)
                                HideCaret(TSPB.Handle)
                                If Val(NPB.Text) + Val(BPB.Text) < Val(TSPB.Text) Then NPB.Text += 1
                                If Val(BPB.Text) + Val(NPB.Text) >= Val(TSPB.Text) - 3 Then
                                    NTMB.Visible = True
                                    If Val(TSPB.Text) - (Val(BPB.Text) + Val(NPB.Text)) > 0 Then
                                        NTMB.Text = Val(TSPB.Text) - (Val(BPB.Text) + Val(NPB.Text))
                                    Else
                                        NTMB.Visible = False
                                    End If
                                Else
                                    NTMB.Visible = False
                                End If
                                If Val(BPB.Text) + Val(NPB.Text) = Val(TSPB.Text) - 3 Then My.Computer.Audio.Play(My.Resources.Bell, AudioPlayMode.Background)
                                If Val(BPB.Text) + Val(NPB.Text) = Val(TSPB.Text) Then
                                    NPB.BackColor = Color.Blue
                                    NPB.ForeColor = Color.White
                                    BBlue = True
                                    Ablue = False
                                End If
                                UDContr = True
                            ' Subtract is the same step down as PageUp for B. It stops at 0, where
                            ' UpDown and UDContr are cleared.
                            Case Keys.Subtract
                                UpDown = True
                                HideCaret(TSPA.Handle)
                                HideCaret(TSPB.Handle)
                                If BlockAllCor = False And Val(NPB.Text) > 0 Then
                                    NPB.BackColor = Color.Yellow
                                    NPB.ForeColor = Color.Red
                                End If
                                If Val(NPB.Text) > 0 Then
                                    NPB.Text -= 1
                                    If Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) < 4 And Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) > 0 Then
                                        NTMB.Text = Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text)
                                        NTMB.Visible = True
                                    Else
                                        NTMB.Visible = False
                                    End If
                                    If BRed = False Then
                                        BRed = False
                                        BBlue = False
                                    End If
                                    If Val(NPB.Text) = 0 Then UpDown = False
                                    BBlue = False
                                End If
                                If BackBlock = False Then
                                    If Val(BPB.Text) + Val(NPB.Text) <> Val(TSPB.Text) Then
                                        NPB.BackColor = Color.Yellow
                                        NPB.ForeColor = Color.Red
                                        BRed = False
                                        BBlue = False
                                    End If
                                End If
                                If Val(NPB.Text) = 0 Then UDContr = False Else UDContr = True
                            ' Divide pressed while B's run is pending reopens A's last turn. B's
                            ' value is parked, A's last run is put back into NPA and taken off
                            ' BPA, and BRT drops by one. The sums for turns from 100 on are
                            ' restored according to BRT.
                            Case Keys.Divide
                                If BlockCorB And BlockCorA Then
                                    LockWindowUpdate(0)
                                    Return
                                End If
                                CorPressed = True
                                BlockCorB = True
                                ' A correction already made on B blocks a second one.
                                If BlockAllCor = True And BRed = True Then
                                    KEY = Nothing
                                    LockWindowUpdate(0)
                                    Return
                                End If
                                If Entercounter > 0 Then Entercounter -= 1
                                ' With AllowWissel false, the later reopen from the finished
                                ' state through A's Divide sets BlockAllCor.
                                AllowWissel = False
                                CorPuntenB = Val(NPB.Text)
                                ' B's pending run is saved at PuntenB(BRT) before BRT drops by
                                ' one below. A's Enter then finds it at PuntenB(BRT + 1).
                                PuntenB(Val(BRT.Text)) = Val(NPB.Text)
                                ' A red NPB shows that a correction is already in progress, so
                                ' BlockAllCor is set to block another.
                                If NPB.BackColor = Color.Red Then BlockAllCor = True
                                NPA.BackColor = Color.Red
                                NPA.ForeColor = Color.Yellow
                                ' Rcorrection is set when either box was already marked red. A's
                                ' next Enter then keeps Ared set.
                                If BRed Or Ared Then Rcorrection = True
                                BRed = False
                                Ared = True
                                WedStarted = True
                                ' Both finished flags are cleared, because A's turn is open again.
                                SpelerAUit = False
                                SpelerBUit = False
                                ' DubbelOpA is set when A's Divide came just before this one with
                                ' no Enter between them. UsedBackB is set for the matching check
                                ' in A's Divide.
                                If UsedBackA Then DubbelOpA = True
                                UsedBackB = True
                                UsedBackA = False
                                ' Below 100, one line is removed and only the single entry is
                                ' rewritten.
                                If Val(BRT.Text) < 100 Then
                                    DelLastLine()
                                    WriteSingle = True
                                End If
                                ' At 100, A's sum restarts from 0. The two sum lines are
                                ' removed unless DubbelOpA shows A's Divide was used just
                                ' before.
                                If Val(BRT.Text) = 100 Then
                                    PAbove100A = 0
                                    If Not DubbelOpA Then DelLast2Lines()
                                    BackFromB = True
                                End If
                                ' At 101 with DubbelOpA set, both sums return to the snapshots
                                ' taken before the last entries, and BackFromB tells B's next
                                ' Enter that the lines are gone. Without DubbelOpA, A's sum
                                ' returns to its snapshot and B's to the value B's last Enter
                                ' left.
                                If Val(BRT.Text) = 101 Then
                                    If DubbelOpA Then
                                        PAbove100A = LastPAbove100BeforeA
                                        PAbove100B = LastPAbove100BeforeB
                                        BackFromB = True
                                    Else
                                        PAbove100A = LastPAbove100BeforeA
                                        PAbove100B = LastPAbove100B
                                    End If
                                End If
                                ' Above 101, A's sum is restored only when DubbelOpA is clear.
                                ' Nothing is removed from the file here, because A's next Enter
                                ' removes the last pair before appending.
                                If Val(BRT.Text) > 101 Then If Not DubbelOpA Then PAbove100A = LastPAbove100BeforeA
                                DubbelOpA = False
                                ' A's last run comes back from LastNPA and is taken off BPA,
                                ' so it can be entered again.
                                NPA.Text = LastNPA(Form2.RecoverWed)
                                ' Example: BPA 44 with a LastNPA of 6 leaves 38. A's Enter then
                                ' adds back whatever run is confirmed.
                                BPA.Text = Val(BPA.Text) - Val(NPA.Text)
                                BackCtr = True
                                UDContr = True
                                UpDown = True
                                blok = True
                                ' NPA is shown and NPB hidden, so the next keys go to A's key
                                ' handling.
                                NPA.Visible = True
                                NPB.Visible = False
                                NTMB.Visible = False
                                ' x is a Double, and each PuntenA(x) index is converted through
                                ' Option Strict Off.
                                Dim x As Double
                                HSA.Text = 0
                                ' A's high run is rebuilt over the turns before BRT, before
                                ' BRT is lowered, so the reopened turn is left out.
                                For x = 0 To Val(BRT.Text) - 1
                                    If x < 100 And PuntenA(x) > Val(HSA.Text) Then HSA.Text = PuntenA(x)
                                Next
                                ' BRT rose on the A entry being reopened, so it drops by one
                                ' here.
                                BRT.Text = Val(BRT.Text) - 1
                                NPA.Location = New System.Drawing.Point(CInt(BPA.Location.X + BPA.Width / 2 - NPA.Width / 2), NPA.Top)
                                Shield1.Left = NPA.Left
                                Shield1.Width = NPA.Width
                                Shield2.Left = NPA.Left
                                Shield2.Width = NPA.Width
                                NTMA.Left = NPA.Bounds.Right
                                If Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) < 4 And Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) > 0 Then
                                    NTMA.Text = Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text)
                                    NTMA.Visible = True
                                Else
                                    NTMA.Visible = False
                                End If
                            ' Enter confirms B's pending run. The run is capped and added to BPB,
                            ' stored at the current BRT without raising it, and written to the
                            ' file and the backup. The match end is checked before NPA comes back
                            ' for the next turn.
                            Case Keys.Enter
                                CorPressed = False
                                ' Ared is set only when Rcorrection was set, and Rcorrection is
                                ' then cleared.
                                Ared = Rcorrection
                                Rcorrection = False
                                UsedBackA = False
                                UsedBackB = False
                                BlockCorA = False
                                BlockCorB = False
                                ' As with the A rule, BlockAllCor survives this Enter while NPB
                                ' still shows the red correction colour.
                                If NPB.BackColor = Color.Yellow Or NPB.BackColor = Color.Blue Or NPB.BackColor = Color.Transparent Then BlockAllCor = False
                                ' NPA is reset to white with red text for the next turn.
                                NPA.BackColor = Color.White
                                NPA.ForeColor = Color.Red
                                ' This restores the A value parked at PuntenA(BRT + 1) by A's
                                ' Divide.
                                NPA.Text = PuntenA(Val(BRT.Text) + 1)
                                Ablue = False
                                NTMB.Visible = False
                                Ablue = False
                                BackBlock = False
                                WedStarted = True
                                BackCtr = False
                                ' BEnter marks this key as B's Enter. The next key that reaches
                                ' score entry clears it.
                                BEnter = True
                                UpDown = False
                                blok = False
                                ' Same cap as for A: NPB is cut so BPB never passes TSPB.
                                If Val(BPB.Text) + Val(NPB.Text) > Val(TSPB.Text) Then
                                    NPB.Text = Val(TSPB.Text) - Val(BPB.Text)
                                End If
                                ' BPB takes the capped run, so it can equal TSPB but never pass
                                ' it.
                                BPB.Text = Val(BPB.Text) + Val(NPB.Text)
                                ' SpelerAUit stays set only while BPA still equals TSPA. If A
                                ' has finished, B's entry closes the match. If B reaches TSPB,
                                ' both flags are set. The match end below is reached only
                                ' after a B entry, so both players end with the same BRT.
                                If Val(BPA.Text) < Val(TSPA.Text) Then SpelerAUit = False
                                If SpelerAUit Then SpelerBUit = True
                                If Val(BPB.Text) = Val(TSPB.Text) Then SpelerBUit = True : SpelerAUit = True
                                ' B's run goes into the same BRT slot as A's run for this turn.
                                PuntenB(Val(BRT.Text)) = NPB.Text
                                ' The high run is tracked only below turn 100.
                                If Val(BRT.Text) < 100 Then
                                    For y = 0 To Val(BRT.Text)
                                        If PuntenB(y) >= Val(HSB.Text) Then HSB.Text = PuntenB(y)
                                    Next
                                End If
                                ' This snapshot is taken before the next entry changes
                                ' PAbove100B. A's Divide restores B's sum from it.
                                LastPAbove100BeforeB = PAbove100B
                                LastBInput = Val(NPB.Text)
                                ScoreAUsed = True
                                ' Below turn 100, Form2.BRT100 is set for this match slot, the run
                                ' is stored in PuntenSB, SPBenter marks the turn as confirmed, one
                                ' line is appended and B's sum stays 0.
                                If Val(BRT.Text) < 100 Then
                                    Form2.BRT100(Form2.RecoverWed) = True
                                    PuntenSB(Val(BRT.Text)) = NPB.Text
                                    SPBenter(Val(BRT.Text)) = True
                                    Using FileWrite As StreamWriter = New StreamWriter(Form2.RunningGame, True)
                                        FileWrite.Write(vbNewLine & NPB.Text)
                                    End Using
                                    PAbove100B = 0
                                Else
                                    'IN DE LAATSTE WEDNEDSTRIJD EERST POSITIE DAN FLUSHEN
                                    Using writePosLast As StreamWriter = New StreamWriter(Form2.iniDir & "StartPositie")
                                        For n = 1 To 4
                                            If n = Form2.RecoverWed Then
                                                writePosLast.WriteLine("B")
                                            Else
                                                writePosLast.WriteLine(Form2.StartPositie(n))
                                            End If
                                        Next
                                    End Using
                                    Application.DoEvents()
                                    ' When a Divide has already removed the sum lines, both sums
                                    ' are written back.
                                    If BackFromA Or BackFromB Then WriteSingle = False
                                    If Not Score100Start And Val(BRT.Text) = 100 Then PAbove100B = 0 'deze lijn regelt dat er in de 100 nog geen waarde is
                                    Application.DoEvents()
                                    ' B's run is added to B's sum for turns from 100 on.
                                    PAbove100B += Val(NPB.Text)
                                    ' Slot 100 of PuntenSB holds B's sum for every turn from
                                    ' 100 on.
                                    PuntenSB(100) = PAbove100B
                                    ' After a reopen from the finished state, or with
                                    ' Score100Start, only one line is removed and only B's sum
                                    ' is written back. Otherwise both sum lines are replaced,
                                    ' unless a Divide already removed them (BackFromA or
                                    ' BackFromB).
                                    If Score100Start Or BackFromUit Then
                                        DelLastLine()
                                        WriteSingle = True
                                    Else
                                        If Not BackFromA And Not BackFromB Then
                                            DelLast2Lines()
                                        End If
                                    End If
                                    Score100Start = False
                                    Application.DoEvents()
                                    ' Without WriteSingle, A's sum is written first and then B's,
                                    ' which keeps the A-then-B order of the pair.
                                    Using FileWrite As StreamWriter = New StreamWriter(Form2.RunningGame, True)     'Dit is voor de laatste fase
                                        'OOK als NPA hetzelfde is als LastNPA(RecoverWed) dan wordt PAbove100A 2 keer getipt
                                        If Not WriteSingle Then FileWrite.Write(vbNewLine & PAbove100A)
                                        FileWrite.Write(vbNewLine & PAbove100B)
                                    End Using
                                End If
                                ' These flags last for one B Enter and are cleared here at any
                                ' turn.
                                BackFromUit = False
                                LastPAbove100B = PAbove100B
                                BackFromA = False
                                BackFromB = False
                                LastNPAEntertB = Val(NPB.Text)
                                DelLineA = False
                                WriteSingleB = False
                                WriteSingle = False
                                Dim gemstr As String = ""
                                ' LastNPB keeps B's run per match slot.
                                LastNPB(Form2.RecoverWed) = Val(NPB.Text)
                                ' The average uses the same format as A's, with BPB over BRT.
                                ' Example: BPB 45 and BRT 30 give 1500, shown as "1,500".
                                gemstr = Math.Truncate(Val(BPB.Text) * 1000 / Val(BRT.Text))
                                If Val(gemstr) < 100 Then gemstr = "0" & gemstr
                                If Val(gemstr) < 10 Then gemstr = "0" & gemstr
                                If CDbl(gemstr) > 0 Then Gem2 = gemstr.Insert(gemstr.Length - 3, ",") Else Gem2 = 0
                                If Mid(Gem2, 1, 1) = "," Then Gem2 = "0" & Gem2
                                ' Same precedence and divisor rule as for A, using Speeltijd2
                                ' and BPB.
                                If Form2.TimeMode Or Form2.MaximumTPS > 0 And Speeltijd2 / (Val(BRT.Text) + Val(BPB.Text)) > Form2.MaximumTPS - 3 And Val(BRT.Text) + Val(BPB.Text) > 0 Then
                                    If Val(BPB.Text) = Val(TSPB.Text) Then
                                        If Speeltijd2 > 0 Then PlaytimePerBeurtB = Speeltijd2 / (Val(BRT.Text) + Val(BPB.Text) - 1)
                                    Else
                                        If Speeltijd2 > 0 Then PlaytimePerBeurtB = Speeltijd2 / (Val(BRT.Text) + Val(BPB.Text))
                                    End If
                                    GemB.Text = PlaytimePerBeurtB & " Sec"
                                    If Form2.MaximumTPS > 0 And PlaytimePerBeurtB > Form2.MaximumTPS Then
                                        GemB.BackColor = Color.Red
                                        GemLB.BackColor = Color.Red
                                        GemLB.ForeColor = Color.Yellow
                                    Else
                                        GemB.BackColor = BackColor
                                        GemLB.BackColor = BackColor
                                        GemLB.ForeColor = Color.White
                                    End If
                                Else
                                    GemB.Text = Gem2
                                    GemB.BackColor = BackColor
                                    GemLB.BackColor = BackColor
                                    GemLB.ForeColor = Color.White
                                End If
                                NPB.Visible = False
                                ' NTMA is worked out for the value now in NPA, which A's Divide
                                ' may have parked.
                                If Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) < 4 And Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) > 0 Then
                                    NTMA.Text = Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text)
                                    NTMA.Visible = True
                                Else
                                    NTMA.Visible = False
                                End If
                                ' If that value already brings BPA to TSPA, NPA turns blue at once
                                ' and Ablue is set.
                                If Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) = 0 Then
                                    NPA.BackColor = Color.Blue
                                    NPA.ForeColor = Color.White
                                    Ablue = True
                                End If
                                ' NPA is shown for the next turn only while neither player has
                                ' finished.
                                If SpelerBUit = False And SpelerAUit = False Then NPA.Visible = True
                                ' The B column now includes the turn just entered.
                                If Val(BRT.Text) > 0 Then PBS1.Text = PuntenB(Val(BRT.Text))
                                If Val(BRT.Text) > 1 Then PBS2.Text = PuntenB(Val(BRT.Text - 1))
                                If Val(BRT.Text) > 2 Then PBS3.Text = PuntenB(Val(BRT.Text - 2))
                                If Val(BRT.Text) > 3 Then PBS4.Text = PuntenB(Val(BRT.Text - 3))
                                If Val(BRT.Text) > 4 Then PBS5.Text = PuntenB(Val(BRT.Text - 4))
                                ' This is the match end. The recent-run columns are hidden,
                                ' final points are shown through BerekenPunten, and the
                                ' pointer becomes visible. The match for RecoverWed is marked
                                ' closed; reopening from the finished state clears MatchEnded
                                ' again.
                                If SpelerAUit And SpelerBUit Then
                                    ' SPBenter is set for the final turn at any BRT, including 100
                                    ' and above.
                                    SPBenter(Val(BRT.Text)) = True
                                    Form2.Timer5.Stop()
                                    Form2.Timer5.Start()
                                    ' Painting is locked while the match-end changes are made. The
                                    ' unlock at the end of B's path releases it.
                                    LockWindowUpdate(Me.Handle)
                                    PTS1.Visible = False
                                    PTS2.Visible = False
                                    PTS3.Visible = False
                                    PTS4.Visible = False
                                    PTS5.Visible = False
                                    PBS1.Visible = False
                                    PBS2.Visible = False
                                    PBS3.Visible = False
                                    PBS4.Visible = False
                                    PBS5.Visible = False
                                    AdjustBackColors()
                                    Application.DoEvents()
                                    SetDefaultColor()
                                    NTMA.Visible = False
                                    NTMB.Visible = False
                                    LEindpuntenA.Visible = True
                                    EindpuntenA.Visible = True
                                    LEindpuntenB.Visible = True
                                    EindpuntenB.Visible = True
                                    BerekenPunten()
                                    Application.DoEvents()
                                    BeginKnop.Visible = True
                                    ' WedstrijdAfgesloten is set for RecoverWed here, and A's
                                    ' Divide clears it.
                                    Form2.WedstrijdAfgesloten(Form2.RecoverWed) = True
                                    BeginKnop.Visible = True
                                    SetCursorPos(100 * Verhh, ScBackup.Top - BeginKnop.Height)
                                    While Form2.MouseStatus < 0
                                        Form2.MouseStatus = Form2.ShowCursor(-1)
                                    End While
                                    WedstrijdbladEnabled = True
                                    Form2.MatchEnded(Form2.RecoverWed) = True
                                End If
                                Application.DoEvents()
                                'BREAK 100
                                If Val(BRT.Text) > 99 Then
                                    If MakeBackup Then
                                        Form2.Timer5.Stop()
                                        Form2.Timer5.Start()
                                        Try
                                            If File.Exists(Form2.iniDir & "StartPositie") Then fso.CopyFile(Form2.iniDir & "StartPositie", Form2.USBDrive & "StartPositie", True)
                                            fso.CopyFile(Form2.RunningGame, Form2.USBRunningGame, True)
                                        Catch ex As Exception
                                            Form2.USBDrive = ""
                                            Form2.Backup.Visible = True
                                            ScBackup.Visible = True
                                            SetCursorPos(100 * Verhh, ScBackup.Top - BeginKnop.Height)
                                            While Form2.MouseStatus < 0
                                                Form2.MouseStatus = Form2.ShowCursor(-1)
                                            End While
                                        End Try
                                        Application.DoEvents()
                                    End If

                                Else
                                    If MakeBackup Then
                                        Form2.Timer5.Stop()
                                        Form2.Timer5.Start()
                                        Try
                                            Using fs As StreamWriter = New StreamWriter(Form2.USBRunningGame, True)
                                                fs.Write(vbNewLine & NPB.Text)
                                            End Using

                                            Application.DoEvents()
                                        Catch
                                            Form2.USBDrive = ""
                                            Form2.Backup.Visible = True
                                            ScBackup.Visible = True
                                            SetCursorPos(100 * Verhh, ScBackup.Top - BeginKnop.Height)
                                            While Form2.MouseStatus < 0
                                                Form2.MouseStatus = Form2.ShowCursor(-1)
                                            End While
                                        End Try
                                    End If
                                End If
                                'ENDBREAK
                                NPB.Text = 0
                                Application.DoEvents()
                                Exit Select
                            Case Keys.Decimal
                            Case Keys.End
                            Case Keys.Home
                            Case Keys.Separator
                        End Select
                        ' On this path NTMB follows NPB, but NTMA is not moved.
                        NPA.Location = New System.Drawing.Point(CInt(BPA.Location.X + BPA.Width / 2 - NPA.Width / 2), NPA.Top)
                        NPB.Location = New System.Drawing.Point(CInt(BPB.Location.X + BPB.Width / 2 - NPB.Width / 2), NPA.Top)
                        Shield1.Left = NPA.Left
                        Shield1.Width = NPA.Width
                        Shield2.Left = NPA.Left
                        Shield2.Width = NPA.Width
                        Shield3.Left = NPB.Left
                        Shield3.Width = NPB.Width
                        Shield4.Left = NPB.Left
                        Shield4.Width = NPB.Width
                        NTMB.Left = NPB.Bounds.Right
                    End If
                End If
                ' KEY is cleared and painting unlocked for B's path and every route that falls
                ' through to here.
                KEY = Nothing
                Application.DoEvents()
                LockWindowUpdate(0)
            End If
        End If
    End Sub
End Class
