' Dialog18's Load handler saves the seven player slots per side from Form2 into the Old* arrays
' and clears Form2's copies. It then sizes and centres the dialog from Scorebord.ResH and
' Scorebord.ResV and scales each control by Scorebord.Verhh. Many later controls copy size, font
' or position from controls placed before them (LThuisploeg, LWedstrijdWeek, PlT1, Ts1, PuT1,
' OkayButton), so the order of the blocks matters. Finally it deletes KapEmailfile, loads the last
' three team names from LaatstePloegen.dat, resets local arrays, computes Datum, and either starts
' Ophalen or puts focus on ThuisploegTBox.
Imports System.IO
Imports Newtonsoft.Json
Imports System.Net.Mail
Partial Public Class Dialog18
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The Form2 values are copied before they are cleared, so the Old* arrays hold what Form2 had
    ''' when the dialog opened. The copy covers indices 1 to 7 only, while the clearing loop below
    ''' also resets index 0.
    ''' </summary>
    Private Sub Dialog18_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim x As Exception
        ' Only the two loops are guarded. An exception, such as an index beyond an array's bounds,
        ' is kept in x and the layout code below still runs; if the copy fails, the clearing loop
        ' is skipped.
        Try
            For i = 1 To 7
                OldThuisPloegSpelers(i) = Form2.ThuisPloegSpelers(i)
                OldUitPloegSpelers(i) = Form2.UitPloegSpelers(i)
                OldThuisPloegSpelersTSP(i) = Form2.ThuisPloegSpelersTSP(i)
                OldUitPloegSpelersTSP(i) = Form2.UitPloegSpelersTSP(i)
                OldThuisPloegSpelersID(i) = Form2.ThuisPloegSpelersID(i)
                OldUitPloegSpelersID(i) = Form2.UitPloegSpelersID(i)
                OldThuisspelersOrgTSP(i) = Form2.ThuisspelersOrgTSP(i)
                OldUitspelersOrgTSP(i) = Form2.UitspelersOrgTSP(i)
            Next
            ' Indices 0 to 7 are written, so each Form2 array needs at least eight elements.
            ' Strings become "" and numbers become 0.
            For i = 0 To 7
                Form2.ThuisPloegSpelers(i) = ""
                Form2.UitPloegSpelers(i) = ""
                Form2.ThuisPloegSpelersTSP(i) = 0
                Form2.UitPloegSpelersTSP(i) = 0
                Form2.ThuisPloegSpelersID(i) = ""
                Form2.UitPloegSpelersID(i) = ""
                Form2.ThuisspelersOrgTSP(i) = 0
                Form2.UitspelersOrgTSP(i) = 0
            Next
        Catch ex As Exception
            x = ex
        End Try
        Cursor = Form2.cur
        ' Width comes from ResH, but Height comes from the primary screen's width plus the title
        ' bar. With a 1920-pixel screen, 1920 * 0.51 = 979.2, which rounds to 979 before
        ' Scorebord.TitlebarHeight is added.
        Width = Scorebord.ResH * 0.935
        Height = Screen.PrimaryScreen.Bounds.Width * 0.51 + Scorebord.TitlebarHeight
        ' Centring uses Width and Height, so these two lines must come after the size lines above.
        Top = Scorebord.ResV / 2 - Height / 2
        Left = Scorebord.ResH / 2 - Width / 2
        '
        With EmailButton
            ' Each *= scales the control's current value, so the result depends on the control
            ' still having its designer size when this runs.
            .Width *= Scorebord.Verhh
            .Height *= Scorebord.Verhh
            ' The font size follows the button's already scaled pixel height: a 40-pixel button
            ' gets a 14-point font.
            .Font = New Font(EmailButton.Font.Name, EmailButton.Height * 0.35)
            .Left *= Scorebord.Verhh
            .Top *= Scorebord.Verhh
        End With

        With LThuisploeg
            .Width *= Scorebord.Verhh
            .Height *= Scorebord.Verhh
            .Font = New Font(LWedstrijdWeek.Font.Name, LThuisploeg.Font.Size * Scorebord.Verhh)
            ' EmailButton must be scaled first, because this label is placed 4 * Verhh to its
            ' right.
            .Left = EmailButton.Right + 4 * Scorebord.Verhh
            .Top *= Scorebord.Verhh
        End With
        '
        With ThuisploegTBox
            .Width *= Scorebord.Verhh
            .Height = LThuisploeg.Height
            .Font = LThuisploeg.Font
            .Left = LThuisploeg.Right
            ' Centres the box on the label's vertical midpoint. With equal heights this is
            ' LThuisploeg.Top, and the formula still centres if the box keeps a different height.
            .Top = LThuisploeg.Top + LThuisploeg.Height / 2 - ThuisploegTBox.Height / 2
            ' The carried-over home team name also decides at the end of the handler whether
            ' Ophalen is started.
            .Text = Form2.Thuisploeg.Text
        End With
        '
        With LWedstrijdWeek
            .Width *= Scorebord.Verhh
            .Height *= Scorebord.Verhh
            .Font = LThuisploeg.Font
            .Left = EmailButton.Left
            .Top *= Scorebord.Verhh
        End With
        '
        With WeekNummer
            .Width *= Scorebord.Verhh
            .Font = LWedstrijdWeek.Font
            .Left = LWedstrijdWeek.Right + 5 * Scorebord.Verhh
            ' WeekNummer's height is not scaled, so it is centred against the label using whatever
            ' height its font gives it.
            .Top = LWedstrijdWeek.Top + (LWedstrijdWeek.Height - WeekNummer.Height) / 2
        End With
        '
        With LKVA
            .Width *= Scorebord.Verhh
            .Height = LThuisploeg.Height
            .Font = LThuisploeg.Font
            ' LKVA and then LCompetitie follow WeekNummer on the same row, each 16 * Verhh after
            ' the previous control's right edge.
            .Left = WeekNummer.Right + 16 * Scorebord.Verhh
            .Top = LWedstrijdWeek.Top
        End With
        '
        With LCompetitie
            .Width *= Scorebord.Verhh
            .Height = LThuisploeg.Height
            .Font = LThuisploeg.Font
            .Left = LKVA.Right + 16 * Scorebord.Verhh
            .Top = LWedstrijdWeek.Top
        End With
        '
        With ZALDEREN
            ' ZALDEREN, Competitie, Week_Poule and WedstrijdDatum form one row, each starting at
            ' the previous one's Right with no gap. The last three start with empty text.
            .Width *= Scorebord.Verhh
            .Height = LWedstrijdWeek.Height
            .Font = LWedstrijdWeek.Font
            .Left = EmailButton.Left
            .Top *= Scorebord.Verhh
        End With
        '
        With Competitie
            .Width *= Scorebord.Verhh
            .Height = LWedstrijdWeek.Height
            .Font = LWedstrijdWeek.Font
            .Left = ZALDEREN.Right
            .Top = ZALDEREN.Top
            .Text = ""
        End With
        ' CW keeps Competitie's width as it is after scaling.
        CW = Competitie.Width
        '
        With Week_Poule
            .Width *= Scorebord.Verhh
            .Height = LWedstrijdWeek.Height
            .Font = LWedstrijdWeek.Font
            .Left = Competitie.Right
            .Top = ZALDEREN.Top
            .Text = ""
        End With
        '
        With WedstrijdDatum
            .Width *= Scorebord.Verhh
            .Height = LWedstrijdWeek.Height
            .Font = LWedstrijdWeek.Font
            .Left = Week_Poule.Right
            .Top = ZALDEREN.Top
            .Text = ""
        End With
        '
        With DownloadLabel
            .Width *= Scorebord.Verhh
            .Height *= Scorebord.Verhh
            .Font = New Font(DownloadLabel.Font.Name, DownloadLabel.Height * 0.4)
            .Left *= Scorebord.Verhh
            .Top *= Scorebord.Verhh
            ' The scaled Left and Top are replaced here by a position that centres the label in
            ' the form, using the form size set above.
            .Left = Width / 2 - DownloadLabel.Width / 2
            .Top = Height / 2 - DownloadLabel.Height / 2
        End With
        '
        With LEmail
            .Width *= Scorebord.Verhh
            .Height *= Scorebord.Verhh
            .Font = LWedstrijdWeek.Font
            .Left *= Scorebord.Verhh
            .Top *= Scorebord.Verhh
        End With
        '
        With Email
            .Width *= Scorebord.Verhh
            .Height *= Scorebord.Verhh
            .Font = LWedstrijdWeek.Font
            .Left *= Scorebord.Verhh
            .Top *= Scorebord.Verhh
        End With
        '
        With OkayButton
            .Width *= Scorebord.Verhh
            .Height *= Scorebord.Verhh
            .Font = New Font(OkayButton.Font.Name, OkayButton.Height * 0.4)
            .Left *= Scorebord.Verhh
            .Top *= Scorebord.Verhh
        End With
        '
        With CanselButton
            ' CanselButton takes its size, font and row from OkayButton and scales only its own
            ' Left.
            .Width = OkayButton.Width
            .Height = OkayButton.Height
            .Font = OkayButton.Font
            .Left *= Scorebord.Verhh
            .Top = OkayButton.Top
        End With
        '
        With PlT1
            ' PlT1, Ts1 and PuT1 form the first home row. Ts1 and PuT1 take PlT1's height and top,
            ' and each has its own scaled Left.
            .Width *= Scorebord.Verhh
            .Height *= Scorebord.Verhh
            .Font = LWedstrijdWeek.Font
            .Left *= Scorebord.Verhh
            .Top *= Scorebord.Verhh
        End With
        With Ts1
            .Width *= Scorebord.Verhh
            .Height = PlT1.Height
            .Font = LWedstrijdWeek.Font
            .Left *= Scorebord.Verhh
            .Top = PlT1.Top
        End With
        With PuT1
            .Width *= Scorebord.Verhh
            .Height = PlT1.Height
            .Font = LWedstrijdWeek.Font
            .Left *= Scorebord.Verhh
            .Top = PlT1.Top
        End With
        '
        With PlT2
            ' Rows 2 to 7 copy widths and lefts from row 1 and scale only PlT's own Top. Ts and
            ' PuT in each row then take that Top.
            .Width = PlT1.Width
            .Height = PlT1.Height
            .Font = LWedstrijdWeek.Font
            .Left = PlT1.Left
            .Top *= Scorebord.Verhh
        End With
        With Ts2
            .Width = Ts1.Width
            .Height = PlT1.Height
            .Font = LWedstrijdWeek.Font
            .Left = Ts1.Left
            .Top = PlT2.Top
        End With
        With PuT2
            .Width = PuT1.Width
            .Height = PlT1.Height
            .Font = LWedstrijdWeek.Font
            .Left = PuT1.Left
            .Top = PlT2.Top
        End With
        '
        With PlT3
            .Width = PlT1.Width
            .Height = PlT1.Height
            .Font = LWedstrijdWeek.Font
            .Left = PlT1.Left
            .Top *= Scorebord.Verhh
        End With
        With Ts3
            .Width = Ts1.Width
            .Height = PlT1.Height
            .Font = LWedstrijdWeek.Font
            .Left = Ts1.Left
            .Top = PlT3.Top
        End With
        With PuT3
            .Width = PuT1.Width
            .Height = PlT1.Height
            .Font = LWedstrijdWeek.Font
            .Left = PuT1.Left
            .Top = PlT3.Top
        End With
        '
        With PlT4
            .Width = PlT1.Width
            .Height = PlT1.Height
            .Font = LWedstrijdWeek.Font
            .Left = PlT1.Left
            .Top *= Scorebord.Verhh
        End With
        With Ts4
            .Width = Ts1.Width
            .Height = PlT1.Height
            .Font = LWedstrijdWeek.Font
            .Left = Ts1.Left
            .Top = PlT4.Top
        End With
        With PuT4
            .Width = PuT1.Width
            .Height = PlT1.Height
            .Font = LWedstrijdWeek.Font
            .Left = PuT1.Left
            .Top = PlT4.Top
        End With
        '
        With PlT5
            .Width = PlT1.Width
            .Height = PlT1.Height
            .Font = LWedstrijdWeek.Font
            .Left = PlT1.Left
            .Top *= Scorebord.Verhh
        End With
        With Ts5
            .Width = Ts1.Width
            .Height = PlT1.Height
            .Font = LWedstrijdWeek.Font
            .Left = Ts1.Left
            .Top = PlT5.Top
        End With
        With PuT5
            .Width = PuT1.Width
            .Height = PlT1.Height
            .Font = LWedstrijdWeek.Font
            .Left = PuT1.Left
            .Top = PlT5.Top
        End With
        '
        With PlT6
            .Width = PlT1.Width
            .Height = PlT1.Height
            .Font = LWedstrijdWeek.Font
            .Left = PlT1.Left
            .Top *= Scorebord.Verhh
        End With
        With Ts6
            .Width = Ts1.Width
            .Height = PlT1.Height
            .Font = LWedstrijdWeek.Font
            .Left = Ts1.Left
            .Top = PlT6.Top
        End With
        With PuT6
            .Width = PuT1.Width
            .Height = PlT1.Height
            .Font = LWedstrijdWeek.Font
            .Left = PuT1.Left
            .Top = PlT6.Top
        End With
        '
        With PlT7
            .Width = PlT1.Width
            .Height = PlT1.Height
            .Font = LWedstrijdWeek.Font
            .Left = PlT1.Left
            .Top *= Scorebord.Verhh
        End With
        With Ts7
            .Width = Ts1.Width
            .Height = PlT1.Height
            .Font = LWedstrijdWeek.Font
            .Left = Ts1.Left
            .Top = PlT7.Top
        End With
        With PuT7
            .Width = PuT1.Width
            .Height = PlT1.Height
            .Font = LWedstrijdWeek.Font
            .Left = PuT1.Left
            .Top = PlT7.Top
        End With
        '
        With PlB1
            ' The visitor columns PlB, Tb and PuB reuse the home column widths and heights. Row 1
            ' uses PlT1.Top, so both sides start on the same line.
            .Width = PlT1.Width
            .Height = PlT1.Height
            .Font = LWedstrijdWeek.Font
            .Left *= Scorebord.Verhh
            .Top *= Scorebord.Verhh
        End With
        With Tb1
            .Width = Ts1.Width
            .Height = PlT1.Height
            .Font = LWedstrijdWeek.Font
            .Left *= Scorebord.Verhh
            .Top = PlT1.Top
        End With
        With PuB1
            .Width = PuT1.Width
            .Height = PlT1.Height
            .Font = LWedstrijdWeek.Font
            .Left *= Scorebord.Verhh
            .Top = PlT1.Top
        End With
        '
        With PlB2
            ' Visitor rows 2 and 3 take their Top directly from the matching home rows.
            .Width = PlT1.Width
            .Height = PlT1.Height
            .Font = LWedstrijdWeek.Font
            .Left = PlB1.Left
            .Top = PlT2.Top
        End With
        With Tb2
            .Width = Ts1.Width
            .Height = PlT1.Height
            .Font = LWedstrijdWeek.Font
            .Left = Tb1.Left
            .Top = PlT2.Top
        End With
        With PuB2
            .Width = PuT1.Width
            .Height = PlT1.Height
            .Font = LWedstrijdWeek.Font
            .Left = PuB1.Left
            .Top = PlT2.Top
        End With
        '
        With PlB3
            .Width = PlT1.Width
            .Height = PlT1.Height
            .Font = LWedstrijdWeek.Font
            .Left = PlB1.Left
            .Top = PlT3.Top
        End With
        With Tb3
            .Width = Ts1.Width
            .Height = PlT1.Height
            .Font = LWedstrijdWeek.Font
            .Left = Tb1.Left
            .Top = PlT3.Top
        End With
        With PuB3
            .Width = PuT1.Width
            .Height = PlT1.Height
            .Font = LWedstrijdWeek.Font
            .Left = PuB1.Left
            .Top = PlT3.Top
        End With
        '
        With PlB4
            ' From row 4 on, PlB scales its own designer Top instead of copying PlT's. Tb4 to Tb6
            ' follow PlB, while PuB4 to PuB6 follow PlT.
            .Width = PlT1.Width
            .Height = PlT1.Height
            .Font = LWedstrijdWeek.Font
            .Left = PlB1.Left
            .Top *= Scorebord.Verhh
        End With
        With Tb4
            .Width = Ts1.Width
            .Height = PlT1.Height
            .Font = LWedstrijdWeek.Font
            .Left = Tb1.Left
            .Top = PlB4.Top
        End With
        With PuB4
            .Width = PuT1.Width
            .Height = PlT1.Height
            .Font = LWedstrijdWeek.Font
            .Left = PuB1.Left
            .Top = PlT4.Top
        End With
        '
        With PlB5
            .Width = PlT1.Width
            .Height = PlT1.Height
            .Font = LWedstrijdWeek.Font
            .Left = PlB1.Left
            .Top *= Scorebord.Verhh
        End With
        With Tb5
            .Width = Ts1.Width
            .Height = PlT1.Height
            .Font = LWedstrijdWeek.Font
            .Left = Tb1.Left
            .Top = PlB5.Top
        End With
        With PuB5
            .Width = PuT1.Width
            .Height = PlT1.Height
            .Font = LWedstrijdWeek.Font
            .Left = PuB1.Left
            .Top = PlT5.Top
        End With
        '
        With PlB6
            .Width = PlT1.Width
            .Height = PlT1.Height
            .Font = LWedstrijdWeek.Font
            .Left = PlB1.Left
            .Top *= Scorebord.Verhh
        End With
        With Tb6
            .Width = Ts1.Width
            .Height = PlT1.Height
            .Font = LWedstrijdWeek.Font
            .Left = Tb1.Left
            .Top = PlB6.Top
        End With
        With PuB6
            .Width = PuT1.Width
            .Height = PlT1.Height
            .Font = LWedstrijdWeek.Font
            .Left = PuB1.Left
            .Top = PlT6.Top
        End With
        '
        With PlB7
            .Width = PlT1.Width
            .Height = PlT1.Height
            .Font = LWedstrijdWeek.Font
            .Left = PlB1.Left
            .Top *= Scorebord.Verhh
        End With
        ' In row 7, Tb7 follows PlT7 while PuB7 follows PlB7.
        With Tb7
            .Width = Ts1.Width
            .Height = PlT1.Height
            .Font = LWedstrijdWeek.Font
            .Left = Tb1.Left
            .Top = PlT7.Top
        End With
        With PuB7
            .Width = PuT1.Width
            .Height = PlT1.Height
            .Font = LWedstrijdWeek.Font
            .Left = PuB1.Left
            .Top = PlB7.Top
        End With
        '
        With Gegevensophalen
            .Left = PlB1.Left
            ' Bounds.Right is Left plus Width, so the button spans from the left of the visitor
            ' name column to the right edge of the PuB column.
            .Width = PuB1.Bounds.Right - PlB1.Left
            .Height = LWedstrijdWeek.Height
            .Font = LWedstrijdWeek.Font
            .Top = LWedstrijdWeek.Top
        End With
        '
        With Ploeg2
            .Width *= Scorebord.Verhh
            .Height *= Scorebord.Verhh
            ' The font is recreated at the scaled size. Ploeg3 and Ploeg4 share it and sit on
            ' ZALDEREN's row.
            .Font = New Font(Ploeg2.Font.Name, Ploeg2.Font.Size * Scorebord.Verhh)
            .Left = Gegevensophalen.Left
            .Top = ZALDEREN.Top
        End With
        '
        With Ploeg4
            .Width = Ploeg2.Width
            .Height = Ploeg2.Height
            .Font = Ploeg2.Font
            ' Right-aligns Ploeg4 with Gegevensophalen by subtracting its width.
            .Left = Gegevensophalen.Right - Ploeg2.Width
            .Top = ZALDEREN.Top
        End With
        '
        With Ploeg3
            .Width = Ploeg2.Width
            .Height = Ploeg2.Height
            .Font = Ploeg2.Font
            .Left *= Scorebord.Verhh
            .Top = ZALDEREN.Top
        End With
        '
        With PloegnamenKnop
            .Height = LThuisploeg.Height
            .Font = LThuisploeg.Font
            ' Left must be set before Width, because the width is measured from this button's own
            ' Left. If Gegevensophalen.Right is 1700 and Left is 1200, the width becomes 500.
            .Left = ThuisploegTBox.Right + 15 * Scorebord.Verhh
            .Top = LThuisploeg.Top
            .Width = Gegevensophalen.Right - PloegnamenKnop.Left
        End With
        '
        With Thuisploeg
            .Height = LWedstrijdWeek.Height
            .Font = LWedstrijdWeek.Font
            .Left = PlT1.Left
            ' Thuisploeg spans the three home columns, and Bezoekers gets the same width starting
            ' at the visitor name column.
            .Width = PuT1.Bounds.Right - PlT1.Left
            .Top *= Scorebord.Verhh
            .BackColor = Color.White
        End With
        '
        With Bezoekers
            .Height = LWedstrijdWeek.Height
            .Font = LWedstrijdWeek.Font
            .Left = PlB1.Left
            .Width = Thuisploeg.Width
            .Top = Thuisploeg.Top
            .BackColor = Color.White
        End With
        '
        With Reset
            .Width = OkayButton.Width
            .Height = OkayButton.Height
            .Font = OkayButton.Font
            .Left = Ts1.Left
            .Top *= Scorebord.Verhh
        End With
        With Reset2
            .Width = Reset.Width
            .Height = Reset.Height
            .Font = OkayButton.Font
            .Left = Tb1.Left
            .Top = Reset.Top
        End With
        With MinimumA
            .Font = LWedstrijdWeek.Font
            .Left = Reset.Right + Reset.Width / 3
            .Top = Reset.Top + (Reset.Height - MinimumA.Height) / 2
            .Visible = False
        End With
        With MinimumB
            .Font = LWedstrijdWeek.Font
            .Left = Reset2.Right + Reset.Width / 3
            .Top = MinimumA.Top
            .Visible = False
        End With
        '
        With TotMinimumA
            ' TotMinimumA and TotMinimumB sit under the PuT and PuB columns on MinimumA's row,
            ' emptied and hidden.
            .Text = ""
            .Width = PuT1.Width
            .Height = PuT1.Height
            .Font = PuT1.Font
            .Left = PuT1.Left
            .Top = MinimumA.Top
            .Visible = False
        End With
        With TotMinimumB
            .Text = ""
            .Width = PuT1.Width
            .Height = PuT1.Height
            .Font = PuT1.Font
            .Left = PuB1.Left
            .Top = MinimumA.Top
            .Visible = False
        End With
        '
        With GegevensNietBeschikbaar
            ' The message covers the whole player grid, from PlT1's left to PuB1's right and from
            ' PlT1's top to PlT7's bottom. Both it and DownloadLabel start hidden.
            .Width = PuB1.Right - PlT1.Left
            .Height = PlT7.Bottom - PlT1.Top
            .Font = DownloadLabel.Font
            .Left = PlT1.Left
            .Top = PlT1.Top
            .Text = "Wedstrijdggegevens niet beschikbaar" & vbCrLf & "Gegevens kunnen handmatig ingegeven worden op het beginscherm" & vbCrLf & "Emailadres wordt opgeslagen"
            DownloadLabel.Visible = False
            GegevensNietBeschikbaar.Visible = False
        End With
        ' Any KapEmailfile left on disk is deleted each time this handler runs.
        If System.IO.File.Exists(KapEmailfile) Then
            fso.DeleteFile(KapEmailfile, True)
        End If

        ' The slots are cleared first, so a missing file leaves the names empty. LocalMap is
        ' joined to the file name without a separator, so it must already end with one.
        For lp = 0 To 3 : Form2.LaatstePloegen(lp) = "" : Next
        If System.IO.File.Exists(Form2.LocalMap & "LaatstePloegen.dat") Then
            Try
                Using sr As New StreamReader(Form2.LocalMap & "LaatstePloegen.dat")
                    ' ReadLine returns Nothing once the stream ends, so slots beyond a short
                    ' file's last line become Nothing. A read error is swallowed, and earlier
                    ' slots keep what was read.
                    For lp = 1 To 3 : Form2.LaatstePloegen(lp) = sr.ReadLine() : Next
                End Using
                Ploeg2.Text = Form2.LaatstePloegen(1)
                Ploeg3.Text = Form2.LaatstePloegen(2)
                Ploeg4.Text = Form2.LaatstePloegen(3)
            Catch ex As Exception
            End Try
        End If
        Dim start As Byte
        ' The local pt, pb, PloegA, PloegB, TSPA and TSPB arrays are cleared for indices 0 to 7
        ' before the reset steps below.
        For i = 0 To 7
            pt(i) = 0
            pb(i) = 0
            PloegA(i) = ""
            PloegB(i) = ""
            TSPA(i) = 0
            TSPB(i) = 0
        Next
        ' Asks Reset and then Reset2 to perform a click, and MakeEmpty runs after them.
        Reset.PerformClick()
        Reset2.PerformClick()
        MakeEmpty()
        ' Hours 0 to 6 count as the previous day, so at 02:30 Ndate is yesterday, while at 07:00
        ' it is today. Datum is that date written as yyyy-MM-dd.
        start = Date.Now.Hour
        If start < 7 And start >= 0 Then
            Ndate = Now.Date.AddDays(-1)
        Else
            Ndate = Now.Date
        End If
        Datum = Ndate.Date.ToString("yyyy-MM-dd")
        '
        NieuwOphalen = True
        Application.DoEvents()
        ' In this single-line If, Ophalen.Start and the DoEvents after it both belong to the Then
        ' branch. Setting the selection length and focusing ThuisploegTBox both belong to the Else
        ' branch, which runs when no home team name was carried over.
        If ThuisploegTBox.Text <> "" Then Ophalen.Start() : Application.DoEvents() Else WeekNummer.SelectionLength = 0 : ThuisploegTBox.Select()
        Application.DoEvents()
        ' TopMost is switched off and LeftList set only after the fetch or focus step above.
        TopMost = False
        LeftList = True
    End Sub
End Class
