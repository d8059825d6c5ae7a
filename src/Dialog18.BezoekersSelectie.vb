' Lets the user number the B-side rows by clicking: each click on a row's name box or position box
' assigns the position held in SelB after SetSelectionB, records raw and minimum points in shared
' arrays, and colours the row. Picks are blocked until DataFromServerOkay is set, and once a row
' is taken, and after SelB reaches 4, which also triggers the order check and optionally the KVA
' check. Undoing picks goes only through Reset2, which clears SLB, pb and the point arrays, then
' reloads names and points from PloegB and TSPB. When both sides are numbered and both order flags
' hold, focus moves on to LEmail. A key filter restricts WeekNummer to digits.
Imports Microsoft.VisualBasic.ApplicationServices
Imports WinSCP
Imports Newtonsoft.Json
Imports NAudio.Wave
Imports Newtonsoft.Json.Linq

Partial Public Class Dialog18
    Inherits Form

    ''' <summary>
    ''' Clicking row 5's name box runs the same steps as clicking its position box PlB5, so both
    ''' controls claim a position for the same row.
    ''' </summary>
    Private Sub Tb5_Click(sender As Object, e As EventArgs) Handles Tb5.Click
        Tb5.Focus()
        ' Or is not short-circuited in VB, so all three tests always run; a row with no name or no
        ' points text cannot be picked.
        If DataFromServerOkay = False Or Tb5.Text = "" Or PuB5.Text = "" Then Exit Sub
        ' SLB(5) stops a second click from giving row 5 a second position; only Reset2 clears it.
        If SLB(5) = True Then Exit Sub
        ' NumbersSetB is raised when SelB reaches 4, so after that no further row on this side can
        ' be picked until reset.
        If NumbersSetB = True Then Exit Sub
        ' Keeps the points text from before the minimum correction so the later comparison can
        ' tell whether it was raised.
        Dim dummy As String = PuB5.Text
        LeftList = False
        ' Every step below reads SelB as left by SetSelectionB and indexes the per-position arrays
        ' with it.
        SetSelectionB()
        PlB5.Text = SelB
        pb(5) = SelB
        If SelB = 4 Then NumbersSetB = True
        PlB5.BackColor = Color.Aqua
        Tb5.BackColor = Color.Yellow
        PuB5.BackColor = Color.Yellow
        ' The raw points go into KVAPNTB before the correction below, so that array keeps the
        ' uncorrected value; Val turns non-numeric text into 0.
        KVAPNTB(SelB) = Val(PuB5.Text)
        ' Val(PlB5.Text) is just SelB read back from the label. Example: points "12", SelB 2 and
        ' MinTSPB(2) = 15 under ZALDEREN give PuB5 "15" while KVAPNTB(2) stays 12. And evaluates
        ' both sides, so MinTSPB is read for every competition.
        If Comp = "ZALDEREN" And Val(PuB5.Text) < MinTSPB(Val(PlB5.Text)) Then PuB5.Text = MinTSPB(Val(PlB5.Text))
        ' The position's minimum is stored for the row whatever the competition, not only when the
        ' shown points were raised.
        GecorigeerdePuntenB(5) = MinTSPB(Val(PlB5.Text))
        ' Lime marks a row whose shown points were raised to the minimum, as "12" becoming "15" in
        ' the example above.
        If PuB5.Text <> dummy Then PuB5.BackColor = Color.Lime
        ' The row's CheckOrgTSPb value is moved into the slot of its position; Reset2 clears
        ' CheckTSPB slots 0 to 4.
        CheckTSPB(SelB) = CheckOrgTSPb(5)
        Reset2.BackColor = Color.Yellow
        SLB(5) = True
        If Email.Text = "" Then Email.BackColor = Color.White
        ' Only the pick that brings SelB to 4 runs the order check, setting VolgordeClicked and
        ' FromClick first so CheckVolgorde sees the call as coming from a click; CheckKVAB follows
        ' only when FindKVA is set.
        If SelB = 4 Then
            VolgordeClicked = True : FromClick = True
            CheckVolgorde()
            If FindKVA = True Then CheckKVAB()
        End If
        ' When both sides are numbered and both order flags hold, the email box is greyed and
        ' focus moves to LEmail as the next step.
        If RightOrderOkay = True And LeftOrderOkay = True And NumbersSet = True And NumbersSetB = True Then
            Email.BackColor = Color.LightGray
            LEmail.Select()
        End If
    End Sub
    ''' <summary>
    ''' Same sequence bound to row 6, guarded by SLB(6) and writing pb(6), GecorigeerdePuntenB(6)
    ''' from CheckOrgTSPb(6)'s row.
    ''' </summary>
    Private Sub Tb6_Click(sender As Object, e As EventArgs) Handles Tb6.Click
        Tb6.Focus()
        If DataFromServerOkay = False Or Tb6.Text = "" Or PuB6.Text = "" Then Exit Sub
        If SLB(6) = True Then Exit Sub
        If NumbersSetB = True Then Exit Sub
        Dim dummy As String = PuB6.Text
        LeftList = False
        SetSelectionB()
        PlB6.Text = SelB
        pb(6) = SelB
        If SelB = 4 Then NumbersSetB = True
        PlB6.BackColor = Color.Aqua
        Tb6.BackColor = Color.Yellow
        PuB6.BackColor = Color.Yellow
        KVAPNTB(SelB) = Val(PuB6.Text)
        ' The minimum correction compares against the position just assigned, so the same points
        ' can be raised in one pick order and left alone in another.
        If Comp = "ZALDEREN" And Val(PuB6.Text) < MinTSPB(Val(PlB6.Text)) Then PuB6.Text = MinTSPB(Val(PlB6.Text))
        GecorigeerdePuntenB(6) = MinTSPB(Val(PlB6.Text))
        If PuB6.Text <> dummy Then PuB6.BackColor = Color.Lime
        CheckTSPB(SelB) = CheckOrgTSPb(6)
        Reset2.BackColor = Color.Yellow
        SLB(6) = True
        If Email.Text = "" Then Email.BackColor = Color.White
        If SelB = 4 Then
            VolgordeClicked = True : FromClick = True
            CheckVolgorde()
            If FindKVA = True Then CheckKVAB()
        End If
        If RightOrderOkay = True And LeftOrderOkay = True And NumbersSet = True And NumbersSetB = True Then
            Email.BackColor = Color.LightGray
            LEmail.Select()
        End If
    End Sub
    ''' <summary>
    ''' Same sequence bound to row 7; a click here also blocks PlB7, since both share SLB(7).
    ''' </summary>
    Private Sub Tb7_Click(sender As Object, e As EventArgs) Handles Tb7.Click
        Tb7.Focus()
        If DataFromServerOkay = False Or Tb7.Text = "" Or PuB7.Text = "" Then Exit Sub
        If SLB(7) = True Then Exit Sub
        If NumbersSetB = True Then Exit Sub
        Dim dummy As String = PuB7.Text
        LeftList = False
        SetSelectionB()
        PlB7.Text = SelB
        pb(7) = SelB
        If SelB = 4 Then NumbersSetB = True
        PlB7.BackColor = Color.Aqua
        Tb7.BackColor = Color.Yellow
        PuB7.BackColor = Color.Yellow
        KVAPNTB(SelB) = Val(PuB7.Text)
        If Comp = "ZALDEREN" And Val(PuB7.Text) < MinTSPB(Val(PlB7.Text)) Then PuB7.Text = MinTSPB(Val(PlB7.Text))
        GecorigeerdePuntenB(7) = MinTSPB(Val(PlB7.Text))
        If PuB7.Text <> dummy Then PuB7.BackColor = Color.Lime
        CheckTSPB(SelB) = CheckOrgTSPb(7)
        Reset2.BackColor = Color.Yellow
        SLB(7) = True
        If Email.Text = "" Then Email.BackColor = Color.White
        If SelB = 4 Then
            VolgordeClicked = True : FromClick = True
            CheckVolgorde()
            If FindKVA = True Then CheckKVAB()
        End If
        If RightOrderOkay = True And LeftOrderOkay = True And NumbersSet = True And NumbersSetB = True Then
            Email.BackColor = Color.LightGray
            LEmail.Select()
        End If
    End Sub
    ''' <summary>
    ''' Clicking row 1's position box assigns the position while focus goes to its name box Tb1.
    ''' </summary>
    Private Sub PlB1_Click(sender As Object, e As EventArgs) Handles PlB1.Click
        Tb1.Focus()
        If DataFromServerOkay = False Or Tb1.Text = "" Or PuB1.Text = "" Then Exit Sub
        If SLB(1) = True Then Exit Sub
        If NumbersSetB = True Then Exit Sub
        Dim dummy As String = PuB1.Text
        LeftList = False
        SetSelectionB()
        PlB1.Text = SelB
        pb(1) = SelB
        If SelB = 4 Then NumbersSetB = True
        PlB1.BackColor = Color.Aqua
        Tb1.BackColor = Color.Yellow
        PuB1.BackColor = Color.Yellow
        KVAPNTB(SelB) = Val(PuB1.Text)
        ' Under ZALDEREN a row with empty or non-numeric points text would read as 0, but the
        ' guard above already rejects an empty points box.
        If Comp = "ZALDEREN" And Val(PuB1.Text) < MinTSPB(Val(PlB1.Text)) Then PuB1.Text = MinTSPB(Val(PlB1.Text))
        GecorigeerdePuntenB(1) = MinTSPB(Val(PlB1.Text))
        If PuB1.Text <> dummy Then PuB1.BackColor = Color.Lime
        CheckTSPB(SelB) = CheckOrgTSPb(1)
        Reset2.BackColor = Color.Yellow
        SLB(1) = True
        If Email.Text = "" Then Email.BackColor = Color.White
        If SelB = 4 Then
            VolgordeClicked = True : FromClick = True
            CheckVolgorde()
            If FindKVA = True Then CheckKVAB()
        End If
        If RightOrderOkay = True And LeftOrderOkay = True And NumbersSet = True And NumbersSetB = True Then
            Email.BackColor = Color.LightGray
            LEmail.Select()
        End If
    End Sub
    ''' <summary>
    ''' Row 2's position box; the same steps with index 2 in SLB, pb and GecorigeerdePuntenB.
    ''' </summary>
    Private Sub PlB2_Click(sender As Object, e As EventArgs) Handles PlB2.Click
        Tb2.Focus()
        If DataFromServerOkay = False Or Tb2.Text = "" Or PuB2.Text = "" Then Exit Sub
        If SLB(2) = True Then Exit Sub
        If NumbersSetB = True Then Exit Sub
        Dim dummy As String = PuB2.Text
        LeftList = False
        SetSelectionB()
        PlB2.Text = SelB
        pb(2) = SelB
        If SelB = 4 Then NumbersSetB = True
        PlB2.BackColor = Color.Aqua
        Tb2.BackColor = Color.Yellow
        PuB2.BackColor = Color.Yellow
        KVAPNTB(SelB) = Val(PuB2.Text)
        If Comp = "ZALDEREN" And Val(PuB2.Text) < MinTSPB(Val(PlB2.Text)) Then PuB2.Text = MinTSPB(Val(PlB2.Text))
        GecorigeerdePuntenB(2) = MinTSPB(Val(PlB2.Text))
        If PuB2.Text <> dummy Then PuB2.BackColor = Color.Lime
        CheckTSPB(SelB) = CheckOrgTSPb(2)
        Reset2.BackColor = Color.Yellow
        SLB(2) = True
        If Email.Text = "" Then Email.BackColor = Color.White
        If SelB = 4 Then
            VolgordeClicked = True : FromClick = True
            CheckVolgorde()
            If FindKVA = True Then CheckKVAB()
        End If
        If RightOrderOkay = True And LeftOrderOkay = True And NumbersSet = True And NumbersSetB = True Then
            Email.BackColor = Color.LightGray
            LEmail.Select()
        End If
    End Sub
    ''' <summary>
    ''' Row 3's position box; the same steps with index 3.
    ''' </summary>
    Private Sub PlB3_Click(sender As Object, e As EventArgs) Handles PlB3.Click
        Tb3.Focus()
        If DataFromServerOkay = False Or Tb3.Text = "" Or PuB3.Text = "" Then Exit Sub
        If SLB(3) = True Then Exit Sub
        If NumbersSetB = True Then Exit Sub
        Dim dummy As String = PuB3.Text
        LeftList = False
        SetSelectionB()
        PlB3.Text = SelB
        pb(3) = SelB
        If SelB = 4 Then NumbersSetB = True
        PlB3.BackColor = Color.Aqua
        Tb3.BackColor = Color.Yellow
        PuB3.BackColor = Color.Yellow
        KVAPNTB(SelB) = Val(PuB3.Text)
        If Comp = "ZALDEREN" And Val(PuB3.Text) < MinTSPB(Val(PlB3.Text)) Then PuB3.Text = MinTSPB(Val(PlB3.Text))
        GecorigeerdePuntenB(3) = MinTSPB(Val(PlB3.Text))
        If PuB3.Text <> dummy Then PuB3.BackColor = Color.Lime
        CheckTSPB(SelB) = CheckOrgTSPb(3)
        Reset2.BackColor = Color.Yellow
        SLB(3) = True
        If Email.Text = "" Then Email.BackColor = Color.White
        If SelB = 4 Then
            VolgordeClicked = True : FromClick = True
            CheckVolgorde()
            If FindKVA = True Then CheckKVAB()
        End If
        If RightOrderOkay = True And LeftOrderOkay = True And NumbersSet = True And NumbersSetB = True Then
            Email.BackColor = Color.LightGray
            LEmail.Select()
        End If
    End Sub
    ''' <summary>
    ''' Row 4's position box; the row index 4 and the position value 4 are separate, since the row
    ''' number indexes SLB and pb while SelB indexes KVAPNTB and CheckTSPB.
    ''' </summary>
    Private Sub PlB4_Click(sender As Object, e As EventArgs) Handles PlB4.Click
        Tb4.Focus()
        If DataFromServerOkay = False Or Tb4.Text = "" Or PuB4.Text = "" Then Exit Sub
        If SLB(4) = True Then Exit Sub
        If NumbersSetB = True Then Exit Sub
        Dim dummy As String = PuB4.Text
        LeftList = False
        SetSelectionB()
        PlB4.Text = SelB
        pb(4) = SelB
        If SelB = 4 Then NumbersSetB = True
        PlB4.BackColor = Color.Aqua
        Tb4.BackColor = Color.Yellow
        PuB4.BackColor = Color.Yellow
        KVAPNTB(SelB) = Val(PuB4.Text)
        If Comp = "ZALDEREN" And Val(PuB4.Text) < MinTSPB(Val(PlB4.Text)) Then PuB4.Text = MinTSPB(Val(PlB4.Text))
        GecorigeerdePuntenB(4) = MinTSPB(Val(PlB4.Text))
        If PuB4.Text <> dummy Then PuB4.BackColor = Color.Lime
        CheckTSPB(SelB) = CheckOrgTSPb(4)
        Reset2.BackColor = Color.Yellow
        SLB(4) = True
        If Email.Text = "" Then Email.BackColor = Color.White
        If SelB = 4 Then
            VolgordeClicked = True : FromClick = True
            CheckVolgorde()
            If FindKVA = True Then CheckKVAB()
        End If
        If RightOrderOkay = True And LeftOrderOkay = True And NumbersSet = True And NumbersSetB = True Then
            Email.BackColor = Color.LightGray
            LEmail.Select()
        End If
    End Sub
    ''' <summary>
    ''' Row 5's position box repeats the Tb5 handler exactly, so a click on either control of the
    ''' row blocks the other through SLB(5).
    ''' </summary>
    Private Sub PlB5_Click(sender As Object, e As EventArgs) Handles PlB5.Click
        Tb5.Focus()
        If DataFromServerOkay = False Or Tb5.Text = "" Or PuB5.Text = "" Then Exit Sub
        If SLB(5) = True Then Exit Sub
        If NumbersSetB = True Then Exit Sub
        Dim dummy As String = PuB5.Text
        LeftList = False
        SetSelectionB()
        PlB5.Text = SelB
        pb(5) = SelB
        If SelB = 4 Then NumbersSetB = True
        PlB5.BackColor = Color.Aqua
        Tb5.BackColor = Color.Yellow
        PuB5.BackColor = Color.Yellow
        KVAPNTB(SelB) = Val(PuB5.Text)
        If Comp = "ZALDEREN" And Val(PuB5.Text) < MinTSPB(Val(PlB5.Text)) Then PuB5.Text = MinTSPB(Val(PlB5.Text))
        GecorigeerdePuntenB(5) = MinTSPB(Val(PlB5.Text))
        If PuB5.Text <> dummy Then PuB5.BackColor = Color.Lime
        CheckTSPB(SelB) = CheckOrgTSPb(5)
        Reset2.BackColor = Color.Yellow
        SLB(5) = True
        If Email.Text = "" Then Email.BackColor = Color.White
        If SelB = 4 Then
            VolgordeClicked = True : FromClick = True
            CheckVolgorde()
            If FindKVA = True Then CheckKVAB()
        End If
        If RightOrderOkay = True And LeftOrderOkay = True And NumbersSet = True And NumbersSetB = True Then
            Email.BackColor = Color.LightGray
            LEmail.Select()
        End If
    End Sub
    ''' <summary>
    ''' Row 6's position box, sharing SLB(6) with the Tb6 handler.
    ''' </summary>
    Private Sub PlB6_Click(sender As Object, e As EventArgs) Handles PlB6.Click
        Tb6.Focus()
        If DataFromServerOkay = False Or Tb6.Text = "" Or PuB6.Text = "" Then Exit Sub
        If SLB(6) = True Then Exit Sub
        If NumbersSetB = True Then Exit Sub
        Dim dummy As String = PuB6.Text
        LeftList = False
        SetSelectionB()
        PlB6.Text = SelB
        pb(6) = SelB
        If SelB = 4 Then NumbersSetB = True
        PlB6.BackColor = Color.Aqua
        Tb6.BackColor = Color.Yellow
        PuB6.BackColor = Color.Yellow
        KVAPNTB(SelB) = Val(PuB6.Text)
        If Comp = "ZALDEREN" And Val(PuB6.Text) < MinTSPB(Val(PlB6.Text)) Then PuB6.Text = MinTSPB(Val(PlB6.Text))
        GecorigeerdePuntenB(6) = MinTSPB(Val(PlB6.Text))
        If PuB6.Text <> dummy Then PuB6.BackColor = Color.Lime
        CheckTSPB(SelB) = CheckOrgTSPb(6)
        Reset2.BackColor = Color.Yellow
        SLB(6) = True
        If Email.Text = "" Then Email.BackColor = Color.White
        If SelB = 4 Then
            VolgordeClicked = True : FromClick = True
            CheckVolgorde()
            If FindKVA = True Then CheckKVAB()
        End If
        If RightOrderOkay = True And LeftOrderOkay = True And NumbersSet = True And NumbersSetB = True Then
            Email.BackColor = Color.LightGray
            LEmail.Select()
        End If
    End Sub
    ''' <summary>
    ''' Row 7's position box, sharing SLB(7) with the Tb7 handler.
    ''' </summary>
    Private Sub PlB7_Click(sender As Object, e As EventArgs) Handles PlB7.Click
        Tb7.Focus()
        If DataFromServerOkay = False Or Tb7.Text = "" Or PuB7.Text = "" Then Exit Sub
        If SLB(7) = True Then Exit Sub
        If NumbersSetB = True Then Exit Sub
        Dim dummy As String = PuB7.Text
        LeftList = False
        SetSelectionB()
        PlB7.Text = SelB
        pb(7) = SelB
        If SelB = 4 Then NumbersSetB = True
        PlB7.BackColor = Color.Aqua
        Tb7.BackColor = Color.Yellow
        PuB7.BackColor = Color.Yellow
        KVAPNTB(SelB) = Val(PuB7.Text)
        If Comp = "ZALDEREN" And Val(PuB7.Text) < MinTSPB(Val(PlB7.Text)) Then PuB7.Text = MinTSPB(Val(PlB7.Text))
        GecorigeerdePuntenB(7) = MinTSPB(Val(PlB7.Text))
        If PuB7.Text <> dummy Then PuB7.BackColor = Color.Lime
        CheckTSPB(SelB) = CheckOrgTSPb(7)
        Reset2.BackColor = Color.Yellow
        SLB(7) = True
        If Email.Text = "" Then Email.BackColor = Color.White
        If SelB = 4 Then
            VolgordeClicked = True : FromClick = True
            CheckVolgorde()
            If FindKVA = True Then CheckKVAB()
        End If
        If RightOrderOkay = True And LeftOrderOkay = True And NumbersSet = True And NumbersSetB = True Then
            Email.BackColor = Color.LightGray
            LEmail.Select()
        End If
    End Sub
    ''' <summary>
    ''' Undoes every B-side pick and rebuilds the rows from TSPB and PloegB, leaving the form ready
    ''' for a fresh numbering.
    ''' </summary>
    Private Sub Reset2_Click(sender As Object, e As EventArgs) Handles Reset2.Click
        ' RightOrderOkay is set to True, not False, so the final test in the click handlers then
        ' rests on the other three flags; LastPosition is set again at the end.
        Tb1.Focus() : SelB = 0 : NumbersSetB = False : NotGoRight = False : RightOrderOkay = True : LeftList = False : LastPosition = 0
        If Email.Text = "" Then
            Email.BackColor = Color.White
        End If
        ' BPloegOkay is lowered so the B side counts as unconfirmed until it is numbered again.
        BPloegOkay = False
        Reset2.BackColor = Color.LightGray
        ' SLB and GecorigeerdePuntenB are cleared over 0 to 7, covering rows 1 to 7; CheckTSPB
        ' only over 0 to 4, the position values up to where picking stops.
        For m = 0 To 7
            SLB(m) = False
            GecorigeerdePuntenB(m) = 0
        Next
        For m = 0 To 4
            CheckTSPB(m) = 0
        Next
        TotKVAB = 0
        ' Points boxes are emptied first, so any row not refilled below cannot be picked.
        PuB1.BackColor = Color.White : PuB2.BackColor = Color.White : PuB3.BackColor = Color.White : PuB4.BackColor = Color.White : PuB5.BackColor = Color.White : PuB6.BackColor = Color.White : PuB7.BackColor = Color.White
        PuB1.Text = "" : PuB2.Text = "" : PuB3.Text = "" : PuB4.Text = "" : PuB5.Text = "" : PuB6.Text = "" : PuB7.Text = ""

        ' DoEvents lets the form repaint the cleared boxes before they are refilled.
        Application.DoEvents()
        ' A row whose TSPB is DeleteVal or more keeps whatever name its box already holds and gets
        ' no points, so its click handlers exit at the first guard.
        Dim DeleteVal As Integer = 10000
        If TSPB(1) < DeleteVal Then Tb1.Text = PloegB(1)
        If TSPB(2) < DeleteVal Then Tb2.Text = PloegB(2)
        If TSPB(3) < DeleteVal Then Tb3.Text = PloegB(3)
        If TSPB(4) < DeleteVal Then Tb4.Text = PloegB(4)
        If TSPB(5) < DeleteVal Then Tb5.Text = PloegB(5)
        If TSPB(6) < DeleteVal Then Tb6.Text = PloegB(6)
        If TSPB(7) < DeleteVal Then Tb7.Text = PloegB(7)

        ' Points are shown only for values 1 to 9999; a row with TSPB(3) = 0 gets its name back
        ' but an empty points box and so stays unselectable.
        If TSPB(1) < DeleteVal And TSPB(1) > 0 Then PuB1.Text = TSPB(1)
        If TSPB(2) < DeleteVal And TSPB(2) > 0 Then PuB2.Text = TSPB(2)
        If TSPB(3) < DeleteVal And TSPB(3) > 0 Then PuB3.Text = TSPB(3)
        If TSPB(4) < DeleteVal And TSPB(4) > 0 Then PuB4.Text = TSPB(4)
        If TSPB(5) < DeleteVal And TSPB(5) > 0 Then PuB5.Text = TSPB(5)
        If TSPB(6) < DeleteVal And TSPB(6) > 0 Then PuB6.Text = TSPB(6)
        If TSPB(7) < DeleteVal And TSPB(7) > 0 Then PuB7.Text = TSPB(7)

        ' pb is zeroed over 0 to 7 to match the per-row arrays cleared above.
        For x = 0 To 7
            pb(x) = 0
        Next
        Tb1.BackColor = Color.White : Tb2.BackColor = Color.White : Tb3.BackColor = Color.White : Tb4.BackColor = Color.White : Tb5.BackColor = Color.White : Tb6.BackColor = Color.White : Tb7.BackColor = Color.White
        PlB1.BackColor = Color.White : PlB2.BackColor = Color.White : PlB3.BackColor = Color.White : PlB4.BackColor = Color.White : PlB5.BackColor = Color.White : PlB6.BackColor = Color.White : PlB7.BackColor = Color.White
        PlB1.Text = "" : PlB2.Text = "" : PlB3.Text = "" : PlB4.Text = "" : PlB5.Text = "" : PlB6.Text = "" : PlB7.Text = ""

        ' LastPosition, already set to 0 above, becomes 1 when the other side is numbered, and Tb1
        ' is highlighted as the first row to pick.
        If NumbersSet = True Then
            Tb1.BackColor = Color.Aqua : LastPosition = 1
        Else
            LastPosition = 0
        End If
        NumbersSetB = False
    End Sub
    ''' <summary>
    ''' Only digit characters reach WeekNummer; any other key is replaced with the null character
    ''' and marked handled so the box ignores it.
    ''' </summary>
    Private Sub Weeknummer_KeyPress(sender As Object, e As KeyPressEventArgs) Handles WeekNummer.KeyPress
        If Char.IsDigit(e.KeyChar) = False Then e.KeyChar = ChrW(0) : e.Handled = True
    End Sub
End Class
