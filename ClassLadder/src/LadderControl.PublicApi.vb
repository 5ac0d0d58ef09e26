Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Text
Imports System.Runtime.InteropServices
Imports CompilaCPx
Imports System.Threading
Imports ClassEQU.clsEQU
Imports ClassInstDesc
Imports ClassInstDesc.ClassInstruccion
Imports ClassInstDesc.ClassSubInstruccion
Imports ClassInstDesc.ClassInstruccionesDesc


Partial Public Class LadderControl
    Inherits UserControl


    'Controles

    ''Estructura de bloques y Tag para items de ladder
    ''
    ''
    ''Lista de Ladders disponibles

    'Compilacion

    'Bookmarks

    'Para controlar los undo/Redo


    'Colores


#Region "Properties general del control"
    ''' <summary>
    ''' Agrega encabezado BookMark para la línea indicada
    ''' </summary>
    ''' <param name="Row"></param>
    ''' <param name="Col"></param>
    ''' <remarks></remarks>
    Public Sub BookmarkAdd(ByVal Row As Integer, ByVal Col As Integer)

        Dim P As Point

        ' The Point holds the column as X and the row as Y. Adding the same position twice stores
        ' it twice.
        P = New Point(Col, Row)
        BookMarks.Add(P)
        LadderGrid.Rows(Row).HeaderCell.Style.Font = New Font("Microsoft Sans Serif", 9.25, FontStyle.Bold)


    End Sub

    Public Function BookmarkCout() As Integer
        Return BookMarks.Count
    End Function

    Public Function BookmarkGet(ByVal Index As Integer) As Point
        ' An index out of range returns Nothing, which for a Point is (0, 0). A caller cannot tell
        ' this from a bookmark at the grid origin.
        If Index < 0 Then Return Nothing
        If Index >= BookMarks.Count Then Return Nothing

        Return BookMarks.Item(Index)

    End Function

    'Seteo de todos los colores
    Public Property ColorMon() As System.Drawing.Color
        Get
            Return _ColorMonr
        End Get
        Set(ByVal value As System.Drawing.Color)
            _ColorMonr = value
            Try
                DibuAll()
            Catch ex As Exception
                Debug.Print(ex.Message)
            End Try
        End Set
    End Property
    Public Property ColorVarMonr() As System.Drawing.Color
        Get
            Return _ColorVarMonr
        End Get
        Set(ByVal value As System.Drawing.Color)
            _ColorVarMonr = value
            Try
                DibuAll()
            Catch ex As Exception
                Debug.Print(ex.Message)
            End Try
        End Set
    End Property
    Public Property ColorWire() As System.Drawing.Color
        Get
            Return _ColorWire
        End Get
        Set(ByVal value As System.Drawing.Color)
            _ColorWire = value
            LadderGrid.Invalidate()
        End Set
    End Property
    Public Property ColorTextVar() As System.Drawing.Color
        Get
            Return _BrshVar.Color
        End Get
        Set(ByVal value As System.Drawing.Color)
            _BrshVar.Color = value
            LadderGrid.Invalidate()
        End Set
    End Property
    Public Property ColorNetName() As System.Drawing.Color
        Get
            Return _BrshNetName.Color
        End Get
        Set(ByVal value As System.Drawing.Color)
            _BrshNetName.Color = value
            LadderGrid.Invalidate()
        End Set
    End Property
    Public Property ColorNetDesc() As System.Drawing.Color
        Get
            Return _BrshNetDesc.Color
        End Get
        Set(ByVal value As System.Drawing.Color)
            _BrshNetDesc.Color = value
            LadderGrid.Invalidate()
        End Set
    End Property
    Public Property ColorObjIO() As System.Drawing.Color
        Get
            Return _BrshIO.Color
        End Get
        Set(ByVal value As System.Drawing.Color)
            ' Unlike the other colour setters this does not invalidate the grid. The new colour
            ' appears on the next repaint.
            _BrshIO.Color = value
        End Set
    End Property
    Public Property ColorSelection() As System.Drawing.Color
        Get
            Return _ColorSelection
        End Get
        Set(ByVal value As System.Drawing.Color)
            _ColorSelection = value
            ' Selection colour is applied to the grid's default row style as well as stored.
            LadderGrid.RowsDefaultCellStyle.SelectionBackColor = value
        End Set
    End Property
    Public Property ColorHighlightNode() As System.Drawing.Color
        Get
            Return _ColorHighlightNode
        End Get
        Set(ByVal value As System.Drawing.Color)
            _ColorHighlightNode = value
        End Set
    End Property

    ''' <summary>
    ''' Retorna una referencia a la lista de ladders para su lectura
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Blocks() As List(Of s_LdrNet)
        Get
            Return Networks
        End Get
    End Property

    ''' <summary>
    ''' Indica un bloque de ladder
    ''' </summary>
    ''' <param name="nBlk">Número de bloque</param>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Default Public ReadOnly Property LDR_BLK(ByVal nBlk As Integer) As s_LdrNet
        Get
            ' An index out of range gives Nothing instead of an exception.
            If nBlk < 0 Or nBlk >= Networks.Count Then Return Nothing

            Return Networks(nBlk)
        End Get
    End Property

    'Modo monitor
    Public Property MonitorOn() As Boolean
        Get
            Return _MonitorOn
        End Get
        Set(ByVal value As Boolean)

            _MonitorOn = value
            'Desactiva menu intermedio del Control
            LadderContextMenu.Enabled = Not value

            'Actualiza la grilla
            DibuAll()

        End Set
    End Property

    Public Property ReadOnlyView() As Boolean
        Get
            Return _ReadOnlyView
        End Get
        Set(ByVal value As Boolean)
            _ReadOnlyView = value
        End Set
    End Property

    ''' <summary>
    ''' Retorna o setea los datos de monitor de la celda indicada
    ''' </summary>
    ''' <param name="Row">Número de fila</param>
    ''' <param name="Col">Número de columna</param>
    ''' <value>Datos de monitoreo</value>
    ''' <returns>Datos de monitoreo</returns>
    ''' <remarks></remarks>
    Public Property CellMon(ByVal Row As Integer, ByVal Col As Integer) As MonitorData
        Get
            'Devuelve los datos de monitor de la celda
            Dim Tag As CellLink

            ' Only the upper bounds are checked. A negative row or column reaches the grid
            ' indexer.
            If Row >= LadderGrid.RowCount Or Col >= LadderGrid.ColumnCount Then Return Nothing

            Tag = LadderGrid.Item(Col, Row).Tag
            CellMon = Tag.Mon

        End Get
        Set(ByVal value As MonitorData)
            Dim Tag As CellLink

            If Row >= LadderGrid.RowCount Or Col >= LadderGrid.ColumnCount Then Exit Property

            Tag = LadderGrid.Item(Col, Row).Tag

            ' An identical value skips the redraw.
            If Tag.Mon.Equals(value) Then Exit Property


            With value
                ' A value with no draw style keeps the cell's current style, so monitor updates
                ' can send data without a style.
                If .DrawStyle = E_DrawAs._Ninguno Then
                    .DrawStyle = Tag.Mon.DrawStyle
                End If

                Tag.Mon = value
                LadderGrid.Item(Col, Row).Tag = Tag
                Dibu(LadderGrid.Item(Col, Row))
            End With

        End Set
    End Property

    Public Sub SetCompila(ByRef Compila As CompilaCPx.Compila)
        _compiler = Compila
        ' The draw-style dictionary is rebuilt from the new compiler's instruction table.
        MakeDic_DrawAs_2_Inst()
    End Sub

    Public ReadOnly Property CellTag(ByVal Row As Integer, ByVal Col As Integer) As CellLink
        Get
            'Devuelve el Tag de la celda
            Dim Tag As CellLink

            If Row >= LadderGrid.RowCount Or Col >= LadderGrid.ColumnCount Then Return Nothing

            Tag = LadderGrid.Rows(Row).Cells(Col).Tag

            Return Tag

        End Get
    End Property

    ''' <summary>
    ''' Devuelve los argumentos de la celda indicada
    ''' </summary>
    ''' <param name="Row">Fila</param>
    ''' <param name="Col">Columna</param>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property LdrItmArgs(ByVal Row As Integer, ByVal Col As Integer) As List(Of String)
        Get
            'Devuelve los argumentos del objeto de la celda indicada
            Dim Tag As CellLink

            ' A row or column outside the grid yields Nothing instead of an exception.
            Try
                Tag = LadderGrid.Rows(Row).Cells(Col).Tag
            Catch ex As Exception
                Return Nothing
            End Try

            ' A cell not linked to a block has NumBlk below zero and yields Nothing.
            If Tag.NumBlk < 0 Then Return Nothing

            Return Networks(Tag.NumBlk).Item(Tag.Column, Tag.Row2).Args
        End Get
    End Property

    Public Property RutaAyuda() As String
        Get
            Return _RutaAyuda
        End Get
        Set(ByVal value As String)
            _RutaAyuda = value
        End Set
    End Property
    Public Property RutaApp() As String
        Get
            Return _RutaApp
        End Get
        Set(ByVal value As String)
            _RutaApp = value
        End Set
    End Property

    ''' <summary>
    ''' Retorna que se requiere invocación desde otro thread
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property InvokeRequired_Grid_LDR() As Boolean
        Get
            Return LadderGrid.InvokeRequired
        End Get
    End Property

    ''' <summary>
    ''' Retorna las filas y columnas visibles del ladder
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property VisibleCells() As S_DrawFromTo
        Get
            Dim DrawFromTo As S_DrawFromTo

            ' End values are the start plus the count of fully displayed rows and columns.
            ' FirstDisplayedCell is Nothing on an empty grid, so this throws then.
            DrawFromTo.ColIni = LadderGrid.FirstDisplayedCell.ColumnIndex
            DrawFromTo.RowIni = LadderGrid.FirstDisplayedCell.RowIndex
            DrawFromTo.ColEnd = LadderGrid.DisplayedColumnCount(False) + DrawFromTo.ColIni
            DrawFromTo.RowEnd = LadderGrid.DisplayedRowCount(False) + DrawFromTo.RowIni

            Return DrawFromTo
        End Get
    End Property

    ''' <summary>
    ''' Retorna la cantidad de Undo disponibles
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property UndoCount() As Integer
        Get
            Return UndoStack.Count
        End Get
    End Property

    ''' <summary>
    ''' Retorna la cantidad de Redo disponibles
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property RedoCount() As Integer
        Get
            Return RedoStack.Count
        End Get
    End Property

    ''' <summary>
    ''' Retorna el número de fila del cursor
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property CurrentRow() As Integer
        Get
            ' Row and column are reported 1-based.
            Return LadderGrid.CurrentRow.Index + 1
        End Get
    End Property
    ''' <summary>
    ''' Retorna el número de columna del cursor
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property CurrentCol() As Integer
        Get
            ' Two grid columns make up one ladder column: a connection plus an instruction.
            ' Example: grid columns 4 and 5 both report column 3.
            Return LadderGrid.CurrentCell.ColumnIndex \ 2 + 1
        End Get
    End Property

    Public Property CrearArchivosDeTraducción() As Boolean
        Get
            Return _CrearArchivosDeTraducción
        End Get
        Set(ByVal value As Boolean)
            _CrearArchivosDeTraducción = value
        End Set
    End Property
    Public Property ShowPanelInf() As Boolean
        Get
            Return Not (SplitContainer1.Panel1Collapsed)

        End Get
        Set(ByVal value As Boolean)
            SplitContainer1.Panel1Collapsed = Not value
        End Set
    End Property
    Public Property InspeccionarBloque() As Boolean
        Get
            Return _InspeccionarBloque
        End Get
        Set(ByVal value As Boolean)
            _InspeccionarBloque = value
        End Set
    End Property
    Public ReadOnly Property Version() As Version
        Get
            Return GetType(LadderControl).Assembly.GetName.Version
        End Get
    End Property
    Public Property UseIntHlpViewer As Boolean

    ''' <summary>
    ''' Indica o selecciona que SubTab de Compilación está activa para Intercambiar
    ''' 0=Panel_Instrucciones; 1=Panel_ListeameMensajes
    ''' </summary>
    Public Property CurrTabSel As Integer
        Get
            Return _CurrTabSel
        End Get
        Set(ByVal value As Integer)
            _CurrTabSel = value
        End Set
    End Property

    Public Property MonitorUnderCursorData As String
        Get
            Return _MonitorUnderCursorData
        End Get
        Set(ByVal value As String)
            _MonitorUnderCursorData = value

            ' The text is always stored, but it is shown only while a monitor cell is set. The
            ' label appears 15 px left of the cursor and just above it, and tmrTTOff hides it
            ' again.
            If IsNothing(_MonitorCell) Then Exit Property
            'Muestra data en pantalla
            lbTT.Text = _MonitorUnderCursorData
            lbTT.Location = New Point(_mouseState.X_gr - 15, _mouseState.Y_gr - lbTT.Height - 3)
            lbTT.Visible = True

            'Timer para apagarlo
            tmrTTOff.Start()

        End Set
    End Property
#End Region


    Public Sub ListaLadders(ByVal LaddersPrj As String())
        _LaddersPrj = LaddersPrj
    End Sub
    Public Function EmpaquetarLDR() As String

        Dim Proceso As PackLadder

        Proceso = New PackLadder(Networks)

        ' The packed text is read before the packer is disposed.
        EmpaquetarLDR = Proceso.Empaquetado

        Proceso.Dispose()

    End Function

    ''' <summary>
    ''' Builds the text for every network by walking its grid cells and passing two texts to the
    ''' native compiler: a grid layout and an instruction list. Even grid columns hold connection
    ''' elements and odd columns hold instructions. Each row is scanned from right to left. The
    ''' first missing-argument error returns at once. A compiler "ERROR" reply raises CodingError
    ''' and returns at once.
    ''' </summary>
    Public Function BlocksToIL(ByVal nTab As Integer) As String
        Dim IL_csv, IL_txt, Item As String
        Dim RetStr As StringBuilder


        Dim i, x, y, Cnt, NumBlk, ArgsToDraw As Integer
        Dim LdrNet As s_LdrNet
        Dim ArgTrans As Boolean
        Dim ItmIns As ClassInstruccion
        Dim Cant_Args As Integer
        Dim Ruta As String

        'Inicializacion
        BlocksToIL = ""

        Ruta = My.Computer.FileSystem.SpecialDirectories.Temp & "\"

        For NumBlk = 0 To Networks.Count - 1

            IL_csv = ""
            IL_txt = ""
            Cnt = 1

            LdrNet = Networks(NumBlk)

            If LdrNet.Alto <= 0 Or LdrNet.Ancho <= 0 Then Continue For

            'Genera archivo Temporal
            For y = 0 To LdrNet.Alto - 1
                For x = LdrNet.Ancho - 1 To 0 Step -1

                    ArgsToDraw = LdrNet.Item(x, y).ArgToDraw
                    ArgTrans = True

                    'Solo toma los Nombres sin Args
                    Item = DrawAsName(LdrNet.Item(x, y).DrawAs)
                    ' Connection cells add only their enum name in upper case to the layout.
                    ' "_Ninguno" becomes "0".
                    If (x And 1) = 0 Then
                        'Elemento de conexión


                        If Item = "_Ninguno" Then Item = "0"

                        IL_csv &= Item.ToUpper & vbTab
                        Continue For

                    Else
                        ' Drops the enum prefix up to the first "_". A name with no "_" is kept
                        ' whole, because IndexOf gives -1 and the start becomes 0.
                        Item = Item.Substring(Item.IndexOf("_") + 1)
                        ' An instruction missing from the compiler's table becomes a blank
                        ' description with PreLoadInst 0, so the code below can still read its
                        ' counts and flags.
                        Try
                            ItmIns = _compiler.Desc.Inst.Item(Item)

                        Catch ex As Exception
                            ItmIns = New ClassInstruccion
                            ItmIns.PreLoadInst = 0
                        End Try


                        Cant_Args = ItmIns.CantArgs
                        Select Case Item
                            Case "LD" : 'Contacto NA
                                Item = "NA"
                            Case "LDN" : 'Contacto NC
                                Item = "NC"
                            Case "LDT" : 'Contador UP o Timer
                                Item = "T"
                            Case "LDC" : 'Contador CNT
                                Item = "CO"
                            Case "Ninguno" : 'Cuando no hay conexión
                                Item = "0"
                                IL_csv &= Item & vbTab
                                Continue For
                            Case "Hl" 'Objeto de horizontal
                                IL_csv &= Item.ToUpper & vbTab
                                Continue For
                            ' A name that is empty after the prefix gets no number and adds only a
                            ' tab to the layout.
                            Case "" : 'Objeto vacío sin argumentos
                                Item = ""
                                ArgTrans = False
                            Case "CINC", "CDEC"
                                Cant_Args = 1
                        End Select


                    End If


                    'Casos especiales
                    If ArgTrans Then
                        ' The same running number goes into the layout cell and the instruction
                        ' line. That is how the compiler pairs a grid position with its
                        ' instruction. Numbering restarts at 1 for each network.
                        IL_csv &= Cnt.ToString & vbTab
                        IL_txt &= Cnt.ToString & vbTab & Item & vbTab

                        Cnt += 1

                        If Cant_Args = 0 Then
                            Item = "-"
                        ElseIf Cant_Args = 1 And ItmIns.PreLoadInst = 0 Then

                            ' A single-argument instruction with HasHiddenArg needs no operand and
                            ' is sent as "-".
                            If (ItmIns.FLAGS And ClassSubInstruccion.E_FLAGS.HasHiddenArg) <> 0 Then
                                Item = "-"

                            Else
                                'Detección de argumentos faltantes en el bloque 
                                If LdrNet.Item(x, y).Args.Count = 0 Then
                                    'Error de carga de datos
                                    Dim ArgLocalctn As Point
                                    ArgLocalctn = SearchCellFromBlkItm(NumBlk, x, y)

                                    ArgLocalctn.Y += 1
                                    ArgLocalctn.X = (ArgLocalctn.X \ 2) + 1

                                    ' Error text layout is "/E\@_column_row_block_tab:message".
                                    ' Column and row are 1-based, and the column counts ladder
                                    ' columns. Example: grid cell (5, 3) is reported as column 3
                                    ' (5 \ 2 + 1) and row 4.
                                    BlocksToIL = "/E\@"
                                    BlocksToIL &= "_" & ArgLocalctn.X.ToString
                                    BlocksToIL &= "_" & ArgLocalctn.Y.ToString
                                    BlocksToIL &= "_" & NumBlk.ToString
                                    BlocksToIL &= "_" & nTab.ToString
                                    BlocksToIL &= ":Faltan argumentos en instrucción '" & ItmIns.Nombre & "' en fila: " & ArgLocalctn.Y.ToString & ", columna: " & ArgLocalctn.X.ToString

                                    RaiseEvent CodingError(BlocksToIL)

                                    Return BlocksToIL
                                End If

                                Item = LdrNet.Item(x, y).Args.Item(0)
                                ' An empty first argument is allowed only if some sub-instruction
                                ' takes no arguments. In that case "-" is sent; otherwise it is
                                ' reported as missing.
                                If Item = "" Then

                                    'Busca si hay algún subindice sin argumentos
                                    For Each subInst In ItmIns.SubInstr.Values
                                        If subInst.ArgsNum = 0 Then
                                            Item = "-"
                                            Exit For
                                        End If
                                    Next


                                    If Item <> "-" Then
                                        'Error de carga de datos
                                        Dim ArgLocalctn As Point
                                        ArgLocalctn = SearchCellFromBlkItm(NumBlk, x, y)

                                        ArgLocalctn.Y += 1
                                        ArgLocalctn.X = (ArgLocalctn.X \ 2) + 1

                                        BlocksToIL = "/E\@"
                                        BlocksToIL &= "_" & ArgLocalctn.X.ToString
                                        BlocksToIL &= "_" & ArgLocalctn.Y.ToString
                                        BlocksToIL &= "_" & NumBlk.ToString
                                        BlocksToIL &= "_" & nTab.ToString
                                        BlocksToIL &= ":Faltan argumentos en instrucción '" & ItmIns.Nombre & "' en fila: " & ArgLocalctn.Y.ToString & ", columna: " & ArgLocalctn.X.ToString

                                        RaiseEvent CodingError(BlocksToIL)

                                        Return BlocksToIL
                                    End If


                                End If
                            End If
                        ElseIf Cant_Args = 3 Then
                            'busca cuantos argumentos tiene y carga los faltantes
                            If LdrNet.Item(x, y).Args.Count < Cant_Args Then 'los faltantes se cargan con ???
                                ' Pads the argument list with "???" up to three entries, so the
                                ' indexing below stays in range.
                                For i = LdrNet.Item(x, y).Args.Count To Cant_Args - 1
                                    LdrNet.Item(x, y).Args.Add("???")
                                Next

                            End If

                            With LdrNet.Item(x, y)
                                Select Case .DrawAs
                                    ' Arithmetic blocks send the third argument first, then the
                                    ' first and second. Example: Args A, B, C become "C,A,B".
                                    Case E_DrawAs._ADD, _
                                         E_DrawAs._DIV, _
                                         E_DrawAs._MOD, _
                                         E_DrawAs._MUL, _
                                         E_DrawAs._SUB
                                        Item = .Args(2) & "," & _
                                               .Args(0) & "," & _
                                               .Args(1)
                                    Case Else
                                        Item = ""
                                        For i = 0 To ArgsToDraw - 1 + ItmIns.PreLoadInst
                                            Item &= .Args(i) & ","
                                        Next
                                        If Item.Length > 0 Then Item = Item.Substring(0, Item.Length - 1)

                                End Select

                            End With

                        ElseIf Cant_Args = 2 Then
                            'caso especial de Operaciones aritméticas entre dos registros:
                            Item = ""
                            ' Positions beyond the stored arguments are sent as "???". The stored
                            ' list is not extended here.
                            For i = 0 To Cant_Args - 1 + ItmIns.PreLoadInst
                                If i >= LdrNet.Item(x, y).Args.Count Then
                                    Item &= "???,"
                                Else
                                    Item &= LdrNet.Item(x, y).Args(i) & ","
                                End If
                            Next
                            If Item.Length > 0 Then Item = Item.Substring(0, Item.Length - 1)

                        Else
                            'Caso general de argumentos
                            Item = ""
                            ' This branch indexes Args directly and adds no padding. Fewer stored
                            ' arguments than ArgsToDraw plus PreLoadInst raises an exception.
                            For i = 0 To ArgsToDraw - 1 + ItmIns.PreLoadInst
                                Item &= LdrNet.Item(x, y).Args(i) & ","
                            Next
                            If Item.Length > 0 Then Item = Item.Substring(0, Item.Length - 1)

                        End If

                        IL_txt &= Item & vbTab

                        'Argumentos precargables
                        IL_txt &= ItmIns.PreLoadInst.ToString & vbTab

                        'BitAret
                        Item = 0
                        If (ItmIns.FLAGS And ClassSubInstruccion.E_FLAGS.Is_LDR_Out) <> 0 Then
                            Item = 1
                        End If
                        IL_txt &= Item & vbTab

                        'InsSlpSze
                        i = 2
                        If (ItmIns.FLAGS And ClassSubInstruccion.E_FLAGS.Is_LDR_STot) <> 0 Then
                            'Un sub-indice
                            i = 1
                        End If
                        If (ItmIns.FLAGS And ClassSubInstruccion.E_FLAGS.Is_LDR_Trans) <> 0 Then
                            'Terminal
                            i = 0
                        End If
                        If ItmIns.OR_able Then
                            i = i Or 4
                        End If

                        Item = i.ToString
                        IL_txt &= Item & vbTab

                        ' Each instruction line ends with "#@;tab;block;x;y". This carries the
                        ' cell's position within the block, not its grid position.
                        Item = "#@;" & nTab.ToString & ";" & NumBlk.ToString & ";" & x.ToString & ";" & y.ToString & vbCrLf


                        'Agrega el delimitador de código x archivos
                        IL_txt &= Item

                    Else
                        'Elemento de conexión
                        IL_csv &= vbTab

                    End If
                Next x
                '
                IL_csv &= "-1"
                IL_csv &= vbCrLf

            Next y

            'Eliminación del último 0D0C
            i = IL_txt.LastIndexOf(vbCrLf)
            If i >= 0 Then
                IL_txt = IL_txt.Substring(0, i)
            End If

            'End of File
            IL_csv &= vbNullChar
            IL_txt &= vbNullChar

            'Grabado de archivos
            If _CrearArchivosDeTraducción Then

                'Grabado de archivos
                Item = My.Computer.FileSystem.SpecialDirectories.Temp & "\" & _
                       LdrNet.Nombre & ".csv"

                ' The writer opens in append mode, so the old file is deleted first. Otherwise the
                ' new text would be added after the previous run's output.
                If File.Exists(Item) Then File.Delete(Item)
                Dim wr As New StreamWriter(Item, True, System.Text.Encoding.Default)
                wr.Write(IL_csv)
                wr.Close()

            End If

            If _CrearArchivosDeTraducción Then

                Item = My.Computer.FileSystem.SpecialDirectories.Temp & "\" & _
                       LdrNet.Nombre & ".txt"

                If File.Exists(Item) Then File.Delete(Item)
                Dim wr As New StreamWriter(Item, True, System.Text.Encoding.Default)
                wr.Write(IL_txt)
                wr.Close()

            End If

            Try

                ' Return buffer for the native call, with a capacity of 8000 characters. The
                ' function's Int32 result is ignored; only the returned text is checked.
                RetStr = New StringBuilder(8000)

                compilador(IL_csv, IL_txt, RetStr)
                Item = RetStr.ToString

                Debug.Print(Item.Length)
                ' An empty reply is reported at column 0, row 0, because no cell position is
                ' known.
                If Item = "" Then
                    BlocksToIL = "/E\@"
                    BlocksToIL &= "_" & "0"
                    BlocksToIL &= "_" & "0"
                    BlocksToIL &= "_" & NumBlk.ToString
                    BlocksToIL &= "_" & nTab.ToString
                    BlocksToIL &= ":Error: no se puede resolver '" & LdrNet.Nombre & "'"

                    RaiseEvent CodingError(BlocksToIL)

                    Return BlocksToIL

                End If

                If Item.StartsWith("ERROR") Then

                    BlocksToIL = "/E\@"
                    BlocksToIL &= "_" & "0"
                    BlocksToIL &= "_" & "0"
                    BlocksToIL &= "_" & NumBlk.ToString
                    BlocksToIL &= "_" & nTab.ToString
                    BlocksToIL &= ":" & MsgErrTransl(Item) & ". Bloque: " & Networks(NumBlk).Nombre

                    RaiseEvent CodingError(BlocksToIL)

                    Return BlocksToIL

                Else
                    'Array del Bloque
                    BlocksToIL &= Me.Name & "@" & LdrNet.Nombre & " " & Item & vbCrLf & vbCrLf
                End If

            Catch ex As Exception
                ' Failures inside this block, including a reply MsgErrTransl cannot parse, are
                ' shown in a message box and then returned as an error for this network.
                MessageBox.Show(ex.Message & vbCrLf & ex.StackTrace, ex.Source, MessageBoxButtons.OK, MessageBoxIcon.Error)

                BlocksToIL = "/E\@"
                BlocksToIL &= "_" & "0"
                BlocksToIL &= "_" & "0"
                BlocksToIL &= "_" & NumBlk.ToString
                BlocksToIL &= "_" & nTab.ToString
                BlocksToIL &= ":Error: " & ex.Message & ". Bloque: " & LdrNet.Nombre

                RaiseEvent CodingError(BlocksToIL)

                Return BlocksToIL
            End Try

        Next NumBlk

    End Function


    ''' <summary>
    ''' Converts a compiler "ERROR" reply into a readable message. Everything up to the first space
    ''' is dropped. The number before the first "." selects the text, and the rest is kept as it is.
    ''' Example: "ERROR 3. detalle" becomes "Error: Se ha conectado un objeto en paralelo cuando no
    ''' está permitido. detalle". Codes outside 0 to 7 keep their digits. With no "." or a
    ''' non-numeric code this throws.
    ''' </summary>
    Private Function MsgErrTransl(ByVal Msg As String) As String

        Dim Chr As String
        Dim Cod As Integer

        Chr = " "

        'Recorta todo hasta el primer espacio
        'Esto elimina el path si es que existe
        Cod = Msg.IndexOf(Chr) + Chr.Length
        MsgErrTransl = Msg.Substring(Cod)

        'Detecta y separa el código de error
        Chr = "."
        Cod = MsgErrTransl.IndexOf(Chr)
        Msg = MsgErrTransl.Substring(Cod)
        MsgErrTransl = MsgErrTransl.Substring(0, Cod)

        Cod = CInt(MsgErrTransl)

        Select Case Cod
            Case 0
                MsgErrTransl = "inesperado"
            Case 1
                MsgErrTransl = "se ha implementado una topología que no es serie ni paralelo"
            Case 2
                MsgErrTransl = "Se ha conectado un objeto en paralelo cuando no está permitido"
            Case 3
                MsgErrTransl = "Se ha conectado un objeto en paralelo cuando no está permitido"
            Case 4
                MsgErrTransl = "Se ha conectado un objeto en paralelo cuando no está permitido"
            Case 5
                MsgErrTransl = "inesperado; propiedades no compatibles"
            Case 6
                MsgErrTransl = "inesperado; propiedades no compatibles"
            Case 7
                MsgErrTransl = "inesperado; propiedades no compatibles"

        End Select

        MsgErrTransl = "Error: " & MsgErrTransl & Msg

        Return MsgErrTransl

    End Function

    ''' <summary>
    ''' Always returns True.
    ''' </summary>
    Public Function Desempaqutar(ByVal LdrTxt As String) As Boolean

        Dim Proceso As PackLadder

        Proceso = New PackLadder(Networks)

        Proceso.Compiler = _compiler
        Proceso.Dic_DrawAs = Dic_DrawAs


        Proceso.Desempaquetado(LdrTxt)
        ' New items are numbered after the highest name loaded, so they cannot repeat a loaded
        ' name.
        _ItmCnt = Proceso.MaxNName + 1
        Proceso.Dispose()

        'Actualiza el Ladder
        DibuAll()

        lstBlksRefresh()

        'Seleccion inicial
        With _mouseState
            .OldCol = 1
            .OldRow = 1
            .Col = 1
            .Row = 1
        End With
        PaintTimer.Start()

        Return True

    End Function


    ''' <summary>
    ''' Devuelve la posicion en pantalla para el nombre de nodo indicado
    ''' </summary>
    ''' <param name="NombreNodo">Numero de nodo</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Item2Coordenadas(ByVal NombreNodo As Integer) As Point
        Dim Row, Col As Integer
        Dim LdrNet As s_LdrNet

        Item2Coordenadas = New Point(-1, -1)

        ' Row is the block index. The result holds only the cell's X and Y inside its block, not
        ' which block. It is (-1, -1) when no item has that name.
        For Row = 0 To Networks.Count - 1
            LdrNet = Networks(Row)
            For y = 0 To LdrNet.Alto
                For Col = 0 To LdrNet.Ancho
                    If LdrNet.Item(Col, y).ItmCnt = NombreNodo Then
                        Item2Coordenadas.X = Col
                        Item2Coordenadas.Y = y
                        Return Item2Coordenadas
                    End If
                Next
            Next
        Next

    End Function
    Public Function Item2Coordenadas(ByVal nBlk As Int32, ByVal X As Int32, ByVal Y As Int32) As Point
        Item2Coordenadas = New Point
        Item2Coordenadas = BlockToGridCoordinates(X, Y, nBlk)
    End Function


    ''' <summary>
    ''' Selecciona la celda indicada o fuerza el redibujado de toda la GRID
    ''' </summary>
    ''' <param name="p">Celdas a seleccionar</param>
    ''' <remarks></remarks>
    Public Sub SeleccionarCelda(ByVal p As Point, Optional ByVal Resaltar As Boolean = False, Optional ByVal SoloDeselccionar As Boolean = False)

        Dim Dt As DataGridViewCellEventArgs
        Dim c As DataGridViewCell

        ' p.X is the grid column and p.Y is the grid row.
        Dt = New DataGridViewCellEventArgs(p.X, p.Y)

        'Seteo de bandera
        _iResaltar = Resaltar

        'Deshabilita MultiSelect para evitar el evento click compuesto
        LadderGrid.MultiSelect = False

        ' The previous cell is kept in OldCol and OldRow before the new one is stored.
        With _mouseState
            .OldCol = .Col
            .OldRow = .Row
            .Col = p.X
            .Row = p.Y
        End With

        'La falla no dispara el evento Selected_Changed
        Try
            For Each c In LadderGrid.SelectedCells
                c.Selected = False
            Next
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try

        If SoloDeselccionar Then
            Exit Sub
        End If


        'Si la celda no es visible desplaza la grilla hasta ella
        If LadderGrid.Item(p.X, p.Y).Displayed = False Then
            ' The cell is scrolled into view before it is selected and clicked.
            LadderGrid.FirstDisplayedScrollingRowIndex = p.Y
            LadderGrid.FirstDisplayedScrollingColumnIndex = p.X

        End If

        'Marca la celda incial re-seleccionando la misma celda
        LadderGrid.Item(p.X, p.Y).Selected = True

        dgvLdr_CellClick(LadderGrid, Dt)

        'Habilita el multi-select original
        LadderGrid.MultiSelect = True
        LadderGrid.Item(p.X, p.Y).Selected = True

        'la selección Shift-click no conserva la celda de origen, 
        'la selección anterior se pierde, la función del 
        'evento click compuesto no es exactamente una suma aritmética

        dgvLdr_CellClick(LadderGrid, Dt)

    End Sub

    ''' <summary>
    ''' Crea un nuevo bloque vacío de ladder
    ''' </summary>
    ''' <param name="Nombre"></param>
    ''' <param name="Comentario"></param>
    ''' <remarks></remarks>
    Public Sub NuevoBloque(ByVal Nombre As String, ByVal Comentario As String)

        ' An empty name creates no block.
        If Nombre = "" Then Exit Sub

        NuevoBlock(Nombre, Comentario)

    End Sub

#Region "Menú"

    Public Sub _Copiar()
        mnCopiar_Click(mnCopiar, Nothing)
    End Sub

    Public Sub _Cortar()
        mnCortar_Click(mnCortar, Nothing)
    End Sub

    Public Sub _Pegar()
        mnPegar_Click(mnPegar, Nothing)
    End Sub
    Public Sub _Undo()
        Undo()
    End Sub

    Public Sub _Redo()
        Redo()
    End Sub
#End Region

    ''' <summary>
    ''' Sustituye el nombre de la etiqueta OldLb por una NewLb
    ''' </summary>
    ''' <param name="OldLb"></param>
    ''' <param name="NewLb"></param>
    ''' <remarks></remarks>
    Public Sub LDR_NewDst(ByVal OldLb As String, ByVal NewLb As String)
        Dim LdrNet As s_LdrNet
        Dim y, x, nBlk As Integer

        For nBlk = 0 To Networks.Count - 1
            LdrNet = Networks(nBlk)
            For y = 0 To LdrNet.Alto - 1
                For x = 0 To LdrNet.Ancho - 1

                    With LdrNet.Item(x, y)
                        Select Case .DrawAs
                            ' Only label and jump objects are renamed, and only when their first
                            ' argument matches OldLb exactly.
                            Case E_DrawAs._JMP, E_DrawAs._JMPC, E_DrawAs._JMPNC, _
                                 E_DrawAs._CAL, E_DrawAs._CALC, E_DrawAs._CALNC
                                If .Args(0) = OldLb Then
                                    .Args(0) = NewLb
                                End If
                        End Select
                    End With

                Next
            Next
            ' The scanned network is stored back into the list before the next one.
            Networks(nBlk) = LdrNet
        Next

        DibuAll()

    End Sub
    Public Sub SetCMPL(ByRef CMPL As Compila)
        ' Unlike SetCompila, this does not rebuild Dic_DrawAs.
        _compiler = CMPL

    End Sub

End Class
