' Lets the user edit the arguments of a ladder item in place, and also handles row-header clicks,
' context-menu visibility, instruction lookup and row bookmarks. MouseUp_Save hit-tests the click
' point against the argument rectangles of the clicked cell's item and records the hit in
' MouseUpSave. MouseUp_Use then uses that record to place cbArgs over the rectangle, fill it
' through SelectFor_cbArgs and load the argument's current text, so MouseUp_Save must run first.
' Most methods share _cellLink, _mouseState and Networks. BookMarks and _Bookmark_ix hold the
' bookmark list and its cursor.
Imports ClassInstDesc
Imports ClassEQU

Imports System.Drawing.Printing

Partial Public Class LadderControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Builds the drop-down choices for argument index nArg of the item kind in _cellLink.Valor. A
    ''' kind or index with no branch below leaves the list empty, because it was cleared first. Some
    ''' branches ignore nArg and give every argument the same list.
    ''' </summary>
    Private Sub SelectFor_cbArgs(nArg As Integer)
        cbArgs.Items.Clear()

        Select Case _cellLink.Valor
            Case E_DrawAs._BLKMOVE
                Select Case nArg
                    Case 0, 1 : cbArgs.Items.AddRange(Get_var_anal(True, False, False, False, False))
                    ' Branches that only call Clear leave that argument with an empty list on
                    ' purpose, so the combo offers nothing to pick.
                    Case 2 : cbArgs.Items.Clear()
                End Select

            Case E_DrawAs.LadderContact, E_DrawAs._LDN, E_DrawAs._S, E_DrawAs._SET, E_DrawAs._SET_80, E_DrawAs.Store, E_DrawAs._STN : cbArgs.Items.AddRange(Get_var_digital(False, False))
            Case E_DrawAs._LDI : cbArgs.Items.AddRange(Get_var_digital(True, False))
            Case E_DrawAs._STI : cbArgs.Items.AddRange(Get_var_digital(False, True))

            Case E_DrawAs._ABS, E_DrawAs._ADD, E_DrawAs._DIV, E_DrawAs._MOD, E_DrawAs._MUL, E_DrawAs._SUB : cbArgs.Items.AddRange(Get_var_anal(True, True, True, True, True))
            Case E_DrawAs._SQRT : cbArgs.Items.AddRange(Get_var_anal(False, True, True, True, True))

            Case E_DrawAs._EQ, E_DrawAs._GE, E_DrawAs._GT, E_DrawAs._LE, E_DrawAs._LT, E_DrawAs._NE : cbArgs.Items.AddRange(Get_var_anal(True, True, True, True, True))
            Case E_DrawAs._IFEQ, E_DrawAs._IFGE, E_DrawAs._IFGT, E_DrawAs._IFLE, E_DrawAs._IFLT, E_DrawAs._IFNE
                Select Case nArg
                    Case 0 : cbArgs.Items.AddRange(Get_var_anal(True, True, True, True, True))
                    Case 1
                        ' RaiseEvent runs any handlers synchronously, so _LaddersPrj already holds
                        ' what a handler put there when it is read on the next line. Entries are
                        ' added only when the array is non-empty.
                        RaiseEvent DameListaLadders(Me)
                        If _LaddersPrj.Length > 0 Then
                            cbArgs.Items.AddRange(_LaddersPrj.ToArray)
                        End If
                End Select

            Case E_DrawAs._CDEC, E_DrawAs._CINC
                Select Case nArg
                    Case 0 : cbArgs.Items.AddRange(Get_var_anal(True, True, True, False, False))
                    Case 1 : cbArgs.Items.Clear()
                End Select

            Case E_DrawAs._CLPOS : cbArgs.Items.AddRange(Get_var_anal(False, True, False, False, False))

            Case E_DrawAs._CTD, E_DrawAs._CTU
                Select Case nArg
                    Case 0 : cbArgs.Items.AddRange(Get_var_anal(False, False, False, False, True))
                    Case 1 : cbArgs.Items.AddRange(Get_var_anal(True, False, False, False, False))
                    Case 2 : cbArgs.Items.AddRange(Get_var_digital(True, False))
                End Select

            Case E_DrawAs._DATA_LOG
                Select Case nArg
                    Case 0 : cbArgs.Items.AddRange(Get_var_anal(True, False, False, False, False))
                    Case 1 : cbArgs.Items.Clear()
                End Select

            Case E_DrawAs._DATA_LOG_READ
                Select Case nArg
                    Case 0, 1 : cbArgs.Items.AddRange(Get_var_anal(True, False, False, False, False))
                    Case 2 : cbArgs.Items.Clear()
                End Select

            Case E_DrawAs._DI_TO_DATE
                Select Case nArg
                    Case 0 : cbArgs.Items.AddRange(Get_var_anal(False, True, False, False, False))
                    Case 1 : cbArgs.Items.AddRange(Get_var_anal(True, False, False, False, False))
                End Select

            Case E_DrawAs._DI_TO_TIME
                Select Case nArg
                    Case 0 : cbArgs.Items.AddRange(Get_var_anal(False, True, False, False, False))
                    Case 1 : cbArgs.Items.AddRange(Get_var_anal(True, False, False, False, False))
                End Select

            Case E_DrawAs._DI_TO_R
                Select Case nArg
                    Case 0 : cbArgs.Items.AddRange(Get_var_anal(False, True, False, False, False))
                    Case 1 : cbArgs.Items.AddRange(Get_var_anal(False, False, True, False, False))
                End Select

            Case E_DrawAs._EXEPROC
                'Viene
                '			EXEPROC[PROC]
                Select Case nArg
                    ' For EXEPROC, index 0 offers the procedure names from the compiler
                    ' description. Index 1 offers variables chosen by the type of each
                    ' sub-instruction's Argumento(1).
                    Case 0 : cbArgs.Items.AddRange(_compiler.Desc.ExeProc_Procs.ToArray)
                    Case 1
                        ' The loop covers every EXEPROC sub-instruction, not just the one named in
                        ' argument 0. One list is appended per sub-instruction, so the same
                        ' variables can appear more than once.
                        For Each Proc In _compiler.Desc.Inst!EXEPROC.SubInstr.Values
                            If Proc.Argumento(1).TipoVariable = ClassSubInstruccion.E_TipoVariable.Dig Then cbArgs.Items.AddRange(Get_var_anal(True, False, False, False, False))
                            If Proc.Argumento(1).TipoVariable = ClassSubInstruccion.E_TipoVariable.Lng Then cbArgs.Items.AddRange(Get_var_anal(False, True, False, False, False))
                            If Proc.Argumento(1).TipoVariable = ClassSubInstruccion.E_TipoVariable.Sng Then cbArgs.Items.AddRange(Get_var_anal(False, False, True, False, False))
                        Next

                End Select

            Case E_DrawAs._FAVG, E_DrawAs._FIFO, E_DrawAs._STDVT : cbArgs.Items.AddRange(Get_var_anal(True, False, False, False, False))

            Case E_DrawAs._FILL : cbArgs.Items.AddRange(Get_var_anal(True, False, False, False, False))

            Case E_DrawAs._CMOV, E_DrawAs._MOVE
                Select Case nArg
                    Case 0 : cbArgs.Items.AddRange(Get_var_anal(True, True, True, True, True))
                    Case 1 : cbArgs.Items.AddRange(Get_var_anal(True, True, True, False, False))
                End Select

            Case E_DrawAs._MUXMOVE : cbArgs.Items.AddRange(Get_var_anal(True, False, False, False, False))

            Case E_DrawAs._CAL, E_DrawAs._CALC, E_DrawAs._CALNC, E_DrawAs._JMP, E_DrawAs._JMPC, E_DrawAs._JMPNC
                RaiseEvent DameListaLadders(Me)
                If _LaddersPrj.Length > 0 Then
                    cbArgs.Items.AddRange(_LaddersPrj.ToArray)
                End If

            Case E_DrawAs._NOT
                cbArgs.Items.AddRange(Get_var_digital(False, False))
                cbArgs.Items.AddRange(Get_var_anal(True, True, False, False, False))

            Case E_DrawAs._OPENCOM
                '			OPENCOM[SPEED, DATA_LED, PARITY, STOP_LED, DATA_BUS]
                '			Instruction		OPENCOM
                '			Variable		SPEED			Talla: INT			TipoVariable: Unsigned			Valores: 9600, 19200, 38400, 76800
                '			Variable		DATA_LED		Talla: INT			TipoVariable: Unsigned			Valores: 2 3 4
                '			Variable		PARITY			Talla: INT			TipoVariable: Unsigned			Valores: 0 1
                '			Variable		STOP_LED		Talla: INT			TipoVariable: Unsigned			Valores: 7 8
                '			Variable		DATA_BUS		Talla: INT			TipoVariable: Unsigned			Valores: 1 2
                Select Case nArg
                    ' Indexes 0 to 4 follow the argument order in the comment above, and each gets
                    ' literal numbers instead of variable names.
                    Case 0 : cbArgs.Items.AddRange(New Object() {9600, 19200, 38400, 76800})
                    Case 1 : cbArgs.Items.AddRange(New Object() {2, 3, 4})
                    Case 2 : cbArgs.Items.AddRange(New Object() {0, 1})
                    Case 3 : cbArgs.Items.AddRange(New Object() {7, 8})
                    Case 4 : cbArgs.Items.AddRange(New Object() {1, 2})
                End Select

            Case E_DrawAs._OSCV
                Select Case nArg
                    Case 0 : cbArgs.Items.AddRange(Get_var_anal(False, False, False, True, False))
                    Case 1 : cbArgs.Items.AddRange(Get_var_anal(True, False, False, False, False))
                    Case 2 : cbArgs.Items.Clear()
                End Select

            Case E_DrawAs._PLSY : cbArgs.Items.AddRange(Get_var_anal(True, False, False, False, False))

            Case E_DrawAs._PRINT : cbArgs.Items.AddRange(Get_var_anal(True, True, True, False, False))
            Case E_DrawAs._PRINTD
                Select Case nArg
                    Case 0 : cbArgs.Items.AddRange(Get_var_anal(True, True, True, False, False))
                    ' PRINTD offers variables for argument 0 and the literals 0 through 5 for
                    ' argument 1.
                    Case 1 : cbArgs.Items.AddRange(New Object() {0, 1, 2, 3, 4, 5})
                End Select

            Case E_DrawAs._R_TO_DI
                Select Case nArg
                    Case 0 : cbArgs.Items.AddRange(Get_var_anal(False, False, True, False, False))
                    Case 1 : cbArgs.Items.AddRange(Get_var_anal(False, True, False, False, False))
                End Select

            Case E_DrawAs._SEC_TO_MIN, E_DrawAs._MIN_TO_SEC
                Select Case nArg
                    Case 0 : cbArgs.Items.AddRange(Get_var_anal(True, True, False, False, False))
                    Case 1
                        ' Uses cbArgs.Text as it is while the list is being built. MouseUp_Use
                        ' writes the argument's text only after this method returns, so the lookup
                        ' sees the text from before the editor reopened.
                        If _compiler.BuscaEnEQU(cbArgs.Text).Talla = ClassEQU.ClassEQU.E_Talla.BIT Then cbArgs.Items.AddRange(Get_var_anal(True, False, False, False, False)) Else cbArgs.Items.AddRange(Get_var_anal(False, True, False, False, False))
                End Select

            Case E_DrawAs._SCALE : cbArgs.Items.AddRange(Get_var_anal(True, True, False, False, False))

            Case E_DrawAs._SPLS : cbArgs.Items.AddRange(Get_var_anal(True, False, False, False, False))

            Case E_DrawAs._TACCU
                Select Case nArg
                    Case 0 : cbArgs.Items.AddRange(Get_var_digital(False, False))
                    Case 1 : cbArgs.Items.AddRange(Get_var_anal(False, True, False, False, False))
                End Select

            Case E_DrawAs._R         'Registro interno: bool, uint o int
                cbArgs.Items.AddRange(Get_var_digital(False, False))
                cbArgs.Items.AddRange(Get_var_anal(False, False, False, True, True))

            Case E_DrawAs._READ3X, E_DrawAs._READ4X, E_DrawAs._RD3X, E_DrawAs._RD4X 'READ4X[COMM,ADDRESS,MODBUS4X,N_REGS,UNIT,SWAP]
                Select Case nArg
                    ' These loops fill numeric ranges: argument 0 gets 1..255 (255 entries),
                    ' argument 1 gets 1..120, argument 4 gets 1..4 and argument 5 gets 0..255.
                    ' Argument 3 gets nothing.
                    Case 0 : For i = 1 To 255 : cbArgs.Items.Add(i) : Next
                    Case 1 : For i = 1 To 120 : cbArgs.Items.Add(i) : Next
                    Case 2 : cbArgs.Items.AddRange(Get_var_anal(True, False, False, False, False))
                    Case 3
                    Case 4 : For i = 1 To 4 : cbArgs.Items.Add(i) : Next
                    Case 5 : For i = 0 To 255 : cbArgs.Items.Add(i) : Next
                End Select

            Case E_DrawAs._READ_RTC : cbArgs.Items.AddRange(Get_var_anal(True, False, False, False, False))
            Case E_DrawAs._RTL, E_DrawAs._RTR, E_DrawAs._SHL, E_DrawAs._SHR : cbArgs.Items.AddRange(Get_var_anal(True, True, False, False, False))

            Case E_DrawAs._TOF, E_DrawAs._TON, E_DrawAs._TP
                Select Case nArg
                    Case 0 : cbArgs.Items.AddRange(Get_var_anal(False, False, False, True, False))
                    Case 1 : cbArgs.Items.AddRange(Get_var_anal(True, False, False, False, False))
                End Select

            Case E_DrawAs._TP_C, E_DrawAs._TPD
                Select Case nArg
                    Case 0 : cbArgs.Items.AddRange(Get_var_anal(False, False, False, True, False))
                    Case 1 : cbArgs.Items.AddRange(Get_var_anal(True, False, False, False, False))
                    Case 2 : cbArgs.Items.AddRange(Get_var_digital(False, False))
                End Select

            Case E_DrawAs._WR4X, E_DrawAs._WRITE4X 'WR4X[COMM,ADDRESS,N_REGS,DATA,UNIT,SWAP]
                Select Case nArg
                    Case 0 : For i = 1 To 255 : cbArgs.Items.Add(i) : Next
                    Case 1 : For i = 1 To 120 : cbArgs.Items.Add(i) : Next
                    Case 2
                    Case 3 : cbArgs.Items.AddRange(Get_var_anal(True, False, False, False, False))
                    Case 4 : For i = 1 To 4 : cbArgs.Items.Add(i) : Next
                    Case 5 : For i = 0 To 255 : cbArgs.Items.Add(i) : Next
                End Select
        End Select
        ' Sorted applies to every branch's list at once, and a WinForms combo orders items by
        ' their display text.
        cbArgs.Sorted = True
    End Sub

    ''' <summary>
    ''' Finds which argument rectangle of the clicked item contains point e, and records its index,
    ''' rectangle and the item's ItmCnt in MouseUpSave for MouseUp_Use. When ToArg is given for the
    ''' item already recorded, the point is moved inside that argument's rectangle, so the same hit
    ''' test selects it without a real click.
    ''' </summary>
    Private Sub MouseUp_Save(e As Point, Optional ToArg As Integer = -1)
        Dim nArg As Integer = 0
        ' Cleared first so that any early exit or a miss leaves nothing for MouseUp_Use to open.
        MouseUpSave.Usar = False
        ' Replaces the shared _cellLink with the clicked cell's link, which SelectFor_cbArgs and
        ' the menu code then read.
        _cellLink = LadderGrid.Rows(_mouseState.Row).Cells(_mouseState.Col).Tag
        If IsNothing(_cellLink.Areas) Then Exit Sub
        ' Negative coordinates mark cells that belong to no network item, so there is no argument
        ' to edit.
        If _cellLink.Column < 0 Or _cellLink.Row2 < 0 Or _cellLink.NumBlk < 0 Then Exit Sub
        ' ArgToDraw plus PrevArg is the upper bound for ToArg. With 2 drawn and 1 reserved, ToArg
        ' can be 0, 1 or 2.
        Dim NumArgs As Short = Networks(_cellLink.NumBlk)(_cellLink.Column, _cellLink.Row2).ArgToDraw
        Dim Reserv As Short = CShort(Networks(_cellLink.NumBlk)(_cellLink.Column, _cellLink.Row2).PrevArg)

        ' Inst is set even when the click misses every argument, and can be Nothing if no
        ' instruction matches.
        MouseUpSave.Inst = GetInstFromDrawAs(_cellLink.Valor)

        Dim ItmCntA As Integer = Networks(_cellLink.NumBlk)(_cellLink.Column, _cellLink.Row2).ItmCnt

        ' ToArg is honoured only when the item is the one recorded last time. A different item
        ' resets the remembered index to 0 and uses the real click point.
        If MouseUpSave.ItmCnt = ItmCntA Then
            If ToArg < NumArgs + Reserv Then
                If ToArg >= 0 Then
                    ' The area's top-left corner plus 1 lands inside it, because the test below
                    ' uses strict comparisons. For an area at (10,20) sized 30x12, the point
                    ' becomes (11,21), which passes 10<11, 20<21, 40>11 and 32>21.
                    e = _cellLink.Areas(ToArg).Location
                    e.X += 1
                    e.Y += 1
                End If
            End If
        Else
            MouseUpSave.ItmCnt = ItmCntA
            MouseUpSave.nArg = 0
        End If
        For Each Rect In _cellLink.Areas
            ' Strict comparisons exclude points that lie exactly on a rectangle's edge.
            If Rect.Location.X < e.X And Rect.Location.Y < e.Y And Rect.Location.X + Rect.Width > e.X And Rect.Location.Y + Rect.Height > e.Y Then
                MouseUpSave.nArg = nArg
                MouseUpSave.Area = Rect
                MouseUpSave.Usar = True
                MouseUpSave.ItmCnt = ItmCntA
                Exit For
            End If
            ' nArg counts positions in Areas, so an area's index is the argument index later used
            ' with Args(.nArg).
            nArg += 1
        Next
    End Sub

    ''' <summary>
    ''' Opens cbArgs over the argument recorded by MouseUp_Save. It does nothing unless that call
    ''' set Usar and the item has at least one argument.
    ''' </summary>
    Private Sub MouseUp_Use()
        If _cellLink.Column < 0 Or _cellLink.Row2 < 0 Or _cellLink.NumBlk < 0 Then Exit Sub
        If IsNothing(Networks(_cellLink.NumBlk)(_cellLink.Column, _cellLink.Row2).Args) Then Exit Sub
        If Networks(_cellLink.NumBlk)(_cellLink.Column, _cellLink.Row2).Args.Count = 0 Then Exit Sub
        With MouseUpSave
            If .Usar Then
                .Usar = False
                ' Turns the cell-relative area into a position for cbArgs: column X, plus row Y,
                ' plus the header height, plus the area offset. With column X 120, row Y 40,
                ' header 22 and area (10,5), the result is (130,67).
                .X = LadderGrid.GetColumnDisplayRectangle(_mouseState.Col, False).Location.X
                .Y = LadderGrid.GetRowDisplayRectangle(_mouseState.Row, False).Location.Y
                .Y += LadderGrid.ColumnHeadersHeight
                Dim xy As New Point(.X + .Area.X, .Y + .Area.Y)

                cbArgs.Items.Clear()
                SelectFor_cbArgs(.nArg)

                cbArgs.Location = xy
                cbArgs.Visible = True
                ' The text is set after the list is filled, so the editor shows the item's stored
                ' argument even when that value is not among the choices.
                cbArgs.Text = Networks(_cellLink.NumBlk)(_cellLink.Column, _cellLink.Row2).Args(.nArg)
                cbArgs.Focus()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Reduces the selection to the current cell. It then handles clicks on the row-header column,
    ''' and repaints the previously clicked cell so old marks disappear.
    ''' </summary>
    Private Sub Des_selección(e As System.Windows.Forms.DataGridViewCellMouseEventArgs)
        ' _Lck_Ds stays True exactly while the extra cells are being deselected, so code that
        ' checks it can tell those selection changes apart.
        _Lck_Ds = True
        For Each Cell As DataGridViewCell In LadderGrid.SelectedCells
            ' The empty branch leaves the current cell selected while every other cell is
            ' deselected.
            If Cell.Equals(LadderGrid.CurrentCell) Then
            Else
                Cell.Selected = False
            End If
        Next
        _Lck_Ds = False

        Dim Rw As Integer = _mouseState.Row

        '*****************************************************************
        '*****************************************************************
        'CELDA1
        '*****************************************************************
        '*****************************************************************
        If e.ColumnIndex = -1 And _mouseState.Row >= 0 And e.Button = MouseButtons.Left Then
            'Está en la zona de nº de línea (cellula1) y 
            'es el botón izquierdo y 
            'tiene alguna línea seleccionada.

            '---------------------------------------------------------------------
            'Redibuja el LDR
            '---------------------------------------------------------------------
            DrawLDR()

            '---------------------------------------------------------------------
            'Detecta si está en la zona de HeaderText:
            '---------------------------------------------------------------------
            Dim lnk As CellLink = LadderGrid.Rows(_mouseState.Row).Cells(0).Tag
            ' A left click on a row that is not a network header walks up to that network's
            ' HeaderText row and selects it. If the header is at row 4 and row 7 was clicked, Rw
            ' steps through 6, 5 and 4. Rows whose link has NumBlk < 0 skip the walk.
            If lnk.NumBlk >= 0 Then
                If lnk.Valor <> E_DrawAs.HeaderText Then
                    Do
                        Rw -= 1
                        ' Running past row 0 without finding a header leaves the sub, which also
                        ' skips the repaint step at the end.
                        If Rw < 0 Then Exit Sub
                        lnk = LadderGrid.Rows(Rw).Cells(0).Tag
                        If lnk.Valor = E_DrawAs.HeaderText Then
                            _mouseState.Row = Rw
                            LadderGrid.Rows(Rw).Selected = True
                            LadderGrid.Columns(_mouseState.Col).Selected = True
                            Exit Do
                        End If
                    Loop
                End If
            End If

            '*****************************************************************
            '*****************************************************************
            'MENU CONTEXTUAL: 
            '	CELDA 1, LINEAS, COMENT-------------------
            '*****************************************************************
            '*****************************************************************
        ElseIf (e.ColumnIndex = -1 Or _mouseState.Row = -1) And e.Button = MouseButtons.Right Then

            ' A right click on the row-header column or the column-header row has no menu. The
            ' previous cell is selected again and its click is replayed.
            MessageBox.Show("No function in this sector. Click on item or net.", "Help", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            LadderGrid.Rows(_mouseState.OldRow).Cells(_mouseState.OldCol).Selected = True
            _mouseState.Col = _mouseState.OldCol
            _mouseState.Row = _mouseState.OldRow
            ' The click handler is called with Nothing as its event arguments, so it only gets the
            ' cell.
            dgvLdr_CellClick(LadderGrid.Rows(_mouseState.OldRow).Cells(_mouseState.OldCol), Nothing)

        Else

        End If

        With _mouseState
            'X = Celda, Y = Rung

            '---------------------------------------------------------------------------------
            'Cuando estaba en el próximo rung se quedaba marcado con recuadro y líneas
            'Al redibujar se quedan las marcas del pasado.
            'Hay que borrar las posibles marcas antiguas
            '---------------------------------------------------------------------------------

            If .Col > -1 And .Row > -1 Then
                ' InvCol and InvRow remember the last cell invalidated, so the previous cell is
                ' repainted only when it differs from that one.
                If .OldRow <> .InvRow Or .OldCol <> .InvCol Then
                    .InvCol = .OldCol
                    .InvRow = .OldRow
                    LadderGrid.InvalidateCell(_mouseState.OldCol, _mouseState.OldRow)
                End If
            End If

        End With

    End Sub

    ''' <summary>
    ''' Hides every menu item that applies to one item kind, then shows the group that fits
    ''' _cellLink.Valor. Hiding first keeps items from an earlier selection from staying visible.
    ''' Kinds with no branch show only the entries set visible outside the Select.
    ''' </summary>
    Private Sub Herramientas_para_objetos_específicos()
        mnNegarToolStrip.Visible = False
        mnContactoNAToolStripMenuItem.Visible = False
        mnContactoNCToolStripMenuItem.Visible = False
        mnFlancoSubidaToolStripMenuItem.Visible = False
        mnFlancoBajadaToolStripMenuItem.Visible = False

        mnSumaToolStripMenuItem.Visible = False
        mnRestaToolStripMenuItem.Visible = False
        mnMultiplicaciónToolStripMenuItem.Visible = False
        mnDivisiónToolStripMenuItem.Visible = False
        mnRaizCuadradaToolStripMenuItem.Visible = False

        mnMayorQueToolStripMenuItem.Visible = False
        mnMenorQueToolStripMenuItem.Visible = False
        mnMayorOIgualToolStripMenuItem.Visible = False
        mnMenorOIgualToolStripMenuItem.Visible = False
        mnIgualAToolStripMenuItem.Visible = False

        mnSalidaNAToolStripMenuItem.Visible = False
        mnSalidaNCToolStripMenuItem.Visible = False
        mnActivaSalidaToolStripMenuItem.Visible = False
        mnDesactivaSalidaToolStripMenuItem.Visible = False

        ' The type-change entry and the two add-network entries are shown for every item kind.
        mnCambioDeTipo.Visible = True

        Select Case _cellLink.Valor

            Case E_DrawAs._F_TRIG, E_DrawAs.LadderContact, E_DrawAs._LDN, E_DrawAs._R_TRIG
                mnNegarToolStrip.Visible = True
                mnContactoNAToolStripMenuItem.Visible = True
                mnContactoNCToolStripMenuItem.Visible = True
                mnFlancoSubidaToolStripMenuItem.Visible = True
                mnFlancoBajadaToolStripMenuItem.Visible = True
            Case E_DrawAs._R, E_DrawAs._S, E_DrawAs.Store, E_DrawAs._STN
                mnNegarToolStrip.Visible = True
                mnSalidaNAToolStripMenuItem.Visible = True
                mnSalidaNCToolStripMenuItem.Visible = True
                mnActivaSalidaToolStripMenuItem.Visible = True
                mnDesactivaSalidaToolStripMenuItem.Visible = True

            Case E_DrawAs._CDEC, E_DrawAs._CINC
                mnNegarToolStrip.Visible = True

            Case E_DrawAs._ADD, E_DrawAs._DIV, E_DrawAs._MUL, E_DrawAs._SUB
                mnNegarToolStrip.Visible = True
                mnSumaToolStripMenuItem.Visible = True
                mnRestaToolStripMenuItem.Visible = True
                mnMultiplicaciónToolStripMenuItem.Visible = True
                mnDivisiónToolStripMenuItem.Visible = True


            Case E_DrawAs._EQ, E_DrawAs._GE, E_DrawAs._GT, E_DrawAs._LE, E_DrawAs._LT, E_DrawAs._NE
                mnNegarToolStrip.Visible = True
                mnMayorQueToolStripMenuItem.Visible = True
                mnMenorQueToolStripMenuItem.Visible = True
                mnMayorOIgualToolStripMenuItem.Visible = True
                mnMenorOIgualToolStripMenuItem.Visible = True
                mnIgualAToolStripMenuItem.Visible = True

            Case E_DrawAs._CTD, E_DrawAs._CTU
                mnNegarToolStrip.Visible = True

        End Select

        mnAñadirRedArribaDe.Visible = True
        mnAñadirRedAbajoDe.Visible = True

    End Sub

    Public Function GetInstFromDrawAs(DrawAs As E_DrawAs) As ClassInstruccion
        Dim Inst_name As String = DrawAsName(DrawAs)
        ' Enum names carry one leading character before the instruction name, e.g. _ADD looks up
        ' ADD; DrawAsName gives the contact and the coil as _LD and _ST.
        Inst_name = Inst_name.Substring(1)
        ' A name the compiler description does not know makes the lookup throw. In that case the
        ' function returns Nothing, and callers such as MouseUp_Save can receive Nothing.
        Try
            Dim Inst_ As ClassInstruccion = _compiler.Desc.Inst(Inst_name)
            ' DrawAs is written onto the object the lookup returned before it is handed back.
            Inst_.DrawAs = DrawAs
            Return Inst_
        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Maps each E_DrawAs numeric value to the Nombre of its instruction. Members whose trimmed
    ''' name has no instruction are skipped by the empty Catch. A second member with the same
    ''' numeric value also lands there, because Dictionary.Add throws on a duplicate key.
    ''' </summary>
    Private Sub MakeDic_DrawAs_2_Inst()

        Dim NamS As String() = System.Enum.GetNames(GetType(E_DrawAs))
        Dim NumS As Integer() = System.Enum.GetValues(GetType(E_DrawAs))
        Dic_DrawAs = New Dictionary(Of Integer, String)

        For i As Integer = 0 To NamS.Length - 1
            Try
                ' The name is looked up through DrawAsName and trimmed by one character, just as
                ' GetInstFromDrawAs does. NamS serves only for the loop count.
                Dim Inst = _compiler.Desc.Inst(DrawAsName(NumS(i)).Substring(1))
                Dic_DrawAs.Add(NumS(i), Inst.Nombre)
            Catch ex As Exception
            End Try
        Next

    End Sub

#Region "Toolbar Bookmark"

    ''' <summary>
    ''' Toggles a bookmark on the current cell's row. Matching is by row alone, so a second toggle
    ''' anywhere on the same row removes it. An added bookmark stores the current column with the
    ''' row, and its row header turns bold and black. A removed one goes back to regular blue.
    ''' </summary>
    Public Sub BookmarkToogle()

        Dim pos As Integer = 0
        Dim Row As Integer = LadderGrid.CurrentCell.RowIndex

        Dim encontrado As Boolean = False
        ' pos ends at the index of the matching entry, which RemoveAt uses.
        For Each pt As Point In BookMarks
            If pt.Y = Row Then
                encontrado = True
                Exit For
            End If
            pos += 1
        Next

        If encontrado Then
            BookMarks.RemoveAt(pos)
            LadderGrid.Rows(Row).HeaderCell.Style.ForeColor = Color.Blue
            LadderGrid.Rows(Row).HeaderCell.Style.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular)
        Else
            ' New bookmarks go to the end of the list, so Next and Prev visit them in the order
            ' they were added, not in row order.
            BookMarks.Add(New Point(LadderGrid.CurrentCell.ColumnIndex, Row))
            LadderGrid.Rows(Row).HeaderCell.Style.ForeColor = Color.Black
            LadderGrid.Rows(Row).HeaderCell.Style.Font = New Font("Microsoft Sans Serif", 9.25!, FontStyle.Bold)
        End If
    End Sub

    Public Sub BookmarkDelete(Optional X As Integer = -1, Optional Y As Integer = -1)
    End Sub

    ''' <summary>
    ''' Moves to the next bookmark and wraps around. With 3 bookmarks, the index goes 2, then 3,
    ''' which resets to 0. An empty list does nothing.
    ''' </summary>
    Public Sub BookmarkNext()
        If BookMarks.Count = 0 Then Exit Sub
        _Bookmark_ix += 1
        If _Bookmark_ix >= BookMarks.Count Then _Bookmark_ix = 0
        Call BookmarkGoto(BookMarks(_Bookmark_ix))
    End Sub

    Public Sub BookmarkPrev()
        If BookMarks.Count = 0 Then Exit Sub
        _Bookmark_ix -= 1
        ' With 3 bookmarks, Prev from index 0 goes to 2. An index left past the end by bookmarks
        ' toggled off also goes to the last one.
        If _Bookmark_ix < 0 OrElse _Bookmark_ix >= BookMarks.Count Then _Bookmark_ix = BookMarks.Count - 1
        Call BookmarkGoto(BookMarks(_Bookmark_ix))
    End Sub

    ''' <summary>
    ''' Resets the header font of each bookmarked row, then empties the list. _Bookmark_ix is left
    ''' as it is, and Next and Prev bring an out-of-range index back into range before using it.
    ''' </summary>
    Public Sub BookmarkClear()
        If BookMarks.Count = 0 Then Exit Sub
        Dim Y As Integer
        For i As Integer = 0 To BookMarks.Count - 1
            Y = BookMarks(i).Y
            LadderGrid.Rows(Y).HeaderCell.Style.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular)
        Next
        BookMarks.Clear()
    End Sub

    ''' <summary>
    ''' Makes the cell at column X, row Y current in _mouseState. When the cell belongs to a network
    ''' item, navigation goes through that item's ItmCnt instead of the raw cell.
    ''' </summary>
    Public Sub BookmarkGoto(XY As Point)

        Dim X As Integer = XY.X
        Dim Y As Integer = XY.Y

        _mouseState.Col = X
        _mouseState.Row = Y

        _cellLink = LadderGrid.Rows(XY.Y).Cells(XY.X).Tag
        ' A cell of the empty rows below the networks belongs to none, and is selected itself.
        If _cellLink.NumBlk < 0 Then Select_New_Cel(X, Y) : Exit Sub
        ' Networks is indexed by the item's column and Row2 within its network, not by grid
        ' coordinates. Goto_CellXY_From_ItmCnt then finds the item by its ItmCnt in block NumBlk.
        Dim LdrObj = Networks(_cellLink.NumBlk).Item(_cellLink.Column, _cellLink.Row2)
        Call Goto_CellXY_From_ItmCnt(LdrObj.ItmCnt, _cellLink.NumBlk)

    End Sub

#End Region

End Class
