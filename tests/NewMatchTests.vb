Imports System.IO
Imports Newtonsoft.Json.Linq
Imports Xunit

' A new match from the league server (the stand-in of stubs/ftp): Nieuw on the start page, Dialog18
' with its fetch, the line-up and its rules, OK into the start page and its files, and a
' substitution afterwards. The league's teams are those of stubs/ftp/league.py.
Public Class NewMatchTests
    Implements IDisposable

    Private ReadOnly Data As String = Environ("SystemDrive") & "/SeldaVik/Wedstrijddata/"
    Private ReadOnly Day As Date = If(Now.Hour < 7, Now.AddDays(-1), Now).Date

    ' Dialog18 as Nieuw opens it (Dialog1 answered Ja unless Confirm is False) with Team carried over
    ' from the start page, after its fetch at opening.
    Private Function Open(Team As String, Optional Confirm As Boolean = True) As GalroFen.Dialog18
        Dim Page = StartPage()
        Run(Sub() Page.Thuisploeg.Text = Team)
        If Confirm Then Answer("Dialog1", DialogResult.OK)
        Post(Sub() Press(Page.Nieuw))
        Dim D As GalroFen.Dialog18 = Nothing
        For i = 1 To 40
            Wait(250)
            Run(Sub() D = Application.OpenForms.OfType(Of GalroFen.Dialog18).FirstOrDefault)
            If D IsNot Nothing AndAlso i > 8 Then Exit For
        Next
        Assert.NotNull(D)
        Return D
    End Function

    ' The start page is started anew without the server's match, so that the next test finds it
    ' as the program starts.
    Public Sub Dispose() Implements IDisposable.Dispose
        CloseStartPage()
        If Directory.Exists(Data) Then Directory.Delete(Data, True)
        File.Delete(Environ("XDG_DATA_HOME") & "/GalroFen/WedstrijdCheck.dat")
    End Sub

    Private Function Match(HomeID As Integer) As JToken
        Dim Kalender = JArray.Parse(File.ReadAllText(Environ("GALROFEN_LEAGUE") & "/out/Kalender.json"))
        Return Kalender.Where(Function(m) CInt(m("Ontmoeting_Thuisploeg_ID")) = HomeID And CStr(m("Ontmoeting_Datum")) = Day.ToString("yyyy-MM-dd")).First
    End Function

    ' Today's match of Keu Zuid, four and four players chosen with the mouse, OK: the start page and
    ' the match files hold the line-up as the server gave it.
    <Fact>
    Public Sub TodaysMatchFillsTheStartPageAndItsFiles()
        Dim D = Open("Keu Zuid")
        Run(Sub()
                Assert.Equal("De Witte Bal", D.Bezoekers.Text)
                For Each Row In {D.Ts1, D.Ts2, D.Ts3, D.Ts4, D.Tb1, D.Tb2, D.Tb3, D.Tb4}
                    Press(Row)
                Next
                ' Jan Peeters (38) plays first, where division A asks at least 40.
                Assert.Equal("40", D.PuB1.Text)
                D.Email.Text = "kapitein@example.org"
                Press(D.OkayButton)
            End Sub)
        Wait(1000)
        Dim M = Match(102)
        Dim Page = StartPage()
        Run(Sub()
                Assert.True(D.IsDisposed)
                Assert.Equal({"Zaal Zuid", M("Ontmoeting_Speelweek").ToString, "Keu Zuid", "De Witte Bal"}, {Page.Lokaal.Text, Page.Week.Text, Page.Thuisploeg.Text, Page.Bezoekers.Text})
                Assert.Equal({"Patrick Mertens", "42", "Frank Hermans", "58"}, {Page.SPT1.Text, Page.TSPST1.Text, Page.SPT4.Text, Page.TSPST4.Text})
                Assert.Equal({"Jan Peeters", "40", "Dirk Claes", "60"}, {Page.SPB1.Text, Page.TSPSB1.Text, Page.SPB4.Text, Page.TSPSB4.Text})
                Assert.Equal(Page.Datum.Text, File.ReadAllText(Data & "Wedstrijddatum"))
            End Sub)
        Assert.Equal({"Patrick Mertens", "42", "10201"}, File.ReadAllLines(Data & "SpelersData.dat").Take(3))
        Assert.Equal({M("Ontmoeting_ID").ToString, "102", "101", "Patrick Mertens", "40", "42", "10201"}, File.ReadAllLines(Data & "IdNummer.dat").Take(7))
        Assert.Equal({M("Ontmoeting_Speelweek").ToString, "Keu Zuid", "De Witte Bal", "Patrick Mertens"}, File.ReadAllLines(Environ("XDG_DATA_HOME") & "/GalroFen/WedstrijdCheck.dat").Take(4))
        Assert.Contains("kapitein@example.org", File.ReadAllText(Data & "Email.dat"))
    End Sub

    ' The home order must not go down from place 1 to 4: the fourth pick and OK say so and OK keeps
    ' the dialog open; after Reset and a right order OK passes.
    <Fact>
    Public Sub AWrongOrderIsRefusedUntilItIsPutRight()
        Dim D = Open("Keu Zuid")
        Answered.Clear()
        Answer("Dialog7", DialogResult.OK)
        Answer("Dialog7", DialogResult.OK)
        Run(Sub()
                For Each Row In {D.Tb1, D.Tb2, D.Tb3, D.Tb4, D.Ts2, D.Ts1, D.Ts3, D.Ts4}
                    Press(Row)
                Next
            End Sub)
        Wait(600)
        Run(Sub() Press(D.OkayButton))
        Wait(600)
        Assert.Equal(2, Answered.Where(Function(a) a = "Dialog7: Volgorde van de thuisploeg is niet reglementair").Count)
        Run(Sub()
                Assert.True(D.Visible)
                Press(D.Reset)
                For Each Row In {D.Ts1, D.Ts2, D.Ts3, D.Ts4}
                    Press(Row)
                Next
                Press(D.OkayButton)
            End Sub)
        Wait(800)
        Run(Sub() Assert.True(D.IsDisposed))
        Run(Sub() Assert.Equal("Geert Jacobs", StartPage().SPT2.Text))
    End Sub

    ' A cup match (KVA) of De Drie Banden: four home players with 114 points in all, below the 120 of
    ' division B, are refused at OK; 36 raised to 42 with Dialog16 makes 120 and OK passes.
    <Fact>
    Public Sub TheCupTotalIsCheckedAndPointsCanBeRaised()
        Dim D = Open("De Drie Banden")
        Answered.Clear()
        Answer("Dialog13", DialogResult.OK)
        Run(Sub()
                Assert.Equal("KVA", D.Competitie.Text)
                For Each Row In {D.Ts1, D.Ts2, D.Ts3, D.Ts4, D.Tb2, D.Tb3, D.Tb4, D.Tb5}
                    Press(Row)
                Next
                Press(D.OkayButton)
            End Sub)
        Wait(600)
        Assert.Contains("Totaal te spelen punten van de thuisploeg is 114", Answered.Single)
        Post(Sub() Press(D.PuT4))
        Wait(800)
        Run(Sub()
                Dim Points = Application.OpenForms.OfType(Of GalroFen.Dialog16).Single
                Points.TextBox1.Text = "42"
                Press(Points.Okay)
            End Sub)
        Wait(600)
        Run(Sub() Press(D.OkayButton))
        Wait(800)
        Run(Sub()
                Assert.True(D.IsDisposed)
                Assert.Equal({"Sus Hendrickx", "42"}, {StartPage().SPT4.Text, StartPage().TSPST4.Text})
            End Sub)
        Assert.Single(Answered)
    End Sub

    ' De Witte Bal plays away today: the fetch at opening says nothing, "Wedstrijd van vandaag
    ' ophalen" says there is no home match. With the server out of reach the dialog says there is no
    ' connection, asks to try again, and goes on empty.
    <Fact>
    Public Sub WithoutAMatchOrAServerTheDialogSaysSoAndGoesOn()
        Dim D = Open("De Witte Bal")
        Answered.Clear()
        Answer("Dialog13", DialogResult.OK)
        Run(Sub() Press(D.Gegevensophalen))
        Assert.Equal({"Dialog13: Op " & Now.ToString("dd-MM-yyyy") & " is er geen thuiswedstrijd voor De Witte Bal"}, Answered)
        Run(Sub() Press(D.CanselButton))
        Wait(500)

        Dim Server As String = Nothing
        Run(Sub() Server = GalroFen.My.MyProject.Forms.Form4.ZALDERENServer)
        Run(Sub() GalroFen.My.MyProject.Forms.Form4.ZALDERENServer = "ftp://127.0.0.1:9")
        Try
            Answered.Clear()
            For Each Step1 In {("Dialog1", DialogResult.OK), ("Dialog13", DialogResult.OK), ("Dialog1", DialogResult.OK), ("Dialog13", DialogResult.OK), ("Dialog1", DialogResult.Cancel)}
                Answer(Step1.Item1, Step1.Item2)
            Next
            D = Open("Keu Zuid", False)
            Wait(1500)
            Assert.Equal({"Dialog13: Geen verbinding met ZALDEREN-server", "Dialog1: Opnieuw proberen te verbinden?"}, Answered.Skip(1).Take(2))
            Assert.Equal(5, Answered.Count)
            Run(Sub()
                    Assert.True(D.Visible And D.Ts1.Text = "")
                    Press(D.CanselButton)
                End Sub)
            Wait(500)
        Finally
            Run(Sub() GalroFen.My.MyProject.Forms.Form4.ZALDERENServer = Server)
        End Try
    End Sub

    ' While game 2 is played a home player is substituted (right button, Vermelding, SpelersAanpassen):
    ' at place 1 the only other player, Frank Hermans (58), is above place 2 and marked, and Down
    ' highlights him and leaves the empty rows empty; at place 4, after 55 at place 3, he fits, is
    ' preselected and taken, and the change is noted. With Guido Aerts, the one left, out of the
    ' team, place 3 has no candidate: Up, Left and Enter (OK) close without a change.
    <Fact>
    Public Sub ASubstitutionKeepsTheOrderAndIsNoted()
        Dim D = Open("Keu Zuid")
        Run(Sub()
                For Each Row In {D.Ts1, D.Ts2, D.Ts3, D.Ts5, D.Tb1, D.Tb2, D.Tb3, D.Tb4}
                    Press(Row)
                Next
                Press(D.OkayButton)
            End Sub)
        Wait(800)
        Dim Page = StartPage()
        Run(Sub() Page.MatchStarted(2) = True)
        Try
            For Each Place In {1, 4}
                Answer("Vermelding", DialogResult.OK)
                Post(Sub() Press(If(Place = 1, Page.SPT1, Page.SPT4), MouseButtons.Right))
                Wait(1200)
                Run(Sub()
                        Dim S = Application.OpenForms.OfType(Of GalroFen.SpelersAanpassen).Single
                        Assert.Equal({"Frank Hermans", "58"}, {S.VervangSpeler1.Text, S.VervangPunten1.Text})
                        Assert.Equal(Place = 1, S.VervangSpeler1.BackColor = Color.OrangeRed)
                        Assert.Equal(Place = 4, S.S1.Visible)
                    End Sub)
                If Place = 1 Then PressKeys("Down")
                Run(Sub()
                        Dim S = Application.OpenForms.OfType(Of GalroFen.SpelersAanpassen).Single
                        Assert.Equal({Color.Lime, Color.LightGray}, {S.VervangSpeler1.BackColor, S.VervangSpeler2.BackColor})
                        Press(If(Place = 1, S.Cancel_Button, S.OK_Button))
                    End Sub)
                Wait(500)
            Next
            Run(Sub() Page.ThuisPloegSpelers(5) = "")
            Answer("Vermelding", DialogResult.OK)
            Post(Sub() Press(Page.SPT3, MouseButtons.Right))
            Wait(1200)
            PressKeys("Up", "Left", "Return")
            Wait(500)
            Assert.Null(OpenForm("SpelersAanpassen"))
            Run(Sub() Assert.Equal({"Eddy Willems", "55"}, {Page.SPT3.Text, Page.TSPST3.Text}))
            Run(Sub() Assert.Equal({"Patrick Mertens", "Frank Hermans", "58"}, {Page.SPT1.Text, Page.SPT4.Text, Page.TSPST4.Text}))
            Assert.Equal("Wedstrijd 4 Guido Aerts (Keu Zuid) vervangen door Frank Hermans", File.ReadAllLines(Data & "Meldingen.dat")(3))
        Finally
            Run(Sub() Page.MatchStarted(2) = False)
        End Try
    End Sub
End Class
