Partial Public Class Dialog18
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Back colour of the points button being edited, saved before it turns Aqua and restored on
    ''' every exit of the PuT and PuB click handlers. It is one field shared by all of them, so each
    ''' click overwrites the colour saved by the one before.
    ''' </summary>
    Dim Bcolor As Color

    ''' <summary>
    ''' A Yellow Tb3 keeps its colour when the pointer leaves. Any other colour goes back to White.
    ''' Nothing changes while MouseEnterBlock is set.
    ''' </summary>
    Private Sub PlB3_MouseLeave(sender As Object, e As EventArgs) Handles PlB3.MouseLeave
        If Not MouseEnterBlock Then
            If Tb3.BackColor = Color.Yellow Then
            Else
                Tb3.BackColor = Color.White
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hovering row 4 selects the visitors list: Bezoekers gets SelectColor with white text and
    ''' Thuisploeg gets ListColor with black text. This happens only after server data is loaded and
    ''' while Email is not LightGray.
    ''' </summary>
    Private Sub Tb4_MouseEnter(sender As Object, e As EventArgs) Handles Tb4.MouseEnter
        If Not MouseEnterBlock Then
            If DataFromServerOkay And Email.BackColor <> Color.LightGray Then
                ' Both reset calls run before any colour below is set, so the colours set here are
                ' the ones that remain.
                ResetRColor()
                ResetLColor()
                Bezoekers.BackColor = SelectColor
                Thuisploeg.BackColor = ListColor
                Bezoekers.ForeColor = Color.White
                Thuisploeg.ForeColor = Color.Black
                LeftList = False
                ' A Yellow box keeps its colour and an empty box is not highlighted. Only a
                ' filled, non-Yellow box turns Aqua.
                If Tb4.BackColor = Color.Yellow Then
                ElseIf Tb4.Text = "" Then
                Else
                    Tb4.BackColor = Color.Aqua
                End If
                ' LastPosition records the row last hovered (4 here). The team-slot handlers set
                ' it to 1 after a successful load.
                LastPosition = 4
                lastListLeft = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same steps as Tb4_MouseEnter, so hovering either the name box or PlB4 selects row 4.
    ''' </summary>
    Private Sub PlB4_MouseEnter(sender As Object, e As EventArgs) Handles PlB4.MouseEnter
        If Not MouseEnterBlock Then
            If DataFromServerOkay And Email.BackColor <> Color.LightGray Then
                ResetRColor()
                ResetLColor()
                Bezoekers.BackColor = SelectColor
                Thuisploeg.BackColor = ListColor
                Bezoekers.ForeColor = Color.White
                Thuisploeg.ForeColor = Color.Black
                LeftList = False
                If Tb4.BackColor = Color.Yellow Then
                ElseIf Tb4.Text = "" Then
                Else
                    Tb4.BackColor = Color.Aqua
                End If
                LastPosition = 4
                lastListLeft = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Undoes the Aqua from the enter handlers. Yellow is kept, so a marked row stays marked after
    ''' the pointer leaves.
    ''' </summary>
    Private Sub Tb4_MouseLeave(sender As Object, e As EventArgs) Handles Tb4.MouseLeave
        If Not MouseEnterBlock Then
            If Tb4.BackColor = Color.Yellow Then
            Else
                Tb4.BackColor = Color.White
            End If
        End If
    End Sub

    ''' <summary>
    ''' Leaving PlB4 restores Tb4, not PlB4 itself, matching PlB4_MouseEnter, which highlights Tb4.
    ''' </summary>
    Private Sub PlB4_MouseLeave(sender As Object, e As EventArgs) Handles PlB4.MouseLeave
        If Not MouseEnterBlock Then
            If Tb4.BackColor = Color.Yellow Then
            Else
                Tb4.BackColor = Color.White
            End If
        End If
    End Sub

    ''' <summary>
    ''' Row 5 version of the hover selection. It keeps the same Yellow and empty-box rules and sets
    ''' LastPosition to 5.
    ''' </summary>
    Private Sub Tb5_MouseEnter(sender As Object, e As EventArgs) Handles Tb5.MouseEnter
        If Not MouseEnterBlock Then
            If DataFromServerOkay And Email.BackColor <> Color.LightGray Then
                ResetRColor()
                ResetLColor()
                Bezoekers.BackColor = SelectColor
                Thuisploeg.BackColor = ListColor
                Bezoekers.ForeColor = Color.White
                Thuisploeg.ForeColor = Color.Black
                LeftList = False
                If Tb5.BackColor = Color.Yellow Then
                ElseIf Tb5.Text = "" Then
                Else
                    Tb5.BackColor = Color.Aqua
                End If
                LastPosition = 5
                lastListLeft = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hovering PlB5 selects row 5 exactly as hovering Tb5 does.
    ''' </summary>
    Private Sub PlB5_MouseEnter(sender As Object, e As EventArgs) Handles PlB5.MouseEnter
        If Not MouseEnterBlock Then
            If DataFromServerOkay And Email.BackColor <> Color.LightGray Then
                ResetRColor()
                ResetLColor()
                Bezoekers.BackColor = SelectColor
                Thuisploeg.BackColor = ListColor
                Bezoekers.ForeColor = Color.White
                Thuisploeg.ForeColor = Color.Black
                LeftList = False
                If Tb5.BackColor = Color.Yellow Then
                ElseIf Tb5.Text = "" Then
                Else
                    Tb5.BackColor = Color.Aqua
                End If
                LastPosition = 5
                lastListLeft = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Tb5 returns to White unless it is Yellow.
    ''' </summary>
    Private Sub Tb5_MouseLeave(sender As Object, e As EventArgs) Handles Tb5.MouseLeave
        If Not MouseEnterBlock Then
            If Tb5.BackColor = Color.Yellow Then
            Else
                Tb5.BackColor = Color.White
            End If
        End If
    End Sub

    ''' <summary>
    ''' Leaving PlB5 resets Tb5's colour, the box that PlB5_MouseEnter highlighted.
    ''' </summary>
    Private Sub PlB5_MouseLeave(sender As Object, e As EventArgs) Handles PlB5.MouseLeave
        If Not MouseEnterBlock Then
            If Tb5.BackColor = Color.Yellow Then
            Else
                Tb5.BackColor = Color.White
            End If
        End If
    End Sub

    ''' <summary>
    ''' Row 6 hover selection, with LastPosition = 6 and lastListLeft set as for rows 4 and 5.
    ''' </summary>
    Private Sub Tb6_MouseEnter(sender As Object, e As EventArgs) Handles Tb6.MouseEnter
        If Not MouseEnterBlock Then
            If DataFromServerOkay And Email.BackColor <> Color.LightGray Then
                ResetRColor()
                ResetLColor()
                Bezoekers.BackColor = SelectColor
                Thuisploeg.BackColor = ListColor
                Bezoekers.ForeColor = Color.White
                Thuisploeg.ForeColor = Color.Black
                LeftList = False
                If Tb6.BackColor = Color.Yellow Then
                ElseIf Tb6.Text = "" Then
                Else
                    Tb6.BackColor = Color.Aqua
                End If
                LastPosition = 6
                lastListLeft = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' PlB6 mirrors Tb6_MouseEnter so both controls of row 6 behave alike.
    ''' </summary>
    Private Sub PlB6_MouseEnter(sender As Object, e As EventArgs) Handles PlB6.MouseEnter
        If Not MouseEnterBlock Then
            If DataFromServerOkay And Email.BackColor <> Color.LightGray Then
                ResetRColor()
                ResetLColor()
                Bezoekers.BackColor = SelectColor
                Thuisploeg.BackColor = ListColor
                Bezoekers.ForeColor = Color.White
                Thuisploeg.ForeColor = Color.Black
                LeftList = False
                If Tb6.BackColor = Color.Yellow Then
                ElseIf Tb6.Text = "" Then
                Else
                    Tb6.BackColor = Color.Aqua
                End If
                LastPosition = 6
                lastListLeft = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the row 6 hover colour, keeping Yellow.
    ''' </summary>
    Private Sub Tb6_MouseLeave(sender As Object, e As EventArgs) Handles Tb6.MouseLeave
        If Not MouseEnterBlock Then
            If Tb6.BackColor = Color.Yellow Then
            Else
                Tb6.BackColor = Color.White
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets Tb6 when the pointer leaves PlB6.
    ''' </summary>
    Private Sub PlB6_MouseLeave(sender As Object, e As EventArgs) Handles PlB6.MouseLeave
        If Not MouseEnterBlock Then
            If Tb6.BackColor = Color.Yellow Then
            Else
                Tb6.BackColor = Color.White
            End If
        End If
    End Sub

    ''' <summary>
    ''' Row 7 hover selection, with LastPosition = 7.
    ''' </summary>
    Private Sub Tb7_MouseEnter(sender As Object, e As EventArgs) Handles Tb7.MouseEnter
        If Not MouseEnterBlock Then
            If DataFromServerOkay And Email.BackColor <> Color.LightGray Then
                ResetRColor()
                ResetLColor()
                Bezoekers.BackColor = SelectColor
                Thuisploeg.BackColor = ListColor
                Bezoekers.ForeColor = Color.White
                Thuisploeg.ForeColor = Color.Black
                LeftList = False
                If Tb7.BackColor = Color.Yellow Then
                ElseIf Tb7.Text = "" Then
                Else
                    Tb7.BackColor = Color.Aqua
                End If
                LastPosition = 7
                lastListLeft = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hovering PlB7 selects row 7 exactly as hovering Tb7 does.
    ''' </summary>
    Private Sub PlB7_MouseEnter(sender As Object, e As EventArgs) Handles PlB7.MouseEnter
        If Not MouseEnterBlock Then
            If DataFromServerOkay And Email.BackColor <> Color.LightGray Then
                ResetRColor()
                ResetLColor()
                Bezoekers.BackColor = SelectColor
                Thuisploeg.BackColor = ListColor
                Bezoekers.ForeColor = Color.White
                Thuisploeg.ForeColor = Color.Black
                LeftList = False
                If Tb7.BackColor = Color.Yellow Then
                ElseIf Tb7.Text = "" Then
                Else
                    Tb7.BackColor = Color.Aqua
                End If
                LastPosition = 7
                lastListLeft = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Tb7 returns to White unless it is Yellow.
    ''' </summary>
    Private Sub Tb7_MouseLeave(sender As Object, e As EventArgs) Handles Tb7.MouseLeave
        If Not MouseEnterBlock Then
            If Tb7.BackColor = Color.Yellow Then
            Else
                Tb7.BackColor = Color.White
            End If
        End If
    End Sub

    ''' <summary>
    ''' Leaving PlB7 resets Tb7's colour.
    ''' </summary>
    Private Sub PlB7_MouseLeave(sender As Object, e As EventArgs) Handles PlB7.MouseLeave
        If Not MouseEnterBlock Then
            If Tb7.BackColor = Color.Yellow Then
            Else
                Tb7.BackColor = Color.White
            End If
        End If
    End Sub

    ''' <summary>
    ''' Edits home-side points for row 1 in the modal Dialog16, then checks the result against a
    ''' minimum. Under ZALDEREN with SLT(1), a zero returns at once without writing PuT1.Text. In
    ''' PuT2 to PuT5 a zero in that case goes on to the minimum check.
    ''' </summary>
    Private Sub PuT1_Click(sender As Object, e As MouseEventArgs) Handles PuT1.Click
        Ts1.Focus()
        If PuT1.Text <> "" Then
            ' Val parses the leading number of the text. "12" gives 12, and text that starts with
            ' no digit gives 0.
            EditedTSP = Val(PuT1.Text)
            ' Saved before the Aqua highlight so that every exit can put the original colour back.
            Bcolor = PuT1.BackColor
            PuT1.BackColor = Color.Aqua
            Gegevensophalen.Visible = False
            ' Dialog16 opens 8 pixels right of the button, adding the form's Left to the button's
            ' Right. With ResV 1024, client height 768 and a button Top of 50, LocTop is 50 + 128
            ' + 8 = 186.
            Dialog16.LocLeft = PuT1.Right + Left + 8
            Dialog16.LocTop = PuT1.Top + (Scorebord.ResV - ClientSize.Height) / 2 + 8
            Dialog16.label2.Text = EditedTSP
            Dialog16.ShowDialog()
            Dialog16.Dispose()

            ' The ZALDEREN/SLT branch compares against GecorigeerdePuntenT. Every other case,
            ' including ZALDEREN without SLT, compares against TSPA.
            If Comp = "ZALDEREN" And SLT(1) = True Then
                ' Exit Sub skips the minimum check and the total update. The colour and
                ' Gegevensophalen are restored first.
                If EditedTSP = 0 Then
                    PuT1.BackColor = Bcolor
                    Gegevensophalen.Visible = True
                    Exit Sub
                Else
                    ' With a minimum of 10 and an edited value of 8, Dialog13 reports the minimum
                    ' and PuT1 is set to 10. An edited value of exactly 10 passes.
                    If GecorigeerdePuntenT(1) > EditedTSP Then
                        Dialog13.BackColor = Color.GreenYellow
                        Dialog13.Label1.Text = "Punten voor " & Ts1.Text
                        Dialog13.Label2.Text = "mag niet minder zijn dan " & GecorigeerdePuntenT(1)
                        Dialog13.ShowDialog()
                        Dialog13.Dispose()
                        Gegevensophalen.Visible = True
                        PuT1.BackColor = Bcolor
                        PuT1.Text = GecorigeerdePuntenT(1)
                        Exit Sub
                    End If
                End If
            Else
                ' Outside the ZALDEREN/SLT case, a zero from the editor puts TSPA(1) back silently
                ' instead of showing the minimum message.
                If EditedTSP = 0 Then
                    PuT1.Text = TSPA(1)
                    PuT1.BackColor = Bcolor
                    Gegevensophalen.Visible = True
                    Exit Sub
                Else
                    ' Only a value strictly below TSPA(1) is refused. With TSPA(1) = 15, an entry
                    ' of 15 is accepted and 14 is replaced by 15.
                    If TSPA(1) > EditedTSP Then
                        Dialog13.BackColor = Color.GreenYellow
                        Dialog13.Label1.Text = "Punten voor " & Ts1.Text
                        Dialog13.Label2.Text = "mag niet minder zijn dan " & TSPA(1)
                        Dialog13.ShowDialog()
                        Dialog13.Dispose()
                        Gegevensophalen.Visible = True
                        PuT1.Text = TSPA(1)
                        PuT1.BackColor = Bcolor
                        Exit Sub
                    End If
                End If
            End If

            ' Any edit that reaches here has passed the minimum check of its branch, so the value
            ' written is at least that minimum.
            Gegevensophalen.Visible = True
            If Comp = "ZALDEREN" Then
                If SLT(1) = True And GecorigeerdePuntenT(1) > EditedTSP Then
                    PuT1.Text = GecorigeerdePuntenT(1)
                Else
                    PuT1.Text = EditedTSP
                End If
            Else
                PuT1.Text = EditedTSP
            End If


            PuT1.BackColor = Bcolor

            ' Home totals are recomputed only for KVA with TPloegOkay set. Refused or zero entries
            ' never get here because they exit earlier.
            If Comp = "KVA" And TPloegOkay = True Then
                GetVALVOTOTotalA()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Row 2 counterpart of PuT1_Click. Under ZALDEREN with SLT(2), a zero is compared with
    ''' GecorigeerdePuntenT(2), so any positive minimum shows Dialog13 and writes that minimum.
    ''' </summary>
    Private Sub PuT2_Click(sender As Object, e As MouseEventArgs) Handles PuT2.Click
        Ts2.Focus()
        If PuT2.Text <> "" Then
            EditedTSP = Val(PuT2.Text)
            Bcolor = PuT2.BackColor
            PuT2.BackColor = Color.Aqua
            Gegevensophalen.Visible = False
            ' Dialog16 is placed the same way as for row 1, measured from PuT2's position.
            Dialog16.LocLeft = PuT2.Right + Left + 8
            Dialog16.LocTop = PuT2.Top + (Scorebord.ResV - ClientSize.Height) / 2 + 8
            Dialog16.label2.Text = EditedTSP
            Dialog16.ShowDialog()
            Dialog16.Dispose()

            ' The minimum is GecorigeerdePuntenT(2) only when both ZALDEREN and SLT(2) hold, and
            ' TSPA(2) otherwise.
            If Comp = "ZALDEREN" And SLT(2) = True Then
                If GecorigeerdePuntenT(2) > EditedTSP Then
                    Dialog13.BackColor = Color.GreenYellow
                    Dialog13.Label1.Text = "Punten voor " & Ts2.Text
                    Dialog13.Label2.Text = "mag niet minder zijn dan " & GecorigeerdePuntenT(2)
                    Dialog13.ShowDialog()
                    Dialog13.Dispose()
                    Gegevensophalen.Visible = True
                    PuT2.BackColor = Bcolor
                    PuT2.Text = GecorigeerdePuntenT(2)
                    Exit Sub
                End If
            Else
                ' A zero restores TSPA(2) without a message and leaves the totals untouched.
                If EditedTSP = 0 Then
                    PuT2.Text = TSPA(2)
                    PuT2.BackColor = Bcolor
                    Gegevensophalen.Visible = True
                    Exit Sub
                Else
                    ' A value below TSPA(2) is replaced by TSPA(2) after Dialog13 closes.
                    If TSPA(2) > EditedTSP Then
                        Dialog13.BackColor = Color.GreenYellow
                        Dialog13.Label1.Text = "Punten voor " & Ts2.Text
                        Dialog13.Label2.Text = "mag niet minder zijn dan " & TSPA(2)
                        Dialog13.ShowDialog()
                        Dialog13.Dispose()
                        Gegevensophalen.Visible = True
                        PuT2.Text = TSPA(2)
                        PuT2.BackColor = Bcolor
                        Exit Sub
                    End If
                End If
            End If

            Gegevensophalen.Visible = True
            If Comp = "ZALDEREN" Then
                If SLT(2) = True And GecorigeerdePuntenT(2) > EditedTSP Then
                    PuT2.Text = GecorigeerdePuntenT(2)
                Else
                    PuT2.Text = EditedTSP
                End If
            Else
                PuT2.Text = EditedTSP
            End If

            PuT2.BackColor = Bcolor

            ' The totals are recalculated only after an accepted value.
            If Comp = "KVA" And TPloegOkay = True Then
                GetVALVOTOTotalA()
            End If



        End If

    End Sub

    ''' <summary>
    ''' Row 3 edit, with the same flow as PuT2_Click: highlight, modal editor, minimum check, then
    ''' write and restore.
    ''' </summary>
    Private Sub PuT3_Click(sender As Object, e As MouseEventArgs) Handles PuT3.Click
        Ts3.Focus()
        If PuT3.Text <> "" Then
            EditedTSP = Val(PuT3.Text)
            Bcolor = PuT3.BackColor
            PuT3.BackColor = Color.Aqua
            Gegevensophalen.Visible = False
            Dialog16.LocLeft = PuT3.Right + Left + 8
            Dialog16.LocTop = PuT3.Top + (Scorebord.ResV - ClientSize.Height) / 2 + 8
            Dialog16.label2.Text = EditedTSP
            Dialog16.ShowDialog()
            Dialog16.Dispose()

            ' A value below GecorigeerdePuntenT(3) is replaced by that minimum.
            If Comp = "ZALDEREN" And SLT(3) = True Then
                If GecorigeerdePuntenT(3) > EditedTSP Then
                    Dialog13.BackColor = Color.GreenYellow
                    Dialog13.Label1.Text = "Punten voor " & Ts3.Text
                    Dialog13.Label2.Text = "mag niet minder zijn dan " & GecorigeerdePuntenT(3)
                    Dialog13.ShowDialog()
                    Dialog13.Dispose()
                    Gegevensophalen.Visible = True
                    PuT3.BackColor = Bcolor
                    PuT3.Text = GecorigeerdePuntenT(3)
                    Exit Sub
                End If
            Else
                ' Outside the ZALDEREN/SLT case, zero restores TSPA(3) and exits.
                If EditedTSP = 0 Then
                    PuT3.Text = TSPA(3)
                    PuT3.BackColor = Bcolor
                    Gegevensophalen.Visible = True
                    Exit Sub
                Else
                    ' TSPA(3) is the lower bound here, and an equal value is accepted.
                    If TSPA(3) > EditedTSP Then
                        Dialog13.BackColor = Color.GreenYellow
                        Dialog13.Label1.Text = "Punten voor " & Ts3.Text
                        Dialog13.Label2.Text = "mag niet minder zijn dan " & TSPA(3)
                        Dialog13.ShowDialog()
                        Dialog13.Dispose()
                        Gegevensophalen.Visible = True
                        PuT3.Text = TSPA(3)
                        PuT3.BackColor = Bcolor
                        Exit Sub
                    End If
                End If
            End If


            ' Gegevensophalen is shown again before the text is written, as on every other exit.
            Gegevensophalen.Visible = True
            If Comp = "ZALDEREN" Then
                If SLT(3) = True And GecorigeerdePuntenT(3) > EditedTSP Then
                    PuT3.Text = GecorigeerdePuntenT(3)
                Else
                    PuT3.Text = EditedTSP
                End If
            Else
                PuT3.Text = EditedTSP
            End If

            PuT3.BackColor = Bcolor
            ' GetVALVOTOTotalA runs only for KVA with TPloegOkay set.
            If Comp = "KVA" And TPloegOkay = True Then
                GetVALVOTOTotalA()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Row 4 edit, following the same steps as rows 2 and 3, with Ts4 named in the message.
    ''' </summary>
    Private Sub PuT4_Click(sender As Object, e As MouseEventArgs) Handles PuT4.Click
        Ts4.Focus()
        If PuT4.Text <> "" Then
            EditedTSP = Val(PuT4.Text)
            Bcolor = PuT4.BackColor
            PuT4.BackColor = Color.Aqua
            Gegevensophalen.Visible = False
            Dialog16.LocLeft = PuT4.Right + Left + 8
            Dialog16.LocTop = PuT4.Top + (Scorebord.ResV - ClientSize.Height) / 2 + 8
            Dialog16.label2.Text = EditedTSP
            Dialog16.ShowDialog()
            Dialog16.Dispose()


            ' The ZALDEREN/SLT(4) case uses GecorigeerdePuntenT(4) as the minimum and does not
            ' treat zero specially.
            If Comp = "ZALDEREN" And SLT(4) = True Then
                If GecorigeerdePuntenT(4) > EditedTSP Then
                    Dialog13.BackColor = Color.GreenYellow
                    Dialog13.Label1.Text = "Punten voor " & Ts4.Text
                    Dialog13.Label2.Text = "mag niet minder zijn dan " & GecorigeerdePuntenT(4)
                    Dialog13.ShowDialog()
                    Dialog13.Dispose()
                    Gegevensophalen.Visible = True
                    PuT4.BackColor = Bcolor
                    PuT4.Text = GecorigeerdePuntenT(4)
                    Exit Sub
                End If
            Else
                ' A zero restores TSPA(4) with no message.
                If EditedTSP = 0 Then
                    PuT4.Text = TSPA(4)
                    PuT4.BackColor = Bcolor
                    Gegevensophalen.Visible = True
                    Exit Sub
                Else
                    ' A value below TSPA(4) is refused and replaced by TSPA(4).
                    If TSPA(4) > EditedTSP Then
                        Dialog13.BackColor = Color.GreenYellow
                        Dialog13.Label1.Text = "Punten voor " & Ts4.Text
                        Dialog13.Label2.Text = "mag niet minder zijn dan " & TSPA(4)
                        Dialog13.ShowDialog()
                        Dialog13.Dispose()
                        Gegevensophalen.Visible = True
                        PuT4.Text = TSPA(4)
                        PuT4.BackColor = Bcolor
                        Exit Sub
                    End If
                End If
            End If


            ' Here the value has passed its minimum check and is written to PuT4.
            Gegevensophalen.Visible = True
            If Comp = "ZALDEREN" Then
                If SLT(4) = True And GecorigeerdePuntenT(4) > EditedTSP Then
                    PuT4.Text = GecorigeerdePuntenT(4)
                Else
                    PuT4.Text = EditedTSP
                End If
            Else
                PuT4.Text = EditedTSP
            End If
            PuT4.BackColor = Bcolor
            ' KVA totals follow only an accepted value.
            If Comp = "KVA" And TPloegOkay = True Then
                GetVALVOTOTotalA()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Row 5 edit, the last of the home-side handlers. It uses the same checks, with SLT(5),
    ''' GecorigeerdePuntenT(5) and TSPA(5).
    ''' </summary>
    Private Sub PuT5_Click(sender As Object, e As MouseEventArgs) Handles PuT5.Click
        Ts5.Focus()
        If PuT5.Text <> "" Then
            EditedTSP = Val(PuT5.Text)
            Bcolor = PuT5.BackColor
            PuT5.BackColor = Color.Aqua
            Gegevensophalen.Visible = False
            Dialog16.LocLeft = PuT5.Right + Left + 8
            Dialog16.LocTop = PuT5.Top + (Scorebord.ResV - ClientSize.Height) / 2 + 8
            Dialog16.label2.Text = EditedTSP
            Dialog16.ShowDialog()
            Dialog16.Dispose()


            ' The ZALDEREN/SLT(5) branch enforces GecorigeerdePuntenT(5) and exits after showing
            ' Dialog13.
            If Comp = "ZALDEREN" And SLT(5) = True Then
                If GecorigeerdePuntenT(5) > EditedTSP Then
                    Dialog13.BackColor = Color.GreenYellow
                    Dialog13.Label1.Text = "Punten voor " & Ts5.Text
                    Dialog13.Label2.Text = "mag niet minder zijn dan " & GecorigeerdePuntenT(5)
                    Dialog13.ShowDialog()
                    Dialog13.Dispose()
                    Gegevensophalen.Visible = True
                    PuT5.BackColor = Bcolor
                    PuT5.Text = GecorigeerdePuntenT(5)
                    Exit Sub
                End If
            Else
                ' A zero restores TSPA(5) silently. Only the ZALDEREN/SLT(5) case skips this.
                If EditedTSP = 0 Then
                    PuT5.Text = TSPA(5)
                    PuT5.BackColor = Bcolor
                    Gegevensophalen.Visible = True
                    Exit Sub
                Else
                    ' A value below TSPA(5) shows Dialog13 and restores TSPA(5).
                    If TSPA(5) > EditedTSP Then
                        Dialog13.BackColor = Color.GreenYellow
                        Dialog13.Label1.Text = "Punten voor " & Ts5.Text
                        Dialog13.Label2.Text = "mag niet minder zijn dan " & TSPA(5)
                        Dialog13.ShowDialog()
                        Dialog13.Dispose()
                        Gegevensophalen.Visible = True
                        PuT5.Text = TSPA(5)
                        PuT5.BackColor = Bcolor
                        Exit Sub
                    End If
                End If
            End If

            ' Every accepted path ends here, writing the value and restoring the saved colour.
            Gegevensophalen.Visible = True
            If Comp = "ZALDEREN" Then
                If SLT(5) = True And GecorigeerdePuntenT(5) > EditedTSP Then
                    PuT5.Text = GecorigeerdePuntenT(5)
                Else
                    PuT5.Text = EditedTSP
                End If
            Else
                PuT5.Text = EditedTSP
            End If
            PuT5.BackColor = Bcolor

            ' The home totals are updated last, after PuT5 holds the accepted value.
            If Comp = "KVA" And TPloegOkay = True Then
                GetVALVOTOTotalA()
            End If

        End If
    End Sub
End Class
