''' <summary>
''' A short notice form. Load scales it by Scorebord.Verhh, centres it on the primary screen and
''' stretches Label1 across its width. Timer1 closes it on its second tick.
''' </summary>
Public Class Dialog14
    Dim Ticks As Byte = 0
    Private Sub Dialog14_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        'Tijdelijk formaat van form14 corrigeren
        Me.Width = Me.Width * Scorebord.Verhh
        Me.Height = Me.Height * Scorebord.Verhh
        Me.Location = New Point((Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2 - 6, (Screen.PrimaryScreen.Bounds.Height - Me.Height) / 2)
        'Corrigeren beste oplossing voor nu:

        Me.Label1.Font = New Font(Label1.Font.FontFamily, Label1.Font.Size * Scorebord.Verhv)
        With Me.Label1
            ' The autosized height is saved before AutoSize is turned off, then restored, so only
            ' the width changes.
            Dim h As Byte = .Height
            .AutoSize = False
            .Width = Me.Width
            .Height = h
            .Location = New Point(0, Me.Height * 0.35)
        End With


    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        Ticks += 1
        Me.TopMost = False
        ' The form closes on the second tick, so it stays open for about two timer intervals.
        If Ticks = 2 Then
            Me.Close()
        End If
    End Sub
End Class
