' Declares the state and the controls of a Windows Forms form, together with its construction and
' disposal. Only New and Dispose have bodies here: New builds the controls through
' InitializeComponent, and Dispose releases the component container before the base form. The
' other members are fields shared by every part of this partial class, and the Friend ones can
' also be reached from other classes in the assembly.
Imports Newtonsoft.Json
Imports System.ComponentModel
Imports System.Security.Cryptography
Imports System.Net.Mail
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.FileIO
Imports Scripting

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passing a window handle suspends painting of that window until the call is repeated with
    ''' IntPtr.Zero, so each lock needs a matching unlock.
    ''' </summary>
    Public Declare Function LockWindowUpdate Lib "user32" (ByVal hWnd As IntPtr) As Boolean

    Dim PrintEnkel As Boolean = False
    Dim UitgaandeJson As String = ""
    ''' <summary>
    ''' Each array declared with (4) has five elements, indices 0 through 4.
    ''' </summary>
    Dim TotTijdT(4) As Integer
    Dim TotTijdB(4) As Integer
    Dim WinT(4) As Boolean
    Dim WinB(4) As Boolean
    Dim GemTijdT(4) As Integer
    Dim GemTijdB(4) As Integer
    Dim Melding(4) As String
    Dim ButtonBlock As Boolean = False
    ''' <summary>
    ''' The COM file-system object is created with each form instance, so the Scripting runtime must
    ''' be registered on the machine.
    ''' </summary>
    Dim fso As New Scripting.FileSystemObject
    Dim KapEmail As String = ""
    ''' <summary>
    ''' Byte holds 0 to 255, and with VB's default checked arithmetic an increment past 255 raises
    ''' OverflowException.
    ''' </summary>
    Dim NumberOfPrinterJobs As Byte = 0
    Dim IsPrinting As Boolean = False
    Dim PrintUseColor As Boolean = False
    Dim pb As New PictureBox
    Dim PoortNr As Int16 = 0
    Dim SSLon As Boolean = False

    Dim WWoord As String = ""
    ''' <summary>
    ''' Friend members such as this one can be read or assigned from other classes in the assembly,
    ''' not only from this form.
    ''' </summary>
    Friend Drinf As String = ""
    Dim ChangeButton As Byte = 0
    Dim T1Tick As Byte = 0
    Dim t2tick As Byte = 0
    Dim SamenvattingsBlad As String
    Dim bColor As Color
    Dim Afdrukpagina As String = ""
    Dim LScape As Boolean = False
    Dim Doc1Print As Boolean = False
    Dim SMTPServer As String = ""
    Dim Afzender As String = ""
    ''' <summary>
    ''' Both arrays have ten slots, indices 0 through 9.
    ''' </summary>
    Dim Email(9) As String
    Dim VerzondenNaar(9) As String
    Dim B5Blocked As Boolean = False
    Dim EmailFault As Boolean = False
    Dim PrintWithSettings As Boolean = False
    Dim Bfont As System.Drawing.Font
    Dim FontSmal As System.Drawing.Font
    Dim FontEXTSmal As System.Drawing.Font
    ''' <summary>
    ''' As a Byte, the font size is limited to whole values from 0 to 255.
    ''' </summary>
    Dim fs As Byte                  'fontsize
    Dim UitslagOpSite As Boolean = False
    Dim IsForfait As Boolean = False

    'Var voor de nieuwe structuur
    Friend JSonFileUit As String = ""
    Dim JsonfileName As String = ""

    ''' <summary>
    ''' These three Friend fields let other classes in the assembly read or replace the connection
    ''' settings.
    ''' </summary>
    Friend ZALDERENServer As String = "ftp://ftp.league-results.example"
    Friend UN As String = "<ftp-user>"
    Friend PW As String = "<ftp-password>"


    Dim ZALDERENUploadSite As String = ""
    Dim ADLadres As String = "uitslagen@league-results.example"
    Dim ServerBeschikbaar As Boolean = False
    Dim TestFile As String = "ftp://ftp.league-results.example/out/Minimum_TSP.json"
    Dim hours As Long
    Dim minutes As Long
    Dim seconden As Long

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' With WithEvents, Handles clauses attach to whichever control a field currently holds, and
    ''' assigning a new control moves those handlers to it.
    ''' </summary>
    Friend WithEvents Pnt2A As Label
    Friend WithEvents HR2A As Label
    Friend WithEvents TSP2T As Label
    Friend WithEvents NaamSp2T As Label
    Friend WithEvents LCijfer1B As Label
    Friend WithEvents ExPnt1B As Label
    Friend WithEvents Pnt1B As Label
    Friend WithEvents HR1B As Label
    Friend WithEvents TSP1B As Label
    Friend WithEvents NaamSp1B As Label
    Friend WithEvents LCijfer1T As Label
    Friend WithEvents ExPnt1A As Label
    Friend WithEvents Pnt1A As Label
    Friend WithEvents HR1A As Label
    Friend WithEvents TSP1T As Label
    Friend WithEvents NaamSp1T As Label
    Friend WithEvents LExPuntenB As Label
    Friend WithEvents LPuntenB As Label
    Friend WithEvents LHRB As Label
    Friend WithEvents LTSPB As Label
    Friend WithEvents LNaamB As Label
    Friend WithEvents LExPuntenT As Label
    Friend WithEvents LPuntenT As Label
    Friend WithEvents LHRT As Label
    Friend WithEvents LTSPT As Label
    Friend WithEvents LNaamT As Label
    Friend WithEvents Bezoekploeg As Label
    Friend WithEvents Thuisploeg As Label
    Friend WithEvents Afdeling As Label
    Friend WithEvents Week As Label
    Friend WithEvents Datum As Label
    Friend WithEvents Lokaal As Label
    Friend WithEvents Samenvating As Label
    Friend WithEvents WitOnder As Label
    Friend WithEvents Zwart2 As Label
    Friend WithEvents Zwart3 As Label
    Friend WithEvents Wit As Label
    Friend WithEvents Zwart As Label
    Friend WithEvents PrintTimer As Timer
    Friend WithEvents PrintDialog1 As PrintDialog
    Friend WithEvents EmailConfigButton As Button
    Friend WithEvents Ontvangers As Label
    Friend WithEvents EmailAdressen As RichTextBox
    Friend WithEvents Button5 As Button
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents PrintColor As Label
    Friend WithEvents Knippertimer As Timer
    Friend WithEvents PrintDubbel As Label

    ''' <summary>
    ''' InitializeComponent must run first, because until it does every WithEvents control field is
    ''' Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even when disposing the
        ' components throws.
        Try
            ' When called from the finalizer, disposing is False and managed components are left
            ' alone, and AndAlso skips the call when no container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
