' Keeps the NPA and NPB text boxes centred over BPA and BPB, and saves Speeltijd1 and Speeltijd2
' before handing control back to Form2 from BeginKnop. It also removes the last one or two lines
' from the running game file, computes EindpuntenA and EindpuntenB, and hides or shows the mouse
' cursor. Finally, it checks whether USBDrive can be written to. The trimming methods and
' CheckUSBConnection share Form2's paths (iniDir, RunningGame, USBRunningGame, USBDrive), and they
' signal a lost drive by clearing USBDrive and showing the backup controls. Cursor visibility
' rests on Form2.MouseStatus, the count returned by Form2.ShowCursor, and MouseHideTimer hides the
' cursor after a pause.
Imports System.IO

Partial Public Class Scorebord
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Setting Text inside this handler raises TextChanged again, so each pass removes the fourth
    ''' character until at most three remain. The box is then centred over BPA: with BPA at X 100
    ''' and 50 wide and NPA 30 wide, X becomes 100 + 25 - 15 = 110, and the Double result is
    ''' converted to Integer for Point. NTMA then sits against NPA's right edge.
    ''' </summary>
    Private Sub NPA_TextChanged(sender As Object, e As EventArgs) Handles NPA.TextChanged
        If NPA.Text.Length > 3 Then
            NPA.Text = NPA.Text.Remove(3, 1)
        End If
        NPA.Location = New Point(BPA.Location.X + (BPA.Width / 2) - (NPA.Width / 2), NPA.Top)
        NTMA.Left = NPA.Bounds.Right
    End Sub
    ''' <summary>
    ''' Same steps as NPA_TextChanged, applied to NPB centred over BPB and followed by NTMB, but
    ''' with the height taken from NPA.Top.
    ''' </summary>
    Private Sub NPB_TextChanged(sender As Object, e As EventArgs) Handles NPB.TextChanged
        If NPB.Text.Length > 3 Then
            NPB.Text = NPB.Text.Remove(3, 1)
        End If
        NPB.Location = New Point(BPB.Location.X + (BPB.Width / 2) - (NPB.Width / 2), NPA.Top)
        NTMB.Left = NPB.Bounds.Right
    End Sub

    ''' <summary>
    ''' Nothing happens while USBDetected is showing. Otherwise Speeltijd1 and Speeltijd2 each
    ''' replace the whole of their file in iniDir, named T or B plus RecoverWed plus .dat. Then
    ''' Form2's T1–T4 and B1–B4 are hidden and its two labels turned white. The cursor is placed
    ''' half a label width in and two label heights below LThuisploeg, and this form closes.
    ''' </summary>
    Private Sub Beginknop_Click(sender As Object, e As EventArgs) Handles BeginKnop.Click
        If Not USBDetected.Visible Then
            Using InitialSave As New StreamWriter(Form2.iniDir & "T" & Form2.RecoverWed & ".dat")
                InitialSave.Write(Speeltijd1)
            End Using
            Using InitialSave As New StreamWriter(Form2.iniDir & "B" & Form2.RecoverWed & ".dat")
                InitialSave.Write(Speeltijd2)
            End Using

            Form2.BlockNlockMessage = False
            Form2.T1.Visible = False
            Form2.T2.Visible = False
            Form2.T3.Visible = False
            Form2.T4.Visible = False
            Form2.B1.Visible = False
            Form2.B2.Visible = False
            Form2.B3.Visible = False
            Form2.B4.Visible = False

            Form2.LThuisploeg.BackColor = Color.White
            Form2.LBezoekers.BackColor = Color.White
            SetCursorPos(Form2.LThuisploeg.Location.X + (Form2.LThuisploeg.Width / 2), Form2.LThuisploeg.Bounds.Bottom + (Form2.LThuisploeg.Height * 2))
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Sends a Num Lock key-down (flag 0) followed by a key-up (flag 2), which toggles Num Lock
    ''' once per call.
    ''' </summary>
    Private Sub NumlockONOff()
        keybd_event(VK_NUMLOCK, 0, 0, 0)
        keybd_event(VK_NUMLOCK, 0, 2, 0)
    End Sub

    ''' <summary>
    ''' Rewrites the running game without its last line. The source is USBRunningGame when
    ''' DelFromUSB is set and RunningGame otherwise, but the result always replaces RunningGame. The
    ''' four header lines are copied first, the last one without a line break, because every later
    ''' line is written with a leading CRLF. The loop lags one line behind and writes a line only
    ''' once a non-empty line follows it: for body lines L1, L2, L3 it writes L1 then L2 and drops
    ''' L3.
    ''' </summary>
    Friend Sub DelLastLine()
        WriteOnDisk = True
        Dim PreviousLine As String = ""
        Dim CurrentLine As String = ""
        Dim Switch As Boolean = False
        ' The reader is opened before the Try, so a failure to open the source reaches the caller
        ' rather than the Catch below.
        Dim GameDetailsStream As StreamReader
        If DelFromUSB Then
            GameDetailsStream = New StreamReader(Form2.USBRunningGame)
        Else
            GameDetailsStream = New StreamReader(Form2.RunningGame)
        End If
        Try
            Dim GameDetailUpdateStream As New StreamWriter(Form2.iniDir & "$$$.$$$")
            GameDetailUpdateStream.WriteLine(GameDetailsStream.ReadLine()) 'Season
            GameDetailUpdateStream.WriteLine(GameDetailsStream.ReadLine()) 'GWId
            GameDetailUpdateStream.WriteLine(GameDetailsStream.ReadLine()) 'TMId
            GameDetailUpdateStream.Write(GameDetailsStream.ReadLine()) 'BMId
            Do While GameDetailsStream.Peek <> -1
                If Not Switch Then
                    PreviousLine = GameDetailsStream.ReadLine : Switch = True
                Else
                    PreviousLine = CurrentLine
                End If
                CurrentLine = GameDetailsStream.ReadLine

                ' ReadLine returns Nothing at end of file and VB compares Nothing as equal to "",
                ' so this branch fires both at an empty line and when the body had only one line.
                ' That line, the one before it and everything after are dropped.
                If CurrentLine = "" Then
                    ' Both streams must be closed before the original can be deleted and the
                    ' temporary file renamed over it.
                    GameDetailsStream.Close() : GameDetailUpdateStream.Close()
                    Application.DoEvents()
                    If IO.File.Exists(Form2.iniDir & "$$$.$$$") Then
                        IO.File.Delete(Form2.RunningGame)
                        IO.File.Move(Form2.iniDir & "$$$.$$$", Form2.RunningGame)
                    End If
                    Exit Do
                Else
                    GameDetailUpdateStream.Write(vbCrLf & PreviousLine)
                End If
            Loop
            ' Also reached after Exit Do; closing again does no harm, and by then the temporary
            ' file has been moved, so the Exists check skips a second replace.
            GameDetailsStream.Close() : GameDetailUpdateStream.Close()
            Application.DoEvents()
            If IO.File.Exists(Form2.iniDir & "$$$.$$$") Then
                IO.File.Delete(Form2.RunningGame)
                Application.DoEvents()
                IO.File.Move(Form2.iniDir & "$$$.$$$", Form2.RunningGame)
                Application.DoEvents()
            End If
            ' With MakeBackup set, Timer5 is restarted and the USB copy is replaced with the
            ' freshly trimmed local file. A failed delete or copy treats the drive as gone:
            ' USBDrive is cleared, both backup controls are shown, and the cursor is placed near
            ' ScBackup and made visible.
            If MakeBackup Then
                Form2.Timer5.Stop()
                Form2.Timer5.Start()
                Try
                    If IO.File.Exists(Form2.USBRunningGame) Then
                        IO.File.Delete(Form2.USBRunningGame)
                    End If
                    Application.DoEvents()
                    IO.File.Copy(Form2.RunningGame, Form2.USBRunningGame)
                    Application.DoEvents()
                Catch
                    Form2.USBDrive = ""
                    Form2.Backup.Visible = True
                    ScBackup.Visible = True
                    SetCursorPos(100 * Verhh, ScBackup.Top - BeginKnop.Height)
                    Do While Form2.MouseStatus < 0
                        Form2.MouseStatus = Form2.ShowCursor(-1)
                    Loop
                End Try
            End If
        Catch
            ' Errors while trimming trigger the lost-drive handling only when the source was the
            ' USB copy; a local failure is swallowed. DelFromUSB and WriteOnDisk are cleared
            ' afterwards either way.
            If DelFromUSB Then
                Form2.USBDrive = ""
                Form2.Backup.Visible = True
                ScBackup.Visible = True
                SetCursorPos(100 * Verhh, ScBackup.Top - BeginKnop.Height)
                Do While Form2.MouseStatus < 0
                    Form2.MouseStatus = Form2.ShowCursor(-1)
                Loop
            End If
        End Try
        WriteOnDisk = False
        DelFromUSB = False
    End Sub
    ''' <summary>
    ''' Works like DelLastLine but in pairs: it reads two lines per step and writes the earlier pair
    ''' with leading CRLFs, so the last two body lines are dropped. For L1 to L4 it writes L1 and
    ''' L2. The pairing assumes an even number of body lines, and there is no backup step here.
    ''' </summary>
    Friend Sub DelLast2Lines()
        WriteOnDisk = True
        Dim PreviousLine1 As String = ""
        Dim PreviousLine2 As String = ""
        Dim CurrentLine1 As String = ""
        Dim CurrentLine2 As String = ""
        Dim Switch As Boolean = False
        Dim GameDetailsStream As StreamReader
        If DelFromUSB Then
            GameDetailsStream = New StreamReader(Form2.USBRunningGame)
        Else
            GameDetailsStream = New StreamReader(Form2.RunningGame)
        End If
        Try
            Dim GameDetailUpdateStream As New StreamWriter(Form2.iniDir & "$$$.$$$")
            GameDetailUpdateStream.WriteLine(GameDetailsStream.ReadLine()) 'Season
            GameDetailUpdateStream.WriteLine(GameDetailsStream.ReadLine()) 'GWId
            GameDetailUpdateStream.WriteLine(GameDetailsStream.ReadLine()) 'TMId
            GameDetailUpdateStream.Write(GameDetailsStream.ReadLine()) 'BMId
            Do While GameDetailsStream.Peek <> -1
                If Not Switch Then
                    PreviousLine1 = GameDetailsStream.ReadLine : PreviousLine2 = GameDetailsStream.ReadLine : Switch = True
                Else
                    PreviousLine1 = CurrentLine1 : PreviousLine2 = CurrentLine2
                End If
                CurrentLine1 = GameDetailsStream.ReadLine : CurrentLine2 = GameDetailsStream.ReadLine

                ' Only the second line of each pair is tested; an empty or missing second line
                ' ends the copy, and the routine returns at once after resetting WriteOnDisk.
                If CurrentLine2 = "" Then
                    GameDetailsStream.Close() : GameDetailUpdateStream.Close()
                    Application.DoEvents()
                    If IO.File.Exists(Form2.iniDir & "$$$.$$$") Then
                        IO.File.Delete(Form2.RunningGame)
                        IO.File.Move(Form2.iniDir & "$$$.$$$", Form2.RunningGame)
                    End If
                    WriteOnDisk = False
                    Exit Sub
                Else
                    GameDetailUpdateStream.Write(vbCrLf & PreviousLine1)
                    GameDetailUpdateStream.Write(vbCrLf & PreviousLine2)
                End If
            Loop
            GameDetailsStream.Close() : GameDetailUpdateStream.Close()
            Application.DoEvents()
            If IO.File.Exists(Form2.iniDir & "$$$.$$$") Then
                IO.File.Delete(Form2.RunningGame)
                IO.File.Move(Form2.iniDir & "$$$.$$$", Form2.RunningGame)
            End If
        Catch
            If DelFromUSB Then
                Form2.USBDrive = ""
                Form2.Backup.Visible = True
                ScBackup.Visible = True
                SetCursorPos(100 * Verhh, ScBackup.Top - BeginKnop.Height)
                Do While Form2.MouseStatus < 0
                    Form2.MouseStatus = Form2.ShowCursor(-1)
                Loop
            End If
        End Try
        DelFromUSB = False
        WriteOnDisk = False
    End Sub
    ''' <summary>
    ''' The side whose TSP value equals its BP value gets a time bonus from BRT. The other side gets
    ''' 6 times its BP/TSP ratio plus a BRT adjustment. When both sides match, both get the time
    ''' bonus.
    ''' </summary>
    Friend Sub BerekenPunten()
        Dim BieNu As Decimal = Nothing
        Dim Toe As Double = Nothing
        Dim Nog As String = ""
        If Val(TSPA.Text) = Val(BPA.Text) Then
            ' The bonus is 0.2 per unit of BRT below 60, floored at 0 and cut to one decimal. BRT
            ' 43 gives 3.4, shown as "3,40" once the decimal point becomes a comma and a trailing
            ' zero is added; BRT 45 gives 3, which stays "3".
            Toe = (60 - Val(BRT.Text)) * 0.2
            If Toe < 0 Then Toe = 0
            Nog = Math.Truncate(Toe * 10) / 10
            Nog = Nog.Replace(".", ",")
            If Nog.Length > 1 AndAlso Nog(Nog.Length - 2) = "," Then Nog += "0"
            If Val(Nog) < 0 Then Nog = "0"
            EindpuntenA.Text = Nog
            If Val(TSPB.Text) = Val(BPB.Text) Then
                EindpuntenB.Text = EindpuntenA.Text
            Else
                ' For the ratio part, BPB 20 of TSPB 40 gives 6 × 0.5 = 3. BRT below 31 adds 0.1
                ' per unit under 30, so BRT 20 adds 1 and BRT 30 adds 0. From 31 on, the
                ' adjustment is negative at 0.2 per unit, so BRT 40 subtracts 2.
                BieNu = 6 * (Val(BPB.Text) / Val(TSPB.Text))
                If Val(BRT.Text) < 31 Then
                    Toe = (30 - Val(BRT.Text)) * 0.1
                Else
                    Toe = (30 - Val(BRT.Text)) * 0.2
                End If
                ' A zero BPB scores 0 outright. Otherwise a negative sum becomes 0 and any other
                ' is formatted with two decimals, so 3 plus -2 gives "1,00".
                If Val(BPB.Text) = 0 Then
                    EindpuntenB.Text = 0
                Else
                    BieNu += Toe
                    If BieNu < 0 Then
                        Nog = 0
                    Else
                        Nog = Math.Round(BieNu, 3).ToString("N2")
                    End If
                    Nog = Nog.Replace(".", ",")
                    If Nog.Length > 1 AndAlso Nog(Nog.Length - 2) = "," Then Nog += "0"
                    If Val(Nog) < 0 Then Nog = 0
                    EindpuntenB.Text = Nog
                End If
            End If
        Else
            ' Mirrors the branch above with the sides swapped: B gets the time bonus and A the
            ' ratio score.
            Toe = (60 - Val(BRT.Text)) * 0.2
            If Toe < 0 Then Toe = 0
            Nog = Math.Truncate(Toe * 10) / 10
            Nog = Nog.Replace(".", ",")
            If Nog.Length > 1 AndAlso Nog(Nog.Length - 2) = "," Then Nog += "0"
            If Val(Nog) < 0 Then Nog = 0
            EindpuntenB.Text = Nog
            BieNu = 6 * (Val(BPA.Text) / Val(TSPA.Text))
            If Val(BRT.Text) < 31 Then
                Toe = (30 - Val(BRT.Text)) * 0.1
            Else
                Toe = (30 - Val(BRT.Text)) * 0.2
            End If
            If Val(BPA.Text) = 0 Then
                EindpuntenA.Text = 0
            Else
                BieNu += Toe
                If BieNu < 0 Then
                    Nog = 0
                Else
                    Nog = Math.Round(BieNu, 3).ToString("N2")
                End If
                Nog = Nog.Replace(".", ",")
                If Nog.Length > 1 AndAlso Nog(Nog.Length - 2) = "," Then Nog += "0"
                If Val(Nog) < 0 Then Nog = 0
                EindpuntenA.Text = Nog
            End If
        End If
    End Sub

    Private Sub PTS1_MouseLeave() Handles PTS1.MouseLeave
        GetMouse()
    End Sub
    Private Sub PTS2_MouseLeave() Handles PTS2.MouseLeave
        GetMouse()
    End Sub
    Private Sub PTS3_MouseLeave() Handles PTS3.MouseLeave
        GetMouse()
    End Sub
    Private Sub PTS4_MouseLeave() Handles PTS4.MouseLeave
        GetMouse()
    End Sub
    Private Sub PTS5_MouseLeave() Handles PTS5.MouseLeave
        GetMouse()
    End Sub
    ''' <summary>
    ''' Calls ShowCursor(-1) until the count returned into MouseStatus is no longer negative, then
    ''' restarts MouseHideTimer so its tick can hide the cursor again unless KeepMouseOn is set.
    ''' </summary>
    Public Sub GetMouse()
        Do While Form2.MouseStatus < 0
            Form2.MouseStatus = Form2.ShowCursor(-1)
        Loop
        Application.DoEvents()
        MouseHideTimer.Start()
    End Sub
    ''' <summary>
    ''' While the cursor is showing, each move restarts MouseHideTimer. While BeginKnop or ScBackup
    ''' is visible, a move of more than 5 pixels on either axis from the stored MouseX, MouseY does
    ''' three things: it stores the new position, clears KeepMouseOn and brings the cursor back. A
    ''' 6-pixel move counts; a 5-pixel move does not.
    ''' </summary>
    Private Sub Me_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        If Form2.MouseStatus > -1 Then
            MouseHideTimer.Stop()
            Application.DoEvents()
            MouseHideTimer.Start()
        End If
        If BeginKnop.Visible Or ScBackup.Visible Then
            If (Cursor.Position.X - MouseX) < -5 Or (Cursor.Position.X - MouseX) > 5 Or (Cursor.Position.Y - MouseY) < -5 Or (Cursor.Position.Y - MouseY) > 5 Then
                MouseX = Cursor.Position.X
                MouseY = Cursor.Position.Y
                KeepMouseOn = False
                Do While Form2.MouseStatus < 0
                    Form2.MouseStatus = Form2.ShowCursor(-1)
                Loop
                Application.DoEvents()
                MouseHideTimer.Start()
            End If
        End If
    End Sub
    ''' <summary>
    ''' The timer stops itself on each tick, so it fires once per start. Unless KeepMouseOn is set,
    ''' ShowCursor(0) is called until MouseStatus drops below zero, which hides the cursor.
    ''' </summary>
    Private Sub MouseHideTimer_Tick(sender As Object, e As EventArgs) Handles MouseHideTimer.Tick
        MouseHideTimer.Stop()
        If KeepMouseOn Then
            MouseHideTimer.Stop()
            Exit Sub
        End If
        Do While Form2.MouseStatus > -1
            Form2.MouseStatus = Form2.ShowCursor(0)
        Loop
    End Sub

    Private Sub ScBackup_Click_1(sender As Object, e As EventArgs) Handles ScBackup.Click
        DetectBackUp()
    End Sub

    ''' <summary>
    ''' Probes the drive by creating a $$$ folder under UserMap, moving it with overwrite to
    ''' USBDrive plus $$$, and deleting it there. Any failure clears USBDrive, sets DriveNotReadable
    ''' and returns at once, which can leave the local folder in place. On success the local folder
    ''' is normally gone already, and the final Try only removes a leftover, ignoring errors.
    ''' </summary>
    Public Sub CheckUSBConnection()
        DriveNotReadable = False
        Directory.CreateDirectory(Form2.UserMap & "$$$")
        Application.DoEvents()
        Try
            My.Computer.FileSystem.MoveDirectory(Form2.UserMap & "$$$", Form2.USBDrive & "$$$", True)
            Application.DoEvents()
            If Directory.Exists(Form2.USBDrive & "$$$") Then fso.DeleteFolder(Form2.USBDrive & "$$$", True)
        Catch ex As Exception
            Form2.USBDrive = ""
            DriveNotReadable = True
            Exit Sub
        End Try
        Try
            If Directory.Exists(Form2.UserMap & "$$$") Then fso.DeleteFolder(Form2.UserMap & "$$$", True)
        Catch
        End Try
    End Sub

End Class
