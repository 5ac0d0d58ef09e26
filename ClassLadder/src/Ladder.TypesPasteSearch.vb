Imports System.Math

Partial Public Class Ladder
    Inherits System.Windows.Forms.UserControl

    Public Delegate Sub BucarEquGridEventHandler(ByVal Nombre As String)
    Public Delegate Sub CodingErrorEventHandler(ByVal Msg As String)
    Public Delegate Sub CodingWarningEventHandler(ByVal Msg As String)
    Public Delegate Sub DameListaLaddersEventHandler(ByVal Sender As Ladder)
    Public Delegate Sub LLenoHirizontalEventHandler()
    Public Delegate Sub LLenoVerticalEventHandler()
    Public Delegate Sub ModificadoEventHandler(ByVal nTab As Integer)
    Public Delegate Sub MouseEnterEventHandler(ByVal sender As Object, ByVal e As EventArgs)

    Public Enum E_Tipo_a_leer
        NoLeer = -1
        Bit = 0
        Word = 1
        DWord = 2
        Flt = 3
    End Enum
    Public Structure s_MonDt
        Dim DrawStyle As E_DrawAs
        Dim Talla As E_Tipo_a_leer
        Dim Value As Object
        Dim IsGood As Boolean
    End Structure

    Public Enum E_DrawAs            'Tipo de los Elementos del Ladder
        _Ninguno                    'No pinta Nada
        LD                          'Carga en bit pasado por argumento
        LDN                         'Carga Normalmente Cerrada
        ST                          'Pone a "1" el bit del Argumento
        STN                         'Pone a "0" el bit del Argumento
        R_TRIG
        F_TRIG
        SET_0                       'Pone a "1" el bit del Argumento
        RST                         'Pone el bit del Argumento a "0"
        SET_80                      'Conecta el 1er arg ( Bool ) con el SR
        TP
        TON
        TOF
        CTD
        CTU
        _EQ                         '=   Argumentos 2
        _GE                         '>=
        _GT                         '>
        _LE                         '<=
        _LT                         '<
        _NE                         '<>
        _CAL
        _CALC
        _CALNC
        _RET
        _RETC
        _RETNC
        _END
        _JMP
        _JMPC
        _JMPNC
        _TP_C                       'Caracteres especiales Texto Puro
        _ADD
        _SUB
        _MUL
        _DIV
        _S
        _R
        _CMOV
        _MOD
        _NOT
        _MOVE
        _ABS
        _SCALE
        _DEC
        _INC
        _CDEC
        _CINC
        _LDT
        _RTL
        _RTR
        _SHL
        _SHR
        _FAVG
        _STDVT
        _FIFO
        _FILL
        _TPD
        _XOR
        ' Instructions of other PLC families that Ldr2i and MonData name; no menu creates them.
        _AND
        _ANDN
        _OR
        _ORN
        _PID
        _SER
        _EXE
        DIRECTO
        _CMP
        _EQU
        _NEG
        _IL
        _JMPCN
        _LABEL
        SV
        _NOTF
        _NOTR
        _NOTT
        _SW
        _CNST
        _RAMP
        _SWST
        _DRUM
        _SHRG
        ' Wire pieces, the negative codes MapBlock writes into S_BlkMap.Wire (drawn in Dibu).
        T_LeftFromVerReturn = -1
        ToGND = -2
        ToVLeftRet = -3
        ToDown = -4
        Line = -5
        FromToUpRight = -6
        FromVUpReturn = -7
        RigthFromVerReturn = -8
        ToRight = -9
        GNDUpRight = -10
        Vertical = -11
    End Enum

    Public Structure S_DrawFromTo
        Dim BlkIni As Integer
        Dim BlkEnd As Integer
        Dim RowIni As Integer
        Dim RowEnd As Integer
    End Structure

    Public Structure S_NodeTag
        Dim DrawStyle As E_DrawAs
        Dim Args As List(Of String)
        Dim ContainsOR As Boolean
        Dim IsAlone As Boolean
        Dim NoVar As Boolean
    End Structure

#Region "Codigo Privado"

#Region "Estructuras Privadas"

    ''' <summary>
    ''' Wire, Blk and Prop are grids over one rung block. Alto is checked against Blk's first
    ''' dimension before pasting.
    ''' </summary>
    Private Structure S_Block ' Estructura de uns Bloque del Ladder ( renglon Horizontal x2 verticales)
        Dim Nombre As String
        Dim Desc As String
        Dim Ruta As String
        Dim Ancho As Integer
        Dim Alto As Integer
        Dim Wire(,) As SByte
        Dim Blk(,) As Integer
        Dim Prop(,) As S_ItmPrp
    End Structure

    Private Structure S_CllLnk   'Estructura que contendra los enlaces del trvLdr con el dgvLdr para la celda Seleccionada
        Dim NumBlk As Integer   'Numero de bloque
        Dim Valor As Integer    'Valor como numer del EQU en el bloque
        Dim X As Integer        'Posicion de la celda de inicio ( la derecha ) del TreeNood en el dgvLdr
        Dim Y As Integer
        Dim Mon As s_MonDt      'Monitorizacion de valor en tiempo real
    End Structure

    Friend Structure S_ItmPrp 'Estructura de los elementos del ladder [ Bloque , X , Y ]
        Dim Drw As E_DrawAs
        Dim Text As String          'Texto que aparece en el elemento ( EQU )
    End Structure

    Private Structure S_MouseState
        Dim Location As Point                       'Localizacion del Raton en el dgvlLdr
        Dim Button As MouseButtons                  'Boton pulsado
        Dim Col As Integer
        Dim Row As Integer
    End Structure

    Private Structure S_NetAnal
        Dim X As Integer
        Dim Y As Integer
        Dim MaxX As Integer         'Ancho con el Rung incluido ( util para pintar )
        Dim MaxY As Integer        'Alto con el Rung incluido ( util para pintar )
        Dim lY As Integer           'ultimo Y con Rung Incluido antes de crear la rama
        Dim Wire(,) As SByte
        Dim Blk(,) As Integer
        Dim Prop(,) As S_ItmPrp
    End Structure

    Public Structure s_NodeFromCell
        Dim Exists As Boolean
        Dim Block As Integer
        Dim Node As TreeNode
    End Structure



#End Region

#Region "Variables , Constantes, Objetos Globales"

    Private Enum E_Empalmes
        q = -9      'TP_C arriba + Abajo + Derecha
        f = -8      'TP_C arriba + Derecha + Abajo
        i = -7      'L + Centro
        p = -6      'T + Abajo
        m = -5      'T + Centro
        j = -4      'T + Arriba
        L = -3      'L + abajo
        T = -2      'T + Derecha
        Lin = -10   'Línea Horizontal
        Ver = -11   'Linea Vertical
    End Enum

#End Region

#End Region

    Private Sub mnPegar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnPegar.Click
        ' The cell under the last recorded mouse position carries its tree link in Tag.
        Dim LLnk As S_CllLnk = dgvLdr(_MoSt.Col, _MoSt.Row).Tag
        Dim nr As TreeNode()
        Dim TxtCP As String
        Dim ArrNdo As String()
        Dim nNd As TreeNode
        Dim pL As PackLadder
        Dim SNT As S_NodeTag
        Dim EQlnk As Integer

        ' The block index comes from the cell's link, so check it against _Blks before indexing; a
        ' stale cell would otherwise throw.
        If _Blks.Count <= LLnk.NumBlk Then Exit Sub  'Porsiacaso ! Para no mandar bichos de 7 cabezas
        ' The block is full when Alto reaches the upper bound of Blk's first dimension (for
        ' example Alto 15 against an upper bound of 15). Nothing is pasted, and only
        ' LLenoHirizontal is raised.
        If _Blks(LLnk.NumBlk).Alto >= _Blks(LLnk.NumBlk).Blk.GetUpperBound(0) Then RaiseEvent LLenoHirizontal() : Exit Sub 'Detmina si cabe o no
        ' Nodes are looked up by Name, which holds the element number as text (see the Name set on
        ' new siblings below).
        nr = trvLdr.Nodes.Find(LLnk.Valor, True)
        ' A cell with no linked node only accepts a whole block. A single-node clipboard is
        ' ignored here.
        If nr.Length = 0 Then                           ' Si no existe la EQU del elemento enlazado con la celda
            If My.Computer.Clipboard.ContainsData("BlockLdr") Then  'Si nos han mandado un bloque completo
                TxtCP = My.Computer.Clipboard.GetData("BlockLdr")
                pL = New PackLadder(trvLdr)                     'PAra desencriptar
                nNd = New TreeNode
                nNd = pL.DesempaquetaRama(TxtCP, True)          'Desencriptamos
                ' MaxNName must be set before RenumerarNombres so that the pasted names start
                ' above every existing name. Afterwards _ItmCnt takes the new maximum, so later
                ' elements continue from there without duplicates.
                pL.MaxNName = _ItmCnt + 1                       'Le decimos el incremento de elementos en el ARbol principal
                pL.RenumerarNombres(nNd)                        'lo renumeramos para añadir al principal
                _ItmCnt = pL.MaxNName                           'El ContadorMaximo ahora es este
                pL.Dispose()                                    'Limpiamos la clase
                trvLdr.Nodes.Add(nNd)                               'Añadimos el elemento
                trvLdr.Refresh()                                    'REfrescamos
                ' _Blks is rebuilt from the tree after every change, and the grid is then redrawn
                ' from it.
                _Blks = ListBlocks()                                    'Listamos el nuevo árbol
                dgvLdr.Refresh()                                    'Refrescamos el Diagrama
                RaiseEvent Modificado(NumTab)
            End If
        Else
            If My.Computer.Clipboard.ContainsData("NodoLdr") Then 'Si encontramos en el portapapeles un nodo le metemos el EQU + Argumentos
                TxtCP = My.Computer.Clipboard.GetData("NodoLdr")
                ' Fields are split on tabs: 0 level, 1 name, 2 DrawStyle as its enum number, 3
                ' onward arguments. For example "1<tab>X<tab>1<tab>A<tab><tab>" gives level 1,
                ' name X, LD, Args {A}. At least four fields are needed.
                ArrNdo = Split(TxtCP, vbTab)        ' Levelconexion , Nombre , Drawstyle , Argumentos...
                SNT.Args = New List(Of String)
                TxtCP = ArrNdo(1)                   'Coge el EQU
                SNT.DrawStyle = ArrNdo(2)           'Coge el Estilo (DrawStyle)
                ' The first argument is always kept, even when empty. Empty later fields are
                ' skipped.
                SNT.Args.Add(ArrNdo(3))             'Le mete el 1er argumento
                For EQlnk = 4 To ArrNdo.Length - 1  'Le mete el resto de argumentos
                    If ArrNdo(EQlnk) = "" Then : Continue For : Else : SNT.Args.Add(ArrNdo(EQlnk)) : End If
                Next
                ' Nothing is pasted at the root. Level 1 takes only a copied level-1 node; from level
                ' 2 down any copied level of 2 or more is accepted, not just an exact match. The
                ' levels are checked first, so only a real paste uses up a number and an undo step.
                If nr(0).Level = 0 OrElse (nr(0).Level = 1 AndAlso CInt(ArrNdo(0)) <> 1) OrElse (nr(0).Level > 1 AndAlso CInt(ArrNdo(0)) < 2) Then Exit Sub
                _ItmCnt += 1
                SetUndo()
                Select Case nr(0).Level
                    Case 1 'Esta inscrita en el Level 1
                        ' A lone "nul" placeholder branch is filled in place, keeping its Name,
                        ' instead of getting a sibling.
                        If nr(0).Parent.Nodes.Count = 1 And nr(0).Text.ToLower = "nul" Then ' Si es la unica rama del elemento
                            nr(0).Tag = SNT                               'Le meto los datos de la rama que me pasaron
                            nr(0).Text = TxtCP                            'Metemos el Nombre
                        Else
                            ' The new sibling is named with the counter so Find can locate it
                            ' later by number.
                            nr(0).Parent.Nodes.Add(TxtCP).Name = (_ItmCnt).ToString 'Creamos elemento en la raiz del Level existente
                            nr(0).Parent.Nodes(nr(0).Parent.Nodes.Count - 1).Tag = SNT     'Metemos la estructura en el tag del componente
                        End If
                    Case Else
                        If mnAñadirALaDerecha.Checked Then InsDer(nr(0), TxtCP, SNT) Else InsIzq(nr(0), TxtCP, SNT)
                End Select
                trvLdr.Refresh()
                _Blks = ListBlocks()
                dgvLdr.Refresh()
                RaiseEvent Modificado(NumTab)
            End If
        End If


    End Sub

    Private Sub mnBuscarEQU_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnBuscarEQU.Click
        Dim Lnk As S_CllLnk = dgvLdr(_MoSt.Col, _MoSt.Row).Tag
        Dim nr As TreeNode() = trvLdr.Nodes.Find(Lnk.Valor, True)
        Dim SNt As S_NodeTag
        Dim nr0 As Object

        If nr.Length = 0 Then Exit Sub

        nr0 = nr(0).Tag : SNt = nr0                     ' Obtenemos los datos del tag

        ' Only a single argument is searched. A numeric argument is a constant, not a variable.
        ' Elements with several arguments use the dropdown instead.
        Select Case SNt.Args.Count
            Case 0
            Case 1
                If IsNumeric(SNt.Args(0)) Then Exit Sub ' Si es un numero , no hacemos nada
                RaiseEvent BucarEquGrid(SNt.Args(0).ToLower)
        End Select

    End Sub

    Private Sub mnBuscarEQUs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnBuscarEQUs.Click

    End Sub

    Private Sub mnBuscarEQUs_DropDownOpening(ByVal sender As Object, ByVal e As EventArgs) Handles mnBuscarEQUs.DropDownOpening
        Dim Lnk As S_CllLnk = dgvLdr(_MoSt.Col, _MoSt.Row).Tag
        Dim nr As TreeNode() = trvLdr.Nodes.Find(Lnk.Valor, True)
        Dim SNt As S_NodeTag
        Dim nr0 As Object
        Dim tsi As ToolStripItem

        If nr.Length = 0 Then Exit Sub

        nr0 = nr(0).Tag : SNt = nr0                     ' Obtenemos los datos del tag

        ' With one argument the search is raised as soon as the dropdown opens. With several, each
        ' non-numeric argument becomes its own item.
        Select Case SNt.Args.Count
            Case 0
            Case 1
                If IsNumeric(SNt.Args(0)) Then Exit Sub ' Si es un numero , no hacemos nada
                RaiseEvent BucarEquGrid(SNt.Args(0).ToLower)
            Case Else
                For i = 0 To SNt.Args.Count - 1
                    If IsNumeric(SNt.Args(i)) Then Continue For
                    ' Each item's text is the argument itself, which the click handler sends on.
                    mnBuscarEQUs.DropDownItems.Add(SNt.Args(i))
                    tsi = mnBuscarEQUs.DropDownItems(mnBuscarEQUs.DropDownItems.Count - 1)
                    AddHandler tsi.Click, AddressOf mnBuscarEQUs_DDI_Click
                Next
        End Select

    End Sub

    Private Sub mnBuscarEQUs_DDI_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Lowercased, as in the other search calls, so all names reach the grid in the same case.
        RaiseEvent BucarEquGrid(sender.text.ToLower)
    End Sub

    Private Sub mnBuscarEQUs_remove()
        Dim tsi As ToolStripItem
        Dim mn As ToolStripMenuItem = mnBuscarEQUs

        With mn
            If Not .HasDropDownItems Then Exit Sub
            For i = 0 To .DropDownItems.Count - 1
                tsi = .DropDownItems(i)
                ' Handlers are detached first, while the items still exist, so no removed item
                ' keeps a reference to this control.
                RemoveHandler tsi.Click, AddressOf mnBuscarEQUs_DDI_Click
            Next
            ' Removal runs backwards so the remaining indexes stay valid.
            For i = .DropDownItems.Count - 1 To 0 Step -1
                .DropDownItems.RemoveAt(i)
            Next
        End With
    End Sub

End Class
