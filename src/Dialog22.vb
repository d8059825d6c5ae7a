' Asks the user which of three teams should have its e-mails deleted, after telling them that the
' team in VervangPloegnaam is the fourth. The load handler scales and stacks the controls. Each
' team button then opens Dialog1 as a confirmation box. Only an OK there writes the chosen team
' number (1 to 3) into Dialog12.VervangPloegNr and closes this form with OK. VervangPloegnaam must
' be set before the form loads, because the label text is built from it in the load handler.
Option Strict Off

Imports System.Windows.Forms
Public Class Dialog22
    ''' <summary>
    ''' Team name shown in the label; it is read only during Load, so setting it after the form is
    ''' shown has no effect.
    ''' </summary>
    Friend VervangPloegnaam As String
    Private Sub Dialog22_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.Cursor = Form2.cur
        ' Scorebord.Verhh is the scale factor for every size, gap and font here; for example 1.5
        ' gives a width of 1305 and 15-pixel gaps between the buttons.
        Me.Width = CInt(870 * Scorebord.Verhh)
        Me.Left = CInt(Screen.PrimaryScreen.WorkingArea.Width / 2 - Me.Width / 2)
        Me.Top = CInt(Screen.PrimaryScreen.WorkingArea.Height / 2 - Me.Height / 2)
        With Label1
            .Left = 8
            .Top = 8
            With Label1
                .Height = CInt(.Height * Scorebord.Verhh)
                .Width = Me.Width - 16
                .Font = New Font(Label1.Font.Name, Label1.Font.Size * Scorebord.Verhh)
                .Text = VervangPloegnaam & " is de vierde ploeg" & vbCrLf & "voor 1 ploeg dienen de E-mails gewist te worden" & vbCrLf & "Kies de ploeg waarvan de E-mails mogen gewist worden worden"
            End With
            With Ploeg1
                .Left = Label1.Left
                .Width = Label1.Width
                .Top = CInt(Label1.Bottom + 10 * Scorebord.Verhh)
                With Ploeg1
                    .Height = CInt(.Height * Scorebord.Verhh)
                    .Font = New Font(Ploeg1.Font.Name, Ploeg1.Font.Size * Scorebord.Verhh)
                End With
            End With
            With Ploeg2
                .Left = Ploeg1.Left
                .Width = Ploeg1.Width
                .Top = CInt(Ploeg1.Bottom + 10 * Scorebord.Verhh)
                .Height = Ploeg1.Height
                .Font = Ploeg1.Font
            End With
            With Ploeg3
                .Left = Ploeg1.Left
                .Width = Ploeg1.Width
                .Top = CInt(Ploeg2.Bottom + 10 * Scorebord.Verhh)
                .Height = Ploeg1.Height
                .Font = Ploeg1.Font
            End With
            With Annuleren
                .Width = Ploeg1.Width
                .Height = Ploeg1.Height
                .Font = Ploeg1.Font
                .Top = CInt(Ploeg3.Bottom + 10 * Scorebord.Verhh)
                .Left = Ploeg1.Left
                ' The height is only known once Annuleren is placed: its bottom plus an 8-pixel
                ' margin.
                Me.Height = Annuleren.Bottom + 8
                Annuleren.Select()
                ' Centering is repeated here against Scorebord.ResH and ResV because the height
                ' has changed since the first centering against the working area.
                Me.Left = CInt(Scorebord.ResH / 2 - Me.Width / 2)
                Me.Top = CInt(Scorebord.ResV / 2 - Me.Height / 2)
            End With
        End With
    End Sub

    Private Sub Ploeg1_Click(sender As Object, e As EventArgs) Handles Ploeg1.Click
        ' TopMost is dropped so the confirmation box can appear above this form.
        Me.TopMost = False
        Dialog1.TopMost = True
        Dialog1.Width = 1000
        Dialog1.Label1.Text = "Email van " & Ploeg1.Text & " wissen?"
        Dialog1.BackColor = Color.Black
        Dialog1.Label1.BackColor = Color.Black
        Dialog1.Label1.ForeColor = Color.White
        Dialog1.ShowDialog()
        If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
            Dialog12.VervangPloegNr = 1
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
        ' Disposing Dialog1 after every answer makes the next access to the default instance
        ' create a fresh form, so the width and colours are applied again each time.
        Dialog1.Dispose()
    End Sub

    Private Sub Ploeg2_Click(sender As Object, e As EventArgs) Handles Ploeg2.Click
        Me.TopMost = False
        Dialog1.TopMost = True
        Dialog1.Width = 1000
        Dialog1.Label1.Text = "Email van " & Ploeg2.Text & " wissen?"
        Dialog1.BackColor = Color.Black
        Dialog1.Label1.BackColor = Color.Black
        Dialog1.Label1.ForeColor = Color.White
        Dialog1.ShowDialog()
        If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
            Dialog12.VervangPloegNr = 2
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
        Dialog1.Dispose()
    End Sub

    Private Sub Ploeg3_Click(sender As Object, e As EventArgs) Handles Ploeg3.Click
        Me.TopMost = False
        Dialog1.TopMost = True
        Dialog1.Width = 1000
        Dialog1.Label1.Text = "Email van " & Ploeg3.Text & " wissen?"
        Dialog1.BackColor = Color.Black
        Dialog1.Label1.BackColor = Color.Black
        Dialog1.Label1.ForeColor = Color.White
        Dialog1.ShowDialog()
        If Dialog1.DialogResult = Windows.Forms.DialogResult.OK Then
            Dialog12.VervangPloegNr = 3
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
        Dialog1.Dispose()
    End Sub

    ''' <summary>
    ''' Cancelling leaves Dialog12.VervangPloegNr untouched and disposes Dialog12 itself before
    ''' closing.
    ''' </summary>
    Private Sub Annuleren_Click(sender As Object, e As EventArgs) Handles Annuleren.Click
        Dialog12.Dispose()
        Me.Close()
    End Sub


End Class
