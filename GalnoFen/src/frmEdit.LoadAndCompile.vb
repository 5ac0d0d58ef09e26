Imports CompilaCPx
Imports ClassLadder
Imports System
Imports System.IO
Imports System.Xml.XPath
Imports System.Net.Dns
Imports System.Net.Sockets
Imports System.Collections.Generic
Imports System.Text
Imports System.Threading
Imports System.Timers
Imports GalnoFen.ClassComMB
Imports GalnoFen.clsEnviaPrg
Imports GalnoFen.clsMonitor
Imports ICSharpCode.TextEditor
Imports ICSharpCode.TextEditor.Document
Imports ICSharpCode.TextEditor.Actions
Imports Proyecto.Programa
Imports Proyecto

Partial Public Class frmEdit

    ''' <summary>
    ''' Prepares the main window in a set order: the folders come first because GetIni and the
    ''' recent-files list use them, and the settings come before the port check, the COM channel,
    ''' the font menu and the window state, which all read values GetIni fills in. LockF stays True
    ''' from the start until the serial ports have been scanned near the end.
    ''' </summary>
    Private Sub frmEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim l As String
        Dim An As Single

        LockF = True
        GL.RutaApp = My.Application.Info.DirectoryPath
        ' Later code builds paths by joining strings directly (GL.RutaApp & GL.DescriptorFile), so
        ' this folder must end in a separator.
        If Not GL.RutaApp.EndsWith(Path.DirectorySeparatorChar) Then GL.RutaApp += Path.DirectorySeparatorChar
        GL.RutaAppData = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData
        ' Cuts the last folder off the per-user application data path and keeps the trailing
        ' separator, so "A\B\C" becomes "A\B\". If the path has no separator, LastIndexOf gives -1
        ' and the result is an empty string.
        i = GL.RutaAppData.LastIndexOf(Path.DirectorySeparatorChar)
        GL.RutaAppData = GL.RutaAppData.Substring(0, i + 1)
        ' The temp folder gets a trailing separator for the same reason as the program folder, so
        ' file names can be appended to it directly.
        GL.RutaTmp = My.Computer.FileSystem.SpecialDirectories.Temp
        If Not GL.RutaTmp.EndsWith(Path.DirectorySeparatorChar) Then GL.RutaTmp += Path.DirectorySeparatorChar
        GL.DirOfLastAccessFile = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        ' Fills GL from the stored settings; GL.COM, GL.SizeOfFont, GL.IniciarMaximizado and
        ' GL.NoSplash are all read after this call, so it must stay ahead of them.
        GetIni()

        GL.PnlTools_DelayExpnd = 400
        ' The port name is built from the stored number, so port 3 is checked as "COM3". A
        ' non-empty reply from VerificaPuerto is a problem message, and it is shown on a red
        ' status label.
        l = VerificaPuerto("COM" & GL.COM.PuertoSerie.ToString)
        If l <> "" Then
            lbSts.BackColor = Color.Red
            lbSts.Text = l
        End If

        Lic_GetOverridePass()
        ' The channel to the PLC (COM), on the settings just read; other windows use it through GL.FrmMain.COM.
        AbrirCOM(0)

        ' The task queue and the monitor write queue start empty each time the window loads.
        _Tasks = New Queue(Of s_Task)()
        MonWrQueue = New Queue(Of clsMonitor.S_ItemEscribir)()

        ' The channel dropdown shows "Ethernet" or the serial port name, e.g. "COM3", whichever
        ' the settings select.
        If GL.COM.CanalPrg = clsEnviaPrg.e_Canal.Ethernet Then ddCom.Text = "Ethernet" Else ddCom.Text = "COM" & GL.COM.PuertoSerie.ToString

        ' The 24 recent-file menu items are listed in order, so index 0 of LastFile is
        ' mnLastFile1. The list is then loaded from the per-user folder derived above.
        LastFile.Add(mnLastFile1)
        LastFile.Add(mnLastFile2)
        LastFile.Add(mnLastFile3)
        LastFile.Add(mnLastFile4)
        LastFile.Add(mnLastFile5)
        LastFile.Add(mnLastFile6)
        LastFile.Add(mnLastFile7)
        LastFile.Add(mnLastFile8)
        LastFile.Add(mnLastFile9)
        LastFile.Add(mnLastFile10)
        LastFile.Add(mnLastFile11)
        LastFile.Add(mnLastFile12)
        LastFile.Add(mnLastFile13)
        LastFile.Add(mnLastFile14)
        LastFile.Add(mnLastFile15)
        LastFile.Add(mnLastFile16)
        LastFile.Add(mnLastFile17)
        LastFile.Add(mnLastFile18)
        LastFile.Add(mnLastFile19)
        LastFile.Add(mnLastFile20)
        LastFile.Add(mnLastFile21)
        LastFile.Add(MnLastFile22)
        LastFile.Add(MnLastFile23)
        LastFile.Add(MnLastFile24)
        RecentFiles = New clsArchivosRecientes
        RecentFiles.RutaApp = GL.RutaAppData
        RecentFiles.LoadRecent()

        ' The descriptor path is the program folder joined directly to the file name, so it relies
        ' on the trailing separator added at the start.
        Cmpl.LoadDescriptor(GL.RutaApp & GL.DescriptorFile)

        ' PerformClick runs the size menu's own handler so the editor font is applied, and the
        ' check mark is also set here. A stored size not in the list, such as 9, falls back to 10.
        An = GL.SizeOfFont
        Select Case An
            Case 8
                mnSize8.PerformClick()
                mnSize8.Checked = True
            Case 10
                mnSize10.PerformClick()
                mnSize10.Checked = True
            Case 12
                mnSize12.PerformClick()
                mnSize12.Checked = True
            Case 14
                mnSize14.PerformClick()
                mnSize14.Checked = True
            Case 16
                mnSize16.PerformClick()
                mnSize16.Checked = True
            Case 18
                mnSize18.PerformClick()
                mnSize18.Checked = True
            Case Else
                mnSize10.PerformClick()
                mnSize10.Checked = True
        End Select

        If GL.IniciarMaximizado Then
            Me.WindowState = FormWindowState.Maximized
            mnIniciarMaximizadoToolStripMenuItem.Checked = True
        End If
        mnOcultarVentanaBienvenida.Checked = GL.NoSplash

        ScanForSerialPorts()
        _prg_HasID2 = False
        LockF = False

        ' The three toolbars share the panel at position 0,0, and only one of them is visible at a
        ' time. The editor toolbar is shown until a child window activates and picks one.
        pnlTools.Controls.Add(tsDoc)
        pnlTools.Controls.Add(tsEditor)
        pnlTools.Controls.Add(tsHlp)
        tsEditor.Left = 0
        tsDoc.Left = 0
        tsHlp.Left = 0
        tsEditor.Top = 0
        tsDoc.Top = 0
        tsHlp.Top = 0

        tsDoc.Visible = False
        tsEditor.Visible = True
        tsHlp.Visible = False

        tmrUpdateSoftware.Start()    'Start S/W update if applicable
    End Sub


#Region " DragAndDropFiles to source code screen "
    ''' <summary>
    ''' Only the first dropped file is used. Quote characters are turned into spaces and trimmed
    ''' off, and the extension is compared in lower case, so "Prog.CP1" is accepted. The file is
    ''' opened only if it exists.
    ''' </summary>
    Private Sub frmEdit_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        Dim DropData As Object
        Dim SFile As String

        DropData = e.Data
        If e.Data.GetDataPresent("FileDrop") Then
            DropData = e.Data.GetData("FileDrop")
            SFile = DropData(0)
            If SFile <> "" Then
                SFile = SFile.Replace("""", " ")
                SFile = SFile.Trim
                If Path.GetExtension(SFile.ToLower) = ".cp1" Then
                    If File.Exists(SFile) Then AbrirArchivoÚnico(SFile, Nothing)
                End If
            End If
        End If

    End Sub

    Private Sub frmEdit_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        ' Any dragged data is accepted as a copy here, so all filtering of dropped files happens
        ' in DragDrop.
        e.Effect = DragDropEffects.Copy
    End Sub
#End Region

    ''' <summary>
    ''' Clears the current selection on the visible tab of the active editor, then runs the text
    ''' editor's select-all action on that tab's text area. It does nothing with no child open or no
    ''' text editor on the tab.
    ''' </summary>
    Private Sub SelectAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllToolStripMenuItem.Click
        Dim Editor As frmEditor

        If MdiChildren.Length = 0 Then Exit Sub

        Editor = ActiveMdiChild
        If IsNothing(Editor.Rtf1(Editor.CurrTabSel)) Then Exit Sub

        Editor.Rtf1(Editor.CurrTabSel).ActiveTextAreaControl.SelectionManager.ClearSelection()

        Dim allSelection As SelectWholeDocument = New SelectWholeDocument
        allSelection.Execute(Editor.Rtf1(Editor.CurrTabSel).ActiveTextAreaControl.TextArea)
    End Sub

    ''' <summary>
    ''' Undo and redo are passed to the active editor and do nothing when no child window is open.
    ''' </summary>
    Private Sub UndoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UndoToolStripMenuItem.Click
        Dim WC As frmEditor
        If MdiChildren.Length = 0 Then Exit Sub

        WC = ActiveMdiChild
        WC.Undo()
    End Sub

    Private Sub RedoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RedoToolStripMenuItem.Click
        Dim WC As frmEditor

        If MdiChildren.Length = 0 Then Exit Sub

        WC = ActiveMdiChild
        WC.Redo()
    End Sub

    ''' <summary>
    ''' Compiles the active editor's program; the order of steps matters because each one feeds the
    ''' next, and every exit path puts the wait cursors back to default.
    ''' </summary>
    Private Sub CompilarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CompilarToolStripMenuItem.Click, mnCompilarToolStrip.Click
        Dim Rta As Boolean
        Dim MsgError As MessageBoxIcon
        Dim TextDisplay As String

        If MdiChildren.Length = 0 Then
            lbSts.BackColor = System.Drawing.SystemColors.Control
            lbSts.Text = Language.GetString("vb_noHayCompilar")
        Else


            ' AC is reset to the active child, and _Compilado is cleared first so that a run that
            ' stops at any step leaves the program marked as not compiled for the send command.
            AC = ActiveMdiChild
            AC._Compilado = False
            Me.Cursor = Cursors.WaitCursor

            Rta = False
            TextDisplay = ""
            AC.Cursor = Cursors.WaitCursor
            AC.lstCmpl.Items.Clear()
            AC.lstCmpl.Refresh()
            AC.tabVars.SelectedIndex = 10 '11/09/2015

            ' Outputs of an earlier run are deleted so that stale cmpl files are not left behind
            ' if this run stops early.
            If File.Exists(AC.Prj.RutaProyecto & "cmpl.tmp") Then File.Delete(AC.Prj.RutaProyecto & "cmpl.tmp")
            If File.Exists(AC.Prj.RutaProyecto & "cmpl.bin") Then File.Delete(AC.Prj.RutaProyecto & "cmpl.bin")
            If File.Exists(AC.Prj.RutaProyecto & "cmpl.xrf") Then File.Delete(AC.Prj.RutaProyecto & "cmpl.xrf")

            'Los buadios del puerto en el compilador se setean desde el project, sin tocar el puerto serie para compilar
            AC.Cmpl.BuadiosCOM2 = AC.Prj.BuadCom2 '24/03/2016

            ' Each serial delay comes from its text box; empty or non-numeric text such as "abc"
            ' makes CInt throw, and the delay falls back to 5.
            Try
                AC.Prj.DEMCOM1 = CInt(AC.txtDemCom1.Text)  'Seteo la demora del puerto serie en el compilador
            Catch ex As Exception
                AC.Prj.DEMCOM1 = 5
            End Try
            Try
                AC.Prj.DEMCOM2 = CInt(AC.txtDemCom2.Text)  'Seteo la demora del puerto serie 2 en el compilador
            Catch ex As Exception
                AC.Prj.DEMCOM2 = 5
            End Try
            Try
                AC.Prj.DEMCOM3 = CInt(AC.txtDemCom3.Text)  'Seteo la demora del puerto serie 3 en el compilador
            Catch ex As Exception
                AC.Prj.DEMCOM3 = 5
            End Try
            Try
                AC.Prj.DEMCOM4 = CInt(AC.txtDemCom4.Text)  'Seteo la demora del puerto serie 4 en el compilador
            Catch ex As Exception
                AC.Prj.DEMCOM4 = 5
            End Try

            AC.Grid2EQU()                           'carga las variables de la grilla de varibles en las variables del compilador
            Rta = AC.SaveForCompiler()              'a partir de todos los rtb, hace un archivo cmpl.tmp que contiene todas las fuentes, y esta es la única fuente que se compila
            ' A three-character prefix in the error text picks the icon and is removed from it:
            ' "/!\" gives a warning, "(i)" gives information, and "/E\" or no prefix gives an
            ' error. For example, "/!\x" shows "x" with the warning icon.
            If Not Rta Then
                MsgError = MessageBoxIcon.Error
                TextDisplay = AC.Cmpl.UltimoError.Msg
                If TextDisplay.StartsWith("/!\") Then
                    MsgError = MessageBoxIcon.Exclamation
                    TextDisplay = AC.Cmpl.UltimoError.Msg.Substring(3)
                End If
                If TextDisplay.StartsWith("/E\") Then
                    MsgError = MessageBoxIcon.Error
                    TextDisplay = AC.Cmpl.UltimoError.Msg.Substring(3)
                End If
                If TextDisplay.StartsWith("(i)") Then
                    MsgError = MessageBoxIcon.Information
                    TextDisplay = AC.Cmpl.UltimoError.Msg.Substring(3)
                End If
                MessageBox.Show(TextDisplay, "Ladder ", MessageBoxButtons.OK, MsgError, MessageBoxDefaultButton.Button1)
                AC.Cursor = Cursors.Default
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' A failure to load cmpl.tmp is shown with the compiler's line number in the title.
            Rta = AC.Cmpl.LoadFuente(AC.Prj.RutaProyecto & "cmpl.tmp")
            If Not Rta Then
                MessageBox.Show(AC.Cmpl.UltimoError.Msg, "Error línea " & AC.Cmpl.UltimoError.NumLinea, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                AC.Cursor = Cursors.Default
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            With AC
                AC._Compilado = .Cmpl.CompilarAhora(True, False)
                ' The caret goes to the first bad line of a page, as a double click on its message takes it.
                If AC._Compilado = False Then
                    ' FindIndex gives -1 when no message starts with "Lin_", and that index clears
                    ' the list selection.
                    .lstCmpl.SelectedIndex = .lstCmpl.Items.Cast(Of Object).ToList.FindIndex(Function(M) M.ToString.StartsWith("Lin_"))
                    .lstCmpl_DoubleClick(.lstCmpl, EventArgs.Empty)
                End If
            End With

            ' The window with the program's address map is refreshed only while it is still open.
            If Not IsNothing(SeeDbgFile) Then
                If Not SeeDbgFile.IsDisposed Then    'Refresco la tabla del map del programa (Tabla de direcciones-->linea de programa)
                    SeeDbgFile.cmdRefreshFile.PerformClick()
                End If
            End If

            AC.Cursor = Cursors.Default
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
    End Sub

    Private Sub EnviarAlPLCToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnviarAlPLCToolStripMenuItem.Click, cmdEnviarToolStrip.Click
        ' Sends nothing when no editor has been active, and otherwise uses the active program's
        ' baud rate.
        If IsNothing(AC) Then Exit Sub
        Enviar(AC.Cmpl.BaudiosProg)    'Esta función verifica si ya compiló y si el resultado de la compilación fue OK !!!
    End Sub

    'Genera algunos eventos necesarios
    Private Sub tmrGen_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrGen.Tick
        ' Each tick shows the row or the line and column, plus a status text, for whatever control
        ' has focus in the active editor.
        Dim Grid As DataGridView = Nothing

        ' The status bar is only updated while an editor is open and active. With no active child
        ' it keeps its last text.
        If ActiveMdiChild IsNot Nothing Then '08/09/2015
            Dim Texto As String
            Dim Editor As frmEditor
            Editor = ActiveMdiChild
            With Editor

                ' Each grid is checked in turn, and the last focused one found is the one used.
                If .grdAI.Focused Then Grid = .grdAI
                If .grdAQ.Focused Then Grid = .grdAQ
                If .grdCT.Focused Then Grid = .grdCT
                If .grdCte.Focused Then Grid = .grdCte
                If .grdI.Focused Then Grid = .grdI
                If .grdM.Focused Then Grid = .grdM
                If .grdQ.Focused Then Grid = .grdQ
                If .grdSM.Focused Then Grid = .grdSM
                If .grdTP.Focused Then Grid = .grdTP
                If .grdV.Focused Then Grid = .grdV

                lbSts.BackColor = System.Drawing.SystemColors.Control
                ' With a grid focused, the line field shows the 1-based row (row index 0 shows
                ' "1") and the status shows the compiler's last error message.
                If Not IsNothing(Grid) Then
                    If Not IsNothing(Grid.CurrentRow) Then lbLinToolStripStatus.Text = CStr(Grid.CurrentRow.Index + 1) Else lbLinToolStripStatus.Text = ""
                    lbColToolStripStatus.Text = ""
                    Texto = .Cmpl.UltimoError.Msg
                Else
                    ' Without a grid focused, the status reads "NO items" unless a code, ladder or
                    ' document control of the current tab has focus. A focused document shows its
                    ' selection font, e.g. "Arial  10   Bold", or nothing for a mixed selection.
                    lbLinToolStripStatus.Text = .CurLine.ToString
                    lbColToolStripStatus.Text = .CurCol.ToString
                    Texto = "NO items"
                    ' Exceptions on these checks are swallowed so that the timer keeps working
                    ' while tabs are being created or closed.
                    Try
                        If Not IsNothing(.Rtf1(.CurrTabSel)) Then
                            If .Rtf1(.CurrTabSel).Focused Then Texto = ""
                        End If
                    Catch ex As Exception
                    End Try
                    Try
                        If Not IsNothing(.Ldr1(.CurrTabSel)) Then
                            If .Ldr1(.CurrTabSel).Focused Then Texto = ""
                        End If
                    Catch ex As Exception
                    End Try
                    Try
                        If Not IsNothing(.Doc1(.CurrTabSel)) Then
                            If .Doc1(.CurrTabSel).Focused Then
                                Dim SelectionFont As Font
                                SelectionFont = .Doc1(.CurrTabSel).SelectionFont
                                If IsNothing(SelectionFont) Then
                                    Texto = ""
                                Else
                                    Texto = SelectionFont.Name & "  " & SelectionFont.Size.ToString & "   " & SelectionFont.Style.ToString
                                End If
                            End If
                        End If
                    Catch ex As Exception
                    End Try
                End If
                lbSts.Text = Texto
            End With
        End If
    End Sub

    ''' <summary>
    ''' Keeps AC in step with the active child and sets toolbars and menus for its type. When the
    ''' last child closes, AC becomes Nothing and the menus keep their last state.
    ''' </summary>
    Private Sub frmEdit_MdiChildActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MdiChildActivate
        AC = ActiveMdiChild
        If IsNothing(AC) Then Exit Sub
        ' The child's own activation (the expansion buttons) runs too, as Mono does not always raise it.
        AC.frmEditor_Activated(AC, e)
        ' Everything is enabled first; a help window then turns all of these off again and shows
        ' only the help toolbar.
        mnEdit.Enabled = True
        ViewMenu.Enabled = True
        ToolsMenu.Enabled = True
        PLCToolStripMenuItem.Enabled = True
        mnExpansionesToolStripMenuItem.Enabled = True
        mnAbrirArchivoÚnico.Enabled = True
        mnSave.Enabled = True
        mnSaveAs.Enabled = True
        mnGuardarForzado.Enabled = True
        mnSaveCopy.Enabled = True
        mnExportarIOAPlanilla.Enabled = True
        mnLeerRegistrosDelPLC.Enabled = True

        If AC.MDI_Typ = frmEdit.e_MDI.IsHlp Then
            tsHlp.Visible = True
            tsEditor.Visible = False
            tsDoc.Visible = False

            mnEdit.Enabled = False
            ViewMenu.Enabled = False
            ToolsMenu.Enabled = False
            PLCToolStripMenuItem.Enabled = False
            mnExpansionesToolStripMenuItem.Enabled = False
            mnAbrirArchivoÚnico.Enabled = False
            mnSave.Enabled = False
            mnSaveAs.Enabled = False
            mnGuardarForzado.Enabled = False
            mnSaveCopy.Enabled = False
            mnExportarIOAPlanilla.Enabled = False
            mnLeerRegistrosDelPLC.Enabled = False
        Else
            ' Code and ladder windows use the editor toolbar, while text documents use the
            ' document toolbar.
            If AC.MDI_Typ = frmEdit.e_MDI.IsCod Or AC.MDI_Typ = frmEdit.e_MDI.IsLdr Then
                tsHlp.Visible = False
                tsEditor.Visible = True
                tsDoc.Visible = False
            End If
            If AC.MDI_Typ = frmEdit.e_MDI.IsTxt Then
                tsHlp.Visible = False
                tsEditor.Visible = False
                tsDoc.Visible = True
            End If

            Try
                '19/04/2016 Cuando voy a descompilar, me fijo si hay programa compilado o comiplado y descompilado, para saber si el PLC es MODBUS Puro
                GL.Sts.TipoPLC = AC.Cmpl.TipoPLC
                lbSts.BackColor = System.Drawing.SystemColors.Control
                lbSts.Text = Path.GetFileName(AC.NombreArchivo)
            Catch ex As Exception
                Debug.Print(ex.Message)
            End Try

            ' The instruction list is refilled from the descriptor's keys in their own order. On
            ' an empty list, setting index 0 throws and the exception is only printed.
            cbInstrucciones.Items.Clear()
            cbEQU.Items.Clear()
            Try
                'AC.Cmpl.Desc.Inst.Keys no tiene metodo Sort
                For Each s1 As String In AC.Cmpl.Desc.Inst.Keys
                    cbInstrucciones.Items.Add(s1)
                Next
                cbInstrucciones.SelectedIndex = 0
            Catch ex As Exception
                Debug.Print(ex.Message)
            End Try
        End If

    End Sub

    ' Mono raises no MdiChildActivate when a child is chosen in the Windows menu: once it is
    ' active, this does what that would.
    Private Sub WindowsMenu_DropDownItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles WindowsMenu.DropDownItemClicked
        ' BeginInvoke runs the activation handler after the menu click has been processed, when
        ' the chosen child is already active.
        BeginInvoke(New EventHandler(AddressOf frmEdit_MdiChildActivate), Me, EventArgs.Empty)
    End Sub

    Public Shared Sub Envia_ProgRecibido(ByVal Recibido() As Byte) Handles Envia.ProgRecibido
        Dim Msg As String
        Dim WC As frmEditor = Nothing
        Dim SaveThread As Thread
        Dim Invoker As frmEdit.InvokeMe

        If Envia.Parent.MdiChildren.Length > 0 Then
            WC = Envia.Parent.ActiveMdiChild
            Try
                WC.AddCmpMsg(String.Format(GL.FrmMain.Language.GetString("vb_rec_bytes"), Recibido.Length.ToString), False)
            Catch ex As Exception
                Debug.Print(ex.Message)
            End Try
        End If
        GL.PrgRecibido = Recibido
        Cursor.Current = Cursors.Default

        ' An empty upload only logs the byte count and stops here, so nothing is saved.
        If Recibido.Length = 0 Then Exit Sub
        ' With no project open, the program received goes into a new one, asked for here (SalvaRec
        ' saves it in the active project's folder); with none made, nothing is saved.
        If WC Is Nothing Then GL.FrmMain.mnNewWin.PerformClick() : WC = Envia.Parent.ActiveMdiChild
        If WC Is Nothing Then Exit Sub

        Msg = GL.FrmMain.Language.GetString("vb_salvar_bin")
        If Envia.Parent.MdiChildren.Length > 0 Then
            Try
                WC.AddCmpMsg(Msg, False)
            Catch ex As Exception
                Debug.Print(ex.Message)
            End Try
        End If

        ' SalvaRec runs on its own foreground STA thread while this loop pumps messages, which
        ' keeps the window responsive. The code after the loop runs only once the thread has
        ' ended.
        SaveThread = New Thread(New ThreadStart(AddressOf SalvaRec))
        SaveThread.SetApartmentState(ApartmentState.STA)
        SaveThread.IsBackground = False
        SaveThread.Name = Msg
        SaveThread.Start()
        While SaveThread.IsAlive
            Application.DoEvents()
        End While

        WC.AddCmpMsg("(i)" & GL.LastBinNameSaved, False)
        If GL.Sts.PermisoDescompilar = False Then Exit Sub
        If Envia.Parent.MdiChildren.Length > 0 Then
            WC.AddCmpMsg(GL.FrmMain.Language.GetString("vb_Listo_p_Descompilar"), False)
        End If
        Invoker = AddressOf GL.FrmMain.Descompilar_y_Salvar
        GL.FrmMain.Invoke(Invoker)
        Invoker = AddressOf GL.FrmMain.LoadDescompiled
        GL.FrmMain.Invoke(Invoker)
    End Sub

    ''' <summary>
    ''' Receives source code downloaded from the PLC. A call from another thread is sent again
    ''' through Invoke with the same arguments, so the dialogs and file work below always run on the
    ''' UI thread.
    ''' </summary>
    Public Shared Sub Envia_FuenteBajada(ByVal Recibido() As Byte, ByVal FileName As String, ByVal FilePath As String) Handles Envia.FuenteBajada
        Dim Msg As String


        If GL.FrmMain.InvokeRequired Then
            Dim q As New E_FBajada(AddressOf Envia_FuenteBajada)
            GL.FrmMain.Invoke(q, New Object() {Recibido, FileName, FilePath})
        Else
            If Recibido.Length = 0 Then
                ' An empty download is reported through the transaction handler with SinArchivo,
                ' which ends the transfer.
                Envia_TransaccionConcluida1("Download bad", e_situaciones.SinArchivo)
            Else
                '31/05/2016 Agrega un archivo .gz con el programa recibido y luego lo espande a la carpeta definida en el diálogo.
                Msg = My.Computer.FileSystem.SpecialDirectories.Temp & "\Download_PLC_" & Now.ToString("dd-MM-yyyy_hh-mm-ss") & ".gz"
                ' The raw bytes are written first to a timestamped .gz file in the temp folder;
                ' the hour field uses 12-hour format. If the dialog is cancelled, that file is
                ' left there.
                File.WriteAllBytes(Msg, Recibido)
                Envia_MensajeNuevo("Temporal saved as: " & Msg)

                Dim FolderBrowser As New FolderBrowserDialog
                FolderBrowser.Description = "Destination folder"
                FolderBrowser.SelectedPath = FilePath
                FolderBrowser.ShowNewFolderButton = True
                If FolderBrowser.ShowDialog = DialogResult.Cancel Then
                    FolderBrowser.Dispose()
                    Exit Sub
                End If
                FilePath = FolderBrowser.SelectedPath
                ' The destination is a new subfolder of the chosen folder, named from the
                ' downloaded file name plus the same kind of timestamp.
                FilePath = FilePath & "\" & FileName & "_" & Now.ToString("dd-MM-yyyy_hh-mm-ss")
                FolderBrowser.Dispose()

                Dim Gz As New ClassGZ
                ' Uncompressing returns False for data it cannot expand, and the user is then told
                ' to try again.
                If Gz.Uncompressing(Msg, FilePath) Then
                    Envia_MensajeNuevo("Received is into " & FilePath)
                Else
                    Envia_MensajeNuevo("Corrupted data. Try again.")
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Logs the end of a transfer in the active editor; with no active editor nothing below runs,
    ''' not even the abort or the RUN command.
    ''' </summary>
    Private Shared Sub Envia_TransaccionConcluida1(ByVal Msg As String, ByVal Sts As e_situaciones) Handles Envia.TransaccionConcluida
        Cursor.Current = Cursors.Default
        If IsNothing(GL.FrmMain.AC) Then Exit Sub
        GL.FrmMain.AC.AddCmpMsg(Msg, False)
        ' After a good Modbus transfer the PLC sent to is put back in RUN. Enviado_Modbus_Ok is
        ' also in the list below, so the abort handler runs after that.
        If Sts = e_situaciones.Enviado_Modbus_Ok Then
            GL.FrmMain.PLC_RUN(Envia.Baudios, GL.FrmMain._prg_ID_PLC)  '03/01/2011
        End If
        ' Each listed outcome ends the transfer through the abort handler, as if the user had
        ' chosen that menu item.
        If Sts = e_situaciones.ErrEnvio Or Sts = e_situaciones.ErrorCom Or Sts = e_situaciones.SinRta Or Sts = e_situaciones.Enviado_Modbus_Ok Or _
           Sts = e_situaciones.ErrEnvio Or Sts = e_situaciones.SinArchivo Or Sts = e_situaciones.PuertoOcupado Then
            GL.FrmMain.mnAbortarEnvioYEspera_Click(GL.FrmMain.mnAbortarEnvioYEspera, Nothing)
            Cursor.Current = Cursors.Default
        End If
        ' A finished source download only puts the form's cursor back to default.
        If Sts = e_situaciones.Download_SourceCode_Ok Then
            GL.FrmMain.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Transfer messages go to the active editor's compiler list and are dropped when no editor is
    ''' active.
    ''' </summary>
    Private Shared Sub Envia_MensajeNuevo(ByVal Msg As String) Handles Envia.MensajeNuevo
        If IsNothing(GL.FrmMain.AC) Then Exit Sub
        GL.FrmMain.AC.AddCmpMsg(Msg, False)
    End Sub

    ''' <summary>
    ''' Runs on the thread started by Envia_ProgRecibido. It writes GL.PrgRecibido into the active
    ''' project's folder and reports the result through GL.Sts.PermisoDescompilar, which the caller
    ''' reads once the thread has ended.
    ''' </summary>
    Public Shared Sub SalvaRec()
        Dim NombreFuente As String
        Dim Editor As frmEditor
        Dim fs As FileStream

        Editor = GL.FrmMain.ActiveMdiChild
        If IsNothing(Editor) Then
            GL.Sts.PermisoDescompilar = False
            Exit Sub
        End If

        ' A missing project folder is created first; if that fails, the error is shown and the
        ' save is not done.
        If Not Directory.Exists(Editor.Prj.RutaProyecto) Then
            Try
                Directory.CreateDirectory(Editor.Prj.RutaProyecto)
            Catch ex As Exception
                GL.Sts.PermisoDescompilar = False
                MessageBox.Show(ex.Message, GL.FrmMain.Language.GetString("vb_Falla_al_guardar"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Thread.CurrentThread.Abort()
                Exit Sub
            End Try
        End If
        ' The .bin name is the project name with ".prj" or ".cp1" changed, so "Horno.prj" becomes
        ' "Horno.bin" in the project folder. FileMode.Create overwrites an existing file.
        NombreFuente = Editor.Prj.NombreProyecto.Replace(".prj", ".bin")
        NombreFuente = NombreFuente.Replace(".cp1", ".bin")
        NombreFuente = Editor.Prj.RutaProyecto & NombreFuente

        ' The name is kept so the caller can show where the upload was saved.
        GL.LastBinNameSaved = NombreFuente

        fs = New FileStream(NombreFuente, FileMode.Create, FileAccess.Write, FileShare.None)
        fs.Write(GL.PrgRecibido, 0, GL.PrgRecibido.Length)
        fs.Close()

        GL.Sts.PermisoDescompilar = True
        Try
            Thread.CurrentThread.Abort()
        Catch ex As Exception
            Debug.Print(ex.Message & " @ SalvaRec")
        End Try
    End Sub

    ''' <summary>
    ''' Without an active editor, the baud rate comes from the main form's own compiler object.
    ''' </summary>
    Private Sub mnRecibirDelPLC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnRecibirDelPLC.Click
        If IsNothing(AC) Then
            Recibir_Del_PLC(Cmpl.BaudiosProg)
        Else
            Recibir_Del_PLC(AC.Cmpl.BaudiosProg)
        End If
    End Sub

    ''' <summary>
    ''' The page settings dialog edits the print document's defaults, and they are kept only when
    ''' the user presses OK.
    ''' </summary>
    Private Sub PrintSetupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintSetupToolStripMenuItem.Click
        PageSetupDialog1.Document = PrintDocument1
        PageSetupDialog1.PageSettings = PrintDocument1.DefaultPageSettings
        If PageSetupDialog1.ShowDialog() = DialogResult.OK Then PrintDocument1.DefaultPageSettings = PageSetupDialog1.PageSettings
    End Sub

    ''' <summary>
    ''' Opens the I/O expansion setup on the active program. Grid2EQU runs first so the dialog sees
    ''' the grids' current variables. On OK, all variable areas are rebuilt from the compiler's EQU
    ''' list and the program is marked modified, with the save icon on its first tab; Cancel changes
    ''' nothing.
    ''' </summary>
    Private Sub mnExpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnExpan.Click, cmdExpan.Click
        If MdiChildren.Length = 0 Then
            lbSts.BackColor = System.Drawing.SystemColors.Control
            lbSts.Text = Language.GetString("vb_No_hay_programa_ni_PLC")
        Else
            Me.Cursor = Cursors.WaitCursor
            AC = ActiveMdiChild

            Dim IOCfg As New frmIOCfg
            IOCfg.Descriptor = AC.Cmpl.Desc

            AC.Grid2EQU()
            IOCfg.EQUs = AC.Cmpl.EQU
            IOCfg.Exps = AC.ExpM

            If IOCfg.ShowDialog = DialogResult.Cancel Then
                IOCfg.Dispose()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            IOCfg.Dispose()
            AC.Equs2Grid(frmEditor.e_VarArea.Todas)
            AC._Modificado = True  '29/05/2015
            AC.tabCode.TabPages(0).ImageKey = "save.bmp"
            Me.Cursor = Cursors.Default
        End If
    End Sub

End Class
