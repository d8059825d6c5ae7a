''' <summary>
''' Shows the built-in help text full-screen in TextBox1, with a search box (TextBox2) above it,
''' sized by Scorebord's Verhv and Verhh factors. Searching only runs forward and ignores case.
''' FindAllDown searches from one past TBPositie and selects the match. When no further match is
''' found, it shows NoWordFound and puts the caret back at the top. Typing in TextBox2 resets
''' TBPositie and StringFound and turns SearchMode on, and clicking in TextBox1 moves the search
''' start to the caret.
''' </summary>
Public Class Help
    ''' <summary>
    ''' Set to True when the search text changes or Enter is pressed in TextBox2, and to False once
    ''' a search runs past the last match. While it is True and the search text is not empty, keys
    ''' in TextBox1 don't close the form.
    ''' </summary>
    Dim SearchMode As Boolean = False
    Declare Function LockWindowUpdate Lib "user32" (ByVal hWnd As IntPtr) As Boolean
    Private Declare Function SetCursorPos Lib "user32" Alias "SetCursorPos" (ByVal X As Integer, ByVal Y As Integer) As Integer
    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal handle As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Public Const VK_NUMLOCK = &H90
    Friend DoNot As Boolean = False
    ''' <summary>
    ''' Whether the current search text has matched at least once; if not, NoWordFound gets the
    ''' "Niets gevonden" label.
    ''' </summary>
    Private StringFound As Boolean = False
    Dim TBText As String = ""
    ''' <summary>
    ''' Index of the last match, or -1 after the end was reached; 0 means start from the beginning.
    ''' </summary>
    Dim TBPositie As Integer = 0


    Private Sub Help_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Redrawing of the form is held off while the controls are laid out, and
        ' LockWindowUpdate(Nothing) at the end of Load releases it.
        LockWindowUpdate(Me.Handle)
        ' The maximized size, which Windows gives the form before Load and Mono only after it.
        Size = Screen.PrimaryScreen.Bounds.Size

        With Sluiten
            .Font = New Font(Sluiten.Font.Name, Sluiten.Font.Size * Scorebord.Verhv)
            .Height = 75 * Scorebord.Verhv
            .Width = 1300 * Scorebord.Verhh
            .Left = 0
            .Top = 0
        End With

        With ZoekenBack
            .Top = 0
            .Height = Sluiten.Height - 2
            .Width = Me.Width - Sluiten.Right
            .Left = Sluiten.Right
        End With

        With TextBox2
            .BackColor = Color.AliceBlue
            .Left = Sluiten.Right + 8
            .Top = 8
            .Width = ZoekenBack.Width - 16
            .Font = New Font(TextBox2.Font.Name, TextBox2.Font.Size * Scorebord.Verhh)
        End With

        With AchterTextBox
            .BackColor = TextBox2.BackColor
            .Width = TextBox2.Width + 8
            .Height = TextBox2.Height
            .Left = TextBox2.Left - 4
            .Top = TextBox2.Top
            .SendToBack()
        End With

        With Zoeken
            .Width = TextBox2.Width / 2
            .Font = New Font(TextBox2.Font.Name, Zoeken.Font.Size * Scorebord.Verhh)
            .Height = ZoekenBack.Height - TextBox2.Height - 16
            .Left = TextBox2.Left + Zoeken.Width / 2
            .Top = TextBox2.Bottom + 4
            .BackColor = Color.Yellow
        End With

        ZoekenBack.SendToBack()


        TextBox1.Top = Sluiten.Bottom
        Cursor = Form2.cur
        TextBox1.Left = 10 * Scorebord.Verhh
        TextBox1.Cursor = Form2.cur
        TextBox1.Width = Me.Width - TextBox1.Left
        TextBox1.Height = Me.Height - Sluiten.Height
        Scorebord.MouseHideTimer.Stop()

        Application.DoEvents()
        ' Keeps calling Form2.ShowCursor until Form2.MouseStatus is no longer negative;
        ' Scorebord's hide timer was stopped just before.
        While Form2.MouseStatus < 0
            Form2.MouseStatus = Form2.ShowCursor(-1)
        End While

        TextBox1.Font = New Font(TextBox1.Font.Name, 20 * Scorebord.Verhh, FontStyle.Regular)
        TextBox1.TextAlign = HorizontalAlignment.Left
        TextBox1.Text = My.Resources.Help
        TextBox1.AppendText(vbNewLine)
        TextBox1.AppendText(vbNewLine & " Druk een willekeurige toets om deze help af te sluiten")
        TextBox1.Select()
        ' The caret goes to the start and the box scrolls to it, so the help opens at its top,
        ' while focus ends in TextBox2.
        TextBox1.Select(0, 0)
        TextBox1.ScrollToCaret()
        SetCursorPos(Zoeken.Left + Zoeken.Width / 2, Zoeken.Height * 4)
        TextBox2.Select()

        LockWindowUpdate(Nothing)
        Opacity = 100
    End Sub

    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
        ' While DoNot is set, key presses are ignored here until a key release clears it in
        ' me_keyUp.
        If DoNot Then
            Exit Sub
        ElseIf e.KeyCode = Keys.Right Then
            Exit Sub
        ElseIf e.KeyCode = Keys.Left Then
            Exit Sub
        ElseIf e.KeyCode = Keys.Enter Then
            FindAllDown(TextBox2.Text)
        ElseIf Not SearchMode Or TextBox2.Text = "" Then
            Me.Close()
        End If
    End Sub

    Private Sub me_keyUp(sender As Object, e As KeyEventArgs) Handles MyBase.KeyUp
        DoNot = False
    End Sub


    Private Sub Sluiten_Click(sender As Object, e As EventArgs) Handles Sluiten.Click
        Me.Close()
    End Sub


    Private Sub Voorwaards_Click(sender As Object, e As EventArgs) Handles Zoeken.Click
        If TextBox2.Text = "" Then
            TextBox2.Select()
        Else
            FindAllDown(TextBox2.Text)
        End If
    End Sub

    Private Sub FindAllDown(ByVal substring As String)
        Dim substr As Integer = substring.Length
        ' A start of 0 becomes -1 so that IndexOf begins at index 0. For example, searching "AB"
        ' in "xabab" finds 1, then 3, then -1, which shows the dialog; the next call then starts
        ' again from 0.
        If TBPositie = 0 Then TBPositie = -1

        ' Both branches end the loop on its first pass.
        Do
            ' Both strings are upper-cased, so the match ignores case.
            TBPositie = UCase(TextBox1.Text).IndexOf(UCase(substring), TBPositie + 1)
            If TBPositie = -1 Then
                SearchMode = False
                If StringFound = False Then NoWordFound.Label1.Text = "Niets gevonden"
                NoWordFound.ShowDialog()
                TextBox1.SelectionStart = 0
                TextBox1.SelectionLength = 0
                TextBox1.ScrollToCaret()
            Else
                TextBox1.SelectionStart = TBPositie
                TextBox1.SelectionLength = substr
                TextBox1.ScrollToCaret()
                TextBox1.Select()
                StringFound = True
                Exit Do
            End If
        Loop While TBPositie <> -1
    End Sub

    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged
        TBPositie = 0
        StringFound = False
        SearchMode = True
    End Sub

    Private Sub TextBox1_TClick(sender As Object, e As EventArgs) Handles TextBox1.Click
        ' The next search begins at the caret; a caret at 0 or 1 gives -1 or 0, and both start at
        ' index 0.
        TBPositie = TextBox1.SelectionStart - 1

        StringFound = False
    End Sub

    Private Sub TextBox2_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox2.KeyDown

        If e.KeyCode = Keys.Enter Then
            SearchMode = True
            ' Stops the Enter key from reaching the text box itself.
            e.SuppressKeyPress = True
            SetCursorPos(Zoeken.Left + Zoeken.Width / 2, Zoeken.Top + Zoeken.Height / 2)
            FindAllDown(TextBox2.Text)
        End If

    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean

        Select Case keyData

            ' Up and Down are sent to TextBox1 as a message with -1 or +1 and marked as handled,
            ' so they act on the help text even while TextBox2 has focus.
            Case Keys.Up
                SendMessage(TextBox1.Handle, &HB6, 0, -1)
                Return True
            Case Keys.Down
                SendMessage(TextBox1.Handle, &HB6, 0, +1)
                Return True
            ' When TextBox2 is not focused, Left and Right are swallowed. When it has focus, the
            ' Select falls through and the function returns its default of False, so the keys go
            ' to the text box.
            Case Keys.Left
                If TextBox2.Focused = False Then Return True
            Case Keys.Right
                If TextBox2.Focused = False Then Return True
            Case Else
                Return False

        End Select

    End Function

End Class
