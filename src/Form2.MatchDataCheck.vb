' Recovers one game, picked by RecoverWed, from its Wed<n>.dat file in iniDir. CheckMatchData
' drops the file's four header lines and writes a fresh header from that game's text boxes into a
' temporary file. It then replays the stored pairs of turn values, adding them to running totals
' and recording each turn in PTM and PBM. A turn that reaches a target is cut back to the points
' still needed, and the temporary file then replaces the original. BRTNum ends as the number of
' pairs read, and Pchanged is cleared on exit. NumlockON sends one Num Lock press and release.
Imports Newtonsoft.Json
Imports System.Security.Cryptography
Imports System.Drawing.Printing
Imports System.Threading.Thread
Imports System.IO
Imports System.Management
Imports NAudio
Imports NAudio.Wave
Imports System.Media
Imports System.Printing
Partial Public Class Form2
    Inherits Form
    Implements IMessageFilter
    ''' <summary>
    ''' Reads the saved pairs for game RecoverWed, which must be between 1 and 4 for a header to be
    ''' written. Running totals are checked against the targets taken from the TSPST and TSPSB
    ''' boxes. A file with no numeric lines after the header still gets the new header written back.
    ''' </summary>
    Public Sub CheckMatchData()
        Dim Teller As Integer
        Dim ets As String
        Dim mts As String
        Dim naloop As Boolean
        ' One-based index of the current turn into PTM and PBM; it is one past the last recorded
        ' turn when the loop ends.
        Dim MinutenTik As Byte

        Dim GameReset As Boolean

        Dim Timerstand As Boolean
        Dim Teamstand As Boolean
        ' Counts pairs read, so at most 100 pairs are replayed.
        Dim KapHof As Byte

        ' Totals before the current pair, used to work out how many points were still needed when
        ' a target is passed.
        Dim MinOud As Byte
        Dim MinOud2 As Byte
        Dim eindScore1 As Integer
        Dim eindScore2 As Integer

        ' Targets for the two totals, read as numbers from the game's text boxes.
        Dim MTS1 As Byte
        Dim ETS1 As Byte


        Scorebord.BackColor = Color.Black

        Bestandsnaam = iniDir + "Wed" + CType(RecoverWed, String) + ".dat"
        ets = ""
        mts = ""
        naloop = False
        MinutenTik = 0


        MinOud = 0
        MinOud2 = 0
        eindScore1 = 0
        eindScore2 = 0

        MTS1 = 0
        ETS1 = 0
        MatchEnded(RecoverWed) = False

        KapHof = 0
        Timerstand = False
        Teamstand = False

        GameReset = False


        If RecoverWed > 0 Then
            ' Every slot from 0 to 300 is set to 255 before recovery, so slots that no pair fills
            ' keep that value.
            For Teller = 0 To 300

                PTM(Teller) = 255

                PBM(Teller) = 255

            Next Teller

            ' Turns start at index 1, so slot 0 keeps 255.
            MinutenTik = 1

            If File.Exists(Bestandsnaam) Then


                Wed(RecoverWed) = True
                Dim reader As StreamReader = New StreamReader(Bestandsnaam)

                ' Output goes to a temporary file so the original is only replaced once every pair
                ' has been processed.
                Dim writer As StreamWriter = New StreamWriter(iniDir + "$$$.$$$")

                ' The first four lines are the old header; they are read and thrown away, or
                ' skipped if the file is shorter.
                For Teller = 1 To 4
                    If reader.Peek() <> -1 Then
                        reader.ReadLine()
                    End If
                Next Teller

                ' opgaan decides the header order: when it is true, the SPT and TSPST values come
                ' first, otherwise the SPB and TSPSB values do.
                If RecoverWed = 1 Then
                    If opgaan(1) Then
                        writer.WriteLine(SPT1.Text)
                        writer.WriteLine(TSPST1.Text)
                        writer.WriteLine(SPB1.Text)
                        ' Write without a line break, because every later value starts with
                        ' vbCrLf, so the file never ends in an empty line.
                        writer.Write(TSPSB1.Text)
                    Else
                        writer.WriteLine(SPB1.Text)
                        writer.WriteLine(TSPSB1.Text)
                        writer.WriteLine(SPT1.Text)
                        writer.Write(TSPST1.Text)
                    End If
                    ' The same two assignments are repeated for each game number; MTS1 is the
                    ' target compared with eindScore2 and ETS1 the target compared with
                    ' eindScore1.
                    MTS1 = Val(TSPSB1.Text)
                    ETS1 = Val(TSPST1.Text)
                End If
                If RecoverWed = 2 Then
                    If opgaan(2) Then
                        writer.WriteLine(SPT2.Text)
                        writer.WriteLine(TSPST2.Text)
                        writer.WriteLine(SPB2.Text)
                        writer.Write(TSPSB2.Text)
                    Else
                        writer.WriteLine(SPB2.Text)
                        writer.WriteLine(TSPSB2.Text)
                        writer.WriteLine(SPT2.Text)
                        writer.Write(TSPST2.Text)
                    End If
                    MTS1 = Val(TSPSB2.Text)
                    ETS1 = Val(TSPST2.Text)
                End If
                If RecoverWed = 3 Then
                    If opgaan(3) Then
                        writer.WriteLine(SPT3.Text)
                        writer.WriteLine(TSPST3.Text)
                        writer.WriteLine(SPB3.Text)
                        writer.Write(TSPSB3.Text)
                    Else
                        writer.WriteLine(SPB3.Text)
                        writer.WriteLine(TSPSB3.Text)
                        writer.WriteLine(SPT3.Text)
                        writer.Write(TSPST3.Text)
                    End If

                    MTS1 = Val(TSPSB3.Text)
                    ETS1 = Val(TSPST3.Text)
                End If

                If RecoverWed = 4 Then
                    If opgaan(4) Then
                        writer.WriteLine(SPT4.Text)
                        writer.WriteLine(TSPST4.Text)
                        writer.WriteLine(SPB4.Text)
                        writer.Write(TSPSB4.Text)
                    Else
                        writer.WriteLine(SPB4.Text)
                        writer.WriteLine(TSPSB4.Text)
                        writer.WriteLine(SPT4.Text)
                        writer.Write(TSPST4.Text)
                    End If

                    MTS1 = Val(TSPSB4.Text)
                    ETS1 = Val(TSPST4.Text)
                End If


                Scorebord.BeginKnop.Visible = False
                ets = ""
                mts = ""
                Timerstand = False
                Teamstand = False

                ' Stops at end of file, when the game is marked ended, after 100 pairs, or once a
                ' missing or non-numeric line sets naloop.
                Do Until reader.Peek() = -1 Or MatchEnded(RecoverWed) = True Or KapHof >= 100 Or naloop = True
                    KapHof += 1
                    MinOud = eindScore1
                    MinOud2 = eindScore2
                    ets = reader.ReadLine() 'Lees regel minuten
                    mts = reader.ReadLine() 'Lees regel minuten
                    ' ReadLine past the end of file returns Nothing, which is not numeric, so a
                    ' missing line is treated like a bad one.
                    If IsNumeric(ets) = False Then
                        ets = ""
                    End If
                    ' An empty first line of a pair stops the loop after this pass and sets
                    ' Timerstand.
                    If Len(ets) = 0 Then
                        naloop = True
                        Timerstand = True
                    End If
                    If IsNumeric(mts) = False Then
                        mts = ""
                    End If
                    ' An empty second line stops the loop after this pass and sets Teamstand,
                    ' which keeps the game from being marked ended below.
                    If Len(mts) = 0 Then
                        naloop = True
                        Teamstand = True
                    End If

                    ' The running totals are Integers, so a last turn that passes a target near 255
                    ' is read and cut back to the target below.
                    If opgaan(RecoverWed) = True Then
                        'teams gaan normaal
                        If Not ets = "" Then
                            eindScore1 = eindScore1 + Val(ets)
                        End If
                        If Not mts = "" Then
                            eindScore2 = eindScore2 + Val(mts)
                        End If

                    Else
                        'teams lopen om
                        If Not ets = "" Then
                            eindScore2 = eindScore2 + Val(ets)
                        End If
                        If Not mts = "" Then
                            eindScore1 = eindScore1 + Val(mts)
                        End If
                    End If

                    ' Each total below its target keeps the value as read. A total at or over its
                    ' target stores and writes only the remainder and sets GameReset.
                    If opgaan(RecoverWed) = True Then
                        If eindScore1 < ETS1 Then
                            If Not ets = "" Then
                                PTM(MinutenTik) = Val(ets)
                            End If
                            If Not ets = "" Then
                                writer.Write(vbCrLf & ets)
                            End If
                            If eindScore2 < MTS1 Then
                                If Not mts = "" Then
                                    PBM(MinutenTik) = Val(mts)
                                End If
                                If Not mts = "" Then
                                    writer.Write(vbCrLf & mts)
                                End If
                            Else
                                GameReset = True
                                If eindScore2 > MTS1 Then
                                    eindScore2 = MTS1
                                End If
                                PBM(MinutenTik) = MTS1 - MinOud2
                                If Not mts = "" Then
                                    writer.Write(vbCrLf & MTS1 - MinOud2)
                                End If
                            End If
                        Else
                            GameReset = True
                            ' Example: ETS1 100, MinOud 95, ets "8" gives eindScore1 103, so PTM
                            ' gets 5 and "5" is written instead of "8".
                            PTM(MinutenTik) = ETS1 - MinOud
                            If Not ets = "" Then
                                writer.Write(vbCrLf & ETS1 - MinOud)
                            End If
                            If eindScore2 < MTS1 Then
                                If Not mts = "" Then
                                    writer.Write(vbCrLf & mts)
                                End If
                                If Not mts = "" Then
                                    PBM(MinutenTik) = Val(mts)
                                End If
                            Else
                                PBM(MinutenTik) = MTS1 - MinOud2
                                If Not mts = "" Then
                                    writer.Write(vbCrLf & MTS1 - MinOud2)
                                End If
                            End If
                        End If
                    Else ' om ruilen
                        ' Same checks with the columns swapped: the first line of a pair goes to
                        ' PBM and is checked against MTS1, the second goes to PTM and is checked
                        ' against ETS1.
                        If eindScore2 < MTS1 Then
                            If Not ets = "" Then
                                PBM(MinutenTik) = Val(ets)
                            End If
                            If Not ets = "" Then
                                writer.Write(vbCrLf & ets)
                            End If
                            If eindScore1 < ETS1 Then
                                If Not mts = "" Then
                                    PTM(MinutenTik) = Val(mts)
                                End If
                                If Not mts = "" Then
                                    writer.Write(vbCrLf & mts)
                                End If
                            Else
                                GameReset = True
                                PTM(MinutenTik) = ETS1 - MinOud
                                If Not mts = "" Then
                                    writer.Write(vbCrLf & ETS1 - MinOud)
                                End If
                            End If
                        Else
                            GameReset = True
                            PBM(MinutenTik) = MTS1 - MinOud2
                            If Not ets = "" Then
                                writer.Write(vbCrLf & MTS1 - MinOud2)
                            End If
                            If eindScore1 < ETS1 Then
                                If Not mts = "" Then
                                    writer.Write(vbCrLf & mts)
                                End If
                                If Not mts = "" Then
                                    PTM(MinutenTik) = Val(mts)
                                End If
                            Else
                                PTM(MinutenTik) = ETS1 - MinOud
                                If Not mts = "" Then
                                    writer.Write(vbCrLf & ETS1 - MinOud)
                                End If
                            End If
                        End If
                    End If

                    ' When both lines are empty, this takes back the increment below, so an empty
                    ' pair adds no turn.
                    If Timerstand = True And Teamstand = True Then
                        MinutenTik = MinutenTik - 1
                    End If
                    ' The game ends only when a target was reached and the second line of the pair
                    ' was numeric. The start button is shown, the background turns dark blue, and
                    ' the loop stops.
                    If Teamstand = False And GameReset = True Then
                        Scorebord.BeginKnop.Visible = True
                        Scorebord.BackColor = Color.FromArgb(0, 0, 60)
                        MatchEnded(RecoverWed) = True
                        naloop = True
                    End If
                    ' The next pair is recorded in the following slot.
                    MinutenTik = MinutenTik + 1
                Loop

                ' Both streams are closed before the file swap, so the temporary file is complete
                ' and the original is no longer held open.
                reader.Close()
                writer.Close()

                Application.DoEvents()


                ' Deletes the original and moves the temporary file into its place, so the
                ' recovered file carries the new header and the trimmed values.
                If File.Exists(iniDir + "$$$.$$$") Then
                    If File.Exists(Bestandsnaam) Then
                        fso.DeleteFile(Bestandsnaam, True)
                    End If
                    File.Move(iniDir + "$$$.$$$", Bestandsnaam)

                End If
            Else
                ' With no saved file, the game is marked as not in progress and the arrays keep
                ' their 255 values.
                Wed(RecoverWed) = False
            End If
        End If


        ' Example: three pairs read leave MinutenTik at 4, so BRTNum becomes 3. With RecoverWed 0,
        ' MinutenTik stays 0 and BRTNum keeps its previous value.
        If Not MinutenTik = 0 Then BRTNum = MinutenTik - 1
        ' A value above 99 set here means the 100-pair cap was hit; if a target of this game is now
        ' higher than the stored check value, the last two lines are dropped and the count is held
        ' at 99.
        If BRTNum > 99 And Pchanged Then
            RunningGame = iniDir + "Wed" + CType(RecoverWed, String) + ".dat"
            If (TSPACheck(RecoverWed) < Val(Controls.Find("TSPST" & RecoverWed, True)(0).Text)) Or (TSPBCheck(RecoverWed) < Val(Controls.Find("TSPSB" & RecoverWed, True)(0).Text)) Then
                Scorebord.DelLast2Lines()
                Application.DoEvents()
                BRTNum = 99
                Application.DoEvents()
            End If
        End If
        ' Cleared on every call, whether or not the block above ran.
        Pchanged = False

    End Sub
    Private Sub NumlockON()
        ' Flag 0 presses the key and &H2 releases it, which makes one Num Lock keystroke.
        Call keybd_event(VK_NUMLOCK, &H0, 0&, 0&)
        Call keybd_event(VK_NUMLOCK, &H0, &H2, 0&)
    End Sub
End Class
