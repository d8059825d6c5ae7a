' Stand-in for System.Printing, the Windows print spooler's queues as WPF shows them, which Mono
' lacks: the members that GalroFen calls (Form4.UitslagAfdrukken.vb), answered by this machine's print spooler,
' CUPS, through its commands:
'   LocalPrintServer.DefaultPrintQueue   the default destination (lpstat -d)
'   PrintQueue.NumberOfJobs              the queue's jobs not yet done (lpstat -o)
'   PrintQueue.Purge                     cancels them (cancel -a)
Imports System.Diagnostics

Namespace System.Printing

    Public Enum PrintSystemDesiredAccess
        None = 0
        UsePrinter = 8
        AdministratePrinter = 983052
        AdministrateServer = 983041
    End Enum

    Public Class PrintQueueException
        Inherits Exception

        Public Sub New(Message As String)
            MyBase.New(Message)
        End Sub
    End Class

    Public Class PrintServer
        Public Sub New()
        End Sub

        ' The spooler must be running, as the Windows print spooler service must.
        Public Sub New(DesiredAccess As PrintSystemDesiredAccess)
            If Not Cups.Run("lpstat", "-r").Contains("is running") Then Throw New PrintQueueException("The print spooler is not running")
        End Sub
    End Class

    Public Class LocalPrintServer
        Inherits PrintServer

        Public Sub New()
            MyBase.New(PrintSystemDesiredAccess.UsePrinter)
        End Sub

        Public Sub New(DesiredAccess As PrintSystemDesiredAccess)
            MyBase.New(DesiredAccess)
        End Sub

        ' Nothing when the spooler has no default destination, as on Windows without a default printer.
        Public ReadOnly Property DefaultPrintQueue As PrintQueue
            Get
                Dim Line = Cups.Run("lpstat", "-d").Trim
                Dim Colon = Line.LastIndexOf(": ")
                If Not Line.StartsWith("system default destination") OrElse Colon < 0 Then Return Nothing
                Return New PrintQueue(Me, Line.Substring(Colon + 2).Trim)
            End Get
        End Property
    End Class

    Public Class PrintQueue
        Public ReadOnly Property FullName As String
        Public ReadOnly Property Name As String

        Public Sub New(Server As PrintServer, PrintQueueName As String)
            Cups.Run("lpstat", "-p " & Cups.Quote(PrintQueueName))
            Name = PrintQueueName
            FullName = PrintQueueName
        End Sub

        Public Sub New(Server As PrintServer, PrintQueueName As String, DesiredAccess As PrintSystemDesiredAccess)
            Me.New(Server, PrintQueueName)
        End Sub

        ' One line per job that CUPS has not finished.
        Public ReadOnly Property NumberOfJobs As Integer
            Get
                Dim Count = 0
                For Each Line In Cups.Run("lpstat", "-o " & Cups.Quote(Name)).Split(ControlChars.Lf)
                    If Line.StartsWith(Name & "-") Then Count += 1
                Next
                Return Count
            End Get
        End Property

        Public Sub Purge()
            Cups.Run("cancel", "-a " & Cups.Quote(Name))
        End Sub
    End Class

    Friend Module Cups
        Function Quote(Text As String) As String
            Return """" & Text.Replace("\", "\\").Replace("""", "\""") & """"
        End Function

        ' The command's output; a failing command (no spooler, no such queue) throws, as the spooler's
        ' calls do on Windows.
        Function Run(Program As String, Arguments As String) As String
            Dim Start As New ProcessStartInfo(Program, Arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
            Start.EnvironmentVariables("LC_ALL") = "C"
            Using P = Process.Start(Start)
                Dim Output = P.StandardOutput.ReadToEnd
                Dim Errors = P.StandardError.ReadToEnd
                P.WaitForExit()
                If P.ExitCode <> 0 Then Throw New PrintQueueException(Program & " " & Arguments & ": " & Errors.Trim)
                Return Output
            End Using
        End Function
    End Module
End Namespace
