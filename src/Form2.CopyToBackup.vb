' Backs up the program's data to a removable drive, and restarts Timer1 with an interval chosen
' from the form's fields. CopyToBackup clears the drive's top-level files except BACKUP.DAT, then
' copies iniDir and LocalMap onto it. On any failure it stops further backups by clearing
' USBDrive. Shorttime stops Timer1 and resets t1tick, then restarts the timer only when at least
' one score field holds text.
Imports System.Runtime.InteropServices
Imports System.Threading
Imports Microsoft.Win32
Imports System.IO
Imports NAudio.Wave
Imports System.Security
Imports Newtonsoft.Json.Linq
Imports WinSCP
Imports System.Management

Partial Public Class Form2
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter

    Sub CopyToBackup()

        TopMost = False

        ' An empty USBDrive means there is no backup device; the failure path below sets it empty,
        ' so later calls return here.
        If USBDrive = "" Then Exit Sub
        Try
            ' Only files in the drive's root are deleted; subfolders stay and are overwritten by
            ' the copies below.
            For Each foundFile As String In Directory.GetFiles(USBDrive)
                ' UCase makes the match case-insensitive, so backup.dat is also kept.
                If UCase(Path.GetFileName(foundFile)) = "BACKUP.DAT" Then
                    Continue For
                End If
                fso.DeleteFile(foundFile, True)
            Next

            My.Computer.FileSystem.CopyDirectory(iniDir, USBDrive, True)

            If Not Directory.Exists(LocalUSBDriveMap) Then
                Directory.CreateDirectory(LocalUSBDriveMap)
            End If
            My.Computer.FileSystem.CopyDirectory(LocalMap, LocalUSBDriveMap, True)

            ' Reached only if every delete and copy succeeded.
            AskBackup = False
        Catch ex As Exception
            With Dialog7
                .Width *= 1.3
                Dialog7.Label1.Text = "USB Backup schijf is onbeschrijfbaar"
            End With
            ' Timer1 is stopped and t1tick reset before the modal dialog, so no ticks fire while
            ' it is open.
            Timer1.Stop()
            t1tick = 0
            Dialog7.ShowDialog()
            Dialog7.Dispose()
            USBDrive = ""
            Backup.Text = "Geen backup apparaat"
            Backup.Visible = True
            StartFromBackup = False
        End Try
        ' Runs on both success and failure.
        BackupChanged = False
    End Sub
    Private Sub Shorttime()
        Timer1.Stop()
        t1tick = 0
        Application.DoEvents()
        ' If all sixteen score fields are empty, the timer stays stopped.
        If Not (SPT1.Text = "" And TSPST1.Text = "" And SPT2.Text = "" And TSPST2.Text = "" And SPT3.Text = "" And TSPST3.Text = "" And SPT4.Text = "" And TSPST4.Text = "" And SPB1.Text = "" And TSPSB1.Text = "" And SPB2.Text = "" And TSPSB2.Text = "" And SPB3.Text = "" And TSPSB3.Text = "" And SPB4.Text = "" And TSPSB4.Text = "") Then
            ' With all 22 fields filled, the interval is 2000 ms when FieldHasNochars is set and
            ' 700 ms otherwise.
            If Not (Datum.Text = "" Or Lokaal.Text = "" Or Week.Text = "" Or Afdeling.Text = "" Or Thuisploeg.Text = "" Or Bezoekers.Text = "" Or SPT1.Text = "" Or TSPST1.Text = "" Or SPT2.Text = "" Or TSPST2.Text = "" Or SPT3.Text = "" Or TSPST3.Text = "" Or SPT4.Text = "" Or TSPST4.Text = "" Or SPB1.Text = "" Or TSPSB1.Text = "" Or SPB2.Text = "" Or TSPSB2.Text = "" Or SPB3.Text = "" Or TSPSB3.Text = "" Or SPB4.Text = "" Or TSPSB4.Text = "") Then
                If FieldHasNochars = True Then
                    Timer1.Interval = 2000
                Else
                    Timer1.Interval = 700
                End If
                Timer1.Start()
            Else
                ' Reached when some field is empty, which gives a 2000 ms interval.
                If (Datum.Text = "" Or Lokaal.Text = "" Or Week.Text = "" Or Afdeling.Text = "" Or Thuisploeg.Text = "" Or Bezoekers.Text = "" Or SPT1.Text = "" Or TSPST1.Text = "" Or SPT2.Text = "" Or TSPST2.Text = "" Or SPT3.Text = "" Or TSPST3.Text = "" Or SPT4.Text = "" Or TSPST4.Text = "" Or SPB1.Text = "" Or TSPSB1.Text = "" Or SPB2.Text = "" Or TSPSB2.Text = "" Or SPB3.Text = "" Or TSPSB3.Text = "" Or SPB4.Text = "" Or TSPSB4.Text = "") Then
                    Timer1.Interval = 2000
                Else
                    Timer1.Interval = 1000
                End If
                Timer1.Start()
            End If
        End If
    End Sub

End Class
