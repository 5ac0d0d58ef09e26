' Implements single-step undo and redo of whole ladder networks, plus helpers that build a new
' default network, size the grid from the screen, classify clipboard text and the selected cell,
' and list variables from the compiler's EQU table. Each stack entry stores a network snapshot,
' its index in Networks and an operation type. Redo pops one entry, snapshots the network
' currently at that index, records the inverse operation on the undo stack through SetUndo,
' applies the change and redraws. SetRedo builds the inverse entry for an undone operation. The
' undo stack keeps at most ten entries.
Imports CompilaCPx
Partial Public Class LadderControl
    Inherits System.Windows.Forms.UserControl

#Region "Variables especificas del LadderControl y Ladder"
#End Region
#Region "Ladder_Propiedades _Eventos"
#End Region
#Region "ladder_UndoRedo"
#End Region

#Region "Imports"
#End Region

#Region "Variables_DIBUJO"
    ''' <summary>
    ''' Permite no redibujar el Ladder mientras se están modificando objetos
    ''' incontables veces
    ''' </summary>
    ''' <remarks></remarks>
#End Region
#Region "Variables_Ladder"
#End Region
#Region "Variables_Instrucciones"
#End Region


#Region "Pila UNDO function"
    ''' <summary>
    ''' Records a DeleteBlock entry that carries only the block index; the stored network has blank
    ''' fields and no cell array.
    ''' </summary>
    Private Sub SetUndoBlkByErase(ByVal NumBlk As Integer)
        Dim LDRNet As New s_LdrNet
        LDRNet.Alto = 0
        LDRNet.Ancho = 0
        LDRNet.Desc = ""
        LDRNet.Nombre = ""
        LDRNet.Item = Nothing
        SetUndo(e_UndoType.DeleteBlock, LDRNet, NumBlk)
    End Sub

    Private Sub SetUndoPage(Optional ByVal EraseAllPage As Boolean = False)
        If EraseAllPage Then
        Else
        End If
    End Sub

    ''' <summary>
    ''' Recupera el último proceso desecho
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Redo()
        '---------------------------------------REDO----------------------------------------------------
        Dim uStk As s_Undo, LDRNet As s_LdrNet, LDRNetAux As s_LdrNet
        ' An empty redo stack makes Redo do nothing, including no redraw.
        If RedoStack.Count = 0 Then
            Return
        End If

        '-------------preparar el UNDO del Redo que estoy ejecutando
        uStk = RedoStack.Pop
        LDRNetAux = New s_LdrNet
        ' When the index is past the end of Networks, no snapshot is taken and LDRNetAux stays an
        ' empty network with no cells.
        If uStk.NumBlk < Networks.Count Then
        LDRNet = Networks.Item(uStk.NumBlk)
        LDRNetAux.Alto = LDRNet.Alto
        LDRNetAux.Ancho = LDRNet.Ancho
        LDRNetAux.Desc = LDRNet.Desc
        LDRNetAux.Nombre = LDRNet.Nombre
        ' The snapshot gets its own array, filled cell by cell through CloneBlkItm, so the undo
        ' entry does not hold the live network's array.
        ReDim LDRNetAux.Item(LDRNetAux.X_Bound, LDRNetAux.Y_Bound)
        For fila As Integer = 0 To LDRNetAux.Y_Bound
            For col As Integer = 0 To LDRNetAux.X_Bound
                LDRNetAux.Item(col, fila) = CloneBlkItm(Networks.Item(uStk.NumBlk).Item(col, fila))
            Next
        Next
        End If

        '-------------Ejecutar el REDO
        LDRNet = New s_LdrNet
        Select Case uStk.Tipo
            Case e_UndoType.ReplaceBlock
                ' SetUndo runs before the network is swapped, so the undo entry's NombreBlk is the
                ' name of the block being replaced.
                SetUndo(e_UndoType.ReplaceBlock, LDRNetAux, uStk.NumBlk)
                LDRNetAux = CType(uStk.Obj, s_LdrNet)
                ' Removing and reinserting at the same index replaces in place; the index must
                ' already exist in Networks.
                Networks.RemoveAt(uStk.NumBlk)
                Networks.Insert(uStk.NumBlk, LDRNetAux)

            Case e_UndoType.RestoreBlock
                ' The inverse of RestoreBlock is recorded as DeleteBlock, and the stored network
                ' is inserted at that index.
                SetUndo(e_UndoType.DeleteBlock, LDRNetAux, uStk.NumBlk)
                LDRNetAux = CType(uStk.Obj, s_LdrNet)
                Networks.Insert(uStk.NumBlk, LDRNetAux)
            Case e_UndoType.DeleteBlock
                ' The inverse of a delete is a restore of the snapshot taken above, at the same
                ' index.
                SetUndo(e_UndoType.RestoreBlock, LDRNetAux, uStk.NumBlk)
                BorrarNet(uStk.NumBlk)
                lstBlksRefresh()
            Case e_UndoType.RestoreAll

        End Select
        ' Redraws after every popped entry, whatever its type.
        DibuAll()

    End Sub

    ''' <summary>
    ''' Builds an entry for the undo stack. NombreBlk is filled only when NumBlk points at an
    ''' existing network; with the default -1 or an index past the end it stays empty.
    ''' </summary>
    Private Sub SetUndo(ByVal Tipo As e_UndoType, ByVal Undo As Object, Optional ByVal NumBlk As Integer = -1)
        Dim NewUndo As New s_Undo

        NewUndo.NumBlk = NumBlk
        NewUndo.Obj = Undo
        NewUndo.Tipo = Tipo
        NewUndo.NombreBlk = ""
        NewUndo.NombrePag = Me.Name
        If NumBlk >= 0 Then
            If NumBlk < Networks.Count Then
                NewUndo.NombreBlk = Networks.Item(NumBlk).Nombre
            End If
        End If
        ' Caps the stack at ten entries by dropping the oldest. Example: with ten entries, ToArray
        ' gives newest first, Reverse puts the oldest first, Skip(1) drops it, and rebuilding the
        ' stack from oldest to newest leaves the newest on top with nine entries, so the push
        ' below makes ten again.
        If UndoStack.Count > 9 Then
            Dim pila As s_Undo() = UndoStack.ToArray()
            Array.Reverse(pila)
            UndoStack = New Stack(Of s_Undo)(pila.Skip(1))
        End If
        UndoStack.Push(NewUndo)

    End Sub

    ''' <summary>
    ''' Salva la instrucción real que se está borrando para un futuro UNDO
    ''' </summary>
    ''' <param name="uStk"></param>
    ''' <remarks></remarks>
    Private Sub SetRedo(ByVal uStk As s_Undo)
        Dim NewRedo As s_Undo
        Dim LDRNet As s_LdrNet

        ' With no networks at all, nothing is pushed to the redo stack.
        If Networks.Count = 0 Then Exit Sub
        NewRedo = New s_Undo
        LDRNet = New s_LdrNet

        ' An index at or past the end means the block is not in Networks, so the cells are copied
        ' from the network stored in the undo entry rather than from Networks.
        If uStk.NumBlk >= Networks.Count Then
            Dim LDRnetAux = uStk.Obj
            LDRNet.Alto = LDRnetAux.Alto
            LDRNet.Ancho = LDRnetAux.Ancho
            LDRNet.Desc = LDRnetAux.Desc
            LDRNet.Nombre = LDRnetAux.Nombre
            ReDim LDRNet.Item(LDRNet.X_Bound, LDRNet.Y_Bound)
            ReDim LDRNet.Item(LDRNet.X_Bound, LDRNet.Y_Bound)
            For fila As Integer = 0 To LDRNet.Y_Bound
                For col As Integer = 0 To LDRNet.X_Bound
                    LDRNet.Item(col, fila) = CloneBlkItm(LDRnetAux.Item(col, fila))
                Next
            Next
            NewRedo.Obj = LDRNet
            NewRedo.NombreBlk = LDRnetAux.Nombre
            NewRedo.NombrePag = Me.Name
            NewRedo.NumBlk = uStk.NumBlk
            LDRnetAux = Nothing
        Else
            ' Otherwise the redo snapshot is the network currently at that index, taken before the
            ' undo changes it.
            Dim LDRnetAux As s_LdrNet = Networks.Item(uStk.NumBlk)
            LDRNet.Alto = LDRnetAux.Alto
            LDRNet.Ancho = LDRnetAux.Ancho
            LDRNet.Desc = LDRnetAux.Desc
            LDRNet.Nombre = LDRnetAux.Nombre

            ReDim LDRNet.Item(LDRNet.X_Bound, LDRNet.Y_Bound)
            For fila As Integer = 0 To LDRNet.Y_Bound
                For col As Integer = 0 To LDRNet.X_Bound
                    LDRNet.Item(col, fila) = CloneBlkItm(Networks.Item(uStk.NumBlk).Item(col, fila))
                Next
            Next
            NewRedo.Obj = LDRNet
            NewRedo.NombreBlk = LDRnetAux.Nombre
            NewRedo.NombrePag = Me.Name
            NewRedo.NumBlk = uStk.NumBlk
            LDRnetAux = Nothing
        End If
        '--------------------------------------------------------------REDO----------------------------------------------------
        Select Case uStk.Tipo
            Case e_UndoType.DeleteBlock
                NewRedo.Tipo = e_UndoType.RestoreBlock
            Case e_UndoType.ReplaceBlock
                NewRedo.Tipo = e_UndoType.ReplaceBlock
            Case e_UndoType.RestoreAll
            Case e_UndoType.RestoreBlock
                NewRedo.Tipo = e_UndoType.DeleteBlock
        End Select
        RedoStack.Push(NewRedo)
    End Sub


#End Region

#Region "funciones"

    ''' <summary>
    ''' Builds a one-row network spanning _Screen.LdrWide columns. Without a name it is called Net_
    ''' plus the count after adding, e.g. with three networks it is Net_4.
    ''' </summary>
    Private Function NuevoBlock(Optional ByVal Nombre As String = "", Optional ByVal Descr As String = "") As s_LdrNet
        Dim LDRNet As New s_LdrNet
        ReDim LDRNet.Item(LDRNet.X_Bound, LDRNet.Y_Bound)
        If Nombre <> "" Then
            LDRNet.Nombre = Nombre
        Else
            LDRNet.Nombre = "Net_" & (Networks.Count + 1).ToString
        End If


        LDRNet.Desc = Descr
        LDRNet.Alto = LDRNet.Item.GetLength(1)
        LDRNet.Ancho = LDRNet.Item.GetLength(0)
        Dim x As Integer
        Dim y As Integer
        ' Clears every cell of the full X_Bound by Y_Bound grid before row 0 is laid out.
        For y = 0 To LDRNet.Y_Bound
            For x = 0 To LDRNet.X_Bound
                LDRNet.Item(x, y).DrawAs = E_DrawAs._Ninguno
                LDRNet.Item(x, y).Args = New List(Of String)
                LDRNet.Item(x, y).Tipo = e_LdrObjTyp.NADA
            Next
        Next
        ' Row 0 alternates contacts in even columns and horizontal lines in odd ones. Every cell
        ' in the row is marked as an input and takes the next value of _ItmCnt, which grows by
        ' LdrWide per new block.
        For x = 0 To _Screen.LdrWide - 1
            If (x And 1) = 1 Then
                LDRNet.Item(x, 0).DrawAs = E_DrawAs.HorizontalLine
                LDRNet.Item(x, 0).Args = New List(Of String)
            Else
                LDRNet.Item(x, 0).DrawAs = E_DrawAs.Contact
                LDRNet.Item(x, 0).Args = Nothing
            End If
            LDRNet.Item(x, 0).Tipo = e_LdrObjTyp.Entrada
            LDRNet.Item(x, 0).ItmCnt = _ItmCnt
            _ItmCnt += 1
        Next
        ' Fixed layout for width 11: column 0 TeeUp, column 1 Store with argument v1, columns 2 to
        ' 8 alternating contacts and lines, column 9 LadderContact with argument v0, column 10
        ' TeeDown.
        LDRNet.Item(0, 0).DrawAs = E_DrawAs.TeeUp
        LDRNet.Item(1, 0).DrawAs = E_DrawAs.Store
        LDRNet.Item(1, 0).Args = New List(Of String)
        LDRNet.Item(1, 0).Tipo = e_LdrObjTyp.Salida Or e_LdrObjTyp.Logic
        LDRNet.Item(1, 0).Args.Add("v1")
        ' Adding v0 needs an Args list in column LdrWide-2, which only odd columns get above;
        ' every width set by ScreenTableSizes is odd, so that column is always odd.
        x = _Screen.LdrWide - 2
        LDRNet.Item(x, 0).DrawAs = E_DrawAs.LadderContact
        LDRNet.Item(x, 0).Tipo = e_LdrObjTyp.Entrada Or e_LdrObjTyp.Logic
        LDRNet.Item(x, 0).Args.Add("v0")
        x += 1
        LDRNet.Item(x, 0).DrawAs = E_DrawAs.TeeDown
        ' Overrides the sizes taken from the array, so the network reports one row by LdrWide
        ' columns whatever the allocated grid size is.
        LDRNet.Alto = 1
        LDRNet.Ancho = _Screen.LdrWide
        Return LDRNet
    End Function

    ''' <summary>
    ''' calcula el tamaño máximo de la tabla en función de la resolución 
    ''' de pantalla utilizada
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ScreenTableSizes()
    
        ' Uses the working area of the primary screen, which excludes the taskbar. Example: a
        ' width of 1366 falls in 1301 to 1600 and gives 11 columns; any width from 1201 to 4000
        ' gives 11 and wider gives 13.
        Me._Screen.Width = My.Computer.Screen.WorkingArea.Width
        Me._Screen.Height = My.Computer.Screen.WorkingArea.Height
        Select Case Me._Screen.Width
            Case 0 To 799
                Me._Screen.LdrWide = 5
            Case 800 To 999
                Me._Screen.LdrWide = 7
            Case 1000 To 1200
                Me._Screen.LdrWide = 9
            Case 1201 To 1300
                Me._Screen.LdrWide = 11
            Case 1301 To 1600
                Me._Screen.LdrWide = 11
            Case 1601 To 4000
                Me._Screen.LdrWide = 11
            Case Else
                Me._Screen.LdrWide = 13
        End Select
    End Sub

    Private Function ClipboardGetType() As e_ObjTyp
        ' Non-text clipboard content is never treated as ladder data.
        If Clipboard.ContainsText = False Then Return e_ObjTyp.NO_LDR
        Dim str As String = Clipboard.GetText

        ' Text with this prefix is a whole block and needs no further parsing.
        If str.StartsWith("<type:ldr2>") Then
            Return e_ObjTyp.Blk
        End If
        If str.StartsWith("[LDR-2]") Then
            Dim tipo As s_LdrObj
            Dim stk As String()
            Dim numTipo As Integer
            ' Splits on CRLF or LF. Text without a second line, or with a non-numeric second
            ' line, is not a ladder object.
            stk = str.Split(New String() {vbCrLf, vbLf}, StringSplitOptions.None)
            ' The second line holds the object's type flags as an integer.
            If stk.Length < 2 OrElse Not Integer.TryParse(stk(1).Trim(), numTipo) Then Return e_ObjTyp.NO_LDR
            tipo.Tipo = numTipo
            ' The output flag is tested first, so a value with both output and input flags counts
            ' as an output object.
            If (tipo.Tipo And e_LdrObjTyp.Salida) = e_LdrObjTyp.Salida Then Return e_ObjTyp.Out_Obj
            If (tipo.Tipo And e_LdrObjTyp.Entrada) = e_LdrObjTyp.Entrada Then Return e_ObjTyp.In_Obj
        End If
        Return e_ObjTyp.NO_LDR
    End Function
    ''' <summary>
    ''' Devuelve el tipo de objeto que se intenta poner en la casilla del ladder
    ''' al cual se le está haciendo el control. (n).<see cref="E_ObjTyp"/>
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function TypeOfSelected() As e_ObjTyp
        Dim CllLnkLD As CellLink
        ' A drawn cell other than a header is classified by its column alone: even columns are
        ' wires, column 1 (where NuevoBlock puts the Store) is an output, and other odd columns
        ' are inputs, e.g. column 3 gives In_Obj.
        If _cellLink.Valor <> E_DrawAs._Ninguno And _cellLink.Valor <> E_DrawAs.HeaderText Then
            If (_cellLink.Column And 1) = 0 Then
                Return e_ObjTyp.Wire
            ElseIf _cellLink.Column = 1 Then
                Return e_ObjTyp.Out_Obj
            Else
                Return e_ObjTyp.In_Obj
            End If
        End If

        CllLnkLD = CType(LadderGrid(_mouseState.Col, _mouseState.Row).Tag, CellLink)
        ' An empty cell with no block number is outside every network.
        If _cellLink.Valor = E_DrawAs._Ninguno Then
            If _cellLink.NumBlk < 0 Then
                Return e_ObjTyp.NO_LDR
            Else
                ' Column 0 of the same grid row decides whether the row is a block header; if it
                ' is, any cell on that row selects the whole block.
                CllLnkLD = CType(LadderGrid(0, _mouseState.Row).Tag, CellLink)
                'todas las demás casillas de esta linea pertenecen al blk.nombre
                If CllLnkLD.Valor = E_DrawAs.HeaderText Then Return e_ObjTyp.Blk

                If _cellLink.NumBlk < Networks.Count Then
                    Dim ldrnet As s_LdrNet = Networks.Item(_cellLink.NumBlk)
                    ' Inside the block's Ancho by Alto area, empty even columns take wires and
                    ' empty odd columns take a new object; outside it nothing fits.
                    If _cellLink.Column < ldrnet.Ancho And _cellLink.Row2 < ldrnet.Alto Then
                        If (_cellLink.Column And 1) = 0 Then
                            Return e_ObjTyp.Wire
                        Else
                            Return e_ObjTyp.Free_Into
                        End If
                    Else
                        Return e_ObjTyp.NO_LDR
                    End If
                Else
                    Return e_ObjTyp.NO_LDR
                End If
            End If
        Else 'cllLnk.Valor <> e_DrawAs._Ninguno 
            ' Only header cells reach this point, and they select a block when their row starts
            ' with a header or they carry a block number.
            If _cellLink.Valor = E_DrawAs._Ninguno Or _cellLink.Valor = E_DrawAs.HeaderText Then
                'mirar si la linea del grid corresponde al nombre del blk pues
                'todas las demás casillas de esta linea pertenecen al blk.nombre
                CllLnkLD = CType(LadderGrid(0, _mouseState.Row).Tag, CellLink)
                If CllLnkLD.Valor = E_DrawAs.HeaderText Then Return e_ObjTyp.Blk
                If _cellLink.NumBlk >= 0 Then Return e_ObjTyp.Blk
            End If
            Return e_ObjTyp.NO_LDR
        End If
    End Function

    ''' <summary>
    ''' Devuelve un array con las variables tipo boolean
    ''' </summary>
    ''' <param name="OnlyInputs">Especifica si toma solo las variables de Entrada</param>
    ''' <param name="OnlyOutputs">Especifica si toma solo las variables de Salida</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Get_var_digital(ByVal OnlyInputs As Boolean, ByVal OnlyOutputs As Boolean) As String()
        Dim x As Integer
        Dim varConsulta As New List(Of String)
        Dim EQUs As ClassEQU.ClassEQU.Modelo_EQU

        'Antes de empezar a recopilar las variables del EQU, se actualiza la información del EQU
        'debido a que pueden haber variables o símbolos que sean parámetros
        RaiseEvent Ldr_RefreshEquFromGrid()

        'recopilar las basicas
        For x = 0 To _compiler.EQU.Count - 1
            ' Only boolean entries are collected. With both filters set, input and output marks
            ' are both returned.
            EQUs = _compiler.EQU.ValorEQU(x)
            If EQUs.IsBool Then
                If OnlyInputs = True Then
                    If EQUs.Area = ClassEQU.ClassEQU.Area_de_EQU.marca_interna_de_entrada_al_PLC Then varConsulta.Add(EQUs.Nombre)
                End If
                If OnlyOutputs = True Then
                    If EQUs.Area = ClassEQU.ClassEQU.Area_de_EQU.marca_interna_de_salida_al_proceso Then varConsulta.Add(EQUs.Nombre)
                End If
                ' With neither filter, every boolean entry of the main table is taken.
                If OnlyInputs = False And OnlyOutputs = False Then varConsulta.Add(EQUs.Nombre)
            End If
        Next
        ' A filtered request returns here, so the entries read through ValorEQUF are only added
        ' when no filter is set.
        If OnlyInputs = True Or OnlyOutputs = True Then Return varConsulta.ToArray

        'recupear las simuladas del BigPLC
        For x = 0 To _compiler.EQU.CountF - 1
            EQUs = _compiler.EQU.ValorEQUF(x)
            If EQUs.IsBool Then
                varConsulta.Add(EQUs.Nombre)
            End If
        Next
        Return varConsulta.ToArray

    End Function
    ''' <summary>
    ''' Devuelve el contenido del EQU convenientemente filtrado, según los diversos tipos seleccionables
    ''' </summary>
    ''' <param name="Mix16">Lleva enteros con signo tipo 16 bits</param>
    ''' <param name="Mix32">Lleva enteros con signo tipo 32 bits</param>
    ''' <param name="MixFlt">Lleva flotantes</param>
    ''' <param name="Tp">Lleva temporizadores</param>
    ''' <param name="Ct">Lleva contadores</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Get_var_anal(ByVal Mix16 As Boolean, ByVal Mix32 As Boolean, ByVal MixFlt As Boolean, ByVal Tp As Boolean, ByVal Ct As Boolean) As String()
        Dim varConsulta As New List(Of String)
        Dim equs As ClassEQU.ClassEQU.Modelo_EQU

        'Antes de empezar a recopilar las variables del EQU, se actualiza la información del EQU
        'debido a que pueden haber variables o símbolos que sean parámetros
        RaiseEvent Ldr_RefreshEquFromGrid()

        'recopilar las basicas
        For x = 0 To _compiler.EQU.Count - 1
            equs = _compiler.EQU.ValorEQU(x)
            ' Booleans are skipped. An entry matching several requested flags is added once per
            ' match, so the result can hold the same name more than once.
            If equs.IsBool Then Continue For
            If Mix16 Then
                If equs.Talla = ClassEQU.ClassEQU.E_Talla.mix_con_signo_16bits Then varConsulta.Add(equs.Nombre)
            End If
            If Mix32 Then
                If equs.Talla = ClassEQU.ClassEQU.E_Talla.mix_con_signo_32bits Then varConsulta.Add(equs.Nombre)
            End If
            If MixFlt Then
                If equs.Talla = ClassEQU.ClassEQU.E_Talla.mix_de_32_bits_con_signo_en_coma_flotante Then varConsulta.Add(equs.Nombre)
            End If
            ' Timer and counter areas are tested only for the main table; the second loop below
            ' checks sizes only.
            If Tp Then
                If equs.Area = ClassEQU.ClassEQU.Area_de_EQU.Temporizador Then varConsulta.Add(equs.Nombre)
            End If
            If Ct Then
                If equs.Area = ClassEQU.ClassEQU.Area_de_EQU.Contador Then varConsulta.Add(equs.Nombre)
            End If
        Next

        'recupear las simuladas del BigPLC
        For x = 0 To _compiler.EQU.CountF - 1
            equs = _compiler.EQU.ValorEQUF(x)
            If equs.IsBool Then Continue For
            If Mix16 Then
                If equs.Talla = ClassEQU.ClassEQU.E_Talla.mix_con_signo_16bits Then varConsulta.Add(equs.Nombre)
            End If
            If Mix32 Then
                If equs.Talla = ClassEQU.ClassEQU.E_Talla.mix_con_signo_32bits Then varConsulta.Add(equs.Nombre)
            End If
            If MixFlt Then
                If equs.Talla = ClassEQU.ClassEQU.E_Talla.mix_de_32_bits_con_signo_en_coma_flotante Then varConsulta.Add(equs.Nombre)
            End If
        Next
        ' With every flag false the result is an empty array.
        Return varConsulta.ToArray
    End Function

#End Region

#Region " Windows Form Designer generated code "

#End Region

End Class
