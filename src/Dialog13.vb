''' <summary>
''' A message dialog with two stacked labels and an OK button, all laid out in Load using the
''' multiplier Scorebord.Verhh. The caller must set Adjustext, BiggerWidth and Bigger before showing
''' it, because Load reads them to pick the form height, label height and any extra width. Pressing
''' Enter or B clicks OK, which returns DialogResult.OK and closes the form.
''' </summary>
Public Class Dialog13
    Friend Adjustext As Boolean
    Friend BiggerWidth As Boolean = False, Bigger As Boolean = False
    Private Declare Function SetCursorPos Lib "user32" (ByVal X As Integer, ByVal Y As Integer) As Integer
    Private Sub OK_Button_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Dialog13_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.AcceptButton = OK_Button
        Me.TopMost = True

        ' Width is scaled first, so the widening factors below build on it. Example: 300 wide with
        ' Verhh 1.2 gives 360, BiggerWidth makes that 576, and Bigger as well makes it 749.
        Me.Width *= Scorebord.Verhh

        If Not Me.Adjustext Then
            Me.Height = 250 * Scorebord.Verhh
        Else
            Me.Height = 350 * Scorebord.Verhh


        End If

        If Me.BiggerWidth Then
            Me.Width = Me.Width * 1.6
        End If
        If Me.Bigger Then
            Me.Width = Me.Width * 1.3
        End If
        ' Centres the form on the primary screen, shifted 6 pixels left.
        Me.Location = New Point((Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2 - 6, (Screen.PrimaryScreen.Bounds.Height - Me.Height) / 2)


        With Me.Label1
            .Location = New Point(0, 20 * Scorebord.Verhh)
            ' Set after all widening, so the label spans the final form width.
            .Width = Me.Width - 8
            .Font = New Font(Label1.Font.FontFamily, Label1.Font.Size * Scorebord.Verhh)

            If Not Me.Adjustext Then
                .Height = 50 * Scorebord.Verhh
            Else
                .Height = 100 * Scorebord.Verhh
            End If

        End With
        With Me.Label2
            ' Label2 sits directly below Label1 with the same height, so Adjustext also moves the
            ' OK button down.
            .Location = New Point(0, Me.Label1.Bottom)
            .Width = Me.Width
            .Font = Me.Label1.Font
            .Height = Me.Label1.Height
        End With

        With Me.OK_Button
            .Height *= Scorebord.Verhh
            .Width *= Scorebord.Verhh
            ' Font size is 40% of the already scaled button height.
            .Font = New Font(OK_Button.Font.FontFamily, OK_Button.Height * 0.4)
            .Left = (Me.Width / 2) - (Me.OK_Button.Width / 2)
            .Top = Me.Label2.Bottom + (20 * Scorebord.Verhh)
            Me.Cursor = Form2.cur
            ' Moves the mouse pointer to the screen centre, offset by the button's width and
            ' height.
            SetCursorPos(Screen.PrimaryScreen.Bounds.Width / 2 + Me.OK_Button.Width, Screen.PrimaryScreen.Bounds.Height / 2 + OK_Button.Height)
            TopMost = False
        End With


    End Sub

    Private Sub me_keyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Every key is swallowed; only Enter or B do anything.
        e.SuppressKeyPress = True

        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.B Then
            OK_Button.PerformClick()
        End If
        Exit Sub

    End Sub

End Class
