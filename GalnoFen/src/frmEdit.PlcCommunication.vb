Imports System.IO
Imports ClassComMB

''' <summary>
''' The main window's work with the PLC: its channel (COM, opened from the program's settings),
''' sending and receiving the program through Envia, RUN and STOP, the one-click sends and
''' receives the task queue runs, identification, writing a monitored value, the debug monitor,
''' the expansion buses, and the recent-files list.
''' </summary>
Partial Public Class frmEdit

    ''' <summary>Adds a file to the recent list and saves the list. Its path takes the system's separator, as Open gives it, so a path built with "\" (Save as) makes no second entry.</summary>
    Private Sub PushUltimo(ByVal FullPath As String)
        RecentFiles.AddFile(FullPath.Replace("\"c, Path.DirectorySeparatorChar))
        RecentFiles.SaveRecent()
    End Sub

    ''' <summary>The channel to the PLC, as the settings give it (serial port, or IP and port).</summary>
    Private Function AbrirCOM(ByVal Baudios As Integer) As ComMB
        If COM Is Nothing Then COM = New ComMB(Me)
        If GL.COM.CanalPrg = clsEnviaPrg.e_Canal.Ethernet Then
            COM.Medio = ComMB.e_Medios.Ethernet
            COM.IP_Direccion = GL.COM.IP
            COM.IP_Puerto = GL.COM.IpPort
        Else
            COM.Medio = ComMB.e_Medios.Serie
            COM.Puerto = GL.COM.PuertoSerie
            COM.StopBits = 1
            If Baudios > 0 Then COM.Baudios = Baudios
        End If
        Envia.COM = COM
        Envia.Baudios = Baudios
        Return COM
    End Function

    Private Function IdDelPLC() As Byte
        If AC Is Nothing Then Return 1
        Return CByte(Math.Max(1, Math.Min(255, AC.Prj.IdPLC)))
    End Function

    ''' <summary>Sends the active project's compiled program (cmpl.bin), or the binary given, to its PLC.</summary>
    Private Sub Enviar(ByVal Baudios As Integer, Optional ByVal ID As Integer = -1, Optional ByVal Bin As String = Nothing)
        If AC Is Nothing Then Exit Sub
        If Bin Is Nothing Then
            Bin = AC.Prj.RutaProyecto & "cmpl.bin"
            If Not AC.Cmpl.EstaCompilado OrElse Not File.Exists(Bin) Then
                AC.AddCmpMsg(Language.GetString("vb_noEstaCompilado"), False)
                Exit Sub
            End If
        End If
        AbrirCOM(Baudios)
        Cursor = Cursors.WaitCursor
        COM.WhaitForEver = mnIgnorarTiempoDeEsperaEnEnvio.Checked
        ' The ID sent to is the one Envia_TransaccionConcluida1 puts back in RUN.
        _prg_ID_PLC = CByte(If(ID < 0, IdDelPLC(), ID))
        Envia.EnviarPrograma(_prg_ID_PLC, File.ReadAllBytes(Bin))
        COM.WhaitForEver = False
        Cursor = Cursors.Default
    End Sub

    ''' <summary>Reads the program back from the PLC (Envia_ProgRecibido saves and decompiles it).</summary>
    Private Sub Recibir_Del_PLC(ByVal Baudios As Integer)
        AbrirCOM(Baudios)
        Cursor = Cursors.WaitCursor
        Envia.RecibirPrograma(IdDelPLC())
        Cursor = Cursors.Default
    End Sub

    ''' <summary>Compiles the active project and, when it compiled, sends it (ID 0: to the project's PLC).</summary>
    Private Sub Enviar_En_Un_Solo_Click(ByVal Baudios As Integer, ByVal ID As Integer)
        If AC Is Nothing Then Exit Sub
        CompilarToolStripMenuItem_Click(CompilarToolStripMenuItem, Nothing)
        If AC.Cmpl.EstaCompilado Then Enviar(Baudios, If(ID = 0, IdDelPLC(), ID))
    End Sub

    Private Sub Recibir_En_Un_Solo_Click(ByVal Baudios As Integer)
        Recibir_Del_PLC(Baudios)
    End Sub

    ''' <summary>Puts the PLC in RUN.</summary>
    Public Sub PLC_RUN(ByVal Baudios As Integer, ByVal ID As Integer)
        AbrirCOM(Baudios)
        If Not Envia.RunStop(CByte(If(ID <= 0, IdDelPLC(), ID)), True) Then
            AvisoSinPLC()
        ElseIf AC IsNot Nothing Then
            AC.AddCmpMsg(Language.GetString("vb_modoRunEnviado"), False)
        End If
    End Sub

    ''' <summary>Stops the PLC (programming mode).</summary>
    Private Sub PLC_Stop(ByVal ID As Integer)
        AbrirCOM(If(AC Is Nothing, 0, AC.Cmpl.BaudiosProg))
        If Not Envia.RunStop(CByte(If(ID <= 0, IdDelPLC(), ID)), False) Then AvisoSinPLC()
    End Sub

    ''' <summary>An exchange with the PLC that failed (no answer, a bad one, or no channel): the program's message in the status bar, as the monitor gives it, or for an interrogation in the messages.</summary>
    Private Sub COM_ErrorComunication(ByVal nRxBytes As Integer, ByVal RxBytes() As Byte) Handles COM.ErrorComunication, COM.ErrorCRC
        If InvokeRequired Then BeginInvoke(New Action(Of Integer, Byte())(AddressOf COM_ErrorComunication), nRxBytes, RxBytes) : Exit Sub
        ' An interrogation that fails is told as RUN and STOP tell theirs; the monitor's polls in the status bar.
        If IdentObjeto > 0 Then IdentObjeto = 0 : AvisoSinPLC() Else lbSts.Text = SinPLC()
    End Sub

    ''' <summary>RUN, STOP or Interrogate that found no PLC: the program's message in the project's messages, where it stays (the status bar is rewritten while a project is open), or with none open in the status bar.</summary>
    Private Sub AvisoSinPLC()
        If AC IsNot Nothing Then AC.AddCmpMsg("(X) " & SinPLC(), False) Else lbSts.Text = SinPLC()
    End Sub

    ''' <summary>The program's no-PLC message, naming the active project's model.</summary>
    Private Function SinPLC() As String
        Return String.Format(Language.GetString("vb_no_hay_plc"), If(AC Is Nothing, "", AC.Prj.CPU))
    End Function

    Private Sub cmdModoRUN_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdModoRUN.Click
        PLC_RUN(If(AC Is Nothing, 0, AC.Cmpl.BaudiosProg), 0)
    End Sub

    Private Sub mnPasarAModoProgramar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnPasarAModoProgramar.Click, cmdModoProg.Click
        PLC_Stop(0)
    End Sub

    ''' <summary>Ends a transfer that waits: the channel is freed and the cursor given back.</summary>
    Public Sub mnAbortarEnvioYEspera_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnAbortarEnvioYEspera.Click
        If COM IsNot Nothing Then COM.Abort()
        Envia.Abortar()
        Cursor = Cursors.Default
    End Sub

    Private Sub mnEnviarEnUnSoloClic_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnEnviarEnUnSoloClic.Click, mnEnvia1soloclic.Click
        If AC Is Nothing Then Exit Sub
        Enviar_En_Un_Solo_Click(AC.Cmpl.BaudiosProg, IdDelPLC())
    End Sub

    Private Sub mnEnviarEnUnSoloClicModoBroadcast_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnEnviarEnUnSoloClicModoBroadcast.Click
        If AC Is Nothing Then Exit Sub
        CompilarToolStripMenuItem_Click(CompilarToolStripMenuItem, Nothing)
        If AC.Cmpl.EstaCompilado Then Enviar(AC.Cmpl.BaudiosProg, 0)
    End Sub

    ''' <summary>Sends the compiled program to a PLC of another ID (1-255), asked for here.</summary>
    Private Sub mnEnviarConOtroID_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnEnviarConOtroID.Click
        If AC Is Nothing Then Exit Sub
        Dim N As Integer
        If Not Integer.TryParse(Interaction.InputBox(Language.GetString("vb_nid"), Language.GetString("vb_id_obtdo")), N) OrElse N < 1 OrElse N > 255 Then Exit Sub
        _prg_ID_Nueva = CByte(N)
        Enviar(AC.Cmpl.BaudiosProg, _prg_ID_Nueva)
    End Sub

    ''' <summary>A binary compiled before (or received from a PLC), chosen in a dialog, sent to the active project's PLC.</summary>
    Private Sub mmnEnviarCompiladoCP12x_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mmnEnviarCompiladoCP12x.Click
        If Not HayProyecto() Then Exit Sub
        Using D As New OpenFileDialog With {.Filter = "Bin (*.bin)|*.bin", .Title = Language.GetString("vb_car_env"), .CheckFileExists = True}
            If D.ShowDialog(Me) = DialogResult.OK Then Enviar(AC.Cmpl.BaudiosProg, -1, D.FileName)
        End Using
    End Sub

    ''' <summary>The send and the receive at the user's baud rate read it from the active project: with none open they are disabled.</summary>
    Private Sub PLCToolStripMenuItem_DropDownOpening(ByVal sender As Object, ByVal e As EventArgs) Handles PLCToolStripMenuItem.DropDownOpening
        mnEnviarUsandoBaudiosUsuario.Enabled = MdiChildren.Length > 0
        mnRecibirUsandoBaudiosUsuario.Enabled = MdiChildren.Length > 0
    End Sub

    ''' <summary>Waiting for the PLC with no time limit while sending, on or off.</summary>
    Private Sub mnIgnorarTiempoDeEsperaEnEnvio_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnIgnorarTiempoDeEsperaEnEnvio.Click
        mnIgnorarTiempoDeEsperaEnEnvio.Checked = Not mnIgnorarTiempoDeEsperaEnEnvio.Checked
    End Sub

    ''' <summary>The project, saved and packed (ClassGZ), kept in the PLC with its name.</summary>
    Private Sub mnSubirFuenteDelProgramaAlPLCToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnSubirFuenteDelProgramaAlPLCToolStripMenuItem.Click
        If AC Is Nothing Then Exit Sub
        If AC._Modificado Then SaveToolStripMenuItem_Click(mnSave, Nothing)
        Dim Gz As String = New ClassGZ().CompressFolder(AC.Prj.RutaProyecto.TrimEnd("\"c, "/"c), Path.GetTempFileName())
        If Gz = "" Then Exit Sub
        AbrirCOM(AC.Cmpl.BaudiosProg)
        Envia.EnviarFuente(IdDelPLC(), Path.GetFileNameWithoutExtension(AC.Prj.NombreProyecto), File.ReadAllBytes(Gz))
        File.Delete(Gz)
    End Sub

    ''' <summary>The source the PLC keeps, unpacked into a folder the user picks (Envia_FuenteBajada).</summary>
    Private Sub mnBajarFuenteDelProgramaDesdePLCToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnBajarFuenteDelProgramaDesdePLCToolStripMenuItem.Click
        If AC Is Nothing Then Exit Sub
        AbrirCOM(AC.Cmpl.BaudiosProg)
        Envia.RecibirFuente(IdDelPLC(), AC.Prj.RutaProyectos)
    End Sub

    Private Sub CmdRecibirUnSoloClic_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdRecibirUnSoloClic.Click
        Recibir_Del_PLC(If(AC Is Nothing, 9600, AC.Cmpl.BaudiosProg))
    End Sub

    ''' <summary>Asks the PLC who it is (device identification, object 1: the model).</summary>
    Private Sub mnInterrogarToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnInterrogarToolStripMenuItem.Click
        IdentObjeto = 1
        ' A port that can't be opened fails at once, with no event.
        If AbrirCOM(If(AC Is Nothing, 9600, AC.Cmpl.BaudiosProg)).DeviceIdentification(IdDelPLC(), 1) = ComMB.e_Sts_Conexion.Falla Then COM_ErrorComunication(0, Nothing)
    End Sub

    Private IdentObjeto As Integer

    ''' <summary>The PLC's answer to identification: each object's text in the messages, then the next object while the PLC names one.</summary>
    Private Sub COM_Identific(ByVal Msg As String, ByVal NextMsg As Integer) Handles COM.Identific
        If InvokeRequired Then BeginInvoke(New Action(Of String, Integer)(AddressOf COM_Identific), Msg, NextMsg) : Exit Sub
        ' New project > Identify asks for the model (object 1) and the ROM (object 6) itself.
        Dim Mini As FormBuscaPlcMini = Application.OpenForms.OfType(Of FormBuscaPlcMini).FirstOrDefault
        If Mini IsNot Nothing Then
            If NextMsg - 1 = 1 Then Mini.PLC_Modelo = Msg
            If NextMsg - 1 = 6 Then Mini.PLC_BIOS = Msg
            Exit Sub
        End If
        If AC IsNot Nothing Then AC.AddCmpMsg("(i) " & Msg, False) Else lbSts.Text = Msg
        If NextMsg > IdentObjeto Then
            IdentObjeto = NextMsg
            ' Asked once the channel has finished with this answer.
            BeginInvoke(New Action(Sub() COM.DeviceIdentification(IdDelPLC(), CUShort(NextMsg))))
        Else
            IdentObjeto = 0
        End If
    End Sub

    ''' <summary>The monitor's speed on the serial channel.</summary>
    Public Sub Mon_CfgMonModbus(ByVal Baudios As Integer)
        If COM IsNot Nothing AndAlso COM.Medio = ComMB.e_Medios.Serie Then COM.Baudios = Baudios
    End Sub

    ''' <summary>
    ''' Writes a value to the PLC for the variable of the selected row, the typed key first in
    ''' the box that asks for it.
    ''' </summary>
    Private Sub Mon_EnviarMon(ByVal Grd As DataGridView, ByVal FirstKey As Object)
        If AC Is Nothing OrElse Grd Is Nothing OrElse Grd.CurrentRow Is Nothing Then Exit Sub
        Dim Ix As Object = Grd.CurrentRow.Cells(3).Value
        If Ix Is Nothing OrElse Not IsNumeric(Ix) Then Exit Sub
        Dim E As ClassEQU.ClassEQU.Modelo_EQU = AC.Cmpl.EQU.ValorEQU(CInt(Ix))
        Dim V As Decimal
        ' The key typed in the cell is the value's first digit (or its sign).
        Using F As New frmInputMonVal
            F.Text = E.Nombre
            If IsNumeric(FirstKey) Then F.nmValor.Value = CDec(FirstKey) : F._Select = False
            If E.IsBool Then F.nmValor.Minimum = 0 : F.nmValor.Maximum = 1 Else F.nmValor.Minimum = -32768 : F.nmValor.Maximum = 32767
            If F.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            V = F.nmValor.Value
        End Using
        AbrirCOM(AC.Cmpl.Desc.ParaCmpl.BaudiosMon)
        Dim Reg As UShort = Registro(E)
        If E.IsBool Then
            COM.Wr4xBit(IdDelPLC(), Reg, E.nBit, V <> 0)
        Else
            COM.Wr4x(IdDelPLC(), Reg, {CShort(If(V > 32767, V - 65536, V))})
        End If
    End Sub

    ''' <summary>Turns the variables' monitor on or off.</summary>
    Private Sub cmdMonitor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdMonitor.Click, mnMonitorVariables.Click
        cmdMonitor.Checked = Not cmdMonitor.Checked
        mnMonitorVariables.Checked = cmdMonitor.Checked
        If cmdMonitor.Checked AndAlso AC IsNot Nothing Then
            AbrirCOM(AC.Cmpl.Desc.ParaCmpl.BaudiosMon)
            If tmrMon Is Nothing Then tmrMon = New Timers.Timer(500) With {.SynchronizingObject = Me}
            If tmrMonWD Is Nothing Then tmrMonWD = New Timers.Timer(1000) With {.SynchronizingObject = Me}
            tmrMon.Start()
            tmrMonWD.Start()
        ElseIf tmrMon IsNot Nothing Then
            tmrMon.Stop()
            tmrMonWD.Stop()
            If AC IsNot Nothing Then
                For Each L As ClassLadder.LadderControl In AC.Ldr1
                    If L IsNot Nothing Then L.MonitorOn = False
                Next
            End If
        End If
    End Sub

    Private MonLeyendo As Boolean

    ''' <summary>A variable's register in the PLC, for the monitor's reads and its writes: the address plus its area's offset in the descriptor.</summary>
    Private Function Registro(ByVal Eq As ClassEQU.ClassEQU.Modelo_EQU) As UShort
        Return CUShort(Eq.Direc + AC.Cmpl.Desc.OffsetOfArea(Eq.Area))
    End Function

    ''' <summary>
    ''' One poll of the monitor: the variables of the shown table and ladder cells are grouped into
    ''' blocks of registers (clsMonitor.Grouping, Registro), each block is read from the PLC and each
    ''' value goes to its row's monitor column or its cell.
    ''' </summary>
    Private Sub tmrMon_Elapsed(ByVal sender As Object, ByVal e As Timers.ElapsedEventArgs) Handles tmrMon.Elapsed
        If MonLeyendo OrElse AC Is Nothing OrElse COM Is Nothing OrElse COM.EstaEnUso Then Exit Sub
        Dim G As DataGridView = AC.GetActive_VarGrd()
        Dim Ldr As ClassLadder.LadderControl = If(AC.CurrTabSel >= 0 AndAlso AC.CurrTabSel < AC.Ldr1.Count, AC.Ldr1(AC.CurrTabSel), Nothing)
        If G Is Nothing AndAlso Ldr Is Nothing Then Exit Sub
        MonLeyendo = True
        Dim Mon As New clsMonitor
        ' A variable (by name, or a direct address such as i0.3) of a table row or a ladder cell.
        Dim Agregar = Sub(Nombre As String, X As Integer, Y As Integer, EnLadder As Boolean)
                          Dim Eq As ClassEQU.ClassEQU.Modelo_EQU = AC.Cmpl.EQU.BuscaEQU(Nombre)
                          If Eq.Nombre Is Nothing Then
                              Eq = AC.Cmpl.AnalArg(Nombre)
                              If CInt(Eq.ModbusArea) = 255 Then Exit Sub
                          End If
                          Dim Tipo As clsMonitor.E_Tipo_a_leer = If(Eq.IsBool, clsMonitor.E_Tipo_a_leer.Bit, If(Eq.Talla = ClassEQU.ClassEQU.E_Talla.Largo, clsMonitor.E_Tipo_a_leer.DWord, If(Eq.Talla = ClassEQU.ClassEQU.E_Talla.Real, clsMonitor.E_Tipo_a_leer.Flt, clsMonitor.E_Tipo_a_leer.Word)))
                          Mon.AddItem(New clsMonitor.S_ItemLeer With {.Address = Registro(Eq), .Tipo = Tipo, .nBit = Eq.nBit, .Cell_X = X, .Cell_Y = Y, .IsLadder = EnLadder})
                      End Sub
        If G IsNot Nothing Then
            For Each R As DataGridViewRow In G.Rows
                If Not R.IsNewRow AndAlso CStr(R.Cells(0).Value) <> "" Then Agregar(CStr(R.Cells(0).Value), 0, R.Index, False)
            Next
        End If
        ' The shown cells of a ladder page, by their first argument.
        If Ldr IsNot Nothing Then
            ' Turning the monitor mode on redraws the whole ladder, so only once.
            If Not Ldr.MonitorOn Then Ldr.MonitorOn = True
            Dim V As New ClassLadder.LadderControl.S_DrawFromTo With {.RowEnd = 59, .ColEnd = 19}
            ' Mono marks no cell as displayed, and VisibleCells needs the first one: then the first rows are read.
            Try : V = Ldr.VisibleCells : Catch ex As NullReferenceException : End Try
            For y As Integer = V.RowIni To V.RowEnd
                For x As Integer = V.ColIni To V.ColEnd
                    Dim A As List(Of String) = Nothing
                    ' A network's header row has no object (LdrItmArgs throws for it).
                    Try : A = Ldr.LdrItmArgs(y, x) : Catch ex As IndexOutOfRangeException : End Try
                    If A IsNot Nothing AndAlso A.Count > 0 AndAlso A(0) <> "" Then Agregar(A(0), x, y, True)
                Next
            Next
        End If
        Mon.Grouping()
        Try
            For Each Grp As clsMonitor.s_Group In Mon.Groups
                CntMonWD = 0
                Dim Resets As Integer = _CntBusy
                Dim D As Short() = Envia.Leer(IdDelPLC(), Grp.Address, Grp.Quantity)
                If D Is Nothing Then
                    ' No answer: counted in the status bar (unless the watchdog ended the read and said so); the next poll tries again.
                    CntErrMon += 1
                    If _CntBusy = Resets Then BeginInvoke(New Action(Sub() lbSts.Text = SinPLC() & " (" & CntErrMon & ")"))
                    Exit For
                End If
                For Each It As clsMonitor.S_ItemLeer In Grp.Items
                    Dim k As Integer = It.Address - Grp.Address
                    Dim W As Integer = D(k) And &HFFFF
                    Dim L As Integer = If(k + 1 < D.Length, W Or (CInt(D(k + 1)) << 16), W)
                    Dim Txt As String
                    Select Case It.Tipo
                        Case clsMonitor.E_Tipo_a_leer.Bit : Txt = ((W >> It.nBit) And 1).ToString
                        Case clsMonitor.E_Tipo_a_leer.DWord : Txt = L.ToString
                        Case clsMonitor.E_Tipo_a_leer.Flt : Txt = BitConverter.ToSingle(BitConverter.GetBytes(L), 0).ToString
                        Case Else : Txt = CShort(D(k)).ToString
                    End Select
                    If It.IsLadder Then
                        Ldr.CellMon(It.Cell_Y, It.Cell_X) = New ClassLadder.LadderControl.MonitorData With {.Value = Txt, .IsGood = True}
                    Else
                        G.Rows(It.Cell_Y).Cells(frmEditor.e_ColsVars.Mon).Value = Txt
                    End If
                Next
            Next
            If G IsNot Nothing Then BigMon(G)
        Finally
            MonLeyendo = False
        End Try
    End Sub

    ''' <summary>
    ''' The monitor's watchdog, beside tmrMon: a read of the poll that stays stuck (or a channel that
    ''' stays busy) for more than four of its ticks, past the 3 s an answer is waited for, resets the
    ''' channel and ends the read as failed, and the status bar says so with the count of resets.
    ''' </summary>
    Private Sub tmrMonWD_Elapsed(ByVal sender As Object, ByVal e As Timers.ElapsedEventArgs) Handles tmrMonWD.Elapsed
        ' Each read of the poll, or a tick that finds the channel free, starts the count again.
        CntMonWD = If(MonLeyendo OrElse COM.EstaEnUso, CntMonWD + 1, 0)
        If CntMonWD <= 4 Then Exit Sub
        CntMonWD = 0
        _CntBusy += 1
        COM.Reset()
        ' The poll clears MonLeyendo as it returns: cleared here, a new poll could start inside the stuck one.
        Envia.Abortar()
        lbSts.Text = String.Format(Language.GetString("vb_mon_reiniciado"), _CntBusy)
    End Sub

    ''' <summary>A big display of one monitored variable (FormBigMon), on the selected row; the monitor's polls feed it.</summary>
    Private Sub mnDisplayGrande_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnDisplayGrande.Click
        If AC Is Nothing Then Exit Sub
        Dim G As DataGridView = AC.GetActive_VarGrd()
        If G Is Nothing Then Exit Sub
        If fBigMs Is Nothing Then fBigMs = New List(Of FormBigMon)
        fBigM = New FormBigMon
        fBigM.nmRow.Minimum = 1
        fBigM.nmRow.Maximum = Math.Max(1, G.RowCount)
        fBigM.nmRow.Value = If(G.CurrentRow Is Nothing, 1, G.CurrentRow.Index + 1)
        fBigMs.Add(fBigM)
        fBigM.Show(Me)
    End Sub

    ''' <summary>Each open big display shows its row's name, address, description and monitored value (in hex, 16 or 32 bits, when asked).</summary>
    Private Sub BigMon(ByVal G As DataGridView)
        If fBigMs Is Nothing Then Exit Sub
        fBigMs.RemoveAll(Function(B) B.IsDisposed)
        For Each B As FormBigMon In fBigMs
            Dim r As Integer = CInt(B.nmRow.Value) - 1
            If r < 0 OrElse r >= G.RowCount OrElse G.Rows(r).IsNewRow Then Continue For
            Dim C As DataGridViewCellCollection = G.Rows(r).Cells
            B.lbVarName.Text = CStr(C(0).Value) : B.lbVarDir.Text = CStr(C(1).Value) : B.lbVarDesc.Text = CStr(C(6).Value)
            Dim V As String = CStr(C(frmEditor.e_ColsVars.Mon).Value)
            Dim N As Long
            If B.chkHex.Checked AndAlso Long.TryParse(V, N) Then V = If(B.op32.Checked, (N And &HFFFFFFFFL).ToString("X8"), (N And &HFFFFL).ToString("X4"))
            B.lbDisp.Text = V
        Next
    End Sub

    ''' <summary>Follows the compiled program line by line (FormDbg1, fed from cmpl.dbg).</summary>
    Private Sub mnMonitorDepuración_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnMonitorDepuración.Click
        If AC Is Nothing Then Exit Sub
        Dim Dbg As String = AC.Prj.RutaProyecto & "cmpl.dbg"
        If Not AC.Cmpl.EstaCompilado OrElse Not File.Exists(Dbg) Then
            AC.AddCmpMsg(Language.GetString("vb_noEstaCompilado"), False)
            Exit Sub
        End If
        frmDbg = New FormDbg1 With {.ActiveChild = AC}
        frmDbg._Dep = File.ReadAllLines(Dbg)
        ' The variables to choose the eight watched ones from.
        AC.Grid2EQU()
        frmDbg.lstEqus.Items.AddRange(AC.Cmpl.ListadoNombresEQU)
        frmDbg.lstEqus.Items.AddRange(AC.Cmpl.ListadoNombresEQUsFijos)
        AC._DbgMon = True
        frmDbg.Show(Me)
    End Sub

    ''' <summary>While the debug monitor reads the PLC, the project's code pages can't be edited.</summary>
    Private Sub frmDbg_ImpedirCambios() Handles frmDbg.ImpedirCambios
        EdicionDePaginas(False)
    End Sub

    Private Sub frmDbg_PermitirCambios() Handles frmDbg.PermitirCambios
        EdicionDePaginas(True)
    End Sub

    Private Sub frmDbg_Cerrando() Handles frmDbg.Cerrando
        If AC IsNot Nothing Then AC._DbgMon = False
        frmDbg = Nothing
    End Sub

    Private Sub EdicionDePaginas(ByVal Permitida As Boolean)
        If AC Is Nothing Then Exit Sub
        For Each R In AC.Rtf1.Where(Function(X) X IsNot Nothing)
            R.IsReadOnly = Not Permitida
        Next
    End Sub

    ''' <summary>The parallel and serial expansion buses of the active project (FormExpP).</summary>
    Private Sub cmdExpP_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdExpP.Click
        If AC Is Nothing Then Exit Sub
        Using F As New FormExpP
            F.SetCmpl(AC.Cmpl)
            F.ExpAsDesc = AC.ExpS.IO_Exps
            ' A parallel slot's combo (cbExp) lists the models in e_Modelo_P's order, so its index is the model.
            For i As Integer = 0 To F.cbExp.Count - 1
                F.cbExp(i).SelectedIndex = AC.ExpP(i)
            Next
            If F.ShowDialog() <> DialogResult.OK Then Exit Sub
            For i As Integer = 0 To F.cbExp.Count - 1
                AC.ExpP(i) = CType(F.cbExp(i).SelectedIndex, ClassPLC.clsCP22x.e_Modelo_P)
            Next
            AC.ExpS.IO_Exps = F.GetExpAsDesc()
            AC.MekeChanged(0)
        End Using
    End Sub

    ''' <summary>The File menu's recent list: the newest file in mnLastFile1 (the list keeps it last), its path in Tag, unused slots hidden.</summary>
    Private Shared Sub RecentFiles_HasChanged() Handles RecentFiles.HasChanged
        Dim LastFile As List(Of ToolStripMenuItem) = GL.FrmMain.LastFile
        For i As Integer = 0 To LastFile.Count - 1
            Dim Pos As Integer = RecentFiles.ItemsCount - 1 - i
            LastFile(i).Visible = Pos >= 0
            If Pos >= 0 Then
                LastFile(i).Text = Path.GetFileName(RecentFiles(Pos).Archivo)
                LastFile(i).Tag = RecentFiles(Pos).Archivo
                LastFile(i).ToolTipText = RecentFiles(Pos).Archivo
            End If
        Next
    End Sub

    Private Sub mnEspañol_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnEspañol.Click
        SetIdioma("es-AR")
    End Sub

    Private Sub mnEnglish_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnEnglish.Click
        SetIdioma("en-US")
    End Sub

    Private Sub mnPortuguês_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnPortuguês.Click
        SetIdioma("pt-PT")
    End Sub

    ''' <summary>Keeps the language in the settings, shows its flag, and gives the window's messages in it.</summary>
    Private Sub SetIdioma(ByVal Idioma As String)
        My.Settings.idioma = Idioma
        My.Settings.Save()
        HotSetLang()
        Language.SetCulture(Idioma)
    End Sub

    Private Sub mnIniciarMaximizadoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnIniciarMaximizadoToolStripMenuItem.Click
        GL.IniciarMaximizado = mnIniciarMaximizadoToolStripMenuItem.Checked
    End Sub

    ''' <summary>Turns the active editor's code and variable panels from one over the other to side by side, and back.</summary>
    Private Sub mnRotarPosiciónPaneles_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnRotarPosiciónPaneles.Click
        If AC Is Nothing Then Exit Sub
        With AC.SplitContainer1
            If .Orientation = Orientation.Horizontal Then .Orientation = Orientation.Vertical Else .Orientation = Orientation.Horizontal
        End With
    End Sub

    ''' <summary>Find in the active editor's page: the text asked in DialogFind, then the next or the previous match.</summary>
    Private Sub mnBuscar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnBuscar.Click
        If AC Is Nothing Then Exit Sub
        Using D As New DialogFind
            If D.ShowDialog(Me) <> DialogResult.OK OrElse D.txtSrch.Text = "" Then Exit Sub
            AC.BuscaTexto(Not D.chkBackward.Checked, D.chkMach.Checked, D.txtSrch.Text, -1)
        End Using
    End Sub

    Private Sub mnBuscarSiguiente_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnBuscarSiguiente.Click
        If AC IsNot Nothing Then AC.BuscaTexto(True, False, "", -1)
    End Sub

    Private Sub mnBuscarAnterior_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnBuscarAnterior.Click
        If AC IsNot Nothing Then AC.BuscaTexto(False, False, "", -1)
    End Sub

    ''' <summary>Puts the caret on the line asked for (counted from 1) of the active code page.</summary>
    Private Sub mnIrALaLínea_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnIrALaLínea.Click
        Dim P = PaginaActiva()
        If P Is Nothing Then Exit Sub
        Dim N As Integer
        If Integer.TryParse(Interaction.InputBox(mnIrALaLínea.Text, mnIrALaLínea.Text), N) AndAlso N > 0 Then P.ActiveTextAreaControl.JumpTo(N - 1)
    End Sub

    ''' <summary>The toolbar's bookmark buttons do what the active editor's bookmark menu does.</summary>
    Private Sub cmdBookMark_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBookMark.Click
        If AC IsNot Nothing Then AC.mnAlternarMarcador.PerformClick()
    End Sub

    Private Sub cmdNextBM_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdNextBM.Click
        If AC IsNot Nothing Then AC.mnBMSiguiente.PerformClick()
    End Sub

    Private Sub cmdPrevBM_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPrevBM.Click
        If AC IsNot Nothing Then AC.mnBMAnterior.PerformClick()
    End Sub

    Private Sub cmdDelBM_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDelBM.Click
        If AC IsNot Nothing Then AC.mnBMBorrarTodos.PerformClick()
    End Sub

    ''' <summary>Automatic sizing of the variables (AutoIdent) on or off for the active editor; the button shows which.</summary>
    Private Sub cmdIdent_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdIdent.Click
        If AC Is Nothing Then Exit Sub
        AC.AutoIdent = Not AC.AutoIdent
        cmdIdent.Image = ImageList1.Images(If(AC.AutoIdent, "AutoIdent.bmp", "NoAutoIdent.bmp"))
    End Sub

    Private Sub mnSímbolos_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnSímbolos.Click
        mnDocSymbol_Click(sender, e)
    End Sub

    ''' <summary>Upper case, lower case, capitals and indent of the selected text of the active page (the editor's actions).</summary>
    Private Sub mnAMayúsculas_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnAMayúsculas.Click
        EnPagina(New ICSharpCode.TextEditor.Actions.ToUpperCase)
    End Sub

    Private Sub mnAMinúsculas_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnAMinúsculas.Click
        EnPagina(New ICSharpCode.TextEditor.Actions.ToLowerCase)
    End Sub

    Private Sub mnCapitalizar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnCapitalizar.Click
        EnPagina(New ICSharpCode.TextEditor.Actions.CapitalizeAction)
    End Sub

    Private Sub mnIdentar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnIdentar.Click
        EnPagina(New ICSharpCode.TextEditor.Actions.IndentSelection)
    End Sub

    ''' <summary>
    ''' Underlined or negated (overlined, as a negated signal is written) selected text of the
    ''' active page: each of its characters takes the combining mark below or above it.
    ''' </summary>
    Private Sub mnSubrayado_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnSubrayado.Click
        MarcarSeleccion(ChrW(&H332))
    End Sub

    Private Sub mnNegado_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnNegado.Click
        MarcarSeleccion(ChrW(&H305))
    End Sub

    Private Sub MarcarSeleccion(ByVal Marca As Char)
        Dim P = PaginaActiva()
        If P Is Nothing Then Exit Sub
        With P.ActiveTextAreaControl
            Dim Texto As String = .SelectionManager.SelectedText
            If Texto = "" Then Exit Sub
            .SelectionManager.RemoveSelectedText()
            .Document.Insert(.Caret.Offset, String.Concat(Texto.Select(Function(C) If(Char.IsWhiteSpace(C), CStr(C), C & Marca))))
        End With
    End Sub

    Private Sub EnPagina(ByVal Accion As ICSharpCode.TextEditor.Actions.IEditAction)
        Dim P = PaginaActiva()
        If P IsNot Nothing Then Accion.Execute(P.ActiveTextAreaControl.TextArea)
    End Sub

    ''' <summary>The active project's shown code page, or Nothing.</summary>
    Private Function PaginaActiva() As ICSharpCode.TextEditor.TextEditorControl
        Return If(AC Is Nothing, Nothing, AC.PaginaTexto())
    End Function

    ''' <summary>Help > About: the program's title, version and copyright (FormLic).</summary>
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AboutToolStripMenuItem.Click
        Using F As New FormLic
            F.ShowDialog(Me)
        End Using
    End Sub

    Private Sub cmdAddTab_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAddTab.Click
        If AC IsNot Nothing Then AC.mnAñadirPestaña.PerformClick()
    End Sub

    ''' <summary>The listing of the last compile (cmpl.dbg) in FormViewFile; a double click on a line with a position goes to its code.</summary>
    Private Sub mnVerÚltimaDepuración_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnVerÚltimaDepuración.Click
        If AC Is Nothing Then Exit Sub
        Dim Dbg As String = AC.Prj.RutaProyecto & "cmpl.dbg"
        If Not File.Exists(Dbg) Then
            AC.AddCmpMsg(Language.GetString("vb_noEstaCompilado"), False)
            Exit Sub
        End If
        If SeeDbgFile Is Nothing OrElse SeeDbgFile.IsDisposed Then SeeDbgFile = New FormViewFile
        SeeDbgFile.CurrentFile = Dbg
        SeeDbgFile.Text = Dbg
        SeeDbgFile.Show(Me)
        SeeDbgFile.cmdRefreshFile.PerformClick()
    End Sub

    ''' <summary>A listing line's "#@X_Y_B_T" (as the compiler writes it: x, line or y, network, page): that page and line, or on a ladder page that cell.</summary>
    Private Sub SeeDbgFile_JumpToCode(ByVal X_Y_B_T As String) Handles SeeDbgFile.JumpToCode
        If AC Is Nothing Then Exit Sub
        Dim P As String() = X_Y_B_T.Substring(X_Y_B_T.IndexOf("@") + 1).Split("_"c)
        If P.Length < 4 Then Exit Sub
        Dim X As Integer = CInt(Val(P(0))), Y As Integer = CInt(Val(P(1))), Blk As Integer = CInt(Val(P(2))), Tab As Integer = CInt(Val(P(3)))
        If Tab < 0 Or Tab >= AC.tabCode.TabCount Then Exit Sub
        AC.tabCode.SelectedIndex = Tab
        If AC.Ldr1(Tab) IsNot Nothing AndAlso Blk >= 0 Then
            AC.Ldr1(Tab).SeleccionarCelda(AC.Ldr1(Tab).Item2Coordenadas(Blk, X, Y), True)
        ElseIf AC.Rtf1(Tab) IsNot Nothing Then
            AC.Rtf1(Tab).ActiveTextAreaControl.JumpTo(Y)
        End If
    End Sub

    ''' <summary>Insert > instruction, variable, fixed variable or jump destination: the active page's pick list at the caret.</summary>
    Private Sub mnInsertarInstrucción_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnInsertarInstrucción.Click
        ListaEnPagina(frmEditor.E_AutocompleteMode.Inst)
    End Sub

    Private Sub mnInsertarEQU_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnInsertarEQU.Click
        ListaEnPagina(frmEditor.E_AutocompleteMode.EQUs)
    End Sub

    Private Sub mnInsertarEQUFijo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnInsertarEQUFijo.Click
        ListaEnPagina(frmEditor.E_AutocompleteMode.FixedEQUs)
    End Sub

    Private Sub mnInsertarDestinoDeSalto_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnInsertarDestinoDeSalto.Click
        ListaEnPagina(frmEditor.E_AutocompleteMode.Jumps)
    End Sub

    Private Sub ListaEnPagina(ByVal Modo As frmEditor.E_AutocompleteMode)
        If AC IsNot Nothing AndAlso AC.CurrTabSel >= 0 Then AC.Autocomplete(AC.CurrTabSel, Modo)
    End Sub

    ''' <summary>Export of the active project's variables for an HMI panel (FormEasyBuilderExp).</summary>
    Private Sub ExportEasyBuilderToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExportEasyBuilderToolStripMenuItem.Click
        If AC Is Nothing Then Exit Sub
        AC.Grid2EQU()
        Dim F As New FormEasyBuilderExp With {.AC = AC}
        F.ShowDialog(Me)
    End Sub

    ''' <summary>Insert > the instruction or the variable chosen in the menu's lists, at the caret of the active page.</summary>
    Private Sub mnInstruccionePegar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnInstruccionePegar.Click
        PegarEnPagina(cbInstrucciones.Text)
    End Sub

    Private Sub mnPegarEQUPrg_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnPegarEQUPrg.Click
        PegarEnPagina(cbEQU.Text)
    End Sub

    Private Sub PegarEnPagina(ByVal Texto As String)
        Dim P = PaginaActiva()
        If Texto = "" OrElse P Is Nothing Then Exit Sub
        With P.ActiveTextAreaControl
            Dim Ini As Integer = .Caret.Offset
            .Document.Insert(Ini, Texto)
            ' The caret goes after what was inserted, so a second insert follows the first.
            .Caret.Position = .Document.OffsetToPosition(Ini + Texto.Length)
        End With
    End Sub

    ''' <summary>The variables of the active project, to choose one to insert.</summary>
    Private Sub mnEQUsSeleccionar_DropDownOpening(ByVal sender As Object, ByVal e As EventArgs) Handles mnEQUsSeleccionar.DropDownOpening
        If AC Is Nothing Then Exit Sub
        AC.Grid2EQU()
        cbEQU.Items.Clear()
        cbEQU.Items.AddRange(AC.Cmpl.ListadoNombresEQU())
    End Sub

    Private Sub mnBuscarEQUEnTodas_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnBuscarEQUEnTodas.Click
        If AC IsNot Nothing Then AC.mnBuscarEnTodasGrid.PerformClick()
    End Sub

#Region "PLC memory and flash"

    Private Sub mnSalvarMemoria_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnSalvarMemoria.Click
        SalvarMemoria(ClassEQU.ClassEQU.Area_de_EQU.V)
    End Sub

    Private Sub mnSalvarMemoriaRetentiva_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnSalvarMemoriaRetentiva.Click
        SalvarMemoria(ClassEQU.ClassEQU.Area_de_EQU.M)
    End Sub

    Private Sub mnRecuperarMemoria_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnRecuperarMemoria.Click
        RecuperarMemoria(ClassEQU.ClassEQU.Area_de_EQU.V)
    End Sub

    Private Sub mnRecuperarMemoriaRetentiva_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnRecuperarMemoriaRetentiva.Click
        RecuperarMemoria(ClassEQU.ClassEQU.Area_de_EQU.M)
    End Sub

    ' The registers of the PLC's memory (V) or retentive memory (M), as the descriptor places them.
    Private Function AreaDeMemoria(ByVal Area As ClassEQU.ClassEQU.Area_de_EQU) As KeyValuePair(Of UShort, Integer)
        Return New KeyValuePair(Of UShort, Integer)(CUShort(AC.Cmpl.Desc.OffsetOfArea(Area)), If(Area = ClassEQU.ClassEQU.Area_de_EQU.M, AC.Cmpl.Desc.ParaCmpl.AreaM, AC.Cmpl.Desc.ParaCmpl.AreaV))
    End Function

    ''' <summary>Reads an area of the PLC's memory and saves it to a file, a register per line ("register value").</summary>
    Private Sub SalvarMemoria(ByVal Area As ClassEQU.ClassEQU.Area_de_EQU)
        If AC Is Nothing Then Exit Sub
        Dim Fic As String
        Using D As New SaveFileDialog With {.Filter = "Mem (*.mem)|*.mem", .FileName = Area.ToString & ".mem"}
            If D.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            Fic = D.FileName
        End Using
        AbrirCOM(AC.Cmpl.BaudiosProg)
        Dim A = AreaDeMemoria(Area)
        Dim S As New System.Text.StringBuilder
        For k As Integer = 0 To A.Value - 1 Step 100
            Dim D As Short() = Envia.Leer(IdDelPLC(), CUShort(A.Key + k), Math.Min(100, A.Value - k))
            If D Is Nothing Then AC.AddCmpMsg("(X) " & SinPLC(), False) : Exit Sub
            For j As Integer = 0 To D.Length - 1
                S.Append(A.Key + k + j).Append(" ").Append(D(j)).Append(vbCrLf)
            Next
        Next
        File.WriteAllText(Fic, S.ToString)
        AC.AddCmpMsg("(i) " & Fic, False)
    End Sub

    ''' <summary>Writes a saved area back to the PLC.</summary>
    Private Sub RecuperarMemoria(ByVal Area As ClassEQU.ClassEQU.Area_de_EQU)
        If AC Is Nothing Then Exit Sub
        Dim Fic As String
        Using D As New OpenFileDialog With {.Filter = "Mem (*.mem)|*.mem", .CheckFileExists = True}
            If D.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            Fic = D.FileName
        End Using
        AbrirCOM(AC.Cmpl.BaudiosProg)
        Dim Regs As New List(Of KeyValuePair(Of Integer, Short))
        For Each L As String In File.ReadAllLines(Fic)
            Dim P() As String = L.Split(" "c)
            Dim R As UShort, V As Short
            ' A file that isn't a memory file (a register and its value a line) is refused, and nothing is written.
            If P.Length <> 2 OrElse Not UShort.TryParse(P(0), R) OrElse Not Short.TryParse(P(1), V) Then AC.AddCmpMsg("(X) " & Language.GetString("vb_no_recono") & " " & Fic, False) : Exit Sub
            Regs.Add(New KeyValuePair(Of Integer, Short)(R, V))
        Next
        ' Consecutive registers go in blocks of up to 100.
        Dim k As Integer = 0
        Do While k < Regs.Count
            Dim n As Integer = 1
            Do While k + n < Regs.Count AndAlso n < 100 AndAlso Regs(k + n).Key = Regs(k).Key + n
                n += 1
            Loop
            If Not Envia.Escribir(IdDelPLC(), CUShort(Regs(k).Key), Regs.Skip(k).Take(n).Select(Function(R) R.Value).ToArray) Then AC.AddCmpMsg("(X) " & SinPLC(), False) : Exit Sub
            k += n
        Loop
        AC.AddCmpMsg("(i) " & Fic, False)
    End Sub

    ''' <summary>The developer tools (erasing the flash) show only when the licence allows them.</summary>
    Private Sub ToolsMenu_DropDownOpening(ByVal sender As Object, ByVal e As EventArgs) Handles ToolsMenu.DropDownOpening
        mnBorrarFlashTool.Visible = _ShowDevTool
    End Sub

    ''' <summary>A developer tool: erases the program in the PLC's flash (stopped, its program length becomes 0).</summary>
    Private Sub mnBorrarFlashTool_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnBorrarFlashTool.Click
        If AC Is Nothing Or Not _ShowDevTool Then Exit Sub
        AbrirCOM(AC.Cmpl.BaudiosProg)
        Dim ID As Byte = IdDelPLC()
        If Not (Envia.RunStop(ID, False) AndAlso Envia.Escribir(ID, clsEnviaPrg.RegLargo, {0})) Then AC.AddCmpMsg("(X) " & SinPLC(), False)
    End Sub

#End Region

    ''' <summary>The status bar's channel list: the serial ports there are now, and Ethernet.</summary>
    Private Sub ddCom_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ddCom.Click
        ScanForSerialPorts()
    End Sub

    ''' <summary>A channel chosen in the list becomes the program's, as in Tools > Canal Programación.</summary>
    Private Sub ddCom_DropDownItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles ddCom.DropDownItemClicked
        Dim Nombre As String = e.ClickedItem.Text
        If Nombre = "Ethernet" Then
            GL.COM.CanalPrg = clsEnviaPrg.e_Canal.Ethernet
        Else
            Dim N As Integer
            If Not Integer.TryParse(New String(Nombre.Reverse.TakeWhile(AddressOf Char.IsDigit).Reverse.ToArray), N) Then Exit Sub
            GL.COM.CanalPrg = clsEnviaPrg.e_Canal.Serie
            GL.COM.PuertoSerie = N
        End If
        AbrirCOM(0)
        ddCom.Text = Nombre
        lbSts.BackColor = SystemColors.Control
        lbSts.Text = Nombre
    End Sub

#Region "Finding the PLC"

    ''' <summary>The search for PLCs on the channels (FormBuscaPLC).</summary>
    Private Sub cmdBuscaPLC_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBuscaPLC.Click
        frmBPLC = New FormBuscaPLC
        frmBPLC.Show(Me)
    End Sub

    Private Sub frmBPLC_ID_Detectada(ByVal ID As Byte) Handles frmBPLC.ID_Detectada
        GL._IdDetectada = ID
    End Sub

    ''' <summary>A PLC found ("model_ROM_version.DSC") becomes the active project's: its ID, model and ROM.</summary>
    Private Sub frmBPLC_ID_Modelo(ByVal ID As Byte, ByVal DefROM As String) Handles frmBPLC.ID_Modelo, frmBusMin.ID_Modelo
        If AC Is Nothing Then Exit Sub
        Dim Ar() As String = Split(Path.GetFileNameWithoutExtension(DefROM), "_")
        If Ar.Length < 3 OrElse Not AC.cbCPU.Items.Contains(Ar(0)) Then
            MessageBox.Show(String.Format(Language.GetString("vb_no_modelo"), DefROM), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If ID >= 1 Then AC.cbIdPLC.SelectedIndex = ID - 1
        AC.cbCPU.SelectedItem = Ar(0)
        If Not AC.cbROMPLC.Items.Contains(Ar(2)) Then
            MessageBox.Show(String.Format(Language.GetString("vb_no_ROM"), DefROM), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        AC.cbROMPLC.SelectedItem = Ar(2)
    End Sub

#End Region
End Class
