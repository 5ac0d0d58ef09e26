' Handles the editor window's file commands: opening project and source files into new MDI editor
' children, reopening entries from the recent-files list, save, save-as and save-copy, clipboard
' actions, window layout, closing, and monitor keystrokes. The open paths follow one pattern: pick
' a file, activate any child whose caption already matches the file name ignoring case, otherwise
' create a child with NuevoFormMDI, take it back from ActiveMdiChild, and load the file. On
' success they apply the font and refill cbInstrucciones from the child's instruction keys; on
' failure they dispose the child. The save routines reset AC from ActiveMdiChild before each use,
' and the save-copy path sets the _NoPush flag so Save As skips PushUltimo. Digit and minus keys
' reach the active variable grid only while cmdMonitor is checked.
Option Strict Off

#Region "Imports"

Imports FolderProject
#End Region

Partial Public Class frmEdit
    Inherits System.Windows.Forms.Form

#Region "Variables Globales"

#End Region

#Region "Variables de interface"

#End Region

#Region "Propiedades inicializadas en New()"

#Region "Inicialización public"



#End Region

#End Region

#Region "Campos calculados y recuperados de COnfiguraciones/INI, MAP , NOM etc"

#End Region

#Region "Acciones de Abrir archivos"

#Region "Acción de abrir archivo proyecto único y crear un proyecto"


    ''' <summary>
    ''' Opens a project or program through the FolderProject explorer dialog, which starts in the
    ''' folder of the last accessed file and accepts a single click. The explorer's Tipo picks the
    ''' loader. Only a successful load is pushed to the recent list and gets its caption set.
    ''' </summary>
    Private Sub OpenFile(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click, OpenToolStripButton.Click
        Dim N As Integer = 0

        'abrir archivo
        Dim fle As New FolderProject.clsFolderExplorer(My.Settings.idioma)
        Dim URuta() As String
        Dim ProyName As String
        Dim Nmdi As frmEditor


        Dim OK As Boolean

        fle.Ruta = mdlGL.GL.DirOfLastAccessFile
        fle.ExpUnClic = True
        ' A cancelled dialog and an accepted dialog with no file name both end here, so nothing
        ' below runs with an empty path.
        If fle.Explorar = Windows.Forms.DialogResult.Cancel Then
            fle = Nothing
            Exit Sub
        End If

        If fle.NombreArchivo = "" Then
            fle = Nothing
            Exit Sub
        End If
        URuta = Split(fle.Ruta, "\")
        ProyName = fle.NombreArchivo
        ' The match is on the window caption, which a successful open sets to the project name. A
        ' file whose name equals an open caption, from any folder, activates that window instead
        ' of loading.
        For Each Nmdi In MdiChildren
            If Nmdi.Text.ToLower = ProyName.ToLower Then 'busca si el archivo ya esta abierto
                fle = Nothing
                Me.ActivateMdiChild(Nmdi)
                Nmdi.BringToFront()
                Nmdi.Show()
                Exit Sub
            End If
        Next
        'CREA LAS VENTANAS EDITORAS               
        N = NuevoFormMDI(False, e_MDI.IsCod, ProyName)
        Nmdi = Me.ActiveMdiChild

        ' The full path is Ruta concatenated directly with NombreArchivo. Project files go to
        ' LoadSngFile with Nothing as the second argument, the same argument the recent-files
        ' handler passes. Programs go to LoadFile, and any other type shows a message and disposes
        ' the new child.
        If fle.Tipo = FolderProject.clsFolderExplorer.e_Tipo.ArchivoProyecto Then
            OK = Nmdi.LoadSngFile(fle.Ruta & fle.NombreArchivo, Nothing)
        ElseIf fle.Tipo = FolderProject.clsFolderExplorer.e_Tipo.ProgramaAddressof Then
            OK = Nmdi.LoadFile(fle.Ruta & fle.NombreArchivo)
        Else
            MessageBox.Show("Not ISafeSerializationData AddressOf program", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Nmdi.Dispose()
            Exit Sub
        End If
        If OK = True Then
            ChangeFontActiveChild(Nmdi, mdlGL.GL.SizeOfFont)

            'CARGA LAS INSTRUCCIONES EN EL COMBO DE LAS INSTRUCIONES
            cbInstrucciones.Items.Clear()
            For Each d As String In Nmdi.Cmpl.Desc.Inst.Keys
                cbInstrucciones.Items.Add(d)
            Next
            ' With an empty instruction list, setting SelectedIndex to 0 throws
            ' ArgumentOutOfRangeException. The empty Catch swallows it and leaves the combo with
            ' no selection.
            Try
                cbInstrucciones.SelectedIndex = 0
            Catch ex As Exception

            End Try
            PushUltimo(fle.Ruta & fle.NombreArchivo)
            ' The caption set here is what the duplicate check above compares against on later
            ' opens.
            Nmdi.Text = Nmdi.Prj.NombreProyecto
        Else
            ' A failed load disposes the new child and records nothing in the recent list.
            Nmdi.Dispose()
        End If
        fle = Nothing

    End Sub

#End Region

#Region " Acción de abrir archivo fuente"


    'LE ABRE UN ARCHIVO FUENTE
    Private Sub mnAbrirArchivoÚnico_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnAbrirArchivoÚnico.Click
        Dim N As Integer = 0
        Dim X As New OpenFileDialog

        X.Filter = "CP1xx (*.cp1)|*.cp1"
        X.InitialDirectory = mdlGL.GL.DirOfLastAccessFile
        X.Multiselect = False
        ' An empty Title makes the OpenFileDialog show its default caption.
        X.Title = ""

        If X.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            X.Dispose()
            Exit Sub
        End If
        ' The four single-file handlers are identical except for the encoding passed to
        ' AbrirArchivoÚnico. This one passes Nothing, leaving the choice to the callee.
        AbrirArchivoÚnico(X.FileName, Nothing)
        X.Dispose()
    End Sub

    ''' <summary>
    ''' Same dialog as the handler above, but the file is read with System.Text.Encoding.ASCII.
    ''' </summary>
    Private Sub mnAbrirFormatoTexto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnAbrirFormatoTexto.Click
        Dim N As Integer = 0
        Dim X As New OpenFileDialog

        X.Filter = "CP1xx (*.cp1)|*.cp1"
        X.InitialDirectory = mdlGL.GL.DirOfLastAccessFile
        X.Multiselect = False
        X.Title = ""

        If X.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            X.Dispose()
            Exit Sub
        End If
        AbrirArchivoÚnico(X.FileName, System.Text.Encoding.ASCII)
        X.Dispose()
    End Sub

    ''' <summary>
    ''' Same dialog, but the file is read as UTF-8.
    ''' </summary>
    Private Sub mnAbrirFormatoUTF8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnAbrirFormatoUTF8.Click
        Dim N As Integer = 0
        Dim X As New OpenFileDialog

        X.Filter = "CP1xx (*.cp1)|*.cp1"
        X.InitialDirectory = mdlGL.GL.DirOfLastAccessFile
        X.Multiselect = False
        X.Title = ""

        If X.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            X.Dispose()
            Exit Sub
        End If
        AbrirArchivoÚnico(X.FileName, System.Text.Encoding.UTF8)
        X.Dispose()
    End Sub

    Private Sub mnAbrirFormatoANSI_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnAbrirFormatoANSI.Click
        Dim N As Integer = 0
        Dim X As New OpenFileDialog

        X.Filter = "CP1xx (*.cp1)|*.cp1"
        X.InitialDirectory = mdlGL.GL.DirOfLastAccessFile
        X.Multiselect = False
        X.Title = ""

        If X.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            X.Dispose()
            Exit Sub
        End If
        ' Encoding.Default is the system's active ANSI code page on .NET Framework, which is why
        ' this is the ANSI menu entry.
        AbrirArchivoÚnico(X.FileName, System.Text.Encoding.Default)
        X.Dispose()
    End Sub


#End Region

#End Region

#Region "Manejo de últimos programas abiertos"

    ''' <summary>
    ''' Reopens the newest recent entry by reusing the shared handler with mnLastFile1 as sender. A
    ''' missing file returns silently here, so this path shows no message and does not remove the
    ''' entry as a direct click would.
    ''' </summary>
    Private Sub mnÚltimoPrograma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnÚltimoPrograma.Click
        If Not IO.File.Exists(mnLastFile1.Tag) Then Exit Sub

        Me.mnLastFile_Click(mnLastFile1, e)

    End Sub

    ''' <summary>
    ''' Shared handler for 24 recent-file menu items; the file path is in each item's Tag. Option
    ''' Strict Off allows Tag, ToolTipText and AutoToolTip to be used late-bound on sender.
    ''' </summary>
    Private Sub mnLastFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnLastFile1.Click, mnLastFile2.Click, mnLastFile3.Click, mnLastFile4.Click, mnLastFile5.Click, mnLastFile6.Click, mnLastFile7.Click, mnLastFile8.Click, mnLastFile9.Click, mnLastFile10.Click, mnLastFile11.Click, mnLastFile12.Click, mnLastFile13.Click, mnLastFile14.Click, mnLastFile15.Click, mnLastFile16.Click, mnLastFile17.Click, mnLastFile18.Click, mnLastFile19.Click, mnLastFile20.Click, mnLastFile21.Click, MnLastFile22.Click, MnLastFile23.Click, MnLastFile24.Click
        Dim MnLink As System.Windows.Forms.ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Dim Msg As String
        Dim A As Integer
        Dim Child As String
        Dim Act As frmEditor
        Dim XFile As ClsAnaPrgFile.File

        With ToolTip
            .Active = False
        End With
        sender.ToolTipText = ""
        sender.AutoToolTip = False

        ' Msg is the bare file name. It serves as the duplicate-check key, the new child's caption
        ' and a parameter of the missing-file message.
        Msg = System.IO.Path.GetFileName(sender.Tag)
        ' For a missing file, the message is formatted with the name, a line break and the full
        ' path. The entry is then removed from RecentFiles and the list is saved, so the removal
        ' persists.
        If Not IO.File.Exists(sender.Tag) Then
            Dim FullMsg As String

            FullMsg = System.IO.Path.GetFullPath(sender.Tag)
            MessageBox.Show(String.Format(Language.GetString("vb_El_archivo_no"), Msg, vbCrLf, FullMsg), "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            RecentFiles.Remove(sender.tag)
            RecentFiles.SaveRecent() 'y lo guarda
            Exit Sub
        End If

        A = 0
        Child = Msg
        'DESCARTA SI YA ESTA ABIERTO
        For Each Act In MdiChildren
            If Act.Text.ToLower = Child.ToLower Then
                Me.ActivateMdiChild(Act)
                Act.BringToFront()
                Act.Show()
                Exit Sub
            End If
        Next


        ToolTip.Hide(Me)
        A = NuevoFormMDI(False, e_MDI.IsCod, Msg)
        Act = Me.ActiveMdiChild

        ' Analize sets TipoArchivo as bit flags. The ProyectSng test comes first, so a file
        ' carrying both flags loads as a single project.
        XFile = New ClsAnaPrgFile.File
        XFile.Analize(sender.Tag)

        If (XFile.TipoArchivo And ClsAnaPrgFile.File.eTypeFile.ProyectSng) <> 0 Then



            'CARGA EL ARCHIVO 
            If Act.LoadSngFile(sender.Tag, Nothing) = True Then
                ChangeFontActiveChild(Act, mdlGL.GL.SizeOfFont)

                'CARGA LAS INSTRUCCIONES EN EL COMBO DE LAS INSTRUCIONES
                cbInstrucciones.Items.Clear()
                For Each D As String In Act.Cmpl.Desc.Inst.Keys
                    cbInstrucciones.Items.Add(D)
                Next
                Try
                    cbInstrucciones.SelectedIndex = 0
                Catch ex As Exception

                End Try

            Else
                Act.Dispose()
                Exit Sub
            End If
        ElseIf (XFile.TipoArchivo And ClsAnaPrgFile.File.eTypeFile.Src) <> 0 Then
            If Act.LoadFile(sender.Tag) Then

                Dim D As String
                ' LockRtf stays true while the font changes and the combo refills. It is released
                ' only on this successful branch.
                Act.LockRtf = True
                ChangeFontActiveChild(Act, mdlGL.GL.SizeOfFont)

                'CARGA LAS INSTRUCCIONES EN EL COMBO DE LAS INSTRUCIONES
                cbInstrucciones.Items.Clear()
                ' BeginUpdate and EndUpdate suppress repainting of the combo while each key is
                ' added.
                cbInstrucciones.BeginUpdate()
                For Each D In Act.Cmpl.Desc.Inst.Keys
                    cbInstrucciones.Items.Add(D)
                Next
                cbInstrucciones.EndUpdate()

                Try
                    cbInstrucciones.SelectedIndex = 0
                Catch ex As Exception

                End Try
                Act.LockRtf = False
            Else
                Act.Dispose()
                Exit Sub
            End If
        Else
            ' A file with neither flag is rejected, and the child created for it is disposed.
            MessageBox.Show("No compatible or corrupt" & vbCrLf & sender.Tag, "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Act.Dispose()
            Exit Sub
        End If

        ' Only reached after a successful load in either branch. The path is added and the list is
        ' saved in that order.
        RecentFiles.AddFile(sender.tag)
        RecentFiles.SaveRecent()


    End Sub


#End Region

#Region "Guardar programas"

    ''' <summary>
    ''' Makes a copy under a new name without moving the open window to it. The listed Prj fields
    ''' are snapshotted into a fresh ProjDesc, Save As runs, and then those fields are written back.
    ''' </summary>
    Private Sub mnSaveCopy_Click(sender As System.Object, e As System.EventArgs) Handles mnSaveCopy.Click
        If MdiChildren.Length = 0 Then
            MessageBox.Show(Language.GetString("vb_noPrograma"), "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim A As New Proyecto.ProjDesc

        AC = ActiveMdiChild
        With AC.Prj
            A.BuadCom2 = .BuadCom2
            A.BuadCom3 = .BuadCom3
            A.BuadCom4 = .BuadCom4
            A.CarpetaProyecto = .CarpetaProyecto
            A.CPU = .CPU
            A.DEMCOM1 = .DEMCOM1
            A.DEMCOM2 = .DEMCOM2
            A.DEMCOM3 = .DEMCOM3
            A.DEMCOM4 = .DEMCOM4
            A.EQUs = .EQUs
            A.IdPLC = .IdPLC
            A.IO = .IO
            A.Master_EsperaRtaCom1 = .Master_EsperaRtaCom1
            A.Master_EsperaRtaCom2 = .Master_EsperaRtaCom2
            A.Master_EsperaRtaCom3 = .Master_EsperaRtaCom3
            A.Master_EsperaRtaCom4 = .Master_EsperaRtaCom4
            A.Menu = .Menu
            A.NombreProyecto = .NombreProyecto
            A.ParCOM2 = .ParCOM2
            A.ParCOM3 = .ParCOM3
            A.ParCOM4 = .ParCOM4
            A.ProgPass = .ProgPass
            A.ROM = .ROM
            A.RutaProyecto = .RutaProyecto
            A.RutaProyectos = .RutaProyectos
            A.StpCOM2 = .StpCOM2
            A.StpCOM3 = .StpCOM3
            A.StpCOM4 = .StpCOM4
            A.SUBs = .SUBs
            A.SubInt = .SubInt
            A.TipoArchivoProyecto = .TipoArchivoProyecto
        End With

        ' _NoPush must be set before the call and cleared after it, because Save As checks it
        ' before calling PushUltimo. The copy's path therefore stays out of the recent list.
        _NoPush = True
        SaveAsToolStripMenuItem_Click(mnSaveAs, Nothing)
        _NoPush = False

        ' Writing the snapshot back undoes the NombreProyecto, RutaProyecto, CarpetaProyecto and
        ' RutaProyectos values Save As assigned. The restore also runs if the dialog was
        ' cancelled, in which case the values are unchanged.
        With A
            AC.Prj.BuadCom2 = .BuadCom2
            AC.Prj.BuadCom3 = .BuadCom3
            AC.Prj.BuadCom4 = .BuadCom4
            AC.Prj.CarpetaProyecto = .CarpetaProyecto
            AC.Prj.CPU = .CPU
            AC.Prj.DEMCOM1 = .DEMCOM1
            AC.Prj.DEMCOM2 = .DEMCOM2
            AC.Prj.DEMCOM3 = .DEMCOM3
            AC.Prj.DEMCOM4 = .DEMCOM4
            AC.Prj.EQUs = .EQUs
            AC.Prj.IdPLC = .IdPLC
            AC.Prj.IO = .IO
            AC.Prj.Master_EsperaRtaCom1 = .Master_EsperaRtaCom1
            AC.Prj.Master_EsperaRtaCom2 = .Master_EsperaRtaCom2
            AC.Prj.Master_EsperaRtaCom3 = .Master_EsperaRtaCom3
            AC.Prj.Master_EsperaRtaCom4 = .Master_EsperaRtaCom4
            AC.Prj.Menu = .Menu
            AC.Prj.NombreProyecto = .NombreProyecto
            AC.Prj.ParCOM2 = .ParCOM2
            AC.Prj.ParCOM3 = .ParCOM3
            AC.Prj.ParCOM4 = .ParCOM4
            AC.Prj.ProgPass = .ProgPass
            AC.Prj.ROM = .ROM
            AC.Prj.RutaProyecto = .RutaProyecto
            AC.Prj.RutaProyectos = .RutaProyectos
            AC.Prj.StpCOM2 = .StpCOM2
            AC.Prj.StpCOM3 = .StpCOM3
            AC.Prj.StpCOM4 = .StpCOM4
            AC.Prj.SUBs = .SUBs
            AC.Prj.SubInt = .SubInt
            AC.Prj.TipoArchivoProyecto = .TipoArchivoProyecto
        End With
        ' Save As titled the window with the copy's name.
        AC.Text = AC.Prj.NombreProyecto


    End Sub


    ''' <summary>
    ''' Derives the project name and folders from the chosen file and sets the caption. It then
    ''' saves with SaveSngFile and, unless _NoPush is set, records the path as most recent.
    ''' </summary>
    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnSaveAs.Click
        If MdiChildren.Length = 0 Then
            MessageBox.Show(Language.GetString("vb_noPrograma"), "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub

        End If

        Dim PName As String
        Dim POnlyName As String

        PName = ""
        AC = ActiveMdiChild
        Dim OnlyName As String
        Dim SF As New SaveFileDialog

        SF.InitialDirectory = AC.Prj.RutaProyectos
        SF.Filter = "Archivos proyecto (*.cp1)|*.cp1"
        ' The dialog opens in RutaProyectos with the current project name already filled in.
        SF.FileName = AC.Prj.NombreProyecto

        If SF.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
            SF.Dispose()
            Exit Sub
        End If

        With SF

            ' PName is the chosen path without its extension, used as a folder-style path.
            ' OnlyName keeps the extension.
            PName = System.IO.Path.GetDirectoryName(.FileName) & "\"
            PName &= System.IO.Path.GetFileNameWithoutExtension(.FileName)
            OnlyName = System.IO.Path.GetFileName(.FileName)
            'CARGA EL NOMBRE EN EL PROYECTO
            AC.Prj.NombreProyecto = OnlyName
            'carga la ruta del archivo que se va a guardar
            AC.Prj.RutaProyecto = PName & "\"
            'RUTA DE LA CARPETA DONDE SE GUARDAR EL PROGRAMA 

            AC.Prj.CarpetaProyecto = System.IO.Path.GetFileNameWithoutExtension(AC.Prj.NombreProyecto) & "\"
            Dim Q() As String
            Q = Split(AC.Prj.RutaProyecto, "\")
            PName = ""
            ' For "C:\Proj\Motor.cp1", RutaProyecto is "C:\Proj\Motor\", which splits into "C:",
            ' "Proj", "Motor" and "". The loop runs i = 0 to 1, so RutaProyectos becomes
            ' "C:\Proj\", the folder of the chosen file.
            For i = 0 To Q.Length - 3
                PName &= Q(i) & "\"
            Next

            AC.Prj.RutaProyectos = PName

            'CAMBIE EL NOMBRE DEL PROGRAMA
            AC.Text = AC.Prj.NombreProyecto
            .Dispose()

        End With


        'GUARDA EL PROGRAMA

        AC.Prj.RutaProyecto = AC.Prj.RutaProyectos
        ' RutaProyecto is replaced by the parent folder and CarpetaProyecto is emptied. The pushed
        ' path RutaProyecto & NombreProyecto, "C:\Proj\Motor.cp1" in the example, is then the path
        ' picked in the dialog.
        AC.Prj.CarpetaProyecto = ""

        AC.SaveSngFile("", False)
        If Not _NoPush Then PushUltimo(AC.Prj.RutaProyecto & AC.Prj.NombreProyecto)


    End Sub

    ''' <summary>
    ''' Saves the active child in place and reports the result in its message pane through
    ''' AddCmpMsg. The integer from SaveFile selects the outcome.
    ''' </summary>
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnSave.Click, cmdSave.Click
        If MdiChildren.Length = 0 Then
            MessageBox.Show(Language.GetString("vb_noPrograma"), "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim Sv As Integer
        Dim ChF As Boolean

        ChF = False
        AC = ActiveMdiChild

        ' The dashed line separates this save's messages from earlier output in the pane.
        AC.AddCmpMsg("-----------------------------------------------------------------------", True)
        'Si no tiene modificaciones entoces no lo guarda esta pensado para cuando 
        'Se ejecuta el ultimo archivo editado desde el menu
        If Not AC._Modificado Then
            AC.AddCmpMsg(String.Format(Language.GetString("vb_project_into"), AC.Prj.NombreProyecto, AC.Prj.RutaProyecto), False)
            AC.AddCmpMsg(Language.GetString("vb_noModificaciones"), False)
            Exit Sub
        End If
        'esto solo se aplica cuando se crea un nuevo archivo, por primera vez se guarda
        If AC.Prj.TipoArchivoProyecto = Proyecto.ProjDesc.E_ArchivoProyecto.Indefinido Then
            AC.Prj.TipoArchivoProyecto = Proyecto.ProjDesc.E_ArchivoProyecto.Programa
            AC.AddCmpMsg(String.Format(AC.Language.GetString("vb_project_newf")), False)
            ChF = True
        End If
        Sv = AC.SaveFile(ChF)

        ' 2 hands over to Save As, and 1 is success. Any other value beeps and stores the failure
        ' text in Cmpl.UltimoError.Msg as well as the pane.
        If Sv = 2 Then
            'carpeta no existe
            mnSaveAs.PerformClick()
            Exit Sub
        ElseIf Sv = 1 Then

            ' Only for a first save of a new file: the extension is forced to .cp1. For example,
            ' "Motor" and "Motor.txt" both become "Motor.cp1" before the success message and
            ' PushUltimo.
            If ChF = True Then
                AC.Prj.NombreProyecto = System.IO.Path.GetFileNameWithoutExtension(AC.Prj.NombreProyecto)
                AC.Prj.NombreProyecto &= ".cp1"
            End If

            AC.AddCmpMsg(String.Format(Language.GetString("vb_Proy_salv"), AC.Prj.NombreProyecto, AC.Prj.RutaProyecto), False)
            PushUltimo(AC.Prj.RutaProyecto & AC.Prj.NombreProyecto)
        Else
            Beep()
            AC.Cmpl.UltimoError.Msg = Language.GetString("vb_noSeSalvo")
            AC.AddCmpMsg(Language.GetString("vb_noSeSalvo"), False)
        End If


    End Sub

    ''' <summary>
    ''' Sets _Modificado so the save handler's no-changes exit is skipped, then runs the normal save
    ''' through mnSave.PerformClick.
    ''' </summary>
    Private Sub mnGuardarForzado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnGuardarForzado.Click
        If MdiChildren.Length = 0 Then
            MessageBox.Show(Language.GetString("vb_noHayPrograma"), "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        AC = ActiveMdiChild
        AC._Modificado = True
        mnSave.PerformClick()

    End Sub

#End Region

#Region "Cerrar el programa"

    ''' <summary>
    ''' Application.Exit still raises FormClosing, so the confirmation and settings save in
    ''' frmEdit_FormClosing run on this path too.
    ''' </summary>
    Private Sub ExitToolsStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click

        'CIERRA TODO EL PROGRAMA
        Application.Exit()

    End Sub

#End Region

#Region "Cortar, copiar o pegar programas y textos "

    Private Sub CutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CutToolStripMenuItem.Click
        If MdiChildren.Length = 0 Then Exit Sub

        'LLAMA A LA RUTINA DE CORTAR INTERNADO DEL MDI
        AC = ActiveMdiChild
        ' AC is reset from ActiveMdiChild before use, after the empty check.
        AC.Cortar()
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        If MdiChildren.Length = 0 Then Exit Sub

        'VERIFICA SI NO HAY HIJOS EN EL MDI 
        'EN LA FUNCION Copiar() EXISTE UN CONTROL TRY EN CASO DE ERROR.
        Try

            AC = ActiveMdiChild
            AC.Copiar()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' When txtEval has focus, its whole text is replaced by the clipboard text, not inserted at
    ''' the caret. Otherwise the paste goes to the active editor child.
    ''' </summary>
    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click
        If txtEval.Focused Then  '--- Pega en la ventana de Evaluaciones
            txtEval.Text = Windows.Forms.Clipboard.GetText
        Else
            If MdiChildren.Length = 0 Then Exit Sub

            AC = ActiveMdiChild
            AC.KeyPreview = False
            AC.Pegar()
        End If
    End Sub

#End Region

#Region "Mostrar o esconder barras"


    Private Sub ToolBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolBarToolStripMenuItem.Click
        ' The toolbar's visibility follows the menu item's Checked state at click time.
        tsEditor.Visible = ToolBarToolStripMenuItem.Checked
    End Sub

    Private Sub StatusBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusBarToolStripMenuItem.Click
        StatusStrip.Visible = StatusBarToolStripMenuItem.Checked
    End Sub

#End Region

#Region "Acomodar las ventanas editoras en el MDI"


    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CascadeToolStripMenuItem.Click
        LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub TileVerticleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileVerticalToolStripMenuItem.Click
        LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileHorizontalToolStripMenuItem.Click
        LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub ArrangeIconsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArrangeIconsToolStripMenuItem.Click
        LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseAllToolStripMenuItem.Click
        Dim ChildForm As Form
        For Each ChildForm In MdiChildren
            ChildForm.Close()
        Next
    End Sub

#End Region

#Region "Procesa la salida del programa"

    ''' <summary>
    ''' With children open, the CloseCancel flag decides cancellation and is cleared at once, so
    ''' each close attempt reads a fresh value. With no children, closing always proceeds. Settings
    ''' are saved before the optional updater launch.
    ''' </summary>
    Private Sub frmEdit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim A As Integer
        A = 0
        'SE PIDE CONFIRMACION DE GUARDAR LOS CAMBIOS
        If Me.MdiChildren.Length > 0 Then
            e.Cancel = mdlGL.GL.CloseCancel
            mdlGL.GL.CloseCancel = False

            If e.Cancel Then Exit Sub
        End If

        'GUARDA LAS CONFIGURACIONES DE INICIO
        mdlGL.SaveIni()

        If UpdateOnExit Then
            ' Shell starts UpdateFile with Wait False, so the form finishes closing without
            ' waiting for it.
            Shell(UpdateFile, AppWinStyle.NormalFocus, False)
        End If

    End Sub


    Private Sub frmEdit_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles Me.PreviewKeyDown

    End Sub

#End Region

#Region " Interceptando teclas del panel de la tele"
    ''' <summary>
    ''' While cmdMonitor is checked, Escape turns the monitor off by clicking cmdMonitor. Digits and
    ''' minus are forwarded to the active variable grid through Mon_EnviarMon, and "." and "/" do
    ''' nothing.
    ''' </summary>
    Private Sub frmEdit_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        Select Case e.KeyChar
            Case ChrW(Keys.Escape)
                If cmdMonitor.Checked Then
                    cmdMonitor.PerformClick()
                End If
            Case "0"c To "9"c
                'pasa al control activo
                If cmdMonitor.Checked Then
                    If MdiChildren.Length = 0 Then Exit Sub

                    AC = ActiveMdiChild
                    ' Digits are left alone while nmBaudiosMon has focus and tabPanel is wider
                    ' than 28, so they still reach that control.
                    If AC.nmBaudiosMon.Focused And AC.tabPanel.Width > 28 Then Exit Sub
                    ' GetActive_VarGrd(-1) may return Nothing, which ends handling without
                    ' touching the key.
                    Dim K As DataGridView = AC.GetActive_VarGrd(-1)
                    If IsNothing(K) Then Exit Sub
                    If Not cmdMonitor.Checked Then
                        Exit Sub
                    End If
                    e.Handled = True
                    ' Val converts the digit character to its number, so "7" is sent as 7. Marking
                    ' the key Handled stops it from also being typed into the focused control.
                    Mon_EnviarMon(K, Val(e.KeyChar))
                    e.Handled = True
                End If
            Case "."c
                'pasa al control activo
            Case "-"c
                If cmdMonitor.Checked Then
                    If MdiChildren.Length = 0 Then Exit Sub
                    AC = ActiveMdiChild
                    Dim K As DataGridView = AC.GetActive_VarGrd(-1)
                    If IsNothing(K) Then Exit Sub
                    ' Minus is sent as the string "-", not as a number. Unlike digits, it is
                    ' forwarded even while nmBaudiosMon has focus.
                    Mon_EnviarMon(K, e.KeyChar.ToString)

                    e.Handled = True
                End If
            Case "/"c
                'pasa al control activo
        End Select


    End Sub
#End Region

End Class
