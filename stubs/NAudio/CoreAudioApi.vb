' Stand-in for NAudio's CoreAudioApi, which reaches Windows' audio device through COM (ole32).
' The default render device here is one audio endpoint kept in this process: its master volume
' (0 to 1) and mute keep what is set. Only the members that GalroFen calls.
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
