Imports BradeRio
Imports BradeRio.Tests.ConversationTests

''' <summary>
''' Log-off, the arrow buttons, the speed-dial console and its client button.
''' </summary>
Public Class NavigationTests

    ''' <summary>Runs act on the first visible form that match accepts, once it shows (a modal dialog).</summary>
    Friend Shared Sub WhenShown(match As Func(Of Form, Boolean), act As Action(Of Form))
        ' Ten seconds from now; once past it the poll stops even if no form matched, and act is
        ' never called.
        Dim until = Now.AddSeconds(10)
        ' A Windows Forms timer ticks on this UI thread, and its ticks are still dispatched while
        ' a modal dialog runs its own message loop. That is how act reaches a dialog whose
        ' ShowDialog call is still blocking the test, so WhenShown must be called before the step
        ' that opens the dialog.
        Dim poll As New Timer With {.Interval = 100}
        AddHandler poll.Tick, Sub()
                                  ' Only visible forms count, and of several matches the first one
                                  ' in Application.OpenForms wins.
                                  Dim shown = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso match(f))
                                  ' Nothing found yet and time is left: wait for the next tick,
                                  ' 100 ms later.
                                  If shown Is Nothing And Now < until Then Return
                                  ' The timer is stopped before act runs, so act runs at most once
                                  ' even when it opens another modal loop in which this timer
                                  ' would keep ticking.
                                  poll.Stop()
                                  ' On timeout nothing happens here; the test's own assertions
                                  ' then report the missing dialog.
                                  If shown IsNot Nothing Then act(shown)
                              End Sub
        poll.Start()
    End Sub

    ''' <summary>
    ''' The program's default LargeConsole instance, reached the same way as Cfg and Con.
    ''' </summary>
    Private Shared ReadOnly Property Large As LargeConsole
        Get
            Return BradeRio.My.MyProject.Forms.LargeConsole
        End Get
    End Property

    ''' <summary>
    ''' Calls OnMouseDown and then OnMouseUp with a single click of the given button at (0, 0), so
    ''' handlers on either event run in the order a real press gives; passing the right button
    ''' reaches right-click behaviour.
    ''' </summary>
    Private Shared Sub Press(button As Control, Optional which As MouseButtons = MouseButtons.Left)
        Raise(button, "OnMouseDown", New MouseEventArgs(which, 1, 0, 0, 0))
        Raise(button, "OnMouseUp", New MouseEventArgs(which, 1, 0, 0, 0))
    End Sub

    ''' <summary>Admin (password 123456) is signed on and IconButton2 offers the log-off.</summary>
    Private Shared Sub AdminSignedOn()
        ' A single user row, so the sign-on can only match this one active Admin with Lic1 set.
        Cfg.UserGrid.RowCount = 1
        Cfg.UserGrid("UserActive", 0).Value = True
        Cfg.UserGrid("UserName", 0).Value = "Admin"
        Cfg.UserGrid("Password", 0).Value = "123456"
        Cfg.UserGrid("Lic1", 0).Value = True
        CurrentUser = "Admin"
        ' The tests choose what IconButton2 does through its Tag: here it is the log-off, and in
        ' the arrow test it is ArrDown.
        Con.IconButton2.Tag = "Logoff"
    End Sub

    <Fact>
    Sub LogOffSendsLogoutAndKeepsConsoleDisabledUntilSignOn()
        Ui.Run(Sub()
                   Using server As New Device
                       OneLocation(1, server.Port)
                       AdminSignedOn()
                       ' Starts True so the assertion below fails unless the callback ran and saw
                       ' the console disabled.
                       Dim enabledAtLogin As Boolean = True
                       ' Registered first because the log-off shows the Login modally, so the
                       ' raise below returns only after this callback has signed on again.
                       WhenShown(Function(f) TypeOf f Is Login,
                                 Sub(f)
                                     enabledAtLogin = Con.Enabled
                                     Dim login = CType(f, Login)
                                     login.Username.Text = "Admin"
                                     login.Password.Text = "123456"
                                     login.OK.PerformClick()
                                 End Sub)

                       ' Only the mouse-up is raised; that alone starts the log-off.
                       Raise(Con.IconButton2, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))

                       Assert.False(enabledAtLogin)
                       Assert.True(Con.Enabled)
                       Dim frames = server.Messages(2)
                       ' Both frames carry 242 at offset 1. Offset 12 is 0 in the first and 1 in
                       ' the second, and SendUserLogin with True writes 1 there in
                       ' UserLoginFrameReachesMainServer, so the log-off frame comes before the
                       ' sign-on frame.
                       Assert.Equal(New Byte() {242, 0, 242, 1}, {frames(0)(1), frames(0)(12), frames(1)(1), frames(1)(12)})
                       ' The user name is the frame's tail from offset 20, read with the same
                       ' default encoding the frames are built with.
                       Assert.Equal("Admin", Text.Encoding.Default.GetString(frames(0), 20, frames(0).Length - 20))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Sub ServerResetAfterLogOffSignsThePCOnAtTheNewServer()
        Ui.Run(Sub()
                   Using oldServer As New Device, newServer As New Device
                       OneLocation(1, oldServer.Port)
                       ' Binding to port 0 lets the system pick a free port; reading it and then
                       ' stopping the listener gives a data port that nothing else holds.
                       Dim free As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
                       free.Start()
                       Dim dataPort = CType(free.LocalEndpoint, Net.IPEndPoint).Port
                       free.Stop()
                       AdminSignedOn()
                       ' The long press on the logo: Timer1_Tick asks for the reset and closes the Login.
                       WhenShown(Function(f) TypeOf f Is Login,
                                 Sub(f)
                                     ' The dialogs follow in a chain: this Login closes with
                                     ' ResetServer set, which brings up NoServerIP, and its OK
                                     ' brings up a new Login. Each handler is registered before
                                     ' the step that shows the next dialog, since that step blocks
                                     ' in its modal loop.
                                     WhenShown(Function(g) TypeOf g Is NoServerIP,
                                               Sub(g)
                                                   WhenShown(Function(h) TypeOf h Is Login,
                                                             Sub(h)
                                                                 CType(h, Login).Username.Text = "Admin"
                                                                 CType(h, Login).Password.Text = "123456"
                                                                 CType(h, Login).OK.PerformClick()
                                                             End Sub)
                                                   Dim d = CType(g, NoServerIP)
                                                   d.IPTxt.Text = "127.0.0.1"
                                                   d.PortTxt.Text = newServer.Port.ToString()
                                                   d.ClientPort.Text = dataPort.ToString()
                                                   d.OKButton.PerformClick()
                                               End Sub)
                                     ' Set before Close so the closing Login sees the reset
                                     ' request, just as the long press would leave it.
                                     ResetServer = True
                                     f.Close()
                                 End Sub)

                       Raise(Con.IconButton2, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))

                       ' The old server only gets the log-off, with 242 at offset 1 and 0 at
                       ' offset 12.
                       Assert.Equal(New Byte() {242, 0}, {oldServer.Messages(1)(0)(1), oldServer.Messages(1)(0)(12)})
                       Dim frames = newServer.Messages(2)
                       ' The new server first gets a frame with 255 at offset 1, then the sign-on
                       ' with 242 and flag 1.
                       Assert.Equal(New Byte() {255, 242, 1}, {frames(0)(1), frames(1)(1), frames(1)(12)})
                       ' Shuts the data server down so that no listener on the chosen port is left
                       ' behind for later tests.
                       Cfg.DataServerAbort_Click(Nothing, Nothing)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Sub OffButtonAndLoginAfsluitenAskBeforeClosing()
        Ui.Run(Sub()
                   ' Reading Handle creates the console's window on this UI thread before the
                   ' dialogs run.
                   Dim handle = Con.Handle
                   Dim asked = 0
                   ' These are the two ways out, the Login's Button1 and the console's OffButton,
                   ' and each must ask first.
                   Dim clicks As Action() = {Sub() Raise(BradeRio.My.MyProject.Forms.Login.Button1, "OnClick", EventArgs.Empty),
                                             Sub() Raise(Con.OffButton, "OnClick", EventArgs.Empty)}
                   For i = 0 To 1
                       Con.Enabled = False 'Behind the Login
                       ' The question comes as a modal "Mededeling" box; answering No declines the
                       ' close so the loop can go on.
                       WhenShown(Function(f) f.Text = "Mededeling",
                                 Sub(f)
                                     asked += 1
                                     f.DialogResult = DialogResult.No
                                 End Sub)
                       clicks(i)()
                       ' asked is cumulative, so i + 1 means each click asked exactly once.
                       Assert.Equal(i + 1, asked)
                       ' After the refusal the console is enabled again, even though it was
                       ' disabled before the click.
                       Assert.True(Con.Enabled)
                   Next
                   ' The receive timer is still running after both refusals.
                   Assert.True(Cfg.RecieveTimer.Enabled)
                   ' Reset before the next test runs on the shared forms.
                   CurrentLicense = ""
               End Sub)
    End Sub

    <Fact>
    Sub ArrowsMoveTheSelectionAndStopAtTheEnds()
        Ui.Run(Sub()
                   Choosemode = "Errorlist"
                   Con.DisplayGrid.RowCount = 3
                   Con.DisplayGrid.CurrentCell = Con.DisplayGrid(0, 0)
                   Con.IconButton2.Tag = "ArrDown"
                   Con.IconButton3.Tag = "ArrUp"
                   ' Three downs from row 0 would pass the last row; the selection stops at row 2
                   ' instead of wrapping.
                   For i = 1 To 3
                       Press(Con.IconButton2)
                   Next
                   Assert.Equal(2, Con.DisplayGrid.CurrentCell.RowIndex)
                   Press(Con.IconButton3)
                   Assert.Equal(1, Con.DisplayGrid.CurrentCell.RowIndex)
                   ' Two ups from row 1 stop at row 0 in the same way.
                   For i = 1 To 2
                       Press(Con.IconButton3)
                   Next
                   Assert.Equal(0, Con.DisplayGrid.CurrentCell.RowIndex)
               End Sub)
    End Sub

    <Fact>
    Sub SpeedButtonsAddedMovedAndDeletedAreSavedInOrder()
        Ui.Run(Sub()
                   OneLocation(1)
                   ConnFlag = False
                   SPClientChoice = False
                   Large.LoadSpButtons()
                   For Each name In {"A", "B", "C"}
                       ' Each NewSPButton click shows SpeedEdit modally, so the handler that fills
                       ' it in is registered anew for every name.
                       WhenShown(Function(f) TypeOf f Is SpeedEdit,
                                 Sub(f)
                                     Dim edit = CType(f, SpeedEdit)
                                     edit.SPButText.Text = name
                                     edit.LocatieCombo.SelectedIndex = 1 'Noord > Poort
                                     edit.OKButton.PerformClick()
                                 End Sub)
                       Raise(Large.NewSPButton, "OnClick", EventArgs.Empty)
                   Next
                   ' C moves to the first place, then A (now second) is deleted.
                   Raise(Large.MoveSPButton, "OnClick", EventArgs.Empty)
                   ' A left press on the first picture followed by a right press on the second, in
                   ' that order, carries out the move.
                   Press(Large.SPButPicture1)
                   Press(Large.SPButPicture2, MouseButtons.Right)
                   ' The deletion asks for confirmation in a "Waarschuwing" box, and Yes lets it
                   ' go ahead.
                   WhenShown(Function(f) f.Text = "Waarschuwing", Sub(f) f.DialogResult = DialogResult.Yes)
                   Raise(Large.DelSPButton, "OnClick", EventArgs.Empty)

                   ' Reloading rebuilds the arrays from the saved buttons, so the checks see the
                   ' stored order rather than the edited state.
                   Large.LoadSpButtons()
                   ' Entry 0 holds the button count as text: three buttons added and one deleted
                   ' leaves two. The one-button setups below put "1" there. C and then B follow.
                   Assert.Equal({"2", "C", "B"}, {SpeedButText(0), SpeedButText(1), SpeedButText(2)})
                   ' B's pair is location row 0 and post 3, which is what 'Noord > Poort' gives,
                   ' and the same pair the one-button setups use for Hek.
                   Assert.Equal({0, 3}, {SPintercom(2, 0), SPintercom(2, 1)})
               End Sub)
    End Sub

    <Fact>
    Sub NewSpeedButtonEditLeavesTheSelectedButtonAlone()
        Ui.Run(Sub()
                   OneLocation(1)
                   SPClientChoice = False
                   SpeedButText(0) = "1"
                   SpeedButText(1) = "Hek"
                   SPintercom(1, 0) = 0
                   SPintercom(1, 1) = 3
                   ' Hek at entry 1 is the selected button while the new one is edited.
                   Large.SPButPointer = 1
                   WhenShown(Function(f) TypeOf f Is SpeedEdit,
                             Sub(f)
                                 Dim edit = CType(f, SpeedEdit)
                                 edit.SPButText.Text = "Nieuw"
                                 ' Escape on the name box; the assertions below show that the
                                 ' dialog stayed open and kept "Nieuw".
                                 Raise(edit.SPButText, "OnKeyDown", New KeyEventArgs(Keys.Escape))
                                 edit.LocatieCombo.SelectedIndex = 1 'Noord > Poort
                                 ' Going back to 'Geen' after picking a location clears the
                                 ' intercom choice, which is stored as -1, -1.
                                 edit.LocatieCombo.SelectedIndex = 0 'Geen
                                 edit.OKButton.PerformClick()
                             End Sub)
                   Raise(Large.NewSPButton, "OnClick", EventArgs.Empty)

                   ' The new button goes to entry 2, while entry 1, the selected one, keeps its
                   ' name and pair.
                   Assert.Equal({"Hek", "Nieuw"}, {SpeedButText(1), SpeedButText(2)})
                   Assert.Equal({0, 3, -1, -1}, {SPintercom(1, 0), SPintercom(1, 1), SPintercom(2, 0), SPintercom(2, 1)})

                   ' A location without named posts gives an empty intercom list.
                   Cfg.DataGrid("LocPost3", 0).Value = ""
                   ' Shown modelessly so that its combos can be checked directly; Using disposes
                   ' it afterwards.
                   Using edit As New SpeedEdit With {.Tag = "2"}
                       edit.Show()
                       edit.LocatieCombo.SelectedIndex = 1 'Noord > Poort
                       ' With that post name emptied, 'Noord > Poort' offers no intercoms.
                       Assert.Equal(0, edit.IntercomCombo.Items.Count)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Sub SpeedButtonPressFillsConnBufferAndConnects()
        Ui.Run(Sub()
                   Using dev As New Device
                       OneLocation(dev.Port)
                       ConnFlag = False
                       SPClientChoice = False
                       Con.IconButton4.Tag = "PhoneOffhookIcon"
                       SpeedButText(0) = "1"
                       SpeedButText(1) = "Hek"
                       SPintercom(1, 0) = 0
                       SPintercom(1, 1) = 3
                       ' Index 2 is post 3, the entry a post-3 status frame with status 1 sets in
                       ' DataServerQueuesStatusFrameThatMakesPostChoosable, so Hek counts as
                       ' choosable.
                       LocatieStatus(0, 2) = True
                       Large.PagePointer.Text = "1"

                       Press(Large.SPButPicture1)

                       ' The first four buffer entries are the device's address and port, 5003 and
                       ' the post number 3.
                       Assert.Equal({"127.0.0.1", dev.Port.ToString(), "5003", "3"}, SPConnBuffer.Take(4).ToArray())
                       ' The single frame the device receives carries post 3 at offset 11 and 1 at
                       ' offset 12.
                       Dim f = dev.Frames(1).Single()
                       Assert.Equal(New Byte() {3, 1}, {f(11), f(12)})
                       Assert.True(ConnFlag)
                       ' The press leaves a connection open; the flag is reset and IPAMClient
                       ' closed so the next test starts unconnected.
                       ConnFlag = False
                       IPAMClient.Close()
                   End Using
               End Sub)
    End Sub

    <Fact>
    Sub ClientButtonRefusesWithOnePC()
        Ui.Run(Sub()
                   Cfg.PCConfig.RowCount = MaxPC
                   SPClientChoice = False
                   Dim refused As Boolean = False
                   ' A refusal shows as a "Mededeling" notice, answered OK here.
                   WhenShown(Function(f) f.Text = "Mededeling",
                             Sub(f)
                                 refused = True
                                 f.DialogResult = DialogResult.OK
                             End Sub)
                   Raise(Large.ClientButton, "OnClick", EventArgs.Empty)
                   Assert.True(refused)
                   Assert.False(SPClientChoice)
               End Sub)
    End Sub

End Class
