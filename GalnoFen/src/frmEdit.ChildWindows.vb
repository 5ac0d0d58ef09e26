Partial Public Class frmEdit
    Inherits Form

    Public WithEvents frmBPLC As FormBuscaPLC
    Private WithEvents frmII As FormListaInst
    Public WithEvents frmDbg As FormDbg1
    Public WithEvents SeeDbgFile As FormViewFile
    Public WithEvents frmBusMin As FormBuscaPlcMini

    Private WithEvents tmrMon As Timers.Timer
    Private WithEvents tmrMonWD As Timers.Timer

    Private WithEvents CP12x As ClassPLC.CpuModule

    Private WithEvents CP22x As ClassPLC.clsCP22x

    ''' <summary>
    ''' For help windows, an open child whose MDI_Typ is 3 is activated and its Identificador
    ''' returned instead of making another. Otherwise a new maximized child takes the next number;
    ''' with the counter at 2, the new child gets and returns 3. LockRtf stays True while the child
    ''' is set up and shown, and is released only after AC points at it.
    ''' </summary>
    Private Function NuevoFormMDI(IsNew As Boolean, Optional MDI_Is As e_MDI = e_MDI.IsCod, Optional ByVal Titl As String = " Vacío") As Integer

        If MDI_Is = e_MDI.IsHlp Then
            For Each F As frmEditor In MdiChildren
                If F.MDI_Typ = 3 Then
                    AC = F
                    F.Activate()
                    Return F.Identificador
                End If
            Next
        End If
        Dim frmNew As New frmEditor(MDI_Is)
        frmNew.MdiParent = Me
        ' Mono raises no MdiChildActivate when a child closes: its closing does what that would.
        AddHandler frmNew.FormClosed, AddressOf frmEdit_MdiChildActivate
        ' Nor when a child is clicked: its Activated does it (WindowsMenu_DropDownItemClicked when it
        ' is chosen in the Windows menu).
        AddHandler frmNew.Activated, AddressOf frmEdit_MdiChildActivate
        ' The counter only increases here, so this method never hands a closed child's number to a
        ' new one.
        m_ChildFormNumber += 1
        With frmNew
            .LockRtf = True
            .Text = Titl
            .Identificador = m_ChildFormNumber
            .ColumClickEnable = mnPermitirOrdenarVariablesPorColumna.Checked
            .OrdenamientoInteligentePorDirecciones = mnOrdenamientoInteligentePorDirecciones.Checked
            ' These flags are copied once at creation, so children opened earlier keep the values
            ' they had then.
            ._InspeccionarBloque = _InspeccionarBloque
            ._Desc_sin_pas = _Desc_sin_pas
            ._Leer_pas = _Leer_pas
            .WindowState = FormWindowState.Maximized
            .CurrentCursorEventEnabled = True
            .Show()
            AC = frmNew
            .LockRtf = False
        End With
        Return m_ChildFormNumber
    End Function

    ''' <summary>
    ''' Every new-window command shares this one handler, so they all behave the same.
    ''' </summary>
    Private Sub ShowNewForm(sender As Object, e As EventArgs) Handles mnNewWindow.Click, mnNewWin.Click, cmdNewWin.Click
        MakeNewProject("", "", "", False, 0)
    End Sub

    Public Sub PrgRecibido(Prg() As Byte)

    End Sub

    ''' <summary>
    ''' Gives every non-null editor box of the given child a new Courier New font of Z points. The
    ''' AC parameter shadows the form's AC field, so any child can be changed, not only the active
    ''' one.
    ''' </summary>
    Private Sub ChangeFontActiveChild(ByVal AC As frmEditor, ByVal Z As Single)
        Dim LockState As Boolean = AC._Modificado
        For b = 0 To AC.Rtf1.Count - 1
            If IsNothing(AC.Rtf1(b)) Then Continue For
            With AC.Rtf1.Item(b)
                .Font = New System.Drawing.Font("courier new", Z, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
            End With
        Next
    End Sub

    ''' <summary>
    ''' When called off the UI thread it re-invokes itself through Invoke and returns. On the UI
    ''' thread it opens GL.LastDescompSaved in the active child, first pressing New Window if no
    ''' child exists.
    ''' </summary>
    Private Sub LoadDescompiled()
        If GL.FrmMain.InvokeRequired Then
            Dim Dlg As New InvokeMe(AddressOf LoadDescompiled)
            Invoke(Dlg)
            Exit Sub
        End If
        If MdiChildren.Length = 0 Then mnNewWin.PerformClick()
        Dim NF As frmEditor = ActiveMdiChild
        NF.LoadSngFile(GL.LastDescompSaved, Nothing)
    End Sub

    Private Sub Descompilar_y_Salvar()
        Descompilar()
        SaveToolStripMenuItem_Click(cmdSave, Nothing)
        AC = ActiveMdiChild
        GL.LastDescompSaved = AC.Prj.RutaProyecto + AC.Prj.NombreProyecto
    End Sub

    Private Sub Descompilar()
        DesCompila = New clsDescompliaCP121
        AC = ActiveMdiChild
        Dim ROM As String
        Dim ErrorFlag As Boolean = False
        DesCompila.Descriptor = AC.Cmpl.Desc
        DesCompila.Prnt = AC

        ' Tabs are removed from last to first, so each removal leaves the indices still to visit
        ' unchanged.
        For A = AC.tabCode.TabPages.Count - 1 To 0 Step -1
            AC.RemoveTab(A, False)
        Next
        AC.AddTab("Main", frmEditor.e_TipoCodigo.IL, False, Proyecto.ProjDesc.e_int_prg.Ninguna)
        AC.Prj.SUBs.Clear()
        AC.CurrTabSel = 0


        ROM = DesCompila.Descompila(GL.LastBinNameSaved)
        If DesCompila.Descriptor.ParaCmpl.Compilacion = ClassInstDesc.Descriptor.e_compilacion.Comp_CP12x Then
            If Not DesCompila.IsValidCP12x Then
                AC.Cmpl.UltimoError.Msg = "/!\ Error: No valid"
                Exit Sub
            End If
        ElseIf DesCompila.Descriptor.ParaCmpl.Compilacion = ClassInstDesc.Descriptor.e_compilacion.Comp_CP22x Then
            If Not DesCompila.IsValidCP22x Then
                AC.Cmpl.UltimoError.Msg = "/!\ Error: No valid"
                Exit Sub
            End If
        Else
            Exit Sub
        End If

        AC.Rtf1(0).Text = ROM
        If IsNothing(AC.MenuEdit) Then AC.MenuEdit = New clsEditorMenu.clsEditorMenu
        With AC.MenuEdit
            .MenuItemsClear()
            .VarPnt = AC.Cmpl.ClsMenu.PntVar
            .EQUs = AC.Cmpl.EQU
            .PassAdmin = AC.Cmpl.ClsMenu.PassAdmin
            .PassSuper = AC.Cmpl.ClsMenu.PassSuper
            Dim I As clsEditorMenu.clsEditorMenu.S_MenuItem
            For A = 0 To AC.Cmpl.ClsMenu.ItemCount - 1
                I.Level = AC.Cmpl.ClsMenu.Item(A).Level
                I.MaxVal = AC.Cmpl.ClsMenu.Item(A).MaxVal
                I.Msg = AC.Cmpl.ClsMenu.Item(A).Msg
                I.Punto = AC.Cmpl.ClsMenu.Item(A).Punto
                I.Var = AC.Cmpl.ClsMenu.Item(A).Var
                .MenuItemAdd(I)
            Next
        End With
    End Sub

    Private Sub DesCompila_GiveDescriptor(CPU As String, ROM As String) Handles DesCompila.GiveDescriptor
        Dim DescFile As String = CPU & "_ROM_" & ROM & ".dsc"
        GL.DescriptorFile = DescFile
        DesCompila.Descriptor.CargaDescriptor(DescFile)
        AC.Cmpl.Desc.CargaDescriptor(DescFile)
        AC.Prj.CPU = CPU
        AC.Prj.ROM = ROM
        AC.SetPLC(CPU, ROM)
    End Sub

    ''' <summary>
    ''' Shows the new-project dialog, preselecting and locking the CPU and ROM lists when values are
    ''' given. A CPU or ROM missing from its list shows a localized error and returns an empty
    ''' S_AskRet, as does Cancel. ID is one-based: 3 selects index 2, and 0 leaves the list
    ''' untouched. NoLD unchecks and disables the ladder wizard option.
    ''' </summary>
    Private Function AskForNewProject(Optional PLC As String = "", Optional ROM As String = "", Optional Nombre As String = "", Optional NoLD As Boolean = False, Optional ID As Byte = 0) As S_AskRet
        Dim Prj As New FormNewProject
        If PLC <> "" Then
            Dim Idx As Integer = Prj.cbCPU.Items.IndexOf(PLC)
            If Idx < 0 Then
                Dim msgError As String
                Dim Msg As String = Language.GetString("vb_no_se_puede")
                msgError = String.Format(Language.GetString("vb_no_hay_plc"), PLC)
                msgError += ControlChars.NewLine & Language.GetString("vb_ver_actualizar")

                MessageBox.Show(msgError, Msg, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Prj.Dispose()
                Return Nothing
            End If
            Prj.cbCPU.SelectedIndex = Prj.cbCPU.Items.IndexOf(PLC)
            Prj.cbCPU.Enabled = False
        End If
        If ROM <> "" Then
            Dim Idx As Integer = Prj.cbROM.Items.IndexOf(ROM)
            If Idx < 0 Then
                Dim msgError As String
                Dim Msg As String = Language.GetString("vb_no_se_puede")
                msgError = String.Format(Language.GetString("vb_no_hay_bios"), ROM, PLC)
                msgError += ControlChars.NewLine & Language.GetString("vb_ver_actualizar")

                MessageBox.Show(msgError, Msg, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Prj.Dispose()
                Return Nothing
            End If
            Prj.cbROM.SelectedIndex = Prj.cbROM.Items.IndexOf(ROM)
            Prj.cbROM.Enabled = False
        End If
        If NoLD Then
            Prj.opLadderWizard.Checked = False
            Prj.opLadderWizard.Enabled = False
        End If
        If Nombre <> "" Then Prj.txtNombre.Text = Nombre
        If ID > 0 Then Prj.cbID.SelectedIndex = ID - 1
        If Prj.ShowDialog = DialogResult.Cancel Then
            Prj.Dispose()
            Return Nothing
        Else
            ' DefROM follows the same pattern as the descriptor name in DesCompila_GiveDescriptor
            ' but with an upper-case extension; model "A" and ROM "1" give "A_ROM_1.DSC". IdPLC is
            ' the zero-based index, unlike the ID parameter.
            Dim Ro As S_AskRet
            Ro.IdPLC = Prj.cbID.SelectedIndex
            Ro.Nombre = Prj.txtNombre.Text.Trim
            Ro.Ruta = Prj.txtRuta.Text.Trim
            Ro.LadderWizard = Prj.opLadderWizard.Checked
            Ro.ROM = Prj.cbROM.SelectedItem.ToString
            Ro.Modelo = Prj.cbCPU.SelectedItem.ToString
            Ro.DefROM = Ro.Modelo & "_ROM_" & Ro.ROM & ".DSC"
            Ro.SingleFileProject = True
            Prj.Dispose()
            Return Ro
        End If

    End Function

    ''' <summary>
    ''' Refills the port drop-down with the system's serial port names plus an Ethernet entry. It
    ''' then shows the configured channel: Ethernet, or COM followed by GL.COM.PuertoSerie. Any
    ''' exception while reading the configuration shows NoCOM instead.
    ''' </summary>
    Private Sub ScanForSerialPorts()
        Dim SP As New System.IO.Ports.SerialPort
        ddCom.DropDown.Items.Clear()
        For Each S As String In IO.Ports.SerialPort.GetPortNames
            ddCom.DropDown.Items.Add(S)
        Next
        SP.Dispose()
        ddCom.DropDown.Items.Add("Ethernet")
        Try
            Dim Puerto As String = "COM" & GL.COM.PuertoSerie
            If GL.COM.CanalPrg = clsEnviaPrg.e_Canal.Ethernet Then
                ddCom.Text = "Ethernet"
            Else
                ddCom.Text = Puerto
            End If
        Catch ex As Exception
            ddCom.Text = "NoCOM"
        End Try
    End Sub

    ''' <summary>
    ''' Returns an empty string when port CN exists and opens at 9600 baud. Otherwise it returns a
    ''' message: null or empty names, no ports at all, an unknown name, and a failure to construct
    ''' or open each give their own text. The port is closed right after opening, so this only
    ''' probes availability.
    ''' </summary>
    Private Function VerificaPuerto(ByVal CN As String) As String
        If IsNothing(CN) Then Return "Not exists!"
        If CN = "" Then Return "Not exists!"
        Dim puertos() As String = IO.Ports.SerialPort.GetPortNames()
        If puertos.Length = 0 Then Return Language.GetString("vb_NoHayCOMs")
        If Array.IndexOf(puertos, CN) < 0 Then Return String.Format(Language.GetString("vb_No_existe_un_puerto"), CN)

        Dim Sr As IO.Ports.SerialPort
        Try
            Sr = New IO.Ports.SerialPort(CN, 9600)
        Catch ex As Exception
            Return String.Format(Language.GetString("vb:No_se_puede_usar"), CN)
        End Try

        Try
            Sr.Open()
        Catch ex As Exception
            Return String.Format(Language.GetString("vb:No_se_puede_usar"), CN)
        End Try

        Sr.Close()
        Sr.Dispose()
        Return ""
    End Function

    ''' <summary>
    ''' Reads WnEdt.lic from the application data folder and clears the three feature flags. It
    ''' splits FechaCaduca on "/" as day, month, year and compares it with today: year first, then
    ''' month on a tie, then day. The result is False only when the date is before today; a license
    ''' for the 15th fails on the 16th of the same month but passes on the 15th. Only a passing
    ''' license sets the flags and _ShowDevTool, and _ShowDevTool is not cleared here.
    ''' </summary>
    Friend Function Lic_GetOverridePass() As Boolean
        Dim yy As Integer = Now.Year
        Dim Month As Integer = Now.Month
        Dim Day As Integer = Now.Day
        Dim Rslt As Boolean = True
        Dim Lic As ClassLicWEd.ClassLicWE.S_Lic = OpenLic(GL.RutaAppData & "WnEdt.lic")
        _Desc_sin_pas = False
        _InspeccionarBloque = False
        _Leer_pas = False

        Dim p() As String = Split(Lic.FechaCaduca, "/")
        Dim Val As Integer = CInt(p(2))
        If Val < yy Then Rslt = False
        If Val = yy Then
            Val = CInt(p(1))
            If Val < Month Then Rslt = False
            If Val = Month Then
                Val = CInt(p(0))
                If Val < Day Then Rslt = False
            End If
        End If
        If Rslt Then
            _InspeccionarBloque = Lic.Inspect_LDR
            _Desc_sin_pas = Lic.Desc_sin_pas
            _Leer_pas = Lic.Leer_pas
            _ShowDevTool = Lic.ShowDevTool
        End If
        Return Rslt
    End Function

    ''' <summary>
    ''' Points the license reader at the file's folder and name, loads it and returns its Lic
    ''' structure.
    ''' </summary>
    Private Function OpenLic(Arch As String) As ClassLicWEd.ClassLicWE.S_Lic
        Dim Lic As New ClassLicWEd.ClassLicWE
        With Lic
            .RutaArchivos = IO.Path.GetDirectoryName(Arch)
            .ArchivoLic = IO.Path.GetFileName(Arch)
            .Load()
            OpenLic = .Lic
        End With
        Lic = Nothing
    End Function

    ''' <summary>
    ''' Picks the language button image from the saved culture name: Spanish, English and Portuguese
    ''' variants map to their menu item's image. Any other value leaves the image unchanged.
    ''' </summary>
    Private Sub HotSetLang()
        Select Case My.Settings.idioma
            Case "es-AR", "es-ES", "es-BO", "es-CL", "es-CO",
                 "es-CR", "es-DO", "es-EC", "es-GT", "es-HN",
                "es-MX", "es-NI", "es-PA", "es-PE", "es-PR",
                "es-PY", "es-SV", "es-UY", "es-VE"
                cmdLang.Image = mnEspañol.Image
            Case "en-US", "en-UK", "en-AU", "en-BZ", "en-CA",
                "en-CB", "en-GB", "en-IE", "en-JM", "en-NZ",
                "en-PH", "en-TT", "en-ZA", "en-ZW"
                cmdLang.Image = mnEnglish.Image
            Case "pt-PT", "pt-BR"
                cmdLang.Image = mnPortuguês.Image
        End Select
    End Sub

End Class
