' Draws the ladder diagram into the LadderGrid DataGridView and edits an element when the user
' picks one. Each grid cell's Tag holds a CellLink that records which network (NumBlk), block
' column and row the cell shows, and what kind of element it is. DibuAll and DibuBlk lay out those
' tags row by row and call Dibu for each cell. Dibu fills the shared Param and _cellBitmap, and
' DrawAs picks the Draw_ routine from _currentDrawKind. ModificarItem reads the tag under the
' mouse and opens either the network name dialog or the instruction editor.
Imports ClassInstDesc

Partial Public Class LadderControl
    Inherits UserControl



#Region "Funciones y Eventos Publicos para manejar el Ladder"



#Region "Funciones Privadas para Modificar Items"

    ''' <summary>
    ''' Edits the element under the mouse. Wire and coil cells return at once. Empty or header cells
    ''' on a header row edit the network's name and description. Any other cell must name an
    ''' instruction known to the compiler description before MnObjOut or EditCreateObjLdr is called
    ''' with CambiarTipo.
    ''' </summary>
    Private Sub ModificarItem(ByVal CambiarTipo As Boolean)

        ' _CellEvt keeps the grid position so the redraw further down can find the same cell.
        _CellEvt.X = _mouseState.Col
        _CellEvt.Y = _mouseState.Row

        _cellLink = LadderGrid.Item(_CellEvt.X, _CellEvt.Y).Tag

        ' These kinds are plain wiring or contact and coil shapes that have no editable
        ' instruction here, so nothing happens.
        If _cellLink.Valor = E_DrawAs.HorizontalLine Or _cellLink.Valor = E_DrawAs.Contact Or
            _cellLink.Valor = E_DrawAs.Contact Or
            _cellLink.Valor = E_DrawAs.TeeRight Or
            _cellLink.Valor = E_DrawAs.TeeLeft Or
            _cellLink.Valor = E_DrawAs.TeeUp Or
            _cellLink.Valor = E_DrawAs.TeeDown Or
            _cellLink.Valor = E_DrawAs.Vertical2 Or
            _cellLink.Valor = E_DrawAs.Coil Or
            _cellLink.Valor = E_DrawAs.CornerUp Or
            _cellLink.Valor = E_DrawAs.CornerDown Then
            Exit Sub

        End If

        If _cellLink.Valor = E_DrawAs._Ninguno Or
            _cellLink.Valor = E_DrawAs.HeaderText Then
            Dim ClLk As CellLink = LadderGrid.Item(0, _CellEvt.Y).Tag

            ' Taken together the two tests exit whenever column 0 of the row is not tagged
            ' HeaderText, so only a click on a network's header row goes on.
            If ClLk.Valor = E_DrawAs._Ninguno Or
                ClLk.Valor <> E_DrawAs.HeaderText Then
                Exit Sub

            End If

            ' Column 0 of a header row carries the network number in its tag, so the link is read
            ' again from there.
            _CellEvt.X = 0

            _cellLink = LadderGrid.Item(_CellEvt.X, _CellEvt.Y).Tag

            Dim I As New FormNuevoBloque
            ' B is read out and then stored back through Networks(...) = B, so the edited name and
            ' description only take effect after that assignment.
            Dim B As s_LdrNet = Networks(_cellLink.NumBlk)

            I.txtNombre.Text = B.Nombre
            I.txtDescripción.Text = B.Desc

            If I.ShowDialog = DialogResult.Cancel Then
                I.Dispose()
                Exit Sub

            End If


            ' The undo snapshot is taken after the Cancel check, so a cancelled dialog leaves no
            ' undo entry, and before the change, so undo restores the old text.
            SetUndoItm(_cellLink.NumBlk)

            B.Nombre = I.txtNombre.Text
            B.Desc = I.txtDescripción.Text

            Networks(_cellLink.NumBlk) = B

            I.Dispose()
            ' Dibu sees a header row and redraws its column 1 as the header text.
            Dibu(LadderGrid(_CellEvt.X, _CellEvt.Y))
            RaiseEvent Modificado(Me.Name)

            Exit Sub

        End If

        ' The first character of the name from DrawAsName is dropped, and the rest is the key into
        ' the instruction table.
        Dim S As String = DrawAsName(_cellLink.Valor)
        Dim IN_Name As String = S.Substring(1)

        S = IN_Name

        Dim INST As ClassInstruccion
        Dim Tepr As Boolean

        Try

            ' Any failure in the lookup, such as a missing key, shows the name in a message box
            ' and returns before an editor opens.
            INST = _compiler.Desc.Inst.Item(S)
            Tepr = INST.OR_able

        Catch ex As Exception

            MessageBox.Show("Error: " + S + vbCrLf + ex.Message, _
                            "Error", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)

            Exit Sub

        End Try


        Dim Ct As s_ROM_2_Menu

        ' An element in block column 1 is always handled by MnObjOut with HndArgs 0, whatever its
        ' kind.
        If _cellLink.Column = 1 Then
            Ct.DrawAs = _cellLink.Valor
            Ct.HndArgs = 0

            MnObjOut(CambiarTipo, Ct, True)

            Exit Sub

        End If

        Ct.DrawAs = _cellLink.Valor

        Ct.HndArgs = 0

        With _cellLink

            ' Call and jump kinds also go to MnObjOut. Every other instruction kind goes to
            ' EditCreateObjLdr.
            If .Valor = E_DrawAs._CAL Or
                .Valor = E_DrawAs._CALC Or
                .Valor = E_DrawAs._CALNC Or
                .Valor = E_DrawAs._JMP Or
                .Valor = E_DrawAs._JMPC Or
                .Valor = E_DrawAs._JMPNC Then

                MnObjOut(CambiarTipo, Ct, True)

            Else

                EditCreateObjLdr(CambiarTipo, Ct, True)

            End If

        End With

    End Sub

#End Region


#End Region

#Region "Funciones para Dibujar en el Ladder"


#Region "2 ++ Funciones de Manejo de Indices y Coordenadas para refrescar. Uso Privado"


    ''' <summary>
    ''' Rewrites the tags of one network's header row and its Alto element rows, and redraws them.
    ''' By default the header row comes from BlockToGridCoordinates. Yf, when 0 or more, gives it
    ''' directly. FullRow extends the clearing of unused cells to the last grid column.
    ''' </summary>
    Private Sub DibuBlk(ByVal nB As Integer, ByVal FullRow As Boolean, Optional ByVal Yf As Integer = -1)

        Dim I, J, K As Integer

        Dim C As DataGridViewCell
        Dim P As Point

        Dim NCU As Integer = 0
        Dim ClnSt As CellLink

        ' Only P.Y is used. Block column Ancho - 1 is grid column 0 under the reversed column
        ' mapping below, and row 0 is the first element row, so the header sits one row above it.
        P = BlockToGridCoordinates(Networks(nB).Ancho - 1, 0, nB)

        ' When FullRow is False the loop still reaches column Ancho, one past the network. With
        ' Ancho = 5, columns 0 to 4 are mapped and column 5 is cleared.
        If FullRow Then
            K = LadderGrid.ColumnCount - 1
        Else
            K = Networks(nB).Ancho
        End If

        If Yf >= 0 Then
            NCU = Yf
        Else
            NCU = P.Y - 1
        End If

        ' Keeps the header row index in range when the first element row is grid row 0.
        If NCU < 0 Then NCU = 0

        ClnSt.NumBlk = nB
        ClnSt.Valor = E_DrawAs.HeaderText
        ClnSt.Column = -1
        ClnSt.Row2 = -1

        ' Every cell of the header row gets the same HeaderText link, each with its own width
        ' stored in ColWidth.
        For Each C In LadderGrid.Rows(NCU).Cells

            ClnSt.ColWidth = C.Size.Width
            C.Tag = ClnSt

        Next

        Dibu(LadderGrid.Rows(NCU).Cells(1))

        NCU += 1

        For I = 0 To Networks(nB).Alto - 1

            For J = 0 To K

                C = LadderGrid.Rows(NCU).Cells(J)

                ' Cells to the right of the network are tagged _Ninguno and emptied, so they keep
                ' no stale bitmap from a wider layout.
                If J >= Networks(nB).Ancho Then

                    ClnSt.Valor = E_DrawAs._Ninguno
                    ClnSt.Column = -1
                    ClnSt.Row2 = -1

                    C.Tag = ClnSt
                    C.Value = Nothing

                Else

                    ' Grid columns map to block columns in reverse. With Ancho = 4, grid column 0
                    ' shows block column 3 and grid column 3 shows block column 0.
                    ClnSt.Column = Networks(nB).Ancho - J - 1
                    ClnSt.Row2 = I
                    ClnSt.Valor = Networks(nB).Item(ClnSt.Column, ClnSt.Row2).DrawAs

                    C.Tag = ClnSt

                    Dibu(C)

                End If

            Next

            NCU += 1

        Next

    End Sub

    ''' <summary>
    ''' Rebuilds the whole grid from Networks. For each network it writes one header row, then Alto
    ''' element rows, and adds grid rows when there are too few. Painting of the grid is suspended
    ''' for the whole pass.
    ''' </summary>
    Private Sub DibuAll()
        Dim I, J As Integer
        Dim NCU As Integer = 0
        Dim C As DataGridViewCell
        Dim ClnSt As CellLink

        Cursor = Cursors.WaitCursor

        ' WM_SETREDRAW with 0 stops the grid from repainting after each cell change during the
        ' rebuild.
        SendMessage(CInt(LadderGrid.Handle), WM_SETREDRAW, 0, 0)

        For L As Integer = 0 To Networks.Count - 1

            ClnSt.NumBlk = L
            ClnSt.Valor = E_DrawAs.HeaderText
            ClnSt.Column = -1
            ClnSt.Row2 = -1

            If LadderGrid.RowCount <= NCU Then
                LadderGrid.Rows.Add()
            End If

            ' Dibu sets a header row to 30 when it draws it, so this 50 only stays if Dibu returns
            ' early because _locked is set.
            LadderGrid.Rows(NCU).Height = 50

            For Each C In LadderGrid.Rows(NCU).Cells

                C.Tag = ClnSt
                C.Value = Nothing

            Next

            Dibu(LadderGrid.Rows(NCU).Cells(1))

            NCU += 1

            With Networks(L)

                For I = 0 To .Alto - 1

                    If LadderGrid.RowCount <= NCU Then
                        LadderGrid.Rows.Add()
                    End If

                    LadderGrid.Rows(NCU).Height = _RowHeight

                    ' Unlike DibuBlk, every grid column is visited, so columns beyond Ancho are
                    ' always cleared.
                    For J = 0 To LadderGrid.ColumnCount - 1

                        C = LadderGrid.Rows(NCU).Cells(J)

                        If J >= .Ancho Then

                            ClnSt.NumBlk = L
                            ClnSt.Valor = E_DrawAs._Ninguno
                            ClnSt.Column = -1
                            ClnSt.Row2 = -1

                            C.Tag = ClnSt
                            C.Value = Nothing

                        Else

                            ClnSt.NumBlk = L
                            ClnSt.Column = .Ancho - J - 1
                            ClnSt.Row2 = I

                            ClnSt.Valor = .Item(ClnSt.Column, ClnSt.Row2).DrawAs

                            C.Tag = ClnSt

                            Dibu(C)

                        End If

                    Next

                    NCU += 1

                Next

            End With

        Next

        ' Only the first row after the last network is cleared and tagged NumBlk -1. If no such
        ' row exists, the index error is caught and ignored.
        Try

            ClnSt.NumBlk = -1
            ClnSt.Valor = E_DrawAs._Ninguno
            ClnSt.Column = -1
            ClnSt.Row2 = -1

            For Each C In LadderGrid.Rows(NCU).Cells

                C.Value = Nothing
                C.Tag = ClnSt

            Next

        Catch ex As Exception

        End Try


        ' The -1 re-enables painting. Invalidate is still needed because turning redraw back on
        ' does not repaint by itself.
        SendMessage(CInt(LadderGrid.Handle), WM_SETREDRAW, -1, 0)
        LadderGrid.Invalidate()

        Cursor = Cursors.Default

    End Sub


#End Region

#Region "1 ++ Funciones de Dibujo de Objetos. Uso Privado"


    ''' <summary>
    ''' Renders one cell. It reads the cell's CellLink, fills Param with screen position, size,
    ''' arguments and monitor values, and creates a fresh bitmap and Graphics for DrawAs to paint
    ''' into. The bitmap then becomes the cell's Value. Header rows go through a separate shorter
    ''' path.
    ''' </summary>
    Private Sub Dibu(ByVal Cell As DataGridViewCell)

        If _locked Then
            Exit Sub

        End If

        Dim Objt As s_LdrObj
        Dim ColLnk As CellLink
        Dim Dx As Integer

        Try

            ' If a tag is missing or not a CellLink the cast fails, and RetagCells is called.
            ' _cellLink then keeps whatever it held before.
            ColLnk = LadderGrid.Columns(Cell.ColumnIndex).Tag
            Me._cellLink = Cell.Tag

        Catch ex As Exception

            RetagCells()

        End Try

        Dim blk As Integer = _cellLink.NumBlk

        ' A negative network number marks rows beyond the last network, which are only emptied.
        If blk < 0 Then
            Cell.Value = Nothing
            _locked = False

            Exit Sub

        End If

        ' Any cell on a header row is redirected to column 1, so the header is always drawn in
        ' that one cell.
        If (LadderGrid.Rows(Cell.RowIndex).Cells(0).Tag.Valor = E_DrawAs.HeaderText) And
            (Cell.ColumnIndex >= 0) Then

            Cell = LadderGrid.Rows(Cell.RowIndex).Cells(1)
            _currentDrawKind = E_DrawAs.HeaderText

            With Param

                .Cell = Cell

            End With

            LadderGrid.Rows(Cell.RowIndex).Height = 30

            DrawAs()
            _locked = False

            Exit Sub

        End If

        ' Dx ends up as the start X of the first visible column, with -1 (no column shown) treated
        ' as column 0.
        Dx = LadderGrid.FirstDisplayedScrollingColumnIndex

        If Dx < 0 Then
            Dx = 0

        End If

        Dx = LadderGrid.Columns(Dx).Tag.ColStartX

        ' X is this column's start, plus the row-header width, less the hidden part of the first
        ' visible column and that first column's start. With starts 300 and 200, row headers 40
        ' and 15 hidden, X = 300 + 40 - 15 - 200 = 125.
        Param.CellLocationX = ColLnk.ColStartX +
            LadderGrid.RowHeadersWidth -
            LadderGrid.FirstDisplayedScrollingColumnHiddenWidth - Dx

        ' Y counts rows above this one from the first visible row, times this cell's height, less
        ' the column header height. With height 40, row 12, first visible row 10 and headers 20, Y
        ' = 80 - 20 = 60.
        Param.CellLocationY = (Cell.Size.Height * (Cell.RowIndex - LadderGrid.FirstDisplayedScrollingRowIndex)) -
            LadderGrid.ColumnHeadersHeight
        Param.CellWidth = ColLnk.ColWidth
        Param.CellHeight = Cell.Size.Height

        Param.Cell = Cell

        ' A new bitmap is made for every cell. The previous Graphics in Param is disposed before
        ' being replaced, so only one stays open.
        _cellBitmap = New Bitmap(Cell.Size.Width, Cell.Size.Height)
        If Param.Grf IsNot Nothing Then Param.Grf.Dispose()
        Param.Grf = Graphics.FromImage(_cellBitmap)
        Param.Grf.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit

        ' Objt is filled only for cells mapped to a block position. Other cells draw from its
        ' default contents.
        If _cellLink.Column >= 0 And _cellLink.Row2 >= 0 Then
            Objt = Networks(_cellLink.NumBlk).Item(_cellLink.Column, _cellLink.Row2)

        End If

        With Objt

            ' Odd grid columns are the ones whose instruction arguments are counted. An ArgToDraw
            ' of -1 means draw all CantArgs arguments. Otherwise ArgToDraw is used, and PrevArg
            ' takes the instruction's PreLoadInst.
            Dim Interno As Boolean = ((Cell.ColumnIndex And 1) <> 0)

            If Interno Then

                Dim INST As ClassInstruccion

                Try
                    INST = _compiler.Desc.Inst.Item(DrawAsName(_cellLink.Valor).Substring(1))

                    If .ArgToDraw = -1 Then
                        Param.InstArgsCnt = INST.CantArgs

                    Else
                        Param.InstArgsCnt = .ArgToDraw
                        .PrevArg = INST.PreLoadInst
                    End If

                Catch ex As Exception
                    ' When the kind has no entry in the instruction table, or the lookup fails,
                    ' the argument count is 0.
                    Param.InstArgsCnt = 0

                End Try

            End If

            ' For a Valor of 0 or more, the kind and arguments come from the stored object. For a
            ' negative Valor, the link's own kind is drawn.
            If _cellLink.Valor >= 0 Then
                _currentDrawKind = .DrawAs
                Param.Args = .Args
            Else
                _currentDrawKind = _cellLink.Valor

            End If

            Param.Text = .Text
            Param.P.Color = _ColorWire
            Param.P.Width = 1

            ' MonOn needs both monitoring and a good reading. MonVal and Msg are still copied
            ' whenever monitoring is on.
            Param.MonOn = _MonitorOn And _cellLink.Mon.IsGood

            If _MonitorOn Then

                Param.MonVal = _cellLink.Mon.Value
                Param.Msg = _cellLink.Mon.Msg

            End If

        End With

        ' Element rows are reset to _RowHeight, which undoes the 30 a header row may have been
        ' given.
        LadderGrid.Rows(Param.Cell.RowIndex).Height = _RowHeight

        DrawAs()

        LadderGrid.Rows(Param.Cell.RowIndex).Cells(Param.Cell.ColumnIndex).Value = _cellBitmap
        _locked = False

    End Sub

#End Region

#Region " Funcion parser para dibuja cada instruccion "


    ''' <summary>
    ''' Calls the Draw_ routine matching _currentDrawKind with the shared Param. Dibu must fill
    ''' Param and _cellLink first. _ANDC, _ORC, _RST, _SET_80 and any kind not listed draw nothing,
    ''' so the cell keeps a blank bitmap.
    ''' </summary>
    Private Sub DrawAs()

        Select Case _currentDrawKind

            Case E_DrawAs._ABS
                Draw_ABS(Param)

            Case E_DrawAs._ADD
                Draw_ADD(Param)

            Case E_DrawAs._AND : Draw_AND(Param)
            Case E_DrawAs._ANDN : Draw_ANDN(Param)
            Case E_DrawAs._ANDP : Draw_ANDP(Param)
            Case E_DrawAs._ANDT : Draw_ANDT(Param)
            Case E_DrawAs._BLKMOVE : Draw_BLKMOVE(Param)
            Case E_DrawAs._CAL : Draw_CAL(Param)
            Case E_DrawAs._CALC : Draw_CALC(Param)
            Case E_DrawAs._CALNC : Draw_CALNC(Param)
            Case E_DrawAs._CDEC : Draw_CDEC(Param)
            Case E_DrawAs._CINC : Draw_CINC(Param)
            Case E_DrawAs._CLPOS : Draw_CLPOS(Param)
            Case E_DrawAs._CMOV : Draw_CMOV(Param)
            Case E_DrawAs._CTD : Draw_CTD(Param)
            Case E_DrawAs._CTU : Draw_CTU(Param)
            Case E_DrawAs._DATA_LOG : Draw_DataLog(Param)
            Case E_DrawAs._DATA_LOG_READ : Draw_DataLogRead(Param)
            Case E_DrawAs._DATA_LOG_RST : Draw_DataLogReset(Param)
            Case E_DrawAs._DATE_TO_DI : Draw_DATE_TO_DI(Param)
            Case E_DrawAs._DEC : Draw_DEC(Param)
            Case E_DrawAs._DIV : Draw_DIV(Param)
            Case E_DrawAs._DI_TO_DATE : Draw_DI_TO_DATE(Param)
            Case E_DrawAs._DI_TO_R : Draw_DI_TO_R(Param)
            Case E_DrawAs._DI_TO_TIME : Draw_DI_TO_TIME(Param)
            Case E_DrawAs._TIME_TO_DI : Draw_TIME_TO_DI(Param)
            Case E_DrawAs._END : Draw_END(Param)
            Case E_DrawAs._EQ : Draw_EQ(Param)
            Case E_DrawAs._FAVG : Draw_FAVG(Param)
            Case E_DrawAs._FIFO : Draw_FIFO(Param)
            Case E_DrawAs._FILL : Draw_FILL(Param)
            Case E_DrawAs._F_TRIG : Draw_F_TRIG(Param)
            Case E_DrawAs._GE : Draw_GE(Param)
            Case E_DrawAs._GT : Draw_GT(Param)
            Case E_DrawAs._IFEQ : Draw_IFEQ(Param)
            Case E_DrawAs._IFGE : Draw_IFGE(Param)
            Case E_DrawAs._IFGT : Draw_IFGT(Param)
            Case E_DrawAs._IFLE : Draw_IFLE(Param)
            Case E_DrawAs._IFLT : Draw_IFLT(Param)
            Case E_DrawAs._IFNE : Draw_IFNE(Param)
            Case E_DrawAs._INC : Draw_INC(Param)
            Case E_DrawAs._INKEY : Draw_INKEY(Param)
            Case E_DrawAs._JMP : Draw_JMP(Param)
            Case E_DrawAs._JMPC : Draw_JMPC(Param)
            Case E_DrawAs._JMPNC : Draw_JMPNC(Param)
            ' Two pairs differ in name from their routines: LadderContact is drawn by Draw_LD and
            ' Store by Draw_ST.
            Case E_DrawAs.LadderContact : Draw_LD(Param)
            Case E_DrawAs._LDI : Draw_LDI(Param)
            Case E_DrawAs._LDC : Draw_LDC(Param)
            Case E_DrawAs._LDN : Draw_LDN(Param)
            Case E_DrawAs._LDT : Draw_LDT(Param)
            Case E_DrawAs._LDX : Draw_LDX(Param)
            Case E_DrawAs._LDX32 : Draw_LDX32(Param)
            Case E_DrawAs._LDXR : Draw_LDXR(Param)
            Case E_DrawAs._LE : Draw_LE(Param)
            Case E_DrawAs._LIMIT : Draw_LIMIT(Param)
            Case E_DrawAs._LIN : Draw_LIN(Param)
            Case E_DrawAs._LT : Draw_LT(Param)
            Case E_DrawAs._MAX : Draw_MAX(Param)
            Case E_DrawAs._MIN : Draw_MIN(Param)
            Case E_DrawAs._MOD : Draw_MOD(Param)
            Case E_DrawAs._MOVE : Draw_MOVE(Param)
            Case E_DrawAs._MUL : Draw_MUL(Param)
            Case E_DrawAs._MUXMOVE : Draw_MUXMOVE(Param)
            Case E_DrawAs._NAND : Draw_NAND(Param)
            Case E_DrawAs._NE : Draw_NE(Param)
            Case E_DrawAs._NOP : Draw_NOP(Param)
            Case E_DrawAs._NOR : Draw_NOR(Param)
            Case E_DrawAs._NOT : Draw_NOT(Param)
            Case E_DrawAs._OPENCOM : Draw_OPENCOM(Param)
            Case E_DrawAs._OR : Draw_OR(Param)
            Case E_DrawAs._ORN : Draw_ORN(Param)
            Case E_DrawAs._ORP : Draw_ORP(Param)
            Case E_DrawAs._ORT : Draw_ORT(Param)
            Case E_DrawAs._OSCV : Draw_OSCV(Param)
            Case E_DrawAs._PID : Draw_PID(Param)
            Case E_DrawAs._PLS : Draw_PLS(Param)
            Case E_DrawAs._PLSY : Draw_PLSY(Param)
            Case E_DrawAs._POP : Draw_POP(Param)
            Case E_DrawAs._PRINT : Draw_PRINT(Param)
            Case E_DrawAs._PRINTD : Draw_PRINTD(Param)

            Case E_DrawAs._PSTOP
                Draw_PSTOP(Param)

            Case E_DrawAs._R : Draw_R(Param)
            Case E_DrawAs._RESI : Draw_RESI(Param)
            Case E_DrawAs._DISI : Draw_DISI(Param)
            Case E_DrawAs._ENI : Draw_ENI(Param)
            Case E_DrawAs._READ3X : Draw_READ3X(Param)
            Case E_DrawAs._READ4X : Draw_READ4X(Param)
            Case E_DrawAs._RD3X : Draw_RD3X(Param)
            Case E_DrawAs._RD4X : Draw_RD4X(Param)
            Case E_DrawAs._READ_RTC : Draw_READ_RTC(Param)
            Case E_DrawAs._RET : Draw_RET(Param)
            Case E_DrawAs._RETC : Draw_RETC(Param)
            Case E_DrawAs._RETNC : Draw_RETNC(Param)
            Case E_DrawAs._R_TO_DI : Draw_R_TO_DI(Param)
            Case E_DrawAs._R_TRIG : Draw_R_TRIG(Param)
            Case E_DrawAs._RTL : Draw_RTL(Param)
            Case E_DrawAs._RTR : Draw_RTR(Param)
            Case E_DrawAs._RTLA : Draw_RTLA(Param)
            Case E_DrawAs._RTRA : Draw_RTRA(Param)
            Case E_DrawAs._S : Draw_S(Param)
            Case E_DrawAs._SCALE : Draw_SCALE(Param)
            Case E_DrawAs._SET : Draw_SET(Param)
            Case E_DrawAs._SET_RTC : Draw_SET_RTC(Param)
            Case E_DrawAs._SHL : Draw_SHL(Param)
            Case E_DrawAs._SHR : Draw_SHR(Param)
            Case E_DrawAs._SPLS : Draw_SPLS(Param)
            Case E_DrawAs._SQRT : Draw_SQRT(Param)
            Case E_DrawAs.Store : Draw_ST(Param)
            Case E_DrawAs._STI : Draw_STI(Param)
            Case E_DrawAs._STDVT : Draw_STDVT(Param)
            Case E_DrawAs._STN : Draw_STN(Param)
            Case E_DrawAs._STX : Draw_STX(Param)
            Case E_DrawAs._STX32 : Draw_STX32(Param)
            Case E_DrawAs._STXR : Draw_STXR(Param)
            Case E_DrawAs._SUB : Draw_SUB(Param)
            Case E_DrawAs._TACCU : Draw_TACCU(Param)
            Case E_DrawAs._TARAR : Draw_TARAR(Param)
            Case E_DrawAs._TOF : Draw_TOF(Param)
            Case E_DrawAs._TON : Draw_TON(Param)
            Case E_DrawAs._TP : Draw_TP(Param)
            Case E_DrawAs._TP_C : Draw_TP_C(Param)
            Case E_DrawAs._TPD : Draw_TPD(Param)

            Case E_DrawAs._WR4X
                Draw_WR4X(Param)

            Case E_DrawAs._WRITE4X
                Draw_WRITE4X(Param)

            Case E_DrawAs._XOR : Draw_XOR(Param)
            Case E_DrawAs._XORN : Draw_XORN(Param)
            Case E_DrawAs._MIN_TO_SEC : Draw_MIN_TO_SEC(Param)
            Case E_DrawAs._SEC_TO_MIN : Draw_SEC_TO_MIN(Param)

            Case E_DrawAs._XMT : Draw_XMT(Param)
            Case E_DrawAs._EXEPROC : Draw_EXEPROC(Param)
            Case E_DrawAs.Contact : Draw_Hc(Param)
            Case E_DrawAs.HorizontalLine : Draw_Hl(Param)
            Case E_DrawAs.Vertical2 : Draw_V(Param)
            Case E_DrawAs.TeeRight : Draw_T0(Param)
            Case E_DrawAs.TeeUp : Draw_T90(Param)
            Case E_DrawAs.TeeLeft : Draw_T180(Param)
            Case E_DrawAs.TeeDown : Draw_T270(Param)
            Case E_DrawAs.CornerDown : Draw_L0(Param)
            Case E_DrawAs.CornerUp : Draw_L90(Param)
            Case E_DrawAs.Coil : Draw_C(Param)
            Case E_DrawAs._ANDC
            Case E_DrawAs._Ninguno : Draw_Ninguno(Param)
            Case E_DrawAs._ORC
            Case E_DrawAs._RST
            Case E_DrawAs._SET_80
            ' The header routine also receives the network selected by _cellLink.NumBlk, so
            ' _cellLink must still point at the header's link.
            Case E_DrawAs.HeaderText : Draw_HeaderText(Param, Networks(_cellLink.NumBlk))
            Case Else
        End Select

    End Sub

#End Region


#End Region

End Class
