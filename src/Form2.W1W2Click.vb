' Handles clicks on W1 and W2 on Form2, plus the backup-drive check and backup prompt that these
' clicks can lead to. A click first checks and validates the match fields. It then returns every
' other W button from Yellow to Aqua or GhostWhite and routes by the clicked button's colour to
' Opgaan1Click or Opgaan2Click. Otherwise it loads the stored play times, handles the backup,
' writes settings and opens the scoreboard. An empty USBDrive means there is no usable backup
' device: both CheckUSBConnection and AskBackupOnOff clear it on failure. AskBackup is cleared
' only after a full successful copy, which changes what later clicks do.
Imports System.IO
Imports System.Management
Imports System.Printing
Imports NAudio.Wave
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports WinSCP


Partial Public Class Form2
    Inherits Form
#Region " Windows Form Designer generated code "
    
    
#End Region
    ''' <summary>
    ''' Probes the backup drive by creating a "$$$" folder under UserMap and moving it onto
    ''' USBDrive. If the move throws because the drive is gone or cannot be written, USBDrive is
    ''' emptied and a message is shown. If it succeeds, the marker folder is removed from the drive
    ''' and any local leftover is deleted.
    ''' </summary>
    Sub CheckUSBConnection()
        TopMost = False
        ' The local folder is created only so that there is something to move; the move itself is
        ' the write test.
        Directory.CreateDirectory(UserMap + "$$$")
        Application.DoEvents()
        Try
            My.Computer.FileSystem.MoveDirectory(UserMap + "$$$", USBDrive + "$$$", True)
            Application.DoEvents()
            ' Removes the marker from the drive so a successful probe leaves nothing behind there.
            If Directory.Exists(USBDrive + "$$$") Then fso.DeleteFolder(USBDrive + "$$$", True)
        Catch ex As Exception
            ' AskBackupOnOff treats an empty USBDrive as "no backup device", so clearing it here
            ' turns off later backup copying.
            USBDrive = ""
            With My.Forms.Dialog7
                ' Dialog7 is disposed after showing, so the next My.Forms.Dialog7 access builds a
                ' fresh instance, and this widening does not build up across calls.
                .Width *= 1.5
                My.Forms.Dialog7.Label1.Text = "USB verbinding van Backup schijf is verbroken of Backup schijf is onbeschrijfbaar"
                Timer1.Stop()
                t1tick = 0
                TopMost = False
                My.Forms.Dialog7.ShowDialog()
                My.Forms.Dialog7.Dispose()
            End With
            Exit Sub
        End Try
        ' Errors while deleting the local marker folder are ignored; they do not affect the
        ' outcome of the probe.
        Try
            If Directory.Exists(UserMap + "$$$") Then fso.DeleteFolder(UserMap + "$$$", True)
        Catch
        End Try
    End Sub
    
    ''' <summary>
    ''' Asks through Dialog3 before overwriting the backup on USBDrive. Cancelling the dialog, an
    ''' already empty USBDrive, or any error during copying all lead to the same state: the "Geen
    ''' backup apparaat" label shows on both Form2 and Scorebord and USBDrive is emptied.
    ''' </summary>
    Sub AskBackupOnOff()
        With My.Forms.Dialog3
            .Width *= 1.3
        End With
        My.Forms.Dialog3.Label1.Text = "Deze actie zal het Backup-bestand op het Backup-apparaat overschrijven!"
        My.Forms.Dialog3.Label2.Text = "Mag de back-up overschreven worden?"
        Timer1.Stop()
        t1tick = 0
        TopMost = False
        My.Forms.Dialog3.ShowDialog()
        ' Or evaluates both sides, so a confirmed dialog still falls into the no-device branch
        ' when USBDrive was already cleared, for example by CheckUSBConnection.
        If My.Forms.Dialog3.DialogResult <> DialogResult.OK Or USBDrive = "" Then
            Backup.Text = "Geen backup apparaat"
            My.Forms.Scorebord.ScBackup.Text = "Geen backup apparaat"
            USBDrive = ""
            Backup.Visible = True
            My.Forms.Scorebord.ScBackup.Visible = True
            Application.DoEvents()
        Else
            Try
                ' Most files are deleted on the drive before the conditional copy, so a file
                ' missing in IniDir removes the drive copy instead of leaving an older one there.
                If File.Exists(USBDrive + "Email.dat") Then File.Delete(USBDrive + "Email.dat")
                If File.Exists(IniDir + "Email.dat") Then My.Computer.FileSystem.CopyFile(IniDir + "Email.dat", USBDrive + "Email.dat", True)
                If File.Exists(USBDrive + "Spelers.dat") Then System.IO.File.Delete(USBDrive + "Spelers.dat")
                If File.Exists(IniDir + "Spelers.dat") Then System.IO.File.Copy(IniDir + "Spelers.dat", USBDrive + "Spelers.dat", True)
                If File.Exists(USBDrive + "Wed1.dat") Then System.IO.File.Delete(USBDrive + "Wed1.dat")
                If File.Exists(IniDir + "Wed1.dat") Then System.IO.File.Copy(IniDir + "Wed1.dat", USBDrive + "Wed1.dat", True)
                If File.Exists(IniDir + "Bp.dat") Then System.IO.File.Copy(IniDir + "Bp.dat", USBDrive + "Bp.dat", True)
                If File.Exists(USBDrive + "Wed2.dat") Then System.IO.File.Delete(USBDrive + "Wed2.dat")
                If File.Exists(IniDir + "Wed2.dat") Then System.IO.File.Copy(IniDir + "Wed2.dat", USBDrive + "Wed2.dat", True)
                If File.Exists(USBDrive + "Wed3.dat") Then System.IO.File.Delete(USBDrive + "Wed3.dat")
                If File.Exists(IniDir + "Wed3.dat") Then System.IO.File.Copy(IniDir + "Wed3.dat", USBDrive + "Wed3.dat", True)
                If File.Exists(USBDrive + "Wed4.dat") Then System.IO.File.Delete(USBDrive + "Wed4.dat")
                If File.Exists(IniDir + "Wed4.dat") Then System.IO.File.Copy(IniDir + "Wed4.dat", USBDrive + "Wed4.dat", True)
                If File.Exists(USBDrive + "StartPositie") Then System.IO.File.Delete(USBDrive + "StartPositie")
                If File.Exists(IniDir + "StartPositie") Then System.IO.File.Copy(IniDir + "StartPositie", USBDrive + "StartPositie", True)
                ' Finally mirrors the whole LocalMap folder into LocalUSBDriveMap, overwriting
                ' existing files.
                If Not Directory.Exists(LocalUSBDriveMap) Then Directory.CreateDirectory(LocalUSBDriveMap)
                My.Computer.FileSystem.CopyDirectory(LocalMap, LocalUSBDriveMap, True)
                Application.DoEvents()
                ' Cleared only after every copy above succeeded, so the click handlers stop asking
                ' and go straight to CopyToBackup whenever BackupChanged is set.
                AskBackup = False
            Catch
                Backup.Text = "Geen backup apparaat"
                My.Forms.Scorebord.ScBackup.Text = "Geen backup apparaat"
                USBDrive = ""
                Backup.Visible = True
                My.Forms.Scorebord.ScBackup.Visible = True
            End Try
            Application.DoEvents()
        End If
        My.Forms.Dialog3.Dispose()
        Application.DoEvents()
    End Sub
    
    ''' <summary>
    ''' Click handler for W1. NoWedClick is set before anything else, so further clicks are ignored
    ''' while it stays True. The early Exit Sub paths below return without resetting it.
    ''' </summary>
    Private Sub W1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles W1.Click
        If Not NoWedClick Then
            NoWedClick = True
            NoClick.Start()
            TopMost = False
            t1tick = 0
            Timer1.Stop()
            ' A forfeit on either side of match 1 ends the click with no other effect.
            If ForfaitT(1) = True Or ForfaitB(1) = True Then Exit Sub

            If FaultyDate = True Then
                My.Forms.Dialog7.Label1.Text = "Fout in de datum"
                My.Forms.Dialog7.ShowDialog()
                My.Forms.Dialog7.Dispose()
                Exit Sub
            End If

            ' Val gives 0 for empty or non-numeric text, so such player counts fail the "< 1"
            ' test. Counts are rounded before the Byte limit check: "255.4" rounds to 255 and is
            ' accepted, while "255.6" rounds to 256 and is refused.
            If Week.Text = "" Or Lokaal.Text = "" Or Afdeling.Text = "" Or Bezoekers.Text = "" Or SPB1.Text = "" Or SPT1.Text = "" Or Val(TSPSB1.Text) < 1 Or Val(TSPST1.Text) < 1 Or Math.Round(Val(TSPSB1.Text)) > Byte.MaxValue Or Math.Round(Val(TSPST1.Text)) > Byte.MaxValue Then
                My.Forms.Dialog7.Label1.Text = "Er ontbreken wedstrijdgegevens"
                Timer1.Stop()
                t1tick = 0
                TopMost = False
                My.Forms.Dialog7.ShowDialog()
                My.Forms.Dialog7.Dispose()
                Exit Sub
            End If

            ' Suspends painting of the form while button colours change. Every exit path past this
            ' point releases it with LockWindowUpdate(Nothing) before calling Opgaan1Click or
            ' Opgaan2Click or opening the scoreboard.
            LockWindowUpdate(Handle)
            Application.DoEvents()
            ' Any other W button still Yellow goes back to Aqua if its match has started, or to
            ' GhostWhite if not, so only the clicked button ends up Yellow.
            If W2.BackColor = Color.Yellow Then
                If MatchStarted(2) = True Then
                    W2.BackColor = Color.Aqua
                Else
                    W2.BackColor = Color.GhostWhite
                End If
            End If
            If W3.BackColor = Color.Yellow Then
                If MatchStarted(3) = True Then
                    W3.BackColor = Color.Aqua
                Else
                    W3.BackColor = Color.GhostWhite
                End If
            End If
            If W4.BackColor = Color.Yellow Then
                If MatchStarted(4) = True Then
                    W4.BackColor = Color.Aqua
                Else
                    W4.BackColor = Color.GhostWhite
                End If
            End If
            SetDefaultColor()

            LLokaal.Focus()
            FieldHasNochars = False
            ' Selects match 1 as the index for BRT100 below.
            RecoverWed = 1
            ' Only a rise in either player count against the last stored check marks the players
            ' as changed and clears BRT100 for this match. The new counts are stored right after,
            ' so a lowered count never triggers it. TSPACheck and TSPBCheck are Byte, which is why a
            ' count above 255 is refused above.
            If (TSPACheck(1) < Val(TSPST1.Text)) Or (TSPBCheck(1) < Val(TSPSB1.Text)) Then
                Pchanged = True
                BRT100(RecoverWed) = False
            End If
            TSPACheck(1) = Val(TSPST1.Text)
            TSPBCheck(1) = Val(TSPSB1.Text)

            ' A Lime button with OpgaanCheck(1) unset always goes to Opgaan1Click.
            If W1.BackColor = Color.Lime And OpgaanCheck(1) = False Then
                LockWindowUpdate(Nothing)
                W1.BackColor = Color.Yellow
                Opgaan1Click()
                Exit Sub
            End If
            ' Without OpgaanCheck(1), GhostWhite and Aqua both go to Opgaan1Click; Aqua also sets
            ' ResetTime. With OpgaanCheck(1) set, opgaan(1) decides between Opgaan1Click and
            ' Opgaan2Click.
            If OpgaanCheck(1) = False Then
                If W1.BackColor = Color.GhostWhite Or W1.BackColor = Color.Aqua Then
                    LockWindowUpdate(Nothing)
                    If W1.BackColor = Color.Aqua Then
                        ResetTime = True
                    End If
                    W1.BackColor = Color.Yellow
                    Opgaan1Click()
                    Exit Sub
                End If
            Else
                If W1.BackColor = Color.GhostWhite Or W1.BackColor = Color.Aqua Then
                    LockWindowUpdate(Nothing)
                    W1.BackColor = Color.Yellow
                    If opgaan(1) = True Then
                        Opgaan1Click()
                    Else
                        Opgaan2Click()
                    End If
                    Exit Sub
                End If
            End If
            If W1.BackColor = Color.Aqua Then
                LockWindowUpdate(Nothing)
                W1.BackColor = Color.Yellow
                If opgaan(1) = True Then
                    Opgaan1Click()
                Else
                    Opgaan2Click()
                End If
                Exit Sub
            End If
            If W1.BackColor = Color.GhostWhite Then
                W1.BackColor = Color.Yellow
                B1.Visible = True
                If MatchStarted(1) = True Then
                    LockWindowUpdate(Nothing)
                    W1.BackColor = Color.Yellow
                    If opgaan(1) = True Then
                        Opgaan1Click()
                    Else
                        Opgaan2Click()
                    End If
                    Exit Sub
                Else
                    LockWindowUpdate(Nothing)
                    Opgaan1Click()
                    Exit Sub
                End If
            End If
            ' Reached only when W1's colour is neither GhostWhite nor Aqua, because those are
            ' handled above whatever OpgaanCheck(1) holds. Examples are a button already Yellow
            ' from an earlier click, or Lime with OpgaanCheck(1) set.
            Try
                ' The first line of T1.dat becomes Speeltijd1. A missing file, a read error, an
                ' empty file (ReadLine gives Nothing) or non-numeric text all give "0".
                If File.Exists(IniDir + "T1.dat") Then
                    Using sr As StreamReader = New StreamReader(IniDir + "T1.dat")
                        My.Forms.Scorebord.Speeltijd1 = sr.ReadLine()
                        If Not IsNumeric(My.Forms.Scorebord.Speeltijd1) Then My.Forms.Scorebord.Speeltijd1 = "0"
                    End Using
                Else
                    My.Forms.Scorebord.Speeltijd1 = "0"
                End If
            Catch
                My.Forms.Scorebord.Speeltijd1 = "0"
            End Try
            Try
                ' B1.dat feeds Speeltijd2 with the same fallbacks.
                If File.Exists(IniDir + "B1.dat") Then
                    Using sr As StreamReader = New StreamReader(IniDir + "B1.dat")
                        My.Forms.Scorebord.Speeltijd2 = sr.ReadLine()
                        If Not IsNumeric(My.Forms.Scorebord.Speeltijd2) Then My.Forms.Scorebord.Speeltijd2 = "0"
                    End Using
                Else
                    My.Forms.Scorebord.Speeltijd2 = "0"
                End If
            Catch
                My.Forms.Scorebord.Speeltijd2 = "0"
            End Try
            ' A successful AskBackupOnOff clears AskBackup, so the next line can run CopyToBackup
            ' in this same click when BackupChanged is set.
            If AskBackup = True Then AskBackupOnOff()
            If AskBackup = False And BackupChanged = True Then CopyToBackup()

            Application.DoEvents()
            ' Settings are written and match data checked before the scoreboard opens; the
            ' painting lock is released only after OpenScorebord returns.
            WriteSettings()
            Application.DoEvents()
            CheckMatchData()
            Timer1.Stop()
            t1tick = 0
            Application.DoEvents()
            OpenScorebord()
            LockWindowUpdate(Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Same flow as W1_Click for match 2. It uses TSPSB2/TSPST2, SPB2/SPT2, index 2 in every
    ''' per-match array, B2, and the files T2.dat and B2.dat. W1, W3 and W4 are the buttons returned
    ''' from Yellow.
    ''' </summary>
    Private Sub W2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles W2.Click
        If Not NoWedClick Then
            NoWedClick = True
            NoClick.Start()
            TopMost = False
            t1tick = 0
            Timer1.Stop()
            If ForfaitT(2) = True Or ForfaitB(2) = True Then Exit Sub

            If FaultyDate = True Then
                My.Forms.Dialog7.Label1.Text = "Fout in de datum"
                My.Forms.Dialog7.ShowDialog()
                My.Forms.Dialog7.Dispose()
                Exit Sub
            End If

            ' Same validation as for match 1: values that Val reads as below 1, or that round
            ' above 255, are refused, because they are later stored in Byte arrays.
            If Week.Text = "" Or Lokaal.Text = "" Or Afdeling.Text = "" Or Bezoekers.Text = "" Or SPB2.Text = "" Or SPT2.Text = "" Or Val(TSPSB2.Text) < 1 Or Val(TSPST2.Text) < 1 Or Math.Round(Val(TSPSB2.Text)) > Byte.MaxValue Or Math.Round(Val(TSPST2.Text)) > Byte.MaxValue Then
                My.Forms.Dialog7.Label1.Text = "Er ontbreken wedstrijdgegevens"
                Timer1.Stop()
                t1tick = 0
                TopMost = False
                My.Forms.Dialog7.ShowDialog()
                My.Forms.Dialog7.Dispose()
                Exit Sub
            End If

            LockWindowUpdate(Handle)
            Application.DoEvents()
            If W1.BackColor = Color.Yellow Then
                If MatchStarted(1) = True Then
                    W1.BackColor = Color.Aqua
                Else
                    W1.BackColor = Color.GhostWhite
                End If
            End If
            If W3.BackColor = Color.Yellow Then
                If MatchStarted(3) = True Then
                    W3.BackColor = Color.Aqua
                Else
                    W3.BackColor = Color.GhostWhite
                End If
            End If
            If W4.BackColor = Color.Yellow Then
                If MatchStarted(4) = True Then
                    W4.BackColor = Color.Aqua
                Else
                    W4.BackColor = Color.GhostWhite
                End If
            End If
            SetDefaultColor()

            LLokaal.Focus()
            FieldHasNochars = False
            ' Selects match 2 for BRT100. The check below compares the new counts with those
            ' stored at the previous click on W2.
            RecoverWed = 2
            If (TSPACheck(2) < Val(TSPST2.Text)) Or (TSPBCheck(2) < Val(TSPSB2.Text)) Then
                Pchanged = True
                BRT100(RecoverWed) = False
            End If
            TSPACheck(2) = Val(TSPST2.Text)
            TSPBCheck(2) = Val(TSPSB2.Text)

            ' The colour routing matches W1_Click: Lime with OpgaanCheck(2) unset, then
            ' GhostWhite/Aqua split on OpgaanCheck(2), with opgaan(2) choosing between the two
            ' Opgaan handlers.
            If W2.BackColor = Color.Lime And OpgaanCheck(2) = False Then
                LockWindowUpdate(Nothing)
                W2.BackColor = Color.Yellow
                Opgaan1Click()
                Exit Sub
            End If
            If OpgaanCheck(2) = False Then
                If W2.BackColor = Color.GhostWhite Or W2.BackColor = Color.Aqua Then
                    LockWindowUpdate(Nothing)
                    If W2.BackColor = Color.Aqua Then
                        ResetTime = True
                    End If
                    W2.BackColor = Color.Yellow
                    Opgaan1Click()
                    Exit Sub
                End If
            Else
                If (W2.BackColor = Color.GhostWhite) Or (W2.BackColor = Color.Aqua) Then
                    LockWindowUpdate(Nothing)
                    W2.BackColor = Color.Yellow
                    If opgaan(2) = True Then
                        Opgaan1Click()
                    Else
                        Opgaan2Click()
                    End If
                    Exit Sub
                End If
            End If
            If W2.BackColor = Color.Aqua Then
                LockWindowUpdate(Nothing)
                W2.BackColor = Color.Yellow
                If opgaan(2) = True Then
                    Opgaan1Click()
                Else
                    Opgaan2Click()
                End If
                Exit Sub
            End If
            If W2.BackColor = Color.GhostWhite Then
                W2.BackColor = Color.Yellow
                B2.Visible = True
                If MatchStarted(2) = True Then
                    LockWindowUpdate(Nothing)
                    W2.BackColor = Color.Yellow
                    If opgaan(2) = True Then
                        Opgaan1Click()
                    Else
                        Opgaan2Click()
                    End If
                    Exit Sub
                Else
                    LockWindowUpdate(Nothing)
                    Opgaan1Click()
                    Exit Sub
                End If
            End If
            ' Reached only when W2 is neither GhostWhite nor Aqua. The play times then come from
            ' T2.dat and B2.dat, with "0" for a missing, empty, unreadable or non-numeric first
            ' line.
            Try
                If File.Exists(IniDir + "T2.dat") Then
                    Using sr As StreamReader = New StreamReader(IniDir + "T2.dat")
                        My.Forms.Scorebord.Speeltijd1 = sr.ReadLine()
                        If Not IsNumeric(My.Forms.Scorebord.Speeltijd1) Then My.Forms.Scorebord.Speeltijd1 = "0"
                    End Using
                Else
                    My.Forms.Scorebord.Speeltijd1 = "0"
                End If
            Catch
                My.Forms.Scorebord.Speeltijd1 = "0"
            End Try
            Try
                If File.Exists(IniDir + "B2.dat") Then
                    Using sr As StreamReader = New StreamReader(IniDir + "B2.dat")
                        My.Forms.Scorebord.Speeltijd2 = sr.ReadLine()
                        If Not IsNumeric(My.Forms.Scorebord.Speeltijd2) Then My.Forms.Scorebord.Speeltijd2 = "0"
                    End Using
                Else
                    My.Forms.Scorebord.Speeltijd2 = "0"
                End If
            Catch
                My.Forms.Scorebord.Speeltijd2 = "0"
            End Try
            ' Backup handling follows the same order as for match 1: ask first, then copy when the
            ' prompt is no longer needed and BackupChanged is set.
            If AskBackup = True Then AskBackupOnOff()
            If AskBackup = False And BackupChanged = True Then CopyToBackup()
            Application.DoEvents()
            WriteSettings()
            Application.DoEvents()
            CheckMatchData()
            Timer1.Stop()
            t1tick = 0
            Application.DoEvents()
            OpenScorebord()
            LockWindowUpdate(Nothing)
        End If
    End Sub

End Class
