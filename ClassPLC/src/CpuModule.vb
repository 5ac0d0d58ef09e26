Imports System.IO

''' <summary>
''' Writes the binary image of a CP12x program. Layout (little endian): a header of OffsetJumps
''' bytes, the code, the HMI menu, the Modbus expansion records (10 bytes each), the TACCU table and
''' the analog configuration block (Block0). Header:
''' 0-1 CRC-16 of bytes 2 to the end, 2 PLC id, 3 COM2 parity (bits 0-1: n o e m) and two stop
''' bits (bit 2), 4-5 COM2 baud, 6-7 reply delays of COM1 and COM2, 8-9 image size, 10-11 date
''' (DOS format), 12-13 bytes after the code before the blocks (menu + expansions + TACCU),
''' 14 header size, 15 expansion count, 0x10 program password, 0x12 ROM, 0x14 model, 0x16 compiler
''' version, 0x18 flags (bit 0: program via Modbus), 0x1A/0x1C TACCU offset and length, 0x20
''' interrupt flags, 0x22-0x2F interrupt vectors, 0x30-0x3F encoder compare values, 0x40-0x4F four
''' blocks (offset, size).
''' </summary>
Public Class CpuModule
    Public Property ModPLC As Integer
    Public Property RomReq As Integer
    Public Property BuadiosCOM2 As Integer
    Public DemoraRtaCom(1) As Byte
    Public Property ParidadCOM2 As String = "n"
    Public Property StopBitsCOM2 As String = "1"
    Public Property OffsetJumps As Integer
    Public Property PassProg As Integer
    Public Property TACCU_lst As New List(Of Integer)
    Public Property CompiledMenu As New List(Of Byte)
    Public Property VersionCompilador As Integer
    Public Property ProgViaModbus As Boolean
    Public Property ExpModbus_bin As Byte() = {}
    Public Property Block0 As Byte() = {}
    Public Property NombreModelo As String
    Public ReadOnly Property PrgSize As Integer
        Get
            Return _PrgSize
        End Get
    End Property

    Public Event Nombre_del_modelo(ByVal Modelo As Integer)

    Private _PrgSize As Integer
    Private IntAddr() As Integer = {}, IntCmp() As Integer = {}, _IntFlags As UInt32

    Public Sub AddIntLst(ByVal Direccion As Integer(), ByVal VarDir As Integer(), ByVal EncCmp As Integer(), ByVal IntFlags As UInt32)
        IntAddr = Direccion : IntCmp = EncCmp : _IntFlags = IntFlags
    End Sub

    Public Sub SaveAsBin121(ByVal CodeBytes As Integer, ByVal MenuSize As Integer, ByVal SzExpMB As Integer, ByVal UseExp As Boolean,
                            ByVal Lines As Integer, ByVal Code As Byte(), ByVal IdPLC As Byte, ByVal FileName As String)
        RaiseEvent Nombre_del_modelo(ModPLC)
        Dim Img As New List(Of Byte)(New Byte(OffsetJumps - 1) {})
        Img.AddRange(Code.Take(CodeBytes))
        Img.AddRange(CompiledMenu.Take(MenuSize))
        Dim ExpCnt As Integer = If(UseExp, SzExpMB \ 10, 0)
        Img.AddRange(ExpModbus_bin.Take(ExpCnt * 10))
        Dim TaccuAt As Integer = Img.Count
        For Each T As Integer In TACCU_lst
            Img.AddRange(BitConverter.GetBytes(T))
        Next
        Dim BlockAt As Integer = Img.Count
        Img.AddRange(Block0)
        Dim B As Byte() = Img.ToArray
        PutHead(B, IdPLC, ParidadCOM2, StopBitsCOM2, BuadiosCOM2, DemoraRtaCom)
        Put(B, 12, BlockAt - OffsetJumps - CodeBytes)
        B(14) = CByte(OffsetJumps And &HFF)
        B(15) = CByte(ExpCnt)
        If OffsetJumps >= &H50 Then
            Put(B, &H10, PassProg And &HFFFF)
            Put(B, &H12, RomReq)
            Put(B, &H14, ModPLC)
            Put(B, &H16, VersionCompilador)
            Put(B, &H18, If(ProgViaModbus, 1, 0))
            Put(B, &H1A, TaccuAt)
            Put(B, &H1C, BlockAt - TaccuAt)
            Put(B, &H20, CInt(_IntFlags And &HFFFF))
            For i As Integer = 0 To Math.Min(IntAddr.Length, 7) - 1
                Put(B, &H22 + 2 * i, IntAddr(i))
            Next
            For i As Integer = 0 To Math.Min(IntCmp.Length, 4) - 1
                Array.Copy(BitConverter.GetBytes(IntCmp(i)), 0, B, &H30 + 4 * i, 4)
            Next
            Put(B, &H40, BlockAt)
            Put(B, &H42, Block0.Length)
        End If
        WriteWithCrc(B, FileName)
        _PrgSize = B.Length
    End Sub

    ''' <summary>Parity letters of the COM bytes, by their code in bits 0-1.</summary>
    Friend Const Paridades As String = "noem"

    ''' <summary>Bytes 2 to 11 of the header, shared by the CP12x and GSM images.</summary>
    Friend Shared Sub PutHead(ByVal B As Byte(), ByVal IdPLC As Byte, ByVal Paridad As String, ByVal StopBits As String, ByVal Baud As Integer, ByVal Demoras As Byte())
        B(2) = IdPLC
        B(3) = CByte(Math.Max(0, Paridades.IndexOf(Paridad.ToLower)) Or If(StopBits = "2", 4, 0))
        Put(B, 4, Baud And &HFFFF)
        B(6) = Demoras(0) : B(7) = Demoras(1)
        Put(B, 8, B.Length And &HFFFF)
        Put(B, 10, DosDate(Now))
    End Sub

    Friend Shared Sub Put(ByVal B As Byte(), ByVal At As Integer, ByVal V As Integer)
        B(At) = CByte(V And &HFF)
        B(At + 1) = CByte((V >> 8) And &HFF)
    End Sub

    Friend Shared Function DosDate(ByVal D As Date) As Integer
        Return ((D.Year - 1980) << 9) Or (D.Month << 5) Or D.Day
    End Function

    ''' <summary>Stores the CRC of bytes 2 to the end in bytes 0-1, as the patcher does, and writes the file.</summary>
    Friend Shared Sub WriteWithCrc(ByVal B As Byte(), ByVal FileName As String)
        Dim V As Integer = New clsModBusRTUEth.clsCRC16().CRC16(B, B.Length, 2)
        B(0) = CByte(V And &HFF)
        B(1) = CByte(V >> 8)
        File.WriteAllBytes(FileName, B)
    End Sub
End Class

''' <summary>Writes the image of a GSM module: a 16-byte header (as the CP12x one up to byte 11) and the code.</summary>
Public Class clsCPGSM
    Public Property BuadiosCOM2 As Integer
    Public DemoraRtaCom(1) As Byte
    Public Property ParidadCOM2 As String = "n"
    Public Property StopBitsCOM2 As String = "1"

    Public Sub SaveAsBin121(ByVal CodeBytes As Integer, ByVal Lines As Integer, ByVal Code As Byte(), ByVal IdPLC As Byte, ByVal FileName As String, ByVal Reserved As Integer)
        Dim B(16 + CodeBytes - 1) As Byte
        Array.Copy(Code, 0, B, 16, CodeBytes)
        CpuModule.PutHead(B, IdPLC, ParidadCOM2, StopBitsCOM2, BuadiosCOM2, DemoraRtaCom)
        CpuModule.WriteWithCrc(B, FileName)
    End Sub
End Class
