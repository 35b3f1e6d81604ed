<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CLSpeedEdit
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
        Me.SPButText = New System.Windows.Forms.TextBox()
        Me.PCCombo = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.AnnuleerButton = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'SPButText
        '
        Me.SPButText.BackColor = System.Drawing.Color.White
        Me.SPButText.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SPButText.Location = New System.Drawing.Point(64, 19)
        Me.SPButText.Multiline = True
        Me.SPButText.Name = "SPButText"
        Me.SPButText.Size = New System.Drawing.Size(103, 55)
        Me.SPButText.TabIndex = 31
        Me.SPButText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.SPButText.WordWrap = False
        '
        'PCCombo
        '
        Me.PCCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PCCombo.FormattingEnabled = True
        Me.PCCombo.Location = New System.Drawing.Point(9, 19)
        Me.PCCombo.Name = "PCCombo"
        Me.PCCombo.Size = New System.Drawing.Size(212, 21)
        Me.PCCombo.TabIndex = 32
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.SPButText)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(227, 89)
        Me.GroupBox1.TabIndex = 34
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Knop tekst"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.PCCombo)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 98)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(227, 51)
        Me.GroupBox2.TabIndex = 35
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Client"
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(126, 155)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(109, 23)
        Me.OKButton.TabIndex = 36
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'AnnuleerButton
        '
        Me.AnnuleerButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AnnuleerButton.Location = New System.Drawing.Point(8, 155)
        Me.AnnuleerButton.Name = "AnnuleerButton"
        Me.AnnuleerButton.Size = New System.Drawing.Size(109, 23)
        Me.AnnuleerButton.TabIndex = 37
        Me.AnnuleerButton.Text = "Annuleren"
        Me.AnnuleerButton.UseVisualStyleBackColor = True
        '
        'CLSpeedEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(244, 189)
        Me.ControlBox = False
        Me.Controls.Add(Me.AnnuleerButton)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "CLSpeedEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SPButText As System.Windows.Forms.TextBox
    Friend WithEvents PCCombo As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents AnnuleerButton As System.Windows.Forms.Button
End Class
