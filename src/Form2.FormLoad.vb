' Runs the start-up of the score entry form. It removes old shortcuts and refuses to start when a
' required program file, font or screen size is missing. It then scales every control by verhh and
' verhv and builds a ring-shaped cursor. It picks the data folder (drive D when usable, else the
' system drive), reloads saved points, result files, player lists and match IDs from iniDir, and
' calls Recover after the restore steps. A USB device found by USBDrivecheck is either copied into
' a local Backup-apparaat folder for GetBackup, or filled from iniDir and stamped with Backup.dat
' before CopyToBackup. Each fatal path sets ResNotOk and closes the form; the full path ends by
' setting PageLoaded and starting PageLoadISReady and MouseOffTimer.
Imports System.Drawing.Printing
Imports System.Management
Imports System.IO.Ports
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Text
Imports System.Security.Permissions
Imports System.Windows.Forms
Imports System.Globalization
Imports System.Threading

Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Order matters throughout this handler. Layout steps use sizes set a few lines earlier.
    ''' UserMap must be final before iniDir is built. The result files must be read before Recover
    ''' runs and before the date and backup logic test for them. The Application.DoEvents calls keep
    ''' the splash form and dialogs painting during this long handler.
    ''' </summary>
    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' ShowCursor changes a display counter and returns its new value. After one hide call, the
        ' loop keeps showing until the counter is zero or above, so the pointer ends up visible
        ' however many hides were pending. Example: a counter of 0 becomes -1 after the first
        ' call, then the loop call returns 0 and stops.
        MouseStatus = ShowCursor(0)
        While MouseStatus < 0
            MouseStatus = ShowCursor(-1)
        End While
        Me.BringToFront()
        BackupLabel.Visible = False
        USBDetected.Visible = False
        ' Old start-menu and desktop shortcuts are removed on each start. Any delete failure is
        ' swallowed, so a locked or missing shortcut never stops start-up.
        If System.IO.File.Exists(System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Microsoft\Windows\Start Menu\GalroFen\Scannen en versturen.lnk") Then
            Try
                fso.DeleteFile(System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Microsoft\Windows\Start Menu\GalroFen\Scannen en versturen.lnk", True)
            Catch : End Try
        End If
        If System.IO.File.Exists(System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Microsoft\Windows\Start Menu\GalroFen\Email instellingen.lnk") Then
            Try
                fso.DeleteFile(System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Microsoft\Windows\Start Menu\GalroFen\\Email instellingen.lnk", True)
            Catch : End Try
        End If
        If System.IO.File.Exists(My.Computer.FileSystem.SpecialDirectories.Desktop & "\Scannen en versturen.lnk") Then
            Try
                fso.DeleteFile(My.Computer.FileSystem.SpecialDirectories.Desktop & "\Scannen en versturen.lnk", True)
            Catch Ex As Exception

            End Try
        End If
        If System.IO.File.Exists(My.Computer.FileSystem.SpecialDirectories.Desktop & "\Email instellingen.lnk") Then
            Try
                fso.DeleteFile(My.Computer.FileSystem.SpecialDirectories.Desktop & "\Email instellingen.lnk", True)
            Catch Ex As Exception

            End Try
        End If
        ' The four program files are checked in turn. The first missing one shows an error, sets
        ' ResNotOk and closes the form before anything else is set up, so later checks and all
        ' layout are skipped.
        If System.IO.File.Exists(Application.StartupPath & "\WinSCPnet.dll") = False Then
            MessageBox.Show("Kan het programma niet starten!" & vbNewLine & "WinSCPnet.dll niet gevonden!" & vbNewLine & "Installeer het scorebord opnieuw", "Scorebord", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ResNotOk = True
            Me.Close()
            Exit Sub
        End If
        If System.IO.File.Exists(Application.StartupPath & "\WinSCP.exe") = False Then
            MessageBox.Show("Kan het programma niet starten!" & vbNewLine & "WinSCP.exe niet gevonden!" & vbNewLine & "Installeer het scorebord opnieuw", "Scorebord", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ResNotOk = True
            Me.Close()
            Exit Sub
        End If
        If System.IO.File.Exists(Application.StartupPath & "\Newtonsoft.Json.dll") = False Then
            MessageBox.Show("Kan het programma niet starten!" & vbNewLine & "Newtonsoft.Json.dll niet gevonden!" & vbNewLine & "Installeer het scorebord opnieuw", "Scorebord", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ResNotOk = True
            Me.Close()
            Exit Sub
        End If
        If System.IO.File.Exists(Application.StartupPath & "\NAudio.dll") = False Then
            MessageBox.Show("Kan het programma niet starten!" & vbNewLine & "NAudio.dll niet gevonden!" & vbNewLine & "Installeer het scorebord opnieuw", "Scorebord", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ResNotOk = True
            Me.Close()
            Exit Sub
        End If
        ' Only the primary monitor is measured. The form is hidden and made topmost before the
        ' message so the message box stands alone, and ResNotOk is set before the close.
        If Screen.PrimaryScreen.Bounds.Width < 1020 Or Screen.PrimaryScreen.Bounds.Height < 700 Then
            Me.Visible = False
            ResNotOk = True
            TopMost = True
            MessageBox.Show("Kan het programma niet starten!" & vbNewLine & "Schermresolutie moet minimaal 1024 x 720 zijn.", "Scorebord", MessageBoxButtons.OK, MessageBoxIcon.Error)
            SendKeys.Send("{TAB}")
            ResNotOk = True
            Me.Close()
            Exit Sub
        End If
        ' Three fonts are required by family name; each missing one ends the load with the same
        ' hide, message, ResNotOk and close pattern used above.
        If IsFontInstalled("Microsoft Sans Serif") = False Then
            Me.Visible = False
            MsgBox("Lettertype Microsoft Sans Serif ontbreekt op deze PC!")
            ResNotOk = True
            Me.Close()
            Exit Sub
        End If
        If IsFontInstalled("Times New Roman") = False Then
            Me.Visible = False
            MsgBox("Lettertype Times New Roman ontbreekt op deze PC!")
            ResNotOk = True
            Me.Close()
            Exit Sub
        End If
        If IsFontInstalled("Arial") = False Then
            Me.Visible = False
            MsgBox("Lettertype Arial ontbreekt op deze PC!")
            ResNotOk = True
            Me.Close()
            Exit Sub
        End If
        ' Borderless and maximized, so the form fills the screen; the layout below sizes against
        ' Me.Width and Scorebord.ResH and ResV.
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Me.WindowState = Windows.Forms.FormWindowState.Maximized
        No_Sleep()
        ' GetKeyState returns a Short whose low bit means NumLock is toggled on and whose high bit
        ' means the key is held down. A value of 1 means on and released, and -127 means on and
        ' held, so either counts as on. The start state is then copied into NumLockBeginpagina.
        If GetKeyState(VK_NUMLOCK) = 1 Or GetKeyState(VK_NUMLOCK) = -127 Then NumLockAtStart = True
        NumLockBeginpagina = NumLockAtStart
        ' Per-match slots 0 to 4 are cleared: the points of both sides and the closed flag.
        ' WedstrijdGegevens has its 25 text slots, 0 to 24, emptied.
        For a As Integer = 0 To 4
            PuntenSpelerA(a) = 0
            PuntenSpelerB(a) = 0
            WedstrijdAfgesloten(a) = False
        Next a
        For a As Integer = 0 To 24
            WedstrijdGegevens(a) = ""
        Next a

        ' CreateDirectory does nothing for a folder that already exists, so these checks only
        ' spare the call.
        If Not System.IO.Directory.Exists(LocalMap) Then System.IO.Directory.CreateDirectory(LocalMap)
        If Not System.IO.Directory.Exists(Localpm) Then System.IO.Directory.CreateDirectory(Localpm)
        ' Form6 is shown and given 1.5 seconds plus a message pump so it paints before the long
        ' work. It is closed again once the date is set, or on any fatal exit below.
        Form6.Show()
        System.Threading.Thread.Sleep(1500)
        Application.DoEvents()
        ' Setting nl-BE on this thread governs how dates and numbers become text from here on, for
        ' example the date written into Datum.Text further down.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("nl-BE")
        Thread.CurrentThread.CurrentUICulture = New CultureInfo("nl-BE")
        ' LockWindowUpdate stops this form from redrawing while its controls are moved and
        ' resized. Only one window can be locked at a time, and passing 0 releases the lock.
        LockWindowUpdate(Me.Handle)
        Application.DoEvents()
        Application.DoEvents()
        ' The processor ID is stored in Pnr; with several processors, the last one listed wins.
        ' Pnr is later written into the USB Backup.dat and compared with it, to tell whether a
        ' backup came from this computer.
        Dim searcher As New System.Management.ManagementClass("Win32_Processor")
        Dim cpuList As System.Management.ManagementObjectCollection = searcher.GetInstances()
        For Each cpu As ManagementObject In cpuList
            Pnr = cpu("ProcessorID").ToString()
        Next
        ' The forfeit flags use slots 1 to 4, while the score arrays above also clear slot 0.
        For i As Integer = 1 To 4
            ForfaitT(i) = False
            ForfaitB(i) = False
        Next
        For i As Integer = 0 To 8
            Checktext(i) = ""
        Next

        ' The date box's design colour is kept in DatumKleur before any later step recolours it.
        DatumKleur = Datum.BackColor
        ' BrtOver100 is cleared here, so only Recover can have set it by the time of the
        ' StartPositie check further down.
        For i As Integer = 0 To 4
            Scorebord.LastNPA(i) = 0
            Scorebord.LastNPB(i) = 0
            BrtOver100(i) = False
            Application.DoEvents()
        Next
        ' Only D:\ qualifies as the data drive, and only when it is fixed, ready, and its volume
        ' label does not contain RECOVER in any letter case. The first match sets UserMap, and
        ' foundDriveD then stops later drives from being considered. Example: a D:\ drive labelled
        ' Recovery is skipped, and UserMap falls back to the system drive.
        Dim foundDriveD As Boolean = False
        Try
            Dim foundDrive As Boolean = False
            For Each drive As IO.DriveInfo In My.Computer.FileSystem.Drives
                If foundDriveD = False And drive.IsReady And drive.DriveType = DriveType.Fixed AndAlso drive.Name <> "C:\" Then
                    If InStr(UCase(drive.VolumeLabel), "RECOVER") = 0 And drive.Name = "D:\" Then
                        foundDrive = True
                    Else : foundDrive = False
                    End If
                    If foundDrive Then
                        Try
                            UserMap = drive.Name & "SeldaVik\"
                            Application.DoEvents()
                            foundDriveD = True
                        Catch ex As Exception
                            foundDriveD = False
                        End Try
                    End If
                End If
            Next
        Catch
            ' A failure while listing the drives ends the load: the dialog is shown, the splash
            ' form is closed and ResNotOk is set.
            Dialog15.Label1.Text = "Fout bij het inlezen van de schijven"
            Dialog15.Label2.Text = "Scorebord wordt afgesloten"
            Dialog15.TopMost = True
            Dialog15.ShowDialog()
            Dialog15.Dispose()
            Form6.Close()
            ResNotOk = True
            Me.Close()
            Exit Sub
        End Try
        ' The fallback folder is built from the SystemDrive environment variable, so with C: it
        ' becomes a folder directly under C:\.
        If Not foundDriveD Then UserMap = Environ("SystemDrive") & "\SeldaVik\"
        If Not System.IO.Directory.Exists(UserMap) Then
            System.IO.Directory.CreateDirectory(UserMap)
        End If
        Application.DoEvents()

        ' Season text runs from this year to next from August on, and from last year to this one
        ' otherwise. For year N, month 9 gives "N - N+1" and month 3 gives "N-1 - N".
        If Now.Month > 7 Then
            Speeljaar = Now.Year & " - " & (Now.Year + 1)
        Else : Speeljaar = (Now.Year - 1) & " - " & Now.Year
        End If

        ' The cursor bitmap is 60 pixels scaled by verhv, rounded up to an even size. Example: a
        ' verhv of 1.25 gives 75, which is raised to 76.
        CG = 60 * verhv
        If IsEven(CG) = False Then
            CG = CG + 1
        End If
        ' X and CB are Byte, so every ring size and offset must stay within 0 to 255. Keeping CG
        ' and CB even makes (CG - CB) / 2 a whole number, so no rounding pushes a ring off centre.
        Dim X As Byte = 0
        Dim CB As Byte = 0
        Dim BM As New Bitmap(CG, CG)
        Dim Gr As Graphics = Graphics.FromImage(BM)
        Gr.CompositingQuality = Drawing2D.CompositingQuality.HighSpeed
        Gr.FillRectangle(Brushes.Transparent, 0, 0, CG, CG)
        ' The outer band is five red rings, each 2 pixels smaller and 1 pixel further in than the
        ' last. Example with CG 76: Ceiling(72.2) gives 73, made even to 74, so X = 1; then sizes
        ' 72, 70, 68 and 66 sit at X = 2, 3, 4 and 5.
        CB = Math.Ceiling(CG * 0.95)
        If IsEven(CB) = False Then
            CB = CB + 1
        End If
        X = (CG - CB) / 2
        Gr.DrawEllipse(System.Drawing.Pens.Red, X, X, CB, CB)
        CB = CB - 2
        X = (CG - CB) / 2
        Gr.DrawEllipse(System.Drawing.Pens.Red, X, X, CB, CB)
        CB = CB - 2
        X = (CG - CB) / 2
        Gr.DrawEllipse(System.Drawing.Pens.Red, X, X, CB, CB)
        CB = CB - 2
        X = (CG - CB) / 2
        Gr.DrawEllipse(System.Drawing.Pens.Red, X, X, CB, CB)
        CB = CB - 2
        X = (CG - CB) / 2
        Gr.DrawEllipse(System.Drawing.Pens.Red, X, X, CB, CB)
        X = (CG - CB) / 2
        ' The inner band is 17 percent of CG, made even. With CG 76: Ceiling(12.92) gives 13, made
        ' even to 14, so X = 31; the second ring is 12 at X = 32.
        CB = Math.Ceiling(CG * 0.17)
        If IsEven(CB) = False Then
            CB = CB + 1
        End If
        X = (CG - CB) / 2
        Gr.DrawEllipse(System.Drawing.Pens.Red, X, X, CB, CB)
        CB = CB - 2
        X = (CG - CB) / 2
        Gr.DrawEllipse(System.Drawing.Pens.Red, X, X, CB, CB)

        ' A 1-pixel ellipse marks the centre; with CG 76, it sits at X = 38.
        CB = 1
        X = Math.Ceiling(CG / 2)
        Gr.DrawEllipse(System.Drawing.Pens.Red, X, X, CB, CB)

        ' GetHicon turns the bitmap into an icon handle kept in ptrCur. The Cursor built on it is
        ' shared by the form and every entry control, so the pointer looks the same over all of
        ' them.
        ptrCur = BM.GetHicon()
        cur = New System.Windows.Forms.Cursor(ptrCur)
        Me.Cursor = cur
        Lokaal.Cursor = cur
        Datum.Cursor = cur
        Week.Cursor = cur
        Afdeling.Cursor = cur
        Thuisploeg.Cursor = cur
        Bezoekers.Cursor = cur
        SPT1.Cursor = cur
        TSPST1.Cursor = cur
        SPT2.Cursor = cur
        TSPST2.Cursor = cur
        SPT3.Cursor = cur
        TSPST3.Cursor = cur
        SPT4.Cursor = cur
        TSPST4.Cursor = cur
        SPB1.Cursor = cur
        TSPSB1.Cursor = cur
        SPB2.Cursor = cur
        TSPSB2.Cursor = cur
        SPB3.Cursor = cur
        TSPSB3.Cursor = cur
        SPB4.Cursor = cur
        TSPSB4.Cursor = cur
        ' BackupLabel alone shows the standard wait cursor.
        BackupLabel.Cursor = Cursors.WaitCursor
        ' USBDetected is scaled by Scorebord.Verhh, and its size, font and position are copied to
        ' the label of the same name on Scorebord so both forms show the notice alike. The font is
        ' 15 percent of the scaled height, and the label sits centred horizontally, a third of the
        ' way down ResV.
        With USBDetected
            .Width = .Width * Scorebord.Verhh
        End With
        Scorebord.USBDetected.Width = USBDetected.Width
        With USBDetected
            .Height = .Height * Scorebord.Verhh
        End With
        Scorebord.USBDetected.Height = USBDetected.Height
        USBDetected.Font = New Font(Nieuw.Font.FontFamily, (USBDetected.Height * 0.15))
        Scorebord.USBDetected.Font = USBDetected.Font
        USBDetected.Location = New Point((Scorebord.ResH / 2) - (USBDetected.Width / 2), Scorebord.ResV / 3)
        Scorebord.USBDetected.Location = USBDetected.Location

        ' Nieuw is laid out first because EmailButton, LLokaal and Lokaal each take their position
        ' from the Right edge of the control before them. Its font size is its scaled height
        ' divided by 2.6.
        With Nieuw
            .Location = New Point(Nieuw.Location.X * verhh, 7 * verhv)
            .Width *= verhh
            .Height *= verhh
            .Font = New Font(Nieuw.Font.FontFamily, Nieuw.Height / 2.6)
        End With
        With EmailButton
            .Location = New Point(Nieuw.Right + (10 * verhh), Nieuw.Top)
            .Width = Nieuw.Width
            .Height = Nieuw.Height
            .Font = Nieuw.Font
        End With
        With LLokaal
            .Location = New Point(EmailButton.Right + (10 * verhh), Nieuw.Top + 1)
            .Width *= verhh
            .Height = Nieuw.Height - 2
            .Font = New Font(LLokaal.Font.FontFamily, LLokaal.Font.Size * verhh)
        End With
        ' Lokaal stretches to the right edge: its width is the form width minus LLokaal.Right,
        ' minus 2, minus 8 scaled units. Example: a width of 1280, LLokaal.Right at 600 and verhh
        ' 1 give 670, and with its left edge 3 units past LLokaal the box ends at 1273.
        With Lokaal
            .Location = New Point(LLokaal.Right + (3 * verhh), Nieuw.Top)
            .Width = ((Me.Width - LLokaal.Right) - 2) - (8 * verhh)
            .Height = Nieuw.Height
            .Font = LLokaal.Font
        End With
        ' The second row starts under Nieuw with a 9-unit vertical gap. LWeek, Week, LAfdeling,
        ' Afdeling, LDatum and Datum then chain rightward, each from the Right of the one before.
        With HelpKnop
            .Location = New Point(Nieuw.Left, Nieuw.Bottom + (9 * verhv))
            .Width = Nieuw.Width
            .Height = Nieuw.Height
            .Font = Nieuw.Font
        End With
        With LWeek
            .Location = New Point(HelpKnop.Right + (50 * verhh), HelpKnop.Top + 2)
            .Width *= verhh
            .Height = LLokaal.Height
            .Font = LLokaal.Font
        End With
        With Week
            .Location = New Point(LWeek.Right + (10 * verhh), LWeek.Top - 2)
            .Width *= verhh
            .Height = LLokaal.Height
            .Font = LLokaal.Font
        End With
        With LAfdeling
            .Width *= verhh
            .Left = Week.Right
            .Top = LWeek.Top
            .Height = LLokaal.Height
            .Font = LLokaal.Font
        End With
        With Afdeling
            .Width *= verhh
            .Height = LLokaal.Height
            .Font = LLokaal.Font
            .Left = LAfdeling.Right + (17 * Scorebord.Verhh)
            .Top = Week.Top
        End With

        With LDatum
            .Left = Afdeling.Right + (17 * Scorebord.Verhh)
            .Top = LWeek.Top
            .Width = 150 * verhh
            .Height = LLokaal.Height
            .Font = LLokaal.Font
            .BringToFront()
        End With
        ' Datum's width is set last, so its right edge lines up with Lokaal's right edge in the
        ' row above.
        With Datum
            .Left = LDatum.Right + (17 * Scorebord.Verhh)
            .Top = Week.Top
            .Font = LLokaal.Font
            .Width = Lokaal.Right - Datum.Left
        End With

        ' LThuisploeg scales its own design position, and LBezoekers reuses its Left so both
        ' labels share one column.
        With LThuisploeg
            .Location = New Point(LThuisploeg.Location.X * verhh, LThuisploeg.Top * verhv)
            .Font = LLokaal.Font
        End With
        With LBezoekers
            .Location = New Point(LThuisploeg.Left, LBezoekers.Top * verhv)
            .Font = LThuisploeg.Font
        End With
        ' Afsluiten sits at the bottom-left behind the other controls; it is hidden further down.
        With Afsluiten
            .Font = LThuisploeg.Font
            .Left = 0
            .Top = Scorebord.ResV - Afsluiten.Height
            .SendToBack()
        End With
        ' CloseLabel becomes an empty box twice as wide as it is tall, in the bottom-left corner
        ' one pixel past the left and bottom edges. It later takes the form's back colour, so it
        ' shows no visible label.
        With CloseLabel
            .Text = ""
            .Height *= Scorebord.Verhv
            .Width = CloseLabel.Height * 2
            .Top = Scorebord.ResV - CloseLabel.Height + 1
            .Left = -1
            .BringToFront()
        End With
        With Thuisploeg
            .Location = New Point(Thuisploeg.Left * verhh, Thuisploeg.Top * verhv)
            .Width *= verhh
            .Height = Nieuw.Height
            .Font = Afdeling.Font
        End With
        With Label2
            ' Label2 is centred vertically against Thuisploeg; CInt rounds the half-height sum to
            ' a whole pixel.
            .Location = New Point(Thuisploeg.Right + (10 * verhh), CInt(Thuisploeg.Top + (Thuisploeg.Height / 2) - (Label2.Height / 2)))
            .Width *= verhh
            .Height *= verhh
            .Font = LLokaal.Font
        End With
        With Bezoekers
            .Location = New Point(Label2.Right + (10 * verhh), Thuisploeg.Top)
            .Width = Thuisploeg.Width
            .Height = Nieuw.Height
            .Font = Afdeling.Font
        End With
        ' BackupLabel is scaled by Scorebord.Verhh, centred horizontally and placed at half of
        ' ResV; it stays hidden here.
        With BackupLabel
            .Height *= Scorebord.Verhh
            .Width *= Scorebord.Verhh
            .Font = New Font(BackupLabel.Font.Name, BackupLabel.Font.Size * Scorebord.Verhh)
            .Left = (Scorebord.ResH / 2) - (.Width / 2)
            .Top = Scorebord.ResV / 2
            .Visible = False
        End With
        ' SPT1 sets the left edge, the width and the 42-point scaled font that every other player
        ' and value box copies, so it must be laid out before them. Each T and B marker is made a
        ' square as high as its row.
        With SPT1
            .Location = New Point(SPT1.Left * verhh, SPT1.Location.Y * verhv)
            .Width *= verhh
            .Font = New Font(SPT1.Font.Name, 42 * verhh)
        End With
        With T1
            .Size = New Size(SPT1.Height, SPT1.Height)
            .Top = SPT1.Top
        End With
        ' TSPST1's X, 5 scaled units right of SPT1, is reused by all seven other value boxes. Only
        ' TSPST1 scales its own Y; each other value box takes the Top of its own player box.
        With TSPST1
            .Location = New Point(SPT1.Right + (5 * verhh), TSPST1.Location.Y * verhv)
            .Width *= verhh
            .Font = SPT1.Font
        End With

        With SPT2
            .Location = New Point(SPT1.Left, SPT2.Location.Y * verhv)
            .Width *= verhh
            .Font = SPT1.Font
        End With
        With T2
            .Size = New Size(SPT2.Height, SPT2.Height)
            .Top = SPT2.Top
        End With
        With TSPST2
            .Location = New Point(TSPST1.Location.X, SPT2.Top)
            .Width = TSPST1.Width
            .Font = SPT1.Font
        End With
        With SPT3
            .Location = New Point(SPT1.Left, SPT3.Location.Y * verhv)
            .Width *= verhh
            .Font = SPT1.Font
        End With
        With T3
            .Size = New Size(SPT3.Height, SPT3.Height)
            .Top = SPT3.Top
        End With
        With TSPST3
            .Location = New Point(TSPST1.Location.X, SPT3.Top)
            .Width = TSPST1.Width
            .Font = SPT1.Font
        End With
        With SPT4
            .Location = New Point(SPT1.Left, SPT4.Location.Y * verhv)
            .Width *= verhh
            .Font = SPT1.Font
        End With
        With T4
            .Size = New Size(SPT4.Height, SPT4.Height)
            .Top = SPT4.Top
        End With
        With TSPST4
            .Location = New Point(TSPST1.Location.X, SPT4.Top)
            .Width = TSPST1.Width
            .Font = SPT1.Font
        End With

        ' The away rows copy SPT1's width instead of scaling their own, so all eight name boxes
        ' are equally wide.
        With SPB1
            .Location = New Point(SPT1.Left, SPB1.Location.Y * verhv)
            .Width = SPT1.Width
            .Font = SPT1.Font
        End With
        With B1
            .Size = New Size(SPB1.Height, SPB1.Height)
            .Top = SPB1.Top
        End With
        With TSPSB1
            .Location = New Point(TSPST1.Location.X, SPB1.Top)
            .Width = TSPST1.Width
            .Font = SPT1.Font
        End With

        With SPB2
            .Location = New Point(SPT1.Left, SPB2.Location.Y * verhv)
            .Width = SPT1.Width
            .Font = SPT1.Font
        End With
        With B2
            .Size = New Size(SPB2.Height, SPB2.Height)
            .Top = SPB2.Top
        End With
        With TSPSB2
            .Location = New Point(TSPST1.Location.X, SPB2.Top)
            .Width = TSPST1.Width
            .Font = SPT1.Font
        End With

        With SPB3
            .Location = New Point(SPT1.Left, SPB3.Location.Y * verhv)
            .Width = SPT1.Width
            .Font = SPT1.Font
        End With
        With B3
            .Size = New Size(SPB3.Height, SPB3.Height)
            .Top = SPB3.Top
        End With
        With TSPSB3
            .Location = New Point(TSPST1.Location.X, SPB3.Top)
            .Width = TSPST1.Width
            .Font = SPT1.Font
        End With

        With SPB4
            .Location = New Point(SPT1.Left, SPB4.Location.Y * verhv)
            .Width = SPT1.Width
            .Font = SPT1.Font
        End With
        With B4
            .Size = New Size(SPB4.Height, SPB4.Height)
            .Top = SPB4.Top
        End With
        With TSPSB4
            .Location = New Point(TSPST1.Location.X, SPB4.Top)
            .Width = TSPST1.Width
            .Font = SPT1.Font
        End With

        ' Achter1 frames the home rows. Its height is the span of the value boxes plus twice the
        ' gap between its own top and TSPST1's top, so the padding below matches the padding
        ' above. Example: Achter1.Top 100, TSPST1.Top 112 and TSPST4.Bottom 300 give 188 + 24 =
        ' 212, so it ends at 312, 12 below the last box.
        With Achter1
            .Location = New Point(Achter1.Location.X * verhh, Achter1.Location.Y * verhv)
            .Width = (Me.Width - 4) - (Achter1.Left) - (4 * verhh)
            .Height = (TSPST4.Bottom - TSPST1.Top) + (2 * (TSPST1.Top - Achter1.Top))
        End With
        ' Achter2 gets Achter1's size and sits as far above SPB1 as Achter1 sits above SPT1.
        With Achter2
            .Location = New Point(Achter1.Left, (SPB1.Top - (SPT1.Top - Achter1.Top)))
            .Width = Achter1.Width
            .Height = Achter1.Height
        End With
        ' T1 can only be placed now, because it hangs left of Achter1 with an 8-unit gap. The
        ' other seven markers copy its Left, while their Tops were already set with their rows.
        With T1
            .Location = New Point((Achter1.Location.X - (T1.Width)) - (8 * verhv), SPT1.Location.Y)
        End With
        T2.Left = T1.Left
        T3.Left = T1.Left
        T4.Left = T1.Left
        B1.Left = T1.Left
        B2.Left = T1.Left
        B3.Left = T1.Left
        B4.Left = T1.Left
        ' W1 scales its own position, size and font; W2 to W4 and Wedstrijdblad share its column,
        ' and W2 to W4 also copy its size and font.
        With W1
            .Location = New Point(W1.Location.X * verhh, W1.Location.Y * verhv)
            .Width *= verhh
            .Height *= verhv
            .Font = New Font(W1.Font.FontFamily, W1.Font.Size * verhh)
        End With
        With W2
            .Location = New Point(W1.Left, W2.Location.Y * verhv)
            .Width = W1.Width
            .Height = W1.Height
            .Font = W1.Font
        End With
        With W3
            .Location = New Point(W1.Left, W3.Location.Y * verhv)
            .Width = W1.Width
            .Height = W1.Height
            .Font = W1.Font
        End With
        With W4
            .Location = New Point(W1.Left, W4.Location.Y * verhv)
            .Width = W1.Width
            .Height = W1.Height
            .Font = W1.Font
        End With
        With Wedstrijdblad
            .Location = New Point(W1.Left, Wedstrijdblad.Location.Y * verhv)
            .Width *= verhh
            .Height *= verhv
            .Font = New Font(Wedstrijdblad.Font.FontFamily, Wedstrijdblad.Font.Size * verhh)
            .BackColor = Color.DarkGreen
        End With
        With Panel1
            .Location = New Point(Panel1.Location.X * verhh, Panel1.Location.Y * verhv)
            .Width *= verhh
            .Height = Panel1.Height * verhv
        End With
        ' Backup is as wide as Panel1 and sits directly on top of it, with a font 34 percent of
        ' its height. It is shown later only when there is no backup device, the device is refused
        ' or fails, or SpaceToLow is set.
        With Backup
            .Height *= verhv
            .Width = Panel1.Width
            .Font = New Font(Lokaal.Font.Name, Backup.Height * 0.34)
            .Location = New Point(Panel1.Left, Panel1.Top - Backup.Height)
            .Visible = False
        End With
        ' The markers and Afsluiten start hidden, and several labels take the form's back colour
        ' so they blend into it.
        Afsluiten.Visible = False
        CloseLabel.BackColor = BackColor
        T1.Visible = False
        T2.Visible = False
        T3.Visible = False
        T4.Visible = False
        B1.Visible = False
        B2.Visible = False
        B3.Visible = False
        B4.Visible = False
        LLokaal.BackColor = BackColor
        LDatum.BackColor = BackColor
        LWeek.BackColor = BackColor
        W1.BackColor = Color.GhostWhite
        W2.BackColor = Color.GhostWhite
        W3.BackColor = Color.GhostWhite
        W4.BackColor = Color.GhostWhite
        ' The Wed flags for slots 0 to 4 are cleared.
        For w As Integer = 0 To 4
            Wed(w) = False
        Next
        ' iniDir is derived from UserMap, so it must come after the drive choice. The write test
        ' below can still move both to the system drive.
        iniDir = UserMap & "Wedstrijddata\"
        If Not System.IO.Directory.Exists(iniDir) Then
            System.IO.Directory.CreateDirectory(iniDir)
        End If
        ' Meldingen.dat holds four home lines, then four away lines, read in that order into slots
        ' 1 to 4. ReadLine returns Nothing past the end of a short file, so missing lines leave
        ' Nothing instead of failing.
        If System.IO.File.Exists(iniDir & "Meldingen.dat") Then
            Using INI As New System.IO.StreamReader(iniDir & "Meldingen.dat")
                For i As Integer = 1 To 4
                    ThuisMelding(i) = INI.ReadLine()
                Next
                For i As Integer = 1 To 4
                    UitMelding(i) = INI.ReadLine()
                Next
            End Using
        End If
        Try
            ' Any Backup.dat left in the local data folder is removed, and errors doing so are
            ' ignored. Only the copy on the USB device is read further down.
            If System.IO.File.Exists(iniDir & "Backup.dat") Then fso.DeleteFile(iniDir & "Backup.dat", True)
        Catch : End Try
        ' Bp.dat stores the two sides' points in alternating lines, A then B, for matches 1 to 4.
        ' Val turns a line it cannot read as a number into 0.
        If System.IO.File.Exists(iniDir & "Bp.dat") Then
            Using INI As New System.IO.StreamReader(iniDir & "Bp.dat")
                For i As Integer = 1 To 4
                    PuntenSpelerA(i) = Val(INI.ReadLine())
                    PuntenSpelerB(i) = Val(INI.ReadLine())
                Next
            End Using
        End If
        ' Only the first line of MaxTijdPerStoot.dat is used, read through Val.
        If System.IO.File.Exists(LocalMap & "MaxTijdPerStoot.dat") Then
            Using INI As New System.IO.StreamReader(LocalMap & "MaxTijdPerStoot.dat")
                MaximumTPS = Val(INI.ReadLine())
            End Using
        End If
        Dim AlternateVolumeFile = UserMap + "Backup-apparaat\"
        ' A throwaway file is created and deleted in UserMap\Settings to prove the chosen drive
        ' can be written. If that fails, the user is told, and UserMap and iniDir move to the
        ' system drive, where the data folder is created.
        Try
            If Not System.IO.Directory.Exists(UserMap & "Settings") Then System.IO.Directory.CreateDirectory(UserMap & "Settings")
            Using INI As New System.IO.StreamWriter(UserMap + "Settings\$$$.$$$") : End Using
            Application.DoEvents()
            System.IO.File.Delete(UserMap + "Settings\$$$.$$$")
        Catch
            Dialog15.Label1.Text = "Harde schijf D is niet toegankelijk!"
            Dialog15.Label2.Text = "Uitslagen worden op C: schijf opgeslagen"
            TopMost = False
            Dialog15.ShowDialog()
            Dialog15.Dispose()
            UserMap = Environ("SystemDrive") & "\SeldaVik\"
            iniDir = UserMap & "Wedstrijddata\"
            If Not System.IO.Directory.Exists(iniDir) Then System.IO.Directory.CreateDirectory(iniDir)
            Form6.Close()
        End Try

        ' The point arrays are cleared: slots 0 to 101 for PTM, PBM, CarA, CarB and Scorebord's
        ' PuntenSA and PuntenSB, and slots 0 to 300 for Scorebord's PuntenA and PuntenB.
        For i As Integer = 0 To 101
            PTM(i) = 0
            PBM(i) = 0
            CarA(i) = 0
            CarB(i) = 0
            Scorebord.PuntenSA(i) = 0
            Scorebord.PuntenSB(i) = 0
        Next
        For i As Integer = 0 To 300
            Scorebord.PuntenA(i) = 0
            Scorebord.PuntenB(i) = 0
        Next
        If Not System.IO.Directory.Exists(UserMap & "Settings") Then
            System.IO.Directory.CreateDirectory(UserMap & "Settings")
        End If
        If Not System.IO.Directory.Exists(UserMap & "Settings\Reclame") Then
            System.IO.Directory.CreateDirectory(UserMap & "Settings\Reclame")
        End If
        ' Each line of Spelers.dat goes into Vorige_spelers starting at index 1, so slot 0 is left
        ' as it was; LocalCount ends as the number of lines read.
        Dim LocalCount As Integer = 0
        If System.IO.File.Exists(iniDir & "Spelers.dat") Then
            Using INI As New System.IO.StreamReader(iniDir & "Spelers.dat")
                Do While INI.Peek <> -1
                    LocalCount = LocalCount + 1
                    Vorige_spelers(LocalCount) = INI.ReadLine()
                Loop
            End Using
        End If
        LocalCount = 0
        ' Each of the four result files is read the same way into its own array, starting at index
        ' 1. Any exception while reading asks the user what to do. The default button is No, which
        ' closes the program; any other answer deletes the file and lets the load go on without
        ' that match.
        Try
            If System.IO.File.Exists(iniDir & "Wed1.dat") Then
                Using INI As New System.IO.StreamReader(iniDir & "Wed1.dat")
                    Do While INI.Peek <> -1
                        LocalCount = LocalCount + 1
                        Vorige_uitslag1(LocalCount) = INI.ReadLine()
                    Loop
                End Using
            End If
        Catch Ex As Exception
            If MessageBox.Show("Wedstrijd 1 is bewerkt en onbruikbaar!" & vbNewLine & "Wedstrijd 1 wissen?", "Wedstrijd 1 fout", MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
                fso.DeleteFile(iniDir & "Wed1.dat", True)
            Else
                MsgBox("Scorebord wordt afgesloten")
                Form6.Close()
                ResNotOk = True
                Me.Close()
                Exit Sub
            End If
        End Try
        LocalCount = 0
        Try
            If System.IO.File.Exists(iniDir & "Wed2.dat") Then
                Using INI As New System.IO.StreamReader(iniDir & "Wed2.dat")
                    Do While INI.Peek <> -1
                        LocalCount = LocalCount + 1
                        Vorige_uitslag2(LocalCount) = INI.ReadLine()
                    Loop
                End Using
            End If
        Catch Ex As Exception
            If MessageBox.Show("Wedstrijd 2 is bewerkt en onbruikbaar!" & vbNewLine & "Wedstrijd 2 wissen?", "Wedstrijd 2 fout", MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
                fso.DeleteFile(iniDir & "Wed2.dat", True)
            Else
                MsgBox("Scorebord wordt afgesloten")
                ResNotOk = True
                Form6.Close()
                Me.Close()
                Exit Sub
            End If
        End Try
        LocalCount = 0
        Try
            If System.IO.File.Exists(iniDir & "Wed3.dat") Then
                Using INI As New System.IO.StreamReader(iniDir & "Wed3.dat")
                    Do While INI.Peek <> -1
                        LocalCount = LocalCount + 1
                        Vorige_uitslag3(LocalCount) = INI.ReadLine()
                    Loop
                End Using
            End If
        Catch Ex As Exception
            If MessageBox.Show("Wedstrijd 3 is bewerkt en onbruikbaar!" & vbNewLine & "Wedstrijd 3 wissen?", "Wedstrijd 3 fout", MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
                fso.DeleteFile(iniDir & "Wed3.dat", True)
            Else
                MsgBox("Scorebord wordt afgesloten")
                Form6.Close()
                ResNotOk = True
                Me.Close()
                Exit Sub
            End If
        End Try
        LocalCount = 0
        Try
            If System.IO.File.Exists(iniDir & "Wed4.dat") Then
                Using INI As New System.IO.StreamReader(iniDir & "Wed4.dat")
                    Do While INI.Peek <> -1
                        LocalCount = LocalCount + 1
                        Vorige_uitslag4(LocalCount) = INI.ReadLine()
                    Loop
                End Using
            End If
        Catch Ex As Exception
            If MessageBox.Show("Wedstrijd 4 is bewerkt en onbruikbaar!" & vbNewLine & "Wedstrijd 4 wissen?", "Wedstrijd 4 fout", MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
                fso.DeleteFile(iniDir & "Wed4.dat", True)
            Else
                MsgBox("Scorebord wordt afgesloten")
                Form6.Close()
                ResNotOk = True
                Me.Close()
                Exit Sub
            End If
        End Try
        ' Recover runs only after the four result files have been read or removed.
        Recover()

        ' The pointer is moved so it sits centred under LThuisploeg, two label heights below its
        ' bottom edge.
        SetCursorPos(LThuisploeg.Location.X + (LThuisploeg.Width / 2), LThuisploeg.Bounds.Bottom + (LThuisploeg.Height * 2))
        ' StartPositie is kept only when some match from 1 to 4 has BrtOver100 set, which only
        ' Recover can have done since the flags were cleared above. Otherwise the file is deleted,
        ' and errors doing so are ignored.
        Dim StartPosition As Boolean = True
        For i As Integer = 1 To 4
            If BrtOver100(i) Then StartPosition = False
            Application.DoEvents()
        Next
        If StartPosition Then
            Try
                If System.IO.File.Exists(iniDir & "StartPositie") Then fso.DeleteFile(iniDir & "StartPositie", True)
            Catch
            End Try
            Application.DoEvents()
        End If
        ' When FileInUse reports true, the load ends here with ResNotOk set.
        If FileInUse Then
            ResNotOk = True
            Me.Close()
            Exit Sub
        End If
        ' A saved match date is reused, and DateBlocked set, only when Wedstrijddatum and at least
        ' one result file exist. Otherwise today's date is used, except that from midnight to
        ' 06:59 the previous day counts. Example: 02:30 gives yesterday, while 07:00 gives today.
        If System.IO.File.Exists(iniDir & "Wedstrijddatum") And (System.IO.File.Exists(iniDir & "Wed1.dat") Or System.IO.File.Exists(iniDir & "Wed2.dat") Or System.IO.File.Exists(iniDir & "Wed3.dat") Or System.IO.File.Exists(iniDir & "Wed4.dat")) Then
            Using INI As New System.IO.StreamReader(iniDir & "Wedstrijddatum")
                Datum.Text = INI.ReadLine()
                DateBlocked = True
            End Using
            Application.DoEvents()
        Else
            Dim HourCheck As Byte = Date.Now.Hour
            ' HourCheck is a Byte, so it is never below 0 and only the "< 7" test decides.
            If HourCheck < 7 And HourCheck >= 0 Then
                'Between midnight and 6 o'clock
                NDate = Now.Date.AddDays(-1)
            Else : NDate = Now.Date
            End If
            Datum.Text = NDate.Date
        End If
        ' The splash form closes once the date is in place. During the rest of the load, the match
        ' buttons and Wedstrijdblad stay disabled; W1 to W4 are enabled again near the end, while
        ' Wedstrijdblad is left disabled.
        Form6.Close()
        Application.DoEvents()
        ValidateDate()
        Wedstrijdblad.Enabled = False
        W1.Enabled = False
        W2.Enabled = False
        W3.Enabled = False
        W4.Enabled = False
        Me.Visible = True
        ' Opacity is a fraction from 0 to 1, and larger values are taken as full, so the form
        ' becomes fully opaque. Turning TopMost on and then off lifts the window to the front
        ' without keeping it above other windows.
        Opacity = 100
        TopMost = True
        Application.DoEvents()
        TopMost = False
        Application.DoEvents()
        Dim PowerSupply As Integer = 0
        ' Each Win32_Battery instance overwrites PowerSupply, so the last battery listed decides.
        ' With no battery, the value stays 0 and no warning appears. A status of 0 or 2 counts as
        ' not running on the battery; any other status raises the mains warning.
        For Each objBattery As Object In GetObject("winmgmts:").InstancesOf("Win32_Battery")
            If objBattery.BatteryStatus = 0 Or objBattery.BatteryStatus = 2 Then
                'Battery not supplying power
                PowerSupply = 0
            Else : PowerSupply = 1
            End If
        Next
        If PowerSupply = 1 Then
            Dialog7.Label1.Text = "Computer is niet op netstroom aangesloten!"
            Dialog7.ShowDialog()
            Dialog7.Dispose()
        End If

        ' When UpdateExists is set, the update notice is shown modally before the volume and
        ' backup steps.
        If UpdateExists Then
            UpdateMelding.ShowDialog()
            UpdateMelding.Dispose()
        End If
        ' The current mute state and volume are read, and the volume is clamped to 0..100. A
        ' stored level in VolumeIniFile is clamped the same way and applied by SetVol, after which
        ' the mute command is sent if the system was muted. Any failure, such as a line in the
        ' file that is not a number, jumps to the empty Catch and skips the remaining volume
        ' steps.
        Try
            If Getmute() Then
                Muted = True
            End If
            MainVol = GetVol()
            If MainVol < 0 Then MainVol = 0
            If MainVol > 100 Then MainVol = 100
            Application.DoEvents()
            If System.IO.File.Exists(VolumeIniFile) Then
                Using INI As New System.IO.StreamReader(VolumeIniFile)
                    Svol = INI.ReadLine()
                    If Svol < 0 Then Svol = 0
                    If Svol > 100 Then Svol = 100
                End Using
                SetVol()
                If Muted Then SendMessageW(Me.Handle, WM_APPCOMMAND, Me.Handle, APPCOMMAND_VOLUME_MUTE)
            End If

            Application.DoEvents()
        Catch ex As Exception
        End Try

        Scorebord.ScBackup.Visible = True
        Application.DoEvents()
        Try
            ' Errors from USBDrivecheck are ignored. The branch below uses whatever USBDrive holds
            ' afterwards, with an empty string meaning no device.
            USBDrivecheck()
        Catch
        End Try
        Application.DoEvents()
        Dim VolumeExists As Boolean = True
        ' Registering the form as a message filter requires Form2 to implement IMessageFilter.
        ' From then on, it sees this thread's messages before they are dispatched.
        Application.AddMessageFilter(Me)
        Application.DoEvents()
        ' USBSettingsDir points at the device's Settings folder. Once the root exists, USBDrive is
        ' extended to the device's Wedstrijddata folder, so every later USBDrive path names that
        ' data folder.
        If USBDrive <> "" Then
            USBSettingsDir = USBDrive & "SeldaVik\Settings\"
            If System.IO.Directory.Exists(USBDrive) Then
                USBDrive &= "SeldaVik\Wedstrijddata\"
                ' A device whose data folder holds at least one result file already carries a
                ' match backup; otherwise the Else branch turns it into a fresh backup of iniDir.
                If System.IO.Directory.Exists(USBDrive) And (System.IO.File.Exists(USBDrive & "Wed1.dat") Or System.IO.File.Exists(USBDrive & "Wed2.dat") Or System.IO.File.Exists(USBDrive & "Wed3.dat") Or System.IO.File.Exists(USBDrive & "Wed4.dat")) Then
                    Try
                        ' Backup.dat holds three lines written by the Else branch: the processor
                        ' ID, the UserMap path and the word Backup. A mode of Backup with a
                        ' different processor ID or a different UserMap marks the backup for
                        ' restoring. Example: the same Pnr with UserMap moved from D: to the
                        ' system drive also counts as different.
                        If System.IO.File.Exists(USBDrive & "Backup.dat") Then
                            Dim BCode As String = "", BMap As String = "", BMode As String = ""
                            Using INI As New System.IO.StreamReader(USBDrive & "Backup.dat")
                                BCode = INI.ReadLine()
                                BMap = INI.ReadLine()
                                BMode = INI.ReadLine()
                            End Using
                            Application.DoEvents()
                            If (BCode <> Pnr Or BMap <> UserMap) And BMode = "Backup" Then
                                StartFromBackup = True
                            End If
                            If StartFromBackup Then
                                Try
                                    ' Any earlier local copy is removed first. The device's data
                                    ' folder is then copied into UserMap\Backup-apparaat,
                                    ' overwriting files, and Backup.dat is deleted from that copy.
                                    If System.IO.Directory.Exists(UserMap & "Backup-apparaat") And System.IO.Directory.Exists(USBDrive) Then
                                        If System.IO.Directory.Exists(UserMap & "Backup-apparaat") Then fso.DeleteFolder(UserMap & "Backup-apparaat", True)
                                        Application.DoEvents()
                                    End If
                                    Application.DoEvents()
                                    My.Computer.FileSystem.CopyDirectory(USBDrive, UserMap & "Backup-apparaat", True)
                                    If System.IO.File.Exists(UserMap & "Backup-apparaat\Backup.dat") Then System.IO.File.Delete(UserMap & "Backup-apparaat\Backup.dat")
                                    Application.DoEvents()
                                    MouseOffTimer.Start()
                                    Dialog13.BiggerWidth = True
                                    Dialog13.Width = 900
                                    Dialog13.Label1.Text = "Nieuw backup-apparaat met wedstrijd backup gedetecteerd, backup-apparaat is gekopieerd naar"
                                    Dialog13.Label2.Text = UserMap & "Backup-apparaat (Wedstrijddata op backup-apparaat is ongewijzigd)"
                                    Dialog13.ShowDialog()
                                    Dialog13.Dispose()
                                    ' If SetDialogsOff is set once the dialog closes, the flag is
                                    ' cleared, MouseOffTimer is restarted and the rest of the load
                                    ' is skipped, so PageLoaded is not set here.
                                    If SetDialogsOff Then SetDialogsOff = False : MouseOffTimer.Start() : Exit Sub
                                    ' Timer1 is stopped and t1tick reset before the question. OK
                                    ' keeps the device and sets AskBackup. Any other answer drops
                                    ' the device: USBDrive is cleared, the Backup notice is shown
                                    ' and VolumeExists is set False, which later sends the load to
                                    ' CopyToBackup.
                                    Dialog1.Label1.Text = "Nieuw backup-apparaat inschakelen?"
                                    Timer1.Stop()
                                    t1tick = 0
                                    Dialog1.ShowDialog()
                                    If Dialog1.DialogResult = DialogResult.OK Then
                                        AskBackup = True
                                    Else
                                        USBDrive = ""
                                        Backup.Visible = True
                                        Scorebord.ScBackup.Visible = True
                                        VolumeExists = False
                                        Application.DoEvents()
                                    End If
                                    Dialog1.Dispose()
                                Catch
                                End Try
                            End If
                        Else
                            ' Without a Backup.dat, the device is always marked for restoring.
                            ' Here its data goes to Backup-apparaat\Wedstrijddata, and the local
                            ' Settings folder is copied to Backup-apparaat\Settings.
                            StartFromBackup = True
                            Try
                                If System.IO.Directory.Exists(UserMap & "Backup-apparaat") And System.IO.Directory.Exists(USBDrive) Then
                                    If System.IO.Directory.Exists(UserMap & "Backup-apparaat") Then fso.DeleteFolder(UserMap & "Backup-apparaat", True)
                                    Application.DoEvents()
                                End If
                                My.Computer.FileSystem.CopyDirectory(USBDrive, UserMap & "Backup-apparaat\Wedstrijddata", True)
                                My.Computer.FileSystem.CopyDirectory(UserMap & "Settings", UserMap & "Backup-apparaat\Settings", True)
                                Application.DoEvents()
                                Dialog13.BiggerWidth = True
                                Dialog13.Label1.Text = "Nieuw backup-apparaat met wedstrijd backup gedetecteerd, Backup-apparaat is gekopieerd naar"
                                Dialog13.Label2.Text = UserMap & "Backup-apparaat (Wedstrijddata op Backup-apparaat is ongewijzigd)"
                                Timer1.Stop()
                                t1tick = 0
                                MouseOffTimer.Start()
                                Dialog13.ShowDialog()
                                Dialog13.Dispose()
                                Application.DoEvents()
                                ' On this early exit, LockWindowUpdate(0) releases the redraw lock
                                ' taken at the start, before the flag is cleared and the load is
                                ' left.
                                If SetDialogsOff Then LockWindowUpdate(0) : SetDialogsOff = False : MouseOffTimer.Start() : Exit Sub

                                Timer1.Stop()
                                t1tick = 0
                                Dialog1.Label1.Text = "Nieuw backup-apparaat inschakelen?"
                                Dialog1.ShowDialog()
                                If Dialog1.DialogResult = DialogResult.OK Then
                                    AskBackup = True
                                Else
                                    USBDrive = ""
                                    Backup.Visible = True
                                    Scorebord.ScBackup.Visible = True
                                    VolumeExists = False
                                    Application.DoEvents()
                                End If
                                Dialog1.Dispose()
                            Catch
                                ' VolumeExists is still True on the first failure, so the dialog
                                ' shows once. The device is then dropped, and the cleared flag
                                ' keeps later handlers from repeating the message.
                                If VolumeExists Then
                                    Dialog15.Label1.Text = "USB-Apparaat is niet toegankelijk!"
                                    Dialog15.Label2.Text = "Uitslagen worden enkel op computer opgeslagen"
                                    Timer1.Stop()
                                    t1tick = 0
                                    Dialog15.ShowDialog()
                                    Dialog15.Dispose()
                                End If
                                USBDrive = ""
                                Backup.Visible = True
                                VolumeExists = False
                                Application.DoEvents()
                            End Try
                        End If
                        ' When the device is still in use but its data folder is gone, the folder
                        ' is recreated and checked with the same write probe used for Settings.
                        If USBDrive <> "" And Not System.IO.Directory.Exists(USBDrive) Then
                            System.IO.Directory.CreateDirectory(USBDrive)
                            Using INI As New System.IO.StreamWriter(USBDrive + "$$$.$$$") : End Using
                            Application.DoEvents()
                            System.IO.File.Delete(USBDrive + "$$$.$$$")
                        End If

                        Application.DoEvents()
                    Catch
                        If VolumeExists Then
                            Dialog15.Width *= 1.3
                            Dialog15.Label1.Text = "USB-Apparaat is niet toegankelijk!"
                            Dialog15.Label2.Text = "Uitslagen worden enkel op computer opgeslagen"
                            Timer1.Stop()
                            t1tick = 0
                            Dialog15.ShowDialog()
                            Dialog15.Dispose()
                        End If
                        USBDrive = ""
                        Backup.Visible = True
                        VolumeExists = False
                        Application.DoEvents()
                    End Try
                Else
                    ' For a device without result files, AskBackup and VolumeExists are cleared
                    ' and Timer5 is stopped. iniDir is then copied onto the device, and Backup.dat
                    ' is written with Pnr, UserMap and Backup, the three values the check above
                    ' compares on a later start. The last value uses Write instead of WriteLine,
                    ' and ReadLine still returns it.
                    AskBackup = False
                    VolumeExists = False
                    Timer5.Stop()

                    Try
                        My.Computer.FileSystem.CopyDirectory(iniDir, USBDrive, True)
                        Application.DoEvents()
                        Using INI As New System.IO.StreamWriter(USBDrive + "Backup.dat")
                            INI.WriteLine(Pnr)
                            INI.WriteLine(UserMap)
                            INI.Write("Backup")
                        End Using
                        Application.DoEvents()

                    Catch
                        ' VolumeExists was already cleared in this branch, so a failure here only
                        ' drops the device and shows the Backup notice, with no dialog.
                        If VolumeExists Then
                            Dialog15.Width *= 1.3
                            Dialog15.Label1.Text = "USB-Apparaat is niet toegankelijk!"
                            Dialog15.Label2.Text = "Uitslagen worden enkel op computer opgeslagen"
                            Timer1.Stop()
                            t1tick = 0
                            Dialog15.ShowDialog()
                            Dialog15.Dispose()
                        End If
                        USBDrive = ""
                        Backup.Visible = True
                        VolumeExists = False
                        Application.DoEvents()
                    End Try

                End If
            End If

        Else
            ' With no device at all, the Backup notice reports that no backup device is present.
            Backup.Text = "Geen backup apparaat"
            Backup.Visible = True
            Application.DoEvents()
        End If

        If SpaceToLow Then Backup.Visible = True
        Recover()
        ' GetBackup runs only when the device was marked for restoring, is still in use and holds
        ' a result file. Every other case, including a refused or failed device, goes to
        ' CopyToBackup.
        If StartFromBackup And VolumeExists And (System.IO.File.Exists(USBDrive & "Wed1.dat") Or System.IO.File.Exists(USBDrive & "Wed2.dat") Or System.IO.File.Exists(USBDrive & "Wed3.dat") Or System.IO.File.Exists(USBDrive & "Wed4.dat")) Then
            GetBackup()
        Else
            CopyToBackup()
        End If
        Application.DoEvents()
        'Make sure MouseStatus = 0
        While MouseStatus < 0
            MouseStatus = ShowCursor(-1)
        End While
        If System.IO.File.Exists(UserMap & "Settings\Beep.ini") Then
            Using INI As New System.IO.StreamReader(UserMap & "Settings\Beep.ini")
                ' BeepOn is set only when the first line is exactly On; an absent file leaves it
                ' unchanged.
                If INI.ReadLine() = "On" Then BeepOn = True
            End Using
        End If

        Application.DoEvents()
        ' A restore from backup calls Recover once more so the restored files are picked up, and
        ' StartFromBackup is then cleared for later use.
        If StartFromBackup Then Recover()
        StartFromBackup = False
        ' SpelersData.dat holds seven home players, then seven away players, three lines each:
        ' name, value read with Val, and ID. Each value is also kept as the original. A read error
        ' stops the filling partway and is ignored, so earlier entries stay loaded.
        If System.IO.File.Exists(iniDir & "SpelersData.dat") Then
            Using INI As New System.IO.StreamReader(iniDir & "SpelersData.dat")
                Try
                    For i As Integer = 1 To 7
                        ThuisPloegSpelers(i) = INI.ReadLine()
                        ThuisPloegSpelersTSP(i) = Val(INI.ReadLine())
                        ThuisspelersOrgTSP(i) = ThuisPloegSpelersTSP(i)
                        ThuisPloegSpelersID(i) = INI.ReadLine()
                    Next
                    For i As Integer = 1 To 7
                        UitPloegSpelers(i) = INI.ReadLine()
                        UitPloegSpelersTSP(i) = Val(INI.ReadLine())
                        UitspelersOrgTSP(i) = UitPloegSpelersTSP(i)
                        UitPloegSpelersID(i) = INI.ReadLine()
                    Next

                Catch Ex As Exception

                End Try
            End Using
            Application.DoEvents()
        End If

        ' IdNummer.dat starts with the match, home team and away team IDs, followed by four home
        ' and four away entries of four lines each (name, minimum, value, ID), 35 lines in all.
        ' The selected names and values are copied into the player boxes.
        If System.IO.File.Exists(iniDir & "IdNummer.dat") Then
            Using INI As New System.IO.StreamReader(iniDir & "IdNummer.dat")
                Try
                    WedstrijdID = Val(INI.ReadLine())
                    ThuisPloegID = Val(INI.ReadLine())
                    UitPloegID = Val(INI.ReadLine())
                    For i As Integer = 1 To 4
                        ThuisSpelersSel(i) = INI.ReadLine()
                        MinimimumTSPA(i) = Val(INI.ReadLine())
                        ThuisSpelersSelTSP(i) = Val(INI.ReadLine())
                        SpelersThuisID(i) = INI.ReadLine()
                    Next
                    SPT1.Text = ThuisSpelersSel(1)
                    TSPST1.Text = ThuisSpelersSelTSP(1)
                    SPT2.Text = ThuisSpelersSel(2)
                    TSPST2.Text = ThuisSpelersSelTSP(2)
                    SPT3.Text = ThuisSpelersSel(3)
                    TSPST3.Text = ThuisSpelersSelTSP(3)
                    SPT4.Text = ThuisSpelersSel(4)
                    TSPST4.Text = ThuisSpelersSelTSP(4)

                    For i As Integer = 1 To 4
                        UitSpelersSel(i) = INI.ReadLine()
                        MinimimumTSPB(i) = Val(INI.ReadLine())
                        UitSpelersSelTSP(i) = Val(INI.ReadLine())
                        SpelersUitID(i) = INI.ReadLine()
                    Next
                    SPB1.Text = UitSpelersSel(1)
                    TSPSB1.Text = UitSpelersSelTSP(1)
                    SPB2.Text = UitSpelersSel(2)
                    TSPSB2.Text = UitSpelersSelTSP(2)
                    SPB3.Text = UitSpelersSel(3)
                    TSPSB3.Text = UitSpelersSelTSP(3)
                    SPB4.Text = UitSpelersSel(4)
                    TSPSB4.Text = UitSpelersSelTSP(4)
                Catch Ex As Exception

                End Try
            End Using
            Application.DoEvents()
        End If
        ' A value of 0, which includes any text Val cannot read, is blanked, so that player later
        ' counts as an empty field. TSPACheck and TSPBCheck keep the numbers as shown after this
        ' blanking.
        If Val(TSPST1.Text) = 0 Then TSPST1.Text = ""
        If Val(TSPST2.Text) = 0 Then TSPST2.Text = ""
        If Val(TSPST3.Text) = 0 Then TSPST3.Text = ""
        If Val(TSPST4.Text) = 0 Then TSPST4.Text = ""
        If Val(TSPSB1.Text) = 0 Then TSPSB1.Text = ""
        If Val(TSPSB2.Text) = 0 Then TSPSB2.Text = ""
        If Val(TSPSB3.Text) = 0 Then TSPSB3.Text = ""
        If Val(TSPSB4.Text) = 0 Then TSPSB4.Text = ""
        TSPACheck(1) = Val(TSPST1.Text)
        TSPACheck(2) = Val(TSPST2.Text)
        TSPACheck(3) = Val(TSPST3.Text)
        TSPACheck(4) = Val(TSPST4.Text)
        TSPBCheck(1) = Val(TSPSB1.Text)
        TSPBCheck(2) = Val(TSPSB2.Text)
        TSPBCheck(3) = Val(TSPSB3.Text)
        TSPBCheck(4) = Val(TSPSB4.Text)

        ' If any header or player field is empty, the date is cleared and ValidateDate runs again,
        ' so an incomplete match setup does not keep a date.
        Dim EmptyTextFields As Boolean = False
        Application.DoEvents()
        If Week.Text = "" Then EmptyTextFields = True
        If Thuisploeg.Text = "" Then EmptyTextFields = True
        If Bezoekers.Text = "" Then EmptyTextFields = True
        If SPT1.Text = "" Then EmptyTextFields = True
        If SPT2.Text = "" Then EmptyTextFields = True
        If SPT3.Text = "" Then EmptyTextFields = True
        If SPT4.Text = "" Then EmptyTextFields = True
        If SPB1.Text = "" Then EmptyTextFields = True
        If SPB2.Text = "" Then EmptyTextFields = True
        If SPB3.Text = "" Then EmptyTextFields = True
        If SPB4.Text = "" Then EmptyTextFields = True
        If TSPST1.Text = "" Then EmptyTextFields = True
        If TSPST2.Text = "" Then EmptyTextFields = True
        If TSPST3.Text = "" Then EmptyTextFields = True
        If TSPST4.Text = "" Then EmptyTextFields = True
        If TSPSB1.Text = "" Then EmptyTextFields = True
        If TSPSB2.Text = "" Then EmptyTextFields = True
        If TSPSB3.Text = "" Then EmptyTextFields = True
        If TSPSB4.Text = "" Then EmptyTextFields = True
        Application.DoEvents()
        If EmptyTextFields Then
            Datum.Text = ""
            ValidateDate()
        End If
        Application.DoEvents()
        LLokaal.Focus()
        FieldHasNochars = False
        Application.DoEvents()
        W1.Enabled = True
        W2.Enabled = True
        W3.Enabled = True
        W4.Enabled = True
        ' Json files in iniDir whose numeric file name differs from WedstrijdID are deleted, and
        ' errors doing so are ignored. Example: with WedstrijdID 57, 57.Json stays and 12.Json
        ' goes. A name that is not a number reads as 0, so it stays only when WedstrijdID is 0.
        Dim folder As New System.IO.DirectoryInfo(iniDir)
        For Each fil As System.IO.FileInfo In folder.GetFiles("*.Json")
            If Val(System.IO.Path.GetFileNameWithoutExtension(fil.Name)) <> WedstrijdID Then
                Try
                    fso.DeleteFile(fil.FullName, True)
                Catch
                End Try
            End If
        Next
        LLokaal.Focus()
        ' Timer1 is stopped and its tick count reset once more, so it starts fresh after the load.
        Timer1.Stop()
        t1tick = 0
        TopMost = True
        Application.DoEvents()
        TopMost = False
        ' PageLoaded is set only on this full path; every early Exit Sub above leaves it
        ' untouched. PageLoadISReady and MouseOffTimer then start.
        PageLoaded = True
        PageLoadISReady.Start()
        MouseOffTimer.Start()

    End Sub
End Class
