' Checks whether the players of the home side (Plt/PuT controls) and the visitors (Plb/PuB
' controls) are in an allowed order. For each side it finds which label holds positions 1 to 4,
' then checks that two per-position arrays never decrease. The visitor pass runs after the home
' pass. A failure marks the offending labels in NColor, shows a warning in Dialog7 and clears
' LeftOrderOkay or RightOrderOkay. Finally it highlights one team list and, unless FromClick is
' set, moves the mouse pointer.
Partial Public Class Dialog18
    Inherits System.Windows.Forms.Form

    Private Labelbox As Label

    Private Sub Email_MouseClick() Handles Email.MouseClick
        ' Greyed here and set back to white once an order warning has been closed.
        Email.BackColor = Color.LightGray
    End Sub
    ''' <summary>
    ''' Both result flags are true unless a check fails; RightOrderOkay is only set inside the SelB
    ''' = 4 branch.
    ''' </summary>
    Public Sub CheckVolgorde()
        LeftOrderOkay = True
        Dim DoitAgain As Boolean = False
        ' Without valid server data nothing is checked, LeftOrderOkay stays true and FromClick is
        ' still reset.
        If DataFromServerOkay = False Then
            FromClick = False
            Exit Sub
        End If
        'Check en verbeterde opmaak na wijziging van de volgorde van de spelers
        Dim av(4) As Byte
        Dim ar(4) As String
        ' ar(n) ends up holding the name of the last label among the seven whose text reads n; Val
        ' gives 0 for blank or non-numeric text, which matches no position.
        For i = 1 To 7
            Labelstring = "Plt" & i
            Labelbox = Me.Controls.Item(Labelstring)
            If Val(Labelbox.Text) = 1 Then
                av(1) = 1
                ar(1) = Labelbox.Name
            End If
            If Val(Labelbox.Text) = 2 Then
                av(2) = 2
                ar(2) = Labelbox.Name
            End If
            If Val(Labelbox.Text) = 3 Then
                av(3) = 3
                ar(3) = Labelbox.Name
            End If
            If Val(Labelbox.Text) = 4 Then
                av(4) = 4
                ar(4) = Labelbox.Name
            End If
        Next
        If SelT = 4 Then
            For i = 1 To 4
                ' Each entry is compared with the one before it, so index 0 is also compared; for
                ' values 5, 7, 6 in positions 1 to 3 the step 7 > 6 marks ar(3).
                If CheckTSPT(i - 1) > CheckTSPT(i) Then
                    Dim LabelboxName As String = ar(i)
                    CType(Me.Controls.Item(LabelboxName), Label).BackColor = NColor
                    DoitAgain = True
                End If
            Next
            Dim tpht(7) As Byte
            tpht(1) = Val(PuT1.Text)
            tpht(2) = Val(PuT2.Text)
            tpht(3) = Val(PuT3.Text)
            tpht(4) = Val(PuT4.Text)
            tpht(5) = Val(PuT5.Text)
            tpht(6) = Val(PuT6.Text)
            tpht(7) = Val(PuT7.Text)
            For i = 1 To 7
                ' pt(i) is the position of player i, so if pt(3) = 1 and PuT3 reads 12,
                ' CheckNTSPT(1) becomes 12.
                If pt(i) = 1 Then CheckNTSPT(1) = tpht(i)
                If pt(i) = 2 Then CheckNTSPT(2) = tpht(i)
                If pt(i) = 3 Then CheckNTSPT(3) = tpht(i)
                If pt(i) = 4 Then CheckNTSPT(4) = tpht(i)
            Next
            For i = 1 To 4
                If CheckNTSPT(i - 1) > CheckNTSPT(i) Then DoitAgain = True
            Next
            ' Handles pending messages so the recoloured labels are painted before the modal
            ' warning blocks the form.
            Application.DoEvents()
            If DoitAgain Then
                LeftOrderOkay = False
                Dialog7.BackColor = Color.Black
                Dialog7.Label1.BackColor = Color.Yellow
                Dialog7.Kader = True
                ' Passing IntPtr.Zero to LockWindowUpdate unlocks any locked window, so the dialog
                ' can draw.
                LockWindowUpdate(IntPtr.Zero)
                Dialog7.Kader = True
                ' Widens the dialog by 30 percent to make room for the longer text, for example
                ' 400 to 520 pixels.
                Dialog7.Width *= 1.3
                Dialog7.Label1.Text = "Volgorde van de thuisploeg is niet reglementair"
                Dialog7.TopMost = True
                Dialog7.ShowDialog()
                Dialog7.Dispose()
                Email.BackColor = Color.White
                ' After a home failure the home list is the one highlighted below.
                LeftList = True
            End If
        End If
        ' Reset so a home failure does not raise the visitor warning.
        DoitAgain = False
        For i = 1 To 4
            av(i) = 0
        Next
        For i = 1 To 7
            Labelstring = "Plb" & i
            Labelbox = Me.Controls.Item(Labelstring)
            If Val(Labelbox.Text) = 1 Then
                av(1) = 1
                ar(1) = Labelbox.Name
            End If
            If Val(Labelbox.Text) = 2 Then
                av(2) = 2
                ar(2) = Labelbox.Name
            End If
            If Val(Labelbox.Text) = 3 Then
                av(3) = 3
                ar(3) = Labelbox.Name
            End If
            If Val(Labelbox.Text) = 4 Then
                av(4) = 4
                ar(4) = Labelbox.Name
            End If
        Next

        If SelB = 4 Then
            RightOrderOkay = True
            For i = 1 To 4
                If CheckTSPB(i - 1) > CheckTSPB(i) Then
                    Dim LabelboxName As String = ar(i)
                    CType(Me.Controls.Item(LabelboxName), Label).BackColor = NColor
                    DoitAgain = True
                End If
            Next
        End If
        Dim tpb(7) As Byte
        tpb(1) = Val(PuB1.Text)
        tpb(2) = Val(PuB2.Text)
        tpb(3) = Val(PuB3.Text)
        tpb(4) = Val(PuB4.Text)
        tpb(5) = Val(PuB5.Text)
        tpb(6) = Val(PuB6.Text)
        tpb(7) = Val(PuB7.Text)
        For i = 1 To 7
            If pb(i) = 1 Then CheckNTSPB(1) = tpb(i)
            If pb(i) = 2 Then CheckNTSPB(2) = tpb(i)
            If pb(i) = 3 Then CheckNTSPB(3) = tpb(i)
            If pb(i) = 4 Then CheckNTSPB(4) = tpb(i)
        Next
        For i = 1 To 4
            If CheckNTSPB(i - 1) > CheckNTSPB(i) Then DoitAgain = True
        Next
        Application.DoEvents()
        If SelB = 4 And DoitAgain Then
            RightOrderOkay = False
            Dialog7.BackColor = Color.Black
            Dialog7.Label1.BackColor = Color.Yellow
            Dialog7.Kader = True
            LockWindowUpdate(IntPtr.Zero)
            Dialog7.Width *= 1.3
            Dialog7.Label1.Text = "Volgorde van de bezoekers is niet reglementair"
            Dialog7.TopMost = True
            Dialog7.ShowDialog()
            Dialog7.Dispose()
            ' A visitor failure hands the highlight to the visitor list, overriding a home
            ' failure.
            LeftList = False
            Email.BackColor = Color.White
        End If
        If FromClick = False Then
            ' Outside a mouse click the pointer is moved off the lists, then placed on a header
            ' below.
            SetCursorPos(-100, -100)
        End If
        If LeftList Then
            ' With Me.Top 100, Thuisploeg.Top 40, height 30 and title bar 30, the pointer's Y is
            ' 100 + 40 + 15 + 30 - 8 = 177.
            If FromClick = False Then SetCursorPos(Me.Left + Ts1.Left - PlT1.Width / 2 + 8, Me.Top + Thuisploeg.Top + Thuisploeg.Height / 2 + Scorebord.TitlebarHeight - 8)
            Thuisploeg.BackColor = SelectColor
            Bezoekers.BackColor = ListColor
            Thuisploeg.ForeColor = Color.White
            Bezoekers.ForeColor = Color.Black
        Else
            If FromClick = False Then SetCursorPos(Me.Left + Tb1.Left - PlT1.Width / 2 + 8, Me.Top + Thuisploeg.Top + Thuisploeg.Height / 2 + Scorebord.TitlebarHeight - 8)
            Thuisploeg.BackColor = ListColor
            Bezoekers.BackColor = SelectColor
            Bezoekers.ForeColor = Color.White
            Thuisploeg.ForeColor = Color.Black
        End If
        ' Cleared so the next call is treated as not coming from a click unless the caller sets it
        ' again.
        FromClick = False
    End Sub
    Private Sub BlockKeysTimer_Tick(sender As Object, e As EventArgs) Handles BlockKeysTimer.Tick
        ' Stopping first makes the timer fire once, so BlockKeys lasts a single interval.
        BlockKeysTimer.Stop()
        BlockKeys = False
    End Sub


    Private Sub MouseOffTimer_Tick(sender As Object, e As EventArgs) Handles MouseOffTimer.Tick
        ' Runs once per start, clearing MouseEnterBlock after one interval.
        MouseOffTimer.Stop()
        MouseEnterBlock = False
    End Sub
End Class
