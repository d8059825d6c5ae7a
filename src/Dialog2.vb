' Dialog2: standing of the four games of the match: both players and their points made of points to
' play, from Form2's fields and iniDir & "Wed<n>.dat". Enter, Escape, Shift, B or a click close it.
Public Class Dialog2
    Private Los As Boolean
    Private Rij As Font
    Private X0 As Integer

    Private Function Gemaakt(n As Integer) As Integer()
        ' Wed<n>.dat: four header lines, then the runs of side A and side B in turn. Side A is the
        ' home player when Form2.opgaan(n) is set (Form2.OpenScorebord).
        Dim p(1) As Integer
        Dim f As String = Form2.iniDir & "Wed" & n & ".dat"
        If IO.File.Exists(f) Then
            Try
                Dim r() As String = IO.File.ReadAllLines(f)
                For i As Integer = 4 To r.Length - 1
                    p(i Mod 2) += Val(r(i))
                Next
            Catch ex As Exception
            End Try
        End If
        If Not Form2.opgaan(n) Then Array.Reverse(p)
        Return p
    End Function

    Private Sub Cel(t As String, x As Integer, y As Integer, w As Integer, kleur As Color, al As ContentAlignment)
        Dim v As Single = Scorebord.Verhh
        Dim l As New Label With {.Text = t, .Font = Rij, .ForeColor = kleur, .TextAlign = al, .AutoEllipsis = True,
            .Bounds = New Rectangle(X0 + x * v, y, w * v, 50 * v)}
        AddHandler l.Click, AddressOf Sluit
        Controls.Add(l)
    End Sub

    Private Sub Dialog2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim v As Single = Scorebord.Verhh
        Me.Cursor = Form2.cur
        Me.Width *= v
        Label1.Font = New Font(Label1.Font.FontFamily, Label1.Font.Size * v)
        Label1.SetBounds(0, 15 * v, Width, 65 * v)
        Rij = New Font(Label1.Font.FontFamily, 24 * v)
        ' The columns span 1160 scaled pixels, centred in the form.
        X0 = (Width - 1160 * v) / 2
        Dim spt = {Form2.SPT1, Form2.SPT2, Form2.SPT3, Form2.SPT4}
        Dim spb = {Form2.SPB1, Form2.SPB2, Form2.SPB3, Form2.SPB4}
        Dim tst = {Form2.TSPST1, Form2.TSPST2, Form2.TSPST3, Form2.TSPST4}
        Dim tsb = {Form2.TSPSB1, Form2.TSPSB2, Form2.TSPSB3, Form2.TSPSB4}
        Dim y As Integer = Label1.Bottom + 10 * v
        Cel(Form2.Thuisploeg.Text, 70, y, 360, Color.Yellow, ContentAlignment.MiddleRight)
        Cel(Form2.Bezoekers.Text, 780, y, 360, Color.Yellow, ContentAlignment.MiddleLeft)
        For n As Integer = 1 To 4
            y += 55 * v
            Dim p() As Integer = Gemaakt(n)
            ' An ended game is shown in Lime, as its W button on Form2.
            Dim k As Color = If(Form2.MatchEnded(n), Color.Lime, Color.White)
            Cel(n, 20, y, 50, Color.Yellow, ContentAlignment.MiddleCenter)
            Cel(spt(n - 1).Text, 70, y, 360, k, ContentAlignment.MiddleRight)
            Cel(If(Form2.ForfaitT(n), "Forfait", p(0) & " / " & Val(tst(n - 1).Text)), 440, y, 150, k, ContentAlignment.MiddleCenter)
            Cel("-", 590, y, 30, k, ContentAlignment.MiddleCenter)
            Cel(If(Form2.ForfaitB(n), "Forfait", p(1) & " / " & Val(tsb(n - 1).Text)), 620, y, 150, k, ContentAlignment.MiddleCenter)
            Cel(spb(n - 1).Text, 780, y, 360, k, ContentAlignment.MiddleLeft)
        Next
        Me.Height = y + 75 * v
        Me.Location = New Point((Screen.PrimaryScreen.Bounds.Width - Width) / 2, (Screen.PrimaryScreen.Bounds.Height - Height) / 2)
    End Sub

    Private Sub Sluit(sender As Object, e As EventArgs) Handles Me.Click, Label1.Click
        Close()
    End Sub

    Private Sub me_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        Los = True
    End Sub

    Private Sub me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        e.SuppressKeyPress = True
        ' The key that opened the dialog may still be down and repeat: a key closes only once a key
        ' was released here, or Form2 saw that release (it clears BlockFromDialogs).
        If Form2.BlockFromDialogs And Not Los Then Exit Sub
        Select Case e.KeyCode
            Case Keys.Enter, Keys.Escape, Keys.ShiftKey, Keys.B : Close()
        End Select
    End Sub
End Class
