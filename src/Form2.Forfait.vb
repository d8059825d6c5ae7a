' Handles three kinds of input on this form: normalising the date typed into Datum, declaring or
' undoing a forfait on each of four matches through the W1 to W4 buttons, and warning about bad
' point entries in TSPST1 to TSPST3. The four button handlers share the arrays ForfaitT, ForfaitB,
' MatchEnded and opgaan, indexed 1 to 4, and they enable Wedstrijdblad only when every MatchEnded
' entry is True. Each button handler stops Timer1 and resets t1tick on any press. ValidateDate
' also resets t1tick, but it stops the timer only when the date text changed. Dialog1, Dialog19
' and Dialog8 are shown modally one after another, and each is disposed after use.
Partial Public Class Form2
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter

    ''' <summary>
    ''' Rewrites Datum.Text into a weekday name, a space and a dash-separated date, with one-digit
    ''' parts padded with a zero. Any exception inside the Try goes to the Catch. This covers an
    ''' index past the end of a short text and a CDate failure. The Catch then puts back the text as
    ''' typed, turns the field red and sets FaultyDate to True.
    ''' </summary>
    Friend Sub ValidateDate()
        ' Kept so the Catch can restore exactly what the user typed.
        Dim TEm As String = Datum.Text
        ' Caret position and length before any rewrite. They are used at the end to move the caret
        ' by however much the text grew or shrank.
        Dim Pos As Byte = Datum.SelectionStart
        Dim Le As Byte = Datum.TextLength
        t1tick = 0
        ' The timer is stopped only when the text is not blank and differs from the last stable
        ' result in TempDatum. Re-validating an unchanged, already formatted date leaves the timer
        ' running.
        If (TempDatum <> Datum.Text) And Datum.Text <> "" Then Timer1.Stop()
        ' An empty field gets today's date, rendered by CStr in the current culture, with slashes
        ' turned into dashes.
        If Datum.Text = "" Then
            Datum.Text = Now.Date
            Datum.Text = Datum.Text.Replace("/", "-")
        End If
        Try
            Datum.Text = Datum.Text.TrimEnd()
            Datum.Text = Datum.Text.TrimStart()
            ' A separator at index 1 means a one-digit day, so "d-mm-yyyy" becomes "0d-mm-yyyy". A
            ' text shorter than two characters throws here and ends in the Catch.
            If Datum.Text(1) = "-" Or Datum.Text(1) = "/" Then Datum.Text = Datum.Text.Insert(0, "0")
            ' Once the day has two digits, a separator at index 4 means a one-digit month.
            ' Inserting a zero at index 3 turns "dd-m-yyyy" into a full "dd-mm-yyyy".
            If Datum.Text(4) = "-" Or Datum.Text(4) = "/" Then Datum.Text = Datum.Text.Insert(3, "0")
            ' This check counts from the end, so it also works behind a weekday prefix. In
            ' "dd-m-yyyy" the dash before the month sits at Length-7, and a zero inserted at
            ' Length-6 pads the month.
            If Datum.Text(Datum.Text.Length - 7) = "-" Then Datum.Text = Datum.Text.Insert(Datum.Text.Length - 6, "0")
            ' A dash among the last four characters means the year has fewer than four digits. For
            ' "dd-mm-yy", Right gives "m-yy" and InStr returns 2. Remove then cuts from Length-2,
            ' leaving "dd-mm-", and the current year is appended.
            If InStr(Strings.Right(Datum.Text, 4), "-") > 0 Then
                Datum.Text = Datum.Text.Remove(Datum.Text.Length - (4 - InStr(Strings.Right(Datum.Text, 4), "-")))
                Datum.Text = Datum.Text.Insert(Datum.Text.Length, CStr(Now.Year))
            End If
            ' Only the last ten characters are parsed, which skips a weekday prefix left from an
            ' earlier pass. With fewer than ten characters the start index drops below 1 and Mid
            ' throws. CDate also throws on text the current culture cannot read. Both cases end in
            ' the Catch.
            NDate = CDate(Mid(Datum.Text, Datum.Text.Length - 9, 10))
            ' The text is rebuilt from the parsed date, so its layout follows the culture's short
            ' date format. Slashes become dashes, and a one-digit day (a dash at 1-based position
            ' 2) gets a leading zero.
            Datum.Text = CStr(NDate)
            Datum.Text = Datum.Text.Replace("/", "-")
            If InStr(Datum.Text, "-") = 2 Then Datum.Text = "0" + Datum.Text
            ' Prefixes the Dutch weekday name. The parse step above depends on the date staying
            ' the last ten characters, which holds on later passes because the name only goes in
            ' front.
            Select Case NDate.DayOfWeek
                Case DayOfWeek.Sunday
                    Datum.Text = "Zondag " + Datum.Text
                Case DayOfWeek.Monday
                    Datum.Text = "Maandag " + Datum.Text
                Case DayOfWeek.Tuesday
                    Datum.Text = "Dinsdag " + Datum.Text
                Case DayOfWeek.Wednesday
                    Datum.Text = "Woensdag " + Datum.Text
                Case DayOfWeek.Thursday
                    Datum.Text = "Donderdag " + Datum.Text
                Case DayOfWeek.Friday
                    Datum.Text = "Vrijdag " + Datum.Text
                Case DayOfWeek.Saturday
                    Datum.Text = "Zaterdag " + Datum.Text
            End Select
            ' Repeated after the rebuild, because CStr may render a one-digit month again. The
            ' earlier padding was lost when the text was replaced.
            If Datum.Text(Datum.Text.Length - 7) = "-" Then Datum.Text = Datum.Text.Insert(Datum.Text.Length - 6, "0")
            ' Reached only when every step above succeeded.
            FaultyDate = False
            Datum.BackColor = DatumKleur
            ' Shifts the caret by the change in length, so it keeps the same distance from the
            ' end. Example: typing "d-mm-yyyy" (length 9, caret 9) gives "Zondag 0d-mm-yyyy"
            ' (length 17), so the caret moves to 9 + 8 = 17.
            If Datum.TextLength < Le Then
                Datum.SelectionStart = Pos - (Le - Datum.TextLength)
            ElseIf Datum.TextLength > Le Then
                Datum.SelectionStart = Pos + (Datum.TextLength - Le)
            Else
                ' Equal length means the text was already in its final form. It becomes the new
                ' TempDatum, which the timer check compares against.
                Datum.SelectionStart = Pos
                TempDatum = Datum.Text
            End If
        Catch
            ' Any failure brings back the typed text rather than a half-rewritten one, and
            ' FaultyDate records that the date could not be read.
            Datum.BackColor = Color.Red
            FaultyDate = True
            Datum.Text = TEm
        End Try
    End Sub

    ''' <summary>
    ''' Runs the date check whenever focus leaves Datum. e.Cancel is never set, so focus moves on
    ''' even while the date stays red.
    ''' </summary>
    Private Sub Datum_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Datum.Validating
        ValidateDate()
    End Sub

#Region "WedstrijdButtons"
    ''' <summary>
    ''' Handles match 1, with three states told apart by the button's text and colour. "Forfait"
    ''' lets the forfait be undone, Yellow lets it be declared, and Lime offers to reopen the
    ''' result. Only right clicks change match state. A left click just stops the timer, resets
    ''' t1tick and drops TopMost.
    ''' </summary>
    Private Sub W1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles W1.MouseDown
        Me.TopMost = False
        t1tick = 0
        Timer1.Stop()
        If W1.Text = "Forfait" Then
            If e.Button = Windows.Forms.MouseButtons.Right Then
                Me.TopMost = False
                Dialog1.Label1.Text = "Forfait voor wedstrijd 1 herstellen?"
                Dialog1.ShowDialog()
                ' Undoing clears both forfait flags and the ended flag. Wedstrijdblad is disabled
                ' because at least one match is now open again.
                If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
                    ForfaitT(1) = False
                    ForfaitB(1) = False
                    MatchEnded(1) = False
                    W1.Text = "Wedstrijd 1"
                    W1.BackColor = Color.Yellow
                    Wedstrijdblad.Enabled = False
                    Wedstrijdblad.BackColor = Color.DarkGreen
                End If
            End If
            ' Disposed on every path through this branch, including a left click where the dialog
            ' was never shown.
            Dialog1.Dispose()
            Me.TopMost = False
        Else
            If W1.BackColor = Color.Yellow And e.Button = Windows.Forms.MouseButtons.Right Then
                Me.TopMost = False
                Dialog1.Label1.Text = "Forfait voor wedstrijd 1?"
                Dialog1.ShowDialog()
                If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
                    ' ForfaitName(1) and ForfaitName(2) take the texts of SPT1 and SPB1, so
                    ' Dialog8 can name the side being confirmed.
                    ForfaitName(1) = SPT1.Text
                    ForfaitName(2) = SPB1.Text
                    ' Dialog19 returns two flags, Th and Bz. Each flag that is set is confirmed
                    ' separately in Dialog8, and any answer other than OK clears that flag before
                    ' it is recorded.
                    Dialog19.ShowDialog()
                    If Dialog19.DialogResult = Windows.Forms.DialogResult.OK Then
                        If Dialog19.Th = True Then
                            Dialog8.Label1.Text = "Forfait voor"
                            Dialog8.Label2.Text = ForfaitName(1)
                            Dialog8.ShowDialog()
                            If Dialog8.DialogResult <> Windows.Forms.DialogResult.OK Then
                                Dialog19.Th = False
                            End If
                            Dialog8.Dispose()
                        End If
                        If Dialog19.Bz = True Then
                            Dialog8.Label1.Text = "Forfait voor"
                            Dialog8.Label2.Text = ForfaitName(2)
                            Dialog8.ShowDialog()
                            If Dialog8.DialogResult <> Windows.Forms.DialogResult.OK Then
                                Dialog19.Bz = False
                            End If
                            Dialog8.Dispose()
                        End If
                        ' The forfait is recorded only if at least one flag survived confirmation.
                        ' ForfaitT and ForfaitB then mirror Th and Bz exactly: Th True and Bz
                        ' False gives ForfaitT(1) True and ForfaitB(1) False.
                        If Dialog19.Th = True Or Dialog19.Bz = True Then
                            DataChanged = True
                            If Dialog19.Th = True Then
                                ForfaitT(1) = True
                            Else
                                ForfaitT(1) = False
                            End If
                            If Dialog19.Bz = True Then
                                ForfaitB(1) = True
                            Else
                                ForfaitB(1) = False
                            End If
                            MatchEnded(1) = True
                            W1.BackColor = Color.Lime
                            W1.Text = "Forfait"
                            ' Index 1 was just set True, so only matches 2 to 4 can keep
                            ' Wedstrijdblad disabled.
                            Dim allfinished = True
                            For i = 1 To 4
                                If MatchEnded(i) = False Then allfinished = False
                            Next i
                            If allfinished Then
                                Wedstrijdblad.Enabled = True
                                Wedstrijdblad.BackColor = System.Drawing.Color.Lime
                            End If
                        Else
                            ' With both sides dropped at confirmation, the match stays open with
                            ' no forfait and the button keeps its colour.
                            ForfaitT(1) = False
                            ForfaitB(1) = False
                            MatchEnded(1) = False
                        End If
                    End If
                    Dialog19.Dispose()
                End If
                Dialog1.Dispose()
                Me.TopMost = False
                ' Needed because the button is now Lime. Without leaving here, the Lime check
                ' below would fire on the same click and offer to reopen the match at once.
                Exit Sub
            End If
            ' Reopens a finished match. The button goes back to Yellow, MatchEnded(1) is cleared
            ' and RecoverWed is set to 1. Then Opgaan1Click runs when opgaan(1) is False,
            ' otherwise Opgaan2Click.
            If W1.BackColor = Color.Lime And e.Button = Windows.Forms.MouseButtons.Right Then
                Me.TopMost = False
                Dialog1.Label1.Text = "Opgaan aanpassen?"
                Dialog1.ShowDialog()
                If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
                    RecoverWed = 1
                    W1.BackColor = Color.Yellow
                    MatchEnded(1) = False
                    If opgaan(1) = False Then
                        Opgaan1Click()
                    Else
                        Opgaan2Click()
                    End If
                End If
                Dialog1.Dispose()
                Me.TopMost = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same flow as W1_MouseDown for match 2. Names come from SPT2 and SPB2, and every array is
    ''' read or written at index 2.
    ''' </summary>
    Private Sub W2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles W2.MouseDown
        Me.TopMost = False
        t1tick = 0
        Timer1.Stop()
        ' A button showing "Forfait" takes this branch whatever its colour.
        If W2.Text = "Forfait" Then
            If e.Button = Windows.Forms.MouseButtons.Right Then
                Me.TopMost = False
                Dialog1.Label1.Text = "Forfait voor wedstrijd 2 herstellen?"
                Dialog1.ShowDialog()
                If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
                    ForfaitT(2) = False
                    ForfaitB(2) = False
                    MatchEnded(2) = False
                    W2.Text = "Wedstrijd 2"
                    W2.BackColor = Color.Yellow
                    Wedstrijdblad.Enabled = False
                    Wedstrijdblad.BackColor = Color.DarkGreen
                End If
            End If
            Dialog1.Dispose()
            Me.TopMost = False
        Else
            If W2.BackColor = Color.Yellow And e.Button = Windows.Forms.MouseButtons.Right Then
                Me.TopMost = False
                Dialog1.Label1.Text = "Forfait voor wedstrijd 2?"
                Dialog1.ShowDialog()
                If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
                    ' These two slots are shared by all four handlers and are overwritten on each
                    ' declaration.
                    ForfaitName(1) = SPT2.Text
                    ForfaitName(2) = SPB2.Text
                    Dialog19.ShowDialog()
                    If Dialog19.DialogResult = Windows.Forms.DialogResult.OK Then
                        If Dialog19.Th = True Then
                            Dialog8.Label1.Text = "Forfait voor"
                            Dialog8.Label2.Text = ForfaitName(1)
                            Dialog8.ShowDialog()
                            If Dialog8.DialogResult <> Windows.Forms.DialogResult.OK Then
                                Dialog19.Th = False
                            End If
                            Dialog8.Dispose()
                        End If
                        If Dialog19.Bz = True Then
                            Dialog8.Label1.Text = "Forfait voor"
                            Dialog8.Label2.Text = ForfaitName(2)
                            Dialog8.ShowDialog()
                            If Dialog8.DialogResult <> Windows.Forms.DialogResult.OK Then
                                Dialog19.Bz = False
                            End If
                            Dialog8.Dispose()
                        End If
                        If Dialog19.Th = True Or Dialog19.Bz = True Then
                            DataChanged = True
                            If Dialog19.Th = True Then
                                ForfaitT(2) = True
                            Else
                                ForfaitT(2) = False
                            End If
                            If Dialog19.Bz = True Then
                                ForfaitB(2) = True
                            Else
                                ForfaitB(2) = False
                            End If
                            MatchEnded(2) = True
                            W2.BackColor = Color.Lime
                            W2.Text = "Forfait"
                            Dim allfinished = True
                            ' Index 2 was just set True, so matches 1, 3 and 4 decide whether
                            ' Wedstrijdblad opens.
                            For i = 1 To 4
                                If MatchEnded(i) = False Then allfinished = False
                            Next i
                            If allfinished Then
                                Wedstrijdblad.Enabled = True
                                Wedstrijdblad.BackColor = System.Drawing.Color.Lime
                            End If
                        Else
                            ForfaitT(2) = False
                            ForfaitB(2) = False
                            MatchEnded(2) = False
                        End If
                    End If
                    Dialog19.Dispose()
                End If
                Dialog1.Dispose()
                Me.TopMost = False
                ' Leaves before the Lime check, for the same reason as in match 1.
                Exit Sub
            End If
            If W2.BackColor = Color.Lime And e.Button = Windows.Forms.MouseButtons.Right Then
                Me.TopMost = False
                Dialog1.Label1.Text = "Opgaan aanpassen?"
                Dialog1.ShowDialog()
                If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
                    ' Here MatchEnded is cleared before RecoverWed is set. Nothing between the two
                    ' lines reads either value, so the order makes no difference.
                    MatchEnded(2) = False
                    RecoverWed = 2
                    W2.BackColor = Color.Yellow
                    If opgaan(2) = False Then
                        Opgaan1Click()
                    Else
                        Opgaan2Click()
                    End If
                End If
                Dialog1.Dispose()
                Me.TopMost = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as W1_MouseDown for match 3, using SPT3 and SPB3 and index 3 throughout.
    ''' </summary>
    Private Sub W3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles W3.MouseDown
        Me.TopMost = False
        t1tick = 0
        Timer1.Stop()
        If W3.Text = "Forfait" Then
            If e.Button = Windows.Forms.MouseButtons.Right Then
                Me.TopMost = False
                Dialog1.Label1.Text = "Forfait voor wedstrijd 3 herstellen?"
                Dialog1.ShowDialog()
                If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
                    ForfaitT(3) = False
                    ForfaitB(3) = False
                    MatchEnded(3) = False
                    W3.Text = "Wedstrijd 3"
                    W3.BackColor = Color.Yellow
                    Wedstrijdblad.Enabled = False
                    Wedstrijdblad.BackColor = Color.DarkGreen
                End If
            End If
            Dialog1.Dispose()
            Me.TopMost = False
        Else
            If W3.BackColor = Color.Yellow And e.Button = Windows.Forms.MouseButtons.Right Then
                Me.TopMost = False
                Dialog1.Label1.Text = "Forfait voor wedstrijd 3?"
                Dialog1.ShowDialog()
                If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
                    ' The names are taken only after the first confirmation, so a cancelled
                    ' Dialog1 leaves the earlier ForfaitName values in place.
                    ForfaitName(1) = SPT3.Text
                    ForfaitName(2) = SPB3.Text
                    Dialog19.ShowDialog()
                    If Dialog19.DialogResult = Windows.Forms.DialogResult.OK Then
                        If Dialog19.Th = True Then
                            Dialog8.Label1.Text = "Forfait voor"
                            Dialog8.Label2.Text = ForfaitName(1)
                            Dialog8.ShowDialog()
                            If Dialog8.DialogResult <> Windows.Forms.DialogResult.OK Then
                                Dialog19.Th = False
                            End If
                            Dialog8.Dispose()
                        End If
                        If Dialog19.Bz = True Then
                            Dialog8.Label1.Text = "Forfait voor"
                            Dialog8.Label2.Text = ForfaitName(2)
                            Dialog8.ShowDialog()
                            If Dialog8.DialogResult <> Windows.Forms.DialogResult.OK Then
                                Dialog19.Bz = False
                            End If
                            Dialog8.Dispose()
                        End If
                        If Dialog19.Th = True Or Dialog19.Bz = True Then
                            DataChanged = True
                            If Dialog19.Th = True Then
                                ForfaitT(3) = True
                            Else
                                ForfaitT(3) = False
                            End If
                            If Dialog19.Bz = True Then
                                ForfaitB(3) = True
                            Else
                                ForfaitB(3) = False
                            End If
                            MatchEnded(3) = True
                            W3.BackColor = Color.Lime
                            W3.Text = "Forfait"
                            Dim allfinished = True
                            ' Index 3 was just set True, so matches 1, 2 and 4 decide whether
                            ' Wedstrijdblad opens.
                            For i = 1 To 4
                                If MatchEnded(i) = False Then allfinished = False
                            Next i
                            If allfinished Then
                                Wedstrijdblad.Enabled = True
                                Wedstrijdblad.BackColor = System.Drawing.Color.Lime
                            End If
                        Else
                            ForfaitT(3) = False
                            ForfaitB(3) = False
                            MatchEnded(3) = False
                        End If
                    End If
                    Dialog19.Dispose()
                End If
                Dialog1.Dispose()
                Me.TopMost = False
                ' Leaves before the Lime check, as in the other handlers.
                Exit Sub
            End If
            If W3.BackColor = Color.Lime And e.Button = Windows.Forms.MouseButtons.Right Then
                Me.TopMost = False
                Dialog1.Label1.Text = "Opgaan aanpassen?"
                Dialog1.ShowDialog()
                If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
                    MatchEnded(3) = False
                    RecoverWed = 3
                    W3.BackColor = Color.Yellow
                    ' opgaan(3) picks which of the two Opgaan routines reopens the match.
                    If opgaan(3) = False Then
                        Opgaan1Click()
                    Else
                        Opgaan2Click()
                    End If
                End If
                Dialog1.Dispose()
                Me.TopMost = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as W1_MouseDown for match 4, using SPT4 and SPB4 and index 4 throughout.
    ''' </summary>
    Private Sub W4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles W4.MouseDown
        Me.TopMost = False
        t1tick = 0
        Timer1.Stop()
        If W4.Text = "Forfait" Then
            If e.Button = Windows.Forms.MouseButtons.Right Then
                Me.TopMost = False
                Dialog1.Label1.Text = "Forfait voor wedstrijd 4 herstellen?"
                Dialog1.ShowDialog()
                If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
                    ForfaitT(4) = False
                    ForfaitB(4) = False
                    MatchEnded(4) = False
                    W4.Text = "Wedstrijd 4"
                    W4.BackColor = Color.Yellow
                    Wedstrijdblad.Enabled = False
                    Wedstrijdblad.BackColor = Color.DarkGreen
                End If
            End If
            Dialog1.Dispose()
            Me.TopMost = False
        Else
            If W4.BackColor = Color.Yellow And e.Button = Windows.Forms.MouseButtons.Right Then
                Me.TopMost = False
                Dialog1.Label1.Text = "Forfait voor wedstrijd 4?"
                Dialog1.ShowDialog()
                If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
                    ForfaitName(1) = SPT4.Text
                    ForfaitName(2) = SPB4.Text
                    Dialog19.ShowDialog()
                    If Dialog19.DialogResult = Windows.Forms.DialogResult.OK Then
                        If Dialog19.Th = True Then
                            Dialog8.Label1.Text = "Forfait voor"
                            Dialog8.Label2.Text = ForfaitName(1)
                            Dialog8.ShowDialog()
                            If Dialog8.DialogResult <> Windows.Forms.DialogResult.OK Then
                                Dialog19.Th = False
                            End If
                            Dialog8.Dispose()
                        End If
                        If Dialog19.Bz = True Then
                            Dialog8.Label1.Text = "Forfait voor"
                            Dialog8.Label2.Text = ForfaitName(2)
                            Dialog8.ShowDialog()
                            If Dialog8.DialogResult <> Windows.Forms.DialogResult.OK Then
                                Dialog19.Bz = False
                            End If
                            Dialog8.Dispose()
                        End If
                        If Dialog19.Th = True Or Dialog19.Bz = True Then
                            DataChanged = True
                            If Dialog19.Th = True Then
                                ForfaitT(4) = True
                            Else
                                ForfaitT(4) = False
                            End If
                            If Dialog19.Bz = True Then
                                ForfaitB(4) = True
                            Else
                                ForfaitB(4) = False
                            End If
                            MatchEnded(4) = True
                            W4.BackColor = Color.Lime
                            W4.Text = "Forfait"
                            Dim allfinished = True
                            ' Index 4 was just set True, so only matches 1 to 3 can keep
                            ' Wedstrijdblad disabled.
                            For i = 1 To 4
                                If MatchEnded(i) = False Then allfinished = False
                            Next i
                            If allfinished Then
                                Wedstrijdblad.Enabled = True
                                Wedstrijdblad.BackColor = System.Drawing.Color.Lime
                            End If
                        Else
                            ForfaitT(4) = False
                            ForfaitB(4) = False
                            MatchEnded(4) = False
                        End If
                    End If
                    Dialog19.Dispose()
                End If
                Dialog1.Dispose()
                Me.TopMost = False
                ' Leaves before the Lime check, as in the other handlers.
                Exit Sub
            End If
            If W4.BackColor = Color.Lime And e.Button = Windows.Forms.MouseButtons.Right Then
                Me.TopMost = False
                Dialog1.Label1.Text = "Opgaan aanpassen?"
                Dialog1.ShowDialog()
                If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
                    MatchEnded(4) = False
                    RecoverWed = 4
                    W4.BackColor = Color.Yellow
                    ' RecoverWed is already 4 when the chosen Opgaan routine runs.
                    If opgaan(4) = False Then
                        Opgaan1Click()
                    Else
                        Opgaan2Click()
                    End If
                End If
                Dialog1.Dispose()
                Me.TopMost = False
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Warns about the points in TSPST1 but never sets e.Cancel, so focus still leaves the box.
    ''' Empty text passes both checks. Val reads only a leading number, so "abc" gives 0 and
    ''' triggers just the first message, while "150" triggers just the second.
    ''' </summary>
    Private Sub TSPST1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TSPST1.Validating
        If TSPST1.Text <> "" And Not IsNumeric(TSPST1.Text) Then MsgBox("De punten voor thuisspeler 1 is geen getal", vbCritical)
        ' Val("12x") is 12, so a number followed by other characters gets only the non-number
        ' warning. "150x" gets both messages.
        If Val(TSPST1.Text) > 100 Then MsgBox("Fout in de punten voor thuisspeler 1", vbCritical)
    End Sub

    ''' <summary>
    ''' Same two checks for TSPST2, with the same outcomes for empty, non-numeric and over-100 text.
    ''' </summary>
    Private Sub TSPST2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TSPST2.Validating
        If TSPST2.Text <> "" And Not IsNumeric(TSPST2.Text) Then MsgBox("De punten voor thuisspeler 2 is geen getal", vbCritical)
        If Val(TSPST2.Text) > 100 Then MsgBox("Fout in de punten voor thuisspeler 2", vbCritical)
    End Sub

    ''' <summary>
    ''' Same two checks for TSPST3. Each message box is modal, so when both apply the user sees two
    ''' messages in a row.
    ''' </summary>
    Private Sub TSPST3_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TSPST3.Validating
        If TSPST3.Text <> "" And Not IsNumeric(TSPST3.Text) Then MsgBox("De punten voor thuisspeler 3 is geen getal", vbCritical)
        If Val(TSPST3.Text) > 100 Then MsgBox("Fout in de punten voor thuisspeler 3", vbCritical)
    End Sub

End Class
