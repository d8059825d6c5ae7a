Imports Microsoft.Win32
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Printing
Imports System.IO
Imports System.Text.RegularExpressions


Partial Public Class Form4
    Inherits System.Windows.Forms.Form

    Private WithEvents Brt2A As System.Windows.Forms.Label
    Private WithEvents Bils2A As System.Windows.Forms.Label
    Private WithEvents Brt1B As System.Windows.Forms.Label
    Private WithEvents Bils1B As System.Windows.Forms.Label
    Private WithEvents Brt1A As System.Windows.Forms.Label
    Private WithEvents Bils1A As System.Windows.Forms.Label
    Private WithEvents LBilsB As System.Windows.Forms.Label
    Private WithEvents LBRTB As System.Windows.Forms.Label
    Private WithEvents LBilsT As System.Windows.Forms.Label
    Private WithEvents LBRTT As System.Windows.Forms.Label

    ''' <summary>
    ''' Integer division splits the total into whole hours, then the remainder into minutes and
    ''' seconds. For example, 3725 gives 1 hour, then 125 \ 60 = 2 minutes and 5 seconds, which is
    ''' "1:02:05". The parts are stored in the form's fields hours, minutes and seconden, not in
    ''' locals. Only minutes and seconds are padded to two digits.
    ''' </summary>
    Public Function ToFormattedHour(seconds As Long) As String
        hours = seconds \ CInt(3600)
        seconds = seconds Mod CInt(3600)
        minutes = seconds \ CInt(60)
        seconden = seconds Mod CInt(60)
        Return String.Format("{0}:{1:00}:{2:00}", hours, minutes, seconden)
    End Function

    ''' <summary>
    ''' Clears the given flags bit by bit. ReadOnly Or Archive minus ReadOnly leaves Archive, and
    ''' removing a flag that is not set returns the value unchanged.
    ''' </summary>
    Public Shared Function RemoveAttribute(attributes As FileAttributes, attributesToRemove As FileAttributes) As FileAttributes
        Return attributes And Not attributesToRemove
    End Function

    Public Sub CheckServer()
        ' Downloads TestFile over FTP with SSL and discards the content. Only a completed download
        ' sets ServerBeschikbaar to True. Any exception, such as a timeout after 2 seconds,
        ' refused credentials or a missing file, sets it to False. The call blocks the UI thread
        ' while it waits.
        Try
            Dim SCRequestSC As System.Net.FtpWebRequest = _
            DirectCast(System.Net.FtpWebRequest.Create _
            (New Uri(TestFile)), System.Net.FtpWebRequest)
            SCRequestSC.Method = System.Net.WebRequestMethods.Ftp.DownloadFile
            SCRequestSC.EnableSsl = True
            SCRequestSC.Timeout = 2000
            SCRequestSC.Credentials = New Net.NetworkCredential(UN, PW)

            SCRequestSC.UsePassive = True
            ' The Using block disposes the response even when reading throws, and the Catch below
            ' still records the failure.
            Using SCresponse As System.Net.FtpWebResponse = DirectCast(SCRequestSC.GetResponse, System.Net.FtpWebResponse)
            Dim SCResponseStream As IO.Stream = SCresponse.GetResponseStream
            Dim SCReader As New IO.StreamReader(SCResponseStream)

            Dim SCFileContent As String = SCReader.ReadToEnd
            SCResponseStream.Dispose()
            SCReader.Close()
            SCresponse.Dispose()
            SCresponse.Close()
            End Using
            ' Lets queued window messages run after the blocking network call.
            System.Windows.Forms.Application.DoEvents()

            ServerBeschikbaar = True


        Catch ex As Exception
            ServerBeschikbaar = False
        End Try

    End Sub


    ''' <summary>
    ''' Streams the local file to _UploadPath over FTP with SSL. UitslagOpSite becomes True only
    ''' when every step finishes without an exception. A missing local file, a connection failure or
    ''' a write error all leave it False.
    ''' </summary>
    Public Sub UploadFile(
        ByVal _FileName As String, _
        ByVal _UploadPath As String, _
        ByVal _FTPUser As String, _
        ByVal _FTPPass As String _
        )


        Try
            Dim _FileInfo As New System.IO.FileInfo(_FileName)

            ' Create FtpWebRequest object 
            Dim _FtpWebRequest As System.Net.FtpWebRequest
            _FtpWebRequest = DirectCast(System.Net.FtpWebRequest.Create(New Uri(_UploadPath)), System.Net.FtpWebRequest)

            ' Set Credintals 
            _FtpWebRequest.Credentials = New Net.NetworkCredential(_FTPUser, _FTPPass)
            ' By default KeepAlive is true, where the control connection is 
            ' not closed after a command is executed. 
            _FtpWebRequest.EnableSsl = True
            ' Without this, the control connection would stay open after the upload command.
            _FtpWebRequest.KeepAlive = False
            _FtpWebRequest.Timeout = 15000


            ' Specify the command to be executed. 
            _FtpWebRequest.Method = System.Net.WebRequestMethods.Ftp.UploadFile

            ' Specify the data transfer type. 
            _FtpWebRequest.UseBinary = True

            ' Notify the server about the size of the uploaded file 
            _FtpWebRequest.ContentLength = _FileInfo.Length

            ' The buffer size is set to 2kb 
            Dim buffLength As Integer = 2048
            ' VB array bounds give the upper index, so this buffer has 2048 elements.
            Dim buff(buffLength - 1) As Byte


            ' Opens a file stream (System.IO.FileStream) to read the file to be uploaded 
            Using _FileStream As System.IO.FileStream = _FileInfo.OpenRead()
            ' Stream to which the file to be upload is written 
            Using _Stream As System.IO.Stream = _FtpWebRequest.GetRequestStream()

            ' Read from the file stream 2kb at a time 
            Dim contentLen As Integer = _FileStream.Read(buff, 0, buffLength)
            System.Windows.Forms.Application.DoEvents()

            ' Loop until the end of the file is reached 
            Do While contentLen <> 0

                ' Write the contents of the local file to the request stream. 
                _Stream.Write(buff, 0, contentLen)
                ' Read returns 0 only at end of file, which ends the loop. The last chunk can be
                ' short, which is why only contentLen bytes are written. For example, a 5000-byte
                ' file reads 2048, 2048, 904 and then 0.
                contentLen = _FileStream.Read(buff, 0, buffLength)

            Loop

            ' Close the file stream and the Request Stream 
            _Stream.Close()
            _Stream.Dispose()
            _FileStream.Close()
            _FileStream.Dispose()
            End Using
            End Using
            System.Windows.Forms.Application.DoEvents()
            UitslagOpSite = True
        Catch ex As Exception
            UitslagOpSite = False
        End Try
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Public Function EmailAddressCheck(ByVal emailAddress As String) As Boolean

        ' In VB, Nothing compares equal to "", so a null address also returns False here without
        ' running the regex.
        If emailAddress = "" Then
            EmailAddressCheck = False
        Else
            Dim pattern As String = "^([0-9a-zA-Z]([-\.\w]*[0-9a-zA-Z])*@([0-9a-zA-Z][-\w]*[0-9a-zA-Z]\.)+[a-zA-Z]{2,9})$"
            Dim emailAddressMatch As Match = Regex.Match(emailAddress, pattern)
            If emailAddressMatch.Success Then
                EmailAddressCheck = True
            Else
                EmailAddressCheck = False
            End If
        End If

    End Function

    ''' <summary>
    ''' Looks up the printer through WMI Win32_Printer and compares names without regard to case. It
    ''' returns False when WorkOffline reads "true". If no printer has that name, the function's
    ''' default value of False is returned.
    ''' </summary>
    Function PrinterIsOnline(sPrinterName As String) As Boolean

        Dim oScope = New System.Management.ManagementScope("\root\cimv2")
        oScope.Connect()

        Dim oSearcher = New System.Management.ManagementObjectSearcher("SELECT * FROM Win32_Printer")
        Dim sPrinters As String = String.Empty

        For Each oResult As System.Management.ManagementObject In oSearcher.Get()
            If oResult("Name").ToString.ToLower.Equals(sPrinterName.ToLower) Then
                If oResult("WorkOffline").ToString.ToLower.Equals("true") Then
                    PrinterIsOnline = False
                Else
                    PrinterIsOnline = True
                End If
                ' Only the first printer whose name matches is checked.
                Exit For
            End If
        Next
    End Function

End Class
