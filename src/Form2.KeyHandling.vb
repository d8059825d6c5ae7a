' Routes every key press on the form through one KeyDown handler that works as the scoreboard's
' keyboard command dispatcher. Flags on the class carry state from one press to the next. A Ctrl
' press arms BeginControlekeyPressed, and a NumPad0 or Insert press arms NulDown and the timing
' flags, so the second key of a chord is recognised on its own later event. The handler first
' applies guard exits, then Ctrl settings commands, then function keys for sound and timing, then
' modal dialogs, and last hands plain keys to ControlInput and the Enter/Tab focus chain. Each
' dialog is shown modally as a default instance and then disposed.
Imports System.IO
Imports Microsoft.Win32
Imports System.ServiceProcess
Imports Microsoft.VisualBasic.FileIO
Imports Newtonsoft.Json
Imports System.Net.Sockets
Imports WinSCP
Imports System.Management
Imports System.Printing
Imports NAudio.Wave

Partial Public Class Form2
    Inherits System.Windows.Forms.Form
    Implements System.Windows.Forms.IMessageFilter

#Region "keyDown"
    ''' <summary>
    ''' VB's And and Or don't short-circuit, and And binds tighter than Or, so a test written as A
    ''' And B Or C is true whenever C holds alone. That is why F6, Insert, Escape and B act here
    ''' without LLokaal having focus. The branches are tried from top to bottom and only the first
    ''' match runs, so a key that fits two commands gets the earlier one.
    ''' </summary>
    Private Sub Me_keyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F5 is ignored outright, and no key does anything until PageIsLoaded is True.
        If e.KeyCode = Keys.F5 Or PageIsLoaded = False Then
            Exit Sub
        End If

        '======================================================================================================
        If e.KeyCode = Keys.Enter And BlockEnter = True Then
            Exit Sub
        End If
        '======================================================================================================

        If LLokaal.Focused = True And e.KeyCode = Keys.ControlKey Then
            BeginControlekeyPressed = True
        End If
        ' Not for Ctrl itself: the key of a quick Ctrl chord waits right behind it and would run
        ' (Ctrl+E closing the form) inside this handling.
        If e.KeyCode <> Keys.ControlKey Then Application.DoEvents()
        If LLokaal.Focused = True And BeginControlekeyPressed = True And e.KeyCode = Keys.M Then
            'Control -m =maximum tijd instellen.
            MaximumTijd.ShowDialog()
            ' Disposing a My.Forms default instance makes the next reference create a new form, so
            ' every Ctrl+M opens a fresh dialog; the same holds for every dialog below.
            MaximumTijd.Dispose()
            BeginControlekeyPressed = False
        ElseIf LLokaal.Focused = True And BeginControlekeyPressed = True And e.KeyCode = Keys.R Then
            'Control -r = Remote
            SetCursorPos(CInt(LThuisploeg.Location.X + LThuisploeg.Width / 2), LThuisploeg.Bounds.Bottom + LThuisploeg.Height * 2)
            RemoteSetting.ShowDialog()
            RemoteSetting.Dispose()
            BeginControlekeyPressed = False
        ElseIf LLokaal.Focused = True And BeginControlekeyPressed = True And e.KeyCode = Keys.O Then
            'Opstarten met Windows aan of uit instellen
            ' Windows' start-up folder, built from ApplicationData: Mono's Startup special folder is empty.
            If Not File.Exists(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\Microsoft\Windows\Start Menu\Programs\Startup\Scorebord ZALDEREN.lnk") Then

                ' Before the start-up shortcut is created, a shortcut of an older name is removed
                ' if it exists, so only one start-up entry remains; a failed delete is ignored.
                If File.Exists(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\Microsoft\Windows\Start Menu\Programs\Startup\Biljart Scorebord.lnk") Then
                    Dim fso As Scripting.FileSystemObject
                    fso = New Scripting.FileSystemObject
                    Try
                        fso.DeleteFile(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\Microsoft\Windows\Start Menu\Programs\Startup\Biljart Scorebord.lnk", True)
                    Catch ex As Exception

                    End Try
                    Application.DoEvents()
                End If
                Try
                    ' WScript.Shell is late-bound through CreateObject; CreateShortcut returns an
                    ' object that writes the .lnk file only when Save is called, and WindowStyle 1
                    ' asks for a normal window.
                    Dim wShobj = CreateObject("WScript.Shell")
                    Dim shortcut = wShobj.CreateShortcut(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\Microsoft\Windows\Start Menu\Programs\Startup\Scorebord ZALDEREN.lnk")
                    ' The shortcut starts GalroFen.exe from the program's own folder.
                    shortcut.TargetPath = Application.StartupPath + "\GalroFen.exe"
                    shortcut.WindowStyle = 1

                    shortcut.Save()
                    Dialog7.Label1.Text = "Scorebord opstarten met Windows aan"
                    ' Timer1 is stopped and its counter zeroed before the modal confirmation, so
                    ' it does not tick while the dialog is open.
                    Timer1.Stop() : t1tick = 0
                    Dialog7.ShowDialog()
                    Dialog7.Dispose()

                Catch ex As Exception
                    ' If creating the shortcut fails, only the error text appears and no
                    ' confirmation is shown.
                    MessageBox.Show(ex.Message)
                End Try

            Else
                'Als het wel bestaat
                Dim fso As Scripting.FileSystemObject
                ' When the shortcut already exists, Ctrl+O deletes it, so the same chord toggles
                ' start-up with Windows on and off; DeleteFile's True forces deletion of a
                ' read-only file.
                fso = New Scripting.FileSystemObject
                Try

                    fso.DeleteFile(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\Microsoft\Windows\Start Menu\Programs\Startup\Scorebord ZALDEREN.lnk", True)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
                Application.DoEvents()
                Dialog7.Label1.Text = "Scorebord opstarten met Windows uit"
                Timer1.Stop() : t1tick = 0
                Dialog7.ShowDialog()
                Dialog7.Dispose()
            End If

            ' The pointer is parked at the horizontal centre of LThuisploeg, two label heights
            ' below its bottom; with X=100, Width=200, Bottom=150 and Height=40 that is (200,
            ' 230).
            SetCursorPos(CInt(LThuisploeg.Location.X + LThuisploeg.Width / 2), LThuisploeg.Bounds.Bottom + LThuisploeg.Height * 2)

            t1tick = 0 : Timer1.Stop()

        ElseIf Scorebord.Visible = True Then
            ' While the Scorebord form is visible, any other key only raises it to the top and no
            ' command below runs.
            Scorebord.TopMost = True
        Else
            ' The active control's name is read once, and both the field chain and the Enter test
            ' further down compare against this string.
            ActieveFocus = Me.ActiveControl.Name

            ' NumPad6 toggles timing only when LLokaal has focus and a NumPad0/Insert press has
            ' set Tijdmeting2; F6 toggles it on its own. Clearing Tijdmeting2 means a second
            ' NumPad6 needs another NumPad0 first.
            If LLokaal.Focused = True And Tijdmeting2 = True And e.KeyCode = Keys.NumPad6 Or e.KeyCode = Keys.F6 Then 'f6
                Tijdmeting2 = False
                TimeMode = Not TimeMode
                If TimeMode = True Then
                    Dialog14.Label1.Text = "Tijdmeting is aan"
                Else
                    Dialog14.Label1.Text = "Tijdmeting is uit"
                End If
                ' The interval is set on the freshly created Dialog14 before it is shown; the
                ' NumLock message below leaves the dialog's own default.
                Dialog14.Timer1.Interval = 2500
                Dialog14.ShowDialog()
                Dialog14.Dispose()


            ElseIf LLokaal.Focused = True And e.KeyCode = Keys.F9 Or NulDown = True And e.KeyCode = Keys.NumPad9 Or NulDown = True And e.KeyCode = Keys.PageUp Then
                ' F9 needs LLokaal focused, while NumPad9 and PageUp need NulDown. Afterwards
                ' BlockFromDialogs is set, which makes the later guard swallow keys; this handler
                ' never clears it.
                e.SuppressKeyPress = True
                Timer1.Stop() : t1tick = 0
                Geluidsetting.ShowDialog()
                Geluidsetting.Dispose()
                BlockFromDialogs = True


            ElseIf LLokaal.Focused = True And e.KeyCode = Keys.F11 Then 'volume afzetten alleen als je in het beginscherm zit

                e.SuppressKeyPress = True
                ' &H319 is the Win32 WM_APPCOMMAND message; the window handle goes in wParam and
                ' the volume-down or volume-up command in lParam, so default window handling can
                ' pass it on to the system's volume control.
                SendMessageW(Me.Handle, &H319, Me.Handle, New IntPtr(VolDn))
            ElseIf LLokaal.Focused = True And e.KeyCode = Keys.F12 Then 'volume oplopen alleen als je in het beginscherm zit
                e.SuppressKeyPress = True
                SendMessageW(Me.Handle, &H319, Me.Handle, New IntPtr(VolUp))
            ElseIf LLokaal.Focused = True And e.KeyCode = Keys.F10 Then 'Test van het geluid alleen als je in het beginscherm zit
                e.SuppressKeyPress = True
                ' Background mode returns at once, so the bell plays without blocking key
                ' handling.
                My.Computer.Audio.Play(My.Resources.Bell, AudioPlayMode.Background)
            Else
                ' NumPad0 or Insert arms the second-key commands: NulDown enables NumPad9, PageUp,
                ' Add, Decimal, NumPad3 and Backspace, and the Tijdmeting flags enable NumPad6.
                ' Because of precedence, Insert arms them from any control.
                If LLokaal.Focused = True And e.KeyCode = Keys.NumPad0 Or e.KeyCode = Keys.Insert Then
                    NulDown = True
                    Tijdmeting1 = True
                    Tijdmeting2 = True
                End If
                If LLokaal.Focused = True And e.KeyCode = Keys.NumPad4 Then If ForDown = False Then ForDown = True
                ' The arming flags are set before this exit, so they take effect even while
                ' USBDetected is shown.
                If USBDetected.Visible = True Then Exit Sub
                ' Once a dialog branch has set BlockFromDialogs, or while BlockEnterKey is set,
                ' keys are swallowed here before any command can match.
                If BlockFromDialogs = True Or BlockEnterKey = True Then e.SuppressKeyPress = True : Exit Sub
                ' Dialog2 opens on Shift with LLokaal focused, on Escape from any control, on Add
                ' with NulDown, or on Ctrl+U. The label reads Einduitslag only when Wedstrijdblad
                ' is enabled; otherwise the fresh instance keeps its designer text.
                If LLokaal.Focused = True And e.KeyCode = Keys.ShiftKey Or e.KeyCode = Keys.Escape Or e.KeyCode = Keys.Add And NulDown = True Or BeginControlekeyPressed = True And e.KeyCode = Keys.U Then
                    BlockFromDialogs = True
                    Me.Cursor = Cursors.Arrow
                    ' During the dialog the pointer sits on the form's bottom edge, centred under
                    ' LBezoekers, with an arrow cursor; afterwards it returns to cur and to the
                    ' LThuisploeg position.
                    SetCursorPos(CInt(LBezoekers.Left + LBezoekers.Width / 2), Me.Bottom)
                    If Wedstrijdblad.Enabled = True Then Dialog2.Label1.Text = "Einduitslag"

                    Timer1.Stop() : t1tick = 0
                    Dialog2.ShowDialog()
                    Dialog2.Dispose()
                    Me.Cursor = cur
                    SetCursorPos(CInt(LThuisploeg.Location.X + LThuisploeg.Width / 2), LThuisploeg.Bounds.Bottom + LThuisploeg.Height * 2)
                ElseIf LLokaal.Focused = True And BeginControlekeyPressed = True And e.KeyCode = Keys.B Then  'Backup
                    e.SuppressKeyPress = True
                    ' Ctrl+B runs the backup check only while the Backup label reads "Geen backup
                    ' apparaat"; any other state swallows the key and does nothing.
                    If Backup.Visible = True And Backup.Text = "Geen backup apparaat" Then
                        BackUpControle()
                    End If
                ElseIf LLokaal.Focused = True And (e.KeyCode = Keys.Multiply Or e.KeyCode = Keys.OemSemicolon Or e.KeyCode = Keys.K) Then
                    ' K, * and ; open Aftelklok with both mode flags cleared. Ctrl+P or
                    ' NulDown+Decimal sets Cronomode instead, and Ctrl+T or NulDown+NumPad3 sets
                    ' KlokMode. The flags are set before ShowDialog.
                    Aftelklok.KlokMode = False
                    Aftelklok.Cronomode = False
                    BlockFromDialogs = True
                    Timer1.Stop() : t1tick = 0
                    Aftelklok.ShowDialog()

                    Aftelklok.Dispose()
                    ' Focus goes back to LLokaal after each timer dialog, so the next key is again
                    ' judged from the start screen.
                    LLokaal.Focus()
                ElseIf LLokaal.Focused = True And BeginControlekeyPressed = True And e.KeyCode = Keys.P Or NulDown = True And e.KeyCode = Keys.Decimal Then
                    'chrono
                    blockKlok = True
                    ' Chrono mode also sets blockKlok before showing the same Aftelklok dialog.
                    Aftelklok.Cronomode = True
                    BlockFromDialogs = True
                    Timer1.Stop() : t1tick = 0
                    Aftelklok.ShowDialog()
                    Aftelklok.Dispose()
                    LLokaal.Focus()
                ElseIf LLokaal.Focused = True And BeginControlekeyPressed = True And e.KeyCode = Keys.T Or NulDown = True And e.KeyCode = Keys.NumPad3 Then
                    'countdowntimer
                    blockKlok = True
                    ' Countdown mode sets only KlokMode, plus blockKlok.
                    Aftelklok.KlokMode = True
                    BlockFromDialogs = True
                    Timer1.Stop() : t1tick = 0
                    Aftelklok.ShowDialog()
                    Aftelklok.Dispose()
                    LLokaal.Focus()

                Else
                    ' The empty Catch swallows any exception from this block, so a failing command
                    ' simply ends the handler at the point it reached.
                    Try

                        ' CapsLock, the context-menu key and both Windows keys are suppressed, so
                        ' they never reach the focused control.
                        If e.KeyCode = Keys.CapsLock Then e.SuppressKeyPress = True : Exit Sub
                        If e.KeyCode = Keys.Apps Then e.SuppressKeyPress = True : Exit Sub
                        If e.KeyCode = Keys.RWin Then e.SuppressKeyPress = True : Exit Sub
                        If e.KeyCode = Keys.LWin Then e.SuppressKeyPress = True : Exit Sub
                        If e.KeyCode = Keys.NumLock Then
                            If BlockNlockMessage = False Then
                                ' A GetKeyState value of 0 or -128 counts as NumLock off, and
                                ' anything else as on. The message is skipped while
                                ' BlockNlockMessage is set (the help branch clears it), but
                                ' NumLockBeginpagina is recorded either way.
                                If GetKeyState(VK_NUMLOCK) = 0 Or CInt(GetKeyState(VK_NUMLOCK)) = -128 Then
                                    Dialog14.Label1.Text = "NumLock is uit"
                                Else
                                    Dialog14.Label1.Text = "Numlock is aan"
                                End If
                                Dialog14.ShowDialog()
                                Dialog14.Dispose()
                            End If
                            If GetKeyState(VK_NUMLOCK) = 0 Or CInt(GetKeyState(VK_NUMLOCK)) = -128 Then
                                NumLockBeginpagina = False
                            Else
                                NumLockBeginpagina = True
                            End If

                        ElseIf LLokaal.Focused = True And e.KeyCode = Keys.Back And NulDown = True And Backup.Visible = True Then
                            e.SuppressKeyPress = True
                            e.Handled = True
                            ' Backspace with NulDown on LLokaal runs the backup check whenever
                            ' Backup is visible, whatever its text.
                            BackUpControle()


                        ElseIf LLokaal.Focused = True And BeginControlekeyPressed = True And (e.KeyCode = Keys.E Or e.KeyCode = Keys.A) Then
                            ' Ctrl+E or Ctrl+A closes the form.
                            Me.Close()
                        ElseIf LLokaal.Focused = True And BeginControlekeyPressed = True And e.KeyCode = Keys.N Then
                            e.SuppressKeyPress = True
                            e.Handled = True
                            ' Ctrl+N starts a new sheet through SetNieuw, and the key is marked
                            ' handled.
                            SetNieuw()


                        ElseIf ActieveFocus = "LLokaal" And e.KeyCode = Keys.Enter Or e.KeyCode = Keys.B Then
                            ' Enter on LLokaal, or B from any control (Ctrl+B was already taken
                            ' above), clicks every W button whose BackColor is yellow, from W1 to
                            ' W4. BlockScorebordEnter is set before each click.
                            If W1.BackColor = Color.Yellow Then BlockScorebordEnter = True : W1.PerformClick()
                            If W2.BackColor = Color.Yellow Then BlockScorebordEnter = True : W2.PerformClick()
                            If W3.BackColor = Color.Yellow Then BlockScorebordEnter = True : W3.PerformClick()
                            If W4.BackColor = Color.Yellow Then BlockScorebordEnter = True : W4.PerformClick()
                        Else
                            ' Key codes without modifiers all fit in a byte, so CByte does not
                            ' overflow here; ControlInput reads the key from InputKey.
                            InputKey = CByte(e.KeyCode)
                            ControlInput()
                            ' Enter or Tab moves focus along a fixed chain. GetOut is cleared and
                            ' pending messages are handled first, and the caret is placed after
                            ' any existing text. Shorttime runs on every step except Afdeling to
                            ' Thuisploeg.
                            If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Then
                                e.Handled = True
                                Select Case ActieveFocus
                                    Case "Datum"
                                        GetOut = False
                                        Application.DoEvents()
                                        ' Datum is validated in place rather than moved past here.
                                        ValidateDate()
                                    Case "Lokaal"
                                        GetOut = False
                                        Application.DoEvents()
                                        Week.Focus() : Week.SelectionLength = 0 : Shorttime()

                                    Case "Week"
                                        GetOut = False
                                        Application.DoEvents()
                                        Afdeling.Focus() : Afdeling.SelectionLength = 0 : Shorttime()
                                    Case "Afdeling"
                                        GetOut = False
                                        Application.DoEvents()
                                        Thuisploeg.Focus() : Thuisploeg.SelectionLength = 0
                                    Case "Thuisploeg"
                                        GetOut = False
                                        Application.DoEvents()
                                        Bezoekers.Focus() : Bezoekers.SelectionLength = 0 : Shorttime()

                                    Case "Bezoekers"
                                        GetOut = False
                                        Application.DoEvents()
                                        ' SelectionStart = Len(Text) puts the caret after existing
                                        ' text; for example, "12" in SPT1 leaves the caret at 2,
                                        ' ready to append.
                                        SPT1.Focus() : SPT1.SelectionStart = Len(SPT1.Text) : SPT1.SelectionLength = 0 : Shorttime()

                                    Case "SPT1"
                                        GetOut = False
                                        Application.DoEvents()
                                        TSPST1.Focus() : TSPST1.SelectionStart = Len(TSPST1.Text) : TSPST1.SelectionLength = 0 : Shorttime()

                                    Case "TSPST1"
                                        GetOut = False
                                        Application.DoEvents()
                                        SPT2.Focus() : SPT2.SelectionStart = Len(SPT2.Text) : SPT2.SelectionLength = 0 : Shorttime()

                                    Case "SPT2"
                                        GetOut = False
                                        Application.DoEvents()
                                        TSPST2.Focus() : TSPST2.SelectionStart = Len(TSPST2.Text) : TSPST2.SelectionLength = 0 : Shorttime()

                                    Case "TSPST2"
                                        GetOut = False
                                        Application.DoEvents()
                                        SPT3.Focus() : SPT3.SelectionStart = Len(SPT3.Text) : SPT3.SelectionLength = 0 : Shorttime()

                                    Case "SPT3"
                                        GetOut = False
                                        Application.DoEvents()
                                        TSPST3.Focus() : TSPST3.SelectionStart = Len(TSPST3.Text) : TSPST3.SelectionLength = 0 : Shorttime()

                                    Case "TSPST3"
                                        GetOut = False
                                        Application.DoEvents()
                                        SPT4.Focus() : SPT4.SelectionStart = Len(SPT4.Text) : SPT4.SelectionLength = 0 : Shorttime()

                                    Case "SPT4"
                                        GetOut = False
                                        Application.DoEvents()
                                        TSPST4.Focus() : TSPST4.SelectionStart = Len(TSPST4.Text) : TSPST4.SelectionLength = 0 : Shorttime()

                                    Case "TSPST4"
                                        GetOut = False
                                        Application.DoEvents()
                                        SPB1.Focus() : SPB1.SelectionStart = Len(SPB1.Text) : SPB1.SelectionLength = 0 : Shorttime()

                                    Case "SPB1"
                                        GetOut = False
                                        Application.DoEvents()
                                        TSPSB1.Focus() : TSPSB1.SelectionStart = Len(TSPSB1.Text) : TSPSB1.SelectionLength = 0 : Shorttime()

                                    Case "TSPSB1"
                                        GetOut = False
                                        Application.DoEvents()
                                        SPB2.Focus() : SPB2.SelectionStart = Len(SPB2.Text) : SPB2.SelectionLength = 0 : Shorttime()

                                    Case "SPB2"
                                        GetOut = False
                                        Application.DoEvents()
                                        TSPSB2.Focus() : TSPSB2.SelectionStart = Len(TSPSB2.Text) : TSPSB2.SelectionLength = 0 : Shorttime()

                                    Case "TSPSB2"
                                        GetOut = False
                                        Application.DoEvents()
                                        SPB3.Focus() : SPB3.SelectionStart = Len(SPB3.Text) : SPB3.SelectionLength = 0 : Shorttime()

                                    Case "SPB3"
                                        GetOut = False
                                        Application.DoEvents()
                                        TSPSB3.Focus() : TSPSB3.SelectionStart = Len(TSPSB3.Text) : TSPSB3.SelectionLength = 0 : Shorttime()

                                    Case "TSPSB3"
                                        GetOut = False
                                        Application.DoEvents()
                                        SPB4.Focus() : SPB4.SelectionStart = Len(SPB4.Text) : SPB4.SelectionLength = 0 : Shorttime()

                                    Case "SPB4"
                                        GetOut = False
                                        Application.DoEvents()
                                        TSPSB4.Focus() : TSPSB4.SelectionStart = Len(TSPSB4.Text) : TSPSB4.SelectionLength = 0 : Shorttime()

                                    Case "TSPSB4"
                                        ' The last score field ends the chain: button colours are
                                        ' reset and focus wraps to LLokaal, without Shorttime.
                                        FieldHasNochars = False
                                        ResetButColor()
                                        LLokaal.Focus()

                                    Case Else

                                        ' Controls outside the chain land here. If all six header
                                        ' fields are filled and all sixteen score fields are
                                        ' empty, entry starts at SPT1. Otherwise focus stays put,
                                        ' the key is swallowed, and the handler exits before the
                                        ' F1 check.
                                        If Lokaal.Text <> "" And Week.Text <> "" And Afdeling.Text <> "" And Datum.Text <> "" And Thuisploeg.Text <> "" _
                                            And Bezoekers.Text <> "" And SPT1.Text = "" And TSPST1.Text = "" And SPT2.Text = "" And TSPST2.Text = "" And SPT3.Text = "" _
                                            And TSPST3.Text = "" And SPT4.Text = "" And TSPST4.Text = "" And SPB1.Text = "" And TSPSB1.Text = "" And SPB2.Text = "" _
                                            And TSPSB2.Text = "" And SPB3.Text = "" And TSPSB3.Text = "" And SPB4.Text = "" And TSPSB4.Text = "" Then
                                            SPT1.Focus()
                                        Else
                                            If LLokaal.Focused = False Then
                                                Me.ActiveControl.Focus()
                                            Else
                                                LLokaal.Focus()
                                            End If
                                            e.SuppressKeyPress = True
                                            Exit Sub
                                        End If
                                End Select
                            End If
                            ' F1 is reached only on this path and only while
                            ' Scorebord.NoInputAllowed is False. BlockEnter, NoInputAllowed and
                            ' BlockKeyUp are set before Help opens, and this handler never clears
                            ' them.
                            If Scorebord.NoInputAllowed = False Then
                                If e.KeyCode = Keys.F1 Then 'help

                                    BlockEnter = True
                                    Scorebord.NoInputAllowed = True
                                    BlockKeyUp = True

                                    Timer1.Stop() : t1tick = 0
                                    Help.ShowDialog()
                                    SetCursorPos(CInt(LThuisploeg.Location.X + LThuisploeg.Width / 2), LThuisploeg.Bounds.Bottom + LThuisploeg.Height * 2)
                                    LLokaal.Focus()
                                    Help.Dispose()
                                    Application.DoEvents()
                                    BlockNlockMessage = False
                                    ' Setting TopMost and clearing it again, with message
                                    ' processing between, brings the form to the front after Help
                                    ' without leaving it topmost.
                                    Me.TopMost = True
                                    Application.DoEvents()
                                    Me.TopMost = False
                                End If

                            End If
                        End If

                    Catch
                    End Try

                End If
            End If
        End If

    End Sub
#End Region

End Class
