' Saves the match setup shown on this form and opens the scoreboard for one of four games.
' WriteSettings writes a fixed sequence of lines to Spelers.dat in iniDir: the header fields, then
' four home and four visitor name/value pairs, then one A/B flag per game taken from opgaan. It
' then mirrors those lines to USBDrive, clearing older Wed*.dat copies there first. OpenScorebord
' reads the game number from RecoverWed and uses opgaan to decide which team's player fills side A
' of Scorebord. It writes that pairing to WedN.dat locally and on USBDrive, then hands over to
' OpenBoard. Both methods share USBDrive, Timer5 and Backup: a failed USB write shows Backup and
' blanks USBDrive, so later calls skip all USB work.
Imports System.IO

Partial Public Class Form2
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter


    ''' <summary>
    ''' Rewrites the whole setup file from the current control texts each time it is called, so
    ''' nothing from an earlier save survives except through the controls.
    ''' </summary>
    Public Sub WriteSettings()

        Dim wWriter As IO.StreamWriter

        ' The StreamWriter(path) constructor overwrites any existing file, and a failure here is
        ' not caught, so it reaches the caller before any USB work starts.
        wWriter = New IO.StreamWriter(iniDir & "Spelers.dat")

        ' Line order is the file layout: version tag, Lokaal, Week, LAfdeling, Afdeling,
        ' Thuisploeg, Bezoekers. Any reader of Spelers.dat must consume the lines in exactly this
        ' order.
        wWriter.WriteLine("V6")
        wWriter.WriteLine(Lokaal.Text)
        wWriter.WriteLine(Week.Text)
        wWriter.WriteLine(LAfdeling.Text)

        wWriter.WriteLine(Afdeling.Text)
        wWriter.WriteLine(Thuisploeg.Text)
        wWriter.WriteLine(Bezoekers.Text)

        ' Home-side entries are interleaved per game, name line then value line. Games 1 to 4 give
        ' eight lines.
        wWriter.WriteLine(SPT1.Text)
        wWriter.WriteLine(TSPST1.Text)
        wWriter.WriteLine(SPT2.Text)
        wWriter.WriteLine(TSPST2.Text)
        wWriter.WriteLine(SPT3.Text)
        wWriter.WriteLine(TSPST3.Text)
        wWriter.WriteLine(SPT4.Text)
        wWriter.WriteLine(TSPST4.Text)

        ' Visitor entries follow the same interleaved name/value pattern as the home side, again
        ' eight lines.
        wWriter.WriteLine(SPB1.Text)
        wWriter.WriteLine(TSPSB1.Text)
        wWriter.WriteLine(SPB2.Text)
        wWriter.WriteLine(TSPSB2.Text)
        wWriter.WriteLine(SPB3.Text)
        wWriter.WriteLine(TSPSB3.Text)
        wWriter.WriteLine(SPB4.Text)
        wWriter.WriteLine(TSPSB4.Text)
        ' Each game's opgaan flag becomes "A" when True and "B" when False. Games 1 to 3 end with
        ' a line break.
        For num As Integer = 1 To 3
            If opgaan(num) Then
                wWriter.WriteLine("A")
            Else
                wWriter.WriteLine("B")
            End If
        Next
        ' Game 4's flag uses Write rather than WriteLine, so the file has no trailing newline. For
        ' example, flags True, False, True, True end the file with A, B, A on their own lines and
        ' a final A.
        If opgaan(4) Then
            wWriter.Write("A")
        Else
            wWriter.Write("B")
        End If
        ' Close flushes the buffered text to disk and releases the file before the same name is
        ' written on the USB drive.
        wWriter.Close()
        ' Lets the form process pending messages after the disk write, keeping the UI responsive.
        Application.DoEvents()

        ' USB mirroring runs only when a drive path is set and AskBackup is False. A blank
        ' USBDrive is also how a previous USB failure switches this block off.
        If USBDrive <> "" And AskBackup = False Then
            ' Stop then Start restarts Timer5's interval from zero on every USB write.
            Timer5.Stop()
            Timer5.Start()
            ' For a new match, the USB copies of Spelers.dat and all four Wed files are removed so
            ' no earlier match data remains on the drive.
            If Newmatch Then
                Try
                    ' Any error while deleting is swallowed. The drive is not marked as failed
                    ' here; only the Spelers.dat write below decides that.
                    If File.Exists(USBDrive & "Spelers.dat") = True Then File.Delete(USBDrive & "Spelers.dat")
                    If File.Exists(USBDrive & "Wed1.dat") = True Then File.Delete(USBDrive & "Wed1.dat")
                    If File.Exists(USBDrive & "Wed2.dat") = True Then File.Delete(USBDrive & "Wed2.dat")
                    If File.Exists(USBDrive & "Wed3.dat") = True Then File.Delete(USBDrive & "Wed3.dat")
                    If File.Exists(USBDrive & "Wed4.dat") = True Then File.Delete(USBDrive & "Wed4.dat")
                Catch
                End Try
            Else
                ' Outside a new match, the USB Wed files are cleared only when none of the four
                ' local Wed files exist. If even one local file is present, all USB copies are
                ' kept.
                If File.Exists(iniDir & "Wed1.dat") = False And File.Exists(iniDir & "Wed2.dat") = False And File.Exists(iniDir & "Wed3.dat") = False And File.Exists(iniDir & "Wed4.dat") = False Then
                    Try
                        If File.Exists(USBDrive & "Wed1.dat") = True Then File.Delete(USBDrive & "Wed1.dat")
                        If File.Exists(USBDrive & "Wed2.dat") = True Then File.Delete(USBDrive & "Wed2.dat")
                        If File.Exists(USBDrive & "Wed3.dat") = True Then File.Delete(USBDrive & "Wed3.dat")
                        If File.Exists(USBDrive & "Wed4.dat") = True Then File.Delete(USBDrive & "Wed4.dat")
                    Catch ex As Exception

                    End Try
                End If
            End If
            ' Reset before the USB write is attempted, so the wholesale delete above happens once
            ' per new match even if the write then fails.
            Newmatch = False
            Try
                ' Writes the same line layout as the local Spelers.dat, including the flag on game
                ' 4 without a trailing newline.
                wWriter = New IO.StreamWriter(USBDrive & "Spelers.dat")
                wWriter.WriteLine("V6")
                wWriter.WriteLine(Lokaal.Text)
                wWriter.WriteLine(Week.Text)
                wWriter.WriteLine(LAfdeling.Text)

                wWriter.WriteLine(Afdeling.Text)
                wWriter.WriteLine(Thuisploeg.Text)
                wWriter.WriteLine(Bezoekers.Text)

                wWriter.WriteLine(SPT1.Text)
                wWriter.WriteLine(TSPST1.Text)
                wWriter.WriteLine(SPT2.Text)
                wWriter.WriteLine(TSPST2.Text)
                wWriter.WriteLine(SPT3.Text)
                wWriter.WriteLine(TSPST3.Text)
                wWriter.WriteLine(SPT4.Text)
                wWriter.WriteLine(TSPST4.Text)

                wWriter.WriteLine(SPB1.Text)
                wWriter.WriteLine(TSPSB1.Text)
                wWriter.WriteLine(SPB2.Text)
                wWriter.WriteLine(TSPSB2.Text)
                wWriter.WriteLine(SPB3.Text)
                wWriter.WriteLine(TSPSB3.Text)
                wWriter.WriteLine(SPB4.Text)
                wWriter.WriteLine(TSPSB4.Text)
                For num As Integer = 1 To 3
                    If opgaan(num) Then
                        wWriter.WriteLine("A")
                    Else
                        wWriter.WriteLine("B")
                    End If
                Next
                If opgaan(4) Then
                    wWriter.Write("A")
                Else
                    wWriter.Write("B")
                End If
                wWriter.Close()
                Application.DoEvents()

                ' Backup.dat has its own Try, so a failure here is ignored and does not disable
                ' USB mirroring.
                Try
                    ' Three lines are written: Pnr, UserMap and the literal word Backup with no
                    ' newline after it.
                    Using backupWriter As New IO.StreamWriter(USBDrive & "Backup.dat")
                        backupWriter.WriteLine(Pnr)
                        backupWriter.WriteLine(UserMap)
                        backupWriter.Write("Backup")
                    End Using
                    Application.DoEvents()
                Catch
                End Try
            Catch
                ' Only a failure while writing the USB Spelers.dat lands here. It makes Backup
                ' visible and blanks USBDrive, so every later USB branch in both methods is
                ' skipped.
                Backup.Visible = True
                USBDrive = ""
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Prepares Scorebord for game RecoverWed, which must be set beforehand. The method writes that
    ''' game's player file when Wed(RecoverWed) is False, then always calls OpenBoard.
    ''' </summary>
    Public Sub OpenScorebord()
        ' Clears t1tick and stops Timer1 before the board is set up.
        t1tick = 0
        Me.Timer1.Stop()
        Application.DoEvents()
        LLokaal.Focus()
        FieldHasNochars = False
        ' Fills indices 0 to 101 of both CarA and CarB with &HFF, 102 entries each.
        For num8 As Integer = 0 To 101
            CarA(num8) = &HFF
            CarB(num8) = &HFF
        Next
        Dim dum As String

        ' The game is flagged as started before any field is copied or any file is written.
        MatchStarted(RecoverWed) = True

        ' For example, RecoverWed = 3 gives "Wed3.dat". This name is used for both the local and
        ' the USB path.
        dum = "Wed" & RecoverWed & ".dat"
        ' Marks the Wedstrijdblad control dark green and disables it while the scoreboard is in
        ' use.
        Wedstrijdblad.BackColor = Color.DarkGreen
        Wedstrijdblad.Enabled = False
        Application.DoEvents()
        Scorebord.SpelerAUit = False
        Scorebord.SpelerBUit = False
        ' When opgaan(n) is True, the home player of game n becomes side A; otherwise the visitor
        ' does. A RecoverWed outside 1 to 4 matches no case and leaves the Scorebord texts
        ' unchanged.
        Select Case RecoverWed
            Case 1
                If opgaan(1) Then
                    Scorebord.SPA.Text = SPT1.Text
                    Scorebord.SPB.Text = SPB1.Text
                    ' Val reads the leading number of the text and gives 0 when there is none. For
                    ' example, "12abc" shows 12 and an empty field shows 0.
                    Scorebord.TSPA.Text = Val(TSPST1.Text)
                    Scorebord.TSPB.Text = Val(TSPSB1.Text)
                Else
                    Scorebord.SPA.Text = SPB1.Text
                    Scorebord.SPB.Text = SPT1.Text
                    Scorebord.TSPA.Text = Val(TSPSB1.Text)
                    Scorebord.TSPB.Text = Val(TSPST1.Text)
                End If
            Case 2
                If opgaan(2) Then
                    Scorebord.SPA.Text = SPT2.Text
                    Scorebord.SPB.Text = SPB2.Text
                    Scorebord.TSPA.Text = Val(TSPST2.Text)
                    Scorebord.TSPB.Text = Val(TSPSB2.Text)
                Else
                    Scorebord.SPA.Text = SPB2.Text
                    Scorebord.SPB.Text = SPT2.Text
                    Scorebord.TSPA.Text = Val(TSPSB2.Text)
                    Scorebord.TSPB.Text = Val(TSPST2.Text)
                End If
            Case 3
                If opgaan(3) Then
                    Scorebord.SPA.Text = SPT3.Text
                    Scorebord.SPB.Text = SPB3.Text
                    Scorebord.TSPA.Text = Val(TSPST3.Text)
                    Scorebord.TSPB.Text = Val(TSPSB3.Text)
                Else
                    Scorebord.SPA.Text = SPB3.Text
                    Scorebord.SPB.Text = SPT3.Text
                    Scorebord.TSPA.Text = Val(TSPSB3.Text)
                    Scorebord.TSPB.Text = Val(TSPST3.Text)
                End If
            Case 4
                If opgaan(4) Then
                    Scorebord.SPA.Text = SPT4.Text
                    Scorebord.SPB.Text = SPB4.Text
                    Scorebord.TSPA.Text = Val(TSPST4.Text)
                    Scorebord.TSPB.Text = Val(TSPSB4.Text)
                Else
                    Scorebord.SPA.Text = SPB4.Text
                    Scorebord.SPB.Text = SPT4.Text
                    Scorebord.TSPA.Text = Val(TSPSB4.Text)
                    Scorebord.TSPB.Text = Val(TSPST4.Text)
                End If
        End Select
        ' Stores both paths for later use. When USBDrive is blank, USBRunningGame is just the bare
        ' file name, but it is only written when USBDrive is set.
        RunningGame = iniDir & dum
        USBRunningGame = USBDrive & dum

        ' The game file is written only when Wed(RecoverWed) is False; otherwise this method
        ' writes no file and goes straight to OpenBoard.
        If Wed(RecoverWed) = False Then
            ' Hides Scorebord's BeginKnop whenever the game file is written here.
            Scorebord.BeginKnop.Visible = False
            Select Case RecoverWed
                Case 1
                    If opgaan(1) Then
                        ' wWriter here is the form-level field, not the local one declared in
                        ' WriteSettings. The file holds side A's name and value, then side B's
                        ' name and value. The value lines are the raw control text, not the Val
                        ' result shown on the board.
                        wWriter = New IO.StreamWriter(RunningGame)
                        wWriter.WriteLine(SPT1.Text)
                        wWriter.WriteLine(TSPST1.Text)
                        wWriter.WriteLine(SPB1.Text)
                        wWriter.Write(TSPSB1.Text)
                        wWriter.Close()
                        Application.DoEvents()
                        ' The USB copy repeats the same four lines. Timer5 is restarted first, as
                        ' in WriteSettings.
                        If USBDrive <> "" Then
                            Timer5.Stop()
                            Timer5.Start()
                            Try
                                wWriter = New IO.StreamWriter(USBRunningGame)
                                wWriter.WriteLine(SPT1.Text)
                                wWriter.WriteLine(TSPST1.Text)
                                wWriter.WriteLine(SPB1.Text)
                                wWriter.Write(TSPSB1.Text)
                                wWriter.Close()
                                Application.DoEvents()
                            Catch
                                ' A USB failure shows Backup and blanks USBDrive, which turns off
                                ' USB writes for the rest of the session.
                                Backup.Visible = True
                                USBDrive = ""
                            End Try
                        End If
                    Else
                        ' Swapped order for when the visitor is side A: visitor name and value
                        ' first, then home name and value.
                        wWriter = New IO.StreamWriter(RunningGame)
                        wWriter.WriteLine(SPB1.Text)
                        wWriter.WriteLine(TSPSB1.Text)
                        wWriter.WriteLine(SPT1.Text)
                        wWriter.Write(TSPST1.Text)
                        wWriter.Close()
                        Application.DoEvents()
                        If USBDrive <> "" Then
                            Timer5.Stop()
                            Timer5.Start()
                            Try
                                wWriter = New IO.StreamWriter(USBRunningGame)
                                wWriter.WriteLine(SPB1.Text)
                                wWriter.WriteLine(TSPSB1.Text)
                                wWriter.WriteLine(SPT1.Text)
                                wWriter.Write(TSPST1.Text)
                                wWriter.Close()
                                Application.DoEvents()
                            Catch
                                Backup.Visible = True
                                USBDrive = ""
                            End Try
                        End If
                    End If
                Case 2
                    If opgaan(2) Then
                        wWriter = New IO.StreamWriter(RunningGame)
                        wWriter.WriteLine(SPT2.Text)
                        wWriter.WriteLine(TSPST2.Text)
                        wWriter.WriteLine(SPB2.Text)
                        wWriter.Write(TSPSB2.Text)
                        wWriter.Close()
                        Application.DoEvents()
                        If USBDrive <> "" Then
                            Timer5.Stop()
                            Timer5.Start()
                            Try
                                wWriter = New IO.StreamWriter(USBRunningGame)
                                wWriter.WriteLine(SPT2.Text)
                                wWriter.WriteLine(TSPST2.Text)
                                wWriter.WriteLine(SPB2.Text)
                                wWriter.Write(TSPSB2.Text)
                                wWriter.Close()
                                Application.DoEvents()
                            Catch
                                Backup.Visible = True
                                USBDrive = ""
                            End Try
                        End If
                    Else
                        wWriter = New IO.StreamWriter(RunningGame)
                        wWriter.WriteLine(SPB2.Text)
                        wWriter.WriteLine(TSPSB2.Text)
                        wWriter.WriteLine(SPT2.Text)
                        wWriter.Write(TSPST2.Text)
                        wWriter.Close()
                        Application.DoEvents()
                        If USBDrive <> "" Then
                            Timer5.Stop()
                            Timer5.Start()
                            Try
                                wWriter = New IO.StreamWriter(USBRunningGame)
                                wWriter.WriteLine(SPB2.Text)
                                wWriter.WriteLine(TSPSB2.Text)
                                wWriter.WriteLine(SPT2.Text)
                                wWriter.Write(TSPST2.Text)
                                wWriter.Close()
                                Application.DoEvents()
                            Catch
                                Backup.Visible = True
                                USBDrive = ""
                            End Try
                        End If
                    End If
                Case 3
                    If opgaan(3) Then
                        wWriter = New IO.StreamWriter(RunningGame)
                        wWriter.WriteLine(SPT3.Text)
                        wWriter.WriteLine(TSPST3.Text)
                        wWriter.WriteLine(SPB3.Text)
                        wWriter.Write(TSPSB3.Text)
                        wWriter.Close()
                        Application.DoEvents()
                        If USBDrive <> "" Then
                            Timer5.Stop()
                            Timer5.Start()
                            Try
                                wWriter = New IO.StreamWriter(USBRunningGame)
                                wWriter.WriteLine(SPT3.Text)
                                wWriter.WriteLine(TSPST3.Text)
                                wWriter.WriteLine(SPB3.Text)
                                wWriter.Write(TSPSB3.Text)
                                wWriter.Close()
                                Application.DoEvents()
                            Catch
                                Backup.Visible = True
                                USBDrive = ""
                            End Try
                        End If
                    Else
                        wWriter = New IO.StreamWriter(RunningGame)
                        wWriter.WriteLine(SPB3.Text)
                        wWriter.WriteLine(TSPSB3.Text)
                        wWriter.WriteLine(SPT3.Text)
                        wWriter.Write(TSPST3.Text)
                        wWriter.Close()
                        Application.DoEvents()
                        If USBDrive <> "" Then
                            Timer5.Stop()
                            Timer5.Start()
                            Try
                                wWriter = New IO.StreamWriter(USBRunningGame)
                                wWriter.WriteLine(SPB3.Text)
                                wWriter.WriteLine(TSPSB3.Text)
                                wWriter.WriteLine(SPT3.Text)
                                wWriter.Write(TSPST3.Text)
                                wWriter.Close()
                                Application.DoEvents()
                            Catch
                                Backup.Visible = True
                                USBDrive = ""
                            End Try
                        End If
                    End If
                Case 4
                    If opgaan(4) Then
                        wWriter = New IO.StreamWriter(RunningGame)
                        wWriter.WriteLine(SPT4.Text)
                        wWriter.WriteLine(TSPST4.Text)
                        wWriter.WriteLine(SPB4.Text)
                        wWriter.Write(TSPSB4.Text)
                        wWriter.Close()
                        Application.DoEvents()
                        If USBDrive <> "" Then
                            Timer5.Stop()
                            Timer5.Start()
                            Try
                                wWriter = New IO.StreamWriter(USBRunningGame)
                                wWriter.WriteLine(SPT4.Text)
                                wWriter.WriteLine(TSPST4.Text)
                                wWriter.WriteLine(SPB4.Text)
                                wWriter.Write(TSPSB4.Text)
                                wWriter.Close()
                                Application.DoEvents()
                            Catch
                                Backup.Visible = True
                                USBDrive = ""
                            End Try
                        End If
                    Else
                        wWriter = New IO.StreamWriter(RunningGame)
                        wWriter.WriteLine(SPB4.Text)
                        wWriter.WriteLine(TSPSB4.Text)
                        wWriter.WriteLine(SPT4.Text)
                        wWriter.Write(TSPST4.Text)
                        wWriter.Close()
                        Application.DoEvents()
                        If USBDrive <> "" Then
                            Timer5.Stop()
                            Timer5.Start()
                            Try
                                wWriter = New IO.StreamWriter(USBRunningGame)
                                wWriter.WriteLine(SPB4.Text)
                                wWriter.WriteLine(TSPSB4.Text)
                                wWriter.WriteLine(SPT4.Text)
                                wWriter.Write(TSPST4.Text)
                                wWriter.Close()
                                Application.DoEvents()
                            Catch
                                Backup.Visible = True
                                USBDrive = ""
                            End Try
                        End If
                    End If
            End Select
        End If
        ' Reached for every RecoverWed value, whether or not a game file was written above.
        OpenBoard()
    End Sub

End Class
