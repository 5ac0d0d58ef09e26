' Menu handlers of the ladder editor that insert instructions into the ladder tree or edit ones
' already there. Each handler reads the grid cell under the mouse (_MoSt), takes the S_CllLnk tag
' on that cell and uses its Valor as a key to find the tree node. Except for the edge and NOT
' items, it then lets the user pick operands in FormDefObjTyp from the compiler's EQU table and
' stores the chosen names and DrawStyle in an S_NodeTag on that node. The new tag either replaces
' a lone "nul" placeholder, overwrites the node when editing, or goes into a new node keyed by the
' incremented _ItmCnt. A confirmed change calls SetUndo before it touches the tree, then rebuilds
' _Blks with ListBlocks and raises Modificado; a cancelled dialog leaves the tree as it was.
Option Explicit On
Option Infer Off
Imports ClassEQU.ClassEQU

Partial Public Class Ladder
    Inherits System.Windows.Forms.UserControl

    ' Segnala que el programa ha sido modificado

#Region "DEFINICIONES INTERNAS"
    ''' <summary>
    ''' Sent with every Modificado event, so the host can tell which tab holds the changed program.
    ''' </summary>
    Public Property NumTab As Integer   ' Número de la pestaña donde se encuentra el control
#End Region

#Region "OPERACIONES_ROOT"
#Region "OPERACIONES_1_arg"
    ''' <summary>
    ''' Inserts an ORT contact, or fills a lone "nul" with one. Unlike the shared helpers it always
    ''' appends the new node as the last child of the found node's parent, and it ignores the
    ''' add-to-the-right option.
    ''' </summary>
    Private Sub mnORT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnORT.Click
        Dim nTag As S_CllLnk = CType(dgvLdr.Item(_MoSt.Col, _MoSt.Row).Tag, S_CllLnk)
        Dim NumFila As Integer = _Blks(nTag.NumBlk).Alto
        With _Blks(nTag.NumBlk)
            ' This check uses the second dimension of Blk and raises LLenoVertical. The helpers
            ' below check the first dimension and raise LLenoHirizontal.
            If NumFila >= .Blk.GetUpperBound(1) Then
                RaiseEvent LLenoVertical()
            Else
                Dim NodT As New S_NodeTag
                NodT.Args = New List(Of String)
                ' Only odd columns go on; for example, column 3 continues and column 4 returns.
                ' The check runs after the fullness test, so a full block still raises its event
                ' from an even column.
                If _MoSt.Col <> 1 AndAlso (_MoSt.Col And 1) = 0 Then Exit Sub
                frmDOT = New FormDefObjTyp
                Dim EQU As New ClassEQU.ClassEQU.Modelo_EQU
                With frmDOT
                    .picObj.Image = sender.Image
                    .lbInstName.Text = sender.Text
                    ._nArg = 1
                    EQU2FormDefObjTyp(frmDOT)
                    ' For ORT the area list is locked on entry 7 and the type button is disabled.
                    ' That is the same entry MnObj3arg selects for timers, so the operand must
                    ' come from that area.
                    If sender.name = mnORT.Name Then
                        .cbAreas1.SelectedIndex = 7
                        .cbAreas1.Enabled = False
                        .cmdCambiarTipo.Enabled = False
                    Else ' seleccionamos la última
                        .cbAreas1.SelectedIndex = .cbAreas1.Items.Count - 1
                    End If
                    If .ShowDialog = Windows.Forms.DialogResult.Cancel Then
                        .Dispose()
                        Exit Sub
                    End If
                    EQU = .EQU  ' Sólo nos interesa el nombre, obtenemos el modelo para sacar el nombre
                    NodT.DrawStyle = E_DrawAs._LDT
                    NodT.Args.Add(.NombreEQU)
                    .Dispose()
                End With
                SetUndo()

                ' Find searches every level for the node whose Name equals the key stored in the
                ' cell. The match is then used as the insertion point under its parent.
                Dim Busq() As TreeNode = trvLdr.Nodes.Find(CStr(nTag.Valor), True) ' Buscamos el nodo
                Dim Nodo As TreeNode = Busq(0).Parent
                ' A block holding only the "nul" placeholder gets that node rewritten in place. No
                ' new key is used, so _ItmCnt is left unchanged.
                If Busq(0).Parent.Nodes.Count = 1 AndAlso Busq(0).Text = "nul" Then
                    Busq(0).Text = NodT.Args(0)
                    Busq(0).Tag = NodT
                    trvLdr.Refresh()
                    _Blks = ListBlocks()
                    RaiseEvent Modificado(NumTab)
                    Exit Sub
                End If
                _ItmCnt += 1
                Dim NodN As String = NodT.Args(0)
                ' The new node's Name becomes the key that grid cells store in Valor. Incrementing
                ' _ItmCnt first keeps each key unique for later Find calls.
                Nodo.Nodes.Add(NodN).Name = _ItmCnt.ToString
                Nodo.Nodes.Item(Nodo.Nodes.Count - 1).Tag = NodT
                trvLdr.Refresh()
                _Blks = ListBlocks()
                RaiseEvent Modificado(NumTab)
            End If
        End With
    End Sub
    ''' <summary>
    ''' AND-type, XOR, comparison, arithmetic, increment and shift items all go through MnObj1arg.
    ''' Only the DrawStyle differs; the clicked item supplies the dialog's icon and caption.
    ''' </summary>
    Private Sub mnANDT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnANDT.Click
        MnObj1arg(CType(sender, ToolStripMenuItem), E_DrawAs._LDT)
    End Sub
    Private Sub mnXOR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnXOR.Click
        MnObj1arg(CType(sender, ToolStripMenuItem), E_DrawAs._XOR)
    End Sub
    ''' <summary>
    ''' Edge detectors and NOT take no operand, so MnObj0arg places them without a dialog.
    ''' </summary>
    Private Sub mnRTRIG_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnRTRIG.Click
        MnObj0arg(CType(sender, ToolStripMenuItem), E_DrawAs.R_TRIG, False)
    End Sub
    Private Sub mnFTRIG_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnFTRIG.Click
        MnObj0arg(CType(sender, ToolStripMenuItem), E_DrawAs.F_TRIG, False)
    End Sub
    Private Sub mnNOT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnNOT.Click
        MnObj0arg(CType(sender, ToolStripMenuItem), E_DrawAs._NOT, False)
    End Sub
    ''' <summary>
    ''' Timers need the timer itself and a preset, so they go through MnObj2arg. The item's Tag then
    ''' selects the timer labels.
    ''' </summary>
    Private Sub mnTP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnTP.Click
        MnObj2arg(mnTP, E_DrawAs.TP)
    End Sub
    Private Sub mnTON_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnTON.Click
        MnObj2arg(mnTON, E_DrawAs.TON)
    End Sub
    Private Sub mnTOFF_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnTOFF.Click
        MnObj2arg(mnTOFF, E_DrawAs.TOF)
    End Sub
    ''' <summary>
    ''' The counters and the timer with preset share MnObj3arg, which stores the preset twice.
    ''' </summary>
    Private Sub mnTP_C_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnTP_C.Click
        MnObj3arg(mnTP_C, E_DrawAs._TP_C, False)
    End Sub
    Private Sub mnTPD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnTPD.Click
        MnObj2arg(mnTPD, E_DrawAs._TPD)
    End Sub
    Private Sub mnCTD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnCTD.Click
        MnObj3arg(mnCTD, E_DrawAs.CTD, False)
    End Sub
    Private Sub mnCTU_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnCTU.Click
        MnObj3arg(mnCTU, E_DrawAs.CTU, False)
    End Sub

    Private Sub mnEQ_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnEQ.Click
        MnObj1arg(CType(sender, ToolStripMenuItem), E_DrawAs._EQ)
    End Sub
    Private Sub mnGE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnGE.Click
        MnObj1arg(CType(sender, ToolStripMenuItem), E_DrawAs._GE)
    End Sub
    Private Sub mnGT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnGT.Click
        MnObj1arg(CType(sender, ToolStripMenuItem), E_DrawAs._GT)
    End Sub
    Private Sub mnLE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnLE.Click
        MnObj1arg(CType(sender, ToolStripMenuItem), E_DrawAs._LE)
    End Sub
    Private Sub mnLT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnLT.Click
        MnObj1arg(CType(sender, ToolStripMenuItem), E_DrawAs._LT)
    End Sub
    Private Sub mnNE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnNE.Click
        MnObj1arg(CType(sender, ToolStripMenuItem), E_DrawAs._NE)
    End Sub


    Private Sub mnADD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnADD.Click
        MnObj1arg(mnADD, E_DrawAs._ADD)
    End Sub
    Private Sub mnSUB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnSUB.Click
        MnObj1arg(CType(sender, ToolStripMenuItem), E_DrawAs._SUB)
    End Sub
    Private Sub mnMUL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnMUL.Click
        MnObj1arg(CType(sender, ToolStripMenuItem), E_DrawAs._MUL)
    End Sub
    Private Sub mnDIV_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnDIV.Click
        MnObj1arg(CType(sender, ToolStripMenuItem), E_DrawAs._DIV)
    End Sub
    Private Sub mnMOD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnMOD.Click
        MnObj1arg(CType(sender, ToolStripMenuItem), E_DrawAs._MOD)
    End Sub
    ''' <summary>
    ''' MOVE, ABS, SCALE and the table operations take a source and a destination, or two constants.
    ''' The Tag of each item picks the labels in MnObj2arg.
    ''' </summary>
    Private Sub mnMOVE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnMOVE.Click
        MnObj2arg(CType(sender, ToolStripMenuItem), E_DrawAs._MOVE)
    End Sub
    Private Sub mnABS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnABS.Click
        MnObj2arg(CType(sender, ToolStripMenuItem), E_DrawAs._ABS)
    End Sub
    Private Sub mnSCALE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnSCALE.Click
        MnObj2arg(CType(sender, ToolStripMenuItem), E_DrawAs._SCALE)
    End Sub
    Private Sub mnDEC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnDEC.Click
        MnObj1arg(CType(sender, ToolStripMenuItem), E_DrawAs._DEC)
    End Sub
    Private Sub mnINC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnINC.Click
        MnObj1arg(CType(sender, ToolStripMenuItem), E_DrawAs._INC)
    End Sub
    Private Sub mnCDEC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnCDEC.Click
        MnObj1arg(CType(sender, ToolStripMenuItem), E_DrawAs._CDEC)
    End Sub
    Private Sub mnCINC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnCINC.Click
        MnObj1arg(CType(sender, ToolStripMenuItem), E_DrawAs._CINC)
    End Sub
    Private Sub mnFAVG_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnFAVG.Click
        MnObj2arg(CType(sender, ToolStripMenuItem), E_DrawAs._FAVG)
    End Sub
    Private Sub mnSTDVT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnSTDVT.Click
        MnObj2arg(CType(sender, ToolStripMenuItem), E_DrawAs._STDVT)
    End Sub
    Private Sub mnFIFO_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnFIFO.Click
        MnObj2arg(CType(sender, ToolStripMenuItem), E_DrawAs._FIFO)
    End Sub
    Private Sub mnFILL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnFILL.Click
        MnObj2arg(CType(sender, ToolStripMenuItem), E_DrawAs._FILL)
    End Sub
    Private Sub mnRTL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnRTL.Click
        MnObj1arg(CType(sender, ToolStripMenuItem), E_DrawAs._RTL)
    End Sub
    Private Sub mnRTR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnRTR.Click
        MnObj1arg(CType(sender, ToolStripMenuItem), E_DrawAs._RTR)
    End Sub
    Private Sub mnSHL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnSHL.Click
        MnObj1arg(CType(sender, ToolStripMenuItem), E_DrawAs._SHL)
    End Sub
    Private Sub mnSHR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnSHR.Click
        MnObj1arg(CType(sender, ToolStripMenuItem), E_DrawAs._SHR)
    End Sub


    ''' <summary>
    ''' Single-operand insertion and editing. When EditMode is set, the dialog is preloaded from the
    ''' node's tag and cmdCambiarTipo offers the related instructions. The result then replaces the
    ''' node, fills a lone "nul", or is inserted beside the target.
    ''' </summary>
    Private Sub MnObj1arg(ByVal Sender As ToolStripMenuItem, ByVal _DrawStyle As E_DrawAs, Optional ByVal EditMode As Boolean = False)
        Dim nTag As S_CllLnk = CType(dgvLdr.Item(_MoSt.Col, _MoSt.Row).Tag, S_CllLnk)
        Dim NumFila As Integer = _Blks(nTag.NumBlk).Alto
        With _Blks(nTag.NumBlk)
            ' The block's height is compared with the first dimension of Blk. Once the block is
            ' full, nothing is inserted.
            If NumFila >= .Blk.GetUpperBound(0) Then
                RaiseEvent LLenoHirizontal()
                Exit Sub
            End If
            Dim NodT As New S_NodeTag
            Dim EQUIf As New Modelo_EQU
            Dim indEQU As Integer
            NodT.Args = New List(Of String)
            ' Slot 0 holds the operand's EQU name and is overwritten with the dialog's choice.
            NodT.Args.Add("")     ' EQUs
            '
            ' Según la llamada habrá que obtener los datos de la instrucción
            ' Se obtienen de nodTag. Si estamos editando y sólo hay una instrucción en el nodo se elimina (nul)
            '
            Dim Busq() As TreeNode = trvLdr.Nodes.Find(CStr(nTag.Valor), True) ' Buscamos el nodo
            ' Editing a "nul" placeholder is handled as an insertion, so the placeholder gets
            ' filled rather than preloaded from its empty tag.
            If Busq.Length > 0 AndAlso Busq(0).Text.ToLower = "nul" Then EditMode = False
            If EditMode Then ' Esto sólo sucede si se edita la instrucción
                ' The existing tag is reused so that fields this method doesn't set survive. Its
                ' name is refreshed from the node text, which is what the tree displays.
                NodT = CType(Busq(0).Tag, S_NodeTag)
                NodT.Args(0) = Busq(0).Text    ' El nombre de la EQU puede haber cambiado
                indEQU = _CMPL.EQU.IndexOf(NodT.Args(0))
                EQUIf = _CMPL.EQU.ValorEQU(indEQU)
            End If
            frmDOT = New FormDefObjTyp
            With frmDOT
                .picObj.Image = Sender.Image
                .lbInstName.Text = Sender.Text
                ._nArg = 1
                EQU2FormDefObjTyp(frmDOT)
                ' Insertion defaults to the last area; in edit mode the selection is replaced just
                ' below with the stored operand's area.
                .cbAreas1.SelectedIndex = .cbAreas1.Items.Count - 1   ' seleccionamos la última
                .lbArg1.Text = "Variable"
                ' Si se está editando cargamos los datos de la instrucción actual
                If EditMode Then
                    ' The EQU's Area enum value is used directly as a combo index, so the order of
                    ' the area list must match the enum order.
                    .cbAreas1.SelectedIndex = CInt(EQUIf.Area)
                    indEQU = .lstEQUs.Items.IndexOf(NodT.Args(0))
                    ' If the stored name is no longer in the list, the dialog falls back to the
                    ' last area instead of selecting nothing.
                    If indEQU >= 0 Then .lstEQUs.SelectedIndex = indEQU Else .cbAreas1.SelectedIndex = .cbAreas1.Items.Count - 1
                    .cmdCambiarTipo.Visible = True
                    .DrawStyle = _DrawStyle
                    ' Variants are offered by family. For example, editing a _SUB lets the user
                    ' switch to any comparison or arithmetic instruction but not to a shift.
                    Select Case _DrawStyle
                        Case E_DrawAs.LDN, E_DrawAs._AND, E_DrawAs._ANDN, E_DrawAs._OR, _
                            E_DrawAs._ORN, E_DrawAs.R_TRIG, E_DrawAs.F_TRIG, E_DrawAs._NOT
                            .AddVariante(E_DrawAs.LD)
                            .AddVariante(E_DrawAs.LDN)
                            ' VarianteOr is set only from the menu caption "OR" or "ORN", not from
                            ' the DrawStyle.
                            If Sender.Text = "OR" Or Sender.Text = "ORN" Then .VarianteOr = True
                        Case E_DrawAs._ADD, E_DrawAs._SUB, E_DrawAs._MUL, E_DrawAs._DIV
                            .AddVariante(E_DrawAs._EQ)
                            .AddVariante(E_DrawAs._GE)
                            .AddVariante(E_DrawAs._GT)
                            .AddVariante(E_DrawAs._LE)
                            .AddVariante(E_DrawAs._LT)
                            .AddVariante(E_DrawAs._NE)
                            .AddVariante(E_DrawAs._ADD)
                            .AddVariante(E_DrawAs._SUB)
                            .AddVariante(E_DrawAs._MUL)
                            .AddVariante(E_DrawAs._DIV)
                            .AddVariante(E_DrawAs._MOD)
                        Case E_DrawAs._INC, E_DrawAs._DEC, E_DrawAs._XOR
                            .AddVariante(E_DrawAs._INC)
                            .AddVariante(E_DrawAs._DEC)
                            .AddVariante(E_DrawAs._XOR)
                        Case E_DrawAs._RTL, E_DrawAs._RTR, E_DrawAs._SHL, E_DrawAs._SHR
                            .AddVariante(E_DrawAs._RTL)
                            .AddVariante(E_DrawAs._RTR)
                            .AddVariante(E_DrawAs._SHL)
                            .AddVariante(E_DrawAs._SHR)
                    End Select
                End If
                ' This runs after the edit preload, so for _LDT area 7 always wins and the user
                ' can't change the area or the type.
                If _DrawStyle = E_DrawAs._LDT Then
                    .AddVariante(E_DrawAs._LDT)
                    .cbAreas1.SelectedIndex = 7
                    .cbAreas1.Enabled = False
                    .cmdCambiarTipo.Enabled = False
                End If
                If .ShowDialog = Windows.Forms.DialogResult.Cancel Then
                    .Dispose()
                    Exit Sub
                End If
                EQUIf = .EQU
                ' In edit mode the variant chosen in the dialog overrides the DrawStyle passed in
                ' by the caller.
                If EditMode Then _DrawStyle = .DrawStyle  ' le damos primacia a la variante

                NodT.DrawStyle = _DrawStyle
                NodT.Args(0) = .NombreEQU
                .Dispose()
            End With
            ' The undo point is taken only after the dialog is confirmed, so a cancel adds no undo
            ' entry.
            SetUndo()

            ' Si es el primero lo sustituimos
            If Busq(0).Parent.Nodes.Count = 1 AndAlso Busq(0).Text.ToLower = "nul" Then
                Busq(0).Text = NodT.Args(0)
                Busq(0).Tag = NodT
                trvLdr.Refresh()
                _Blks = ListBlocks()
                RaiseEvent Modificado(NumTab)
                Exit Sub
            ElseIf EditMode Then
                Busq(0).Tag = NodT
                Busq(0).Text = NodT.Args(0)
                trvLdr.Refresh()
                _Blks = ListBlocks()
                RaiseEvent Modificado(NumTab)
                Exit Sub
            End If
            _ItmCnt += 1   ' Usamos un número único para cada nodo
            Dim NombreInst As String = NodT.Args(0)
            ' The menu option decides whether the new node goes to the right or to the left of the
            ' found node.
            If mnAñadirALaDerecha.Checked Then
                InsDer(Busq(0), NombreInst, NodT)
            Else
                InsIzq(Busq(0), NombreInst, NodT)
            End If
            trvLdr.Refresh()
            _Blks = ListBlocks()
            RaiseEvent Modificado(NumTab)
            ' The grid is repainted explicitly after the block list is rebuilt from the tree.
            dgvLdr.Invalidate()
        End With
    End Sub
    ''' <summary>
    ''' Two-operand insertion and editing. Unlike MnObj1arg, this method never fills a "nul"
    ''' placeholder: when not editing it always inserts a new node beside the target.
    ''' </summary>
    Private Sub MnObj2arg(ByVal Sender As ToolStripMenuItem, ByVal _DrawStyle As E_DrawAs, Optional ByVal EditMode As Boolean = False)
        Dim nTag As S_CllLnk = CType(dgvLdr.Item(_MoSt.Col, _MoSt.Row).Tag, S_CllLnk)
        Dim NumFila As Integer = _Blks(nTag.NumBlk).Alto
        With _Blks(nTag.NumBlk)
            If NumFila >= .Blk.GetUpperBound(0) Then
                RaiseEvent LLenoHirizontal()
                Exit Sub
            End If
            Dim NodT As New S_NodeTag
            NodT.Args = New List(Of String)
            NodT.Args.Add("")     ' EQUs
            NodT.Args.Add("")     ' EQUs
            '
            ' Según la llamada habrá que obtener los datos de la instrucción
            ' Se obtienen de nodTag. Si estamos editando y sólo hay una instrucción en el nodo se elimina (nul)
            '
            Dim EQUIf As New List(Of Modelo_EQU)
            ' Two default models stand in for the operands' EQU entries until edit mode loads the
            ' real ones.
            EQUIf.Add(New Modelo_EQU)
            EQUIf.Add(New Modelo_EQU)
            Dim indEQU As Integer
            Dim Busq() As TreeNode = trvLdr.Nodes.Find(CStr(nTag.Valor), True) ' Buscamos el nodo
            If EditMode Then ' sólo sucede si se edita la instrucción
                NodT = CType(Busq(0).Tag, S_NodeTag)
                NodT.Args(0) = Busq(0).Text    ' El nombre de la EQU puede haber cambiado
                indEQU = _CMPL.EQU.IndexOf(NodT.Args(0))
                EQUIf(0) = _CMPL.EQU.ValorEQU(indEQU)
                ' The second argument may be a numeric constant rather than an EQU name. The
                ' constant case is recognised further down with IsNumeric.
                indEQU = _CMPL.EQU.IndexOf(NodT.Args(1))
                EQUIf(1) = _CMPL.EQU.ValorEQU(indEQU)
            End If
            frmDOT = New FormDefObjTyp
            With frmDOT
                .picObj.Image = Sender.Image
                .lbInstName.Text = Sender.Text
                ._nArg = 2
                EQU2FormDefObjTyp(frmDOT)
                If EditMode Then
                    .cmdCambiarTipo.Visible = True
                    .DrawStyle = _DrawStyle
                    Select Case _DrawStyle
                        ' Timers drop the second-to-last entry from the first area list before the
                        ' Tag-specific setup below runs.
                        Case E_DrawAs.TOF, E_DrawAs.TON, E_DrawAs.TP, E_DrawAs._TPD
                            .AddVariante(E_DrawAs.TOF)
                            .AddVariante(E_DrawAs.TON)
                            .AddVariante(E_DrawAs.TP)
                            .AddVariante(E_DrawAs._TPD)
                            .cbAreas1.Items.RemoveAt(.cbAreas1.Items.Count - 2)  ' Read
                        Case E_DrawAs._ABS, E_DrawAs._MOVE
                            .AddVariante(E_DrawAs._ABS)
                            .AddVariante(E_DrawAs._MOVE)
                        Case E_DrawAs._SCALE, E_DrawAs._FIFO, E_DrawAs._FILL, E_DrawAs._FAVG, E_DrawAs._STDVT
                            .AddVariante(E_DrawAs._FIFO)
                            .AddVariante(E_DrawAs._FILL)
                            .AddVariante(E_DrawAs._FAVG)
                            .AddVariante(E_DrawAs._STDVT)
                    End Select
                End If
                ' The menu item's Tag selects labels and defaults. Comparing this Object with a
                ' string relies on late binding, which Option Strict Off allows.
                Dim TipoInst As Object = Sender.Tag, _Area As Area_de_EQU
                ' Only the "CT", "TP" and fallback branches set _Area. In the other branches it
                ' keeps its initial value, and that value still drives the list filter below.
                If TipoInst = "CT" Then
                    _Area = Area_de_EQU.Contador
                    frmDOT.cbAreas1.Visible = False
                ElseIf TipoInst = "TP" Then
                    _Area = Area_de_EQU.Temporizador
                    frmDOT.cbAreas1.Visible = False
                    .lbArg1.Text = "Temporizador"
                    .lbArg2.Text = "Preset tiempo"
                    ' For timers the preset defaults to the last area of the second list, and the
                    ' constant box accepts one decimal place.
                    .cbAreas2.SelectedIndex = .cbAreas2.Items.Count - 1
                    .nmCte2.DecimalPlaces = 1
                    .nmCte2.Maximum = 3276.7D
                ElseIf TipoInst = "MOVE" OrElse TipoInst = "ABS" Then
                    .lbArg1.Text = "Var. origen"
                    .lbArg2.Text = "Var. destino"
                    .cbAreas1.SelectedIndex = .cbAreas1.Items.Count - 1
                    .cbAreas2.SelectedIndex = .cbAreas2.Items.Count - 1
                    .chkEsCte2.Enabled = False
                ElseIf TipoInst = "FAVG" OrElse TipoInst = "STDVT" OrElse TipoInst = "FIFO" OrElse TipoInst = "FILL" Then
                    .lbArg1.Text = "Var. origen"
                    .lbArg2.Text = "Var. destino"
                    .cbAreas1.SelectedIndex = 0
                    .cbAreas2.SelectedIndex = 0
                    .chkEsCte2.Enabled = True
                ElseIf TipoInst = "SCALE" Then
                    .lbArg1.Text = "Cte. mult."
                    .lbArg2.Text = "Cte. div."
                    .cbAreas1.SelectedIndex = 0
                    .cbAreas2.SelectedIndex = 9
                    .chkEsCte2.Enabled = True
                Else
                    _Area = Area_de_EQU.Todas
                    frmDOT.cbAreas1.SelectedIndex = frmDOT.cbAreas1.Items.Count - 1
                End If

                ' Only EQUs whose Area equals _Area are added to the first list. Each name is
                ' looked up in the compiler table one by one.
                Dim ListaEQUs() As String = _CMPL.ListaEQUs, _Str As String, modEQU As Modelo_EQU, cmbArea As ComboBox
                For Each _Str In ListaEQUs
                    modEQU = _CMPL.BuscaEnEQU(_Str)
                    If modEQU.Area = _Area Then .lstEQUs.Items.Add(_Str)
                Next
                If EditMode Then
                    cmbArea = .cbAreas1
                    ' As in MnObj1arg, the Area enum value doubles as the combo index for both
                    ' operand areas.
                    cmbArea.SelectedIndex = CInt(EQUIf(0).Area)
                    indEQU = .lstEQUs.Items.IndexOf(NodT.Args(0))
                    If indEQU >= 0 Then .lstEQUs.SelectedIndex = indEQU Else .cbAreas1.SelectedIndex = .cbAreas1.Items.Count - 1
                    cmbArea = .cbAreas2
                    cmbArea.SelectedIndex = CInt(EQUIf(1).Area)
                    indEQU = .lstEQUs2.Items.IndexOf(NodT.Args(1))
                    If indEQU >= 0 Then
                        .lstEQUs2.SelectedIndex = indEQU
                    ElseIf IsNumeric(NodT.Args(1)) Then
                        .chkEsCte2.Checked = True
                        NodT.Args(1) = NodT.Args(1).Replace(",", ".")
                        .nmCte2.Value = CDec(Val(NodT.Args(1)))
                    Else
                        .cbAreas2.SelectedIndex = .cbAreas2.Items.Count - 1
                    End If
                End If
                If .ShowDialog = Windows.Forms.DialogResult.Cancel Then
                    .Dispose()
                    Exit Sub
                End If
                ' When editing, the form's DrawStyle wins, so a variant picked with cmdCambiarTipo
                ' replaces the instruction.
                If EditMode Then
                    NodT.DrawStyle = .DrawStyle
                Else
                    NodT.DrawStyle = _DrawStyle
                End If
                NodT.Args(0) = .NombreEQU
                ' Constants are stored with a dot, so they can be read back later with Val
                ' regardless of the culture the dialog used.
                NodT.Args(1) = .Arg2.Replace(",", ".")
                .Dispose()
            End With

            SetUndo()

            ' An edit rewrites the node in place and keeps its key.
            If EditMode Then ' Esto sólo sucede si se edita la instrucción
                Busq(0).Tag = NodT
                Busq(0).Text = NodT.Args(0)
                trvLdr.Refresh()
                _Blks = ListBlocks()
                RaiseEvent Modificado(NumTab)
                Exit Sub
            End If
            ' The key is reserved before InsDer or InsIzq runs; both helpers receive the name and
            ' the tag to create the node.
            _ItmCnt += 1   ' Usamos un número único para cada nodo
            Dim NombreInst As String = NodT.Args(0)
            If mnAñadirALaDerecha.Checked Then
                InsDer(Busq(0), NombreInst, NodT)
            Else
                InsIzq(Busq(0), NombreInst, NodT)
            End If

            trvLdr.Refresh()
            _Blks = ListBlocks()
            RaiseEvent Modificado(NumTab)
            dgvLdr.Invalidate()
        End With
    End Sub

#End Region
#Region "OPERACIONES_2_arg"
    ''' <summary>
    ''' The dialogs list the program's variables (the compiler's EQU table).
    ''' </summary>
    Private Sub EQU2FormDefObjTyp(ByVal Frm As FormDefObjTyp)
        ' Every dialog caller runs this before ShowDialog, so the form can list and resolve EQU
        ' names.
        Frm.EQUs = _CMPL.EQU
    End Sub

    ''' <summary>
    ''' Inserts an instruction without operands (edges, NOT) beside the selected node, or fills a
    ''' lone "nul" placeholder. There is nothing to edit in one that exists.
    ''' </summary>
    Private Sub MnObj0arg(ByVal Sender As ToolStripMenuItem, ByVal _DrawStyle As E_DrawAs, Optional ByVal EditMode As Boolean = False)
        If EditMode Then Exit Sub
        Dim nTag As S_CllLnk = CType(dgvLdr.Item(_MoSt.Col, _MoSt.Row).Tag, S_CllLnk)
        Dim Busq() As TreeNode = trvLdr.Nodes.Find(CStr(nTag.Valor), True)
        ' Without a matching node there is no place to insert, so the handler returns without
        ' taking an undo point.
        If Busq.Length = 0 Then Exit Sub
        Dim NodT As New S_NodeTag
        ' The menu caption becomes the node's text. NoVar marks the node as having no operand.
        NodT.Args = New List(Of String) From {Sender.Text}
        NodT.DrawStyle = _DrawStyle
        NodT.NoVar = True
        PonerNodo(Busq(0), NodT, False)
    End Sub

    ''' <summary>
    ''' Places NodT: over a lone "nul" placeholder or, when editing, over the node itself;
    ''' otherwise as a new node on the side "add to the right" says.
    ''' </summary>
    Private Sub PonerNodo(ByVal Nodo As TreeNode, ByVal NodT As S_NodeTag, ByVal EditMode As Boolean)
        SetUndo()
        ' The Parent check guards root nodes. A "nul" is filled in place only when it is its
        ' parent's only child; otherwise a new node is inserted beside it.
        If EditMode OrElse (Nodo.Parent IsNot Nothing AndAlso Nodo.Parent.Nodes.Count = 1 AndAlso Nodo.Text.ToLower = "nul") Then
            Nodo.Text = NodT.Args(0)
            Nodo.Tag = NodT
        Else
            ' The key is reserved before insertion; the filled-in-place and edit branches keep the
            ' node's existing key.
            _ItmCnt += 1
            If mnAñadirALaDerecha.Checked Then
                InsDer(Nodo, NodT.Args(0), NodT)
            Else
                InsIzq(Nodo, NodT.Args(0), NodT)
            End If
        End If
        trvLdr.Refresh()
        _Blks = ListBlocks()
        RaiseEvent Modificado(NumTab)
        dgvLdr.Invalidate()
    End Sub
#End Region
#Region "OPERACIONES_3_arg"
    ''' <summary>
    ''' Counters and the preset timer: the counter (or timer) and its preset. Ldr2i loads the third
    ''' argument before the instruction as the preset, so the preset stands in both.
    ''' </summary>
    Private Sub MnObj3arg(ByVal Sender As ToolStripMenuItem, ByVal _DrawStyle As E_DrawAs, Optional ByVal EditMode As Boolean = False)
        ' The dialog is not preloaded with the node's current operands, even when EditMode is set.
        ' Any edit therefore starts from the defaults.
        Dim nTag As S_CllLnk = CType(dgvLdr.Item(_MoSt.Col, _MoSt.Row).Tag, S_CllLnk)
        Dim Busq() As TreeNode = trvLdr.Nodes.Find(CStr(nTag.Valor), True)
        If Busq.Length = 0 Then Exit Sub
        Dim NodT As New S_NodeTag
        frmDOT = New FormDefObjTyp
        With frmDOT
            .picObj.Image = Sender.Image
            .lbInstName.Text = Sender.Text
            ._nArg = 2
            EQU2FormDefObjTyp(frmDOT)
            .lbArg1.Text = If(_DrawStyle = E_DrawAs._TP_C, "Temporizador", "Contador")
            .lbArg2.Text = "Preset"
            ' Entry 7 is selected for the timer with preset and entry 8 for counters; the preset
            ' defaults to the last area.
            .cbAreas1.SelectedIndex = If(_DrawStyle = E_DrawAs._TP_C, 7, 8)
            .cbAreas2.SelectedIndex = .cbAreas2.Items.Count - 1
            If .ShowDialog = Windows.Forms.DialogResult.Cancel Then
                .Dispose()
                Exit Sub
            End If
            ' With "C1" chosen and a preset of "10,5", the arguments become {"C1", "10.5",
            ' "10.5"}.
            NodT.Args = New List(Of String) From {.NombreEQU, .Arg2.Replace(",", "."), .Arg2.Replace(",", ".")}
            NodT.DrawStyle = _DrawStyle
            .Dispose()
        End With
        ' EditMode is passed through, so PonerNodo overwrites the node under the cursor instead of
        ' inserting a new one.
        PonerNodo(Busq(0), NodT, EditMode)
    End Sub

    ''' <summary>
    ''' Outputs (level 1 of a block): ST, STN, S, R, the jumps, calls and returns and CMOV, with
    ''' one operand. The block's "nul" output is filled in place; otherwise the output is added
    ''' under the block with its own "nul" input. Editing changes the output under the cursor,
    ''' among the variants cmdCambiarTipo offers.
    ''' </summary>
    Private Sub MnObjOut(ByVal Sender As Object, ByVal _DrawStyle As E_DrawAs, ByVal EditMode As Boolean)
        ' Works on the block's output. The rest of the method places it relative to the node found
        ' from the cursor.
        Dim nTag As S_CllLnk = CType(dgvLdr.Item(_MoSt.Col, _MoSt.Row).Tag, S_CllLnk)
        Dim Busq() As TreeNode = trvLdr.Nodes.Find(CStr(nTag.Valor), True)
        If Busq.Length = 0 Then Exit Sub
        Dim Salida As TreeNode = Busq(0)
        ' Block roots sit at level 0, so their first child is taken as the output. Deeper nodes
        ' climb to level 1; for example, a contact at level 3 climbs two parents.
        If Salida.Level = 0 Then Salida = Salida.Nodes(0)
        Do While Salida.Level > 1
            Salida = Salida.Parent
        Loop
        Dim NodT As New S_NodeTag
        NodT.Args = New List(Of String) From {""}
        frmDOT = New FormDefObjTyp
        With frmDOT
            ' Sender is an Object here, so Image and Text are read through late binding.
            .picObj.Image = Sender.Image
            .lbInstName.Text = Sender.Text
            ._nArg = 1
            EQU2FormDefObjTyp(frmDOT)
            .cbAreas1.SelectedIndex = .cbAreas1.Items.Count - 1
            .DrawStyle = _DrawStyle
            If EditMode Then
                ' The dialog starts from the output's current DrawStyle, so the variant list opens
                ' on the existing instruction.
                .DrawStyle = CType(Salida.Tag, S_NodeTag).DrawStyle
                .cmdCambiarTipo.Visible = True
                For Each V As E_DrawAs In {E_DrawAs.ST, E_DrawAs.STN, E_DrawAs._S, E_DrawAs._R}
                    .AddVariante(V)
                Next
            End If
            If .ShowDialog = Windows.Forms.DialogResult.Cancel Then
                .Dispose()
                Exit Sub
            End If
            NodT.DrawStyle = CType(.DrawStyle, E_DrawAs)
            NodT.Args(0) = .NombreEQU
            .Dispose()
        End With
        SetUndo()
        ' A "nul" output is filled in place, just as an edit is.
        If EditMode Or Salida.Text.ToLower = "nul" Then
            Salida.Text = NodT.Args(0)
            Salida.Tag = NodT
        Else
            _ItmCnt += 1
            ' The new output becomes a sibling of the current one under the block root, keyed by
            ' the next _ItmCnt.
            Dim Nuevo As TreeNode = Salida.Parent.Nodes.Add(_ItmCnt.ToString, NodT.Args(0))
            Nuevo.Tag = NodT
            Dim Nul As New S_NodeTag
            ' Each added output gets its own "nul" input, drawn as LD with no variable, so the new
            ' rung has something to attach contacts to.
            Nul.Args = New List(Of String) From {"nul"}
            Nul.DrawStyle = E_DrawAs.LD
            Nul.NoVar = True
            ' Two keys are used per output. If _ItmCnt was 41, the output gets "42" and its
            ' placeholder gets "43".
            _ItmCnt += 1
            Nuevo.Nodes.Add(_ItmCnt.ToString, "nul").Tag = Nul
        End If
        trvLdr.Refresh()
        _Blks = ListBlocks()
        RaiseEvent Modificado(NumTab)
        ' The tree, the block list and the grid are refreshed in the same order as in the other
        ' helpers.
        dgvLdr.Invalidate()
    End Sub
#End Region
#End Region
End Class
