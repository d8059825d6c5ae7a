' Stand-in for NAudio's CoreAudioApi, which reaches Windows' audio device through COM (ole32).
' The default render device here is one audio endpoint kept in this process: its master volume
' (0 to 1) and mute keep what is set. Windows' volume commands (WM_APPCOMMAND, sent through the
' user32 stand-in) act on it as well. Only the members that GalroFen calls.
Namespace NAudio.CoreAudioApi
    Public Enum DataFlow
        Render
        Capture
        All
    End Enum

    Public Enum Role
        Console
        Multimedia
        Communications
    End Enum

    Public Class MMDeviceEnumerator
        Private Shared ReadOnly DefaultRender As New MMDevice
        Private Delegate Sub AppCommand(Command As Integer)
        Private Shared ReadOnly Handler As AppCommand = AddressOf OnAppCommand

        <Runtime.InteropServices.DllImport("libuser32.so")>
        Private Shared Sub SetAppCommandHandler(Handler As AppCommand)
        End Sub

        Shared Sub New()
            SetAppCommandHandler(Handler)
        End Sub

        ' 8: mute on/off, 9: volume down, 10: volume up, in Windows' steps of 2%.
        Private Shared Sub OnAppCommand(Command As Integer)
            With DefaultRender.AudioEndpointVolume
                Select Case Command
                    Case 8 : .Mute = Not .Mute
                    Case 9 : .MasterVolumeLevelScalar = CSng(Math.Max(0, Math.Round(.MasterVolumeLevelScalar - 0.02, 2)))
                    Case 10 : .MasterVolumeLevelScalar = CSng(Math.Min(1, Math.Round(.MasterVolumeLevelScalar + 0.02, 2)))
                End Select
            End With
        End Sub

        Public Function GetDefaultAudioEndpoint(DataFlow As DataFlow, Role As Role) As MMDevice
            Return DefaultRender
        End Function
    End Class

    Public Class MMDevice
        Public ReadOnly Property AudioEndpointVolume As New AudioEndpointVolume
    End Class

    Public Class AudioEndpointVolume
        Private Level As Single = 1

        Public Property Mute As Boolean

        Public Property MasterVolumeLevelScalar As Single
            Get
                Return Level
            End Get
            Set(value As Single)
                If value < 0 OrElse value > 1 Then Throw New ArgumentOutOfRangeException(NameOf(value))
                Level = value
            End Set
        End Property
    End Class
End Namespace
