Public Class Vingerknip


    ''' <summary>
    ''' ShowCursor returns the display counter, and the cursor is hidden while it is below 0. The
    ''' loop lowers it until it is hidden.
    ''' </summary>
    Private Sub Vingerknip_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Scorebord.NoVarkenOrVinger = False  ' anders wordt de applicatie gesloten wanneer tijdens afbeelden vinger het messagevakje van Scorebord verschijnt
        Try
            While Form2.MouseStatus > -1
                Form2.MouseStatus = Form2.ShowCursor(0)
            End While
            ' Overrides the designer's 500 ms.
            Timer1.Interval = 1000
            With PictureBox1
                .Width = Me.Width
                .Height = Me.Height
            End With
        Catch
            Me.Dispose()
            Me.Close()
        End Try
    End Sub

    Private Sub Vingerknip_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Try
            ' Paints the image before the blocking sound call. The timer starts only after the
            ' sound ends, so the form closes 1 s later.
            Application.DoEvents()
            My.Computer.Audio.Play(My.Resources.Vingerknip, AudioPlayMode.WaitToComplete)
            Timer1.Start()
        Catch
            Me.Dispose()
            Me.Close()
        End Try
    End Sub

    Dim MouseIsVisible As Boolean = False
    Private Sub me_keyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Replays the sound and restarts the 1 s countdown.
        If e.KeyCode = Keys.NumPad3 Then
            My.Computer.Audio.Play(My.Resources.Vingerknip, AudioPlayMode.WaitToComplete)
            Timer1.Stop()
            Application.DoEvents()
            Timer1.Start()
        End If
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Raises the counter back to 0 or above so the cursor shows again before the form
        ' closes. Close, as Varken does, ends ShowDialog (the caller disposes the form); a Dispose
        ' here left the scoreboard disabled under Mono.
        While Form2.MouseStatus < 0
            Form2.MouseStatus = Form2.ShowCursor(-1)
        End While
        Me.Close()
    End Sub
End Class
