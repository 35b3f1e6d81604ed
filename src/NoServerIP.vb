''' <summary>
''' Collects a server IP, a server port and a client port, checks them, copies them into Config's
''' fields and saves the configuration. The result goes back through the form's Tag: empty after a
''' save, "Fault" on abort, and "Demo" after setting DemoMode. Pressing Enter moves focus from IP to
''' server port to client port. Enter in the client port runs the same check as OK.
''' </summary>
Public Class NoServerIP
#Region "Eventhandlers"
    Private Sub AbortButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbortButton.Click
        Tag = "Fault"
        Me.Close()
    End Sub

    Private Sub OKButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles OKButton.MouseUp
        ' Fields are checked in order, and the first one that fails gets focus with its text
        ' selected.
        If Config.IsIpValid(IPTxt.Text) Then
            ' Val yields 0 for empty text, so an empty box fails. The test accepts 2 through
            ' 65535, so port 1 is rejected.
            If Val(PortTxt.Text) > 1 And Val(PortTxt.Text) < 65536 Then
                If Val(ClientPort.Text) > 1 And Val(ClientPort.Text) < 65536 Then
                    Config.MainServerIP.Text = IPTxt.Text
                    Config.MainServerPort.Text = PortTxt.Text
                    Config.DataServerPort.Text = ClientPort.Text
                    ' Runs only after all three Config fields are written, so the saved values are
                    ' the ones just entered.
                    Config.SaveConfiguration()
                    Tag = ""
                    Me.Close()
                Else
                    ClientPort.Focus()
                    ClientPort.SelectAll()
                End If
            Else
                PortTxt.Focus()
                PortTxt.SelectAll()
            End If
        Else
            IPTxt.Focus()
            IPTxt.SelectAll()
        End If
    End Sub

    Private Sub PortTxt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PortTxt.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            ClientPort.Focus()
            ClientPort.SelectAll()
        End If
        ' Enter is a control character, so this check lets it through, and the Handled flag set
        ' above stays true.
        If (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar)) = False Then
            e.Handled = True
        End If
    End Sub

    Private Sub IPTxt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles IPTxt.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            PortTxt.Focus()
            PortTxt.SelectAll()
        End If
        If (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar)) = False Then
            ' Dots are allowed so an address can be typed, but a digit-and-dot address is still
            ' rejected at OK if Config.IsIpValid fails.
            If e.KeyChar = "." Then
            Else
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' Nothing is safe to pass because OKButton_MouseUp never reads its event arguments.
        OKButton_MouseUp(sender, Nothing)
    End Sub

    Private Sub DemoButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DemoButton.Click
        DemoMode = True
        Me.Tag = "Demo"
        Me.Close()
    End Sub

    Private Sub ClientPort_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ClientPort.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            OKButton_MouseUp(sender, Nothing)
        End If

        If (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar)) = False Then
            e.Handled = True
        End If
    End Sub
#End Region

    Private Sub NoServerIP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
