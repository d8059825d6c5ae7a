' Implements the Wedstrijdblad button of Form2 plus the text and key handlers that feed it.
' Editing a player field (SPT1–4, SPB1–4) or Afdeling clears stored points and reverts text that
' grows too wide. Editing a score field (TSPST1–4, TSPSB1–4) reopens its slot and disables
' Wedstrijdblad. When clicked, the button checks the data and refreshes the message texts, recent
' home teams, settings and date files, optionally on a USB drive, then shows Form3. The handlers
' share form-level state such as Pos, Checktext, the per-slot ForfaitT/ForfaitB and MatchEnded
' arrays, Timer1/t1tick and the NoWedClick guard.
Imports System
Imports System.Windows.Forms
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Net.Mail
Imports System.Runtime
Imports System.Security.Cryptography
Imports System.Management
Imports WinSCP

Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only while NoWedClick is False; it is set True once validation passes and reset at the
    ''' end, so a second click pumped through the Application.DoEvents calls below is ignored
    ''' instead of re-entering.
    ''' </summary>
    Private Sub Wedstrijdblad_Click(sender As System.Object, e As System.EventArgs) Handles Wedstrijdblad.Click
        TopMost = False
        If NoWedClick = False Then
            TopMost = False
            ' The branch below tests NieuweWedstrijd and GegevensAangepast as they stand after
            ' CheckGegevens returns.
            CheckGegevens()
            Application.DoEvents()
            ' For an existing game whose data changed, the stored messages and identifier are
            ' discarded: all four slots are blanked, Meldingen.dat is removed and WedstrijdID
            ' drops to 0, which also rules out the recent-teams update further down.
            If NieuweWedstrijd = False And GegevensAangepast = True Then
                For g As Integer = 1 To 4 Step 1
                    Meldingtekst(g) = ""
                    ThuisMelding(g) = ""
                    UitMelding(g) = ""
                Next
                If File.Exists(iniDir & "Meldingen.dat") Then
                    fso.DeleteFile(iniDir & "Meldingen.dat", True)
                End If
                WedstrijdID = 0
                ' Failures deleting IdNummer.dat are swallowed, so the click carries on with
                ' WedstrijdID already at 0.
                Try
                    If File.Exists(iniDir & "IdNummer.dat") Then
                        fso.DeleteFile(iniDir & "IdNummer.dat", True)
                    End If
                Catch
                End Try
            End If
            Application.DoEvents()
            ' Recounts messages per slot from scratch. A slot with ForfaitT counts 1 whatever its
            ' texts are; otherwise home plus away counts 2 (joined by a newline), either one alone
            ' counts 1, none counts 0. Example: slot 1 both, slot 2 forfait, slot 3 away only,
            ' slot 4 nothing gives 2+1+1+0 = 4.
            AantalMeldingen = 0
            For numm As Integer = 1 To 4 Step 1
                If ForfaitT(numm) = False Then
                    If ThuisMelding(numm) <> "" Then
                        If UitMelding(numm) = "" Then
                            AantalMeldingen += 1
                            Meldingtekst(numm) = ThuisMelding(numm)
                        Else
                            AantalMeldingen += 2
                            Meldingtekst(numm) = ThuisMelding(numm) & vbNewLine & UitMelding(numm)
                        End If
                    Else
                        If UitMelding(numm) <> "" Then
                            AantalMeldingen += 1
                            Meldingtekst(numm) = UitMelding(numm)
                        End If
                    End If
                Else
                    AantalMeldingen += 1
                End If
            Next
            ' Keeps a three-entry list of recent Thuisploeg names, only for a known WedstrijdID
            ' with unchanged data. A name already in the list changes nothing. Otherwise the first
            ' empty entry is filled, or, if all are full, entries shift down and the new name goes
            ' last. Example: {A,B,C} plus D gives {B,C,D}; {A,"",C} plus D gives {A,D,C}.
            If WedstrijdID > 0 And GegevensAangepast = False Then
                Dim KeerNext As Boolean = False
                Dim SamePloeg As Boolean = False
                Dim LegeTekst As Boolean = False
                For FormI As Integer = 1 To 3 Step 1
                    ' An empty Thuisploeg.Text matches an empty entry here, so SamePloeg becomes
                    ' True and nothing is stored for a blank name.
                    If LaatstePloegen(FormI) = "" Then
                        LegeTekst = True
                    End If
                    If LaatstePloegen(FormI) = Thuisploeg.Text Then
                        SamePloeg = True
                    End If
                Next
                If LegeTekst = True And SamePloeg = False Then
                    If LaatstePloegen(1) = "" Then
                        KeerNext = True
                        LaatstePloegen(1) = Thuisploeg.Text
                    End If
                    If KeerNext = False And LaatstePloegen(2) = "" Then
                        KeerNext = True
                        LaatstePloegen(2) = Thuisploeg.Text
                    End If
                    If KeerNext = False And LaatstePloegen(3) = "" Then
                        KeerNext = True
                        LaatstePloegen(3) = Thuisploeg.Text
                    End If
                ElseIf SamePloeg = False Then
                    LaatstePloegen(1) = LaatstePloegen(2)
                    LaatstePloegen(2) = LaatstePloegen(3)
                    LaatstePloegen(3) = Thuisploeg.Text
                End If
                ' The list is rewritten one name per line even when unchanged. Write errors are
                ' dropped silently, leaving the previous file in place.
                Try
                    Using iWriter As New StreamWriter(LocalMap & "LaatstePloegen.dat")
                        For FormI As Integer = 1 To 3 Step 1
                            iWriter.WriteLine(LaatstePloegen(FormI))
                        Next
                    End Using
                Catch ex As Exception
                End Try
            End If
            ' WedstrijdenInOrde is only ever raised here, never lowered.
            If GegevensAangepast = False Then
                WedstrijdenInOrde = True
            End If
            Timer1.Stop()
            t1tick = 0
            LLokaal.Focus()
            FieldHasNochars = False
            ' All five header fields must be filled. On a gap the button is disabled and the
            ' method exits before NoWedClick is set, so nothing below runs and no file is written.
            If Afdeling.Text = "" Or Lokaal.Text = "" Or Datum.Text = "" Or Thuisploeg.Text = "" Or Bezoekers.Text = "" Then
                Dialog7.Label1.Text = "Er ontbreken wedstrijdgegevens"
                Dialog7.ShowDialog()
                Dialog7.Dispose()
                Wedstrijdblad.Enabled = False
                Exit Sub
            End If
            ' Set only after validation, so a failed check never leaves the button locked out.
            NoWedClick = True
            If AskBackup = True Then
                AskBackupOnOff()
            End If
            ' RecoverWed is set to the slot number before each CheckMatchData call. Slots with a
            ' forfait on either side are skipped.
            For wcb As Integer = 1 To 4 Step 1
                RecoverWed = wcb
                If ForfaitT(wcb) = False And ForfaitB(wcb) = False Then
                    CheckMatchData()
                End If
            Next
            ' WriteSettings runs before the Settings folder is copied, so the USB copy below
            ' happens after it.
            WriteSettings()
            Application.DoEvents()
            LThuisploeg.BackColor = Color.White
            LBezoekers.BackColor = Color.White
            TopMost = False
            ' Both USB values must be set. Any failure in the copy clears USBDrive and shows
            ' Backup, which also skips the USB writes further down.
            If USBDrive <> "" And USBSettingsDir <> "" Then
                Try
                    If Directory.Exists(UserMap & "Settings") Then
                        My.Computer.FileSystem.CopyDirectory(UserMap & "Settings", USBSettingsDir, True)
                    End If
                    Application.DoEvents()
                Catch
                    USBDrive = ""
                    Backup.Visible = True
                End Try
            End If
            Try
                ' Overwrites the extension-less Wedstrijddatum file with the date and a trailing
                ' newline. Errors are ignored.
                Using nWriter As New StreamWriter(iniDir & "Wedstrijddatum")
                    nWriter.Write(Datum.Text & vbNewLine)
                End Using
                Application.DoEvents()
            Catch
            End Try
            ' Timer5 is restarted from zero. The drive gets its own Wedstrijddatum and a
            ' Backup.dat of three lines: Pnr, UserMap and the literal Backup with no final
            ' newline. Any error here takes the same fallback as the copy above.
            If USBDrive <> "" Then
                Timer5.Stop()
                Timer5.Start()
                Try
                    Using nWriterU As New StreamWriter(USBDrive & "Wedstrijddatum")
                        nWriterU.Write(Datum.Text & vbNewLine)
                    End Using
                    Application.DoEvents()
                    Using bwri As New StreamWriter(USBDrive & "Backup.dat")
                        bwri.WriteLine(Pnr)
                        bwri.WriteLine(UserMap)
                        bwri.Write("Backup")
                    End Using
                    Application.DoEvents()
                Catch
                    USBDrive = ""
                    Backup.Visible = True
                End Try
            End If
            EmailKapDelete = False
            TopMost = False
            Timer1.Stop()
            t1tick = 0
            ' Form3.Show does not block, so the button is re-enabled and NoWedClick cleared right
            ' after Form3 opens.
            Form3.Show() ' Laden 3de venster
            Application.DoEvents()
            Wedstrijdblad.Enabled = True
            NoWedClick = False
        End If
    End Sub
    ''' <summary>
    ''' Once the page is loaded, any Afdeling edit resets all eight player points. Pos records the
    ''' caret only when it is past the start. If the rendered text is wider than the box plus
    ''' 12*verhh, the last accepted text AFDch is restored and the caret put one left of Pos.
    ''' Example: typing a character with the caret ending at 15 restores the text with the caret at
    ''' 14. With AFDch empty, an over-wide text is kept.
    ''' </summary>
    Private Sub Afdeling_textChanged(sender As System.Object, e As System.EventArgs) Handles Afdeling.TextChanged
        If PageLoaded = True Then
            For n As Integer = 1 To 4 Step 1
                PuntenSpelerA(n) = 0
                PuntenSpelerB(n) = 0
            Next
        End If
        If Afdeling.SelectionStart > 0 Then
            Pos = Afdeling.SelectionStart
        End If
        Dim objgrafx As Graphics = Afdeling.CreateGraphics
        Dim objsize As SizeF = objgrafx.MeasureString(Afdeling.Text, Afdeling.Font)
        objgrafx.Dispose()
        If objsize.Width > Afdeling.Width + 12 * verhh Then
            If AFDch <> "" Then
                ' Assigning Text raises this handler again, which re-measures the restored text
                ' and stores it back into AFDch.
                Afdeling.Text = AFDch
                Afdeling.SelectionStart = Pos - 1
            End If
        End If
        AFDch = Afdeling.Text
    End Sub
    ''' <summary>
    ''' Same width limit as Afdeling but with a 35*verhh margin. Checktext(1)–(4) hold the last
    ''' accepted text of SPT1–SPT4 and Checktext(5)–(8) those of SPB1–SPB4. Only this player's
    ''' PuntenSpelerA entry is reset.
    ''' </summary>
    Private Sub SPT1_TextChanged(sender As System.Object, e As System.EventArgs) Handles SPT1.TextChanged
        If PageLoaded = True Then
            PuntenSpelerA(1) = 0
        End If
        If SPT1.SelectionStart > 0 Then
            Pos = SPT1.SelectionStart
        End If
        Dim objgrafx As Graphics = SPT1.CreateGraphics
        Dim objsize As SizeF = objgrafx.MeasureString(SPT1.Text, SPT1.Font)
        objgrafx.Dispose()
        If objsize.Width > SPT1.Width + 35 * verhh Then
            If Checktext(1) <> "" Then
                SPT1.Text = Checktext(1)
                SPT1.SelectionStart = Pos - 1
            End If
        End If
        Checktext(1) = SPT1.Text
    End Sub
    ''' <summary>
    ''' SPT2 counterpart, using Checktext(2) and PuntenSpelerA(2).
    ''' </summary>
    Private Sub SPT2_TextChanged(sender As System.Object, e As System.EventArgs) Handles SPT2.TextChanged
        If PageLoaded = True Then
            PuntenSpelerA(2) = 0
        End If
        If SPT2.SelectionStart > 0 Then
            Pos = SPT2.SelectionStart
        End If
        Dim objgrafx As Graphics = SPT2.CreateGraphics
        Dim objsize As SizeF = objgrafx.MeasureString(SPT2.Text, SPT2.Font)
        objgrafx.Dispose()
        If objsize.Width > SPT2.Width + 35 * verhh Then
            If Checktext(2) <> "" Then
                SPT2.Text = Checktext(2)
                SPT2.SelectionStart = Pos - 1
            End If
        End If
        Checktext(2) = SPT2.Text
    End Sub
    ''' <summary>
    ''' SPT3 counterpart, using Checktext(3) and PuntenSpelerA(3).
    ''' </summary>
    Private Sub SPT3_TextChanged(sender As System.Object, e As System.EventArgs) Handles SPT3.TextChanged
        If PageLoaded = True Then
            PuntenSpelerA(3) = 0
        End If
        If SPT3.SelectionStart > 0 Then
            Pos = SPT3.SelectionStart
        End If
        Dim objgrafx As Graphics = SPT3.CreateGraphics
        Dim objsize As SizeF = objgrafx.MeasureString(SPT3.Text, SPT3.Font)
        objgrafx.Dispose()
        If objsize.Width > SPT3.Width + 35 * verhh Then
            If Checktext(3) <> "" Then
                SPT3.Text = Checktext(3)
                SPT3.SelectionStart = Pos - 1
            End If
        End If
        Checktext(3) = SPT3.Text
    End Sub
    ''' <summary>
    ''' SPT4 counterpart, using Checktext(4) and PuntenSpelerA(4).
    ''' </summary>
    Private Sub SPT4_TextChanged(sender As System.Object, e As System.EventArgs) Handles SPT4.TextChanged
        If PageLoaded = True Then
            PuntenSpelerA(4) = 0
        End If
        If SPT4.SelectionStart > 0 Then
            Pos = SPT4.SelectionStart
        End If
        Dim objgrafx As Graphics = SPT4.CreateGraphics
        Dim objsize As SizeF = objgrafx.MeasureString(SPT4.Text, SPT4.Font)
        objgrafx.Dispose()
        If objsize.Width > SPT4.Width + 35 * verhh Then
            If Checktext(4) <> "" Then
                SPT4.Text = Checktext(4)
                SPT4.SelectionStart = Pos - 1
            End If
        End If
        Checktext(4) = SPT4.Text
    End Sub
    ''' <summary>
    ''' SPB1 counterpart, using Checktext(5) and PuntenSpelerB(1).
    ''' </summary>
    Private Sub SPB1_TextChanged(sender As System.Object, e As System.EventArgs) Handles SPB1.TextChanged
        If PageLoaded = True Then
            PuntenSpelerB(1) = 0
        End If
        If SPB1.SelectionStart > 0 Then
            Pos = SPB1.SelectionStart
        End If
        Dim objgrafx As Graphics = SPB1.CreateGraphics
        Dim objsize As SizeF = objgrafx.MeasureString(SPB1.Text, SPB1.Font)
        objgrafx.Dispose()
        If objsize.Width > SPB1.Width + 35 * verhh Then
            If Checktext(5) <> "" Then
                SPB1.Text = Checktext(5)
                SPB1.SelectionStart = Pos - 1
            End If
        End If
        Checktext(5) = SPB1.Text
    End Sub
    ''' <summary>
    ''' SPB2 counterpart, using Checktext(6) and PuntenSpelerB(2).
    ''' </summary>
    Private Sub SPB2_TextChanged(sender As System.Object, e As System.EventArgs) Handles SPB2.TextChanged
        If PageLoaded = True Then
            PuntenSpelerB(2) = 0
        End If
        If SPB2.SelectionStart > 0 Then
            Pos = SPB2.SelectionStart
        End If
        Dim objgrafx As Graphics = SPB2.CreateGraphics
        Dim objsize As SizeF = objgrafx.MeasureString(SPB2.Text, SPB2.Font)
        objgrafx.Dispose()
        If objsize.Width > SPB2.Width + 35 * verhh Then
            If Checktext(6) <> "" Then
                SPB2.Text = Checktext(6)
                SPB2.SelectionStart = Pos - 1
            End If
        End If
        Checktext(6) = SPB2.Text
    End Sub
    ''' <summary>
    ''' SPB3 counterpart, using Checktext(7) and PuntenSpelerB(3).
    ''' </summary>
    Private Sub SPB3_TextChanged(sender As System.Object, e As System.EventArgs) Handles SPB3.TextChanged
        If PageLoaded = True Then
            PuntenSpelerB(3) = 0
        End If
        If SPB3.SelectionStart > 0 Then
            Pos = SPB3.SelectionStart
        End If
        Dim objgrafx As Graphics = SPB3.CreateGraphics
        Dim objsize As SizeF = objgrafx.MeasureString(SPB3.Text, SPB3.Font)
        objgrafx.Dispose()
        If objsize.Width > SPB3.Width + 35 * verhh Then
            If Checktext(7) <> "" Then
                SPB3.Text = Checktext(7)
                SPB3.SelectionStart = Pos - 1
            End If
        End If
        Checktext(7) = SPB3.Text
    End Sub
    ''' <summary>
    ''' SPB4 counterpart, using Checktext(8) and PuntenSpelerB(4).
    ''' </summary>
    Private Sub SPB4_TextChanged(sender As System.Object, e As System.EventArgs) Handles SPB4.TextChanged
        If PageLoaded = True Then
            PuntenSpelerB(4) = 0
        End If
        If SPB4.SelectionStart > 0 Then
            Pos = SPB4.SelectionStart
        End If
        Dim objgrafx As Graphics = SPB4.CreateGraphics
        Dim objsize As SizeF = objgrafx.MeasureString(SPB4.Text, SPB4.Font)
        objgrafx.Dispose()
        If objsize.Width > SPB4.Width + 35 * verhh Then
            If Checktext(8) <> "" Then
                SPB4.Text = Checktext(8)
                SPB4.SelectionStart = Pos - 1
            End If
        End If
        Checktext(8) = SPB4.Text
    End Sub
    ''' <summary>
    ''' The points reset happens before the forfait check, so it applies to forfait slots too.
    ''' Otherwise slot 1 is marked not ended and Wedstrijdblad is disabled until re-enabled
    ''' elsewhere. Timer1 is stopped while any of the four slot-1 fields is empty, and Shorttime is
    ''' called once all are filled.
    ''' </summary>
    Private Sub TSPST1_TextChanged(sender As System.Object, e As System.EventArgs) Handles TSPST1.TextChanged
        If PageLoaded = True Then
            PuntenSpelerA(1) = 0
        End If
        If ForfaitT(1) = True Or ForfaitB(1) = True Then
            Exit Sub
        End If
        W1.BackColor = Color.GhostWhite
        MatchEnded(1) = False
        Wedstrijdblad.BackColor = Color.DarkGreen
        Wedstrijdblad.Enabled = False
        If SPT1.Text = "" Or SPB1.Text = "" Or TSPST1.Text = "" Or TSPSB1.Text = "" Then
            t1tick = 0
            Timer1.Stop()
        Else
            Shorttime()
        End If
        If PageLoaded = True Then
            ' Both T1.dat and B1.dat are removed whichever side changed, so the slot's stored
            ' files never outlive an edit.
            If System.IO.File.Exists(iniDir & "T1.dat") Then
                fso.DeleteFile(iniDir & "T1.dat", True)
            End If
            If System.IO.File.Exists(iniDir & "B1.dat") Then
                fso.DeleteFile(iniDir & "B1.dat", True)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Slot 2 version of TSPST1_TextChanged, clearing T2.dat and B2.dat.
    ''' </summary>
    Private Sub TSPST2_TextChanged(sender As System.Object, e As System.EventArgs) Handles TSPST2.TextChanged
        If PageLoaded = True Then
            PuntenSpelerA(2) = 0
        End If
        If ForfaitT(2) = True Or ForfaitB(2) = True Then
            Exit Sub
        End If
        W2.BackColor = Color.GhostWhite
        MatchEnded(2) = False
        Wedstrijdblad.BackColor = Color.DarkGreen
        Wedstrijdblad.Enabled = False
        If SPT2.Text = "" Or SPB2.Text = "" Or TSPST2.Text = "" Or TSPSB2.Text = "" Then
            t1tick = 0
            Timer1.Stop()
        Else
            Shorttime()
        End If
        If PageLoaded = True Then
            If System.IO.File.Exists(iniDir & "T2.dat") Then
                fso.DeleteFile(iniDir & "T2.dat", True)
            End If
            If System.IO.File.Exists(iniDir & "B2.dat") Then
                fso.DeleteFile(iniDir & "B2.dat", True)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Slot 3 version of TSPST1_TextChanged, clearing T3.dat and B3.dat.
    ''' </summary>
    Private Sub TSPST3_TextChanged(sender As System.Object, e As System.EventArgs) Handles TSPST3.TextChanged
        If PageLoaded = True Then
            PuntenSpelerA(3) = 0
        End If
        If ForfaitT(3) = True Or ForfaitB(3) = True Then
            Exit Sub
        End If
        W3.BackColor = Color.GhostWhite
        MatchEnded(3) = False
        Wedstrijdblad.BackColor = Color.DarkGreen
        Wedstrijdblad.Enabled = False
        If SPT3.Text = "" Or SPB3.Text = "" Or TSPST3.Text = "" Or TSPSB3.Text = "" Then
            t1tick = 0
            Timer1.Stop()
        Else
            Shorttime()
        End If
        If PageLoaded = True Then
            If System.IO.File.Exists(iniDir & "T3.dat") Then
                fso.DeleteFile(iniDir & "T3.dat", True)
            End If
            If System.IO.File.Exists(iniDir & "B3.dat") Then
                fso.DeleteFile(iniDir & "B3.dat", True)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Slot 4 version of TSPST1_TextChanged, clearing T4.dat and B4.dat.
    ''' </summary>
    Private Sub TSPST4_TextChanged(sender As System.Object, e As System.EventArgs) Handles TSPST4.TextChanged
        If PageLoaded = True Then
            PuntenSpelerA(4) = 0
        End If
        If ForfaitT(4) = True Or ForfaitB(4) = True Then
            Exit Sub
        End If
        W4.BackColor = Color.GhostWhite
        MatchEnded(4) = False
        Wedstrijdblad.BackColor = Color.DarkGreen
        Wedstrijdblad.Enabled = False
        If SPT4.Text = "" Or SPB4.Text = "" Or TSPST4.Text = "" Or TSPSB4.Text = "" Then
            t1tick = 0
            Timer1.Stop()
        Else
            Shorttime()
        End If
        If PageLoaded = True Then
            If System.IO.File.Exists(iniDir & "T4.dat") Then
                fso.DeleteFile(iniDir & "T4.dat", True)
            End If
            If System.IO.File.Exists(iniDir & "B4.dat") Then
                fso.DeleteFile(iniDir & "B4.dat", True)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Visitor-side mirror of TSPST1_TextChanged. It resets PuntenSpelerB(1) and checks the same
    ''' four fields, so either score field reopens the slot.
    ''' </summary>
    Private Sub TSPSB1_TextChanged(sender As System.Object, e As System.EventArgs) Handles TSPSB1.TextChanged
        If PageLoaded = True Then
            PuntenSpelerB(1) = 0
        End If
        If ForfaitT(1) = True Or ForfaitB(1) = True Then
            Exit Sub
        End If
        W1.BackColor = Color.GhostWhite
        MatchEnded(1) = False
        Wedstrijdblad.BackColor = Color.DarkGreen
        Wedstrijdblad.Enabled = False
        If SPB1.Text = "" Or SPT1.Text = "" Or TSPST1.Text = "" Or TSPSB1.Text = "" Then
            t1tick = 0
            Timer1.Stop()
        Else
            Shorttime()
        End If
        If PageLoaded = True Then
            If System.IO.File.Exists(iniDir & "T1.dat") Then
                fso.DeleteFile(iniDir & "T1.dat", True)
            End If
            If System.IO.File.Exists(iniDir & "B1.dat") Then
                fso.DeleteFile(iniDir & "B1.dat", True)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Visitor-side mirror for slot 2.
    ''' </summary>
    Private Sub TSPSB2_TextChanged(sender As System.Object, e As System.EventArgs) Handles TSPSB2.TextChanged
        If PageLoaded = True Then
            PuntenSpelerB(2) = 0
        End If
        If ForfaitT(2) = True Or ForfaitB(2) = True Then
            Exit Sub
        End If
        W2.BackColor = Color.GhostWhite
        MatchEnded(2) = False
        Wedstrijdblad.BackColor = Color.DarkGreen
        Wedstrijdblad.Enabled = False
        If SPB2.Text = "" Or SPT2.Text = "" Or TSPST2.Text = "" Or TSPSB2.Text = "" Then
            t1tick = 0
            Timer1.Stop()
        Else
            Shorttime()
        End If
        If PageLoaded = True Then
            If System.IO.File.Exists(iniDir & "T2.dat") Then
                fso.DeleteFile(iniDir & "T2.dat", True)
            End If
            If System.IO.File.Exists(iniDir & "B2.dat") Then
                fso.DeleteFile(iniDir & "B2.dat", True)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Visitor-side mirror for slot 3.
    ''' </summary>
    Private Sub TSPSB3_TextChanged(sender As System.Object, e As System.EventArgs) Handles TSPSB3.TextChanged
        If PageLoaded = True Then
            PuntenSpelerB(3) = 0
        End If
        If ForfaitT(3) = True Or ForfaitB(3) = True Then
            Exit Sub
        End If
        W3.BackColor = Color.GhostWhite
        MatchEnded(3) = False
        Wedstrijdblad.BackColor = Color.DarkGreen
        Wedstrijdblad.Enabled = False
        If SPB3.Text = "" Or SPT3.Text = "" Or TSPST3.Text = "" Or TSPSB3.Text = "" Then
            t1tick = 0
            Timer1.Stop()
        Else
            Shorttime()
        End If
        If PageLoaded = True Then
            If System.IO.File.Exists(iniDir & "T3.dat") Then
                fso.DeleteFile(iniDir & "T3.dat", True)
            End If
            If System.IO.File.Exists(iniDir & "B3.dat") Then
                fso.DeleteFile(iniDir & "B3.dat", True)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Visitor-side mirror for slot 4.
    ''' </summary>
    Private Sub TSPSB4_TextChanged(sender As System.Object, e As System.EventArgs) Handles TSPSB4.TextChanged
        If PageLoaded = True Then
            PuntenSpelerB(4) = 0
        End If
        If ForfaitT(4) = True Or ForfaitB(4) = True Then
            Exit Sub
        End If
        W4.BackColor = Color.GhostWhite
        MatchEnded(4) = False
        Wedstrijdblad.BackColor = Color.DarkGreen
        Wedstrijdblad.Enabled = False
        If SPB4.Text = "" Or SPT4.Text = "" Or TSPST4.Text = "" Or TSPSB4.Text = "" Then
            t1tick = 0
            Timer1.Stop()
        Else
            Shorttime()
        End If
        If PageLoaded = True Then
            If System.IO.File.Exists(iniDir & "T4.dat") Then
                fso.DeleteFile(iniDir & "T4.dat", True)
            End If
            If System.IO.File.Exists(iniDir & "B4.dat") Then
                fso.DeleteFile(iniDir & "B4.dat", True)
            End If
        End If
    End Sub
    ''' <summary>
    ''' F5 releases leave every flag untouched. Any other key release clears the input-blocking
    ''' flags.
    ''' </summary>
    Private Sub Me_keyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.F5 Then
            Exit Sub
        End If
        Scorebord.NoInputAllowed = False
        BlockOpgaan = False
        BlockSelecteren = False
        BlockEnter = False
        BeginControlekeyPressed = False
        NulDown = False
        ForDown = False
        BlockEnterKey = False
        NulDown = False
        ForDown = False
        ' Each of these two flags absorbs one key release. When either is set, GetOut, BlockShift
        ' and both Tijdmeting flags keep their values for that release.
        If BlockKeyUp = True Or BlockFromDialogs = True Then
            BlockFromDialogs = False
            BlockKeyUp = False
            Exit Sub
        End If
        GetOut = False
        BlockShift = False
        Tijdmeting1 = False
        Tijdmeting2 = False
        ' BlockFromNullPoints absorbs one key release in the same way and suppresses it.
        If BlockFromNullPoints = True Then
            BlockFromNullPoints = False
            e.SuppressKeyPress = True
            Exit Sub
        End If
        ' NotOpenForm2 is likewise one-shot: the release that finds it set clears it and is
        ' suppressed.
        If NotOpenForm2 = True Then
            NotOpenForm2 = False
            e.SuppressKeyPress = True
            Select Case e.KeyCode
                Case = Keys.Enter
            End Select
        End If
    End Sub
End Class
