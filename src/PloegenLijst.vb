' Lets the user pick a team from one series (reeks). Loading scales the designer controls by
' Scorebord.Verhh and adds one square button per series letter taken from Dialog18. Clicking a
' button marks it yellow, stores its letter and calls Vul_In, which reads the calendar and team
' JSON held by Dialog18, collects that series' home teams and shows their names sorted in the
' sixteen labels PL1 to PL16. Clicking a filled label stores its text in Ploeg and closes the
' form, while Cancel puts back the home team text that Dialog18 held when the form was built;
' callers read Ploeg after closing.
Imports System.Runtime.InteropServices
Imports Newtonsoft.Json.Linq

Public Class PloegenLijst
    ''' <summary>
    ''' Holds the series buttons at indices 1 to Dialog18.AantalReeksen, leaving index 0 empty. The
    ''' size is fixed when the form is constructed, so Dialog18.AantalReeksen must already hold its
    ''' final value then.
    ''' </summary>
    Private nbutton(Dialog18.AantalReeksen) As Button
    Private Nlabel As Label
    ''' <summary>
    ''' Slots 1 to 16 feed the sixteen labels; slot 0 only serves as spare room during the sort in
    ''' InsertPloegnamen.
    ''' </summary>
    Private Ploegnamen(16) As String
    ''' <summary>
    ''' The chosen team name, read from outside after the form closes; DeletePloegnamen clears it
    ''' each time a series is loaded.
    ''' </summary>
    Friend Ploeg As String = ""
    ''' <summary>
    ''' Captured once at construction so Cancel can restore the value shown before the picker
    ''' opened.
    ''' </summary>
    Private VorigePloeg As String = Dialog18.ThuisploegTBox.Text
    ''' <summary>
    ''' Letter of the series button clicked last; Vul_In compares it with each calendar row's
    ''' Thuisploeg_Afdeling.
    ''' </summary>
    Private ReeksNaam As String = ""
    ''' <summary>
    ''' Background of unselected series buttons, restored by Reeksen when another button is chosen.
    ''' </summary>
    Private BC As Color = Color.LightGray
    Private ButtonNumber(Dialog18.AantalReeksen) As Integer
    ''' <summary>
    ''' Win32 call used by the Load handler to stop the window from redrawing while controls are
    ''' moved and resized; passing IntPtr.Zero lets drawing resume.
    ''' </summary>
    Declare Function LockWindowUpdate Lib "user32" (ByVal hWnd As IntPtr) As Boolean

    ''' <summary>
    ''' Shared Click handler for every generated series button. It compares the sender's text with
    ''' each series letter so only the clicked button turns yellow, then reloads the team list for
    ''' that letter.
    ''' </summary>
    Private Sub Reeksen(sender As Object, e As EventArgs)
        Dim ax As Integer

        For ax = 1 To Dialog18.AantalReeksen
            If sender.text = Dialog18.ReeksLetters(ax) Then
                nbutton(ax).BackColor = Color.Yellow
            Else
                nbutton(ax).BackColor = BC
            End If
        Next
        ' Lets the new button colours paint before Vul_In parses the JSON.
        Application.DoEvents()
        ReeksNaam = sender.text
        Call Vul_In()
    End Sub

    Private Sub PloegenLijst_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ColSpace, nh, nw, TopSpace As Integer
        ' Drawing stays held off until the matching call with IntPtr.Zero at the end of this
        ' method.
        LockWindowUpdate(Handle)
        Width *= Scorebord.Verhh
        ' Height is 35 percent of the screen width plus the title bar; the next two lines then
        ' centre the form in the work area.
        Height = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width * 0.35 + Scorebord.TitlebarHeight
        Left = CInt(Screen.PrimaryScreen.WorkingArea.Width / 2 - Width / 2)
        Top = CInt(Screen.PrimaryScreen.WorkingArea.Height / 2 - Height / 2)

        With Reeks
            .Left *= Scorebord.Verhh
            .Top *= Scorebord.Verhh
            .Height *= Scorebord.Verhh
            .Width *= Scorebord.Verhh
            .Font = New Font(Reeks.Font.Name, Reeks.Font.Size * CSng(Scorebord.Verhh), FontStyle.Bold)
        End With
        With Cancel
            .Left *= Scorebord.Verhh
            .Height = Reeks.Height
            .Top = 15 * Scorebord.Verhh
            .Width *= Scorebord.Verhh
            .Font = New Font(Cancel.Font.Name, Cancel.Font.Size * CSng(Scorebord.Verhh), FontStyle.Bold)
        End With
        '
        ' Buttons
        '
        nh = 50 * Scorebord.Verhh
        ' nh is the side of each square button, 50 pixels times the scale; half of it is reused as
        ' the button font size.
        TopSpace = nh / 2
        ' Left of the first button, chosen so the row, spaced 70 scaled pixels apart, is centred
        ' on half of Reeks's width. With scale 1, three series and Reeks 400 wide: 200 - (2*70)/2
        ' - 25 = 105, so buttons start at 105, 175 and 245 and their centres 130, 200 and 270 sit
        ' around 200.
        ColSpace = Reeks.Width / 2 - (((Dialog18.AantalReeksen - 1) * (70 * Scorebord.Verhh)) / 2) - nh / 2

        ' With no series no buttons are made and the header shows a no-data message instead.
        If Dialog18.AantalReeksen = 0 Then
            Reeks.Text = "Geen gegevens beschikbaar"
        End If
        For n = 1 To Dialog18.AantalReeksen
            Me.nbutton(n) = New Button
            With Me.nbutton(n)
                .Width = nh
                .Height = nh
                .BackColor = BC
                .ForeColor = Color.Black
                .Font = New Font("Microsoft Sans Serif", TopSpace, FontStyle.Bold)
                .Text = Dialog18.ReeksLetters(n)
                .Left = ColSpace
                ' All buttons share one row just below the Reeks header.
                .Top = Reeks.Bottom + 20 * Scorebord.Verhh
                Me.Controls.Add(Me.nbutton(n))
                ColSpace = ColSpace + 70 * Scorebord.Verhh
                ' Every button uses the same handler; the clicked one is told apart by its text.
                AddHandler nbutton(n).Click, AddressOf Reeksen
                Me.Controls.Add(Me.nbutton(n))
            End With

        Next
        '
        'Labels
        '
        With PL1
            ' PL1 sets the size, font and left edge of the first column; PL2 to PL8 copy it and
            ' stack below with a gap of 10 scaled pixels.
            .Left *= Scorebord.Verhh
            .Height *= Scorebord.Verhh
            .Top *= Scorebord.Verhh
            .Width *= Scorebord.Verhh
            .Font = New Font(PL1.Font.Name, PL1.Font.Size * CSng(Scorebord.Verhh), FontStyle.Bold)
        End With

        With PL2
            .Left = PL1.Left
            .Height = PL1.Height
            .Top = PL1.Bottom + 10 * Scorebord.Verhh
            .Width = PL1.Width
            .Font = PL1.Font
        End With

        With PL3
            .Left = PL1.Left
            .Height = PL1.Height
            .Top = PL2.Bottom + 10 * Scorebord.Verhh
            .Width = PL1.Width
            .Font = PL1.Font
        End With

        With PL4
            .Left = PL1.Left
            .Height = PL1.Height
            .Top = PL3.Bottom + 10 * Scorebord.Verhh
            .Width = PL1.Width
            .Font = PL1.Font
        End With

        With PL5
            .Left = PL1.Left
            .Height = PL1.Height
            .Top = PL4.Bottom + 10 * Scorebord.Verhh
            .Width = PL1.Width
            .Font = PL1.Font
        End With

        With PL6
            .Left = PL1.Left
            .Height = PL1.Height
            .Top = PL5.Bottom + 10 * Scorebord.Verhh
            .Width = PL1.Width
            .Font = PL1.Font
        End With

        With PL7
            .Left = PL1.Left
            .Height = PL1.Height
            .Top = PL6.Bottom + 10 * Scorebord.Verhh
            .Width = PL1.Width
            .Font = PL1.Font
        End With

        With PL8
            .Left = PL1.Left
            .Height = PL1.Height
            .Top = PL7.Bottom + 10 * Scorebord.Verhh
            .Width = PL1.Width
            .Font = PL1.Font
        End With


        With PL9
            ' PL9 keeps its own designer left edge, scaled, and starts a second column level with
            ' PL1; PL10 to PL16 stack below it the same way.
            .Left *= Scorebord.Verhh
            .Height = PL1.Height
            .Top = PL1.Top
            .Width = PL1.Width
            .Font = PL1.Font
        End With

        With PL10
            .Left = PL9.Left
            .Height = PL1.Height
            .Top = PL9.Bottom + 10 * Scorebord.Verhh
            .Width = PL1.Width
            .Font = PL1.Font
        End With

        With PL11
            .Left = PL9.Left
            .Height = PL1.Height
            .Top = PL10.Bottom + 10 * Scorebord.Verhh
            .Width = PL1.Width
            .Font = PL1.Font
        End With

        With PL12
            .Left = PL9.Left
            .Height = PL1.Height
            .Top = PL11.Bottom + 10 * Scorebord.Verhh
            .Width = PL1.Width
            .Font = PL1.Font
        End With

        With PL13
            .Left = PL9.Left
            .Height = PL1.Height
            .Top = PL12.Bottom + 10 * Scorebord.Verhh
            .Width = PL1.Width
            .Font = PL1.Font
        End With

        With PL14
            .Left = PL9.Left
            .Height = PL1.Height
            .Top = PL13.Bottom + 10 * Scorebord.Verhh
            .Width = PL1.Width
            .Font = PL1.Font
        End With

        With PL15
            .Left = PL9.Left
            .Height = PL1.Height
            .Top = PL14.Bottom + 10 * Scorebord.Verhh
            .Width = PL1.Width
            .Font = PL1.Font
        End With

        With PL16
            .Left = PL9.Left
            .Height = PL1.Height
            .Top = PL15.Bottom + 10 * Scorebord.Verhh
            .Width = PL1.Width
            .Font = PL1.Font

        End With
        ' Resumes drawing of the window after all layout is done.
        LockWindowUpdate(IntPtr.Zero)

    End Sub

    ''' <summary>
    ''' Rebuilds the team names for ReeksNaam. The first loop walks the calendar and records each
    ''' distinct home team ID whose row belongs to that series; the second walks the team data and
    ''' puts the name for each recorded ID into Ploegnamen at the same position. The labels are then
    ''' cleared and refilled.
    ''' </summary>
    Public Sub Vul_In()

        Dim n, ln, index, x, aantal As Integer
        Dim found As Boolean
        Dim a As Integer = 0
        ' Blanks all 17 slots so names from the previously chosen series do not remain.
        Do
            Ploegnamen(a) = ""
            a += 1
        Loop While (a <= 16)

        Dim jstr As JArray
        ' Dialog18.Kalender and Dialog18.PloegData must both hold JSON arrays; JArray.Parse throws
        ' on anything else.
        jstr = JArray.Parse(Dialog18.Kalender)
        Dim jstr2 As JArray
        jstr2 = JArray.Parse(Dialog18.PloegData)
        n = 0 : ln = 0 : x = 0 : found = False
        Dim Thuisploeg_ln As Integer = jstr.Count()
        Dim Ploeg_ln As Integer = jstr2.Count()
        aantal = 0
        ' PL_ID_kal keeps each accepted ID at the calendar row where it was first seen and is
        ' scanned to reject repeats that are not adjacent.
        Dim PL_ID_kal(Thuisploeg_ln) As Integer

        ' PL_ID(k) holds the k-th distinct home team ID found; slot 0 keeps 0 because x is still 0
        ' while aantal is 0.
        Dim PL_ID(20) As Integer
        For Each item In jstr
            found = False
            If n < Thuisploeg_ln Then
                ' x is the last accepted ID, so a repeat of the team just added is skipped without
                ' the scan; rows whose home ID evaluates to zero or less are ignored. Example:
                ' home IDs 7, 7, 9 all in the chosen series give PL_ID(1)=7 and aantal=1 after row
                ' one, nothing new on row two, then PL_ID(2)=9 and aantal=2 on row three.
                If x <> Val(jstr(n)("Ontmoeting_Thuisploeg_ID")) And found = False And Val(jstr(n)("Ontmoeting_Thuisploeg_ID")) > 0 Then
                    For lx = 0 To Thuisploeg_ln
                        If PL_ID_kal(lx) = Val(jstr(n)("Ontmoeting_Thuisploeg_ID")) Then
                            found = True
                        End If
                    Next
                    ' A row from another series is not recorded, so x keeps its earlier value and
                    ' the same ID can still be accepted later from a row in the chosen series.
                    If found = False And jstr(n)("Thuisploeg_Afdeling") = ReeksNaam Then
                        PL_ID_kal(n) = Val(jstr(n)("Ontmoeting_Thuisploeg_ID"))
                        x = PL_ID_kal(n)
                        aantal += 1
                    End If
                End If
                n += 1
            End If
            ' Written on every row, so slot aantal always holds the latest accepted ID.
            PL_ID(aantal) = x
        Next


        Dim pln As Integer = 1
        For Each ploegToken In jstr2
            ' Finds the last PL_ID slot equal to this team's ID. If none matches, pln keeps the
            ' slot from an earlier team, and the check below then fails unless that slot holds the
            ' same ID.
            x = Val(jstr2(ln)("Ploeg_ID"))
            For lc = 0 To aantal
                If PL_ID(lc) = x Then
                    pln = lc
                End If
            Next
            If PL_ID(pln) = Val(jstr2(ln)("Ploeg_ID")) Then
                Ploegnamen(pln) = jstr2(ln)("Ploegnaam").ToString()
            End If
            ln += 1
        Next

        ' Labels are emptied, and Ploeg reset, before the new names go in.
        Call DeletePloegnamen()
        Call InsertPloegnamen()

    End Sub
    ''' <summary>
    ''' Sorts the names and packs the non-empty ones into slots 1 upward so the labels fill from PL1
    ''' without gaps.
    ''' </summary>
    Public Sub InsertPloegnamen()
        Dim n As Integer
        Dim a As Integer
        Dim b(16) As String
        ' Empty strings sort ahead of names, so after sorting all blanks come first. With three
        ' names in the 17 slots, slots 0 to 13 are blank and 14 to 16 hold the names in order.
        Array.Sort(Ploegnamen)
        n = 0
        ' Starting at 1 skips slot 0, which after sorting is blank whenever fewer than 17 names
        ' exist. Blanks before the first name are written to b(0); each name goes to b(n) once n
        ' has been counted, so the example's names land in b(1) to b(3) and b(4) to b(16) stay
        ' unset.
        For a = 1 To 16
            If Ploegnamen(a) <> "" Then
                n += 1
            End If
            b(n) = Ploegnamen(a)
        Next
        Ploegnamen = b
        ' Unset entries leave their labels without text, which the Click handlers treat as empty.
        PL1.Text = Ploegnamen(1)
        PL2.Text = Ploegnamen(2)
        PL3.Text = Ploegnamen(3)
        PL4.Text = Ploegnamen(4)
        PL5.Text = Ploegnamen(5)
        PL6.Text = Ploegnamen(6)
        PL7.Text = Ploegnamen(7)
        PL8.Text = Ploegnamen(8)
        PL9.Text = Ploegnamen(9)
        PL10.Text = Ploegnamen(10)
        PL11.Text = Ploegnamen(11)
        PL12.Text = Ploegnamen(12)
        PL13.Text = Ploegnamen(13)
        PL14.Text = Ploegnamen(14)
        PL15.Text = Ploegnamen(15)
        PL16.Text = Ploegnamen(16)
    End Sub

    ''' <summary>
    ''' Clears the selected team and every label; Vul_In calls it before refilling.
    ''' </summary>
    Public Sub DeletePloegnamen()
        Ploeg = ""
        PL1.Text = ""
        PL2.Text = ""
        PL3.Text = ""
        PL4.Text = ""
        PL5.Text = ""
        PL6.Text = ""
        PL7.Text = ""
        PL8.Text = ""
        PL9.Text = ""
        PL10.Text = ""
        PL11.Text = ""
        PL12.Text = ""
        PL13.Text = ""
        PL14.Text = ""
        PL15.Text = ""
        PL16.Text = ""
    End Sub

    ''' <summary>
    ''' Picking a filled label runs Dialog18.MakeEmpty first, then stores the name in Ploeg and
    ''' closes the form; clicks on blank labels do nothing. PL2 to PL16 repeat this.
    ''' </summary>
    Private Sub PL1_Click(sender As Object, e As EventArgs) Handles PL1.Click
        If PL1.Text <> "" Then
            Dialog18.MakeEmpty()
            Ploeg = PL1.Text
            Me.Close()
        End If
    End Sub

    Private Sub PL2_Click(sender As Object, e As EventArgs) Handles PL2.Click
        If PL2.Text <> "" Then
            Dialog18.MakeEmpty()
            Ploeg = PL2.Text
            Me.Close()
        End If
    End Sub

    Private Sub PL3_Click(sender As Object, e As EventArgs) Handles PL3.Click
        If PL3.Text <> "" Then
            Dialog18.MakeEmpty()
            Ploeg = PL3.Text
            Me.Close()
        End If
    End Sub

    Private Sub PL4_Click(sender As Object, e As EventArgs) Handles PL4.Click
        If PL4.Text <> "" Then
            Dialog18.MakeEmpty()
            Ploeg = PL4.Text
            Me.Close()
        End If
    End Sub

    Private Sub PL5_Click(sender As Object, e As EventArgs) Handles PL5.Click
        If PL5.Text <> "" Then
            Dialog18.MakeEmpty()
            Ploeg = PL5.Text

            Me.Close()
        End If
    End Sub

    Private Sub PL6_Click(sender As Object, e As EventArgs) Handles PL6.Click
        If PL6.Text <> "" Then
            Dialog18.MakeEmpty()
            Ploeg = PL6.Text
            Me.Close()
        End If
    End Sub

    Private Sub PL7_Click(sender As Object, e As EventArgs) Handles PL7.Click
        If PL7.Text <> "" Then
            Dialog18.MakeEmpty()
            Ploeg = PL7.Text
            Me.Close()
        End If
    End Sub

    Private Sub PL8_Click(sender As Object, e As EventArgs) Handles PL8.Click
        If PL8.Text <> "" Then
            Dialog18.MakeEmpty()
            Ploeg = PL8.Text
            Me.Close()
        End If
    End Sub

    Private Sub PL9_Click(sender As Object, e As EventArgs) Handles PL9.Click
        If PL9.Text <> "" Then
            Dialog18.MakeEmpty()
            Ploeg = PL9.Text
            Me.Close()
        End If
    End Sub

    Private Sub PL10_Click(sender As Object, e As EventArgs) Handles PL10.Click
        If PL10.Text <> "" Then
            Dialog18.MakeEmpty()
            Ploeg = PL10.Text
            Me.Close()
        End If
    End Sub

    Private Sub PL11_Click(sender As Object, e As EventArgs) Handles PL11.Click
        If PL11.Text <> "" Then
            Dialog18.MakeEmpty()
            Ploeg = PL11.Text
            Me.Close()
        End If
    End Sub

    Private Sub PL12_Click(sender As Object, e As EventArgs) Handles PL12.Click
        If PL12.Text <> "" Then
            Dialog18.MakeEmpty()
            Ploeg = PL12.Text
            Me.Close()
        End If
    End Sub

    Private Sub PL13_Click(sender As Object, e As EventArgs) Handles PL13.Click
        If PL13.Text <> "" Then
            Dialog18.MakeEmpty()
            Ploeg = PL13.Text
            Me.Close()
        End If
    End Sub

    Private Sub PL14_Click(sender As Object, e As EventArgs) Handles PL14.Click
        If PL14.Text <> "" Then
            Dialog18.MakeEmpty()
            Ploeg = PL14.Text
            Me.Close()
        End If
    End Sub

    Private Sub PL15_Click(sender As Object, e As EventArgs) Handles PL15.Click
        If PL15.Text <> "" Then
            Dialog18.MakeEmpty()
            Ploeg = PL15.Text
            Me.Close()
        End If
    End Sub

    Private Sub PL16_Click(sender As Object, e As EventArgs) Handles PL16.Click
        If PL16.Text <> "" Then
            Dialog18.MakeEmpty()
            Ploeg = PL16.Text
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Hover highlight for filled labels only; a yellow label keeps its colour. Each of the other
    ''' labels has the same pair of handlers.
    ''' </summary>
    Private Sub pl1_MouseEnter(sender As Object, e As EventArgs) Handles PL1.MouseEnter
        If PL1.BackColor <> Color.Yellow And PL1.Text <> "" Then PL1.BackColor = Color.Lime
    End Sub

    ''' <summary>
    ''' Restores white on leave, also for blank labels, unless the label is yellow.
    ''' </summary>
    Private Sub Pl1_MouseLeave(sender As Object, e As EventArgs) Handles PL1.MouseLeave
        If PL1.BackColor <> Color.Yellow Then PL1.BackColor = Color.White
    End Sub
    Private Sub Pl2_MouseEnter(sender As Object, e As EventArgs) Handles PL2.MouseEnter
        If PL2.BackColor <> Color.Yellow And PL2.Text <> "" Then PL2.BackColor = Color.Lime
    End Sub

    Private Sub Pl2_MouseLeave(sender As Object, e As EventArgs) Handles PL2.MouseLeave
        If PL2.BackColor <> Color.Yellow Then PL2.BackColor = Color.White
    End Sub
    Private Sub Pl3_MouseEnter(sender As Object, e As EventArgs) Handles PL3.MouseEnter
        If PL3.BackColor <> Color.Yellow And PL3.Text <> "" Then PL3.BackColor = Color.Lime
    End Sub

    Private Sub Pl3_MouseLeave(sender As Object, e As EventArgs) Handles PL3.MouseLeave
        If PL3.BackColor <> Color.Yellow Then PL3.BackColor = Color.White
    End Sub
    Private Sub Pl4_MouseEnter(sender As Object, e As EventArgs) Handles PL4.MouseEnter
        If PL4.BackColor <> Color.Yellow And PL4.Text <> "" Then PL4.BackColor = Color.Lime
    End Sub

    Private Sub Pl4_MouseLeave(sender As Object, e As EventArgs) Handles PL4.MouseLeave
        If PL4.BackColor <> Color.Yellow Then PL4.BackColor = Color.White
    End Sub
    Private Sub Pl5_MouseEnter(sender As Object, e As EventArgs) Handles PL5.MouseEnter
        If PL5.BackColor <> Color.Yellow And PL5.Text <> "" Then PL5.BackColor = Color.Lime
    End Sub

    Private Sub Pl5_MouseLeave(sender As Object, e As EventArgs) Handles PL5.MouseLeave
        If PL5.BackColor <> Color.Yellow Then PL5.BackColor = Color.White
    End Sub
    Private Sub Pl6_MouseEnter(sender As Object, e As EventArgs) Handles PL6.MouseEnter
        If PL6.BackColor <> Color.Yellow And PL6.Text <> "" Then PL6.BackColor = Color.Lime
    End Sub

    Private Sub Pl6_MouseLeave(sender As Object, e As EventArgs) Handles PL6.MouseLeave
        If PL6.BackColor <> Color.Yellow Then PL6.BackColor = Color.White
    End Sub
    Private Sub Pl7_MouseEnter(sender As Object, e As EventArgs) Handles PL7.MouseEnter
        If PL7.BackColor <> Color.Yellow And PL7.Text <> "" Then PL7.BackColor = Color.Lime
    End Sub

    Private Sub Pl7_MouseLeave(sender As Object, e As EventArgs) Handles PL7.MouseLeave
        If PL7.BackColor <> Color.Yellow Then PL7.BackColor = Color.White
    End Sub
    Private Sub Pl8_MouseEnter(sender As Object, e As EventArgs) Handles PL8.MouseEnter
        If PL8.BackColor <> Color.Yellow And PL8.Text <> "" Then PL8.BackColor = Color.Lime
    End Sub

    Private Sub Pl8_MouseLeave(sender As Object, e As EventArgs) Handles PL8.MouseLeave
        If PL8.BackColor <> Color.Yellow Then PL8.BackColor = Color.White
    End Sub
    Private Sub Pl9_MouseEnter(sender As Object, e As EventArgs) Handles PL9.MouseEnter
        If PL9.BackColor <> Color.Yellow And PL9.Text <> "" Then PL9.BackColor = Color.Lime
    End Sub

    Private Sub Pl9_MouseLeave(sender As Object, e As EventArgs) Handles PL9.MouseLeave
        If PL9.BackColor <> Color.Yellow Then PL9.BackColor = Color.White
    End Sub
    Private Sub Pl10_MouseEnter(sender As Object, e As EventArgs) Handles PL10.MouseEnter
        If PL10.BackColor <> Color.Yellow And PL10.Text <> "" Then PL10.BackColor = Color.Lime
    End Sub

    Private Sub Pl10_MouseLeave(sender As Object, e As EventArgs) Handles PL10.MouseLeave
        If PL10.BackColor <> Color.Yellow Then PL10.BackColor = Color.White
    End Sub
    Private Sub Pl11_MouseEnter(sender As Object, e As EventArgs) Handles PL11.MouseEnter
        If PL11.BackColor <> Color.Yellow And PL11.Text <> "" Then PL11.BackColor = Color.Lime
    End Sub

    Private Sub Pl11_MouseLeave(sender As Object, e As EventArgs) Handles PL11.MouseLeave
        If PL11.BackColor <> Color.Yellow Then PL11.BackColor = Color.White
    End Sub
    Private Sub Pl12_MouseEnter(sender As Object, e As EventArgs) Handles PL12.MouseEnter
        If PL12.BackColor <> Color.Yellow And PL12.Text <> "" Then PL12.BackColor = Color.Lime
    End Sub

    Private Sub Pl12_MouseLeave(sender As Object, e As EventArgs) Handles PL12.MouseLeave
        If PL12.BackColor <> Color.Yellow Then PL12.BackColor = Color.White
    End Sub
    Private Sub Pl13_MouseEnter(sender As Object, e As EventArgs) Handles PL13.MouseEnter
        If PL13.BackColor <> Color.Yellow And PL13.Text <> "" Then PL13.BackColor = Color.Lime
    End Sub

    Private Sub Pl13_MouseLeave(sender As Object, e As EventArgs) Handles PL13.MouseLeave
        If PL13.BackColor <> Color.Yellow Then PL13.BackColor = Color.White
    End Sub
    Private Sub Pl14_MouseEnter(sender As Object, e As EventArgs) Handles PL14.MouseEnter
        If PL14.BackColor <> Color.Yellow And PL14.Text <> "" Then PL14.BackColor = Color.Lime
    End Sub

    Private Sub Pl14_MouseLeave(sender As Object, e As EventArgs) Handles PL14.MouseLeave
        If PL14.BackColor <> Color.Yellow Then PL14.BackColor = Color.White
    End Sub
    Private Sub Pl15_MouseEnter(sender As Object, e As EventArgs) Handles PL15.MouseEnter
        If PL15.BackColor <> Color.Yellow And PL15.Text <> "" Then PL15.BackColor = Color.Lime
    End Sub

    Private Sub Pl15_MouseLeave(sender As Object, e As EventArgs) Handles PL15.MouseLeave
        If PL15.BackColor <> Color.Yellow Then PL15.BackColor = Color.White
    End Sub
    Private Sub Pl16_MouseEnter(sender As Object, e As EventArgs) Handles PL16.MouseEnter
        If PL16.BackColor <> Color.Yellow And PL16.Text <> "" Then PL16.BackColor = Color.Lime
    End Sub

    Private Sub Pl16_MouseLeave(sender As Object, e As EventArgs) Handles PL16.MouseLeave
        If PL16.BackColor <> Color.Yellow Then PL16.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Cancel returns the team that was in Dialog18's home team box when the form was built, so the
    ''' caller sees no change.
    ''' </summary>
    Private Sub Cancel_Click(sender As Object, e As EventArgs) Handles Cancel.Click
        Ploeg = VorigePloeg
        Me.Close()
    End Sub

End Class
