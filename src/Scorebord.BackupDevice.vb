' Finds a drive to hold backups, checks its free space and whether it can be written to, then
' copies the settings folder onto it and leaves a Backup.dat marker there. The rest of the partial
' class holds one-shot timers, score-time counting, focus handling and scoreboard colours.
' DetectBackUp is the entry point: it sets Form2.CheckUSBDrive and calls USBDrivecheck, which
' fills Form2.USBDrive, ConnectedUSBDrives and AvailableSpace. DetectBackUp then points USBDrive
' at the SeldaVik\Wedstrijddata\ folder, does the copy, and starts TextViewTimer to settle the
' button's final state. All of these share Form2 fields, and they share the cursor counter
' Form2.MouseStatus, which every dialog raises to show the cursor and lowers again afterwards.
Imports System.Drawing.Printing
Imports System.IO
Imports System.Media
Imports NAudio.Wave
Imports Newtonsoft.Json
Imports System.Management
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.IO.Compression
Imports System.Threading


Partial Public Class Scorebord
    Inherits System.Windows.Forms.Form

    Sub USBDrivecheck()
        ' MouseHideTimer stays stopped during the check; TextViewTimer_Tick restarts it only when
        ' no usable drive is left.
        MouseHideTimer.Stop()
        Dim SpaceOK As Boolean = False
        Form2.NoDriveSchangeAllowed = False
        Form2.DriveISHDD = False
        Dim OldUSBdriveDetect As Boolean = False
        ' Clears all 31 slots (0 to 30), so drives from an earlier check cannot survive into this
        ' one.
        For USBLoop As Integer = 0 To 30
            Form2.ConnectedUSBDrives(USBLoop) = ""
        Next
        Try
            Form2.USBDrive = ""
            ' FlashCount is raised before each store, so slot 0 is never used and found drives
            ' fill slots 1 upward. A 31st entry would index past 30 and fall into the outer Catch.
            Dim FlashDrive(30) As String
            Dim FlashCount As Byte = 0
            ' Late-bound WMI query over every physical disk; only disks whose MediaType mentions
            ' external hard disk media and which have a caption are used.
            Dim collection As Object = GetObject("Winmgmts:").ExecQuery("Select * from Win32_DiskDrive")
            For Each objx In collection
                If InStr(objx.MediaType.ToString, "External hard disk media") And objx.Caption <> "" Then
                    ' Each root that Form2.LogicalDiskRoots yields for the disk is recorded, and
                    ' the last one becomes Form2.USBDrive.
                    For Each Root In Form2.LogicalDiskRoots(objx)
                        FlashCount += 1
                        FlashDrive(FlashCount) = Root
                        Form2.USBDrive = Root
                    Next
                    ' When the check was not started through DetectBackUp, CheckUSBDrive is False
                    ' and the backup button is hidden.
                    If Form2.CheckUSBDrive = False Then ScBackup.Visible = False
                End If
            Next
            If Not Form2.USBDrive = "" Then Form2.DriveISHDD = True
            For Each aa As System.IO.DriveInfo In My.Computer.FileSystem.Drives '16-10-2021 pointer voor drivecheck toegevoegd
                If aa.IsReady Then
                    ' The drive Form2.USBDrive lies on (a mount folder under Mono; see Form2.USBDrivecheck).
                    If Form2.USBDrive.StartsWith(aa.Name) Then
                        ' SpaceOK turns True when free space is below 100,000,000 bytes, so True
                        ' here marks low space, not enough space.
                        Form2.AvailableSpace = aa.AvailableFreeSpace
                        If Form2.AvailableSpace < 100000000 Then SpaceOK = True
                        '16-10-2021 else hier weg gelaten, alleen kiezen voor geschikte 
                    End If

                    ' Removable drives are added after the WMI roots in the same FlashDrive array.
                    If aa.DriveType = IO.DriveType.Removable Then
                        FlashCount += 1
                        FlashDrive(FlashCount) = aa.Name
                    End If
                    Application.DoEvents()
                    ' Once USBDrive is set, whether by WMI or by an earlier pass of this loop, the
                    ' connection is checked again for every later ready drive. DriveNotReadable,
                    ' set by CheckUSBConnection, decides whether the warning appears.
                    If Form2.USBDrive <> "" Then
                        CheckUSBConnection()
                        Application.DoEvents()
                        If DriveNotReadable Then
                            ' Calls ShowCursor(True) until the returned count is no longer
                            ' negative, so the cursor is visible while the dialog is open.
                            Do While Form2.MouseStatus < 0
                                Form2.MouseStatus = Form2.ShowCursor(True)
                            Loop
                            Dialog7.TopMost = True
                            ' Dispose after ShowDialog makes the next use of the default Dialog7
                            ' instance start again from its designer width, so this factor does
                            ' not add up across calls.
                            Dialog7.Width = Dialog7.Width * 1.5
                            Dialog7.Label1.Text = "USB verbinding van Backup schijf is verbroken of Backup schijf is onbeschrijfbaar"
                            Dialog7.TopMost = True
                            ' While the dialog is open, a LostFocus on this form triggers the
                            ' TopMost pulse in Me_GotFocus.
                            LostTopMostCheck = True
                            Dialog7.ShowDialog()
                            Dialog7.Dispose()
                            LostTopMostCheck = False
                        End If
                    Else
                        ' Fallback when no external disk was found: the first ready removable
                        ' drive is taken, and OldUSBdriveDetect records this so the looser
                        ' 1,000,000-byte margin applies further down.
                        If Form2.USBDrive = "" And aa.DriveType = IO.DriveType.Removable Then
                            OldUSBdriveDetect = True
                            Form2.USBDrive = aa.Name
                            CheckUSBConnection()
                            Application.DoEvents()
                            If Form2.USBDrive = "" And DriveNotReadable Then
                                Do While Form2.MouseStatus < 0
                                    Form2.MouseStatus = Form2.ShowCursor(True)
                                Loop
                                Dialog7.TopMost = True
                                Dialog7.Width = Dialog7.Width * 1.5
                                Dialog7.Label1.Text = "USB verbinding van Backup schijf is verbroken of Backup schijf is onbeschrijfbaar"
                                LostTopMostCheck = True
                                Dialog7.ShowDialog()
                                Dialog7.Dispose()
                                LostTopMostCheck = False
                            End If
                            If Form2.USBDrive <> "" Then
                                Try
                                    Form2.AvailableSpace = aa.AvailableFreeSpace
                                    ' SpaceOK is reset for this drive only, so a low-space result
                                    ' from an earlier drive is overwritten.
                                    If aa.AvailableFreeSpace < 100000000 Then
                                        SpaceOK = True
                                    Else
                                        SpaceOK = False
                                    End If
                                Catch ex As Exception
                                    ' If the free space cannot be read, the drive is dropped and
                                    ' the whole Sub returns at once. This skips the copy into
                                    ' ConnectedUSBDrives and the cursor-hiding loop at the end.
                                    Form2.USBDrive = ""
                                    Form2.Backup.Text = "Geen backup apparaat"
                                    ScBackup.Text = "Geen backup apparaat"
                                    Application.DoEvents()
                                    Exit Sub
                                End Try
                                If Form2.USBDrive <> "" Then
                                    If Form2.CheckUSBDrive = False Then
                                        ScBackup.Visible = False
                                        Form2.Backup.Visible = False
                                    Else
                                        ' With low space, the buttons stay visible and still read
                                        ' "Geen backup apparaat".
                                        If SpaceOK = True Then
                                            Form2.Backup.Visible = True
                                            Form2.Backup.Text = "Geen backup apparaat"
                                            ScBackup.Visible = True
                                            ScBackup.Text = "Geen backup apparaat"
                                            Application.DoEvents()
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If


                End If

            Next '16-01-2022 bovenstaande naar boven toe bekijkend
            ' Copies only the filled slots 1 to 30; slot 0 of ConnectedUSBDrives stays as cleared
            ' above.
            For FlashLoop As Integer = 1 To 30
                If Not FlashDrive(FlashLoop) = "" Then Form2.ConnectedUSBDrives(FlashLoop) = FlashDrive(FlashLoop)
            Next FlashLoop
            Application.DoEvents()
            ' Low space is accepted only when a SeldaVik folder already exists and free space
            ' minus that folder's size is above the margin. For example, with 50,000,000 free, a
            ' folder of 20,000,000 and the 10,000,000 margin, 30,000,000 passes: OK is set and
            ' only the "zeer laag" warning is shown. With no folder, the drive is dropped.
            If SpaceOK = True Then
                Dim OK As Boolean = False
                Form2.TotalSize = 0
                If OldUSBdriveDetect Then
                    If Directory.Exists(Form2.USBDrive & "SeldaVik\") Then
                        ' The margin here is 1,000,000 bytes, one tenth of the 10,000,000 used for
                        ' drives found through WMI.
                        If Form2.AvailableSpace - GetDirSize(Form2.USBDrive & "SeldaVik\") > 1000000 Then
                            SpaceOK = False
                            OK = True
                        End If
                    End If
                ElseIf Directory.Exists(Form2.USBDrive & "SeldaVik\") Then
                    If Form2.AvailableSpace - GetDirSize(Form2.USBDrive & "SeldaVik\") > 10000000 Then
                        SpaceOK = False
                        OK = True
                    End If
                End If
                ' This branch drops the drive; the Else branch keeps it and only warns.
                If SpaceOK And Not OK Then
                    Form2.USBDrive = ""
                    Form2.Backup.Text = "Geen backup apparaat"
                    ScBackup.Text = "Geen backup apparaat"
                    Do While Form2.MouseStatus < 0
                        Form2.MouseStatus = Form2.ShowCursor(True)
                    Loop
                    ScBackup.Visible = True
                    Dialog15.TopMost = True
                    Dialog15.Label1.Text = "Vrije ruimte op het backup-apparaat te klein"
                    Dialog15.Label2.Text = "Programma start zonder backup-apparaat"
                    LostTopMostCheck = True
                    Dialog15.ShowDialog()
                    Dialog15.Dispose()
                    LostTopMostCheck = False
                Else
                    Do While Form2.MouseStatus < 0
                        Form2.MouseStatus = Form2.ShowCursor(True)
                    Loop
                    Dialog7.TopMost = True
                    Dialog7.Width = Dialog7.Width * 1.5
                    Dialog7.Label1.Text = "Vrije ruimte op het backup-apparaat is zeer laag"
                    LostTopMostCheck = True
                    Dialog7.ShowDialog()
                    Dialog7.Dispose()
                    LostTopMostCheck = False
                End If
            End If


            ' Write test: an empty $$$ folder is made in UserMap, moved onto the drive, then
            ' deleted there. Any exception clears USBDrive and reports the drive as not writable.
            If Form2.USBDrive <> "" Then
                Directory.CreateDirectory(Form2.UserMap & "$$$")
                Application.DoEvents()

                Try
                    My.Computer.FileSystem.MoveDirectory(Form2.UserMap & "$$$", Form2.USBDrive & "$$$", True)
                    Application.DoEvents()
                    If Directory.Exists(Form2.USBDrive & "$$$") Then fso.DeleteFolder(Form2.USBDrive & "$$$", True)
                Catch ex As Exception
                    Do While Form2.MouseStatus < 0
                        Form2.MouseStatus = Form2.ShowCursor(True)
                    Loop
                    Form2.USBDrive = ""
                    Dialog7.TopMost = True
                    Dialog7.Width = Dialog7.Width * 1.3
                    Dialog7.Label1.Text = "USB Backup schijf is onbeschrijfbaar"
                    LostTopMostCheck = True
                    Dialog7.ShowDialog()
                    Dialog7.Dispose()
                    LostTopMostCheck = False
                End Try
            End If
            Try
                ' Removes the local $$$ folder if the move left it behind; errors here are
                ' ignored.
                If Directory.Exists(Form2.UserMap & "$$$") Then fso.DeleteFolder(Form2.UserMap & "$$$", True)
            Catch
            End Try
        Catch ex As Exception
            ' Any unexpected failure shows both buttons, blocks the UI thread for 3 seconds, and
            ' then reports that there is no backup device.
            Form2.Backup.Visible = True
            ScBackup.Visible = True
            Application.DoEvents()

            Thread.Sleep(3000)
            Form2.Backup.Text = "Geen backup apparaat"
            ScBackup.Text = "Geen backup apparaat"
            Form2.USBDrive = ""
            Application.DoEvents()
        End Try
        ' Calls ShowCursor(False) until the count drops below zero, which hides the cursor again.
        Do While Form2.MouseStatus > -1
            Form2.MouseStatus = Form2.ShowCursor(False)
        Loop
    End Sub

    Sub DetectBackUp()
        '16-02-2022 functie van event handler gemaakt en Usbdrivecheck aangepast en verplaatst
        AllButtonsBlock = False
        ' Runs only from the idle state, meaning the button reads "Geen backup apparaat" and
        ' USBDetected is hidden. Setting the text to "Zoeken" below keeps the search from starting
        ' twice.
        If ScBackup.Text <> "Geen backup apparaat" Or USBDetected.Visible = True Then Exit Sub
        ' Places the cursor at x = 100 * Verhh, one BeginKnop height above the backup button.
        SetCursorPos(CInt(100 * Verhh), ScBackup.Top - BeginKnop.Height)
        Application.DoEvents()
        KeepMouseOn = True
        Form2.CheckUSBDrive = True
        ScBackup.Text = "Zoeken"
        Zoeken = True
        USBDrivecheck()
        Application.DoEvents()
        KeepMouseOn = False
        Application.DoEvents()
        ' With no drive, the copy is skipped, but the cleanup after Skip still runs.
        If Form2.USBDrive = "" Then GoTo Skip
        WriteOnDisk = True
        ' From here on, Form2.USBDrive names the data folder on the drive, not the drive root.
        Form2.USBDrive &= "SeldaVik\" & "Wedstrijddata\"
        Try
            Directory.CreateDirectory(Form2.USBDrive)
            ' A probe file is created and deleted again. Errors are swallowed, so "Apparaat
            ' gevonden" appears only when both steps succeed, and the copy below is tried either
            ' way.
            If Not IO.File.Exists(Form2.USBDrive & "$$$.$$$") Then
                Using writer As IO.StreamWriter = New IO.StreamWriter(Form2.USBDrive & "$$$.$$$")
                End Using
                Application.DoEvents()
            End If
            Application.DoEvents()
            IO.File.Delete(Form2.USBDrive & "$$$.$$$")
            ScBackup.Text = "Apparaat gevonden"


        Catch
        End Try

        WriteOnDisk = False
        Form2.Backup.Visible = False

        Try
            ' The existing Wedstrijddata folder is deleted in full before iniDir is copied in, so
            ' its contents are replaced rather than merged.
            If Directory.Exists(Form2.USBDrive) Then Directory.Delete(Form2.USBDrive, True)
            My.Computer.FileSystem.CopyDirectory(Form2.iniDir, Form2.USBDrive, True)
            Form2.AskBackup = False
            Application.DoEvents()
            ' Backup.dat holds three lines: Pnr, UserMap, and the word Backup with no trailing
            ' newline.
            Using sw As New StreamWriter(Form2.USBDrive & "Backup.dat")
                sw.WriteLine(Form2.Pnr)
                sw.WriteLine(Form2.UserMap)
                sw.Write("Backup")
            End Using


        Catch
            ' Any failure in the delete, copy or write lands here. The drive is dropped, the
            ' cursor is shown on the button, and the dialog explains that results are kept only on
            ' the computer.
            ScBackup.Visible = True
            SetCursorPos(CInt(100 * Verhh), ScBackup.Top - BeginKnop.Height)
            Do While Form2.MouseStatus < 0
                Form2.MouseStatus = Form2.ShowCursor(True)
            Loop
            KeepMouseOn = True
            Dialog13.Width = Dialog13.Width * 1.3
            Dialog13.TopMost = True
            Dialog13.Label1.Text = "USB-Apparaat is niet toegankelijk!"
            Dialog13.Label2.Text = "Uitslagen worden enkel op computer opgeslagen"
            Form2.USBDrive = ""
            ScBackup.Text = "Geen backup apparaat"
            SetCursorPos(CInt(100 * Verhh), ScBackup.Top - BeginKnop.Height)
            LostTopMostCheck = True
            Dialog13.ShowDialog()
            Dialog13.Dispose()
            LostTopMostCheck = False
            KeepMouseOn = False
            Do While Form2.MouseStatus > -1
                Form2.MouseStatus = Form2.ShowCursor(False)
            Loop
        End Try
Skip: 'bovenstaande verplaatst en 16-02-2022 elementen ook naar deze functie verplaatst vanuit de individuele event handlers
        Application.DoEvents()
        AllButtonsBlock = False
        Do While Form2.MouseStatus > -1
            Form2.MouseStatus = Form2.ShowCursor(False)
        Loop
        Form2.CheckUSBDrive = False
        ' With USBDrive "E:\SeldaVik\Wedstrijddata\" and RecoverWed 3, this gives
        ' "E:\SeldaVik\Wedstrijddata\Wed3.dat". With no drive it is just "Wed3.dat".
        Form2.USBRunningGame = Form2.USBDrive & "Wed" & Form2.RecoverWed & ".dat"
        TextViewTimer.Start()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' One-shot. It resets the button text and ends the search state. If the data folder exists, it
    ''' hides the button and cursor; otherwise it puts the cursor on the button, shows it, and
    ''' restarts MouseHideTimer.
    ''' </summary>
    Private Sub TextViewTimer_Tick(sender As Object, e As EventArgs) Handles TextViewTimer.Tick
        TextViewTimer.Stop()
        ScBackup.Text = "Geen backup apparaat"
        Zoeken = False
        If Not Form2.USBDrive = "" And Directory.Exists(Form2.USBDrive) Then
            ScBackup.Visible = False
            Do While Form2.MouseStatus > -1
                Form2.MouseStatus = Form2.ShowCursor(False)
            Loop
        Else
            SetCursorPos(CInt(100 * Verhh), ScBackup.Top - BeginKnop.Height)
            Do While Form2.MouseStatus < 0
                Form2.MouseStatus = Form2.ShowCursor(True)
            Loop
            MouseHideTimer.Start()
        End If
        Me.Activate()
    End Sub

    ''' <summary>
    ''' Sets the eight SPT/SPB fields on Form2 back to white and hides B1–B4 and T1–T4.
    ''' </summary>
    Sub SetDefaultColor()
        Form2.SPT1.BackColor = Color.White
        Form2.SPT2.BackColor = Color.White
        Form2.SPT3.BackColor = Color.White
        Form2.SPT4.BackColor = Color.White
        Form2.SPB1.BackColor = Color.White
        Form2.SPB2.BackColor = Color.White
        Form2.SPB3.BackColor = Color.White
        Form2.SPB4.BackColor = Color.White
        Form2.B1.Visible = False
        Form2.B2.Visible = False
        Form2.B3.Visible = False
        Form2.B4.Visible = False
        Form2.T1.Visible = False
        Form2.T2.Visible = False
        Form2.T3.Visible = False
        Form2.T4.Visible = False
    End Sub

    ''' <summary>
    ''' On each tick, Speeltijd1 grows while NPA is visible and white, and Speeltijd2 grows while
    ''' NPB is visible and yellow. Nothing is counted while CorPressed is set.
    ''' </summary>
    Private Sub PlayTimer_Tick(sender As Object, e As EventArgs) Handles PlayTimer.Tick
        If Not CorPressed Then
            If NPA.Visible = True And NPA.BackColor = Color.White Then Speeltijd1 += 1
            If NPB.Visible = True And NPB.BackColor = Color.Yellow Then Speeltijd2 += 1
        End If
    End Sub
    ''' <summary>
    ''' One-shot timers such as this one clear a single flag once their interval has passed.
    ''' </summary>
    Private Sub BlockTimer_Tick(sender As Object, e As EventArgs) Handles BlockTimer.Tick
        BlockTimer.Stop()
        AllButtonsBlock = False
    End Sub

    Private Sub InputTimer_Tick(sender As Object, e As EventArgs) Handles InputTimer.Tick
        InputTimer.Stop()
        Form2.BlockScorebordEnter = False
    End Sub

    ''' <summary>
    ''' Runs on LostFocus. The pulse happens only when LostTopMostCheck is set, and the flag is then
    ''' set to True again whatever it was before.
    ''' </summary>
    Private Sub Me_GotFocus() Handles Me.LostFocus
        If LostTopMostCheck Then
            ' Setting TopMost on and then off brings the form to the front without leaving it
            ' above other windows.
            Me.TopMost = True
            Application.DoEvents()
            Me.TopMost = False
        End If
        LostTopMostCheck = True
    End Sub

    ''' <summary>
    ''' Applies Bcolor to the shields, the labels and the form, then repaints straight away through
    ''' UpdateLabels.
    ''' </summary>
    Sub AdjustBackColors()
        Shield1.BackColor = Bcolor
        Shield2.BackColor = Bcolor
        Shield3.BackColor = Bcolor
        Shield4.BackColor = Bcolor
        GemA.BackColor = Bcolor
        GemB.BackColor = Bcolor
        BPA.BackColor = Bcolor
        BPB.BackColor = Bcolor
        BRT.BackColor = Bcolor
        TSPA.BackColor = Bcolor
        TSPB.BackColor = Bcolor
        SPA.BackColor = Bcolor
        SPB.BackColor = Bcolor
        TSPLA.BackColor = Bcolor
        TSPLB.BackColor = Bcolor
        HSA.BackColor = Bcolor
        HSB.BackColor = Bcolor
        HSLA.BackColor = Bcolor
        HSLB.BackColor = Bcolor
        PNTLA.BackColor = Bcolor
        PNTLB.BackColor = Bcolor
        BRTL.BackColor = Bcolor
        GemLA.BackColor = Bcolor
        GemLB.BackColor = Bcolor
        Me.BackColor = Bcolor
        UpdateLabels()
    End Sub

    ''' <summary>
    ''' Control.Update paints any pending invalid area at once, so colour changes show before the
    ''' next message loop pass.
    ''' </summary>
    Sub UpdateLabels()
        GemA.Update()
        GemB.Update()
        BPA.Update()
        BPB.Update()
        BRT.Update()
        TSPA.Update()
        TSPB.Update()
        SPA.Update()
        SPB.Update()
        TSPLA.Update()
        TSPLB.Update()
        HSA.Update()
        HSB.Update()
        HSLA.Update()
        HSLB.Update()
        PNTLA.Update()
        PNTLB.Update()
        BRTL.Update()
        GemLA.Update()
        GemLB.Update()
        Me.Update()
    End Sub

    ''' <summary>
    ''' Same set of controls as AdjustBackColors, but black; DoEvents then lets other pending
    ''' messages run as well.
    ''' </summary>
    Sub AdjustBackColorsBlack()
        Shield1.BackColor = Color.Black
        Shield2.BackColor = Color.Black
        Shield3.BackColor = Color.Black
        Shield4.BackColor = Color.Black
        GemA.BackColor = Color.Black
        GemB.BackColor = Color.Black
        BPA.BackColor = Color.Black
        BPB.BackColor = Color.Black
        BRT.BackColor = Color.Black
        TSPA.BackColor = Color.Black
        TSPB.BackColor = Color.Black
        SPA.BackColor = Color.Black
        SPB.BackColor = Color.Black
        TSPLA.BackColor = Color.Black
        TSPLB.BackColor = Color.Black
        HSA.BackColor = Color.Black
        HSB.BackColor = Color.Black
        HSLA.BackColor = Color.Black
        HSLB.BackColor = Color.Black
        PNTLA.BackColor = Color.Black
        PNTLB.BackColor = Color.Black
        BRTL.BackColor = Color.Black
        GemLA.BackColor = Color.Black
        GemLB.BackColor = Color.Black
        Me.BackColor = Color.Black
        UpdateLabels()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' One-shot: clears KeyIn once the interval has passed.
    ''' </summary>
    Private Sub KeyInTimer_Tick(sender As Object, e As EventArgs) Handles KeyInTimer.Tick
        KeyInTimer.Stop()
        KeyIn = False
    End Sub

    ''' <summary>
    ''' One-shot: resets Entercounter to zero.
    ''' </summary>
    Private Sub EnterTimer_Tick(sender As Object, e As EventArgs) Handles EnterTimer.Tick
        EnterTimer.Stop()
        Entercounter = 0
    End Sub

    ''' <summary>
    ''' The Afsluiten button appears only while BeginKnop is hidden, and it is hidden again as soon
    ''' as the mouse leaves it.
    ''' </summary>
    Private Sub Afsluitdetect_MouseEnter(sender As Object, e As EventArgs) Handles Afsluitdetect.MouseEnter
        If BeginKnop.Visible = False Then
            Afsluiten.Visible = True
            Afsluiten.BringToFront()
        End If
    End Sub

    Private Sub Afsluiten_Mouseleave(sender As Object, e As EventArgs) Handles Afsluiten.MouseLeave
        Afsluiten.Visible = False
    End Sub


End Class
