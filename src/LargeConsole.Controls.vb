Partial Class LargeConsole
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each field here is declared WithEvents, so a method in this class with a Handles clause
    ''' naming it is wired automatically, and assigning another control to the field moves those
    ''' handlers.
    ''' </summary>
    Friend WithEvents LargeDevice As System.Windows.Forms.PictureBox
    Friend WithEvents OffButton As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' The twenty numbered picture boxes are separate fields, not an array, so code choosing one by
    ''' number must name each field or search the Controls collection.
    ''' </summary>
    Friend WithEvents SPButPicture1 As System.Windows.Forms.PictureBox
    Friend WithEvents SPButPicture2 As System.Windows.Forms.PictureBox
    Friend WithEvents SPButPicture3 As System.Windows.Forms.PictureBox
    Friend WithEvents SPButPicture4 As System.Windows.Forms.PictureBox
    Friend WithEvents SPButPicture5 As System.Windows.Forms.PictureBox
    Friend WithEvents SPButPicture6 As System.Windows.Forms.PictureBox
    Friend WithEvents SPButPicture7 As System.Windows.Forms.PictureBox
    Friend WithEvents SPButPicture8 As System.Windows.Forms.PictureBox
    Friend WithEvents SPButPicture9 As System.Windows.Forms.PictureBox
    Friend WithEvents SPButPicture10 As System.Windows.Forms.PictureBox
    Friend WithEvents SPButPicture11 As System.Windows.Forms.PictureBox
    Friend WithEvents SPButPicture12 As System.Windows.Forms.PictureBox
    Friend WithEvents SPButPicture13 As System.Windows.Forms.PictureBox
    Friend WithEvents SPButPicture14 As System.Windows.Forms.PictureBox
    Friend WithEvents SPButPicture15 As System.Windows.Forms.PictureBox
    Friend WithEvents SPButPicture16 As System.Windows.Forms.PictureBox
    Friend WithEvents SPButPicture17 As System.Windows.Forms.PictureBox
    Friend WithEvents SPButPicture18 As System.Windows.Forms.PictureBox
    Friend WithEvents SPButPicture19 As System.Windows.Forms.PictureBox
    Friend WithEvents SPButPicture20 As System.Windows.Forms.PictureBox
    Friend WithEvents PageDown As System.Windows.Forms.PictureBox
    Friend WithEvents PageUp As System.Windows.Forms.PictureBox
    Friend WithEvents NewSPButton As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Being a TextBox, this can be edited by the user as well as by code, and its Text is always a
    ''' string.
    ''' </summary>
    Friend WithEvents PagePointer As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SelectPicture As System.Windows.Forms.PictureBox
    Friend WithEvents EditSPButton As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler may touch these controls
    ''' directly but stalls the form while running.
    ''' </summary>
    Friend WithEvents ScrollTimer As System.Windows.Forms.Timer
    ''' <summary>
    ''' This holds an ActiveX control through a generated wrapper, so the COM control must be
    ''' registered before the form can create it.
    ''' </summary>
    Friend WithEvents AxisScreen As AxAXISMEDIACONTROLLib.AxAxisMediaControl
    Friend WithEvents DelSPButton As System.Windows.Forms.PictureBox
    Friend WithEvents MoveSPButton As System.Windows.Forms.PictureBox
End Class
