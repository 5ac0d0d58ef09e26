' Converts ladder diagrams to and from text in two layouts. An instance built on a TreeView writes
' "<type:ldr>" text with one tab-separated line per node in preorder, and each node line names its
' parent in braces. An instance built on a list of s_LdrNet writes "<type:ldr2>" text: a {#NET:}
' header, NAME, DESC, WITH and HEIG lines, then one line per grid row of
' "DrawAs{x;y;args;:ArgToDraw:Text:…}" cells. _Pk is the buffer that the packing methods fill, and
' _MaxNName is the counter that numbers node names and parsed cells. BlockShrink trims empty
' trailing rows and columns from a net.
Imports ClassLadder.LadderControl
Imports System.Windows.Forms

Public Class PackLadder
    ''' <summary>
    ''' Output buffer. Empaquetado and EmpaquetaRama reset it with a header, and ScanTrv then
    ''' appends to it recursively.
    ''' </summary>
    Private _Pk As String
    ''' <summary>
    ''' Counter shared by numbering routines: highest numeric node name in tree mode, count of
    ''' parsed cells in list mode.
    ''' </summary>
    Private _MaxNName As Integer
    Private LDR As List(Of LadderControl.s_LdrNet)
    Property Compiler As CompilaCPx.Compila
    ''' <summary>
    ''' Maps a DrawAs code to an instruction name, which Compiler.Desc.Inst then resolves. Both must
    ''' be set before an ldr2 Desempaquetado, because every cell looks its code up here.
    ''' </summary>
    Property Dic_DrawAs As Dictionary(Of Integer, String)

    ''' <summary>
    ''' The caller's list object is kept, so Desempaquetado clears and refills that same list, and
    ''' Empaquetado reads from it.
    ''' </summary>
    Sub New(ByRef LdrColl As List(Of LadderControl.s_LdrNet))
        LDR = LdrColl
        _Pk = ""
        _MaxNName = 0
    End Sub

    ''' <summary>
    ''' The older editor (Ladder) keeps its diagram in a TreeView: Empaquetado and Desempaquetado
    ''' then write and read "<type:ldr>" text, one branch per root node (EmpaquetaRama's lines).
    ''' </summary>
    Private _Trv As TreeView

    ''' <summary>
    ''' In tree mode _MaxNName starts at 0 until Desempaquetado or the MaxNName property raises it.
    ''' </summary>
    Sub New(Trv As TreeView)
        _Trv = Trv
        _Pk = ""
    End Sub

    ''' <summary>
    ''' Only empties the text buffer; the tree or list passed in is left as it was.
    ''' </summary>
    Sub Dispose()
        _Pk = ""
        MyBase.Finalize()
    End Sub

    Sub Desempaquetado(LdrFile As String)
        If _Trv IsNot Nothing Then
            Dim Rama As String = ""
            ' Lines starting "{}" open a new branch, so the branch collected so far is flushed
            ' before the "{}" line is appended. Header lines starting "<" are dropped.
            For Each Ln As String In Split(LdrFile, vbNewLine)
                If Ln.StartsWith("{}") And Rama <> "" Then _Trv.Nodes.Add(DesempaquetaRama(Rama)) : Rama = ""
                If Not Ln.StartsWith("<") Then Rama &= Ln & vbNewLine
            Next
            If Rama.Trim <> "" Then _Trv.Nodes.Add(DesempaquetaRama(Rama))
            ' RecMaxName only raises _MaxNName, so the counter ends as the larger of its old value
            ' and the highest numeric node name.
            For Each Nd As TreeNode In _Trv.Nodes
                RecMaxName(Nd)
            Next
            Exit Sub
        End If
        ' The header check has no effect; parsing continues whatever the first line says.
        If Not LdrFile.StartsWith("<type:ldr2>") Then
            'error de formato
        End If

        Dim i, j, k As Integer
        Dim s As String
        Dim _x, _y As Integer
        Dim _s As String
        Dim _spl2 As Integer
        Dim _spl1() As String

        Dim Campos() As String = Split(LdrFile, vbNewLine)
        Dim CamposRel() As String

        Dim _LdrNet As New LadderControl.s_LdrNet
        Dim Objeto As New LadderControl.s_LdrObj
        Dim NextNodo As Integer = 0
        Dim bFlagEsFirst As Boolean = False

        LDR.Clear()

        ' Stopping at Length-2 skips the final element, which is the empty string after the
        ' trailing vbNewLine that Empaquetado writes.
        For i = 0 To Campos.Length - 2 'vuelta
            If Campos(i).StartsWith("<type:ldr") Then Continue For
            If Campos(i).StartsWith("{#NET:") Then 'Inicio De red
                ' A net is stored only when the next {#NET: line starts it over; the last net is
                ' added after the loop.
                If bFlagEsFirst Then LDR.Add(_LdrNet)
                _LdrNet = New LadderControl.s_LdrNet

                ' The grid is always X_Bound×Y_Bound whatever WITH/HEIG say. Every cell is reset
                ' here so that cells the text never mentions read as empty.
                ReDim _LdrNet.Item(_LdrNet.X_Bound, _LdrNet.Y_Bound)
                For j = 0 To _LdrNet.Y_Bound
                    For k = 0 To _LdrNet.X_Bound
                        _LdrNet.Item(k, j).DrawAs = E_DrawAs._Ninguno
                        _LdrNet.Item(k, j).Args = New List(Of String)
                        _LdrNet.Item(k, j).Tipo = e_LdrObjTyp.NADA
                    Next
                Next

                bFlagEsFirst = True

            ElseIf Campos(i).StartsWith("{NAME:") Then 'Nombre
                s = Campos(i).Replace("{NAME:", "")
                s = s.Replace("}", "")
                _LdrNet.Nombre = s.Trim

            ElseIf Campos(i).StartsWith("{DESC:") Then 'Desc
                s = Campos(i).Replace("{DESC:", "")
                s = s.Replace("}", "")
                _LdrNet.Desc = s.Trim

            ElseIf Campos(i).StartsWith("{WITH:") Then 'Ancho
                s = Campos(i).Replace("{WITH:", "")
                s = s.Replace("}", "")
                ' CInt throws if the width text is not numeric; the same holds for HEIG below.
                _LdrNet.Ancho = CInt(s.Trim)

            ElseIf Campos(i).StartsWith("{HEIG:") Then 'Alto
                s = Campos(i).Replace("{HEIG:", "")
                s = s.Replace("}", "")
                _LdrNet.Alto = CInt(s.Trim)

            ElseIf Campos(i) = "" Then
                Continue For
            Else
                'Campos ...

                CamposRel = Split(Campos(i), "}")

                ' Every cell ends in "}", so the last split piece (a tab or nothing) is skipped.
                ' Val ignores the leading tab on later pieces.
                For j = 0 To CamposRel.Length - 2 'vuelta
                    Objeto = New LadderControl.s_LdrObj
                    Objeto.Args = New List(Of String)

                    _spl1 = Split(CamposRel(j), "{")
                    Objeto.DrawAs = CInt(Val(_spl1(0)))
                    ' Codes missing from Dic_DrawAs leave PrevArg and Tipo at their defaults.
                    If Dic_DrawAs.TryGetValue(Objeto.DrawAs, s) Then
                        Dim col = Compiler.Desc.Inst(s)
                        Objeto.PrevArg = col.PreLoadInst
                        Objeto.Tipo = col.FLAGS
                    End If

                    ' "2;0;X1;:1:Contact:: : : " splits into "2", "0", "X1", ":1:Contact:: : : ",
                    ' giving x=2, y=0 and one argument, while the last piece holds the trailer.
                    _spl1 = Split(_spl1(1), ";")

                    _x = CInt(_spl1(0))
                    _y = CInt(_spl1(1))

                    _s = _spl1(_spl1.Length - 1)
                    _spl2 = _s.IndexOf(":")

                    ' Text without a ":" trailer (EmpaquetaBlk's layout) keeps its last piece as
                    ' an argument and gets a default trailer giving ArgToDraw -1.
                    If _spl2 < 0 Then
                        _spl2 = _spl1.Length - 1
                        _s = _s & ":-1: : : : "
                    Else
                        _spl2 = _spl1.Length - 2
                    End If
                    For k = 2 To _spl2
                        ' Only positions 2 to 8 are taken, so at most seven arguments are kept.
                        If k > 8 Then Continue For
                        Objeto.Args.Add(_spl1(k))
                    Next

                    'Asignación de propiedades

                    If (_x And &H1) = 0 Then Objeto.Tipo = LadderControl.e_LdrObjTyp.NoUse

                    ' Cells in even columns (x = 0, 2, 4…) were just forced to NoUse, overriding
                    ' FLAGS. Splitting ":1:Contact:: : : " by ":" gives "", "1", "Contact"…, so
                    ' index 1 is ArgToDraw and index 2 is Text.
                    _spl1 = Split(_s, ":")

                    Objeto.ArgToDraw = CShort(_spl1(1))
                    Objeto.Text = _spl1(2)
                    ' Cells are numbered from 0 across all nets in file order; the final count
                    ' becomes _MaxNName.
                    Objeto.ItmCnt = NextNodo

                    Select Case Objeto.DrawAs
                        Case LadderControl.E_DrawAs._ADD, LadderControl.E_DrawAs._DIV, LadderControl.E_DrawAs._MOD, LadderControl.E_DrawAs._MUL, LadderControl.E_DrawAs._SUB
                            ' Empaquetado writes these three arguments as a2;a0;a1. Moving the
                            ' first to the end restores a0, a1, a2.
                            If Objeto.ArgToDraw = 3 Then
                                'esta variación como bloque dibujado, es invertida
                                s = Objeto.Args(0)
                                Objeto.Args(0) = Objeto.Args(1)
                                Objeto.Args(1) = Objeto.Args(2)
                                Objeto.Args(2) = s
                            End If
                        Case Else

                    End Select

                    ' Pads with "???" so that the cell has at least ArgToDraw arguments; for
                    ' example, 1 argument with ArgToDraw 3 gains two.
                    If Objeto.Args.Count < Objeto.ArgToDraw Then
                        For k = Objeto.Args.Count To Objeto.ArgToDraw - 1
                            Objeto.Args.Add("???")
                        Next
                    End If

                    _LdrNet.Item(_x, _y) = Objeto
                    NextNodo += 1

                Next
            End If
        Next

        Debug.Print(LDR.Count)

        If bFlagEsFirst Then LDR.Add(_LdrNet)
        _MaxNName = NextNodo
    End Sub
    ''' <summary>
    ''' In tree mode each root and its descendants are written by ScanTrv into _Pk.
    ''' </summary>
    Function Empaquetado() As String
        If _Trv IsNot Nothing Then
            _Pk = "<type:ldr>" & vbNewLine
            For Each Nd As TreeNode In _Trv.Nodes
                ScanTrv(Nd)
            Next
            Return _Pk
        End If
        _Pk = "<type:ldr2>" & vbNewLine
        Dim i As Integer
        Dim s As String
        Dim j, k, l As Integer
        Dim N As s_LdrNet
        For i = 0 To LDR.Count - 1
            N = LDR.Item(i)
            ' The reader checks only the "{#NET:" prefix, so this index is not read back; order in
            ' the file decides list order.
            _Pk &= "{#NET:" & i.ToString & "}" & vbNewLine
            _Pk &= "{NAME:" & N.Nombre & "}" & vbNewLine
            _Pk &= "{DESC:" & N.Desc & "}" & vbNewLine
            _Pk &= "{WITH:" & N.Ancho & "}" & vbNewLine
            _Pk &= "{HEIG:" & N.Alto & "}" & vbNewLine

            ' Only the first Alto rows and Ancho columns are written, so cells outside that area
            ' are not saved.
            For j = 0 To N.Alto - 1
                s = ""
                For k = 0 To N.Ancho - 1
                    s &= N.Item(k, j).DrawAs & "{"
                    s &= k.ToString & ";"
                    s &= j.ToString & ";"

                    ' A cell with no argument list is written as "DrawAs{k;j;}" with no tab and no
                    ' trailer.
                    If N.Item(k, j).Args Is Nothing Then
                        s &= "}"
                    Else
                        Select Case N.Item(k, j).DrawAs
                            Case LadderControl.E_DrawAs._ADD, LadderControl.E_DrawAs._DIV, LadderControl.E_DrawAs._MOD, LadderControl.E_DrawAs._MUL, LadderControl.E_DrawAs._SUB
                                ' Stored order a2;a0;a1, which Desempaquetado rotates back.
                                If N.Item(k, j).ArgToDraw = 3 Then
                                    'esta variación como bloque dibujado, es invertida
                                    s &= N.Item(k, j).Args(2) & ";"
                                    s &= N.Item(k, j).Args(0) & ";"
                                    s &= N.Item(k, j).Args(1) & ";"
                                Else
                                    For l = 0 To N.Item(k, j).Args.Count - 1
                                        s &= N.Item(k, j).Args(l) & ";"
                                    Next
                                End If
                            Case Else
                                For l = 0 To N.Item(k, j).Args.Count - 1
                                    s &= N.Item(k, j).Args(l) & ";"
                                Next
                        End Select

                        ' Trailer ":ArgToDraw:Text:: : : ", which Desempaquetado reads at split
                        ' indices 1 and 2.
                        s &= ":"
                        s &= N.Item(k, j).ArgToDraw.ToString & ":"
                        s &= N.Item(k, j).Text & ":"
                        s &= ": "
                        s &= ": "
                        s &= ": "
                        s &= "}" & vbTab
                    End If
                Next
                _Pk &= s & vbNewLine
            Next
        Next
        Return _Pk
    End Function
    ''' <summary>
    ''' Packs one net without trailers or argument rotation into a local buffer, leaving _Pk
    ''' untouched; an index out of range gives "".
    ''' </summary>
    Function EmpaquetaBlk(nBlk As Integer) As String
        If nBlk < 0 Or nBlk >= LDR.Count Then Return ""
        Dim i As Integer
        Dim s As String
        Dim j, k, l As Integer
        Dim N As s_LdrNet

        Dim _pks As String

        _pks = "<type:ldr2>" & vbNewLine

        i = nBlk

        N = LDR.Item(i)
        _pks &= "{#NET:" & i.ToString & "}" & vbNewLine
        _pks &= "{NAME:" & N.Nombre & "}" & vbNewLine
        _pks &= "{DESC:" & N.Desc & "}" & vbNewLine
        _pks &= "{WITH:" & N.Ancho & "}" & vbNewLine
        _pks &= "{HEIG:" & N.Alto & "}" & vbNewLine

        For j = 0 To N.Alto - 1
            s = ""
            For k = 0 To N.Ancho - 1
                s &= N.Item(k, j).DrawAs & "{"
                s &= k.ToString & ";"
                s &= j.ToString & ";"

                If N.Item(k, j).Args Is Nothing Then
                    s &= "}"
                Else
                    For l = 0 To N.Item(k, j).Args.Count - 1
                        s &= N.Item(k, j).Args(l) & ";"
                    Next
                    s &= "}" & vbTab
                End If
            Next
            _pks &= s & vbNewLine
        Next

        Return _pks
    End Function
    ''' <summary>
    ''' Reads text in EmpaquetaBlk's layout and returns only the first net found.
    ''' </summary>
    Function DesempaquetaBlk(LdrFile As String) As LadderControl.s_LdrNet
        If Not LdrFile.StartsWith("<type:ldr2>") Then
            Return Nothing
            'error de formato
        End If

        Dim i, j, k As Integer
        Dim s As String
        Dim _x, _y As Integer
        Dim _spl1() As String

        Dim Campos() As String = Split(LdrFile, vbNewLine)
        Dim CamposRel() As String

        Dim _LdrNet As LadderControl.s_LdrNet
        Dim Objeto As New LadderControl.s_LdrObj
        ' Cell numbering continues from _MaxNName.
        Dim NextNodo As Integer = _MaxNName
        Dim bFlagEsFirst As Boolean = False

        For i = 0 To Campos.Length - 2 'vuelta
            If Campos(i).StartsWith("<type:ldr") Then Continue For
            If Campos(i).StartsWith("{#NET:") Then 'Inicio De red
                ' A second {#NET: line ends parsing with the first net.
                If bFlagEsFirst Then Return _LdrNet
                _LdrNet = New LadderControl.s_LdrNet

                ReDim _LdrNet.Item(_LdrNet.X_Bound, _LdrNet.Y_Bound)
                For j = 0 To _LdrNet.Y_Bound
                    For k = 0 To _LdrNet.X_Bound
                        _LdrNet.Item(k, j).DrawAs = E_DrawAs._Ninguno
                        _LdrNet.Item(k, j).Args = New List(Of String)
                        _LdrNet.Item(k, j).Tipo = e_LdrObjTyp.NADA
                    Next
                Next

                bFlagEsFirst = True

            ElseIf Campos(i).StartsWith("{NAME:") Then 'Nombre
                s = Campos(i).Replace("{NAME:", "")
                s = s.Replace("}", "")
                _LdrNet.Nombre = s.Trim

            ElseIf Campos(i).StartsWith("{DESC:") Then 'Desc
                s = Campos(i).Replace("{DESC:", "")
                s = s.Replace("}", "")
                _LdrNet.Desc = s.Trim

            ElseIf Campos(i).StartsWith("{WITH:") Then 'Ancho
                s = Campos(i).Replace("{WITH:", "")
                s = s.Replace("}", "")
                _LdrNet.Ancho = CInt(s.Trim)

            ElseIf Campos(i).StartsWith("{HEIG:") Then 'Alto
                s = Campos(i).Replace("{HEIG:", "")
                s = s.Replace("}", "")
                _LdrNet.Alto = CInt(s.Trim)

            ElseIf Campos(i) = "" Then
                Continue For
            Else
                'Campos ...

                CamposRel = Split(Campos(i), "}")

                For j = 0 To CamposRel.Length - 2 'vuelta
                    Objeto = New LadderControl.s_LdrObj
                    Objeto.Args = New List(Of String)

                    _spl1 = Split(CamposRel(j), "{")
                    Objeto.DrawAs = CInt(Val(_spl1(0)))

                    _spl1 = Split(_spl1(1), ";")

                    _x = CInt(_spl1(0))
                    _y = CInt(_spl1(1))

                    Objeto.ArgToDraw = 0
                    ' Skips the empty last piece after the trailing ";": "X1;;X3;" yields three
                    ' arguments and an ArgToDraw of 2.
                    For k = 2 To _spl1.Length - 2
                        Objeto.Args.Add(_spl1(k))
                        If _spl1(k) <> "" Then Objeto.ArgToDraw += 1S
                    Next
                    ' PrevArg is never assigned in this method, so the subtraction uses the value
                    ' a new s_LdrObj starts with.
                    Objeto.ArgToDraw -= CType(Objeto.PrevArg, Short)

                    Objeto.ItmCnt = NextNodo

                    _LdrNet.Item(_x, _y) = Objeto
                    NextNodo += 1

                Next
            End If
        Next
        ' Without any {#NET: line the function falls through and returns Nothing.
        If bFlagEsFirst Then Return _LdrNet
        _MaxNName = NextNodo
    End Function

    ''' <summary>
    ''' Writes Nd as a "{}" root line with zero style, flag and argument count, then its
    ''' descendants. This overwrites _Pk.
    ''' </summary>
    Function EmpaquetaRama(Nd As TreeNode) As String
        Dim i As Integer
        Dim Nx = Nd.Parent
        _Pk = "<type:ldr>" & vbNewLine
        _Pk &= "{}" & vbTab & Nd.Name & vbTab & Nd.Text & vbTab & Nd.Tag & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbNewLine
        For i = 0 To Nd.Nodes.Count - 1
            ScanTrv(Nd.Nodes.Item(i))
        Next
        Return _Pk
    End Function

    ''' <summary>
    ''' The parameter LDR hides the field of the same name inside this function.
    ''' </summary>
    Function DesempaquetaRama(LDR As String, Optional UpdateLabelForJump As Boolean = False) As TreeNode
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim v() As String = Split(LDR, vbNewLine)
        Dim vv() As String
        Dim NodoAct As TreeNode
        Dim NodoBase As New TreeNode
        Dim Tag As Ladder.S_NodeTag
        Dim Nodos() As TreeNode
        Dim s As String

        For i = 0 To v.Length - 1
            If v(i) = "" Then Continue For
            If v(i).StartsWith("<") Then Continue For
            ' Nine extra tabs guarantee the fields up to index 9 exist on short lines.
            v(i) &= vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab

            vv = Split(v(i), vbTab)

            If vv(0) = "{}" Then
                NodoBase.Name = vv(1)
                ' Suffixes the root text with the current time as "_yyyyMMddHHmmss".
                If UpdateLabelForJump Then vv(2) &= "_" & Now.ToString("yyyyMMddHHmmss")
                NodoBase.Text = vv(2)
                NodoBase.Tag = vv(3)
                j = NodoBase.Nodes.Count
                NodoAct = NodoBase
            Else
                ' Nodes arrive in preorder, so a child usually follows its parent, which is
                ' NodoAct. Any other parent is searched by name in the whole branch.
                If "{" & NodoAct.Name & "}" <> vv(0) Then
                    s = vv(0).Replace("{", "")
                    s = s.Replace("}", "")
                    Nodos = NodoBase.Nodes.Find(s, True)
                    ' Children of the root name the root itself, which Find does not search.
                    If Nodos.Length = 0 AndAlso s = NodoBase.Name Then Nodos = New TreeNode() {NodoBase}
                    If Nodos.Length = 0 Then Throw New ApplicationException("Nodo no hallado")
                    NodoAct = Nodos(0)
                End If

                ' Each node gets its own Args list, so the reused Tag value shares no list between
                ' nodes.
                NodoAct.Nodes.Add(vv(1)).Text = vv(2)
                j = NodoAct.Nodes.Count - 1
                NodoAct.Nodes.Item(j).Name = vv(1)
                Tag.Args = New List(Of String)
                Tag.DrawStyle = CInt(vv(3))
                If vv(4) = "" Then
                    Tag.NoVar = False
                Else
                    ' ScanTrv writes CInt(True) as "-1", which CBool reads back as True.
                    Tag.NoVar = CBool(vv(4))
                End If
                ' Field 5 holds the argument count, and the arguments follow from field 6.
                For k = 0 To CDbl(vv(5)) - 1
                    If k >= vv.Length Then Continue For
                    Tag.Args.Add(vv(k + 6))
                Next
                NodoAct.Nodes.Item(j).Tag = Tag
                ' The new node becomes the current parent for the next line.
                NodoAct = NodoAct.Nodes.Item(j)
            End If
        Next

        Return NodoBase

    End Function

    ''' <summary>
    ''' Renames every descendant of Nodo, but not Nodo itself, in depth-first order starting from
    ''' _MaxNName.
    ''' </summary>
    Sub RenumerarNombres(ByRef Nodo As TreeNode)
        For Each nd As TreeNode In Nodo.Nodes
            RenRec(nd)
        Next
    End Sub

    Property MaxNName As Integer
        Get
            Return _MaxNName
        End Get
        Set(value As Integer)
            _MaxNName = value
        End Set
    End Property

    '------

    Private Sub RenRec(Nd As TreeNode)
        ' The integer is stored as its text; the counter is left one past the last name used.
        Nd.Name = _MaxNName
        _MaxNName += 1
        For Each N In Nd.Nodes
            RenRec(N)
        Next
    End Sub

    ''' <summary>
    ''' Appends Nd and all its descendants in preorder, the order DesempaquetaRama needs to find
    ''' parents.
    ''' </summary>
    Private Sub ScanTrv(Nd As TreeNode)
        Dim i As Integer
        Dim s As String
        Dim z As String
        Dim Tag As Ladder.S_NodeTag

        ' Root lines keep the tag as text; the default Tag gives style 0, flag 0 and 0 arguments.
        If Nd.Level = 0 Then
            s = "{}" & vbTab & Nd.Name & vbTab & Nd.Text & vbTab & Nd.Tag
            Tag.Args = New List(Of String)
        Else
            ' Non-root nodes must carry an S_NodeTag in Tag. Braces are stripped from their text.
            Tag = Nd.Tag
            z = Nd.Text.Replace("{", "")
            z = z.Replace("}", "")
            s = "{" & Nd.Parent.Name & "}" & vbTab & Nd.Name & vbTab & z
        End If

        ' NoVar is written as 0 or -1.
        z = CInt(Tag.NoVar).ToString

        s &= vbTab & CType(Tag.DrawStyle, Integer).ToString
        s &= vbTab & z
        s &= vbTab & Tag.Args.Count.ToString

        For i = 0 To Tag.Args.Count - 1
            s &= vbTab & Tag.Args(i)
        Next
        s &= vbNewLine

        _Pk &= s

        For i = 0 To Nd.Nodes.Count - 1
            ScanTrv(Nd.Nodes.Item(i))
        Next
    End Sub

    Private Sub RecMaxName(Nd As TreeNode)
        ' Names that are not numeric are ignored.
        If IsNumeric(Nd.Name) AndAlso CInt(Nd.Name) > _MaxNName Then _MaxNName = CInt(Nd.Name)
        For Each N As TreeNode In Nd.Nodes
            RecMaxName(N)
        Next
    End Sub

    Private Sub CompactarNumNombre()
        ' Restarts numbering at 1 for RecCompact.
        _MaxNName = 1
    End Sub

    Private Sub RecCompact(N As TreeNode)
        ' Roots get the name "-1"; every other node is numbered from _MaxNName upward in
        ' depth-first order.
        If N.Level = 0 Then
            N.Name = "-1"
        Else
            N.Name = _MaxNName.ToString
            _MaxNName += 1
        End If
        For Each Nx In N.Nodes
            RecCompact(Nx)
        Next
    End Sub
End Class

''' <summary>
''' Trims a net's Alto and Ancho to the last row and column holding a drawn cell; the result is read
''' back through Block.
''' </summary>
Public Class BlockShrink
    Private Blk As s_LdrNet

    ''' <summary>
    ''' Shrinks at once when a net is given; otherwise Compactar must supply one.
    ''' </summary>
    Sub New(Optional ByRef Block As s_LdrNet = Nothing)
        If Not IsNothing(Block) Then
            Blk = Block
            Shrink()
        End If
    End Sub

    Private Sub Shrink()
        Dim i, j As Integer
        ' Starts from the full array size, ignoring earlier Alto/Ancho values.
        Blk.Alto = Blk.Item.GetLength(1)
        Blk.Ancho = Blk.Item.GetLength(0)
        Dim _flg As Boolean

        ' Any DrawAs other than zero counts as drawn. Rows are dropped from the bottom until one
        ' has a drawn cell.
        For i = Blk.Alto - 1 To 0 Step -1
            _flg = True
            For j = Blk.Ancho - 1 To 0 Step -1
                If Blk.Item(j, i).DrawAs Then
                    _flg = False
                    Exit For
                End If
            Next
            If _flg Then
                Blk.Alto -= 1
            Else
                Exit For
            End If
        Next
        ' Columns are checked only within the kept rows. For example, an 8×4 grid with only cell
        ' (2,1) drawn ends with Alto 2 and Ancho 3, and an all-empty grid ends at 0×0.
        For j = Blk.Ancho - 1 To 0 Step -1
            _flg = True
            For i = Blk.Alto - 1 To 0 Step -1
                If Blk.Item(j, i).DrawAs Then
                    _flg = False
                    Exit For
                End If
            Next
            If _flg Then
                Blk.Ancho -= 1
            Else
                Exit For
            End If
        Next
    End Sub

    ReadOnly Property Block As s_LdrNet
        Get
            Return Blk
        End Get
    End Property
    ''' <summary>
    ''' Replaces the held net and trims it.
    ''' </summary>
    Sub Compactar(ByRef Block As s_LdrNet)
        If Not IsNothing(Block) Then
            Blk = Block
            Shrink()
        End If
    End Sub
    ''' <summary>
    ''' Trims the net given earlier again.
    ''' </summary>
    Sub Compactar()
        If Not IsNothing(Blk) Then
            Shrink()
        End If
    End Sub
    Sub Dispose()
        MyBase.Finalize()
    End Sub
End Class
