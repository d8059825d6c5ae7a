''' <summary>
''' A yes/no confirmation dialog run from the keyboard. Left/Right, NumPad4/NumPad6 and
''' PageUp/PageDown move the choice between OK and Cancel, and Enter or B clicks whichever is
''' chosen. SetOK holds that choice, and each move also recolours the buttons, moves focus, resets
''' AcceptButton and shows the matching Selja/SelNee frame, so all four stay in step. Callers set
''' Okknop before showing the dialog to start on OK. Load reads it and then clears it, and it also
''' scales and centres the layout using Scorebord.Verhh.
''' </summary>
Public Class Dialog1
    Friend Okknop As Boolean = False
    ''' <summary>
    ''' True while OK is the chosen button; Enter and B go by this flag, not by which control has
    ''' focus.
    ''' </summary>
    Private SetOK As Boolean = False

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' NumPad6/PageDown choose Cancel and NumPad4/PageUp choose OK, with the same steps as the
    ''' Right/Left branches of ProcessCmdKey.
    ''' </summary>
    Private Sub me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.NumPad6 Or e.KeyCode = Keys.PageDown Then
            Me.OK_Button.BackColor = Color.LightGray
            Me.Cancel_Button.BackColor = Color.Aqua
            Cancel_Button.Focus()
            Me.AcceptButton = Cancel_Button
            SetOK = False
            SelNee.Visible = True
            Selja.Visible = False
        ElseIf e.KeyCode = Keys.NumPad4 Or e.KeyCode = Keys.PageUp Then
            Cancel_Button.BackColor = Color.LightGray
            Me.OK_Button.BackColor = Color.Aqua
            OK_Button.Focus()
            Me.AcceptButton = OK_Button
            SetOK = True
            SelNee.Visible = False
            Selja.Visible = True
        ElseIf e.KeyCode = Keys.B Then
            If SetOK Then
                OK_Button.PerformClick()
            Else
                Cancel_Button.PerformClick()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Arrows and Enter are caught here before the focused control sees them. Returning True marks
    ''' them handled, so the clicked button always follows SetOK. Other keys return False.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Select Case keyData
            Case Keys.Left
                Me.Cancel_Button.BackColor = Color.LightGray
                Me.OK_Button.BackColor = Color.Aqua
                OK_Button.Focus()
                Me.AcceptButton = OK_Button
                SetOK = True
                SelNee.Visible = False
                Selja.Visible = True
                Return True
            Case Keys.Right
                Me.OK_Button.BackColor = Color.LightGray
                Me.Cancel_Button.BackColor = Color.Aqua
                Cancel_Button.Focus()
                Me.AcceptButton = Cancel_Button
                SetOK = False
                SelNee.Visible = True
                Selja.Visible = False
                Return True
            Case Keys.Enter
                If SetOK Then
                    ' Only the OK path raises Form2.BlockEnterKey and pumps pending messages
                    ' before the click closes the dialog.
                    Form2.BlockEnterKey = True
                    Application.DoEvents()
                    OK_Button.PerformClick()
                Else
                    Cancel_Button.PerformClick()
                End If
                Return True
        End Select
        Return False
    End Function

    ''' <summary>
    ''' Win32 call that moves the mouse pointer to screen coordinates; it is used at the end of
    ''' Load.
    ''' </summary>
    Private Declare Function SetCursorPos Lib "user32" (ByVal X As Int32, ByVal Y As Int32) As Int32

    Private Sub Dialog1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' All sizes scale by Scorebord.Verhh; for example, with 1.5 the form is 255 px tall and
        ' each button is 180 by 75.
        Me.Width *= Scorebord.Verhh
        Me.Height = 170 * Scorebord.Verhh
        Me.Location = New Point((Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2 - 4, (Screen.PrimaryScreen.Bounds.Height - Me.Height) / 2)
        Me.Label1.Font = New Font(Label1.Font.FontFamily, Label1.Font.Size * Scorebord.Verhh)
        Me.Label1.Location = New Point(0, 10 * Scorebord.Verhh)
        Me.Label1.Width = Me.Width
        Me.Label1.Height = 50 * Scorebord.Verhh
        Me.OK_Button.Height = 50 * Scorebord.Verhh
        Me.OK_Button.Width = 120 * Scorebord.Verhh
        Me.Cancel_Button.Height = Me.OK_Button.Height
        Me.Cancel_Button.Width = Me.OK_Button.Width
        Me.OK_Button.Font = New Font(Me.OK_Button.Font.FontFamily, OK_Button.Height * 0.5)
        Me.Cancel_Button.Font = Me.OK_Button.Font
        Me.Cursor = Form2.cur
        ' OK ends 50 scaled px left of centre and Cancel starts 100 scaled px after it. At factor
        ' 1 on a 400 px form, OK spans 30–150 and Cancel spans 250–370.
        Me.OK_Button.Left = Me.Width / 2 - (Me.OK_Button.Width + 50 * Scorebord.Verhh)
        Me.Cancel_Button.Left = Me.OK_Button.Right + 100 * Scorebord.Verhh
        Me.OK_Button.Top = Me.Label1.Bottom + 20 * Form2.verhh
        Me.Cancel_Button.Top = Me.OK_Button.Top
        ' Each frame extends randdik (4 px) past its button on every side and is sent to the back,
        ' so only that border shows.
        Dim randdik As Integer = 4
        Selja.Width = Me.OK_Button.Width + 2 * randdik
        SelNee.Width = Selja.Width
        Selja.Height = Me.OK_Button.Height + 2 * randdik
        SelNee.Height = Selja.Height
        Selja.Location = New Point(Me.OK_Button.Location.X - randdik, Me.OK_Button.Location.Y - randdik)
        SelNee.Location = New Point(Me.Cancel_Button.Location.X - randdik, Me.Cancel_Button.Location.Y - randdik)
        Selja.SendToBack()
        SelNee.SendToBack()
        If Okknop Then
            Selja.Visible = True
            SelNee.Visible = False
            OK_Button.Select()
            Me.AcceptButton = OK_Button
            SetOK = True
        Else
            Selja.Visible = False
            SelNee.Visible = True
            Cancel_Button.Select()
            Me.AcceptButton = Cancel_Button
            SetOK = False
        End If
        ' Cleared so that a later showing starts on Cancel unless Okknop is set again.
        Okknop = False
        ' Puts the pointer near the bottom centre of the dialog.
        SetCursorPos(Me.Location.X + Me.Width / 2 + 2, Me.Bottom - OK_Button.Height)
    End Sub
End Class
