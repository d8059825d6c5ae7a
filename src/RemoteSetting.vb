' Dialog that checks whether a remote control sends the expected keys, guiding the user through
' prompts and colour changes in Label1. Load scales and centres the form. ProcessCmdKey reads each
' key in turn: PageUp counts as the left button, PageDown as the right, and the right button must
' be confirmed twice before the label turns Lime. Arrow keys mean the remote is set up wrongly. In
' that case both timers start: Timer1 later resets everything to the first prompt, and Timer2
' opens a short window in which any key counts as an error.
Imports System.Windows.Forms
Public Class RemoteSetting
    Dim LButtonOkay As Boolean = False
    Dim RButtonOkay As Boolean = False
    ''' <summary>
    ''' True once the first PageDown has been seen, so the next PageDown completes the check instead
    ''' of asking for a second test.
    ''' </summary>
    Dim Endcheck As Boolean = False
    ''' <summary>
    ''' Set by the caller before showing the form; when True, Load moves the cursor onto the dialog
    ''' and runs the cursor loop.
    ''' </summary>
    Friend FromOpenScorebord As Boolean = False

    Private Declare Function SetCursorPos Lib "user32" (ByVal X As Integer, ByVal Y As Integer) As Integer

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub RemoteSetting_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Every size is multiplied by Form2.verhh; with verhh = 1 the label runs from 15 to 215,
        ' the OK button spans 245 to 310 at left 410 (490 - 80), and the form is 340 high.
        Me.Width = 980 * Form2.verhh
        With Me.Label1
            .Width = Me.Width - 30 * Form2.verhh
            .Height = 200 * Form2.verhh
            .Left = 15 * Form2.verhh
            .Top = .Left
            .Font = New Font(Me.Label1.Font.Name, Me.Label1.Font.Size * Form2.verhh)
            .Text = "Afstandsbediening instelling" & vbCrLf & "Druk de linker knop op de afstandsbediening    <"
        End With
        With Me.OK_Button
            .Width = 160 * Form2.verhh
            .Height = 65 * Form2.verhh
            .Font = Me.Label1.Font
            .Top = Me.Label1.Bottom + 30 * Form2.verhh
            .Left = (Me.Width / 2) - (Me.OK_Button.Width / 2)
        End With
        Me.Height = Me.OK_Button.Bottom + 30 * Form2.verhh
        ' Centres the dialog on the Scorebord.ResH by Scorebord.ResV area rather than on a parent
        ' form.
        Me.Left = (Scorebord.ResH / 2) - (Me.Width / 2)
        Me.Top = (Scorebord.ResV / 2) - (Me.Height / 2)

        Cursor = Form2.cur
        If Me.FromOpenScorebord Then
            SetCursorPos(Me.Left + (Me.OK_Button.Left / 2), Me.Top + Me.OK_Button.Top + (Me.OK_Button.Height / 2))
            ' Lets pending messages run before the loop below.
            Application.DoEvents()

            ' Repeats while Form2.MouseStatus is negative, storing each ShowCursor result back
            ' into it.
            Do While Form2.MouseStatus < 0
                Form2.MouseStatus = Form2.ShowCursor(-1) ' wissen van de openstaan muisaanzichten
            Loop
        End If


        ' 10 seconds; Timer1 is started only by the arrow-key branch and stopped only by a
        ' completed check or its own tick.
        Me.Timer1.Interval = 10000
    End Sub


    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' While Timer2 runs, every key is rejected, so a key arriving too soon after an arrow key
        ' or the first PageDown counts as a failure.
        If Me.Timer2.Enabled Then
            Me.Label1.Text = "Afstandsbediening setting is niet in orde" & vbCrLf & _
                                    "Druk op de afstandsbediening    < en > samen in" & vbCrLf & _
                                    "Wacht even nadat de knoppen samen ingedrukt werden"
            Me.Label1.BackColor = Color.OrangeRed
            LButtonOkay = False
            RButtonOkay = False
            Endcheck = False
            Application.DoEvents()
            Return True
        End If
        ' After success (Lime) or failure (OrangeRed), the next key only restarts the test and is
        ' consumed.
        If Me.Label1.BackColor = Color.Lime Or Me.Label1.BackColor = Color.OrangeRed Then
            Me.Label1.Text = "Druk de linker knop op de afstandsbediening    <"
            Me.Label1.BackColor = Color.Yellow
            RButtonOkay = False
            LButtonOkay = False
            Endcheck = False
            Return True
        End If
        Select Case keyData
            Case Keys.ShiftKey, Keys.Escape, Keys.B, Keys.LShiftKey, Keys.Shift, Keys.Shift + Keys.ShiftKey
                Timer2.Stop()
                Return True
            Case Keys.Left, Keys.Up, Keys.Down, Keys.Right
                Me.Label1.Text = "Afstandsbediening setting is niet in orde" & vbCrLf & _
                                    "Druk op de afstandsbediening    < en > samen in" & vbCrLf & _
                                    "Wacht even nadat de knoppen samen ingedrukt werden"
                Me.Label1.BackColor = Color.OrangeRed
                LButtonOkay = False
                RButtonOkay = False
                Endcheck = False
                Application.DoEvents()
                Timer1.Start()
                Timer2.Start()

                Return True
            Case Keys.PageUp
                Label1.Text = "De linker knop is juist ingesteld" & vbCrLf & _
                               "Druk de rechter knop op de afstandsbediening    >"
                LButtonOkay = True
                Label1.BackColor = Color.LightGreen
                ' Endcheck is False here, so RButtonOkay is cleared; setting Endcheck to False
                ' again leaves it unchanged.
                If Endcheck = False Then
                    RButtonOkay = False
                    Endcheck = False
                End If
                Return True
            Case Keys.PageDown
                If Endcheck = False Then
                    Endcheck = True
                    Label1.Text = "Een tweede test is nodig" & vbCrLf & _
                                  "Druk nogmaals de linker knop op de afstandsbediening    <"
                    Label1.BackColor = Color.Yellow
                    Timer2.Start()
                    Return True
                End If
                ' Reached only on the second PageDown, after Timer2 has expired.
                Label1.BackColor = Color.Lime
                Timer1.Stop()
                Label1.Text = "De afstandsbediening instelling is in orde"
                Return True
            Case Keys.Enter
                Me.Close()
                ' Keys matching no case fall out of the function, which returns False, so normal
                ' key handling goes on.
                Return True
        End Select


    End Function

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Stop()
        Label1.Text = "Druk de linker knop op de afstandsbediening    <"
        Label1.BackColor = Color.Yellow
        RButtonOkay = False
        LButtonOkay = False
        Endcheck = False
    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        ' Timer2 stops itself on its first tick, so each start opens exactly one rejection window.
        Timer2.Stop()
    End Sub
End Class
