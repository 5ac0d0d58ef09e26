' Edits the wiring and layout of the ladder networks held in Networks, and keeps block snapshots
' for undo. DescablearEnBLK follows a wire from one cell, records each cell it visits in a list,
' and trims the shapes it passes. The RestauraCableado routines write saved DrawAs values back
' from such lists. ShrinkBlk slides elements right over horizontal wire, drops empty columns while
' the block is wider than the screen (joining the joint columns on each side through
' ShrinkSoldarCol), drops empty rows, then redraws. SetUndoItm and SetUndoBlk push deep copies
' built with CloneBlkItm; Undo pops one, hands it to SetRedo, applies it to Networks and redraws
' everything.
Option Explicit On
Option Strict On

Imports System.Drawing.Drawing2D
Imports CompilaCPx

#Const BypassJmpLbl = True
#Const UsarRedim = True

Partial Public Class LadderControl
    Inherits System.Windows.Forms.UserControl


#Region "Declaraciones"

#End Region

    ''' <summary>
    ''' Removes wiring starting at cell (Xa, Ya), which was reached from neighbour (Xo, Yo), and
    ''' follows the wire recursively. Each visited cell's DrawAs, Args, ItmCnt, PrevArg and Tipo are
    ''' appended to OrgW before any change, so RestauraCableadoEnBLK can roll the walk back. Plain
    ''' wire becomes _Ninguno and the walk moves on. A Coil or a Tee ends the walk by being reduced
    ''' to a shape without the branch toward the caller. Returns False on an unhandled shape or a
    ''' branch it cannot reduce.
    ''' </summary>
    Private Function DescablearEnBLK(ByVal Xa As Integer, ByVal Ya As Integer, ByVal Xo As Integer, ByVal Yo As Integer, ByVal nBlk As Integer, ByRef OrgW As List(Of s_LdrObjXY)) As Boolean
        Dim Obj As s_LdrObj
        Dim Result As Boolean = False
        ' The new DrawAs is built in Obj and written into the grid cell explicitly at the end, and
        ' only when Result is True.
        Obj = Networks(nBlk).Item(Xa, Ya)
        Dim ObjXY As s_LdrObjXY
        ObjXY = New s_LdrObjXY
        ObjXY.Args = New List(Of String)
        ' Args is copied into a new list for the record instead of keeping the cell's own list.
        ObjXY.Args.AddRange(Obj.Args.ToArray())
        ObjXY.DrawAs = Obj.DrawAs
        ObjXY.ItmCnt = Obj.ItmCnt
        ObjXY.PrevArg = Obj.PrevArg
        ObjXY.Tipo = Obj.Tipo
        ObjXY.X = Xa
        ObjXY.Y = Ya
        OrgW.Add(ObjXY)
        ' Shapes with no arm here, and arms that never set Result, leave Result False.
        Select Case Obj.DrawAs
            Case E_DrawAs.Coil
                ' Example: a Coil reached from the right on the same row (Xo = Xa + 1) has Ya = Yo
                ' and Xa < Xo, so it becomes TeeDown and the walk stops with True.
                If Ya = Yo And Xa < Xo Then
                    Obj.DrawAs = E_DrawAs.TeeDown
                ElseIf Ya = Yo And Xa > Xo Then
                    Obj.DrawAs = E_DrawAs.TeeUp
                ElseIf Ya < Yo And Xa = Xo Then
                    Obj.DrawAs = E_DrawAs.TeeLeft
                Else
                    Obj.DrawAs = E_DrawAs.TeeRight
                End If
                Result = True
            Case E_DrawAs.CornerDown
                Obj.DrawAs = E_DrawAs._Ninguno
                ' When both conditions hold, both recursive calls run and the second one's result
                ' replaces the first.
                If Ya > Yo Then Result = DescablearEnBLK(Xa - 1, Ya, Xa, Ya, nBlk, OrgW)
                If Xa > Xo Then Result = DescablearEnBLK(Xa, Ya - 1, Xa, Ya, nBlk, OrgW)
            Case E_DrawAs.CornerUp
                Obj.DrawAs = E_DrawAs._Ninguno
                If Ya > Yo Then Result = DescablearEnBLK(Xa + 1, Ya, Xa, Ya, nBlk, OrgW)
                If Xa > Xo Then Result = DescablearEnBLK(Xa, Ya - 1, Xa, Ya, nBlk, OrgW)
            Case E_DrawAs.Contact
                Obj.DrawAs = E_DrawAs._Ninguno
                ' Contacts and horizontal lines pass the walk straight through, away from the
                ' caller; for example, a cell at (5,2) reached from (4,2) continues to (6,2).
                If Xa > Xo Then
                    Result = DescablearEnBLK(Xa + 1, Ya, Xa, Ya, nBlk, OrgW)
                Else
                    Result = DescablearEnBLK(Xa - 1, Ya, Xa, Ya, nBlk, OrgW)
                End If
            Case E_DrawAs.HorizontalLine
                Obj.DrawAs = E_DrawAs._Ninguno
                If Xa > Xo Then
                    Result = DescablearEnBLK(Xa + 1, Ya, Xa, Ya, nBlk, OrgW)
                Else
                    Result = DescablearEnBLK(Xa - 1, Ya, Xa, Ya, nBlk, OrgW)
                End If
            Case E_DrawAs.TeeRight
                ' A TeeRight is reduced to a Contact only when the caller sits on a higher row
                ' index; a caller on the same or a lower row index makes the walk fail.
                If Ya = Yo Then Return False
                If Ya < Yo Then
                    Obj.DrawAs = E_DrawAs.Contact
                Else
                    Return False
                End If
                Result = True
            ' Same row: a caller to the left fails and a caller to the right leaves Vertical2. A
            ' caller on a higher row index leaves CornerDown. Anything else fails.
            Case E_DrawAs.TeeDown
                If Ya = Yo Then
                    If Xa < Xo Then Return False
                    Obj.DrawAs = E_DrawAs.Vertical2
                    Result = True
                ElseIf Ya < Yo Then
                    Obj.DrawAs = E_DrawAs.CornerDown
                    Result = True
                Else
                    Return False
                End If
            Case E_DrawAs.TeeLeft
                ' Same row: the caller's side picks CornerDown or CornerUp. Otherwise only a
                ' caller on a lower row index is accepted, and the cell becomes Contact.
                If Ya = Yo Then
                    If Xa < Xo Then
                        Obj.DrawAs = E_DrawAs.CornerDown
                        Result = True
                    Else
                        Obj.DrawAs = E_DrawAs.CornerUp
                        Result = True
                    End If
                Else
                    If Ya < Yo Then Return False
                    Obj.DrawAs = E_DrawAs.Contact
                    Result = True
                End If
            Case E_DrawAs.TeeUp
                If Ya = Yo Then
                    If Xa < Xo Then
                        Obj.DrawAs = E_DrawAs.Vertical2
                        Result = True
                    Else
                        Return False
                    End If
                ElseIf Ya < Yo Then
                    Obj.DrawAs = E_DrawAs.CornerUp
                    Result = True
                Else
                    Return False
                End If
            ' A vertical reached along its own row fails (Result stays False). Reached from
            ' another row, it is cleared and the walk continues vertically away from the caller.
            Case E_DrawAs.Vertical2
                If Ya = Yo Then
                    If Not (Xa = Xo) Then Return False
                ElseIf Ya < Yo Then
                    Obj.DrawAs = E_DrawAs._Ninguno
                    Result = DescablearEnBLK(Xa, Ya - 1, Xa, Ya, nBlk, OrgW)
                Else
                    Obj.DrawAs = E_DrawAs._Ninguno
                    Result = DescablearEnBLK(Xa, Ya + 1, Xa, Ya, nBlk, OrgW)
                End If
        End Select
        ' Every cell on a successful path writes its new shape back as the recursion unwinds; a
        ' False anywhere below stops the write-back for all cells above it.
        If Result Then
            Networks(nBlk).Item(Xa, Ya).DrawAs = Obj.DrawAs
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Rolls back a walk by writing each saved DrawAs from OrgW into block nBlk. Only DrawAs is
    ''' restored here; the other saved fields are not used. The block is stored back into Networks
    ''' after the loop.
    ''' </summary>
    Private Sub RestauraCableadoEnBLK(ByVal nBlk As Integer, ByVal OrgW As List(Of s_LdrObjXY))
        Dim Blk As s_LdrNet = Networks(nBlk)
        For Each Obj As s_LdrObjXY In OrgW
            Blk.Item(Obj.X, Obj.Y).DrawAs = Obj.DrawAs
        Next
        Networks(nBlk) = Blk
    End Sub

    ''' <summary>
    ''' The same rollback for CellLink entries, which may span several blocks. Each entry names its
    ''' block, its column and its row (Row2), and Valor is the DrawAs to put back.
    ''' </summary>
    Private Sub RestauraCableado(ByVal OrgW As List(Of CellLink))
        Dim Blk As s_LdrNet
        For Each Cll As CellLink In OrgW
            Blk = Networks(Cll.NumBlk)
            Blk.Item(Cll.Column, Cll.Row2).DrawAs = Cll.Valor
            Networks(Cll.NumBlk) = Blk
        Next
    End Sub

    ''' <summary>
    ''' Returns a new CellLink with the same block, column, row and value.
    ''' </summary>
    Private Function CopyCellLink(ByVal Cell As CellLink) As CellLink
        Return New CellLink With {.NumBlk = Cell.NumBlk, .Column = Cell.Column, .Row2 = Cell.Row2, .Valor = Cell.Valor}
    End Function

    ''' <summary>
    ''' Counts the rows of a block whose column 1 cell has a non-zero DrawAs. Returns -1 when NumBlk
    ''' is negative or not below Networks.Count. Example: Alto 3 with column 1 drawn on rows 0 and 2
    ''' gives 2.
    ''' </summary>
    Private Function RecuentoSalidas(ByVal Cll As CellLink) As Integer
        If Cll.NumBlk < 0 Then
            Return -1
        Else
            If Not (Cll.NumBlk < Networks.Count) Then
                Return -1
            Else
                Dim Blk As s_LdrNet = Networks(Cll.NumBlk)
                Dim y As Integer
                Dim Count As Integer = 0
                For y = 0 To Blk.Alto - 1
                    If Blk.Item(1, y).DrawAs <> 0 Then Count += 1
                Next
                Return Count
            End If
        End If
    End Function

    ''' <summary>
    ''' Runs ShrinkBlk on block NB and does nothing else.
    ''' </summary>
    Private Sub CompactaBlk(ByVal NB As Integer)
        ShrinkBlk(NB)
    End Sub

    ''' <summary>
    ''' Builds a new cell with DrawAs, ItmCnt, Tipo, ArgToDraw and Text copied, and Args copied
    ''' element by element into a fresh list, so the clone never shares the source's list. A source
    ''' with no Args gets an empty list.
    ''' </summary>
    Private Function CloneBlkItm(ByVal BItm As s_LdrObj) As s_LdrObj
        Dim i As Integer
        Dim Itm As s_LdrObj
        Itm = New s_LdrObj
        Itm.Args = New List(Of String)
        Itm.DrawAs = BItm.DrawAs
        Itm.ItmCnt = BItm.ItmCnt
        Itm.Tipo = BItm.Tipo
        Itm.ArgToDraw = BItm.ArgToDraw
        Itm.Text = BItm.Text
        If IsNothing(BItm.Args) Then
            If IsNothing(Itm.Args) Then Itm.Args = New List(Of String)
        Else
            For i = 0 To BItm.Args.Count - 1
                Itm.Args.Add(BItm.Args(i))
            Next
        End If
        Return Itm
    End Function

    ''' <summary>
    ''' Serialises block nBlk to text through a PackLadder built over the whole Networks list, with
    ''' MaxNName set from _ItmCnt.
    ''' </summary>
    Private Function Blk_2_txt(ByVal nBlk As Integer) As String
        Dim Txt As String
        Dim Pack As New PackLadder(Networks)
        Pack.MaxNName = _ItmCnt
        Txt = Pack.EmpaquetaBlk(nBlk)
        Return Txt
    End Function

    ''' <summary>
    ''' Reverse of Blk_2_txt: a PackLadder set up the same way turns CB back into a block. The block
    ''' is returned, not inserted into Networks.
    ''' </summary>
    Private Function Txt_2_Blk(ByVal CB As String) As s_LdrNet
        Dim Blk As s_LdrNet
        Dim Pack As New PackLadder(Networks)
        Pack.MaxNName = _ItmCnt
        Blk = Pack.DesempaquetaBlk(CB)
        Return Blk
    End Function

    ''' <summary>
    ''' Compacts block NB in three passes, then stores it back into Networks and redraws it with
    ''' DibuBlk. A negative NB returns without changes.
    ''' </summary>
    Private Sub ShrinkBlk(ByVal NB As Integer)
        If NB < 0 Then Exit Sub
        Dim Blk As s_LdrNet = Networks(NB)
        Dim ObjH, ObjI As s_LdrObj
        Dim x, y As Integer
        Dim IsEmpty As Boolean
        Dim PosH, PosI As Integer
        Dim Lst As List(Of Integer)
        Dim k As Integer

        ' First pass, for each row, right to left from column Ancho-2 down to 3. Odd columns hold
        ' elements and even columns hold the joints between them. A run starts at the rightmost
        ' odd HorizontalLine and ends at an even column that is not Contact or at an odd _Ninguno.
        ' The first other element met in the run is swapped into the run's start, so elements
        ' slide right and leave wire behind.
        For y = 0 To Blk.Alto - 1
            PosI = -1
            PosH = -1
            For x = Blk.Ancho - 2 To 3 Step -1
                If (x And 1) = 0 Then
                    If Not (Blk.Item(x, y).DrawAs = E_DrawAs.Contact) Then
                        If Not (PosI = -1) And Not (PosH = -1) Then
                            ObjH = Blk.Item(PosH, y)
                            ObjI = Blk.Item(PosI, y)
                            Blk.Item(PosH, y) = ObjI
                            Blk.Item(PosI, y) = ObjH
                            x = PosI
                        End If
                        PosI = -1
                        PosH = -1
                    End If
                Else
                    ' Example with Ancho 12: x=10 is Contact; x=9 is HorizontalLine, so PosI=9;
                    ' x=8 is Contact; x=7 is HorizontalLine and PosI stays 9; x=6 is Contact; x=5
                    ' holds element E, so PosH=5. E moves to column 9 and column 5 becomes wire.
                    If Blk.Item(x, y).DrawAs = E_DrawAs.HorizontalLine Then
                        If PosI = -1 Then
                            PosI = x
                            PosH = -1
                        End If
                    ElseIf Blk.Item(x, y).DrawAs = E_DrawAs._Ninguno Then
                        PosI = -1
                        PosH = -1
                    Else
                        If Not (PosI = -1) Then
                            PosH = x
                            ObjH = Blk.Item(PosH, y)
                            ObjI = Blk.Item(PosI, y)
                            If ObjI.DrawAs = E_DrawAs._Ninguno Then
                                PosI = -1
                                PosH = -1
                            Else
                                Blk.Item(PosH, y) = ObjI
                                Blk.Item(PosI, y) = ObjH
                                ' Scanning resumes just left of the element's new column (x =
                                ' PosI, then the loop's Step -1), so the cells it passed are
                                ' checked again for another element to move.
                                x = PosI
                                PosI = -1
                                PosH = -1
                            End If
                        End If
                    End If
                End If
            Next
        Next

        ' Second pass, run only when the block is wider than _Screen.LdrWide. It collects, right
        ' to left, odd columns whose cells are all _Ninguno or HorizontalLine. Example: with Ancho
        ' 20 and LdrWide 16, it stops after two empty columns, since 20 - 4 = 16 is no longer
        ' wider.
        Lst = New List(Of Integer)
        If Blk.Ancho > _Screen.LdrWide Then
            For x = Blk.Ancho - 2 To 1 Step -2
                IsEmpty = True
                For y = 0 To Blk.Alto - 1
                    Select Case Blk.Item(x, y).DrawAs
                        Case E_DrawAs._Ninguno, E_DrawAs.HorizontalLine
                        Case Else
                            IsEmpty = False
                            Exit For
                    End Select
                Next
                If IsEmpty Then Lst.Add(x)
                ' The stop test runs after every column checked, empty or not, so the search ends
                ' once the block would fit.
                If Not (Blk.Ancho - Lst.Count * 2 > _Screen.LdrWide) Then
                    Exit For
                End If
            Next
            ' Lst is in descending order, so removing a column further right does not shift the
            ' indices of the columns still to be removed.
            If Lst.Count > 0 Then
                For k = 0 To Lst.Count - 1
                    ' Every element column and joint column to the right shifts two places left.
                    ' At the removed column itself, the joints on both sides (x-1 and x+1) are
                    ' merged by ShrinkSoldarCol instead of copied. The vacated cells x+1 and x+2
                    ' are set to _Ninguno with their Args cleared, and Ancho shrinks by 2 per
                    ' removal.
                    For x = Lst(k) To Blk.Ancho - 2 Step 2
                        For y = 0 To Blk.Alto - 1
                            ' The cell from x+2 is copied before ShrinkSoldarCol reads x+1, which
                            ' at that point still holds the joint to the right of the removed
                            ' column.
                            Blk.Item(x, y) = CloneBlkItm(Blk.Item(x + 2, y))
                            If x = Lst(k) Then
                                ShrinkSoldarCol(Blk, x, y)
                            Else
                                Blk.Item(x - 1, y) = CloneBlkItm(Blk.Item(x + 1, y))
                            End If
                            Blk.Item(x + 2, y).DrawAs = E_DrawAs._Ninguno
                            Blk.Item(x + 1, y).DrawAs = E_DrawAs._Ninguno
                            If Not IsNothing(Blk.Item(x + 2, y).Args) Then Blk.Item(x + 2, y).Args.Clear()
                            If Not IsNothing(Blk.Item(x + 1, y).Args) Then Blk.Item(x + 1, y).Args.Clear()
                        Next
                    Next
                    Blk.Ancho -= 2
                Next
            End If
        End If

        ' Third pass, bottom to top. A row counts as empty when each cell across Ancho is _Ninguno
        ' or Vertical2, so a row that carries only vertical wire is removed too. Lst again ends up
        ' in descending order.
        Lst.Clear()
        For y = Blk.Alto - 1 To 0 Step -1
            IsEmpty = True
            For x = 0 To Blk.Ancho - 1
                Select Case Blk.Item(x, y).DrawAs
                    Case E_DrawAs._Ninguno, E_DrawAs.Vertical2
                    Case Else
                        IsEmpty = False
                End Select
            Next
            If IsEmpty Then Lst.Add(y)
        Next
        If Lst.Count > 0 Then
            For k = 0 To Lst.Count - 1
                ' Every following row moves up by one and its old place is cleared, leaving the
                ' last used row empty; Alto then drops by 1.
                For y = Lst(k) To Blk.Alto - 1
                    For x = 0 To Blk.Ancho - 1
                        Blk.Item(x, y) = CloneBlkItm(Blk.Item(x, y + 1))
                        Blk.Item(x, y + 1).DrawAs = E_DrawAs._Ninguno
                        If Not IsNothing(Blk.Item(x, y + 1).Args) Then Blk.Item(x, y + 1).Args.Clear()
                    Next
                Next
                Blk.Alto -= 1
            Next
            For k = 0 To Lst.Count - 1
                ' One LadderGrid row is removed per dropped block row, counting down from the row
                ' under the mouse (_mouseState.Row), not from the row numbers in Lst.
                LadderGrid.Rows.RemoveAt(_mouseState.Row - k)
            Next
        End If
        ' The block is written back to Networks before DibuBlk redraws it.
        Networks(NB) = Blk
        DibuBlk(NB, True, -1)
    End Sub

    ''' <summary>
    ''' Merges the two joint cells that flanked a removed element column, writing the result into
    ''' X-1 from the shapes at X-1 and X+1; empty Case arms keep X-1 as it is. An empty X-1 takes
    ''' X+1's shape, and a HorizontalLine at X-1 never changes. Example: CornerUp with CornerDown
    ''' gives _Ninguno, and Contact with Coil gives Coil.
    ''' </summary>
    Private Sub ShrinkSoldarCol(ByVal Blk As s_LdrNet, ByVal X As Integer, ByVal Y As Integer)
        Select Case Blk.Item(X - 1, Y).DrawAs
            Case E_DrawAs.Contact
                Select Case Blk.Item(X + 1, Y).DrawAs
                    Case E_DrawAs.Contact
                    Case E_DrawAs.Vertical2
                    Case E_DrawAs.TeeRight
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.TeeRight
                    Case E_DrawAs.TeeDown
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.TeeDown
                    Case E_DrawAs.TeeLeft
                    Case E_DrawAs.TeeUp
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.TeeUp
                    Case E_DrawAs.CornerDown
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.CornerDown
                    Case E_DrawAs.CornerUp
                    Case E_DrawAs.Coil
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.Coil
                    Case E_DrawAs._Ninguno
                    Case E_DrawAs.HorizontalLine
                End Select
            Case E_DrawAs.Vertical2
                Select Case Blk.Item(X + 1, Y).DrawAs
                    Case E_DrawAs.Contact
                    Case E_DrawAs.Vertical2
                    Case E_DrawAs.TeeRight
                    Case E_DrawAs.TeeDown
                    Case E_DrawAs.TeeLeft
                    Case E_DrawAs.TeeUp
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.TeeUp
                    Case E_DrawAs.CornerDown
                    Case E_DrawAs.CornerUp
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.TeeUp
                    Case E_DrawAs.Coil
                    Case E_DrawAs._Ninguno
                    Case E_DrawAs.HorizontalLine
                End Select
            Case E_DrawAs.TeeRight
                Select Case Blk.Item(X + 1, Y).DrawAs
                    Case E_DrawAs.Contact
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.TeeRight
                    Case E_DrawAs.Vertical2
                    Case E_DrawAs.TeeRight
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.TeeRight
                    Case E_DrawAs.TeeDown
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.TeeDown
                    Case E_DrawAs.TeeLeft
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.Coil
                    Case E_DrawAs.TeeUp
                    Case E_DrawAs.CornerDown
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.TeeDown
                    Case E_DrawAs.CornerUp
                    Case E_DrawAs.Coil
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.Coil
                    Case E_DrawAs._Ninguno
                    Case E_DrawAs.HorizontalLine
                End Select
            Case E_DrawAs.TeeDown
                Select Case Blk.Item(X + 1, Y).DrawAs
                    Case E_DrawAs.Contact
                    Case E_DrawAs.Vertical2
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.TeeDown
                    Case E_DrawAs.TeeRight
                    Case E_DrawAs.TeeDown
                    Case E_DrawAs.TeeLeft
                    Case E_DrawAs.TeeUp
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.Coil
                    Case E_DrawAs.CornerDown
                    Case E_DrawAs.CornerUp
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.Coil
                    Case E_DrawAs.Coil
                    Case E_DrawAs._Ninguno
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.TeeDown
                    Case E_DrawAs.HorizontalLine
                End Select
            Case E_DrawAs.TeeLeft
                Select Case Blk.Item(X + 1, Y).DrawAs
                    Case E_DrawAs.Contact
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.TeeLeft
                    Case E_DrawAs.Vertical2
                    Case E_DrawAs.TeeRight
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.Coil
                    Case E_DrawAs.TeeDown
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.TeeDown
                    Case E_DrawAs.TeeLeft
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.TeeLeft
                    Case E_DrawAs.TeeUp
                    Case E_DrawAs.CornerDown
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.CornerDown
                    Case E_DrawAs.CornerUp
                    Case E_DrawAs.Coil
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.Coil
                    Case E_DrawAs._Ninguno
                    Case E_DrawAs.HorizontalLine
                End Select
            Case E_DrawAs.TeeUp
                Select Case Blk.Item(X + 1, Y).DrawAs
                    Case E_DrawAs.Contact
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.TeeUp
                    Case E_DrawAs.Vertical2
                    Case E_DrawAs.TeeRight
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.TeeUp
                    Case E_DrawAs.TeeDown
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.Vertical2
                    Case E_DrawAs.TeeLeft
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.TeeUp
                    Case E_DrawAs.TeeUp
                    Case E_DrawAs.CornerDown
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.Vertical2
                    Case E_DrawAs.CornerUp
                    Case E_DrawAs.Coil
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.TeeUp
                    Case E_DrawAs._Ninguno
                    Case E_DrawAs.HorizontalLine
                End Select
            Case E_DrawAs.CornerDown
                Select Case Blk.Item(X + 1, Y).DrawAs
                    Case E_DrawAs.Contact
                    Case E_DrawAs.Vertical2
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.TeeDown
                    Case E_DrawAs.TeeRight
                    Case E_DrawAs.TeeDown
                    Case E_DrawAs.TeeLeft
                    Case E_DrawAs.TeeUp
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.Coil
                    Case E_DrawAs.CornerDown
                    Case E_DrawAs.CornerUp
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.TeeLeft
                    Case E_DrawAs.Coil
                    Case E_DrawAs._Ninguno
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.CornerDown
                    Case E_DrawAs.HorizontalLine
                End Select
            Case E_DrawAs.CornerUp
                Select Case Blk.Item(X + 1, Y).DrawAs
                    Case E_DrawAs.Contact
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.CornerUp
                    Case E_DrawAs.Vertical2
                    Case E_DrawAs.TeeRight
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.TeeUp
                    Case E_DrawAs.TeeDown
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.Vertical2
                    Case E_DrawAs.TeeLeft
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.CornerUp
                    Case E_DrawAs.TeeUp
                    Case E_DrawAs.CornerDown
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs._Ninguno
                    Case E_DrawAs.CornerUp
                    Case E_DrawAs.Coil
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.TeeUp
                    Case E_DrawAs._Ninguno
                    Case E_DrawAs.HorizontalLine
                End Select
            Case E_DrawAs.Coil
                Select Case Blk.Item(X + 1, Y).DrawAs
                    Case E_DrawAs.Contact
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.Coil
                    Case E_DrawAs.Vertical2
                    Case E_DrawAs.TeeRight
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.Coil
                    Case E_DrawAs.TeeDown
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.TeeDown
                    Case E_DrawAs.TeeLeft
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.Coil
                    Case E_DrawAs.TeeUp
                    Case E_DrawAs.CornerDown
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.TeeDown
                    Case E_DrawAs.CornerUp
                    Case E_DrawAs.Coil
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.Coil
                    Case E_DrawAs._Ninguno
                    Case E_DrawAs.HorizontalLine
                End Select
            Case E_DrawAs._Ninguno
                Select Case Blk.Item(X + 1, Y).DrawAs
                    Case E_DrawAs.Contact
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.Contact
                    Case E_DrawAs.Vertical2
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.Vertical2
                    Case E_DrawAs.TeeRight
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.TeeRight
                    Case E_DrawAs.TeeDown
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.TeeDown
                    Case E_DrawAs.TeeLeft
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.TeeLeft
                    Case E_DrawAs.TeeUp
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.TeeUp
                    Case E_DrawAs.CornerDown
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.CornerDown
                    Case E_DrawAs.CornerUp
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.CornerUp
                    Case E_DrawAs.Coil
                        Blk.Item(X - 1, Y).DrawAs = E_DrawAs.Coil
                    Case E_DrawAs._Ninguno
                    Case E_DrawAs.HorizontalLine
                End Select
            Case E_DrawAs.HorizontalLine
        End Select
    End Sub

    ''' <summary>
    ''' Pops the latest snapshot and hands it to SetRedo before applying it; an empty stack returns
    ''' without a redraw. ReplaceBlock swaps the block at NumBlk for the stored copy, RestoreBlock
    ''' inserts the copy at NumBlk, DeleteBlock removes the block at NumBlk, and RestoreAll changes
    ''' nothing here. Each applied entry ends with DibuAll.
    ''' </summary>
    Private Sub Undo()
        Dim UndoItm As s_Undo
        If UndoStack.Count > 0 Then
            UndoItm = UndoStack.Pop()
            SetRedo(UndoItm)
        Else
            Exit Sub
        End If
        Select Case UndoItm.Tipo
            Case e_UndoType.ReplaceBlock
                Dim ReplBlk As s_LdrNet = CType(UndoItm.Obj, s_LdrNet)
                Networks.RemoveAt(UndoItm.NumBlk)
                Networks.Insert(UndoItm.NumBlk, ReplBlk)
            Case e_UndoType.RestoreBlock
                Dim RestBlk As s_LdrNet = CType(UndoItm.Obj, s_LdrNet)
                Networks.Insert(UndoItm.NumBlk, RestBlk)
            Case e_UndoType.DeleteBlock
                Networks.RemoveAt(UndoItm.NumBlk)
            Case e_UndoType.RestoreAll
        End Select
        DibuAll()
    End Sub

    ''' <summary>
    ''' Pushes a ReplaceBlock snapshot of block NumBlk, so a later Undo puts this copy back in place
    ''' of whatever the block has become. The header fields are copied and each cell is cloned with
    ''' CloneBlkItm, so later edits to the live cells' Args lists do not reach the snapshot.
    ''' </summary>
    Private Sub SetUndoItm(ByVal NumBlk As Integer)
        Dim Blk As s_LdrNet = Nothing
        Dim y, x As Integer
        Dim Org As s_LdrNet = Networks(NumBlk)
        Blk.Alto = Org.Alto
        Blk.Ancho = Org.Ancho
        Blk.Desc = Org.Desc
        Blk.Nombre = Org.Nombre
        ' Item is sized from the copy's X_Bound and Y_Bound, and the loops clone every cell within
        ' those bounds.
        ReDim Blk.Item(Blk.X_Bound, Blk.Y_Bound)
        For y = 0 To Blk.Y_Bound
            For x = 0 To Blk.X_Bound
                Blk.Item(x, y) = CloneBlkItm(Networks(NumBlk).Item(x, y))
            Next
        Next
        Org = Nothing
        SetUndo(e_UndoType.ReplaceBlock, Blk, NumBlk)
    End Sub

    ''' <summary>
    ''' Makes the same deep copy as SetUndoItm. It is pushed as DeleteBlock when ByDelete is True
    ''' (Undo then removes the block at NumBlk), or as RestoreBlock otherwise (Undo then inserts
    ''' this copy at NumBlk).
    ''' </summary>
    Private Sub SetUndoBlk(ByVal NumBlk As Integer, Optional ByVal ByDelete As Boolean = False)
        ' Nothing is pushed while _cellLink.NumBlk is negative; this test looks at the current
        ' cell link, not at the NumBlk argument.
        If _cellLink.NumBlk < 0 Then Exit Sub
        Dim Blk As s_LdrNet = Nothing
        Dim y, x As Integer
        Dim Org As s_LdrNet = Networks(NumBlk)
        Blk.Alto = Org.Alto
        Blk.Ancho = Org.Ancho
        Blk.Desc = Org.Desc
        Blk.Nombre = Org.Nombre
        ReDim Blk.Item(Blk.X_Bound, Blk.Y_Bound)
        For y = 0 To Blk.Y_Bound
            For x = 0 To Blk.X_Bound
                Blk.Item(x, y) = CloneBlkItm(Networks(NumBlk).Item(x, y))
            Next
        Next
        Org = Nothing
        If ByDelete Then
            SetUndo(e_UndoType.DeleteBlock, Blk, NumBlk)
        Else
            SetUndo(e_UndoType.RestoreBlock, Blk, NumBlk)
        End If
    End Sub

End Class
