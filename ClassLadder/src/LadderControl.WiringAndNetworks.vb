' Decides which wiring items the ladder grid's context menu shows, and handles deleting items and
' inserting networks, with helpers that join cell shapes and look for free rows inside a network.
' The menu logic reads the clicked position from _mouseState and walks neighbouring grid cells
' through their CellLink tags. It stores the row span it finds in MenuCableadoL (downward) or
' MenuCableadoH (upward). The network handlers change the Networks list in a fixed order: insert,
' RetagCells, lstBlksRefresh, SetUndoBlkByErase, then the Modificado event. After that they move
' the selection into the new network. Each editing handler returns early when _ReadOnlyView is
' set.
Option Explicit On
Option Strict On

Partial Public Class LadderControl
    Inherits UserControl

    ''' <summary>
    ''' Only turns wiring items on, so the caller must hide them first (see MenuCableadoOff). The
    ''' cell kind of the clicked CellLink picks which directions are checked. Each check sits in its
    ''' own empty Try/Catch. A grid lookup past the top or bottom edge throws, which ends that check
    ''' and leaves its items as they were.
    ''' </summary>
    Private Sub MenuCableadoAnal(ByVal CllLnk As CellLink)
        Select Case CllLnk.Valor
            Case E_DrawAs.TeeRight
                '// conectar/ desconectar abajo
                Try
                    ' The downward check starts at the row just below the clicked row and extends
                    ' LowerRow until it meets a cell that is not a Vertical2. UpperRow and Column
                    ' keep the clicked cell, so MenuCableadoL describes the whole vertical span.
                    With MenuCableadoL
                        .UpperRow = _mouseState.Row
                        .LowerRow = _mouseState.Row + 1
                        .Column = _mouseState.Col
                        Dim CllLnkHabajo As CellLink
                        CllLnkHabajo = CType(LadderGrid.Item(_mouseState.Col, .LowerRow).Tag, CellLink)
                        Do While CllLnkHabajo.Valor = E_DrawAs.Vertical2
                            .LowerRow += 1
                            CllLnkHabajo = CType(LadderGrid.Item(_mouseState.Col, .LowerRow).Tag, CellLink)
                        Loop
                        ' Disconnect below is offered only when the first cell past the Vertical2
                        ' run is a TeeLeft, Coil or TeeDown.
                        If (CllLnkHabajo.Valor = E_DrawAs.TeeLeft) Or _
                           (CllLnkHabajo.Valor = E_DrawAs.Coil) Or _
                           (CllLnkHabajo.Valor = E_DrawAs.TeeDown) Then
                            mnDesconectarAbajo.Visible = True
                        End If
                    End With
                Catch ex As Exception
                End Try

                '// conectar / desconectar arriba
                Try
                    With MenuCableadoH
                        .LowerRow = _mouseState.Row
                        .UpperRow = _mouseState.Row - 1
                        .Column = _mouseState.Col
                        Dim CllLnkArriba As CellLink
                        CllLnkArriba = CType(LadderGrid.Item(_mouseState.Col, .UpperRow).Tag, CellLink)
                        ' For TeeRight the upward walk skips empty (_Ninguno) cells, not Vertical2
                        ' cells. The first drawn cell above the click ends it.
                        Do While CllLnkArriba.Valor = E_DrawAs._Ninguno
                            .UpperRow -= 1
                            CllLnkArriba = CType(LadderGrid.Item(_mouseState.Col, .UpperRow).Tag, CellLink)
                        Loop
                        If (CllLnkArriba.Valor = E_DrawAs.TeeLeft) Or _
                           (CllLnkArriba.Valor = E_DrawAs.Contact) Or _
                           (CllLnkArriba.Valor = E_DrawAs.CornerUp) Or _
                           (CllLnkArriba.Valor = E_DrawAs.CornerDown) Then
                            '// hay un enlace y es del mismo bloque que el del Cll. clicado
                            If CllLnkArriba.NumBlk = CllLnk.NumBlk Then
                                '// habilito conectar arriba de no derivar nada hacia derecha
                                Dim MH, MH2 As Boolean
                                ' Both ends of the span are tested. The item shows only when both
                                ' MenuCableadoHayDerecha calls return False, that is, when each
                                ' row reaches a Coil or an unlisted kind through contacts and
                                ' horizontal lines alone.
                                MH = MenuCableadoHayDerecha(.UpperRow, .Column)
                                MH2 = MenuCableadoHayDerecha(.LowerRow, .Column)
                                mnConectarArriba.Visible = Not (MH Or MH2)
                            End If
                        End If
                    End With
                Catch ex As Exception
                End Try

            ' For a Coil both walks skip Vertical2 cells, and only the disconnect items can be
            ' turned on here.
            Case E_DrawAs.Coil
                '// conectar/ desconectar abajo
                Try
                    With MenuCableadoL
                        .UpperRow = _mouseState.Row
                        .LowerRow = _mouseState.Row + 1
                        .Column = _mouseState.Col
                        Dim CllLnkHabajo As CellLink
                        CllLnkHabajo = CType(LadderGrid.Item(_mouseState.Col, .LowerRow).Tag, CellLink)
                        Do While CllLnkHabajo.Valor = E_DrawAs.Vertical2
                            .LowerRow += 1
                            CllLnkHabajo = CType(LadderGrid.Item(_mouseState.Col, .LowerRow).Tag, CellLink)
                        Loop
                        If (CllLnkHabajo.Valor = E_DrawAs.TeeLeft) Or _
                           (CllLnkHabajo.Valor = E_DrawAs.Coil) Then
                            mnDesconectarAbajo.Visible = True
                        End If
                    End With
                Catch ex As Exception
                End Try

                '// conectar / desconectar arriba
                Try
                    With MenuCableadoH
                        .LowerRow = _mouseState.Row
                        .UpperRow = _mouseState.Row - 1
                        .Column = _mouseState.Col
                        Dim CllLnkArriba As CellLink
                        CllLnkArriba = CType(LadderGrid.Item(_mouseState.Col, .UpperRow).Tag, CellLink)
                        Do While CllLnkArriba.Valor = E_DrawAs.Vertical2
                            .UpperRow -= 1
                            CllLnkArriba = CType(LadderGrid.Item(_mouseState.Col, .UpperRow).Tag, CellLink)
                        Loop
                        ' Disconnect above needs the first non-Vertical2 cell above to be a
                        ' TeeRight or a Coil.
                        If (CllLnkArriba.Valor = E_DrawAs.TeeRight) Or (CllLnkArriba.Valor = E_DrawAs.Coil) Then
                            mnDeconectarArriba.Visible = True
                        End If
                    End With
                Catch ex As Exception
                End Try

            ' A TeeLeft is checked only upward, with the same rule as the Coil's upward check.
            Case E_DrawAs.TeeLeft
                Try
                    With MenuCableadoH
                        .LowerRow = _mouseState.Row
                        .UpperRow = _mouseState.Row - 1
                        .Column = _mouseState.Col
                        Dim CllLnkArriba As CellLink
                        CllLnkArriba = CType(LadderGrid.Item(_mouseState.Col, .UpperRow).Tag, CellLink)
                        Do While CllLnkArriba.Valor = E_DrawAs.Vertical2
                            .UpperRow -= 1
                            CllLnkArriba = CType(LadderGrid.Item(_mouseState.Col, .UpperRow).Tag, CellLink)
                        Loop
                        If (CllLnkArriba.Valor = E_DrawAs.TeeRight) Or _
                           (CllLnkArriba.Valor = E_DrawAs.Coil) Then
                            mnDeconectarArriba.Visible = True
                        End If
                    End With
                Catch ex As Exception
                End Try

            ' For a Contact both walks skip empty cells. Only connect items are offered, and only
            ' when the cell reached belongs to the same network (NumBlk) as the clicked cell.
            Case E_DrawAs.Contact
                '// conectar/ desconectar abajo
                Try
                    With MenuCableadoL
                        .UpperRow = _mouseState.Row
                        .LowerRow = _mouseState.Row + 1
                        .Column = _mouseState.Col
                        Dim CllLnkHabajo As CellLink
                        CllLnkHabajo = CType(LadderGrid.Item(_mouseState.Col, .LowerRow).Tag, CellLink)
                        Do While CllLnkHabajo.Valor = E_DrawAs._Ninguno
                            .LowerRow += 1
                            CllLnkHabajo = CType(LadderGrid.Item(_mouseState.Col, .LowerRow).Tag, CellLink)
                        Loop
                        If (CllLnkHabajo.Valor = E_DrawAs.TeeRight) Or _
                           (CllLnkHabajo.Valor = E_DrawAs.Contact) Then
                            '// hay un enlace y es del mismo bloque que el del Cll. clicado
                            If CllLnkHabajo.NumBlk = CllLnk.NumBlk Then
                                '// habilito conectar abajo de no derivar nada hacia derecha
                                Dim MH, MH2 As Boolean
                                MH = MenuCableadoHayDerecha(.UpperRow, .Column)
                                MH2 = MenuCableadoHayDerecha(.LowerRow, .Column)
                                mnConectarAbajo.Visible = Not (MH Or MH2)
                            End If
                        End If
                    End With
                Catch ex As Exception
                End Try

                '// conectar / desconectar arriba
                Try
                    With MenuCableadoH
                        .LowerRow = _mouseState.Row
                        .UpperRow = _mouseState.Row - 1
                        .Column = _mouseState.Col
                        Dim CllLnkArriba As CellLink
                        CllLnkArriba = CType(LadderGrid.Item(_mouseState.Col, .UpperRow).Tag, CellLink)
                        Do While CllLnkArriba.Valor = E_DrawAs._Ninguno
                            .UpperRow -= 1
                            CllLnkArriba = CType(LadderGrid.Item(_mouseState.Col, .UpperRow).Tag, CellLink)
                        Loop
                        ' CornerUp is accepted here as well. The block below may then override the
                        ' visibility set here.
                        If (CllLnkArriba.Valor = E_DrawAs.TeeLeft) Or _
                           (CllLnkArriba.Valor = E_DrawAs.Contact) Or _
                           (CllLnkArriba.Valor = E_DrawAs.CornerUp) Then
                            '// hay un enlace y es del mismo bloque que el del Cll. clicado
                            If CllLnkArriba.NumBlk = CllLnk.NumBlk Then
                                '// habilito conectar arriba de no derivar nada hacia derecha
                                Dim MH, MH2 As Boolean
                                MH = MenuCableadoHayDerecha(.UpperRow, .Column)
                                MH2 = MenuCableadoHayDerecha(.LowerRow, .Column)
                                mnConectarArriba.Visible = Not (MH Or MH2)
                            End If
                        End If
                        '// caso especial de contacto derivando sobre el VIII (conectar arriba es posible)
                        If CllLnkArriba.Valor = E_DrawAs.CornerUp Then
                            '// hay un enlace y es del mismo bloque que el del Cll. clicado
                            If (CllLnkArriba.NumBlk = CllLnk.NumBlk) And (MenuCableadoHayDerecha(.LowerRow, .Column)) Then
                                '// habilito conectar arriba de no derivar nada hacia derecha
                                Dim MH, MH2 As Boolean
                                ' When the cell above is a CornerUp and the clicked row does have
                                ' something to the right, only the upper row decides. For example,
                                ' upper row False and lower row True gives Visible = True, where
                                ' the rule above would have hidden the item.
                                MH = MenuCableadoHayDerecha(.UpperRow, .Column)
                                MH2 = MenuCableadoHayDerecha(.LowerRow, .Column)
                                mnConectarArriba.Visible = Not MH
                            End If
                        End If
                    End With
                Catch ex As Exception
                End Try
        End Select
    End Sub

    ''' <summary>
    ''' Scans grid row Fil from Col + 1 to the end. Contacts and horizontal lines are passed over.
    ''' The first other cell decides: a structural kind (empty, vertical, corner or tee) gives True,
    ''' and anything else, such as a Coil, gives False. If Col is the last column, or only contacts
    ''' and lines follow it, the result stays True.
    ''' </summary>
    Private Function MenuCableadoHayDerecha(Fil As Integer, Col As Integer) As Boolean
        MenuCableadoHayDerecha = True
        Dim R As DataGridViewRow
        R = LadderGrid.Rows(Fil)
        ' The scan runs from the cell after Col up to the last cell of the row.
        For I = Col + 1 To R.Cells.Count - 1
            Dim CllLnkDerecha As CellLink
            CllLnkDerecha = CType(R.Cells.Item(I).Tag, CellLink)
            Select Case CllLnkDerecha.Valor
                Case E_DrawAs.Contact, E_DrawAs.HorizontalLine
                    '// no hago nada, sigo hacia la derecha

                Case E_DrawAs._Ninguno, E_DrawAs.Vertical2, E_DrawAs.CornerDown, E_DrawAs.CornerUp, E_DrawAs.TeeRight, E_DrawAs.TeeDown, E_DrawAs.TeeLeft, E_DrawAs.TeeUp
                    ' Stops on empty, vertical, corner and tee cells and keeps the default True.
                    Exit For
                Case Else
                    ' Coil and any kind not listed above end the scan with False.
                    MenuCableadoHayDerecha = False
                    Exit For
            End Select
        Next
        R = Nothing
    End Function

    ''' <summary>
    ''' Every wiring item gets the same visibility. The default call (Enable = True) hides all four,
    ''' giving MenuCableadoAnal a clean starting state, and passing False shows them all.
    ''' </summary>
    Private Sub MenuCableadoOff(Optional ByVal Enable As Boolean = True)
        mnDesconectarAbajo.Visible = Not Enable
        mnDeconectarArriba.Visible = Not Enable

        mnConectarAbajo.Visible = Not Enable
        mnConectarArriba.Visible = Not Enable
    End Sub

    ''' <summary>
    ''' Shared by the context menu and the toolbar button. The event and the hiding of the insert
    ''' items run only when EliminarItem reports that something was removed.
    ''' </summary>
    Private Sub mnEliminarItm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnEliminarItm.Click, cmdInsDelete.Click
        If _ReadOnlyView Then Exit Sub
        If EliminarItem() Then
            RaiseEvent Modificado(Me.Name)
            cmsLdrHideItems()
        End If
        ' The grid may have been rebuilt by the deletion, so the link under the mouse is read
        ' again.
        _cellLink = CType(LadderGrid.Item(_mouseState.Col, _mouseState.Row).Tag, CellLink)
        ' Keeps at least one network. When the last one is deleted, an empty network named Net_1
        ' is created with the current time as its description, and the grid is redrawn.
        If Networks.Count = 0 Then
            Dim BlkEmty As s_LdrNet
            BlkEmty = NuevoBlock("Net_" + (Networks.Count + 1).ToString, Now.ToString)
            Networks.Add(BlkEmty)
            DibuAll()
        End If
        ToolsLdrSelect()
    End Sub

    ''' <summary>
    ''' Inserts a new network before the one under the mouse. Insert at IdBlk shifts the current
    ''' network and the ones after it down by one index.
    ''' </summary>
    Private Sub cmdInsNetAbove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdInsNetAbove.Click, mnAñadirRedArribaDe.Click
        If _ReadOnlyView Then Return
        _cellLink = CType(LadderGrid.Item(_mouseState.Col, _mouseState.Row).Tag, CellLink)
        Dim IdBlk = _cellLink.NumBlk
        ' A negative NumBlk means the clicked cell is outside any network, so both insert buttons
        ' are disabled rather than inserting anywhere.
        If IdBlk < 0 Then
            cmdInsNetAbove.Enabled = False
            cmdInsNetBelow.Enabled = False
            Exit Sub
        End If
        ' Nothing means the name dialog was cancelled. A result without a Nombre is rejected as
        ' well.
        Dim Blk = MakeNewEmptyBlk()
        If IsNothing(Blk) Then Exit Sub
        If IsNothing(Blk.Nombre) Then Exit Sub
        Networks.Insert(IdBlk, Blk)
        RetagCells()
        lstBlksRefresh()
        ' The undo record uses the index of the new network, which now sits at IdBlk.
        SetUndoBlkByErase(IdBlk)
        RaiseEvent Modificado(Me.Name)

        ' Selects the new network's first row at its next-to-last column. For example, Ancho = 10
        ' gives X = 8. A negative coordinate from SearchCellFromBlkItm means the cell was not
        ' found, so the selection is cleared instead.
        Dim X As Integer = Blk.Ancho - 2
        Dim Po As Point = SearchCellFromBlkItm(IdBlk, X, 0)
        If Po.X < 0 Or Po.Y < 0 Then
            LadderGrid.ClearSelection()
            Exit Sub
        End If
        _mouseState.Col = Po.X
        _mouseState.Row = Po.Y
        SeleccionarCelda(Po, True, False)
        DibuAll()
    End Sub

    ''' <summary>
    ''' Same as inserting above, except the new network goes after the clicked one. Here the grid is
    ''' redrawn before the selection is set.
    ''' </summary>
    Private Sub cmdInsNetBelow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdInsNetBelow.Click, mnAñadirRedAbajoDe.Click
        If _ReadOnlyView Then Return
        ' Also reached from the menu item, which stays clickable while the toolbar button is
        ' disabled, so the button's state is checked here.
        If Not cmdInsNetBelow.Enabled Then Exit Sub

        _cellLink = CType(LadderGrid.Item(_mouseState.Col, _mouseState.Row).Tag, CellLink)
        Dim IdBlk = _cellLink.NumBlk
        If IdBlk < 0 Then
            cmdInsNetAbove.Enabled = False
            cmdInsNetBelow.Enabled = False
            Exit Sub
        End If
        Dim Blk = MakeNewEmptyBlk()
        If IsNothing(Blk) Then Exit Sub
        If IsNothing(Blk.Nombre) Then Exit Sub
        ' Inserting at IdBlk + 1 places the new network right after the clicked one; for example,
        ' a click in network 2 inserts at 3.
        IdBlk += 1
        Networks.Insert(IdBlk, Blk)
        RetagCells()
        lstBlksRefresh()
        SetUndoBlkByErase(IdBlk)
        DibuAll()
        RaiseEvent Modificado(Me.Name)

        Dim X As Integer = Blk.Ancho - 2
        Dim Po As Point = SearchCellFromBlkItm(IdBlk, X, 0)
        If Po.X < 0 Or Po.Y < 0 Then
            LadderGrid.ClearSelection()
            Exit Sub
        End If
        _mouseState.Col = Po.X
        _mouseState.Row = Po.Y
        SeleccionarCelda(Po, True, False)
    End Sub

    ''' <summary>
    ''' Appends a new network at the end of Networks. The undo record and the selection both use the
    ''' last index, Count - 1.
    ''' </summary>
    Private Sub mnAñadirBloque_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnAñadirBloque.Click, cmdNewNet.Click
        If _ReadOnlyView Then Exit Sub
        Dim Blk As s_LdrNet
        Blk = MakeNewEmptyBlk()
        If IsNothing(Blk) Then Exit Sub
        Networks.Add(Blk)
        RetagCells()
        lstBlksRefresh()
        SetUndoBlkByErase(Networks.Count - 1)
        RaiseEvent Modificado(Me.Name)

        Dim X As Integer
        Dim IdBlk As Integer = Networks.Count - 1

        X = Blk.Ancho - 2
        Dim Po As Point = SearchCellFromBlkItm(IdBlk, X, 0)
        If Po.X < 0 Or Po.Y < 0 Then
            LadderGrid.ClearSelection()
            Exit Sub
        End If
        _mouseState.Col = Po.X
        _mouseState.Row = Po.Y
        ' Selects the grid cell directly instead of going through SeleccionarCelda.
        LadderGrid.Rows(Po.Y).Cells(Po.X).Selected = True
        DibuAll()
    End Sub

    ''' <summary>
    ''' Asks for a name and description with FormNuevoBloque and returns a new network built by
    ''' NuevoBlock, or Nothing if the dialog is cancelled. Existing network names are passed to the
    ''' form as forbidden names.
    ''' </summary>
    Private Function MakeNewEmptyBlk() As s_LdrNet
        Dim Blk As s_LdrNet
        Dim fNewBlk As New FormNuevoBloque

        fNewBlk._NombresProhibidos.Clear()
        Dim lstNombres As List(Of String) = ListarNombresBloques(0)
        fNewBlk._NombresProhibidos.AddRange(lstNombres)
        Dim Id As Integer, NomId As String
        ' Suggests the first free NET_n name. If NET_1 and NET_2 exist, NET_3 is proposed. If all
        ' 9999 are taken, the last name tried stays as the suggestion.
        For Id = 1 To 9999
            NomId = "NET_" + Id.ToString
            If lstNombres.IndexOf(NomId) >= 0 Then Continue For
            Exit For
        Next
        fNewBlk.txtNombre.Text = NomId

        ' The form is disposed on both paths.
        If fNewBlk.ShowDialog = DialogResult.Cancel Then
            fNewBlk.Dispose()
            Return Nothing
        End If
        Dim Nombre As String, Descr As String
        ' The texts are copied out before Dispose releases the form's controls.
        Nombre = fNewBlk.txtNombre.Text
        Descr = fNewBlk.txtDescripción.Text
        fNewBlk.Dispose()

        Blk = NuevoBlock(Nombre, Descr)
        Return Blk
    End Function

    Private Sub cmdInsModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInsModificar.Click
        mnModificarItem_Click(mnModificarItem, Nothing)
    End Sub

    Private Sub mnModificarItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnModificarItem.Click
        If _ReadOnlyView Then Exit Sub
        ModificarItem(True)
    End Sub

    ''' <summary>
    ''' Joins a connection into cell (X, Y) from the left by reshaping it and, when it is empty, the
    ''' cell above. Both changes are written into Blk.Item. When the cell is empty, Y must be at
    ''' least 1 because row Y - 1 is read.
    ''' </summary>
    Private Sub SoldarIzq(ByRef Blk As s_LdrNet, X As Integer, Y As Integer)
        Select Case Blk.Item(X, Y).DrawAs
            Case E_DrawAs._Ninguno
                ' Only when the target cell is empty is the shape above widened: Contact becomes
                ' TeeRight, CornerDown becomes TeeDown, CornerUp becomes TeeUp and TeeLeft becomes
                ' Coil. All other kinds stay as they are.
                Select Case Blk.Item(X, Y - 1).DrawAs
                    Case E_DrawAs._Ninguno

                    Case E_DrawAs.Contact
                        Blk.Item(X, Y - 1).DrawAs = E_DrawAs.TeeRight

                    Case E_DrawAs.CornerDown
                        Blk.Item(X, Y - 1).DrawAs = E_DrawAs.TeeDown
                    Case E_DrawAs.CornerUp
                        Blk.Item(X, Y - 1).DrawAs = E_DrawAs.TeeUp

                    Case E_DrawAs.TeeRight

                    Case E_DrawAs.TeeUp

                    Case E_DrawAs.TeeLeft
                        Blk.Item(X, Y - 1).DrawAs = E_DrawAs.Coil
                    Case E_DrawAs.TeeDown

                    Case E_DrawAs.Vertical2

                    Case E_DrawAs.Coil

                    Case E_DrawAs.HorizontalLine

                End Select
            Case E_DrawAs.Contact

            Case E_DrawAs.CornerDown

            Case E_DrawAs.CornerUp

            Case E_DrawAs.TeeRight

            Case E_DrawAs.TeeUp

            Case E_DrawAs.TeeLeft

            Case E_DrawAs.TeeDown

            Case E_DrawAs.Vertical2

            Case E_DrawAs.Coil

            Case E_DrawAs.HorizontalLine

        End Select
        '// en esta celda
        Select Case Blk.Item(X, Y).DrawAs
            ' The second Select reads the target cell again. The first stage never writes to it,
            ' so it still sees the original kind.
            Case E_DrawAs._Ninguno
                Blk.Item(X, Y).DrawAs = E_DrawAs.CornerDown
                ' In the network's last column (Ancho - 1) an empty cell becomes a TeeDown instead
                ' of a CornerDown.
                If X = Blk.Ancho - 1 Then
                    Blk.Item(X, Y).DrawAs = E_DrawAs.TeeDown
                End If
            Case E_DrawAs.Contact

            Case E_DrawAs.CornerDown

            Case E_DrawAs.CornerUp
                Blk.Item(X, Y).DrawAs = E_DrawAs.TeeLeft
            Case E_DrawAs.TeeRight

            Case E_DrawAs.TeeUp
                Blk.Item(X, Y).DrawAs = E_DrawAs.Coil
            Case E_DrawAs.TeeLeft

            Case E_DrawAs.TeeDown

            Case E_DrawAs.Vertical2
                Blk.Item(X, Y).DrawAs = E_DrawAs.TeeDown
            Case E_DrawAs.Coil

            Case E_DrawAs.HorizontalLine

        End Select

    End Sub

    ''' <summary>
    ''' Same as SoldarIzq for the cell above, but the target cell gets the right-hand shapes listed
    ''' below.
    ''' </summary>
    Private Sub SoldarDer(ByRef Blk As s_LdrNet, X As Integer, Y As Integer)
        Select Case Blk.Item(X, Y).DrawAs
            Case E_DrawAs._Ninguno
                Select Case Blk.Item(X, Y - 1).DrawAs
                    Case E_DrawAs._Ninguno
                    Case E_DrawAs.Contact
                        Blk.Item(X, Y - 1).DrawAs = E_DrawAs.TeeRight

                    Case E_DrawAs.CornerDown
                        Blk.Item(X, Y - 1).DrawAs = E_DrawAs.TeeDown
                    Case E_DrawAs.CornerUp
                        Blk.Item(X, Y - 1).DrawAs = E_DrawAs.TeeUp

                    Case E_DrawAs.TeeRight

                    Case E_DrawAs.TeeUp

                    Case E_DrawAs.TeeLeft
                        Blk.Item(X, Y - 1).DrawAs = E_DrawAs.Coil
                    Case E_DrawAs.TeeDown

                    Case E_DrawAs.Vertical2

                    Case E_DrawAs.Coil

                    Case E_DrawAs.HorizontalLine

                End Select
            Case E_DrawAs.Contact

            Case E_DrawAs.CornerDown

            Case E_DrawAs.CornerUp

            Case E_DrawAs.TeeRight

            Case E_DrawAs.TeeUp

            Case E_DrawAs.TeeLeft

            Case E_DrawAs.TeeDown

            Case E_DrawAs.Vertical2

            Case E_DrawAs.Coil

            Case E_DrawAs.HorizontalLine

        End Select
        '// en esta celda
        Select Case Blk.Item(X, Y).DrawAs
            ' Empty becomes CornerUp, Contact and CornerDown become TeeLeft, TeeDown becomes Coil
            ' and Vertical2 becomes TeeUp. Other kinds are kept.
            Case E_DrawAs._Ninguno
                Blk.Item(X, Y).DrawAs = E_DrawAs.CornerUp
            Case E_DrawAs.Contact
                Blk.Item(X, Y).DrawAs = E_DrawAs.TeeLeft
            Case E_DrawAs.CornerDown
                Blk.Item(X, Y).DrawAs = E_DrawAs.TeeLeft

            Case E_DrawAs.CornerUp

            Case E_DrawAs.TeeRight

            Case E_DrawAs.TeeUp

            Case E_DrawAs.TeeLeft

            Case E_DrawAs.TeeDown
                Blk.Item(X, Y).DrawAs = E_DrawAs.Coil
            Case E_DrawAs.Vertical2
                Blk.Item(X, Y).DrawAs = E_DrawAs.TeeUp
            Case E_DrawAs.Coil

            Case E_DrawAs.HorizontalLine

        End Select

    End Sub

    ''' <summary>
    ''' Looks in column X, from row Y downward, for a row where something can be inserted. A value
    ''' of 0 or more is that row. A value -(Y + 1) marks a blocked row Y; for example, a blocked row
    ''' 3 gives -4. The result is -1 once X or Y passes the array bounds.
    ''' </summary>
    Private Function SearchInserY(ByVal Blk As s_LdrNet, X As Integer, Y As Integer) As Integer
        If X > Blk.Item.GetUpperBound(0) Or Y > Blk.Item.GetUpperBound(1) Then Return -1
        Dim CDer, CIz As s_LdrObj
        ' Reads the diagonal neighbours in the row above, so X must be at least 1 and below the
        ' last column, and Y must be at least 1.
        CDer = Blk.Item(X + 1, Y - 1)
        CIz = Blk.Item(X - 1, Y - 1)

        Dim HayLink As Boolean
        ' A link above counts when the upper-right cell is a Contact, TeeLeft or CornerDown, or
        ' the upper-left cell is a Contact, TeeLeft or CornerUp. With such a link the search never
        ' moves further down.
        If CDer.DrawAs = E_DrawAs.Contact Or CDer.DrawAs = E_DrawAs.TeeLeft Or CDer.DrawAs = E_DrawAs.CornerDown Then
            HayLink = True
        ElseIf CIz.DrawAs = E_DrawAs.Contact Or CIz.DrawAs = E_DrawAs.TeeLeft Or CIz.DrawAs = E_DrawAs.CornerUp Then
            HayLink = True
        Else
            HayLink = False
        End If

        If HayLink Then
            CDer = Blk.Item(X, Y)
            If CDer.DrawAs = E_DrawAs._Ninguno Then
                Return Y
            Else
                Return -(Y + 1)
            End If
        Else
            CDer = Blk.Item(X, Y)
            If CDer.DrawAs = E_DrawAs._Ninguno Then
                Return Y
            Else
                '* esta celda está ocupada
                CDer = Blk.Item(X - 1, Y)
                ' An occupied cell with a TeeRight or Contact on its left blocks the search at
                ' this row.
                Select Case CDer.DrawAs

                    Case E_DrawAs.TeeRight, E_DrawAs.Contact
                        Return -(Y + 1)
                End Select
                CDer = Blk.Item(X - 1, Y)
                Select Case CDer.DrawAs

                    Case E_DrawAs.TeeRight, E_DrawAs.Contact
                        Return -(Y + 1)
                End Select

                ' Otherwise the search moves down one row. That row's diagonal neighbours are then
                ' read from the current row, and it ends at the bounds check with -1.
                Return SearchInserY(Blk, X, Y + 1)
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns the first row after Y whose columns 3 to Ancho - 2 are all empty, or Blk.Alto when
    ''' there is none. For example, with Y = 2, a Contact in row 3 and an empty row 4, the result is
    ''' 4.
    ''' </summary>
    Private Function SearchYWithoutDown(Blk As s_LdrNet, Y As Integer) As Integer
        Y += 1
        Dim Fil, X As Integer
        Dim HayConexion As Boolean
        Dim CllDer As s_LdrObj
        For Fil = Y To Blk.Alto - 1
            HayConexion = False
            For X = 3 To Blk.Ancho - 2
                CllDer = Blk.Item(X, Fil)
                Select Case CllDer.DrawAs
                    Case E_DrawAs.Vertical2
                    Case E_DrawAs._Ninguno
                        Continue For
                    Case E_DrawAs.CornerDown, E_DrawAs.CornerUp, E_DrawAs.TeeRight, E_DrawAs.TeeLeft, E_DrawAs.TeeUp, E_DrawAs.TeeDown
                    Case Else
                        HayConexion = True
                        Exit For
                End Select
                ' Every case except _Ninguno ends here, including the empty Vertical2 and
                ' corner/tee cases. So any drawn cell marks the row as used.
                HayConexion = True
                Exit For
            Next
            '* no hay ninguna conexión, puedo pasar a pintar debajo
            If Not HayConexion Then Return Fil
        Next
        Return Blk.Alto - 0
    End Function

    ''' <summary>
    ''' Scans rows after Y between columns X0 and X1 for the first row with no vertical, corner or
    ''' tee cells. It returns that row in Y, with X = 1 if the row holds other elements and X = 0 if
    ''' it is empty.
    ''' </summary>
    Private Function SearchYWithoutDownParal(Blk As s_LdrNet, X0 As Integer, X1 As Integer, Y As Integer) As Point
        Dim Po As Point
        Po.Y = -1
        Po.X = 0
        Y += 1
        ' When Y + 1 is already past the last row, X = -1 signals this and Y carries the
        ' out-of-range row. For example, Alto = 5 and Y = 4 give (-1, 5).
        If Not (Y < Blk.Alto) Then
            Po.Y = Y
            Po.X = -1
            Return Po
        End If
        Dim Fil, X As Integer
        Dim HayConexion, Vacia As Boolean
        Dim Cll As s_LdrObj
        For Fil = Y To Blk.Alto - 1
            HayConexion = False
            Vacia = True
            For X = X0 To X1
                Cll = Blk.Item(X, Fil)
                ' Vertical2, corners and tees fall through to end the row as connected. Contacts,
                ' coils and other kinds only clear Vacia, and the scan goes on.
                Select Case Cll.DrawAs
                    Case E_DrawAs.Vertical2
                    Case E_DrawAs._Ninguno
                        Continue For
                    Case E_DrawAs.CornerDown, E_DrawAs.CornerUp, E_DrawAs.TeeRight, E_DrawAs.TeeLeft, E_DrawAs.TeeUp, E_DrawAs.TeeDown
                    Case Else
                        Vacia = False
                        Continue For
                End Select
                HayConexion = True
                Exit For
            Next
            If Not HayConexion Then
                If Not Vacia Then Po.X = 1
                Po.Y = Fil
                Return Po
            End If
        Next
        ' The default (X = 0, Y = -1) means no such row was found.
        Return Po
    End Function

    Private Function SearchYForBranchToLeft(Blk As s_LdrNet, X As Integer, Y As Integer) As Integer
        Return 0
    End Function

    Private Function SearchYForBranchToRight(Blk As s_LdrNet, X As Integer, Y As Integer) As Integer
        Return 0
    End Function

End Class
