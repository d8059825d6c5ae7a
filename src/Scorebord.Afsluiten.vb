' Closes the scoreboard form from the Afsluiten button and carries the current match's state back
' to Form2. CloseScorebord first checks that closing is allowed, then restores the NumLock state.
' It asks for confirmation when the NPA or NPB panel is showing and a match has started. Otherwise
' it updates Form2's forfeit and per-match display and saves both play times to files. Form2 and
' this form share many flags, so the order in which they are set matters.
Imports WinSCP
Imports System.IO.Ports
Imports System.IO
Imports System.Media
Imports Newtonsoft.Json

Partial Public Class Scorebord
    Inherits System.Windows.Forms.Form


    Private Sub afsluiten_Click(sender As Object, e As EventArgs) Handles Afsluiten.Click
        CloseScorebord()
    End Sub
    Sub CloseScorebord()
        KeepMouseOn = True
        currentKeys.Clear()
        AllButtonsBlock = False
        ' All closing work happens only when Val(BRT.Text) is below 101; at 101 or above only the
        ' three resets above run, and the form stays open.
        If Val(BRT.Text) < 101 Then
            ' VB's And binds tighter than Or, so this reads as Ared Or (BRed And BackBlock); Ared
            ' alone blocks closing whenever AllowWissel is False.
            If AllowWissel = False And (Ared = True Or BRed = True And BackBlock = True) Then
                DialogMessage()
                KeepMouseOn = False
                Exit Sub
            End If
            BackBlock = False
            ' GetKeyState's low bit is the toggle state. 0 means NumLock is off and not pressed;
            ' -128 means off with the key held down. In both cases NumLock is switched on, with
            ' Form2's message suppressed during the switch.
            If GetKeyState(VK_NUMLOCK) = 0 Or GetKeyState(VK_NUMLOCK) = -128 Then
                Form2.BlockNlockMessage = True
                nLockUsed = False
                Nmloc = True
                NumlockONOff()
            End If
            Form2.BlockNlockMessage = False
            If (NPA.Visible = True Or NPB.Visible = True) And WedStarted = True Then
                KeyContr = False
                KeepMouseOn = True
                Dialog8.TopMost = True
                LostTopMostCheck = True
                Dialog8.TopMost = True
                Dialog8.ShowDialog()
                If Dialog8.DialogResult = System.Windows.Forms.DialogResult.OK Then
                    'Gewoon afsluiten
                Else
                    ' On cancel, the form stays open: the cursor is parked near the start button,
                    ' and the dialog is hidden and disposed the same way as on OK.
                    SetCursorPos(CInt(100 * Verhh), ScBackup.Top - BeginKnop.Height)
                    KeepMouseOn = False
                    ' ShowCursor returns the display counter, so calling it until the counter
                    ' drops below zero actually hides the cursor, whatever the counter was before.
                    Do While Form2.MouseStatus > -1
                        Form2.MouseStatus = Form2.ShowCursor(False)
                    Loop
                    Dialog8.TopMost = False
                    Dialog8.Dispose()
                    LostTopMostCheck = False
                    KEY = 0
                    Application.DoEvents()
                    KeepMouseOn = False
                    Exit Sub
                End If
                Do While Form2.MouseStatus > -1
                    Form2.MouseStatus = Form2.ShowCursor(False)
                Loop
                Dialog8.TopMost = False
                Dialog8.Dispose()
                LostTopMostCheck = False
                ' On OK, Form2 is told to ignore null points and the Enter key. The form then
                ' closes without recording forfeits or saving play times.
                Form2.BlockFromNullPoints = True
                Form2.BlockEnterKey = True
                Me.Close()
                Exit Sub
            End If
            ' This is the mirror of the hide loop: ShowCursor(True) is called until the counter
            ' reaches zero, so the cursor is visible.
            Do While Form2.MouseStatus < 0
                Form2.MouseStatus = Form2.ShowCursor(True)
            Loop
            If Form2.ForfaitT(Form2.RecoverWed) = True Or Form2.ForfaitB(Form2.RecoverWed) = True Then
                Form2.MatchEnded(Form2.RecoverWed) = True
                Dim tussen As Boolean = True
                ' Matches 1 to 4 are checked; the match sheet button is enabled only when every
                ' match has ended, not just the current one.
                For Recover As Integer = 1 To 4 Step 1
                    If Form2.MatchEnded(Recover) = False Then tussen = False
                Next
                If tussen = True Then
                    Form2.Wedstrijdblad.Enabled = True : Form2.Wedstrijdblad.BackColor = Color.Lime
                    Application.DoEvents()
                End If
            End If
            ' For the current match, opgaan chooses whether the T or the B control is shown and
            ' which of SPT or SPB is highlighted in lime.
            Select Case Form2.RecoverWed
                Case 1
                    If Form2.opgaan(Form2.RecoverWed) = True Then
                        Form2.T1.Visible = True : Form2.B1.Visible = False
                        Form2.SPT1.BackColor = Color.Lime : Form2.SPB1.BackColor = Color.White
                    Else
                        Form2.T1.Visible = False : Form2.B1.Visible = True
                        Form2.SPT1.BackColor = Color.White : Form2.SPB1.BackColor = Color.Lime
                    End If
                Case 2
                    If Form2.opgaan(Form2.RecoverWed) = True Then
                        Form2.T2.Visible = True : Form2.B2.Visible = False
                        Form2.SPT2.BackColor = Color.Lime : Form2.SPB2.BackColor = Color.White
                    Else
                        Form2.T2.Visible = False : Form2.B2.Visible = True
                        Form2.SPT2.BackColor = Color.White : Form2.SPB2.BackColor = Color.Lime
                    End If
                Case 3
                    If Form2.opgaan(Form2.RecoverWed) = True Then
                        Form2.T3.Visible = True : Form2.B3.Visible = False
                        Form2.SPT3.BackColor = Color.Lime : Form2.SPB3.BackColor = Color.White
                    Else
                        Form2.T3.Visible = False : Form2.B3.Visible = True
                        Form2.SPT3.BackColor = Color.White : Form2.SPB3.BackColor = Color.Lime
                    End If
                Case 4
                    If Form2.opgaan(Form2.RecoverWed) = True Then
                        Form2.T4.Visible = True : Form2.B4.Visible = False
                        Form2.SPT4.BackColor = Color.Lime : Form2.SPB4.BackColor = Color.White
                    Else
                        Form2.T4.Visible = False : Form2.B4.Visible = True
                        Form2.SPT4.BackColor = Color.White : Form2.SPB4.BackColor = Color.Lime
                    End If
            End Select
            ' Each match index gets its own pair of files. For example, RecoverWed = 2 writes
            ' Speeltijd1 to T2.dat and Speeltijd2 to B2.dat in iniDir.
            Using T As New StreamWriter(Form2.iniDir & "T" & Form2.RecoverWed & ".dat")
                T.Write(Speeltijd1)
            End Using
            Using B As New StreamWriter(Form2.iniDir & "B" & Form2.RecoverWed & ".dat")
                B.Write(Speeltijd2)
            End Using
            Application.DoEvents()
            KeepMouseOn = False
            If WedStarted = True Then Form2.NotOpenForm2 = True
            Me.Close()
        End If
    End Sub

End Class
