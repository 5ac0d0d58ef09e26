' Resolves one instruction line into a concrete variant. InstByArg turns each argument token into
' a Modelo_EQU: a numeric constant, quoted text, a known EQU, a label or a hidden argument. It
' then builds a type signature from their sizes and looks that signature up in the instruction's
' SubInstr dictionary. Constantes_IEC61131 runs first on every token to turn IEC typed literals
' into plain numbers with a size. Cast_n_Covert and then CastFrom are tried only when the exact
' signature has no entry. Failure is reported both in the returned S_InstByArg and through the
' shared UltimoError, whose NumLinea of -1 is the signal each step checks after the calls it
' makes.
Option Explicit On

Imports ClassEQU.ClassEQU
Imports ClassInstDesc.ClassInstruccion
Imports ClassInstDesc

Partial Public Class Compila

#Region "Búsqueda de instrucción / variante, y constantes IEC"
    ''' <summary>
    ''' A partir del array de EQU que se pasa, comprueba si es una de mnemónico[spc] y si existe
    ''' </summary>
    ''' <param name="Arg">Array de EQU</param>
    ''' <param name="Inst">Model.Instruccion con el que comprobar</param>
    ''' <param name="Arg1st">Arg1st: Posición dentro del Array [Arg] desde donde empezará a comprobarse si existe</param>
    ''' <returns>Model.InstByArg con los elementos desglosados y ya numerico_IEC si así se ha establecido en XML</returns>
    ''' <remarks>Arg1st se pone a uno tras buscar y encontrar el mnemónico</remarks>
    Private Function InstByArg(ByVal Arg() As String, ByVal Inst As ClassInstruccion, ByVal Arg1st As Integer) As S_InstByArg
        ' R starts as a success with an empty argument list and no variant. The zero-argument
        ' return below hands back this state with only R.SI filled in.
        Dim R As S_InstByArg = Nothing
        R.EQs = New List(Of Modelo_EQU)
        R.Rto = True
        R.Msg = ""
        R.MsgTyp = e_IBA_Type.Is_OK
        R.SI = Nothing
        Dim Arg_org As String
        Dim T As E_Talla
        Dim Arg_x As String
        Dim fEQU As Modelo_EQU
        Dim UnDes As Boolean = False
        Dim i As Integer
        T = -1
        ' Later steps detect failure only by UltimoError.NumLinea becoming -1, so it is cleared
        ' first. A -1 left over from an earlier line would otherwise abort at the first argument.
        UltimoError.NumLinea = 0
        ' With no tokens after Arg1st, the variants are scanned in dictionary order. One that
        ' takes no arguments returns at once as a success with R.SI set to it. One whose single
        ' argument is hidden steps Arg1st back by one, so the token just before the first argument
        ' is processed as that argument, and UnDes marks this case.
        If Not (Arg.Length - Arg1st > 0) Then
            For Each li As String In Inst.SubInstr.Keys
                Inst.SubInstr.TryGetValue(li, R.SI)
                If Not IsNothing(R.SI) Then
                    If R.SI.Argumentos.Count = 1 Then
                        If R.SI.Argumentos(0).IsHide Then
                            UnDes = True
                            Arg1st -= 1
                            Exit For
                        End If
                    ElseIf R.SI.Argumentos.Count = 0 Then
                        Return R
                    End If
                End If
            Next
            ' Neither kind of variant exists, so the missing-arguments error is raised with the
            ' instruction's name and no variant.
            If Not UnDes Then
                UltimoError.Msg = Language.GetString("vb_falatanArgumentos") & Inst.Nombre & "'"
                R.MsgTyp = e_IBA_Type.Is_Error
                R.Rto = False
                R.SI = Nothing
                Return R
            End If
        End If
        ' An ST whose first argument is the literal Null returns an observation with EQs set to
        ' Nothing and no variant, so callers must not walk R.EQs in that case.
        If Inst.NombreRaiz = "ST" Then
            If Arg(Arg1st) = "Null" Then
                R.Rto = True
                R.EQs = Nothing
                R.SI = Nothing
                R.Msg = "Null output"
                R.MsgTyp = e_IBA_Type.Is_Observ
                Return R
            End If
        End If
        ' Each token becomes one Modelo_EQU appended to R.EQs in order. Empty tokens are skipped,
        ' so R.EQs can be shorter than the token count. Arg is an array, so the rewrites of Arg(i)
        ' below are visible in the caller's array.
        For i = Arg1st To Arg.Length - 1
            If Arg(i) = "" Then Continue For
            Arg_org = Arg(i)
            ' Each argument starts without a size, so only its own type prefix sets one.
            T = -1
            ' A leading-dot token that IsNumeric rejects as it stands, but accepts once a 0 is put
            ' in front, is rewritten that way and forced to single precision.
            If Not IsNumeric(Arg(i)) And Arg(i).StartsWith(".") Then
                If IsNumeric("0" & Arg(i)) Then
                    Arg(i) = "0" & Arg(i)
                    T = E_Talla.Sng
                End If
            End If
            ' Typed IEC literals are converted here; for example I#16#FF becomes 255 with T set to
            ' int16. Arg_org keeps the text as written for names and messages. A conversion error
            ' comes back as UltimoError.NumLinea = -1 and ends the whole lookup as a warning.
            Arg(i) = Constantes_IEC61131(Arg(i), T, Arg_org)
            If UltimoError.NumLinea = -1 Then
                R.Msg = UltimoError.Msg
                R.MsgTyp = e_IBA_Type.Is_Warning
                R.Rto = False
                R.SI = Nothing
                Return R
            End If
            ' Numeric constants get area Cte and address 0. Their size comes from T when a prefix
            ' set it. Otherwise anything with a decimal point is Sng, and integers take int16 or
            ' int32, whichever is the smallest that holds them, or Sng beyond the Int32 range. For
            ' example, 100 gives int16 with 2 bytes, 40000 gives int32 with 4 bytes, and
            ' 3000000000 gives Sng.
            If IsNumeric(Arg(i)) Then
                '|| Es un numérico
                fEQU = New Modelo_EQU
                fEQU.Area = Area_de_EQU.Cte
                fEQU.Direc = 0
                fEQU.ModbusArea = Tipo_de_EQU.Nulo
                fEQU.nBit = 0
                Arg_x = Arg_org  '|| Registramos el valor original si el nombre lo han tecleado en decimal
                fEQU.Valor = Desc.KillComma(Arg(i))
                fEQU.IEC_Name = ""
                fEQU.IsBool = False
                fEQU.IsCte = True
                fEQU.IsLbl = False
                With Desc
                    If Not CInt(T) = -1 Then
                        '|| Viene constante con sufijo de tipo I#
                        fEQU.Talla = T
                        ' Only the two integer sizes set a byte count in this branch; any other
                        ' size taken from T leaves NumBytes as it was.
                        Select Case T
                            Case E_Talla.int16
                                fEQU.NumBytes = 2
                            Case E_Talla.int32
                                fEQU.NumBytes = 4
                        End Select
                    Else
                        If Arg(i).Contains(".") Then
                            '|| Si es Real tiene que ser 32 bits
                            fEQU.Talla = E_Talla.Sng
                            fEQU.NumBytes = 4
                        Else
                            '|| Si es entero ajustamos a 32 o 16 por si acaso es 32 bits
                            If CDbl(Arg(i)) > Integer.MaxValue Or CDbl(Arg(i)) < Integer.MinValue Then
                                fEQU.Talla = E_Talla.Sng
                                fEQU.NumBytes = 4
                            ElseIf CDbl(Arg(i)) > Short.MaxValue Or CDbl(Arg(i)) < Short.MinValue Then
                                fEQU.Talla = E_Talla.int32
                                fEQU.NumBytes = 4
                            Else
                                fEQU.Talla = E_Talla.int16
                                fEQU.NumBytes = 2
                            End If
                        End If
                    End If
                End With
            ElseIf Arg(i).StartsWith("""") And Arg(i).EndsWith("""") Then
                '|| Es un texto
                If Not Inst.Grupo = ClassSubInstruccion.E_Grupo.MSG Then
                    R.Rto = False
                    R.SI = Nothing
                    R.EQs = Nothing
                    R.Msg = String.Format(Language.GetString("vb_arg_text"), Inst.Nombre, Arg(i))
                    UltimoError.Msg = R.Msg
                    R.MsgTyp = e_IBA_Type.Is_Warning
                    UltimoError.NumLinea = -1
                    UltimoError.IsWarning = False
                    Return R
                End If
                fEQU = New Modelo_EQU
                Dim SubInstTMP As ClassSubInstruccion
                ' The text width comes from the variant keyed by the instruction name plus __TXT,
                ' using its argument at the same position counted from Arg1st. Without that
                ' variant the width is 6 bytes.
                If Inst.SubInstr.TryGetValue(Inst.Nombre & "__TXT," & "", SubInstTMP) Then
                    fEQU.NumBytes = SubInstTMP.Argumento(i - Arg1st).BytesNum
                Else
                    fEQU.NumBytes = 6
                End If
                fEQU.Area = Area_de_EQU.Ctxt
                fEQU.Direc = 0
                fEQU.ModbusArea = Tipo_de_EQU.Nulo
                fEQU.nBit = 0
                Arg_x = Arg_org.Replace("""", "")
                '|| Texto es una constante y por ello se almacena en IEC_Name
                fEQU.Valor = 0
                fEQU.IEC_Name = Arg_x
                ' The text is padded with spaces and then cut to exactly NumBytes characters. With
                ' 6 bytes, AB becomes AB plus four spaces and ABCDEFGH becomes ABCDEF. The text
                ' itself is kept in IEC_Name, and Valor stays 0.
                fEQU.IEC_Name &= Space(fEQU.NumBytes)
                fEQU.IEC_Name = fEQU.IEC_Name.Substring(0, fEQU.NumBytes)
                fEQU.Talla = E_Talla.Txt
                fEQU.IsBool = False
                fEQU.IsCte = True
                fEQU.IsLbl = False
            Else
                '|| Es una EQU
                If UnDes Then
                    fEQU = Nothing
                Else
                    '|| Si se halla es una EQU: No permite hacer distinción entre mayúsculas y minúsculas
                    fEQU = BuscaEnEQU(Arg(i))
                End If
                ' A token not found as an EQU is handed to AnalArg. If AnalArg also fails
                ' (NumLinea -1), that is an error unless the instruction takes labels or Arg1st
                ' was stepped back to 0 for a hidden argument. A tolerated failure becomes a
                ' 2-byte placeholder in area Indefinido. It is marked as a label, or for a hidden
                ' argument it is sized from that argument's variable type. If AnalArg succeeds,
                ' the token is kept with a warning that it is an IEC 61131 name.
                If IsNothing(fEQU.IEC_Name) Then
                    '|| No se halla la EQU: Es un numérico en modo script o un label.
                    fEQU = Nothing
                    fEQU = AnalArg(Arg(i))
                    If UltimoError.NumLinea = -1 Then
                        If ((Inst.FLAGS And ClassInstruccion.e_Flags.EsLabel) = 0) And Arg1st > 0 Then
                            R.Rto = False
                            R.Msg = UltimoError.Msg
                            R.MsgTyp = e_IBA_Type.Is_Error
                            Return R
                        End If
                        fEQU.Area = Area_de_EQU.Indefinido
                        fEQU.Direc = 0
                        fEQU.ModbusArea = Tipo_de_EQU.NoImporta
                        fEQU.nBit = 0
                        fEQU.Valor = 0
                        fEQU.IEC_Name = ""
                        fEQU.IsBool = False
                        fEQU.IsCte = False
                        Arg_x = Arg_org
                        fEQU.NumBytes = 2
                        If UnDes Then
                            fEQU.IsLbl = False
                            ' R.SI here is still the variant with the hidden argument found before
                            ' the loop; the signature lookup later replaces it.
                            Select Case R.SI.Argumentos(0).TipoVariable
                                Case ClassSubInstruccion.E_TipoVariable.Bte
                                    fEQU.Talla = E_Talla.int8
                                Case ClassSubInstruccion.E_TipoVariable.Int
                                    fEQU.Talla = E_Talla.int16
                                Case ClassSubInstruccion.E_TipoVariable.Lng
                                    fEQU.Talla = E_Talla.int32
                            End Select
                        Else
                            fEQU.IsLbl = True
                        End If
                    Else
                        R.Msg = Arg_org & "; " & Language.GetString("vb_es_IEC61131")
                        R.MsgTyp = e_IBA_Type.Is_Warning
                    End If
                Else
                    Arg_x = Arg_org
                End If
            End If
            ' For timer and counter instructions, Act_Cte marks the arguments as already handled,
            ' so the counter-area rule further down leaves them alone.
            Dim Act_Cte As Boolean = False
            If (Inst.FLAGS And (e_Flags.EsTemporizador Or e_Flags.EsContador)) Then
                Act_Cte = True
                ' The first argument is the timer or counter itself, and its address becomes a
                ' constant value, so an entry with Direc 5 is emitted as the constant 5.
                If i = Arg1st Then
                    '|| Si es argumento 1 de Cnt/Tmr, siempre es constante.
                    fEQU.IsCte = True
                    fEQU.Valor = CInt(fEQU.Direc)
                End If
                'Setpoint y preset en 16 y valor Preset/setpoint a la décima
                If i = Arg1st + 1 Or i = Arg1st + 2 Then
                    If fEQU.IsCte And (Inst.FLAGS And e_Flags.Es_Punto_Decimal) Then
                        If (fEQU.Valor > 3276.7) And (Desc.ParaCmpl.TP_CT_32bit) Then
                            fEQU.Talla = E_Talla.int32
                            fEQU.NumBytes = 4
                        Else
                            fEQU.Talla = E_Talla.int16
                            fEQU.NumBytes = 2
                        End If
                        If (Inst.FLAGS And ClassInstruccion.e_Flags.TMR_CTR_32Bits) Then
                        Else
                            fEQU.Valor = fEQU.Valor * System.Math.Pow(10, Desc.ParaCmpl.DecTP)
                        End If
                    End If
                End If
            End If
            '|| Si es una sóla posición con valor cnt (Inst.GrupoTxt = "CNT" | Inst.GrupoTxt = "TMR") se carga como fEQU.Valor el valor del contador
            If (fEQU.Area = Area_de_EQU.CntCTU Or fEQU.Area = Area_de_EQU.CntCTD) And Not Act_Cte Then
                If (Inst.FLAGS And e_Flags.CntAdmiteLectura) = 0 Then
                    If Desc.ParaCmpl.TP_CT_32bit Then
                        '|| Sí maneja 32 bits
                        fEQU.Direc *= 2
                        fEQU.Valor = fEQU.Direc
                        fEQU.Talla = E_Talla.int16
                        fEQU.IsCte = False
                    Else
                        fEQU.Direc = fEQU.Direc
                        fEQU.Valor = fEQU.Direc
                        fEQU.Talla = E_Talla.int16
                        fEQU.IsCte = False
                    End If
                End If
            End If
            ' The name kept is the token as written, or the text without quotes, never the
            ' converted number.
            fEQU.Nombre = Arg_x
            R.EQs.Add(fEQU)
        Next

        '|| Ajusta los dos primeros argumentos de solo escritura en las comparaciones XX,Lng,Lng a XX,Int,Int
        Select Case Inst.Nombre
            Case "EQ", "NE", "LE", "LT", "GE", "GT"
                If R.EQs.Count = 2 Then
                    If R.EQs(0).IsCte Then
                        fEQU = R.EQs(0)
                        Select Case R.EQs(1).Talla
                            Case E_Talla.int16
                                fEQU.Talla = E_Talla.int16
                                fEQU.NumBytes = 2
                            Case E_Talla.int32
                                fEQU.Talla = E_Talla.int32
                                fEQU.NumBytes = 4
                            Case E_Talla.Sng
                                fEQU.Talla = E_Talla.Sng
                                fEQU.NumBytes = 4
                        End Select
                        R.EQs(0) = fEQU
                    End If
                End If
        End Select

        '|| Calcula Firma
        Dim Firma As String = "__"
        For i = 0 To R.EQs.Count - 1
            If R.EQs(i).IsBool Then
                Firma &= Desc.E_TipoVariable(ClassSubInstruccion.E_TipoVariable.Dig) & ","
            Else
                If R.EQs(i).IsCte Then
                    Select Case R.EQs(i).Talla
                        Case E_Talla.Bit
                            Firma &= Desc.E_TipoVariable(ClassSubInstruccion.E_TipoVariable.C16) & ","
                        Case E_Talla.int16
                            Firma &= Desc.E_TipoVariable(ClassSubInstruccion.E_TipoVariable.C16) & ","
                        Case E_Talla.int32
                            Firma &= Desc.E_TipoVariable(ClassSubInstruccion.E_TipoVariable.C32) & ","
                        Case E_Talla.Sng
                            Firma &= Desc.E_TipoVariable(ClassSubInstruccion.E_TipoVariable.Cf) & ","
                        ' An int8 constant adds no token, so the signature then has fewer entries
                        ' than R.EQs.
                        Case E_Talla.int8
                        Case E_Talla.Txt
                            Firma &= Desc.E_TipoVariable(ClassSubInstruccion.E_TipoVariable.Txt) & ","
                    End Select
                ElseIf R.EQs(i).IsLbl Then
                    '|| La firma admite un número pero...
                    Firma &= Desc.E_TipoVariable(ClassSubInstruccion.E_TipoVariable.Lbl) & ","
                    Select Case R.EQs(i).Talla
                        Case E_Talla.Bit
                        Case E_Talla.int16
                        Case E_Talla.int32
                        Case E_Talla.Sng
                    End Select
                Else
                    Select Case R.EQs(i).Talla
                        Case E_Talla.Bit
                            Firma &= Desc.E_TipoVariable(ClassSubInstruccion.E_TipoVariable.Dig) & ","
                        Case E_Talla.int16
                            Firma &= Desc.E_TipoVariable(ClassSubInstruccion.E_TipoVariable.Int) & ","
                        Case E_Talla.int32
                            Firma &= Desc.E_TipoVariable(ClassSubInstruccion.E_TipoVariable.Lng) & ","
                        Case E_Talla.Sng
                            Firma &= Desc.E_TipoVariable(ClassSubInstruccion.E_TipoVariable.Sng) & ","
                    End Select
                End If
            End If
        Next
        ' A two-argument line whose signature reads __Lng,Int, or __Sng,Int, is marked as an
        ' observation carrying the instruction name. This is cleared again below when the variant
        ' found is not of the CAST_TO group.
        If Arg.Length - Arg1st = 2 Then
            If Firma = "__Lng,Int," Or Firma = "__Sng,Int," Then
                If R.MsgTyp = e_IBA_Type.Is_OK Then
                    R.MsgTyp = e_IBA_Type.Is_Observ
                    R.Msg = Inst.Nombre
                End If
            End If
        End If
        ' The lookup key is the instruction name plus the signature in upper case, matched exactly
        ' against the SubInstr keys; for example EQ followed by __LNG,INT, when the tokens read
        ' that way.
        Firma = Inst.Nombre & Firma
        Firma = Firma.ToUpper
        Inst.SubInstr.TryGetValue(Firma, R.SI)
        ' With no exact variant, Cast_n_Covert looks for a variant whose constant arguments can be
        ' resized to fit. CastFrom is tried only if that also finds none.
        If IsNothing(R.SI) Then
            '|| Es Cast/Convert to
            R = Cast_n_Covert(Inst, Firma, R)
        End If
        If IsNothing(R.SI) Then
            '|| Es cast from
            R = CastFrom(Inst, Firma, R)
            ' When every lookup fails, the error lists each argument with its size name or Label,
            ' as 'X' (int16), and sets UltimoError.NumLinea to -1. R.Msg is appended to, so any
            ' earlier observation text comes before the list.
            If IsNothing(R.SI) Then
                Dim ti As String
                i = 0
                For Each ei As Modelo_EQU In R.EQs
                    If ei.IsLbl Then
                        ti = "Label"
                    Else
                        ti = System.Enum.GetName(GetType(E_Talla), ei.Talla)
                    End If
                    R.Msg &= "'" & R.EQs(i).Nombre & "' (" & ti & "), "
                    i += 1
                Next
                UltimoError.Msg = Language.GetString("vb_No_se_halla_la_variante") & " - " & Inst.Nombre & " - " & R.Msg
                R.Msg = UltimoError.Msg
                R.MsgTyp = e_IBA_Type.Is_Error
                UltimoError.NumLinea = -1
                UltimoError.IsWarning = True
                R.Rto = False
            End If
        Else
            If R.MsgTyp = e_IBA_Type.Is_Observ Then
                If R.SI.Grupo <> ClassSubInstruccion.E_Grupo.CAST_TO Then
                    R.MsgTyp = e_IBA_Type.Is_OK
                    R.Msg = ""
                End If
            End If
        End If
        Return R
    End Function
    ''' <summary>
    ''' Buscamos si instr alias intercambiables y permitidos entre sí
    ''' </summary>
    Friend Function Cast_n_Covert(ByVal Inst As ClassInstruccion, ByVal Fir As String, ByVal R As S_InstByArg) As S_InstByArg
        ' Each variant is tried in turn, and each entry of its ListaParaCompilador is compared
        ' with the signature after commas become underscores, so EQ__A,B, is compared as EQ__A_B_.
        ' On a match, the variant's own name is split after its __ into per-argument types, and
        ' only C8 and C32 are checked. C8 needs a value from 0 to 255 and narrows the argument to
        ' one byte; C32 needs the Int32 range and makes it four bytes.
        Dim SubI As ClassSubInstruccion
        For Each SubI In Inst.SubInstr.Values
            Dim p As Integer
            Dim j As Integer
            Dim FirmaSub As String
            Dim CTA() As String
            Dim TMP As Modelo_EQU
            ' Rto and SI are reset for each variant, so when nothing matches the result has Rto
            ' False and no variant.
            R.Rto = False
            R.SI = Nothing
            For j = 0 To SubI.ListaParaCompilador.Count - 1
                FirmaSub = SubI.ListaParaCompilador(j)
                Fir = Fir.Replace(",", "_")
                If Fir = FirmaSub Then
                    p = FirmaSub.IndexOf("__", 0)
                    ' The position of "__" is measured in FirmaSub but applied to SubI.Nombre, so both
                    ' names must begin with the same instruction name for the split to start at
                    ' the first type.
                    CTA = Split(SubI.Nombre.Substring(p + 2), ",")
                    R.Rto = True
                    ' The last piece of the split is never checked. If the variant lists more
                    ' types than there are arguments, the function returns at once with Rto True
                    ' but SI still Nothing, so the caller goes on to CastFrom.
                    For p = 0 To CTA.Length - 2
                        If p >= R.EQs.Count Then Return R
                        TMP = R.EQs(p)
                        Select Case CTA(p)
                            Case "C8"
                                ' A failed range check ends only this entry; the remaining entries
                                ' and variants are still tried. Arguments already resized for this
                                ' entry stay changed in R.EQs, which is the caller's list.
                                If R.EQs(p).Valor > &HFF Or R.EQs(p).Valor < 0 Then
                                    R.Rto = False
                                    Exit For
                                Else
                                    TMP.Talla = E_Talla.int8
                                    TMP.NumBytes = 1
                                    R.EQs(p) = TMP
                                End If
                            Case "C32"
                                If R.EQs(p).Valor > Integer.MaxValue Or R.EQs(p).Valor < Integer.MinValue Then
                                    R.Rto = False
                                    Exit For
                                Else
                                    TMP.Talla = E_Talla.int32
                                    TMP.NumBytes = 4
                                    R.EQs(p) = TMP
                                End If
                            Case Else
                        End Select
                    Next
                    If R.Rto Then
                        R.SI = SubI
                        Return R
                    End If
                End If
            Next
        Next
        Return R
    End Function
    ''' <summary>
    ''' Analiza una cadena como constante IEC. Si es correcta devuelve el artículo resuelto. Si no devuelve Nothing y llena el campo UltimoError.Msg
    ''' </summary>
    ''' <param name="Arg">Constante IEC que se quiere analizar</param>
    ''' <returns>Nothing si hay error y llena el campo UltimoError.Msg, o la constante resuelta</returns>
    ''' <remarks>Analiza la constante IEC. Ver EQU</remarks>
    Private Function Constantes_IEC61131(ByVal Arg As String, ByRef Talla As E_Talla, ByRef ArgOrg As String) As String
        Dim x As String
        If IsNumeric(Arg) Then
            '|| Ya es numérico: no hay constantes IEC
        Else
            '|| Binario. TAL VEZ ES UN NUMÉRICO CON PREFIJO <binary of digits>##<n(s)>
            If Arg.ToLower.StartsWith("di#16#") Then
                ' Hex digits are checked through the VB &h literal form and then parsed as base
                ' 16. Convert.ToInt32 reads FFFFFFFF as -1, while more than eight significant
                ' digits overflow and are reported with the original token.
                x = "&h" & Arg.Substring(6)
                If IsNumeric(x) Then
                    Try
                        Arg = Convert.ToInt32(Arg.Substring(6), 16).ToString
                    Catch ex As Exception
                        UltimoError.NumLinea = -1
                        UltimoError.Msg = ArgOrg & ": " & ex.Message()
                        UltimoError.IsWarning = False
                        Return Nothing
                    End Try
                    Talla = E_Talla.int32
                End If
            End If
            If Arg.ToLower.StartsWith("di#8#") Then
                ' The octal form is returned as VB literal text: DI#8#17 becomes &o17, which
                ' IsNumeric and CInt accept as 15. CInt here only checks that the value fits in an
                ' Int32.
                x = "&o" & Arg.Substring(5)
                If IsNumeric(x) Then
                    Arg = x
                    Try
                        Dim j As Integer = CInt(Arg)
                    Catch ex As Exception
                        UltimoError.NumLinea = -1
                        UltimoError.Msg = ArgOrg & ": " & ex.Message()
                        UltimoError.IsWarning = False
                        Return Nothing
                    End Try
                    Talla = E_Talla.int32
                End If
            End If
            If Arg.ToLower.StartsWith("di#2#") Then
                ' IsNumeric also passes digits other than 0 and 1, which Convert.ToInt32 then
                ' rejects. So DI#2#1010 gives 10, but DI#2#102 is reported as an error.
                x = Arg.Substring(5)
                If IsNumeric(x) Then
                    Try
                        Arg = Convert.ToInt32(x, 2).ToString
                    Catch ex As Exception
                        UltimoError.NumLinea = -1
                        UltimoError.Msg = ArgOrg & ": " & ex.Message()
                        UltimoError.IsWarning = False
                        Return Nothing
                    End Try
                    Talla = E_Talla.int32
                End If
            End If
            If Arg.ToLower.StartsWith("di#") Then
                ' Plain DI# takes a decimal number, and CInt only confirms it fits in an Int32. So
                ' DI#70000 becomes 70000 as int32, while DI#3000000000 is an error.
                If IsNumeric(Arg.Substring(3)) Then
                    Arg = Arg.Substring(3)
                    Try
                        Dim j As Integer = CInt(Arg)
                    Catch ex As Exception
                        UltimoError.NumLinea = -1
                        UltimoError.Msg = ArgOrg & ": " & ex.Message()
                        UltimoError.IsWarning = False
                        Return Nothing
                    End Try
                    Talla = E_Talla.int32
                End If
            End If
            If Arg.ToLower.StartsWith("i#16#") Then
                ' Same as DI#16# but for 16 bits: I#16#FFFF gives -1, and I#16#10000 overflows
                ' Convert.ToInt16.
                x = "&h" & Arg.Substring(5)
                If IsNumeric(x) Then
                    Try
                        Arg = Convert.ToInt16(Arg.Substring(5), 16).ToString
                    Catch ex As Exception
                        UltimoError.NumLinea = -1
                        UltimoError.Msg = ArgOrg & ": " & ex.Message()
                        UltimoError.IsWarning = False
                        Return Nothing
                    End Try
                    Talla = E_Talla.int16
                End If
            End If
            If Arg.ToLower.StartsWith("i#8#") Then
                ' Octal into 16 bits: I#8#77777 is 32767 and passes, while I#8#100000 overflows
                ' CShort and is reported.
                x = "&o" & Arg.Substring(4)
                If IsNumeric(x) Then
                    Arg = x
                    Try
                        Dim j As Int16 = CShort(Arg)
                    Catch ex As Exception
                        UltimoError.NumLinea = -1
                        UltimoError.Msg = ArgOrg & ": " & ex.Message()
                        UltimoError.IsWarning = False
                        Return Nothing
                    End Try
                    Talla = E_Talla.int16
                End If
            End If
            If Arg.ToLower.StartsWith("i#2#") Then
                ' I#2#1010 gives 10. Seventeen or more significant binary digits overflow
                ' Convert.ToInt16.
                x = Arg.Substring(4)
                If IsNumeric(x) Then
                    Try
                        Arg = Convert.ToInt16(x, 2).ToString
                    Catch ex As Exception
                        UltimoError.NumLinea = -1
                        UltimoError.Msg = ArgOrg & ": " & ex.Message()
                        UltimoError.IsWarning = False
                        Return Nothing
                    End Try
                    Talla = E_Talla.int16
                End If
            End If
            If Arg.ToLower.StartsWith("i#") Then
                ' Plain I# takes a decimal that must fit in an Int16, so I#300 becomes 300 and
                ' I#40000 is an error.
                If IsNumeric(Arg.Substring(2)) Then
                    Arg = Arg.Substring(2)
                    Try
                        Dim j As Int16 = CShort(Arg)
                    Catch ex As Exception
                        UltimoError.NumLinea = -1
                        UltimoError.Msg = ArgOrg & ": " & ex.Message()
                        UltimoError.IsWarning = False
                        Return Nothing
                    End Try
                    Talla = E_Talla.int16
                End If
            End If
        End If
        ' Only the error paths return Nothing. InstByArg detects them by UltimoError.NumLinea
        ' rather than by the returned value.
        Return Arg
    End Function
#End Region

End Class
