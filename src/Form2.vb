' Declares a Windows Forms window's controls, timers and shared state, along with Win32 entry
' points for the cursor, keyboard, window placement, messaging and thread execution state. Most
' fields are Friend, so any code in the same assembly can read and write these flags and
' fixed-size arrays directly. Field initializers run first, including the file paths and the
' FileSystemObject, and then the constructor builds the controls through InitializeComponent.
' Dispose releases the components container before handing off to the base Form. Because the class
' implements IMessageFilter, it can be added to the application's message loop to see messages
' before they are dispatched.
Imports System.Management
Imports System.Net.Mail
Imports System.IO
Imports System.Threading
Imports System.Drawing.Printing
Imports WinSCP

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form2
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' With WithEvents, assigning a control to one of these fields attaches every handler that
    ''' names it in a Handles clause. InitializeComponent does that assignment. Replacing the
    ''' control later moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents Datum As TextBox
    Friend WithEvents Lokaal As TextBox
    Friend WithEvents LLokaal As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Bezoekers As TextBox
    Friend WithEvents Thuisploeg As TextBox
    Friend WithEvents LDatum As Label
    Friend WithEvents TSPSB3 As TextBox
    Friend WithEvents TSPSB2 As TextBox
    Friend WithEvents TSPSB1 As TextBox
    Friend WithEvents TSPST3 As TextBox
    Friend WithEvents TSPST2 As TextBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents W1 As Button
    Friend WithEvents W2 As Button
    Friend WithEvents W3 As Button
    Friend WithEvents W4 As Button
    Friend WithEvents Achter2 As Label
    Friend WithEvents Achter1 As Label
    Friend WithEvents Wedstrijdblad As Button
    Friend WithEvents EmailButton As Label
    Friend WithEvents Nieuw As Label
    Friend WithEvents HelpKnop As Label
    Friend WithEvents Backup As Label
    ''' <summary>
    ''' Windows Forms timers raise Tick on the UI thread, so their handlers can touch these controls
    ''' directly, but a slow handler stalls input while it runs.
    ''' </summary>
    Friend WithEvents DiskBackUpTimer As System.Windows.Forms.Timer
    Friend WithEvents TopmostTimer As System.Windows.Forms.Timer
    Friend WithEvents PageLoadISReady As System.Windows.Forms.Timer
    Friend WithEvents EnterTimer As System.Windows.Forms.Timer
    Friend WithEvents NoClick As System.Windows.Forms.Timer

    Friend UpdateExists As Boolean = False
    Dim PageIsLoaded As Boolean = False
    Dim LocalUSBDriveMap As String = ""
    Friend MaximumTPS As Integer = 0
    Dim BlockOpgaan As Boolean = False
    Dim BlockSelecteren As Boolean = False
    Friend MouseStatus As Integer = 0
    ''' <summary>
    ''' This count is a Byte, so it can only hold 0 to 255.
    ''' </summary>
    Friend AantalMeldingen As Byte = 0
    Dim InputChanged As Boolean = False
    ''' <summary>
    ''' An array declared with (4) has five slots, indices 0 through 4. The (7) player arrays
    ''' further down have eight.
    ''' </summary>
    Friend Meldingtekst(4) As String
    Friend ThuisMelding(4) As String
    Friend UitMelding(4) As String
    Friend VervangenSpeler As String = ""
    Friend VervangenTSP As String = ""
    'LaatstePloegen() is used to keep the data in the Excel sheet in alphabetical order
    'ForfaitName() is used to get the team names from the main settings file.
    Friend MinimimumTSPA(5) As Byte
    Friend MinimimumTSPB(5) As Byte
    Friend ThuisspelersOrgTSP(7) As Byte
    Friend UitspelersOrgTSP(7) As Byte
    Friend ThuisPloegSpelers(7) As String 'list of the oplineup on the scoreboard
    Friend UitPloegSpelers(7) As String
    Friend ThuisPloegSpelersTSP(7) As Byte 'list of the TSP on the scoreboard
    Friend UitPloegSpelersTSP(7) As Byte
    Friend ThuisPloegSpelersID(7) As String 'list of the opstelling from the databases through the home page.
    Friend UitPloegSpelersID(7) As String
    Friend WedstrijdAfgesloten(4) As Boolean
    ''' <summary>
    ''' One As clause types every name in the list, so both arrays are Integer with five entries
    ''' each.
    ''' </summary>
    Friend PuntenSpelerA(4), PuntenSpelerB(4) As Integer 'Used to keep the points in reserve when reopening the settings window
    Friend BackFromHelp As Boolean = False
    Friend ThuisSpelersSel(4), UitSpelersSel(4) As String
    Friend ThuisSpelersSelTSP(4), UitSpelersSelTSP(4) As Byte
    Dim InputKey As Byte = 0
    Friend BlockScorebordEnter As Boolean = False
    Friend NPAVisible, NoDriveSchangeAllowed, DriveISHDD As Boolean
    Friend BlockEnter As Boolean = False
    Private NoWedClick As Boolean = False
    Dim KeepOnTop As Boolean = False
    Dim BackupChanged As Boolean = False
    Dim BeginControlekeyPressed As Boolean = False
    Dim NoBackupMSG As Boolean = False
    Dim ActieveFocus As String = ""
    Dim BrtOver100(4) As Boolean 'Used to check if the current brt is over 100 if not the Scores are exchanged
    Friend StartPositie(4) As String
    Friend BlockEnterKey As Boolean = False
    Friend blockKlok As Boolean = False
    Friend BlockFromNullPoints As Boolean = False
    Friend BeginKnopActivated As Boolean = False
    Dim GetOut As Boolean = False
    Dim BlockShift As Boolean = False
    Friend FormPNA, FormPNB As Boolean
    Dim Tijdmeting1 As Boolean = False
    Dim Tijdmeting2 As Boolean = False
    Dim ResetTime As Boolean = False
    Friend TimeMode As Boolean = False
    Dim GegevensAangepast As Boolean = False
    Friend WedstrijdenInOrde As Boolean = False
    Friend NieuweWedstrijd As Boolean = False
    Friend UitslagGelijk As Boolean = True
    ''' <summary>
    ''' These five history arrays are String and each has 301 entries, indices 0 to 300.
    ''' </summary>
    Friend Vorige_uitslag1(300), Vorige_uitslag2(300), Vorige_uitslag3(300), Vorige_uitslag4(300), Vorige_spelers(300) As String
    ''' <summary>
    ''' These arrays have the same size and element type as the history arrays above, so the two
    ''' sets can be compared entry by entry.
    ''' </summary>
    Dim UitslagCheck1(300), UitslagCheck2(300), UitslagCheck3(300), UitslagCheck4(300), SpelersCheck(300) As String
    Dim PageLoaded As Boolean = False
    Friend LaatstePloegen(3), ForfaitName(2) As String 'In ForfaitName we keep the Name of the teams to change if they are fofait
    Friend SpeelDatum As String = ""
    Friend ThuisPloegID As String = ""
    Friend UitPloegID As String = ""
    Friend WedstrijdID As Integer = 0
    Friend EmailKapDelete As Boolean = False
    Dim fso As New Scripting.FileSystemObject
    Dim MOff As Boolean = False
    Friend BlockKeyUp As Boolean = False
    Friend ZALDEREN_Poule As String = ""
    Friend SpelersThuisID(4), SpelersUitID(4) As String
    Friend WedstrijdGegevens(24) As String
    Friend BlockFromDialogs As Boolean = False
    Dim ProgramReset As Boolean = False
    Friend Pnr As String
    Dim Newmatch As Boolean = False
    Dim SetDialogsOff As Boolean = False
    Dim NulDown As Boolean = False
    Dim ForDown As Boolean = False
    Dim ResetBackup As Boolean = False
    Friend TotalSize As Long = 0
    Friend AvailableSpace As Long = 0
    Friend AskBackup As Boolean = False
    Dim FileInUse As Boolean = False
    Friend ConnectedUSBDrives(30) As String
    Dim SpaceToLow As Boolean = False
    Dim StartFromBackup As Boolean = False
    Friend USBSettingsDir As String = ""
    Friend USBDrive As String = ""
    Friend CheckUSBDrive As Boolean = False
    Dim FieldHasNochars As Boolean = False
    Friend BeepOn As Boolean = False
    Dim TempDatum As String = ""
    Dim DataChanged As Boolean = False
    Friend DateBlocked As Boolean = False
    Friend NotOpenForm2 As Boolean = False
    Dim AFDch As String = ""
    Dim DelUsed As Boolean = False
    Friend ForfaitT(4) As Boolean
    Friend ForfaitB(4) As Boolean
    Friend t1tick As Byte = 0
    Dim Ready As Boolean = False
    Dim Pos As Byte = 0
    Dim Checktext(8) As String
    Friend BRT100(4) As Boolean
    Dim TSPACheck(4), TSPBCheck(4) As Byte
    Dim Pchanged As Boolean = False
    Friend NumLockBeginpagina As Boolean
    Friend NumLockAtStart As Boolean = False
    Friend BlockNlockMessage As Boolean = False
    Dim ResNotOk As Boolean = False
    ''' <summary>
    ''' Each of these Byte arrays has 102 entries, indices 0 to 101.
    ''' </summary>
    Dim CarA(101), CarB(101) As Byte
    Friend ptrCur As IntPtr
    Friend cur As System.Windows.Forms.Cursor
    Friend CG As Byte = 0
    Friend LastInputA As String = "0" 'Used in scoreing with the numboard if no number is entered the 0 will not be shown
    Friend LastinputB As String = "0" 'Used in scoreing with the numboard if no number is entered the 0 will not be shown
    Friend JustOpened As Boolean = True
    Private Gegevens1 As Boolean = True
    Private Gegevens2 As Boolean = True
    Private Gegevens3 As Boolean = True
    Private Gegevens4 As Boolean = True
    Private DatumKleur As System.Drawing.Color
    Dim FaultyDate As Boolean = False
    Private NDate As DateTime
    Friend OpgaanCheck(4) As Boolean 'Used to check if the opgaanKnop was disabled previously
    Friend MatchStarted(4) As Boolean
    Friend opgaan(4) As Boolean
    Friend Speeljaar As String = ""
    Friend SamenvattingAfgedrukt As Boolean = False
    Friend UitslagAfgedrukt As Boolean = False
    Friend UitslagOpgeslagen As Boolean = False
    ''' <summary>
    ''' This field and the next have no As clause, so they are typed Object. They are read from
    ''' Scorebord when this form instance is created, before InitializeComponent runs.
    ''' </summary>
    Friend verhh = Scorebord.Verhh
    Friend verhv = Scorebord.Verhv
    Friend Wed(4) As Boolean
    ''' <summary>
    ''' PBM is a 301-entry Byte array. The trailing As String applies to WedTS1 and WedTS2, which
    ''' have five entries each.
    ''' </summary>
    Friend PBM(300) As Byte, WedTS1(4), WedTS2(4) As String
    Friend PTM(300) As Byte
    Friend MatchEnded(4) As Boolean
    ''' <summary>
    ''' This is the virtual-key code for Num Lock as passed to GetKeyState and keybd_event.
    ''' KEYEVENTF_KEYUP marks a synthesized event as a key release.
    ''' </summary>
    Public Const VK_NUMLOCK = &H90
    Const KEYEVENTF_KEYUP = &H2
    Friend Bestandsnaam As String
    Friend WedStrijdnaam As String
    'Used to keep the old filename before changing to the new filename
    Friend UserMap As String = ""
    Friend iniDir As String
    Friend RunningGame As String = ""
    Friend USBRunningGame As String = ""
    Private wWriter As StreamWriter
    Private BRTNum As Byte = 0
    Friend RecoverWed As Byte = 0
    Friend UitslagVerzonden As Boolean = False
#Region "MousePosition to keep the mouse pointer at the ""Start knop"" when the game is reset"
    ''' <summary>
    ''' ShowCursor moves a display counter up or down instead of setting visibility outright. The
    ''' cursor is visible only while that counter is zero or higher, so hide and show calls must be
    ''' paired.
    ''' </summary>
    <Runtime.InteropServices.DllImport("user32", CharSet:=Runtime.InteropServices.CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)>
    Public Shared Function ShowCursor(ByVal bShow As Integer) As Integer
    End Function

    ''' <summary>
    ''' The low-order bit of the returned Short gives the toggle state of keys such as Num Lock. The
    ''' high-order bit is set while the key is held down.
    ''' </summary>
    Public Declare Function GetKeyState Lib "user32" (ByVal ByValnVirtKey As Integer) As Short
    ''' <summary>
    ''' A toggle key changes state only after a press and then a release sent with KEYEVENTF_KEYUP.
    ''' </summary>
    Private Declare Sub keybd_event Lib "user32" (ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Integer, ByVal dwExtraInfo As IntPtr)
#Region "API Information for Key Breakpoint Rutines"
    ''' <summary>
    ''' Only one window can be locked at a time. Passing IntPtr.Zero unlocks drawing again.
    ''' </summary>
    Public Declare Function LockWindowUpdate Lib "user32" (ByVal hWnd As IntPtr) As Boolean
#End Region
#End Region
    ''' <summary>
    ''' The function returns the previous execution state, or zero when the call fails.
    ''' </summary>
    <Runtime.InteropServices.DllImport("kernel32", CharSet:=Runtime.InteropServices.CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)>
    Private Shared Function SetThreadExecutionState(ByVal esflags As EXECUTION_STATE) As EXECUTION_STATE
    End Function

    ''' <summary>
    ''' A click is a MOUSEEVENTF_LEFTDOWN call followed by MOUSEEVENTF_LEFTUP, at wherever the
    ''' cursor is. That is why SetCursorPos is declared further down.
    ''' </summary>
    Public Declare Sub mouse_event Lib "user32" (ByVal dwFlags As Integer, ByVal dx As Integer, ByVal dy As Integer, ByVal cButtons As Integer, ByVal dwExtraInfo As IntPtr)
    ''' <summary>
    ''' The A alias, together with the Declare default, marshals both strings as ANSI. Passing
    ''' Nothing for either argument matches any class or any title.
    ''' </summary>
    Public Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As IntPtr
    Public Declare Function SetWindowPos Lib "user32" Alias "SetWindowPos" (ByVal hwnd As IntPtr, ByVal hWndInsertAfter As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
    ''' <summary>
    ''' SendMessageW does not return until the target window has processed the message.
    ''' </summary>
    Public Declare Function SendMessageW Lib "user32" (ByVal hWnd As System.IntPtr, ByVal Msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As System.IntPtr
    ''' <summary>
    ''' WM_APPCOMMAND carries its command in the high word of lParam, which is why the mute command
    ''' appears as &amp;H80000.
    ''' </summary>
    Private Const WM_APPCOMMAND As Integer = &H319
    Private Const APPCOMMAND_VOLUME_MUTE As Integer = &H80000
    ''' <summary>
    ''' For device-change messages, wParam says whether a device arrived or is being removed. lParam
    ''' points to a header whose device type equals DBT_DEVTYP_VOLUME when the device is a drive
    ''' volume.
    ''' </summary>
    Private Const WM_DEVICECHANGE As Int32 = &H219
    Private Const DBT_DEVICEARRIVAL As Int32 = &H8000
    Private Const DBT_DEVICEREMOVECOMPLETE As Int32 = &H8004
    Private Const DBT_DEVICEREMOVEPENDING As Int32 = &H8003
    Private Const DBT_DEVTYP_VOLUME As Int32 = 2
    Public Const MOUSEEVENTF_LEFTDOWN = &H2 ' /* left button down */
    Public Const MOUSEEVENTF_LEFTUP = &H4 ' /* left button up */
    ''' <summary>
    ''' These are window message numbers as seen in a message filter. They are not the
    ''' input-synthesis flags used with mouse_event above.
    ''' </summary>
    Private Const LButtonDown As Integer = &H201 '/* left button down */
    Private Const LButtonUp As Integer = &H202 '/* left button up */
    Private Const LButtonDoubleClick As Integer = &H203 '/* left button double click */
    ''' <summary>
    ''' 655360 is &amp;HA0000 and 589824 is &amp;H90000, which is the same high-word layout as
    ''' APPCOMMAND_VOLUME_MUTE's &amp;H80000.
    ''' </summary>
    Private Const VolUp As Integer = 655360
    Private Const VolDn As Integer = 589824
    ''' <summary>
    ''' 793 is &amp;H319, the same value as WM_APPCOMMAND.
    ''' </summary>
    Private Const MsgNo As Integer = 793
    Private Declare Function SetCursorPos Lib "user32" (ByVal X As Integer, ByVal Y As Integer) As Integer
    Dim x As Integer
    Dim y As Integer
    Private MouseX As Integer
    Private MouseY As Integer
    ''' <summary>
    ''' These paths are built once per form instance from the local application data folder. The
    ''' trailing backslash lets file names be appended directly.
    ''' </summary>
    Friend Localpm As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) + "\IsolatedStorage\cpstsb\"
    Friend LocalMap As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) + "\GalroFen\"
    'To save the last used Score and wid. sort
    Private VolumeIniFile As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) + "\GalroFen\Volume.dat"
    'File for the last used wedstrijd settings
    Friend AangepastControleFile As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) + "\GalroFen\WedstrijdCheck.dat"
    ''' <summary>
    ''' This file sits inside the LocalMap folder, which must exist before the file can be written.
    ''' </summary>
    Friend GespeeldeWedstrijdenBestand As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) + "\GalroFen\GespeeldeWedstrijden.dat"

    Dim Svol As Integer = 0
    Dim MainVol As Int32 = 0
    Dim Muted As Boolean = False
    Dim CurrentMute As Boolean = False
#Region "Check USB Driveletter change "
    ''' <summary>
    ''' 13 is the hook id that SetWindowsHookEx uses for a low-level keyboard hook.
    ''' </summary>
    Private Const WH_KEYBOARD_LL As Integer = 13
    Private Const WM_KEYUP As Integer = &H101
    Private Const VK_LWIN As Byte = &H5B
    Private Const KEYEVENTF_EXTENDEDKEY As Long = &H1
    ''' <summary>
    ''' This message arrives when the left button is double-clicked in the non-client area, such as
    ''' the title bar.
    ''' </summary>
    Public Const WM_NCLBUTTONDBLCLK As Integer = &HA3
#End Region

    ''' <summary>
    ''' InitializeComponent creates and wires the controls. Field initializers have already run when
    ''' it is called.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container is released only on an explicit Dispose, not during
        ' finalization. The Finally block makes sure the base Form is disposed even if that step
        ' throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
