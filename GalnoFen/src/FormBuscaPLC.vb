' Scans for a PLC over Modbus, either on a serial port across the checked baud rates (optionally
' stepping IDs 1 to 255) or over Ethernet, then reads its identification fields into a list. A 300
' ms timer drives a stage machine held in Etapa. Each tick sends at most one request, and only
' while MB is idle. MB's events (register reply, identification replies, communication and CRC
' errors) advance the stage, baud index or ID. Results are checked against the active editor
' project, and mismatches are marked with "!=". On completion the form offers a new project or
' raises ID_Modelo for the open one.
Imports System.IO.Ports
Imports System.Threading
Imports System.Globalization

Public Class FormBuscaPLC

    ''' <summary>
    ''' Raised by cmdToROM with the found ID and a description file name built as model &amp;
    ''' "_ROM_" &amp; rom &amp; ".DSC".
    ''' </summary>
    Public Event ID_Modelo(ByVal ID As Byte, ByVal DefROM As String)
    ''' <summary>
    ''' Raised as soon as a register reply arrives, carrying the ID taken from that reply rather
    ''' than the one requested.
    ''' </summary>
    Public Event ID_Detectada(ByVal ID As Byte)

    ''' <summary>
    ''' LeePass (&amp;HFA) is also sent as the identification step number in its stage, and the
    ''' Identific handler matches it as NextMsg - 1, so changing its value breaks password reading.
    ''' </summary>
    Private Enum E_Etapa
        Busca_ID
        Identificando
        DetectarPass
        FechaHora
        LeePass = &HFA
        Terminado = &HFF
    End Enum

    Private resources As New System.ComponentModel.ComponentResourceManager(GetType(FormBuscaPLC))

    ''' <summary>
    ''' Reconfigured by SetPort before the search, password and date requests; its events drive
    ''' every stage change except the timer's own.
    ''' </summary>
    Private WithEvents MB As New ClassComMB.ComMB(Nothing)

    Dim Ayuda As Help
    ''' <summary>
    ''' Baud rates rebuilt by ArmaBusqueda from the checkboxes in ascending order; iB indexes the
    ''' one currently tried.
    ''' </summary>
    Private cBaud As New List(Of Integer)
    Private iB As Integer
    Private ID As Byte
    Private Puerto As String
    Private Completado As Boolean
    Private Etapa As E_Etapa
    ''' <summary>
    ''' Identification step sent to DeviceIdentification: 0 to 8 in the full identification, 7 for
    ''' the password flag, 8 for the ROM date, and 250 to read the password.
    ''' </summary>
    Private PasoIde As Int32
    Private _Modelo As String
    Private _ROM As String

    Private Delegate Sub DelMsg(ByVal M As String)
    Private Delegate Sub DelClick()
    Private Delegate Sub DelLb(ByVal M As String, ByVal Sender As Object)

    Dim _Lee_pass As Boolean
    Private _CntTimeOut As Integer
    ''' <summary>
    ''' Becomes True after the first read of a search, so SetPort keeps the ID advanced by
    ''' NextItemSearch instead of reloading it from cbIDs.
    ''' </summary>
    Private _BuscandoID As Boolean


    ''' <summary>
    ''' Escape stops a running search (cmdBuscar is disabled only while one runs) or closes the form
    ''' otherwise; Return starts a search when allowed.
    ''' </summary>
    Private Sub FormBuscaPLC_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            If cmdBuscar.Enabled = False Then
                cmdDetener.PerformClick()
            Else
                cmdExit.PerformClick()
            End If
        End If
        If e.KeyChar = ChrW(Keys.Return) Then
            If cmdBuscar.Enabled Then cmdBuscar.PerformClick()
        End If
    End Sub


    Dim Language As formbuscaplcLang

    Private Sub FormBuscaPLC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Language = New formbuscaplcLang(My.Settings.idioma)


        ' The saved COM number is matched as "COMn" against the port names; with no ports,
        ' searching is disabled until Ethernet is chosen.
        cbPuerto.Items.AddRange(MB.Puertos)
        Dim pos As Integer
        If cbPuerto.Items.Count <> 0 Then
            cbPuerto.SelectedIndex = 0
            Dim str As String = "COM" & GL.COM.PuertoSerie.ToString
            ' Searched from the first item (Mono never returns from a search started after item 0 that finds nothing).
            pos = cbPuerto.FindStringExact(str)
            If pos >= 0 Then
                cbPuerto.SelectedIndex = pos
            End If
        Else
            MsgDele(Language.GetString("vb_noPuertos"))
            cmdBuscar.Enabled = False
        End If

        ' The ID list holds 1 to 255, so index 0 selects ID 1.
        For pos = 1 To 255
            Me.cbIDs.Items.Add(pos.ToString)
        Next
        Me.cbIDs.SelectedIndex = 0

        Me.txtIP.Text = GL.COM.IP
        Me.txtIpPort.Text = GL.COM.IpPort
    End Sub

    ''' <summary>
    ''' Copies the current port, baud rate, IP settings and medium into MB, and resolves which ID to
    ''' address. Without per-ID search the ID is 0.
    ''' </summary>
    Private Sub SetPort()
        With MB
            .Parity = Parity.None
            .PuertoN = Puerto
            .StopBits = 1
            .Baudios = cBaud(iB)
            .IP_Direccion = Me.txtIP.Text
            .IP_Puerto = Me.txtIpPort.Value_Int32
            If chkUsEth.Checked Then
                .Medio = ClassComMB.ComMB.e_Medios.Ethernet
            Else
                .Medio = ClassComMB.ComMB.e_Medios.Serie
            End If

            ' In per-ID mode the combo value is read only before the first request; later calls
            ' keep the stepped ID.
            If opPorID.Checked = True Then
                If _BuscandoID Then
                Else
                    ID = CByte(cbIDs.Text)
                End If

            Else
                ID = 0
            End If
            LbDele(ID.ToString, lbID)
            LbDele(cBaud(iB).ToString, lbBaud)
        End With
    End Sub

    ''' <summary>
    ''' Disposes MB before the form so the port is released; mnSalir does the same.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        MB.Dispose()
        tmrTOut.Enabled = False
        Me.Dispose()
    End Sub
    Private Sub cmdBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscar.Click
        Try
            ' The main form's connection is closed first so the port is free for the scan; a
            ' failure there is ignored.
            GL.FrmMain.COM.CloseCOM()
            Application.DoEvents()
        Catch ex As Exception

        End Try
        If ArmaBusqueda() = False Then Exit Sub

        cmdBuscar.Enabled = False
        cmdDetener.Enabled = True
        cmdToROM.Enabled = False
        cmdToROM.Visible = False
        cmdNewPrj.Enabled = False
        cmdNewPrj.Visible = False
        chkUsEth.Enabled = False

        _Modelo = ""
        _ROM = ""
        iB = 0
        ' Each new search resets the baud index, error counter, stage and found model/ROM, so
        ' earlier results cannot enable the project buttons.
        ID = CByte(Val(cbIDs.Text))
        Completado = False
        Etapa = E_Etapa.Busca_ID
        _CntErrRx = 0
        _BuscandoID = False


        lstRtdo.Items.Clear()
        MsgDele(Language.GetString("vb_buscando"))
        _CntTimeOut = 0
        tmrTOut.Interval = 300
        tmrTOut.Start()
        Debug.Print(tmrTOut.Enabled)
    End Sub

    Private Sub cmdPausa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPausa.Click

    End Sub

    ''' <summary>
    ''' Ending a search (also reached through ClickStop from the Terminado stage) restores the
    ''' controls and releases the port held by MB.
    ''' </summary>
    Private Sub cmdDetener_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDetener.Click
        cmdBuscar.Enabled = True
        cmdDetener.Enabled = False
        chkUsEth.Enabled = True
        mnPLCConsinContraseña.Enabled = True
        Completado = True
        Etapa = E_Etapa.Terminado
        MB.ReleaseCOM()
        MsgDele(Language.GetString("vb_detenido"))
    End Sub

    ''' <summary>
    ''' With a 300 ms interval, a request still in progress after more than 10 further ticks (about
    ''' 3.3 s) makes MB reset. A tick with MB busy sends nothing, so requests never overlap.
    ''' </summary>
    Private Sub tmrTOut_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrTOut.Tick
        SyncLock tmrTOut
            If MB.EstaEnUso Then
                _CntTimeOut += 1
                If _CntTimeOut > 10 Then
                    _CntTimeOut = 0
                    MB.Reset()
                End If
                Exit Sub
            End If
            _CntTimeOut = 0
            Select Case Etapa
                Case E_Etapa.Busca_ID
                    SetPort()
                    Dim Rtdo As ClassComMB.ComMB.e_Sts_Conexion
                    With MB
                        ' A failed send only swaps the serial status picture; stepping to the next
                        ' baud rate or ID happens in the error event handlers, and a reply moves
                        ' the stage to Identificando.
                        Rtdo = .Leer(ID, 1, 1, ClassComMB.ComMB.AreasModBus.x4)
                        _BuscandoID = True

                        If Rtdo = ClassComMB.ComMB.e_Sts_Conexion.Falla Then
                            picSerie.Visible = False
                            picSerieBad.Visible = True
                        Else
                            If picSerieBad.Visible = True Then
                                picSerieBad.Visible = False
                                picSerie.Visible = True
                            End If
                        End If


                    End With
                ' One identification step per idle tick, 0 through 8. After step 8, PasoIde is 9
                ' and the next tick finishes.
                Case E_Etapa.Identificando
                    MB.DeviceIdentification(ID, PasoIde)
                    PasoIde += 1
                    If PasoIde = 7 Then
                    End If
                    If PasoIde >= 9 Then
                        Etapa = E_Etapa.Terminado
                    End If
                ' Sends only step 7 (password flag); the password itself is read next only when
                ' the licence loaded in mnPLCConsinContraseña_Click allows it.
                Case E_Etapa.DetectarPass
                    SetPort()
                    PasoIde = 7
                    MB.DeviceIdentification(ID, PasoIde)
                    If _Lee_pass Then
                        Etapa = E_Etapa.LeePass
                    Else
                        Etapa = E_Etapa.Terminado
                    End If

                Case E_Etapa.LeePass
                    PasoIde = E_Etapa.LeePass
                    MB.DeviceIdentification(ID, PasoIde)
                    Etapa = E_Etapa.Terminado
                ' Entered with PasoIde 7: the first idle tick sends step 8 and leaves PasoIde at
                ' 9, so the following tick ends the stage.
                Case E_Etapa.FechaHora
                    If PasoIde <= 8 Then
                        SetPort()
                        PasoIde = 8
                        MB.DeviceIdentification(ID, PasoIde)
                        PasoIde += 1
                    Else
                        Etapa = E_Etapa.Terminado
                    End If


                Case E_Etapa.Terminado
                    tmrTOut.Enabled = False
                    ClickStop()
                    ' The project buttons appear only when model and ROM were both reported and a
                    ' nonzero ID answered; with no open editor a new project is offered, otherwise
                    ' the open one can be retargeted.
                    If _Modelo <> "" And _ROM <> "" And ID > 0 Then
                        If GL.FrmMain.MdiChildren.Length = 0 Then
                            cmdNewPrj.Location = cmdToROM.Location
                            cmdNewPrj.Enabled = True
                            cmdNewPrj.Visible = True
                        Else
                            cmdToROM.Enabled = True
                            cmdToROM.Visible = True
                        End If

                        Debug.Print(_Modelo & "_ROM_" & _ROM & ".DSC")
                    End If
            End Select
        End SyncLock
    End Sub

    ''' <summary>
    ''' Consecutive communication errors, used to decide when to move on in non-ID searches.
    ''' </summary>
    Dim _CntErrRx As Int32

    ''' <summary>
    ''' Clicks cmdDetener on the UI thread, invoking through the form when called from another
    ''' thread.
    ''' </summary>
    Sub ClickStop()
        If cmdDetener.InvokeRequired Then
            Dim d As New DelClick(AddressOf ClickStop)
            Me.Invoke(d)
        Else
            cmdDetener.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Adds a line to the result list from any thread; Invoke waits for the UI thread, and a
    ''' Nothing message is dropped.
    ''' </summary>
    Sub MsgDele(ByVal M As String)
        If lstRtdo.InvokeRequired Then
            Dim d As New DelMsg(AddressOf MsgDele)
            Me.Invoke(d, M)
        Else
            If IsNothing(M) Then Exit Sub
            lstRtdo.Items.Add(M)
        End If
    End Sub

    ''' <summary>
    ''' Sender is typed Object, so InvokeRequired and text are resolved late-bound at run time; any
    ''' control with those members works.
    ''' </summary>
    Sub LbDele(ByVal M As String, ByVal Sender As Object)
        If Sender.InvokeRequired Then
            Dim d As New DelLb(AddressOf LbDele)
            Me.Invoke(d, M, Sender)
        Else
            Sender.text = M
        End If
    End Sub

    ''' <summary>
    ''' Tries the next baud rate, and after the last one wraps to the first and moves to the next
    ''' ID. Example: with 9600 and 19200 checked and iB = 1, iB becomes 2 ≥ 2, so iB returns to 0
    ''' and ID 5 becomes 6. The search ends after ID 255, or at once without per-ID search.
    ''' </summary>
    Sub NextItemSearch()
        iB += 1
        If iB >= cBaud.Count Then
            iB = 0
            If Me.opPorID.Checked = True Then
                If ID >= 255 Then
                    Completado = True
                    Etapa = E_Etapa.Terminado
                Else
                    ID += 1
                End If
            Else
                Completado = True
                Etapa = E_Etapa.Terminado
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns False and stops the search when no baud rate is checked; the list is empty in that
    ''' case.
    ''' </summary>
    Private Function ArmaBusqueda() As Boolean
        cBaud.Clear()
        If Me.chk4800.Checked = True Then cBaud.Add(4800)
        If Me.chk9600.Checked = True Then cBaud.Add(9600)
        If Me.chk14400.Checked = True Then cBaud.Add(14400)
        If Me.chk19200.Checked = True Then cBaud.Add(19200)
        If cBaud.Count = 0 Then
            MsgDele(Language.GetString("vb_noBaudios"))
            ClickStop()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' In per-ID mode every error moves on. Otherwise the search gives up on a baud rate only after
    ''' three consecutive errors; the counter is cleared by cmdBuscar_Click or here.
    ''' </summary>
    Private Sub MB_ErrorComunicacion1(ByVal nRxBytes As Integer, ByVal RxBytes() As Byte) Handles MB.ErrorComunication

        _CntErrRx += 1
        If Me.opPorID.Checked Then NextItemSearch()

        If _CntErrRx > 2 Then
            _CntErrRx = 0
            If Not Me.opPorID.Checked Then NextItemSearch()
        End If

    End Sub

    ''' <summary>
    ''' A CRC error advances only in per-ID mode; otherwise the next tick retries the same settings.
    ''' </summary>
    Private Sub MB_ErrorCRC(ByVal nRxBytes As Integer, ByVal RxBytes() As Byte) Handles MB.ErrorCRC
        If Me.opPorID.Checked Then NextItemSearch()
    End Sub

    ''' <summary>
    ''' NextMsg is one past the step that produced Msg, so subtracting 1 selects the field. The
    ''' culture is set because the event may run on MB's thread.
    ''' </summary>
    Private Sub MB_Identific(ByVal Msg As String, ByVal NextMsg As Integer) Handles MB.Identific
        Dim s As String = ""
        Thread.CurrentThread.CurrentCulture = New CultureInfo(My.Settings.idioma)
        Thread.CurrentThread.CurrentUICulture = New CultureInfo(My.Settings.idioma)

        Select Case NextMsg - 1

            Case 0
                MsgDele(Language.GetString("vb_fabricante") & Msg)
            Case 1
                Dim s1 As String = Language.GetString("vb_modelo") & Msg



                ' Pads so the mismatch note starts near column 20; the note appears only when an
                ' editor is open and its CPU differs from the reported model.
                Dim l As Integer = 20 - s1.Length
                If GL.FrmMain.MdiChildren.Length > 0 Then
                    Dim fe As frmEditor = CType(GL.FrmMain.ActiveMdiChild, frmEditor)
                    If fe.Prj.CPU <> Msg Then
                        s = Space(l) & "!= " & fe.Prj.CPU & " @ " & fe.Prj.NombreProyecto
                    End If
                End If
                MsgDele(s1 & s)

                _Modelo = Msg

            Case 2
                Dim s0 As String = Language.GetString("vb_romBios") & Msg
                MsgDele(s0 & s)
            Case 3
                MsgDele(Language.GetString("vb_web") & Msg)
            Case 4
                MsgDele(Language.GetString("vb_nombre") & Msg)
            Case 5
                MsgDele(Language.GetString("vb_rom") & Msg)
            Case 6

                ' The stored ROM has dots removed for file names. The project's ROM gets a dot
                ' after its first character before comparing with the raw reply, e.g. "21" becomes
                ' "2.1" and matches a reply of "2.1", while _ROM is "21".
                _ROM = Msg.Replace(".", "")

                Dim s1 As String = Language.GetString("vb_romDef") & _ROM
                Dim l As Integer = 28 - s1.Length
                If GL.FrmMain.MdiChildren.Length > 0 Then
                    Dim fe As frmEditor = CType(GL.FrmMain.ActiveMdiChild, frmEditor)
                    Dim ROM As String = fe.Prj.ROM
                    If ROM.IndexOf(".") < 0 Then
                        ROM = ROM.Insert(1, ".")
                    End If
                    If ROM <> Msg Then
                        s = Space(l) & "!= " & fe.Prj.ROM & " @ " & fe.Prj.NombreProyecto
                    End If
                End If

                MsgDele(s1 & s)

            Case 7
                ' A reply of the single character &HFF means a password is set; anything else is
                ' reported as no password.
                If Msg = ChrW(&HFF) Then
                    MsgDele(Language.GetString("vb_passActiva"))
                Else
                    MsgDele(Language.GetString("vb_noPass"))
                End If
            Case 8
                MsgDele(Language.GetString("vb_fechaROM") & Msg)
            Case E_Etapa.LeePass
                Dim b() As Byte
                b = System.Text.Encoding.Default.GetBytes(Msg)
                ' Needs at least two bytes from Msg; the first two are read as an unsigned 16-bit
                ' value in the machine's byte order.
                Dim u16 As UInt16 = BitConverter.ToUInt16(b, 0)
                MsgDele(Language.GetString("vb_password") & u16.ToString)
            Case Else
                Debug.Print(Msg)
        End Select
    End Sub

    ''' <summary>
    ''' A register reply ends the ID search. The ID is taken from the reply, so a search started
    ''' with ID 0 still learns the real address.
    ''' </summary>
    Private Sub MB_Recibido4x(ByVal data() As Int16, ByVal nRxBytes As Integer) Handles MB.Recibido4x
        Dim s As String = ""
        Thread.CurrentThread.CurrentCulture = New CultureInfo(My.Settings.idioma)
        Thread.CurrentThread.CurrentUICulture = New CultureInfo(My.Settings.idioma)

        Completado = True
        MsgDele(Language.GetString("vb_hallado"))
        ID = MB.IdEnRespuesta

        RaiseEvent ID_Detectada(ID)

        ' The leading "*" makes lstRtdo_DrawItem draw a flag icon (or an error icon if a mismatch
        ' note follows) and hide the asterisk.
        Dim s1 As String = "*   ID = " & ID.ToString
        Dim l As Integer = 20 - s1.Length
        If GL.FrmMain.MdiChildren.Length > 0 Then
            Dim fe As frmEditor = CType(GL.FrmMain.ActiveMdiChild, frmEditor)
            If fe.Prj.IdPLC <> ID Then
                s = Space(l) & "!= " & fe.Prj.IdPLC.ToString & " @ " & fe.Prj.NombreProyecto
            End If
        End If
        MsgDele(s1 & s)
        MsgDele(Language.GetString("vb_identificado"))

        ' Restarts identification at step 0 so the next idle tick requests the first field.
        PasoIde = 0

        Etapa = E_Etapa.Identificando
    End Sub

    Private Sub cbPuerto_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbPuerto.SelectedIndexChanged
        Puerto = cbPuerto.Text
    End Sub

    Private Sub cmdToROM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdToROM.Click
        RaiseEvent ID_Modelo(ID, _Modelo & "_ROM_" & _ROM & ".DSC")
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Ethernet disables port and baud choices and enables the IP fields. Searching is always
    ''' possible over Ethernet, but over serial only if a port exists.
    ''' </summary>
    Private Sub chkUsEth_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUsEth.CheckedChanged
        Me.cbPuerto.Enabled = Not chkUsEth.Checked
        Me.chk14400.Enabled = Not chkUsEth.Checked
        Me.chk19200.Enabled = Not chkUsEth.Checked
        Me.chk4800.Enabled = Not chkUsEth.Checked
        Me.chk9600.Enabled = Not chkUsEth.Checked

        Me.txtIP.Enabled = chkUsEth.Checked
        Me.txtIpPort.Enabled = chkUsEth.Checked

        If chkUsEth.Checked Then
            cmdBuscar.Enabled = True
        Else
            cmdBuscar.Enabled = cbPuerto.Items.Count > 0
        End If

        picNet.Visible = chkUsEth.Checked
        picSerie.Visible = Not picNet.Visible
    End Sub

    Private Sub mnBuscarDetectarPLC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnBuscarDetectarPLC.Click
        cmdBuscar_Click(cmdBuscar, Nothing)
    End Sub

    ''' <summary>
    ''' Reads only the ROM date (step 8) without searching IDs; the ID comes from the combo, or 0
    ''' without per-ID search.
    ''' </summary>
    Private Sub mnFechaROM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnFechaROM.Click
        If ArmaBusqueda() = False Then Exit Sub

        cmdBuscar.Enabled = False
        cmdDetener.Enabled = True
        cmdToROM.Enabled = False
        cmdToROM.Visible = False
        cmdNewPrj.Enabled = False
        cmdNewPrj.Visible = False
        mnPLCConsinContraseña.Enabled = False
        iB = 0
        If opPorID.Checked = False Then
            ID = 0
        Else
            ID = CByte(cbIDs.Text)
        End If

        Completado = False
        Etapa = E_Etapa.FechaHora
        PasoIde = 7
        lstRtdo.Items.Clear()
        MsgDele(Language.GetString("vb_buscando2"))
        tmrTOut.Interval = 300
        tmrTOut.Start()
    End Sub

    ''' <summary>
    ''' Reads the password flag, then the password when the licence file in the app data folder
    ''' grants Permiso_leer_pas.
    ''' </summary>
    Private Sub mnPLCConsinContraseña_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnPLCConsinContraseña.Click
        If ArmaBusqueda() = False Then Exit Sub


        cmdBuscar.Enabled = False
        cmdDetener.Enabled = True
        cmdToROM.Enabled = False
        cmdToROM.Visible = False
        cmdNewPrj.Enabled = False
        cmdNewPrj.Visible = False

        mnPLCConsinContraseña.Enabled = False

        _Modelo = ""
        _ROM = ""

        Dim l As New ClassLicWEd.ClassLicWE
        l.ArchivoLic = "WnEdt.lic"
        l.RutaArchivos = GL.RutaAppData
        l.Load()

        _Lee_pass = l.Permiso_leer_pas
        l = Nothing

        iB = 0
        If opPorID.Checked = False Then
            ID = 0
        Else
            ID = CByte(cbIDs.Text)
        End If

        Completado = False
        Etapa = E_Etapa.DetectarPass
        lstRtdo.Items.Clear()
        MsgDele(Language.GetString("vb_buscando2"))
        tmrTOut.Interval = 300
        tmrTOut.Start()
    End Sub

    Private Sub mnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnSalir.Click
        MB.Dispose()
        tmrTOut.Enabled = False
        Me.Dispose()
    End Sub

    Private Sub mnCopiarAlPortapapeles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnCopiarAlPortapapeles.Click
        If lstRtdo.Items.Count > 0 Then
            Dim s As String = ""
            ' Items are joined with CR LF, including after the last one.
            For x As Integer = 0 To lstRtdo.Items.Count - 1
                s += lstRtdo.Items(x).ToString & Chr(13) & Chr(10)
            Next
            Clipboard.SetText(s)
        End If

    End Sub
    Private Sub AyudaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AyudaToolStripMenuItem.Click
        Ayuda.ShowHelp(Me, GL.RutaApp & "Ayuda\" & "insp_plc.htm")
    End Sub

    ''' <summary>
    ''' Leaves 20 pixels at the left of each row for an icon. Rows starting with "*" show a flag,
    ''' and any row whose text after position 0 contains "!=" shows the error icon.
    ''' </summary>
    Private Sub lstRtdo_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles lstRtdo.DrawItem
        Dim _font As Font
        Dim _fontHl As Font
        Dim s As String
        Dim brush As SolidBrush
        Dim pntImg As Point
        Dim rect As Rectangle

        If e.Index >= 0 Then
            _font = e.Font
            _fontHl = New Font(e.Font.Name, e.Font.Size, FontStyle.Bold)

            s = lstRtdo.Items(e.Index).ToString

            brush = New SolidBrush(SystemColors.ControlText)
            pntImg = New Point
            pntImg.X = e.Bounds.X
            pntImg.Y = e.Bounds.Y
            rect = New Rectangle
            rect.X = e.Bounds.X + 20
            rect.Y = e.Bounds.Y
            rect.Width = e.Bounds.Width - 20
            rect.Height = e.Bounds.Height
            e.DrawBackground()
            If (e.State And System.Windows.Forms.DrawItemState.Focus) <> 0 Then e.Graphics.FillRectangle(Brushes.LightGray, e.Bounds)
            If s.StartsWith("*") Then
                s = s.Substring(1)
                If (s.IndexOf("!=") > 0) Then
                    e.Graphics.DrawImage(ImageList1.Images.Item("error.png"), pntImg)
                Else
                    e.Graphics.DrawImage(ImageList1.Images.Item("flag_blue.png"), pntImg)
                End If
            Else
                If (s.IndexOf("!=") > 0) Then
                    e.Graphics.DrawImage(ImageList1.Images.Item("error.png"), pntImg)

                End If
            End If

            'Dibujar el texto del elemento en la posición indicada
            e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
            e.Graphics.DrawString(s, _font, brush, rect, StringFormat.GenericDefault)
            brush.Dispose()
            _fontHl.Dispose()
        End If
    End Sub

    Private Sub cmdDeviceManager_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeviceManager.Click
        Dim sApp As String = Environment.SystemDirectory & "\devmgmt.msc"
        Process.Start(sApp)
    End Sub

    Private Sub cmdNewPrj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNewPrj.Click
        cmdBuscar.Enabled = False
        cmdExit.Enabled = False
        ' The project name uses the current time as ddMMyyyy_hhmmss, where hh is a 12-hour hour,
        ' so morning and evening times can give the same name.
        GL.FrmMain.MakeNewProject(_Modelo, _ROM, "New_" & Now.ToString("ddMMyyyy_hhmmss"), True, ID)
        Me.Dispose()
    End Sub
End Class
