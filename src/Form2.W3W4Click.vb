' Handles clicks on the W3 and W4 buttons, the reset of a session, and keystrokes in the
' match-data text boxes of Form2. A click first validates the header fields and the count fields
' for index 3 or 4. It then moves the Yellow highlight away from any other W button, to Aqua or
' GhostWhite depending on MatchStarted, and stores the counts in TSPACheck and TSPBCheck. From
' there it either hands off to Opgaan1Click or Opgaan2Click, or loads saved times, saves settings
' and opens the scoreboard. Typing in a header field clears the highlight through ResetButColor,
' sets DataChanged and registers the form once as an application message filter, guarded by MOff.
Partial Public Class Form2
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter

    ''' <summary>
    ''' Runs the selection for index 3. NoWedClick is set before anything else, so a second click is
    ''' ignored while it stays True. Every early exit below leaves it set; NoClick is started at the
    ''' same moment.
    ''' </summary>
    Private Sub W3_Click(sender As Object, e As EventArgs) Handles W3.Click
        If NoWedClick = False Then
            NoWedClick = True
            NoClick.Start()
            TopMost = False
            t1tick = 0
            Timer1.Stop()

            ' A forfeit on either side for index 3 ends the click silently, with no message, no
            ' colour change and no check of the other fields.
            If ForfaitT(3) = True Or ForfaitB(3) = True Then
                Exit Sub
            Else
                ' The date is checked before the other fields, so a bad date is reported even when
                ' other data is also missing.
                If FaultyDate = True Then
                    Dialog7.Label1.Text = "Fout in de datum"
                    Dialog7.ShowDialog()
                    Dialog7.Dispose()
                    Exit Sub
                End If
                ' Val of an empty or non-numeric text is 0, so the < 1 tests also catch blank
                ' counts. Math.Round keeps the upper test in line with CByte below: 255.4 rounds
                ' to 255 and passes, while 255.6 rounds to 256 and is refused. Or does not
                ' short-circuit, so every part is evaluated.
                If Week.Text = "" Or Lokaal.Text = "" Or Afdeling.Text = "" Or Thuisploeg.Text = "" Or Bezoekers.Text = "" Or SPB3.Text = "" Or SPT3.Text = "" Or Val(TSPSB3.Text) < 1 Or Val(TSPST3.Text) < 1 Or Math.Round(Val(TSPSB3.Text)) > Byte.MaxValue Or Math.Round(Val(TSPST3.Text)) > Byte.MaxValue Then
                    Dialog7.Label1.Text = "Er ontbreken wedstrijdgegevens"
                    Timer1.Stop()
                    t1tick = 0
                    TopMost = False
                    Dialog7.ShowDialog()
                    Dialog7.Dispose()
                    W3.Enabled = True
                    Exit Sub
                End If
                ' LockWindowUpdate stops redrawing of this window while colours change. Each Exit
                ' Sub below is preceded by LockWindowUpdate(0), and the normal end of the handler
                ' releases it too.
                LockWindowUpdate(Handle)
                Application.DoEvents()
                ' Only the clicked button ends up Yellow. Any other Yellow one drops back to Aqua
                ' if its match has started, otherwise to GhostWhite, so Aqua marks a started match
                ' that is not selected.
                If W1.BackColor = Color.Yellow Then
                    If MatchStarted(1) = True Then
                        W1.BackColor = Color.Aqua
                    Else
                        W1.BackColor = Color.GhostWhite
                    End If
                End If
                If W2.BackColor = Color.Yellow Then
                    If MatchStarted(2) = True Then
                        W2.BackColor = Color.Aqua
                    Else
                        W2.BackColor = Color.GhostWhite
                    End If
                End If
                If W4.BackColor = Color.Yellow Then
                    If MatchStarted(4) = True Then
                        W4.BackColor = Color.Aqua
                    Else
                        W4.BackColor = Color.GhostWhite
                    End If
                End If

                SetDefaultColor()

                LLokaal.Focus()
                FieldHasNochars = False

                ' RecoverWed records the index handled last, and it is also the index for which
                ' BRT100 is cleared just below.
                RecoverWed = 3
                ' Raising either count above its stored value sets Pchanged and clears BRT100 for
                ' this index. With a stored 10 and a field of 12, 10 < 12 sets both; lowering the
                ' field to 8 only overwrites the stored value.
                If TSPACheck(3) < Val(TSPST3.Text) Or TSPBCheck(3) < Val(TSPSB3.Text) Then
                    Pchanged = True
                    BRT100(RecoverWed) = False
                End If
                ' CByte rounds fractions to the nearest even number and throws OverflowException
                ' above 255. The checks above already rule out zero, negative and too large counts.
                TSPACheck(3) = CByte(Val(TSPST3.Text))
                TSPBCheck(3) = CByte(Val(TSPSB3.Text))
                ' The next three branches are tested in order and each ends the click: Lime with
                ' OpgaanCheck False, then GhostWhite or Aqua with OpgaanCheck False, then
                ' GhostWhite or Aqua with OpgaanCheck True, where opgaan(3) picks Opgaan1Click or
                ' Opgaan2Click.
                If W3.BackColor = Color.Lime And OpgaanCheck(3) = False Then
                    LockWindowUpdate(0)
                    W3.BackColor = Color.Yellow
                    Opgaan1Click()
                    Exit Sub
                End If
                If OpgaanCheck(3) = False Then
                    If W3.BackColor = Color.GhostWhite Or W3.BackColor = Color.Aqua Then
                        LockWindowUpdate(0)
                        If W3.BackColor = Color.Aqua Then
                            ' Only a started match (Aqua) gets ResetTime before Opgaan1Click; a
                            ' GhostWhite button goes there without it.
                            ResetTime = True
                        End If
                        W3.BackColor = Color.Yellow
                        Opgaan1Click()
                        Exit Sub
                    End If
                Else
                    If W3.BackColor = Color.GhostWhite Or W3.BackColor = Color.Aqua Then
                        LockWindowUpdate(0)
                        W3.BackColor = Color.Yellow
                        If opgaan(3) = True Then
                            Opgaan1Click()
                        Else
                            Opgaan2Click()
                        End If
                        Exit Sub
                    End If
                End If

                If W3.BackColor = Color.Aqua Then
                    LockWindowUpdate(0)
                    W3.BackColor = Color.Yellow
                    If opgaan(3) = True Then
                        T3.Visible = True
                    Else
                        B3.Visible = True
                    End If

                    Exit Sub
                End If

                If W3.BackColor = Color.GhostWhite Then
                    W3.BackColor = Color.Yellow
                    B3.Visible = True
                    If MatchStarted(3) = True Then
                        W3.BackColor = Color.Yellow
                        If opgaan(3) = True Then
                            Opgaan1Click()
                        Else
                            Opgaan2Click()
                        End If

                        W3.Enabled = True
                    Else
                        LockWindowUpdate(0)
                        Opgaan1Click()
                        Exit Sub
                    End If
                End If

                ' Reached only when W3 is neither GhostWhite nor Aqua, and not Lime with
                ' OpgaanCheck(3) False, for instance when it is already Yellow. The saved times
                ' for index 3 are then loaded from iniDir.
                Try
                    ' Reads only the first line. A missing file, an empty file (ReadLine gives
                    ' Nothing, which IsNumeric rejects), a non-numeric line or any read error all
                    ' leave Speeltijd1 as "0".
                    If System.IO.File.Exists(iniDir & "T3.dat") = True Then
                        Using sr As New System.IO.StreamReader(iniDir & "T3.dat")
                            Scorebord.Speeltijd1 = sr.ReadLine()
                            If Not IsNumeric(Scorebord.Speeltijd1) Then
                                Scorebord.Speeltijd1 = "0"
                            End If
                        End Using
                    Else
                        Scorebord.Speeltijd1 = "0"
                    End If
                Catch
                    Scorebord.Speeltijd1 = "0"
                End Try

                Try
                    ' B3.dat is read under the same rule into Speeltijd2, in its own Try, so a
                    ' failure on one file does not affect the other time.
                    If System.IO.File.Exists(iniDir & "B3.dat") = True Then
                        Using sr As New System.IO.StreamReader(iniDir & "B3.dat")
                            Scorebord.Speeltijd2 = sr.ReadLine()
                            If Not IsNumeric(Scorebord.Speeltijd2) Then
                                Scorebord.Speeltijd2 = "0"
                            End If
                        End Using
                    Else
                        Scorebord.Speeltijd2 = "0"
                    End If
                Catch
                    Scorebord.Speeltijd2 = "0"
                End Try

                ' AskBackup is tested again after AskBackupOnOff instead of using Else. Whatever
                ' value it holds after that call, together with BackupChanged, decides whether
                ' CopyToBackup runs.
                If AskBackup = True Then
                    AskBackupOnOff()
                End If
                If AskBackup = False And BackupChanged = True Then
                    CopyToBackup()
                End If

                ' DoEvents processes pending window messages around WriteSettings while drawing of
                ' this window is still locked. CheckMatchData runs before the scoreboard is
                ' opened.
                Application.DoEvents()
                WriteSettings()
                Application.DoEvents()

                CheckMatchData()

                Timer1.Stop()
                t1tick = 0

                Application.DoEvents()
                OpenScorebord()

                LockWindowUpdate(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors W3_Click for index 4, using TSPST4, TSPSB4, SPT4 and SPB4 and the files T4.dat and
    ''' B4.dat.
    ''' </summary>
    Private Sub W4_Click(sender As Object, e As EventArgs) Handles W4.Click
        If NoWedClick = False Then
            NoWedClick = True
            NoClick.Start()
            TopMost = False
            t1tick = 0
            Timer1.Stop()

            ' A forfeit on either side for index 4 ends the click with NoWedClick still set.
            If ForfaitT(4) = True Or ForfaitB(4) = True Then
                Exit Sub
            Else
                If FaultyDate = True Then
                    Dialog7.Label1.Text = "Fout in de datum"
                    Dialog7.ShowDialog()
                    Dialog7.Dispose()
                    Exit Sub
                End If
                ' Same field rules as for index 3: blank or zero counts fail the < 1 tests, and
                ' counts that round above 255 are refused before CByte can overflow.
                If Week.Text = "" Or Lokaal.Text = "" Or Afdeling.Text = "" Or Thuisploeg.Text = "" Or Bezoekers.Text = "" Or SPB4.Text = "" Or SPT4.Text = "" Or Val(TSPSB4.Text) < 1 Or Val(TSPST4.Text) < 1 Or Math.Round(Val(TSPSB4.Text)) > Byte.MaxValue Or Math.Round(Val(TSPST4.Text)) > Byte.MaxValue Then
                    Dialog7.Label1.Text = "Er ontbreken wedstrijdgegevens"
                    Timer1.Stop()
                    t1tick = 0
                    TopMost = False
                    Dialog7.ShowDialog()
                    Dialog7.Dispose()
                    Exit Sub
                End If
                LockWindowUpdate(Handle)
                Application.DoEvents()
                If W1.BackColor = Color.Yellow Then
                    If MatchStarted(1) = True Then
                        W1.BackColor = Color.Aqua
                    Else
                        W1.BackColor = Color.GhostWhite
                    End If
                End If
                If W3.BackColor = Color.Yellow Then
                    If MatchStarted(3) = True Then
                        W3.BackColor = Color.Aqua
                    Else
                        W3.BackColor = Color.GhostWhite
                    End If
                End If
                If W2.BackColor = Color.Yellow Then
                    If MatchStarted(2) = True Then
                        W2.BackColor = Color.Aqua
                    Else
                        W2.BackColor = Color.GhostWhite
                    End If
                End If

                SetDefaultColor()

                LLokaal.Focus()
                FieldHasNochars = False

                RecoverWed = 4
                ' A higher count than stored for index 4 sets Pchanged and clears BRT100(4); a
                ' lower count only replaces the stored value.
                If TSPACheck(4) < Val(TSPST4.Text) Or TSPBCheck(4) < Val(TSPSB4.Text) Then
                    Pchanged = True
                    BRT100(RecoverWed) = False
                End If
                TSPACheck(4) = CByte(Val(TSPST4.Text))
                TSPBCheck(4) = CByte(Val(TSPSB4.Text))
                ' The branches from here all end in Opgaan1Click or Opgaan2Click, chosen by
                ' OpgaanCheck(4) and opgaan(4), unless W4 shows none of Lime, GhostWhite or Aqua.
                If W4.BackColor = Color.Lime And OpgaanCheck(4) = False Then
                    LockWindowUpdate(0)
                    W4.BackColor = Color.Yellow
                    Opgaan1Click()
                    Exit Sub
                End If
                If OpgaanCheck(4) = False Then
                    If W4.BackColor = Color.GhostWhite Or W4.BackColor = Color.Aqua Then
                        LockWindowUpdate(0)
                        If W4.BackColor = Color.Aqua Then
                            ResetTime = True
                        End If
                        W4.BackColor = Color.Yellow
                        Opgaan1Click()
                        Exit Sub
                    End If
                Else
                    If W4.BackColor = Color.GhostWhite Or W4.BackColor = Color.Aqua Then
                        LockWindowUpdate(0)
                        W4.BackColor = Color.Yellow
                        If opgaan(4) = True Then
                            Opgaan1Click()
                        Else
                            Opgaan2Click()
                        End If
                        Exit Sub
                    End If
                End If

                If W4.BackColor = Color.Aqua Then
                    LockWindowUpdate(0)
                    W4.BackColor = Color.Yellow
                    If opgaan(4) = True Then
                        Opgaan1Click()
                    Else
                        Opgaan2Click()
                    End If
                    Exit Sub
                End If

                If W4.BackColor = Color.GhostWhite Then
                    W4.BackColor = Color.Yellow
                    B4.Visible = True
                    If MatchStarted(4) = True Then
                        LockWindowUpdate(0)
                        W4.BackColor = Color.Yellow
                        If opgaan(4) = True Then
                            Opgaan1Click()
                        Else
                            Opgaan2Click()
                        End If
                        Exit Sub
                    Else
                        LockWindowUpdate(0)
                        Opgaan1Click()
                        Exit Sub
                    End If
                End If

                ' Saved times for index 4 fall back to "0" on a missing file, an empty or
                ' non-numeric first line, or any read error.
                Try
                    If System.IO.File.Exists(iniDir & "T4.dat") = True Then
                        Using sr As New System.IO.StreamReader(iniDir & "T4.dat")
                            Scorebord.Speeltijd1 = sr.ReadLine()
                            If Not IsNumeric(Scorebord.Speeltijd1) Then
                                Scorebord.Speeltijd1 = "0"
                            End If
                        End Using
                    Else
                        Scorebord.Speeltijd1 = "0"
                    End If
                Catch
                    Scorebord.Speeltijd1 = "0"
                End Try

                Try
                    If System.IO.File.Exists(iniDir & "B4.dat") = True Then
                        Using sr As New System.IO.StreamReader(iniDir & "B4.dat")
                            Scorebord.Speeltijd2 = sr.ReadLine()
                            If Not IsNumeric(Scorebord.Speeltijd2) Then
                                Scorebord.Speeltijd2 = "0"
                            End If
                        End Using
                    Else
                        Scorebord.Speeltijd2 = "0"
                    End If
                Catch
                    Scorebord.Speeltijd2 = "0"
                End Try

                If AskBackup = True Then
                    AskBackupOnOff()
                End If
                If AskBackup = False And BackupChanged = True Then
                    CopyToBackup()
                End If

                Application.DoEvents()
                WriteSettings()
                Application.DoEvents()

                CheckMatchData()

                Timer1.Stop()
                t1tick = 0
                Application.DoEvents()
                OpenScorebord()

                LockWindowUpdate(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stops Timer1 and clears t1tick before SetNieuw, which repeats both, so the timer stays
    ''' stopped while its dialogs are open.
    ''' </summary>
    Private Sub Nieuw_Click_1(sender As Object, e As EventArgs) Handles Nieuw.Click

        Timer1.Stop()
        t1tick = 0
        SetNieuw()

    End Sub

    ''' <summary>
    ''' Asks for confirmation in Dialog1, restyled dark blue with white buttons on each call. Only
    ''' OK deletes Email.dat and the StartPositie files in iniDir and USBDrive, then offers
    ''' Dialog18.
    ''' </summary>
    Private Sub SetNieuw()
        t1tick = 0
        Timer1.Stop()
        LLokaal.Focus()
        FieldHasNochars = False
        TopMost = False
        Dialog1.Width = 450
        Dialog1.BackColor = Color.DarkBlue
        Dialog1.Label1.BackColor = Color.DarkBlue
        Dialog1.Label1.ForeColor = Color.White
        Dialog1.SelNee.BackColor = Color.White
        Dialog1.Selja.BackColor = Color.White
        Dialog1.ShowDialog()
        If Dialog1.DialogResult = System.Windows.Forms.DialogResult.OK Then
            ' Email.dat is deleted outside the Try, so an error there propagates, whereas errors
            ' while deleting either StartPositie file are ignored.
            If System.IO.File.Exists(iniDir & "Email.dat") Then           'Defaultemail
                fso.DeleteFile(iniDir & "Email.dat", True)
            End If
            Try
                If System.IO.File.Exists(iniDir & "StartPositie") Then
                    fso.DeleteFile(iniDir & "StartPositie", True)
                End If
                If System.IO.File.Exists(USBDrive & "StartPositie") Then
                    fso.DeleteFile(USBDrive & "StartPositie", True)
                End If
            Catch ex As Exception

            End Try
            Dialog1.Dispose()
            Dialog1.Close()
            Application.DoEvents()
            t1tick = 0
            Timer1.Stop()
            Dialog18.ShowDialog()
            ' OK in Dialog18 calls CopyToBackup only when AskBackup is False; otherwise nothing is
            ' copied here.
            If Dialog18.DialogResult = System.Windows.Forms.DialogResult.OK Then
                If AskBackup = False Then
                    CopyToBackup()
                End If
            End If
            Dialog18.Dispose()
        End If
        ' Dispose runs on both paths, so the next use of the default instance Dialog1 gets a fresh
        ' form, and the styling above is applied again.
        Dialog1.Dispose()
        LLokaal.Focus()

    End Sub

    ''' <summary>
    ''' Unlike the click handlers, this sends any Yellow button straight to GhostWhite without
    ''' looking at MatchStarted, so a started match loses its Aqua mark too. The key handlers call
    ''' it whenever header data is edited.
    ''' </summary>
    Public Sub ResetButColor()
        If W1.BackColor = Color.Yellow Then
            W1.BackColor = Color.GhostWhite
        End If
        If W2.BackColor = Color.Yellow Then
            W2.BackColor = Color.GhostWhite
        End If
        If W3.BackColor = Color.Yellow Then
            W3.BackColor = Color.GhostWhite
        End If
        If W4.BackColor = Color.Yellow Then
            W4.BackColor = Color.GhostWhite
        End If
        SetDefaultColor()
    End Sub


    ''' <summary>
    ''' Tab and the WH_KEYBOARD_LL character code are swallowed. Every key clears the selection
    ''' highlight, sets DataChanged and restarts MouseOffTimer.
    ''' </summary>
    Private Sub Lokaal_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Lokaal.KeyPress
        Lokaal.Focus()
        If Asc(e.KeyChar) = WH_KEYBOARD_LL Or Asc(e.KeyChar) = 9 Then
            e.Handled = True
        End If
        ResetButColor()
        DataChanged = True

        ' MOff keeps the form from being added as a message filter more than once. Without it,
        ' AddMessageFilter would register the same form again on every key, and PreFilterMessage
        ' would run once per registration.
        If MOff = False Then
            MOff = True
            Application.AddMessageFilter(Me)  'DIT WERKT
            Application.DoEvents()
        End If
        MouseOffTimer.Start()

        FieldHasNochars = False

        ' Capitalises the start of each word: the key is upper-cased when the caret is at position
        ' 0 or just after a space, so typing "ab cd" gives "Ab Cd".
        If Lokaal.SelectionStart > 0 Then
            If Lokaal.Text(Lokaal.SelectionStart - 1) = " " Then
                e.KeyChar = Char.ToUpper(e.KeyChar)
            End If
        Else
            e.KeyChar = Char.ToUpper(e.KeyChar)
        End If

    End Sub

    ''' <summary>
    ''' Swallows Shift pressed alone. SuppressKeyPress stops any KeyPress for it, BlockShift is
    ''' raised and Shorttime is called; the other text fields repeat this pattern.
    ''' </summary>
    Private Sub Lokaal_KeyDown(sender As Object, e As KeyEventArgs) Handles Lokaal.KeyDown
        Lokaal.Focus()
        If e.KeyCode = Keys.ShiftKey Then
            e.SuppressKeyPress = True
            BlockShift = True
            e.Handled = True
            Shorttime()
        End If
    End Sub

    ''' <summary>
    ''' Applies the same filtering, message-filter registration and word capitalisation as
    ''' Lokaal_KeyPress. Here ResetButColor runs after the timer restart, which gives the same
    ''' outcome.
    ''' </summary>
    Private Sub Afdeling_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Afdeling.KeyPress

        Afdeling.Focus()
        If Asc(e.KeyChar) = WH_KEYBOARD_LL Or Asc(e.KeyChar) = 9 Then
            e.Handled = True
        End If
        If MOff = False Then
            MOff = True
            Application.AddMessageFilter(Me)  'DIT WERKT
            Application.DoEvents()
        End If
        MouseOffTimer.Start()
        ResetButColor()
        DataChanged = True
        Afdeling.Select()
        If Afdeling.SelectionStart > 0 Then
            If Afdeling.Text(Afdeling.SelectionStart - 1) = " " Then
                e.KeyChar = Char.ToUpper(e.KeyChar)
            End If
        Else
            e.KeyChar = Char.ToUpper(e.KeyChar)
        End If
    End Sub

    Private Sub Afdeling_KeyDown(sender As Object, e As KeyEventArgs) Handles Afdeling.KeyDown
        Afdeling.Focus()
        If e.KeyCode = Keys.ShiftKey Then
            e.SuppressKeyPress = True
            BlockShift = True
            e.Handled = True
            Shorttime()
        End If
    End Sub

    ''' <summary>
    ''' Only digits get through. Any other character, Backspace included, is replaced by Chr(0) and
    ''' marked handled, which is why Week_KeyDown deletes characters itself.
    ''' </summary>
    Private Sub Week_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Week.KeyPress
        Week.Focus()
        If Not Char.IsDigit(e.KeyChar) Then
            e.KeyChar = Chr(0)
            e.Handled = True
        End If
        If MOff = False Then
            MOff = True
            Application.AddMessageFilter(Me)  'DIT WERKT
            Application.DoEvents()
        End If
        MouseOffTimer.Start()
        ResetButColor()
        DataChanged = True

    End Sub

    Private Sub Week_KeyDown(sender As Object, e As KeyEventArgs) Handles Week.KeyDown
        Week.Focus()
        If e.KeyCode = Keys.ShiftKey Then
            e.SuppressKeyPress = True
            BlockShift = True
            e.Handled = True
            Shorttime()
            Exit Sub
        End If
        ' Removes the character before the caret by hand because KeyPress blocks Backspace. With
        ' "123" and the caret at 2, "1" and "3" join to "13" and the caret moves to 1; at position
        ' 0 nothing changes. A is a Byte, so the caret position must stay within 0 to 255.
        If e.KeyCode = Keys.Back Then
            Dim A As Byte
            A = Week.SelectionStart
            With Week
                If .SelectionStart > 0 Then
                    .Text = Mid(.Text, 1, .SelectionStart - 1) & Mid(.Text, .SelectionStart + 1, Len(.Text))
                    .SelectionStart = A - 1
                End If
            End With
        End If
        ' Every key except Shift reaches Shorttime here; Shift has already called it and left.
        Shorttime()
    End Sub

    ''' <summary>
    ''' Unlike the other header fields, it neither calls ResetButColor nor capitalises. It clears
    ''' t1tick and calls Shorttime on every key.
    ''' </summary>
    Private Sub Datum_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Datum.KeyPress
        Datum.Focus()
        If Asc(e.KeyChar) = WH_KEYBOARD_LL Or Asc(e.KeyChar) = 9 Then
            e.Handled = True
        End If
        If MOff = False Then
            MOff = True
            Application.AddMessageFilter(Me)  'DIT WERKT
            Application.DoEvents()
        End If
        MouseOffTimer.Start()
        DataChanged = True
        t1tick = 0

        Shorttime()
    End Sub

    ''' <summary>
    ''' Same steps as Lokaal_KeyPress, plus a Shorttime call before the capitalisation check.
    ''' </summary>
    Private Sub Thuisploeg_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Thuisploeg.KeyPress
        Thuisploeg.Focus()
        If Asc(e.KeyChar) = WH_KEYBOARD_LL Or Asc(e.KeyChar) = 9 Then
            e.Handled = True
        End If
        ResetButColor()
        DataChanged = True
        If MOff = False Then
            MOff = True
            Application.AddMessageFilter(Me)  'DIT WERKT
            Application.DoEvents()
        End If
        MouseOffTimer.Start()
        Thuisploeg.Focus()

        Shorttime()

        If Thuisploeg.SelectionStart > 0 Then
            If Thuisploeg.Text(Thuisploeg.SelectionStart - 1) = " " Then
                e.KeyChar = Char.ToUpper(e.KeyChar)
            End If
        Else
            e.KeyChar = Char.ToUpper(e.KeyChar)
        End If
    End Sub

    Private Sub Thuisploeg_KeyDown(sender As Object, e As KeyEventArgs) Handles Thuisploeg.KeyDown
        Thuisploeg.Focus()
        If e.KeyCode = Keys.ShiftKey Then
            e.SuppressKeyPress = True
            BlockShift = True
            e.Handled = True
            Shorttime()
        End If
    End Sub

    ''' <summary>
    ''' Same filtering, registration and capitalisation as Lokaal_KeyPress, without a Shorttime
    ''' call.
    ''' </summary>
    Private Sub Bezoekers_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Bezoekers.KeyPress
        Bezoekers.Focus()
        If Asc(e.KeyChar) = WH_KEYBOARD_LL Or Asc(e.KeyChar) = 9 Then
            e.Handled = True
        End If
        ResetButColor()
        DataChanged = True
        If MOff = False Then
            MOff = True
            Application.AddMessageFilter(Me)  'DIT WERKT
            Application.DoEvents()
        End If
        MouseOffTimer.Start()
        If Bezoekers.SelectionStart > 0 Then
            If Bezoekers.Text(Bezoekers.SelectionStart - 1) = " " Then
                e.KeyChar = Char.ToUpper(e.KeyChar)
            End If
        Else
            e.KeyChar = Char.ToUpper(e.KeyChar)
        End If
    End Sub

    Private Sub Bezoekers_KeyDown(sender As Object, e As KeyEventArgs) Handles Bezoekers.KeyDown
        Bezoekers.Focus()
        If e.KeyCode = Keys.ShiftKey Then
            e.SuppressKeyPress = True
            BlockShift = True
            e.Handled = True
            Shorttime()
        End If
    End Sub

    ''' <summary>
    ''' FieldHasNochars is set when the field is empty as a key goes down, and Space clears it
    ''' again, so Space in an empty field leaves it False. BlockKeyUp is raised for the
    ''' numeric-keypad divide, multiply and subtract keys and for the semicolon key.
    ''' </summary>
    Private Sub SPT1_KeyDown(sender As Object, e As KeyEventArgs) Handles SPT1.KeyDown
        SPT1.Focus()
        If SPT1.Text = "" Then
            FieldHasNochars = True
        End If
        If e.KeyCode = Keys.Space Then
            FieldHasNochars = False
        End If

        If e.KeyCode = Keys.Divide Or e.KeyCode = Keys.Multiply Or e.KeyCode = Keys.OemSemicolon Or e.KeyCode = Keys.Subtract Then
            BlockKeyUp = True
        End If

        Shorttime()
    End Sub

    ''' <summary>
    ''' Same rules as SPT1_KeyDown, applied to SPT2.
    ''' </summary>
    Private Sub SPT2_KeyDown(sender As Object, e As KeyEventArgs) Handles SPT2.KeyDown
        SPT2.Focus()
        If SPT2.Text = "" Then
            FieldHasNochars = True
        End If
        If e.KeyCode = Keys.Space Then
            FieldHasNochars = False
        End If

        If e.KeyCode = Keys.Divide Or e.KeyCode = Keys.Multiply Or e.KeyCode = Keys.OemSemicolon Or e.KeyCode = Keys.Subtract Then
            BlockKeyUp = True
        End If

        Shorttime()
    End Sub

    ''' <summary>
    ''' Same rules as SPT1_KeyDown, applied to SPT3.
    ''' </summary>
    Private Sub SPT3_KeyDown(sender As Object, e As KeyEventArgs) Handles SPT3.KeyDown
        SPT3.Focus()
        If SPT3.Text = "" Then
            FieldHasNochars = True
        End If
        If e.KeyCode = Keys.Space Then
            FieldHasNochars = False
        End If

        If e.KeyCode = Keys.Divide Or e.KeyCode = Keys.Multiply Or e.KeyCode = Keys.OemSemicolon Or e.KeyCode = Keys.Subtract Then
            BlockKeyUp = True
        End If

        Shorttime()
    End Sub
End Class
