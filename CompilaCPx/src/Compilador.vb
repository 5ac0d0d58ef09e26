' Looks up a sub-instruction of an instruction for an argument-type signature of the form
' NAME__T1,T2, by rewriting the signature, mostly by resizing constant arguments, and records
' those new sizes in the arguments. The one-argument case retries C16 as C32. The two-argument
' cases handle a constant beside a typed argument and the INT/LNG and LNG/SNG-with-constant
' pairings. Three or more arguments are tested against every declared sub-instruction key. The
' outcome goes back in R: SI holds the match or Nothing, Rto and Msg carry the result and text,
' and some paths also set the shared UltimoError.IsWarning flag.
Imports ClassInstDesc.ClassSubInstruccion
Imports ClassInstDesc
Imports ClassEQU
Imports ClassEQU.ClassEQU
Imports FennoVik
Imports ClassPLC

Partial Public Class Compila

    'Objeto Descriptor del Lenguaje Binario

    Private Function CastFrom(Inst As ClassInstruccion, Fir As String, R As S_InstByArg) As S_InstByArg
        ' The signature always ends in a comma, so the second split below leaves an empty last
        ' element: "ADD__INT,LNG," gives {"INT","LNG",""}.
        Dim Tipos() As String = Split(Fir, "__")
        Tipos = Split(Tipos(1), ",")
        Dim Firma As String
        ' Because of that trailing empty element, a length under 3 means one argument and a length
        ' of exactly 3 means two arguments.
        If Tipos.Length < 3 Then
            If Tipos(0) = "C16" Then
                ' A one-argument C16 constant is retried as C32. Any other single type is returned
                ' without a lookup, and R.SI stays as it was passed in.
                Fir = Fir.Replace("C16,", "C32,")
                Inst.SubInstr.TryGetValue(Fir, R.SI)
            Else
                'cast prohibido en la subinstruccion (CADENAS)
            End If
        ElseIf Tipos.Length = 3 Then
            ' The first argument is a constant type and the second is a typed operand. The
            ' constant is re-sized to fit the second operand's type.
            If Tipos(0).StartsWith("C") And Not Tipos(1).StartsWith("C") Then '{ CFB  | CFW  | CF*  | C32  | C16  |  C8 }  {INT  | LNG  | SNG}
                ' An SNG constant is left untouched and R is returned as received.
                If R.EQs(0).Talla = E_Talla.SNG Then
                    Return R
                End If
                'hemos detectado una posible equivalencia  
                'vamos a ver si los argumentos del casting nos llevan a una instruccion equivalente
                Dim N As Modelo_EQU = R.EQs(0)
                If Tipos(1) = [Enum].GetName(GetType(E_TipoVariable), E_TipoVariable.Txt).ToUpper Then
                    'si el casting hace referencia a punteros(realmente solo hay un puntero redefinido) no se hace equivalencia
                End If


                ' Example: "ADD__C32,INT," with a constant of 100 becomes "ADD__C16,INT," and its
                ' byte count drops to 2.
                If Tipos(1) = [Enum].GetName(GetType(E_TipoVariable), E_TipoVariable.Int).ToUpper Then
                    'realizamos el casting constante C16
                    If R.EQs(0).Valor < -32768 Or R.EQs(0).Valor > 32767 Then Return R
                    Firma = [Enum].GetName(GetType(E_TipoVariable), E_TipoVariable.C16).ToUpper
                    N.NumBytes = 2
                End If


                If Tipos(1) = [Enum].GetName(GetType(E_TipoVariable), E_TipoVariable.Lng).ToUpper Then
                    'realizamos el casting constante C32
                    Firma = [Enum].GetName(GetType(E_TipoVariable), E_TipoVariable.C32).ToUpper
                    N.NumBytes = 4
                End If


                If Tipos(1) = [Enum].GetName(GetType(E_TipoVariable), E_TipoVariable.Sng).ToUpper Then
                    'realizamos el casting constante C64
                    Firma = [Enum].GetName(GetType(E_TipoVariable), E_TipoVariable.Cf).ToUpper
                    N.NumBytes = 4
                End If
                ' The rewritten signature is used only for the lookup. The argument's new byte
                ' count is written back before that lookup, so it stays changed even when the
                ' lookup misses and R.SI comes back Nothing.
                Fir = Fir.Replace(Tipos(0), Firma)
                R.EQs(0) = N
                Inst.SubInstr.TryGetValue(Fir, R.SI)
                Return R
            ElseIf Tipos(0) = "INT" And Tipos(1) = "LNG" Then
                ' For an INT and LNG pair, only the form with both arguments INT is accepted. If
                ' it exists, a localized warning naming both arguments is placed in Msg and
                ' flagged as a warning.
                Firma = Inst.Nombre & "__INT,INT,"
                Inst.SubInstr.TryGetValue(Firma, R.SI)
                If IsNothing(R.SI) Then
                    R.Rto = False
                    R.Msg = ""
                Else
                    R.Msg = String.Format(Language.GetString("vb_castCopiaran"), R.EQs(0).Nombre, R.EQs(1).Nombre)
                    UltimoError.IsWarning = True
                End If
                Return R

            ElseIf Tipos(1) = "INT" And Tipos(0) = "LNG" Then
                'necesitamos la firma del primer argumento para buscar la subinstruccion que acepte ese formato (INT)
                Firma = Inst.Nombre & "__INT,INT,"
                ' This is the mirror case, LNG then INT. It uses the same both-INT lookup but a
                ' different message key.
                Inst.SubInstr.TryGetValue(Firma, R.SI)
                If IsNothing(R.SI) Then
                    R.Rto = False
                    R.Msg = ""
                Else
                    R.Msg = String.Format(Language.GetString("vb_castCopiaran1ro"), R.EQs(0).Nombre, R.EQs(1).Nombre)
                    UltimoError.IsWarning = True
                End If
                Return R

            ElseIf Tipos(0) = "LNG" And Tipos(1) = "C16" Then
                'necesitamos la firma del primer argumento para buscar la subinstruccion que acepte ese formato (INT)
                For Each S As ClassSubInstruccion In Inst.SubInstr.Values
                    ' The scan only gates the lookup: some two-argument sub-instruction with
                    ' "__LNG" in its name must exist. If none does, the loop ends and R is
                    ' returned unchanged at the end of the function.
                    If S.Nombre.Contains("__" & Tipos(0)) And S.NumArgs = 2 Then
                        'existe la subinstruccion del argumento 1 con dos argumentos
                        Firma = Inst.Nombre & "__" & Tipos(0) & ",C32,"
                        Inst.SubInstr.TryGetValue(Firma, R.SI)
                        If IsNothing(R.SI) Then
                            R.Rto = False
                            R.Msg = ""
                        Else
                            ' The C16 constant is widened to match the C32 form: its Talla becomes
                            ' LNG and it takes 4 bytes. Msg is cleared and the warning flag is
                            ' reset.
                            Dim N As Modelo_EQU = R.EQs(1)
                            N.Talla = E_Talla.LNG
                            N.NumBytes = 4
                            R.EQs(1) = N
                            R.Msg = ""

                            UltimoError.IsWarning = False
                        End If
                        Return R
                    End If
                Next

            ElseIf Tipos(0) = "SNG" And Tipos(1) = "C16" Then
                'necesitamos la firma del primer argumento para buscar la subinstruccion que acepte ese formato (INT)
                For Each S As ClassSubInstruccion In Inst.SubInstr.Values
                    ' This follows the same pattern as the LNG/C16 case. An SNG first argument
                    ' maps the constant to the CF form, and the constant becomes SNG with 4 bytes.
                    If S.Nombre.Contains("__" & Tipos(0)) And S.NumArgs = 2 Then
                        'existe la subinstruccion del argumento 1 con dos argumentos
                        Firma = Inst.Nombre & "__" & Tipos(0) & ",CF,"
                        Inst.SubInstr.TryGetValue(Firma, R.SI)
                        If IsNothing(R.SI) Then
                            R.Rto = False
                            R.Msg = ""
                        Else
                            Dim N As Modelo_EQU = R.EQs(1)
                            N.Talla = E_Talla.SNG
                            N.NumBytes = 4
                            R.EQs(1) = N
                            R.Msg = ""

                            UltimoError.IsWarning = False
                        End If
                        Return R
                    End If
                Next

            ElseIf Tipos(0) = "SNG" And Tipos(1) = "C32" Then
                'necesitamos la firma del primer argumento para buscar la subinstruccion que acepte ese formato (INT)
                For Each S As ClassSubInstruccion In Inst.SubInstr.Values
                    ' This is identical to the SNG/C16 case; a C32 constant beside an SNG is also
                    ' mapped to CF.
                    If S.Nombre.Contains("__" & Tipos(0)) And S.NumArgs = 2 Then
                        'existe la subinstruccion del argumento 1 con dos argumentos
                        Firma = Inst.Nombre & "__" & Tipos(0) & ",CF,"
                        Inst.SubInstr.TryGetValue(Firma, R.SI)
                        If IsNothing(R.SI) Then
                            R.Rto = False
                            R.Msg = ""
                        Else
                            Dim N As Modelo_EQU = R.EQs(1)
                            N.Talla = E_Talla.SNG
                            N.NumBytes = 4
                            R.EQs(1) = N
                            R.Msg = ""

                            UltimoError.IsWarning = False
                        End If
                        Return R
                    End If
                Next

            End If
        Else
            ' This is the general case for three or more arguments. MaxTallas holds a candidate
            ' byte count per argument. 1, 2 or 4 comes from a constant's current Talla. -1 marks a
            ' non-constant or an SNG/other constant, and those are never resized at the end unless
            ' a key sets a size.
            Dim MaxTallas As New List(Of Integer)
            Dim j As Integer
            For j = 0 To R.EQs.Count - 1
                If R.EQs(j).IsCte Then
                    Select Case R.EQs(j).Talla
                        Case E_Talla.SNG
                            MaxTallas.Add(-1)
                        Case E_Talla.NOINDICA
                            MaxTallas.Add(1)
                        Case E_Talla.INT
                            MaxTallas.Add(2)
                        Case E_Talla.LNG
                            MaxTallas.Add(4)
                        Case Else
                            MaxTallas.Add(-1)
                    End Select
                Else
                    MaxTallas.Add(-1)
                    Continue For
                End If
            Next
            ' The starting sizes and message are kept so that each candidate key is tried from the
            ' same state.
            Dim TallasIni As New List(Of Integer)(MaxTallas)
            Dim MsgIni As String = R.Msg
            ' Keys are tried in the dictionary's enumeration order, and the first one whose
            ' rebuilt signature is found wins.
            For Each str As String In Inst.SubInstr.Keys
                MaxTallas = New List(Of Integer)(TallasIni)
                R.Msg = MsgIni
                str = str.ToUpper
                Dim Args() As String = Split(str, "__")
                Args = Split(Args(1), ",")
                Dim Signatura As String = Inst.Nombre & "__"
                Dim Puede As Boolean = True

                For j = 0 To Args.Length - 1
                    ' Declared types beyond the number of arguments are skipped, which includes
                    ' the trailing empty element.
                    If Not j < R.EQs.Count Then Continue For
                    ' CF is tested before the general C branch because it also starts with C. A CF
                    ' slot takes any constant and sizes it to 4 bytes.
                    If Args(j).StartsWith("CF") Then
                        'comprobamos que el argumento sea constante
                        If Not R.EQs(j).IsCte Then
                            Puede = False
                            Exit For
                        End If
                        Signatura &= Args(j)
                        MaxTallas(j) = 4
                    ElseIf Args(j).StartsWith("C") Then
                        'comprobamos que el argumento sea constante
                        If Not R.EQs(j).IsCte Then
                            Puede = False
                            Exit For
                        End If
                        Select Case Args(j)
                            ' The slot type at position 6 needs a constant from 0 to 255 and gives
                            ' 1 byte. For example, 300 fails here but passes the position-7 check
                            ' below with 2 bytes.
                            Case Desc.E_TipoVariable(6).ToUpper
                                If R.EQs(j).Valor < 0 Or R.EQs(j).Valor > 255 Then
                                    Puede = False
                                    Exit For
                                End If
                                MaxTallas(j) = 1
                                Signatura &= Desc.E_TipoVariable(6).ToUpper
                            Case Desc.E_TipoVariable(7).ToUpper
                                If R.EQs(j).Valor < -32768 Or R.EQs(j).Valor > 32767 Then
                                    Puede = False
                                    Exit For
                                End If
                                MaxTallas(j) = 2
                                Signatura &= Desc.E_TipoVariable(7).ToUpper
                            ' The slot type at position 8 accepts the signed 32-bit range and
                            ' gives 4 bytes.
                            Case Desc.E_TipoVariable(8).ToUpper
                                If R.EQs(j).Valor < -2147483648.0 Or R.EQs(j).Valor > 2147483647.0 Then
                                    Puede = False
                                    Exit For
                                End If
                                MaxTallas(j) = 4
                                Signatura &= Desc.E_TipoVariable(8).ToUpper
                            ' Any other constant type appends no name, but the comma below is
                            ' still added.
                            Case Else
                                'si es un CHAR ? ? ? 
                        End Select
                    ElseIf Args(j).StartsWith("INT") Then
                        ' An INT slot accepts INT, DIG or LNG variables and writes each as INT. A
                        ' DIG or LNG argument leaves a note in Msg, and a later note overwrites an
                        ' earlier one.
                        Select Case R.EQs(j).Talla
                            Case E_Talla.INT, E_Talla.DIG, E_Talla.LNG
                                Signatura &= "INT"
                                If R.EQs(j).Talla = E_Talla.DIG Then
                                    R.Msg = " " & R.EQs(j).Nombre & " is DIG"
                                End If
                                If R.EQs(j).Talla = E_Talla.LNG Then
                                    R.Msg = " " & R.EQs(j).Nombre & " is LNG"
                                End If
                            Case Else
                                Puede = False
                                Exit For
                        End Select
                    ElseIf Args(j).StartsWith("LNG") Then
                        Select Case R.EQs(j).Talla
                            Case E_Talla.LNG
                                Signatura &= "LNG"
                            Case Else
                                Puede = False
                                Exit For
                        End Select
                    ElseIf Args(j).StartsWith("SNG") Then
                        Select Case R.EQs(j).Talla
                            Case E_Talla.SNG
                                Signatura &= "SNG"
                            Case Else
                                Puede = False
                                Exit For
                        End Select

                    Else
                        ' An empty element is the trailing one after the last comma, so it ends
                        ' the signature.
                        If Args(j) = "" Then
                            Exit For
                        Else
                            Signatura &= Args(j)
                        End If
                    End If
                    ' Every accepted slot is followed by a comma, so the rebuilt text has the same
                    ' NAME__T1,T2, shape as the keys.
                    Signatura &= ","
                Next

                If Puede Then
                    ' The rebuilt text must exist as a key. On a miss, TryGetValue leaves R.SI
                    ' Nothing and the next key is tried.
                    Inst.SubInstr.TryGetValue(Signatura, R.SI)
                    If IsNothing(R.SI) Then
                        Continue For
                    Else
                        'existe esa firma de variables,actualizamos los bytes del EQU
                        Dim k As Integer
                        For k = 0 To MaxTallas.Count - 1
                            ' Only constants get a new byte count. Talla is set to match that
                            ' count: 1 gives NOINDICA, 2 gives INT and 4 gives LNG, or keeps SNG for a real.
                            If MaxTallas(k) > 0 Then
                                Dim eq As Modelo_EQU = R.EQs(k)
                                eq.NumBytes = MaxTallas(k)
                                Select Case MaxTallas(k)
                                    Case 1
                                        eq.Talla = E_Talla.NOINDICA
                                    Case 2
                                        eq.Talla = E_Talla.INT
                                    Case 4
                                        If eq.Talla <> E_Talla.SNG Then eq.Talla = E_Talla.LNG
                                End Select
                                R.EQs(k) = eq
                            End If
                        Next
                        ' The first match returns at once, with only the arguments given a
                        ' positive size updated.
                        Return R
                    End If
                End If
            Next
            'no encajan los argumentos 
            R.Msg = MsgIni
            ' When no key fits, Msg is restored. R.SI is Nothing if any lookup ran; otherwise it
            ' is still the value passed in.
            Return R
        End If
        ' This is reached by the one-argument case, by two-argument pairs with no branch, and when
        ' a gating scan finds no two-argument sub-instruction.
        Return R

    End Function


End Class
