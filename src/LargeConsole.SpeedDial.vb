' Runs the speed-dial page of the form. A press on any of the twenty picture buttons either places
' a call or, when MovePos is nonzero, drops a pending button move at the pressed slot. The page-up
' and page-down handlers change which block of twenty entries is shown. A button's global index is
' its number within the page plus 20 times (page − 1), read from PagePointer. Two sets of parallel
' arrays back the buttons, chosen by SPClientChoice: the intercom set (SpeedButtons, SpeedButText,
' SPintercom) and the client set (SPClientButtons, SpClientButText, SPClientLoc), and element 0 of
' each text array holds the entry count.
Partial Public Class LargeConsole
    Inherits System.Windows.Forms.Form

    Private Sub SPButPicture_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _
        SPButPicture1.MouseDown, SPButPicture2.MouseDown, SPButPicture3.MouseDown, SPButPicture4.MouseDown, SPButPicture5.MouseDown, _
        SPButPicture6.MouseDown, SPButPicture7.MouseDown, SPButPicture8.MouseDown, SPButPicture9.MouseDown, SPButPicture10.MouseDown, _
        SPButPicture11.MouseDown, SPButPicture12.MouseDown, SPButPicture13.MouseDown, SPButPicture14.MouseDown, SPButPicture15.MouseDown, _
        SPButPicture16.MouseDown, SPButPicture17.MouseDown, SPButPicture18.MouseDown, SPButPicture19.MouseDown, SPButPicture20.MouseDown
        Dim BusyCount, j, LocNr As Integer
        '//Beep
        Config.VolumeControl.SetPlayVolume(VCProX.vcPlayDest.vcPlayDestWave, Config.Keybeep.Value)
        My.Computer.Audio.Play(Application.StartupPath & "\Sounds\KeyBeep.wav", AudioPlayMode.WaitToComplete)
        Config.VolumeControl.SetPlayVolume(VCProX.vcPlayDest.vcPlayDestWave, DefaultVolume)
        '//Selecteer imagebox
        SPButPointer = Val(Mid(sender.name, 13) + (Val(PagePointer.Text) - 1) * 20)
        ' The selection frame sits 3 pixels up and left of the pressed button so that it outlines
        ' it.
        SelectPicture.Left = Me.Controls.Item(sender.name).Left - 3
        SelectPicture.Top = Me.Controls.Item(sender.name).Top - 3
        Me.Controls.Item(sender.name).Visible = True
        If Me.Controls.Item(sender.name).Visible = True Then
            Me.Controls("SelectPicture").Visible = True
        Else
            Me.Controls("SelectPicture").Visible = False
        End If

        ' Calls are placed only when no move is pending. A pending move is handled by the block
        ' further down.
        If MovePos = 0 Then

            ' While ConnFlag is set, no new call is started from this page.
            If ConnFlag Then Exit Sub

            '//Verstuur oproep als de linker muisknop is ingedrukt
            If e.Button = MouseButtons.Left Then
                '//Directe interne oproep
                If Not SPClientChoice Then
                    SPButPointer = Val(Mid(sender.name, 13) + (Val(PagePointer.Text) - 1) * 20)
                    ' A -1 in either column marks an empty slot. Column 0 is the location row in
                    ' Config.DataGrid. Column 1 is a 1-based sub-number: it is used minus 1 for
                    ' LocatieStatus and plus 8 as a DataGrid column.
                    If SPintercom(SPButPointer, 0) = -1 Or SPintercom(SPButPointer, 1) = -1 Then Exit Sub

                    ' Busy flags 0 to 16 of the location are counted. The call goes ahead only if
                    ' the station's status is true and none of these flags is set.
                    BusyCount = 0
                    For j = 0 To 16
                        If StatusBusy(SPintercom(SPButPointer, 0), j) = True Then BusyCount = BusyCount + 1
                    Next
                    If Not (LocatieStatus(SPintercom(SPButPointer, 0), SPintercom(SPButPointer, 1) - 1) And BusyCount = 0) Then Exit Sub

                    j = SPButPointer
                    If SPintercom(j, 0) = -1 Or SPintercom(j, 1) = -1 Then Exit Sub
                    LocNr = SPintercom(j, 0)
                    ' The connection buffer gets IP, TCP port, UDP port and the sub-number as
                    ' text, filled before IconButton4_Click runs. Str puts a leading space before
                    ' positive numbers, so 3 becomes " 3", and Trim turns it into "3".
                    SPConnBuffer(0) = Config.DataGrid("LocIP", LocNr).Value
                    SPConnBuffer(1) = Config.DataGrid("LocTcpPort", LocNr).Value
                    SPConnBuffer(2) = Config.DataGrid("LocUdpPort", LocNr).Value
                    SPConnBuffer(3) = Trim(Str(SPintercom(j, 1)))
                    '//Update display
                    Console.DisplayGrid.RowCount = 0
                    Console.DisplayGrid.RowCount = 20
                    Console.DisplayGrid.Visible = True
                    Console.DisplayGrid.Item(0, 0).Value = Config.DataGrid("LocName", LocNr).Value + vbCrLf + Config.DataGrid("LocSubName", LocNr).Value
                    ' The sub-number picks the column: for example, sub-number 2 reads DataGrid
                    ' column 10.
                    Console.DisplayGrid.Item(0, 1).Value = Config.DataGrid(SPintercom(j, 1) + 8, LocNr).Value
                    Console.IconButton4_Click(sender, Nothing)

                Else
                    '//Oproep naar Client
                    SPButPointer = Val(Mid(sender.name, 13) + (Val(PagePointer.Text) - 1) * 20)
                    If SPClientLoc(SPButPointer) = -1 Then Exit Sub

                    ' Status "3" or "5" means the client can be reached, and a call is sent only
                    ' when PCActive is true. Status "3" starts the audio server and sends a direct
                    ' call, while "5" sends the call with the third flag True and shows the
                    ' private-mode tooltip.
                    If (Config.PCConfig.Item("StatusNr", SPClientLoc(SPButPointer)).Value = "3") Or (Config.PCConfig.Item("StatusNr", SPClientLoc(SPButPointer)).Value = "5") Then
                        If Config.PCConfig.Item("PCActive", SPClientLoc(SPButPointer)).Value = True Then
                            If Config.PCConfig.Item("StatusNr", SPClientLoc(SPButPointer)).Value = "3" Then
                                Console.StartAudioServer()
                                Config.SendClientCall(Config.PCConfig.Item("PCIP", SPClientLoc(SPButPointer)).Value, Config.PCConfig.Item("PCData", SPClientLoc(SPButPointer)).Value, Config.PCConfig.Item("PCAudio", SPClientLoc(SPButPointer)).Value, False, False)
                            Else
                                Config.SendClientCall(Config.PCConfig.Item("PCIP", SPClientLoc(SPButPointer)).Value, Config.PCConfig.Item("PCData", SPClientLoc(SPButPointer)).Value, Config.PCConfig.Item("PCAudio", SPClientLoc(SPButPointer)).Value, True, False)
                                ToolTip1.Show("Deze client heeft de prive functie geactiveerd." & vbCrLf & "Er is een oproep in de wachtrij geplaatst.", Me, sender.left + 30, sender.top - 50, 7000)
                            End If
                        End If
                        ' The form closes unless PinLock is set. The Exit Sub keeps the
                        ' busy-status check below from running for the same press.
                        If Not PinLock Then Me.Close()
                        Exit Sub
                    End If
                    ' Status "2" or "4" queues the call and plays the occupied tone in the
                    ' background. Any other status sends nothing, but the form still closes unless
                    ' PinLock is set.
                    If (Config.PCConfig.Item("StatusNr", SPClientLoc(SPButPointer)).Value = "2") Or (Config.PCConfig.Item("StatusNr", SPClientLoc(SPButPointer)).Value = "4") Then
                        Config.SendClientCall(Config.PCConfig.Item("PCIP", SPClientLoc(SPButPointer)).Value, Config.PCConfig.Item("PCData", SPClientLoc(SPButPointer)).Value, Config.PCConfig.Item("PCAudio", SPClientLoc(SPButPointer)).Value, True, False)
                        ToolTip1.Show("Deze client is in gesprek." & vbCrLf & "Er is een oproep in de wachtrij geplaatst.", Me, sender.left + 30, sender.top - 50, 7000)

                        Config.VolumeControl.SetPlayVolume(VCProX.vcPlayDest.vcPlayDestWave, Config.ClientCallToneVolume.Value)
                        ' The length returned by ReadWavParameters becomes the DefaultAudioTimer
                        ' interval, so the timer fires once the occupied tone has played.
                        Dim Duur As Double = Config.ReadWavParameters(Application.StartupPath & "\Sounds\Occupied.wav")
                        My.Computer.Audio.Play(Application.StartupPath & "\Sounds\Occupied.wav", AudioPlayMode.Background)
                        Console.DefaultAudioTimer.Interval = Duur
                        Console.DefaultAudioTimer.Enabled = True
                    End If
                    If Not PinLock Then Me.Close()
                End If
            End If
        End If
        ' A move lands on the slot just pressed. MovePos is the source index and SPButPointer is
        ' the target.
        If MovePos <> 0 Then
            If Not SPClientChoice Then

                ' For intercom entries, pressing the source slot itself moves nothing, but the
                ' order is still saved and the move state is still reset.
                If MovePos <> SPButPointer Then
                    If MovePos > SPButPointer Then
                        ' Forward move (source after target): entries from count + 1 down to the
                        ' target shift up one, which leaves the source at MovePos + 1. It is
                        ' copied into the gap, and the hole is closed by shifting left. For
                        ' example, A B C D E with D moved to slot 2 gives A D B C E. The loops
                        ' reach index count + 3, so the arrays must extend at least that far.
                        For j = CInt(SpeedButText(0)) + 1 To SPButPointer Step -1
                            SpeedButtons(j) = SpeedButtons(j - 1)
                            SpeedButText(j) = SpeedButText(j - 1)
                            SPintercom(j, 0) = SPintercom(j - 1, 0)
                            SPintercom(j, 1) = SPintercom(j - 1, 1)
                        Next
                        SpeedButtons(SPButPointer) = SpeedButtons(MovePos + 1)
                        SpeedButText(SPButPointer) = SpeedButText(MovePos + 1)
                        SPintercom(SPButPointer, 0) = SPintercom(MovePos + 1, 0)
                        SPintercom(SPButPointer, 1) = SPintercom(MovePos + 1, 1)
                        For j = MovePos + 1 To CInt(SpeedButText(0)) + 2
                            SpeedButtons(j) = SpeedButtons(j + 1)
                            SpeedButText(j) = SpeedButText(j + 1)
                            SPintercom(j, 0) = SPintercom(j + 1, 0)
                            SPintercom(j, 1) = SPintercom(j + 1, 1)
                        Next
                    Else
                        ' Backward move (source before target): the source is saved, removed by
                        ' shifting left, then a gap is opened at the target by shifting right and
                        ' the saved entry is put in. For example, A B C D E with B moved to slot 4
                        ' gives A C D B E.
                        Dim tmpButImage As Drawing.Bitmap = SpeedButtons(MovePos)
                        Dim tmpButText As String = SpeedButText(MovePos)
                        Dim tmpLocA As Integer = SPintercom(MovePos, 0)
                        Dim tmpLocB As Integer = SPintercom(MovePos, 1)
                        For j = MovePos To CInt(SpeedButText(0)) + 2
                            SpeedButtons(j) = SpeedButtons(j + 1)
                            SpeedButText(j) = SpeedButText(j + 1)
                            SPintercom(j, 0) = SPintercom(j + 1, 0)
                            SPintercom(j, 1) = SPintercom(j + 1, 1)
                        Next
                        For j = CInt(SpeedButText(0)) + 1 To SPButPointer Step -1
                            SpeedButtons(j) = SpeedButtons(j - 1)
                            SpeedButText(j) = SpeedButText(j - 1)
                            SPintercom(j, 0) = SPintercom(j - 1, 0)
                            SPintercom(j, 1) = SPintercom(j - 1, 1)
                        Next
                        SpeedButtons(SPButPointer) = tmpButImage
                        SpeedButText(SPButPointer) = tmpButText
                        SPintercom(SPButPointer, 0) = tmpLocA
                        SPintercom(SPButPointer, 1) = tmpLocB
                    End If
                End If
                ' The current page is redrawn so that the new order shows at once.
                DispPageInt(False)
            Else
                ' Client entries follow the same two patterns, with a single location column.
                ' Equal positions are not filtered here: they take the backward path and end where
                ' they started.
                If MovePos > SPButPointer Then
                    For j = CInt(SpClientButText(0)) + 1 To SPButPointer Step -1
                        SPClientButtons(j) = SPClientButtons(j - 1)
                        SpClientButText(j) = SpClientButText(j - 1)
                        SPClientLoc(j) = SPClientLoc(j - 1)
                    Next
                    SPClientButtons(SPButPointer) = SPClientButtons(MovePos + 1)
                    SpClientButText(SPButPointer) = SpClientButText(MovePos + 1)
                    SPClientLoc(SPButPointer) = SPClientLoc(MovePos + 1)
                    SPClientLoc(SPButPointer) = SPClientLoc(MovePos + 1)
                    For j = MovePos + 1 To CInt(SpClientButText(0)) + 2
                        SPClientButtons(j) = SPClientButtons(j + 1)
                        SpClientButText(j) = SpClientButText(j + 1)
                        SPClientLoc(j) = SPClientLoc(j + 1)
                    Next
                Else
                    Dim tmpButImage As Drawing.Bitmap = SPClientButtons(MovePos)
                    Dim tmpButText As String = SpClientButText(MovePos)
                    Dim tmpLoc As Integer = SPClientLoc(MovePos)
                    For j = MovePos To CInt(SpClientButText(0)) + 2
                        SPClientButtons(j) = SPClientButtons(j + 1)
                        SpClientButText(j) = SpClientButText(j + 1)
                        SPClientLoc(j) = SPClientLoc(j + 1)
                    Next
                    For j = CInt(SpClientButText(0)) + 1 To SPButPointer Step -1
                        SPClientButtons(j) = SPClientButtons(j - 1)
                        SpClientButText(j) = SpClientButText(j - 1)
                        SPClientLoc(j) = SPClientLoc(j - 1)
                    Next
                    SPClientButtons(SPButPointer) = tmpButImage
                    SpClientButText(SPButPointer) = tmpButText
                    SPClientLoc(SPButPointer) = tmpLoc
                End If
                DispPageClient(False)
            End If
            ' The new order is saved, MovePos is cleared so the next press calls again, and the
            ' move button image is reset.
            SaveSpButtons()
            MovePos = 0
            MoveSPButton.Image = My.Resources.MoveButtonOn
        End If
    End Sub

    Private Sub PageUp_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Page 1 is the lowest page. While the speed-dial editor is open, paging is blocked.
        If CInt(PagePointer.Text) = 1 Then Exit Sub
        If SpeedEdit.Visible Then Exit Sub

        ' Str and Trim turn the new page number back into text without its leading space.
        PagePointer.Text = Trim(Str(CInt(PagePointer.Text) - 1))
        If Not SPClientChoice Then
            DispPageInt(False)
        Else
            DispPageClient(False)
        End If
        ' The selection jumps to the first button of the new page. For example, page 3 gives index
        ' 41.
        SPButPointer = (Val(PagePointer.Text) - 1) * 20 + 1
        SelectPicture.Left = SPButPicture1.Left - 3
        SelectPicture.Top = SPButPicture1.Top - 3
        ' DoEvents lets a pending mouse release register. If both buttons are already up, this was
        ' a single click. Otherwise, after a 500 ms pause with ScrollTimer off, the timer is
        ' re-enabled with ScrollUp set, so holding the button keeps paging.
        Application.DoEvents()
        If Console.CheckMouseButtonState = "L_Up^R_Up" Then Exit Sub
        ScrollTimer.Enabled = False
        Console.WaitNoevents(500)
        ScrollTimer.Enabled = True
        ScrollUp = True
    End Sub

    ''' <summary>
    ''' Releasing the button ends the auto-repeat started by the hold.
    ''' </summary>
    Private Sub PageUp_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PageUp.MouseUp
        ScrollUp = False
    End Sub

    Private Sub PageDown_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If Not SPClientChoice Then
            ' Paging stops when the first index of the next page would pass the count. For
            ' example, with 40 entries on page 2, 41 > 40 blocks the move, while 41 entries allow
            ' it.
            If Val(PagePointer.Text) * 20 + 1 > CInt(SpeedButText(0)) Then Exit Sub
            If SpeedEdit.Visible Then Exit Sub
        Else
            If Val(PagePointer.Text) * 20 + 1 > CInt(SpClientButText(0)) Then Exit Sub
            If CLSpeedEdit.Visible Then Exit Sub
        End If
        ' 200 is the highest page number accepted.
        If CInt(PagePointer.Text) = 200 Then Exit Sub
        PagePointer.Text = Trim(Str(CInt(PagePointer.Text) + 1))
        If Not SPClientChoice Then
            DispPageInt(False)
        Else
            DispPageClient(False)
        End If
        ' As with page-up, the selection resets to the first button. A held button then starts the
        ' ScrollDown auto-repeat after the same 500 ms pause.
        SPButPointer = (Val(PagePointer.Text) - 1) * 20 + 1
        SelectPicture.Left = SPButPicture1.Left - 3
        SelectPicture.Top = SPButPicture1.Top - 3
        Application.DoEvents()
        If Console.CheckMouseButtonState = "L_Up^R_Up" Then Exit Sub
        ScrollTimer.Enabled = False
        Console.WaitNoevents(500)
        ScrollTimer.Enabled = True
        ScrollDown = True
    End Sub

    ''' <summary>
    ''' Releasing the button ends the page-down auto-repeat.
    ''' </summary>
    Private Sub PageDown_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PageDown.MouseUp
        ScrollDown = False
    End Sub

End Class
