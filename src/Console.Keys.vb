' Turns keyboard input on the console form into intercom actions, grid navigation, and clicks on
' the form's icon buttons. Holding M or Space is push-to-talk. On press, KeyDown beeps, sets the
' speaker volume and sends a 20-byte press frame over IPAMClient, or a key message when
' ClientvsClientConnected is set. KeyUp sends the matching release frame and restores the volume.
' The shared flags MDownKey, DDownKey, FirstConnect and Talk link the press and release handlers.
' The file also handles completion of the TestConnections worker and the one-shot
' BlokkeerButton1Timer.
Imports System.Text
Imports System.ComponentModel
Imports System.IO

Partial Class Console
    Inherits System.Windows.Forms.Form

    Delegate Sub UiDelegate(ByVal text As String)

    Public Sub Console_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Me.Focus()

        If (e.KeyCode = Keys.M Or e.KeyCode = Keys.Space) Then
            e.SuppressKeyPress = True
            ' Windows repeats KeyDown while a key is held, but MDownKey stays True until
            ' Console_KeyUp clears it, so the beep and the press frame go out once per hold.
            If MDownKey = True Then Exit Sub
            MDownKey = True
            If ConnFlag Then
                Talk = True
                Config.VolumeControl.SetPlayVolume(VCProX.vcPlayDest.vcPlayDestSpeakers, Config.Keybeep.Value)
                My.Computer.Audio.Play(Application.StartupPath & "\Sounds\beep-7.wav", AudioPlayMode.Background)
                ' The wait between the beep and the press frame scales with MouseDownDelay; a
                ' setting of 5 gives WaitDoevents(50).
                WaitDoevents(Config.MouseDownDelay.Value * 10)
                If Not ClientvsClientConnected Then
                    ' 20-byte frame: byte 11 holds the station address, byte 12 the
                    ' command (3 on talk press, 4 on release), and bytes 8 and 9 the low and high
                    ' bytes of the audio port. CByte throws if CurPostAdress is outside 0 to 255.
                    Dim Frame As Byte() = New Byte(19) {205, 0, 0, 0, 0, 0, 0, 0, 0, 0, DataLine, 0, 0, 0, 0, 0, 0, 0, 0, 0}
                    Frame(11) = CByte(CurPostAdress)
                    Frame(12) = 3
                    Frame(8) = Variabelen.PCAudPrtLow
                    Frame(9) = Variabelen.PCAudPrtHigh
                    ' When Duplex is off, the speakers are muted while talking; in duplex mode
                    ' they stay at the intercom volume.
                    If Duplex = False Then
                        Config.VolumeControl.SetPlayVolume(VCProX.vcPlayDest.vcPlayDestSpeakers, 0)
                    Else
                        Config.VolumeControl.SetPlayVolume(VCProX.vcPlayDest.vcPlayDestSpeakers, Config.IntercomVolume.Value)
                    End If
                    If IPAMClient.Connected Then
                        ' The frame is turned into text with Encoding.Default and written back
                        ' through a StreamWriter that uses the same encoding. The writer is only
                        ' flushed, because disposing it would also close the client's network
                        ' stream. A failed write is ignored and the key handling carries on.
                        Dim FrameText As String = Encoding.Default.GetString(Frame)
                        Try
                            Dim writer = New StreamWriter(IPAMClient.GetStream(), Encoding.Default)
                            writer.Write(FrameText)
                            writer.Flush()
                        Catch ex As Exception
                        End Try
                    End If
                Else
                    If Duplex = False Then
                        Config.VolumeControl.SetPlayVolume(VCProX.vcPlayDest.vcPlayDestSpeakers, 0)
                    Else
                        Config.VolumeControl.SetPlayVolume(VCProX.vcPlayDest.vcPlayDestSpeakers, Config.IntercomVolume.Value)
                    End If
                    LastIconButton4 = True
                    Config.SendToClientkey(77, True)
                End If
            End If
        End If
        ' With no connection, Enter is replayed as a MouseUp, Click, MouseUp sequence on
        ' IconButton4, and focus then goes back to the grid so the arrow keys keep working.
        If e.KeyCode = Keys.Enter And ConnFlag = False Then
            e.SuppressKeyPress = True
            IconButton4_MouseUp(sender, Nothing)
            IconButton4_Click(sender, Nothing)
            IconButton4_MouseUp(sender, Nothing)
            If DisplayGrid.Visible Then DisplayGrid.Focus()
        End If
        ' C is suppressed whether or not a connection is up, but it only clicks IconButton1 when
        ' ConnFlag is set. C is not in the exclusion list further down, so while connected it also
        ' reaches the release block.
        If e.KeyCode = Keys.C Then
            e.SuppressKeyPress = True
            If ConnFlag Then IconButton1_Click(sender, Nothing)
        End If
        ' L calls CallerButton_Click only in Standard mode, with no connection and WachtrijPointer
        ' above zero.
        If e.KeyCode = Keys.L And ConnFlag = False And Choosemode = "Standard" And WachtrijPointer > 0 Then
            e.SuppressKeyPress = True
            CallerButton_Click(sender, Nothing)
        End If
        If (e.KeyCode = Keys.H Or e.KeyCode = Keys.Escape) And ConnFlag = False Then
            e.SuppressKeyPress = True
            If (ConnFlag = False And Choosemode <> "Standard") Then IconButton1_Click(sender, Nothing)
        End If
        ' DDownKey blocks auto-repeat in the same way MDownKey does for talk, so
        ' IconButton3_MouseDown runs once per hold until KeyUp clears the flag.
        If ConnFlag = True And e.KeyCode = Keys.D And ClientvsClientConnected = False Then
            e.SuppressKeyPress = True
            If DDownKey = True Then Exit Sub 'als doorgetikt wordt
            DDownKey = True
            WaitDoevents(50)
            IconButton3_MouseDown(sender, Nothing)
        End If
        ' Every key is suppressed from here on, whichever branch above matched.
        e.SuppressKeyPress = True

        If e.KeyCode = Keys.Up And ConnFlag = False AndAlso DisplayGrid.Visible = True Then
            e.SuppressKeyPress = True
            If Choosemode = "ReadyToConnect" Then
                ' In ReadyToConnect mode, Up stops at row 1, so row 0 cannot be selected with the
                ' keyboard; other modes stop at row 0. For example, from row 2, Up moves to row 1,
                ' and a further Up does nothing.
                If DisplayGrid.CurrentRow.Index > 1 Then
                    ' Stopping the player first lets a quick repeat restart the beep. The speaker
                    ' volume is raised to Keybeep around the beep and then set back to
                    ' DefaultVolume.
                    AudioPlayer.PlayStop()
                    Config.VolumeControl.SetPlayVolume(VCProX.vcPlayDest.vcPlayDestSpeakers, Config.Keybeep.Value)
                    Try
                        AudioPlayer.PlayStart(Application.StartupPath & "\Sounds\KeyBeep.wav", -1, 16000)
                    Catch ex As Exception

                    End Try
                    DisplayGrid.CurrentCell = DisplayGrid(DisplayGrid.CurrentCell.ColumnIndex, DisplayGrid.CurrentCellAddress.Y - 1)
                    Config.VolumeControl.SetPlayVolume(VCProX.vcPlayDest.vcPlayDestSpeakers, DefaultVolume)
                End If
            Else
                If DisplayGrid.CurrentRow.Index > 0 Then
                    AudioPlayer.PlayStop()
                    Config.VolumeControl.SetPlayVolume(VCProX.vcPlayDest.vcPlayDestSpeakers, Config.Keybeep.Value)
                    Try
                        AudioPlayer.PlayStart(Application.StartupPath & "\Sounds\KeyBeep.wav", -1, 16000)
                    Catch ex As Exception

                    End Try
                    DisplayGrid.CurrentCell = DisplayGrid(DisplayGrid.CurrentCell.ColumnIndex, DisplayGrid.CurrentCellAddress.Y - 1)
                    Config.VolumeControl.SetPlayVolume(VCProX.vcPlayDest.vcPlayDestSpeakers, DefaultVolume)
                End If
            End If
        End If
        If e.KeyCode = Keys.Down And ConnFlag = False AndAlso DisplayGrid.Visible = True Then
            e.SuppressKeyPress = True
            ' Down stops at the last row: with RowCount 5, nothing happens at index 4.
            If DisplayGrid.CurrentRow.Index < DisplayGrid.RowCount - 1 Then
                AudioPlayer.PlayStop()
                Config.VolumeControl.SetPlayVolume(VCProX.vcPlayDest.vcPlayDestSpeakers, Config.Keybeep.Value)
                Try
                    AudioPlayer.PlayStart(Application.StartupPath & "\Sounds\KeyBeep.wav", -1, 16000)
                Catch ex As Exception

                End Try
                DisplayGrid.CurrentCell = DisplayGrid(DisplayGrid.CurrentCell.ColumnIndex, DisplayGrid.CurrentCellAddress.Y + 1)
                DisplayGrid.Refresh()
                Config.VolumeControl.SetPlayVolume(VCProX.vcPlayDest.vcPlayDestSpeakers, DefaultVolume)
            End If
        End If
        ' While connected and with talk not held, any key outside this list sends a release frame
        ' (command 4) and restores the intercom volume. M and Space never get here, because the
        ' talk branch above has already set MDownKey.
        If ConnFlag = True AndAlso
            MDownKey = False AndAlso
            e.KeyCode <> Keys.Escape AndAlso
            e.KeyCode <> Keys.Enter AndAlso
            e.KeyCode <> Keys.Down AndAlso
            e.KeyCode <> Keys.Up AndAlso
            e.KeyCode <> Keys.D AndAlso
            e.KeyCode <> Keys.L Then

            e.SuppressKeyPress = True
            If ConnFlag Then
                WaitDoevents(20)
                ' The first qualifying key after a connect only clears FirstConnect (set at the
                ' end of this block) and sends no frame. DownKey4 and a client-vs-client
                ' connection also hold the frame back.
                If FirstConnect = False AndAlso DownKey4 = False AndAlso Not ClientvsClientConnected Then
                    Talk = False
                    Dim Frame As Byte() = New Byte(19) {205, 0, 0, 0, 0, 0, 0, 0, 0, 0, DataLine, 0, 0, 0, 0, 0, 0, 0, 0, 0}
                    Frame(11) = CByte(CurPostAdress)
                    Frame(12) = 4
                    Frame(8) = Variabelen.PCAudPrtLow
                    Frame(9) = Variabelen.PCAudPrtHigh
                    If IPAMClient.Connected Then
                        Dim FrameText As String = Encoding.Default.GetString(Frame)
                        Try
                            Dim writer = New StreamWriter(IPAMClient.GetStream(), Encoding.Default)
                            writer.Write(FrameText)
                            writer.Flush()
                        Catch ex As Exception
                        End Try
                    End If
                End If
                ' The wait runs before the intercom volume is restored, whether or not a frame was
                ' sent.
                Config.WaitDoevents(100)
                Config.VolumeControl.SetPlayVolume(VCProX.vcPlayDest.vcPlayDestSpeakers, Config.IntercomVolume.Value)
            End If
            FirstConnect = False
        End If
    End Sub

    Public Sub Console_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        e.SuppressKeyPress = True

        ' releaseTalk is True on the first pass only for M or Space; from the second pass on it is
        ' forced True.
        Dim releaseTalk As Boolean = (e.KeyCode = Keys.M Or e.KeyCode = Keys.Space)
        ' The loop repeats only while connected with MDownKey still set, so releasing any other
        ' key while talk is held also ends the talk. Example: hold M, then press and release D.
        ' The first pass skips the release, calls IconButton3_MouseUp and clears DDownKey. The
        ' second pass sends command 4, clears MDownKey, calls IconButton3_MouseUp again, and the
        ' loop ends.
        Do
            If releaseTalk Then
                MDownKey = False
                If ConnFlag Then
                    If ClientvsClientConnected = False Then
                        ' This mirrors the release in KeyDown. There is no frame on the first
                        ' release after a connect or while DownKey4 is set, but FirstConnect is
                        ' still cleared below.
                        If FirstConnect = False AndAlso DownKey4 = False Then
                            Talk = False
                            Dim Frame As Byte() = New Byte(19) {205, 0, 0, 0, 0, 0, 0, 0, 0, 0, DataLine, 0, 0, 0, 0, 0, 0, 0, 0, 0}
                            Frame(11) = CByte(CurPostAdress)
                            Frame(12) = 4
                            Frame(8) = Variabelen.PCAudPrtLow
                            Frame(9) = Variabelen.PCAudPrtHigh
                            If IPAMClient.Connected Then
                                Dim FrameText As String = Encoding.Default.GetString(Frame)
                                Try
                                    Dim writer = New StreamWriter(IPAMClient.GetStream(), Encoding.Default)
                                    writer.Write(FrameText)
                                    writer.Flush()
                                Catch ex As Exception
                                End Try
                            End If
                            Config.WaitDoevents(200)
                            Config.VolumeControl.SetPlayVolume(VCProX.vcPlayDest.vcPlayDestSpeakers, Config.IntercomVolume.Value)
                        End If
                    Else
                        ' In client-vs-client mode, the release is reported through
                        ' SendToClientkey with False, matching the True sent on press, and the
                        ' speakers go to the client volume instead.
                        Config.VolumeControl.SetPlayVolume(VCProX.vcPlayDest.vcPlayDestSpeakers, Config.Clientvolume.Value)
                        LastIconButton4 = True
                        Config.SendToClientkey(77, False)
                    End If
                    FirstConnect = False
                End If
            End If
            releaseTalk = True
            If ConnFlag = True Then
                If e.KeyCode = Keys.D Then
                    WaitDoevents(50)
                    IconButton3_MouseUp(sender, Nothing)
                    DDownKey = False
                End If
            End If
        Loop While ConnFlag And MDownKey
    End Sub


    Private Sub CallerButton_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles Me.PreviewKeyDown
        ' Focus is kept on the grid or the form so that arrow keys and Enter reach Console_KeyDown.
        If DisplayGrid.Visible Then DisplayGrid.Focus() Else Me.Focus()
    End Sub

    Private Sub TestConnections_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) _
        Handles TestConnections.RunWorkerCompleted
        ' The queue is drained in first-in, first-out order, and each entry becomes one log line.
        Do Until Stringaddlog.Count <= 0
            Config.AddLog("Intercom niet aangemeld", CStr(Stringaddlog.Dequeue))
        Loop

        ' After a run with no warning in Errorlist mode, the four buttons get back their standard
        ' images, and each Tag records which image is shown. The grid is hidden and the form
        ' returns to Standard mode with ConnFlag cleared.
        If WarningFlag = False AndAlso Choosemode = "Errorlist" Then
            IconButton1.Image = My.Resources.ConfigIcon
            IconButton1.Tag = "ConfigIcon"

            IconButton2.Image = My.Resources.Logoff
            IconButton2.Tag = "Logoff"

            IconButton3.Image = My.Resources.SpButton
            IconButton3.Tag = "SpButton"

            IconButton4.Image = My.Resources.PhoneOffhookIcon
            IconButton4.Tag = "PhoneOffhookIcon"

            DisplayGrid.Visible = False
            Choosemode = "Standard"
            ConnFlag = False
        End If
    End Sub

    Private Sub BlokkeerButton1Timer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles BlokkeerButton1Timer.Tick
        ' Disabling the timer on its first tick makes it fire once per enable.
        BlokkeerButton1Timer.Enabled = False
    End Sub
End Class
