<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Licenses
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Licenses))
        Me.UserLabel = New System.Windows.Forms.Label()
        Me.PCLabel = New System.Windows.Forms.Label()
        Me.LocLabel = New System.Windows.Forms.Label()
        Me.LocLabel2 = New System.Windows.Forms.Label()
        Me.PCLabel2 = New System.Windows.Forms.Label()
        Me.UserLabel2 = New System.Windows.Forms.Label()
        Me.InfoOK = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.UpgradeTextBox = New System.Windows.Forms.TextBox()
        Me.UpgradeButton = New System.Windows.Forms.Button()
        Me.UpgradeLabel = New System.Windows.Forms.Label()
        Me.UpgradeCancel = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'UserLabel
        '
        Me.UserLabel.AutoSize = True
        Me.UserLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UserLabel.Location = New System.Drawing.Point(17, 16)
        Me.UserLabel.Name = "UserLabel"
        Me.UserLabel.Size = New System.Drawing.Size(67, 15)
        Me.UserLabel.TabIndex = 0
        Me.UserLabel.Text = "Gebruikers"
        '
        'PCLabel
        '
        Me.PCLabel.AutoSize = True
        Me.PCLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PCLabel.Location = New System.Drawing.Point(17, 34)
        Me.PCLabel.Name = "PCLabel"
        Me.PCLabel.Size = New System.Drawing.Size(67, 15)
        Me.PCLabel.TabIndex = 1
        Me.PCLabel.Text = "Computers"
        '
        'LocLabel
        '
        Me.LocLabel.AutoSize = True
        Me.LocLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LocLabel.Location = New System.Drawing.Point(17, 52)
        Me.LocLabel.Name = "LocLabel"
        Me.LocLabel.Size = New System.Drawing.Size(53, 15)
        Me.LocLabel.TabIndex = 2
        Me.LocLabel.Text = "Locaties"
        '
        'LocLabel2
        '
        Me.LocLabel2.AutoSize = True
        Me.LocLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LocLabel2.Location = New System.Drawing.Point(99, 52)
        Me.LocLabel2.Name = "LocLabel2"
        Me.LocLabel2.Size = New System.Drawing.Size(27, 15)
        Me.LocLabel2.TabIndex = 5
        Me.LocLabel2.Text = ": 10"
        '
        'PCLabel2
        '
        Me.PCLabel2.AutoSize = True
        Me.PCLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PCLabel2.Location = New System.Drawing.Point(99, 34)
        Me.PCLabel2.Name = "PCLabel2"
        Me.PCLabel2.Size = New System.Drawing.Size(20, 15)
        Me.PCLabel2.TabIndex = 4
        Me.PCLabel2.Text = ": 1"
        '
        'UserLabel2
        '
        Me.UserLabel2.AutoSize = True
        Me.UserLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UserLabel2.Location = New System.Drawing.Point(99, 16)
        Me.UserLabel2.Name = "UserLabel2"
        Me.UserLabel2.Size = New System.Drawing.Size(20, 15)
        Me.UserLabel2.TabIndex = 3
        Me.UserLabel2.Text = ": 1"
        '
        'InfoOK
        '
        Me.InfoOK.Location = New System.Drawing.Point(5, 87)
        Me.InfoOK.Name = "InfoOK"
        Me.InfoOK.Size = New System.Drawing.Size(200, 23)
        Me.InfoOK.TabIndex = 7
        Me.InfoOK.Text = "OK"
        Me.InfoOK.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.UserLabel)
        Me.GroupBox1.Controls.Add(Me.LocLabel)
        Me.GroupBox1.Controls.Add(Me.LocLabel2)
        Me.GroupBox1.Controls.Add(Me.UserLabel2)
        Me.GroupBox1.Controls.Add(Me.PCLabel2)
        Me.GroupBox1.Controls.Add(Me.PCLabel)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 79)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Huidige licentie"
        '
        'UpgradeTextBox
        '
        Me.UpgradeTextBox.Location = New System.Drawing.Point(5, 121)
        Me.UpgradeTextBox.Multiline = True
        Me.UpgradeTextBox.Name = "UpgradeTextBox"
        Me.UpgradeTextBox.Size = New System.Drawing.Size(200, 100)
        Me.UpgradeTextBox.TabIndex = 9
        '
        'UpgradeButton
        '
        Me.UpgradeButton.Enabled = False
        Me.UpgradeButton.Location = New System.Drawing.Point(114, 229)
        Me.UpgradeButton.Name = "UpgradeButton"
        Me.UpgradeButton.Size = New System.Drawing.Size(91, 23)
        Me.UpgradeButton.TabIndex = 10
        Me.UpgradeButton.Text = "Upgrade"
        Me.UpgradeButton.UseVisualStyleBackColor = True
        '
        'UpgradeLabel
        '
        Me.UpgradeLabel.AutoSize = True
        Me.UpgradeLabel.ForeColor = System.Drawing.Color.Red
        Me.UpgradeLabel.Location = New System.Drawing.Point(4, 92)
        Me.UpgradeLabel.Name = "UpgradeLabel"
        Me.UpgradeLabel.Size = New System.Drawing.Size(164, 26)
        Me.UpgradeLabel.TabIndex = 11
        Me.UpgradeLabel.Text = "Plak in het veld hieronder" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "de upgrade code en click op OK."
        '
        'UpgradeCancel
        '
        Me.UpgradeCancel.Location = New System.Drawing.Point(7, 229)
        Me.UpgradeCancel.Name = "UpgradeCancel"
        Me.UpgradeCancel.Size = New System.Drawing.Size(91, 23)
        Me.UpgradeCancel.TabIndex = 12
        Me.UpgradeCancel.Text = "Annuleren"
        Me.UpgradeCancel.UseVisualStyleBackColor = True
        '
        'Licenses
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(211, 118)
        Me.Controls.Add(Me.UpgradeCancel)
        Me.Controls.Add(Me.InfoOK)
        Me.Controls.Add(Me.UpgradeLabel)
        Me.Controls.Add(Me.UpgradeButton)
        Me.Controls.Add(Me.UpgradeTextBox)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(217, 143)
        Me.MinimizeBox = False
        Me.Name = "Licenses"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Licentiesoverzicht"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents UserLabel As System.Windows.Forms.Label
    Friend WithEvents PCLabel As System.Windows.Forms.Label
    Friend WithEvents LocLabel As System.Windows.Forms.Label
    Friend WithEvents LocLabel2 As System.Windows.Forms.Label
    Friend WithEvents PCLabel2 As System.Windows.Forms.Label
    Friend WithEvents UserLabel2 As System.Windows.Forms.Label
    Friend WithEvents InfoOK As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents UpgradeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents UpgradeButton As System.Windows.Forms.Button
    Friend WithEvents UpgradeLabel As System.Windows.Forms.Label
    Friend WithEvents UpgradeCancel As System.Windows.Forms.Button
End Class
