Partial Class LargeConsole
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LargeConsole))
        Me.PagePointer = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ScrollTimer = New System.Windows.Forms.Timer(Me.components)
        Me.AxisScreen = New AxAXISMEDIACONTROLLib.AxAxisMediaControl()
        Me.Blink = New System.Windows.Forms.Timer(Me.components)
        Me.ClientButton = New System.Windows.Forms.PictureBox()
        Me.IntercomButton = New System.Windows.Forms.PictureBox()
        Me.ShowCam = New System.Windows.Forms.PictureBox()
        Me.Pin = New System.Windows.Forms.PictureBox()
        Me.MoveSPButton = New System.Windows.Forms.PictureBox()
        Me.DelSPButton = New System.Windows.Forms.PictureBox()
        Me.EditSPButton = New System.Windows.Forms.PictureBox()
        Me.SPButPicture17 = New System.Windows.Forms.PictureBox()
        Me.SPButPicture18 = New System.Windows.Forms.PictureBox()
        Me.SPButPicture19 = New System.Windows.Forms.PictureBox()
        Me.SPButPicture20 = New System.Windows.Forms.PictureBox()
        Me.SPButPicture9 = New System.Windows.Forms.PictureBox()
        Me.SPButPicture10 = New System.Windows.Forms.PictureBox()
        Me.SPButPicture11 = New System.Windows.Forms.PictureBox()
        Me.SPButPicture12 = New System.Windows.Forms.PictureBox()
        Me.SPButPicture13 = New System.Windows.Forms.PictureBox()
        Me.SPButPicture14 = New System.Windows.Forms.PictureBox()
        Me.SPButPicture15 = New System.Windows.Forms.PictureBox()
        Me.SPButPicture16 = New System.Windows.Forms.PictureBox()
        Me.SPButPicture5 = New System.Windows.Forms.PictureBox()
        Me.SPButPicture6 = New System.Windows.Forms.PictureBox()
        Me.SPButPicture7 = New System.Windows.Forms.PictureBox()
        Me.SPButPicture8 = New System.Windows.Forms.PictureBox()
        Me.SPButPicture4 = New System.Windows.Forms.PictureBox()
        Me.SPButPicture3 = New System.Windows.Forms.PictureBox()
        Me.SPButPicture2 = New System.Windows.Forms.PictureBox()
        Me.SPButPicture1 = New System.Windows.Forms.PictureBox()
        Me.SelectPicture = New System.Windows.Forms.PictureBox()
        Me.NewSPButton = New System.Windows.Forms.PictureBox()
        Me.PageUp = New System.Windows.Forms.PictureBox()
        Me.PageDown = New System.Windows.Forms.PictureBox()
        Me.OffButton = New System.Windows.Forms.PictureBox()
        Me.LargeDevice = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.AxisScreen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IntercomButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShowCam, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MoveSPButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DelSPButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EditSPButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SPButPicture17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SPButPicture18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SPButPicture19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SPButPicture20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SPButPicture9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SPButPicture10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SPButPicture11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SPButPicture12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SPButPicture13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SPButPicture14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SPButPicture15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SPButPicture16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SPButPicture5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SPButPicture6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SPButPicture7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SPButPicture8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SPButPicture4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SPButPicture3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SPButPicture2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SPButPicture1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SelectPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NewSPButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PageUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PageDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OffButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeDevice, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PagePointer
        '
        Me.PagePointer.BackColor = System.Drawing.Color.Black
        Me.PagePointer.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PagePointer.ForeColor = System.Drawing.Color.Lime
        Me.PagePointer.Location = New System.Drawing.Point(425, 12)
        Me.PagePointer.Name = "PagePointer"
        Me.PagePointer.ReadOnly = True
        Me.PagePointer.ShortcutsEnabled = False
        Me.PagePointer.Size = New System.Drawing.Size(43, 24)
        Me.PagePointer.TabIndex = 31
        Me.PagePointer.TabStop = False
        Me.PagePointer.Text = "1"
        Me.PagePointer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.PagePointer.WordWrap = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(377, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 15)
        Me.Label1.TabIndex = 32
        Me.Label1.Text = "Pagina"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AxisScreen
        '
        Me.AxisScreen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AxisScreen.Enabled = True
        Me.AxisScreen.Location = New System.Drawing.Point(22, 44)
        Me.AxisScreen.Name = "AxisScreen"
        Me.AxisScreen.OcxState = CType(resources.GetObject("AxisScreen.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxisScreen.Size = New System.Drawing.Size(453, 341)
        Me.AxisScreen.TabIndex = 35
        Me.AxisScreen.Visible = False
        '
        'Blink
        '
        Me.Blink.Enabled = True
        Me.Blink.Interval = 300
        '
        'ClientButton
        '
        Me.ClientButton.Image = My.Resources.Resources.ClientOff
        Me.ClientButton.Location = New System.Drawing.Point(256, 9)
        Me.ClientButton.Name = "ClientButton"
        Me.ClientButton.Size = New System.Drawing.Size(100, 32)
        Me.ClientButton.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ClientButton.TabIndex = 42
        Me.ClientButton.TabStop = False
        '
        'IntercomButton
        '
        Me.IntercomButton.Image = My.Resources.Resources.IntercomOn
        Me.IntercomButton.Location = New System.Drawing.Point(145, 9)
        Me.IntercomButton.Name = "IntercomButton"
        Me.IntercomButton.Size = New System.Drawing.Size(100, 32)
        Me.IntercomButton.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.IntercomButton.TabIndex = 41
        Me.IntercomButton.TabStop = False
        '
        'ShowCam
        '
        Me.ShowCam.Image = My.Resources.Resources.CamOff
        Me.ShowCam.Location = New System.Drawing.Point(151, 397)
        Me.ShowCam.Name = "ShowCam"
        Me.ShowCam.Size = New System.Drawing.Size(32, 32)
        Me.ShowCam.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ShowCam.TabIndex = 40
        Me.ShowCam.TabStop = False
        '
        'Pin
        '
        Me.Pin.BackColor = System.Drawing.Color.Black
        Me.Pin.Image = My.Resources.Resources.PinUnlocked
        Me.Pin.Location = New System.Drawing.Point(29, 14)
        Me.Pin.Name = "Pin"
        Me.Pin.Size = New System.Drawing.Size(28, 24)
        Me.Pin.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pin.TabIndex = 39
        Me.Pin.TabStop = False
        '
        'MoveSPButton
        '
        Me.MoveSPButton.Image = CType(resources.GetObject("MoveSPButton.Image"), System.Drawing.Image)
        Me.MoveSPButton.Location = New System.Drawing.Point(119, 397)
        Me.MoveSPButton.Name = "MoveSPButton"
        Me.MoveSPButton.Size = New System.Drawing.Size(32, 32)
        Me.MoveSPButton.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.MoveSPButton.TabIndex = 38
        Me.MoveSPButton.TabStop = False
        '
        'DelSPButton
        '
        Me.DelSPButton.Image = My.Resources.Resources.MinusSignOff
        Me.DelSPButton.Location = New System.Drawing.Point(87, 397)
        Me.DelSPButton.Name = "DelSPButton"
        Me.DelSPButton.Size = New System.Drawing.Size(32, 32)
        Me.DelSPButton.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.DelSPButton.TabIndex = 37
        Me.DelSPButton.TabStop = False
        '
        'EditSPButton
        '
        Me.EditSPButton.Image = CType(resources.GetObject("EditSPButton.Image"), System.Drawing.Image)
        Me.EditSPButton.Location = New System.Drawing.Point(55, 397)
        Me.EditSPButton.Name = "EditSPButton"
        Me.EditSPButton.Size = New System.Drawing.Size(32, 32)
        Me.EditSPButton.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.EditSPButton.TabIndex = 34
        Me.EditSPButton.TabStop = False
        '
        'SPButPicture17
        '
        Me.SPButPicture17.BackColor = System.Drawing.Color.Black
        Me.SPButPicture17.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.SPButPicture17.Location = New System.Drawing.Point(35, 318)
        Me.SPButPicture17.Name = "SPButPicture17"
        Me.SPButPicture17.Size = New System.Drawing.Size(100, 55)
        Me.SPButPicture17.TabIndex = 26
        Me.SPButPicture17.TabStop = False
        Me.SPButPicture17.Visible = False
        '
        'SPButPicture18
        '
        Me.SPButPicture18.BackColor = System.Drawing.Color.Black
        Me.SPButPicture18.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.SPButPicture18.Location = New System.Drawing.Point(146, 318)
        Me.SPButPicture18.Name = "SPButPicture18"
        Me.SPButPicture18.Size = New System.Drawing.Size(100, 55)
        Me.SPButPicture18.TabIndex = 25
        Me.SPButPicture18.TabStop = False
        Me.SPButPicture18.Visible = False
        '
        'SPButPicture19
        '
        Me.SPButPicture19.BackColor = System.Drawing.Color.Black
        Me.SPButPicture19.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.SPButPicture19.Location = New System.Drawing.Point(257, 318)
        Me.SPButPicture19.Name = "SPButPicture19"
        Me.SPButPicture19.Size = New System.Drawing.Size(100, 55)
        Me.SPButPicture19.TabIndex = 24
        Me.SPButPicture19.TabStop = False
        Me.SPButPicture19.Visible = False
        '
        'SPButPicture20
        '
        Me.SPButPicture20.BackColor = System.Drawing.Color.Black
        Me.SPButPicture20.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.SPButPicture20.Location = New System.Drawing.Point(368, 318)
        Me.SPButPicture20.Name = "SPButPicture20"
        Me.SPButPicture20.Size = New System.Drawing.Size(100, 55)
        Me.SPButPicture20.TabIndex = 23
        Me.SPButPicture20.TabStop = False
        Me.SPButPicture20.Visible = False
        '
        'SPButPicture9
        '
        Me.SPButPicture9.BackColor = System.Drawing.Color.Black
        Me.SPButPicture9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.SPButPicture9.Location = New System.Drawing.Point(35, 185)
        Me.SPButPicture9.Name = "SPButPicture9"
        Me.SPButPicture9.Size = New System.Drawing.Size(100, 55)
        Me.SPButPicture9.TabIndex = 18
        Me.SPButPicture9.TabStop = False
        Me.SPButPicture9.Visible = False
        '
        'SPButPicture10
        '
        Me.SPButPicture10.BackColor = System.Drawing.Color.Black
        Me.SPButPicture10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.SPButPicture10.Location = New System.Drawing.Point(146, 185)
        Me.SPButPicture10.Name = "SPButPicture10"
        Me.SPButPicture10.Size = New System.Drawing.Size(100, 55)
        Me.SPButPicture10.TabIndex = 17
        Me.SPButPicture10.TabStop = False
        Me.SPButPicture10.Visible = False
        '
        'SPButPicture11
        '
        Me.SPButPicture11.BackColor = System.Drawing.Color.Black
        Me.SPButPicture11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.SPButPicture11.Location = New System.Drawing.Point(257, 185)
        Me.SPButPicture11.Name = "SPButPicture11"
        Me.SPButPicture11.Size = New System.Drawing.Size(100, 55)
        Me.SPButPicture11.TabIndex = 16
        Me.SPButPicture11.TabStop = False
        Me.SPButPicture11.Visible = False
        '
        'SPButPicture12
        '
        Me.SPButPicture12.BackColor = System.Drawing.Color.Black
        Me.SPButPicture12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.SPButPicture12.Location = New System.Drawing.Point(368, 185)
        Me.SPButPicture12.Name = "SPButPicture12"
        Me.SPButPicture12.Size = New System.Drawing.Size(100, 55)
        Me.SPButPicture12.TabIndex = 15
        Me.SPButPicture12.TabStop = False
        Me.SPButPicture12.Visible = False
        '
        'SPButPicture13
        '
        Me.SPButPicture13.BackColor = System.Drawing.Color.Black
        Me.SPButPicture13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.SPButPicture13.Location = New System.Drawing.Point(35, 251)
        Me.SPButPicture13.Name = "SPButPicture13"
        Me.SPButPicture13.Size = New System.Drawing.Size(100, 55)
        Me.SPButPicture13.TabIndex = 14
        Me.SPButPicture13.TabStop = False
        Me.SPButPicture13.Visible = False
        '
        'SPButPicture14
        '
        Me.SPButPicture14.BackColor = System.Drawing.Color.Black
        Me.SPButPicture14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.SPButPicture14.Location = New System.Drawing.Point(146, 251)
        Me.SPButPicture14.Name = "SPButPicture14"
        Me.SPButPicture14.Size = New System.Drawing.Size(100, 55)
        Me.SPButPicture14.TabIndex = 13
        Me.SPButPicture14.TabStop = False
        Me.SPButPicture14.Visible = False
        '
        'SPButPicture15
        '
        Me.SPButPicture15.BackColor = System.Drawing.Color.Black
        Me.SPButPicture15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.SPButPicture15.Location = New System.Drawing.Point(257, 251)
        Me.SPButPicture15.Name = "SPButPicture15"
        Me.SPButPicture15.Size = New System.Drawing.Size(100, 55)
        Me.SPButPicture15.TabIndex = 12
        Me.SPButPicture15.TabStop = False
        Me.SPButPicture15.Visible = False
        '
        'SPButPicture16
        '
        Me.SPButPicture16.BackColor = System.Drawing.Color.Black
        Me.SPButPicture16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.SPButPicture16.Location = New System.Drawing.Point(368, 251)
        Me.SPButPicture16.Name = "SPButPicture16"
        Me.SPButPicture16.Size = New System.Drawing.Size(100, 55)
        Me.SPButPicture16.TabIndex = 11
        Me.SPButPicture16.TabStop = False
        Me.SPButPicture16.Visible = False
        '
        'SPButPicture5
        '
        Me.SPButPicture5.BackColor = System.Drawing.Color.Black
        Me.SPButPicture5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.SPButPicture5.Location = New System.Drawing.Point(35, 119)
        Me.SPButPicture5.Name = "SPButPicture5"
        Me.SPButPicture5.Size = New System.Drawing.Size(100, 55)
        Me.SPButPicture5.TabIndex = 10
        Me.SPButPicture5.TabStop = False
        Me.SPButPicture5.Visible = False
        '
        'SPButPicture6
        '
        Me.SPButPicture6.BackColor = System.Drawing.Color.Black
        Me.SPButPicture6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.SPButPicture6.Location = New System.Drawing.Point(146, 119)
        Me.SPButPicture6.Name = "SPButPicture6"
        Me.SPButPicture6.Size = New System.Drawing.Size(100, 55)
        Me.SPButPicture6.TabIndex = 9
        Me.SPButPicture6.TabStop = False
        Me.SPButPicture6.Visible = False
        '
        'SPButPicture7
        '
        Me.SPButPicture7.BackColor = System.Drawing.Color.Black
        Me.SPButPicture7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.SPButPicture7.Location = New System.Drawing.Point(257, 119)
        Me.SPButPicture7.Name = "SPButPicture7"
        Me.SPButPicture7.Size = New System.Drawing.Size(100, 55)
        Me.SPButPicture7.TabIndex = 8
        Me.SPButPicture7.TabStop = False
        Me.SPButPicture7.Visible = False
        '
        'SPButPicture8
        '
        Me.SPButPicture8.BackColor = System.Drawing.Color.Black
        Me.SPButPicture8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.SPButPicture8.Location = New System.Drawing.Point(368, 119)
        Me.SPButPicture8.Name = "SPButPicture8"
        Me.SPButPicture8.Size = New System.Drawing.Size(100, 55)
        Me.SPButPicture8.TabIndex = 7
        Me.SPButPicture8.TabStop = False
        Me.SPButPicture8.Visible = False
        '
        'SPButPicture4
        '
        Me.SPButPicture4.BackColor = System.Drawing.Color.Black
        Me.SPButPicture4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.SPButPicture4.Location = New System.Drawing.Point(368, 53)
        Me.SPButPicture4.Name = "SPButPicture4"
        Me.SPButPicture4.Size = New System.Drawing.Size(100, 55)
        Me.SPButPicture4.TabIndex = 6
        Me.SPButPicture4.TabStop = False
        Me.SPButPicture4.Visible = False
        '
        'SPButPicture3
        '
        Me.SPButPicture3.BackColor = System.Drawing.Color.Black
        Me.SPButPicture3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.SPButPicture3.Location = New System.Drawing.Point(257, 53)
        Me.SPButPicture3.Name = "SPButPicture3"
        Me.SPButPicture3.Size = New System.Drawing.Size(100, 55)
        Me.SPButPicture3.TabIndex = 5
        Me.SPButPicture3.TabStop = False
        Me.SPButPicture3.Visible = False
        '
        'SPButPicture2
        '
        Me.SPButPicture2.BackColor = System.Drawing.Color.Black
        Me.SPButPicture2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.SPButPicture2.Location = New System.Drawing.Point(146, 53)
        Me.SPButPicture2.Name = "SPButPicture2"
        Me.SPButPicture2.Size = New System.Drawing.Size(100, 55)
        Me.SPButPicture2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.SPButPicture2.TabIndex = 4
        Me.SPButPicture2.TabStop = False
        Me.SPButPicture2.Visible = False
        '
        'SPButPicture1
        '
        Me.SPButPicture1.BackColor = System.Drawing.Color.Black
        Me.SPButPicture1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.SPButPicture1.Location = New System.Drawing.Point(35, 53)
        Me.SPButPicture1.Name = "SPButPicture1"
        Me.SPButPicture1.Size = New System.Drawing.Size(100, 55)
        Me.SPButPicture1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.SPButPicture1.TabIndex = 3
        Me.SPButPicture1.TabStop = False
        Me.SPButPicture1.Visible = False
        '
        'SelectPicture
        '
        Me.SelectPicture.BackColor = System.Drawing.Color.Red
        Me.SelectPicture.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.SelectPicture.Location = New System.Drawing.Point(32, 50)
        Me.SelectPicture.Name = "SelectPicture"
        Me.SelectPicture.Size = New System.Drawing.Size(106, 61)
        Me.SelectPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.SelectPicture.TabIndex = 33
        Me.SelectPicture.TabStop = False
        Me.SelectPicture.Visible = False
        '
        'NewSPButton
        '
        Me.NewSPButton.Image = My.Resources.Resources.PlusSignOff
        Me.NewSPButton.Location = New System.Drawing.Point(23, 397)
        Me.NewSPButton.Name = "NewSPButton"
        Me.NewSPButton.Size = New System.Drawing.Size(32, 32)
        Me.NewSPButton.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.NewSPButton.TabIndex = 29
        Me.NewSPButton.TabStop = False
        '
        'PageUp
        '
        Me.PageUp.Image = My.Resources.Resources.ArrowUpOff
        Me.PageUp.Location = New System.Drawing.Point(251, 397)
        Me.PageUp.Name = "PageUp"
        Me.PageUp.Size = New System.Drawing.Size(32, 32)
        Me.PageUp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PageUp.TabIndex = 28
        Me.PageUp.TabStop = False
        '
        'PageDown
        '
        Me.PageDown.Image = My.Resources.Resources.ArrowDownOff
        Me.PageDown.Location = New System.Drawing.Point(219, 397)
        Me.PageDown.Name = "PageDown"
        Me.PageDown.Size = New System.Drawing.Size(32, 32)
        Me.PageDown.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PageDown.TabIndex = 27
        Me.PageDown.TabStop = False
        '
        'OffButton
        '
        Me.OffButton.Image = My.Resources.Resources.Offbutton_On
        Me.OffButton.Location = New System.Drawing.Point(447, 397)
        Me.OffButton.Name = "OffButton"
        Me.OffButton.Size = New System.Drawing.Size(32, 32)
        Me.OffButton.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.OffButton.TabIndex = 2
        Me.OffButton.TabStop = False
        '
        'LargeDevice
        '
        Me.LargeDevice.BackColor = System.Drawing.Color.Gray
        Me.LargeDevice.Image = CType(resources.GetObject("LargeDevice.Image"), System.Drawing.Image)
        Me.LargeDevice.Location = New System.Drawing.Point(-1, 0)
        Me.LargeDevice.Name = "LargeDevice"
        Me.LargeDevice.Size = New System.Drawing.Size(496, 457)
        Me.LargeDevice.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.LargeDevice.TabIndex = 0
        Me.LargeDevice.TabStop = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 100
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'LargeConsole
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(494, 456)
        Me.ControlBox = False
        Me.Controls.Add(Me.ClientButton)
        Me.Controls.Add(Me.IntercomButton)
        Me.Controls.Add(Me.ShowCam)
        Me.Controls.Add(Me.AxisScreen)
        Me.Controls.Add(Me.PagePointer)
        Me.Controls.Add(Me.Pin)
        Me.Controls.Add(Me.MoveSPButton)
        Me.Controls.Add(Me.DelSPButton)
        Me.Controls.Add(Me.EditSPButton)
        Me.Controls.Add(Me.SPButPicture17)
        Me.Controls.Add(Me.SPButPicture18)
        Me.Controls.Add(Me.SPButPicture19)
        Me.Controls.Add(Me.SPButPicture20)
        Me.Controls.Add(Me.SPButPicture9)
        Me.Controls.Add(Me.SPButPicture10)
        Me.Controls.Add(Me.SPButPicture11)
        Me.Controls.Add(Me.SPButPicture12)
        Me.Controls.Add(Me.SPButPicture13)
        Me.Controls.Add(Me.SPButPicture14)
        Me.Controls.Add(Me.SPButPicture15)
        Me.Controls.Add(Me.SPButPicture16)
        Me.Controls.Add(Me.SPButPicture5)
        Me.Controls.Add(Me.SPButPicture6)
        Me.Controls.Add(Me.SPButPicture7)
        Me.Controls.Add(Me.SPButPicture8)
        Me.Controls.Add(Me.SPButPicture4)
        Me.Controls.Add(Me.SPButPicture3)
        Me.Controls.Add(Me.SPButPicture2)
        Me.Controls.Add(Me.SPButPicture1)
        Me.Controls.Add(Me.SelectPicture)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.NewSPButton)
        Me.Controls.Add(Me.PageUp)
        Me.Controls.Add(Me.PageDown)
        Me.Controls.Add(Me.OffButton)
        Me.Controls.Add(Me.LargeDevice)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(900, 100)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LargeConsole"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        CType(Me.AxisScreen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IntercomButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShowCam, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MoveSPButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DelSPButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EditSPButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SPButPicture17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SPButPicture18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SPButPicture19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SPButPicture20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SPButPicture9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SPButPicture10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SPButPicture11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SPButPicture12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SPButPicture13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SPButPicture14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SPButPicture15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SPButPicture16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SPButPicture5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SPButPicture6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SPButPicture7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SPButPicture8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SPButPicture4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SPButPicture3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SPButPicture2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SPButPicture1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SelectPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NewSPButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PageUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PageDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OffButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeDevice, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
