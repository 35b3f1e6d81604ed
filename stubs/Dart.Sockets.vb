' Stand-in for the Dart.Sockets TCP component library (Server and Tcp components):
' a small working replacement over System.Net.Sockets with only the members the program uses.
Imports System.ComponentModel
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Namespace Dart.Sockets

    Public Delegate Sub TcpAsyncCallback(ByVal client As TcpBase, ByVal data As Data, ByVal ex As Exception, ByVal state As Object)
    Public Delegate Sub NewConnectionCallback(ByVal client As Tcp, ByVal state As Object)

    Public Enum ConnectionState
        Connected
        Disconnected
    End Enum

    ''' <summary>The bytes of one read or write.</summary>
    Public Class Data
        Public ReadOnly Property Buffer As Byte()
        Public ReadOnly Property Offset As Integer
        Public ReadOnly Property Count As Integer

        Public Sub New(ByVal buffer As Byte(), ByVal offset As Integer, ByVal count As Integer)
            Me.Buffer = buffer
            Me.Offset = offset
            Me.Count = count
        End Sub

        ''' <summary>The bytes as text in the default code page.</summary>
        Public Overrides Function ToString() As String
            Return Encoding.Default.GetString(Buffer, Offset, Count)
        End Function
    End Class

    Public Class ConnectionsChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Connection As Tcp

        Public Sub New(ByVal connection As Tcp)
            Me.Connection = connection
        End Sub
    End Class

    Public Class ErrorEventArgs
        Inherits EventArgs
        Public ReadOnly Property Exception As Exception

        Public Sub New(ByVal ex As Exception)
            Exception = ex
        End Sub
    End Class

    ''' <summary>One TCP connection. Callbacks run on the server's SynchronizingObject when it is set.</summary>
    Public Class TcpBase
        Inherits Component

        Friend Sock As Socket
        Friend Srv As Server
        Public ReadOnly Property RemoteEndPoint As IPEndPoint
        Public ReadOnly Property ConnectTime As DateTime
        Public Property State As ConnectionState = ConnectionState.Disconnected

        Friend Sub Attach(ByVal s As Socket, ByVal server As Server)
            Sock = s
            Srv = server
            _RemoteEndPoint = CType(s.RemoteEndPoint, IPEndPoint)
            _ConnectTime = Now
            State = ConnectionState.Connected
        End Sub

        ''' <summary>Reads up to count bytes; a read of 0 bytes (peer closed) or an error ends the
        ''' connection and calls back with data Nothing.</summary>
        Public Sub ReadAsync(ByVal buffer As Byte(), ByVal offset As Integer, ByVal count As Integer, ByVal callback As TcpAsyncCallback, ByVal state As Object)
            Try
                Sock.BeginReceive(buffer, offset, count, SocketFlags.None,
                    Sub(ar)
                        Dim n As Integer = 0
                        Dim err As Exception = Nothing
                        Try
                            n = Sock.EndReceive(ar)
                        Catch ex As Exception
                            err = ex
                        End Try
                        If n = 0 Then
                            Close()
                            Post(Sub() callback(Me, Nothing, err, state))
                        Else
                            Post(Sub() callback(Me, New Data(buffer, offset, n), Nothing, state))
                        End If
                    End Sub, Nothing)
            Catch ex As Exception
                Close()
                Post(Sub() callback(Me, Nothing, ex, state))
            End Try
        End Sub

        ''' <summary>Writes the bytes; an error ends the connection and calls back with data Nothing.</summary>
        Public Sub WriteAsync(ByVal buffer As Byte(), ByVal offset As Integer, ByVal count As Integer, ByVal callback As TcpAsyncCallback, ByVal state As Object)
            Try
                Sock.BeginSend(buffer, offset, count, SocketFlags.None,
                    Sub(ar)
                        Try
                            Sock.EndSend(ar)
                            Post(Sub() callback(Me, New Data(buffer, offset, count), Nothing, state))
                        Catch ex As Exception
                            Close()
                            Post(Sub() callback(Me, Nothing, ex, state))
                        End Try
                    End Sub, Nothing)
            Catch ex As Exception
                Close()
                Post(Sub() callback(Me, Nothing, ex, state))
            End Try
        End Sub

        ''' <summary>Ends the connection; the server then raises ConnectionsChanged once.</summary>
        Public Sub Close()
            SyncLock Me
                If Sock Is Nothing OrElse State = ConnectionState.Disconnected Then Exit Sub
                State = ConnectionState.Disconnected
            End SyncLock
            Try
                Sock.Shutdown(SocketShutdown.Both)
            Catch
            End Try
            Sock.Close()
            If Srv IsNot Nothing Then Srv.Removed(CType(Me, Tcp))
        End Sub

        Private Sub Post(ByVal d As Action)
            If Srv Is Nothing Then d() Else Srv.Post(d)
        End Sub
    End Class

    Public Class Tcp
        Inherits TcpBase

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub
    End Class

    ''' <summary>Listens on a port and hands every accepted connection to the callback given to Listen.</summary>
    Public Class Server
        Inherits Component

        Public Property Backlog As Integer = 5
        Public Property SynchronizingObject As ISynchronizeInvoke
        ''' <summary>The listening socket while listening, else Nothing.</summary>
        Public ReadOnly Property Socket As Socket
        Public Event ConnectionsChanged(ByVal sender As Object, ByVal e As ConnectionsChangedEventArgs)
        Public Event [Error](ByVal sender As Object, ByVal e As ErrorEventArgs)

        Private ReadOnly Connections As New List(Of Tcp)

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        ''' <summary>Starts listening on every local address at port; each new connection raises
        ''' ConnectionsChanged and is then given to callback(client, state).</summary>
        Public Sub Listen(ByVal port As Integer, ByVal callback As NewConnectionCallback, Optional ByVal state As Object = Nothing)
            Dim s As New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
            Try
                s.Bind(New IPEndPoint(IPAddress.Any, port))
                s.Listen(Backlog)
            Catch
                s.Close()
                Throw
            End Try
            _Socket = s
            AcceptNext(s, callback, state)
        End Sub

        Private Sub AcceptNext(ByVal s As Socket, ByVal callback As NewConnectionCallback, ByVal state As Object)
            Try
                s.BeginAccept(AddressOf Accepted, New Object() {s, callback, state})
            Catch
                ' Closed meanwhile: listening has ended.
            End Try
        End Sub

        Private Sub Accepted(ByVal ar As IAsyncResult)
            Dim s As Socket = ar.AsyncState(0)
            Dim callback As NewConnectionCallback = ar.AsyncState(1)
            Dim state As Object = ar.AsyncState(2)
            Dim c As Socket
            Try
                c = s.EndAccept(ar)
            Catch ex As Exception
                If _Socket Is s Then Post(Sub() RaiseEvent [Error](Me, New ErrorEventArgs(ex)))
                Exit Sub
            End Try
            Dim t As New Tcp()
            t.Attach(c, Me)
            SyncLock Connections
                Connections.Add(t)
            End SyncLock
            Post(Sub()
                     RaiseEvent ConnectionsChanged(Me, New ConnectionsChangedEventArgs(t))
                     callback(t, state)
                 End Sub)
            AcceptNext(s, callback, state)
        End Sub

        ''' <summary>Stops listening and closes every open connection.</summary>
        Public Sub Close()
            Dim s As Socket = _Socket
            _Socket = Nothing
            If s IsNot Nothing Then s.Close()
            Dim open As Tcp()
            SyncLock Connections
                open = Connections.ToArray()
            End SyncLock
            For Each t As Tcp In open
                t.Close()
            Next
        End Sub

        Friend Sub Removed(ByVal t As Tcp)
            SyncLock Connections
                Connections.Remove(t)
            End SyncLock
            Post(Sub() RaiseEvent ConnectionsChanged(Me, New ConnectionsChangedEventArgs(t)))
        End Sub

        ''' <summary>Runs d on the SynchronizingObject's thread when one is set, else at once.</summary>
        Friend Sub Post(ByVal d As Action)
            If SynchronizingObject Is Nothing Then
                d()
            Else
                Try
                    SynchronizingObject.BeginInvoke(d, Nothing)
                Catch
                    ' The control is gone (form closed): nothing left to tell.
                End Try
            End If
        End Sub
    End Class

End Namespace
