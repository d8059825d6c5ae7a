' Holds the per-instance state of the Dialog18 form: paired home and away player arrays, point and
' check tables, many Boolean flags, and the paths and texts used to download match data. Field
' initializers run when the form is constructed, before InitializeComponent, and two of them read
' settings from the default instances of Form2 and Form4 at that moment. Two user32 functions are
' declared for window redrawing and cursor placement, and Dispose releases the designer's
' component container before the base form.
Imports System.Threading
Imports Microsoft.VisualBasic.Devices
Imports System.Security
Imports Scripting
Imports System.Printing
Imports System.Drawing.Drawing2D
Imports System.Management
Imports System.Net.Mail
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports VB = Microsoft.VisualBasic
Imports WinSCP
Imports Newtonsoft
Imports Newtonsoft.Json
Imports NAudio
Imports NAudio.Mixer
Imports NAudio.Wave
Imports NAudio.CoreAudioApi

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Dialog18
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend PloegDataOkay As Boolean = False
    ''' <summary>
    ''' A VB bound of 7 gives eight slots, indices 0 through 7; each Thuis/Uit array is paired with
    ''' one of the same size, so a player index is valid in both.
    ''' </summary>
    Private OldThuisPloegSpelers(7) As String
    Private OldUitPloegSpelers(7) As String
    ''' <summary>
    ''' These score arrays are Byte, so they hold only 0 to 255, unlike the Integer TSPA and TSPB
    ''' arrays below.
    ''' </summary>
    Private OldThuisPloegSpelersTSP(7) As Byte
    Private OldUitPloegSpelersTSP(7) As Byte
    Private OldThuisPloegSpelersID(7) As String
    Private OldUitPloegSpelersID(7) As String
    Private OldThuisspelersOrgTSP(7) As Byte
    Private OldUitspelersOrgTSP(7) As Byte
    Private NewWedstrijdID As Integer = 0
    Private FromClick As Boolean = False
    Private MouseEnterBlock As Boolean = False
    Private NotGoRight As Boolean = False
    Private NoRemoveR As Boolean = False
    Private DoNothing As Boolean = False
    Private DoSomething As Boolean = False
    Private OutOfBezoekers As Boolean = False
    Private OutOfThuisploeg As Boolean = False
    ''' <summary>
    ''' This is the only flag here that starts True, so key blocking is on from construction.
    ''' </summary>
    Private BlockKeys As Boolean = True
    Private ListColor As Color = Color.LightBlue
    Private SelectColor As Color = Color.Blue
    Private VolgordeClicked As Boolean = False
    Private VolgordePressed As Boolean = False
    ''' <summary>
    ''' This is RGB 255, 50, 50, a red shade.
    ''' </summary>
    Private NColor As Color = Color.FromArgb(255, 50, 50)
    Private LeftList As Boolean = False
    Private LeftOrderOkay As Boolean = False
    Private RightOrderOkay As Boolean = False
    Private lastListLeft As Boolean = False
    Private LastPosition As Byte = 0
    Private Labelstring As String = ""
    Friend PloegNaamchanged As Boolean = False
    Private HerhaalBeginDownload As Boolean = False
    Private HehaaldeDownload As Boolean = False
    Private DownloadLabelText As String = "Internetverbinding maken . . ."
    Private DownloadLabelText2 As String = "Wedstrijdgegevens downloaden . . ."
    Private DownloadTime As Boolean = False
    Private Ready As Boolean = False
    Private NieuwOphalen As Boolean = False
    Private OpstartGegevens As Boolean = True
    Private GegevensBijOpstart As Boolean = False
    Private GecorigeerdePuntenT(7) As Integer
    Private GecorigeerdePuntenB(7) As Integer
    ''' <summary>
    ''' A bound of 1 gives two entries, indices 0 and 1.
    ''' </summary>
    Friend ReeksLetters(1) As String
    Friend AantalReeksen As Byte = 0
    Private BlockClick As Boolean = False
    Private Opgehaald As Boolean = False
    Private WrongPoints As Boolean = False
    ''' <summary>
    ''' Bound 4 gives five entries, while MinTSPT and MinTSPB below have six.
    ''' </summary>
    Private CheckTSPT(4) As Byte
    Private CheckTSPB(4) As Byte
    Private CheckNTSPT(4) As Byte
    Private CheckNTSPB(4) As Byte
    Private CheckOrgTSPT(7) As Integer
    Private CheckOrgTSPb(7) As Integer
    Private FindCompetition As Boolean = False
    Private FindToday As Boolean = False
    Private Ndate As Date
    Private MessagePloeg As String = ""
    ''' <summary>
    ''' A separate Scripting FileSystemObject is created for each dialog instance.
    ''' </summary>
    Private fso As New FileSystemObject
    Private DataFromServerOkay As Boolean = False
    Private MinimumP As String = ""
    Private SLT(7) As Boolean
    Private SLB(7) As Boolean
    Friend EditedTSP As Integer = 0
    Private TotKVA As Integer = 0
    Private TotKVAB As Integer = 0
    Private Comp As String = ""
    Private KVAPNTT(4) As Integer
    Private KVAPNTB(4) As Integer
    Private MinTSPT(5) As Integer
    Private MinTSPB(5) As Integer
    Private CW As Integer = 0
    Private pt(7) As Byte
    Private pb(7) As Byte
    Private SelT As Byte = 0
    Private SelB As Byte = 0
    Private NumbersSet As Boolean = False
    Private NumbersSetB As Boolean = False
    ''' <summary>
    ''' The path is joined with no separator added, so Form2.UserMap must end in a path separator;
    ''' touching My.Forms.Form2 here creates its default instance if none exists yet.
    ''' </summary>
    Private KapEmailfile As String = My.Forms.Form2.UserMap & "Settings\Email.dat"
    Private TPloegOkay As Boolean = False
    Private BPloegOkay As Boolean = False
    ''' <summary>
    ''' The server address is read once, when this dialog is constructed, so later changes to
    ''' Form4.ZALDERENServer do not reach an open dialog. "/out/" is appended as is, so a trailing
    ''' slash in the setting gives a double slash.
    ''' </summary>
    Private DownloadServer As String = My.Forms.Form4.ZALDERENServer & "/out/"
    ''' <summary>
    ''' Unlike DownloadServer, this location is fixed in code and not read from settings.
    ''' </summary>
    Private ReserveDownloadServer As String = "ftp://scoreuser@files.example/"
    Friend Kalender As String = ""
    Friend PloegData As String = ""
    Private TempDownload As String = ""
    Private DownloadOkay As Boolean = False
    Private PloegA(7) As String
    Private PloegB(7) As String
    Private TSPA(7) As Integer
    Private TSPB(7) As Integer
    Private ThuisSpelerID(7) As String
    Private UitspelerID(7) As String
    Private Lokaal As String = ""
    Private Week As String = ""
    Private Datum As String = ""

    ''' <summary>
    ''' Passing a window handle suspends drawing of that window, and IntPtr.Zero lifts the lock;
    ''' Windows allows only one locked window at a time.
    ''' </summary>
    Public Declare Ansi Function LockWindowUpdate Lib "user32" (ByVal hWnd As IntPtr) As Boolean
    ''' <summary>
    ''' Moves the mouse pointer to absolute screen coordinates and returns nonzero on success.
    ''' </summary>
    Private Declare Ansi Function SetCursorPos Lib "user32" (ByVal X As Integer, ByVal Y As Integer) As Integer

    ''' <summary>
    ''' The field initializers above have already run when this body starts, so the designer
    ''' controls are built after Form2 and Form4 were read.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form's cleanup run even if disposing the components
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
