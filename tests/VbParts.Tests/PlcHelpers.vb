Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>Starts the PLC stand-in (stubs/PlcStandIn) on a free loopback port for the tests, and answers dialogs.</summary>
Public Module PlcHelpers

    Public Function FreePort() As Integer
        Dim L As New TcpListener(IPAddress.Loopback, 0)
        L.Start()
        Dim P As Integer = CType(L.LocalEndpoint, IPEndPoint).Port
        L.Stop()
        Return P
    End Function

    Public Function StartPlc(ParamArray Args As String()) As Integer
        Dim Port As Integer = FreePort()
        Dim T As New Thread(Sub() PlcStandIn.Plc.Main({Port.ToString}.Concat(Args).ToArray)) With {.IsBackground = True}
        T.Start()
        For i = 1 To 100
            Try
                Using C As New TcpClient("127.0.0.1", Port)
                End Using
                Return Port
            Catch ex As SocketException
                Thread.Sleep(50)
            End Try
        Next
        Throw New TimeoutException("PLC stand-in did not start")
    End Function

    ''' <summary>The stand-in as a process of its own on Port, which can be stopped as a PLC drops (and is, at the latest, when the tests end); once it listens.</summary>
    Public Function StartPlcProcess(Port As Integer) As Process
        Dim P As Process = Process.Start("mono", """" & GetType(PlcStandIn.Plc).Assembly.Location & """ " & Port)
        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() If Not P.HasExited Then P.Kill()
        For i = 1 To 100
            Try
                Using C As New TcpClient("127.0.0.1", Port)
                End Using
                Return P
            Catch ex As SocketException
                Thread.Sleep(50)
            End Try
        Next
        Throw New TimeoutException("PLC stand-in did not start")
    End Function

    ''' <summary>One register of the stand-in on Port: written (function 6) when Valor is 0 or more, else read (function 3). Gives the register's value.</summary>
    Public Function Registro(Port As Integer, Reg As Integer, Optional Valor As Integer = -1) As Integer
        Using C As New TcpClient("127.0.0.1", Port)
            Dim Pdu As Byte() = If(Valor >= 0, New Byte() {6, CByte(Reg >> 8), CByte(Reg And 255), CByte(Valor >> 8), CByte(Valor And 255)}, New Byte() {3, CByte(Reg >> 8), CByte(Reg And 255), 0, 1})
            C.GetStream().Write(New Byte() {0, 1, 0, 0, 0, 6, 1}.Concat(Pdu).ToArray, 0, 12)
            Dim R(11) As Byte
            C.GetStream().Read(R, 0, If(Valor >= 0, 12, 11))
            Return If(Valor >= 0, Valor, (CInt(R(9)) << 8) Or R(10))
        End Using
    End Function

    ''' <summary>Waits until Done gives True, at most Ms milliseconds, letting forms run.</summary>
    Public Function WaitFor(Done As Func(Of Boolean), Optional Ms As Integer = 3000) As Boolean
        Dim Sw = Diagnostics.Stopwatch.StartNew
        Do Until Done()
            If Sw.ElapsedMilliseconds > Ms Then Return False
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Return True
    End Function

    ' Runs Act on the dialog T as soon as it shows (the caller's ShowDialog waits for it).
    Public Sub Answer(Of T As Form)(Act As Action(Of T), Optional TypeName As String = Nothing)
        Dim Tmr As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler Tmr.Tick, Sub()
                                 Dim F = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(X) X.Visible And (TypeName Is Nothing OrElse X.GetType().Name = TypeName))
                                 If F Is Nothing Then Exit Sub
                                 Tmr.Stop()
                                 Act(F)
                             End Sub
        Tmr.Start()
    End Sub

    ' The grid's own mouse events, as a click at (X, Y) inside the cell raises them.
    Public Sub ClickCell(G As DataGridView, Col As Integer, Row As Integer, X As Integer, Y As Integer)
        Dim E As New DataGridViewCellMouseEventArgs(Col, Row, X, Y, New MouseEventArgs(MouseButtons.Left, 1, X, Y, 0))
        For Each Ev In {"OnCellMouseDown", "OnCellMouseUp"}
            GetType(DataGridView).GetMethod(Ev, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(G, {E})
        Next
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(G, {New DataGridViewCellEventArgs(Col, Row)})
    End Sub

    Public Sub PressKey(C As Control, K As Keys)
        C.GetType().GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(C, {New KeyEventArgs(K)})
    End Sub

    ''' <summary>Answers the next file dialog (Mono's own window) with Name, typed in its name box and confirmed.</summary>
    Public Sub AnswerFile(Name As String)
        Answer(Of Form)(Sub(D)
                            Dim Dlg As Object = D.GetType().GetField("owner", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(D)
                            Dim Part = Function(N As String) GetType(FileDialog).GetField(N, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Dlg)
                            CType(Part("fileNameComboBox"), ComboBox).Text = Name
                            CType(Part("openSaveButton"), Button).PerformClick()
                        End Sub, "DialogForm")
    End Sub

    ''' <summary>Answers the next folder dialog (Mono's own window) with Folder.</summary>
    Public Sub AnswerFolder(Folder As String)
        Answer(Of Form)(Sub(D)
                            Dim Dlg As FolderBrowserDialog = CType(D.GetType().GetField("owner", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(D), FolderBrowserDialog)
                            Dlg.SelectedPath = Folder
                            D.DialogResult = DialogResult.OK
                        End Sub, "DialogForm")
    End Sub

    ''' <summary>Answers the next message box (Mono's own window): Told gets its text, and it closes.</summary>
    Public Sub AnswerMessage(Told As Action(Of String))
        Answer(Of Form)(Sub(M)
                            Told(CStr(M.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(M)))
                            M.Close()
                        End Sub, "MessageBoxForm")
    End Sub
End Module
