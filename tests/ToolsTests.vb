Imports System.IO
Imports Xunit

' The start page's tools: sound settings (F9), help (F1), the remote's test (Ctrl+R) and start
' with Windows (Ctrl+O).
Public Class ToolsTests
    ' The start page ready for its keys, with the focus on LLokaal (no field).
    Private Function OnLLokaal() As GalroFen.Form2
        Dim Page = StartPage()
        Wait(700)
        Run(Sub() Page.LLokaal.Focus())
        Return Page
    End Function

    ' A key pressed on the start page (KeyDown as the form gets it); Post for one that opens a
    ' modal form, which then stays open while the test goes on.
    Private Sub KeyDown(Page As GalroFen.Form2, Key As Keys, Optional Modal As Boolean = False)
        Dim Down As Action = Sub() GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Page, {New KeyEventArgs(Key)})
        If Modal Then Post(Down) Else Run(Down)
        Wait(If(Modal, 1000, 100))
    End Sub

    ' A press and release of Key on Target (KeyDown, then KeyUp after the program's handling).
    Private Sub Hold(Target As Control, Key As Keys)
        For Each Name In {"OnKeyDown", "OnKeyUp"}
            Run(Sub() GetType(Control).GetMethod(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Target, {New KeyEventArgs(Key)}))
            Wait(130)
        Next
    End Sub

    ' A key as the form's ProcessCmdKey gets it: the volume keys, which the X server does not hand
    ' on as such. True when the form took the key, so that it goes no further.
    Private Function CmdKey(Target As Func(Of Form), Key As Keys) As Boolean
        Dim Taken As Boolean
        Run(Sub()
                Dim F = Target()
                Taken = F.GetType.GetMethod("ProcessCmdKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F, {New Message, Key})
            End Sub)
        Return Taken
    End Function

    ' Ctrl+O: Ctrl goes down first (Mono's SendKeys sends it after the O), then O.
    Private Sub CtrlO(Page As GalroFen.Form2)
        KeyDown(Page, Windows.Forms.Keys.ControlKey)
        Hold(Page, Windows.Forms.Keys.O)
    End Sub

    ' Three steps down and two up in the sound settings, then a restart: the level is back, and
    ' F11 on the start page takes one more step down.
    <Fact>
    Public Sub VolumeIsKeptAcrossARestart()
        Dim Page = OnLLokaal()
        Dim Before, Level As Integer
        Run(Sub() Before = Page.GetVol())
        KeyDown(Page, Windows.Forms.Keys.F9, True)
        Dim Sound = OpenForm("Geluidsetting")
        For Each Key In {Windows.Forms.Keys.NumPad2, Windows.Forms.Keys.NumPad2, Windows.Forms.Keys.NumPad2, Windows.Forms.Keys.NumPad8, Windows.Forms.Keys.NumPad8}
            Hold(Sound, Key)
        Next
        Run(Sub() Assert.Equal(Before - 2 & "%", GalroFen.My.MyProject.Forms.Geluidsetting.Volume.Text))
        Hold(Sound, Windows.Forms.Keys.Enter)
        Assert.Null(OpenForm("Geluidsetting"))
        CloseStartPage()
        ' Closing saves the level and gives the device back the level it had at start.
        Assert.Equal((Before - 2).ToString, File.ReadAllText(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "/GalroFen/Volume.dat").Trim)
        Run(Sub() Level = Page.GetVol())
        Assert.Equal(Before, Level)
        Page = OnLLokaal()
        Run(Sub() Assert.Equal(Before - 2, Page.GetVol()))
        KeyDown(Page, Windows.Forms.Keys.F11)
        Run(Sub() Assert.Equal(Before - 4, Page.GetVol()))
        ' The keyboard's volume keys step as they are named, on the start page and on the board, and
        ' are taken there, so that Windows does not step the volume a second time.
        CmdKey(Function() Page, Windows.Forms.Keys.VolumeUp)
        Run(Sub() Assert.Equal(Before - 2, Page.GetVol()))
        Assert.True(CmdKey(Function() GalroFen.My.MyProject.Forms.Scorebord, Windows.Forms.Keys.VolumeDown))
        Run(Sub() Assert.Equal(Before - 4, Page.GetVol()))
    End Sub

    ' Ctrl+R, the remote's test: a key within a second of the first PageDown (the remote sending
    ' too much) shows the failure, which stays until the next key.
    <Fact>
    Public Sub ARemoteKeyTooSoonShowsTheFailure()
        Dim Page = OnLLokaal()
        KeyDown(Page, Windows.Forms.Keys.ControlKey)
        KeyDown(Page, Windows.Forms.Keys.R, True)
        Dim Remote = CType(OpenForm("RemoteSetting"), GalroFen.RemoteSetting)
        For Each Key In {Windows.Forms.Keys.PageUp, Windows.Forms.Keys.PageDown, Windows.Forms.Keys.PageUp}
            CmdKey(Function() Remote, Key)
        Next
        Wait(300)
        Run(Sub() Assert.Equal(Color.OrangeRed, Remote.Label1.BackColor))
        Run(Sub() Remote.Close())
        Wait(300)
    End Sub

    ' The search box and Zoeken show between Sluiten and the screen's right edge. "volume" is
    ' twice in the help text: Enter in the search box selects the first, Enter again the second,
    ' a third says there is nothing further; a word that is not there says so at once.
    <Fact>
    Public Sub HelpSearchGoesFromHitToHit()
        KeyDown(OnLLokaal(), Windows.Forms.Keys.F1, True)
        Dim Help = CType(OpenForm("Help"), GalroFen.Help)
        Run(Sub()
                For Each Shown As Control In {Help.TextBox2, Help.Zoeken}
                    Assert.InRange(Shown.Left, Help.Sluiten.Right, Screen.PrimaryScreen.Bounds.Width - Shown.Width)
                Next
            End Sub)
        Dim Text = ""
        Run(Sub()
                Text = Help.TextBox1.Text.ToUpper
                Help.TextBox2.Text = "volume"
            End Sub)
        Dim First = Text.IndexOf("VOLUME"), Second = Text.IndexOf("VOLUME", First + 1)
        Hold(Help.TextBox2, Windows.Forms.Keys.Enter)
        Run(Sub() Assert.Equal({First, 6}, {Help.TextBox1.SelectionStart, Help.TextBox1.SelectionLength}))
        Hold(Help.TextBox1, Windows.Forms.Keys.Enter)
        Run(Sub() Assert.Equal({Second, 6}, {Help.TextBox1.SelectionStart, Help.TextBox1.SelectionLength}))
        Answer("NoWordFound", DialogResult.OK)
        Hold(Help.TextBox1, Windows.Forms.Keys.Enter)
        Assert.Equal("NoWordFound: Geen verdere resultaten gevonden", Answered.Last)
        Run(Sub() Assert.Equal(0, Help.TextBox1.SelectionStart))
        Run(Sub() Help.TextBox2.Text = "kangoeroe")
        Answer("NoWordFound", DialogResult.OK)
        Hold(Help.TextBox2, Windows.Forms.Keys.Enter)
        Assert.Equal("NoWordFound: Niets gevonden", Answered.Last)
        ' Any other key in the text closes the help.
        Hold(Help.TextBox1, Windows.Forms.Keys.X)
        Wait(300)
        Assert.Null(OpenForm("Help"))
    End Sub

    ' Ctrl+O writes the shortcut in the start-up folder (removing one under the old name first),
    ' Ctrl+O again removes it, each with its message.
    <Fact>
    Public Sub StartWithWindowsIsSwitchedOnAndOff()
        Dim Folder = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "/Microsoft/Windows/Start Menu/Programs/Startup/"
        File.Delete(Folder & "Scorebord ZALDEREN.lnk")
        File.WriteAllText(Folder & "Biljart Scorebord.lnk", "")
        Dim Page = OnLLokaal()
        Answer("Dialog7", DialogResult.OK)
        CtrlO(Page)
        Assert.Equal("Dialog7: Scorebord opstarten met Windows aan", Answered.Last)
        Assert.Contains("Exec=" & Windows.Forms.Application.StartupPath & "\GalroFen.exe", File.ReadAllText(Folder & "Scorebord ZALDEREN.lnk"))
        Assert.False(File.Exists(Folder & "Biljart Scorebord.lnk"))
        Run(Sub() Page.LLokaal.Focus())
        Answer("Dialog7", DialogResult.OK)
        CtrlO(Page)
        Assert.Equal("Dialog7: Scorebord opstarten met Windows uit", Answered.Last)
        Assert.False(File.Exists(Folder & "Scorebord ZALDEREN.lnk"))
    End Sub
End Class
