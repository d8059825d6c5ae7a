' MaximumTijd (Ctrl+M): the maximum time per shot in seconds, 0 switches it off. Okay writes it to
' Form2.MaximumTPS and as the first line of Form2.LocalMap & "MaxTijdPerStoot.dat".
Public Class MaximumTijd
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        ' Val reads only the leading number, so empty text becomes 0, which switches the limit
        ' off.
        Dim s As Integer = CInt(Val(TextBox1.Text))
        Form2.MaximumTPS = s
        ' If the folder or file cannot be written, the error is ignored; MaximumTPS is already
        ' set, but the file keeps its old value.
        Try
            IO.Directory.CreateDirectory(Form2.LocalMap)
            Using w As New IO.StreamWriter(Form2.LocalMap & "MaxTijdPerStoot.dat")
                w.WriteLine(s)
            End Using
        Catch ex As Exception
        End Try
    End Sub

    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress
        ' Only digits and Backspace can be typed; the stepping keys are handled in KeyDown.
        If Not Char.IsDigit(e.KeyChar) And e.KeyChar <> ControlChars.Back Then e.Handled = True
    End Sub

    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
        ' Up/Add and Down/Subtract step the value, so the remote or the keypad alone will do.
        Dim s As Integer = CInt(Val(TextBox1.Text))
        ' The value stays in 0 to 999; for example, Up on 999 stays 999 and Down on 0 stays 0.
        Select Case e.KeyCode
            Case Keys.Up, Keys.Add : s = Math.Min(999, s + 1)
            Case Keys.Down, Keys.Subtract : s = Math.Max(0, s - 1)
            Case Else : Exit Sub
        End Select
        ' This stops the key from also moving the caret or reaching KeyPress.
        e.SuppressKeyPress = True
        TextBox1.Text = s
        TextBox1.SelectionStart = TextBox1.TextLength
    End Sub

    Private Sub MaximumTijd_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim v As Single = Scorebord.Verhh
        Me.Cursor = Form2.cur
        Me.TopMost = True
        ' Only the width is scaled here; the height follows from the button positions further
        ' down.
        Me.Width *= v
        Label1.Font = New Font(Label1.Font.FontFamily, Label1.Font.Size * v)
        Label2.Font = New Font(Label2.Font.FontFamily, Label2.Font.Size * v)
        TextBox1.Font = New Font(TextBox1.Font.FontFamily, TextBox1.Font.Size * v)
        Label1.SetBounds(0, 15 * v, Width, 45 * v)
        Label2.SetBounds(0, Label1.Bottom, Width, 35 * v)
        TextBox1.Width = 120 * v
        TextBox1.Location = New Point((Width - TextBox1.Width) / 2, Label2.Bottom + 10 * v)
        OK_Button.SetBounds(Width / 2 - 170 * v, TextBox1.Bottom + 20 * v, 150 * v, 50 * v)
        Cancel_Button.SetBounds(Width / 2 + 20 * v, OK_Button.Top, 150 * v, 50 * v)
        OK_Button.Font = New Font(OK_Button.Font.FontFamily, 18 * v)
        Cancel_Button.Font = OK_Button.Font
        Me.Height = OK_Button.Bottom + 20 * v
        Me.Location = New Point((Screen.PrimaryScreen.Bounds.Width - Width) / 2 - 4, (Screen.PrimaryScreen.Bounds.Height - Height) / 2)
        TextBox1.Text = Form2.MaximumTPS
        ' Selecting everything lets the first digit typed replace the current value.
        TextBox1.Select()
        TextBox1.SelectAll()
    End Sub
End Class
