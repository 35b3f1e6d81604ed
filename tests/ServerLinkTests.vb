Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports BradeRio

''' <summary>
''' The link with the main server, the interfaces and the I/O cards (Config.Network.vb): frames sent to
''' the server, the data server, and the frames it receives. Location "Noord" / "Poort" with post 3
''' "Hek" comes from ConversationTests.OneLocation.
''' </summary>
Public Class ServerLinkTests

    ''' <summary>The frame as client_ReadAsyncCompleted queues it, then one RecieveTimer tick.</summary>
    Friend Shared Sub Receive(ByVal frame As String)
        ' Cleared first so that the tick handles this frame alone.
        StringQueue.Clear()
        ' This is the shape the data server queues, as
        ' DataServerQueuesStatusFrameThatMakesPostChoosable observes: the sender's address, three
        ' Chr(255), then the frame.
        StringQueue.Enqueue("127.0.0.1" & Chr(255) & Chr(255) & Chr(255) & frame)
        ' One tick handles the queued frame synchronously, so callers can assert right after it.
        Cfg.RecieveTimer_Tick(Nothing, Nothing)
    End Sub

    ''' <summary>A server frame from the device 127.0.0.1: Chr(255), the command, the IPv4, the text.</summary>
    Friend Shared Function ServerFrame(ByVal command As Integer, ByVal text As String) As String
        ' For example, ServerFrame(253, "5000~3~1") gives Chr(255), Chr(253), the bytes 127 0 0 1,
        ' then "5000~3~1", whose fields are separated by ~.
        Return Chr(255) & Chr(command) & Chr(127) & Chr(0) & Chr(0) & Chr(1) & text
    End Function

    Private Shared Sub EmptyQueue()
        ' Each queue test starts with one location, an empty call queue at pointer 0 and Standard
        ' mode.
        ConversationTests.OneLocation(5000)
        WachtrijPointer = 0
        Array.Clear(WachtrijBuffer, 0, WachtrijBuffer.Length)
        Choosemode = "Standard"
    End Sub

    <Fact>
    Sub UserLoginFrameReachesMainServer()
        Ui.Run(Sub()
                   Using server As New ConversationTests.Device
                       ConversationTests.OneLocation(5000, server.Port)
                       Cfg.SendUserLogin("Admin", True)
                       Dim until = Now.AddSeconds(3)
                       ' The sender closes the connection after its frame. DoEvents keeps this UI
                       ' thread's messages moving while the test waits up to three seconds.
                       Do While server.Closed = 0 And Now < until
                           Application.DoEvents()
                       Loop
                       Dim f = server.Messages(1).Single()
                       ' The frame has &HCD at offset 0, 242 at 1, the sender's IPv4 at 2 to 5,
                       ' 251 at 10, and 1 at 12 for the True passed in.
                       Assert.Equal(New Byte() {&HCD, 242, 127, 0, 0, 1, 251, 1}, {f(0), f(1), f(2), f(3), f(4), f(5), f(10), f(12)})
                       Assert.Equal("Admin", Text.Encoding.Default.GetString(f, 20, f.Length - 20))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Sub TestServerConnectionFalseOnClosedPort()
        Ui.Run(Sub()
                   ' Port 0 lets the system pick a free port. The check is true while the listener
                   ' accepts and false once it has stopped.
                   Dim server As New TcpListener(IPAddress.Loopback, 0)
                   server.Start()
                   Cfg.MainServerIP.Text = "127.0.0.1"
                   Cfg.MainServerPort.Text = CType(server.LocalEndpoint, IPEndPoint).Port.ToString()
                   Assert.True(Cfg.TestServerConnection())
                   server.Stop()
                   Assert.False(Cfg.TestServerConnection())
               End Sub)
    End Sub

    <Fact>
    Sub DataServerQueuesStatusFrameThatMakesPostChoosable()
        Ui.Run(Sub()
                   EmptyQueue()
                   Dim free As New TcpListener(IPAddress.Loopback, 0)
                   free.Start()
                   Cfg.DataServerPort.Text = CType(free.LocalEndpoint, IPEndPoint).Port.ToString()
                   free.Stop()
                   ' The data server hands its connections over on the console's thread.
                   Dim handle = Con.Handle
                   ' With the timer off, the frame stays in StringQueue for Peek instead of being
                   ' consumed by a tick.
                   Cfg.RecieveTimer.Enabled = False
                   StringQueue.Clear()
                   LocatieStatus(0, 2) = False
                   Cfg.DataServerStart_Click(Nothing, Nothing)
                   Try
                       ' The status label turns DarkSeaGreen once the data server is started.
                       Assert.Equal(Color.DarkSeaGreen, Cfg.lblStatus.BackColor)
                       ' Sends a status frame for 5000, post 3, status 1 to the program's own data
                       ' server.
                       Cfg.SendArray("127.0.0.1", Val(Cfg.DataServerPort.Text), Text.Encoding.Default.GetBytes(ServerFrame(253, "5000~3~1")))
                       Dim until = Now.AddSeconds(3)
                       Do While StringQueue.Count = 0 And Now < until
                           Application.DoEvents()
                       Loop
                       ' The queued entry has the sender's address and three Chr(255) in front of
                       ' the frame, the shape Receive imitates.
                       Assert.Equal("127.0.0.1" & StrDup(3, Chr(255)) & ServerFrame(253, "5000~3~1"), StringQueue.Peek())
                       ' One tick turns status 1 for post 3 into a True LocatieStatus(0, 2); index
                       ' 2 stands for post 3.
                       Cfg.RecieveTimer_Tick(Nothing, Nothing)
                       Assert.True(LocatieStatus(0, 2))
                   Finally
                       ' Runs even when an assertion fails, so the listener is closed and the
                       ' receive timer is back on for later tests.
                       Cfg.DataServerAbort_Click(Nothing, Nothing)
                       Cfg.RecieveTimer.Enabled = True
                   End Try
                   Assert.Null(Con.Server1.Socket)
               End Sub)
    End Sub

    <Fact>
    Sub CallingPostIsQueuedOnce()
        Ui.Run(Sub()
                   EmptyQueue()
                   ' Status 3 for post 3 queues a call; receiving the same frame twice still gives
                   ' one entry.
                   Receive(ServerFrame(253, "5000~3~3"))
                   Receive(ServerFrame(253, "5000~3~3"))
                   Assert.Equal(1, WachtrijPointer)
                   ' Row 0 holds the address, 5000, 5003, the location names Noord and Poort, the
                   ' post name Hek and the post number 3.
                   Assert.Equal({"127.0.0.1", "5000", "5003", "Noord", "Poort", "Hek", "3"}, Enumerable.Range(0, 7).Select(Function(k) CStr(WachtrijBuffer(0, k))).ToArray())
                   Assert.True(Con.CallToneTimer.Enabled)
               End Sub)
    End Sub

    <Fact>
    Sub RemoveFrameTakesCallOutOfQueue()
        Ui.Run(Sub()
                   EmptyQueue()
                   Receive(ServerFrame(253, "5000~3~3"))
                   ' Frame 244 for post 2 matches nothing in the queue, so the call for post 3
                   ' stays.
                   Receive(ServerFrame(244, "5000~2"))
                   Assert.Equal(1, WachtrijPointer)
                   ' Frame 244 for post 3 removes the call and clears its row.
                   Receive(ServerFrame(244, "5000~3"))
                   Assert.Equal(0, WachtrijPointer)
                   Assert.Null(WachtrijBuffer(0, 0))
               End Sub)
    End Sub

    <Fact>
    Sub InputFrameAddsUnacknowledgedAlarm()
        Ui.Run(Sub()
                   Dim grid = BradeRio.My.MyProject.Forms.PopUpConsole.AlarmGrid
                   Dim rows = grid.RowCount
                   Receive(ServerFrame(252, "5000~2~Deur geforceerd"))
                   Assert.Equal(rows + 1, grid.RowCount)
                   ' Column 0 ends with a line break and the text. Column 2 is unchecked, so the
                   ' alarm is unacknowledged. The row is at least two lines tall so both lines
                   ' show.
                   Assert.EndsWith(vbNewLine & "Deur geforceerd", CStr(grid(0, rows).Value))
                   Assert.False(CBool(grid(2, rows).Value))
                   Assert.True(AlarmLed)
                   Assert.True(grid.Rows(rows).Height >= 2 * grid.DefaultCellStyle.Font.Height)
               End Sub)
    End Sub

    <Fact>
    Sub SignedOffPostIsInWarningList()
        Ui.Run(Sub()
                   EmptyQueue()
                   ' Post 3 signs on with status 1 and then off with status 0.
                   Receive(ServerFrame(253, "5000~3~1"))
                   Receive(ServerFrame(253, "5000~3~0"))
                   ' Pumping messages until IsBusy drops lets the worker's completion run on this
                   ' thread before PostErrorTabel is checked.
                   Con.TestConnections.RunWorkerAsync()
                   Do While Con.TestConnections.IsBusy
                       Application.DoEvents()
                   Loop
                   Assert.Contains("INTERCOM NIET AANGEMELD" & vbNewLine & "Noord" & vbNewLine & "Poort" & vbNewLine & "Hek", PostErrorTabel)
                   ' The warning button switches to Errorlist and fills DisplayGrid, with the
                   ' first row tall enough for at least five lines.
                   Con.WarningButton_Click(Nothing, Nothing)
                   Assert.Equal("Errorlist", Choosemode)
                   Assert.StartsWith("INTERCOM NIET AANGEMELD", CStr(Con.DisplayGrid(0, 0).Value))
                   Assert.True(Con.DisplayGrid.Rows(0).Height >= 5 * Con.DisplayGrid.DefaultCellStyle.Font.Height)
                   Choosemode = "Standard"
               End Sub)
    End Sub

    <Fact>
    Sub QueuedClientCallAddsClientCallRow()
        Ui.Run(Sub()
                   EmptyQueue()
                   ' A PC frame: &HCD, DataLine, the IPv4, data port 5100 and audio port 5002 low byte first, key 7.
                   Dim frame As Byte() = {&HCD, 251, 127, 0, 0, 1, 236, 19, 138, 19, 251, 0, 7, 0, 0, 0, 0, 0, 0, 0}
                   ' The bytes 236, 19 give 19 × 256 + 236 = 5100, and 138, 19 give 5002; the name
                   ' Balie follows the 20-byte header.
                   Receive(Text.Encoding.Default.GetString(frame) & "Balie")
                   Assert.Equal(1, WachtrijPointer)
                   ' A call from another PC is queued as ClientCall with data port 5100 and the
                   ' name Balie.
                   Assert.Equal({"127.0.0.1", "5100", "ClientCall", "PC", "Balie"}, Enumerable.Range(0, 5).Select(Function(k) CStr(WachtrijBuffer(0, k))).ToArray())
                   ' Column 11 starts at DiscardCall, the number of SecondTimer ticks the call may
                   ' wait, as the next test shows.
                   Assert.Equal(DiscardCall, WachtrijBuffer(0, 11))
               End Sub)
    End Sub

    <Fact>
    Sub UnansweredClientCallLeavesQueueAfterDiscardCallTicks()
        Ui.Run(Sub()
                   EmptyQueue()
                   Dim keep = DiscardCall
                   ' Lowered to 2 only while the frame is received, so column 11 starts at 2; the
                   ' old value is restored at once for other tests.
                   DiscardCall = 2
                   Dim frame As Byte() = {&HCD, 251, 127, 0, 0, 1, 236, 19, 138, 19, 251, 0, 7, 0, 0, 0, 0, 0, 0, 0}
                   Receive(Text.Encoding.Default.GetString(frame) & "Balie")
                   DiscardCall = keep
                   ' SecondTimer_Tick is not public, so it is called through reflection.
                   Dim tick = GetType(BradeRio.Console).GetMethod("SecondTimer_Tick", BindingFlags.Instance Or BindingFlags.NonPublic)
                   tick.Invoke(Con, {Nothing, Nothing})
                   Assert.Equal(1, WachtrijPointer)
                   ' The first tick left the call queued; this second one brings the count to zero
                   ' and removes it.
                   tick.Invoke(Con, {Nothing, Nothing})
                   Assert.Equal(0, WachtrijPointer)
                   Assert.Null(WachtrijBuffer(0, 0))
               End Sub)
    End Sub

    <Fact>
    Sub ClientCallSendsDirectCallAndQueuedCallToTheOtherPC()
        Ui.Run(Sub()
                   Using pc As New ConversationTests.Device
                       EmptyQueue()
                       ' 5100 shows up in the frame as 236, 19 at offsets 6 and 7, and Balie,
                       ' chosen in PCLinkCombo, becomes the name after the header.
                       Cfg.DataServerPort.Text = "5100"
                       Cfg.PCLinkCombo.Items.Add("Balie")
                       Cfg.PCLinkCombo.SelectedItem = "Balie"
                       ConnFlag = False

                       ' With False as the fourth argument the call is direct: key 1, and the two
                       ' PCs end up connected.
                       Cfg.SendClientCall("127.0.0.1", pc.Port, 5003, False, False)
                       Dim f = pc.Messages(1).Single()
                       ' Data port 5100 = &H13EC, low byte first; key 1 is a direct call.
                       Assert.Equal(New Byte() {&HCD, 251, 236, 19, 1}, {f(0), f(1), f(6), f(7), f(12)})
                       Assert.Equal("Balie", Text.Encoding.Default.GetString(f, 20, f.Length - 20))
                       Assert.True(ClientvsClientConnected)
                       Assert.True(ConnFlag)
                       ' Reset so that the second call starts unconnected.
                       ClientvsClientConnected = False
                       ConnFlag = False
                       Choosemode = "Standard"

                       ' With True the key is 7, the same key as the queued PC call in
                       ' QueuedClientCallAddsClientCallRow, and no direct connection is made.
                       Cfg.SendClientCall("127.0.0.1", pc.Port, 5003, True, False)
                       Assert.Equal(7, pc.Messages(2)(1)(12))
                       Assert.False(ClientvsClientConnected)
                   End Using
               End Sub)
    End Sub

End Class
