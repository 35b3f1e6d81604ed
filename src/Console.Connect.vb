' Drives the console's connect button through a small state machine held in Choosemode. A first
' click lists the configured locations. A second click lists the usable posts of the chosen
' location, and a third connects to the chosen post. In CallList mode a click answers the selected
' queued call instead. A sender whose name starts with SPButPicture skips the listing steps: it
' loads address, ports and post from SPConnBuffer and jumps straight to the connect code. A
' successful connect sets ConnFlag, logs, switches relays, starts audio both ways and greys out
' the LargeConsole edit buttons, while a failed one only logs and re-enables the button.
Imports VCProX

Partial Class Console
    Inherits System.Windows.Forms.Form

    Public Sub IconButton4_Click(sender As Object, e As EventArgs) Handles IconButton4.Click

        Dim LocIndex As Integer
        'Als Post in wachtrij stand is om een Post tabel op te lossen
        If IconButton4.Tag = "Nothing" Then Exit Sub
        ' The sender is late-bound, so an object without a Name member throws here and the
        ' exception is swallowed, falling through to the normal mode handling.
        Try
            If Microsoft.VisualBasic.Left(sender.name, 12) = "SPButPicture" Then
                ' SPConnBuffer holds, in order, IP, TCP port, UDP port and post address. Val turns
                ' non-numeric text into 0 rather than throwing.
                CurIP = SPConnBuffer(0)
                CurTCP = Val(SPConnBuffer(1))
                CurUDP = Val(SPConnBuffer(2))
                CurPostAdress = Val(SPConnBuffer(3))
                GoTo DirectStart
            End If
        Catch ex As Exception

        End Try
        ' Clamps a negative queue count to zero before it is compared or decremented further down.
        If WachtrijPointer < 0 Then WachtrijPointer = 0

        ' Disabled while working, because Application.DoEvents and WaitDoevents pump messages and
        ' a second click could otherwise re-enter this handler mid-step.
        Me.IconButton4.Enabled = False
        Dim LocSelIndex As Integer
        If ConnFlag = False And Choosemode = "Standard" Then
            ' With a single location row there is nothing to choose, so the list screen is not
            ' shown.
            If Config.DataGrid.RowCount = 1 Then         'When there is only one location
                Me.IconButton4.Enabled = True
                Exit Sub
            End If
            ' Turns the four buttons into list navigation: home, down, up and a connect button
            ' whose Tag "Connect" keeps it live.
            IconButton1.Image = My.Resources.Home
            IconButton1.Tag = "Home"
            IconButton2.Image = My.Resources.ArrDown
            IconButton2.Tag = "ArrDown"
            IconButton3.Image = My.Resources.ArrUp
            IconButton3.Tag = "ArrUp"
            IconButton4.Image = My.Resources.ConHouseIcon
            IconButton4.Tag = "Connect"
            Choosemode = "ChoosePost"
            Me.DisplayGrid.Visible = True
            DisplayGrid.RowCount = 0
            DisplayGrid.RowCount = Config.DataGrid.RowCount          'To refresh the table
            ' Moving the selection to row 1 and back with a message pump in between forces the
            ' grid to repaint its selection. It needs at least two rows, which the single-row
            ' return above ensures.
            DisplayGrid.CurrentCell = DisplayGrid.Item(0, 1)
            Application.DoEvents()
            DisplayGrid.CurrentCell = DisplayGrid.Item(0, 0)
            For LocIndex = 0 To Config.DataGrid.RowCount - 1
                ' The red fore colour doubles as the "inactive" marker that decides below whether
                ' the connect button is shown.
                If Config.DataGrid.Item("LocActive", LocIndex).Value = False Then DisplayGrid.Rows.Item(LocIndex).Cells(0).Style.ForeColor = Color.Red Else DisplayGrid.Rows.Item(LocIndex).Cells(0).Style.ForeColor = Color.White

                ' A location with both names empty gets a blank cell. Otherwise, for example,
                ' "hall" and "entrance" become "HALL", a line break, then "entrance".
                If Config.DataGrid.Item("LocName", LocIndex).Value = "" And Config.DataGrid.Item("LocSubName", LocIndex).Value = "" Then
                    Me.DisplayGrid.Item(0, LocIndex).Value = ""
                Else
                    Me.DisplayGrid.Item(0, LocIndex).Value = UCase(Config.DataGrid.Item("LocName", LocIndex).Value) + vbNewLine + Config.DataGrid.Item("LocSubName", LocIndex).Value
                End If

            Next LocIndex
            ' Hides the connect button when the initially selected location is inactive.
            If DisplayGrid.Rows(DisplayGrid.CurrentRow.Index).Cells(0).Style.ForeColor = Color.Red Then Me.IconButton4.Visible = False Else Me.IconButton4.Visible = True
            Me.IconButton4.Enabled = True
            Exit Sub
        End If

        If ConnFlag = False And Choosemode = "ChoosePost" Then
            ' From here on the grid shows row 0 as a header with the location name, then one row
            ' per usable post.
            LocSelIndex = Me.DisplayGrid.CurrentRow.Index
            Me.DisplayGrid.RowCount = 1
            Me.DisplayGrid.Item(0, 0).Value = UCase(Config.DataGrid.Item("LocName", LocSelIndex).Value) + vbNewLine + Config.DataGrid.Item("LocSubName", LocSelIndex).Value
            Dim ItemCount As Integer = 1
            ' A post is listed only when its flag in LocatieBuffer is the text "True", its
            ' LocatieStatus entry is true and it has a name. The flag column is 10 for post 1, 20
            ' for post 2, 30 for post 3, and LocatieStatus is indexed from zero.
            For PostIndex As Integer = 1 To SetSubpostCount
                'Locatie bestaat niet of is niet actief of is ingeconnect
                If LocatieBuffer(LocSelIndex, 9 + (10 * (PostIndex - 1)) + 1) <> "True" Or LocatieStatus(LocSelIndex, PostIndex - 1) = False Then GoTo SkipClientCall

                If Config.DataGrid.Item("LocPost" & (PostIndex).ToString, LocSelIndex).Value = "" Then GoTo SkipClientCall 'Geen post naam aanwezig
                Me.DisplayGrid.RowCount += 1
                ' ItemCount starts at 1 because row 0 holds the location header.
                Me.DisplayGrid.Rows.Item(ItemCount).Cells(0).Style.ForeColor = Color.White
                ' Builds rows such as "03  Gate" for post 3. The two-digit prefix is what the
                ' connect step reads back with Left(..., 2) to get the post address.
                Me.DisplayGrid.Item(0, ItemCount).Value = Format(PostIndex, "00") + "  " + Config.DataGrid.Item("LocPost" & (PostIndex).ToString, LocSelIndex).Value
                ItemCount += 1
SkipClientCall:
            Next PostIndex

            ' Stores the location's IP and ports in the shared fields that the connect step and
            ' the audio client read on the next click.
            CurIP = CStr(Config.DataGrid.Item("LocIP", LocSelIndex).Value)
            CurTCP = CType(Config.DataGrid.Item("LocTcpPort", LocSelIndex).Value, Integer)
            CurUDP = CType(Config.DataGrid.Item("LocUdpPort", LocSelIndex).Value, Integer)

            ' Preselects the first post row so the next click connects to it directly.
            If DisplayGrid.RowCount > 1 Then        'More then one post
                DisplayGrid.CurrentCell = DisplayGrid.Item(0, 1)
                IconButton4.Image = My.Resources.Connect
                IconButton4.Tag = "Connect"
            Else                                    'No posts on this location
                ' With no usable posts only Home remains. IconButton4's Tag becomes "Nothing", so
                ' further clicks return at the top until the mode is reset elsewhere.
                IconButton1.Image = My.Resources.Home
                IconButton1.Tag = "Home"
                IconButton2.Image = Nothing
                IconButton2.Tag = "Nothing"
                IconButton3.Image = Nothing
                IconButton3.Tag = "Nothing"
                IconButton4.Image = Nothing
                IconButton4.Tag = "Nothing"
            End If
            Choosemode = "ReadyToConnect"
            Me.IconButton4.Enabled = True
            Exit Sub
        End If

        ' Requires at least one post row below the header. The selected cell's first two
        ' characters, e.g. "03" from "03  Gate", become the post address.
        If (ConnFlag = False) And (DisplayGrid.RowCount > 1) And Choosemode = "ReadyToConnect" Then
            CurPostAdress = Microsoft.VisualBasic.Left(DisplayGrid.Item(DisplayGrid.CurrentCell.ColumnIndex, DisplayGrid.CurrentCell.RowIndex).Value, 2)
' The SPButPicture shortcut lands here with CurIP, CurTCP, CurUDP and CurPostAdress already loaded
' from SPConnBuffer.
DirectStart:
            ' The location is looked up again by IP and TCP port, so the shortcut path also gets
            ' an index into Config.DataGrid. A result of -1 means no match and ends the handler.
            Dim LocationIndex As Integer = Config.FindLocation(CurIP, CurTCP)
            If LocationIndex = -1 Then Exit Sub

            ' Despite their names, these three fields receive the location name, sub-name and
            ' trimmed post address.
            CurDisconIP = Config.DataGrid.Item("LocName", LocationIndex).Value
            CurDisconPort = Config.DataGrid.Item("LocSubName", LocationIndex).Value
            CurDisconPost = Trim(CStr(CurPostAdress))

            ' The post address is passed both as the post to dial and as the last argument.
            If Config.MakeConnect(CurIP, CurTCP, CurPostAdress, LocationIndex, CurPostAdress) = True Then
                ConnFlag = True
                ' The log line reads name -- sub-name -- post name, taking the post name from the
                ' column "LocPost" followed by the trimmed post address text.
                Config.AddLog("Intercom verbinding", Config.DataGrid.Item("LocName", LocationIndex).Value + " -- " + Config.DataGrid.Item("LocSubName", LocationIndex).Value + " -- " + Config.DataGrid.Item("LocPost" & Trim(CStr(CurPostAdress)), LocationIndex).Value)

                WaitDoevents(300)
                ' The master speaker is muted while relays switch and the camera loads, then
                ' restored to IntercomVolume further down.
                Config.VolumeControl.SetPlayVolume(vcPlayDest.vcMasterSpeaker, 0)
                Config.SendRelays(Config.DataGrid.Item("LocName", LocationIndex).Value, Config.DataGrid.Item("LocSubName", LocationIndex).Value, Trim(CStr(CurPostAdress)), True)
            Else
                Config.AddLog("Intercom verbinding niet mogelijk", Config.DataGrid.Item("LocName", LocationIndex).Value + " -- " + Config.DataGrid.Item("LocSubName", LocationIndex).Value + " -- " + Config.DataGrid.Item("LocPost" & Trim(CStr(CurPostAdress)), LocationIndex).Value)
                ' On failure the grid and Choosemode stay unchanged, so the user can pick again.
                ' BCDCall only re-enables the button.
                GoTo BCDCall
            End If

            If ConnFlag = False Then
                IconButton1.Image = My.Resources.Home
                IconButton1.Tag = "Home"
                IconButton2.Image = Nothing
                IconButton2.Tag = "Nothing"
                IconButton3.Image = Nothing
                IconButton3.Tag = "Nothing"
                IconButton4.Image = My.Resources.PhoneOffhookIcon
                IconButton4.Tag = "PhoneOffhookIcon"
                DisplayGrid.RowCount = 0
                DisplayGrid.RowCount = 20
                DisplayGrid.Visible = False
                Choosemode = "Standard"

                PaintWallPaper()
                Me.IconButton4.Enabled = True
                Exit Sub
            End If

            ' In connected mode the buttons become hang up, unlock and speak.
            Choosemode = "Connected"

            IconButton1.Image = My.Resources.PhoneOnhookIcon
            IconButton1.Tag = "PhoneOnhookIcon"
            IconButton2.Image = Nothing
            IconButton2.Tag = "Nothing"
            IconButton3.Image = My.Resources.Unlock
            IconButton3.Tag = "Unlock"
            IconButton4.Image = My.Resources.Speak
            IconButton4.Tag = "Speak"

            If ConnFlag = True Then
                ' The local audio server starts before the client that sends to the location's IP
                ' and UDP port.
                StartAudioServer()
                StartAudioClient(CurIP, CurUDP)
            End If

            'Zorg er voor dat de editbuttons veranderen omdat men niets op volgende scherm kan editeren?
            LargeConsole.NewSPButton.Image = My.Resources.PlusSignOff
            ' The LargeConsole add, edit, delete and move buttons are switched off together with
            ' their "off" images while a connection is up.
            LargeConsole.NewSPButton.Enabled = False
            LargeConsole.EditSPButton.Image = My.Resources.PencilOff
            LargeConsole.EditSPButton.Enabled = False
            LargeConsole.DelSPButton.Image = My.Resources.MinusSignOff
            LargeConsole.DelSPButton.Enabled = False
            LargeConsole.MoveSPButton.Image = My.Resources.MoveButtonOff
            LargeConsole.MoveSPButton.Enabled = False

            'Vraag hier de camera op als er een koppeling is met deze post
            ShowCam(CurIP, CurTCP, CurPostAdress)

            WaitDoevents(100)
            Config.VolumeControl.SetPlayVolume(vcPlayDest.vcMasterSpeaker, Config.IntercomVolume.Value)

            ' FirstConnect is set only for connects started from the lists, not from an
            ' SPButPicture shortcut.
            If Microsoft.VisualBasic.Left(sender.name, 12) <> "SPButPicture" Then FirstConnect = True
        End If

        If (ConnFlag = False) And (Choosemode = "CallList") Then
            ' In the call queue, column 2 either holds "ClientCall" for a PC-to-PC transfer or the
            ' audio port used further down. Columns 0, 1, 3, 4, 5 and 6 hold IP, TCP port,
            ' location name, sub-name, post name and post address.
            If WachtrijBuffer(DisplayGrid.CurrentCellAddress.Y, 2) <> "ClientCall" Then
                'BCD of normale oproep
                Dim CurIP As Object = WachtrijBuffer(DisplayGrid.CurrentCellAddress.Y, 0)
                Dim CurPort As Object = WachtrijBuffer(DisplayGrid.CurrentCellAddress.Y, 2)
                Dim CurTcpPort As Object = WachtrijBuffer(DisplayGrid.CurrentCellAddress.Y, 1)
                CurPostAdress = CType(WachtrijBuffer(DisplayGrid.CurrentCellAddress.Y, 6), Integer)
                CurDisconIP = CType(WachtrijBuffer(DisplayGrid.CurrentCellAddress.Y, 3), String)
                CurDisconPort = CType(WachtrijBuffer(DisplayGrid.CurrentCellAddress.Y, 4), String)
                CurDisconPost = CurPostAdress
                Dim SplitBuffer As String() = Split(WachtrijBuffer(DisplayGrid.CurrentCellAddress.Y, 15), " » ")
                ' Comparing a String with Nothing in VB is also true for an empty string. So an
                ' empty column 15 means a direct call, and otherwise it holds a " » "-separated
                ' route of host, TCP port, audio port and post, e.g. "host » 5000 » 5001 » 4".
                If WachtrijBuffer(DisplayGrid.CurrentCellAddress.Y, 15) = Nothing Then
                    Dim LocationIndex As Integer = Config.FindLocation(WachtrijBuffer(DisplayGrid.CurrentCellAddress.Y, 0), WachtrijBuffer(DisplayGrid.CurrentCellAddress.Y, 1))
                    If Config.MakeConnect(WachtrijBuffer(DisplayGrid.CurrentCellAddress.Y, 0), WachtrijBuffer(DisplayGrid.CurrentCellAddress.Y, 1), WachtrijBuffer(DisplayGrid.CurrentCellAddress.Y, 6), LocationIndex, CurPostAdress) = True Then
                        Config.AddLog("Intercom verbinding", WachtrijBuffer(DisplayGrid.CurrentCellAddress.Y, 3) + " -- " + WachtrijBuffer(DisplayGrid.CurrentCellAddress.Y, 4) + " -- " + WachtrijBuffer(DisplayGrid.CurrentCellAddress.Y, 5))
                        ConnFlag = True
                        FirstConnect = True
                        WaitDoevents(200)
                        Config.SendRelays(Config.DataGrid.Item("LocName", LocationIndex).Value, Config.DataGrid.Item("LocSubName", LocationIndex).Value, Trim(CStr(CurPostAdress)), True)
                    Else
                        ' A failed direct connect is logged as the call no longer being in the
                        ' queue, and the entry stays in the buffer.
                        Config.AddLog("Intercom oproep niet meer in de wachtrij aanwezig", WachtrijBuffer(DisplayGrid.CurrentCellAddress.Y, 3) + " -- " + WachtrijBuffer(DisplayGrid.CurrentCellAddress.Y, 4) + " -- " + WachtrijBuffer(DisplayGrid.CurrentCellAddress.Y, 5))
                        GoTo BCDCall
                    End If
                Else
                    Dim LocationIndex As Integer = Config.FindLocation(WachtrijBuffer(DisplayGrid.CurrentCellAddress.Y, 0), WachtrijBuffer(DisplayGrid.CurrentCellAddress.Y, 1))
                    ' A routed call dials the route's host, TCP port and post, while the location
                    ' index still comes from columns 0 and 1.
                    If Config.MakeConnect(SplitBuffer(0), Val(SplitBuffer(1)), Val(SplitBuffer(3)), LocationIndex, CurPostAdress) = True Then
                        Config.AddLog("Intercom verbinding", WachtrijBuffer(DisplayGrid.CurrentCellAddress.Y, 3) + " -- " + WachtrijBuffer(DisplayGrid.CurrentCellAddress.Y, 4) + " -- " + WachtrijBuffer(DisplayGrid.CurrentCellAddress.Y, 5))
                        ConnFlag = True
                        FirstConnect = True
                        ' After a routed connect, the camera and audio client use the route's host
                        ' and audio port instead of the queue's own IP and column 2.
                        CurIP = SplitBuffer(0)
                        CurPort = SplitBuffer(2)
                        WaitDoevents(200)
                        Config.SendRelays(Config.DataGrid.Item("LocName", LocationIndex).Value, Config.DataGrid.Item("LocSubName", LocationIndex).Value, Trim(CStr(CurPostAdress)), True)
                    Else
                        Config.AddLog("Intercom verbinding niet mogelijk", WachtrijBuffer(DisplayGrid.CurrentCellAddress.Y, 3) + " -- " + WachtrijBuffer(DisplayGrid.CurrentCellAddress.Y, 4) + " -- " + WachtrijBuffer(DisplayGrid.CurrentCellAddress.Y, 5))
                        GoTo BCDCall
                    End If
                    ' Replaced only after MakeConnect, which received the queue's column 6 value
                    ' as its last argument.
                    CurPostAdress = Val(SplitBuffer(3))
                End If

                LargeConsole.NewSPButton.Image = My.Resources.PlusSignOff
                LargeConsole.NewSPButton.Enabled = False
                LargeConsole.EditSPButton.Image = My.Resources.PencilOff
                LargeConsole.EditSPButton.Enabled = False
                LargeConsole.DelSPButton.Image = My.Resources.MinusSignOff
                LargeConsole.DelSPButton.Enabled = False
                LargeConsole.MoveSPButton.Image = My.Resources.MoveButtonOff
                LargeConsole.MoveSPButton.Enabled = False
                'Vraag hier de camera op als er een koppeling is met deze post
                ShowCam(CurIP, CurTcpPort, CurDisconPost)

                If ConnFlag = False Then
                    IconButton1.Image = My.Resources.Home
                    IconButton1.Tag = "Home"
                    IconButton2.Image = Nothing
                    IconButton2.Tag = "Nothing"
                    IconButton3.Image = Nothing
                    IconButton3.Tag = "Nothing"
                    IconButton4.Image = My.Resources.PhoneOffhookIcon
                    IconButton4.Tag = "PhoneOffhookIcon"
                    DisplayGrid.RowCount = 0
                    DisplayGrid.RowCount = 20
                    DisplayGrid.Visible = False
                    Choosemode = "Standard"

                    PaintWallPaper()
                    Me.IconButton4.Enabled = True

                    Exit Sub
                Else
                    Choosemode = "Connected"
                End If

                IconButton1.Image = My.Resources.PhoneOnhookIcon
                IconButton1.Tag = "PhoneOnhookIcon"
                IconButton2.Image = Nothing
                IconButton2.Tag = "Nothing"
                IconButton3.Image = My.Resources.Unlock
                IconButton3.Tag = "Unlock"
                IconButton4.Image = My.Resources.Speak
                IconButton4.Tag = "Speak"

                SplitBuffer = Split(WachtrijBuffer(DisplayGrid.CurrentCellAddress.Y, 15), " » ")

                If ConnFlag = True Then
                    StartAudioServer()
                    ' Convert.ToInt32 throws on non-numeric port text, unlike Val used for the
                    ' shortcut path.
                    If WachtrijBuffer(DisplayGrid.CurrentCellAddress.Y, 15) = Nothing Then
                        StartAudioClient(CStr(CurIP), Convert.ToInt32(CurPort))
                    Else
                        StartAudioClient(SplitBuffer(0), Convert.ToInt32(SplitBuffer(2)))
                    End If

                    ' This branch does not decrement WachtrijPointer. The queue LED and playback
                    ' are stopped only when the counter is already zero.
                    If WachtrijPointer = 0 Then
                        CallerButton.Image = My.Resources.Call_List_Led_Off
                        AudioPlayer.PlayStop()
                    End If
                End If

            Else
                ' For a client call, column 4 holds the PC name, which selects the PCConfig row
                ' supplying IP, data and audio settings.
                Dim PCIndex As Integer = Config.FindPCByName(WachtrijBuffer(DisplayGrid.CurrentCellAddress.Y, 4))
                'Client call (Data overzetting)
                StartAudioServer()
                Config.SendClientCall(Config.PCConfig("PCIP", PCIndex).Value, Config.PCConfig("PCData", PCIndex).Value, Config.PCConfig("PCAudio", PCIndex).Value, False, True)

                'Schuif alle data boven in de lijst omhoog
                Dim DataIndex As Integer
                Dim VariableIndex As Integer
                ' Every row from the selected one onward takes the contents of the row below it.
                ' The shift stops at the first row with an empty column 0, so row 250 must
                ' exist.
                For DataIndex = DisplayGrid.CurrentCellAddress.Y To 249
                    If WachtrijBuffer(DataIndex, 0) = "" Then
                        Exit For
                    End If

                    For VariableIndex = 0 To 15
                        WachtrijBuffer(DataIndex, VariableIndex) = WachtrijBuffer(DataIndex + 1, VariableIndex)
                    Next
                Next

                ' Row 250 has no row below it to copy from, so it is blanked after the shift.
                For VariableIndex = 0 To 15
                    WachtrijBuffer(250, VariableIndex) = ""
                Next

                ' One queue entry was removed, and the call-list LED goes off when none remain.
                WachtrijPointer -= 1
                If WachtrijPointer = 0 Then CallerButton.Image = My.Resources.Call_List_Led_Off
            End If
        End If
' The connect-failure paths jump here. Re-enabling the button is the only cleanup they get.
BCDCall:
        IconButton4.Enabled = True
    End Sub
End Class
