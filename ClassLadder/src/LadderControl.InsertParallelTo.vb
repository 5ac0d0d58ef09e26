' Editing routines of the ladder editor: inserting a parallel branch between two cells of a rung,
' placing an _ADD block from the menu or toolbar, showing an instruction's description, and
' handling keys and focus loss in the argument combo box. Edits find their network in Me.Networks
' through the CellLink kept in each grid cell's Tag and change a local copy of the cell matrix
' (Item(column, row) with a DrawAs shape). They save an undo entry with SetUndoItm before changing
' anything, then write the network back, redraw and raise Modificado. _ItmCnt is a shared counter,
' and each new cell object takes the next value. The combo handlers share the _cbArgs_Leaved flag,
' so an argument accepted with Enter is not applied a second time when the box loses focus.
#Region " Imports "

Imports System
Imports System.Math
Imports System.Diagnostics
Imports System.Runtime.InteropServices
Imports System.Resources

Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Imports ClassInstDesc
Imports CompilaCPx



Imports System.Collections.Generic


#End Region

Partial Public Class LadderControl
    Inherits System.Windows.Forms.UserControl

    '---------------------------------------------------------------------
    '---------------------------------------------------------------------
#Region " Variables Privadas "
    '---------------------------------------------------------------------
    '---------------------------------------------------------------------

    '-----------------------------------
    '-----------------------------------

    '-----------------------------------

    '-----------------------------------


    '-----------------------------------


    '-----------------------------------

    '-----------------------------------

    '-----------------------------------------------------------------------

#End Region
    '---------------------------------------------------------------------
    '---------------------------------------------------------------------
#Region " Controles "
    '---------------------------------------------------------------------
    '---------------------------------------------------------------------

#End Region
    '---------------------------------------------------------------------
    '---------------------------------------------------------------------
#Region " Eventos "
    '---------------------------------------------------------------------
    '---------------------------------------------------------------------


    '-----------------------------------


    '-----------------------------------
    Public Shadows Event MouseEnter As MouseEnterEventHandler

#End Region
    '---------------------------------------------------------------------
    '---------------------------------------------------------------------
#Region " Funciones Privadas "
    '---------------------------------------------------------------------
    '---------------------------------------------------------------------

    Private Sub InsParallelTo(ByVal Fil As Integer, ByVal Col0 As Integer, ByVal Col1 As Integer)
        ' Obj is reused for several jobs: swap temporary, row index in the shift loop, column
        ' index while building the rung, and step counter in the upward walks.
        Dim Obj As Integer
        Dim cl As Integer
        Dim NewPt As Point
        Dim FSld As Integer
        Dim LDR_Tmp As s_LdrNet
        Dim NewObj As s_LdrObj
        Dim propag As E_DrawAs = E_DrawAs.LadderContact
        ' Counts the rows added to the network; a nonzero value triggers the grid lookup after the
        ' write-back.
        Dim YT_Moved As Integer = 0

        ' Both end cells come from the same grid row Fil, but only the Col0 end supplies the
        ' network number and the start row (Row2).
        Dim Col0L0 As CellLink = DirectCast(Me.LadderGrid.Rows(Fil).Cells(Col0).Tag, CellLink)
        Dim Col1L0 As CellLink = DirectCast(Me.LadderGrid.Rows(Fil).Cells(Col1).Tag, CellLink)

        ' All edits are made on LDR_Tmp and stored back into Networks once, after every drawing
        ' fix; the undo entry and the write-back use _cellLink.NumBlk.
        LDR_Tmp = Me.Networks(Col0L0.NumBlk)

        '-- preparaciones
        Dim Col0X As Integer = Col0L0.Column
        Dim Col1X As Integer = Col1L0.Column
        ' Orders the ends so that Col0X is the left block column; for example, Col0X=9 and Col1X=3
        ' become 3 and 9, and the rung then spans columns 4 to 8.
        If Col0X > Col1X Then
            Obj = Col1X
            Col1X = Col0X
            Col0X = Obj
        End If


        ' SearchYWithoutDownParal picks the block row for the branch over columns Col0X+1..Col1X-1
        ' from Row2. Its X is read below as a mode: 1 shifts rows down to make room, -1 only grows
        ' the height, and any other value uses the row as it is.
        NewPt = SearchYWithoutDownParal(LDR_Tmp, Col0X + 1, Col1X - 1, Col0L0.Row2)
        FSld = NewPt.Y

        '-- Mirar si se requiere ampliar ladder en vertical
        If FSld >= LDR_Tmp.Y_Bound Then
            ' The chosen row is at or past Y_Bound, so the control reports a vertically full
            ' ladder and leaves the network untouched.
            RaiseEvent LLenoVertical()
            Exit Sub
        End If

        ' A negative row is rejected before the undo entry is saved, so nothing is recorded.
        If FSld < 0 Then Exit Sub

        '-- Guarda UNDO
        SetUndoItm(Me._cellLink.NumBlk)

        '-- traspaso de objetos 
        If NewPt.X = 1 Then

            ' Moves rows FSld..Alto-1 down by one, bottom first, so no row is overwritten before
            ' it is copied. For example, with Alto=5 and FSld=2, rows 4, 3 and 2 move to 5, 4 and
            ' 3, and row 2 is freed. Only columns 2..Ancho-1 are moved.
            For Obj = LDR_Tmp.Alto To FSld + 1 Step -1
                If Obj > 0 Then
                    For cl = 2 To LDR_Tmp.Ancho - 1
                        Debug.Print(LDR_Tmp.Item(cl, Obj - 1).DrawAs.ToString)
                        LDR_Tmp.Item(cl, Obj) = Clone_LdrObj(LDR_Tmp.Item(cl, Obj - 1))
                        ' Clearing starts at column 3, so column 2 of the freed row keeps its old
                        ' shape.
                        If cl > 2 Then LDR_Tmp.Item(cl, Obj - 1).DrawAs = E_DrawAs._Ninguno
                    Next
                End If
            Next

            '-- Inserta 'V'
            For cl = 2 To LDR_Tmp.Ancho - 1 Step 2
                ' Checks only even columns outside the new rung's inner span. Where the moved row
                ' below holds one of the listed shapes, a Vertical2 is placed in the freed row so
                ' the column continues across the inserted row.
                If cl < Col0X + 1 Or cl > Col1X - 1 Then
                    Select Case LDR_Tmp.Item(cl, FSld + 1).DrawAs
                        Case E_DrawAs.Vertical2, E_DrawAs.TeeDown, _
                            E_DrawAs.TeeLeft, E_DrawAs.TeeUp, _
                            E_DrawAs.HorizontalLine, E_DrawAs.Coil
                            LDR_Tmp.Item(cl, FSld).DrawAs = E_DrawAs.Vertical2
                        Case Else
                    End Select
                End If
            Next

            ' The network is now one row taller, and YT_Moved records this for the grid lookup at
            ' the end.
            LDR_Tmp.Alto += 1
            YT_Moved += 1

        Else

            FSld = FSld + 0

        End If

        '-- Comprueba si destruye estructura
        If NewPt.X = -1 Then
            ' Mode -1 grows the height by one without moving any rows.
            LDR_Tmp.Alto += 1
            YT_Moved += 1
        End If


        '-- Crea rung
        For Obj = Col0X + 1 To Col1X - 1

            ' Fills the inner columns with a fresh rung. Odd columns get a HorizontalLine and even
            ' columns a Contact, each with one "???" argument and its own _ItmCnt number; for
            ' example, columns 4..8 give Contact, line, Contact, line, Contact.
            NewObj = New s_LdrObj

            ' Obj And 1 is nonzero for odd columns and converts to True.
            If Obj And 1 Then
                NewObj.DrawAs = E_DrawAs.HorizontalLine
            Else
                NewObj.DrawAs = E_DrawAs.Contact
            End If
            NewObj.ItmCnt = Me._ItmCnt
            Me._ItmCnt += 1
            NewObj.Tipo = e_LdrObjTyp.Entrada
            NewObj.Args = New List(Of String)
            NewObj.Args.Add("???")
            NewObj.PrevArg = 0
            LDR_Tmp.Item(Obj, FSld) = NewObj

        Next
        ' The last inner cell is then retyped as LadderContact; with Col1X=9 that is column 8,
        ' whatever it was built as.
        LDR_Tmp.Item(Col1X - 1, FSld).DrawAs = E_DrawAs.LadderContact


        '-- Barre hacia arriba por la izquierda
        Dim LDR_Tmp_X As Integer = Col0X
        ' Walks up column Col0X from FSld, drawing the left vertical of the branch until it meets
        ' an existing piece. Obj counts the rows already walked, so Obj=0 is the branch row
        ' itself.
        Dim LDR_Tmp_Y As Integer = FSld
        Obj = 0
        Do

            Select Case LDR_Tmp.Item(LDR_Tmp_X, LDR_Tmp_Y).DrawAs
                ' For an empty cell, the branch row gets a CornerUp and rows above it a Vertical2,
                ' each with a new item number, and the walk continues upward.
                Case E_DrawAs._Ninguno
                    If Obj = 0 Then
                        LDR_Tmp.Item(LDR_Tmp_X, LDR_Tmp_Y).DrawAs = E_DrawAs.CornerUp
                        LDR_Tmp.Item(LDR_Tmp_X, LDR_Tmp_Y).ItmCnt = Me._ItmCnt
                        Me._ItmCnt += 1
                    Else
                        LDR_Tmp.Item(LDR_Tmp_X, LDR_Tmp_Y).DrawAs = E_DrawAs.Vertical2
                        LDR_Tmp.Item(LDR_Tmp_X, LDR_Tmp_Y).ItmCnt = Me._ItmCnt
                        Me._ItmCnt += 1
                    End If

                ' An existing piece ends the walk and becomes the junction shape that matches
                ' whether it lies on the branch row (Obj=0) or above it.
                Case E_DrawAs.CornerDown
                    If Obj = 0 Then
                        LDR_Tmp.Item(LDR_Tmp_X, LDR_Tmp_Y).DrawAs = E_DrawAs.TeeLeft
                    Else
                        LDR_Tmp.Item(LDR_Tmp_X, LDR_Tmp_Y).DrawAs = E_DrawAs.TeeDown
                    End If
                    Exit Do

                Case E_DrawAs.CornerUp
                    If Obj = 0 Then
                    Else
                        LDR_Tmp.Item(LDR_Tmp_X, LDR_Tmp_Y).DrawAs = E_DrawAs.TeeUp
                    End If
                    Exit Do

                Case E_DrawAs.TeeRight
                    Exit Do

                Case E_DrawAs.TeeDown
                    If Obj = 0 Then
                        LDR_Tmp.Item(LDR_Tmp_X, LDR_Tmp_Y).DrawAs = E_DrawAs.Coil
                    Else
                    End If
                    Exit Do

                Case E_DrawAs.TeeLeft
                    If Obj = 0 Then
                    Else
                        LDR_Tmp.Item(LDR_Tmp_X, LDR_Tmp_Y).DrawAs = E_DrawAs.Coil
                    End If
                    Exit Do

                Case E_DrawAs.TeeUp
                    Exit Do

                Case E_DrawAs.Coil
                    Exit Do

                Case E_DrawAs.Contact
                    If Obj = 0 Then
                    Else
                        LDR_Tmp.Item(LDR_Tmp_X, LDR_Tmp_Y).DrawAs = E_DrawAs.TeeRight
                    End If
                    Exit Do

                Case E_DrawAs.Vertical2
                    If Obj = 0 Then
                        LDR_Tmp.Item(LDR_Tmp_X, LDR_Tmp_Y).DrawAs = E_DrawAs.TeeUp
                    Else
                    End If
                    Exit Do


                ' A HorizontalLine, or any shape not listed, leaves the cell unchanged and the
                ' walk goes on upward.
                Case E_DrawAs.HorizontalLine

            End Select

            Obj += 1
            LDR_Tmp_Y -= 1
            ' Row 0 is the last row checked, so the walk stops at the top of the network even if
            ' it met no junction.
            If LDR_Tmp_Y < 0 Then Exit Do

        Loop

        '-- Barre hacia arriba por la derecha
        LDR_Tmp_Y = FSld
        ' Repeats the walk up column Col1X for the right vertical. An empty cell on the branch row
        ' gets CornerDown, or TeeDown when Col1X is the last column Ancho-1.
        LDR_Tmp_X = Col1X
        Obj = 0
        Do

            Select Case LDR_Tmp.Item(LDR_Tmp_X, LDR_Tmp_Y).DrawAs
                Case E_DrawAs._Ninguno
                    If Obj = 0 Then
                        LDR_Tmp.Item(LDR_Tmp_X, LDR_Tmp_Y).DrawAs = E_DrawAs.CornerDown
                        If LDR_Tmp_X = LDR_Tmp.Ancho - 1 Then
                            LDR_Tmp.Item(LDR_Tmp_X, LDR_Tmp_Y).DrawAs = E_DrawAs.TeeDown
                        End If
                        LDR_Tmp.Item(LDR_Tmp_X, LDR_Tmp_Y).ItmCnt = Me._ItmCnt
                        Me._ItmCnt += 1
                    Else
                        LDR_Tmp.Item(LDR_Tmp_X, LDR_Tmp_Y).DrawAs = E_DrawAs.Vertical2
                        LDR_Tmp.Item(LDR_Tmp_X, LDR_Tmp_Y).ItmCnt = Me._ItmCnt
                        Me._ItmCnt += 1
                    End If

                Case E_DrawAs.CornerDown
                    If Obj = 0 Then
                    Else
                        LDR_Tmp.Item(LDR_Tmp_X, LDR_Tmp_Y).DrawAs = E_DrawAs.TeeDown
                    End If
                    Exit Do

                Case E_DrawAs.CornerUp
                    If Obj = 0 Then
                        LDR_Tmp.Item(LDR_Tmp_X, LDR_Tmp_Y).DrawAs = E_DrawAs.TeeLeft
                    Else
                        LDR_Tmp.Item(LDR_Tmp_X, LDR_Tmp_Y).DrawAs = E_DrawAs.TeeUp
                    End If
                    Exit Do

                Case E_DrawAs.TeeRight
                    Exit Do

                Case E_DrawAs.TeeDown
                    If Obj = 0 Then
                    Else
                    End If
                    Exit Do

                Case E_DrawAs.TeeLeft
                    If Obj = 0 Then
                    Else
                        LDR_Tmp.Item(LDR_Tmp_X, LDR_Tmp_Y).DrawAs = E_DrawAs.Coil
                    End If
                    Exit Do

                Case E_DrawAs.TeeUp
                    If Obj = 0 Then
                        LDR_Tmp.Item(LDR_Tmp_X, LDR_Tmp_Y).DrawAs = E_DrawAs.Coil
                    Else
                    End If
                    Exit Do

                Case E_DrawAs.Coil
                    Exit Do

                Case E_DrawAs.Contact
                    If Obj = 0 Then
                    Else
                        LDR_Tmp.Item(LDR_Tmp_X, LDR_Tmp_Y).DrawAs = E_DrawAs.TeeRight
                    End If
                    Exit Do

                Case E_DrawAs.Vertical2
                    If Obj = 0 Then
                        LDR_Tmp.Item(LDR_Tmp_X, LDR_Tmp_Y).DrawAs = E_DrawAs.TeeDown
                    Else
                    End If
                    Exit Do

                Case E_DrawAs.HorizontalLine

            End Select

            Obj += 1
            LDR_Tmp_Y -= 1
            If LDR_Tmp_Y < 0 Then Exit Do

        Loop

        ' The DrawAs of column 1 is used as a Boolean, where nonzero converts to True. In that
        ' case column 2 of the branch row takes the first shape of each pair; otherwise it is
        ' mapped back. The pairs are TeeUp/Coil, CornerUp/TeeLeft and Vertical2/TeeDown.
        If LDR_Tmp.Item(1, FSld).DrawAs Then
            Select Case LDR_Tmp.Item(2, FSld).DrawAs
                Case E_DrawAs.TeeUp
                    LDR_Tmp.Item(2, FSld).DrawAs = E_DrawAs.Coil
                Case E_DrawAs.CornerUp
                    LDR_Tmp.Item(2, FSld).DrawAs = E_DrawAs.TeeLeft
                Case E_DrawAs.Vertical2
                    LDR_Tmp.Item(2, FSld).DrawAs = E_DrawAs.TeeDown
            End Select
        Else
            Select Case LDR_Tmp.Item(2, FSld).DrawAs
                Case E_DrawAs.TeeDown
                    LDR_Tmp.Item(2, FSld).DrawAs = E_DrawAs.Vertical2
                Case E_DrawAs.TeeLeft
                    LDR_Tmp.Item(2, FSld).DrawAs = E_DrawAs.CornerUp
                Case E_DrawAs.Coil
                    LDR_Tmp.Item(2, FSld).DrawAs = E_DrawAs.TeeUp
            End Select
        End If

        ' Applies the same pairing to the row under the branch, which after a shift holds the
        ' moved row.
        If LDR_Tmp.Item(1, FSld + 1).DrawAs Then
            Select Case LDR_Tmp.Item(2, FSld + 1).DrawAs
                Case E_DrawAs.TeeUp
                    LDR_Tmp.Item(2, FSld + 1).DrawAs = E_DrawAs.Coil
                Case E_DrawAs.CornerUp
                    LDR_Tmp.Item(2, FSld + 1).DrawAs = E_DrawAs.TeeLeft
                Case E_DrawAs.Vertical2
                    LDR_Tmp.Item(2, FSld + 1).DrawAs = E_DrawAs.TeeDown
            End Select
        Else
            Select Case LDR_Tmp.Item(2, FSld + 1).DrawAs
                Case E_DrawAs.TeeDown
                    LDR_Tmp.Item(2, FSld + 1).DrawAs = E_DrawAs.Vertical2
                Case E_DrawAs.TeeLeft
                    LDR_Tmp.Item(2, FSld + 1).DrawAs = E_DrawAs.CornerUp
                Case E_DrawAs.Coil
                    LDR_Tmp.Item(2, FSld + 1).DrawAs = E_DrawAs.TeeUp
            End Select
        End If

        '-- Si viene de un bloque que termina
        If LDR_Tmp.Item(3, FSld).DrawAs = E_DrawAs._Ninguno Then
            ' Runs only when column 3 of the branch row is empty. A corner in column 2 turns into
            ' a tee only if column 2 of the row below holds one of the listed shapes.
            Select Case LDR_Tmp.Item(2, FSld).DrawAs
                Case E_DrawAs.Coil
                    LDR_Tmp.Item(2, FSld).DrawAs = E_DrawAs.TeeDown
                Case E_DrawAs.TeeLeft
                    LDR_Tmp.Item(2, FSld).DrawAs = E_DrawAs.CornerDown
                Case E_DrawAs.TeeUp
                    LDR_Tmp.Item(2, FSld).DrawAs = E_DrawAs.Vertical2
                Case E_DrawAs.CornerDown, E_DrawAs.CornerUp
                    Select Case LDR_Tmp.Item(2, FSld + 1).DrawAs
                        Case E_DrawAs.Vertical2, E_DrawAs.TeeDown, E_DrawAs.TeeLeft, E_DrawAs.TeeUp, E_DrawAs.HorizontalLine, E_DrawAs.Coil
                            Select Case LDR_Tmp.Item(2, FSld).DrawAs
                                Case E_DrawAs.CornerDown
                                    LDR_Tmp.Item(2, FSld).DrawAs = E_DrawAs.TeeDown
                                Case E_DrawAs.CornerUp
                                    LDR_Tmp.Item(2, FSld).DrawAs = E_DrawAs.TeeUp
                                Case E_DrawAs.TeeLeft
                                    LDR_Tmp.Item(2, FSld).DrawAs = E_DrawAs.Coil
                                Case E_DrawAs.Contact
                                    LDR_Tmp.Item(2, FSld).DrawAs = E_DrawAs.TeeRight
                                Case E_DrawAs.TeeUp
                                Case Else
                            End Select
                        Case Else
                    End Select
            End Select
        Else
        End If

        ' Regardless of column 3, a column 2 piece on the branch row is widened when the cell
        ' below holds one of the listed shapes; for example, a CornerUp over a Vertical2 becomes a
        ' TeeUp.
        Select Case LDR_Tmp.Item(2, FSld + 1).DrawAs
            Case E_DrawAs.Vertical2, E_DrawAs.TeeDown, E_DrawAs.TeeLeft, E_DrawAs.TeeUp, E_DrawAs.HorizontalLine, E_DrawAs.Coil
                Select Case LDR_Tmp.Item(2, FSld).DrawAs
                    Case E_DrawAs.CornerDown
                        LDR_Tmp.Item(2, FSld).DrawAs = E_DrawAs.TeeDown
                    Case E_DrawAs.CornerUp
                        LDR_Tmp.Item(2, FSld).DrawAs = E_DrawAs.TeeUp
                    Case E_DrawAs.TeeLeft
                        LDR_Tmp.Item(2, FSld).DrawAs = E_DrawAs.Coil
                    Case E_DrawAs.Contact
                        LDR_Tmp.Item(2, FSld).DrawAs = E_DrawAs.TeeRight
                    Case E_DrawAs.TeeUp
                    Case Else
                End Select
            Case Else
        End Select

        '-- apaño para búsqueda hacia abajo paralela
        LDR_Tmp_Y = LDR_Tmp.Alto - 1
        LDR_Tmp_X = LDR_Tmp.Ancho - 1
        Obj = 0
        Do

            Select Case LDR_Tmp.Item(LDR_Tmp_X, LDR_Tmp_Y).DrawAs
                Case E_DrawAs._Ninguno
                    LDR_Tmp.Item(LDR_Tmp_X, LDR_Tmp_Y).DrawAs = E_DrawAs.Vertical2
                    Obj += 1
                    If Obj > 0 Then
                    End If
                Case E_DrawAs.TeeDown
                    Obj += 1

                Case E_DrawAs.CornerDown
                    LDR_Tmp.Item(LDR_Tmp_X, LDR_Tmp_Y).DrawAs = E_DrawAs.TeeDown
                    If Obj > 0 Then
                    End If
                    Obj += 1

            End Select
            LDR_Tmp_Y -= 1
            If LDR_Tmp_Y < 0 Then Exit Do

        Loop


        '-- escritura en linea
        Me.Networks(Me._cellLink.NumBlk) = LDR_Tmp


        '-- lleno/modificado
        If YT_Moved > 0 Then
            ' When rows were added, looks up the grid row that shows block row 0 of the last
            ' column.
            NewPt = BlockToGridCoordinates(LDR_Tmp.Ancho - 1, 0, Me._cellLink.NumBlk)
            LDR_Tmp_Y = NewPt.Y
        End If

        DibuBlk(Me._cellLink.NumBlk, True, -1)
        RaiseEvent Modificado(Me.Name)

        '-- establece nuevo enlace de celda
        Me._cellLink = DirectCast(Me.LadderGrid.Item(Me._mouseState.Col, Me._mouseState.Row).Tag, CellLink)

        Me.ToolsLdrSelect()

    End Sub

    '---------------------------------------------------------------------
    '---------------------------------------------------------------------
    Private Function BlockToGridCoordinates(ByVal X As Integer, ByVal Y As Integer, ByVal nBlk As Integer) As Point
        Dim r As Integer
        Dim CllLnk As CellLink
        Dim NewPt As New Point
        ' Returns (-1,-1) when nBlk is rejected, and the mapped X with Y=-1 when no grid row
        ' matches.
        NewPt.X = -1
        NewPt.Y = -1
        If Me.Networks.Count < nBlk Or nBlk < 0 Then
            Return NewPt
        End If

        ' Block columns map to grid columns mirrored, as grid column = Ancho-1-X; for example,
        ' Ancho=12 and X=11 give grid column 0.
        NewPt.X = Me.Networks(nBlk).Ancho - X - 1
        ' Scans that grid column from top to bottom and returns the first row whose cell link
        ' belongs to block nBlk at block row Y.
        For r = 0 To Me.LadderGrid.RowCount - 1
            CllLnk = DirectCast(Me.LadderGrid.Item(NewPt.X, r).Tag, CellLink)

            If CllLnk.NumBlk = nBlk Then
                If CllLnk.Row2 = Y Then
                    NewPt.Y = r
                    Return NewPt
                End If
            End If
        Next

        Return NewPt

    End Function

    '---------------------------------------------------------------------
    '---------------------------------------------------------------------
    Private Sub trvInst_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)

    End Sub


    ''' <summary>
    ''' Handles both the menu item and the toolbar button. It places a new _ADD object with two
    ''' "???" arguments at the selected cell, in one of three ways: replacing a horizontal line,
    ''' filling the line after a contact, or inserting to the right. It then hands the object to
    ''' EditCreateObjLdr.
    ''' </summary>
    Private Sub mnInsBloque_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnInsBloque.Click, cmdInsBlk.Click

        Dim NombreInst As String
        Dim EditDrawAs As E_DrawAs = E_DrawAs.LadderContact

        Dim NewObj As s_LdrObj
        Dim LDR_Tmp As s_LdrNet
        Dim FSld As Integer
        Dim NewCllLnk As CellLink
        Dim LDR_Menu_Inst As s_ROM_2_Menu

        ' Does nothing in read-only view or while either command is disabled.
        If Me._ReadOnlyView Then Exit Sub
        If Not Me.mnInsBloque.Enabled Then Exit Sub
        If Not Me.cmdInsBlk.Enabled Then Exit Sub

        NombreInst = DrawAsName(EditDrawAs)
        NombreInst = NombreInst.Substring(1)  'quita '_'

        '-- select desde teclas
        Me._CellEvt.X = Me._mouseState.Col
        Me._CellEvt.Y = Me._mouseState.Row

        '-- busca el enlace de celda del punto actual
        Me._cellLink = DirectCast(Me.LadderGrid.Item(Me._CellEvt.X, Me._CellEvt.Y).Tag, CellLink)

        '-- Copia ladder a tabla rutinas
        LDR_Tmp = Me.Networks(Me._cellLink.NumBlk)

        '-- prepara objeto
        If (Me._mouseState.Col And 1) = 1 Then
        ElseIf (Me._mouseState.Col And 1) = 0 Then
            ' Even grid columns are rejected, so only odd columns take a block.
            Exit Sub
        End If

        ' The new object carries two placeholder arguments and ArgToDraw=2. It takes the next
        ' _ItmCnt number even if a later check exits without inserting it.
        NewObj = New s_LdrObj
        NewObj.Args = New List(Of String)
        NewObj.Args.Add("???")
        NewObj.Args.Add("???")
        NewObj.ArgToDraw = 2
        NewObj.Tipo = e_LdrObjTyp.Entrada
        NewObj.DrawAs = E_DrawAs._ADD
        NewObj.ItmCnt = Me._ItmCnt
        Me._ItmCnt += 1

        '-- establece enlace de celda actual
        If Me._cellLink.Valor = E_DrawAs.HorizontalLine Then

            '-- guarda UNDO
            Me.SetUndoItm(Me._cellLink.NumBlk)

            ' Updates the cell's tag, the network cell at (Column, Row2) and the stored network
            ' before redrawing, so the grid and the network agree.
            Me._cellLink.Valor = NewObj.DrawAs
            Me.LadderGrid.Item(Me._CellEvt.X, Me._CellEvt.Y).Tag = Me._cellLink
            LDR_Tmp.Item(Me._cellLink.Column, Me._cellLink.Row2) = NewObj
            Me.Networks(Me._cellLink.NumBlk) = LDR_Tmp
            Me.Dibu(Me.LadderGrid.Item(Me._CellEvt.X, Me._CellEvt.Y))

            Me.Goto_CellXY_From_BlkXY(Me._cellLink.Column, Me._cellLink.Row2, Me._cellLink.NumBlk)

        Else

            Dim CllLnk As CellLink
            Dim isparalel As Boolean
            ' Looks at the grid cells one and two columns right of the selection; a Contact
            ' followed by a HorizontalLine means the block goes into that line cell.
            CllLnk = DirectCast(Me.LadderGrid.Rows(Me._mouseState.Row).Cells(Me._mouseState.Col + 1).Tag, CellLink)

            '-- detecta si es una llamada parallela '|'
            isparalel = False
            If CllLnk.Valor = E_DrawAs.Contact Then
                CllLnk = DirectCast(Me.LadderGrid.Rows(Me._mouseState.Row).Cells(Me._mouseState.Col + 2).Tag, CellLink)
                If CllLnk.Valor = E_DrawAs.HorizontalLine Then
                    isparalel = True
                End If
            End If

            If isparalel Then
                '-- guarda UNDO
                Me.SetUndoItm(Me._cellLink.NumBlk)

                ' The line cell two columns right takes the object. Its block column comes from
                ' that cell's link, while the row is the selected cell's Row2.
                CllLnk.Valor = E_DrawAs._ADD
                Me.LadderGrid.Rows(Me._mouseState.Row).Cells(Me._mouseState.Col + 2).Tag = CllLnk
                LDR_Tmp.Item(CllLnk.Column, Me._cellLink.Row2) = NewObj
                Me.Networks(CllLnk.NumBlk) = LDR_Tmp
                Me.Dibu(Me.LadderGrid.Item(Me._mouseState.Col + 2, Me._mouseState.Row))

                Me.Select_New_Cel(Me._mouseState.Col + 2, Me._mouseState.Row)

            Else
                '-- Comprueba si no excede tamaño
                If LDR_Tmp.Ancho < LDR_Tmp.X_Bound Then
                    '-- inserta hacia derecha
                    Me.SetUndoItm(Me._cellLink.NumBlk)
                    ' InsertRight is reached only while Ancho is below X_Bound; otherwise the
                    ' full-width event is raised and nothing changes.
                    Me.InsertRight(LDR_Tmp, NewObj, Me._cellLink, True)
                Else
                    RaiseEvent LLenoHirizontal()
                    Exit Sub
                End If

            End If

        End If

        ' Reached by all three insertion paths; it describes the new object as having two handled
        ' arguments and passes it to EditCreateObjLdr.
        LDR_Menu_Inst.DrawAs = NewObj.DrawAs
        LDR_Menu_Inst.HndArgs = 2
        EditCreateObjLdr(True, LDR_Menu_Inst, True)

        ' Sets the selection back to the mouse cell, including after the parallel path selected
        ' the cell two columns right.
        Me.Select_New_Cel(Me._mouseState.Col, Me._mouseState.Row)

        RaiseEvent Modificado(Me.Name)

    End Sub

    Private Sub Ladder_2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Private Sub Ladder_2_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged

        With Me.SplitContainer1
            ' Keeps the split container filling the control below the tool strip.
            .Height = Me.Height - Me.LadderToolStrip.Height
            .Width = Me.Width
        End With

    End Sub

    Private Sub trvInst_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Forwards the child's MouseEnter as this control's own shadowed MouseEnter event, keeping
        ' the child as the sender.
        RaiseEvent MouseEnter(sender, e)
    End Sub

    Private Sub tabLdrExp_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent MouseEnter(sender, e)
    End Sub

    Private Sub cmdInsInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInsInfo.Click

        Dim InstruccionName As String
        Dim InstruccionDesc As ClassInstruccion
        Dim SubInstDesc As ClassSubInstruccion
        Dim s As String

        ' Builds the instruction name from the current cell's shape without its first character.
        ' Any exception here ends the handler silently, for example Substring on an empty name.
        Try
            InstruccionName = DrawAsName(Me._cellLink.Valor)
            InstruccionName = InstruccionName.Substring(1, InstruccionName.Length - 1)
        Catch ex As Exception
            Exit Sub
        End Try

        '-- Busca la Instruccion
        If Me._compiler.Desc.Inst.TryGetValue(InstruccionName, InstruccionDesc) Then
            If (IsNothing(InstruccionDesc)) Then Exit Sub
        Else
            Exit Sub
        End If

        '-- ver sub argumentos
        s = "Nombre: " & InstruccionDesc.Nombre & ControlChars.CrLf

        '-- muestra alias
        s &= "Alias: " & InstruccionDesc.AliasName & ControlChars.CrLf

        '-- Muestra desc
        s &= "Descripción: " & InstruccionDesc.Descripcion.Replace("ç", ControlChars.CrLf) & ControlChars.CrLf

        '-- variantes.
        s &= ControlChars.CrLf

        '-- Busca
        s &= "Variantes: " & InstruccionDesc.SubInstr.Keys.Count.ToString & ControlChars.CrLf
        s &= "(Instrucción Argumento, argumento,....)" & ControlChars.CrLf

        ' iName2Desc turns each variant's internal name into a readable argument list.
        For Each SubInstDesc In InstruccionDesc.SubInstr.Values
            s &= "  " & iName2Desc(SubInstDesc.Nombre) & ControlChars.CrLf
        Next

        '-- Muestra
        s &= ControlChars.CrLf
        MessageBox.Show(s, "Instrucción", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Function iName2Desc(ByVal iNm As String) As String

        ' Splits the variant name on "__": s(0) is the instruction name and s(1) holds the
        ' comma-separated argument type codes.
        Dim s() As String = Split(iNm, "__")
        Dim d, arg_s As String
        Dim arg() As String
        Dim i As Integer
        Dim spc_s As String


        ' When no codes follow the separator, only the bare name is returned.
        If s(1) = "" Then
            Return s(0)
        Else
        End If

        ' For example, "SUM__INT,C16" gives "SUM  Entero 16 bit, Const. 16 bit"; the trailing
        ' space here plus the first separator produce two spaces.
        d = s(0) & " "

        arg = Split(s(1), ",")
        For i = 0 To arg.Length - 1
            If i = 0 Then
                spc_s = " "
            Else
                spc_s = ", "
            End If

            ' An unknown code adds nothing, but the next known code still gets the ", " separator
            ' because the prefix depends only on i.
            Select Case arg(i)
                Case "DIG"
                    d &= spc_s & "Digital"
                Case "INT"
                    d &= spc_s & "Entero 16 bit"
                Case "LNG"
                    d &= spc_s & "Entero 32 bit"
                Case "SNG"
                    d &= spc_s & "Coma flotante"
                Case "C8"
                    d &= spc_s & "Const. 8 bit"
                Case "C16"
                    d &= spc_s & "Const. 16 bit"
                Case "C32"
                    d &= spc_s & "Const. 32 bit"
                Case "CF"
                    d &= spc_s & "Const. coma flotante"

                Case Else
            End Select


        Next
        Return d

    End Function

    Private Sub dgvLdr_ChangeUICues(ByVal sender As Object, ByVal e As System.Windows.Forms.UICuesEventArgs) Handles LadderGrid.ChangeUICues

    End Sub

    Private Sub dgvLdr_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles LadderGrid.CellValueChanged

    End Sub

    Public Sub cbArgs_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbArgs.SelectedIndexChanged
        '-- Ya lo hace al salir
    End Sub

    Private Sub cbArgs_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cbArgs.KeyDown

        Select Case e.KeyData
            Case Keys.Escape
                '-- Al presionar esc pierde el valor actual y pasa de filtrar
                Me.cbArgs.ResetText()
                ' Escape hides the box with its text cleared, so a later Leave finds empty text
                ' and applies nothing.
                Me.cbArgs.Visible = False

            Case Keys.Enter
                '---------------------------------
                Me._cbArgs_Leaved = True
                ' The flag set just above tells cbArgs_Leave that Enter has already applied the
                ' value, so a Leave raised after the box is hidden does not apply it a second
                ' time.
                Me.cbArgs.Visible = False
                Me.cbArgs_Asume()
                ' Marks the Enter key as handled so the control does not process it further.
                e.Handled = True

                '-- sólo si se está editando
                If Me.MouseUpSave.IsByKey Then

                    '-- pasa a parámetro otro
                    Me.MouseUpSave.nArg += 1

                    ' Past the cell's last argument area nothing more happens; otherwise
                    ' MouseUp_Save and MouseUp_Use are called with the next argument index.
                    If Me.MouseUpSave.nArg >= Me._cellLink.Areas.Count Then

                    Else

                        Me.MouseUp_Save(Nothing, Me.MouseUpSave.nArg)
                        Me.MouseUp_Use()

                    End If

                End If

            Case Else
        End Select

    End Sub

    Private Sub cbArgs_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cbArgs.KeyUp
    End Sub

    Private Sub cbArgs_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbArgs.KeyPress

        Select Case e.KeyChar
            Case Chr(Keys.Escape)
            Case Chr(Keys.Enter)
            Case Else
        End Select

    End Sub

    Private Sub cbArgs_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbArgs.Leave

        Debug.Print(Me.cbArgs.Text)
        ' A Leave that follows Enter only clears the flag, because cbArgs_KeyDown has already
        ' applied the value.
        If Me._cbArgs_Leaved Then
            Me._cbArgs_Leaved = False
            Exit Sub
        End If

        Me.cbArgs.Visible = False
        ' On a plain focus loss the box is hidden and its text is applied, except when the text is
        ' empty, in which case nothing is applied.
        If Me.cbArgs.Text = "" Then
        Else
            Me.cbArgs_Asume()
        End If

    End Sub

#End Region

End Class
