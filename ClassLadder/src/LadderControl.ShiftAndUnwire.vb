' Moves a scanned block of ladder cells vertically within one network, then repairs the wiring
' glyphs around it and trims the network. ShiftDownScaned keeps two views in step. The first is
' the Tag of each LadderGrid cell, a CellLink with a glyph in Valor and its logical Column/Row2.
' The second is the network's logical matrix in Networks, addressed by those Column/Row2 values.
' After moving the cells, it rewrites the side columns, cuts dangling wires with DescablearIzq and
' DescablearDer, joins vertical links row by row, removes empty bottom rows, then redraws and
' renumbers the grid. The two walkers follow a wire and reshape each glyph, recording prior states
' in a caller-supplied list, and UnwireInBLK forwards its arguments to DescablearEnBLK.
Option Strict Off
Option Explicit On
Imports NumericTextBox
Imports System.Math

Partial Public Class LadderControl
    Inherits System.Windows.Forms.UserControl


    '**************************************************************************************
    'Rutina especializada para desplazar TODAS las celdas
    '**************************************************************************************
    Private Sub ShiftDownScaned(ByVal R As s_ScanLR)
        ' R gives the block's left and right grid columns (ColDesp_L, ColDesp_R), its rows
        ' Row_Obj_Bottom to Row_Obj_Top, its height and the vertical offset Desp_Vert;
        ' _mouseState.Row is the grid row the moved cells are written to.
        Dim Coor1, C2 As CellLink, I As Integer, J As Integer, K As Integer
        Dim M As Integer, NumFilas As Integer
        Dim objdelRung As s_LdrNet, obj As CellLink
        ' objdelRung is the logical matrix of the network holding the current cell; every logical
        ' edit below goes through it, and it is assigned back to Networks near the end.
        objdelRung = Networks(_cellLink.NumBlk)
        ' K..M is the band of grid rows, from the mouse row down ObjHeight rows, whose side
        ' columns are scanned now and repaired later.
        M = _mouseState.Row + R.ObjHeight
        K = _mouseState.Row + 0
        ' FilMaxT180 ends as the largest band row whose right-side cell carries a branch glyph; it
        ' later decides where a TeeDown on the right becomes a CornerDown.
        Dim FilMaxT180 As Integer = 0
        Dim FilMaxL90 As Integer = 0

        ' Scan the column just right of the block; TeeUp and CornerUp are passed over, and a
        ' CornerDown ends the scan, so rows below the first CornerDown never count.
        For J = K To M
            obj = LadderGrid.Item(R.ColDesp_R + 1, J).Tag
            Select Case obj.Valor
                Case E_DrawAs.TeeUp, E_DrawAs.CornerUp
                Case E_DrawAs.TeeLeft, E_DrawAs.TeeDown, E_DrawAs.Contact, E_DrawAs.Coil
                    If J > FilMaxT180 Then FilMaxT180 = J
                Case E_DrawAs.CornerDown
                    Exit For
            End Select
        Next
        ' Same scan on the column just left of the block, with the roles of CornerUp and
        ' CornerDown swapped.
        For J = K To M
            obj = LadderGrid.Item(R.ColDesp_L - 1, J).Tag
            Select Case obj.Valor
                Case E_DrawAs.CornerDown
                Case E_DrawAs.TeeUp, E_DrawAs.Contact, E_DrawAs.TeeLeft, E_DrawAs.Coil
                    If J > FilMaxL90 Then FilMaxL90 = J

                Case E_DrawAs.CornerUp
                    Exit For
            End Select
        Next
        '-------------------------------------------------------------------------------------
        'PASO 1: Desplazamos ABAJO las celdas del Bloque incluida la Fila KeyRow, 
        'incluidas las columnas de comparación.
        '-------------------------------------------------------------------------------------
        Dim FilOrg As Integer = _mouseState.Row
        ' Example: with the mouse on row 5 and Desp_Vert 2, FilDest is 7, so row 7 is copied to
        ' row 5, row 8 to row 6, and so on.
        Dim FilDest As Integer = FilOrg + R.Desp_Vert
        '-------------------------------------------------------------------------------------
        Dim FilXY1, FilXY2 As Point
        FilXY1.X = _cellLink.Column + (_mouseState.Col - R.ColDesp_L)
        ' FilXY2.Y advances once per moved row and afterwards names the grid row cleared at the
        ' end; with Row2 2, FilDest 7 and NumFilas 2 it starts at 8 and ends at 11.
        FilXY2.Y = _cellLink.Row2 + FilDest - 1
        FilXY1.Y = _cellLink.Row2

        ' NumFilas is the row span minus one, so NumFilas+1 rows are moved; rows go in ascending
        ' order so that, when source and target bands overlap, each source row is read before a
        ' later iteration overwrites it.
        NumFilas = R.Row_Obj_Top - R.Row_Obj_Bottom

        'Aquí se ejecuta la traslación de abajo hacia arriba
        For J = 0 To NumFilas ' Realizamos el desplazamiento para cada una de las filas del RUNG
            For I = R.ColDesp_L To R.ColDesp_R   'Para el ancho del objeto
                ' The copy keeps everything but the logical row, which is reduced by Desp_Vert so
                ' grid and matrix shift by the same offset.
                Coor1 = LadderGrid.Item(I, J + FilDest).Tag     'Obtenemos los atributos del dgv

                'Formamos la estructura a enviar
                C2.NumBlk = Coor1.NumBlk : C2.Valor = Coor1.Valor
                C2.Column = Coor1.Column : C2.Row2 = Coor1.Row2 - R.Desp_Vert
                C2.Mon.DrawStyle = Coor1.Mon.DrawStyle
                C2.Mon.IsGood = Coor1.Mon.IsGood : C2.Mon.Talla = Coor1.Mon.Talla
                C2.Mon.Value = Coor1.Mon.Value
                'Escribe las propiedades de de TAG en las celdas de orgen->DESTINO   
                LadderGrid.Item(I, J + FilOrg).Tag = C2

                'Aquí corregimos eventuales celdas protegidas de sobre escritura
                If Coor1.Column >= 0 And Coor1.Row2 >= 0 Then
                    ' The logical item is cloned to its new coordinates before the source item is
                    ' blanked; in the other order an already emptied item would be copied. Cells
                    ' with negative Column or Row2 have no logical item and are skipped.
                    objdelRung.Item(C2.Column, C2.Row2) = CloneBlkItm(objdelRung.Item(Coor1.Column, Coor1.Row2))
                    objdelRung.Item(Coor1.Column, Coor1.Row2).DrawAs = E_DrawAs._Ninguno
                    objdelRung.Item(Coor1.Column, Coor1.Row2).ArgToDraw = 0
                    objdelRung.Item(Coor1.Column, Coor1.Row2).Tipo = e_LdrObjTyp.NADA
                    objdelRung.Item(Coor1.Column, Coor1.Row2).Text = ""
                End If

                'Destruimos la celda de origen:
                Coor1.Valor = E_DrawAs._Ninguno : Coor1.Column = -1 : Coor1.Row2 = -1
                ' The vacated grid cell loses its glyph and its matrix link (-1, -1); any
                ' exception from clearing Areas is ignored so the move carries on.
                Try
                    Coor1.Areas.Clear()
                Catch ex As Exception

                End Try

                LadderGrid.Item(I, J + FilDest).Tag = Coor1

            Next I
            '-------------------------------------------------------------------------------
            FilXY2.Y = FilXY2.Y + 1 : FilXY1.Y = FilXY1.Y + 1

        Next J

        '---------------------------------------------------------------------------------------------------
        ' Restauramos la porción de RUNG por encima del bloque
        For J = NumFilas + _mouseState.Row + 1 To R.Row_Obj_Top
            ' Rows from just past the moved band up to Row_Obj_Top are blanked in both views;
            ' unlike the move loop, Column and Row2 are kept so the matching logical item can
            ' still be found and emptied.
            For I = R.ColDesp_L To R.ColDesp_R   'Para el ancho del objeto
                Coor1 = LadderGrid.Item(I, J).Tag
                'Destruimos la celda de origen:
                Coor1.Valor = E_DrawAs._Ninguno
                Try
                    Coor1.Areas.Clear()
                Catch ex As Exception
                End Try
                LadderGrid.Item(I, J).Tag = Coor1


                If Coor1.Column >= 0 And Coor1.Row2 >= 0 Then
                    objdelRung.Item(Coor1.Column, Coor1.Row2).DrawAs = E_DrawAs._Ninguno
                    objdelRung.Item(Coor1.Column, Coor1.Row2).ArgToDraw = 0
                    objdelRung.Item(Coor1.Column, Coor1.Row2).Tipo = e_LdrObjTyp.NADA
                    objdelRung.Item(Coor1.Column, Coor1.Row2).Text = ""
                End If

            Next I

        Next J

        '-----------------------------------------------------
        'Ahora restauramos los networks circundantes
        For J = K To M      ' Realizamos el desplazamiento para cada una de las filas del RUNG
            ' Columnas izquierda y derecha del networking de la columna de MATRIZ ORIGEN= ColPag+ColDesp
            ' 1) Se restaura el Grafismo ce las columnas de comparación:
            Coor1 = LadderGrid.Item(R.ColDesp_L, J).Tag
            ' Left side: whether the block's edge cell at ColDesp_L has a glyph decides whether
            ' the neighbour gains a rightward branch (CornerUp to TeeLeft, TeeUp to Coil,
            ' Vertical2 to TeeDown) or loses it through the reverse mappings below.
            C2 = LadderGrid.Item(R.ColDesp_L - 1, J).Tag

            'Esto lo hago para que me restaure el tag antiguo 
            If Coor1.Valor <> E_DrawAs._Ninguno Then
                Select Case C2.Valor
                    Case E_DrawAs.CornerUp
                        'Hay que hacerlo así por la rutina que Colapsa el networking
                        C2.Valor = E_DrawAs.TeeLeft
                    Case E_DrawAs.TeeUp
                        C2.Valor = E_DrawAs.Coil
                    Case E_DrawAs.Vertical2
                        C2.Valor = E_DrawAs.TeeDown
                End Select
                LadderGrid.Item(R.ColDesp_L - 1, J).Tag = C2
                Try
                    ' Any failure of the matrix write, such as from a neighbour with no logical
                    ' coordinates, is ignored, leaving only the grid changed.
                    objdelRung.Item(C2.Column, C2.Row2).DrawAs = C2.Valor

                Catch exc As Exception
                End Try

            Else 'Aquí va lo mismo a la inversa
                Select Case C2.Valor
                    ' When the edge cell is empty, a CornerDown on the left is kept as it is.
                    Case E_DrawAs.CornerDown

                    Case E_DrawAs.Contact
                        C2.Valor = E_DrawAs.CornerUp
                    Case E_DrawAs.TeeRight
                        C2.Valor = E_DrawAs.TeeUp
                    Case E_DrawAs.TeeLeft
                        C2.Valor = E_DrawAs.CornerUp
                    Case E_DrawAs.Coil
                        C2.Valor = E_DrawAs.TeeUp
                    Case E_DrawAs.TeeDown
                        C2.Valor = E_DrawAs.Vertical2
                End Select
                LadderGrid.Item(R.ColDesp_L - 1, J).Tag = C2
                Try
                    objdelRung.Item(C2.Column, C2.Row2).DrawAs = C2.Valor

                Catch exc As Exception
                End Try

            End If

            ' Right side, mirrored: a non-empty edge cell turns CornerDown into TeeLeft, TeeDown
            ' into Coil and Vertical2 into TeeUp; the matrix is written only for non-negative
            ' coordinates.
            Coor1 = LadderGrid.Item(R.ColDesp_R, J).Tag
            C2 = LadderGrid.Item(R.ColDesp_R + 1, J).Tag

            If Coor1.Valor <> E_DrawAs._Ninguno Then
                Select Case C2.Valor
                    Case E_DrawAs.CornerDown
                        C2.Valor = E_DrawAs.TeeLeft
                    Case E_DrawAs.TeeDown
                        C2.Valor = E_DrawAs.Coil
                    Case E_DrawAs.Vertical2
                        C2.Valor = E_DrawAs.TeeUp
                End Select
                LadderGrid.Item(R.ColDesp_R + 1, J).Tag = C2
                If C2.Column >= 0 And C2.Row2 >= 0 Then
                    objdelRung.Item(C2.Column, C2.Row2).DrawAs = C2.Valor
                End If

            Else 'Aquí va lo mismo a la inversa
                Select Case C2.Valor
                    Case E_DrawAs.CornerUp

                    Case E_DrawAs.Contact
                        C2.Valor = E_DrawAs.CornerDown
                    Case E_DrawAs.TeeRight
                        C2.Valor = E_DrawAs.TeeLeft
                    Case E_DrawAs.TeeLeft
                        C2.Valor = E_DrawAs.CornerDown
                    Case E_DrawAs.Coil
                        C2.Valor = E_DrawAs.TeeDown
                    Case E_DrawAs.TeeDown
                        ' A TeeDown keeps its downward leg while lower rows still had branches in
                        ' the earlier scan. Example: with FilMaxT180 6, a TeeDown on row 4 stays,
                        ' and one on row 6 becomes CornerDown.
                        If J >= FilMaxT180 Then C2.Valor = E_DrawAs.CornerDown
                End Select
                LadderGrid.Item(R.ColDesp_R + 1, J).Tag = C2
                Try
                    objdelRung.Item(C2.Column, C2.Row2).DrawAs = C2.Valor

                Catch exc As Exception
                End Try

            End If
        Next J

        '-----------------------------------------------------
        'Ahora gestionamos la primera fila inferior:
        Dim listaL, listaR As New List(Of CellLink)
        ' listaL and listaR collect the cells visited by the wire walkers; each is cleared after a
        ' successful walk so that the next walk starts empty.
        Dim NoLwr As CellLink

        ' For each row of the span, the columns just outside the block are checked for hanging
        ' wires. Corners are followed with a walker, and tee and Coil glyphs lose their block-side
        ' arm when the cell inside the block is empty.
        For J = 0 To NumFilas
            I = R.ColDesp_L - 1                             'Columna actual
            NoLwr = LadderGrid.Item(I, J + R.Row_Obj_Bottom).Tag  'Info celda actual
            ' At column 0 there is no left neighbour; only C2.Valor is reset, so C2's other fields
            ' carry over from the previous iteration.
            If I < 1 Then            'Si estamos en zona de fuera del Ladder
                C2.Valor = E_DrawAs._Ninguno
            Else
                C2 = LadderGrid.Item(I - 1, J + R.Row_Obj_Bottom).Tag  'Info celda  COLUMNA A->IZQ
            End If
            Coor1 = LadderGrid.Item(I + 1, J + R.Row_Obj_Bottom).Tag   'Info celda  COLUMNA B->DCHA

            '--------------------------------------------------------------------------
            Select Case NoLwr.Valor
                Case E_DrawAs.CornerDown 'Corresponde al Nivel más elevado
                    ' The walk rewrites its whole chain or nothing; only on success is this corner
                    ' dropped. NoLwr is written back either way.
                    If DescablearIzq(I, J + R.Row_Obj_Bottom, listaL) Then
                        listaL.Clear()
                        NoLwr.Valor = E_DrawAs._Ninguno
                    End If

                Case E_DrawAs.TeeDown
                    If Coor1.Valor = E_DrawAs._Ninguno Then
                        NoLwr.Valor = E_DrawAs.Vertical2
                    End If
                Case E_DrawAs.TeeLeft
                    If Coor1.Valor = E_DrawAs._Ninguno Then
                        NoLwr.Valor = E_DrawAs.CornerUp
                    End If
                Case E_DrawAs.Coil
                    If Coor1.Valor = E_DrawAs._Ninguno Then
                        NoLwr.Valor = E_DrawAs.TeeUp
                    End If
            End Select
            LadderGrid.Item(I, J + R.Row_Obj_Bottom).Tag = NoLwr
            Try

                objdelRung.Item(NoLwr.Column, NoLwr.Row2).DrawAs = NoLwr.Valor

            Catch exc As Exception
            End Try

            ' Right outside column: the same checks mirrored, with the block's edge cell now to
            ' the left in C2 and a CornerUp followed by DescablearDer.
            I = R.ColDesp_R + 1                             'Columna actual
            NoLwr = LadderGrid.Item(I, J + R.Row_Obj_Bottom).Tag  'Info celda actual
            C2 = LadderGrid.Item(I - 1, J + R.Row_Obj_Bottom).Tag  'Info celda  COLUMNA A->IZQ
            Coor1 = LadderGrid.Item(I + 1, J + R.Row_Obj_Bottom).Tag   'Info celda  COLUMNA B->DCHA

            Select Case NoLwr.Valor
                Case E_DrawAs.CornerUp 'Corresponde al Nivel más elevado
                    If DescablearDer(I, J + R.Row_Obj_Bottom, listaR) Then
                        NoLwr.Valor = E_DrawAs._Ninguno
                        listaR.Clear()
                    End If
                Case E_DrawAs.TeeUp
                    If C2.Valor = E_DrawAs._Ninguno Then
                        NoLwr.Valor = E_DrawAs.Vertical2
                    End If
                Case E_DrawAs.TeeLeft
                    If C2.Valor = E_DrawAs._Ninguno Then
                        NoLwr.Valor = E_DrawAs.CornerDown
                    End If
                Case E_DrawAs.Coil
                    If C2.Valor = E_DrawAs._Ninguno Then
                        NoLwr.Valor = E_DrawAs.TeeDown
                    End If
            End Select
            LadderGrid.Item(I, J + R.Row_Obj_Bottom).Tag = NoLwr
            Try
                objdelRung.Item(NoLwr.Column, NoLwr.Row2).DrawAs = NoLwr.Valor
            Catch exc As Exception
            End Try
        Next J
        '-------------------------------------------------------------------
        K = R.RowEvt + 1
        M = R.ObjHeight + R.RowEvt
        Dim FinBlk As Point
        Dim coor3, coor4 As CellLink
        ' FinBlk is the grid point of logical cell (0, 0) of this network, so K covers the
        ' network's grid rows from its first row to its Alto-th.
        FinBlk = Get_CellXY_From_BlkXY(0, 0, _cellLink.NumBlk)
        For K = FinBlk.Y To FinBlk.Y + objdelRung.Alto - 1 'Realizo Joins
            ' Only even grid columns are visited. For each, the left neighbour (coor3), right
            ' neighbour (coor4) and the cell below (C2) decide the joins. At column 0 and at
            ' X_Bound a new CellLink is used as the neighbour.
            For I = 0 To objdelRung.Ancho Step 2
                Coor1 = LadderGrid.Item(I, K).Tag   'Info celda actual
                C2 = LadderGrid.Item(I, K + 1).Tag  'Info celda inferior
                If I > 0 Then coor3 = LadderGrid.Item(I - 1, K).Tag Else coor3 = New CellLink

                If I < objdelRung.X_Bound Then coor4 = LadderGrid.Item(I + 1, K).Tag Else coor4 = New CellLink

                If Not IsNothing(coor3) Then
                    If coor3.Valor = E_DrawAs._Ninguno Then
                        ' Under Option Strict Off an enum tests True when non-zero, so empty cells
                        ' skip this block. With nothing on the left: Coil becomes TeeDown, TeeLeft
                        ' becomes CornerDown, TeeUp becomes Vertical2.
                        If Coor1.Valor Then
                            Select Case Coor1.Valor
                                Case E_DrawAs.Coil
                                    Coor1.Valor = E_DrawAs.TeeDown
                                Case E_DrawAs.TeeLeft
                                    Coor1.Valor = E_DrawAs.CornerDown
                                Case E_DrawAs.TeeUp
                                    Coor1.Valor = E_DrawAs.Vertical2
                                Case E_DrawAs.CornerUp
                                    Dim ClaseConT As Boolean
                                    listaL.Clear()
                                    ' A CornerUp with nothing on its left is walked right and up
                                    ' from itself as origin. If the walk fails, RestauraCableado
                                    ' receives the recorded cells; otherwise the corner is emptied
                                    ' to match what the walk wrote.
                                    ClaseConT = DescablearDer(I, K, listaL, I, K)

                                    If Not ClaseConT Then
                                        RestauraCableado(listaL)
                                    Else
                                        Coor1.Valor = E_DrawAs._Ninguno
                                    End If
                            End Select
                        End If
                    Else
                        ' With a glyph on the left, Vertical2 becomes TeeUp and CornerDown becomes
                        ' TeeLeft.
                        Select Case Coor1.Valor
                            Case E_DrawAs.Vertical2
                                Coor1.Valor = E_DrawAs.TeeUp
                            Case E_DrawAs.CornerDown
                                Coor1.Valor = E_DrawAs.TeeLeft
                        End Select

                    End If
                End If

                '//////////////////////////////////////////////////////
                If Not IsNothing(coor4) Then
                    ' Mirror on the right neighbour: Coil becomes TeeUp, TeeLeft becomes CornerUp,
                    ' TeeDown becomes Vertical2, and a CornerDown is walked with DescablearIzq.
                    If coor4.Valor = E_DrawAs._Ninguno Then
                        If Coor1.Valor Then
                            Select Case Coor1.Valor
                                Case E_DrawAs.Coil
                                    Coor1.Valor = E_DrawAs.TeeUp
                                Case E_DrawAs.TeeLeft
                                    Coor1.Valor = E_DrawAs.CornerUp
                                Case E_DrawAs.TeeDown
                                    Coor1.Valor = E_DrawAs.Vertical2
                                Case E_DrawAs.CornerDown

                                    Dim ClaseConT As Boolean
                                    listaR.Clear()
                                    ClaseConT = DescablearIzq(I, K, listaR, I, K)

                                    If Not ClaseConT Then
                                        RestauraCableado(listaR)
                                    Else
                                        Coor1.Valor = E_DrawAs._Ninguno
                                    End If
                            End Select
                        End If
                    End If
                End If
                '////////////////////////////////////////////////////////
                Select Case C2.Valor
                    ' If the cell below carries one of these glyphs, the current cell gains a
                    ' downward link (for example CornerDown to TeeDown, empty to Vertical2); TeeUp
                    ' is left unchanged.
                    Case E_DrawAs.CornerDown, E_DrawAs.Vertical2, E_DrawAs.TeeLeft, E_DrawAs.TeeRight, E_DrawAs.TeeDown, E_DrawAs.TeeUp, E_DrawAs.Coil
                        Select Case Coor1.Valor 'Valor de las celadas adyacentes
                            Case E_DrawAs.TeeLeft
                                Coor1.Valor = E_DrawAs.Coil
                            Case E_DrawAs.CornerDown
                                Coor1.Valor = E_DrawAs.TeeDown
                            Case E_DrawAs.CornerUp
                                Coor1.Valor = E_DrawAs.TeeUp
                            Case E_DrawAs.Contact
                                Coor1.Valor = E_DrawAs.TeeRight
                            Case E_DrawAs._Ninguno
                                Coor1.Valor = E_DrawAs.Vertical2
                            Case E_DrawAs.TeeUp

                        End Select
                    ' If the cell below is empty but the current glyph reaches down, the cell
                    ' below becomes Vertical2 so the wire continues.
                    Case E_DrawAs._Ninguno
                        Select Case Coor1.Valor
                            Case E_DrawAs.Vertical2, E_DrawAs.TeeRight, E_DrawAs.TeeDown, E_DrawAs.TeeUp, E_DrawAs.Coil
                                C2.Valor = E_DrawAs.Vertical2
                        End Select
                End Select
                Try
                    'Establecemos las coordenas del DA
                    'Puede ser que estemos tratando con el primer Elemento físico
                    'Esto es especialmente crítico cuando una rama escaneada es ejecutada
                    If Coor1.Column < 0 Then Coor1.Column = C2.Column
                    ' A cell with no logical link takes the column of the cell below and the row
                    ' above it; a write that still fails is printed and skipped.
                    If Coor1.Row2 < 0 Then Coor1.Row2 = C2.Row2 - 1

                    LadderGrid.Item(I, K).Tag = Coor1
                    objdelRung.Item(Coor1.Column, Coor1.Row2).DrawAs = Coor1.Valor
                Catch exc As Exception
                    Debug.Print(exc.Message)

                End Try

                Try
                    'Puede ser que estemos tratando con el último Elemento físico
                    If C2.Column < 0 Then C2.Column = Coor1.Column
                    ' Likewise, the lower cell borrows the upper cell's column and the next row
                    ' down.
                    If C2.Row2 < 0 Then C2.Row2 = Coor1.Row2 + 1
                    LadderGrid.Item(I, K + 1).Tag = C2
                    objdelRung.Item(C2.Column, C2.Row2).DrawAs = C2.Valor
                Catch exc As Exception
                    Debug.Print(exc.Message)

                End Try

            Next I                 'fin de avance de columnas
        Next K                      'fin de avance de filas
        '*****************************************************************************
        '* Buscamos y eliminamos líneas vacías por debajo: 
        M = 0 'contador de filas vacías de la matriz lógica
        ' Trim empty rows from the bottom of the network. A row is empty when matrix columns 1 to
        ' Ancho-2 all have DrawAs 0, and the first non-empty row stops the trim. Example: with
        ' Alto 5 and rows 4 and 3 empty, two grid rows go and Alto ends at 3.
        For K = objdelRung.Alto - 1 To 0 Step -1
            For I = 1 To objdelRung.Ancho - 2
                If objdelRung.Item(I, K).DrawAs <> 0 Then
                    M = M + 1
                    Exit For
                End If
            Next I
            If M = 0 Then
                FinBlk = BlockToGridCoordinates(0, 0, _cellLink.NumBlk)
                ' The grid row removed is the network's last one, at its first grid row plus
                ' Alto-1; the matrix row just dropped is then emptied.
                LadderGrid.Rows.RemoveAt(FinBlk.Y + objdelRung.Alto - 1)
                objdelRung.Alto -= 1
                For I = 0 To objdelRung.X_Bound - 1
                    objdelRung.Item(I, objdelRung.Alto).DrawAs = E_DrawAs._Ninguno
                Next
            Else
                Exit For
            End If
        Next K

        '*************************************************************************
        '* Desproteger los no usados de la Matriz Lógica:
        For K = objdelRung.Alto To objdelRung.Y_Bound - 1
            ' Every matrix row from Alto to Y_Bound-1 is emptied, so rows beyond the network hold
            ' no glyph.
            For I = 0 To objdelRung.X_Bound - 1
                objdelRung.Item(I, K).DrawAs = E_DrawAs._Ninguno
            Next I
        Next
        ' The edited network, including its new Alto, is assigned back to its Networks entry.
        Networks(_cellLink.NumBlk) = objdelRung
        '*****************************************************************************

        '-------------------------------------------------------------------------------
        For Each cell As DataGridViewCell In LadderGrid.Rows(FilXY2.Y).Cells
            ' The cells of grid row FilXY2.Y are set to Nothing before DibuAll redraws the
            ' control.
            cell.Value = Nothing
        Next
        DibuAll()
        For I = 0 To LadderGrid.Rows.Count - 1
            ' Row headers are renumbered from 1 because rows may have been removed above.
            LadderGrid.Rows(I).HeaderCell.Value = (I + 1).ToString()
        Next
        ' _cellLink is reloaded from the cell under the mouse, which now holds moved content.
        _cellLink = LadderGrid.Item(_mouseState.Col, _mouseState.Row).Tag

    End Sub


    ''' <summary>
    ''' Follows a wire from grid cell (iX, iY) left and upward, where (oX, oY) is the cell the walk
    ''' came from, or -1 when omitted. Contact and HorizontalLine are emptied and the walk steps
    ''' left; CornerDown and Vertical2 are emptied and it steps up. A branch glyph is reshaped and
    ''' ends the walk with success. The walk fails at a TeeRight on the origin row, at a TeeUp that
    ''' is the origin itself, or at any unlisted glyph.
    ''' </summary>
    Private Function DescablearIzq(ByVal iX As Integer, ByVal iY As Integer, ByRef OrgW As List(Of CellLink),
                        Optional ByVal oX As Integer = -1, Optional ByVal oY As Integer = -1) As Boolean
        Dim OrgCell As CellLink
        Dim blnContinuo As Boolean = False
        OrgCell = LadderGrid.Item(iX, iY).Tag 'Se accede a la celda de origen
        ' A copy of each visited cell is recorded before the cell is changed.
        OrgW.Add(CopyCellLink(OrgCell))
        '---
        Select Case OrgCell.Valor
            Case E_DrawAs.Coil
                ' Arriving on the same row means the walk came horizontally; Coil then becomes
                ' TeeUp, and otherwise TeeLeft.
                If iY = oY Then OrgCell.Valor = E_DrawAs.TeeUp Else OrgCell.Valor = E_DrawAs.TeeLeft
                blnContinuo = True
            Case E_DrawAs.CornerDown
                OrgCell.Valor = E_DrawAs._Ninguno
                blnContinuo = DescablearIzq(iX, iY - 1, OrgW, iX, iY)
            Case E_DrawAs.Contact
                OrgCell.Valor = E_DrawAs._Ninguno
                blnContinuo = DescablearIzq(iX - 1, iY, OrgW, iX, iY)
            Case E_DrawAs.HorizontalLine
                OrgCell.Valor = E_DrawAs._Ninguno
                blnContinuo = DescablearIzq(iX - 1, iY, OrgW, iX, iY)
            Case E_DrawAs.TeeRight
                ' A TeeRight reached along its own row fails the walk; reached from below, it
                ' becomes Contact.
                If iY = oY Then Return False
                OrgCell.Valor = E_DrawAs.Contact
                blnContinuo = True
            Case E_DrawAs.TeeDown
                ' Single-line If: on the origin row TeeDown becomes Vertical2; otherwise it
                ' becomes CornerDown only when iX is above 0. The walk succeeds in both cases.
                If iY = oY Then OrgCell.Valor = E_DrawAs.Vertical2 Else If iX > 0 Then OrgCell.Valor = E_DrawAs.CornerDown
                blnContinuo = True
            Case E_DrawAs.TeeLeft
                OrgCell.Valor = E_DrawAs.CornerUp
                blnContinuo = True

            Case E_DrawAs.TeeUp
                ' TeeUp fails only when it is the origin cell itself, as when a caller passes its
                ' start as the origin.
                If (iY = oY And iX = oX) Then blnContinuo = False Else OrgCell.Valor = E_DrawAs.CornerUp : blnContinuo = True
            Case E_DrawAs.Vertical2
                OrgCell.Valor = E_DrawAs._Ninguno
                blnContinuo = DescablearIzq(iX, iY - 1, OrgW, iX, iY)
            Case E_DrawAs.CornerUp
                ' OrgW already holds this cell's copy, so Count is at least 1 and a CornerUp
                ' always ends the walk successfully and unchanged.
                If OrgW.Count > 0 Then blnContinuo = True


        End Select
        ' Writes happen only on success. Each recursive case returns its successor's result, so a
        ' chain is rewritten fully or not at all, while OrgW keeps every visited copy either way.
        If blnContinuo Then
            LadderGrid.Item(iX, iY).Tag = OrgCell
            Networks(OrgCell.NumBlk).Item(OrgCell.Column, OrgCell.Row2).DrawAs = OrgCell.Valor
            Return True
        Else

            Return False
        End If
    End Function
    ''' <summary>
    ''' Mirror of DescablearIzq: follows a wire from (iX, iY) right and upward, with (oX, oY) the
    ''' previous cell, recording a copy of each cell in OrgW. Contact and HorizontalLine are emptied
    ''' and the walk steps right; CornerUp and Vertical2 are emptied and it steps up. Grid and
    ''' matrix are written only on success, which passes back along the chain.
    ''' </summary>
    Private Function DescablearDer(ByVal iX As Integer, ByVal iY As Integer, ByRef OrgW As List(Of CellLink),
                        Optional ByVal oX As Integer = -1, Optional ByVal oY As Integer = -1) As Boolean
        Dim OrgCell As CellLink
        Dim blnContinuo As Boolean = False
        OrgCell = LadderGrid.Item(iX, iY).Tag 'Se accede a la celda de origen
        OrgW.Add(CopyCellLink(OrgCell))
        '---
        Select Case OrgCell.Valor
            Case E_DrawAs.Coil
                ' On the origin row Coil becomes TeeDown, otherwise TeeLeft.
                If iY = oY Then OrgCell.Valor = E_DrawAs.TeeDown Else OrgCell.Valor = E_DrawAs.TeeLeft
                blnContinuo = True
            Case E_DrawAs.CornerUp
                OrgCell.Valor = E_DrawAs._Ninguno
                blnContinuo = DescablearDer(iX, iY - 1, OrgW, iX, iY)
            Case E_DrawAs.Contact
                OrgCell.Valor = E_DrawAs._Ninguno
                blnContinuo = DescablearDer(iX + 1, iY, OrgW, iX, iY)
            Case E_DrawAs.HorizontalLine
                OrgCell.Valor = E_DrawAs._Ninguno
                blnContinuo = DescablearDer(iX + 1, iY, OrgW, iX, iY)
            Case E_DrawAs.TeeRight
                If iY = oY Then Return False
                OrgCell.Valor = E_DrawAs.Contact
                blnContinuo = True
            Case E_DrawAs.TeeDown
                ' A TeeDown is accepted only when reached from the row below, becoming CornerDown;
                ' on the same row, or with the origin omitted (oY -1), the walk fails.
                If iY < oY Then
                    OrgCell.Valor = E_DrawAs.CornerDown
                    blnContinuo = True
                Else
                    Return False
                End If
            Case E_DrawAs.TeeLeft
                OrgCell.Valor = E_DrawAs.CornerDown
                blnContinuo = True
            Case E_DrawAs.TeeUp
                ' TeeUp becomes Vertical2 on the origin row and CornerUp otherwise.
                If iY = oY Then OrgCell.Valor = E_DrawAs.Vertical2 Else OrgCell.Valor = E_DrawAs.CornerUp
                blnContinuo = True
            Case E_DrawAs.Vertical2
                OrgCell.Valor = E_DrawAs._Ninguno
                blnContinuo = DescablearDer(iX, iY - 1, OrgW, iX, iY)
            Case E_DrawAs.CornerDown
                ' As in DescablearIzq, Count is at least 1 here, so a CornerDown ends the walk
                ' successfully and unchanged.
                If OrgW.Count > 0 Then blnContinuo = True
        End Select
        If blnContinuo Then
            LadderGrid.Item(iX, iY).Tag = OrgCell
            Networks(OrgCell.NumBlk).Item(OrgCell.Column, OrgCell.Row2).DrawAs = OrgCell.Valor
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns the result of DescablearEnBLK called with the same arguments; OrgW is passed on by
    ''' reference.
    ''' </summary>
    Private Function UnwireInBLK(ByVal Xa As Integer, ByVal Ya As Integer, ByVal Xo As Integer, ByVal Yo As Integer,
                                 ByVal nBlk As Integer, ByRef OrgW As List(Of s_LdrObjXY)) As Boolean
        'Esta rutina permite el desprendimiento de los trozos de un cable al desplazar un bloque de la matriz 
        'lógica (nBlk ->número de bloque) dentro de la misma matriz hasta posición X & = Xa, Ya,
        'Siendo Xo Yo la referencia de inicio del bloque. Estas últimas coordenadas son las del objeto
        'móvil
        If DescablearEnBLK(Xa, Ya, Xo, Yo, nBlk, OrgW) Then
            Return True

        Else
            Return False

        End If

    End Function

End Class
