' NoWordFound: the help search found nothing (more); Dialog7 without Kader. Help never disposes it,
' so closing restores the designer text and sizes that Dialog7's Load scales.
Public Class NoWordFound
    Private Sub NoWordFound_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Label1.Text = "Geen verdere resultaten gevonden"
        Label1.Font = New Font(Label1.Font.FontFamily, 24)
        Me.Width = 700
    End Sub
End Class
