<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PopUpConsole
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PopUpConsole))
        Me.AlarmGrid = New System.Windows.Forms.DataGridView()
        Me.GridText = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CheckPause = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.CheckDiscard = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.IconColumn = New System.Windows.Forms.DataGridViewImageColumn()
        Me.FrontTimer = New System.Windows.Forms.Timer(Me.components)
        Me.PauseButton = New System.Windows.Forms.PictureBox()
        Me.CheckButton = New System.Windows.Forms.PictureBox()
        Me.DownButton = New System.Windows.Forms.PictureBox()
        Me.UpButton = New System.Windows.Forms.PictureBox()
        Me.OffButton = New System.Windows.Forms.PictureBox()
        Me.AlarmDevice = New System.Windows.Forms.PictureBox()
        CType(Me.AlarmGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PauseButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DownButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OffButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AlarmDevice, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AlarmGrid
        '
        Me.AlarmGrid.AllowUserToAddRows = False
        Me.AlarmGrid.AllowUserToDeleteRows = False
        Me.AlarmGrid.AllowUserToResizeColumns = False
        Me.AlarmGrid.AllowUserToResizeRows = False
        Me.AlarmGrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.AlarmGrid.BackgroundColor = System.Drawing.Color.Black
        Me.AlarmGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.AlarmGrid.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Lime
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Lime
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AlarmGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.AlarmGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.AlarmGrid.ColumnHeadersVisible = False
        Me.AlarmGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.GridText, Me.CheckPause, Me.CheckDiscard, Me.IconColumn})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Lime
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.Lime
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.AlarmGrid.DefaultCellStyle = DataGridViewCellStyle5
        Me.AlarmGrid.GridColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(5, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.AlarmGrid.Location = New System.Drawing.Point(32, 47)
        Me.AlarmGrid.Name = "AlarmGrid"
        Me.AlarmGrid.ReadOnly = True
        Me.AlarmGrid.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.Black
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Lime
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.Lime
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AlarmGrid.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.AlarmGrid.RowHeadersVisible = False
        Me.AlarmGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Lime
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Lime
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AlarmGrid.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.AlarmGrid.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.Black
        Me.AlarmGrid.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Lime
        Me.AlarmGrid.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.AlarmGrid.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Lime
        Me.AlarmGrid.RowTemplate.Height = 15
        Me.AlarmGrid.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.AlarmGrid.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.AlarmGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.AlarmGrid.ShowCellErrors = False
        Me.AlarmGrid.Size = New System.Drawing.Size(178, 334)
        Me.AlarmGrid.TabIndex = 8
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
        'CheckPause
        '
        Me.CheckPause.HeaderText = "Column1"
        Me.CheckPause.Name = "CheckPause"
        Me.CheckPause.ReadOnly = True
        Me.CheckPause.Visible = False
        '
        'CheckDiscard
        '
        Me.CheckDiscard.HeaderText = "Column2"
        Me.CheckDiscard.Name = "CheckDiscard"
        Me.CheckDiscard.ReadOnly = True
        Me.CheckDiscard.Visible = False
        '
        'IconColumn
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomRight
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.NullValue = CType(resources.GetObject("DataGridViewCellStyle3.NullValue"), Object)
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.IconColumn.DefaultCellStyle = DataGridViewCellStyle3
        Me.IconColumn.HeaderText = "IconColumn"
        Me.IconColumn.MinimumWidth = 24
        Me.IconColumn.Name = "IconColumn"
        Me.IconColumn.ReadOnly = True
        Me.IconColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.IconColumn.Width = 24
        '
        'FrontTimer
        '
        Me.FrontTimer.Enabled = True
        Me.FrontTimer.Interval = 300
        '
        'PauseButton
        '
        Me.PauseButton.Image = CType(resources.GetObject("PauseButton.Image"), System.Drawing.Image)
        Me.PauseButton.Location = New System.Drawing.Point(25, 398)
        Me.PauseButton.Name = "PauseButton"
        Me.PauseButton.Size = New System.Drawing.Size(32, 32)
        Me.PauseButton.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PauseButton.TabIndex = 5
        Me.PauseButton.TabStop = False
        '
        'CheckButton
        '
        Me.CheckButton.Image = CType(resources.GetObject("CheckButton.Image"), System.Drawing.Image)
        Me.CheckButton.Location = New System.Drawing.Point(121, 398)
        Me.CheckButton.Name = "CheckButton"
        Me.CheckButton.Size = New System.Drawing.Size(32, 32)
        Me.CheckButton.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CheckButton.TabIndex = 4
        Me.CheckButton.TabStop = False
        '
        'DownButton
        '
        Me.DownButton.Image = CType(resources.GetObject("DownButton.Image"), System.Drawing.Image)
        Me.DownButton.Location = New System.Drawing.Point(89, 398)
        Me.DownButton.Name = "DownButton"
        Me.DownButton.Size = New System.Drawing.Size(32, 32)
        Me.DownButton.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.DownButton.TabIndex = 3
        Me.DownButton.TabStop = False
        '
        'UpButton
        '
        Me.UpButton.Image = CType(resources.GetObject("UpButton.Image"), System.Drawing.Image)
        Me.UpButton.Location = New System.Drawing.Point(57, 398)
        Me.UpButton.Name = "UpButton"
        Me.UpButton.Size = New System.Drawing.Size(32, 32)
        Me.UpButton.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.UpButton.TabIndex = 2
        Me.UpButton.TabStop = False
        '
        'OffButton
        '
        Me.OffButton.Image = CType(resources.GetObject("OffButton.Image"), System.Drawing.Image)
        Me.OffButton.Location = New System.Drawing.Point(185, 398)
        Me.OffButton.Name = "OffButton"
        Me.OffButton.Size = New System.Drawing.Size(32, 32)
        Me.OffButton.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.OffButton.TabIndex = 1
        Me.OffButton.TabStop = False
        '
        'AlarmDevice
        '
        Me.AlarmDevice.Image = CType(resources.GetObject("AlarmDevice.Image"), System.Drawing.Image)
        Me.AlarmDevice.Location = New System.Drawing.Point(2, 3)
        Me.AlarmDevice.Name = "AlarmDevice"
        Me.AlarmDevice.Size = New System.Drawing.Size(235, 457)
        Me.AlarmDevice.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.AlarmDevice.TabIndex = 0
        Me.AlarmDevice.TabStop = False
        '
        'PopUpConsole
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ClientSize = New System.Drawing.Size(241, 464)
        Me.ControlBox = False
        Me.Controls.Add(Me.AlarmGrid)
        Me.Controls.Add(Me.PauseButton)
        Me.Controls.Add(Me.CheckButton)
        Me.Controls.Add(Me.DownButton)
        Me.Controls.Add(Me.UpButton)
        Me.Controls.Add(Me.OffButton)
        Me.Controls.Add(Me.AlarmDevice)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "PopUpConsole"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.TransparencyKey = System.Drawing.SystemColors.ControlDark
        CType(Me.AlarmGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PauseButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DownButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OffButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AlarmDevice, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents AlarmDevice As System.Windows.Forms.PictureBox
    Friend WithEvents OffButton As System.Windows.Forms.PictureBox
    Friend WithEvents UpButton As System.Windows.Forms.PictureBox
    Friend WithEvents DownButton As System.Windows.Forms.PictureBox
    Friend WithEvents CheckButton As System.Windows.Forms.PictureBox
    Friend WithEvents PauseButton As System.Windows.Forms.PictureBox
    Friend WithEvents AlarmGrid As System.Windows.Forms.DataGridView
    Friend WithEvents FrontTimer As System.Windows.Forms.Timer
    Friend WithEvents GridText As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CheckPause As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents CheckDiscard As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents IconColumn As System.Windows.Forms.DataGridViewImageColumn
End Class
