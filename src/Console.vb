' Declares the designer-managed half of a Windows Forms console window, together with the state
' its other code shares. The constructor calls InitializeComponent, and Dispose releases the
' component container before the base form cleans up. Friend WithEvents fields hold the form's
' timers, picture-box buttons, grid, image lists, audio and video controls, background workers and
' a socket server. The remaining fields keep connection settings, window position and docking
' flags, analog-clock bitmaps with a 376 by 376 drawing buffer, status arrays and flags. Named
' integer constants supply the codes and indexes that the rest of the class uses.
Imports System.Math
Imports System.Threading.Thread
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Console
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Field initializers in VB run before this constructor body, so the bitmaps, the drawing
    ''' buffer and the saved location already exist when InitializeComponent is called.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose call (disposing True) and only if
        ' it was created, so a finalizer pass never touches other managed objects.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the form's own window resources are released even
        ' when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers bound with Handles clauses follow whatever instance is assigned to
    ''' each field. Friend access makes these controls reachable from other code in the same
    ''' assembly.
    ''' </summary>
    Friend WithEvents SecondTimer As System.Windows.Forms.Timer
    Friend WithEvents IconButton4 As System.Windows.Forms.PictureBox
    Friend WithEvents IconButton3 As System.Windows.Forms.PictureBox
    Friend WithEvents IconButton2 As System.Windows.Forms.PictureBox
    Friend WithEvents IconButton1 As System.Windows.Forms.PictureBox
    Friend WithEvents IconList As System.Windows.Forms.ImageList
    Friend WithEvents DisplayGrid As System.Windows.Forms.DataGridView
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents KeyRepeatTimer As System.Windows.Forms.Timer
    Friend WithEvents GridText As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Wallpaper As System.Windows.Forms.PictureBox
    Friend WithEvents CallerButton As System.Windows.Forms.PictureBox
    Friend WithEvents WachtrijTimer As System.Windows.Forms.Timer
    Friend WithEvents CallToneTimer As System.Windows.Forms.Timer
    Friend WithEvents AudioPlayer As AxWAV_Player_Recorder.AxcWave
    Friend WithEvents WarningButton As System.Windows.Forms.PictureBox
    Friend WithEvents NetworkButton As System.Windows.Forms.PictureBox
    Friend WithEvents TestConnections As System.ComponentModel.BackgroundWorker
    Friend WithEvents ConnCheckTimer As System.Windows.Forms.Timer
    Friend WithEvents AxisScreen As AxAXISMEDIACONTROLLib.AxAxisMediaControl
    Friend WithEvents ResetTalkTimer As System.Windows.Forms.Timer
    Friend WithEvents SplashTimer As System.Windows.Forms.Timer
    Friend WithEvents KlokTimer As System.Windows.Forms.Timer
    Friend WithEvents AlarmButton As System.Windows.Forms.PictureBox
    Friend WithEvents AlarmToneTimer As System.Windows.Forms.Timer
    Friend WithEvents NoConnAnimation As System.Windows.Forms.PictureBox
    Friend WithEvents NoConGifTimer As System.Windows.Forms.Timer
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents BackgroundNoConAnimation As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundLogSave As System.ComponentModel.BackgroundWorker
    Friend WithEvents PrivateButton As System.Windows.Forms.PictureBox
    Friend WithEvents DefaultAudioTimer As System.Windows.Forms.Timer
    Friend WithEvents BlokkeerButton1Timer As System.Windows.Forms.Timer
    Friend WithEvents Server1 As Dart.Sockets.Server

    '====================================================================================================================================================
    'Global accessable Variables:

    Public Recievebuffer As String = ""
    Dim LogFileName As String
    Private VControl2X As VCProX.IvcproVolumeControl2X
    Private playIndex As Short
    Private recIndex As Short
    Dim isInitializing As Boolean = False
    ''' <summary>
    ''' These read Location while fields are being initialized, before InitializeComponent runs, so
    ''' they hold the form's starting position until something reassigns them.
    ''' </summary>
    Dim FormX As Integer = Location.X
    Dim FormY As Integer = Location.Y
    Private newPoint As Point = New Point()
    Dim Xmove As Integer
    Dim Ymove As Integer
    Public DockLeft As Boolean = False
    Public DockRight As Boolean = False
    Dim KeyRepeat As Integer
    Dim CurIP As String
    Dim CurUDP As Integer
    Dim CurTCP As Integer
    Dim CurPostAdress As Integer
    Public BlinkOn As Boolean = False
    Public FirstConnect As Boolean = False
    Public Talk As Boolean = False
    Public NewPicture As Boolean = False

    ''' <summary>
    ''' Each clock part is copied once from its embedded resource into its own Bitmap, so every form
    ''' instance keeps private images that it can draw and rotate.
    ''' </summary>
    Public MinuteP As New Bitmap(My.Resources.Minute)
    Public SecondP As New Bitmap(My.Resources.Second)
    Public HourP As New Bitmap(My.Resources.Hour)
    Public CenterP As New Bitmap(My.Resources.Center)
    ''' <summary>
    ''' Graph draws into TMPIMG, so anything rendered through it stays in this fixed 376 by 376
    ''' pixel buffer until the buffer is shown or copied.
    ''' </summary>
    Public TMPIMG As New Bitmap(376, 376)
    Public Graph As Graphics = Graphics.FromImage(TMPIMG)
    Public ScreenSaverActive As Boolean = False

    ' -----------------------------------------------------------------------------------------------------------------------------------
    ' ASYNC calls Voor KEY REPEATS (KeySingleStep Timer Vervanger):
    ' -----------------------------------------------------------------------------------------------------------------------------------

    'SPECIAL NOTE!!!!! If we do implement PS/2 keys for this console we will have to add Shift Button 
    '                  support.

    Dim LockBusy As Boolean = False

    ' -----------------------------------------------------------------------------------------------------------------------------------
    ' INTERFACE Adresses !!! (BELANGRIK LYS DIE IS ONS STANDAARD MAPPINGS)
    ' -----------------------------------------------------------------------------------------------------------------------------------

    Private Const AanmeldenPC As Integer = 255
    ''' <summary>
    ''' These interface codes count down from 255 and each has a distinct value, so a received code
    ''' selects exactly one case.
    ''' </summary>
    Private Const AfmeldenPC As Integer = 254
    Private Const StatusIntercom As Integer = 253
    Private Const StatusInput As Integer = 252
    Private Const DataLine As Integer = 251
    Private Const RegelIndex As Integer = 250
    Private Const PCInfo As Integer = 249
    Private Const CheckPCConnect As Integer = 247
    Private Const ServerDown As Integer = 246
    Private Const SetRelay As Integer = 245
    Private Const RemoveCallerInList As Integer = 244
    Private Const LicenseData As Integer = 243
    Private Const UserData As Integer = 242
    Private Const IOData As Integer = 241
    Private Const CamData As Integer = 240
    Private Const CamIndex As Integer = 239
    Private Const CamLine As Integer = 238
    Private Const IODataIndex As Integer = 237
    '--- 235 / 236
    Private Const IORelaySet As Integer = 236
    Private Const IORelayMasker As Integer = 235
    '---
    Private Const PCBezet As Integer = 234

    ''' <summary>
    ''' Post1 to Post16 mostly step by 19, for example Post2 = 9 + 19 = 28 and Post3 = 28 + 19 = 47,
    ''' ending at Post16 = 294.
    ''' </summary>
    Private Const Post1 As Integer = 9
    Private Const Post2 As Integer = 28
    Private Const Post3 As Integer = 47
    Private Const Post4 As Integer = 66
    Private Const Post5 As Integer = 85
    Private Const Post6 As Integer = 104
    Private Const Post7 As Integer = 12
    Private Const Post8 As Integer = 142
    Private Const Post9 As Integer = 161
    Private Const Post10 As Integer = 180
    Private Const Post11 As Integer = 199
    Private Const Post12 As Integer = 218
    Private Const Post13 As Integer = 237
    Private Const Post14 As Integer = 256
    Private Const Post15 As Integer = 275
    Private Const Post16 As Integer = 294

    ''' <summary>
    ''' Active through CamNaam run consecutively from 1 to 8, so they work as ordered position
    ''' indexes rather than as flags.
    ''' </summary>
    Private Const Active As Integer = 1
    Private Const PC1 As Integer = 2
    Private Const PC2 As Integer = 3
    Private Const PC3 As Integer = 4
    Private Const CFwdPos As Integer = 5
    Private Const StartTijd As Integer = 6
    Private Const Eindtijd As Integer = 7
    Private Const CamNaam As Integer = 8

    ''' <summary>
    ''' This is a fixed index that sits beside the position constants.
    ''' </summary>
    Private Const InterfaceWebPort As Integer = 18

    ''' <summary>
    ''' ConnectTimeout is Public, so other code reads this single shared value instead of repeating
    ''' the number.
    ''' </summary>
    Public Const ConnectTimeout As Integer = 1000
    
    '--- GLOBAL CONTROL BOOLEANS ------------:
    Public TempIOActive(250, 2) As Boolean

    ''' <summary>
    ''' These key-down flags start False, so no key counts as held until the code sets them.
    ''' </summary>
    Dim MDownKey As Boolean = False
    Dim DDownKey As Boolean = False
    Public NoPLay As Boolean = False
    ''' <summary>
    ''' With 250 and 16 as upper bounds, this holds 251 rows and 17 columns (0 to 16), as many
    ''' rows as TempIOActive.
    ''' </summary>
    Public IntStatChange(250, 16) As Boolean
    ''' <summary>
    ''' This flag starts False, so the first comparison against the remembered state of IconButton4
    ''' treats it as off.
    ''' </summary>
    Public LastIconButton4 As Boolean = False
    ''' <summary>
    ''' SubActive and ForceQuit are private flags that start False and can change only through this
    ''' class's own code.
    ''' </summary>
    Private SubActive As Boolean = False
    Private ForceQuit As Boolean = False

End Class
