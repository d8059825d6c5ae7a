' Keyboard handling for Dialog18 that moves a highlight through two seven-row lists of labels and
' gives a place number to a row when it is confirmed. The left list uses the Ts, PuT and PlT
' labels under the Thuisploeg header, and the right list uses Tb, PuB and PlB under Bezoekers.
' ProcessCmdKey keeps its state in form fields (LeftList, LastPosition, NumbersSet, NumbersSetB,
' the order flags) and in the label colours: Aqua marks the current row and Yellow a row that
' already has a place. Every branch that switches lists recolours both headers, sets LeftList and
' moves the pointer over the active column, so these three always change together. A key passes
' through a debounce, then caret handling for the WeekNummer and ThuisploegTBox boxes, then list
' navigation when no text box has focus, and last the Left and Enter handling of the Email box.
Imports System.Net.Mail
Partial Public Class Dialog18
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Runs before the focused control handles a key. Returning True marks the key as handled, so
    ''' it goes no further. A path that reaches the end without a Return yields False, the Boolean
    ''' default, and the key then goes on to the focused control.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message,
   ByVal keyData As System.Windows.Forms.Keys) As Boolean

        ' Debounce: each key sets BlockKeys and starts BlockKeysTimer. Until BlockKeys is False
        ' again, every later key is swallowed here, typing in the text boxes included. The flag is
        ' set before any handling, so a key that throws inside the Try still leaves the block in
        ' place.
        If BlockKeys Then Return True
        BlockKeys = True
        BlockKeysTimer.Start()

        ' The empty Catch hides any exception, such as a Controls lookup that finds no control of
        ' that name and then has its BackColor read; the function then returns False.
        Try
            ' Email is greyed (LightGray) when it becomes the next step. On any key while focus is
            ' elsewhere and the box is still empty, that colour goes back to White.
            If Not Email.Focused And Email.Text = "" Then Email.BackColor = Color.White
            ' Inside WeekNummer, Left and Right move the caret by one and are consumed, so they
            ' never reach the list navigation below; Right at the end of the text is consumed
            ' without moving. Other keys match no later branch and return False, so the box
            ' receives them.
            If WeekNummer.Focused Then
                If keyData = Keys.Left Then
                    If WeekNummer.SelectionStart > 0 Then WeekNummer.SelectionStart -= 1
                    Return True
                ElseIf keyData = Keys.Right Then
                    If WeekNummer.TextLength > WeekNummer.SelectionStart Then
                        WeekNummer.SelectionStart += 1
                        Return True
                    Else
                        Return True
                    End If
                End If
            End If
            ' Same caret handling for ThuisploegTBox: Left and Right are consumed, and all other
            ' keys are left to the box.
            If ThuisploegTBox.Focused Then
                If keyData = Keys.Left Then
                    If ThuisploegTBox.SelectionStart > 0 Then ThuisploegTBox.SelectionStart -= 1
                    Return True
                ElseIf keyData = Keys.Right Then
                    If ThuisploegTBox.TextLength > ThuisploegTBox.SelectionStart Then
                        ThuisploegTBox.SelectionStart += 1
                        Return True
                    Else
                        Return True
                    End If
                End If
            End If
            ' List navigation runs only when none of the three text boxes has focus. Every path
            ' inside this block ends in Return True, so any key pressed here is consumed, letters
            ' included. Keys that no Case matches end at the closing lines of the left or right
            ' list and only reselect that list.
            If Not Email.Focused And Not WeekNummer.Focused And Not ThuisploegTBox.Focused Then
                ' Until DataFromServerOkay is True, every key is consumed and nothing moves.
                If Not DataFromServerOkay Then Return True

                ' The pointer is parked at (-100, -100) first. Most branches then place it over
                ' the active column at Left + (column.Left - PlT1.Width / 2) + 8, Top +
                ' Thuisploeg.Top + Thuisploeg.Height / 2 + Scorebord.TitlebarHeight - 8. With the
                ' form at Left 200 and Top 100, Ts1.Left 300, PlT1.Width 40, Thuisploeg.Top 20,
                ' Thuisploeg.Height 30 and TitlebarHeight 30, that point is (488, 157).
                SetCursorPos(-100, -100)

                ' Left, PageUp and NumPad4 are handled entirely in this block, and each of its
                ' branches returns, so these keys never get past it. NotGoRight is cleared on each
                ' of them.
                If keyData = Keys.Left Or keyData = Keys.PageUp Or keyData = Keys.NumPad4 Then
                    NotGoRight = False
                    Dim End2 As Boolean = False
                    Dim End1 As Boolean = False
                    ' On the right list, Left returns to the left list without a reset if any PlT
                    ' row has NColor. Otherwise, if visitor rows were already assigned, Reset2 is
                    ' clicked and the cursor restarts at Tb1 on the right list.
                    If Not LeftList Then
                        For a = 1 To 7
                            Labelstring = "PlT" + a.ToString
                            ' The loop finds the labels by name. End1 needs one PlT row at NColor
                            ' and End2 one Tb row at Yellow; when both hold, End1 is tested first
                            ' and wins.
                            Labelbox = Controls(Labelstring) : Dim labelstring2 As String = "Tb" + a.ToString : Dim Labelbox3 As Label = Controls(labelstring2)
                            If Labelbox.BackColor = NColor Then End1 = True
                            If Labelbox3.BackColor = Color.Yellow Then End2 = True
                        Next
                        If End1 Then
                            Thuisploeg.BackColor = SelectColor
                            Thuisploeg.ForeColor = Color.White
                            Bezoekers.ForeColor = Color.Black
                            Bezoekers.BackColor = ListColor

                            ' Back on the left list, the pointer goes over Ts1 and the headers
                            ' swap: Thuisploeg gets SelectColor with white text, and Bezoekers
                            ' gets ListColor with black text.
                            SetCursorPos(Left + (Ts1.Left - (PlT1.Width / 2)) + 8, Top + (Thuisploeg.Top + (Thuisploeg.Height / 2)) + Scorebord.TitlebarHeight - 8)
                            LeftList = True : Return True
                        ElseIf End2 Then
                            ' PerformClick runs Reset2's Click handler at once. The right list
                            ' then restarts at row 1 with Tb1 marked Aqua and LastPosition 1, and
                            ' LeftList stays False.
                            Reset2.PerformClick()
                            Tb1.BackColor = Color.Aqua
                            LastPosition = 1
                            ' DoEvents lets pending messages, such as the repaints from the reset
                            ' and the recolouring, run before the pointer moves.
                            Application.DoEvents()
                            SetCursorPos(Left + (Tb1.Left - (PlT1.Width / 2)) + 8, Top + (Thuisploeg.Top + (Thuisploeg.Height / 2)) + Scorebord.TitlebarHeight - 8)
                            Return True
                        Else
                            ' With no PlT at NColor and no Tb at Yellow, the right list has
                            ' nothing to keep. Its Aqua highlight is turned back to White, and
                            ' focus moves to the left list without a reset.
                            For a = 1 To 7
                                Labelstring = "Tb" + a.ToString
                                Labelbox = Controls(Labelstring)
                                If Labelbox.BackColor = Color.Aqua Then Labelbox.BackColor = Color.White
                            Next
                            Thuisploeg.BackColor = SelectColor
                            Thuisploeg.ForeColor = Color.White
                            Bezoekers.ForeColor = Color.Black
                            Bezoekers.BackColor = ListColor
                            SetCursorPos(Left + (Ts1.Left - (PlT1.Width / 2)) + 8, Top + (Thuisploeg.Top + (Thuisploeg.Height / 2)) + Scorebord.TitlebarHeight - 8)
                            LeftList = True : Return True
                        End If
                    Else
                        ' Left while already on the left list. The name "Plt" still finds the PlT
                        ' labels, because the string indexer of Controls ignores case. If any PlT
                        ' row is at NColor or any Ts row is Yellow, Reset is clicked before the
                        ' left list is reselected. Here the pointer goes over Ts2 rather than Ts1.
                        For a = 1 To 7
                            Labelstring = "Plt" + a.ToString
                            Labelbox = Controls(Labelstring) : Dim labelstring2 As String = "Ts" + a.ToString : Dim Labelbox3 As Label = Controls(labelstring2)
                            If Labelbox.BackColor = NColor Or Labelbox3.BackColor = Color.Yellow Then End1 = True
                        Next
                        If End1 Then Reset.PerformClick()
                        Thuisploeg.BackColor = SelectColor
                        Thuisploeg.ForeColor = Color.White
                        Bezoekers.ForeColor = Color.Black
                        Bezoekers.BackColor = ListColor
                        SetCursorPos(Left + (Ts2.Left - (PlT1.Width / 2)) + 8, Top + (Thuisploeg.Top + (Thuisploeg.Height / 2)) + Scorebord.TitlebarHeight - 8)
                        LeftList = True : Return True
                    End If
                End If
                ' For every key other than Left, PageUp and NumPad4, each path through this block
                ' reaches chloe, either by GoTo or by falling through.
                If Not LeftList Then
                    If Not NumbersSet Then
                        If keyData = Keys.Left Or keyData = Keys.PageUp Or keyData = Keys.NumPad4 Then
                            DoNothing = True
                            Dim end1 As Boolean = False
                            For a = 1 To 7
                                Labelstring = "Tb" + a.ToString
                                Labelbox = Controls(Labelstring)
                                If Labelbox.BackColor = Color.Yellow Then end1 = True
                            Next
                            If end1 Then Reset2.PerformClick()
                            ZALDEREN.Select()
                            Bezoekers.BackColor = SelectColor
                            Thuisploeg.BackColor = ListColor
                            Bezoekers.ForeColor = Color.White
                            Thuisploeg.ForeColor = Color.Black
                            LeftList = False
                            SetCursorPos(Left + (Tb1.Left - (PlT1.Width / 2)) + 8, Top + (Thuisploeg.Top + (Thuisploeg.Height / 2)) + Scorebord.TitlebarHeight - 8)
                            Return True
                        Else
                            GoTo chloe
                        End If
                    Else
                        If keyData = Keys.Left Or keyData = Keys.PageUp Or keyData = Keys.NumPad4 Then
                            DoNothing = True
                            Dim end1 As Boolean = False
                            For a = 1 To 7
                                Labelstring = "Tb" + a.ToString
                                Labelbox = Controls(Labelstring)
                                If Labelbox.BackColor = Color.Yellow Then end1 = True
                            Next
                            If end1 Then
                                Thuisploeg.BackColor = SelectColor
                                Thuisploeg.ForeColor = Color.White
                                Bezoekers.ForeColor = Color.Black
                                Bezoekers.BackColor = ListColor
                                LeftList = True
                                SetCursorPos(Left + (Ts1.Left - (PlT1.Width / 2)) + 8, Top + (Thuisploeg.Top + (Thuisploeg.Height / 2)) + Scorebord.TitlebarHeight - 8)
                                Return True
                            Else
                                Reset2.PerformClick()
                                Bezoekers.BackColor = SelectColor
                                Thuisploeg.BackColor = ListColor
                                Bezoekers.ForeColor = Color.White
                                Thuisploeg.ForeColor = Color.Black
                                LeftList = False
                                SetCursorPos(Left + (Tb1.Left - (PlT1.Width / 2)) + 8, Top + (Thuisploeg.Top + (Thuisploeg.Height / 2)) + Scorebord.TitlebarHeight - 8)
                                ZALDEREN.Select()
                                Return True
                            End If
                        Else
                            GoTo chloe
                        End If
                    End If
                Else
                    If keyData = Keys.Left Or keyData = Keys.PageUp Or keyData = Keys.NumPad4 Then
                        DoNothing = True
                        Reset.PerformClick()
                        ZALDEREN.Select()
                        Bezoekers.BackColor = ListColor
                        Thuisploeg.BackColor = SelectColor
                        Thuisploeg.ForeColor = Color.White
                        Bezoekers.ForeColor = Color.Black
                        LeftList = True
                        SetCursorPos(Left + (Ts1.Left - (PlT1.Width / 2)) + 8, Top + (Thuisploeg.Top + (Thuisploeg.Height / 2)) + Scorebord.TitlebarHeight - 8)
                        Return True
                    End If
                End If
' From here the active list handles the key: the If block for the left list (LeftList True), and
' the Select Case after it for the right list.
chloe:
                If LeftList Then
                    ' On the left list, LastPosition is read as the index of the current Ts row. A
                    ' value of 0 means the walk starts above row 1.
                    Select Case keyData
                        Case Keys.Left, Keys.PageUp, Keys.NumPad4
                            DoNothing = True
                            SetCursorPos(Left + (Ts1.Left - (PlT1.Width / 2)) + 8, Top + (Thuisploeg.Top + (Thuisploeg.Height / 2)) + Scorebord.TitlebarHeight - 8)
                            ResetLColor()
                            LeftList = True
                            Bezoekers.BackColor = ListColor
                            Thuisploeg.BackColor = SelectColor
                            Thuisploeg.ForeColor = Color.White
                            Bezoekers.ForeColor = Color.Black
                            Return True
                        ' Right, NumPad6, PageDown (Keys.Next) and Enter confirm the current row.
                        ' Once NumbersSet and RightOrderOkay both hold, the key instead calls
                        ' CheckVolgorde. If LeftOrderOkay then holds, it moves to the right list;
                        ' if not, the key is swallowed.
                        Case Keys.Right, Keys.NumPad6, Keys.Next, Keys.Enter
                            If NumbersSet And RightOrderOkay Then
                                CheckVolgorde()
                                If LeftOrderOkay Then
                                    Bezoekers.BackColor = SelectColor
                                    Thuisploeg.BackColor = ListColor
                                    Bezoekers.ForeColor = Color.White
                                    Thuisploeg.ForeColor = Color.Black
                                    LeftList = False
                                    ' The colon puts both statements under the single-line If. Tb1
                                    ' turns Aqua and LastPosition becomes 1 only when Tb1 is
                                    ' White, so a Yellow row 1 keeps its colour and the old
                                    ' position.
                                    If Tb1.BackColor = Color.White Then Tb1.BackColor = Color.Aqua : LastPosition = 1
                                    DoSomething = True
                                    DoNothing = True
                                    SetCursorPos(Left + (Tb1.Left - (PlT1.Width / 2)) + 8, Top + (Thuisploeg.Top + (Thuisploeg.Height / 2)) + Scorebord.TitlebarHeight - 8)
                                    Return True
                                Else
                                    Return True
                                End If

                            End If
                            ' The Aqua Ts row is the one to confirm; if several are Aqua, the
                            ' highest index wins. With none, ML stays 0, the loop below matches no
                            ' row, and the key ends at the shared left-list exit.
                            Dim OldString As String = ""
                            Dim ML As Byte = 0
                            For a = 1 To 7
                                Labelstring = "Ts" + a.ToString
                                Labelbox = Controls(Labelstring)
                                If Labelbox.BackColor = Color.Aqua Then ML = a
                            Next
                            LastPosition = ML
                            ' All three statements after Then are conditional. With NumbersSet but
                            ' without RightOrderOkay, nothing is assigned: DoNothing is cleared,
                            ' the pointer goes over Tb1 and LeftList stays True.
                            If NumbersSet Then DoNothing = False : SetCursorPos(Left + (Tb1.Left - (PlT1.Width / 2)) + 8, Top + (Thuisploeg.Top + (Thuisploeg.Height / 2)) + Scorebord.TitlebarHeight - 8) : Return True
                            SetCursorPos(Left + (Ts1.Left - (PlT1.Width / 2)) + 8, Top + (Thuisploeg.Top + (Thuisploeg.Height / 2)) + Scorebord.TitlebarHeight - 8)
                            Dim labelstring2 As String
                            Dim labelstring3 As String
                            Dim Labelbox2 As Label
                            Dim Labelbox3 As Label
                            For a = 1 To 7
                                If a = ML Then
                                    Labelstring = "Ts" + a.ToString
                                    Labelbox = Controls(Labelstring)
                                    labelstring2 = "PuT" + a.ToString
                                    Labelbox2 = Controls(labelstring2)
                                    labelstring3 = "PlT" + a.ToString
                                    Labelbox3 = Controls(labelstring3)
                                    ' A row cannot be confirmed if it has no Ts text, has no PuT
                                    ' text, or already has a place (SLT(a) True). In those cases
                                    ' the key is consumed and nothing changes.
                                    If Labelbox.Text = "" Or Labelbox2.Text = "" Or SLT(a) Then Return True
                                    OldString = Labelbox2.Text
                                    ' After SetSelection, SelT holds the place for this row.
                                    ' DoEvents runs before that value is written to the PlT label
                                    ' and to pt(a).
                                    SetSelection()
                                    Application.DoEvents()
                                    Labelbox3.Text = SelT.ToString : pt(a) = SelT
                                    ' Place 4 completes the left list: NumbersSet becomes True and
                                    ' LastPosition returns to 0.
                                    If SelT = 4 Then LastPosition = 0 : NumbersSet = True : LeftList = False
                                    Labelbox3.BackColor = Color.Aqua
                                    Labelbox.BackColor = Color.Yellow
                                    Labelbox2.BackColor = Color.Yellow
                                    ' KVAPNTT is indexed by place and keeps the PuT value as read,
                                    ' before the raise below. Example: row 3 with PuT3 "12", SelT
                                    ' 2, Comp "ZALDEREN" and MinTSPT(2) 15. This gives KVAPNTT(2)
                                    ' = 12, and PuT3 shows "15" in Lime because its text changed.
                                    KVAPNTT(SelT) = Val(Labelbox2.Text)
                                    If Comp = "ZALDEREN" And Val(Labelbox2.Text) < MinTSPT(Val(Labelbox3.Text)) Then Labelbox2.Text = MinTSPT(Val(Labelbox3.Text))
                                    ' GecorigeerdePuntenT is indexed by row and always gets
                                    ' MinTSPT for the place, whatever Comp is; in the example
                                    ' above, GecorigeerdePuntenT(3) = 15.
                                    GecorigeerdePuntenT(a) = MinTSPT(Val(Labelbox3.Text))
                                    If Labelbox2.Text <> OldString Then Labelbox2.BackColor = Color.Lime
                                    ' CheckTSPT is indexed by place and is filled from
                                    ' CheckOrgTSPT, indexed by row. Reset turns Yellow to show the
                                    ' left list holds assignments. SLT(a) marks the row, so a
                                    ' second confirm of it is refused at the check above.
                                    CheckTSPT(SelT) = CheckOrgTSPT(a)
                                    Reset.BackColor = Color.Yellow
                                    SLT(a) = True
                                    ' NotGoRight is raised while places 1 to 3 are being given and
                                    ' LastPosition is below 7.
                                    If SelT < 4 And LastPosition < 7 Then NotGoRight = True
                                    ' CheckVolgorde runs on place 4 unless VolgordeClicked is set.
                                    ' That flag is cleared after every confirmation either way, so
                                    ' it skips at most one call.
                                    If SelT = 4 Then If Not VolgordeClicked Then CheckVolgorde()
                                    VolgordeClicked = False
                                    ' Focus returns to the form and the left list stays active,
                                    ' with the pointer over Ts1 ready for the next row.
                                    Me.Focus()
                                    Bezoekers.BackColor = ListColor
                                    Thuisploeg.BackColor = SelectColor
                                    Thuisploeg.ForeColor = Color.White
                                    Bezoekers.ForeColor = Color.Black
                                    LeftList = True
                                    DoNothing = True
                                    SetCursorPos(Left + (Ts1.Left - (PlT1.Width / 2)) + 8, Top + (Thuisploeg.Top + (Thuisploeg.Height / 2)) + Scorebord.TitlebarHeight - 8)
                                    Return True
                                End If
                            Next
                        ' Escape, Down, NumPad2 and Shift pressed alone (Keys.ShiftKey with the
                        ' Shift modifier) move the Aqua highlight down the Ts column to the next
                        ' row that is not Yellow.
                        Case Keys.Escape, Keys.Down, Keys.NumPad2, Keys.ShiftKey Or Keys.Shift
                            NotGoRight = False
                            DoNothing = True
                            SetCursorPos(Left + (Ts1.Left - (PlT1.Width / 2)) + 8, Top + (Thuisploeg.Top + (Thuisploeg.Height / 2)) + Scorebord.TitlebarHeight - 8)
                            ' After lastListLeft, the walk restarts at the top, because
                            ' LastPosition 0 makes the next row 1. At row 7, or once NumbersSet
                            ' holds, the key only reselects the left list.
                            If lastListLeft Then LastPosition = 0
                            lastListLeft = False
                            If LastPosition = 7 Then
                                Bezoekers.BackColor = ListColor
                                Thuisploeg.BackColor = SelectColor
                                Thuisploeg.ForeColor = Color.White
                                Bezoekers.ForeColor = Color.Black
                                LeftList = True
                                Return True
                            End If
                            If NumbersSet Then
                                Bezoekers.BackColor = ListColor
                                Thuisploeg.BackColor = SelectColor
                                Thuisploeg.ForeColor = Color.White
                                Bezoekers.ForeColor = Color.Black
                                LeftList = True
                                Return True
                            End If
                            ' Step down one row. If that Ts row is empty, the step is undone and
                            ' the highlight stays put, so the walk never passes the last filled
                            ' row. Otherwise the row left behind goes back to White unless it is
                            ' Yellow.
                            If LastPosition < 7 Then LastPosition += 1
                            Labelstring = "Ts" + LastPosition.ToString
                            Labelbox = Controls(Labelstring)
                            If Labelbox.Text <> "" And Labelbox.BackColor <> Color.Yellow Then Labelbox.BackColor = Color.Aqua
                            If Labelbox.Text = "" Then LastPosition -= 1 : Return True
                            If LastPosition > 1 Then
                                Labelstring = "Ts" + (LastPosition - 1).ToString
                                Labelbox = Controls(Labelstring)
                                If Labelbox.BackColor <> Color.Yellow Then Labelbox.BackColor = Color.White
                            End If
                            Labelstring = "Ts" + LastPosition.ToString
                            Labelbox = Controls(Labelstring)
                            ' Yellow rows are skipped: the loop advances until it reaches a row
                            ' that is not Yellow, which becomes Aqua, or row 7. Example: at row 2
                            ' with rows 3 and 4 Yellow, the step lands on row 3 without colouring
                            ' it and row 2 turns White. The loop then passes row 4 and marks row 5
                            ' Aqua, leaving LastPosition at 5.
                            While Labelbox.BackColor = Color.Yellow And LastPosition < 7
                                LastPosition += 1
                                Labelstring = "Ts" + LastPosition.ToString
                                Labelbox = Controls(Labelstring)
                                If Labelbox.BackColor <> Color.Yellow Then Labelbox.BackColor = Color.Aqua
                            End While
                        ' Up, NumPad8 and B move the highlight up to the previous row that is not
                        ' Yellow. OTop is the lowest-numbered Ts row that is not Yellow, because
                        ' the loop runs from 7 down to 1 and its last match wins. OTop is 0 when
                        ' every row is Yellow.
                        Case Keys.Up, Keys.NumPad8, Keys.B
                            NotGoRight = False
                            DoNothing = True
                            SetCursorPos(Left + (Ts1.Left - (PlT1.Width / 2)) + 8, Top + (Thuisploeg.Top + (Thuisploeg.Height / 2)) + Scorebord.TitlebarHeight - 8)
                            Dim OTop As Byte = 0
                            For a = 7 To 1 Step -1
                                Labelstring = "Ts" + a.ToString
                                Labelbox = Controls(Labelstring)
                                If Labelbox.BackColor <> Color.Yellow Then OTop = CByte(a)
                            Next
                            If LastPosition > 1 Then LastPosition -= 1
                            If LastPosition > 0 Then
                                Labelstring = "Ts" + LastPosition.ToString
                                Labelbox = Controls(Labelstring)
                                If Labelbox.BackColor <> Color.Yellow Then Labelbox.BackColor = Color.Aqua
                            End If
                            ' A move above OTop is refused. With rows 1 and 2 Yellow, OTop is 3;
                            ' from row 3 the step to row 2 is undone by setting LastPosition back
                            ' to 3.
                            If LastPosition < OTop And LastPosition > 0 Then LastPosition = OTop : Return True
                            ' Otherwise the row just left, one below, is turned White. The loop
                            ' then walks up to the first row that is not Yellow and marks it Aqua.
                            ' From row 5 with no Yellow rows: row 4 is marked, row 5 turns White,
                            ' and the loop steps back to row 4 and stops there.
                            If LastPosition < 7 Then
                                LastPosition += 1
                                Labelstring = "Ts" + LastPosition.ToString
                                Labelbox = Controls(Labelstring)
                                If Labelbox.BackColor <> Color.Yellow Then Labelbox.BackColor = Color.White
                            End If
                            Dim TrueOne As Boolean = False
                            While LastPosition > 1 And TrueOne = False
                                LastPosition -= 1
                                Labelstring = "Ts" + LastPosition.ToString
                                Labelbox = Controls(Labelstring)
                                If Labelbox.BackColor <> Color.Yellow Then
                                    TrueOne = True
                                    Labelbox.BackColor = Color.Aqua
                                End If
                            End While
                    End Select
                    ' Shared left-list exit, both for cases that do not return on their own and
                    ' for keys that match no Case. LastPosition is reset when NumbersSet holds,
                    ' the left list stays selected and the key is consumed.
                    If NumbersSet Then LastPosition = 0
                    Bezoekers.BackColor = ListColor
                    Thuisploeg.BackColor = SelectColor
                    Thuisploeg.ForeColor = Color.White
                    Bezoekers.ForeColor = Color.Black
                    LeftList = True
                    Return True
                End If

                ' Right-list keys. The Tb, PuB and PlB labels, SLB, pb and the B-named arrays play
                ' the same roles here as their left-list counterparts.
                Select Case keyData
                    ' B clicks OkayButton when LEmail has focus; otherwise it works like Up on the
                    ' Tb column. LastPosition 0 is read as 2, so the step lands on row 1, and at
                    ' row 1 the key only reselects the right list.
                    Case Keys.B
                        If LEmail.Focused Then OkayButton.PerformClick() : Return True
                        DoNothing = True
                        SetCursorPos(Left + (Tb1.Left - (PlT1.Width / 2)) + 8, Top + (Thuisploeg.Top + (Thuisploeg.Height / 2)) + Scorebord.TitlebarHeight - 8)
                        Dim OTop As Byte = 0
                        For a = 7 To 1 Step -1
                            Labelstring = "Tb" + a.ToString
                            Labelbox = Controls(Labelstring)
                            If Labelbox.BackColor <> Color.Yellow Then OTop = CByte(a)
                        Next
                        If LastPosition = 0 Then LastPosition = 2
                        If LastPosition < 2 Then
                            Bezoekers.BackColor = SelectColor
                            Thuisploeg.BackColor = ListColor
                            Bezoekers.ForeColor = Color.White
                            Thuisploeg.ForeColor = Color.Black
                            LeftList = False
                            Return True
                        End If

                        If LastPosition > 1 Then LastPosition -= 1
                        If LastPosition > 0 Then
                            Labelstring = "Tb" + LastPosition.ToString
                            Labelbox = Controls(Labelstring)
                            If Labelbox.BackColor <> Color.Yellow Then Labelbox.BackColor = Color.Aqua
                        End If
                        If LastPosition < OTop And LastPosition > 0 Then LastPosition = OTop : Return True
                        If LastPosition < 7 Then
                            LastPosition += 1
                            Labelstring = "Tb" + LastPosition.ToString
                            Labelbox = Controls(Labelstring)
                            If Labelbox.BackColor <> Color.Yellow Then Labelbox.BackColor = Color.White
                        End If
                        Labelstring = "Tb" + LastPosition.ToString
                        Labelbox = Controls(Labelstring)
                        Dim TrueOne As Boolean = False
                        While LastPosition > 1 And TrueOne = False
                            LastPosition -= 1
                            Labelstring = "Tb" + LastPosition.ToString
                            Labelbox = Controls(Labelstring)
                            If Labelbox.BackColor <> Color.Yellow Then
                                TrueOne = True
                                Labelbox.BackColor = Color.Aqua
                            End If
                        End While
                    ' Enter, Right, NumPad6 and PageDown confirm the current Tb row. When both
                    ' lists are numbered and both orders are accepted, Email is greyed, LEmail
                    ' takes focus and both headers drop to ListColor instead.
                    Case Keys.Enter, Keys.Right, Keys.NumPad6, Keys.Next
                        If LEmail.Focused Then OkayButton.PerformClick() : Return True
                        DoNothing = True
                        SetCursorPos(Left + (Tb1.Left - (PlT1.Width / 2)) + 8, Top + (Thuisploeg.Top + (Thuisploeg.Height / 2)) + Scorebord.TitlebarHeight - 8)
                        If RightOrderOkay And LeftOrderOkay And NumbersSet And NumbersSetB Then
                            Email.BackColor = Color.LightGray
                            LEmail.Select()
                            Bezoekers.BackColor = ListColor
                            Thuisploeg.BackColor = ListColor
                            Bezoekers.ForeColor = Color.Black
                            Thuisploeg.ForeColor = Color.Black
                            Return True
                        End If
                        ' The row to confirm is the highest-numbered Aqua Tb row or, if none is
                        ' Aqua, the highest-numbered Yellow row. With neither, the right list just
                        ' starts: Tb1 becomes Aqua, LastPosition is 1 and nothing is assigned.
                        Dim OldString As String = ""
                        Dim ML As Byte = 0
                        Dim HasL As Byte = 0
                        For a = 1 To 7
                            Labelstring = "Tb" + a.ToString
                            Labelbox = Controls(Labelstring)
                            If Labelbox.BackColor = Color.Yellow Then ML = CByte(a)
                            If Labelbox.BackColor = Color.Aqua Then HasL = CByte(a)
                        Next
                        If HasL > 0 Then ML = HasL
                        Application.DoEvents()
                        If ML = 0 Then
                            Labelstring = "Tb1"
                            Labelbox = Controls(Labelstring)
                            Labelbox.BackColor = Color.Aqua
                            LastPosition = 1
                            Bezoekers.BackColor = SelectColor
                            Thuisploeg.BackColor = ListColor
                            Bezoekers.ForeColor = Color.White
                            Thuisploeg.ForeColor = Color.Black
                            LeftList = False
                            Return True
                        End If
                        LastPosition = ML
                        For a = 1 To 7
                            If a = ML Then
                                Labelstring = "Tb" + a.ToString
                                Labelbox = Controls(Labelstring)
                                Dim labelstring2 As String = "PuB" + a.ToString
                                Dim Labelbox2 As Label = Controls(labelstring2)
                                Dim labelstring3 As String = "PlB" + a.ToString
                                Dim Labelbox3 As Label = Controls(labelstring3)
                                ' The same refusal rule as on the left list applies. Once
                                ' NumbersSetB is True, a confirm only reselects the right list.
                                If Labelbox.Text = "" Or Labelbox2.Text = "" Or SLB(a) Then Return True
                                OldString = Labelbox2.Text
                                If NumbersSetB Then
                                    Bezoekers.BackColor = SelectColor
                                    Thuisploeg.BackColor = ListColor
                                    Bezoekers.ForeColor = Color.White
                                    Thuisploeg.ForeColor = Color.Black
                                    LeftList = False
                                    Return True
                                End If
                                ' After SetSelectionB, SelB holds the place; it fills PlB and
                                ' pb(a), and place 4 sets NumbersSetB. Value, minimum and Lime
                                ' handling mirror the left list, using KVAPNTB, MinTSPB and
                                ' GecorigeerdePuntenB.
                                SetSelectionB()
                                Application.DoEvents()
                                Labelbox3.Text = SelB.ToString : pb(a) = SelB
                                If SelB = 4 Then NumbersSetB = True
                                Labelbox3.BackColor = Color.Aqua
                                Labelbox.BackColor = Color.Yellow
                                Labelbox2.BackColor = Color.Yellow
                                KVAPNTB(SelB) = Val(Labelbox2.Text)
                                If Comp = "ZALDEREN" And Val(Labelbox2.Text) < MinTSPB(Val(Labelbox3.Text)) Then Labelbox2.Text = MinTSPB(Val(Labelbox3.Text))
                                GecorigeerdePuntenB(a) = MinTSPB(Val(Labelbox3.Text))
                                If Labelbox2.Text <> OldString Then Labelbox2.BackColor = Color.Lime
                                ' CheckTSPB is indexed by place and is filled from CheckOrgTSPb by
                                ' row. Reset2 turns Yellow, and SLB(a) marks the row as placed.
                                CheckTSPB(SelB) = CheckOrgTSPb(a)
                                Reset2.BackColor = Color.Yellow
                                SLB(a) = True
                                Me.Focus()
                                If SelB = 4 Then If Not VolgordeClicked Then CheckVolgorde()
                                VolgordeClicked = False
                                ' What follows a confirmation: with RightOrderOkay False,
                                ' ResetLColor runs and the right list stays. With LeftOrderOkay
                                ' False and the right list full, focus goes to the left list. With
                                ' both lists complete and both orders accepted, focus moves to
                                ' LEmail with Email greyed. In every other case the right list
                                ' waits for the next row.
                                If Not RightOrderOkay Then
                                    ResetLColor()
                                    Bezoekers.BackColor = SelectColor
                                    Thuisploeg.BackColor = ListColor
                                    Bezoekers.ForeColor = Color.White
                                    Thuisploeg.ForeColor = Color.Black
                                    LeftList = False
                                    Return True
                                End If
                                If Not LeftOrderOkay And NumbersSetB Then
                                    SetCursorPos(Left + (Ts1.Left - (PlT1.Width / 2)) + 8, Top + (Thuisploeg.Top + (Thuisploeg.Height / 2)) + Scorebord.TitlebarHeight - 8)
                                    LeftList = True
                                    Bezoekers.BackColor = ListColor
                                    Thuisploeg.BackColor = SelectColor
                                    Thuisploeg.ForeColor = Color.White
                                    Bezoekers.ForeColor = Color.Black
                                    Return True
                                End If
                                ' An empty Email is reset to White before the final check, which
                                ' may grey it again.
                                If Email.Text = "" Then Email.BackColor = Color.White
                                If RightOrderOkay And LeftOrderOkay And NumbersSet And NumbersSetB Then
                                    Bezoekers.BackColor = ListColor
                                    Thuisploeg.BackColor = ListColor
                                    Bezoekers.ForeColor = Color.Black
                                    Thuisploeg.ForeColor = Color.Black
                                    Email.BackColor = Color.LightGray
                                    LEmail.Select()
                                    Return True

                                End If
                                Bezoekers.BackColor = SelectColor
                                Thuisploeg.BackColor = ListColor
                                Bezoekers.ForeColor = Color.White
                                Thuisploeg.ForeColor = Color.Black
                                LeftList = False
                                Return True
                            End If
                        Next
                    ' Down-style keys on the right list follow the same downward walk over the Tb
                    ' rows, without the lastListLeft restart. At row 7, or once NumbersSetB holds,
                    ' they only reselect the right list.
                    Case Keys.Escape, Keys.Down, Keys.NumPad2, Keys.ShiftKey Or Keys.Shift
                        DoNothing = True
                        SetCursorPos(Left + (Tb1.Left - (PlT1.Width / 2)) + 8, Top + (Thuisploeg.Top + (Thuisploeg.Height / 2)) + Scorebord.TitlebarHeight - 8)
                        If LastPosition = 7 Then
                            Bezoekers.BackColor = SelectColor
                            Thuisploeg.BackColor = ListColor
                            Bezoekers.ForeColor = Color.White
                            Thuisploeg.ForeColor = Color.Black
                            LeftList = False
                            Return True
                        End If
                        If NumbersSetB Then
                            Bezoekers.BackColor = SelectColor
                            Thuisploeg.BackColor = ListColor
                            Bezoekers.ForeColor = Color.White
                            Thuisploeg.ForeColor = Color.Black
                            LeftList = False
                            Return True
                        End If
                        If LastPosition < 7 Then LastPosition += 1
                        Labelstring = "Tb" + LastPosition.ToString
                        Labelbox = Controls(Labelstring)
                        If Labelbox.Text <> "" And Labelbox.BackColor <> Color.Yellow Then Labelbox.BackColor = Color.Aqua
                        If Labelbox.Text = "" Then LastPosition -= 1 : Return True
                        If LastPosition > 1 Then
                            Labelstring = "Tb" + (LastPosition - 1).ToString
                            Labelbox = Controls(Labelstring)
                            If Labelbox.BackColor <> Color.Yellow Then Labelbox.BackColor = Color.White
                        End If
                        Labelstring = "Tb" + LastPosition.ToString
                        Labelbox = Controls(Labelstring)
                        While Labelbox.BackColor = Color.Yellow And LastPosition < 7
                            LastPosition += 1
                            Labelstring = "Tb" + LastPosition.ToString
                            Labelbox = Controls(Labelstring)
                            If Labelbox.BackColor <> Color.Yellow Then Labelbox.BackColor = Color.Aqua
                        End While
                    ' Same upward walk as B on the right list, without the LEmail shortcut.
                    Case Keys.Up, Keys.NumPad8
                        DoNothing = True
                        SetCursorPos(Left + (Tb1.Left - (PlT1.Width / 2)) + 8, Top + (Thuisploeg.Top + (Thuisploeg.Height / 2)) + Scorebord.TitlebarHeight - 8)
                        Dim OTop As Byte = 0
                        For a = 7 To 1 Step -1
                            Labelstring = "Tb" + a.ToString
                            Labelbox = Controls(Labelstring)
                            If Labelbox.BackColor <> Color.Yellow Then OTop = CByte(a)
                        Next
                        If LastPosition = 0 Then LastPosition = 2
                        If LastPosition < 2 Then
                            Bezoekers.BackColor = SelectColor
                            Thuisploeg.BackColor = ListColor
                            Bezoekers.ForeColor = Color.White
                            Thuisploeg.ForeColor = Color.Black
                            LeftList = False
                            Return True
                        End If

                        If LastPosition > 1 Then LastPosition -= 1
                        If LastPosition > 0 Then
                            Labelstring = "Tb" + LastPosition.ToString
                            Labelbox = Controls(Labelstring)
                            If Labelbox.BackColor <> Color.Yellow Then Labelbox.BackColor = Color.Aqua
                        End If
                        If LastPosition < OTop And LastPosition > 0 Then LastPosition = OTop : Return True
                        If LastPosition < 7 Then
                            LastPosition += 1
                            Labelstring = "Tb" + LastPosition.ToString
                            Labelbox = Controls(Labelstring)
                            If Labelbox.BackColor <> Color.Yellow Then Labelbox.BackColor = Color.White
                        End If
                        Labelstring = "Tb" + LastPosition.ToString
                        Labelbox = Controls(Labelstring)
                        Dim TrueOne As Boolean = False
                        While LastPosition > 1 And TrueOne = False
                            LastPosition -= 1
                            Labelstring = "Tb" + LastPosition.ToString
                            Labelbox = Controls(Labelstring)
                            If Labelbox.BackColor <> Color.Yellow Then
                                TrueOne = True
                                Labelbox.BackColor = Color.Aqua
                            End If
                        End While
                End Select
                ' Shared right-list exit: keys with no matching Case, and cases that end without a
                ' Return, leave the right list selected and are consumed.
                Bezoekers.BackColor = SelectColor
                Thuisploeg.BackColor = ListColor
                Bezoekers.ForeColor = Color.White
                Thuisploeg.ForeColor = Color.Black
                LeftList = False
                Return True
            End If

            ' Reached only with Email, WeekNummer or ThuisploegTBox focused, and Left in the
            ' latter two has already returned, so this is Left in an empty Email box. It goes back
            ' to the left list if any PlT has NColor, otherwise to the right list. ZALDEREN.Select
            ' takes focus off the text box, which list navigation requires.
            If Email.Text = "" And keyData = Keys.Left Then
                Dim end1 As Boolean = False : Dim end2 As Boolean = False
                For a = 1 To 7
                    Dim labelstring2 As String = "PlT" + a.ToString
                    If Controls(labelstring2).BackColor = NColor Then end1 = True
                    Labelstring = "PlB" + a.ToString
                    Labelbox = Controls(Labelstring)
                    If Labelbox.BackColor = NColor Then end2 = True
                Next
                If end1 Then
                    Bezoekers.BackColor = ListColor
                    Thuisploeg.BackColor = SelectColor
                    Bezoekers.ForeColor = Color.Black
                    Thuisploeg.ForeColor = Color.White
                    SetCursorPos(Left + (Ts1.Left - (PlT1.Width / 2)) + 8, Top + (Thuisploeg.Top + (Thuisploeg.Height / 2)) + Scorebord.TitlebarHeight - 8)
                    ZALDEREN.Select()
                    LeftList = True
                    Return True
                Else
                    Bezoekers.BackColor = SelectColor
                    Thuisploeg.BackColor = ListColor
                    Bezoekers.ForeColor = Color.White
                    Thuisploeg.ForeColor = Color.Black
                    SetCursorPos(Left + (Tb1.Left - (PlT1.Width / 2)) + 8, Top + (Thuisploeg.Top + (Thuisploeg.Height / 2)) + Scorebord.TitlebarHeight - 8)
                    ZALDEREN.Select()
                    LeftList = False
                    Return True
                End If
            End If
            ' Enter (Keys.Return has the same value) in the greyed, focused Email box, after both
            ' lists are numbered, dims both headers and clicks OkayButton. No Return follows, so
            ' the function ends with False and the key is not marked handled.
            If NumbersSet And NumbersSetB And Email.BackColor = Color.LightGray And Email.Focused = True And keyData = Keys.Return Then
                Bezoekers.BackColor = ListColor
                Thuisploeg.BackColor = ListColor
                Bezoekers.ForeColor = Color.Black
                Thuisploeg.ForeColor = Color.Black
                OkayButton.PerformClick()
            End If
        Catch

        End Try
    End Function
End Class
