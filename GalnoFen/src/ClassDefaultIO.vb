' Fills the EQU table of the Compila instance given to the constructor with default I/O entries,
' built from the counts and variables in its Desc. AddIO tests each flag of the section mask and
' calls the matching builder. Digital inputs and outputs are made as consecutive bits packed
' sixteen to a word. Analog inputs come from the named AI variables in Desc, or from a numbered
' set when none is named. Each builder reads its area through EQUsDelArea and adds through
' EQU.AddEQU, and its names and descriptions follow the language prefix of the application
' culture.
Option Strict On
Option Explicit On
Imports CompilaCPx
Imports ClassEQU
Imports ClassEQU.ClassEQU
Imports Desc_Inst = ClassInstDesc
Public Class ClassDefaultIO
    ''' <summary>
    ''' Every builder reads from and writes to this one instance, so entries added here are
    ''' immediately seen by later EQUsDelArea and EQU.Count calls.
    ''' </summary>
    Private _CMPL As Compila
    Public Sub New(ByRef CMPL As Compila)
        _CMPL = CMPL
    End Sub

    ''' <summary>
    ''' The values are distinct powers of two, so sections can be combined in one mask; All is 1 Or
    ''' 2 Or 4 Or 8 = 15.
    ''' </summary>
    Enum e_Section
        DigitalInputs = &H1
        DigitalOutputs = &H2
        AnalogImputs = &H4
        AnalogOutputs = &H8
        All = DigitalInputs Or DigitalOutputs Or AnalogImputs Or AnalogOutputs
    End Enum

    ''' <summary>
    ''' Each flag is tested on its own, so a mask such as DigitalInputs Or AnalogImputs runs two
    ''' builders, in the order inputs, outputs, then analog inputs.
    ''' </summary>
    Public Sub AddIO(Section As e_Section, AddOnlyNotUsed As Boolean, PreserveIO As Boolean)
        If CBool(Section And e_Section.DigitalInputs) Then
            AddDigitalInputs(AddOnlyNotUsed)
        End If
        If CBool(Section And e_Section.DigitalOutputs) Then
            AddDigitalOutputs(AddOnlyNotUsed)
        End If
        If CBool(Section And e_Section.AnalogImputs) Then
            AddAnalInputs(AddOnlyNotUsed)
        End If
        If CBool(Section And e_Section.AnalogOutputs) Then
        End If

    End Sub

#Region " DigitalInputs "
    ''' <summary>
    ''' AddOnlyNotUsed has no effect here: entries are generated only when the digital input area is
    ''' empty, so a second call never adds duplicates.
    ''' </summary>
    Private Sub AddDigitalInputs(AddOnlyNotUsed As Boolean)
        Dim CantIo, i, M, ib As Integer
        Dim Nombre As String, Desc As String
        Dim mLst As List(Of String)

        mLst = _CMPL.EQUsDelArea(Area_de_EQU.mDigitalInputs)
        If mLst.Count = 0 Then
            ' CantI gives the number of entries to create; if it is zero the loop body never runs.
            CantIo = _CMPL.Desc.CantI
            If My.Application.Culture.Name.StartsWith("es") Then
                Nombre = "Entrada_Digital_"
                Desc = "Corresponde al borne de las entradas digitales marcado como E"
            End If
            If My.Application.Culture.Name.StartsWith("en") Then
                Nombre = "Digital_Input_"
                Desc = "Corresponds to the terminal of the digital inputs marked E"
            End If
            If My.Application.Culture.Name.StartsWith("pt") Then
                Nombre = "Entrada_Digital_"
                Desc = "Corresponde ao terminal das entradas digitais marcadas E"
            End If

            ' M is the word address and ib the bit inside it, so the sixteen entries of a word
            ' share one Direc and differ by nBit.
            M = 0
            ib = 0
            For i = 0 To CantIo - 1
                Dim m_io As New Modelo_EQU
                m_io.Area = Area_de_EQU.mDigitalInputs
                m_io.Desc = Desc & i.ToString
                m_io.Direc = M
                m_io.IsBool = True
                m_io.IsCte = False
                m_io.IsLbl = False
                m_io.ModbusArea = Tipo_de_EQU.BitStatus
                m_io.nBit = CByte(ib)
                ' Names and IEC names encode word.bit. For example, with CantI = 20, i = 15 gives
                ' "i0.15" and i = 16 gives "i1.0". The description keeps the running index i.
                m_io.Nombre = Nombre & M.ToString & "." & ib.ToString
                m_io.NumBytes = 2
                m_io.Talla = E_Talla.Int
                m_io.Valor = 0
                m_io.IEC_Name = "i" & M.ToString & "." & ib.ToString
                _CMPL.EQU.AddEQU(m_io)

                ' After bit 15 the counter wraps to bit 0 of the next word, which is why M grows
                ' by one every sixteen entries.
                ib += 1
                If ib > 15 Then
                    ib = 0
                    M += 1
                End If
            Next
        End If
    End Sub
#End Region

#Region " DigitalOutputs "
    ''' <summary>
    ''' This follows the same pattern as the digital inputs, but uses CantQ, the CoilStatus area and
    ''' "q" IEC names, and it also sets display colours and zero decimals.
    ''' </summary>
    Private Sub AddDigitalOutputs(AddOnlyNotUsed As Boolean)
        Dim CantIo, i, M, ib As Integer
        Dim Nombre As String, Desc As String
        Dim mLst As List(Of String)
        mLst = _CMPL.EQUsDelArea(Area_de_EQU.mDigitalOutputs)
        If mLst.Count = 0 Then
            CantIo = _CMPL.Desc.CantQ
            If My.Application.Culture.Name.StartsWith("es") Then
                Nombre = "Salida_Digital_"
                Desc = "Corresponde al borne de las entradas digitales marcado como S"
            End If
            If My.Application.Culture.Name.StartsWith("en") Then
                Nombre = "Digital_Output_"
                Desc = "Corresponds to the terminal of the digital outputs marked S"
            End If
            If My.Application.Culture.Name.StartsWith("pt") Then
                Nombre = "Saída_Digital_"
                Desc = "Corresponde ao terminal das saídas digitais assinaladas S"
            End If
            M = 0
            ib = 0
            For i = 0 To CantIo - 1
                Dim m_io As New Modelo_EQU
                m_io.Area = Area_de_EQU.mDigitalOutputs
                m_io.Desc = Desc & i.ToString
                m_io.Direc = M
                ' Valor is seeded with the word address, so all sixteen outputs in one word start
                ' with the same Valor.
                m_io.Valor = m_io.Direc
                m_io.IsBool = True
                m_io.IsCte = False
                m_io.IsLbl = False
                m_io.ModbusArea = Tipo_de_EQU.CoilStatus
                m_io.nBit = CByte(ib)
                m_io.Nombre = Nombre & M.ToString & "." & ib.ToString
                m_io.NumBytes = 2
                m_io.IEC_Name = "q" & M.ToString & "." & ib.ToString
                m_io.DecFlt = 0
                m_io.Ver_B_color = CInt(&HFFFFFFFF)
                m_io.Ver_F_color = CInt(&HFF000000)
                m_io.Talla = E_Talla.Int
                _CMPL.EQU.AddEQU(m_io)

                ib += 1
                If ib > 15 Then
                    ib = 0
                    M += 1
                End If
            Next

        End If
    End Sub
#End Region

#Region " Analog Inputs "
    Private Sub AddAnalInputs(AddOnlyNotUsed As Boolean)
        Dim CantIo, i As Integer
        Dim m_io As Modelo_EQU

        Dim mLst As List(Of String)
        ' This list holds the analog addresses already present. Addresses added during this call
        ' are appended as well, so a later descriptor entry with a repeated address is skipped
        ' too.
        Dim AddressInstalled As New List(Of Integer)
        m_io = New Modelo_EQU
        If AddOnlyNotUsed Then
            AddressInstalled = New List(Of Integer)
            For i = 0 To _CMPL.EQU.Count - 1
                m_io = _CMPL.EQU.EquOf(i)
                If m_io.Area = Area_de_EQU.mAnalogInputs Then
                    AddressInstalled.Add(m_io.Direc)
                End If
            Next
        End If
        ' The entries read above leave the last one in m_io. The new inputs start from an empty
        ' one, so they take no sensor or scaling of it.
        m_io = New Modelo_EQU

        ' AnalogNames keeps only the AI variables that have a name. The result is cached in _Names
        ' for the loop below.
        _Names = AnalogNames()
        mLst = _CMPL.EQUsDelArea(Area_de_EQU.mAnalogInputs)
        ' The builder runs when the area is empty, or when AddOnlyNotUsed asks for only the
        ' addresses that are missing.
        If mLst.Count = 0 Or AddOnlyNotUsed Then
            CantIo = _CMPL.Desc.CantAI
            For i = 0 To _Names.iName.Count - 1
                If AddOnlyNotUsed Then
                    ' iIndx(i) maps the filtered position back to the AI_Var index, so the address
                    ' checked is that of the named variable.
                    If AddressInstalled.IndexOf(_CMPL.Desc.AI_Var(_Names.iIndx(i)).Addrs) >= 0 Then
                        Continue For
                    End If
                End If
                Dim AIi = _Names.iIndx(i)
                ' The address is recorded before the Try, so it counts as used for the rest of
                ' this call even if building the entry fails.
                AddressInstalled.Add(_CMPL.Desc.AI_Var(AIi).Addrs)
                Try
                    m_io.Area = Area_de_EQU.mAnalogInputs
                    If My.Application.Culture.Name.StartsWith("es") Then
                        m_io.Desc = _CMPL.Desc.AI_Var(AIi).DescES
                    End If
                    If My.Application.Culture.Name.StartsWith("en") Then
                        m_io.Desc = _CMPL.Desc.AI_Var(AIi).DescEN
                    End If
                    If My.Application.Culture.Name.StartsWith("pt") Then
                        m_io.Desc = _CMPL.Desc.AI_Var(AIi).DescPT
                    End If
                    m_io.Direc = _CMPL.Desc.AI_Var(AIi).Addrs
                    m_io.Valor = m_io.Direc
                    m_io.IsBool = False
                    m_io.IsCte = False
                    m_io.IsLbl = False
                    m_io.ModbusArea = Tipo_de_EQU.inputRegister
                    m_io.nBit = 0
                    m_io.Nombre = _Names.iName(i)
                    m_io.NumBytes = 2
                    m_io.IEC_Name = "ai" & m_io.Direc
                    m_io.DecFlt = _CMPL.Desc.AI_Var(AIi).Decimals
                    m_io.Ver_B_color = _CMPL.Desc.AI_Var(AIi).ColorBack
                    m_io.Ver_F_color = _CMPL.Desc.AI_Var(AIi).ColorFront
                    ' Escalable is true only when the afAnalogInputs_IsScaled bit is set in the
                    ' variable's Flags.
                    m_io.Escalable = (CLng(_CMPL.Desc.AI_Var(AIi).Flags) And CLng(Desc_Inst.ClassVarROM.e_Flags.afAnalogInputs_IsScaled)) <> 0
                    m_io.Ver_como = e_Ver_como.Var
                    ' Formats not listed here leave Talla at the value it already has on m_io.
                    Select Case _CMPL.Desc.AI_Var(AIi).Format
                        Case Desc_Inst.ClassVarROM.e_Frmt.Int
                            m_io.Talla = E_Talla.Int
                        Case Desc_Inst.ClassVarROM.e_Frmt.uInt
                            m_io.Talla = E_Talla.UInt
                        Case Desc_Inst.ClassVarROM.e_Frmt.Long
                            m_io.Talla = E_Talla.Long
                        Case Desc_Inst.ClassVarROM.e_Frmt.uLong
                            m_io.Talla = E_Talla.ULong
                        Case Desc_Inst.ClassVarROM.e_Frmt.Sing
                            m_io.Talla = E_Talla.Float
                        Case Desc_Inst.ClassVarROM.e_Frmt.Strs
                            m_io.Talla = E_Talla.Str
                        Case Desc_Inst.ClassVarROM.e_Frmt.Time_ms
                            m_io.Talla = E_Talla.Time
                        Case Desc_Inst.ClassVarROM.e_Frmt.Byte
                            m_io.Talla = E_Talla.Byte
                    End Select
                    _CMPL.EQU.AddEQU(m_io)

                Catch ex As Exception
                    Debug.Print(ex.Message)
                End Try

            Next
            ' The numbered set is used only when no AI variable has a name, and it creates CantAI
            ' entries.
            If _Names.iName.Count = 0 Then
                For i = 0 To CantIo - 1
                    m_io.Area = Area_de_EQU.mAnalogInputs
                    m_io.Nombre = "Ana_Inp" & i.ToString
                    m_io.Desc = ""
                    ' Entries take even addresses, one register pair each: i = 3 gives Direc 6,
                    ' IEC name "ai6" and the name "Ana_Inp3".
                    m_io.Direc = i * 2
                    m_io.Valor = m_io.Direc
                    m_io.Talla = E_Talla.UInt
                    m_io.IsBool = False
                    m_io.IsCte = False
                    m_io.IsLbl = False
                    m_io.ModbusArea = Tipo_de_EQU.inputRegister
                    m_io.nBit = 0
                    m_io.NumBytes = 2
                    m_io.IEC_Name = "ai" & m_io.Direc
                    m_io.DecFlt = 0
                    m_io.Ver_B_color = System.Drawing.SystemColors.WindowText.ToArgb()
                    m_io.Ver_F_color = System.Drawing.SystemColors.ControlText.ToArgb()
                    m_io.Escalable = False
                    m_io.Ver_como = e_Ver_como.Var
                    _CMPL.EQU.AddEQU(m_io)
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' The two lists run in parallel: iName(i) is the name of the AI_Var at index iIndx(i).
    ''' </summary>
    Private Structure s_Names
        Dim iName As List(Of String)
        Dim iIndx As List(Of Integer)
    End Structure
    Private _Names As s_Names
    Private Function AnalogNames() As s_Names
        Dim i As Integer
        Dim CantIo As Integer = _CMPL.Desc.CantAI
        Dim Result As s_Names
        Result = New s_Names
        Result.iName = New List(Of String)
        Result.iIndx = New List(Of Integer)
        For i = 0 To _CMPL.Desc.AI_Vars.Count - 1
            ' Unnamed variables are skipped but keep their original index. For example, names "",
            ' "T1", "", "P" give iName {T1, P} and iIndx {1, 3}.
            If _CMPL.Desc.AI_Var(i).Name = "" Then Continue For
            Result.iName.Add(_CMPL.Desc.AI_Var(i).Name)
            Result.iIndx.Add(i)
        Next
        Return Result
    End Function
#End Region

End Class
