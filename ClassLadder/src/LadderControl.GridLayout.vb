' Builds and maintains the ladder-diagram grid: the column and row layout, the link from each cell
' to a network position, redrawing of visible cells, network height measurement, the insert
' toolbar state, and a test for whether a cell sits on a closed parallel branch. LadderGridInit
' creates the first network and the grid, then calls RetagCells, which stores a CellLink in every
' cell's Tag holding the network index, drawing kind and network coordinates. DrawLDR,
' ToolsLdrSelect and the path searches read those tags rather than Networks, so tags and the block
' list are snapshots of Networks that RetagCells and lstBlksRefresh rebuild. _cellLink is shared
' working state: it is the template while tagging and the selected or starting cell for
' ToolsLdrSelect and the OR search, so Is_OR_connected sets it before the Busca functions compare
' against it.
Imports ClassEQU
Imports ClassInstDesc
Imports CompilaCPx

Partial Public Class LadderControl
    Inherits System.Windows.Forms.UserControl

#Region "Form events"

#End Region

#Region "GridManage"

    ''' <summary>
    ''' Builds the grid from scratch: one new network, 25 alternating wire and object columns, 300
    ''' empty rows, then tags every cell and fills the block list. Networks is replaced, so any
    ''' earlier networks are dropped.
    ''' </summary>
    Private Sub LadderGridInit()

        Networks = New List(Of s_LdrNet)
        Dim kk As Integer

        ' The list is new, so the first network is named "Net_1"; the second argument is the
        ' current time as text.
        Dim Net0 As s_LdrNet = NuevoBlock("Net_" & (Networks.Count + 1).ToString, Now.ToString)
        Networks.Add(Net0)

        Dim CllWre As New DataGridViewImageColumn(False)
        Dim CllObj As New DataGridViewImageColumn(False)
        Dim CllSeg As DataGridViewImageColumn
        Dim CllEoS As DataGridViewImageColumn

        ' Add columns to DataGridView By code
        Dim TempCllLnk As New CellLink With {.NumBlk = -1, .Valor = E_DrawAs._Ninguno, .Column = -1, .Row2 = -1}
        ' The template link marks column tags as outside any network (NumBlk, Column and Row2 all
        ' -1) with a monitor that reads nothing; the layout below uses only ColWidth and
        ' ColStartX.
        TempCllLnk.Mon.DrawStyle = E_DrawAs._Ninguno
        TempCllLnk.Mon.IsGood = False
        TempCllLnk.Mon.Talla = E_Tipo_a_leer.NoLeer
        TempCllLnk.Mon.Value = 0
        ' kx accumulates the left pixel offset of each column as columns are added.
        Dim kx As Integer = 0 ' Start X
        TempCllLnk.ColStartX = 0
        TempCllLnk.ColWidth = 0
        ' Even-index columns are cloned from this read-only template; odd-index columns come from
        ' CllObj, which stays editable.
        With CllWre
            .Width = _ColWreWidth
            .ReadOnly = True
            .Resizable = DataGridViewTriState.[False]
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' The width is kept in the tag so the layout loop can sum offsets from tags alone.
            TempCllLnk.ColWidth = _ColWreWidth
            .Tag = TempCllLnk
            .HeaderText = ""
        End With
        With CllObj
            .Width = _ColObjWidth
            .ReadOnly = False
            .Resizable = DataGridViewTriState.[False]
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            TempCllLnk.ColWidth = _ColObjWidth
            .Tag = TempCllLnk
            .HeaderText = ""
        End With
        With LadderGrid
            ' kk 0 to 24 gives 25 columns: even kk clones the wire template, odd kk clones the
            ' object template and is headed kk\2+1, so kk=1 reads "1" and kk=23 reads "12".
            For kk = 0 To 24

                If (kk And 1) = 1 Then
                    CllSeg = New DataGridViewImageColumn
                    CllSeg = CllObj.Clone
                    CllSeg.HeaderText = (kk \ 2 + 1).ToString
                    .Columns.Add(CllSeg)
                Else
                    CllEoS = New DataGridViewImageColumn
                    CllEoS = CllWre.Clone
                    .Columns.Add(CllEoS)
                End If
                ' Reads the tag back, stamps its start offset and stores it again; with wire width
                ' W and object width O, columns 0 to 3 start at 0, W, W+O and 2W+O.
                TempCllLnk = .Columns(kk).Tag
                TempCllLnk.ColStartX = kx
                .Columns(kk).Tag = TempCllLnk
                kx += TempCllLnk.ColWidth
            Next
        End With
        LadderGrid.RowHeadersWidth = 65    ' 15 * 4 + 5 = 60 + 5
        ' RetagCells indexes rows by the running total of network heights, so these rows must
        ' exist before it runs.
        Dim AllRows As New List(Of DataGridViewRow)()
        For kk = 0 To 299
            AllRows.Add(New DataGridViewRow())
        Next
        LadderGrid.Rows.AddRange(AllRows.ToArray())
        RetagCells()

        lstBlksRefresh()
    End Sub
    ''' <summary>
    ''' With no networks only the given cell gets a no-network link (NumBlk and Valor -1) carrying
    ''' its own column and row; otherwise the whole grid is retagged.
    ''' </summary>
    Private Sub RetagCells(Col As Integer, Row As Integer)
        If (Networks.Count = 0) Then
            _cellLink.NumBlk = -1
            _cellLink.Valor = -1
            _cellLink.Column = Col
            _cellLink.Row2 = Row
            LadderGrid.Rows(Row).Cells(Col).Tag = _cellLink
        Else
            RetagCells()
        End If
    End Sub
    ''' <summary>
    ''' Rewrites every cell's Tag from Networks. Each network takes one header row plus Alto body
    ''' rows, stacked from row 0 down, and rows after the last network get NumBlk -1. The total of
    ''' Alto+1 over all networks must not exceed RowCount, since row indices come straight from that
    ''' running total.
    ''' </summary>
    Private Sub RetagCells()
        Dim kr As Integer                             ' kR recorre las filas del bloque
        Dim kc As Integer                             ' kC recorre las columnas
        Dim Kb As Integer
        Dim kVy As Integer = 0
        Dim kVx As Integer = 0
        Dim kx As Integer = 0                         ' kX recorre las rows  (Fila)

        ' kx is the grid row cursor and points at the current network's header row here.
        For kb = 0 To Networks.Count - 1
            _cellLink.NumBlk = kb
            With _cellLink
                .NumBlk = kb
                .Valor = E_DrawAs.HeaderText
                .Column = -1
                .Row2 = -1
            End With
            ' Header row: the first Ancho cells are tagged HeaderText and the rest _Ninguno, all
            ' with this network's index and Column and Row2 -1.
            LadderGrid.Rows(kx).Cells(0).Tag = _cellLink
            LadderGrid.Rows(kx).HeaderCell.Value = (kx + 1).ToString
            For kc = 1 To Networks(kb).Ancho - 1
                LadderGrid.Rows(kx).Cells(kc).Tag = _cellLink
            Next
            _cellLink.Valor = E_DrawAs._Ninguno
            For kc = Networks(kb).Ancho To LadderGrid.ColumnCount - 1
                LadderGrid.Rows(kx).Cells(kc).Tag = _cellLink
            Next
            For kR = 0 To Networks(kb).Alto - 1
                ' Separar fila 
                kx += 1
                For kc = 0 To LadderGrid.ColumnCount - 1
                    ' Grid columns are mirrored: grid column kc shows network column Ancho-kc-1,
                    ' so with Ancho 25 grid column 0 shows network column 24 and grid column 24
                    ' shows column 0. Columns past the network's width get _Ninguno and keep their
                    ' grid index as Column.
                    kVx = Networks(kb).Ancho - kc - 1
                    If kVx >= 0 Then
                        _cellLink.Valor = Networks(kb).Item(kVx, kR).DrawAs
                    Else
                        _cellLink.Valor = E_DrawAs._Ninguno
                        kVx = kc
                    End If
                    _cellLink.Column = kVx
                    _cellLink.Row2 = kR
                    LadderGrid.Rows(kx).Cells(kc).Tag = _cellLink
                Next
                LadderGrid.Rows(kx).HeaderCell.Value = (kx + 1).ToString
            Next
            ' Steps past the last body row so the next header follows directly; a network with
            ' Alto 3 uses rows kx to kx+3.
            kx += 1
        Next

        ' Rows after the networks are free space: NumBlk -1 and _Ninguno, with Column and Row2 set
        ' to the grid position.
        _cellLink.NumBlk = -1
        _cellLink.Valor = E_DrawAs._Ninguno
        ' An exception from clearing Areas is ignored so the free rows are still tagged.
        Try
            _cellLink.Areas.Clear()
        Catch ex As Exception
        End Try
        _cellLink.Column = -1
        _cellLink.Row2 = -1
        For kr = kx To LadderGrid.RowCount - 1
            _cellLink.Row2 = kr
            For kc = 0 To LadderGrid.ColumnCount - 1
                _cellLink.Column = kc
                LadderGrid.Rows(kr).Cells(kc).Tag = _cellLink
            Next
            ' kx and kr advance together here, so the label is the 1-based row number, as for
            ' network rows.
            LadderGrid.Rows(kx).HeaderCell.Value = (kx + 1).ToString
            kx += 1
        Next

    End Sub
    ''' <summary>
    ''' Redraws only the visible cells by calling Dibu on each. The end index is the first index
    ''' plus the displayed count, clamped to the last column or row, so one more column and row than
    ''' those fully shown are drawn when they exist; first row 10 with 20 rows shown draws rows 10
    ''' to 30.
    ''' </summary>
    Private Sub DrawLDR()
        Dim kc As Integer
        Dim kr As Integer

        Dim ini As Integer = LadderGrid.FirstDisplayedScrollingColumnIndex
        Dim fin As Integer = ini + LadderGrid.DisplayedColumnCount(False) - 0
        If fin > LadderGrid.ColumnCount - 1 Then fin = LadderGrid.ColumnCount - 1
        Dim iniR As Integer = LadderGrid.FirstDisplayedScrollingRowIndex
        Dim finR As Integer = iniR + LadderGrid.DisplayedRowCount(False)
        If finR > LadderGrid.RowCount - 1 Then finR = LadderGrid.RowCount - 1

        Dim tPoint As Point = GetNetRowColForCell(iniR)

        For kc = ini To fin
            For kr = iniR To finR
                Dibu(LadderGrid.Rows(kr).Cells(kc))
            Next
        Next
    End Sub

    ''' <summary>
    ''' Walks networks with a running total of heights: X is the network index and Y is Row minus
    ''' the total through that network, so Y is zero or negative. With heights 3 and 4, row 2 gives
    ''' (0,-1), row 3 gives (0,0) and row 5 gives (1,-2); a row past all networks, or an empty list,
    ''' gives (-1,-1).
    ''' </summary>
    Private Function GetNetRowColForCell(ByVal Row As Integer) As Point
        Dim ret As Point
        Dim kk As Integer
        Dim kNet As Integer = 0
        Dim AltoBlk As Integer = 0

        ret = New Point
        ret.X = -1
        For kk = 0 To Networks.Count - 1
            If Row > Networks(kNet).Alto + AltoBlk Then
                AltoBlk += Networks(kNet).Alto
                kNet += 1
            Else
                ret.Y = Row - (Networks(kNet).Alto + AltoBlk)
                ret.X = kNet
                Return ret
            End If
        Next
        ret.Y = -1
        Return ret

    End Function
    ''' <summary>
    ''' Rebuilds the list in Networks order, so a list index equals its network index.
    ''' </summary>
    Private Sub lstBlksRefresh()
        Dim kk As Integer

        BlockList.Items.Clear()
        For kk = 0 To Networks.Count - 1
            BlockList.Items.Add(Networks(kk).Nombre)
        Next
    End Sub

    ''' <summary>
    ''' Same result as MeasureHeightBlk.
    ''' </summary>
    Private Function MedirAltoBloque(ByVal nBlk As Integer) As Integer
        Return MeasureHeightBlk(nBlk)
    End Function
    ''' <summary>
    ''' For each column 0 through Ancho, finds the last row whose item is not _Ninguno, then returns
    ''' the largest of those plus one. A network with no items gives 1; items at rows 0 and 2 of one
    ''' column give 3. An index outside Networks gives -1.
    ''' </summary>
    Private Function MeasureHeightBlk(ByVal nBlk As Integer) As Integer
        Dim kkAlto As Integer = 0
        Dim kkAltoT As Integer
        Dim kkY As Integer = 0

        If nBlk < 0 Then Return -1
        If nBlk >= Networks.Count Then Return -1
        With Networks(nBlk)
            For kkA As Integer = 0 To .Ancho
                kkAltoT = 0
                For kkY = 0 To .Alto - 1
                    If (.Item(kkA, kkY).DrawAs) <> E_DrawAs._Ninguno Then
                        kkAltoT = kkY
                    End If
                Next
                If kkAltoT > kkAlto Then
                    kkAlto = kkAltoT
                End If
            Next
        End With

        Return kkAlto + 1
    End Function
    ''' <summary>
    ''' All insert commands start disabled, and a mouse position off the grid leaves them so. For
    ''' any grid cell cmdNewNet is enabled, and the above and below network commands only when the
    ''' cell belongs to a network.
    ''' </summary>
    Private Sub ToolsLdrSelect()
        cmdInsCoil.Enabled = False
        cmdInsLeft.Enabled = False
        cmdInsRight.Enabled = False
        cmdInsParallel.Enabled = False
        cmdInsBlk.Enabled = False
        mnInsBloque.Enabled = False
        cmdInsDelete.Enabled = False
        cmdInsInfo.Enabled = False
        cmdInsModificar.Enabled = False
        cmdInsParallelTo.Enabled = False
        cmdInsBranch.Enabled = False
        If (_mouseState.Col < 0) Or (_mouseState.Row < 0) Then Exit Sub
        _cellLink = LadderGrid.Rows(_mouseState.Row).Cells(_mouseState.Col).Tag
        cmdNewNet.Enabled = True
        cmdInsNetAbove.Enabled = _cellLink.NumBlk >= 0
        cmdInsNetBelow.Enabled = _cellLink.NumBlk >= 0
        If (_cellLink.NumBlk < 0) Or (_cellLink.NumBlk >= Networks.Count) Then Exit Sub
        ' Even network columns stop here. -1 is odd in two's complement, so header cells (Column
        ' -1) reach the next test, where delete is offered only on HeaderText cells.
        If (_cellLink.Column And 1) = 0 Then Exit Sub
        If _cellLink.Column < 0 Then
            cmdInsDelete.Enabled = _cellLink.Valor = E_DrawAs.HeaderText
            Exit Sub
        End If
        If Networks.Count = 0 Then
            cmdInsBlk.Enabled = True
            mnInsBloque.Enabled = True
            Exit Sub
        End If

        Dim Net As s_LdrNet = Networks(_cellLink.NumBlk)
        Dim Obj As s_LdrObj = Net.Item(_cellLink.Column, _cellLink.Row2)
        Dim Ins As ClassInstDesc.ClassInstruccion

        Try
            Dim InsStr As String
            ' The instruction is looked up by the drawing kind's name minus its first character;
            ' if the lookup throws, only horizontal lines get insert-right, block and coil before
            ' returning.
            InsStr = DrawAsName(_cellLink.Valor)
            InsStr = InsStr.Substring(1)
            Ins = _compiler.Desc.Inst.Item(InsStr)
        Catch ex As Exception
            If _cellLink.Valor = E_DrawAs.HorizontalLine Then
                cmdInsRight.Enabled = True
                cmdInsBlk.Enabled = True
                mnInsBloque.Enabled = True
                cmdInsCoil.Enabled = True
            End If
            Exit Sub
        End Try
        ' Bobina
        cmdInsCoil.Enabled = (Ins.FLAGS And ClassSubInstruccion.E_FLAGS.Is_LDR_Out) = ClassSubInstruccion.E_FLAGS.Is_LDR_Out
        ' Parallel insertion needs an OR-able instruction that is not an output, judged by the
        ' coil flag just computed; insert-left also reads that flag before coil is forced on
        ' below.
        cmdInsParallel.Enabled = Ins.OR_able And (Not cmdInsCoil.Enabled)
        cmdInsParallelTo.Enabled = cmdInsParallel.Enabled
        ' Insert-right needs a network column above 1 and an instruction flagged as input.
        cmdInsRight.Enabled = _cellLink.Column > 1
        cmdInsRight.Enabled = cmdInsRight.Enabled And ((Ins.FLAGS And ClassSubInstruccion.E_FLAGS.Is_LDR_In) <> 0)
        cmdInsLeft.Enabled = cmdInsCoil.Enabled Or cmdInsRight.Enabled
        cmdInsCoil.Enabled = True
        ' Other options
        cmdInsDelete.Enabled = _cellLink.Valor <> E_DrawAs.HorizontalLine And _cellLink.Valor <> 0
        ' Block insertion follows insert-right when it was not already enabled.
        If ((Not cmdInsBlk.Enabled) And cmdInsRight.Enabled) Then
            cmdInsBlk.Enabled = True
            mnInsBloque.Enabled = True
        End If
        ' Modify and info, like delete above, apply only when the cell is neither a horizontal
        ' line nor Valor 0.
        cmdInsModificar.Enabled = _cellLink.Valor <> E_DrawAs.HorizontalLine And _cellLink.Valor <> 0
        cmdInsInfo.Enabled = cmdInsModificar.Enabled
        cmdInsBranch.Enabled = cmdInsRight.Enabled

    End Sub
    ''' <summary>
    ''' True when the mouse cell connects both to the left and to the right. _cellLink is set from
    ''' the mouse cell here because the path searches compare against it.
    ''' </summary>
    Private Function Is_OR_connected() As Boolean
        _CellEvt.X = _mouseState.Col
        _CellEvt.Y = _mouseState.Row

        Dim Lft As Boolean
        Dim Rgh As Boolean
        Dim CXY As CellLink
        _cellLink = LadderGrid(_CellEvt.X, _CellEvt.Y).Tag
        Lft = False
        ' Scans left toward column 1 through contacts and lines: a tee down, tee left, corner down
        ' or coil ends it as connected, a tee right starts a path search, anything else ends it
        ' unconnected. At column 1 the loop is empty and Lft stays False.
        For kx As Integer = _CellEvt.X - 1 To 1 Step -1
            CXY = LadderGrid(kx, _CellEvt.Y).Tag
            Select Case CXY.Valor
                Case E_DrawAs.TeeDown, E_DrawAs.TeeLeft, E_DrawAs.CornerDown, E_DrawAs.Coil
                    Lft = True
                    Exit For
                Case E_DrawAs.Contact, E_DrawAs.HorizontalLine
                Case E_DrawAs.TeeRight
                    Lft = BuscaCaminoCruceIzq(_CellEvt.X, _CellEvt.Y, _CellEvt.X, _CellEvt.Y, New List(Of CellLink))
                    Exit For
                Case Else
                    Exit For
            End Select
        Next

        ' Buscar por la derecha
        Rgh = False
        ' Scans right up to Ancho-3 with the matching set of shapes; an empty range leaves Rgh
        ' False. It indexes Networks by _cellLink.NumBlk, so the cell must belong to a network.
        For kx As Integer = _CellEvt.X + 1 To Networks(_cellLink.NumBlk).Ancho - 3
            CXY = LadderGrid(kx, _CellEvt.Y).Tag
            Select Case CXY.Valor
                Case E_DrawAs.Contact, E_DrawAs.HorizontalLine
                Case E_DrawAs.TeeLeft, E_DrawAs.TeeUp, E_DrawAs.CornerUp, E_DrawAs.Coil
                    Rgh = True
                    Exit For
                Case E_DrawAs.TeeRight
                    Rgh = BuscaCaminoCruceDer(_CellEvt.X, _CellEvt.Y, _CellEvt.X, _CellEvt.Y, New List(Of CellLink))
                    Exit For
                Case Else
                    Exit For
            End Select
        Next
        Return Lft And Rgh
    End Function
    ''' <summary>
    ''' Recursive walk through connecting shapes from the mouse cell, where current and previous
    ''' coordinates start equal. Xo,Yo is the cell just left and gives the arrival direction;
    ''' vertical moves only go down. Returns True on reaching, after the first cell, any cell with
    ''' the same network column and network as _cellLink, and False once the walk leaves the columns
    ''' or passes the last row. Cells collects copies of visited links.
    ''' </summary>
    Private Function BuscaCaminoCruceIzq(ByVal Xi As Integer, ByVal Yi As Integer,
                                         ByVal Xo As Integer, ByVal Yo As Integer, ByRef Cells As List(Of CellLink)) As Boolean
        Dim CXY As CellLink
        Dim ret As Boolean = False

        ' Only the bottom row bound is checked, since this walk never moves up.
        If Xi < 0 Or Xi >= LadderGrid.ColumnCount Or Yi >= LadderGrid.RowCount Then Return False
        CXY = LadderGrid(Xi, Yi).Tag
        ' The first cell is the start itself, so a match counts only once Cells is non-empty.
        If Cells.Count > 0 Then
            If CXY.Column = _cellLink.Column Then
                If CXY.NumBlk = _cellLink.NumBlk Then Return True
            End If
        End If
        Cells.Add(CopyCellLink(CXY))

        Select Case CXY.Valor
            Case E_DrawAs.Coil
                If Yi = Yo Then
                    ret = BuscaCaminoCruceIzq(Xi, Yi + 1, Xi, Yi, Cells)
                Else
                    ret = BuscaCaminoCruceIzq(Xi + 1, Yi, Xi, Yi, Cells)
                End If
            Case E_DrawAs.CornerDown
                ret = BuscaCaminoCruceIzq(Xi + 1, Yi, Xi, Yi, Cells)
            Case E_DrawAs.Contact, E_DrawAs.HorizontalLine
                ' Contacts and lines pass straight through: arriving from the right (Xo > Xi)
                ' keeps going left, otherwise right.
                If Xo > Xi Then
                    ret = BuscaCaminoCruceIzq(Xi - 1, Yi, Xi, Yi, Cells)
                Else
                    ret = BuscaCaminoCruceIzq(Xi + 1, Yi, Xi, Yi, Cells)
                End If
            ' A tee right turns down when reached from the right and continues right otherwise.
            Case E_DrawAs.TeeRight
                If Xi < Xo Then
                    ret = BuscaCaminoCruceIzq(Xi, Yi + 1, Xi, Yi, Cells)
                Else
                    ret = BuscaCaminoCruceIzq(Xi + 1, Yi, Xi, Yi, Cells)
                End If
            Case E_DrawAs.TeeDown
                If Yi = Yo Then
                    ret = BuscaCaminoCruceIzq(Xi, Yi + 1, Xi, Yi, Cells)
                Else
                    ret = BuscaCaminoCruceIzq(Xi + 1, Yi, Xi, Yi, Cells)
                End If
            ' On its own row a tee left keeps the horizontal direction; reached from above it
            ' exits right.
            Case E_DrawAs.TeeLeft
                If Yi = Yo Then
                    If Xi > Xo Then
                        ret = BuscaCaminoCruceIzq(Xi + 1, Yi, Xi, Yi, Cells)
                    Else
                        ret = BuscaCaminoCruceIzq(Xi - 1, Yi, Xi, Yi, Cells)
                    End If
                Else
                    ret = BuscaCaminoCruceIzq(Xi + 1, Yi, Xi, Yi, Cells)
                End If
            Case E_DrawAs.TeeUp
                ret = BuscaCaminoCruceIzq(Xi, Yi + 1, Xi, Yi, Cells)
            Case E_DrawAs.Vertical2
                ret = BuscaCaminoCruceIzq(Xi, Yi + 1, Xi, Yi, Cells)
            ' Other shapes: the first cell steps left, later cells keep moving horizontally, and a
            ' cell reached from above (Xi = Xo) goes left.
            Case Else
                If Cells.Count = 1 Then
                    ret = BuscaCaminoCruceIzq(Xi - 1, Yi, Xi, Yi, Cells)
                Else
                    If Xi > Xo Then
                        ret = BuscaCaminoCruceIzq(Xi + 1, Yi, Xi, Yi, Cells)
                    Else
                        ret = BuscaCaminoCruceIzq(Xi - 1, Yi, Xi, Yi, Cells)
                    End If
                End If
        End Select
        Return ret
    End Function
    ''' <summary>
    ''' Same walk with other turn rules: grid bounds are detected by catching the indexer's
    ''' exception, _Ninguno ends the path with False, and a corner up can move the walk upward.
    ''' </summary>
    Private Function BuscaCaminoCruceDer(ByVal Xi As Integer, ByVal Yi As Integer,
                                         ByVal Xo As Integer, ByVal Yo As Integer, ByRef Cells As List(Of CellLink)) As Boolean
        Dim CXY As CellLink
        Dim ret As Boolean = False

        Try
            CXY = LadderGrid(Xi, Yi).Tag
        Catch ex As Exception
            Return False
        End Try
        If Cells.Count > 0 Then
            If CXY.Column = _cellLink.Column Then
                If CXY.NumBlk = _cellLink.NumBlk Then Return True
            End If
        End If
        Cells.Add(CopyCellLink(CXY))
        Select Case CXY.Valor
            ' A coil reached along its row turns down; reached from above it exits left.
            Case E_DrawAs.Coil
                If Yi = Yo Then
                    ret = BuscaCaminoCruceDer(Xi, Yi + 1, Xi, Yi, Cells)
                Else
                    ret = BuscaCaminoCruceDer(Xi - 1, Yi, Xi, Yi, Cells)
                End If
            Case E_DrawAs.CornerDown
                ret = BuscaCaminoCruceDer(Xi + 1, Yi, Xi, Yi, Cells)
            ' A corner up reached from the left turns up; otherwise the walk goes left.
            Case E_DrawAs.CornerUp
                If Xi > Xo Then
                    ret = BuscaCaminoCruceDer(Xi, Yi - 1, Xi, Yi, Cells)
                Else
                    ret = BuscaCaminoCruceDer(Xi - 1, Yi, Xi, Yi, Cells)
                End If
            Case E_DrawAs.Contact, E_DrawAs.HorizontalLine
                If Xo > Xi Then
                    ret = BuscaCaminoCruceDer(Xi - 1, Yi, Xi, Yi, Cells)
                Else
                    ret = BuscaCaminoCruceDer(Xi + 1, Yi, Xi, Yi, Cells)
                End If
            ' Tee right: reached from the right, go left; reached from below (Yi < Yo), go right;
            ' reached from the left or from above, go down.
            Case E_DrawAs.TeeRight
                If Xi < Xo Then
                    ret = BuscaCaminoCruceDer(Xi - 1, Yi, Xi, Yi, Cells)
                Else
                    If Yi < Yo Then
                        ret = BuscaCaminoCruceDer(Xi + 1, Yi, Xi, Yi, Cells)
                    Else
                        ret = BuscaCaminoCruceDer(Xi, Yi + 1, Xi, Yi, Cells)
                    End If
                End If
            Case E_DrawAs.TeeDown
                ret = BuscaCaminoCruceDer(Xi, Yi + 1, Xi, Yi, Cells)
            Case E_DrawAs.TeeLeft
                If Yi = Yo Then
                    If Xi > Xo Then
                        ret = BuscaCaminoCruceDer(Xi + 1, Yi, Xi, Yi, Cells)
                    Else
                        ret = BuscaCaminoCruceDer(Xi - 1, Yi, Xi, Yi, Cells)
                    End If
                Else
                    ret = BuscaCaminoCruceDer(Xi - 1, Yi, Xi, Yi, Cells)
                End If
            ' A tee up reached from above exits left; otherwise the walk goes down.
            Case E_DrawAs.TeeUp
                If Yi > Yo Then
                    ret = BuscaCaminoCruceDer(Xi - 1, Yi, Xi, Yi, Cells)
                Else
                    ret = BuscaCaminoCruceDer(Xi, Yi + 1, Xi, Yi, Cells)
                End If
            Case E_DrawAs.Vertical2
                ret = BuscaCaminoCruceDer(Xi, Yi + 1, Xi, Yi, Cells)
            Case E_DrawAs._Ninguno
                Return False
            ' As in the left search, except the first cell steps right.
            Case Else
                If Cells.Count = 1 Then
                    ret = BuscaCaminoCruceDer(Xi + 1, Yi, Xi, Yi, Cells)
                Else
                    If Xi > Xo Then
                        ret = BuscaCaminoCruceDer(Xi + 1, Yi, Xi, Yi, Cells)
                    Else
                        ret = BuscaCaminoCruceDer(Xi - 1, Yi, Xi, Yi, Cells)
                    End If
                End If
        End Select
        Return ret
    End Function
#End Region

End Class
