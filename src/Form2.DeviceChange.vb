' Reacts to Windows device-change messages so that inserting or removing a USB storage volume
' updates the backup target USBDrive, the status labels on this form and on Scorebord, and the
' ConnectedUSBDrives table of known drive roots. WndProc handles both events and then hands the
' message to the base handler, after which it starts DiskBackUpTimer or TopmostTimer according to
' flags set during the event. NoDriveSchangeAllowed ties the two events together: an arrival
' ignored while Form3 or Form4 is shown makes the next removal be skipped once. ProcessCmdKey
' turns volume and arrow keys into messages or ControlInput calls, and sets the shared GetOut flag
' that the GotFocus handlers use to send focus back to LLokaal. CheckGegevens compares the entry
' fields with a saved file to set GegevensAangepast.
Option Explicit On

Imports System.IO
Imports System.Printing
Imports System.Threading
Imports System.Runtime.InteropServices

Partial Public Class Form2
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter


    ''' <summary>
    ''' DoDiskBackup is set only on arrival and is read after base processing. The empty Catch
    ''' swallows any failure in the device handling, so the base WndProc still runs unless an Exit
    ''' Sub was taken first.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        Dim DoDiskBackup As Boolean = False
        Try
            ' Detect a change of instered media
            If m.Msg = WM_DEVICECHANGE Then
                If CInt(m.WParam) = DBT_DEVICEREMOVECOMPLETE Then
                    ' USB Drive removed ?
                    If NoDriveSchangeAllowed = True Then
                        ' An arrival that was ignored because Form3 or Form4 was visible sets this
                        ' flag. The next removal only clears it and returns, so neither this
                        ' handling nor MyBase.WndProc runs for that message.
                        NoDriveSchangeAllowed = False
                        Exit Sub
                    Else
                        ' Raised on every handled removal and lowered again on arrival.
                        SetDialogsOff = True

                        ' USB Drive removed ?
                        Dim allOpenForms As Form() = My.Application.OpenForms.Cast(Of Form)().ToArray()
                        ' The generic header is read first to check the device type. Only then is
                        ' the larger volume structure read from the same pointer.
                        Dim info As DEV_BROADCAST_HDR = CType(Marshal.PtrToStructure(m.LParam, GetType(DEV_BROADCAST_HDR)), DEV_BROADCAST_HDR)

                        Dim StillConnected As Boolean = False
                        If info.dbch_devicetype = 2 Then
                            ' Storage Device
                            Dim di As DEV_BROADCAST_VOLUME = CType(Marshal.PtrToStructure(m.LParam, GetType(DEV_BROADCAST_VOLUME)), DEV_BROADCAST_VOLUME)
                            Dim RemovedDrivePath As String = GetDriveLetterFromMask(di.dbcv_unitmask) & ":\"
                            ' Dialog-type forms are closed only when none of these five windows is
                            ' visible. A form is disposed when its Name starts with one of the
                            ' prefixes, since InStr returns 1 only for a match at the first
                            ' position.
                            If Scorebord.Visible = False And Form3.Visible = False And Form4.Visible = False And
                            Form6.Visible = False And Dialog18.Visible = False Then
                                ' LockWindowUpdate suppresses repainting of this window while the
                                ' forms are disposed. Passing zero afterwards releases the lock.
                                LockWindowUpdate(Handle)
                                For Each currOpenForm As Form In allOpenForms
                                    If InStr(currOpenForm.Name, "Dialog") = 1 Or
                                        InStr(currOpenForm.Name, "Geluidsetting") = 1 Or
                                        InStr(currOpenForm.Name, "PloegenLijst") = 1 Or
                                        InStr(currOpenForm.Name, "Varken") = 1 Or
                                        InStr(currOpenForm.Name, "Vingerknip") = 1 Then currOpenForm.Dispose()
                                Next
                                LockWindowUpdate(CType(0, IntPtr))
                            End If
                            ' Slot 0 is not examined, which matches the arrival code that fills
                            ' slots starting at index 1.
                            For n As Integer = 1 To ConnectedUSBDrives.Count - 1
                                If RemovedDrivePath = ConnectedUSBDrives(n) Then
                                    ' USBDrive is cleared only when it points at the backup folder
                                    ' on the removed root and that folder is gone. For example,
                                    ' removing E:\ while USBDrive is "E:\SeldaVik\Wedstrijddata\"
                                    ' switches both labels to "Geen backup apparaat".
                                    If (USBDrive = RemovedDrivePath & "SeldaVik\Wedstrijddata\") And
                                Not Directory.Exists(USBDrive) Then
                                        USBDrive = ""
                                        Backup.Text = "Geen backup apparaat"
                                        Scorebord.ScBackup.Text = "Geen backup apparaat"
                                        Backup.Visible = True
                                        Scorebord.ScBackup.Visible = True
                                        If Scorebord.Visible Then
                                            SetCursorPos(100 * verhh, Scorebord.ScBackup.Top - Scorebord.BeginKnop.Height)
                                            ' ShowCursor adjusts the Win32 display counter and
                                            ' returns its new value. Repeating the call until the
                                            ' value is no longer negative makes the cursor
                                            ' visible.
                                            Do While MouseStatus < 0 : MouseStatus = ShowCursor(True) : Loop
                                        Else
                                            SetCursorPos(LThuisploeg.Location.X + (LThuisploeg.Width / 2), LThuisploeg.Bounds.Bottom + LThuisploeg.Height * 2)
                                        End If
                                    End If
                                End If
                                ' Emptying the matching slot frees it for the next arrival.
                                ' StillConnected records that the removed root was present in the
                                ' table.
                                If ConnectedUSBDrives(n) = RemovedDrivePath Then
                                    StillConnected = True
                                    ConnectedUSBDrives(n) = ""
                                End If
                            Next
                            ' On a hard-disk target, a removed root that was not in the table also
                            ' clears USBDrive.
                            If DriveISHDD And Not StillConnected Then
                                USBDrive = ""
                            End If
                            USBDetected.Visible = False
                            Scorebord.USBDetected.Visible = False
                            If USBDrive = "" Then AskBackup = False
                            Application.DoEvents()
                            ' If a backup target survives, the method returns here.
                            ' CheckStartSetting, the label resets and MyBase.WndProc are then
                            ' skipped for this message.
                            If USBDrive <> "" Then
                                Exit Sub
                            End If
                        End If

                        ' Reached for non-volume removals and for volume removals that leave no
                        ' backup target.
                        CheckStartSetting()
                        LThuisploeg.BackColor = Color.White
                        LBezoekers.BackColor = Color.White

                        Backup.Visible = True
                        Scorebord.ScBackup.Visible = True

                        If Scorebord.Visible Then Scorebord.MouseHideTimer.Start()
                        Exit Sub
                    End If
                ElseIf CInt(m.WParam) = DBT_DEVICEARRIVAL Then
                    ' USB Drive arrived ? 
                    If Form3.Visible = True Or Form4.Visible = True Then
                        ' While Form3 or Form4 is shown, the arrival is not recorded and no base
                        ' processing runs. The flag makes the matching later removal be skipped as
                        ' well.
                        NoDriveSchangeAllowed = True
                        Exit Sub
                    Else
                        If Visible Then TopMost = True
                        If Scorebord.Visible Then Scorebord.TopMost = True
                        ' KeepOnTop makes TopmostTimer start after the base handler has run.
                        KeepOnTop = True

                        ' DoEvents lets this message paint before the blocking wait on the drive
                        ' below.
                        USBDetected.Text = vbCrLf & "Bezig USB-Apparaat te installeren" & vbCrLf & "Even geduld..."
                        Scorebord.USBDetected.Text = USBDetected.Text
                        USBDetected.Visible = True
                        Scorebord.USBDetected.Visible = True

                        Application.DoEvents()

                        Dim RemovedDrivePath As String
                        SetDialogsOff = False
                        ' Despite its name, this holds the root of the arriving volume. It stays
                        ' empty for devices that are not volumes.
                        RemovedDrivePath = ""

                        Dim info As DEV_BROADCAST_HDR = CType(Marshal.PtrToStructure(m.LParam, GetType(DEV_BROADCAST_HDR)), DEV_BROADCAST_HDR)
                        If info.dbch_devicetype = 2 Then
                            ' Storage Device
                            Dim di As DEV_BROADCAST_VOLUME = CType(Marshal.PtrToStructure(m.LParam, GetType(DEV_BROADCAST_VOLUME)), DEV_BROADCAST_VOLUME)
                            RemovedDrivePath = GetDriveLetterFromMask(di.dbcv_unitmask) & ":\"
                        End If

                        Dim DriveLoaded As Boolean = False
                        ' Blocks the UI thread until the new volume reports ready. Each pass
                        ' sleeps 500 ms per drive up to the new volume while it is not ready, so
                        ' 5 drives cost at most 2.5 seconds per pass.
                        While DriveLoaded = False
                            DriveLoaded = True    'To get out of the loop
                            For Each drive As IO.DriveInfo In My.Computer.FileSystem.Drives
                                ' Each drive starts as loaded, and only the new volume reporting
                                ' not ready clears the flag and leaves the For, which makes the
                                ' While pass again. An empty path matches no drive name, so one
                                ' full pass ends the loop for non-volume devices.
                                DriveLoaded = True

                                If RemovedDrivePath = drive.Name And drive.IsReady = False Then
                                    DriveLoaded = False
                                End If
                                Thread.Sleep(500)
                                If DriveLoaded = False Then Exit For
                            Next
                        End While
                        Application.DoEvents()

                        USBDetected.Visible = False
                        Scorebord.USBDetected.Visible = False
                        Application.DoEvents()

                        Dim DriveWasFound As Boolean = False
                        ' The root goes into the first empty slot between 1 and 30, and
                        ' DriveWasFound stops later slots from also taking it. If all 30 slots are
                        ' occupied, the arrival is not recorded.
                        For i As Integer = 1 To 30
                            If ConnectedUSBDrives(i) = "" And DriveWasFound = False Then
                                ConnectedUSBDrives(i) = RemovedDrivePath
                                DriveWasFound = True
                            End If
                        Next i

                        If Scorebord.Visible Then
                            Application.DoEvents()
                            Scorebord.Activate()
                            Scorebord.TopMost = True
                            ' The current mouse position is saved, and the cursor is moved to a
                            ' fixed spot on the visible screen. mouse_event with flag 2 and then 4
                            ' sends a left button press and release there, and the cursor is then
                            ' moved to the saved point.
                            Dim p1 As Point = Me.PointToClient(Control.MousePosition)
                            SetCursorPos(100 * verhh, Scorebord.ScBackup.Top - Scorebord.BeginKnop.Height)
                            mouse_event(2, 0, 0, 0, 0)
                            mouse_event(4, 0, 0, 0, 0)
                            SetCursorPos(p1.X, p1.Y)
                            Application.DoEvents()
                        ElseIf Form3.Visible = True And Form4.Visible = False Then
                            Application.DoEvents()
                            ' Form3 loses TopMost here and gets it back after base processing
                            ' further down.
                            Form3.TopMost = False
                        ElseIf Form4.Visible = True Then
                            Application.DoEvents()
                        Else
                            Activate()
                            Dim p1 As Point = Me.PointToClient(Control.MousePosition)
                            SetCursorPos(LThuisploeg.Location.X + (LThuisploeg.Width / 2), LThuisploeg.Bounds.Bottom + LThuisploeg.Height * 2)
                            mouse_event(2, 0, 0, 0, 0)
                            mouse_event(4, 0, 0, 0, 0)
                            SetCursorPos(p1.X, p1.Y)
                            Application.DoEvents()
                        End If

                        Application.DoEvents()

                        ' A backup is requested only when the backup label still reports no
                        ' device. The flag is acted on after base processing.
                        If Backup.Visible And Backup.Text = "Geen backup apparaat" Then
                            DoDiskBackup = True
                        End If
                        Application.DoEvents()
                    End If
                End If
            End If

        Catch
        End Try

        ' Messages with code &HA3 are not passed to the base handler and also skip the TopMost and
        ' timer steps below.
        If m.Msg <> &HA3 Then
            MyBase.WndProc(m)

            ' Not while a dialog is open (Mono disables the forms then): on Windows the dialog is
            ' owned by the form that opened it and stays above it, under Mono it would go under it.
            If Form3.Visible = True And Form4.Visible = False And Enabled Then
                Application.DoEvents()
                Form3.TopMost = True
            ElseIf Form4.Visible = True And Enabled Then
                Form4.TopMost = True
            End If
            ' The timers start only after base handling, so the backup and stay-on-top work runs
            ' on later ticks instead of inside this message.
            If DoDiskBackup = True Then DiskBackUpTimer.Start()
            If KeepOnTop = True Then TopmostTimer.Start()
        End If
    End Sub

    ''' <summary>
    ''' Tests only the lowest bit, which also works for negatives. For example, -3 And 1 gives 1
    ''' (odd) and -4 And 1 gives 0 (even).
    ''' </summary>
    Private Function IsEven(ByVal numToCheck As Integer) As Boolean
        Return (numToCheck And 1) = 0
    End Function


    ''' <summary>
    ''' System.Drawing substitutes another family when the requested one is not installed. A
    ''' case-insensitive match between the requested name and the created font's Name therefore
    ''' shows whether the font exists.
    ''' </summary>
    Public Shared Function IsFontInstalled(ByVal FontName As String) As Boolean
        Using TestFont As New Font(FontName, 10)
            Return String.Compare(FontName, TestFont.Name, StringComparison.InvariantCultureIgnoreCase) = 0
        End Using
    End Function



    ''' <summary>
    ''' Volume keys are turned into WM_APPCOMMAND (&amp;H319) messages to this window. Both
    ''' return True and are consumed.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        Select Case keyData
            Case Keys.VolumeUp
                ' The window lock is released even if SendMessageW throws, because the Try sits
                ' between the lock and the unlock.
                LockWindowUpdate(Me.Handle)
                Try
                    ' VolUp or VolDn is passed as the lParam of the message sent to this same
                    ' window.
                    SendMessageW(Me.Handle, &H319, Me.Handle, CType(VolUp, IntPtr))
                Catch
                End Try
                LockWindowUpdate(CType(0, IntPtr))
                Return True
            Case Keys.VolumeDown
                LockWindowUpdate(Me.Handle)
                Try
                    SendMessageW(Me.Handle, &H319, Me.Handle, CType(VolDn, IntPtr))
                Catch
                End Try
                LockWindowUpdate(CType(0, IntPtr))
                Return True
            Case Keys.NumPad2
                ' NumPad2 and NumPad8 are consumed only while LLokaal has focus. Otherwise they
                ' fall through to the common code after the Select.
                If LLokaal.Focused Then
                    InputKey = Keys.Down : ControlInput() : Return True
                End If
            Case Keys.NumPad8
                If LLokaal.Focused Then
                    InputKey = Keys.Up : ControlInput() : Return True
                End If
            Case Keys.Left
                If LLokaal.Focused Then
                    InputKey = Keys.Left : ControlInput()
                End If
                ' Left and Right reset t1tick and set GetOut, so the next field to gain focus
                ' hands it back to LLokaal. BlockKeyUp is set when focus is still elsewhere after
                ' DoEvents.
                t1tick = 0
                GetOut = True
                Application.DoEvents()
                If LLokaal.Focused = False Then BlockKeyUp = True
            Case Keys.Right
                If LLokaal.Focused Then
                    InputKey = Keys.Right : ControlInput()
                End If
                t1tick = 0
                GetOut = True
                Application.DoEvents()
                If LLokaal.Focused = False Then BlockKeyUp = True
            Case Keys.Down
                If LLokaal.Focused Then
                    InputKey = Keys.Down : ControlInput()
                End If
                GetOut = True
            Case Keys.Up
                If LLokaal.Focused Then
                    InputKey = Keys.Up : ControlInput()
                End If
                GetOut = True
                ' Up toggles TimeMode only while Tijdmeting1 is set. Dialog14 reports the new
                ' state modally with its Timer1 interval set to 2500 ms and is disposed when it
                ' closes.
                If Tijdmeting1 = True Then
                    TimeMode = Not TimeMode
                    If TimeMode = True Then
                        Dialog14.Label1.Text = "Tijdmeting is aan"
                    Else
                        Dialog14.Label1.Text = "Tijdmeting is uit"
                    End If
                    Dialog14.Timer1.Interval = 2500
                    Dialog14.ShowDialog()
                    Dialog14.Dispose()
                End If
        End Select
        keyData = Keys.Clear '---> Clear the key that was pressed
        Shorttime()
        ' Every key that reaches this point clears Tijdmeting1, so the Up toggle works only when
        ' the flag was set just before.
        Tijdmeting1 = False
        ' Returning Nothing from a Boolean function yields False, so these keys still go on to
        ' normal key processing after Shorttime runs.
        Return Nothing
    End Function

    ''' <summary>
    ''' Every GotFocus handler below follows this same pattern. When an arrow key has set GetOut,
    ''' focus is moved to LLokaal, and the flag is cleared so only the first focus change after the
    ''' key is redirected.
    ''' </summary>
    Private Sub Lokaal_GotFocus(sender As Object, e As EventArgs) Handles Lokaal.GotFocus
        If GetOut Then LLokaal.Focus()
        GetOut = False
    End Sub

    Private Sub Datum_GotFocus(sender As Object, e As EventArgs) Handles Datum.GotFocus
        If GetOut Then LLokaal.Focus()
        GetOut = False
    End Sub

    Private Sub Week_GotFocus(sender As Object, e As EventArgs) Handles Week.GotFocus
        If GetOut Then LLokaal.Focus()
        GetOut = False
    End Sub

    Private Sub Afdeling_GotFocus(sender As Object, e As EventArgs) Handles Afdeling.GotFocus
        If GetOut Then LLokaal.Focus()
        GetOut = False
    End Sub

    Private Sub Bezoekers_GotFocus(sender As Object, e As EventArgs) Handles Bezoekers.GotFocus
        If GetOut Then LLokaal.Focus()
        GetOut = False
    End Sub

    Private Sub Thuisploeg_GotFocus(sender As Object, e As EventArgs) Handles Thuisploeg.GotFocus
        If GetOut Then LLokaal.Focus()
        GetOut = False
    End Sub

    Private Sub SPT1_GotFocus(sender As Object, e As EventArgs) Handles SPT1.GotFocus
        If GetOut Then LLokaal.Focus()
        GetOut = False
    End Sub

    Private Sub SPT2_GotFocus(sender As Object, e As EventArgs) Handles SPT2.GotFocus
        If GetOut Then LLokaal.Focus()
        GetOut = False
    End Sub

    Private Sub SPT3_GotFocus(sender As Object, e As EventArgs) Handles SPT3.GotFocus
        If GetOut Then LLokaal.Focus()
        GetOut = False
    End Sub

    Private Sub SPT4_GotFocus(sender As Object, e As EventArgs) Handles SPT4.GotFocus
        If GetOut Then LLokaal.Focus()
        GetOut = False
    End Sub

    Private Sub SPB1_GotFocus(sender As Object, e As EventArgs) Handles SPB1.GotFocus
        If GetOut Then LLokaal.Focus()
        GetOut = False
    End Sub

    Private Sub SPB2_GotFocus(sender As Object, e As EventArgs) Handles SPB2.GotFocus
        If GetOut Then LLokaal.Focus()
        GetOut = False
    End Sub

    Private Sub SPB3_GotFocus(sender As Object, e As EventArgs) Handles SPB3.GotFocus
        If GetOut Then LLokaal.Focus()
        GetOut = False
    End Sub

    Private Sub SPB4_GotFocus(sender As Object, e As EventArgs) Handles SPB4.GotFocus
        If GetOut Then LLokaal.Focus()
        GetOut = False
    End Sub
    Private Sub TSPST1_GotFocus(sender As Object, e As EventArgs) Handles TSPST1.GotFocus
        If GetOut Then LLokaal.Focus()
        GetOut = False
    End Sub

    Private Sub TSPST2_GotFocus(sender As Object, e As EventArgs) Handles TSPST2.GotFocus
        If GetOut Then LLokaal.Focus()
        GetOut = False
    End Sub

    Private Sub TSPST3_GotFocus(sender As Object, e As EventArgs) Handles TSPST3.GotFocus
        If GetOut Then LLokaal.Focus()
        GetOut = False
    End Sub

    Private Sub TSPST4_GotFocus(sender As Object, e As EventArgs) Handles TSPST4.GotFocus
        If GetOut Then LLokaal.Focus()
        GetOut = False
    End Sub
    Private Sub TSPSB1_GotFocus(sender As Object, e As EventArgs) Handles TSPSB1.GotFocus
        If GetOut Then LLokaal.Focus()
        GetOut = False
    End Sub

    Private Sub TSPSB2_GotFocus(sender As Object, e As EventArgs) Handles TSPSB2.GotFocus
        If GetOut Then LLokaal.Focus()
        GetOut = False
    End Sub

    Private Sub TSPSB3_GotFocus(sender As Object, e As EventArgs) Handles TSPSB3.GotFocus
        If GetOut Then LLokaal.Focus()
        GetOut = False
    End Sub

    Private Sub TSPSB4_GotFocus(sender As Object, e As EventArgs) Handles TSPSB4.GotFocus
        If GetOut Then LLokaal.Focus()
        GetOut = False
    End Sub
    ''' <summary>
    ''' Reads AangepastControleFile line by line in the fixed order Week, Thuisploeg, Bezoekers,
    ''' SPT1-4, SPB1-4, TSPST1-4, TSPSB1-4, which is 19 lines in all, and compares each line with
    ''' its field. The comparison ignores case through UCase. Any mismatch sets GegevensAangepast,
    ''' but nothing here sets it back to False. A missing line compares equal to an empty field
    ''' under VB string comparison, and a missing or unreadable file is swallowed, leaving the flag
    ''' unchanged.
    ''' </summary>
    Friend Sub CheckGegevens()
        Try
            Using sr1 As New StreamReader(AangepastControleFile)
                If UCase(sr1.ReadLine) <> UCase(Week.Text) Then GegevensAangepast = True
                If UCase(sr1.ReadLine) <> UCase(Thuisploeg.Text) Then GegevensAangepast = True
                If UCase(sr1.ReadLine) <> UCase(Bezoekers.Text) Then GegevensAangepast = True
                If UCase(sr1.ReadLine) <> UCase(SPT1.Text) Then GegevensAangepast = True
                If UCase(sr1.ReadLine) <> UCase(SPT2.Text) Then GegevensAangepast = True
                If UCase(sr1.ReadLine) <> UCase(SPT3.Text) Then GegevensAangepast = True
                If UCase(sr1.ReadLine) <> UCase(SPT4.Text) Then GegevensAangepast = True
                If UCase(sr1.ReadLine) <> UCase(SPB1.Text) Then GegevensAangepast = True
                If UCase(sr1.ReadLine) <> UCase(SPB2.Text) Then GegevensAangepast = True
                If UCase(sr1.ReadLine) <> UCase(SPB3.Text) Then GegevensAangepast = True
                If UCase(sr1.ReadLine) <> UCase(SPB4.Text) Then GegevensAangepast = True
                If UCase(sr1.ReadLine) <> UCase(TSPST1.Text) Then GegevensAangepast = True
                If UCase(sr1.ReadLine) <> UCase(TSPST2.Text) Then GegevensAangepast = True
                If UCase(sr1.ReadLine) <> UCase(TSPST3.Text) Then GegevensAangepast = True
                If UCase(sr1.ReadLine) <> UCase(TSPST4.Text) Then GegevensAangepast = True
                If UCase(sr1.ReadLine) <> UCase(TSPSB1.Text) Then GegevensAangepast = True
                If UCase(sr1.ReadLine) <> UCase(TSPSB2.Text) Then GegevensAangepast = True
                If UCase(sr1.ReadLine) <> UCase(TSPSB3.Text) Then GegevensAangepast = True
                If UCase(sr1.ReadLine) <> UCase(TSPSB4.Text) Then GegevensAangepast = True
            End Using
        Catch ex As Exception

        End Try
    End Sub
End Class
