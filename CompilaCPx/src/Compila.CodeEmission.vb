' Resolves jump operands against label addresses, checks instruction arguments and turns them into
' flat memory addresses, writes listing and debug lines, and lays out the output image sections.
' JumpList patches and reads Localization.CompiladoCode, and DbgFile prints bytes from that same
' buffer. CHKMAX depends on CheckAddress and on the area sizes in Desc.ParaCmpl. Those areas
' always stack in the order V, M, I, Q, AI, AQ, SM, TP, CT, so each area's base is the sum of the
' areas before it. GSM_String_to_BIN sets GsmSize, which CalcOffsets reads, so it must run before
' CalcOffsets.
Imports System.IO
Imports FennoVik
Imports ClassInstDesc
Imports ClassUnion
Imports ClassPLC
Imports ClassStrMenu
Imports ClassEQU
Partial Public Class Compila
    'Longitudes al compilar:
    'Offsets al compilar:


#Region "Dec"

    ''' <summary>
    ''' Patches jump i with the address of label j and writes one resolution line to AD. It also
    ''' warns when the jump goes backward. LbHallado is always set to True, so the caller can tell
    ''' that a label was matched.
    ''' </summary>
    Private Sub JumpList(ByRef LbHallado As Boolean, ByRef AD As System.IO.StreamWriter, ByVal i As Int32, ByVal j As Int32)
        Dim m_u As Union.Word32Overlay
        Dim L As Modelo_Jumps
        Dim Msg As String
        Dim EsAtras As Boolean
        'ubica direccion del byte mas significativo del salto
        m_u.Byte0 = Localization.CompiladoCode(Localization.Lbl.Jumps(i).Address)
        m_u.Byte1 = Localization.CompiladoCode(Localization.Lbl.Jumps(i).Address + 1)
        m_u.uShrt0 += Localization.Lbl.Labels(j).Address
        ' OffsetJumps moves a buffer-relative label address to the address it has in the loaded
        ' image. CalcOffsets uses the same value as the start of the code section.
        m_u.Word0 += Desc.ParaCmpl.OffsetJumps
        LbHallado = True
        Localization.CompiladoCode(Localization.Lbl.Jumps(i).Address) = m_u.Byte0 'byte mas significativo del salto
        Localization.CompiladoCode(Localization.Lbl.Jumps(i).Address + 1) = m_u.Byte1 'byte menos significativo del salto
        ' The address printed is two bytes before the patched operand, plus the image offset.
        ' Example: operand bytes at 0x0014 with OffsetJumps 0x0100 print "(0112) ".
        Msg = "(" & (Localization.Lbl.Jumps(i).Address - 2 + Desc.ParaCmpl.OffsetJumps).ToString("X4") & ") "
        Msg &= Localization.Fuente(Localization.Lbl.Jumps(i).LinFuente).Lin & Space(40)
        ' The source text is padded with 40 spaces and then cut to 47 characters. That is 7
        ' characters for "(XXXX) " plus 40 for the source, so the " -> target" column lines up.
        ' Longer source lines are truncated.
        Msg = Msg.Substring(0, 47)
        Msg &= " -> " & m_u.Word0.ToString("X4")
        AD.WriteLine(Msg)
        ' A jump counts as backward when its NumTab is higher than the label's. Within the same
        ' NumTab, it counts as backward when its address is at or past the label's address. A
        ' lower NumTab never counts as backward.
        EsAtras = False
        L = Localization.Lbl.Jumps(i)
        If L.NumTab > Localization.Lbl.Labels(j).NumTab Then
            EsAtras = True
        ElseIf L.NumTab = Localization.Lbl.Labels(j).NumTab Then
            If L.Address < Localization.Lbl.Labels(j).Address Then

            Else
                EsAtras = True
            End If
        Else

        End If
        If EsAtras Then
            ' nBlk > -1 marks a jump that has grid coordinates. It is reported as
            ' Row_X_Y_nBlk_NumTab. Other jumps are reported by their 1-based line number and
            ' NumTab.
            If L.nBlk > -1 Then
                Msg = "/!\Row_" & L.X & "_" & L.Y & "_" & L.nBlk & "_" & L.NumTab & ": (" & L.Nombre & ") " & Language.GetString("vb_saltoAtras")
            Else
                Msg = "/!\Lin_" & L.NumLinea + 1 & "_" & L.NumTab & ": (" & L.Nombre & ") " & Language.GetString("vb_saltoAtras")
            End If
            ' The warning goes both to listeners of MsgCmpl and into the listing file. Compilation
            ' is not stopped.
            RaiseEvent MsgCmpl(Msg)
            AD.WriteLine("/!\" & L.Nombre & ": " & Language.GetString("vb_saltoAtras"))
        End If
        L = Nothing
    End Sub

    ''' <summary>
    ''' Validates each parsed argument in PC.EQs against the instruction's argument descriptors and
    ''' rewrites it into the form that is emitted. Constants get a range check plus OffsetAdd, bit
    ''' operands get an absolute bit address, and sized variables get an absolute address. Errors
    ''' accumulate in PC.Msg, one line each, and the loop keeps going so every bad argument is
    ''' reported. PC.Rto stays True only if no check failed.
    ''' </summary>
    Private Function CHKMAX(ByVal PC As S_InstByArg) As S_InstByArg
        Dim x As Int32
        Dim Li, Ls As Single
        Dim eQU As ClassEQU.ClassEQU.Modelo_EQU
        Dim LicInf, LicSup As Single
        Dim msg As String
        Dim U64 As Union.Overlay64
        ' Too many arguments ends the check at once. Having fewer arguments than declared is not
        ' rejected here.
        If PC.EQs.Count > PC.SI.Argumentos.Count Then
            PC.Rto = False
            msg = PC.SI.AliasName.Replace(",", "")
            ' "__" has to be replaced before "_". Otherwise every underscore would become ", ".
            ' Example: "MOV__A_B" becomes "MOV A, B".
            msg = msg.Replace("__", " ")
            msg = msg.Replace("_", ", ")
            PC.Msg = String.Format(Language.GetString("vb_demasiadosArgumentos"), PC.EQs.Count.ToString(), msg, PC.SI.Argumentos.Count.ToString)
            Return PC
        End If
        PC.Rto = True
        PC.Msg = ""
        With Desc.ParaCmpl
            ' x is the total size of all areas minus one, so it is the last address in the
            ' combined data map. Limit code -4 uses it.
            x = .AreaV + .AreaM + .AreaI + .AreaQ + .AreaAI + .AreaAQ + .AreaSM + .AreaTP + .AreaCT - 1
        End With
        For i = 0 To PC.EQs.Count - 1
            If PC.EQs(i).IsCte Then
                LicInf = PC.SI.Argumentos(i).LimInf
                ' Negative limit codes -2 to -6 are replaced by area sizes. Any other value is
                ' used as a literal bound. The same mapping is applied to the upper limit below.
                If LicInf = -2 Then                                                 'limite inferior = area de constantes
                    Li = Desc.ParaCmpl.AreaCT
                ElseIf LicInf = -3 Then                                             'limite inferior = area de temporizadores
                    Li = Desc.ParaCmpl.AreaTP
                ElseIf LicInf = -4 Then                                             'limite inferior = area de datos
                    Li = x
                ElseIf LicInf = -5 Then                                             'limite inferior = area de entradas
                    Li = Desc.ParaCmpl.AreaI
                ElseIf LicInf = -6 Then                                             'limite inferior = area de salidas
                    Li = Desc.ParaCmpl.AreaQ
                Else
                    Li = PC.SI.Argumentos(i).LimInf
                End If
                LicSup = PC.SI.Argumentos(i).LimSup
                If LicSup = -2 Then
                    Ls = Desc.ParaCmpl.AreaCT                                       'limite superior = area de constantes
                ElseIf LicSup = -3 Then                                             'limite superior = area de temporizadores
                    Ls = Desc.ParaCmpl.AreaTP
                ElseIf LicSup = -4 Then                                             'limite superior = area de datos
                    Ls = x
                ElseIf LicSup = -5 Then                                             'limite superior = area de entradas
                    Ls = Desc.ParaCmpl.AreaI
                ElseIf LicSup = -6 Then                                             'limite superior = area de salidas
                    Ls = Desc.ParaCmpl.AreaQ
                Else
                    Ls = PC.SI.Argumentos(i).LimSup
                End If
                ' Both bounds are inclusive. OffsetAdd is still added after a failed range check,
                ' so Valor is changed even when Rto is False.
                If PC.EQs(i).Valor < Li Or PC.EQs(i).Valor > Ls Then
                    PC.Rto = False
                    PC.Msg &= String.Format(Language.GetString("vb_argumentoRango"), (i + 1).ToString, Li.ToString, Ls.ToString) & vbNewLine

                End If
                eQU = PC.EQs(i)
                eQU.Valor += PC.SI.Argumentos(i).OffsetAdd
                PC.EQs(i) = eQU
            ElseIf PC.EQs(i).IsBool Then
                Select Case PC.EQs(i).Talla
                    Case ClassEQU.ClassEQU.E_Talla.bit
                    Case ClassEQU.ClassEQU.E_Talla.nbt
                    Case ClassEQU.ClassEQU.E_Talla.oct
                    Case ClassEQU.ClassEQU.E_Talla.wrd
                    Case ClassEQU.ClassEQU.E_Talla.dbl
                End Select
                eQU = PC.EQs(i)
                ' Converts an address inside its area into an absolute one by adding the sizes of
                ' all areas before it. Example: AreaV=16 and AreaM=32 put I:3 at 51.
                Select Case eQU.Area
                    Case ClassEQU.ClassEQU.Area_de_EQU.V
                        eQU.Direc += 0
                    Case ClassEQU.ClassEQU.Area_de_EQU.M
                        eQU.Direc += Desc.ParaCmpl.AreaV
                    Case ClassEQU.ClassEQU.Area_de_EQU.I
                        eQU.Direc += Desc.ParaCmpl.AreaV + Desc.ParaCmpl.AreaM
                    Case ClassEQU.ClassEQU.Area_de_EQU.Q
                        eQU.Direc += Desc.ParaCmpl.AreaV + Desc.ParaCmpl.AreaM + Desc.ParaCmpl.AreaI
                    Case ClassEQU.ClassEQU.Area_de_EQU.AI
                        eQU.Direc += Desc.ParaCmpl.AreaV + Desc.ParaCmpl.AreaM + Desc.ParaCmpl.AreaI + Desc.ParaCmpl.AreaQ
                    Case ClassEQU.ClassEQU.Area_de_EQU.AQ
                        eQU.Direc += Desc.ParaCmpl.AreaV + Desc.ParaCmpl.AreaM + Desc.ParaCmpl.AreaI + Desc.ParaCmpl.AreaQ + Desc.ParaCmpl.AreaAI
                    Case ClassEQU.ClassEQU.Area_de_EQU.SM
                        eQU.Direc += Desc.ParaCmpl.AreaV + Desc.ParaCmpl.AreaM + Desc.ParaCmpl.AreaI + Desc.ParaCmpl.AreaQ + Desc.ParaCmpl.AreaAI + Desc.ParaCmpl.AreaAQ
                    Case ClassEQU.ClassEQU.Area_de_EQU.TP
                        eQU.Direc += Desc.ParaCmpl.AreaV + Desc.ParaCmpl.AreaM + Desc.ParaCmpl.AreaI + Desc.ParaCmpl.AreaQ + Desc.ParaCmpl.AreaAI + Desc.ParaCmpl.AreaAQ + Desc.ParaCmpl.AreaSM
                    Case ClassEQU.ClassEQU.Area_de_EQU.CT
                        eQU.Direc += Desc.ParaCmpl.AreaV + Desc.ParaCmpl.AreaM + Desc.ParaCmpl.AreaI + Desc.ParaCmpl.AreaQ + Desc.ParaCmpl.AreaAI + Desc.ParaCmpl.AreaAQ + Desc.ParaCmpl.AreaSM + Desc.ParaCmpl.AreaTP
                End Select
                ' When BitIncrustado is set, the bit number is embedded in the low bits of a
                ' shifted address. Otherwise it is packed into the overlay's Byte3 beside the
                ' address, and the operand is marked as 4 bytes wide.
                If Desc.ParaCmpl.BitIncrustado Then
                    ' SP_UNI_0B instructions keep the plain absolute address and get no bit number
                    ' folded in.
                    If PC.SI.Grupo = ClassInstDesc.ClassSubInstruccion.E_Grupo.SP_UNI_0B Then
                        eQU.Direc = eQU.Direc
                    Else
                        ' The shift is 2 + Radix bits, making room for the bit number. Example:
                        ' Radix 1 shifts by 3, so address 5 with nBit 3 gives 5 << 3 + 3 = 43.
                        eQU.Direc = eQU.Direc << (2 + (1 * Desc.ParaCmpl.Radix))
                        eQU.Valor = eQU.nBit
                        eQU.Valor += eQU.Direc
                    End If
                Else
                    eQU.NumBytes = 4
                    U64.Word0 = eQU.Direc
                    U64.Byte3 = eQU.nBit
                    eQU.Direc = U64.Word0
                    eQU.Valor = U64.Word0
                End If
                PC.EQs(i) = eQU
            ElseIf PC.EQs(i).IsLbl Then
                Select Case PC.EQs(i).Talla
                    Case ClassEQU.ClassEQU.E_Talla.bit
                    Case ClassEQU.ClassEQU.E_Talla.nbt
                    Case ClassEQU.ClassEQU.E_Talla.oct
                    Case ClassEQU.ClassEQU.E_Talla.wrd
                    Case ClassEQU.ClassEQU.E_Talla.dbl
                End Select
            Else
                Select Case PC.EQs(i).Talla
                    Case ClassEQU.ClassEQU.E_Talla.bit

                    Case ClassEQU.ClassEQU.E_Talla.nbt
                        ' Hidden arguments take no user address. They get the next value of the
                        ' shared Localization.CntHiden counter, which keeps counting across calls.
                        If PC.SI.Argumentos(i).IsHide Then
                            eQU = PC.EQs(i)
                            eQU.Valor = Localization.CntHiden
                            PC.EQs(i) = eQU
                            Localization.CntHiden += 1
                            ' The counter is checked after it is incremented. So the check fails
                            ' exactly when the value just assigned is at least MaxHidArg.
                            If Localization.CntHiden > Desc.ParaCmpl.MaxHidArg Then
                                PC.Rto = False
                                PC.Msg &= String.Format(Language.GetString("vb_soloHasta"), Desc.ParaCmpl.MaxHidArg.ToString) & vbNewLine
                            End If
                        Else
                            ' Sz 0 means one addressing unit must fit inside the area. On success,
                            ' the area's base offset turns the area-relative address into an
                            ' absolute one.
                            Dim CChk As S_CheckAddress = CheckAddress(PC.EQs(i), 0)
                            If CChk.Rtdo Then
                                eQU = PC.EQs(i)
                                eQU.Valor += CChk.Offset
                                eQU.Direc = eQU.Valor
                                ' In VB, + binds tighter than <<, so this shifts by (2 + Radix).
                                ' That matches the BitIncrustado encoding above, with nBit added
                                ' into the freed low bits.
                                eQU.Valor = eQU.Valor << 2 + 1 * Desc.ParaCmpl.Radix
                                eQU.Valor += eQU.nBit
                                PC.EQs(i) = eQU
                            Else
                                PC.Rto = False
                                PC.Msg &= String.Format(Language.GetString("vb_excede"), (i + 1).ToString) & vbNewLine
                            End If
                        End If
                    ' Byte-sized operands get the absolute address in both Valor and Direc, with
                    ' no shift.
                    Case ClassEQU.ClassEQU.E_Talla.oct
                        If PC.SI.Argumentos(i).IsHide Then
                            eQU = PC.EQs(i)
                            eQU.Valor = Localization.CntHiden
                            PC.EQs(i) = eQU
                            Localization.CntHiden += 1
                            If Localization.CntHiden > Desc.ParaCmpl.MaxHidArg Then
                                PC.Rto = False
                                PC.Msg &= String.Format(Language.GetString("vb_soloHasta"), Desc.ParaCmpl.MaxHidArg.ToString) & vbNewLine
                            End If
                        Else
                            Dim CChk As S_CheckAddress = CheckAddress(PC.EQs(i), 0)
                            If CChk.Rtdo Then
                                eQU = PC.EQs(i)
                                eQU.Valor += CChk.Offset
                                eQU.Direc = eQU.Valor
                                PC.EQs(i) = eQU
                            Else
                                PC.Rto = False
                                PC.Msg &= String.Format(Language.GetString("vb_excede"), (i + 1).ToString) & vbNewLine
                            End If
                        End If
                    Case ClassEQU.ClassEQU.E_Talla.wrd
                        If PC.SI.Argumentos(i).IsHide Then
                            eQU = PC.EQs(i)
                            eQU.Valor = Localization.CntHiden
                            PC.EQs(i) = eQU
                            Localization.CntHiden += 1
                            If Localization.CntHiden > Desc.ParaCmpl.MaxHidArg Then
                                PC.Rto = False
                                PC.Msg &= String.Format(Language.GetString("vb_soloHasta"), Desc.ParaCmpl.MaxHidArg.ToString) & vbNewLine
                            End If
                        Else
                            ' Word and double operands pass Sz 1, which leaves one unit of
                            ' headroom at the top of the area.
                            Dim CChk As S_CheckAddress = CheckAddress(PC.EQs(i), 1)
                            If CChk.Rtdo Then
                                eQU = PC.EQs(i)
                                eQU.Valor += CChk.Offset
                                eQU.Direc = eQU.Valor
                                PC.EQs(i) = eQU
                            Else
                                PC.Rto = False
                                PC.Msg &= String.Format(Language.GetString("vb_excede"), (i + 1).ToString) & vbNewLine
                            End If
                        End If
                    Case ClassEQU.ClassEQU.E_Talla.dbl
                        If PC.SI.Argumentos(i).IsHide Then
                            eQU = PC.EQs(i)
                            eQU.Valor = Localization.CntHiden
                            PC.EQs(i) = eQU
                            Localization.CntHiden += 1
                            If Localization.CntHiden > Desc.ParaCmpl.MaxHidArg Then
                                PC.Rto = False
                                PC.Msg &= String.Format(Language.GetString("vb_soloHasta"), Desc.ParaCmpl.MaxHidArg.ToString) & vbNewLine
                            End If
                        Else
                            Dim CChk As S_CheckAddress = CheckAddress(PC.EQs(i), 1)
                            If CChk.Rtdo Then
                                eQU = PC.EQs(i)
                                eQU.Valor += CChk.Offset
                                eQU.Direc = eQU.Valor
                                PC.EQs(i) = eQU
                            Else
                                PC.Rto = False
                                PC.Msg &= String.Format(Language.GetString("vb_excede"), (i + 1).ToString) & vbNewLine
                            End If
                        End If

                End Select
            End If
        Next i
        Return PC
    End Function

    ''' <summary>
    ''' Returns the base offset of EQ's area in the combined map, and whether EQ.Direc fits. The
    ''' address must be below the area size minus Sz. Example: AreaM=64 with Sz=1 accepts M:62 and
    ''' rejects M:63.
    ''' </summary>
    Private Function CheckAddress(ByVal EQ As ClassEQU.ClassEQU.Modelo_EQU,
                                  ByVal Sz As Int32) As S_CheckAddress
        Dim D As S_CheckAddress
        D.Offset = 0
        D.Rtdo = True
        With Desc.ParaCmpl
            Select Case EQ.Area
                Case ClassEQU.ClassEQU.Area_de_EQU.V
                    ' Area V starts the map, so its offset stays 0.
                    If EQ.Direc >= .AreaV - Sz Then D.Rtdo = False
                Case ClassEQU.ClassEQU.Area_de_EQU.M
                    D.Offset = .AreaV
                    If EQ.Direc >= .AreaM - Sz Then D.Rtdo = False
                Case ClassEQU.ClassEQU.Area_de_EQU.I
                    D.Offset = .AreaV + .AreaM
                    If EQ.Direc >= .AreaI - Sz Then D.Rtdo = False
                Case ClassEQU.ClassEQU.Area_de_EQU.Q
                    D.Offset = .AreaV + .AreaM + .AreaI
                    If EQ.Direc >= .AreaQ - Sz Then D.Rtdo = False
                Case ClassEQU.ClassEQU.Area_de_EQU.AI
                    D.Offset = .AreaV + .AreaM + .AreaI + .AreaQ
                    If EQ.Direc >= .AreaAI - Sz Then D.Rtdo = False
                Case ClassEQU.ClassEQU.Area_de_EQU.AQ
                    D.Offset = .AreaV + .AreaM + .AreaI + .AreaQ + .AreaAI
                    If EQ.Direc >= .AreaAQ - Sz Then D.Rtdo = False
                Case ClassEQU.ClassEQU.Area_de_EQU.SM
                    D.Offset = .AreaV + .AreaM + .AreaI + .AreaQ + .AreaAI + .AreaAQ
                    If EQ.Direc >= .AreaSM - Sz Then D.Rtdo = False
                Case ClassEQU.ClassEQU.Area_de_EQU.TP
                    D.Offset = .AreaV + .AreaM + .AreaI + .AreaQ + .AreaAI + .AreaAQ + .AreaSM
                    If EQ.Direc >= .AreaTP - Sz Then D.Rtdo = False
                Case ClassEQU.ClassEQU.Area_de_EQU.CT
                    D.Offset = .AreaV + .AreaM + .AreaI + .AreaQ + .AreaAI + .AreaAQ + .AreaSM + .AreaTP
                    If EQ.Direc >= .AreaCT - Sz Then D.Rtdo = False
                Case ClassEQU.ClassEQU.Area_de_EQU.REGISTRO
                    ' REGISTRO addresses are already absolute. They are checked against the total
                    ' of all areas, ignore Sz, and get offset 0.
                    If EQ.Direc >= (.AreaV + .AreaM + .AreaI + .AreaQ + .AreaAI + .AreaAQ + .AreaSM + .AreaTP + .AreaCT) Then D.Rtdo = False
                ' GRUPO and NODEF always fail. Any Area value not listed here passes with offset
                ' 0.
                Case ClassEQU.ClassEQU.Area_de_EQU.GRUPO
                    D.Rtdo = False
                Case ClassEQU.ClassEQU.Area_de_EQU.NODEF
                    D.Rtdo = False
            End Select
        End With
        Return D
    End Function

    ''' <summary>
    ''' Writes one fixed-column debug line. The columns are, in order: tab and row, image address,
    ''' code bytes, an optional label, source text, instruction name, the "#@" coordinates tag, and
    ''' an optional message.
    ''' </summary>
    Private Sub DbgFile(ByRef Fl As StreamWriter,
                               ByVal IP As Int32,
                               ByVal nBytes As Int32,
                               ByVal Code As Compila.S_ModeloFte,
                               ByVal OnLbl As Boolean,
                               ByVal InstNm As String,
                               ByVal X_Y_B_T As String,
                               ByVal Msg As String)
        Dim Reg As String = ""
        Dim Str As String
        Dim Txt As String
        Dim x, i, j As Int32
        ' The prefix has the form TTT_YYYYY: AAAA. TTT is the tab, YYYYY is the row, and AAAA is
        ' the image address in hex, shifted by OffsetJumps like the jump listing.
        Str = Code.nTab.ToString("D3")
        Reg &= Str & "_"
        Str = Code.Y.ToString("D5")
        Reg &= Str & ": "
        Str = (IP + Desc.ParaCmpl.OffsetJumps).ToString("X4")
        Reg &= Str & "  "                      'reserva espacio para ":"
        If nBytes > 0 Then
            x = nBytes - 1
            ' The bytes are shown as 16-bit words, with the byte at the higher index printed
            ' first. Example: bytes 34 12 at IP print as "1234 ".
            For i = 0 To x Step 2
                Str = Localization.CompiladoCode(IP + i + 1).ToString("X2")
                Reg &= Str
                Str = Localization.CompiladoCode(IP + i).ToString("X2")
                Reg &= Str & " "
            Next
        End If
        ' The byte dump is padded and then cut to exactly 46 characters. Anything past that is
        ' dropped, and the source always starts after column 46.
        Reg &= Space(46)                    '46 espacios desde Ini -> coment ;
        Reg = Reg.Substring(0, 46)
        Code.Lin = Code.Lin.Trim
        If OnLbl Then
            ' For lines that carry a label, the label is taken up to the first space or tab, so
            ' the line is expected to contain one.
            i = Code.Lin.IndexOfAny(New Char() {" "c, ControlChars.Tab})
            Str = Code.Lin.Substring(0, i)
            Txt = Code.Lin.Substring(i + 1)
            j = Str.Length
            ' A label shorter than 12 characters is padded to 12. Example: "LOOP" gets 8 spaces,
            ' so its text starts at column 58.
            If j < 12 Then
                j = 12 - j
            ElseIf j < 24 Then
                j = 24 - Str.Length
                Reg = Reg.Substring(0, 34) 'deja espacio hasta columna 34
            Else
                j = 1
                Reg = Reg.Substring(0, 34) 'deja espacio hasta columna 34
                Str = Str.Substring(0, 24)
            End If
        Else
            ' Lines without a label get 12 spaces, so their source text starts at column 58 like
            ' labelled lines.
            j = 12
            Str = ""
            Txt = Code.Lin
        End If
        Str &= Space(j)
        Reg &= Str
        Reg &= Txt
        ' Pads to column 110 for the instruction name. Text that is already longer just gets a
        ' 4-space gap.
        If Reg.Length > 109 Then Reg &= "    " _
            Else Reg &= Space(110 - Reg.Length)
        Reg &= InstNm
        i = Reg.Length
        ' Pads to column 129 before the coordinates tag. Longer lines get a single space.
        If i < 129 Then Reg &= Space(129 - i) _
            Else Reg &= " "
        Reg &= "#@" & X_Y_B_T
        If Msg <> "" Then
            Reg &= Space(9) & Msg
        End If
        Reg &= vbNewLine
        Fl.Write(Reg)
    End Sub

    ''' <summary>
    ''' Picks the operand whose symbol is cross-referenced for the instruction and returns its index
    ''' in EquTable as a string.
    ''' </summary>
    Friend Function XRF_EquIndex(ByVal Rta As S_InstByArg) As String
        Dim EQ As ClassEQU.ClassEQU.Modelo_EQU
        Dim Idx As Int32
        Dim szFx As String
        ' These instructions cross-reference their first operand. For any root name not listed, EQ
        ' keeps its default value when it is looked up.
        Select Case Rta.SI.NombreRaiz
            Case "LD", "LDN", "ST", "STN", "LDT",
                "TOF", "TON", "TP", "TP_C", "TPD",
                "S", "R",
                "CTD", "CTU",
                "DEC", "INC",
                "CDEC", "CINC",
                "RTL", "RTR",
                "SHL", "SHR",
                "RTLA", "RTRA", "LDI", "STI"
                EQ = Rta.EQs(0)
            ' These instructions cross-reference their second operand, so Rta.EQs must hold at
            ' least two entries.
            Case "CMOV", "TACCU",
                "MIN_TO_SEC", "SEC_TO_MIN"
                EQ = Rta.EQs(1)
        End Select
        ' First tries an exact match, then falls back to IndexOfFx when IndexOf returns a negative
        ' index.
        Idx = EquTable.IndexOf(EQ)
        If Idx < 0 Then Idx = EquTable.IndexOfFx(EQ)
        szFx = Idx.ToString
        Return szFx
    End Function

    ''' <summary>
    ''' Places the output sections one after another. Each start equals the previous start plus the
    ''' previous size, so every size must be set before the call. Example: OffsetJumps 0x0100 and
    ''' szCode 0x0400 give zMenu 0x0500.
    ''' </summary>
    Private Sub CalcOffsets()
        ' The code section begins at the same OffsetJumps that JumpList and DbgFile add to buffer
        ' addresses.
        zCode = Desc.ParaCmpl.OffsetJumps
        zMenu = zCode + szCode
        zTACCU = zMenu + MenuSize
        zExpMB = zTACCU + AccumulatorSize
        zExpPA = zExpMB + szExpMB
        zExpSE = zExpPA + szExpPA
        zCOMs = zExpSE + szExpSE
        zInts = zCOMs + ComPortsSize
        zQEI = zInts + szInts
        zGSM = zQEI + QeiSize
        zAltFnc = zGSM + GsmSize
        zAnalConf = zAltFnc + AltFunctionSize
        zRes4 = zAnalConf + szAnalConf
        zRes5 = zRes4 + szRes4
        zRes6 = zRes5 + szRes5
        zRes7 = zRes6 + szRes6
        zRes8 = zRes7 + szRes7
        zRes9 = zRes8 + szRes8
        zXHead = zRes9 + szRes9
    End Sub

    ''' <summary>
    ''' Converts a string of hex digit pairs into _gsmBinary.B, one byte per pair, and marks GSM
    ''' data as present. The string is expected to have an even length.
    ''' </summary>
    Private Sub GSM_String_to_BIN(ByVal sGSM As String)
        Dim bb As String
        Dim ll As Int32 = sGSM.Length
        ' The length is halved to get the last array index. Example: "0A1B" has length 4, so B(0
        ' To 1) holds &H0A and &H1B. An empty string gives an empty array, but HasGSM is still
        ' set.
        Dim bBytes As Int32 = ll / 2 - 1
        Dim p As Int32 = 0
        ReDim _gsmBinary.B(bBytes)
        _gsmBinary.HasGSM = True
        For i = 0 To ll - 1 Step 2
            ' Each pair gets the "&H" prefix, so CByte parses it as hexadecimal.
            bb = "&H" & sGSM.Substring(i, 2)
            _gsmBinary.B(p) = CByte(bb)
            p += 1
        Next i
        ' GsmSize has to be updated before CalcOffsets, because zAltFnc is placed GsmSize bytes
        ' after zGSM.
        GsmSize = _gsmBinary.B.Length
    End Sub
#End Region


End Class
