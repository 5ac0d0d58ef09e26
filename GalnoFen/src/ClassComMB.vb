Imports ClassPLC.clsCP22x
Imports ClassInstDesc.Descriptor
Imports ClassCDirective

Public Class ClsExp_P
    ''' <summary>
    ''' Seven slots, indices 0 to 6; assigning Nothing stores the enum's zero value.
    ''' </summary>
    Private Exps(6) As e_Modelo_P
    ''' <summary>
    ''' Rows are e_Areas (I, Q, AI, AQ) and columns are model values 0 to 5; each cell is what
    ''' IO_Size reports for that pair, and the AI and AQ rows are all zero.
    ''' </summary>
    Private Tabla_Capacidades(3, 5) As Object
    Private _Desc As ClassInstDesc.Descriptor

    Public Sub New()
        Dim i As Integer

        For i = 0 To Exps.Length - 1
            Exps(i) = Nothing
        Next
        Tabla_Capacidades(0, 0) = 0 : Tabla_Capacidades(1, 0) = 0 : Tabla_Capacidades(2, 0) = 0 : Tabla_Capacidades(3, 0) = 0
        Tabla_Capacidades(0, 1) = 0 : Tabla_Capacidades(1, 1) = 1 : Tabla_Capacidades(2, 1) = 0 : Tabla_Capacidades(3, 1) = 0
        Tabla_Capacidades(0, 2) = 1 : Tabla_Capacidades(1, 2) = 0 : Tabla_Capacidades(2, 2) = 0 : Tabla_Capacidades(3, 2) = 0
        Tabla_Capacidades(0, 3) = 1 : Tabla_Capacidades(1, 3) = 1 : Tabla_Capacidades(2, 3) = 0 : Tabla_Capacidades(3, 3) = 0
        Tabla_Capacidades(0, 4) = 2 : Tabla_Capacidades(1, 4) = 0 : Tabla_Capacidades(2, 4) = 0 : Tabla_Capacidades(3, 4) = 0
        Tabla_Capacidades(0, 5) = 0 : Tabla_Capacidades(1, 5) = 2 : Tabla_Capacidades(2, 5) = 0 : Tabla_Capacidades(3, 5) = 0
    End Sub

    Default Public Property IO_Exp(nSlot) As e_Modelo_P
        Get
            ' Slots at or above the descriptor's ExpPar count read as Nothing and ignore writes,
            ' so the usable range can be narrower than the seven-element array.
            If nSlot < 0 Or nSlot >= _Desc.ParaCmpl.ExpPar Then Return Nothing
            Return Exps(nSlot)
        End Get
        Set(value As e_Modelo_P)
            If nSlot < 0 Or nSlot >= _Desc.ParaCmpl.ExpPar Then Return
            Exps(nSlot) = value
        End Set
    End Property

    Public Enum e_Areas
        I = 0
        Q
        AI
        AQ
    End Enum
    Public ReadOnly Property IO_Size(Model As e_Modelo_P, Area As e_Areas) As Integer
        Get
            ' Values outside the enum's count, taken as starting at zero, give 0 rather than an
            ' index error. Example: IO_Size(4, e_Areas.I) reads Tabla_Capacidades(0, 4) and
            ' returns 2.
            If Model < 0 Or Model >= [Enum].GetValues(GetType(e_Modelo_P)).Length Then Return 0
            If Area < 0 Or Area >= [Enum].GetValues(GetType(e_Areas)).Length Then Return 0
            Return Tabla_Capacidades(Area, Model)
        End Get
    End Property


    ''' <summary>
    ''' Reading compiles the current slots into the 71-byte block; writing decodes such a block back
    ''' into the slots and ignores any other length.
    ''' </summary>
    Public Property BinaryCfg As Byte()
        Get
            Return CompileIO()
        End Get
        Set(value As Byte())
            Decompile(value)
        End Set
    End Property

    Public Sub Clear()
        Dim i As Integer

        For i = 0 To Exps.Length - 1
            Exps(i) = Nothing
        Next
    End Sub

#Region "Save/Load"

    Public Function PackForSave() As String
        Dim i As Integer
        Dim Sal As String = ""
        Dim S As String
        Dim Val As Integer

        ' Only the first ExpPar slots are written, each as its numeric enum value followed by a
        ' tab, and one line break ends the row.
        For i = 0 To _Desc.ParaCmpl.ExpPar - 1
            S = Exps(i).ToString
            Val = [Enum].Parse(GetType(e_Modelo_P), S)
            Sal &= Val.ToString & Chr(9)
        Next
        Return Sal & vbNewLine
    End Function

    'Carga de parametros
    Public Function CompileIO() As Byte()
        ' The upper bound Exps.Length * 10 gives 71 bytes: ten per slot for seven slots, plus a
        ' final byte holding the count of configured slots.
        Dim C(Exps.Length * 10) As Byte
        Dim i, x As Integer
        Dim B As Byte()
        Dim Offset As Integer
        Dim Count As Byte

        Count = 0
        For i = 0 To Exps.Length - 1
            x = i * 10
            ' Each slot's ten bytes are a two-byte model code, a three-byte output word address
            ' with a zero byte, and a three-byte input word address with a zero byte; a model
            ' without outputs or inputs fills that half with 255.
            Select Case Exps(i)
                Case e_Modelo_P.P2230
                    B = BitConverter.GetBytes(2)
                    C(x + 0) = B(0) : C(x + 1) = B(1) 'Modelo
                    'Areas de Entradas y Salidas
                    Offset = _Desc.CantQ \ 16
                    ' Offset is the number of 16-bit words the local outputs take, rounded up,
                    ' past the start of the output area, and each slot then claims two words.
                    ' Example: CantQ 20 gives 1 plus 1 for the remainder, OffsetAreaQ 100 makes
                    ' 102, and slot 3 adds 6 for 108.
                    If (_Desc.CantQ Mod 16) <> 0 Then Offset += 1
                    Offset += _Desc.OffsetAreaQ
                    Offset += (i * 2)
                    B = BitConverter.GetBytes(Offset)
                    ' Only the low three bytes of the address are kept, least significant first on
                    ' little-endian machines.
                    C(x + 2) = B(0) : C(x + 3) = B(1) : C(x + 4) = B(2)
                    C(x + 5) = 0                            'FV

                    ' Inputs use the same rule with CantI and OffsetAreaI, so a slot's input and
                    ' output addresses advance together.
                    Offset = _Desc.CantI \ 16
                    If (_Desc.CantI Mod 16) <> 0 Then Offset += 1
                    Offset += _Desc.OffsetAreaI
                    Offset += (i * 2)
                    B = BitConverter.GetBytes(Offset)
                    C(x + 6) = B(0) : C(x + 7) = B(1) : C(x + 8) = B(2)
                    C(x + 9) = 0                            'FV
                    Count += 1
                ' This model carries only the input address; its output half is filled with 255.
                Case e_Modelo_P.P2031
                    B = BitConverter.GetBytes(1)
                    C(x + 0) = B(0) : C(x + 1) = B(1) 'Modelo
                    'Areas de Entradas y Salidas
                    Offset = _Desc.CantI \ 16
                    If (_Desc.CantI Mod 16) <> 0 Then Offset += 1
                    Offset += _Desc.OffsetAreaI
                    Offset += (i * 2)
                    B = BitConverter.GetBytes(Offset)
                    C(x + 2) = 255 : C(x + 3) = 255 : C(x + 4) = 255 : C(x + 5) = 255
                    C(x + 6) = B(0) : C(x + 7) = B(1) : C(x + 8) = B(2)
                    C(x + 9) = 0                            'FV
                    Count += 1
                ' This model carries only the output address; its input half is filled with 255.
                Case e_Modelo_P.P1021
                    B = BitConverter.GetBytes(0)
                    C(x + 0) = B(0) : C(x + 1) = B(1) 'Modelo
                    'Areas de Entradas y Salidas
                    Offset = _Desc.CantQ \ 16
                    If (_Desc.CantQ Mod 16) <> 0 Then Offset += 1
                    Offset += _Desc.OffsetAreaQ
                    Offset += (i * 2)
                    B = BitConverter.GetBytes(Offset)
                    C(x + 2) = B(0) : C(x + 3) = B(1) : C(x + 4) = B(2)
                    C(x + 5) = 0                            'FV
                    C(x + 6) = 255 : C(x + 7) = 255 : C(x + 8) = 255 : C(x + 9) = 255
                    Count += 1
                ' Unset or unknown models get code -1, written as 255, 255, and all eight address
                ' bytes become 255; they are not counted.
                Case Else
                    B = BitConverter.GetBytes(-1) 'No Cfg
                    C(x + 0) = B(0) : C(x + 1) = B(1) 'Modelo
                    C(x + 2) = 255 : C(x + 3) = 255 : C(x + 4) = 255 : C(x + 5) = 255
                    C(x + 6) = 255 : C(x + 7) = 255 : C(x + 8) = 255 : C(x + 9) = 255
            End Select
        Next
        ' The count goes in the last byte, so a block with no configured slot is still 71 bytes
        ' long and ends in 0.
        C(C.Length - 1) = Count
        CompileIO = C
    End Function

    'Carga de parametros
    Public Function CompileIOHex() As String
        Dim C(Exps.Length * 6 - 1) As Byte
        Dim i As Integer
        Dim S As String

        ' The buffer sized above is replaced by the 71-byte result of CompileIO.
        C = CompileIO()

        S = ""
        ' A first byte of 255 means slot 0 has the not-configured code, and then no hex is
        ' produced even if later slots are set; otherwise every byte, the count included, becomes
        ' two uppercase hex digits.
        If C(0) = 255 Then Return S 'No tiene ja expansiones
        For i = 0 To C.Length - 1
            S &= C(i).ToString("X2")
        Next
        CompileIOHex = S
    End Function

    Public Sub SetDescriptor(ByRef Desc As ClassInstDesc.Descriptor)
        _Desc = Desc
    End Sub

    Public Function LoadExps(FileName As String) As Boolean
        Dim SR As IO.StreamReader
        Dim Loaded As String

        ' A missing file returns False and leaves the slots as they were.
        If Not IO.File.Exists(FileName) Then Return False
        SR = New IO.StreamReader(FileName, System.Text.Encoding.Default)
        Loaded = SR.ReadToEnd
        SR.Close()
        Return UnpackFile(Loaded)
    End Function

    Public Function SaveExps(FileName As String) As Boolean
        Dim SW As IO.StreamWriter
        Dim S As String

        Try
            ' Any error from deleting the old file is swallowed; the writer then creates or
            ' overwrites it.
            IO.File.Delete(FileName)
        Catch ex As Exception

        End Try

        SW = New IO.StreamWriter(FileName, False, System.Text.Encoding.Default)
        S = PackForSave()
        SW.Write(S)
        SW.Close()
        Return True
    End Function

    Public Function UnpackFile(Loaded As String) As Boolean
        Dim Rows() As String
        Dim Row As String
        Dim Pos As Integer
        Dim i As Integer

        ' Twelve tabs are appended so Rows has enough entries when the text holds fewer fields
        ' than ExpPar; the padding becomes empty fields that load as -1.
        Loaded &= vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab
        ' Text up to the first closing bracket is skipped as a header; without a bracket IndexOf
        ' returns -1 and the whole text is kept.
        Pos = Loaded.IndexOf("]") 'Pasamos el encabezado
        Loaded = Loaded.Substring(Pos + 1)
        Rows = Split(Loaded, vbTab)
        For i = 0 To _Desc.ParaCmpl.ExpPar - 1
            Row = Rows(i)
            ' Trimming also drops the line break PackForSave puts after the last tab. Example: 2,
            ' tab, 0, tab, line break splits into 2, 0 and a break-only field that becomes -1.
            Row = Row.Trim
            If Row = "" Then Row = "-1"
            ' The number is stored directly as the enum value; a non-numeric field makes CInt
            ' throw.
            Exps(i) = CInt(Row)
        Next
        Return True
    End Function

    Private Sub Decompile(B As Byte())
        Dim x As Integer

        ' Only a 71-byte block, the size CompileIO produces, is read; any other length leaves the
        ' slots unchanged.
        If B.Length <> 71 Then Exit Sub
        For x = 0 To 6
            ' Each slot takes the low byte of its model code plus one; the address bytes and the
            ' trailing count are not read. Example: a code of 2 sets the slot to 3.
            Exps(x) = B(x * 10) + 1
        Next
    End Sub
#End Region
End Class

Public Class ClsExp_S
    ''' <summary>
    ''' Number of leading entries with a non-empty Name, refreshed by Count, IO_Exps and UnpackFile.
    ''' </summary>
    Private _ExpCount As Int16
    Private CompiledBytes As Byte()
    Private ExpBin As s_IO_Bin
    Private ExpS(6) As s_ExpS
    Private _Desc As ClassInstDesc.Descriptor

    ''' <summary>
    ''' Every record starts with model -1 and an empty Name, so Count is 0 until entries are named.
    ''' </summary>
    Public Sub New()
        Dim i As Integer
        For i = 0 To 6
            ExpS(i).Model = -1
            ExpS(i).BIOS = 0
            ExpS(i).Desc.En = ""
            ExpS(i).Desc.Es = ""
            ExpS(i).Desc.Pt = ""
            ExpS(i).Func = 0
            ExpS(i).FuncName = ""
            ExpS(i).Name = ""
            ExpS(i).Reads.WordCount = 0
            ExpS(i).Writes.WordCount = 0
        Next
    End Sub

    Public Structure s_Descrip
        Public Es As String
        Public En As String
        Public Pt As String
    End Structure
    Public Structure s_ReadsWrites
        Public WordCount As Int16
        Public Org As Int16
        Public Dst As Int16
    End Structure

    ''' <summary>
    ''' One expansion record; Reads and Writes each hold a word count and two addresses, and BIOS is
    ''' kept as text but compiled as a 16-bit number.
    ''' </summary>
    Public Structure s_ExpS
        Public Name As String
        Public Model As Int16
        Public Func As Int16
        Public FuncName As String
        Public Reads As s_ReadsWrites
        Public Writes As s_ReadsWrites
        Public BIOS As String
        Public Desc As s_Descrip
    End Structure

    Public Property IO_Exps As s_ExpS()
        Get
            Return ExpS
        End Get
        Set(value As s_ExpS())
            Dim i As Integer
            ' The array is taken as given, and counting stops at the first empty Name, so named
            ' entries after a gap are not counted.
            ExpS = value
            _ExpCount = 0
            For i = 0 To value.Length - 1
                If value(i).Name = "" Then Exit Property
                _ExpCount += 1
            Next
        End Set
    End Property
    Default Public Property IO_Exp(Index As Integer) As s_ExpS
        Get
            ' The indexers accept only indices below the descriptor's ExpSer.
            If Index < 0 Or Index >= _Desc.ParaCmpl.ExpSer Then Return Nothing
            Return ExpS(Index)
        End Get
        Set(value As s_ExpS)
            If Index < 0 Or Index >= _Desc.ParaCmpl.ExpSer Then Exit Property
            ExpS(Index) = value
        End Set
    End Property
    Public Property IO_Model(Index As Integer) As Int16
        Get
            ' Out-of-range reads return Nothing, which arrives as 0 for Int16.
            If Index < 0 Or Index >= _Desc.ParaCmpl.ExpSer Then Return Nothing
            Return ExpS(Index).Model
        End Get
        Set(value As Int16)
            If Index < 0 Or Index >= _Desc.ParaCmpl.ExpSer Then Exit Property
            ExpS(Index).Model = value
        End Set
    End Property
    Public ReadOnly Property GetCompiled As Byte()
        Get
            Return CompileIO()
        End Get
    End Property
    Public ReadOnly Property Count As Integer
        Get
            Dim i As Integer
            ' Counting restarts on each read and stops at the first empty Name, so the result is
            ' the length of the leading named run.
            _ExpCount = 0
            For i = 0 To ExpS.Length - 1
                If ExpS(i).Name = "" Then Return _ExpCount
                _ExpCount += 1
            Next
            Return _ExpCount
        End Get
    End Property

    Public Structure s_IO_Cfg
        Public Bytes As Byte()
    End Structure
    ''' <summary>
    ''' Mirrors the 24-byte entry that CompileIO writes field by field, with the two word counts as
    ''' single bytes at offsets 14 and 15.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(Runtime.InteropServices.LayoutKind.Explicit)>
    Public Structure s_IO_Bin
        <System.Runtime.InteropServices.FieldOffset(0)>
        Public Model As Int16
        <System.Runtime.InteropServices.FieldOffset(2)>
        Public Func As Int16
        <System.Runtime.InteropServices.FieldOffset(4)>
        Public BIOS As Int16
        <System.Runtime.InteropServices.FieldOffset(6)>
        Public RdOrg As Int16
        <System.Runtime.InteropServices.FieldOffset(8)>
        Public RdDst As Int16
        <System.Runtime.InteropServices.FieldOffset(10)>
        Public WrOrg As Int16
        <System.Runtime.InteropServices.FieldOffset(12)>
        Public WrDst As Int16
        <System.Runtime.InteropServices.FieldOffset(14)>
        Public RdCount As Byte
        <System.Runtime.InteropServices.FieldOffset(15)>
        Public WrCount As Byte
        <System.Runtime.InteropServices.FieldOffset(16)>
        Public Flags As Int16
        <System.Runtime.InteropServices.FieldOffset(18)>
        Public Reserv1 As Int16
        <System.Runtime.InteropServices.FieldOffset(20)>
        Public Reserv2 As Int16
        <System.Runtime.InteropServices.FieldOffset(22)>
        Public Reserv3 As Int16
    End Structure

#Region "Compilar Bytes"
    Public Function CompileIO() As Byte()
        Dim i As Integer
        Dim S As s_ExpS
        Dim Sal = New List(Of Byte)
        Dim B As s_IO_Bin

        ' The count is refreshed here through Count, so entries set through the indexer are
        ' included.
        If Count = 0 Then Return Nothing
        ' The header is the entry count as one byte and a zero byte, followed by 24 bytes per
        ' entry. Example: three named entries give 2 + 72 = 74 bytes.
        Sal.Add(Count)
        Sal.Add(0)
        For i = 0 To Count - 1
            S = ExpS(i)
            Sal.AddRange(BitConverter.GetBytes(S.Model))
            Sal.AddRange(BitConverter.GetBytes(S.Func))
            ' BIOS is converted from text to a 16-bit value, so it must hold a number in Int16
            ' range or the conversion throws.
            Sal.AddRange(BitConverter.GetBytes(CShort(S.BIOS)))
            Sal.AddRange(BitConverter.GetBytes(S.Reads.Org))
            Sal.AddRange(BitConverter.GetBytes(S.Reads.Dst))
            Sal.AddRange(BitConverter.GetBytes(S.Writes.Org))
            Sal.AddRange(BitConverter.GetBytes(S.Writes.Dst))
            ' Word counts are added as single bytes, so each must lie between 0 and 255.
            Sal.Add(S.Reads.WordCount)
            Sal.Add(S.Writes.WordCount)
            ' Flags are written as 0 and the three reserved words as -1, which appears as FF FF
            ' each.
            Sal.AddRange(BitConverter.GetBytes(CShort(0)))
            Sal.AddRange(BitConverter.GetBytes(CShort(-1)))
            Sal.AddRange(BitConverter.GetBytes(CShort(-1)))
            Sal.AddRange(BitConverter.GetBytes(CShort(-1)))
        Next
        Return Sal.ToArray
    End Function

    Public Function CompileIOHex() As String
        Dim B As Byte()
        Dim i As Integer

        i = Count()
        B = CompileIO()
        ' With no named entries CompileIO returns Nothing and the hex string is empty.
        If IsNothing(B) Then Return ""
        Dim Sal = ""
        For i = 0 To B.Length - 1
            Sal &= B(i).ToString("X2")
        Next
        Return Sal
    End Function

    Public Sub SetDescriptor(ByRef Desc As ClassInstDesc.Descriptor)
        _Desc = Desc
    End Sub

    Public Function LoadExps(FileName As String) As Boolean
        Dim SR As IO.StreamReader
        Dim Loaded As String

        If Not IO.File.Exists(FileName) Then Return False
        SR = New IO.StreamReader(FileName, System.Text.Encoding.Default)
        Loaded = SR.ReadToEnd
        SR.Close()
        UnpackFile(Loaded)
        ' Success means at least one row was accepted.
        Return _ExpCount > 0
    End Function

    Public Function SaveExps(FileName As String) As Boolean
        Dim SW As IO.StreamWriter
        Dim S As String

        Try
            IO.File.Delete(FileName)
        Catch ex As Exception

        End Try

        SW = New IO.StreamWriter(FileName, False, System.Text.Encoding.Default)
        S = PackForSave()
        SW.Write(S)
        SW.Close()
        Return True
    End Function

    Public Function PackForSave() As String
        Dim i As Integer
        Dim F As s_ExpS
        Dim S As String
        Dim Sal = ""

        ' Each named entry becomes one row of 18 semicolon-terminated fields ending in a line
        ' break; fields 11 to 17 are left empty, so the descriptions read from fields 15 to 17
        ' come back empty.
        For i = 0 To Count - 1
            F = ExpS(i)
            S = F.Name & ";"
            S &= F.Model.ToString & ";"
            S &= F.Func.ToString & ";"
            S &= F.FuncName & ";"
            S &= F.Reads.WordCount.ToString & ";"
            S &= F.Reads.Org.ToString() & ";"
            S &= F.Reads.Dst.ToString() & ";"
            S &= F.Writes.WordCount.ToString & ";"
            S &= F.Writes.Org.ToString & ";"
            S &= F.Writes.Dst.ToString() & ";"
            S &= F.BIOS & ";"
            S &= ";"        'No me sirve 12
            S &= ";"        'No me sirve 13
            S &= ";"        'No me sirve 14
            S &= ";"        'No me sirve 15
            S &= ";"        'No me sirve 16
            S &= ";"        'No me sirve 17
            S &= ";"        'No me sirve 18
            S &= vbNewLine
            Sal &= S
        Next
        Return Sal
    End Function
  
    Public Sub UnpackFile(Loaded As String)
        Dim Rows() As String
        Dim Row() As String
        Dim i As Integer
        Dim Campos As s_ExpS
        Dim Stmp As String

        ' The count is reset here and grows by one for each accepted row, which also picks the
        ' next array slot.
        _ExpCount = 0
        Rows = Split(Loaded, vbNewLine)
        For i = 0 To Rows.Length - 1
            ' Lines starting with a semicolon, lines without a name and lines with fewer than 18
            ' fields are skipped, so a header row can be marked with a leading semicolon.
            If Rows(i).StartsWith(";") Then Continue For
            Row = Split(Rows(i), ";")
            Campos.Name = Row(0).Trim
            If Campos.Name = "" Then Continue For

            If Row.Length < 18 Then Continue For
            ' Numeric fields are converted implicitly from text to Int16, so a non-numeric value
            ' throws and stops the load.
            Campos.Model = Row(1).Trim
            Campos.Func = Row(2).Trim
            Campos.FuncName = Row(3).Trim
            Campos.Reads.WordCount = Row(4).Trim
            Stmp = Row(5).Trim
            ' A question mark in an address field is stored as -2.
            If Stmp = "?" Then Stmp = -2
            Campos.Reads.Org = Stmp
            Stmp = Row(6).Trim
            If Stmp = "?" Then Stmp = -2
            Campos.Reads.Dst = Stmp
            Campos.Writes.WordCount = Row(7).Trim
            Stmp = Row(8).Trim
            If Stmp = "?" Then Stmp = -2
            Campos.Writes.Org = Stmp
            Stmp = Row(9).Trim
            If Stmp = "?" Then Stmp = -2
            Campos.Writes.Dst = Stmp
            Campos.BIOS = Row(10).Trim
            ' Fields 11 to 14 are not read; fields 15 to 17 hold the Es, En and Pt descriptions.
            Campos.Desc.Es = Row(15).Trim
            Campos.Desc.En = Row(16).Trim
            Campos.Desc.Pt = Row(17).Trim
            ExpS(_ExpCount) = Campos
            _ExpCount += 1
        Next
        ' Slots past the loaded rows get an empty Name so Count stops at the last loaded entry;
        ' their other fields keep older values.
        For i = _ExpCount To ExpS.Length - 1
            ExpS(i).Name = ""
        Next
    End Sub
#End Region
End Class

''' <summary>
''' Pairs region directives line by line to produce editor fold markers.
''' </summary>
Public Class RegionFoldingStrategy
    Implements ICSharpCode.TextEditor.Document.IFoldingStrategy

    Public Function GenerateFoldMarkers(document As ICSharpCode.TextEditor.Document.IDocument, fileName As String, parseInformation As Object) As System.Collections.Generic.List(Of ICSharpCode.TextEditor.Document.FoldMarker)
        Dim list As List(Of ICSharpCode.TextEditor.Document.FoldMarker) = New List(Of ICSharpCode.TextEditor.Document.FoldMarker)()
        ' The stack holds line numbers of open regions, so each end directive closes the nearest
        ' open one and nested regions fold correctly.
        Dim myStack As New Stack(Of Integer)()
        Dim i As Integer = 0
        While i < document.TotalNumberOfLines
            Dim lineSegment As Object = document.GetLineSegment(i)
            Dim ll As Integer = document.TextLength
            Dim o As Integer = lineSegment.Offset
            ' Leading spaces and tabs are skipped; reaching the end of the text ends the scan.
            While o < ll AndAlso (document.GetCharAt(o) = " "c OrElse document.GetCharAt(o) = ControlChars.Tab)
                o += 1
            End While
            If o = ll Then
                Exit While
            End If
            Dim col As Integer = o - lineSegment.Offset
            If document.GetCharAt(o) = "#"c Then
                Dim r As String = document.GetText(o, lineSegment.Length - col)
                ' Matching is case-insensitive and needs the directive at the start of the
                ' indented line; only the spelling without a space, #endregion, closes a region.
                If r.ToLower.StartsWith("#region") Then
                    myStack.Push(i)
                End If
                ' An end with no open region is ignored, and regions never closed produce no
                ' marker.
                If r.ToLower.StartsWith("#endregion") AndAlso myStack.Count > 0 Then
                    Dim start As Integer = myStack.Pop()
                    ' The fold runs from the end of the start line to just past the end
                    ' directive's text. Example: an end directive at column 4 gives an end column
                    ' of 4 + 10 = 14.
                    list.Add(New ICSharpCode.TextEditor.Document.FoldMarker(document, start, document.GetLineSegment(start).Length, i, col + "#endregion".Length))
                End If
            End If
            i += 1
        End While
        Return list

    End Function

    ''' <summary>
    ''' Interface entry point that writes an empty debug line and delegates to the public method.
    ''' </summary>
    Private Function ICSharpCode_TextEditor_Document_IFoldingStrategy_GenerateFoldMarkers(document As ICSharpCode.TextEditor.Document.IDocument, fileName As String, parseInformation As Object) As List(Of ICSharpCode.TextEditor.Document.FoldMarker) Implements ICSharpCode.TextEditor.Document.IFoldingStrategy.GenerateFoldMarkers
        Debug.Print("")
        Return GenerateFoldMarkers(document, fileName, parseInformation)
    End Function
End Class
