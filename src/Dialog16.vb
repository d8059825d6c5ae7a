''' <summary>
''' A small dialog for typing a number: Okay or Enter stores the text's integer value in
''' Dialog18.EditedTSP and closes, while Cancel closes without storing. Load scales the form and
''' fonts by Scorebord.Verhh, then places each control relative to ones already placed, so the order
''' of the With blocks matters. LocLeft and LocTop are read only in Load, so they must be set before
''' the form is shown.
''' </summary>
Public Class Dialog16

    Friend LocLeft As Integer = 500
    Friend LocTop As Integer = 100

    Private Sub Dialog16_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Me.Width = Me.Width * Scorebord.Verhh
        Me.Height = Me.Height * Scorebord.Verhh

        With Me.Label1
            .Width = Me.Width
            .Height = Me.Height * 0.25
            .Top = 0
            .Left = 0
        End With

        With Me.label2
            .Width = Me.Width / 3.1
            .Height = Me.Width / 8
            .Left = 0
            .Top = Me.Label1.Bottom
            .Font = New Font(label2.Font.Name, label2.Font.Size * CSng(Scorebord.Verhh))
        End With
        ' This must follow the label2 block, because label2's font has only just been scaled.
        Me.Label1.Font = Me.label2.Font

        With Me.Label3
            .Width = Me.label2.Width
            .Height = Me.label2.Height
            .Left = Me.label2.Right
            .Top = Me.Label1.Bottom
            .Font = Me.label2.Font
        End With

        With Me.TextBox1
            .Width = Me.label2.Width - 15 * Scorebord.Verhh
            .Height = Me.label2.Height * 0.8
            .Left = Me.Label3.Right
            .Top = Me.Label1.Bottom + 6 * Scorebord.Verhv
            .Font = Me.label2.Font
        End With

        With Me.Annuleren
            .Top = Me.label2.Bottom + 15 * Scorebord.Verhh
            .Width = Me.Width * 0.5
            .Height = Me.Height / 5
            .Font = Me.label2.Font
            .Left = Me.Width / 15
        End With

        With Me.Okay
            .Top = Me.Annuleren.Top
            .Width = Me.TextBox1.Width
            .Height = Me.Annuleren.Height
            .Font = Me.label2.Font
            .Left = Me.TextBox1.Left
        End With

        ' The final height is taken from the buttons, so the starting height only sizes Label1 and
        ' the buttons.
        Me.Height = Me.Annuleren.Bottom + 10 * Scorebord.Verhh

        System.Windows.Forms.Application.DoEvents()
        ' The form's bottom-right corner is placed just left of and above (LocLeft, LocTop); for
        ' example, with the default 500 and a width of 300, Left becomes 196.
        Me.Left = LocLeft - Me.Width - 4
        Me.Top = LocTop - Me.Height
        Me.Cursor = Form2.cur
        Me.TextBox1.Select()
    End Sub

    Private Sub Annuleren_Click_1(sender As System.Object, e As System.EventArgs) Handles Annuleren.Click
        Me.Close()
    End Sub

    Private Sub Okay_Click(sender As System.Object, e As System.EventArgs) Handles Okay.Click
        ' Val reads only the leading number, so "12abc" gives 12 and empty text gives 0, and CInt
        ' then rounds halves to even.
        Dialog18.EditedTSP = CInt(Val(TextBox1.Text))
        Me.Close()
    End Sub

    Private Sub TextBox1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dialog18.EditedTSP = CInt(Val(TextBox1.Text))
            Me.Close()
        End If

        ' Once the text reads more than 10, or exactly 10 with any key but NumPad0 or D0, only Delete,
        ' Back and the arrow keys still get through.
        If e.KeyCode <> Keys.Delete And e.KeyCode <> Keys.Left And e.KeyCode <> Keys.Right And e.KeyCode <> Keys.Back And (Val(TextBox1.Text) > 10 Or (Val(TextBox1.Text) = 10 And e.KeyCode <> Keys.NumPad0 And e.KeyCode <> Keys.D0)) Then
            e.SuppressKeyPress = True
        Else
            ' Shift together with Caps Lock blocks every key.
            If e.Shift = True And Control.IsKeyLocked(Keys.CapsLock) = True Then
                e.SuppressKeyPress = True
                Exit Sub
            ElseIf e.Shift = False And Control.IsKeyLocked(Keys.CapsLock) = False Then
                ' With neither Shift nor Caps Lock on, the top-row digit keys D0–D9 are blocked.
                If e.KeyCode > 47 And e.KeyCode < 58 Then
                    e.Handled = True
                    e.SuppressKeyPress = True
                    Exit Sub
                End If
            End If
            If (e.KeyCode < 48 Or e.KeyCode > 57) And (e.KeyCode <> Keys.Back And e.KeyCode <> Keys.Delete And e.KeyCode <> Keys.Left And e.KeyCode <> Keys.Right) Then
                ' Codes 96–105 are NumPad0–NumPad9, so number-pad digits are never blocked here.
                If e.KeyCode < 96 Or e.KeyCode > 105 Then
                    e.Handled = True
                    e.SuppressKeyPress = True
                End If
            End If
        End If
    End Sub
End Class
