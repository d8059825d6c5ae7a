' Drives the hover and keyboard behaviour of Dialog18's two seven-row team lists: the home list
' Ts1 to Ts7, each paired with a PlT control, and the visitor list Tb1 to Tb7, paired with PlB
' controls. It also handles the Thuisploeg and Bezoekers headers and the WeekNummer,
' ThuisploegTBox and Email text boxes. Back colours carry the state: Aqua marks the hovered row,
' Yellow marks a row the mouse handlers leave as it is, White is neutral, and a LightGray Email
' box blocks the row and header entry highlights. Every mouse handler first returns when
' MouseEnterBlock is set, and the entry handlers also need DataFromServerOkay. Row handlers record
' the row in LastPosition (1 to 7, with 0 meaning none) and the side in LeftList and lastListLeft,
' which the header, Email and ThuisploegTBox handlers also set. The header entry and leave
' handlers work together through the DoNothing, DoSomething, NoRemoveR, OutOfThuisploeg and
' OutOfBezoekers flags.
Imports System.Drawing.Printing
Imports Newtonsoft.Json
Imports WinSCP

Imports System.Printing
Imports System.Printing.LocalPrintServer
Imports System.Net.Mail

Partial Public Class Dialog18
    Inherits Form

    ''' <summary>
    ''' Handles three keys for the week field: F1 opens the Help dialog, Backspace deletes the
    ''' character before the caret by hand, and Enter hands off to WeekOphalen instead of inserting
    ''' a line break.
    ''' </summary>
    Private Sub WeekNummer_KeyDown(sender As Object, e As KeyEventArgs) Handles WeekNummer.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' TopMost is dropped so the modal Help window can appear above this form. After Help
            ' closes and is disposed, TopMost is switched on and then off, with DoEvents in
            ' between. This pulls the form back to the front once pending messages have run, then
            ' leaves it as an ordinary window again.
            Me.TopMost = False
            Help.ShowDialog()
            Help.Dispose()
            Application.DoEvents()
            Me.TopMost = True
            Application.DoEvents()
            Me.TopMost = False
        End If
        If e.KeyCode = Keys.Back Then
            ' The caret index is saved first because assigning .Text below moves the caret.
            ' Position is a Byte, so this assignment only succeeds while the caret sits before
            ' index 256.
            Dim Position As Byte = WeekNummer.SelectionStart
            With WeekNummer
                If .SelectionStart > 0 Then
                    ' Mid is 1-based, so the left part keeps the first SelectionStart-1 characters
                    ' and the right part starts at the character just after the caret. Example:
                    ' Text "1234" with the caret at 2 gives "1" + "34" = "134", which removes the
                    ' 2, and the caret is put back at 1. With the caret at 0 nothing changes.
                    .Text = Mid(.Text, 1, .SelectionStart - 1) + Mid(.Text, .SelectionStart + 1, Len(.Text))
                    .SelectionStart = Position - 1
                End If
            End With
        End If
        If e.KeyCode = Keys.Enter Then
            ' SuppressKeyPress stops the Enter character from reaching the text box, so no beep or
            ' line break occurs. The follow-up work is started through WeekOphalen rather than
            ' done inside this key event.
            e.SuppressKeyPress = True
            e.Handled = True
            WeekOphalen.Start()
        End If
    End Sub


    ''' <summary>
    ''' On Enter, the team-name box either sends the user to WeekNummer, when a name is typed but no
    ''' week is, or parks the mouse pointer over the first home row and makes sure a home row is
    ''' highlighted. Any other key marks the team name as changed.
    ''' </summary>
    Private Sub ThuisploegTBox_KeyDown(sender As Object, e As KeyEventArgs) Handles ThuisploegTBox.KeyDown
        If e.KeyCode = Keys.F1 Then
            Me.TopMost = False
            Help.ShowDialog()
            Help.Dispose()
            Application.DoEvents()
            Me.TopMost = True
            Application.DoEvents()
            Me.TopMost = False
            ' Exit Sub keeps F1 from falling through to the Else branch below, so pressing F1 does
            ' not set PloegNaamchanged.
            Exit Sub
        End If
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            e.SuppressKeyPress = True
            ' The jump to WeekNummer only happens when the name has text and the week is empty. In
            ' every other case focus leaves this box through the steps below.
            If ThuisploegTBox.Text <> "" And WeekNummer.Text = "" Then
                WeekNummer.Select()
                Exit Sub
            End If
            ' SetCursorPos takes screen coordinates, so the form's Left and Top are added to
            ' control offsets. X lands half a PlT1 width left of Ts1, plus 8. Y is the vertical
            ' centre of Thuisploeg, shifted by the title bar height minus 8. Example: Me.Left 100,
            ' Ts1.Left 40 and PlT1.Width 30 give X = 100 + 40 - 15 + 8 = 133. The divisions yield
            ' Double, hence CInt.
            SetCursorPos(CInt(Me.Left + Ts1.Left - PlT1.Width / 2 + 8), CInt(Me.Top + Thuisploeg.Top + Thuisploeg.Height / 2 + Scorebord.TitlebarHeight - 8))
            ' Focus moves off the text box to ZALDEREN.
            ZALDEREN.Select()
            ' Scans the home rows through the shared Labelstring and Labelbox fields. If no row is
            ' Aqua yet, Ts1 is highlighted and LastPosition is set to 1, so highlight and position
            ' both point at the first home row. This path does not test Ts1 for Yellow or empty
            ' text.
            Dim Check As Boolean = False
            For i As Integer = 1 To 7
                Labelstring = "Ts" & i
                ' Controls(name) searches only the form's direct children. Ts1 to Ts7 must resolve
                ' there, because a name that is not found leaves Labelbox Nothing and the
                ' BackColor read would throw.
                Labelbox = Me.Controls(Labelstring)
                If Labelbox.BackColor = Color.Aqua Then
                    Check = True
                End If
            Next
            If Check = False Then
                Ts1.BackColor = Color.Aqua
                LastPosition = 1
            End If
        Else
            ' Any key other than F1 and Enter, including arrows and Backspace, sets
            ' PloegNaamchanged.
            PloegNaamchanged = True
        End If
    End Sub

    ''' <summary>
    ''' Enter's own KeyPress is already suppressed in KeyDown, so this handler only sees a character
    ''' 13 that comes from other key combinations.
    ''' </summary>
    Private Sub ThuisploegTBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ThuisploegTBox.KeyPress
        If Asc(e.KeyChar) = 13 Then
            e.Handled = True  'prevents 'ding' sound
        End If
    End Sub

    ''' <summary>
    ''' Email's F1 shows Help like the other fields. Enter is only marked Handled, not suppressed,
    ''' so its KeyPress still fires and Email_KeyPress swallows the carriage return.
    ''' </summary>
    Private Sub Email_keyDown(sender As Object, e As KeyEventArgs) Handles Email.KeyDown
        If e.KeyCode = Keys.F1 Then
            Me.TopMost = False
            Help.ShowDialog()
            Help.Dispose()
            'to avoid main form drawing before Dialog
            Application.DoEvents()
            Me.TopMost = True
            Application.DoEvents()
            Me.TopMost = False
            Exit Sub
        End If
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
        End If
    End Sub
    Private Sub Email_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Email.KeyPress
        If Asc(e.KeyChar) = 13 Then
            e.Handled = True  'prevents 'ding' sound
        End If
    End Sub

    ''' <summary>
    ''' Returns every Aqua row of the visitor list (Tb1 to Tb7) to White. Yellow and other colours
    ''' are left alone, so this can run on every hover without disturbing held rows.
    ''' </summary>
    Private Sub ResetRColor()
        For i As Integer = 1 To 7
            Labelstring = "Tb" & i
            Labelbox = Me.Controls.Item(Labelstring)
            Dim LastLabelString = "Tb" & i
            Dim LastLabel = Me.Controls.Item(LastLabelString)
            If Labelbox.BackColor = Color.Aqua Then
                Labelbox.BackColor = Color.White
            End If
            If LastLabel.BackColor = Color.Aqua Then
                Labelbox.BackColor = Color.White
            End If
        Next
    End Sub

    ''' <summary>
    ''' Entering the bare form surface clears the row position, except straight after the pointer
    ''' has left the Thuisploeg or Bezoekers header, in which case LastPosition is kept for that one
    ''' crossing. Both Out flags are then cleared, so the next entry resets normally.
    ''' </summary>
    Private Sub Me_MouseEnter(sender As Object, e As EventArgs) Handles Me.MouseEnter
        If MouseEnterBlock Then
            Exit Sub
        End If
        If OutOfThuisploeg = False And OutOfBezoekers = False Then
            LastPosition = 0
        End If
        OutOfThuisploeg = False
        OutOfBezoekers = False
    End Sub

    ''' <summary>
    ''' Hovering the home header selects the home side without choosing a row. The headers swap
    ''' SelectColor and ListColor, LastPosition drops to 0, and every Aqua row in both lists turns
    ''' White. The update is skipped while DoNothing is set, before server data is okay, or while
    ''' Email is LightGray.
    ''' </summary>
    Private Sub ThuisPloeg_MouseEnter(sender As Object, e As EventArgs) Handles Thuisploeg.MouseEnter
        If MouseEnterBlock Then
            Exit Sub
        End If
        ' Clearing DoSomething here means the next header MouseLeave will clear DoNothing.
        DoSomething = False
        If DoNothing = False Then
            If DataFromServerOkay Then
                If Email.BackColor <> Color.LightGray Then
                    Bezoekers.BackColor = ListColor
                    Thuisploeg.BackColor = SelectColor
                    Thuisploeg.ForeColor = Color.White
                    Bezoekers.ForeColor = Color.Black
                    LeftList = True
                    LastPosition = 0
                    For i As Integer = 1 To 7
                        ' Controls.Item matches names without regard to case, so "ts" & i finds
                        ' Ts1 to Ts7.
                        Dim LastLabelString As String = "ts" & i
                        Dim LastLabel = Me.Controls.Item(LastLabelString)
                        If LastLabel.BackColor = Color.Aqua Then
                            LastLabel.BackColor = Color.White
                        End If
                        Labelstring = "Tb" & i
                        Labelbox = Me.Controls.Item(Labelstring)
                        If Labelbox.BackColor = Color.Aqua Then
                            Labelbox.BackColor = Color.White
                        End If
                        ' Windows Forms only reads StartPosition when the form is shown, so this
                        ' assignment does not move the visible form.
                        If Labelbox.BackColor = Color.Yellow Then
                            StartPosition = FormStartPosition.CenterScreen
                        End If
                    Next
                End If
            End If
        End If
        ' DoNothing is cleared whatever happened above, so a caller that sets it suppresses at
        ' most one header hover.
        DoNothing = False
    End Sub
    ''' <summary>
    ''' Makes the same selection as the home header, but for the visitor side, with one extra gate.
    ''' NoRemoveR is set when the pointer leaves Bezoekers and cleared by leaving Thuisploeg or
    ''' Email. While it is set, re-entering Bezoekers does nothing until one of those leaves has
    ''' run.
    ''' </summary>
    Private Sub Bezoekers_MouseEnter(sender As Object, e As EventArgs) Handles Bezoekers.MouseEnter
        If MouseEnterBlock Then
            Exit Sub
        End If
        DoSomething = False
        If NoRemoveR = False Then
            If DoNothing = False Then
                If DataFromServerOkay Then
                    If Email.BackColor <> Color.LightGray Then
                        Bezoekers.BackColor = SelectColor
                        Thuisploeg.BackColor = ListColor
                        Bezoekers.ForeColor = Color.White
                        Thuisploeg.ForeColor = Color.Black
                        LeftList = False
                        LastPosition = 0
                        For i As Integer = 1 To 7
                            Dim LastLabelString As String = "ts" & i
                            Dim LastLabel = Me.Controls.Item(LastLabelString)
                            If LastLabel.BackColor = Color.Aqua Then
                                LastLabel.BackColor = Color.White
                            End If
                            Labelstring = "Tb" & i
                            Labelbox = Me.Controls.Item(Labelstring)
                            If Labelbox.BackColor = Color.Aqua Then
                                Labelbox.BackColor = Color.White
                            End If
                            If Labelbox.BackColor = Color.Yellow Then
                                StartPosition = FormStartPosition.CenterScreen
                            End If
                        Next
                    End If
                End If
            End If
        End If
        ' As in ThuisPloeg_MouseEnter, DoNothing is consumed even when a gate skipped the update.
        DoNothing = False
    End Sub

    ''' <summary>
    ''' Leaving a header keeps DoNothing only when DoSomething was set again after the last header
    ''' entry. OutOfBezoekers then tells Me_MouseEnter to keep LastPosition.
    ''' </summary>
    Private Sub Bezoekers_MouseLeave(sender As Object, e As EventArgs) Handles Bezoekers.MouseLeave
        If MouseEnterBlock Then
            Exit Sub
        End If
        If DoSomething = False Then
            DoNothing = False
        End If
        NoRemoveR = True
        OutOfBezoekers = True
    End Sub
    ''' <summary>
    ''' Leaving the home header clears NoRemoveR, which re-arms Bezoekers_MouseEnter, and sets
    ''' OutOfThuisploeg for Me_MouseEnter.
    ''' </summary>
    Private Sub Thuisploeg_MouseLeave(sender As Object, e As EventArgs) Handles Thuisploeg.MouseLeave
        If MouseEnterBlock Then
            Exit Sub
        End If
        If DoSomething = False Then
            DoNothing = False
        End If
        NoRemoveR = False
        OutOfThuisploeg = True
    End Sub

    ''' <summary>
    ''' Leaving the Email box resets the hover state: both lists lose their Aqua rows, LastPosition
    ''' goes to 0, and the header flags NoRemoveR and DoNothing are cleared. This handler is not
    ''' gated by the LightGray check.
    ''' </summary>
    Private Sub Email_MouseLeave(sender As Object, e As EventArgs) Handles Email.MouseLeave
        If MouseEnterBlock Then
            Exit Sub
        End If
        LastPosition = 0
        For i As Integer = 1 To 7
            Dim LastLabelString As String = "ts" & i
            Dim LastLabel = Me.Controls.Item(LastLabelString)
            If LastLabel.BackColor = Color.Aqua Then
                LastLabel.BackColor = Color.White
            End If
            ' Unlike the header handlers, this loop also runs the Yellow test on the home rows.
            If LastLabel.BackColor = Color.Yellow Then
                StartPosition = FormStartPosition.CenterScreen
            End If
            Labelstring = "Tb" & i
            Labelbox = Me.Controls.Item(Labelstring)
            If Labelbox.BackColor = Color.Aqua Then
                Labelbox.BackColor = Color.White
            End If
            If Labelbox.BackColor = Color.Yellow Then
                StartPosition = FormStartPosition.CenterScreen
            End If
        Next
        ' Focus goes to ZALDEREN only when no text is selected, so a selection being made in Email
        ' keeps the focus.
        If Email.SelectionLength < 1 Then
            ZALDEREN.Select()
        End If
        NoRemoveR = False
        DoNothing = False
        ' Email stays LightGray, and so keeps row and header hovering blocked, only while both
        ' NumbersSet and NumbersSetB are True. If either is False, the box is whitened and
        ' hovering works again.
        If NumbersSet = False Or NumbersSetB = False Then
            Email.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Hovering a home row runs the three gates first. It then clears all Aqua in both lists, shows
    ''' the home header as selected, and turns Ts1 Aqua unless it is Yellow or has no text.
    ''' LastPosition records the row even when nothing was highlighted.
    ''' </summary>
    Private Sub Ts1_MouseEnter(sender As Object, e As EventArgs) Handles Ts1.MouseEnter
        If MouseEnterBlock Then
            Exit Sub
        End If
        If DataFromServerOkay = False Then
            Exit Sub
        End If
        If Email.BackColor = Color.LightGray Then
            Exit Sub
        End If
        ResetRColor()
        ResetLColor()
        Bezoekers.BackColor = ListColor
        Thuisploeg.BackColor = SelectColor
        Thuisploeg.ForeColor = Color.White
        Bezoekers.ForeColor = Color.Black
        LeftList = True
        ' The empty Then branch leaves a row without text uncoloured, so only rows with text get
        ' Aqua.
        If Ts1.BackColor <> Color.Yellow Then
            If Ts1.Text = "" Then
            Else
                Ts1.BackColor = Color.Aqua
            End If
        End If
        LastPosition = 1
        ' lastListLeft is False for home rows and True for visitor rows, the opposite of the
        ' LeftList value set above.
        lastListLeft = False
    End Sub

    ''' <summary>
    ''' PlT1 is a second hover target for the same row. It runs the identical steps and highlights
    ''' Ts1, not itself, so hovering either control gives the same single row highlight.
    ''' </summary>
    Private Sub PlT1_MouseEnter(sender As Object, e As EventArgs) Handles PlT1.MouseEnter
        If MouseEnterBlock Then
            Exit Sub
        End If
        If DataFromServerOkay = False Then
            Exit Sub
        End If
        If Email.BackColor = Color.LightGray Then
            Exit Sub
        End If
        ResetRColor()
        ResetLColor()
        Bezoekers.BackColor = ListColor
        Thuisploeg.BackColor = SelectColor
        Thuisploeg.ForeColor = Color.White
        Bezoekers.ForeColor = Color.Black
        LeftList = True
        If Ts1.BackColor <> Color.Yellow Then
            If Ts1.Text = "" Then
            Else
                Ts1.BackColor = Color.Aqua
            End If
        End If
        LastPosition = 1
        lastListLeft = False
    End Sub
    ''' <summary>
    ''' Leaving the row turns Aqua back to White, while a Yellow row keeps its colour. Every row
    ''' leave handler follows this rule.
    ''' </summary>
    Private Sub Ts1_MouseLeave(sender As Object, e As EventArgs) Handles Ts1.MouseLeave
        If MouseEnterBlock Then
            Exit Sub
        End If
        If Ts1.BackColor = Color.Yellow Then
        Else
            Ts1.BackColor = Color.White
        End If
    End Sub
    ''' <summary>
    ''' Mirrors Ts1_MouseLeave, so the Ts1 and PlT1 pair behaves as one hover area.
    ''' </summary>
    Private Sub PlT1_MouseLeave(sender As Object, e As EventArgs) Handles PlT1.MouseLeave
        If MouseEnterBlock Then
            Exit Sub
        End If
        If Ts1.BackColor = Color.Yellow Then
        Else
            Ts1.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Both reset routines run before the highlight, so after any row entry handler at most one row
    ''' across both lists is Aqua.
    ''' </summary>
    Private Sub Ts2_MouseEnter(sender As Object, e As EventArgs) Handles Ts2.MouseEnter
        If MouseEnterBlock Then
            Exit Sub
        End If
        If DataFromServerOkay = False Then
            Exit Sub
        End If
        If Email.BackColor = Color.LightGray Then
            Exit Sub
        End If
        ResetRColor()
        ResetLColor()
        Bezoekers.BackColor = ListColor
        Thuisploeg.BackColor = SelectColor
        Thuisploeg.ForeColor = Color.White
        Bezoekers.ForeColor = Color.Black
        LeftList = True
        If Ts2.BackColor <> Color.Yellow Then
            If Ts2.Text = "" Then
            Else
                Ts2.BackColor = Color.Aqua
            End If
        End If
        LastPosition = 2
        lastListLeft = False
    End Sub
    ''' <summary>
    ''' PlT2 drives row 2 in the same way that PlT1 drives row 1.
    ''' </summary>
    Private Sub PlT2_MouseEnter(sender As Object, e As EventArgs) Handles PlT2.MouseEnter
        If MouseEnterBlock Then
            Exit Sub
        End If
        If DataFromServerOkay = False Then
            Exit Sub
        End If
        If Email.BackColor = Color.LightGray Then
            Exit Sub
        End If
        ResetRColor()
        ResetLColor()
        Bezoekers.BackColor = ListColor
        Thuisploeg.BackColor = SelectColor
        Thuisploeg.ForeColor = Color.White
        Bezoekers.ForeColor = Color.Black
        LeftList = True
        If Ts2.BackColor <> Color.Yellow Then
            If Ts2.Text = "" Then
            Else
                Ts2.BackColor = Color.Aqua
            End If
        End If
        LastPosition = 2
        lastListLeft = False
    End Sub
    Private Sub Ts2_MouseLeave(sender As Object, e As EventArgs) Handles Ts2.MouseLeave
        If MouseEnterBlock Then
            Exit Sub
        End If
        If Ts2.BackColor = Color.Yellow Then
        Else
            Ts2.BackColor = Color.White
        End If
    End Sub
    Private Sub PlT2_MouseLeave(sender As Object, e As EventArgs) Handles PlT2.MouseLeave
        If MouseEnterBlock Then
            Exit Sub
        End If
        If Ts2.BackColor = Color.Yellow Then
        Else
            Ts2.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Example: with Ts3 Yellow and Tb5 Aqua, entering Ts3 whitens Tb5, leaves Ts3 Yellow, and
    ''' still sets LastPosition to 3.
    ''' </summary>
    Private Sub Ts3_MouseEnter(sender As Object, e As EventArgs) Handles Ts3.MouseEnter
        If MouseEnterBlock Then
            Exit Sub
        End If
        If DataFromServerOkay = False Then
            Exit Sub
        End If
        If Email.BackColor = Color.LightGray Then
            Exit Sub
        End If
        ResetRColor()
        ResetLColor()
        Bezoekers.BackColor = ListColor
        Thuisploeg.BackColor = SelectColor
        Thuisploeg.ForeColor = Color.White
        Bezoekers.ForeColor = Color.Black
        LeftList = True
        If Ts3.BackColor <> Color.Yellow Then
            If Ts3.Text = "" Then
            Else
                Ts3.BackColor = Color.Aqua
            End If
        End If
        LastPosition = 3
        lastListLeft = False
    End Sub
    Private Sub PlT3_MouseEnter(sender As Object, e As EventArgs) Handles PlT3.MouseEnter
        If MouseEnterBlock Then
            Exit Sub
        End If
        If DataFromServerOkay = False Then
            Exit Sub
        End If
        If Email.BackColor = Color.LightGray Then
            Exit Sub
        End If
        ResetRColor()
        ResetLColor()
        Bezoekers.BackColor = ListColor
        Thuisploeg.BackColor = SelectColor
        Thuisploeg.ForeColor = Color.White
        Bezoekers.ForeColor = Color.Black
        LeftList = True
        If Ts3.BackColor <> Color.Yellow Then
            If Ts3.Text = "" Then
            Else
                Ts3.BackColor = Color.Aqua
            End If
        End If
        LastPosition = 3
        lastListLeft = False
    End Sub
    Private Sub Ts3_MouseLeave(sender As Object, e As EventArgs) Handles Ts3.MouseLeave
        If MouseEnterBlock Then
            Exit Sub
        End If
        If Ts3.BackColor = Color.Yellow Then
        Else
            Ts3.BackColor = Color.White
        End If
    End Sub
    Private Sub PlT3_MouseLeave(sender As Object, e As EventArgs) Handles PlT3.MouseLeave
        If MouseEnterBlock Then
            Exit Sub
        End If
        If Ts3.BackColor = Color.Yellow Then
        Else
            Ts3.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' An empty Ts4 stays White while LastPosition still becomes 4, so for rows without text the
    ''' position and the highlight can differ.
    ''' </summary>
    Private Sub Ts4_MouseEnter(sender As Object, e As EventArgs) Handles Ts4.MouseEnter
        If MouseEnterBlock Then
            Exit Sub
        End If
        If DataFromServerOkay = False Then
            Exit Sub
        End If
        If Email.BackColor = Color.LightGray Then
            Exit Sub
        End If
        ResetRColor()
        ResetLColor()
        Bezoekers.BackColor = ListColor
        Thuisploeg.BackColor = SelectColor
        Thuisploeg.ForeColor = Color.White
        Bezoekers.ForeColor = Color.Black
        LeftList = True
        If Ts4.BackColor <> Color.Yellow Then
            If Ts4.Text = "" Then
            Else
                Ts4.BackColor = Color.Aqua
            End If
        End If
        LastPosition = 4
        lastListLeft = False
    End Sub
    Private Sub PlT4_MouseEnter(sender As Object, e As EventArgs) Handles PlT4.MouseEnter
        If MouseEnterBlock Then
            Exit Sub
        End If
        If DataFromServerOkay = False Then
            Exit Sub
        End If
        If Email.BackColor = Color.LightGray Then
            Exit Sub
        End If
        ResetRColor()
        ResetLColor()
        Bezoekers.BackColor = ListColor
        Thuisploeg.BackColor = SelectColor
        Thuisploeg.ForeColor = Color.White
        Bezoekers.ForeColor = Color.Black
        LeftList = True
        If Ts4.BackColor <> Color.Yellow Then
            If Ts4.Text = "" Then
            Else
                Ts4.BackColor = Color.Aqua
            End If
        End If
        LastPosition = 4
        lastListLeft = False
    End Sub
    Private Sub Ts4_MouseLeave(sender As Object, e As EventArgs) Handles Ts4.MouseLeave
        If MouseEnterBlock Then
            Exit Sub
        End If
        If Ts4.BackColor = Color.Yellow Then
        Else
            Ts4.BackColor = Color.White
        End If
    End Sub
    Private Sub PlT4_MouseLeave(sender As Object, e As EventArgs) Handles PlT4.MouseLeave
        If MouseEnterBlock Then
            Exit Sub
        End If
        If Ts4.BackColor = Color.Yellow Then
        Else
            Ts4.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Like every row entry, this returns before touching any colour when MouseEnterBlock is set,
    ''' server data is not okay, or Email is LightGray.
    ''' </summary>
    Private Sub Ts5_MouseEnter(sender As Object, e As EventArgs) Handles Ts5.MouseEnter
        If MouseEnterBlock Then
            Exit Sub
        End If
        If DataFromServerOkay = False Then
            Exit Sub
        End If
        If Email.BackColor = Color.LightGray Then
            Exit Sub
        End If
        ResetRColor()
        ResetLColor()
        Bezoekers.BackColor = ListColor
        Thuisploeg.BackColor = SelectColor
        Thuisploeg.ForeColor = Color.White
        Bezoekers.ForeColor = Color.Black
        LeftList = True
        If Ts5.BackColor <> Color.Yellow Then
            If Ts5.Text = "" Then
            Else
                Ts5.BackColor = Color.Aqua
            End If
        End If
        LastPosition = 5
        lastListLeft = False
    End Sub
    Private Sub PlT5_MouseEnter(sender As Object, e As EventArgs) Handles PlT5.MouseEnter
        If MouseEnterBlock Then
            Exit Sub
        End If
        If DataFromServerOkay = False Then
            Exit Sub
        End If
        If Email.BackColor = Color.LightGray Then
            Exit Sub
        End If
        ResetRColor()
        ResetLColor()
        Bezoekers.BackColor = ListColor
        Thuisploeg.BackColor = SelectColor
        Thuisploeg.ForeColor = Color.White
        Bezoekers.ForeColor = Color.Black
        LeftList = True
        If Ts5.BackColor <> Color.Yellow Then
            If Ts5.Text = "" Then
            Else
                Ts5.BackColor = Color.Aqua
            End If
        End If
        LastPosition = 5
        lastListLeft = False
    End Sub
    Private Sub Ts5_MouseLeave(sender As Object, e As EventArgs) Handles Ts5.MouseLeave
        If MouseEnterBlock Then
            Exit Sub
        End If
        If Ts5.BackColor = Color.Yellow Then
        Else
            Ts5.BackColor = Color.White
        End If
    End Sub
    Private Sub PlT5_MouseLeave(sender As Object, e As EventArgs) Handles PlT5.MouseLeave
        If MouseEnterBlock Then
            Exit Sub
        End If
        If Ts5.BackColor = Color.Yellow Then
        Else
            Ts5.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' The header recolouring repeats on every row entry, so moving between rows of the same list
    ''' rewrites the same header colours each time.
    ''' </summary>
    Private Sub Ts6_MouseEnter(sender As Object, e As EventArgs) Handles Ts6.MouseEnter
        If MouseEnterBlock Then
            Exit Sub
        End If
        If DataFromServerOkay = False Then
            Exit Sub
        End If
        If Email.BackColor = Color.LightGray Then
            Exit Sub
        End If
        ResetRColor()
        ResetLColor()
        Bezoekers.BackColor = ListColor
        Thuisploeg.BackColor = SelectColor
        Thuisploeg.ForeColor = Color.White
        Bezoekers.ForeColor = Color.Black
        LeftList = True
        If Ts6.BackColor <> Color.Yellow Then
            If Ts6.Text = "" Then
            Else
                Ts6.BackColor = Color.Aqua
            End If
        End If
        LastPosition = 6
        lastListLeft = False
    End Sub
    Private Sub PlT6_MouseEnter(sender As Object, e As EventArgs) Handles PlT6.MouseEnter
        If MouseEnterBlock Then
            Exit Sub
        End If
        If DataFromServerOkay = False Then
            Exit Sub
        End If
        If Email.BackColor = Color.LightGray Then
            Exit Sub
        End If
        ResetRColor()
        ResetLColor()
        Bezoekers.BackColor = ListColor
        Thuisploeg.BackColor = SelectColor
        Thuisploeg.ForeColor = Color.White
        Bezoekers.ForeColor = Color.Black
        LeftList = True
        If Ts6.BackColor <> Color.Yellow Then
            If Ts6.Text = "" Then
            Else
                Ts6.BackColor = Color.Aqua
            End If
        End If
        LastPosition = 6
        lastListLeft = False
    End Sub
    Private Sub Ts6_MouseLeave(sender As Object, e As EventArgs) Handles Ts6.MouseLeave
        If MouseEnterBlock Then
            Exit Sub
        End If
        If Ts6.BackColor = Color.Yellow Then
        Else
            Ts6.BackColor = Color.White
        End If
    End Sub
    Private Sub PlT6_MouseLeave(sender As Object, e As EventArgs) Handles PlT6.MouseLeave
        If MouseEnterBlock Then
            Exit Sub
        End If
        If Ts6.BackColor = Color.Yellow Then
        Else
            Ts6.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Ts7 is the last home row; the index loops in this file all run 1 To 7 to match.
    ''' </summary>
    Private Sub Ts7_MouseEnter(sender As Object, e As EventArgs) Handles Ts7.MouseEnter
        If MouseEnterBlock Then
            Exit Sub
        End If
        If DataFromServerOkay = False Then
            Exit Sub
        End If
        If Email.BackColor = Color.LightGray Then
            Exit Sub
        End If
        ResetRColor()
        ResetLColor()
        Bezoekers.BackColor = ListColor
        Thuisploeg.BackColor = SelectColor
        Thuisploeg.ForeColor = Color.White
        Bezoekers.ForeColor = Color.Black
        LeftList = True
        If Ts7.BackColor <> Color.Yellow Then
            If Ts7.Text = "" Then
            Else
                Ts7.BackColor = Color.Aqua
            End If
        End If
        LastPosition = 7
        lastListLeft = False
    End Sub
    Private Sub PlT7_MouseEnter(sender As Object, e As EventArgs) Handles PlT7.MouseEnter
        If MouseEnterBlock Then
            Exit Sub
        End If
        If DataFromServerOkay = False Then
            Exit Sub
        End If
        If Email.BackColor = Color.LightGray Then
            Exit Sub
        End If
        ResetRColor()
        ResetLColor()
        Bezoekers.BackColor = ListColor
        Thuisploeg.BackColor = SelectColor
        Thuisploeg.ForeColor = Color.White
        Bezoekers.ForeColor = Color.Black
        LeftList = True
        If Ts7.BackColor <> Color.Yellow Then
            If Ts7.Text = "" Then
            Else
                Ts7.BackColor = Color.Aqua
            End If
        End If
        LastPosition = 7
        lastListLeft = False
    End Sub
    Private Sub Ts7_MouseLeave(sender As Object, e As EventArgs) Handles Ts7.MouseLeave
        If MouseEnterBlock Then
            Exit Sub
        End If
        If Ts7.BackColor = Color.Yellow Then
        Else
            Ts7.BackColor = Color.White
        End If
    End Sub
    Private Sub PlT7_MouseLeave(sender As Object, e As EventArgs) Handles PlT7.MouseLeave
        If MouseEnterBlock Then
            Exit Sub
        End If
        If Ts7.BackColor = Color.Yellow Then
        Else
            Ts7.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Counterpart of ResetRColor for the home list: any Aqua among Ts1 to Ts7 becomes White and
    ''' other colours stay. As a side effect, the shared Labelstring and Labelbox fields are
    ''' overwritten.
    ''' </summary>
    Private Sub ResetLColor()
        For i As Integer = 1 To 7
            Labelstring = "Ts" & i
            Labelbox = Me.Controls.Item(Labelstring)
            If Labelbox.BackColor = Color.Aqua Then
                Labelbox.BackColor = Color.White
            End If
        Next
    End Sub

    ''' <summary>
    ''' Hovering a visitor row mirrors the home rows with the sides swapped. Bezoekers gets
    ''' SelectColor and white text, LeftList becomes False and lastListLeft True, and Tb1 turns Aqua
    ''' only if it has text and is not Yellow.
    ''' </summary>
    Private Sub Tb1_MouseEnter(sender As Object, e As EventArgs) Handles Tb1.MouseEnter
        If MouseEnterBlock Then
            Exit Sub
        End If
        If DataFromServerOkay = False Then
            Exit Sub
        End If
        If Email.BackColor = Color.LightGray Then
            Exit Sub
        End If
        ResetRColor()
        ResetLColor()
        Bezoekers.BackColor = SelectColor
        Thuisploeg.BackColor = ListColor
        Bezoekers.ForeColor = Color.White
        Thuisploeg.ForeColor = Color.Black
        LeftList = False
        If Tb1.BackColor <> Color.Yellow Then
            If Tb1.Text = "" Then
            Else
                Tb1.BackColor = Color.Aqua
            End If
        End If
        LastPosition = 1
        lastListLeft = True
    End Sub
    ''' <summary>
    ''' PlB1 is Tb1's second hover target and highlights Tb1, not itself.
    ''' </summary>
    Private Sub PlB1_MouseEnter(sender As Object, e As EventArgs) Handles PlB1.MouseEnter
        If MouseEnterBlock Then
            Exit Sub
        End If
        If DataFromServerOkay = False Then
            Exit Sub
        End If
        If Email.BackColor = Color.LightGray Then
            Exit Sub
        End If
        ResetRColor()
        ResetLColor()
        Bezoekers.BackColor = SelectColor
        Thuisploeg.BackColor = ListColor
        Bezoekers.ForeColor = Color.White
        Thuisploeg.ForeColor = Color.Black
        LeftList = False
        If Tb1.BackColor <> Color.Yellow Then
            If Tb1.Text = "" Then
            Else
                Tb1.BackColor = Color.Aqua
            End If
        End If
        LastPosition = 1
        lastListLeft = True
    End Sub
    ''' <summary>
    ''' Leaving a visitor row whitens it unless it is Yellow.
    ''' </summary>
    Private Sub Tb1_MouseLeave(sender As Object, e As EventArgs) Handles Tb1.MouseLeave
        If MouseEnterBlock Then
            Exit Sub
        End If
        If Tb1.BackColor = Color.Yellow Then
        Else
            Tb1.BackColor = Color.White
        End If
    End Sub
    Private Sub PlB1_MouseLeave(sender As Object, e As EventArgs) Handles PlB1.MouseLeave
        If MouseEnterBlock Then
            Exit Sub
        End If
        If Tb1.BackColor = Color.Yellow Then
        Else
            Tb1.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Example: with Tb2 holding text and Ts6 Aqua, entering Tb2 whitens Ts6, makes Tb2 Aqua, sets
    ''' LastPosition to 2 and sets lastListLeft to True.
    ''' </summary>
    Private Sub Tb2_MouseEnter(sender As Object, e As EventArgs) Handles Tb2.MouseEnter
        If MouseEnterBlock Then
            Exit Sub
        End If
        If DataFromServerOkay = False Then
            Exit Sub
        End If
        If Email.BackColor = Color.LightGray Then
            Exit Sub
        End If
        ResetRColor()
        ResetLColor()
        Bezoekers.BackColor = SelectColor
        Thuisploeg.BackColor = ListColor
        Bezoekers.ForeColor = Color.White
        Thuisploeg.ForeColor = Color.Black
        LeftList = False
        If Tb2.BackColor <> Color.Yellow Then
            If Tb2.Text = "" Then
            Else
                Tb2.BackColor = Color.Aqua
            End If
        End If
        LastPosition = 2
        lastListLeft = True
    End Sub
    Private Sub PlB2_MouseEnter(sender As Object, e As EventArgs) Handles PlB2.MouseEnter
        If MouseEnterBlock Then
            Exit Sub
        End If
        If DataFromServerOkay = False Then
            Exit Sub
        End If
        If Email.BackColor = Color.LightGray Then
            Exit Sub
        End If
        ResetRColor()
        ResetLColor()
        Bezoekers.BackColor = SelectColor
        Thuisploeg.BackColor = ListColor
        Bezoekers.ForeColor = Color.White
        Thuisploeg.ForeColor = Color.Black
        LeftList = False
        If Tb2.BackColor <> Color.Yellow Then
            If Tb2.Text = "" Then
            Else
                Tb2.BackColor = Color.Aqua
            End If
        End If
        LastPosition = 2
        lastListLeft = True
    End Sub
    Private Sub Tb2_MouseLeave(sender As Object, e As EventArgs) Handles Tb2.MouseLeave
        If MouseEnterBlock Then
            Exit Sub
        End If
        If Tb2.BackColor = Color.Yellow Then
        Else
            Tb2.BackColor = Color.White
        End If
    End Sub
    Private Sub PlB2_MouseLeave(sender As Object, e As EventArgs) Handles PlB2.MouseLeave
        If MouseEnterBlock Then
            Exit Sub
        End If
        If Tb2.BackColor = Color.Yellow Then
        Else
            Tb2.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' As on the home side, an empty Tb3 is left uncoloured but still becomes the recorded
    ''' position.
    ''' </summary>
    Private Sub Tb3_MouseEnter(sender As Object, e As EventArgs) Handles Tb3.MouseEnter
        If MouseEnterBlock Then
            Exit Sub
        End If
        If DataFromServerOkay = False Then
            Exit Sub
        End If
        If Email.BackColor = Color.LightGray Then
            Exit Sub
        End If
        ResetRColor()
        ResetLColor()
        Bezoekers.BackColor = SelectColor
        Thuisploeg.BackColor = ListColor
        Bezoekers.ForeColor = Color.White
        Thuisploeg.ForeColor = Color.Black
        LeftList = False
        If Tb3.BackColor <> Color.Yellow Then
            If Tb3.Text = "" Then
            Else
                Tb3.BackColor = Color.Aqua
            End If
        End If
        LastPosition = 3
        lastListLeft = True
    End Sub
    Private Sub PlB3_MouseEnter(sender As Object, e As EventArgs) Handles PlB3.MouseEnter
        If MouseEnterBlock Then
            Exit Sub
        End If
        If DataFromServerOkay = False Then
            Exit Sub
        End If
        If Email.BackColor = Color.LightGray Then
            Exit Sub
        End If
        ResetRColor()
        ResetLColor()
        Bezoekers.BackColor = SelectColor
        Thuisploeg.BackColor = ListColor
        Bezoekers.ForeColor = Color.White
        Thuisploeg.ForeColor = Color.Black
        LeftList = False
        If Tb3.BackColor <> Color.Yellow Then
            If Tb3.Text = "" Then
            Else
                Tb3.BackColor = Color.Aqua
            End If
        End If
        LastPosition = 3
        lastListLeft = True
    End Sub
    ''' <summary>
    ''' Leaving Tb3 applies the same Yellow-preserving reset as the other rows.
    ''' </summary>
    Private Sub Tb3_MouseLeave(sender As Object, e As EventArgs) Handles Tb3.MouseLeave
        If MouseEnterBlock Then
            Exit Sub
        End If
        If Tb3.BackColor = Color.Yellow Then
        Else
            Tb3.BackColor = Color.White
        End If
    End Sub

End Class
