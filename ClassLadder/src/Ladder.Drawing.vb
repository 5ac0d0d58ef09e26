' Paints the visible part of a ladder diagram straight onto the dgvLdr grid's surface. Dibu maps
' the first visible grid row to a block in _Blks, and a row inside that block, through DrawFromTo.
' It then walks the visible cells: even grid columns draw the block's Wire connectors, and odd
' columns draw an element chosen by its property's Drw code plus its tab-separated text. Rows step
' through each block's Alto rows before the next block begins. Shared fields steer it: _Lck blocks
' re-entry, _iResaltar asks for one yellow highlight, _MonitorOn skips background clearing and
' _Color colours the wires.
Partial Public Class Ladder
    Inherits UserControl

#Region "Variables privadas"
#End Region

#Region "Variables Internas"
#End Region

#Region "Funciones Dibu común"
    ''' <summary>Dibu. Función principal para el dibujo del Ldr</summary>
    Private Sub Dibu()
        ' Re-entry guard: while a pass is running, any further call returns at once. The Finally
        ' block clears the flag, so a pass that throws does not block later ones.
        If _Lck Then Exit Sub
        _Lck = True
        ' __Contador counts every pass that gets past the guard.
        __Contador += 1

        Dim P As Pen
        Dim Br As SolidBrush
        Dim texti As String = ""
        Dim vPto1 As New Point
        Dim vPto2 As New Point
        Dim vPto3 As New Point
        Dim Columnas As Integer
        Dim i As Integer
        Dim y As Integer
        Dim RowIni As Integer
        Dim Ultimafila As Integer
        Dim DrwFT As S_DrawFromTo
        Dim r As Integer
        Dim c As Integer
        Dim CellNA As Integer
        Dim RowHh As Integer
        Dim myeval As String()
        Dim Cll As S_CllLnk
        Dim ColBEG As Integer
        Dim DraInside As Boolean
        Dim UserDraInside As Point
        Dim DtGr As DataGridView
        Dim awBLK As Integer
        Dim PrpBlk As S_ItmPrp
        Dim objSize As SizeF

        ' The pen starts as a 2-pixel line in _Color and is shared with the Draw_* calls below,
        ' which may change its width. So each cell restores the colour, dash style and caps before
        ' drawing.
        P = New Pen(_Color, 2)
        Br = New SolidBrush(Color.Black)

        ColBEG = 0
        DraInside = False
        Dim CaracteristicaTxt As Font = New Font("Arial", 8)
        ' Drawing goes through a Graphics created from the grid itself, so it lands on the grid's
        ' current surface on top of what the grid painted. It is disposed in Finally.
        Dim Gr As Graphics = dgvLdr.CreateGraphics()
        Try

        DtGr = dgvLdr
        c = DtGr.FirstDisplayedScrollingColumnIndex
        ' Columnas is one past the last fully shown column: first column 4 with 3 shown gives 7.
        ' The column loop runs up to Columnas + 1 (8 here), so partly shown columns at the right
        ' edge are drawn too. Indexes beyond ColumnCount are skipped.
        Columnas = c + DtGr.DisplayedColumnCount(False) - 0
        r = DtGr.FirstDisplayedScrollingRowIndex
        ' Likewise Ultimafila is one past the last fully shown row, and the row loop includes it,
        ' so a partly shown bottom row is painted as well.
        Ultimafila = r + DtGr.DisplayedRowCount(False)
        RowHh = dgvLdr.ColumnHeadersHeight
        ' CellNA is the x where the first visible column starts: the row-header width minus the
        ' part of that column scrolled out of view. For example 40 - 30 = 10 when 30 pixels are
        ' hidden.
        CellNA = dgvLdr.RowHeadersWidth - DtGr.FirstDisplayedScrollingColumnHiddenWidth
        ' DrawFromTo turns the visible range into the starting block index (BlkIni) and the row
        ' inside that block (RowIni) shown by the first visible grid row.
        DrwFT = DrawFromTo(r, Ultimafila, c, Columnas)

        RowIni = DrwFT.RowIni            'A donde empieza la fila en el bloque
        awBLK = DrwFT.BlkIni            'Indica de donde empieza el bloque
        ' No block at that index means nothing to paint. Exit Sub here still runs the Finally
        ' block, so the Graphics and GDI objects are disposed and the lock is released.
        If awBLK >= _Blks.Count Then _Lck = False : Exit Sub

        For y = r To Ultimafila - 0
            vPto1.X = CellNA
            ' Every row is placed using the height of row 0, so the layout assumes all rows share
            ' that height. For example header 23, row height 80 and the third visible row (y - r =
            ' 2) give top 183 and bottom 263.
            vPto1.Y = RowHh + ((y - r) * DtGr.Rows(0).Height)
            vPto2.Y = RowHh + DtGr.Rows(0).Height + ((y - r) * DtGr.Rows(0).Height)
            For i = c To Columnas + 1

                If i >= DtGr.ColumnCount Then Continue For
                ' A column whose left edge is still under the row headers is not drawn, but its
                ' width is still added so the following columns land at their true positions. With
                ' CellNA 10 and width 70, the next column starts at 80.
                If vPto1.X < dgvLdr.RowHeadersWidth = True Then
                    vPto1.X += DtGr.Columns(i).Width
                Else

                    vPto2.X = vPto1.X + DtGr.Columns(i).Width
                    ' When _MonitorOn is True the cell background is not erased before redrawing.
                    ' Otherwise it is filled white first so earlier drawing disappears.
                    If _MonitorOn = False Then _
                        Gr.FillRectangle(Brushes.White, vPto1.X + 0, vPto1.Y + 0, vPto2.X - vPto1.X - 0, vPto2.Y - vPto1.Y - 0)
                    If dgvLdr(i, y).Selected Then
                        ' _iResaltar is a one-shot request: the first selected cell reached in a
                        ' pass is filled yellow and the flag is cleared. Other selected cells, in
                        ' this pass and in later ones, get only the dotted outline until the flag
                        ' is set again.
                        If _iResaltar Then _iResaltar = False : Gr.FillRectangle(Brushes.Yellow, vPto1.X + 0, vPto1.Y + 0, vPto2.X - vPto1.X - 0, vPto2.Y - vPto1.Y - 0)
                        P.Width = 1
                        P.Color = Color.Black
                        P.DashStyle = Drawing2D.DashStyle.Dot
                        ' The outline is one pixel short on width and height, so its right and
                        ' bottom edges fall inside the cell rather than on the neighbouring cell's
                        ' first pixel.
                        Gr.DrawRectangle(P, vPto1.X + 0, vPto1.Y + 0, vPto2.X - vPto1.X - 1, vPto2.Y - vPto1.Y - 1)
                    End If
                    ' The colour and dash style are restored after the selection outline. The
                    ' width of 1 set for the outline is left as is; the comparator routines below
                    ' set it back to 2 themselves.
                    P.Color = _Color
                    P.DashStyle = Drawing2D.DashStyle.Solid

                    P.EndCap = Drawing2D.LineCap.Flat
                    P.StartCap = Drawing2D.LineCap.Flat
                    ' Even grid columns hold wiring and odd columns hold elements. Both map onto
                    ' block column i \ 2, so grid columns 4 and 5 are the wire and the element of
                    ' block column 2.
                    If ((i And 1) = 0) Or (i = 0) Then
                        With _Blks.Item(awBLK)
                            ' The wire code at this block position picks a connector shape.
                            ' T_LeftFromVerReturn draws nothing itself but records the cell's
                            ' top-left as the place for the block description; unknown codes draw
                            ' nothing.
                            Select Case .Wire(i \ 2, RowIni)
                                Case E_DrawAs.Vertical : Draw_Ver(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y)
                                Case E_DrawAs.Line : Draw_Lin(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y)
                                Case E_DrawAs.ToGND : Draw_T(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y)
                                Case E_DrawAs.ToRight : Draw_f(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y)
                                Case E_DrawAs.ToDown : Draw_L(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y)
                                Case E_DrawAs.FromVUpReturn : Draw_i(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y)
                                Case E_DrawAs.RigthFromVerReturn : Draw_q(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y)
                                Case E_DrawAs.GNDUpRight : Draw_m(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y)
                                Case E_DrawAs.FromToUpRight : Draw_p(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y)
                                Case E_DrawAs.ToVLeftRet : Draw_j(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y)
                                Case E_DrawAs.T_LeftFromVerReturn
                                    DraInside = True
                                    UserDraInside = New Point
                                    UserDraInside = vPto1
                                Case Else
                            End Select
                        End With

                        With _Blks.Item(awBLK)
                            ' In grid column 0, the first row of a block whose element slot holds
                            ' -1 also becomes the spot for the block description.
                            If .Blk(i \ 2, RowIni) = -1 Then
                                If (i = 0) And (RowIni = 0) Then DraInside = True : UserDraInside = New Point : UserDraInside = vPto1
                            End If
                        End With
                    Else

                        ' The cell's Tag carries the link back to the block: block index, element
                        ' value, block coordinates and draw style. It is refreshed on each paint
                        ' for the visible cells and stored back, so a later read of the Tag sees
                        ' the values just drawn.
                        Cll = DtGr.Item(i, y).Tag
                        Cll.NumBlk = awBLK
                        With _Blks.Item(awBLK)
                            Cll.Valor = .Blk(i \ 2, RowIni)
                        End With
                        Cll.X = i \ 2
                        Cll.Y = RowIni
                        With _Blks.Item(awBLK)
                            PrpBlk = .Prop(i \ 2, RowIni)
                            Cll.Mon.DrawStyle = PrpBlk.Drw
                        End With
                        DtGr.Item(i, y).Tag = Cll

                        vPto3 = vPto1
                        ' The element text is tab-separated; the first field is the main label.
                        ' Some draw codes below also read a second or third field, so for those
                        ' codes the text must contain that many tabs or the indexing fails.
                        myeval = Split(PrpBlk.Text, vbTab)
                        texti = myeval(0)
                        ' Each draw code draws its shape and only sets where the label goes. The
                        ' label itself is drawn once after this Select, at vPto3 and on top of the
                        ' shape, so it does not matter whether the shape call comes before or
                        ' after the offset lines.
                        Select Case PrpBlk.Drw
                            Case 1 : vPto3.Y += 8
                                objSize = Gr.MeasureString(texti, CaracteristicaTxt)
                                Dim textLenght As Integer = CInt(objSize.Width)
                                ' Horizontal centring adds half the free width: a column 70 wide
                                ' and a label 30 wide give +20. The Double result is rounded when
                                ' stored. A label wider than the column gets a negative offset and
                                ' starts left of the cell.
                                vPto3.X += ((DtGr.Columns(i).Width - textLenght) / 2)
                                Draw_LD(vPto1.X, vPto1.Y, vPto2.X, vPto2.Y, Cll)
                            Case 2 : Draw_LDN(vPto1.X, vPto1.Y, vPto2.X, vPto2.Y, Cll)
                                vPto3.Y += 8
                                objSize = Gr.MeasureString(texti, CaracteristicaTxt)
                                Dim textLenght As Integer = CInt(objSize.Width)
                                vPto3.X += ((DtGr.Columns(i).Width - textLenght) / 2)
                            Case 3 : Draw_ST(vPto1.X, vPto1.Y, vPto2.X, vPto2.Y, Cll)
                                vPto3.Y += 12
                                objSize = Gr.MeasureString(texti, CaracteristicaTxt)
                                Dim textLenght As Integer = CInt(objSize.Width)
                                vPto3.X += ((DtGr.Columns(i).Width - textLenght) / 2)
                            Case 4 : Draw_STN(vPto1.X, vPto1.Y, vPto2.X, vPto2.Y, Cll)
                                vPto3.Y += 12
                                objSize = Gr.MeasureString(texti, CaracteristicaTxt)
                                Dim textLenght As Integer = CInt(objSize.Width)
                                vPto3.X += ((DtGr.Columns(i).Width - textLenght) / 2)
                            Case 5 : Draw_RT(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y)
                            Case 6 : Draw_FT(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y)
                            ' Timer codes append the second field on a new line after a comma, so
                            ' the label at the cell's top-left shows two lines.
                            Case 10 : Draw_TP(vPto1.X, vPto1.Y, vPto2.X, vPto2.Y, Cll) : texti = texti + "," + vbCrLf + myeval(1)
                            Case 11 : Draw_TON(vPto1.X, vPto1.Y, vPto2.X, vPto2.Y, Cll) : texti = texti + "," + vbCrLf + myeval(1)  'TON : Timer de Retardo a la conexión
                            Case 12 : Draw_TOF(vPto1.X, vPto1.Y, vPto2.X, vPto2.Y, Cll) : texti = texti + "," + vbCrLf + myeval(1) 'TOF : Timer de Retardo a la desconexión
                            ' Code 31, like the counter codes 13 and 14, also prints the third
                            ' field 6 pixels in and 65 pixels down from the cell's top-left, below
                            ' the box.
                            Case 31 : Draw_TP_C(vPto1.X, vPto1.Y, vPto2.X, vPto2.Y, Cll) : texti = texti + "," + vbCrLf + myeval(1) : Gr.DrawString(myeval(2), CaracteristicaTxt, Br, vPto1.X + 6, vPto1.Y + 65) 'TP por bit del mapeo de cpu de la ccc030
                            Case 57 : Draw_TPD(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y) : texti = texti + "," + vbCrLf + myeval(1)

                            ' Comparison codes only move the label down 8 pixels; it stays at the
                            ' cell's left edge without centring.
                            Case 15 : Draw_EQ(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y)
                                vPto3.Y += 8
                            Case 16 : Draw_GE(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y)
                                vPto3.Y += 8
                            Case 17 : Draw_GT(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y)
                                vPto3.Y += 8
                            Case 18 : Draw_LE(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y)
                                vPto3.Y += 8
                            Case 19 : Draw_LT(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y)
                                vPto3.Y += 8
                            Case 20 : Draw_NE(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y)
                                vPto3.Y += 8

                                'FUNCION CALL PARA EL TRANSFERBLOCK O PARA LLAMAR A OTRO LADDER
                            Case 21 : Draw_CAL(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y)
                                ' Call and jump codes put the centred label 60 pixels down from
                                ' the top of the cell.
                                vPto3.Y += 60
                                objSize = Gr.MeasureString(texti, CaracteristicaTxt)
                                Dim textLenght As Integer = CInt(objSize.Width)
                                vPto3.X += ((DtGr.Columns(i).Width - textLenght) / 2)
                            Case 22 : Draw_CALC(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y)
                                vPto3.Y += 60
                                objSize = Gr.MeasureString(texti, CaracteristicaTxt)
                                Dim textLenght As Integer = CInt(objSize.Width)
                                vPto3.X += ((DtGr.Columns(i).Width - textLenght) / 2)
                            Case 23 : Draw_CALNC(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y)
                                vPto3.Y += 60
                                objSize = Gr.MeasureString(texti, CaracteristicaTxt)
                                Dim textLenght As Integer = CInt(objSize.Width)
                                vPto3.X += ((DtGr.Columns(i).Width - textLenght) / 2)
                            Case 28 : Draw_JMP(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y)
                                vPto3.Y += 60
                                objSize = Gr.MeasureString(texti, CaracteristicaTxt)
                                Dim textLenght As Integer = CInt(objSize.Width)
                                vPto3.X += ((DtGr.Columns(i).Width - textLenght) / 2)
                            Case 29 : Draw_JMPC(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y)
                                vPto3.Y += 60
                                objSize = Gr.MeasureString(texti, CaracteristicaTxt)
                                Dim textLenght As Integer = CInt(objSize.Width)
                                vPto3.X += ((DtGr.Columns(i).Width - textLenght) / 2)
                            Case 30 : Draw_JMPNC(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y)
                                vPto3.Y += 60
                                objSize = Gr.MeasureString(texti, CaracteristicaTxt)
                                Dim textLenght As Integer = CInt(objSize.Width)
                                vPto3.X += ((DtGr.Columns(i).Width - textLenght) / 2)

                            Case 24 : Draw_RET(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y)
                            Case 25 : Draw_RETC(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y)
                            Case 26 : Draw_RETNC(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y)
                            Case 27 : Draw_END(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y)

                                'EL ORDEN LIGERAMENTE ES EXTRAÑO, CTU, CTU->, <-CTD, CTD, PERO ES PARA MEJORA DE VELOCIDAD
                                'EN EL CALCULO DE LAS SECCIONES PARA EVALUAR LAS CONDICIONES
                            Case 14 : Draw_CTU(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y) : texti = texti + "," + vbCrLf + myeval(1) : Gr.DrawString(myeval(2), CaracteristicaTxt, Br, vPto1.X + 6, vPto1.Y + 65)
                            Case 13 : Draw_CTD(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y) : texti = texti + "," + vbCrLf + myeval(1) : Gr.DrawString(myeval(2), CaracteristicaTxt, Br, vPto1.X + 6, vPto1.Y + 65)
                            Case 32 : Draw_ADD(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y)
                                objSize = Gr.MeasureString(texti, CaracteristicaTxt)
                                Dim textLenght As Integer = CInt(objSize.Width)
                                vPto3.X += ((DtGr.Columns(i).Width - textLenght) / 2)
                            Case 33 : Draw_SUB(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y)
                                objSize = Gr.MeasureString(texti, CaracteristicaTxt)
                                Dim textLenght As Integer = CInt(objSize.Width)
                                vPto3.X += ((DtGr.Columns(i).Width - textLenght) / 2)
                            Case 35 : Draw_DIV(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y)
                                objSize = Gr.MeasureString(texti, CaracteristicaTxt)
                                Dim textLenght As Integer = CInt(objSize.Width)
                                vPto3.X += ((DtGr.Columns(i).Width - textLenght) / 2)
                            Case 34 : Draw_MUL(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y)
                                objSize = Gr.MeasureString(texti, CaracteristicaTxt)
                                Dim textLenght As Integer = CInt(objSize.Width)
                                vPto3.X += ((DtGr.Columns(i).Width - textLenght) / 2)

                            Case 37 : Draw_R(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y, Cll)
                                objSize = Gr.MeasureString(texti, CaracteristicaTxt)
                                Dim textLenght As Integer = CInt(objSize.Width)
                                vPto3.X += ((DtGr.Columns(i).Width - textLenght) / 2)
                                ' Set and reset coils centre the label and drop it 15 pixels.
                                vPto3.Y += 15
                            Case 36 : Draw_S(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y, Cll)
                                objSize = Gr.MeasureString(texti, CaracteristicaTxt)
                                Dim textLenght As Integer = CInt(objSize.Width)
                                vPto3.X += ((DtGr.Columns(i).Width - textLenght) / 2)
                                vPto3.Y += 15

                            ' CMOV prints its second field at the bottom offset. Its main label
                            ' stays uncentred at the cell's top-left.
                            Case 38 : Draw_CMOV(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y) : Gr.DrawString(myeval(1), CaracteristicaTxt, Br, vPto1.X + 6, vPto1.Y + 65)
                            Case 39 : Draw_MOD(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y)
                                objSize = Gr.MeasureString(texti, CaracteristicaTxt)
                                Dim textLenght As Integer = CInt(objSize.Width)
                                vPto3.X += ((DtGr.Columns(i).Width - textLenght) / 2)
                            Case 40 : Draw_NOT(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y)
                            Case 41 : Draw_MOVE(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y)
                                objSize = Gr.MeasureString(texti, CaracteristicaTxt)
                                Dim textLenght As Integer = CInt(objSize.Width)
                                vPto3.X += ((DtGr.Columns(i).Width - textLenght) / 2)
                                objSize = Gr.MeasureString(myeval(1), CaracteristicaTxt)
                                textLenght = CInt(objSize.Width)
                                ' The second field is centred on its own width and drawn 65 pixels
                                ' down, so MOVE and ABS show one label at the top and one at the
                                ' bottom.
                                Gr.DrawString(myeval(1), CaracteristicaTxt, Br, vPto1.X + ((DtGr.Columns(i).Width - textLenght) / 2), vPto1.Y + 65)
                            Case 42 : Draw_ABS(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y)
                                objSize = Gr.MeasureString(texti, CaracteristicaTxt)
                                Dim textLenght As Integer = CInt(objSize.Width)
                                vPto3.X += ((DtGr.Columns(i).Width - textLenght) / 2)
                                objSize = Gr.MeasureString(myeval(1), CaracteristicaTxt)
                                textLenght = CInt(objSize.Width)
                                Gr.DrawString(myeval(1), CaracteristicaTxt, Br, vPto1.X + ((DtGr.Columns(i).Width - textLenght) / 2), vPto1.Y + 65)
                            Case 44 : Draw_DEC(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y)
                                objSize = Gr.MeasureString(texti, CaracteristicaTxt)
                                Dim textLenght As Integer = CInt(objSize.Width)
                                vPto3.X += ((DtGr.Columns(i).Width - textLenght) / 2)
                            Case 45 : Draw_INC(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y)
                                objSize = Gr.MeasureString(texti, CaracteristicaTxt)
                                Dim textLenght As Integer = CInt(objSize.Width)
                                vPto3.X += ((DtGr.Columns(i).Width - textLenght) / 2)
                            Case 46 : Draw_CDEC(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y)
                                objSize = Gr.MeasureString(texti, CaracteristicaTxt)
                                Dim textLenght As Integer = CInt(objSize.Width)
                                vPto3.X += ((DtGr.Columns(i).Width - textLenght) / 2)
                            Case 47 : Draw_CINC(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y)
                                objSize = Gr.MeasureString(texti, CaracteristicaTxt)
                                Dim textLenght As Integer = CInt(objSize.Width)
                                vPto3.X += ((DtGr.Columns(i).Width - textLenght) / 2)

                            Case 48 : vPto3.Y += 8
                                objSize = Gr.MeasureString(texti, CaracteristicaTxt)
                                Dim textLenght As Integer = CInt(objSize.Width)
                                vPto3.X += ((DtGr.Columns(i).Width - textLenght) / 2)
                                Draw_LDT(vPto1.X, vPto1.Y, vPto2.X, vPto2.Y, Cll)

                            Case 49 : Draw_RTL(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y) : objSize = Gr.MeasureString(texti, CaracteristicaTxt) : Dim textLenght As Integer = CInt(objSize.Width) : vPto3.X += ((DtGr.Columns(i).Width - textLenght) / 2) 'PARA LA ROTACION A LA IZQUIERDA
                            Case 50 : Draw_RTR(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y) : objSize = Gr.MeasureString(texti, CaracteristicaTxt) : Dim textLenght As Integer = CInt(objSize.Width) : vPto3.X += ((DtGr.Columns(i).Width - textLenght) / 2) 'PARA LA ROTACION A LA DERECHA
                                'PARA EL DESPLAZAMIENTO
                            Case 51 : Draw_SHL(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y) : objSize = Gr.MeasureString(texti, CaracteristicaTxt) : Dim textLenght As Integer = CInt(objSize.Width) : vPto3.X += ((DtGr.Columns(i).Width - textLenght) / 2)
                            Case 52 : Draw_SHR(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y) : objSize = Gr.MeasureString(texti, CaracteristicaTxt) : Dim textLenght As Integer = CInt(objSize.Width) : vPto3.X += ((DtGr.Columns(i).Width - textLenght) / 2)
                                'Media
                            Case 53 : Draw_FAVG(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y) : objSize = Gr.MeasureString(texti, CaracteristicaTxt) : Dim textLenght As Integer = CInt(objSize.Width) : vPto3.X = vPto1.X : objSize = Gr.MeasureString(myeval(1), CaracteristicaTxt) : textLenght = CInt(objSize.Width) : Gr.DrawString(myeval(1), CaracteristicaTxt, Br, vPto1.X + ((DtGr.Columns(i).Width - textLenght)), vPto1.Y + 65) 'Valor Medio ponderado
                            Case 54 : Draw_STDVT(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y) : objSize = Gr.MeasureString(texti, CaracteristicaTxt) : Dim textLenght As Integer = CInt(objSize.Width) : vPto3.X = vPto1.X : objSize = Gr.MeasureString(myeval(1), CaracteristicaTxt) : textLenght = CInt(objSize.Width) : Gr.DrawString(myeval(1), CaracteristicaTxt, Br, vPto1.X + ((DtGr.Columns(i).Width - textLenght)), vPto1.Y + 65) 'DESVIACION TIPICA
                                'Tratamiento de datos
                            Case 55 : Draw_FIFO(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y) : objSize = Gr.MeasureString(texti, CaracteristicaTxt) : Dim textLenght As Integer = CInt(objSize.Width) : vPto3.X = vPto1.X : objSize = Gr.MeasureString(myeval(1), CaracteristicaTxt) : textLenght = CInt(objSize.Width) : Gr.DrawString(myeval(1), CaracteristicaTxt, Br, vPto1.X + ((DtGr.Columns(i).Width - textLenght)), vPto1.Y + 65) 'Pila
                            Case 56 : Draw_FILL(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y) : objSize = Gr.MeasureString(texti, CaracteristicaTxt) : Dim textLenght As Integer = CInt(objSize.Width) : vPto3.X = vPto1.X : objSize = Gr.MeasureString(myeval(1), CaracteristicaTxt) : textLenght = CInt(objSize.Width) : Gr.DrawString(myeval(1), CaracteristicaTxt, Br, vPto1.X + ((DtGr.Columns(i).Width - textLenght)), vPto1.Y + 65) 'Llenar
                            Case 43 : Draw_SCALE(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y)
                                ' SCALE offsets both labels by the width of one "x" plus 4 pixels,
                                ' at the same x. The second field is drawn 10 pixels below the
                                ' top, and the main label at the top.
                                objSize = Gr.MeasureString("x", CaracteristicaTxt)
                                Dim textLenght As Integer = CInt(objSize.Width)
                                vPto3.X = vPto1.X + textLenght + 4
                                Gr.DrawString(myeval(1), CaracteristicaTxt, Br, vPto3.X, vPto1.Y + 10)
                            Case 58 : Draw_XOR(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y) : objSize = Gr.MeasureString(texti, CaracteristicaTxt) : Dim textLenght As Integer = CInt(objSize.Width) : vPto3.X += ((DtGr.Columns(i).Width - textLenght) / 2)
                            Case Else
                                ' Cells with no known draw code fall back to the element value and
                                ' draw a plain wire through the cell when it holds GNDUpRight or
                                ' Line. Any other value leaves the cell empty apart from its
                                ' label.
                                Select Case Cll.Valor
                                    Case E_DrawAs.GNDUpRight : Draw_m(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y)
                                    Case E_DrawAs.Line : Draw_Lin(P, vPto1.X, vPto1.Y, vPto2.X, vPto2.Y)
                                End Select
                        End Select
                        ' Every element cell, the fallback included, gets its main label drawn
                        ' here at the position chosen above.
                        Gr.DrawString(texti, CaracteristicaTxt, Br, vPto3)

                    End If
                    vPto1.X += DtGr.Columns(i).Width

                End If
            Next i
            ' The block description is drawn once per row, after all that row's cells, so the
            ' wiring drawn in the row does not paint over it. The flag is cleared so the
            ' description is not drawn again on the next row.
            If DraInside Then
                DraInside = False
                Gr.DrawString(_Blks.Item(awBLK).Desc, CaracteristicaTxt, Br, UserDraInside)
            End If

            If awBLK >= _Blks.Count Then _Lck = False : Exit Sub
            ' RowIni walks through the rows of the current block; after its Alto rows the next
            ' block starts at row 0. For example, Alto 3 with RowIni 2 becomes row 0 of the next
            ' block. The loop ends when blocks run out, even if grid rows remain.
            RowIni += 1
            If RowIni >= _Blks.Item(awBLK).Alto Then
                RowIni = 0
                awBLK += 1
                If awBLK > _Blks.Count - 1 Then Exit For
            End If
        Next y
        DtGr = Nothing
        Finally
            ' Finally releases everything created at the start and clears _Lck. This happens on
            ' normal return, on the early Exit Sub paths and on an exception.
            Gr.Dispose()
            CaracteristicaTxt.Dispose()
            Br.Dispose()
            P.Dispose()
            _Lck = False
        End Try
    End Sub

    ''' <summary>
    ''' Draws an equality comparator in a cell whose top-left is (X1, Y1). It consists of a 60 by 37
    ''' box starting 5 pixels in and 28 down, an equals sign inside, input and output stubs at y +
    ''' 40, and the label EQ in dark gray.
    ''' </summary>
    Private Sub Draw_EQ(ByVal Pn As Pen, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)

        Dim DtGr As DataGridView

        DtGr = dgvLdr
        ' Each comparator routine makes and disposes its own Graphics and font from the grid; only
        ' the pen is shared with Dibu.
        Using Gr As Graphics = DtGr.CreateGraphics(), Fnt As New Font("Arial", 8)

        ' The width is forced to 2 on the caller's shared pen, so it stays 2 for whatever Dibu
        ' draws next with that pen.
        Pn.Width = 2
        Gr.DrawLine(Pn, X1 + 15, Y1 + 45, X1 + 30, Y1 + 45)
        Gr.DrawLine(Pn, X1 + 15, Y1 + 50, X1 + 30, Y1 + 50)


        Gr.DrawRectangle(Pn, X1 + 5, Y1 + 28, 60, 37)

        ' The stubs join the box to the cell edges. The input runs from X1 to the box's left side;
        ' the output runs from X2 - 5 to X2, which meets the box's right side (X1 + 65) only when
        ' the column is 70 pixels wide.
        Gr.DrawLine(Pn, X1, Y1 + 40, X1 + 5, Y1 + 40) 'entrada
        Gr.DrawLine(Pn, X2 - 5, Y1 + 40, X2, Y1 + 40) 'Salida

        Gr.DrawString("EQ", Fnt, Brushes.DarkGray, X1 + 35, Y1 + 41)
        End Using
        DtGr = Nothing
    End Sub

    ''' <summary>
    ''' Same box, stubs and label placement as Draw_EQ, with a greater-or-equal sign inside.
    ''' </summary>
    Private Sub Draw_GE(ByVal Pn As Pen, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)

        Dim DtGr As DataGridView

        DtGr = dgvLdr
        Using Gr As Graphics = DtGr.CreateGraphics(), Fnt As New Font("Arial", 8)

        Pn.Width = 2
        ' Two strokes meeting at (X1 + 30, Y1 + 45) form a greater-than sign, and the slanted
        ' stroke below them turns it into greater-or-equal.
        Gr.DrawLine(Pn, X1 + 15, Y1 + 35, X1 + 30, Y1 + 45)
        Gr.DrawLine(Pn, X1 + 15, Y1 + 55, X1 + 30, Y1 + 45)
        Gr.DrawLine(Pn, X1 + 15, Y1 + 60, X1 + 30, Y1 + 50)

        Gr.DrawRectangle(Pn, X1 + 5, Y1 + 28, 60, 37)

        Gr.DrawLine(Pn, X1, Y1 + 40, X1 + 5, Y1 + 40) 'entrada
        Gr.DrawLine(Pn, X2 - 5, Y1 + 40, X2, Y1 + 40) 'Salida
        Gr.DrawString("GE", Fnt, Brushes.DarkGray, X1 + 35, Y1 + 41)
        End Using
        DtGr = Nothing
    End Sub

    ''' <summary>
    ''' Same layout as Draw_EQ, with a greater-than sign.
    ''' </summary>
    Private Sub Draw_GT(ByVal Pn As Pen, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)

        Dim DtGr As DataGridView

        DtGr = dgvLdr
        Using Gr As Graphics = DtGr.CreateGraphics(), Fnt As New Font("Arial", 8)

        Pn.Width = 2
        ' Only the two strokes of the greater-than sign, without the underline stroke that Draw_GE
        ' adds.
        Gr.DrawLine(Pn, X1 + 15, Y1 + 35, X1 + 30, Y1 + 45)
        Gr.DrawLine(Pn, X1 + 15, Y1 + 55, X1 + 30, Y1 + 45)

        Gr.DrawRectangle(Pn, X1 + 5, Y1 + 28, 60, 37)

        Gr.DrawLine(Pn, X1, Y1 + 40, X1 + 5, Y1 + 40) 'entrada
        Gr.DrawLine(Pn, X2 - 5, Y1 + 40, X2, Y1 + 40) 'Salida
        Gr.DrawString("GT", Fnt, Brushes.DarkGray, X1 + 35, Y1 + 41)
        End Using
        DtGr = Nothing
    End Sub

    ''' <summary>
    ''' Same layout as Draw_EQ, with a less-or-equal sign.
    ''' </summary>
    Private Sub Draw_LE(ByVal Pn As Pen, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)

        Dim DtGr As DataGridView

        DtGr = dgvLdr
        Using Gr As Graphics = DtGr.CreateGraphics(), Fnt As New Font("Arial", 8)

        Pn.Width = 2
        ' Both strokes start from the left point (X1 + 15, Y1 + 45) to form a less-than sign. The
        ' lower stroke from y + 50 to y + 60 makes it less-or-equal.
        Gr.DrawLine(Pn, X1 + 15, Y1 + 45, X1 + 30, Y1 + 35)
        Gr.DrawLine(Pn, X1 + 15, Y1 + 45, X1 + 30, Y1 + 55)
        Gr.DrawLine(Pn, X1 + 15, Y1 + 50, X1 + 30, Y1 + 60)

        Gr.DrawRectangle(Pn, X1 + 5, Y1 + 28, 60, 37)

        Gr.DrawLine(Pn, X1, Y1 + 40, X1 + 5, Y1 + 40) 'entrada
        Gr.DrawLine(Pn, X2 - 5, Y1 + 40, X2, Y1 + 40) 'Salida
        Gr.DrawString("LE", Fnt, Brushes.DarkGray, X1 + 35, Y1 + 41)
        End Using
        DtGr = Nothing
    End Sub

#End Region

End Class
