' Runs the startup of the main console form. The Load handler finds the data directory from the
' registry and fills the Config form's COM port, network-address and audio-device lists. It then
' links the audio components, builds the user-policy list from the column names of the other
' grids, writes default buffer values and loads the saved configuration. Finally it signs the PC
' on at the main server and loops on the login dialog. SendPCSignOn builds the 20-byte sign-on
' packet from the selected local IP, and UserLogin returns True when a server reset needs a new
' registration, which sends the Load handler back to the sign-on step. The console stays disabled
' until UserLogin accepts a licence, and shared values such as StartUpFlag, DataDir and the Config
' form's controls carry state between the steps.
Imports AxVCProX 'Dit is belangrijk en moet van tevoren worden geladen vanwege een dubbele symboolnaam
Imports System.IO
Imports System.IO.Ports
Imports System.Runtime.InteropServices
Imports System.Net
Imports System.Net.Sockets
Imports System.Net.Mail
Imports System.Net.NetworkInformation
Imports System.Web
Imports Microsoft.Win32
Imports System.Security
Imports VCProX
Partial Friend Class Console
    Inherits System.Windows.Forms.Form

    ' Where the data directory is kept (DATADIR_CLIENT); Config.DestinationDir stores it here too.
    Friend Const RegistratieSleutel As String = "HKEY_CLASSES_ROOT\SOLTANOR\Registration"

    ''' <summary>
    ''' Runs once when the form loads and does all setup in a fixed order. The configuration is
    ''' loaded only after the grids are sized and their defaults are written, and the timer handler
    ''' is attached only after that load.
    ''' </summary>
    Private Sub Console_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim I, J, F, K, L, M, N, O, P, Q, R, S, T, U, W, X, V As Integer
        Dim TimerVar2, TimerVar1 As DateTime
        Dim CheckDataPath As String = ""
        ' Turns off the WinForms check that throws when a control is touched from a thread other
        ' than the one that created it.
        Form.CheckForIllegalCrossThreadCalls = False
        Dim winDir As String = System.Environment.SystemDirectory

        Config.VolumeControl.SetPlayVolume(vcPlayDest.vcPlayDestWave, 100)


        'Set Alarm level in Config screen on current level of system volume   ------------------------------------------------------
        DefaultVolume = Config.VolumeControl.GetPlayVolume(VCProX.vcPlayDest.vcPlayDestMaster)
        'Set Alarm level in Config screen on current level of system volume   ------------------------------------------------------

        AudioPlayer.Init("YOUR-AUDIOPLAYER-LICENSE-KEY")

        ' GetValue returns the default (Nothing) when the key or value does not exist.
        CheckDataPath = My.Computer.Registry.GetValue(RegistratieSleutel, "DATADIR_CLIENT", Nothing)

        ' In VB a string compared with Nothing is treated as empty, so both a missing value and an
        ' empty value take the Else branch and fall back to the application folder.
        If CheckDataPath <> Nothing Then
            If My.Computer.FileSystem.DirectoryExists(CheckDataPath) = True Then
                ' DataDir always ends with a backslash, whichever branch sets it, so other code
                ' can append file names directly.
                DataDir = CheckDataPath & "\"
            Else
                ' The stored directory no longer exists, so the user is told and the registry
                ' entry is pointed at the application folder. The registry value is stored without
                ' the trailing backslash.
                MessageBox(Me.Handle, "De data directory is beschadigd of verwijderd." & vbNewLine & "De applicatie map wordt ingesteld als data directory.", "Mededeling", 1)

                Try
                    My.Computer.Registry.SetValue(RegistratieSleutel, "DATADIR_CLIENT", My.Application.Info.DirectoryPath)
                Catch ex As Exception
                    ' A failed registry write is only reported. Startup continues with the
                    ' application folder as DataDir.
                    MsgBox(ex.Message)
                End Try

                DataDir = My.Application.Info.DirectoryPath & "\"
            End If
        Else
            DataDir = My.Application.Info.DirectoryPath & "\"
        End If

        J = 0
        ' The console stays disabled until UserLogin accepts a licence and re-enables it.
        Me.Enabled = False 'Voorkomen dat van te voren al op console gewerkt kan worden

        'Set current date in Config
        Config.Activate() 'This makes the form visible which is what we want because it is invisible at this point

        ' Gives a day-month-year text, for example 05-03-2024.
        Config.DateTxtLabel.Text = Format(Now, "dd-MM-yyyy")

        'Set current date in global variable
        CurDayDate = Now

        BusyScreen.Label1.Text = "Opstarten"
        ' BusyScreen is shown here and closed again once the configuration has been loaded.
        BusyScreen.Show()

        Config.CheckDaysNolimit.Checked = True
        Config.CheckDays1.Checked = False
        Config.CheckDays8.Checked = False
        Config.CheckDays30.Checked = False

        ' The log is opened before the first AddLog call below writes to it.
        Config.Openlog()

        Config.AddLog("Programma opgestart", "N.V.T.")

        SplashScreen.Show()
        ' The splash screen shows in parallel with the remaining setup steps.
        SplashTimer.Enabled = True ' SplashTimer_Tick closes the splash after 7 s

        'Set all label captions
        Config.ComRadio1.Enabled = False
        ' All eight port options start disabled, and the scan below enables only the ports that
        ' exist.
        Config.ComRadio2.Enabled = False
        Config.ComRadio3.Enabled = False
        Config.ComRadio4.Enabled = False
        Config.ComRadio5.Enabled = False
        Config.ComRadio6.Enabled = False
        Config.ComRadio7.Enabled = False
        Config.ComRadio8.Enabled = False

        'Determine how many Com poorts are in the system
        Dim COMPortNr As Integer

        ' The scan counts down from COM8 to COM1, so when several ports exist the lowest-numbered
        ' one is checked last. For example, with COM3 and COM5 present, ComRadio5 is checked first
        ' and ComRadio3 after it. Ports above COM8 are never considered.
        For COMPortNr = 8 To 1 Step -1
            ' Str puts a leading space before a positive number, so Trim is needed to build names
            ' such as "COM3".
            If My.Computer.Ports.SerialPortNames.Contains("COM" & Trim(Str(COMPortNr))) Then
                ' ComActive is enabled as soon as any of COM1 to COM8 exists.
                Config.ComActive.Enabled = True
                If COMPortNr = 1 Then
                    Config.ComRadio1.Enabled = True
                    Config.ComRadio1.Checked = True
                End If
                If COMPortNr = 2 Then
                    Config.ComRadio2.Enabled = True
                    Config.ComRadio2.Checked = True
                End If
                If COMPortNr = 3 Then
                    Config.ComRadio3.Enabled = True
                    Config.ComRadio3.Checked = True
                End If
                If COMPortNr = 4 Then
                    Config.ComRadio4.Enabled = True
                    Config.ComRadio4.Checked = True
                End If
                If COMPortNr = 5 Then
                    Config.ComRadio5.Enabled = True
                    Config.ComRadio5.Checked = True
                End If
                If COMPortNr = 6 Then
                    Config.ComRadio6.Enabled = True
                    Config.ComRadio6.Checked = True
                End If
                If COMPortNr = 7 Then
                    Config.ComRadio7.Enabled = True
                    Config.ComRadio7.Checked = True
                End If
                If COMPortNr = 8 Then
                    Config.ComRadio8.Enabled = True
                    Config.ComRadio8.Checked = True
                End If
            End If
        Next COMPortNr

        ' Locate the local computer by using GetHostName method. 
        Try
            Dim host As String = Dns.GetHostName()
            Dim ipEntry As IPHostEntry = Dns.GetHostEntry(host)

            Dim ip As IPAddress
            ' Only the addresses that IsIpValid accepts are offered in MyIPCombo.
            For Each ip In ipEntry.AddressList

                If Config.IsIpValid(ip.ToString) Then
                    Config.MyIPCombo.[Items].Add(ip.ToString())
                End If
            Next ip
            ' When no address passed the filter, selecting index 0 throws, and the catch then
            ' reports that no network adapter was found.
            Config.MyIPCombo.SelectedIndex = 0
        Catch es As Exception
            MessageBox(Me.Handle, "Er kan geen netwerk adapter gevonden worden." & vbNewLine & es.Message, "Foutmelding", 1)
        End Try

        'Check Input sound card for existance. If not make alarm message
        'And check output for existance
        Try
            ' When there are no input devices, setting SelectedIndex to 0 below throws. That skips
            ' everything else in this Try, including the output list and the SetLink wiring.
            For F = 0 To Config.waveIn.GetDeviceCount - 1
                Config.cbInDevice.Items.Add(Config.waveIn.GetDeviceName(F))
            Next

            Config.cbInDevice.SelectedIndex = 0

            For F = 0 To Config.waveOut.GetDeviceCount - 1
                Config.cbOutDevice.Items.Add(Config.waveOut.GetDeviceName(F))
            Next

            Config.cbOutDevice.SelectedIndex = 0

            ' StartUpFlag is raised only while the two selections are made, so the change handlers
            ' can tell that startup, not the user, made them.
            StartUpFlag = True
            Config.AudioRate.SelectedIndex = 3 'This will force reload of configuration
            Config.AudioCodec.SelectedIndex = 3 'This will force reload of configuration
            StartUpFlag = False

            Config.cbServerProto.SelectedIndex = 1
            Config.cbClientProto.SelectedIndex = 1

            Config.ipServer.StreamingMode = 1
            Config.ipClient.StreamingMode = 1

            Config.ipServer.IsFormatProvider = False

            ' Links the components into two chains: waveIn to codec1 to ipClient, and ipServer to
            ' codec2 to waveOut.
            SetLink(Config.waveIn.GetOcx(), Config.codec1.GetOcx())
            SetLink(Config.codec1.GetOcx(), Config.ipClient.GetOcx())

            SetLink(Config.ipServer.GetOcx(), Config.codec2.GetOcx())
            SetLink(Config.codec2.GetOcx(), Config.waveOut.GetOcx())

        Catch ex As Exception
            MsgBox("Er is een fout opgetreden bij het controleren en configureren van de geluidskaart" & vbNewLine & vbNewLine & ex.Message, , "Foutmelding")
        End Try


        ' Row counts are set again after the wallpaper step, and the UserGrid count is set there
        ' as well.
        Config.DataGrid.RowCount = MaxLocaties
        Config.PCConfig.RowCount = MaxPC
        Me.Text = "SOLTANOR Intercom"

        FillAddressCombo()

        ' Menuitems toekennen ------------------------------------------------------------------------------------------------------------------

        IconButton1.Image = My.Resources.ConfigIcon
        IconButton1.Tag = "ConfigIcon"

        IconButton2.Image = My.Resources.Logoff
        IconButton2.Tag = "Logoff"

        IconButton3.Image = My.Resources.SpButton
        IconButton3.Tag = "SpButton"

        IconButton4.Image = My.Resources.PhoneOffhookIcon
        IconButton4.Tag = "PhoneOffhookIcon"

        ' Menuitems toekennen ------------------------------------------------------------------------------------------------------------------

        ' De display grid gereed maken -------------------------------------------------------------------------------

        DisplayGrid.RowCount = 20

        ' De display grid gereed maken -------------------------------------------------------------------------------
        Choosemode = "Standard"

        PaintWallPaper()

        ' The timer stays off during setup and is enabled only after its handler is attached,
        ' following the configuration load.
        Config.DataTxtTimer.Enabled = False

        Config.Tcp1.Close()
        Server1.Close()
        Config.DataGrid.RowCount = MaxLocaties
        Config.PCConfig.RowCount = MaxPC
        Config.UserGrid.RowCount = MaxUsers

        'Change to false all PC active
        StartUpFlag = True

        ' Every PC row starts inactive with StatusNr "1". StartUpFlag stays True from here until
        ' after the configuration load.
        For P = 0 To Config.PCConfig.RowCount - 1
            ' Alle PC's deactiveren
            Config.PCConfig("PCActive", P).Value = False
            Config.PCConfig("StatusNr", P).Value = "1"
        Next P

        PCStatusChange = True

        ' DataChange runs on each location row while PCStatusChange is True.
        For K = 0 To Config.DataGrid.RowCount - 1
            Config.DataChange(K)
        Next K

        For L = 0 To Config.PCConfig.RowCount - 1
            Config.PCConfig("PCActive", L).Value = False
            Config.PCConfig("ModeSelect", L).Value = "SIMPLEX"
            Config.PCConfig("StatusNr", L).Value = "1"
        Next L

        'Hide columns not used
        For M = SetSubpostCount + 1 To 16
            Config.DataGrid.Columns("LocPost" & M.ToString).Visible = False
        Next M

        'Inactivate all locations in locationgrid
        'Enable all locations in policyscreen
        'Enable administrator to all users
        For N = 0 To Config.UserGrid.RowCount - 1

            ' Row 0 becomes an active Admin entry with Lic1, and every other user row gets Lic3.
            If N = 0 Then
                Config.UserGrid("UserActive", N).Value = True
                Config.UserGrid("FullName", N).Value = "Administrator"
                Config.UserGrid("UserName", N).Value = "Admin"
                Config.UserGrid("Password", N).Value = "123456"
                Config.UserGrid("Lic1", N).Value = True
            Else
                Config.UserGrid("Lic3", N).Value = True
            End If
        Next N

        ' The row count exactly fits what is written below. There are 19 fixed entries, and the
        ' loops write every column except the last of PCConfig, DataGrid and IOGrid, the last two
        ' of CamGrid, and the skipped indexes (1 in PCConfig, 6 to 8 in DataGrid, 5 in IOGrid).
        ' That leaves out 10 columns, and 19 - 10 gives the +9. Adding or removing a fixed entry
        ' means changing the 9.
        UserPolicies.PolicyGrid.RowCount = Config.PCConfig.ColumnCount + Config.DataGrid.ColumnCount + Config.UserGrid.ColumnCount + Config.IOGrid.ColumnCount + Config.CamGrid.ColumnCount + 9

        'MenustripSync
        UserPolicies.PolicyGrid("FunctionID", J).Value = "MenustripSync"
        ' The LightGray rows get only a colour here. The other rows keep the default style.
        UserPolicies.PolicyGrid("FunctionID", J).Style.BackColor = Color.LightGray
        UserPolicies.PolicyGrid("Active", J).Style.BackColor = Color.LightGray
        UserPolicies.PolicyGrid("Functie", J).Style.BackColor = Color.LightGray

        'InfoStripButton
        J = J + 1
        UserPolicies.PolicyGrid("FunctionID", J).Value = "InfoStripButton"
        UserPolicies.PolicyGrid("FunctionID", J).Style.BackColor = Color.LightGray
        UserPolicies.PolicyGrid("Active", J).Style.BackColor = Color.LightGray
        UserPolicies.PolicyGrid("Functie", J).Style.BackColor = Color.LightGray

        'LicenseStripButton
        J = J + 1
        UserPolicies.PolicyGrid("FunctionID", J).Value = "LicenseStripButton"
        UserPolicies.PolicyGrid("FunctionID", J).Style.BackColor = Color.LightGray
        UserPolicies.PolicyGrid("Active", J).Style.BackColor = Color.LightGray
        UserPolicies.PolicyGrid("Functie", J).Style.BackColor = Color.LightGray

        'UserGroups
        J = J + 1
        UserPolicies.PolicyGrid("FunctionID", J).Value = "UserGroups"
        UserPolicies.PolicyGrid("FunctionID", J).Style.BackColor = Color.LightGray
        UserPolicies.PolicyGrid("Active", J).Style.BackColor = Color.LightGray
        UserPolicies.PolicyGrid("Functie", J).Style.BackColor = Color.LightGray

        'DestinationDir
        J = J + 1
        UserPolicies.PolicyGrid("FunctionID", J).Value = "DestinationDir"
        UserPolicies.PolicyGrid("FunctionID", J).Style.BackColor = Color.LightGray
        UserPolicies.PolicyGrid("Active", J).Style.BackColor = Color.LightGray
        UserPolicies.PolicyGrid("Functie", J).Style.BackColor = Color.LightGray

        'ClientGroupButton
        J = J + 1
        UserPolicies.PolicyGrid("FunctionID", J).Value = "ClientGroupButton"
        UserPolicies.PolicyGrid("FunctionID", J).Style.BackColor = Color.LightGray
        UserPolicies.PolicyGrid("Active", J).Style.BackColor = Color.LightGray
        UserPolicies.PolicyGrid("Functie", J).Style.BackColor = Color.LightGray
        ' J now points at row 6, the first row after the six fixed entries.
        J = J + 1

        'PCConfig
        For Q = 0 To Config.PCConfig.ColumnCount - 2
            'Omit the ModeSelect
            If Q = 1 Then
            Else
                ' Each PCConfig column name except index 1 and the last column becomes a policy
                ' FunctionID.
                UserPolicies.PolicyGrid("FunctionID", J).Value = Config.PCConfig.Columns(Q).Name
                J = J + 1
            End If
        Next Q

        'Local screen buttons is accessible by policy
        UserPolicies.PolicyGrid("FunctionID", J).Value = "LocalSettings"
        J = J + 1

        'LocationGrid
        For R = 0 To Config.DataGrid.ColumnCount - 2

            'Omit the post 6 & 7 columns in Policy screen
            If R > 5 And R < 9 Then
            Else
                ' Columns 6, 7 and 8 are left out, because the test excludes indexes 6 to 8.
                UserPolicies.PolicyGrid("FunctionID", J).Value = Config.DataGrid.Columns(R).Name
                UserPolicies.PolicyGrid("FunctionID", J).Style.BackColor = Color.LightGray
                UserPolicies.PolicyGrid("Active", J).Style.BackColor = Color.LightGray
                UserPolicies.PolicyGrid("Functie", J).Style.BackColor = Color.LightGray
                J = J + 1
            End If
        Next R

        'IOGrid
        For S = 0 To Config.IOGrid.ColumnCount - 2

            'Omit the IOCard grid
            If S = 5 Then
            Else
                ' Column index 5 and the last IOGrid column are left out.
                UserPolicies.PolicyGrid("FunctionID", J).Value = Config.IOGrid.Columns(S).Name
                J = J + 1
            End If
        Next S

        'InputGroupBox
        UserPolicies.PolicyGrid("FunctionID", J).Value = "InputGroupBox"
        J = J + 1

        'OutputGroupBox
        UserPolicies.PolicyGrid("FunctionID", J).Value = "OutputGroupBox"
        J = J + 1

        'DataServerAbort
        UserPolicies.PolicyGrid("FunctionID", J).Value = "DataServerAbort"
        UserPolicies.PolicyGrid("FunctionID", J).Style.BackColor = Color.LightGray
        UserPolicies.PolicyGrid("Active", J).Style.BackColor = Color.LightGray
        UserPolicies.PolicyGrid("Functie", J).Style.BackColor = Color.LightGray

        'DataServerStart
        J = J + 1
        UserPolicies.PolicyGrid("FunctionID", J).Value = "DataServerStart"
        UserPolicies.PolicyGrid("FunctionID", J).Style.BackColor = Color.LightGray
        UserPolicies.PolicyGrid("Active", J).Style.BackColor = Color.LightGray
        UserPolicies.PolicyGrid("Functie", J).Style.BackColor = Color.LightGray

        'DataServerPort
        J = J + 1
        UserPolicies.PolicyGrid("FunctionID", J).Value = "DataServerPort"
        UserPolicies.PolicyGrid("FunctionID", J).Style.BackColor = Color.LightGray
        UserPolicies.PolicyGrid("Active", J).Style.BackColor = Color.LightGray
        UserPolicies.PolicyGrid("Functie", J).Style.BackColor = Color.LightGray

        'MainServerIP
        J = J + 1
        UserPolicies.PolicyGrid("FunctionID", J).Value = "MainServerIP"
        UserPolicies.PolicyGrid("FunctionID", J).Style.BackColor = Color.LightGray
        UserPolicies.PolicyGrid("Active", J).Style.BackColor = Color.LightGray
        UserPolicies.PolicyGrid("Functie", J).Style.BackColor = Color.LightGray

        'MainServerPort
        J = J + 1
        UserPolicies.PolicyGrid("FunctionID", J).Value = "MainServerPort"
        UserPolicies.PolicyGrid("FunctionID", J).Style.BackColor = Color.LightGray
        UserPolicies.PolicyGrid("Active", J).Style.BackColor = Color.LightGray
        UserPolicies.PolicyGrid("Functie", J).Style.BackColor = Color.LightGray

        'UserGrid
        J = J + 1
        ' Unlike the other grids, every UserGrid column is listed, including the last.
        For T = 0 To Config.UserGrid.ColumnCount - 1
            UserPolicies.PolicyGrid("FunctionID", J).Value = Config.UserGrid.Columns(T).Name
            J = J + 1
        Next T

        'CamGrid
        For U = 0 To Config.CamGrid.ColumnCount - 3

            ' The last two CamGrid columns are not listed.
            UserPolicies.PolicyGrid("FunctionID", J).Value = Config.CamGrid.Columns(U).Name
            UserPolicies.PolicyGrid("FunctionID", J).Style.BackColor = Color.LightGray
            UserPolicies.PolicyGrid("Active", J).Style.BackColor = Color.LightGray
            UserPolicies.PolicyGrid("Functie", J).Style.BackColor = Color.LightGray
            J = J + 1
        Next U


        'DeleteLog
        UserPolicies.PolicyGrid("FunctionID", J).Value = "DeleteLog"
        J = J + 1

        'SaveLog
        UserPolicies.PolicyGrid("FunctionID", J).Value = "SaveLog"
        J = J + 1

        'PrintLog
        UserPolicies.PolicyGrid("FunctionID", J).Value = "PrintLog"
        J = J + 1

        'CheckDays1
        UserPolicies.PolicyGrid("FunctionID", J).Value = "CheckDays1"
        J = J + 1

        'SPbuttonproperty
        UserPolicies.PolicyGrid("FunctionID", J).Value = "SPButProperty"
        UserPolicies.PolicyGrid("FunctionID", J).Style.BackColor = Color.LightGray
        UserPolicies.PolicyGrid("Active", J).Style.BackColor = Color.LightGray
        UserPolicies.PolicyGrid("Functie", J).Style.BackColor = Color.LightGray
        J = J + 1

        If Config.ModeSelect.Visible = False Then
            Dim TempRow As DataGridViewBand
            ' Row indexes depend on the fill order above: rows 0 to 5 are the fixed entries and
            ' the PCConfig names start at row 6. Reordering the entries changes which rows these
            ' two steps hide.
            TempRow = UserPolicies.PolicyGrid.Rows.Item(10)
            TempRow.Visible = False

        End If
        Dim TempRow2 As DataGridViewBand
        TempRow2 = UserPolicies.PolicyGrid.Rows.Item(5)
        ' Row 5 holds ClientGroupButton and is always hidden.
        TempRow2.Visible = False

        ' Writes default values into every card and subcard slot. The subcard index starts at 1,
        ' so slot 0 of the second dimension is left untouched.
        For W = 0 To UBound(IOkaartBuffer, 1) 'MaxIOKaart

            For X = 1 To UBound(IOkaartBuffer, 2) 'MaxIOsubcard

                IOkaartBuffer(W, X, 0) = True
                IOkaartBuffer(W, X, 1) = False
                IOkaartBuffer(W, X, 6) = True
                IOkaartBuffer(W, X, 7) = False
                IOkaartBuffer(W, X, 8) = False
                IOkaartBuffer(W, X, 15) = False

                IOkaartBuffer(W, X, 17) = 3000

                IOkaartBuffer(W, X, 2) = "Geen"
                IOkaartBuffer(W, X, 18) = "Geen"
                IOkaartBuffer(W, X, 9) = "Geen"
                IOkaartBuffer(W, X, 11) = "Geen"
                IOkaartBuffer(W, X, 13) = "Geen"
                IOkaartBuffer(W, X, 16) = "Geen"

            Next X

        Next W

        ' Covers location rows 0 to 250. For each row, Z takes the 16 values 9, 19, up to 159, and
        ' each named offset is added to it, so every block of ten gets the same four defaults.
        For V = 0 To 250

            For Z = 9 To 159 Step 10
                LocatieBuffer(V, Z + CFwdPos) = "0 Sec."
                LocatieBuffer(V, Z + StartTijd) = "17:00"
                LocatieBuffer(V, Z + Eindtijd) = "08:00"
                LocatieBuffer(V, Z + InterfaceWebPort) = "80"
            Next Z
        Next V

        StartUpFlag = True

        ' The configuration and data are read while StartUpFlag is True, after all the defaults
        ' above are in place.
        Config.OpenConfiguration()
        Config.OpenData_Click(Nothing, Nothing)

        StartUpFlag = False

        ' The handler is attached only once, here, after the data is loaded, and the timer starts
        ' right after.
        AddHandler Config.DataTxtTimer.Tick, AddressOf DataTxtTimer_Tick
        Config.DataTxtTimer.Enabled = True

        BusyScreen.Close()

        ' If either server field is empty, the dialog is shown. A "Fault" result ends the process
        ' at once through End.
        If Config.MainServerIP.Text = "" Or Config.MainServerPort.Text = "" Then

            NoServerIP.ShowDialog()

            If NoServerIP.Tag = "Fault" Then
                End
            End If
        End If

        ' In DemoMode the server start, the sign-on and the wait are skipped, and the code goes
        ' straight to login.
        If DemoMode = False Then

            BusyScreen.Label1.Text = "PC aanmelden"

' UserLogin returning True jumps back here to restart the server and sign on again.
PCAanmelden:
            Me.Text = "SOLTANOR Intercom"

            FillAddressCombo()

            'Start de server om te kunnen ontvangen
            Try
                Config.DataServerStart_Click(Nothing, Nothing)
                ' Sets a 512000-byte receive buffer. Any failure in starting the server is
                ' ignored, and the sign-on is still sent.
                Server1.Socket.ReceiveBufferSize = 512000
            Catch
            End Try

            SendPCSignOn()

            ' Waits 2 s while messages are pumped. While BusyScreen is visible the deadline keeps
            ' moving 2 s ahead, so the wait ends 2 s after BusyScreen was last seen visible.
            TimerVar1 = Now
            TimerVar2 = TimerVar1.AddMilliseconds(2000)

            Do While TimerVar2 > Now
                Application.DoEvents()
                BusyScreen.Refresh()
                If BusyScreen.Visible = True Then
                    TimerVar2 = Now.AddMilliseconds(2000)
                    BusyScreen.Refresh()
                End If
            Loop
        End If

        ' A server reset in the login goes back to the registration at PCAanmelden.
        If UserLogin() Then GoTo PCAanmelden

        OffButton.Image = My.Resources.Offbutton_On

        'Select the first cell in the grids to avoid blue selected fields
        Config.PCConfig.CurrentCell = Config.PCConfig(2, 0)
        Config.DataGrid.CurrentCell = Config.DataGrid(1, 0)
        Config.IOGrid.CurrentCell = Config.IOGrid(1, 0)
        Config.UserGrid.CurrentCell = Config.UserGrid(1, 0)
        Config.CamGrid.CurrentCell = Config.CamGrid(1, 0)

        'Active Menu buttons
        IconButton1.Enabled = True
        IconButton2.Enabled = True
        IconButton3.Enabled = True
        IconButton4.Enabled = True

        Try
            ' If no PC link is chosen, the code looks for the PCConfig row whose column 3 matches
            ' this PC's IP and whose column 4 matches DataServerPort. It selects combo index row +
            ' 1, and the last matching row wins. Errors are ignored.
            If Config.PCLinkCombo.Text = "" Or Config.PCLinkCombo.Text = "Geen" Then
                For AA = 0 To Config.PCConfig.RowCount - 1
                    If Config.PCConfig.Item(3, AA).Value = Config.MyIPCombo.Text And Config.PCConfig.Item(4, AA).Value = Config.DataServerPort.Text Then
                        Config.PCLinkCombo.SelectedIndex = AA + 1
                    End If
                Next AA
            End If
        Catch ex As Exception
        End Try

        'Musknop functie init
        For AB = 0 To 4000
            ' Both columns of all 4001 entries start at -1.
            SPintercom(AB, 0) = -1
            SPintercom(AB, 1) = -1
        Next AB
        'Musknop Clientgroep functie init
        For AC = 0 To 30
            ' Entries 0 to 30 start at -1.
            SPClientLoc(AC) = -1
        Next AC

        LargeConsole.LoadSpButtons()

        If PrivateActive = True Then
            ' PrivateActive is cleared before the click handler runs, so the handler starts from
            ' the inactive state.
            PrivateActive = False
            PrivateButton_Click(sender, Nothing)
        End If

        'Set tooltipstext to match sound in sec.
        Config.ToolTipText.SetToolTip(Config.MouseDownDelay, Config.MouseDownDelay.Value * 10 & " Msec.")

        'Set tooltipstext to match sound in sec.
        Config.ToolTipText.SetToolTip(Config.MouseDownDelay, Config.MouseDownDelay.Value * 10 & " Msec.")

    End Sub

    ''' <summary>
    ''' Signs this PC on at the main server, at start and after a server reset.
    ''' </summary>
    Sub SendPCSignOn()
        ' Any failure, such as an IP that is not four parts of 0 to 255 or a port that is not
        ' numeric, is swallowed, and then nothing is sent.
        Try
            Dim Parts As Array
            Parts = Split(Config.MyIPCombo.Text, ".") 'fill array and interpret the IP seperated by dots

            ' The packet is 20 bytes (indexes 0 to 19). Bytes 6 to 9 and 11 to 19 are always zero.
            Dim Message(19) As Byte

            Message(0) = &HCD   '205
            Message(1) = AanmeldenPC
            Message(2) = CByte(Parts(0))
            Message(3) = CByte(Parts(1))
            Message(4) = CByte(Parts(2))
            Message(5) = CByte(Parts(3))
            Message(6) = 0
            Message(7) = 0
            Message(8) = 0
            Message(9) = 0
            Message(10) = DataLine
            Message(11) = 0
            Message(12) = 0
            Message(13) = 0
            Message(14) = 0
            Message(15) = 0
            Message(16) = 0
            Message(17) = 0
            Message(18) = 0
            Message(19) = 0

            'Verstuur deze IP aan de aangegeven Server
            Config.SendArray(Config.MainServerIP.Text, Convert.ToInt32(Config.MainServerPort.Text), Message)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows Login until a user signs on, as at start and after a log-off. True when a server
    ''' reset asks for a new registration.
    ''' </summary>
    Function UserLogin() As Boolean
        ' Loops until a licence starting with "Lic" is accepted, a "Cancel" ends the process, or a
        ' server reset asks for a new registration.
        Do
            Login.ShowDialog()

            ' After a server reset, a NoServerIP result of "Demo" or "Fault" just shows Login
            ' again. Any other result stops the data server, waits 500 ms and returns True, so the
            ' Load handler signs on again.
            If ResetServer = True Then

                ResetServer = False

                NoServerIP.ShowDialog()

                If NoServerIP.Tag <> "Demo" And NoServerIP.Tag <> "Fault" Then
                    Config.DataServerAbort_Click(Nothing, Nothing)
                    WaitDoevents(500)
                    Return True
                End If
            Else
                ' Only a licence beginning with "Lic" enables the console, writes the login to the
                ' log and reports it through SendUserLogin.
                If Microsoft.VisualBasic.Left(CurrentLicense, 3) = "Lic" Then
                    Me.Enabled = True 'Toegang tot de CnsoleScherm
                    Config.AddLog("Gebruiker [" & CurrentUser & "] aangemeld", "N.V.T.")
                    Config.SendUserLogin(CurrentUser, True)
                    Exit Do
                ElseIf CurrentLicense = "Cancel" Then
                    End
                    Exit Do
                Else
                    ' Any other value is cleared and Login is shown again.
                    CurrentLicense = ""
                End If
            End If
        Loop

        ' Only Lic1, Lic2 and Lic4 get the log-period and DeleteLog controls. Every other licence,
        ' including Lic3, has them disabled.
        If CurrentLicense = "Lic1" Or CurrentLicense = "Lic2" Or CurrentLicense = "Lic4" Then
            'Geen actie
            Config.CheckDays1.Enabled = True
            Config.CheckDays8.Enabled = True
            Config.CheckDays30.Enabled = True
            Config.CheckDaysNolimit.Enabled = True
            Config.DeleteLog.Enabled = True
        Else
            'Check days niet toegankelijk
            Config.CheckDays1.Enabled = False
            Config.CheckDays8.Enabled = False
            Config.CheckDays30.Enabled = False
            Config.CheckDaysNolimit.Enabled = False
            Config.DeleteLog.Enabled = False
        End If
        ' False means login succeeded without a server reset, so startup carries on.
        Return False
    End Function

End Class
