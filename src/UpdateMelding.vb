''' <summary>
''' Shows a fixed update-needed message with one OK button that closes the dialog with an OK result.
''' On load, every size and the font are multiplied by Form2.verhh, the button sits under the label,
''' and the form is centred on Scorebord.ResH by Scorebord.ResV.
''' </summary>
Public Class UpdateMelding
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        ' Sluit het dialoogvenster
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub UpdateMelding_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Cursor = Form2.cur
        Me.Width = 1200 * Form2.verhh

        With Label1
            .Text = "Er is een update nodig!" + vbNewLine + "Neem contact op of ga naar de ZVB website > Info > Links" + vbNewLine + "Verwijder de vorige versie voordat de update installeerd wordt"
            .Left = 20 * Form2.verhh
            .Top = .Left
            .Width = Me.Width - 40 * Form2.verhh
            .Height = 200 * Form2.verhh
            .Font = New Font(Label1.Font.Name, Label1.Font.Size * Form2.verhh)
        End With

        With OK_Button
            .Font = Label1.Font
            .Height = 65 * Form2.verhh
            .Width = 160 * Form2.verhh
            .Top = Label1.Bottom + 30 * Form2.verhh
            .Left = Me.Width / 2 - OK_Button.Width / 2
        End With

        ' Height follows the button, so with verhh 1 the label ends at 220, the button at 315 and
        ' the form at 345.
        Me.Height = OK_Button.Bottom + 30 * Form2.verhh
        Me.Left = Scorebord.ResH / 2 - Me.Width / 2
        Me.Top = Scorebord.ResV / 2 - Me.Height / 2
    End Sub

End Class
