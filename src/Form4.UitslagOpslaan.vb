' Copies the printout files named by Form3.Afdruk1, and Form3.Afdruk2 when Form3.Panel2View is
' set, together with SamenvattingsBlad into a folder the user picks, but only on an external disk,
' USB stick or SD card. Allowed roots are gathered first: WMI walks each disk to its partitions
' and logical disks, and DriveInfo lists ready removable drives. The picked path is cut to its
' root and matched against those lists, and a path inside Form2.UserMap is refused.
' Form2.UitslagOpgeslagen ends True only after every copy has succeeded.
Imports System.IO
Imports Newtonsoft.Json
Imports WinSCP
Imports System.Drawing.Printing
Imports System.Printing

Imports System.Runtime.InteropServices
Imports System.Security.Permissions
Imports System.Management
Imports System.Drawing


Partial Public Class Form4
    Inherits System.Windows.Forms.Form

    Private Sub BestandOpslaan()


        Try
            ' Button3 stays disabled for the whole run and shows a slightly different yellow while
            ' busy; every path out of this method restores it to Color.Yellow.
            Button3.Enabled = False
            Button3.BackColor = Color.FromArgb(255, 255, 20)

            Dim USBStick = False
            Dim ExterneSchijf = False
            Dim DriveArray() As DriveInfo = IO.DriveInfo.GetDrives
            Dim d As DriveInfo

            ' Each list holds 31 entries, indexes 0 to 30, so a 32nd match throws, and the outer
            ' Catch reports it; TeL and SDTeL count the entries filled.
            Dim DriveArrayUSB(30) As String
            Dim DriveArraySD(30) As String
            Dim TeL As Byte = 0
            Dim SDTeL As Byte = 0


            Dim drives = DriveInfo.GetDrives()
            ' Each disk is followed through Win32_DiskDriveToDiskPartition and then
            ' Win32_LogicalDiskToPartition to reach its logical drive names, because only the disk
            ' itself carries MediaType.
            Dim diska = New System.Management.ManagementObjectSearcher("select MediaType, DeviceID from Win32_DiskDrive").Get()
            For Each disk As Management.ManagementBaseObject In diska

                Dim partitions = New Management.ManagementObjectSearcher(
          $"associators of {{Win32_DiskDrive.DeviceID='{disk("DeviceID")}'}} where AssocClass = Win32_DiskDriveToDiskPartition").Get()
                For Each partition As Management.ManagementBaseObject In partitions
                    If partition IsNot Nothing Then
                        Dim logicaldisks = New Management.ManagementObjectSearcher(
                    $"associators of {{Win32_DiskPartition.DeviceID='{partition("DeviceID")}'}} where AssocClass = Win32_LogicalDiskToPartition").Get()
                        For Each logicaldisk In logicaldisks
                            Dim volumename = logicaldisk("Name")
                            If volumename IsNot Nothing Then
                                Dim volumeDrive = drives.FirstOrDefault(Function(dr) dr.Name.StartsWith($"{volumename}"))
                                ' Only disks whose MediaType contains "external", in any case, are
                                ' listed; a disk without a MediaType string makes TryCast return
                                ' Nothing, the call throws, and the outer Catch ends the search.
                                If ((TryCast(disk("MediaType"), String)).ToLowerInvariant.Contains("external")) Then
                                    ' Under Mono a drive is named by its mount point, and an external
                                    ' disk whose root is a folder has no DriveInfo: its root is then
                                    ' that folder.
                                    DriveArrayUSB(TeL) = If(volumeDrive IsNot Nothing, volumeDrive.Name, volumename & IO.Path.DirectorySeparatorChar)
                                    USBStick = True
                                    TeL = TeL + 1
                                End If
                            End If
                        Next
                    End If
                Next
            Next
            ' Turns the count into the last filled index for the loop further down. With no
            ' entries it stays 0, and index 0 then holds Nothing, which matches no non-empty path.
            If TeL > 0 Then TeL = TeL - 1

            ' The first ready removable drive found becomes the dialog's starting folder;
            ' ExterneSchijf stops later drives from replacing it.
            For Each d In DriveArray
                If d.IsReady = True AndAlso d.DriveType = DriveType.Removable Then
                    If ExterneSchijf = False Then
                        FolderBrowserDialog1.SelectedPath = d.Name
                    End If
                    ExterneSchijf = True
                    DriveArraySD(SDTeL) = d.Name
                    SDTeL += 1
                End If
            Next
            If SDTeL > 0 Then SDTeL = SDTeL - 1
            ' An external disk found by WMI takes precedence over a removable drive as the folder
            ' the dialog opens in.
            If USBStick = True Then FolderBrowserDialog1.SelectedPath = DriveArrayUSB(0) Else If ExterneSchijf = True Then FolderBrowserDialog1.SelectedPath = DriveArraySD(0)
            If FolderBrowserDialog1.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then


                Dim FoundDrive = False
                Dim FoundDriveUSB = False
                Dim FoundDriveSD = False
                Dim s = UCase(FolderBrowserDialog1.SelectedPath)
                Try
                    ' Cuts the chosen path to its root, for example "E:\DATA" becomes "E:\". A
                    ' path shorter than three characters keeps its full value and matches no
                    ' entry. A root longer than a drive letter (a folder, under Mono) is cut
                    ' to, as it is listed.
                    s = If(DriveArrayUSB.FirstOrDefault(Function(r) r <> "" AndAlso (s & IO.Path.DirectorySeparatorChar).StartsWith(UCase(r))), s(0) & s(1) & s(2))
                Catch
                End Try
                ' For example, "E:\Uitslagen" becomes "E:\UITSLAGEN", is cut to the listed root
                ' "E:\", and matches that entry; a match is also taken as drive accepted.
                For i = 0 To TeL
                    If DriveArrayUSB(i) = s Then
                        FoundDriveUSB = True
                        FoundDriveSD = True ' Drive ok dus
                    End If
                Next
                ' FoundDrive is set on every pass of this loop, so it ends True exactly when no
                ' external-disk root matched; it only chooses which success message is shown.
                If FoundDriveUSB = False Then
                    For i = 0 To SDTeL
                        If DriveArraySD(i) = s Then FoundDriveSD = True
                        FoundDrive = True
                    Next
                End If
                ' Refuses any folder at or below Form2.UserMap, in any case; a trailing separator
                ' is added so the path of the folder itself also matches. Dialog15 is shown with
                ' its own content here.
                If InStr(UCase(FolderBrowserDialog1.SelectedPath & IO.Path.DirectorySeparatorChar), UCase(Form2.UserMap).Replace("\"c, IO.Path.DirectorySeparatorChar)) = 1 Then
                    Dialog15.ShowDialog()
                    ' Disposing the default instance means the next use of Dialog15 gets a fresh
                    ' form, so the colours and texts set below do not carry over.
                    Dialog15.Dispose()
                    Button3.Enabled = True
                    Button3.BackColor = Color.Yellow

                    Exit Sub
                End If

                If FoundDriveSD = False Then
                    Dialog15.BackColor = Color.Black
                    Dialog15.Label1.BackColor = Color.Black
                    Dialog15.Label1.ForeColor = Color.Yellow
                    Dialog15.Label2.BackColor = Color.Black
                    Dialog15.Label2.ForeColor = Color.Yellow
                    Dialog15.Width = 900
                    Dialog15.Label1.Text = "Wedstrijd en Samenvattingsblad opslaan kan enkel op"
                    Dialog15.Label2.Text = "Externe schijf, USB-Stick of SD kaart"

                    Dialog15.ShowDialog()
                    Dialog15.Dispose()
                    Button3.Enabled = True
                    Button3.BackColor = Color.Yellow

                    Exit Sub
                End If
                Try
                    ' Each copy overwrites a file with the same name that is already in the chosen
                    ' folder.
                    File.Copy(Form3.Afdruk1, FolderBrowserDialog1.SelectedPath & "\" & IO.Path.GetFileName(Form3.Afdruk1), True)
                    If Form3.Panel2View = True Then
                        File.Copy(Form3.Afdruk2, FolderBrowserDialog1.SelectedPath & "\" & IO.Path.GetFileName(Form3.Afdruk2), True)
                    End If

                    File.Copy(SamenvattingsBlad, FolderBrowserDialog1.SelectedPath & "\" & IO.Path.GetFileName(SamenvattingsBlad), True)
                    ' Set only after all copies have succeeded; a copy that throws skips it and
                    ' the Catch below sets it False, though files copied before the failure
                    ' remain.
                    Form2.UitslagOpgeslagen = True
                    If FoundDrive = True Then

                        Dialog7.BackColor = Color.Black
                        Dialog7.Label1.BackColor = Color.Black
                        Dialog7.Label1.ForeColor = Color.Yellow
                        Dialog7.Label1.Text = "Uitslagen en samenvattingsblad opgeslagen op USB-Stick of SD kaart"
                        Dialog7.Width = 1100
                        Dialog7.ShowDialog()
                        Dialog7.Dispose()
                    Else

                        Dialog7.BackColor = Color.Black
                        Dialog7.Label1.BackColor = Color.Black
                        Dialog7.Label1.ForeColor = Color.Yellow
                        Dialog7.Label1.Text = "Uitslagen en samenvattingsblad opgeslagen op externe schijf"
                        Dialog7.Width = 950
                        Dialog7.ShowDialog()
                        Dialog7.Dispose()
                    End If
                Catch ex As Exception
                    ' Exit Sub is needed because the method's final lines would otherwise run
                    ' after this handler has already restored the button.
                    Button3.Enabled = True
                    Button3.BackColor = Color.Yellow
                    Form2.UitslagOpgeslagen = False
                    MsgBox(ex.Message)
                    Exit Sub
                End Try
            End If
        Catch ex As Exception
            ' A failure in the drive search or the dialogs lands here and is only reported to the
            ' user; the flag in Form2 keeps whatever value it had before.
            MsgBox(ex.Message)
        End Try
        ' This also runs after a cancelled dialog or an error reported by the outer Catch, so the
        ' button is always restored.
        Button3.Enabled = True
        Button3.BackColor = Color.Yellow

    End Sub


End Class
