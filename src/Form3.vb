' Declares one part of a Windows Forms window, Form3: a constructor, the standard dispose logic,
' and the fields the rest of the form uses. The fields include eight parallel groups of arrays and
' counters named 1A through 4B, arrays of Label slots, and printing, mail and saving state. It
' also imports user32 functions for reading and simulating keys, hiding the caret and locking
' window redraws.
Imports System.ComponentModel
Imports System.Convert

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent creates the designer's controls, so it must run before anything touches
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block lets the base form release its own resources even if disposing the
        ' component list throws.
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' left alone; components stays Nothing if no component was ever added.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Zwart2 As Label

    ''' <summary>
    ''' In VB the number is the upper bound, so each array holds 301 strings, indices 0 to 300.
    ''' </summary>
    Friend GemPunten1A(300), GemPunten1B(300), GemPunten2A(300), GemPunten2B(300), GemPunten3A(300), GemPunten3B(300), GemPunten4A(300), GemPunten4B(300) As String
    Friend Lnummer1 As Integer = 0, Lnummer2 As Integer = 0, Lnummer3 As Integer = 0, Lnummer4 As Integer = 0

    Private BlockActivation As Boolean = False

    Private pb1 As New PictureBox
    Private pb2 As New PictureBox

    Friend NoRepeatSendMail As Boolean = False
    Friend Afdruk1 As String = "", Afdruk2 As String = ""
    Private bColor As Color
    Private FontSmall, FontFull As Font
    Private UitSlag1 As String = "", UitSlag2 As String = ""
    Private BestandnaamVoorOpslaan As String = ""
    Private PrinterCheckTimeOut As Byte = 0
    Private PrinterStarted As Boolean = False
    Private T1Tick As Byte = 0
    Private PanelPos As Integer = 0
    Friend Panel2View As Boolean = False
    Friend BEHBILS1A, BEHBILS1B, BEHBILS2A, BEHBILS2B, BEHBILS3A, BEHBILS3B, BEHBILS4A, BEHBILS4B As Integer
    Friend BeurtenM1, BeurtenM2, BeurtenM3, BeurtenM4 As Byte
    Friend HReeks1A, HReeks1B, HReeks2A, HReeks2B, HReeks3A, HReeks3B, HReeks4A, HReeks4B As Byte
    Private TempDir As String = ""
    Private NotRead As Boolean = False
    Private TotPnt As Byte = 0
    ''' <summary>
    ''' Each holds 102 Bytes (indices 0 to 101), and each element is limited to 0–255.
    ''' </summary>
    Private W1A(101), W1B(101), W2A(101), W2B(101), W3A(101), W3B(101), W4A(101), W4B(101) As Byte
    ''' <summary>
    ''' All 101 slots per array start as Nothing until Label objects are assigned.
    ''' </summary>
    Private Beurten(100), EPunten(100), PntSpW1A(100), PntSpW1B(100), PntSpW2A(100), PntSpW2B(100), PntSpW3A(100), PntSpW3B(100), PntSpW4A(100), PntSpW4B(100) As Label
    Private TotPntSpW1A(100), TotPntSpW1B(100), TotPntSpW2A(100), TotPntSpW2B(100), TotPntSpW3A(100), TotPntSpW3B(100), TotPntSpW4A(100), TotPntSpW4B(100) As Label
    Private Lfont As Font
    ''' <summary>
    ''' The low bit of the returned Short gives the toggle state of keys such as VK_NUMLOCK.
    ''' </summary>
    Public Declare Function GetKeyState Lib "user32" (ByVal ByValnVirtKey As Integer) As Short
    Public Const VK_NUMLOCK As Integer = &H90
    ''' <summary>
    ''' Without this flag, keybd_event reports a key press instead of a release.
    ''' </summary>
    Private Const KEYEVENTF_KEYUP As Integer = &H2
    Private Declare Sub keybd_event Lib "user32" (ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Integer, ByVal dwExtraInfo As IntPtr)
    Friend Declare Function HideCaret Lib "user32" (ByVal hwnd As Int32) As Int32
    Public Declare Function LockWindowUpdate Lib "user32" (ByVal hWnd As IntPtr) As Boolean

    Private Ph As Integer = 0
    Private PT As Integer = 0
    Private SMTPServer As String = "", Afzender As String = ""
    Private Email(8) As String
    Private OpslaanOpDisk As Boolean = False
    Private Opgeslagen As Boolean = False
    ''' <summary>
    ''' Computed once per form instance, for example 1080 / 1920 = 0.5625.
    ''' </summary>
    Private verhb As Double = My.Computer.Screen.Bounds.Height / My.Computer.Screen.Bounds.Width


End Class
