' Detects a backup device, checks that it is writable and has enough room, restores a match from
' it, and handles several timers and controls of the main form. USBDrivecheck picks the device
' from WMI external hard disks, or else the first ready removable drive. It stores the device root
' in the shared USBDrive, where an empty string means no device, and sets SpaceToLow, AskBackup
' and LocalUSBDriveMap. Timer4, Timer5 and GetBackup later read that state, and Timer5 clears
' USBDrive once the root stops accepting a file. GetBackup copies from LocalUSBDriveMap, so it
' depends on USBDrivecheck having set it first.
Imports System
Imports System.Threading
Imports System.Net.Mail
Imports System.IO
Imports System.IO.Ports
Imports System.CodeDom.Compiler
Imports System.Printing
Imports System.Printing.PrintTicket
Imports System.Printing.PrintSchema
Imports GalroFen.ReclameForm
Imports System.Data.OleDb
Imports WinSCP

Partial Public Class Form2
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter

    ''' <summary>
    ''' The roots ("E:\") of the logical disks on a Win32_DiskDrive, found through its partitions.
    ''' </summary>
    Friend Function LogicalDiskRoots(Drive As Object) As List(Of String)
        ' Roots are added in WMI enumeration order; a disk with no partition or no lettered volume
        ' yields an empty list.
        Dim Roots As New List(Of String)
        ' WQL object paths need backslashes doubled, so a DeviceID such as \\.\PHYSICALDRIVE1 is
        ' sent as \\\\.\\PHYSICALDRIVE1; the partition DeviceID in the inner query is passed
        ' unchanged. Drive is late bound, so its members are resolved at run time.
        For Each DiskPartition In GetObject("Winmgmts:").ExecQuery("ASSOCIATORS OF {Win32_DiskDrive.DeviceID='" & Drive.DeviceID.ToString.Replace("\", "\\") & "'} WHERE AssocClass = Win32_DiskDriveToDiskPartition")
            For Each LogicalDisk In GetObject("Winmgmts:").ExecQuery("ASSOCIATORS OF {Win32_DiskPartition.DeviceID='" & DiskPartition.DeviceID.ToString & "'} WHERE AssocClass = Win32_LogicalDiskToPartition")
                ' A logical disk Caption is its letter and colon, such as "E:", and the added
                ' backslash gives "E:\", the same form as DriveInfo.Name used further on.
                Roots.Add(LogicalDisk.Caption + "\")
            Next
        Next
        Return Roots
    End Function

    Public Sub USBDrivecheck()
        NoDriveSchangeAllowed = False
        Me.TopMost = False
        DriveISHDD = False
        Dim RequestUSBBackup As Boolean = False
        ' Slots 0 to 30 are cleared, but only slots 1 to 30 are refilled later, so slot 0 always
        ' stays empty.
        For i = 0 To 30
            ConnectedUSBDrives(i) = ""
        Next
        Try
            USBDrive = ""


            ' DrivesHD collects the roots of external hard disks and removable drives together;
            ' slot 0 is never used because DriveHD is raised before each store.
            Dim DrivesHD(30) As String
            Dim DriveHD As Byte = 0

            For Each Drive In GetObject("Winmgmts:").ExecQuery("Select * from Win32_DiskDrive")

                ' InStr gives the match position or 0, and And with the caption test is non-zero
                ' only when the media type contains the text and the caption is not empty.
                If InStr(Drive.MediaType.ToString, "External hard disk media") And Drive.Caption <> "" Then
                    For Each Root In LogicalDiskRoots(Drive)
                        DriveHD = DriveHD + 1
                        DrivesHD(DriveHD) = Root
                        ' With several external roots, USBDrive ends up as the last one
                        ' enumerated.
                        USBDrive = Root
                    Next
                End If
            Next
            If USBDrive <> "" Then
                ' DriveISHDD stays False when the device is chosen later from the removable
                ' drives.
                DriveISHDD = True

            End If

            ' DriveInfo.Name ends with a backslash, such as "E:\", which matches the form USBDrive
            ' is given above; the free space is that of the drive USBDrive lies on (the last, deepest
            ' mount whose name starts it where drives are folders, as under Mono).
            For Each disk1 As System.IO.DriveInfo In My.Computer.FileSystem.Drives
                ' IsReady skips drives with no media, which would throw on reading their free
                ' space.
                If disk1.IsReady = True Then

                    If USBDrive.StartsWith(disk1.Name) Then
                        AvailableSpace = disk1.AvailableFreeSpace
                        ' The threshold is 100,000,000 bytes; for example, 95,000,000 bytes free
                        ' sets SpaceToLow.
                        If AvailableSpace < 100000000 Then
                            SpaceToLow = True
                        Else
                            SpaceToLow = False
                        End If

                    End If
                    ' Every ready removable drive is listed in DrivesHD, even one that is not
                    ' chosen as the device.
                    If disk1.DriveType = IO.DriveType.Removable Then
                        DriveHD = DriveHD + 1
                        DrivesHD(DriveHD) = disk1.Name
                    End If

                    ' Removable drives are only a fallback. The first ready one in enumeration
                    ' order is taken, and once USBDrive is set the condition fails for the rest.
                    If USBDrive = "" And disk1.DriveType = IO.DriveType.Removable Then
                        RequestUSBBackup = True
                        USBDrive = disk1.Name
                        ' CheckUSBConnection is only consulted while the scoreboard is hidden and
                        ' this form is shown; USBDrive is tested again after it.
                        If Not Scorebord.Visible And Me.Visible Then
                            CheckUSBConnection()
                            If USBDrive <> "" Then
                                AskBackup = True
                            Else
                                AskBackup = False
                            End If
                        End If

                        If USBDrive <> "" Then
                            ' Free space is read again here. If the read throws, the device is
                            ' dropped and the sub is left before the ConnectedUSBDrives fill and
                            ' the writability test.
                            Try
                                AvailableSpace = disk1.AvailableFreeSpace
                                If disk1.AvailableFreeSpace < 100000000 Then
                                    SpaceToLow = True

                                Else
                                    SpaceToLow = False
                                End If
                            Catch ex As Exception
                                USBDrive = ""
                                Backup.Text = "Geen backup apparaat"
                                Scorebord.ScBackup.Text = "Geen backup apparaat"
                                AskBackup = False
                                Application.DoEvents()
                                Exit Sub
                            End Try

                            If USBDrive <> "" Then

                                ' When CheckUSBDrive is False the label is hidden; otherwise low
                                ' space shows the no-device text on both forms and cancels the
                                ' backup question.
                                If CheckUSBDrive = False Then
                                    Backup.Visible = False
                                ElseIf SpaceToLow Then
                                    Backup.Visible = True
                                    Backup.Text = "Geen backup apparaat"
                                    Scorebord.ScBackup.Visible = True
                                    Scorebord.ScBackup.Text = "Geen backup apparaat"
                                    AskBackup = False
                                    Application.DoEvents()
                                End If
                            End If
                        End If
                    End If
                End If
            Next
            If USBDrive <> "" Then

                ' Only filled slots are copied, so slots left over from an earlier call stay as
                ' the clearing loop at the start left them.
                For j = 1 To 30
                    If DrivesHD(j) <> "" Then
                        ConnectedUSBDrives(j) = DrivesHD(j)
                    End If
                Next
                Application.DoEvents()
                If SpaceToLow Then

                    ' NoFreeSpace turns True when the folder rule lets the drive pass, so the
                    ' drive is then kept despite the low free space.
                    Dim NoFreeSpace As Boolean = False
                    ' A removable drive must keep 1 MB free beyond the size of its
                    ' SeldaVik folder, and an external hard disk 10 MB. For example, 80
                    ' MB free with a 30 MB folder leaves 50 MB, so the drive is kept. Without that
                    ' folder the drive is dropped.
                    TotalSize = 0
                    ' RequestUSBBackup is True only when the device came from the removable
                    ' fallback, which selects the 1 MB margin instead of 10 MB.
                    If RequestUSBBackup Then
                        If Directory.Exists(USBDrive & "SeldaVik\") Then
                            If AvailableSpace - GetDirSize(USBDrive & "SeldaVik\") > 1000000 Then
                                SpaceToLow = False
                                NoFreeSpace = True
                            End If
                        End If
                    Else
                        If Directory.Exists(USBDrive & "SeldaVik\") Then
                            If AvailableSpace - GetDirSize(USBDrive & "SeldaVik\") > 10000000 Then
                                SpaceToLow = False
                                NoFreeSpace = True
                            End If
                        End If
                    End If
                    ' The drive is dropped with a dialog only when both the free-space test and
                    ' the folder rule failed; otherwise the next branch warns and keeps it.
                    If SpaceToLow = True And NoFreeSpace = False Then
                        USBDrive = ""
                        Backup.Text = "Geen backup apparaat"
                        Scorebord.ScBackup.Text = "Geen backup apparaat"
                        AskBackup = False
                        Dialog15.TopMost = True
                        Dialog15.Label1.Text = "Vrije ruimte op het backup-apparaat te klein"
                        Dialog15.Label2.Text = "Programma start zonder backup-apparaat"
                        Dialog15.ShowDialog()
                        Dialog15.Dispose()
                    Else

                        Dialog7.TopMost = True
                        With Dialog7
                            ' Dialog7 is disposed after ShowDialog, so the next use of the default
                            ' instance starts at its designed width and the widening does not
                            ' build up.
                            .Width *= 1.5
                        End With
                        Dialog7.Label1.Text = "Vrije ruimte op het backup-apparaat is zeer laag"
                        Dialog7.ShowDialog()
                        Dialog7.Dispose()

                    End If

                End If

                ' An empty $$$ folder is created locally and moved to the device root, then
                ' deleted there. A move that throws marks the device as unwritable.
                Directory.CreateDirectory(UserMap & "$$$")
                Application.DoEvents()


                ' GetBackup copies from this folder when restoring.
                LocalUSBDriveMap = USBDrive & "SeldaVik\Local"

                Try

                    My.Computer.FileSystem.MoveDirectory(UserMap & "$$$", USBDrive & "$$$", True)
                    Application.DoEvents()
                    If Directory.Exists(USBDrive & "$$$") Then
                        fso.DeleteFolder(USBDrive & "$$$", True)
                    End If
                Catch ex As Exception
                    USBDrive = ""
                    Dialog7.TopMost = True
                    With Dialog7
                        .Width *= 1.3
                    End With
                    Dialog7.Label1.Text = "USB schijf is onbeschrijfbaar"
                    Dialog7.ShowDialog()
                    Dialog7.Dispose()

                End Try

            End If
            ' Removes the local $$$ folder if the move left it behind; a failure here is ignored.
            Try
                If Directory.Exists(UserMap & "$$$") Then
                    fso.DeleteFolder(UserMap & "$$$", True)
                End If
            Catch ex As Exception
            End Try

        Catch ex As Exception


            ' Any other exception in the detection, WMI queries included, is reported as an
            ' unwritable USB disk and leaves no device selected.
            Dialog7.TopMost = True
            With Dialog7
                .Width *= 1.3
            End With
            Dialog7.Label1.Text = "USB schijf is onbeschrijfbaar"
            Dialog7.ShowDialog()
            Dialog7.Dispose()
            Backup.Visible = True
            Scorebord.ScBackup.Visible = True
            Application.DoEvents()
            Backup.Text = "Geen backup apparaat"
            Scorebord.ScBackup.Text = "Geen backup apparaat"
            USBDrive = ""
            Application.DoEvents()

        End Try

    End Sub


    Private Sub Timer4_Tick(sender As Object, e As EventArgs) Handles Timer4.Tick
        ' One-shot timer: it stops itself on its first tick.
        Timer4.Stop()
        Backup.Text = "Geen backup apparaat"
        ' The label is hidden only while a device is chosen, its space is not low and its root
        ' still exists; otherwise it keeps showing the no-device text.
        If USBDrive <> "" And SpaceToLow = False And Directory.Exists(USBDrive) Then
            Backup.Visible = False
        End If
    End Sub


    Private Sub Timer5_Tick(sender As Object, e As EventArgs) Handles Timer5.Tick
        ' Each tick writes and deletes an empty file at the device root. If either step throws,
        ' for example because the drive was pulled or is write-protected, the labels are shown and
        ' USBDrive is cleared, but their text is left as it was.
        If USBDrive <> "" Then
            Application.DoEvents()
            Try
                Using sw1 As New IO.StreamWriter(USBDrive & "$$$.$$$")

                End Using
                Application.DoEvents()
                File.Delete(USBDrive & "$$$.$$$")
                Application.DoEvents()
            Catch
                Scorebord.ScBackup.Visible = True
                Backup.Visible = True
                USBDrive = ""
            End Try
        End If

    End Sub


    ''' <summary>
    ''' Restores a match from the backup device after two confirmations. It copies the device data
    ''' over the local data, first saving a snapshot of the current data and settings under
    ''' UserMap\Backup, then rebuilds the match state through Recover.
    ''' </summary>
    Public Sub GetBackup()

        ' NoUSBv6 blocks the restore only when Spelers.dat exists and its first line is not "V6";
        ' a missing file does not block it.
        Dim NoUSBv6 As Boolean
        Me.TopMost = False

        Dialog1.Width = 800
        Dialog1.Label1.Text = "Backup vanuit het backup-apparaat terug zetten?"
        Dialog1.Text = "Scorebord ZALDEREN Backup"
        Dialog1.ShowDialog()
        If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
            Dialog1.Dispose()
            NoUSBv6 = False
            If File.Exists(USBDrive & "Spelers.dat") Then
                Using sr = New System.IO.StreamReader(USBDrive & "Spelers.dat")
                    ' On an empty file ReadLine returns Nothing, which VB compares as an empty
                    ' string, so such a file also counts as an older version.
                    If sr.ReadLine <> "V6" Then
                        NoUSBv6 = True
                    End If
                End Using
                Application.DoEvents()
                If NoUSBv6 Then
                    Dialog1.Dispose()
                    Dialog7.Width = 1000
                    Dialog7.Label1.Text = "Opgehaalde gegevens zijn van een oudere scorebordversie"
                    Dialog7.ShowDialog()
                    Dialog7.Dispose()
                    BackupLabel.Height *= 2
                    BackupLabel.Visible = True
                    BackupLabel.Text = "Wedstrijd van backup-apparaat" + vbCrLf + "is niet overgezet naar de computer"
                    BackupLabel.Refresh()
                    ' Refresh paints the label before Sleep blocks the UI thread for four seconds.
                    Threading.Thread.Sleep(4000)

                    BackupLabel.Visible = False
                    USBDrive = ""
                    AskBackup = False
                    BackupLabel.Height /= 2
                    Backup.Visible = True
                    Scorebord.ScBackup.Visible = True

                    Exit Sub

                End If
            End If

            Dialog3.Label1.Text = "Huidige gegevens worden overschreven"
            Dialog3.Text = "Scorebord ZALDEREN Backup"
            Dialog3.ShowDialog()
            If Dialog3.DialogResult = Windows.Forms.DialogResult.OK Then
                Dialog3.Dispose()
                ' At least one of Wed1.dat to Wed4.dat must be at the device root, or nothing is
                ' restored.
                If File.Exists(USBDrive & "Wed1.dat") = False And File.Exists(USBDrive & "Wed2.dat") = False And File.Exists(USBDrive & "Wed3.dat") = False And File.Exists(USBDrive & "Wed4.dat") = False Then
                    StartFromBackup = False
                    Dialog7.Label1.Text = "Geen Backup gevonden"
                    Dialog7.ShowDialog()
                    Dialog7.Dispose()
                Else
                    ' The message filter stays active until MouseOffTimer ticks, and that timer is
                    ' started on both the success and the failure paths.
                    Application.AddMessageFilter(Me)

                    Application.DoEvents()
                    LockWindowUpdate(0)
                    ' Timer5 is stopped so its file probe does not run during the copy; it is
                    ' started again after the Try.
                    Timer5.Stop()
                    SetButtonsDisabled()
                    ' Puts the mouse pointer over the horizontal middle of BackupLabel, 5 pixels
                    ' above its bottom edge.
                    SetCursorPos((BackupLabel.Right + BackupLabel.Left) / 2, BackupLabel.Bottom - 5)
                    BackupLabel.Visible = True
                    BackupLabel.BringToFront()
                    Application.DoEvents()
                    Threading.Thread.Sleep(2000)
                    Try
                        My.Computer.FileSystem.CopyDirectory(LocalUSBDriveMap, LocalMap, True)
                        ' The old snapshot is deleted first, so UserMap\Backup then holds only the
                        ' data as it was just before this restore.
                        If Directory.Exists(UserMap & "Backup") Then
                            fso.DeleteFolder(UserMap & "Backup", True)
                        End If
                        Application.DoEvents()
                        If Directory.Exists(iniDir) Then
                            ' The current match data is saved before iniDir is overwritten further
                            ' down.
                            My.Computer.FileSystem.CopyDirectory(iniDir, UserMap & "Backup\Wedstrijddata", True)
                        End If
                        Application.DoEvents()
                        If Directory.Exists(UserMap & "Settings") Then
                            My.Computer.FileSystem.CopyDirectory(UserMap & "Settings", UserMap & "Backup\Settings", True)
                        End If
                        Application.DoEvents()
                        ' Reclame is replaced as a whole from the device settings, not merged with
                        ' the local copy.
                        If Directory.Exists(USBSettingsDir & "Reclame") Then
                            If Directory.Exists(UserMap & "Settings\Reclame") Then
                                fso.DeleteFolder(UserMap & "Settings\Reclame", True)
                            End If
                            Application.DoEvents()
                            My.Computer.FileSystem.CopyDirectory(USBSettingsDir & "Reclame", UserMap & "Settings\Reclame", True)
                            Application.DoEvents()
                        End If
                        Application.DoEvents()
                        ' Email settings come from the device only when none exist locally, so an
                        ' existing local file is kept.
                        If File.Exists(UserMap & "Settings\Email_Settings.dat") = False And File.Exists(USBSettingsDir & "Email_Settings.dat") Then
                            File.Copy(USBSettingsDir & "Email_Settings.dat", UserMap & "Settings\Email_Settings.dat", True)
                        End If
                        Application.DoEvents()
                        If Directory.Exists(UserMap & "Wedstrijddata") Then
                            fso.DeleteFolder(UserMap & "Wedstrijddata", True)
                        End If
                        Application.DoEvents()
                        ' Copies the whole tree at the device root into iniDir and overwrites
                        ' files with the same name.
                        My.Computer.FileSystem.CopyDirectory(USBDrive, iniDir, True)
                        Application.DoEvents()
                        Try
                            ' The Backup.dat carried over from the device is removed from iniDir;
                            ' a failed delete is ignored.
                            If IO.File.Exists(iniDir & "Backup.dat") Then
                                fso.DeleteFile(iniDir & "Backup.dat", True)
                            End If
                        Catch
                        End Try
                        Application.DoEvents()
                        ' A stored Wedstrijddatum fixes the date and sets DateBlocked. Without it,
                        ' the date is worked out from the clock.
                        If File.Exists(USBDrive & "Wedstrijddatum") Then
                            Using nsw As New StreamReader(USBDrive & "Wedstrijddatum")
                                Datum.Text = nsw.ReadLine
                                DateBlocked = True
                            End Using
                            Application.DoEvents()
                        Else
                            ' Before 07:00 the previous day is used. For example, 02:30 gives the
                            ' day before and 07:00 gives the same day.
                            Dim SD As Byte = Now.Hour
                            If SD < 7 And SD >= 0 Then
                                NDate = Now.Date.AddDays(-1)
                            Else
                                NDate = Now.Date
                            End If
                            Datum.Text = NDate.Date
                        End If
                        ValidateDate()

                        ' Backup.dat on the device is rewritten with Pnr, UserMap and the word
                        ' Backup, the last one without a line break.
                        Using sw1 As New IO.StreamWriter(USBDrive + "Backup.dat")
                            sw1.WriteLine(Pnr)
                            sw1.WriteLine(UserMap)
                            sw1.Write("Backup")
                        End Using
                        Application.DoEvents()

                        ' ResetBackup is True while Recover runs. Afterwards the buttons of
                        ' matches that have not started are reset to GhostWhite.
                        ResetBackup = True
                        Recover()
                        If MatchStarted(1) = False Then
                            W1.BackColor = Color.GhostWhite
                        End If
                        If MatchStarted(2) = False Then
                            W2.BackColor = Color.GhostWhite
                        End If
                        If MatchStarted(3) = False Then
                            W3.BackColor = Color.GhostWhite
                        End If
                        If MatchStarted(4) = False Then
                            W4.BackColor = Color.GhostWhite
                        End If
                        ResetBackup = False

                        Application.DoEvents()
                        BackupLabel.Height *= 2
                        Application.DoEvents()
                        BackupLabel.Text = "Wedstrijd van backup-apparaat" + vbCrLf + "is overgezet naar de computer"
                        BackupLabel.Refresh()
                        Threading.Thread.Sleep(4000)
                        BackupLabel.Visible = False
                        BackupLabel.Height /= 2
                        SetButtonsEnabled()
                        If File.Exists(LocalMap & "MaxTijdPerStoot.dat") Then
                            Using sr = New System.IO.StreamReader(LocalMap & "MaxTijdPerStoot.dat")
                                ' Val yields 0 when the first line is empty or not numeric.
                                MaximumTPS = Val(sr.ReadLine)
                            End Using
                        End If
                        BackupLabel.Text = "Bezig wedstrijd backup te installeren"
                        AskBackup = False
                        ' ResetBackup is left True after a successful restore.
                        ResetBackup = True
                    Catch
                        ' Any failure during the copy or restore ends up here. The message names a
                        ' locked file whichever exception occurred, and the copies already made
                        ' stay in place.
                        MouseOffTimer.Start()
                        Application.DoEvents()
                        SetButtonsEnabled()
                        StartFromBackup = False

                        BackupLabel.Visible = False
                        Dialog13.BiggerWidth = True
                        Dialog13.Label1.Text = "Er is een bestand in gebruik door een ander programma"
                        Dialog13.Label2.Text = "Kan de backup niet uitvoeren"
                        Dialog13.ShowDialog()
                        Dialog13.Dispose()

                    End Try
                    ' Timer5 is restarted whether the restore succeeded or failed.
                    Timer5.Start()

                End If
            End If
        Else
            StartFromBackup = False

        End If

        ' Both dialogs are disposed on every path that reaches here, including a cancelled first
        ' question.
        Dialog1.Dispose()

        Dialog3.Dispose()

        MouseOffTimer.Start()
        Application.DoEvents()
        ' Setting TopMost on and then off brings the form to the front without leaving it always
        ' on top.
        Me.TopMost = True
        Application.DoEvents()
        Me.TopMost = False

        ' LockWindowUpdate with a null handle releases any window locked for drawing.
        LockWindowUpdate(IntPtr.Zero)
    End Sub
    ''' <summary>
    ''' Re-enables the help button and the four match buttons that SetButtonsDisabled turns off
    ''' during a restore.
    ''' </summary>
    Public Sub SetButtonsEnabled()
        Me.HelpKnop.Enabled = True
        Me.W1.Enabled = True
        Me.W2.Enabled = True
        Me.W3.Enabled = True
        Me.W4.Enabled = True
    End Sub
    Public Sub SetButtonsDisabled()
        Me.HelpKnop.Enabled = False
        Me.W1.Enabled = False
        Me.W2.Enabled = False
        Me.W3.Enabled = False
        Me.W4.Enabled = False

    End Sub


    Private Sub MouseOffTimer_Tick(sender As Object, e As EventArgs) Handles MouseOffTimer.Tick
        ' Ends the message filter added in GetBackup and clears MOff; the timer stops itself, so
        ' it runs once per start.
        Application.RemoveMessageFilter(Me)
        Application.DoEvents()
        MouseOffTimer.Stop()
        MOff = False


    End Sub

    Private Sub Me_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        Me.TopMost = False
        ' A right click opens the Geluidsetting dialog modally and then returns focus to LLokaal.
        If e.Button = MouseButtons.Right Then
            Geluidsetting.ShowDialog()
            Geluidsetting.Dispose()
            LLokaal.Focus()
        End If
    End Sub

    Private Sub EmailButton_Click_1(sender As Object, e As EventArgs) Handles EmailButton.Click
        ' Timer1 is stopped and its tick count reset before any early exit below.
        Timer1.Stop()
        t1tick = 0
        TopMost = False
        ' While the scoreboard is shown it is only brought to the front, and the email dialog is
        ' not opened.
        If Scorebord.Visible = True Then
            Scorebord.TopMost = True
            Exit Sub
        End If
        Me.TopMost = False
        ' A home team name is required before the email dialog can open.
        If Thuisploeg.Text = "" Then
            Dialog9.Label1.Text = "Thuisploeg niet ingevuld"
            Dialog9.ShowDialog()
            Dialog9.Dispose()
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        ' GetDriveSerialNumber and OpenPloegnaam are set on Dialog12 before it is shown.
        Dialog12.GetDriveSerialNumber()
        Dialog12.OpenPloegnaam = Thuisploeg.Text
        Dialog12.ShowDialog()
        Dialog12.Dispose()
        ' Restores the cursor saved in cur.
        Me.Cursor = cur

    End Sub

    Private Sub DiskBackUpTimer_Tick(sender As Object, e As EventArgs) Handles DiskBackUpTimer.Tick
        ' One-shot timer: detection goes to the scoreboard while it is shown, otherwise to
        ' BackUpControle.
        DiskBackUpTimer.Stop()
        If Scorebord.Visible Then
            Scorebord.DetectBackUp()
        Else
            BackUpControle()
        End If
    End Sub

    Private Sub TopmostTimer_Tick(sender As Object, e As EventArgs) Handles TopmostTimer.Tick
        ' One-shot timer that clears KeepOnTop and takes always-on-top off this form, Form3 and
        ' Form4.
        TopmostTimer.Stop()
        KeepOnTop = False
        Me.TopMost = False
        Form3.TopMost = False
        Form4.TopMost = False

    End Sub

    ''' <summary>
    ''' The four match buttons and Wedstrijdblad all call Shorttime when the mouse enters them.
    ''' </summary>
    Private Sub W1_MouseEnter() Handles W1.MouseEnter
        Shorttime()
    End Sub

    Private Sub W2_MouseEnter() Handles W2.MouseEnter
        Shorttime()
    End Sub

    Private Sub W3_MouseEnter() Handles W3.MouseEnter
        Shorttime()
    End Sub

    Private Sub W4_MouseEnter() Handles W4.MouseEnter
        Shorttime()
    End Sub

    Private Sub Wedstrijdblad_MouseEnter() Handles Wedstrijdblad.MouseEnter
        Shorttime()
    End Sub
    Private Sub PageLoadISReady_Tick(sender As Object, e As EventArgs) Handles PageLoadISReady.Tick
        ' One-shot timer that sets PageIsLoaded and puts focus on LLokaal.
        PageLoadISReady.Stop()
        PageIsLoaded = True
        Me.LLokaal.Focus()

    End Sub



    Private Sub Thuisploeg_TextChanged(sender As Object, e As EventArgs) Handles Thuisploeg.TextChanged
        ' Once PageLoaded is set, a change to the home team, the visitors or the week resets both
        ' players' points for slots 1 to 4; slot 0 is left as it is.
        If PageLoaded Then

            For i = 1 To 4
                PuntenSpelerA(i) = 0
                PuntenSpelerB(i) = 0

            Next

        End If
    End Sub

    Private Sub Bezoekers_TextChanged(sender As Object, e As EventArgs) Handles Bezoekers.TextChanged
        If PageLoaded Then

            For i = 1 To 4
                PuntenSpelerA(i) = 0
                PuntenSpelerB(i) = 0

            Next

        End If
    End Sub

    Private Sub Week_TextChanged(sender As Object, e As EventArgs) Handles Week.TextChanged
        If PageLoaded Then

            For i = 1 To 4
                PuntenSpelerA(i) = 0
                PuntenSpelerB(i) = 0

            Next

        End If
    End Sub

End Class
