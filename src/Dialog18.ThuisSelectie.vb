' Lets the user pick the home team's four players from seven list rows, where a click on a row's
' name or position box gives that row the next free position from 1 to 4 and records its points.
' In the ZALDEREN competition, points are raised to the minimum for that position. SetSelection
' works out the next position from pt, which holds each row's assigned position or 0. SLT blocks
' repeat clicks on a row, and NumbersSet blocks all further picks once position 4 is given. After
' the fourth pick the handlers run CheckVolgorde and, when FindKVA is set, CheckKVA, which warns
' through Dialog13 when the four positions' points total less than MinTSPT(5). CheckKVAB does the
' same check for the visitors.
Partial Public Class Dialog18
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Leaves in SelT one more than the number of rows with a nonzero pt, or 0 when four or more
    ''' rows already have a position. Example: pt(3)=1 and pt(5)=2 fill slots 1 and 2, slot 3 is
    ''' empty, so SelT becomes 3.
    ''' </summary>
    Sub SetSelection()
        TPloegOkay = False
        ' The packing loop never writes slot 0. Slots 1 to CountT receive the pt values in row
        ' order, so only how many there are affects SelT, not their values.
        Dim ThuisSelectionNumber(7) As Byte, CountT As Byte = 0, SelBool As Boolean = False
        SelT = 0
        For k = 0 To 7
            ThuisSelectionNumber(k) = 0
        Next k
        ' With all seven rows positive, CountT reaches 7, the highest index the array has.
        For k = 1 To 7
            If pt(k) > 0 Then
                CountT += 1
                ThuisSelectionNumber(CountT) = pt(k)
            End If
        Next k
        SelBool = False
        ' SelBool keeps only the first empty slot among 1 to 4. Because the slots are packed, that
        ' slot is at CountT+1. If slots 1 to 4 are all filled, the loop changes nothing and SelT
        ' stays 0.
        For k = 1 To 4
            If ThuisSelectionNumber(k) = 0 And SelBool = False Then
                CountT += 1
                SelT = CountT
                SelBool = True
                ' DoEvents lets the form handle pending window messages, such as repaints, before
                ' the click handler continues.
                Application.DoEvents()
            End If
        Next k
        ' Because this is a single-line If, all three assignments happen only when SelT is 4.
        ' After that, every click handler exits at its NumbersSet test.
        If SelT = 4 Then LastPosition = 0 : NumbersSet = True : TPloegOkay = True
    End Sub
    ''' <summary>
    ''' Sums the points stored per position by the click handlers and compares the total with
    ''' MinTSPT(5), which serves as the minimum for the total. When the total is lower, a modal
    ''' dialog tells the user to press Reset and pick other players or click the points to change
    ''' them. At or above the minimum nothing is touched, so WrongPoints keeps its earlier value.
    ''' </summary>
    Sub CheckKVA()
        TotKVA = 0
        For k = 1 To 4
            TotKVA += KVAPNTT(k)
        Next k
        If TotKVA < MinTSPT(5) Then
            ' The label height and positions are scaled from their current values, so repeated
            ' runs on the same form instance keep enlarging and shifting them.
            Dialog13.Label1.Height *= 1.5 : Dialog13.Label1.Top *= 0.5 : Dialog13.Label2.Top *= 1.2
            Dialog13.BiggerWidth = True : Dialog13.Adjustext = True : Dialog13.BackColor = Color.Gold
            Dialog13.Label1.Text = "Totaal te spelen punten van de thuisploeg is " & CStr(TotKVA) &
                vbNewLine & "Totaal moet minimaal " & CStr(MinTSPT(5)) & " zijn."
            Dialog13.Label2.Text = "Klik Reset en selecteer andere spelers of pas de punten aan " &
                vbNewLine & "met een muisklik op de te spelen punten"
            ' ShowDialog blocks until the warning is closed, so WrongPoints is set only
            ' afterwards.
            Dialog13.ShowDialog() : Dialog13.Dispose() : WrongPoints = True
        End If
    End Sub
    ''' <summary>
    ''' Same check for the visitors, summing KVAPNTB against MinTSPB(5). The message names the
    ''' visiting team instead of the home team.
    ''' </summary>
    Sub CheckKVAB()
        TotKVAB = 0
        For k = 1 To 4
            TotKVAB += KVAPNTB(k)
        Next k
        If TotKVAB < MinTSPB(5) Then
            Dialog13.BackColor = Color.Gold : Dialog13.BiggerWidth = True : Dialog13.Adjustext = True
            Dialog13.Label1.Height *= 1.5 : Dialog13.Label1.Top *= 0.5 : Dialog13.Label2.Top *= 1.2
            Dialog13.Label1.Text = "Totaal te spelen punten van de bezoekers is " & CStr(TotKVAB) &
                vbNewLine & "Totaal moet minimaal " & CStr(MinTSPB(5)) & " zijn."
            Dialog13.Label2.Text = "Klik Reset en selecteer andere spelers of pas de punten aan " &
                vbNewLine & "met een muisklik op de te spelen punten"
            Dialog13.ShowDialog() : Dialog13.Dispose() : WrongPoints = True
        End If
    End Sub

    ''' <summary>
    ''' Handles a click on home row 1's name. PlT1_Click runs the same steps, so either box of a row
    ''' picks it.
    ''' </summary>
    Private Sub Ts1_Click(sender As Object, e As EventArgs) Handles Ts1.Click
        Dim WaardeT As String : Ts1.Focus()
        ' Or evaluates every operand. The handler exits before changing anything when server data
        ' is missing, the row lacks a name or points, or SLT(1) shows the row is already picked.
        If Not DataFromServerOkay Or Ts1.Text = "" Or PuT1.Text = "" Or SLT(1) Then Exit Sub
        ' The typed points are saved before any change so that the lime test below can tell
        ' whether the minimum rule altered them.
        WaardeT = PuT1.Text
        If NumbersSet Then Exit Sub
        ' SetSelection must run before pt(1) is written, because pt(1) then counts as filled and
        ' the next clicked row receives SelT+1.
        LeftList = True : SetSelection() : PlT1.Text = CStr(SelT) : pt(1) = SelT
        If SelT = 4 Then LastPosition = 0 : NumbersSet = True
        PlT1.BackColor = Color.Aqua : Ts1.BackColor = Color.Yellow : PuT1.BackColor = Color.Yellow
        ' KVAPNTT is indexed by position, not by row, and gets the points as typed, before the
        ' ZALDEREN raise below. Val reads the leading number, so "12 pt" gives 12.
        KVAPNTT(SelT) = CInt(Val(PuT1.Text))
        ' PlT1 was just set to SelT, so this looks up the minimum for this batting position. Val
        ' returns 0 for text with no leading number, so in ZALDEREN such points are raised to the
        ' minimum. And does not short-circuit, so MinTSPT is indexed for every competition.
        If Comp = "ZALDEREN" And Val(PuT1.Text) < MinTSPT(CInt(Val(PlT1.Text))) _
            Then PuT1.Text = CStr(MinTSPT(CInt(Val(PlT1.Text))))
        ' Stores the position's minimum for this row whether or not the points were raised.
        GecorigeerdePuntenT(1) = CInt(MinTSPT(CInt(Val(PlT1.Text))))
        ' Lime marks points that the minimum rule replaced. Unchanged points stay yellow.
        If PuT1.Text <> WaardeT Then PuT1.BackColor = Color.Lime
        ' CheckOrgTSPT is indexed by row. Its entry is copied into CheckTSPT at the position
        ' index, so it lines up with KVAPNTT.
        CheckTSPT(SelT) = CheckOrgTSPT(1)
        ' Setting SLT(1) makes the guard above reject later clicks on this row.
        Reset.BackColor = Color.Yellow : SLT(1) = True
        If Email.Text = "" Then Email.BackColor = Color.White
        ' All follow-ups sit in the SelT = 4 branch: only the fourth pick triggers CheckVolgorde
        ' and, when FindKVA is set, the total-points check.
        If SelT = 4 Then FromClick = True : VolgordeClicked = True : CheckVolgorde() : If FindKVA Then CheckKVA()
        ' And does not short-circuit. All four flags must hold, including the visitors'
        ' NumbersSetB, before the email field is greyed and focus moves to LEmail.
        If RightOrderOkay And LeftOrderOkay And NumbersSet And NumbersSetB Then
            Email.BackColor = Color.LightGray : LEmail.Select()
        End If
    End Sub

    ''' <summary>
    ''' Same steps for row 2, writing pt(2), SLT(2), GecorigeerdePuntenT(2) and row 2's controls.
    ''' </summary>
    Private Sub Ts2_Click(sender As Object, e As EventArgs) Handles Ts2.Click
        Dim WaardeT As String : Ts2.Focus()
        If Not DataFromServerOkay Or Ts2.Text = "" Or PuT2.Text = "" Or SLT(2) Then Exit Sub
        WaardeT = PuT2.Text
        If NumbersSet Then Exit Sub
        LeftList = True : SetSelection() : PlT2.Text = CStr(SelT) : pt(2) = SelT
        If SelT = 4 Then LastPosition = 0 : NumbersSet = True
        PlT2.BackColor = Color.Aqua : Ts2.BackColor = Color.Yellow : PuT2.BackColor = Color.Yellow
        KVAPNTT(SelT) = CInt(Val(PuT2.Text))
        ' Example: if the new position is 2, MinTSPT(2) is 10 and PuT2 reads "8", the text becomes
        ' "10" and turns lime below.
        If Comp = "ZALDEREN" And Val(PuT2.Text) < MinTSPT(CInt(Val(PlT2.Text))) _
            Then PuT2.Text = CStr(MinTSPT(CInt(Val(PlT2.Text))))
        GecorigeerdePuntenT(2) = CInt(MinTSPT(CInt(Val(PlT2.Text))))
        If PuT2.Text <> WaardeT Then PuT2.BackColor = Color.Lime
        CheckTSPT(SelT) = CheckOrgTSPT(2)
        Reset.BackColor = Color.Yellow : SLT(2) = True
        If Email.Text = "" Then Email.BackColor = Color.White
        If SelT = 4 Then VolgordeClicked = True : FromClick = True : CheckVolgorde() : If FindKVA Then CheckKVA()
        If RightOrderOkay And LeftOrderOkay And NumbersSet And NumbersSetB Then
            Email.BackColor = Color.LightGray : LEmail.Select()
        End If
    End Sub

    ''' <summary>
    ''' Same steps for row 3. If this is the fourth pick, SelT is 4 and the follow-up checks run.
    ''' </summary>
    Private Sub Ts3_Click(sender As Object, e As EventArgs) Handles Ts3.Click
        Dim WaardeT As String : Ts3.Focus()
        If Not DataFromServerOkay Or Ts3.Text = "" Or PuT3.Text = "" Or SLT(3) Then Exit Sub
        WaardeT = PuT3.Text
        If NumbersSet Then Exit Sub
        LeftList = True : SetSelection() : PlT3.Text = CStr(SelT) : pt(3) = SelT
        If SelT = 4 Then LastPosition = 0 : NumbersSet = True
        PlT3.BackColor = Color.Aqua : Ts3.BackColor = Color.Yellow : PuT3.BackColor = Color.Yellow
        KVAPNTT(SelT) = CInt(Val(PuT3.Text))
        If Comp = "ZALDEREN" And Val(PuT3.Text) < MinTSPT(CInt(Val(PlT3.Text))) _
            Then PuT3.Text = CStr(MinTSPT(CInt(Val(PlT3.Text))))
        ' The index here is the row number 3, while KVAPNTT and CheckTSPT above are indexed by the
        ' position SelT.
        GecorigeerdePuntenT(3) = CInt(MinTSPT(CInt(Val(PlT3.Text))))
        If PuT3.Text <> WaardeT Then PuT3.BackColor = Color.Lime
        CheckTSPT(SelT) = CheckOrgTSPT(3)
        Reset.BackColor = Color.Yellow : SLT(3) = True
        If Email.Text = "" Then Email.BackColor = Color.White
        If SelT = 4 Then VolgordeClicked = True : FromClick = True : CheckVolgorde() : If FindKVA Then CheckKVA()
        If RightOrderOkay And LeftOrderOkay And NumbersSet And NumbersSetB Then
            Email.BackColor = Color.LightGray : LEmail.Select()
        End If
    End Sub

    ''' <summary>
    ''' Same steps for row 4. The row index and the position it receives are independent, since
    ''' positions follow click order.
    ''' </summary>
    Private Sub Ts4_Click(sender As Object, e As EventArgs) Handles Ts4.Click
        Dim WaardeT As String : Ts4.Focus()
        If Not DataFromServerOkay Or Ts4.Text = "" Or PuT4.Text = "" Or SLT(4) Then Exit Sub
        WaardeT = PuT4.Text
        If NumbersSet Then Exit Sub
        LeftList = True : SetSelection() : PlT4.Text = CStr(SelT) : pt(4) = SelT
        If SelT = 4 Then LastPosition = 0 : NumbersSet = True
        PlT4.BackColor = Color.Aqua : Ts4.BackColor = Color.Yellow : PuT4.BackColor = Color.Yellow
        KVAPNTT(SelT) = CInt(Val(PuT4.Text))
        If Comp = "ZALDEREN" And Val(PuT4.Text) < MinTSPT(CInt(Val(PlT4.Text))) _
            Then PuT4.Text = CStr(MinTSPT(CInt(Val(PlT4.Text))))
        GecorigeerdePuntenT(4) = CInt(MinTSPT(CInt(Val(PlT4.Text))))
        If PuT4.Text <> WaardeT Then PuT4.BackColor = Color.Lime
        CheckTSPT(SelT) = CheckOrgTSPT(4)
        Reset.BackColor = Color.Yellow : SLT(4) = True
        If Email.Text = "" Then Email.BackColor = Color.White
        If SelT = 4 Then VolgordeClicked = True : FromClick = True : CheckVolgorde() : If FindKVA Then CheckKVA()
        If RightOrderOkay And LeftOrderOkay And NumbersSet And NumbersSetB Then
            Email.BackColor = Color.LightGray : LEmail.Select()
        End If
    End Sub

    ''' <summary>
    ''' Same steps for row 5.
    ''' </summary>
    Private Sub Ts5_Click(sender As Object, e As EventArgs) Handles Ts5.Click
        Dim WaardeT As String : Ts5.Focus()
        If Not DataFromServerOkay Or Ts5.Text = "" Or PuT5.Text = "" Or SLT(5) Then Exit Sub
        WaardeT = PuT5.Text
        If NumbersSet Then Exit Sub
        LeftList = True : SetSelection() : PlT5.Text = CStr(SelT) : pt(5) = SelT
        If SelT = 4 Then LastPosition = 0 : NumbersSet = True
        PlT5.BackColor = Color.Aqua : Ts5.BackColor = Color.Yellow : PuT5.BackColor = Color.Yellow
        KVAPNTT(SelT) = CInt(Val(PuT5.Text))
        If Comp = "ZALDEREN" And Val(PuT5.Text) < MinTSPT(CInt(Val(PlT5.Text))) _
            Then PuT5.Text = CStr(MinTSPT(CInt(Val(PlT5.Text))))
        ' Reads the position back from PlT5.Text, which was just set to SelT.
        GecorigeerdePuntenT(5) = CInt(MinTSPT(CInt(Val(PlT5.Text))))
        If PuT5.Text <> WaardeT Then PuT5.BackColor = Color.Lime
        CheckTSPT(SelT) = CheckOrgTSPT(5)
        Reset.BackColor = Color.Yellow : SLT(5) = True
        If Email.Text = "" Then Email.BackColor = Color.White
        If SelT = 4 Then VolgordeClicked = True : FromClick = True : CheckVolgorde() : If FindKVA Then CheckKVA()
        If RightOrderOkay And LeftOrderOkay And NumbersSet And NumbersSetB Then
            Email.BackColor = Color.LightGray : LEmail.Select()
        End If
    End Sub

    ''' <summary>
    ''' Same steps for row 6.
    ''' </summary>
    Private Sub Ts6_Click(sender As Object, e As EventArgs) Handles Ts6.Click
        Dim WaardeT As String : Ts6.Focus()
        If Not DataFromServerOkay Or Ts6.Text = "" Or PuT6.Text = "" Or SLT(6) Then Exit Sub
        WaardeT = PuT6.Text
        If NumbersSet Then Exit Sub
        LeftList = True : SetSelection() : PlT6.Text = CStr(SelT) : pt(6) = SelT
        If SelT = 4 Then LastPosition = 0 : NumbersSet = True
        PlT6.BackColor = Color.Aqua : Ts6.BackColor = Color.Yellow : PuT6.BackColor = Color.Yellow
        KVAPNTT(SelT) = CInt(Val(PuT6.Text))
        If Comp = "ZALDEREN" And Val(PuT6.Text) < MinTSPT(CInt(Val(PlT6.Text))) _
            Then PuT6.Text = CStr(MinTSPT(CInt(Val(PlT6.Text))))
        GecorigeerdePuntenT(6) = CInt(MinTSPT(CInt(Val(PlT6.Text))))
        If PuT6.Text <> WaardeT Then PuT6.BackColor = Color.Lime
        CheckTSPT(SelT) = CheckOrgTSPT(6)
        Reset.BackColor = Color.Yellow : SLT(6) = True
        If Email.Text = "" Then Email.BackColor = Color.White
        If SelT = 4 Then VolgordeClicked = True : FromClick = True : CheckVolgorde() : If FindKVA Then CheckKVA()
        If RightOrderOkay And LeftOrderOkay And NumbersSet And NumbersSetB Then
            Email.BackColor = Color.LightGray : LEmail.Select()
        End If
    End Sub

    ''' <summary>
    ''' Same steps for row 7, the last row SetSelection scans.
    ''' </summary>
    Private Sub Ts7_Click(sender As Object, e As EventArgs) Handles Ts7.Click
        Dim WaardeT As String : Ts7.Focus()
        If Not DataFromServerOkay Or Ts7.Text = "" Or PuT7.Text = "" Or SLT(7) Then Exit Sub
        WaardeT = PuT7.Text
        If NumbersSet Then Exit Sub
        LeftList = True : SetSelection() : PlT7.Text = CStr(SelT) : pt(7) = SelT
        If SelT = 4 Then LastPosition = 0 : NumbersSet = True
        PlT7.BackColor = Color.Aqua : Ts7.BackColor = Color.Yellow : PuT7.BackColor = Color.Yellow
        KVAPNTT(SelT) = CInt(Val(PuT7.Text))
        If Comp = "ZALDEREN" And Val(PuT7.Text) < MinTSPT(CInt(Val(PlT7.Text))) _
            Then PuT7.Text = CStr(MinTSPT(CInt(Val(PlT7.Text))))
        GecorigeerdePuntenT(7) = CInt(MinTSPT(CInt(Val(PlT7.Text))))
        If PuT7.Text <> WaardeT Then PuT7.BackColor = Color.Lime
        CheckTSPT(SelT) = CheckOrgTSPT(7)
        Reset.BackColor = Color.Yellow : SLT(7) = True
        If Email.Text = "" Then Email.BackColor = Color.White
        If SelT = 4 Then VolgordeClicked = True : FromClick = True : CheckVolgorde() : If FindKVA Then CheckKVA()
        If RightOrderOkay And LeftOrderOkay And NumbersSet And NumbersSetB Then
            Email.BackColor = Color.LightGray : LEmail.Select()
        End If
    End Sub
    ''' <summary>
    ''' A click on row 1's position box runs the same steps as Ts1_Click, and focus still goes to
    ''' Ts1.
    ''' </summary>
    Private Sub PlT1_Click(sender As Object, e As EventArgs) Handles PlT1.Click
        Dim WaardeT As String : Ts1.Focus()
        If Not DataFromServerOkay Or Ts1.Text = "" Or PuT1.Text = "" Or SLT(1) Then Exit Sub
        WaardeT = PuT1.Text
        If NumbersSet Then Exit Sub
        LeftList = True : SetSelection() : PlT1.Text = CStr(SelT) : pt(1) = SelT
        If SelT = 4 Then LastPosition = 0 : NumbersSet = True
        PlT1.BackColor = Color.Aqua : Ts1.BackColor = Color.Yellow : PuT1.BackColor = Color.Yellow
        KVAPNTT(SelT) = CInt(Val(PuT1.Text))
        If Comp = "ZALDEREN" And Val(PuT1.Text) < MinTSPT(CInt(Val(PlT1.Text))) _
            Then PuT1.Text = CStr(MinTSPT(CInt(Val(PlT1.Text))))
        GecorigeerdePuntenT(1) = CInt(MinTSPT(CInt(Val(PlT1.Text))))
        If PuT1.Text <> WaardeT Then PuT1.BackColor = Color.Lime
        CheckTSPT(SelT) = CheckOrgTSPT(1)
        Reset.BackColor = Color.Yellow : SLT(1) = True
        If Email.Text = "" Then Email.BackColor = Color.White
        If SelT = 4 Then VolgordeClicked = True : FromClick = True : CheckVolgorde() : If FindKVA Then CheckKVA()
        If RightOrderOkay And LeftOrderOkay And NumbersSet And NumbersSetB Then
            Email.BackColor = Color.LightGray : LEmail.Select()
        End If
    End Sub
    ''' <summary>
    ''' A click on row 2's position box runs the same steps as Ts2_Click, moving focus to Ts2.
    ''' </summary>
    Private Sub PlT2_Click(sender As Object, e As EventArgs) Handles PlT2.Click
        Dim WaardeT As String : Ts2.Focus()
        If Not DataFromServerOkay Or Ts2.Text = "" Or PuT2.Text = "" Or SLT(2) Then Exit Sub
        WaardeT = PuT2.Text
        If NumbersSet Then Exit Sub
        LeftList = True : SetSelection() : PlT2.Text = CStr(SelT) : pt(2) = SelT
        If SelT = 4 Then LastPosition = 0 : NumbersSet = True
        PlT2.BackColor = Color.Aqua : Ts2.BackColor = Color.Yellow : PuT2.BackColor = Color.Yellow
        KVAPNTT(SelT) = CInt(Val(PuT2.Text))
        If Comp = "ZALDEREN" And Val(PuT2.Text) < MinTSPT(CInt(Val(PlT2.Text))) _
            Then PuT2.Text = CStr(MinTSPT(CInt(Val(PlT2.Text))))
        GecorigeerdePuntenT(2) = CInt(MinTSPT(CInt(Val(PlT2.Text))))
        If PuT2.Text <> WaardeT Then PuT2.BackColor = Color.Lime
        CheckTSPT(SelT) = CheckOrgTSPT(2)
        Reset.BackColor = Color.Yellow : SLT(2) = True
        If Email.Text = "" Then Email.BackColor = Color.White
        If SelT = 4 Then VolgordeClicked = True : FromClick = True : CheckVolgorde() : If FindKVA Then CheckKVA()
        If RightOrderOkay And LeftOrderOkay And NumbersSet And NumbersSetB Then
            Email.BackColor = Color.LightGray : LEmail.Select()
        End If
    End Sub

End Class
