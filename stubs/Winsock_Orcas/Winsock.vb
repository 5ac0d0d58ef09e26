' Stand-in for the third-party Winsock_Orcas component: a TCP client over System.Net.Sockets with
' the members ComMB uses. Bytes go out and come in raw, with no packet header of its own.
' Connect closes an open connection first and waits (at most 3 s) until connected or failed; a
' background reader keeps what arrives and raises DataArrival; errors are raised as ErrorReceived
' and never thrown. Events run on the socket's thread.
Imports System.ComponentModel
Imports System.Net.Sockets
Imports System.Threading

Public Enum WinsockStates
    Closed
    Connecting
    Connected
    Closing
End Enum

Public Class Winsock
    Inherits Component

    Private Client As TcpClient
    Private _Stream As NetworkStream
    Private ReadOnly Received As New List(Of Byte)
    Private _State As WinsockStates = WinsockStates.Closed

    ''' <summary>
    ''' LegacySupport is stored but never read, so data always goes out and comes in raw; the
    ''' library sends raw only with LegacySupport on, and with it off it adds its own packet header
    ''' to each send.
    ''' </summary>
    Public Property LegacySupport As Boolean
    Public Property RemoteHost As String = "localhost"
    Public Property RemotePort As Integer

    Public Event Connected(ByVal sender As Object, ByVal e As WinsockConnectedEventArgs)
    ''' <summary>
    ''' ConnectionRequest, ReceiveProgress and SendProgress are declared but never raised here,
    ''' because the stub cannot listen and sends in one write; the library raises them on an
    ''' incoming connection and while data is moving.
    ''' </summary>
    Public Event ConnectionRequest(ByVal sender As Object, ByVal e As WinsockConnectionRequestEventArgs)
    Public Event DataArrival(ByVal sender As Object, ByVal e As WinsockDataArrivalEventArgs)
    Public Event Disconnected(ByVal sender As Object, ByVal e As EventArgs)
    Public Event ErrorReceived(ByVal sender As Object, ByVal e As WinsockErrorReceivedEventArgs)
    Public Event ReceiveProgress(ByVal sender As Object, ByVal e As WinsockReceiveProgressEventArgs)
    Public Event SendComplete(ByVal sender As Object, ByVal e As WinsockSendEventArgs)
    Public Event SendProgress(ByVal sender As Object, ByVal e As WinsockSendEventArgs)
    Public Event StateChanged(ByVal sender As Object, ByVal e As WinsockStateChangedEventArgs)

    Public ReadOnly Property State As WinsockStates
        Get
            Return _State
        End Get
    End Property

    Public ReadOnly Property NetworkStream As NetworkStream
        Get
            Return _Stream
        End Get
    End Property

    Public ReadOnly Property HasData As Boolean
        Get
            SyncLock Received
                Return Received.Count > 0
            End SyncLock
        End Get
    End Property

    ''' <summary>Returns and removes everything received so far.</summary>
    Public Function GetBytes() As Byte()
        SyncLock Received
            Dim B As Byte() = Received.ToArray
            Received.Clear()
            Return B
        End SyncLock
    End Function

    Public Sub Connect()
        If _State <> WinsockStates.Closed Then Close()
        SetState(WinsockStates.Connecting)
        Dim C As New TcpClient
        Try
            Dim Ar As IAsyncResult = C.BeginConnect(RemoteHost, RemotePort, Nothing, Nothing)
            If Not Ar.AsyncWaitHandle.WaitOne(3000) Then Throw New TimeoutException("Time out connecting to " & RemoteHost & ":" & RemotePort)
            C.EndConnect(Ar)
        Catch ex As Exception
            C.Close()
            SetState(WinsockStates.Closed)
            RaiseEvent ErrorReceived(Me, New WinsockErrorReceivedEventArgs(ex.Message))
            Exit Sub
        End Try
        Client = C
        _Stream = C.GetStream
        SetState(WinsockStates.Connected)
        Dim Remote = CType(C.Client.RemoteEndPoint, Net.IPEndPoint)
        RaiseEvent Connected(Me, New WinsockConnectedEventArgs(Remote.Address.ToString, Remote.Port))
        Dim Reader As New Thread(AddressOf ReadLoop) With {.IsBackground = True}
        Reader.Start(C)
    End Sub

    Private Sub ReadLoop(ByVal O As Object)
        Dim C As TcpClient = CType(O, TcpClient)
        Dim Buf(4095) As Byte
        Dim N As Integer
        Do
            Try
                N = C.GetStream.Read(Buf, 0, Buf.Length)
            Catch ex As Exception
                N = 0
            End Try
            If N <= 0 Then Exit Do
            SyncLock Received
                For i As Integer = 0 To N - 1
                    Received.Add(Buf(i))
                Next
            End SyncLock
            Dim Remote = CType(C.Client.RemoteEndPoint, Net.IPEndPoint)
            RaiseEvent DataArrival(Me, New WinsockDataArrivalEventArgs(N, Remote.Address.ToString, Remote.Port))
        Loop
        ' The peer closed, or Close was called: only a connection still in use reports it.
        If C Is Client AndAlso _State = WinsockStates.Connected Then
            Client = Nothing
            _Stream = Nothing
            C.Close()
            SetState(WinsockStates.Closed)
            RaiseEvent Disconnected(Me, EventArgs.Empty)
        End If
    End Sub

    Public Sub Send(ByVal Data As Byte())
        If _State <> WinsockStates.Connected Then
            RaiseEvent ErrorReceived(Me, New WinsockErrorReceivedEventArgs("Not connected"))
            Exit Sub
        End If
        Try
            _Stream.Write(Data, 0, Data.Length)
        Catch ex As Exception
            RaiseEvent ErrorReceived(Me, New WinsockErrorReceivedEventArgs(ex.Message))
            Exit Sub
        End Try
        RaiseEvent SendComplete(Me, New WinsockSendEventArgs)
    End Sub

    Public Sub Close()
        If _State = WinsockStates.Closed Then Exit Sub
        SetState(WinsockStates.Closing)
        Dim C As TcpClient = Client
        Client = Nothing
        _Stream = Nothing
        If C IsNot Nothing Then C.Close()
        SetState(WinsockStates.Closed)
    End Sub

    Private Sub SetState(ByVal NewState As WinsockStates)
        Dim Old As WinsockStates = _State
        _State = NewState
        If Old <> NewState Then RaiseEvent StateChanged(Me, New WinsockStateChangedEventArgs(Old, NewState))
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then Close()
        MyBase.Dispose(disposing)
    End Sub
End Class

Public Class WinsockConnectedEventArgs
    Inherits EventArgs
    Public ReadOnly Property SourceIP As String
    Public ReadOnly Property SourcePort As Integer
    Public Sub New(ByVal IP As String, ByVal Port As Integer)
        SourceIP = IP : SourcePort = Port
    End Sub
End Class

Public Class WinsockDataArrivalEventArgs
    Inherits EventArgs
    Public ReadOnly Property TotalBytes As Integer
    Public ReadOnly Property SourceIP As String
    Public ReadOnly Property SourcePort As Integer
    Public Sub New(ByVal Bytes As Integer, ByVal IP As String, ByVal Port As Integer)
        TotalBytes = Bytes : SourceIP = IP : SourcePort = Port
    End Sub
End Class

Public Class WinsockErrorReceivedEventArgs
    Inherits EventArgs
    Public ReadOnly Property Message As String
    Public Sub New(ByVal Msg As String)
        Message = Msg
    End Sub
End Class

Public Class WinsockStateChangedEventArgs
    Inherits EventArgs
    Public ReadOnly Property Old_State As WinsockStates
    Public ReadOnly Property New_State As WinsockStates
    Public Sub New(ByVal OldState As WinsockStates, ByVal NewState As WinsockStates)
        Old_State = OldState : New_State = NewState
    End Sub
End Class

Public Class WinsockConnectionRequestEventArgs
    Inherits EventArgs
End Class

Public Class WinsockReceiveProgressEventArgs
    Inherits EventArgs
End Class

Public Class WinsockSendEventArgs
    Inherits EventArgs
End Class
