<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Gateway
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
        Me.Gate = New AxVCProX.AxvcproGateway()
        CType(Me.Gate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Gate
        '
        Me.Gate.Enabled = True
        Me.Gate.Location = New System.Drawing.Point(12, 12)
        Me.Gate.Name = "Gate"
        Me.Gate.Size = New System.Drawing.Size(32, 32)
        Me.Gate.TabIndex = 0
        '
        'Gateway
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(120, 60)
        Me.Controls.Add(Me.Gate)
        Me.Name = "Gateway"
        Me.Text = "Gateway"
        CType(Me.Gate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Gate As AxVCProX.AxvcproGateway
End Class
