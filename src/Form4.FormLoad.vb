Imports System.IO
Imports System.Drawing.Printing
Imports System.Drawing.Image
Imports System.Security.Cryptography
Imports System.Management
Imports System.Printing
Imports System.Printing.PrintSystemJobInfo
Imports System.Net.Mail
Imports WinSCP

Partial Public Class Form4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the result sheet for one team meeting of four matches. It swaps white/yellow data into
    ''' home/away order, computes each player's average time, extra points and match points, and
    ''' writes the upload JSON. It then scales and stacks the print and e-mail controls. Scaling
    ''' multiplies the current sizes, so this must run only once per form instance.
    ''' </summary>
    Private Sub Form4_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The sheet fills the whole screen with no title bar or border. The control column built
        ' at the end of this method is placed from pb, not from the window edges.
        Me.FormBorderStyle = FormBorderStyle.None
        Me.WindowState = FormWindowState.Maximized
        ' Everything below depends on nl-BE, where "," is the decimal separator. That covers the
        ' CDec calls, the Decimal-to-text totals and the text-to-Decimal assignments to ps.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("nl-BE")
        ' The UI culture is set as well, so this thread both formats and reads numbers with nl-BE
        ' rules.
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("nl-BE")

        ' The upload address is the server text with "/in/" appended, joined as plain text.
        ZALDERENUploadSite = ZALDERENServer & "/in/"

        ' The pointer is taken over from Form2, so both forms show the same cursor.
        Cursor = Form2.cur

        ' Index 0 of these arrays is never used; matches are numbered 1 to 4.
        Dim T(4), B(4) As Integer
        ' ps is a scratch value. It is reset to 0 before each player's match points and then
        ' reused for the team sums. Assigning text to this Decimal works only because Option
        ' Strict is off, and it converts with the nl-BE culture set above.
        Dim ps As Decimal
        Dim I As Integer

        For I = 1 To 4
            ' The names T1.dat to T4.dat are built by plain concatenation, so Form2.iniDir must
            ' already end with a path separator.
            If IO.File.Exists(Form2.iniDir & "T" & I & ".dat") Then
                Using app As New IO.StreamReader(Form2.iniDir & "T" & I & ".dat")
                    ' A missing file leaves the value at 0, which later skips the average-time
                    ' calculation. Val reads only the leading number, so an empty or non-numeric
                    ' first line also gives 0.
                    T(I) = Val(app.ReadLine)
                End Using
            End If
        Next I

        For I = 1 To 4
            If IO.File.Exists(Form2.iniDir & "B" & I & ".dat") Then
                Using app As New IO.StreamReader(Form2.iniDir & "B" & I & ".dat")
                    ' Val always reads "." as the decimal point and returns a Double. Storing it
                    ' in the Integer array rounds it with banker's rounding, so a first line of
                    ' 12.5 gives 12 and 13.5 gives 14.
                    B(I) = Val(app.ReadLine)
                End Using
            End If
        Next I

        ' In Form3 and in the T/B files, A/T belong to the white player (see Speler_Wit_ID below).
        ' opgaan(I) True means the home player had white. When it is False the values are swapped,
        ' so A and T always denote the home player from here on.
        For I = 1 To 4
            ' TotTijdT and TotTijdB are form-level arrays that the average-time steps read later.
            ' With opgaan(2) False, T2 = 900 and B2 = 1100, the home player gets 1100 and the away
            ' player 900.
            If Form2.opgaan(I) = True Then
                TotTijdT(I) = T(I)
                TotTijdB(I) = B(I)
            Else
                TotTijdT(I) = B(I)
                TotTijdB(I) = T(I)
            End If
        Next I

        ' Index 0 is cleared as well, but only messages 1 to 4 are shown.
        For I = 0 To 4
            ' Clearing first matters because a message is set only for a forfeit or from a
            ' Meldingtekst. Every other match must end with an empty entry.
            Melding(I) = ""
        Next I

        ' Only the first line of Email.dat is read. A missing file leaves KapEmail at whatever
        ' value it held before this method ran.
        If IO.File.Exists(Form2.iniDir & "Email.dat") Then
            Using app As New IO.StreamReader(Form2.iniDir & "Email.dat")
                KapEmail = app.ReadLine
            End Using
        End If

        ' An address that fails the check is dropped, so later e-mail steps see an empty string.
        If EmailAddressCheck(KapEmail) = False Then
            KapEmail = ""
        End If

        ' GetDriveSerialNumber must run before Dnr is read, because Drinf copies whatever Dnr
        ' holds after the call.
        Dialog12.GetDriveSerialNumber()
        Drinf = Dialog12.Dnr

        ' If a picture fails to load, the image already in the picture box stays. Only a message
        ' is shown. GDI+ opens the file itself, so the path gets this system's separators.
        Try
            ' The file is checked before loading. Image.FromFile keeps the file open for as long
            ' as the loaded image exists.
            If System.IO.File.Exists(Form2.UserMap & "Settings\Reclame\Reclame1.Png") = True Then
                Me.PictureBox1.Image = Image.FromFile((Form2.UserMap & "Settings\Reclame\Reclame1.Png").Replace("\"c, IO.Path.DirectorySeparatorChar))
            End If
        Catch
            ' MsgBox blocks the load until it is dismissed. The remaining pictures are still tried
            ' afterwards.
            MsgBox("Onbekende fout in Reclame1.png." & vbNewLine & "De interne afbeelding wordt geladen.")
        End Try

        Try
            ' Reclame2 and Reclame3 follow the same pattern, each in its own Try, so a bad picture
            ' does not stop the others from loading.
            If File.Exists(Form2.UserMap & "Settings\Reclame\Reclame2.Png") = True Then
                Me.PictureBox2.Image = Image.FromFile((Form2.UserMap & "Settings\Reclame\Reclame2.Png").Replace("\"c, IO.Path.DirectorySeparatorChar))
            End If
        Catch
            MsgBox("Onbekende fout in Reclame2.png." & vbNewLine & "De interne afbeelding wordt geladen.")
        End Try

        Try
            If File.Exists(Form2.UserMap & "Settings\Reclame\Reclame3.Png") = True Then
                Me.PictureBox3.Image = Image.FromFile((Form2.UserMap & "Settings\Reclame\Reclame3.Png").Replace("\"c, IO.Path.DirectorySeparatorChar))
            End If
        Catch
            MsgBox("Onbekende fout in Reclame3.png." & vbNewLine & "De interne afbeelding wordt geladen.")
        End Try

        Try
            ' PrinterSettings.dat holds two lines. A first line equal to "Kleur" turns on colour
            ' printing, and a second line equal to "Enkelvoud" turns on PrintEnkel. Both
            ' comparisons are exact and case-sensitive.
            If IO.File.Exists(Form2.UserMap & "Settings\PrinterSettings.dat") Then
                Using app As New IO.StreamReader(Form2.UserMap & "Settings\PrinterSettings.dat")
                    ' Any other first line leaves PrintUseColor unchanged rather than setting it
                    ' to False. The second line is read either way, so each setting must stay on
                    ' its own line.
                    If app.ReadLine = "Kleur" Then
                        PrintUseColor = True
                    End If
                    If app.ReadLine = "Enkelvoud" Then
                        PrintEnkel = True
                    End If
                End Using
                ' DoEvents lets pending window messages run, so the screen can repaint during this
                ' long load.
                System.Windows.Forms.Application.DoEvents()
            End If
        Catch ex As Exception
            ' On a read error both flags go back to False, even if the first line had already set
            ' one of them.
            PrintUseColor = False
            PrintEnkel = False
        End Try

        ' The header labels copy Form2's texts with a Dutch caption in front. These are the texts
        ' the printed and e-mailed sheet shows.
        Lokaal.Text = "Lokaal:  " & Form2.Lokaal.Text
        ' Only the last ten characters of Form2's date text are shown.
        Datum.Text = "Datum: " & Microsoft.VisualBasic.Right(Form2.Datum.Text, 10)
        Week.Text = "Week: " & Form2.Week.Text

        ' KVA is matched without regard to case.
        If UCase(Form2.LAfdeling.Text) = "KVA" Then
            Afdeling.Text = "KVA: " & Form2.Afdeling.Text
        Else
            Afdeling.Text = "Afdeling: " & Form2.Afdeling.Text
        End If

        ' The team captions use Form2.Thuisploeg and Form2.Bezoekers. The forfeit messages below
        ' name the teams from the same two texts.
        Thuisploeg.Text = "Thuis ploeg: " & Form2.Thuisploeg.Text
        Bezoekploeg.Text = "Bezoek ploeg: " & Form2.Bezoekers.Text

        ' Names and targets (TSP) are copied in home/away order straight from Form2, with no
        ' opgaan swap. The scores taken from Form3 below do need that swap.
        NaamSp1T.Text = Form2.SPT1.Text
        NaamSp2T.Text = Form2.SPT2.Text
        NaamSp3T.Text = Form2.SPT3.Text
        NaamSp4T.Text = Form2.SPT4.Text

        NaamSp1B.Text = Form2.SPB1.Text
        NaamSp2B.Text = Form2.SPB2.Text
        NaamSp3B.Text = Form2.SPB3.Text
        NaamSp4B.Text = Form2.SPB4.Text

        TSP1T.Text = Form2.TSPST1.Text
        TSP2T.Text = Form2.TSPST2.Text
        TSP3T.Text = Form2.TSPST3.Text
        TSP4T.Text = Form2.TSPST4.Text

        TSP1B.Text = Form2.TSPSB1.Text
        TSP2B.Text = Form2.TSPSB2.Text
        TSP3B.Text = Form2.TSPSB3.Text
        TSP4B.Text = Form2.TSPSB4.Text

        ' Val counts an empty or non-numeric target as 0 in these totals.
        TotTSPT.Text = Val(Form2.TSPST1.Text) +
            Val(Form2.TSPST2.Text) +
            Val(Form2.TSPST3.Text) +
            Val(Form2.TSPST4.Text)

        ' The Double sum becomes text under nl-BE when it is assigned to Text. Targets of 20, 25,
        ' 30 and 35 show as 110.
        TotTSPB.Text = Val(Form2.TSPSB1.Text) +
             Val(Form2.TSPSB2.Text) +
             Val(Form2.TSPSB3.Text) +
             Val(Form2.TSPSB4.Text)

        ' Form3 keeps scores per colour, with A for white. For a played match they are copied to
        ' the home (A) and away (B) labels, and both players get the same innings count,
        ' BeurtenM1. A forfeited match gets empty labels and a message instead.
        If Form2.ForfaitT(1) = False And Form2.ForfaitB(1) = False Then
            If Form2.opgaan(1) = True Then
                ' With opgaan True the home player had white, so Form3's A values go to the home
                ' labels unchanged.
                Bils1A.Text = Form3.BEHBILS1A
                Brt1A.Text = Form3.BeurtenM1
                HR1A.Text = Form3.HReeks1A
                Bils1B.Text = Form3.BEHBILS1B
                Brt1B.Text = Form3.BeurtenM1
                HR1B.Text = Form3.HReeks1B
            Else
                ' With opgaan False the white values belong to the away player, so A and B are
                ' crossed.
                Bils1A.Text = Form3.BEHBILS1B
                Brt1A.Text = Form3.BeurtenM1
                HR1A.Text = Form3.HReeks1B
                Bils1B.Text = Form3.BEHBILS1A
                Brt1B.Text = Form3.BeurtenM1
                HR1B.Text = Form3.HReeks1A
            End If
        Else
            ' The point steps below skip forfeited matches, so these empty texts are never parsed
            ' as numbers.
            Bils1A.Text = ""
            Brt1A.Text = ""
            HR1A.Text = ""
            Bils1B.Text = ""
            Brt1B.Text = ""
            HR1B.Text = ""
            ' The message names the home player, the away player, or both, depending on which side
            ' forfeited.
            If Form2.ForfaitT(1) = True Then
                If Form2.ForfaitB(1) = False Then
                    Melding(1) = "Forfait wedstrijd 1 " & NaamSp1T.Text & " (" & Form2.Thuisploeg.Text & ")"
                Else
                    Melding(1) = "Forfait wedstrijd 1 " & NaamSp1T.Text & " (" & Form2.Thuisploeg.Text & ") en " & NaamSp1B.Text & " (" & Form2.Bezoekers.Text & ")"
                End If
            Else
                If Form2.ForfaitB(1) = True Then
                    Melding(1) = "Forfait wedstrijd 1 " & NaamSp1B.Text & " (" & Form2.Bezoekers.Text & ")"
                End If
            End If
        End If

        ' Match 2 repeats the match 1 steps, using Form3's values ending in 2A/2B and BeurtenM2.
        If Form2.ForfaitT(2) = False And Form2.ForfaitB(2) = False Then
            If Form2.opgaan(2) = True Then
                Bils2A.Text = Form3.BEHBILS2A
                Brt2A.Text = Form3.BeurtenM2
                HR2A.Text = Form3.HReeks2A
                Bils2B.Text = Form3.BEHBILS2B
                Brt2B.Text = Form3.BeurtenM2
                HR2B.Text = Form3.HReeks2B
            Else
                Bils2A.Text = Form3.BEHBILS2B
                Brt2A.Text = Form3.BeurtenM2
                HR2A.Text = Form3.HReeks2B
                Bils2B.Text = Form3.BEHBILS2A
                Brt2B.Text = Form3.BeurtenM2
                HR2B.Text = Form3.HReeks2A
            End If
        Else
            Bils2A.Text = ""
            Brt2A.Text = ""
            HR2A.Text = ""
            Bils2B.Text = ""
            Brt2B.Text = ""
            HR2B.Text = ""
            If Form2.ForfaitT(2) = True Then
                If Form2.ForfaitB(2) = False Then
                    Melding(2) = "Forfait wedstrijd 2 " & NaamSp2T.Text & " (" & Form2.Thuisploeg.Text & ")"
                Else
                    Melding(2) = "Forfait wedstrijd 2 " & NaamSp2T.Text & " (" & Form2.Thuisploeg.Text & ") en " & NaamSp2B.Text & " (" & Form2.Bezoekers.Text & ")"
                End If
            Else
                If Form2.ForfaitB(2) = True Then
                    Melding(2) = "Forfait wedstrijd 2 " & NaamSp2B.Text & " (" & Form2.Bezoekers.Text & ")"
                End If
            End If
        End If

        ' Match 3 repeats the same steps with the values ending in 3A/3B and BeurtenM3.
        If Form2.ForfaitT(3) = False And Form2.ForfaitB(3) = False Then
            If Form2.opgaan(3) = True Then
                Bils3A.Text = Form3.BEHBILS3A
                Brt3A.Text = Form3.BeurtenM3
                HR3A.Text = Form3.HReeks3A
                Bils3B.Text = Form3.BEHBILS3B
                Brt3B.Text = Form3.BeurtenM3
                HR3B.Text = Form3.HReeks3B
            Else
                Bils3A.Text = Form3.BEHBILS3B
                Brt3A.Text = Form3.BeurtenM3
                HR3A.Text = Form3.HReeks3B
                Bils3B.Text = Form3.BEHBILS3A
                Brt3B.Text = Form3.BeurtenM3
                HR3B.Text = Form3.HReeks3A
            End If
        Else
            Bils3A.Text = ""
            Brt3A.Text = ""
            HR3A.Text = ""
            Bils3B.Text = ""
            Brt3B.Text = ""
            HR3B.Text = ""
            If Form2.ForfaitT(3) = True Then
                If Form2.ForfaitB(3) = False Then
                    Melding(3) = "Forfait wedstrijd 3 " & NaamSp3T.Text & " (" & Form2.Thuisploeg.Text & ")"
                Else
                    Melding(3) = "Forfait wedstrijd 3 " & NaamSp3T.Text & " (" & Form2.Thuisploeg.Text & ") en " & NaamSp3B.Text & " (" & Form2.Bezoekers.Text & ")"
                End If
            Else
                If Form2.ForfaitB(3) = True Then
                    Melding(3) = "Forfait wedstrijd 3 " & NaamSp3B.Text & " (" & Form2.Bezoekers.Text & ")"
                End If
            End If
        End If

        ' Match 4 repeats the same steps with the values ending in 4A/4B and BeurtenM4.
        If Form2.ForfaitT(4) = False And Form2.ForfaitB(4) = False Then
            If Form2.opgaan(4) = True Then
                Bils4A.Text = Form3.BEHBILS4A
                Brt4A.Text = Form3.BeurtenM4
                HR4A.Text = Form3.HReeks4A
                Bils4B.Text = Form3.BEHBILS4B
                Brt4B.Text = Form3.BeurtenM4
                HR4B.Text = Form3.HReeks4B
            Else
                Bils4A.Text = Form3.BEHBILS4B
                Brt4A.Text = Form3.BeurtenM4
                HR4A.Text = Form3.HReeks4B
                Bils4B.Text = Form3.BEHBILS4A
                Brt4B.Text = Form3.BeurtenM4
                HR4B.Text = Form3.HReeks4A
            End If
        Else
            Bils4A.Text = ""
            Brt4A.Text = ""
            HR4A.Text = ""
            Bils4B.Text = ""
            Brt4B.Text = ""
            HR4B.Text = ""
            If Form2.ForfaitT(4) = True Then
                If Form2.ForfaitB(4) = False Then
                    Melding(4) = "Forfait wedstrijd 4 " & NaamSp4T.Text & " (" & Form2.Thuisploeg.Text & ")"
                Else
                    Melding(4) = "Forfait wedstrijd 4 " & NaamSp4T.Text & " (" & Form2.Thuisploeg.Text & ") en " & NaamSp4B.Text & " (" & Form2.Bezoekers.Text & ")"
                End If
            Else
                If Form2.ForfaitB(4) = True Then
                    Melding(4) = "Forfait wedstrijd 4 " & NaamSp4B.Text & " (" & Form2.Bezoekers.Text & ")"
                End If
            End If
        End If

        ' A text from Form2.Meldingtekst replaces the message only for matches without a forfeit.
        ' Forfeit messages are never overwritten.
        For I = 1 To 4
            If Form2.ForfaitT(I) = False And Form2.ForfaitB(I) = False Then
                If Form2.Meldingtekst(I) <> "" Then Melding(I) = Form2.Meldingtekst(I)
            End If
        Next

        ' ps starts at 0 for each match. The same variable carries each player's match points in
        ' turn.
        ps = 0

        ' Only a match without a forfeit gets averages, extra points and match points. A forfeit
        ' goes to the Else at the end of this block, which sets all four point labels to the text
        ' "0".
        If Form2.ForfaitT(1) = False And Form2.ForfaitB(1) = False Then
            ' When both players reached their targets, this first branch runs and both divisors
            ' are reduced by one. Val treats an empty label as 0, so an empty score counts as
            ' equal to an empty target.
            If Val(Bils1A.Text) = Val(TSP1T.Text) And Val(Bils1B.Text) = Val(TSP1B.Text) Then
                ' Averages are only computed when a time was read (above 0). Otherwise
                ' GemTijdT/GemTijdB keep their current value.
                If TotTijdT(1) > 0 And Val(Brt1A.Text) > 0 Then
                    ' The divisor is one smaller for a player who reached the target than for one
                    ' who did not. With 1200 seconds, 20 points and 10 innings, a finisher
                    ' averages 1200 / 29 = 41.38 and a non-finisher 1200 / 30 = 40.
                    GemTijdT(1) = TotTijdT(1) / (Val(Bils1A.Text) + Val(Brt1A.Text) - 1)
                End If
                ' The away player's average follows the same rule. Brt1B equals Brt1A because both
                ' come from BeurtenM1.
                If TotTijdB(1) > 0 And Val(Brt1B.Text) > 0 Then
                    GemTijdB(1) = TotTijdB(1) / (Val(Bils1B.Text) + Val(Brt1B.Text) - 1)
                End If
            Else
                ' At least one player is short of the target here, so each player is checked
                ' separately. A player who has points and reached the target uses the reduced
                ' divisor. Anyone else divides by points plus innings. Example: 900 seconds with
                ' 12 points in 18 innings and no finish gives 900 / 30 = 30.
                If Val(Bils1B.Text) > 0 And Val(Bils1B.Text) = Val(TSP1B.Text) Then
                    ' Unlike the branch above, the innings count is not checked here. Only the
                    ' read time must be above 0.
                    If TotTijdB(1) > 0 Then
                        GemTijdB(1) = TotTijdB(1) / (Val(Bils1B.Text) + Val(Brt1B.Text) - 1)
                    End If
                Else
                    If TotTijdB(1) > 0 Then
                        GemTijdB(1) = TotTijdB(1) / (Val(Bils1B.Text) + Val(Brt1B.Text))
                    End If
                End If
                ' The home player gets the same two-way test. The order of the two blocks does not
                ' matter, because each one writes only its own average.
                If Val(Bils1A.Text) > 0 And Val(Bils1A.Text) = Val(TSP1T.Text) Then
                    If TotTijdT(1) > 0 Then
                        GemTijdT(1) = TotTijdT(1) / (Val(Bils1A.Text) + Val(Brt1A.Text) - 1)
                    End If
                Else
                    If TotTijdT(1) > 0 Then
                        GemTijdT(1) = TotTijdT(1) / (Val(Bils1A.Text) + Val(Brt1A.Text))
                    End If
                End If
            End If

            ' A player short of the target hands the extra point to the opponent.
            If Val(Bils1A.Text) < Val(TSP1T.Text) Then
                ExPnt1A.Text = "0"
                ExPnt1B.Text = "1"
                ' WinB and WinT are only ever set to True here and are never cleared in this
                ' method.
                WinB(1) = True
            End If

            ' When both players are short, this check runs after the one above. The split then
            ' ends as 1 for home and 0 for away, and both WinB(1) and WinT(1) are set.
            If Val(Bils1B.Text) < Val(TSP1B.Text) Then
                ExPnt1A.Text = "1"
                ExPnt1B.Text = "0"
                WinT(1) = True
            End If

            ' When both reached their targets, this check runs last and replaces any earlier split
            ' with 0.5 each.
            If Val(Bils1A.Text) = Val(TSP1T.Text) And Val(Bils1B.Text) = Val(TSP1B.Text) Then
                ExPnt1A.Text = "0,5"
                ExPnt1B.Text = "0,5"
            End If

            ' Match points are 6 times the share of the target reached plus an innings term
            ' measured against 30. A player who reaches the target gets 0.2 per inning under 30.
            ' One who does not gets 0.1 per inning under 30. Anyone over 30 innings loses 0.2 per
            ' extra inning. Examples: 40/40 in 25 innings gives 6 + 1.0 = 7.00. 30/40 in 20
            ' innings gives 4.5 + 1.0 = 5.50. 20/40 in 35 innings gives 3 - 1.0 = 2.00.
            If Val(Bils1A.Text) = Val(TSP1T.Text) Then
                ' Brt1A and Brt1B both come from BeurtenM1, so both players are scored against the
                ' same number of innings.
                ps = 6 * (Val(Bils1A.Text) / Val(TSP1T.Text)) + ((30 - Val(Brt1A.Text)) * 0.2)
            Else
                ' For a player short of the target, exactly 30 innings gives an innings term of 0
                ' under either rate. The <= 30 test therefore only decides that innings under 30
                ' earn 0.1 each.
                If Val(Brt1A.Text) <= 30 Then
                    ps = 6 * (Val(Bils1A.Text) / Val(TSP1T.Text)) + ((30 - Val(Brt1A.Text)) * 0.1)
                Else
                    ' Above 30 innings the 0.2 rate applies even to a player who did not finish.
                    ' For example, 25/40 in 32 innings gives 3.75 - 0.4 = 3.35.
                    ps = 6 * (Val(Bils1A.Text) / Val(TSP1T.Text)) + ((30 - Val(Brt1A.Text)) * 0.2)
                End If
            End If

            ' Negative results are floored at 0. For example, 5/40 in 40 innings gives 0.75 - 2.0
            ' = -1.25, which becomes 0.
            If ps < 0 Then ps = 0
            ' Rounding happens in two steps: to three decimals here, then to two through the N2
            ' text on the next line. The text is converted back to Decimal using nl-BE rules. For
            ' example, 5.4449 becomes 5.445 here and then 5.45.
            ps = Math.Round((ps), 3)
            ' The implicit conversion back from text uses nl-BE, the same culture ToString used,
            ' so "5,45" comes back as 5.45.
            ps = ps.ToString("N2")

            ' A player with no points gets 0 match points even when the innings term is positive.
            ' For example, 0 points in 10 innings would otherwise give 2.00.
            If Val(Bils1A.Text) = 0 Then ps = 0
            ' Negatives were already floored, so ps is either 0 or positive here. A value of 0
            ' gets the fixed "0.00" text.
            If ps > 0 Then
                ' Str puts a leading space before positive numbers. CDec ignores it once the point
                ' has been replaced by a comma.
                Pnt1A.Text = Str(ps)
            Else
                ' The Replace steps below turn this "0.00" into "0,00" before CDec reads it.
                Pnt1A.Text = "0.00"
            End If

            ' The away player's points are computed the same way, starting from a reset ps.
            ps = 0

            ' The comparison is written target-first here, but it tests the same equality as for
            ' the home player.
            If Val(TSP1B.Text) = Val(Bils1B.Text) Then
                ps = 6 * (Val(Bils1B.Text) / Val(TSP1B.Text)) + ((30 - Val(Brt1B.Text)) * 0.2)
            Else
                If Val(Brt1B.Text) <= 30 Then
                    ps = 6 * (Val(Bils1B.Text) / Val(TSP1B.Text)) + ((30 - Val(Brt1B.Text)) * 0.1)
                Else
                    ps = 6 * (Val(Bils1B.Text) / Val(TSP1B.Text)) + ((30 - Val(Brt1B.Text)) * 0.2)
                End If
            End If

            If ps < 0 Then ps = 0
            ps = Math.Round((ps), 3)
            ps = ps.ToString("N2")

            ' As for the home player, zero points always gives 0 match points, whatever the
            ' innings term.
            If Val(Bils1B.Text) = 0 Then ps = 0
            If ps > 0 Then
                Pnt1B.Text = Str(ps)
            Else
                Pnt1B.Text = "0.00"
            End If
        Else
            ' A forfeited match gets "0" instead of empty text so the CDec totals below can still
            ' parse it. The labels are blanked only after the totals are computed.
            Pnt1A.Text = "0"
            Pnt1B.Text = "0"
            ExPnt1A.Text = "0"
            ExPnt1B.Text = "0"
        End If

        ' Match 2 uses the same rules for averages, extra points and match points as match 1. Only
        ' the index and the labels ending in 2A/2B change.
        If Form2.ForfaitT(2) = False And Form2.ForfaitB(2) = False Then

            If Val(Bils2A.Text) = Val(TSP2T.Text) And Val(Bils2B.Text) = Val(TSP2B.Text) Then
                If TotTijdT(2) > 0 And Val(Brt2A.Text) > 0 Then
                    GemTijdT(2) = TotTijdT(2) / (Val(Bils2A.Text) + Val(Brt2A.Text) - 1)
                End If
                If TotTijdB(2) > 0 And Val(Brt2B.Text) > 0 Then
                    GemTijdB(2) = TotTijdB(2) / (Val(Bils2B.Text) + Val(Brt2B.Text) - 1)
                End If
            Else
                If Val(Bils2B.Text) > 0 And Val(Bils2B.Text) = Val(TSP2B.Text) Then
                    If TotTijdB(2) > 0 Then
                        GemTijdB(2) = TotTijdB(2) / (Val(Bils2B.Text) + Val(Brt2B.Text) - 1)
                    End If
                Else
                    If TotTijdB(2) > 0 Then
                        GemTijdB(2) = TotTijdB(2) / (Val(Bils2B.Text) + Val(Brt2B.Text))
                    End If
                End If
                If Val(Bils2A.Text) > 0 And Val(Bils2A.Text) = Val(TSP2T.Text) Then
                    If TotTijdT(2) > 0 Then
                        GemTijdT(2) = TotTijdT(2) / (Val(Bils2A.Text) + Val(Brt2A.Text) - 1)
                    End If
                Else
                    If TotTijdT(2) > 0 Then
                        GemTijdT(2) = TotTijdT(2) / (Val(Bils2A.Text) + Val(Brt2A.Text))
                    End If
                End If
            End If

            ' Example: home 18/20 and away 25/25 gives home 0 and away 1, and WinB(2) becomes
            ' True.
            If Val(Bils2A.Text) < Val(TSP2T.Text) Then
                ExPnt2A.Text = "0"
                ExPnt2B.Text = "1"
                WinB(2) = True
            End If

            If Val(Bils2B.Text) < Val(TSP2B.Text) Then
                ExPnt2A.Text = "1"
                ExPnt2B.Text = "0"
                WinT(2) = True
            End If
            If Val(Bils2A.Text) = Val(TSP2T.Text) And Val(Bils2B.Text) = Val(TSP2B.Text) Then
                ExPnt2A.Text = "0,5"
                ExPnt2B.Text = "0,5"
            End If

            ps = 0
            If Val(Bils2A.Text) = Val(TSP2T.Text) Then
                ps = 6 * (Val(Bils2A.Text) / Val(TSP2T.Text)) + ((30 - Val(Brt2A.Text)) * 0.2)
            Else
                If Val(Brt2A.Text) <= 30 Then
                    ps = 6 * (Val(Bils2A.Text) / Val(TSP2T.Text)) + ((30 - Val(Brt2A.Text)) * 0.1)
                Else
                    ps = 6 * (Val(Bils2A.Text) / Val(TSP2T.Text)) + ((30 - Val(Brt2A.Text)) * 0.2)
                End If
            End If

            If ps < 0 Then ps = 0
            ps = Math.Round((ps), 3)
            ps = ps.ToString("N2")

            If Val(Bils2A.Text) = 0 Then ps = 0
            If ps > 0 Then
                Pnt2A.Text = Str(ps)
            Else
                Pnt2A.Text = "0.00"
            End If

            ps = 0

            If Val(TSP2B.Text) = Val(Bils2B.Text) Then
                ps = 6 * (Val(Bils2B.Text) / Val(TSP2B.Text)) + ((30 - Val(Brt2B.Text)) * 0.2)
            Else
                If Val(Brt2B.Text) <= 30 Then
                    ps = 6 * (Val(Bils2B.Text) / Val(TSP2B.Text)) + ((30 - Val(Brt2B.Text)) * 0.1)
                Else
                    ps = 6 * (Val(Bils2B.Text) / Val(TSP2B.Text)) + ((30 - Val(Brt2B.Text)) * 0.2)
                End If
            End If

            If ps < 0 Then ps = 0
            ps = Math.Round((ps), 3)
            ps = ps.ToString("N2")

            If Val(Bils2B.Text) = 0 Then ps = 0
            If ps > 0 Then
                Pnt2B.Text = Str(ps)
            Else
                Pnt2B.Text = "0.00"
            End If
        Else
            Pnt2A.Text = "0"
            Pnt2B.Text = "0"
            ExPnt2A.Text = "0"
            ExPnt2B.Text = "0"
        End If

        ' Match 3 follows the match 1 rules with the labels ending in 3A/3B and index 3.
        If Form2.ForfaitT(3) = False And Form2.ForfaitB(3) = False Then

            If Val(Bils3A.Text) = Val(TSP3T.Text) And Val(Bils3B.Text) = Val(TSP3B.Text) Then
                If TotTijdT(3) > 0 And Val(Brt3A.Text) > 0 Then
                    GemTijdT(3) = TotTijdT(3) / (Val(Bils3A.Text) + Val(Brt3A.Text) - 1)
                End If
                If TotTijdB(3) > 0 And Val(Brt3B.Text) > 0 Then
                    GemTijdB(3) = TotTijdB(3) / (Val(Bils3B.Text) + Val(Brt3B.Text) - 1)
                End If
            Else
                If Val(Bils3B.Text) > 0 And Val(Bils3B.Text) = Val(TSP3B.Text) Then
                    If TotTijdB(3) > 0 Then
                        GemTijdB(3) = TotTijdB(3) / (Val(Bils3B.Text) + Val(Brt3B.Text) - 1)
                    End If
                Else
                    If TotTijdB(3) > 0 Then
                        GemTijdB(3) = TotTijdB(3) / (Val(Bils3B.Text) + Val(Brt3B.Text))
                    End If
                End If
                If Val(Bils3A.Text) > 0 And Val(Bils3A.Text) = Val(TSP3T.Text) Then
                    If TotTijdT(3) > 0 Then
                        GemTijdT(3) = TotTijdT(3) / (Val(Bils3A.Text) + Val(Brt3A.Text) - 1)
                    End If
                Else
                    If TotTijdT(3) > 0 Then
                        GemTijdT(3) = TotTijdT(3) / (Val(Bils3A.Text) + Val(Brt3A.Text))
                    End If
                End If
            End If
            If Val(Bils3A.Text) < Val(TSP3T.Text) Then
                ExPnt3A.Text = "0"
                ExPnt3B.Text = "1"
                WinB(3) = True
            End If
            If Val(Bils3B.Text) < Val(TSP3B.Text) Then
                ExPnt3A.Text = "1"
                ExPnt3B.Text = "0"
                WinT(3) = True
            End If
            If Val(Bils3A.Text) = Val(TSP3T.Text) And Val(Bils3B.Text) = Val(TSP3B.Text) Then
                ExPnt3A.Text = "0,5"
                ExPnt3B.Text = "0,5"
            End If

            ps = 0

            If Val(Bils3A.Text) = Val(TSP3T.Text) Then
                ps = 6 * (Val(Bils3A.Text) / Val(TSP3T.Text)) + ((30 - Val(Brt3A.Text)) * 0.2)
            Else
                If Val(Brt3A.Text) <= 30 Then
                    ps = 6 * (Val(Bils3A.Text) / Val(TSP3T.Text)) + ((30 - Val(Brt3A.Text)) * 0.1)
                Else
                    ps = 6 * (Val(Bils3A.Text) / Val(TSP3T.Text)) + ((30 - Val(Brt3A.Text)) * 0.2)
                End If
            End If

            If ps < 0 Then ps = 0
            ps = Math.Round((ps), 3)
            ps = ps.ToString("N2")
            If Val(Bils3A.Text) = 0 Then ps = 0
            If ps > 0 Then
                Pnt3A.Text = Str(ps)
            Else
                Pnt3A.Text = "0.00"
            End If

            ps = 0

            If Val(TSP3B.Text) = Val(Bils3B.Text) Then
                ps = 6 * (Val(Bils3B.Text) / Val(TSP3B.Text)) + ((30 - Val(Brt3B.Text)) * 0.2)
            Else
                If Val(Brt3B.Text) <= 30 Then
                    ps = 6 * (Val(Bils3B.Text) / Val(TSP3B.Text)) + ((30 - Val(Brt3B.Text)) * 0.1)
                Else
                    ps = 6 * (Val(Bils3B.Text) / Val(TSP3B.Text)) + ((30 - Val(Brt3B.Text)) * 0.2)
                End If
            End If

            If ps < 0 Then ps = 0
            ps = Math.Round((ps), 3)
            ps = ps.ToString("N2")

            If Val(Bils3B.Text) = 0 Then ps = 0
            If ps > 0 Then
                Pnt3B.Text = Str(ps)
            Else
                Pnt3B.Text = "0.00"
            End If
        Else
            Pnt3A.Text = "0"
            Pnt3B.Text = "0"
            ExPnt3A.Text = "0"
            ExPnt3B.Text = "0"
        End If

        ' Match 4 follows the same rules. Its match-point steps below are indented at the outer
        ' level but still sit inside this If. The Else further down, with the forfeit zeros,
        ' belongs to this test.
        If Form2.ForfaitT(4) = False And Form2.ForfaitB(4) = False Then

            If Val(Bils4A.Text) = Val(TSP4T.Text) And Val(Bils4B.Text) = Val(TSP4B.Text) Then
                If TotTijdT(4) > 0 And Val(Brt4A.Text) > 0 Then
                    GemTijdT(4) = TotTijdT(4) / (Val(Bils4A.Text) + Val(Brt4A.Text) - 1)
                End If
                If TotTijdB(4) > 0 And Val(Brt4B.Text) > 0 Then
                    GemTijdB(4) = TotTijdB(4) / (Val(Bils4B.Text) + Val(Brt4B.Text) - 1)
                End If
            Else
                If Val(Bils4B.Text) > 0 And Val(Bils4B.Text) = Val(TSP4B.Text) Then
                    If TotTijdB(4) > 0 Then
                        GemTijdB(4) = TotTijdB(4) / (Val(Bils4B.Text) + Val(Brt4B.Text) - 1)
                    End If
                Else
                    If TotTijdB(4) > 0 Then
                        GemTijdB(4) = TotTijdB(4) / (Val(Bils4B.Text) + Val(Brt4B.Text))
                    End If
                End If
                If Val(Bils4A.Text) > 0 And Val(Bils4A.Text) = Val(TSP4T.Text) Then
                    If TotTijdT(4) > 0 Then
                        GemTijdT(4) = TotTijdT(4) / (Val(Bils4A.Text) + Val(Brt4A.Text) - 1)
                    End If
                Else
                    If TotTijdT(4) > 0 Then
                        GemTijdT(4) = TotTijdT(4) / (Val(Bils4A.Text) + Val(Brt4A.Text))
                    End If
                End If
            End If

            If Val(Bils4A.Text) < Val(TSP4T.Text) Then
                ExPnt4A.Text = "0"
                ExPnt4B.Text = "1"
                WinB(4) = True
            End If
            If Val(Bils4B.Text) < Val(TSP4B.Text) Then
                ExPnt4A.Text = "1"
                ExPnt4B.Text = "0"
                WinT(4) = True
            End If
            If Val(Bils4A.Text) = Val(TSP4T.Text) And Val(Bils4B.Text) = Val(TSP4B.Text) Then
                ExPnt4A.Text = "0,5"
                ExPnt4B.Text = "0,5"
            End If

        ' This is still inside the match 4 If. ps is reset here for the home player's match
        ' points.
        ps = 0

        If Val(Bils4A.Text) = Val(TSP4T.Text) Then
            ps = 6 * (Val(Bils4A.Text) / Val(TSP4T.Text)) + ((30 - Val(Brt4A.Text)) * 0.2)
        Else
            If Val(Brt4A.Text) <= 30 Then
                ps = 6 * (Val(Bils4A.Text) / Val(TSP4T.Text)) + ((30 - Val(Brt4A.Text)) * 0.1)
            Else
                ps = 6 * (Val(Bils4A.Text) / Val(TSP4T.Text)) + ((30 - Val(Brt4A.Text)) * 0.2)
            End If
        End If

        If ps < 0 Then ps = 0
        ps = Math.Round((ps), 3)
        ps = ps.ToString("N2")
        If Val(Bils4A.Text) = 0 Then ps = 0
        If ps > 0 Then
            Pnt4A.Text = Str(ps)
        Else
            Pnt4A.Text = "0.00"
        End If

        ps = 0

        If Val(TSP4B.Text) = Val(Bils4B.Text) Then
            ps = 6 * (Val(Bils4B.Text) / Val(TSP4B.Text)) + ((30 - Val(Brt4B.Text)) * 0.2)
        Else
            If Val(Brt4B.Text) <= 30 Then
                ps = 6 * (Val(Bils4B.Text) / Val(TSP4B.Text)) + ((30 - Val(Brt4B.Text)) * 0.1)
            Else
                ps = 6 * (Val(Bils4B.Text) / Val(TSP4B.Text)) + ((30 - Val(Brt4B.Text)) * 0.2)
            End If
        End If

        If ps < 0 Then ps = 0
        ps = Math.Round((ps), 3)
        ps = ps.ToString("N2")

        If Val(Bils4B.Text) = 0 Then ps = 0
        If ps > 0 Then
            Pnt4B.Text = Str(ps)
        Else
            Pnt4B.Text = "0.00"
        End If
        Else
            ' This is the forfeit branch of the match 4 forfeit test, not of the score comparison
            ' just above it.
            Pnt4A.Text = "0"
            Pnt4B.Text = "0"
            ExPnt4A.Text = "0"
            ExPnt4B.Text = "0"
        End If

        ' Str() always writes "." as the decimal point. Under nl-BE, CDec reads "." as a group
        ' separator, so " 7.5" would parse as 75. These replacements must stay before the CDec
        ' calls.
        Pnt1A.Text = Pnt1A.Text.Replace(".", ",")
        Pnt1B.Text = Pnt1B.Text.Replace(".", ",")
        Pnt2A.Text = Pnt2A.Text.Replace(".", ",")
        Pnt2B.Text = Pnt2B.Text.Replace(".", ",")
        Pnt3A.Text = Pnt3A.Text.Replace(".", ",")
        Pnt3B.Text = Pnt3B.Text.Replace(".", ",")
        Pnt4A.Text = Pnt4A.Text.Replace(".", ",")
        Pnt4B.Text = Pnt4B.Text.Replace(".", ",")

        ' CDec reads the text with nl-BE rules. " 5,45" gives 5.45 because the leading space is
        ' ignored, "0" gives 0 and "0,00" gives 0.
        Dim Pa1 As Decimal = CDec(Pnt1A.Text)
        Dim Pa2 As Decimal = CDec(Pnt2A.Text)
        Dim Pa3 As Decimal = CDec(Pnt3A.Text)
        Dim Pa4 As Decimal = CDec(Pnt4A.Text)
        Dim Pb1 As Decimal = CDec(Pnt1B.Text)
        Dim Pb2 As Decimal = CDec(Pnt2B.Text)
        Dim Pb3 As Decimal = CDec(Pnt3B.Text)
        Dim Pb4 As Decimal = CDec(Pnt4B.Text)
        ' The extra-point labels hold "0", "1" or "0,5" from the split steps. Under nl-BE, "0,5"
        ' parses as 0.5.
        Dim EPa1 As Decimal = CDec(ExPnt1A.Text)
        Dim EPa2 As Decimal = CDec(ExPnt2A.Text)
        Dim EPa3 As Decimal = CDec(ExPnt3A.Text)
        Dim EPa4 As Decimal = CDec(ExPnt4A.Text)
        Dim EPb1 As Decimal = CDec(ExPnt1B.Text)
        Dim EPb2 As Decimal = CDec(ExPnt2B.Text)
        Dim EPb3 As Decimal = CDec(ExPnt3B.Text)
        Dim EPb4 As Decimal = CDec(ExPnt4B.Text)

        ' Assigning the Decimal sum to Text formats it with nl-BE. Extra points of 1 + 0,5 + 0 + 1
        ' show as "2,5".
        ExPntA.Text = EPa1 + EPa2 + EPa3 + EPa4
        ExPntB.Text = EPb1 + EPb2 + EPb3 + EPb4

        ' The four match points are added as Decimals, so 5.45 + 3.35 gives exactly 8.80 with no
        ' binary rounding.
        TotPntA.Text = Pa1 + Pa2 + Pa3 + Pa4
        TotPntB.Text = Pb1 + Pb2 + Pb3 + Pb4

        ' ExPntA.Text is read back as a Decimal using nl-BE rules, so it must still hold a comma
        ' decimal at this point.
        ps = ExPntA.Text
        ' Adding a String to a Decimal makes VB convert the text with the current culture first.
        ' With ExPntA "2,5" and TotPntA "15,8", the result is 18.3.
        ps = ps + TotPntA.Text
        ' The sum goes back to text under nl-BE, so TotPntPlusExtrA holds a comma decimal. The
        ' padding steps below rely on that comma.
        TotPntPlusExtrA.Text = ps

        ps = ExPntB.Text
        ps = ps + TotPntB.Text
        TotPntPlusExtrB.Text = ps

        ' These replacements turn any point in the extra-point and total texts into a comma, so
        ' the sheet shows one decimal separator throughout.
        ExPnt1A.Text = ExPnt1A.Text.Replace(".", ",")
        ExPnt2A.Text = ExPnt2A.Text.Replace(".", ",")
        ExPnt3A.Text = ExPnt3A.Text.Replace(".", ",")
        ExPnt4A.Text = ExPnt4A.Text.Replace(".", ",")
        ExPnt1B.Text = ExPnt1B.Text.Replace(".", ",")
        ExPnt2B.Text = ExPnt2B.Text.Replace(".", ",")
        ExPnt3B.Text = ExPnt3B.Text.Replace(".", ",")
        ExPnt4B.Text = ExPnt4B.Text.Replace(".", ",")
        ExPntA.Text = ExPntA.Text.Replace(".", ",")
        ExPntB.Text = ExPntB.Text.Replace(".", ",")
        TotPntA.Text = TotPntA.Text.Replace(".", ",")
        TotPntB.Text = TotPntB.Text.Replace(".", ",")
        TotPntPlusExtrA.Text = TotPntPlusExtrA.Text.Replace(".", ",")
        TotPntPlusExtrB.Text = TotPntPlusExtrB.Text.Replace(".", ",")

        ' These steps pad the totals to two decimals: "7" becomes "7,00", "7,5" becomes "7,50" and
        ' "12,5" becomes "12,50". Only totals with one or two integer digits get the one-digit
        ' padding.
        If InStr(TotPntPlusExtrA.Text, ",") = 0 Then
            TotPntPlusExtrA.Text = TotPntPlusExtrA.Text & ",00"
        End If

        ' Index 1 is the second character. A one-digit total with one decimal, such as "7,5", gets
        ' a trailing 0.
        If TotPntPlusExtrA.Text(1) = "," And TotPntPlusExtrA.Text.Length = 3 Then
            TotPntPlusExtrA.Text = TotPntPlusExtrA.Text & "0"
        End If

        ' A three-character text with the comma in third place, such as "12,", gets "00" appended.
        If TotPntPlusExtrA.Text(2) = "," And TotPntPlusExtrA.Text.Length = 3 Then
            TotPntPlusExtrA.Text = TotPntPlusExtrA.Text & "00"
        End If

        If TotPntPlusExtrA.Text(2) = "," And TotPntPlusExtrA.Text.Length = 4 Then
            TotPntPlusExtrA.Text = TotPntPlusExtrA.Text & "0"
        End If

        ' The away totals are padded by the same four steps.
        If InStr(TotPntPlusExtrB.Text, ",") = 0 Then
            TotPntPlusExtrB.Text = TotPntPlusExtrB.Text & ",00"
        End If

        If TotPntPlusExtrB.Text(1) = "," And TotPntPlusExtrB.Text.Length = 3 Then
            TotPntPlusExtrB.Text = TotPntPlusExtrB.Text & "0"
        End If

        If TotPntPlusExtrB.Text(2) = "," And TotPntPlusExtrB.Text.Length = 3 Then
            TotPntPlusExtrB.Text = TotPntPlusExtrB.Text & "00"
        End If

        If TotPntPlusExtrB.Text(2) = "," And TotPntPlusExtrB.Text.Length = 4 Then
            TotPntPlusExtrB.Text = TotPntPlusExtrB.Text & "0"
        End If

        ' Tekst.txt supplies the two footer lines. The first two lines of the file are skipped,
        ' and lines three and four become LText1 and LText2. A shorter file leaves the missing
        ' labels empty.
        If IO.File.Exists(Form2.UserMap & "Settings\Tekst.txt") Then
            Try
                Using app As New IO.StreamReader(Form2.UserMap & "Settings\Tekst.txt")
                    app.ReadLine()
                    app.ReadLine()
                    LText1.Text = app.ReadLine()
                    LText2.Text = app.ReadLine()
                End Using

                System.Windows.Forms.Application.DoEvents()

            Catch
                ' This message appears only on a read error. Anything read before the error stays
                ' in the labels.
                MsgBox("Bestand " & Form2.UserMap & "Settings\Tekst.txt bevat onleesbare tekens")
            End Try
        Else
            ' Without Tekst.txt, the two footer lines fall back to these fixed texts.
            LText1.Text = "Uitslag door te sturen naar de postbus van ZALDEREN."
            LText2.Text = "Dit ten laatste de dag nadien voor 13,00 uur. Voor ploegen die zaterdagnamiddag spelen moet dit voor 19,00 uur."
        End If

        ' Xpr records whether any of the four matches was forfeited.
        Dim Xpr As Boolean = False

        ' Any forfeit blanks that match's point labels. Through Xpr, it also blanks all team
        ' totals, so no partial team score is shown.
        If Form2.ForfaitT(1) = True Or Form2.ForfaitB(1) = True Then
            Pnt1A.Text = ""
            Pnt1B.Text = ""
            ExPnt1A.Text = ""
            ExPnt1B.Text = ""
            Xpr = True
        End If

        If Form2.ForfaitT(2) = True Or Form2.ForfaitB(2) = True Then
            Pnt2A.Text = ""
            Pnt2B.Text = ""
            ExPnt2A.Text = ""
            ExPnt2B.Text = ""
            Xpr = True
        End If

        If Form2.ForfaitT(3) = True Or Form2.ForfaitB(3) = True Then
            Pnt3A.Text = ""
            Pnt3B.Text = ""
            ExPnt3A.Text = ""
            ExPnt3B.Text = ""
            Xpr = True
        End If

        If Form2.ForfaitT(4) = True Or Form2.ForfaitB(4) = True Then
            Pnt4A.Text = ""
            Pnt4B.Text = ""
            ExPnt4A.Text = ""
            ExPnt4B.Text = ""
            Xpr = True
        End If

        If Xpr = True Then
            TotPntA.Text = ""
            TotPntB.Text = ""
            TotPntPlusExtrA.Text = ""
            TotPntPlusExtrB.Text = ""
            ExPntA.Text = ""
            ExPntB.Text = ""
        End If
        ' Button4's colour is saved in bColor before PrintKeuzesTonen runs further down.
        bColor = Button4.BackColor
        System.Windows.Forms.Application.DoEvents()

        ' The file is named after WedstrijdID and written to Form2.iniDir.
        JsonfileName = Form2.WedstrijdID & ".Json"
        JSonFileUit = Form2.iniDir & Form2.WedstrijdID & ".Json"
        ' The JSON text starts empty, so the file holds nothing unless the block below fills it.
        UitgaandeJson = ""

        System.Windows.Forms.Application.DoEvents()

        ' Without a positive WedstrijdID the JSON stays empty, but the file below is still
        ' written, and an existing file with that name is overwritten.
        If Form2.WedstrijdID > 0 Then
            ' The root object holds the meeting ID, both team IDs and a Wedstrijden array with one
            ' object per match, in the order 1 to 4.
            UitgaandeJson &= "{"
            ' IDs and numbers are inserted as text without quotes, so they must hold plain numbers
            ' for the result to parse as JSON.
            UitgaandeJson &= ("""Scorebord"": ""Remi"",")
            UitgaandeJson &= ("""Ontmoeting_ID"": " & Form2.WedstrijdID & ",")
            UitgaandeJson &= ("""ThuisPloeg_ID"": " & Form2.ThuisPloegID & ",")
            UitgaandeJson &= ("""UitPloeg_ID"": " & Form2.UitPloegID & ",")
            UitgaandeJson &= ("""Wedstrijden"": [{")

            ' "&" joins text here, it does not add. A WedstrijdID of 1234 gives Wedstrijd_ID
            ' 12341, and match 4 gives 12344.
            UitgaandeJson &= ("""Wedstrijd_ID"": " & Form2.WedstrijdID & 1 & ",")
            ' Within each match object the home fields (Speler_Thuis_*) come first. Then comes
            ' BRT, once per match, followed by the away fields and the two colour scoresheets.
            UitgaandeJson &= ("""Speler_Thuis_ID"": " & Form2.SpelersThuisID(1) & ",")
            ' TSP, GSP, HR and BRT texts are inserted as they are. They must hold plain numbers
            ' for the file to be valid JSON.
            UitgaandeJson &= ("""Speler_Thuis_TSP"": " & TSP1T.Text & ",")
            ' For forfeits, GSP, HR and BRT are sent as 0, and FF marks the side that forfeited.
            If Form2.ForfaitT(1) = False And Form2.ForfaitB(1) = False Then
                UitgaandeJson &= ("""Speler_Thuis_GSP"": " & Bils1A.Text & ",")
                UitgaandeJson &= ("""Speler_Thuis_HR"": " & HR1A.Text & ",")
            Else
                UitgaandeJson &= ("""Speler_Thuis_GSP"": 0,")
                UitgaandeJson &= ("""Speler_Thuis_HR"": 0,")
            End If

            ' FF is 1 only for a side that forfeited. A double forfeit gives 1 on both sides.
            If Form2.ForfaitT(1) = True Then
                UitgaandeJson &= ("""Speler_Thuis_FF"": " & 1 & ",")
            Else
                UitgaandeJson &= ("""Speler_Thuis_FF"": " & 0 & ",")
            End If

            ' AST is the average time computed above. For a forfeit, or when no time file existed,
            ' this method does not set GemTijdT(1), so the value it already held is written.
            UitgaandeJson &= ("""Speler_Thuis_AST"": " & GemTijdT(1) & ",")
            If Form2.ForfaitT(1) = False And Form2.ForfaitB(1) = False Then
                ' BRT appears once per match because both players share BeurtenM1.
                UitgaandeJson &= ("""BRT"": " & Brt1A.Text & ",")
            Else
                UitgaandeJson &= ("""BRT"": 0,")
            End If

            UitgaandeJson &= ("""Speler_Uit_ID"": " & Form2.SpelersUitID(1) & ",")
            UitgaandeJson &= ("""Speler_Uit_TSP"": " & TSP1B.Text & ",")
            If Form2.ForfaitT(1) = False And Form2.ForfaitB(1) = False Then
                UitgaandeJson &= ("""Speler_Uit_GSP"": " & Bils1B.Text & ",")
                UitgaandeJson &= ("""Speler_Uit_HR"": " & HR1B.Text & ",")
            Else
                UitgaandeJson &= ("""Speler_Uit_GSP"": 0,")
                UitgaandeJson &= ("""Speler_Uit_HR"": 0,")
            End If

            ' The away FF depends only on ForfaitB(1).
            If Form2.ForfaitB(1) = True Then
                UitgaandeJson &= ("""Speler_Uit_FF"": 1,")
            Else
                UitgaandeJson &= ("""Speler_Uit_FF"": 0,")
            End If

            UitgaandeJson &= ("""Speler_Uit_AST"": " & GemTijdB(1) & ",")
            If Form2.ForfaitT(1) = False And Form2.ForfaitB(1) = False Then
                ' Wit goes to the home player when opgaan is True, otherwise to the away player.
                ' Geel always gets the other one.
                If Form2.opgaan(1) = True Then
                    UitgaandeJson &= ("""Speler_Wit_ID"": " & Form2.SpelersThuisID(1) & ",")
                Else
                    UitgaandeJson &= ("""Speler_Wit_ID"": " & Form2.SpelersUitID(1) & ",")
                End If
                ' Example: with Lnummer1 = 3 and GemPunten1A values 2, 5 and 9, this writes
                ' [2,5,9].
                UitgaandeJson &= ("""Speler_Wit_Scoresheet"": [")
                ' The scoresheet lists entries 1 to Lnummer1. The last entry is written after the
                ' loop so it has no trailing comma. This needs Lnummer1 of at least 1, and with
                ' exactly 1 the loop does not run.
                For J As Integer = 1 To Form3.Lnummer1 - 1
                    UitgaandeJson &= (Form3.GemPunten1A(J) & ",")
                Next
                UitgaandeJson &= (Form3.GemPunten1A(Form3.Lnummer1) & "],")

                If Form2.opgaan(1) = True Then
                    UitgaandeJson &= ("""Speler_Geel_ID"": " & Form2.SpelersUitID(1) & ",")
                Else
                    UitgaandeJson &= ("""Speler_Geel_ID"": " & Form2.SpelersThuisID(1) & ",")
                End If
                ' The yellow scoresheet uses GemPunten1B with the same Lnummer1, so both sheets
                ' have the same length.
                UitgaandeJson &= ("""Speler_Geel_Scoresheet"": [")
                For J As Integer = 1 To Form3.Lnummer1 - 1
                    UitgaandeJson &= (Form3.GemPunten1B(J) & ",")
                Next
                UitgaandeJson &= (Form3.GemPunten1B(Form3.Lnummer1) & "]")
            Else
                ' For a forfeit, the home player is listed as Wit and the away player as Geel,
                ' each with a placeholder scoresheet of one 0.
                UitgaandeJson &= ("""Speler_Wit_ID"": " & Form2.SpelersThuisID(1) & ",")
                ' A forfeit writes a fixed array with one element in place of the real scoresheet.
                UitgaandeJson &= ("""Speler_Wit_Scoresheet"": [ 0],")
                UitgaandeJson &= ("""Speler_Geel_ID"": " & Form2.SpelersUitID(1) & ",")
                UitgaandeJson &= ("""Speler_Geel_Scoresheet"": [ 0]")
            End If
            ' "},{" closes one match object and opens the next. After match 4, "}]}" closes the
            ' array and the root object.
            UitgaandeJson &= ("},{")

            ' Match 2 is written with the same field order as match 1, and its ID ends in 2.
            UitgaandeJson &= ("""Wedstrijd_ID"": " & Form2.WedstrijdID & 2 & ",")
            UitgaandeJson &= ("""Speler_Thuis_ID"": " & Form2.SpelersThuisID(2) & ",")
            UitgaandeJson &= ("""Speler_Thuis_TSP"": " & TSP2T.Text & ",")
            If Form2.ForfaitT(2) = False And Form2.ForfaitB(2) = False Then
                UitgaandeJson &= ("""Speler_Thuis_GSP"": " & Bils2A.Text & ",")
                UitgaandeJson &= ("""Speler_Thuis_HR"": " & HR2A.Text & ",")
            Else
                UitgaandeJson &= ("""Speler_Thuis_GSP"": 0,")
                UitgaandeJson &= ("""Speler_Thuis_HR"": 0,")
            End If

            If Form2.ForfaitT(2) = True Then
                UitgaandeJson &= ("""Speler_Thuis_FF"": " & 1 & ",")
            Else
                UitgaandeJson &= ("""Speler_Thuis_FF"": " & 0 & ",")
            End If

            UitgaandeJson &= ("""Speler_Thuis_AST"": " & GemTijdT(2) & ",")
            If Form2.ForfaitT(2) = False And Form2.ForfaitB(2) = False Then
                UitgaandeJson &= ("""BRT"": " & Brt2A.Text & ",")
            Else
                UitgaandeJson &= ("""BRT"": 0,")
            End If

            UitgaandeJson &= ("""Speler_Uit_ID"": " & Form2.SpelersUitID(2) & ",")
            UitgaandeJson &= ("""Speler_Uit_TSP"": " & TSP2B.Text & ",")

            If Form2.ForfaitT(2) = False And Form2.ForfaitB(2) = False Then
                UitgaandeJson &= ("""Speler_Uit_GSP"": " & Bils2B.Text & ",")
                UitgaandeJson &= ("""Speler_Uit_HR"": " & HR2B.Text & ",")
            Else
                UitgaandeJson &= ("""Speler_Uit_GSP"": 0,")
                UitgaandeJson &= ("""Speler_Uit_HR"": 0,")
            End If

            If Form2.ForfaitB(2) = True Then
                UitgaandeJson &= ("""Speler_Uit_FF"": 1,")
            Else
                UitgaandeJson &= ("""Speler_Uit_FF"": 0,")
            End If
            UitgaandeJson &= ("""Speler_Uit_AST"": " & GemTijdB(2) & ",")

            If Form2.ForfaitT(2) = False And Form2.ForfaitB(2) = False Then
                If Form2.opgaan(2) = True Then
                    UitgaandeJson &= ("""Speler_Wit_ID"": " & Form2.SpelersThuisID(2) & ",")
                Else
                    UitgaandeJson &= ("""Speler_Wit_ID"": " & Form2.SpelersUitID(2) & ",")
                End If
                UitgaandeJson &= ("""Speler_Wit_Scoresheet"": [")
                For J As Integer = 1 To Form3.Lnummer2 - 1
                    UitgaandeJson &= (Form3.GemPunten2A(J) & ",")
                Next
                UitgaandeJson &= (Form3.GemPunten2A(Form3.Lnummer2) & "],")

                If Form2.opgaan(2) = True Then
                    UitgaandeJson &= ("""Speler_Geel_ID"": " & Form2.SpelersUitID(2) & ",")
                Else
                    UitgaandeJson &= ("""Speler_Geel_ID"": " & Form2.SpelersThuisID(2) & ",")
                End If
                UitgaandeJson &= ("""Speler_Geel_Scoresheet"": [")
                For J As Integer = 1 To Form3.Lnummer2 - 1
                    UitgaandeJson &= (Form3.GemPunten2B(J) & ",")
                Next
                UitgaandeJson &= (Form3.GemPunten2B(Form3.Lnummer2) & "]")
            Else
                UitgaandeJson &= ("""Speler_Wit_ID"": " & Form2.SpelersThuisID(2) & ",")
                UitgaandeJson &= ("""Speler_Wit_Scoresheet"": [ 0],")
                UitgaandeJson &= ("""Speler_Geel_ID"": " & Form2.SpelersUitID(2) & ",")
                UitgaandeJson &= ("""Speler_Geel_Scoresheet"": [ 0]")
            End If

            UitgaandeJson &= ("},{")

            ' Match 3 has the same layout, and its ID ends in 3.
            UitgaandeJson &= ("""Wedstrijd_ID"": " & Form2.WedstrijdID & 3 & ",")
            UitgaandeJson &= ("""Speler_Thuis_ID"": " & Form2.SpelersThuisID(3) & ",")
            UitgaandeJson &= ("""Speler_Thuis_TSP"": " & TSP3T.Text & ",")

            If Form2.ForfaitT(3) = False And Form2.ForfaitB(3) = False Then
                UitgaandeJson &= ("""Speler_Thuis_GSP"": " & Bils3A.Text & ",")
                UitgaandeJson &= ("""Speler_Thuis_HR"": " & HR3A.Text & ",")
            Else
                UitgaandeJson &= ("""Speler_Thuis_GSP"": 0,")
                UitgaandeJson &= ("""Speler_Thuis_HR"": 0,")
            End If

            If Form2.ForfaitT(3) = True Then
                UitgaandeJson &= ("""Speler_Thuis_FF"": " & 1 & ",")
            Else
                UitgaandeJson &= ("""Speler_Thuis_FF"": " & 0 & ",")
            End If

            UitgaandeJson &= ("""Speler_Thuis_AST"": " & GemTijdT(3) & ",")

            If Form2.ForfaitT(3) = False And Form2.ForfaitB(3) = False Then
                UitgaandeJson &= ("""BRT"": " & Brt3A.Text & ",")
            Else
                UitgaandeJson &= ("""BRT"": 0,")
            End If

            UitgaandeJson &= ("""Speler_Uit_ID"": " & Form2.SpelersUitID(3) & ",")
            UitgaandeJson &= ("""Speler_Uit_TSP"": " & TSP3B.Text & ",")

            If Form2.ForfaitT(3) = False And Form2.ForfaitB(3) = False Then
                UitgaandeJson &= ("""Speler_Uit_GSP"": " & Bils3B.Text & ",")
                UitgaandeJson &= ("""Speler_Uit_HR"": " & HR3B.Text & ",")
            Else
                UitgaandeJson &= ("""Speler_Uit_GSP"": 0,")
                UitgaandeJson &= ("""Speler_Uit_HR"": 0,")
            End If

            If Form2.ForfaitB(3) = True Then
                UitgaandeJson &= ("""Speler_Uit_FF"": 1,")
            Else
                UitgaandeJson &= ("""Speler_Uit_FF"": 0,")
            End If

            UitgaandeJson &= ("""Speler_Uit_AST"": " & GemTijdB(3) & ",")

            If Form2.ForfaitT(3) = False And Form2.ForfaitB(3) = False Then
                If Form2.opgaan(3) = True Then
                    UitgaandeJson &= ("""Speler_Wit_ID"": " & Form2.SpelersThuisID(3) & ",")
                Else
                    UitgaandeJson &= ("""Speler_Wit_ID"": " & Form2.SpelersUitID(3) & ",")
                End If
                UitgaandeJson &= ("""Speler_Wit_Scoresheet"": [")
                For J As Integer = 1 To Form3.Lnummer3 - 1
                    UitgaandeJson &= (Form3.GemPunten3A(J) & ",")
                Next
                UitgaandeJson &= (Form3.GemPunten3A(Form3.Lnummer3) & "],")

                If Form2.opgaan(3) = True Then
                    UitgaandeJson &= ("""Speler_Geel_ID"": " & Form2.SpelersUitID(3) & ",")
                Else
                    UitgaandeJson &= ("""Speler_Geel_ID"": " & Form2.SpelersThuisID(3) & ",")
                End If
                UitgaandeJson &= ("""Speler_Geel_Scoresheet"": [")
                For J As Integer = 1 To Form3.Lnummer3 - 1
                    UitgaandeJson &= (Form3.GemPunten3B(J) & ",")
                Next
                UitgaandeJson &= (Form3.GemPunten3B(Form3.Lnummer3) & "]")
            Else
                UitgaandeJson &= ("""Speler_Wit_ID"": " & Form2.SpelersThuisID(3) & ",")
                UitgaandeJson &= ("""Speler_Wit_Scoresheet"": [ 0],")
                UitgaandeJson &= ("""Speler_Geel_ID"": " & Form2.SpelersUitID(3) & ",")
                UitgaandeJson &= ("""Speler_Geel_Scoresheet"": [ 0]")
            End If

            UitgaandeJson &= ("},{")

            ' Match 4 has the same layout, and its ID ends in 4.
            UitgaandeJson &= ("""Wedstrijd_ID"": " & Form2.WedstrijdID & 4 & ",")
            UitgaandeJson &= ("""Speler_Thuis_ID"": " & Form2.SpelersThuisID(4) & ",")
            UitgaandeJson &= ("""Speler_Thuis_TSP"": " & TSP4T.Text & ",")

            If Form2.ForfaitT(4) = False And Form2.ForfaitB(4) = False Then
                UitgaandeJson &= ("""Speler_Thuis_GSP"": " & Bils4A.Text & ",")
                UitgaandeJson &= ("""Speler_Thuis_HR"": " & HR4A.Text & ",")
            Else
                UitgaandeJson &= ("""Speler_Thuis_GSP"": 0,")
                UitgaandeJson &= ("""Speler_Thuis_HR"": 0,")
            End If

            If Form2.ForfaitT(4) = True Then
                UitgaandeJson &= ("""Speler_Thuis_FF"": " & 1 & ",")
            Else
                UitgaandeJson &= ("""Speler_Thuis_FF"": " & 0 & ",")
            End If

            UitgaandeJson &= ("""Speler_Thuis_AST"": " & GemTijdT(4) & ",")

            If Form2.ForfaitT(4) = False And Form2.ForfaitB(4) = False Then
                UitgaandeJson &= ("""BRT"": " & Brt4A.Text & ",")
            Else
                UitgaandeJson &= ("""BRT"": 0,")
            End If

            UitgaandeJson &= ("""Speler_Uit_ID"": " & Form2.SpelersUitID(4) & ",")
            UitgaandeJson &= ("""Speler_Uit_TSP"": " & TSP4B.Text & ",")
            If Form2.ForfaitT(4) = False And Form2.ForfaitB(4) = False Then
                UitgaandeJson &= ("""Speler_Uit_GSP"": " & Bils4B.Text & ",")
                UitgaandeJson &= ("""Speler_Uit_HR"": " & HR4B.Text & ",")
            Else
                UitgaandeJson &= ("""Speler_Uit_GSP"": 0,")
                UitgaandeJson &= ("""Speler_Uit_HR"": 0,")
            End If

            If Form2.ForfaitB(4) = True Then
                UitgaandeJson &= ("""Speler_Uit_FF"": 1,")
            Else
                UitgaandeJson &= ("""Speler_Uit_FF"": 0,")
            End If

            UitgaandeJson &= ("""Speler_Uit_AST"": " & GemTijdB(4) & ",")
            If Form2.ForfaitT(4) = False And Form2.ForfaitB(4) = False Then
                If Form2.opgaan(4) = True Then
                    UitgaandeJson &= ("""Speler_Wit_ID"": " & Form2.SpelersThuisID(4) & ",")
                Else
                    UitgaandeJson &= ("""Speler_Wit_ID"": " & Form2.SpelersUitID(4) & ",")
                End If
                UitgaandeJson &= ("""Speler_Wit_Scoresheet"": [")
                For J As Integer = 1 To Form3.Lnummer4 - 1
                    UitgaandeJson &= (Form3.GemPunten4A(J) & ",")
                Next
                UitgaandeJson &= (Form3.GemPunten4A(Form3.Lnummer4) & "],")

                If Form2.opgaan(4) = True Then
                    UitgaandeJson &= ("""Speler_Geel_ID"": " & Form2.SpelersUitID(4) & ",")
                Else
                    UitgaandeJson &= ("""Speler_Geel_ID"": " & Form2.SpelersThuisID(4) & ",")
                End If
                UitgaandeJson &= ("""Speler_Geel_Scoresheet"": [")
                For J As Integer = 1 To Form3.Lnummer4 - 1
                    UitgaandeJson &= (Form3.GemPunten4B(J) & ",")
                Next
                UitgaandeJson &= (Form3.GemPunten4B(Form3.Lnummer4) & "]")
            Else
                UitgaandeJson &= ("""Speler_Wit_ID"": " & Form2.SpelersThuisID(4) & ",")
                UitgaandeJson &= ("""Speler_Wit_Scoresheet"": [ 0],")
                UitgaandeJson &= ("""Speler_Geel_ID"": " & Form2.SpelersUitID(4) & ",")
                UitgaandeJson &= ("""Speler_Geel_Scoresheet"": [ 0]")
            End If

            ' After match 4, no "},{" follows. This closes the last match object, the Wedstrijden
            ' array and the root object.
            UitgaandeJson &= ("}]}")
        End If

        ' A StreamWriter given only a path creates or overwrites the file and writes UTF-8. With
        ' an empty UitgaandeJson it leaves an empty file.
        Using writer As New System.IO.StreamWriter(JSonFileUit)
            writer.Write(UitgaandeJson)
        End Using


        ' The remark font shrinks as the number of messages grows: 14.25 pt up to 5, 12 pt for 6
        ' and 9.75 pt above 6, each scaled by Scorebord.Verhh.
        If Form2.AantalMeldingen > 6 Then
            Opmerking.Font = New Font(Opmerking.Font.Name, 9.75 * Scorebord.Verhh)
        Else
            If Form2.AantalMeldingen > 5 Then
                Opmerking.Font = New Font(Opmerking.Font.Name, 12 * Scorebord.Verhh)
            Else
                Opmerking.Font = New Font(Opmerking.Font.Name, 14.25 * Scorebord.Verhh)
            End If
        End If

        ' Opmerking is rebuilt from Melding(1) to Melding(4). Form2.AantalMeldingen sets only the
        ' font size, not the text.
        Opmerking.Text = ""
        ' Only non-empty messages are joined, with a line break between them, so the remark never
        ' starts with an empty line.
        For I = 1 To 4
            If Melding(I) <> "" Then
                If Opmerking.Text = "" Then
                    Opmerking.Text = (Melding(I))
                Else
                    Opmerking.Text &= vbCrLf & (Melding(I))
                End If
            End If
        Next
        System.Windows.Forms.Application.DoEvents()
        ' MakeFile runs once the labels, totals, remark and JSON file have their final content.
        MakeFile()
        System.Windows.Forms.Application.DoEvents()
        ' The With Button1 block spans the whole layout section, and most lines inside it name
        ' their controls in full.
        With Button1
            ' Only Button1's width is scaled. The other buttons and the e-mail controls copy it,
            ' so all of them share one width.
            .Width = CInt(.Width * Scorebord.Verhh)
            Button2.Width = Button1.Width
            Button3.Width = Button1.Width
            Button4.Width = Button1.Width
            Button5.Width = Button1.Width
            With PrintColor
                ' PrintColor's width is scaled from its own size rather than copied from Button1.
                ' It shares a row with PrintDubbel, which takes the rest of that row.
                .Width = CInt(.Width * Scorebord.Verhh)
            End With
            ' Ontvangers, EmailAdressen and EmailConfigButton take Button1's scaled width, so the
            ' e-mail controls line up with the buttons.
            Ontvangers.Width = Button1.Width
            EmailAdressen.Width = Button1.Width
            EmailConfigButton.Width = Button1.Width
            With Button4
                ' Button4's height is scaled once and copied to the other buttons.
                .Height = CInt(.Height * Scorebord.Verhh)
                Button5.Height = Button4.Height
                Button3.Height = Button4.Height
                Button1.Height = Button4.Height
                Button2.Height = Button4.Height
            End With
            With PrintColor
                .Height = CInt(.Height * Scorebord.Verhh)
            End With

            ' PrintDubbel and Ontvangers take PrintColor's height, so this must come after
            ' PrintColor is scaled.
            PrintDubbel.Height = PrintColor.Height
            Ontvangers.Height = PrintColor.Height

            With EmailAdressen
                .Height = CInt(.Height * Scorebord.Verhh)
            End With
            With EmailConfigButton
                .Height = CInt(.Height * Scorebord.Verhh)
            End With

            ' Button1's font is scaled once, and the same Font object is given to Button2 to
            ' Button5, so all five buttons share one size.
            Button1.Font = New Font(Button1.Font.Name, Button1.Font.Size * Scorebord.Verhh)
            Button2.Font = Button1.Font
            Button3.Font = Button1.Font
            Button4.Font = Button1.Font
            Button5.Font = Button1.Font
            Bfont = Button1.Font
            ' Ontvangers' font is scaled from its own size, so it can differ from the button font.
            Ontvangers.Font = New Font(Ontvangers.Font.Name, Ontvangers.Font.Size * Scorebord.Verhh)
            ' This uses Ontvangers' font, which was already scaled on the line above, and makes it
            ' one point smaller.
            PrintColor.Font = New Font(Ontvangers.Font.Name, Ontvangers.Font.Size - 1, FontStyle.Regular)
            PrintDubbel.Font = PrintColor.Font
            EmailAdressen.Font = New Font(EmailAdressen.Font.Name, EmailAdressen.Font.Size * Scorebord.Verhh)
            EmailConfigButton.Font = New Font(EmailConfigButton.Font.Name, EmailConfigButton.Font.Size * Scorebord.Verhh)
            ' Math.Floor rounds down to whole points. For example, a 12 pt button font gives 10.8,
            ' which becomes a 10 pt small font.
            fs = Math.Floor(Button1.Font.Size * 0.9)
            FontSmal = New Font(Button1.Font.FontFamily, fs)
            ' By now Button4 shares Button1's font, so FontEXTSmal is 80 percent of that size. A
            ' 12 pt font gives 9.6, floored to 9 pt.
            fs = Math.Floor(Button4.Font.Size * 0.8)
            FontEXTSmal = New Font(Button4.Font.FontFamily, fs)

            ' The controls form a column to the right of pb. Each Top is taken from the Bottom of
            ' the control above, so this order must be kept.
            Button4.Top = pb.Top
            PrintColor.Top = Button4.Bottom
            PrintDubbel.Top = PrintColor.Top
            ' The gaps scale with Verhh too. With Verhh 1.5, the gap above Button5 is 15 pixels,
            ' and the gaps above Button3, Button1 and Button2 are 12 pixels each.
            Button5.Top = CInt(PrintColor.Bottom + Scorebord.Verhh * 10)
            With Ontvangers
                .Top = CInt(Button5.Bounds.Bottom + Scorebord.Verhh * 2)
            End With
            EmailAdressen.Top = Ontvangers.Bounds.Bottom
            EmailConfigButton.Top = EmailAdressen.Bounds.Bottom
            Button3.Top = CInt(EmailConfigButton.Bounds.Bottom + Scorebord.Verhh * 8)
            Button1.Top = CInt(Button3.Bounds.Bottom + Scorebord.Verhh * 8)
            Button2.Top = CInt(Button1.Bounds.Bottom + Scorebord.Verhh * 8)

            ' The column starts 20 × Verhh pixels to the right of pb, for example 30 pixels with
            ' Verhh 1.5. The other controls in the column copy this Left, and PrintDubbel starts
            ' at PrintColor's right edge.
            Button4.Left = CInt(pb.Bounds.Right + Scorebord.Verhh * 20)
            PrintColor.Left = Button4.Left
            ' PrintDubbel sits directly right of PrintColor and takes the rest of Button4's width,
            ' so the pair spans one button width. This needs PrintColor to be no wider than
            ' Button4.
            PrintDubbel.Left = PrintColor.Right
            PrintDubbel.Width = Button4.Width - PrintColor.Width
            Button5.Left = Button4.Left
            Ontvangers.Left = Button4.Left
            EmailAdressen.Left = Button4.Left
            EmailConfigButton.Left = Button4.Left
            Button3.Left = Button4.Left
            Button1.Left = Button4.Left
            Button2.Left = Button4.Left

            ' Button colours and captions show the print settings read from PrinterSettings.dat.
            PrintKeuzesTonen()


            System.Windows.Forms.Application.DoEvents()

            ' EmailInput runs after the layout, so the addresses it writes to EmailAdressen appear
            ' in a box that is already sized.
            EmailInput()
            ' TopMost keeps the finished sheet above other windows that are not topmost
            ' themselves.
            TopMost = True
            System.Windows.Forms.Application.DoEvents()

            ' Opacity runs from 0 to 1 and larger values are clamped, so 100 makes the form fully
            ' opaque.
            Opacity = 100
            ' Passing Nothing to LockWindowUpdate releases the window drawing lock, so the screen
            ' repaints with the finished sheet.
            LockWindowUpdate(Nothing)
            ' Form3's Button4 gets the caption "Naar samenvatting" once the sheet is ready.
            Form3.Button4.Text = "Naar samenvatting"

        End With


    End Sub

End Class
