' Handles the dialog's confirm button by first clearing the main match form (Form2) and deleting
' per-match files left from an earlier session. It then compacts the three team-name boxes and,
' when server data was loaded, copies the fetched players into Form2 and checks that the selection
' is complete and correctly ordered. Next it checks the e-mail address and routes up to seven
' players per side into Form2's four numbered slots. Finally it writes several data files and
' closes the dialog. Any failed check shows a message through Dialog7, releases the repaint lock
' and returns before DialogResult is set, but the earlier reset of Form2 and the deleted files are
' not restored.
Imports System.IO
Partial Public Class Dialog18
    Inherits System.Windows.Forms.Form

    ' handels OkayButton.Click event
    Private Sub OkayButton_Click(sender As System.Object, e As System.EventArgs) Handles OkayButton.Click  ' Set the Form Result to OK

        ' Set by the visitor-side order checks below; the home side uses its own flag, declared
        ' inside the server-data block.
        Dim VerkeerdeVolgordeB As Boolean = False

        ' Freezes repainting during the many control changes that follow; every Exit Sub below and
        ' the normal end call LockWindowUpdate with zero to undo it.
        LockWindowUpdate(Me.Handle)

        ' Datum is emptied so that ValidateDate runs on a blank field; the same pair of calls is
        ' repeated after the server data is copied.
        Form2.Datum.Text = ""

        Form2.ValidateDate()

        ' Lets pending window messages run before the reset starts; the later DoEvents calls do
        ' the same between blocks.
        System.Windows.Forms.Application.DoEvents()

        ' make sure we start fresh when a new ploeg is selected in dialog1
        ' also delete som files that otherwise might "confuse" things
        Form2.Wedstrijdblad.BackColor = System.Drawing.Color.DarkGreen

        Form2.Wedstrijdblad.Enabled = False


        ' delete **.dat bestand
        Dim x As Integer = 1

        ' For each of the four matches this deletes the T and B files and the Wed file, and resets
        ' the forfait, opgaan, started and ended flags, so a new selection never inherits the
        ' state of a previous one.
        For x = 1 To 4
            If File.Exists(Form2.iniDir & "T" & x & ".dat") Then fso.DeleteFile(Form2.iniDir & "T" & x & ".dat", True)
            If File.Exists(Form2.iniDir & "B" & x & ".dat") Then fso.DeleteFile(Form2.iniDir & "B" & x & ".dat", True)
            Form2.ForfaitT(x) = False
            Form2.ForfaitB(x) = False

            Form2.OpgaanCheck(x) = False
            Form2.opgaan(x) = True

            Form2.MatchEnded(x) = False
            Form2.MatchStarted(x) = False
            Form2.RecoverWed = 0

            If File.Exists(Form2.iniDir & "Wed" & x & ".dat") Then
                File.Delete(Form2.iniDir & "Wed" & x & ".dat")
            End If

        Next

        If File.Exists(Form2.iniDir & "Spelers.dat") Then File.Delete(Form2.iniDir & "Spelers.dat")

        ' Clears every entry from index 0 up to and including 101 in both arrays.
        For i As Integer = 0 To 101
            Form2.PTM(i) = 0
            Form2.PBM(i) = 0
        Next

        Form2.SetDefaultColor()
        Form2.LThuisploeg.BackColor = Color.White
        Form2.LBezoekers.BackColor = Color.White

        Form2.UitslagAfgedrukt = False
        Form2.UitslagOpgeslagen = False
        Form2.UitslagVerzonden = False

        Form2.W1.Text = "Wedstrijd 1"
        Form2.W2.Text = "Wedstrijd 2"
        Form2.W3.Text = "Wedstrijd 3"
        Form2.W4.Text = "Wedstrijd 4"
        Form2.W1.BackColor = Color.GhostWhite
        Form2.W2.BackColor = Color.GhostWhite
        Form2.W3.BackColor = Color.GhostWhite
        Form2.W4.BackColor = Color.GhostWhite

        Form2.Wedstrijdblad.BackColor = Color.DarkGreen
        Form2.Wedstrijdblad.Enabled = False

        ' Points are reset per match here; MatchStarted is cleared a second time, which leaves it
        ' False.
        For i As Integer = 1 To 4
            Form2.PuntenSpelerA(i) = 0
            Form2.PuntenSpelerB(i) = 0
            Form2.MatchStarted(i) = False
        Next

        ' delete meldingen en de match files
        If File.Exists(Form2.iniDir & "Meldingen.dat") Then
            ' Removes the stored messages so that the new match starts without entries from the
            ' previous one.
            fso.DeleteFile(Form2.iniDir & "Meldingen.dat", True)
        End If

        If File.Exists(Form2.iniDir & "T1.dat") Then fso.DeleteFile(Form2.iniDir & "T1.dat", True)
        If File.Exists(Form2.iniDir & "B1.dat") Then fso.DeleteFile(Form2.iniDir & "B1.dat", True)


        If File.Exists(Form2.iniDir & "T2.dat") Then fso.DeleteFile(Form2.iniDir & "T2.dat", True)
        If File.Exists(Form2.iniDir & "B2.dat") Then fso.DeleteFile(Form2.iniDir & "B2.dat", True)


        If File.Exists(Form2.iniDir & "T3.dat") Then fso.DeleteFile(Form2.iniDir & "T3.dat", True)
        If File.Exists(Form2.iniDir & "B3.dat") Then fso.DeleteFile(Form2.iniDir & "B3.dat", True)

        If File.Exists(Form2.iniDir & "T4.dat") Then fso.DeleteFile(Form2.iniDir & "T4.dat", True)
        If File.Exists(Form2.iniDir & "B4.dat") Then fso.DeleteFile(Form2.iniDir & "B4.dat", True)

        Form2.W1.BackColor = Color.GhostWhite
        Form2.W2.BackColor = Color.GhostWhite
        Form2.W3.BackColor = Color.GhostWhite
        Form2.W4.BackColor = Color.GhostWhite

        ' delete all *.json that are not related to this match 

        Dim dir As New DirectoryInfo(Form2.iniDir)
        Dim files() As IO.FileInfo

        ' The *.Json pattern is matched without regard to case on Windows, so .json files are
        ' listed too.
        files = dir.GetFiles("*.Json")
        ' WedstrijdID must be set before the loop below, because that loop keeps only the file
        ' whose name equals this ID.
        Form2.WedstrijdID = NewWedstrijdID
        Application.DoEvents()
        Dim delFile As FileInfo
        For Each delFile In files
            ' Val reads leading digits from the name, e.g. "1234.json" gives 1234 and is kept when
            ' the ID is 1234, while "abc.json" gives 0 and is deleted unless the ID is 0; a delete
            ' that fails is silently skipped.
            If Val(Path.GetFileNameWithoutExtension(delFile.Name)) <> Form2.WedstrijdID Then
                Try
                    fso.DeleteFile(delFile.FullName, True)
                Catch ex As Exception

                End Try
            End If
        Next

        ' Two passes move later names up into an empty Ploeg2, e.g. "", "", "X" becomes "", "X",
        ' "" and then "X", "", "".
        For v As Integer = 1 To 2
            ' remove lege ploegen
            If Ploeg2.Text = "" Then
                Ploeg2.Text = Ploeg3.Text
                Ploeg3.Text = Ploeg4.Text
                Ploeg4.Text = ""
            End If
        Next

        ' remove lege ploegen
        ' laatste lijn zou onnozel zijn
        Application.DoEvents()
        ' Closes a remaining gap in the middle, e.g. "A", "", "B" becomes "A", "B", "".
        If Ploeg3.Text = "" Then
            Ploeg3.Text = Ploeg4.Text
            Ploeg4.Text = ""
        End If

        Application.DoEvents()


        Try
            ' Saves the three names, one per line, in LocalMap rather than iniDir; a write error
            ' is ignored and processing continues.
            Using sw As New StreamWriter(Form2.LocalMap & "LaatstePloegen.dat")

                sw.WriteLine(Ploeg2.Text)
                sw.WriteLine(Ploeg3.Text)
                sw.WriteLine(Ploeg4.Text)


            End Using
        Catch ex As Exception

        End Try

        ' Everything from here to the matching End If runs only when the server data was loaded;
        ' without it the method skips every player check and goes straight to the file and e-mail
        ' steps.
        If DataFromServerOkay Then
            ' set all opposits1
            Form2.ThuisPloegSpelers(0) = Comp
            Form2.UitPloegSpelers(0) = Comp

            ' A player whose value is 255 or more is not copied, so Form2's entries for that index
            ' keep whatever they held before.
            For d As Integer = 1 To 7
                ' to hide an ploeg with all players with TSP = 255    vanaf versie v81


                If Val(TSPA(d)) < 255 Then

                    Form2.ThuisPloegSpelersTSP(d) = CByte(Val(TSPA(d)))
                    Form2.ThuisPloegSpelersID(d) = ThuisSpelerID(d)
                    Form2.ThuisPloegSpelers(d) = PloegA(d)

                End If

                If Val(TSPB(d)) < 255 Then
                    Form2.UitPloegSpelersTSP(d) = CByte(Val(TSPB(d)))
                    Form2.UitPloegSpelersID(d) = UitspelerID(d)
                    Form2.UitPloegSpelers(d) = PloegB(d)
                End If


            Next

            ' Copies six minimum values, indexes 0 to 5; CByte throws if a value lies outside 0 to
            ' 255.
            For p As Integer = 0 To 5
                Form2.MinimimumTSPA(p) = CByte(MinTSPT(p))
                Form2.MinimimumTSPB(p) = CByte(MinTSPB(p))
            Next

            Form2.Datum.Text = ""

            Form2.ValidateDate()

            ' exit if no valid stand was retrieved
            If Opgehaald = False Then

                LockWindowUpdate(CType(0, IntPtr))

                ' Dialog7 is used as a message box: set the text, show it modally, then dispose
                ' it.
                Dialog7.Label1.Text = "Geen gegevens opgehaald"
                Dialog7.TopMost = True
                Dialog7.ShowDialog()
                Dialog7.Dispose()

                WeekNummer.Select()
                Exit Sub

            End If


            ' DataFromServerOkay is already True inside this block, so the test reduces to either
            ' team being incomplete.
            If DataFromServerOkay = True And (TPloegOkay = False Or BPloegOkay = False) Then

                LockWindowUpdate(CType(0, IntPtr))

                Dialog7.Label1.Text = "De selectie van de spelers is niet volledig"
                Dialog7.TopMost = True
                Dialog7.ShowDialog()
                Dialog7.Dispose()

                Exit Sub

            End If


            ' Cleared before CheckKVA and CheckKVAB run so that the test below sees only what
            ' those two calls set.
            WrongPoints = False

            If Comp = "KVA" And TPloegOkay Then

                ' for division A the and handicap must always be <= the max and handicap for the other ploegen in the competition
                CheckKVA()
                CheckKVAB()


            End If

            If WrongPoints = True Then
                LockWindowUpdate(CType(0, IntPtr))
                Exit Sub
            End If

            ' check if the sequence of spelers T in reglementair
            Dim VerkeerdeVolgorde As Boolean = False

            If DataFromServerOkay = True Then

                ' Compares neighbouring entries 0 to 4, so any drop fails the order, e.g. 0, 10,
                ' 12, 11, 15 fails at 12 > 11.
                For TS As Integer = 1 To 4
                    If CheckTSPT(TS - 1) > CheckTSPT(TS) Then
                        VerkeerdeVolgorde = True
                    End If
                Next

                ' check if the sequence of spelers NT in reglementair

                Dim npuntenT(7) As Byte

                ' Index 0 is unused; empty text gives 0, and text above 255 or below 0 makes CByte
                ' throw.
                npuntenT(1) = CByte(Val(PuT1.Text))
                npuntenT(2) = CByte(Val(PuT2.Text))
                npuntenT(3) = CByte(Val(PuT3.Text))
                npuntenT(4) = CByte(Val(PuT4.Text))
                npuntenT(5) = CByte(Val(PuT5.Text))
                npuntenT(6) = CByte(Val(PuT6.Text))
                npuntenT(7) = CByte(Val(PuT7.Text))

                ' When pt(t) is k, with k from 1 to 4, npuntenT(t) goes into CheckNTSPT(k); a
                ' later t with the same k overwrites it, and other values of pt(t) are ignored.
                For t As Integer = 1 To 7

                    If pt(t) = 1 Then CheckNTSPT(1) = npuntenT(t)
                    If pt(t) = 2 Then CheckNTSPT(2) = npuntenT(t)
                    If pt(t) = 3 Then CheckNTSPT(3) = npuntenT(t)
                    If pt(t) = 4 Then CheckNTSPT(4) = npuntenT(t)

                Next

                ' CheckNTSPT(0) is not written in this method, so the first comparison uses
                ' whatever value it already holds.
                For TS As Integer = 1 To 4
                    If CheckNTSPT(TS - 1) > CheckNTSPT(TS) Then
                        VerkeerdeVolgorde = True
                    End If
                Next

                Application.DoEvents()

                ' The home warning does not return yet; the exit is deferred until after the
                ' visitor check, so both warnings can appear in one click.
                If VerkeerdeVolgorde Then
                    LockWindowUpdate(CType(0, IntPtr))

                    ' set colors
                    Dialog7.BackColor = Color.Black
                    Dialog7.Label1.BackColor = Color.Yellow
                    Dialog7.Kader = True

                    With Dialog7
                        ' Widens the message box by 30 percent, e.g. 400 pixels becomes 520, to
                        ' fit the longer text.
                        .Width = CInt(.Width * 1.3)
                    End With

                    Dialog7.Label1.Text = "Volgorde van de thuisploeg is niet reglementair"
                    Dialog7.TopMost = True
                    Dialog7.ShowDialog()
                    Dialog7.Dispose()

                End If

            End If


            ' The visitor side is checked in the same two steps as the home side: first CheckTSPB,
            ' then values rebuilt from the PuB fields.
            For Ts2 As Integer = 1 To 4
                If CheckTSPB(Ts2 - 1) > CheckTSPB(Ts2) Then
                    VerkeerdeVolgordeB = True
                End If
            Next

            ' As on the home side, index 0 is unused and CByte throws for text outside 0 to 255.
            Dim npuntenB(7) As Byte

            npuntenB(1) = CByte(Val(PuB1.Text))
            npuntenB(2) = CByte(Val(PuB2.Text))
            npuntenB(3) = CByte(Val(PuB3.Text))
            npuntenB(4) = CByte(Val(PuB4.Text))
            npuntenB(5) = CByte(Val(PuB5.Text))
            npuntenB(6) = CByte(Val(PuB6.Text))
            npuntenB(7) = CByte(Val(PuB7.Text))

            ' When pb(b) is k, with k from 1 to 4, npuntenB(b) goes into CheckNTSPB(k); a later b
            ' with the same k overwrites it.
            For b As Integer = 1 To 7

                If pb(b) = 1 Then CheckNTSPB(1) = npuntenB(b)
                If pb(b) = 2 Then CheckNTSPB(2) = npuntenB(b)
                If pb(b) = 3 Then CheckNTSPB(3) = npuntenB(b)
                If pb(b) = 4 Then CheckNTSPB(4) = npuntenB(b)

            Next

            For Ts2 As Integer = 1 To 4
                If CheckNTSPB(Ts2 - 1) > CheckNTSPB(Ts2) Then
                    VerkeerdeVolgordeB = True
                End If
            Next

            Application.DoEvents()

            If VerkeerdeVolgordeB Then
                LockWindowUpdate(CType(0, IntPtr))

                ' set colors
                Dialog7.BackColor = Color.Black
                Dialog7.Label1.BackColor = Color.Yellow
                Dialog7.Kader = True


                With Dialog7
                    .Width = CInt(.Width * 1.3)
                End With


                Dialog7.Label1.Text = "Volgorde van de bezoekers is niet reglementair"
                Dialog7.TopMost = True
                Dialog7.ShowDialog()
                Dialog7.Dispose()

                ' A visitor order error returns here, even when the home warning has already been
                ' shown.
                Exit Sub
            End If


            ' The home order error returns only now; the repaint lock was already released when
            ' its warning was shown.
            If VerkeerdeVolgorde = True Then Exit Sub

            ' Set only when every server-data check above has passed.
            Form2.NieuweWedstrijd = True

            Application.DoEvents()

        End If


        ' patch sonst 
        Try
            ' Removes the date file and the two control files; any error is swallowed by the bare
            ' Catch.
            If System.IO.File.Exists(Form2.iniDir & "Wedstrijddatum") Then fso.DeleteFile(Form2.iniDir & "Wedstrijddatum", True)
            If System.IO.File.Exists(Form2.AangepastControleFile) Then fso.DeleteFile(Form2.AangepastControleFile, True)
            If System.IO.File.Exists(Form2.GespeeldeWedstrijdenBestand) Then fso.DeleteFile(Form2.GespeeldeWedstrijdenBestand, True)
        Catch
        End Try


        Try
            ' Rewrites the date file with the current text of Datum; a failure is shown to the
            ' user but does not stop the method.
            Using sw As New System.IO.StreamWriter(Form2.iniDir & "Wedstrijddatum")

                sw.Write(Form2.Datum.Text)
            End Using
            Application.DoEvents()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        If System.IO.File.Exists(KapEmailfile) Then fso.DeleteFile(KapEmailfile, True)
        Application.DoEvents()

        ' check email adress form

        If Not Email.Text = "" Then

            ' Only a non-empty address is checked; an empty one skips both the check and the
            ' write, so an existing Email.dat is left in place.
            If Not EmailAddressCheck(Email.Text) Then
                LockWindowUpdate(CType(0, IntPtr))
                Dialog7.Width = 500
                Dialog7.Kader = True
                Dialog7.BackColor = Color.Black
                Dialog7.Label1.BackColor = Color.White
                Dialog7.Label1.Text = "Ongeldig E-mail adres"
                Dialog7.ShowDialog()
                Dialog7.Dispose()
                Exit Sub

            Else

                ' No Try here, so a write error escapes the handler.
                Using sw As New StreamWriter(Form2.iniDir & "Email.dat")
                    sw.Write(Email.Text)
                End Using

            End If
        End If


        ' delete remove srted order
        Form2.SPT1.Text = ""
        ' Clearing all sixteen slot fields first ensures that a slot no player maps to ends up
        ' blank instead of keeping an old name.
        Form2.SPT2.Text = ""
        Form2.SPT3.Text = ""
        Form2.SPT4.Text = ""

        Form2.SPB1.Text = ""
        Form2.SPB2.Text = ""
        Form2.SPB3.Text = ""
        Form2.SPB4.Text = ""

        Form2.TSPST1.Text = ""
        Form2.TSPST2.Text = ""
        Form2.TSPST3.Text = ""
        Form2.TSPST4.Text = ""

        Form2.TSPSB1.Text = ""
        Form2.TSPSB2.Text = ""
        Form2.TSPSB3.Text = ""
        Form2.TSPSB4.Text = ""


        '******** new code added in versie v8.00

        ' now transfer the selected lists to the form  Wedstrijdblad

        DialogResult = System.Windows.Forms.DialogResult.OK

        ' Setting DialogResult before this point marks the result as OK; no Exit Sub follows, so
        ' from here on the method runs to the close.
        Form2.Lokaal.Text = Lokaal
        Form2.Week.Text = Week

        ' ******    round 3 

        If Competitie.Text = "" Then Competitie.Text = "Afdeling"

        ' Competitie defaults to "Afdeling" when empty, so LAfdeling always gets some text.
        Form2.LAfdeling.Text = Competitie.Text
        Form2.Afdeling.Text = Week_Poule.Text


        ' The position in PlT1 routes home player 1's name and points into slot 1 to 4, e.g. "2"
        ' fills SPT2 and TSPST2; any other value leaves the player out, and a later player with
        ' the same position overwrites an earlier one.
        Select Case Val(PlT1.Text)
            Case 1
                Form2.SPT1.Text = Ts1.Text
                Form2.TSPST1.Text = PuT1.Text
            Case 2
                Form2.SPT2.Text = Ts1.Text
                Form2.TSPST2.Text = PuT1.Text
            Case 3
                Form2.SPT3.Text = Ts1.Text
                Form2.TSPST3.Text = PuT1.Text
            Case 4
                Form2.SPT4.Text = Ts1.Text
                Form2.TSPST4.Text = PuT1.Text
        End Select


        Select Case Val(PlT2.Text)
            Case 1
                Form2.SPT1.Text = Ts2.Text
                Form2.TSPST1.Text = PuT2.Text
            Case 2
                Form2.SPT2.Text = Ts2.Text
                Form2.TSPST2.Text = PuT2.Text
            Case 3
                Form2.SPT3.Text = Ts2.Text
                Form2.TSPST3.Text = PuT2.Text
            Case 4
                Form2.SPT4.Text = Ts2.Text
                Form2.TSPST4.Text = PuT2.Text
        End Select

        Select Case Val(PlT3.Text)
            Case 1
                Form2.SPT1.Text = Ts3.Text
                Form2.TSPST1.Text = PuT3.Text
            Case 2
                Form2.SPT2.Text = Ts3.Text
                Form2.TSPST2.Text = PuT3.Text
            Case 3
                Form2.SPT3.Text = Ts3.Text
                Form2.TSPST3.Text = PuT3.Text
            Case 4
                Form2.SPT4.Text = Ts3.Text
                Form2.TSPST4.Text = PuT3.Text
        End Select

        Select Case Val(PlT4.Text)
            Case 1
                Form2.SPT1.Text = Ts4.Text
                Form2.TSPST1.Text = PuT4.Text
            Case 2
                Form2.SPT2.Text = Ts4.Text
                Form2.TSPST2.Text = PuT4.Text
            Case 3
                Form2.SPT3.Text = Ts4.Text
                Form2.TSPST3.Text = PuT4.Text
            Case 4
                Form2.SPT4.Text = Ts4.Text
                Form2.TSPST4.Text = PuT4.Text
        End Select


        Select Case Val(PlT5.Text)
            Case 1
                Form2.SPT1.Text = Ts5.Text
                Form2.TSPST1.Text = PuT5.Text
            Case 2
                Form2.SPT2.Text = Ts5.Text
                Form2.TSPST2.Text = PuT5.Text
            Case 3
                Form2.SPT3.Text = Ts5.Text
                Form2.TSPST3.Text = PuT5.Text
            Case 4
                Form2.SPT4.Text = Ts5.Text
                Form2.TSPST4.Text = PuT5.Text
        End Select

        Select Case Val(PlT6.Text)
            Case 1
                Form2.SPT1.Text = Ts6.Text
                Form2.TSPST1.Text = PuT6.Text
            Case 2
                Form2.SPT2.Text = Ts6.Text
                Form2.TSPST2.Text = PuT6.Text
            Case 3
                Form2.SPT3.Text = Ts6.Text
                Form2.TSPST3.Text = PuT6.Text
            Case 4
                Form2.SPT4.Text = Ts6.Text
                Form2.TSPST4.Text = PuT6.Text
        End Select

        Select Case Val(PlT7.Text)
            Case 1
                Form2.SPT1.Text = Ts7.Text
                Form2.TSPST1.Text = PuT7.Text
            Case 2
                Form2.SPT2.Text = Ts7.Text
                Form2.TSPST2.Text = PuT7.Text
            Case 3
                Form2.SPT3.Text = Ts7.Text
                Form2.TSPST3.Text = PuT7.Text
            Case 4
                Form2.SPT4.Text = Ts7.Text
                Form2.TSPST4.Text = PuT7.Text
        End Select


        ' ******    round 4    *******

        Select Case Val(PlB1.Text)

            ' Visitor players 1 to 7 are routed into the SPB and TSPSB slots by PlB, in the same
            ' way as on the home side.
            Case 1
                Form2.SPB1.Text = Tb1.Text
                Form2.TSPSB1.Text = PuB1.Text
            Case 2
                Form2.SPB2.Text = Tb1.Text
                Form2.TSPSB2.Text = PuB1.Text
            Case 3
                Form2.SPB3.Text = Tb1.Text
                Form2.TSPSB3.Text = PuB1.Text
            Case 4
                Form2.SPB4.Text = Tb1.Text
                Form2.TSPSB4.Text = PuB1.Text
        End Select

        Select Case Val(PlB2.Text)
            Case 1
                Form2.SPB1.Text = Tb2.Text
                Form2.TSPSB1.Text = PuB2.Text
            Case 2
                Form2.SPB2.Text = Tb2.Text
                Form2.TSPSB2.Text = PuB2.Text
            Case 3
                Form2.SPB3.Text = Tb2.Text
                Form2.TSPSB3.Text = PuB2.Text
            Case 4
                Form2.SPB4.Text = Tb2.Text
                Form2.TSPSB4.Text = PuB2.Text
        End Select

        Select Case Val(PlB3.Text)
            Case 1
                Form2.SPB1.Text = Tb3.Text
                Form2.TSPSB1.Text = PuB3.Text
            Case 2
                Form2.SPB2.Text = Tb3.Text
                Form2.TSPSB2.Text = PuB3.Text
            Case 3
                Form2.SPB3.Text = Tb3.Text
                Form2.TSPSB3.Text = PuB3.Text
            Case 4
                Form2.SPB4.Text = Tb3.Text
                Form2.TSPSB4.Text = PuB3.Text
        End Select

        Select Case Val(PlB4.Text)
            Case 1
                Form2.SPB1.Text = Tb4.Text
                Form2.TSPSB1.Text = PuB4.Text
            Case 2
                Form2.SPB2.Text = Tb4.Text
                Form2.TSPSB2.Text = PuB4.Text
            Case 3
                Form2.SPB3.Text = Tb4.Text
                Form2.TSPSB3.Text = PuB4.Text
            Case 4
                Form2.SPB4.Text = Tb4.Text
                Form2.TSPSB4.Text = PuB4.Text
        End Select

        Select Case Val(PlB5.Text)
            Case 1
                Form2.SPB1.Text = Tb5.Text
                Form2.TSPSB1.Text = PuB5.Text
            Case 2
                Form2.SPB2.Text = Tb5.Text
                Form2.TSPSB2.Text = PuB5.Text
            Case 3
                Form2.SPB3.Text = Tb5.Text
                Form2.TSPSB3.Text = PuB5.Text
            Case 4
                Form2.SPB4.Text = Tb5.Text
                Form2.TSPSB4.Text = PuB5.Text
        End Select

        Select Case Val(PlB6.Text)
            Case 1
                Form2.SPB1.Text = Tb6.Text
                Form2.TSPSB1.Text = PuB6.Text
            Case 2
                Form2.SPB2.Text = Tb6.Text
                Form2.TSPSB2.Text = PuB6.Text
            Case 3
                Form2.SPB3.Text = Tb6.Text
                Form2.TSPSB3.Text = PuB6.Text
            Case 4
                Form2.SPB4.Text = Tb6.Text
                Form2.TSPSB4.Text = PuB6.Text
        End Select


        Select Case Val(PlB7.Text)
            Case 1
                Form2.SPB1.Text = Tb7.Text
                Form2.TSPSB1.Text = PuB7.Text
            Case 2
                Form2.SPB2.Text = Tb7.Text
                Form2.TSPSB2.Text = PuB7.Text
            Case 3
                Form2.SPB3.Text = Tb7.Text
                Form2.TSPSB3.Text = PuB7.Text
            Case 4
                Form2.SPB4.Text = Tb7.Text
                Form2.TSPSB4.Text = PuB7.Text
        End Select


        ' store the chosen rotation in the form Wedstrijdblad

        Dim ThuisSpelersT(4) As String
        Dim UitSpelersT(4) As String

        ' Built from the slot fields after routing, so index k holds the player in position k, or
        ' "" when none was chosen.
        ThuisSpelersT(1) = Form2.SPT1.Text
        ThuisSpelersT(2) = Form2.SPT2.Text
        ThuisSpelersT(3) = Form2.SPT3.Text
        ThuisSpelersT(4) = Form2.SPT4.Text

        UitSpelersT(1) = Form2.SPB1.Text
        UitSpelersT(2) = Form2.SPB2.Text
        UitSpelersT(3) = Form2.SPB3.Text
        UitSpelersT(4) = Form2.SPB4.Text

        ' opgaan is set False here, but the loop near the end sets it back to True, so True is its
        ' final value.
        For TSB As Integer = 1 To 4
            Form2.ThuisSpelersSel(TSB) = ThuisSpelersT(TSB)
            Form2.UitSpelersSel(TSB) = UitSpelersT(TSB)
            Form2.opgaan(TSB) = False

            Form2.ForfaitT(TSB) = False
            Form2.ForfaitB(TSB) = False
        Next

        ' set all visibele false
        Form2.T1.Visible = False
        ' Hides the per-slot controls of both sides until they are shown again elsewhere.
        Form2.T2.Visible = False
        Form2.T3.Visible = False
        Form2.T4.Visible = False
        Form2.B1.Visible = False
        Form2.B2.Visible = False
        Form2.B3.Visible = False
        Form2.B4.Visible = False

        ' reset color
        Form2.SPT1.BackColor = Color.GhostWhite
        ' Restores the default colour of all eight slot fields.
        Form2.SPT2.BackColor = Color.GhostWhite
        Form2.SPT3.BackColor = Color.GhostWhite
        Form2.SPT4.BackColor = Color.GhostWhite

        Form2.SPB1.BackColor = Color.GhostWhite
        Form2.SPB2.BackColor = Color.GhostWhite
        Form2.SPB3.BackColor = Color.GhostWhite
        Form2.SPB4.BackColor = Color.GhostWhite


        ' store playerID

        Form2.ThuisSpelersSelTSP(1) = CByte(Val(Form2.TSPST1.Text))
        ' Converts the routed slot values to bytes; an empty slot gives 0.
        Form2.ThuisSpelersSelTSP(2) = CByte(Val(Form2.TSPST2.Text))
        Form2.ThuisSpelersSelTSP(3) = CByte(Val(Form2.TSPST3.Text))
        Form2.ThuisSpelersSelTSP(4) = CByte(Val(Form2.TSPST4.Text))
        Form2.UitSpelersSelTSP(1) = CByte(Val(Form2.TSPSB1.Text))
        Form2.UitSpelersSelTSP(2) = CByte(Val(Form2.TSPSB2.Text))
        Form2.UitSpelersSelTSP(3) = CByte(Val(Form2.TSPSB3.Text))
        Form2.UitSpelersSelTSP(4) = CByte(Val(Form2.TSPSB4.Text))

        ' Unlike the copy loop above, this one copies all seven IDs, including players whose value
        ' is 255 or more.
        For ID As Integer = 1 To 7
            Form2.ThuisPloegSpelersID(ID) = ThuisSpelerID(ID)
            Form2.UitPloegSpelersID(ID) = UitspelerID(ID)
        Next

        ' need to be searched in thuisploeg PlT2.Text en bezoekerploeg

        For Ts As Integer = 1 To 4

            ' Each selected name is looked up by exact text among the seven players; if the name
            ' appears twice the last match wins, and if none matches the slot's previous ID is
            ' kept.
            For Uit As Integer = 1 To 7

                ' find the the ID's of the spelers in the thuisploeg and uitploeg
                If ThuisSpelersT(Ts) = PloegA(Uit) Then
                    Form2.SpelersThuisID(Ts) = ThuisSpelerID(Uit)
                End If
            Next

            For Uit As Integer = 1 To 7
                If UitSpelersT(Ts) = PloegB(Uit) Then
                    Form2.SpelersUitID(Ts) = UitspelerID(Uit)
                End If
            Next
        Next

        ' all data okay -> save the ploegSelectie in a ini bestand
        Using sw As New StreamWriter(Form2.iniDir & "SpelersData.dat")
            ' Writes three lines per player (name, value or a blank line when the value is 255 or
            ' more, ID), seven home players followed by seven visitors, 42 lines in all.
            For iii As Integer = 1 To 7
                sw.WriteLine(PloegA(iii))
                If TSPA(iii) < 255 Then
                    sw.WriteLine(TSPA(iii))
                Else
                    sw.WriteLine()
                End If
                sw.WriteLine(ThuisSpelerID(iii))

            Next iii

            For iv As Integer = 1 To 7
                sw.WriteLine(PloegB(iv))
                If TSPB(iv) < 255 Then
                    sw.WriteLine(TSPB(iv))
                Else
                    sw.WriteLine()
                End If

                sw.WriteLine(UitspelerID(iv))

            Next iv
        End Using
        Application.DoEvents()

        ' Every value after the first is prefixed with a line break, so the file has no trailing
        ' newline: 3 header lines plus 4 lines for each of the 8 slots, 35 lines in total.
        Using sw As New StreamWriter(Form2.iniDir & "IdNummer.dat")

            sw.Write(Form2.WedstrijdID)
            sw.Write(vbCrLf & Form2.ThuisPloegID)
            sw.Write(vbCrLf & Form2.UitPloegID)

            For xx As Integer = 1 To 4
                sw.Write(vbCrLf & Form2.ThuisSpelersSel(xx))
                ' Only minimum indexes 1 to 4 are written; indexes 0 and 5 are left out.
                sw.Write(vbCrLf & Form2.MinimimumTSPA(xx))
                sw.Write(vbCrLf & Form2.ThuisSpelersSelTSP(xx))
                sw.Write(vbCrLf & Form2.SpelersThuisID(xx))
            Next xx

            For xy As Integer = 1 To 4
                sw.Write(vbCrLf & Form2.UitSpelersSel(xy))
                sw.Write(vbCrLf & Form2.MinimimumTSPB(xy))
                sw.Write(vbCrLf & Form2.UitSpelersSelTSP(xy))
                sw.Write(vbCrLf & Form2.SpelersUitID(xy))
            Next

        End Using
        Application.DoEvents()

        ' patch for summer as the first allowed date is the starting date !!
        Dim Dt As DateTime = DateTime.Now()
        Dim Mnd As Byte = CByte(Dt.Hour)

        ' Date drops the time part, but ToString still formats it with a midnight time, following
        ' the current culture's format.
        Datum = Ndate.Date.ToString

        ' The team names must be copied before the control file below, which reads them from
        ' Form2.
        Form2.Thuisploeg.Text = Thuisploeg.Text
        Form2.Bezoekers.Text = Bezoekers.Text

        ' add the starting lineup of the players from the confirmation screen
        Try
            ' Nineteen lines: week, the two team names, four home names, four visitor names, four
            ' home values and four visitor values; write errors are ignored.
            Using sw As New System.IO.StreamWriter(Form2.AangepastControleFile)
                sw.WriteLine(Form2.Week.Text)
                sw.WriteLine(Form2.Thuisploeg.Text)
                sw.WriteLine(Form2.Bezoekers.Text)

                sw.WriteLine(Form2.SPT1.Text)
                sw.WriteLine(Form2.SPT2.Text)
                sw.WriteLine(Form2.SPT3.Text)
                sw.WriteLine(Form2.SPT4.Text)
                sw.WriteLine(Form2.SPB1.Text)
                sw.WriteLine(Form2.SPB2.Text)
                sw.WriteLine(Form2.SPB3.Text)
                sw.WriteLine(Form2.SPB4.Text)

                sw.WriteLine(Form2.TSPST1.Text)
                sw.WriteLine(Form2.TSPST2.Text)
                sw.WriteLine(Form2.TSPST3.Text)
                sw.WriteLine(Form2.TSPST4.Text)
                sw.WriteLine(Form2.TSPSB1.Text)
                sw.WriteLine(Form2.TSPSB2.Text)
                sw.WriteLine(Form2.TSPSB3.Text)
                sw.WriteLine(Form2.TSPSB4.Text)
            End Using
        Catch ex As Exception

        End Try

        ' delete bestand Lijst van gespeelde Wedstrijden , zodat een oude fout resulataat niet opnieuw wordt toegewezen
        If File.Exists(Form2.GespeeldeWedstrijdenBestand) Then
            ' The file was already deleted near the start of the method, so this usually finds
            ' nothing; any error is swallowed.
            Try
                fso.DeleteFile(Form2.GespeeldeWedstrijdenBestand, True)
            Catch ex As Exception
            End Try
        End If


        ' force all opgaan = true
        For o As Integer = 1 To 4
            ' Final state for all four matches after the False set earlier.
            Form2.opgaan(o) = True
        Next

        ' reset some fields
        Try
            ' File names on Windows compare without regard to case, so the lowercase check finds
            ' the Wed files that are then deleted.
            If File.Exists(Form2.iniDir & "wed1.dat") Then
                fso.DeleteFile(Form2.iniDir & "Wed1.dat", True)
            End If

            If File.Exists(Form2.iniDir & "wed2.dat") Then
                fso.DeleteFile(Form2.iniDir & "Wed2.dat", True)
            End If

            If File.Exists(Form2.iniDir & "wed3.dat") Then
                fso.DeleteFile(Form2.iniDir & "Wed3.dat", True)
            End If

            If File.Exists(Form2.iniDir & "wed4.dat") Then
                fso.DeleteFile(Form2.iniDir & "Wed4.dat", True)
            End If

        Catch ex As Exception

        End Try


        ' Aims the cursor below the home-team label, e.g. a label at X 100 with Width 80, Bottom
        ' 60 and Height 20 gives the point (140, 100).
        SetCursorPos(CInt(Form2.LThuisploeg.Location.X + Form2.LThuisploeg.Width / 2),
            Form2.LThuisploeg.Bounds.Bottom + Form2.LThuisploeg.Height * 2)

        ' Repainting is re-enabled before the dialog closes so that Form2 can draw its new
        ' content.
        LockWindowUpdate(CType(0, IntPtr))

        ' The dialog is closed first, and Form2 is then brought to the front to show the prepared
        ' match sheet.
        Me.Close()
        Form2.BringToFront()

        Exit Sub

    End Sub

End Class
