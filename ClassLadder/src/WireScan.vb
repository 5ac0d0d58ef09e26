''' <summary>
''' Measures the region enclosed by a ladder wire that leaves one grid cell and must return to the
''' same row at another column, reading each cell's drawing kind from the CellLink held in its Tag.
''' GetClosedSize checks the two cells, derives the width from their column distance, and starts the
''' recursive walk in SearchHeightFromLeft from the leftmost of the two cells. The walk follows wire
''' pieces two columns at a time sideways and one row at a time vertically. It pushes unexplored
''' branch points onto Nodos and pops the newest one whenever a path dead-ends. All search state
''' lives in instance fields that GetClosedSize resets, so calls on one instance must not overlap.
''' </summary>
Public Class WireScan

    ''' <summary>
    ''' Direction of travel into a cell, also stored as the direction in which a saved branch node
    ''' resumes; the members are distinct bits, so Subir + SeguirDer (4 + 2 = 6) forms a combined
    ''' marker that no single member equals.
    ''' </summary>
    Private Enum e_NodoSrh

        Ninguno = 0
        SeguirDer = 1
        SeguirIzq = 2
        Subir = 4
        Bajar = 8

    End Enum

    ''' <summary>
    ''' A branch point saved for later: the cell where the wire split and the direction to take from
    ''' it when the current path runs out.
    ''' </summary>
    Private Structure s_Nodo

        Dim Column As Integer
        Dim Row As Integer
        Dim Direction As e_NodoSrh

    End Structure

    ''' <summary>
    ''' Result of GetClosedSize; Width, Height and Width_with_wire are -1 when the two cells cannot
    ''' span a region, and Height alone is -1 when the walk finds no way back.
    ''' </summary>
    Structure s_ClosedSize

        Dim Col0 As Integer
        Dim Col1 As Integer
        Dim Row0 As Integer
        Dim Row1 As Integer
        Dim Width As Integer
        Dim Height As Integer
        Dim Width_with_wire As Integer

    End Structure

    ''' <summary>
    ''' Row of the starting cell; reaching ColEnd on this row at a Contact or TeeRight closes the
    ''' loop.
    ''' </summary>
    Private RowStart As Integer
    Private RowEnd As Integer
    ''' <summary>
    ''' Column the walk must reach, set to the larger of the two columns.
    ''' </summary>
    Private ColEnd As Integer
    ''' <summary>
    ''' Running row value that becomes the height: raised while Hallado is False, reset to a popped
    ''' node's row when a branch resumes, and set to -1 on failure.
    ''' </summary>
    Private MaxY As Integer
    ''' <summary>
    ''' Return value of the latest recursive call, overwritten at every level; GetClosedSize reads
    ''' it only after the top call has returned.
    ''' </summary>
    Private LastY As Integer
    ''' <summary>
    ''' Becomes True once the walk has either closed or failed; later calls check it and return at
    ''' once, so the unwinding recursion explores nothing further.
    ''' </summary>
    Private Hallado As Boolean
    ''' <summary>
    ''' Stack of pending branch nodes, used last in, first out: the entry popped is always the
    ''' newest one.
    ''' </summary>
    Private Nodos As Generic.List(Of s_Nodo)
    ''' <summary>
    ''' Grid the walk reads; every cell it visits must carry a LadderControl.CellLink in its Tag.
    ''' </summary>
    Private DGV As DataGridView

    ''' <summary>
    ''' Returns the enclosed size between two cells on one row. Example: CellFrom at column 5 and
    ''' CellTo at column 1, both on row 3, give ColEnd = 5, Width = 5 - 1 - 1 = 3 and
    ''' Width_with_wire = 5, and the walk starts at column 1, row 3.
    ''' </summary>
    Public Function GetClosedSize(ByVal CellFrom As DataGridViewCell, ByVal CellTo As DataGridViewCell) As s_ClosedSize

        ' The stack, the flag and MaxY are reset on each call because the fields keep their values
        ' from the previous measurement.
        Nodos = New Generic.List(Of s_Nodo)
        RowStart = CellFrom.RowIndex
        Hallado = False
        MaxY = 0

        With GetClosedSize

            .Col0 = CellFrom.ColumnIndex
            .Col1 = CellTo.ColumnIndex
            .Row0 = CellFrom.RowIndex

            ' Cells in the same column or on different rows cannot form a span, so all three sizes
            ' return -1 without a search; Col0, Col1 and Row0 are still filled in.
            If ((.Col0 = .Col1) Or (CellFrom.RowIndex <> CellTo.RowIndex)) Then

                .Height = -1
                .Width = -1
                .Width_with_wire = -1
                Return GetClosedSize

            End If

            ' The walk always runs from the smaller column toward the larger one, which becomes
            ' ColEnd.
            If (.Col0 > .Col1) Then

                ColEnd = .Col0
                .Width = (.Col0 - .Col1 - 1)
                ' Ninguno as the arrival direction lets each cell kind take its starting branch;
                ' the origin arguments name the same cell.
                LastY = SearchHeightFromLeft(.Col1, .Row0, .Col1, .Row0, e_NodoSrh.Ninguno)

            Else

                ColEnd = .Col1
                .Width = (.Col1 - .Col0 - 1)
                LastY = SearchHeightFromLeft(.Col0, .Row0, .Col0, .Row0, e_NodoSrh.Ninguno)

            End If
            ' Adds the two end columns to the gap that Width counts.
            .Width_with_wire = (.Width + 2)

            '//Fin de rama
            If (LastY = -1) Then

                ' -1 from the walk means a dead end was reached with no saved branch left to try.
                .Height = -1

            Else

                ' Height is the row value MaxY holds after the walk, not a difference from Row0.
                .Height = MaxY

            End If

        End With

    End Function

    ''' <summary>
    ''' Recursive step of the walk at cell (X, Y), entered while moving in direction Last; Xo and Yo
    ''' give the cell it came from. It returns the current MaxY, or -1 when a dead end is hit with
    ''' Nodos empty. Sideways moves change X by 2 and vertical moves change Y by 1, so X equals
    ''' ColEnd only when that column lies an even distance from the start column.
    ''' </summary>
    Private Function SearchHeightFromLeft(ByVal X As Integer, ByVal Y As Integer, ByVal Xo As Integer, ByVal Yo As Integer,
                                          ByVal Last As e_NodoSrh) As Integer
        Dim Idx As Integer
        Dim LNK As LadderControl.CellLink = CType(DGV.Item(X, Y).Tag, LadderControl.CellLink)

        ' Records the lowest row visited until the search is decided.
        If (Y > MaxY) And (Not Hallado) Then

            MaxY = Y

        End If

        ' At the target column, the cell kind decides between closing the loop, backtracking, or
        ' scanning the column.
        If (X = ColEnd) Then

            Select Case LNK.Valor

                Case LadderControl.E_DrawAs.Contact, LadderControl.E_DrawAs.TeeRight

                    ' Back on the starting row, so the wire is closed and MaxY takes that row.
                    If (Y = RowStart) Then

                        MaxY = Y
                        Hallado = True
                        Return MaxY

                    Else

                        '//Buscar nodo
                        If (Nodos.Count > 0) Then

                            ' ColEnd was reached on another row, so the walk resumes from the
                            ' newest saved branch.
                            Dim _Nodo As s_Nodo

                            ' Y is reused as the stack index before it is replaced by the node's
                            ' row.
                            Y = (Nodos.Count - 1)
                            _Nodo = Nodos.Item(Y)
                            Nodos.RemoveAt(Y)
                            LNK = CType(DGV.Item(_Nodo.Column, _Nodo.Row).Tag, LadderControl.CellLink)
                            X = _Nodo.Column
                            Y = _Nodo.Row
                            MaxY = Y

                            ' Resumes in the saved direction. A combined Subir+SeguirDer node is
                            ' pushed back as Subir, so its upward branch stays pending while the
                            ' walk first goes right.
                            Select Case _Nodo.Direction

                                Case e_NodoSrh.Bajar

                                    LastY = SearchHeightFromLeft(X, (Y + 1), X, Y, e_NodoSrh.Bajar)

                                Case e_NodoSrh.Subir

                                    LastY = SearchHeightFromLeft(X, (Y - 1), X, Y, e_NodoSrh.Subir)

                                Case e_NodoSrh.SeguirDer

                                    LastY = SearchHeightFromLeft((X + 2), Y, X, Y, e_NodoSrh.SeguirDer)

                                Case e_NodoSrh.SeguirIzq

                                    LastY = SearchHeightFromLeft((X - 2), Y, X, Y, e_NodoSrh.SeguirIzq)

                                Case (e_NodoSrh.Subir + e_NodoSrh.SeguirDer)

                                    _Nodo.Direction = e_NodoSrh.Subir
                                    Nodos.Add(_Nodo)
                                    LastY = SearchHeightFromLeft((X + 2), Y, X, Y, e_NodoSrh.SeguirDer)

                            End Select

                        Else

                            ' No branch is left, so the search ends as a failure.
                            Hallado = True
                            MaxY = -1
                            Return MaxY

                        End If

                    End If

                Case Else

                    ' Any other cell kind at ColEnd triggers a scan of this column upward, from
                    ' MaxY to the row just below RowStart, looking for a piece that joins it.
                    For y1 As Integer = MaxY To (RowStart + 1) Step -1

                        LNK = CType(DGV.Item(X, y1).Tag, LadderControl.CellLink)

                        ' A TeeLeft on row MaxY itself is skipped rather than counted as a join.
                        If ((LNK.Valor = LadderControl.E_DrawAs.TeeLeft) And (y1 = MaxY)) Then Continue For

                        ' A joining piece resumes the newest saved branch; after that call
                        ' returns, the loop goes on scanning the rows above.
                        If (LNK.Valor = LadderControl.E_DrawAs.Contact) Or
                           (LNK.Valor = LadderControl.E_DrawAs.TeeRight) Or
                           (LNK.Valor = LadderControl.E_DrawAs.TeeLeft) Then

                            '//Buscar nodo
                            If (Nodos.Count > 0) Then

                                Dim _Nodo As s_Nodo

                                Y = (Nodos.Count - 1)
                                _Nodo = Nodos.Item(Y)
                                Nodos.RemoveAt(Y)
                                LNK = CType(DGV.Item(_Nodo.Column, _Nodo.Row).Tag, LadderControl.CellLink)
                                X = _Nodo.Column
                                Y = _Nodo.Row
                                MaxY = Y

                                Select Case _Nodo.Direction

                                    Case e_NodoSrh.Bajar

                                        LastY = SearchHeightFromLeft(X, (Y + 1), X, Y, e_NodoSrh.Bajar)

                                    Case e_NodoSrh.Subir

                                        LastY = SearchHeightFromLeft(X, (Y - 1), X, Y, e_NodoSrh.Subir)

                                    Case e_NodoSrh.SeguirDer

                                        LastY = SearchHeightFromLeft((X + 2), Y, X, Y, e_NodoSrh.SeguirDer)

                                    Case e_NodoSrh.SeguirIzq

                                        LastY = SearchHeightFromLeft((X - 2), Y, X, Y, e_NodoSrh.SeguirIzq)

                                    Case (e_NodoSrh.Subir + e_NodoSrh.SeguirDer)

                                        _Nodo.Direction = e_NodoSrh.Subir
                                        Nodos.Add(_Nodo)
                                        LastY = SearchHeightFromLeft((X + 2), Y, X, Y, e_NodoSrh.Bajar)

                                End Select

                            Else

                                Hallado = True
                                MaxY = -1
                                Return MaxY

                            End If

                        End If

                    Next

                    ' The scan decides the search with whatever value MaxY now holds.
                    Hallado = True
                    Return MaxY

            End Select

        End If

        ' Once the search is decided, no further cell is visited; this also covers calls made
        ' while the recursion unwinds.
        If (Hallado) Then

            Return MaxY

        End If

        ' Dispatches on the cell kind and the arrival direction; each kind picks the next
        ' neighbour and whether to save a branch here.
        Select Case LNK.Valor

            ' A Coil can split the wire, so it may save itself as a branch node before moving on.
            Case LadderControl.E_DrawAs.Coil

                With LNK

                    Dim _Nodo As s_Nodo

                    _Nodo.Column = X
                    _Nodo.Row = Y

                    ' Arriving from the start or from above, the coil saves a combined node (up,
                    ' then right) and explores downward first.
                    If (Last = e_NodoSrh.Ninguno) Or (Last = e_NodoSrh.Bajar) Then

                        _Nodo.Direction = e_NodoSrh.Subir + e_NodoSrh.SeguirDer
                        Nodos.Add(_Nodo)
                        LastY = SearchHeightFromLeft(X, (Y + 1), X, Y, e_NodoSrh.Bajar)

                    ElseIf (Last = e_NodoSrh.SeguirDer) Then

                        _Nodo.Direction = e_NodoSrh.Subir + e_NodoSrh.SeguirDer
                        Nodos.Add(_Nodo)
                        LastY = SearchHeightFromLeft(X, (Y + 1), X, Y, e_NodoSrh.Bajar)

                    ElseIf (Last = e_NodoSrh.SeguirIzq) Then

                        ' Arriving while moving left means this path is spent, so the newest node
                        ' is popped, or the search fails if none is left.
                        Idx = (Nodos.Count - 1)

                        If (Idx < 0) Then

                            Hallado = True
                            MaxY = -1
                            Return MaxY

                        End If

                        _Nodo = Nodos.Item(Idx)
                        X = _Nodo.Column
                        Y = _Nodo.Row
                        MaxY = Y

                        Nodos.RemoveAt(Idx)
                        LNK = CType(DGV.Item(X, Y).Tag, LadderControl.CellLink)

                        Select Case _Nodo.Direction

                            Case e_NodoSrh.Bajar

                                LastY = SearchHeightFromLeft(X, (Y + 1), X, Y, e_NodoSrh.Bajar)

                            Case e_NodoSrh.Subir

                                LastY = SearchHeightFromLeft(X, (Y - 1), X, Y, e_NodoSrh.Subir)

                            Case e_NodoSrh.SeguirDer

                                LastY = SearchHeightFromLeft((X + 2), Y, X, Y, e_NodoSrh.SeguirDer)

                            Case e_NodoSrh.SeguirIzq

                                LastY = SearchHeightFromLeft((X - 2), Y, X, Y, e_NodoSrh.SeguirIzq)

                            Case (e_NodoSrh.Subir + e_NodoSrh.SeguirDer)

                                _Nodo.Direction = e_NodoSrh.Subir
                                Nodos.Add(_Nodo)
                                LastY = SearchHeightFromLeft((X + 2), Y, X, Y, e_NodoSrh.Bajar)

                        End Select

                    ElseIf (Last = e_NodoSrh.Subir) Then

                        ' Arriving while moving up, the walk keeps climbing and leaves a branch
                        ' here that resumes to the right.
                        _Nodo.Direction = e_NodoSrh.SeguirDer
                        Nodos.Add(_Nodo)
                        LastY = SearchHeightFromLeft(X, (Y - 1), X, Y, e_NodoSrh.Subir)

                    End If

                    ' The Coil branch is the only one that raises MaxY from its child's result
                    ' after the child returns.
                    If (LastY > MaxY) Then

                        MaxY = LastY

                    End If

                End With

            ' TeeRight acts like the coil, except that the branch it saves only continues to the
            ' right.
            Case LadderControl.E_DrawAs.TeeRight

                With LNK

                    Dim _Nodo As s_Nodo

                    _Nodo.Column = X
                    _Nodo.Row = Y

                    If (Last = e_NodoSrh.Ninguno) Or (Last = e_NodoSrh.Bajar) Then

                        _Nodo.Direction = e_NodoSrh.SeguirDer
                        Nodos.Add(_Nodo)
                        LastY = SearchHeightFromLeft(X, (Y + 1), X, Y, e_NodoSrh.Bajar)

                    ElseIf (Last = e_NodoSrh.SeguirDer) Then

                        _Nodo.Direction = e_NodoSrh.SeguirDer
                        Nodos.Add(_Nodo)
                        LastY = SearchHeightFromLeft(X, (Y + 1), X, Y, e_NodoSrh.Bajar)

                    ElseIf (Last = e_NodoSrh.SeguirIzq) Then

                        Idx = (Nodos.Count - 1)

                        If (Idx < 0) Then

                            Hallado = True
                            MaxY = -1
                            Return MaxY

                        End If

                        _Nodo = Nodos.Item(Idx)
                        X = _Nodo.Column
                        Y = _Nodo.Row
                        MaxY = Y

                        Nodos.RemoveAt(Idx)
                        LNK = CType(DGV.Item(X, Y).Tag, LadderControl.CellLink)

                        Select Case _Nodo.Direction

                            Case e_NodoSrh.Bajar

                                LastY = SearchHeightFromLeft(X, (Y + 1), X, Y, e_NodoSrh.Bajar)

                            Case e_NodoSrh.Subir

                                LastY = SearchHeightFromLeft(X, (Y - 1), X, Y, e_NodoSrh.Subir)

                            Case e_NodoSrh.SeguirDer

                                LastY = SearchHeightFromLeft((X + 2), Y, X, Y, e_NodoSrh.SeguirDer)

                            Case e_NodoSrh.SeguirIzq

                                LastY = SearchHeightFromLeft((X - 2), Y, X, Y, e_NodoSrh.SeguirIzq)

                            Case (e_NodoSrh.Subir + e_NodoSrh.SeguirDer)

                                _Nodo.Direction = e_NodoSrh.Subir
                                Nodos.Add(_Nodo)
                                LastY = SearchHeightFromLeft((X + 2), Y, X, Y, e_NodoSrh.Bajar)

                        End Select

                    ElseIf (Last = e_NodoSrh.Subir) Then

                        ' Arriving while moving up, the walk turns right without saving a branch.
                        LastY = SearchHeightFromLeft((X + 2), Y, X, Y, e_NodoSrh.SeguirDer)

                    End If

                End With

            ' Vertical pieces pass straight through: downward when arriving from above or at the
            ' start, otherwise upward.
            Case LadderControl.E_DrawAs.Vertical2

                If (Last = e_NodoSrh.Bajar) Or (Last = e_NodoSrh.Ninguno) Then

                    LastY = SearchHeightFromLeft(X, (Y + 1), X, Y, e_NodoSrh.Bajar)

                Else

                    LastY = SearchHeightFromLeft(X, (Y - 1), X, Y, e_NodoSrh.Subir)

                End If

            ' TeeUp is followed only vertically, the same way as Vertical2.
            Case LadderControl.E_DrawAs.TeeUp

                If (Last = e_NodoSrh.Bajar) Or (Last = e_NodoSrh.Ninguno) Then

                    LastY = SearchHeightFromLeft(X, (Y + 1), X, Y, e_NodoSrh.Bajar)

                Else

                    LastY = SearchHeightFromLeft(X, (Y - 1), X, Y, e_NodoSrh.Subir)

                End If

            ' A Contact passes the wire sideways: to the right when moving right or at the start,
            ' otherwise to the left.
            Case LadderControl.E_DrawAs.Contact

                If (Last = e_NodoSrh.SeguirDer) Or (Last = e_NodoSrh.Ninguno) Then

                    LastY = SearchHeightFromLeft((X + 2), Y, X, Y, e_NodoSrh.SeguirDer)

                Else

                    LastY = SearchHeightFromLeft((X - 2), Y, X, Y, e_NodoSrh.SeguirIzq)

                End If

            Case LadderControl.E_DrawAs.TeeLeft

                With LNK

                    Dim _Nodo As s_Nodo

                    _Nodo.Column = X
                    _Nodo.Row = Y

                    ' Arriving from the start or while moving right, it saves an upward branch and
                    ' steps two columns right.
                    If (Last = e_NodoSrh.Ninguno) Or (Last = e_NodoSrh.SeguirDer) Then

                        _Nodo.Direction = e_NodoSrh.Subir
                        Nodos.Add(_Nodo)
                        LastY = SearchHeightFromLeft((X + 2), Y, X, Y, e_NodoSrh.Bajar)

                    ElseIf (Last = e_NodoSrh.Bajar) Then

                        ' Arriving while moving down, it turns right without saving a branch.
                        LastY = SearchHeightFromLeft((X + 2), Y, X, Y, e_NodoSrh.SeguirDer)

                    ElseIf (Last = e_NodoSrh.SeguirIzq) Then

                        Idx = (Nodos.Count - 1)

                        If (Idx < 0) Then

                            Hallado = True
                            MaxY = -1
                            Return MaxY

                        End If

                        _Nodo = Nodos.Item(Idx)
                        X = _Nodo.Column
                        Y = _Nodo.Row
                        MaxY = Y

                        Nodos.RemoveAt(Idx)
                        LNK = CType(DGV.Item(X, Y).Tag, LadderControl.CellLink)

                        Select Case _Nodo.Direction

                            Case e_NodoSrh.Bajar

                                LastY = SearchHeightFromLeft(X, (Y + 1), X, Y, e_NodoSrh.Bajar)

                            Case e_NodoSrh.Subir

                                LastY = SearchHeightFromLeft(X, (Y - 1), X, Y, e_NodoSrh.Subir)

                            Case e_NodoSrh.SeguirDer

                                LastY = SearchHeightFromLeft((X + 2), Y, X, Y, e_NodoSrh.SeguirDer)

                            Case e_NodoSrh.SeguirIzq

                                LastY = SearchHeightFromLeft((X - 2), Y, X, Y, e_NodoSrh.SeguirIzq)

                            Case (e_NodoSrh.Subir + e_NodoSrh.SeguirDer)

                                _Nodo.Direction = e_NodoSrh.Subir
                                Nodos.Add(_Nodo)
                                LastY = SearchHeightFromLeft((X + 2), Y, X, Y, e_NodoSrh.Bajar)

                        End Select

                    End If

                End With

            ' CornerDown continues right when entered moving down or at the start; any other
            ' arrival is a dead end, and the newest node is resumed.
            Case LadderControl.E_DrawAs.CornerDown

                If (Last = e_NodoSrh.Bajar) Or (Last = e_NodoSrh.Ninguno) Then

                    LastY = SearchHeightFromLeft((X + 2), Y, X, Y, e_NodoSrh.SeguirDer)

                Else

                    Idx = (Nodos.Count - 1)

                    If (Idx < 0) Then

                        Hallado = True
                        MaxY = -1
                        Return MaxY

                    End If

                    Dim _Nodo As s_Nodo = Nodos.Item(Idx)
                    X = _Nodo.Column
                    Y = _Nodo.Row
                    MaxY = Y

                    Nodos.RemoveAt(Idx)
                    LNK = CType(DGV.Item(X, Y).Tag, LadderControl.CellLink)

                    Select Case _Nodo.Direction

                        Case e_NodoSrh.Bajar

                            LastY = SearchHeightFromLeft(X, (Y + 1), X, Y, e_NodoSrh.Bajar)

                        Case e_NodoSrh.Subir

                            LastY = SearchHeightFromLeft(X, (Y - 1), X, Y, e_NodoSrh.Subir)

                        Case e_NodoSrh.SeguirDer

                            LastY = SearchHeightFromLeft((X + 2), Y, X, Y, e_NodoSrh.SeguirDer)

                        Case e_NodoSrh.SeguirIzq

                            LastY = SearchHeightFromLeft((X - 2), Y, X, Y, e_NodoSrh.SeguirIzq)

                        Case (e_NodoSrh.Subir + e_NodoSrh.SeguirDer)

                            _Nodo.Direction = e_NodoSrh.Subir
                            Nodos.Add(_Nodo)
                            LastY = SearchHeightFromLeft((X + 2), Y, X, Y, e_NodoSrh.Bajar)

                    End Select

                End If

            ' CornerUp goes up when entered moving right or at the start; any other arrival
            ' backtracks the same way.
            Case LadderControl.E_DrawAs.CornerUp

                If (Last = e_NodoSrh.SeguirDer) Or (Last = e_NodoSrh.Ninguno) Then

                    LastY = SearchHeightFromLeft(X, (Y - 1), X, Y, e_NodoSrh.Subir)

                Else

                    Idx = (Nodos.Count - 1)

                    If (Idx < 0) Then

                        Hallado = True
                        MaxY = -1
                        Return MaxY

                    End If

                    Dim _Nodo As s_Nodo = Nodos.Item(Idx)
                    X = _Nodo.Column
                    Y = _Nodo.Row
                    MaxY = Y

                    Nodos.RemoveAt(Idx)
                    LNK = CType(DGV.Item(X, Y).Tag, LadderControl.CellLink)

                    Select Case _Nodo.Direction

                        Case e_NodoSrh.Bajar

                            LastY = SearchHeightFromLeft(X, (Y + 1), X, Y, e_NodoSrh.Bajar)

                        Case e_NodoSrh.Subir

                            LastY = SearchHeightFromLeft(X, (Y - 1), X, Y, e_NodoSrh.Subir)

                        Case e_NodoSrh.SeguirDer

                            LastY = SearchHeightFromLeft((X + 2), Y, X, Y, e_NodoSrh.SeguirDer)

                        Case e_NodoSrh.SeguirIzq

                            LastY = SearchHeightFromLeft((X - 2), Y, X, Y, e_NodoSrh.SeguirIzq)

                        Case (e_NodoSrh.Subir + e_NodoSrh.SeguirDer)

                            _Nodo.Direction = e_NodoSrh.Subir
                            Nodos.Add(_Nodo)
                            LastY = SearchHeightFromLeft((X + 2), Y, X, Y, e_NodoSrh.Bajar)

                    End Select

                End If


            Case LadderControl.E_DrawAs.TeeDown

                With LNK

                    Dim _Nodo As s_Nodo

                    _Nodo.Column = X
                    _Nodo.Row = Y

                    ' From the start or while moving down, the walk keeps going down and saves a
                    ' branch to the right; while moving up it keeps going up and also saves a
                    ' branch to the right.
                    If (Last = e_NodoSrh.Ninguno) Or (Last = e_NodoSrh.Bajar) Then

                        _Nodo.Direction = e_NodoSrh.SeguirDer
                        Nodos.Add(_Nodo)
                        LastY = SearchHeightFromLeft(X, (Y + 1), X, Y, e_NodoSrh.Bajar)

                    ElseIf (Last = e_NodoSrh.Subir) Then

                        _Nodo.Direction = e_NodoSrh.SeguirDer
                        Nodos.Add(_Nodo)
                        LastY = SearchHeightFromLeft(X, (Y - 1), X, Y, e_NodoSrh.Subir)

                    ElseIf (Last = e_NodoSrh.SeguirDer) Then

                        ' While moving right, it continues right without saving; an arrival while
                        ' moving left matches no branch, so the call just returns MaxY.
                        LastY = SearchHeightFromLeft((X + 2), Y, X, Y, e_NodoSrh.SeguirDer)

                    End If

                End With

            ' A header cell, or a cell whose kind is 0, carries no wire, so the walk backtracks to
            ' the newest node or fails when the stack is empty.
            Case LadderControl.E_DrawAs.HeaderText, 0

                Idx = (Nodos.Count - 1)

                If (Idx < 0) Then

                    Hallado = True
                    MaxY = -1
                    Return MaxY

                End If

                Dim _Nodo As s_Nodo = Nodos.Item(Idx)
                X = _Nodo.Column
                Y = _Nodo.Row
                MaxY = Y

                Nodos.RemoveAt(Idx)
                LNK = CType(DGV.Item(X, Y).Tag, LadderControl.CellLink)

                Select Case _Nodo.Direction

                    Case e_NodoSrh.Bajar

                        LastY = SearchHeightFromLeft(X, (Y + 1), X, Y, e_NodoSrh.Bajar)

                    Case e_NodoSrh.Subir

                        LastY = SearchHeightFromLeft(X, (Y - 1), X, Y, e_NodoSrh.Subir)

                    Case e_NodoSrh.SeguirDer

                        LastY = SearchHeightFromLeft((X + 2), Y, X, Y, e_NodoSrh.SeguirDer)

                    Case e_NodoSrh.SeguirIzq

                        LastY = SearchHeightFromLeft((X - 2), Y, X, Y, e_NodoSrh.SeguirIzq)

                    Case (e_NodoSrh.Subir + e_NodoSrh.SeguirDer)

                        _Nodo.Direction = e_NodoSrh.Subir
                        Nodos.Add(_Nodo)
                        LastY = SearchHeightFromLeft((X + 2), Y, X, Y, e_NodoSrh.Bajar)

                End Select

        End Select

        ' Kinds not handled above, and branches whose child call has returned, end with the
        ' current MaxY.
        Return MaxY

    End Function

    ''' <summary>
    ''' Stores the grid that every later walk reads.
    ''' </summary>
    Public Sub New(ByRef D As DataGridView)

        DGV = D

    End Sub

End Class
