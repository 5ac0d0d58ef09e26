' Runs a live monitor of up to eight PLC variables over the Modbus link held in MB. The user fills
' slots from lstEqus with the cmdDef buttons, which turn each variable into an absolute address in
' EquDir. Recibir sends those addresses in a setup frame and starts the timers. After that, each
' reply, error or write result restarts TmrMon, whose tick sends a short poll or a pending write
' and arms TmrTOut; a timeout sends the setup frame again. Replies are unpacked into the slot
' boxes by ByteArray2TextBosx, while TmrFrec turns the PLC's cycle counter into a per-second rate.
Imports ClassEQU
Imports System.Threading

Public Class FormDbg1
    Public _Dep() As String
    ''' <summary>
    ''' When True, the next TmrMon tick sends the full setup frame through Recibir instead of a
    ''' poll; the error handlers set it.
    ''' </summary>
    Public _AddressChanged As Boolean
    ''' <summary>
    ''' Cycle counter from the last reply, 0 to 65535; TmrFrec compares it with _DbgICntOld once a
    ''' second.
    ''' </summary>
    Private _DbgICnt As Integer
    Private _DbgICntOld As Integer
    ''' <summary>
    ''' Counts per second computed by TmrFrec; it is only shown when the next reply is displayed.
    ''' </summary>
    Private _DbgFrec As Single
    Private _RxBackColor As Color
    ''' <summary>
    ''' _WrPnd, _WrDir and _WrVal hold one pending write, set by a slot double-click and consumed by
    ''' the next TmrMon tick; while _WrPnd is True no further write is accepted.
    ''' </summary>
    Private _WrPnd As Boolean
    Private _WrDir As Short
    Private _WrVal() As Byte
    Private Delegate Sub DlgByteArray(ByVal Ar() As Byte)
    Private txtEqu As List(Of TextBox)
    Private txtMon As List(Of TextBox)
    ''' <summary>
    ''' Absolute address of each of the eight slots, in slot order; -1 marks an empty slot and goes
    ''' out as 0xFFFF.
    ''' </summary>
    Private EquDir As List(Of Short)
    Private cmdDef As List(Of Button)
    ''' <summary>
    ''' Enabled state of each cmdDef button saved by SaveDefSts, index for index with cmdDef.
    ''' </summary>
    Private cmdDefSts As List(Of Boolean)
    Private chkHex As List(Of CheckBox)
    Private _AC As frmEditor
    Private WithEvents MB As ClassComMB.ComMB
    Private WithEvents TmrMon As Timers.Timer
    Private WithEvents TmrTOut As Timers.Timer
    Private WithEvents TmrFrec As Timers.Timer

    Public Event ImpedirCambios()
    Public Event PermitirCambios()
    Public Event Cerrando()

    Public Property ActiveChild() As frmEditor
        Get
            Return _AC
        End Get
        Set(ByVal value As frmEditor)
            _AC = value
        End Set
    End Property

    ''' <summary>
    ''' Unpacks a generic reply on the form's thread. Bytes 3 and 4 are the cycle counter, high byte
    ''' first. From index 9 the bytes are read as high-then-low pairs of signed 16-bit values: pairs
    ''' 0 to 7 fill the slot boxes, pair 8 is the low word and pair 9 the high word of a 32-bit
    ''' value.
    ''' </summary>
    Private Sub ByteArray2TextBosx(ByVal Ar() As Byte)
        Dim i, j As Integer
        Dim A2(1) As Byte
        Dim X As Short
        Dim TmpBuff(3) As Byte
        A2(1) = Ar(1 + 2)
        A2(0) = Ar(1 + 3)
        _DbgICnt = BitConverter.ToUInt16(A2, 0)
        lbICnt.Text = _DbgICnt.ToString
        lbFrecExe.Text = _DbgFrec.ToString("###0")
        j = 0
        ' i is advanced once in the body and once by Next, so each pass consumes two bytes, and
        ' the final byte of Ar is never read.
        For i = 9 To Ar.Length - 3
            A2(1) = Ar(i)
            i += 1
            A2(0) = Ar(i)
            X = BitConverter.ToInt16(A2, 0)
            Application.DoEvents()
            If j < 8 Then
                If chkHex(j).Checked Then
                    txtMon(j).Text = X.ToString("X4")
                Else
                    txtMon(j).Text = X.ToString
                End If
            End If
            If j = 8 Then
                lbAccL.Text = (X).ToString()
                lbAccLx.Text = "0x" & (X).ToString("X4")
                TmpBuff(0) = A2(0)
                TmpBuff(1) = A2(1)
            End If
            If j = 9 Then
                lbAccH.Text = (X).ToString()
                lbAccHx.Text = "0x" & (X).ToString("X4")
                TmpBuff(2) = A2(0)
                TmpBuff(3) = A2(1)
                ' TmpBuff holds the low word first, each word low byte first, so ToInt32 gives
                ' high word × 65536 plus low word: low 0x0001 and high 0x0002 give 0x00020001,
                ' which is 131073.
                lbAcc.Text = BitConverter.ToInt32(TmpBuff, 0).ToString()
                lbAccHex.Text = "0x" & BitConverter.ToInt32(TmpBuff, 0).ToString("X8")
            End If
            j += 1
        Next
        ' The caller sets _RxBackColor before the Invoke, so the indicator is painted after all
        ' fields.
        lbRx.BackColor = _RxBackColor
    End Sub
    ''' <summary>
    ''' Builds and sends the 27-byte setup frame, then starts all three timers. Byte 0 is 0x15,
    ''' bytes 1 and 2 are the lbDir value, bytes 3 to 10 are zero, and bytes 11 to 26 are the eight
    ''' EquDir addresses at two bytes each. It also reconfigures and resets MB, which is why the
    ''' timeout and error paths call it again to recover.
    ''' </summary>
    Private Sub Recibir()
        Dim i As Integer
        Dim TxBuff(26) As Byte
        Dim A2() As Byte
        RaiseEvent ImpedirCambios()
        TxBuff(0) = &H15
        ' lbDir holds hex digits; with &h in front they convert to a Short, so "1F" becomes 31. On
        ' a little-endian host A2(1) is the high byte, which is sent first.
        A2 = BitConverter.GetBytes(CType("&h" & lbDir.Text, Short))
        TxBuff(1) = A2(1)
        TxBuff(2) = A2(0)
        TxBuff(3) = 0
        TxBuff(4) = 0
        TxBuff(5) = 0
        TxBuff(6) = 0
        TxBuff(7) = 0
        TxBuff(8) = 0
        TxBuff(9) = 0
        TxBuff(10) = 0
        For i = 0 To EquDir.Count - 1
            A2 = BitConverter.GetBytes(EquDir(i))
            ' Slot i lands at bytes 11+2i and 12+2i, so slot 7 uses bytes 25 and 26, the end of
            ' the buffer.
            TxBuff(11 + i * 2) = A2(1)
            TxBuff(12 + i * 2) = A2(0)
        Next
        With MB
            .Baudios = _AC.Cmpl.Desc.ParaCmpl.BaudiosMon
            .Parity = IO.Ports.Parity.None
            .Puerto = mdlGL.GL.COM.PuertoSerie
            .StopBits = 1
            ' On the program's channel: the serial port, or Ethernet to the PLC's address.
            If mdlGL.GL.COM.CanalPrg = clsEnviaPrg.e_Canal.Ethernet Then .Medio = ClassComMB.ComMB.e_Medios.Ethernet : .IP_Direccion = mdlGL.GL.COM.IP : .IP_Puerto = mdlGL.GL.COM.IpPort
            .Reset()
            ' 0x2B is the function code given to SendGeneric; the polls in TmrMon use it too, with
            ' the one-byte frame 0x14.
            .SendGeneric(_AC.Prj.IdPLC, &H2B, TxBuff)
        End With
        cmdRecibir.Enabled = False
        cmdDetener.Enabled = True
        ' TmrMon and TmrTOut are one-shot, so each Start gives a single tick.
        TmrMon.Start()
        TmrTOut.Start()
        TmrFrec.Start()
    End Sub
    Private Sub Reloj()
        lbReloj.Text = Now.ToString("HH:mm")
    End Sub
    ''' <summary>
    ''' Saves each define button's Enabled state and disables them all, so slots cannot be redefined
    ''' while monitoring; RestoreDefSts needs this to have run first.
    ''' </summary>
    Private Sub SaveDefSts()
        Dim i As Integer
        cmdDefSts.Clear()
        For i = 0 To cmdDef.Count - 1
            cmdDefSts.Add(cmdDef(i).Enabled)
            cmdDef(i).Enabled = False
        Next
    End Sub
    Private Sub RestoreDefSts()
        Dim i As Integer
        For i = 0 To cmdDef.Count - 1
            cmdDef(i).Enabled = cmdDefSts(i)
        Next
    End Sub

    Private Sub FormDbg1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        TmrMon.Stop()
        TmrReloj.Stop()
        TmrTOut.Stop()
        TmrFrec.Stop()
        RaiseEvent PermitirCambios()
        RaiseEvent Cerrando()
        MB.Dispose()
    End Sub

    Private Sub FormDbg1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Escape stops monitoring only while it is running, judged by cmdDetener being enabled.
        If e.KeyChar = Chr(27) Then
            If cmdDetener.Enabled Then cmdDetener_Click(cmdDetener, Nothing)
        End If

    End Sub

    Private Sub FormDbg1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Reloj()
        txtEqu = New List(Of TextBox)
        txtMon = New List(Of TextBox)
        cmdDef = New List(Of Button)
        cmdDefSts = New List(Of Boolean)
        chkHex = New List(Of CheckBox)
        EquDir = New List(Of Short)
        Dim i As Integer

        ' Eight empty slots, each -1 until a cmdDef button defines it.
        For i = 0 To 7
            EquDir.Add(-1)
        Next
        With txtEqu
            .Add(txtEqu1)
            .Add(txtEqu2)
            .Add(txtEqu3)
            .Add(txtEqu4)
            .Add(txtEqu5)
            .Add(txtEqu6)
            .Add(txtEqu7)
            .Add(txtEqu8)
        End With
        With txtMon
            .Add(txtMon1)
            .Add(txtMon2)
            .Add(txtMon3)
            .Add(txtMon4)
            .Add(txtMon5)
            .Add(txtMon6)
            .Add(txtMon7)
            .Add(txtMon8)
        End With
        With cmdDef
            .Add(cmdDef1)
            .Add(cmdDef2)
            .Add(cmdDef3)
            .Add(cmdDef4)
            .Add(cmdDef5)
            .Add(cmdDef6)
            .Add(cmdDef7)
            .Add(cmdDef8)
        End With
        With chkHex
            .Add(CheckBox1)
            .Add(CheckBox2)
            .Add(CheckBox3)
            .Add(CheckBox4)
            .Add(CheckBox5)
            .Add(CheckBox6)
            .Add(CheckBox7)
            .Add(CheckBox8)
        End With

        ' TmrMon (100 ms) and TmrTOut (500 ms) are one-shot and synchronized to the form, so their
        ' Elapsed handlers run on the form's thread and may touch controls.
        TmrMon = New Timers.Timer()
        TmrMon.Interval = 100
        TmrMon.AutoReset = False
        TmrMon.SynchronizingObject = Me
        TmrTOut = New Timers.Timer
        TmrTOut.Interval = 500
        TmrTOut.AutoReset = False
        TmrTOut.SynchronizingObject = Me

        ' TmrFrec repeats every second and has no SynchronizingObject, so its handler runs on a
        ' pool thread and only updates fields.
        TmrFrec = New Timers.Timer
        TmrFrec.Interval = 1000
        TmrFrec.AutoReset = True
        MB = New ClassComMB.ComMB(Nothing)
        TmrReloj.Start()
    End Sub
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        TmrMon.Stop()
        TmrReloj.Stop()
        TmrFrec.Stop()
        RaiseEvent PermitirCambios()
        RaiseEvent Cerrando()
        Me.Dispose()
    End Sub
    Private Sub cmdRecibir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRecibir.Click
        ' Exit stays disabled until cmdDetener stops monitoring.
        cmdExit.Enabled = False
        SaveDefSts()
        Recibir()
    End Sub

    Private Sub cmdDetener_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDetener.Click
        TmrMon.Stop()
        TmrTOut.Stop()
        TmrFrec.Stop()
        ' A CloseCOM failure is ignored, so the buttons, colour and change events are restored
        ' either way.
        Try
            MB.CloseCOM()
        Catch ex As Exception

        End Try
        cmdDetener.Enabled = False
        cmdRecibir.Enabled = True
        cmdExit.Enabled = True
        lbRx.BackColor = SystemColors.Control
        RaiseEvent PermitirCambios()
        RestoreDefSts()
    End Sub

    ''' <summary>
    ''' Defines one slot from the selected list entry. The slot comes from the last character of the
    ''' button name: cmdDef3 gives 3, index 2. The entry is looked up first among the project
    ''' variables and then among the fixed ones, and its area decides how much is added to Direc.
    ''' </summary>
    Private Sub cmdDef1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDef1.Click, cmdDef2.Click, _
    cmdDef3.Click, cmdDef4.Click, cmdDef5.Click, cmdDef6.Click, cmdDef7.Click, cmdDef8.Click
        Dim sufix As String
        Dim X As Integer
        If lstEqus.SelectedIndex < 0 Then
            Exit Sub
        End If
        sufix = sender.name
        sufix = sufix.Substring(sufix.Length - 1)

        X = CInt(sufix) - 1
        txtEqu(X).Text = lstEqus.SelectedItem.ToString()

        Dim EQU2 As ClassEQU.ClassEQU.Modelo_EQU
        Dim d As Integer
        d = Array.IndexOf(_AC.Cmpl.ListadoNombresEQU, txtEqu(X).Text)
        EQU2 = _AC.Cmpl.EQU.ValorEQU(d)
        If d < 0 Then
            d = Array.IndexOf(_AC.Cmpl.ListadoNombresEQUsFijos, txtEqu(X).Text)
            EQU2 = _AC.Cmpl.EQU.ValorEQUF(d)
        End If
        With _AC.Cmpl
            Select Case EQU2.Area
                Case ClassEQU.ClassEQU.Area_de_EQU.DIR
                Case ClassEQU.ClassEQU.Area_de_EQU.M
                    ' The address becomes absolute by adding the summed sizes of the areas listed
                    ' before this one. For example, with TamañoAreaV = 100, an M variable at
                    ' Direc 5 is sent as 105. DIR and DATOS_PLC keep Direc unchanged.
                    EQU2.Direc += .TamañoAreaV
                Case ClassEQU.ClassEQU.Area_de_EQU.MARCADOR_SISTEMA
                    EQU2.Direc += .TamañoAreaV + .TamañoAreaM
                Case ClassEQU.ClassEQU.Area_de_EQU.DATOS_ANALOGICOS_IN
                    EQU2.Direc += .TamañoAreaV + .TamañoAreaM + .TamañoAreaI
                Case ClassEQU.ClassEQU.Area_de_EQU.DATOS_ANALOGICOS_Q
                    EQU2.Direc += .TamañoAreaV + .TamañoAreaM + .TamañoAreaI + .TamañoAreaQ
                Case ClassEQU.ClassEQU.Area_de_EQU.DATOS_ANALOGICOS_AI
                    EQU2.Direc += .TamañoAreaV + .TamañoAreaM + .TamañoAreaI + .TamañoAreaQ + .TamañoAreaAI
                Case ClassEQU.ClassEQU.Area_de_EQU.DATOS_ANALOGICOS_AQ
                    EQU2.Direc += .TamañoAreaV + .TamañoAreaM + .TamañoAreaI + .TamañoAreaQ + .TamañoAreaAI + .TamañoAreaAQ
                Case ClassEQU.ClassEQU.Area_de_EQU.DATOS_CONTADORES
                    EQU2.Direc += .TamañoAreaV + .TamañoAreaM + .TamañoAreaI + .TamañoAreaQ + .TamañoAreaAI + .TamañoAreaAQ + .TamañoAreaSM
                Case ClassEQU.ClassEQU.Area_de_EQU.DATOS_TIEMPOS
                    EQU2.Direc += .TamañoAreaV + .TamañoAreaM + .TamañoAreaI + .TamañoAreaQ + .TamañoAreaAI + .TamañoAreaAQ + .TamañoAreaSM + .TamañoAreaCT
                Case ClassEQU.ClassEQU.Area_de_EQU.DATOS_PLC
            End Select
        End With

        ' This adjusted address is what Recibir sends, and the Tag keeps the adjusted copy that a
        ' double-click writes to.
        EquDir(X) = EQU2.Direc
        txtEqu(X).Tag = EQU2
        ' The size is marked on the box: 16-bit gets a 3D border, 32-bit and REAL are prefixed
        ' [16], and bit variables are prefixed with their bit number.
        Select Case EQU2.Talla
            Case ClassEQU.ClassEQU.E_Talla.TIPO_16BIT
                txtEqu(X).BorderStyle = BorderStyle.Fixed3D
            Case ClassEQU.ClassEQU.E_Talla.TIPO_32BIT, ClassEQU.ClassEQU.E_Talla.REAL
                txtEqu(X).Text = "[16] " & txtEqu(X).Text
                txtEqu(X).BorderStyle = BorderStyle.FixedSingle
            Case ClassEQU.ClassEQU.E_Talla.TIPO_DEBIT
                txtEqu(X).Text = "[D:" & EQU2.nBit.ToString & "] " & txtEqu(X).Text
                txtEqu(X).BorderStyle = BorderStyle.FixedSingle
        End Select

        sufix = "Address: "
        ' The tooltip shows the address plus one: Direc 104 is displayed as 105.
        d = EQU2.Direc + 1
        sufix &= d.ToString & vbCrLf
        sufix &= "Size: "
        sufix &= EQU2.Talla.ToString
        ToolTip1.ToolTipTitle = EQU2.Nombre
        ToolTip1.SetToolTip(txtEqu(X), sufix)

        ' Enables the next slot's button and moves the list selection down, so repeated clicks
        ' fill consecutive slots with consecutive entries.
        X += 1
        If X < cmdDef.Count Then
            cmdDef(X).Enabled = True
        End If

        X = lstEqus.SelectedIndex + 1
        If X < lstEqus.Items.Count Then
            lstEqus.SelectedIndex = X
        End If
    End Sub
    Private Sub MB_ErrorComunicacion1(ByVal nRxBytes As Integer, ByVal RxBytes() As Byte) Handles MB.ErrorComunication
        If 1 Then
            ' The error is marked and polling continues on the next tick, so a bad frame does not
            ' stop monitoring. That tick sends the setup frame again, which a PLC that dropped and
            ' came back has lost.
            _RxBackColor = Color.Red
            _AddressChanged = True
            TmrMon.Start()
        End If

    End Sub
    Private Sub MB_ErrorCRC(ByVal nRxBytes As Integer, ByVal RxBytes() As Byte) Handles MB.ErrorCRC
        ' A CRC failure is handled the same way as a communication error.
        If 1 Then
            _RxBackColor = Color.Red
            _AddressChanged = True
            TmrMon.Start()
        End If
    End Sub
    Private Sub MB_WriteSuccess1(ByVal Area As ClassComMB.ComMB.AreasModBus) Handles MB.WriteSuccess
        ' A completed write resumes the polling cycle.
        TmrMon.Start()
    End Sub
    Private Sub MB_Identific(ByVal Msg As String, ByVal NextMsg As Integer) Handles MB.Identific
    End Sub
    Private Sub MB_RtdoEscrit(ByVal Rtdo As Boolean) Handles MB.RtdoEscrit
        ' Polling is restarted only if TmrMon is not already counting.
        If TmrMon.Enabled = False Then TmrMon.Start()
    End Sub
    Private Sub MB_Recibido4x(ByVal data() As Short, ByVal nRxBytes As Integer) Handles MB.Recibido4x
        ' Yellow marks a 4x read reply; its data is not displayed.
        lbRx.BackColor = Color.Yellow
        TmrMon.Start()
    End Sub
    ''' <summary>
    ''' Invoke runs the display on the form's thread; the lime colour is set first so
    ''' ByteArray2TextBosx paints it.
    ''' </summary>
    Private Sub MB_RtaCmdUsuario(ByVal data() As Byte) Handles MB.RtaGeneric
        Dim d1 As DlgByteArray
        _RxBackColor = Color.Lime
        d1 = AddressOf ByteArray2TextBosx
        Me.Invoke(d1, New Object() {data})
        TmrMon.Start()
    End Sub
    ''' <summary>
    ''' One step of the polling cycle, stopping the timeout first. If MB is busy, the tick ends
    ''' without restarting anything. If the Stop button is disabled, the port is closed instead.
    ''' Otherwise it sends, in order of priority, the setup frame, a pending write or the one-byte
    ''' poll, then arms the timeout.
    ''' </summary>
    Private Sub TmrMon_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles TmrMon.Elapsed
        Dim d() As Byte = {&H14}
        TmrTOut.Stop()
        If MB.EstaEnUso Then Exit Sub
        If cmdDetener.Enabled = False Then
            Try
                MB.CloseCOM()
            Catch ex As Exception
            End Try
            Exit Sub
        End If
        ' A changed address, or a failed exchange, needs the full setup frame, not the short poll.
        If _AddressChanged Then
            _AddressChanged = False
            Recibir()
            Exit Sub
        End If
        If _WrPnd Then
            ' _WrPnd is cleared before the write, so the value goes out once and replaces this
            ' tick's poll.
            _WrPnd = False
            MB.Wr4xBytes(_AC.Prj.IdPLC, CType(_WrDir, UShort), _WrVal)
        Else
            MB.SendGeneric(_AC.Prj.IdPLC, &H2B, d)
        End If
        ' If no reply restarts TmrMon within 500 ms, TmrTOut sends the setup frame again.
        TmrTOut.Start()
    End Sub
    Private Sub TmrReloj_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmrReloj.Tick
        Reloj()
    End Sub
    Private Sub TmrTOut_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles TmrTOut.Elapsed
        ' When monitoring was stopped, a timeout only closes the port; otherwise the colour is set
        ' to red and Recibir restarts the whole cycle.
        If cmdDetener.Enabled = False Then
            Try
                MB.CloseCOM()
            Catch ex As Exception

            End Try
            Exit Sub
        End If
        _RxBackColor = Color.Red
        Recibir()
    End Sub
    Private Sub TmrFrec_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles TmrFrec.Elapsed
        Dim X As Integer
        ' Measures how far the 16-bit counter advanced in the last second, allowing for one
        ' wraparound: old 65530 and new 4 give 4 + (65536 - 65530) = 10.
        If _DbgICnt < _DbgICntOld Then
            X = _DbgICnt + (&H10000 - _DbgICntOld)
        Else
            X = _DbgICnt - _DbgICntOld
        End If
        _DbgFrec = X
        _DbgICntOld = _DbgICnt
    End Sub
    Private Sub lstEqus_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstEqus.DoubleClick
        Dim i As Integer
        If lstEqus.SelectedIndex < 0 Then
            Exit Sub
        End If
        ' Fills the first empty slot by clicking its button; PerformClick does nothing while that
        ' button is disabled, as during monitoring.
        For i = 0 To 7
            If txtEqu(i).Text = "" Then
                cmdDef(i).PerformClick()
                Exit For
            End If
        Next
    End Sub
    Private Sub txtEqu1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEqu1.DoubleClick, _
            txtEqu2.DoubleClick, txtEqu3.DoubleClick, txtEqu4.DoubleClick, txtEqu5.DoubleClick, txtEqu6.DoubleClick, _
            txtEqu7.DoubleClick, txtEqu8.DoubleClick
        ' Queues a value for the slot's variable. The text is parsed with Val, clamped to the
        ' range of the variable's size and turned into bytes, while bit variables are refused; the
        ' write goes out on the next TmrMon tick.
        Dim txt As TextBox
        Dim str As String
        Dim Valor As Double
        Dim EQU2 As ClassEQU.ClassEQU.Modelo_EQU
        If _WrPnd Then Exit Sub
        txt = sender
        If txt.Text = "" Then Exit Sub
        str = Interaction.InputBox("Valor a enviar", txt.Text)
        If str = "" Then Exit Sub
        If Not IsNumeric(str) Then Exit Sub
        EQU2 = CType(txt.Tag, ClassEQU.ClassEQU.Modelo_EQU)
        Valor = Val(str)
        Select Case EQU2.Talla
            Case ClassEQU.ClassEQU.E_Talla.TIPO_DEBIT
                Exit Sub
            Case ClassEQU.ClassEQU.E_Talla.TIPO_16BIT
                ' Out-of-range input is clamped, not rejected: 40000 for a 16-bit variable is sent
                ' as 32767.
                If Valor > 32767 Then Valor = 32767
                If Valor < -32768 Then Valor = -32768
                _WrVal = BitConverter.GetBytes(CShort(Valor))
            Case ClassEQU.ClassEQU.E_Talla.TIPO_32BIT
                If Valor > 2147483647 Then Valor = 2147483647
                If Valor < -2147483648 Then Valor = -2147483648
                _WrVal = BitConverter.GetBytes(CInt(Valor))
            Case ClassEQU.ClassEQU.E_Talla.REAL
                If Valor > Single.MaxValue Then Valor = Single.MaxValue
                If Valor < Single.MinValue Then Valor = Single.MinValue
                _WrVal = BitConverter.GetBytes(CSng(Valor))
        End Select
        ' Direc is the absolute address stored in the Tag when the slot was defined; a negative
        ' one is sent as 0.
        _WrDir = EQU2.Direc
        If _WrDir < 0 Then _WrDir = 0
        _WrPnd = True
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged, _
        CheckBox2.CheckedChanged, CheckBox3.CheckedChanged, CheckBox4.CheckedChanged, CheckBox5.CheckedChanged, CheckBox6.CheckedChanged, _
        CheckBox7.CheckedChanged, CheckBox8.CheckedChanged
        ' The label shows the chosen format, H for hex or D for decimal; ByteArray2TextBosx reads
        ' Checked on each reply.
        Dim c As CheckBox = DirectCast(sender, CheckBox)
        If c.Checked Then
            c.Text = "H"
        Else
            c.Text = "D"
        End If
    End Sub

End Class
