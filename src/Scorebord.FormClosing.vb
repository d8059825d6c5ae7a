' When the scoreboard closes, it writes its state back into Form2 and returns control to that
' form. Points from the NPA and NPB boxes go into Form2's per-match arrays at index RecoverWed,
' which is 1 to 4. Those arrays and the play times are saved to files for a restart. Form2's match
' buttons, team labels and Wedstrijdblad button are then recoloured, the NumLock state is matched
' to Form2's expected setting, Form2 is re-enabled with the cursor shown, and this form is
' disposed. On load the form hides the USB indicator, goes borderless and maximized, and calls
' Openform.
Imports System
Imports System.IO
Imports WinSCP
Imports System.Management
Imports System.Drawing.Printing
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Media.SoundPlayer
Imports NAudio

Partial Public Class Scorebord
    Inherits Form

#Region "Form Closing"

    Private Sub Form_Closing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing


        ' Making the form fully transparent and pumping messages hides it at once, while the
        ' slower clean-up below still runs.
        Me.Opacity = 0.0
        Application.DoEvents()

        ' Val reads the leading number of the text and gives 0 when there is none, so "12a" stores
        ' 12 and "" stores 0. This must happen before Bp.dat is written, or the file would hold
        ' the old score for the current match.
        Form2.PuntenSpelerA(Form2.RecoverWed) = Val(NPA.Text) 'Punten spelers syncronisatie onderling (zodat wedstrijd wissel wel up to date blijft!
        Form2.PuntenSpelerB(Form2.RecoverWed) = Val(NPB.Text)

        '------------------------------------------------------------------------
        'Herstarten: Spelerspunten opslaan + BT
        '------------------------------------------------------------------------
        Try
            ' Bp.dat is overwritten with 8 lines: the A then B points for matches 1 to 4 in order.
            ' Any exception in this block is swallowed, so a failed write never stops the form
            ' from closing.
            Using writer As StreamWriter = New StreamWriter(Form2.iniDir & "Bp.dat") 'Voor samenvoegen van de 2 datafiles in 1 file
                For h = 1 To 4 'Voor herstarten scorebord.
                    writer.WriteLine(Form2.PuntenSpelerA(h))
                    writer.WriteLine(Form2.PuntenSpelerB(h))
                Next
            End Using

            ' Only when BRT holds a positive number are both play times saved, as T and B files
            ' numbered by match, e.g. T2.dat and B2.dat for RecoverWed = 2. Otherwise those files
            ' are deleted, so a restart cannot restore stale times.
            If Val(BRT.Text) > 0 Then
                Using writer As StreamWriter = New StreamWriter(Form2.iniDir & "T" & Form2.RecoverWed & ".dat")
                    writer.Write(Speeltijd1)
                End Using
                Using writer As StreamWriter = New StreamWriter(Form2.iniDir & "B" & Form2.RecoverWed & ".dat") 'Voor herstarten scorebord.
                    writer.Write(Speeltijd2)
                End Using
            Else
                If File.Exists(Form2.iniDir & "T" & Form2.RecoverWed & ".dat") Then
                    File.Delete(Form2.iniDir & "T" & Form2.RecoverWed & ".dat")
                End If
                If File.Exists(Form2.iniDir & "B" & Form2.RecoverWed & ".dat") Then
                    File.Delete(Form2.iniDir & "B" & Form2.RecoverWed & ".dat")
                End If
            End If

        Catch exc As Exception
            ' Do nothing.
        End Try
        'Wedstrijd Status wissel
        '------------------------------------------------------------------------
        For i = 1 To 4
            ' Any unfinished match clears the flag; this loop never sets it back to True.
            If Form2.MatchEnded(i) = False Then
                WedstrijdbladEnabled = False
            End If

            ' The four branches are identical except for the index and the W button they colour.
            If i = 1 Then
                ' A finished match turns its button lime and sets its Wed flag, and if it is the
                ' current match both team labels are reset to white.
                If Form2.MatchEnded(1) = True Then
                    Form2.W1.BackColor = Color.Lime
                    Form2.Wed(1) = True
                    If Form2.RecoverWed = 1 Then
                        Form2.LThuisploeg.BackColor = System.Drawing.Color.White
                        Form2.LBezoekers.BackColor = System.Drawing.Color.White
                    End If
                Else
                    ' For an unfinished match, only a lime button is changed (to yellow); other
                    ' colours are left as they are.
                    If Form2.W1.BackColor = Color.Lime Then
                        Form2.W1.BackColor = Color.Yellow
                    End If

                    If Form2.RecoverWed = 1 Then
                        ' For the current match, opgaan picks which team label is highlighted:
                        ' True marks LThuisploeg yellow, False marks LBezoekers yellow.
                        If Form2.opgaan(1) = True Then
                            Form2.LThuisploeg.BackColor = System.Drawing.Color.Yellow
                            Form2.LBezoekers.BackColor = System.Drawing.Color.White
                        Else
                            Form2.LThuisploeg.BackColor = System.Drawing.Color.White
                            Form2.LBezoekers.BackColor = System.Drawing.Color.Yellow
                        End If
                    End If
                End If

            End If

            If i = 2 Then
                If Form2.MatchEnded(2) = True Then
                    Form2.W2.BackColor = Color.Lime
                    Form2.Wed(2) = True
                    If Form2.RecoverWed = 2 Then
                        Form2.LThuisploeg.BackColor = System.Drawing.Color.White
                        Form2.LBezoekers.BackColor = System.Drawing.Color.White
                    End If
                Else
                    If Form2.W2.BackColor = Color.Lime Then
                        Form2.W2.BackColor = Color.Yellow
                    End If
                    If Form2.RecoverWed = 2 Then
                        If Form2.opgaan(2) = True Then
                            Form2.LThuisploeg.BackColor = System.Drawing.Color.Yellow
                            Form2.LBezoekers.BackColor = System.Drawing.Color.White
                        Else
                            Form2.LThuisploeg.BackColor = System.Drawing.Color.White
                            Form2.LBezoekers.BackColor = System.Drawing.Color.Yellow
                        End If
                    End If
                End If
            End If

            If i = 3 Then
                If Form2.MatchEnded(3) = True Then
                    Form2.W3.BackColor = Color.Lime
                    Form2.Wed(3) = True
                    If Form2.RecoverWed = 3 Then
                        Form2.LThuisploeg.BackColor = System.Drawing.Color.White
                        Form2.LBezoekers.BackColor = System.Drawing.Color.White
                    End If
                Else
                    If Form2.W3.BackColor = Color.Lime Then
                        Form2.W3.BackColor = Color.Yellow
                    End If
                    If Form2.RecoverWed = 3 Then
                        If Form2.opgaan(3) = True Then
                            Form2.LThuisploeg.BackColor = System.Drawing.Color.Yellow
                            Form2.LBezoekers.BackColor = System.Drawing.Color.White
                        Else
                            Form2.LThuisploeg.BackColor = System.Drawing.Color.White
                            Form2.LBezoekers.BackColor = System.Drawing.Color.Yellow
                        End If
                    End If
                End If
            End If

            If i = 4 Then
                If Form2.MatchEnded(4) = True Then
                    Form2.W4.BackColor = Color.Lime
                    Form2.Wed(4) = True
                    If Form2.RecoverWed = 4 Then
                        Form2.LThuisploeg.BackColor = System.Drawing.Color.White
                        Form2.LBezoekers.BackColor = System.Drawing.Color.White
                    End If
                Else
                    If Form2.W4.BackColor = Color.Lime Then
                        Form2.W4.BackColor = Color.Yellow
                    End If
                    If Form2.RecoverWed = 4 Then
                        If Form2.opgaan(4) = True Then
                            Form2.LThuisploeg.BackColor = System.Drawing.Color.Yellow
                            Form2.LBezoekers.BackColor = System.Drawing.Color.White
                        Else
                            Form2.LThuisploeg.BackColor = System.Drawing.Color.White
                            Form2.LBezoekers.BackColor = System.Drawing.Color.Yellow
                        End If
                    End If
                End If
            End If
        Next

        ' The Wedstrijdblad button is lime and clickable only when the loop left the flag set;
        ' otherwise it is dark green and disabled.
        If WedstrijdbladEnabled = True Then
            Form2.Wedstrijdblad.BackColor = Color.Lime
            Form2.Wedstrijdblad.Enabled = True
        Else
            Form2.Wedstrijdblad.Enabled = False
            Form2.Wedstrijdblad.BackColor = Color.DarkGreen
        End If
        '------------------------------------------------------------------------

        Form2.BlockNlockMessage = True
        ' Removes Form2's title-bar buttons and border.
        If Form2.ControlBox Then
            Form2.ControlBox = False
            Form2.FormBorderStyle = FormBorderStyle.None
        End If
        Application.DoEvents()

        ' In VB, And binds tighter than Or, so this is (expected off And actually on) Or (expected
        ' on And actually off). GetKeyState's low bit is the toggle and its high bit is the
        ' key-down bit, so 1 or -127 means on and 0 or -128 means off. On a mismatch, NumlockONOff
        ' is called to flip the state.
        If Form2.NumLockBeginpagina = False And (GetKeyState(VK_NUMLOCK) = 1 Or GetKeyState(VK_NUMLOCK) = -127) Or Form2.NumLockBeginpagina = True And (GetKeyState(VK_NUMLOCK) = 0 Or GetKeyState(VK_NUMLOCK) = -128) Then
            Form2.BlockNlockMessage = True
            nLockUsed = False
            Nmloc = True
            NumlockONOff()
        End If

        Form2.Enabled = True
        Application.DoEvents()
        ' Puts the cursor at the horizontal centre of LThuisploeg, two label heights below its
        ' bottom edge. For example, X=100, Width=200, Bottom=50 and Height=20 give the point (200,
        ' 90).
        SetCursorPos(Form2.LThuisploeg.Location.X + (Form2.LThuisploeg.Width / 2), CInt(Form2.LThuisploeg.Bounds.Bottom + (Form2.LThuisploeg.Height * 2)))
        Application.DoEvents()
        Form2.LLokaal.Focus()

        ' Clearing AcceptButton stops Enter on Form2 from triggering a default button.
        Form2.AcceptButton = Nothing
        Form2.Update()

        Application.DoEvents()

        ' Form2.ShowCursor(-1) is called repeatedly, storing each result in MouseStatus, until
        ' that value is no longer negative.
        While Form2.MouseStatus < 0
            Form2.MouseStatus = Form2.ShowCursor(-1)
        End While

        Application.DoEvents()

        ' Disposing ends this form; LLokaal is then focused again so Form2 keeps the keyboard
        ' after this form goes away.
        Me.Dispose()
        Form2.LLokaal.Focus()
    End Sub

#End Region


#Region "Form1_Load"

    ''' <summary>
    ''' A borderless, maximized window makes the scoreboard cover the whole screen before Openform
    ''' runs.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        USBDetected.Visible = False
        Me.FormBorderStyle = FormBorderStyle.None
        Me.WindowState = FormWindowState.Maximized
        Openform()
    End Sub

#End Region

End Class
