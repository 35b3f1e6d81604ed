' Drives audio streaming and a TCP data server for the Console form, reading its settings from
' controls on the Config form and reporting back to them. Audio capture is set up field by field
' and switched on last, and the gateway gets the same format plus a per-conversation recording
' file. Each new data connection runs a loop: read, queue the received text tagged with the
' sender's IP, echo it back, pause about 100 ms, then read again into the same buffer. Connection
' events keep a list and a trimmed status log current. A timer tick moves TekstBuffer into the
' receive box with a readable label and redraws the PC status icons when PCStatusChange is set.
Imports System.Windows.Forms
Imports System.IO.Ports
Imports VCProX
Imports VCProX.Enums
Imports System.Windows
Imports Microsoft.VisualBasic.PowerPacks
Imports System
Imports System.IO
Imports System.Data
Imports System.Media
Imports System.Drawing
Imports System.Net
Imports System.Net.Sockets
Imports System.Timers
Imports System.Threading.Interlocked
Imports Dart.Sockets

Partial Class Console
    Inherits System.Windows.Forms.Form


    Public Sub StopAudioServer()
        With Config
            .ipServer.Active = False
        End With
    End Sub
    Public Sub StartAudioClient(ByVal IP As String, ByVal AudioPort As Integer)

        With Config
            ' The combo's position is used directly as the device id.
            .waveIn.DeviceId = .cbInDevice.SelectedIndex
            ' A non-numeric rate throws FormatException here, before capture is switched on, so
            ' nothing is left half-started.
            .waveIn.PcmSamplesPerSec = Convert.ToInt32(.AudioRate.Text)
            .codec1.FormatTag = CodecTag()
            .codec1.PcmNumChannels = 1
            .ipClient.Proto = .cbClientProto.SelectedIndex
            .ipClient.Port = AudioPort
            ' Host and port are also written into the client text boxes, so the form shows the
            ' values actually in use.
            .tbClientPort.Text = AudioPort
            .tbHost.Text = IP
            .ipClient.Host = .tbHost.Text
            ' Activation comes last so device, rate, codec, protocol and endpoint are all in place
            ' before capture starts.
            .waveIn.Active = True

        End With
    End Sub
    Public Sub StopAudioClient()
        Config.waveIn.Active = False
    End Sub
    Private Sub ConfigureGate()
        With Gateway.Gate
            .DeviceId = Config.cbInDevice.SelectedIndex
            .PcmNumChannels = 1
            .PcmSamplesPerSec = Convert.ToInt32(Config.AudioRate.Text)
            .FormatTag = CodecTag()
            ' Unlike the client, which takes its protocol from the combo, the gateway protocol is
            ' fixed at 1.
            .Proto = 1
            ' Val yields 0 for non-numeric text instead of throwing.
            .Port = Val(Config.tbServerPort.Text)
            ' Each configured conversation is saved under its own name in the data folder.
            .ConversationFileName = DataDir & "Gesprek " & Format(Now, "dd-MM-yyyy HH.mm.ss") & ".wav"
            .ConversationSaveToFile = True
        End With
    End Sub
    Public Sub AppendStatus(ByVal msg As String)
        ' The log is cut into lines; once there are more than 28, only the last 29 are kept. With
        ' 35 pieces, x runs from 6 to 34, which is 29 pieces joined again by CRLF, and the new
        ' message is then added.
        Dim save() As String = Split(Config.lblStatus.Text, vbCrLf)
        If save.Length > 28 Then
            Config.lblStatus.Text = ""
            For x As Integer = (save.Length - 29) To (save.Length - 1)
                Config.lblStatus.Text &= save(x)
                If x < save.Length - 1 Then
                    Config.lblStatus.Text &= vbCrLf
                End If
            Next
        End If
        Config.lblStatus.Text &= msg
    End Sub
    Public Sub FillAddressCombo()
        Dim myIPHost As IPAddress
        Dim hostInfo As New IPHostEntry()
        ' Resolves this machine's own host name to its list of addresses.
        hostInfo = Dns.GetHostEntry(Dns.GetHostName())

        For i As Long = 0 To hostInfo.AddressList.Length - 1
            myIPHost = hostInfo.AddressList(i)
        Next

    End Sub

    Public Sub server1_NewConnection(ByVal client As Dart.Sockets.Tcp, ByVal state As Object)


        ' A VB array bound is inclusive, so this buffer holds 1,024,001 bytes; the write callback
        ' reuses it for every later read on this connection.
        Dim bytes As Byte() = New Byte(1024000) {}
        client.ReadAsync(bytes, 0, bytes.Length, New TcpAsyncCallback(AddressOf client_ReadAsyncCompleted), Nothing)

    End Sub

    Private Sub client_ReadAsyncCompleted(ByVal client As Dart.Sockets.TcpBase, ByVal data As Dart.Sockets.Data, ByVal ex As System.Exception, ByVal state As Object)
        ' Only the remote address is kept, not its port.
        Dim SourceIP As String = client.RemoteEndPoint.Address.ToString

        ' When no data arrives, nothing is queued and no new read is started, so the read loop for
        ' this connection ends here.
        If Not data Is Nothing Then
            ' Queued record: sender IP, three Chr(255) characters as a marker, then the received
            ' text.
            StringQueue.Enqueue(SourceIP & Chr(255) & Chr(255) & Chr(255) & data.ToString())

            ' echo back the received data
            client.WriteAsync(data.Buffer, data.Offset, data.Count, New TcpAsyncCallback(AddressOf client_WriteAsyncCompleted), Nothing)
        End If
    End Sub

    Private Sub client_WriteAsyncCompleted(ByVal client As Dart.Sockets.TcpBase, ByVal data As Dart.Sockets.Data, ByVal ex As System.Exception, ByVal state As Object)
        ' Pumps window messages for about 100 ms before reading again, so the form stays
        ' responsive during the pause.
        Dim StartTime As DateTime = Now
        Try
            Dim StopTime As DateTime = StartTime.AddMilliseconds(100)
            Do While Now < StopTime
                Application.DoEvents()
            Loop
            ' Reads again from offset 0 over the whole original buffer; any exception here is
            ' swallowed, which silently ends this connection's loop.
            client.ReadAsync(data.Buffer, 0, data.Buffer.Length, New TcpAsyncCallback(AddressOf client_ReadAsyncCompleted), Nothing)
        Catch err As Exception
        End Try
    End Sub

    Public Sub updateUI(ByVal enabled As Boolean)
        Dim serverMessage As String
        If enabled Then
            ' Starting clears the old log before the ready message is written.
            Config.lblStatus.Text = ""
            Config.lblStatus.BackColor = Color.DarkSeaGreen
            AppendStatus("Server is klaar om verbindingen te ontvangen..." & vbCrLf)

            Dim IP As IPEndPoint = TryCast(Server1.Socket.LocalEndPoint, IPEndPoint)
            ' When the listener is bound to all interfaces, only the port is worth showing;
            ' otherwise the full endpoint is used.
            If IP.Address.ToString = IPAddress.Any.ToString Then
                serverMessage = "port " & IP.Port.ToString
            Else
                serverMessage = IP.ToString
            End If

            Config.lstConnections.Items.Clear()

            ' Start, port and address controls are locked while the server runs and unlocked again
            ' when it stops.
            Config.DataServerStart.Enabled = False
            Config.DataServerPort.Enabled = False
            Config.MyIPCombo.Enabled = False

        Else
            Config.lblStatus.BackColor = Color.Pink
            AppendStatus("Server is niet verbonden..." & vbCrLf)

            Config.DataServerStart.Enabled = True
            Config.DataServerPort.Enabled = True
            Config.MyIPCombo.Enabled = True
        End If
    End Sub

    Private Sub server1_ConnectionsChanged(ByVal sender As Object, ByVal e As Dart.Sockets.ConnectionsChangedEventArgs) Handles Server1.ConnectionsChanged
        If e.Connection.State = Dart.Sockets.ConnectionState.Disconnected Then
            ' Removal works because the same endpoint string was added when the connection came
            ' up.
            Config.lstConnections.Items.Remove(e.Connection.RemoteEndPoint.ToString())
            ' The connection's lifetime in milliseconds is truncated to a whole number by Int.
            AppendStatus(e.Connection.RemoteEndPoint.ToString() & "  Connection off: Connected for " & Format(Int((Now - e.Connection.ConnectTime).TotalMilliseconds), "") & " mS" & vbCrLf)
        Else
            Config.lstConnections.Items.Add(e.Connection.RemoteEndPoint.ToString())
            AppendStatus(e.Connection.RemoteEndPoint.ToString() & "  Connection on: " & Format(Now, "HH:mm:ss") & vbCrLf)
            Config.lstConnections.Update()
        End If
    End Sub

    Private Sub server1_Error(ByVal sender As Object, ByVal e As Dart.Sockets.ErrorEventArgs) Handles Server1.Error
        Try
        Catch
        End Try
    End Sub

    Private Sub DataTxtTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '### Elke cyclus
        Dim FullCommand As String
        Dim stat As Byte

        ' RecieveTimer is held off while the buffer is decoded and switched back on afterwards,
        ' whether or not there was text.
        Config.RecieveTimer.Enabled = False

        ' ### Processing Replay from Device ######################
        If TekstBuffer <> "" Then
            FullCommand = ""
            ' Only text starting with Chr(255) is decoded; anything else is shown unchanged.
            If Strings.Left(TekstBuffer, 1) = Chr(255) Then

                ' The second character is the command code; a code matching none of the constants
                ' leaves the label empty.
                stat = Asc(Mid(TekstBuffer, 2, 1))

                If stat = AanmeldenPC Then FullCommand = "[Aanmelden PC]"
                If stat = AfmeldenPC Then FullCommand = "[Afmelden PC]"
                If stat = StatusIntercom Then FullCommand = "[Intercom status]"
                If stat = StatusInput Then FullCommand = "[Input status]"
                If stat = DataLine Then FullCommand = "[Locatie data]"
                If stat = RegelIndex Then FullCommand = "[Locactie index]"
                If stat = PCInfo Then FullCommand = "[PC Data]"
                If stat = CheckPCConnect Then FullCommand = "[Check PC verbinding]"
                If stat = ServerDown Then FullCommand = "[Server PC gedeactiveerd]"
                If stat = SetRelay Then FullCommand = "[Relais sturing]"
                If stat = RemoveCallerInList Then FullCommand = "[Verwijder uit wachtrij]"
                If stat = LicenseData Then FullCommand = "[Licentie data]"
                If stat = UserData Then FullCommand = "[Gebruikers data]"
                If stat = IOData Then FullCommand = "[I/O data]"

                ' Text from the 7th character on is kept, so the marker, the code and the next
                ' four characters are dropped: Chr(255), code, four bytes, "abc" becomes
                ' "[label]abc".
                FullCommand &= Mid(TekstBuffer, 7)
                TekstBuffer = FullCommand

            End If
            ' New text is put in front, so the latest message is on top; no separator is added.
            Config.DataRecieveTxt.Text = TekstBuffer & Config.DataRecieveTxt.Text
            TekstBuffer = ""
        End If

        Config.RecieveTimer.Enabled = True
        ' ##########################################################

        If PCStatusChange = False Then Exit Sub

        ' NoPCGridChange is raised while the icons are written and lowered once the loop is done.
        Config.NoPCGridChange = True
        ' Each row is first reset to the all-off icon, then gets at most one colour for StatusNr 1
        ' to 5, and only when columns 3 and 4 both hold a value.
        For i As Integer = 0 To Config.PCConfig.RowCount - 1

            ' PC Status change
            Config.PCConfig(1, i).Value = My.Resources.Traffic_AllOff

            If Config.PCConfig("StatusNr", i).Value = "1" And Config.PCConfig(3, i).Value <> Nothing And Config.PCConfig(4, i).Value <> Nothing Then
                Config.PCConfig(1, i).Value = My.Resources.Traffic_Red
            End If

            If Config.PCConfig("StatusNr", i).Value = "2" And Config.PCConfig(3, i).Value <> Nothing And Config.PCConfig(4, i).Value <> Nothing Then
                Config.PCConfig(1, i).Value = My.Resources.Traffic_Yellow
            End If

            If Config.PCConfig("StatusNr", i).Value = "3" And Config.PCConfig(3, i).Value <> Nothing And Config.PCConfig(4, i).Value <> Nothing Then
                Config.PCConfig(1, i).Value = My.Resources.Traffic_Green
            End If

            If Config.PCConfig("StatusNr", i).Value = "4" And Config.PCConfig(3, i).Value <> Nothing And Config.PCConfig(4, i).Value <> Nothing Then
                Config.PCConfig(1, i).Value = My.Resources.Traffic_YellowBlue
            End If

            If Config.PCConfig("StatusNr", i).Value = "5" And Config.PCConfig(3, i).Value <> Nothing And Config.PCConfig(4, i).Value <> Nothing Then
                Config.PCConfig(1, i).Value = My.Resources.Traffic_GreenBlue
            End If

        Next
        Config.NoPCGridChange = False
        ' Clearing the flag means the grid is redrawn only after another status change sets it
        ' again.
        PCStatusChange = False

    End Sub

End Class
