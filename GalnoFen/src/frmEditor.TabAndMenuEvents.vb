' Event handlers for the editor form. Double-clicking a message in lstCmpl moves to the tab, line
' and, where given, grid cell that the message encodes. Selecting a tab swaps toolbars, undo state
' and focus between the three per-tab editor arrays Rtf1, Ldr1 and Doc1, all indexed by
' CurrTabSel. Context menus inspect, add and export EQU entries, which need Grid2EQU to copy the
' grids into Cmpl before Cmpl's EQU list is read. COM option controls write to Prj and mark the
' project changed through MekeChanged(0). The lstAC combo inserts the chosen word into the text
' editor, and tmrRefocus then returns focus to the editor.
#Region "Imports"

Option Strict On
Imports System.Threading.Thread
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal
Imports System.IO
Imports System.IO.Ports
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Xml.Serialization

Imports System.ComponentModel.TypeDescriptor
Imports System.Math

Imports Microsoft.Win32

Imports GalnoFen.frmEditor.clsLadComm.E_LadCommand

Imports ICSharpCode.TextEditor
Imports ICSharpCode.TextEditor.Document

Imports CompilaCPx

Imports GalnoFen.Namespce
Imports GalnoFen.Namespce.Instruiment


#End Region

Partial Public Class frmEditor
    Inherits System.Windows.Forms.Form

#Region "FormEvent"

#Region "Lista de Completación"

    Friend Sub lstCmpl_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstCmpl.DoubleClick

        Dim Pos As Integer = lstCmpl.SelectedIndex()
        Dim Fin As Integer

        If lstCmpl.Text.IndexOf("Lin_") >= 0 Or lstCmpl.Text.IndexOf("L/T_") >= 0 Then

            Pos = lstCmpl.Text.IndexOf("_")
            Fin = lstCmpl.Text.IndexOf(":")
            Dim Cad As String = lstCmpl.Text.Substring(Pos + 1, Fin - Pos - 1)
            Dim Parm() As String = Strings.Split(Cad, "_")
            ' Val reads only the leading number, so a non-numeric field becomes 0 rather than
            ' raising an error.
            Dim Lin As Integer = CInt(Val(Parm(0)))
            Dim Num As Integer = CInt(Val(Parm(1)))

            OldTabSel = CurrTabSel
            CurrTabSel = Num

            ' If the index really changes, setting it raises tabCode_SelectedIndexChanged, which
            ' refreshes the toolbars and focus for the target tab.
            tabCode.SelectedIndex = CurrTabSel

            If Not IsNothing(Rtf1(CurrTabSel)) Then

                ' Entries hold 1-based line numbers and JumpTo takes a 0-based line, hence the
                ' minus one.
                Rtf1(CurrTabSel).ActiveTextAreaControl.JumpTo(Lin - 1)
                Rtf1(CurrTabSel).Focus()

            End If

            If Not IsNothing(Ldr1(CurrTabSel)) Then

                ' The Ldr1 editor keeps its own copy of the tab index, so it is refreshed on every
                ' jump.
                Ldr1(CurrTabSel).CurrTabSel = CurrTabSel
                Ldr1(CurrTabSel).Focus()

            End If

            If Not IsNothing(Doc1(CurrTabSel)) Then
                Doc1(CurrTabSel).Focus()
            End If

        End If

        If lstCmpl.Text.IndexOf("Row_") >= 0 Or lstCmpl.Text.IndexOf("R/T_") >= 0 Then

            Pos = lstCmpl.Text.IndexOf("_")
            Fin = lstCmpl.Text.IndexOf(":")
            Dim Cad As String = lstCmpl.Text.Substring(Pos + 1, Fin - Pos - 1)
            Dim Parm() As String = Strings.Split(Cad, "_")
            Dim Lin As Integer = CInt(Val(Parm(0)))
            Dim rowNum As Integer = CInt(Val(Parm(1)))
            Dim colNum As Integer = CInt(Val(Parm(2)))
            Dim Num As Integer = CInt(Val(Parm(3)))

            OldTabSel = CurrTabSel
            CurrTabSel = Num

            tabCode.SelectedIndex = CurrTabSel

            ' The target tab's Ldr1 maps column, line and row to a cell point. An X or Y of -1
            ' means the cell was not found, and then nothing is focused.
            Dim pt As Point = Ldr1(CurrTabSel).Item2Coordenadas(colNum, Lin, rowNum)
            If pt.X = -1 Or pt.Y = -1 Then
                Exit Sub
            End If

            If Not IsNothing(Rtf1(CurrTabSel)) Then

                Rtf1(CurrTabSel).ActiveTextAreaControl.JumpTo(Lin - 1)
                Rtf1(CurrTabSel).Focus()

            End If

            If Not IsNothing(Ldr1(CurrTabSel)) Then

                Ldr1(CurrTabSel).CurrTabSel = CurrTabSel
                Ldr1(CurrTabSel).Focus()
                ' Selects the found cell. The two flags are passed as SeleccionarCelda expects
                ' them.
                Ldr1(CurrTabSel).SeleccionarCelda(pt, True, False)

            End If

            If Not IsNothing(Doc1(CurrTabSel)) Then
                Doc1(CurrTabSel).Focus()
            End If

        End If

        ' Only error and warning entries that contain an "@" before the first ":" carry a
        ' location. Parsing still starts at the first "_" in the whole text.
        If lstCmpl.Text.StartsWith("/!\") Or lstCmpl.Text.StartsWith("(X)") Or lstCmpl.Text.StartsWith("/E\") Then

            Pos = lstCmpl.Text.IndexOf("@")
            If Pos < 0 Then Exit Sub

            Fin = lstCmpl.Text.IndexOf(":")
            ' An "@" after the ":" lies in the message body, not in the location part, so the
            ' entry is ignored.
            If Pos > Fin Then Exit Sub

            Pos = lstCmpl.Text.IndexOf("_")
            Dim Cad As String = lstCmpl.Text.Substring(Pos + 1, Fin - Pos - 1)
            Dim Parm() As String = Strings.Split(Cad, "_")
            Dim Lin As Integer = CInt(Val(Parm(0)))
            Dim rowNum As Integer = CInt(Val(Parm(1)))
            Dim colNum As Integer = CInt(Val(Parm(2)))
            Dim Num As Integer = CInt(Val(Parm(3)))

            OldTabSel = CurrTabSel
            CurrTabSel = Num

            tabCode.SelectedIndex = CurrTabSel

            Dim pt As Point = Ldr1(CurrTabSel).Item2Coordenadas(colNum, Lin, rowNum)
            If pt.X = -1 Or pt.Y = -1 Then
                Exit Sub
            End If

            If Not IsNothing(Rtf1(CurrTabSel)) Then

                Rtf1(CurrTabSel).ActiveTextAreaControl.JumpTo(Lin - 1)
                Rtf1(CurrTabSel).Focus()

            End If

            If Not IsNothing(Ldr1(CurrTabSel)) Then

                Ldr1(CurrTabSel).CurrTabSel = CurrTabSel
                Ldr1(CurrTabSel).Focus()
                Ldr1(CurrTabSel).SeleccionarCelda(pt, True, False)

            End If

            If Not IsNothing(Doc1(CurrTabSel)) Then
                Doc1(CurrTabSel).Focus()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Entering the list triggers the same automatic closing of the right panel as
    ''' tabCode_MouseEnter does.
    ''' </summary>
    Private Sub lstCmpl_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstCmpl.MouseEnter

        RightPanel_Autocerrado()

    End Sub

#End Region

#Region "Menu"

    Private Sub mnMenuEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnMenuEdit.Click

        ' MenuEdit is created once and then reused, so its Modificado and BuscarVariable handlers
        ' stay attached between openings.
        If IsNothing(MenuEdit) Then
            MenuEdit = New clsEditorMenu.clsEditorMenu()
        End If

        ' Grids are synced into Cmpl first, so the EQU list handed over reflects the user's latest
        ' edits.
        Grid2EQU()
        MenuEdit.EQUs = Cmpl.EQU
        MenuEdit.CMPL = Cmpl

        MenuEdit.Show()

    End Sub

#End Region

#Region "Tab Events"

    Private Sub tabCode_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabCode.MouseEnter

        RightPanel_Autocerrado()

    End Sub

    Private Sub tabCode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabCode.SelectedIndexChanged

        OldTabSel = CurrTabSel
        CurrTabSel = tabCode.SelectedIndex
        ' SelectedIndex is -1 when no tab is selected. OldTabSel has already been updated at this
        ' point.
        If CurrTabSel < 0 Then Exit Sub

        ' All toolbars are hidden, and then the one matching the editor present on this tab is
        ' shown again. If more than one editor exists, the later checks decide the undo state.
        mdlGL.GL.FrmMain.tsEditor.Visible = False
        mdlGL.GL.FrmMain.tsHlp.Visible = False
        mdlGL.GL.FrmMain.tsDoc.Visible = False

        If Not IsNothing(Ldr1(CurrTabSel)) Then
            ' For the Ldr1 editor, undo is offered only while its undo count is above zero.
            mdlGL.GL.FrmMain.UndoToolStripMenuItem.Enabled = Ldr1(CurrTabSel).UndoCount > 0
            lstSnipets.Enabled = False
            mdlGL.GL.FrmMain.tsEditor.Visible = True
        End If

        If Not IsNothing(Rtf1(CurrTabSel)) Then
            mdlGL.GL.FrmMain.UndoToolStripMenuItem.Enabled = Rtf1(CurrTabSel).EnableUndo
            lstSnipets.Enabled = True
            mdlGL.GL.FrmMain.tsEditor.Visible = True
        End If

        If Not IsNothing(Doc1(CurrTabSel)) Then
            mdlGL.GL.FrmMain.UndoToolStripMenuItem.Enabled = True
            lstSnipets.Enabled = False
            mdlGL.GL.FrmMain.tsDoc.Visible = True
        End If

        ' Tab 0 never offers mnCambiarFunción, and mnCerrar_Click refuses to close it.
        If Me.CurrTabSel = 0 Then

            Me.mnCambiarFunción.Visible = False
            Me.mnCambiarFunción.Enabled = False

        Else

            With Cmpl.Desc.ParaCmpl

                ' The menu is visible on every other tab. It is enabled only when any of Int_E0 to
                ' Int_E7 is non-zero (their bitwise Or is compared to 0) or Int_Encoder is
                ' positive. For example, Int_E3 = 1 with the rest 0 enables it.
                If (.Int_E0 Or .Int_E1 Or .Int_E2 Or .Int_E3 Or .Int_E4 Or .Int_E5 Or .Int_E6 Or .Int_E7) <> 0 OrElse .Int_Encoder > 0 Then

                    Dim x As s_TabCodeTag = CType(Me.tabCode.TabPages(CurrTabSel).Tag, s_TabCodeTag)

                    mnCambiarFunción.Visible = True
                    mnCambiarFunción.Enabled = True

                Else
                    Me.mnCambiarFunción.Visible = True
                    Me.mnCambiarFunción.Enabled = False
                End If

            End With

        End If

        ' Focus goes to whichever editor this tab holds, so keyboard input reaches it right away.
        If Not IsNothing(Rtf1(CurrTabSel)) Then
            Rtf1(CurrTabSel).Focus()
        End If

        If Not IsNothing(Ldr1(CurrTabSel)) Then
            Ldr1(CurrTabSel).CurrTabSel = CurrTabSel
            Ldr1(CurrTabSel).Focus()
        End If

        If Not IsNothing(Doc1(CurrTabSel)) Then
            Doc1(CurrTabSel).Focus()
        End If

        Exit Sub

    End Sub

    Private Sub tabCode_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles tabCode.Selected

        If e.Action = TabControlAction.Selected Then

            'Nop

        End If

    End Sub

    Private Sub tabCode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabCode.Click

    End Sub

#End Region

#Region "Tab Menu Events"

    Private Sub mnAñadirPestaña_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnAñadirPestaña.Click

        ' Adds a tab with no initial content of code type IL, using e_int_prg.NoUse.
        AddTab(Nothing, e_TipoCodigo.IL, False, Proyecto.ProjDesc.e_int_prg.NoUse)

    End Sub

    Private Sub mnCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnCerrar.Click

        ' Tab 0 cannot be removed.
        If Me.CurrTabSel = 0 Then Exit Sub

        ' The confirmation text is localized and includes the tab caption. Answering No leaves
        ' everything unchanged.
        Dim m As String = String.Format(Language.GetString("vb_seguroEliminar"), Me.tabCode.TabPages(CurrTabSel).Text)
        Dim c As String = Language.GetString("vb_eliminarPregunta")

        If MessageBox.Show(m, c, _
                           MessageBoxButtons.YesNo, _
                           MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        RemoveTab(CurrTabSel, True)

        ' Removing a tab counts as a project change.
        MekeChanged(0)

    End Sub

#End Region

#Region "Edition Events"

    ''' <summary>
    ''' Interceptar evento "Modificado" de monitor de variables, para marcar
    ''' el proyecto como "Con cambios".
    ''' </summary>
    Private Sub MenuEdit_Modificado() Handles MenuEdit.Modificado
        MekeChanged(0)
    End Sub

    ''' <summary>
    ''' Buscar una variable por nombre
    ''' </summary>
    ''' <param name="Nombre"></param>
    Private Sub MenuEdit_BuscarVariable(ByVal Nombre As String) Handles MenuEdit.BuscarVariable
        BuscaEquGrid(Nombre)
    End Sub

    Private Sub mnComentarSelecto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnComentarSelecto.Click

        SelectoComentar()

    End Sub

    Private Sub mnRemoverComentario_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnRemoverComentario.Click

        SelectoDescomentar()

    End Sub

    ''' <summary>
    ''' Swaps row nR with the row above (IsUp) or below it, moving both cell values and cell styles.
    ''' Column 3 is left in place. Callers must pass a row that has a neighbour in the chosen
    ''' direction, because z is not range-checked.
    ''' </summary>
    Private Sub SwapRows(ByVal nR As Integer, ByVal IsUp As Boolean, ByVal Grd As DataGridView)

        If Grd.ReadOnly Then Exit Sub

        Dim j As Integer
        Dim R As Integer
        Dim z As Integer
        ' C first sizes the backup arrays to one slot per column. It is then reused as the index
        ' of the column to skip.
        Dim C As Integer = CInt(Grd.ColumnCount - 1)
        Dim Swap(C) As Object
        ' The cells' styles (a row's colour mark) move with their values.
        Dim Estilo(C) As DataGridViewCellStyle

        R = CInt(Grd.Item(3, nR).Value)
        C = 3
        ' VB identifiers ignore case, so Nr here is the parameter nR itself.
        Nr = nR

        If IsUp Then
            ' Example: nR = 2 with IsUp gives z = 1. Row 1 receives row 2's cells, and row 2 gets
            ' back row 1's saved cells.
            z = nR - 1
        Else
            z = nR + 1
        End If

        For j = 0 To Grd.ColumnCount - 1

            If j = C Then
                Continue For
            End If

            ' The first pass saves the neighbour's cells and overwrites them with row nR's. The
            ' second pass writes the saved cells into row nR.
            Swap(j) = Grd.Item(j, z).Value      'Backup item up

            Grd.Item(j, z).Value = Grd.Item(j, Nr).Value    'Pasar Up
            Estilo(j) = Grd.Item(j, z).Style : Grd.Item(j, z).Style = Grd.Item(j, Nr).Style

        Next

        For j = 0 To Grd.ColumnCount - 1

            If j = C Then
                Continue For
            End If

            Grd.Item(j, Nr).Value = Swap(j) 'Pasar Down
            Grd.Item(j, Nr).Style = Estilo(j)

        Next

    End Sub

#End Region

#Region "Contextual Menu Events"

    Private Sub mnInspeccionarEQU_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnInspeccionarEQU.Click

        ' Grids are synced into Cmpl first, then each of the ten grids is listed into one
        ' inspection form.
        Dim FEqu As New FormInspectEqu()

        Grid2EQU()

        ' LockGrd is raised while the grids are read. Show is modeless, so it is lowered again as
        ' soon as the form opens.
        LockGrd = True

        GridEquList(grdV, FEqu)
        GridEquList(grdM, FEqu)
        GridEquList(grdI, FEqu)
        GridEquList(grdQ, FEqu)
        GridEquList(grdAI, FEqu)
        GridEquList(grdAQ, FEqu)
        GridEquList(grdSM, FEqu)
        GridEquList(grdTP, FEqu)
        GridEquList(grdCT, FEqu)
        GridEquList(grdCte, FEqu)

        FEqu.Show()

        LockGrd = False

    End Sub

    Private Sub mnInspeccionarEQUsFijos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnInspeccionarEQUsFijos.Click

        ' Only the grdSM grid is listed, and it is not synced to Cmpl first.
        Dim FEqu As New FormInspectEqu()

        LockGrd = True

        GridEquList(grdSM, FEqu)

        FEqu.Show()

        LockGrd = False

    End Sub

    Private Sub mnAgregarComoEQU_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnAgregarComoEQU.Click

        ' Uses the current tab's text editor without a null check, so this menu expects a text
        ' tab. An empty selection does nothing.
        If Rtf1(CurrTabSel).ActiveTextAreaControl.SelectionManager.SelectedText.Length = 0 Then Exit Sub

        Dim Str As String = Rtf1(CurrTabSel).ActiveTextAreaControl.SelectionManager.SelectedText

        If Not ValidaNombreParaEQU(Str) Then Exit Sub

        ' BuscaEnEQU returns an entry whose IEC_Name is Nothing when the name is not yet defined.
        ' Any other result means a duplicate, which is reported in upper case.
        If Not IsNothing(Cmpl.BuscaEnEQU(Str).IEC_Name) Then
            MessageBox.Show(String.Format(Language.GetString("vb_yaExisteEQU"), Str.ToUpper), "Error", _
                  System.Windows.Forms.MessageBoxButtons.OK, _
                  System.Windows.Forms.MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        'Sync Grids to cmpl rutine
        Grid2EQU()

        ' FAddAsEQU is the form field whose Proporcionar_Max_Vars event is handled below, so the
        ' form can ask for area limits while the dialog is open.
        FAddAsEQU = New FormAddAsEQU()

        With FAddAsEQU

            .txtNombre.Text = Str
            .cbBit.SelectedIndex = 0
            .opTipo(0).Checked = True

            If .ShowDialog() = DialogResult.Cancel Then

                .Dispose()

            Else

                ' Maps the chosen size option to an E_Talla number: Bool = 1, Int16 = 0, Int32 =
                ' 2, Real = 3. The last checked option wins, and 0 is the default.
                Dim tal As Integer = 0
                If .opBool.Checked Then tal = 1
                If .opInt16.Checked Then tal = 0
                If .opInt32.Checked Then tal = 2
                If .opReal.Checked Then tal = 3

                ' The bit index comes from cbBit only while it is enabled, otherwise it is 0. The
                ' area comes from the Tag of the selected type option button.
                FAddAsEQU.AñadirEQU(.txtNombre.Text.Trim(), CInt(.nmCantidad.Value), If(.cbBit.Enabled, .cbBit.Items.IndexOf(.cbBit.Text), 0), CInt(.nmDir.Value), CType(.opTipo(._OpSel).Tag, ClassEQU.ClassEQU.Area_de_EQU), .chkAutoDir.Checked, CInt(.nmNumDesde.Value), CType(tal, ClassEQU.ClassEQU.E_Talla))

                .Dispose()

            End If

        End With

    End Sub

    Private Sub mnExportarEQUs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnExportarEQUs.Click

        Dim fic As String

        Dim SvFd As New System.Windows.Forms.SaveFileDialog
        With SvFd

            .FileName = ""
            .Filter = "EQUs (*.equ)|*.equ|Texto (*.txt)|*.txt"
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            .OverwritePrompt = True
            .Title = Language.GetString("vb_exportarEqus")
            .CheckPathExists = True

            ' Cancelling disposes of the dialog and exports nothing.
            If .ShowDialog = System.Windows.Forms.DialogResult.Cancel Then .Dispose() : Exit Sub
            fic = .FileName
            .Dispose()

        End With

        ' OverwritePrompt has already confirmed the replacement, and the old file is deleted so
        ' that SaveEqu starts without one.
        If File.Exists(fic) Then File.Delete(fic)

        SaveEqu(fic, False)

    End Sub

    ''' <summary>
    ''' Answers the add-EQU form's request for the chosen area's capacity and current fill. Fill is
    ''' one less than the grid's Rows.Count, so a grid showing 11 rows reports 10. Areas without a
    ''' case leave the form's limits unchanged.
    ''' </summary>
    Private Sub FAddAsEQU_Proporcionar_Max_Vars(Area As ClassEQU.ClassEQU.Area_de_EQU) Handles FAddAsEQU.Proporcionar_Max_Vars

        Dim F As FormAddAsEQU = Me.FAddAsEQU

        Select Case Area

            Case ClassEQU.ClassEQU.Area_de_EQU.Var
                F.MaxItemsArea = Cmpl.Desc.ParaCmpl.AreaV
                F.ItemsInArea = grdV.Rows.Count - 1

            Case ClassEQU.ClassEQU.Area_de_EQU.Mem
                F.MaxItemsArea = Cmpl.Desc.ParaCmpl.AreaM
                F.ItemsInArea = grdM.Rows.Count - 1

            Case ClassEQU.ClassEQU.Area_de_EQU.Ent
                F.MaxItemsArea = Cmpl.Desc.ParaCmpl.AreaI
                F.ItemsInArea = grdI.Rows.Count - 1

            Case ClassEQU.ClassEQU.Area_de_EQU.Sal
                F.MaxItemsArea = Cmpl.Desc.ParaCmpl.AreaQ
                F.ItemsInArea = grdQ.Rows.Count - 1

            Case ClassEQU.ClassEQU.Area_de_EQU.EntA
                F.MaxItemsArea = Cmpl.Desc.ParaCmpl.AreaAI
                F.ItemsInArea = grdAI.Rows.Count - 1

            Case ClassEQU.ClassEQU.Area_de_EQU.SalA
                F.MaxItemsArea = Cmpl.Desc.ParaCmpl.AreaAQ
                F.ItemsInArea = grdAQ.Rows.Count - 1

            Case ClassEQU.ClassEQU.Area_de_EQU.TmpCnt
                F.MaxItemsArea = Cmpl.Desc.ParaCmpl.AreaTP
                F.ItemsInArea = grdTP.Rows.Count - 1

            Case ClassEQU.ClassEQU.Area_de_EQU.CntCnt
                F.MaxItemsArea = Cmpl.Desc.ParaCmpl.AreaCT
                F.ItemsInArea = grdCT.Rows.Count - 1

        End Select

        ' The address box proposes the area's next free address (a constant's address is its value).
        ' The button being checked raises this last, so its area's proposal is the one that stays.
        If Area <> ClassEQU.ClassEQU.Area_de_EQU.Cte Then F.nmDir.Value = NextAddressFromGrid(GetActive_VarGrd(Area), F.ItemsInArea)

    End Sub

#End Region

#Region "COM2"

    Private Sub cbBaudiosCom2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbBaudiosCom2.SelectedIndexChanged

        ' The baud rate is taken from the combo text as an integer.
        Prj.BuadCom2 = CInt(cbBaudiosCom2.Text)
        MekeChanged(0)

    End Sub

    Private Sub opParN_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opParN.CheckedChanged

        ' CheckedChanged also fires on the option being unchecked, so each parity option writes
        ' only when it becomes checked. This records one change per switch.
        If opParN.Checked Then Prj.ParCOM2 = "n" : MekeChanged(0)

    End Sub

    Private Sub opParO_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opParO.CheckedChanged

        If opParO.Checked Then Prj.ParCOM2 = "o" : MekeChanged(0)

    End Sub

    Private Sub opParE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opParE.CheckedChanged

        If opParE.Checked Then Prj.ParCOM2 = "e" : MekeChanged(0)

    End Sub

    Private Sub opStpb1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opStpb1.CheckedChanged

        ' One handler covers both stop-bit states: checked means "1" and unchecked means "2".
        If opStpb1.Checked Then Prj.StpCOM2 = "1" Else Prj.StpCOM2 = "2"
        MekeChanged(0)

    End Sub

#End Region

#Region "COM3"

    Private Sub cbBaudiosCom3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbBaudiosCom3.SelectedIndexChanged

        ' COM3 follows the same scheme as COM2, writing the Prj COM3 fields.
        Prj.BuadCom3 = CInt(cbBaudiosCom3.Text)
        MekeChanged(0)

    End Sub

    Private Sub opParN3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opParN3.CheckedChanged

        If opParN3.Checked Then Prj.ParCOM3 = "n" : MekeChanged(0)

    End Sub

    Private Sub opParO3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opParO3.CheckedChanged

        If opParO3.Checked Then Prj.ParCOM3 = "o" : MekeChanged(0)

    End Sub

    Private Sub opParE3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opParE3.CheckedChanged

        If opParE3.Checked Then Prj.ParCOM3 = "e" : MekeChanged(0)

    End Sub

    Private Sub opStpb13_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opStpb13.CheckedChanged

        If opStpb13.Checked Then Prj.StpCOM3 = "1" Else Prj.StpCOM3 = "2"
        MekeChanged(0)

    End Sub

    Private Sub opStpb23_CheckedChanged(sender As Object, e As EventArgs) Handles opStpb23.CheckedChanged

    End Sub

    Private Sub txtDemCom3_TextChanged(sender As Object, e As EventArgs) Handles txtDemCom3.TextChanged

    End Sub

#End Region

#Region "COM4"

    Private Sub cbBaudiosCom4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbBaudiosCom4.SelectedIndexChanged

        ' COM4 follows the same scheme as COM2, writing the Prj COM4 fields.
        Prj.BuadCom4 = CInt(cbBaudiosCom4.Text)
        MekeChanged(0)

    End Sub

    Private Sub opParN4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opParN4.CheckedChanged

        If opParN4.Checked Then Prj.ParCOM4 = "n" : MekeChanged(0)

    End Sub

    Private Sub opParO4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opParO4.CheckedChanged

        If opParO4.Checked Then Prj.ParCOM4 = "o" : MekeChanged(0)

    End Sub

    Private Sub opParE4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opParE4.CheckedChanged

        If opParE4.Checked Then Prj.ParCOM4 = "e" : MekeChanged(0)

    End Sub

    Private Sub opStpb14_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opStpb14.CheckedChanged

        If opStpb14.Checked Then Prj.StpCOM4 = "1" Else Prj.StpCOM4 = "2"
        MekeChanged(0)

    End Sub

#End Region

#Region "Contextual Modbus Menu Events"

    Private Sub mnInspeccionarEQUs2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnInspeccionarEQUs2.Click

        ' Reuses the full EQU inspection handler by clicking its menu item.
        mnInspeccionarEQU.PerformClick()

    End Sub

#End Region

#Region "Contextual Bookmak Menu"

    Private Sub mnAlternarMarcador_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnAlternarMarcador.Click

        If Not IsNothing(Rtf1(CurrTabSel)) Then

            ' The text editor toggles its mark through the editor action. Its icon bar is shown
            ' only while at least one bookmark exists.
            DoEditAction(Rtf1(CurrTabSel), New ICSharpCode.TextEditor.Actions.ToggleBookmark())
            Rtf1(CurrTabSel).IsIconBarVisible = Rtf1(CurrTabSel).Document.BookmarkManager.Marks.Count > 0

        End If

        ' Ldr1 keeps its own bookmarks. Doc1 tabs have no bookmark action.
        If Not IsNothing(Ldr1(CurrTabSel)) Then Ldr1(CurrTabSel).BookmarkToogle()
        If Not IsNothing(Doc1(CurrTabSel)) Then

        End If

    End Sub

    Private Sub mnBMSiguiente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnBMSiguiente.Click

        If Not IsNothing(Rtf1(CurrTabSel)) Then

            Dim Caret As Integer = Rtf1(CurrTabSel).ActiveTextAreaControl.Caret.Line
            ' With no marks, the jump is skipped before asking the manager for a next mark.
            If Rtf1(CurrTabSel).Document.BookmarkManager.Marks.Count = 0 Then Exit Sub
            Dim NextLine As Integer = Rtf1(CurrTabSel).Document.BookmarkManager.GetNextMark(Caret).LineNumber

            Rtf1(CurrTabSel).ActiveTextAreaControl.JumpTo(NextLine)

        End If

        If Not IsNothing(Ldr1(CurrTabSel)) Then Ldr1(CurrTabSel).BookmarkNext()
        If Not IsNothing(Doc1(CurrTabSel)) Then

        End If

    End Sub

    Private Sub mnBMAnterior_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnBMAnterior.Click

        If Not IsNothing(Rtf1(CurrTabSel)) Then

            Dim Caret As Integer = Rtf1(CurrTabSel).ActiveTextAreaControl.Caret.Line
            If Rtf1(CurrTabSel).Document.BookmarkManager.Marks.Count = 0 Then Exit Sub
            ' With no marks, the jump is skipped before asking the manager for a previous mark.
            Dim PrevLine As Integer = Rtf1(CurrTabSel).Document.BookmarkManager.GetPrevMark(Caret).LineNumber

            Rtf1(CurrTabSel).ActiveTextAreaControl.JumpTo(PrevLine)

        End If

        If Not IsNothing(Ldr1(CurrTabSel)) Then Ldr1(CurrTabSel).BookmarkPrev()
        If Not IsNothing(Doc1(CurrTabSel)) Then

        End If

    End Sub

    Private Sub mnBMBorrarTodos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnBMBorrarTodos.Click

        If Not IsNothing(Rtf1(CurrTabSel)) Then

            With Rtf1(CurrTabSel).Document.BookmarkManager

                ' Marks are removed from the last index down, so removing one never shifts the
                ' marks still to be visited.
                For j As Integer = CInt(.Marks.Count - 1) To 0 Step -1

                    .RemoveMark(.Marks.Item(j))

                Next

            End With

            Rtf1(CurrTabSel).IsIconBarVisible = Rtf1(CurrTabSel).Document.BookmarkManager.Marks.Count > 0

        End If

        If Not IsNothing(Ldr1(CurrTabSel)) Then Ldr1(CurrTabSel).BookmarkClear()
        If Not IsNothing(Doc1(CurrTabSel)) Then

        End If

    End Sub

#End Region

#Region "LadSnipets"

    Private Sub lstAC_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstAC.SelectedIndexChanged
        Debug.Print(CStr(lstAC.SelectedIndex))
    End Sub

    Private Sub lstAC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstAC.KeyDown

    End Sub

    Private Sub lstAC_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstAC.KeyUp

        ' And binds tighter than Or, so this fires on Enter (with or without Ctrl) or on Tab.
        If e.Control And (e.KeyCode = Keys.Enter) Or (e.KeyCode = Keys.Tab) Or (e.KeyCode = Keys.Enter) Then

            e.SuppressKeyPress = True
            e.Handled = True

            ' A typed word matching an item apart from case is replaced by the item, so the
            ' inserted text uses the list's spelling.
            For Each s As String In lstAC.Items
                If s.ToLower = lstAC.Text.ToLower Then
                    lstAC.Text = s
                    Exit For
                End If
            Next

            ' After inserting, the list hides and the text area gets focus back for further
            ' typing.
            InsertIntellis(Me.CurrTabSel, lstAC.GetItemText(lstAC.Text))

            lstAC.Visible = False
            Rtf1(CurrTabSel).ActiveTextAreaControl.Select()
            Rtf1(CurrTabSel).ActiveTextAreaControl.TextArea.Focus()

        End If

        If e.KeyCode = Keys.Escape Then

            ' Escape closes the list without inserting, but only when no modifier key is held.
            If Not e.Control And Not e.Alt And Not e.Shift Then

                e.Handled = True

                lstAC.Visible = False
                Rtf1(CurrTabSel).ActiveTextAreaControl.Select()
                Rtf1(CurrTabSel).ActiveTextAreaControl.TextArea.Focus()

            End If

        End If

    End Sub

    Private Sub lstAC_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles lstAC.KeyPress

    End Sub

    Private Sub lstAC_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles lstAC.PreviewKeyDown

        Debug.Print(e.KeyCode.ToString & Chr(9) & lstAC.Text & Chr(9) & lstAC.SelectedText)

        Select Case e.KeyCode

            Case Keys.Tab

                ' Tab is turned into an Enter KeyUp so that it inserts the same way. The timer
                ' restores focus to the text area on its first tick, after this key has been
                ' processed.
                If lstAC.Visible Then
                    tmrRefocus.Start()
                    lstAC_KeyUp(lstAC, New System.Windows.Forms.KeyEventArgs(Keys.Enter))
                    lstAC.Visible = False
                End If

        End Select

    End Sub

    Private Sub lstAC_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstAC.TextChanged

    End Sub

    Private Sub lstAC_TextUpdate(sender As Object, e As EventArgs) Handles lstAC.TextUpdate

    End Sub

    Private Sub lstAC_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstAC.SelectedValueChanged

    End Sub

    Private Sub lstAC_MouseClick(sender As Object, e As MouseEventArgs) Handles lstAC.MouseClick

        With lstAC

            ' A click on the combo opens its drop-down if it is not already open.
            If Not .DroppedDown Then .DroppedDown = True

        End With

    End Sub

    Private Sub lstAC_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstAC.DropDownClosed
        Debug.Print(CStr(lstAC.SelectedIndex))
    End Sub

    Private Sub lstAC_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstAC.DropDown
        Debug.Print(CStr(lstAC.SelectedIndex))
    End Sub

    Private Sub lstAC_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstAC.MouseDown
        Debug.Print(CStr(lstAC.SelectedIndex))
    End Sub


    Private Sub lstAC_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstAC.MouseUp
        Debug.Print(CStr(lstAC.SelectedIndex))
    End Sub

    Private Sub lstAC_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstAC.SelectionChangeCommitted
        Debug.Print(CStr(lstAC.SelectedIndex))
    End Sub

    Private Sub lstAC_ValueMemberChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstAC.ValueMemberChanged
        Debug.Print(CStr(lstAC.SelectedIndex))
    End Sub

    Private Sub lstAC_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstAC.Leave
        ' The list never stays visible once it loses focus.
        lstAC.Visible = False
    End Sub

    Private Sub tmrRefocus_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrRefocus.Tick

        ' The timer is stopped first, so it acts once per start.
        tmrRefocus.Stop()
        Rtf1(CurrTabSel).ActiveTextAreaControl.Select()
        Rtf1(CurrTabSel).ActiveTextAreaControl.TextArea.Focus()

    End Sub

#End Region

#End Region

End Class
