' Handles keyboard input for two sets of four numbered boxes on Form2: the SPT and SPB boxes take
' free text with capitalized words, and the TSPST and TSPSB boxes take digits only. Each number
' forms a group (SPTn, SPBn, TSPSTn, TSPSBn). A key in a text box calls LongTime when any of the
' other three boxes in its group is empty, MidTime when FieldHasNochars is set, and Shorttime
' otherwise. WinForms raises KeyDown before KeyPress for the same key, so flags set in the KeyDown
' handlers are already in place when KeyPress reads them. Each edit sets DataChanged, calls
' ResetButColor, adds the form as a message filter while MOff is False, and starts MouseOffTimer.
Option Strict Off

Imports System.Security.Permissions
Imports system
Imports Microsoft.VisualBasic
Imports System.Data.OleDb
Imports Newtonsoft.Json
Imports WinSCP
Imports System.Data.SqlClient
Imports System.Deployment.Application
Imports System.Management
Imports System.Printing
Imports System.Threading
Imports NAudio.Midi
Imports System.Drawing.Printing



Partial Public Class Form2
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter

    ''' <summary>
    ''' Sets the shared FieldHasNochars flag before SPT4_KeyPress reads it. The flag becomes True
    ''' only when the box is empty and is cleared only by Space. For example, typing 'a' then 'b'
    ''' into an empty box keeps it True for both keys, so both take MidTime; after a Space the next
    ''' letter takes Shorttime.
    ''' </summary>
    Private Sub SPT4_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles SPT4.KeyDown
        SPT4.Focus()
        If SPT4.Text = "" Then FieldHasNochars = True
        If e.KeyCode = Keys.Space Then FieldHasNochars = False
        ' Divide, Multiply and Subtract are the numeric keypad keys. These handlers only ever set
        ' BlockKeyUp to True.
        If e.KeyCode = Keys.Divide Or e.KeyCode = Keys.Multiply Or e.KeyCode = Keys.OemSemicolon Or e.KeyCode = Keys.Subtract Then
            BlockKeyUp = True
        End If
        ' Runs on every key down, before KeyPress may call LongTime or MidTime for the same key.
        Shorttime()

    End Sub
    ''' <summary>
    ''' FieldHasNochars is one field shared by every box. A key here can therefore change the timing
    ''' choice later made for a key in any other text box.
    ''' </summary>
    Private Sub SPB1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles SPB1.KeyDown
        SPB1.Focus()
        If SPB1.Text = "" Then FieldHasNochars = True
        If e.KeyCode = Keys.Space Then FieldHasNochars = False
        If e.KeyCode = Keys.Divide Or e.KeyCode = Keys.Multiply Or e.KeyCode = Keys.OemSemicolon Or e.KeyCode = Keys.Subtract Then BlockKeyUp = True
        Shorttime()
    End Sub
    ''' <summary>
    ''' Only the empty test can set the flag, so a box that already holds text leaves whatever value
    ''' a previous key left.
    ''' </summary>
    Private Sub SPB2_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles SPB2.KeyDown
        SPB2.Focus()
        If SPB2.Text = "" Then FieldHasNochars = True
        If e.KeyCode = Keys.Space Then FieldHasNochars = False
        If e.KeyCode = Keys.Divide Or e.KeyCode = Keys.Multiply Or e.KeyCode = Keys.OemSemicolon Or e.KeyCode = Keys.Subtract Then BlockKeyUp = True
        Shorttime()
    End Sub

    ''' <summary>
    ''' Keys.Subtract is the keypad minus only. The main-row minus is a different Keys value and
    ''' does not set BlockKeyUp.
    ''' </summary>
    Private Sub SPB3_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles SPB3.KeyDown

        SPB3.Focus()
        If SPB3.Text = "" Then FieldHasNochars = True
        If e.KeyCode = Keys.Space Then FieldHasNochars = False
        If e.KeyCode = Keys.Divide Or e.KeyCode = Keys.Multiply Or e.KeyCode = Keys.OemSemicolon Or e.KeyCode = Keys.Subtract Then BlockKeyUp = True
        Shorttime()

    End Sub
    ''' <summary>
    ''' The Space test runs after the empty test, so Space in an empty box ends with FieldHasNochars
    ''' False.
    ''' </summary>
    Private Sub SPB4_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles SPB4.KeyDown
        SPB4.Focus()
        If SPB4.Text = "" Then FieldHasNochars = True
        If e.KeyCode = Keys.Space Then FieldHasNochars = False
        If e.KeyCode = Keys.Divide Or e.KeyCode = Keys.Multiply Or e.KeyCode = Keys.OemSemicolon Or e.KeyCode = Keys.Subtract Then BlockKeyUp = True
        Shorttime()
    End Sub
    ''' <summary>
    ''' Called after SPT1's KeyDown for each character key. It filters the character, records the
    ''' edit, picks a timing call from the group-1 boxes, and may upper-case the character before
    ''' the text box inserts it.
    ''' </summary>
    Private Sub SPT1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles SPT1.KeyPress

        ' Codes equal to the WH_KEYBOARD_LL constant or to Keys.Tab (9, the tab character) are
        ' marked handled so the box does not insert them. The rest of the handler still runs, so
        ' DataChanged is still set.
        If Asc(e.KeyChar) = WH_KEYBOARD_LL Or Asc(e.KeyChar) = Keys.Tab Then
            e.Handled = True
        End If
        ResetButColor()
        DataChanged = True
        ' The MOff check means AddMessageFilter runs only while MOff is False, so repeated keys do
        ' not add the form again.
        If MOff = False Then
            MOff = True
            Application.AddMessageFilter(Me)
            ' DoEvents pumps pending window messages here, so other event handlers can run before
            ' this handler goes on.
            Application.DoEvents()
        End If
        MouseOffTimer.Start()
        SPT1.Select()

        ' SPT1 itself is not tested. With SPB1 = "Ann" and TSPSB1 filled but TSPST1 empty,
        ' LongTime wins even when FieldHasNochars is True.
        If TSPST1.Text = "" Or SPB1.Text = "" Or TSPSB1.Text = "" Then
            LongTime()
        ElseIf FieldHasNochars Then
            MidTime()
        Else
            Shorttime()
        End If
        ' The capitalization rule: upper-case the first character, or any character typed right
        ' after a space. With Text "ann", typing a space and then 's' puts the caret at 4 and
        ' Text(3) = " ", so the 's' becomes 'S'.
        If SPT1.SelectionStart > 0 Then
            If SPT1.Text(SPT1.SelectionStart - 1) = " " Then e.KeyChar = Char.ToUpper(e.KeyChar)
        Else
            e.KeyChar = Char.ToUpper(e.KeyChar)
        End If
    End Sub
    ''' <summary>
    ''' Same path for group 2. Only TSPST2, SPB2 and TSPSB2 are tested, so empty boxes in other
    ''' groups have no effect here.
    ''' </summary>
    Private Sub SPT2_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles SPT2.KeyPress
        If Asc(e.KeyChar) = WH_KEYBOARD_LL Or Asc(e.KeyChar) = Keys.Tab Then

            e.Handled = True
        End If
        ResetButColor()
        DataChanged = True
        If MOff = False Then
            MOff = True
            Application.AddMessageFilter(Me)
            Application.DoEvents()
        End If
        MouseOffTimer.Start()
        SPT2.Select()
        If TSPST2.Text = "" Or SPB2.Text = "" Or TSPSB2.Text = "" Then
            LongTime()
        ElseIf FieldHasNochars Then
            MidTime()
        Else
            Shorttime()
        End If
        ' SelectionStart is the start of any selection. With "ab cd" and "cd" selected,
        ' SelectionStart is 3 and Text(2) is a space, so the replacing letter is upper-cased.
        If SPT2.SelectionStart > 0 Then
            If SPT2.Text(SPT2.SelectionStart - 1) = " " Then e.KeyChar = Char.ToUpper(e.KeyChar)
        Else
            e.KeyChar = Char.ToUpper(e.KeyChar)
        End If
    End Sub
    ''' <summary>
    ''' Only a preceding space triggers capitals. After "a.b" or a hyphen, letters keep their typed
    ''' case.
    ''' </summary>
    Private Sub SPT3_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles SPT3.KeyPress
        If Asc(e.KeyChar) = WH_KEYBOARD_LL Or Asc(e.KeyChar) = Keys.Tab Then
            e.Handled = True
        End If
        ResetButColor()
        DataChanged = True
        If MOff = False Then
            MOff = True
            Application.AddMessageFilter(Me)
            Application.DoEvents()
        End If
        MouseOffTimer.Start()
        SPT3.Select()
        If TSPST3.Text = "" Or SPB3.Text = "" Or TSPSB3.Text = "" Then
            LongTime()
        ElseIf FieldHasNochars Then
            MidTime()
        Else
            Shorttime()
        End If
        ' Char.ToUpper uses the current culture, so the result for some letters depends on the
        ' system locale.
        If SPT3.SelectionStart > 0 Then
            If SPT3.Text(SPT3.SelectionStart - 1) = " " Then e.KeyChar = Char.ToUpper(e.KeyChar)
        Else
            e.KeyChar = Char.ToUpper(e.KeyChar)
        End If
    End Sub
    ''' <summary>
    ''' SPT4_KeyDown above sets FieldHasNochars for this same key just before this handler reads it.
    ''' </summary>
    Private Sub SPT4_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles SPT4.KeyPress
        If Asc(e.KeyChar) = WH_KEYBOARD_LL Or Asc(e.KeyChar) = Keys.Tab Then
            e.Handled = True
        End If
        ResetButColor()
        DataChanged = True
        If MOff = False Then
            MOff = True
            Application.AddMessageFilter(Me)
            Application.DoEvents()
        End If
        MouseOffTimer.Start()
        SPT4.Select()
        If TSPST4.Text = "" Or SPB4.Text = "" Or TSPSB4.Text = "" Then
            LongTime()
        ElseIf FieldHasNochars Then
            MidTime()
        Else
            Shorttime()
        End If
        If SPT4.SelectionStart > 0 Then
            If SPT4.Text(SPT4.SelectionStart - 1) = " " Then e.KeyChar = Char.ToUpper(e.KeyChar)
        Else
            e.KeyChar = Char.ToUpper(e.KeyChar)
        End If
    End Sub
    ''' <summary>
    ''' The SPB boxes mirror the test: here TSPSB1, SPT1 and TSPST1. Because Or does not
    ''' short-circuit, all three Text properties are read even when the first is empty.
    ''' </summary>
    Private Sub SPB1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles SPB1.KeyPress
        If Asc(e.KeyChar) = WH_KEYBOARD_LL Or Asc(e.KeyChar) = Keys.Tab Then
            e.Handled = True
        End If
        ResetButColor()
        DataChanged = True
        If MOff = False Then
            MOff = True
            Application.AddMessageFilter(Me)
            Application.DoEvents()
        End If
        MouseOffTimer.Start()
        SPB1.Select()
        If TSPSB1.Text = "" Or SPT1.Text = "" Or TSPST1.Text = "" Then
            LongTime()
        ElseIf FieldHasNochars Then
            MidTime()
        Else
            Shorttime()
        End If
        If SPB1.SelectionStart > 0 Then
            If SPB1.Text(SPB1.SelectionStart - 1) = " " Then e.KeyChar = Char.ToUpper(e.KeyChar)
        Else
            e.KeyChar = Char.ToUpper(e.KeyChar)
        End If
    End Sub
    ''' <summary>
    ''' Worked case: with SPT2, TSPST2 and TSPSB2 filled and FieldHasNochars cleared by an earlier
    ''' Space, a letter here calls Shorttime. SPB2_KeyDown has already called Shorttime once for the
    ''' same key.
    ''' </summary>
    Private Sub SPB2_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles SPB2.KeyPress
        If Asc(e.KeyChar) = WH_KEYBOARD_LL Or Asc(e.KeyChar) = Keys.Tab Then
            e.Handled = True
        End If
        ResetButColor()
        DataChanged = True
        If MOff = False Then
            MOff = True
            Application.AddMessageFilter(Me)
            Application.DoEvents()
        End If
        MouseOffTimer.Start()
        SPB2.Select()
        If TSPSB2.Text = "" Or SPT2.Text = "" Or TSPST2.Text = "" Then
            LongTime()
        ElseIf FieldHasNochars Then
            MidTime()
        Else
            Shorttime()
        End If
        If SPB2.SelectionStart > 0 Then
            If SPB2.Text(SPB2.SelectionStart - 1) = " " Then e.KeyChar = Char.ToUpper(e.KeyChar)
        Else
            e.KeyChar = Char.ToUpper(e.KeyChar)
        End If
    End Sub
    ''' <summary>
    ''' A suppressed Tab still reaches ResetButColor and DataChanged, because setting Handled does
    ''' not leave the handler.
    ''' </summary>
    Private Sub SPB3_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles SPB3.KeyPress
        If Asc(e.KeyChar) = WH_KEYBOARD_LL Or Asc(e.KeyChar) = Keys.Tab Then
            e.Handled = True
        End If
        ResetButColor()
        DataChanged = True
        If MOff = False Then
            MOff = True
            Application.AddMessageFilter(Me)
            Application.DoEvents()
        End If
        MouseOffTimer.Start()
        SPB3.Select()
        If TSPSB3.Text = "" Or SPT3.Text = "" Or TSPST3.Text = "" Then
            LongTime()
        ElseIf FieldHasNochars Then
            MidTime()
        Else
            Shorttime()
        End If
        If SPB3.SelectionStart > 0 Then
            If SPB3.Text(SPB3.SelectionStart - 1) = " " Then e.KeyChar = Char.ToUpper(e.KeyChar)
        Else
            e.KeyChar = Char.ToUpper(e.KeyChar)
        End If
    End Sub

    ''' <summary>
    ''' MouseOffTimer.Start is called on every key, whether or not MOff was already True.
    ''' </summary>
    Private Sub SPB4_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles SPB4.KeyPress
        If Asc(e.KeyChar) = WH_KEYBOARD_LL Or Asc(e.KeyChar) = Keys.Tab Then
            e.Handled = True
        End If
        ResetButColor()
        DataChanged = True
        If MOff = False Then
            MOff = True
            Application.AddMessageFilter(Me)
            Application.DoEvents()
        End If
        MouseOffTimer.Start()
        SPB4.Select()
        If TSPSB4.Text = "" Or SPT4.Text = "" Or TSPST4.Text = "" Then
            LongTime()
        ElseIf FieldHasNochars Then
            MidTime()
        Else
            Shorttime()
        End If
        If SPB4.SelectionStart > 0 Then
            If SPB4.Text(SPB4.SelectionStart - 1) = " " Then e.KeyChar = Char.ToUpper(e.KeyChar)
        Else
            e.KeyChar = Char.ToUpper(e.KeyChar)
        End If
    End Sub
    ''' <summary>
    ''' Digit filter: any non-digit is changed to Nothing and marked handled. That includes
    ''' Backspace (character 8), so TSPST1_KeyDown deletes by hand instead. Char.IsDigit also
    ''' accepts non-ASCII Unicode decimal digits.
    ''' </summary>
    Private Sub TSPST1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TSPST1.KeyPress

        If Not Char.IsDigit(e.KeyChar) Then
            e.KeyChar = Nothing
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Runs before the digit filter. Shift only sets BlockShift. Any other key, Backspace included,
    ''' is treated as an edit.
    ''' </summary>
    Private Sub TSPST1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TSPST1.KeyDown
        TSPST1.Focus()
        ' The Shift branch skips DataChanged, the filter and the colour reset, so Shift alone
        ' never marks the data changed.
        If e.KeyCode = Keys.ShiftKey Then
            e.SuppressKeyPress = True
            BlockShift = True
            e.Handled = True
            Shorttime()
        Else
            ' Backspace is done here because the KeyPress filter discards its character.
            If e.KeyCode = Keys.Back Then
                Dim CaretPos As Byte = TSPST1.SelectionStart
                With TSPST1
                    If .SelectionStart > 0 Then
                        ' Mid is 1-based. With "1234" and the caret at 2, Mid(.Text, 1, 1) = "1"
                        ' and Mid(.Text, 3, 4) = "34", giving "134".
                        .Text = Mid(.Text, 1, .SelectionStart - 1) & Mid(.Text, .SelectionStart + 1, Len(.Text))
                        ' Assigning Text moves the caret, so the position saved before the change,
                        ' minus one, puts it where the deleted character was.
                        .SelectionStart = CaretPos - 1
                    End If
                End With
            End If
            Shorttime()
            ' Any non-Shift key resets the background to white, whatever colour it had before.
            TSPST1.BackColor = Color.White
            ResetButColor()
            DataChanged = True
            If MOff = False Then
                MOff = True
                Application.AddMessageFilter(Me)
                Application.DoEvents()
            End If
            MouseOffTimer.Start()

        End If
    End Sub
    ''' <summary>
    ''' Also rejects minus signs and decimal points, so typed keys add only digits.
    ''' </summary>
    Private Sub TSPST2_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TSPST2.KeyPress

        If Not Char.IsDigit(e.KeyChar) Then
            e.KeyChar = Nothing
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Arrows, Home and Delete also take the else branch, so they set DataChanged and whiten the
    ''' box even when the text does not change.
    ''' </summary>
    Private Sub TSPST2_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TSPST2.KeyDown
        TSPST2.Focus()
        If e.KeyCode = Keys.ShiftKey Then
            e.SuppressKeyPress = True
            BlockShift = True
            e.Handled = True
            Shorttime()
        Else
            If e.KeyCode = Keys.Back Then
                ' With a selection, only the character before SelectionStart is removed;
                ' SelectionLength is not consulted. For example, "123" with "23" selected (start
                ' 1) becomes "23" with the caret at 0.
                Dim CaretPos As Byte = TSPST2.SelectionStart
                With TSPST2
                    If .SelectionStart > 0 Then
                        .Text = Mid(.Text, 1, .SelectionStart - 1) & Mid(.Text, .SelectionStart + 1, Len(.Text))
                        .SelectionStart = CaretPos - 1
                    End If
                End With
            End If
            Shorttime()
            TSPST2.BackColor = Color.White
            ResetButColor()
            DataChanged = True
            If MOff = False Then
                MOff = True
                Application.AddMessageFilter(Me)
                Application.DoEvents()
            End If
            MouseOffTimer.Start()

        End If
    End Sub
    ''' <summary>
    ''' Setting KeyChar to Nothing gives character 0 as well as Handled, so later readers of the
    ''' event see no character.
    ''' </summary>
    Private Sub TSPST3_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TSPST3.KeyPress

        If Not Char.IsDigit(e.KeyChar) Then
            e.KeyChar = Nothing
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Backspace at SelectionStart 0 leaves the text unchanged but still calls Shorttime and sets
    ''' DataChanged.
    ''' </summary>
    Private Sub TSPST3_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TSPST3.KeyDown
        TSPST3.Focus()
        If e.KeyCode = Keys.ShiftKey Then
            e.SuppressKeyPress = True
            BlockShift = True
            e.Handled = True
            Shorttime()
        Else
            If e.KeyCode = Keys.Back Then
                Dim CaretPos As Byte = TSPST3.SelectionStart
                With TSPST3
                    If .SelectionStart > 0 Then
                        .Text = Mid(.Text, 1, .SelectionStart - 1) & Mid(.Text, .SelectionStart + 1, Len(.Text))
                        .SelectionStart = CaretPos - 1
                    End If
                End With
            End If
            Shorttime()
            TSPST3.BackColor = Color.White
            ResetButColor()
            DataChanged = True
            If MOff = False Then
                MOff = True
                Application.AddMessageFilter(Me)
                Application.DoEvents()
            End If
            MouseOffTimer.Start()
        End If
    End Sub
    ''' <summary>
    ''' An empty TSPST4 sends keys in SPT4 and SPB4 to LongTime.
    ''' </summary>
    Private Sub TSPST4_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TSPST4.KeyPress

        If Not Char.IsDigit(e.KeyChar) Then
            e.KeyChar = Nothing
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Delete gives no KeyPress character, so the digit filter does not block it and the box
    ''' removes text natively.
    ''' </summary>
    Private Sub TSPST4_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TSPST4.KeyDown
        TSPST4.Focus()
        If e.KeyCode = Keys.ShiftKey Then
            e.SuppressKeyPress = True
            BlockShift = True
            e.Handled = True
            Shorttime()
        Else
            If e.KeyCode = Keys.Back Then
                Dim CaretPos As Byte = TSPST4.SelectionStart
                With TSPST4
                    If .SelectionStart > 0 Then
                        ' At the end of the text, "1234" with the caret at 4 gives Mid(.Text, 1,
                        ' 3) = "123" and an empty tail, so the caret ends at 3.
                        .Text = Mid(.Text, 1, .SelectionStart - 1) & Mid(.Text, .SelectionStart + 1, Len(.Text))
                        .SelectionStart = CaretPos - 1
                    End If
                End With
            End If
            Shorttime()
            TSPST4.BackColor = Color.White
            ResetButColor()
            DataChanged = True
            If MOff = False Then
                MOff = True
                Application.AddMessageFilter(Me)
                Application.DoEvents()
            End If
            MouseOffTimer.Start()
        End If
    End Sub
    ''' <summary>
    ''' Same digit filter for the bottom-side group-1 box, TSPSB1.
    ''' </summary>
    Private Sub TSPSB1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TSPSB1.KeyPress

        If Not Char.IsDigit(e.KeyChar) Then
            e.KeyChar = Nothing
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' BlockShift is shared with the TSPST boxes, so Shift in any of the eight digit boxes sets the
    ''' same flag.
    ''' </summary>
    Private Sub TSPSB1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TSPSB1.KeyDown
        TSPSB1.Focus()
        If e.KeyCode = Keys.ShiftKey Then
            e.SuppressKeyPress = True
            BlockShift = True
            e.Handled = True
            Shorttime()
        Else
            If e.KeyCode = Keys.Back Then
                Dim CaretPos As Byte = TSPSB1.SelectionStart
                With TSPSB1
                    If .SelectionStart > 0 Then
                        .Text = Mid(.Text, 1, .SelectionStart - 1) & Mid(.Text, .SelectionStart + 1, Len(.Text))
                        .SelectionStart = CaretPos - 1
                    End If
                End With
            End If
            Shorttime()
            TSPSB1.BackColor = Color.White
            ResetButColor()
            DataChanged = True
            If MOff = False Then
                MOff = True
                Application.AddMessageFilter(Me)
                Application.DoEvents()
            End If
            MouseOffTimer.Start()

        End If
    End Sub
    ''' <summary>
    ''' Rejected characters still raise KeyDown first, so TSPSB2_KeyDown has already set DataChanged
    ''' for them.
    ''' </summary>
    Private Sub TSPSB2_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TSPSB2.KeyPress

        If Not Char.IsDigit(e.KeyChar) Then
            e.KeyChar = Nothing
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Shorttime is called on both branches, so each key down here calls it exactly once.
    ''' </summary>
    Private Sub TSPSB2_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TSPSB2.KeyDown
        TSPSB2.Focus()
        If e.KeyCode = Keys.ShiftKey Then
            e.SuppressKeyPress = True
            BlockShift = True
            e.Handled = True
            Shorttime()
        Else
            If e.KeyCode = Keys.Back Then
                Dim CaretPos As Byte = TSPSB2.SelectionStart
                With TSPSB2
                    If .SelectionStart > 0 Then
                        .Text = Mid(.Text, 1, .SelectionStart - 1) & Mid(.Text, .SelectionStart + 1, Len(.Text))
                        .SelectionStart = CaretPos - 1
                    End If
                End With
            End If
            Shorttime()
            TSPSB2.BackColor = Color.White
            ResetButColor()
            DataChanged = True
            If MOff = False Then
                MOff = True
                Application.AddMessageFilter(Me)
                Application.DoEvents()
            End If
            MouseOffTimer.Start()
        End If
    End Sub
    ''' <summary>
    ''' An empty TSPSB3 sends keys in SPT3 and SPB3 to LongTime.
    ''' </summary>
    Private Sub TSPSB3_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TSPSB3.KeyPress
        If Not Char.IsDigit(e.KeyChar) Then
            e.KeyChar = Nothing
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' The edit path runs after the optional Backspace deletion, so the box is white again once a
    ''' character is removed.
    ''' </summary>
    Private Sub TSPSB3_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TSPSB3.KeyDown
        TSPSB3.Focus()
        If e.KeyCode = Keys.ShiftKey Then
            e.SuppressKeyPress = True
            BlockShift = True
            e.Handled = True
            Shorttime()
        Else
            If e.KeyCode = Keys.Back Then
                Dim CaretPos As Byte = TSPSB3.SelectionStart
                With TSPSB3
                    If .SelectionStart > 0 Then
                        .Text = Mid(.Text, 1, .SelectionStart - 1) & Mid(.Text, .SelectionStart + 1, Len(.Text))
                        .SelectionStart = CaretPos - 1
                    End If
                End With
            End If
            Shorttime()
            TSPSB3.BackColor = Color.White
            ResetButColor()
            DataChanged = True
            If MOff = False Then
                MOff = True
                Application.AddMessageFilter(Me)
                Application.DoEvents()
            End If
            MouseOffTimer.Start()

        End If
    End Sub
    ''' <summary>
    ''' Digit filter for TSPSB4, the last member of group 4.
    ''' </summary>
    Private Sub TSPSB4_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TSPSB4.KeyPress

        If Not Char.IsDigit(e.KeyChar) Then
            e.KeyChar = Nothing
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' A Shift press sets e.Handled and SuppressKeyPress, so TSPSB4_KeyPress is not raised for it.
    ''' </summary>
    Private Sub TSPSB4_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TSPSB4.KeyDown
        TSPSB4.Focus()
        If e.KeyCode = Keys.ShiftKey Then
            e.SuppressKeyPress = True
            BlockShift = True
            e.Handled = True
            Shorttime()
        Else
            If e.KeyCode = Keys.Back Then
                Dim CaretPos As Byte = TSPSB4.SelectionStart
                With TSPSB4
                    If .SelectionStart > 0 Then
                        .Text = Mid(.Text, 1, .SelectionStart - 1) & Mid(.Text, .SelectionStart + 1, Len(.Text))
                        .SelectionStart = CaretPos - 1
                    End If
                End With
            End If
            ' Shorttime runs after any Backspace deletion, so the timing call follows the text
            ' change.
            Shorttime()
            TSPSB4.BackColor = Color.White
            ResetButColor()
            DataChanged = True
            If MOff = False Then
                MOff = True
                Application.AddMessageFilter(Me)
                Application.DoEvents()
            End If
            MouseOffTimer.Start()
        End If
    End Sub

End Class
