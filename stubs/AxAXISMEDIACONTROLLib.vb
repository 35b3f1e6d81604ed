' Stand-in for the network camera viewer control (AxAXISMEDIACONTROLLib.AxAxisMediaControl):
' Play shows the URL it was given as text on the control and then raises OnNewImage.
Imports System.ComponentModel

Namespace AxAXISMEDIACONTROLLib

    Public Class AxAxisMediaControl
        Inherits Control
        Implements ISupportInitialize

        Public Property OcxState As AxHost.State
        Public Property DisplayMessages As Boolean
        Public Property MediaUsername As String
        Public Property MediaPassword As String
        Public Property MediaType As String
        Public Property MediaURL As String
        Public Event OnNewImage As EventHandler

        Private PlayingURL As String = ""
        ' The image arrives a moment after Play, as from a camera: the caller clears its flag
        ' after Play and then waits for the event.
        Private WithEvents ImageTimer As New Timer With {.Interval = 1}

        Public Sub Play()
            PlayingURL = MediaURL
            Invalidate()
            ImageTimer.Start()
        End Sub

        Private Sub ImageTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles ImageTimer.Tick
            ImageTimer.Stop()
            RaiseEvent OnNewImage(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            e.Graphics.Clear(Color.Black)
            e.Graphics.DrawString(PlayingURL, Font, Brushes.White, ClientRectangle)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
