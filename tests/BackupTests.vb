Imports System.IO
Imports Xunit

' The backup device: the folder that GALROFEN_BACKUP names, which the WMI stand-in reports as an
' external disk. Each test starts the program anew with its device and leaves without one.
Public Class BackupTests
    Implements IDisposable

    Private ReadOnly Device As String = Path.Combine(Path.GetTempPath, "galrofen-backup-" & Guid.NewGuid.ToString("N"))
    Private ReadOnly Local As String = Environ("SystemDrive") & "/SeldaVik/Wedstrijddata/"

    ' The program started with Folder as its backup device (Nothing: none), from empty match data.
    Private Function Start(Folder As String) As GalroFen.Form2
        CloseStartPage()
        If Directory.Exists(Local) Then Directory.Delete(Local, True)
        Environment.SetEnvironmentVariable("GALROFEN_BACKUP", Folder)
        Dim Page = StartPage()
        Wait(700)
        Return Page
    End Function

    ' A match of another computer on a device: Spelers.dat as the program writes it, game 1 with
    ' two innings, and Backup.dat naming that computer.
    Private Sub OtherComputersMatch(Data As String)
        Directory.CreateDirectory(Data)
        Directory.CreateDirectory(Path.Combine(Data, "../Local"))
        File.WriteAllText(Data & "/Spelers.dat", String.Join(vbCrLf, "V6", "Zaal Noord", "7", "", "2B", "Noord", "Zuid", "Jan", "30", "Piet", "25", "Els", "20", "Tom", "20", "Kees", "28", "Ria", "22", "Wim", "20", "An", "20", "A", "A", "A", "A"))
        File.WriteAllText(Data & "/Wed1.dat", "Jan" & vbCrLf & "30" & vbCrLf & "Kees" & vbCrLf & "28" & vbCrLf & "4" & vbCrLf & "2" & vbCrLf & "3" & vbCrLf & "5")
        File.WriteAllText(Data & "/Backup.dat", "0000000000000001" & vbCrLf & "X:\SeldaVik\" & vbCrLf & "Backup")
    End Sub

    ' Start with the device: the match is copied to it and every inning played follows on it.
    <Fact>
    Public Sub TheMatchIsKeptOnTheDeviceWhileItIsPlayed()
        Directory.CreateDirectory(Device)
        Dim Page = Start(Device)
        Dim OnDevice = Device & "/SeldaVik/Wedstrijddata/"
        Assert.True(File.Exists(OnDevice & "Backup.dat"))
        Run(Sub()
                Assert.False(Page.Backup.Visible)
                Page.Lokaal.Text = "Zaal Noord" : Page.Week.Text = "7" : Page.Afdeling.Text = "2B"
                Page.Thuisploeg.Text = "Noord" : Page.Bezoekers.Text = "Zuid"
                Page.SPT1.Text = "Jan" : Page.TSPST1.Text = "30" : Page.SPB1.Text = "Kees" : Page.TSPSB1.Text = "28"
                Page.W1.PerformClick()
            End Sub)
        Wait(1200)
        Run(Sub() Page.W1.PerformClick())
        Wait(1500)
        For Each Inning In {3, 1, 2}
            PressKeys(Enumerable.Repeat("Next", Inning).Concat({"Return"}).ToArray)
        Next
        Wait(500)
        Assert.Equal("V6", File.ReadAllLines(OnDevice & "Spelers.dat")(0))
        Assert.Equal(New String() {"Jan", "30", "Kees", "28", "3", "1", "2"}, File.ReadAllLines(OnDevice & "Wed1.dat"))
        Assert.Equal(File.ReadAllText(Local & "Wed1.dat"), File.ReadAllText(OnDevice & "Wed1.dat"))
    End Sub

    ' A device with another computer's match: shown, switched on and restored at start (Dialog13,
    ' Dialog1 twice, Dialog3); the device then names this computer.
    <Fact>
    Public Sub AtStartTheMatchOnTheDeviceIsRestored()
        OtherComputersMatch(Device & "/SeldaVik/Wedstrijddata")
        Answer("Dialog13", DialogResult.OK)
        Answer("Dialog1", DialogResult.OK)
        Answer("Dialog1", DialogResult.OK)
        Answer("Dialog3", DialogResult.OK)
        Dim Page = Start(Device)
        Assert.Equal(File.ReadAllText(Device & "/SeldaVik/Wedstrijddata/Wed1.dat"), File.ReadAllText(Local & "Wed1.dat"))
        Assert.True(File.Exists(Environ("SystemDrive") & "/SeldaVik/Backup-apparaat/Wed1.dat"))
        Run(Sub()
                Assert.Equal("Jan", Page.SPT1.Text)
                Assert.Equal("Kees", Page.SPB1.Text)
                Assert.Equal(Page.Pnr, File.ReadAllLines(Device & "/SeldaVik/Wedstrijddata/Backup.dat")(0))
            End Sub)
    End Sub

    ' A click on "Geen backup apparaat" (as Ctrl+B) on the start page finds a device with another computer's match and asks with Dialog24:
    ' "Niet gebruiken" (Cancel) drops the device, "Enkel als backup" (Ignore) keeps it unchanged
    ' and asks before the first overwrite. ("Terugzetten" restarts the program: see below.)
    <Fact>
    Public Sub ABackupOfAnotherComputerIsAskedAbout()
        Dim Page = Start(Nothing)
        Run(Sub() Assert.Equal("Geen backup apparaat", Page.Backup.Text))
        OtherComputersMatch(Device & "/SeldaVik/Wedstrijddata")
        Dim Match = File.ReadAllText(Device & "/SeldaVik/Wedstrijddata/Wed1.dat")
        Environment.SetEnvironmentVariable("GALROFEN_BACKUP", Device)
        For Each Choice In {DialogResult.Cancel, DialogResult.Ignore}
            Answer("Dialog24", Choice)
            Answered.Clear()
            Run(Sub() Press(Page.Backup))
            Assert.Equal({"Dialog24: Het backup-apparaat bevat een wedstrijd"}, Answered)
            Wait(3500)
            Run(Sub()
                    Assert.Equal(If(Choice = DialogResult.Cancel, "", Device & "\SeldaVik\Wedstrijddata\"), Page.USBDrive)
                    Assert.Equal(Choice = DialogResult.Ignore, Page.AskBackup)
                    Assert.Equal("Geen backup apparaat", Page.Backup.Text)
                End Sub)
        Next
        Assert.Equal(Match, File.ReadAllText(Device & "/SeldaVik/Wedstrijddata/Wed1.dat"))
    End Sub

    ' "Terugzetten" (PageUp, Enter) in Dialog24 after Ctrl+B restarts the program, started here on
    ' its own as the start command starts it: the program that restarted ends, the new one runs.
    <Fact>
    Public Sub AfterTerugzettenOnlyTheNewProgramRuns()
        CloseStartPage()
        If Directory.Exists(Local) Then Directory.Delete(Local, True)
        Dim Exe = Windows.Forms.Application.StartupPath & "/GalroFen.exe"
        Dim Info As New ProcessStartInfo("mono", """" & Exe & """") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Info.EnvironmentVariables("GALROFEN_BACKUP") = Device
        Try
            Using Old = Process.Start(Info)
                Old.BeginOutputReadLine() : Old.BeginErrorReadLine()
                Threading.Thread.Sleep(12000)
                OtherComputersMatch(Device & "/SeldaVik/Wedstrijddata")
                PressKeys("ctrl+b")
                Threading.Thread.Sleep(3000)
                PressKeys("Prior", "Return")
                Assert.True(Old.WaitForExit(30000), "the program that restarted still runs")
            End Using
            Assert.Single(Programs(Exe))
        Finally
            For Each Id In Programs(Exe)
                Process.GetProcessById(Id).Kill()
            Next
        End Try
    End Sub

    ' The processes that run the program Exe (by their command line).
    Private Function Programs(Exe As String) As Integer()
        Dim Found As New List(Of Integer)
        For Each Folder In Directory.GetDirectories("/proc")
            Dim Id As Integer
            Try
                If Integer.TryParse(Path.GetFileName(Folder), Id) AndAlso File.ReadAllText(Folder & "/cmdline").Contains(Exe) Then Found.Add(Id)
            Catch ex As IOException
            End Try
        Next
        Return Found.ToArray
    End Function

    ' A device with less than 100 MB free is kept only when its SeldaVik folder exists and 10 MB
    ' stay free beyond that folder's size: dropped (Dialog15) without the folder or with a big one,
    ' kept with the warning Dialog7 otherwise.
    <Fact>
    Public Sub ADeviceWithLittleRoomIsKeptOnlyWithRoomBeyondItsFolder()
        Dim Small = Environment.GetEnvironmentVariable("GALROFEN_SMALLDISK")
        Assert.True(Small <> "" AndAlso New DriveInfo(Small).AvailableFreeSpace < 100000000, "the small device of stubs/services.sh is not mounted")
        Dim Folder = Path.Combine(Small, Path.GetFileName(Device))
        Try
            For Each Room In {-1, 1000, 30000000}
                If Directory.Exists(Folder) Then Directory.Delete(Folder, True)
                Directory.CreateDirectory(Folder)
                If Room >= 0 Then
                    Directory.CreateDirectory(Folder & "/SeldaVik")
                    File.WriteAllBytes(Folder & "/SeldaVik/Groot", New Byte(Room - 1) {})
                End If
                Answer(If(Room = 1000, "Dialog7", "Dialog15"), DialogResult.OK)
                Dim Page = Start(Folder)
                Run(Sub() Assert.Equal(Room = 1000, Page.USBDrive <> ""))
                Assert.Equal(Room = 1000, File.Exists(Folder & "/SeldaVik/Wedstrijddata/Backup.dat"))
            Next
        Finally
            Directory.Delete(Folder, True)
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("GALROFEN_BACKUP", Nothing)
        CloseStartPage()
        If Directory.Exists(Device) Then Directory.Delete(Device, True)
        If Directory.Exists(Local) Then Directory.Delete(Local, True)
    End Sub
End Class
