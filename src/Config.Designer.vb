<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Config
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.UserTxt = New System.Windows.Forms.Label()
        Me.Tabbladen = New System.Windows.Forms.TabControl()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.MenuStripExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStripLogout = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenustripSync = New System.Windows.Forms.ToolStripMenuItem()
        Me.InfoStripButton = New System.Windows.Forms.ToolStripButton()
        Me.LicenseStripButton = New System.Windows.Forms.ToolStripButton()
        Me.TabAlgemeen = New System.Windows.Forms.TabPage()
        Me.ServerGroupBox = New System.Windows.Forms.GroupBox()
        Me.lblMainServerIP = New System.Windows.Forms.Label()
        Me.MainServerIP = New System.Windows.Forms.TextBox()
        Me.lblMainServerPort = New System.Windows.Forms.Label()
        Me.MainServerPort = New System.Windows.Forms.TextBox()
        Me.LocalSettings = New System.Windows.Forms.GroupBox()
        Me.lblMyIP = New System.Windows.Forms.Label()
        Me.MyIPCombo = New System.Windows.Forms.ComboBox()
        Me.lblPCLink = New System.Windows.Forms.Label()
        Me.PCLinkCombo = New System.Windows.Forms.ComboBox()
        Me.DestinationDir = New System.Windows.Forms.Button()
        Me.UserGroups = New System.Windows.Forms.Button()
        Me.ClientGroupButton = New System.Windows.Forms.Button()
        Me.PCConfig = New System.Windows.Forms.DataGridView()
        Me.PCActive = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.PCStatus = New System.Windows.Forms.DataGridViewImageColumn()
        Me.PCDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PCIP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PCData = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ModeSelect = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.PCAudio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusNr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabLocaties = New System.Windows.Forms.TabPage()
        Me.DataGrid = New System.Windows.Forms.DataGridView()
        Me.LocActive = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.LocName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LocSubName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LocIP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LocTcpPort = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LocUdpPort = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LocWebPort = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LocUserName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LocPassword = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LocPost1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LocPost2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LocPost3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LocPost4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LocPost5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LocPost6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LocPost7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LocPost8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LocPost9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LocPost10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LocPost11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LocPost12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LocPost13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LocPost14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LocPost15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LocPost16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabGebruikers = New System.Windows.Forms.TabPage()
        Me.UserGrid = New System.Windows.Forms.DataGridView()
        Me.UserActive = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.FullName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UserName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Password = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Lic1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Lic2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Lic3 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.TabIO = New System.Windows.Forms.TabPage()
        Me.IOGrid = New System.Windows.Forms.DataGridView()
        Me.IOActive = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.IOLoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IOSubLoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IOIP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IODataPort = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IOCard = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IO1Active = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.IO2Active = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ComGroupBox = New System.Windows.Forms.GroupBox()
        Me.ComActive = New System.Windows.Forms.CheckBox()
        Me.ComRadio1 = New System.Windows.Forms.RadioButton()
        Me.ComRadio2 = New System.Windows.Forms.RadioButton()
        Me.ComRadio3 = New System.Windows.Forms.RadioButton()
        Me.ComRadio4 = New System.Windows.Forms.RadioButton()
        Me.ComRadio5 = New System.Windows.Forms.RadioButton()
        Me.ComRadio6 = New System.Windows.Forms.RadioButton()
        Me.ComRadio7 = New System.Windows.Forms.RadioButton()
        Me.ComRadio8 = New System.Windows.Forms.RadioButton()
        Me.TabCameras = New System.Windows.Forms.TabPage()
        Me.CamGrid = New System.Windows.Forms.DataGridView()
        Me.CamActive = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.CamDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CamIP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CamPort = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CamUserName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CamPassword = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabGeluid = New System.Windows.Forms.TabPage()
        Me.lblKeybeep = New System.Windows.Forms.Label()
        Me.Keybeep = New System.Windows.Forms.TrackBar()
        Me.lblIntercomVolume = New System.Windows.Forms.Label()
        Me.IntercomVolume = New System.Windows.Forms.TrackBar()
        Me.lblClientvolume = New System.Windows.Forms.Label()
        Me.Clientvolume = New System.Windows.Forms.TrackBar()
        Me.lblCallToneVolume = New System.Windows.Forms.Label()
        Me.CallToneVolume = New System.Windows.Forms.TrackBar()
        Me.lblAlarmToneVolume = New System.Windows.Forms.Label()
        Me.AlarmToneVolume = New System.Windows.Forms.TrackBar()
        Me.lblClientCallToneVolume = New System.Windows.Forms.Label()
        Me.ClientCallToneVolume = New System.Windows.Forms.TrackBar()
        Me.lblMouseDownDelay = New System.Windows.Forms.Label()
        Me.MouseDownDelay = New System.Windows.Forms.TrackBar()
        Me.lblMouseUpDelay = New System.Windows.Forms.Label()
        Me.MouseUpDelay = New System.Windows.Forms.TrackBar()
        Me.lblOproeptoon = New System.Windows.Forms.Label()
        Me.Oproeptoon = New System.Windows.Forms.TextBox()
        Me.CallToneRepeat = New System.Windows.Forms.CheckBox()
        Me.lblCallToneInterval = New System.Windows.Forms.Label()
        Me.CallToneInterval = New System.Windows.Forms.NumericUpDown()
        Me.lblAlarmtoon = New System.Windows.Forms.Label()
        Me.Alarmtoon = New System.Windows.Forms.TextBox()
        Me.AlarmToneRepeat = New System.Windows.Forms.CheckBox()
        Me.lblAlarmToneInterval = New System.Windows.Forms.Label()
        Me.AlarmToneInterval = New System.Windows.Forms.NumericUpDown()
        Me.TabAudio = New System.Windows.Forms.TabPage()
        Me.InputGroupBox = New System.Windows.Forms.GroupBox()
        Me.lblInDevice = New System.Windows.Forms.Label()
        Me.cbInDevice = New System.Windows.Forms.ComboBox()
        Me.lblClientProto = New System.Windows.Forms.Label()
        Me.cbClientProto = New System.Windows.Forms.ComboBox()
        Me.lblHost = New System.Windows.Forms.Label()
        Me.tbHost = New System.Windows.Forms.TextBox()
        Me.lblClientPort = New System.Windows.Forms.Label()
        Me.tbClientPort = New System.Windows.Forms.TextBox()
        Me.OutputGroupBox = New System.Windows.Forms.GroupBox()
        Me.lblOutDevice = New System.Windows.Forms.Label()
        Me.cbOutDevice = New System.Windows.Forms.ComboBox()
        Me.lblServerProto = New System.Windows.Forms.Label()
        Me.cbServerProto = New System.Windows.Forms.ComboBox()
        Me.lblServerPort = New System.Windows.Forms.Label()
        Me.tbServerPort = New System.Windows.Forms.TextBox()
        Me.lblAudioRate = New System.Windows.Forms.Label()
        Me.AudioRate = New System.Windows.Forms.ComboBox()
        Me.lblAudioCodec = New System.Windows.Forms.Label()
        Me.AudioCodec = New System.Windows.Forms.ComboBox()
        Me.VolumeControl = New AxVCProX.AxvcproVolumeControl()
        Me.waveIn = New AxVCProX.AxvcproWaveIn()
        Me.waveOut = New AxVCProX.AxvcproWaveOut()
        Me.codec1 = New AxVCProX.AxvcproCodec()
        Me.codec2 = New AxVCProX.AxvcproCodec()
        Me.ipServer = New AxVCProX.AxvcproIPServer()
        Me.ipClient = New AxVCProX.AxvcproIPClient()
        Me.TabServer = New System.Windows.Forms.TabPage()
        Me.lblDataServerPort = New System.Windows.Forms.Label()
        Me.DataServerPort = New System.Windows.Forms.TextBox()
        Me.DataServerStart = New System.Windows.Forms.Button()
        Me.DataServerAbort = New System.Windows.Forms.Button()
        Me.lstConnections = New System.Windows.Forms.ListBox()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.DataRecieveTxt = New System.Windows.Forms.TextBox()
        Me.TabLog = New System.Windows.Forms.TabPage()
        Me.lblDatum = New System.Windows.Forms.Label()
        Me.DateTxtLabel = New System.Windows.Forms.Label()
        Me.DeleteLog = New System.Windows.Forms.Button()
        Me.SaveLog = New System.Windows.Forms.Button()
        Me.PrintLog = New System.Windows.Forms.Button()
        Me.CheckDaysGroupBox = New System.Windows.Forms.GroupBox()
        Me.CheckDays1 = New System.Windows.Forms.RadioButton()
        Me.CheckDays8 = New System.Windows.Forms.RadioButton()
        Me.CheckDays30 = New System.Windows.Forms.RadioButton()
        Me.CheckDaysNolimit = New System.Windows.Forms.RadioButton()
        Me.LogGrid = New System.Windows.Forms.DataGridView()
        Me.LogDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LogTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LogUser = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LogText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LogSource = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolTipText = New System.Windows.Forms.ToolTip(Me.components)
        Me.RecieveTimer = New System.Windows.Forms.Timer(Me.components)
        Me.DataTxtTimer = New System.Windows.Forms.Timer(Me.components)
        Me.BackgroundLogSave = New System.ComponentModel.BackgroundWorker()
        Me.Tcp1 = New Dart.Sockets.Tcp(Me.components)
        Me.Tabbladen.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.TabAlgemeen.SuspendLayout()
        Me.ServerGroupBox.SuspendLayout()
        Me.LocalSettings.SuspendLayout()
        CType(Me.PCConfig, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabLocaties.SuspendLayout()
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabGebruikers.SuspendLayout()
        CType(Me.UserGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabIO.SuspendLayout()
        CType(Me.IOGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ComGroupBox.SuspendLayout()
        Me.TabCameras.SuspendLayout()
        CType(Me.CamGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabGeluid.SuspendLayout()
        CType(Me.Keybeep, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IntercomVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Clientvolume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CallToneVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AlarmToneVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientCallToneVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MouseDownDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MouseUpDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CallToneInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AlarmToneInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabAudio.SuspendLayout()
        Me.InputGroupBox.SuspendLayout()
        Me.OutputGroupBox.SuspendLayout()
        CType(Me.VolumeControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.waveIn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.waveOut, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.codec1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.codec2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ipServer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ipClient, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabServer.SuspendLayout()
        Me.TabLog.SuspendLayout()
        Me.CheckDaysGroupBox.SuspendLayout()
        CType(Me.LogGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(700, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Gebruiker:"
        Me.Label1.Visible = False
        '
        'UserTxt
        '
        Me.UserTxt.AutoSize = True
        Me.UserTxt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UserTxt.Location = New System.Drawing.Point(779, 30)
        Me.UserTxt.Name = "UserTxt"
        Me.UserTxt.Visible = False
        '
        'Tabbladen
        '
        Me.Tabbladen.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tabbladen.Controls.Add(Me.TabAlgemeen)
        Me.Tabbladen.Controls.Add(Me.TabLocaties)
        Me.Tabbladen.Controls.Add(Me.TabGebruikers)
        Me.Tabbladen.Controls.Add(Me.TabIO)
        Me.Tabbladen.Controls.Add(Me.TabCameras)
        Me.Tabbladen.Controls.Add(Me.TabGeluid)
        Me.Tabbladen.Controls.Add(Me.TabAudio)
        Me.Tabbladen.Controls.Add(Me.TabServer)
        Me.Tabbladen.Controls.Add(Me.TabLog)
        Me.Tabbladen.Enabled = False
        Me.Tabbladen.Location = New System.Drawing.Point(0, 52)
        Me.Tabbladen.Name = "Tabbladen"
        Me.Tabbladen.SelectedIndex = 0
        Me.Tabbladen.Size = New System.Drawing.Size(880, 548)
        Me.Tabbladen.TabIndex = 2
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InfoStripButton, Me.LicenseStripButton})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(880, 25)
        Me.ToolStrip1.TabIndex = 3
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuStripExit, Me.MenuStripLogout, Me.MenustripSync})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(880, 24)
        Me.MenuStrip1.TabIndex = 4
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'MenuStripExit
        '
        Me.MenuStripExit.Name = "MenuStripExit"
        Me.MenuStripExit.Text = "Afsluiten"
        '
        'MenuStripLogout
        '
        Me.MenuStripLogout.Enabled = False
        Me.MenuStripLogout.Name = "MenuStripLogout"
        Me.MenuStripLogout.Text = "Afmelden"
        '
        'MenustripSync
        '
        Me.MenustripSync.Name = "MenustripSync"
        Me.MenustripSync.Text = "Synchroniseren"
        '
        'InfoStripButton
        '
        Me.InfoStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.InfoStripButton.Name = "InfoStripButton"
        Me.InfoStripButton.Text = "Info"
        '
        'LicenseStripButton
        '
        Me.LicenseStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.LicenseStripButton.Name = "LicenseStripButton"
        Me.LicenseStripButton.Text = "Licenties"
        '
        'TabAlgemeen
        '
        Me.TabAlgemeen.Controls.Add(Me.ServerGroupBox)
        Me.TabAlgemeen.Controls.Add(Me.LocalSettings)
        Me.TabAlgemeen.Controls.Add(Me.DestinationDir)
        Me.TabAlgemeen.Controls.Add(Me.UserGroups)
        Me.TabAlgemeen.Controls.Add(Me.ClientGroupButton)
        Me.TabAlgemeen.Controls.Add(Me.PCConfig)
        Me.TabAlgemeen.Location = New System.Drawing.Point(4, 22)
        Me.TabAlgemeen.Name = "TabAlgemeen"
        Me.TabAlgemeen.Padding = New System.Windows.Forms.Padding(3)
        Me.TabAlgemeen.Size = New System.Drawing.Size(872, 522)
        Me.TabAlgemeen.TabIndex = 10
        Me.TabAlgemeen.Text = "Algemeen"
        Me.TabAlgemeen.UseVisualStyleBackColor = True
        '
        'ServerGroupBox
        '
        Me.ServerGroupBox.Controls.Add(Me.lblMainServerIP)
        Me.ServerGroupBox.Controls.Add(Me.MainServerIP)
        Me.ServerGroupBox.Controls.Add(Me.lblMainServerPort)
        Me.ServerGroupBox.Controls.Add(Me.MainServerPort)
        Me.ServerGroupBox.Location = New System.Drawing.Point(6, 6)
        Me.ServerGroupBox.Name = "ServerGroupBox"
        Me.ServerGroupBox.Size = New System.Drawing.Size(280, 80)
        Me.ServerGroupBox.TabIndex = 11
        Me.ServerGroupBox.TabStop = False
        Me.ServerGroupBox.Text = "Hoofdserver"
        '
        'lblMainServerIP
        '
        Me.lblMainServerIP.AutoSize = True
        Me.lblMainServerIP.Location = New System.Drawing.Point(10, 22)
        Me.lblMainServerIP.Name = "lblMainServerIP"
        Me.lblMainServerIP.Text = "IP adres"
        '
        'MainServerIP
        '
        Me.MainServerIP.Location = New System.Drawing.Point(120, 19)
        Me.MainServerIP.Name = "MainServerIP"
        Me.MainServerIP.Size = New System.Drawing.Size(140, 20)
        Me.MainServerIP.TabIndex = 13
        '
        'lblMainServerPort
        '
        Me.lblMainServerPort.AutoSize = True
        Me.lblMainServerPort.Location = New System.Drawing.Point(10, 48)
        Me.lblMainServerPort.Name = "lblMainServerPort"
        Me.lblMainServerPort.Text = "Poort"
        '
        'MainServerPort
        '
        Me.MainServerPort.Location = New System.Drawing.Point(120, 45)
        Me.MainServerPort.Name = "MainServerPort"
        Me.MainServerPort.Size = New System.Drawing.Size(60, 20)
        Me.MainServerPort.TabIndex = 15
        '
        'LocalSettings
        '
        Me.LocalSettings.Controls.Add(Me.lblMyIP)
        Me.LocalSettings.Controls.Add(Me.MyIPCombo)
        Me.LocalSettings.Controls.Add(Me.lblPCLink)
        Me.LocalSettings.Controls.Add(Me.PCLinkCombo)
        Me.LocalSettings.Location = New System.Drawing.Point(292, 6)
        Me.LocalSettings.Name = "LocalSettings"
        Me.LocalSettings.Size = New System.Drawing.Size(340, 80)
        Me.LocalSettings.TabIndex = 16
        Me.LocalSettings.TabStop = False
        Me.LocalSettings.Text = "Lokale instellingen"
        '
        'lblMyIP
        '
        Me.lblMyIP.AutoSize = True
        Me.lblMyIP.Location = New System.Drawing.Point(10, 22)
        Me.lblMyIP.Name = "lblMyIP"
        Me.lblMyIP.Text = "Eigen IP adres"
        '
        'MyIPCombo
        '
        Me.MyIPCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MyIPCombo.FormattingEnabled = True
        Me.MyIPCombo.Location = New System.Drawing.Point(120, 19)
        Me.MyIPCombo.Name = "MyIPCombo"
        Me.MyIPCombo.Size = New System.Drawing.Size(140, 21)
        Me.MyIPCombo.TabIndex = 18
        '
        'lblPCLink
        '
        Me.lblPCLink.AutoSize = True
        Me.lblPCLink.Location = New System.Drawing.Point(10, 48)
        Me.lblPCLink.Name = "lblPCLink"
        Me.lblPCLink.Text = "Deze PC"
        '
        'PCLinkCombo
        '
        Me.PCLinkCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PCLinkCombo.FormattingEnabled = True
        Me.PCLinkCombo.Location = New System.Drawing.Point(120, 45)
        Me.PCLinkCombo.Name = "PCLinkCombo"
        Me.PCLinkCombo.Size = New System.Drawing.Size(210, 21)
        Me.PCLinkCombo.TabIndex = 20
        '
        'DestinationDir
        '
        Me.DestinationDir.Location = New System.Drawing.Point(650, 10)
        Me.DestinationDir.Name = "DestinationDir"
        Me.DestinationDir.Size = New System.Drawing.Size(200, 23)
        Me.DestinationDir.TabIndex = 21
        Me.DestinationDir.Text = "Data map kiezen..."
        Me.DestinationDir.UseVisualStyleBackColor = True
        '
        'UserGroups
        '
        Me.UserGroups.Location = New System.Drawing.Point(650, 38)
        Me.UserGroups.Name = "UserGroups"
        Me.UserGroups.Size = New System.Drawing.Size(200, 23)
        Me.UserGroups.TabIndex = 22
        Me.UserGroups.Text = "Gebruikersgroepen..."
        Me.UserGroups.UseVisualStyleBackColor = True
        '
        'ClientGroupButton
        '
        Me.ClientGroupButton.Location = New System.Drawing.Point(650, 66)
        Me.ClientGroupButton.Name = "ClientGroupButton"
        Me.ClientGroupButton.Size = New System.Drawing.Size(200, 23)
        Me.ClientGroupButton.TabIndex = 23
        Me.ClientGroupButton.Text = "Clientgroepen..."
        Me.ClientGroupButton.UseVisualStyleBackColor = True
        '
        'PCConfig
        '
        Me.PCConfig.AllowUserToAddRows = False
        Me.PCConfig.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.PCConfig.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.PCActive, Me.PCStatus, Me.PCDescription, Me.PCIP, Me.PCData, Me.ModeSelect, Me.PCAudio, Me.StatusNr})
        Me.PCConfig.Location = New System.Drawing.Point(6, 96)
        Me.PCConfig.Name = "PCConfig"
        Me.PCConfig.Size = New System.Drawing.Size(860, 420)
        Me.PCConfig.TabIndex = 24
        '
        'PCActive
        '
        Me.PCActive.HeaderText = "Actief"
        Me.PCActive.Name = "PCActive"
        Me.PCActive.Width = 45
        '
        'PCStatus
        '
        Me.PCStatus.HeaderText = "Status"
        Me.PCStatus.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.PCStatus.Name = "PCStatus"
        Me.PCStatus.Width = 45
        '
        'PCDescription
        '
        Me.PCDescription.HeaderText = "Omschrijving"
        Me.PCDescription.Name = "PCDescription"
        Me.PCDescription.Width = 200
        '
        'PCIP
        '
        Me.PCIP.HeaderText = "IP adres"
        Me.PCIP.Name = "PCIP"
        '
        'PCData
        '
        Me.PCData.HeaderText = "Data poort"
        Me.PCData.Name = "PCData"
        '
        'ModeSelect
        '
        Me.ModeSelect.HeaderText = "Modus"
        Me.ModeSelect.Items.AddRange(New Object() {"SIMPLEX", "DUPLEX"})
        Me.ModeSelect.Name = "ModeSelect"
        '
        'PCAudio
        '
        Me.PCAudio.HeaderText = "Audio poort"
        Me.PCAudio.Name = "PCAudio"
        '
        'StatusNr
        '
        Me.StatusNr.HeaderText = "StatusNr"
        Me.StatusNr.Name = "StatusNr"
        Me.StatusNr.Visible = False
        '
        'TabLocaties
        '
        Me.TabLocaties.Controls.Add(Me.DataGrid)
        Me.TabLocaties.Location = New System.Drawing.Point(4, 22)
        Me.TabLocaties.Name = "TabLocaties"
        Me.TabLocaties.Padding = New System.Windows.Forms.Padding(3)
        Me.TabLocaties.Size = New System.Drawing.Size(872, 522)
        Me.TabLocaties.TabIndex = 25
        Me.TabLocaties.Text = "Locaties"
        Me.TabLocaties.UseVisualStyleBackColor = True
        '
        'DataGrid
        '
        Me.DataGrid.AllowUserToAddRows = False
        Me.DataGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.LocActive, Me.LocName, Me.LocSubName, Me.LocIP, Me.LocTcpPort, Me.LocUdpPort, Me.LocWebPort, Me.LocUserName, Me.LocPassword, Me.LocPost1, Me.LocPost2, Me.LocPost3, Me.LocPost4, Me.LocPost5, Me.LocPost6, Me.LocPost7, Me.LocPost8, Me.LocPost9, Me.LocPost10, Me.LocPost11, Me.LocPost12, Me.LocPost13, Me.LocPost14, Me.LocPost15, Me.LocPost16})
        Me.DataGrid.Location = New System.Drawing.Point(6, 6)
        Me.DataGrid.Name = "DataGrid"
        Me.DataGrid.Size = New System.Drawing.Size(860, 510)
        Me.DataGrid.TabIndex = 26
        '
        'LocActive
        '
        Me.LocActive.HeaderText = "Actief"
        Me.LocActive.Name = "LocActive"
        Me.LocActive.Width = 45
        '
        'LocName
        '
        Me.LocName.HeaderText = "Locatie"
        Me.LocName.Name = "LocName"
        '
        'LocSubName
        '
        Me.LocSubName.HeaderText = "Sublocatie"
        Me.LocSubName.Name = "LocSubName"
        '
        'LocIP
        '
        Me.LocIP.HeaderText = "IP adres"
        Me.LocIP.Name = "LocIP"
        '
        'LocTcpPort
        '
        Me.LocTcpPort.HeaderText = "TCP poort"
        Me.LocTcpPort.Name = "LocTcpPort"
        '
        'LocUdpPort
        '
        Me.LocUdpPort.HeaderText = "UDP poort"
        Me.LocUdpPort.Name = "LocUdpPort"
        '
        'LocWebPort
        '
        Me.LocWebPort.HeaderText = "Web poort"
        Me.LocWebPort.Name = "LocWebPort"
        '
        'LocUserName
        '
        Me.LocUserName.HeaderText = "Gebruikersnaam"
        Me.LocUserName.Name = "LocUserName"
        '
        'LocPassword
        '
        Me.LocPassword.HeaderText = "Wachtwoord"
        Me.LocPassword.Name = "LocPassword"
        '
        'LocPost1
        '
        Me.LocPost1.HeaderText = "Post 1"
        Me.LocPost1.Name = "LocPost1"
        '
        'LocPost2
        '
        Me.LocPost2.HeaderText = "Post 2"
        Me.LocPost2.Name = "LocPost2"
        '
        'LocPost3
        '
        Me.LocPost3.HeaderText = "Post 3"
        Me.LocPost3.Name = "LocPost3"
        '
        'LocPost4
        '
        Me.LocPost4.HeaderText = "Post 4"
        Me.LocPost4.Name = "LocPost4"
        '
        'LocPost5
        '
        Me.LocPost5.HeaderText = "Post 5"
        Me.LocPost5.Name = "LocPost5"
        '
        'LocPost6
        '
        Me.LocPost6.HeaderText = "Post 6"
        Me.LocPost6.Name = "LocPost6"
        '
        'LocPost7
        '
        Me.LocPost7.HeaderText = "Post 7"
        Me.LocPost7.Name = "LocPost7"
        '
        'LocPost8
        '
        Me.LocPost8.HeaderText = "Post 8"
        Me.LocPost8.Name = "LocPost8"
        '
        'LocPost9
        '
        Me.LocPost9.HeaderText = "Post 9"
        Me.LocPost9.Name = "LocPost9"
        '
        'LocPost10
        '
        Me.LocPost10.HeaderText = "Post 10"
        Me.LocPost10.Name = "LocPost10"
        '
        'LocPost11
        '
        Me.LocPost11.HeaderText = "Post 11"
        Me.LocPost11.Name = "LocPost11"
        '
        'LocPost12
        '
        Me.LocPost12.HeaderText = "Post 12"
        Me.LocPost12.Name = "LocPost12"
        '
        'LocPost13
        '
        Me.LocPost13.HeaderText = "Post 13"
        Me.LocPost13.Name = "LocPost13"
        '
        'LocPost14
        '
        Me.LocPost14.HeaderText = "Post 14"
        Me.LocPost14.Name = "LocPost14"
        '
        'LocPost15
        '
        Me.LocPost15.HeaderText = "Post 15"
        Me.LocPost15.Name = "LocPost15"
        '
        'LocPost16
        '
        Me.LocPost16.HeaderText = "Post 16"
        Me.LocPost16.Name = "LocPost16"
        '
        'TabGebruikers
        '
        Me.TabGebruikers.Controls.Add(Me.UserGrid)
        Me.TabGebruikers.Location = New System.Drawing.Point(4, 22)
        Me.TabGebruikers.Name = "TabGebruikers"
        Me.TabGebruikers.Padding = New System.Windows.Forms.Padding(3)
        Me.TabGebruikers.Size = New System.Drawing.Size(872, 522)
        Me.TabGebruikers.TabIndex = 27
        Me.TabGebruikers.Text = "Gebruikers"
        Me.TabGebruikers.UseVisualStyleBackColor = True
        '
        'UserGrid
        '
        Me.UserGrid.AllowUserToAddRows = False
        Me.UserGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.UserGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.UserActive, Me.FullName, Me.UserName, Me.Password, Me.Lic1, Me.Lic2, Me.Lic3})
        Me.UserGrid.Location = New System.Drawing.Point(6, 6)
        Me.UserGrid.Name = "UserGrid"
        Me.UserGrid.Size = New System.Drawing.Size(860, 510)
        Me.UserGrid.TabIndex = 28
        '
        'UserActive
        '
        Me.UserActive.HeaderText = "Actief"
        Me.UserActive.Name = "UserActive"
        Me.UserActive.Width = 45
        '
        'FullName
        '
        Me.FullName.HeaderText = "Volledige naam"
        Me.FullName.Name = "FullName"
        Me.FullName.Width = 200
        '
        'UserName
        '
        Me.UserName.HeaderText = "Gebruikersnaam"
        Me.UserName.Name = "UserName"
        '
        'Password
        '
        Me.Password.HeaderText = "Wachtwoord"
        Me.Password.Name = "Password"
        '
        'Lic1
        '
        Me.Lic1.HeaderText = "Beheerder"
        Me.Lic1.Name = "Lic1"
        Me.Lic1.Width = 70
        '
        'Lic2
        '
        Me.Lic2.HeaderText = "Manager"
        Me.Lic2.Name = "Lic2"
        Me.Lic2.Width = 70
        '
        'Lic3
        '
        Me.Lic3.HeaderText = "Gebruiker"
        Me.Lic3.Name = "Lic3"
        Me.Lic3.Width = 70
        '
        'TabIO
        '
        Me.TabIO.Controls.Add(Me.IOGrid)
        Me.TabIO.Controls.Add(Me.ComGroupBox)
        Me.TabIO.Location = New System.Drawing.Point(4, 22)
        Me.TabIO.Name = "TabIO"
        Me.TabIO.Padding = New System.Windows.Forms.Padding(3)
        Me.TabIO.Size = New System.Drawing.Size(872, 522)
        Me.TabIO.TabIndex = 29
        Me.TabIO.Text = "I/O"
        Me.TabIO.UseVisualStyleBackColor = True
        '
        'IOGrid
        '
        Me.IOGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.IOGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IOActive, Me.IOLoc, Me.IOSubLoc, Me.IOIP, Me.IODataPort, Me.IOCard, Me.IO1Active, Me.IO2Active})
        Me.IOGrid.Location = New System.Drawing.Point(6, 6)
        Me.IOGrid.Name = "IOGrid"
        Me.IOGrid.Size = New System.Drawing.Size(860, 400)
        Me.IOGrid.TabIndex = 30
        '
        'IOActive
        '
        Me.IOActive.HeaderText = "Actief"
        Me.IOActive.Name = "IOActive"
        Me.IOActive.Width = 45
        '
        'IOLoc
        '
        Me.IOLoc.HeaderText = "Locatie"
        Me.IOLoc.Name = "IOLoc"
        '
        'IOSubLoc
        '
        Me.IOSubLoc.HeaderText = "Sublocatie"
        Me.IOSubLoc.Name = "IOSubLoc"
        '
        'IOIP
        '
        Me.IOIP.HeaderText = "IP adres"
        Me.IOIP.Name = "IOIP"
        '
        'IODataPort
        '
        Me.IODataPort.HeaderText = "Data poort"
        Me.IODataPort.Name = "IODataPort"
        '
        'IOCard
        '
        Me.IOCard.HeaderText = "Kaart"
        Me.IOCard.Name = "IOCard"
        '
        'IO1Active
        '
        Me.IO1Active.HeaderText = "Relais 1"
        Me.IO1Active.Name = "IO1Active"
        Me.IO1Active.Width = 60
        '
        'IO2Active
        '
        Me.IO2Active.HeaderText = "Relais 2"
        Me.IO2Active.Name = "IO2Active"
        Me.IO2Active.Width = 60
        '
        'ComGroupBox
        '
        Me.ComGroupBox.Controls.Add(Me.ComActive)
        Me.ComGroupBox.Controls.Add(Me.ComRadio1)
        Me.ComGroupBox.Controls.Add(Me.ComRadio2)
        Me.ComGroupBox.Controls.Add(Me.ComRadio3)
        Me.ComGroupBox.Controls.Add(Me.ComRadio4)
        Me.ComGroupBox.Controls.Add(Me.ComRadio5)
        Me.ComGroupBox.Controls.Add(Me.ComRadio6)
        Me.ComGroupBox.Controls.Add(Me.ComRadio7)
        Me.ComGroupBox.Controls.Add(Me.ComRadio8)
        Me.ComGroupBox.Location = New System.Drawing.Point(6, 412)
        Me.ComGroupBox.Name = "ComGroupBox"
        Me.ComGroupBox.Size = New System.Drawing.Size(860, 70)
        Me.ComGroupBox.TabIndex = 31
        Me.ComGroupBox.TabStop = False
        Me.ComGroupBox.Text = "Spreeksleutel op COM poort"
        '
        'ComActive
        '
        Me.ComActive.AutoSize = True
        Me.ComActive.Enabled = False
        Me.ComActive.Location = New System.Drawing.Point(10, 20)
        Me.ComActive.Name = "ComActive"
        Me.ComActive.Size = New System.Drawing.Size(55, 17)
        Me.ComActive.TabIndex = 32
        Me.ComActive.Text = "Actief"
        Me.ComActive.UseVisualStyleBackColor = True
        '
        'ComRadio1
        '
        Me.ComRadio1.AutoSize = True
        Me.ComRadio1.Location = New System.Drawing.Point(80, 20)
        Me.ComRadio1.Name = "ComRadio1"
        Me.ComRadio1.Size = New System.Drawing.Size(58, 17)
        Me.ComRadio1.TabIndex = 33
        Me.ComRadio1.Text = "COM1"
        Me.ComRadio1.UseVisualStyleBackColor = True
        '
        'ComRadio2
        '
        Me.ComRadio2.AutoSize = True
        Me.ComRadio2.Location = New System.Drawing.Point(150, 20)
        Me.ComRadio2.Name = "ComRadio2"
        Me.ComRadio2.Size = New System.Drawing.Size(58, 17)
        Me.ComRadio2.TabIndex = 34
        Me.ComRadio2.Text = "COM2"
        Me.ComRadio2.UseVisualStyleBackColor = True
        '
        'ComRadio3
        '
        Me.ComRadio3.AutoSize = True
        Me.ComRadio3.Location = New System.Drawing.Point(220, 20)
        Me.ComRadio3.Name = "ComRadio3"
        Me.ComRadio3.Size = New System.Drawing.Size(58, 17)
        Me.ComRadio3.TabIndex = 35
        Me.ComRadio3.Text = "COM3"
        Me.ComRadio3.UseVisualStyleBackColor = True
        '
        'ComRadio4
        '
        Me.ComRadio4.AutoSize = True
        Me.ComRadio4.Location = New System.Drawing.Point(290, 20)
        Me.ComRadio4.Name = "ComRadio4"
        Me.ComRadio4.Size = New System.Drawing.Size(58, 17)
        Me.ComRadio4.TabIndex = 36
        Me.ComRadio4.Text = "COM4"
        Me.ComRadio4.UseVisualStyleBackColor = True
        '
        'ComRadio5
        '
        Me.ComRadio5.AutoSize = True
        Me.ComRadio5.Location = New System.Drawing.Point(360, 20)
        Me.ComRadio5.Name = "ComRadio5"
        Me.ComRadio5.Size = New System.Drawing.Size(58, 17)
        Me.ComRadio5.TabIndex = 37
        Me.ComRadio5.Text = "COM5"
        Me.ComRadio5.UseVisualStyleBackColor = True
        '
        'ComRadio6
        '
        Me.ComRadio6.AutoSize = True
        Me.ComRadio6.Location = New System.Drawing.Point(430, 20)
        Me.ComRadio6.Name = "ComRadio6"
        Me.ComRadio6.Size = New System.Drawing.Size(58, 17)
        Me.ComRadio6.TabIndex = 38
        Me.ComRadio6.Text = "COM6"
        Me.ComRadio6.UseVisualStyleBackColor = True
        '
        'ComRadio7
        '
        Me.ComRadio7.AutoSize = True
        Me.ComRadio7.Location = New System.Drawing.Point(500, 20)
        Me.ComRadio7.Name = "ComRadio7"
        Me.ComRadio7.Size = New System.Drawing.Size(58, 17)
        Me.ComRadio7.TabIndex = 39
        Me.ComRadio7.Text = "COM7"
        Me.ComRadio7.UseVisualStyleBackColor = True
        '
        'ComRadio8
        '
        Me.ComRadio8.AutoSize = True
        Me.ComRadio8.Location = New System.Drawing.Point(570, 20)
        Me.ComRadio8.Name = "ComRadio8"
        Me.ComRadio8.Size = New System.Drawing.Size(58, 17)
        Me.ComRadio8.TabIndex = 40
        Me.ComRadio8.Text = "COM8"
        Me.ComRadio8.UseVisualStyleBackColor = True
        '
        'TabCameras
        '
        Me.TabCameras.Controls.Add(Me.CamGrid)
        Me.TabCameras.Location = New System.Drawing.Point(4, 22)
        Me.TabCameras.Name = "TabCameras"
        Me.TabCameras.Padding = New System.Windows.Forms.Padding(3)
        Me.TabCameras.Size = New System.Drawing.Size(872, 522)
        Me.TabCameras.TabIndex = 41
        Me.TabCameras.Text = "Camera's"
        Me.TabCameras.UseVisualStyleBackColor = True
        '
        'CamGrid
        '
        Me.CamGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.CamGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CamActive, Me.CamDescription, Me.CamIP, Me.CamPort, Me.CamUserName, Me.CamPassword})
        Me.CamGrid.Location = New System.Drawing.Point(6, 6)
        Me.CamGrid.Name = "CamGrid"
        Me.CamGrid.Size = New System.Drawing.Size(860, 510)
        Me.CamGrid.TabIndex = 42
        '
        'CamActive
        '
        Me.CamActive.HeaderText = "Actief"
        Me.CamActive.Name = "CamActive"
        Me.CamActive.Width = 45
        '
        'CamDescription
        '
        Me.CamDescription.HeaderText = "Omschrijving"
        Me.CamDescription.Name = "CamDescription"
        Me.CamDescription.Width = 200
        '
        'CamIP
        '
        Me.CamIP.HeaderText = "IP adres"
        Me.CamIP.Name = "CamIP"
        '
        'CamPort
        '
        Me.CamPort.HeaderText = "Poort"
        Me.CamPort.Name = "CamPort"
        '
        'CamUserName
        '
        Me.CamUserName.HeaderText = "Gebruikersnaam"
        Me.CamUserName.Name = "CamUserName"
        '
        'CamPassword
        '
        Me.CamPassword.HeaderText = "Wachtwoord"
        Me.CamPassword.Name = "CamPassword"
        '
        'TabGeluid
        '
        Me.TabGeluid.Controls.Add(Me.lblKeybeep)
        Me.TabGeluid.Controls.Add(Me.Keybeep)
        Me.TabGeluid.Controls.Add(Me.lblIntercomVolume)
        Me.TabGeluid.Controls.Add(Me.IntercomVolume)
        Me.TabGeluid.Controls.Add(Me.lblClientvolume)
        Me.TabGeluid.Controls.Add(Me.Clientvolume)
        Me.TabGeluid.Controls.Add(Me.lblCallToneVolume)
        Me.TabGeluid.Controls.Add(Me.CallToneVolume)
        Me.TabGeluid.Controls.Add(Me.lblAlarmToneVolume)
        Me.TabGeluid.Controls.Add(Me.AlarmToneVolume)
        Me.TabGeluid.Controls.Add(Me.lblClientCallToneVolume)
        Me.TabGeluid.Controls.Add(Me.ClientCallToneVolume)
        Me.TabGeluid.Controls.Add(Me.lblMouseDownDelay)
        Me.TabGeluid.Controls.Add(Me.MouseDownDelay)
        Me.TabGeluid.Controls.Add(Me.lblMouseUpDelay)
        Me.TabGeluid.Controls.Add(Me.MouseUpDelay)
        Me.TabGeluid.Controls.Add(Me.lblOproeptoon)
        Me.TabGeluid.Controls.Add(Me.Oproeptoon)
        Me.TabGeluid.Controls.Add(Me.CallToneRepeat)
        Me.TabGeluid.Controls.Add(Me.lblCallToneInterval)
        Me.TabGeluid.Controls.Add(Me.CallToneInterval)
        Me.TabGeluid.Controls.Add(Me.lblAlarmtoon)
        Me.TabGeluid.Controls.Add(Me.Alarmtoon)
        Me.TabGeluid.Controls.Add(Me.AlarmToneRepeat)
        Me.TabGeluid.Controls.Add(Me.lblAlarmToneInterval)
        Me.TabGeluid.Controls.Add(Me.AlarmToneInterval)
        Me.TabGeluid.Location = New System.Drawing.Point(4, 22)
        Me.TabGeluid.Name = "TabGeluid"
        Me.TabGeluid.Padding = New System.Windows.Forms.Padding(3)
        Me.TabGeluid.Size = New System.Drawing.Size(872, 522)
        Me.TabGeluid.TabIndex = 43
        Me.TabGeluid.Text = "Geluid"
        Me.TabGeluid.UseVisualStyleBackColor = True
        '
        'lblKeybeep
        '
        Me.lblKeybeep.AutoSize = True
        Me.lblKeybeep.Location = New System.Drawing.Point(10, 20)
        Me.lblKeybeep.Name = "lblKeybeep"
        Me.lblKeybeep.Text = "Toetsklik"
        '
        'Keybeep
        '
        Me.Keybeep.Location = New System.Drawing.Point(170, 10)
        Me.Keybeep.Maximum = 100
        Me.Keybeep.Name = "Keybeep"
        Me.Keybeep.Size = New System.Drawing.Size(200, 45)
        Me.Keybeep.TabIndex = 45
        Me.Keybeep.TickFrequency = 10
        Me.Keybeep.Value = 80
        '
        'lblIntercomVolume
        '
        Me.lblIntercomVolume.AutoSize = True
        Me.lblIntercomVolume.Location = New System.Drawing.Point(10, 70)
        Me.lblIntercomVolume.Name = "lblIntercomVolume"
        Me.lblIntercomVolume.Text = "Intercom volume"
        '
        'IntercomVolume
        '
        Me.IntercomVolume.Location = New System.Drawing.Point(170, 60)
        Me.IntercomVolume.Maximum = 100
        Me.IntercomVolume.Name = "IntercomVolume"
        Me.IntercomVolume.Size = New System.Drawing.Size(200, 45)
        Me.IntercomVolume.TabIndex = 47
        Me.IntercomVolume.TickFrequency = 10
        Me.IntercomVolume.Value = 80
        '
        'lblClientvolume
        '
        Me.lblClientvolume.AutoSize = True
        Me.lblClientvolume.Location = New System.Drawing.Point(10, 120)
        Me.lblClientvolume.Name = "lblClientvolume"
        Me.lblClientvolume.Text = "Client volume"
        '
        'Clientvolume
        '
        Me.Clientvolume.Location = New System.Drawing.Point(170, 110)
        Me.Clientvolume.Maximum = 100
        Me.Clientvolume.Name = "Clientvolume"
        Me.Clientvolume.Size = New System.Drawing.Size(200, 45)
        Me.Clientvolume.TabIndex = 49
        Me.Clientvolume.TickFrequency = 10
        Me.Clientvolume.Value = 80
        '
        'lblCallToneVolume
        '
        Me.lblCallToneVolume.AutoSize = True
        Me.lblCallToneVolume.Location = New System.Drawing.Point(10, 170)
        Me.lblCallToneVolume.Name = "lblCallToneVolume"
        Me.lblCallToneVolume.Text = "Oproeptoon volume"
        '
        'CallToneVolume
        '
        Me.CallToneVolume.Location = New System.Drawing.Point(170, 160)
        Me.CallToneVolume.Maximum = 100
        Me.CallToneVolume.Name = "CallToneVolume"
        Me.CallToneVolume.Size = New System.Drawing.Size(200, 45)
        Me.CallToneVolume.TabIndex = 51
        Me.CallToneVolume.TickFrequency = 10
        Me.CallToneVolume.Value = 80
        '
        'lblAlarmToneVolume
        '
        Me.lblAlarmToneVolume.AutoSize = True
        Me.lblAlarmToneVolume.Location = New System.Drawing.Point(10, 220)
        Me.lblAlarmToneVolume.Name = "lblAlarmToneVolume"
        Me.lblAlarmToneVolume.Text = "Alarmtoon volume"
        '
        'AlarmToneVolume
        '
        Me.AlarmToneVolume.Location = New System.Drawing.Point(170, 210)
        Me.AlarmToneVolume.Maximum = 100
        Me.AlarmToneVolume.Name = "AlarmToneVolume"
        Me.AlarmToneVolume.Size = New System.Drawing.Size(200, 45)
        Me.AlarmToneVolume.TabIndex = 53
        Me.AlarmToneVolume.TickFrequency = 10
        Me.AlarmToneVolume.Value = 80
        '
        'lblClientCallToneVolume
        '
        Me.lblClientCallToneVolume.AutoSize = True
        Me.lblClientCallToneVolume.Location = New System.Drawing.Point(10, 270)
        Me.lblClientCallToneVolume.Name = "lblClientCallToneVolume"
        Me.lblClientCallToneVolume.Text = "Client oproeptoon volume"
        '
        'ClientCallToneVolume
        '
        Me.ClientCallToneVolume.Location = New System.Drawing.Point(170, 260)
        Me.ClientCallToneVolume.Maximum = 100
        Me.ClientCallToneVolume.Name = "ClientCallToneVolume"
        Me.ClientCallToneVolume.Size = New System.Drawing.Size(200, 45)
        Me.ClientCallToneVolume.TabIndex = 55
        Me.ClientCallToneVolume.TickFrequency = 10
        Me.ClientCallToneVolume.Value = 80
        '
        'lblMouseDownDelay
        '
        Me.lblMouseDownDelay.AutoSize = True
        Me.lblMouseDownDelay.Location = New System.Drawing.Point(450, 20)
        Me.lblMouseDownDelay.Name = "lblMouseDownDelay"
        Me.lblMouseDownDelay.Text = "Vertraging spreken"
        '
        'MouseDownDelay
        '
        Me.MouseDownDelay.Location = New System.Drawing.Point(600, 10)
        Me.MouseDownDelay.Maximum = 100
        Me.MouseDownDelay.Name = "MouseDownDelay"
        Me.MouseDownDelay.Size = New System.Drawing.Size(200, 45)
        Me.MouseDownDelay.TabIndex = 57
        Me.MouseDownDelay.TickFrequency = 10
        Me.MouseDownDelay.Value = 10
        '
        'lblMouseUpDelay
        '
        Me.lblMouseUpDelay.AutoSize = True
        Me.lblMouseUpDelay.Location = New System.Drawing.Point(450, 70)
        Me.lblMouseUpDelay.Name = "lblMouseUpDelay"
        Me.lblMouseUpDelay.Text = "Vertraging luisteren"
        '
        'MouseUpDelay
        '
        Me.MouseUpDelay.Location = New System.Drawing.Point(600, 60)
        Me.MouseUpDelay.Maximum = 100
        Me.MouseUpDelay.Name = "MouseUpDelay"
        Me.MouseUpDelay.Size = New System.Drawing.Size(200, 45)
        Me.MouseUpDelay.TabIndex = 59
        Me.MouseUpDelay.TickFrequency = 10
        Me.MouseUpDelay.Value = 10
        '
        'lblOproeptoon
        '
        Me.lblOproeptoon.AutoSize = True
        Me.lblOproeptoon.Location = New System.Drawing.Point(450, 130)
        Me.lblOproeptoon.Name = "lblOproeptoon"
        Me.lblOproeptoon.Text = "Oproeptoon"
        '
        'Oproeptoon
        '
        Me.Oproeptoon.Location = New System.Drawing.Point(560, 127)
        Me.Oproeptoon.Name = "Oproeptoon"
        Me.Oproeptoon.Size = New System.Drawing.Size(290, 20)
        Me.Oproeptoon.TabIndex = 61
        '
        'CallToneRepeat
        '
        Me.CallToneRepeat.AutoSize = True
        Me.CallToneRepeat.Location = New System.Drawing.Point(560, 155)
        Me.CallToneRepeat.Name = "CallToneRepeat"
        Me.CallToneRepeat.Size = New System.Drawing.Size(70, 17)
        Me.CallToneRepeat.TabIndex = 62
        Me.CallToneRepeat.Text = "Herhalen"
        Me.CallToneRepeat.UseVisualStyleBackColor = True
        '
        'lblCallToneInterval
        '
        Me.lblCallToneInterval.AutoSize = True
        Me.lblCallToneInterval.Location = New System.Drawing.Point(650, 156)
        Me.lblCallToneInterval.Name = "lblCallToneInterval"
        Me.lblCallToneInterval.Text = "Interval (sec.)"
        '
        'CallToneInterval
        '
        Me.CallToneInterval.Location = New System.Drawing.Point(750, 153)
        Me.CallToneInterval.Maximum = 60
        Me.CallToneInterval.Minimum = 1
        Me.CallToneInterval.Name = "CallToneInterval"
        Me.CallToneInterval.Size = New System.Drawing.Size(50, 20)
        Me.CallToneInterval.TabIndex = 64
        Me.CallToneInterval.Value = 5
        '
        'lblAlarmtoon
        '
        Me.lblAlarmtoon.AutoSize = True
        Me.lblAlarmtoon.Location = New System.Drawing.Point(450, 190)
        Me.lblAlarmtoon.Name = "lblAlarmtoon"
        Me.lblAlarmtoon.Text = "Alarmtoon"
        '
        'Alarmtoon
        '
        Me.Alarmtoon.Location = New System.Drawing.Point(560, 187)
        Me.Alarmtoon.Name = "Alarmtoon"
        Me.Alarmtoon.Size = New System.Drawing.Size(290, 20)
        Me.Alarmtoon.TabIndex = 66
        '
        'AlarmToneRepeat
        '
        Me.AlarmToneRepeat.AutoSize = True
        Me.AlarmToneRepeat.Location = New System.Drawing.Point(560, 215)
        Me.AlarmToneRepeat.Name = "AlarmToneRepeat"
        Me.AlarmToneRepeat.Size = New System.Drawing.Size(70, 17)
        Me.AlarmToneRepeat.TabIndex = 67
        Me.AlarmToneRepeat.Text = "Herhalen"
        Me.AlarmToneRepeat.UseVisualStyleBackColor = True
        '
        'lblAlarmToneInterval
        '
        Me.lblAlarmToneInterval.AutoSize = True
        Me.lblAlarmToneInterval.Location = New System.Drawing.Point(650, 216)
        Me.lblAlarmToneInterval.Name = "lblAlarmToneInterval"
        Me.lblAlarmToneInterval.Text = "Interval (sec.)"
        '
        'AlarmToneInterval
        '
        Me.AlarmToneInterval.Location = New System.Drawing.Point(750, 213)
        Me.AlarmToneInterval.Maximum = 60
        Me.AlarmToneInterval.Minimum = 1
        Me.AlarmToneInterval.Name = "AlarmToneInterval"
        Me.AlarmToneInterval.Size = New System.Drawing.Size(50, 20)
        Me.AlarmToneInterval.TabIndex = 69
        Me.AlarmToneInterval.Value = 5
        '
        'TabAudio
        '
        Me.TabAudio.Controls.Add(Me.InputGroupBox)
        Me.TabAudio.Controls.Add(Me.OutputGroupBox)
        Me.TabAudio.Controls.Add(Me.lblAudioRate)
        Me.TabAudio.Controls.Add(Me.AudioRate)
        Me.TabAudio.Controls.Add(Me.lblAudioCodec)
        Me.TabAudio.Controls.Add(Me.AudioCodec)
        Me.TabAudio.Controls.Add(Me.VolumeControl)
        Me.TabAudio.Controls.Add(Me.waveIn)
        Me.TabAudio.Controls.Add(Me.waveOut)
        Me.TabAudio.Controls.Add(Me.codec1)
        Me.TabAudio.Controls.Add(Me.codec2)
        Me.TabAudio.Controls.Add(Me.ipServer)
        Me.TabAudio.Controls.Add(Me.ipClient)
        Me.TabAudio.Location = New System.Drawing.Point(4, 22)
        Me.TabAudio.Name = "TabAudio"
        Me.TabAudio.Padding = New System.Windows.Forms.Padding(3)
        Me.TabAudio.Size = New System.Drawing.Size(872, 522)
        Me.TabAudio.TabIndex = 70
        Me.TabAudio.Text = "Audio"
        Me.TabAudio.UseVisualStyleBackColor = True
        '
        'InputGroupBox
        '
        Me.InputGroupBox.Controls.Add(Me.lblInDevice)
        Me.InputGroupBox.Controls.Add(Me.cbInDevice)
        Me.InputGroupBox.Controls.Add(Me.lblClientProto)
        Me.InputGroupBox.Controls.Add(Me.cbClientProto)
        Me.InputGroupBox.Controls.Add(Me.lblHost)
        Me.InputGroupBox.Controls.Add(Me.tbHost)
        Me.InputGroupBox.Controls.Add(Me.lblClientPort)
        Me.InputGroupBox.Controls.Add(Me.tbClientPort)
        Me.InputGroupBox.Location = New System.Drawing.Point(6, 6)
        Me.InputGroupBox.Name = "InputGroupBox"
        Me.InputGroupBox.Size = New System.Drawing.Size(420, 130)
        Me.InputGroupBox.TabIndex = 71
        Me.InputGroupBox.TabStop = False
        Me.InputGroupBox.Text = "Ingang (microfoon naar intercom)"
        '
        'lblInDevice
        '
        Me.lblInDevice.AutoSize = True
        Me.lblInDevice.Location = New System.Drawing.Point(10, 22)
        Me.lblInDevice.Name = "lblInDevice"
        Me.lblInDevice.Text = "Apparaat"
        '
        'cbInDevice
        '
        Me.cbInDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbInDevice.FormattingEnabled = True
        Me.cbInDevice.Location = New System.Drawing.Point(120, 19)
        Me.cbInDevice.Name = "cbInDevice"
        Me.cbInDevice.Size = New System.Drawing.Size(290, 21)
        Me.cbInDevice.TabIndex = 73
        '
        'lblClientProto
        '
        Me.lblClientProto.AutoSize = True
        Me.lblClientProto.Location = New System.Drawing.Point(10, 48)
        Me.lblClientProto.Name = "lblClientProto"
        Me.lblClientProto.Text = "Protocol"
        '
        'cbClientProto
        '
        Me.cbClientProto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbClientProto.FormattingEnabled = True
        Me.cbClientProto.Items.AddRange(New Object() {"UDP", "TCP"})
        Me.cbClientProto.Location = New System.Drawing.Point(120, 45)
        Me.cbClientProto.Name = "cbClientProto"
        Me.cbClientProto.Size = New System.Drawing.Size(80, 21)
        Me.cbClientProto.TabIndex = 75
        '
        'lblHost
        '
        Me.lblHost.AutoSize = True
        Me.lblHost.Location = New System.Drawing.Point(10, 74)
        Me.lblHost.Name = "lblHost"
        Me.lblHost.Text = "Bestemming"
        '
        'tbHost
        '
        Me.tbHost.Location = New System.Drawing.Point(120, 71)
        Me.tbHost.Name = "tbHost"
        Me.tbHost.Size = New System.Drawing.Size(140, 20)
        Me.tbHost.TabIndex = 77
        '
        'lblClientPort
        '
        Me.lblClientPort.AutoSize = True
        Me.lblClientPort.Location = New System.Drawing.Point(10, 100)
        Me.lblClientPort.Name = "lblClientPort"
        Me.lblClientPort.Text = "Poort"
        '
        'tbClientPort
        '
        Me.tbClientPort.Location = New System.Drawing.Point(120, 97)
        Me.tbClientPort.Name = "tbClientPort"
        Me.tbClientPort.Size = New System.Drawing.Size(60, 20)
        Me.tbClientPort.TabIndex = 79
        '
        'OutputGroupBox
        '
        Me.OutputGroupBox.Controls.Add(Me.lblOutDevice)
        Me.OutputGroupBox.Controls.Add(Me.cbOutDevice)
        Me.OutputGroupBox.Controls.Add(Me.lblServerProto)
        Me.OutputGroupBox.Controls.Add(Me.cbServerProto)
        Me.OutputGroupBox.Controls.Add(Me.lblServerPort)
        Me.OutputGroupBox.Controls.Add(Me.tbServerPort)
        Me.OutputGroupBox.Location = New System.Drawing.Point(440, 6)
        Me.OutputGroupBox.Name = "OutputGroupBox"
        Me.OutputGroupBox.Size = New System.Drawing.Size(420, 130)
        Me.OutputGroupBox.TabIndex = 80
        Me.OutputGroupBox.TabStop = False
        Me.OutputGroupBox.Text = "Uitgang (intercom naar luidspreker)"
        '
        'lblOutDevice
        '
        Me.lblOutDevice.AutoSize = True
        Me.lblOutDevice.Location = New System.Drawing.Point(10, 22)
        Me.lblOutDevice.Name = "lblOutDevice"
        Me.lblOutDevice.Text = "Apparaat"
        '
        'cbOutDevice
        '
        Me.cbOutDevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbOutDevice.FormattingEnabled = True
        Me.cbOutDevice.Location = New System.Drawing.Point(120, 19)
        Me.cbOutDevice.Name = "cbOutDevice"
        Me.cbOutDevice.Size = New System.Drawing.Size(290, 21)
        Me.cbOutDevice.TabIndex = 82
        '
        'lblServerProto
        '
        Me.lblServerProto.AutoSize = True
        Me.lblServerProto.Location = New System.Drawing.Point(10, 48)
        Me.lblServerProto.Name = "lblServerProto"
        Me.lblServerProto.Text = "Protocol"
        '
        'cbServerProto
        '
        Me.cbServerProto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbServerProto.FormattingEnabled = True
        Me.cbServerProto.Items.AddRange(New Object() {"UDP", "TCP"})
        Me.cbServerProto.Location = New System.Drawing.Point(120, 45)
        Me.cbServerProto.Name = "cbServerProto"
        Me.cbServerProto.Size = New System.Drawing.Size(80, 21)
        Me.cbServerProto.TabIndex = 84
        '
        'lblServerPort
        '
        Me.lblServerPort.AutoSize = True
        Me.lblServerPort.Location = New System.Drawing.Point(10, 74)
        Me.lblServerPort.Name = "lblServerPort"
        Me.lblServerPort.Text = "Audio poort"
        '
        'tbServerPort
        '
        Me.tbServerPort.Location = New System.Drawing.Point(120, 71)
        Me.tbServerPort.Name = "tbServerPort"
        Me.tbServerPort.Size = New System.Drawing.Size(60, 20)
        Me.tbServerPort.TabIndex = 86
        Me.tbServerPort.Text = "5004"
        '
        'lblAudioRate
        '
        Me.lblAudioRate.AutoSize = True
        Me.lblAudioRate.Location = New System.Drawing.Point(16, 152)
        Me.lblAudioRate.Name = "lblAudioRate"
        Me.lblAudioRate.Text = "Sample rate"
        '
        'AudioRate
        '
        Me.AudioRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AudioRate.FormattingEnabled = True
        Me.AudioRate.Items.AddRange(New Object() {"8000", "11025", "16000", "22050", "44100"})
        Me.AudioRate.Location = New System.Drawing.Point(126, 149)
        Me.AudioRate.Name = "AudioRate"
        Me.AudioRate.Size = New System.Drawing.Size(100, 21)
        Me.AudioRate.TabIndex = 88
        '
        'lblAudioCodec
        '
        Me.lblAudioCodec.AutoSize = True
        Me.lblAudioCodec.Location = New System.Drawing.Point(16, 178)
        Me.lblAudioCodec.Name = "lblAudioCodec"
        Me.lblAudioCodec.Text = "Codec"
        '
        'AudioCodec
        '
        Me.AudioCodec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AudioCodec.FormattingEnabled = True
        Me.AudioCodec.Items.AddRange(New Object() {"PCM", "ADPCM", "G711 a-law", "G711 u-law", "GSM 06.10", "MPEG Layer-3"})
        Me.AudioCodec.Location = New System.Drawing.Point(126, 175)
        Me.AudioCodec.Name = "AudioCodec"
        Me.AudioCodec.Size = New System.Drawing.Size(140, 21)
        Me.AudioCodec.TabIndex = 90
        '
        'VolumeControl
        '
        Me.VolumeControl.Enabled = True
        Me.VolumeControl.Location = New System.Drawing.Point(16, 220)
        Me.VolumeControl.Name = "VolumeControl"
        Me.VolumeControl.Size = New System.Drawing.Size(32, 32)
        Me.VolumeControl.TabIndex = 91
        '
        'waveIn
        '
        Me.waveIn.Enabled = True
        Me.waveIn.Location = New System.Drawing.Point(56, 220)
        Me.waveIn.Name = "waveIn"
        Me.waveIn.Size = New System.Drawing.Size(32, 32)
        Me.waveIn.TabIndex = 92
        '
        'waveOut
        '
        Me.waveOut.Enabled = True
        Me.waveOut.Location = New System.Drawing.Point(96, 220)
        Me.waveOut.Name = "waveOut"
        Me.waveOut.Size = New System.Drawing.Size(32, 32)
        Me.waveOut.TabIndex = 93
        '
        'codec1
        '
        Me.codec1.Enabled = True
        Me.codec1.Location = New System.Drawing.Point(136, 220)
        Me.codec1.Name = "codec1"
        Me.codec1.Size = New System.Drawing.Size(32, 32)
        Me.codec1.TabIndex = 94
        '
        'codec2
        '
        Me.codec2.Enabled = True
        Me.codec2.Location = New System.Drawing.Point(176, 220)
        Me.codec2.Name = "codec2"
        Me.codec2.Size = New System.Drawing.Size(32, 32)
        Me.codec2.TabIndex = 95
        '
        'ipServer
        '
        Me.ipServer.Enabled = True
        Me.ipServer.Location = New System.Drawing.Point(216, 220)
        Me.ipServer.Name = "ipServer"
        Me.ipServer.Size = New System.Drawing.Size(32, 32)
        Me.ipServer.TabIndex = 96
        '
        'ipClient
        '
        Me.ipClient.Enabled = True
        Me.ipClient.Location = New System.Drawing.Point(256, 220)
        Me.ipClient.Name = "ipClient"
        Me.ipClient.Size = New System.Drawing.Size(32, 32)
        Me.ipClient.TabIndex = 97
        '
        'TabServer
        '
        Me.TabServer.Controls.Add(Me.lblDataServerPort)
        Me.TabServer.Controls.Add(Me.DataServerPort)
        Me.TabServer.Controls.Add(Me.DataServerStart)
        Me.TabServer.Controls.Add(Me.DataServerAbort)
        Me.TabServer.Controls.Add(Me.lstConnections)
        Me.TabServer.Controls.Add(Me.lblStatus)
        Me.TabServer.Controls.Add(Me.DataRecieveTxt)
        Me.TabServer.Location = New System.Drawing.Point(4, 22)
        Me.TabServer.Name = "TabServer"
        Me.TabServer.Padding = New System.Windows.Forms.Padding(3)
        Me.TabServer.Size = New System.Drawing.Size(872, 522)
        Me.TabServer.TabIndex = 98
        Me.TabServer.Text = "Dataserver"
        Me.TabServer.UseVisualStyleBackColor = True
        '
        'lblDataServerPort
        '
        Me.lblDataServerPort.AutoSize = True
        Me.lblDataServerPort.Location = New System.Drawing.Point(10, 12)
        Me.lblDataServerPort.Name = "lblDataServerPort"
        Me.lblDataServerPort.Text = "Data poort"
        '
        'DataServerPort
        '
        Me.DataServerPort.Location = New System.Drawing.Point(120, 9)
        Me.DataServerPort.Name = "DataServerPort"
        Me.DataServerPort.Size = New System.Drawing.Size(60, 20)
        Me.DataServerPort.TabIndex = 100
        '
        'DataServerStart
        '
        Me.DataServerStart.Location = New System.Drawing.Point(200, 8)
        Me.DataServerStart.Name = "DataServerStart"
        Me.DataServerStart.Size = New System.Drawing.Size(100, 23)
        Me.DataServerStart.TabIndex = 101
        Me.DataServerStart.Text = "Start"
        Me.DataServerStart.UseVisualStyleBackColor = True
        '
        'DataServerAbort
        '
        Me.DataServerAbort.Location = New System.Drawing.Point(310, 8)
        Me.DataServerAbort.Name = "DataServerAbort"
        Me.DataServerAbort.Size = New System.Drawing.Size(100, 23)
        Me.DataServerAbort.TabIndex = 102
        Me.DataServerAbort.Text = "Stop"
        Me.DataServerAbort.UseVisualStyleBackColor = True
        '
        'lstConnections
        '
        Me.lstConnections.FormattingEnabled = True
        Me.lstConnections.Location = New System.Drawing.Point(10, 40)
        Me.lstConnections.Name = "lstConnections"
        Me.lstConnections.Size = New System.Drawing.Size(250, 472)
        Me.lstConnections.TabIndex = 103
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.Color.Pink
        Me.lblStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStatus.Location = New System.Drawing.Point(270, 40)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(290, 472)
        '
        'DataRecieveTxt
        '
        Me.DataRecieveTxt.Location = New System.Drawing.Point(570, 40)
        Me.DataRecieveTxt.Multiline = True
        Me.DataRecieveTxt.Name = "DataRecieveTxt"
        Me.DataRecieveTxt.ReadOnly = True
        Me.DataRecieveTxt.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataRecieveTxt.Size = New System.Drawing.Size(290, 472)
        Me.DataRecieveTxt.TabIndex = 105
        '
        'TabLog
        '
        Me.TabLog.Controls.Add(Me.lblDatum)
        Me.TabLog.Controls.Add(Me.DateTxtLabel)
        Me.TabLog.Controls.Add(Me.DeleteLog)
        Me.TabLog.Controls.Add(Me.SaveLog)
        Me.TabLog.Controls.Add(Me.PrintLog)
        Me.TabLog.Controls.Add(Me.CheckDaysGroupBox)
        Me.TabLog.Controls.Add(Me.LogGrid)
        Me.TabLog.Location = New System.Drawing.Point(4, 22)
        Me.TabLog.Name = "TabLog"
        Me.TabLog.Padding = New System.Windows.Forms.Padding(3)
        Me.TabLog.Size = New System.Drawing.Size(872, 522)
        Me.TabLog.TabIndex = 106
        Me.TabLog.Text = "Log"
        Me.TabLog.UseVisualStyleBackColor = True
        '
        'lblDatum
        '
        Me.lblDatum.AutoSize = True
        Me.lblDatum.Location = New System.Drawing.Point(10, 12)
        Me.lblDatum.Name = "lblDatum"
        Me.lblDatum.Text = "Datum:"
        '
        'DateTxtLabel
        '
        Me.DateTxtLabel.AutoSize = True
        Me.DateTxtLabel.Location = New System.Drawing.Point(60, 12)
        Me.DateTxtLabel.Name = "DateTxtLabel"
        '
        'DeleteLog
        '
        Me.DeleteLog.Location = New System.Drawing.Point(520, 7)
        Me.DeleteLog.Name = "DeleteLog"
        Me.DeleteLog.Size = New System.Drawing.Size(100, 23)
        Me.DeleteLog.TabIndex = 109
        Me.DeleteLog.Text = "Log wissen"
        Me.DeleteLog.UseVisualStyleBackColor = True
        '
        'SaveLog
        '
        Me.SaveLog.Location = New System.Drawing.Point(630, 7)
        Me.SaveLog.Name = "SaveLog"
        Me.SaveLog.Size = New System.Drawing.Size(100, 23)
        Me.SaveLog.TabIndex = 110
        Me.SaveLog.Text = "Log opslaan"
        Me.SaveLog.UseVisualStyleBackColor = True
        '
        'PrintLog
        '
        Me.PrintLog.Location = New System.Drawing.Point(740, 7)
        Me.PrintLog.Name = "PrintLog"
        Me.PrintLog.Size = New System.Drawing.Size(100, 23)
        Me.PrintLog.TabIndex = 111
        Me.PrintLog.Text = "Log printen"
        Me.PrintLog.UseVisualStyleBackColor = True
        '
        'CheckDaysGroupBox
        '
        Me.CheckDaysGroupBox.Controls.Add(Me.CheckDays1)
        Me.CheckDaysGroupBox.Controls.Add(Me.CheckDays8)
        Me.CheckDaysGroupBox.Controls.Add(Me.CheckDays30)
        Me.CheckDaysGroupBox.Controls.Add(Me.CheckDaysNolimit)
        Me.CheckDaysGroupBox.Location = New System.Drawing.Point(6, 34)
        Me.CheckDaysGroupBox.Name = "CheckDaysGroupBox"
        Me.CheckDaysGroupBox.Size = New System.Drawing.Size(860, 45)
        Me.CheckDaysGroupBox.TabIndex = 112
        Me.CheckDaysGroupBox.TabStop = False
        Me.CheckDaysGroupBox.Text = "Log bewaren"
        '
        'CheckDays1
        '
        Me.CheckDays1.AutoSize = True
        Me.CheckDays1.Location = New System.Drawing.Point(10, 18)
        Me.CheckDays1.Name = "CheckDays1"
        Me.CheckDays1.Size = New System.Drawing.Size(80, 17)
        Me.CheckDays1.TabIndex = 113
        Me.CheckDays1.Text = "1 dag"
        Me.CheckDays1.UseVisualStyleBackColor = True
        '
        'CheckDays8
        '
        Me.CheckDays8.AutoSize = True
        Me.CheckDays8.Location = New System.Drawing.Point(120, 18)
        Me.CheckDays8.Name = "CheckDays8"
        Me.CheckDays8.Size = New System.Drawing.Size(80, 17)
        Me.CheckDays8.TabIndex = 114
        Me.CheckDays8.Text = "8 dagen"
        Me.CheckDays8.UseVisualStyleBackColor = True
        '
        'CheckDays30
        '
        Me.CheckDays30.AutoSize = True
        Me.CheckDays30.Location = New System.Drawing.Point(230, 18)
        Me.CheckDays30.Name = "CheckDays30"
        Me.CheckDays30.Size = New System.Drawing.Size(80, 17)
        Me.CheckDays30.TabIndex = 115
        Me.CheckDays30.Text = "30 dagen"
        Me.CheckDays30.UseVisualStyleBackColor = True
        '
        'CheckDaysNolimit
        '
        Me.CheckDaysNolimit.AutoSize = True
        Me.CheckDaysNolimit.Location = New System.Drawing.Point(340, 18)
        Me.CheckDaysNolimit.Name = "CheckDaysNolimit"
        Me.CheckDaysNolimit.Size = New System.Drawing.Size(80, 17)
        Me.CheckDaysNolimit.TabIndex = 116
        Me.CheckDaysNolimit.Text = "Onbeperkt"
        Me.CheckDaysNolimit.UseVisualStyleBackColor = True
        '
        'LogGrid
        '
        Me.LogGrid.AllowUserToAddRows = False
        Me.LogGrid.AllowUserToDeleteRows = False
        Me.LogGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.LogGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.LogDate, Me.LogTime, Me.LogUser, Me.LogText, Me.LogSource})
        Me.LogGrid.Location = New System.Drawing.Point(6, 85)
        Me.LogGrid.Name = "LogGrid"
        Me.LogGrid.ReadOnly = True
        Me.LogGrid.RowHeadersVisible = False
        Me.LogGrid.Size = New System.Drawing.Size(860, 431)
        Me.LogGrid.TabIndex = 117
        '
        'LogDate
        '
        Me.LogDate.HeaderText = "Datum"
        Me.LogDate.Name = "LogDate"
        Me.LogDate.Width = 80
        '
        'LogTime
        '
        Me.LogTime.HeaderText = "Tijd"
        Me.LogTime.Name = "LogTime"
        Me.LogTime.Width = 70
        '
        'LogUser
        '
        Me.LogUser.HeaderText = "Gebruiker"
        Me.LogUser.Name = "LogUser"
        '
        'LogText
        '
        Me.LogText.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.LogText.HeaderText = "Omschrijving"
        Me.LogText.Name = "LogText"
        '
        'LogSource
        '
        Me.LogSource.HeaderText = "Bron"
        Me.LogSource.Name = "LogSource"
        '
        'RecieveTimer
        '
        Me.RecieveTimer.Enabled = True
        Me.RecieveTimer.Interval = 100
        '
        'DataTxtTimer
        '
        Me.DataTxtTimer.Interval = 500
        '
        'Config
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(880, 600)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.UserTxt)
        Me.Controls.Add(Me.Tabbladen)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Config"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuratie"
        CType(Me.LogGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CheckDaysGroupBox.ResumeLayout(False)
        Me.CheckDaysGroupBox.PerformLayout()
        Me.TabLog.ResumeLayout(False)
        Me.TabLog.PerformLayout()
        Me.TabServer.ResumeLayout(False)
        Me.TabServer.PerformLayout()
        CType(Me.ipClient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ipServer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.codec2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.codec1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.waveOut, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.waveIn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VolumeControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.OutputGroupBox.ResumeLayout(False)
        Me.OutputGroupBox.PerformLayout()
        Me.InputGroupBox.ResumeLayout(False)
        Me.InputGroupBox.PerformLayout()
        Me.TabAudio.ResumeLayout(False)
        Me.TabAudio.PerformLayout()
        CType(Me.AlarmToneInterval, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CallToneInterval, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MouseUpDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MouseDownDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientCallToneVolume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AlarmToneVolume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CallToneVolume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Clientvolume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IntercomVolume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Keybeep, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabGeluid.ResumeLayout(False)
        Me.TabGeluid.PerformLayout()
        CType(Me.CamGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabCameras.ResumeLayout(False)
        Me.TabCameras.PerformLayout()
        Me.ComGroupBox.ResumeLayout(False)
        Me.ComGroupBox.PerformLayout()
        CType(Me.IOGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabIO.ResumeLayout(False)
        Me.TabIO.PerformLayout()
        CType(Me.UserGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabGebruikers.ResumeLayout(False)
        Me.TabGebruikers.PerformLayout()
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabLocaties.ResumeLayout(False)
        Me.TabLocaties.PerformLayout()
        CType(Me.PCConfig, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LocalSettings.ResumeLayout(False)
        Me.LocalSettings.PerformLayout()
        Me.ServerGroupBox.ResumeLayout(False)
        Me.ServerGroupBox.PerformLayout()
        Me.TabAlgemeen.ResumeLayout(False)
        Me.TabAlgemeen.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Tabbladen.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents UserTxt As System.Windows.Forms.Label
    Friend WithEvents Tabbladen As System.Windows.Forms.TabControl
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents MenuStripExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStripLogout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenustripSync As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InfoStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents LicenseStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabAlgemeen As System.Windows.Forms.TabPage
    Friend WithEvents ServerGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents lblMainServerIP As System.Windows.Forms.Label
    Friend WithEvents MainServerIP As System.Windows.Forms.TextBox
    Friend WithEvents lblMainServerPort As System.Windows.Forms.Label
    Friend WithEvents MainServerPort As System.Windows.Forms.TextBox
    Friend WithEvents LocalSettings As System.Windows.Forms.GroupBox
    Friend WithEvents lblMyIP As System.Windows.Forms.Label
    Friend WithEvents MyIPCombo As System.Windows.Forms.ComboBox
    Friend WithEvents lblPCLink As System.Windows.Forms.Label
    Friend WithEvents PCLinkCombo As System.Windows.Forms.ComboBox
    Friend WithEvents DestinationDir As System.Windows.Forms.Button
    Friend WithEvents UserGroups As System.Windows.Forms.Button
    Friend WithEvents ClientGroupButton As System.Windows.Forms.Button
    Friend WithEvents PCConfig As System.Windows.Forms.DataGridView
    Friend WithEvents PCActive As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents PCStatus As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents PCDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PCIP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PCData As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ModeSelect As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents PCAudio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StatusNr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TabLocaties As System.Windows.Forms.TabPage
    Friend WithEvents DataGrid As System.Windows.Forms.DataGridView
    Friend WithEvents LocActive As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents LocName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LocSubName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LocIP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LocTcpPort As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LocUdpPort As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LocWebPort As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LocUserName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LocPassword As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LocPost1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LocPost2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LocPost3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LocPost4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LocPost5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LocPost6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LocPost7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LocPost8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LocPost9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LocPost10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LocPost11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LocPost12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LocPost13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LocPost14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LocPost15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LocPost16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TabGebruikers As System.Windows.Forms.TabPage
    Friend WithEvents UserGrid As System.Windows.Forms.DataGridView
    Friend WithEvents UserActive As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents FullName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UserName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Password As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Lic1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Lic2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Lic3 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents TabIO As System.Windows.Forms.TabPage
    Friend WithEvents IOGrid As System.Windows.Forms.DataGridView
    Friend WithEvents IOActive As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents IOLoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IOSubLoc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IOIP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IODataPort As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IOCard As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IO1Active As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents IO2Active As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ComGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ComActive As System.Windows.Forms.CheckBox
    Friend WithEvents ComRadio1 As System.Windows.Forms.RadioButton
    Friend WithEvents ComRadio2 As System.Windows.Forms.RadioButton
    Friend WithEvents ComRadio3 As System.Windows.Forms.RadioButton
    Friend WithEvents ComRadio4 As System.Windows.Forms.RadioButton
    Friend WithEvents ComRadio5 As System.Windows.Forms.RadioButton
    Friend WithEvents ComRadio6 As System.Windows.Forms.RadioButton
    Friend WithEvents ComRadio7 As System.Windows.Forms.RadioButton
    Friend WithEvents ComRadio8 As System.Windows.Forms.RadioButton
    Friend WithEvents TabCameras As System.Windows.Forms.TabPage
    Friend WithEvents CamGrid As System.Windows.Forms.DataGridView
    Friend WithEvents CamActive As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents CamDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CamIP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CamPort As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CamUserName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CamPassword As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TabGeluid As System.Windows.Forms.TabPage
    Friend WithEvents lblKeybeep As System.Windows.Forms.Label
    Friend WithEvents Keybeep As System.Windows.Forms.TrackBar
    Friend WithEvents lblIntercomVolume As System.Windows.Forms.Label
    Friend WithEvents IntercomVolume As System.Windows.Forms.TrackBar
    Friend WithEvents lblClientvolume As System.Windows.Forms.Label
    Friend WithEvents Clientvolume As System.Windows.Forms.TrackBar
    Friend WithEvents lblCallToneVolume As System.Windows.Forms.Label
    Friend WithEvents CallToneVolume As System.Windows.Forms.TrackBar
    Friend WithEvents lblAlarmToneVolume As System.Windows.Forms.Label
    Friend WithEvents AlarmToneVolume As System.Windows.Forms.TrackBar
    Friend WithEvents lblClientCallToneVolume As System.Windows.Forms.Label
    Friend WithEvents ClientCallToneVolume As System.Windows.Forms.TrackBar
    Friend WithEvents lblMouseDownDelay As System.Windows.Forms.Label
    Friend WithEvents MouseDownDelay As System.Windows.Forms.TrackBar
    Friend WithEvents lblMouseUpDelay As System.Windows.Forms.Label
    Friend WithEvents MouseUpDelay As System.Windows.Forms.TrackBar
    Friend WithEvents lblOproeptoon As System.Windows.Forms.Label
    Friend WithEvents Oproeptoon As System.Windows.Forms.TextBox
    Friend WithEvents CallToneRepeat As System.Windows.Forms.CheckBox
    Friend WithEvents lblCallToneInterval As System.Windows.Forms.Label
    Friend WithEvents CallToneInterval As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblAlarmtoon As System.Windows.Forms.Label
    Friend WithEvents Alarmtoon As System.Windows.Forms.TextBox
    Friend WithEvents AlarmToneRepeat As System.Windows.Forms.CheckBox
    Friend WithEvents lblAlarmToneInterval As System.Windows.Forms.Label
    Friend WithEvents AlarmToneInterval As System.Windows.Forms.NumericUpDown
    Friend WithEvents TabAudio As System.Windows.Forms.TabPage
    Friend WithEvents InputGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents lblInDevice As System.Windows.Forms.Label
    Friend WithEvents cbInDevice As System.Windows.Forms.ComboBox
    Friend WithEvents lblClientProto As System.Windows.Forms.Label
    Friend WithEvents cbClientProto As System.Windows.Forms.ComboBox
    Friend WithEvents lblHost As System.Windows.Forms.Label
    Friend WithEvents tbHost As System.Windows.Forms.TextBox
    Friend WithEvents lblClientPort As System.Windows.Forms.Label
    Friend WithEvents tbClientPort As System.Windows.Forms.TextBox
    Friend WithEvents OutputGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents lblOutDevice As System.Windows.Forms.Label
    Friend WithEvents cbOutDevice As System.Windows.Forms.ComboBox
    Friend WithEvents lblServerProto As System.Windows.Forms.Label
    Friend WithEvents cbServerProto As System.Windows.Forms.ComboBox
    Friend WithEvents lblServerPort As System.Windows.Forms.Label
    Friend WithEvents tbServerPort As System.Windows.Forms.TextBox
    Friend WithEvents lblAudioRate As System.Windows.Forms.Label
    Friend WithEvents AudioRate As System.Windows.Forms.ComboBox
    Friend WithEvents lblAudioCodec As System.Windows.Forms.Label
    Friend WithEvents AudioCodec As System.Windows.Forms.ComboBox
    Friend WithEvents VolumeControl As AxVCProX.AxvcproVolumeControl
    Friend WithEvents waveIn As AxVCProX.AxvcproWaveIn
    Friend WithEvents waveOut As AxVCProX.AxvcproWaveOut
    Friend WithEvents codec1 As AxVCProX.AxvcproCodec
    Friend WithEvents codec2 As AxVCProX.AxvcproCodec
    Friend WithEvents ipServer As AxVCProX.AxvcproIPServer
    Friend WithEvents ipClient As AxVCProX.AxvcproIPClient
    Friend WithEvents TabServer As System.Windows.Forms.TabPage
    Friend WithEvents lblDataServerPort As System.Windows.Forms.Label
    Friend WithEvents DataServerPort As System.Windows.Forms.TextBox
    Friend WithEvents DataServerStart As System.Windows.Forms.Button
    Friend WithEvents DataServerAbort As System.Windows.Forms.Button
    Friend WithEvents lstConnections As System.Windows.Forms.ListBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents DataRecieveTxt As System.Windows.Forms.TextBox
    Friend WithEvents TabLog As System.Windows.Forms.TabPage
    Friend WithEvents lblDatum As System.Windows.Forms.Label
    Friend WithEvents DateTxtLabel As System.Windows.Forms.Label
    Friend WithEvents DeleteLog As System.Windows.Forms.Button
    Friend WithEvents SaveLog As System.Windows.Forms.Button
    Friend WithEvents PrintLog As System.Windows.Forms.Button
    Friend WithEvents CheckDaysGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents CheckDays1 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckDays8 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckDays30 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckDaysNolimit As System.Windows.Forms.RadioButton
    Friend WithEvents LogGrid As System.Windows.Forms.DataGridView
    Friend WithEvents LogDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LogTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LogUser As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LogText As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LogSource As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolTipText As System.Windows.Forms.ToolTip
    Friend WithEvents RecieveTimer As System.Windows.Forms.Timer
    Friend WithEvents DataTxtTimer As System.Windows.Forms.Timer
    Friend WithEvents BackgroundLogSave As System.ComponentModel.BackgroundWorker
    Friend WithEvents Tcp1 As Dart.Sockets.Tcp
End Class
