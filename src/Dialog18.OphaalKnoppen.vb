' Fetches match data from a server for this form, triggered once by a startup timer or by one of
' three buttons. Each trigger sets exactly one of FindToday, FindKVA and FindCompetition to true
' before calling ServerGegevensOphalen, so that call knows which lookup to do. BlockClick stops
' re-entry: a handler sets it on entry and clears it again only when validation fails. After a
' fetch it stays set and BlockTimer is started. DownloadVanZalderenServer pulls three JSON files
' over FTP one after another and skips the rest once DownloadOkay is false.
Partial Public Class Dialog18 'Ophalen vanop server
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set true only by the KVA button. The timer and the other buttons clear it.
    ''' </summary>
    Dim FindKVA As Boolean


    Private Sub Ophalen_Tick(sender As Object, e As EventArgs) Handles Ophalen.Tick
        ' The timer is stopped first so the tick runs once. Ready also keeps the startup fetch
        ' from running again if the timer restarts.
        Ophalen.Stop()
        If Ready = False Then
            Ready = True
            ' GegevensBijOpstart is true only while the startup fetch runs and is cleared right
            ' after it.
            GegevensBijOpstart = True
            FindCompetition = False
            FindKVA = False
            FindToday = True
            BlockClick = True
            ServerGegevensOphalen()
            Application.DoEvents()
            GegevensBijOpstart = False
            Me.WeekNummer.SelectionLength = 0
            Me.WeekNummer.SelectionStart = 0
            WeekNummer.Select()
            BlockClick = True
            BlockTimer.Start()
            ' Focus moves to ZALDEREN and Ts1 is highlighted only when the fetch succeeded.
            ' Otherwise LastPosition and focus stay as they were.
            If DataFromServerOkay = True Then
                Me.ZALDEREN.Select()
                Me.Ts1.BackColor = Color.Aqua
                LastPosition = 1
            End If
            LeftList = True
        End If
    End Sub

    Private Sub Gegevensophalen_Click(sender As Object, e As EventArgs) Handles Gegevensophalen.Click
        If BlockClick = False Then
            BlockClick = True
            NieuwOphalen = False
            LKVA.BackColor = Color.Yellow
            LCompetitie.BackColor = Color.Yellow
            ' Only the home team is required for today's lookup. The week number is not checked on
            ' this path.
            If ThuisploegTBox.Text = "" Then
                Dialog7.Label1.Text = "Thuisploeg niet ingevuld"
                Dialog7.ShowDialog()
                Dialog7.Dispose()
                ThuisploegTBox.Select()
                ' Clearing the block here lets the user correct the input and click again at once.
                BlockClick = False
                Exit Sub
            End If
            FindCompetition = False
            FindKVA = False
            FindToday = True
            Gegevensophalen.BackColor = Color.DeepSkyBlue
            ServerGegevensOphalen()
            Application.DoEvents()
            BlockClick = True
            BlockTimer.Start()
        End If
    End Sub


    Private Sub LKVA_Click_1(sender As Object, e As EventArgs) Handles LKVA.Click
        If BlockClick = False Then
            BlockClick = True
            Gegevensophalen.BackColor = Color.Yellow
            LCompetitie.BackColor = Color.Yellow
            GegevensNietBeschikbaar.Visible = False
            If ThuisploegTBox.Text = "" Or WeekNummer.Text = "" Then
                Dialog7.Label1.Text = "Thuisploeg of week niet ingevuld"
                Dialog7.ShowDialog()
                Dialog7.Dispose()
                Application.DoEvents()
                If ThuisploegTBox.Text = "" Then
                    ThuisploegTBox.Select()
                Else
                    Me.WeekNummer.Select()
                End If
                BlockClick = False
                Exit Sub
            Else
                ' Val gives 0 for text that does not start with a number, so both "0" and "abc"
                ' are rejected here. "5x" gives 5 and passes.
                If Val(Me.WeekNummer.Text) = 0 Then
                    GegevensNietBeschikbaar.Visible = False
                    Dialog7.Label1.Text = "Weeknummer kan niet 0 zijn"
                    Dialog7.ShowDialog()
                    Dialog7.Dispose()
                    Application.DoEvents()
                    Me.WeekNummer.Select()
                    Me.WeekNummer.Text = ""
                    BlockClick = False
                    Exit Sub
                End If
            End If
            FindCompetition = False
            FindKVA = True
            FindToday = False
            ' A negative week passes the zero check, because Val("-3") is -3. It ends up here, so
            ' the button is reset to yellow and nothing is fetched.
            If Val(WeekNummer.Text) > 0 Then
                LKVA.BackColor = Color.DeepSkyBlue
                ServerGegevensOphalen()
            Else
                LKVA.BackColor = Color.Yellow
            End If
            Application.DoEvents()
            BlockClick = True
            BlockTimer.Start()
        End If
    End Sub

    Private Sub LCompetitie_Click_1(sender As Object, e As EventArgs) Handles LCompetitie.Click
        If BlockClick = False Then
            BlockClick = True
            Gegevensophalen.BackColor = Color.Yellow
            LKVA.BackColor = Color.Yellow
            GegevensNietBeschikbaar.Visible = False
            If ThuisploegTBox.Text = "" Or WeekNummer.Text = "" Then
                Dialog7.Label1.Text = "Thuisploeg of week niet ingevuld"
                Dialog7.ShowDialog()
                Dialog7.Dispose()
                Application.DoEvents()
                If ThuisploegTBox.Text = "" Then
                    ThuisploegTBox.Select()
                Else
                    Me.WeekNummer.Select()
                End If
                BlockClick = False
                Exit Sub
            Else
                If Val(Me.WeekNummer.Text) = 0 Then
                    GegevensNietBeschikbaar.Visible = False
                    Dialog7.Label1.Text = "Weeknummer kan niet 0 zijn"
                    Dialog7.ShowDialog()
                    Dialog7.Dispose()
                    Application.DoEvents()
                    Me.WeekNummer.Select()
                    Me.WeekNummer.Text = ""
                    BlockClick = False
                    Exit Sub
                End If
            End If
            FindCompetition = True
            FindKVA = False
            FindToday = False
            If Val(WeekNummer.Text) > 0 Then
                LCompetitie.BackColor = Color.DeepSkyBlue
                ServerGegevensOphalen()
                ' Unlike the KVA lookup, a successful competition fetch moves focus to ZALDEREN,
                ' just as the startup fetch does.
                If DataFromServerOkay = True Then
                    Me.ZALDEREN.Select()
                    Me.Ts1.BackColor = Color.Aqua
                    LastPosition = 1
                End If
            Else
                LCompetitie.BackColor = Color.Yellow
            End If
            LeftList = True
            Application.DoEvents()
            BlockClick = True
            BlockTimer.Start()
        End If
    End Sub

    ''' <summary>
    ''' Each file is read into TempDownload, which is then copied to its target and cleared.
    ''' Kalender is assigned even when its own download fails. In that case PloegData and MinimumP
    ''' are not downloaded and keep their previous values.
    ''' </summary>
    Sub DownloadVanZalderenServer()
        Try
            TempDownload = ""
            FTPDownloadFile(TempDownload, DownloadServer & "Kalender.json", Form4.UN, Form4.PW)
            Kalender = TempDownload
            TempDownload = ""
            If DownloadOkay = True Then
                FTPDownloadFile(TempDownload, DownloadServer & "Gegevens_Spelers.json", Form4.UN, Form4.PW)
                PloegData = TempDownload
                TempDownload = ""
            End If
            If DownloadOkay = True Then
                FTPDownloadFile(TempDownload, DownloadServer & "Minimum_TSP.json", Form4.UN, Form4.PW)
                MinimumP = TempDownload
                TempDownload = ""
            End If
        Catch ex As Exception
            ' Any exception marks the whole download as failed, but values already assigned before
            ' it keep their new contents.
            DownloadOkay = False
        End Try
        Application.DoEvents()
    End Sub

End Class
