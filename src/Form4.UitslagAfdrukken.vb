' Renders the match summary panel to a PNG in the user folder and prints it together with the two
' pages named by Form3, then follows the jobs through the Windows default print queue. MakeFile
' must run before printing, because Button4_Click hands the path it leaves in SamenvattingsBlad to
' the page handler through Afdrukpagina. Each PrintDocument1.Print call raises PrintPage, which
' loads the image named by Afdrukpagina and starts PrintTimer. That timer polls the default queue
' until it empties or stalls. Button4's back colour doubles as shared state: while it is yellow,
' saving and Ctrl+P are ignored and a click offers to cancel.
Imports System.IO
Imports System.IO.File
Imports System.Printing
Imports System.Drawing.Printing
Imports System.Management
Imports System.Threading
Imports System.Media
Imports NAudio
Imports NAudio.Wave


Partial Public Class Form4
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds a file name from today's date in dd-MM-yyyy form and the two team names, and removes
    ''' any older image of that name. It then captures Panel1 into a bitmap and swaps the panel for
    ''' a zoomed PictureBox that shows the bitmap. The finished path, ending in .png, is left in
    ''' SamenvattingsBlad for Button4_Click.
    ''' </summary>
    Public Sub MakeFile()

        ' Freezes redrawing of this window so that raising and lowering the overlays below does
        ' not flicker on screen; the lock is released at the end of the method.
        LockWindowUpdate(Me.Handle)
        SamenvattingsBlad = Date.Now.ToString("dd-MM-yyyy") + " Samenvattingsblad " + Form2.Thuisploeg.Text + " - " + Form2.Bezoekers.Text
        ' Characters that Windows forbids in file names become spaces, and slashes become dashes,
        ' so team names cannot add folders or break the path. For example, home team "A/B" against
        ' visitors "C: D" ends in "Samenvattingsblad A-B - C  D".
        SamenvattingsBlad = SamenvattingsBlad.Replace(",", " ")
        SamenvattingsBlad = SamenvattingsBlad.Replace("<", " ")
        SamenvattingsBlad = SamenvattingsBlad.Replace(">", " ")
        SamenvattingsBlad = SamenvattingsBlad.Replace("|", " ")
        SamenvattingsBlad = SamenvattingsBlad.Replace(";", " ")
        SamenvattingsBlad = SamenvattingsBlad.Replace("...", " ")
        SamenvattingsBlad = SamenvattingsBlad.Replace("\", "-")
        SamenvattingsBlad = SamenvattingsBlad.Replace("/", "-")
        SamenvattingsBlad = SamenvattingsBlad.Replace(":", " ")
        SamenvattingsBlad = SamenvattingsBlad.Replace(Chr(34), " ")
        SamenvattingsBlad = SamenvattingsBlad.Replace("?", " ")
        SamenvattingsBlad = SamenvattingsBlad.Replace("*", " ")

        ' The folder is added only after cleaning, so its backslashes and any drive colon are not
        ' replaced.
        SamenvattingsBlad = Form2.UserMap + SamenvattingsBlad

        Dim FoutMelding As Boolean = False

        ' A read-only flag would make the rename and delete below fail, so it is cleared first,
        ' both on the old image and on any leftover .$$$ file.
        If File.Exists(SamenvattingsBlad + ".png") Then
            Dim fattributes As FileAttributes = File.GetAttributes(SamenvattingsBlad + ".png")
            If (fattributes And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
                fattributes = RemoveAttribute(fattributes, FileAttributes.ReadOnly)
                File.SetAttributes(SamenvattingsBlad + ".png", fattributes)
                Application.DoEvents()
            End If
        End If


        If File.Exists(SamenvattingsBlad + ".$$$") Then
            Dim fattributes As FileAttributes = File.GetAttributes(SamenvattingsBlad + ".$$$")
            If (fattributes And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
                fattributes = RemoveAttribute(fattributes, FileAttributes.ReadOnly)
                File.SetAttributes(SamenvattingsBlad + ".$$$", fattributes)
                Application.DoEvents()
            End If
            Try
                If File.Exists(SamenvattingsBlad + ".$$$") Then
                    fso.DeleteFile(SamenvattingsBlad + ".$$$", True)
                End If
            Catch
            End Try
        End If

        ' The old image is renamed to .$$$ and then deleted rather than overwritten. If the rename
        ' fails, for instance because the file is still open, FoutMelding skips the new capture
        ' and the panel swap, and the old image stays in place.
        Try
            If File.Exists(SamenvattingsBlad + ".png") Then
                If File.Exists(SamenvattingsBlad + ".$$$") Then
                    fso.DeleteFile(SamenvattingsBlad + ".$$$", True)
                End If
                File.Move(SamenvattingsBlad + ".png", SamenvattingsBlad + ".$$$")
            End If
        Catch
            FoutMelding = True
        End Try

        ' Delete failures are swallowed; a leftover .$$$ file is tried again on the next call.
        Try
            If File.Exists(SamenvattingsBlad + ".$$$") Then fso.DeleteFile(SamenvattingsBlad + ".$$$", True)
        Catch Ex As Exception
        End Try

        ' The bitmap has the panel's pixel size. SetResolution below changes only the resolution
        ' stored with it, not its pixel count.
        Dim bitmap1 As Bitmap = New Bitmap(Panel1.Width, Panel1.Height)
        SamenvattingsBlad += ".png"

        If FoutMelding = False Then
            ' The overlays are raised only for the capture, so they are drawn into the saved
            ' image; afterwards they are sent back and Panel1 is hidden.
            Zwart2.BringToFront()
            Zwart3.BringToFront()
            Wit.BringToFront()
            WitOnder.BringToFront()
            Zwart.BringToFront()
            bitmap1.SetResolution(300, 300)
            Afbeelding.DrawToBitmap(Panel1, bitmap1, Panel1.ClientRectangle)
            Try
                ' A failed save is ignored here, but printing later opens this same path as
                ' Afdrukpagina. GDI+ opens the file itself, so the path gets this system's separators.
                bitmap1.Save(SamenvattingsBlad.Replace("\"c, IO.Path.DirectorySeparatorChar), Imaging.ImageFormat.Png)
            Catch
            End Try
            Zwart2.SendToBack()
            Zwart3.SendToBack()
            Wit.SendToBack()
            WitOnder.SendToBack()
            Zwart.SendToBack()
            Panel1.Visible = False

            ' The preview is scaled by Scorebord.Verhh. With Verhh 1.5, a 600×400 panel gives a
            ' 900×600 PictureBox at top 30, on the panel's left edge. Zoom keeps the bitmap's
            ' aspect ratio inside that box.
            pb.Width = CInt(Panel1.Width * Scorebord.Verhh)
            pb.Height = CInt(Panel1.Height * Scorebord.Verhh)
            pb.Top = CInt(20 * Scorebord.Verhh)
            pb.Left = Panel1.Left
            pb.Image = bitmap1
            pb.SizeMode = PictureBoxSizeMode.Zoom
            Me.Controls.Add(pb)
        End If

        LockWindowUpdate(IntPtr.Zero)
    End Sub

    ''' <summary>
    ''' Saving is refused while Button4 is yellow, that is, while print jobs are being followed or a
    ''' printer error is shown.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        TopMost = False
        If Button4.BackColor = Color.Yellow Then Exit Sub
        BestandOpslaan()
    End Sub

    ''' <summary>
    ''' Runs once for each Print call in Button4_Click and draws the image file named by
    ''' Afdrukpagina on one page. The image is disposed before its stream, since GDI+ needs the
    ''' stream while the image exists. Closing the stream afterwards means the file is not held open
    ''' between jobs.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim fs As New FileStream(Afdrukpagina, FileMode.Open, FileAccess.Read)
        Dim img As Image = Image.FromStream(fs)
        ' Cleared here and set again only by PrintTimer_Tick, once the queue has emptied.
        Form2.UitslagAfgedrukt = False
        ' The image is stretched to the page bounds minus 20 units each way, without keeping its
        ' aspect ratio. Under Mono the bounds of a landscape page come in portrait, and Mono would
        ' have CUPS turn the page, already landscape, once more (from the second copy on).
        Dim Pagina As Size = e.PageBounds.Size
        ' For example, a landscape A4 page reported as 827×1169 hundredths of an inch is swapped
        ' to 1169×827, and the image is drawn at 1149×807.
        If e.PageSettings.Landscape And Pagina.Height > Pagina.Width Then Pagina = New Size(Pagina.Height, Pagina.Width) : PrintDocument1.DefaultPageSettings.Landscape = False
        e.Graphics.DrawImage(img, 0, 0, Pagina.Width - 20, Pagina.Height - 20)
        img.Dispose()
        fs.Dispose()
        ' Starting the timer while it already runs has no effect, so the two or three jobs share a
        ' single polling run.
        PrintTimer.Start()
    End Sub


    ''' <summary>
    ''' Ctrl+P takes the same path as a Button4 click, but with PrintWithSettings set, so the print
    ''' dialog is shown.
    ''' </summary>
    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.Control And e.KeyCode = Keys.P Then
            If Button4.BackColor = Color.Yellow Then Exit Sub
            PrintWithSettings = True
            Button4.PerformClick()
        End If

        ' F1 opens the help dialog. Switching TopMost on and then off afterwards brings this form
        ' back to the front without keeping it above other windows.
        If e.KeyCode = Keys.F1 Then
            Help.ShowDialog()
            Help.Dispose()
            Application.DoEvents()
            TopMost = True
            Application.DoEvents()
            TopMost = False
        End If
    End Sub

    ''' <summary>
    ''' What a click does depends on Knippertimer and Button4's colour. While the button blinks, a
    ''' click only acknowledges the error and resets the button. While it is yellow, a click offers
    ''' to cancel printing. Otherwise a click prints.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            TopMost = False
            ' Both counters are reset so that PrintTimer_Tick counts stall ticks from zero.
            T1Tick = 0
            NumberOfPrinterJobs = 0
            If Knippertimer.Enabled = True Then
                Knippertimer.Stop()
                Button4.BackColor = bColor
                Button4.ForeColor = Color.Black
                Button4.Font = Bfont
                Button4.Text = "Afdrukken"
                PrintWithSettings = False
                Exit Sub
            End If

            If Button4.BackColor = Color.Yellow Or Button4.BackColor = Color.Red Then
                Dialog1.Label1.Text = "Printen onderbreken?"
                Dialog1.ShowDialog()

                If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
                    Try
                        ' Cancelling purges every job in the default queue, not only the ones sent
                        ' from here. Errors in opening the queue are ignored, and the button is
                        ' reset anyway.
                        Dim server As New LocalPrintServer(PrintSystemDesiredAccess.AdministrateServer)
                        Dim PrintQueueObject As New PrintQueue(server, server.DefaultPrintQueue.FullName, PrintSystemDesiredAccess.AdministratePrinter)
                        ' Purge (delete) print jobs from the queue.
                        If PrintQueueObject.NumberOfJobs > 0 Then PrintQueueObject.Purge()
                    Catch
                    End Try

                    PrintTimer.Stop()
                    T1Tick = 0
                    Button4.BackColor = bColor
                    Button4.ForeColor = Color.Black
                    Button4.Font = Bfont
                    Button4.Text = "Afdrukken"
                    Dialog1.Dispose()
                    PrintWithSettings = False
                End If
                Exit Sub
            End If

            ' starten printen
            If PrintWithSettings = False Then
                ' UCase makes the name test ignore case. Any printer whose name contains one of
                ' these words is refused, and the user is told to choose another printer with
                ' Ctrl+P.
                If InStr(UCase(PrintDialog1.PrinterSettings.PrinterName), "PRINT TO PDF") > 0 Or _
                   InStr(UCase(PrintDialog1.PrinterSettings.PrinterName), "DOCUMENT WRITER") > 0 Or _
                   InStr(UCase(PrintDialog1.PrinterSettings.PrinterName), "FAX") > 0 Then
                    Dialog13.BiggerWidth = True
                    Dialog13.Label1.Text = "Afdrukken op " + PrintDialog1.PrinterSettings.PrinterName + " kan niet!"
                    Dialog13.Label2.Text = "Druk CTRL-P en selecteer een andere printer."
                    Dialog13.ShowDialog()
                    Dialog13.Dispose()
                    Button4.BackColor = bColor
                    Button4.ForeColor = Color.Black
                    Button4.Font = Bfont
                    Button4.Text = "Afdrukken"
                    PrintWithSettings = False
                    Exit Sub
                End If

                ' Opening the default queue also serves as a presence check. If it fails, the
                ' button blinks "Printer niet gevonden", and the next click only stops the
                ' blinking.
                Try
                    Dim server As New LocalPrintServer(PrintSystemDesiredAccess.AdministrateServer)
                    Dim PrintQueueObject As New PrintQueue(server, server.DefaultPrintQueue.FullName, PrintSystemDesiredAccess.AdministratePrinter)
                    ' Purge (delete) print jobs from the queue.
                    If PrintQueueObject.NumberOfJobs > 0 Then PrintQueueObject.Purge()
                Catch
                    Button4.BackColor = Color.Yellow
                    Button4.Text = "Printer niet gevonden"
                    Knippertimer.Start()
                    Exit Sub
                End Try
            End If

            Button4.BackColor = Color.GreenYellow
            Button4.Font = FontEXTSmal
            Button4.Text = "Printen voorbereiden"
            Application.DoEvents()
            PrintDialog1.ShowNetwork = False

            If PrintWithSettings Then
                If PrintDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
                    ' The chosen printer is made the Windows default through printui, because the
                    ' purge below and PrintTimer_Tick both look only at the default queue.
                    Shell((String.Format("rundll32 printui.dll,PrintUIEntry /y /n ""{0}""", PrintDialog1.PrinterSettings.PrinterName)), AppWinStyle.MinimizedFocus, False)
                Else
                    Button4.BackColor = bColor
                    Button4.ForeColor = Color.Black
                    Button4.Font = Bfont
                    Button4.Text = "Afdrukken"
                    PrintWithSettings = False
                    Exit Sub
                End If
            End If

            ' Checked again so that a virtual printer picked in the dialog is refused as well.
            If InStr(UCase(PrintDialog1.PrinterSettings.PrinterName), "PRINT TO PDF") > 0 Or _
               InStr(UCase(PrintDialog1.PrinterSettings.PrinterName), "DOCUMENT WRITER") > 0 Or _
               InStr(UCase(PrintDialog1.PrinterSettings.PrinterName), "FAX") > 0 Then
                Dialog13.BiggerWidth = True
                Dialog13.Label1.Text = "Afdrukken op " + PrintDialog1.PrinterSettings.PrinterName + " kan niet!"
                Dialog13.Label2.Text = "Druk CTRL-P en selecteer een andere printer."
                Dialog13.ShowDialog()
                Dialog13.Dispose()
                Button4.BackColor = bColor
                Button4.ForeColor = Color.Black
                Button4.Font = Bfont
                Button4.Text = "Afdrukken"
                PrintWithSettings = False
                Exit Sub
            End If

            ' PrinterIsOnline runs after the dialog, so it tests the printer that was actually
            ' chosen.
            If PrinterIsOnline(PrintDialog1.PrinterSettings.PrinterName) = False Then
                PrintWithSettings = False
                Dialog7.Label1.AutoSize = False
                Dialog7.Label1.TextAlign = ContentAlignment.MiddleCenter
                Dialog7.Label1.Text = "Printer is niet verbonden"
                Dialog7.ShowDialog()
                Dialog7.Dispose()
                Button4.BackColor = bColor
                Button4.ForeColor = Color.Black
                Button4.Font = Bfont
                Button4.Text = "Afdrukken"
                Exit Sub
            End If

            TopMost = True
            Application.DoEvents()

            ' Jobs left in the default queue are purged so that PrintTimer_Tick counts only the
            ' jobs sent below; failures are ignored here.
            Try
                Dim server As New LocalPrintServer(PrintSystemDesiredAccess.AdministrateServer)
                Dim PrintQueueObject As New PrintQueue(server, server.DefaultPrintQueue.FullName, PrintSystemDesiredAccess.AdministratePrinter)
                ' Purge (delete) print jobs from the queue.
                If PrintQueueObject.NumberOfJobs > 0 Then PrintQueueObject.Purge()
            Catch
            End Try

            Form2.UitslagAfgedrukt = False
            ' StandardPrintController sends the pages without the default progress dialog.
            PrintDocument1.PrintController = New StandardPrintController
            ' Without the dialog, PrintEnkel selects one copy or two; with the dialog, the copy
            ' count chosen there is kept. The count is set again before each of the following
            ' Print calls.
            If PrintWithSettings = False Then
                If PrintEnkel = True Then
                    PrintDocument1.PrinterSettings.Copies = CShort(1)
                Else
                    PrintDocument1.PrinterSettings.Copies = CShort(2)
                End If
            End If

            If PrintUseColor = False Then
                PrintDocument1.DefaultPageSettings.Color = False
            Else
                PrintDocument1.DefaultPageSettings.Color = True
            End If

            ' Up to three jobs go out in order: the summary sheet from MakeFile in landscape,
            ' Form3.Afdruk1 in portrait, and Form3.Afdruk2 only when Form3.Panel2View is set.
            ' PrintPage reads Afdrukpagina when it runs, so it must be set before each Print call.
            PrintDocument1.DefaultPageSettings.Landscape = True
            Afdrukpagina = SamenvattingsBlad
            PrintDocument1.Print()

            If PrintWithSettings = False Then
                If PrintEnkel = True Then
                    PrintDocument1.PrinterSettings.Copies = CShort(1)
                Else
                    PrintDocument1.PrinterSettings.Copies = CShort(2)
                End If
            End If

            PrintDocument1.DefaultPageSettings.Landscape = False
            Afdrukpagina = Form3.Afdruk1
            PrintDocument1.Print()

            If Form3.Panel2View = True Then
                If PrintWithSettings = False Then
                    If PrintEnkel = True Then
                        PrintDocument1.PrinterSettings.Copies = CShort(1)
                    Else
                        PrintDocument1.PrinterSettings.Copies = CShort(2)
                    End If
                End If
                PrintDocument1.DefaultPageSettings.Landscape = False
                Afdrukpagina = Form3.Afdruk2
                PrintDocument1.Print()
            End If

            ' The handler returns while the jobs are still in the queue; PrintTimer_Tick reports
            ' when they finish.
            PrintWithSettings = False
            Application.DoEvents()
            PrintDocument1.Dispose()
            TopMost = True
            Application.DoEvents()
            TopMost = False
        Catch
            Knippertimer.Stop()
            Button4.BackColor = Color.Yellow
            Button4.Text = "Printerfout"
            Application.DoEvents()
            Thread.Sleep(2500)
            Button4.BackColor = bColor
            Button4.ForeColor = Color.Black
            Button4.Font = Bfont
            Button4.Text = "Afdrukken"
            PrintWithSettings = False
            Form2.UitslagAfgedrukt = False
        End Try
    End Sub


    ''' <summary>
    ''' Polls the default print queue on every tick. T1Tick counts the ticks since the job count
    ''' last changed; for example, counts of 3, 3, 2 reset it on the third tick. A queue with jobs
    ''' keeps the yellow busy state, and an empty queue marks the result as printed and stops the
    ''' timer.
    ''' </summary>
    Private Sub PrintTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintTimer.Tick
        Dim server As New LocalPrintServer(PrintSystemDesiredAccess.AdministrateServer)
        Dim PrintQueueObject As New PrintQueue(server, server.DefaultPrintQueue.FullName, PrintSystemDesiredAccess.AdministratePrinter)

        T1Tick += CByte(1)

        ' NumberOfPrinterJobs was zeroed in Button4_Click, so the first tick that finds jobs in
        ' the queue also resets the count.
        If NumberOfPrinterJobs <> PrintQueueObject.NumberOfJobs Then T1Tick = 0
        NumberOfPrinterJobs = CByte(PrintQueueObject.NumberOfJobs)

        ' The stall test comes first, so a queue stuck at the same non-zero count for 121 ticks is
        ' reported as an error even though jobs remain. Polling then stops and the button blinks.
        If T1Tick > 120 Then
            Button4.Text = "Printerfout" + vbCrLf + "Afdrukken anuleren"
            T1Tick = 0
            PrintTimer.Stop()
            Knippertimer.Start()
            Exit Sub
        ElseIf PrintQueueObject.NumberOfJobs > 0 Then
            Button4.Font = FontEXTSmal
            Button4.Text = "Bezig met afdrukken" + vbCrLf + "Afdrukken anuleren"
            Button4.BackColor = Color.Yellow
            Button4.ForeColor = Color.Black
            Exit Sub
        Else
            Form2.UitslagAfgedrukt = True
            Button4.BackColor = bColor
            Button4.ForeColor = Color.Black
            Button4.Font = Bfont
            Button4.Text = "Afdrukken"
            PrintWithSettings = False
            Form2.UitslagAfgedrukt = True
        End If

        PrintTimer.Stop()
        T1Tick = 0
    End Sub


    ''' <summary>
    ''' Alternates between yellow and orange until the next Button4 click stops the timer.
    ''' </summary>
    Private Sub Knippertimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Knippertimer.Tick
        If Button4.BackColor = Color.Yellow Then
            Button4.BackColor = Color.Orange
        Else
            Button4.BackColor = Color.Yellow
        End If
    End Sub


    ''' <summary>
    ''' Once the mail settings dialog is confirmed, Button5 is shown again as "Uitslag versturen",
    ''' and the block and error flags are cleared so the result can be sent again. The dialog is
    ''' disposed on either outcome.
    ''' </summary>
    Private Sub EmailConfigButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmailConfigButton.Click
        TopMost = False
        Dialog12.OpenPloegnaam = Form2.Thuisploeg.Text

        Dialog12.ShowDialog()

        If Dialog12.DialogResult = Windows.Forms.DialogResult.OK Then
            Button5.BackColor = Color.Lime
            Button5.ForeColor = Color.Black
            Button5.Font = Bfont
            Button5.Text = "Uitslag versturen"
            EmailInput()
            B5Blocked = False
            EmailFault = False
            Form3.NoRepeatSendMail = False
        End If
        Dialog12.Dispose()
    End Sub

End Class
