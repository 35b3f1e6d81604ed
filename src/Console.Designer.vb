Partial Class Console
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Console))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DockTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SecondTimer = New System.Windows.Forms.Timer(Me.components)
        Me.IconList = New System.Windows.Forms.ImageList(Me.components)
        Me.DisplayGrid = New System.Windows.Forms.DataGridView()
        Me.GridText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KeyRepeatTimer = New System.Windows.Forms.Timer(Me.components)
        Me.WachtrijTimer = New System.Windows.Forms.Timer(Me.components)
        Me.CallToneTimer = New System.Windows.Forms.Timer(Me.components)
        Me.TestConnections = New System.ComponentModel.BackgroundWorker()
        Me.ConnCheckTimer = New System.Windows.Forms.Timer(Me.components)
        Me.AxisScreen = New AxAXISMEDIACONTROLLib.AxAxisMediaControl()
        Me.ResetTalkTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SplashTimer = New System.Windows.Forms.Timer(Me.components)
        Me.KlokTimer = New System.Windows.Forms.Timer(Me.components)
        Me.AlarmToneTimer = New System.Windows.Forms.Timer(Me.components)
        Me.AudioPlayer = New AxWAV_Player_Recorder.AxcWave()
        Me.NoConGifTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.BackgroundNoConAnimation = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundLogSave = New System.ComponentModel.BackgroundWorker()
        Me.PrivateButton = New System.Windows.Forms.PictureBox()
        Me.NoConnAnimation = New System.Windows.Forms.PictureBox()
        Me.AlarmButton = New System.Windows.Forms.PictureBox()
        Me.NetworkButton = New System.Windows.Forms.PictureBox()
        Me.WarningButton = New System.Windows.Forms.PictureBox()
        Me.CallerButton = New System.Windows.Forms.PictureBox()
        Me.OffButton = New System.Windows.Forms.PictureBox()
        Me.Wallpaper = New System.Windows.Forms.PictureBox()
        Me.IconButton1 = New System.Windows.Forms.PictureBox()
        Me.IconButton2 = New System.Windows.Forms.PictureBox()
        Me.IconButton3 = New System.Windows.Forms.PictureBox()
        Me.IconButton4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Banner = New System.Windows.Forms.PictureBox()
        Me.Device = New System.Windows.Forms.PictureBox()
        Me.DefaultAudioTimer = New System.Windows.Forms.Timer(Me.components)
        Me.BlokkeerButton1Timer = New System.Windows.Forms.Timer(Me.components)
        Me.Server1 = New Dart.Sockets.Server(Me.components)
        CType(Me.DisplayGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxisScreen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AudioPlayer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PrivateButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NoConnAnimation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AlarmButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NetworkButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WarningButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CallerButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OffButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Wallpaper, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconButton1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconButton2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconButton3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IconButton4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Banner, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Device, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DockTimer
        '
        Me.DockTimer.Interval = 5000
        '
        'SecondTimer
        '
        Me.SecondTimer.Enabled = True
        Me.SecondTimer.Interval = 1000
        '
        'IconList
        '
        Me.IconList.ImageStream = CType(resources.GetObject("IconList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.IconList.TransparentColor = System.Drawing.Color.Transparent
        Me.IconList.Images.SetKeyName(0, "PhoneIcon.gif")
        Me.IconList.Images.SetKeyName(1, "ConfigIcon.gif")
        Me.IconList.Images.SetKeyName(2, "PhoneOnhookIcon.gif")
        Me.IconList.Images.SetKeyName(3, "Speak.gif")
        '
        'DisplayGrid
        '
        Me.DisplayGrid.AllowUserToAddRows = False
        Me.DisplayGrid.AllowUserToDeleteRows = False
        Me.DisplayGrid.AllowUserToResizeColumns = False
        Me.DisplayGrid.AllowUserToResizeRows = False
        Me.DisplayGrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DisplayGrid.BackgroundColor = System.Drawing.Color.Black
        Me.DisplayGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DisplayGrid.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DisplayGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DisplayGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DisplayGrid.ColumnHeadersVisible = False
        Me.DisplayGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.GridText})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DisplayGrid.DefaultCellStyle = DataGridViewCellStyle3
        Me.DisplayGrid.GridColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(5, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.DisplayGrid.Location = New System.Drawing.Point(22, 67)
        Me.DisplayGrid.MultiSelect = False
        Me.DisplayGrid.Name = "DisplayGrid"
        Me.DisplayGrid.ReadOnly = True
        Me.DisplayGrid.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DisplayGrid.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DisplayGrid.RowHeadersVisible = False
        Me.DisplayGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DisplayGrid.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.DisplayGrid.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.DisplayGrid.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.White
        Me.DisplayGrid.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.DisplayGrid.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
        Me.DisplayGrid.RowTemplate.Height = 15
        Me.DisplayGrid.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DisplayGrid.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DisplayGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DisplayGrid.Size = New System.Drawing.Size(191, 261)
        Me.DisplayGrid.TabIndex = 7
        Me.DisplayGrid.Visible = False
        '
        'GridText
        '
        Me.GridText.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridText.DefaultCellStyle = DataGridViewCellStyle2
        Me.GridText.HeaderText = "GridText"
        Me.GridText.Name = "GridText"
        Me.GridText.ReadOnly = True
        '
        'WachtrijTimer
        '
        Me.WachtrijTimer.Enabled = True
        Me.WachtrijTimer.Interval = 300
        '
        'CallToneTimer
        '
        Me.CallToneTimer.Interval = 5000
        '
        'TestConnections
        '
        Me.TestConnections.WorkerSupportsCancellation = True
        '
        'ConnCheckTimer
        '
        Me.ConnCheckTimer.Enabled = True
        Me.ConnCheckTimer.Interval = 10000
        '
        'AxisScreen
        '
        Me.AxisScreen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AxisScreen.Enabled = True
        Me.AxisScreen.Location = New System.Drawing.Point(19, 171)
        Me.AxisScreen.Name = "AxisScreen"
        Me.AxisScreen.OcxState = CType(resources.GetObject("AxisScreen.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxisScreen.Size = New System.Drawing.Size(192, 146)
        Me.AxisScreen.TabIndex = 14
        Me.AxisScreen.Visible = False
        '
        'ResetTalkTimer
        '
        Me.ResetTalkTimer.Interval = 200
        '
        'SplashTimer
        '
        Me.SplashTimer.Interval = 7000
        '
        'KlokTimer
        '
        Me.KlokTimer.Enabled = True
        Me.KlokTimer.Interval = 1000
        '
        'AlarmToneTimer
        '
        Me.AlarmToneTimer.Interval = 5000
        '
        'AudioPlayer
        '
        Me.AudioPlayer.Enabled = True
        Me.AudioPlayer.Location = New System.Drawing.Point(48, 397)
        Me.AudioPlayer.Name = "AudioPlayer"
        Me.AudioPlayer.OcxState = CType(resources.GetObject("AudioPlayer.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AudioPlayer.Size = New System.Drawing.Size(40, 40)
        Me.AudioPlayer.TabIndex = 11
        Me.AudioPlayer.Visible = False
        '
        'NoConGifTimer
        '
        Me.NoConGifTimer.Interval = 9000
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Gif1.gif")
        Me.ImageList1.Images.SetKeyName(1, "Gif2.gif")
        Me.ImageList1.Images.SetKeyName(2, "Gif3.gif")
        Me.ImageList1.Images.SetKeyName(3, "Gif4.gif")
        Me.ImageList1.Images.SetKeyName(4, "Gif5.gif")
        Me.ImageList1.Images.SetKeyName(5, "Gif6.gif")
        Me.ImageList1.Images.SetKeyName(6, "Gif7.gif")
        Me.ImageList1.Images.SetKeyName(7, "Gif8.gif")
        Me.ImageList1.Images.SetKeyName(8, "Gif9.gif")
        Me.ImageList1.Images.SetKeyName(9, "Gif10.gif")
        '
        'BackgroundNoConAnimation
        '
        Me.BackgroundNoConAnimation.WorkerSupportsCancellation = True
        '
        'PrivateButton
        '
        Me.PrivateButton.Image = Global.BradeRio.My.Resources.Resources.PrivateOff
        Me.PrivateButton.Location = New System.Drawing.Point(22, 397)
        Me.PrivateButton.Name = "PrivateButton"
        Me.PrivateButton.Size = New System.Drawing.Size(32, 32)
        Me.PrivateButton.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PrivateButton.TabIndex = 17
        Me.PrivateButton.TabStop = False
        '
        'NoConnAnimation
        '
        Me.NoConnAnimation.BackColor = System.Drawing.Color.Black
        Me.NoConnAnimation.Location = New System.Drawing.Point(63, 269)
        Me.NoConnAnimation.Name = "NoConnAnimation"
        Me.NoConnAnimation.Size = New System.Drawing.Size(111, 35)
        Me.NoConnAnimation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.NoConnAnimation.TabIndex = 16
        Me.NoConnAnimation.TabStop = False
        Me.NoConnAnimation.Visible = False
        '
        'AlarmButton
        '
        Me.AlarmButton.Image = Global.BradeRio.My.Resources.Resources.InputAlarmOff
        Me.AlarmButton.Location = New System.Drawing.Point(86, 397)
        Me.AlarmButton.Name = "AlarmButton"
        Me.AlarmButton.Size = New System.Drawing.Size(32, 32)
        Me.AlarmButton.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.AlarmButton.TabIndex = 15
        Me.AlarmButton.TabStop = False
        '
        'NetworkButton
        '
        Me.NetworkButton.Image = Global.BradeRio.My.Resources.Resources.Network_Off
        Me.NetworkButton.Location = New System.Drawing.Point(150, 397)
        Me.NetworkButton.Name = "NetworkButton"
        Me.NetworkButton.Size = New System.Drawing.Size(32, 32)
        Me.NetworkButton.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.NetworkButton.TabIndex = 13
        Me.NetworkButton.TabStop = False
        '
        'WarningButton
        '
        Me.WarningButton.Image = Global.BradeRio.My.Resources.Resources.Warning_Off
        Me.WarningButton.Location = New System.Drawing.Point(118, 397)
        Me.WarningButton.Name = "WarningButton"
        Me.WarningButton.Size = New System.Drawing.Size(32, 32)
        Me.WarningButton.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.WarningButton.TabIndex = 12
        Me.WarningButton.TabStop = False
        '
        'CallerButton
        '
        Me.CallerButton.Image = Global.BradeRio.My.Resources.Resources.Call_List_Led_Off
        Me.CallerButton.Location = New System.Drawing.Point(54, 397)
        Me.CallerButton.Name = "CallerButton"
        Me.CallerButton.Size = New System.Drawing.Size(32, 32)
        Me.CallerButton.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CallerButton.TabIndex = 10
        Me.CallerButton.TabStop = False
        '
        'OffButton
        '
        Me.OffButton.Image = Global.BradeRio.My.Resources.Resources.Offbutton_Off
        Me.OffButton.Location = New System.Drawing.Point(182, 397)
        Me.OffButton.Name = "OffButton"
        Me.OffButton.Size = New System.Drawing.Size(32, 32)
        Me.OffButton.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.OffButton.TabIndex = 1
        Me.OffButton.TabStop = False
        '
        'Wallpaper
        '
        Me.Wallpaper.BackColor = System.Drawing.Color.Black
        Me.Wallpaper.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wallpaper.Location = New System.Drawing.Point(19, 67)
        Me.Wallpaper.Name = "Wallpaper"
        Me.Wallpaper.Size = New System.Drawing.Size(196, 261)
        Me.Wallpaper.TabIndex = 9
        Me.Wallpaper.TabStop = False
        Me.Wallpaper.Visible = False
        '
        'IconButton1
        '
        Me.IconButton1.BackColor = System.Drawing.Color.Blue
        Me.IconButton1.Enabled = False
        Me.IconButton1.Location = New System.Drawing.Point(28, 334)
        Me.IconButton1.Name = "IconButton1"
        Me.IconButton1.Size = New System.Drawing.Size(40, 40)
        Me.IconButton1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.IconButton1.TabIndex = 6
        Me.IconButton1.TabStop = False
        '
        'IconButton2
        '
        Me.IconButton2.BackColor = System.Drawing.Color.Blue
        Me.IconButton2.Enabled = False
        Me.IconButton2.Location = New System.Drawing.Point(74, 334)
        Me.IconButton2.Name = "IconButton2"
        Me.IconButton2.Size = New System.Drawing.Size(40, 40)
        Me.IconButton2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.IconButton2.TabIndex = 5
        Me.IconButton2.TabStop = False
        '
        'IconButton3
        '
        Me.IconButton3.BackColor = System.Drawing.Color.Blue
        Me.IconButton3.Enabled = False
        Me.IconButton3.Location = New System.Drawing.Point(120, 334)
        Me.IconButton3.Name = "IconButton3"
        Me.IconButton3.Size = New System.Drawing.Size(40, 40)
        Me.IconButton3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.IconButton3.TabIndex = 4
        Me.IconButton3.TabStop = False
        '
        'IconButton4
        '
        Me.IconButton4.BackColor = System.Drawing.Color.Blue
        Me.IconButton4.Enabled = False
        Me.IconButton4.Location = New System.Drawing.Point(166, 334)
        Me.IconButton4.Name = "IconButton4"
        Me.IconButton4.Size = New System.Drawing.Size(40, 40)
        Me.IconButton4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.IconButton4.TabIndex = 3
        Me.IconButton4.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Blue
        Me.PictureBox1.Location = New System.Drawing.Point(22, 328)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(191, 52)
        Me.PictureBox1.TabIndex = 8
        Me.PictureBox1.TabStop = False
        '
        'Banner
        '
        Me.Banner.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Banner.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Banner.Location = New System.Drawing.Point(19, 44)
        Me.Banner.Name = "Banner"
        Me.Banner.Size = New System.Drawing.Size(196, 17)
        Me.Banner.TabIndex = 2
        Me.Banner.TabStop = False
        '
        'Device
        '
        Me.Device.BackColor = System.Drawing.Color.Transparent
        Me.Device.BackgroundImage = Global.BradeRio.My.Resources.Resources.IphoneConsoleClock
        Me.Device.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Device.Location = New System.Drawing.Point(-1, 0)
        Me.Device.Name = "Device"
        Me.Device.Size = New System.Drawing.Size(235, 457)
        Me.Device.TabIndex = 0
        Me.Device.TabStop = False
        Me.Device.WaitOnLoad = True
        '
        'BlokkeerButton1Timer
        '
        Me.BlokkeerButton1Timer.Interval = 2000
        '
        'Server1
        '
        Me.Server1.Backlog = 20
        Me.Server1.SynchronizingObject = Me
        '
        'Console
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(232, 456)
        Me.ControlBox = False
        Me.Controls.Add(Me.PrivateButton)
        Me.Controls.Add(Me.NoConnAnimation)
        Me.Controls.Add(Me.AlarmButton)
        Me.Controls.Add(Me.NetworkButton)
        Me.Controls.Add(Me.WarningButton)
        Me.Controls.Add(Me.CallerButton)
        Me.Controls.Add(Me.OffButton)
        Me.Controls.Add(Me.AxisScreen)
        Me.Controls.Add(Me.AudioPlayer)
        Me.Controls.Add(Me.Wallpaper)
        Me.Controls.Add(Me.IconButton1)
        Me.Controls.Add(Me.IconButton2)
        Me.Controls.Add(Me.IconButton3)
        Me.Controls.Add(Me.IconButton4)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.DisplayGrid)
        Me.Controls.Add(Me.Banner)
        Me.Controls.Add(Me.Device)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(900, 100)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Console"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.[Hide]
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        CType(Me.DisplayGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxisScreen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AudioPlayer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PrivateButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NoConnAnimation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AlarmButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NetworkButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WarningButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CallerButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OffButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Wallpaper, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconButton1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconButton2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconButton3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IconButton4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Banner, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Device, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Device As PictureBox
    Friend WithEvents OffButton As PictureBox
    Friend WithEvents DockTimer As Timer
    Friend WithEvents Banner As System.Windows.Forms.PictureBox
End Class
