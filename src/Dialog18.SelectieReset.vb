' Assigns playing positions 1 to 4 to the players of two teams, T and B, when their rows are
' clicked on this form, and resets team T. Each click guards against missing server data, empty
' cells, a row already used and a team already complete. It then takes the next position from
' SetSelection or SetSelectionB, records the row's points by position, and raises them to the
' position minimum for ZALDEREN. Handing out position 4 marks the team complete, which blocks
' further clicks and runs CheckVolgorde and the KVA check. Once both teams are complete and both
' order flags are true, focus moves to the email area. Reset_Click clears team T's state and
' reloads its rows from PloegA and TSPA.
Partial Public Class Dialog18
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Gives the clicked team-T player the next playing position, raises the score to the position
    ''' minimum for ZALDEREN, and runs the order check once the fourth position is set. PlT4 to PlT7
    ''' repeat this and must be changed together.
    ''' </summary>
    Private Sub PlT3_Click(sender As Object, e As EventArgs) Handles PlT3.Click
        Ts3.Focus()
        ' Or does not short-circuit in VB, so all three tests run. A row with an empty name or
        ' points cell can never get a position, which is how Reset_Click leaves rows unselectable.
        If DataFromServerOkay = False Or Ts3.Text = "" Or PuT3.Text = "" Then Exit Sub
        ' SLT marks a row that already holds a position; without this a second click would use up
        ' another position number for the same player.
        If SLT(3) = True Then Exit Sub
        Dim m As String

        ' The points text is saved before any correction so that a raise to the minimum can be
        ' detected further down.
        m = PuT3.Text

        ' NumbersSet becomes true once position 4 is handed out, so every later team T click is
        ' ignored until Reset_Click clears it.
        If NumbersSet Then Exit Sub

        LeftList = True

        ' SetSelection leaves the position to assign in SelT; pt(3) keeps that number for the row,
        ' and Reset_Click zeroes it.
        SetSelection()
        PlT3.Text = SelT
        pt(3) = SelT
        ' Position 4 is the last one: LastPosition is cleared and team T is marked complete.
        If SelT = 4 Then
            LastPosition = 0
            NumbersSet = True
        End If

        PlT3.BackColor = Color.Aqua
        Ts3.BackColor = Color.Yellow
        PuT3.BackColor = Color.Yellow
        ' KVAPNTT is indexed by position, not by row, and holds the points as entered, before any
        ' raise to the minimum below.
        KVAPNTT(SelT) = Val(PuT3.Text)

        ' Example: with Comp ZALDEREN, entered points 12 and MinTSPT(2) of 15, the text becomes 15
        ' and turns lime below. And does not short-circuit, so MinTSPT is indexed with the
        ' position in every competition.
        If Comp = "ZALDEREN" And Val(PuT3.Text) < MinTSPT(Val(PlT3.Text)) Then
            PuT3.Text = MinTSPT(Val(PlT3.Text))
        End If

        ' The minimum for the position is recorded for every competition, not only ZALDEREN.
        GecorigeerdePuntenT(3) = MinTSPT(Val(PlT3.Text))

        ' Lime appears only when the text differs from the value saved on entry, that is, when the
        ' minimum was applied.
        If PuT3.Text <> m Then PuT3.BackColor = Color.Lime
        ' Copies the row's reference value into the slot of its assigned position, so CheckTSPT is
        ' ordered by position like KVAPNTT.
        CheckTSPT(SelT) = CheckOrgTSPT(3)
        ' A yellow Reset button shows there is a selection to undo; Reset_Click turns it back to
        ' light gray.
        Reset.BackColor = Color.Yellow
        SLT(3) = True

        If Email.Text = "" Then Email.BackColor = Color.White
        ' The order check, and the KVA check when FindKVA is set, run only after the fourth
        ' position. VolgordeClicked and FromClick are set before CheckVolgorde is called.
        If SelT = 4 Then
            VolgordeClicked = True
            FromClick = True
            CheckVolgorde()
            If FindKVA Then CheckKVA()
        End If
        ' This runs on every click, so whichever team completes last is the one that enables the
        ' email area.
        If RightOrderOkay = True And LeftOrderOkay = True And NumbersSet = True And NumbersSetB = True Then
            Email.BackColor = Color.LightGray
            LEmail.Select()
        End If
    End Sub

    ''' <summary>
    ''' Same steps as PlT3_Click for row 4, using index 4 for pt, SLT, GecorigeerdePuntenT and
    ''' CheckOrgTSPT.
    ''' </summary>
    Private Sub PlT4_Click(sender As Object, e As EventArgs) Handles PlT4.Click
        Ts4.Focus()
        If DataFromServerOkay = False Or Ts4.Text = "" Or PuT4.Text = "" Then Exit Sub
        If SLT(4) = True Then Exit Sub
        Dim m As String

        m = PuT4.Text

        If NumbersSet Then Exit Sub

        LeftList = True
        SetSelection()
        PlT4.Text = SelT
        pt(4) = SelT
        If SelT = 4 Then
            LastPosition = 0
            NumbersSet = True
        End If

        PlT4.BackColor = Color.Aqua
        Ts4.BackColor = Color.Yellow
        PuT4.BackColor = Color.Yellow
        KVAPNTT(SelT) = Val(PuT4.Text)

        If Comp = "ZALDEREN" And Val(PuT4.Text) < MinTSPT(Val(PlT4.Text)) Then
            PuT4.Text = MinTSPT(Val(PlT4.Text))
        End If
        GecorigeerdePuntenT(4) = MinTSPT(Val(PlT4.Text))

        If PuT4.Text <> m Then PuT4.BackColor = Color.Lime
        CheckTSPT(SelT) = CheckOrgTSPT(4)
        Reset.BackColor = Color.Yellow
        SLT(4) = True

        If Email.Text = "" Then Email.BackColor = Color.White
        If SelT = 4 Then
            VolgordeClicked = True
            FromClick = True
            CheckVolgorde()
            If FindKVA Then CheckKVA()
        End If
        If RightOrderOkay = True And LeftOrderOkay = True And NumbersSet = True And NumbersSetB = True Then
            Email.BackColor = Color.LightGray
            LEmail.Select()
        End If
    End Sub

    ''' <summary>
    ''' Same steps as PlT3_Click for row 5.
    ''' </summary>
    Private Sub PlT5_Click(sender As Object, e As EventArgs) Handles PlT5.Click
        Ts5.Focus()
        If DataFromServerOkay = False Or Ts5.Text = "" Or PuT5.Text = "" Then Exit Sub
        If SLT(5) = True Then Exit Sub
        Dim m As String

        m = PuT5.Text

        If NumbersSet Then Exit Sub

        LeftList = True
        SetSelection()
        PlT5.Text = SelT
        pt(5) = SelT
        If SelT = 4 Then
            LastPosition = 0
            NumbersSet = True
        End If

        PlT5.BackColor = Color.Aqua
        Ts5.BackColor = Color.Yellow
        PuT5.BackColor = Color.Yellow
        KVAPNTT(SelT) = Val(PuT5.Text)
        If Comp = "ZALDEREN" And Val(PuT5.Text) < MinTSPT(Val(PlT5.Text)) Then
            PuT5.Text = MinTSPT(Val(PlT5.Text))
        End If


        GecorigeerdePuntenT(5) = MinTSPT(Val(PlT5.Text))

        If PuT5.Text <> m Then PuT5.BackColor = Color.Lime
        CheckTSPT(SelT) = CheckOrgTSPT(5)
        Reset.BackColor = Color.Yellow
        SLT(5) = True

        If Email.Text = "" Then Email.BackColor = Color.White
        If SelT = 4 Then
            VolgordeClicked = True
            FromClick = True
            CheckVolgorde()
            If FindKVA Then CheckKVA()
        End If
        If RightOrderOkay = True And LeftOrderOkay = True And NumbersSet = True And NumbersSetB = True Then
            Email.BackColor = Color.LightGray
            LEmail.Select()
        End If
    End Sub

    ''' <summary>
    ''' Same steps as PlT3_Click for row 6.
    ''' </summary>
    Private Sub PlT6_Click(sender As Object, e As EventArgs) Handles PlT6.Click
        Ts6.Focus()
        If DataFromServerOkay = False Or Ts6.Text = "" Or PuT6.Text = "" Then Exit Sub
        If SLT(6) = True Then Exit Sub
        Dim m As String
        m = PuT6.Text

        If NumbersSet Then Exit Sub

        LeftList = True
        SetSelection()
        PlT6.Text = SelT
        pt(6) = SelT
        If SelT = 4 Then
            LastPosition = 0
            NumbersSet = True
        End If

        PlT6.BackColor = Color.Aqua
        Ts6.BackColor = Color.Yellow
        PuT6.BackColor = Color.Yellow
        KVAPNTT(SelT) = Val(PuT6.Text)
        If Comp = "ZALDEREN" And Val(PuT6.Text) < MinTSPT(Val(PlT6.Text)) Then
            PuT6.Text = MinTSPT(Val(PlT6.Text))
        End If

        GecorigeerdePuntenT(6) = MinTSPT(Val(PlT6.Text))
        If PuT6.Text <> m Then PuT6.BackColor = Color.Lime
        CheckTSPT(SelT) = CheckOrgTSPT(6)
        Reset.BackColor = Color.Yellow
        SLT(6) = True

        If Email.Text = "" Then Email.BackColor = Color.White
        If SelT = 4 Then
            VolgordeClicked = True
            FromClick = True
            CheckVolgorde()
            If FindKVA Then CheckKVA()
        End If
        If RightOrderOkay = True And LeftOrderOkay = True And NumbersSet = True And NumbersSetB = True Then
            Email.BackColor = Color.LightGray
            LEmail.Select()
        End If
    End Sub

    ''' <summary>
    ''' Same steps as PlT3_Click for row 7, the last team T row.
    ''' </summary>
    Private Sub PlT7_Click(sender As Object, e As EventArgs) Handles PlT7.Click
        Ts7.Focus()
        If DataFromServerOkay = False Or Ts7.Text = "" Or PuT7.Text = "" Then Exit Sub
        If SLT(7) = True Then Exit Sub
        Dim m As String
        m = PuT7.Text

        If NumbersSet Then Exit Sub

        LeftList = True
        SetSelection()
        PlT7.Text = SelT
        pt(7) = SelT
        If SelT = 4 Then
            LastPosition = 0
            NumbersSet = True
        End If

        PlT7.BackColor = Color.Aqua
        Ts7.BackColor = Color.Yellow
        PuT7.BackColor = Color.Yellow
        KVAPNTT(SelT) = Val(PuT7.Text)
        If Comp = "ZALDEREN" And Val(PuT7.Text) < MinTSPT(Val(PlT7.Text)) Then
            PuT7.Text = MinTSPT(Val(PlT7.Text))
        End If

        GecorigeerdePuntenT(7) = MinTSPT(Val(PlT7.Text))
        If PuT7.Text <> m Then PuT7.BackColor = Color.Lime
        CheckTSPT(SelT) = CheckOrgTSPT(7)
        Reset.BackColor = Color.Yellow
        SLT(7) = True

        If Email.Text = "" Then Email.BackColor = Color.White
        If SelT = 4 Then
            VolgordeClicked = True
            FromClick = True
            CheckVolgorde()
            If FindKVA Then CheckKVA()
        End If
        If RightOrderOkay = True And LeftOrderOkay = True And NumbersSet = True And NumbersSetB = True Then
            Email.BackColor = Color.LightGray
            LEmail.Select()
        End If
    End Sub

    ''' <summary>
    ''' Undoes every team T selection and reloads the rows. It leaves pb, NumbersSetB,
    ''' RightOrderOkay and the KVAPNTT entries as they were.
    ''' </summary>
    Private Sub Reset_Click(sender As Object, e As EventArgs) Handles Reset.Click
        Dim i As Integer, m As Integer
        Ts1.Focus()
        SelT = 0
        TPloegOkay = False
        NumbersSet = False
        NotGoRight = False
        ' LeftOrderOkay is restored to true; NumbersSet being false is what keeps the email area
        ' disabled until four positions are given again.
        LeftOrderOkay = True
        LeftList = True
        If Email.Text = "" Then Email.BackColor = Color.White
        Reset.BackColor = Color.LightGray

        ' Each of the labels Tb1 to Tb7 must exist in Controls, because the lookup result is used
        ' without a Nothing check. Only labels that are aqua are turned white.
        For i = 1 To 7
            SLT(i) = False
            GecorigeerdePuntenT(i) = 0
            Labelstring = "Tb" & i
            Labelbox = CType(Controls.Item(Labelstring), Label)
            If Labelbox.BackColor = Color.Aqua Then Labelbox.BackColor = Color.White
        Next
        ' CheckTSPT is indexed by position, so clearing 0 to 4 covers every slot a click can fill.
        For i = 0 To 4
            CheckTSPT(i) = 0
        Next

        TotKVA = 0
        PuT1.BackColor = Color.White
        PuT2.BackColor = Color.White
        PuT3.BackColor = Color.White
        PuT4.BackColor = Color.White
        PuT5.BackColor = Color.White
        PuT6.BackColor = Color.White
        PuT7.BackColor = Color.White

        PuT1.Text = ""
        PuT2.Text = ""
        PuT3.Text = ""
        PuT4.Text = ""
        PuT5.Text = ""
        PuT6.Text = ""
        PuT7.Text = ""

        ' A TSPA value of 10000 or more leaves the row's name as it was and its points empty. A
        ' value of 0 also leaves the points empty, so that row's click exits at its first guard.
        ' Example: TSPA(3) = 0 gives Ts3 the name PloegA(3) but PuT3 stays empty, so PlT3 cannot
        ' be clicked.
        m = 10000

        If TSPA(1) < m Then Ts1.Text = PloegA(1)
        If TSPA(2) < m Then Ts2.Text = PloegA(2)
        If TSPA(3) < m Then Ts3.Text = PloegA(3)
        If TSPA(4) < m Then Ts4.Text = PloegA(4)
        If TSPA(5) < m Then Ts5.Text = PloegA(5)
        If TSPA(6) < m Then Ts6.Text = PloegA(6)
        If TSPA(7) < m Then Ts7.Text = PloegA(7)

        If TSPA(1) < m And TSPA(1) > 0 Then PuT1.Text = TSPA(1)
        If TSPA(2) < m And TSPA(2) > 0 Then PuT2.Text = TSPA(2)
        If TSPA(3) < m And TSPA(3) > 0 Then PuT3.Text = TSPA(3)
        If TSPA(4) < m And TSPA(4) > 0 Then PuT4.Text = TSPA(4)
        If TSPA(5) < m And TSPA(5) > 0 Then PuT5.Text = TSPA(5)
        If TSPA(6) < m And TSPA(6) > 0 Then PuT6.Text = TSPA(6)
        If TSPA(7) < m And TSPA(7) > 0 Then PuT7.Text = TSPA(7)

        ' pt is cleared from index 0 through 7, so no position from the last round is kept.
        For i = 0 To 7
            pt(i) = 0
        Next
        Ts1.BackColor = Color.White
        Ts2.BackColor = Color.White
        Ts3.BackColor = Color.White
        Ts4.BackColor = Color.White
        Ts5.BackColor = Color.White
        Ts6.BackColor = Color.White
        Ts7.BackColor = Color.White
        PlT1.BackColor = Color.White
        PlT2.BackColor = Color.White
        PlT3.BackColor = Color.White
        PlT4.BackColor = Color.White
        PlT5.BackColor = Color.White
        PlT6.BackColor = Color.White
        PlT7.BackColor = Color.White
        PlT1.Text = ""
        PlT2.Text = ""
        PlT3.Text = ""
        PlT4.Text = ""
        PlT5.Text = ""
        PlT6.Text = ""
        PlT7.Text = ""

        ' Ts1 is highlighted only when server data is present, and the position count starts again
        ' at LastPosition 1.
        If DataFromServerOkay Then Ts1.BackColor = Color.Aqua
        LastPosition = 1
        NumbersSet = False
    End Sub
    ''' <summary>
    ''' Gives team B's next position as one more than the number of rows already holding one, or 0
    ''' when four are held. Example: rows 1 and 3 hold positions 1 and 2, so Ploegb is (1, 2, 0,
    ''' ...), ploegbmax is 2, the first zero is at index 3 and SelB becomes 3.
    ''' </summary>
    Sub SetSelectionB()
        Dim i As Integer
        Dim j As Integer
        Dim Ploegb(7) As Byte
        ' As a local Byte, ploegbmax starts at 0 on every call and counts the rows found in pb.
        Dim ploegbmax As Byte
        Dim Getal As Boolean
        BPloegOkay = False
        Getal = False
        SelB = 0
        For j = 0 To 7
            Ploegb(j) = 0
        Next
        ' Packs the nonzero pb entries to the front of Ploegb, so only their count matters, not
        ' their values.
        For i = 1 To 7
            If pb(i) > 0 Then
                ploegbmax += 1
                Ploegb(ploegbmax) = pb(i)
            End If
        Next
        Getal = False
        ' Getal stops the search at the first empty slot; if slots 1 to 4 are all filled, SelB
        ' stays 0.
        For i = 1 To 4
            If Ploegb(i) = 0 And Getal = False Then
                ploegbmax += 1
                SelB = ploegbmax
                Getal = True
                ' DoEvents lets pending window messages, clicks among them, run before this method
                ' returns.
                Application.DoEvents()
            End If
        Next
        ' BPloegOkay is true only when the position handed out is the fourth.
        If SelB = 4 Then BPloegOkay = True
    End Sub

    'Ploeg B

    Private Sub Tb1_Click(sender As Object, e As EventArgs) Handles Tb1.Click
        ' Team B rows are chosen by clicking the name label Tb1, not a position cell. The steps
        ' otherwise follow PlT3_Click, using pb, SLB, MinTSPB, CheckOrgTSPb and Reset2.
        Tb1.Focus()
        If DataFromServerOkay = False Or Tb1.Text = "" Or PuB1.Text = "" Then Exit Sub
        If SLB(1) = True Then Exit Sub
        Dim m As String
        ' NumbersSetB blocks further team B clicks once position 4 is given, and Reset_Click does
        ' not clear it.
        If NumbersSetB = True Then Exit Sub
        ' LeftList is false for team B, and LastPosition is left unchanged for this team.
        LeftList = False

        m = PuB1.Text

        SetSelectionB()
        PlB1.Text = SelB
        pb(1) = SelB
        If SelB = 4 Then NumbersSetB = True

        PlB1.BackColor = Color.Aqua
        Tb1.BackColor = Color.Yellow
        PuB1.BackColor = Color.Yellow
        ' Stored by position and before the minimum is applied, as for team T.
        KVAPNTB(SelB) = Val(PuB1.Text)

        If Comp = "ZALDEREN" And Val(PuB1.Text) < MinTSPB(Val(PlB1.Text)) Then
            PuB1.Text = MinTSPB(Val(PlB1.Text))
        End If

        GecorigeerdePuntenB(1) = MinTSPB(Val(PlB1.Text))
        If PuB1.Text <> m Then PuB1.BackColor = Color.Lime

        CheckTSPB(SelB) = CheckOrgTSPb(1)
        Reset2.BackColor = Color.Yellow

        SLB(1) = True

        If Email.Text = "" Then Email.BackColor = Color.White
        If SelB = 4 Then
            VolgordeClicked = True
            FromClick = True
            CheckVolgorde()
            ' Team B runs CheckKVAB instead of CheckKVA.
            If FindKVA Then CheckKVAB()
        End If
        If RightOrderOkay = True And LeftOrderOkay = True And NumbersSet = True And NumbersSetB = True Then
            Email.BackColor = Color.LightGray
            LEmail.Select()
        End If

    End Sub

    ''' <summary>
    ''' Same steps as Tb1_Click for row 2.
    ''' </summary>
    Private Sub Tb2_Click(sender As Object, e As EventArgs) Handles Tb2.Click
        Tb2.Focus()
        If DataFromServerOkay = False Or Tb2.Text = "" Or PuB2.Text = "" Then Exit Sub
        If SLB(2) = True Then Exit Sub
        Dim m As String
        If NumbersSetB = True Then Exit Sub
        LeftList = False


        m = PuB2.Text

        SetSelectionB()
        PlB2.Text = SelB
        pb(2) = SelB
        If SelB = 4 Then NumbersSetB = True

        PlB2.BackColor = Color.Aqua
        Tb2.BackColor = Color.Yellow
        PuB2.BackColor = Color.Yellow
        KVAPNTB(SelB) = Val(PuB2.Text)

        If Comp = "ZALDEREN" And Val(PuB2.Text) < MinTSPB(Val(PlB2.Text)) Then
            PuB2.Text = MinTSPB(Val(PlB2.Text))
        End If


        GecorigeerdePuntenB(2) = MinTSPB(Val(PlB2.Text))
        If PuB2.Text <> m Then PuB2.BackColor = Color.Lime


        CheckTSPB(SelB) = CheckOrgTSPb(2)
        Reset2.BackColor = Color.Yellow

        SLB(2) = True

        If Email.Text = "" Then Email.BackColor = Color.White
        If SelB = 4 Then
            VolgordeClicked = True
            FromClick = True
            CheckVolgorde()
            If FindKVA Then CheckKVAB()
        End If
        If RightOrderOkay = True And LeftOrderOkay = True And NumbersSet = True And NumbersSetB = True Then
            Email.BackColor = Color.LightGray
            LEmail.Select()
        End If
    End Sub

    ''' <summary>
    ''' Same steps as Tb1_Click for row 3, with m declared first; the order of the guards makes no
    ''' difference to the result.
    ''' </summary>
    Private Sub Tb3_Click(sender As Object, e As EventArgs) Handles Tb3.Click
        Dim m As String
        Tb3.Focus()
        If DataFromServerOkay = False Or Tb3.Text = "" Or PuB3.Text = "" Then Exit Sub
        If SLB(3) = True Then Exit Sub
        If NumbersSetB = True Then Exit Sub

        m = PuB3.Text


        LeftList = False
        SetSelectionB()
        PlB3.Text = SelB

        pb(3) = SelB
        If SelB = 4 Then NumbersSetB = True

        PlB3.BackColor = Color.Aqua
        Tb3.BackColor = Color.Yellow
        PuB3.BackColor = Color.Yellow
        KVAPNTB(SelB) = Val(PuB3.Text)

        If Comp = "ZALDEREN" And Val(PuB3.Text) < MinTSPB(Val(PlB3.Text)) Then
            PuB3.Text = MinTSPB(Val(PlB3.Text))
        End If

        GecorigeerdePuntenB(3) = MinTSPB(Val(PlB3.Text))
        If PuB3.Text <> m Then PuB3.BackColor = Color.Lime


        CheckTSPB(SelB) = CheckOrgTSPb(3)
        Reset2.BackColor = Color.Yellow

        SLB(3) = True
        If Email.Text = "" Then Email.BackColor = Color.White
        If SelB = 4 Then
            VolgordeClicked = True
            FromClick = True
            CheckVolgorde()
            If FindKVA Then CheckKVAB()
        End If
        If RightOrderOkay = True And LeftOrderOkay = True And NumbersSet = True And NumbersSetB = True Then
            Email.BackColor = Color.LightGray
            LEmail.Select()
        End If

    End Sub

    ''' <summary>
    ''' Same steps as Tb1_Click for row 4.
    ''' </summary>
    Private Sub Tb4_Click(sender As Object, e As EventArgs) Handles Tb4.Click

        Tb4.Focus()
        If DataFromServerOkay = False Or Tb4.Text = "" Or PuB4.Text = "" Then Exit Sub
        If SLB(4) = True Then Exit Sub
        Dim m As String
        If NumbersSetB = True Then Exit Sub

        m = PuB4.Text

        LeftList = False
        SetSelectionB()
        PlB4.Text = SelB

        pb(4) = SelB
        If SelB = 4 Then NumbersSetB = True

        PlB4.BackColor = Color.Aqua
        Tb4.BackColor = Color.Yellow
        PuB4.BackColor = Color.Yellow
        KVAPNTB(SelB) = Val(PuB4.Text)

        If Comp = "ZALDEREN" And Val(PuB4.Text) < MinTSPB(Val(PlB4.Text)) Then
            PuB4.Text = MinTSPB(Val(PlB4.Text))
        End If
        GecorigeerdePuntenB(4) = MinTSPB(Val(PlB4.Text))
        If PuB4.Text <> m Then PuB4.BackColor = Color.Lime


        CheckTSPB(SelB) = CheckOrgTSPb(4)
        Reset2.BackColor = Color.Yellow

        SLB(4) = True
        If Email.Text = "" Then Email.BackColor = Color.White
        If SelB = 4 Then
            VolgordeClicked = True
            FromClick = True
            CheckVolgorde()
            If FindKVA Then CheckKVAB()
        End If
        If RightOrderOkay = True And LeftOrderOkay = True And NumbersSet = True And NumbersSetB = True Then
            Email.BackColor = Color.LightGray
            LEmail.Select()
        End If

    End Sub

End Class
