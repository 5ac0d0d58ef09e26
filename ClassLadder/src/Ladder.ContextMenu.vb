' Handles the ladder editor's keyboard and right-click menu. Key presses and the menu read the
' cell tracked in _MoSt. That cell's Tag is an S_CllLnk whose Valor names a node in trvLdr and
' whose NumBlk indexes _Blks. The Opening handler shows only the items that fit that cell, and
' each item's click either passes a drawing style to MnObjOut or the MnObj*arg helpers, or edits
' trvLdr directly through a FormDefObjTyp dialog. Edits that change the tree rebuild _Blks with
' ListBlocks, so later lookups by NumBlk and Ancho see the new layout; Option Strict Off lets
' handlers read sender.Image and sender.Text late-bound.
Option Strict Off
Option Explicit On
Imports System.Collections.Generic
Imports System.Xml.Serialization
Imports System.IO
Imports System.Linq
Imports System.IO.Ports
Imports Microsoft.VisualBasic
Imports System.ComponentModel
Imports System.Resources
Imports System.Runtime.InteropServices
Partial Public Class Ladder
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Acts only on keys pressed without Ctrl, Alt or Shift, and only when a cell is selected and
    ''' at least one block exists. Delete removes the item under the cell, Insert opens the context
    ''' menu near it, and F1 opens the help page for its drawing style. Each key first rejects a
    ''' negative column or row in _MoSt before indexing the grid.
    ''' </summary>
    Private Sub dgvLdr_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dgvLdr.KeyDown
        If (e.Control = False) And (e.Alt = False) And (e.Shift = False) Then
            If dgvLdr.SelectedCells.Count = 0 Then Exit Sub
            If _Blks.Count = 0 Then Exit Sub
            Select Case e.KeyCode
                Case Keys.Delete 'Eliminar
                    If (_MoSt.Col < 0) Or (_MoSt.Row < 0) Then Exit Sub
                    Dim Lnk As S_CllLnk = dgvLdr(_MoSt.Col, _MoSt.Row).Tag
                    ' Whatever Valor, NumBlk and the column hold, each branch ends in
                    ' EliminarItem. The output-column test uses Ancho * 2 - 1, which is 7 for a
                    ' block four cells wide.
                    If Lnk.Valor <= 0 Then
                        EliminarItem()
                    Else
                        If Lnk.NumBlk >= _Blks.Count Then
                            EliminarItem()
                        Else
                            If _MoSt.Col = _Blks(Lnk.NumBlk).Ancho * 2 - 1 Then

                                EliminarItem()


                            Else
                                EliminarItem()
                            End If
                        End If
                    End If
                Case Keys.Insert 'Insertar
                    If (_MoSt.Col < 0) Or (_MoSt.Row < 0) Then Exit Sub
                    Dim Lnk As S_CllLnk = dgvLdr(_MoSt.Col, _MoSt.Row).Tag
                    ' Insert goes on only when the cell's Valor matches an existing tree node
                    ' name, so such a cell opens no menu when there is no match.
                    Dim Nodos As TreeNode() = trvLdr.Nodes.Find(Lnk.Valor.ToString, True)
                    If Nodos.Length = 0 Then Exit Sub
                    Dim Pos As New System.Drawing.Point
                    Dim Pnt As New System.Drawing.Point
                    ' The menu position starts from the grid's Location, is offset by _Pi, and is
                    ' converted to screen coordinates by dgvLdr.PointToScreen before Show.
                    Pnt = dgvLdr.Location
                    Pnt.X += _Pi.X
                    Pnt.Y += _Pi.Y
                    Pos = dgvLdr.PointToScreen(Pnt)
                    dgvLdr.ContextMenuStrip.Show(Pos)
                Case Keys.F1
                    If (_MoSt.Col < 0) Or (_MoSt.Row < 0) Then Exit Sub
                    Dim LnkB As S_CllLnk = dgvLdr(_MoSt.Col, _MoSt.Row).Tag
                    Dim Nodos As TreeNode() = trvLdr.Nodes.Find(LnkB.Valor.ToString, True)
                    If Nodos.Length = 0 Then Exit Sub
                    Dim N As S_NodeTag = Nodos(0).Tag
                    ' The page name is the lowercase E_DrawAs name plus .htm with a leading
                    ' underscore dropped, so _JMP gives jmp.htm and LD gives ld.htm. _RutaAyuda is
                    ' joined by plain concatenation, so it must end with a path separator;
                    ' index.htm is shown when the page file is missing.
                    Dim Ayuda As String = N.DrawStyle.ToString.ToLower & ".htm"
                    If Ayuda.StartsWith("_") Then Ayuda = Ayuda.Substring(1)
                    If IO.File.Exists(_RutaAyuda & Ayuda) Then
                        Help.ShowHelp(Me, _RutaAyuda & Ayuda)
                    Else
                        Help.ShowHelp(Me, _RutaAyuda & "index.htm")
                    End If
            End Select


        End If


    End Sub

    Private Sub dgvLdr_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvLdr.CellContentClick
    End Sub

    ''' <summary>
    ''' Forwards the grid's cell-enter to the control's own MouseEnter event, passing the grid as
    ''' sender and the cell arguments unchanged.
    ''' </summary>
    Private Sub dgvLdr_CellMouseEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvLdr.CellMouseEnter
        RaiseEvent MouseEnter(sender, e)
    End Sub
    ''' <summary>
    ''' Rebuilds the menu each time it opens: every item is hidden first, then only the items that
    ''' fit the tracked cell are shown, so nothing carries over from the previous cell. The menu is
    ''' not cancelled here, so early exits leave it opening with every item hidden.
    ''' </summary>
    Private Sub cmsLdr_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsLdr.Opening
        'Ocultar todos los elementos del menú
        mnAñadirBloque.Visible = False
        mnLógica.Visible = False
        mnLD_AND.Visible = False
        mnLD_ANDN.Visible = False
        mnLD_OR.Visible = False
        mnLD_ORN.Visible = False
        mnANDT.Visible = False
        mnORT.Visible = False
        mnRTL.Visible = False
        mnRTR.Visible = False
        mnSHL.Visible = False
        mnSHR.Visible = False
        mnEliminarItm.Visible = False

        mnFlujo.Visible = False

        mnCTTP.Visible = False
        mnSalida.Visible = False
        mnST_OR.Visible = False
        mnSTN_Or.Visible = False

        mnS_Or.Visible = False
        mnR_Or.Visible = False

        mnModificadores.Visible = False
        mnRTRIG.Visible = False
        mnFTRIG.Visible = False

        mnAritmetica.Visible = False
        mnModificarItem.Visible = False
        mnOperaciones.Visible = False
        mnCAL.Visible = False
        mnCALC.Visible = False
        mnCALNC.Visible = False
        mnEND.Visible = False
        mnJMP.Visible = False
        mnJMPC.Visible = False
        mnJMPNC.Visible = False
        mnRET.Visible = False
        mnRETC.Visible = False
        mnRETNC.Visible = False

        mnEQ.Visible = False
        mnGE.Visible = False
        mnGT.Visible = False
        mnLE.Visible = False
        mnLT.Visible = False
        mnNE.Visible = False
        mnFAVG.Visible = False
        mnSTDVT.Visible = False
        mnFIFO.Visible = False
        mnFILL.Visible = False
        mnBuscarEQU.Visible = False
        mnBuscarEQUs.Visible = False

        ' An empty ladder offers only adding a block.
        If _Blks.Count = 0 Then
            mnAñadirBloque.Visible = True
        Else
            If (_MoSt.Col < 0) Or (_MoSt.Row < 0) Then Exit Sub

            'Celda sobre la que estamos posicionados en el datagridview
            Dim Lnk As S_CllLnk = dgvLdr(_MoSt.Col, _MoSt.Row).Tag
            ' Valor -1 marks a label cell, which can only be deleted or edited.
            If Lnk.Valor = -1 Then
                'Etiquetas que no tienen que mostrar ni mandar el control al compilador
                'hay que borrarlo desde la ventana de propiedades
                mnEliminarItm.Visible = True
                mnModificarItem.Visible = True


            Else
                ' Other non-positive values, such as 0, mark an unused cell and offer only a new
                ' block.
                If Lnk.Valor <= 0 Then
                    mnAñadirBloque.Visible = True

                Else
                    ' ¿Esta en rango?
                    'Obtener la definición del elemento
                    Dim Nodos As TreeNode() = trvLdr.Nodes.Find(Lnk.Valor.ToString, True)
                    ' A Valor with no matching node name leaves every item hidden.
                    If Nodos.Length = 0 Then Exit Sub
                    Dim N As S_NodeTag = Nodos(0).Tag
                    ' A block index past the end of _Blks, e.g. NumBlk 3 with three blocks, also
                    ' offers only a new block.
                    If Lnk.NumBlk >= _Blks.Count Then
                        mnAñadirBloque.Visible = True
                    Else
                        ' The lookup items depend on the node's argument count: one argument shows
                        ' mnBuscarEQU, two or more show mnBuscarEQUs and call mnBuscarEQUs_remove,
                        ' and none shows neither.
                        If N.Args.Count = 1 Then
                            mnBuscarEQU.Visible = True

                        Else
                            If N.Args.Count > 1 Then mnBuscarEQUs.Visible = True : mnBuscarEQUs_remove()


                        End If

                        'No es un bloque vacío
                        If _MoSt.Col = _Blks(Lnk.NumBlk).Ancho * 2 - 1 Then
                            ' The block's last column, Ancho * 2 - 1, is treated as the output
                            ' column and offers coils, set/reset, calls, jumps, returns and END;
                            ' every other column gets the input items below.
                            mnSalida.Visible = True
                            mnST_OR.Visible = True
                            mnSTN_Or.Visible = True
                            mnS_Or.Visible = True
                            mnR_Or.Visible = True
                            mnEliminarItm.Visible = True
                            mnModificarItem.Visible = True
                            mnCAL.Visible = True
                            mnCALC.Visible = True
                            mnCALNC.Visible = True
                            mnEND.Visible = True
                            mnJMP.Visible = True

                            mnJMPC.Visible = True
                            mnJMPNC.Visible = True
                            mnRET.Visible = True
                            mnRETC.Visible = True
                            mnRETNC.Visible = True
                            mnFlujo.Visible = True


                        Else
                            Dim VerEntrada As Boolean = True
                            mnLógica.Visible = True
                            mnLD_AND.Visible = True
                            mnLD_ANDN.Visible = True
                            mnANDT.Visible = True
                            ' After an increment, decrement, rotate or shift element, VerEntrada
                            ' hides the parallel (OR) items and the rotate, shift, FAVG, STDVT,
                            ' FIFO and FILL items, while the series AND items stay available.
                            If (N.DrawStyle = E_DrawAs._DEC) Or (N.DrawStyle = E_DrawAs._INC) Or _
                                (N.DrawStyle = E_DrawAs._CINC) Or (N.DrawStyle = E_DrawAs._CDEC) Or _
                                (N.DrawStyle = E_DrawAs._RTL) Or (N.DrawStyle = E_DrawAs._RTR) Or _
                                (N.DrawStyle = E_DrawAs._SHL) Or (N.DrawStyle = E_DrawAs._SHR) Then VerEntrada = False
                            mnLD_OR.Visible = VerEntrada
                            mnLD_ORN.Visible = VerEntrada
                            mnORT.Visible = VerEntrada
                            mnRTL.Visible = VerEntrada
                            mnRTR.Visible = VerEntrada
                            mnSHL.Visible = VerEntrada
                            mnSHR.Visible = VerEntrada
                            mnFAVG.Visible = VerEntrada
                            mnSTDVT.Visible = VerEntrada
                            mnFIFO.Visible = VerEntrada
                            mnFILL.Visible = VerEntrada
                            mnEliminarItm.Visible = True

                            mnFlujo.Visible = True

                            mnCTTP.Visible = True

                            mnModificadores.Visible = True
                            mnOperaciones.Visible = True

                            mnRTRIG.Visible = True
                            mnFTRIG.Visible = True

                            mnAritmetica.Visible = True
                            mnModificarItem.Visible = True
                            mnEQ.Visible = True
                            mnGE.Visible = True
                            mnGT.Visible = True
                            mnLE.Visible = True
                            mnLT.Visible = True
                            mnNE.Visible = True
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Output items pass their style and False to MnObjOut; mnModificarItem_Click reuses MnObjOut
    ''' with True to edit an existing output.
    ''' </summary>
    Private Sub mnST_OR_Click(sender As Object, e As System.EventArgs) Handles mnST_OR.Click
        MnObjOut(sender, E_DrawAs.ST, False)
    End Sub

    Private Sub mnSTN_Or_Click(sender As System.Object, e As System.EventArgs) Handles mnSTN_Or.Click
        MnObjOut(sender, E_DrawAs.STN, False)
    End Sub

    Private Sub mnS_Or_Click(sender As System.Object, e As System.EventArgs) Handles mnS_Or.Click
        MnObjOut(sender, E_DrawAs._S, False)
    End Sub

    Private Sub mnR_Or_Click(sender As System.Object, e As System.EventArgs) Handles mnR_Or.Click
        MnObjOut(sender, E_DrawAs._R, False)
    End Sub

    Private Sub mnCAL_Click(sender As System.Object, e As System.EventArgs) Handles mnCAL.Click
        MnObjOut(sender, E_DrawAs._CAL, False)
    End Sub

    Private Sub mnCALC_Click(sender As System.Object, e As System.EventArgs) Handles mnCALC.Click
        MnObjOut(sender, E_DrawAs._CALC, False)
    End Sub

    Private Sub mnCALNC_Click(sender As System.Object, e As System.EventArgs) Handles mnCALNC.Click
        MnObjOut(sender, E_DrawAs._CALNC, False)
    End Sub

    Private Sub mnRET_Click(sender As System.Object, e As System.EventArgs) Handles mnRET.Click
        MnObjOut(sender, E_DrawAs._RET, False)
    End Sub

    Private Sub mnRETC_Click(sender As System.Object, e As System.EventArgs) Handles mnRETC.Click
        MnObjOut(sender, E_DrawAs._RETC, False)
    End Sub

    Private Sub mnRETNC_Click(sender As System.Object, e As System.EventArgs) Handles mnRETNC.Click
        MnObjOut(sender, E_DrawAs._RETNC, False)
    End Sub

    Private Sub mnEND_Click(sender As System.Object, e As System.EventArgs) Handles mnEND.Click
        MnObjOut(sender, E_DrawAs._END, False)
    End Sub

    Private Sub mnJMP_Click(sender As System.Object, e As System.EventArgs) Handles mnJMP.Click
        MnObjOut(sender, E_DrawAs._JMP, False)
    End Sub

    Private Sub mnJMPC_Click(sender As System.Object, e As System.EventArgs) Handles mnJMPC.Click
        MnObjOut(sender, E_DrawAs._JMPC, False)
    End Sub

    Private Sub mnJMPNC_Click(sender As System.Object, e As System.EventArgs) Handles mnJMPNC.Click
        MnObjOut(sender, E_DrawAs._JMPNC, False)
    End Sub


    Private Sub mnCMOV_Click(sender As System.Object, e As System.EventArgs) Handles mnCMOV.Click
        MnObjOut(sender, E_DrawAs._CMOV, False)
    End Sub
    ''' <summary>
    ''' Same deletion the Delete key performs.
    ''' </summary>
    Private Sub mnEliminarItm_Click(sender As System.Object, e As System.EventArgs) Handles mnEliminarItm.Click
        EliminarItem()
    End Sub
    ''' <summary>
    ''' Gathers every block name across the project's ladders as forbidden names before asking for
    ''' the new block's name and description.
    ''' </summary>
    Private Sub mnAñadirBloque_Click(sender As Object, e As System.EventArgs) Handles mnAñadirBloque.Click
        Dim Txt As New FormNuevoBloque
        Txt._NombresProhibidos.Clear()

        ' _LaddersPrj is read right after DameListaLadders is raised; each ladder's names come
        ' from ListarNombresBloques with Nothing as the second argument.
        RaiseEvent DameListaLadders(Me)
        If _LaddersPrj.Length > 0 Then
            For n As Integer = 0 To _LaddersPrj.Length - 1
                Txt._NombresProhibidos.AddRange(ListarNombresBloques(_LaddersPrj(n), Nothing))
            Next
        End If

        ' Cancel disposes the dialog and adds nothing. Otherwise the name and description are read
        ' before Dispose, and NuevoBloque then creates the block.
        If Txt.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Txt.Dispose()
            Exit Sub
        End If
        Dim Etq As String = Txt.txtNombre.Text
        Dim Dsc As String = Txt.txtDescripción.Text
        Txt.Dispose()
        NuevoBloque(Etq, Dsc)

    End Sub

    Private Sub mnInsertarBloque_Click(sender As Object, e As EventArgs) Handles mnInsertarBloque.Click

    End Sub
    ''' <summary>
    ''' Edits the item under the tracked cell. Labels (Valor -1) are changed in place through
    ''' FormNuevoBloque; any other element reopens its definition dialog with the modify flag set to
    ''' True.
    ''' </summary>
    Private Sub mnModificarItem_Click(sender As System.Object, e As System.EventArgs) Handles mnModificarItem.Click
        Dim Rfr As S_CllLnk = dgvLdr(_MoSt.Col, _MoSt.Row).Tag

        If Rfr.Valor = -1 Then
            ' BuscaDesdeCelda locates the label's node; the node's Text holds the label and its
            ' Tag holds the description string.
            Dim finCl As s_NodeFromCell = BuscaDesdeCelda(Rfr, True)
            If finCl.Exists Then

                Dim Txt As New FormNuevoBloque
                Txt.Label1.Text = "Etiqueta"
                Txt.txtNombre.Text = finCl.Node.Text
                Txt.Label2.Text = "Descripción"
                Txt.txtDescripción.Text = finCl.Node.Tag
                If Txt.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                    Txt.Dispose()
                    Exit Sub
                End If
                ' An empty label is rejected with a message and leaves the node unchanged.
                If Txt.txtNombre.Text = "" Then
                    MessageBox.Show("Debe especificar un nombre o etiqueta", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Txt.Dispose()
                    Exit Sub
                End If
                finCl.Node.Text = Txt.txtNombre.Text
                finCl.Node.Tag = Txt.txtDescripción.Text
                Txt.Dispose()
                trvLdr.Refresh()
                ' Rebuilding _Blks after the rename keeps the grid's block data in step with the
                ' tree.
                _Blks = ListBlocks()
            End If

        Else

            Dim Nodos As TreeNode() = trvLdr.Nodes.Find(Rfr.Valor.ToString, True)
            Dim N As S_NodeTag = Nodos(0).Tag

            ' Level-1 nodes are treated as outputs and are dispatched through MnObjOut. Deeper
            ' nodes are input elements, dispatched by argument count to MnObj0arg, MnObj1arg,
            ' MnObj2arg or MnObj3arg.
            If Nodos(0).Level = 1 Then

                Select Case N.DrawStyle
                    Case E_DrawAs._R
                        MnObjOut(mnR_Or, E_DrawAs.ST, True)
                    Case E_DrawAs._S
                        MnObjOut(mnS_Or, E_DrawAs.ST, True)
                    Case E_DrawAs.ST
                        MnObjOut(mnST_OR, E_DrawAs.ST, True)
                    Case E_DrawAs.STN
                        MnObjOut(mnSTN_Or, E_DrawAs.ST, True)
                    Case E_DrawAs._CMOV
                        MnObjOut(mnCMOV, E_DrawAs._CMOV, True)
                End Select


            Else
                Select Case N.DrawStyle
                    ' A contact node with children, or a childless first child, is edited as a
                    ' series (AND) contact. A childless node at index 1 or higher is edited as a
                    ' parallel (OR) contact. For example, a leaf at Index 0 uses mnLD_AND and a
                    ' leaf at Index 2 uses mnLD_OR.
                    Case E_DrawAs.LD
                        '##Un nodo "nul" puede hacer referencia a la rama izquierda o derecha! Diferenciarlos por su primer canal de entrada!!
                        If (Nodos(0).Nodes.Count > 0) Or (Nodos(0).Nodes.Count = 0 And Nodos(0).Index = 0) Then
                            MnObj1arg(mnLD_AND, N.DrawStyle, True)
                        End If
                        If Nodos(0).Nodes.Count = 0 And Nodos(0).Index > 0 Then
                            MnObj1arg(mnLD_OR, N.DrawStyle, True)
                        End If
                    Case E_DrawAs._LDT
                        If (Nodos(0).Nodes.Count > 0) Or (Nodos(0).Nodes.Count = 0 And Nodos(0).Index = 0) Then
                            MnObj1arg(mnANDT, N.DrawStyle, True)
                        End If
                        If Nodos(0).Nodes.Count = 0 And Nodos(0).Index > 0 Then
                            MnObj1arg(mnORT, N.DrawStyle, True)
                        End If
                    Case E_DrawAs.LDN
                        If (Nodos(0).Nodes.Count > 0) Or (Nodos(0).Nodes.Count = 0 And Nodos(0).Index = 0) Then
                            MnObj1arg(mnLD_ANDN, N.DrawStyle, True)
                        End If
                        If Nodos(0).Nodes.Count = 0 And Nodos(0).Index > 0 Then
                            MnObj1arg(mnLD_ORN, N.DrawStyle, True)
                        End If

                    Case E_DrawAs._EQ
                        MnObj1arg(mnEQ, N.DrawStyle, True)
                    Case E_DrawAs._GE
                        MnObj1arg(mnGE, N.DrawStyle, True)
                    Case E_DrawAs._GT
                        MnObj1arg(mnGT, N.DrawStyle, True)
                    Case E_DrawAs._LE
                        MnObj1arg(mnLE, N.DrawStyle, True)
                    Case E_DrawAs._LT
                        MnObj1arg(mnLT, N.DrawStyle, True)
                    Case E_DrawAs._NE
                        MnObj1arg(mnNE, N.DrawStyle, True)
                    Case E_DrawAs._ADD
                        MnObj1arg(mnADD, N.DrawStyle, True)
                    Case E_DrawAs._SUB
                        MnObj1arg(mnSUB, N.DrawStyle, True)
                    Case E_DrawAs._MUL
                        MnObj1arg(mnMUL, N.DrawStyle, True)
                    Case E_DrawAs._DIV
                        MnObj1arg(mnDIV, N.DrawStyle, True)
                    Case E_DrawAs._TP_C
                        MnObj3arg(mnTOFF, E_DrawAs._TP_C, True)
                    Case E_DrawAs.CTU
                        MnObj3arg(mnCTU, E_DrawAs.CTU, True)
                    Case E_DrawAs.CTD
                        MnObj3arg(mnCTD, E_DrawAs.CTD, True)
                    Case E_DrawAs.TOF
                        MnObj2arg(mnTOFF, E_DrawAs.TOF, True)
                    Case E_DrawAs.TON
                        MnObj2arg(mnTON, E_DrawAs.TON, True)
                    Case E_DrawAs.TP
                        MnObj2arg(mnTP, E_DrawAs.TP, True)
                    Case E_DrawAs._MOD
                        MnObj1arg(mnMOD, N.DrawStyle, True)
                    Case E_DrawAs.R_TRIG
                        MnObj0arg(mnRTRIG, N.DrawStyle, True)
                    Case E_DrawAs.F_TRIG
                        MnObj0arg(mnFTRIG, N.DrawStyle, True)
                    Case E_DrawAs._NOT
                        MnObj0arg(mnNOT, N.DrawStyle, True)
                    Case E_DrawAs._MOVE
                        MnObj2arg(mnMOVE, E_DrawAs._MOVE, True)
                    Case E_DrawAs._DEC
                        MnObj1arg(mnDEC, N.DrawStyle, True)
                    Case E_DrawAs._INC
                        MnObj1arg(mnINC, N.DrawStyle, True)
                    Case E_DrawAs._CDEC
                        MnObj1arg(mnCDEC, N.DrawStyle, True)
                    Case E_DrawAs._CINC
                        MnObj1arg(mnCINC, N.DrawStyle, True)
                    Case E_DrawAs._RTL
                        MnObj1arg(mnRTL, N.DrawStyle, True)
                    Case E_DrawAs._RTR
                        MnObj1arg(mnRTR, N.DrawStyle, True)
                    Case E_DrawAs._SHL
                        MnObj1arg(mnSHL, N.DrawStyle, True)
                    Case E_DrawAs._SHR
                        MnObj1arg(mnSHR, N.DrawStyle, True)
                    Case E_DrawAs._TPD
                        MnObj2arg(mnTPD, E_DrawAs._TPD, True)
                    Case E_DrawAs._SCALE
                        MnObj2arg(mnSCALE, E_DrawAs._SCALE, True)
                    Case E_DrawAs._ABS
                        MnObj2arg(mnABS, E_DrawAs._ABS, True)
                    Case E_DrawAs._FAVG
                        MnObj2arg(mnFAVG, E_DrawAs._FAVG, True)
                    Case E_DrawAs._STDVT
                        MnObj2arg(mnSTDVT, E_DrawAs._STDVT, True)
                    Case E_DrawAs._FIFO
                        MnObj2arg(mnFIFO, E_DrawAs._FIFO, True)
                    Case E_DrawAs._FILL
                        MnObj2arg(mnFILL, E_DrawAs._FILL, True)

                End Select


            End If
            ' Refreshing the tree, rebuilding _Blks and redrawing the grid, in that order, lets
            ' the grid paint from the edited tree.
            trvLdr.Refresh()
            _Blks = ListBlocks()
            dgvLdr.Refresh()

        End If

    End Sub
    ''' <summary>
    ''' Runs when the definition dialog reports a chosen name. It looks the name up with
    ''' _CMPL.BuscaEnEQU, shows the name and its Area on separate lines in txtInf, and stores the
    ''' result in EQU and NombreEQU, which the OR handlers read back after ShowDialog.
    ''' </summary>
    Private Sub frmDOT_ItemSelecto(ByVal Nombre As String) Handles frmDOT.ItemSelecto

        Dim e As ClassEQU.ClassEQU.Modelo_EQU = _CMPL.BuscaEnEQU(Nombre)
        Dim n As String = ""
        n = n & Nombre & vbCrLf
        n = n & e.Area.ToString & vbCrLf

        frmDOT.txtInf.Text = n
        frmDOT.EQU = e
        frmDOT.NombreEQU = Nombre

    End Sub
    ''' <summary>
    ''' Adds a contact in parallel with the element under the cell by inserting a sibling under the
    ''' same tree parent.
    ''' </summary>
    Private Sub mnLD_OR_Click(sender As Object, e As System.EventArgs) Handles mnLD_OR.Click
        ' When Alto has reached the upper bound of Blk's second dimension, no row is left for a
        ' new branch. For example, an upper bound of 5 with Alto 5 raises LLenoVertical and adds
        ' nothing.
        Dim Celda As S_CllLnk = dgvLdr(_MoSt.Col, _MoSt.Row).Tag
        'Si se ha completado la rama no se puede añadir nada más
        If _Blks(Celda.NumBlk).Alto >= _Blks(Celda.NumBlk).Blk.GetUpperBound(1) Then
            RaiseEvent LLenoVertical()
            Exit Sub
        End If

        Dim N As New S_NodeTag
        N.Args = New List(Of String)
        ' Only odd columns accept a parallel contact; e.g. column 4 returns silently while columns
        ' 1 and 3 continue.
        If _MoSt.Col <> 1 Then
            If (_MoSt.Col And 1) = 0 Then Exit Sub
        End If

        ' sender must be a menu item with Image and Text, read late-bound. The dialog asks for one
        ' argument and preselects the last entry in cbAreas1, or none when that list is empty.
        frmDOT = New FormDefObjTyp
        Dim EQU1 As New ClassEQU.ClassEQU.Modelo_EQU
        With frmDOT
            .picObj.Image = sender.Image
            .lbInstName.Text = sender.Text
            ._nArg = 1
            EQU2FormDefObjTyp(frmDOT)
            frmDOT.cbAreas1.SelectedIndex = frmDOT.cbAreas1.Items.Count - 1
            If .ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                .Dispose()
                Exit Sub
            End If
            EQU1 = .EQU

            N.DrawStyle = E_DrawAs.LD

            N.Args.Add(.NombreEQU)
            .Dispose()
        End With
        ' SetUndo runs only after the dialog is accepted, so a cancelled dialog leaves the undo
        ' state untouched.
        SetUndo()
        Dim Nodos As TreeNode() = trvLdr.Nodes.Find(Celda.Valor.ToString, True)
        Dim PNode As TreeNode
        PNode = Nodos(0).Parent
        ' When the parent's only child is a placeholder named nul, that node is reused: its Text
        ' and Tag are overwritten instead of adding a sibling.
        If Nodos(0).Parent.Nodes.Count = 1 Then
            If Nodos(0).Text = "nul" Then
                Nodos(0).Text = N.Args(0)
                Nodos(0).Tag = N
                trvLdr.Refresh()
                _Blks = ListBlocks()
                RaiseEvent Modificado(NumTab)
                Exit Sub
            End If
        End If
        ' Each new node gets the incremented _ItmCnt as its Name, which is the number cells store
        ' in Valor and that Nodes.Find searches by.
        _ItmCnt += 1
        Dim Nm As String = N.Args(0)
        PNode.Nodes.Add(Nm).Name = _ItmCnt.ToString
        PNode.Nodes(PNode.Nodes.Count - 1).Tag = N
        trvLdr.Refresh()
        _Blks = ListBlocks()
        RaiseEvent Modificado(NumTab)

    End Sub




    ''' <summary>
    ''' Series contacts go through MnObj1arg with the modify flag False; the ANDN handler below does
    ''' the same with LDN.
    ''' </summary>
    Private Sub mnLD_AND_Click(sender As Object, e As System.EventArgs) Handles mnLD_AND.Click
        MnObj1arg(sender, E_DrawAs.LD, False)
    End Sub
    ''' <summary>
    ''' Same steps as mnLD_OR_Click but stores LDN, and it always adds a sibling with no reuse of a
    ''' nul placeholder.
    ''' </summary>
    Private Sub mnLD_ORN_Click(sender As Object, e As System.EventArgs) Handles mnLD_ORN.Click
        Dim N As New S_NodeTag
        N.Args = New List(Of String)

        Dim Celda As S_CllLnk = dgvLdr(_MoSt.Col, _MoSt.Row).Tag
        'Si se ha completado la rama no se puede añadir nada más
        If _Blks(Celda.NumBlk).Alto >= _Blks(Celda.NumBlk).Blk.GetUpperBound(1) Then
            RaiseEvent LLenoVertical()
            Exit Sub
        End If

        If _MoSt.Col <> 1 Then
            If (_MoSt.Col And 1) = 0 Then Exit Sub
        End If

        frmDOT = New FormDefObjTyp
        Dim EQU1 As New ClassEQU.ClassEQU.Modelo_EQU
        With frmDOT
            .picObj.Image = sender.Image
            .lbInstName.Text = sender.Text
            ._nArg = 1
            EQU2FormDefObjTyp(frmDOT)
            frmDOT.cbAreas1.SelectedIndex = frmDOT.cbAreas1.Items.Count - 1
            If .ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                .Dispose()
                Exit Sub
            End If
            EQU1 = .EQU

            N.DrawStyle = E_DrawAs.LDN

            N.Args.Add(.NombreEQU)
            .Dispose()
        End With
        SetUndo()
        Dim Nodos As TreeNode() = trvLdr.Nodes.Find(Celda.Valor.ToString, True)
        Dim PNode As TreeNode
        PNode = Nodos(0).Parent
        _ItmCnt += 1
        Dim Nm As String = N.Args(0)
        ' For a Boolean definition, the displayed node text gains the bit number, e.g. nBit 3
        ' shows as name.3, while Args(0) keeps the plain name.
        If EQU1.IsBool Then Nm &= "." & EQU1.nBit
        PNode.Nodes.Add(Nm).Name = _ItmCnt.ToString
        PNode.Nodes(PNode.Nodes.Count - 1).Tag = N
        trvLdr.Refresh()
        _Blks = ListBlocks()
        RaiseEvent Modificado(NumTab)
    End Sub
    Private Sub mnLD_ANDN_Click(sender As Object, e As System.EventArgs) Handles mnLD_ANDN.Click
        MnObj1arg(sender, E_DrawAs.LDN, False)
    End Sub
End Class
