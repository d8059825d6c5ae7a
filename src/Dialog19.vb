''' <summary>
''' A modal dialog that lets the user highlight FThuis/Thuisspeler, FBezoek/Bezoeker, or both, in
''' yellow, and reports the choice through DialogResult plus the Th and Bz flags. Each pair of
''' controls is toggled together by either control's click handler, and the restore colours come
''' from Load. Load also scales the layout by Scorebord.Verhh, fills the names from
''' Form2.ForfaitName and centres the dialog on Scorebord.ResH/ResV. OK closes the dialog only when
''' at least one pair is yellow; Cancel always closes it.
''' </summary>
Public Class Dialog19
    ''' <summary>
    ''' Only Okay_Click sets these flags, and only to True, so the caller should read them after an
    ''' OK result.
    ''' </summary>
    Friend Th As Boolean = False
    Friend Bz As Boolean = False
    ''' <summary>
    ''' Restore colours captured in Load: Bcolor comes from FThuis and serves both F controls,
    ''' Lcolor comes from Bezoeker and serves both name controls.
    ''' </summary>
    Dim Bcolor As Color
    Dim Lcolor As Color
    Private Sub Thuisspeler_Click(sender As Object, e As EventArgs) Handles Thuisspeler.Click
        ' The toggle state is read from this control's own colour; because both controls of a pair
        ' always change together, that colour matches its partner's.
        If Thuisspeler.BackColor <> Color.Yellow Then
            FThuis.BackColor = Color.Yellow
            Thuisspeler.BackColor = Color.Yellow
        Else
            FThuis.BackColor = Bcolor
            Thuisspeler.BackColor = Lcolor
        End If
    End Sub

    Private Sub Bezoeker_Click(sender As Object, e As EventArgs) Handles Bezoeker.Click
        If Bezoeker.BackColor <> Color.Yellow Then
            FBezoek.BackColor = Color.Yellow
            Bezoeker.BackColor = Color.Yellow
        Else
            FBezoek.BackColor = Bcolor
            Bezoeker.BackColor = Lcolor

        End If
    End Sub

    Private Sub Okay_Click(sender As Object, e As EventArgs) Handles Okay.Click
        ' With neither pair yellow, the click does nothing and the dialog stays open.
        If FThuis.BackColor = Color.Yellow Or FBezoek.BackColor = Color.Yellow Then
            Me.DialogResult = DialogResult.OK
            If FThuis.BackColor = Color.Yellow Then
                Th = True
            End If
            If FBezoek.BackColor = Color.Yellow Then
                Bz = True
            End If
            Me.Close()
        End If
    End Sub
    Private Sub Fthuis_Click(sender As Object, e As EventArgs) Handles FThuis.Click
        If FThuis.BackColor <> Color.Yellow Then
            FThuis.BackColor = Color.Yellow
            Thuisspeler.BackColor = Color.Yellow
        Else
            FThuis.BackColor = Bcolor
            Thuisspeler.BackColor = Lcolor
        End If
    End Sub

    Private Sub FBezoek_Click(sender As Object, e As EventArgs) Handles FBezoek.Click
        If FBezoek.BackColor <> Color.Yellow Then
            FBezoek.BackColor = Color.Yellow
            Bezoeker.BackColor = Color.Yellow
        Else
            FBezoek.BackColor = Bcolor
            Bezoeker.BackColor = Lcolor
        End If
    End Sub

    Private Sub Cancel_Click(sender As Object, e As EventArgs) Handles Cancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub Dialog19_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Cursor = Form2.cur
        ' This must run before any highlighting, or the toggles would restore yellow instead of
        ' the original colours.
        Bcolor = FThuis.BackColor

        Lcolor = Bezoeker.BackColor

        ' Scaling multiplies each size and position, e.g. with Verhh 1.5 a width of 300 becomes
        ' 450.
        Width = Width * Scorebord.Verhh
        Height = Height * Scorebord.Verhh
        With FThuis
            .Width = .Width * Scorebord.Verhh
            .Height = .Height * Scorebord.Verhh
            .Font = New Font(FThuis.Font.Name, FThuis.Font.Size * Scorebord.Verhh)
            .Top = .Top * Scorebord.Verhh
            .Left = .Left * Scorebord.Verhh

        End With
        With FBezoek
            ' FBezoek copies FThuis's scaled size and left edge so the two match, and only its Top
            ' is scaled from its own value.
            .Width = FThuis.Width
            .Height = FThuis.Height
            .Font = FThuis.Font
            .Top = .Top * Scorebord.Verhh
            .Left = FThuis.Left
        End With
        With Label1
            .Width = FThuis.Width
            .Height = FThuis.Height
            .Font = New Font(Label1.Font.Name, Label1.Font.Size * Scorebord.Verhh)
            .Top = .Top * Scorebord.Verhh
            .Left = FThuis.Left

        End With
        With Thuisspeler
            .Width = .Width * Scorebord.Verhh
            .Height = FThuis.Height
            .Font = New Font(Thuisspeler.Font.Name, Thuisspeler.Font.Size * Scorebord.Verhh)
            .Top = FThuis.Top
            .Left = .Left * Scorebord.Verhh
            .Text = Form2.ForfaitName(1)
        End With
        With Bezoeker
            .Width = Thuisspeler.Width
            .Height = FThuis.Height
            .Font = Thuisspeler.Font
            .Top = FBezoek.Top
            .Left = .Left * Scorebord.Verhh
            .Text = Form2.ForfaitName(2)
        End With
        With Cancel
            .Width = FThuis.Width
            .Height = FThuis.Height
            .Font = FThuis.Font
            .Top = .Top * Scorebord.Verhh
            ' The buttons sit inside Bezoeker's span: Cancel is offset 80 scaled units from its
            ' left edge, and Okay's right edge is 80 units in from its right edge (offset 120 when
            ' Verhh is 1.5).
            .Left = Bezoeker.Left + 80 * Scorebord.Verhh
        End With
        With Okay
            .Width = FThuis.Width
            .Height = FThuis.Height
            .Font = FThuis.Font
            .Top = Cancel.Top
            .Left = Bezoeker.Right - 80 * Scorebord.Verhh - FThuis.Width
        End With

        ' This centres the dialog on the screen, e.g. ResH 1920 with Width 600 gives Left 660.
        Left = (Scorebord.ResH - Width) / 2
        Top = (Scorebord.ResV - Height) / 2


    End Sub

End Class
