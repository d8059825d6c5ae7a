' Builds the on-screen score sheet for four matches. It reads header and player lines from
' Spelers.dat, then the per-turn points of each match from Wed1.dat to Wed4.dat in Form2.iniDir,
' and shows them as grids of labels: turns 1 to 50 go on Panel1 and turns 51 to 100 on Panel2.
' Openform runs three phases in a fixed order: it resets the W arrays to 255, fills them from the
' files, then reads them back while it creates the label columns, where the first 255 ends each
' column's figures. Each column is placed against the right edge of the column before it, so
' changing one width moves every later column. Window drawing stays locked with LockWindowUpdate
' for the whole build and is released only after MakeFile runs and pb1, pb2 and the buttons are
' placed.
Imports System.Runtime.InteropServices
Imports System
Imports WinSCP
Imports System.IO
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Serialization
Imports System.Management
Imports System.Printing
Partial Public Class Form3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Does the whole build in one pass on the UI thread. Each call creates new Label objects for
    ''' every grid cell and adds them to Panel1 and Panel2.
    ''' </summary>
    Sub Openform()
        BlockActivation = True
        ' Setting both cultures here affects every number-to-text and text-to-number conversion
        ' below, such as IsNumeric on file lines and the numbers assigned to label Text.
        Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("nl-BE")
        Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("nl-BE")

        ' Moves the mouse pointer to the point at half of Scorebord.ResH and half of
        ' Scorebord.ResV.
        Cursor.Position = New Point(Scorebord.ResH / 2, Scorebord.ResV / 2)
        ' LockWindowUpdate stops the window from redrawing while the many labels below are added
        ' and moved. The matching LockWindowUpdate(0) at the end of the method turns redrawing
        ' back on, so any early exit in between would leave the window frozen.
        LockWindowUpdate(Handle)

        ' Scales Button2 by Scorebord.Verhh. For example, a factor of 1.5 turns a 100 by 40 button
        ' with an 8 pt font into 150 by 60 with a 12 pt font. Button4 then copies the scaled size
        ' and font, so Button2 must be scaled first.
        Button2.Width *= Scorebord.Verhh
        Button2.Height *= Scorebord.Verhh
        Button2.Font = New Font(Button2.Font.Name, Button2.Font.Size * Scorebord.Verhh)
        Button4.Width = Button2.Width
        Button4.Height = Button2.Height
        Button4.Font = Button2.Font
        Gordijn.Visible = False
        Button4.Text = "Naar" & vbNewLine & "samenvatting"
        Button2.Text = "Terug naar" & vbNewLine & "beginpagina"

        Panel1.Visible = True
        Panel2.Visible = True

        Zwart.SendToBack()
        Zwart2.SendToBack()

        ' TempDir and Form2.iniDir point to the same folder, so each Wed file opened through
        ' either name is the same file.
        TempDir = Form2.iniDir

        ' Slots 0 to 101 of all eight turn arrays start at 255, which the code uses as the "no
        ' value" marker. A match that is forfeited, or whose file is missing, keeps 255 in every
        ' slot, and its point columns then stay empty.
        For Slot = 0 To 101
            W1A(Slot) = 255
            W2A(Slot) = 255
            W3A(Slot) = 255
            W4A(Slot) = 255
            W1B(Slot) = 255
            W2B(Slot) = 255
            W3B(Slot) = 255
            W4B(Slot) = 255
        Next

        ' Spelers.dat holds one value per line: a "V6" tag, venue, week, a line compared with
        ' "KVA", the division value, the home team, the visiting team, and then a name and TSP
        ' line for each of the eight players. It is read only when the first line is exactly "V6";
        ' otherwise the labels keep their current text.
        If File.Exists(TempDir & "Spelers.dat") Then
            Dim Wed0 As StreamReader
            Wed0 = New StreamReader(TempDir & "Spelers.dat")
            If Wed0.ReadLine = "V6" Then
                Lokaal.Text = "Lokaal: " & Wed0.ReadLine
                Week.Text = "Week: " & Wed0.ReadLine
                ' The compare uses UCase, so "kva" and "Kva" also match. The next line is read in
                ' either branch; only its prefix changes.
                If UCase(Wed0.ReadLine) = "KVA" Then
                    Afdeling.Text = "KVA: " & Wed0.ReadLine
                Else
                    Afdeling.Text = "Afd: " & Wed0.ReadLine
                End If
                Thuisploeg.Text = "Thuisploeg: " & Wed0.ReadLine
                Bezoekploeg.Text = "Bezoekploeg: " & Wed0.ReadLine

                ' The player names and TSP values read here are overwritten later by the first
                ' four lines of the matching Wed file whenever that match is read.
                SpelerW1A.Text = Wed0.ReadLine
                TSPSpelerW1A.Text = Wed0.ReadLine
                SpelerW2A.Text = Wed0.ReadLine
                TSPSpelerW2A.Text = Wed0.ReadLine
                SpelerW3A.Text = Wed0.ReadLine
                TSPSpelerW3A.Text = Wed0.ReadLine
                SpelerW4A.Text = Wed0.ReadLine
                TSPSpelerW4A.Text = Wed0.ReadLine

                SpelerW1B.Text = Wed0.ReadLine
                TSPSpelerW1B.Text = Wed0.ReadLine
                SpelerW2B.Text = Wed0.ReadLine
                TSPSpelerW2B.Text = Wed0.ReadLine
                SpelerW3B.Text = Wed0.ReadLine
                TSPSpelerW3B.Text = Wed0.ReadLine
                SpelerW4B.Text = Wed0.ReadLine
                TSPSpelerW4B.Text = Wed0.ReadLine
                Wed0.Close()
                Application.DoEvents()
            End If
        End If

        ' Takes the last 10 characters of Form2.Datum.Text as the date.
        Datum.Text = "Datum: " & Microsoft.VisualBasic.Right(Form2.Datum.Text, 10)
        EMailZALDEREN.Text = ""
        Fax.Text = ""

        ' Every header label on Panel1 has a copy with the suffix 2 on Panel2. Each copy must be
        ' filled after its original gets its final text, or the two panels show different headers.
        EMailZALDEREN2.Text = EMailZALDEREN.Text
        Fax2.Text = Fax.Text
        Lokaal2.Text = Lokaal.Text
        Datum2.Text = Datum.Text
        Week2.Text = Week.Text
        Afdeling2.Text = Afdeling.Text
        Thuisploeg2.Text = Thuisploeg.Text
        Bezoekploeg2.Text = Bezoekploeg.Text

        ' These three locals are shared by the four match blocks below. Each block resets them
        ' before use, so a block can be moved without carrying over state from the one before.
        Dim On100 As Boolean = False
        Dim Teller As Byte = 0
        Dim strInput As String = ""

        'Wedstrijd1
        NotRead = False
        ' The highest single values of side A and side B for match 1 start at 0, so a match with
        ' no valid turns leaves both at 0.
        HReeks1A = 0 : HReeks1B = 0
        On100 = False

        ' Match 1 is read only when neither side is marked forfeit in Form2 and Wed1.dat exists.
        ' When it is skipped, W1A and W1B stay at 255 and the names keep their Spelers.dat values.
        If Not Form2.ForfaitT(1) And Not Form2.ForfaitB(1) And File.Exists(Form2.iniDir & "Wed1.dat") Then
            'Lees de lenummers voor reeks 1 in
            Using MyStreamReader1 As StreamReader = New StreamReader(Form2.iniDir & "Wed1.dat")
                ' The first four lines of a Wed file are the A name, A TSP, B name and B TSP. This
                ' pass skips them and copies the rest as raw text pairs into GemPunten1A and
                ' GemPunten1B.
                For x = 1 To 4
                    MyStreamReader1.ReadLine()
                Next
                ' Lnummer1 counts up from the value it has on entry; it is not reset in this
                ' method. The pass reads a second line even when the first was the file's last
                ' line.
                While MyStreamReader1.Peek <> -1
                    Lnummer1 += 1
                    GemPunten1A(Lnummer1) = MyStreamReader1.ReadLine
                    GemPunten1B(Lnummer1) = MyStreamReader1.ReadLine
                End While
            End Using
            Application.DoEvents()

            ' A second pass over the same file parses the lines as numbers into W1A and W1B. This
            ' pass checks each value and stops at the first empty or non-numeric line.
            Dim Sr1 As StreamReader
            Sr1 = New StreamReader(TempDir & "Wed1.dat")
            ' These four lines replace the names and TSP values loaded from Spelers.dat.
            SpelerW1A.Text = Sr1.ReadLine
            TSPSpelerW1A.Text = Sr1.ReadLine
            SpelerW1B.Text = Sr1.ReadLine
            TSPSpelerW1B.Text = Sr1.ReadLine
            BeurtenM1 = 0
            Teller = 0

            ' Each loop turn reads one pair, an A line and then a B line. The loop ends at the end
            ' of the file or as soon as any line in a pair fails the check.
            Do Until Sr1.Peek = -1 Or NotRead
                Teller += 1
                strInput = Sr1.ReadLine

                ' On100 is set before the maximum checks below, so the 100th turn and all later
                ' ones never count toward HReeks1A or HReeks1B; only turns 1 to 99 do.
                If Teller = 100 Then On100 = True
                If Teller > 100 Then BeurtenM1 = 100
                ' Any game with more than 50 innings makes the layout at the end place two panels
                ' side by side.
                If Teller > 50 Then Panel2View = True

                ' A line counts as invalid when it is empty or not numeric. At the end of the file
                ' ReadLine returns Nothing, which VB compares equal to "", so a missing line also
                ' stops the loop. Only turns 1 to 100 are stored, which matches the 100 label rows
                ' built later.
                If strInput = "" Or (Len(strInput) > 0 And Not IsNumeric(strInput)) Then
                    If Teller <= 100 Then W1A(Teller) = 255
                    NotRead = True
                Else
                    ' Val turns the numeric text into the stored value; HReeks1A keeps the largest
                    ' A value seen.
                    If Teller <= 100 Then W1A(Teller) = Val(strInput)
                    If Not On100 Then
                        If HReeks1A < W1A(Teller) Then HReeks1A = W1A(Teller)
                    End If
                End If


                ' The B line of the pair is read even when the A line failed. Both reads then
                ' advance the file together, and the B slot of a failed turn also gets 255.
                strInput = Sr1.ReadLine
                If strInput = "" Or (Len(strInput) > 0 And Not IsNumeric(strInput)) Then NotRead = True

                ' Example: after the header the lines are 3, 2, 0 and an empty line. Turn 1 stores
                ' W1A(1)=3 and W1B(1)=2. Turn 2 stores W1A(2)=0, finds the empty B line, sets
                ' W1B(2)=255 and stops. BeurtenM1 stays 1.
                If NotRead Then
                    If Teller <= 100 Then W1B(Teller) = 255
                Else
                    If Teller <= 100 Then W1B(Teller) = Val(strInput)
                    ' BeurtenM1 advances only when both lines of a pair are valid, so a turn with
                    ' only a valid A line is not counted.
                    BeurtenM1 = Teller
                    If Not On100 Then
                        If HReeks1B < W1B(Teller) Then HReeks1B = W1B(Teller)
                    End If
                End If

            Loop
            Sr1.Close()
            Application.DoEvents()
        End If
        ' Panel2 copies are filled after the file is read, so they show the names from Wed1.dat
        ' when the file was read and the Spelers.dat names otherwise.
        SpelerW1A2.Text = SpelerW1A.Text
        SpelerW1B2.Text = SpelerW1B.Text
        TSPSpelerW1A2.Text = TSPSpelerW1A.Text
        TSPSpelerW1B2.Text = TSPSpelerW1B.Text

        'Wedstrijd2
        NotRead = False
        ' Match 2 follows the same steps as match 1 with its own arrays, counters and file.
        HReeks2A = 0 : HReeks2B = 0
        On100 = False : strInput = ""

        ' Forfeit flags and file existence are checked per match, so one skipped match does not
        ' stop the others from loading.
        If Not Form2.ForfaitT(2) And Not Form2.ForfaitB(2) And File.Exists(Form2.iniDir & "Wed2.dat") Then
            'Lees de lenummers voor reeks 2 in
            Using MyStreamReader1 As StreamReader = New StreamReader(Form2.iniDir & "Wed2.dat")
                For x = 1 To 4
                    MyStreamReader1.ReadLine()
                Next
                While MyStreamReader1.Peek <> -1
                    ' Lnummer2 also counts up from its value on entry.
                    Lnummer2 += 1
                    GemPunten2A(Lnummer2) = MyStreamReader1.ReadLine
                    GemPunten2B(Lnummer2) = MyStreamReader1.ReadLine
                End While
            End Using
            Application.DoEvents()

            Dim Sr2 As StreamReader
            Sr2 = New StreamReader(TempDir & "Wed2.dat")
            SpelerW2A.Text = Sr2.ReadLine
            TSPSpelerW2A.Text = Sr2.ReadLine
            SpelerW2B.Text = Sr2.ReadLine
            TSPSpelerW2B.Text = Sr2.ReadLine
            BeurtenM2 = 0

            Teller = 0
            Do Until Sr2.Peek = -1 Or NotRead
                Teller += 1
                strInput = Sr2.ReadLine

                If Teller = 100 Then On100 = True
                If Teller > 100 Then BeurtenM2 = 100
                If Teller > 50 Then Panel2View = True

                If strInput = "" Or (Len(strInput) > 0 And Not IsNumeric(strInput)) Then
                    If Teller <= 100 Then W2A(Teller) = 255
                    NotRead = True
                Else
                    If Teller <= 100 Then W2A(Teller) = Val(strInput)
                    If Not On100 Then
                        If HReeks2A < W2A(Teller) Then HReeks2A = W2A(Teller)
                    End If
                End If

                strInput = Sr2.ReadLine
                If strInput = "" Or (Len(strInput) > 0 And Not IsNumeric(strInput)) Then NotRead = True

                If NotRead Then
                    If Teller <= 100 Then W2B(Teller) = 255
                Else
                    If Teller <= 100 Then W2B(Teller) = Val(strInput)
                    If Teller <= 100 Then BeurtenM2 = Teller
                    If Not On100 Then
                        If HReeks2B < W2B(Teller) Then HReeks2B = W2B(Teller)
                    End If
                End If
            Loop
            Sr2.Close()
            Application.DoEvents()
        End If
        SpelerW2A2.Text = SpelerW2A.Text
        SpelerW2B2.Text = SpelerW2B.Text
        TSPSpelerW2A2.Text = TSPSpelerW2A.Text
        TSPSpelerW2B2.Text = TSPSpelerW2B.Text

        'Wedstrijd3
        NotRead = False
        ' Match 3 repeats the same read with its own arrays and file.
        HReeks3A = 0 : HReeks3B = 0
        On100 = False : strInput = ""

        If Not Form2.ForfaitT(3) And Not Form2.ForfaitB(3) And File.Exists(Form2.iniDir & "Wed3.dat") Then
            'Lees de lenummers voor reeks 3 in
            Using MyStreamReader1 As StreamReader = New StreamReader(Form2.iniDir & "Wed3.dat")
                For x = 1 To 4
                    MyStreamReader1.ReadLine()
                Next
                While MyStreamReader1.Peek <> -1
                    Lnummer3 += 1
                    GemPunten3A(Lnummer3) = MyStreamReader1.ReadLine
                    GemPunten3B(Lnummer3) = MyStreamReader1.ReadLine
                End While

            End Using
            Application.DoEvents()
            ' Only match 3 writes 10000 into the GemPunten3A slot right after the last pair read.
            ' With 12 pairs, for example, slot 13 gets 10000.
            GemPunten3A(Lnummer3 + 1) = 10000

            Dim Sr3 As StreamReader
            Sr3 = New StreamReader(TempDir & "Wed3.dat")
            SpelerW3A.Text = Sr3.ReadLine
            TSPSpelerW3A.Text = Sr3.ReadLine
            SpelerW3B.Text = Sr3.ReadLine
            TSPSpelerW3B.Text = Sr3.ReadLine
            BeurtenM3 = 0

            Teller = 0
            Do Until Sr3.Peek = -1 Or NotRead
                Teller += 1
                strInput = Sr3.ReadLine

                If Teller = 100 Then On100 = True
                If Teller > 100 Then BeurtenM3 = 100
                If Teller > 50 Then Panel2View = True

                If strInput = "" Or (Len(strInput) > 0 And Not IsNumeric(strInput)) Then
                    If Teller <= 100 Then W3A(Teller) = 255
                    NotRead = True
                Else
                    If Teller <= 100 Then W3A(Teller) = Val(strInput)
                    If Not On100 Then
                        If HReeks3A < W3A(Teller) Then HReeks3A = W3A(Teller)
                    End If
                End If

                strInput = Sr3.ReadLine
                If strInput = "" Or (Len(strInput) > 0 And Not IsNumeric(strInput)) Then NotRead = True

                If NotRead Then
                    If Teller <= 100 Then W3B(Teller) = 255
                Else
                    If Teller <= 100 Then W3B(Teller) = Val(strInput)
                    BeurtenM3 = Teller
                    If Not On100 Then
                        If HReeks3B < W3B(Teller) Then HReeks3B = W3B(Teller)
                    End If
                End If
            Loop
            Sr3.Close()
            Application.DoEvents()
        End If
        SpelerW3A2.Text = SpelerW3A.Text
        SpelerW3B2.Text = SpelerW3B.Text
        TSPSpelerW3A2.Text = TSPSpelerW3A.Text
        TSPSpelerW3B2.Text = TSPSpelerW3B.Text

        'Wedstrijd4
        NotRead = False
        ' Match 4 repeats the same read with its own arrays and file.
        HReeks4A = 0 : HReeks4B = 0
        On100 = False : strInput = ""

        If Not Form2.ForfaitT(4) And Not Form2.ForfaitB(4) And File.Exists(Form2.iniDir & "Wed4.dat") Then
            'Lees de lenummers voor reeks 4 in
            Using MyStreamReader1 As StreamReader = New StreamReader(Form2.iniDir & "Wed4.dat")
                For x = 1 To 4
                    MyStreamReader1.ReadLine()
                Next
                While MyStreamReader1.Peek <> -1
                    ' Lnummer4 also counts up from its value on entry.
                    Lnummer4 += 1
                    GemPunten4A(Lnummer4) = MyStreamReader1.ReadLine
                    GemPunten4B(Lnummer4) = MyStreamReader1.ReadLine
                End While

            End Using
            Application.DoEvents()

            Dim Sr4 As StreamReader
            Sr4 = New StreamReader(TempDir & "Wed4.dat")
            SpelerW4A.Text = Sr4.ReadLine
            TSPSpelerW4A.Text = Sr4.ReadLine
            SpelerW4B.Text = Sr4.ReadLine
            TSPSpelerW4B.Text = Sr4.ReadLine
            BeurtenM4 = 0

            Teller = 0
            Do Until Sr4.Peek = -1 Or NotRead
                Teller += 1

                strInput = Sr4.ReadLine

                If Teller = 100 Then On100 = True
                If Teller > 100 Then BeurtenM4 = 100
                If Teller > 50 Then Panel2View = True

                If strInput = "" Or (Len(strInput) > 0 And Not IsNumeric(strInput)) Then
                    If Teller <= 100 Then W4A(Teller) = 255
                    NotRead = True
                Else
                    If Teller <= 100 Then W4A(Teller) = Val(strInput)
                    If Not On100 Then
                        If HReeks4A < W4A(Teller) Then HReeks4A = W4A(Teller)
                    End If
                End If

                strInput = Sr4.ReadLine
                If strInput = "" Or (Len(strInput) > 0 And Not IsNumeric(strInput)) Then NotRead = True

                If NotRead Then
                    If Teller <= 100 Then W4B(Teller) = 255
                Else
                    If Teller <= 100 Then W4B(Teller) = Val(strInput)
                    BeurtenM4 = Teller
                    If Not On100 Then
                        If HReeks4B < W4B(Teller) Then HReeks4B = W4B(Teller)
                    End If
                End If
            Loop
            Sr4.Close()
            Application.DoEvents()
        End If
        SpelerW4A2.Text = SpelerW4A.Text
        SpelerW4B2.Text = SpelerW4B.Text
        TSPSpelerW4A2.Text = TSPSpelerW4A.Text
        TSPSpelerW4B2.Text = TSPSpelerW4B.Text

        ' Panel1 takes its place from EMailZALDEREN's position on the form, less 3 pixels, before
        ' that label is moved into the panel at (3, 3). The header therefore stays where it was
        ' placed in the designer, so this line must run before the label is moved into the panel.
        Panel1.Location = New Point(EMailZALDEREN.Location.X - 3, EMailZALDEREN.Location.Y - 3)

        ' The panel's top is saved in PanelPos and PT before any later code moves it.
        PanelPos = Panel1.Top
        PT = PanelPos

        ' Both panels are fixed at 640 by 852. The grid below fits inside them: its 50 rows start
        ' at 99 with a height of 15, so the last row spans 834 to 849, and its rightmost column
        ' ends at x 637.
        Panel1.Width = 640 : Panel1.Height = 852
        Panel2.Height = 852 : Panel2.Width = 640
        Zwart.Width = Panel1.Width : Zwart2.Width = Panel2.Width

        Panel1.BackColor = Color.White
        Panel2.BackColor = Color.White

        ' Zwart and Zwart2 are sized to cover their whole panel from (0, 0) and are sent behind
        ' the labels at the end of the method.
        Panel1.Controls.Add(Zwart)
        Panel2.Controls.Add(Zwart2)
        Zwart.Location = New Point(0, 0)
        Zwart2.Location = New Point(0, 0)
        Zwart.Height = Panel1.Height : Zwart2.Height = Panel2.Height

        ' Adding a control to Panel1.Controls moves it out of the form's own collection, so each
        ' Location set below is relative to the panel's top-left corner.
        With Panel1.Controls
            .Add(EMailZALDEREN)
            .Add(WEDSTRIJDBLAD)
            .Add(Fax)
            .Add(Lokaal)
            .Add(Datum)
            .Add(Week)
            .Add(Afdeling)
            .Add(Thuisploeg)
            .Add(Bezoekploeg)
            .Add(Namen1)
            .Add(Namen2)
            .Add(Namen3)
            .Add(Namen4)
            .Add(Pnt1)
            .Add(Pnt2)
            .Add(Pnt3)
            .Add(Pnt4)

            .Add(SpelerW1A)
            .Add(SpelerW1B)
            .Add(SpelerW2A)
            .Add(SpelerW2B)
            .Add(SpelerW3A)
            .Add(SpelerW3B)
            .Add(SpelerW4A)
            .Add(SpelerW4B)

            .Add(TSPSpelerW1A)
            .Add(TSPSpelerW1B)
            .Add(TSPSpelerW2A)
            .Add(TSPSpelerW2B)
            .Add(TSPSpelerW3A)
            .Add(TSPSpelerW3B)
            .Add(TSPSpelerW4A)
            .Add(TSPSpelerW4B)
        End With

        ' Header labels are chained: each one starts at the right or bottom edge of a label placed
        ' before it. The statement order therefore matters, and resizing one label moves
        ' everything after it on that line.
        With EMailZALDEREN
            .Location = New Point(3, 3)
        End With

        With WEDSTRIJDBLAD
            .Location = New Point(EMailZALDEREN.Bounds.Right, 3)
        End With
        With Fax
            .Location = New Point(WEDSTRIJDBLAD.Bounds.Right, 3)
        End With

        With Lokaal
            ' The second header row starts under EMailZALDEREN. Datum gets a 1-pixel gap after
            ' Lokaal, while Week and Afdeling touch their left neighbour.
            .Location = New Point(3, EMailZALDEREN.Bounds.Bottom)
        End With
        With Datum
            .Location = New Point(Lokaal.Bounds.Right + 1, EMailZALDEREN.Bounds.Bottom)
        End With
        With Week
            .Location = New Point(Datum.Bounds.Right, EMailZALDEREN.Bounds.Bottom)
        End With
        With Afdeling
            .Location = New Point(Week.Bounds.Right, EMailZALDEREN.Bounds.Bottom)
        End With

        With Thuisploeg
            .Location = New Point(3, Lokaal.Bounds.Bottom)
        End With
        With Bezoekploeg
            .Location = New Point(Thuisploeg.Bounds.Right + 1, Lokaal.Bounds.Bottom)
        End With

        ' The four Namen/Pnt heading pairs sit in one row under Thuisploeg with a 1-pixel gap
        ' between pairs, the same gaps the point columns below use.
        With Namen1
            .Location = New Point(3, Thuisploeg.Bounds.Bottom)
        End With
        With Pnt1
            .Location = New Point(Namen1.Bounds.Right, Thuisploeg.Bounds.Bottom)
        End With
        With Namen2
            .Location = New Point(Pnt1.Bounds.Right + 1, Thuisploeg.Bounds.Bottom)
        End With
        With Pnt2
            .Location = New Point(Namen2.Bounds.Right, Thuisploeg.Bounds.Bottom)
        End With
        With Namen3
            .Location = New Point(Pnt2.Bounds.Right + 1, Thuisploeg.Bounds.Bottom)
        End With
        With Pnt3
            .Location = New Point(Namen3.Bounds.Right, Thuisploeg.Bounds.Bottom)
        End With
        With Namen4
            .Location = New Point(Pnt3.Bounds.Right + 1, Thuisploeg.Bounds.Bottom)
        End With
        With Pnt4
            .Location = New Point(Namen4.Bounds.Right, Thuisploeg.Bounds.Bottom)
        End With

        ' The A players of matches 1 to 4 fill one row and the B players the row under it. Each
        ' name is followed directly by its TSP label, and there is a 1-pixel gap between matches.
        With SpelerW1A
            .Location = New Point(3, Namen1.Bounds.Bottom)
        End With
        With TSPSpelerW1A
            .Location = New Point(SpelerW1A.Bounds.Right, Namen1.Bounds.Bottom)
        End With
        With SpelerW2A
            .Location = New Point(TSPSpelerW1A.Bounds.Right + 1, Namen1.Bounds.Bottom)
        End With
        With TSPSpelerW2A
            .Location = New Point(SpelerW2A.Bounds.Right, Namen1.Bounds.Bottom)
        End With
        With SpelerW3A
            .Location = New Point(TSPSpelerW2A.Bounds.Right + 1, Namen1.Bounds.Bottom)
        End With
        With TSPSpelerW3A
            .Location = New Point(SpelerW3A.Bounds.Right, Namen1.Bounds.Bottom)
        End With
        With SpelerW4A
            .Location = New Point(TSPSpelerW3A.Bounds.Right + 1, Namen1.Bounds.Bottom)
        End With
        With TSPSpelerW4A
            .Location = New Point(SpelerW4A.Bounds.Right, Namen1.Bounds.Bottom)
        End With

        With SpelerW1B
            .Location = New Point(3, SpelerW1A.Bounds.Bottom)
        End With
        With TSPSpelerW1B
            .Location = New Point(SpelerW1B.Bounds.Right, SpelerW1A.Bounds.Bottom)
        End With
        With SpelerW2B
            .Location = New Point(TSPSpelerW1B.Bounds.Right + 1, SpelerW1A.Bounds.Bottom)
        End With
        With TSPSpelerW2B
            .Location = New Point(SpelerW2B.Bounds.Right, SpelerW1A.Bounds.Bottom)
        End With
        With SpelerW3B
            .Location = New Point(TSPSpelerW2B.Bounds.Right + 1, SpelerW1A.Bounds.Bottom)
        End With
        With TSPSpelerW3B
            .Location = New Point(SpelerW3B.Bounds.Right, SpelerW1A.Bounds.Bottom)
        End With
        With SpelerW4B
            .Location = New Point(TSPSpelerW3B.Bounds.Right + 1, SpelerW1A.Bounds.Bottom)
        End With
        With TSPSpelerW4B
            .Location = New Point(SpelerW4B.Bounds.Right, SpelerW1A.Bounds.Bottom)
        End With

        ' Panel2 gets the same header layout with the suffix 2 controls, so both panels have the
        ' same header at the same offsets.
        With Panel2.Controls
            .Add(EMailZALDEREN2)
            .Add(WEDSTRIJDBLAD2)
            .Add(Fax2)
            .Add(Lokaal2)
            .Add(Datum2)
            .Add(Week2)
            .Add(Afdeling2)
            .Add(Thuisploeg2)
            .Add(Bezoekploeg2)
            .Add(Namen12)
            .Add(Namen22)
            .Add(Namen32)
            .Add(Namen42)
            .Add(Pnt12)
            .Add(Pnt22)
            .Add(Pnt32)
            .Add(Pnt42)

            .Add(SpelerW1A2)
            .Add(SpelerW1B2)
            .Add(SpelerW2A2)
            .Add(SpelerW2B2)
            .Add(SpelerW3A2)
            .Add(SpelerW3B2)
            .Add(SpelerW4A2)
            .Add(SpelerW4B2)

            .Add(TSPSpelerW1A2)
            .Add(TSPSpelerW1B2)
            .Add(TSPSpelerW2A2)
            .Add(TSPSpelerW2B2)
            .Add(TSPSpelerW3A2)
            .Add(TSPSpelerW3B2)
            .Add(TSPSpelerW4A2)
            .Add(TSPSpelerW4B2)
        End With

        With EMailZALDEREN2
            .Location = New Point(3, 3)
        End With

        With WEDSTRIJDBLAD2
            .Location = New Point(EMailZALDEREN2.Bounds.Right, 3)
        End With
        With Fax2
            .Location = New Point(WEDSTRIJDBLAD2.Bounds.Right, 3)
        End With

        With Lokaal2
            .Location = New Point(3, EMailZALDEREN2.Bounds.Bottom)
        End With
        With Datum2
            .Location = New Point(Lokaal2.Bounds.Right + 1, EMailZALDEREN2.Bounds.Bottom)
        End With
        With Week2
            .Location = New Point(Datum2.Bounds.Right, EMailZALDEREN2.Bounds.Bottom)
        End With
        With Afdeling2
            .Location = New Point(Week2.Bounds.Right, EMailZALDEREN2.Bounds.Bottom)
        End With

        With Thuisploeg2
            .Location = New Point(3, Lokaal2.Bounds.Bottom)
        End With
        With Bezoekploeg2
            .Location = New Point(Thuisploeg2.Bounds.Right + 1, Lokaal2.Bounds.Bottom)
        End With

        With Namen12
            .Location = New Point(3, Thuisploeg2.Bounds.Bottom)
        End With
        With Pnt12
            .Location = New Point(Namen12.Bounds.Right, Thuisploeg2.Bounds.Bottom)
        End With
        With Namen22
            .Location = New Point(Pnt12.Bounds.Right + 1, Thuisploeg2.Bounds.Bottom)
        End With
        With Pnt22
            .Location = New Point(Namen22.Bounds.Right, Thuisploeg2.Bounds.Bottom)
        End With
        With Namen32
            .Location = New Point(Pnt22.Bounds.Right + 1, Thuisploeg2.Bounds.Bottom)
        End With
        With Pnt32
            .Location = New Point(Namen32.Bounds.Right, Thuisploeg2.Bounds.Bottom)
        End With
        With Namen42
            .Location = New Point(Pnt32.Bounds.Right + 1, Thuisploeg2.Bounds.Bottom)
        End With
        With Pnt42
            .Location = New Point(Namen42.Bounds.Right, Thuisploeg2.Bounds.Bottom)
        End With

        With SpelerW1A2
            .Location = New Point(3, Namen12.Bounds.Bottom)
        End With
        With TSPSpelerW1A2
            .Location = New Point(SpelerW1A2.Bounds.Right, Namen12.Bounds.Bottom)
        End With
        With SpelerW2A2
            .Location = New Point(TSPSpelerW1A2.Bounds.Right + 1, Namen12.Bounds.Bottom)
        End With
        With TSPSpelerW2A2
            .Location = New Point(SpelerW2A2.Bounds.Right, Namen12.Bounds.Bottom)
        End With
        With SpelerW3A2
            .Location = New Point(TSPSpelerW2A2.Bounds.Right + 1, Namen12.Bounds.Bottom)
        End With
        With TSPSpelerW3A2
            .Location = New Point(SpelerW3A2.Bounds.Right, Namen12.Bounds.Bottom)
        End With
        With SpelerW4A2
            .Location = New Point(TSPSpelerW3A2.Bounds.Right + 1, Namen12.Bounds.Bottom)
        End With
        With TSPSpelerW4A2
            .Location = New Point(SpelerW4A2.Bounds.Right, Namen12.Bounds.Bottom)
        End With

        With SpelerW1B2
            .Location = New Point(3, SpelerW1A2.Bounds.Bottom)
        End With
        With TSPSpelerW1B2
            .Location = New Point(SpelerW1B2.Bounds.Right, SpelerW1A2.Bounds.Bottom)
        End With
        With SpelerW2B2
            .Location = New Point(TSPSpelerW1B2.Bounds.Right + 1, SpelerW1A2.Bounds.Bottom)
        End With
        With TSPSpelerW2B2
            .Location = New Point(SpelerW2B2.Bounds.Right, SpelerW1A2.Bounds.Bottom)
        End With
        With SpelerW3B2
            .Location = New Point(TSPSpelerW2B2.Bounds.Right + 1, SpelerW1A2.Bounds.Bottom)
        End With
        With TSPSpelerW3B2
            .Location = New Point(SpelerW3B2.Bounds.Right, SpelerW1A2.Bounds.Bottom)
        End With
        With SpelerW4B2
            .Location = New Point(TSPSpelerW3B2.Bounds.Right + 1, SpelerW1A2.Bounds.Bottom)
        End With
        With TSPSpelerW4B2
            .Location = New Point(SpelerW4B2.Bounds.Right, SpelerW1A2.Bounds.Bottom)
        End With

        ' 99 is the top of the first grid row on both panels; every column below resets StartTop
        ' to this value. All point and total labels share the one bold Arial 8 font object created
        ' here.
        Dim StartTop As Integer = 99
        Dim BHFont As New Font("Arial", 8, FontStyle.Bold)

        NotRead = False
        ' Each column is built the same way: 100 fixed-size labels, rows 1 to 50 on Panel1 and
        ' rows 51 to 100 on Panel2, each 15 pixels below the one before. Row 1 is at 99, row 50 at
        ' 834, and row 51 starts over at 99 on Panel2.
        For x = 1 To 100
            PntSpW1A(x) = New Label
            With PntSpW1A(x)
                .Font = BHFont
                .AutoSize = False
                .BackColor = Color.White

                .BorderStyle = BorderStyle.FixedSingle
                .Height = 15 : .Width = 40
                .TextAlign = ContentAlignment.MiddleCenter
            End With

            ' NotRead latches: once a slot holding 255 is reached, that row and all later rows
            ' stay empty even if a later slot holds a number. The reading loops always stop at the
            ' first 255, so nothing after it would be set anyway.
            If W1A(x) = 255 Then NotRead = True
            If Not NotRead Then
                ' The forfeit flags are checked again here, so a forfeited match shows empty cells
                ' even though its W values are the 255 defaults.
                If Not Form2.ForfaitT(1) And Not Form2.ForfaitB(1) Then
                    PntSpW1A(x).Text = W1A(x)
                End If
            End If

            ' Both branches use the same X value; only the parent panel differs. Row x and row
            ' x+50 therefore line up in the same column on the two panels.
            If x < 51 Then
                PntSpW1A(x).Location = New Point(3, StartTop)
                Panel1.Controls.Add(PntSpW1A(x))
            Else
                PntSpW1A(x).Location = New Point(3, StartTop)
                Panel2.Controls.Add(PntSpW1A(x))
            End If

            StartTop += 15
            ' After row 50 the next row returns to the top for the Panel2 half.
            If x = 50 Then
                StartTop = 99
            End If
        Next

        'Totaalpunten reeks Wed1A
        NotRead = False : TotPnt = 0 : StartTop = 99
        ' The running total of side A for match 1 sits in its own column next to the per-turn
        ' points.
        For x = 1 To 100
            TotPntSpW1A(x) = New Label
            With TotPntSpW1A(x)
                .Font = BHFont
                .AutoSize = False
                .BackColor = Color.White

                .BorderStyle = BorderStyle.FixedSingle
                .Height = 15 : .Width = 39
                .TextAlign = ContentAlignment.MiddleCenter
            End With

            If W1A(x) = 255 Then NotRead = True
            If Not NotRead Then
                If Not Form2.ForfaitT(1) And Not Form2.ForfaitB(1) Then
                    ' TotPnt adds each turn's value until the first 255. For example, W1A values
                    ' of 3, 0, 5 and then 255 show 3, 3, 8 and then empty cells, and BEHBILS1A
                    ' ends at 8. If a match has no valid turns, BEHBILS1A keeps its previous
                    ' value.
                    TotPnt += W1A(x)
                    TotPntSpW1A(x).Text = TotPnt
                    BEHBILS1A = TotPnt
                Else
                    TotPntSpW1A(x).Text = ""
                End If
            End If

            If x < 51 Then
                ' X is taken from the right edge of the first label of the previous column on the
                ' same panel, label 1 or label 51. Because every label in a column has the same
                ' width, this lines up all the rows.
                TotPntSpW1A(x).Location = New Point(PntSpW1A(1).Bounds.Right, StartTop)
                Panel1.Controls.Add(TotPntSpW1A(x))
            Else
                TotPntSpW1A(x).Location = New Point(PntSpW1A(51).Bounds.Right, StartTop)
                Panel2.Controls.Add(TotPntSpW1A(x))
            End If

            StartTop += 15
            If x = 50 Then
                StartTop = 99
            End If
        Next

        NotRead = False : StartTop = 99
        For x = 1 To 100
            PntSpW1B(x) = New Label
            With PntSpW1B(x)
                .Font = BHFont
                .AutoSize = False
                .BackColor = Color.White

                .BorderStyle = BorderStyle.FixedSingle
                .Height = 15 : .Width = 40
                .TextAlign = ContentAlignment.MiddleCenter
            End With

            If W1B(x) = 255 Then NotRead = True
            If Not NotRead Then
                If Not Form2.ForfaitT(1) And Not Form2.ForfaitB(1) Then
                    PntSpW1B(x).Text = W1B(x)
                End If
            End If

            If x < 51 Then
                ' Side B's points follow side A's total column with no gap; the next match starts
                ' after a 1-pixel gap.
                PntSpW1B(x).Location = New Point(TotPntSpW1A(1).Bounds.Right, StartTop)
                Panel1.Controls.Add(PntSpW1B(x))
            Else
                PntSpW1B(x).Location = New Point(TotPntSpW1A(51).Bounds.Right, StartTop)
                Panel2.Controls.Add(PntSpW1B(x))
            End If

            StartTop += 15
            If x = 50 Then
                StartTop = 99
            End If
        Next

        'Totaalpunten reeks W1B
        TotPnt = 0 : NotRead = False : StartTop = 99
        For x = 1 To 100
            TotPntSpW1B(x) = New Label
            With TotPntSpW1B(x)
                .Font = BHFont
                .AutoSize = False
                .BackColor = Color.White

                .BorderStyle = BorderStyle.FixedSingle
                .Height = 15 : .Width = 39
                .TextAlign = ContentAlignment.MiddleCenter
            End With

            If W1B(x) = 255 Then NotRead = True
            If Not NotRead Then
                If Not Form2.ForfaitT(1) And Not Form2.ForfaitB(1) Then
                    TotPnt += W1B(x)
                    TotPntSpW1B(x).Text = TotPnt
                    BEHBILS1B = TotPnt
                Else
                    TotPntSpW1B(x).Text = ""
                End If
            End If

            TotPntSpW1B(x).Location = New Point(PntSpW1B(x).Bounds.Right, StartTop)
            If x < 51 Then
                ' The final X comes from the first label of PntSpW1B on the matching panel, the
                ' same rule as the other columns.
                TotPntSpW1B(x).Location = New Point(PntSpW1B(1).Bounds.Right, StartTop)
                Panel1.Controls.Add(TotPntSpW1B(x))
            Else
                TotPntSpW1B(x).Location = New Point(PntSpW1B(51).Bounds.Right, StartTop)
                Panel2.Controls.Add(TotPntSpW1B(x))
            End If

            StartTop += 15
            If x = 50 Then
                StartTop = 99
            End If
        Next

        NotRead = False : StartTop = 99
        For x = 1 To 100
            PntSpW2A(x) = New Label
            With PntSpW2A(x)
                .Font = BHFont
                .AutoSize = False
                .BackColor = Color.White

                .BorderStyle = BorderStyle.FixedSingle
                .Height = 15 : .Width = 31
                .TextAlign = ContentAlignment.MiddleCenter
            End With

            If W2A(x) = 255 Then NotRead = True
            If Not NotRead Then
                If Not Form2.ForfaitT(2) And Not Form2.ForfaitB(2) Then
                    PntSpW2A(x).Text = W2A(x)
                End If
            End If

            If x < 51 Then
                ' The extra 1 pixel separates match 2 from match 1, the same gap the header row
                ' uses between Namen1/Pnt1 and Namen2/Pnt2.
                PntSpW2A(x).Location = New Point(TotPntSpW1B(1).Bounds.Right + 1, StartTop)
                Panel1.Controls.Add(PntSpW2A(x))
            Else
                PntSpW2A(x).Location = New Point(TotPntSpW1B(51).Bounds.Right + 1, StartTop)
                Panel2.Controls.Add(PntSpW2A(x))
            End If

            StartTop += 15
            If x = 50 Then
                StartTop = 99
            End If
        Next

        'Totaalpunten reeks Wed2A
        TotPnt = 0 : NotRead = False : StartTop = 99
        For x = 1 To 100

            TotPntSpW2A(x) = New Label
            With TotPntSpW2A(x)
                .Font = BHFont
                .AutoSize = False
                .BackColor = Color.White

                .BorderStyle = BorderStyle.FixedSingle
                .Height = 15 : .Width = 31
                .TextAlign = ContentAlignment.MiddleCenter
            End With

            If W2A(x) = 255 Then NotRead = True
            If Not NotRead Then
                If Not Form2.ForfaitT(2) And Not Form2.ForfaitB(2) Then
                    ' Works the same way as the match 1 totals and leaves the last total in
                    ' BEHBILS2A.
                    TotPnt += W2A(x)
                    TotPntSpW2A(x).Text = TotPnt
                    BEHBILS2A = TotPnt
                Else
                    TotPntSpW2A(x).Text = ""
                End If
            End If

            If x < 51 Then
                TotPntSpW2A(x).Location = New Point(PntSpW2A(1).Bounds.Right, StartTop)
                Panel1.Controls.Add(TotPntSpW2A(x))
            Else
                TotPntSpW2A(x).Location = New Point(PntSpW2A(51).Bounds.Right, StartTop)
                Panel2.Controls.Add(TotPntSpW2A(x))
            End If

            StartTop += 15
            If x = 50 Then
                StartTop = 99
            End If
        Next

        NotRead = False : StartTop = 99
        For x = 1 To 100

            PntSpW2B(x) = New Label
            With PntSpW2B(x)
                .Font = BHFont
                .AutoSize = False
                .BackColor = Color.White

                .BorderStyle = BorderStyle.FixedSingle
                .Height = 15 : .Width = 31
                .TextAlign = ContentAlignment.MiddleCenter
            End With

            If W2B(x) = 255 Then NotRead = True
            If Not NotRead Then
                If Not Form2.ForfaitT(2) And Not Form2.ForfaitB(2) Then
                    PntSpW2B(x).Text = W2B(x)
                End If
            End If

            If x < 51 Then
                PntSpW2B(x).Location = New Point(TotPntSpW2A(1).Bounds.Right, StartTop)
                Panel1.Controls.Add(PntSpW2B(x))
            Else
                PntSpW2B(x).Location = New Point(TotPntSpW2A(51).Bounds.Right, StartTop)
                Panel2.Controls.Add(PntSpW2B(x))
            End If

            StartTop += 15
            If x = 50 Then
                StartTop = 99
            End If
        Next

        'Totalen reeks Wed2B 1-100
        TotPnt = 0 : NotRead = False : StartTop = 99
        For x = 1 To 100
            TotPntSpW2B(x) = New Label
            With TotPntSpW2B(x)
                .Font = BHFont
                .AutoSize = False
                .BackColor = Color.White

                .BorderStyle = BorderStyle.FixedSingle
                .Height = 15 : .Width = 31
                .TextAlign = ContentAlignment.MiddleCenter
            End With

            If W2B(x) = 255 Then NotRead = True
            If Not NotRead Then
                If Not Form2.ForfaitT(2) And Not Form2.ForfaitB(2) Then
                    TotPnt += W2B(x)
                    TotPntSpW2B(x).Text = TotPnt
                    BEHBILS2B = TotPnt
                Else
                    TotPntSpW2B(x).Text = ""
                End If
            End If

            If x < 51 Then
                TotPntSpW2B(x).Location = New Point(PntSpW2B(1).Bounds.Right, StartTop)
                Panel1.Controls.Add(TotPntSpW2B(x))
            Else
                TotPntSpW2B(x).Location = New Point(PntSpW2B(51).Bounds.Right, StartTop)
                Panel2.Controls.Add(TotPntSpW2B(x))
            End If

            StartTop += 15
            If x = 50 Then
                StartTop = 99
            End If
        Next

        StartTop = 99
        ' Beurten shows the row number 1 to 100, so row 51 on Panel2 reads 51. It has no font set,
        ' so it keeps its default font.
        For x = 1 To 100 'Wed1 & 2
            Beurten(x) = New Label
            With Beurten(x)
                .AutoSize = False
                .BackColor = Color.White

                .BorderStyle = BorderStyle.FixedSingle
                .Height = 15 : .Width = 33
                .TextAlign = ContentAlignment.MiddleCenter
                .Text = x
            End With

            If x < 51 Then
                Beurten(x).Location = New Point(TotPntSpW2B(1).Bounds.Right + 1, StartTop)
                Panel1.Controls.Add(Beurten(x))
            Else
                Beurten(x).Location = New Point(TotPntSpW2B(51).Bounds.Right + 1, StartTop)
                Panel2.Controls.Add(Beurten(x))
            End If
            StartTop += 15
            If x = 50 Then
                StartTop = 99
            End If
        Next

        'Knoppen Einde beurten voor Wed3 (Wed1 & 2)
        Dim Teller2 As Byte = 118
        StartTop = 99
        For x = 1 To 100
            EPunten(x) = New Label
            With EPunten(x)
                .AutoSize = False
                .BackColor = Color.White

                .BorderStyle = BorderStyle.FixedSingle
                .Height = 15 : .Width = 33
                .TextAlign = ContentAlignment.MiddleCenter
                ' Teller2 starts at 118 and drops by 2 on each row while it is above 0. Row 1
                ' shows 11.8, row 2 shows 11.6, and row 60 reaches 0. Rows 60 to 100 then all show
                ' 0, because Teller2 is no longer above 0 and stops falling.
                .Text = Val(Teller2 / 10)
                If Teller2 > 0 Then Teller2 -= 2
            End With

            If x < 51 Then
                EPunten(x).Location = New Point(Beurten(1).Bounds.Right, StartTop)
                Panel1.Controls.Add(EPunten(x))
            Else
                EPunten(x).Location = New Point(Beurten(51).Bounds.Right, StartTop)
                Panel2.Controls.Add(EPunten(x))
            End If

            StartTop += 15
            If x = 50 Then
                StartTop = 99
            End If
        Next
        NotRead = False : StartTop = 99
        For x = 1 To 100
            PntSpW3A(x) = New Label
            With PntSpW3A(x)
                .Font = BHFont
                .AutoSize = False
                .BackColor = Color.White

                .BorderStyle = BorderStyle.FixedSingle
                .Height = 15 : .Width = 30
                .TextAlign = ContentAlignment.MiddleCenter
            End With

            If W3A(x) = 255 Then NotRead = True
            If Not NotRead Then
                If Not Form2.ForfaitT(3) And Not Form2.ForfaitB(3) Then
                    PntSpW3A(x).Text = W3A(x)
                End If
            End If

            If x < 51 Then
                ' Match 3's columns start after EPunten with a 1-pixel gap, so the Beurten and
                ' EPunten columns sit between matches 2 and 3.
                PntSpW3A(x).Location = New Point(EPunten(1).Bounds.Right + 1, StartTop)
                Panel1.Controls.Add(PntSpW3A(x))
            Else
                PntSpW3A(x).Location = New Point(EPunten(51).Bounds.Right + 1, StartTop)
                Panel2.Controls.Add(PntSpW3A(x))
            End If

            StartTop += 15
            If x = 50 Then
                StartTop = 99
            End If
        Next

        'Totaalpunten reeks Wed3A
        TotPnt = 0 : NotRead = False : StartTop = 99
        For x = 1 To 100

            TotPntSpW3A(x) = New Label
            With TotPntSpW3A(x)
                .Font = BHFont
                .AutoSize = False
                .BackColor = Color.White

                .BorderStyle = BorderStyle.FixedSingle
                .Height = 15 : .Width = 30
                .TextAlign = ContentAlignment.MiddleCenter
            End With

            If W3A(x) = 255 Then NotRead = True
            If Not NotRead Then
                If Not Form2.ForfaitT(3) And Not Form2.ForfaitB(3) Then
                    ' Works the same way as match 1: the total stops at the first 255 and
                    ' BEHBILS3A keeps the last value shown.
                    TotPnt += W3A(x)
                    TotPntSpW3A(x).Text = TotPnt
                    BEHBILS3A = TotPnt
                Else
                    TotPntSpW3A(x).Text = ""
                End If
            End If

            If x < 51 Then
                TotPntSpW3A(x).Location = New Point(PntSpW3A(1).Bounds.Right, StartTop)
                Panel1.Controls.Add(TotPntSpW3A(x))
            Else
                TotPntSpW3A(x).Location = New Point(PntSpW3A(51).Bounds.Right, StartTop)
                Panel2.Controls.Add(TotPntSpW3A(x))
            End If

            StartTop += 15
            If x = 50 Then
                StartTop = 99
            End If
        Next

        NotRead = False : StartTop = 99
        For x = 1 To 100

            PntSpW3B(x) = New Label
            With PntSpW3B(x)
                .Font = BHFont
                .AutoSize = False
                .BackColor = Color.White

                .BorderStyle = BorderStyle.FixedSingle
                .Height = 15 : .Width = 31
                .TextAlign = ContentAlignment.MiddleCenter
            End With

            If W3B(x) = 255 Then
                NotRead = True
            End If
            If Not NotRead Then
                If Not Form2.ForfaitT(3) And Not Form2.ForfaitB(3) Then
                    PntSpW3B(x).Text = W3B(x)
                End If
            End If

            If x < 51 Then
                PntSpW3B(x).Location = New Point(TotPntSpW3A(1).Bounds.Right, StartTop)
                Panel1.Controls.Add(PntSpW3B(x))
            Else
                PntSpW3B(x).Location = New Point(TotPntSpW3A(51).Bounds.Right, StartTop)
                Panel2.Controls.Add(PntSpW3B(x))
            End If

            StartTop += 15
            If x = 50 Then
                StartTop = 99
            End If
        Next

        'Totalen reeks Wed3B 1-100
        TotPnt = 0 : NotRead = False : StartTop = 99
        For x = 1 To 100
            TotPntSpW3B(x) = New Label
            With TotPntSpW3B(x)
                .Font = BHFont
                .AutoSize = False
                .BackColor = Color.White

                .BorderStyle = BorderStyle.FixedSingle
                .Height = 15 : .Width = 33
                .TextAlign = ContentAlignment.MiddleCenter
            End With

            If W3B(x) = 255 Then NotRead = True
            If Not NotRead Then
                If Not Form2.ForfaitT(3) And Not Form2.ForfaitB(3) Then
                    TotPnt += W3B(x)
                    TotPntSpW3B(x).Text = TotPnt
                    BEHBILS3B = TotPnt
                Else
                    TotPntSpW3B(x).Text = ""
                End If
            End If

            If x < 51 Then
                TotPntSpW3B(x).Location = New Point(PntSpW3B(1).Bounds.Right, StartTop)
                Panel1.Controls.Add(TotPntSpW3B(x))
            Else
                TotPntSpW3B(x).Location = New Point(PntSpW3B(51).Bounds.Right, StartTop)
                Panel2.Controls.Add(TotPntSpW3B(x))
            End If

            StartTop += 15
            If x = 50 Then
                StartTop = 99
            End If
        Next

        NotRead = False : StartTop = 99
        For x = 1 To 100

            PntSpW4A(x) = New Label
            With PntSpW4A(x)

                .Font = BHFont
                .AutoSize = False
                .BackColor = Color.White

                .BorderStyle = BorderStyle.FixedSingle
                .Height = 15 : .Width = 39
                .TextAlign = ContentAlignment.MiddleCenter
            End With

            If W4A(x) = 255 Then
                NotRead = True
            End If
            If Not NotRead Then
                If Not Form2.ForfaitT(4) And Not Form2.ForfaitB(4) Then
                    PntSpW4A(x).Text = W4A(x)
                End If
            End If

            If x < 51 Then
                ' The widths add up from x 3: match 1 uses 158 pixels, match 2 uses 124, Beurten
                ' and EPunten use 66, match 3 uses 124 and match 4 uses 158, with four 1-pixel
                ' gaps. The last column therefore ends at 637, inside the 640-pixel panel width.
                PntSpW4A(x).Location = New Point(TotPntSpW3B(1).Bounds.Right + 1, StartTop)
                Panel1.Controls.Add(PntSpW4A(x))
            Else
                PntSpW4A(x).Location = New Point(TotPntSpW3B(51).Bounds.Right + 1, StartTop)
                Panel2.Controls.Add(PntSpW4A(x))
            End If

            StartTop += 15
            If x = 50 Then
                StartTop = 99
            End If
        Next

        'Totaalpunten reeks Wed4A
        TotPnt = 0 : NotRead = False : StartTop = 99
        For x = 1 To 100

            TotPntSpW4A(x) = New Label
            With TotPntSpW4A(x)
                .Font = BHFont
                .AutoSize = False
                .BackColor = Color.White

                .BorderStyle = BorderStyle.FixedSingle
                .Height = 15 : .Width = 40
                .TextAlign = ContentAlignment.MiddleCenter
            End With

            If W4A(x) = 255 Then
                NotRead = True
            End If
            ' This column tests NotRead and the forfeit flags in one condition, so every row from
            ' the first 255 on, and every row of a forfeited match, has its Text set to ""
            ' explicitly.
            If Not NotRead And Not Form2.ForfaitT(4) And Not Form2.ForfaitB(4) Then
                TotPnt += W4A(x)
                TotPntSpW4A(x).Text = TotPnt
                BEHBILS4A = TotPnt
            Else
                TotPntSpW4A(x).Text = ""
            End If

            If x < 51 Then
                TotPntSpW4A(x).Location = New Point(PntSpW4A(1).Bounds.Right, StartTop)
                Panel1.Controls.Add(TotPntSpW4A(x))
            Else
                TotPntSpW4A(x).Location = New Point(PntSpW4A(51).Bounds.Right, StartTop)
                Panel2.Controls.Add(TotPntSpW4A(x))
            End If

            StartTop += 15
            If x = 50 Then
                StartTop = 99
            End If
        Next

        NotRead = False : StartTop = 99
        For x = 1 To 100
            PntSpW4B(x) = New Label
            With PntSpW4B(x)

                .Font = BHFont
                .AutoSize = False
                .BackColor = Color.White

                .BorderStyle = BorderStyle.FixedSingle
                .Height = 15 : .Width = 40
                .TextAlign = ContentAlignment.MiddleCenter
            End With

            If W4B(x) = 255 Then
                NotRead = True
            End If
            If Not NotRead Then
                If Not Form2.ForfaitT(4) And Not Form2.ForfaitB(4) Then
                    PntSpW4B(x).Text = W4B(x)
                End If
            End If

            If x < 51 Then
                PntSpW4B(x).Location = New Point(TotPntSpW4A(1).Bounds.Right, StartTop)
                Panel1.Controls.Add(PntSpW4B(x))
            Else
                PntSpW4B(x).Location = New Point(TotPntSpW4A(51).Bounds.Right, StartTop)
                Panel2.Controls.Add(PntSpW4B(x))
            End If

            StartTop += 15
            If x = 50 Then
                StartTop = 99
            End If
        Next

        'Totalen reeks Wed4B 1-100
        TotPnt = 0 : NotRead = False : StartTop = 99
        For x = 1 To 100
            TotPntSpW4B(x) = New Label
            With TotPntSpW4B(x)
                .Font = BHFont
                .AutoSize = False
                .BackColor = Color.White

                .BorderStyle = BorderStyle.FixedSingle
                .Height = 15 : .Width = 39
                .TextAlign = ContentAlignment.MiddleCenter
            End With

            If W4B(x) = 255 Then NotRead = True
            If Not NotRead Then
                If Not Form2.ForfaitT(4) And Not Form2.ForfaitB(4) Then
                    ' The last side B total of match 4 stays in BEHBILS4B, like the other BEHBILS
                    ' values.
                    TotPnt += W4B(x)
                    TotPntSpW4B(x).Text = TotPnt
                    BEHBILS4B = TotPnt
                Else
                    TotPntSpW4B(x).Text = ""
                End If
            End If

            If x < 51 Then
                TotPntSpW4B(x).Location = New Point(PntSpW4B(1).Bounds.Right, StartTop)
                Panel1.Controls.Add(TotPntSpW4B(x))
            Else
                TotPntSpW4B(x).Location = New Point(PntSpW4B(51).Bounds.Right, StartTop)
                Panel2.Controls.Add(TotPntSpW4B(x))
            End If

            StartTop += 15
            If x = 50 Then
                StartTop = 99
            End If
        Next

        '   ZWART   ZWART   ZWART   ZWART   ZWART   
        Zwart.SendToBack() : Zwart2.SendToBack()
        ' The backdrops go behind every label added since they were placed, and the panels go
        ' behind the form's other controls.
        Panel1.SendToBack() : Panel2.SendToBack()
        ' Panel2 sits level with Panel1, 15 pixels to the right of it.
        Panel2.Top = Panel1.Top
        Panel2.Left = Panel1.Bounds.Right + 15

        ' MakeFile runs only after every label has its text and position and both panels are
        ' placed.
        MakeFile()

        ' With 50 turns or fewer in every match, only pb1 is used: it is centred on half of
        ' Scorebord.ResH, and the buttons sit 25 pixels to its right. Panel2View is only ever set
        ' to True in this method, never back to False.
        If Not Panel2View Then
            pb1.Left = Scorebord.ResH / 2 - pb1.Width / 2
            Button2.Left = pb1.Bounds.Right + 25
            Button4.Left = Button2.Left
        Else
            ' With more than 50 turns in any match, pb1 and pb2 sit side by side from the left,
            ' and the gaps are scaled by Scorebord.Verhh like the buttons.
            pb1.Left = 25 * Scorebord.Verhh
            pb2.Left = pb1.Bounds.Right + 10 * Scorebord.Verhh

            Button2.Left = pb2.Bounds.Right + 25 * Scorebord.Verhh
            Button4.Left = Button2.Left

        End If

        Gordijn.Visible = False
        ' The form is TopMost while pending messages are processed, which brings it to the front,
        ' and is set back to normal before the method returns.
        TopMost = True

        Application.DoEvents()
        Cursor = Form2.cur
        ' Turns window redrawing back on so that everything built above appears in one repaint.
        LockWindowUpdate(0)
        TopMost = False
    End Sub

End Class
