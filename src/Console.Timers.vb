' Runs the console form's timer ticks and background workers. These give the window its rounded
' shape, paint the date banner and the analog clock, count down queued client calls, blink the
' status LEDs, repeat the call and alarm tones, and check intercom, I/O and server connections.
' ConnCheckTimer copies the I/O flags from Config.IOGrid and restarts TestConnections, which
' rebuilds the error table and sets WarningFlag and WarningLed. WachtrijTimer then turns those LED
' flags into blinking images. Shared state includes WachtrijBuffer with WachtrijPointer as its row
' count, ConnFlag (which mutes tones and volume resets) and Choosemode (which decides what the
' four icon buttons show).
Imports System.Threading
Imports System.Drawing.Drawing2D
Imports System.IO.Ports
Imports System.Runtime.InteropServices

Imports AxVCProX
Imports VCProX

Imports System.ComponentModel

Partial Class Console
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the window region on each activation: two 80-pixel arcs for the top corners, a
    ''' rectangle starting at y = 40 with height Height - 80, and two arcs for the bottom corners.
    ''' On a 400x300 form the top arc boxes sit at x = 0 and x = 320, and the bottom boxes start at
    ''' y = 220.
    ''' </summary>
    Private Sub Console_Activated(sender As Object, e As EventArgs) Handles Me.Activated

        Dim GraphPath As New System.Drawing.Drawing2D.GraphicsPath
        Dim radius As Integer
        Dim bottomLeftArc, bottomRightArc As System.Drawing.Rectangle
        radius = 80
        bottomLeftArc = New Rectangle(0, Me.Height - radius, radius, radius)
        bottomRightArc = New Rectangle(Me.Width - radius + 1, Me.Height - radius, radius, radius)
        GraphPath.AddArc(0, 0, radius, radius, 180, 90)
        GraphPath.AddArc(Me.Width - radius, 0, radius, radius, 270, 90)
        GraphPath.AddRectangle(New Rectangle(0, radius / 2, Me.Width, Me.Height - radius))
        ' The start angle -360 + 90 + 1 equals 91 degrees, so this arc sweeps from 91 to 181
        ' degrees, the lower-left quarter. The next arc sweeps from 359 to 89 degrees, the
        ' lower-right quarter.
        GraphPath.AddArc(bottomLeftArc, -360 + 90 + 1, 90)
        GraphPath.AddArc(bottomRightArc, 359, 90)
        Me.BackColor = Color.Gray 'Or Color kiezen in ontwerpmodus.
        ' The old region is disposed only after the new one is assigned, so the form is never left
        ' holding a disposed region.
        Dim OldRegion As Region = Me.Region
        Me.Region = New System.Drawing.Region(GraphPath)
        GraphPath.Dispose()
        If OldRegion IsNot Nothing Then OldRegion.Dispose()

    End Sub

    Private Sub Console_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint

        ' No painting happens once ForceQuit is set.
        If ForceQuit = True Then
            Exit Sub
        End If
        PaintBanner()

    End Sub

    ''' <summary>
    ''' Banner.Refresh clears the previous text before drawing. The text goes straight onto the
    ''' control through CreateGraphics, so it lasts only until Banner repaints itself, which is why
    ''' both Paint and every SecondTimer tick call this.
    ''' </summary>
    Private Sub PaintBanner()

        Dim F As New Font("Microsoft Sans Serif", 7)
        Dim Br As SolidBrush = New SolidBrush(Color.White)

        Banner.Refresh()
        Dim GG As Graphics = Banner.CreateGraphics
        GG.DrawString(Format(Now, "dd-MM-yyyy   HH:mm:ss"), F, Br, 2, 1)
        GG.Dispose() : F.Dispose() : Br.Dispose()

    End Sub


    Private Sub PaintWallPaper()


    End Sub

    ''' <summary>
    ''' Column 11 of each ClientCall row is a countdown. Each tick lowers it by one, and the row is
    ''' removed when it reaches zero.
    ''' </summary>
    Private Sub SecondTimer_Tick(sender As Object, e As EventArgs) Handles SecondTimer.Tick

        PaintBanner()


        If WachtrijPointer > 0 Then
            For J = 0 To WachtrijPointer - 1
                If WachtrijBuffer(J, 2) = "ClientCall" Then

                    If WachtrijBuffer(J, 11) > 0 Then

                        WachtrijBuffer(J, 11) -= 1 'Wachtijdteller verminderen met 1

                        If WachtrijBuffer(J, 11) = 0 Then

                            RemoveCall(J)

                            ' When the last call has gone, the buttons, grid, mode and volume go
                            ' back to the standard idle layout. Otherwise the caller button
                            ' handler runs again with the calls that remain.
                            If WachtrijPointer = 0 Then
                                CallerButton.Image = My.Resources.Call_List_Led_Off
                                IconButton4.Visible = True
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

                                Config.VolumeControl.SetPlayVolume(vcPlayDest.vcPlayDestDevice, DefaultVolume)
                                ConnFlag = False
                            Else
                                CallerButton_Click(sender, Nothing)
                            End If

                        End If

                    Else
                        ' A ClientCall row whose counter is zero or below is loaded with
                        ' DiscardCall. The countdown then starts on the next tick, so the row is
                        ' removed DiscardCall ticks later.
                        WachtrijBuffer(J, 11) = DiscardCall
                    End If
                End If
            Next J
        End If

    End Sub

    ''' <summary>
    ''' Takes row J out of the call queue. Also used when the server says a call was answered.
    ''' </summary>
    Public Sub RemoveCall(ByVal J As Integer)
        ' Removing row J shifts every later row up by one, stopping at the
        ' first empty row. L runs up to 249 and reads row L + 1, so
        ' the buffer needs at least 251 rows of 16 columns.
        For L = J To 249

            ' Example: rows 0 to 2 are filled and J = 1. L = 1 copies row 2 into row 1, and L = 2
            ' copies the empty row 3 into row 2. At L = 3 the empty row stops the loop, leaving
            ' rows 0 and 1.
            If WachtrijBuffer(L, 0) = "" Or WachtrijBuffer(L, 0) = Nothing Then
                Exit For
            End If

            For K = 0 To 15
                WachtrijBuffer(L, K) = WachtrijBuffer(L + 1, K)
            Next K
        Next L

        ' After the shift, row 250 would still hold a copy of row
        ' 249, so it is blanked to keep the end of the queue empty.
        For K = 0 To 15
            WachtrijBuffer(250, K) = Nothing
        Next K

        ' The count drops by one whatever J was, so J must point at a filled row.
        WachtrijPointer -= 1
    End Sub

    ''' <summary>
    ''' BlinkOn flips on every tick, so each LED image changes at half the tick rate.
    ''' </summary>
    Private Sub WachtrijTimer_Tick(sender As Object, e As EventArgs) Handles WachtrijTimer.Tick

        If BlinkOn = False Then
            BlinkOn = True
        Else
            BlinkOn = False
        End If

        ' With no calls waiting, the repeating call tone is stopped. The caller LED image is left
        ' as it is and is set elsewhere.
        If WachtrijPointer = 0 Then
            CallToneTimer.Enabled = False

        Else
            If BlinkOn = False Then
                CallerButton.Image = My.Resources.Call_List_Led_Off
            Else
                CallerButton.Image = My.Resources.Call_List_Led_On

            End If

        End If

        ' A set LED flag shows its On image only on ticks where BlinkOn is true, so it blinks. A
        ' cleared flag always shows Off.
        If WarningLed = True And BlinkOn = True Then
            WarningButton.Image = My.Resources.Warning_On
        Else
            WarningButton.Image = My.Resources.Warning_Off
        End If

        If NetworkLed = True And BlinkOn = True Then
            NetworkButton.Image = My.Resources.Network_On
        Else
            NetworkButton.Image = My.Resources.Network_Off
        End If

        If AlarmLed = True And BlinkOn = True Then
            AlarmButton.Image = My.Resources.InputAlarmOn
        Else
            AlarmButton.Image = My.Resources.InputAlarmOff
        End If

    End Sub

    Sub CallToneTimer_Tick(sender As Object, e As EventArgs) Handles CallToneTimer.Tick

        ' No tone plays while a connection is open. Otherwise the volume is raised to the
        ' call-tone setting and AudioPlayer_DonePlayEvent lowers it again afterwards.
        If ConnFlag = True Then Exit Sub
        Config.VolumeControl.SetPlayVolume(vcPlayDest.vcPlayDestDevice, Config.CallToneVolume.Value)

        ' Playback errors are swallowed, so a missing or bad tone file only silences the tone.
        Try
            With AudioPlayer
                .PlayStart(Config.Oproeptoon.Text, -1, 16000)

            End With
        Catch ex As Exception

        End Try

        ' The interval is read again from the seconds setting on every tick, so a change applies
        ' from the next period. For example, 5 gives 5000 ms.
        CallToneTimer.Interval = Config.CallToneInterval.Value * 1000


    End Sub

    ''' <summary>
    ''' Works the same way as the call tone, using the alarm volume, alarm file and alarm interval.
    ''' </summary>
    Sub AlarmToneTimer_Tick(sender As Object, e As EventArgs) Handles AlarmToneTimer.Tick

        If ConnFlag = True Then Exit Sub
        Config.VolumeControl.SetPlayVolume(vcPlayDest.vcPlayDestDevice, Config.AlarmToneVolume.Value)

        Try
            With AudioPlayer
                .PlayStart(Config.Alarmtoon.Text, -1, 16000)
            End With
        Catch ex As Exception

        End Try

        AlarmToneTimer.Interval = Config.AlarmToneInterval.Value * 1000

    End Sub

    ''' <summary>
    ''' Runs only once per Enabled cycle because it disables itself first.
    ''' </summary>
    Private Sub ResetTalkTimer_Tick(sender As Object, e As EventArgs) Handles ResetTalkTimer.Tick

        ResetTalkTimer.Enabled = False

        If LastIconButton4 = False Then Exit Sub

        ' CheckMouseButtonState returns the left and right button states joined by "^".
        Dim MouseState As System.Array = Split(CheckMouseButtonState(), "^")

        ' If talking is still on while both mouse buttons are up and USB_M is not set, the release
        ' is done here through the IconButton4 MouseUp handler.
        If Talk And MouseState(0) = "L_Up" And MouseState(1) = "R_Up" And Not USB_M Then
            IconButton4_MouseUp(Nothing, Nothing)
            Talk = False
        End If

    End Sub

    ''' <summary>
    ''' Runs once per Enabled cycle. It restores the default volume only when no connection is open.
    ''' </summary>
    Private Sub DefaultAudioTimer_Tick(sender As Object, e As EventArgs) Handles DefaultAudioTimer.Tick

        If ConnFlag = False Then
            Config.VolumeControl.SetPlayVolume(vcPlayDest.vcPlayDestDevice, DefaultVolume)
        End If

        DefaultAudioTimer.Enabled = False

        Exit Sub

    End Sub

    Private Sub SplashTimer_Tick(sender As Object, e As EventArgs) Handles SplashTimer.Tick

        SplashTimer.Enabled = False
        SplashScreen.Dispose()


    End Sub

    Private Sub KlokTimer_Tick(sender As Object, e As EventArgs) Handles KlokTimer.Tick

        ' Each tick redraws the whole face: background, texts, the user name, and then the hands.
        Graph.DrawImage(Device.BackgroundImage, 0, 0, 235, 457)

        Dim F As New Font("Arial", 21)
        Dim Br As SolidBrush = New SolidBrush(Color.DimGray)

        Dim FN As New Font("Arial", 7)

        Graph.DrawString("NOVA", FN, Br, 102, 155)
        Graph.DrawString("D", FN, Br, 92, 165)
        Graph.DrawString("evices", FN, Br, 99, 165)
        Graph.DrawString("LINDENVELD", FN, Br, 84, 195)

        Dim FA As New Font("Arial Narrow", 9), BrA As New SolidBrush(Color.ForestGreen)
        Dim FU As New Font("Arial", 8), BrU As New SolidBrush(Color.FromArgb(180, 180, 180))
        Graph.DrawString("Aangemeld: ", FA, BrA, 23, 306)
        Graph.DrawString(CurrentUserFullName, FU, BrU, 75, 308)
        F.Dispose() : Br.Dispose() : FN.Dispose() : FA.Dispose() : BrA.Dispose() : FU.Dispose() : BrU.Dispose()

        ' Each hand is drawn pointing along +x from the dial centre (117, 185), so -90 turns zero
        ' degrees to twelve o'clock. The hour hand turns 30 degrees per hour and 0.5 per minute.
        ' At 15:30 that is -90 + 450 + 15 = 375 degrees, which lands halfway between 3 and 4.
        Graph.TranslateTransform(117, 185)
        Graph.RotateTransform(-90 + ((DateAndTime.Now.Hour * 30) + DateAndTime.Now.Minute * (1 / 2)))
        Graph.DrawImage(HourP, 0, -1)
        ' ResetTransform after each hand stops the rotations from adding up.
        Graph.ResetTransform()

        Graph.TranslateTransform(117, 185)
        ' The minute and second hands both turn 6 degrees per unit. For example, 20 minutes gives
        ' -90 + 120 = 30 degrees, pointing at the 4.
        Graph.RotateTransform(-90 + (DateAndTime.Now.Minute * 6))
        Graph.DrawImage(MinuteP, 0, -1)
        Graph.ResetTransform()

        Graph.TranslateTransform(117, 185)
        Graph.RotateTransform(-90 + (DateAndTime.Now.Second * 6))
        Graph.DrawImage(SecondP, -1, -1)
        Graph.ResetTransform()

        Graph.TranslateTransform(117, 185)
        Graph.DrawImage(CenterP, -3, -3)
        Graph.ResetTransform()

        Device.Image = TMPIMG

    End Sub

    ''' <summary>
    ''' Runs on a worker thread. It only reads the buffers and writes the result fields at the end.
    ''' </summary>
    Private Sub TestConnections_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles TestConnections.DoWork

        Dim PostActiveColumn As Integer = 10
        Dim IOerror As Boolean
        Dim K As Integer

        IOerror = False

        ' The new text is built apart, so the UI thread never reads it half built.
        Dim ErrorTabel As String = ""

        For I As Integer = 0 To MaxLocaties - 1
            ' Each sub-post K has a block of 10 columns. Its active flag is at column 10 + K*10
            ' and its name at 9 + K*10, so K = 2 uses columns 30 and 29.
            If LocatieBuffer(I, 0) = "False" Then Continue For
            For K = 0 To SetSubpostCount - 1
                If LocatieBuffer(I, PostActiveColumn + K * 10) = "True" And LocatieStatus(I, K) = False Then
                    IOerror = True
                    ' Inside an entry the fields are separated by newlines, and entries are
                    ' separated by tabs.
                    ErrorTabel = ErrorTabel & "INTERCOM NIET AANGEMELD" & vbNewLine & LocatieBuffer(I, 1) & vbNewLine & LocatieBuffer(I, 2) & vbNewLine & LocatieBuffer(I, 9 + K * 10) & vbNewLine & LocatieBuffer(I, 3) & "   " & LocatieBuffer(I, 4) & vbTab
                    ' IntStatChange is set while the post is online and cleared at the first log
                    ' entry after it drops. This logs each drop once instead of on every pass.
                    If IntStatChange(I, K) = True Then
                        IntStatChange(I, K) = False
                        Stringaddlog.Enqueue(LocatieBuffer(I, 1) & " -- " & LocatieBuffer(I, 2) & " -- " & LocatieBuffer(I, 9 + K * 10))
                    End If
                Else
                    If LocatieStatus(I, K) = True Then
                        IntStatChange(I, K) = True
                    End If
                End If
            Next K
        Next I

        ' Card rows run from 0 to MaxIO. LocatieStatus columns 48 and 49 hold the online state of
        ' I/O cards 1 and 2.
        For I = 0 To MaxIO
            If TempIOActive(I, 0) = False Then
                Continue For

            Else
                If LocatieStatus(I, 48) = False And TempIOActive(I, 1) = True Then
                    IOerror = True
                    ErrorTabel = ErrorTabel & "I/O KAART 1 NIET AANGEMELD" & vbNewLine & Trim(CStr(I)) & vbTab
                End If
                If LocatieStatus(I, 49) = False And TempIOActive(I, 2) = True Then
                    IOerror = True
                    ErrorTabel = ErrorTabel & "I/O KAART 2 NIET AANGEMELD" & vbNewLine & Trim(CStr(I)) & vbTab
                End If
            End If
        Next
        ' The previous table is kept in TempErrorTabel so that ConnCheckTimer can tell when the
        ' list has changed.
        TempErrorTabel = PostErrorTabel
        PostErrorTabel = ErrorTabel

        If IOerror = True Then
            WarningFlag = True
        Else
            WarningFlag = False
        End If

        If WarningFlag = True Then
            WarningLed = True
        Else
            WarningLed = False
        End If

    End Sub

    Public Sub ConnCheckTimer_Tick(sender As Object, e As EventArgs) Handles ConnCheckTimer.Tick

        ' The loop in TestConnections stops at RowCount - 2, so the grid's last row is not
        ' checked.
        MaxIO = Config.IOGrid.RowCount - 2

        Array.Clear(TempIOActive, 0, 250)

        For X = 0 To Config.IOGrid.RowCount - 1
            TempIOActive(X, 0) = Config.IOGrid("IOActive", X).Value
            TempIOActive(X, 1) = Config.IOGrid("IO1Active", X).Value
            TempIOActive(X, 2) = Config.IOGrid("IO2Active", X).Value
        Next

        ' DoWork never reads CancellationPending, so a running pass is not stopped. The loop below
        ' waits up to 3 seconds for it to finish, pumping messages meanwhile.
        If TestConnections.IsBusy = True Then
            TestConnections.CancelAsync()
        End If

        Dim Start As Date = DateAndTime.Now
        Dim EndP As Date = Start.AddMilliseconds(3000)

        Try
            Do While EndP > DateAndTime.Now
                Application.DoEvents()
                If Not (TestConnections.IsBusy) Then
                    Exit Do
                End If
            Loop
        Catch ex As Exception
        End Try


        ' If the worker is still busy, RunWorkerAsync throws. The exception is swallowed and this
        ' tick starts no new check.
        Try
            TestConnections.RunWorkerAsync()
        Catch ex As Exception
        End Try

        ' WarningFlag still comes from the last completed pass, because the new pass has only just
        ' started.
        If WarningFlag = False And Choosemode = "Errorlist" Then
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

        Dim MyIPVar As String
        Dim PortVar As Integer
        Dim LastNetwState As Boolean

        MyIPVar = Config.MyIPCombo.Text
        PortVar = Val(Config.DataServerPort.Text)

        LastNetwState = False

        ' The server is tested only when ServerStatus has counted down to zero or below, or when
        ' the network is already down. Otherwise each tick takes 10 off. With a StatusReset of 30,
        ' the counter goes 20, 10, 0 and the fourth tick tests.
        If ServerStatus <= 0 Or NetworkFlag = False Then

            LastNetwState = NetworkFlag

            ServerStatus = StatusReset

            If Config.TestServerConnection() = False Then
                NetworkFlag = False
            Else
                NetworkFlag = True
            End If
            ' A log entry is written only when the state changes, not on every failed or
            ' successful test.
            If LastNetwState <> NetworkFlag And NetworkFlag = False Then
                Config.AddLog("Verbinding met de server verbroken", "Server")
            End If
            If LastNetwState <> NetworkFlag And NetworkFlag = True Then
                Config.AddLog("Verbinding met de server hersteld", "Server")
            End If
        Else
            ServerStatus -= 10
        End If

        ' The network LED is lit, and so blinks, while the server connection is down.
        If NetworkFlag = False Then
            NetworkLed = True
        Else
            NetworkLed = False
        End If

        ' The error list is rebuilt only when the last two completed passes produced different
        ' tables.
        If Choosemode = "Errorlist" And TempErrorTabel <> PostErrorTabel Then
            WarningButton_Click(sender, Nothing)
        End If

        ' The large console page is refreshed on each tick unless its camera screen is showing.
        If LargeConsole.Visible = True And LargeConsole.AxisScreen.Visible = False Then

            If SPClientChoice = False Then
                LargeConsole.DispPageInt(False)
            Else
                LargeConsole.DispPageClient(False)
            End If
        End If

    End Sub

    ''' <summary>
    ''' After a tone ends, the default volume is restored unless a connection is open. This pairs
    ''' with the volume raise in the tone timers.
    ''' </summary>
    Private Sub AudioPlayer_DonePlayEvent(sender As Object, e As EventArgs) Handles AudioPlayer.DonePlayEvent

        WaitDoevents(50)

        If ConnFlag = False Then
            Config.VolumeControl.SetPlayVolume(vcPlayDest.vcPlayDestDevice, DefaultVolume)
        End If

        Exit Sub


    End Sub

    Private Sub DisplayGrid_SelectionChanged(sender As Object, e As EventArgs) Handles DisplayGrid.SelectionChanged

        If DisplayGrid.RowCount > 1 Then
            ' In ReadyToConnect mode, row 0 cannot stay selected and the selection moves to row 1.
            ' The nested SelectionChanged then sees row 1 and does nothing more.
            If DisplayGrid.CurrentCell.RowIndex = 0 And Choosemode = "ReadyToConnect" Then
                DisplayGrid.CurrentCell = DisplayGrid(0, 1)
            End If
        End If
    End Sub

    Private Sub DisplayGrid_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DisplayGrid.RowEnter

        If Choosemode = "ChoosePost" Then

            ' A red first cell marks a post that cannot be chosen, so the call button is hidden
            ' while that row is current.
            If DisplayGrid.Rows(e.RowIndex).Cells(0).Style.ForeColor = System.Drawing.Color.Red Then
                IconButton4.Visible = False
            Else
                IconButton4.Visible = True
            End If
        End If

    End Sub

    Public Sub AxisScreen_OnNewImage(sender As Object, e As EventArgs) Handles AxisScreen.OnNewImage
        NewPicture = True
    End Sub

    Private Sub BackgroundNoConAnimation_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundNoConAnimation.DoWork


        ' This runs on a worker thread, so the picture is changed on the UI thread.
        BeginInvoke(New MethodInvoker(Sub() NoConnAnimation.Visible = True))

        For Y = 1 To 3
            For X = 0 To 9
                ' Nr is declared inside the loop, so each queued lambda keeps its own frame
                ' number. A lambda reading X directly would see whatever X is when it runs.
                Dim Nr As Integer = X
                BeginInvoke(New MethodInvoker(Sub() NoConnAnimation.Image = ImageList1.Images.Item(Nr)))
                WaitDoevents(200)
            Next X
        Next Y

        BeginInvoke(New MethodInvoker(Sub() NoConnAnimation.Visible = False))


    End Sub


End Class
