''' <summary>
''' Writes and reads back the binary image of a CP22x program: a header of OffsetJumps bytes
''' (at least &amp;H160), then the sections back to back in this order: Code, Menu, TACCU, ExpMB, ExpPA, ExpSE, COMs, Ints, QEI, GSM, AltFnc, AnalConf, Res4, Res5, Res6, Res7, Res8, Res9, XHead.
''' Header (little endian): 0-1 CRC-16 of bytes 2 to the end, 3 COM1 reply delay, 14-15 header
''' size, &amp;H10 program password, &amp;H12 ROM, &amp;H14 model, &amp;H16 compiler version (4 bytes),
''' &amp;H1A flags, &amp;H1C date (DOS format), from &amp;H20 one (offset, size) pair of UInt32 a
''' section, &amp;H15A offset of the TACCU table.
''' </summary>
Public Class clsCP22x
    ''' <summary>
    ''' Parallel-bus expansion modules (ClsExp_P), numbered from 0 without gaps: none, outputs only,
    ''' inputs only, inputs and outputs. The binary keeps the code less one.
    ''' </summary>
    Public Enum e_Modelo_P
        Ninguno = 0
        P1021 = 1
        P2031 = 2
        P2230 = 3
    End Enum

    ''' <summary>Serial-bus expansion modules; their models come from the expansion file (ClsExp_S).</summary>
    Public Enum e_Modelo_S
        Ninguno = 0
    End Enum

    Structure S_Encabezado22x
        Public IsValidHead As Boolean
        Public Flags As Integer
        Public _GSM_Presente, _GSM_Valido As Boolean
        Public _IOSCfg() As Byte
        Public FechaPr, Com2Cfg, Com3Cfg, Com4Cfg As String
        Public ExpsMB, ExpS, ExpP As Integer
        Public _RomReq, _ModPLC As Integer
        Public Password As UInt16
        Public szCode, _OffsetJumps, MenuSize As Integer
    End Structure

    Private Const SecTable As Integer = &H20, TaccuPtr As Integer = &H15A, MinHeader As Integer = &H160

    Public Property ModPLC As Integer
    Public Property RomReq As Integer
    Public Property DemCOM1 As Byte
    Public Property OffsetJumps As Integer
    Public Property Flags As Integer
    Public Property PassProg As Integer
    Public Property VersionCompilador As Integer
    Public Property PRG_bin As Byte() = {}
    Public Property LastErr As String = ""
    Public Property NombreModelo As String
    Public Property SizeCode As Integer
    Public Property SizeMenu As Integer
    Public Property SizeTACCU As Integer
    Public Property SizeExpMB As Integer
    Public Property SizeExpPA As Integer
    Public Property SizeExpSE As Integer
    Public Property SizeCOMs As Integer
    Public Property SizeInts As Integer
    Public Property SizeQEI As Integer
    Public Property SizeGSM As Integer
    Public Property SizeAltFnc As Integer
    Public Property SizeAnalConf As Integer
    Public Property SizeRes4 As Integer
    Public Property SizeRes5 As Integer
    Public Property SizeRes6 As Integer
    Public Property SizeRes7 As Integer
    Public Property SizeRes8 As Integer
    Public Property SizeRes9 As Integer
    Public Property SizeXHead As Integer
    Public Property CompiledCode As List(Of Byte)
    Public Property CompiledMenu As List(Of Byte)
    Public Property CompiledTACCU As List(Of Byte)
    Public Property CompiledExpMB As List(Of Byte)
    Public Property CompiledExpPA As List(Of Byte)
    Public Property CompiledExpSE As List(Of Byte)
    Public Property CompiledCOMs As List(Of Byte)
    Public Property CompiledInts As List(Of Byte)
    Public Property CompiledQEI As List(Of Byte)
    Public Property CompiledGSM As List(Of Byte)
    Public Property CompiledAltFnc As List(Of Byte)
    Public Property CompiledAnalConf As List(Of Byte)
    Public Property CompiledRes4 As List(Of Byte)
    Public Property CompiledRes5 As List(Of Byte)
    Public Property CompiledRes6 As List(Of Byte)
    Public Property CompiledRes7 As List(Of Byte)
    Public Property CompiledRes8 As List(Of Byte)
    Public Property CompiledRes9 As List(Of Byte)
    Public Property CompiledXHead As List(Of Byte)

    Public Event Nombre_del_modelo(ByVal Modelo As Integer)

    Public Function SaveAsBin22x(ByVal FileName As String) As Boolean
        RaiseEvent Nombre_del_modelo(ModPLC)
        If OffsetJumps < MinHeader Then
            LastErr = "(X) CP22x header must be at least " & MinHeader & " bytes; the descriptor gives " & OffsetJumps
            Return False
        End If
        Dim Sizes() As Integer = {SizeCode, SizeMenu, SizeTACCU, SizeExpMB, SizeExpPA, SizeExpSE, SizeCOMs, SizeInts, SizeQEI, SizeGSM, SizeAltFnc, SizeAnalConf, SizeRes4, SizeRes5, SizeRes6, SizeRes7, SizeRes8, SizeRes9, SizeXHead}
        Dim Lists() As List(Of Byte) = {CompiledCode, CompiledMenu, CompiledTACCU, CompiledExpMB, CompiledExpPA, CompiledExpSE, CompiledCOMs, CompiledInts, CompiledQEI, CompiledGSM, CompiledAltFnc, CompiledAnalConf, CompiledRes4, CompiledRes5, CompiledRes6, CompiledRes7, CompiledRes8, CompiledRes9, CompiledXHead}
        Dim Img As New List(Of Byte)(New Byte(OffsetJumps - 1) {})
        Dim Starts(Sizes.Length - 1) As Integer
        For i As Integer = 0 To Sizes.Length - 1
            Starts(i) = Img.Count
            ' A section takes its declared size: its list may hold more, or less (then zeros).
            Dim L As List(Of Byte) = If(Lists(i), New List(Of Byte))
            Img.AddRange(L.Take(Sizes(i)))
            If L.Count < Sizes(i) Then Img.AddRange(New Byte(Sizes(i) - L.Count - 1) {})
        Next
        Dim B As Byte() = Img.ToArray
        B(3) = DemCOM1
        CpuModule.Put(B, 14, OffsetJumps)
        CpuModule.Put(B, &H10, PassProg And &HFFFF)
        CpuModule.Put(B, &H12, RomReq)
        CpuModule.Put(B, &H14, ModPLC)
        Array.Copy(BitConverter.GetBytes(VersionCompilador), 0, B, &H16, 4)
        CpuModule.Put(B, &H1A, Flags)
        CpuModule.Put(B, &H1C, CpuModule.DosDate(Now))
        For i As Integer = 0 To Sizes.Length - 1
            Array.Copy(BitConverter.GetBytes(Starts(i)), 0, B, SecTable + 8 * i, 4)
            Array.Copy(BitConverter.GetBytes(Sizes(i)), 0, B, SecTable + 8 * i + 4, 4)
        Next
        Array.Copy(BitConverter.GetBytes(Starts(2)), 0, B, TaccuPtr, 4)
        PRG_bin = B
        Try
            CpuModule.WriteWithCrc(B, FileName)
        Catch ex As Exception
            LastErr = "(X) " & ex.Message
            Return False
        End Try
        Return True
    End Function

    Private Shared Function Sec(ByVal B As Byte(), ByVal i As Integer) As Byte()
        Dim At As Integer = BitConverter.ToInt32(B, SecTable + 8 * i), N As Integer = BitConverter.ToInt32(B, SecTable + 8 * i + 4)
        If N <= 0 Or At + N > B.Length Then Return {}
        Return B.Skip(At).Take(N).ToArray
    End Function

    ''' <summary>The header of an image written by SaveAsBin22x; IsValidHead tells whether it is one.</summary>
    Public Function Head_from_bin(ByVal B As Byte()) As S_Encabezado22x
        Dim H As New S_Encabezado22x
        If B Is Nothing OrElse B.Length < MinHeader Then Return H
        Dim V As Integer = New clsModBusRTUEth.clsCRC16().CRC16(B, B.Length, 2)
        H._OffsetJumps = BitConverter.ToUInt16(B, 14)
        H.IsValidHead = B(0) = (V And &HFF) And B(1) = (V >> 8) And H._OffsetJumps >= MinHeader And H._OffsetJumps <= B.Length
        H.Password = BitConverter.ToUInt16(B, &H10)
        H._RomReq = BitConverter.ToUInt16(B, &H12)
        H._ModPLC = BitConverter.ToUInt16(B, &H14)
        H.Flags = BitConverter.ToUInt16(B, &H1A)
        Dim D As Integer = BitConverter.ToUInt16(B, &H1C)
        H.FechaPr = (D And 31).ToString("00") & "/" & ((D >> 5) And 15).ToString("00") & "/" & ((D >> 9) + 1980).ToString
        H.szCode = BitConverter.ToInt32(B, SecTable + 4)
        H.MenuSize = BitConverter.ToInt32(B, SecTable + 12)
        H.ExpsMB = BitConverter.ToInt32(B, SecTable + 3 * 8 + 4) \ 10
        H.ExpP = BitConverter.ToInt32(B, SecTable + 4 * 8 + 4)
        H._IOSCfg = Sec(B, 5)
        H.ExpS = If(H._IOSCfg.Length > 0, H._IOSCfg(0), 0)
        ' COM records of 6 bytes from COM2 on: 3-byte baud, 0, delay, parity (bits 0-1), stop bits (bit 2).
        Dim Coms() As Byte = Sec(B, 6), Cfg(2) As String
        For p As Integer = 0 To 2
            Cfg(p) = ""
            If Coms.Length >= 6 * (p + 1) Then
                Dim R As Integer = 6 * p
                Cfg(p) = (CInt(Coms(R)) Or CInt(Coms(R + 1)) << 8 Or CInt(Coms(R + 2)) << 16).ToString & "," & CpuModule.Paridades(Coms(R + 5) And 3) & "," & If((Coms(R + 5) And 4) <> 0, "2", "1")
            End If
        Next
        H.Com2Cfg = Cfg(0) : H.Com3Cfg = Cfg(1) : H.Com4Cfg = Cfg(2)
        Return H
    End Function
End Class
