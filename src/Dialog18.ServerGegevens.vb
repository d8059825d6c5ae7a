' Looks up a home match in three JSON texts kept in shared state and fills the home and visitor
' player slots with names, ratings and IDs ranked by rating. The three texts are the calendar in
' Kalender, one row per player with repeated team fields in PloegData, and per-division minimum
' ratings in MinimumP; they are downloaded first when any of them is empty. ServerGegevensOphalen
' runs the whole path: it resets the form, makes sure data is present, and finds the team ID by
' name. It then finds the calendar row, either by week and competition type or by today's date,
' collects up to seven players per side, reads the minimums, and sorts and shows the result.
' Results also land in shared fields read elsewhere, such as DataFromServerOkay, NewWedstrijdID,
' Week, Comp, Lokaal and Form2's team IDs and original ratings. After a failed download it can
' offer a retry, which calls the routine again recursively with today's-date search.
Imports System.Drawing.Printing
Imports System.Threading
Imports System
Imports System.Net.Mail
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports NAudio.Wave
Imports WinSCP

Partial Public Class Dialog18
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' MouseEnterBlock is raised for the whole run and lowered at each return point; the many
    ''' DoEvents calls pump pending messages, so other handlers can run between steps while it is
    ''' raised. In the recursive retry, the inner call lowers it at its end, and the outer call then
    ''' continues with it lowered.
    ''' </summary>
    Sub ServerGegevensOphalen()

        MouseEnterBlock = True
        MouseOffTimer.Start()
        Application.DoEvents()

        Thuisploeg.ForeColor = Color.Black
        Bezoekers.ForeColor = Color.Black
        Thuisploeg.BackColor = Color.White
        Bezoekers.BackColor = Color.White

        ZALDEREN.Select()
        WedstrijdDatum.Text = ""
        MinimumA.Visible = False
        MinimumB.Visible = False
        TotMinimumA.Visible = False
        TotMinimumB.Visible = False

        ' Only spaces are trimmed, not tabs; this trimmed text is also what MessagePloeg keeps and
        ' what is compared, ignoring case, with Ploegnaam below.
        ThuisploegTBox.Text = ThuisploegTBox.Text.TrimStart(" ")
        ThuisploegTBox.Text = ThuisploegTBox.Text.TrimEnd(" ")
        GegevensNietBeschikbaar.Visible = False

        ' These hold the loaded rating of each shown slot; zeroing them keeps slots that stay
        ' empty this time from carrying a previous match's value.
        For T = 0 To 7
            CheckOrgTSPT(T) = 0
            CheckOrgTSPb(T) = 0
        Next

        MessagePloeg = ThuisploegTBox.Text

        ' Only the case where both week and team are empty ends here; a week without a team name
        ' still runs, but then no team ID is looked up by name.
        If WeekNummer.Text = "" And ThuisploegTBox.Text = "" Then
            MouseEnterBlock = False
            Exit Sub
        End If

        Application.DoEvents()

        MakeEmpty()

        Reset.PerformClick()
        Reset2.PerformClick()

        Ts1.BackColor = Color.White
        NewWedstrijdID = 0

        ' Slot 0 is cleared too, although players use slots 1 to 7; slot 0 is never filled
        ' afterwards, and the later sort covers the whole array while the display reads only slots
        ' 1 to 7.
        For I = 0 To 7
            ThuisSpelerID(I) = ""
            UitspelerID(I) = ""
            PloegA(I) = ""
            PloegB(I) = ""
            TSPA(I) = 0
            TSPB(I) = 0
        Next

        ' Only slots 1 to 5 of the minimum arrays are filled later: four player minimums and the
        ' KVA total.
        For I = 0 To 5
            MinTSPT(I) = 0
            MinTSPB(I) = 0
        Next

        Application.DoEvents()

        ' The three JSON texts persist between calls, so a download happens only when one of them
        ' is empty; otherwise DownloadOkay keeps its value from an earlier run and still decides
        ' the branch below.
        If Kalender = "" Or PloegData = "" Or MinimumP = "" Then

            ' When OpstartGegevens is False, the label keeps its current text, which is the second
            ' text set further down on the previous run, and the thread pauses 500 ms after
            ' painting it; clearing the flag sends every later pass down that branch.
            If Not OpstartGegevens Then
                DownloadLabel.Visible = True
                DownloadLabel.BringToFront()
                Application.DoEvents()
                System.Threading.Thread.Sleep(500)
            Else
                DownloadLabel.Text = DownloadLabelText
                DownloadLabel.Visible = True
                DownloadLabel.BringToFront()
                Application.DoEvents()
            End If
            OpstartGegevens = False

            ' DownloadOkay is cleared before the call and read back afterwards as the outcome of
            ' the download.
            DownloadOkay = False
            Application.DoEvents()

            DownloadVanZalderenServer()

            Application.DoEvents()

            If DownloadOkay Then
                HehaaldeDownload = True
            End If

        End If

        Gegevensophalen.BackColor = Color.Yellow
        DownloadLabel.Visible = False
        Application.DoEvents()
        ' The text is swapped while the label is hidden, so the next pass through the sleeping
        ' branch above shows this second text without setting it.
        DownloadLabel.Text = DownloadLabelText2

        If GegevensBijOpstart And DownloadOkay Then
            DataFromServerOkay = True
        End If

        ' Only the message is prepared here; it is shown later when no data is found. Because the
        ' checks run in this order, FindToday wins if several search flags are set.
        If FindKVA Then GegevensNietBeschikbaar.Text = "Geen wedstrijdgegevens voor deze KVA-wedstrijd gevonden" & vbCrLf &
                "Gegevens kunnen handmatig ingegeven worden op het beginscherm" & vbCrLf &
                "Emailadres wordt opgeslagen"
        If FindCompetition Then GegevensNietBeschikbaar.Text = "Geen wedstrijdgegevens voor deze competitie-wedstrijd gevonden" & vbCrLf &
                "Gegevens kunnen handmatig ingegeven worden op het beginscherm" & vbCrLf &
                "Emailadres wordt opgeslagen"
        If FindToday Then GegevensNietBeschikbaar.Text = "Wedstrijdggegevens niet beschikbaar" & vbCrLf &
               "Gegevens kunnen handmatig ingegeven worden op het beginscherm" & vbCrLf &
               "Emailadres wordt opgeslagen"

        ' On failure, both competition labels turn yellow and the connection message is shown
        ' before deciding whether to offer a retry.
        If DownloadOkay Then
            DataFromServerOkay = True
            GegevensNietBeschikbaar.Visible = False
        Else
            LCompetitie.BackColor = Color.Yellow
            LKVA.BackColor = Color.Yellow
            DataFromServerOkay = False
            Dialog13.Width = 1200
            Dialog13.Label1.Text = "Geen verbinding met ZALDEREN-server"
            Dialog13.Label2.Text = "De wedstrijdgegevens kunnen enkel op het beginscherm ingevuld worden"
            Dialog13.ShowDialog()
            Dialog13.Dispose()

            ' A lookup without the startup or new-fetch flag just shows the "not available" label;
            ' otherwise a retry is offered, but only while HerhaalBeginDownload is still False.
            If Not GegevensBijOpstart And Not NieuwOphalen Then
                GegevensNietBeschikbaar.Visible = True
            Else
                If Not HerhaalBeginDownload Then

                    ' Disposing the Visual Basic default form instance first means the next access
                    ' creates a fresh Dialog1, so the label is set on a new dialog.
                    Dialog1.Dispose()
                    Dialog1.Label1.Text = "Opnieuw proberen te verbinden?"
                    Dialog1.ShowDialog()

                    If Dialog1.DialogResult = DialogResult.OK Then

                        ' DataFromServerOkay was set False just above, so an OK answer leads
                        ' straight to the retry.
                        If Not DataFromServerOkay Then
                            DownloadLabel.Text = DownloadLabelText
                            ' Switches to today's-date search with startup behaviour and runs the
                            ' whole routine again; afterwards DataFromServerOkay reflects the
                            ' inner call's outcome.
                            Ready = True
                            GegevensBijOpstart = True
                            FindCompetition = False
                            FindKVA = False
                            FindToday = True
                            ServerGegevensOphalen()
                            Application.DoEvents()
                            If DataFromServerOkay Then
                                HerhaalBeginDownload = True
                            End If
                            ' The outer call then goes on with whatever the inner call left. If
                            ' the inner call succeeded, DataFromServerOkay is True, and the lookup
                            ' below runs a second time, now with GegevensBijOpstart False and
                            ' FindToday still set.
                            GegevensBijOpstart = False
                            BlockClick = True
                            BlockTimer.Start()
                            WeekNummer.SelectionLength = 0
                            WeekNummer.SelectionStart = 0
                            WeekNummer.Select()
                            Application.DoEvents()
                        End If
                    Else
                        ' Declining also marks the retry as used, so the prompt is not offered
                        ' again while HerhaalBeginDownload stays True.
                        HerhaalBeginDownload = True
                    End If

                    Dialog1.Dispose()
                End If
            End If
        End If
        NieuwOphalen = False

        Dim WedstrijdFound As Boolean = False

        ' Everything below needs server data; an exception outside the two inner Try blocks, for
        ' example PloegData not parsing as a JSON array, ends in the outer Catch dialog.
        If DataFromServerOkay Then
            Try

                Opgehaald = True

                Dim I As Integer = 0
                Dim Zoekploeg As Integer = 0
                Dim OntmoetingPloeg As Integer = 0
                Dim ZoekEntry As Integer = 0
                Dim TAfd As String = ""
                Dim UAfd As String = ""
                Dim GevondenP As Boolean = False
                Dim Entries As Integer = 0
                Dim Entry As Integer = 0
                Comp = ""
                Dim TitreKort As String = ""

                Application.DoEvents()

                Dim PVind As Boolean = False
                ' Each row of PloegData is one player and repeats the team's Ploeg_ID, Ploegnaam
                ' and Lokaal_Naam, which is why the team and its players are found by scanning the
                ' same rows.
                Dim PData As JArray = JArray.Parse(PloegData)
                Entries = PData.Count()
                Dim FoundPID As String = ""

                ' The first row whose Ploegnaam equals the typed name, ignoring case, supplies
                ' FoundPID. For Each only bounds the number of steps; rows are read by index I,
                ' which stops advancing once a match is found. With an empty text box, FoundPID
                ' keeps its initial value.
                If ThuisploegTBox.Text <> "" Then
                    For Each item In PData
                        If Not PVind And I < Entries Then
                            If UCase(PData(I)("Ploegnaam").ToString) = UCase(ThuisploegTBox.Text) And Not PVind Then
                                PVind = True
                                FoundPID = PData(I)("Ploeg_ID").ToString
                            End If
                            I = I + 1
                        End If
                    Next
                End If

                GevondenP = False
                Entry = 0
                Entries = 0

                ' ZkType is only used by the week search; with neither FindCompetition nor FindKVA
                ' set, it stays empty.
                Dim ZkType As String = ""
                If FindCompetition Then ZkType = "ZALDEREN"
                If FindKVA Then ZkType = "KVA"

                Try

                    ' Any exception in this inner Try is swallowed, and the rest of the block is
                    ' skipped, leaving team and player fields as they were reset above.
                    Dim KData As JArray = JArray.Parse(Kalender)
                    Entries = KData.Count()
                    Dim WedID As String = ""
                    Dim WedSpeelweek As String = ""
                    Dim OntmoetingDatum As String = ""
                    Dim GevondenDatum As Boolean = False

                    ' Week search: the home team ID and the week are compared as numbers via Val,
                    ' so a week text of "07" matches week 7, while the competition type must match
                    ' exactly; the first matching row wins.
                    If Not FindToday Then

                        For Each item In KData

                            If Not GevondenDatum And Entry < Entries Then
                                Dim ThuisID As String = KData(Entry)("Ontmoeting_Thuisploeg_ID").ToString
                                WedSpeelweek = KData(Entry)("Ontmoeting_Speelweek").ToString
                                WedID = KData(Entry)("Competitie_Type").ToString
                                If Val(ThuisID) = Val(FoundPID) And Val(WedSpeelweek) = Val(WeekNummer.Text) And WedID = ZkType And Not GevondenDatum Then
                                    GevondenDatum = True
                                    OntmoetingDatum = KData(Entry)("Ontmoeting_Datum").ToString
                                    NewWedstrijdID = KData(Entry)("Ontmoeting_ID")
                                    OntmoetingPloeg = Val(KData(Entry)("Ontmoeting_Thuisploeg_ID").ToString)
                                    Form2.ThuisPloegID = KData(Entry)("Ontmoeting_Thuisploeg_ID").ToString
                                    ZoekEntry = Val(KData(Entry)("Ontmoeting_Uitploeg_ID").ToString)
                                    Form2.UitPloegID = KData(Entry)("Ontmoeting_Uitploeg_ID").ToString
                                    Week = KData(Entry)("Ontmoeting_Speelweek").ToString
                                    Comp = KData(Entry)("Competitie_Type").ToString
                                    TitreKort = KData(Entry)("Competitie_Naam_Kort").ToString
                                    TAfd = KData(Entry)("Thuisploeg_Afdeling").ToString
                                    UAfd = KData(Entry)("Uitploeg_Afdeling").ToString
                                End If
                                Entry = Entry + 1
                            End If
                        Next
                    Else

                        ' Date search: the calendar date text must equal Datum character for
                        ' character. A match also rewrites WeekNummer.Text with that row's week.
                        Dim Thuisdatum As String = ""

                        For Each item In KData
                            If Not GevondenDatum And Entry < Entries Then
                                Dim ThuisID As String = KData(Entry)("Ontmoeting_Thuisploeg_ID").ToString
                                Thuisdatum = KData(Entry)("Ontmoeting_Datum").ToString
                                If Val(ThuisID) = FoundPID And Thuisdatum = Datum And Not GevondenDatum Then
                                    GevondenDatum = True
                                    OntmoetingDatum = KData(Entry)("Ontmoeting_Datum").ToString
                                    NewWedstrijdID = KData(Entry)("Ontmoeting_ID")
                                    WeekNummer.Text = KData(Entry)("Ontmoeting_Speelweek").ToString
                                    OntmoetingPloeg = Val(KData(Entry)("Ontmoeting_Thuisploeg_ID").ToString)
                                    Form2.ThuisPloegID = KData(Entry)("Ontmoeting_Thuisploeg_ID").ToString
                                    ZoekEntry = Val(KData(Entry)("Ontmoeting_Uitploeg_ID").ToString)
                                    Form2.UitPloegID = KData(Entry)("Ontmoeting_Uitploeg_ID").ToString
                                    Week = KData(Entry)("Ontmoeting_Speelweek").ToString
                                    Comp = KData(Entry)("Competitie_Type").ToString
                                    TitreKort = KData(Entry)("Competitie_Naam_Kort").ToString
                                    TAfd = KData(Entry)("Thuisploeg_Afdeling").ToString
                                    UAfd = KData(Entry)("Uitploeg_Afdeling").ToString
                                End If
                                Entry = Entry + 1
                            End If
                        Next
                    End If

                    ' If no calendar row matched, OntmoetingDatum still holds its initial value
                    ' and the conversion throws, so the inner Catch skips every player lookup and
                    ' WedstrijdFound stays False.
                    Dim WDatum As Date = Convert.ToDateTime(OntmoetingDatum)
                    WedstrijdDatum.Text = WDatum.Date.ToString("dd-MM-yyyy")

                    ' Outside KVA, the minimum table is looked up by the short competition name
                    ' for both sides; KVA uses each team's own Afdeling.
                    If Comp <> "KVA" Then
                        TAfd = TitreKort
                        UAfd = TitreKort
                    End If

                    If GevondenDatum Then WedstrijdFound = True

                    KData.Clear()

                    If Comp = "KVA" Then
                        LKVA.BackColor = Color.Aqua
                        Competitie.Text = "KVA"
                        ' The KVA label gets 60% of CW (CW 200 gives 120), and Week_Poule is then
                        ' placed directly to the right of whichever width was set.
                        Competitie.Width = CW * 0.6
                        Week_Poule.Text = "Poule " + TitreKort
                        MinimumA.Visible = True
                        MinimumB.Visible = True
                        TotMinimumA.Visible = True
                        TotMinimumB.Visible = True
                    Else
                        LCompetitie.BackColor = Color.Aqua
                        Competitie.Text = "Afdeling"
                        Competitie.Width = CW
                        Week_Poule.Text = TitreKort
                    End If
                    Week_Poule.Left = Competitie.Right
                    Zoekploeg = 0


                    Application.DoEvents()

                    ' Seven unrolled passes fill home slots 1 to 7. Zoekploeg is not reset between
                    ' passes, so each pass resumes after the previous match: with this team's rows
                    ' at positions 4, 5 and 9, slots 1, 2 and 3 get those rows. Once Zoekploeg
                    ' reaches Entries, slots 4 to 7 stay empty. The team name and Lokaal come from
                    ' the first matching row only.
                    Dim GevondenS1 As Boolean = False
                    Entries = PData.Count()
                    GevondenS1 = False

                    For Each item In PData

                        If Not GevondenS1 And Zoekploeg < Entries Then
                            If Val(PData(Zoekploeg)("Ploeg_ID").ToString) = OntmoetingPloeg And Not GevondenS1 Then
                                GevondenS1 = True
                                Thuisploeg.Text = PData(Zoekploeg)("Ploegnaam").ToString
                                PloegA(1) = PData(Zoekploeg)("Voornaam").ToString + " " + PData(Zoekploeg)("Familienaam").ToString
                                TSPA(1) = Val(PData(Zoekploeg)("TSP").ToString)
                                ThuisSpelerID(1) = PData(Zoekploeg)("Speler_ID").ToString
                                Lokaal = PData(Zoekploeg)("Lokaal_Naam").ToString
                            End If
                            Zoekploeg = Zoekploeg + 1
                        End If
                    Next
                    If GevondenS1 Then WedstrijdFound = True

                    ' Continues from Zoekploeg as the previous pass left it; the remaining home
                    ' passes repeat this pattern for slots 3 to 7.
                    GevondenS1 = False

                    For Each item In PData

                        If Not GevondenS1 And Zoekploeg < Entries Then
                            If Val(PData(Zoekploeg)("Ploeg_ID").ToString) = OntmoetingPloeg And Not GevondenS1 Then
                                GevondenS1 = True
                                PloegA(2) = PData(Zoekploeg)("Voornaam").ToString + " " + PData(Zoekploeg)("Familienaam").ToString
                                TSPA(2) = Val(PData(Zoekploeg)("TSP").ToString)
                                ThuisSpelerID(2) = PData(Zoekploeg)("Speler_ID").ToString
                            End If
                            Zoekploeg = Zoekploeg + 1
                        End If
                    Next
                    If GevondenS1 Then WedstrijdFound = True


                    GevondenS1 = False

                    For Each item In PData

                        If Not GevondenS1 And Zoekploeg < Entries Then
                            If Val(PData(Zoekploeg)("Ploeg_ID").ToString) = OntmoetingPloeg And Not GevondenS1 Then
                                GevondenS1 = True
                                PloegA(3) = PData(Zoekploeg)("Voornaam").ToString + " " + PData(Zoekploeg)("Familienaam").ToString
                                TSPA(3) = Val(PData(Zoekploeg)("TSP").ToString)
                                ThuisSpelerID(3) = PData(Zoekploeg)("Speler_ID").ToString
                            End If
                            Zoekploeg = Zoekploeg + 1
                        End If
                    Next
                    If GevondenS1 Then WedstrijdFound = True

                    GevondenS1 = False

                    For Each item In PData

                        If Not GevondenS1 And Zoekploeg < Entries Then
                            If Val(PData(Zoekploeg)("Ploeg_ID").ToString) = OntmoetingPloeg And Not GevondenS1 Then
                                GevondenS1 = True
                                PloegA(4) = PData(Zoekploeg)("Voornaam").ToString + " " + PData(Zoekploeg)("Familienaam").ToString
                                TSPA(4) = Val(PData(Zoekploeg)("TSP").ToString)
                                ThuisSpelerID(4) = PData(Zoekploeg)("Speler_ID").ToString
                            End If
                            Zoekploeg = Zoekploeg + 1
                        End If
                    Next
                    If GevondenS1 Then WedstrijdFound = True

                    GevondenS1 = False

                    For Each item In PData

                        If Not GevondenS1 And Zoekploeg < Entries Then
                            If Val(PData(Zoekploeg)("Ploeg_ID").ToString) = OntmoetingPloeg And Not GevondenS1 Then
                                GevondenS1 = True
                                PloegA(5) = PData(Zoekploeg)("Voornaam").ToString + " " + PData(Zoekploeg)("Familienaam").ToString
                                TSPA(5) = Val(PData(Zoekploeg)("TSP").ToString)
                                ThuisSpelerID(5) = PData(Zoekploeg)("Speler_ID").ToString
                            End If
                            Zoekploeg = Zoekploeg + 1
                        End If
                    Next
                    If GevondenS1 Then WedstrijdFound = True

                    GevondenS1 = False

                    For Each item In PData

                        If Not GevondenS1 And Zoekploeg < Entries Then
                            If Val(PData(Zoekploeg)("Ploeg_ID").ToString) = OntmoetingPloeg And Not GevondenS1 Then
                                GevondenS1 = True
                                PloegA(6) = PData(Zoekploeg)("Voornaam").ToString + " " + PData(Zoekploeg)("Familienaam").ToString
                                TSPA(6) = Val(PData(Zoekploeg)("TSP").ToString)
                                ThuisSpelerID(6) = PData(Zoekploeg)("Speler_ID").ToString
                            End If
                            Zoekploeg = Zoekploeg + 1
                        End If
                    Next
                    If GevondenS1 Then WedstrijdFound = True

                    GevondenS1 = False

                    For Each item In PData

                        If Not GevondenS1 And Zoekploeg < Entries Then
                            If Val(PData(Zoekploeg)("Ploeg_ID").ToString) = OntmoetingPloeg And Not GevondenS1 Then
                                GevondenS1 = True
                                PloegA(7) = PData(Zoekploeg)("Voornaam").ToString + " " + PData(Zoekploeg)("Familienaam").ToString
                                TSPA(7) = Val(PData(Zoekploeg)("TSP").ToString)
                                ThuisSpelerID(7) = PData(Zoekploeg)("Speler_ID").ToString
                            End If
                            Zoekploeg = Zoekploeg + 1
                        End If
                    Next
                    If GevondenS1 Then WedstrijdFound = True

                    ' The visitor scan restarts at row 0 and matches ZoekEntry, the away team ID
                    ' from the calendar row, with the same carry-over between its seven passes.
                    Zoekploeg = 0

                    Application.DoEvents()

                    Dim GevondenS2 As Boolean = False
                    GevondenS2 = False

                    For Each item In PData

                        If Not GevondenS2 And Zoekploeg < Entries Then
                            If Val(PData(Zoekploeg)("Ploeg_ID").ToString) = ZoekEntry And Not GevondenS2 Then
                                GevondenS2 = True
                                Bezoekers.Text = PData(Zoekploeg)("Ploegnaam").ToString
                                PloegB(1) = PData(Zoekploeg)("Voornaam").ToString + " " + PData(Zoekploeg)("Familienaam").ToString
                                TSPB(1) = Val(PData(Zoekploeg)("TSP").ToString)
                                UitspelerID(1) = PData(Zoekploeg)("Speler_ID").ToString
                            End If
                            Zoekploeg = Zoekploeg + 1
                        End If
                    Next
                    ' Each player found on either side sets WedstrijdFound, even if the calendar
                    ' match alone had not.
                    If GevondenS2 Then WedstrijdFound = True

                    GevondenS2 = False

                    For Each item In PData

                        If Not GevondenS2 And Zoekploeg < Entries Then
                            If Val(PData(Zoekploeg)("Ploeg_ID").ToString) = ZoekEntry And Not GevondenS2 Then
                                GevondenS2 = True
                                PloegB(2) = PData(Zoekploeg)("Voornaam").ToString + " " + PData(Zoekploeg)("Familienaam").ToString
                                TSPB(2) = Val(PData(Zoekploeg)("TSP").ToString)
                                UitspelerID(2) = PData(Zoekploeg)("Speler_ID").ToString
                            End If
                            Zoekploeg = Zoekploeg + 1
                        End If
                    Next
                    If GevondenS2 Then WedstrijdFound = True

                    GevondenS2 = False

                    For Each item In PData

                        If Not GevondenS2 And Zoekploeg < Entries Then
                            If Val(PData(Zoekploeg)("Ploeg_ID").ToString) = ZoekEntry And Not GevondenS2 Then
                                GevondenS2 = True
                                PloegB(3) = PData(Zoekploeg)("Voornaam").ToString + " " + PData(Zoekploeg)("Familienaam").ToString
                                TSPB(3) = Val(PData(Zoekploeg)("TSP").ToString)
                                UitspelerID(3) = PData(Zoekploeg)("Speler_ID").ToString
                            End If
                            Zoekploeg = Zoekploeg + 1
                        End If
                    Next
                    If GevondenS2 Then WedstrijdFound = True

                    GevondenS2 = False

                    For Each item In PData

                        If Not GevondenS2 And Zoekploeg < Entries Then
                            If Val(PData(Zoekploeg)("Ploeg_ID").ToString) = ZoekEntry And Not GevondenS2 Then
                                GevondenS2 = True
                                PloegB(4) = PData(Zoekploeg)("Voornaam").ToString + " " + PData(Zoekploeg)("Familienaam").ToString
                                TSPB(4) = Val(PData(Zoekploeg)("TSP").ToString)
                                UitspelerID(4) = PData(Zoekploeg)("Speler_ID").ToString
                            End If
                            Zoekploeg = Zoekploeg + 1
                        End If
                    Next
                    If GevondenS2 Then WedstrijdFound = True

                    GevondenS2 = False

                    For Each item In PData

                        If Not GevondenS2 And Zoekploeg < Entries Then
                            If Val(PData(Zoekploeg)("Ploeg_ID").ToString) = ZoekEntry And Not GevondenS2 Then
                                GevondenS2 = True
                                PloegB(5) = PData(Zoekploeg)("Voornaam").ToString + " " + PData(Zoekploeg)("Familienaam").ToString
                                TSPB(5) = Val(PData(Zoekploeg)("TSP").ToString)
                                UitspelerID(5) = PData(Zoekploeg)("Speler_ID").ToString
                            End If
                            Zoekploeg = Zoekploeg + 1
                        End If
                    Next
                    If GevondenS2 Then WedstrijdFound = True

                    GevondenS2 = False

                    For Each item In PData

                        If Not GevondenS2 And Zoekploeg < Entries Then
                            If Val(PData(Zoekploeg)("Ploeg_ID").ToString) = ZoekEntry And Not GevondenS2 Then
                                GevondenS2 = True
                                PloegB(6) = PData(Zoekploeg)("Voornaam").ToString + " " + PData(Zoekploeg)("Familienaam").ToString
                                TSPB(6) = Val(PData(Zoekploeg)("TSP").ToString)
                                UitspelerID(6) = PData(Zoekploeg)("Speler_ID").ToString
                            End If
                            Zoekploeg = Zoekploeg + 1
                        End If
                    Next
                    If GevondenS2 Then WedstrijdFound = True

                    GevondenS2 = False

                    For Each item In PData

                        If Not GevondenS2 And Zoekploeg < Entries Then
                            If Val(PData(Zoekploeg)("Ploeg_ID").ToString) = ZoekEntry And Not GevondenS2 Then
                                GevondenS2 = True
                                PloegB(7) = PData(Zoekploeg)("Voornaam").ToString + " " + PData(Zoekploeg)("Familienaam").ToString
                                TSPB(7) = Val(PData(Zoekploeg)("TSP").ToString)
                                UitspelerID(7) = PData(Zoekploeg)("Speler_ID").ToString
                            End If
                            Zoekploeg = Zoekploeg + 1
                        End If
                    Next
                    If GevondenS2 Then WedstrijdFound = True

                    PData.Clear()

                Catch ex As Exception

                End Try

                ' The first minimum row whose Afdeling equals TAfd fills MinTSPT 1 to 5, and the
                ' first equal to UAfd fills MinTSPB. Rows not found, or an exception swallowed by
                ' this Catch, leave those slots at zero.
                Try

                    Zoekploeg = 0
                    Dim GevondenMinimum As Boolean = False
                    Dim MData As JArray = JArray.Parse(MinimumP)
                    Entries = MData.Count()

                    For Each item In MData

                        If Not GevondenMinimum And Zoekploeg < Entries Then
                            If MData(Zoekploeg)("Afdeling").ToString = TAfd And Not GevondenMinimum Then
                                GevondenMinimum = True
                                MinTSPT(1) = MData(Zoekploeg)("Speler_1")
                                MinTSPT(2) = MData(Zoekploeg)("Speler_2")
                                MinTSPT(3) = MData(Zoekploeg)("Speler_3")
                                MinTSPT(4) = MData(Zoekploeg)("Speler_4")
                                MinTSPT(5) = MData(Zoekploeg)("KVA")
                            End If
                            Zoekploeg = Zoekploeg + 1
                        End If
                    Next

                    GevondenMinimum = False
                    Zoekploeg = 0

                    For Each item In MData

                        If Not GevondenMinimum And Zoekploeg < Entries Then
                            If MData(Zoekploeg)("Afdeling").ToString = UAfd And Not GevondenMinimum Then
                                GevondenMinimum = True
                                MinTSPB(1) = MData(Zoekploeg)("Speler_1")
                                MinTSPB(2) = MData(Zoekploeg)("Speler_2")
                                MinTSPB(3) = MData(Zoekploeg)("Speler_3")
                                MinTSPB(4) = MData(Zoekploeg)("Speler_4")
                                MinTSPB(5) = MData(Zoekploeg)("KVA")
                            End If
                            Zoekploeg = Zoekploeg + 1
                        End If
                    Next

                    GevondenMinimum = False
                    MData.Clear()

                Catch ex As Exception

                End Try

                ' The total labels get text every time, but they were made visible only for KVA.
                TotMinimumA.Text = MinTSPT(5)
                TotMinimumB.Text = MinTSPB(5)

                ' A rating of 0, whether no player was found or a stored rating of 0, becomes
                ' 10000 so it sorts after every real rating, and each side's empty slots are
                ' counted. Example: home ratings 12, 0, 8, 15, 0, 0, 0 give a count of 4, so
                ' DataFromServerOkay turns False; after sorting, slots 1 to 7 hold 8, 12, 15 and
                ' four 10000s.
                Dim nl As Integer = 10000
                Dim StandaardenoElimA As Byte = 0
                Dim StandaardenoElimB As Byte = 0

                For I = 1 To 7
                    If TSPA(I) = 0 Then
                        TSPA(I) = nl
                        StandaardenoElimA = StandaardenoElimA + 1
                    End If
                    If TSPB(I) = 0 Then
                        TSPB(I) = nl
                        StandaardenoElimB = StandaardenoElimB + 1
                    End If
                Next

                ' More than three empty slots on either side marks the server data as unusable,
                ' yet the filling and display below still run.
                If StandaardenoElimA > 3 Or StandaardenoElimB > 3 Then DataFromServerOkay = False

                ' Snapshot of names and IDs before sorting, because Array.Sort(keys, items)
                ' reorders only the name array along with the ratings; the ID arrays would
                ' otherwise stay in the old order.
                Dim TempID(7) As String
                Dim TempPloegA(7) As String
                Dim TempUitID(7) As String
                Dim TempPloegB(7) As String

                For H = 0 To 7
                    TempID(H) = ThuisSpelerID(H)
                    TempPloegA(H) = PloegA(H)
                    TempUitID(H) = UitspelerID(H)
                    TempPloegB(H) = PloegB(H)
                Next

                Array.Sort(TSPA, PloegA)
                Application.DoEvents()
                ' Each sorted slot takes the ID of the snapshot slot with the same name, so the
                ' pairing holds even though equal ratings may end up in any order. If two slots
                ' share a full name, both get the ID found last in the scan.
                For K = 1 To 7
                    ThuisSpelerID(K) = ""
                    For J = 1 To 7
                        If PloegA(K) = TempPloegA(J) Then
                            ThuisSpelerID(K) = TempID(J)
                        End If
                    Next
                Next
                Array.Sort(TSPB, PloegB)
                Application.DoEvents()
                For K = 1 To 7
                    UitspelerID(K) = ""
                    For J = 1 To 7
                        If PloegB(K) = TempPloegB(J) Then
                            UitspelerID(K) = TempUitID(J)
                        End If
                    Next
                Next

                ' The text box takes the team name as spelled on the server.
                If Thuisploeg.Text <> "" Then ThuisploegTBox.Text = Thuisploeg.Text

                ' Only slots with a real rating are shown; CheckOrgTSPT records the loaded rating
                ' per slot, and empty slots keep the zero set at the start.
                If TSPA(1) < nl Then
                    Ts1.Text = PloegA(1)
                    PuT1.Text = TSPA(1)
                    CheckOrgTSPT(1) = TSPA(1)
                End If

                If TSPA(2) < nl Then
                    Ts2.Text = PloegA(2)
                    PuT2.Text = TSPA(2)
                    CheckOrgTSPT(2) = TSPA(2)
                End If

                If TSPA(3) < nl Then
                    Ts3.Text = PloegA(3)
                    PuT3.Text = TSPA(3)
                    CheckOrgTSPT(3) = TSPA(3)
                End If

                If TSPA(4) < nl Then
                    Ts4.Text = PloegA(4)
                    PuT4.Text = TSPA(4)
                    CheckOrgTSPT(4) = TSPA(4)
                End If

                If TSPA(5) < nl Then
                    Ts5.Text = PloegA(5)
                    PuT5.Text = TSPA(5)
                    CheckOrgTSPT(5) = TSPA(5)
                End If

                If TSPA(6) < nl Then
                    Ts6.Text = PloegA(6)
                    PuT6.Text = TSPA(6)
                    CheckOrgTSPT(6) = TSPA(6)
                End If

                If TSPA(7) < nl Then
                    Ts7.Text = PloegA(7)
                    PuT7.Text = TSPA(7)
                    CheckOrgTSPT(7) = TSPA(7)
                End If

                If TSPB(1) < nl Then
                    Tb1.Text = PloegB(1)
                    PuB1.Text = TSPB(1)
                    CheckOrgTSPb(1) = TSPB(1)
                End If

                If TSPB(2) < nl Then
                    Tb2.Text = PloegB(2)
                    PuB2.Text = TSPB(2)
                    CheckOrgTSPb(2) = TSPB(2)
                End If

                If TSPB(3) < nl Then
                    Tb3.Text = PloegB(3)
                    PuB3.Text = TSPB(3)
                    CheckOrgTSPb(3) = TSPB(3)
                End If

                If TSPB(4) < nl Then
                    Tb4.Text = PloegB(4)
                    PuB4.Text = TSPB(4)
                    CheckOrgTSPb(4) = TSPB(4)
                End If

                If TSPB(5) < nl Then
                    Tb5.Text = PloegB(5)
                    PuB5.Text = TSPB(5)
                    CheckOrgTSPb(5) = TSPB(5)
                End If

                If TSPB(6) < nl Then
                    Tb6.Text = PloegB(6)
                    PuB6.Text = TSPB(6)
                    CheckOrgTSPb(6) = TSPB(6)
                End If

                If TSPB(7) < nl Then
                    Tb7.Text = PloegB(7)
                    PuB7.Text = TSPB(7)
                    CheckOrgTSPb(7) = TSPB(7)
                End If

                ' Exactly one side with all seven slots empty is reported as a bye: an empty
                ' visitor side names the home team, and an empty home side names the visitors. If
                ' both sides are fully empty, this branch is skipped. This exit also skips the
                ' BlockKeys release and the cursor move at the end.
                If (StandaardenoElimA = 7 Or StandaardenoElimB = 7) And StandaardenoElimA <> StandaardenoElimB Then
                    Dialog7.Label1.Text = "Gegevens op de ZALDEREN-server zijn onvolledig"
                    If StandaardenoElimB = 7 Then Dialog7.Label1.Text = Thuisploeg.Text + " is vrij"
                    If StandaardenoElimA = 7 Then Dialog7.Label1.Text = Bezoekers.Text + " is vrij"
                    Dialog7.ShowDialog()
                    Dialog7.Dispose()
                    MouseEnterBlock = False
                    Exit Sub
                End If

                ' The missing-data messages are shown only for lookups made outside startup.
                If Not GegevensBijOpstart Then

                    If StandaardenoElimA > 3 Or StandaardenoElimB > 3 Then

                        Dialog13.BiggerWidth = True
                        If Thuisploeg.Text <> "" Then Dialog13.Label1.Text = Thuisploeg.Text & ""
                        ' Later lines overwrite this default text by search mode; FindToday is
                        ' checked last, so it wins if several flags are set.
                        Dialog13.Label1.Text = "Geen wedstrijd op " & Ndate.Date.ToString("dd-MM-yyyy") & " gevonden"
                        If FindKVA Then Dialog13.Label1.Text = "In week " + WeekNummer.Text + " is er geen KVA thuiswedstrijd voor " & MessagePloeg
                        If FindCompetition Then Dialog13.Label1.Text = "In week " + WeekNummer.Text + " is er geen competitie thuiswedstrijd voor " & MessagePloeg
                        If FindToday Then Dialog13.Label1.Text = "Op " & Now.Date.ToString("dd-MM-yyyy") & " is er geen thuiswedstrijd voor " & MessagePloeg

                        Dialog13.Label2.Text = "De wedstrijdgegevens kunnen enkel op het beginscherm ingevuld worden"
                        Dialog13.ShowDialog()
                        Dialog13.Dispose()
                        LCompetitie.BackColor = Color.Yellow
                        LKVA.BackColor = Color.Yellow
                        ' Puts the caret at the end of the week text so the user can correct the
                        ' week directly.
                        WeekNummer.Select()
                        WeekNummer.SelectionStart = Len(WeekNummer.Text)
                        WeekNummer.SelectionLength = 0
                    End If

                    If Not WedstrijdFound Then
                        GegevensNietBeschikbaar.Visible = True
                        LCompetitie.BackColor = Color.Yellow
                        LKVA.BackColor = Color.Yellow
                    End If

                End If

            Catch ex As Exception
                ' Any error outside the inner Try blocks clears DataFromServerOkay, and execution
                ' still reaches the final block below, which runs only if a match had already been
                ' flagged.
                DataFromServerOkay = False
                Dialog13.Width = 1200
                Dialog13.Label1.Text = "Fout in databestand van de ZALDEREN-server"
                Dialog13.Label2.Text = "De wedstrijdgegevens kunnen enkel op het beginscherm ingevuld worden"
                Dialog13.ShowDialog()
                Dialog13.Dispose()
            End Try
        End If


        ' This can run even when DataFromServerOkay was turned False by too many empty slots. Only
        ' ratings below 255 are copied to Form2, which leaves out the 10000 placeholders: with
        ' TSPA(5) = 10000, Form2.ThuisspelersOrgTSP(5) keeps its earlier value.
        If WedstrijdFound Then
            For I = 1 To 7
                If Val(TSPA(I)) < 255 Then Form2.ThuisspelersOrgTSP(I) = Val(TSPA(I))
                If Val(TSPB(I)) < 255 Then Form2.UitspelersOrgTSP(I) = Val(TSPB(I))
            Next
            Thuisploeg.BackColor = SelectColor
            Bezoekers.BackColor = ListColor
            Thuisploeg.ForeColor = Color.White
            Bezoekers.ForeColor = Color.Black
            DoNothing = True
            ' Screen coordinates: horizontally, the form's Left plus Ts1.Left minus half of PlT1's
            ' width plus 8; vertically, the form's Top plus the middle of Thuisploeg plus
            ' Scorebord.TitlebarHeight minus 8. DoNothing stays raised while the cursor moves and
            ' messages are pumped, so handlers running then see it set.
            SetCursorPos(CInt(Left + Ts1.Left - PlT1.Width / 2 + 8), CInt(Top + Thuisploeg.Top + Thuisploeg.Height / 2 + Scorebord.TitlebarHeight - 8))
            Application.DoEvents()
            DoNothing = False
            LeftList = True
            ZALDEREN.Select()
        End If

        ' Keys are released only on this normal path; the early exits above leave BlockKeys as it
        ' was.
        BlockKeys = False
        Application.DoEvents()

        MouseEnterBlock = False

    End Sub


End Class
