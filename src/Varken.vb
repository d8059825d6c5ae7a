' Shows a full-size picture while a pig sound plays, then closes itself one second later. Loading
' hides the mouse cursor through Form2.ShowCursor and the timer tick shows it again, so the cursor
' is hidden during the sound. Any exception during load or show just closes the form.
Option Strict Off

Imports System.Windows.Forms

Public Class Varken
    Friend Geluid1 As Boolean = False
    Private MouseIsVisible As Boolean = False

    Private Sub Varken_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Scorebord.NoVarkenOrVinger = False
        Try
            ' Calls repeat until MouseStatus drops below zero; the tick handler reverses this with
            ' the opposite loop.
            Do While Form2.MouseStatus > -1
                Form2.MouseStatus = Form2.ShowCursor(0)
            Loop
            Timer1.Interval = 1000
            With PictureBox1
                .Width = Me.Width
                .Height = Me.Height
            End With
        Catch
            Me.Close()
        End Try
    End Sub

    Private Sub Varken_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        Try
            ' Lets the form paint before the blocking playback, which holds the UI thread until
            ' the sound ends, so the one-second timer only starts afterwards.
            Application.DoEvents()
            If Geluid1 = True Then
                My.Computer.Audio.Play(My.Resources.snort, AudioPlayMode.WaitToComplete)
                Timer1.Start()
            Else
                My.Computer.Audio.Play(My.Resources.Varken, AudioPlayMode.WaitToComplete)
                Timer1.Start()
            End If
        Catch
            Me.Close()
        End Try
    End Sub

    Private Sub me_keyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.NumPad1 Then
            My.Computer.Audio.Play(My.Resources.snort, AudioPlayMode.WaitToComplete)
            ' Stopping and restarting resets the countdown, so the form closes one second after
            ' the last replayed sound.
            Timer1.Stop()
            Application.DoEvents()
            Timer1.Start()
        End If
        If e.KeyCode = Keys.NumPad2 Then
            My.Computer.Audio.Play(My.Resources.Varken, AudioPlayMode.WaitToComplete)
            Timer1.Stop()
            Application.DoEvents()
            Timer1.Start()
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        Do While Form2.MouseStatus < 0
            Form2.MouseStatus = Form2.ShowCursor(-1)
        Loop
        Me.Close()
    End Sub
End Class
