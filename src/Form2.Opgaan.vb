' Handles the side choice for the match numbered by RecoverWed and the click behaviour of the
' form's fields. Opgaan1Click and Opgaan2Click work the same way, for the T side and the B side.
' Each may ask for confirmation on a closed match, clears the highlighting of all four rows, and,
' when any of W1 to W4 is yellow, marks the chosen side of that row and records it in opgaan and
' OpgaanCheck. Every field click handler shares one guard: while Scorebord is visible, a click
' only brings Scorebord to the front. Otherwise the click goes to Spdata, Shorttime or LongTime,
' or stops Timer1 and resets t1tick, depending on whether the row's four fields hold text.
Imports System.IO
Partial Public Class Form2
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter


    ''' <summary>
    ''' Chooses the T side for match RecoverWed. Afterwards opgaan(n) is True, the T marker of row n
    ''' is shown and LThuisploeg is yellow.
    ''' </summary>
    Sub Opgaan1Click()
        ' Confirmation is only needed when opgaan(n) is False, that is, when the T side is not
        ' already recorded for this match and picking it changes the choice.
        If Not opgaan(RecoverWed) Then
            ' The four cases are identical, so together they test WedstrijdAfgesloten(RecoverWed).
            ' A RecoverWed outside 1 to 4 gets no prompt and falls through to the reset below.
            Select Case RecoverWed
                Case 1
                    If WedstrijdAfgesloten(1) Then
                        Dialog1.Width = 800
                        Dialog1.Label1.Text = "Opgaande speler van wedstrijd " & RecoverWed & " omwisselen?"
                        Dialog1.ShowDialog()
                        ' Cancelling exits before any flag, timer or colour is touched. Disposing
                        ' the default instance after each use makes the next access to Dialog1
                        ' build a fresh form, which is why Width and Label1 are set again before
                        ' every ShowDialog.
                        If Not Dialog1.DialogResult = DialogResult.OK Then Dialog1.Dispose() : Exit Sub
                        Dialog1.Dispose()
                    End If
                Case 2
                    If WedstrijdAfgesloten(2) Then
                        Dialog1.Width = 800
                        Dialog1.Label1.Text = "Opgaande speler van wedstrijd " & RecoverWed & " omwisselen?"
                        Dialog1.ShowDialog()
                        If Not Dialog1.DialogResult = DialogResult.OK Then Dialog1.Dispose() : Exit Sub
                        Dialog1.Dispose()
                    End If
                Case 3
                    If WedstrijdAfgesloten(3) Then
                        Dialog1.Width = 800
                        Dialog1.Label1.Text = "Opgaande speler van wedstrijd " & RecoverWed & " omwisselen?"
                        Dialog1.ShowDialog()
                        If Not Dialog1.DialogResult = DialogResult.OK Then Dialog1.Dispose() : Exit Sub
                        Dialog1.Dispose()
                    End If
                Case 4
                    If WedstrijdAfgesloten(4) Then
                        Dialog1.Width = 800
                        Dialog1.Label1.Text = "Opgaande speler van wedstrijd " & RecoverWed & " omwisselen?"
                        Dialog1.ShowDialog()
                        If Not Dialog1.DialogResult = DialogResult.OK Then Dialog1.Dispose() : Exit Sub
                        Dialog1.Dispose()
                    End If
            End Select
        End If
        ' The reset from here on runs even if the selection block below is skipped. It hides all T
        ' and B markers and returns every row's name fields to white.
        DataChanged = True
        ' Timer1 is stopped and t1tick zeroed together here, as in the click handlers further
        ' down.
        Timer1.Stop()
        t1tick = 0
        T1.Visible = False
        T2.Visible = False
        T3.Visible = False
        T4.Visible = False
        B1.Visible = False
        B2.Visible = False
        B3.Visible = False
        B4.Visible = False
        SPT1.BackColor = Color.White
        SPT2.BackColor = Color.White
        SPT3.BackColor = Color.White
        SPT4.BackColor = Color.White
        SPB1.BackColor = Color.White
        SPB2.BackColor = Color.White
        SPB3.BackColor = Color.White
        SPB4.BackColor = Color.White
        LBezoekers.BackColor = Color.White
        ' The double negation reduces to "W1, W2, W3 or W4 is yellow". For example, with only W3
        ' yellow the inner And is False, so Not makes it True and the branch runs. With none
        ' yellow, opgaan and OpgaanCheck keep their old values.
        If Not (Not W1.BackColor = Color.Yellow And Not W2.BackColor = Color.Yellow And Not W3.BackColor = Color.Yellow And Not W4.BackColor = Color.Yellow) Then

            ' When ResetTime is set, the stored files of this match are removed. For match 2 these
            ' are T2.dat and B2.dat in iniDir. The flag is cleared straight after, so the removal
            ' happens once per setting.
            If ResetTime Then
                If File.Exists(iniDir & "T" & RecoverWed & ".dat") Then

                    fso.DeleteFile(iniDir & "T" & RecoverWed & ".dat", True)

                End If

                If File.Exists(iniDir & "B" & RecoverWed & ".dat") Then

                    fso.DeleteFile(iniDir & "B" & RecoverWed & ".dat", True)

                End If
            End If

            ResetTime = False
            ' Focus goes back to LLokaal, and FieldHasNochars is cleared, as in Me_Click.
            LLokaal.Focus()
            FieldHasNochars = False
            ' Each of the four blocks shows the T marker of its row, highlights SPTn in lime and
            ' sets opgaan(n) True. For match 1, LBezoekers needs no extra line because it was
            ' already set white above.
            If RecoverWed = 1 Then
                T1.Visible = True
                SPT1.BackColor = Color.Lime
                SPT1.ForeColor = Color.Black

                opgaan(1) = True
                LThuisploeg.BackColor = Color.Yellow

            End If
            If RecoverWed = 2 Then
                T2.Visible = True
                SPT2.BackColor = Color.Lime
                SPT2.ForeColor = Color.Black

                opgaan(2) = True
                LThuisploeg.BackColor = Color.Yellow
                LBezoekers.BackColor = Color.White
            End If
            If RecoverWed = 3 Then
                T3.Visible = True
                SPT3.BackColor = Color.Lime
                SPT3.ForeColor = Color.Black

                opgaan(3) = True
                LThuisploeg.BackColor = Color.Yellow
                LBezoekers.BackColor = Color.White
            End If
            If RecoverWed = 4 Then
                T4.Visible = True
                SPT4.BackColor = Color.Lime
                SPT4.ForeColor = Color.Black

                opgaan(4) = True
                LThuisploeg.BackColor = Color.Yellow
                LBezoekers.BackColor = Color.White
            End If

            ' OpgaanCheck is set whichever side is chosen, so it only records that a choice was
            ' made, while opgaan(n) holds which side.
            OpgaanCheck(RecoverWed) = True

        End If

    End Sub

    ''' <summary>
    ''' Chooses the B side for match RecoverWed, mirroring Opgaan1Click. Afterwards opgaan(n) is
    ''' False, the B marker of row n is shown and LBezoekers is yellow.
    ''' </summary>
    Sub Opgaan2Click()
        ' Here the prompt appears when opgaan(n) is True, meaning the T side is recorded and is
        ' being switched to B.
        If opgaan(RecoverWed) Then
            Select Case RecoverWed
                Case 1
                    If WedstrijdAfgesloten(1) Then
                        Dialog1.Width = 800
                        Dialog1.Label1.Text = "Opgaande speler van wedstrijd " & RecoverWed & " omwisselen?"
                        Dialog1.ShowDialog()
                        ' As in Opgaan1Click, a cancel leaves everything unchanged and the
                        ' disposed dialog is rebuilt on its next use.
                        If Not Dialog1.DialogResult = DialogResult.OK Then Dialog1.Dispose() : Exit Sub
                        Dialog1.Dispose()

                    End If
                Case 2
                    If WedstrijdAfgesloten(2) Then
                        Dialog1.Width = 800
                        Dialog1.Label1.Text = "Opgaande speler van wedstrijd " & RecoverWed & " omwisselen?"
                        Dialog1.ShowDialog()
                        If Not Dialog1.DialogResult = DialogResult.OK Then Dialog1.Dispose() : Exit Sub
                        Dialog1.Dispose()
                    End If
                Case 3
                    If WedstrijdAfgesloten(3) Then
                        Dialog1.Width = 800
                        Dialog1.Label1.Text = "Opgaande speler van wedstrijd " & RecoverWed & " omwisselen?"
                        Dialog1.ShowDialog()
                        If Not Dialog1.DialogResult = DialogResult.OK Then Dialog1.Dispose() : Exit Sub
                        Dialog1.Dispose()
                    End If
                Case 4
                    If WedstrijdAfgesloten(4) Then
                        Dialog1.Width = 800
                        Dialog1.Label1.Text = "Opgaande speler van wedstrijd " & RecoverWed & " omwisselen?"
                        Dialog1.ShowDialog()
                        If Not Dialog1.DialogResult = DialogResult.OK Then Dialog1.Dispose() : Exit Sub
                        Dialog1.Dispose()
                    End If
            End Select
        End If
        Timer1.Stop()
        t1tick = 0
        DataChanged = True
        T1.Visible = False
        T2.Visible = False
        T3.Visible = False
        T4.Visible = False
        B1.Visible = False
        B2.Visible = False
        B3.Visible = False
        B4.Visible = False
        SPT1.BackColor = Color.White
        SPT2.BackColor = Color.White
        SPT3.BackColor = Color.White
        SPT4.BackColor = Color.White

        SPB1.BackColor = Color.White
        SPB2.BackColor = Color.White
        SPB3.BackColor = Color.White
        SPB4.BackColor = Color.White
        ' LThuisploeg is cleared here, where Opgaan1Click clears LBezoekers instead, so after
        ' either method only the chosen side's label can be yellow.
        LThuisploeg.BackColor = Color.White
        ' This is the same any-of-W1-to-W4-yellow test as in Opgaan1Click. Without it, only the
        ' reset above takes effect.
        If Not (Not W1.BackColor = Color.Yellow And Not W2.BackColor = Color.Yellow And Not W3.BackColor = Color.Yellow And Not W4.BackColor = Color.Yellow) Then

            If ResetTime Then
                If File.Exists(iniDir & "T" & RecoverWed & ".dat") Then

                    fso.DeleteFile(iniDir & "T" & RecoverWed & ".dat", True)

                End If

                If File.Exists(iniDir & "B" & RecoverWed & ".dat") Then

                    fso.DeleteFile(iniDir & "B" & RecoverWed & ".dat", True)

                End If
            End If

            ResetTime = False
            LLokaal.Focus()
            FieldHasNochars = False
            ' For match 1, LThuisploeg is already white from the reset, so only LBezoekers is set.
            If RecoverWed = 1 Then
                B1.Visible = True
                SPB1.BackColor = Color.Lime
                SPB1.ForeColor = Color.Black

                LBezoekers.BackColor = Color.Yellow
                ' Setting opgaan(n) False is what makes a later Opgaan1Click on a closed match ask
                ' for confirmation.
                opgaan(1) = False
            End If
            If RecoverWed = 2 Then
                If System.IO.File.Exists(iniDir & "B2.dat") Then

                    fso.DeleteFile(iniDir & "B2.dat", True)

                End If
                B2.Visible = True
                SPB2.BackColor = Color.Lime
                SPB2.ForeColor = Color.Black

                opgaan(2) = False
                LThuisploeg.BackColor = Color.White
                LBezoekers.BackColor = Color.Yellow
            End If
            If RecoverWed = 3 Then
                B3.Visible = True
                SPB3.BackColor = Color.Lime
                SPB3.ForeColor = Color.Black

                opgaan(3) = False
                LThuisploeg.BackColor = Color.White
                LBezoekers.BackColor = Color.Yellow
            End If
            If RecoverWed = 4 Then
                B4.Visible = True
                SPB4.BackColor = Color.Lime
                SPB4.ForeColor = Color.Black

                opgaan(4) = False
                LThuisploeg.BackColor = Color.White
                LBezoekers.BackColor = Color.Yellow
            End If


            OpgaanCheck(RecoverWed) = True
        End If
    End Sub

    ''' <summary>
    ''' Brings up the help form modally and afterwards returns focus and the cursor to the main
    ''' form.
    ''' </summary>
    Private Sub Help_Click_1(sender As Object, e As EventArgs) Handles HelpKnop.Click
        ' Both timers are stopped before the Scorebord check, so the countdown is halted even when
        ' the method exits early.
        PageLoadISReady.Stop()
        Me.TopMost = False
        Timer1.Stop()
        t1tick = 0

        If Scorebord.Visible Then Scorebord.TopMost = True : Exit Sub

        Me.TopMost = False
        t1tick = 0
        Timer1.Stop()
        ' ShowDialog blocks until Help closes, so the cursor move and focus change happen only
        ' after the user leaves help.
        Help.ShowDialog()
        ' The cursor is placed centred under LThuisploeg. With Location.X 100, Width 200, Bottom
        ' 150 and Height 30, X is 100 + 200/2 = 200 and Y is 150 + 60 = 210. CInt is needed
        ' because / produces a Double.
        SetCursorPos(CInt(LThuisploeg.Location.X + (LThuisploeg.Width / 2)), LThuisploeg.Bounds.Bottom + (LThuisploeg.Height * 2))
        Help.Dispose()
        Application.DoEvents()
        LLokaal.Focus()
        ' Setting TopMost True, letting the message loop run, then setting it False raises the
        ' form above other windows once without keeping it pinned there.
        Me.TopMost = True
        Application.DoEvents()
        Me.TopMost = False

    End Sub
    ''' <summary>
    ''' Clicking the form background cancels any running countdown and sends focus back to LLokaal.
    ''' </summary>
    Private Sub Me_Click(sender As Object, e As EventArgs) Handles Me.Click
        If Scorebord.Visible Then Scorebord.TopMost = True : Exit Sub
        t1tick = 0
        Timer1.Stop()
        LLokaal.Focus()
        FieldHasNochars = False
    End Sub
    ''' <summary>
    ''' Lokaal, Week, Afdeling, Thuisploeg and Bezoekers all go to Spdata after the Scorebord guard.
    ''' Only Datum goes to Shorttime.
    ''' </summary>
    Private Sub Lokaal_Click(sender As Object, e As EventArgs) Handles Lokaal.Click
        If Scorebord.Visible Then Scorebord.TopMost = True : Exit Sub
        Spdata()
    End Sub
    Private Sub Datum_Click(sender As Object, e As EventArgs) Handles Datum.Click
        If Scorebord.Visible Then Scorebord.TopMost = True : Exit Sub
        Shorttime()
    End Sub
    Private Sub Week_Click(sender As Object, e As EventArgs) Handles Week.Click
        If Scorebord.Visible Then Scorebord.TopMost = True : Exit Sub
        Spdata()
    End Sub
    Private Sub Afdeling_Click(sender As Object, e As EventArgs) Handles Afdeling.Click
        If Scorebord.Visible Then Scorebord.TopMost = True : Exit Sub
        Spdata()
    End Sub
    Private Sub Thuisploeg_Click(sender As Object, e As EventArgs) Handles Thuisploeg.Click
        If Scorebord.Visible Then Scorebord.TopMost = True : Exit Sub
        Spdata()
    End Sub
    Private Sub Bezoekers_Click(sender As Object, e As EventArgs) Handles Bezoekers.Click
        If Scorebord.Visible Then Scorebord.TopMost = True : Exit Sub
        Spdata()
    End Sub
    ''' <summary>
    ''' The SPTn and SPBn handlers test the same four fields of row n: SPTn, TSPSTn, SPBn and
    ''' TSPSBn.
    ''' </summary>
    Private Sub SPT1_Click(sender As Object, e As EventArgs) Handles SPT1.Click
        If Scorebord.Visible Then Scorebord.TopMost = True : Exit Sub
        FieldHasNochars = False
        ' If any of the four fields is empty, for example TSPST1 blank, LongTime runs instead of
        ' Shorttime. Only a fully filled row reaches Shorttime.
        If SPT1.Text = "" Or TSPST1.Text = "" Or SPB1.Text = "" Or TSPSB1.Text = "" Then LongTime() : Exit Sub
        Shorttime()
    End Sub
    ''' <summary>
    ''' Same test as row 1, applied to row 2.
    ''' </summary>
    Private Sub SPT2_Click(sender As Object, e As EventArgs) Handles SPT2.Click
        If Scorebord.Visible Then Scorebord.TopMost = True : Exit Sub
        FieldHasNochars = False
        If SPT2.Text = "" Or TSPST2.Text = "" Or SPB2.Text = "" Or TSPSB2.Text = "" Then LongTime() : Exit Sub
        Shorttime()
    End Sub
    Private Sub SPT3_Click(sender As Object, e As EventArgs) Handles SPT3.Click
        If Scorebord.Visible Then Scorebord.TopMost = True : Exit Sub
        FieldHasNochars = False
        If SPT3.Text = "" Or TSPST3.Text = "" Or SPB3.Text = "" Or TSPSB3.Text = "" Then LongTime() : Exit Sub
        Shorttime()
    End Sub
    ''' <summary>
    ''' Same test as row 1, applied to row 4.
    ''' </summary>
    Private Sub SPT4_Click(sender As Object, e As EventArgs) Handles SPT4.Click
        If Scorebord.Visible Then Scorebord.TopMost = True : Exit Sub
        FieldHasNochars = False
        If SPT4.Text = "" Or TSPST4.Text = "" Or SPB4.Text = "" Or TSPSB4.Text = "" Then LongTime() : Exit Sub
        Shorttime()
    End Sub
    ''' <summary>
    ''' Clicking either name of a row applies the identical four-field test, so SPB1 behaves exactly
    ''' like SPT1.
    ''' </summary>
    Private Sub SPB1_Click(sender As Object, e As EventArgs) Handles SPB1.Click
        If Scorebord.Visible Then Scorebord.TopMost = True : Exit Sub
        FieldHasNochars = False
        If SPT1.Text = "" Or TSPST1.Text = "" Or SPB1.Text = "" Or TSPSB1.Text = "" Then LongTime() : Exit Sub
        Shorttime()
    End Sub
    Private Sub SPB2_Click(sender As Object, e As EventArgs) Handles SPB2.Click
        If Scorebord.Visible Then Scorebord.TopMost = True : Exit Sub
        FieldHasNochars = False
        If SPT2.Text = "" Or TSPST2.Text = "" Or SPB2.Text = "" Or TSPSB2.Text = "" Then LongTime() : Exit Sub
        Shorttime()
    End Sub
    Private Sub SPB3_Click(sender As Object, e As EventArgs) Handles SPB3.Click
        If Scorebord.Visible Then Scorebord.TopMost = True : Exit Sub
        FieldHasNochars = False
        If SPT3.Text = "" Or TSPST3.Text = "" Or SPB3.Text = "" Or TSPSB3.Text = "" Then LongTime() : Exit Sub
        Shorttime()
    End Sub
    ''' <summary>
    ''' Same test as SPT4.
    ''' </summary>
    Private Sub SPB4_Click(sender As Object, e As EventArgs) Handles SPB4.Click
        If Scorebord.Visible Then Scorebord.TopMost = True : Exit Sub
        FieldHasNochars = False
        If SPT4.Text = "" Or TSPST4.Text = "" Or SPB4.Text = "" Or TSPSB4.Text = "" Then LongTime() : Exit Sub
        Shorttime()
    End Sub
    ''' <summary>
    ''' The TSPSTn and TSPSBn handlers never call LongTime. A row with any empty field just stops
    ''' Timer1 and zeroes t1tick.
    ''' </summary>
    Private Sub TSPST1_Click(sender As Object, e As EventArgs) Handles TSPST1.Click
        If Scorebord.Visible Then Scorebord.TopMost = True : Exit Sub
        ' A filled row still goes to Shorttime, as the name fields do.
        If TSPST1.Text = "" Or SPT1.Text = "" Or SPB1.Text = "" Or TSPSB1.Text = "" Then t1tick = 0 : Timer1.Stop() : Exit Sub
        Shorttime()
    End Sub
    Private Sub TSPST2_Click(sender As Object, e As EventArgs) Handles TSPST2.Click
        If Scorebord.Visible Then Scorebord.TopMost = True : Exit Sub
        If TSPST2.Text = "" Or SPT2.Text = "" Or SPB2.Text = "" Or TSPSB2.Text = "" Then t1tick = 0 : Timer1.Stop() : Exit Sub
        Shorttime()
    End Sub
    Private Sub TSPST3_Click(sender As Object, e As EventArgs) Handles TSPST3.Click
        If Scorebord.Visible Then Scorebord.TopMost = True : Exit Sub
        If TSPST3.Text = "" Or SPT3.Text = "" Or SPB3.Text = "" Or TSPSB3.Text = "" Then t1tick = 0 : Timer1.Stop() : Exit Sub
        Shorttime()
    End Sub
    ''' <summary>
    ''' Same handling as TSPST1, applied to row 4.
    ''' </summary>
    Private Sub TSPST4_Click(sender As Object, e As EventArgs) Handles TSPST4.Click
        If Scorebord.Visible Then Scorebord.TopMost = True : Exit Sub
        If TSPST4.Text = "" Or SPT4.Text = "" Or SPB4.Text = "" Or TSPSB4.Text = "" Then t1tick = 0 : Timer1.Stop() : Exit Sub
        Shorttime()
    End Sub
    ''' <summary>
    ''' The fields are listed in a different order here, but Or evaluates every operand, so the
    ''' outcome matches the TSPST1 handler.
    ''' </summary>
    Private Sub TSPSB1_Click(sender As Object, e As EventArgs) Handles TSPSB1.Click
        If Scorebord.Visible Then Scorebord.TopMost = True : Exit Sub
        If TSPSB1.Text = "" Or SPB1.Text = "" Or SPT1.Text = "" Or TSPST1.Text = "" Then t1tick = 0 : Timer1.Stop() : Exit Sub
        Shorttime()
    End Sub
    Private Sub TSPSB2_Click(sender As Object, e As EventArgs) Handles TSPSB2.Click
        If Scorebord.Visible Then Scorebord.TopMost = True : Exit Sub
        If TSPSB2.Text = "" Or SPB2.Text = "" Or SPT2.Text = "" Or TSPST2.Text = "" Then t1tick = 0 : Timer1.Stop() : Exit Sub
        Shorttime()
    End Sub
    Private Sub TSPSB3_Click(sender As Object, e As EventArgs) Handles TSPSB3.Click
        If Scorebord.Visible Then Scorebord.TopMost = True : Exit Sub
        If TSPSB3.Text = "" Or SPB3.Text = "" Or SPT3.Text = "" Or TSPST3.Text = "" Then t1tick = 0 : Timer1.Stop() : Exit Sub
        Shorttime()
    End Sub
    ''' <summary>
    ''' Same handling as TSPSB1, applied to row 4.
    ''' </summary>
    Private Sub TSPSB4_Click(sender As Object, e As EventArgs) Handles TSPSB4.Click
        If Scorebord.Visible Then Scorebord.TopMost = True : Exit Sub
        If TSPSB4.Text = "" Or SPB4.Text = "" Or SPT4.Text = "" Or TSPST4.Text = "" Then t1tick = 0 : Timer1.Stop() : Exit Sub
        Shorttime()
    End Sub

End Class
