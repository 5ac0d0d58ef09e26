Option Explicit On

Imports ClassInstDesc.ClassSubInstruccion

Partial Public Class LadderControl
    Inherits System.Windows.Forms.UserControl

    ' Internal Fcn.
    Private Sub FET_Fill_Variants(ByVal FET As FormEditType, ByVal Inst As ClassInstDesc.ClassInstruccion, ByVal OnlyOR As Boolean, ByVal IsOutZone As Boolean, Optional ByVal CambiarTipo As Boolean = False)
        'inicializar inslist para hardcore
        Dim g As E_Grupo = Inst.Grupo
        Dim showOuts As Boolean
        Dim showins As Boolean
        ' Exactly one zone is filled per call: outputs when IsOutZone is set, inputs otherwise.
        If IsOutZone Then showOuts = True : showins = False Else showOuts = False : showins = True


        ' Añadir todas las instrucciones según su grupo.Tipo 
        ' also called from LSC_ClausulaCmplx
        ' OnlyOr will show only instructions that can be used such as in a OR element
        FET.LstDrawName.Clear()
        Dim hay_un_CALL_en_las_salidas As Boolean
        If showOuts Then
            hay_un_CALL_en_las_salidas = Outs_has_call()
            ' When only the type of an existing CALL is being changed, the check is dropped so
            ' CALL, CALC and CALNC stay in the list to switch between.
            If CambiarTipo Then hay_un_CALL_en_las_salidas = False ' permitir cambiar de CALL a CALC o CALNC
            For Each ItmInst As ClassInstDesc.ClassInstruccion In _compiler.Desc.Inst.Values
                'only entries allowed sometimes work just for outputs zone but we are safe
                If (ItmInst.FLAGS And ClassInstDesc.Flags.FlagGroups.cByEntradas) Then
                    'only instructions wich can be placed in the output zone
                    If ((ItmInst.FLAGS And ClassInstDesc.Flags.FlagGroups.cNo_Salidas) = ClassInstDesc.Flags.FlagGroups.cNo_Salidas) Then Continue For
                    'Calls (or nested subroutine can not be nested between them; inhibit CALL, CALC or CALCN
                    If hay_un_CALL_en_las_salidas Then
                        'no mas de un CALL, un CALL por cada rama (linea), excluye los de Salida...
                        Select Case ItmInst.Nombre
                            ' If any call or jump already sits in the outputs column, all six call
                            ' and jump instructions are left out, not only the one that is
                            ' present.
                            Case "CAL", "CALC", "CALNC", "JMP", "JMPC", "JMPNC" 'no registre estas instrucciones
                                Continue For
                        End Select
                    End If

                    Try 'avoid repeated names
                        ' If adding the instruction's own image throws, picFolderNone's image is
                        ' stored under the same key, so the list item still has an image to show.
                        FET.imgTodisplay.Images.Add(ItmInst.Nombre, ItmInst.Imagen)
                    Catch ex As Exception
                        'nothing to do...
                        FET.imgTodisplay.Images.Add(ItmInst.Nombre, picFolderNone.Image)
                    End Try
                    ' The second argument is the image key, which ties the item to the image added
                    ' just above under the same name.
                    FET.lstvVar.Items.Add(ItmInst.Nombre, ItmInst.Nombre)
                    ' LstDrawName and LstDesc are appended in the same order as lstvVar, so one
                    ' index finds the name and description of a list item.
                    FET.LstDrawName.Add(ItmInst.Nombre)
                    FET.LstDesc.Add(ItmInst.Descripcion)
                End If
            Next
            ' The count is taken from the whole lstvVar list at this point.
            FET.Text &= " - items: " & FET.lstvVar.Items.Count.ToString
        End If 'showOuts

        If showins = True Then 'ok:1 2 5 6 8 9 10 12 13 14 15 16
            'select only OR compatible Instructions 
            Dim ldr_obj As s_LdrObj = Networks(_cellLink.NumBlk).Item(_cellLink.Column, _cellLink.Row2)
            Dim ldrObj_has_one_arg As Boolean
            ' This is True only when the first argument is the literal "???". An object with no
            ' arguments leaves it False and falls through to the group filter below.
            If ldr_obj.Args.Count > 0 Then ldrObj_has_one_arg = (ldr_obj.Args(0) = "???")
            If ldrObj_has_one_arg Then
                'add ALL Instructions wich can be placed directly or in a branch
                For Each ItmInst As ClassInstDesc.ClassInstruccion In _compiler.Desc.Inst.Values
                    'only instructions wich can be placed directly 
                    If (ItmInst.FLAGS And ClassInstDesc.Flags.FlagGroups.cNo_Entradas) Then Continue For
                    'can be placed in a branch ?
                    If ((ItmInst.FLAGS And ClassInstDesc.Flags.FlagGroups.cLdrMask)) <> ClassInstDesc.Flags.FlagGroups.cLdrMask Then Continue For
                    'test only compatible instructions 
                    If OnlyOR Then
                        ' With OnlyOR, only instructions carrying the cOR_Entrada bit are offered.
                        If ((ItmInst.FLAGS And ClassInstDesc.Flags.FlagGroups.cOR_Entrada) = 0) Then Continue For
                    End If
                    Try 'avoid repeated names
                        FET.imgTodisplay.Images.Add(ItmInst.Nombre, ItmInst.Imagen)
                    Catch ex As Exception
                        'nothing to do...
                        FET.imgTodisplay.Images.Add(ItmInst.Nombre, picFolderNone.Image)
                    End Try
                    FET.lstvVar.Items.Add(ItmInst.Nombre, ItmInst.Nombre)
                    FET.LstDrawName.Add(ItmInst.Nombre)
                    FET.LstDesc.Add(ItmInst.Descripcion)
                Next
                ' Leaving here skips the group filter and the item count added to the title below.
                Exit Sub
            End If


            'Not a Normal Entry object, 
            For Each ItmInst As ClassInstDesc.ClassInstruccion In _compiler.Desc.Inst.Values
                'only instructions wich can be placed directly or in a branch
                If (ItmInst.FLAGS And ClassInstDesc.Flags.FlagGroups.cNo_Entradas) Then Continue For 'not direct instruction
                'can be placed in a branch ?
                If ((ItmInst.FLAGS And ClassInstDesc.Flags.FlagGroups.cLdrMask)) <> ClassInstDesc.Flags.FlagGroups.cLdrMask Then Continue For
                'test only compatible instructions 
                If OnlyOR Then
                    If ((ItmInst.FLAGS And ClassInstDesc.Flags.FlagGroups.cOR_Entrada) = 0) Then Continue For
                End If
                'add only same group instructions
                Select Case Inst.Grupo
                    Case 1 'Entradas_binarias 
                        'add ALL Instructions
                        Try 'avoid repeated names
                            FET.imgTodisplay.Images.Add(ItmInst.Nombre, ItmInst.Imagen)
                        Catch ex As Exception
                            'nothing to do...
                            FET.imgTodisplay.Images.Add(ItmInst.Nombre, picFolderNone.Image)
                        End Try
                        FET.lstvVar.Items.Add(ItmInst.Nombre, ItmInst.Nombre)
                        FET.LstDrawName.Add(ItmInst.Nombre)
                        FET.LstDesc.Add(ItmInst.Descripcion)
                    Case 10 'Entradas directas
                        'add ALL Instructions
                        Try 'avoid repeated names
                            FET.imgTodisplay.Images.Add(ItmInst.Nombre, ItmInst.Imagen)
                        Catch ex As Exception
                            'nothing to do...
                            FET.imgTodisplay.Images.Add(ItmInst.Nombre, picFolderNone.Image)
                        End Try
                        FET.lstvVar.Items.Add(ItmInst.Nombre, ItmInst.Nombre)
                        FET.LstDrawName.Add(ItmInst.Nombre)
                        FET.LstDesc.Add(ItmInst.Descripcion)
                    Case 3 'Relacionales
                        'add ALL Instructions
                        Try 'avoid repeated names
                            FET.imgTodisplay.Images.Add(ItmInst.Nombre, ItmInst.Imagen)
                        Catch ex As Exception
                            'nothing to do...
                            FET.imgTodisplay.Images.Add(ItmInst.Nombre, picFolderNone.Image)
                        End Try
                        FET.lstvVar.Items.Add(ItmInst.Nombre, ItmInst.Nombre)
                        FET.LstDrawName.Add(ItmInst.Nombre)
                        FET.LstDesc.Add(ItmInst.Descripcion)
                    Case 11 'DIN
                        'add ALL Instructions
                        Try 'avoid repeated names
                            FET.imgTodisplay.Images.Add(ItmInst.Nombre, ItmInst.Imagen)
                        Catch ex As Exception
                            'nothing to do...
                            FET.imgTodisplay.Images.Add(ItmInst.Nombre, picFolderNone.Image)
                        End Try
                        FET.lstvVar.Items.Add(ItmInst.Nombre, ItmInst.Nombre)
                        FET.LstDrawName.Add(ItmInst.Nombre)
                        FET.LstDesc.Add(ItmInst.Descripcion)
                    Case 6 'Matematicas no afecta LD 
                        'add ALL Instructions
                        Try 'avoid repeated names
                            FET.imgTodisplay.Images.Add(ItmInst.Nombre, ItmInst.Imagen)
                        Catch ex As Exception
                            'nothing to do...
                            FET.imgTodisplay.Images.Add(ItmInst.Nombre, picFolderNone.Image)
                        End Try
                        FET.lstvVar.Items.Add(ItmInst.Nombre, ItmInst.Nombre)
                        FET.LstDrawName.Add(ItmInst.Nombre)
                        FET.LstDesc.Add(ItmInst.Descripcion)
                    Case 12, 13 'LOG LONG
                        'add ALL Instructions
                        Try 'avoid repeated names
                            FET.imgTodisplay.Images.Add(ItmInst.Nombre, ItmInst.Imagen)
                        Catch ex As Exception
                            'nothing to do...
                            FET.imgTodisplay.Images.Add(ItmInst.Nombre, picFolderNone.Image)
                        End Try
                        FET.lstvVar.Items.Add(ItmInst.Nombre, ItmInst.Nombre)
                        FET.LstDrawName.Add(ItmInst.Nombre)
                        FET.LstDesc.Add(ItmInst.Descripcion)
                    Case 15 'System
                        'add ALL Instructions
                        Try 'avoid repeated names
                            FET.imgTodisplay.Images.Add(ItmInst.Nombre, ItmInst.Imagen)
                        Catch ex As Exception
                            'nothing to do...
                            FET.imgTodisplay.Images.Add(ItmInst.Nombre, picFolderNone.Image)
                        End Try
                        FET.lstvVar.Items.Add(ItmInst.Nombre, ItmInst.Nombre)
                        FET.LstDrawName.Add(ItmInst.Nombre)
                        FET.LstDesc.Add(ItmInst.Descripcion)
                    Case 9 'Manejo_numerico
                        'add ALL Instructions
                        Try 'avoid repeated names
                            FET.imgTodisplay.Images.Add(ItmInst.Nombre, ItmInst.Imagen)
                        Catch ex As Exception
                            'nothing to do...
                            FET.imgTodisplay.Images.Add(ItmInst.Nombre, picFolderNone.Image)
                        End Try
                        FET.lstvVar.Items.Add(ItmInst.Nombre, ItmInst.Nombre)
                        FET.LstDrawName.Add(ItmInst.Nombre)
                        FET.LstDesc.Add(ItmInst.Descripcion)
                    Case 4, 7 'IJ - Transferencia
                        'add ALL Instructions
                        If (ItmInst.FLAGS And ClassInstDesc.Flags.FlagGroups.cNo_Entradas) Then Continue For  'fix in DESC.xml for IJ
                        Try 'avoid repeated names
                            FET.imgTodisplay.Images.Add(ItmInst.Nombre, ItmInst.Imagen)
                        Catch ex As Exception
                            'nothing to do...
                            FET.imgTodisplay.Images.Add(ItmInst.Nombre, picFolderNone.Image)
                        End Try
                        FET.lstvVar.Items.Add(ItmInst.Nombre, ItmInst.Nombre)
                        FET.LstDrawName.Add(ItmInst.Nombre)
                        FET.LstDesc.Add(ItmInst.Descripcion)
                    Case 2 'contactos
                        'add ALL Instructions
                        Try 'avoid repeated names
                            FET.imgTodisplay.Images.Add(ItmInst.Nombre, ItmInst.Imagen)
                        Catch ex As Exception
                            'nothing to do...
                            FET.imgTodisplay.Images.Add(ItmInst.Nombre, picFolderNone.Image)
                        End Try
                        FET.lstvVar.Items.Add(ItmInst.Nombre, ItmInst.Nombre)
                        FET.LstDrawName.Add(ItmInst.Nombre)
                        FET.LstDesc.Add(ItmInst.Descripcion)
                    Case 14
                        'add ALL Instructions
                        Try 'avoid repeated names
                            FET.imgTodisplay.Images.Add(ItmInst.Nombre, ItmInst.Imagen)
                        Catch ex As Exception
                            'nothing to do...
                            FET.imgTodisplay.Images.Add(ItmInst.Nombre, picFolderNone.Image)
                        End Try
                        FET.lstvVar.Items.Add(ItmInst.Nombre, ItmInst.Nombre)
                        FET.LstDrawName.Add(ItmInst.Nombre)
                        FET.LstDesc.Add(ItmInst.Descripcion)
                    Case 8 'entrada analogica flotante
                        'add ALL Instructions
                        Try 'avoid repeated names
                            FET.imgTodisplay.Images.Add(ItmInst.Nombre, ItmInst.Imagen)
                        Catch ex As Exception
                            'nothing to do...
                            FET.imgTodisplay.Images.Add(ItmInst.Nombre, picFolderNone.Image)
                        End Try
                        FET.lstvVar.Items.Add(ItmInst.Nombre, ItmInst.Nombre)
                        FET.LstDrawName.Add(ItmInst.Nombre)
                        FET.LstDesc.Add(ItmInst.Descripcion)
                    Case 16 'cruzadas y Control
                        'add ALL Instructions   10/6/2012 incluyendo las no for FB
                        Try 'avoid repeated names
                            FET.imgTodisplay.Images.Add(ItmInst.Nombre, ItmInst.Imagen)
                        Catch ex As Exception
                            'nothing to do...
                            FET.imgTodisplay.Images.Add(ItmInst.Nombre, picFolderNone.Image)
                        End Try
                        FET.lstvVar.Items.Add(ItmInst.Nombre, ItmInst.Nombre)
                        FET.LstDrawName.Add(ItmInst.Nombre)
                        FET.LstDesc.Add(ItmInst.Descripcion)
                    Case 5 'salidas
                        'add ALL Instructions
                        Try 'avoid repeated names
                            FET.imgTodisplay.Images.Add(ItmInst.Nombre, ItmInst.Imagen)
                        Catch ex As Exception
                            'nothing to do...
                            FET.imgTodisplay.Images.Add(ItmInst.Nombre, picFolderNone.Image)
                        End Try
                        FET.lstvVar.Items.Add(ItmInst.Nombre, ItmInst.Nombre)
                        FET.LstDrawName.Add(ItmInst.Nombre)
                        FET.LstDesc.Add(ItmInst.Descripcion)
                    Case 0 'error
                        Try 'avoid repeated names
                            FET.imgTodisplay.Images.Add(ItmInst.Nombre, ItmInst.Imagen)
                        Catch ex As Exception
                            'nothing to do...
                            FET.imgTodisplay.Images.Add(ItmInst.Nombre, picFolderNone.Image)
                        End Try
                        FET.lstvVar.Items.Add(ItmInst.Nombre, ItmInst.Nombre)
                        FET.LstDrawName.Add(ItmInst.Nombre)
                        FET.LstDesc.Add(ItmInst.Descripcion)
                End Select
            Next
            FET.Text &= " - items: " & FET.lstvVar.Items.Count.ToString

        End If  'showins

        Return
    End Sub

    ''' <summary>
    ''' This scans every row, 0 to Alto-1, of the current column of block NumBlk and returns True on
    ''' the first call or jump found.
    ''' </summary>
    Private Function Outs_has_call() As Boolean
        Dim m As Integer = _cellLink.NumBlk
        For my As Integer = 0 To Networks(m).Alto - 1
            Select Case Networks(m).Item(_cellLink.Column, my).DrawAs
                ' This relies on the E_DrawAs declaration order. Every value from CalSub to CalNC
                ' and from JmpLbl to JmpNC counts as a call or jump, so reordering the enum
                ' changes what is found.
                Case E_DrawAs._CAL To E_DrawAs._CALNC, E_DrawAs._JMP To E_DrawAs._JMPNC
                Case Else : Continue For
            End Select
            Return True  'found a CALL or JMP instruction somewhere in the outputs zone
        Next my
        Return False
    End Function


    Private Sub MySaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MySaveToolStripMenuItem.Click

    End Sub

    Private Sub MyLoadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyLoadToolStripMenuItem.Click

    End Sub


    Private Sub mnCopiar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnCopiar.Click
        Dim Tg As Object = LadderGrid(_mouseState.Col, _mouseState.Row).Tag
        Dim Ca As String = Nothing
        Dim ItmLdr As s_LdrObj
        Dim CalLnkComp, CalLnkRow As CellLink
        Dim Pos As Integer
        ' A cell without a Tag gets a new CellLink, so the checks below read its default values.
        If Tg Is Nothing Then CalLnkComp = New CellLink Else CalLnkComp = CType(Tg, CellLink)
        Pos = 0
        If Me.LadderGrid.Rows(_mouseState.Row).Cells(0).Tag Is Nothing Then CalLnkRow = New CellLink Else CalLnkRow = CType(Me.LadderGrid.Rows(_mouseState.Row).Cells(0).Tag, CellLink)
        ' A negative NumBlk leaves Pos at 0, so neither copy case below runs.
        If CalLnkRow.NumBlk >= 0 Then ' 0 entry 
            If CalLnkRow.Valor = E_DrawAs.HeaderText Then
                ' CInt of a Boolean gives -1 for True and 0 for False, so "And 1" turns it into 1
                ' or 0. Pos is 1 only when the header row is displayed, and 0 otherwise. (The row's
                ' Displayed, as Mono never sets a cell's.)
                Pos = CInt(Me.LadderGrid.Rows(_mouseState.Row).Displayed) And 1
            Else
                ' A cell with no element ends the copy without touching the clipboard.
                If CalLnkComp.Valor = E_DrawAs._Ninguno Then Exit Sub 'clipboard reset
                ' Even columns end the copy here, so only odd columns reach the single-element
                ' case.
                If (_cellLink.Column And 1) = 0 Then Exit Sub
                ' Horizontal line segments are not copied.
                If _cellLink.Valor = E_DrawAs.HorizontalLine Then Exit Sub
                Pos = 2
            End If
        End If

        Select Case Pos
            Case 1 'only one outputs
                ' A displayed header row copies the whole block as text.
                Ca = Blk_2_txt(_cellLink.NumBlk)
            Case 2 'only one inputs
                ' Clipboard text for one element is "[LDR-2]", then Tipo, DrawAs, ItmCnt and
                ' ArgToDraw on their own lines, then every argument followed by a tab. For
                ' example, two arguments A and B end the text with "A<tab>B<tab>".
                Ca = "[LDR-2]" & vbNewLine
                ItmLdr = Networks(CalLnkComp.NumBlk).Item(CalLnkComp.Column, CalLnkComp.Row2)
                ' Tipo comes from the grid column, not the stored object. Column 1 gives Salida,
                ' any even column of CalLnkComp gives NoUse, and every other column gives Entrada.
                If _cellLink.Column = 1 Then ItmLdr.Tipo = e_LdrObjTyp.Salida Else If (CalLnkComp.Column And 1) = 0 Then ItmLdr.Tipo = e_LdrObjTyp.NoUse Else ItmLdr.Tipo = e_LdrObjTyp.Entrada
                ' Parsing the enum and converting it to Integer writes the numeric value of Tipo,
                ' not its name. The DrawAs line below is written the same way.
                Ca &= CType([Enum].Parse(GetType(e_LdrObjTyp), ItmLdr.Tipo), Integer).ToString & vbNewLine
                Ca &= CType([Enum].Parse(GetType(E_DrawAs), ItmLdr.DrawAs), Integer).ToString & vbNewLine
                Ca &= ItmLdr.ItmCnt.ToString & vbNewLine
                Ca &= ItmLdr.ArgToDraw.ToString & vbNewLine
                For NumLoop As Integer = 0 To ItmLdr.Args.Count - 1
                    Ca &= ItmLdr.Args(NumLoop) & vbTab
                Next
            Case Else : Exit Sub
        End Select
        Clipboard.SetText(Ca, TextDataFormat.Text)

    End Sub
    Private Sub mnCortar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnCortar.Click
        ' The element is copied to the clipboard first, so cutting keeps it available for pasting
        ' after it is removed.
        mnCopiar_Click(mnCopiar, Nothing)
        ' The link is read again from the clicked cell, because the copy above is based on the
        ' mouse position, not on _cellLink.
        _cellLink = CType(LadderGrid(_mouseState.Col, _mouseState.Row).Tag, CellLink)
        ' Only a block, an input object or an output object is removed. Anything else stays copied
        ' but is not deleted.
        Select Case TypeOfSelected()
            Case e_ObjTyp.Blk
            Case e_ObjTyp.In_Obj
            Case e_ObjTyp.Out_Obj
            Case Else : Exit Sub
        End Select
        ' Modificado is raised and the menu items hidden only when EliminarItem reports that
        ' something was removed.
        If EliminarItem() Then
            RaiseEvent Modificado(Me.Name)
            cmsLdrHideItems()
        End If
        ' The link is read again after the removal, so it matches whatever the clicked cell holds
        ' now.
        _cellLink = CType(LadderGrid(_mouseState.Col, _mouseState.Row).Tag, CellLink)

    End Sub
End Class
