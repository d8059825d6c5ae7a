Imports System.IO
Imports Xunit

' A game of a match on the scoreboard: chosen on the start page, opened with W1 and played with the
' keys of the remote through the X server (PageDown counts a run up, PageUp down, Enter closes an
' inning, C corrects, Home leaves, Escape leaves an ended game).
Public Class PlayTests
    Implements IDisposable

    Private ReadOnly Local As String = Environ("SystemDrive") & "/SeldaVik/Wedstrijddata/"

    ' The program started anew on an empty data folder, or on Spelers.dat with game 1 Jan Peeters
    ' (target A) at home against Luc Maes (target B), the home player breaking, and Innings as the
    ' stored runs of Wed1.dat.
    Private Function Start(Optional A As String = Nothing, Optional B As String = Nothing, Optional Innings As String = Nothing) As GalroFen.Form2
        CloseStartPage()
        If Directory.Exists(Local) Then Directory.Delete(Local, True)
        Directory.CreateDirectory(Local)
        If A IsNot Nothing Then
            File.WriteAllText(Local & "Spelers.dat", String.Join(vbCrLf, {"V6", "Zaal Noord", "12", "", "Derde A", "De Keu A", "Sport B", "Jan Peeters", A, "Piet Janssens", "12", "Karel De Smet", "15", "Tom Wouters", "20", "Luc Maes", B, "Erik Claes", "9", "Bart Peeters", "25", "Dirk Vos", "18", "A", "A", "A", "A"}))
        End If
        If Innings IsNot Nothing Then File.WriteAllText(Local & "Wed1.dat", String.Join(vbCrLf, {"Jan Peeters", A, "Luc Maes", B}) & Innings)
        Dim Page = StartPage()
        Wait(500)
        Return Page
    End Function

    ' W1 clicked once to choose it (and Home, when given, clicked to let the home player break),
    ' then again to open the board.
    Private Function Board(Page As GalroFen.Form2, Optional Home As Boolean = False) As GalroFen.Scorebord
        Run(Sub() Page.W1.PerformClick())
        Wait(1200)
        If Home Then Run(Sub() Press(Page.LThuisploeg))
        Run(Sub() Page.W1.PerformClick())
        Wait(2000)
        Return OpenForm("Scorebord")
    End Function

    ' Each run counted up with PageDown and closed with Enter, turn by turn.
    Private Sub Play(ParamArray Runs() As Integer)
        For Each R In Runs
            PressKeys(Enumerable.Repeat("Next", R).Concat({"Return"}).ToArray)
        Next
    End Sub

    Private Function Lines() As String()
        Return File.ReadAllLines(Local & "Wed1.dat").Skip(4).ToArray
    End Function

    Private Function Texts(S As GalroFen.Scorebord, ParamArray Names() As String) As String()
        Dim Found As String() = Nothing
        Run(Sub() Found = Names.Select(Function(n) S.Controls.Find(n, True)(0).Text).ToArray)
        Return Found
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Run(Sub() If Application.OpenForms.OfType(Of GalroFen.Scorebord).Any Then GalroFen.My.MyProject.Forms.Scorebord.Close())
        Wait(300)
    End Sub

    ' The job end to end: the match typed on the start page, W1 chosen with the home player to
    ' break, A makes his 10 in two innings and B his 8 in the same two; the file holds the runs, the
    ' board the totals, high runs, averages and end points, and W1 turns lime on leaving.
    <Fact>
    Public Sub AGameTypedAndPlayedToItsEnd()
        Dim Page = Start()
        Run(Sub()
                Page.Lokaal.Text = "Zaal Noord" : Page.Week.Text = "12" : Page.Afdeling.Text = "Derde A"
                Page.Thuisploeg.Text = "De Keu A" : Page.Bezoekers.Text = "Sport B"
                Page.SPT1.Text = "Jan Peeters" : Page.TSPST1.Text = "10" : Page.SPB1.Text = "Luc Maes" : Page.TSPSB1.Text = "8"
            End Sub)
        Dim S = Board(Page, Home:=True)
        Play(3, 2, 7, 6)
        Assert.Equal({"3", "2", "7", "6"}, Lines())
        Assert.Equal({"10", "8", "2", "7", "6", "5,000", "4,000", "11,60", "11,60"}, Texts(S, "BPA", "BPB", "BRT", "HSA", "HSB", "GemA", "GemB", "EindpuntenA", "EindpuntenB"))
        PressKeys("Escape")
        Wait(500)
        Run(Sub() Assert.Equal(Color.Lime, Page.W1.BackColor))
        Assert.Null(OpenForm("Scorebord"))
    End Sub

    ' A target above 255, more than the board counts, is refused on W1 as missing match data
    ' instead of stopping the start page with an overflow; the board stays closed.
    <Fact>
    Public Sub ATargetAbove255IsRefused()
        Dim Page = Start()
        Answered.Clear()
        Answer("Dialog7", DialogResult.OK)
        Run(Sub()
                Page.Lokaal.Text = "Zaal Noord" : Page.Week.Text = "12" : Page.Afdeling.Text = "Derde A"
                Page.Thuisploeg.Text = "De Keu A" : Page.Bezoekers.Text = "Sport B"
                Page.SPT1.Text = "Jan Peeters" : Page.TSPST1.Text = "300" : Page.SPB1.Text = "Luc Maes" : Page.TSPSB1.Text = "8"
                Page.W1.PerformClick()
            End Sub)
        Wait(600)
        Assert.Equal({"Dialog7: Er ontbreken wedstrijdgegevens"}, Answered)
        Assert.Null(OpenForm("Scorebord"))
        ' A target above 100 gets a warning when the page is left; the next test starts anew.
        Run(Sub() Page.TSPST1.Text = "10")
    End Sub

    ' A's run stops at his target (the 12th PageDown does nothing); B still has his equalising
    ' inning and the game ends after it, with B's end points from his share of the target.
    <Fact>
    Public Sub TheTargetCapsTheRunAndBHasTheEqualisingInning()
        Dim S = Board(Start("10", "8"))
        Play(12)
        Assert.Equal({"10", "1", "10,000"}, Texts(S, "BPA", "BRT", "GemA"))
        Run(Sub() Assert.False(S.BeginKnop.Visible))
        Play(5)
        Assert.Equal({"10", "5"}, Lines())
        ' A: (60 - 1) x 0,2; B: 6 x 5/8 + (30 - 1) x 0,1.
        Assert.Equal({"11,80", "6,65", "5,000"}, Texts(S, "EindpuntenA", "EindpuntenB", "GemB"))
    End Sub

    ' A game stored as ended in inning 40, opened again: the winner gets (60 - 40) x 0,2 = 4 and the
    ' loser, whose share 6 x 1/40 + (30 - 40) x 0,2 is below zero, gets 0, whichever of the two won.
    <Fact>
    Public Sub TheLosersEndPointsDoNotGoBelowZero()
        Dim Between = String.Concat(Enumerable.Repeat(vbCrLf & "0", 76))
        Dim S = Board(Start("10", "40", vbCrLf & "0" & vbCrLf & "1" & Between & vbCrLf & "10" & vbCrLf & "0"))
        Assert.Equal({"4", "0"}, Texts(S, "EindpuntenA", "EindpuntenB"))
        Dispose()
        S = Board(Start("40", "10", vbCrLf & "1" & vbCrLf & "0" & Between & vbCrLf & "0" & vbCrLf & "10"))
        Assert.Equal({"0", "4"}, Texts(S, "EindpuntenA", "EindpuntenB"))
    End Sub

    ' C in A's turn reopens B's last inning: PageUp takes one off and Enter writes it again. Left
    ' with Home (Dialog8: PageUp for yes, Enter), the running game reopens where it stopped.
    <Fact>
    Public Sub ACorrectionIsWrittenAndTheRunningGameReopens()
        Dim Page = Start("10", "8")
        Dim S = Board(Page)
        Play(3, 2)
        PressKeys("c")
        Assert.Equal({"2", "0", "3"}, Texts(S, "NPB", "BPB", "BPA"))
        PressKeys("Prior", "Return")
        Assert.Equal({"3", "1"}, Lines())
        Assert.Equal({"1", "1", "1,000"}, Texts(S, "BPB", "HSB", "GemB"))
        PressKeys("Home")
        Assert.NotNull(OpenForm("Dialog8"))
        PressKeys("Prior", "Return")
        Wait(800)
        Assert.Null(OpenForm("Scorebord"))
        S = Board(Page)
        Assert.Equal({"3", "1", "1", "3", "1", "3,000", "1,000"}, Texts(S, "BPA", "BPB", "BRT", "HSA", "HSB", "GemA", "GemB"))
    End Sub

    ' A game stored at inning 99 with A's run entered reopens in B's turn with its totals and
    ' averages; C takes A's line of inning 99 out of the file and Enter writes it back once.
    <Fact>
    Public Sub AtInning99ACorrectionOfATakesHisLineOut()
        Dim Stored = vbCrLf & "2" & String.Concat(Enumerable.Repeat(vbCrLf & "0", 195)) & vbCrLf & "1"
        Dim S = Board(Start("10", "8", Stored))
        Assert.Equal({"3", "0", "99", "2", "0,030"}, Texts(S, "BPA", "BPB", "BRT", "HSA", "GemA"))
        PressKeys("c")
        Assert.Equal(196, Lines.Length)
        Assert.Equal({"1", "2", "98"}, Texts(S, "NPA", "BPA", "BRT"))
        PressKeys("Return")
        Assert.Equal(197, Lines.Length)
        Assert.Equal({"3", "99"}, Texts(S, "BPA", "BRT"))
    End Sub

    ' A board left open for longer than the start page's 12 s focus timer still takes a run and
    ' Enter: the pointer that the board parks gives the start page (under it) a MouseEnter, which
    ' starts that timer with every field filled.
    <Fact>
    Public Sub ABoardLeftOpenPastTheStartPagesTimerStillTakesKeys()
        Dim Page = Start("10", "8")
        MovePointer(Page.W1)
        Dim S = Board(Page)
        Wait(13000)
        Play(2)
        Assert.Equal({"2"}, Lines())
        Assert.Equal({"2", "1"}, Texts(S, "BPA", "BRT"))
    End Sub

    ' The finger-snap screen (3) closes by itself and gives the keys back to the board.
    <Fact>
    Public Sub AfterTheSoundScreenTheBoardTakesKeysAgain()
        Dim S = Board(Start("10", "8"))
        PressKeys("3")
        Wait(2500)
        Assert.Null(OpenForm("Vingerknip"))
        PressKeys("Next")
        Assert.Equal({"1"}, Texts(S, "NPA"))
    End Sub
End Class
