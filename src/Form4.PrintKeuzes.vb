Partial Public Class Form4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Back to the match sheet. Form4 is closed, not hidden: Form3 sets Opacity to 0 before each
    ''' Show and only Form4_Load sets it back, on a new instance.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        TopMost = False
        If Button4.BackColor = Color.Yellow Or ButtonBlock = True Then Exit Sub
        Close()
        ' Windows activates the sheet, next in line, when this form closes; Mono the start page.
        Form3.Activate()
        Form3.TopMost = True
        Application.DoEvents()
        Form3.TopMost = False
    End Sub

    ' The print choices are shown by PrintKeuzesTonen, as Form4_Load shows them, and kept for the next start.
    Private Sub PrintColor_Click(sender As Object, e As EventArgs) Handles PrintColor.Click
        PrintUseColor = Not PrintUseColor
        PrintKeuzesTonen()
        PrinterSettingsOpslaan()
    End Sub

    Private Sub PrintDubbel_Click(sender As Object, e As EventArgs) Handles PrintDubbel.Click
        PrintEnkel = Not PrintEnkel
        PrintKeuzesTonen()
        PrinterSettingsOpslaan()
    End Sub

    Private Sub PrintKeuzesTonen()
        If PrintEnkel = False Then
            PrintDubbel.BackColor = EmailConfigButton.BackColor
            PrintDubbel.Text = "Dubbel"
        Else
            PrintDubbel.BackColor = Color.LightGray
            PrintDubbel.Text = "Enkelvoud"
        End If
        If PrintUseColor = False Then
            PrintColor.BackColor = Color.LightGray
            PrintColor.Text = "Afdrukken in zwart-wit"
        Else
            PrintColor.BackColor = EmailConfigButton.BackColor
            PrintColor.Text = "Afdrukken in kleur"
        End If
    End Sub

    ' Line 1 "Kleur" or "Zwart-wit", line 2 "Enkelvoud" or "Dubbel", as Form4_Load reads them.
    Private Sub PrinterSettingsOpslaan()
        Try
            Using SW As New IO.StreamWriter(Form2.UserMap & "Settings\PrinterSettings.dat")
                SW.WriteLine(If(PrintUseColor, "Kleur", "Zwart-wit"))
                SW.WriteLine(If(PrintEnkel, "Enkelvoud", "Dubbel"))
            End Using
        Catch
        End Try
    End Sub

End Class
