Imports System.ComponentModel
Imports System.Text.RegularExpressions

Partial Public Class Dialog18
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so that methods of this class can attach to their events through Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents Tb3 As Label
    Friend WithEvents Tb2 As Label
    Friend WithEvents Tb1 As Label
    Friend WithEvents PuT7 As Label
    Friend WithEvents PuT6 As Label
    Friend WithEvents PuT5 As Label
    Friend WithEvents PuT4 As Label
    Friend WithEvents PuT3 As Label
    Friend WithEvents PuT2 As Label
    Friend WithEvents PuT1 As Label
    Friend WithEvents LWedstrijdWeek As Label
    Friend WithEvents Ts7 As Label
    Friend WithEvents Ts6 As Label
    Friend WithEvents Ts5 As Label
    Friend WithEvents Ts4 As Label
    Friend WithEvents Ts3 As Label
    Friend WithEvents Ts2 As Label
    Friend WithEvents Ts1 As Label
    Friend WithEvents Bezoekers As Label
    Friend WithEvents Thuisploeg As Label
    Friend WithEvents ThuisploegTBox As TextBox
    Friend WithEvents LThuisploeg As Label
    Friend WithEvents MinimumA As Label
    Friend WithEvents MinimumB As Label
    Friend WithEvents LKVA As Button
    Friend WithEvents LCompetitie As Button
    Friend WithEvents WedstrijdDatum As Label
    Friend WithEvents PloegnamenKnop As Button
    Friend WithEvents Ploeg2 As Label
    Friend WithEvents Ploeg3 As Label
    Friend WithEvents Ploeg4 As Label
    Friend WithEvents TotMinimumA As Label
    Friend WithEvents TotMinimumB As Label
    Friend WithEvents BlockTimer As Timer
    Friend WithEvents Ophalen As Timer
    Friend WithEvents EmailButton As Button
    Friend WithEvents WeekOphalen As Timer
    Friend WithEvents BlockKeysTimer As Timer
    Friend WithEvents MouseOffTimer As Timer

    ''' <summary>
    ''' Returns False for an empty string. Otherwise the whole address must match the pattern, not
    ''' just a part of it.
    ''' </summary>
    Function EmailAddressCheck(ByVal emailAddress As String) As Boolean

        ' In Visual Basic, comparing with "" is also true for Nothing, so a Nothing address
        ' returns False here instead of reaching Regex.Match.
        If emailAddress = "" Then
            EmailAddressCheck = False
        Else
            Dim pattern As String = "^([0-9a-zA-Z]([-\.\w]*[0-9a-zA-Z])*@([0-9a-zA-Z][-\w]*[0-9a-zA-Z]\.)+[a-zA-Z]{2,9})$"
            Dim emailAddressMatch As Match = Regex.Match(emailAddress, pattern)
            If emailAddressMatch.Success Then
                EmailAddressCheck = True
            Else
                EmailAddressCheck = False
            End If
        End If
    End Function

    ''' <summary>
    ''' e.Cancel is never set, so an invalid address only produces the message and does not keep
    ''' focus in the field.
    ''' </summary>
    Private Sub Email_Validating(sender As Object, e As CancelEventArgs) Handles Email.Validating
        ' The check runs only when the dialog is being confirmed with OK.
        If Me.DialogResult = DialogResult.OK Then
            ' An empty field is allowed here, even though EmailAddressCheck treats "" as invalid.
            If Not Email.Text = "" Then
                If EmailAddressCheck(Email.Text) = False Then
                    ' The shared Dialog7 message box is set to its width, frame flag and colours
                    ' before each use, then shown modally with the error text.
                    Dialog7.Width = 500
                    Dialog7.Kader = True
                    Dialog7.BackColor = Color.Black
                    Dialog7.Label1.BackColor = Color.White
                    Dialog7.Label1.Text = "Ongeldig E-mail adres"
                    Dialog7.ShowDialog()
                    ' ShowDialog does not dispose a form when it closes, so the message dialog is
                    ' released here once the user dismisses it.
                    Dialog7.Dispose()
                End If
            End If
        End If
    End Sub

End Class
