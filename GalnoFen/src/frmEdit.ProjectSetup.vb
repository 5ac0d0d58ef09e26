' Sets up projects and editor windows for the main MDI form and keeps its menus in step with the
' active window. MakeNewProject takes the new-project dialog's answers, opens an editor child and
' fills its combos, project paths and defaults, then EqusFromBiosNewProject adds the descriptor's
' AI variables to that child's compiler. TaskThis queues a PLC action and starts tmrTasks; each
' tick stops the timer and runs one queued action through the matching menu handler. The field AC
' is shared state that most methods first reload from ActiveMdiChild. The constructor settles the
' UI language before the compiler and language objects are built.
Option Strict On
#Const DEBUG = -1
Imports System.IO
Imports ClassEQU.ClassEQU
Imports ClassPLC
Imports System.ComponentModel
Imports GalnoFen.mdlGL
Imports ClassInstDesc
Imports System.Globalization
Imports CompilaCPx

Partial Public Class frmEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The editor child the methods act on; it is reassigned from ActiveMdiChild by the timer tick,
    ''' MakeNewProject and the File menu, so it can lag behind the active window in between.
    ''' </summary>
    Public WithEvents AC As frmEditor
    Private LastFile As New List(Of ToolStripMenuItem)
    Private m_ChildFormNumber As Integer = 0

    ''' <summary>
    ''' Reads VARS_AI as lines separated by CRLF, each holding tab-separated name, address, type and
    ''' description, and builds one EQU model per line. For example,
    ''' "Temp&lt;tab&gt;12&lt;tab&gt;lng&lt;tab&gt;Oven" gives address 12, 32-bit size, 4 bytes and
    ''' IEC name "ai12". The same Modelo value is reused for every line, but each field is set again
    ''' on each pass.
    ''' </summary>
    Private Sub EqusFromBiosNewProject()

        ' An empty AI table adds no variables.
        If AC.Cmpl.Desc.ParaCmpl.VARS_AI = "" Then Exit Sub
        Dim Modelo As ClassEQU.ClassEQU.Modelo_EQU
        Dim E() As String = Split(AC.Cmpl.Desc.ParaCmpl.VARS_AI, vbCrLf)
        Modelo.Area = ClassEQU.ClassEQU.Area_de_EQU.K_AreaAI
        For i As Integer = 0 To E.Length - 1
            If E(i) = "" Then Continue For
            ' The four extra tabs make sure R has at least five elements, so R(1) to R(3) can be
            ' read even when a line has fewer fields.
            Dim R() As String = Split(E(i) & vbTab & vbTab & vbTab & vbTab, vbTab)
            Modelo.Nombre = R(0)
            Modelo.Direc = CInt(R(1))
            Modelo.Valor = CDbl(R(1))
            Modelo.GrpId = 0 'grupo id
            Modelo.Desc = R(3)
            ' Lines named "Reservado" are parsed but never added.
            If R(0) = "Reservado" Then Continue For
            ' A dot in the address marks a bit address; j is kept for the "dig" case, which splits
            ' the address at that dot.
            Dim j As Integer = R(1).IndexOf(".")
            If j >= 0 Then
                Modelo.IsBool = True
            Else
                Modelo.IsBool = False
            End If
            ' These defaults stand for "int" and for any type not listed below; only "lng" and
            ' "sng" change the size to 4 bytes.
            Modelo.Talla = E_Talla.K_Talla8
            Modelo.NumBytes = 2
            Modelo.IsCte = False
            Modelo.IsLbl = False
            Modelo.nBit = 0

            Select Case R(2)
                Case "int" 'entera
                Case "lng" 'lng
                    Modelo.Talla = E_Talla.K_Talla32
                    Modelo.NumBytes = 4
                Case "sng"
                    Modelo.Talla = E_Talla.K_TallaSng
                    Modelo.NumBytes = 4
                Case "dig"
                    ' A "dig" address is split into word and bit, so "7.2" gives address 7 and bit
                    ' 2, and the IEC name becomes "ai7".
                    Modelo.nBit = CByte(R(1).Substring(j + 1))
                    Modelo.Direc = CInt(R(1).Substring(0, j))
                    Modelo.Valor = CDbl(R(1).Substring(0, j))
            End Select
            ' The name the AI table gives it, by which the variable is found by its address.
            Modelo.IEC_Name = "ai" & Modelo.Direc

            AC.Cmpl.EQU.AddEquIfNotExists(Modelo)

        Next
    End Sub


    ''' <summary>
    ''' The timer is stopped first, so each start runs one queued task; any tasks still in the queue
    ''' wait until TaskThis starts the timer again.
    ''' </summary>
    Private Sub tmrTasks_Tick(sender As Object, e As System.EventArgs) Handles tmrTasks.Tick
        tmrTasks.Stop()
        If _Tasks.Count = 0 Then Exit Sub
        ' AC is refreshed here so that the menu handlers called below act on the editor that is
        ' active when the delay ends.
        AC = CType(Me.ActiveMdiChild, frmEditor)
        Dim Fnc As s_Task = _Tasks.Dequeue

        Select Case Fnc.Task
            Case e_Tasks.Envia1soloclic
                mnEnviarEnUnSoloClic_Click(mnEnvia1soloclic, Nothing)
            Case e_Tasks.EnviarAlPLCToolStripMenuItem
                EnviarAlPLCToolStripMenuItem_Click(EnviarAlPLCToolStripMenuItem, Nothing)
            Case e_Tasks.EnviarEnUnSoloClicModoBroadcast
                mnEnviarEnUnSoloClicModoBroadcast_Click(mnEnviarEnUnSoloClicModoBroadcast, Nothing)
            Case e_Tasks.InterrogarToolStripMenuItem
                mnInterrogarToolStripMenuItem_Click(mnInterrogarToolStripMenuItem, Nothing)
            Case e_Tasks.PasarAModoProgramar
                mnPasarAModoProgramar_Click(mnPasarAModoProgramar, Nothing)
            Case e_Tasks.RecibirDelPLC
                mnRecibirDelPLC_Click(mnRecibirDelPLC, Nothing)
            Case e_Tasks.CloseCOM
                Try
                    COM.CloseCOM()
                Catch ex As Exception
                    Debug.Print(ex.Message)
                End Try
            Case e_Tasks.Interrogar_ID
            Case e_Tasks.Interrogar_Modelo
            Case e_Tasks.Interrogar_BIOS
            Case e_Tasks.LeerRegistrador
                mnLeerRegistrosDelPLC_Click(mnLeerRegistrosDelPLC, Nothing)
            Case e_Tasks.RecibirEnUnSoloClick
                CmdRecibirUnSoloClic_Click(CmdRecibirUnSoloClic, Nothing)
            Case e_Tasks.MonitorDepuración
                mnMonitorDepuración_Click(mnMonitorDepuración, Nothing)
            Case e_Tasks.Detener_PLC
                ' Only the Word0 view of Param1 reaches PLC_Stop, while PLC_RUN gets the full
                ' 32-bit value and the step as an integer.
                PLC_Stop(Fnc.Param1.Word0)
            Case e_Tasks.Detener_PLC2
            Case e_Tasks.Detener_PLC3
            Case e_Tasks.Detener_PLC4
            Case e_Tasks.PLC_2_RUN
                PLC_RUN(Fnc.Param1.i32, CInt(Fnc.Stp))
            Case e_Tasks.PLC_2_RUN2
            Case e_Tasks.Send_1_clk
        End Select
    End Sub
    ''' <summary>
    ''' Queues the task and restarts the timer with the given delay (1200 by default). A later call
    ''' before the tick sets a new interval that applies to the next tick for every task queued.
    ''' </summary>
    Private Sub TaskThis(ByVal Fnc As s_Task, Optional TWait As Integer = 1200)
        _Tasks.Enqueue(Fnc)
        tmrTasks.Interval = TWait

        tmrTasks.Start()

    End Sub

    ''' <summary>
    ''' Packs the operation, step and two integer parameters into an s_Task and queues it through
    ''' the other overload.
    ''' </summary>
    Private Sub TaskThis(ByVal Op As e_Tasks, ByVal Stp As e_Step, Param1 As Integer, Param2 As Integer, Optional TWait As Integer = 1200)
        Dim m As s_Task
        m.Param1.i32 = Param1
        m.Param2.i32 = Param2
        m.Stp = Stp
        m.Task = Op
        TaskThis(m, TWait)
    End Sub



    ''' <summary>
    ''' Topic is a path relative to the Ayuda folder under the application path. Help opens either
    ''' in an internal help child's browser or through the Windows Forms Help class, and any
    ''' exception is swallowed, so a failure shows nothing.
    ''' </summary>
    Public Sub ShowHelp(Topic As String)
        Try
            If GL.UseIntHlpViewer Then
                NuevoFormMDI(True, e_MDI.IsHlp, "HLP")
                AC.wbHlp.Navigate(GL.RutaApp & "Ayuda\" & Topic)
                AC.wbHlp.Dock = DockStyle.Fill
            Else
                Help.ShowHelp(Me, GL.RutaApp & "Ayuda\" & Topic)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns False when the dialog gives no path, name or ROM, before any window is created.
    ''' Otherwise it opens an editor child, either ladder or code, and fills it for the chosen PLC.
    ''' </summary>
    Friend Function MakeNewProject(Optional PLC As String = "", Optional ROM As String = "", Optional Nombre As String = "", Optional ByVal NoLD As Boolean = False, Optional ByVal ID As Byte = 0) As Boolean

        Dim ff As mdlGL.S_AskRet = AskForNewProject(PLC, ROM, Nombre, NoLD, ID)
        Dim TabCode As New frmEditor.s_TabCodeTag
        If IsNothing(ff.Ruta) Or IsNothing(ff.Nombre) Or IsNothing(ff.ROM) Then Return False

        ' Layout stays suspended on this form and on the child until the end, while the combos,
        ' tabs and project fields are filled.
        Me.SuspendLayout()
        If ff.LadderWizard Then
            NuevoFormMDI(True, e_MDI.IsLdr, ff.Nombre)
        Else
            NuevoFormMDI(True, e_MDI.IsCod, ff.Nombre)
        End If
        AC = CType(Me.ActiveMdiChild, frmEditor)
        AC.SuspendLayout()

        AC._EsNuevo = True
        AC.Cmpl.IdPLC = CByte(ff.IdPLC)
        AC.AutoIdent = True 'auto cargar dimensionar variables
        ' The ID combo index is the dialog's IdPLC, and the project later stores index + 1, so ID
        ' 0 is saved as 1.
        AC.cbIdPLC.SelectedIndex = ff.IdPLC
        AC.cbCPU.SelectedIndex = AC.cbCPU.Items.IndexOf(ff.Modelo)
        ' The ROM is only selected when the CPU model was found in cbCPU.
        If AC.cbCPU.SelectedIndex >= 0 Then
            AC.cbROMPLC.SelectedIndex = AC.cbROMPLC.Items.IndexOf(ff.ROM)
        End If

        ' All three COM ports start at the descriptor's monitor baud rate, both in the combos and
        ' in the project.
        AC.cbBaudiosCom2.Text = AC.Cmpl.Desc.ParaCmpl.BaudiosMon.ToString
        AC.cbBaudiosCom3.Text = AC.Cmpl.Desc.ParaCmpl.BaudiosMon.ToString
        AC.cbBaudiosCom4.Text = AC.Cmpl.Desc.ParaCmpl.BaudiosMon.ToString

        GL.Sts.TipoPLC = AC.Cmpl.TipoPLC

        cbInstrucciones.BeginUpdate()
        cbEQU.BeginUpdate()
        cbInstrucciones.Items.Clear()
        cbEQU.Items.Clear()
        Try
            cbInstrucciones.Items.AddRange(AC.Cmpl.Desc.ListadoInstrucciones)
            ' When the instruction list is empty, setting index 0 throws, and the empty catch
            ' leaves the combo with nothing selected.
            cbInstrucciones.SelectedIndex = 0
        Catch ex As Exception

        End Try
        cbInstrucciones.EndUpdate()
        EqusFromBiosNewProject()
        cbEQU.EndUpdate()

        AC.tabVars.SelectedIndex = 10
        ChangeFontActiveChild(AC, GL.SizeOfFont)
        TabCode.Func = frmEditor.e_TipoSub.Normal
        If ff.LadderWizard Then
            TabCode.Codif = frmEditor.e_TipoCodigo.LD
        Else
            TabCode.Codif = frmEditor.e_TipoCodigo.IL
        End If
        ' The first code tab is tagged as a normal routine in LD or IL, matching the wizard
        ' choice, and any SUBs are cleared.
        AC.tabCode.TabPages(0).Tag = TabCode
        AC.Prj.SUBs.Clear()
        ' The triple is replaced first so runs collapse to one backslash. For example, four
        ' backslashes become two, then one. The first character is kept, so a network path
        ' (\\server\share) keeps its leading two.
        ff.Ruta = Mid(ff.Ruta, 1, 1) & Mid(ff.Ruta, 2).Replace("\\\", "\")
        ff.Ruta = Mid(ff.Ruta, 1, 1) & Mid(ff.Ruta, 2).Replace("\\", "\")
        With AC.Prj
            .BuadCom2 = AC.Cmpl.Desc.ParaCmpl.BaudiosMon
            .BuadCom3 = AC.Cmpl.Desc.ParaCmpl.BaudiosMon
            .BuadCom4 = AC.Cmpl.Desc.ParaCmpl.BaudiosMon
            .CPU = GL.Sts.TipoPLC
            .DEMCOM1 = 5
            .DEMCOM2 = 5
            .DEMCOM3 = 5
            .DEMCOM4 = 5
            .IdPLC = AC.cbIdPLC.SelectedIndex + 1
            .ROM = ff.ROM
            .Encoding = System.Text.Encoding.UTF8

            .RutaProyectos = ff.Ruta

            ' Ruta must end with a backslash for these joins to work. With "C:\P\" and "Demo", a
            ' folder project gets "C:\P\Demo\", folder "Demo\" and file "Demo.prj", while a
            ' single-file project stays in "C:\P\" as "Demo.cp1".
            If ff.SingleFileProject Then
                .TipoArchivoProyecto = Proyecto.ProjDesc.E_ArchivoProyecto.UnaSolaCarpeta
                .RutaProyecto = ff.Ruta
                .CarpetaProyecto = ff.Ruta
                .NombreProyecto = ff.Nombre & ".cp1"
            Else
                .TipoArchivoProyecto = Proyecto.ProjDesc.E_ArchivoProyecto.ProyectosDentroDeOtro
                .RutaProyecto = ff.Ruta & ff.Nombre & "\"
                .CarpetaProyecto = ff.Nombre & "\"
                .NombreProyecto = ff.Nombre & ".prj"
            End If
        End With
        ' With this menu option checked, default names are given to the I/O and every variable
        ' area is shown again in the grid.
        If Me.mnAsignarNombresAEntradasYSalidasVacíasAlCrearOCragar.Checked Then
            AC.AddDefaultIO(False)
            AC.Equs2Grid(frmEditor.e_VarArea.Todas)
        End If
        GL.DirOfLastAccessFile = ff.Ruta
        GL.DescriptorFile = AC.Cmpl.DescriptorFile
        ff = Nothing


        Me.ResumeLayout()
        AC.ResumeLayout()
        Return True
    End Function


    ''' <summary>
    ''' If an open child's caption matches the file name, ignoring case, that child is brought
    ''' forward and False is returned without loading. Otherwise a new child loads the file; on
    ''' failure the child is disposed and False is returned.
    ''' </summary>
    Friend Function AbrirArchivoÚnico(ByVal FFNP As String, Optional ByVal FileEncoding As System.Text.Encoding = Nothing) As Boolean
        Dim Frm As frmEditor
        Dim NombreArchivo As String = Path.GetFileName(FFNP).ToLower
        For Each Frm In Me.MdiChildren
            If Frm.Text.ToLower = NombreArchivo Then
                Me.ActivateMdiChild(Frm)
                Frm.BringToFront()
                Frm.Show()
                Return False
            End If
        Next
        NuevoFormMDI(False, e_MDI.IsCod, Path.GetFileNameWithoutExtension(NombreArchivo))
        Frm = CType(Me.ActiveMdiChild, frmEditor)
        If Frm.LoadSngFile(FFNP, FileEncoding) Then
            ChangeFontActiveChild(Frm, GL.SizeOfFont)
            ' On success the instruction combo is rebuilt from the keys of the loaded descriptor's
            ' Inst, and the project path is added to the recent-files list and saved.
            cbInstrucciones.Items.Clear()
            For Each s As String In Frm.Cmpl.Desc.Inst.Keys
                cbInstrucciones.Items.Add(s)
            Next
            Try
                cbInstrucciones.SelectedIndex = 0
            Catch ex As Exception

            End Try
            Me.RecentFiles.AddFile(Frm.Prj.RutaProyecto & Frm.Prj.NombreProyecto)
            Me.RecentFiles.SaveRecent()
            Return True
        Else
            Frm.Dispose()
            Return False
        End If
    End Function

    Public Sub New()
        ' The program's thread runs as a single-threaded apartment (Main is STAThread); a running
        ' thread's state can't be set again (Mono refuses even the same state).
        If System.Threading.Thread.CurrentThread.GetApartmentState <> System.Threading.ApartmentState.STA Then System.Threading.Thread.CurrentThread.SetApartmentState(System.Threading.ApartmentState.STA)

        ' Llamada necesaria para el Diseñador.
        InitializeComponent()
        ' With no saved language, a marker file in the temp folder picks one: "sp" gives es-AR,
        ' "pt" gives pt-PT, and anything else gives en-US. That choice is not saved here; a
        ' missing marker file saves en-US.
        If My.Settings.idioma = "" Then
            Dim TmpFile As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\WinEdit3Lang"
            If File.Exists(TmpFile) Then
                TmpFile = File.ReadAllText(TmpFile)
                Select Case TmpFile.ToLower
                    Case "sp"
                        My.Settings.idioma = "es-AR"
                    Case "pt"
                        My.Settings.idioma = "pt-PT"
                    Case Else
                        My.Settings.idioma = "en-US"
                End Select
            Else
                My.Settings.idioma = "en-US"
                My.Settings.Save()
            End If
        Else
            ' Regional variants are folded into the three supported tags (es-AR, en-US, pt-PT) and
            ' saved, and any unknown tag becomes en-US.
            Select Case My.Settings.idioma
                Case "es-AR"
                    'es-AR Si esta bien
                Case "es-ES", "es-BO", "es-CL", "es-CO", "es-CR", "es-DO", "es-EC", "es-GT", "es-HN", "es-MX", _
                     "es-NI", "es-PA", "es-PE", "es-PR", "es-PY", "es-SV", "es-UY", "es-VE"
                    My.Settings.idioma = "es-AR"
                    My.Settings.Save()

                Case "en-US"
                Case "en-UK", "en-AU", "en-BZ", "en-CA", "en-CB", "en-GB", "en-IE", _
                      "en-JM", "en-NZ", "en-PH", "en-TT", "en-ZA", "en-ZW"
                    My.Settings.idioma = "en-US"
                    My.Settings.Save()

                Case "pt-PT"
                Case "pt-BR"
                    My.Settings.idioma = "pt-PT"
                    My.Settings.Save()
                Case Else
                    My.Settings.idioma = "en-US"
                    My.Settings.Save()
            End Select
        End If
        HotSetLang()

        ' The thread culture is set before the compiler and the language object are built, and
        ' both are given the same tag.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(My.Settings.idioma)
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(My.Settings.idioma)

        Cmpl = New CompilaCPx.Compila(My.Settings.idioma)
        Envia = New clsEnviaPrg
        Envia.Parent = Me
        GL.FrmMain = Me
        resources = New System.ComponentModel.ComponentResourceManager(GetType(frmEdit))

        Language = New frmeditLang(My.Settings.idioma)

    End Sub

    Private Sub mnFile_DropDownOpening(sender As Object, e As System.EventArgs) Handles mnFile.DropDownOpening
        ' With no children open, the save, print, export and register-reading items are disabled.
        ' With a help child active, only the two print items are enabled here, because the method
        ' returns before reaching the rest.
        If Me.MdiChildren.Length = 0 Then
            mnSave.Enabled = False
            mnSaveAs.Enabled = False
            mnSaveCopy.Enabled = False
            mnGuardarForzado.Enabled = False
            mnDescripciónPrj.Enabled = False
            PrintToolStripMenuItem.Enabled = False
            PrintPreviewToolStripMenuItem.Enabled = False
            mnExportarIOAPlanilla.Enabled = False
            mnLeerRegistrosDelPLC.Enabled = False
        Else
            AC = CType(Me.ActiveMdiChild, frmEditor)
            PrintToolStripMenuItem.Enabled = True
            PrintPreviewToolStripMenuItem.Enabled = True
            If AC.MDI_Typ = e_MDI.IsHlp Then Exit Sub
            mnSave.Enabled = True
            mnSaveAs.Enabled = True
            mnSaveCopy.Enabled = True
            mnGuardarForzado.Enabled = True
            mnDescripciónPrj.Enabled = True
            mnExportarIOAPlanilla.Enabled = True
            ' Reading registers is only offered when the descriptor reports nonzero internal
            ' storage.
            mnLeerRegistrosDelPLC.Enabled = AC.Cmpl.Desc.ParaCmpl.Almacenamiento_Interno <> 0
        End If
    End Sub

    ''' <summary>
    ''' The Edit menu's items follow the code page: undo and redo as the page can, cut and copy with
    ''' a selection, paste with text on the clipboard (or into the calculator), and no editing while
    ''' the page is read-only (debug monitor). Ladder and document pages keep them all.
    ''' </summary>
    Private Sub mnEdit_DropDownOpening(sender As Object, e As System.EventArgs) Handles mnEdit.DropDownOpening
        Dim P = PaginaActiva()
        If P Is Nothing Then Exit Sub
        Dim Sel As Boolean = P.ActiveTextAreaControl.SelectionManager.HasSomethingSelected
        UndoToolStripMenuItem.Enabled = P.EnableUndo And Not P.IsReadOnly
        RedoToolStripMenuItem.Enabled = P.EnableRedo And Not P.IsReadOnly
        CutToolStripMenuItem.Enabled = Sel And Not P.IsReadOnly
        CopyToolStripMenuItem.Enabled = Sel
        ' Paste stays available for the calculator box even when the code page is read-only.
        PasteToolStripMenuItem.Enabled = Clipboard.ContainsText And (txtEval.Focused Or Not P.IsReadOnly)
    End Sub

    ' Closed, the items answer their shortcut keys again, whatever the page held when it opened.
    Private Sub mnEdit_DropDownClosed(sender As Object, e As System.EventArgs) Handles mnEdit.DropDownClosed
        For Each I As ToolStripItem In {UndoToolStripMenuItem, RedoToolStripMenuItem, CutToolStripMenuItem, CopyToolStripMenuItem, PasteToolStripMenuItem}
            I.Enabled = True
        Next
    End Sub


End Class
