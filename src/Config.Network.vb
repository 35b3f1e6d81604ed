Imports System.Net.Sockets

Partial Class Config

    ''' <summary>
    ''' Opens a TCP connection to IP:Port, writes the bytes and closes it. A failure throws to the
    ''' caller.
    ''' </summary>
    Public Sub SendArray(ByVal IP As String, ByVal Port As Integer, ByVal Bytes As Byte())
        Dim Client As New TcpClient(IP, Port)
        Client.GetStream().Write(Bytes, 0, Bytes.Length)
        Client.Close()
    End Sub

    ''' <summary>
    ''' True when the main server accepts a TCP connection within ConnectTimeout ms.
    ''' </summary>
    Public Function TestServerConnection() As Boolean
        Dim Client As New TcpClient
        Try
            Return Client.ConnectAsync(MainServerIP.Text, Val(MainServerPort.Text)).Wait(Console.ConnectTimeout) AndAlso Client.Connected
        Catch ex As Exception
            Return False
        Finally
            Client.Close()
        End Try
    End Function

    ''' <summary>
    ''' Tells the main server (UserData, 242) that User logged in (1) or out (0).
    ''' </summary>
    Public Sub SendUserLogin(ByVal User As String, ByVal Login As Boolean)
        Try
            SendArray(MainServerIP.Text, Val(MainServerPort.Text), ServerFrame(242, 0, If(Login, 1, 0), User))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Calls another PC (its PCIP, PCData and PCAudio): Queued puts the call in its queue (7),
    ''' Answer answers its queued call (9), else a direct call (1). A direct call or an answer
    ''' connects both PCs; the audio server is started by the caller.
    ''' </summary>
    Public Sub SendClientCall(ByVal IP As String, ByVal DataPort As Integer, ByVal AudioPort As Integer, ByVal Queued As Boolean, ByVal Answer As Boolean)
        If Queued Then
            SendToClient(IP, DataPort, 7)
            Exit Sub
        End If
        SendToClient(IP, DataPort, If(Answer, 9, 1))
        ClientvsClientStart(IP, DataPort, AudioPort)
    End Sub

    ''' <summary>
    ''' The talk key (Key 77) pressed (3) or released (4), sent to the connected PC.
    ''' </summary>
    Public Sub SendToClientkey(ByVal Key As Integer, ByVal Down As Boolean)
        SendToClient(ClientvsClientdata(0), ClientvsClientdata(1), If(Down, 3, 4))
    End Sub

    ''' <summary>
    ''' A frame to another PC: DataLine (251) as command, this PC's data port at bytes 6 and 7 and
    ''' its audio port at 8 and 9 (low byte first), the key at 12 and this PC's description.
    ''' </summary>
    Public Sub SendToClient(ByVal IP As String, ByVal DataPort As Integer, ByVal Key As Byte)
        Dim Frame() As Byte = ServerFrame(251, 0, Key, PCLinkCombo.Text)
        Frame(6) = Val(DataServerPort.Text) Mod 256
        Frame(7) = Val(DataServerPort.Text) \ 256
        Frame(8) = Val(tbServerPort.Text) Mod 256
        Frame(9) = Val(tbServerPort.Text) \ 256
        Try
            SendArray(IP, DataPort, Frame)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The console as connected to another PC: its audio comes in, the talk key goes to it.
    ''' </summary>
    Private Sub ClientvsClientStart(ByVal IP As String, ByVal DataPort As Integer, ByVal AudioPort As Integer)
        ClientvsClientConnected = True
        ClientvsClientdata(0) = IP
        ClientvsClientdata(1) = DataPort
        ClientvsClientdata(2) = AudioPort
        ConnFlag = True
        Console.StartAudioClient(IP, AudioPort)
        VolumeControl.SetPlayVolume(VCProX.vcPlayDest.vcDestSpeaker, Clientvolume.Value)
        Choosemode = "Connected"
        Console.IconButton1.Image = My.Resources.PhoneOnhookIcon : Console.IconButton1.Tag = "PhoneOnhookIcon"
        Console.IconButton2.Image = Nothing : Console.IconButton2.Tag = "Nothing"
        Console.IconButton3.Image = Nothing : Console.IconButton3.Tag = "Nothing"
        Console.IconButton4.Image = My.Resources.Speak : Console.IconButton4.Tag = "Speak"
    End Sub

    Public Sub DataServerStart_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DataServerStart.Click
        Console.Server1.Listen(Val(DataServerPort.Text), AddressOf Console.server1_NewConnection)
        Console.updateUI(True)
    End Sub

    Public Sub DataServerAbort_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DataServerAbort.Click
        Console.Server1.Close()
        Console.updateUI(False)
    End Sub

    ''' <summary>
    ''' Takes one StringQueue entry a tick (the sender's IP, three Chr(255), the frame) and acts
    ''' on it; the frame goes to TekstBuffer, which DataTxtTimer_Tick shows. A server frame is
    ''' Chr(255), the command, the device's IPv4 and text fields split by "~"; a frame of another
    ''' PC starts with &HCD and DataLine (251).
    ''' </summary>
    Sub RecieveTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles RecieveTimer.Tick
        Dim Rij, Loc, Post, State As Integer

        If StringQueue.Count = 0 Then Exit Sub
        Dim Frame As String = Split(StringQueue.Dequeue(), Chr(255) & Chr(255) & Chr(255), 2)(1)
        TekstBuffer = Frame
        Try
            Dim DeviceIP As String = Asc(Mid(Frame, 3, 1)) & "." & Asc(Mid(Frame, 4, 1)) & "." & Asc(Mid(Frame, 5, 1)) & "." & Asc(Mid(Frame, 6, 1))

            If Asc(Frame) = &HCD And Asc(Mid(Frame, 2, 1)) = 251 Then
                Dim DataPort As Integer = Asc(Mid(Frame, 7, 1)) + 256 * Asc(Mid(Frame, 8, 1))
                Dim AudioPort As Integer = Asc(Mid(Frame, 9, 1)) + 256 * Asc(Mid(Frame, 10, 1))
                Select Case Asc(Mid(Frame, 13, 1))
                    Case 1, 9 'Oproep of beantwoording van een andere PC
                        Console.StartAudioServer()
                        ClientvsClientStart(DeviceIP, DataPort, AudioPort)
                    Case 7 'Oproep in de wachtrij
                        WachtrijBuffer(WachtrijPointer, 0) = DeviceIP
                        WachtrijBuffer(WachtrijPointer, 1) = DataPort
                        WachtrijBuffer(WachtrijPointer, 2) = "ClientCall"
                        WachtrijBuffer(WachtrijPointer, 3) = "PC"
                        WachtrijBuffer(WachtrijPointer, 4) = Mid(Frame, 21)
                        WachtrijBuffer(WachtrijPointer, 11) = DiscardCall
                        WachtrijPointer += 1
                        Console.CallToneTimer.Enabled = True
                    Case 2 'Opgehangen
                        ClientvsClientConnected = False
                        ConnFlag = False
                        Console.StopAudioServer()
                        Console.StopAudioClient()
                        Console.IconButton1.Tag = "Home"
                        Console.IconButton1_Click(Nothing, Nothing)
                    Case 3 'De andere PC spreekt
                        VolumeControl.SetPlayVolume(VCProX.vcPlayDest.vcDestSpeaker, Clientvolume.Value)
                    Case 4 'De andere PC luistert
                        VolumeControl.SetPlayVolume(VCProX.vcPlayDest.vcDestSpeaker, 0)
                End Select
                Exit Sub
            End If

            If Asc(Frame) <> 255 Then Exit Sub
            Dim Veld() As String = Split(Mid(Frame, 7), "~")
            Select Case Asc(Mid(Frame, 2, 1))
                Case 253 'StatusIntercom: tcpport~post~state (0 niet aangemeld, 1 aangemeld, 2 bezet, 3 oproep)
                    Loc = FindLocation(DeviceIP, Veld(0))
                    If Loc = -1 Then Exit Sub
                    Post = Val(Veld(1))
                    State = Val(Veld(2))
                    LocatieStatus(Loc, Post - 1) = State > 0
                    StatusBusy(Loc, Post) = State = 2
                    If State <> 3 Then Exit Sub
                    For Rij = 0 To WachtrijPointer - 1
                        If WachtrijBuffer(Rij, 0) = DeviceIP And WachtrijBuffer(Rij, 1) = Veld(0) And WachtrijBuffer(Rij, 6) = Veld(1) Then Exit Sub
                    Next
                    WachtrijBuffer(WachtrijPointer, 0) = DeviceIP
                    WachtrijBuffer(WachtrijPointer, 1) = Veld(0)
                    WachtrijBuffer(WachtrijPointer, 2) = DataGrid("LocUdpPort", Loc).Value
                    WachtrijBuffer(WachtrijPointer, 3) = DataGrid("LocName", Loc).Value
                    WachtrijBuffer(WachtrijPointer, 4) = DataGrid("LocSubName", Loc).Value
                    WachtrijBuffer(WachtrijPointer, 5) = LocatieBuffer(Loc, 9 + 10 * (Post - 1))
                    WachtrijBuffer(WachtrijPointer, 6) = Veld(1)
                    WachtrijPointer += 1
                    Console.CallToneTimer.Enabled = True
                    If Choosemode = "CallList" Then Console.CallerButton_Click(sender, Nothing)

                Case 244 'RemoveCallerInList: tcpport~post
                    For Rij = 0 To WachtrijPointer - 1
                        If WachtrijBuffer(Rij, 0) = DeviceIP And WachtrijBuffer(Rij, 1) = Veld(0) And WachtrijBuffer(Rij, 6) = Veld(1) Then Exit For
                    Next
                    If Rij = WachtrijPointer Then Exit Sub
                    Console.RemoveCall(Rij)
                    If WachtrijPointer = 0 Then
                        Console.CallerButton.Image = My.Resources.Call_List_Led_Off
                        If Choosemode = "CallList" Then Console.IconButton1.Tag = "Home" : Console.IconButton1_Click(sender, Nothing)
                    ElseIf Choosemode = "CallList" Then
                        Console.CallerButton_Click(sender, Nothing)
                    End If

                Case 252 'StatusInput: tcpport~input~description, a new alarm not yet acknowledged
                    PopUpConsole.AlarmGrid.Rows.Add(Format(Now, "HH-mm-ss") & vbNewLine & Veld(2), False, False, My.Resources.pause)

                Case 241 'IOData: tcpport~card~state
                    For Rij = 0 To IOGrid.RowCount - 1
                        If CStr(IOGrid("IOIP", Rij).Value) = DeviceIP And Val(CStr(IOGrid("IODataPort", Rij).Value)) = Val(Veld(0)) Then LocatieStatus(Rij, 47 + Val(Veld(1))) = Veld(2) = "1"
                    Next

                Case 249 'PCInfo: dataport~status (1..5)
                    For Rij = 0 To PCConfig.RowCount - 1
                        If CStr(PCConfig("PCIP", Rij).Value) = DeviceIP And Val(CStr(PCConfig("PCData", Rij).Value)) = Val(Veld(0)) Then
                            NoPCGridChange = True
                            PCConfig("StatusNr", Rij).Value = Veld(1)
                            PCConfig("PCActive", Rij).Value = Val(Veld(1)) > 1
                            NoPCGridChange = False
                            PCStatusChange = True
                        End If
                    Next
            End Select
        Catch ex As Exception
        End Try
    End Sub

End Class
