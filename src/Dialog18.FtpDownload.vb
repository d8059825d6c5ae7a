Imports System.Net
Imports System.IO

Partial Public Class Dialog18
    Inherits System.Windows.Forms.Form

#Region "Declaration"


#End Region

    '#################
    '# Cancel Button #
    '#################
    Private Sub CanselButton_Click_1(sender As System.Object, e As System.EventArgs) Handles CanselButton.Click
        ' Restores slots 1 to 7 of each line-up array on Form2 from the Old copies, so Cancel
        ' drops every change made in this dialog; slot 0 is not touched.
        Dim I As Integer

        For I = 1 To 7
            Form2.ThuisPloegSpelers(I) = OldThuisPloegSpelers(I)
            Form2.UitPloegSpelers(I) = OldUitPloegSpelers(I)
            Form2.ThuisPloegSpelersTSP(I) = OldThuisPloegSpelersTSP(I)
            Form2.UitPloegSpelersTSP(I) = OldUitPloegSpelersTSP(I)
            Form2.ThuisPloegSpelersID(I) = OldThuisPloegSpelersID(I)
            Form2.UitPloegSpelersID(I) = OldUitPloegSpelersID(I)
            Form2.ThuisspelersOrgTSP(I) = OldThuisspelersOrgTSP(I)
            Form2.UitspelersOrgTSP(I) = OldUitspelersOrgTSP(I)
        Next
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        ' Puts the pointer at the horizontal centre of LThuisploeg, two label heights below its
        ' bottom edge. Example: X 200, Width 60, Bottom 150 and Height 20 give (230, 190).
        SetCursorPos(CInt(Form2.LThuisploeg.Location.X + (Form2.LThuisploeg.Width / 2)), Form2.LThuisploeg.Bounds.Bottom + (Form2.LThuisploeg.Height * 2))
        Me.Close()

    End Sub
#Region "Download file from the ftp server"

    '*****************************
    'Subroutine To read a Dataline From The Server
    Private Sub FTPDownloadFile(ByVal downloadString As String, ByVal FtpURI As String, ByVal ftpusername As String, ByVal ftppassword As String)
        '************************************
        'Call This Sub If You have to read a list.txt file from the server
        'item can be a string => like : list.txt
        '****************************************

        Try

            ' Both flags start False, so any failure below leaves them False; ProcessCmdKey
            ' swallows list keys until DataFromServerOkay is True.
            DownloadOkay = False
            DataFromServerOkay = False

            Dim fileURL As New Uri(FtpURI)
            Dim request As FtpWebRequest = _
                WebRequest.Create(fileURL)
            request.Method = WebRequestMethods.Ftp.DownloadFile

            ' EnableSsl makes the FTP session use TLS, and UsePassive has the client open the data
            ' connection.
            request.EnableSsl = True
            request.Credentials = _
           New NetworkCredential(ftpusername, _
                                 ftppassword)
            request.UsePassive = True

            Using response As FtpWebResponse = request.GetResponse()


                Dim responseStream As Stream = response.GetResponseStream()
                Using reader As New StreamReader(responseStream)
                    TempDownload = reader.ReadToEnd()
                    responseStream.Dispose()
                    reader.Close()
                End Using

                response.Close()
            End Using

            ' The flags are raised only after the whole response body has been read into
            ' TempDownload.
            DataFromServerOkay = True
            DownloadOkay = True

            Application.DoEvents()


            ' The comparison ignores case, and the recent-teams list changes only when the home
            ' team differs from Ploeg2, Ploeg3 and Ploeg4. Entries 1 to 3 then become the home
            ' team, Ploeg2 and Ploeg3, so the value of Ploeg4 is not kept. Example: a home team
            ' "Abc" with Ploeg2 "ABC" changes nothing.
            If (UCase(ThuisploegTBox.Text) <> UCase(Ploeg2.Text) And UCase(ThuisploegTBox.Text) <> UCase(Ploeg3.Text) And UCase(ThuisploegTBox.Text) <> UCase(Ploeg4.Text)) Then
                Form2.LaatstePloegen(1) = ThuisploegTBox.Text
                Form2.LaatstePloegen(2) = Ploeg2.Text
                Form2.LaatstePloegen(3) = Ploeg3.Text
                WeekNummer.Select()
            End If

        Catch ex As Exception
            ' Any exception lowers both flags, including one from the list update after a
            ' successful read, even though TempDownload may already hold the data.
            DownloadOkay = False
            DataFromServerOkay = False

        End Try

    End Sub
#End Region

    Friend Sub MakeEmpty()

        PloegNaamchanged = False
        Dim I As Integer

        ' Clears slots 0 to 7 of the four row arrays, one slot more than the Cancel restore uses,
        ' before the header and both seven-row label columns are emptied.
        For I = 0 To 7
            PloegA(I) = ""
            PloegB(I) = ""
            TSPA(I) = 0
            TSPB(I) = 0
        Next

        Lokaal = ""
        Week = ""

        Competitie.Text = ""
        Week_Poule.Text = ""
        Thuisploeg.Text = ""
        Bezoekers.Text = ""

        PuT1.Text = ""
        PuT2.Text = ""
        PuT3.Text = ""
        PuT4.Text = ""
        PuT5.Text = ""
        PuT6.Text = ""
        PuT7.Text = ""
        Ts1.Text = ""
        Ts2.Text = ""
        Ts3.Text = ""
        Ts4.Text = ""
        Ts5.Text = ""
        Ts6.Text = ""
        Ts7.Text = ""

        PuB1.Text = ""
        PuB2.Text = ""
        PuB3.Text = ""
        PuB4.Text = ""
        PuB5.Text = ""
        PuB6.Text = ""
        PuB7.Text = ""
        Tb1.Text = ""
        Tb2.Text = ""
        Tb3.Text = ""
        Tb4.Text = ""
        Tb5.Text = ""
        Tb6.Text = ""
        Tb7.Text = ""

    End Sub

End Class
