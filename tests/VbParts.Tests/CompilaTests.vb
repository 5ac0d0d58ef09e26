Imports CompilaCPx

Public Class CompilaTests

    Private Shared ReadOnly Dsc As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CP121_ROM_276.dsc")

    ' Writes cmpl.tmp as the editor does: [DESCRIPTION], variables, tab names, then the program
    ' lines with their fixed columns (line, tab, separator, text).
    Private Shared Function Source(Equs As String(), Tabs As String(), Prog As String(), Optional Extra As String() = Nothing) As String
        Dim Dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "cmp" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(Dir)
        Dim L As New List(Of String) From {"[DESCRIPTION]", "CPU=CP121", "ROM=276", "ID=3", "", "[SECTION EQU]"}
        L.AddRange(Equs)
        L.Add("[SECTION TABNAMES]")
        L.AddRange(Tabs)
        If Extra IsNot Nothing Then L.AddRange(Extra)
        L.Add("[SECTION PROGRAM]")
        For i = 0 To Prog.Length - 1
            Dim P() As String = Prog(i).Split("|"c)
            L.Add((i + 1).ToString("00000") & CInt(P(0)).ToString("000") & " " & P(1))
        Next
        Dim F As String = IO.Path.Combine(Dir, "cmpl.tmp")
        IO.File.WriteAllLines(F, L, Text.Encoding.Default)
        Return F
    End Function

    ' A compiler on the shipped descriptor, or on a copy of it with Cambios (old, new) replaced.
    Private Shared Function NewCompiler(Msgs As List(Of String), ParamArray Cambios As String()) As Compila
        Dim C As New Compila("es-AR")
        AddHandler C.MsgCmpl, Sub(M) Msgs.Add(M)
        Dim Desc As String = Dsc
        If Cambios.Length > 0 Then
            Dim Texto As String = IO.File.ReadAllText(Dsc)
            For i = 0 To Cambios.Length - 1 Step 2
                Texto = Texto.Replace(Cambios(i), Cambios(i + 1))
            Next
            Desc = IO.Path.Combine(IO.Path.GetTempPath(), "dsc" & Guid.NewGuid.ToString("N") & ".dsc")
            IO.File.WriteAllText(Desc, Texto)
        End If
        Assert.True(C.LoadDescriptor(Desc))
        Return C
    End Function

    <Fact>
    Public Sub CompilarAhora_WritesTheBinaryAndTheListing()
        Dim Msgs As New List(Of String)
        Dim C = NewCompiler(Msgs)
        Dim F = Source({"Marcha = i0.0¨bool¨¨0¨-1¨-16777216¨0¨", "Motor = q0.1¨bool¨¨0¨-1¨-16777216¨0¨",
                        "Cuenta = m10¨int¨¨0¨-1¨-16777216¨0¨"},
                       {"Main", "Sub1"},
                       {"0|        LD      Marcha", "0|        ST      Motor", "0|        TON     tp2, 12.5",
                        "0|bucle:  INC     Cuenta", "0|        EQ      5, Cuenta", "0|        JMP     bucle",
                        "0|        CAL     Sub1", "0|        END", "1|Sub1:   MOV     I#16#00FF, m20", "1|        RET"})
        Assert.True(C.LoadFuente(F))
        Dim Ok As Boolean = C.CompilarAhora(True, True)
        Assert.True(Ok, C.UltimoError.Msg & " | " & String.Join(" / ", Msgs))
        Dim Bin As Byte() = IO.File.ReadAllBytes(IO.Path.ChangeExtension(F, ".bin"))
        ' Header: id, header size, ROM and model; the CRC of bytes 2 to the end in bytes 0-1.
        Assert.Equal(3, Bin(2))
        Assert.Equal(&H80, Bin(14))
        Assert.Equal(276, BitConverter.ToUInt16(Bin, &H12))
        Assert.Equal(121, BitConverter.ToUInt16(Bin, &H14))
        Dim Crc As Integer = New clsModBusRTUEth.clsCRC16().CRC16(Bin, Bin.Length, 2)
        Assert.Equal(Crc, Bin(0) Or CInt(Bin(1)) << 8)
        ' The code starts after the header with LD Marcha: the opcode of LD__DIG, and i0.0 as a bit address.
        Dim D As New ClassInstDesc.Descriptor
        D.CargaDescriptor(Dsc)
        Assert.Equal(D.Inst("LD").SubInstr("LD__DIG,").OpC, BitConverter.ToUInt16(Bin, &H80))
        Assert.Equal(D.OffsetAreaI * 16, BitConverter.ToUInt16(Bin, &H82))
        ' TON tp2, 12.5: the timer number and the time in tenths.
        Assert.Equal({2, 125}, {BitConverter.ToUInt16(Bin, &H8A), BitConverter.ToUInt16(Bin, &H8C)})
        ' JMP bucle goes back to INC at &H8E; CAL Sub1 to the first line of page Sub1.
        Assert.Equal(D.Inst("JMP").SubInstr("JMP__LBL,").OpC, BitConverter.ToUInt16(Bin, &H98))
        Assert.Equal(&H8E, BitConverter.ToUInt16(Bin, &H9A))
        Assert.Equal(&HA2, BitConverter.ToUInt16(Bin, &H9E))
        Assert.Equal(&HFF, BitConverter.ToUInt16(Bin, &HA4))
        Dim Dbg As String = IO.File.ReadAllText(IO.Path.Combine(IO.Path.GetDirectoryName(F), "cmpl.dbg"))
        Assert.Contains("JMP__LBL,", Dbg)
        Assert.Contains("#@0_9_-1_1", Dbg)
        Assert.Contains(Msgs, Function(M) M.Contains("BUCLE"))
        Assert.Contains("TON", C.AnalisisUsoInstrucciones())
    End Sub

    ' Compiles a program that must fail; gives the messages raised through MsgCmpl.
    Private Shared Function Fails(Prog As String(), ByRef C As Compila) As String
        Dim Msgs As New List(Of String)
        C = NewCompiler(Msgs)
        Assert.True(C.LoadFuente(Source({"Cuenta = m10¨int¨¨0¨-1¨-16777216¨0¨"}, {"Main"}, Prog)))
        Assert.False(C.CompilarAhora(True, True))
        Return String.Join(vbLf, Msgs)
    End Function

    <Fact>
    Public Sub CompilarAhora_ErrorsGiveTheMessageAndTheLine()
        Dim C As Compila = Nothing
        Dim M As String = Fails({"0|        LD      i0.0", "0|        FOO     Cuenta"}, C)
        Assert.Contains("Lin_2_0: ", M)
        Assert.Contains("FOO", M)
        Assert.Equal(2, C.UltimoError.NumLinea)
        Assert.Contains("tp99", Fails({"0|        TON     tp99, 1"}, C))
        Assert.Contains("Nadie", Fails({"0|        INC     Nadie"}, C))
        Assert.Contains("NOHAY", Fails({"0|        JMP     nohay"}, C).ToUpper)
        ' A descriptor allowing 4 bytes of program makes any program too big.
        Dim Said As New List(Of String)
        Dim S = NewCompiler(Said, "MaxBytecompilado=16384", "MaxBytecompilado=4")
        Assert.True(S.LoadFuente(Source({}, {"Main"}, {"0|        INC     m10", "0|        END"})))
        Assert.False(S.CompilarAhora(True, True))
        Assert.Contains(Said, Function(T) T.StartsWith("Lin_3_0: "))
    End Sub

    <Fact>
    Public Sub Variables_DirectAddressesAndModels()
        Dim C = NewCompiler(New List(Of String))
        Assert.True(C.EquAdd("Nivel = ai2¨int¨Nivel del tanque¨1¨-1¨-16777216¨0¨"))
        Assert.False(C.EquAdd("Malo = x12¨int¨¨0¨-1¨-16777216¨0¨"))
        Assert.False(C.EquAdd("Bit = m3.2¨lng¨¨0¨-1¨-16777216¨0¨"))
        Dim N = C.EQU.BuscaEQU("nivel")
        Assert.Equal(ClassEQU.ClassEQU.Area_de_EQU.AI, N.Area)
        Assert.Equal("Nivel del tanque", N.Desc)
        Assert.Equal(ClassEQU.ClassEQU.e_Ver_como.Hex_, N.Ver_como)
        Dim A = C.AnalArg("q0.3")
        Assert.True(A.IsBool)
        Assert.Equal(3, A.nBit)
        Assert.Equal(ClassEQU.ClassEQU.Tipo_de_EQU.x0, A.ModbusArea)
        Assert.Equal(C.Desc.OffsetAreaQ, A.DirecAbs)
        Assert.Equal(255, CInt(C.AnalArg("zz9").ModbusArea))
        Assert.Equal(-1, C.UltimoError.NumLinea)
        ' ai2 sits after V, M, I and Q; Modbus counts from 1.
        Assert.Equal(C.Desc.OffsetAreaAI + 2 + 1, C.EQU_ModbusAddress("Nivel"))
        Assert.Equal("Nivel", C.EQU_por_Dir(C.Desc.OffsetAreaAI + 2).Nombre)
        Assert.Contains("CP121", C.ListaModelosReconocibles())
        Assert.Contains("MOV", C.Instkeys)
        Assert.Contains("MOV__C16,INT,", C.BuscarInstruccion("mov"))
        ' With 32-bit counters, an instruction flagged to take the counter itself addresses ct3,
        ' not the doubled address of its value.
        Dim K = NewCompiler(New List(Of String), "TP_CT_32bit=False", "TP_CT_32bit=True",
                            "MOV" & vbTab & "384", "MOV" & vbTab & (384 Or ClassInstDesc.ClassInstruccion.e_Flags.CntAdmiteLectura))
        Dim F = Source({}, {"Main"}, {"0|        MOV     ct3, m20", "0|        END"})
        Assert.True(K.LoadFuente(F))
        Assert.True(K.CompilarAhora(True, True))
        Assert.Equal(K.Desc.OffsetAreaCT + 3, BitConverter.ToUInt16(IO.File.ReadAllBytes(IO.Path.ChangeExtension(F, ".bin")), &H82))
    End Sub

    <Fact>
    Public Sub CompilarAhora_PutsTheHmiMenuAfterTheCode()
        Dim C = NewCompiler(New List(Of String))
        Dim F = Source({"Cuenta = m10¨int¨¨0¨-1¨-16777216¨0¨"}, {"Main"}, {"0|        INC     Cuenta", "0|        END"},
                       {"[SECTION MENU]", "1111" & vbTab & "2222" & vbTab & "Cuenta", "[SECTION MENUITEMS]", "NIVEL" & vbTab & "TODOS" & vbTab & "Cuenta" & vbTab & "100" & vbTab & "NO"})
        Assert.True(C.LoadFuente(F))
        Assert.True(C.CompilarAhora(True, False))
        Dim Bin As Byte() = IO.File.ReadAllBytes(IO.Path.ChangeExtension(F, ".bin"))
        ' The code (INC with its address, END) is 6 bytes; the menu follows it.
        Dim MenuLng As Integer = BitConverter.ToUInt16(Bin, 12)
        Assert.True(MenuLng > 0)
        Assert.Equal(1111, BitConverter.ToUInt16(Bin, &H80 + 6))
        Dim M As New ClassStrMenu.MnStr
        AddHandler M.Dame_EQU_de, Sub(A As Integer, ByRef E As ClassEQU.ClassEQU.Modelo_EQU) E = C.EQU.BuscaEQU("Cuenta")
        Assert.True(M.Descompila(Bin, &H80 + 6))
        Assert.Equal("NIVEL", M(0).Msg)
        Assert.Equal(2222, M.PassAdmin)
    End Sub
End Class
