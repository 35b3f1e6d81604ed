Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports BradeRio

''' <summary>
''' Connecting to an intercom post, talking, opening the door and hanging up, the relays and the
''' input alarms. A local listener plays the interface, the I/O card or the main server.
''' </summary>
Public Class ConversationTests

    ''' <summary>
    ''' A listener on 127.0.0.1 that keeps the bytes of every connection it accepts.
    ''' </summary>
    Friend Class Device
        Implements IDisposable
        ''' <summary>
        ''' Port 0 lets the system pick a free port, which is read back into Port.
        ''' </summary>
        Private ReadOnly Listener As New TcpListener(IPAddress.Loopback, 0)
        ''' <summary>
        ''' Open holds one growing stream per accepted connection, in accept order. Done receives a
        ''' connection's bytes only once it has ended, so its order is the order of closing.
        ''' </summary>
        Private ReadOnly Open As New List(Of MemoryStream)
        Private ReadOnly Done As New List(Of Byte())
        Public ReadOnly Port As Integer

        Sub New()
            Listener.Start()
            Port = CType(Listener.LocalEndpoint, IPEndPoint).Port
            ' The accept callback runs on a pool thread, so the connections are read off the UI
            ' thread.
            Listener.BeginAcceptTcpClient(AddressOf Accepted, Nothing)
        End Sub

        Private Sub Accepted(ar As IAsyncResult)
            Dim client As TcpClient
            Try
                client = Listener.EndAcceptTcpClient(ar)
                ' The next accept is started before this client is read, so several connections
                ' can be taken at once. After Listener.Stop, EndAcceptTcpClient throws, and the
                ' Catch ends the chain.
                Listener.BeginAcceptTcpClient(AddressOf Accepted, Nothing)
            Catch
                Return
            End Try
            Dim bytes As New MemoryStream
            ' Done is the single lock for both lists and every stream, because the reading threads
            ' write while the test thread reads through Await.
            SyncLock Done
                Open.Add(bytes)
            End SyncLock
            Dim buffer(4095) As Byte
            Using client
                Do
                    Dim n As Integer
                    Try
                        n = client.GetStream().Read(buffer, 0, buffer.Length)
                    Catch
                        ' A failed read is treated like a closed connection: the loop ends and the
                        ' bytes move to Done.
                        n = 0
                    End Try
                    If n <= 0 Then Exit Do
                    SyncLock Done
                        bytes.Write(buffer, 0, n)
                    End SyncLock
                Loop
            End Using
            SyncLock Done
                Done.Add(bytes.ToArray())
            End SyncLock
        End Sub

        ''' <summary>What got() returns once ready() holds, waiting with the UI running up to 3 s.</summary>
        Private Function Await(Of T)(got As Func(Of T), ready As Func(Of T, Boolean)) As T
            ' Once the 3 s deadline passes, the last value is returned even if ready() is False,
            ' so the assert that follows shows what actually arrived.
            Dim deadline = Now.AddSeconds(3)
            Do
                Dim result As T
                SyncLock Done
                    result = got()
                End SyncLock
                If ready(result) OrElse Now > deadline Then Return result
                ' Pumps the UI messages while waiting, so program code that runs on the UI thread,
                ' such as invoked updates, can move on during the wait.
                Application.DoEvents()
            Loop
        End Function

        ''' <summary>What each closed connection sent, waiting for count of them.</summary>
        Function Messages(count As Integer) As List(Of Byte())
            ' With count 0, ready() holds at once, so Messages(0) returns whatever connections
            ' have closed so far without waiting.
            Return Await(Function() Done.ToList(), Function(m) m.Count >= count)
        End Function

        ''' <summary>The 20-byte frames sent so far over the first connection, waiting for count of them.</summary>
        Function Frames(count As Integer) As List(Of Byte())
            ' Reads only the first connection. It waits for 20 × count bytes, then cuts them into
            ' 20-byte frames; integer division drops a partial tail, so 45 bytes give 2 frames.
            Dim bytes = Await(Function() If(Open.Count > 0, Open(0).ToArray(), New Byte() {}), Function(b) b.Length >= 20 * count)
            Return Enumerable.Range(0, bytes.Length \ 20).Select(Function(i) bytes.Skip(20 * i).Take(20).ToArray()).ToList()
        End Function

        ''' <summary>True once the first connection was closed by the other side, waiting for it.</summary>
        Function Closed() As Boolean
            ' True as soon as any connection has ended (the other side closed it or a read
            ' failed), and False after 3 s.
            Return Await(Function() Done.Count > 0, Function(c) c)
        End Function

        Sub Dispose() Implements IDisposable.Dispose
            ' Stop ends the pending accept but leaves accepted connections open. Their loops end
            ' only when the other side closes.
            Listener.Stop()
        End Sub
    End Class

    ''' <summary>Raises a control's protected event method, as a click of the user does.</summary>
    Friend Shared Sub Raise(target As Control, method As String, e As EventArgs)
        ' GetMethod looks up the protected method declared on Control. Invoke dispatches
        ' virtually, so an override in the derived control runs, just as for a real event.
        GetType(Control).GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, {e})
    End Sub

    ''' <summary>
    ''' One location "Noord" / "Poort" whose interface listens on port, with post 3 "Hek"; this PC
    ''' is 127.0.0.1 with audio port 5002 and its main server at serverPort.
    ''' </summary>
    Friend Shared Sub OneLocation(port As Integer, Optional serverPort As Integer = 1)
        Ui.NewDataDir()
        Cfg.MyIPCombo.Items.Clear()
        Cfg.MyIPCombo.Items.Add("127.0.0.1")
        Cfg.MyIPCombo.SelectedIndex = 0
        Cfg.MainServerIP.Text = "127.0.0.1"
        ' serverPort is 1 unless a test passes a listening Device as the main server.
        Cfg.MainServerPort.Text = serverPort.ToString()
        Cfg.tbServerPort.Text = "5002"
        Cfg.AudioRate.SelectedIndex = 3
        ' Emptied so that I/O card rows left by earlier tests receive no relay commands.
        Cfg.IOGrid.Rows.Clear()
        Cfg.DataGrid.RowCount = 1
        Cfg.DataGrid("LocActive", 0).Value = True
        Cfg.DataGrid("LocName", 0).Value = "Noord"
        Cfg.DataGrid("LocSubName", 0).Value = "Poort"
        Cfg.DataGrid("LocIP", 0).Value = "127.0.0.1"
        Cfg.DataGrid("LocTcpPort", 0).Value = port.ToString()
        Cfg.DataGrid("LocUdpPort", 0).Value = "5003"
        Cfg.DataGrid("LocPost3", 0).Value = "Hek"
        ' Runs DataChange for row 0 directly, so the location data is in place before the test
        ' connects.
        Cfg.DataChange(0)
    End Sub

    ''' <summary>Connects post 3 of the location as a speed button does (SPConnBuffer).</summary>
    Private Shared Sub Connect(dev As Device)
        OneLocation(dev.Port)
        ConnFlag = False
        Choosemode = "Standard"
        Con.IconButton4.Tag = "PhoneOffhookIcon"
        ' The buffer holds IP, TCP port, UDP port and post number. The UDP port 5003 and post 3
        ' match the location row set up by OneLocation.
        SPConnBuffer(0) = "127.0.0.1"
        SPConnBuffer(1) = dev.Port.ToString()
        SPConnBuffer(2) = "5003"
        SPConnBuffer(3) = "3"
        ' The sender is a new PictureBox given the name of the first speed-button picture, so the
        ' handler treats it as that button.
        Con.IconButton4_Click(New PictureBox With {.Name = "SPButPicture1"}, Nothing)
        Assert.True(ConnFlag)
    End Sub

    <Fact>
    Sub MakeConnectSendsConnectFrameAndFailsOnClosedPort()
        Ui.Run(Sub()
                   Using dev As New Device
                       OneLocation(dev.Port)
                       ' One PC row "Balie" in DUPLEX mode, chosen in PCLinkCombo, gives the 255
                       ' in byte 13 of the frame.
                       Cfg.PCConfig.RowCount = 1
                       Cfg.PCConfig("PCDescription", 0).Value = "Balie"
                       Cfg.PCConfig("ModeSelect", 0).Value = "DUPLEX"
                       Cfg.PCLinkCombo.Items.Add("Balie")
                       Cfg.PCLinkCombo.SelectedItem = "Balie"

                       Assert.True(Cfg.MakeConnect("127.0.0.1", dev.Port, 3, 0, 3))
                       ' Single also asserts that exactly one frame arrived on the connection.
                       Dim f = dev.Frames(1).Single()
                       ' 5002 = &H138A: low byte first; post 3, key 1 (connect), 255 in duplex.
                       Assert.Equal(New Byte() {&HCD, 0, 138, 19, 251, 3, 1, 255}, {f(0), f(1), f(8), f(9), f(10), f(11), f(12), f(13)})
                       ' Closes the first connection before the refused attempt below.
                       IPAMClient.Close()

                       ' Takes a free port and stops listening on it at once, so a connect to it
                       ' is refused.
                       Dim closedPort As New TcpListener(IPAddress.Loopback, 0)
                       closedPort.Start()
                       Dim port = CType(closedPort.LocalEndpoint, IPEndPoint).Port
                       closedPort.Stop()
                       ' The no-connection animation then shows; its worker changes it through the UI thread.
                       Control.CheckForIllegalCrossThreadCalls = True
                       Con.NoConnAnimation.Image = Nothing
                       ' Reading Handle creates the console's window, which a call marshalled from
                       ' the worker to the UI thread needs.
                       Dim handle = Con.Handle 'The console is shown in the program
                       Try
                           Assert.False(Cfg.MakeConnect("127.0.0.1", port, 3, 0, 3))
                           Dim until = Now.AddSeconds(2)
                           ' Pumps messages for up to 2 s so the worker's update, run on the UI
                           ' thread, can set the image.
                           Do Until Con.NoConnAnimation.Image IsNot Nothing Or Now > until
                               Application.DoEvents()
                           Loop
                           Assert.NotNull(Con.NoConnAnimation.Image)
                       Finally
                           ' Restored in Finally, so later tests run without the cross-thread
                           ' check even when an assert fails.
                           Control.CheckForIllegalCrossThreadCalls = False
                       End Try
                   End Using
               End Sub)
    End Sub

    <Fact>
    Sub TalkPressAndReleaseSendKeys3And4()
        Ui.Run(Sub()
                   Using dev As New Device
                       Connect(dev)
                       ' A talk switch on the serial port presses from a Timer, without a mouse.
                       Dim talkSwitch As New Timer
                       ' USB_M is set before the press and cleared before the release, as the
                       ' switch's own state would be.
                       USB_M = True
                       Con.IconButton4_MouseDown(talkSwitch, Nothing)
                       USB_M = False
                       Con.IconButton4_MouseUp(talkSwitch, Nothing)
                       ' Byte 12 of the three frames is 1 for connect, then 3 for the press and 4
                       ' for the release. Byte 11 carries post 3.
                       Dim frames = dev.Frames(3)
                       Assert.Equal(New Byte() {1, 3, 4}, frames.Select(Function(f) f(12)).ToArray())
                       Assert.Equal(3, frames(1)(11))

                       ' A bottom button pressed during the call leaves the speaker volume alone.
                       Cfg.VolumeControl.SetPlayVolume(VCProX.vcPlayDest.vcDestSpeaker, 60)
                       ' If the button reset the speaker to DefaultVolume, the speaker would read
                       ' 10 instead of 60.
                       DefaultVolume = 10
                       Raise(Con.WarningButton, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                       Assert.Equal(60, Cfg.VolumeControl.GetPlayVolume(VCProX.vcPlayDest.vcDestSpeaker))
                       ' Leaves no call and no open client for the next test.
                       ConnFlag = False
                       IPAMClient.Close()
                   End Using
               End Sub)
    End Sub

    <Fact>
    Sub HangUpSendsDisconnectClosesAndReturnsToStandard()
        Ui.Run(Sub()
                   Using dev As New Device
                       Connect(dev)
                       ' Right after the connect, IconButton1 does not hang up.
                       Con.IconButton1_Click(Nothing, Nothing)
                       Assert.True(ConnFlag)
                       ' With BlokkeerButton1Timer off, the next click is no longer held back and
                       ' hangs up.
                       Con.BlokkeerButton1Timer.Enabled = False

                       Con.IconButton1_Click(Nothing, Nothing)
                       ' Byte 12 of the two frames is 1 for connect, then 2 for disconnect,
                       ' followed by the program closing the connection.
                       Assert.Equal(New Byte() {1, 2}, dev.Frames(2).Select(Function(f) f(12)).ToArray())
                       Assert.True(dev.Closed())
                       Assert.False(ConnFlag)
                       Assert.Equal("Standard", Choosemode)
                       Assert.Equal("ConfigIcon", Con.IconButton1.Tag)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Sub UnlockSendsDoorOpenAndRelease()
        Ui.Run(Sub()
                   Using dev As New Device
                       Connect(dev)
                       ' During a call, IconButton3 is the unlock button. Its press and release
                       ' send keys 5 and 6 after the connect frame.
                       Assert.Equal("Unlock", Con.IconButton3.Tag)
                       Con.IconButton3_MouseDown(Nothing, Nothing)
                       Con.IconButton3_MouseUp(Nothing, Nothing)
                       Assert.Equal(New Byte() {1, 5, 6}, dev.Frames(3).Select(Function(f) f(12)).ToArray())
                       ConnFlag = False
                       IPAMClient.Close()
                   End Using
               End Sub)
    End Sub

    <Fact>
    Sub CameraNamedAfterThePostShowsItsUrlOnConnect()
        Ui.Run(Sub()
                   Using dev As New Device
                       ShowCamBig = False
                       Cfg.CamGrid.Rows.Clear()
                       ' The camera description "Hek" equals the name of post 3. The URL is built
                       ' from the row's IP and port 8080.
                       Cfg.CamGrid.Rows.Add(True, "Hek", "127.0.0.1", "8080", "", "")
                       Connect(dev)
                       Assert.Equal("http://127.0.0.1:8080/axis-cgi/mjpg/video.cgi", Con.AxisScreen.MediaURL)
                       Cfg.CamGrid.Rows.Clear()
                       ConnFlag = False
                       IPAMClient.Close()
                   End Using
               End Sub)
    End Sub

    <Fact>
    Sub SendRelaysReachesOnlyActiveCardsOfTheLocation()
        Ui.Run(Sub()
                   Using card As New Device, inactive As New Device, elsewhere As New Device
                       OneLocation(1)
                       ' Three cards: an active one at Noord, an inactive one at Noord and an
                       ' active one at Zuid. Only the first should be reached.
                       For Each row In {({True, "Noord", card.Port}), ({False, "Noord", inactive.Port}), ({True, "Zuid", elsewhere.Port})}
                           Cfg.IOGrid.Rows.Add(row(0), row(1), "Poort", "127.0.0.1", row(2).ToString(), "1", True, False)
                       Next
                       Cfg.SendRelays("Noord", "Poort", "3", True)
                       ' The card's message is counted only once the program has closed that
                       ' connection.
                       Dim f = card.Messages(1).Single()
                       Assert.Equal(New Byte() {&HCD, 245, 127, 0, 0, 1, 3, 1}, {f(0), f(1), f(2), f(3), f(4), f(5), f(11), f(12)})
                       ' Waits 300 ms for any stray sends. Messages(0) then returns at once, with
                       ' the connections that have closed.
                       Cfg.WaitDoevents(300)
                       Assert.Empty(inactive.Messages(0))
                       Assert.Empty(elsewhere.Messages(0))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Sub PauseAcknowledgesAndCheckRemovesTheAlarm()
        Ui.Run(Sub()
                   Using server As New Device
                       ' The Device plays the main server, which receives the alarm acknowledge
                       ' and removal messages.
                       OneLocation(1, server.Port)
                       Dim popUp = BradeRio.My.MyProject.Forms.PopUpConsole
                       ' Shown, as AlarmButton shows it: closing a form never shown disposes it.
                       popUp.Show()
                       popUp.AlarmGrid.Rows.Clear()
                       popUp.AlarmGrid.Rows.Add("12-00-00" & vbNewLine & "Ingang 1", False, False, Nothing)
                       ' The Pause and Check buttons act on the current row, here the only alarm.
                       popUp.AlarmGrid.CurrentCell = popUp.AlarmGrid(0, 0)

                       Raise(popUp.PauseButton, "OnClick", EventArgs.Empty)
                       Dim ack = server.Messages(1).Single()
                       Assert.Equal(New Byte() {252, 1}, {ack(1), ack(12)})
                       ' After the 20-byte header, the message carries the alarm text from the
                       ' grid cell, encoded with Text.Encoding.Default.
                       Assert.Equal("12-00-00" & vbNewLine & "Ingang 1", Text.Encoding.Default.GetString(ack, 20, ack.Length - 20))

                       Raise(popUp.CheckButton, "OnClick", EventArgs.Empty)
                       ' The second closed connection carries the removal. Byte 12 changes from 1
                       ' to 2 while byte 1 stays 252.
                       Dim removed = server.Messages(2)(1)
                       Assert.Equal(New Byte() {252, 2}, {removed(1), removed(12)})
                       Assert.Equal(0, popUp.AlarmGrid.RowCount)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Sub RemovingTheFirstOfThreeAlarmsLightsTheButtonsOfTheNewCurrentRow()
        Ui.Run(Sub()
                   Using server As New Device
                       OneLocation(1, server.Port)
                       Dim popUp = BradeRio.My.MyProject.Forms.PopUpConsole
                       popUp.Show()
                       popUp.AlarmGrid.Rows.Clear()
                       For i = 1 To 3
                           popUp.AlarmGrid.Rows.Add("12-00-00" & vbNewLine & "Ingang " & i, False, False, Nothing)
                       Next
                       popUp.AlarmGrid.CurrentCell = popUp.AlarmGrid(0, 0)
                       Raise(popUp.PauseButton, "OnClick", EventArgs.Empty)
                       Raise(popUp.CheckButton, "OnClick", EventArgs.Empty)

                       Assert.Equal(2, popUp.AlarmGrid.RowCount)
                       ' The new current row is the first one, so Up is off while Down and Pause
                       ' are lit.
                       Assert.Equal({False, True, True}, {popUp.UpLed, popUp.DownLed, popUp.PauseLed})
                       ' Up at the top row leaves the selection where it is; Down then moves it to
                       ' row 1.
                       Raise(popUp.UpButton, "OnClick", EventArgs.Empty)
                       Raise(popUp.DownButton, "OnClick", EventArgs.Empty)
                       Assert.Equal(1, popUp.AlarmGrid.CurrentCell.RowIndex)
                       ' PopUpConsole is the shared default instance, so its rows are cleared for
                       ' later tests.
                       popUp.AlarmGrid.Rows.Clear()
                   End Using
               End Sub)
    End Sub

    <Fact>
    Sub AnsweringQueuedCallFromCallerListConnectsItsInterface()
        Ui.Run(Sub()
                   Using dev As New Device
                       OneLocation(dev.Port)
                       ConnFlag = False
                       WachtrijPointer = 0
                       ' Queues a call from the server with frame code 253. The first ~-separated
                       ' field of its text is the Device's port, which is how the answer reaches
                       ' this listener.
                       ServerLinkTests.Receive(ServerLinkTests.ServerFrame(253, dev.Port & "~3~3"))
                       Con.CallerButton_Click(Con.CallerButton, Nothing)
                       Assert.Equal("CallList", Choosemode)

                       ' In CallList mode, IconButton4 answers the queued call: one frame to the
                       ' Device for post 3 with key 1.
                       Con.IconButton4_Click(Con.IconButton4, Nothing)
                       Dim f = dev.Frames(1).Single()
                       Assert.Equal(New Byte() {3, 1}, {f(11), f(12)})
                       Assert.True(ConnFlag)
                       ' Lets the click below hang up, and resets the queue pointer so later tests
                       ' find an empty queue position.
                       Con.BlokkeerButton1Timer.Enabled = False
                       Con.IconButton1_Click(Nothing, Nothing)
                       WachtrijPointer = 0
                   End Using
               End Sub)
    End Sub

End Class
