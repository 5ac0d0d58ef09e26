' Handles the ladder editor's paste, search and rung-disconnect commands, working on two linked
' views: the Networks list of blocks and the LadderGrid cells, whose Tag holds a CellLink pointing
' back to a block, column and Row2. Edits change the block's item, or a CellLink copy, and then
' store it back before the block or cell is redrawn with DibuBlk or Dibu. Pasting reads either a
' whole block from text, handed to PasteBlk, or a single object serialized as CrLf lines with
' tab-separated arguments, then rewires neighbouring cells so the new element joins the rungs. The
' search menus raise BucarEquGrid with an argument name.
Imports CompilaCPx
Imports NumericTextBox
Imports ClassEQU
Imports ClassInstDesc

Partial Public Class LadderControl
    Inherits System.Windows.Forms.UserControl



#Region "Frm funciones extendidas"

    ''' <summary>
    ''' Pastes a clipboard object onto the clicked cell. Whole blocks go to PasteBlk, input objects
    ''' need an input, free or wire cell, output objects need an output or free cell, and other text
    ''' only fills cbArgs when it has focus.
    ''' </summary>
    Private Sub mnPegar_Click(sender As System.Object, e As System.EventArgs) Handles mnPegar.Click
        Dim sTipoAct As e_ObjTyp = TypeOfSelected()
        Dim NewObj As s_LdrObj
        Dim Tpe As e_ObjTyp = ClipboardGetType()
        Dim cll As CellLink = LadderGrid.Item(_mouseState.Col, _mouseState.Row).Tag
        Dim NewNet As s_LdrNet
        Dim sTextClip As String = Clipboard.GetText
        Dim aTextClip() As String
        Dim i, n As Integer
        Dim NewX, NewY As Integer
        Dim clH As CellLink

        Select Case Tpe

            Case e_ObjTyp.Blk
                PasteBlk(sTextClip)
                Exit Sub

            Case e_ObjTyp.In_Obj
                Select Case sTipoAct
                    Case e_ObjTyp.In_Obj, e_ObjTyp.Free_Into
                    Case e_ObjTyp.Wire
                    Case Else
                        Exit Sub
                End Select
                If cll.Column = 1 Then Exit Sub ' no pegar in obj en ultima columna


            Case e_ObjTyp.Out_Obj
                Select Case sTipoAct
                    Case e_ObjTyp.Out_Obj, e_ObjTyp.Free_Into

                    Case Else
                        Exit Sub
                End Select

            Case Else
                'no permitimos pegar texto plano en objetos instruccion que no tienen ID
                If cbArgs.Focused Then cbArgs.Text = sTextClip
                Exit Sub


        End Select

        ' Guards on the mouse cell's CellLink; the edit below addresses the network through
        ' _cellLink.
        If Networks.Count <= cll.NumBlk Then Exit Sub
        If cll.NumBlk < 0 Then Exit Sub
        If cll.Column < 0 Or cll.Row2 < 0 Then Exit Sub

        aTextClip = Split(sTextClip, vbCrLf)
        If aTextClip.Length < 6 Then Exit Sub

        NewObj.Tipo = CInt(aTextClip(1))
        NewObj.DrawAs = CInt(aTextClip(2))
        NewObj.ItmCnt = CInt(aTextClip(3))
        NewObj.ArgToDraw = CInt(aTextClip(4))
        ' The last split element is dropped, so a line "A<tab>B<tab>" gives the two arguments A
        ' and B.
        aTextClip = Split(aTextClip(5), vbTab)
        NewObj.Args = New List(Of String)
        For i = 0 To aTextClip.Length - 2
            NewObj.Args.Add(aTextClip(i))
        Next


        ' The undo snapshot is taken before the block changes, so undo restores the state from
        ' before the paste.
        SetUndoItm(_cellLink.NumBlk)


        ' Items are read out, changed and then stored back into the network, and the network into
        ' Networks, so each change takes effect.
        NewNet = Networks(_cellLink.NumBlk)
        Dim bObj As s_LdrObj = NewNet.Item(_cellLink.Column, _cellLink.Row2)

        ' The action depends on what the target cell holds. A contact or a wire junction rejects
        ' the paste, an empty cell gets the object plus new wiring, and any other cell is
        ' overwritten.
        Select Case _cellLink.Valor

            Case E_DrawAs.Contact
                Exit Sub

            Case E_DrawAs._Ninguno
                'celda vacia

                If cll.NumBlk < 0 Or cll.NumBlk >= Networks.Count Then Exit Sub 'seguridad
                If _cellLink.Column >= NewNet.Ancho Or _cellLink.Row2 >= NewNet.Alto Then Exit Sub 'seguridad

                ' A new object in an empty cell gets the next value of the _ItmCnt counter; the
                ' overwrite branch keeps the ItmCnt read from the clipboard.
                NewObj.ItmCnt = _ItmCnt : _ItmCnt += 1

                NewNet.Item(_cellLink.Column, _cellLink.Row2) = NewObj
                Networks(_cellLink.NumBlk) = NewNet

                ' The left neighbour's shape gains a branch toward the new cell: Vertical2 becomes
                ' TeeDown, CornerUp becomes TeeLeft, TeeUp becomes Coil, and an empty cell becomes
                ' CornerDown, or TeeDown when it lies in the block's last column.
                cll = LadderGrid.Item(_mouseState.Col - 1, _mouseState.Row).Tag    'el elemento de la celda de la izquierda
                bObj = Nothing
                bObj = NewNet.Item(cll.Column, cll.Row2)
                Select Case cll.Valor

                    Case E_DrawAs.Vertical2
                        bObj.DrawAs = E_DrawAs.TeeDown

                    Case E_DrawAs.CornerUp
                        bObj.DrawAs = E_DrawAs.TeeLeft

                    Case E_DrawAs.TeeUp
                        bObj.DrawAs = E_DrawAs.Coil

                    Case E_DrawAs._Ninguno
                        bObj.DrawAs = E_DrawAs.CornerDown
                        If cll.Column = NewNet.Ancho - 1 Then bObj.DrawAs = E_DrawAs.TeeDown

                End Select

                NewNet.Item(cll.Column, cll.Row2) = bObj


                ' Walks up the left column from the row above the click, turning each empty cell
                ' into Vertical2 until it meets the first occupied cell. That cell is left in cll
                ' for the junction step below.
                For i = _mouseState.Row - 1 To 0 Step -1  'buscar hacia arriba un V
                    cll = LadderGrid.Item(_mouseState.Col - 1, i).Tag
                    Select Case cll.Valor

                        Case E_DrawAs._Ninguno
                            bObj = Nothing
                            ' A tag with negative Column or Row2 has no network item behind it.
                            ' The target is then the left column, one past the clicked cell's,
                            ' in the row of the cell found upward for the grid row whose Row2 is
                            ' 0, then rightward in that row for the first cell whose Column is 1.
                            If cll.Column < 0 Or cll.Row2 < 0 Then

                                ' NewX receives a grid row and NewY a grid column, as the later
                                ' Item(NewY, NewX) call shows. Each keeps 0 if its search finds no
                                ' match.
                                For n = _mouseState.Row To 0 Step -1  ' buscar hacia arriba el cable horizontal mas alto
                                    clH = LadderGrid.Item(_mouseState.Col, n).Tag  'el elemento de la fila actual del cable
                                    If clH.Row2 = 0 Then
                                        NewX = n   'linea de cableado maximo hacia arriba
                                        Exit For
                                    End If
                                Next

                                For n = _mouseState.Col To LadderGrid.Columns.Count - 1   'buscar objeto a pegar hacia la derecha de la entrada al cableado
                                    clH = LadderGrid.Item(n, NewX).Tag  'el elemento de la fila actual del cable
                                    If clH.Column = 1 Then
                                        NewY = n
                                        Exit For
                                    End If
                                Next

                                clH = LadderGrid.Item(NewY, NewX).Tag
                                cll.Column = _cellLink.Column + 1
                                cll.Row2 = clH.Row2

                            End If

                            bObj = NewNet.Item(cll.Column, cll.Row2)
                            bObj.DrawAs = E_DrawAs.Vertical2
                            NewNet.Item(cll.Column, cll.Row2) = bObj

                        Case Else : Exit For

                    End Select
                Next

                ' cll is now the occupied cell that stopped the upward walk, or the row-0 cell if
                ' every cell above was empty. Its shape gets a downward branch: CornerDown becomes
                ' TeeDown, TeeLeft becomes Coil, Contact becomes TeeRight, CornerUp becomes TeeUp,
                ' and TeeUp stays as it is.
                bObj = Nothing
                bObj = NewNet.Item(cll.Column, cll.Row2)

                Select Case cll.Valor

                    Case E_DrawAs.CornerDown
                        bObj.DrawAs = E_DrawAs.TeeDown

                    Case E_DrawAs.TeeLeft
                        bObj.DrawAs = E_DrawAs.Coil

                    Case E_DrawAs.Contact
                        bObj.DrawAs = E_DrawAs.TeeRight

                    Case E_DrawAs.CornerUp
                        bObj.DrawAs = E_DrawAs.TeeUp

                    Case E_DrawAs.TeeUp

                End Select

                NewNet.Item(cll.Column, cll.Row2) = bObj


                ' The right neighbour is handled in the mirrored way: Vertical2 becomes TeeUp,
                ' CornerDown becomes TeeLeft, TeeDown becomes Coil, and an empty cell becomes
                ' CornerUp.
                cll = LadderGrid.Item(_mouseState.Col + 1, _mouseState.Row).Tag    'el elemento de la celda de la derecha
                bObj = Nothing
                bObj = NewNet.Item(cll.Column, cll.Row2)
                Select Case cll.Valor

                    Case E_DrawAs.Vertical2
                        bObj.DrawAs = E_DrawAs.TeeUp

                    Case E_DrawAs.CornerDown
                        bObj.DrawAs = E_DrawAs.TeeLeft

                    Case E_DrawAs.TeeDown
                        bObj.DrawAs = E_DrawAs.Coil

                    Case E_DrawAs._Ninguno
                        bObj.DrawAs = E_DrawAs.CornerUp

                End Select

                NewNet.Item(cll.Column, cll.Row2) = bObj


                ' Same upward walk as on the left, but in the right column and without the search
                ' for cells that have no network item.
                For i = _mouseState.Row - 1 To 0 Step -1  'buscar hacia arriba el V
                    cll = LadderGrid.Item(_mouseState.Col + 1, i).Tag
                    Select Case cll.Valor

                        Case E_DrawAs._Ninguno
                            bObj = Nothing
                            bObj = NewNet.Item(cll.Column, cll.Row2)
                            bObj.DrawAs = E_DrawAs.Vertical2
                            NewNet.Item(cll.Column, cll.Row2) = bObj

                        Case Else : Exit For

                    End Select
                Next

                bObj = Nothing
                bObj = NewNet.Item(cll.Column, cll.Row2)

                Select Case cll.Valor

                    Case E_DrawAs.CornerDown
                        bObj.DrawAs = E_DrawAs.TeeDown

                    Case E_DrawAs.TeeLeft
                        bObj.DrawAs = E_DrawAs.Coil

                    Case E_DrawAs.Contact
                        bObj.DrawAs = E_DrawAs.TeeRight

                    Case E_DrawAs.CornerUp
                        bObj.DrawAs = E_DrawAs.TeeUp

                    Case E_DrawAs.TeeUp

                End Select

                NewNet.Item(cll.Column, cll.Row2) = bObj

                ' Exit Select skips the remaining cases but still reaches the redraw and the
                ' Modificado event below.
                Networks(_cellLink.NumBlk) = NewNet
                Exit Select



            Case E_DrawAs.TeeDown, E_DrawAs.CornerDown, E_DrawAs.TeeUp, E_DrawAs.TeeLeft, E_DrawAs.CornerUp, E_DrawAs.TeeRight
                Exit Sub

            Case Else
                ' Overwrites the existing object in place; the surrounding wiring is not touched.
                NewNet.Item(_cellLink.Column, _cellLink.Row2) = NewObj
                Networks(_cellLink.NumBlk) = NewNet


        End Select

        ' The whole block is redrawn, because neighbouring cells changed as well as the target
        ' cell.
        DibuBlk(_cellLink.NumBlk, False, -1)
        ToolsLdrSelect()
        RaiseEvent Modificado(Me.Name)
    End Sub

    ''' <summary>
    ''' Pastes a block parsed from text. On an ordinary cell the new block is inserted after the
    ''' clicked block. On the header row of a block it replaces that block but keeps the old name.
    ''' On a row with no block it is appended at the end.
    ''' </summary>
    Private Sub PasteBlk(sBlk As String)
        Dim i As Integer
        Dim NNet As s_LdrNet = Txt_2_Blk(sBlk)
        Dim cll As CellLink = LadderGrid.Item(_mouseState.Col, _mouseState.Row).Tag


        ' A name that already exists, compared without regard to case, gets a numbered suffix so
        ' block names stay distinct.
        If cll.Valor <> E_DrawAs._Ninguno And Not cll.Valor = E_DrawAs.HeaderText Then

            For Each Net As s_LdrNet In Networks
                If String.Compare(Net.Nombre, NNet.Nombre, True) = 0 Then
                    NNet.Nombre = AutoNameBlkOnAdd(NNet.Nombre)
                    Exit For
                End If
            Next

            Networks.Insert(cll.NumBlk + 1, NNet)

            SetUndoBlkByErase(_cellLink.NumBlk + 1)

            ' The grid row just below the clicked block: the block's top grid Y plus its height.
            ' One more row than the new block's height is inserted there, and RetagCells then
            ' refreshes the cell tags before drawing.
            Dim NewY As Integer = BlockToGridCoordinates(Networks(cll.NumBlk).Ancho - 1, 0, cll.NumBlk).Y + Networks(cll.NumBlk).Alto
            Dim SizeY As Integer = NNet.Alto

            LadderGrid.Rows.Insert(NewY, NNet.Alto + 1)
            RetagCells()

            DibuBlk(cll.NumBlk + 1, True, NewY)

            RaiseEvent Modificado(Me.Name)

        Else

            ' This branch only looks at column 0 of the clicked row, which tells a header row
            ' apart from a row outside any block.
            If cll.Valor = E_DrawAs._Ninguno Or cll.Valor = E_DrawAs.HeaderText Then

                cll = LadderGrid.Item(0, _mouseState.Row).Tag

                If cll.Valor = E_DrawAs.HeaderText Then
                    ' Replaces the block in place. The old grid rows are removed, Alto + 1 of them
                    ' because the loop runs 0 To SizeY. Then rows for the new block's height plus
                    ' one are inserted at the same Y.
                    Dim Name As String = Networks(cll.NumBlk).Nombre
                    Dim NewY As Integer = BlockToGridCoordinates(-1, -1, cll.NumBlk).Y
                    Dim SizeY As Integer = Networks(cll.NumBlk).Alto

                    SetUndoItm(_cellLink.NumBlk)


                    Networks.RemoveAt(cll.NumBlk)
                    NNet.Nombre = Name
                    Networks.Insert(cll.NumBlk, NNet)

                    For i = 0 To SizeY
                        LadderGrid.Rows.RemoveAt(NewY)
                    Next

                    LadderGrid.Rows.Insert(NewY, Networks(cll.NumBlk).Alto + 1)
                    RetagCells()

                    DibuBlk(cll.NumBlk, False, NewY)

                    RaiseEvent Modificado(Me.Name)
                    Exit Sub
                End If

                ' A negative NumBlk means the row belongs to no block, so the pasted block is
                ' appended to the end of Networks.
                If cll.NumBlk < 0 Then

                    For Each Net As s_LdrNet In Networks
                        If String.Compare(Net.Nombre, NNet.Nombre, True) = 0 Then
                            NNet.Nombre = AutoNameBlkOnAdd(NNet.Nombre)
                            Exit For
                        End If
                    Next
                    Networks.Add(NNet)

                    SetUndoBlkByErase(Networks.Count - 1)

                    ' Drawing starts one row past the previous last block, at its top Y plus its
                    ' height plus one. When the new block is the only one, SizeY is 0.
                    Dim NewY As Integer = BlockToGridCoordinates(-1, -1, Networks.Count - 2).Y
                    Dim SizeY As Integer

                    If Networks.Count = 1 Then
                        SizeY = 0
                    Else
                        SizeY = Networks(Networks.Count - 2).Alto
                    End If

                    DibuBlk(Networks.Count - 1, False, NewY + SizeY + 1)

                    RaiseEvent Modificado(Me.Name)

                End If

            End If

        End If


    End Sub

    ''' <summary>
    ''' Builds Name_0, Name_1 and so on, and returns the first one that matches no existing block
    ''' name, ignoring case. For example, with blocks MAIN and main_0, "MAIN" gives MAIN_1. The
    ''' suffix starts at _0 even when Name itself is free.
    ''' </summary>
    Private Function AutoNameBlkOnAdd(Name As String) As String
        Dim i As Integer = 0
        Dim s_nomNet As String
        Dim aNombres As New List(Of String)
        For Each Net As s_LdrNet In Networks
            aNombres.Add(Net.Nombre.ToUpper)
        Next

        Do
            s_nomNet = Name & "_" & i.ToString
            If aNombres.IndexOf(s_nomNet.ToUpper) < 0 Then Exit Do
            i += 1
        Loop

        Return s_nomNet
    End Function


    ''' <summary>
    ''' Raises BucarEquGrid for the selected instruction, using the value of ArgToDraw. With 0 it
    ''' sends the first argument, if there is one. With 1 it sends the first argument unless that
    ''' argument is numeric. With any other value the user picks an argument in FormArgSel, and the
    ''' choice is sent without lowercasing.
    ''' </summary>
    Private Sub mnBuscarEQU_Click(sender As System.Object, e As System.EventArgs) Handles mnBuscarEQU.Click
        If _cellLink.NumBlk < 0 Then Exit Sub
        Dim Inst As s_LdrObj = Networks(_cellLink.NumBlk).Item(_cellLink.Column, _cellLink.Row2)

        Select Case Inst.ArgToDraw
            Case 0
                '0 = bit/interrupt
                If Inst.Args.Count > 0 Then
                    RaiseEvent BucarEquGrid(Inst.Args.Item(0).ToLower)
                End If

            Case 1
                '1 = int arg
                If IsNumeric(Inst.Args.Item(0)) Then Exit Sub
                RaiseEvent BucarEquGrid(Inst.Args.Item(0).ToLower)

            Case Else
                Dim FSA As New FormArgSel

                FSA._Set_Inst(Inst)

                If FSA.ShowDialog = DialogResult.Cancel Then
                    FSA.Dispose()
                    Exit Sub
                End If

                RaiseEvent BucarEquGrid(FSA._SelectedArg)

                FSA.Dispose()

        End Select
    End Sub

    Private Sub mnBuscarEQUs_Click(sender As System.Object, e As System.EventArgs) Handles mnBuscarEQUs.Click
    End Sub

    ''' <summary>
    ''' With one argument, the search is raised at once and no submenu is built. With more, each
    ''' non-numeric argument becomes a dropdown item wired to mnBuscarEQUs_DDI_Click. Items added
    ''' here stay until mnBuscarEQUs_remove clears them.
    ''' </summary>
    Private Sub mnBuscarEQUs_DropDownOpening(sender As Object, e As System.EventArgs) Handles mnBuscarEQUs.DropDownOpening
        If _cellLink.NumBlk < 0 Then Exit Sub
        Dim Inst As s_LdrObj = Networks(_cellLink.NumBlk).Item(_cellLink.Column, _cellLink.Row2)

        Select Case Inst.Args.Count
            Case 0

            Case 1
                If IsNumeric(Inst.Args(0)) Then Exit Sub
                RaiseEvent BucarEquGrid(Inst.Args(0).ToLower)

            Case Else

                For i As Integer = 0 To Inst.Args.Count - 1
                    'rellenar con los args si no esta vacio y es string
                    If IsNumeric(Inst.Args(i)) Then Continue For
                    mnBuscarEQUs.DropDownItems.Add(Inst.Args(i))
                    AddHandler mnBuscarEQUs.DropDownItems(mnBuscarEQUs.DropDownItems.Count - 1).Click, AddressOf mnBuscarEQUs_DDI_Click
                Next

        End Select
    End Sub

    Private Sub mnBuscarEQUs_DDI_Click(sender As Object, e As System.EventArgs)
        ' Searches for the text of the clicked dropdown item, lowercased. The text is read
        ' late-bound from sender.
        RaiseEvent BucarEquGrid(sender.text.ToLower)
    End Sub

    ''' <summary>
    ''' Detaches the click handler from every item before removing them. Removal runs from the last
    ''' index down, so the indices still to be removed stay valid.
    ''' </summary>
    Private Sub mnBuscarEQUs_remove()
        With Me.mnBuscarEQUs

            If Not .HasDropDownItems Then Exit Sub
            For i As Integer = 0 To .DropDownItems.Count - 1
                Dim item As ToolStripItem = .DropDownItems(i)
                RemoveHandler item.Click, AddressOf mnBuscarEQUs_DDI_Click
            Next

            For i As Integer = .DropDownItems.Count - 1 To 0 Step -1
                .DropDownItems.RemoveAt(i)
            Next

        End With
    End Sub

    ''' <summary>
    ''' Opens a FormBlockView that shows the selected block's raw items. Each cell shows the DrawAs
    ''' name and the arguments, and its tooltip adds ItmCnt, Tipo and the argument count.
    ''' </summary>
    Private Sub lstBlks_Click(sender As Object, e As EventArgs) Handles BlockList.Click
        If BlockList.SelectedIndex < 0 Then Exit Sub

        Dim i, n As Integer
        Dim sDgvLdr, sItem, sDrawAs As String
        Dim ColorA As Color
        Dim bBold As Boolean
        Dim FontB As New Font("Arial", 9, FontStyle.Bold)
        Dim FontN As New Font("Arial", 9, FontStyle.Regular)
        Dim frm As New FormBlockView
        Dim bFont As Font
        Dim nBlk As Integer = BlockList.SelectedIndex
        Dim Net As s_LdrNet = Networks(nBlk)

        ' The loop covers a fixed 16 by 71 range, whatever the block's Ancho and Alto, so both the
        ' form's grid and the block's items must accept those indices.
        For Y As Integer = 0 To 15
            For X As Integer = 0 To 70
                sItem = ""
                sDgvLdr = "ItmCnt: " & (Net.Item(X, Y).ItmCnt).ToString & vbCrLf
                sDgvLdr &= "Tipo:   " & (Net.Item(X, Y).Tipo).ToString & vbCrLf
                Select Case X And 1
                    Case 0
                        bBold = False
                        bFont = FontN
                    Case 1
                        bBold = True
                        bFont = FontB
                End Select
                sDrawAs = Net.Item(X, Y).DrawAs.ToString
                ' Empty items are shown in gray by comparing the enum's name text.
                If sDrawAs = "_Ninguno" Then
                    ColorA = Color.Gray
                    bFont = FontN
                Else
                    ColorA = Color.Black
                End If
                If IsNothing(Net.Item(X, Y).Args) Then
                    sDgvLdr &= "Args:   0" & vbCrLf
                Else
                    sDgvLdr &= "Args:   " & Net.Item(X, Y).Args.Count.ToString & vbCrLf
                    For n = 0 To Net.Item(X, Y).Args.Count - 1
                        sItem &= "  " & Net.Item(X, Y).Args.Item(n) & vbCrLf
                    Next
                    sDgvLdr &= sItem
                End If

                frm.dgvLdr.Rows(Y).Cells(X).Value = sDrawAs & vbCrLf & sItem
                frm.dgvLdr.Rows(Y).Cells(X).ToolTipText = sDgvLdr
            Next
        Next

        FontB.Dispose()
        FontN.Dispose()

        frm.dgvLdr.Visible = True

        frm.Show()
    End Sub

    Private Sub lstBlks_SelectedIndexChanged(sender As Object, e As EventArgs) Handles BlockList.SelectedIndexChanged
    End Sub

#End Region

    ''' <summary>
    ''' Removes the vertical link in the column stored in MenuCableadoL, between UpperRow and
    ''' LowerRow. The top end loses its downward branch: TeeRight becomes Contact and Coil becomes
    ''' TeeLeft. Cells in between are emptied. The bottom end loses its upward branch: TeeLeft
    ''' becomes Contact and Coil becomes TeeRight.
    ''' </summary>
    Private Sub mnDesconectarAbajo_Click(sender As System.Object, e As System.EventArgs) Handles mnDesconectarAbajo.Click
        Dim IdxLd As Integer

        Dim CllValIni As CellLink = LadderGrid.Item(MenuCableadoL.Column, MenuCableadoL.UpperRow).Tag
        Dim CllValFin As CellLink = LadderGrid.Item(MenuCableadoL.Column, MenuCableadoL.LowerRow).Tag
        Dim Cll As CellLink
        Dim sLdr As s_LdrNet

        sLdr = Networks(CllValIni.NumBlk)

        ' Each change is written both to the CellLink copy, which is stored back into the cell's
        ' Tag, and to the network item, and then only that cell is redrawn.
        If CllValIni.Valor = E_DrawAs.TeeRight Then
            CllValIni.Valor = E_DrawAs.Contact
            LadderGrid.Item(MenuCableadoL.Column, MenuCableadoL.UpperRow).Tag = CllValIni
            sLdr.Item(CllValIni.Column, CllValIni.Row2).DrawAs = E_DrawAs.Contact
            Dibu(LadderGrid.Item(MenuCableadoL.Column, MenuCableadoL.UpperRow))
        End If

        If CllValIni.Valor = E_DrawAs.Coil Then
            CllValIni.Valor = E_DrawAs.TeeLeft
            LadderGrid.Item(MenuCableadoL.Column, MenuCableadoL.UpperRow).Tag = CllValIni
            sLdr.Item(CllValIni.Column, CllValIni.Row2).DrawAs = E_DrawAs.TeeLeft
            Dibu(LadderGrid.Item(MenuCableadoL.Column, MenuCableadoL.UpperRow))
        End If


        For IdxLd = MenuCableadoL.UpperRow + 1 To MenuCableadoL.LowerRow - 1
            Cll = LadderGrid.Item(MenuCableadoL.Column, IdxLd).Tag
            Cll.Valor = E_DrawAs._Ninguno
            LadderGrid.Item(MenuCableadoL.Column, IdxLd).Tag = Cll
            ' The network column is taken from the top cell, because every cell of the link lies
            ' in the same grid column.
            sLdr.Item(CllValIni.Column, Cll.Row2).DrawAs = E_DrawAs._Ninguno
            Dibu(LadderGrid.Item(MenuCableadoL.Column, IdxLd))
        Next


        If CllValFin.Valor = E_DrawAs.TeeLeft Then
            CllValFin.Valor = E_DrawAs.Contact
            LadderGrid.Item(MenuCableadoL.Column, MenuCableadoL.LowerRow).Tag = CllValFin
            sLdr.Item(CllValFin.Column, CllValFin.Row2).DrawAs = E_DrawAs.Contact
            Dibu(LadderGrid.Item(MenuCableadoL.Column, MenuCableadoL.LowerRow))
        End If

        If CllValFin.Valor = E_DrawAs.Coil Then
            CllValFin.Valor = E_DrawAs.TeeRight
            LadderGrid.Item(MenuCableadoL.Column, MenuCableadoL.LowerRow).Tag = CllValFin
            sLdr.Item(CllValFin.Column, CllValFin.Row2).DrawAs = E_DrawAs.TeeRight
            Dibu(LadderGrid.Item(MenuCableadoL.Column, MenuCableadoL.LowerRow))
        End If


    End Sub

    ''' <summary>
    ''' Does the same as mnDesconectarAbajo_Click, but reads its column and rows from MenuCableadoH.
    ''' </summary>
    Private Sub mnDeconectarArriba_Click(sender As System.Object, e As System.EventArgs) Handles mnDeconectarArriba.Click
        Dim IdxLd As Integer

        Dim CllValIni As CellLink = LadderGrid.Item(MenuCableadoH.Column, MenuCableadoH.UpperRow).Tag
        Dim CllValFin As CellLink = LadderGrid.Item(MenuCableadoH.Column, MenuCableadoH.LowerRow).Tag
        Dim Cll As CellLink
        Dim sLdr As s_LdrNet

        sLdr = Networks(CllValIni.NumBlk)

        If CllValIni.Valor = E_DrawAs.TeeRight Then
            CllValIni.Valor = E_DrawAs.Contact
            LadderGrid.Item(MenuCableadoH.Column, MenuCableadoH.UpperRow).Tag = CllValIni
            sLdr.Item(CllValIni.Column, CllValIni.Row2).DrawAs = E_DrawAs.Contact
            Dibu(LadderGrid.Item(MenuCableadoH.Column, MenuCableadoH.UpperRow))
        End If

        If CllValIni.Valor = E_DrawAs.Coil Then
            CllValIni.Valor = E_DrawAs.TeeLeft
            LadderGrid.Item(MenuCableadoH.Column, MenuCableadoH.UpperRow).Tag = CllValIni
            sLdr.Item(CllValIni.Column, CllValIni.Row2).DrawAs = E_DrawAs.TeeLeft
            Dibu(LadderGrid.Item(MenuCableadoH.Column, MenuCableadoH.UpperRow))
        End If


        For IdxLd = MenuCableadoH.UpperRow + 1 To MenuCableadoH.LowerRow - 1
            Cll = LadderGrid.Item(MenuCableadoH.Column, IdxLd).Tag
            Cll.Valor = E_DrawAs._Ninguno
            LadderGrid.Item(MenuCableadoH.Column, IdxLd).Tag = Cll
            sLdr.Item(CllValIni.Column, Cll.Row2).DrawAs = E_DrawAs._Ninguno
            Dibu(LadderGrid.Item(MenuCableadoH.Column, IdxLd))
        Next


        If CllValFin.Valor = E_DrawAs.TeeLeft Then
            CllValFin.Valor = E_DrawAs.Contact
            LadderGrid.Item(MenuCableadoH.Column, MenuCableadoH.LowerRow).Tag = CllValFin
            sLdr.Item(CllValFin.Column, CllValFin.Row2).DrawAs = E_DrawAs.Contact
            Dibu(LadderGrid.Item(MenuCableadoH.Column, MenuCableadoH.LowerRow))
        End If

        If CllValFin.Valor = E_DrawAs.Coil Then
            CllValFin.Valor = E_DrawAs.TeeRight
            LadderGrid.Item(MenuCableadoH.Column, MenuCableadoH.LowerRow).Tag = CllValFin
            sLdr.Item(CllValFin.Column, CllValFin.Row2).DrawAs = E_DrawAs.TeeRight
            Dibu(LadderGrid.Item(MenuCableadoH.Column, MenuCableadoH.LowerRow))
        End If

    End Sub

End Class
