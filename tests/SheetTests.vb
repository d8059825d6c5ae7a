Imports System.IO
Imports Xunit

' The match sheet (Form3) and the summary (Form4) of a match whose four games have ended, opened
' from the start page as the user does: Wedstrijdblad, then "Naar samenvatting".
Public Class SheetTests
    Implements IDisposable

    Private ReadOnly Local As String = Environ("SystemDrive") & "/SeldaVik/Wedstrijddata/"
    Private ReadOnly UserMap As String = Environ("SystemDrive") & "/SeldaVik/"

    ' Home Jan 40, Piet 30, Karel 50, Luc 25 against Ann 35, Bart 45, Cor 20, Dirk 30; game 3
    ' opened by the visitor. Each game is its innings as the board writes them, white first.
    Private Shared ReadOnly Played As String()() = {
        New String() {"Jan", "40", "Ann", "35", "10", "5", "10", "5", "10", "5", "10", "5"},
        New String() {"Piet", "30", "Bart", "45", "3", "10", "3", "10", "3", "10", "3", "15"},
        New String() {"Cor", "20", "Karel", "50", "4", "10", "4", "10", "4", "10", "4", "10", "4", "9"},
        New String() {"Luc", "25", "Dirk", "30", "5", "6", "5", "6", "5", "6", "5", "6", "5", "6"}}

    ' The program started anew on the files of a match: Spelers.dat, IdNummer.dat (match 1234),
    ' Wed1..4.dat and the playing times, as the start page and the board write them.
    ' A game that is Nothing has no file (not played).
    Private Function Start(Games As String()(), Optional Openers As String = "AABA") As GalroFen.Form2
        CloseStartPage()
        If Directory.Exists(Local) Then Directory.Delete(Local, True)
        Directory.CreateDirectory(Local)
        ' No check data of another match, which would mark this one as changed (no match ID).
        File.Delete(Environ("XDG_DATA_HOME") & "/GalroFen/WedstrijdCheck.dat")
        Dim Home = {"Jan", "40", "Piet", "30", "Karel", "50", "Luc", "25"}, Away = {"Ann", "35", "Bart", "45", "Cor", "20", "Dirk", "30"}
        File.WriteAllText(Local & "Spelers.dat", String.Join(vbCrLf, {"V6", "Cafe Sport", "12", "KVA", "1e Afdeling", "Thuis", "Bezoek"}.Concat(Home).Concat(Away).Concat(Openers.Select(Function(c) CStr(c)))))
        Dim Ids As New List(Of String) From {"1234", "11", "22"}
        For i = 0 To 7 Step 2
            Ids.AddRange({Home(i), Home(i + 1), Home(i + 1), CStr(101 + i \ 2)})
        Next
        For i = 0 To 7 Step 2
            Ids.AddRange({Away(i), Away(i + 1), Away(i + 1), CStr(201 + i \ 2)})
        Next
        File.WriteAllText(Local & "IdNummer.dat", String.Join(vbCrLf, Ids))
        For n = 1 To 4
            If Games(n - 1) Is Nothing Then Continue For
            File.WriteAllText(Local & "Wed" & n & ".dat", String.Join(vbCrLf, Games(n - 1)))
            File.WriteAllText(Local & "T" & n & ".dat", "600")
            File.WriteAllText(Local & "B" & n & ".dat", "500")
        Next
        Dim Page = StartPage()
        Wait(500)
        Return Page
    End Function

    ' Wedstrijdblad and "Naar samenvatting", as clicked.
    Private Sub OpenSheets(Page As GalroFen.Form2)
        Run(Sub() Page.Wedstrijdblad.PerformClick())
        Wait(1500)
        Run(Sub() GalroFen.My.MyProject.Forms.Form3.Button4.PerformClick())
        Wait(1500)
    End Sub

    ' Back to the start page through Form4's "Terug naar beginpagina" (Dialog3: leave unsaved).
    Public Sub Dispose() Implements IDisposable.Dispose
        Answer("Dialog3", DialogResult.OK)
        Run(Sub()
                Dim Forms = GalroFen.My.MyProject.Forms
                If Application.OpenForms.OfType(Of GalroFen.Form4).Any Then Forms.Form4.Button2.PerformClick()
                If Application.OpenForms.OfType(Of GalroFen.Form3).Any Then Forms.Form3.Close()
            End Sub)
        Wait(500)
        CloseStartPage()
        If Directory.Exists(Local) Then Directory.Delete(Local, True)
    End Sub

    ' The whole job: the sheet's PNG, the summary with its match points, its PNG and the JSON.
    <Fact>
    Public Sub TheSheetAndTheSummaryOfFourEndedGames()
        Dim Page = Start(Played)
        OpenSheets(Page)
        Run(Sub()
                Dim Sheet = GalroFen.My.MyProject.Forms.Form3, Summary = GalroFen.My.MyProject.Forms.Form4
                Assert.True(Sheet.Visible And Summary.Visible)
                Assert.True(File.Exists(Sheet.Afdruk1))
                Assert.False(Sheet.Panel2View)
                ' 6 * points / TSP + 0.2 (target reached) or 0.1 per inning under 30; extra point 1/0 or 0,5 each.
                Assert.Equal({" 11,20", " 5,00", " 8,38", " 11,00", " 6,03", " 11,20", " 11,00", " 11,00"}, {Summary.Pnt1A.Text, Summary.Pnt2A.Text, Summary.Pnt3A.Text, Summary.Pnt4A.Text, Summary.Pnt1B.Text, Summary.Pnt2B.Text, Summary.Pnt3B.Text, Summary.Pnt4B.Text})
                Assert.Equal({"1", "0", "0,5", "35,58"}, {Summary.ExPnt1A.Text, Summary.ExPnt2A.Text, Summary.ExPnt4A.Text, Summary.TotPntA.Text})
            End Sub)
        Assert.Single(Directory.GetFiles(UserMap, "* Uitslagen Thuis - Bezoek.png"))
        Assert.Single(Directory.GetFiles(UserMap, "* Samenvattingsblad Thuis - Bezoek.png"))
        Dim Json = File.ReadAllText(Local & "1234.Json")
        Assert.Contains("""Wedstrijd_ID"": 12341,""Speler_Thuis_ID"": 101,""Speler_Thuis_TSP"": 40,""Speler_Thuis_GSP"": 40,", Json)
        Assert.Contains("""Wedstrijd_ID"": 12343,""Speler_Thuis_ID"": 103,""Speler_Thuis_TSP"": 50,""Speler_Thuis_GSP"": 49,", Json)
    End Sub

    ' A click on a label, as the mouse gives it.
    Private Shared Sub Click(Label As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Label, {EventArgs.Empty})
    End Sub

    ' Prints with Button4 and returns, for each PDF that the CUPS-PDF queue made, what its pages show.
    Private Function Print() As List(Of String)
        Dim Folder = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) & "/PDF"
        Directory.CreateDirectory(Folder)
        Dim Before = Directory.GetFiles(Folder)
        Run(Sub() GalroFen.My.MyProject.Forms.Form4.Button4.PerformClick())
        Dim Made As String() = {}
        For i = 1 To 60
            Wait(500)
            Made = Directory.GetFiles(Folder).Except(Before).ToArray
            If Made.Length = 2 Then Exit For
        Next
        Wait(1500)
        Return Made.Select(AddressOf Drawn).OrderBy(Function(s) s).ToList
    End Function

    ' The size in points of what each page of a PDF shows (ghostscript's bbox device), e.g. "827x581 827x581".
    Private Shared Function Drawn(Pdf As String) As String
        Using P = Process.Start(New ProcessStartInfo("gs", "-q -dBATCH -dNOPAUSE -sDEVICE=bbox """ & Pdf & """") With {.UseShellExecute = False, .RedirectStandardError = True})
            Dim Boxes = P.StandardError.ReadToEnd.Split(ControlChars.Lf).Where(Function(l) l.StartsWith("%%HiResBoundingBox:")).Select(Function(l) l.Split(" "c).Skip(1).Select(Function(v) Val(v)).ToArray)
            Return String.Join(" ", Boxes.Select(Function(b) CInt(b(2) - b(0)) & "x" & CInt(b(3) - b(1))))
        End Using
    End Function

    ' Printing on the default printer (the CUPS-PDF queue): the summary and the sheet, in colour
    ' once, then in black and white twice, as the two toggles say; the choice is kept for the next
    ' summary, opened again from the sheet with "Terug naar uitslagen". Each copy fills its page
    ' less 20 hundredths of an inch each way: the summary landscape, the sheet portrait (points).
    <Fact>
    Public Sub PrintsAsTheTogglesSayAndKeepsTheChoice()
        File.Delete(UserMap & "Settings/PrinterSettings.dat")
        OpenSheets(Start(Played))
        Run(Sub()
                Dim Summary = GalroFen.My.MyProject.Forms.Form4
                Assert.Equal({"Afdrukken in zwart-wit", "Dubbel"}, {Summary.PrintColor.Text, Summary.PrintDubbel.Text})
                Click(Summary.PrintColor)
                Click(Summary.PrintDubbel)
                Assert.Equal({"Afdrukken in kleur", "Enkelvoud"}, {Summary.PrintColor.Text, Summary.PrintDubbel.Text})
            End Sub)
        Assert.Equal({"Kleur", "Enkelvoud"}, File.ReadAllLines(UserMap & "Settings/PrinterSettings.dat"))
        Assert.Equal({"581x827", "827x581"}, Print())
        Run(Sub()
                Dim Summary = GalroFen.My.MyProject.Forms.Form4
                Assert.True(GalroFen.My.MyProject.Forms.Form2.UitslagAfgedrukt)
                Click(Summary.PrintColor)
                Click(Summary.PrintDubbel)
                Summary.Button1.PerformClick()
            End Sub)
        Wait(500)
        Run(Sub()
                Assert.False(Application.OpenForms.OfType(Of GalroFen.Form4).Any)
                GalroFen.My.MyProject.Forms.Form3.Button4.PerformClick()
            End Sub)
        Wait(1500)
        Run(Sub() Assert.Equal({"Afdrukken in zwart-wit", "Dubbel"}, {GalroFen.My.MyProject.Forms.Form4.PrintColor.Text, GalroFen.My.MyProject.Forms.Form4.PrintDubbel.Text}))
        Assert.Equal({"581x827 581x827", "827x581 827x581"}, Print())
    End Sub

    ' A game of exactly 51 innings: the sheet takes its second panel (Deel 2) for the 51st inning.
    ' Jan reaches 40 in inning 51: 6 + (30 - 51) * 0.2 = 1.80. Ann, 5 of 35 short of her target
    ' over 30 innings: 0.86 - 4.2, floored at 0, and the extra point goes to Jan.
    <Fact>
    Public Sub AGameOfFiftyOneInningsAndTheFloorOfTheMatchPoints()
        Dim Long1 As New List(Of String) From {"Jan", "40", "Ann", "35"}
        For i = 1 To 51
            Long1.AddRange({If(i > 11, "1", "0"), If(i <= 5, "1", "0")})
        Next
        OpenSheets(Start({Long1.ToArray, Played(1), Played(2), Played(3)}))
        Run(Sub()
                Dim Sheet = GalroFen.My.MyProject.Forms.Form3, Summary = GalroFen.My.MyProject.Forms.Form4
                Assert.True(Sheet.Panel2View)
                Assert.EndsWith("Deel 2.png", Sheet.Afdruk2)
                Assert.True(File.Exists(Sheet.Afdruk2))
                Assert.Equal({" 1,80", "0,00", "1", "0"}, {Summary.Pnt1A.Text, Summary.Pnt1B.Text, Summary.ExPnt1A.Text, Summary.ExPnt1B.Text})
            End Sub)
    End Sub

    ' Game 4, not played, forfeited by the home player on the start page (chosen, then a right
    ' click, Dialog1, Dialog19, Dialog8): its points and the team totals stay empty, the JSON marks
    ' the forfeit, and the other games keep their points.
    <Fact>
    Public Sub AForfeitedGameFourHasNoMatchPoints()
        Dim Page = Start({Played(0), Played(1), Played(2), Nothing})
        Run(Sub() Press(Page.W4))
        Answer("Dialog1", DialogResult.OK)
        Post(Sub() Press(Page.W4, MouseButtons.Right))
        Wait(1000)
        Answer("Dialog8", DialogResult.OK)
        Run(Sub()
                Dim Choice = GalroFen.My.MyProject.Forms.Dialog19
                Choice.FThuis.PerformClick()
                Choice.Okay.PerformClick()
            End Sub)
        Wait(1000)
        OpenSheets(Page)
        ' The forfeit changed the start page's data: its closing asks as well.
        Answer("Dialog3", DialogResult.OK)
        Run(Sub()
                Dim Summary = GalroFen.My.MyProject.Forms.Form4
                Assert.True(Summary.Visible)
                Assert.Equal({" 11,20", "", "", "", ""}, {Summary.Pnt1A.Text, Summary.Pnt4A.Text, Summary.Pnt4B.Text, Summary.ExPnt4A.Text, Summary.TotPntA.Text})
            End Sub)
        Dim Json = File.ReadAllText(Local & "1234.Json")
        Assert.Matches("""Wedstrijd_ID"": 12344,[^}]*""Speler_Thuis_FF"": 1,", Json)
    End Sub
End Class
