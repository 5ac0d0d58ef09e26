' Edits and lays out a ladder diagram held as a TreeView (trvLdr), where each node's Name is a
' block number, its Text the item text and its Tag an S_NodeTag with draw style and arguments.
' MapBlock walks that tree depth-first and fills the NA grids (Wire, Blk, Prop) with one column
' per tree level and one row per branch. InsDer, InsIzq, MoverRama and EliminarItem restructure
' the tree, then rebuild _Blks through ListBlocks and raise Modificado. SetUndo and Undo keep a
' single snapshot in LdrBk through CopyTree. The grid's mouse handlers record the clicked cell in
' _MoSt, which the editing routines read.
Option Explicit On

Imports System.Windows.Forms

Partial Public Class Ladder
    Inherits UserControl

    ''' <summary>
    ''' Fills NA from the subtree under Nd, recursing in child order; NA.lY is the shared row cursor
    ''' and is only ever incremented here, so rows keep growing over the whole walk.
    ''' </summary>
    Private Sub MapBlock(Nd As TreeNode)

        ' A top-level node puts nothing in the grid itself; it only hands each child to the
        ' recursion.
        If Nd.Level = 0 Then 'Si estoy en el nodo principal ...
            For i As Integer = 0 To Nd.Nodes.Count - 1
                MapBlock(Nd.Nodes(i))
            Next
        Else
            ' A first child stays on its parent's row; every later sibling opens a new row.
            If Nd.Index > 0 Then NA.lY += 1 'Next Y coord
            NA.Y = NA.lY 'Next Y coord

            'Get the X position of branch
            Dim ix As Integer = Nd.Level * 1 - 1
            ' The column is the node's level minus one, so level-1 nodes land in column 0 and each
            ' deeper level one column to the right.
            Dim i As Integer
            'Si el nodo es el primero y no es el raiz, no hay nada que mapear
            If ix = 0 Then 'Si es un bloque ROOT
                ' For level-1 nodes, only the first sibling writes anything, filling the rows of
                ' all its siblings at once. Later siblings only advance lY above and leave before
                ' the recursion at the end, so their subtrees are not visited from this call.
                If Nd.Index > 0 Then Exit Sub
                ' Column 1 gets a code by position: 0 when there is a single sibling, -2 on the
                ' first row, -3 on the last and -8 between them; column 0 gets -9 on every row.
                For i = 0 To Nd.Parent.Nodes.Count - 1
                    NA.Wire(ix, NA.Y + i) = -9
                    If Nd.Parent.Nodes.Count = 1 Then
                        NA.Wire(ix + 1, NA.Y + i) = 0
                    Else
                        Select Case i
                            Case 0
                                NA.Wire(ix + 1, NA.Y + i) = -2
                            Case Nd.Parent.Nodes.Count - 1
                                NA.Wire(ix + 1, NA.Y + i) = -3
                            Case Else
                                NA.Wire(ix + 1, NA.Y + i) = -8
                        End Select
                    End If
                    ' Name must parse as an integer, or CInt throws.
                    NA.Blk(ix + 0, NA.Y + i) = CInt(Nd.Parent.Nodes(i).Name) 'Save Block Num
                    Dim Tag = Nd.Parent.Nodes(i).Tag
                    Dim NTag As S_NodeTag = If(Tag Is Nothing, New S_NodeTag, Tag)
                    Dim EQU = _CMPL.EQU.BuscaEQU(NTag.Args.Item(0))
                    Dim P As S_ItmPrp
                    P.Drw = NTag.DrawStyle
                    P.Text = NTag.Args(0)
                    ' Prop text is all arguments joined with tabs, so Args "A","B","C" becomes
                    ' "A<tab>B<tab>C"; Args must hold at least one item.
                    For t As Integer = 1 To NTag.Args.Count - 1
                        P.Text &= vbTab & NTag.Args(t)
                    Next
                    NA.Prop(ix, NA.Y + i) = P
                Next
                ' After the For loop, i equals the sibling count, so NA.Y + i - 1 is the last row
                ' written: three siblings starting at row 0 give MaxY = 2.
                If (NA.Y + i - 1) > NA.MaxY Then NA.MaxY = NA.Y + i - 1
                NA.MaxX = ix + 1
            Else
                'create wire
                If NA.Wire(ix, NA.Y) = -0 Then
                    ' An empty cell gets a code chosen by the node's place among its siblings; a
                    ' node with no other siblings gets -5.
                    Select Case Nd.Parent.Nodes.Count
                        Case 0
                            NA.Wire(ix, NA.Y) = -5 'Set Crc at Y pos && next free Y pos
                        Case 1
                            NA.Wire(ix, NA.Y) = -5 'Set Crc at Y pos && next free Y pos
                        Case Else
                            Select Case Nd.Index
                                Case 0
                                    'it's me ...
                                    NA.Wire(ix, NA.Y) = -2 'Set 'Set start node
                                Case Nd.Parent.Nodes.Count - 1
                                    'it's me ...
                                    NA.Wire(ix, NA.Y) = -4 'Set End Node
                                    ' The last sibling fills every empty cell above it with -11
                                    ' until it meets an occupied cell, then rewrites that cell (-7
                                    ' to -6, -3 to -8, -5 to -2) so it joins the vertical run.
                                    i = 1
                                    Do
                                        If NA.Wire(ix, NA.Y - i) = 0 Then
                                            NA.Wire(ix, NA.Y - i) = -11
                                            i += 1
                                        Else
                                            Select Case NA.Wire(ix, NA.Y - i)
                                                Case -7
                                                    NA.Wire(ix, NA.Y - i) = -6
                                                Case -3
                                                    NA.Wire(ix, NA.Y - i) = -8 'Set 'H '
                                                Case -5
                                                    NA.Wire(ix, NA.Y - i) = -2
                                            End Select
                                            Exit Do
                                        End If
                                    Loop
                                Case Else ' 'Here, in the middle ...
                                    NA.Wire(ix, NA.Y) = -9 'Set Crc at Y pos && next free Y pos
                                    ' A middle sibling does the same upward fill, and additionally
                                    ' turns a -10 it meets into -2.
                                    i = 1
                                    Do
                                        If NA.Wire(ix, NA.Y - i) = 0 Then
                                            NA.Wire(ix, NA.Y - i) = -11
                                            i += 1
                                        Else
                                            Exit Do
                                        End If
                                    Loop
                                    If NA.Wire(ix, NA.Y - i) = -7 then
                                        NA.Wire(ix, NA.Y - i) = -6 'Set 'H '
                                    elseif NA.Wire(ix, NA.Y - i) = -3 then
                                        NA.Wire(ix, NA.Y - i) = -8 'Set 'H'
                                    elseif NA.Wire(ix, NA.Y - i) = -10 then
                                        NA.Wire(ix, NA.Y - i) = -2 'Set 'H'
                                    elseif NA.Wire(ix, NA.Y - i) = -5 then
                                        NA.Wire(ix, NA.Y - i) = -2 'Set 'H'
                                    End If
                            End Select
                    End Select
                ElseIf NA.Wire(ix, NA.Y) = -8 Then
                    ' A cell already written as -8 or -3 by an earlier pass is rewritten rather
                    ' than replaced; -3 also fills the empty cells above it with -11.
                    NA.Wire(ix, NA.Y) = -6
                ElseIf NA.Wire(ix, NA.Y) = -3 Then
                    NA.Wire(ix, NA.Y) = -7
                    i = 1
                    Do
                        If NA.Wire(ix, NA.Y - i) = 0 Then
                            NA.Wire(ix, NA.Y - i) = -11
                            i += 1
                        Else
                            Exit Do
                        End If
                    Loop
                End If

                'create Block
                NA.Blk(ix + 0, NA.Y) = CInt(Nd.Name) 'Save Block Num

                Dim Tag = Nd.Tag
                Dim NTag As S_NodeTag = If(Tag Is Nothing, New S_NodeTag, Tag)

                Dim P As S_ItmPrp
                P.Drw = NTag.DrawStyle
                P.Text = NTag.Args(0)
                For t As Integer = 1 To NTag.Args.Count - 1
                    P.Text &= vbTab & NTag.Args(t)
                Next
                NA.Prop(ix, NA.Y) = P

                ' MaxX and MaxY only grow, giving the extent of everything mapped so far.
                If ix + 0 > NA.MaxX Then NA.MaxX = ix + 0
                If NA.lY > NA.MaxY Then NA.MaxY = NA.lY
                ' The cell right of the block is marked -2 when the node has several children and
                ' -5 when it has none; with exactly one child it is left for that child to fill.
                If Nd.Nodes.Count > 1 Then
                    NA.Wire(ix + 1, NA.Y) = -2 'Set 'start 'V'
                ElseIf Nd.Nodes.Count = 0 Then
                    NA.Wire(ix + 1, NA.Y) = -5 'Set 'start 'V'
                End If
            End If

            ' GetNodeCount(False) counts only direct children. For a node at row 2 with children A
            ' and B, A is mapped at row 2 in the next column and B at row 3, because B's index is
            ' above 0.
            Dim Total = Nd.GetNodeCount(False) - 1
            For i = 0 To Total
                MapBlock(Nd.Nodes(i))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Builds a text picture of a block's Blk grid, 17 rows by 30 columns.
    ''' </summary>
    Private Sub ViewMx(Ix As Integer)
        Dim S$ = ""
        For j As Integer = 0 To 16
            For i As Integer = 0 To 29
                ' Each value is padded with three spaces and cut to its last three characters, so
                ' 5 shows as "  5" and 1234 as "234".
                Dim A$ = "   " & _Blks(Ix).Blk(i, j).ToString
                S &= Microsoft.VisualBasic.Right(A$, 3)
            Next
            S = S & vbCrLf
        Next
    End Sub

    ''' <summary>
    ''' Detaches Nd from its parent and appends it, with its subtree, as the last child of Dst.
    ''' </summary>
    Private Sub MoverRama(Nd As TreeNode, Dst As TreeNode)
        Dim Rm As New TreeNode, Pa As TreeNode
        Rm = Nd
        Pa = Nd.Parent
        ' Nd must have a parent; for a top-level node Pa is Nothing and this line throws.
        Pa.Nodes.Remove(Nd)
        Dst.Nodes.Add(Rm)
    End Sub

    ''' <summary>
    ''' Inserts a new item above TN: TN takes the new name, text and tag, and its old identity
    ''' becomes its single child, which keeps all former children.
    ''' </summary>
    Private Sub InsDer(TN As TreeNode, S$, NTag As S_NodeTag)
        Dim Lst As New List(Of TreeNode)
        Dim TNode As TreeNode

        'Save Root Node
        With TN
            TNode = New TreeNode
            TNode.Name = .Name
            TNode.Tag = .Tag
            TNode.Text = .Text
        End With
        Lst.Add(TNode)

        'Save Childs nodes
        For i As Integer = 0 To TN.Nodes.Count - 1
            TNode = New TreeNode
            ' The list keeps the original child nodes, so their whole subtrees move with them.
            TNode = TN.Nodes(i)
            Lst.Add(TNode)
        Next

        'Remove all childs nodes
        For i As Integer = TN.Nodes.Count - 1 To 0 Step -1
            ' Children are detached first so they can be re-added under the new node; removing
            ' from the end keeps the remaining indexes valid.
            TN.Nodes.Remove(TN.Nodes(i))
        Next

        'Populate new ROOT node
        With TN
            ' The new item's Name comes from _ItmCnt as it stands; this routine does not change
            ' the counter.
            .Name = _ItmCnt.ToString
            .Text = S$
            .Tag = NTag
        End With
        ' TN "A" with children B and C becomes new item, then child "A", then grandchildren B and
        ' C.
        TN.Nodes.Add(Lst(0))

        'Add last branch
        For i As Integer = 1 To Lst.Count - 1
            TN.Nodes(0).Nodes.Add(Lst(i))
        Next
    End Sub

    ''' <summary>
    ''' Inserts a new item as TN's only child and moves all of TN's former children under it.
    ''' </summary>
    Private Sub InsIzq(TN As TreeNode, S$, NTag As S_NodeTag)
        ' With no children there is nothing to move, so the new node is just appended as a leaf.
        If TN.Nodes.Count = 0 Then
            TN.Nodes.Add(S).Name = _ItmCnt.ToString
            TN.Nodes(TN.Nodes.Count - 1).Tag = NTag

        Else
            Dim Lst As New List(Of TreeNode)
            Dim TNode As TreeNode

            'Save Childs nodes
            For i As Integer = 0 To TN.Nodes.Count - 1
                TNode = New TreeNode
                TNode = TN.Nodes(i)
                Lst.Add(TNode)
            Next

            'Remove all childs nodes
            For i As Integer = TN.Nodes.Count - 1 To 0 Step -1
                TN.Nodes.Remove(TN.Nodes(i))
            Next

            'Populate new ROOT node
            TN.Nodes.Add(S).Name = _ItmCnt.ToString
            ' After all children are removed, the new node is the only child, so index 0 below
            ' refers to it.
            TN.Nodes(TN.Nodes.Count - 1).Tag = NTag

            'Add childs branches to new root
            For i As Integer = 0 To Lst.Count - 1
                ' TN with children B and C becomes TN, then new item, then B and C under it.
                TN.Nodes(0).Nodes.Add(Lst(i))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Lists the top-level node texts of Sender's tree in lower case; when Nd is given, only nodes
    ''' after the one whose Text equals Nd.Text, and not that node itself. Nodes X, Y, Z with Nd "Y"
    ''' give ["z"].
    ''' </summary>
    Private Function ListarNombresBloques(Sender As Ladder, Optional Nd As TreeNode = Nothing) As List(Of String)
        Dim Lst As New List(Of String)
        Dim BlkNm = IsNothing(Nd)
        For Each No As TreeNode In Sender.trvLdr.Nodes
            If No.Level = 0 Then
                If BlkNm = False Then
                    If No.Text = Nd.Text Then BlkNm = True
                Else
                    ' The first top-level node is listed under the text of Sender's parent control
                    ' instead of its own; with Nd given it can never be reached, since the match
                    ' must come first.
                    If No.Index = 0 Then
                        Lst.Add(Sender.Parent.Text)
                    Else
                        Lst.Add(No.Text.ToLower)
                    End If
                End If
            End If
        Next
        Return Lst
    End Function

    ''' <summary>
    ''' Shows the FormSaltos dialog with the block names of every ladder in _LaddersPrj and returns
    ''' the trimmed destination text, or "" on Cancel.
    ''' </summary>
    Private Function EleccionDestinoSaltos() As String
        frmDst = New FormSaltos
        ' _LaddersPrj is read right after this event, so it lists whatever the handlers left
        ' there.
        RaiseEvent DameListaLadders(Me)
        If _LaddersPrj.Length > 0 Then
            For I = 0 To _LaddersPrj.Length - 1
                frmDst.lstDsts.Items.AddRange(ListarNombresBloques(_LaddersPrj(I)).ToArray)
            Next
        End If
        ' The dialog is disposed on both paths, after its text has been read.
        If frmDst.ShowDialog = DialogResult.Cancel Then
            frmDst.Dispose()
            Return ""
        Else
            Dim ret = frmDst.txtDst.Text.Trim
            frmDst.Dispose()
            Return ret
        End If
    End Function

    ''' <summary>
    ''' Deletes the item under the last clicked cell (_MoSt), whose Tag holds an S_CllLnk; Valor -1
    ''' means a whole root block, otherwise Valor is the Name of a tree node.
    ''' </summary>
    Private Sub EliminarItem()
        Dim CllLnk As S_CllLnk = dgvLdr.Item(_MoSt.Col, _MoSt.Row).Tag

        ' The index check keeps a stale cell link from indexing past _Blks.
        If CllLnk.Valor = -1 Then
            'Operation to ROOT Block
            If CllLnk.NumBlk >= _Blks.Count Then
                dgvLdr.Refresh()
                Exit Sub
            End If
            Dim Clm = _Blks(CllLnk.NumBlk).Ancho
            Dim Rw = _Blks(CllLnk.NumBlk).Alto
            Dim BlkNm = CllLnk.NumBlk
            For i1 = 1 To Clm Step 2
                ' Row 1 of every odd column is searched; the integer in Blk is converted to the
                ' string key that Find matches against node Names.
                Dim Nd() = trvLdr.Nodes.Find(_Blks(BlkNm).Blk(i1, 1), True)
                If Nd.Length > 0 Then
                    Dim S$ = Nd(0).FullPath
                    ' The first segment of FullPath, split on the tree's default "\" separator, is
                    ' the text of the top-level node that owns the block.
                    Dim Sp$() = Split(S$, "\")
                    For Each No As TreeNode In trvLdr.Nodes
                        If No.Text = Sp(0) Then
                            ' Removing during For Each is followed at once by Exit Sub, so the
                            ' enumeration never continues over the changed collection.
                            trvLdr.Nodes.Remove(No)
                            trvLdr.Refresh()

                            If CllLnk.NumBlk = _Blks.Count - 1 Then
                                dgvLdr.SelectAll()
                                Debug.Print(dgvLdr.SelectedRows.Count)
                                dgvLdr.ClearSelection()
                            End If

                            RaiseEvent Modificado(NumTab)

                            ' After the rebuild, the odd columns of the deleted block's rows,
                            ' counted from the clicked row, are unlinked by zeroing NumBlk and
                            ' Valor.
                            _Blks = ListBlocks()
                            For i2 = 1 To Clm Step 2
                                For j = 0 To Rw - 1
                                    CllLnk = dgvLdr.Item(i2, j + _MoSt.Row).Tag
                                    CllLnk.NumBlk = 0
                                    CllLnk.Valor = 0
                                    dgvLdr.Item(i2, j + _MoSt.Row).Tag = CllLnk
                                Next
                            Next

                            Exit Sub
                        End If
                    Next
                End If
            Next
            Exit Sub
        End If

        ' Valor is used as a node Name key, searched through the whole tree.
        Dim Nds() = trvLdr.Nodes.Find(CllLnk.Valor, True)
        If Nds.Length = 0 Then
            Exit Sub
        End If

        'Operation to Child Block
        Dim ndP As TreeNode = Nds(0).Parent
        ' A node without a Tag gets a fresh S_NodeTag.
        Dim NtgP As S_NodeTag = If(Nds(0).Tag, New S_NodeTag)

        If Nds(0).Level = 1 Then
            ' The only child of a level-1 parent is not removed but turned into a "NUL"
            ' placeholder drawn as ST, so the parent never ends up empty.
            If ndP.Nodes.Count <= 1 Then
                NtgP.Args = New List(Of String)
                NtgP.Args.Add("NUL")
                NtgP.Args.Add("")
                NtgP.NoVar = True
                NtgP.DrawStyle = E_DrawAs.ST
                Nds(0).Text = "NUL"
                Nds(0).Tag = NtgP
            Else
                'mover nivel de nodos anterior a la posición del nodo eliminado
                For i1 = 0 To Nds(0).Nodes.Count - 1
                    ' The first child is taken each time because each move removes a node from Nds(0).Nodes.
                    MoverRama(Nds(0).Nodes(0), ndP.Nodes(Nds(0).Index + 1))
                Next
                ' Its children have already been moved to the next sibling, so removing by key
                ' drops only this node.
                ndP.Nodes(CllLnk.Valor.ToString).Remove()
            End If
        Else
            ' A childless only child at level 2 also becomes a "NUL" placeholder, drawn as LD.
            If Nds(0).Nodes.Count = 0 And Nds(0).Level = 2 And Nds(0).Parent.Nodes.Count = 1 Then
                NtgP.Args = New List(Of String)
                NtgP.Args.Add("NUL")
                NtgP.Args.Add("")
                NtgP.NoVar = True
                NtgP.DrawStyle = E_DrawAs.LD
                Nds(0).Text = "NUL"
                Nds(0).Tag = NtgP
            Else
                'mover nivel de nodos anterior a la posición del nodo eliminado
                For i1 = 0 To Nds(0).Nodes.Count - 1
                    ' Index 0 is used each time, as above; here the children are appended to the
                    ' deleted node's parent, after its existing children.
                    MoverRama(Nds(0).Nodes(0), ndP)
                Next
                ndP.Nodes(CllLnk.Valor.ToString).Remove()
            End If
        End If
        trvLdr.Refresh()

        ' _Blks is rebuilt from the edited tree before Modificado is raised and the grid repaints.
        _Blks = ListBlocks()
        RaiseEvent Modificado(NumTab)
        dgvLdr.Refresh()
    End Sub

    ''' <summary>
    ''' Restores the tree from the last SetUndo snapshot; only one level is kept, so a second Undo
    ''' does nothing until SetUndo runs again.
    ''' </summary>
    Private Sub Undo()
        If _UndoLvl <= 0 Then Exit Sub
        trvLdr.Nodes.Clear()
        CopyTree(LdrBk, trvLdr)
        _UndoLvl -= 1
        trvLdr.Refresh()
        _Blks = ListBlocks()
        dgvLdr.Refresh()
    End Sub
    ''' <summary>
    ''' Takes the snapshot Undo restores, so it has to run before the edit that may need undoing.
    ''' </summary>
    Private Sub SetUndo()
        CopyTree(trvLdr, LdrBk)
        _UndoLvl += 1
        ' The counter is capped at 1 because LdrBk holds just one snapshot.
        If _UndoLvl > 1 Then _UndoLvl = 1
    End Sub

    ''' <summary>
    ''' Rebuilds Dst as a copy of Org's node tree, clearing Dst first.
    ''' </summary>
    Private Sub CopyTree(ByRef Org As TreeView, ByRef Dst As TreeView)
        Dst.Nodes.Clear()
        For Each Nd As TreeNode In Org.Nodes
            Dim RootNode = New TreeNode(Nd.Text)
            RootNode.Name = Nd.Name
            RootNode.Tag = Nd.Tag
            Dst.Nodes.Add(RootNode)
            CopyTreeScan(Nd, RootNode)
        Next
    End Sub
    ''' <summary>
    ''' Copies only Text, Name and Tag of each node, depth-first, keeping child order.
    ''' </summary>
    Private Sub CopyTreeScan(ByRef No As TreeNode, ByRef Nd As TreeNode)
        For Each Node As TreeNode In No.Nodes
            Dim NewNode As New TreeNode(Node.Text)
            NewNode.Name = Node.Name
            NewNode.Tag = Node.Tag
            Nd.Nodes.Add(NewNode)
            CopyTreeScan(Node, NewNode)
        Next
    End Sub

    ''' <summary>
    ''' Finds the tree node behind a grid cell: the node named by Valor, or with RootBranch the
    ''' top-level node that owns the block's first row. Exists stays False when nothing is found.
    ''' </summary>
    Private Function BuscaDesdeCelda(CllLnk As S_CllLnk, Optional RootBranch As Boolean = False) As s_NodeFromCell
        Dim sNd As s_NodeFromCell
        sNd.Exists = False
        sNd.Block = -1
        sNd.Node = Nothing

        ' NumBlk must be a valid _Blks index, as it is used below without a range check.
        sNd.Block = CllLnk.NumBlk
        For i1 = 1 To _Blks(CllLnk.NumBlk).Ancho Step 2
            Dim Nds() As TreeNode
            If RootBranch Then
                ' With RootBranch, odd columns are tried in turn until one yields a node.
                Nds = trvLdr.Nodes.Find(_Blks(CllLnk.NumBlk).Blk(i1, 1), True)
            Else
                Nds = trvLdr.Nodes.Find(CllLnk.Valor, True)
            End If
            If Nds.Length > 0 Then
                Dim S$ = Nds(0).FullPath
                Dim Sp$() = Split(S$, "\")
                If Not RootBranch Then
                    sNd.Node = Nds(0)
                    sNd.Exists = True
                    sNd.Block = CllLnk.NumBlk
                    Exit For
                End If
                ' The owning top-level node is picked by its Text matching the first path segment.
                For Each No As TreeNode In trvLdr.Nodes
                    If No.Text = Sp(0) Then
                        sNd.Node = No
                        sNd.Exists = True
                        Return sNd
                    End If
                Next
            End If
        Next
        Return sNd
    End Function

    ''' <summary>
    ''' _Lck is held True while the grid is built and cleared once setup ends.
    ''' </summary>
    Public Sub New()
        ' Llamada necesaria para el diseñador.
        _Lck = True
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        LadderGridInit()
        ' Makes 3000 grid rows whose headers show 1-based row numbers.
        For i = 0 To 2999
            dgvLdr.Rows.Add()
            dgvLdr.Rows(i).HeaderCell.Value = (i + 1).ToString
        Next
        ' An off-screen TreeView that holds the undo snapshot.
        LdrBk = New TreeView
        _Color = Color.Blue
        _Brsh = New SolidBrush(_Color)
        ' Dibu draws on the grid's window (CreateGraphics) while it paints; a double-buffered grid
        ' (as Mono's is) would paint over that drawing.
        GetType(Control).GetProperty("DoubleBuffered", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(dgvLdr, False)
        _Lck = False
    End Sub

#Region "Eventos componentes de la clase"
    ''' <summary>
    ''' Selecting a top-level node passes its index to ViewMx; every selection rebuilds the node's
    ''' tooltip from its Name, Text and Tag.
    ''' </summary>
    Private Sub trvLdr_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles trvLdr.AfterSelect
        If e.Node.Level = 0 Then
            ViewMx(e.Node.Index)
        End If
        Dim ToolTx = "Nombre: " & e.Node.Name & vbCrLf & "Texto: " & e.Node.Text
        If Not IsNothing(e.Node.Tag) Then
            ' If the Tag is not an S_NodeTag or its Args is missing, the exception is swallowed
            ' and the tooltip keeps the text built so far.
            Try
                Dim Tag = e.Node.Tag
                Dim NTag As S_NodeTag = If(Tag Is Nothing, New S_NodeTag, Tag)
                ToolTx &= vbCrLf & "Tipo: " & NTag.DrawStyle.ToString & vbCrLf
                ToolTx &= NTag.Args.Count.ToString & " argumentos:" & vbCrLf
                For i = 0 To NTag.Args.Count - 1
                    ToolTx &= "   " & NTag.Args(i) & vbCrLf
                Next
            Catch ex As Exception
                'No Hacer nada
            End Try
        End If
        e.Node.ToolTipText = ToolTx
    End Sub

    ''' <summary>
    ''' Header cells report index -1 and are ignored.
    ''' </summary>
    Private Sub dgvLdr_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvLdr.CellDoubleClick
        If e.ColumnIndex < 0 Or e.RowIndex < 0 Then Exit Sub

        ' The cell comes from _MoSt, set by CellMouseDown before the double click; the edit opens
        ' only if the cell links to an existing node.
        Dim cLnk As S_CllLnk = dgvLdr.Item(_MoSt.Col, _MoSt.Row).Tag
        Dim Nds() = trvLdr.Nodes.Find(cLnk.Valor, True)
        If Nds.Length = 0 Then Exit Sub
        mnModificarItem_Click(mnModificarItem, Nothing)
    End Sub

    ''' <summary>
    ''' These coordinates are the ones EliminarItem and the double-click handler act on.
    ''' </summary>
    Private Sub dgvLdr_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvLdr.CellMouseDown
        _MoSt.Col = e.ColumnIndex
        _MoSt.Row = e.RowIndex
    End Sub

    Private Sub dgvLdr_CellMouseMove(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvLdr.CellMouseMove
        _CellMousePoint = e.Location
    End Sub

    ''' <summary>
    ''' _Pi keeps where a press began and _Dr stays True until MouseUp clears it.
    ''' </summary>
    Private Sub dgvLdr_MouseDown(sender As Object, e As MouseEventArgs) Handles dgvLdr.MouseDown
        _MoSt.Location = e.Location
        _MoSt.Button = e.Button
        _Pi = e.Location
        _Dr = True
    End Sub

    Private Sub dgvLdr_MouseMove(sender As Object, e As MouseEventArgs) Handles dgvLdr.MouseMove
    End Sub

    Private Sub dgvLdr_MouseUp(sender As Object, e As MouseEventArgs) Handles dgvLdr.MouseUp
        _MoSt.Location = e.Location
        _MoSt.Button = e.Button
        _Dr = False
    End Sub

    ''' <summary>
    ''' Dibu runs on every repaint of the grid.
    ''' </summary>
    Private Sub dgvLdr_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles dgvLdr.Paint
        Dibu()
    End Sub

    Private Sub dgvLdr_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dgvLdr.KeyPress
    End Sub


#End Region

End Class
