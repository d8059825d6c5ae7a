' Handlers for the point boxes and the match-reset gesture on this form. The Validating handlers
' only warn when a box holds a non-numeric value or one above 100. A right-click on a home-player
' box TSPST1 to TSPST4 resets match 1 to 4 once two confirmations are accepted. The reset runs in
' a fixed order: delete the match's Wed, T and B files in iniDir and, if set, USBDrive; clear the
' per-match arrays at that index; rewrite the StartPositie file; then restore the match's colours
' and visibility. A failure inside that sequence stops it at the catch, so steps already done stay
' done and the visual reset is skipped.
Imports System.IO

Partial Public Class Form2
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter

    'StartMatch

    Private Sub TSPST4_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles TSPST4.Validating
        ' Warns about home player 4's box without setting e.Cancel, so focus still leaves the box.
        ' An empty box passes both checks because Val("") is 0. "abc" fails IsNumeric and gets the
        ' first message, but Val("abc") is 0, so it skips the second. Because And evaluates both
        ' sides, IsNumeric is called even on empty text.
        If TSPST4.Text <> "" And Not (IsNumeric(TSPST4.Text)) Then
            MsgBox("De punten voor thuisspeler 4 is geen getal", vbCritical)
        End If
        ' Val reads the leading number, so "150" triggers this message and "-5" passes. "1e3"
        ' passes IsNumeric, but Val gives 1000, so it gets this message and not the first.
        If Val(TSPST4.Text) > 100 Then
            MsgBox("Fout in de punten voor thuisspeler 4", vbCritical)
        End If
    End Sub

    ''' <summary>
    ''' Same two independent warnings as TSPST4_Validating, for visitor 1. Text such as "12x" gets
    ''' only the not-a-number message, since Val reads 12, which is not above 100.
    ''' </summary>
    Private Sub TSPSB1_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles TSPSB1.Validating
        If TSPSB1.Text <> "" And Not (IsNumeric(TSPSB1.Text)) Then
            MsgBox("De punten voor bezoeker 1 is geen getal", vbCritical)
        End If
        If Val(TSPSB1.Text) > 100 Then
            MsgBox("Fout in de punten voor bezoeker 1", vbCritical)
        End If
    End Sub

    ''' <summary>
    ''' Visitor 2 counterpart of the same checks, with the same limit of 100 and the same handling
    ''' of empty text.
    ''' </summary>
    Private Sub TSPSB2_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles TSPSB2.Validating
        If TSPSB2.Text <> "" And Not (IsNumeric(TSPSB2.Text)) Then
            MsgBox("De punten voor bezoeker 2 is geen getal", vbCritical)
        End If
        If Val(TSPSB2.Text) > 100 Then
            MsgBox("Fout in de punten voor bezoeker 2", vbCritical)
        End If
    End Sub

    ''' <summary>
    ''' Visitor 3 counterpart. The box keeps whatever text was typed, whichever message appears.
    ''' </summary>
    Private Sub TSPSB3_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles TSPSB3.Validating
        If TSPSB3.Text <> "" And Not (IsNumeric(TSPSB3.Text)) Then
            MsgBox("De punten voor bezoeker 3 is geen getal", vbCritical)
        End If
        If Val(TSPSB3.Text) > 100 Then
            MsgBox("Fout in de punten voor bezoeker 3", vbCritical)
        End If
    End Sub

    ''' <summary>
    ''' Visitor 4 counterpart, the last of the five point-box validators in this file.
    ''' </summary>
    Private Sub TSPSB4_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles TSPSB4.Validating
        If TSPSB4.Text <> "" And Not (IsNumeric(TSPSB4.Text)) Then
            MsgBox("De punten voor bezoeker 4 is geen getal", vbCritical)
        End If
        If Val(TSPSB4.Text) > 100 Then
            MsgBox("Fout in de punten voor bezoeker 4", vbCritical)
        End If
    End Sub

    ''' <summary>
    ''' Resets match 1. Every mouse button clears t1tick and stops Timer1, but only a right click
    ''' goes on to the confirmation dialogs.
    ''' </summary>
    Private Sub TSPST1_MouseDown(sender As Object, e As MouseEventArgs) Handles TSPST1.MouseDown
        ' TopMost is cleared again before each dialog is shown and after it closes, so this form
        ' does not sit above Dialog1.
        Me.TopMost = False
        t1tick = 0
        Timer1.Stop()
        'Wedstrijd resetten
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Me.TopMost = False

            ' Dialog1 is reused for both questions. Its label is set before each ShowDialog, and
            ' its DialogResult is read after the dialog closes.
            Dialog1.Label1.Text = "Wedstrijd 1 resetten?"
            Dialog1.ShowDialog()
            If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
                Dialog1.Dispose()
                Me.TopMost = False
                ' The second, stronger question means one accidental OK cannot wipe a match. Any
                ' other result at either step falls through to the dispose at the end.
                Dialog1.Label1.Text = "Zeker om wedstrijd 1 te resetten?"
                Dialog1.ShowDialog()
                If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
                    ' DataChanged is set before any file work, so it stays True even if the catch
                    ' later aborts the reset.
                    DataChanged = True
                    'Verwijder 'wed1.dat
                    Try
                        'Wed1.dat
                        If IO.File.Exists(iniDir & "Wed1.dat") Then
                            ' The paths are built by plain concatenation, so iniDir must already
                            ' end with a path separator. Otherwise the name is appended to the
                            ' folder name itself.
                            IO.File.Delete(iniDir & "Wed1.dat")
                        End If
                        ' DoEvents between deletions lets pending window messages, such as
                        ' repaints, run. It also means other event handlers can run in the middle
                        ' of the reset.
                        System.Windows.Forms.Application.DoEvents()
                        'T1.dat
                        If IO.File.Exists(iniDir & "T1.dat") Then
                            ' Each file is checked with IO.File.Exists before deletion, so a
                            ' missing file is skipped instead of raising an error.
                            fso.DeleteFile(iniDir & "T1.dat", True)

                        End If
                        System.Windows.Forms.Application.DoEvents()
                        'B1.dat
                        If IO.File.Exists(iniDir & "B1.dat") Then
                            fso.DeleteFile(iniDir & "B1.dat", True)
                        End If
                        System.Windows.Forms.Application.DoEvents()
                        ' The USB copies are only touched when USBDrive is non-empty. The same
                        ' three names are deleted there, and USBDrive needs a trailing separator
                        ' just like iniDir.
                        If USBDrive <> "" Then

                            'Wed1.dat
                            If IO.File.Exists(USBDrive & "Wed1.dat") Then
                                IO.File.Delete(USBDrive & "Wed1.dat")
                            End If
                            System.Windows.Forms.Application.DoEvents()
                            'T1.dat
                            If IO.File.Exists(USBDrive & "T1.dat") Then
                                fso.DeleteFile(USBDrive & "T1.dat", True)

                            End If
                            System.Windows.Forms.Application.DoEvents()
                            'B1.dat
                            If IO.File.Exists(USBDrive & "B1.dat") Then
                                fso.DeleteFile(USBDrive & "B1.dat", True)
                            End If
                        End If
                        'punten=0
                        System.Windows.Forms.Application.DoEvents()
                        ' Index 1 of each per-match array belongs to match 1. The points are set
                        ' to Nothing rather than to zero, and the closed flag is cleared.
                        PuntenSpelerA(1) = Nothing
                        PuntenSpelerB(1) = Nothing
                        WedstrijdAfgesloten(1) = False
                        System.Windows.Forms.Application.DoEvents()
                        'Start positie
                        Using writer As New StreamWriter(iniDir & "StartPositie")
                            For i As Integer = 1 To 4
                                If i = 1 Then
                                    writer.WriteLine("A")
                                Else
                                    ' StartPositie(1) in memory is not changed here, so the file
                                    ' and the array differ for match 1 until something else
                                    ' updates the array.
                                    writer.WriteLine(StartPositie(i))
                                End If
                            Next
                        End Using
                        ' These flags are cleared only after the file rewrite succeeds. The match
                        ' caption is restored to its default text.
                        MatchEnded(1) = False
                        MatchStarted(1) = False
                        ForfaitT(1) = False
                        ForfaitB(1) = False
                        W1.Text = "Wedstrijd 1"
                    Catch
                        ' Any exception in the block lands here, whether from a locked file or the
                        ' StartPositie write. Earlier deletions and array changes are not undone.
                        MsgBox("Bestand Is in gebruik", MsgBoxStyle.Critical)
                        Dialog1.Dispose()
                        Me.TopMost = False
                        ' After the message, TAB is queued and the handler exits. That skips
                        ' OpgaanCheck and the colour reset below, along with the inner dispose and
                        ' focus change.
                        SendKeys.Send("{TAB}")
                        Exit Sub
                    End Try
                    ' This runs only after the whole Try block completed without an exception.
                    OpgaanCheck(1) = False
                    ' Both team labels go back to white. This touches shared labels, not only
                    ' match 1's controls.
                    LThuisploeg.BackColor = Color.White
                    LBezoekers.BackColor = Color.White
                    SPT1.BackColor = Color.White
                    SPT1.ForeColor = Color.Black
                    SPB1.BackColor = Color.White
                    SPB1.ForeColor = Color.Black
                    ' Hiding T1 and B1 and greying W1 marks match 1 as empty on screen.
                    T1.Visible = False
                    B1.Visible = False
                    W1.BackColor = Color.GhostWhite
                    ' Wedstrijdblad is turned dark green and disabled whenever any single match is
                    ' reset.
                    Wedstrijdblad.BackColor = Color.DarkGreen
                    Wedstrijdblad.Enabled = False

                    Dialog1.Dispose()
                    Me.TopMost = False
                    ' Focus moves to LLokaal instead of staying on the right-clicked box.
                    LLokaal.Focus()
                End If

            End If
            ' Runs on every right-click path, whether the reset was confirmed, declined at either
            ' step, or completed, so Dialog1 is disposed here even after the inner dispose.
            Dialog1.Dispose()
            Me.TopMost = False
        End If
    End Sub

    ''' <summary>
    ''' Resets match 2 in the same order as the match 1 handler. It uses index 2, files Wed2.dat,
    ''' T2.dat and B2.dat, and the controls SPT2, SPB2, T2, B2 and W2.
    ''' </summary>
    Private Sub TSPST2_MouseDown(sender As Object, e As MouseEventArgs) Handles TSPST2.MouseDown
        Me.TopMost = False
        t1tick = 0
        Timer1.Stop()
        'Wedstrijd 2 resetten
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Me.TopMost = False

            Dialog1.Label1.Text = "Wedstrijd 2 resetten?"
            Dialog1.ShowDialog()
            If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
                Dialog1.Dispose()
                Me.TopMost = False
                Dialog1.Label1.Text = "Zeker om wedstrijd 2 te resetten?"
                Dialog1.ShowDialog()
                If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
                    ' Set before the deletions, just as for match 1, so a failed reset still
                    ' leaves DataChanged True.
                    DataChanged = True
                    'Verwijder 'wed2.dat
                    Try
                        'Wed2.dat
                        If IO.File.Exists(iniDir & "Wed2.dat") Then
                            IO.File.Delete(iniDir & "Wed2.dat")
                        End If
                        System.Windows.Forms.Application.DoEvents()
                        'T2.dat
                        If IO.File.Exists(iniDir & "T2.dat") Then
                            fso.DeleteFile(iniDir & "T2.dat", True)

                        End If
                        System.Windows.Forms.Application.DoEvents()
                        'B2.dat
                        If IO.File.Exists(iniDir & "B2.dat") Then
                            fso.DeleteFile(iniDir & "B2.dat", True)
                        End If
                        System.Windows.Forms.Application.DoEvents()

                        ' The USB copies of match 2's files are deleted only when USBDrive is
                        ' non-empty.
                        If USBDrive <> "" Then
                            'Wed2.dat
                            If IO.File.Exists(USBDrive & "Wed2.dat") Then
                                IO.File.Delete(USBDrive & "Wed2.dat")
                            End If
                            System.Windows.Forms.Application.DoEvents()
                            'T2.dat
                            If IO.File.Exists(USBDrive & "T2.dat") Then
                                fso.DeleteFile(USBDrive & "T2.dat", True)

                            End If
                            System.Windows.Forms.Application.DoEvents()
                            'B2.dat
                            If IO.File.Exists(USBDrive & "B2.dat") Then
                                fso.DeleteFile(USBDrive & "B2.dat", True)
                            End If

                        End If
                        'punten=0
                        System.Windows.Forms.Application.DoEvents()
                        ' Clears the arrays at index 2 only. The other three matches' points and
                        ' flags are left as they are.
                        PuntenSpelerA(2) = Nothing
                        PuntenSpelerB(2) = Nothing
                        WedstrijdAfgesloten(2) = False
                        System.Windows.Forms.Application.DoEvents()
                        'Start positie
                        Using writer As New StreamWriter(iniDir & "StartPositie")
                            For i As Integer = 1 To 4
                                If i = 2 Then
                                    writer.WriteLine("A")
                                Else
                                    writer.WriteLine(StartPositie(i))
                                End If
                            Next
                        End Using
                        MatchEnded(2) = False
                        MatchStarted(2) = False
                        ForfaitT(2) = False
                        ForfaitB(2) = False
                        W2.Text = "Wedstrijd 2"
                    Catch
                        ' Same abort path as match 1: a message, dispose, TAB, and exit, with no
                        ' visual reset of match 2.
                        MsgBox("Bestand Is in gebruik", MsgBoxStyle.Critical)
                        Dialog1.Dispose()
                        Me.TopMost = False
                        SendKeys.Send("{TAB}")
                        Exit Sub
                    End Try
                    ' Reached only when the file and array work succeeded. The shared team labels
                    ' and Wedstrijdblad are reset here as well.
                    OpgaanCheck(2) = False
                    LThuisploeg.BackColor = Color.White
                    LBezoekers.BackColor = Color.White
                    SPT2.BackColor = Color.White
                    SPT2.ForeColor = Color.Black
                    SPB2.BackColor = Color.White
                    SPB2.ForeColor = Color.Black
                    T2.Visible = False
                    B2.Visible = False
                    W2.BackColor = Color.GhostWhite
                    Wedstrijdblad.BackColor = Color.DarkGreen
                    Wedstrijdblad.Enabled = False

                    Dialog1.Dispose()
                    Me.TopMost = False
                    LLokaal.Focus()
                End If

            End If
            ' Final dispose and TopMost clear for every right-click outcome of the match 2
            ' handler.
            Dialog1.Dispose()
            Me.TopMost = False
        End If
    End Sub

    ''' <summary>
    ''' Resets match 3 in the same order, using index 3, files Wed3.dat, T3.dat and B3.dat, and the
    ''' controls SPT3, SPB3, T3, B3 and W3.
    ''' </summary>
    Private Sub TSPST3_MouseDown(sender As Object, e As MouseEventArgs) Handles TSPST3.MouseDown
        Me.TopMost = False
        t1tick = 0
        Timer1.Stop()
        'Wedstrijd resetten
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Me.TopMost = False

            Dialog1.Label1.Text = "Wedstrijd 3 resetten?"
            Dialog1.ShowDialog()
            If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
                Dialog1.Dispose()
                Me.TopMost = False
                Dialog1.Label1.Text = "Zeker om wedstrijd 3 te resetten?"
                Dialog1.ShowDialog()
                If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
                    ' As in the other handlers, DataChanged is raised before the first deletion.
                    DataChanged = True
                    'Verwijder 'wed3.dat
                    Try
                        'Wed3.dat
                        If IO.File.Exists(iniDir & "Wed3.dat") Then
                            IO.File.Delete(iniDir & "Wed3.dat")
                        End If
                        System.Windows.Forms.Application.DoEvents()
                        'T3.dat
                        If IO.File.Exists(iniDir & "T3.dat") Then
                            fso.DeleteFile(iniDir & "T3.dat", True)

                        End If
                        System.Windows.Forms.Application.DoEvents()
                        'B3.dat
                        If IO.File.Exists(iniDir & "B3.dat") Then
                            fso.DeleteFile(iniDir & "B3.dat", True)
                        End If
                        System.Windows.Forms.Application.DoEvents()
                        ' An empty USBDrive skips all USB deletions for match 3. The iniDir
                        ' deletions above have already run.
                        If USBDrive <> "" Then
                            'Wed3.dat
                            If IO.File.Exists(USBDrive & "Wed3.dat") Then
                                IO.File.Delete(USBDrive & "Wed3.dat")
                            End If
                            System.Windows.Forms.Application.DoEvents()
                            'T3.dat
                            If IO.File.Exists(USBDrive & "T3.dat") Then
                                fso.DeleteFile(USBDrive & "T3.dat", True)

                            End If
                            System.Windows.Forms.Application.DoEvents()
                            'B3.dat
                            If IO.File.Exists(USBDrive & "B3.dat") Then
                                fso.DeleteFile(USBDrive & "B3.dat", True)
                            End If
                        End If
                        'punten=0
                        System.Windows.Forms.Application.DoEvents()
                        PuntenSpelerA(3) = Nothing
                        PuntenSpelerB(3) = Nothing
                        WedstrijdAfgesloten(3) = False
                        System.Windows.Forms.Application.DoEvents()
                        'Start positie
                        Using writer As New StreamWriter(iniDir & "StartPositie")
                            For i As Integer = 1 To 4
                                ' For a match 3 reset the file reads StartPositie(1),
                                ' StartPositie(2), "A", StartPositie(4), one per line.
                                If i = 3 Then
                                    writer.WriteLine("A")
                                Else
                                    writer.WriteLine(StartPositie(i))
                                End If
                            Next
                        End Using
                        MatchEnded(3) = False
                        MatchStarted(3) = False
                        ForfaitT(3) = False
                        ForfaitB(3) = False
                        W3.Text = "Wedstrijd 3"
                    Catch
                        ' Aborting here leaves match 3's controls coloured as before, even if its
                        ' files were already deleted.
                        MsgBox("Bestand Is in gebruik", MsgBoxStyle.Critical)
                        Dialog1.Dispose()
                        Me.TopMost = False
                        SendKeys.Send("{TAB}")
                        Exit Sub
                    End Try
                    ' Runs only after a successful reset of match 3.
                    OpgaanCheck(3) = False
                    LThuisploeg.BackColor = Color.White
                    LBezoekers.BackColor = Color.White
                    SPT3.BackColor = Color.White
                    SPT3.ForeColor = Color.Black
                    SPB3.BackColor = Color.White
                    SPB3.ForeColor = Color.Black
                    T3.Visible = False
                    B3.Visible = False
                    W3.BackColor = Color.GhostWhite
                    Wedstrijdblad.BackColor = Color.DarkGreen
                    Wedstrijdblad.Enabled = False

                    Dialog1.Dispose()
                    Me.TopMost = False
                    LLokaal.Focus()
                End If

            End If
            Dialog1.Dispose()
            Me.TopMost = False
        End If
    End Sub

    ''' <summary>
    ''' Resets match 4 in the same order, using index 4, files Wed4.dat, T4.dat and B4.dat, and the
    ''' controls SPT4, SPB4, T4, B4 and W4. Left clicks on TSPST4 still stop Timer1, alongside its
    ''' Validating handler above.
    ''' </summary>
    Private Sub TSPST4_MouseDown(sender As Object, e As MouseEventArgs) Handles TSPST4.MouseDown
        Me.TopMost = False
        t1tick = 0
        Timer1.Stop()
        'Wedstrijd resetten
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Me.TopMost = False

            Dialog1.Label1.Text = "Wedstrijd 4 resetten?"
            Dialog1.ShowDialog()
            If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
                Dialog1.Dispose()
                Me.TopMost = False
                Dialog1.Label1.Text = "Zeker om wedstrijd 4 te resetten?"
                Dialog1.ShowDialog()
                If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
                    ' Raised before any deletion, so it stays True if the catch ends the reset
                    ' early.
                    DataChanged = True
                    'Verwijder 'wed4.dat
                    Try
                        'Wed4.dat
                        If IO.File.Exists(iniDir & "Wed4.dat") Then
                            IO.File.Delete(iniDir & "Wed4.dat")
                        End If
                        System.Windows.Forms.Application.DoEvents()
                        'T4.dat
                        If IO.File.Exists(iniDir & "T4.dat") Then
                            fso.DeleteFile(iniDir & "T4.dat", True)

                        End If
                        System.Windows.Forms.Application.DoEvents()
                        'B4.dat
                        If IO.File.Exists(iniDir & "B4.dat") Then
                            fso.DeleteFile(iniDir & "B4.dat", True)
                        End If
                        System.Windows.Forms.Application.DoEvents()
                        ' USB copies of match 4's files are removed only when USBDrive is
                        ' non-empty.
                        If USBDrive <> "" Then
                            'Wed4.dat
                            If IO.File.Exists(USBDrive & "Wed4.dat") Then
                                IO.File.Delete(USBDrive & "Wed4.dat")
                            End If
                            System.Windows.Forms.Application.DoEvents()
                            'T4.dat
                            If IO.File.Exists(USBDrive & "T4.dat") Then
                                fso.DeleteFile(USBDrive & "T4.dat", True)

                            End If
                            System.Windows.Forms.Application.DoEvents()
                            'B4.dat
                            If IO.File.Exists(USBDrive & "B4.dat") Then
                                fso.DeleteFile(USBDrive & "B4.dat", True)
                            End If
                        End If
                        'punten=0
                        System.Windows.Forms.Application.DoEvents()
                        PuntenSpelerA(4) = Nothing
                        PuntenSpelerB(4) = Nothing
                        WedstrijdAfgesloten(4) = False
                        System.Windows.Forms.Application.DoEvents()
                        'Start positie
                        Using writer As New StreamWriter(iniDir & "StartPositie")
                            For i As Integer = 1 To 4
                                If i = 4 Then
                                    writer.WriteLine("A")
                                Else
                                    writer.WriteLine(StartPositie(i))
                                End If
                            Next
                        End Using
                        MatchEnded(4) = False
                        MatchStarted(4) = False
                        ForfaitT(4) = False
                        ForfaitB(4) = False
                        W4.Text = "Wedstrijd 4"
                    Catch
                        ' Any exception in the match 4 sequence ends here with the message. The
                        ' flag and control reset below are skipped.
                        MsgBox("Bestand Is in gebruik", MsgBoxStyle.Critical)
                        Dialog1.Dispose()
                        Me.TopMost = False
                        SendKeys.Send("{TAB}")
                        Exit Sub
                    End Try
                    OpgaanCheck(4) = False
                    LThuisploeg.BackColor = Color.White
                    LBezoekers.BackColor = Color.White
                    SPT4.BackColor = Color.White
                    SPT4.ForeColor = Color.Black
                    SPB4.BackColor = Color.White
                    SPB4.ForeColor = Color.Black
                    T4.Visible = False
                    B4.Visible = False
                    W4.BackColor = Color.GhostWhite
                    Wedstrijdblad.BackColor = Color.DarkGreen
                    ' Wedstrijdblad is disabled after a match 4 reset, just as after resets of
                    ' matches 1 to 3.
                    Wedstrijdblad.Enabled = False

                    Dialog1.Dispose()
                    Me.TopMost = False
                    LLokaal.Focus()
                End If

            End If
            ' Disposes Dialog1 and clears TopMost on every right-click outcome for match 4.
            Dialog1.Dispose()
            Me.TopMost = False
        End If
    End Sub

End Class
