Imports System.Windows.Forms

''' <summary>
''' Converts each sector, a top-level node, of a ladder TreeView into instruction-list text. The
''' contacts of a sector hang beneath its first level-1 node, and every level-1 node is also emitted
''' as an output. Problems are reported through the events, and code is still generated after an
''' error.
''' </summary>
Public Class Ldr2i

#Region " Propiedades y eventos públicos"

  ''' <summary>
  ''' Se producen un evento de Aviso cuando hay una discrepancia de codificacion 
  ''' </summary>
  ''' <param name="Msg">Mensaje de advertencia</param>
  ''' <param name="NodePath">Nodo al que hace referencia el mensaje de Error</param>
  Public Event CodingWarning(ByVal Msg As String, ByVal NodePath As String)

  ''' <summary>
  ''' Se producen un evento de Error cuando algo va irreparablemente mal
  ''' </summary>
  ''' <param name="Msg">Mensaje de error</param>
  ''' <param name="NodePath">Nodo al que hace referencia el mensaje de Error</param>
  Public Event CodingError(ByVal Msg As String, ByVal NodePath As String)


  ''' <summary>
  ''' Holds one entry per sector, in tree order, each ending with a blank line. Entries build up
  ''' over repeated calls to ProcTreeViewCode because the list is never cleared.
  ''' </summary>
  Private _Codes As New List(Of String)
  Public ReadOnly Property Codes As List(Of String)
    Get
      Return _Codes
    End Get
  End Property

  Private _Ecuac As New List(Of String)
  ''' <summary>
  ''' Ecuaciones que han generado el codigo
  ''' </summary>
  Public ReadOnly Property Ecuaciones As List(Of String)
    Get
      Return _Ecuac
    End Get
  End Property

  Private _EndNode As New List(Of TreeNode)
  Private _YNodes As New List(Of TreeNode)
  Private _Etiquetas As New List(Of String)

  ''' <summary>
  ''' Must be set before conversion whenever a DIV, MUL or SUB node has children, because
  ''' DigitalExists looks argument names up in it.
  ''' </summary>
  Private _EQU As ClassEQU.ClassEQU
  Public Property EQU As ClassEQU.ClassEQU
    Get
      Return _EQU
    End Get
    Set(value As ClassEQU.ClassEQU)
      _EQU = value
    End Set
  End Property

#End Region

#Region " Funciones y propiedades privadas "


  Private _Code As String
  Private _Pasarlabel As Boolean
  Private _LabeLPasado As String
  Private _InstNeutra As Boolean
  Private Enum e_PaSt As Integer
    Open
    Close
  End Enum

#End Region

#Region "  Puntos de entrada "

  ''' <summary>
  ''' Inicia el proceso de conversión de un TreeView generado por Ldr2Tv a una lista de instrucciones 
  ''' </summary>
  ''' <param name="Trv">Treeview configurado como plantilla</param>
  Public Sub ProcTreeViewCode(ByVal Trv As TreeView)

    ' Detecta y configura los Goto's
    With Trv
      ' Every node in Trv.Nodes is a sector, and their texts serve as jump labels.
      For n As Integer = 0 To .Nodes.Count - 1
        If .Nodes(n).Level = 0 Then _Etiquetas.Add(.Nodes(n).Text)
      Next
      For n As Integer = 0 To .Nodes.Count - 1
        _Code = ""
        _EndNode.Clear()
        DetectEndNodes(.Nodes(n))
        ' The order matters. Block2Code needs the end nodes, and OptimiseCode runs before
        ' Sals2Code so only the contact logic is merged. Sals2Code may also take the label that
        ' Block2Code deferred.
        Block2Code()
        OptimiseCode()
        Sals2Code(.Nodes(n))
        _Codes.Add(_Code)
        _Ecuac.Add(_Code)
      Next
    End With

  End Sub


#End Region


#Region " Funciones y propiedades PRIVADAS "

  ''' <summary>
  ''' Expects at least two lines. The first, once "Salidas=" is removed, holds the outputs separated
  ''' by ";", and the second holds the equation. The result lists the expanded equation and then
  ''' each non-empty output, one per line.
  ''' </summary>
  Private Function Equation2Sourse(ByVal E As String) As String
    Dim D As New Dictionary(Of String, String)
    Dim A As String()
    Dim B As String()
    Dim LB As New List(Of String)
    Dim Sld As String()
    Dim n As Integer
    Dim i As Integer
    Dim k As Integer
    Dim x As Integer
    Dim S As String

    E = E.Replace("Salidas=", "")
    A = Split(E, vbNewLine)
    Sld = Split(A(0), ";")
    E = A(1)
    Do
      ' Each pass takes the first ")" and the nearest "(" before it, so the innermost group is
      ' replaced first. The captured text leaves out both brackets and the character just before
      ' ")", so "x(a b.)" gives "a b". Text without a space is put back inline. Otherwise it
      ' becomes "@" plus the dictionary count, so "x(a b.)" becomes "x@0".
      i = E.IndexOf(")")
      If i < 0 Then Exit Do
      For n = i To 0 Step -1
        Debug.Print(E.Substring(n, 1))
        If E.Substring(n, 1) = "(" Then
          k = n : x = D.Count
          S = E.Substring(k + 1, i - k - 2)
          If S.IndexOf(" ") < 0 Then
            E = E.Substring(0, k) & S & E.Substring(i + 1)
          Else
            D.Add("@" & x.ToString, S)
            E = E.Substring(0, k) & "@" & x.ToString & E.Substring(i + 1)
          End If
          Exit For
        End If
      Next
    Loop
    Debug.Print(D.Count)
    A = Split(E, "¡")
    For n = 0 To A.Length - 1
      If A(n) = "" Then Continue For
      ' A placeholder is expanded only after position 0, so a piece that starts with "@" is left
      ' as it is.
      If A(n).IndexOf("@") > 0 Then
        A(n) = UnpackSm(A(n), D)
      End If
    Next
    For n = 0 To A.Length - 1
      B = Split(A(n), vbNewLine)
      For x = 0 To B.Length - 1
        LB.Add(B(x))
      Next
    Next
    For n = 0 To Sld.Length - 1
      If Sld(n) = "" Then Continue For
      LB.Add(Sld(n))
    Next
    S = ""
    For n = 0 To LB.Count - 1
      S &= LB(n) & vbNewLine
    Next
    Return S
  End Function

  Private Function UnpackSm(ByVal Pk As String, ByRef Dc As Dictionary(Of String, String)) As String
    Dim A As String() = Split(Pk, " ")
    Dim S As String
    Dim Fin As String
    Dim Sld As String()
    Select Case A(0)
      Case "OR" : Fin = vbNewLine & "ORP"
      Case "AND" : Fin = vbNewLine & "ANDP"
      Case Else : Fin = ""
    End Select
    A(1) = Dc(A(1))
    A = Split(A(1), "¡")
    S = "LD "
    For x As Integer = 0 To A.Length - 1
      If A(x).IndexOf("@") > 0 Then
        ' Hay otro sumando -> llamada recursiva 
        Sld = Split(A(x), " ")
        A(x) = UnpackSm(A(x), Dc)
      End If
      S &= A(x) & vbNewLine
    Next
    S &= Fin

    Return S
  End Function

  ''' <summary>
  ''' Collects leaves depth-first in index order. Block2Code depends on this order to meet the
  ''' branches of an OR parent one after another and to find the first contact of the rung at k = 0.
  ''' </summary>
  Private Sub DetectEndNodes(ByVal Nd As TreeNode)
    ' Para détectar los nodos Fondo de cada rama 
    Dim nn As Integer
    If Nd.Level = 0 Then
      ' Estamos abordando un nodo de Sector 
      For n As Integer = 0 To Nd.Nodes.Count - 1
        DetectEndNodes(Nd.Nodes(n))
      Next
    Else
      ' No es nodo de sector 
      nn = Nd.GetNodeCount(False)
      If Nd.Level = 1 Then
        ' Only the first level-1 node is walked, because its siblings are outputs written by
        ' Sals2Code.
        If Nd.Index > 0 Then
          ' No es el primero de la columna 
          ' Sólo el primero evalua la posibilidad 
          ' de que la columna sea el final de la rama
          Exit Sub
        End If
      End If
      If nn = 0 Then
        ' Es nodo final 
        _EndNode.Add(Nd)
      End If
      For n As Integer = 0 To nn - 1
        DetectEndNodes(Nd.Nodes(n))
      Next
    End If
  End Sub

  ''' <summary>
  ''' Writes one line per output node: the instruction name without a leading "_", then its
  ''' arguments. Args must hold at least one item. The closing blank line separates sectors.
  ''' </summary>
  Private Sub Sals2Code(ByVal Nd As TreeNode)
    ' Extrae secuencialmente los nodos que actuan como BLOQUES 
    Dim A As Ladder.S_NodeTag
    Dim Nnd As Ladder.S_NodeTag

    For Each n As Object In Nd.Nodes
      Nnd = n.tag
      Dim S As String = Nnd.DrawStyle.ToString
      If S.StartsWith("_") Then S = S.Substring(1)
      If Nnd.NoVar Then Continue For
      ' A label deferred by a leading "nul" contact goes on the first output line written.
      If _Pasarlabel Then
        _Pasarlabel = False
        _Code &= _LabeLPasado & " "
      End If
      _Code &= S & " " & Nnd.Args(0)
      For k As Integer = 1 To Nnd.Args.Count - 1
        _Code &= ", " & Nnd.Args(k)
      Next
      _Code &= vbNewLine

    Next
    _Code &= vbNewLine
  End Sub


  ''' <summary>
  ''' Para extraer el codigo de un bloque
  ''' </summary>
  ''' <remarks></remarks>
  Private Sub Block2Code()
    Dim Nd As TreeNode
    Dim Fragmento As String
    Dim Nnd As Ladder.S_NodeTag
    Dim S As String
    Dim B As String
    Dim sn As Integer = 1
    Dim nn As Integer
    Dim ck As Boolean
    _YNodes.Clear()

    _Pasarlabel = False
    _InstNeutra = False

    ' Each leaf starts a chain of instructions that is read from the leaf up toward the output
    ' column.
    For k As Integer = 0 To _EndNode.Count - 1
      ' Recoge la secuencia de un Bloque, de abajo arriba 
      Nd = _EndNode(k)
      UpdateTag(Nd)
      Nnd = Nd.Tag
      S = "" : B = "" : sn = 1

      If Nnd.NoVar Then
        ' A leading "nul" produces no instruction, so the sector label waits for the first output
        ' line.
        If Nd.Text = "nul" And k = 0 Then
          _Pasarlabel = True
          ' Takes the sector name from FullPath, which depends on the default "\" path separator.
          ' With any other separator IndexOf returns -1 and Substring throws.
          _LabeLPasado = Nd.FullPath.Substring(0, Nd.FullPath.IndexOf("\"))
        ElseIf Nd.Nodes.Count = 0 And Nd.Index = 0 And k = 0 Then
          S &= Nd.FullPath.Substring(0, Nd.FullPath.IndexOf("\")) & " "
        End If
        If Nnd.DrawStyle = Ladder.E_DrawAs._NOT Then
          Fragmento = Nnd.DrawStyle.ToString
          If Fragmento.StartsWith("_") Then Fragmento = Fragmento.Substring(1)
          B &= Fragmento & vbNewLine
        End If
      Else
        If Nd.Nodes.Count = 0 And Nd.Index = 0 And k = 0 Then
          S &= Nd.FullPath.Substring(0, Nd.FullPath.IndexOf("\")) & " "
        End If
        Select Case Nnd.DrawStyle
          Case Ladder.E_DrawAs.LD : B &= Ladder.E_DrawAs.LD.ToString
          Case Ladder.E_DrawAs.LDN : B &= Ladder.E_DrawAs.LDN.ToString
          Case Ladder.E_DrawAs._ABS, Ladder.E_DrawAs._MOVE, Ladder.E_DrawAs._PID, Ladder.E_DrawAs._DRUM, Ladder.E_DrawAs._SHRG
            Fragmento = Nnd.DrawStyle.ToString : Fragmento = Fragmento.Substring(1) : B &= Fragmento
            RaiseEvent CodingWarning("'" & Nnd.DrawStyle.ToString & "' no es apropiada aquí", Nd.Name)
          Case Ladder.E_DrawAs._NEG, Ladder.E_DrawAs._IL, Ladder.E_DrawAs._JMP, Ladder.E_DrawAs._JMPC, Ladder.E_DrawAs._JMPCN, Ladder.E_DrawAs._LABEL
            Fragmento = Nnd.DrawStyle.ToString : Fragmento = Fragmento.Substring(1) : B &= Fragmento
            RaiseEvent CodingWarning("'" & Nnd.DrawStyle.ToString & "' no es apropiada aquí", Nd.Name)
          Case Ladder.E_DrawAs.TP, Ladder.E_DrawAs.TON, Ladder.E_DrawAs.TOF
            Fragmento = Nnd.DrawStyle.ToString
            If Fragmento.StartsWith("_") Then Fragmento = Fragmento.Substring(1)
            B &= Fragmento
            RaiseEvent CodingWarning("'" & Nnd.DrawStyle.ToString & "' no es apropiada aquí", Nd.Name)
          Case Ladder.E_DrawAs.CTD, Ladder.E_DrawAs.CTU, Ladder.E_DrawAs._TP_C
            ' Se asocia siempre a un bloque de preset 
            ' El 3er argumento debe ser la variable de Preset 
            Fragmento = Nnd.DrawStyle.ToString
            If Fragmento.StartsWith("_") Then Fragmento = Fragmento.Substring(1)
            ' The preset is loaded on its own line first. With sn = 2 the argument loop stops
            ' before the last argument, so three arguments a, b, c give "LD c" and then "CTU a,
            ' b".
            sn = 2
            B &= "LD " & Nnd.Args(2) & vbNewLine ' Esta instrucción se coloca arriba
            B &= Fragmento
          Case Ladder.E_DrawAs._ADD, Ladder.E_DrawAs.SV, Ladder.E_DrawAs._DIV, _
               Ladder.E_DrawAs._MUL, Ladder.E_DrawAs._SUB, Ladder.E_DrawAs._SHL, Ladder.E_DrawAs._SHR
            Fragmento = Nnd.DrawStyle.ToString
            If Fragmento.StartsWith("_") Then Fragmento = Fragmento.Substring(1)
            B &= Fragmento

            ' An arithmetic instruction must be the only branch of its parent. Above level 1 only
            ' ABS or MOVE may follow it.
            If Nd.Parent.Nodes.Count > 1 Then
              RaiseEvent CodingError("'" & Nnd.DrawStyle.ToString & "' no debe combinarse de esta forma", Nd.Name)
            Else
              Dim dp As Ladder.S_NodeTag = Nd.Parent.Tag
              If dp.DrawStyle <> Ladder.E_DrawAs._ABS And dp.DrawStyle <> Ladder.E_DrawAs._MOVE And Nd.Parent.Level > 1 Then
                RaiseEvent CodingError("'" & Nnd.DrawStyle.ToString & "' no debe mezclarse con otras distintas", Nd.Name)
              End If
            End If

          Case Ladder.E_DrawAs._NOTF, Ladder.E_DrawAs._NOTR
            ' Se supone que está asociado a un R_TRIG o F_TRIG 
            ' que ya se ha catalogado 
            Fragmento = Nnd.DrawStyle.ToString
            If Fragmento.StartsWith("_") Then Fragmento = Fragmento.Substring(1)
            B &= Fragmento
            ' The next contact climbed opens with LD, LDN or LDT instead of AND, ANDN or ANDT.
            _InstNeutra = True
          Case Ladder.E_DrawAs._NOTT
            Fragmento = Nnd.DrawStyle.ToString
            If Fragmento.StartsWith("_") Then Fragmento = Fragmento.Substring(1)
            B &= Fragmento
          Case Ladder.E_DrawAs._SW
            Fragmento = Nnd.DrawStyle.ToString
            If Fragmento.StartsWith("_") Then Fragmento = Fragmento.Substring(1)
            B &= Fragmento
            _InstNeutra = True
          Case Ladder.E_DrawAs._CNST
            Fragmento = Nnd.DrawStyle.ToString
            If Fragmento.StartsWith("_") Then Fragmento = Fragmento.Substring(1)
            B &= Fragmento
            _InstNeutra = True
          Case Ladder.E_DrawAs._RAMP
            Fragmento = Nnd.DrawStyle.ToString
            If Fragmento.StartsWith("_") Then Fragmento = Fragmento.Substring(1)
            B &= Fragmento
            _InstNeutra = True
          Case Ladder.E_DrawAs._SWST
            Fragmento = Nnd.DrawStyle.ToString
            If Fragmento.StartsWith("_") Then Fragmento = Fragmento.Substring(1)
            B &= Fragmento
            _InstNeutra = True
          Case Else
            ' instrucciones normales restantes 
            Fragmento = Nnd.DrawStyle.ToString
            If Fragmento.StartsWith("_") Then Fragmento = Fragmento.Substring(1)
            B &= Fragmento
        End Select
        If Nnd.Args.Count > 0 Then B &= " " & Nnd.Args(0)
        For i As Integer = 1 To Nnd.Args.Count - sn
          B &= ", " & Nnd.Args(i)
        Next
        B &= vbNewLine
      End If
      _Code &= S & B
      nn = Nd.Parent.Nodes.Count
      ' A parent with one child is plain series, so climb at once unless the parent is the output
      ' column.
      If nn = 1 Then
        If Nd.Parent.Level = 1 Then
          Continue For
        Else
          ' No es nodo de sector ni de proceso, hay que trepar 
          ck = ClimbNodes(Nd.Parent)
        End If
      Else
        ' An OR parent is climbed only after its last branch. The first branch registers it and
        ' each later branch closes with ORP, so the instruction of the parent follows all its
        ' branches.
        If _YNodes.IndexOf(Nd.Parent) >= 0 Then
          If Nd.Index > 0 Then
            ' Como el nodo padre de Y ya está en la lista 
            ' añadimos la instruccion ORP 
            _Code &= "ORP" & vbNewLine
          End If
          If Nd.Index = Nd.Parent.Nodes.Count - 1 Then
            ' También lo podemos abandonar porque es 
            ' el último de la Y 
            ' No es nodo de sector ni de proceso, hay que trepar 
            If Nd.Parent.Level = 1 Then
              Continue For
            Else
              ck = ClimbNodes(Nd.Parent)
            End If
          End If
        Else
          ' El nodo padre no está en la lista
          ' lo incorporamos  por el metodo ClimbNodes            
          _YNodes.Add(Nd.Parent)
        End If
        ck = True ' Indicamos que ya lo hemos tratado 
      End If
    Next
  End Sub

  Private Function ClimbNodes(ByVal Nd As TreeNode) As Boolean
    Dim B As String = ""
    Dim S As String = ""
    Dim Nnd As Ladder.S_NodeTag
    Dim sn As Integer = 1
    Dim Fragmento As String
    Dim Tramitado As Boolean = False
    Fragmento = "" : Tramitado = False

    UpdateTag(Nd)
    Nnd = Nd.Tag
    ' Lo primero es poner la operacion del nodo 
    Select Case Nnd.DrawStyle
      ' After a neutral instruction this contact starts a new load. The flag is cleared so only
      ' one contact is affected.
      Case Ladder.E_DrawAs.LD : If _InstNeutra Then _InstNeutra = False : _Code &= "LD" Else _Code &= "AND"
      Case Ladder.E_DrawAs._NOTT
        If _InstNeutra Then _InstNeutra = False : _Code &= "LDT" Else _Code &= "ANDT"
      Case Ladder.E_DrawAs.LDN : If _InstNeutra Then _InstNeutra = False : _Code &= "LDN" Else _Code &= "ANDN"
      Case Ladder.E_DrawAs.F_TRIG : _Code &= Ladder.E_DrawAs.F_TRIG.ToString
      Case Ladder.E_DrawAs.R_TRIG : _Code &= Ladder.E_DrawAs.R_TRIG.ToString
      Case Ladder.E_DrawAs.TP : _Code &= Ladder.E_DrawAs.TP.ToString
      Case Ladder.E_DrawAs.TON : _Code &= Ladder.E_DrawAs.TON.ToString
      Case Ladder.E_DrawAs.TOF : _Code &= Ladder.E_DrawAs.TOF.ToString
      ' As in Block2Code, the preset is loaded before the counter and left out of the argument
      ' list.
      Case Ladder.E_DrawAs.CTD
        ' Esta instrucción se coloca arriba
        Fragmento = "LD " & Nnd.Args(2) & vbNewLine : _Code &= Fragmento
        _Code &= Ladder.E_DrawAs.CTD.ToString : sn = 2
      Case Ladder.E_DrawAs.CTU
        ' Esta instrucción se coloca arriba
        Fragmento = "LD " & Nnd.Args(2) & vbNewLine : _Code &= Fragmento
        _Code &= Ladder.E_DrawAs.CTU.ToString : sn = 2
      Case Ladder.E_DrawAs._TP_C
        ' Esta instrucción se coloca arriba
        Fragmento = "LD " & Nnd.Args(2) & vbNewLine : _Code &= Fragmento
        _Code &= Ladder.E_DrawAs._TP_C.ToString.Substring(1) : sn = 2
      Case Ladder.E_DrawAs._TPD
        Fragmento = Nnd.DrawStyle.ToString
        _Code &= Ladder.E_DrawAs._TPD.ToString.Substring(1)
      Case Ladder.E_DrawAs._ADD, Ladder.E_DrawAs.SV, Ladder.E_DrawAs.TON, Ladder.E_DrawAs.TOF, Ladder.E_DrawAs.TP
        Fragmento = Nnd.DrawStyle.ToString
        If Fragmento.StartsWith("_") Then Fragmento = Fragmento.Substring(1)
        _Code &= Fragmento
        ' ADD and SV accept at most one child, which must be ABS or MOVE. They must also be the
        ' only child of their parent, and above level 1 that parent must be ABS or MOVE.
        If Nd.Nodes.Count > 1 Then
          RaiseEvent CodingError("'" & Nnd.DrawStyle.ToString & "' no debe mezclarse con otras distintas", Nd.Name)
        ElseIf Nd.Nodes.Count = 1 Then
          Dim dp As Ladder.S_NodeTag = Nd.Nodes(0).Tag
          If dp.DrawStyle <> Ladder.E_DrawAs._ABS And dp.DrawStyle <> Ladder.E_DrawAs._MOVE Then
            RaiseEvent CodingError("'" & Nnd.DrawStyle.ToString & "' no debe mezclarse con otras distintas", Nd.Name)
          End If
        End If
        If Nd.Parent.Nodes.Count > 1 Then
          RaiseEvent CodingError("'" & Nnd.DrawStyle.ToString & "' no debe mezclarse con otras distintas", Nd.Name)
        Else
          Dim dp As Ladder.S_NodeTag = Nd.Parent.Tag
          If dp.DrawStyle <> Ladder.E_DrawAs._ABS And dp.DrawStyle <> Ladder.E_DrawAs._MOVE _
            And Nd.Parent.Level > 1 Then
            RaiseEvent CodingError("'" & Nnd.DrawStyle.ToString & "' no debe mezclarse con otras distintas", Nd.Name)
          End If
        End If

      Case Ladder.E_DrawAs._NOTF, Ladder.E_DrawAs._NOTR
        Fragmento = Nnd.DrawStyle.ToString
        If Fragmento.StartsWith("_") Then Fragmento = Fragmento.Substring(1)
        _Code &= Fragmento
      Case Ladder.E_DrawAs._DIV, Ladder.E_DrawAs._MUL, Ladder.E_DrawAs._SUB
        Fragmento = Nnd.DrawStyle.ToString
        If Fragmento.StartsWith("_") Then Fragmento = Fragmento.Substring(1)
        _Code &= Fragmento
        ' Algunos comandos no admiten la combinación con Digitales 
        If Nd.Nodes.Count >= 1 Then
          If DigitalExists(Nd) Then RaiseEvent CodingWarning("No es apropiado combinar con digitales", Nd.Name)
        End If
      Case Else
        ' instrucciones normales restantes 
        Fragmento = Nnd.DrawStyle.ToString
        If Fragmento.StartsWith("_") Then Fragmento = Fragmento.Substring(1)
        _Code &= Fragmento
    End Select
    ' Seguidamente los argumentos 
    If Nnd.Args.Count > 0 Then _Code &= " " & Nnd.Args(0)
    For i As Integer = 1 To Nnd.Args.Count - sn
      _Code &= ", " & Nnd.Args(i)
    Next
    _Code &= vbNewLine & B
    Dim nC As Integer
    ' Si es nodo normal para arriba 
    nC = Nd.Parent.Nodes.Count
    ' Same branch handling as in Block2Code.
    If nC = 1 Then
      If Nd.Parent.Level = 1 Then Tramitado = True Else Tramitado = ClimbNodes(Nd.Parent)
    Else
      ' Hay que recabar los Y (OR)
      If _YNodes.IndexOf(Nd.Parent) >= 0 Then
        If Nd.Index > 0 Then
          ' Como el nodo padre de Y ya está en la lista 
          ' añadimos la instruccion ORP 
          _Code &= "ORP" & vbNewLine
        End If
        If Nd.Index = Nd.Parent.Nodes.Count - 1 Then
          ' También lo podemos abandonar porque es 
          ' el último de la Y 
          ' No es nodo de sector ni de proceso, hay que trepar 
          If Nd.Parent.Level = 1 Then Tramitado = True Else Tramitado = ClimbNodes(Nd.Parent)
        End If
      Else
        ' El nodo padre no está en la lista
        ' lo incorporamos  por el metodo ClimbNodes
        _YNodes.Add(Nd.Parent)
      End If
      Tramitado = True   ' Ya se ha tramitado 
    End If
    Return Tramitado
  End Function

  ''' <summary>
  ''' Optimiza el codigo de una línea 
  ''' </summary>
  ''' <remarks></remarks>
  Private Sub OptimiseCode()
    ' Merges a load that is directly followed by ORP into an OR. "LD a / LD b / ORP" becomes "LD a
    ' / OR b", and "LD b / ORP" becomes "OR b". Merged lines are blanked and then dropped, along
    ' with every other empty line, when the text is rebuilt. Code with fewer than three pieces is
    ' left untouched.
    Dim A As String()
    A = Split(_Code, vbNewLine)
    If A.Length < 3 Then Exit Sub
    _Code = ""
    For n As Integer = 0 To A.Length - 3
      If A(n).StartsWith("LD") And A(n + 1).StartsWith("LD") And A(n + 2).StartsWith("ORP") Then
        A(n + 2) = "" : A(n + 1) = "OR" & A(n + 1).Substring(2)
      End If
      If A(n).StartsWith("LD") And A(n + 1).StartsWith("LDN") And A(n + 2).StartsWith("ORP") Then
        A(n + 2) = "" : A(n + 1) = "ORN" & A(n + 1).Substring(3)
      End If
      If A(n).StartsWith("LD") And A(n + 1).StartsWith("LDT") And A(n + 2).StartsWith("ORP") Then
        A(n + 2) = "" : A(n + 1) = "ORT" & A(n + 1).Substring(3)
      End If
      If A(n).StartsWith("LDN") And A(n + 1).StartsWith("LD") And A(n + 2).StartsWith("ORP") Then
        A(n + 2) = "" : A(n + 1) = "OR" & A(n + 1).Substring(2)
      End If
      If A(n).StartsWith("LD") And A(n + 1).StartsWith("ORP") Then
        A(n + 1) = "" : A(n) = "OR" & A(n).Substring(2)
      End If
    Next
    For n As Integer = 0 To A.Length - 1
      If A(n) <> "" Then _Code &= A(n) & vbNewLine
    Next
  End Sub

  ''' <summary>
  ''' ContainsOR is True only when the node has children and all of them are leaves. IsAlone is True
  ''' for a leaf with siblings. Nd must have a parent.
  ''' </summary>
  Private Sub UpdateTag(ByVal Nd As TreeNode)
    Dim Tg As Ladder.S_NodeTag = Nd.Tag
    Tg.ContainsOR = True
    Tg.IsAlone = False
    If Nd.Nodes.Count = 0 Then Tg.ContainsOR = False
    For k As Integer = 0 To Nd.Nodes.Count - 1
      If Nd.Nodes(k).Nodes.Count > 0 Then
        Tg.ContainsOR = False : Exit For
      End If
    Next
    Tg.IsAlone = Nd.Nodes.Count = 0 And Nd.Parent.Nodes.Count > 1 And Not Tg.ContainsOR
    Nd.Tag = Tg
  End Sub

  Private Function DigitalExists(ByVal Nd As TreeNode) As Boolean
    Dim Nnd As Ladder.S_NodeTag
    Dim n As Integer
    Dim m As ClassEQU.ClassEQU.Modelo_EQU
    ' Only direct children are checked, and empty arguments and names unknown to EQU are skipped.
    For Each Chl As TreeNode In Nd.Nodes
      Nnd = Chl.Tag : For Each A As String In Nnd.Args
        If A = "" Then Continue For
        n = _EQU.IndexOf(A)
        If n < 0 Then
          '  Si no existe se trata de depurar 
          n = _EQU.IndexOf(A)
          If n < 0 Then Continue For
        End If
        m = _EQU.EquOf(n)
        If m.IsBool Then Return True
      Next
    Next
    Return False
  End Function

#End Region


End Class
