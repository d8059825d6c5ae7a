' Stand-in for Windows Management Instrumentation (WMI): the System.Management classes that GalroFen
' uses and the GetObject("winmgmts:") moniker of the Visual Basic run-time library, which fails under
' Mono. The WMI classes that the program queries are answered from this machine:
'   Win32_Processor   ProcessorID from /proc/cpuinfo
'   Win32_LogicalDisk the folder in SystemDrive (the stand-in for drive C:) and, when the environment
'                     variable GALROFEN_BACKUP names a folder, that folder as an external disk
'   Win32_DiskDrive   this machine's disk and the external disk of GALROFEN_BACKUP
'   Win32_Battery     /sys/class/power_supply
'   Win32_Printer     the CUPS queues (lpstat)
' plus the two "associators of" queries that lead from a disk drive to its logical disks.
Imports System.Collections.Generic
Imports System.IO

''' <summary>
''' Sends the program's WMI requests to the Wmi module, which answers them from this machine. A
''' winmgmts: moniker passed to GetObject, ManagementClass, ManagementObjectSearcher and
''' SWbemServices all lead there. The module builds each ManagementObject as a dictionary of
''' properties, filled from /proc, /sys, environment variables and the lpstat and stat commands. Any
''' other moniker goes on to the Visual Basic run-time's GetObject.
''' </summary>
Public Module WmiMoniker
    ' Shadows Microsoft.VisualBasic.Interaction.GetObject for the program; other monikers go on to it.
    Public Function GetObject(Optional PathName As String = Nothing, Optional [Class] As String = Nothing) As Object
        If PathName IsNot Nothing AndAlso PathName.ToLowerInvariant.StartsWith("winmgmts:") Then Return New System.Management.SWbemServices
        Return Microsoft.VisualBasic.Interaction.GetObject(PathName, [Class])
    End Function
End Module

Namespace System.Management

    Public Class SWbemServices
        Public Function ExecQuery(Query As String) As ManagementObjectCollection
            Return Wmi.Query(Query)
        End Function

        Public Function InstancesOf([Class] As String) As ManagementObjectCollection
            Return Wmi.Instances([Class])
        End Function
    End Class

    Public Class ManagementScope
        Public Sub New(Path As String)
        End Sub

        ''' <summary>
        ''' Connect does nothing in this stub, while System.Management connects to the scope's WMI
        ''' namespace and throws when it cannot.
        ''' </summary>
        Public Sub Connect()
        End Sub
    End Class

    Public Class ManagementClass
        Private ReadOnly ClassName As String

        Public Sub New(Path As String)
            ' The whole path is taken as the class name, so a path with a namespace, such as
            ' root\cimv2:Win32_Processor, gives an empty collection here, whereas
            ' System.Management resolves it.
            ClassName = Path
        End Sub

        Public Function GetInstances() As ManagementObjectCollection
            Return Wmi.Instances(ClassName)
        End Function
    End Class

    Public Class ManagementObjectSearcher
        Private ReadOnly QueryText As String

        Public Sub New(Query As String)
            QueryText = Query
        End Sub

        Public Function [Get]() As ManagementObjectCollection
            Return Wmi.Query(QueryText)
        End Function
    End Class

    Public Class ManagementObjectCollection
        Inherits List(Of ManagementObject)
    End Class

    Public Class ManagementBaseObject
        Friend ReadOnly Properties As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Default Public ReadOnly Property Item(Name As String) As Object
            Get
                Dim Value As Object = Nothing
                ' A property name that the object lacks gives Nothing in this stub, unlike
                ' System.Management, which throws a ManagementException.
                Properties.TryGetValue(Name, Value)
                Return Value
            End Get
        End Property
    End Class

    Public Class ManagementObject
        Inherits ManagementBaseObject

        ' The properties that the program reads late bound (Disk.Caption, objBattery.BatteryStatus ...).
        Public ReadOnly Property Caption As Object
            Get
                Return Item("Caption")
            End Get
        End Property

        Public ReadOnly Property MediaType As Object
            Get
                Return Item("MediaType")
            End Get
        End Property

        Public ReadOnly Property DeviceID As Object
            Get
                Return Item("DeviceID")
            End Get
        End Property

        Public ReadOnly Property BatteryStatus As Object
            Get
                Return Item("BatteryStatus")
            End Get
        End Property
    End Class

    Friend Module Wmi
        Private Function Make(ParamArray NamesAndValues() As Object) As ManagementObject
            Dim Result As New ManagementObject
            For i = 0 To NamesAndValues.Length - 1 Step 2
                Result.Properties(NamesAndValues(i)) = NamesAndValues(i + 1)
            Next
            Return Result
        End Function

        Function Query(Text As String) As ManagementObjectCollection
            Dim Words = Text.Replace("{", " ").Replace("}", " ").Split(New Char() {" "c, ","c}, StringSplitOptions.RemoveEmptyEntries)
            If Text.Trim.ToLowerInvariant.StartsWith("associators of") Then
                Dim Id = Text.Substring(Text.IndexOf("'") + 1)
                ' In a WQL string a backslash may be written doubled: "\\\\.\\PHYSICALDRIVE1".
                Id = Id.Substring(0, Id.IndexOf("'")).Replace("\\", "\")
                Dim Result As New ManagementObjectCollection
                For Each Disk In Disks()
                    If Text.Contains("Win32_DiskDriveToDiskPartition") AndAlso Disk.Drive("DeviceID") = Id Then Result.Add(Disk.Partition)
                    If Text.Contains("Win32_LogicalDiskToPartition") AndAlso Disk.Partition("DeviceID") = Id Then Result.Add(Disk.Logical)
                Next
                Return Result
            End If
            ' Only the word after FROM is used, so a WHERE clause is ignored here and every
            ' instance of the class comes back, whereas WMI returns only the instances that match.
            Dim FromAt = Array.FindIndex(Words, Function(w) w.ToLowerInvariant = "from")
            Return Instances(Words(FromAt + 1))
        End Function

        Function Instances(ClassName As String) As ManagementObjectCollection
            Dim Result As New ManagementObjectCollection
            Select Case ClassName.ToLowerInvariant
                Case "win32_processor"
                    Result.Add(Make("ProcessorID", ProcessorID()))
                Case "win32_logicaldisk"
                    For Each Disk In Disks()
                        Result.Add(Disk.Logical)
                    Next
                Case "win32_diskdrive"
                    For Each Disk In Disks()
                        Result.Add(Disk.Drive)
                    Next
                Case "win32_battery"
                    If Directory.Exists("/sys/class/power_supply") Then
                        For Each Supply In Directory.GetDirectories("/sys/class/power_supply")
                            If ReadLine(Path.Combine(Supply, "type")) = "Battery" Then
                                ' 1: the battery is discharging, 2: on mains.
                                Result.Add(Make("BatteryStatus", If(ReadLine(Path.Combine(Supply, "status")) = "Discharging", 1, 2)))
                            End If
                        Next
                    End If
                Case "win32_printer"
                    For Each Line In Run("lpstat", "-p").Split(ControlChars.Lf)
                        Dim Parts = Line.Split(" "c)
                        If Parts.Length > 2 AndAlso Parts(0) = "printer" Then
                            Result.Add(Make("Name", Parts(1), "WorkOffline", Line.Contains(" disabled ").ToString))
                        End If
                    Next
            End Select
            Return Result
        End Function

        Private Class Disk
            Public Drive, Partition, Logical As ManagementObject
        End Class

        ' Disk 0 holds the stand-in for drive C:; disk 1 is the backup device when it is set.
        Private Function Disks() As List(Of Disk)
            Dim Result As New List(Of Disk)
            Dim SystemDrive = Environment.GetEnvironmentVariable("SystemDrive")
            If String.IsNullOrEmpty(SystemDrive) Then SystemDrive = "/"
            Result.Add(NewDisk(0, SystemDrive, "Fixed hard disk media", DiskModel()))
            Dim Backup = Environment.GetEnvironmentVariable("GALROFEN_BACKUP")
            If Not String.IsNullOrEmpty(Backup) AndAlso Directory.Exists(Backup) Then
                Result.Add(NewDisk(1, Backup.TrimEnd("/"c), "External hard disk media", "Backup-apparaat " & Backup))
            End If
            Return Result
        End Function

        Private Function NewDisk(Number As Integer, Root As String, DriveMedia As String, Model As String) As Disk
            Return New Disk With {
                .Drive = Make("DeviceID", "\\.\PHYSICALDRIVE" & Number, "MediaType", DriveMedia, "Caption", Model),
                .Partition = Make("DeviceID", "Disk #" & Number & ", Partition #0"),
                .Logical = Make("Caption", Root, "Name", Root, "DeviceID", Root, "MediaType", 12, "VolumeSerialNumber", VolumeSerial(Root))}
        End Function

        Private Function DiskModel() As String
            If Directory.Exists("/sys/block") Then
                For Each Block In Directory.GetDirectories("/sys/block")
                    Dim Model = ReadLine(Path.Combine(Block, "device/model"))
                    If Model <> "" Then Return Model
                Next
            End If
            Return "Harde schijf"
        End Function

        ' The file system's id of the folder's mount, as 8 hex digits.
        Private Function VolumeSerial(Root As String) As String
            Dim Id = Run("stat", "-f -c %i " & Root).Trim
            Return If(Id.Length > 8, Id.Substring(Id.Length - 8), Id).ToUpperInvariant
        End Function

        ' As on Windows: the CPUID feature bits (EDX) then the signature (EAX), in hex.
        Private Function ProcessorID() As String
            Dim Info As New Dictionary(Of String, String)
            If File.Exists("/proc/cpuinfo") Then
                For Each Line In File.ReadAllLines("/proc/cpuinfo")
                    If Line.Trim = "" Then Exit For
                    Dim Colon = Line.IndexOf(":")
                    If Colon > 0 Then Info(Line.Substring(0, Colon).Trim) = Line.Substring(Colon + 1).Trim
                Next
            End If
            Dim Family = Value(Info, "cpu family"), Model = Value(Info, "model"), Stepping = Value(Info, "stepping")
            Dim Signature = Stepping Or ((Model And 15) << 4) Or (Math.Min(Family, 15) << 8) Or ((Model >> 4) << 16) Or (Math.Max(Family - 15, 0) << 20)
            Dim FeatureBits = New String() {"fpu", "vme", "de", "pse", "tsc", "msr", "pae", "mce", "cx8", "apic", "", "sep", "mtrr", "pge", "mca", "cmov", "pat", "pse36", "", "clflush", "", "", "", "mmx", "fxsr", "sse", "sse2", "ss", "ht"}
            Dim Flags As String = Nothing
            Info.TryGetValue("flags", Flags)
            Dim Present = New HashSet(Of String)(If(Flags, "").Split(" "c))
            Dim Features As UInteger = 0
            For Bit = 0 To FeatureBits.Length - 1
                If FeatureBits(Bit) <> "" AndAlso Present.Contains(FeatureBits(Bit)) Then Features = Features Or (1UI << Bit)
            Next
            Return Features.ToString("X8") & CUInt(Signature).ToString("X8")
        End Function

        Private Function Value(Info As Dictionary(Of String, String), Key As String) As Integer
            Dim Text As String = Nothing
            Dim Number As Integer
            If Info.TryGetValue(Key, Text) AndAlso Integer.TryParse(Text, Number) Then Return Number
            Return 0
        End Function

        Private Function ReadLine(FileName As String) As String
            Try
                Return File.ReadAllText(FileName).Trim
            Catch
                Return ""
            End Try
        End Function

        Private Function Run(Program As String, Arguments As String) As String
            Try
                Dim Start As New Diagnostics.ProcessStartInfo(Program, Arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
                Using P = Diagnostics.Process.Start(Start)
                    Dim Output = P.StandardOutput.ReadToEnd
                    P.WaitForExit()
                    Return Output
                End Using
            Catch
                Return ""
            End Try
        End Function
    End Module
End Namespace
