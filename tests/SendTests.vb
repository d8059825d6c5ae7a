Imports System.IO
Imports Xunit

' Sending the result from the summary (Form4 "Uitslag versturen"): the JSON to the league's FTP
' stand-in (in/ of $GALROFEN_LEAGUE), the mails through the SMTP stand-in (Maildir $GALROFEN_MAIL),
' with the home team's e-mail settings of Dialog12 (Email_Settings.dat).
Public Class SendTests
    Private ReadOnly Data As String = Environ("SystemDrive") & "/SeldaVik/Wedstrijddata/"
    Private ReadOnly Settings As String = Environ("SystemDrive") & "/SeldaVik/Settings/Email_Settings.dat"
    Private ReadOnly Port As String = Environ("GALROFEN_SMTP_PORT")

    ' The start page anew with a played match of four ended games, its files as the board writes
    ' them (with IdNummer.dat of match Id when Id > 0), then the match sheet and the summary.
    Private Function Summary(Id As Integer) As GalroFen.Form4
        CloseStartPage()
        If Directory.Exists(Data) Then Directory.Delete(Data, True)
        Directory.CreateDirectory(Data)
        File.WriteAllText(Data & "Spelers.dat", String.Join(vbCrLf, "V6", "Café De Kroon", "5", "Afdeling", "A", "De Witte Bal", "Keu Zuid", "Jan Peeters", "38", "Luc Janssens", "44", "Marc Maes", "52", "Dirk Claes", "60", "Patrick Mertens", "42", "Geert Jacobs", "47", "Eddy Willems", "55", "Frank Hermans", "58", "A", "A", "A", "A"))
        Dim Games = {"Jan Peeters|38|Patrick Mertens|42|20|10|18|32", "Luc Janssens|44|Geert Jacobs|47|10|12|15|20|19|9", "Marc Maes|52|Eddy Willems|55|30|40|22|15", "Dirk Claes|60|Frank Hermans|58|25|30|20|20|15|8"}
        For n = 1 To 4
            File.WriteAllText(Data & "Wed" & n & ".dat", Games(n - 1).Replace("|", vbCrLf))
        Next
        ' A match of the league also has its check data (WriteCheckData); others' would mark it changed.
        Dim Check = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "/GalroFen/WedstrijdCheck.dat"
        Directory.CreateDirectory(Path.GetDirectoryName(Check))
        If File.Exists(Check) Then File.Delete(Check)
        If Id > 0 Then File.WriteAllText(Check, String.Join(vbCrLf, "5", "De Witte Bal", "Keu Zuid", "Jan Peeters", "Luc Janssens", "Marc Maes", "Dirk Claes", "Patrick Mertens", "Geert Jacobs", "Eddy Willems", "Frank Hermans", 38, 44, 52, 60, 42, 47, 55, 58))
        If Id > 0 Then File.WriteAllText(Data & "IdNummer.dat", String.Join(vbCrLf, Id, 101, 102, "Jan Peeters", 40, 38, 10101, "Luc Janssens", 45, 44, 10102, "Marc Maes", 50, 52, 10103, "Dirk Claes", 55, 60, 10104, "Patrick Mertens", 40, 42, 10201, "Geert Jacobs", 45, 47, 10202, "Eddy Willems", 50, 55, 10203, "Frank Hermans", 55, 58, 10204) & vbCrLf)
        Dim Page = StartPage()
        Wait(500)
        Run(Sub() Page.Wedstrijdblad.PerformClick())
        Wait(1500)
        Run(Sub() GalroFen.My.MyProject.Forms.Form3.Button4.PerformClick())
        Wait(1500)
        Dim Sheet As GalroFen.Form4 = Nothing
        Run(Sub() Sheet = GalroFen.My.MyProject.Forms.Form4)
        Return Sheet
    End Function

    ' Dialog12 as Opener opens it: its fields in tab order (server, port, SSL, sender, password,
    ' E-mail 1 to 9) filled with Values, then Opslaan; Meanwhile runs while it is still open.
    Private Sub EnterSettings(Opener As Control, Values() As String, Optional Meanwhile As Action = Nothing)
        Post(Sub() Press(Opener))
        Wait(800)
        Run(Sub()
                Dim Dialog = GalroFen.My.MyProject.Forms.Dialog12
                For Each Field In Dialog.Controls.OfType(Of TextBox)()
                    Field.Text = If(Field.TabIndex < Values.Length, Values(Field.TabIndex), "")
                Next
            End Sub)
        Post(Sub() GalroFen.My.MyProject.Forms.Dialog12.OK_Button.PerformClick())
        Wait(800)
        If Meanwhile IsNot Nothing Then Meanwhile()
        Wait(500)
    End Sub

    ' The messages that the mail stand-in kept since Before, oldest first.
    Private Shared Function Mails(Optional Before() As String = Nothing) As String()
        Dim Kept = Directory.GetFiles(Environ("GALROFEN_MAIL") & "/new")
        If Before Is Nothing Then Return Kept
        Return Kept.Except(Before).OrderBy(Function(f) File.GetLastWriteTimeUtc(f)).Select(Function(f) File.ReadAllText(f)).ToArray
    End Function

    ' Button5 clicked, with the dialogs on the way answered; gives the last dialog's name and text.
    Private Function Send(Sheet As GalroFen.Form4, ParamArray Answers() As KeyValuePair(Of String, DialogResult)) As String
        For Each a In Answers
            Answer(a.Key, a.Value)
        Next
        Dim Count = Answered.Count
        Run(Sub() Sheet.Button5.PerformClick())
        Return If(Answered.Count > Count, Answered.Last, "")
    End Function

    Private Shared Function Yes(Name As String) As KeyValuePair(Of String, DialogResult)
        Return New KeyValuePair(Of String, DialogResult)(Name, DialogResult.OK)
    End Function

    Private Shared Function No(Name As String) As KeyValuePair(Of String, DialogResult)
        Return New KeyValuePair(Of String, DialogResult)(Name, DialogResult.Cancel)
    End Function

    ' The job: the result of match 5007 on the league website (the JSON in the FTP stand-in's in/)
    ' and by mail, first to the league mailbox with both sheets and the JSON, then to the team's
    ' addresses with the sheets; a second send asks first (Dialog6) and, declined, sends nothing.
    <Fact>
    Public Sub TheResultGoesToTheLeagueServerAndByMail()
        Dim Sheet = Summary(5007)
        Dim Upload = Environ("GALROFEN_LEAGUE") & "/in/5007.Json"
        If File.Exists(Upload) Then File.Delete(Upload)
        EnterSettings(Sheet.EmailConfigButton, {"localhost", Port, "", "kapitein@dewittebal.example", "", "secretaris@dewittebal.example", "", "bestuur@keuzuid.example"})
        Dim Before = Mails()
        Send(Sheet, Yes("Dialog4"))
        Assert.Equal(File.ReadAllText(Data & "5007.Json"), File.ReadAllText(Upload))
        Dim Sent = Mails(Before)
        Assert.Equal(2, Sent.Length)
        Assert.Contains("X-RcptTo: uitslagen@league-results.example" & vbLf, Sent(0))
        Assert.Contains("X-RcptTo: secretaris@dewittebal.example, bestuur@keuzuid.example" & vbLf, Sent(1))
        For Each Mail In Sent
            Assert.Contains("Subject: Uitslag De Witte Bal - Keu Zuid", Mail)
            Assert.Contains("Samenvattingsblad De Witte Bal - Keu Zuid.png""", Mail)
            Assert.Contains("Uitslagen De Witte Bal - Keu Zuid.png""", Mail)
        Next
        Assert.Contains("filename=5007.Json", Sent(0))
        Assert.DoesNotContain(".Json", Sent(1))
        Run(Sub() Assert.Equal("Uitslag is verstuurd", Sheet.Button5.Text))

        Before = Mails()
        Assert.StartsWith("Dialog6", Send(Sheet, No("Dialog4"), No("Dialog6")))
        Assert.Empty(Mails(Before))
        Run(Sub()
                Assert.Equal("Uitslag versturen", Sheet.Button5.Text)
                Sheet.Button2.PerformClick()
            End Sub)
    End Sub

    ' Dialog12 keeps the settings of three home teams; a fourth replaces the one chosen in Dialog22
    ' (confirmed in Dialog1). The summary's EmailInput reads those of the home team.
    <Fact>
    Public Sub TheSettingsOfAFourthTeamReplaceTheTeamChosenInDialog22()
        Dim Page = StartPage()
        If File.Exists(Settings) Then File.Delete(Settings)
        Dim Home As String = ""
        Run(Sub() Home = Page.Thuisploeg.Text)
        For Each Team In {"Noord", "Zuid", "Oost", "West"}
            Run(Sub() Page.Thuisploeg.Text = Team)
            EnterSettings(Page.EmailButton, {"smtp." & Team & ".example", "587", "", "kapitein@" & Team & ".example", "", "leden@" & Team & ".example"},
                          Sub()
                              If Team <> "West" Then Return
                              Answer("Dialog1", DialogResult.OK)
                              Run(Sub() GalroFen.My.MyProject.Forms.Dialog22.Ploeg2.PerformClick())
                              Wait(800)
                          End Sub)
        Next
        Dim Lines = File.ReadAllLines(Settings)
        Assert.Equal({"Noord", "West", "Oost"}, {Lines(0), Lines(15), Lines(30)})
        Assert.Equal({"smtp.West.example", "587", "False", "kapitein@West.example", "", "leden@West.example"}, Lines.Skip(16).Take(6))
        Run(Sub()
                Page.Thuisploeg.Text = "West"
                GalroFen.My.MyProject.Forms.Form4.EmailInput()
                Assert.Equal("leden@West.example", GalroFen.My.MyProject.Forms.Form4.EmailAdressen.Text)
                Page.Thuisploeg.Text = Home
            End Sub)
    End Sub

    ' The stops before sending, each with its message, the button ready again: no settings, no
    ' port (Dialog7), a mail server not reached and no sender (Dialog5, declined), and a recipient
    ' that the server refuses (Dialog13), while the others get the mail. Without a match ID only the
    ' mail question (Dialog1) is asked.
    <Fact>
    Public Sub SendingStopsWithTheMessageOfWhatIsWrong()
        If File.Exists(Settings) Then File.Delete(Settings)
        Dim Sheet = Summary(0)
        Assert.Equal("Dialog7:  Geen Email-instellingen gevonden", Send(Sheet, Yes("Dialog1"), Yes("Dialog7")))
        Dim Unused = 2600 ' a port with no server (the settings take at most 32767)
        Do
            Try
                Dim Free As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, Unused)
                Free.Start()
                Free.Stop()
                Exit Do
            Catch
                Unused += 1
            End Try
        Loop
        Dim Cases = {
            ({"localhost", "", "", "kapitein@dewittebal.example"}, "Dialog7:  Poort in Email configuratie niet ingesteld", "Dialog7", True),
            ({"localhost", CStr(Unused), "", "kapitein@dewittebal.example"}, "Dialog5: SMTP-Server op poort " & Unused & " niet gevonden of geen internetverbinding", "Dialog5", True),
            ({"localhost", Port, "", ""}, "Dialog5: Fout in E-mail van afzender, mail is niet verstuurd!", "Dialog5", False),
            ({"localhost", Port, "", "kapitein@dewittebal.example", "", "secretaris@dewittebal.example", "", "bestuur@keuzuid.invalid", "leden@keuzuid.example"}, "Dialog13: Uitslag is verstuurd naar de afzender", "Dialog13", False)}
        Dim Before = Mails()
        For Each c In Cases
            EnterSettings(Sheet.EmailConfigButton, c.Item1)
            Assert.Equal(c.Item2, Send(Sheet, No("Dialog1"), No(c.Item3)))
            ' (Without a sender and after a failed send the button keeps "Bezig met versturen".)
            If c.Item4 Then Run(Sub() Assert.Equal("Uitslag versturen", Sheet.Button5.Text))
        Next
        Assert.Contains("X-RcptTo: secretaris@dewittebal.example, leden@keuzuid.example" & vbLf, Assert.Single(Mails(Before)))
        Answer("Dialog3", DialogResult.OK)
        Run(Sub() Sheet.Button2.PerformClick())
    End Sub
End Class
