''' <summary>
''' A dialog that offers up to three substitute players for a player at place 1 to 4, reading home
''' or away team data from Form2. On load it scales and centres every control by Scorebord.Verhh. It
''' then picks the roster entries that are not among the four selected players and works out the
''' points each would play. Next it compacts them into the top rows and flags any whose original
''' points break the order of the neighbouring places. Row background colours carry the state:
''' LightGray means empty, OrangeRed means warned and Lime means highlighted, while the visible S
''' marker tracks the chosen row. Clicks and arrow keys (GoDown, GoUp) move the highlight, and OK
''' copies the chosen name, points and ID out before closing with OK. The caller must set
''' TevervangenSpeler, SpelerTSP, TevervangenSpelerPlaats, MinimumTSP and VervangingVoorUitploeg
''' before showing the dialog, because Load reads them.
''' </summary>
Public Class SpelersAanpassen
    ''' <summary>
    ''' Points of the player being replaced. Load shows them next to that player's name.
    ''' </summary>
    Friend SpelerTSP As Byte = 0
    Friend SpelerTSPORG As Byte = 0
    ''' <summary>
    ''' Floor value that replaces a candidate's current points when those points are below the
    ''' minimum for the place being filled.
    ''' </summary>
    Friend MinimumTSP As Byte
    ''' <summary>
    ''' True makes Load read the away arrays and thresholds (UitPloeg..., MinimimumTSPB, TSPSB1 to
    ''' 4). False makes it read the home set (ThuisPloeg..., MinimimumTSPA, TSPST1 to 4).
    ''' </summary>
    Friend VervangingVoorUitploeg As Boolean
    ''' <summary>
    ''' TevervangenSpelerPlaats indexes the minimum arrays and picks which neighbour checks run.
    ''' Only values 1 to 4 have a Case, so any other value leaves every row unwarned.
    ''' </summary>
    Friend TevervangenSpeler As String = "" : Friend TevervangenSpelerPlaats As Byte
    Friend VervangenDoorSpeler As String = "" : Friend VervangenDoorSpelerTSP As String = "" : Friend VervangenDoorSpelerPlaats As Byte = 0
    ''' <summary>
    ''' Candidate ID per row, indices 1 to 3 (index 0 is not used). IDs move with the names when
    ''' rows are compacted, so row k's ID always belongs to row k's name.
    ''' </summary>
    Private VervangSpelerID(3) As String
    ''' <summary>
    ''' Output of the dialog: the ID of the chosen row, set only when OK finds a visible marker.
    ''' </summary>
    Friend VervangenSpelerID As String = ""
    ''' <summary>
    ''' Original points per row, indices 1 to 3. They are shown in the PNT column and are the values
    ''' the warning checks compare.
    ''' </summary>
    Private TSPORG(3) As Byte
    ''' <summary>
    ''' Per-row flag that the candidate breaks the order of places. Clicks and arrow moves use it to
    ''' paint OrangeRed back onto a row they leave and to decide whether Waarschuwing shows.
    ''' </summary>
    Private WarningColor(3) As Boolean

    ''' <summary>
    ''' Starts from Cancel so the dialog reports Cancel and leaves Form2 untouched when no marker is
    ''' visible, for example when every filled row is warned and none was picked. Each block
    ''' overwrites the outputs, so if several markers were visible the last one would win.
    ''' </summary>
    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        If S1.Visible = True Then
            Form2.VervangenSpeler = VervangSpeler1.Text : VervangenSpelerID = VervangSpelerID(1)
            ' The text is copied as displayed, so VervangenTSP carries the derived points
            ' (possibly raised to MinimumTSP), not the original points in the PNT column.
            Form2.VervangenTSP = VervangPunten1.Text
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
        If S2.Visible = True Then
            VervangenSpelerID = VervangSpelerID(2)
            Form2.VervangenSpeler = VervangSpeler2.Text
            Form2.VervangenTSP = VervangPunten2.Text
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
        If S3.Visible = True Then
            VervangenSpelerID = VervangSpelerID(3)
            Form2.VervangenSpeler = VervangSpeler3.Text
            Form2.VervangenTSP = VervangPunten3.Text
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without touching Form2 or VervangenSpelerID.
    ''' </summary>
    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub SpelesAanpassen_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Cursor = Form2.cur
        ' Clears the per-row original points and warning flags before the rows are rebuilt below.
        For i = 0 To 3
            TSPORG(i) = 0 : WarningColor(i) = False
        Next
        '--------------------------------------Align buttons , pictures and labels
        Me.Width = 1480 * Scorebord.Verhh : Me.Height = 750 * Scorebord.Verhh
        Me.Left = Scorebord.ResH / 2 - Me.Width / 2
        Me.Top = Scorebord.ResV / 2 - Me.Height / 2

        With Titel
            .Width = Me.Width - 40 * Scorebord.Verhh
            .Height = 100 * Scorebord.Verhh
            .Top = 20 * Scorebord.Verhh
            .Left = 20 * Scorebord.Verhh
            ' The title font is scaled by the same factor. Most later controls reuse
            ' TVVSpeler.Font, so only Titel, TVVSpeler and Label1 scale their own.
            .Font = New Font(Titel.Font.Name, Titel.Font.Size * Scorebord.Verhh)
        End With

        ' Controls are placed relative to ones already placed (Titel.Bottom, TVVSpeler.Right and
        ' so on), so the order of these With blocks matters. Moving a block above the control it
        ' refers to would make it read unscaled designer values.
        With TVVSpeler
            .Width = 706 * Scorebord.Verhh
            .Height = 72 * Scorebord.Verhh
            .Left = Titel.Left
            .Top = Titel.Bottom + 20 * Scorebord.Verhh
            .Font = New Font(TVVSpeler.Font.Name, TVVSpeler.Font.Size * Scorebord.Verhh)
        End With

        With TVVTSP
            .Width = 125 * Scorebord.Verhh
            .Height = TVVSpeler.Height
            .Left = TVVSpeler.Right + 5 * Scorebord.Verhh
            .Top = TVVSpeler.Top
            .Font = TVVSpeler.Font
        End With
        With Ploegnaam
            .Height = TVVSpeler.Height
            .Left = TVVTSP.Right + 5 * Scorebord.Verhh
            .Top = TVVSpeler.Top
            .Font = TVVSpeler.Font
            ' Width is computed after Left so that Ploegnaam stretches exactly to Titel's right
            ' edge.
            .Width = Titel.Right - Ploegnaam.Left
        End With
        With TVVLabel
            .Width = Titel.Width
            .Height = 72 * Scorebord.Verhh
            .Left = Titel.Left
            .Top = TVVSpeler.Bottom + 20 * Scorebord.Verhh
            .Font = TVVSpeler.Font
        End With


        With Label1
            .Width = 152 * Scorebord.Verhh
            .Height = 47 * Scorebord.Verhh
            .Left = 988 * Scorebord.Verhh
            .Top = TVVLabel.Bottom + 20 * Scorebord.Verhh
            .Font = New Font(Label1.Font.Name, Label1.Font.Size * Scorebord.Verhh)
        End With
        With Label2
            .Width = Label1.Width
            .Height = Label1.Height
            .Left = Label1.Right + 8 * Scorebord.Verhh
            .Top = Label1.Top
            .Font = Label1.Font
        End With
        ' All three row markers start hidden. Only the row chosen at the end of Load, or later by
        ' a click or arrow key, becomes visible.
        With S1
            .Visible = False
            .Height = 72 * Scorebord.Verhh
            .Width = .Height
            .Left = 195 * Scorebord.Verhh
            .Top = 378 * Scorebord.Verhh
        End With
        With S2
            .Visible = False
            .Height = S1.Height
            .Width = S1.Width
            .Left = S1.Left
            .Top = S1.Bottom + 8 * Scorebord.Verhh
        End With
        With S3
            .Visible = False
            .Height = S1.Height
            .Width = S1.Width
            .Left = S1.Left
            .Top = S2.Bottom + 8 * Scorebord.Verhh
        End With
        With VervangSpeler1
            .Width = 706 * Scorebord.Verhh
            .Height = S1.Height
            .Top = S1.Top
            .Left = S1.Right + 8 * Scorebord.Verhh
            .Font = TVVSpeler.Font
        End With
        With VervangSpeler2
            .Width = VervangSpeler1.Width
            .Height = S1.Height
            .Top = S2.Top
            .Left = VervangSpeler1.Left
            .Font = TVVSpeler.Font
        End With
        With VervangSpeler3
            .Width = VervangSpeler1.Width
            .Height = S1.Height
            .Top = S3.Top
            .Left = VervangSpeler1.Left
            .Font = TVVSpeler.Font
        End With
        ' The PNT column, aligned under Label1, shows original points. The VervangPunten column
        ' under Label2 shows the derived points that OK passes on.
        With PNT1
            .Width = Label1.Width
            .Height = S1.Height
            .Top = S1.Top
            .Left = Label1.Left
            .Font = TVVSpeler.Font
        End With
        With PNT2
            .Width = Label1.Width
            .Height = S1.Height
            .Top = S2.Top
            .Left = Label1.Left
            .Font = TVVSpeler.Font
        End With
        With PNT3
            .Width = Label1.Width
            .Height = S1.Height
            .Top = S3.Top
            .Left = Label1.Left
            .Font = TVVSpeler.Font
        End With
        With VervangPunten1
            .Width = Label1.Width
            .Height = S1.Height
            .Top = S1.Top
            .Left = Label2.Left
            .Font = TVVSpeler.Font
        End With
        With VervangPunten2
            .Width = Label1.Width
            .Height = S1.Height
            .Top = S2.Top
            .Left = Label2.Left
            .Font = TVVSpeler.Font
        End With
        With VervangPunten3
            .Width = Label1.Width
            .Height = S1.Height
            .Top = S3.Top
            .Left = Label2.Left
            .Font = TVVSpeler.Font
        End With
        ' Warning text that the click and arrow handlers show only while a warned row is
        ' highlighted.
        With Waarschuwing
            .Height = 105 * Scorebord.Verhh
            .Width = 450 * Scorebord.Verhh
            .Font = Label1.Font
            .Left = 20 * Scorebord.Verhh
            .Top = S3.Bottom + 20 * Scorebord.Verhh
            .Font = TVVSpeler.Font
            .Visible = False
        End With
        ' Cancel is right-aligned with the row 3 name box. OK sits to its left with a 40-unit
        ' scaled gap, because both buttons share Cancel's width (210 design units).
        With Cancel_Button
            .Width = 210 * Scorebord.Verhh
            .Height = S1.Height
            .Font = TVVSpeler.Font
            .Left = VervangSpeler3.Right - .Width
            .Top = VervangSpeler3.Bottom + 20 * Scorebord.Verhh
        End With

        With OK_Button
            .Width = Cancel_Button.Width
            .Height = S1.Height
            .Font = TVVSpeler.Font
            .Left = Cancel_Button.Left - Cancel_Button.Width - 40 * Scorebord.Verhh
            .Top = Cancel_Button.Top
        End With
        ' AchterOk and AchterCan are frames 8 scaled units larger on every side, placed behind the
        ' buttons. Which one is visible decides what Enter presses in ProcessCmdKey.
        With AchterOk
            .Width = Cancel_Button.Width + 16 * Scorebord.Verhh
            .Height = Cancel_Button.Height + 16 * Scorebord.Verhh
            .Left = OK_Button.Left - 8 * Scorebord.Verhh
            .Top = OK_Button.Top - 8 * Scorebord.Verhh
            .Visible = False
        End With
        With AchterCan
            .Width = Cancel_Button.Width + 16 * Scorebord.Verhh
            .Height = Cancel_Button.Height + 16 * Scorebord.Verhh
            .Left = Cancel_Button.Left - 8 * Scorebord.Verhh
            .Top = AchterOk.Top
            .Select()
        End With
        '----------------------------------------------
        TVVSpeler.Text = TevervangenSpeler : TVVTSP.Text = SpelerTSP
        ' tmp holds candidate names, orgtsp the points each would play and x counts candidates
        ' found. y marks a roster entry found in the selection.
        Dim tmp(3) As String, orgtsp(3) As Byte, pl(3) As String, x As Byte = 0, y As Boolean = False
        ' min(k) is True only when row k holds a real candidate. It decides whether the row is
        ' filled or painted LightGray.
        Dim min(3) As Boolean
        ' Minimum points for the place being replaced, home (A) and away (B). The place 1 and
        ' place 4 checks compare them with neighbouring minimums.
        Dim maxA As Byte = Form2.MinimimumTSPA(TevervangenSpelerPlaats) : Dim maxB As Byte = Form2.MinimimumTSPB(TevervangenSpelerPlaats)

        ' Any failure inside jumps to the Catch message. That includes a fourth unselected roster
        ' entry, which makes x = 4 and writes tmp(4) outside the 0 to 3 range.
        Try
            If VervangingVoorUitploeg = False Then

                '   Select gewoon de spelers die niet in de selected spelers lijst staan
                '   ($UitspelersSel niet gebruiken, want die is alfabetisch, niet in volgorde van plaats
                '   Sla de data op in de tmp en TSP array's (resp naam en TSP van spelers uit $ThuisPloegSpelers
                '   op plaats 1 t/m 4 (e.g. als er spelers op plaats 1,2, en 4 zijn geselecteerd, bevat $ThuisPloegSpelers nog
                '   de namen van spelers op plaats 3, 5,6,7)
                For i = 1 To 7
                    ' Reset per roster entry: an entry is a candidate only if none of the four
                    ' selection slots holds the same name text.
                    y = False
                    ' Lets pending window messages run while the loop works.
                    Application.DoEvents()
                    For j = 1 To 4
                        If Form2.ThuisPloegSpelers(i) = Form2.ThuisSpelersSel(j) Then
                            y = True
                        End If
                    Next
                    If y = False Then
                        ' x numbers candidates in roster order (1 to 7), so rows follow place
                        ' order.
                        x += 1
                        tmp(x) = Form2.ThuisPloegSpelers(i) : orgtsp(x) = Form2.ThuisspelersOrgTSP(i)
                        VervangSpelerID(x) = Form2.ThuisPloegSpelersID(i)
                        TSPORG(x) = Form2.ThuisspelersOrgTSP(i)
                    End If
                Next

                '------------------------------------------------------------------------
                ' 28-02-2012: zie omschrijving hierboven
                For i = 1 To 7
                    ' The second pass turns each candidate's current points into points to play.
                    ' For example, with a minimum of 50 for the place, current points of 40 become
                    ' MinimumTSP, while 55 stays 55. min(k) is set only when a non-empty roster
                    ' name matches, so an empty slot stays unflagged. If a name appears twice, the
                    ' later entry's points win.
                    If Form2.ThuisPloegSpelers(i) <> "" And Form2.ThuisPloegSpelers(i) = tmp(1) Then
                        If Form2.ThuisPloegSpelersTSP(i) < Form2.MinimimumTSPA(TevervangenSpelerPlaats) Then
                            orgtsp(1) = MinimumTSP
                        Else
                            orgtsp(1) = Form2.ThuisPloegSpelersTSP(i)
                        End If
                        min(1) = True
                    End If
                    If Form2.ThuisPloegSpelers(i) <> "" And Form2.ThuisPloegSpelers(i) = tmp(2) Then
                        If Form2.ThuisPloegSpelersTSP(i) < Form2.MinimimumTSPA(TevervangenSpelerPlaats) Then
                            orgtsp(2) = MinimumTSP
                        Else
                            orgtsp(2) = Form2.ThuisPloegSpelersTSP(i)
                        End If
                        min(2) = True
                    End If
                    If Form2.ThuisPloegSpelers(i) <> "" And Form2.ThuisPloegSpelers(i) = tmp(3) Then
                        If Form2.ThuisPloegSpelersTSP(i) < Form2.MinimimumTSPA(TevervangenSpelerPlaats) Then
                            orgtsp(3) = MinimumTSP
                        Else
                            orgtsp(3) = Form2.ThuisPloegSpelersTSP(i)
                        End If
                        min(3) = True
                    End If
                Next
                '------------------------------------------------------------------------
            Else
                ' Away-team branch: the same two passes against UitPloeg arrays, UitSpelersSel and
                ' MinimimumTSPB.
                x = 0
                For i = 1 To 7
                    y = False
                    Application.DoEvents()
                    For j = 1 To 4
                        If Form2.UitPloegSpelers(i) = Form2.UitSpelersSel(j) Then
                            y = True
                        End If
                    Next
                    If y = False Then
                        x += 1
                        tmp(x) = Form2.UitPloegSpelers(i) : orgtsp(x) = Form2.UitspelersOrgTSP(i)
                        VervangSpelerID(x) = Form2.UitPloegSpelersID(i)
                        TSPORG(x) = Form2.UitspelersOrgTSP(i)
                    End If
                Next


                '------------------------------------------------------------------------
                ' 28-02-2012: zie omschrijving hierboven
                For i = 1 To 7
                    ' The away counterpart of the home pass: points below MinimimumTSPB for the
                    ' place become MinimumTSP.
                    If Form2.UitPloegSpelers(i) <> "" And Form2.UitPloegSpelers(i) = tmp(1) Then
                        If Form2.UitPloegSpelersTSP(i) < Form2.MinimimumTSPB(TevervangenSpelerPlaats) Then
                            orgtsp(1) = MinimumTSP
                        Else
                            orgtsp(1) = Form2.UitPloegSpelersTSP(i)
                        End If
                        min(1) = True
                    End If
                    If Form2.UitPloegSpelers(i) <> "" And Form2.UitPloegSpelers(i) = tmp(2) Then
                        If Form2.UitPloegSpelersTSP(i) < Form2.MinimimumTSPB(TevervangenSpelerPlaats) Then
                            orgtsp(2) = MinimumTSP
                        Else
                            orgtsp(2) = Form2.UitPloegSpelersTSP(i)
                        End If
                        min(2) = True
                    End If
                    If Form2.UitPloegSpelers(i) <> "" And Form2.UitPloegSpelers(i) = tmp(3) Then
                        If Form2.UitPloegSpelersTSP(i) < Form2.MinimimumTSPB(TevervangenSpelerPlaats) Then
                            orgtsp(3) = MinimumTSP
                        Else
                            orgtsp(3) = Form2.UitPloegSpelersTSP(i)
                        End If
                        min(3) = True
                    End If
                Next
                '------------------------------------------------------------------------
            End If

            ' These shifts move the filled names upward, so filled rows always sit above empty
            ' ones. For example, {"", "", C} becomes {"", C, ""} here and then {C, "", ""} below.
            ' The candidates' IDs and original TSP (VervangSpelerID, TSPORG) move with them.
            If tmp(2) = "" And tmp(3) <> "" Then
                tmp(2) = tmp(3) : tmp(3) = ""
                orgtsp(2) = orgtsp(3) : orgtsp(3) = 0
                min(2) = min(3) : min(3) = False
                VervangSpelerID(2) = VervangSpelerID(3) : VervangSpelerID(3) = ""
                TSPORG(2) = TSPORG(3) : TSPORG(3) = 0
            End If

            ' The inner check is repeated after moving row 2 up, so both gaps close. For example,
            ' {"", B, C} becomes {B, "", C} and then {B, C, ""}. Afterwards filled rows always
            ' form an unbroken run from row 1, which GoDown and GoUp rely on.
            If tmp(1) = "" And tmp(2) <> "" Then
                tmp(1) = tmp(2) : tmp(2) = ""
                orgtsp(1) = orgtsp(2) : orgtsp(2) = 0
                min(1) = min(2) : min(2) = False
                VervangSpelerID(1) = VervangSpelerID(2) : VervangSpelerID(2) = ""
                TSPORG(1) = TSPORG(2) : TSPORG(2) = 0
                If tmp(2) = "" And tmp(3) <> "" Then
                    tmp(2) = tmp(3) : tmp(3) = ""
                    orgtsp(2) = orgtsp(3) : orgtsp(3) = 0
                    min(2) = min(3) : min(3) = False
                    VervangSpelerID(2) = VervangSpelerID(3) : VervangSpelerID(3) = ""
                    TSPORG(2) = TSPORG(3) : TSPORG(3) = 0
                End If
            End If

            ' Filled rows show name, derived points and original points. Empty rows are cleared
            ' and painted LightGray. Every later handler treats LightGray as the sole marker of
            ' "no candidate here", so no other state may use that colour.
            If min(1) = True Then
                VervangSpeler1.Text = tmp(1)
                VervangPunten1.Text = orgtsp(1)
                PNT1.Text = TSPORG(1)
            Else
                PNT1.Text = "" : VervangSpeler1.Text = "" : VervangPunten1.Text = ""
                VervangSpeler1.BackColor = Color.LightGray
            End If
            If min(2) = True Then
                VervangSpeler2.Text = tmp(2)
                VervangPunten2.Text = orgtsp(2)
                PNT2.Text = TSPORG(2)
            Else
                PNT2.Text = "" : VervangSpeler2.Text = "" : VervangPunten2.Text = ""
                VervangSpeler2.BackColor = Color.LightGray
            End If
            If min(3) = True Then
                VervangSpeler3.Text = tmp(3)
                VervangPunten3.Text = orgtsp(3)
                PNT3.Text = TSPORG(3)
            Else
                PNT3.Text = "" : VervangSpeler3.Text = "" : VervangPunten3.Text = ""
                VervangSpeler3.BackColor = Color.LightGray
            End If

            ' The checks compare each filled row's original points (Val of the PNT text, so empty
            ' counts as 0) with the points shown at the neighbouring places on Form2. A row that
            ' fails is painted OrangeRed and flagged in WarningColor.
            If VervangingVoorUitploeg = False Then
                Select Case TevervangenSpelerPlaats
                    ' Place 1: a row is flagged when this place's minimum exceeds place 2's
                    ' minimum or its points exceed place 2's. For example, with TSPST2 = 45,
                    ' original points of 50 are flagged.
                    Case 1
                        If min(1) = True And (maxA > Form2.MinimimumTSPA(2) Or Val(PNT1.Text) > Val(Form2.TSPST2.Text)) Then
                            VervangSpeler1.BackColor = Color.OrangeRed : WarningColor(1) = True
                        End If
                        If min(2) = True And (maxA > Form2.MinimimumTSPA(2) Or Val(PNT2.Text) > Val(Form2.TSPST2.Text)) Then
                            VervangSpeler2.BackColor = Color.OrangeRed : WarningColor(2) = True
                        End If
                        If min(3) = True And (maxA > Form2.MinimimumTSPA(2) Or Val(PNT3.Text) > Val(Form2.TSPST2.Text)) Then
                            VervangSpeler3.BackColor = Color.OrangeRed : WarningColor(3) = True
                        End If
                    ' Place 2: points must lie between place 1's and place 3's, inclusive. For
                    ' example, with 40 and 60, points of 50 pass while 35 or 65 are flagged.
                    Case 2
                        If min(1) = True And (Val(PNT1.Text) < Val(Form2.TSPST1.Text) Or Val(PNT1.Text) > Val(Form2.TSPST3.Text)) Then
                            VervangSpeler1.BackColor = Color.OrangeRed : WarningColor(1) = True
                        End If
                        If min(2) = True And (Val(PNT2.Text) < Val(Form2.TSPST1.Text) Or Val(PNT2.Text) > Val(Form2.TSPST3.Text)) Then
                            VervangSpeler2.BackColor = Color.OrangeRed : WarningColor(2) = True
                        End If
                        If min(3) = True And (Val(PNT3.Text) < Val(Form2.TSPST1.Text) Or Val(PNT3.Text) > Val(Form2.TSPST3.Text)) Then
                            VervangSpeler3.BackColor = Color.OrangeRed : WarningColor(3) = True
                        End If
                    ' Place 3: points must lie between place 2's and place 4's, inclusive.
                    Case 3
                        If min(1) = True And (Val(PNT1.Text) < Val(Form2.TSPST2.Text) Or Val(PNT1.Text) > Val(Form2.TSPST4.Text)) Then
                            VervangSpeler1.BackColor = Color.OrangeRed : WarningColor(1) = True
                        End If
                        If min(2) = True And (Val(PNT2.Text) < Val(Form2.TSPST2.Text) Or Val(PNT2.Text) > Val(Form2.TSPST4.Text)) Then
                            VervangSpeler2.BackColor = Color.OrangeRed : WarningColor(2) = True
                        End If
                        If min(3) = True And (Val(PNT3.Text) < Val(Form2.TSPST2.Text) Or Val(PNT3.Text) > Val(Form2.TSPST4.Text)) Then
                            VervangSpeler3.BackColor = Color.OrangeRed : WarningColor(3) = True
                        End If
                    ' Place 4: rows whose points are below place 3's are flagged. Only row 3 also
                    ' compares maxA with MinimimumTSPA(4).
                    Case 4
                        If min(1) = True And Val(PNT1.Text) < Val(Form2.TSPST3.Text) Then
                            VervangSpeler1.BackColor = Color.OrangeRed : WarningColor(1) = True
                        End If
                        If min(2) = True And Val(PNT2.Text) < Val(Form2.TSPST3.Text) Then
                            VervangSpeler2.BackColor = Color.OrangeRed : WarningColor(2) = True
                        End If
                        If min(3) = True And (maxA < Form2.MinimimumTSPA(4) Or Val(PNT3.Text) < Val(Form2.TSPST3.Text)) Then
                            VervangSpeler3.BackColor = Color.OrangeRed : WarningColor(3) = True
                        End If
                End Select
            Else
                ' The same rules for the away team, using MinimimumTSPB and the TSPSB labels.
                Select Case TevervangenSpelerPlaats
                    Case 1
                        If min(1) = True And (maxB > Form2.MinimimumTSPB(2) Or Val(PNT1.Text) > Val(Form2.TSPSB2.Text)) Then
                            VervangSpeler1.BackColor = Color.OrangeRed : WarningColor(1) = True
                        End If
                        If min(2) = True And (maxB > Form2.MinimimumTSPB(2) Or Val(PNT2.Text) > Val(Form2.TSPSB2.Text)) Then
                            VervangSpeler2.BackColor = Color.OrangeRed : WarningColor(2) = True
                        End If
                        If min(3) = True And (maxB > Form2.MinimimumTSPB(2) Or Val(PNT3.Text) > Val(Form2.TSPSB2.Text)) Then
                            VervangSpeler3.BackColor = Color.OrangeRed : WarningColor(3) = True
                        End If
                    Case 2
                        If min(1) = True And (Val(PNT1.Text) < Val(Form2.TSPSB1.Text) Or Val(PNT1.Text) > Val(Form2.TSPSB3.Text)) Then
                            VervangSpeler1.BackColor = Color.OrangeRed : WarningColor(1) = True
                        End If
                        If min(2) = True And (Val(PNT2.Text) < Val(Form2.TSPSB1.Text) Or Val(PNT2.Text) > Val(Form2.TSPSB3.Text)) Then
                            VervangSpeler2.BackColor = Color.OrangeRed : WarningColor(2) = True
                        End If
                        If min(3) = True And (Val(PNT3.Text) < Val(Form2.TSPSB1.Text) Or Val(PNT3.Text) > Val(Form2.TSPSB3.Text)) Then
                            VervangSpeler3.BackColor = Color.OrangeRed : WarningColor(3) = True
                        End If
                    Case 3
                        If min(1) = True And (Val(PNT1.Text) < Val(Form2.TSPSB2.Text) Or Val(PNT1.Text) > Val(Form2.TSPSB4.Text)) Then
                            VervangSpeler1.BackColor = Color.OrangeRed : WarningColor(1) = True
                        End If
                        If min(2) = True And (Val(PNT2.Text) < Val(Form2.TSPSB2.Text) Or Val(PNT2.Text) > Val(Form2.TSPSB4.Text)) Then
                            VervangSpeler2.BackColor = Color.OrangeRed : WarningColor(2) = True
                        End If
                        If min(3) = True And (Val(PNT3.Text) < Val(Form2.TSPSB2.Text) Or Val(PNT3.Text) > Val(Form2.TSPSB4.Text)) Then
                            VervangSpeler3.BackColor = Color.OrangeRed : WarningColor(3) = True
                        End If
                    Case 4
                        If min(1) = True And Val(PNT1.Text) < Val(Form2.TSPSB3.Text) Then
                            VervangSpeler1.BackColor = Color.OrangeRed : WarningColor(1) = True
                        End If
                        If min(2) = True And Val(PNT2.Text) < Val(Form2.TSPSB3.Text) Then
                            VervangSpeler2.BackColor = Color.OrangeRed : WarningColor(2) = True
                        End If
                        If min(3) = True And (maxB < Form2.MinimimumTSPB(4) Or Val(PNT3.Text) < Val(Form2.TSPSB3.Text)) Then
                            VervangSpeler3.BackColor = Color.OrangeRed : WarningColor(3) = True
                        End If
                End Select
            End If

            ' All rows LightGray means no candidate at all, so the header says so and turns Aqua
            ' instead of naming the player and place.
            If VervangSpeler1.BackColor = Color.LightGray And VervangSpeler2.BackColor = Color.LightGray And VervangSpeler3.BackColor = Color.LightGray Then
                TVVLabel.Text = "Geen speler met reglementair te spelen punten beschikbaar"
                TVVLabel.BackColor = Color.Aqua
            Else
                TVVLabel.Text = TevervangenSpeler & " op plaats " & TevervangenSpelerPlaats & " vervangen door speler uit onderstaande lijst"
            End If

            ' The first filled row that is not warned gets the initial highlight and marker. If
            ' every filled row is warned, nothing is highlighted and OK returns Cancel until the
            ' user picks a row. The other unwarned rows keep their designer colour until a click
            ' or arrow repaints them Yellow.
            If WarningColor(1) = False And VervangSpeler1.BackColor <> Color.LightGray Then
                VervangSpeler1.BackColor = Color.Lime : S1.Visible = True
            ElseIf WarningColor(2) = False And VervangSpeler2.BackColor <> Color.LightGray Then
                VervangSpeler2.BackColor = Color.Lime : S2.Visible = True
            ElseIf WarningColor(3) = False And VervangSpeler3.BackColor <> Color.LightGray Then
                VervangSpeler3.BackColor = Color.Lime : S3.Visible = True
            End If

            ' Form2's timer is stopped and its counter reset on both the success and the failure
            ' path.
            Form2.Timer1.Stop()
            Form2.t1tick = 0
        Catch
            ' On any failure the message dialog is shown and disposed, then this form closes.
            Form2.Timer1.Stop()
            Form2.t1tick = 0
            Dialog7.Label1.Text = "Gegevens niet gevonden"
            Dialog7.ShowDialog() : Dialog7.Dispose()
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Empty (LightGray) rows ignore clicks. Otherwise the clicked row is highlighted, only its
    ''' marker is shown and the warning follows its flag. The other rows are repainted OrangeRed if
    ''' warned, or Yellow if filled.
    ''' </summary>
    Private Sub VervangSpeler1_Click(sender As Object, e As EventArgs) Handles VervangSpeler1.Click
        If VervangSpeler1.BackColor <> Color.LightGray Then
            S1.Visible = True : S2.Visible = False : S3.Visible = False
            VervangSpeler1.BackColor = Color.Lime
            If WarningColor(1) = True Then
                Waarschuwing.Visible = True
            Else
                Waarschuwing.Visible = False
            End If
            ' A single-line nested If: a warned row 2 turns OrangeRed, otherwise a filled row 2
            ' turns Yellow and an empty one stays LightGray.
            If WarningColor(2) = True Then VervangSpeler2.BackColor = Color.OrangeRed Else If VervangSpeler2.BackColor <> Color.LightGray Then VervangSpeler2.BackColor = Color.Yellow
            ' In a single-line If both statements belong to Then, so Exit Sub runs only for a
            ' warned row 3. Its only effect is to skip the Yellow repaint on the next line.
            If WarningColor(3) = True Then VervangSpeler3.BackColor = Color.OrangeRed : Exit Sub
            If VervangSpeler3.BackColor <> Color.LightGray Then VervangSpeler3.BackColor = Color.Yellow
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the row 1 handler, with row 2 as the clicked row.
    ''' </summary>
    Private Sub VervangSpeler2_Click(sender As Object, e As EventArgs) Handles VervangSpeler2.Click
        If VervangSpeler2.BackColor <> Color.LightGray Then
            S1.Visible = False : S2.Visible = True : S3.Visible = False
            VervangSpeler2.BackColor = Color.Lime
            If WarningColor(2) = True Then
                Waarschuwing.Visible = True
            Else
                Waarschuwing.Visible = False
            End If
            If WarningColor(1) = True Then VervangSpeler1.BackColor = Color.OrangeRed Else If VervangSpeler1.BackColor <> Color.LightGray Then VervangSpeler1.BackColor = Color.Yellow
            If WarningColor(3) = True Then VervangSpeler3.BackColor = Color.OrangeRed : Exit Sub
            If VervangSpeler3.BackColor <> Color.LightGray Then VervangSpeler3.BackColor = Color.Yellow
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the row 1 handler, with row 3 as the clicked row.
    ''' </summary>
    Private Sub VervangSpeler3_Click(sender As Object, e As EventArgs) Handles VervangSpeler3.Click
        If VervangSpeler3.BackColor <> Color.LightGray Then
            S1.Visible = False : S2.Visible = False : S3.Visible = True
            VervangSpeler3.BackColor = Color.Lime
            If WarningColor(3) = True Then
                Waarschuwing.Visible = True
            Else
                Waarschuwing.Visible = False
            End If
            If WarningColor(1) = True Then VervangSpeler1.BackColor = Color.OrangeRed Else If VervangSpeler1.BackColor <> Color.LightGray Then VervangSpeler1.BackColor = Color.Yellow
            If WarningColor(2) = True Then VervangSpeler2.BackColor = Color.OrangeRed : Exit Sub
            If VervangSpeler2.BackColor <> Color.LightGray Then VervangSpeler2.BackColor = Color.Yellow
        End If
    End Sub

    ''' <summary>
    ''' Runs before the focused control sees the key, so the arrows and Enter are consumed here by
    ''' returning True. Other keys reach no Return, so the function yields its default False.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        Select Case keyData
            Case Keys.Down
                Call Me.GoDown()
                Return True
            Case Keys.Up
                Call Me.GoUp()
                Return True
            ' Left and Right move the visible frame between OK and Cancel and focus that button.
            ' Only one frame is visible after either key.
            Case Keys.Left
                Me.AchterOk.Visible = True
                Me.AchterCan.Visible = False
                Me.OK_Button.Select()
                Return True
            Case Keys.Right
                Me.AchterCan.Visible = True
                Me.AchterOk.Visible = False
                Me.Cancel_Button.Select()
                Return True
            Case Keys.Enter

                ' Enter presses Cancel only while Cancel's frame is visible. Otherwise it presses
                ' OK, so Enter confirms when neither frame is shown.
                If Me.AchterCan.Visible = True Then
                    Me.Cancel_Button.PerformClick()
                Else
                    Me.OK_Button.PerformClick()
                End If

                Return True
        End Select
    End Function

    ''' <summary>
    ''' This moves the highlight one row down and stays put on the last filled row. When no row is
    ''' highlighted, row 1 is highlighted if it holds a candidate.
    ''' </summary>
    Sub GoDown()
        ' Step from row 1 to row 2. The row being left gets OrangeRed or Yellow back from its
        ' flag, and the marker moves with the highlight.
        If VervangSpeler1.BackColor = Color.Lime And VervangSpeler2.BackColor <> Color.LightGray Then
            If WarningColor(1) = True Then VervangSpeler1.BackColor = Color.OrangeRed Else VervangSpeler1.BackColor = Color.Yellow
            VervangSpeler2.BackColor = Color.Lime
            S1.Visible = False : S2.Visible = True
            If WarningColor(2) = True Then
                Waarschuwing.Visible = True
            Else
                Waarschuwing.Visible = False
            End If
        ElseIf VervangSpeler2.BackColor = Color.Lime And VervangSpeler3.BackColor <> Color.LightGray Then
            If WarningColor(2) = True Then VervangSpeler2.BackColor = Color.OrangeRed Else VervangSpeler2.BackColor = Color.Yellow
            VervangSpeler3.BackColor = Color.Lime
            S2.Visible = False : S3.Visible = True
            If WarningColor(3) = True Then
                Waarschuwing.Visible = True
            Else
                Waarschuwing.Visible = False
            End If
        ElseIf VervangSpeler2.BackColor <> Color.Lime Then
            ' When row 3 is empty, a filled row 2 is returned to its warned or plain colour before
            ' row 1 takes the highlight; an empty row 2 keeps its empty marker.
            If VervangSpeler3.BackColor = Color.LightGray And VervangSpeler2.BackColor <> Color.LightGray Then
                If WarningColor(2) = True Then VervangSpeler2.BackColor = Color.OrangeRed Else VervangSpeler2.BackColor = Color.Yellow
                S2.Visible = False
            End If
            ' Row 1 takes the highlight unless row 3 already has it, so Down on the last row does
            ' nothing. With row 1 highlighted and row 2 empty, this only re-applies Lime.
            If VervangSpeler3.BackColor <> Color.Lime And VervangSpeler1.BackColor <> Color.LightGray Then
                VervangSpeler1.BackColor = Color.Lime
                If WarningColor(1) = True Then Waarschuwing.Visible = True Else Waarschuwing.Visible = False
                S1.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' This moves the highlight one row up. From row 1, or with no highlight at all, row 1 is
    ''' highlighted if it holds a candidate.
    ''' </summary>
    Sub GoUp()
        ' Step from row 3 to row 2. Row 2 is always filled when row 3 is, because of the
        ' compaction in Load.
        If VervangSpeler3.BackColor = Color.Lime And VervangSpeler2.BackColor <> Color.LightGray Then
            If WarningColor(3) = True Then VervangSpeler3.BackColor = Color.OrangeRed Else VervangSpeler3.BackColor = Color.Yellow
            VervangSpeler2.BackColor = Color.Lime
            S3.Visible = False : S2.Visible = True
            If WarningColor(2) = True Then
                Waarschuwing.Visible = True
            Else
                Waarschuwing.Visible = False
            End If
        ElseIf VervangSpeler2.BackColor = Color.Lime And VervangSpeler1.BackColor <> Color.LightGray Then
            If WarningColor(2) = True Then VervangSpeler2.BackColor = Color.OrangeRed Else VervangSpeler2.BackColor = Color.Yellow
            VervangSpeler1.BackColor = Color.Lime
            S2.Visible = False : S1.Visible = True
            If WarningColor(1) = True Then
                Waarschuwing.Visible = True
            Else
                Waarschuwing.Visible = False
            End If
        ElseIf VervangSpeler1.BackColor <> Color.LightGray Then
            VervangSpeler1.BackColor = Color.Lime
            S1.Visible = True
            If WarningColor(1) = True Then
                Waarschuwing.Visible = True
            Else
                Waarschuwing.Visible = False
            End If
        End If
    End Sub

End Class
