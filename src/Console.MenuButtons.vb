Partial Class Console
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' By Tag: "ConfigIcon" shows the configuration, "Home" returns to the standard screen and
    ''' "PhoneOnhookIcon" hangs up. Also called on close and by the keys C, H and Escape, with
    ''' Nothing as event args.
    ''' </summary>
    Public Sub IconButton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles IconButton1.Click
        Select Case CStr(IconButton1.Tag)
            Case "ConfigIcon"
                Config.Show()
                Config.BringToFront()
            Case "Home"
                StandardScreen()
            Case "PhoneOnhookIcon"
                ' BlokkeerButton1Timer runs for 2 s after a connect, so a double press does not
                ' hang up at once.
                If BlokkeerButton1Timer.Enabled Then Exit Sub
                If ClientvsClientConnected Then
                    Config.SendToClient(ClientvsClientdata(0), ClientvsClientdata(1), 2) 'Opgehangen
                    ClientvsClientConnected = False
                Else
                    Config.SendToInterface(CurPostAdress, 2) 'Disconnect
                    IPAMClient.Close()
                    ' The disconnect fields hold the location name, sub name and post.
                    Config.SendRelays(CurDisconIP, CurDisconPort, CurDisconPost, False)
                    Config.AddLog("Intercom verbinding verbroken", CurDisconIP & " -- " & CurDisconPort & " -- " & CurDisconPost)
                End If
                StopAudioServer()
                StopAudioClient()
                ConnFlag = False
                AxisScreen.Visible = False
                StandardScreen()
                If PinLock Then LargeConsole.AxisScreen.Visible = False Else LargeConsole.Close()
        End Select
    End Sub

    ''' <summary>
    ''' The menu buttons of the standard screen, as SecondTimer_Tick sets them when the queue
    ''' empties.
    ''' </summary>
    Private Sub StandardScreen()
        IconButton1.Image = My.Resources.ConfigIcon
        IconButton1.Tag = "ConfigIcon"
        IconButton2.Image = My.Resources.Logoff
        IconButton2.Tag = "Logoff"
        IconButton3.Image = My.Resources.SpButton
        IconButton3.Tag = "SpButton"
        IconButton4.Image = My.Resources.PhoneOffhookIcon
        IconButton4.Tag = "PhoneOffhookIcon"
        IconButton4.Visible = True
        DisplayGrid.Visible = False
        Choosemode = "Standard"
    End Sub

    ''' <summary>
    ''' Logs the user off and keeps the console disabled until Login signs a user on again. Also
    ''' run by Config's MenuStripLogout.
    ''' </summary>
    Public Sub UserLogoff()
        Config.AddLog("Gebruiker [" & CurrentUser & "] afgemeld", "N.V.T.")
        Config.SendUserLogin(CurrentUser, False)
        Me.Enabled = False
        CurrentLicense = ""
        ' A server reset from Login stopped the data server; it is started again on the new
        ' settings and the PC signed on there before Login returns.
        Do While UserLogin()
            Config.DataServerStart_Click(Nothing, Nothing)
            SendPCSignOn()
        Loop
    End Sub

    Private Sub IconButton2_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles IconButton2.MouseDown
        If CStr(IconButton2.Tag) = "ArrDown" Then StartKeyRepeat(2)
    End Sub

    Private Sub IconButton2_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles IconButton2.MouseUp
        Select Case CStr(IconButton2.Tag)
            Case "Logoff"
                UserLogoff()
            Case "ArrDown"
                StepRow(1)
        End Select
    End Sub

    ''' <summary>
    ''' Also called by the D key (press) with Nothing as event args.
    ''' </summary>
    Public Sub IconButton3_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles IconButton3.MouseDown
        Select Case CStr(IconButton3.Tag)
            Case "Unlock"
                Config.SendToInterface(CurPostAdress, 5) 'Deur open ingedrukt
            Case "ArrUp"
                StartKeyRepeat(3)
        End Select
    End Sub

    ''' <summary>
    ''' Also called by the D key (release) with Nothing as event args.
    ''' </summary>
    Public Sub IconButton3_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles IconButton3.MouseUp
        Select Case CStr(IconButton3.Tag)
            Case "Unlock"
                Config.SendToInterface(CurPostAdress, 6) 'Deur open losgelaten
            Case "ArrUp"
                StepRow(-1)
        End Select
    End Sub

    ''' <summary>
    ''' A fast second press arrives as MouseDoubleClick instead of MouseClick, so both open the
    ''' speed-dial console beside this one, on the side with more room.
    ''' </summary>
    Private Sub IconButton3_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles IconButton3.MouseClick, IconButton3.MouseDoubleClick
        If CStr(IconButton3.Tag) <> "SpButton" Then Exit Sub
        Dim vis As Boolean = LargeConsole.Visible
        LargeConsole.Show()
        If vis = False Then
            If (Me.Location.X + Me.Width / 2) < (My.Computer.Screen.WorkingArea.Width / 2) Then
                LargeConsole.Left = Me.Left + Me.Width
            Else
                LargeConsole.Left = Me.Left - LargeConsole.Width
            End If
            LargeConsole.Top = Me.Top
        End If
    End Sub

    ''' <summary>
    ''' Mono does not grow a row by AutoSizeRowsMode when code sets its value, and it draws a
    ''' text's lines only when the row is 5 px higher than it measures them.
    ''' </summary>
    Private Sub DisplayGrid_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DisplayGrid.CellValueChanged
        DisplayGrid.AutoResizeRow(e.RowIndex)
        DisplayGrid.Rows(e.RowIndex).Height += 5
    End Sub

    ''' <summary>
    ''' While the arrow is held, KeyRepeatTimer_Tick steps the selection (2 down, 3 up), first
    ''' after 300 ms.
    ''' </summary>
    Private Sub StartKeyRepeat(ByVal Direction As Integer)
        KeyRepeat = Direction
        KeyRepeatTimer.Interval = 300
        KeyRepeatTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' The single step of an arrow press, at its release. A press held long enough to repeat
    ''' (the running timer's interval has dropped to 150) has stepped already. The release can
    ''' also arrive before StartKeyRepeat ran, while ButtonBlink waits, with the timer stopped.
    ''' </summary>
    Private Sub StepRow(ByVal Delta As Integer)
        Dim Repeated As Boolean = KeyRepeatTimer.Enabled And KeyRepeatTimer.Interval <> 300
        KeyRepeatTimer.Enabled = False
        If Repeated Then Exit Sub
        Dim Row As Integer = DisplayGrid.CurrentCell.RowIndex + Delta
        If Row >= 0 And Row < DisplayGrid.RowCount Then DisplayGrid.CurrentCell = DisplayGrid(DisplayGrid.CurrentCell.ColumnIndex, Row)
    End Sub

End Class
