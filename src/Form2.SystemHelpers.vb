' Helpers on Form2 keep the machine awake, test whether the taskbar takes screen height, read the
' default playback device's mute state and volume and set the volume from Svol, block left mouse
' clicks as a message filter, turn a drive bit mask into a letter, and total file sizes under a
' folder. Each audio method opens its own enumerator on the default multimedia render endpoint.
Imports System.IO
Imports GalroFen.Form1
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Imports WinSCP
Imports System.Printing
Imports System.Management
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports NAudio.CoreAudioApi

Partial Public Class Form2
    Inherits System.Windows.Forms.Form
    Implements System.Windows.Forms.IMessageFilter

#Region "Class level variables"

#End Region


    Private Function No_Sleep() As EXECUTION_STATE
        'disable standby
        Dim WorksheetFunction = SetThreadExecutionState(EXECUTION_STATE.ES_DISPLAY_REQUIRED Or EXECUTION_STATE.ES_CONTINUOUS Or EXECUTION_STATE.ES_SYSTEM_REQUIRED)
        Return WorksheetFunction
    End Function

    Public Shared Function IsTaskbarVisible() As Boolean
        'source: stackoverflow --> determining taskbar coordinates
        Return System.Math.Abs(Screen.PrimaryScreen.Bounds.Height - Screen.PrimaryScreen.WorkingArea.Height) > 0
    End Function

    Private Function Getmute() As Boolean

        Dim DevEnum As MMDeviceEnumerator = New MMDeviceEnumerator()

        Dim device As MMDevice = DevEnum.GetDefaultAudioEndpoint(DataFlow.Render, Role.Multimedia)

        Dim Volume As AudioEndpointVolume = device.AudioEndpointVolume

        If Volume.Mute Then
            Return True
        Else
            Return False
        End If

    End Function

    Friend Function GetVol() As Integer

        Dim WindowsVol As Integer = 0

        Dim DevEnum As MMDeviceEnumerator = New MMDeviceEnumerator()

        Dim device As MMDevice = DevEnum.GetDefaultAudioEndpoint(DataFlow.Render, Role.Multimedia)

        Dim Volume As AudioEndpointVolume = device.AudioEndpointVolume

        Dim TempVol As Integer = 0

        ' The scalar runs from 0 to 1, so 0.456 becomes 45.6 and CInt rounds it to 46.
        TempVol = CInt(Volume.MasterVolumeLevelScalar * 100)
        If TempVol < WindowsVol Then
            TempVol = CInt(WindowsVol / 100)
        End If
        Return TempVol

    End Function

    Friend Sub SetVol()

        Dim DevEnum As MMDeviceEnumerator = New MMDeviceEnumerator()

        Dim device As MMDevice = DevEnum.GetDefaultAudioEndpoint(DataFlow.Render, Role.Multimedia)

        Dim Volume As AudioEndpointVolume = device.AudioEndpointVolume

        ' Svol is read as a percentage, so 40 sets a scalar of 0.4.
        Volume.MasterVolumeLevelScalar = Svol / 100
    End Sub

    Public Function PreFilterMessage(ByRef m As System.Windows.Forms.Message) As Boolean Implements System.Windows.Forms.IMessageFilter.PreFilterMessage
        'to avoid screws on the screen

        Select Case m.Msg
            Case LButtonDown, &H202, &H203 'LButtonDown, LButtonUp, LButtonDoubleClick
                ' True discards the message; every other message returns False and is dispatched
                ' normally.
                Return True
        End Select
    End Function

    Private Function GetDriveLetterFromMask(ByRef Unit As Integer) As Char

        For Count = 0 To 25
            ' Only a mask with exactly one bit set matches, so 8 equals 2^3 and gives D; any other
            ' mask ends the loop and returns the default Char.
            If Unit = 2 ^ Count Then 'char A,B,C,D,...
                GetDriveLetterFromMask = Chr(65 + Count)
                Exit Function
            End If
        Next

    End Function

    Public Function GetDirSize(ByVal RootFolder As String) As Long
        ' determine total space occupied by the folder

        ' get all files in top directory
        For Each sFile As FileInfo In New DirectoryInfo(RootFolder).GetFiles
            ' The sum builds up in TotalSize rather than a local, so recursive calls add into the
            ' same total, their return values are ignored, and the result includes whatever
            ' TotalSize held before the first call.
            TotalSize = TotalSize + sFile.Length
        Next
        ' now call ourself for each subfolder
        For Each sDir As DirectoryInfo In New DirectoryInfo(RootFolder).GetDirectories
            Call GetDirSize(sDir.FullName)
        Next
        Return TotalSize
    End Function

End Class
