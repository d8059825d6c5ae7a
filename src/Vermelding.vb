''' <summary>
''' Asks the user to confirm that a player swap is noted on the summary sheet, and closes with OK or
''' Cancel. The Left and Right arrows pick a button by darkening its border and setting Okay, and
''' Enter clicks the picked one; mouse hover only recolours borders. Load scales the layout by
''' Scorebord.Verhh, centres the form, frames the buttons, moves the pointer between them, and stops
''' Form2.Timer1.
''' </summary>
Public Class Vermelding
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        ' Sluit het dialoogvenster
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        ' Sluit het dialoogvenster
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Win32 call that moves the mouse pointer to screen coordinates.
    ''' </summary>
    Private Declare Function SetCursorPos Lib "user32" Alias "SetCursorPos" (ByVal X As Integer, ByVal Y As Integer) As Integer
    ''' <summary>
    ''' Keyboard choice for Enter: True picks OK and False picks Cancel; mouse hover never changes
    ''' it.
    ''' </summary>
    Dim Okay As Boolean = False

    ''' <summary>
    ''' Left and Right leave the return value at its default False, so those keys still go on to
    ''' normal handling; only Enter is reported as consumed.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        Select Case keyData
            Case Keys.Left
                OK_Button.FlatAppearance.BorderColor = Color.Black
                Cancel_Button.FlatAppearance.BorderColor = Color.Gray
                Okay = True
            Case Keys.Right
                OK_Button.FlatAppearance.BorderColor = Color.Gray
                Cancel_Button.FlatAppearance.BorderColor = Color.Black
                Okay = False
            Case Keys.Enter
                If Okay = True Then
                    OK_Button.PerformClick()
                Else
                    Cancel_Button.PerformClick()
                End If
                ProcessCmdKey = True
        End Select
    End Function

    Private Sub Vermelding_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Width = 1400 * Scorebord.Verhh
        Me.Height = 400 * Scorebord.Verhh
        Me.Left = Scorebord.ResH / 2 - Me.Width / 2
        Me.Top = Scorebord.ResV / 2 - Me.Height / 2
        With Label1
            .Font = New Font(Label1.Font.Name, Label1.Font.Size * Scorebord.Verhh)
            .Height = 130 * Scorebord.Verhh
            .Left = 10 * Scorebord.Verhh
            .Top = 10 * Scorebord.Verhh
            .Width = Me.Width - 2 * Label1.Left
            .Text = "Verwisselen van een speler wordt vermeld op het samenvattingsblad"
            .Cursor = Form2.cur
        End With
        With OK_Button
            .Height = Label1.Height
            .Width = 500 * Scorebord.Verhh
            .Font = Label1.Font
            ' With Verhh 1 the form is 1400 wide, so OK spans 100 to 600 and Cancel spans 800 to
            ' 1300, leaving a 200 gap centred on 700.
            .Left = Me.Width / 2 - OK_Button.Width - 100 * Scorebord.Verhh
            .Top = Label1.Bottom + Label1.Height / 2
            .Cursor = Form2.cur
            .FlatAppearance.BorderColor = Color.Gray
            .Select()
        End With
        With Cancel_Button
            .Height = OK_Button.Height
            .Width = OK_Button.Width
            .Font = Label1.Font
            .Left = Me.Width / 2 + 100 * Scorebord.Verhh
            .Top = OK_Button.Top
            .Cursor = Form2.cur
            .FlatAppearance.BorderColor = Color.Gray
        End With
        ' Each frame sits 5 pixels outside its button on every side, and this margin is not
        ' scaled.
        With KnopKader1
            .Width = OK_Button.Width + 10
            .Height = OK_Button.Height + 10
            .Left = OK_Button.Left - 5
            .Top = OK_Button.Top - 5
            .Cursor = Form2.cur
        End With
        With Knopkader2
            .Width = KnopKader1.Width
            .Height = KnopKader1.Height
            .Left = Cancel_Button.Left - 5
            .Top = KnopKader1.Top
            .Cursor = Form2.cur
        End With
        Me.Cursor = Form2.cur
        ' The screen-centre X lands in the gap between the buttons because the form is centred,
        ' and Y is the middle of the button row counted from the form top.
        SetCursorPos(Scorebord.ResH / 2, Me.Top + OK_Button.Top + OK_Button.Height / 2)
        Application.DoEvents()
        ' Resets the choice so that Enter means Cancel until Left is pressed.
        Okay = False
        With Form2
            ' Form2's timer is halted and its tick counter zeroed while this dialog is open.
            .Timer1.Stop()
            .t1tick = 0
        End With
    End Sub

    Private Sub Cancel_Button_MouseEnter(sender As Object, e As EventArgs) Handles Cancel_Button.MouseEnter
        Cancel_Button.FlatAppearance.BorderColor = Color.Black
    End Sub

    Private Sub Cancel_Button_MouseLeave(sender As Object, e As EventArgs) Handles Cancel_Button.MouseLeave
        Cancel_Button.FlatAppearance.BorderColor = Color.Gray
    End Sub

    Private Sub OK_Button_MouseEnter(sender As Object, e As EventArgs) Handles OK_Button.MouseEnter
        OK_Button.FlatAppearance.BorderColor = Color.Black
    End Sub

    Private Sub OK_Button_MouseLeave(sender As Object, e As EventArgs) Handles OK_Button.MouseLeave
        OK_Button.FlatAppearance.BorderColor = Color.Gray
    End Sub
End Class
