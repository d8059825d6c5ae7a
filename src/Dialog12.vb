' E-mail settings of the home team (OpenPloegnaam), kept for at most three teams in
' Form2.UserMap & "Settings\Email_Settings.dat". Form4.EmailInput reads the same file through
' LeesPloegen. A fourth team asks Dialog22 which stored team it replaces.
Public Class Dialog12
    Friend Dnr As String = ""
    Friend OpenPloegnaam As String = ""
    Friend VervangPloegNr As Integer = 0
    Private Adres(9) As TextBox
    Private Geannuleerd As Boolean = False

    ' File format: per team a block of BlokLengte lines: team name, SMTP server, port, SSL
    ' ("True"/"False"), sender, password, E-mail 1 to 9.
    Friend Const BlokLengte As Integer = 15
    Friend Const MaxPloegen As Integer = 3

    Friend Shared ReadOnly Property Bestand As String
        Get
            Return Form2.UserMap & "Settings\Email_Settings.dat"
        End Get
    End Property

    ''' <summary>
    ''' The stored teams, each a block of BlokLengte strings (missing lines give ""). A missing or
    ''' unreadable file gives an empty list.
    ''' </summary>
    Friend Shared Function LeesPloegen() As List(Of String())
        Dim Ploegen As New List(Of String())
        Try
            If Not IO.File.Exists(Bestand) Then Return Ploegen
            Dim Regels = IO.File.ReadAllLines(Bestand)
            For Start = 0 To Regels.Length - 1 Step BlokLengte
                Dim Blok(BlokLengte - 1) As String
                For k = 0 To BlokLengte - 1
                    Blok(k) = If(Start + k < Regels.Length, Regels(Start + k), "")
                Next
                If Blok(0).Trim <> "" And Ploegen.Count < MaxPloegen Then Ploegen.Add(Blok)
            Next
        Catch
        End Try
        Return Ploegen
    End Function

    ''' <summary>
    ''' Index in Ploegen of the team named Naam (case and outer spaces ignored), or -1.
    ''' </summary>
    Friend Shared Function PloegIndex(Ploegen As List(Of String()), Naam As String) As Integer
        Return Ploegen.FindIndex(Function(b) String.Equals(Trim(b(0)), Trim(Naam), StringComparison.OrdinalIgnoreCase))
    End Function

    ''' <summary>
    ''' Dialog22's Annuleren (and the clean-up on a USB removal) dispose this dialog while it is
    ''' shown. Under Mono a modal loop whose form lost its window never ends, so while shown a
    ''' Dispose only cancels and closes; the caller's Dispose after ShowDialog frees it.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Modal AndAlso Visible Then
            If Not Geannuleerd Then
                Geannuleerd = True
                Me.DialogResult = DialogResult.Cancel
                Me.Close()
            End If
            Return
        End If
        Try
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Sub GetDriveSerialNumber()
        Try
            Dnr = VolumeSerial()
        Catch
            Dnr = ""
        End Try
    End Sub

    ' Kept apart so that a missing System.Management fails inside GetDriveSerialNumber's Try.
    Private Function VolumeSerial() As String
        Dim Zoeker As New System.Management.ManagementObjectSearcher("Select VolumeSerialNumber From Win32_LogicalDisk Where DeviceID = '" & Environ("SystemDrive") & "'")
        For Each Schijf As System.Management.ManagementObject In Zoeker.Get()
            Return CStr(Schijf("VolumeSerialNumber"))
        Next
        Return ""
    End Function

    Private Sub Dialog12_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim V As Single = Scorebord.Verhh
        Me.Cursor = Form2.cur
        Dim Velden As New List(Of Control) From {Server, Poort, SSL, Afzender, Wachtwoord}
        Dim Namen As New List(Of Label) From {LServer, LPoort, LSSL, LAfzender, LWachtwoord}
        For i = 1 To 9
            Adres(i) = New TextBox With {.MaxLength = 100}
            Velden.Add(Adres(i))
            Namen.Add(New Label With {.Text = "E-mail " & i, .ForeColor = LServer.ForeColor, .TextAlign = ContentAlignment.MiddleLeft})
            Controls.Add(Adres(i))
            Controls.Add(Namen(Namen.Count - 1))
        Next
        Me.Width = 900 * V
        With Label1
            .Font = New Font(.Font.FontFamily, .Font.Size * V)
            .SetBounds(0, 10 * V, Me.Width, 50 * V)
            .Text = "E-mail instellingen van " & OpenPloegnaam
        End With
        Dim Letter As New Font(LServer.Font.FontFamily, LServer.Font.Size * V)
        Dim Y As Integer = Label1.Bottom + 20 * V
        For i = 0 To Velden.Count - 1
            Namen(i).Font = Letter
            Namen(i).SetBounds(20 * V, Y, 300 * V, 34 * V)
            Velden(i).Font = Letter
            Velden(i).TabIndex = i
            Velden(i).Tag = Namen(i)
            If Velden(i) Is SSL Then
                SSL.SetBounds(330 * V, Y + 4 * V, 28 * V, 26 * V)
            Else
                Velden(i).SetBounds(330 * V, Y + 2 * V, If(Velden(i) Is Poort, 120, 550) * V, 30 * V)
            End If
            AddHandler Velden(i).Enter, AddressOf Veld_Enter
            AddHandler Velden(i).Leave, AddressOf Veld_Leave
            Y += 36 * V
        Next
        OK_Button.Font = New Font(OK_Button.Font.FontFamily, OK_Button.Font.Size * V)
        Cancel_Button.Font = OK_Button.Font
        OK_Button.SetBounds(Me.Width / 2 - 240 * V, Y + 20 * V, 220 * V, 50 * V)
        Cancel_Button.SetBounds(Me.Width / 2 + 20 * V, OK_Button.Top, OK_Button.Width, OK_Button.Height)
        OK_Button.TabIndex = Velden.Count
        Cancel_Button.TabIndex = Velden.Count + 1
        Me.Height = OK_Button.Bottom + 20 * V
        Me.Location = New Point((Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2 - 4, (Screen.PrimaryScreen.Bounds.Height - Me.Height) / 2)

        Dim Ploegen = LeesPloegen()
        Dim Nr = PloegIndex(Ploegen, OpenPloegnaam)
        If Nr >= 0 Then
            Dim Blok = Ploegen(Nr)
            Server.Text = Blok(1)
            Poort.Text = Blok(2)
            SSL.Checked = String.Equals(Blok(3), "True", StringComparison.OrdinalIgnoreCase)
            Afzender.Text = Blok(4)
            Wachtwoord.Text = Blok(5)
            For i = 1 To 9
                Adres(i).Text = Blok(5 + i)
            Next
        End If
        Server.Select()
        Do While Form2.MouseStatus < 0
            Form2.MouseStatus = Form2.ShowCursor(-1)
        Loop
    End Sub

    ' The label of the field that has the focus turns yellow, so the keyboard position is seen.
    Private Sub Veld_Enter(sender As Object, e As EventArgs)
        CType(sender.Tag, Label).ForeColor = Color.Yellow
    End Sub

    Private Sub Veld_Leave(sender As Object, e As EventArgs)
        CType(sender.Tag, Label).ForeColor = Color.White
    End Sub

    ''' <summary>
    ''' Enter presses a focused button and otherwise goes to the next field. PageDown/Down and
    ''' PageUp/Up (the presenter remote) go to the next or previous field.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        Select Case keyData
            Case Keys.Enter
                If TypeOf ActiveControl Is Button Then
                    CType(ActiveControl, Button).PerformClick()
                Else
                    SelectNextControl(ActiveControl, True, True, False, True)
                End If
                Return True
            Case Keys.PageDown, Keys.Down
                SelectNextControl(ActiveControl, True, True, False, True)
                Return True
            Case Keys.PageUp, Keys.Up
                SelectNextControl(ActiveControl, False, True, False, True)
                Return True
        End Select
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Sub Melding(Tekst1 As String, Tekst2 As String, Veld As Control)
        Dialog13.Label1.Text = Tekst1
        Dialog13.Label2.Text = Tekst2
        Dialog13.ShowDialog()
        Dialog13.Dispose()
        Veld.Select()
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Dim PoortWaarde As Int16 = 0
        If Poort.Text.Trim <> "" AndAlso (Not Int16.TryParse(Poort.Text.Trim, PoortWaarde) OrElse PoortWaarde < 1) Then
            Melding("Ongeldige poort", "Geef een getal van 1 tot 32767 in", Poort)
            Exit Sub
        End If
        For Each Veld In (New TextBox() {Afzender}).Concat(Adres.Skip(1))
            If Veld.Text.Trim <> "" AndAlso Not Form4.EmailAddressCheck(Veld.Text.Trim) Then
                Melding("Ongeldig E-mail adres", Veld.Text.Trim, Veld)
                Exit Sub
            End If
        Next

        Dim Ploegen = LeesPloegen()
        Dim Nr = PloegIndex(Ploegen, OpenPloegnaam)
        If Nr < 0 And Ploegen.Count >= MaxPloegen Then
            VervangPloegNr = 0
            Dialog22.VervangPloegnaam = OpenPloegnaam
            Dialog22.Ploeg1.Text = Ploegen(0)(0)
            Dialog22.Ploeg2.Text = Ploegen(1)(0)
            Dialog22.Ploeg3.Text = Ploegen(2)(0)
            Dim Keuze = Dialog22.ShowDialog()
            Dialog22.Dispose()
            ' Annuleren in Dialog22 has disposed (closed) this dialog: nothing is saved.
            If Geannuleerd OrElse IsDisposed OrElse Keuze <> DialogResult.OK OrElse VervangPloegNr < 1 OrElse VervangPloegNr > MaxPloegen Then Exit Sub
            Nr = VervangPloegNr - 1
        End If

        Dim Blok As New List(Of String) From {Trim(OpenPloegnaam), Server.Text.Trim, If(PoortWaarde > 0, CStr(PoortWaarde), ""), CStr(SSL.Checked), Afzender.Text.Trim, Wachtwoord.Text}
        For i = 1 To 9
            Blok.Add(Adres(i).Text.Trim)
        Next
        If Nr < 0 Then Ploegen.Add(Blok.ToArray) Else Ploegen(Nr) = Blok.ToArray
        Try
            IO.Directory.CreateDirectory(Form2.UserMap & "Settings")
            IO.File.WriteAllLines(Bestand, Ploegen.SelectMany(Function(b) b))
        Catch ex As Exception
            Melding("E-mail instellingen niet opgeslagen", ex.Message, OK_Button)
            Exit Sub
        End Try
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class
