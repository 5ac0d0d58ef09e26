Option Explicit On
Option Infer Off

Imports System.IO.Ports
Imports Winsock_Orcas
Imports System.Windows.Forms

''' <summary>
''' Runs one Modbus request at a time, over a serial port with RTU framing or over a socket with
''' Modbus TCP framing, and turns each reply into events. A request method builds the frame through
''' MB, sends it, sets _Ocupado and the GL.Sts flags, and starts tmrEspera. Incoming bytes collect
''' in Rx or SockRec until tmrByte sees a quiet gap, then ProcesarRx checks the frame and dispatches
''' it by GL.Sts.ComS. Callers should wait for EstaEnUso to be False, because a request made while
''' busy returns Ocupado and sends nothing.
''' </summary>
Public Class ComMB

    'Config para ModBus IP:
    'Ver:
    'http://www.modbus.org/docs/Modbus_Messaging_Implementation_Guide_V1_0b.pdf

    '=================================================================
    '  Constantes y Miembros:
    '=================================================================

    'Delegado para devolución en Rx por Sistema Operativo:
    Public Delegate Sub dlgProcRx()

    ''' <summary>
    ''' Kept after sending because ProcesarRx searches the reply for this frame with BuscaEco and
    ''' uses Tx.Length as the offset past an echoed request; UltimoTx hands out this same array.
    ''' </summary>
    Private Tx() As Byte  'Ultimo telegrama emitido

    ''' <summary>
    ''' Response timeout. Each request starts it, with an interval taken from the frame length and
    ''' baud rate (serial) or from AlargueTiempo and EsperaEthernet (Ethernet). The first incoming
    ''' byte on either path stops it, so it fires only when nothing arrived in time.
    ''' </summary>
    Private WithEvents tmrEspera As System.Timers.Timer

    ''' <summary>
    ''' One-shot silence timer that marks the end of a frame. Every batch of received bytes restarts
    ''' it, and when it elapses with no new batch the collected bytes go to ProcesarRx; with the
    ''' default ByteTime of 20 ms, a reply is parsed 20 ms after its last byte (plus AlargueTiempo
    ''' on serial).
    ''' </summary>
    Private WithEvents tmrByte As System.Timers.Timer


    ''' <summary>
    ''' Connect deadline of 4 s. Its only job is to end up disabled: tmrConWS_Elapsed clears
    ''' Enabled, and the senders read Enabled = False as meaning that connecting took too long.
    ''' </summary>
    Private WithEvents tmrConWS As System.Timers.Timer

    ''' <summary>
    ''' Opened by the first request that needs it and closed and reopened with the GL.COM settings
    ''' whenever GL.Sts.NuevaCfg is set. When opening fails in SendGeneric or Leer, this object is
    ''' disposed and replaced with a fresh SerialPort.
    ''' </summary>
    Private WithEvents COM As System.IO.Ports.SerialPort
    ''' <summary>
    ''' Used only in Ethernet mode: the request methods connect it on demand to IP_Direccion and
    ''' IP_Puerto, and every serial request closes it so that only one medium is in use at a time.
    ''' </summary>
    Private WithEvents WS As Winsock_Orcas.Winsock
    'Winsock_DotNet, Not available in vista


    Private WithEvents tmrAlive As System.Timers.Timer


    ''' <summary>
    ''' While an Ethernet read or generic command waits, this timer counts into _Measure; the
    ''' handlers of tmrEspera and tmrByte stop it. The result is a count of Elapsed events, not a
    ''' measured number of milliseconds.
    ''' </summary>
    Private WithEvents tmrMeasure As System.Timers.Timer

    ''' <summary>
    ''' One-shot timer armed by UnlockMe_iniciar. When it expires it sets _UnlockMe and raises
    ''' UnlockMe; Reset, ReleaseCOM and Abort stop it and clear the flag.
    ''' </summary>
    Private WithEvents tmrUnlock As System.Timers.Timer


    ''' <summary>
    ''' Once running, polls COM.BytesToWrite every 10 ms and raises UnsentBytes with the count,
    ''' re-arming itself only while bytes remain.
    ''' </summary>
    Private WithEvents tmrUnSent As System.Timers.Timer

    ''' <summary>
    ''' Extra milliseconds added to every response timeout, and on serial also to the byte-gap time;
    ''' 0 by default.
    ''' </summary>
    Private _AlargueTiempo As Integer

    ''' <summary>
    ''' Framing handed to MB for packing and unpacking. ProcesarRx compares the CRC only when this
    ''' is RTU, and with Ethernet it bypasses the echo search.
    ''' </summary>
    Private _Protocolo As clsModBusRTUEth.ModBus1.e_Protocolo

    ''' <summary>
    ''' Selects the path: each request method takes its serial branch or its Ethernet branch from
    ''' this value, and the receive handlers close the port or socket that belongs to the other path
    ''' when data arrives on it.
    ''' </summary>
    Dim _Medios As e_Medios

    Private _IP_Direccion As String

    Private _IP_Puerto As Integer

    ''' <summary>
    ''' Frame builder and parser shared by every request. Its packing methods return the frame
    ''' stored in Tx and fill UltimoTxParc; UnPack fills Recibido and RecibidoArea, which ProcesarRx
    ''' reads right after calling it.
    ''' </summary>
    Private MB As clsModBusRTUEth.ModBus1

    ''' <summary>
    ''' Byte-gap time in ms for tmrByte, 20 by default; ByteTime ignores negative values.
    ''' </summary>
    Private _EspByt As Integer

    ''' <summary>
    ''' Running count of outstanding replies: Leer, SendGeneric, Escribir4x, Wr4xBit and
    ''' DeviceIdentification add one per send, and ProcesarRx subtracts one when a frame reaches its
    ''' dispatch. tmrEspera_Elapsed compares the value before and after calling ProcesarRx to learn
    ''' whether a late frame was accepted.
    ''' </summary>
    Private ErRxCnt As Long

    ''' <summary>
    ''' When True, tmrAlive_Elapsed stops and disposes the watchdog timer instead of raising
    ''' WatchDog.
    ''' </summary>
    Private _IsDisposed As Boolean

    ''' <summary>
    ''' Text of the last open, send or connect failure, or of a connect in progress, written by the
    ''' request methods.
    ''' </summary>
    Private _LastMsg As String

    ''' <summary>
    ''' Busy flag for the single request in flight. Each request method sets it before building the
    ''' frame; it is cleared when the request fails to open, is left connecting, is answered, times
    ''' out or is disconnected, and by Reset and Abort. While it is True, new requests return
    ''' Ocupado.
    ''' </summary>
    Private _Ocupado As Boolean

    Private _Measure As Integer

    ''' <summary>
    ''' Values owned by the caller; nothing in this class reads them.
    ''' </summary>
    Private _Tag, _Tag2 As Object

    ''' <summary>
    ''' Set when tmrUnlock expires; while it is True, IsInUse reports the class as busy.
    ''' </summary>
    Private _UnlockMe As Boolean

    Private _Parent As Object

    ''' <summary>
    ''' Result of the last request call, read through Estado_Conexion. Escribir4x and Wr4xBit return
    ''' their result without storing it here, and WS_Connected resets it to Nada.
    ''' </summary>
    Private _Sts_Conexion As e_Sts_Conexion

    ''' <summary>
    ''' Socket bytes collected by WS_DataArrival until ProcesarRx takes them. Leer, SendGeneric,
    ''' both Wr4x overloads, Wr4xBit and GetWrPend clear it, so a reply does not mix with bytes left
    ''' over from an earlier exchange.
    ''' </summary>
    Private SockRec As List(Of Byte)

    Public EscrituraEfectuada As Boolean

    '=================================================================
    '  Constructor y Destructor
    '=================================================================
    Public Sub New(Optional ByRef Parent As Object = Nothing)

        ' _Ocupado is held True until the last line of the constructor, so EstaEnUso reports busy
        ' while the timers, the port and the socket are still being built.
        _Ocupado = True

        'TM Timers y Serial port

        'Inicializar estados
        COM = New SerialPort

        tmrEspera = New System.Timers.Timer
        ' 500 ms is only the starting timeout; each request replaces it whenever its computed wait
        ' is greater than 0.
        tmrEspera.Interval = 500
        ' Parent becomes the SynchronizingObject of every timer. When it is a form or another
        ' ISynchronizeInvoke, the Elapsed handlers run on that object's thread; when it is
        ' Nothing, they run on thread-pool threads, alongside the serial port's own event thread.
        tmrEspera.SynchronizingObject = Parent

        _EspByt = 20
        tmrByte = New System.Timers.Timer
        tmrByte.Interval = _EspByt
        ' AutoReset False gives one Elapsed per Start, so each new batch of bytes has to restart
        ' the timer to push the end of the frame further out.
        tmrByte.AutoReset = False
        tmrByte.SynchronizingObject = Parent


        tmrAlive = New System.Timers.Timer
        tmrAlive.Interval = 2000
        ' The watchdog starts here and then ticks every 2 s for the life of the object; its
        ' SynchronizingObject is set on the next line, well before the first tick.
        tmrAlive.Start()
        tmrAlive.SynchronizingObject = Parent

        ' An interval of 1 ms with AutoReset True: the timer keeps firing and adds one to _Measure
        ' on each event until it is stopped.
        tmrMeasure = New System.Timers.Timer(1)
        tmrMeasure.AutoReset = True
        tmrMeasure.SynchronizingObject = Parent

        tmrUnlock = New System.Timers.Timer
        ' No interval is set here; UnlockMe_iniciar sets one before every Start.
        tmrUnlock.AutoReset = False

        tmrUnlock.SynchronizingObject = Parent

        ' A 10 ms one-shot; tmrUnSent_Elapsed re-enables it for as long as output remains.
        tmrUnSent = New System.Timers.Timer(10)
        tmrUnSent.AutoReset = False
        tmrUnSent.SynchronizingObject = Parent

        ' UltimoTxParc starts as a 4-byte array (indexes 0 to 3); every request then replaces it
        ' with MB.UltimoTxParc.
        ReDim GL.Sts.UltimoTxParc(3)

        ' Rx holds 513 bytes (indexes 0 to 512) and pRx is the next free slot; COM_DataReceived
        ' fills it, and ProcesarRx copies the first pRx bytes and sets pRx back to 0.
        ReDim Rx(512) : pRx = 0

        _AlargueTiempo = 0
        ' Starts on the serial medium with RTU framing; assigning Medio later switches both
        ' together.
        _Medios = e_Medios.Serie
        _Protocolo = clsModBusRTUEth.ModBus1.e_Protocolo.RTU

        'Winsock:
        SockRec = New Generic.List(Of Byte)
        'Uso de la clase ModBus para formateo
        MB = New clsModBusRTUEth.ModBus1

        WS = New Winsock_Orcas.Winsock
        'Uso del programa Winsock FXRay para debugar
        WS.LegacySupport = True  'Backward compatibilty emulation.

        tmrConWS = New System.Timers.Timer
        ' AutoReset is False, so the Elapsed handler runs once and leaves Enabled False until the
        ' next connect attempt calls Start again.
        tmrConWS.Interval = 4000 '4 seg
        tmrConWS.AutoReset = False
        tmrConWS.SynchronizingObject = Parent

        _Ocupado = False

    End Sub


    ''' <summary>
    ''' Calls this instance's Finalize directly instead of leaving it to the garbage collector.
    ''' </summary>
    Public Sub Dispose()

        Finalize()

    End Sub

    '--------------------------------------------------------------------------- 
    '  Timer de espera
    '--------------------------------------------------------------------------- 
    Private Sub tmrEspera_Elapsed(ByVal sender As Object, _
                                  ByVal e As System.Timers.ElapsedEventArgs) Handles tmrEspera.Elapsed
        ' Timeout handler. Before it declares a timeout, it gives late data one chance: when the
        ' byte timer is idle and bytes are waiting in the serial buffer or the socket, they are
        ' parsed, and only a drop in ErRxCnt (a frame reached ProcesarRx's dispatch) cancels the
        ' timeout. Otherwise the request is ended here and ErrorComunication is raised.
        Dim Buff() As Byte

        SyncLock tmrEspera

            ' tmrMeasure stops on every tick, including a tick that the check below ignores.
            tmrMeasure.Stop()

            ' Enabled is False when the timer was stopped after this tick was queued, so a stale
            ' tick is dropped. WhaitForEver turns timeouts off: the handler returns before Stop,
            ' so tmrEspera keeps firing every interval and the request stays open.
            If Not tmrEspera.Enabled Or WhaitForEver Then Exit Sub

            ' AutoReset is True by default; without this Stop, the timeout would repeat every
            ' interval.
            tmrEspera.Stop()

            ' When tmrByte is running, bytes are still arriving and tmrByte_Elapsed will parse
            ' them, so there is no late-data check here, but the timeout below still ends the
            ' request.
            If _Ocupado And Not tmrByte.Enabled Then


                If _Medios = e_Medios.Serie Then


                    If COM.IsOpen Then
                        'Aún no llegó nada!!!
                        'El puerto debería responder en menos del tiempo de espera calculado
                        If COM.BytesToRead > 0 Then
                            ' ProcesarRx subtracts one only when the frame passes its checks and
                            ' is dispatched; after a CRC failure or a short frame the count is
                            ' unchanged, and the timeout below still runs.
                            Dim nErr As Long = ErRxCnt
                            ProcesarRx()
                            If ErRxCnt < nErr Then Exit Sub
                        Else
                            ' Nothing pending: the driver buffer and the Rx index are cleared so
                            ' the next request starts empty.
                            COM.DiscardInBuffer()
                            pRx = 0
                        End If
                    End If


                Else

                    'Ver si llegó algo al sock
                    If WS.State = Winsock_Orcas.WinsockStates.Connected Then

                        ' Bytes that WS_DataArrival has not picked up are fetched and parsed
                        ' directly; when the result is Nothing or empty, the handler falls through
                        ' to the timeout.
                        Buff = WS.GetBytes()

                        If IsNothing(Buff) Then
                        Else
                            If Buff.Length = 0 Then
                            Else
                                Dim nErr As Long = ErRxCnt
                                ProcesarRx(Buff)
                                If ErRxCnt < nErr Then Exit Sub
                            End If
                        End If

                    End If


                End If

            End If

            'Time Out

            GL.Sts.EnviandoPaq = False
            ' The wait is over in either case: the flags are cleared and ComS set to Libre, so
            ' IsInUse and the next request see an idle line.
            GL.Sts.EsperandoRta = False

            GL.Sts.ComS = e_Sts_Comunicacion.Libre

            ' A count of 0 and a Nothing array mean that no frame was received, unlike the
            ' ErrorComunication raised from ProcesarRx, which carries the rejected frame.
            RaiseEvent ErrorComunication(0, Nothing)

            _Ocupado = False

            Exit Sub

        End SyncLock

    End Sub

    '--------------------------------------------------------------------------- 
    '  Timer de byte (hay que parsear los ingresos)
    '--------------------------------------------------------------------------- 
    Private Sub tmrByte_Elapsed(ByVal sender As Object, _
                                ByVal e As System.Timers.ElapsedEventArgs) Handles tmrByte.Elapsed

        ' End-of-frame handler: a byte time of silence means the reply is complete. It stops the
        ' response timeout so that cannot fire as well, parses whatever was collected, and frees
        ' the class whatever ProcesarRx decided.
        SyncLock tmrByte

            ' With the port closed and the socket not connected there is nothing to read, so the
            ' request is released without any event.
            If Not COM.IsOpen And Not WS.State = Winsock_Orcas.WinsockStates.Connected Then

                _Ocupado = False
                Exit Sub

            End If

            ' The priority changes apply to whichever thread runs this handler (Parent's thread
            ' when one was given), and the thread always ends at Normal, whatever priority it had
            ' before.
            Threading.Thread.CurrentThread.Priority = Threading.ThreadPriority.Highest

            tmrEspera.Stop()
            tmrMeasure.Stop()

            Threading.Thread.CurrentThread.Priority = Threading.ThreadPriority.AboveNormal

            ' Called without an argument, so the serial path reads Rx and the Ethernet path reads
            ' SockRec.
            ProcesarRx()

            ' Freed even when ProcesarRx returned early because another call was already inside
            ' it.
            _Ocupado = False

            Threading.Thread.CurrentThread.Priority = Threading.ThreadPriority.Normal

        End SyncLock

    End Sub

    '--------------------------------------------------------------------------- 
    '  Serial port
    '--------------------------------------------------------------------------- 
    Private Sub COM_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles COM.DataReceived

        'ERRORES EN ESTE PROCEDIMIENTO:
        On Error Resume Next

        ' Runs on the serial port's event thread. In Ethernet mode the port is not meant to be
        ' open, so stray data closes it; with no request pending, incoming bytes are discarded.
        ' Otherwise every byte available now is appended to Rx and the byte-gap timer restarts, so
        ' the frame is parsed only after a quiet period.
        SyncLock COM

            If _Medios = e_Medios.Ethernet Then
                COM.DiscardInBuffer()
                COM.Close()

                pRx = 0

                Exit Sub

            End If

            ' The first byte of a reply ends the response timeout; from here on, the byte-gap
            ' timer decides when the frame is complete.
            tmrEspera.Stop()


            If Not _Ocupado Then
                'Dejo recibir sin hacerme cargo
                '(Aunque entre durante el reset, tampoco me haría cargo)
                tmrByte.Stop()

                If COM.IsOpen Then
                    COM.DiscardInBuffer()
                    pRx = 0
                End If

                Exit Sub

            End If

            tmrByte.Stop()

            ' Reads until the driver buffer is empty; bytes that arrive later raise another
            ' DataReceived and are appended at pRx. If pRx passes the end of Rx (513 bytes), On
            ' Error Resume Next skips the failing store while pRx keeps growing, and ProcesarRx's
            ' Catch then copies all of Rx.
            While COM.BytesToRead > 0

                Rx(pRx) = CByte(COM.ReadByte())
                pRx += 1

                If Not COM.IsOpen Then Exit While

            End While

            ' Example: a ByteTime of 20 and an AlargueTiempo of 30 give a 50 ms gap before the
            ' frame counts as complete; the socket path uses ByteTime alone.
            tmrByte.Interval = _EspByt + _AlargueTiempo

            tmrByte.Start()

        End SyncLock

        'ERRORES EN ESTE PROCEDIMIENTO:
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Serial line errors get no handling here; a damaged frame is caught later by the CRC
    ''' comparison or by the timeout.
    ''' </summary>
    Private Sub COM_ErrorReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialErrorReceivedEventArgs) Handles COM.ErrorReceived

    End Sub

    '--------------------------------------------------------------------------- 
    '  Winsock
    '--------------------------------------------------------------------------- 
    Private Sub WS_Connected(ByVal sender As Object, ByVal e As Winsock_Orcas.WinsockConnectedEventArgs) Handles WS.Connected
        ' Clears the Conectando status left by a request that returned early, so Estado_Conexion
        ' shows Nada until the caller repeats the request and it is actually sent.
        _Sts_Conexion = e_Sts_Conexion.Nada
        RaiseEvent SockEvent("Connected " & e.SourceIP.ToString & ":" & e.SourcePort.ToString)
    End Sub

    Private Sub WS_ConnectionRequest(ByVal sender As Object, ByVal e As Winsock_Orcas.WinsockConnectionRequestEventArgs) Handles WS.ConnectionRequest

    End Sub

    Private Sub WS_DataArrival(ByVal sender As Object, ByVal e As Winsock_Orcas.WinsockDataArrivalEventArgs) Handles WS.DataArrival
        ' SockArrival carries _Measure, the tick count since the request was sent, so handlers can
        ' see how long the first data took to arrive.
        RaiseEvent SockArrival(e.TotalBytes, e.SourceIP, _Measure)
        RaiseEvent SockEvent("DataArrival " & e.SourceIP.ToString & ":" & e.SourcePort.ToString & " " & e.TotalBytes.ToString & " bytes")
        ' In serial mode the socket should not be in use, so data arriving on it closes the socket
        ' without being read.
        If _Medios = e_Medios.Serie Then
            'Aca no nos hacemos cargo, lo buscamos manualmente:
            Try
                WS.Close()
            Catch ex As Exception

            End Try
        Else
            ' Stops the response timeout, appends everything available to SockRec and restarts the
            ' byte-gap timer at ByteTime alone; tmrByte_Elapsed then passes SockRec to ProcesarRx.
            tmrEspera.Stop()
            If WS.HasData Then SockRec.AddRange(WS.GetBytes())
            If _Ocupado Then
                tmrByte.Stop()
                tmrByte.Interval = _EspByt
                tmrByte.Start()
            Else
                ' When idle, the timer is still restarted while connected; ProcesarRx then finds
                ' neither EnviandoPaq nor EsperandoRta set and returns without dispatching
                ' anything.
                If WS.State = WinsockStates.Connected Then
                    Debug.Print(WS.HasData)
                    Debug.Print(e.TotalBytes)
                    tmrByte.Stop()
                    tmrByte.Interval = _EspByt
                    tmrByte.Start()
                End If
            End If
        End If


    End Sub

    Private Sub WS_Disconnected(ByVal sender As Object, ByVal e As System.EventArgs) Handles WS.Disconnected
        ' Ends a pending request without ErrorComunication: the timeout is stopped, so only
        ' SockEvent reports the disconnect, and GL.Sts.ComS keeps its value.
        tmrEspera.Stop()
        GL.Sts.EnviandoPaq = False
        GL.Sts.EsperandoRta = False
        _Ocupado = False
        RaiseEvent SockEvent("Disconnected")
    End Sub

    Private Sub WS_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles WS.Disposed

    End Sub

    Private Sub WS_ErrorReceived(ByVal sender As Object, ByVal e As Winsock_Orcas.WinsockErrorReceivedEventArgs) Handles WS.ErrorReceived

        ' Reset stops both receive timers and closes the socket and the serial port before the
        ' request is failed.
        Reset()

        GL.Sts.EnviandoPaq = False
        GL.Sts.EsperandoRta = False

        _Ocupado = False

        RaiseEvent SockEvent("ErrorReceived: " & e.Message)

        ' A refused or failed connection fails the request, as a timeout does.
        RaiseEvent ErrorComunication(0, Nothing)

    End Sub

    Private Sub WS_ReceiveProgress(ByVal sender As Object, ByVal e As Winsock_Orcas.WinsockReceiveProgressEventArgs) Handles WS.ReceiveProgress

    End Sub

    Private Sub WS_SendComplete(ByVal sender As Object, ByVal e As Winsock_Orcas.WinsockSendEventArgs) Handles WS.SendComplete

    End Sub

    Private Sub WS_SendProgress(ByVal sender As Object, ByVal e As Winsock_Orcas.WinsockSendEventArgs) Handles WS.SendProgress

    End Sub

    Private Sub WS_StateChanged(ByVal sender As Object, ByVal e As Winsock_Orcas.WinsockStateChangedEventArgs) Handles WS.StateChanged
        RaiseEvent SockEvent("StateChanged " & e.Old_State.ToString & " -> " & e.New_State.ToString)
    End Sub


    '--------------------------------------------------------------------------- 
    '  Eventos 'Classe Ctrl:
    '--------------------------------------------------------------------------- 
    Public Event ErrorComunication(ByVal nRxBytes As Integer, ByVal RxBytes() As Byte)
    ''' <summary>
    ''' Raised by ProcesarRx for an RTU frame whose last two bytes do not match the computed CRC;
    ''' carries the whole received frame.
    ''' </summary>
    Public Event ErrorCRC(ByVal nRxBytes As Integer, ByVal RxBytes() As Byte)

    ' EVENTO PUBLICO PARA DEVOLUCIÓN POR MODBUS A USER:
    'El evento lleva los datos correspondientes a lectura de 04, 03 ó 01
    Public Event Recibido0x(ByVal data() As Short, ByVal nRxBytes As Integer)
    ''' <summary>
    ''' These are raised from ProcesarRx according to MB.RecibidoArea after a successful read;
    ''' nRxBytes is the number of values in data, not the length of the frame.
    ''' </summary>
    Public Event Recibido1x(ByVal data() As Short, ByVal nRxBytes As Integer)
    Public Event Recibido3x(ByVal data() As Short, ByVal nRxBytes As Integer)
    Public Event Recibido4x(ByVal data() As Short, ByVal nRxBytes As Integer)

    ''' <summary>
    ''' Raised by tmrUnSent_Elapsed with the serial port's current BytesToWrite.
    ''' </summary>
    Public Event UnsentBytes(ByVal nBytes As Integer)


    Public Event RtdoEscrit(ByVal Rtdo As Boolean)  'Devuelve True si escribe bien y False como falla
    ''' <summary>
    ''' Raised with Indefinido once a write request's reply passes the checks, so the area is not
    ''' reported.
    ''' </summary>
    Public Event WriteSuccess(ByVal Area As AreasModBus)

    Public Event RtaDesc(ByVal Rx() As Byte, ByVal Msg As String)  'Eco desconocido de rta a pedido de ID
    ''' <summary>
    ''' Raised with the whole frame once a SendGeneric reply passes the checks.
    ''' </summary>
    Public Event RtaGeneric(ByVal Rx() As Byte)  'Eco desconocido de rta a pedido de ID


    ''' <summary>
    ''' Raised after a DeviceIdentification reply: Msg is the object text decoded from the frame and
    ''' NextMsg is Buff(6); both stay empty and 0 when the frame did not match.
    ''' </summary>
    Public Event Identific(ByVal Msg As String, ByVal NextMsg As Integer)  'Eco desconocido de rta a pedido de ID
    ''' <summary>
    ''' Raised every 2 s by tmrAlive; WatchDog_ReStart postpones the next one.
    ''' </summary>
    Public Event WatchDog()
    Public Event UnlockMe()

    'Para el evento sock arrival:
    Public Event SockArrival(ByVal NumBytes As Integer, ByVal Remote As String, ByVal Measured As Integer)
    ''' <summary>
    ''' Text trace of socket activity: connects, data arrivals, state changes, disconnects and
    ''' errors.
    ''' </summary>
    Public Event SockEvent(ByVal Evt As String)

    Public ReadOnly Property Measure As Integer
        Get
            Return _Measure
        End Get
    End Property

    ''' <summary>
    ''' True from the moment a request starts until its reply, timeout or failure; check it before
    ''' the next request, which otherwise returns Ocupado.
    ''' </summary>
    Public ReadOnly Property EstaEnUso() As Boolean
        Get
            Return _Ocupado
        End Get
    End Property

    Public Sub Escribir0x(ByVal ID As Byte, ByVal Direc As UShort, ByVal Val As Short)

        'Solo se prevee una tira (ver codigo por tiras en edic 1.05)

    End Sub


    Public Property LastMsg() As String
        Get
            Return _LastMsg
        End Get
        Set(ByVal value As String)
            _LastMsg = value
        End Set
    End Property

    ''' <summary>
    ''' tmrEspera_Elapsed only compares values within a single call, so setting the counter between
    ''' requests does not disturb that check.
    ''' </summary>
    Public Property ErrRxCnt() As Long
        Get
            Return ErRxCnt
        End Get
        Set(ByVal value As Long)
            ErRxCnt = value
        End Set
    End Property

    Public ReadOnly Property IdEnRespuesta() As Byte
        Get
            Return MB.IdEnRespuesta
        End Get
    End Property
    ''' <summary>
    ''' Reads the shared GL.Sts.ComS, the stage of the current exchange.
    ''' </summary>
    Public ReadOnly Property EstadoComunicacion() As e_Sts_Comunicacion
        Get
            Return GL.Sts.ComS
        End Get
    End Property

    Public ReadOnly Property Estado_Conexion() As e_Sts_Conexion
        Get
            Return _Sts_Conexion
        End Get
    End Property

    ''' <summary>
    ''' Returns an empty string when reading the socket state throws.
    ''' </summary>
    Public ReadOnly Property WinsockState() As String
        Get
            Try
                Return WS.State.ToString
            Catch ex As Exception
                Return ""
            End Try

        End Get
    End Property


    ''' <summary>
    ''' True while Wr4xAsync entries are waiting; test it before GetWrPend.
    ''' </summary>
    Public ReadOnly Property WrPend() As Boolean
        Get
            Return MemWr4x.Count > 0
        End Get
    End Property

    Public Property Protocolo() As clsModBusRTUEth.ModBus1.e_Protocolo
        Get
            Return _Protocolo
        End Get
        Set(ByVal value As clsModBusRTUEth.ModBus1.e_Protocolo)
            _Protocolo = value
        End Set
    End Property


    Public Property Medio() As e_Medios
        Get
            Return _Medios
        End Get
        Set(ByVal value As e_Medios)
            ' Changing the medium does not set NuevaCfg; the next request closes whichever side it
            ' no longer uses.
            _Medios = value
            ' Ethernet speaks Modbus TCP (MBAP header, no CRC); the serial port speaks RTU.
            _Protocolo = If(value = e_Medios.Ethernet, clsModBusRTUEth.ModBus1.e_Protocolo.Ethernet, clsModBusRTUEth.ModBus1.e_Protocolo.RTU)
        End Set
    End Property


    Public Property AlargueTiempo() As Integer
        Get
            Return _AlargueTiempo
        End Get
        Set(ByVal value As Integer)
            _AlargueTiempo = value
        End Set
    End Property

    ''' <summary>
    ''' Added to AlargueTiempo for the Ethernet response timeout of Leer and SendGeneric; the write
    ''' and identification requests use AlargueTiempo alone. When the sum is 0, tmrEspera keeps its
    ''' previous Interval.
    ''' </summary>
    Public Property EsperaEthernet As Integer

    Public Property ByteTime() As Integer
        Get
            Return _EspByt
        End Get
        Set(ByVal value As Integer)
            ' Negative values are ignored and the old time stays; a new value takes effect at the
            ' next restart of tmrByte.
            If value < 0 Then Exit Property

            _EspByt = value
        End Set
    End Property

    Public ReadOnly Property UltimoTx() As Byte()
        Get
            ' Returns the array itself, so a caller that changes it also changes what ProcesarRx
            ' compares the reply against.
            Return Tx
        End Get
    End Property


    Public ReadOnly Property UltimoRx() As Byte()
        Get
            ' The whole 513-byte Rx buffer, including stale bytes past the end of the last frame,
            ' since pRx is set back to 0 after parsing.
            Return Rx
        End Get
    End Property

    Public ReadOnly Property Ultimo_SockRead As List(Of Byte)
        Get
            ' The live list, not a copy: the next DataArrival or request changes it.
            Return SockRec
        End Get
    End Property


    Public Property Baudios() As Integer
        Get
            Return GL.COM.Baudios
        End Get
        Set(ByVal value As Integer)
            ' Stored in the shared GL.COM settings; NuevaCfg makes the next serial request close
            ' the port and reopen it at this rate, and the serial timeout formula divides by it.
            GL.COM.Baudios = value
            GL.Sts.NuevaCfg = True
        End Set
    End Property


    Public Property Puerto() As Integer
        Get
            Return GL.COM.Puerto
        End Get
        Set(ByVal value As Integer)
            ' Any exception from the shared setting is printed and swallowed, and NuevaCfg is then
            ' left as it was.
            Try
                GL.COM.Puerto = value

                GL.Sts.NuevaCfg = True

            Catch ex As Exception
                Debug.Print(ex.Message)
            End Try
        End Set
    End Property


    Public Property PuertoN() As String 'Con formato "COMx"
        Get
            Return "COM" + GL.COM.Puerto.ToString
        End Get
        Set(ByVal value As String)
            Try
                ' Keeps the text after the first three characters: "COM12" stores "12". A shorter
                ' value makes Substring throw, which is caught and printed.
                GL.COM.Puerto = value.Substring(3)

                GL.Sts.NuevaCfg = True

            Catch ex As Exception
                Debug.Print(ex.Message)
            End Try
        End Set
    End Property

    Public ReadOnly Property Puertos() As String()
        Get
            ' Each read rescans the system's port names and stores them in GL.COM.Puertos.
            GL.COM.Puertos = SerialPort.GetPortNames()
            Return GL.COM.Puertos
        End Get
    End Property

    Public Property Parity() As System.IO.Ports.Parity
        Get
            Return GL.COM.Paridad
        End Get
        Set(ByVal value As System.IO.Ports.Parity)
            GL.COM.Paridad = value
            GL.Sts.NuevaCfg = True
        End Set
    End Property

    Public Property StopBits() As Integer
        Get
            Return GL.COM.StopBits
        End Get
        Set(ByVal value As Integer)
            ' Stored as an Integer and assigned to SerialPort.StopBits when the port opens, where
            ' 1 becomes One and 2 becomes Two; a value the port refuses makes that open fail with
            ' Falla.
            GL.COM.StopBits = value
            GL.Sts.NuevaCfg = True
        End Set
    End Property

    Public Property IP_Direccion() As String
        Get
            Return _IP_Direccion
        End Get
        Set(ByVal value As String)
            _IP_Direccion = value
            GL.Sts.NuevaCfg = True
        End Set
    End Property

    Public Property IP_Puerto() As Integer
        Get
            Return _IP_Puerto
        End Get
        Set(ByVal value As Integer)
            ' Out-of-range values are clamped: -5 stores 0 and 70000 stores 65535. Both cases exit
            ' before NuevaCfg is set, so an open socket is not reconnected to the new port.
            If value < 0 Then
                _IP_Puerto = 0
                Exit Property
            End If
            If value > 65535 Then
                _IP_Puerto = 65535
                Exit Property
            End If
            _IP_Puerto = CUShort(value)
            GL.Sts.NuevaCfg = True
        End Set
    End Property


    Public ReadOnly Property BytesToSend() As Integer
        Get
            ' Reports 0 while the port is closed.
            If COM.IsOpen Then Return COM.BytesToWrite Else Return 0
        End Get
    End Property

    Public Property UnlockMe_() As Boolean
        Get
            Return _UnlockMe
        End Get
        Set(ByVal value As Boolean)
            _UnlockMe = value
        End Set
    End Property


    ''' <summary>
    ''' Results returned by the request methods: Leyendo, Escribiendo and Generico mean the frame
    ''' went out and the reply will come by event; Conectando means the socket is still connecting
    ''' and the call must be repeated; Ocupado, Err_Datos and Falla mean nothing was sent.
    ''' </summary>
    Public Enum e_Sts_Conexion
        Nada = 0
        Libre = 1
        Ocupado = 4
        Falla = 5
        Leyendo = 6
        Escribiendo = 7
        Err_Datos = 8
        LargoDatos = 9
        Generico = 10
        Conectando = 11
    End Enum

    ''' <summary>
    ''' Stage of the exchange, kept in GL.Sts.ComS: each request sets an Enviando value while it
    ''' builds and sends, then the matching Esperando value, on which ProcesarRx dispatches. The
    ''' values are distinct powers of two, but the code compares them one at a time.
    ''' </summary>
    Public Enum e_Sts_Comunicacion
        Libre = 0
        EnviandoInterr = 1
        EsperandoLectura = 2
        EnviandoEscrit = 4
        EsperandoRtdoEsc = 8
        EnviandoIdent = 16
        EsperanoIdent = 32
        EnviandoUsrCmd = 64
        EsperanoUsrCmd = 128
    End Enum

    Public Enum e_Medios
        Serie
        Ethernet
    End Enum

    ' Same values as ModBus1.AreasModBus, which receives them (x4 reads with function 3).
    Public Enum AreasModBus
        Indefinido = -1
        x0 = 0
        x1 = 1
        x3 = 2
        x4 = 3
        Wx0 = 5
        Wx4 = 6
    End Enum

    Public Property Tag() As Object
        Get
            Return _Tag
        End Get
        Set(ByVal value As Object)
            _Tag = value
        End Set
    End Property

    Public Property Tag2() As Object
        Get
            Return _Tag2
        End Get
        Set(ByVal value As Object)
            _Tag2 = value
        End Set
    End Property

    ''' <summary>
    ''' When True, tmrEspera_Elapsed returns at once, so a request stays open until a reply, Reset
    ''' or Abort ends it.
    ''' </summary>
    Public Property WhaitForEver As Boolean

    '=================================================================
    ' Cola de espera de escritura:
    '=================================================================

    Public Structure Modelo_WrQueue4x
        ''' <summary>
        ''' A queued write: a single value is held in Valor with Cant 1 and Valores left Nothing,
        ''' while several values are held in Valores with Cant set to their count.
        ''' </summary>
        Dim ID As Byte
        Dim Valor As Short
        Dim Valores() As Short
        Dim Direc As UShort
        Dim Cant As Short
    End Structure

    ''' <summary>
    ''' Filled by Wr4xAsync and drained by GetWrPend; the caller takes each entry and sends it
    ''' itself.
    ''' </summary>
    Friend MemWr4x As New Queue(Of Modelo_WrQueue4x)

    Friend GenericSend As New Queue(Of Byte())

    ''' <summary>
    ''' Removes and returns the oldest queued write and clears SockRec. Dequeue on an empty queue
    ''' throws InvalidOperationException, so check WrPend first.
    ''' </summary>
    Public Function GetWrPend() As Modelo_WrQueue4x
        Dim Rx As Modelo_WrQueue4x
        'Devuelve y quita la cola:

        Rx = MemWr4x.Dequeue
        SockRec.Clear()
        Return Rx
    End Function

    Public Sub Wr4xAsync(ByVal ID As Byte, ByVal Valor As Short, ByVal Direc As UShort)
        Dim Rx As Modelo_WrQueue4x
        Rx.ID = ID : Rx.Direc = Direc : Rx.Valor = Valor : Rx.Cant = 1
        MemWr4x.Enqueue(Rx)
    End Sub

    Public Sub Wr4xAsync(ByVal ID As Byte, ByVal Valores() As Short, ByVal Direc As UShort)
        Dim Rx As Modelo_WrQueue4x
        ' Valores is stored by reference, so changing the caller's array before the entry is taken
        ' changes the queued values; passing Nothing throws at Valores.Length.
        Rx.ID = ID : Rx.Direc = Direc : Rx.Valores = Valores : Rx.Cant = Valores.Length
        MemWr4x.Enqueue(Rx)
    End Sub

    Public Function Wr4xBytes(ByVal ID As Byte, ByVal Direc As UShort, ByVal Dato As Byte()) As e_Sts_Conexion
        ' Packs the bytes two at a time into 16-bit values and writes them through Escribir4x,
        ' which makes the busy check again.
        Dim j As Integer

        If _Ocupado Then
            _Sts_Conexion = e_Sts_Conexion.Ocupado
            Return e_Sts_Conexion.Ocupado
        End If

        If Direc < 0 Then
            _Sts_Conexion = e_Sts_Conexion.Err_Datos
            Return e_Sts_Conexion.Err_Datos
        End If

        Dim B(1) As Byte
        ' k is the last index of Dt: 5 bytes give (5 + 1) \ 2 - 1 = 2, so three values.
        Dim k As Integer = (Dato.Length + 1) \ 2 - 1 '0 to ...
        Dim Dt(k) As Short

        j = 0

        ' For 5 bytes the loop runs with k = 0, 2 and 4, and the last pass pairs Dato(4) with a 0
        ' byte. BitConverter reads Dato(k) first, so it becomes the low-order byte on
        ' little-endian machines.
        For k = 0 To Dato.Length - 1 Step 2 'Steps (convert bytes to shorts)
            B(0) = Dato(k)
            If k + 1 < Dato.Length Then B(1) = Dato(k + 1) Else B(1) = 0
            Dt(j) = BitConverter.ToInt16(B, 0)
            j += 1
        Next
        Return Escribir4x(ID, Direc, Dt)
    End Function

    Public Function SendGeneric(ByVal ID As Byte, ByVal CMD As Byte, ByVal B() As Byte) As e_Sts_Conexion

        ' Sends the user function code CMD with the payload B, built by MB.UsrCmd; the reply takes
        ' ProcesarRx's EsperanoUsrCmd branch, which raises RtaGeneric with the whole frame.
        Dim tEspera As Integer

        Dim KK As Integer

        If _Ocupado Then
            _Sts_Conexion = e_Sts_Conexion.Ocupado
            Return e_Sts_Conexion.Ocupado
        End If

        ' From here on, every return path has to clear _Ocupado, or the class stays busy until
        ' Reset.
        _Ocupado = True

        GL.Sts.EnviandoPaq = True
        GL.Sts.ComS = e_Sts_Comunicacion.EnviandoUsrCmd

        Tx = MB.UsrCmd(ID, CMD, B, _Protocolo)
        GL.Sts.UltimoTxParc = MB.UltimoTxParc

        If _Medios = e_Medios.Serie Then

            ' Only one medium is used at a time: a serial request closes the socket unless it is
            ' already closed or closing.
            If WS.State <> Winsock_Orcas.WinsockStates.Closed And Not WS.State = Winsock_Orcas.WinsockStates.Closing Then WS.Close()

            ' NuevaCfg forces a close so the settings below are applied when the port reopens; the
            ' flag is cleared even if that reopen then fails.
            If GL.Sts.NuevaCfg Then
                If COM.IsOpen Then
                    COM.BaseStream.Flush()
                    COM.Close()
                End If
                GL.Sts.NuevaCfg = False
            End If

            If Not COM.IsOpen Then

                ' A setting the port refuses (Mono's SerialPort refuses some) fails as the port's opening does.
                Try
                    COM.BaudRate = GL.COM.Baudios
                    COM.Parity = GL.COM.Paridad
                    COM.StopBits = GL.COM.StopBits
                    COM.DataBits = 8
                    COM.PortName = "COM" + GL.COM.Puerto.ToString
                    ' A threshold of 1 raises DataReceived as soon as any byte is buffered, which
                    ' the byte-gap timing depends on.
                    COM.ReceivedBytesThreshold = 1
                    COM.DiscardNull = False
                    COM.ReadBufferSize = 512

                    COM.WriteBufferSize = 256
                    COM.DtrEnable = True
                    ' -1 is SerialPort.InfiniteTimeout, so reads and writes never time out by
                    ' themselves; tmrEspera supplies the timeout.
                    COM.ReadTimeout = -1 '
                    COM.WriteTimeout = -1
                    COM.Open()

                Catch ex As Exception
                    'AGREGADO EL 15-0-2013
                    GL.Sts.EnviandoPaq = False
                    _Ocupado = False
                    GL.Sts.EsperandoRta = False
                    ' The port object is replaced so that the next request starts from a fresh
                    ' SerialPort instead of the one that failed to open.
                    Try
                        COM.Dispose()
                        COM = New SerialPort
                    Catch ex1 As Exception
                        Debug.Print(ex.Message)
                    End Try
                    _LastMsg = "Falla al abrir el puerto " & COM.PortName & ". " & ex.Message
                    _Sts_Conexion = e_Sts_Conexion.Falla
                    Return e_Sts_Conexion.Falla
                End Try

            End If
            Try

                ' A failed write raises ErrorComunication but does not end the request; the code
                ' below still starts tmrEspera and waits.
                COM.Write(Tx, 0, Tx.Length)

            Catch ex As Exception
                _LastMsg = "(X) Falla en 'SendGeneric' al enviar :" & ex.Message & ". Puerto: " & COM.PortName & "; Abierto: " & COM.IsOpen.ToString
                RaiseEvent ErrorComunication(0, Nothing)
            End Try

            ' Allows Tx.Length + 255 characters at 10 bit times each, in ms, plus AlargueTiempo.
            ' Example: an 8-byte frame at 9600 baud gives 263 × 10 × 1000 / 9600 = 273.96, stored
            ' as 274 ms.
            tEspera = (Tx.Length + 255) * 10 * 1000 / GL.COM.Baudios + _AlargueTiempo
        End If


        If _Medios = e_Medios.Ethernet Then

            If COM.IsOpen Then COM.Close()

            SockRec.Clear()

            ' A connect is attempted when the configuration changed or the socket is closed;
            ' otherwise a socket that is open or still connecting is reused.
            If GL.Sts.NuevaCfg Or WS.State = WinsockStates.Closed Then

                GL.Sts.NuevaCfg = False

                Try
                    WS.RemoteHost = _IP_Direccion
                    WS.RemotePort = _IP_Puerto

                    ' Connect does not wait. Unless the socket reports Connected at once, the call
                    ' returns Conectando with _Ocupado cleared and nothing sent, and the caller
                    ' repeats the request.
                    WS.Connect()
                    tmrConWS.Start()

                    If WS.State <> WinsockStates.Connected Then
                        _LastMsg = "...connecting " & WS.RemoteHost & ", port " & WS.RemotePort.ToString
                        GL.Sts.EnviandoPaq = False
                        GL.Sts.EsperandoRta = False
                        _Ocupado = False
                        _Sts_Conexion = e_Sts_Conexion.Conectando
                        Return e_Sts_Conexion.Conectando
                    End If

                Catch ex As Exception
                    'Hay veces que da error 10049 y cuando reintenta da ok
                    Debug.Print(ex.Message)
                End Try

            End If


            ' On a repeated call while still connecting: once tmrConWS has elapsed, 4 s after
            ' Connect, the answer is Falla, and before that it is Conectando; nothing is sent in
            ' either case.
            If WS.State = WinsockStates.Connecting Then
                _Ocupado = False

                If Not tmrConWS.Enabled Then
                    _LastMsg = "Time out " & WS.RemoteHost
                    GL.Sts.EnviandoPaq = False
                    GL.Sts.EsperandoRta = False
                    _Sts_Conexion = e_Sts_Conexion.Falla
                    Return e_Sts_Conexion.Falla
                Else
                    _Sts_Conexion = e_Sts_Conexion.Conectando
                    Return e_Sts_Conexion.Conectando
                End If

            End If

            ' _Measure starts again at 0, and tmrMeasure counts until the first data or the
            ' timeout stops it.
            _Measure = 0
            tmrMeasure.Start()

            ' The frame is sent only when connected; in any other state it is not sent, and
            ' tmrEspera ends the request as a timeout.
            If WS.State = Winsock_Orcas.WinsockStates.Connected Then
                tmrConWS.Stop()

                WS.Send(Tx)
            End If
            ' Example: an AlargueTiempo of 200 and an EsperaEthernet of 800 give a 1000 ms wait;
            ' when both are 0, tmrEspera keeps its previous Interval.
            tEspera = _AlargueTiempo + EsperaEthernet
        End If


        ' Counted as outstanding; ProcesarRx takes the count back when the reply is dispatched.
        ErRxCnt += 1

        GL.Sts.EsperandoRta = True
        GL.Sts.EnviandoPaq = False

        GL.Sts.ComS = e_Sts_Comunicacion.EsperanoUsrCmd

        'Activa el timer de espera
        If tEspera > 0 Then tmrEspera.Interval = tEspera
        tmrEspera.Start()
        _Sts_Conexion = e_Sts_Conexion.Generico
        Return e_Sts_Conexion.Generico
    End Function


    Public Function Wr4x(ByVal ID As Byte, ByVal Direc As UShort, ByVal Dato As Short) As e_Sts_Conexion

        ' Writes one holding register through MB.Wr4x with area Wx4. Unlike Leer and SendGeneric,
        ' it does not add to ErRxCnt, and on Ethernet it waits for the connection in a loop
        ' instead of returning Conectando.
        Dim j As Integer 'Entero
        Dim tEspera As Integer
        Dim KK As Integer

        If _Ocupado Then
            _Sts_Conexion = e_Sts_Conexion.Ocupado
            Return e_Sts_Conexion.Ocupado
        End If

        If Direc < 0 Then
            _Sts_Conexion = e_Sts_Conexion.Err_Datos
            Return e_Sts_Conexion.Err_Datos
        End If

        _Ocupado = True

        GL.Sts.EnviandoPaq = True
        GL.Sts.ComS = e_Sts_Comunicacion.EnviandoEscrit


        Tx = MB.Wr4x(ID, Direc, Dato, AreasModBus.Wx4, _Protocolo)
        GL.Sts.UltimoTxParc = MB.UltimoTxParc

        If _Medios = e_Medios.Serie Then

            If WS.State <> Winsock_Orcas.WinsockStates.Closed And Not WS.State = Winsock_Orcas.WinsockStates.Closing Then WS.Close()

            If GL.Sts.NuevaCfg Then
                If COM.IsOpen Then COM.Close()
                GL.Sts.NuevaCfg = False
            End If

            If Not COM.IsOpen Then

                ' A setting the port refuses (Mono's SerialPort refuses some) fails as the port's opening does.
                Try
                    COM.BaudRate = GL.COM.Baudios
                    COM.Parity = GL.COM.Paridad
                    COM.StopBits = GL.COM.StopBits
                    COM.DataBits = 8
                    COM.PortName = "COM" + GL.COM.Puerto.ToString
                    COM.ReceivedBytesThreshold = 1
                    COM.DiscardNull = False
                    COM.ReadBufferSize = 512
                    COM.WriteBufferSize = 256
                    COM.DtrEnable = True
                    COM.Open()
                Catch ex As Exception

                    GL.Sts.EnviandoPaq = False
                    GL.Sts.EsperandoRta = False

                    _Ocupado = False

                    _Sts_Conexion = e_Sts_Conexion.Falla
                    Return e_Sts_Conexion.Falla
                End Try

            End If

            Try
                COM.Write(Tx, 0, Tx.Length)
            Catch ex As Exception
                ' Raised with Tx as the array, while the read path passes Nothing.
                RaiseEvent ErrorComunication(0, Tx)
            End Try


            tEspera = (Tx.Length + 255) * 10 * 1000 / GL.COM.Baudios + _AlargueTiempo
        End If

        If _Medios = e_Medios.Ethernet Then

            If COM.IsOpen Then COM.Close()

            SockRec.Clear()

            If GL.Sts.NuevaCfg Or WS.State = WinsockStates.Closed Then

                GL.Sts.NuevaCfg = False
                WS.RemoteHost = _IP_Direccion
                WS.RemotePort = _IP_Puerto
                ' Loops on the calling thread until the socket reports Connected or
                ' tmrConWS_Elapsed clears Enabled after 4 s, and returns Falla in the second case.
                WS.Connect()
                tmrConWS.Start()
                Do While WS.State <> WinsockStates.Connected
                    If Not tmrConWS.Enabled Then
                        _LastMsg = "Time out " & _IP_Direccion
                        GL.Sts.EnviandoPaq = False
                        GL.Sts.EsperandoRta = False
                        _Ocupado = False
                        _Sts_Conexion = e_Sts_Conexion.Falla
                        Return e_Sts_Conexion.Falla
                    End If
                Loop
                ' Connected in time, so the deadline is switched off.
                tmrConWS.Enabled = False
            End If


            WS.Send(Tx)

            ' Only AlargueTiempo is used; when it is 0, the previous tmrEspera interval applies.
            tEspera = _AlargueTiempo

        End If

        GL.Sts.EsperandoRta = True
        GL.Sts.EnviandoPaq = False

        ' ProcesarRx treats EsperandoRtdoEsc replies as writes: it first tries to match the whole
        ' reply against Tx and raises WriteSuccess when the checks pass.
        GL.Sts.ComS = e_Sts_Comunicacion.EsperandoRtdoEsc
        If tEspera > 0 Then tmrEspera.Interval = tEspera
        tmrEspera.Start()
        _Sts_Conexion = e_Sts_Conexion.Escribiendo
        Return e_Sts_Conexion.Escribiendo

    End Function

    'Wr modbus:
    Public Function Wr4x(ByVal ID As Byte, ByVal Direc As UShort, ByVal Datos() As Short) As e_Sts_Conexion

        ' Same sequence as the single-value Wr4x, with all of Datos passed to MB.Wr4x in one
        ' frame.
        Dim j As Integer 'Entero
        Dim tEspera As Integer
        Dim KK As Integer

        If _Ocupado Then
            _Sts_Conexion = e_Sts_Conexion.Ocupado
            Return e_Sts_Conexion.Ocupado
        End If

        If Direc < 0 Then
            _Sts_Conexion = e_Sts_Conexion.Err_Datos
            Return e_Sts_Conexion.Err_Datos
        End If

        _Ocupado = True

        GL.Sts.EnviandoPaq = True
        GL.Sts.ComS = e_Sts_Comunicacion.EnviandoEscrit

        Tx = MB.Wr4x(ID, Direc, Datos, AreasModBus.Wx4, _Protocolo)
        GL.Sts.UltimoTxParc = MB.UltimoTxParc

        If _Medios = e_Medios.Serie Then

            If WS.State <> Winsock_Orcas.WinsockStates.Closed And Not WS.State = Winsock_Orcas.WinsockStates.Closing Then WS.Close()

            If GL.Sts.NuevaCfg Then
                If COM.IsOpen Then COM.Close()
                GL.Sts.NuevaCfg = False
            End If


            If Not COM.IsOpen Then

                ' A setting the port refuses (Mono's SerialPort refuses some) fails as the port's opening does.
                Try
                    COM.BaudRate = GL.COM.Baudios
                    COM.Parity = GL.COM.Paridad
                    COM.StopBits = GL.COM.StopBits
                    COM.DataBits = 8
                    COM.PortName = "COM" + GL.COM.Puerto.ToString
                    COM.ReceivedBytesThreshold = 1
                    COM.DiscardNull = False
                    COM.ReadBufferSize = 512
                    COM.WriteBufferSize = 256
                    COM.DtrEnable = True
                    COM.Open()
                Catch ex As Exception

                    GL.Sts.EnviandoPaq = False
                    GL.Sts.EsperandoRta = False

                    _Ocupado = False

                    _Sts_Conexion = e_Sts_Conexion.Falla
                    Return e_Sts_Conexion.Falla
                End Try

            End If

            Try
                COM.Write(Tx, 0, Tx.Length)
            Catch ex As Exception
                RaiseEvent ErrorComunication(0, Tx)
            End Try

            tEspera = (Tx.Length + 255) * 10 * 1000 / GL.COM.Baudios + _AlargueTiempo

        End If

        If _Medios = e_Medios.Ethernet Then

            If COM.IsOpen Then COM.Close()

            SockRec.Clear()

            If GL.Sts.NuevaCfg Or WS.State = WinsockStates.Closed Then

                GL.Sts.NuevaCfg = False
                WS.RemoteHost = _IP_Direccion
                WS.RemotePort = _IP_Puerto
                WS.Connect()
                tmrConWS.Start()

                Do While WS.State <> WinsockStates.Connected
                    If Not tmrConWS.Enabled Then
                        _LastMsg = "Time out " & _IP_Direccion
                        GL.Sts.EnviandoPaq = False
                        GL.Sts.EsperandoRta = False
                        _Ocupado = False
                        _Sts_Conexion = e_Sts_Conexion.Falla
                        Return e_Sts_Conexion.Falla
                    End If
                Loop
                tmrConWS.Enabled = False

            End If

            WS.Send(Tx)
            tEspera = _AlargueTiempo

        End If

        GL.Sts.EsperandoRta = True
        GL.Sts.EnviandoPaq = False

        GL.Sts.ComS = e_Sts_Comunicacion.EsperandoRtdoEsc
        If tEspera > 0 Then tmrEspera.Interval = tEspera
        tmrEspera.Start()
        _Sts_Conexion = e_Sts_Conexion.Escribiendo
        Return e_Sts_Conexion.Escribiendo

    End Function


    Public Function Escribir4x(ByVal ID As Byte, ByVal Direc As UShort, ByVal Datos() As Short) As e_Sts_Conexion

        ' Writes Datos through MB.PackWr with area x4 and is the path Wr4xBytes uses. It returns
        ' its result without storing it in _Sts_Conexion, counts the request in ErRxCnt, and
        ' leaves SockRec as it is before an Ethernet send.
        Dim j As Integer 'Entero
        Dim tEspera As Integer
        Dim KK As Integer

        If _Ocupado Then Return e_Sts_Conexion.Ocupado

        If Direc < 0 Then Return e_Sts_Conexion.Err_Datos

        _Ocupado = True

        GL.Sts.EnviandoPaq = True
        GL.Sts.ComS = e_Sts_Comunicacion.EnviandoEscrit

        Tx = MB.PackWr(ID, Direc, Datos, clsModBusRTUEth.ModBus1.AreasModBus.x4, _Protocolo)
        GL.Sts.UltimoTxParc = MB.UltimoTxParc

        If _Medios = e_Medios.Serie Then

            If WS.State <> Winsock_Orcas.WinsockStates.Closed And Not WS.State = Winsock_Orcas.WinsockStates.Closing Then WS.Close()

            If GL.Sts.NuevaCfg Then
                If COM.IsOpen Then COM.Close()
                GL.Sts.NuevaCfg = False
            End If

            If Not COM.IsOpen Then

                ' A setting the port refuses (Mono's SerialPort refuses some) fails as the port's opening does.
                Try
                    COM.BaudRate = GL.COM.Baudios
                    COM.Parity = GL.COM.Paridad
                    COM.StopBits = GL.COM.StopBits
                    COM.DataBits = 8
                    COM.PortName = "COM" + GL.COM.Puerto.ToString
                    COM.ReceivedBytesThreshold = 1
                    COM.DiscardNull = False
                    COM.ReadBufferSize = 512
                    COM.WriteBufferSize = 256
                    COM.DtrEnable = True
                    COM.Open()
                Catch ex As Exception
                    GL.Sts.EnviandoPaq = False
                    GL.Sts.EsperandoRta = False
                    _Ocupado = False
                    Return e_Sts_Conexion.Falla
                End Try

            End If

            Try
                COM.Write(Tx, 0, Tx.Length)
            Catch ex As Exception
                RaiseEvent ErrorComunication(0, Tx)
            End Try

            tEspera = (Tx.Length + 255) * 10 * 1000 / GL.COM.Baudios + _AlargueTiempo

        End If


        If _Medios = e_Medios.Ethernet Then

            If COM.IsOpen Then COM.Close()
            If GL.Sts.NuevaCfg Or WS.State = WinsockStates.Closed Then

                GL.Sts.NuevaCfg = False

                WS.RemoteHost = _IP_Direccion
                WS.RemotePort = _IP_Puerto
                WS.Connect()
                tmrConWS.Start()

                Do While WS.State <> WinsockStates.Connected
                    If Not tmrConWS.Enabled Then
                        _LastMsg = "Time out " & _IP_Direccion
                        GL.Sts.EnviandoPaq = False
                        GL.Sts.EsperandoRta = False
                        _Ocupado = False
                        Return e_Sts_Conexion.Falla
                    End If
                Loop
                tmrConWS.Enabled = False

            End If

            ' Sent without checking the Connected state; only the connect loop above ensures it,
            ' and only when a connect was needed.
            WS.Send(Tx)

            tEspera = _AlargueTiempo

        End If

        ErRxCnt += 1

        GL.Sts.EsperandoRta = True
        GL.Sts.EnviandoPaq = False

        GL.Sts.ComS = e_Sts_Comunicacion.EsperandoRtdoEsc
        If tEspera > 0 Then tmrEspera.Interval = tEspera
        tmrEspera.Start()
        Return e_Sts_Conexion.Escribiendo

    End Function


    '******************************************************************************************
    'Escritura de un bit de un registro 4x por máscara (AND / OR)
    '******************************************************************************************
    Public Function Wr4xBit(ByVal ID As Byte, ByVal Direc As UShort, ByVal nBit As UShort, ByVal bVal As Boolean) As e_Sts_Conexion

        ' Sets or clears one bit of a holding register with a mask write: MB.PackWr receives an
        ' AND mask and an OR mask as two values under area WrMsk.
        Dim j As Integer 'Entero
        Dim tEspera As Integer
        Dim KK As Integer

        If _Ocupado Then Return e_Sts_Conexion.Ocupado

        If Direc < 0 Then Return e_Sts_Conexion.Err_Datos

        _Ocupado = True

        GL.Sts.EnviandoPaq = True
        GL.Sts.ComS = e_Sts_Comunicacion.EnviandoEscrit

        Dim B() As Short = {0, 0}
        ' Example with nBit 3: 2 ^ 3 = 8, so the AND mask is Not 8 = &HFFF7, and the OR mask is 8
        ' when bVal is True or 0 when it is False. An nBit of 16 or more gives a value a UShort
        ' cannot hold, and the conversion throws OverflowException.
        Dim uCero, unUno As UShort

        'Indico qué bits quito:
        uCero = 2 ^ nBit
        uCero = Not uCero 'Bits que quito
        unUno = 0 'Bits que pongo
        If bVal Then unUno = 2 ^ nBit

        ' The UShort masks are carried bit for bit into Short through their bytes, so &HFFF7
        ' becomes -9 without an overflow.
        B(0) = BitConverter.ToInt16(BitConverter.GetBytes(uCero), 0)
        B(1) = BitConverter.ToInt16(BitConverter.GetBytes(unUno), 0)

        Tx = MB.PackWr(ID, Direc, B, clsModBusRTUEth.ModBus1.AreasModBus.WrMsk, _Protocolo)
        GL.Sts.UltimoTxParc = MB.UltimoTxParc

        If _Medios = e_Medios.Serie Then

            If WS.State <> Winsock_Orcas.WinsockStates.Closed And Not WS.State = Winsock_Orcas.WinsockStates.Closing Then WS.Close()

            If GL.Sts.NuevaCfg Then
                If COM.IsOpen Then COM.Close()
                GL.Sts.NuevaCfg = False
            End If

            If Not COM.IsOpen Then

                ' A setting the port refuses (Mono's SerialPort refuses some) fails as the port's opening does.
                Try
                    COM.BaudRate = GL.COM.Baudios
                    COM.Parity = GL.COM.Paridad
                    COM.StopBits = GL.COM.StopBits
                    COM.DataBits = 8
                    COM.PortName = "COM" + GL.COM.Puerto.ToString
                    COM.ReceivedBytesThreshold = 1
                    COM.DiscardNull = False
                    COM.ReadBufferSize = 512
                    COM.WriteBufferSize = 256
                    COM.DtrEnable = True
                    COM.Open()
                Catch ex As Exception
                    GL.Sts.EnviandoPaq = False
                    GL.Sts.EsperandoRta = False
                    _Ocupado = False
                    Return e_Sts_Conexion.Falla
                End Try

            End If

            Try
                COM.Write(Tx, 0, Tx.Length)
            Catch ex As Exception
                RaiseEvent ErrorComunication(0, Tx)
            End Try

            tEspera = (Tx.Length + 255) * 10 * 1000 / GL.COM.Baudios + _AlargueTiempo

        End If


        If _Medios = e_Medios.Ethernet Then

            If COM.IsOpen Then COM.Close()

            SockRec.Clear()

            If GL.Sts.NuevaCfg Or WS.State = WinsockStates.Closed Then

                GL.Sts.NuevaCfg = False

                WS.RemoteHost = _IP_Direccion
                WS.RemotePort = _IP_Puerto
                WS.Connect()
                tmrConWS.Start()

                Do While WS.State <> WinsockStates.Connected
                    If Not tmrConWS.Enabled Then
                        _LastMsg = "Time out " & _IP_Direccion
                        GL.Sts.EnviandoPaq = False
                        GL.Sts.EsperandoRta = False
                        _Ocupado = False
                        Return e_Sts_Conexion.Falla
                    End If
                Loop
                tmrConWS.Enabled = False

            End If


            WS.Send(Tx)

            tEspera = _AlargueTiempo

        End If

        ErRxCnt += 1

        GL.Sts.EsperandoRta = True
        GL.Sts.EnviandoPaq = False

        GL.Sts.ComS = e_Sts_Comunicacion.EsperandoRtdoEsc
        If tEspera > 0 Then tmrEspera.Interval = tEspera
        tmrEspera.Start()
        Return e_Sts_Conexion.Escribiendo
    End Function


    ''' <summary>
    ''' Default property. Get returns the value of the oldest queued 0x write without removing it,
    ''' whatever Direccion is; Set ignores a Direccion outside 0 to 255, otherwise queues the pair
    ''' and sets EnvioPendiente.
    ''' </summary>
    Default Public Property Wr0x(ByVal Direccion As Integer) As Byte
        Get
            Return MemWr0x.Peek.Valor
        End Get
        Set(ByVal value As Byte)

            If Direccion < 0 Or Direccion > 255 Then Exit Property

            ' A Count above 255 means that 256 or more entries are already queued, so the new
            ' value is dropped.
            If MemWr0x.Count > 255 Then
                Exit Property
            End If
            Dim x As Modelo_WrQueue0x
            'Cambiado para que trabaje ByDirección:
            x.Direc = Direccion : x.Valor = value
            MemWr0x.Enqueue(x)
            GL.Sts.EnvioPendiente = True
        End Set
    End Property

    Public Function Leer(ByVal ID As Byte, ByVal Direc As UShort, ByVal Cant As UShort, ByVal Areas As AreasModBus) As e_Sts_Conexion

        ' Reads Cant items from area Areas, starting at Direc. On serial it reopens the port if
        ' needed, writes, and waits a time based on the frame length; on Ethernet it connects on
        ' demand, returning Conectando until the socket is connected, then sends and waits
        ' AlargueTiempo + EsperaEthernet.
        Dim j As Integer 'Entero
        Dim tEspera As Integer
        Dim KK As Integer

        If _Ocupado Then
            _Sts_Conexion = e_Sts_Conexion.Ocupado
            Return e_Sts_Conexion.Ocupado
        End If

        ' A Cant above 125 is refused for every area before anything is sent.
        If Direc < 0 Or Cant > 125 Then
            _Sts_Conexion = e_Sts_Conexion.Err_Datos
            Return e_Sts_Conexion.Err_Datos
        End If

        _Ocupado = True

        GL.Sts.EnviandoPaq = True
        GL.Sts.ComS = e_Sts_Comunicacion.EnviandoInterr

        Tx = MB.PackRd(ID, Direc, Cant, Areas, _Protocolo)

        GL.Sts.UltimoTxParc = MB.UltimoTxParc

        If _Medios = e_Medios.Serie Then

            If WS.State <> Winsock_Orcas.WinsockStates.Closed And Not WS.State = Winsock_Orcas.WinsockStates.Closing Then WS.Close()

            If GL.Sts.NuevaCfg Then
                If COM.IsOpen Then
                    ' Flushed before Close so any pending output is pushed out before the settings
                    ' change.
                    COM.BaseStream.Flush()

                    COM.Close()
                End If

                GL.Sts.NuevaCfg = False
            End If

            If Not COM.IsOpen Then

                ' A setting the port refuses (Mono's SerialPort refuses some) fails as the port's opening does.
                Try
                    COM.BaudRate = GL.COM.Baudios
                    COM.Parity = GL.COM.Paridad
                    COM.StopBits = GL.COM.StopBits
                    COM.DataBits = 8
                    COM.PortName = "COM" + GL.COM.Puerto.ToString
                    COM.ReceivedBytesThreshold = 1
                    COM.DiscardNull = False
                    COM.ReadBufferSize = 512
                    COM.WriteBufferSize = 256
                    COM.DtrEnable = True
                    COM.ReadTimeout = -1
                    COM.WriteTimeout = -1
                    COM.Open()
                Catch ex As Exception
                    GL.Sts.EnviandoPaq = False
                    GL.Sts.EsperandoRta = False
                    Try
                        COM.Dispose()
                        COM = New SerialPort
                    Catch ex1 As Exception
                        Debug.Print(ex.Message)
                    End Try
                    _LastMsg = "Falla al abrir el puerto " & COM.PortName & ". " & ex.Message

                    _Ocupado = False
                    _Sts_Conexion = e_Sts_Conexion.Falla
                    Return e_Sts_Conexion.Falla
                End Try

            End If

            Try
                COM.Write(Tx, 0, Tx.Length)
            Catch ex As Exception

                ' The message records the port name and whether it is open, and the request still
                ' waits for its timeout.
                _LastMsg = "(X) Falla en 'Leer' al enviar :" & ex.Message & ". Puerto: " & COM.PortName & "; Abierto: " & COM.IsOpen.ToString

                RaiseEvent ErrorComunication(0, Nothing)
            End Try

            tEspera = (Tx.Length + 255) * 10 * 1000 / GL.COM.Baudios + _AlargueTiempo

        End If

        If _Medios = e_Medios.Ethernet Then

            If COM.IsOpen Then COM.Close()

            SockRec.Clear()

            If GL.Sts.NuevaCfg Or WS.State = WinsockStates.Closed Then

                GL.Sts.NuevaCfg = False

                Try

                    WS.RemoteHost = _IP_Direccion
                    WS.RemotePort = _IP_Puerto

                    WS.Connect()
                    tmrConWS.Start()

                    If WS.State <> WinsockStates.Connected Then
                        _LastMsg = "...connecting " & WS.RemoteHost & " : " & WS.RemotePort.ToString
                        GL.Sts.EnviandoPaq = False
                        GL.Sts.EsperandoRta = False
                        _Ocupado = False
                        _Sts_Conexion = e_Sts_Conexion.Conectando
                        Return e_Sts_Conexion.Conectando
                    End If
                Catch ex As Exception
                    Debug.Print(ex.Message)
                End Try

            End If


            If WS.State = WinsockStates.Connecting Then
                _Ocupado = False

                If Not tmrConWS.Enabled Then
                    _LastMsg = "Time out " & _IP_Direccion
                    GL.Sts.EnviandoPaq = False
                    GL.Sts.EsperandoRta = False
                    _Sts_Conexion = e_Sts_Conexion.Falla
                    Return e_Sts_Conexion.Falla
                Else
                    _Sts_Conexion = e_Sts_Conexion.Conectando
                    Return e_Sts_Conexion.Conectando
                End If

            End If

            _Measure = 0
            tmrMeasure.Start()

            If WS.State = Winsock_Orcas.WinsockStates.Connected Then WS.Send(Tx)

            ' Same wait as SendGeneric: AlargueTiempo + EsperaEthernet, with the previous Interval
            ' kept when the sum is 0.
            tEspera = _AlargueTiempo + EsperaEthernet
        End If

        ErRxCnt += 1

        GL.Sts.EsperandoRta = True
        GL.Sts.EnviandoPaq = False

        GL.Sts.ComS = e_Sts_Comunicacion.EsperandoLectura

        'Activa el timer de espera
        If tEspera > 0 Then tmrEspera.Interval = tEspera
        tmrEspera.Start()

        _Sts_Conexion = e_Sts_Conexion.Leyendo
        Return e_Sts_Conexion.Leyendo

    End Function


    '******************************************************************************************
    'Pedido de identificación del dispositivo
    '******************************************************************************************
    Public Function DeviceIdentification(ByVal ID As Byte, ByVal SubId As UShort) As e_Sts_Conexion
        ' Asks for identification object SubId (PackRd with Cant 0 and area DeviceIdent);
        ' ProcesarRx decodes the reply in its EsperanoIdent branch and reports it through
        ' Identific.
        Dim j As Integer 'Entero
        Dim tEspera As Integer
        Dim KK As Integer

        If _Ocupado Then
            _Sts_Conexion = e_Sts_Conexion.Ocupado
            Return e_Sts_Conexion.Ocupado
        End If

        'Reiniciar toda la comunicación...
        _Ocupado = True

        GL.Sts.EnviandoPaq = True
        GL.Sts.ComS = e_Sts_Comunicacion.EnviandoIdent

        ' NuevaCfg stays set: the serial or the Ethernet branch below reopens its port or socket.
        If GL.Sts.NuevaCfg Then
            Try
                If COM.IsOpen Then COM.Close()
            Catch ex As Exception

            End Try
        End If

        Tx = MB.PackRd(ID, SubId, 0, clsModBusRTUEth.ModBus1.AreasModBus.DeviceIdent, _Protocolo)

        GL.Sts.UltimoTxParc = MB.UltimoTxParc

        If _Medios = e_Medios.Serie Then
            'Me adapto a lo que tiene disponible winsock:  WS.State ...
            If WS.State <> Winsock_Orcas.WinsockStates.Closed And Not WS.State = Winsock_Orcas.WinsockStates.Closing Then WS.Close()

            If GL.Sts.NuevaCfg Then
                If COM.IsOpen Then COM.Close()
                GL.Sts.NuevaCfg = False
            End If

            If Not COM.IsOpen Then

                ' A setting the port refuses (Mono's SerialPort refuses some) fails as the port's opening does.
                Try
                    COM.BaudRate = GL.COM.Baudios
                    COM.Parity = GL.COM.Paridad
                    COM.StopBits = GL.COM.StopBits
                    COM.DataBits = 8
                    COM.PortName = "COM" + GL.COM.Puerto.ToString
                    COM.ReceivedBytesThreshold = 1
                    COM.DiscardNull = False
                    COM.ReadBufferSize = 512
                    COM.WriteBufferSize = 256
                    COM.DtrEnable = True
                    COM.ReadTimeout = -1
                    COM.WriteTimeout = -1
                    COM.Open()
                Catch ex As Exception
                    GL.Sts.EnviandoPaq = False
                    GL.Sts.EsperandoRta = False
                    _Ocupado = False
                    _Sts_Conexion = e_Sts_Conexion.Falla
                    Return e_Sts_Conexion.Falla
                End Try

            End If

            Try
                COM.Write(Tx, 0, Tx.Length)
            Catch ex As Exception
                RaiseEvent ErrorComunication(0, Nothing)
            End Try

            tEspera = (Tx.Length + 255) * 10 * 1000 / GL.COM.Baudios + _AlargueTiempo

        End If

        If _Medios = e_Medios.Ethernet Then

            If COM.IsOpen Then COM.Close()
            If GL.Sts.NuevaCfg Or WS.State = WinsockStates.Closed Then

                GL.Sts.NuevaCfg = False
                'Puede devolver 10049:
                '"The requested address is not valid in its context"

                Try
                    WS.RemoteHost = _IP_Direccion
                    WS.RemotePort = _IP_Puerto
                    WS.Connect()
                    tmrConWS.Start()

                    If WS.State <> WinsockStates.Connected Then
                        _LastMsg = "...connecting " & WS.RemoteHost & " : " & WS.RemotePort.ToString
                        GL.Sts.EnviandoPaq = False
                        GL.Sts.EsperandoRta = False
                        _Ocupado = False
                        _Sts_Conexion = e_Sts_Conexion.Conectando
                        Return e_Sts_Conexion.Conectando
                    End If
                Catch ex As Exception

                End Try

            End If

            If WS.State = WinsockStates.Connecting Then
                _Ocupado = False

                If Not tmrConWS.Enabled Then
                    _LastMsg = "Time out " & WS.RemoteHost
                    GL.Sts.EnviandoPaq = False
                    GL.Sts.EsperandoRta = False
                    _Sts_Conexion = e_Sts_Conexion.Falla
                    Return e_Sts_Conexion.Falla
                Else
                    _Sts_Conexion = e_Sts_Conexion.Conectando
                    Return e_Sts_Conexion.Conectando
                End If

            End If

            ' Once the Connecting case has been ruled out, the frame is sent with no check of the
            ' Connected state.
            WS.Send(Tx)

            tEspera = _AlargueTiempo
        End If

        ErRxCnt += 1

        GL.Sts.EsperandoRta = True
        GL.Sts.EnviandoPaq = False

        GL.Sts.ComS = e_Sts_Comunicacion.EsperanoIdent

        'Activa el timer de espera
        If tEspera > 0 Then tmrEspera.Interval = tEspera
        tmrEspera.Start()

        _Sts_Conexion = e_Sts_Conexion.Leyendo
        Return e_Sts_Conexion.Leyendo

    End Function

    ' Pag 36:
    'Identificador de flujo: Bytes 10 11
    '   X00: Vendor Name
    '   X01: Product Code
    '   X02: Major Minos Revision

    '   X80-XFF: Specific


    Public Function TestCom(Optional ByVal MsgBox As Boolean = False) As String

        ' Checks the configured port by opening and closing it; a port this object already has
        ' open is reported as in use without that check. The MsgBox parameter hides VB's MsgBox
        ' function inside this method and decides whether the result is shown.
        Dim Msg As String
        Dim Icono As MessageBoxIcon

        If COM.IsOpen Then

            Msg = "El puerto está en uso"
            Icono = MessageBoxIcon.Hand

        Else

            ' Only the name is set here; the baud rate and the other settings are whatever COM
            ' already holds.
            COM.PortName = "COM" + GL.COM.Puerto.ToString

            Try
                COM.ReadTimeout = -1
                COM.WriteTimeout = -1

                COM.Open()

                COM.Close()

                Msg = "Puerto disponible"
                Icono = MessageBoxIcon.Asterisk

            Catch ex As Exception
                Msg = "No se puede usar el puerto " & COM.PortName.ToString
                Icono = MessageBoxIcon.Hand
            End Try

        End If
        If MsgBox Then MessageBox.Show(Msg, "Puerto", MessageBoxButtons.OK, Icono)

        Return Msg

    End Function

    '-----------------------------------------
    'Semáforo para evitar colisión y liberar
    'el puerto si hay error:
    '-----------------------------------------
    Public Sub UnlockMe_iniciar(ByVal bt_ms As Integer)

        ' The flag is cleared first, so it reads True only after bt_ms have passed;
        ' System.Timers.Timer rejects an interval of 0 or less with ArgumentException.
        _UnlockMe = False

        tmrUnlock.Interval = bt_ms

        tmrUnlock.Start()

    End Sub

    '=================================================================
    '  Resets:
    '=================================================================
    Public Sub ReleaseCOM()

        ' The full shutdown: it stops the watchdog as well, then stops the timers, clears the
        ' flags and closes the port and the socket as Reset does.
        tmrAlive.Stop() ' no va más

        tmrByte.Stop()
        tmrEspera.Stop()


        GL.Sts.ComS = e_Sts_Comunicacion.Libre
        GL.Sts.EnviandoPaq = False
        GL.Sts.EsperandoRta = False
        GL.Sts.EnvioPendiente = False

        tmrUnlock.Stop()
        _UnlockMe = False ' 06-06-2013

        If COM.IsOpen Then
            COM.BaseStream.Flush()
            COM.Close()
        End If
        ' BaseStream throws once the port is closed, as it is after the Close above, and that
        ' exception is ignored.
        Try
            COM.BaseStream.Close()

        Catch ex As Exception

        End Try

        If WS.State <> WinsockStates.Closed Then WS.Close()
        _Ocupado = False ' AGREGADO EL 16-05-2013

    End Sub

    Public Sub CloseCOM()

        'Es lo mismo que ReleaseCOM()

        tmrAlive.Stop()

        ' Equivalent to ReleaseCOM: the watchdog is turned off, then Reset runs.
        Reset()

    End Sub

    'Libera el puerto rápidamente (Limpiando el ComBits.Buffer)
    'Hay que esperar un tiempo!!!!
    Public Sub Reset()

        ' Both receive timers are stopped first, so neither can parse or time out while the port
        ' and the socket are being closed.
        tmrByte.Stop()

        tmrEspera.Stop()

        GL.Sts.ComS = e_Sts_Comunicacion.Libre 'AGREGADO EL 14-03-2013

        GL.Sts.EnviandoPaq = False
        GL.Sts.EsperandoRta = False
        GL.Sts.EnvioPendiente = False

        tmrUnlock.Stop()
        _UnlockMe = False ' 06-06-2013

        If COM.IsOpen Then
            COM.BaseStream.Flush()

            COM.Close()
        End If
        Try
            COM.BaseStream.Close()

        Catch ex As Exception

        End Try

        If WS.State <> WinsockStates.Closed Then WS.Close()
        _Ocupado = False ' AGREGADO EL 16-05-2013

    End Sub

    ''' <summary>
    ''' Stop followed by Start resets the 2 s count, so the next WatchDog comes 2 s from now.
    ''' </summary>
    Public Sub WatchDog_ReStart()
        tmrAlive.Stop()
        tmrAlive.Start()
    End Sub

    '*******************************************************
    '*******************************************************
    'LIMPIA EL BUFER, PEGA UN CORTE Y DA LUGAR A Q SE LIMPIE LO NUEVO
    '*******************************************************
    '*******************************************************
    Public Sub Abort()

        ' Unlike Reset, it keeps the serial port and the socket open: it empties the driver
        ' buffers and the Rx index and flushes, so the next request can go out at once.
        tmrByte.Stop()

        tmrEspera.Stop()

        GL.Sts.ComS = e_Sts_Comunicacion.Libre

        GL.Sts.EnviandoPaq = False
        GL.Sts.EsperandoRta = False
        GL.Sts.EnvioPendiente = False

        tmrUnlock.Stop()
        _UnlockMe = False

        If COM.IsOpen Then
            COM.DiscardInBuffer()
            pRx = 0 'Te aseguras de que tu buffer de datos, que es lo que trabajas, quede vacio.
            COM.DiscardOutBuffer()
        End If
        Try
            COM.BaseStream.Flush()

        Catch ex As Exception

        End Try

        ' The socket's stream is flushed in any state other than Closed.
        If WS.State <> WinsockStates.Closed Then

            WS.NetworkStream.Flush()

        End If

        _Ocupado = False

    End Sub

    Public Function IsInUse() As Boolean

        ' Returns True at the first sign of activity: an open serial port or a socket that is not
        ' fully closed counts as in use even when no request is pending.
        If COM.IsOpen Then Return True
        If WS.State <> WinsockStates.Closed Then Return True

        If _Ocupado Or _UnlockMe Then Return True
        If GL.Sts.ComS <> e_Sts_Comunicacion.Libre Then Return True
        If GL.Sts.EnviandoPaq Or GL.Sts.EsperandoRta Or GL.Sts.EnvioPendiente Then Return True

        Return False


    End Function


    '=================================================================
    'Predictor de bytes (toda la trama)
    '=================================================================
    Private Function Prediccion4x(ByVal nPoints As Byte) As Byte
        ' Registers take 2 bytes each, so 10 points give 20; 128 or more points give 256 or more,
        ' which does not fit the Byte result and throws OverflowException.
        Return nPoints * 2

    End Function


    Private Function Prediccion0x(ByVal nPoints As Byte) As Byte
        Dim Parc As Byte
        ' Coils pack 8 to a byte, rounded up: 10 gives 10 \ 8 = 1, and 8 < 10 adds one for 2; 16
        ' gives exactly 2.
        Parc = nPoints \ 8
        If Parc * 8 < nPoints Then Return Parc + 1 Else Return Parc

    End Function
    '=================================================================

    Private Sub ProcesarRx(Optional ByVal BF() As Byte = Nothing)

        ' Per-instance guard against reentry: the serial event thread, the timers and
        ' tmrEspera_Elapsed can all reach this method, and a call made while another is inside
        ' returns at once. The Finally block clears it on every exit, including Exit Sub and
        ' exceptions.
        Static Enmarcha As Boolean

        Dim Buff() As Byte

        If Enmarcha Then Exit Sub
        Enmarcha = True
        Try

        Dim Ind, largo As Integer

        ' No request pending: the data was not asked for, so it is dropped from the serial side
        ' (SockRec is left as it is) and nothing is dispatched.
        If Not GL.Sts.EnviandoPaq And Not GL.Sts.EsperandoRta Then

            If _Medios = e_Medios.Serie Then

                If COM.IsOpen Then
                    COM.DiscardInBuffer()
                    pRx = 0
                End If
            Else

                If WS.State = WinsockStates.Connected Then

                    Buff = SockRec.ToArray

                    Try
                    Catch ex As Exception
                        Debug.Print("0 bytes")
                    End Try

                End If

            End If

            If GL.Sts.EsperandoRta Then RaiseEvent WriteSuccess(AreasModBus.Indefinido)
            'Lo hace el que llamó. RESETEO TODO

            GL.Sts.EsperandoRta = False
            GL.Sts.EnviandoPaq = False


            Enmarcha = False
            _Ocupado = False

            Exit Sub

        End If

        ' Cleared before the checks below, so a second call for the same request, from
        ' tmrEspera_Elapsed for example, takes the no-request branch above.
        GL.Sts.EsperandoRta = False

        If _Medios = e_Medios.Serie Then

            ' With the port closed or the socket not connected there is nothing to parse, so the
            ' class is freed without any event.
            If Not COM.IsOpen Then

                Enmarcha = False
                GL.Sts.EsperandoRta = False
                GL.Sts.EnviandoPaq = False
                GL.Sts.ComS = e_Sts_Comunicacion.Libre

                _Ocupado = False
                Exit Sub
            End If
        Else
            If WS.State <> WinsockStates.Connected Then

                Enmarcha = False
                GL.Sts.EsperandoRta = False
                GL.Sts.EnviandoPaq = False
                GL.Sts.ComS = e_Sts_Comunicacion.Libre
                _Ocupado = False
                Exit Sub
            End If
        End If

        If _Medios = e_Medios.Serie Then

            ' Copies the pRx bytes collected by COM_DataReceived; when pRx is 0, Buff gets a
            ' single element and the length check below drops it.
            Ind = pRx - 1
            If Ind < 0 Then Ind = 0
            ReDim Buff(Ind)
            Try
                Array.Copy(Rx, Buff, pRx)

            Catch ex As Exception
                'Puede que el puerto se haya cerrado antes de hora al resetear
                Ind = Rx.Length - 1
                ReDim Buff(Ind)
                Array.Copy(Rx, Buff, Ind + 1)
            End Try
            pRx = 0


        Else
            ' A buffer passed in by tmrEspera_Elapsed is used as it is; otherwise SockRec is taken
            ' and emptied.
            If IsNothing(BF) Then

                Buff = SockRec.ToArray
                SockRec.Clear()
                If IsNothing(Buff) Then ReDim Buff(0)

            Else

                Buff = BF

            End If

        End If


        If IsNothing(Buff) Then

            Enmarcha = False
            _Ocupado = False
            GL.Sts.ComS = e_Sts_Comunicacion.Libre

        Else

            ' Frames of 0 or 1 byte are dropped without any event and without any change to
            ' ErRxCnt.
            If Buff.Length <= 1 Then

                Enmarcha = False
                _Ocupado = False
                GL.Sts.ComS = e_Sts_Comunicacion.Libre

            Else

                'Recepción de Datos

                Dim LargCabeRx As Integer
                ' BuscaEco receives 6 as its third argument for Ethernet framing and 0 for RTU.
                If _Protocolo = clsModBusRTUEth.ModBus1.e_Protocolo.Ethernet Then LargCabeRx = 6


                Dim Rta As Integer 'No hace + ubicar recepción
                Dim SE As Integer 'Posición de dato recibido
                ' Rta is what BuscaEco reports for Tx inside Buff; the branches below treat -1 as
                ' not found, 0 as a frame that starts with Tx, and other values as an offset.
                Rta = BuscaEco(Buff, Tx, LargCabeRx)

                Dim CRC, CRCR As UShort 'Guarda el CRC-código de la función de conversión
                Dim uDato() As Byte 'Vector de ingreso para calcular el CRC
                Dim uRtaCRCP() As Byte 'bytes de ingreso de CRC para verificación 
                Dim NI As Integer 'Tamaño del vector de ingreso para el CRC
                Dim Rsp As New clsModBusRTUEth.clsCRC16 ' Clase a cuyo método se le ingresa vector y tamaño para devolver CRC


                ' Ethernet frames skip the echo logic: with Rta forced to -1 they take the first
                ' branch, where CRC is 0 and SE is 1, and no CRC is compared later.
                If _Protocolo = clsModBusRTUEth.ModBus1.e_Protocolo.Ethernet Then Rta = -1

                'EN NINGUNO DE LOS 3 CASOS ACEPTO QUE SEA IGUAL EL TAMAÑO:
                If Rta = -1 Then  ' no se reconoce la pre

                    If _Protocolo = clsModBusRTUEth.ModBus1.e_Protocolo.Ethernet Then CRC = 0 Else CRC = Rsp.CRC16(Buff, Buff.Length - 2, 0)
                    SE = 1

                ElseIf Rta = 0 And GL.Sts.ComS = e_Sts_Comunicacion.EsperandoRtdoEsc Then

                    ' Write replies: a reply exactly as long as Tx is checked as a whole from
                    ' offset 0; otherwise UltimoTxParc is searched for from Tx.Length, and the CRC
                    ' start follows from where it was found.
                    If Tx.Length = Buff.Length Then
                        If _Protocolo = clsModBusRTUEth.ModBus1.e_Protocolo.Ethernet Then CRC = 0 Else CRC = Rsp.CRC16(Buff, Buff.Length - 2, 0)
                        SE = 0
                    Else
                        Rta = BuscaEco(Buff, GL.Sts.UltimoTxParc, Tx.Length)
                        If Rta = Tx.Length Then

                            If _Protocolo = clsModBusRTUEth.ModBus1.e_Protocolo.Ethernet Then CRC = 0 Else CRC = Rsp.CRC16(Buff, Buff.Length - 2, Rta)
                            SE = Rta
                        ElseIf Rta = -1 Then

                            CRC = Rsp.CRC16(Buff, Buff.Length - 2, 0)

                        ElseIf Rta > 0 Then 'SubCadena Eco con Tx.Length < BuffEntra.Length

                            CRC = Rsp.CRC16(Buff, Buff.Length - 2, Rta)

                        Else

                            'chequear LRC y dejar crc en 1
                            CRC = 1

                        End If
                    End If

                Else
                    '02/03/2012
                    If _Protocolo = clsModBusRTUEth.ModBus1.e_Protocolo.Ethernet Then LargCabeRx = 8


                    ' Guard against short replies to reads. Example: Buff 12 bytes, Rta 0, Tx 8
                    ' and header 0 give 12 - 0 - 8 + 0 = 4, below 6, so a read fails with
                    ' ErrorComunication carrying the frame; identification and user-command
                    ' requests go on to the checks below.
                    If Buff.Length - Rta - Tx.Length + LargCabeRx < 6 And Not GL.Sts.ComS = e_Sts_Comunicacion.EsperandoRtdoEsc Then

                        Debug.Print(Buff.Length - Rta - Tx.Length + LargCabeRx)
                        Debug.Print(Buff.Length & "," & Rta & "," & Tx.Length & "," & LargCabeRx)

                        If GL.Sts.ComS = e_Sts_Comunicacion.EsperanoIdent Then
                        ElseIf GL.Sts.ComS = e_Sts_Comunicacion.EsperanoUsrCmd Then
                        Else
                            GL.Sts.EnviandoPaq = False
                            GL.Sts.EsperandoRta = False

                            GL.Sts.ComS = e_Sts_Comunicacion.Libre

                            If _Medios = e_Medios.Serie Then

                                If COM.IsOpen Then
                                    COM.DiscardInBuffer()
                                    pRx = 0
                                End If
                            Else

                                ' On Ethernet, Buff is replaced by what SockRec holds now, which
                                ' can be empty since it was cleared when taken.
                                If WS.State = WinsockStates.Connected Then
                                    Buff = SockRec.ToArray

                                End If

                            End If

                            If IsNothing(Buff) Then
                                RaiseEvent ErrorComunication(0, Buff)
                            Else
                                RaiseEvent ErrorComunication(Buff.Length, Buff)
                            End If
                            Enmarcha = False
                            _Ocupado = False
                            Exit Sub
                        End If


                    End If

                    ' SE skips the echoed request, so the reply's data start Tx.Length bytes after
                    ' Rta; for user commands SE is 0.
                    SE = Tx.Length
                    If GL.Sts.ComS = e_Sts_Comunicacion.EsperanoUsrCmd Then SE = 0


                    ' Rsp.CRC16 gets Buff, Buff.Length - 2 and a start of Rta + SE; when the
                    ' result is not 0, it is computed again with a start of Rta alone, and that
                    ' second value is the one compared below.
                    If _Protocolo = clsModBusRTUEth.ModBus1.e_Protocolo.Ethernet Then CRC = 0 Else CRC = Rsp.CRC16(Buff, Buff.Length - 2, Rta + SE)



                    If CRC <> 0 Then

                        CRC = Rsp.CRC16(Buff, Buff.Length - 2, Rta + 0)
                    End If

                End If

                GL.Sts.EnviandoPaq = False
                GL.Sts.EsperandoRta = False

                ' The CRC's two bytes, in BitConverter's machine order, are compared with the
                ' frame's last two: byte 1 with Buff(Length - 2) and byte 0 with Buff(Length - 1).
                ' Only RTU framing is tested.
                uRtaCRCP = BitConverter.GetBytes(CRC)

                If (Not uRtaCRCP(1) = Buff(Buff.Length - 2) Or Not uRtaCRCP(0) = Buff(Buff.Length - 1)) And _Protocolo = clsModBusRTUEth.ModBus1.e_Protocolo.RTU Then

                    ' On a CRC mismatch the buffers are cleared and the class freed, but ErRxCnt
                    ' is not lowered, so a call from tmrEspera_Elapsed goes on to the timeout as
                    ' well.
                    RaiseEvent ErrorCRC(Buff.Length, Buff)

                    If _Medios = e_Medios.Serie Then

                        If COM.IsOpen Then
                            COM.DiscardInBuffer()
                            pRx = 0
                        End If

                    Else

                        If WS.State = WinsockStates.Connected Then
                            Buff = SockRec.ToArray
                            SockRec.Clear()
                        End If

                        If IsNothing(Buff) Then ReDim Buff(0)

                    End If


                    Enmarcha = False
                    GL.Sts.ComS = e_Sts_Comunicacion.Libre

                    _Ocupado = False

                    Exit Sub
                End If

                ' *****************************
                Dim i As Integer 'entero
                Dim Desabi As Integer ' Desplazamiento de posiciones de lectura de datos
                Dim SumaX As Integer

                ' Dispatches on the stage the request left in ComS; after any branch, ErRxCnt
                ' drops by one and the class is freed.
                Select Case GL.Sts.ComS

                    Case e_Sts_Comunicacion.EnviandoEscrit, e_Sts_Comunicacion.EsperandoRtdoEsc
                        RaiseEvent WriteSuccess(AreasModBus.Indefinido)
                    Case e_Sts_Comunicacion.EsperandoLectura 'Leer

                        'Llama a unpack para validar el telegrama, generar el evento, o generar el error de datos

                        MB.UnPack(Buff, SE + Rta, _Protocolo)

                        ' When UnPack leaves Recibido as Nothing, the frame is reported through
                        ' ErrorComunication with its bytes, and it still counts as answered in
                        ' ErRxCnt.
                        If IsNothing(MB.Recibido) Then

                            RaiseEvent ErrorComunication(Buff.Length, Buff)

                        Else

                            ' Only areas x0, x1, x3 and x4 raise an event; any other area ends
                            ' with none.
                            Select Case MB.RecibidoArea
                                Case clsModBusRTUEth.ModBus1.AreasModBus.x0
                                    RaiseEvent Recibido0x(MB.Recibido, MB.Recibido.Length)
                                Case clsModBusRTUEth.ModBus1.AreasModBus.x1
                                    RaiseEvent Recibido1x(MB.Recibido, MB.Recibido.Length)
                                Case clsModBusRTUEth.ModBus1.AreasModBus.x3
                                    RaiseEvent Recibido3x(MB.Recibido, MB.Recibido.Length)
                                Case clsModBusRTUEth.ModBus1.AreasModBus.x4
                                    RaiseEvent Recibido4x(MB.Recibido, MB.Recibido.Length)
                            End Select

                        End If

                    Case e_Sts_Comunicacion.EsperanoIdent

                        MB.UnPack(Buff, SE + Rta, _Protocolo)

                        Dim Identif As String = ""

                        'Reubicar CRC: 02/03/2012-2 (para delante o para atrás)
                        SE += Rta

                        ' SE now points at the reply: Buff(SE + 2) must be &HE and Buff(SE + 4)
                        ' selects the object. The length test keeps both indexes and Buff(9) in
                        ' range; with Rta 0 and an 8-byte Tx, SE is 8 and Buff must be longer than
                        ' 12 bytes.
                        If SE + 2 >= 0 AndAlso Buff.Length > Math.Max(SE + 4, 9) AndAlso Buff(SE + 2) = &HE Then 'Confirma response al pedido: Device Indetification

                            Select Case Buff(SE + 4)

                                Case 0 'Vendor name:

                                    ' i takes Buff(6) and is reported as Identific's NextMsg.
                                    i = Buff(6)  'Byte Code: ID que nos devuelve

                                    ' The object's length is read at Buff(9) and its text from
                                    ' Buff(10), both fixed positions, and the count is clipped to
                                    ' the bytes present. Example: Buff(9) = 15 in a 20-byte frame
                                    ' gives Min(15, 10) - 1 = 9, so Buff(10) to Buff(19) are read;
                                    ' Chr turns each byte into one character.
                                    Dim SCnt As Integer = Math.Min(CInt(Buff(9)), Buff.Length - 10) - 1

                                    For KK As Integer = 0 To SCnt

                                        Identif = Identif & Chr(Buff(KK + 10))

                                    Next


                                ' Objects 1 to 8 are decoded exactly like object 0.
                                Case 1 'Product code:

                                    i = Buff(6)     'Byte Code

                                    Dim SCnt As Integer = Math.Min(CInt(Buff(9)), Buff.Length - 10) - 1
                                    For KK As Integer = 0 To SCnt
                                        Identif = Identif & Chr(Buff(KK + 10))

                                    Next


                                Case 2 'Major Minor Revision:

                                    i = Buff(6)

                                    Dim SCnt As Integer = Math.Min(CInt(Buff(9)), Buff.Length - 10) - 1
                                    For KK As Integer = 0 To SCnt
                                        Identif = Identif & Chr(Buff(KK + 10))
                                    Next


                                Case 3 'Vendor URL:
                                    i = Buff(6)

                                    Dim SCnt As Integer = Math.Min(CInt(Buff(9)), Buff.Length - 10) - 1
                                    For KK As Integer = 0 To SCnt
                                        Identif = Identif & Chr(Buff(KK + 10))
                                    Next

                                Case 4
                                    i = Buff(6)

                                    Dim SCnt As Integer = Math.Min(CInt(Buff(9)), Buff.Length - 10) - 1
                                    For KK As Integer = 0 To SCnt
                                        Identif = Identif & Chr(Buff(KK + 10))
                                    Next


                                Case 5
                                    i = Buff(6)

                                    Dim SCnt As Integer = Math.Min(CInt(Buff(9)), Buff.Length - 10) - 1
                                    For KK As Integer = 0 To SCnt
                                        Identif = Identif & Chr(Buff(KK + 10))
                                    Next

                                Case 6
                                    i = Buff(6)

                                    Dim SCnt As Integer = Math.Min(CInt(Buff(9)), Buff.Length - 10) - 1
                                    For KK As Integer = 0 To SCnt
                                        Identif = Identif & Chr(Buff(KK + 10))
                                    Next

                                Case 7
                                    i = Buff(6)

                                    Dim SCnt As Integer = Math.Min(CInt(Buff(9)), Buff.Length - 10) - 1
                                    For KK As Integer = 0 To SCnt
                                        Identif = Identif & Chr(Buff(KK + 10))
                                    Next

                                Case 8
                                    i = Buff(6)

                                    Dim SCnt As Integer = Math.Min(CInt(Buff(9)), Buff.Length - 10) - 1
                                    For KK As Integer = 0 To SCnt
                                        Identif = Identif & Chr(Buff(KK + 10))
                                    Next


                                ' Object 250 is read as a 16-bit number from Buff(10) and
                                ' Buff(11), in machine byte order, and reported as decimal text; a
                                ' frame shorter than 12 bytes leaves Identif empty.
                                Case 250 ' 0xFA:
                                    i = Buff(6)

                                    If Buff.Length >= 12 Then
                                        Dim KK As Integer
                                        KK = BitConverter.ToUInt16(Buff, 10)
                                        Identif = KK.ToString
                                    End If

                            End Select

                        End If

                        ' Raised even when the frame did not match, then with an empty Identif and
                        ' i at 0.
                        RaiseEvent Identific(Identif, i)

                    Case e_Sts_Comunicacion.EsperanoUsrCmd

                        ' UnPack runs first, then RtaGeneric receives the whole frame, including
                        ' any header, echo and CRC bytes.
                        MB.UnPack(Buff, SE + Rta, _Protocolo)
                        RaiseEvent RtaGeneric(Buff)

                End Select


                ' A successful dispatch undoes the increment made at send time; this is the drop
                ' tmrEspera_Elapsed looks for.
                ErRxCnt -= 1
                GL.Sts.ComS = e_Sts_Comunicacion.Libre
                Enmarcha = False
                _Ocupado = False
            End If
        End If
        Finally
            Enmarcha = False
        End Try
    End Sub


    Private Sub tmrConWS_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles tmrConWS.Elapsed
        ' This is the timer's only effect: Enabled False is the connect-timeout signal read by the
        ' senders' Conectando/Falla checks and connect loops.
        tmrConWS.Enabled = False

    End Sub

    Private Sub tmrAlive_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles tmrAlive.Elapsed

        ' Once the object is marked disposed, the watchdog stops and frees itself on its next tick
        ' instead of raising WatchDog.
        If _IsDisposed Then
            'Se destruyó, se detiene el watchdog:
            tmrAlive.Stop()
            tmrAlive.Dispose()
        Else
            'No se destruyó, chequear:
            If Not tmrAlive.Enabled Then Exit Sub

            ' The Enabled check above drops a tick that was already queued when the watchdog was
            ' stopped.
            RaiseEvent WatchDog()

        End If
    End Sub

    Private Sub tmrMeasure_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles tmrMeasure.Elapsed
        ' Counts ticks since the last Ethernet read or generic command set it back to 0.
        _Measure += 1
    End Sub

    Private Sub tmrUnlock_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles tmrUnlock.Elapsed
        ' The flag is set before the event, so handlers and IsInUse already see it as True.
        _UnlockMe = True
        RaiseEvent UnlockMe()
    End Sub

    Private Sub tmrUnSent_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles tmrUnSent.Elapsed

        ' Reports the count of serial bytes still to write and keeps polling only while some
        ' remain, re-arming the 10 ms one-shot through Enabled.
        RaiseEvent UnsentBytes(COM.BytesToWrite)

        tmrUnSent.Enabled = (COM.BytesToWrite > 0)

    End Sub

End Class
