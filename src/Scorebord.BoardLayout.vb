' Builds the two-player scoreboard screen and handles key releases and a warning dialog on it.
' Every control's size and font is scaled by Verhh (horizontal) or Verhv (vertical), and controls
' are placed relative to Midden, which is half of ResH. Openform suspends painting, lays out all
' controls, and derives the remaining-points indicators from the numbers in the TSP, BP and NP
' labels. It then shows or hides the cursor through Form2.ShowCursor, resumes painting and starts
' InputTimer. State is shared through Form2 fields and form-level flags such as KeyContr, which
' both Openform and the key handler reset.
Option Explicit On
Imports System.Threading

Partial Public Class Scorebord
    Inherits System.Windows.Forms.Form


    Public Sub Openform()
        Form2.TopMost = False
        ' Painting of this window is suspended until LockWindowUpdate(IntPtr.Zero) near the end of
        ' this method, so the many moves below appear at once instead of one by one.
        LockWindowUpdate(Handle)
        ' BeginKnop's visibility chooses the color scheme here, and later also decides NP box
        ' visibility and whether the cursor is shown.
        If BeginKnop.Visible = True Then
            AdjustBackColors()
        Else
            AdjustBackColorsBlack()
        End If

        Application.DoEvents()
        Form2.BlockNlockMessage = True


        ' From here on, this thread formats and looks up UI resources with the Dutch (Belgium)
        ' culture.
        Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("nl-BE")
        Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo("nl-BE")

        ' Afsluitdetect becomes a square with sides of 10*Verhh, sitting on the form's bottom edge
        ' in the form's own back color; with Verhh 1.5 it is 15 px.
        With Afsluitdetect
            .Left = -Me.Left
            .Height = 10 * Verhh
            .Top = Me.Bottom - .Height
            .Width = .Height
            .BackColor = Me.BackColor
        End With

        With Afsluiten
            .BackColor = Color.Aqua
            .Left = 0
            .Font = New Font(Afsluiten.Font.Name, Afsluiten.Font.Size * CType(Verhh, Single))
            .Top = Me.Bottom - Afsluiten.Height
            .Visible = False
        End With

        ' lgem is 70 scaled by Verhh and rounded; for example, Verhh 1.2 gives 84.
        lgem = System.Convert.ToInt32(70 * Verhh)
        ' Both 0 and -128 have the lowest bit clear, so NumLock is toggled off; Nmloc is raised
        ' only for the NumlockONOff call.
        If ((GetKeyState(VK_NUMLOCK) = 0) Or (GetKeyState(VK_NUMLOCK) = -128)) Then
            Nmloc = True
            NumlockONOff()
            Nmloc = False
        Else
            nLockUsed = True
        End If

        BeginKnop.TabStop = False
        ' Midden is half the horizontal resolution, and each player's column is centered at ResH/4
        ' or Midden+ResH/4; for example, ResH 1920 gives centers at 480 and 1440.
        Midden = CType(ResH / 2, Integer)

        TSPA.Height = 120 * Verhv
        TSPB.Height = TSPA.Height

        TSPA.Width = 300 * Verhh
        TSPB.Width = TSPA.Width


        SPA.AutoSize = True
        SPB.AutoSize = True
        ' With AutoSize on, the width follows each font change, so the font shrinks one point at a
        ' time until the name fits within half the screen minus 20 px.
        SPA.Font = New Font(SPA.Font.FontFamily, CType(FS, Single))
        While SPA.Width > (Midden - 20)
            SPA.Font = New Font(SPA.Font.FontFamily, SPA.Font.Size - 1)
        End While

        SPB.Font = New Font(SPA.Font.FontFamily, CType(FS, Single))
        While SPB.Width > (Midden - 20)
            SPB.Font = New Font(SPB.Font.FontFamily, SPB.Font.Size - 1)
        End While

        ' Both names then take the smaller of the two fitted fonts, so they show at equal size.
        If SPA.Font.Size < SPB.Font.Size Then
            SPB.Font = SPA.Font
        Else
            SPA.Font = SPB.Font
        End If

        SPA.ForeColor = Color.White
        SPB.ForeColor = Color.White

        ' One font object at size FS is shared by all the label and value controls below.
        TSPLA.Font = New Font(SPA.Font.FontFamily, CType(FS, Single))
        TSPLB.Font = TSPLA.Font
        TSPA.Font = TSPLA.Font
        TSPB.Font = TSPLA.Font
        PNTLA.Font = TSPLA.Font
        PNTLB.Font = TSPLA.Font

        ' Score numbers use a bold font of 140*Verhh points, shared by BPA, BPB, BRT, NPA and NPB.
        BPA.Font = New Font(BPA.Font.Name, CType(140 * Verhh, Single), FontStyle.Bold)
        BPB.Font = BPA.Font
        HSLA.Font = TSPLA.Font
        HSLB.Font = TSPLA.Font
        HSA.Font = TSPLA.Font
        HSB.Font = TSPLA.Font

        BRTL.Font = TSPLA.Font
        BRT.Font = BPA.Font

        NPA.Font = BPA.Font

        NPB.Font = BPA.Font

        GemLA.Font = TSPLA.Font
        GemA.Font = TSPLA.Font
        GemLB.Font = TSPLA.Font
        GemB.Font = TSPLA.Font
        BeginKnop.Font = New Font(SPA.Font.FontFamily, CType(16 * Verhh, Single))
        ScBackup.Font = BeginKnop.Font
        BeginKnop.BackColor = Color.Blue
        BeginKnop.ForeColor = Color.White

        LEindpuntenA.Font = TSPLA.Font
        EindpuntenA.Font = TSPLA.Font
        LEindpuntenB.Font = TSPLA.Font
        EindpuntenB.Font = TSPLA.Font

        NTMA.Font = TSPLA.Font
        NTMB.Font = NTMA.Font

        ' Names are centered in their half at the top edge.
        SPA.Location = New Point(CType(ResH / 4 - SPA.Width / 2, Integer), 0)
        SPB.Location = New Point(CType(Midden + ResH / 4 - SPB.Width / 2, Integer), 0)


        ' The first row sits at ResV/8.1; for example, ResV 1080 gives 133.
        TSPLA.Location = New Point(CType(ResH / 4 - TSPLA.Width / 2, Integer), CType(ResV / 8.1, Integer))
        TSPA.Location = New Point(TSPLA.Bounds.Right, TSPLA.Top)

        TSPLB.Location = New Point(CType(Midden + ResH / 4 - TSPLB.Width / 2, Integer), TSPLA.Top)
        TSPB.Location = New Point(TSPLB.Bounds.Right, TSPLA.Top)
        ' Label/value pairs are sent behind other controls so that anything overlapping them stays
        ' visible.
        TSPLA.SendToBack()
        TSPA.SendToBack()
        TSPLB.SendToBack()
        TSPB.SendToBack()

        PNTLA.Location = New Point(CType(ResH / 4 - PNTLA.Width / 2, Integer), CType(ResV / 4.4, Integer))
        PNTLB.Location = New Point(CType(Midden + ResH / 4 - PNTLB.Width / 2, Integer), PNTLA.Top)
        BRTL.Location = New Point(CType(Midden - BRTL.Width / 2, Integer), PNTLA.Top)

        BPA.Width = 370 * Verhh
        BPA.Height = 177 * Verhv
        ' BPA is centered under PNTLA at a fixed 305*Verhv; BRT and BPB reuse its top.
        BPA.Location = New Point(CType(PNTLA.Location.X + PNTLA.Width / 2 - BPA.Width / 2, Integer), 305 * Verhv)
        BRT.Width = 370 * Verhh
        BRT.Height = BPA.Height
        BRT.Location = New Point(CType(BRTL.Location.X + BRTL.Width / 2 - BRT.Width / 2, Integer), BPA.Top)
        BPB.Width = 370 * Verhh
        BPB.Height = BPA.Height
        BPB.Location = New Point(CType(PNTLB.Location.X + PNTLB.Width / 2 - BPB.Width / 2, Integer), BPA.Top)

        ' NPA sits 5*Verhv below BPA and is horizontally centered on it.
        NPA.Location = New Point(CType(BPA.Location.X + BPA.Width / 2 - NPA.Width / 2, Integer), CType(BPA.Bottom + 5 * Verhv, Integer))
        NPB.Location = New Point(CType(BPB.Location.X + BPB.Width / 2 - NPB.Width / 2, Integer), NPA.Top)

        NTMA.Width = 100 * Verhh
        NTMB.Width = NTMA.Width
        ' NTM boxes are two thirds of the NP box height and attach to the right edge of their NP
        ' box.
        NTMA.Height = CType(NPA.Height / 1.5, Integer)
        NTMB.Height = NTMA.Height
        NTMA.Top = NPA.Top
        NTMB.Top = NTMA.Top
        NTMA.Left = NPA.Bounds.Right
        NTMB.Left = NPB.Bounds.Right


        ' The HS row overlaps the bottom of NPA by 10 px.
        HSLA.Location = New Point(PNTLA.Location.X, NPA.Bottom - 10)
        HSA.Location = New Point(HSLA.Bounds.Right, HSLA.Top)
        HSLB.Location = New Point(PNTLB.Location.X, HSLA.Top)
        HSB.Location = New Point(HSLB.Bounds.Right, HSLA.Top)
        HSLA.SendToBack()
        HSA.SendToBack()
        HSLB.SendToBack()
        HSB.SendToBack()

        ' Each Gem label ends at the right edge of its HS label, so the Gem values line up under
        ' the HS values.
        GemLA.Location = New Point(HSLA.Bounds.Right - GemLA.Width, CType(HSLB.Bottom - 15 * Verhv, Integer))
        GemA.Location = New Point(GemLA.Bounds.Right, GemLA.Top)
        GemLB.Location = New Point(HSLB.Bounds.Right - GemLB.Width, GemLA.Top)
        GemB.Location = New Point(GemLB.Bounds.Right, GemLA.Top)

        ' The Eindpunten row sits one HS label height above the HS row.
        LEindpuntenA.Location = New Point(HSLA.Left, HSLA.Bounds.Top - HSLA.Height)
        EindpuntenA.Location = New Point(HSA.Left, LEindpuntenA.Top)
        LEindpuntenB.Location = New Point(HSLB.Left, LEindpuntenA.Top)
        EindpuntenB.Location = New Point(HSB.Left, LEindpuntenA.Top)

        ' The button is scaled from its current size, and ScBackup copies that size and sits
        ' directly above it.
        BeginKnop.Height = BeginKnop.Height * Verhh
        BeginKnop.Width = BeginKnop.Width * Verhh
        ScBackup.Height = BeginKnop.Height
        ScBackup.Width = BeginKnop.Width

        BeginKnop.Location = New Point(CType(20 * Verhh, Integer), CType(GemLA.Top + (GemLA.Height * 0.15), Integer))
        ScBackup.Location = New Point(BeginKnop.Left, BeginKnop.Top - BeginKnop.Height)

        ' Four strips, each 20*Verhh high, are laid over the top and bottom edges of NPA and NPB.
        With Shield1
            .Text = ""
            .Width = NPA.Width
            .Height = CType(20 * Verhh, Integer)
            .Left = NPA.Left
            .Top = NPA.Top

        End With

        With Shield2
            .Text = ""
            .Width = NPA.Width
            .Height = Shield1.Height
            .Left = NPA.Left
            .Top = NPA.Bottom - Shield1.Height
        End With

        With Shield3
            .Text = ""
            .Width = NPB.Width
            .Height = Shield1.Height
            .Left = NPB.Left
            .Top = NPB.Top
        End With

        With Shield4
            .Text = ""
            .Width = NPB.Width
            .Height = Shield1.Height
            .Left = NPB.Left
            .Top = NPB.Bottom - Shield1.Height
        End With

        ' PTS1 to PTS5 stack upward from just above HSA at the left edge; each is 90*Verhh high
        ' with a font of 70% of that height, so Verhh 1 gives 90 px and 63 pt.
        With PTS1
            .Width = 150 * Verhh
            .Height = 90 * Verhh
            .Left = 0
            .Top = HSA.Top - PTS1.Height
            .Font = New Font(PTS1.Font.Name, CType(PTS1.Height * 0.7, Single))
        End With

        With PTS2
            .Width = PTS1.Width
            .Height = PTS1.Height
            .Left = 0
            .Top = PTS1.Top - PTS1.Height
            .Font = PTS1.Font
        End With
        With PTS3
            .Width = PTS1.Width
            .Height = PTS1.Height
            .Left = 0
            .Top = PTS2.Top - PTS1.Height
            .Font = PTS1.Font
        End With
        With PTS4
            .Width = PTS1.Width
            .Height = PTS1.Height
            .Left = 0
            .Top = PTS3.Top - PTS1.Height
            .Font = PTS1.Font
        End With
        With PTS5
            .Width = PTS1.Width
            .Height = PTS1.Height
            .Left = 0
            .Top = PTS4.Top - PTS1.Height
            .Font = PTS1.Font
        End With

        ' The PBS column mirrors PTS at the right edge, ResH minus the width; PBS1 scales its own
        ' height, while the others copy PTS1.
        With PBS1
            .Width = 150 * Verhh
            .Height *= Verhh
            .Left = ResH - PTS1.Width
            .Top = PTS1.Top
            .Font = PTS1.Font

        End With
        With PBS2
            .Width = PTS1.Width
            .Height = PTS1.Height
            .Left = PBS1.Left
            .Top = PTS2.Top
            .Font = PTS1.Font
        End With

        With PBS3
            .Width = PTS1.Width
            .Height = PTS1.Height
            .Left = PBS1.Left
            .Top = PTS3.Top
            .Font = PTS1.Font
        End With

        With PBS4
            .Width = PTS1.Width
            .Height = PTS1.Height
            .Left = PBS1.Left
            .Top = PTS4.Top
            .Font = PTS1.Font
        End With

        With PBS5
            .Width = PTS1.Width
            .Height = PTS1.Height
            .Left = PBS1.Left
            .Top = PTS5.Top
            .Font = PTS1.Font
        End With

        ' Gem positions after layout are kept in the PosGem fields.
        PosGemLA = GemLA.Left
        PosGemLB = GemLB.Left
        PosGemA = GemA.Left
        PosGemB = GemB.Left

        NPA.BackColor = Color.White

        USBDetected.BringToFront()
        Cursor = Form2.cur

        Application.DoEvents()

        Form2.FormPNA = False
        Form2.FormPNB = False

        ' With BeginKnop shown, both NP boxes are hidden; otherwise Form2.NPAVisible picks which
        ' one of the two is shown.
        If BeginKnop.Visible = True Then
            NPA.Visible = False
            NPB.Visible = False
        Else
            If Form2.NPAVisible = True Then
                NPA.Visible = True
                NPB.Visible = False
            Else
                NPA.Visible = False
                NPB.Visible = True
            End If
        End If
        KeyContr = False

        Application.DoEvents()
        ' ScBackup is offered only when Form2.USBDrive is empty or does not exist as a directory.
        If Form2.USBDrive <> "" And IO.Directory.Exists(Form2.USBDrive) = True Then
            ScBackup.Visible = False
        Else
            ScBackup.Visible = True

        End If
        ' NP is clamped so NP+BP never exceeds TSP; for example, TSP 100, BP 90 and NP 15 make NP
        ' 10.
        If Val(NPA.Text) + Val(BPA.Text) > Val(TSPA.Text) Then
            NPA.Text = CType(Val(TSPA.Text) - Val(BPA.Text), String)
        End If
        If Val(NPB.Text) + Val(BPB.Text) > Val(TSPB.Text) Then
            NPB.Text = CType(Val(TSPB.Text) - Val(BPB.Text), String)
        End If
        CorPuntenB = Val(NPB.Text)

        ' Remaining points (TSP-BP-NP) are shown in NTM only when they are 1 to 3; for example,
        ' 50-45-2 shows 3.
        If NPB.Visible Then
            If ((Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) < 4) And (Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text)) > 0) Then
                NTMB.Text = CType((Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text)), String)
                NTMB.Visible = True
            Else
                NTMB.Visible = False
            End If
        End If

        If NPA.Visible Then
            If ((Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) < 4) And (Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text)) > 0) Then
                NTMA.Text = CType((Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text)), String)
                NTMA.Visible = True
            Else
                NTMA.Visible = False
            End If
        End If

        ' Exactly zero remaining turns the box blue and sets BBlue or Ablue.
        If Val(TSPB.Text) - Val(BPB.Text) - Val(NPB.Text) = 0 Then
            NPB.BackColor = Color.Blue
            NPB.ForeColor = Color.White
            BBlue = True
        End If

        If Val(TSPA.Text) - Val(BPA.Text) - Val(NPA.Text) = 0 Then
            NPA.BackColor = Color.Blue
            NPA.ForeColor = Color.White
            Ablue = True
        End If
        ' NP boxes are recentered on their BP box, because their text and width may have changed
        ' above.
        NPA.Location = New Point(CType(BPA.Location.X + BPA.Width / 2 - NPA.Width / 2, Integer), NPA.Top)
        NPB.Location = New Point(CType(BPB.Location.X + BPB.Width / 2 - NPB.Width / 2, Integer), NPA.Top)

        ' The pointer is moved near the ScBackup/BeginKnop area.
        SetCursorPos(CType(100 * Verhh, Integer), ScBackup.Top - BeginKnop.Height)

        ' ShowCursor keeps a display counter; the loops call it until the counter is at least 0
        ' (visible) or below 0 (hidden), and MouseStatus keeps the last value returned.
        If BeginKnop.Visible Or ScBackup.Visible Then
            While Form2.MouseStatus < 0
                Form2.MouseStatus = Form2.ShowCursor(True)
            End While
            MouseHideTimer.Start()
        Else
            While Form2.MouseStatus > -1
                Form2.MouseStatus = Form2.ShowCursor(False)

            End While
        End If
        Form2.TopMost = False
        NPA.Update()
        NPB.Update()
        UpdateLabels()
        ' Painting resumes, so the whole finished layout is drawn in one pass.
        LockWindowUpdate(IntPtr.Zero)

        Application.DoEvents()
        ' Turning TopMost on and then off brings the form to the front without keeping it above
        ' other windows.
        TopMost = True
        Opacity = 100D

        Application.DoEvents()
        TopMost = False

        ' Input handling starts only after the layout and flags are final.
        InputTimer.Start()
    End Sub

    Private Sub Me_keyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Stop and Start restart KeyInTimer's interval on every key release.
        KeyInTimer.Stop()
        KeyInTimer.Start()
        ' Key code 9 (Tab) only flushes pending painting and returns, leaving all flags untouched.
        If e.KeyCode = 9 Then
            LockWindowUpdate(Handle)
            Application.DoEvents()
            LockWindowUpdate(IntPtr.Zero)
            Exit Sub
        End If

        Form2.BlockScorebordEnter = False
        ' Releasing NumLock (144) or F5 (116) keeps the input flags and pressed-key list; any
        ' other key clears them.
        If e.KeyCode <> 144 And e.KeyCode <> 116 Then
            ControlekeyPressed = False
            NoInputAllowed = False
            NoVarkenOrVinger = False
            NulKeydown = False
            KeyContr = False
            currentKeys.Clear()
        End If
    End Sub
    ''' <summary>
    ''' Shows a modal warning that the last turn or a correction is still open, with the cursor
    ''' visible only while the dialog is up.
    ''' </summary>
    Sub DialogMessage()

        TopMost = False
        While Form2.MouseStatus < 0
            Form2.MouseStatus = Form2.ShowCursor(True)
        End While
        Dialog15.Label1.Text = "Laatste beurt is nog niet beëindigd of"
        Dialog15.Label2.Text = "correctie is nog niet uitgevoerd"
        ' ShowDialog blocks until the user closes the dialog, so AllButtonsBlock and the cursor
        ' are only reset afterward.
        Dialog15.ShowDialog()
        AllButtonsBlock = False
        While Form2.MouseStatus > -1
            Form2.MouseStatus = Form2.ShowCursor(False)

        End While
        ' The dialog instance is disposed after each use.
        Dialog15.Dispose()
        Dialog15.Close()

        KeyContr = False
        TopMost = True
    End Sub
End Class
