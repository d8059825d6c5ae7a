' Rebuilds the scoreboard for the match selected by RecoverWed from the stored per-turn scores,
' then shows the Scorebord form. OpenBoard first resets Scorebord's arrays and text fields. It
' then replays turns 1 to BRTNum from PTM and PBM, summing points, capping totals at the targets
' read from TSPA and TSPB, tracking each player's best single turn and deciding who plays next. If
' a replayed turn finishes the match, it marks the match ended and computes final points;
' otherwise it formats averages and lists the last five turn scores. Window redrawing stays locked
' for the whole rebuild and is released just before Scorebord is shown.
Imports System.IO
Imports GalroFen.Scorebord
Imports NAudio.Wave
Imports System.Drawing.Text

Partial Public Class Form2
    Inherits Form
    Implements IMessageFilter


    ''' <summary>
    ''' Expects RecoverWed to select one of the four matches and BRTNum to hold the number of turns
    ''' stored for it; BRTNum is rewritten when a replayed turn ends the match.
    ''' </summary>
    Public Sub OpenBoard()

        ' Open het bord met de huidige gegevens van Scorebord
        LockWindowUpdate(Me.Handle)
        ' YN becomes True when the StartPositie line for this match is "A"; at turn 100 it swaps
        ' who is shown as next to play.
        Dim YN As Boolean = False
        ' TRt is the turn count shown on the board, NPA and NPB the running totals, HSA and HSB
        ' the best single turn, Max_A and Max_B the targets, and NTMA and NTMB the points still
        ' needed when fewer than four remain.
        Dim TRt, NPA, NPB, HSA, HSB, NTMA, NTMB, Max_A, Max_B, ptsToGoA, ptsToGoB As Integer
        Dim HSAset As Boolean
        Dim GemA, GemB, EindtijdA, EindtijdB, TextBoxBraak As String
        Dim CarNow, PA, PB As Byte
        Dim LastPA, LastPB As Boolean

        ' The file holds one line per match. Because VB's And evaluates both sides, ReadLine runs
        ' on every pass, so pass n compares line n, and only the line for RecoverWed can set YN. A
        ' missing line reads as Nothing and never equals "A".
        If System.IO.File.Exists(iniDir & "StartPositie") Then
            Using Stream As New StreamReader(iniDir & "StartPositie")
                For loper = 1 To 4
                    If loper = RecoverWed And Stream.ReadLine() = "A" Then YN = True
                Next
            End Using
        End If

        TRt = 0 : NPA = 0 : NPB = 0 : HSA = 0 : HSB = 0 : NTMA = 0 : NTMB = 0
        ' Val returns 0 for empty or non-numeric text, so an unset target gives a maximum of 0.
        Max_A = Val(Scorebord.TSPA.Text) ' Maximaal aantal punten speler A
        Max_B = Val(Scorebord.TSPB.Text) ' Maximaal aantal punten speler B
        ptsToGoA = 0 : ptsToGoB = 0 : HSAset = False
        GemA = "" : GemB = "" : EindtijdA = "" : EindtijdB = "" : TextBoxBraak = ""
        Scorebord.GemA.Text = 0 : Scorebord.GemB.Text = 0 : Scorebord.SpelerAUit = False
        CarNow = 0
        BlockNlockMessage = True

        Scorebord.LEindpuntenA.Visible = False : Scorebord.EindpuntenA.Visible = False
        Scorebord.LEindpuntenB.Visible = False : Scorebord.EindpuntenB.Visible = False

        Application.DoEvents()

        ' Clears slots 0 to 101 of the short arrays and 0 to 300 of the long arrays, so nothing
        ' from an earlier match leaks into the replay.
        For x = 0 To 101
            Scorebord.PuntenSA(x) = 0 : Scorebord.PuntenSB(x) = 0
        Next

        For x = 0 To 300
            Scorebord.PuntenA(x) = 0 : Scorebord.PuntenB(x) = 0
        Next

        ' TRt starts as the stored turn count and changes only when a replayed turn ends the
        ' match.
        TRt = BRTNum
        Scorebord.PTS1.Text = "" : Scorebord.PTS2.Text = "" : Scorebord.PTS3.Text = "" : Scorebord.PTS4.Text = "" : Scorebord.PTS5.Text = ""
        Scorebord.PBS1.Text = "" : Scorebord.PBS2.Text = "" : Scorebord.PBS3.Text = "" : Scorebord.PBS4.Text = "" : Scorebord.PBS5.Text = ""
        Scorebord.NTMA.Visible = False : Scorebord.NTMB.Visible = False

        FormPNA = False : FormPNB = False

        Application.DoEvents()

        ' ShowCursor(0) lowers the Windows cursor display counter and returns the new value;
        ' looping until it is negative hides the cursor however many times it was shown before.
        While MouseStatus > -1
            MouseStatus = ShowCursor(0)
        End While

        ' With no stored turns, player A is up, both averages start at zero, and HSAset is set so
        ' the replay and the later formatting are skipped.
        If BRTNum = 0 Then ' Een schone start
            FormPNA = True
            FormPNB = False
            GemA = "0" : GemB = "0"
            If TimeMode Then
                ' In time mode the four average controls move left by 70 units scaled by verhh;
                ' the same shift is applied again when a replayed turn ends the match in time
                ' mode.
                Scorebord.GemLA.Left = Scorebord.GemLA.Left - (70 * verhh)
                Scorebord.GemA.Left = Scorebord.GemA.Left - (70 * verhh)
                Scorebord.GemLB.Left = Scorebord.GemLB.Left - (70 * verhh)
                Scorebord.GemB.Left = Scorebord.GemB.Left - (70 * verhh)
                GemA = "0 Sec"
                GemB = "0 Sec"
            End If
            BeginKnopActivated = False
            Application.DoEvents()
            HSAset = True
        End If

        PA = 0 : PB = 0

        If HSAset = False Then ' Schrijf de niet gevonden highscore

            ' Each stored turn is replayed in order. opgaan for this match decides whether PTM
            ' holds player A's entry and PBM player B's, or the other way round. A value of 255
            ' means that player has no entry for that turn.
            For beurt = 1 To BRTNum
                If opgaan(RecoverWed) Then
                    CarA(beurt) = PTM(beurt) : CarB(beurt) = PBM(beurt)
                Else
                    CarB(beurt) = PTM(beurt) : CarA(beurt) = PBM(beurt)
                End If

                ' SPBenter marks the turns in which player B has entered a score.
                If CarB(beurt) < 255 Then Scorebord.SPBenter(beurt) = True

                If CarA(beurt) < 255 Then
                    Scorebord.PuntenSA(beurt) = CarA(beurt)
                    Scorebord.PuntenA(beurt) = CarA(beurt)
                    PA = PA + CarA(beurt)
                    Scorebord.LastNPA(RecoverWed) = CarA(beurt)
                End If

                If CarB(beurt) < 255 Then
                    Scorebord.PuntenSB(beurt) = CarB(beurt)
                    Scorebord.PuntenB(beurt) = CarB(beurt)
                    PB = PB + CarB(beurt)
                    Scorebord.LastNPB(RecoverWed) = CarB(beurt)
                End If

                ' Turn 100 has its own fields. If B has no entry at turn 100, YN is cleared so the
                ' next-player swap at turn 100 does not happen.
                If beurt = 100 Then
                    If CarA(beurt) < 255 Then Scorebord.PAbove100A = CarA(beurt)
                    If CarB(beurt) < 255 Then
                        Scorebord.LastNPB(RecoverWed) = CarB(beurt) : Scorebord.PAbove100B = CarB(beurt)
                    Else
                        YN = False
                    End If
                End If

                ' When only A has played this turn, B's last score is taken from the previous
                ' turn.
                If CarB(beurt) = 255 And CarA(beurt) < 255 Then Scorebord.LastNPB(RecoverWed) = CarB(beurt - 1)

                If PA > Max_A Then PA = Max_A
                If PB > Max_B Then PB = Max_B
                ' The best single turn of each player is tracked only for turns below 100.
                If beurt < 100 And CarA(beurt) < 255 And PA <= Max_A And CarA(beurt) > HSA Then HSA = CarA(beurt)
                If beurt < 100 And CarB(beurt) < 255 And PB <= Max_B And CarB(beurt) > HSB Then HSB = CarB(beurt)
                If beurt = 99 And BRT100(RecoverWed) = True And CarA(beurt) < 255 And PA <= Max_A And CarA(beurt) > HSA Then HSA = CarA(beurt)
                If beurt = 99 And BRT100(RecoverWed) = True And CarB(beurt) < 255 And PB <= Max_B And CarB(beurt) > HSB Then HSB = CarB(beurt)

                If beurt = 100 Then Scorebord.Score100Start = True

                If CarA(beurt) < 255 Then NPA = NPA + CarA(beurt)

                If CarB(beurt) < 255 Then NPB = NPB + CarB(beurt)

                ' Capping keeps the shown totals from passing the target, so reaching exactly
                ' Max_A is what marks player A as finished below.
                If NPA > Max_A Then NPA = Max_A
                If NPB > Max_B Then NPB = Max_B

                If CarA(beurt) < 255 Then LastInputA = Str(CarA(beurt))
                If CarB(beurt) < 255 Then LastinputB = Str(CarB(beurt))

                If NPA = Max_A Then Scorebord.SpelerAUit = True

                ' CarNow is player B's raw entry for this turn, used to see whether B has answered
                ' A's finishing turn.
                If opgaan(RecoverWed) Then
                    CarNow = PBM(beurt)
                Else
                    CarNow = PTM(beurt)
                End If

                ' And binds tighter than Or, so the match ends when A is finished and B has also
                ' played this turn, or as soon as B reaches Max_B. Example: with Max_A 30, if A
                ' reaches 30 in turn 25 but B's entry is 255, the match stays open until B's turn
                ' 25 is stored.
                If Scorebord.SpelerAUit = True And CarNow < 255 Or NPB = Max_B Then

                    ' TRt freezes at the finishing turn and BRTNum points one past it.
                    TRt = beurt
                    BRTNum = beurt + 1

                    If TimeMode Then
                        Scorebord.GemLA.Left = Scorebord.GemLA.Left - (70 * verhh)
                        Scorebord.GemA.Left = Scorebord.GemA.Left - (70 * verhh)
                        Scorebord.GemLB.Left = Scorebord.GemLB.Left - (70 * verhh)
                        Scorebord.GemB.Left = Scorebord.GemB.Left - (70 * verhh)
                        If TRt > 0 Then

                            ' The average in seconds divides each player's play time by TRt plus
                            ' that player's total, using one less for a player who reached the
                            ' target. Example: Speeltijd1 600, TRt 20 and NPA 10 equal to Max_A
                            ' give 600 / 29 ≈ 20.7, which CInt rounds to "21 Sec".
                            If NPB = Max_B And NPA = Max_A Then
                                GemA = CInt(Scorebord.Speeltijd1 / (TRt + NPA - 1)) & " Sec"
                                GemB = CInt(Scorebord.Speeltijd2 / (TRt + NPB - 1)) & " Sec"
                            ElseIf NPA = Max_A Then
                                GemA = CInt(Scorebord.Speeltijd1 / (TRt + NPA - 1)) & " Sec"
                                GemB = CInt(Scorebord.Speeltijd2 / (TRt + NPB)) & " Sec"
                            ElseIf NPB = Max_B Then
                                GemA = CInt(Scorebord.Speeltijd1 / (TRt + NPA)) & " Sec"
                                GemB = CInt(Scorebord.Speeltijd2 / (TRt + NPB - 1)) & " Sec"
                            Else
                                GemA = CInt(Scorebord.Speeltijd1 / (TRt + NPA)) & " Sec"
                                GemB = CInt(Scorebord.Speeltijd2 / (TRt + NPB)) & " Sec"
                            End If
                        Else
                            Scorebord.GemA.Text = "0 Sec" : Scorebord.GemB.Text = "0 Sec"
                        End If
                    Else
                        TextBoxBraak = ""
                        TextBoxBraak = Math.Truncate(NPA * 1000 / TRt)
                        If Val(TextBoxBraak) < 100 Then TextBoxBraak = "0" & TextBoxBraak
                        If Val(TextBoxBraak) < 10 Then TextBoxBraak = "0" & TextBoxBraak
                        ' Comparing the string with a number sends a zero average to a plain "0"
                        ' rather than "0,000".
                        If TextBoxBraak > 0 Then
                            GemA = TextBoxBraak.Insert(TextBoxBraak.Length - 3, ",")
                        Else
                            GemA = "0"
                        End If
                        If Mid(GemA, 1, 1) = "," Then GemA = "0" & GemA

                        TextBoxBraak = Math.Truncate(NPB * 1000 / TRt)
                        If Val(TextBoxBraak) < 100 Then TextBoxBraak = "0" & TextBoxBraak
                        If Val(TextBoxBraak) < 10 Then TextBoxBraak = "0" & TextBoxBraak
                        If TextBoxBraak > 0 Then
                            GemB = TextBoxBraak.Insert(TextBoxBraak.Length - 3, ",")
                        Else
                            GemB = "0"
                        End If
                        If Mid(GemB, 1, 1) = "," Then GemB = "0" & GemB
                    End If
                    ' Both players are marked out and neither is set to play next.
                    Scorebord.SpelerBUit = True : FormPNA = False : FormPNB = False
                    Scorebord.WedstrijdbladEnabled = True
                    MatchEnded(RecoverWed) = True
                    ' Every match that has ended turns its W button lime; the match sheet button
                    ' is enabled only when all four matches have ended.
                    For loper = 1 To 4
                        If MatchEnded(loper) = False Then Scorebord.WedstrijdbladEnabled = False
                        If loper = 1 And MatchEnded(1) = True Then W1.BackColor = Color.Lime : Wed(1) = True
                        If loper = 2 And MatchEnded(2) = True Then W2.BackColor = Color.Lime : Wed(2) = True
                        If loper = 3 And MatchEnded(3) = True Then W3.BackColor = Color.Lime : Wed(3) = True
                        If loper = 4 And MatchEnded(4) = True Then W4.BackColor = Color.Lime : Wed(4) = True
                    Next
                    If Scorebord.WedstrijdbladEnabled Then
                        Wedstrijdblad.BackColor = Color.Lime
                        Wedstrijdblad.Enabled = True
                    Else
                        Wedstrijdblad.BackColor = Color.DarkGreen
                        Wedstrijdblad.Enabled = False
                    End If

                    If MatchEnded(RecoverWed) = True Then
                        Scorebord.LEindpuntenA.Visible = True : Scorebord.LEindpuntenB.Visible = True
                        Scorebord.EindpuntenA.Visible = True : Scorebord.EindpuntenB.Visible = True
                        Scorebord.SpelerBUit = True : Scorebord.SpelerAUit = True
                    End If
                    ' BeginKnopActivated drives the final points calculation below, and HSAset
                    ' stops the next-player update and the open-match formatting.
                    Scorebord.BeginKnop.Visible = True : BeginKnopActivated = True
                    Application.DoEvents() : HSAset = True
                End If

                If HSAset = False Then
                    ' Whoever has no entry yet in this turn plays next: if B's column holds 255, B
                    ' is up; otherwise A is.
                    If opgaan(RecoverWed) Then
                        If PBM(beurt) = 255 Then
                            FormPNB = True : FormPNA = False
                        Else
                            FormPNB = False : FormPNA = True
                        End If
                    Else
                        If PTM(beurt) = 255 Then
                            FormPNB = True : FormPNA = False
                        Else
                            FormPNB = False : FormPNA = True
                        End If
                    End If

                End If
            Next

        End If

        LastPA = FormPNA : LastPB = FormPNB
        Application.DoEvents()

        ' At turn 100 with YN set, the next-player flags are swapped before they are shown.
        If BRTNum = 100 And YN = True Then
            LastPA = Not LastPA : LastPB = Not LastPB
        End If

        Scorebord.NTMA.Visible = LastPA
        Scorebord.NTMB.Visible = LastPB

        ' When the player to move has 1 to 3 points left, that number is shown in NTMA; with 0, or
        ' with 4 or more, it is hidden. Example: Max_A 30 and NPA 28 show 2. ptsToGoA stays 0 in
        ' this method.
        If LastPA = True Then
            If Max_A - NPA - ptsToGoA < 4 And Max_A - NPA - ptsToGoA > 0 Then
                NTMA = Max_A - NPA - ptsToGoA
                Scorebord.NTMA.Visible = True
            Else
                Scorebord.NTMA.Visible = False
            End If
        End If

        If LastPB = True Then
            If Max_B - NPB - ptsToGoB < 4 And Max_B - NPB - ptsToGoB > 0 Then
                NTMB = Max_B - NPB - ptsToGoB
                Scorebord.NTMB.Visible = True
            Else
                Scorebord.NTMB.Visible = False
            End If
        End If

        ' Averages are recomputed whenever both play times are positive; if either is 0, the
        ' values set earlier stay.
        If TimeMode Then
            If NPB = Max_B And NPA = Max_A And Scorebord.Speeltijd1 > 0 And Scorebord.Speeltijd2 > 0 Then

                GemA = CInt(Scorebord.Speeltijd1 / (TRt + NPA - 1)) & " Sec"
                GemB = CInt(Scorebord.Speeltijd2 / (TRt + NPB - 1)) & " Sec"

            ElseIf NPA = Max_A And Scorebord.Speeltijd1 > 0 And Scorebord.Speeltijd2 > 0 Then
                GemA = CInt(Scorebord.Speeltijd1 / (TRt + NPA - 1)) & " Sec"
                GemB = CInt(Scorebord.Speeltijd2 / (TRt + NPB)) & " Sec"
            ElseIf NPB = Max_B And Scorebord.Speeltijd1 > 0 And Scorebord.Speeltijd2 > 0 Then
                GemA = CInt(Scorebord.Speeltijd1 / (TRt + NPA)) & " Sec"
                GemB = CInt(Scorebord.Speeltijd2 / (TRt + NPB - 1)) & " Sec"
            ElseIf Scorebord.Speeltijd1 > 0 And Scorebord.Speeltijd2 > 0 Then
                GemA = CInt(Scorebord.Speeltijd1 / (TRt + NPA)) & " Sec"
                GemB = CInt(Scorebord.Speeltijd2 / (TRt + NPB)) & " Sec"
            End If

        End If

        ' Runs only for an open match with stored turns: the averages are formatted again and the
        ' last five turns are listed.
        If Not HSAset Then ' Schrijf de niet gevonden highscore
            Dim lengte As Byte

            If TimeMode Then ' Tijdgebonden party
                ' Without a positive turn count and two positive play times, both averages read "0
                ' Sec".
                If TRt > 0 And Scorebord.Speeltijd1 > 0 And Scorebord.Speeltijd2 > 0 Then
                    If NPA = Max_A Then ' NPA = maximale waarde

                        GemA = CInt(Scorebord.Speeltijd1 / (TRt + NPA - 1)) & " Sec"

                        GemB = CInt(Scorebord.Speeltijd2 / (TRt + NPB)) & " Sec"

                    ElseIf NPB = Max_B Then

                        GemA = CInt(Scorebord.Speeltijd1 / (TRt + NPA)) & " Sec"

                        GemB = CInt(Scorebord.Speeltijd2 / (TRt + NPB - 1)) & " Sec"
                    Else

                        GemA = CInt(Scorebord.Speeltijd1 / (TRt + NPA)) & " Sec"

                        GemB = CInt(Scorebord.Speeltijd2 / (TRt + NPB)) & " Sec"

                    End If
                Else
                    GemA = "0 Sec" : GemB = "0 Sec"
                End If
            Else
                Dim Gema_txt As String = ""
                Gema_txt = Math.Truncate(NPA * 1000 / TRt)
                If Val(Gema_txt) < 100 Then Gema_txt = "0" & Gema_txt
                If Val(Gema_txt) < 10 Then Gema_txt = "0" & Gema_txt
                ' Same thousandths formatting as for a finished match; the length check falls back
                ' to "0" if the value did not reach three digits.
                If Len(Gema_txt) >= 3 Then
                    If Gema_txt > 0 Then
                        GemA = Gema_txt.Insert(Gema_txt.Length - 3, ",")
                    Else
                        GemA = "0"
                    End If
                    If Mid(GemA, 1, 1) = "," Then GemA = "0" & GemA
                Else
                    GemA = "0"
                End If

                Gema_txt = Math.Truncate(NPB * 1000 / TRt)
                If Val(Gema_txt) < 100 Then Gema_txt = "0" & Gema_txt
                If Val(Gema_txt) < 10 Then Gema_txt = "0" & Gema_txt
                If Len(Gema_txt) >= 3 Then
                    If Gema_txt > 0 Then
                        GemB = Gema_txt.Insert(Gema_txt.Length - 3, ",")
                    Else
                        GemB = "0"
                    End If
                    If Mid(GemB, 1, 1) = "," Then GemB = "0" & GemB
                Else
                    GemB = "0"
                End If
            End If

            ' PTS1 shows A's newest turn and PTS5 the oldest of the last five; with fewer turns,
            ' the remaining fields stay empty.
            If TRt > 0 Then Scorebord.PTS1.Text = Scorebord.PuntenSA(TRt)
            If TRt > 1 Then Scorebord.PTS2.Text = Scorebord.PuntenSA(TRt - 1)
            If TRt > 2 Then Scorebord.PTS3.Text = Scorebord.PuntenSA(TRt - 2)
            If TRt > 3 Then Scorebord.PTS4.Text = Scorebord.PuntenSA(TRt - 3)
            If TRt > 4 Then Scorebord.PTS5.Text = Scorebord.PuntenSA(TRt - 4)

            lengte = TRt
            ' While B's NPB field is visible, B's current turn counts as not yet played, so B's
            ' list starts one turn earlier.
            If Scorebord.NPB.Visible = True Then If lengte > 0 Then lengte = lengte - 1

            If lengte > 0 Then Scorebord.PBS1.Text = Scorebord.PuntenSB(lengte)
            If lengte > 1 Then Scorebord.PBS2.Text = Scorebord.PuntenSB(lengte - 1)
            If lengte > 2 Then Scorebord.PBS3.Text = Scorebord.PuntenSB(lengte - 2)
            If lengte > 3 Then Scorebord.PBS4.Text = Scorebord.PuntenSB(lengte - 3)
            If lengte > 4 Then Scorebord.PBS5.Text = Scorebord.PuntenSB(lengte - 4)

            ' Clearing BeginKnopActivated keeps an open match from computing final points below.
            BeginKnopActivated = False
        End If

        ' Computes final points for a finished match. The player who reached the target gets (60 −
        ' TRt) × 0.2, at least 0, truncated to one decimal. Example: TRt 52 gives 1.6, written as
        ' "1,60"; TRt 45 gives "3".
        If BeginKnopActivated Then
            Dim GetMinimaal As Decimal
            GetMinimaal = 0

            Dim Minus5 As Double = 0
            TextBoxBraak = ""

            If Max_A = NPA Then
                Minus5 = (60 - TRt) * 0.2
                If Minus5 < 0 Then Minus5 = 0
                ' The decimal point becomes a comma, and a value with one decimal gets a trailing
                ' zero so it shows two.
                TextBoxBraak = Math.Truncate(Minus5 * 10) / 10 : TextBoxBraak = TextBoxBraak.Replace(".", ",")
                If TextBoxBraak.Length > 1 Then
                    If TextBoxBraak(TextBoxBraak.Length - 2) = "," Then
                        TextBoxBraak = TextBoxBraak & "0"
                    End If
                End If
                If Val(TextBoxBraak) < 0 Then TextBoxBraak = "0"
                EindtijdA = TextBoxBraak
                ' If both players reached their targets, they get the same final points.
                If Max_B = NPB Then
                    EindtijdB = EindtijdA
                Else
                    ' The other player gets 6 × their share of the target plus a turn adjustment:
                    ' (30 − TRt) × 0.1 up to turn 30 and × 0.2 after, which is negative past turn
                    ' 30. Example: NPB 20 of 30 in 40 turns gives 4 − 2 = 2, shown as "2,00". A
                    ' negative sum shows as "0", and a player with no points gets "0".
                    GetMinimaal = 6 * (NPB / Max_B)
                    If TRt < 31 Then
                        Minus5 = (30 - TRt) * 0.1
                    Else
                        Minus5 = (30 - TRt) * 0.2
                    End If
                    If NPB = 0 Then
                        EindtijdB = "0"
                    Else
                        GetMinimaal = GetMinimaal + Minus5

                        If GetMinimaal < 0 Then
                            GetMinimaal = 0
                            TextBoxBraak = "0"
                        Else
                            ' Rounding to three places and then formatting with N2 gives two
                            ' decimals in the current culture.
                            TextBoxBraak = Math.Round(GetMinimaal, 3).ToString("N2")
                        End If
                        TextBoxBraak = TextBoxBraak.Replace(".", ",")
                        If TextBoxBraak.Length > 1 Then
                            If TextBoxBraak(TextBoxBraak.Length - 2) = "," Then
                                TextBoxBraak = TextBoxBraak & "0"
                            End If
                        End If
                        If Val(TextBoxBraak) < 0 Then TextBoxBraak = 0
                        EindtijdB = TextBoxBraak
                    End If
                End If
            Else
                ' Here B reached the target, so the same formulas run with the roles of A and B
                ' swapped.
                Minus5 = (60 - TRt) * 0.2
                If Minus5 < 0 Then Minus5 = 0
                TextBoxBraak = Math.Truncate(Minus5 * 10) / 10 : TextBoxBraak = TextBoxBraak.Replace(".", ",")
                If TextBoxBraak.Length > 1 Then
                    If TextBoxBraak(TextBoxBraak.Length - 2) = "," Then
                        TextBoxBraak = TextBoxBraak & "0"
                    End If
                End If
                If Val(TextBoxBraak) < 0 Then TextBoxBraak = 0
                EindtijdB = TextBoxBraak

                GetMinimaal = 6 * (NPA / Max_A)
                If TRt < 31 Then
                    Minus5 = (30 - TRt) * 0.1
                Else
                    Minus5 = (30 - TRt) * 0.2
                End If
                If NPA = 0 Then
                    EindtijdA = "0"
                Else
                    GetMinimaal = GetMinimaal + Minus5

                    If GetMinimaal < 0 Then
                        GetMinimaal = 0
                        TextBoxBraak = "0"
                    Else
                        TextBoxBraak = Math.Round(GetMinimaal, 3).ToString("N2")
                    End If
                    TextBoxBraak = TextBoxBraak.Replace(".", ",")
                    If TextBoxBraak.Length > 1 Then
                        If TextBoxBraak(TextBoxBraak.Length - 2) = "," Then
                            TextBoxBraak = TextBoxBraak & "0"
                        End If
                    End If
                    If Val(TextBoxBraak) < 0 Then TextBoxBraak = 0
                    EindtijdA = TextBoxBraak
                End If
            End If

        End If

        ' The board fields receive the rebuilt values; NPA and NPB are written again below from
        ' PuntenSpelerA and PuntenSpelerB for this match.
        Scorebord.BRT.Text = TRt
        Scorebord.BPA.Text = NPA
        Scorebord.BPB.Text = NPB

        Scorebord.HSA.Text = HSA
        Scorebord.HSB.Text = HSB

        Scorebord.NPA.Text = ptsToGoA
        Scorebord.NPB.Text = ptsToGoB

        Scorebord.TSPA.Text = Max_A
        Scorebord.TSPB.Text = Max_B

        Scorebord.NTMA.Text = NTMA
        Scorebord.NTMB.Text = NTMB

        Scorebord.GemA.Text = GemA
        Scorebord.GemB.Text = GemB

        ' NPAVisible follows A's turn flag, except at turn 100 with YN set, where it follows B's
        ' flag to match the swap above.
        If BRTNum = 100 Then
            If YN = True Then
                NPAVisible = FormPNB
            Else
                NPAVisible = FormPNA
            End If
        Else
            NPAVisible = FormPNA
        End If

        Scorebord.NPA.Text = PuntenSpelerA(RecoverWed)
        Scorebord.NPB.Text = PuntenSpelerB(RecoverWed)

        Scorebord.NPA.Update()
        Scorebord.NPB.Update()

        Scorebord.EindpuntenA.Text = EindtijdA
        Scorebord.EindpuntenB.Text = EindtijdB

        ' Marks this match as not closed.
        WedstrijdAfgesloten(RecoverWed) = False

        TopMost = False
        LLokaal.Focus()
        ' Timer1 is stopped and its tick counter reset.
        Timer1.Stop() : t1tick = 0
        Scorebord.NPA.Visible = False

        Application.DoEvents()
        ' Redrawing, locked since the start of the method, is re-enabled after pending messages
        ' are processed.
        LockWindowUpdate(0)

        ' Scorebord opens fully transparent with input blocked; TopMost is cleared and set again
        ' before the form is shown in front.
        Scorebord.Opacity = 0
        Scorebord.TopMost = False
        Scorebord.NoInputAllowed = True
        Scorebord.TopMost = True
        Scorebord.Show() : Scorebord.BringToFront()
    End Sub

End Class
