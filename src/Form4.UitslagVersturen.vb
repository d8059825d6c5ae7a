' Sends a match result when Button5 is clicked. It can upload a JSON result file to a website
' through UploadFile, then e-mail the summary and print files to the fixed ADLadres mailbox, and
' then to the addresses in Email plus KapEmail. B5Blocked and ButtonBlock are set while the
' handler runs, and it clears them before each of its Exit Sub returns and at the end.
' VerzondenNaar keeps, per slot, the address already mailed, so a repeated click mails only new or
' changed addresses, and Form2.UitslagVerzonden records a successful send. The steps run in a
' fixed order: server check, optional upload, port, sender and password checks, the mailbox mail,
' then the recipient mail. Button5's text and colour report progress, and Application.DoEvents
' repaints it between the blocking steps.
Imports WinSCP
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports System.IO
Imports Microsoft.Win32
Imports System.Management
Imports System.Net.Mail

Partial Public Class Form4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Does nothing while Button4 is yellow or while B5Blocked is already set. It reads shared
    ''' settings (SMTPServer, PoortNr, Afzender, WWoord, SSLon, Email, KapEmail) that must be loaded
    ''' before the click.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Turns off TopMost so the modal dialogs opened below are not kept behind this form.
        TopMost = False

        If Not Button4.BackColor = Color.Yellow Then


            ' When Form3 reports that the result is unchanged and was already mailed, the handler
            ' only shows a notice and leaves with both block flags cleared, so the button stays
            ' usable.
            If Form3.NoRepeatSendMail Then 'al eerder mail verzonden
                Dialog7.Label1.Text = "Uitslag is onveranderd en reeds verstuurd."
                Dialog7.ShowDialog()
                Dialog7.Dispose()
                B5Blocked = False
                ButtonBlock = False
                Exit Sub
            End If

            ' The DoEvents calls below pump messages, so a second click could re-enter this
            ' handler mid-run. Setting B5Blocked first turns such a click into a no-op.
            If Not B5Blocked Then

                B5Blocked = True
                ButtonBlock = True
                Button5.BackColor = Color.Yellow
                Button5.Font = FontSmal
                Button5.Text = "Verbinding controleren"
                Application.DoEvents()
                Threading.Thread.Sleep(1000)
                ' ServerBeschikbaar, tested in the website branch, is only read after this call
                ' has run.
                CheckServer()
                Application.DoEvents()
                Button5.Font = Bfont
                Button5.Text = "Bezig met versturen"
                Application.DoEvents()

                ' Both flags are always set together, so they hold the same value.
                ' SendToZALDERENMail controls the mailbox mail, and SendMail controls whether
                ' Email slot 2 is included and the progress text.
                Dim SendMail, SendToZALDERENMail As Boolean
                SendMail = False
                SendToZALDERENMail = False

                ' The website question is asked only for a known match id (greater than 0) with
                ' WedstrijdenInOrde. Otherwise the user is only asked about the mailbox e-mail.
                ' Cancelling either dialog leaves both flags False, but the recipient mail further
                ' down still goes out.
                If Form2.WedstrijdID > 0 And Form2.WedstrijdenInOrde Then
                    Dialog4.TopMost = True
                    Dialog4.Label1.Text = "Uitslag op de ZALDEREN website plaatsen?"
                    Dialog4.ShowDialog()
                    If Dialog4.DialogResult = System.Windows.Forms.DialogResult.OK Then
                        SendMail = True
                        SendToZALDERENMail = True 'ook per mail versturen

                        ' An unreachable server skips only the upload. SendMail stays True, so the
                        ' mailbox mail below still carries the JSON file when it exists.
                        If ServerBeschikbaar Then
                            Button5.BackColor = Color.White
                            Button5.Font = FontSmal
                            Button5.Text = "Verbinden" & vbCrLf & "met de website ..."
                            Application.DoEvents()
                            Threading.Thread.Sleep(2000)
                            'upload JSon file naar site met opgevraagde ID nummer
                            Try
                                ' The name is appended directly to ZALDERENUploadSite, so that
                                ' string must already end with the separator. Any exception from
                                ' the upload is ignored, and UitslagOpSite alone decides what
                                ' follows.
                                UploadFile(JSonFileUit, ZALDERENUploadSite & JsonfileName, UN, PW)
                                Application.DoEvents()
                                If UitslagOpSite Then
                                    Button5.Text = "Uitslag op de website" & vbCrLf & "geplaatst"

                                    Try
                                        ' Removes the stored id file only after the site reports
                                        ' the result placed. The same file is also deleted after a
                                        ' successful mailbox send.
                                        If File.Exists(Form2.iniDir & "IdNummer.dat") Then fso.DeleteFile(Form2.iniDir & "IdNummer.dat", True)
                                    Catch 'indien map naar cd/dvd moet gzoekt worden zonder items
                                    End Try

                                    Application.DoEvents()
                                    Threading.Thread.Sleep(3000)
                                End If
                            Catch ex As Exception
                            End Try
                        End If
                    End If
                    ' Dialog4 is disposed whether or not the user confirmed.
                    Dialog4.Dispose()
                    Application.DoEvents()
                Else
                    Dialog1.Label1.Text = "Uitslag per email versturen naar de ZALDEREN?"
                    Dialog1.ShowDialog()
                    If Dialog1.DialogResult = System.Windows.Forms.DialogResult.OK Then
                        SendToZALDERENMail = True
                        SendMail = True
                    Else
                        SendToZALDERENMail = False
                        SendMail = False
                    End If
                    Dialog1.Dispose()
                End If

                Application.DoEvents()
                ' A port of 0 counts as unconfigured. The message says whether the settings file
                ' is missing or only its port is unset. This check comes after the upload, so a
                ' website placement may already have happened.
                If PoortNr = 0 Then
                    If File.Exists(Form2.UserMap & "Settings\Email_Settings.dat") Then
                        Dialog7.Label1.Text = " Poort in Email configuratie niet ingesteld" 'in menu instelllen
                    Else
                        Dialog7.Label1.Text = " Geen Email-instellingen gevonden" 'in menu instelllen
                    End If
                    Dialog7.ShowDialog()
                    Dialog7.Dispose()
                    Button5.Font = Bfont
                    Button5.BackColor = Color.Lime
                    Button5.Text = "Uitslag versturen"
                    B5Blocked = False
                    ButtonBlock = False
                    Exit Sub
                End If

                Button5.Font = FontSmal
                Button5.Text = "Bezig met versturen"
                Button5.BackColor = Color.Yellow

                'TCP Smtp Server test
                Dim Poortopen As Boolean = True
                Application.DoEvents()
                ' Makes a bare TCP connect to SMTPServer on PoortNr to test reachability before
                ' any mail is built. The client is closed at once and only Poortopen is kept.
                Using SmtpSocket = New Net.Sockets.TcpClient

                    Try
                        SmtpSocket.Connect(SMTPServer, PoortNr)
                    Catch ex As Exception

                        Poortopen = False
                    End Try
                    SmtpSocket.Close()
                End Using
                Application.DoEvents()

                If Not Poortopen Then
                    ' On an unreachable port the button is restored first. Then OK in Dialog5
                    ' hands over to BestandOpslaan, and any other answer just returns.
                    Threading.Thread.Sleep(2000)
                    Button5.Font = Bfont
                    Button5.BackColor = Color.Lime
                    Button5.Text = "Uitslag versturen"
                    B5Blocked = False
                    ButtonBlock = False
                    Dialog5.Label1.Text = "SMTP-Server op poort " & PoortNr & " niet gevonden of geen internetverbinding"
                    Dialog5.ShowDialog()
                    If Dialog5.DialogResult = System.Windows.Forms.DialogResult.OK Then
                        Dialog5.Dispose()
                        'function uitslagen per email versturen
                        BestandOpslaan()
                        B5Blocked = False
                        ButtonBlock = False
                        Exit Sub
                    Else
                        Dialog5.Dispose()
                        B5Blocked = False
                        ButtonBlock = False
                        Exit Sub
                    End If
                End If
                Application.DoEvents()

                ' An empty sender address stops the mail with the same Dialog5 choice between
                ' BestandOpslaan and returning.
                If Afzender = "" Then
                    ButtonBlock = False
                    Dialog5.Label1.Text = "Fout in E-mail van afzender, mail is niet verstuurd!"
                    Dialog5.ShowDialog()
                    If Dialog5.DialogResult = System.Windows.Forms.DialogResult.OK Then
                        Dialog5.Dispose()
                        'function uitslagen per email versturen
                        BestandOpslaan()
                        B5Blocked = False
                        ButtonBlock = False
                        Exit Sub
                    Else
                        Dialog5.Dispose()
                        B5Blocked = False
                        ButtonBlock = False
                        Exit Sub
                    End If
                End If

                If SendMail Then
                    Button5.Font = FontSmal
                    Button5.Text = "Bezig met versturen" & vbCrLf & "naar ZALDEREN postbus"
                    Button5.BackColor = Color.White
                Else
                    Button5.Font = Bfont
                    Button5.Text = "Bezig met versturen"
                    Button5.BackColor = Color.White
                End If
                Application.DoEvents()
                Threading.Thread.Sleep(2000)

                ' If a result was already sent before, Dialog6 must be confirmed with OK. Any
                ' other answer restores the idle button and returns without sending.
                If Form2.UitslagVerzonden Then
                    Dialog6.ShowDialog()
                    If Not Dialog6.DialogResult = System.Windows.Forms.DialogResult.OK Then
                        Button5.Font = Bfont
                        Button5.Text = "Uitslag versturen"
                        Button5.BackColor = Color.Lime
                        Dialog6.Dispose()
                        B5Blocked = False
                        ButtonBlock = False
                        Exit Sub
                    End If
                    Dialog6.Dispose()
                End If
                Application.DoEvents()

                ' The same client serves both the mailbox send and the recipient send. Timeout is
                ' in milliseconds, so 15000 is 15 seconds.
                Dim SmtpMail As New SmtpClient 'kan zonder beveiliging poort 25 >verzendadres moet dan ook aan kabelprovider gekoppeld zijn
                SmtpMail.Host = SMTPServer
                SmtpMail.Port = PoortNr
                SmtpMail.DeliveryMethod = SmtpDeliveryMethod.Network
                SmtpMail.Timeout = 15000 '15 sec

                Dim MailMsg As New MailMessage()

                ' A secure connection needs a password. Without one the handler stops before
                ' anything is mailed.
                If SSLon And WWoord = "" Then
                    Dialog13.Label1.Text = "Geen wachtwoord ingesteld"
                    Dialog13.Label2.Text = "Kan uitslag niet versturen"
                    Dialog13.ShowDialog()
                    Dialog13.Dispose()
                    Dialog13.Close()
                    Button5.Font = Bfont
                    Button5.BackColor = Color.Lime
                    Button5.Text = "Uitslag versturen"
                    B5Blocked = False
                    ButtonBlock = False
                    Exit Sub

                End If

                ' With SSL the sender and password are used. Without SSL the sender goes with an
                ' empty password, which may be replaced just before the second send.
                If SSLon Then 'opties in menu instellen
                    SmtpMail.Credentials = New Net.NetworkCredential(Afzender, WWoord)
                    SmtpMail.EnableSsl = True
                Else
                    SmtpMail.Credentials = New Net.NetworkCredential(Afzender, "")
                    SmtpMail.EnableSsl = False
                End If

                ' SendMailZALDERENGelukt becomes True only when the mailbox Send returns normally.
                ' JsonAttached records whether the JSON file went along.
                Dim SendMailZALDERENGelukt, JsonAttached As Boolean
                SendMailZALDERENGelukt = False
                JsonAttached = False

                Dim Attachment, Attachment1, Attachment2, Attachment3 As Net.Mail.Attachment

                ' From is set once and kept for the second mail. Only To, Subject, Body and
                ' Attachments are reset later.
                MailMsg.From = New MailAddress(Afzender) 'verder van afdrukken.csv bestand uitgaan
                If SendToZALDERENMail Then

                    ' Only SmtpException is handled here. SendMailZALDERENGelukt then stays False
                    ' and the delete step below is skipped.
                    Try 'dit mag geen fout opleveren
                        Attachment = New Net.Mail.Attachment(SamenvattingsBlad)
                        Attachment1 = New Net.Mail.Attachment(Form3.Afdruk1)

                        MailMsg.Attachments.Add(Attachment)
                        MailMsg.Attachments.Add(Attachment1)
                        If Form3.Panel2View Then
                            Attachment2 = New Net.Mail.Attachment(Form3.Afdruk2)
                            MailMsg.Attachments.Add(Attachment2)
                        End If
                        Application.DoEvents()

                        ' SendToZALDERENMail is already True inside this block, so in practice
                        ' this tests WedstrijdenInOrde and whether the JSON file exists.
                        If SendToZALDERENMail And Form2.WedstrijdenInOrde And File.Exists(JSonFileUit) Then 'JSon-file ook meesturen
                            Attachment3 = New Net.Mail.Attachment(JSonFileUit)
                            MailMsg.Attachments.Add(Attachment3)
                            JsonAttached = True
                        End If

                        Application.DoEvents()
                        MailMsg.Subject = "Uitslag " & Form2.Thuisploeg.Text & " - " & Form2.Bezoekers.Text
                        MailMsg.Body = "In bijlage de uitslag van " & Form2.Thuisploeg.Text & " - " & Form2.Bezoekers.Text
                        MailMsg.To.Clear()
                        ' To is cleared first, so the mailbox copy goes to ADLadres alone.
                        MailMsg.To.Add(ADLadres)
                        SmtpMail.Send(MailMsg) 'verstuur naar ZALDEREN
                        Application.DoEvents()
                        SendMailZALDERENGelukt = True

                    Catch ex As SmtpException
                        SendMailZALDERENGelukt = False
                    End Try

                    If SendMailZALDERENGelukt Then
                        Try
                            ' If deleting either file throws, WedstrijdID is set to 0. The next
                            ' click then fails the greater-than-0 test and takes the e-mail-only
                            ' branch.
                            If File.Exists(Form2.iniDir & "IdNummer.dat") Then fso.DeleteFile(Form2.iniDir & "IdNummer.dat", True)
                            If File.Exists(Form2.iniDir & "Meldingen.dat") Then fso.DeleteFile(Form2.iniDir & "Meldingen.dat", True)
                            Application.DoEvents()
                        Catch
                            Form2.WedstrijdID = 0
                        End Try
                    End If

                    If SendMailZALDERENGelukt And SendToZALDERENMail And File.Exists(JSonFileUit) Then

                        ' When the JSON file went by mail and the website upload did not succeed,
                        ' the button reports the result as placed on the website. Otherwise it
                        ' reports delivery to the mailbox.
                        If JsonAttached And Not UitslagOpSite Then
                            Button5.BackColor = Color.White
                            Button5.Font = FontSmal
                            Button5.Text = "Uitslag op de website" & vbCrLf & "geplaatst"
                        Else
                            Button5.Text = "Verstuurd naar" & vbCrLf & "ZALDEREN postbus"
                        End If
                    End If
                    Application.DoEvents()
                    Threading.Thread.Sleep(2000)

                    Dim AndereAdressen As Boolean = False
                    ' Only slots 3 to 9 are checked here, and only to choose the progress text.
                    ' Slots 1 and 2 do not affect it.
                    For i = 3 To 9
                        If Not Email(i) = "" Then
                            AndereAdressen = True
                        End If
                    Next

                    If AndereAdressen Then
                        Button5.Text = "Versturen naar" & vbCrLf & "andere adressen"
                        Application.DoEvents()
                        Threading.Thread.Sleep(2000)
                    End If
                End If

                'versend naar andere adressen met verschillende attachments
                MailMsg.Attachments.Clear()
                ' Reuses the same message for the second send. New Attachment objects are built
                ' from the same files rather than re-adding the earlier ones.
                MailMsg.Subject = Nothing
                MailMsg.Body = Nothing
                MailMsg.To.Clear()

                Attachment = New Net.Mail.Attachment(SamenvattingsBlad)
                Attachment1 = New Net.Mail.Attachment(Form3.Afdruk1)
                If Form3.Panel2View Then
                    Attachment2 = New Net.Mail.Attachment(Form3.Afdruk2)
                Else
                    ' Attachment2 stays Nothing for a one-page result and is added only when
                    ' Panel2View is set.
                    Attachment2 = Nothing
                End If

                For i = 1 To 9
                    Email(i) = LCase(Email(i))
                Next

                'Alleen uitslag opnieuw verzenden naar verschillende ontvangers
                For t = 1 To 9
                    ' This blanks the slot in the shared Email array itself, so an already-mailed
                    ' address is gone from Email for the rest of this run and for later clicks.
                    If VerzondenNaar(t) = Email(t) Then Email(t) = ""
                Next

                Dim AfzenderUitsluiten As Boolean = False
                Dim ContinueMail As Boolean = False
                ' Each non-empty slot is added and recorded in VerzondenNaar, except slot 2, which
                ' is added only when SendMail is True. For example, with slot 1 "a", slot 2 "b"
                ' and SendMail False, only "a" is mailed and recorded.
                For i = 1 To 9
                    If Not Email(i) = "" Then
                        If i = 2 Then 'de afzender niet ontzenden
                            If SendMail Then 'uitslag naar de ZALDEREN postbus bij website plaatsing nooit betrekken voor uitslag naar andere emails
                                ContinueMail = True
                                MailMsg.To.Add(Email(i)) 'extra email orginele adres of niet
                                VerzondenNaar(i) = Email(i)
                            End If
                        Else
                            ContinueMail = True
                            MailMsg.To.Add(Email(i))
                            VerzondenNaar(i) = Email(i)
                        End If

                    End If
                Next
                ' KapEmail is added on every send but never sets ContinueMail or VerzondenNaar. On
                ' its own it does not trigger a send, and it is never skipped as already mailed.
                If Not KapEmail = "" Then
                    MailMsg.To.Add(KapEmail) 'kap altijd
                End If

                Application.DoEvents()

                ' When every slot was blank or already mailed, nothing is sent and the message and
                ' client are disposed before returning.
                If Not ContinueMail Then
                    Dialog13.Label1.Text = "Email is reeds verstuurd naar ieder"
                    Dialog13.Label2.Text = "emailadres uit de lijst"
                    Dialog13.ShowDialog()
                    Dialog13.Dispose()

                    MailMsg.Dispose()
                    SmtpMail.Dispose()
                    Application.DoEvents()
                    Button5.BackColor = Color.Lime
                    Button5.ForeColor = Color.Black
                    Button5.Font = Bfont
                    Button5.Text = "Uitslag versturen"
                    B5Blocked = False
                    ButtonBlock = False
                    Exit Sub
                End If

                Application.DoEvents()

                MailMsg.Subject = "Uitslag " & Form2.Thuisploeg.Text & " - " & Form2.Bezoekers.Text
                MailMsg.Body = "In bijlage de uitslag van " & Form2.Thuisploeg.Text & " - " & Form2.Bezoekers.Text

                MailMsg.Attachments.Add(Attachment)
                MailMsg.Attachments.Add(Attachment1)
                If Form3.Panel2View Then MailMsg.Attachments.Add(Attachment2) 'op 2 pagina's

                SmtpMail.DeliveryMethod = SmtpDeliveryMethod.Network
                SmtpMail.Timeout = 15000 '15 sec

                Dim SendOK As Boolean = False
                ' When a password exists, credentials are set again regardless of SSLon. With SSL
                ' off, this replaces the empty-password credential set earlier.
                If Not WWoord = "" Then SmtpMail.Credentials = New Net.NetworkCredential(Afzender, WWoord)
                Try
                    SmtpMail.Send(MailMsg)
                    Application.DoEvents()
                    ' UitslagVerzonden makes the next click ask for confirmation through Dialog6.
                    Form2.UitslagVerzonden = True 'zodat niet twee dialogen zichtbaar zijn
                    Form2.EmailKapDelete = True
                Catch ex As SmtpException
                    ' Credentials are dropped and the result is marked unsent. MessageDial13
                    ' records whether the invalid-recipient dialog was shown, so the
                    ' general-failure dialog below is skipped after it.
                    SmtpMail.Credentials = Nothing
                    Form2.UitslagVerzonden = False
                    Dim MessageDial13 As Boolean = False

                    ' A "5.1.0" message is split three ways: SSL on, port 25, or neither. The
                    ' first two set SendOK to suppress the generic dialog and set
                    ' AfzenderUitsluiten so every slot is retried later. The third restores the
                    ' idle button, clears the sent list and returns at once.
                    If InStr(ex.Message, "5.1.0") > 0 Then
                        SendOK = True
                        AfzenderUitsluiten = True
                        If SSLon Then 'wachtwoord ingeschakeld verzend adres zonder internet
                            Dialog13.BiggerWidth = True
                            Dialog13.Label1.Text = "Email van de afzender is ongeldig of fout in wachtwoord!"
                            Dialog13.Label2.Text = "Uitslag is niet verstuurd."
                            Dialog13.ShowDialog()
                        ElseIf PoortNr = 25 Then 'wachtwoord uitgeschakeld verzend adres zonder internet
                            Dialog13.BiggerWidth = True
                            Dialog13.Label1.Text = "Email van de afzender is ongeldig of is niet van een internet provider!"
                            Dialog13.Label2.Text = "Uitslag is niet verstuurd."
                            Dialog13.ShowDialog()
                            Form2.UitslagVerzonden = False
                        Else
                            Dialog13.BiggerWidth = True
                            Dialog13.Label1.Text = "Afzender of wachtwoord is ongeldig, beveiligde verbinding niet ingeschakeld of"
                            Dialog13.Label2.Text = "geen internetverbinding. Uitslag is niet verstuurd."
                            Dialog13.ShowDialog()
                            Dialog13.Dispose()

                            Button5.Font = Bfont
                            Button5.BackColor = Color.Lime
                            Button5.Text = "Uitslag versturen"
                            Form2.UitslagVerzonden = False
                            For i = 1 To 9
                                VerzondenNaar(i) = ""
                            Next
                            MailMsg.Dispose()
                            B5Blocked = False
                            ButtonBlock = False
                            MailMsg.Dispose()
                            Exit Sub
                        End If
                    End If

                    ' "naar een ontvanger" matches only Dutch message text, "failed recipients" is
                    ' Mono's, which stops before sending to anyone: the mail then goes again to the
                    ' addresses that were not refused, as they get it on Windows. The dialog appears
                    ' only when there was more than one recipient.
                    If InStr(ex.Message, "5.1.1") > 0 Or InStr(ex.Message, "naar een ontvanger") > 0 Or InStr(ex.Message, "failed recipients") > 0 Then
                        SendOK = True
                        If MailMsg.To.Count > 1 Then
                            If InStr(ex.Message, "failed recipients") > 0 Then
                                ' Each refused address is matched exactly against To and removed.
                                ' Refused addresses stay recorded in VerzondenNaar, so a later
                                ' click skips them too.
                                For Each Geweigerd In CType(ex, SmtpFailedRecipientsException).InnerExceptions
                                    MailMsg.To.Remove(MailMsg.To.First(Function(a) a.Address = Geweigerd.FailedRecipient))
                                Next
                                ' Credentials are restored because the catch cleared them. The
                                ' resend happens only if some recipient remains after the
                                ' removals.
                                SmtpMail.Credentials = New Net.NetworkCredential(Afzender, WWoord)
                                If MailMsg.To.Count > 0 Then SmtpMail.Send(MailMsg)
                            End If
                            Dialog13.Bigger = True
                            Dialog13.Label1.Text = "Uitslag is verstuurd naar de afzender"
                            Dialog13.Label2.Text = "1 of meer van de overige email-adressen zijn ongeldig"
                            Dialog13.ShowDialog()
                            MessageDial13 = True
                        End If
                    End If
                    ' A general failure not already explained by the recipient dialog gets a
                    ' message chosen by SSLon. Slots 1 to 9 of VerzondenNaar are cleared so the
                    ' next click mails everyone again.
                    If ex.StatusCode = SmtpStatusCode.GeneralFailure And Not MessageDial13 Then
                        Dialog13.BiggerWidth = True

                        If SSLon Then 'nog geen SSLbeveilingngswaarschuwing getoond
                            Dialog13.Label1.Text = "Beveiligde verbinding op poort 25 staat aan"
                            Dialog13.Label2.Text = "of fout in email-adressen!"
                            Dialog13.ShowDialog()
                        Else
                            Dialog13.Label1.Text = "Emailadres van de afzender is niet geregistreerd bij de provider"
                            Dialog13.Label2.Text = "Gebruik de SMTP-server van de verzender! Uitslag is niet vestuurd!"
                            Dialog13.ShowDialog()
                        End If
                        Dialog13.Dispose()

                        For i = 1 To 9
                            VerzondenNaar(i) = ""
                        Next
                        SendOK = True
                    End If

                    ' When no known error text or status matched, the generic server or sender
                    ' message is shown and the sent list is cleared below.
                    If Not SendOK Then
                        AfzenderUitsluiten = True
                        Dialog13.BiggerWidth = True
                        Dialog13.Label1.Text = SMTPServer & " kan niet gebruikt worden zonder beveiligde verbinding of"
                        Dialog13.Label2.Text = "de SMTP-server is niet de SMTP-server van de verzender! Uitslag is niet vestuurd!"
                        Dialog13.ShowDialog()

                    End If

                    Dialog13.Dispose()
                    If AfzenderUitsluiten Then
                        ' Clears slot 0 as well as slots 1 to 9, so no address counts as mailed on
                        ' the next click.
                        For i = 0 To 9
                            VerzondenNaar(i) = ""
                        Next
                    End If
                End Try

                Application.DoEvents()

                ' After a successful send the button turns yellow with "Uitslag is verstuurd".
                ' Without a website placement and without a successful send, this branch leaves
                ' the button with whatever progress text and colour it last had.
                If Not UitslagOpSite Then

                    If Form2.UitslagVerzonden Then
                        Button5.Font = Bfont
                        Button5.Text = "Uitslag is verstuurd"
                        Button5.BackColor = Color.Yellow 'font zwart
                        Form2.UitslagVerzonden = True 'zodat niet twee dialogen zichtbaar zijn
                        ButtonBlock = False
                    End If

                Else
                    If Form2.UitslagVerzonden Then
                        Button5.Font = Bfont
                        Button5.Text = "Uitslag is verstuurd"
                        Button5.BackColor = Color.Yellow 'font zwart
                        Form2.UitslagVerzonden = True 'zodat niet twee dialogen zichtbaar zijn
                        ButtonBlock = False
                        B5Blocked = False

                    Else
                        ' When the website placement succeeded but the mail failed, the button
                        ' returns to its idle lime state so the user can send again.
                        Button5.BackColor = Color.Lime
                        Button5.ForeColor = Color.Black
                        Button5.Font = Bfont
                        Button5.Text = "Uitslag versturen"
                        ButtonBlock = False
                        B5Blocked = False

                    End If

                End If
                ' The client and message are disposed and both block flags are cleared whatever
                ' the outcome of the send.
                SmtpMail.Dispose()
                MailMsg.Dispose()
                B5Blocked = False
                ButtonBlock = False
            End If
        End If

    End Sub

End Class
