' Drives the console window's own controls: a private-mode toggle for the PC picked in Config, a
' shutdown button, camera display, and drag, snap and auto-hide behaviour for the window. Dragging
' via Device moves the form, and releasing near a screen edge snaps it to X = -3 or to working
' width minus Device width plus 3. Leaving the form at exactly one of those positions sets
' DockLeft or DockRight and starts DockTimer, which slides the form (and LargeConsole, when
' visible) mostly off screen; entering or hovering clears those flags and stops the timer.
' OffButton only disables the form and waits for TestConnections before calling Close, and the
' shutdown work runs in Console_FormClosing, which restores OffButton's state when the user
' declines.
Partial Class Console
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Toggles private mode for the PC named in Config.PCLinkCombo, sends the new state through
    ''' Config.SendPrivate, and moves that PC's StatusNr between paired codes. Nothing happens when
    ''' FindPCByName returns -1.
    ''' </summary>
    Private Sub PrivateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrivateButton.Click
        Dim PCPublicLoc As Integer = Config.FindPCByName(Config.PCLinkCombo.Text)

        If PCPublicLoc = -1 Then
            Exit Sub
        End If

        If PrivateActive Then
            PrivateActive = False
            PrivateButton.Image = My.Resources.PrivateOff
            Config.SendPrivate(PrivateActive, PCPublicLoc)
        Else
            PrivateActive = True
            PrivateButton.Image = My.Resources.PrivateOn
            Config.SendPrivate(PrivateActive, PCPublicLoc)
        End If

        Config.NoPCGridChange = True
        PCStatusChange = True

        ' Pairs codes 3 and 5, and 2 and 4: turning private on maps 3 to 5 and 2 to 4, turning it
        ' off maps them back. Any other StatusNr is left unchanged before the configuration is
        ' saved.
        If (Config.PCConfig("StatusNr", PCPublicLoc).Value = "3") And PrivateActive = True Then
            Config.PCConfig("StatusNr", PCPublicLoc).Value = "5"
        ElseIf (Config.PCConfig("StatusNr", PCPublicLoc).Value = "5") And PrivateActive = False Then
            Config.PCConfig("StatusNr", PCPublicLoc).Value = "3"
        ElseIf (Config.PCConfig("StatusNr", PCPublicLoc).Value = "2") And PrivateActive = True Then
            Config.PCConfig("StatusNr", PCPublicLoc).Value = "4"
        ElseIf (Config.PCConfig("StatusNr", PCPublicLoc).Value = "4") And PrivateActive = False Then
            Config.PCConfig("StatusNr", PCPublicLoc).Value = "2"
        End If

        Config.SaveConfiguration()

    End Sub

    ''' <summary>
    ''' Starts shutdown: the form is disabled so no other control reacts while messages are pumped,
    ''' RecieveTimer is paused, and TestConnections is asked to stop.
    ''' </summary>
    Private Sub OffButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OffButton.Click

        Me.Enabled = False

        OffButton.Image = My.Resources.Offbutton_Off

        Config.RecieveTimer.Enabled = False

        If TestConnections.IsBusy Then
            TestConnections.CancelAsync()
        End If

        ' Pumps messages for at most 10 seconds, leaving as soon as TestConnections is no longer
        ' busy; an exception from a handler run by DoEvents is swallowed so the close still
        ' happens.
        Dim t = Now
        Dim t2 = t.AddMilliseconds(10000)
        Try
            While (t2 > Now)
                Application.DoEvents()
                If (TestConnections.IsBusy = False) Then Exit While
            End While
        Catch ex As Exception

        End Try

        ' Mono ignores Close() on a disabled form.
        Me.Enabled = True
        ' Close raises Console_FormClosing, which asks for confirmation; if the user declines, it
        ' re-enables RecieveTimer and resets OffButton's image.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Looks up the location at IP and Port, then plays the matching camera's MJPEG stream either
    ''' in this form's AxisScreen or, when ShowCamBig is set, in LargeConsole. Returns without
    ''' action when FindLocation gives a negative result.
    ''' </summary>
    Sub ShowCam(ByVal IP As String, ByVal Port As Integer, ByVal Post As Integer)

        Dim Location As Integer = Config.FindLocation(IP, Port)

        If Location < 0 Then
            Exit Sub
        End If

        Dim IPAddress As String = ""
        Dim PortNr As String = 0
        Dim UserName As String = ""
        Dim Password As String = ""

        ' The buffer column is (Post * 10) - 1 + CamNaam, so Post 1 reads column 9 + CamNaam and
        ' Post 2 reads column 19 + CamNaam; the value read is the camera description to match.
        Dim LocatieNaam As String = LocatieBuffer(Location, (Post * 10) - 1 + CamNaam)

        Dim i As Integer
        ' Scans every grid row except the last; the first row whose CamDescription matches decides
        ' the outcome. An inactive match returns at once, leaving LargeConsole as it is.
        For i = 0 To Config.CamGrid.RowCount - 2
            If Config.CamGrid("CamDescription", i).Value <> LocatieNaam Then Continue For
            If Config.CamGrid("CamActive", i).Value = False Then
                Exit Sub
            End If
            IPAddress = CStr(Config.CamGrid("CamIP", i).Value)
            PortNr = CStr(Config.CamGrid("CamPort", i).Value)
            UserName = CStr(Config.CamGrid("CamUserName", i).Value)
            Password = CStr(Config.CamGrid("CamPassword", i).Value)

            ' Small view: the stream plays in this form, and LargeConsole is closed unless PinLock
            ' holds it open.
            If (Not ShowCamBig) Then
                AxisScreen.DisplayMessages = False
                AxisScreen.MediaUsername = UserName
                AxisScreen.MediaPassword = Password
                AxisScreen.MediaType = "mjpeg"
                AxisScreen.MediaURL = "http://" & IPAddress & ":" & PortNr & "/axis-cgi/mjpg/video.cgi"

                ' After Play, waits at most 200 ms while pumping messages, ending early once
                ' NewPicture is True; it is cleared first so only a change after Play counts.
                AxisScreen.Play()
                NewPicture = False
                Dim ts = Now
                Dim ts2 = ts.AddMilliseconds(200)
                Try
                    While (ts2 > Now) And (NewPicture = False)
                        Application.DoEvents()
                    End While
                Catch ex As Exception

                End Try
                AxisScreen.Visible = True
                If Not PinLock Then
                    LargeConsole.Close()
                End If
                Exit Sub
            End If

            ' Large view: vis records whether LargeConsole was already showing, so it is
            ' positioned only when newly opened and otherwise keeps its place. Its NewSP, EditSP,
            ' DelSP and MoveSP buttons are disabled while the camera is shown.
            Dim vis As Boolean = LargeConsole.Visible
            LargeConsole.Show()
            LargeConsole.NewSPButton.Image = My.Resources.PlusSignOff
            LargeConsole.NewSPButton.Enabled = False
            LargeConsole.EditSPButton.Image = My.Resources.PencilOff
            LargeConsole.EditSPButton.Enabled = False
            LargeConsole.DelSPButton.Image = My.Resources.MinusSignOff
            LargeConsole.DelSPButton.Enabled = False
            LargeConsole.MoveSPButton.Image = My.Resources.MoveButtonOff
            LargeConsole.MoveSPButton.Enabled = False
            If ShowCamBig = True Then
                LargeConsole.ShowCam.Image = My.Resources.CamOn
            Else
                LargeConsole.ShowCam.Image = My.Resources.CamOff
            End If
            If vis = False Then
                ' Places LargeConsole on the side with more room: if this form's centre is left of
                ' the working area's middle it goes to the right of the form, otherwise to the
                ' left, top-aligned with it.
                If (Me.Location.X + Me.Width / 2) < (My.Computer.Screen.WorkingArea.Width / 2) Then
                    LargeConsole.Left = Me.Left + Me.Width
                    LargeConsole.Top = Me.Top
                Else
                    LargeConsole.Left = Me.Left - LargeConsole.Width
                    LargeConsole.Top = Me.Top
                End If
            End If
            LargeConsole.AxisScreen.DisplayMessages = False
            LargeConsole.AxisScreen.MediaUsername = UserName
            LargeConsole.AxisScreen.MediaPassword = Password
            LargeConsole.AxisScreen.MediaType = "mjpeg"
            LargeConsole.AxisScreen.MediaURL = "http://" & IPAddress & ":" & PortNr & "/axis-cgi/mjpg/video.cgi"

            ' Same 200 ms wait as the small view; the player is then made visible and brought in
            ' front of LargeConsole's other controls.
            LargeConsole.AxisScreen.Play()
            NewPicture = False
            Dim t = Now
            Dim t2 = t.AddMilliseconds(200)
            Try
                While (t2 > Now) And (NewPicture = False)
                    Application.DoEvents()
                End While
            Catch ex As Exception

            End Try
            LargeConsole.AxisScreen.Visible = True
            LargeConsole.AxisScreen.BringToFront()
            Exit Sub
        Next

        ' Reached only when no grid row matched the description.
        If Not PinLock Then
            LargeConsole.Close()
        End If

    End Sub

    ''' <summary>
    ''' Stores the cursor's offset from the form's top-left so MouseMove keeps the grabbed point
    ''' under the cursor.
    ''' </summary>
    Private Sub Device_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Device.MouseDown
        Xmove = MousePosition.X - Me.Location.X
        Ymove = MousePosition.Y - Me.Location.Y
    End Sub

    ''' <summary>
    ''' While the left button is held, moves the form to cursor position minus the stored offset.
    ''' Leaving either docked position cancels that side's pending hide and stops DockTimer.
    ''' </summary>
    Private Sub Device_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Device.MouseMove

        If e.Button = Windows.Forms.MouseButtons.Left Then
            newPoint = MousePosition
            newPoint.X = newPoint.X - Xmove
            newPoint.Y = newPoint.Y - Ymove
            Me.Location = newPoint
            If Me.Left <> -3 Then
                DockLeft = False
                DockTimer.Enabled = False
            End If
            If Me.Location.X <> My.Computer.Screen.WorkingArea.Width - Device.Width + 3 Then
                DockRight = False
                DockTimer.Enabled = False
            End If
        End If

    End Sub

    Private Sub Device_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Device.MouseUp

        ' Snaps to the left dock position within 50 px of the edge. On the right it snaps within
        ' 47 px: with 1920 px and a 200 px Device, X>1673 snaps to 1723.
        If Me.Location.X < 50 Then
            ' -3 is the left dock position; Device_MouseLeave compares against it for equality, so
            ' any other value would not arm the hide.
            Me.Left = -3
            If LargeConsole.Visible Then
                LargeConsole.Top = Me.Top
                LargeConsole.Left = Me.Left + Me.Width
            End If
        End If
        ' The right dock X is working width minus Device width plus 3, the same expression
        ' MouseLeave and MouseMove compare against; LargeConsole is placed to its left.
        If Me.Location.X > My.Computer.Screen.WorkingArea.Width - Device.Width - 47 Then
            Me.Left = My.Computer.Screen.WorkingArea.Width - Device.Width + 3
            If LargeConsole.Visible Then
                LargeConsole.Left = Me.Left - LargeConsole.Width
                LargeConsole.Top = Me.Top
            End If
        End If

    End Sub

    ''' <summary>
    ''' Brings a form that DockTimer slid off screen back to its dock position when the cursor
    ''' reaches the visible strip, and places LargeConsole beside it again. It always ends by
    ''' clearing both dock flags and stopping DockTimer, cancelling a hide not yet started.
    ''' </summary>
    Sub Device_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Device.MouseEnter

        If Me.Location.X < 0 Then
            newPoint.X = -3
            Me.Location = newPoint
            If (LargeConsole.Visible) And (DockLeft = False) Then
                If (Me.Location.X + Me.Width / 2) < (My.Computer.Screen.WorkingArea.Width / 2) Then
                    LargeConsole.Left = Me.Left + Me.Width
                    LargeConsole.Top = Me.Top
                Else
                    LargeConsole.Left = Me.Left - LargeConsole.Width
                    LargeConsole.Top = Me.Top
                End If
            End If
        End If

        If Me.Location.X > My.Computer.Screen.WorkingArea.Width - Device.Width Then
            newPoint.X = My.Computer.Screen.WorkingArea.Width - Device.Width + 3
            Me.Location = newPoint
            If (LargeConsole.Visible) And (DockRight = False) Then
                If (Me.Location.X + Me.Width / 2) < (My.Computer.Screen.WorkingArea.Width / 2) Then
                    LargeConsole.Left = Me.Left + Me.Width
                    LargeConsole.Top = Me.Top
                Else
                    LargeConsole.Left = Me.Left - LargeConsole.Width
                    LargeConsole.Top = Me.Top
                End If
            End If
        End If

        DockLeft = False
        DockRight = False
        DockTimer.Enabled = False

    End Sub

    ''' <summary>
    ''' Arms the auto-hide only when the form sits exactly at one of the two dock positions;
    ''' DockTimer's next tick performs the slide.
    ''' </summary>
    Sub Device_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Device.MouseLeave

        If Me.Location.X = -3 Then
            DockLeft = True
            DockTimer.Enabled = True
        End If
        If Me.Location.X = My.Computer.Screen.WorkingArea.Width - Device.Width + 3 Then
            DockRight = True
            DockTimer.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Hovering over the form or any listed control cancels a pending hide, so the form stays put
    ''' while the cursor rests on it.
    ''' </summary>
    Sub Device_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Device.MouseHover, IconButton1.MouseHover, _
        IconButton2.MouseHover, IconButton3.MouseHover, IconButton4.MouseHover, OffButton.MouseHover, Banner.MouseHover, DisplayGrid.MouseHover
        DockLeft = False
        DockRight = False
        DockTimer.Enabled = False
    End Sub

    ''' <summary>
    ''' Slides the form off its docked edge in 10 px steps about 15 ms apart, then moves
    ''' LargeConsole after it.
    ''' </summary>
    Private Sub DockTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DockTimer.Tick
        Dim x As Integer

        ' While ConnFlag is set or PopUpConsole is showing, returns without disabling the timer,
        ' so the hide is retried on the next tick.
        If ConnFlag Then
            Exit Sub
        End If
        If PopUpConsole.Visible = True Then
            Exit Sub
        End If

        ' addy grows by 20 per step while the form moves 10, so LargeConsole moves 30 px per step
        ' and overlaps the form more each step, starting at 9 px.
        Dim addy As Integer = 9

        If DockLeft Then
            ' Leaves 10 px of the form on screen: with X = -3 and Width 200, EndX is -193 and x
            ' runs -3, -13, ..., -193 in 20 steps.
            Dim EndX As Integer = Me.Location.X - (Me.Width - 10)
            For x = Me.Location.X To (EndX) Step -10
                newPoint.X = x
                Me.Location = newPoint
                If LargeConsole.Visible Then
                    LargeConsole.Top = Me.Top
                    LargeConsole.Left = Me.Left + Me.Width - addy
                    addy = addy + 20
                End If
                Config.WaitDoevents(15)
            Next x
            newPoint.X = EndX
            Me.Location = newPoint
            DockLeft = False
            If LargeConsole.Visible Then
                ' LargeConsole then slides left by its own width and is parked with its right edge
                ' Me.Width + 10 px left of the form's left edge.
                EndX = LargeConsole.Location.X - LargeConsole.Width
                For x = LargeConsole.Location.X To EndX Step -10
                    newPoint.X = x
                    LargeConsole.Location = newPoint
                    Config.WaitDoevents(15)
                Next x
                LargeConsole.Left = Me.Location.X - (LargeConsole.Width + Me.Width) - 10
            End If
        ElseIf DockRight Then
            ' With a 1920 px working area and a 200 px Device, the form starts at 1723 and x runs
            ' 1723, 1733, ..., 1903, after which it is set to 1910, leaving 10 px visible.
            Dim EndX As Integer = My.Computer.Screen.WorkingArea.Width - 10
            For x = Me.Location.X To (EndX) Step 10
                newPoint.X = x
                Me.Location = newPoint
                If LargeConsole.Visible Then
                    LargeConsole.Top = Me.Top
                    LargeConsole.Left = Me.Left - LargeConsole.Width + addy
                    addy = addy + 20
                End If
                Config.WaitDoevents(15)
            Next x
            newPoint.X = EndX
            DockRight = False
            Me.Location = newPoint
            ' LargeConsole slides right to the same end point and finishes with Left equal to the
            ' form's.
            If LargeConsole.Visible Then
                EndX = My.Computer.Screen.WorkingArea.Width - 10
                For x = LargeConsole.Location.X To (EndX) Step 10
                    newPoint.X = x
                    LargeConsole.Location = newPoint
                    Config.WaitDoevents(15)
                Next x
                LargeConsole.Left = Me.Left
            End If
        End If
        ' The hide runs once per arming; MouseLeave must enable the timer again for another slide.
        DockTimer.Enabled = False

    End Sub

    ''' <summary>
    ''' Runs the shutdown sequence unless ForceQuit is set, in which case the form closes with no
    ''' prompt or cleanup.
    ''' </summary>
    Private Sub Console_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim message As String
        Dim title As String
        Dim ipfield As Array


        If ForceQuit Then Exit Sub


        ' A Windows shutdown is refused with a notice instead of closing.
        If e.CloseReason = CloseReason.WindowsShutDown Then
            e.Cancel = True
            message = "Het programma SOLTANOR Client is nog actief, dit programma moet eerst afgesloten worden."
            MessageBox(CInt(Me.Handle), message, Nothing, 1)
            Exit Sub
        End If


        message = "Wilt u het programma afsluiten?"
        title = "Mededeling"
        ' On No, the close is cancelled and what OffButton_Click changed is restored: its image,
        ' RecieveTimer and the form's Enabled flag.
        If MessageBox(CInt(Me.Handle), message, title, 4) = 7 Then    'MsgBoxResult.No
            e.Cancel = True
            OffButton.Image = My.Resources.Offbutton_On
            Config.RecieveTimer.Enabled = True
            Me.Enabled = True
        Else
            If Login.Visible Then
                Login.Visible = False
            End If

            BusyScreen.Label1.Text = "Afsluiten"
            BusyScreen.Show()

            ' With ConnFlag set, IconButton1's click handler runs with a synthesized left click
            ' before the logout is sent.
            If ConnFlag Then
                IconButton1_Click(sender, New MouseEventArgs(MouseButtons.Left, 0, 0, 0, 0))
            End If
            WaitDoevents(500)

            Config.SendUserLogin(CurrentUser, False)

            ' Same wait as OffButton_Click but capped at 3 seconds.
            If TestConnections.IsBusy Then
                TestConnections.CancelAsync()
            End If

            Dim t = Now
            Dim t2 = t.AddMilliseconds(3000)
            Try
                While (t2 > Now)
                    Application.DoEvents()
                    If (TestConnections.IsBusy = False) Then Exit While
                End While
            Catch ex As Exception

            End Try

            ' Builds a 20-byte message whose bytes 2 to 5 come from the address in MyIPCombo, so
            ' it needs at least four dot-separated parts each convertible to a Byte (0 to 255).
            ' These conversions sit outside the Try, which covers only the send; a send failure is
            ' ignored.
            ipfield = Split(Config.MyIPCombo.Text, ".")
            Dim SendByte(19) As Byte
            SendByte(0) = &HCD
            SendByte(1) = AfmeldenPC
            SendByte(2) = CByte(ipfield(0))
            SendByte(3) = CByte(ipfield(1))
            SendByte(4) = CByte(ipfield(2))
            SendByte(5) = CByte(ipfield(3))
            SendByte(6) = &H0
            SendByte(7) = &H0
            SendByte(8) = &H0
            SendByte(9) = &H0
            SendByte(10) = DataLine
            SendByte(11) = &H0
            SendByte(12) = &H4
            SendByte(13) = &H0
            SendByte(14) = &H0
            SendByte(15) = &H0
            SendByte(16) = &H0
            SendByte(17) = &H0
            SendByte(18) = &H0
            SendByte(19) = &H0
            Try
                Config.SendArray(Config.MainServerIP.Text, Convert.ToInt32(Config.MainServerPort.Text), SendByte)
            Catch ex As Exception

            End Try

            ' After a 5 second pause, DataTxtTimer is stopped, settings saved, audio stopped and
            ' both sockets closed before the final log entry is added.
            WaitDoevents(5000)
            Config.DataTxtTimer.Enabled = False
            Config.SaveConfiguration()

            StopAudioClient()
            StopAudioServer()

            Config.Tcp1.Close()
            Server1.Close()
            Server1.Dispose()


            Config.AddLog("Programma afgesloten", "N/A")

            ' Waits up to 10 seconds for BackgroundLogSave to finish, so the closing log entry can
            ' be written before End stops the process.
            t = Now
            t2 = t.AddMilliseconds(10000)
            Try
                While (t2 > Now)
                    Application.DoEvents()
                    If (Config.BackgroundLogSave.IsBusy = False) Then Exit While
                End While
            Catch ex As Exception

            End Try

            BusyScreen.Close()

            ' The close may run inside a DoEvents (the bottom buttons' press animation), and under
            ' Mono that DoEvents takes the quit message the closed main form posts.
            End
        End If


    End Sub


End Class
