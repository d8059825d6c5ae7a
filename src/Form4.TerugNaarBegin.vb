' Handles Button2 by closing Form3 and this form and then giving focus back to Form2, either
' directly when any of Form2's three Uitslag flags is set or only after Dialog3 returns OK.
Imports Microsoft.Win32
Partial Public Class Form4
    Inherits System.Windows.Forms.Form

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        TopMost = False

        ' A yellow Button4 or a set ButtonBlock makes the click do nothing at all.
        If Button4.BackColor = Color.Yellow Or ButtonBlock = True Then
            Exit Sub
        Else
            ' With any one of these flags set, Dialog3 is skipped.
            If Form2.UitslagAfgedrukt = True Or Form2.UitslagOpgeslagen = True Or Form2.UitslagVerzonden = True Then
                Form3.Close()
                Application.DoEvents()
                Dispose()
                Close()
                SendKeys.Send("{TAB}")
                Form2.Setfocus()

            Else
                Dialog3.ShowDialog()
                If Dialog3.DialogResult = DialogResult.OK Then
                    Dialog3.Dispose()
                    Dialog3.Close()
                    Form3.Close()
                    Application.DoEvents()
                    Dispose()
                    Close()
                    SendKeys.Send("{TAB}")
                    Form2.Setfocus()
                Else
                    ' On any result other than OK, only the dialog is released and this form stays
                    ' open.
                    Dialog3.Dispose()
                    Dialog3.Close()
                End If
            End If

        End If
    End Sub
End Class
