Imports System.Net
Imports System.Net.Sockets
Imports ClassComMB

''' <summary>
''' Runs ComMB's Modbus client over TCP, either against the simulated PLC on a loopback port or
''' against a TcpListener that a test drives itself, so the peer can stay silent or answer with a
''' bad CRC. Each test gets a ComMB from Connect, hooks the event that carries the expected answer,
''' starts one request and polls with WaitFor, because ComMB reports replies, finished writes and
''' errors through events rather than return values. A follow-up request is sent only after the
''' previous one has been reported and EstaEnUso is false. The class is in the PLC collection, so
''' xunit does not run it in parallel with other classes of that collection.
''' </summary>
<Collection("PLC")>
Public Class ComMBTests
    Implements IDisposable
    ''' <summary>
    ''' Shared, so the PLC is started once for the class and every test that passes no port talks to
    ''' the same one.
    ''' </summary>
    Private Shared ReadOnly Port As Integer = StartPlc()
    Private Made As New List(Of ComMB)

    ' ComMB keeps its bus state in one module for all instances, as the program uses one at a
    ' time: each test releases its port.
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each C In Made
            C.ReleaseCOM()
        Next
    End Sub

    ''' <summary>
    ''' A P of 0 selects the shared PLC; a nonzero P points the client at a listener owned by the
    ''' test.
    ''' </summary>
    Private Function Connect(Optional P As Integer = 0) As ComMB
        Dim C As New ComMB
        Made.Add(C)
        C.Medio = ComMB.e_Medios.Ethernet
        C.IP_Direccion = "127.0.0.1"
        C.IP_Puerto = If(P = 0, Port, P)
        Return C
    End Function

    <Fact>
    Public Sub WriteRegisters_ThenReadThemBack()
        Dim C = Connect()
        Dim Written As Integer, Regs As Short() = Nothing
        AddHandler C.WriteSuccess, Sub(A) Written += 1
        AddHandler C.Recibido4x, Sub(D, N) Regs = D
        ' Escribiendo means the write has started, not that it is done; completion arrives through
        ' WriteSuccess.
        Assert.Equal(ComMB.e_Sts_Conexion.Escribiendo, C.Wr4x(1, 100, New Short() {11, -2, 300}))
        Assert.True(WaitFor(Function() Written = 1 And Not C.EstaEnUso))
        ' The single-value overload writes register 103, right after the three registers written
        ' from 100 (100, 101, 102).
        C.Wr4x(1, 103, CShort(7))
        Assert.True(WaitFor(Function() Written = 2 And Not C.EstaEnUso))
        C.Leer(1, 100, 4, ComMB.AreasModBus.x4)
        Assert.True(WaitFor(Function() Regs IsNot Nothing))
        ' Reading 4 registers from 100 returns both writes in order, and the -2 comes back as a
        ' signed Short.
        Assert.Equal(New Short() {11, -2, 300, 7}, Regs)
        Assert.Equal(1, C.IdEnRespuesta)
    End Sub

    <Fact>
    Public Sub WriteOneBit_ThenReadBitsAndInputRegisters()
        Dim C = Connect()
        Dim Done As Boolean, Bits As Short() = Nothing, Inp As Short() = Nothing
        AddHandler C.WriteSuccess, Sub(A) Done = True
        AddHandler C.Recibido0x, Sub(D, N) Bits = D
        AddHandler C.Recibido3x, Sub(D, N) Inp = D
        ' Sets bit 3 of holding register 200.
        C.Wr4xBit(1, 200, 3, True)
        Assert.True(WaitFor(Function() Done And Not C.EstaEnUso))
        ' Bit address 200 * 16 = 3200 is bit 0 of register 200; the expected result shows that the
        ' 0x area maps 16 bits onto each register here.
        C.Leer(1, 200 * 16, 8, ComMB.AreasModBus.x0)
        Assert.True(WaitFor(Function() Bits IsNot Nothing And Not C.EstaEnUso))
        Assert.Equal(New Short() {0, 0, 0, 1, 0, 0, 0, 0}, Bits)
        C.Leer(1, 200, 1, ComMB.AreasModBus.x3)
        Assert.True(WaitFor(Function() Inp IsNot Nothing))
        ' The bit set in register 200 reads back through the 3x area as 8 (bit 3, 2^3), so input
        ' registers show the same words.
        Assert.Equal(New Short() {8}, Inp)
    End Sub

    <Fact>
    Public Sub DeviceIdentification_GivesTheModelAndTheNextObject()
        Dim C = Connect()
        Dim Msg As String = Nothing, NextMsg As Integer
        AddHandler C.Identific, Sub(M, N)
                                    Msg = M : NextMsg = N
                                End Sub
        C.DeviceIdentification(1, 1)
        Assert.True(WaitFor(Function() Msg IsNot Nothing))
        Assert.Equal("CP121", Msg)
        ' 2 is the object number to request next.
        Assert.Equal(2, NextMsg)
    End Sub

    <Fact>
    Public Sub SendGeneric_RaisesRtaGeneric_EvenWithOneDataByte()
        Dim C = Connect()
        Dim Rx As Byte() = Nothing
        AddHandler C.RtaGeneric, Sub(R) Rx = R
        ' Function code &H2B with one data byte; the reply carries the function code in byte 1 and
        ' the first data byte in byte 2.
        C.SendGeneric(1, &H2B, New Byte() {&H14})
        Assert.True(WaitFor(Function() Rx IsNot Nothing))
        Assert.Equal(&H2B, Rx(1))
        Assert.Equal(&H14, Rx(2))
    End Sub

    <Fact>
    Public Sub ExceptionReply_RaisesErrorComunication()
        Dim C = Connect()
        ' Starts at -1 so that an error number of 0 still counts as raised.
        Dim Err As Integer = -1
        AddHandler C.ErrorComunication, Sub(N, B) Err = N
        ' Two registers from 65535 run past the 16-bit address range, so the PLC answers with an
        ' exception reply.
        C.Leer(1, 65535, 2, ComMB.AreasModBus.x4)
        Assert.True(WaitFor(Function() Err >= 0))
        Assert.Equal(9, Err)
    End Sub

    <Fact>
    Public Sub SilentPeer_EndsInErrorComunicationAfterTheTimeout()
        ' Port 0 lets the system pick a free port; the listener accepts the connection but never
        ' reads or answers.
        Dim L As New TcpListener(IPAddress.Loopback, 0)
        L.Start()
        Dim C = Connect(CType(L.LocalEndpoint, IPEndPoint).Port)
        Dim Err As Boolean
        ' Only error number 0, the one this silent peer leads to, sets the flag.
        AddHandler C.ErrorComunication, Sub(N, B) Err = (N = 0)
        C.Leer(1, 0, 1, ComMB.AreasModBus.x4)
        ' 3000 ms gives ComMB time to give up on the missing reply.
        Assert.True(WaitFor(Function() Err, 3000))
        ' Once the timeout is reported, the client is free for the next request.
        Assert.False(C.EstaEnUso)
        L.Stop()
    End Sub

    <Fact>
    Public Sub BadCrc_RaisesErrorCRC()
        ' A peer answering RTU frames (the framing of a serial gateway) with a broken CRC: both
        ' bytes wrong, or only the second one (78 47 is right).
        For Each Frame As Byte() In {New Byte() {1, 3, 2, 0, 5, 0, 0}, New Byte() {1, 3, 2, 0, 5, &H78, 0}}
            Dim L As New TcpListener(IPAddress.Loopback, 0)
            L.Start()
            ' The peer reads one request, answers with the 7-byte frame and then holds the socket
            ' open for 500 ms, so the reply can be read before the connection drops.
            Dim Peer As New Threading.Thread(Sub()
                                                 Using S = L.AcceptTcpClient.GetStream
                                                     Dim B(63) As Byte
                                                     S.Read(B, 0, 64)
                                                     S.Write(Frame, 0, 7)
                                                     Threading.Thread.Sleep(500)
                                                 End Using
                                             End Sub) With {.IsBackground = True}
            Peer.Start()
            Dim C = Connect(CType(L.LocalEndpoint, IPEndPoint).Port)
            ' Switching to RTU makes ComMB check the reply's CRC, which is what this test
            ' exercises.
            C.Protocolo = clsModBusRTUEth.ModBus1.e_Protocolo.RTU
            Dim Bad As Byte() = Nothing
            AddHandler C.ErrorCRC, Sub(N, B) Bad = B
            C.Leer(1, 0, 1, ComMB.AreasModBus.x4)
            Assert.True(WaitFor(Function() Bad IsNot Nothing))
            ' ErrorCRC hands over the whole 7-byte frame as received.
            Assert.Equal(7, Bad.Length)
            ' Releasing the port inside the loop lets the second frame start from a free port.
            C.ReleaseCOM()
            L.Stop()
        Next
    End Sub
End Class
