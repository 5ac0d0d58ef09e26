' Edits the ladder networks held in Networks: items are inserted to the right or left of a
' selected cell, at a network's left edge, or in a new row below. After each edit the changed copy
' is written back, and the network is redrawn or compacted with ShrinkBlk. Grid cells and network
' cells are tied by the CellLink in each cell's Tag, and the lookup helpers scan those tags to
' turn network coordinates back into a grid position. _ItmCnt is a shared counter that gives each
' new cell its ItmCnt. _mouseState and _cellLink hold the current selection, which Select_New_Cel
' updates before running the click handler.
Imports ClassInstDesc
Imports CompilaCPx

Partial Public Class LadderControl
    Inherits UserControl

    ''' <summary>
    ''' Puts ITM into the column pair right of the selected cell (CllLnk.Column, CllLnk.Row2). It
    ''' either reuses an existing HorizontalLine/Contact pair or widens the network by two columns,
    ''' then redraws; GoToNew moves the selection onto the new item afterwards.
    ''' </summary>
    Private Sub InsertRight(ByVal Blk As s_LdrNet, ByVal ITM As s_LdrObj, ByVal CllLnk As CellLink, Optional ByVal GoToNew As Boolean = False)
        Dim nx As Integer = CllLnk.Column
        Dim ny As Integer = CllLnk.Row2

        ' Fast path: when the two columns left of the selected column already hold a
        ' HorizontalLine followed by a Contact, only the HorizontalLine cell is replaced, so the
        ' width and every other row stay as they were.
        If Blk.Item(nx - 2, CllLnk.Row2).DrawAs = E_DrawAs.HorizontalLine AndAlso Blk.Item(nx - 1, CllLnk.Row2).DrawAs = E_DrawAs.Contact Then
            'inserta aquí en lugar de injertar
            '________________________Hl_Hc_________-
            '________________________ITM__________-
            Blk.Item(nx - 2, CllLnk.Row2) = ITM
            CllLnk.Valor = ITM.DrawAs
            ' The updated link, now naming column nx-2, is stored on the grid cell two columns
            ' right of _mouseState.Col, and only that one cell is redrawn.
            CllLnk.Column -= 2
            LadderGrid.Rows(_mouseState.Row).Cells(_mouseState.Col + 2).Tag = CllLnk
            Dibu(LadderGrid.Rows(_mouseState.Row).Cells(_mouseState.Col + 2))
            If GoToNew Then Select_New_Cel(_mouseState.Col + 2, _mouseState.Row)
            Exit Sub
        End If

        'injerta dos columnas
        '___________*___________________*_______________________-
        '_____HL HC___________*Hl HC_______*__________________-
        '-------------------------------------------------------------
        Blk.Ancho += 2

        Dim i As Integer, j As Integer
        For j = 0 To Blk.Alto - 1
            ' Walking from the right end down to nx, each pair i,i+1 moves to i+2,i+3, and the
            ' descending order copies a pair before it is overwritten. Example: old width 8
            ' becomes 10, nx = 4: i = 6 copies 6,7 to 8,9, then i = 4 copies 4,5 to 6,7.
            For i = Blk.Ancho - 4 To nx Step -2
                'INSERTA DOS COLUMNAS A LA DERECHA ______al reves para no sobreescribir info
                Blk.Item(i + 2, j) = Clone_LdrObj(Blk.Item(i + 0, j))
                Blk.Item(i + 3, j) = Clone_LdrObj(Blk.Item(i + 1, j))
            Next
            'libera las 2 columnas liberadas por la izquierda_________liberadas
            Blk.Item(nx, j).DrawAs = E_DrawAs._Ninguno
            Blk.Item(nx, j).Args.Clear()
            Blk.Item(nx, j).ItmCnt = -1
            Blk.Item(nx + 1, j).DrawAs = E_DrawAs._Ninguno
            Blk.Item(nx + 1, j).ItmCnt = -1

        Next
        'inserta el ITM a 2 derechas
        Blk.Item(nx, CllLnk.Row2) = ITM
        'inserta un Hc a 1 derechas________________________________insertado
        Blk.Item(nx + 1, CllLnk.Row2).DrawAs = E_DrawAs.Contact

        'Para cada uno de las 2 columnas liberadas, si a la izquierda hay algo dibujado, inserta Hl y Hc
        For j = 0 To Blk.Alto - 1
            ' Rows whose column nx-1 is empty or one of these vertical or corner shapes get
            ' nothing, so the gap stays open there; any other shape is bridged across the gap.
            Select Case Blk.Item(nx - 1, j).DrawAs
                Case E_DrawAs._Ninguno, E_DrawAs.CornerDown, E_DrawAs.TeeDown, E_DrawAs.Vertical2
                    Continue For
            End Select

            ' Only empty gap cells are filled, so the target row holding ITM is left alone. Each
            ' filler HorizontalLine takes the next _ItmCnt, while the Contact beside it keeps the
            ' -1 set by the clearing loop.
            If Blk.Item(nx, j).DrawAs = E_DrawAs._Ninguno Then
                Blk.Item(nx, j).DrawAs = E_DrawAs.HorizontalLine
                Blk.Item(nx, j).ItmCnt = _ItmCnt
                _ItmCnt += 1
                Blk.Item(nx + 1, j).DrawAs = E_DrawAs.Contact
            End If
        Next
        ' The edited Blk is stored back into Networks under its index, and the block is then
        ' redrawn by that index.
        Networks(CllLnk.NumBlk) = Blk
        DibuBlk(CllLnk.NumBlk, False, -1)
        ' ny is the original row and nx is where ITM now sits, so navigation lands on the inserted
        ' item.
        If GoToNew Then Goto_CellXY_From_BlkXY(nx, ny, CllLnk.NumBlk)
    End Sub
    ''' <summary>
    ''' Selects the first cell, in row-then-column order, whose ItmCnt equals the given value. With
    ''' NumBlk = -1 the networks are searched in index order, otherwise only that one network. If
    ''' nothing matches, the selection is left unchanged.
    ''' </summary>
    Private Sub Goto_CellXY_From_ItmCnt(ByVal ItmCnt As Integer, Optional ByVal NumBlk As Integer = -1)
        If NumBlk = -1 Then
            'buscar en todos los bloques comienza
            For i As Integer = 0 To Networks.Count - 1
                Dim B = Networks(i)
                For Y = 0 To B.Alto - 1
                    For X = 0 To B.Ancho - 1
                        If B.Item(X, Y).ItmCnt = ItmCnt Then
                            Goto_CellXY_From_BlkXY(X, Y, i)
                            Exit Sub
                        End If
                    Next
                Next
            Next
        Else
            Dim B = Networks(NumBlk)
            For Y = 0 To B.Alto - 1
                For X = 0 To B.Ancho - 1
                    If B.Item(X, Y).ItmCnt = ItmCnt Then
                        Goto_CellXY_From_BlkXY(X, Y, NumBlk)
                        Exit Sub
                    End If
                Next
            Next
        End If
    End Sub
    ''' <summary>
    ''' Maps network coordinates to a grid cell by scanning every grid cell's CellLink tag for the
    ''' same Column, Row2 and NumBlk. It returns the first match in row order, or (-1,-1), and the
    ''' cost grows with the whole grid size.
    ''' </summary>
    Public Function Get_CellXY_From_BlkXY(ByVal X As Integer, ByVal Y As Integer, ByVal nB As Integer) As Point
        Dim ix As Integer, iy As Integer
        Dim CllLnk As CellLink

        For iy = 0 To LadderGrid.RowCount - 1
            For ix = 0 To LadderGrid.ColumnCount - 1

                CllLnk = LadderGrid.Item(ix, iy).Tag

                If CllLnk.Column = X And CllLnk.Row2 = Y Then
                    If nB = CllLnk.NumBlk Then
                        Return (New Point(ix, iy))
                    End If
                End If
            Next
        Next
        Return (New Point(-1, -1))
    End Function
    ''' <summary>
    ''' Finds the top-left pixel of a cell inside the grid by adding the header sizes to the widths
    ''' of all columns left of it and the heights of all rows above it; scrolling is not taken into
    ''' account. Example: RowHeadersWidth 40 plus two 30-pixel columns before the cell gives X =
    ''' 100.
    ''' </summary>
    Public Function Get_Cell_Location_XY(ByVal C As DataGridViewCell) As Point
        Dim TotalWidth As Integer
        TotalWidth = LadderGrid.RowHeadersWidth
        Dim TotalHeight As Integer
        TotalHeight = LadderGrid.ColumnHeadersHeight

        Dim p As New Point(0, 0)

        Dim i As Integer
        Dim CeldaX As Integer
        Dim CeldaY As Integer
        CeldaX = C.ColumnIndex
        CeldaY = C.RowIndex

        For i = 0 To CeldaX - 1
            TotalWidth += LadderGrid.Columns(i).Width
        Next
        For i = 0 To CeldaY - 1
            TotalHeight += LadderGrid.Rows(i).Height
        Next
        p.X = TotalWidth
        p.Y = TotalHeight
        Return (p)
    End Function

    ''' <summary>
    ''' Same scan as Get_CellXY_From_BlkXY, but the first matching cell is also made the selected
    ''' cell through Select_New_Cel.
    ''' </summary>
    Private Function Goto_CellXY_From_BlkXY(ByVal X As Integer, ByVal Y As Integer, ByVal nB As Integer) As Point
        Dim ix As Integer, iy As Integer
        Dim CllLnk As CellLink

        For iy = 0 To LadderGrid.RowCount - 1
            For ix = 0 To LadderGrid.ColumnCount - 1

                CllLnk = LadderGrid.Item(ix, iy).Tag

                If CllLnk.Column = X And CllLnk.Row2 = Y Then
                    If nB = CllLnk.NumBlk Then
                        Select_New_Cel(ix, iy)
                        Return (New Point(ix, iy))
                    End If
                End If
            Next
        Next
    End Function
    ''' <summary>
    ''' Makes a grid cell current the way a click would. _mouseState and _cellLink are set first,
    ''' then the cell is selected and the click handler is called directly, so its logic sees the
    ''' new position.
    ''' </summary>
    Private Sub Select_New_Cel(ByVal Col As Integer, ByVal Row As Integer)
        _mouseState.Col = Col
        _mouseState.Row = Row

        _cellLink = LadderGrid.Item(Col, Row).Tag
        LadderGrid.Rows(Row).Cells(Col).Selected = True
        LadderGrid.CurrentCell = LadderGrid.Item(Col, Row)
        dgvLdr_CellClick(LadderGrid, New DataGridViewCellEventArgs(Col, Row))
    End Sub
    ''' <summary>
    ''' Rows are chosen by the CellLink in column 0, then the row is scanned for the matching
    ''' Column. The loop does not stop at a match, so the last matching row wins; if a row matches
    ''' but no column does, Y is set while X stays -1.
    ''' </summary>
    Private Function SearchCellFromBlkItm(ByVal nBlk As Integer, ByVal X As Integer, ByVal Y As Integer) As Point
        Dim CllLnk As CellLink
        Dim XY As New Point(-1, -1)
        Dim i, ii As Integer
        For i = 0 To LadderGrid.RowCount - 1
            CllLnk = LadderGrid.Rows(i).Cells(0).Tag
            If CllLnk.NumBlk = nBlk Then
                If CllLnk.Row2 = Y Then
                    XY.Y = i
                    For ii = 0 To LadderGrid.ColumnCount - 1
                        CllLnk = CType(LadderGrid.Rows(i).Cells(ii).Tag, CellLink)
                        If CllLnk.Column = X Then
                            XY.X = ii
                            Exit For
                        End If
                    Next
                End If
            End If
        Next
        Return XY
    End Function
    ''' <summary>
    ''' Single point through which the insertion routines copy a cell when shifting columns or rows,
    ''' delegating to CloneBlkItm.
    ''' </summary>
    Private Function Clone_LdrObj(ByVal LO As s_LdrObj) As s_LdrObj
        Return CloneBlkItm(LO)
    End Function
    ''' <summary>
    ''' Puts ITM into the column pair left of the selected cell. It reuses a HorizontalLine two
    ''' columns to the right if one is there, otherwise opens two columns and bridges the other
    ''' rows, and then compacts the network with ShrinkBlk.
    ''' </summary>
    Private Sub InsertLeft(ByVal Blk As s_LdrNet, ByVal ITM As s_LdrObj, ByVal CllLnk As CellLink, Optional ByVal GoToNew As Boolean = False)
        Dim nx As Integer = CllLnk.Column
        Dim ny As Integer = CllLnk.Row2
        ' Fast path: the HorizontalLine at nx+2 on the same row is replaced by ITM, and the
        ' network is not widened.
        If Blk.Item(nx + 2, CllLnk.Row2).DrawAs = E_DrawAs.HorizontalLine Then
            'inserta aquí en lugar de injertar
            'INSERTA ITM (el que sea) en la segunda posición
            '____________Hl          Hc            _
            '________________________ITM          _
            Blk.Item(nx + 2, CllLnk.Row2) = ITM
            CllLnk.Valor = ITM.DrawAs
            ' The link now names column nx+2 and is attached to the grid cell two columns left of
            ' _mouseState.Col.
            CllLnk.Column += 2
            LadderGrid.Rows(_mouseState.Row).Cells(_mouseState.Col - 2).Tag = CllLnk
            ShrinkBlk(CllLnk.NumBlk)
        Else
            'injerta dos columnas comienza===============================================================

            Blk.Ancho += 2
            ' The width is raised before this test, so a width reaching X_Bound stops the
            ' insertion with LLenoHirizontal before any cell is moved.
            If Blk.Ancho >= Blk.X_Bound Then
                RaiseEvent LLenoHirizontal()
                Exit Sub
            End If

            Dim i, j, i2, i3 As Integer
            ' i3 is the number of cells to move per row: every column from nx+1 up to the old last
            ' column, which is Ancho-3 after the increase.
            i3 = Blk.Ancho - nx - 3
            'libera 2 columnas a la derecha
            '________________________Hl___Hc*_______________
            '________________________ITM__Hc*_______________
            For j = 0 To Blk.Alto - 1
                ' For each row, i starts at the new last column and steps down before each copy,
                ' so cell i-1 moves to i+1 and is emptied. Example: old width 8, nx = 2, new width
                ' 10, i3 = 5: cells 7,6,5,4,3 move to 9,8,7,6,5, leaving columns 3 and 4 empty.
                i = Blk.Ancho - 1
                For i2 = 0 To i3 - 1
                    i -= 1
                    Blk.Item(i + 1, j) = Clone_LdrObj(Blk.Item(i - 1, j))
                    Blk.Item(i - 1, j).DrawAs = E_DrawAs._Ninguno
                    ' Args is cleared only when a list exists on that cell.
                    If Not IsNothing(Blk.Item(i - 1, j).Args) Then
                        Blk.Item(i - 1, j).Args.Clear()
                    End If
                    Blk.Item(i - 1, j).ItmCnt = -1
                Next i2
            Next

            'INSERTA ITM (el que sea) en la segunda posición
            '____________Hl________Hc______________
            '________________________ITM__________
            Blk.Item(nx + 2, CllLnk.Row2) = ITM
            'inserta un Hc a 1 derechas________________________________insertado
            Blk.Item(nx + 1, CllLnk.Row2).DrawAs = E_DrawAs.Contact
            'Para cada uno de las 2 columnas liberadas, si a la izquierda hay algo dibujado, inserta Hl y Hc
            For j = 0 To Blk.Alto - 1
                ' An empty nx+2 gets a HorizontalLine plus a Contact only when the cell at nx+3 is
                ' one of the listed shapes. A filled nx+2, which includes the ITM row, just gets a
                ' Contact at nx+1. Every filled cell takes a fresh _ItmCnt.
                With Blk.Item(nx + 2, j)
                    If Blk.Item(nx + 2, j).DrawAs = E_DrawAs._Ninguno Then
                        Select Case Blk.Item(nx + 3, j).DrawAs
                            Case E_DrawAs.Contact, E_DrawAs.TeeDown, E_DrawAs.TeeRight, E_DrawAs.TeeLeft, E_DrawAs.CornerDown, E_DrawAs.Coil
                                Blk.Item(nx + 2, j).DrawAs = E_DrawAs.HorizontalLine
                                Blk.Item(nx + 2, j).ItmCnt = _ItmCnt
                                _ItmCnt += 1
                                Blk.Item(nx + 1, j).DrawAs = E_DrawAs.Contact
                                Blk.Item(nx + 1, j).ItmCnt = _ItmCnt
                                _ItmCnt += 1
                            Case Else
                                'no inserta nada
                        End Select
                    Else
                        Blk.Item(nx + 1, j).DrawAs = E_DrawAs.Contact
                        Blk.Item(nx + 1, j).ItmCnt = _ItmCnt
                        _ItmCnt += 1
                    End If
                End With
            Next
            Networks(CllLnk.NumBlk) = Blk
            ShrinkBlk(CllLnk.NumBlk)
            ' Navigation searches by ITM.ItmCnt rather than by coordinates, so ITM needs its own
            ' counter value before this call.
            If GoToNew Then Goto_CellXY_From_ItmCnt(ITM.ItmCnt, CllLnk.NumBlk)
        End If
    End Sub

    ''' <summary>
    ''' Inserts ITM at the left edge of a network, in column 3 of row 0. Columns from 2 rightwards
    ''' shift two places, the connector shapes in columns 2 and 4 are reworked, and then the width
    ''' grows by 2 and the network is compacted.
    ''' </summary>
    Private Sub InsIzqOut(ByVal Blk As s_LdrNet, ByVal ITM As s_LdrObj, ByVal CllLnk As CellLink)
        Dim i, j As Integer
        ' Here the bound is checked against the width before it is increased.
        If Blk.Ancho >= Blk.X_Bound Then
            RaiseEvent LLenoHirizontal()
            Exit Sub
        End If

        ' Moves column i-1 to i+1 starting from the right, and every moved cell, empty or not,
        ' gets a new _ItmCnt. Example: width 6 moves 5 to 7, 4 to 6, 3 to 5 and 2 to 4; columns 3
        ' to 5 lose their shape, but column 2 keeps its content because i = 3 skips the clear.
        For i = Blk.Ancho To 3 Step -1
            For j = 0 To Blk.Alto - 1
                Blk.Item(i + 1, j) = CloneBlkItm(Blk.Item(i - 1, j))
                Blk.Item(i + 1, j).ItmCnt = _ItmCnt
                _ItmCnt += 1
                If i > 3 Then
                    Blk.Item(i - 1, j).DrawAs = E_DrawAs._Ninguno
                End If
            Next
        Next

        Dim ySoldar As Integer
        ' Column 2 is reworked only when row 0 does not hold a Contact. The downward pass stops at
        ' the first empty cell, leaving ySoldar on the row above. It rewrites Coil to TeeDown,
        ' TeeUp to Vertical2 and TeeLeft to CornerDown, and TeeLeft and the corners set ySoldar to
        ' their own row.
        If Not Blk.Item(2, 0).DrawAs = E_DrawAs.Contact Then
            ySoldar = 0
            For j = 0 To Blk.Alto - 1
                If Blk.Item(2, j).DrawAs = E_DrawAs._Ninguno Then
                    ySoldar = j - 1
                    Exit For
                End If
                Debug.Print(Blk.Item(2, j).DrawAs.ToString)
                Select Case Blk.Item(2, j).DrawAs
                    Case E_DrawAs.Coil
                        Blk.Item(2, j).DrawAs = E_DrawAs.TeeDown
                    Case E_DrawAs.TeeUp
                        Blk.Item(2, j).DrawAs = E_DrawAs.Vertical2
                    Case E_DrawAs.TeeLeft
                        Blk.Item(2, j).DrawAs = E_DrawAs.CornerDown
                        ySoldar = j
                    Case E_DrawAs.CornerDown, E_DrawAs.CornerUp
                        ySoldar = j
                    Case Else
                        Continue For
                End Select

            Next j
            ' The upward pass from ySoldar clears Vertical2 and CornerUp cells and stops at the
            ' first tee. A TeeDown becomes CornerDown and a TeeRight becomes Contact when the cell
            ' below is empty or HeaderText. If row 0 is empty, ySoldar is -1 and the pass does
            ' nothing.
            For j = ySoldar To 0 Step -1
                Debug.Print(Blk.Item(2, j).DrawAs.ToString)
                Select Case Blk.Item(2, j).DrawAs
                    Case E_DrawAs.Vertical2, E_DrawAs.CornerUp
                        'deja si hay objetos a la izquierda
                        Blk.Item(2, j).DrawAs = E_DrawAs._Ninguno
                    Case E_DrawAs.TeeDown
                        If Blk.Item(2, j + 1).DrawAs = E_DrawAs._Ninguno Or Blk.Item(2, j + 1).DrawAs = E_DrawAs.HeaderText Then
                            Blk.Item(2, j).DrawAs = E_DrawAs.CornerDown
                        End If
                        Exit For
                    Case E_DrawAs.TeeRight
                        If Blk.Item(2, j + 1).DrawAs = E_DrawAs._Ninguno Or Blk.Item(2, j + 1).DrawAs = E_DrawAs.HeaderText Then
                            Blk.Item(2, j).DrawAs = E_DrawAs.Contact
                        End If
                        Exit For
                End Select
            Next j
        End If
        'soldar colocándose en segunda posición
        If Not Blk.Item(4, 0).DrawAs = E_DrawAs.Contact Then
            ' Column 4 gets the same two passes with mirrored shapes. Going down, Coil becomes
            ' TeeUp, TeeDown becomes Vertical2 and TeeLeft becomes CornerUp. Going up, CornerUp
            ' stops the pass, Vertical2 and CornerDown are cleared, and a TeeDown becomes
            ' CornerUp.
            ySoldar = 0
            For j = 0 To Blk.Alto - 1
                Debug.Print(Blk.Item(4, j).DrawAs.ToString)
                If Blk.Item(4, j).DrawAs = E_DrawAs._Ninguno Then
                    ySoldar = j - 1
                    Exit For
                End If
                Select Case Blk.Item(4, j).DrawAs
                    Case E_DrawAs.Coil
                        Blk.Item(4, j).DrawAs = E_DrawAs.TeeUp
                    Case E_DrawAs.TeeDown
                        Blk.Item(4, j).DrawAs = E_DrawAs.Vertical2
                    Case E_DrawAs.TeeLeft
                        Blk.Item(4, j).DrawAs = E_DrawAs.CornerUp
                        ySoldar = j
                    Case E_DrawAs.CornerDown, E_DrawAs.CornerUp
                        ySoldar = j
                    Case Else
                        Continue For
                End Select
            Next j
            For j = ySoldar To 0 Step -1
                Debug.Print(Blk.Item(4, j).DrawAs.ToString)
                Select Case Blk.Item(4, j).DrawAs
                    Case E_DrawAs.CornerUp
                        Exit For
                    Case E_DrawAs.Vertical2, E_DrawAs.CornerDown
                        'deja si hay objetos a la izquiseda
                        Blk.Item(4, j).DrawAs = E_DrawAs._Ninguno
                    Case E_DrawAs.TeeDown
                        Blk.Item(4, j).DrawAs = E_DrawAs.CornerUp
                        Exit For
                    Case E_DrawAs.TeeRight
                        If Blk.Item(4, j + 1).DrawAs = E_DrawAs._Ninguno Or Blk.Item(4, j + 1).DrawAs = E_DrawAs.HeaderText Then
                            Blk.Item(4, j).DrawAs = E_DrawAs.Contact
                        End If
                        Exit For
                End Select
            Next
        End If

        ' ITM fills column 3 of row 0, between the reworked columns 2 and 4. The width grows only
        ' now, after all the shifting has used the old value.
        Blk.Item(3, 0) = ITM
        Blk.Ancho += 2
        Networks(CllLnk.NumBlk) = Blk
        ShrinkBlk(CllLnk.NumBlk)
    End Sub
    ''' <summary>
    ''' Adds a menu-chosen instruction in a row below the clicked cell. The instruction is looked
    ''' up, room is checked, and a dialog collects its arguments. ITM then goes into a row from
    ''' SearchInserY or into a gap made by moving rows down, and the whole control is redrawn.
    ''' </summary>
    Private Sub MnObjOR(ByVal Sender As ToolStripMenuItem, ByVal MTag As s_ROM_2_Menu, Optional ByVal EditMode As Boolean = False)
        Dim ITM As s_LdrObj

        Dim sDrawAs As String = DrawAsName(MTag.DrawAs)
        ' The first character of the DrawAsName result is dropped before the name is used as the
        ' key into _compiler.Desc.Inst; a failed lookup reports that key and cancels.
        sDrawAs = sDrawAs.Substring(1)
        Dim CI As ClassInstruccion
        Try
            CI = _compiler.Desc.Inst(sDrawAs)
        Catch ex As Exception
            MessageBox.Show("Error: " & sDrawAs, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        Dim py As Integer


        _CellEvt.X = _mouseState.Col
        _CellEvt.Y = _mouseState.Row

        _cellLink = LadderGrid.Item(_CellEvt.X, _CellEvt.Y).Tag

        'forma nueva 
        Dim Blk = Networks(_cellLink.NumBlk)
        py = _cellLink.Row2 + 1
        ' No array row left under the clicked row means the network is full vertically.
        If py >= Blk.Item.GetUpperBound(1) Then
            RaiseEvent LLenoVertical()
            Exit Sub
        End If

        ' A non-negative result is a usable row, a negative one encodes a row that must be opened
        ' by shifting, and -1 means no room. Opening a row also needs Alto to stay within the
        ' array.
        py = SearchInserY(Blk, _cellLink.Column, py)
        If py = -1 OrElse (py < 0 AndAlso Blk.Alto > Blk.Item.GetUpperBound(1)) Then
            RaiseEvent LLenoVertical()
            Exit Sub
        End If
        ' Only odd grid columns accept the item; a click on an even column ends here without a
        ' message and before the dialog opens.
        If (_CellEvt.X And 1) = 1 Then
        ElseIf (_CellEvt.X And 1) = 0 Then
            Exit Sub
        End If

        frmDOT = New FormDefObjTyp
        frmDOT.picObj.Image = Sender.Image
        frmDOT.lbInstName.Text = Sender.Text
        frmDOT.SetCompila(_compiler)
        frmDOT.Inst = CI
        ' Cancel disposes the dialog and leaves the network untouched.
        If frmDOT.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            frmDOT.Dispose()
            Exit Sub
        End If
        '-----------------------------
        Dim i As Integer

        _cellLink = LadderGrid.Item(_CellEvt.X, _CellEvt.Y).Tag
        ITM.DrawAs = frmDOT.DrawStyle
        ' The item's counter is taken only after the dialog has been accepted.
        ITM.ItmCnt = _ItmCnt
        _ItmCnt += 1
        ITM.Tipo = e_LdrObjTyp.Entrada
        ITM.Args = New List(Of String)
        ' The dialog returns nArg + nPreInst values, and all of them are copied into Args in
        ' order.
        For i = 0 To frmDOT.nArg - 1 + frmDOT.nPreInst
            ITM.Args.Add(frmDOT.Args(i))
        Next
        ITM.PrevArg = CI.PreLoadInst
        frmDOT.Dispose()

        'forma nueva
        py = _cellLink.Row2 + 1
        py = SearchInserY(Blk, _cellLink.Column, py)
        If py < 0 Then
            ' For a negative py the new row is -py-1. Rows from Alto down to -py move down one,
            ' from column 2 onwards. Example: Alto 4, py -2: row 3 goes to 4, 2 to 3 and 1 to 2,
            ' then row 1 becomes the gap.
            For j As Integer = Blk.Alto To 0 - py Step -1
                If j > 0 Then
                    'copia bloque hacia abajo para dejar hueco
                    For i = 2 To Blk.Item.GetUpperBound(0)
                        Blk.Item(i, j) = Clone_LdrObj(Blk.Item(i, j - 1))
                    Next
                    ' Once the last copy is done, the gap row keeps a Vertical2 with a new counter
                    ' wherever it held a corner or tee; every other cell is emptied.
                    If j = 0 - py - 0 Then
                        'lo que entraba en el hueco y se mueve de sitio lleva formatracho
                        For i = 2 To Blk.Item.GetUpperBound(0)
                            Select Case Blk.Item(i, 0 - py - 1).DrawAs
                                Case E_DrawAs.CornerDown, E_DrawAs.CornerUp, E_DrawAs.TeeRight, E_DrawAs.TeeLeft, E_DrawAs.TeeUp, E_DrawAs.TeeDown
                                    Blk.Item(i, 0 - py - 1).DrawAs = E_DrawAs.Vertical2
                                    Blk.Item(i, 0 - py - 1).ItmCnt = _ItmCnt
                                    _ItmCnt += 1
                                Case Else
                                    Blk.Item(i, 0 - py - 1).DrawAs = E_DrawAs._Ninguno
                                    Blk.Item(i, 0 - py - 1).ItmCnt = -1
                            End Select
                        Next i
                    End If
                End If
            Next j

            ' ITM takes the gap, then SoldarIzq and SoldarDer are called with the columns to its
            ' right and left.
            Blk.Item(_cellLink.Column, 0 - py - 1) = ITM
            SoldarIzq(Blk, _cellLink.Column + 1, 0 - py - 1)
            SoldarDer(Blk, _cellLink.Column - 1, 0 - py - 1)

            Blk.Alto += 1

            Networks(_cellLink.NumBlk) = Blk

        Else
            ' For an empty target cell Alto is lowered here and raised below, leaving it
            ' unchanged; an occupied cell makes Alto grow by one.
            If Blk.Item(_cellLink.Column, py).DrawAs = E_DrawAs._Ninguno Then
                Blk.Alto -= 1
            End If
            Blk.Item(_cellLink.Column, py) = ITM

            SoldarIzq(Blk, _cellLink.Column + 1, py)
            SoldarDer(Blk, _cellLink.Column - 1, py)
            Blk.Alto += 1

            ' Alto is made to cover py as well. Example: Alto 2 and an empty target at py 3 give
            ' 1, then 2, then 4.
            If Blk.Alto <= py Then Blk.Alto = py + 1

            Networks(_cellLink.NumBlk) = Blk

        End If

        ' A full redraw follows, and Modificado reports the change with the control's Name.
        DibuAll()
        RaiseEvent Modificado(Name)
    End Sub
End Class
