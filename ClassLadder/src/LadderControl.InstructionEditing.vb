' Places and edits instruction objects in a ladder network. The instruction is chosen by the draw
' style in a menu tag and looked up by name in the compiler's description. EditCreateObjLdr works
' only on odd grid columns and hands new objects to InsertRight or InsertLeft. MnObjOut puts a new
' object in the first free row of network column 1 and rewires the connector cells in columns 0
' and 2. Both follow the same order: resolve the instruction, find the clicked cell's CellLink,
' run the type-change or argument dialogs, take an undo snapshot with SetUndoItm, write the
' object, redraw and raise Modificado, so a cancelled dialog leaves the network and undo history
' unchanged.
Imports CompilaCPx
Imports ClassInstDesc

Partial Public Class LadderControl
    Inherits UserControl

#Region " Declaraciones "

#End Region

    ''' <summary>
    ''' With EditMode the existing object is changed in place; otherwise a new one is created. When
    ''' editing, CambiarTipo picks the variant dialog and skips the argument dialog, so one call
    ''' runs only one of the two. Changes are made on the result of Clone_LdrObj and written back
    ''' only after every dialog has succeeded.
    ''' </summary>
    Private Sub EditCreateObjLdr(CambiarTipo As Boolean, MTag As s_ROM_2_Menu, Optional EditMode As Boolean = False)
        Dim DrawAs As E_DrawAs = MTag.DrawAs
        Dim LdrNet As s_LdrNet
        Dim LdrObj As s_LdrObj
        Dim PermiteOR As Boolean = True
        Dim inst As ClassInstruccion
        Dim sDraw As String = DrawAsName(DrawAs)
        Dim I, APSB, ArgIni As Integer
        ' The first character of the style name is dropped before the lookup; further down,
        ' DrawAsFromName rebuilds a style from "_" plus a bare name, so names here are handled
        ' without that prefix.
        sDraw = sDraw.Substring(1)

        ' A failed lookup is reported with the name and ends the call before any cell or network
        ' is touched.
        Try
            inst = _compiler.Desc.Inst(sDraw)
            inst.DrawAs = DrawAs
            ' The Is_LDR_ORable flag decides whether OR-connected variants may be offered in the type
            ' dialog.
            PermiteOR = inst.OR_able

        Catch ex As Exception
            MessageBox.Show("Error: " & sDraw, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        ' The clicked cell is saved in _CellEvt, so its CellLink can be read again from the same
        ' cell once the dialogs close.
        _CellEvt.X = _mouseState.Col
        _CellEvt.Y = _mouseState.Row

        _cellLink = CType(LadderGrid.Item(_CellEvt.X, _CellEvt.Y).Tag, CellLink)

        LdrNet = Networks(_cellLink.NumBlk)
        ' A network whose height has reached the upper bound of its row dimension has no room for
        ' another object; editing is still allowed because it replaces an object in place.
        If LdrNet.Alto >= LdrNet.Item.GetUpperBound(1) And Not EditMode Then
            RaiseEvent LLenoVertical()
            Exit Sub
        End If

        ' Net effect: even columns return here and odd ones continue; for example, Col 3 And 1 = 1
        ' passes, while Col 4 And 1 = 0 exits.
        If (_mouseState.Col And 1) <> 1 Then
            If (_mouseState.Col And 1) = 0 Then
                Exit Sub
            End If
        End If

        If EditMode Then
            LdrObj = Clone_LdrObj(LdrNet.Item(_cellLink.Column, _cellLink.Row2))

            ' OR-connected variants are offered only when the cell is OR-connected and the
            ' instruction allows OR; the fourth argument tells the dialog whether the object sits
            ' in network column 1.
            If CambiarTipo Then
                Dim frmFET As New FormEditType
                Dim isOR As Boolean
                isOR = Is_OR_connected()
                isOR = isOR And PermiteOR

                FET_Fill_Variants(frmFET, inst, isOR, _cellLink.Column = 1, False)

                ' The current instruction is preselected so the list opens on it. The dialog's
                ' view mode is restored from the last use and saved back on both cancel and OK.
                I = frmFET.LstDrawName.IndexOf(inst.Nombre)
                If I >= 0 Then
                    frmFET.lstvVar.Items(I).EnsureVisible()
                    frmFET.lstvVar.Items(I).Selected = True
                    frmFET.lstvVar.Items(I).Focused = True
                End If
                frmFET.ViewMode = _FET_ViewMode

                If frmFET.ShowDialog() = DialogResult.Cancel Then
                    _FET_ViewMode = frmFET.ViewMode
                    frmFET.Dispose()
                    Exit Sub
                End If

                ' The chosen variant's text serves as the instruction name for the new lookup and,
                ' with "_" added in front, as the draw-style name; this second lookup has no error
                ' handler.
                sDraw = frmFET.lstvVar.SelectedItems(0).Text

                LdrObj.DrawAs = DrawAsFromName("_" & sDraw)

                inst = _compiler.Desc.Inst(sDraw)
                inst.DrawAs = LdrObj.DrawAs

                ' Example: CantArgs 2, PreLoadInst 1, Args {"A", ""}. The first loop adds nothing,
                ' and the second visits indices 0 to 2, giving {"A", "???", "???"}, so every slot
                ' the new instruction uses shows a placeholder.
                APSB = LdrObj.Args.Count
                For I = APSB To inst.CantArgs - 1
                    LdrObj.Args.Add("???")
                Next

                ArgIni = inst.CantArgs - 1 + inst.PreLoadInst
                For I = 0 To ArgIni
                    If I < LdrObj.Args.Count Then
                        If LdrObj.Args(I) = "" Then LdrObj.Args(I) = "???"
                    Else
                        LdrObj.Args.Add("???")
                    End If
                Next

                ' PrevArg counts the preload arguments at the front of the list and ArgToDraw the
                ' visible ones; Tipo is recomputed from the new instruction's flags.
                LdrObj.PrevArg = inst.PreLoadInst
                LdrObj.ArgToDraw = CShort(inst.CantArgs)
                LdrObj.Tipo = Inst_FLAGS2LdrObjTyp(inst)

                _FET_ViewMode = frmFET.ViewMode

                frmFET.Dispose()

            End If
        Else
            ' A new object starts with six empty arguments.
            LdrObj.Args = New List(Of String)
            For I = 0 To 5
                LdrObj.Args.Add("")
            Next
        End If

        If Not CambiarTipo Then
            frmDOT = New FormDefObjTyp

            frmDOT.picObj.Image = inst.Imagen
            frmDOT.lbInstName.Text = inst.Nombre
            frmDOT.SetCompila(_compiler)
            frmDOT.Inst = inst
            '< si estoy editando paso los argumentos del objeto.
            If EditMode Then
                ' Example: CantArgs 2 with three stored arguments gives APSB 4; the loop then
                ' appends for indices 3 to 6, so the list ends with seven entries.
                APSB = 6 - inst.CantArgs
                If APSB > 0 AndAlso LdrObj.Args.Count < 6 Then
                    ArgIni = LdrObj.Args.Count
                    For I = ArgIni To 6
                        LdrObj.Args.Add("")
                    Next
                End If
                frmDOT.Args = LdrObj.Args
            End If
            '< fin considero fijo ese nro de argumentos, en un entorno serio

            If frmDOT.nVisibleArg = 0 Then
                frmDOT.cmdOk.PerformClick()
            Else
                If frmDOT.ShowDialog() = DialogResult.Cancel Then
                    frmDOT.Dispose()
                    Exit Sub
                End If
            End If

            ' The CellLink is read again from the cell saved before the dialog, not from the
            ' current mouse position.
            _cellLink = CType(LadderGrid.Item(_CellEvt.X, _CellEvt.Y).Tag, CellLink)

            LdrObj.DrawAs = frmDOT.DrawStyle
            LdrObj.ArgToDraw = frmDOT.ArgToDraw

            LdrObj.PrevArg = inst.PreLoadInst

            ' Example: nArg 2 and nPreInst 1 copy indices 0 to 2 from the form, overwriting
            ' existing entries and appending any past the end of the list.
            APSB = frmDOT.nArg - 1 + frmDOT.nPreInst
            For I = 0 To APSB
                If LdrObj.Args.Count > I Then
                    LdrObj.Args(I) = frmDOT.Args(I)
                Else
                    LdrObj.Args.Add(frmDOT.Args(I))
                End If
            Next
            '< esto es para el caso de que disminuya la cnt de args al re-ditar el obj.
            ArgIni = CInt(0US + inst.CantArgs + inst.PreLoadInst)
            APSB = ArgIni - 1
            ' Example: CantArgs 3, PreLoadInst 1 and ArgToDraw 1 give indices 0 to 3 with a limit
            ' of 2, so indices 2 and 3 are blanked.
            For I = 0 To APSB
                If I >= (LdrObj.ArgToDraw + LdrObj.PrevArg) Then
                    LdrObj.Args(I) = ""
                End If
            Next

            frmDOT.Dispose()
        End If

        _cellLink = CType(LadderGrid.Item(_mouseState.Col, _mouseState.Row).Tag, CellLink)

        ' The undo snapshot is taken only after every dialog has succeeded and before the network
        ' changes, so undo restores the block as it was before this edit.
        SetUndoItm(_cellLink.NumBlk)

        ' An edit replaces the object in its cell and redraws only that cell, after RetagCells
        ' refreshes the grid tags.
        If EditMode Then
            LdrNet.Item(_cellLink.Column, _cellLink.Row2) = LdrObj
            RetagCells()
            Dibu(LadderGrid.Item(_mouseState.Col, _mouseState.Row))
            RaiseEvent Modificado(Name)
            Exit Sub
        End If

        ' A new object gets the next sequence number from _ItmCnt and is typed Entrada whatever
        ' its flags say; AñadirALaDerecha decides the side of the clicked cell it goes on.
        LdrObj.ItmCnt = _ItmCnt : _ItmCnt += 1
        LdrObj.Tipo = e_LdrObjTyp.Entrada

        If AñadirALaDerecha Then
            InsertRight(LdrNet, LdrObj, _cellLink, False)
        Else
            InsertLeft(LdrNet, LdrObj, _cellLink, False)
        End If


        DibuAll()
        RaiseEvent Modificado(Name)

    End Sub

    ''' <summary>
    ''' Builds the type by OR-ing one bit for each of four flags, so several can combine; for
    ''' example, Is_LDR_In plus Is_LDR_Trans give Entrada Or Transp, and an instruction with none of
    ''' them gives NADA.
    ''' </summary>
    Public Function Inst_FLAGS2LdrObjTyp(Inst As ClassInstruccion) As e_LdrObjTyp
        Inst_FLAGS2LdrObjTyp = e_LdrObjTyp.NADA
        If CBool(Inst.FLAGS And ClassSubInstruccion.E_FLAGS.Is_LDR_In) Then
            Inst_FLAGS2LdrObjTyp = Inst_FLAGS2LdrObjTyp Or e_LdrObjTyp.Entrada
        End If
        If CBool(Inst.FLAGS And ClassSubInstruccion.E_FLAGS.Is_LDR_Out) Then
            Inst_FLAGS2LdrObjTyp = Inst_FLAGS2LdrObjTyp Or e_LdrObjTyp.Salida
        End If
        If CBool(Inst.FLAGS And ClassSubInstruccion.E_FLAGS.Is_LDR_STot) Then
            Inst_FLAGS2LdrObjTyp = Inst_FLAGS2LdrObjTyp Or e_LdrObjTyp.PsdoSal
        End If
        If CBool(Inst.FLAGS And ClassSubInstruccion.E_FLAGS.Is_LDR_Trans) Then
            Inst_FLAGS2LdrObjTyp = Inst_FLAGS2LdrObjTyp Or e_LdrObjTyp.Transp
        End If
    End Function

    ''' <summary>
    ''' Adds or edits an object in network column 1. It has no column-parity check, and its variant
    ''' dialog is never offered OR variants.
    ''' </summary>
    Private Sub MnObjOut(CambiarTipo As Boolean, MTag As s_ROM_2_Menu, Optional EditMode As Boolean = False)
        Dim LdrNet As s_LdrNet
        Dim inst As ClassInstruccion
        Dim DrawAs As E_DrawAs
        Dim I As Integer
        Dim LdrObj As s_LdrObj
        Dim sDraw As String

        If Networks(_cellLink.NumBlk).Alto >= Networks(_cellLink.NumBlk).Item.GetUpperBound(1) And Not EditMode Then
            RaiseEvent LLenoVertical()
            Exit Sub
        End If

        DrawAs = MTag.DrawAs
        sDraw = DrawAsName(DrawAs)
        sDraw = sDraw.Substring(1)

        Try
            inst = _compiler.Desc.Inst(sDraw)
            inst.DrawAs = DrawAs
        Catch ex As Exception
            MessageBox.Show("Error: " & sDraw, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        _CellEvt.X = _mouseState.Col
        _CellEvt.Y = _mouseState.Row

        _cellLink = CType(LadderGrid.Item(_CellEvt.X, _CellEvt.Y).Tag, CellLink)

        LdrNet = Networks(_cellLink.NumBlk)

        If EditMode Then
            LdrObj = Clone_LdrObj(LdrNet.Item(_cellLink.Column, _cellLink.Row2))

            If CambiarTipo Then
                Dim frmFET As New FormEditType
                FET_Fill_Variants(frmFET, inst, False, _cellLink.Column = 1, CambiarTipo)
                I = frmFET.LstDrawName.IndexOf(inst.Nombre)
                If I >= 0 Then
                    frmFET.lstvVar.Items(I).EnsureVisible()
                    frmFET.lstvVar.Items(I).Selected = True
                    frmFET.lstvVar.Items(I).Focused = True
                End If
                frmFET.ViewMode = _FET_ViewMode

                If frmFET.ShowDialog() = DialogResult.Cancel Then
                    _FET_ViewMode = frmFET.ViewMode
                    frmFET.Dispose()
                    Exit Sub
                End If

                sDraw = frmFET.lstvVar.SelectedItems(0).Text

                LdrObj.DrawAs = DrawAsFromName("_" & sDraw)


                inst = _compiler.Desc.Inst(sDraw)
                inst.DrawAs = LdrObj.DrawAs

                ' The list is padded with "???" up to index 6, so it always has at least seven
                ' entries; then every slot the instruction uses is made non-empty. Example: five
                ' arguments gain entries 5 and 6.
                Dim nArgs As Integer = LdrObj.Args.Count

                For I = nArgs To 6
                    LdrObj.Args.Add("???")
                Next
                Dim ArgIni = inst.CantArgs - 1 + inst.PreLoadInst
                For I = 0 To ArgIni
                    If I < LdrObj.Args.Count Then
                        If LdrObj.Args(I) = "" Then LdrObj.Args(I) = "???"
                    Else
                        LdrObj.Args.Add("???")
                    End If

                Next

                LdrObj.PrevArg = inst.PreLoadInst
                LdrObj.ArgToDraw = CShort(inst.CantArgs)
                LdrObj.Tipo = Inst_FLAGS2LdrObjTyp(inst)

                _FET_ViewMode = frmFET.ViewMode

                frmFET.Dispose()

            End If

        Else
            ' A new object here starts with seven empty arguments, indices 0 to 6.
            LdrObj.Args = New List(Of String)
            For I = 0 To 6
                LdrObj.Args.Add("")
            Next
        End If


        If Not CambiarTipo Then
            Dim sDstName As String

            ' When Is_Jump or Is_Call is set, the only argument is the name returned by
            ' EleccionDestinoSaltos; an empty name aborts before any undo entry is taken.
            If CBool(inst.FLAGS And (ClassSubInstruccion.E_FLAGS.Is_Jump Or ClassSubInstruccion.E_FLAGS.Is_Call)) Then
                sDstName = EleccionDestinoSaltos(LdrObj.Args(0))
                If sDstName = "" Then Exit Sub
                LdrObj.Args.Clear()
                LdrObj.Args.Add(sDstName)
            ElseIf inst.CantArgs = 0 Then
                sDstName = inst.Nombre
            Else
                frmDOT = New FormDefObjTyp

                frmDOT.picObj.Image = inst.Imagen
                frmDOT.lbInstName.Text = inst.Nombre
                frmDOT.SetCompila(_compiler)
                frmDOT.Inst = inst
                frmDOT.Args = LdrObj.Args

                ' Only the Store style enables the null-output box, and it is ticked in advance
                ' when the first argument is exactly "Null".
                If inst.DrawAs = E_DrawAs.Store Then
                    frmDOT.chkNullOut.Enabled = True
                    If LdrObj.Args(0) = "Null" Then frmDOT.chkNullOut.Checked = True
                End If

                ' When editing, the object is reloaded from its network cell in place of the clone
                ' taken earlier, and the dialog receives that object's argument list.
                If EditMode Then
                    _cellLink = CType(LadderGrid.Item(_CellEvt.X, _CellEvt.Y).Tag, CellLink)
                    LdrObj = LdrNet.Item(_cellLink.Column, _cellLink.Row2)
                    frmDOT.Args = LdrObj.Args
                End If

                If frmDOT.ShowDialog() = DialogResult.Cancel Then
                    frmDOT.Dispose()
                    Exit Sub
                End If

                _cellLink = CType(LadderGrid.Item(_CellEvt.X, _CellEvt.Y).Tag, CellLink)

                LdrObj.DrawAs = frmDOT.DrawStyle

                ' An nArg of 0 blanks every argument; otherwise the first nArg entries are copied
                ' from the form by index.
                If frmDOT.nArg = 0 Then
                    For I = 0 To LdrObj.Args.Count - 1
                        LdrObj.Args(I) = ""
                    Next
                Else
                    For I = 0 To frmDOT.nArg - 1
                        LdrObj.Args(I) = frmDOT.Args(I)
                    Next
                End If
                LdrObj.ArgToDraw = frmDOT.ArgToDraw

                frmDOT.Dispose()
            End If
        End If

        _cellLink = CType(LadderGrid.Item(_mouseState.Col, _mouseState.Row).Tag, CellLink)

        SetUndoItm(_cellLink.NumBlk)

        If EditMode Then
            LdrNet.Item(_cellLink.Column, _cellLink.Row2) = LdrObj
        Else
            LdrObj.ItmCnt = _ItmCnt : _ItmCnt += 1

            ' Rows are scanned for the first empty cell in column 1; the object goes there, and
            ' Exit For stops after one placement. If no row is free, nothing is placed.
            For I = 0 To LdrNet.Y_Bound - 1
                If LdrNet.Item(1, I).DrawAs = E_DrawAs._Ninguno Then
                    LdrNet.Item(1, I) = LdrObj

                    ' The column 0 connector becomes TeeUp when it was empty or Vertical2.
                    Select Case LdrNet.Item(0, I).DrawAs
                        Case E_DrawAs._Ninguno
                            LdrNet.Item(0, I).DrawAs = E_DrawAs.TeeUp
                        Case E_DrawAs.Vertical2
                            LdrNet.Item(0, I).DrawAs = E_DrawAs.TeeUp
                    End Select
                    ' In column 2, an empty cell becomes CornerDown and the cell above it is
                    ' joined: Contact to TeeRight, TeeLeft to Coil, CornerDown to TeeDown.
                    ' Otherwise Vertical2 becomes TeeDown, TeeUp becomes Coil and CornerUp becomes
                    ' TeeLeft.
                    Select Case LdrNet.Item(2, I).DrawAs
                        Case E_DrawAs._Ninguno
                            LdrNet.Item(2, I).DrawAs = E_DrawAs.CornerDown
                            Select Case LdrNet.Item(2, I - 1).DrawAs
                                Case E_DrawAs.Contact
                                    LdrNet.Item(2, I - 1).DrawAs = E_DrawAs.TeeRight
                                Case E_DrawAs.TeeLeft
                                    LdrNet.Item(2, I - 1).DrawAs = E_DrawAs.Coil
                                Case E_DrawAs.CornerDown
                                    LdrNet.Item(2, I - 1).DrawAs = E_DrawAs.TeeDown
                            End Select
                        Case E_DrawAs.Vertical2
                            LdrNet.Item(2, I).DrawAs = E_DrawAs.TeeDown
                        Case E_DrawAs.TeeUp
                            LdrNet.Item(2, I).DrawAs = E_DrawAs.Coil
                        Case E_DrawAs.CornerUp
                            LdrNet.Item(2, I).DrawAs = E_DrawAs.TeeLeft
                    End Select
                    Exit For
                End If
            Next
        End If
        ' The network is stored back in its slot in Networks.
        Networks(_cellLink.NumBlk) = LdrNet

        ' An edit redraws only its cell and then retags; a new object redraws the whole grid.
        ' Afterwards the selection moves to the cell under the mouse.
        If EditMode Then
            Dibu(LadderGrid.Item(_mouseState.Col, _mouseState.Row))
            RetagCells()
        Else
            DibuAll()
        End If

        Select_New_Cel(_mouseState.Col, _mouseState.Row)

        RaiseEvent Modificado(Name)
    End Sub

End Class
