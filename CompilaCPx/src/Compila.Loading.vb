' Loads the compiler's inputs: a descriptor file, and a sectioned project source file whose
' contents go into the shared Localization state, the EQU table and ClsMenu. LoadDescriptor hands
' the file to Desc and then rebuilds the fixed EQU entries from the descriptor's VARS_SM text
' through FixedEQUAdd. LoadFuente reads the DESCRIPTION keys through IniConfig, then streams the
' same file line by line. A section header switches Modo, and the lines after it are parsed
' according to that mode. AnalisisUsoInstrucciones turns the collected instruction list into a
' text report of counts, and the remaining members are enum helpers and thin wrappers.
Option Explicit On
Imports System.IO
Imports System.Windows.Forms
Imports ClassEQU
Imports ClassInstDesc.Descriptor
Imports FennoVik.FennoVikCLS

Partial Public Class Compila


    ''' <summary>
    ''' Maps each name of Modelo_Modelos_PLC to its integer value. Enum.GetNames and Enum.GetValues
    ''' both return their entries sorted by underlying value, so the same index pairs each name with
    ''' its own value. Names are unique, so Add never meets a duplicate key.
    ''' </summary>
    Public Function DiccionarioModelosReconocibles() As Dictionary(Of String, Integer)
        Dim id As Integer
        Dim dicm As New Dictionary(Of String, Integer)


        Dim modelos_o() As String = [System].Enum.GetNames(GetType(Modelo_Modelos_PLC))
        Dim valores_o() As Modelo_Modelos_PLC = [System].Enum.GetValues(GetType(Modelo_Modelos_PLC))

        For id = 0 To modelos_o.Length - 1
            ' The enum value is widened to Integer by an implicit conversion when it is stored.
            dicm.Add(modelos_o(id), valores_o(id))
        Next

        Return dicm
    End Function

    ''' <summary>
    ''' Returns the same names, in the same order, as the keys built by
    ''' DiccionarioModelosReconocibles.
    ''' </summary>
    Public Function ListaModelosReconocibles() As String()
        Dim modelos As String() = [System].Enum.GetNames(GetType(Modelo_Modelos_PLC))
        Return modelos
    End Function


    ''' <summary>
    ''' Returns False and clears _DescriptorFile both when the file is missing and when
    ''' Desc.CargaDescriptor fails. On success it records the path and rebuilds the fixed EQUs so
    ''' they match the newly loaded descriptor.
    ''' </summary>
    Public Function LoadDescriptor(Arch As String) As Boolean
        Dim RT As Boolean

        If Not IO.File.Exists(Arch) Then
            _DescriptorFile = ""
            Return False
        End If

        RT = Desc.CargaDescriptor(Arch)
        If RT Then
            _DescriptorFile = Arch
            ' FixedEQUAdd clears the previous fixed entries first, so loading another descriptor
            ' replaces them rather than adding to them.
            FixedEQUAdd()
        Else
            _DescriptorFile = ""
        End If

        Return RT
    End Function

    ''' <summary>
    ''' Returns False only when the file does not exist; otherwise it returns True, even when some
    ''' EQU lines were rejected (those are reported through MsgCmpl and UltimoError). A failed
    ''' numeric or hex conversion throws out of the method after the reader is closed. The file is
    ''' read twice: once by IniConfig for the DESCRIPTION keys and once by the StreamReader for the
    ''' sections.
    ''' </summary>
    Public Function LoadFuente(Arch As String) As Boolean
        Dim fl As StreamReader
        Dim L As String
        Dim cntch As Integer
        Dim Modo As Integer
        Dim cnt As Integer
        Dim A As String()
        Dim s As Short
        Dim pA As Integer
        Dim B As String
        ' Gathers the bytes of every IO-section line across the whole file; it becomes
        ' CompiladoExpMB when the method ends.
        Dim lb As New List(Of Byte)

        If Not IO.File.Exists(Arch) Then
            Return False
        End If

        ' Resets the GSM data so a project without a GSM2 section does not keep the binary from an
        ' earlier load.
        _gsmBinary.HasGSM = False
        ReDim _gsmBinary.B(0)

        Localization.ArchivoFuente = Arch
        ' Starts a fresh list that only the TABNAMES section fills.
        Localization.TabNames = New List(Of String)

        Dim INIFUENTE As New IniConfig
        INIFUENTE.IniFile = Arch

        ' The file is decoded with the platform's default encoding.
        fl = New StreamReader(Arch, System.Text.Encoding.Default)
        Try

        Modo = 0
        cntch = 0
        ' Each GetIni call supplies the default that is used when the key is absent, for example
        ' CP121 as the CPU and 9600 baud for COM2.
        TipoPLC = INIFUENTE.GetIni("DESCRIPTION", "CPU", "CP121")
        Localization.IdPLC = CByte(INIFUENTE.GetIni("DESCRIPTION", "ID", "1"))
        ' Each DEMCOM value is masked to its low byte before CByte, so a value above 255 wraps
        ' around instead of overflowing. For example, 300 And &HFF gives 44.
        Localization.DemCom(0) = CByte((CLng(INIFUENTE.GetIni("DESCRIPTION", "DEMCOM1", "0")) And &HFF))
        Localization.DemCom(1) = CByte((CLng(INIFUENTE.GetIni("DESCRIPTION", "DEMCOM2", "0")) And &HFF))
        Localization.DemCom(2) = CByte((CLng(INIFUENTE.GetIni("DESCRIPTION", "DEMCOM3", "0")) And &HFF))
        Localization.DemCom(3) = CByte((CLng(INIFUENTE.GetIni("DESCRIPTION", "DEMCOM4", "0")) And &HFF))
        Localization.BuadCom2 = CInt(INIFUENTE.GetIni("DESCRIPTION", "BUDCOM2", "9600"))
        Localization.BuadCom3 = CInt(INIFUENTE.GetIni("DESCRIPTION", "BUDCOM3", "19200"))
        Localization.BuadCom4 = CInt(INIFUENTE.GetIni("DESCRIPTION", "BUDCOM4", "19200"))
        Localization.StpCOM2 = INIFUENTE.GetIni("DESCRIPTION", "STPCOM2", "1")
        Localization.StpCOM3 = INIFUENTE.GetIni("DESCRIPTION", "STPCOM3", "1")
        Localization.StpCOM4 = INIFUENTE.GetIni("DESCRIPTION", "STPCOM4", "1")
        Localization.ParCOM2 = INIFUENTE.GetIni("DESCRIPTION", "PARCOM2", "n")
        Localization.ParCOM3 = INIFUENTE.GetIni("DESCRIPTION", "PARCOM3", "n")
        Localization.ParCOM4 = INIFUENTE.GetIni("DESCRIPTION", "PARCOM4", "n")
        Localization.PassProg = CInt(INIFUENTE.GetIni("DESCRIPTION", "PassProg", "0"))

        'COMPILADO Alteraciones
        Localization.CompiladoAltr = New List(Of Byte)
        ' Builds a 64-byte block: 16 AltInp values followed by 16 AltOut values, each stored as a
        ' Short in two bytes in BitConverter's machine byte order. A missing key counts as 0.
        For cnt = 0 To 15
            s = CShort(INIFUENTE.GetIni("DESCRIPTION", "AltInp" & cnt.ToString, CStr(0)))
            Localization.CompiladoAltr.AddRange(BitConverter.GetBytes(s))
        Next
        For cnt = 0 To 15
            s = CShort(INIFUENTE.GetIni("DESCRIPTION", "AltOut" & cnt.ToString, CStr(0)))
            Localization.CompiladoAltr.AddRange(BitConverter.GetBytes(s))
        Next
        'Fin Compilado  Alteraciones


        Do While Not fl.EndOfStream
            L = fl.ReadLine()
            ' Adds 2 per line for the CR LF terminator that ReadLine strips.
            cntch += (L.Length + 2)

            ' A header is matched case-insensitively but must make up the whole line, so leading
            ' or trailing spaces turn it into an ordinary data line for the current mode.
            Select Case L.ToUpper
                Case "[DESCRIPTION]"
                    Modo = 0
                    cnt = 0
                Case "[SECTION EQU]"
                    cnt = 0
                    Modo = 1
                    ' Empties the EQU table and re-adds the descriptor's fixed variables before
                    ' the section's own declarations are parsed.
                    EquTable.EQUClear()
                    FixedEQUAdd()
                Case "[SECTION IO]" ' se inserta 2013.02.19
                    cnt = 0
                    Modo = 2
                Case "[SECTION MENU]"
                    cnt = 0
                    Modo = 3
                Case "[SECTION MENUITEMS]"
                    cnt = 0
                    Modo = 4
                    ClsMenu.ClearItems()
                Case "[SECTION INTERRUPT]"
                    cnt = 0
                    Modo = 5
                    ' Clears the interrupt flags so that only the entries in this section are
                    ' active after the load.
                    Localization.IntFlags = 0
                    Localization.Interrupción.HayInterrupc = False
                    Localization.Interrupción.HayIntEncoder = False
                Case "[SECTION PROGRAM]"
                    ' ReadToEnd consumes everything after this header. Any section placed after
                    ' PROGRAM is therefore treated as program text, and the outer loop ends
                    ' because the stream is exhausted.
                    L = fl.ReadToEnd
                    L = L.Replace(vbCrLf, vbLf)
                    A = Split(L, vbLf)
                    ' The array has one slot per remaining line, empty lines included; an empty
                    ' line keeps its default entry.
                    ReDim Localization.Fuente(A.Length - 1)
                    For cnt = 0 To A.Length - 1
                        If A(cnt) = "" Then Continue For
                        Debug.Print(A(cnt))


                        ' The fixed layout is five digits for the line number, three for the tab
                        ' number, one separator, then the text from column 9. For example,
                        ' "00012001 LD X0" gives Y=12, nTab=1 and Lin="LD X0".
                        Localization.Fuente(cnt).Y = CInt(A(cnt).Substring(0, 5))
                        Localization.Fuente(cnt).nTab = CInt(A(cnt).Substring(5, 3))

                        ' A "#@" trailer found after the first column overrides nTab and supplies
                        ' nBlk, X and Y. Its fields are separated by ";", starting three
                        ' characters past the marker. For "00012001 LD X0, #@ 2;5;3;7" the result
                        ' is nTab=2, nBlk=5, X=3, Y=7, and the text is cut back to "00012001 LD
                        ' X0" once it is trimmed and the trailing comma is dropped.
                        pA = A(cnt).IndexOf("#@")
                        If pA > 0 Then
                            B = A(cnt).Substring(pA + 3)                 'obtiene: TABNAME ;Rama ; X; Y
                            Dim C() As String = Split(B, ";")
                            Localization.Fuente(cnt).nTab = CInt(C(0))
                            Localization.Fuente(cnt).nBlk = CInt(C(1))
                            Localization.Fuente(cnt).X = CInt(C(2))
                            Localization.Fuente(cnt).Y = CInt(C(3))
                            'obtener TABNAME+Rama y X+Y  y cortar A(cnt)
                            A(cnt) = A(cnt).Substring(0, pA).Trim
                            If A(cnt).EndsWith(",") Then A(cnt) = A(cnt).Substring(0, A(cnt).Length - 1)
                        Else
                            ' Without a trailer, nBlk is -1 and X is 0, and Y comes from the
                            ' leading digits.
                            Localization.Fuente(cnt).nBlk = -1
                            Localization.Fuente(cnt).X = 0
                            Localization.Fuente(cnt).Y = CInt(A(cnt).Substring(0, 5))
                        End If

                        Localization.Fuente(cnt).Lin = A(cnt).Substring(9)
                    Next
                Case "[SECTION IOP]"
                    cnt = 0
                    Modo = 6
                Case "[SECTION IOS]"
                    cnt = 0
                    Modo = 7
                Case "[SECTION TABNAMES]"
                    cnt = 0
                    Modo = 8

                Case "[SECTION GSM2]"
                    cnt = 0
                    Modo = 9

                Case Else
                    Select Case Modo
                        Case 0 'Datos simples

                        Case 1 'EQUs
                            ' A rejected declaration is reported, and loading carries on with the
                            ' next line.
                            If Not GetEQU(L, True) Then
                                UltimoError.NumLinea = cnt
                                RaiseEvent MsgCmpl("(X) Error declaración variable: '" + L + "'")
                                UltimoError.Msg = "Error en programa"
                                Beep()
                            End If

                        Case 2 'IO
                            ' Each IO line is read as pairs of hex digits, so its length must be
                            ' even. For example, "0A1F" appends the bytes &H0A and &H1F.
                            For cnt = 0 To L.Length - 1 Step 2
                                lb.Add(CByte("&H" & L.Substring(cnt, 2)))
                            Next

                        Case 3 ' Se inserta 2013.02.19
                            ' The MENU line is tab-separated: supervisor password, admin password,
                            ' then a variable name. The name is looked up in the EQU table as it
                            ' stands at this point, so the EQU section has to come earlier in the
                            ' file.
                            A = Split(L, vbTab)
                            ClsMenu.PassSuper = CUShort(A(0))
                            ClsMenu.PassAdmin = CUShort(A(1))
                            ClsMenu.PntVar = BuscaEnEQU(A(2))

                        Case 4 ' Menuitems
                            ' Padding with five tabs guarantees that fields 0 to 4 exist even on a
                            ' short line; missing fields come out empty.
                            L &= vbTab + vbTab + vbTab + vbTab + vbTab
                            A = Split(L, vbTab)

                            Dim E As ClassStrMenu.MnStr.S_MenuItem
                            E.Msg = A(0)
                            E.Level = A(1)
                            E.Var = A(2)
                            E.MaxVal = CDbl(A(3))
                            ' A non-numeric Punto field becomes 128 when it reads "Var" and -1
                            ' otherwise.
                            If Not IsNumeric(A(4)) Then
                                If A(4) = "Var" Then
                                    A(4) = CStr(128) 'Disparo instantáneo para insertar codigo,no mantener
                                Else
                                    A(4) = CStr(-1)
                                End If
                            End If
                            E.Punto = A(4)
                            ClsMenu.AddItem(E)

                        Case 5
                            Dim Tn As Integer
                            ' Three tabs of padding ensure that fields 1 to 3 exist even on a
                            ' short line.
                            L &= vbTab + vbTab + vbTab
                            A = Split(L, vbTab)

                            ' A level that is not a number is treated as 0, and such a line is
                            ' ignored.
                            Try
                                Tn = CInt(A(1))
                            Catch ex As Exception
                                Tn = 0
                            End Try

                            ' The level must be a single power of two from 1 to 32768. It selects
                            ' slot log2(level) and sets that bit in IntFlags; any other value,
                            ' such as 3, is ignored. Levels 1 to 64 set HayIntEncoder, and levels
                            ' 128 and above set HayInterrupc. Only levels 1 to 8 read a numeric
                            ' EncCmp from field 3. For example, a level of 256 fills slot 8 and
                            ' sets bit &H100, and a repeated level overwrites its slot.
                            Select Case Tn
                                Case 0

                                Case 1 'interrupcion activa 2 tiene mas prioridad
                                    Localization.Interrupción.Nombre(0) = A(0)
                                    Localization.Interrupción.Nivel(0) = Tn
                                    Localization.Interrupción.Variable(0) = A(2)
                                    Localization.Interrupción.EncCmp(0) = CInt(A(3))
                                    Localization.IntFlags = Localization.IntFlags Or 1UL
                                    Localization.Interrupción.HayIntEncoder = True

                                Case 2
                                    Localization.Interrupción.Nombre(1) = A(0)
                                    Localization.Interrupción.Nivel(1) = Tn
                                    Localization.Interrupción.Variable(1) = A(2)
                                    Localization.Interrupción.EncCmp(1) = CInt(A(3))
                                    Localization.IntFlags = Localization.IntFlags Or 2UL
                                    Localization.Interrupción.HayIntEncoder = True

                                Case 4
                                    Localization.Interrupción.Nombre(2) = A(0)
                                    Localization.Interrupción.Nivel(2) = Tn
                                    Localization.Interrupción.Variable(2) = A(2)
                                    Localization.Interrupción.EncCmp(2) = CInt(A(3))
                                    Localization.IntFlags = Localization.IntFlags Or 4UL
                                    Localization.Interrupción.HayIntEncoder = True
                                Case 8
                                    Localization.Interrupción.Nombre(3) = A(0)
                                    Localization.Interrupción.Nivel(3) = Tn
                                    Localization.Interrupción.Variable(3) = A(2)
                                    Localization.Interrupción.EncCmp(3) = CInt(A(3))
                                    Localization.IntFlags = Localization.IntFlags Or 8UL
                                    Localization.Interrupción.HayIntEncoder = True
                                Case 16
                                    Localization.Interrupción.Nombre(4) = A(0)
                                    Localization.Interrupción.Nivel(4) = Tn
                                    Localization.Interrupción.Variable(4) = A(2)
                                    Localization.IntFlags = Localization.IntFlags Or 16UL
                                    Localization.Interrupción.HayIntEncoder = True
                                Case 32
                                    Localization.Interrupción.Nombre(5) = A(0)
                                    Localization.Interrupción.Nivel(5) = Tn
                                    Localization.Interrupción.Variable(5) = A(2)
                                    Localization.IntFlags = Localization.IntFlags Or 32UL
                                    Localization.Interrupción.HayIntEncoder = True
                                Case 64
                                    Localization.Interrupción.Nombre(6) = A(0)
                                    Localization.Interrupción.Nivel(6) = Tn
                                    Localization.Interrupción.Variable(6) = A(2)
                                    Localization.IntFlags = Localization.IntFlags Or 64UL
                                    Localization.Interrupción.HayIntEncoder = True
                                Case 128
                                    Localization.Interrupción.Nombre(7) = A(0)
                                    Localization.Interrupción.Nivel(7) = Tn
                                    Localization.Interrupción.Variable(7) = A(2)
                                    Localization.IntFlags = Localization.IntFlags Or 128UL
                                    Localization.Interrupción.HayInterrupc = True
                                Case 256
                                    Localization.Interrupción.Nombre(8) = A(0)
                                    Localization.Interrupción.Nivel(8) = Tn
                                    Localization.Interrupción.Variable(8) = A(2)
                                    Localization.IntFlags = Localization.IntFlags Or 256UL
                                    Localization.Interrupción.HayInterrupc = True
                                Case 512
                                    Localization.Interrupción.Nombre(9) = A(0)
                                    Localization.Interrupción.Nivel(9) = Tn
                                    Localization.Interrupción.Variable(9) = A(2)
                                    Localization.IntFlags = Localization.IntFlags Or 512UL
                                    Localization.Interrupción.HayInterrupc = True
                                Case 1024
                                    Localization.Interrupción.Nombre(10) = A(0)
                                    Localization.Interrupción.Nivel(10) = Tn
                                    Localization.Interrupción.Variable(10) = A(2)
                                    Localization.IntFlags = Localization.IntFlags Or 1024UL
                                    Localization.Interrupción.HayInterrupc = True
                                Case 2048
                                    Localization.Interrupción.Nombre(11) = A(0)
                                    Localization.Interrupción.Nivel(11) = Tn
                                    Localization.Interrupción.Variable(11) = A(2)
                                    Localization.IntFlags = Localization.IntFlags Or 2048UL
                                    Localization.Interrupción.HayInterrupc = True
                                Case 4096
                                    Localization.Interrupción.Nombre(12) = A(0)
                                    Localization.Interrupción.Nivel(12) = Tn
                                    Localization.Interrupción.Variable(12) = A(2)
                                    Localization.IntFlags = Localization.IntFlags Or 4096UL
                                    Localization.Interrupción.HayInterrupc = True
                                Case 8192
                                    Localization.Interrupción.Nombre(13) = A(0)
                                    Localization.Interrupción.Nivel(13) = Tn
                                    Localization.Interrupción.Variable(13) = A(2)
                                    Localization.IntFlags = Localization.IntFlags Or 8192UL
                                    Localization.Interrupción.HayInterrupc = True
                                Case 16384
                                    Localization.Interrupción.Nombre(14) = A(0)
                                    Localization.Interrupción.Nivel(14) = Tn
                                    Localization.Interrupción.Variable(14) = A(2)
                                    Localization.IntFlags = Localization.IntFlags Or 16384UL
                                    Localization.Interrupción.HayInterrupc = True
                                Case 32768
                                    Localization.Interrupción.Nombre(15) = A(0)
                                    Localization.Interrupción.Nivel(15) = Tn
                                    Localization.Interrupción.Variable(15) = A(2)
                                    Localization.IntFlags = Localization.IntFlags Or 32768UL
                                    Localization.Interrupción.HayInterrupc = True
                            End Select

                        Case 6 ' Se inserta expresion para memoria de base de datos para CP126     2018.03.12
                            ' Appends 142 "F" characters so a short line still yields 70 bytes,
                            ' with the missing ones read as &HFF. A first byte of &HFF means there
                            ' is no expression, so szExpPA becomes 0; otherwise it is 70. Each IOP
                            ' line replaces the list built by the one before it.
                            L = L + New String("F"c, (35 * 2 + 1) * 2)
                            Localization.CompiladoExpPA = New List(Of Byte)
                            For cnt = 0 To 69
                                Localization.CompiladoExpPA.Add(CByte("&H" & L.Substring(cnt * 2, 2)))
                            Next
                            If Localization.CompiladoExpPA(0) = 255 Then
                                szExpPA = 0
                            Else
                                szExpPA = Localization.CompiladoExpPA.Count
                            End If

                        Case 7 ' Se inserta expresion para memoria de base de datos para CP126
                            ' Appends 450 "F" characters so that missing bytes read as &HFF.
                            L = L + New String("F"c, 450)


                            B = L.Substring(0, 2)
                            If B = "FF" Or B = "00" Then
                                szExpSE = 0
                            Else
                                ' The first byte is an entry count n, and the block is 2+24n bytes
                                ' long. For example, "03" gives 2+72 = 74 bytes.
                                pA = 2 + 24 * CInt("&h" & B)
                                szExpSE = pA
                            End If

                            Localization.CompiladoExpSE = New List(Of Byte)
                            For cnt = 0 To pA - 1
                                Localization.CompiladoExpSE.Add(CByte("&H" & L.Substring(cnt * 2, 2)))
                            Next

                        Case 8 'TABNAMES
                            ' Tab names are stored one per line, in file order.
                            Localization.TabNames.Add(L)


                        Case 9 'GSM2
                            ' Each line is passed to GSM_String_to_BIN; the GSM data was reset at
                            ' the start of this method.
                            GSM_String_to_BIN(L)
                    End Select
            End Select
        Loop
        Finally
            ' The reader is closed even when a conversion throws, and the exception still reaches
            ' the caller.
            fl.Close()
        End Try

        INIFUENTE = Nothing
        ' A file with no IO section leaves CompiladoExpMB as an empty list.
        Localization.CompiladoExpMB = New List(Of Byte)
        Localization.CompiladoExpMB = lb
        Return True
    End Function

    ''' <summary>
    ''' Counts how often each name occurs in VectStdInstAnal, orders the names by descending count,
    ''' and returns "name, tabs, count" lines joined by CR LF. It returns an empty string when there
    ''' is nothing to count. It works on a clone, so the source list is not modified.
    ''' </summary>
    Public Function AnalisisUsoInstrucciones() As String

        If VectStdInstAnal.Count = 0 Then Return ""
        Dim J, K As Integer
        Dim O As String
        Dim S As Integer
        Dim InsNames As ArrayList = New ArrayList
        Dim InstCnt As ArrayList = New ArrayList
        Dim Pila As ArrayList = New ArrayList

        Pila = CType(VectStdInstAnal.Clone, ArrayList)
        ' Each pass takes the last remaining name, counts it together with its earlier copies, and
        ' removes all of them; the loop stops when the stack is empty. For example, [LD, OUT, LD]
        ' gives LD=2 on the first pass and OUT=1 on the second.
        Do
            S = 1
            O = CStr(Pila.Item(Pila.Count - 1))
            For J = Pila.Count - 2 To 0 Step -1
                If Pila.Item(J) = O Then
                    S = S + 1
                End If
            Next
            InsNames.Add(O)
            InstCnt.Add(S)
            For J = Pila.Count - 1 To 0 Step -1
                If Pila.Item(J) = O Then
                    Pila.RemoveAt(J)
                End If
            Next
            If Pila.Count = 0 Then
                Exit Do
            End If
        Loop
        S = CInt(InstCnt.Item(0))
        K = 1
        'ordenar
        For J = 0 To InstCnt.Count - 1
            For K = J To InstCnt.Count - 1
                If InstCnt.Item(K) > InstCnt.Item(J) Then
                    O = CStr(InsNames.Item(J))
                    S = CInt(InstCnt.Item(J))
                    InsNames.Item(J) = InsNames.Item(K)
                    InstCnt.Item(J) = InstCnt.Item(K)
                    InsNames.Item(K) = O
                    InstCnt.Item(K) = S
                End If
            Next
        Next

        Dim Tb As String
        Dim T As String

        ' Names shorter than 4 characters get three tabs, names of 4 to 7 characters get two, and
        ' longer names get one, so the counts line up in a column.
        Tb = InsNames.Item(0).ToString
        If Tb.Length < 4 Then
            T = vbTab + vbTab + vbTab
        Else
            If InsNames.Item(0).ToString.Length > 7 Then
                T = vbTab
            Else
                T = vbTab + vbTab
            End If
        End If
        O = Tb + T + CStr(InstCnt.Item(0))


        For J = 1 To InstCnt.Count - 1
            Tb = InsNames.Item(J).ToString
            If Tb.Length < 4 Then
                T = vbTab + vbTab + vbTab
            Else
                If Tb.Length > 7 Then
                    T = vbTab
                Else
                    T = vbTab + vbTab
                End If
            End If
            O = O + vbCrLf + Tb + T + CStr(InstCnt.Item(J))
        Next

        InsNames = Nothing
        InstCnt = Nothing
        Pila = Nothing
        Return O
    End Function

    ''' <summary>
    ''' Delegates to Compilar, passing NoMenu.
    ''' </summary>
    Public Function CompilarAhora(ByVal CreaDbg As Boolean, Optional ByVal NoMenu As Boolean = False) As Boolean
        Return Compilar(NoMenu)
    End Function

    ''' <summary>
    ''' Rebuilds the fixed EQU entries from the descriptor's VARS_SM text, which has rows separated
    ''' by CR LF and fields separated by tabs. The fields used are: 0 name, 2 address, 3 bit (-1 for
    ''' a word), 5 size code, 6 and 7 colors, 8 view mode, 9 to 11 descriptions, and 12 float
    ''' decimals. Each entry's absolute address is OffsetAreaSM plus its address.
    ''' </summary>
    Friend Sub FixedEQUAdd()
        Dim i As Integer
        Dim A As String()
        Dim b As String
        Dim celC As DataGridViewComboBoxCell
        Dim EQC As ClassEQU.ClassEQU.Modelo_EQU
        Dim N As ClassEQU.ClassEQU.S_Resultado
        Dim cf As Integer
        Dim cb As Integer

        EquTable.EQUFxClear()
        celC = New DataGridViewComboBoxCell

        A = Split(Desc.ParaCmpl.VARS_SM, vbCrLf)
        ' Indexing with i-1 visits every row, including the empty one after a final CR LF; that
        ' row is skipped because its name field is empty.
        For i = 1 To A.Length - 0
            EQC = Nothing
            Dim q() As String = Split(A(i - 1), vbTab)
            If q(0) = "" Then Continue For

            b = q(0) 'Activas fijas, sólo para referencia
            EQC.Nombre = b

            EQC.NumBytes = 2

            ' Size code 0 is BYTE, 2 is INT and 3 is FLOAT, whose decimals come from field 12 (1
            ' when that field is empty). Any other code is BIT.
            Select Case CInt(q(5))
                Case 0 : EQC.Talla = ClassEQU.ClassEQU.E_Talla.BYTE
                Case 2 : EQC.Talla = ClassEQU.ClassEQU.E_Talla.INT
                Case 3
                    EQC.Talla = ClassEQU.ClassEQU.E_Talla.FLOAT
                    If q(12) = "" Then q(12) = CStr(1)
                    EQC.DecFlt = CShort(q(12))
                Case Else : EQC.Talla = ClassEQU.ClassEQU.E_Talla.BIT
            End Select

            ' The description field is chosen by the first two letters of _Idioma, with Spanish as
            ' the fallback, so _Idioma needs at least two characters.
            Select Case _Idioma.Substring(0, 2)
                Case "es" : EQC.Desc = q(9)
                Case "en" : EQC.Desc = q(10)
                Case "pt" : EQC.Desc = q(11)
                Case Else : EQC.Desc = q(9)
            End Select

            EQC.Ver_como = CInt(q(8))
            ' An empty foreground defaults to -1 (&HFFFFFFFF) and an empty background to
            ' &HFF000000. When the two colors are equal, or either one has a zero alpha byte, the
            ' pair falls back to &HFF000000 on &HFFFFFFFF.
            If q(6) = "" Then q(6) = "-1"
            cf = CInt(q(6))
            If q(7) = "" Then q(7) = "&HFF000000"
            cb = CInt(q(7))
            If cf = cb Or (cf And &HFF000000) = 0 Or (cb And &HFF000000) = 0 Then
                cf = &HFF000000
                cb = &HFFFFFFFF
            End If

            EQC.Ver_B_color = cb
            EQC.Ver_F_color = cf
            EQC.Area = ClassEQU.ClassEQU.Area_de_EQU.NINGUNO

            ' A bit field above -1 makes the entry a COIL at that bit of the word address. For
            ' example, address "10" with bit "3" gives IsBool, nBit=3 and Direc=10. Otherwise the
            ' entry is a HOLDING word.
            If CDbl(q(3)) > -1 Then
                EQC.IsBool = True
                EQC.nBit = CByte(Val(q(3)))
                EQC.Valor = CDbl(q(2))
                EQC.Direc = CInt(EQC.Valor)
                EQC.ModbusArea = ClassEQU.ClassEQU.Tipo_de_EQU.COIL
            Else
                EQC.IsBool = False
                EQC.nBit = 0
                EQC.Valor = Val(q(2))
                EQC.Direc = CInt(EQC.Valor)
                EQC.ModbusArea = ClassEQU.ClassEQU.Tipo_de_EQU.HOLDING
            End If
            EQC.IEC_Name = CStr(EQC.Valor)
            EQC.nBitMsk = EquTable.Bit2Msk(EQC)
            EQC.DirecAbs = Desc.OffsetAreaSM + EQC.Direc

            N = EquTable.AddEQUFx(b, EQC)
        Next

    End Sub

    ''' <summary>
    ''' Clears the EQU table through EquTable.EQUClear.
    ''' </summary>
    Public Sub EquClear()
        EquTable.EQUClear()
    End Sub

    ''' <summary>
    ''' Parses one declaration line with the same GetEQU call that the EQU section uses, and returns
    ''' whether it was accepted.
    ''' </summary>
    Public Function EquAdd(L As String) As Boolean
        Return GetEQU(L, True)
    End Function
End Class
