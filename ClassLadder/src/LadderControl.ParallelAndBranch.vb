' Edits a ladder network from the control's toolbar and menu: one handler inserts a default
' contact in parallel under the selected element, one inserts a full branch row, and one arms a
' two-step node selection for a parallel link. The two editing handlers share a flow: map the
' mouse cell to a CellLink through the grid Tag, check its network index, raise LLenoVertical when
' no row is left, take an undo snapshot with SetUndoItm, edit the network read from Networks into
' a local variable, store it back, redraw with DibuBlk and raise Modificado. Every new object is
' stamped from the shared _ItmCnt counter, which advances after each use.
Partial Public Class LadderControl
    Inherits UserControl


#Region "ctrl LadderVB CIRCULAR"

    'Esta función usada en eventos del CONTACTO
    Private Sub mnContactoParalelo_Click(sender As Object, e As EventArgs) Handles cmdInsParallel.Click, mnContactoParalelo.Click
        ' Both the toolbar button and the menu item route here, so the second guard also drops the
        ' menu path while the button is disabled.
        If _ReadOnlyView Then Exit Sub 'No editar
        If cmdInsParallel.Enabled = False Then Exit Sub

        Dim Tag As String
        Dim j As Integer
        Dim k As Integer
        Dim SrcY As Integer
        Dim kk As Integer

        'Objeto contacto NA por defecto
        Dim LdrObj As s_LdrObj    'Estructura vacía
        Dim kTyp As E_DrawAs = E_DrawAs.LadderContact   'Creará objetos tipo Contacto por defecto
        Tag = DrawAsName(kTyp)
        Tag = Tag.Substring(1)

        'No puede ser cualquier elemento el que acepte una acción de insertar contacto PARALELO, en este if se filtra.
        _CellEvt.X = _mouseState.Col
        _CellEvt.Y = _mouseState.Row
        ' The grid cell's Tag carries the CellLink that maps the clicked grid cell back to a
        ' network index (NumBlk), a block column (Column) and a block row (Row2).
        _cellLink = CType(LadderGrid(_CellEvt.X, _CellEvt.Y).Tag, CellLink)

        ' An index outside Networks, for example NumBlk = -1, means the cell belongs to no network
        ' and nothing is edited.
        If _cellLink.NumBlk < 0 Or _cellLink.NumBlk >= Networks.Count Then
            Exit Sub
        End If

        '*-----Número de bloque al que se va a apuntar con el puntero del mouse-----
        Dim Ldr As s_LdrNet
        Ldr = Networks(_cellLink.NumBlk)


        ' The candidate row is the one directly under the clicked element; with Row2 = 4 the
        ' search starts at row 5.
        SrcY = _cellLink.Row2 + 1

        ' Item is indexed (column, row), so GetUpperBound(1) is the last allocated row; a start
        ' row at or past it leaves no room and LLenoVertical tells the host the network is full
        ' vertically.
        If SrcY >= Ldr.Item.GetUpperBound(1) Then 'Se cubre caso especial al haber alcanzado el máximo de filas
            RaiseEvent LLenoVertical()
            Exit Sub
        End If

        'Se buscan caminos disponibles, solo por lógica de línea vertical.
        SrcY = SearchInserY(Ldr, _cellLink.Column, SrcY)

        ' SearchInserY returns -1 when no row from SrcY down can take the element along the
        ' column's vertical path; that is reported as full too.
        If SrcY = -1 Then
            RaiseEvent LLenoVertical()
            Exit Sub
        End If

        'Si se ha pasado la parte anterior las variables (x, y) son un espacio donde se introducirá 
        ' la instrucción


        If (_CellEvt.X And &H1) = 0 Then
            'Con este InsElement NO se introduce nada
        Else
            ' Only odd grid columns reach this branch; the even branch above does nothing. The
            ' undo snapshot is taken before any change so the whole insertion can be reverted as
            ' one step.
            SetUndoItm(_cellLink.NumBlk)
            ' The CellLink is read from the grid Tag again so the values used below come from the
            ' current cell.
            _cellLink = CType(LadderGrid(_CellEvt.X, _CellEvt.Y).Tag, CellLink)

            'Poner debajo de la Bobina
            LdrObj.DrawAs = kTyp
            ' The contact takes the current _ItmCnt and the counter advances, so each object
            ' created in this method gets a distinct number; it starts with one argument, "???".
            LdrObj.ItmCnt = _ItmCnt
            _ItmCnt += 1
            LdrObj.Tipo = e_LdrObjTyp.Entrada
            LdrObj.Args = New List(Of String)
            LdrObj.Args.Add("???")
            LdrObj.PrevArg = 0

            ' SrcY is set back to the row under the clicked element for the placement below; kk
            ' starts there and grows by one for each occupied row underneath.
            SrcY = _cellLink.Row2 + 1
            kk = SrcY

            'Espacio vacio entre Izq. el objeto y el margen derecho
            For k = _cellLink.Row2 + 1 To Ldr.Alto - 1
                ' A row counts as occupied if any cell from column 3 to the right edge is
                ' non-empty; Exit For ends the column scan at the first hit so each row adds at
                ' most 1. Example: Row2 = 0 with rows 1 and 2 occupied gives kk = 1 + 2 = 3.
                For j = 3 To Ldr.Ancho - 1
                    If Ldr.Item(j, k).DrawAs = E_DrawAs._Ninguno Then Continue For
                    kk += 1
                    Exit For
                Next
            Next

            ' A one-row network has no row under the element, so it grows to two rows and the
            ' contact goes straight into row 1 of the clicked column.
            If Ldr.Alto = 1 Then
                Ldr.Alto += 1
                Ldr.Item(_cellLink.Column, 1) = LdrObj
                Ldr.Item(_cellLink.Column, SrcY).ItmCnt = _ItmCnt
                _ItmCnt += 1

                Dim X As Integer : Dim Y As Integer

                X = _cellLink.Column
                Y = SrcY

                ' The neighbour columns on each side of the new element, Column + 1 and Column -
                ' 1, are passed to SoldarIzq and SoldarDer on row 1.
                SoldarIzq(Ldr, _cellLink.Column + 1, 1)
                SoldarDer(Ldr, _cellLink.Column - 1, 1)

                ' The edited network is stored back under its index before DibuBlk redraws that
                ' block.
                Networks(_cellLink.NumBlk) = Ldr

                If Ldr.Item(Ldr.Ancho - 2, SrcY).DrawAs = E_DrawAs._Ninguno Then
                    Ldr.Item(Ldr.Ancho - 1, SrcY).DrawAs = E_DrawAs.Vertical2
                End If

                ' A grid row is inserted under the clicked grid row to match the network's new
                ' row, and the new grid cell's Tag receives the CellLink with Row2 advanced by one
                ' so it points at the new block row.
                LadderGrid.Rows.Insert(_CellEvt.Y + 1, 1)
                _cellLink.Valor = LdrObj.DrawAs
                _cellLink.Row2 += 1
                LadderGrid(_CellEvt.X, _CellEvt.Y + 1).Tag = _cellLink
                DibuBlk(_cellLink.NumBlk, False, -1)
                RaiseEvent Modificado(Me.Name)
                _cellLink = CType(LadderGrid(_CellEvt.X, _CellEvt.Y + 1).Tag, CellLink)

                ' After the redraw the CellLink is read back from the new grid cell and the cursor
                ' moves to the new element's block position.
                Goto_CellXY_From_BlkXY(_cellLink.Column, _cellLink.Row2, _cellLink.NumBlk)

            Else        'SI hay elementos
                'Revisar que no esté ocupado el hueco vertical
                If Ldr.Item(_cellLink.Column, SrcY).DrawAs = E_DrawAs._Ninguno And SrcY < Ldr.Alto Then
                    Ldr.Item(_cellLink.Column, SrcY) = LdrObj
                    Ldr.Item(_cellLink.Column, SrcY).ItmCnt = _ItmCnt
                    _ItmCnt += 1

                    SoldarIzq(Ldr, _cellLink.Column + 1, SrcY)
                    SoldarDer(Ldr, _cellLink.Column - 1, SrcY)

                    Networks(_cellLink.NumBlk) = Ldr


                    _cellLink.Valor = LdrObj.DrawAs
                    _cellLink.Row2 += 1
                    LadderGrid(_CellEvt.X, _CellEvt.Y + 1).Tag = _cellLink
                    DibuBlk(_cellLink.NumBlk, False, -1)
                    RaiseEvent Modificado(Me.Name)
                    _cellLink = CType(LadderGrid(_CellEvt.X, _CellEvt.Y + 1).Tag, CellLink)
                    Goto_CellXY_From_BlkXY(_cellLink.Column, _cellLink.Row2, _cellLink.NumBlk)

                Else    'Hueco vertical ocupado
                    ' When the slot is taken, rows from SrcY down are shifted by one; kk >= Alto
                    ' means every row under the element is occupied, so the network and the grid
                    ' first grow by one row. Example: Alto = 3, Row2 = 0, rows 1 and 2 occupied
                    ' gives kk = 3 and Alto becomes 4.
                    If kk >= Ldr.Alto Then
                        Ldr.Alto += 1
                        LadderGrid.Rows.Insert(_CellEvt.Y + 1, 1)
                    End If

                    'Copiar una fila hacia abajo, de Src hacia Dest:
                    For k = Ldr.Alto - 1 To SrcY + 1 Step -1
                        For j = 3 To Ldr.Ancho - 1
                            Ldr.Item(j, k) = Clone_LdrObj(Ldr.Item(j, k - 1))
                        Next
                    Next


                    'Copiar Derecha
                    Ldr.Item(Ldr.Ancho - 1, SrcY).DrawAs = E_DrawAs.Vertical2
                    Ldr.Item(Ldr.Ancho - 1, SrcY).ItmCnt = _ItmCnt
                    _ItmCnt += 1
                    For j = 3 To Ldr.Ancho - 2
                        Ldr.Item(j, SrcY).DrawAs = E_DrawAs._Ninguno
                        'Revisar objetos abajo
                        Select Case Ldr.Item(j, SrcY + 1).DrawAs
                            Case E_DrawAs.Coil, E_DrawAs.Vertical2    'Objeto de enlace Vertical-Derecha
                                Ldr.Item(j, SrcY).DrawAs = E_DrawAs.Vertical2
                                Ldr.Item(j, SrcY).ItmCnt = _ItmCnt
                                _ItmCnt += 1

                            Case E_DrawAs.TeeLeft, E_DrawAs.TeeDown, E_DrawAs.TeeUp
                                Ldr.Item(j, SrcY).DrawAs = E_DrawAs.Vertical2
                                Ldr.Item(j, SrcY).ItmCnt = _ItmCnt
                                _ItmCnt += 1

                            Case E_DrawAs.CornerDown, E_DrawAs.CornerUp    'Objeto que comienza el segmento paralelo
                                Ldr.Item(j, SrcY).DrawAs = E_DrawAs.Vertical2
                                Ldr.Item(j, SrcY).ItmCnt = _ItmCnt
                                _ItmCnt += 1

                        End Select
                    Next


                    ' The new contact then replaces the cleared cell in the clicked column of row
                    ' SrcY and is passed to SoldarIzq and SoldarDer like in the other paths.
                    Ldr.Item(_cellLink.Column, SrcY) = LdrObj
                    Ldr.Item(_cellLink.Column, SrcY).ItmCnt = _ItmCnt
                    _ItmCnt += 1

                    SoldarIzq(Ldr, _cellLink.Column + 1, SrcY)
                    SoldarDer(Ldr, _cellLink.Column - 1, SrcY)

                    ' Column 2 holds the left-side connectors; this pass recomputes each row's
                    ' connector from whether column 3 on that row has a nonzero DrawAs, which the
                    ' If converts to Boolean. Debug.Print only writes to the debug output.
                    For k = 0 To Ldr.Alto - 1

                        Debug.Print(Ldr.Item(3, k).DrawAs.ToString)

                        If Ldr.Item(3, k).DrawAs Then

                            Debug.Print(Ldr.Item(2, k).DrawAs.ToString)

                            ' For an occupied row CornerDown becomes TeeLeft, TeeDown becomes
                            ' Coil, and an empty cell becomes CornerUp, after which the cell one
                            ' row up is adjusted to join it.
                            Select Case Ldr.Item(2, k).DrawAs
                                Case E_DrawAs.CornerDown
                                    Ldr.Item(2, k).DrawAs = E_DrawAs.TeeLeft

                                Case E_DrawAs.TeeDown
                                    Ldr.Item(2, k).DrawAs = E_DrawAs.Coil

                                Case E_DrawAs._Ninguno
                                    Ldr.Item(2, k).DrawAs = E_DrawAs.CornerUp
                                    If k > 0 Then
                                    ' Row k - 1 is changed by its current kind: CornerDown to
                                    ' TeeDown, CornerUp to TeeUp or Vertical2 depending on whether
                                    ' its column 3 is occupied, TeeLeft to Coil when occupied,
                                    ' Contact to TeeRight; TeeUp stays. The k > 0 test keeps row 0
                                    ' from reading row -1.
                                    Select Case Ldr.Item(2, k - 1).DrawAs
                                        Case E_DrawAs.CornerDown
                                            Ldr.Item(2, k - 1).DrawAs = E_DrawAs.TeeDown

                                        Case E_DrawAs.CornerUp
                                            If Ldr.Item(3, k - 1).DrawAs Then
                                                Ldr.Item(2, k - 1).DrawAs = E_DrawAs.TeeUp
                                            Else
                                                Ldr.Item(2, k - 1).DrawAs = E_DrawAs.Vertical2
                                            End If
                                        Case E_DrawAs.TeeLeft
                                            If Ldr.Item(3, k - 1).DrawAs Then
                                                Ldr.Item(2, k - 1).DrawAs = E_DrawAs.Coil
                                            End If

                                        Case E_DrawAs.Contact
                                            Ldr.Item(2, k - 1).DrawAs = E_DrawAs.TeeRight

                                        Case E_DrawAs.TeeUp


                                    End Select
                                    End If

                            End Select

                        Else
                            ' For a row whose column 3 is empty the connector is reduced: TeeUp to
                            ' Vertical2, Coil to TeeDown, TeeLeft to CornerDown.
                            Debug.Print(Ldr.Item(2, k).DrawAs.ToString)
                            Select Case Ldr.Item(2, k).DrawAs
                                Case E_DrawAs.TeeUp
                                    Ldr.Item(2, k).DrawAs = E_DrawAs.Vertical2

                                Case E_DrawAs.Coil
                                    Ldr.Item(2, k).DrawAs = E_DrawAs.TeeDown

                                Case E_DrawAs.TeeLeft
                                    Ldr.Item(2, k).DrawAs = E_DrawAs.CornerDown

                            End Select

                        End If
                    Next



                    Networks(_cellLink.NumBlk) = Ldr

                    ' In this path the CellLink is read from the clicked cell before Row2 is
                    ' advanced, and Modificado is raised after the cursor move.
                    _cellLink = CType(LadderGrid(_CellEvt.X, _CellEvt.Y).Tag, CellLink)


                    _cellLink.Valor = LdrObj.DrawAs
                    _cellLink.Row2 += 1
                    LadderGrid(_CellEvt.X, _CellEvt.Y + 1).Tag = _cellLink
                    DibuBlk(_cellLink.NumBlk, False, -1)
                    _cellLink = CType(LadderGrid(_CellEvt.X, _CellEvt.Y + 1).Tag, CellLink)
                    Goto_CellXY_From_BlkXY(_cellLink.Column, _cellLink.Row2, _cellLink.NumBlk)

                    RaiseEvent Modificado(Me.Name)
                End If
            End If
        End If

    End Sub


    ''' <summary>
    ''' Inserts a whole new row across the network and then rewires the left connector column and
    ''' the right-edge column from the bottom up in four passes.
    ''' </summary>
    Private Sub cmdInsBranch_Click(sender As Object, e As EventArgs) Handles cmdInsBranch.Click, mnInsertarRama.Click
        If _ReadOnlyView Then Exit Sub 'No editar

        'Encuentro al punto x, y donde se hace el mouse CLICK dentro del grid
        Dim j As Integer
        Dim k As Integer
        Dim jj As Integer
        Dim kk As Integer


        'Objeto contacto NA por defecto
        Dim kTyp As E_DrawAs = E_DrawAs.LadderContact   'Creará objetos tipo Contacto por defecto

        '************ Se introduce el contacto, que es un Hc normal ****************
        ' Hl y Hc son los objetos pre-compilable. Hc es el que se dibuja propiamente
        ' Hl es el inicio de Hc que permite borrar filas o columnas con la lógica NO CONTABLE

        _CellEvt.X = _mouseState.Col
        _CellEvt.Y = _mouseState.Row

        ' Only clicks on odd grid columns proceed; even columns do nothing.
        If (_CellEvt.X And &H1) = 1 Then
            _cellLink = CType(LadderGrid(_CellEvt.X, _CellEvt.Y).Tag, CellLink)
            If _cellLink.NumBlk < 0 Or _cellLink.NumBlk >= Networks.Count Then
                Exit Sub
            End If
            Dim Ldr As s_LdrNet
            Ldr = Networks(_cellLink.NumBlk)

            '*-----Búsqueda de y---Número de bloque al que se va a apuntar con el puntero del mouse-----*
            '                                           y -> searchY
            'Busca el punto de arriba hacia abajo, según el mouse se ha posicionado o contacto o ramificacioin
            Dim SrcY As Integer         'Cuando se inserta una ramificación, esta variable será la componente Y del destino. (Ylbk)


            ' Alto at Y_Bound means no row can be added; otherwise SearchYWithoutDown picks a
            ' target row from Row2, and a result at or past Y_Bound is reported the same way.
            If Ldr.Alto >= Ldr.Y_Bound Then
                RaiseEvent LLenoVertical()
                Exit Sub
            Else
                SrcY = SearchYWithoutDown(Ldr, _cellLink.Row2)

                If SrcY >= Ldr.Y_Bound Then
                    RaiseEvent LLenoVertical()
                    Exit Sub
                End If

                'Si se ha pasado la parte anterior las variables (x, y) son un espacio donde se introducirá 
                ' la instrucción
                SetUndoItm(_cellLink.NumBlk)

                'The same function calls insert a parallel contact from a Branch.      [2012-06-07]
                'This new section is to resolve, with new algorithm.                   [2012-06-07]

                Dim Y_UpperFreeSpace As Integer

                'Identify the degree of saturation of the Rows
                If SrcY < Ldr.Alto - 1 Then  'Src is not the latest row.

                    ' When the target is above the last row, the branch goes into the first row
                    ' after the occupied ones. Example: Alto = 4 with rows 0 to 2 occupied gives
                    ' FilasLlenas = 3 and SrcY = 3; with all 4 occupied the network grows to 5
                    ' rows and SrcY = 4.
                    Dim FilasLlenas As Integer
                    FilasLlenas = 0 'Filas
                    For k = 0 To Ldr.Alto - 1
                        For j = 3 To Ldr.Ancho - 1
                            If Ldr.Item(j, k).DrawAs = E_DrawAs._Ninguno Then Continue For
                            FilasLlenas += 1
                            Exit For 'Saltar a la siguiente fila
                        Next
                    Next

                    If FilasLlenas >= Ldr.Alto Then
                        Ldr.Alto += 1
                        SrcY = Ldr.Alto - 1

                        ' BlockToGridCoordinates gives the grid row of block row 0, so adding Alto
                        ' - 1 puts the new grid row at the block's last row. Example: block top at
                        ' grid row 10 and new Alto 5 insert at grid row 14.
                        Y_UpperFreeSpace = BlockToGridCoordinates(Ldr.Ancho - 1, 0, _cellLink.NumBlk).Y
                        LadderGrid.Rows.Insert(Y_UpperFreeSpace + Ldr.Alto - 1, 1)
                    Else
                        SrcY = FilasLlenas
                    End If

                Else    'SrcY = Ldr.Alto - 1
                    ' SrcY += 0 leaves SrcY unchanged; a grid row is added only when SrcY equals
                    ' Alto, one past the last row, and Alto then grows to cover it.
                    SrcY += 0

                    If SrcY = Ldr.Alto Then
                        Y_UpperFreeSpace = BlockToGridCoordinates(Ldr.Ancho - 1, 0, _cellLink.NumBlk).Y
                        LadderGrid.Rows.Insert(Y_UpperFreeSpace + Ldr.Alto, 1)

                        Ldr.Alto += 1
                    End If

                End If

                Dim LdrObj As s_LdrObj

                ' The new row is filled from column 3 to the right edge with Contact at even
                ' columns and HorizontalLine at odd ones, each starting from a default value with
                ' a fresh counter number and the "???" argument.
                For j = 3 To Ldr.Ancho - 1
                    LdrObj = Nothing
                    If (j And 1) = 0 Then
                        LdrObj.DrawAs = E_DrawAs.Contact
                    Else
                        LdrObj.DrawAs = E_DrawAs.HorizontalLine
                    End If
                    LdrObj.ItmCnt = _ItmCnt
                    _ItmCnt += 1
                    LdrObj.Tipo = e_LdrObjTyp.Entrada
                    LdrObj.Args = New List(Of String)
                    LdrObj.Args.Add("???")
                    LdrObj.PrevArg = 0

                    Ldr.Item(j, SrcY) = LdrObj
                Next

                ' The ends are then overwritten: the right edge becomes TeeDown, column 2 CornerUp
                ' and column Ancho - 2 the LadderContact. Example: Ancho = 9 gives columns 3 to 8
                ' as H C H C H C, then 8 becomes TeeDown and 7 LadderContact.
                Ldr.Item(Ldr.Ancho - 1, SrcY).DrawAs = E_DrawAs.TeeDown         'Enlace Hacia Abajo (codificación especial)
                Ldr.Item(2, SrcY).DrawAs = E_DrawAs.CornerUp 'Enlace Hacia Arriba (codificación especial)
                Ldr.Item(Ldr.Ancho - 2, SrcY).DrawAs = E_DrawAs.LadderContact

                ' The first pass walks column 2 from the bottom row up to row 0 while looking at
                ' column 1 beside it; k counts connector cells met so far, so cells below the
                ' first connector are treated differently from those above it.
                jj = 2
                kk = Ldr.Alto - 1

                k = 0
                Do
                    Select Case Ldr.Item(jj - 1, kk).DrawAs
                        Case E_DrawAs._Ninguno
                            Select Case Ldr.Item(jj, kk).DrawAs
                                Case E_DrawAs.CornerDown
                                    ' The lowest CornerDown with nothing at its left is unwired
                                    ' through DescablearEnBLK; if that call returns False,
                                    ' RestauraCableadoEnBLK puts back the cells listed in
                                    ' RemovidoLista.
                                    If k = 0 Then
                                        Dim RemovidoLista As List(Of s_LdrObjXY)
                                        RemovidoLista = New List(Of s_LdrObjXY)
                                        Dim Ret As Boolean
                                        Ret = DescablearEnBLK(jj, kk, jj - 1, kk, _cellLink.NumBlk, RemovidoLista)
                                        If Ret = False Then RestauraCableadoEnBLK(_cellLink.NumBlk, RemovidoLista)
                                    Else
                                        Ldr.Item(jj, kk).DrawAs = E_DrawAs.Vertical2
                                    End If

                                Case E_DrawAs.TeeDown
                                    Ldr.Item(jj, kk).DrawAs = E_DrawAs.Vertical2
                                    k += 1

                                Case E_DrawAs.TeeLeft
                                    Ldr.Item(jj, kk).DrawAs = E_DrawAs.CornerUp
                                    k += 1

                                Case E_DrawAs.Coil
                                    Ldr.Item(jj, kk).DrawAs = E_DrawAs.TeeUp
                                    k += 1

                                Case E_DrawAs.Contact

                                Case E_DrawAs._Ninguno
                                    If k > 0 Then
                                        Ldr.Item(jj, kk).DrawAs = E_DrawAs.Vertical2
                                        k += 1
                                    End If

                                Case E_DrawAs.CornerUp
                                    If k > 0 Then Ldr.Item(jj, kk).DrawAs = E_DrawAs.TeeUp
                                    k += 1

                                Case Else
                                    k += 1

                            End Select

                        Case Else
                            ' When column 1 holds something, column 2's corners and tees are
                            ' switched among TeeLeft, Coil, TeeUp, CornerUp and TeeRight by k and
                            ' by the cell below; the kk < Alto - 1 test keeps kk + 1 inside the
                            ' used rows.
                            Select Case Ldr.Item(jj, kk).DrawAs
                                Case E_DrawAs.CornerUp
                                    If Ldr.Item(jj - 1, kk).DrawAs Then
                                        Ldr.Item(jj, kk).DrawAs = E_DrawAs.TeeLeft
                                        If kk < Ldr.Alto - 1 Then
                                            If Ldr.Item(jj, kk + 1).DrawAs Then Ldr.Item(jj, kk).DrawAs = E_DrawAs.Coil
                                        End If
                                    End If
                                    k += 1

                                Case E_DrawAs.TeeUp
                                    If k > 0 Then
                                        Ldr.Item(jj, kk).DrawAs = E_DrawAs.TeeLeft
                                    Else
                                        Ldr.Item(jj, kk).DrawAs = E_DrawAs.Coil
                                    End If
                                    k += 1

                                Case E_DrawAs.TeeLeft
                                    If k > 0 Then Ldr.Item(jj, kk).DrawAs = E_DrawAs.Coil
                                    k += 1

                                Case E_DrawAs.Coil
                                    If k = 0 Then Ldr.Item(jj, kk).DrawAs = E_DrawAs.TeeLeft
                                    k += 1

                                Case E_DrawAs.Contact
                                    If k > 0 Then Ldr.Item(jj, kk).DrawAs = E_DrawAs.TeeRight
                                    k += 1

                                Case E_DrawAs.CornerDown
                            End Select

                    End Select


                    kk = kk - 1
                    If kk < 0 Then Exit Do

                Loop

                ' The second pass over column 2 compares with column 3 on its right and stops when
                ' kk reaches 0, so row 0 is not visited; with column 3 empty only TeeUp changes,
                ' to _Ninguno, and with it occupied an empty cell becomes CornerUp.
                kk = Ldr.Alto - 1
                k = 0
                Do
                    Select Case Ldr.Item(jj + 1, kk).DrawAs
                        Case E_DrawAs._Ninguno
                            Select Case Ldr.Item(jj, kk).DrawAs
                                Case E_DrawAs.CornerUp

                                Case E_DrawAs.TeeUp
                                    Ldr.Item(jj, kk).DrawAs = E_DrawAs._Ninguno

                                Case E_DrawAs.TeeLeft

                                Case E_DrawAs.Coil

                                Case E_DrawAs.Contact

                            End Select

                        Case Else
                            Select Case Ldr.Item(jj, kk).DrawAs
                                Case E_DrawAs.CornerUp
                                    If k > 0 Then Ldr.Item(jj, kk).DrawAs = E_DrawAs.TeeUp
                                    k += 1

                                Case E_DrawAs.TeeDown
                                    If k > 0 Then Ldr.Item(jj, kk).DrawAs = E_DrawAs.Coil
                                    k += 1

                                Case E_DrawAs.TeeUp
                                    If k = 0 Then Ldr.Item(jj, kk).DrawAs = E_DrawAs.CornerUp
                                    k += 1

                                Case E_DrawAs.TeeLeft
                                    If k > 0 Then Ldr.Item(jj, kk).DrawAs = E_DrawAs.Coil
                                    k += 1

                                Case E_DrawAs.Coil
                                    If k = 0 Then Ldr.Item(jj, kk).DrawAs = E_DrawAs.TeeLeft
                                    k += 1

                                Case E_DrawAs.Contact
                                    If k > 0 Then Ldr.Item(jj, kk).DrawAs = E_DrawAs.TeeRight
                                    k += 1

                                Case E_DrawAs._Ninguno
                                    Ldr.Item(jj, kk).DrawAs = E_DrawAs.CornerUp
                                    k += 1

                            End Select

                    End Select
                    kk = kk - 1
                    If kk <= 0 Then Exit Do
                Loop


                ' The third pass, again against column 3 and bottom up to row 1, turns cells above
                ' a connector into pass-throughs where column 3 is empty: empty to Vertical2,
                ' CornerDown to TeeDown, CornerUp to TeeUp, TeeLeft to Coil.
                kk = Ldr.Alto - 1
                jj = 2
                k = 0
                Do
                    Select Case Ldr.Item(jj + 1, kk).DrawAs
                        Case E_DrawAs._Ninguno
                            If k > 0 Then
                                Select Case Ldr.Item(jj, kk).DrawAs
                                    Case E_DrawAs._Ninguno
                                        Ldr.Item(jj, kk).DrawAs = E_DrawAs.Vertical2

                                    Case E_DrawAs.CornerDown
                                        Ldr.Item(jj, kk).DrawAs = E_DrawAs.TeeDown

                                    Case E_DrawAs.CornerUp
                                        Ldr.Item(jj, kk).DrawAs = E_DrawAs.TeeUp

                                    Case E_DrawAs.TeeLeft
                                        Ldr.Item(jj, kk).DrawAs = E_DrawAs.Coil

                                    Case E_DrawAs.TeeUp


                                End Select
                            End If

                        Case Else
                            Select Case Ldr.Item(jj, kk).DrawAs
                                Case E_DrawAs._Ninguno
                                    If k > 0 Then
                                        Ldr.Item(jj, kk).DrawAs = E_DrawAs.TeeUp
                                    Else
                                        Ldr.Item(jj, kk).DrawAs = E_DrawAs.CornerUp
                                    End If
                                    k += 1

                                Case E_DrawAs.CornerDown
                                    If k > 0 Then
                                        Ldr.Item(jj, kk).DrawAs = E_DrawAs.TeeDown
                                    Else
                                        Ldr.Item(jj, kk).DrawAs = E_DrawAs.TeeLeft
                                    End If
                                    k += 1

                                Case E_DrawAs.TeeDown
                                    Ldr.Item(jj, kk).DrawAs = E_DrawAs.Coil
                                    k += 1

                                Case E_DrawAs.TeeLeft
                                    If k > 0 Then Ldr.Item(jj, kk).DrawAs = E_DrawAs.Coil
                                    k += 1

                                Case Else
                                    k += 1

                            End Select

                    End Select
                    ' k also rises whenever column 2 ends up with a nonzero DrawAs, so one row can
                    ' add 2 to k; the tests only check k = 0 or k > 0.
                    If Ldr.Item(jj, kk).DrawAs Then k += 1

                    kk = kk - 1
                    If kk <= 0 Then Exit Do
                Loop


                ' The last pass walks the right-edge column from the bottom to row 0: after a
                ' connector is seen below, empty cells become Vertical2 and CornerDown becomes
                ' TeeDown, and a Vertical2 with an element at its left becomes TeeDown.
                kk = Ldr.Alto - 1
                jj = Ldr.Ancho - 1
                k = 0
                Do
                    Select Case Ldr.Item(jj, kk).DrawAs
                        Case E_DrawAs._Ninguno
                            If k > 0 Then
                                Ldr.Item(jj, kk).DrawAs = E_DrawAs.Vertical2
                                k += 1
                            End If

                        Case E_DrawAs.TeeDown

                            k += 1

                        Case E_DrawAs.CornerDown
                            If k > 0 Then
                                Ldr.Item(jj, kk).DrawAs = E_DrawAs.TeeDown
                            End If
                            k += 1

                        Case E_DrawAs.Vertical2
                            If Ldr.Item(jj - 1, kk).DrawAs Then
                                Ldr.Item(jj, kk).DrawAs = E_DrawAs.TeeDown
                            End If
                    End Select

                    kk = kk - 1
                    If kk < 0 Then Exit Do
                Loop

                ' The rebuilt network is stored, its block redrawn and the host notified before
                ' the CellLink is read again from the cell under the mouse and ToolsLdrSelect
                ' runs.
                Networks(_cellLink.NumBlk) = Ldr

                DibuBlk(_cellLink.NumBlk, False, -1)

                RaiseEvent Modificado(Me.Name)

                'Reubicación del cursor.
                _cellLink = CType(LadderGrid(_mouseState.Col, _mouseState.Row).Tag, CellLink) 'Tal vez haya nuevos datos en los objetos.

                ToolsLdrSelect()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Does not edit the network: it only arms a selection mode in _HighlightNode, starting at step
    ''' Sel_nodo_1.
    ''' </summary>
    Private Sub cmdInsParallelTo_Click(sender As Object, e As EventArgs) Handles cmdInsParallelTo.Click, mnInsParallelTo.Click
        If _ReadOnlyView Then Exit Sub 'No editar

        _cellLink = CType(LadderGrid(_mouseState.Col, _mouseState.Row).Tag, CellLink)

        With _cellLink
            ' A cell with no network, no element, or header text cannot be the first node, so the
            ' button is disabled and the mode is not entered.
            If .NumBlk < 0 Then
                Me.cmdInsParallelTo.Enabled = False
                Exit Sub
            End If

            If .Valor = E_DrawAs._Ninguno Or .Valor = E_DrawAs.HeaderText Then
                cmdInsParallelTo.Enabled = False
                Exit Sub
            End If

            'The return of the modality is after to use cmdInsParallelTo()
            _HighlightNode.Highlight = True
            ' The selected row and column and the origin are reset to 0 so no coordinates carry
            ' over from an earlier selection.
            _HighlightNode.CurrStep = e_HighlightNode.Sel_nodo_1
            _HighlightNode.SelRow = 0
            _HighlightNode.SelCol = 0
            _HighlightNode.OrgX = 0
            _HighlightNode.OrgY = 0

            ' The cursor is loaded from "ins_parall_to1.cur" by a relative path, so the file is
            ' looked up against the process's current directory.
            Me.Cursor = New Cursor("ins_parall_to1.cur")

            ' The button is disabled once the mode is armed; the menu item mnInsParallelTo is not
            ' changed here.
            cmdInsParallelTo.Enabled = False
        End With

    End Sub

#End Region

End Class
