' Holds program-wide state shared by every form and module: limits, user data, message queues,
' per-location buffers, status flags and a TCP client. Everything is Public and lives for the
' whole run, so any code can read or change it at any time. For example, StartUpFlag tells the
' cell handler in UserPolicies to ignore grid changes made by code.
Imports System.Net.Sockets
Module Variabelen
    Public StartUpFlag As Boolean
    ''' <summary>
    ''' Fields declared without As, such as this one, are typed Object and hold a boxed Integer.
    ''' </summary>
    Public StatusReset = 90
    Public SetSubpostCount = 16
    Public MaxLocaties = 10
    Public MaxUsers = 5, MaxPC = 1
    Public PCStatusChange As Boolean
    Public LocLimiet = 250
    Public LogLimit = 10
    Public CurrentUser As String
    Public DiscardCall = 300
    Public Choosemode As String = ""
    ''' <summary>
    ''' VB array bounds are upper indexes, so this holds 8193 bytes, and the 250 dimensions below
    ''' give slots 0 to 250.
    ''' </summary>
    Public Test(8192) As Byte
    ''' <summary>
    ''' These non-generic queues store Object items, so readers must cast what they dequeue.
    ''' </summary>
    Public ByteQueue As New Queue
    Public StringQueue As New Queue
    Public MessageQueue As New Queue
    Public WachtrijBuffer(250, 15) As Object
    Public LocatieBuffer(250, 400) As String
    Public LocIndex(250) As String
    Public IOIndex(250) As String
    Public LocatieStatus(250, 50) As Boolean
    Public StatusTimer(250) As Integer
    Public StatusIOTimer(250) As Integer
    Public StatusBusy(250, 16) As Boolean
    Public IOkaartBuffer(250, 16, 20) As String
    Public UserArray(3, 100) As String
    Public CurrentLicense As Object
    Public CurrentUserFullName As String
    Public LicentieSleutel As String
    Public ConfigRequestAproved As Boolean = False
    Public ConfigRequestFlag As Boolean = False
    Public BeginLocChange(20) As String
    Public BeginPCChange(3) As String
    Public ResetServer As Boolean = False
    Public Stringaddlog As New Queue
    ''' <summary>
    ''' When True, UserPolicies.SaveTabel returns without writing its file.
    ''' </summary>
    Public DemoMode As Boolean
    Public LicentieCode As String
    Public CurrentConfigUser As String
    Public AddLogQueue As New Queue
    Public SpeedButtons(4000) As Bitmap
    Public SpeedButText(4000) As String
    Public SPintercom(4000, 1) As Integer
    Public SPConnBuffer(10) As String
    Public LastUser As Object
    Public BoodSchap As String
    Public ShowCamBig As Boolean = False
    Public ClientGroeps(8, 30) As String
    Public GroupActive As Boolean = False
    Public PrivateActive As Boolean = False
    Public SPClientButtons(30) As Bitmap
    Public SpClientButText(30) As String
    Public SPClientLoc(30) As Integer
    Public SPClientChoice As Boolean = False
    Public TekstBuffer As String
    Public ServerBusy As Integer
    Public WachtrijPointer As Integer
    Public ConnFlag As Boolean
    Public ClientvsClientConnected As Boolean = False
    Public ClientvsClientdata(4) As String
    Public DefaultVolume As Integer
    Public WarningFlag As Boolean
    Public NetworkFlag As Boolean
    Public WarningLed As Boolean
    Public NetworkLed As Boolean
    Public AlarmLed As Boolean
    Public CurConIP As String
    Public CurConPort As Integer
    Public CurConPost As Integer
    Public CurDisconIP As String
    Public CurDisconPort As String
    Public CurDisconPost As String
    Public CurDayDate As Date
    Public FromprintDate As Date
    Public ToprintDate As Date
    Public USB_C As Boolean, USBC As Boolean = False, CTSChange As Boolean
    Public USB_M As Boolean, USBM As Boolean = False, DSRChange As Boolean
    Public MC_KeysDelay As Integer
    Public DoorLockActive As Boolean
    Public ServerStatus As Integer
    Public PostErrorTabel As String
    Public TempErrorTabel As String
    Public MaxIO As Integer
    Public PCAudPrtLow As Byte
    Public PCAudPrtHigh As Byte
    Public Duplex As Boolean
    Public DownKey4 As Boolean
    Public BeginCamChange As String
    Public RelaySendAck As Boolean
    ''' <summary>
    ''' SaveTabel appends the file name directly, so this path must end with a separator.
    ''' </summary>
    Public DataDir As String
    Public SpeedButtonLocked As Boolean
    Public PinLock As Boolean
    ''' <summary>
    ''' Created once when the module initializes, and not connected until code calls Connect on it.
    ''' </summary>
    Public IPAMClient As New Net.Sockets.TcpClient
End Module
