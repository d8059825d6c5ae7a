' Handles closing the main form and restoring its state from disk at start. Form_Closing asks for
' confirmation if there is unsaved work, then writes the per-match ended flags, restores NumLock,
' removes temporary files, saves the system volume and applies the application volume, and closes
' the other forms. Recover reads Spelers.dat into the text boxes and per-match flags, then replays
' each Wed1–Wed4.dat file to work out which matches started or ended. It finishes by calling
' CheckStartSetting, which colours W1–W4 and releases the window-update lock that Recover took.
Imports System.IO

Partial Public Class Form2
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter

    ''' <summary>
    ''' Skips all cleanup when ResNotOk is True, so the form then closes without saving or restoring
    ''' anything.
    ''' </summary>
    Private Sub Form_Closing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        TopMost = False

        If ResNotOk = False Then

            ' Confirmation is only asked for when data changed and none of the sent, saved,
            ' printed or reset flags is set, and Wedstrijdblad is enabled; in every other case
            ' closing goes straight to cleanup.
            If DataChanged = True And UitslagVerzonden = False And UitslagOpgeslagen = False And UitslagAfgedrukt = False And ProgramReset = False And Wedstrijdblad.Enabled = True Then
                Dialog3.ShowDialog()
                ' Any result other than OK cancels the close and hides the control box and border
                ' before returning, so none of the cleanup below runs.
                If Dialog3.DialogResult <> DialogResult.OK Then
                    ControlBox = False
                    FormBorderStyle = FormBorderStyle.None
                    e.Cancel = True
                    Dialog3.Dispose()
                    TopMost = False
                    ProgramReset = False
                    Exit Sub
                End If
                Dialog3.Dispose()
                TopMost = False


            End If

            ' ProgramReset is cleared on both paths, so a reset flag only affects one close
            ' attempt.
            ProgramReset = False

            BlockNlockMessage = True
            CheckGegevens()
            Application.DoEvents()

            ' Writes four lines, one per match 1–4, with "1" for an ended match and "0" otherwise;
            ' write errors are swallowed so closing continues.
            Try
                Using FileSave As New StreamWriter(GespeeldeWedstrijdenBestand)
                    For i As Integer = 1 To 4
                        If MatchEnded(i) = True Then
                            FileSave.WriteLine("1")

                        Else
                            FileSave.WriteLine("0")

                        End If
                    Next
                End Using
                Application.DoEvents()
            Catch ex As Exception

            End Try

            ' The low-order bit of GetKeyState is the toggle state, so 1 and -127 mean NumLock is
            ' on and 0 and -128 mean it is off; when the condition holds, the two keybd_event
            ' calls toggle NumLock.
            If Not (NumLockAtStart = True And (GetKeyState(VK_NUMLOCK) = 1 Or GetKeyState(VK_NUMLOCK) = -127)) Or (NumLockAtStart = True And (GetKeyState(VK_NUMLOCK) = 0 Or GetKeyState(VK_NUMLOCK) = -128)) Then
                keybd_event(VK_NUMLOCK, 0, 0, 0)
                keybd_event(VK_NUMLOCK, 0, 2, 0)
            End If

            ' The form is hidden before the slower cleanup steps, so the user no longer sees it
            ' while they run.
            Visible = False

            ' Late-bound Shell.Application call that enumerates open shell windows and quits those
            ' whose document type name is IShellFolderViewDual3, which are folder views; any COM
            ' error is ignored.
            Try
                Dim shell = CreateObject("shell.application")
                Dim shellwindows = shell.Windows
                For Each shellwindow In shellwindows
                    If (TypeName(shellwindow.Document) = "IShellFolderViewDual3") Then
                        shellwindow.Quit()
                    End If
                Next
            Catch ex As Exception

            End Try

            ' Removes the $$$.$$$ file from both the USB drive path and iniDir; a failure on the
            ' first delete skips the second, because both sit in one Try.
            Try
                If IO.File.Exists(USBDrive & "$$$.$$$") Then
                    IO.File.Delete(USBDrive & "$$$.$$$")
                End If
                If IO.File.Exists(iniDir & "$$$.$$$") Then
                    IO.File.Delete(iniDir & "$$$.$$$")
                End If
            Catch ex As Exception

            End Try
            ' Email.dat is removed from both locations only when EmailKapDelete is set, and each
            ' delete has its own Try so that one failure does not block the other.
            If EmailKapDelete = True Then
                Try
                    If IO.File.Exists(iniDir & "Email.dat") Then fso.DeleteFile(iniDir & "Email.dat", True)
                Catch ex As Exception

                End Try
                If IO.File.Exists(USBDrive & "Email.dat") Then
                    Try
                        fso.DeleteFile(USBDrive & "Email.dat", True)
                    Catch ex As Exception

                    End Try

                End If
            End If

            ' Writes the same four ended flags a second time with the same format; MatchEnded is
            ' not changed between the two writes.
            Try
                Using FileSave As New StreamWriter(GespeeldeWedstrijdenBestand)
                    For i As Integer = 1 To 4
                        If MatchEnded(i) = True Then
                            FileSave.WriteLine("1")

                        Else
                            FileSave.WriteLine("0")

                        End If
                    Next
                End Using
                Application.DoEvents()
            Catch ex As Exception

            End Try

            Application.DoEvents()

            ' CurrentMute is only ever set to True here, never cleared, so a value left from
            ' earlier stays in place.
            Try
                If Getmute() = True Then
                    CurrentMute = True
                End If
                ' The volume read before any change is what goes into VolumeIniFile, so the next
                ' start can compare or restore it.
                Svol = GetVol() 'save current system volume setting to file
                If Svol < 0 Then
                    MainVol = 0
                End If
                If Svol > 100 Then
                    MainVol = 100
                End If
                Application.DoEvents()
                Using StartVol As New StreamWriter(VolumeIniFile)
                    StartVol.WriteLine(Svol)
                End Using

                ' Svol is overwritten with MainVol only after the file write, because SetVol
                ' applies whatever Svol holds.
                Svol = MainVol
                SetVol() 'change system volume to fixed application volume
                ' The mute command toggles mute, so it is sent only when the wanted state (Muted)
                ' differs from the current one (CurrentMute). Sending it when both match would
                ' flip a state that is already correct.
                If Muted = False And CurrentMute = True Or Muted = True And CurrentMute = False Then
                    SendMessageW(Me.Handle, 793, Me.Handle, APPCOMMAND_VOLUME_MUTE)
                End If
                Application.DoEvents()

            Catch ex As Exception
            End Try


            ' The other forms are closed last, after all state has been written.
            Scorebord.Close()
            Form3.Close()
            Form4.Close()
            Application.DoEvents()

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the form from saved files. LockWindowUpdate stops repaints of this window until
    ''' CheckStartSetting unlocks it, and any exception shows a message, sets FileInUse and still
    ''' calls CheckStartSetting.
    ''' </summary>
    Sub Recover()
        LockWindowUpdate(Me.Handle)
        Application.DoEvents()

        Try


            ' Per-file working state: SP1 and SP2 hold the two target totals, L and W the running
            ' sums, and SB counts the pairs read. GO2 and GO3 flag a bad value, ER stops reading,
            ' GO1 marks an end that has to be discarded, and SBEx marks targets that do not match
            ' the text boxes.
            Dim GO1 As Boolean = False
            BRTNum = False
            Dim GO2 As Boolean = False
            Dim GO3 As Boolean = False
            Dim ER As Boolean = False
            Dim SB As Byte
            Dim LO, DO1 As String
            Dim SP1, SP2 As Byte
            Dim L, W As Integer
            Dim FWedstr As String
            Dim SBEx As Boolean
            ' Resets the flags for indexes 0–4 first, so matches missing from Spelers.dat start
            ' out as not given up, not checked and not started.
            For i As Integer = 0 To 4
                OpgaanCheck(i) = False
                opgaan(i) = False
                MatchStarted(i) = False
            Next


            ' When Spelers.dat is missing, the text boxes keep their current contents and the
            ' flags stay as reset above.
            If IO.File.Exists(iniDir & "Spelers.dat") Then
                Using FileData As StreamReader = New StreamReader(iniDir & "Spelers.dat")
                    Dim mystring As String = ""


                    Try

                        ' The file is accepted only if its first line is "V6". It then holds 21
                        ' lines in the fixed order below, followed by one marker line for each
                        ' match 1–4. ReadLine past the end gives Nothing, which empties the text
                        ' box.
                        If FileData.ReadLine = "V6" Then
                            Lokaal.Text = FileData.ReadLine
                            Week.Text = FileData.ReadLine
                            LAfdeling.Text = FileData.ReadLine
                            Afdeling.Text = FileData.ReadLine
                            Thuisploeg.Text = FileData.ReadLine
                            Bezoekers.Text = FileData.ReadLine
                            SPT1.Text = FileData.ReadLine
                            TSPST1.Text = FileData.ReadLine
                            SPT2.Text = FileData.ReadLine
                            TSPST2.Text = FileData.ReadLine

                            SPT3.Text = FileData.ReadLine
                            TSPST3.Text = FileData.ReadLine
                            SPT4.Text = FileData.ReadLine
                            TSPST4.Text = FileData.ReadLine

                            SPB1.Text = FileData.ReadLine
                            TSPSB1.Text = FileData.ReadLine
                            SPB2.Text = FileData.ReadLine
                            TSPSB2.Text = FileData.ReadLine
                            SPB3.Text = FileData.ReadLine
                            TSPSB3.Text = FileData.ReadLine
                            SPB4.Text = FileData.ReadLine
                            TSPSB4.Text = FileData.ReadLine

                            ' Marker "A" sets both opgaan and OpgaanCheck, and "B" sets only
                            ' OpgaanCheck; any other value leaves OpgaanCheck False and clears
                            ' opgaan.
                            For i As Integer = 1 To 4
                                mystring = FileData.ReadLine
                                If mystring = "A" Then
                                    opgaan(i) = True
                                Else
                                    opgaan(i) = False
                                End If
                                If mystring = "A" Or mystring = "B" Then
                                    OpgaanCheck(i) = True
                                End If
                            Next
                        Else
                            ' On an unknown format, all four buttons go back to GhostWhite, every
                            ' match is marked not started and not ended, and opgaan is set True
                            ' for all of them.
                            W1.BackColor = System.Drawing.Color.GhostWhite
                            W2.BackColor = System.Drawing.Color.GhostWhite
                            W3.BackColor = System.Drawing.Color.GhostWhite
                            W4.BackColor = System.Drawing.Color.GhostWhite
                            For i As Integer = 0 To 4
                                MatchEnded(i) = False
                                MatchStarted(i) = False
                                opgaan(i) = True
                                OpgaanCheck(i) = False
                            Next
                        End If
                    Catch ex As Exception

                    End Try

                End Using
                Application.DoEvents()

            End If

            Application.DoEvents()

            ' The Gegevens flags are only ever cleared here; any empty name or target box marks
            ' that match's data as incomplete for CheckStartSetting.
            If SPT1.Text = "" Then Gegevens1 = False
            If SPT2.Text = "" Then Gegevens2 = False
            If SPT3.Text = "" Then Gegevens3 = False
            If SPT4.Text = "" Then Gegevens4 = False
            If SPB1.Text = "" Then Gegevens1 = False
            If SPB2.Text = "" Then Gegevens2 = False
            If SPB3.Text = "" Then Gegevens3 = False
            If SPB4.Text = "" Then Gegevens4 = False
            If TSPST1.Text = "" Then Gegevens1 = False
            If TSPST2.Text = "" Then Gegevens2 = False
            If TSPST3.Text = "" Then Gegevens3 = False
            If TSPST4.Text = "" Then Gegevens4 = False
            If TSPSB1.Text = "" Then Gegevens1 = False
            If TSPSB2.Text = "" Then Gegevens2 = False
            If TSPSB3.Text = "" Then Gegevens3 = False
            If TSPSB4.Text = "" Then Gegevens4 = False


            ' Copies the target text for each match into WedTS1 and WedTS2, indexed by match
            ' number 1–4.
            WedTS1(1) = TSPST1.Text
            WedTS2(1) = TSPSB1.Text
            WedTS1(2) = TSPST2.Text
            WedTS2(2) = TSPSB2.Text
            WedTS1(3) = TSPST3.Text
            WedTS2(3) = TSPSB3.Text
            WedTS1(4) = TSPST4.Text
            WedTS2(4) = TSPSB4.Text

            ' Puts the caret at the start of each field with nothing selected.
            Lokaal.SelectionStart = 0
            Week.SelectionStart = 0
            Afdeling.SelectionStart = 0
            Thuisploeg.SelectionStart = 0
            Bezoekers.SelectionStart = 0
            SPT1.SelectionStart = 0
            TSPST1.SelectionStart = 0
            SPT2.SelectionStart = 0
            TSPST2.SelectionStart = 0
            SPT3.SelectionStart = 0
            TSPST3.SelectionStart = 0
            SPT4.SelectionStart = 0
            TSPST4.SelectionStart = 0
            SPB1.SelectionStart = 0
            TSPSB1.SelectionStart = 0
            SPB2.SelectionStart = 0
            TSPSB2.SelectionStart = 0
            SPB3.SelectionStart = 0
            TSPSB3.SelectionStart = 0
            SPB4.SelectionStart = 0
            TSPSB4.SelectionStart = 0

            Lokaal.SelectionLength = 0
            Week.SelectionLength = 0
            Afdeling.SelectionLength = 0
            Thuisploeg.SelectionLength = 0
            Bezoekers.SelectionLength = 0
            SPT1.SelectionLength = 0
            TSPST1.SelectionLength = 0
            SPT2.SelectionLength = 0
            TSPST2.SelectionLength = 0
            SPT3.SelectionLength = 0
            TSPST3.SelectionLength = 0
            SPT4.SelectionLength = 0
            TSPST4.SelectionLength = 0
            SPB1.SelectionLength = 0
            TSPSB1.SelectionLength = 0
            SPB2.SelectionLength = 0
            TSPSB2.SelectionLength = 0
            SPB3.SelectionLength = 0
            TSPSB3.SelectionLength = 0
            SPB4.SelectionLength = 0
            TSPSB4.SelectionLength = 0


            SB = 1
            LO = ""
            DO1 = ""
            SP1 = 0
            SP2 = 0
            L = 0
            W = 0
            MatchEnded(RecoverWed) = False
            FWedstr = ""
            SBEx = False

            ' Checks each match file Wed1.dat to Wed4.dat. The flags are reset at the start of
            ' each pass so that one file's result cannot carry over to the next match.
            For FileTel As Integer = 1 To 4
                GO1 = False
                SBEx = False
                MatchEnded(FileTel) = False
                FWedstr = iniDir & "Wed" & FileTel & ".dat"

                SB = 1
                ' Only an existing file marks the match as started; a missing file leaves the
                ' match not started and SB at 1.
                If IO.File.Exists(FWedstr) = True Then
                    MatchStarted(FileTel) = True
                    ER = False
                    SP1 = 0
                    SP2 = 0
                    LO = ""
                    DO1 = ""
                    L = 0
                    W = 0
                    GO2 = False
                    GO3 = False
                    Using reader As IO.StreamReader = New IO.StreamReader(FWedstr)
                    reader.ReadLine()
                    If opgaan(FileTel) = True Then
                        SP1 = Val(reader.ReadLine)
                    Else
                        SP2 = Val(reader.ReadLine)
                    End If
                    reader.ReadLine()
                    If opgaan(FileTel) = True Then
                        SP2 = Val(reader.ReadLine)
                    Else
                        SP1 = Val(reader.ReadLine)
                    End If

                    ' SBEx is set when the targets in the file differ from the values now in that
                    ' match's text boxes; the match is then not restored as ended.
                    Select Case FileTel
                        Case 1
                            If SP1 <> Val((TSPST1.Text)) Or SP2 <> Val((TSPSB1.Text)) Then
                                SBEx = True
                            End If
                        Case 2
                            If SP1 <> Val((TSPST2.Text)) Or SP2 <> Val((TSPSB2.Text)) Then
                                SBEx = True
                            End If
                        Case 3
                            If SP1 <> Val((TSPST3.Text)) Or SP2 <> Val((TSPSB3.Text)) Then
                                SBEx = True
                            End If
                        Case 4
                            If SP1 <> Val((TSPST4.Text)) Or SP2 <> Val((TSPSB4.Text)) Then
                                SBEx = True
                            End If
                    End Select

                    LO = ""
                    DO1 = ""

                    ' Reads two lines per round (LO added to L, DO1 added to W) until the end of
                    ' the file or until ER is set.
                    While reader.Peek <> -1 And ER = False

                        LO = reader.ReadLine

                        DO1 = reader.ReadLine

                        ' A missing second line gives Nothing, which is not numeric, so an odd
                        ' line count stops the loop without adding that value.
                        If IsNumeric(LO) = False Or LO = "" Then
                            GO2 = True
                            ER = True
                        End If
                        If IsNumeric(DO1) = False Or DO1 = "" Then
                            GO3 = True
                            ER = True
                        End If
                        If GO2 = False Then L += Val(LO)
                        If GO3 = False Then W += Val(DO1)

                        ' Example with opgaan True, SP1=30 and SP2=25, reading pairs (10,5),
                        ' (12,8) and (9,12). L runs 10, 22, 31 and W runs 5, 13, 25. On the third
                        ' pair L>=30 sets ER and W>=25 sets MatchEnded.
                        If opgaan(FileTel) = True Then
                            If L >= SP1 Or W >= SP2 Then
                                ER = True
                            End If
                            If W >= SP2 Then
                                MatchEnded(FileTel) = True
                            End If

                        Else
                            If L >= SP2 Or W >= SP1 Then
                                ER = True
                            End If
                            If W >= SP1 Then
                                MatchEnded(FileTel) = True
                            End If
                        End If

                        ' Reaching either target with valid numbers counts as ended. If the match
                        ' has no "A" or "B" marker, GO1 is set, and that end is undone below.
                        If GO3 = False And GO2 = False And ER = True Then
                            MatchEnded(FileTel) = True
                            ER = True

                            If OpgaanCheck(FileTel) = False Then
                                GO1 = True
                            End If

                        End If

                        SB += 1

                    End While
                    reader.Close()
                    End Using
                    Application.DoEvents()

                    ' SB starts at 1 and rises once per pair, so after this step it equals the
                    ' number of pairs read; 100 pairs give SB=100. As SB is a Byte, a 255th pair
                    ' overflows it and ends the recovery in the outer Catch.
                    SB -= 1
                End If
                ' A discarded end or a target mismatch turns the button GhostWhite and forces the
                ' match to not ended, whatever the replay found.
                If GO1 = True Or SBEx = True Then
                    Select Case FileTel
                        Case 1
                            W1.BackColor = System.Drawing.Color.GhostWhite
                            MatchEnded(FileTel) = False
                        Case 2
                            W2.BackColor = System.Drawing.Color.GhostWhite
                            MatchEnded(FileTel) = False
                        Case 3
                            W3.BackColor = System.Drawing.Color.GhostWhite
                            MatchEnded(FileTel) = False
                        Case 4
                            W4.BackColor = System.Drawing.Color.GhostWhite
                            MatchEnded(FileTel) = False

                    End Select
                End If
                ' More than 99 pairs in one file sets BrtOver100 for that match.
                If SB > 99 Then
                    BrtOver100(FileTel) = True
                End If
                Application.DoEvents()

            Next

        Catch ex As Exception
            ' Any failure in the steps above lands here, so matches after the failing file are not
            ' processed.
            MsgBox(ex.Message)
            FileInUse = True
        End Try

        ' Runs even after an error, so the buttons are always recoloured and the window-update
        ' lock is released.
        CheckStartSetting()

    End Sub
    ''' <summary>
    ''' Sets the button colours and enabled states from the MatchStarted, MatchEnded and Gegevens
    ''' flags. It has to run after Recover, because it releases the LockWindowUpdate that Recover
    ''' took.
    ''' </summary>
    Sub CheckStartSetting()
        Dim go1 As Boolean = True
        ' go1 stays True only if all four matches ended.
        For i As Integer = 1 To 4
            If MatchEnded(i) = False Then go1 = False
        Next

        ' Aqua marks a match that is in progress (started but not ended).
        If MatchStarted(1) = True And MatchEnded(1) = False Then W1.BackColor = System.Drawing.Color.Aqua
        If MatchStarted(2) = True And MatchEnded(2) = False Then W2.BackColor = System.Drawing.Color.Aqua
        If MatchStarted(3) = True And MatchEnded(3) = False Then W3.BackColor = System.Drawing.Color.Aqua
        If MatchStarted(4) = True And MatchEnded(4) = False Then W4.BackColor = System.Drawing.Color.Aqua


        ' Lime and the Wed flag mark an ended match. This runs after the Aqua checks, but an ended
        ' match never meets the Aqua condition, so the two colours do not conflict.
        If MatchEnded(1) = True Then
            W1.BackColor = System.Drawing.Color.Lime
            Wed(1) = True
        End If


        If MatchEnded(2) = True Then
            W2.BackColor = System.Drawing.Color.Lime
            Wed(2) = True
        End If


        If MatchEnded(3) = True Then
            W3.BackColor = System.Drawing.Color.Lime
            Wed(3) = True
        End If


        If MatchEnded(4) = True Then
            W4.BackColor = System.Drawing.Color.Lime
            Wed(4) = True
        End If


        ' All four buttons are enabled whatever their state.
        W1.Enabled = True
        W2.Enabled = True
        W3.Enabled = True
        W4.Enabled = True
        ' Wedstrijdblad is enabled only when all four matches ended; otherwise it keeps its
        ' current state.
        If go1 = True Then
            Wedstrijdblad.Enabled = True
            Wedstrijdblad.BackColor = System.Drawing.Color.Lime
        End If
        ' Unless ResetBackup is set, incomplete data overrides both Aqua and Lime with GhostWhite.
        ' The Wed flags set above stay True.
        If ResetBackup = False Then
            If Gegevens1 = False Then W1.BackColor = System.Drawing.Color.GhostWhite
            If Gegevens2 = False Then W2.BackColor = System.Drawing.Color.GhostWhite
            If Gegevens3 = False Then W3.BackColor = System.Drawing.Color.GhostWhite
            If Gegevens4 = False Then W4.BackColor = System.Drawing.Color.GhostWhite
        End If
        ' Passing Nothing ends the window-update lock so the form repaints with the new colours.
        LockWindowUpdate(Nothing)

    End Sub
End Class
