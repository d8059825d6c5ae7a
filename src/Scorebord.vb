' Declares the Scorebord form's designer-owned controls and the fields that the rest of the class
' shares as state: score arrays, many Boolean flags, Byte counters, screen-scaling values and key
' combinations. Field initializers run before the constructor body, so the resolution-based values
' are fixed once, when the form is created. The Win32 imports let the form move and click the
' mouse, read and synthesize key presses, find and position windows and suspend redrawing. Dispose
' releases the component container before the base form.
Imports System.Drawing.Drawing2D.GraphicsPathIterator
Imports System.Drawing.Printing
Imports System.Management
Imports System.Runtime.Remoting.Messaging
Imports System.Security.Permissions
Imports Microsoft.VisualBasic.FileIO
Imports Newtonsoft.Json
Imports WinSCP

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Scorebord
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The WithEvents controls below stay Nothing until InitializeComponent assigns them, so any
    ''' code that touches them must run after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if disposing the component container
        ' throws.
        Try
            ' The container is released only when disposing is True, meaning Dispose was called
            ' explicitly rather than from finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring these controls WithEvents lets Handles clauses bind their events, and reassigning
    ''' a field moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents TSPB As System.Windows.Forms.Label
    Friend WithEvents TSPA As System.Windows.Forms.Label
    Friend WithEvents BeginKnop As System.Windows.Forms.Button
    Friend WithEvents GemB As System.Windows.Forms.Label
    Friend WithEvents GemA As System.Windows.Forms.Label
    Friend WithEvents GemLB As System.Windows.Forms.Label
    Friend WithEvents GemLA As System.Windows.Forms.Label
    Friend WithEvents BPB As System.Windows.Forms.Label
    Friend WithEvents BRT As System.Windows.Forms.Label
    Friend WithEvents HSLB As System.Windows.Forms.Label
    Friend WithEvents HSLA As System.Windows.Forms.Label
    Friend WithEvents HSB As System.Windows.Forms.Label
    Friend WithEvents HSA As System.Windows.Forms.Label
    Friend WithEvents BPA As System.Windows.Forms.Label
    Friend WithEvents TSPLA As System.Windows.Forms.Label
    Friend WithEvents SPB As System.Windows.Forms.Label
    Friend WithEvents TSPLB As System.Windows.Forms.Label
    Friend WithEvents PNTLB As System.Windows.Forms.Label
    Friend WithEvents PNTLA As System.Windows.Forms.Label
    Friend WithEvents BRTL As System.Windows.Forms.Label
    Friend WithEvents SPA As System.Windows.Forms.Label
    Friend WithEvents NPA As System.Windows.Forms.Label
    Friend WithEvents NPB As System.Windows.Forms.Label
    Friend WithEvents EindpuntenB As System.Windows.Forms.Label
    Friend WithEvents EindpuntenA As System.Windows.Forms.Label
    Friend WithEvents LEindpuntenB As System.Windows.Forms.Label
    Friend WithEvents LEindpuntenA As System.Windows.Forms.Label
    ''' <summary>
    ''' These timers raise Tick on the UI thread, so their handlers can touch the labels directly.
    ''' </summary>
    Friend WithEvents BlockTimer As System.Windows.Forms.Timer
    Friend WithEvents NTMA As System.Windows.Forms.Label
    Friend WithEvents NTMB As System.Windows.Forms.Label
    Friend WithEvents TextViewTimer As System.Windows.Forms.Timer
    Friend WithEvents MouseHideTimer As System.Windows.Forms.Timer
    Friend WithEvents ScBackup As System.Windows.Forms.Label
    Friend WithEvents USBDetected As System.Windows.Forms.Label
    Friend WithEvents PBS1 As System.Windows.Forms.Label
    Friend WithEvents PBS2 As System.Windows.Forms.Label
    Friend WithEvents PBS3 As System.Windows.Forms.Label
    Friend WithEvents PBS4 As System.Windows.Forms.Label
    Friend WithEvents PBS5 As System.Windows.Forms.Label
    Friend WithEvents PTS5 As System.Windows.Forms.Label
    Friend WithEvents PTS4 As System.Windows.Forms.Label
    Friend WithEvents PTS3 As System.Windows.Forms.Label
    Friend WithEvents PTS2 As System.Windows.Forms.Label
    Friend WithEvents PTS1 As System.Windows.Forms.Label
    Friend WithEvents PlayTimer As System.Windows.Forms.Timer
    Friend WithEvents Shield1 As System.Windows.Forms.Label
    Friend WithEvents Shield2 As System.Windows.Forms.Label
    Friend WithEvents Shield3 As System.Windows.Forms.Label
    Friend WithEvents Shield4 As System.Windows.Forms.Label
    Friend WithEvents InputTimer As System.Windows.Forms.Timer
    Friend WithEvents KeyInTimer As System.Windows.Forms.Timer
    Friend WithEvents EnterTimer As System.Windows.Forms.Timer
    Friend WithEvents Afsluiten As System.Windows.Forms.Label
    Friend WithEvents Afsluitdetect As System.Windows.Forms.Label

    Dim CorPressed As Boolean = False
    Dim Entercounter As Integer = 0
    ''' <summary>
    ''' A late-bound COM Scripting object is created during field initialization, so every form
    ''' instance makes its own object before the constructor body runs.
    ''' </summary>
    Dim fso As Scripting.FileSystemObject = New Scripting.FileSystemObject
    Dim Rcorrection As Boolean = False
    Dim KeyIn As Boolean = False
    ''' <summary>
    ''' X and Y are screen coordinates, not form client coordinates.
    ''' </summary>
    Private Declare Function SetCursorPos Lib "user32" (ByVal X As Integer, ByVal Y As Integer) As Integer
    Dim AllowWissel As Boolean = False
    Dim CorPuntenB As Integer = 0
    ''' <summary>
    ''' Red 0, green 0 and blue 60 give a very dark blue.
    ''' </summary>
    Private Bcolor As Color = Color.FromArgb(0, 0, 60)
    Dim LostTopMostCheck As Boolean = False
    Dim DriveNotReadable As Boolean = False
    Dim ControlekeyPressed As Boolean = False
    Friend Zoeken As Boolean = False
    Dim BackFromUit As Boolean = False
    Dim correctionB As Boolean = False
    Dim UsedBackA As Boolean = False
    Dim UsedBackB As Boolean = False
    Dim BackFromA As Boolean = False
    Dim BackFromB As Boolean = False
    ''' <summary>
    ''' Byte fields hold 0 to 255, and with VB's default checked arithmetic an increment past 255
    ''' throws OverflowException instead of wrapping.
    ''' </summary>
    Dim LastNPAEntertA As Byte = 0
    Dim LastNPAEntertB As Byte = 0
    Dim DubbelOpA As Boolean = False
    Dim DubbelOpB As Boolean = False
    Dim LastBInput As Byte = 0
    Dim WriteSingleB As Boolean = False
    Dim WriteSingle As Boolean = False
    Friend Score100Start As Boolean = False
    Friend ScoreAUsed As Boolean = False
    Dim BlockCorA As Boolean = False
    Dim BlockCorB As Boolean = False
    Dim DelLineA As Boolean = False
    Dim LastPAbove100A As Byte = 0
    Dim LastPAbove100B As Byte = 0
    Dim LastPAbove100BeforeA As Byte = 0
    Dim LastPAbove100BeforeB As Byte = 0
    Friend NoInputAllowed As Boolean = False
    Dim WriteOnDisk As Boolean = False
    Dim DelFromUSB As Boolean = False
    Dim DubbelCorA As Boolean = False
    Dim DubbelCorB As Boolean = False
    ''' <summary>
    ''' VB array bounds are upper indexes, so (4) gives five elements, indexed 0 to 4.
    ''' </summary>
    Friend LastNPA(4) As Byte
    Friend LastNPB(4) As Byte
    Friend PAbove100A As Byte = 0
    Friend PAbove100B As Byte = 0
    Friend NoVarkenOrVinger As Boolean = False
    Dim lgem As Integer = 0
    Dim PosGemLB As Integer = 0
    Dim PosGemLA As Integer = 0
    Dim PosGemA As Integer = 0
    Dim PosGemB As Integer = 0
    Friend PlaytimePerBeurtA As Integer = 0
    Friend PlaytimePerBeurtB As Integer = 0
    Friend Speeltijd1 As Integer = 0
    Friend Speeltijd2 As Integer = 0
    Dim Gem1 As String = "0"
    Dim Gem2 As String = "0"
    Dim NulKeydown As Boolean = False
    ''' <summary>
    ''' This is computed during field initialization, before InitializeComponent, so it reflects the
    ''' form's size at that moment and is not updated later.
    ''' </summary>
    Friend TitlebarHeight As Integer = Me.Height - ClientSize.Height
    Dim D4Openend As Boolean = False
    Friend KeepMouseOn As Boolean = False
    Dim MakeBackup As Boolean = False
    ''' <summary>
    ''' The point receives the cursor position in screen coordinates.
    ''' </summary>
    Public Declare Auto Function GetCursorPos Lib "User32.dll" (ByRef lpPoint As System.Drawing.Point) As Integer
    Public Declare Sub mouse_event Lib "user32" (ByVal dwFlags As Integer, ByVal dx As Integer, ByVal dy As Integer, ByVal cButtons As Integer, ByVal dwExtraInfo As IntPtr)
    ''' <summary>
    ''' A full left click is a LEFTDOWN event followed by a LEFTUP event at the current cursor
    ''' position.
    ''' </summary>
    Public Const MOUSEEVENTF_LEFTDOWN As Integer = &H2
    Public Const MOUSEEVENTF_LEFTUP As Integer = &H4
    Dim MouseX As Integer = 0
    Dim MouseY As Integer = 0
    Dim Ablue As Boolean = False
    Dim BBlue As Boolean = False
    Dim Ared As Boolean = False
    Dim BRed As Boolean = False
    Dim AllButtonsBlock As Boolean = False
    Dim BlockAllCor As Boolean = False
    Dim BackBlock As Boolean = False
    ''' <summary>
    ''' Each list pairs NumPad0 with a second key. currentKeys starts empty and can be compared
    ''' against these lists.
    ''' </summary>
    Dim combination As List(Of Keys) = New List(Of Keys)({Keys.NumPad0, Keys.NumPad4})
    Dim combination2 As List(Of Keys) = New List(Of Keys)({Keys.NumPad0, Keys.Divide})
    Dim combination3 As List(Of Keys) = New List(Of Keys)({Keys.NumPad0, Keys.Back})
    Dim currentKeys As List(Of Keys) = New List(Of Keys)
    Private KeyNulPressed As Boolean = False
    ''' <summary>
    ''' With VK_NUMLOCK (144), the low-order bit of the returned value gives the NumLock toggle
    ''' state.
    ''' </summary>
    Public Declare Function GetKeyState Lib "user32" (ByVal ByValnVirtKey As Integer) As Short
    Public Const VK_NUMLOCK As Integer = 144
    ''' <summary>
    ''' Passing KEYEVENTF_KEYUP to keybd_event sends a key release. Without it, keybd_event sends a
    ''' key press.
    ''' </summary>
    Private Const KEYEVENTF_KEYUP As Integer = 2
    Private Declare Sub keybd_event Lib "user32" (ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Integer, ByVal dwExtraInfo As IntPtr)
    Dim KEY As Byte = 0
    Dim FromKeys As Boolean = False
    Dim nLockUsed As Boolean = False
    ''' <summary>
    ''' Constants declared without As take their type from the literal, here Integer.
    ''' </summary>
    Const VolUp = 655360
    Const VolDn = 589824
    Const MsgNo = 793
    ''' <summary>
    ''' Index range 0 to 300, matching the score arrays below.
    ''' </summary>
    Friend SPBenter(300) As Boolean
    Friend Declare Function HideCaret Lib "user32" (ByVal hwnd As Int32) As Int32
    Private cur As Cursor
    Dim WedStarted As Boolean = False
    Dim Nmloc As Boolean = False
    Dim KeyContr As Boolean = False
    Dim BackCtr As Boolean = False
    Dim UDContr As Boolean = False
    Dim FirstOPen As Boolean = False
    Dim AEnter As Boolean = False
    Dim BEnter As Boolean = False
    Friend WedstrijdbladEnabled As Boolean = True
    ''' <summary>
    ''' These are read once from the primary screen when the form is created. A later resolution
    ''' change or another monitor is not reflected.
    ''' </summary>
    Friend ResH As Integer = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width
    Friend ResV As Integer = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height
    ''' <summary>
    ''' Scales against a 1600 by 900 base. On a 1920 by 1080 screen, Verhh and Verhv are both 1.2.
    ''' </summary>
    Friend Verhh As Decimal = ResH / 1600
    Friend Verhv As Decimal = ResV / 900
    ''' <summary>
    ''' Using the 1.2 ratio, 72 × 1.2 = 86.4, which Math.Floor lowers to 86.
    ''' </summary>
    Dim FS As Integer = Math.Floor(72 * Verhh)
    Dim FSV As Integer = Math.Floor(72 * Verhv)
    ''' <summary>
    ''' ResH / 2 is a Double, and assigning it to Integer uses banker's rounding. A width of 1365
    ''' gives 682.5, which becomes 682.
    ''' </summary>
    Friend Midden As Integer = ResH / 2
    ''' <summary>
    ''' Each array has 301 slots, indexes 0 to 300, and starts all zeros.
    ''' </summary>
    Friend PuntenA(300) As Integer
    Friend PuntenB(300) As Integer
    Friend PuntenSA(300) As Integer
    Friend PuntenSB(300) As Integer
    Friend SpelerAUit As Boolean = False
    Friend SpelerBUit As Boolean = False
    Friend blok As Boolean = False
    Friend UpDown As Boolean = False

    ''' <summary>
    ''' Passing a window handle suspends drawing of that window, and passing IntPtr.Zero resumes it.
    ''' Only one window can be locked at a time.
    ''' </summary>
    Declare Function LockWindowUpdate Lib "user32" Alias "LockWindowUpdate" (ByVal hWnd As IntPtr) As Boolean
    ''' <summary>
    ''' The "A" alias binds the ANSI version, so both strings are marshalled as ANSI. Nothing for
    ''' either argument acts as a wildcard.
    ''' </summary>
    Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As IntPtr
    Declare Function SetWindowPos Lib "user32" Alias "SetWindowPos" (ByVal hwnd As IntPtr, ByVal hWndInsertAfter As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer

    ''' <summary>
    ''' This binds the same user32 entry point as mouse_event above, but declares it as a Function
    ''' returning Integer.
    ''' </summary>
    Declare Function MouseDoClick Lib "user32.dll" Alias "mouse_event" (ByVal flag As Integer, ByVal x As Integer, ByVal y As Integer, ByVal button As Integer, ByVal extra As IntPtr) As Integer
    Declare Function SendMessageW Lib "user32" (ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    ''' <summary>
    ''' The most significant bit of the result is set when the key is down at the moment of the
    ''' call, regardless of the message queue.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("user32.dll")>
    Private Shared Function GetAsyncKeyState(ByVal vKey As System.Windows.Forms.Keys) As Short
    End Function
End Class
