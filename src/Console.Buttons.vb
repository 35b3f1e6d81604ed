' Handles the console form's button presses: icon and bottom buttons get a pressed look and a key
' beep, list buttons fill DisplayGrid, and IconButton4 sends intercom key-down and key-up frames.
' IconButton4_MouseDown and IconButton4_MouseUp share DownKey4 and LastIconButton4, so each
' key-down is matched by a single key-up. The frame goes over IPAMClient's stream, or goes out as
' SendToClientkey code 77 in client-to-client mode. CallerButton_Click and WarningButton_Click set
' Choosemode and the IconButton Tags, and ButtonBlink reads those Tags to decide whether a button
' reacts. NoPLay stops the press-feedback handlers from re-entering while they pump messages.
Imports System.IO
Imports Microsoft.VisualBasic.DateAndTime
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.Interaction
Imports Microsoft.VisualBasic.MyServices
Imports System.Net.Sockets
Imports System.Threading
Imports System.Media
Imports System.ServiceProcess
Imports System.Windows.Forms
Imports System.Text
Imports System.Security.Cryptography


Partial Class Console
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Acts only while ConnFlag is set. After the beep it waits Config.MouseDownDelay times 10 (a
    ''' value of 5 gives WaitDoevents(50)), sets the speaker volume and sends key-down. If
    ''' CheckMouseButtonState already reports "L_Up^R_Up" and USB_M is False, nothing is sent and
    ''' LastIconButton4 keeps its earlier value.
    ''' </summary>
    Public Sub IconButton4_MouseDown(sender As Object, e As MouseEventArgs) Handles IconButton4.MouseDown
        ' The upper bound 19 gives indices 0 to 19, the same 20 bytes as the literal assigned
        ' below.
        Dim Frame(19) As Byte, i As Integer
        If ConnFlag Then
            DownKey4 = True
            Talk = True
            ' Turning the timer off and on again restarts its countdown, so each press extends the
            ' talk period.
            ResetTalkTimer.Enabled = False
            ResetTalkTimer.Enabled = True
            Config.VolumeControl.SetPlayVolume(VCProX.vcPlayDest.vcDestSpeaker, Config.Keybeep.Value)
            My.Computer.Audio.Play(Application.StartupPath + "\Sounds\beep-7.wav", AudioPlayMode.Background)
            If CheckMouseButtonState() = "L_Up^R_Up" And USB_M = False Then
                DownKey4 = False
            Else
                WaitDoevents(Config.MouseDownDelay.Value * 10)
                ResetTalkTimer.Enabled = False
                ResetTalkTimer.Enabled = True
                ' Half duplex mutes the speaker while talking; duplex keeps it at IntercomVolume.
                If Duplex = False Then
                    Config.VolumeControl.SetPlayVolume(VCProX.vcPlayDest.vcDestSpeaker, 0)
                Else
                    Config.VolumeControl.SetPlayVolume(VCProX.vcPlayDest.vcDestSpeaker, Config.IntercomVolume.Value)
                End If
                If ClientvsClientConnected = False Then
                    ' The frame is 20 bytes: byte 10 is DataLine (251), 11 is the post address, 12
                    ' is 3 for key down or 4 for key up, 13 is 255 only in duplex,
                    ' and 8 and 9 carry PCAudPrtLow and PCAudPrtHigh.
                    Frame = {&HCD, 0, 0, 0, 0, 0, 0, 0, 0, 0, DataLine, 0, 0, 0, 0, 0, 0, 0, 0, 0}
                    Frame(11) = CurPostAdress
                    Frame(12) = 3 'KeyDown
                    If Duplex = True Then Frame(13) = 255
                    Frame(8) = PCAudPrtLow
                    Frame(9) = PCAudPrtHigh
                    Try
                        ' This is set before the state is checked again, so MouseUp still sends
                        ' key-up when the button is released during the delay or the write fails.
                        LastIconButton4 = True
                        ' The mouse state is read again after the delay; USB_M forces the send
                        ' whatever the mouse reports.
                        If CheckMouseButtonState() <> "L_Up^R_Up" Or USB_M = True Then
                            If IPAMClient.Connected Then
                                ' The bytes become text with Encoding.Default, and the
                                ' StreamWriter encodes them again with that same encoding. Flush
                                ' pushes them onto the socket stream at once.
                                Dim FrameText As String = System.Text.Encoding.Default.GetString(Frame)
                                Dim Writer As StreamWriter
                                Try
                                    Writer = New StreamWriter(IPAMClient.GetStream(), System.Text.Encoding.Default)
                                    Writer.Write(FrameText)
                                    Writer.Flush()
                                Catch ex As Exception

                                End Try
                            End If
                        End If
                    Catch ex As Exception

                    End Try
                Else
                    LastIconButton4 = True
                    ' In client-to-client mode key code 77 with True stands for key-down; MouseUp
                    ' sends 77 with False.
                    If (CheckMouseButtonState() <> "L_Up^R_Up" Or USB_M = True) Then Config.SendToClientkey(77, True)
                End If
            End If
            ' This is cleared first so that MouseUp's DownKey4 = False test can pass.
            DownKey4 = False
            If MDownKey = False Then
                ' A release that comes while WaitDoevents pumps messages reaches MouseUp while
                ' DownKey4 is still True, so it does nothing. This call repeats the release. Calls
                ' from a Timer skip it, and e is not read by MouseUp.
                If CheckMouseButtonState() = "L_Up^R_Up" And sender.GetType().ToString() <> "System.Windows.Forms.Timer" Then
                    WaitDoevents(50)
                    IconButton4_MouseUp(sender, Nothing)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sends key-up only when no press is in progress and a key-down was marked. LastIconButton4 is
    ''' cleared first, so the real event and the call repeated from MouseDown send it once. It then
    ''' waits MouseUpDelay times 10 and restores IntercomVolume, or Clientvolume in client-to-client
    ''' mode. FirstConnect is cleared on every call while connected.
    ''' </summary>
    Public Sub IconButton4_MouseUp(sender As Object, e As MouseEventArgs) Handles IconButton4.MouseUp
        Dim Frame(19) As Byte
        If ConnFlag Then
            If DownKey4 = False And LastIconButton4 = True Then
                LastIconButton4 = False
                If ClientvsClientConnected = False Then
                    ' Same layout as the key-down frame, but byte 12 is 4.
                    Frame = {&HCD, 0, 0, 0, 0, 0, 0, 0, 0, 0, DataLine, 0, 0, 0, 0, 0, 0, 0, 0, 0}
                    Frame(11) = CurPostAdress
                    Frame(12) = 4 'KeyUp
                    If Duplex = True Then Frame(13) = 255
                    Frame(8) = PCAudPrtLow
                    Frame(9) = PCAudPrtHigh
                    If IPAMClient.Connected Then
                        Dim FrameText As String = System.Text.Encoding.Default.GetString(Frame)
                        Dim Writer As StreamWriter
                        Try
                            Writer = New StreamWriter(IPAMClient.GetStream(), System.Text.Encoding.Default)
                            Writer.Write(FrameText)
                            Writer.Flush()
                        Catch ex As Exception

                        End Try
                    End If
                Else
                    Config.SendToClientkey(77, False)
                End If
                Config.WaitDoevents(Config.MouseUpDelay.Value * 10)
                If ClientvsClientConnected = False Then Config.VolumeControl.SetPlayVolume(VCProX.vcPlayDest.vcDestSpeaker, Config.IntercomVolume.Value) Else Config.VolumeControl.SetPlayVolume(VCProX.vcPlayDest.vcDestSpeaker, Config.Clientvolume.Value)
                Talk = False
            End If
            FirstConnect = False
        End If
    End Sub

    ''' <summary>
    ''' Does nothing while connected or when the queue is empty. Each queued entry becomes one row
    ''' made of WachtrijBuffer columns 3, 4 and 5 joined by newlines. With WachtrijPointer 2, buffer
    ''' rows 0 and 1 fill grid rows 0 and 1.
    ''' </summary>
    Public Sub CallerButton_Click(sender As Object, e As EventArgs) Handles CallerButton.Click
        Dim i As Integer, k As Integer
        If WachtrijPointer = 0 Or ConnFlag = True Then Exit Sub
        DisplayGrid.Visible = True
        DisplayGrid.RowCount = WachtrijPointer
        ' This is safe only because WachtrijPointer is at least 1 here, so row 0 exists.
        DisplayGrid.CurrentCell = DisplayGrid(0, 0)
        For i = 1 To WachtrijPointer Step 1
            DisplayGrid(0, i - 1).Value = WachtrijBuffer(i - 1, 3) + vbNewLine + WachtrijBuffer(i - 1, 4) + vbNewLine + WachtrijBuffer(i - 1, 5)
        Next i
        DisplayGrid.Visible = True
        Refresh()
        IconButton1.Image = Nothing : IconButton1.Tag = Nothing
        ' The arrow buttons appear only when there is more than one entry to scroll through.
        If WachtrijPointer > 1 Then
            IconButton1.Image = My.Resources.Home : IconButton1.Tag = "Home"
            IconButton2.Image = My.Resources.ArrDown : IconButton2.Tag = "ArrDown"
            IconButton3.Image = My.Resources.ArrUp : IconButton3.Tag = "ArrUp"
        Else
            IconButton1.Image = My.Resources.Home : IconButton1.Tag = "Home"
            IconButton2.Image = Nothing : IconButton2.Tag = Nothing
            IconButton3.Image = Nothing : IconButton3.Tag = Nothing
        End If
        IconButton4.Image = My.Resources.Connect : IconButton4.Tag = "Connect"
        Choosemode = "CallList"
        ' CallToneTimer follows the CallToneRepeat checkbox.
        If Config.CallToneRepeat.Checked = False Then
            CallToneTimer.Enabled = False
        Else
            CallToneTimer.Enabled = True
        End If
        Device_MouseEnter(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Shared by the six bottom buttons. When not connected it stops any playback, waiting at most
    ''' ten times 10 ms for DonePlay. It saves the speaker volume in DefaultVolume and plays
    ''' KeyBeep.wav at the Keybeep volume.
    ''' </summary>
    Private Sub BottomButtons_MouseDown(sender As Object, e As MouseEventArgs) Handles WarningButton.MouseDown, CallerButton.MouseDown, OffButton.MouseDown, NetworkButton.MouseDown, AlarmButton.MouseDown, PrivateButton.MouseDown
        Dim i As Integer, j As Integer, k As Integer, Grootte As Integer, x As Integer, y As Integer, Breedte As Integer
        ' DoEvents can deliver another press while this handler runs; the flag makes that call
        ' return.
        If NoPLay = True Then Exit Sub
        NoPLay = True
        If ConnFlag = False Then
            If AudioPlayer.IsPlaying = True Then
                AudioPlayer.PlayStop()
                For j = 1 To 10 Step 1
                    If AudioPlayer.DonePlay = True Then Exit For
                    WaitDoevents(10)
                Next
                WaitDoevents(10)
            End If
            DefaultVolume = Config.VolumeControl.GetPlayVolume(VCProX.vcPlayDest.vcDestSpeaker)
            Config.VolumeControl.SetPlayVolume(VCProX.vcPlayDest.vcDestSpeaker, Config.Keybeep.Value)
            Try
                AudioPlayer.PlayStart(Application.StartupPath + "\Sounds\KeyBeep.wav", -1, 16000)
            Catch ex As Exception

            End Try
        Else
            WaitDoevents(50)
        End If
        i = 0
        j = CallerButton.Top
        x = sender.left
        y = sender.top
        Breedte = sender.width
        Grootte = sender.height
        ' Shrinking by 6 and moving by 3 keeps the button centred. A 40x40 button at (10,20)
        ' becomes 34x34 at (13,23) for about 100 ms, then returns.
        sender.size = New Size(Breedte - 6, Grootte - 6)
        sender.left = x + 3
        sender.top = y + 3
        Application.DoEvents()
        WaitNoevents(100)
        sender.left = x
        sender.top = y
        sender.size = New Size(Breedte, Grootte)
        NoPLay = False
        ' Only the beep, played while not connected, changed the volume.
        If ConnFlag = False Then Config.VolumeControl.SetPlayVolume(VCProX.vcPlayDest.vcDestSpeaker, DefaultVolume)
    End Sub

    ''' <summary>
    ''' Shows PopUpConsole only while AlarmLed is set, placed on the side of the form facing the
    ''' screen centre. On a 1920-wide working area, a form at X 300 is below 960, so the pop-up goes
    ''' to the right edge, overlapping by 9 px.
    ''' </summary>
    Public Sub AlarmButton_Click(sender As Object, e As EventArgs) Handles AlarmButton.Click
        If AlarmLed = True Then
            PopUpConsole.Show()
            If Location.X < My.Computer.Screen.WorkingArea.Width / 2 Then
                PopUpConsole.Left = Me.Left + Me.Width - 9
                PopUpConsole.Top = Me.Top
            Else
                PopUpConsole.Left = Me.Left - (Me.Width - 5)
                PopUpConsole.Top = Me.Top - 2
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs only in Standard or Errorlist mode. PostErrorTabel is split on tabs, and the last piece
    ''' is dropped. "A" Tab "B" Tab splits into three pieces and gives two rows, while fewer than
    ''' two pieces means there are no entries and the method returns.
    ''' </summary>
    Public Sub WarningButton_Click(sender As Object, e As EventArgs) Handles WarningButton.Click
        Dim i As Integer, Entries() As String
        Dim IORow As Integer, s2 As Integer, k As Integer
        Dim j As Integer
        Dim k1 As Integer
        Dim EntryLines() As String
        Dim t As Integer

        If (Choosemode = "Standard" Or Choosemode = "Errorlist") Then
            Entries = Split(PostErrorTabel, vbTab)
            ' The top visible row is remembered so the scroll position survives the refill. If the
            ' list has shrunk past it, the last row is selected instead.
            If DisplayGrid.FirstDisplayedCell IsNot Nothing Then i = DisplayGrid.FirstDisplayedCell.RowIndex
            If Entries.Length() < 2 Then
                Return
            Else
                If DisplayGrid.Visible = True Then
                    For k = 0 To DisplayGrid.RowCount - 1 Step 1
                        DisplayGrid(0, k).Value = ""
                    Next
                End If

                DisplayGrid.RowCount = Entries.Length() - 1
                For k = 0 To Entries.Length() - 2
                    ' For an entry starting with "I/O", the second line is a row index into
                    ' Config.IOGrid. Its location, sub-location, IP and data port replace the rest
                    ' of the text. An index not below IOGrid.RowCount - 1 leaves the row without
                    ' new text.
                    If Strings.Left(Entries(k), 3) <> "I/O" Then
                        DisplayGrid(0, k).Value = Entries(k)
                    Else
                        EntryLines = Split(Entries(k), vbNewLine)
                        ' Val gives 0 for text that is not numeric, which picks IOGrid row 0.
                        IORow = Val(EntryLines(1))
                        If IORow < Config.IOGrid.RowCount - 1 Then
                            DisplayGrid(0, k).Value = EntryLines(0) + vbNewLine + Config.IOGrid("IOLoc", IORow).Value + vbNewLine + Config.IOGrid("IOSubLoc", IORow).Value + vbNewLine + Config.IOGrid("IOIP", IORow).Value + "   " + Config.IOGrid("IODataPort", IORow).Value
                        End If
                    End If
                Next
            End If
            IconButton1.Image = My.Resources.Home : IconButton1.Tag = "Home"
            ' The string "Nothing" as a Tag disables a button in ButtonBlink, the same as a Tag of
            ' Nothing.
            If DisplayGrid.RowCount = 1 Then
                IconButton2.Image = Nothing : IconButton2.Tag = "Nothing"
                IconButton3.Image = Nothing : IconButton3.Tag = "Nothing"
            Else
                IconButton2.Image = My.Resources.ArrDown : IconButton2.Tag = "ArrDown"
                IconButton3.Image = My.Resources.ArrUp : IconButton3.Tag = "ArrUp"
            End If
            IconButton4.Image = Nothing : IconButton4.Tag = "Nothing"
            DisplayGrid.Visible = True
            Choosemode = "Errorlist"
            If i <= DisplayGrid.RowCount - 1 Then
                DisplayGrid.FirstDisplayedCell = DisplayGrid(0, i)
            Else
                DisplayGrid.CurrentCell = DisplayGrid(0, DisplayGrid.RowCount - 1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Gives press feedback to the four icon buttons, each at a fixed left of 28, 74, 120 or 166,
    ''' 46 px apart. A button with no Tag does nothing. IconButton2 goes from 40x40 at (74,334) to
    ''' 35x35 at (78,338) for 50 ms. Unlike the bottom buttons, it does not save DefaultVolume
    ''' before the beep.
    ''' </summary>
    Private Sub ButtonBlink(sender As Object, e As Windows.Forms.MouseEventArgs) Handles IconButton1.MouseDown, IconButton2.MouseDown, IconButton3.MouseDown, IconButton4.MouseDown
        Dim i As Integer, j As Integer
        If NoPLay = True Then Exit Sub
        NoPLay = True
        If sender.tag = Nothing Or sender.tag = "Nothing" Then NoPLay = False : Exit Sub
        i = 0
        If sender.name = "IconButton1" Then i = 28
        If sender.name = "IconButton2" Then i = 74
        If sender.name = "IconButton3" Then i = 120
        If sender.name = "IconButton4" Then i = 166
        sender.size = New Size(35, 35)
        sender.left = i + 4
        sender.top = 338
        ' While connected no beep is played here; IconButton4_MouseDown, which also handles this
        ' event, plays its own.
        If ConnFlag = False Then
            If AudioPlayer.IsPlaying = True Then
                AudioPlayer.PlayStop()
                For j = 1 To 10 Step 1
                    If AudioPlayer.DonePlay = True Then Exit For
                    WaitDoevents(5)
                Next
            End If
            Config.VolumeControl.SetPlayVolume(VCProX.vcPlayDest.vcDestSpeaker, Config.Keybeep.Value)
            Try
                AudioPlayer.PlayStart(Application.StartupPath + "\Sounds\KeyBeep.wav", -1, 16000)
            Catch ex As Exception

            End Try
        End If
        WaitDoevents(50)
        sender.size = New Size(40, 40)
        sender.left = i
        sender.top = 334
        NoPLay = False
    End Sub

    ''' <summary>
    ''' When the interval is 300 it becomes 150, so later ticks repeat faster. Once the left button
    ''' is reported up, the timer stops and the speaker returns to DefaultVolume. While the button
    ''' is held, KeyRepeat 2 moves the selection down and 3 moves it up, one row per tick with a
    ''' beep, stopping at the last or first row.
    ''' </summary>
    Private Sub KeyRepeatTimer_Tick(sender As Object, e As EventArgs) Handles KeyRepeatTimer.Tick
        If KeyRepeatTimer.Interval = 300 Then KeyRepeatTimer.Interval = 150
        If Strings.Left(CheckMouseButtonState(), 4) = "L_Up" Then
            KeyRepeatTimer.Enabled = False
            Config.VolumeControl.SetPlayVolume(VCProX.vcPlayDest.vcDestSpeaker, DefaultVolume)
        Else
            If KeyRepeat = 2 Then
                If DisplayGrid.CurrentRow.Index < DisplayGrid.RowCount - 1 Then
                    AudioPlayer.PlayStop()
                    WaitDoevents(50)
                    Config.VolumeControl.SetPlayVolume(VCProX.vcPlayDest.vcDestSpeaker, Config.Keybeep.Value)
                    Try
                        AudioPlayer.PlayStart(Application.StartupPath + "\Sounds\KeyBeep.wav", -1, 16000)
                    Catch ex As Exception

                    End Try
                    DisplayGrid.CurrentCell = DisplayGrid(DisplayGrid.CurrentCell.ColumnIndex, DisplayGrid.CurrentCell.RowIndex + 1)
                End If
            End If
            If KeyRepeat = 3 Then
                If DisplayGrid.CurrentRow.Index > 0 Then
                    AudioPlayer.PlayStop()
                    WaitDoevents(50)
                    Config.VolumeControl.SetPlayVolume(VCProX.vcPlayDest.vcDestSpeaker, Config.Keybeep.Value)
                    Try
                        AudioPlayer.PlayStart(Application.StartupPath + "\Sounds\KeyBeep.wav", -1, 16000)
                    Catch ex As Exception

                    End Try
                    If DisplayGrid.CurrentCell.RowIndex > 0 Then DisplayGrid.CurrentCell = DisplayGrid(DisplayGrid.CurrentCell.ColumnIndex, DisplayGrid.CurrentCell.RowIndex - 1)
                End If
            End If
        End If
    End Sub

End Class
