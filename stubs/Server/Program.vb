' Stand-in for the main server, the intercom interfaces and the I/O cards (machines that are not
' here). It accepts the PC's frames on every --listen port (127.0.0.1) and prints each one in
' words; lines on standard input send the server frames to the PC's data server (--pc IP:PORT):
'   status IP TCPPORT POST STATE   call IP TCPPORT POST   remove IP TCPPORT POST
'   input IP TCPPORT INPUT TEXT    io IP TCPPORT CARD STATE   pc IP DATAPORT STATUS
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Module Program
    Dim PcIP As String = "127.0.0.1"
    Dim PcPort As Integer

    Sub Main(args As String())
        For i = 0 To args.Length - 2
            If args(i) = "--pc" Then
                PcIP = args(i + 1).Split(":"c)(0)
                PcPort = CInt(args(i + 1).Split(":"c)(1))
            ElseIf args(i) = "--listen" Then
                Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(i + 1)))
                listener.Start()
                Console.WriteLine("listening on port " & args(i + 1))
                Dim t As New Thread(Sub() AcceptLoop(listener)) With {.IsBackground = True}
                t.Start()
            End If
        Next
        Dim line As String = Console.ReadLine()
        Do While line IsNot Nothing
            Try
                If line.Trim <> "" Then SendCommand(line.Trim)
            Catch ex As Exception
                Console.WriteLine("not sent: " & ex.Message)
            End Try
            line = Console.ReadLine()
        Loop
        ' Without standard input the stand-in keeps listening.
        Thread.Sleep(Timeout.Infinite)
    End Sub

    Sub AcceptLoop(listener As TcpListener)
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim t As New Thread(Sub() ReadLoop(client, CType(listener.LocalEndpoint, IPEndPoint).Port)) With {.IsBackground = True}
            t.Start()
        Loop
    End Sub

    Sub ReadLoop(client As TcpClient, port As Integer)
        Dim buffer(65535) As Byte
        Try
            Dim stream = client.GetStream()
            Do
                Dim count = stream.Read(buffer, 0, buffer.Length)
                If count <= 0 Then Exit Do
                PrintFrames(buffer, count, port)
            Loop
        Catch ex As Exception
        End Try
        client.Close()
    End Sub

    ' A frame is 20 bytes; frames 242, 249, 251 and 252 carry text after byte 19 up to the end.
    Sub PrintFrames(b As Byte(), count As Integer, port As Integer)
        Dim pos = 0
        Do While count - pos >= 20
            If b(pos) <> &HCD Then
                Console.WriteLine("[" & port & "] unknown data, " & (count - pos) & " bytes")
                Exit Sub
            End If
            Dim cmd = b(pos + 1), post = b(pos + 11), key = b(pos + 12)
            Dim ip = b(pos + 2) & "." & b(pos + 3) & "." & b(pos + 4) & "." & b(pos + 5)
            Dim dataPort = b(pos + 6) + 256 * b(pos + 7), audioPort = b(pos + 8) + 256 * b(pos + 9)
            Dim duplex = b(pos + 13) = 255, text = ""
            If cmd = 242 Or cmd = 249 Or cmd = 251 Or cmd = 252 Then
                text = Encoding.Default.GetString(b, pos + 20, count - pos - 20)
                pos = count
            Else
                pos += 20
            End If
            Dim words As String
            Select Case cmd
                Case 255 : words = "sign on from " & ip
                Case 254 : words = "sign off from " & ip
                Case 242 : words = If(key = 1, "user login ", "user logout ") & text & " from " & ip
                Case 249 : words = If(key = 1, "private on for PC ", "private off for PC ") & text
                Case 252 : words = If(key = 1, "alarm acknowledged: ", "alarm removed: ") & text.Replace(vbCrLf, " / ")
                Case 245 : words = "relay post " & post & If(key = 1, " on", " off") & " from " & ip
                Case 0
                    Dim what = {"key " & key, "connect", "disconnect", "talk down", "talk up", "door open down", "door open up"}
                    words = what(If(key <= 6, key, 0)) & " post " & post & If(key = 1, " audio port " & audioPort & If(duplex, " duplex", " simplex"), "") & " from " & ip
                Case 251
                    words = "PC frame " & key & " (1 call, 7 queued, 9 answer, 2 hang up, 3/4 talk) from " & ip & " data port " & dataPort & " audio port " & audioPort & ": " & text
                Case Else : words = "frame " & cmd & " key " & key & " post " & post & " from " & ip
            End Select
            Console.WriteLine("[" & port & "] " & words)
        Loop
    End Sub

    ' Server frame: Chr(255), command, the device's IPv4, then the text fields split by "~".
    Sub SendCommand(line As String)
        Dim w = line.Split(" "c)
        Dim cmd As Byte, text As String
        Select Case w(0)
            Case "status" : cmd = 253 : text = w(2) & "~" & w(3) & "~" & w(4)
            Case "call" : cmd = 253 : text = w(2) & "~" & w(3) & "~3"
            Case "remove" : cmd = 244 : text = w(2) & "~" & w(3)
            Case "input" : cmd = 252 : text = w(2) & "~" & w(3) & "~" & String.Join(" ", w, 4, w.Length - 4)
            Case "io" : cmd = 241 : text = w(2) & "~" & w(3) & "~" & w(4)
            Case "pc" : cmd = 249 : text = w(2) & "~" & w(3)
            Case Else
                Console.WriteLine("unknown command; use status, call, remove, input, io or pc")
                Exit Sub
        End Select
        Dim frame As New List(Of Byte) From {255, cmd}
        For Each part In w(1).Split("."c)
            frame.Add(CByte(part))
        Next
        frame.AddRange(Encoding.Default.GetBytes(text))
        Using client As New TcpClient(PcIP, PcPort)
            Dim stream = client.GetStream()
            stream.Write(frame.ToArray(), 0, frame.Count)
            ' The PC's data server echoes what it gets; wait for that before closing.
            stream.ReadTimeout = 2000
            Dim echo(1023) As Byte, got = 0, n = 1
            Try
                Do While got < frame.Count And n > 0
                    n = stream.Read(echo, 0, echo.Length)
                    got += n
                Loop
            Catch ex As Exception
            End Try
        End Using
        Console.WriteLine("sent " & line & " to " & PcIP & ":" & PcPort)
    End Sub
End Module
