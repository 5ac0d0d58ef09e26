' Handles the context-menu and toolbar commands that rewire and fill a ladder network shown in
' LadderGrid. Each grid cell's Tag holds a CellLink that names its network (NumBlk), its position
' inside it (Column, Row2) and its shape (Valor). Every edit updates that Tag and the matching
' entry of the network taken from Networks, then repaints through Dibu or DibuBlk. The connect
' handlers turn the two end cells of a vertical span into junction shapes and fill the rows
' between them. The insert handlers place new contacts or outputs, take an undo snapshot with
' SetUndoItm before changing the network, and raise Modificado afterwards; column parity decides
' where each kind of shape may go.
Partial Public Class LadderControl
    Inherits UserControl

#Region "Menús"

#Region "Check de propiedades"
#End Region

#Region "Menú DataGridView"

#End Region

#Region "Menu Cableado"

    ''' <summary>
    ''' Joins the UpperRow and LowerRow cells of the MenuCableadoL column. At the upper end Contact
    ''' becomes TeeRight and TeeLeft becomes Coil. Every row strictly between gets Vertical2 in its
    ''' grid Tag, while its network entry is set to _Ninguno. At the lower end TeeRight becomes Coil
    ''' and Contact becomes TeeLeft; any other shape at either end is left as it is.
    ''' </summary>
    Private Sub mnConectarAbajo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnConectarAbajo.Click

        Dim CllLnkIniB As CellLink
        Dim CllLnkFinB As CellLink
        Dim Y As Integer
        Dim LdrNet As s_LdrNet

        'Obtine L
        CllLnkIniB = LadderGrid(MenuCableadoL.Column, MenuCableadoL.UpperRow).Tag
        ' Each changed CellLink is assigned back to its Tag below, and the network entry at the
        ' same Column/Row2 is updated alongside it.
        CllLnkFinB = LadderGrid(MenuCableadoL.Column, MenuCableadoL.LowerRow).Tag
        ' The network is looked up from the upper cell's NumBlk only and is used for the lower end
        ' as well.
        LdrNet = Networks.Item(CllLnkIniB.NumBlk)

        'Secuencia de casos a cambiar
        If CllLnkIniB.Valor = E_DrawAs.Contact Then
            ' The two tests run one after another, yet at most one fires: a Contact just turned
            ' into TeeRight no longer matches the TeeLeft test.
            CllLnkIniB.Valor = E_DrawAs.TeeRight
            LadderGrid(MenuCableadoL.Column, MenuCableadoL.UpperRow).Tag = CllLnkIniB
            LdrNet.Item(CllLnkIniB.Column, CllLnkIniB.Row2).DrawAs = E_DrawAs.TeeRight
            Dibu(LadderGrid(MenuCableadoL.Column, MenuCableadoL.UpperRow))   ' To draw
        End If

        If CllLnkIniB.Valor = E_DrawAs.TeeLeft Then
            CllLnkIniB.Valor = E_DrawAs.Coil
            LadderGrid(MenuCableadoL.Column, MenuCableadoL.UpperRow).Tag = CllLnkIniB
            LdrNet.Item(CllLnkIniB.Column, CllLnkIniB.Row2).DrawAs = E_DrawAs.Coil
            Dibu(LadderGrid(MenuCableadoL.Column, MenuCableadoL.UpperRow))   'To draw
        End If

        'Intermedios
        For Y = CllLnkIniB.Row2 + 1 To CllLnkFinB.Row2 - 1
            Dim CllLnkIntB As CellLink
            ' Y runs over the rows strictly between the two ends; for ends at Row2 2 and 5 it
            ' visits 3 and 4, and adjacent ends skip the loop entirely.
            CllLnkIntB = LadderGrid(MenuCableadoL.Column, Y).Tag

            CllLnkIntB.Valor = E_DrawAs.Vertical2
            LadderGrid(MenuCableadoL.Column, Y).Tag = CllLnkIntB
            LdrNet.Item(CllLnkIniB.Column, Y).DrawAs = E_DrawAs._Ninguno
            Dibu(LadderGrid(MenuCableadoL.Column, Y))   'To draw
        Next

        'Final
        If CllLnkFinB.Valor = E_DrawAs.TeeRight Then
            ' The order of the checks keeps a TeeRight that has become Coil from also being caught
            ' by the Contact test.
            CllLnkFinB.Valor = E_DrawAs.Coil
            LadderGrid(MenuCableadoL.Column, MenuCableadoL.LowerRow).Tag = CllLnkFinB
            LdrNet.Item(CllLnkFinB.Column, CllLnkFinB.Row2).DrawAs = E_DrawAs.Coil
            Dibu(LadderGrid(MenuCableadoL.Column, MenuCableadoL.LowerRow))   'To draw
        End If

        If CllLnkFinB.Valor = E_DrawAs.Contact Then
            CllLnkFinB.Valor = E_DrawAs.TeeLeft
            LadderGrid(MenuCableadoL.Column, MenuCableadoL.LowerRow).Tag = CllLnkFinB
            LdrNet.Item(CllLnkFinB.Column, CllLnkFinB.Row2).DrawAs = E_DrawAs.TeeLeft
            Dibu(LadderGrid(MenuCableadoL.Column, MenuCableadoL.LowerRow))   'To draw
        End If

    End Sub

    ''' <summary>
    ''' Same linking as mnConectarAbajo_Click, but driven by MenuCableadoH and with more end cases.
    ''' At the top CornerUp also becomes TeeUp and CornerDown becomes TeeDown. At the bottom an
    ''' empty _Ninguno cell becomes TeeDown.
    ''' </summary>
    Private Sub mnConectarArriba_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnConectarArriba.Click

        Dim CllLnkIniB As CellLink
        Dim CllLnkFinB As CellLink
        Dim Y As Integer
        Dim LdrNet As s_LdrNet

        'Obtine L
        CllLnkIniB = LadderGrid(MenuCableadoH.Column, MenuCableadoH.UpperRow).Tag
        CllLnkFinB = LadderGrid(MenuCableadoH.Column, MenuCableadoH.LowerRow).Tag
        LdrNet = Networks.Item(CllLnkIniB.NumBlk)

        'Secuencia de casos a cambiar
        If CllLnkIniB.Valor = E_DrawAs.Contact Then
            CllLnkIniB.Valor = E_DrawAs.TeeRight
            LadderGrid(MenuCableadoH.Column, MenuCableadoH.UpperRow).Tag = CllLnkIniB
            LdrNet.Item(CllLnkIniB.Column, CllLnkIniB.Row2).DrawAs = E_DrawAs.TeeRight
            Dibu(LadderGrid(MenuCableadoH.Column, MenuCableadoH.UpperRow))
        End If
        If CllLnkIniB.Valor = E_DrawAs.TeeLeft Then
            CllLnkIniB.Valor = E_DrawAs.Coil
            LadderGrid(MenuCableadoH.Column, MenuCableadoH.UpperRow).Tag = CllLnkIniB
            LdrNet.Item(CllLnkIniB.Column, CllLnkIniB.Row2).DrawAs = E_DrawAs.Coil
            Dibu(LadderGrid(MenuCableadoH.Column, MenuCableadoH.UpperRow))
        End If
        ' Each If tests the value left by the previous ones; none of the new shapes matches a
        ' later test, so the upper cell changes at most once.
        If CllLnkIniB.Valor = E_DrawAs.CornerUp Then
            CllLnkIniB.Valor = E_DrawAs.TeeUp
            LadderGrid(MenuCableadoH.Column, MenuCableadoH.UpperRow).Tag = CllLnkIniB
            LdrNet.Item(CllLnkIniB.Column, CllLnkIniB.Row2).DrawAs = E_DrawAs.TeeUp
            Dibu(LadderGrid(MenuCableadoH.Column, MenuCableadoH.UpperRow))
        End If
        If CllLnkIniB.Valor = E_DrawAs.CornerDown Then
            CllLnkIniB.Valor = E_DrawAs.TeeDown
            LadderGrid(MenuCableadoH.Column, MenuCableadoH.UpperRow).Tag = CllLnkIniB
            LdrNet.Item(CllLnkIniB.Column, CllLnkIniB.Row2).DrawAs = E_DrawAs.TeeDown
            Dibu(LadderGrid(MenuCableadoH.Column, MenuCableadoH.UpperRow))
        End If

        'Intermedios
        For Y = CllLnkIniB.Row2 + 1 To CllLnkFinB.Row2 - 1
            Dim CllLnkIntB As CellLink
            CllLnkIntB = LadderGrid(MenuCableadoH.Column, Y).Tag
            CllLnkIntB.Valor = E_DrawAs.Vertical2
            LadderGrid(MenuCableadoH.Column, Y).Tag = CllLnkIntB
            LdrNet.Item(CllLnkIniB.Column, Y).DrawAs = E_DrawAs._Ninguno
            Dibu(LadderGrid(MenuCableadoH.Column, Y))
        Next

        'Final
        Select Case CllLnkFinB.Valor
            ' Select Case picks exactly one change for the lower end; Case Else leaves any other
            ' shape untouched.
            Case E_DrawAs.TeeRight
                CllLnkFinB.Valor = E_DrawAs.Coil
                LadderGrid(MenuCableadoH.Column, MenuCableadoH.LowerRow).Tag = CllLnkFinB
                LdrNet.Item(CllLnkFinB.Column, CllLnkFinB.Row2).DrawAs = E_DrawAs.Coil
                Dibu(LadderGrid(MenuCableadoH.Column, MenuCableadoH.LowerRow))
            Case E_DrawAs.Contact
                CllLnkFinB.Valor = E_DrawAs.TeeLeft
                LadderGrid(MenuCableadoH.Column, MenuCableadoH.LowerRow).Tag = CllLnkFinB
                LdrNet.Item(CllLnkFinB.Column, CllLnkFinB.Row2).DrawAs = E_DrawAs.TeeLeft
                Dibu(LadderGrid(MenuCableadoH.Column, MenuCableadoH.LowerRow))
            Case E_DrawAs._Ninguno
                CllLnkFinB.Valor = E_DrawAs.TeeDown
                LadderGrid(MenuCableadoH.Column, MenuCableadoH.LowerRow).Tag = CllLnkFinB
                LdrNet.Item(CllLnkFinB.Column, CllLnkFinB.Row2).DrawAs = E_DrawAs.TeeDown
                Dibu(LadderGrid(MenuCableadoH.Column, MenuCableadoH.LowerRow))
            Case Else

        End Select

    End Sub

    Private Sub cmsLdr_ParentChanged(ByVal sender As Object, ByVal e As EventArgs) Handles LadderContextMenu.ParentChanged
    End Sub

#Region "MENU CELL"
    ''' <summary>
    ''' Each mnDibujo item forwards a fixed shape to mnDibujoValidaCelda, which decides whether the
    ''' clicked cell may take it.
    ''' </summary>
    Private Sub mnDibujoL0_Click(sender As Object, e As EventArgs) Handles mnDibujoL0.Click
        mnDibujoValidaCelda(E_DrawAs.CornerDown)
    End Sub

    Private Sub mnDibujoL90_Click(sender As Object, e As EventArgs) Handles mnDibujoL90.Click
        mnDibujoValidaCelda(E_DrawAs.CornerUp)
    End Sub

    Private Sub mnDibujoC_Click(sender As Object, e As EventArgs) Handles mnDibujoC.Click
        mnDibujoValidaCelda(E_DrawAs.Coil)
    End Sub

    Private Sub mnDibujoHC_Click(sender As Object, e As EventArgs) Handles mnDibujoHC.Click
        mnDibujoValidaCelda(E_DrawAs.Contact)
    End Sub

    Private Sub mnDibujoHL_Click(sender As Object, e As EventArgs) Handles mnDibujoHL.Click
        mnDibujoValidaCelda(E_DrawAs.HorizontalLine)
    End Sub

    Private Sub mnDibujoNing_Click(sender As Object, e As EventArgs) Handles mnDibujoNing.Click
        mnDibujoValidaCelda(E_DrawAs._Ninguno)
    End Sub

    Private Sub mnDibujoT0_Click(sender As Object, e As EventArgs) Handles mnDibujoT0.Click
        mnDibujoValidaCelda(E_DrawAs.TeeRight)
    End Sub

    Private Sub mnDibujoT180_Click(sender As Object, e As EventArgs) Handles mnDibujoT180.Click
        mnDibujoValidaCelda(E_DrawAs.TeeLeft)
    End Sub

    Private Sub mnDibujoT270_Click(sender As Object, e As EventArgs) Handles mnDibujoT270.Click
        mnDibujoValidaCelda(E_DrawAs.TeeUp)
    End Sub

    Private Sub mnDibujoT90_Click(sender As Object, e As EventArgs) Handles mnDibujoT90.Click
        mnDibujoValidaCelda(E_DrawAs.TeeDown)
    End Sub

    Private Sub mnDibujoV_Click(sender As Object, e As EventArgs) Handles mnDibujoV.Click
        mnDibujoValidaCelda(E_DrawAs.Vertical2)
    End Sub

    ''' <summary>
    ''' Sets the cell under _mouseState to the shape Drw in both its grid Tag and its network, then
    ''' repaints that cell. A cell outside any network (NumBlk &lt; 0), a cell at or past the
    ''' network's Ancho or Alto, or a shape that breaks the column parity rule is ignored.
    ''' </summary>
    Private Sub mnDibujoValidaCelda(ByVal Drw As E_DrawAs)
        Dim CllLnkIni As CellLink
        Dim LdrNet As s_LdrNet
        Dim LdrObj As s_LdrObj

        CllLnkIni = LadderGrid.Rows(_mouseState.Row).Cells(_mouseState.Col).Tag
        If CllLnkIni.NumBlk < 0 Then Exit Sub

        LdrNet = Networks.Item(CllLnkIni.NumBlk)
        LdrObj = LdrNet.Item(CllLnkIni.Column, CllLnkIni.Row2)
        'ON Celda inválida, exit
        If CllLnkIni.Column >= LdrNet.Ancho Or CllLnkIni.Row2 >= LdrNet.Alto Then Exit Sub
        'Valida pares/impares
        If Drw <> E_DrawAs._Ninguno Then
            ' Column And 1 is non-zero for odd columns. There only HorizontalLine is accepted,
            ' while even columns accept anything but HorizontalLine. For example, column 3 takes
            ' HorizontalLine only and column 2 takes Coil; _Ninguno skips this test and can clear
            ' any cell.
            If CllLnkIni.Column And 1 Then
                If Drw <> E_DrawAs.HorizontalLine Then Exit Sub
            Else
                If Drw = E_DrawAs.HorizontalLine Then Exit Sub
            End If
        End If
        ' The object, the network and the Tag are each stored back, so the change reaches Networks
        ' and the grid before Dibu repaints the cell.
        LdrObj.DrawAs = Drw
        CllLnkIni.Valor = Drw
        LadderGrid.Rows(_mouseState.Row).Cells(_mouseState.Col).Tag = CllLnkIni
        LdrNet.Item(CllLnkIni.Column, CllLnkIni.Row2) = LdrObj
        Networks.Item(CllLnkIni.NumBlk) = LdrNet
        Dibu(LadderGrid(_mouseState.Col, _mouseState.Row))
    End Sub

#End Region

    Private Sub SplitContainer1_SplitterMoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer1.SplitterMoved
        ' Keeps txtSelCell as wide as the left panel whenever the splitter moves.
        txtSelCell.Width = SplitContainer1.Panel1.Width
    End Sub
#End Region
#End Region

#Region "SplitContainer1"
    Private Sub SplitContainer1_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SplitContainer1.SizeChanged
    End Sub

    Private Sub SplitContainer1_Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles SplitContainer1.Paint
    End Sub

#End Region

#Region "Insertar"
    ''' <summary>
    ''' Adds a new output (DrawAs Store, Tipo Salida, argument "???") in the first free row of
    ''' column 1 of the network under the mouse. It adjusts the junctions in columns 0 and 2 around
    ''' it, grows the network by one row when needed, and finally selects the new item.
    ''' </summary>
    Private Sub mnSalidasLdr_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdInsCoil.Click, mnSalidasLdr.Click
        If _ReadOnlyView Then Return
        ' Comparing a Boolean with Nothing compares it with False, so a disabled coil button stops
        ' here.
        If cmdInsCoil.Enabled = Nothing Then Exit Sub
        _CellEvt.X = _mouseState.Col
        _CellEvt.Y = _mouseState.Row
        _cellLink = LadderGrid.Item(_CellEvt.X, _CellEvt.Y).Tag
        Dim j As Integer, k As Integer
        Dim LdrObj As s_LdrObj
        Dim LdrNet As s_LdrNet
        LdrNet = Networks.Item(_cellLink.NumBlk)
        LdrObj.Args = New List(Of String)
        ' k starts at 0 and counts rows of column 1 that already hold something; when all Y_Bound
        ' rows are used there is no free slot and nothing is changed.
        For j = 0 To LdrNet.Y_Bound - 1
            If LdrNet.Item(1, j).DrawAs <> E_DrawAs._Ninguno Then k += 1
        Next
        If k >= LdrNet.Y_Bound Then
            Exit Sub
        End If
        _cellLink = LadderGrid.Item(_mouseState.Col, _mouseState.Row).Tag
        ' The undo snapshot is taken before the first edit to this network.
        SetUndoItm(_cellLink.NumBlk)
        ' The current _ItmCnt is stamped on the new item and then advanced; the stamp is used at
        ' the end to locate and select the item.
        LdrObj.ItmCnt = _ItmCnt : LdrObj.DrawAs = E_DrawAs.Store
        LdrObj.Tipo = e_LdrObjTyp.Salida
        LdrObj.Args.Add("???") : LdrObj.ArgToDraw = 1 : LdrObj.Text = "" : _ItmCnt += 1
        ' Because the count above found an empty row, this loop always leaves by Exit For, so j
        ' ends as the row that received the output.
        For j = 0 To LdrNet.Y_Bound - 1
            If LdrNet.Item(1, j).DrawAs = E_DrawAs._Ninguno Then
                LdrNet.Item(1, j) = LdrObj
                ' Column 0 beside the new output becomes TeeUp when it was empty or Vertical2, and
                ' a CornerUp one row above is widened to TeeUp.
                Select Case LdrNet.Item(0, j).DrawAs
                    Case E_DrawAs._Ninguno : LdrNet.Item(0, j).DrawAs = E_DrawAs.TeeUp
                    Case E_DrawAs.Vertical2 : LdrNet.Item(0, j).DrawAs = E_DrawAs.TeeUp
                End Select
                If j > 0 Then
                    Select Case LdrNet.Item(0, j - 1).DrawAs
                        Case E_DrawAs.CornerUp : LdrNet.Item(0, j - 1).DrawAs = E_DrawAs.TeeUp
                    End Select
                End If
                ' Column 2 is merged with the new row: _Ninguno becomes CornerDown, Vertical2
                ' becomes TeeDown, TeeUp becomes Coil and CornerUp becomes TeeLeft. The row above
                ' is then adjusted in the same manner, and a TeeUp there is kept as it is.
                Select Case LdrNet.Item(2, j).DrawAs
                    Case E_DrawAs._Ninguno : LdrNet.Item(2, j).DrawAs = E_DrawAs.CornerDown
                    Case E_DrawAs.Vertical2 : LdrNet.Item(2, j).DrawAs = E_DrawAs.TeeDown
                    Case E_DrawAs.TeeUp : LdrNet.Item(2, j).DrawAs = E_DrawAs.Coil
                    Case E_DrawAs.CornerUp : LdrNet.Item(2, j).DrawAs = E_DrawAs.TeeLeft
                End Select
                If j > 0 Then
                    Select Case LdrNet.Item(2, j - 1).DrawAs
                        Case E_DrawAs.Contact : LdrNet.Item(2, j - 1).DrawAs = E_DrawAs.TeeRight
                        Case E_DrawAs.CornerDown : LdrNet.Item(2, j - 1).DrawAs = E_DrawAs.TeeDown
                        Case E_DrawAs.TeeLeft : LdrNet.Item(2, j - 1).DrawAs = E_DrawAs.Coil
                        Case E_DrawAs.CornerUp : LdrNet.Item(2, j - 1).DrawAs = E_DrawAs.TeeUp
                        Case E_DrawAs.TeeUp
                    End Select
                End If
                Exit For
            Else
                ' For each occupied row passed over, an empty last column whose neighbour at Ancho
                ' - 2 is also empty is given a Vertical2.
                If LdrNet.Item(LdrNet.Ancho - 2, j).DrawAs = E_DrawAs._Ninguno Then
                    If LdrNet.Item(LdrNet.Ancho - 1, j).DrawAs = E_DrawAs._Ninguno Then
                        LdrNet.Item(LdrNet.Ancho - 1, j).DrawAs = E_DrawAs.Vertical2
                    End If
                End If
            End If
        Next
        ' When the free row lies at or past Alto, the network grows to j + 1 rows and one grid row
        ' is inserted at the matching place. For example, with Alto 3 and j 3, Alto becomes 4 and
        ' the row goes in at the grid row of the block's row 0 plus 3.
        If (j + 1) > LdrNet.Alto Then
            LdrNet.Item(LdrNet.Ancho - 1, j).DrawAs = E_DrawAs.Vertical2
            LdrNet.Alto = j + 1
            k = BlockToGridCoordinates(LdrNet.Ancho - 1, 0, _cellLink.NumBlk).Y + LdrNet.Alto - 1

            LadderGrid.Rows.Insert(k, 1)
        End If

#Region "OPC1"
        ' When Outs_has_call() is true, the first _S or _SET entry in column 1 trades places with
        ' the lowest entry whose DrawAs is non-zero, so it ends up at the bottom of the output
        ' column. If no _S or _SET is found, o_px1 keeps its default of 0.
        If Outs_has_call() Then
            Dim O_ob1, O_ob2 As s_LdrObj
            Dim o_px1, O_py2 As Integer

            O_ob1 = Nothing : O_ob2 = Nothing
            For j = 0 To LdrNet.Alto - 1
                Select Case LdrNet.Item(1, j).DrawAs
                    Case E_DrawAs._S, E_DrawAs._SET
                        O_ob1 = LdrNet.Item(1, j) : o_px1 = j : Exit For
                End Select
            Next
            For j = LdrNet.Alto - 1 To 0 Step -1
                ' An enum used as an If condition is True for any non-zero value.
                If LdrNet.Item(1, j).DrawAs Then
                    O_ob2 = LdrNet.Item(1, j) : O_py2 = j : Exit For
                End If
            Next
            LdrNet.Item(1, o_px1) = O_ob2 : LdrNet.Item(1, O_py2) = O_ob1
        End If
#End Region

        ' The edited network is stored back before DibuBlk redraws the whole block; the selection
        ' then jumps to the new output by its ItmCnt.
        Networks.Item(_cellLink.NumBlk) = LdrNet
        DibuBlk(_cellLink.NumBlk, False, -1)
        RaiseEvent Modificado(Me.Name)
        Goto_CellXY_From_ItmCnt(LdrObj.ItmCnt, _cellLink.NumBlk)
    End Sub

    ''' <summary>
    ''' Puts an input contact (LadderContact, Tipo Entrada, argument "???") at or right of the
    ''' selected odd-column cell. A HorizontalLine in the cell itself is replaced in place.
    ''' Otherwise the cell two to the right is reused when the cell between is a Contact junction
    ''' and the target is a HorizontalLine. Failing both, InsertRight adds a column, unless Ancho
    ''' &gt;= X_Bound, in which case LLenoHirizontal is raised and nothing changes.
    ''' </summary>
    Private Sub mnContactoDerech_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdInsRight.Click, mnContactoDerech.Click
        Dim LdrObj_ As String

        If _ReadOnlyView Then Return
        If cmdInsRight.Enabled = Nothing Then Exit Sub
        LdrObj_ = DrawAsName(E_DrawAs.LadderContact)
        LdrObj_ = LdrObj_.Substring(1)
        _CellEvt.X = _mouseState.Col
        _CellEvt.Y = _mouseState.Row
        _cellLink = LadderGrid.Item(_CellEvt.X, _CellEvt.Y).Tag
        Dim LdrNet As s_LdrNet
        LdrNet = Networks.Item(_cellLink.NumBlk)
        ' Only odd columns can take a contact; the empty first branch lets odd columns fall
        ' through, and an even column leaves here.
        If (_mouseState.Col And 1) = 1 Then
        ElseIf (_mouseState.Col And 1) = 0 Then
            Exit Sub
        End If
        Dim LdrObj As s_LdrObj, LnkCll As CellLink, IsOK As Boolean
        LdrObj.Args = New List(Of String) : LdrObj.Args.Add("???")
        ' _ItmCnt is advanced here, before the branches below decide whether the object is placed.
        LdrObj.DrawAs = E_DrawAs.LadderContact : LdrObj.ArgToDraw = 1 : LdrObj.Text = "" : LdrObj.ItmCnt = _ItmCnt : _ItmCnt += 1 : LdrObj.Tipo = e_LdrObjTyp.Entrada
        If _cellLink.Valor = E_DrawAs.HorizontalLine Then
            SetUndoItm(_cellLink.NumBlk)
            _cellLink.Valor = LdrObj.DrawAs
            LadderGrid.Item(_CellEvt.X, _CellEvt.Y).Tag = _cellLink
            LdrNet.Item(_cellLink.Column, _cellLink.Row2) = LdrObj
            Networks.Item(_cellLink.NumBlk) = LdrNet
            Dibu(LadderGrid.Item(_CellEvt.X, _CellEvt.Y))   'To draw
            Goto_CellXY_From_BlkXY(_cellLink.Column, _cellLink.Row2, _cellLink.NumBlk)
        Else
            ' Col + 1 is the even junction column and Col + 2 the next odd column; at column 3,
            ' for example, the test reads columns 4 and 5.
            LnkCll = LadderGrid.Rows(_mouseState.Row).Cells(_mouseState.Col + 1).Tag
            IsOK = False
            If LnkCll.Valor = E_DrawAs.Contact Then
                LnkCll = LadderGrid.Rows(_mouseState.Row).Cells(_mouseState.Col + 2).Tag
                If LnkCll.Valor = E_DrawAs.HorizontalLine Then IsOK = True
            End If
            If IsOK Then
                SetUndoItm(_cellLink.NumBlk)
                LnkCll.Valor = E_DrawAs.LadderContact
                LadderGrid.Rows(_mouseState.Row).Cells(_mouseState.Col + 2).Tag = LnkCll
                LdrNet.Item(LnkCll.Column, _cellLink.Row2) = LdrObj
                Networks.Item(LnkCll.NumBlk) = LdrNet
                Dibu(LadderGrid.Item(_mouseState.Col + 2, _mouseState.Row))   'To draw
                Select_New_Cel(_mouseState.Col + 2, _mouseState.Row)
            Else
                ' On this single-line If, both the event and the Return run only when the network
                ' is already at its width limit.
                If LdrNet.Ancho >= LdrNet.X_Bound Then RaiseEvent LLenoHirizontal() : Return
                SetUndoItm(_cellLink.NumBlk)
                InsertRight(LdrNet, LdrObj, _cellLink, True)
            End If
        End If
        RaiseEvent Modificado(Me.Name)
    End Sub

    ''' <summary>
    ''' Mirror of mnContactoDerech_Click toward the left, bound to cmdInsLeft only and without the
    ''' Enabled check. It reuses the HorizontalLine two columns to the left when the cell between is
    ''' a Contact junction. Otherwise it inserts a new column, through InsIzqOut when the cell is in
    ''' column 1 and through InsertLeft elsewhere.
    ''' </summary>
    Private Sub mnContactoIzquierda_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdInsLeft.Click
        Dim LdrObj_ As String

        If _ReadOnlyView Then Return
        LdrObj_ = DrawAsName(E_DrawAs.LadderContact)
        LdrObj_ = LdrObj_.Substring(1)
        _CellEvt.X = _mouseState.Col
        _CellEvt.Y = _mouseState.Row
        _cellLink = LadderGrid.Item(_CellEvt.X, _CellEvt.Y).Tag
        Dim LdrNet As s_LdrNet
        LdrNet = Networks.Item(_cellLink.NumBlk)
        If (_mouseState.Col And 1) = 1 Then
        ElseIf (_mouseState.Col And 1) = 0 Then
            Exit Sub
        End If
        Dim LdrObj As s_LdrObj, LnkCll As CellLink, IsOK As Boolean
        LdrObj.Args = New List(Of String) : LdrObj.Args.Add("???")
        LdrObj.DrawAs = E_DrawAs.LadderContact : LdrObj.ArgToDraw = 1 : LdrObj.Text = "" : LdrObj.ItmCnt = _ItmCnt : _ItmCnt += 1 : LdrObj.Tipo = e_LdrObjTyp.Entrada
        IsOK = False
        ' Col >= 3 keeps Col - 2 at grid column 1 or beyond; at column 1 the reuse test is skipped
        ' and the code goes straight to insertion.
        If _mouseState.Col >= 3 Then
            LnkCll = LadderGrid.Rows(_mouseState.Row).Cells(_mouseState.Col - 1).Tag
            If LnkCll.Valor = E_DrawAs.Contact Then
                LnkCll = LadderGrid.Rows(_mouseState.Row).Cells(_mouseState.Col - 2).Tag
                If LnkCll.Valor = E_DrawAs.HorizontalLine Then
                    SetUndoItm(_cellLink.NumBlk)
                    LnkCll.Valor = E_DrawAs.LadderContact
                    LadderGrid.Rows(_mouseState.Row).Cells(_mouseState.Col - 2).Tag = LnkCll
                    LdrNet.Item(LnkCll.Column, LnkCll.Row2) = LdrObj
                    IsOK = True
                    Dibu(LadderGrid.Item(_mouseState.Col - 2, _mouseState.Row))   'To draw
                    Goto_CellXY_From_BlkXY(LnkCll.Column, LnkCll.Row2, LnkCll.NumBlk)
                End If
            End If
        End If
        If IsOK = False Then   'Si se ASIGNO, no INSERTA
            If LdrNet.Ancho >= LdrNet.X_Bound Then
                RaiseEvent LLenoHirizontal()
                Exit Sub
            End If
            ' The Tag is read again from the clicked cell before the undo snapshot. Column 1 is
            ' the first odd column, so an insert there goes through InsIzqOut instead of
            ' InsertLeft.
            _cellLink = LadderGrid.Item(_mouseState.Col, _mouseState.Row).Tag
            SetUndoItm(_cellLink.NumBlk)
            If _cellLink.Column = 1 Then
                InsIzqOut(LdrNet, LdrObj, _cellLink)
            Else
                InsertLeft(LdrNet, LdrObj, _cellLink, True)
            End If
        End If
        RaiseEvent Modificado(Me.Name)
    End Sub

#End Region

End Class
