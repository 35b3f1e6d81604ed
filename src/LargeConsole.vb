' Builds a Windows Forms window from designer-declared controls, plus fields for movement,
' scrolling and connection state; the constructor creates the controls, and Dispose releases the
' component container before the base form cleans up.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class LargeConsole
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Blink As System.Windows.Forms.Timer
    Friend WithEvents Pin As System.Windows.Forms.PictureBox
    Friend WithEvents ShowCam As System.Windows.Forms.PictureBox
    Friend WithEvents IntercomButton As System.Windows.Forms.PictureBox
    Friend WithEvents ClientButton As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    Private Xmove As Integer
    Private Ymove As Integer
    Private newPoint As New Point
    Public SPButPointer As Integer = 1
    Private ScrollDown As Boolean = False
    Private ScrollUp As Boolean = False
    Private SPStartupFlag As Boolean = True
    Private MovePos As Integer = 0
    Private ConnByKey As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run before any other code touches the WithEvents controls, since it
    ''' is what assigns them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container is disposed only on an explicit Dispose call and only when it
        ' was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form's cleanup runs in every case.
        MyBase.Dispose(disposing)
    End Sub

End Class
