''' <summary>
''' Shows a busy indicator that trails the mouse pointer while the Console form is locked. Loading
''' the form disables Console and clears its TopMost, and closing it restores both. A timer keeps
''' this form on top, hands focus to Login whenever that form is visible, and stops itself once this
''' form is hidden.
''' </summary>
Public Class BusyScreen

    Private Sub BusyScreen_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Console.TopMost = True
        Console.Enabled = True
        Timer1.Enabled = False
    End Sub

    Private Sub BusyScreen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Console.TopMost = False
        Console.Enabled = False
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            Dim CursorPos As New Point
            Dim ClientPos As Point
            TopMost = True
            If (Login.Visible = True) And (Login.Focused = False) Then
                Login.Focus()
            End If
            ' DoEvents runs pending messages first, so the form may already be hidden by the
            ' Visible check below.
            Application.DoEvents()
            If Me.Visible = False Then
                Timer1.Enabled = False
                Exit Try
            End If
            ClientPos = Me.PointToClient(Cursor.Position)
            If (Cursor.Position) = Me.PointToScreen(ClientPos) Then
                CursorPos = Cursor.Position
                ' Puts the form's corner 10 pixels right of and below the pointer: a pointer at
                ' (300, 200) moves the form to (310, 210).
                Me.Left = CursorPos.X + 10
                Me.Top = CursorPos.Y + 10
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Hiding the form without closing it re-enables Console, but only FormClosed restores
    ''' Console.TopMost.
    ''' </summary>
    Private Sub BusyScreen_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            Console.Enabled = False
        Else
            Console.Enabled = True
        End If
    End Sub
End Class
