Partial Class Config

    ''' <summary>
    ''' Connects IPAMClient (a new client for each connection) to the interface at IP:Port and
    ''' sends it the connect frame for Post. False when the interface cannot be reached; the
    ''' console then plays its no-connection animation.
    ''' </summary>
    Public Function MakeConnect(ByVal IP As String, ByVal Port As Integer, ByVal Post As Integer, ByVal LocIndex As Integer, ByVal PostAdress As Integer) As Boolean
        Dim PCRow As Integer = FindPCByName(PCLinkCombo.Text)

        ' The interface sends its audio to this PC's audio server port, low byte first.
        PCAudPrtLow = Val(tbServerPort.Text) Mod 256
        PCAudPrtHigh = Val(tbServerPort.Text) \ 256
        Duplex = PCRow <> -1 AndAlso PCConfig("ModeSelect", PCRow).Value = "DUPLEX"

        IPAMClient = New Net.Sockets.TcpClient
        Try
            If IPAMClient.ConnectAsync(IP, Port).Wait(Console.ConnectTimeout) AndAlso SendToInterface(Post, 1) Then
                ' Keeps IconButton1 from hanging up during the first 2 s.
                Console.BlokkeerButton1Timer.Enabled = True
                Return True
            End If
        Catch ex As Exception
        End Try
        IPAMClient.Close()
        Try
            ' Throws while the animation of an earlier failure still runs.
            Console.BackgroundNoConAnimation.RunWorkerAsync()
        Catch ex As Exception
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Writes a frame to the interface over IPAMClient, built as the talk frames are: byte 10
    ''' DataLine, 11 the post, 12 the key (1 connect, 2 disconnect, 5 door open down, 6 door open
    ''' up), 13 255 in duplex, 8 and 9 the audio port. False when it could not be written.
    ''' </summary>
    Public Function SendToInterface(ByVal Post As Integer, ByVal Key As Byte) As Boolean
        Dim Frame As Byte() = {&HCD, 0, 0, 0, 0, 0, 0, 0, PCAudPrtLow, PCAudPrtHigh, 251, Post, Key, 0, 0, 0, 0, 0, 0, 0}
        If Duplex Then Frame(13) = 255
        Try
            IPAMClient.GetStream().Write(Frame, 0, Frame.Length)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' A frame to the main server or an I/O card: byte 1 the command, 2 to 5 this PC's IPv4
    ''' (MyIPCombo), 10 DataLine, 11 the post, 12 the state, then the text in the default code
    ''' page.
    ''' </summary>
    Private Function ServerFrame(ByVal Command As Byte, ByVal Post As Byte, ByVal State As Byte, ByVal Text As String) As Byte()
        Dim Parts() As String = Split(MyIPCombo.Text, ".")
        Dim Frame(19) As Byte
        Frame(0) = &HCD
        Frame(1) = Command
        For i As Integer = 0 To 3
            Frame(2 + i) = CByte(Parts(i))
        Next
        Frame(10) = 251 'DataLine
        Frame(11) = Post
        Frame(12) = State
        Return Frame.Concat(System.Text.Encoding.Default.GetBytes(Text)).ToArray()
    End Function

    ''' <summary>
    ''' Switches the relays of Post on or off (SetRelay, 245) on every active I/O card of the
    ''' location LocName / LocSubName.
    ''' </summary>
    Public Sub SendRelays(ByVal LocName As String, ByVal LocSubName As String, ByVal Post As String, ByVal RelayOn As Boolean)
        ' The last row is the grid's empty new row.
        For i As Integer = 0 To IOGrid.RowCount - 2
            If IOGrid("IOActive", i).Value = True And IOGrid("IOLoc", i).Value = LocName And IOGrid("IOSubLoc", i).Value = LocSubName Then
                ' A card that cannot be reached is skipped.
                Try
                    SendArray(IOGrid("IOIP", i).Value, Val(IOGrid("IODataPort", i).Value), ServerFrame(245, Val(Post), If(RelayOn, 1, 0), ""))
                Catch ex As Exception
                End Try
            End If
        Next
    End Sub

    ''' <summary>
    ''' Tells the main server (StatusInput, 252) that the alarm in PopUpConsole.AlarmGrid row
    ''' AlarmRow was acknowledged (1) or, when its time was set to "00-00-00", removed (2); a
    ''' removed alarm then leaves the grid.
    ''' </summary>
    Public Sub SendInputAlarm(ByVal AlarmRow As Integer)
        Dim Text As String = PopUpConsole.AlarmGrid.Item(0, AlarmRow).Value
        Dim Removed As Boolean = Strings.Left(Text, 8) = "00-00-00"
        Try
            SendArray(MainServerIP.Text, Val(MainServerPort.Text), ServerFrame(252, 0, If(Removed, 2, 1), Text))
        Catch ex As Exception
        End Try
        If Removed Then PopUpConsole.AlarmGrid.Rows.RemoveAt(AlarmRow)
    End Sub

    ''' <summary>
    ''' Tells the main server (PCInfo, 249) that this PC, PCConfig row PCRow, turned private mode
    ''' on (1) or off (0).
    ''' </summary>
    Public Sub SendPrivate(ByVal PrivateOn As Boolean, ByVal PCRow As Integer)
        Try
            SendArray(MainServerIP.Text, Val(MainServerPort.Text), ServerFrame(249, 0, If(PrivateOn, 1, 0), PCConfig("PCDescription", PCRow).Value))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub MenuStripLogout_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuStripLogout.Click
        If MenuStripLogout.Tag = "Locked" Then Exit Sub
        Console.UserLogoff()
    End Sub

    ' The serial talk switch: the CTS line of the chosen COM port, polled by ComTimer.
    Private ComPort As IO.Ports.SerialPort
    Private WithEvents ComTimer As New System.Windows.Forms.Timer With {.Interval = 50}

    Private Sub ComActive_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComActive.CheckedChanged, ComRadio1.CheckedChanged, ComRadio2.CheckedChanged, ComRadio3.CheckedChanged, ComRadio4.CheckedChanged, ComRadio5.CheckedChanged, ComRadio6.CheckedChanged, ComRadio7.CheckedChanged, ComRadio8.CheckedChanged
        ComTimer.Enabled = False
        If ComPort IsNot Nothing Then ComPort.Close()
        ComPort = Nothing
        If Not ComActive.Checked Then Exit Sub
        For Each Radio As RadioButton In {ComRadio1, ComRadio2, ComRadio3, ComRadio4, ComRadio5, ComRadio6, ComRadio7, ComRadio8}
            If Radio.Checked Then
                Try
                    ComPort = New IO.Ports.SerialPort(Radio.Text) 'COM1..COM8
                    ComPort.Open()
                    ComTimer.Enabled = True
                Catch ex As Exception
                    ComPort = Nothing
                End Try
            End If
        Next
    End Sub

    ''' <summary>
    ''' A change of CTS presses or releases the talk key, as the mouse on IconButton4 does. The
    ''' Timer as sender tells the talk code that no mouse button is involved.
    ''' </summary>
    Private Sub ComTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles ComTimer.Tick
        If ComPort.CtsHolding = USB_M Then Exit Sub
        USB_M = ComPort.CtsHolding
        If USB_M Then Console.IconButton4_MouseDown(ComTimer, Nothing) Else Console.IconButton4_MouseUp(ComTimer, Nothing)
    End Sub

End Class
