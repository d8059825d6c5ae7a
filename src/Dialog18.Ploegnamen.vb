' Lets the user edit team points on PuB5 to PuB7 and choose a home team, then loads that team's
' data. The points handlers open Dialog16 next to the clicked label and reject a value below that
' slot's minimum. The team-name button first downloads the calendar, team data and minimum data
' when any of them is empty. BepaalAantalReeksen then builds the sorted list of divisions before
' PloegenLijst is shown, and the Ploeg2 to Ploeg4 slots keep team names that can be reloaded with
' one click. BlockClick guards every data-loading handler here: each sets it, BlockTimer's tick
' clears it, and fields such as EditedTSP, Bcolor, DownloadOkay and DataFromServerOkay carry state
' between these handlers and the dialogs and routines they call.
Partial Public Class Dialog18
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Edits slot 5's points through Dialog16 and keeps the value left in EditedTSP only if it
    ''' reaches the slot's minimum. A rejected value puts the minimum back in the label and returns
    ''' early. An accepted value also refreshes the KVA total when Comp is KVA and BPloegOkay is
    ''' set.
    ''' </summary>
    Private Sub Pub5_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PuB5.Click
        Tb5.Focus()
        ' A blank label starts no edit at all; Val would otherwise read it as 0.
        If PuB5.Text <> "" Then
            EditedTSP = Val(PuB5.Text)
            ' Bcolor keeps the label's own colour so every exit path below can undo the Aqua
            ' highlight.
            Bcolor = PuB5.BackColor
            PuB5.BackColor = Color.Aqua
            ' Hidden while editing. Every exit path below shows it again.
            Gegevensophalen.Visible = False
            ' The dialog sits 8 pixels right of the label, and Left is this form's left edge, so
            ' Right 300 and Left 50 give 358. Vertically it adds half the gap between
            ' Scorebord.ResV and the client height: Top 100, ResV 1080 and height 600 give 100 +
            ' 240 + 8 = 348.
            Dialog16.LocLeft = PuB5.Right + Left + 8
            Dialog16.LocTop = PuB5.Top + (Scorebord.ResV - Me.ClientSize.Height) / 2 + 8
            Dialog16.label2.Text = EditedTSP
            ' ShowDialog is modal, so the checks below run only after Dialog16 closes, on whatever
            ' EditedTSP holds at that moment.
            Dialog16.ShowDialog()
            ' Disposing the default instance means the next use of Dialog16 creates a new form,
            ' which is why LocLeft, LocTop and label2 are set before every ShowDialog.
            Dialog16.Dispose()

            ' With ZALDEREN and SLB set, the minimum is GecorigeerdePuntenB. Otherwise it is TSPB,
            ' even for ZALDEREN. A value below the minimum shows Dialog13 and restores the
            ' minimum.
            If Comp = "ZALDEREN" And SLB(5) = True Then
                ' Example: GecorigeerdePuntenB(5) = 30 and an edit to 25 shows the message and
                ' puts 30 back; an edit to 30 or more passes.
                If GecorigeerdePuntenB(5) > EditedTSP Then
                    Dialog13.BackColor = Color.GreenYellow
                    Dialog13.Label1.Text = "Punten voor " & Tb5.Text
                    Dialog13.Label2.Text = "mag niet minder zijn dan " & GecorigeerdePuntenB(5)
                    Dialog13.ShowDialog()
                    Dialog13.Dispose()
                    Gegevensophalen.Visible = True
                    PuB5.BackColor = Bcolor
                    PuB5.Text = GecorigeerdePuntenB(5)
                    Return
                End If
            Else
                ' A zero from the editor restores TSPB without a message. This happens only
                ' outside the ZALDEREN/SLB case, where zero counts as below the minimum.
                If EditedTSP = 0 Then
                    PuB5.Text = TSPB(5)
                    PuB5.BackColor = Bcolor
                    Gegevensophalen.Visible = True
                    Return
                End If
                ' Example: TSPB(5) = 20 and an edit to 15 shows "mag niet minder zijn dan 20" and
                ' restores 20; 20 or more falls through and is kept.
                If TSPB(5) > EditedTSP Then
                    Dialog13.BackColor = Color.GreenYellow
                    Dialog13.Label1.Text = "Punten voor " & Tb5.Text
                    Dialog13.Label2.Text = "mag niet minder zijn dan " & TSPB(5)
                    Dialog13.ShowDialog()
                    Dialog13.Dispose()
                    Gegevensophalen.Visible = True
                    PuB5.Text = TSPB(5)
                    PuB5.BackColor = Bcolor
                    Return
                End If
            End If

            ' Reaching this point means the value met the minimum of whichever rule applied, so in
            ' each Comp case the label ends up showing EditedTSP.
            Gegevensophalen.Visible = True
            If Comp = "ZALDEREN" Then
                If SLB(5) = True And GecorigeerdePuntenB(5) > EditedTSP Then
                    PuB5.Text = GecorigeerdePuntenB(5)
                Else
                    PuB5.Text = EditedTSP
                End If
            Else
                PuB5.Text = EditedTSP
            End If

            PuB5.BackColor = Bcolor
            ' GetKVATotalb runs after the label already shows the accepted value.
            If Comp = "KVA" And BPloegOkay Then GetKVATotalb()
        End If
    End Sub
    ''' <summary>
    ''' Same edit-and-validate flow as Pub5_Click, applied to PuB6, Tb6 and index 6 of SLB,
    ''' GecorigeerdePuntenB and TSPB.
    ''' </summary>
    Private Sub Pub6_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PuB6.Click
        Tb6.Focus()
        If PuB6.Text <> "" Then
            EditedTSP = Val(PuB6.Text)
            Bcolor = PuB6.BackColor
            PuB6.BackColor = Color.Aqua
            Gegevensophalen.Visible = False
            Dialog16.LocLeft = PuB6.Right + Left + 8
            Dialog16.LocTop = PuB6.Top + (Scorebord.ResV - Me.ClientSize.Height) / 2 + 8
            Dialog16.label2.Text = EditedTSP
            Dialog16.ShowDialog()
            Dialog16.Dispose()
            If Comp = "ZALDEREN" And SLB(6) = True Then
                If GecorigeerdePuntenB(6) > EditedTSP Then
                    Dialog13.BackColor = Color.GreenYellow
                    Dialog13.Label1.Text = "Punten voor " & Tb6.Text
                    Dialog13.Label2.Text = "mag niet minder zijn dan " & GecorigeerdePuntenB(6)
                    Dialog13.ShowDialog()
                    Dialog13.Dispose()
                    Gegevensophalen.Visible = True
                    PuB6.BackColor = Bcolor
                    PuB6.Text = GecorigeerdePuntenB(6)
                    Return
                End If
            Else
                If EditedTSP = 0 Then
                    PuB6.Text = TSPB(6)
                    PuB6.BackColor = Bcolor
                    Gegevensophalen.Visible = True
                    Return
                End If
                If TSPB(6) > EditedTSP Then
                    Dialog13.BackColor = Color.GreenYellow
                    Dialog13.Label1.Text = "Punten voor " & Tb6.Text
                    Dialog13.Label2.Text = "mag niet minder zijn dan " & TSPB(6)
                    Dialog13.ShowDialog()
                    Dialog13.Dispose()
                    Gegevensophalen.Visible = True
                    PuB6.Text = TSPB(6)
                    PuB6.BackColor = Bcolor
                    Return
                End If
            End If
            Gegevensophalen.Visible = True
            If Comp = "ZALDEREN" Then
                If SLB(6) = True And GecorigeerdePuntenB(6) > EditedTSP Then
                    PuB6.Text = GecorigeerdePuntenB(6)
                Else
                    PuB6.Text = EditedTSP
                End If
            Else
                PuB6.Text = EditedTSP
            End If
            PuB6.BackColor = Bcolor
            If Comp = "KVA" And BPloegOkay Then GetKVATotalb()

        End If
    End Sub
    ''' <summary>
    ''' Same edit-and-validate flow as Pub5_Click, applied to PuB7, Tb7 and index 7 of SLB,
    ''' GecorigeerdePuntenB and TSPB.
    ''' </summary>
    Private Sub Pub7_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PuB7.Click
        Tb7.Focus()
        If PuB7.Text <> "" Then
            EditedTSP = Val(PuB7.Text)
            Bcolor = PuB7.BackColor
            PuB7.BackColor = Color.Aqua
            Gegevensophalen.Visible = False
            Dialog16.LocLeft = PuB7.Right + Left + 8
            Dialog16.LocTop = PuB7.Top + (Scorebord.ResV - Me.ClientSize.Height) / 2 + 8
            Dialog16.label2.Text = EditedTSP
            Dialog16.ShowDialog()
            Dialog16.Dispose()
            If Comp = "ZALDEREN" And SLB(7) = True Then
                If GecorigeerdePuntenB(7) > EditedTSP Then
                    Dialog13.BackColor = Color.GreenYellow
                    Dialog13.Label1.Text = "Punten voor " & Tb7.Text
                    Dialog13.Label2.Text = "mag niet minder zijn dan " & GecorigeerdePuntenB(7)
                    Dialog13.ShowDialog()
                    Dialog13.Dispose()
                    Gegevensophalen.Visible = True
                    PuB7.BackColor = Bcolor
                    PuB7.Text = GecorigeerdePuntenB(7)
                    Return
                End If
            Else
                If EditedTSP = 0 Then
                    PuB7.Text = TSPB(7)
                    PuB7.BackColor = Bcolor
                    Gegevensophalen.Visible = True
                    Return
                End If
                If TSPB(7) > EditedTSP Then
                    Dialog13.BackColor = Color.GreenYellow
                    Dialog13.Label1.Text = "Punten voor " & Tb7.Text
                    Dialog13.Label2.Text = "mag niet minder zijn dan " & TSPB(7)
                    Dialog13.ShowDialog()
                    Dialog13.Dispose()
                    Gegevensophalen.Visible = True
                    PuB7.Text = TSPB(7)
                    PuB7.BackColor = Bcolor
                    Return
                End If
            End If
            Gegevensophalen.Visible = True
            If Comp = "ZALDEREN" Then
                If SLB(7) = True And GecorigeerdePuntenB(7) > EditedTSP Then
                    PuB7.Text = GecorigeerdePuntenB(7)
                Else
                    PuB7.Text = EditedTSP
                End If
            Else
                PuB7.Text = EditedTSP
            End If
            PuB7.BackColor = Bcolor
            If Comp = "KVA" And BPloegOkay Then GetKVATotalb()
        End If
    End Sub
    ''' <summary>
    ''' Loads the reference data when needed, lets the user pick a home team from PloegenLijst, then
    ''' fetches that team's data.
    ''' </summary>
    Private Sub PloegnamenKnop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PloegnamenKnop.Click
        ' BlockClick stays True after this handler ends, and BlockTimer's tick releases it, so
        ' clicks before the timer fires are ignored.
        If BlockClick = False Then
            BlockClick = True
            Dim GegevensBeschikbaar As Boolean = False
            GegevensNietBeschikbaar.Visible = False
            ' Reset and Reset2 run their click handlers before any new data is loaded; DoEvents
            ' lets their changes paint.
            Reset.PerformClick()
            Reset2.PerformClick()
            Application.DoEvents()
            ' Any one of the three data strings being empty triggers a full download; when all
            ' three are filled, the list is built from what is already held.
            If Kalender = "" Or PloegData = "" Or MinimumP = "" Then
                DownloadLabel.Text = DownloadLabelText
                DownloadLabel.Visible = True
                DownloadLabel.BringToFront()
                ' DoEvents and the half-second pause give the label time to appear before
                ' DownloadVanZalderenServer runs on this same thread.
                Application.DoEvents()
                System.Threading.Thread.Sleep(500)
                ' DownloadOkay is cleared first, so the check below sees True only if
                ' DownloadVanZalderenServer sets it.
                DownloadOkay = False
                Application.DoEvents()
                DownloadVanZalderenServer()
                Application.DoEvents()
                If DownloadOkay Then
                    DownloadLabel.Visible = False
                    Application.DoEvents()
                    ' BepaalAantalReeksen runs on the freshly downloaded Kalender.
                    ' PloegenLijst.Ploeg is read before Dispose, since a later reference to the
                    ' default instance would get a new form.
                    BepaalAantalReeksen()
                    PloegenLijst.ShowDialog()
                    ThuisploegTBox.Text = PloegenLijst.Ploeg
                    WeekNummer.Select()
                    PloegenLijst.Dispose()
                Else
                    ' On failure the message stays up for five seconds and the original label text
                    ' is restored. GegevensBeschikbaar is set True, which skips the team-data
                    ' fetch below.
                    Dim TempText = DownloadLabel.Text
                    DownloadLabel.Text = "Geen verbinding met ZALDEREN server"
                    Application.DoEvents()
                    System.Threading.Thread.Sleep(5000)
                    DownloadLabel.Visible = False
                    DownloadLabel.Text = TempText
                    GegevensBeschikbaar = True
                End If
            Else
                ' On this path DownloadOkay is not touched, so its earlier value decides the focus
                ' choice at the end.
                BepaalAantalReeksen()
                PloegenLijst.ShowDialog()
                ThuisploegTBox.Text = PloegenLijst.Ploeg
                WeekNummer.Select()
                PloegenLijst.Dispose()
            End If
            DownloadLabel.Text = DownloadLabelText2
            Application.DoEvents()
            ' The fetch needs a chosen home team and no failed download. GegevensBijOpstart is
            ' True only around this call and is cleared on both branches below.
            If GegevensBeschikbaar = False And ThuisploegTBox.Text <> "" Then
                WeekNummer.Text = ""
                GegevensBijOpstart = True
                FindCompetition = False
                FindKVA = False
                FindToday = True
                Gegevensophalen.BackColor = Color.DeepSkyBlue
                ServerGegevensOphalen()
                Application.DoEvents()
            End If
            ' A non-empty WeekNummer sends focus to ZALDEREN, otherwise to WeekNummer. BlockClick
            ' is written True again just before BlockTimer starts, so the tick is what frees it.
            If DownloadOkay Then
                If WeekNummer.Text <> "" Then
                    ZALDEREN.Select()
                Else
                    WeekNummer.Select()
                End If
                GegevensBijOpstart = False
                BlockClick = True
                BlockTimer.Start()
            Else
                GegevensBijOpstart = False
                WeekNummer.Select()
                WeekNummer.SelectionLength = 0
                BlockClick = True
                BlockTimer.Start()
            End If
        End If
    End Sub
    ''' <summary>
    ''' First of three saved team-name slots. Clicking an empty slot stores the home team there only
    ''' when a team is set, its data is loaded, PloegNaamchanged is False and the name is not in
    ''' Ploeg3 or Ploeg4. A right-click on a filled slot asks to delete it, and a left-click makes
    ''' it the home team and loads its data.
    ''' </summary>
    Private Sub Ploeg2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ploeg2.MouseDown
        If Ploeg2.Text = "" Then
            If PloegNaamchanged = False And (ThuisploegTBox.Text <> "") And (DataFromServerOkay = True Or PloegDataOkay = True) _
                And Ploeg3.Text <> ThuisploegTBox.Text And Ploeg4.Text <> ThuisploegTBox.Text Then
                Ploeg2.Text = ThuisploegTBox.Text
            End If
        Else
            ' Deleting shifts the lower slots up: Ploeg3 into Ploeg2, Ploeg4 into Ploeg3, and
            ' Ploeg4 is emptied, so A, B, C becomes B, C, empty.
            If e.Button = Windows.Forms.MouseButtons.Right Then
                Dialog1.Label1.Text = "Ploegnaam wissen?"
                Dialog1.ShowDialog()
                If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
                    Ploeg2.Text = Ploeg3.Text
                    Ploeg3.Text = Ploeg4.Text
                    Ploeg4.Text = ""
                End If
                Dialog1.Dispose()
            Else
                ' A second click before BlockTimer fires does nothing.
                If BlockClick = False Then
                    BlockClick = True
                    LKVA.BackColor = Color.Yellow
                    LCompetitie.BackColor = Color.Yellow
                    ' The slot's name replaces the home team, and the same fetch as in
                    ' PloegnamenKnop_Click runs for it.
                    If Ploeg2.Text <> "" Then ThuisploegTBox.Text = Ploeg2.Text
                    If ThuisploegTBox.Text <> "" Then
                        WeekNummer.Text = ""
                        GegevensBijOpstart = True
                        FindCompetition = False
                        FindKVA = False
                        FindToday = True
                        Gegevensophalen.BackColor = Color.DeepSkyBlue
                        ServerGegevensOphalen()
                        Application.DoEvents()
                    End If
                    GegevensBijOpstart = False
                    lastListLeft = False
                    If DataFromServerOkay = True Then
                        Ts1.BackColor = Color.Aqua
                        ZALDEREN.Select()
                        ' On success focus moves to ZALDEREN with Ts1 highlighted and LastPosition
                        ' set to 1. On failure the week number gets focus for manual entry.
                        LastPosition = 1
                    Else
                        WeekNummer.Select()
                        WeekNummer.SelectionLength = 0
                    End If
                    BlockClick = True
                    BlockTimer.Start()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Works like Ploeg2_MouseDown for the second slot, with two differences. LKVA and LCompetitie
    ''' turn yellow on any click on a filled slot, right-clicks included. Deletion only moves Ploeg4
    ''' up into Ploeg3.
    ''' </summary>
    Private Sub Ploeg3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ploeg3.MouseDown
        If Ploeg3.Text = "" Then
            If PloegNaamchanged = False And ThuisploegTBox.Text <> "" And (DataFromServerOkay = True Or PloegDataOkay = True) _
                And Ploeg2.Text <> ThuisploegTBox.Text And Ploeg4.Text <> ThuisploegTBox.Text Then
                Ploeg3.Text = ThuisploegTBox.Text
            End If
        Else
            LKVA.BackColor = Color.Yellow
            LCompetitie.BackColor = Color.Yellow
            ' The early Return keeps a right-click from falling through into the load path below.
            If e.Button = Windows.Forms.MouseButtons.Right Then
                Dialog1.Label1.Text = "Ploegnaam wissen?"
                Dialog1.ShowDialog()
                If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
                    Ploeg3.Text = Ploeg4.Text
                    Ploeg4.Text = ""
                    Ploeg4.Text = ""
                End If
                Dialog1.Dispose()
                Return
            End If
            If BlockClick = False Then
                BlockClick = True
                LKVA.BackColor = Color.Yellow
                LCompetitie.BackColor = Color.Yellow
                If Ploeg3.Text <> "" Then ThuisploegTBox.Text = Ploeg3.Text
                If ThuisploegTBox.Text <> "" Then
                    WeekNummer.Text = ""
                    GegevensBijOpstart = True
                    FindCompetition = False
                    FindKVA = False
                    FindToday = True
                    Gegevensophalen.BackColor = Color.DeepSkyBlue
                    ServerGegevensOphalen()
                    Application.DoEvents()
                End If
                GegevensBijOpstart = False
                lastListLeft = False
                If DataFromServerOkay = True Then
                    Ts1.BackColor = Color.Aqua
                    ZALDEREN.Select()
                    LastPosition = 1
                Else
                    WeekNummer.Select()
                    WeekNummer.SelectionLength = 0
                End If
                BlockClick = True
                BlockTimer.Start()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Third slot: filling checks Ploeg2 and Ploeg3 for duplicates, and a confirmed right-click
    ''' simply empties it, since no slot lies below.
    ''' </summary>
    Private Sub Ploeg4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Ploeg4.MouseDown
        If Ploeg4.Text = "" Then
            If PloegNaamchanged = False And ThuisploegTBox.Text <> "" And (DataFromServerOkay = True Or PloegDataOkay = True) _
                And Ploeg2.Text <> ThuisploegTBox.Text And Ploeg3.Text <> ThuisploegTBox.Text AndAlso ThuisploegTBox.Text <> "" Then
                Ploeg4.Text = ThuisploegTBox.Text
            End If
        Else
            If e.Button = Windows.Forms.MouseButtons.Right Then
                Dialog1.Label1.Text = "Ploegnaam wissen?"
                Dialog1.ShowDialog()
                If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
                    Ploeg4.Text = ""
                End If
                Dialog1.Dispose()
                ' DoEvents processes pending messages, so the cleared slot can repaint before the
                ' handler returns.
                Application.DoEvents()
            Else
                If BlockClick = False Then
                    BlockClick = True
                    LKVA.BackColor = Color.Yellow
                    LCompetitie.BackColor = Color.Yellow
                    If Ploeg4.Text <> "" Then ThuisploegTBox.Text = Ploeg4.Text
                    If ThuisploegTBox.Text <> "" Then
                        WeekNummer.Text = ""
                        GegevensBijOpstart = True
                        FindCompetition = False
                        FindKVA = False
                        FindToday = True
                        Gegevensophalen.BackColor = Color.DeepSkyBlue
                        ServerGegevensOphalen()
                        Application.DoEvents()
                    End If
                    GegevensBijOpstart = False
                    lastListLeft = False
                    If DataFromServerOkay = True Then
                        Ts1.BackColor = Color.Aqua
                        ZALDEREN.Select()
                        LastPosition = 1
                    Else
                        WeekNummer.Select()
                        WeekNummer.SelectionLength = 0
                    End If
                    BlockClick = True
                    BlockTimer.Start()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Parse throws when Kalender is not JSON array text, and each element is expected to carry a
    ''' Thuisploeg_Afdeling value. The result is AantalReeksen plus the distinct division names in
    ''' ReeksLetters, sorted.
    ''' </summary>
    Public Sub BepaalAantalReeksen()
        ' Bepaal alle reeksen in de kalender bestand dat van ZALDEREN gedownloaded.

        Dim JsonObj As Newtonsoft.Json.Linq.JArray = Newtonsoft.Json.Linq.JArray.Parse(Kalender)
        Dim nbDocs As Integer = JsonObj.Count()
        ' Both work arrays have nbDocs + 2 slots, indices 0 to nbDocs + 1; the two spare slots
        ' stay empty.
        Dim textArray(nbDocs + 1) As String
        Dim s As Integer
        For s = 0 To nbDocs + 1
            textArray(s) = ""
        Next
        s = 0
        For Each item As Newtonsoft.Json.Linq.JToken In JsonObj
            ' Element s is read by index, so the For Each loop only supplies the count.
            textArray(s) = JsonObj(s)("Thuisploeg_Afdeling").ToString()
            s = s + 1
        Next
        Dim ReeksNaam(nbDocs + 1) As String
        For s = 0 To nbDocs + 1
            ReeksNaam(s) = ""
        Next
        Dim Dubbel As Boolean = False
        ' A division is copied into ReeksNaam at its own index only if no copy exists yet, leaving
        ' empty gaps. With two documents whose divisions are A and A, that gives A, empty, empty,
        ' empty.
        For k = 0 To nbDocs + 1
            Dubbel = False
            If textArray(k) <> "" Then
                For kk = 0 To nbDocs + 1
                    If ReeksNaam(kk) = textArray(k) Then
                        Dubbel = True
                    End If
                Next
                If Dubbel = False Then
                    ReeksNaam(k) = textArray(k)
                End If
            End If
        Next
        ' ReDim without Preserve discards any previous division list.
        ReDim ReeksLetters(nbDocs + 1)
        ' Sorting moves the empty strings to the front, so divisions B, A, B end up as empty,
        ' empty, empty, A, B.
        Array.Sort(ReeksNaam)
        AantalReeksen = 0
        ' Non-empty names are packed into ReeksLetters from index 1, leaving index 0 unused. The
        ' sorted example gives AantalReeksen 2 with ReeksLetters(1) A and ReeksLetters(2) B.
        For n = 0 To nbDocs + 1
            If ReeksNaam(n) <> "" Then
                AantalReeksen += 1
                ReeksLetters(AantalReeksen) = ReeksNaam(n)
            End If
        Next
    End Sub
    ''' <summary>
    ''' One-shot: the timer stops itself, then clicks are accepted again.
    ''' </summary>
    Private Sub BlockTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BlockTimer.Tick
        BlockTimer.Stop()
        BlockClick = False
    End Sub
    ''' <summary>
    ''' Needs a home team; without one, Dialog9 reports it and nothing else happens.
    ''' </summary>
    Private Sub EmailButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EmailButton.Click
        If ThuisploegTBox.Text = "" Then
            GegevensNietBeschikbaar.Visible = False
            Dialog9.Label1.Text = "Thuisploeg niet ingevuld"
            Dialog9.ShowDialog()
            Dialog9.Dispose()
            Return
        End If
        Cursor = Cursors.WaitCursor
        ' Dialog12 is prepared before ShowDialog because it is disposed afterwards and the next
        ' use gets a fresh instance. The wait cursor is replaced by Form2.cur once it closes.
        Dialog12.GetDriveSerialNumber()
        Dialog12.OpenPloegnaam = ThuisploegTBox.Text
        Dialog12.ShowDialog()
        Dialog12.Dispose()
        Cursor = Form2.cur
        WeekNummer.Focus()
    End Sub
    ''' <summary>
    ''' One-shot timer: it stops itself and then acts as a click on LCompetitie, so that handler
    ''' runs once per Start.
    ''' </summary>
    Private Sub WeekOphalen_Tick(sender As Object, e As EventArgs) Handles WeekOphalen.Tick
        WeekOphalen.Stop()
        LCompetitie.PerformClick()
    End Sub
End Class
