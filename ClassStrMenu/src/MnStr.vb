' Turns a list of text menu items into a packed byte image for a device menu, and reads such an
' image back into items. AddItem, Item and RemoveItem edit LC.Items. Compila writes LC.Header, a
' table of fixed-size records (LC.CItems, or LC.CItems2 when the LCD flag is set) and the message
' bytes in LC.MSGs, and CompiledMenuBytes joins them in that order. Variable names and addresses
' are resolved through the DevolverEQU and Dame_EQU_de events, so a host must handle them, and
' addresses are made absolute from the Largo* area lengths, which must be set before compiling.
' Descompila and Descompila2 parse an image from a given offset and rebuild LC.Items without the
' password and exit entries that compiling adds.
Imports System.Runtime.InteropServices
Imports ClassEQU
Public Class MnStr
#Region "GRILLA"
    Public Delegate Sub Dame_EQU_deEventHandler(Direcc As Integer, ByRef EQ As ClassEQU.ClassEQU.Modelo_EQU)
    ''' <summary>
    ''' Raised by BuscaEQ during compiling: the handler gets a variable name and fills EQ by
    ''' reference; if no handler sets it, EQ stays Nothing and the item fails with "variable no
    ''' hallada".
    ''' </summary>
    Public Delegate Sub DevolverEQUEventHandler(Nombre As String, ByRef EQ As ClassEQU.ClassEQU.Modelo_EQU)
    Public Delegate Sub DevolverEQUsEventHandler(ByRef EQUs As ClassEQU.ClassEQU)
    Public Event Dame_EQU_de As Dame_EQU_deEventHandler
    Public Event DevolverEQU As DevolverEQUEventHandler
    Public Event DevolverEQUs As DevolverEQUsEventHandler
    Public Structure S_MenuDesc
        Dim HdrSz As UInt16
        Dim aPntVar As UInt16
        Dim PntVar As ClassEQU.ClassEQU.Modelo_EQU 'variable del pointer
        Dim reservado_1 As Int64
        Dim PassSuper As UInt16
        Dim PassAdmin As UInt16
        ''' <summary>
        ''' Compila writes it as a 0 placeholder and patches its header bytes once the final record
        ''' count is known.
        ''' </summary>
        Dim Itemscount As Short
        Dim WPass As Short
    End Structure
    Enum E_CurrVis As Byte
        NADA = 0
        Menu = 1
        Item = 2
    End Enum
    Enum E_NivelUsr As Byte
        TODOS = 0
        SUPERVISOR = 1
        ADMINISTRADOR = 2
    End Enum
    ''' <summary>
    ''' Per-instance working state: the editable item list, the compiled records, the message bytes
    ''' and header, the area lengths used for address offsets, and the flags that pick the layout.
    ''' </summary>
    Private Structure S_Locales
        Dim Items As List(Of S_MenuItem)
        Dim CItems As List(Of S_MenuItem_Cmpl)
        Dim CItems2 As List(Of S_MenuItem_Cmpl2)
        Dim MSGs As List(Of Byte)
        Dim Header As List(Of Byte)
        Dim LargoV As Int32
        Dim LargoM As Int32
        Dim LargoI As Int32
        Dim LargoQ As Int32
        Dim LargoAI As Int32
        Dim LargoAQ As Int32
        Dim LargoSM As Int32
        Dim LargoTP As Int32
        Dim LargoCT As Int32
        Dim EQU As ClassEQU.ClassEQU
        Dim UltimoError As String
        ''' <summary>
        ''' Running byte offset into MSGs; each compiled record stores it as nMsg before its message
        ''' is appended, so nMsg is relative to the start of the message area.
        ''' </summary>
        Dim PtrMsg As Integer
        Dim MnFlgs As e_FlagsMenu
    End Structure
    ''' <summary>
    ''' Bit flags combined with Or. Header_variable adds the 12-byte header prefix, MenuItem_Talla
    ''' packs the variable type into MaxVal of classic records, and LCD switches to 16-byte records
    ''' with null-terminated messages of up to 8 characters.
    ''' </summary>
    Enum e_FlagsMenu
        Header_variable = &H1
        Max_es_Min = &H2
        MenuItem_Talla = &H4
        LCD = &H8
    End Enum
    ''' <summary>
    ''' Written as the vSize byte of LCD records; pseudo entries leave it at sin_variable.
    ''' </summary>
    Enum e_vSize As Byte
        sin_variable = 0
        digital = 1
        int_16 = 2
        int_32 = 3
        flt = 4
    End Enum
    ''' <summary>
    ''' Classic record, serialized as 10 bytes: nMsg and nVar (2 each), MaxVal (4), UsrLvl and Punto
    ''' (1 each).
    ''' </summary>
    Structure S_MenuItem_Cmpl
        Dim nMsg As Short
        Dim nVar As Short
        Dim MaxVal As Int32
        Dim UsrLvl As E_NivelUsr
        Dim Punto As Byte
    End Structure
    ''' <summary>
    ''' LCD record, serialized as 16 bytes: nMsg, nVar, MaxVal, MinVal, then UsrLvl, Punto, vSize
    ''' and one zero byte in the place of libre.
    ''' </summary>
    Structure S_MenuItem_Cmpl2
        Dim nMsg As Short
        Dim nVar As Short
        Dim MaxVal As Int32
        Dim MinVal As Int32
        Dim UsrLvl As E_NivelUsr
        Dim Punto As Byte
        Dim vSize As e_vSize 'talla de la variable
        Dim libre As Byte
    End Structure

    ''' <summary>
    '''  Item , Items de menu
    ''' </summary>
    Structure S_MenuItem
        ''' <summary>
        ''' Editable text form of an item: Level is matched as text by the compilers, Var is a name
        ''' resolved through DevolverEQU, and Punto is text that is encoded as 255 unless it is
        ''' numeric.
        ''' </summary>
        Dim Msg As String
        Dim Level As String
        Dim Var As String
        Dim MaxVal As Double
        Dim MinVal As Double
        Dim Punto As String
        Dim vSize As ClassEQU.ClassEQU.E_Talla
    End Structure
    Private LC As S_Locales

    Public ReadOnly Property UltimoError() As String
        Get
            Return LC.UltimoError
        End Get
    End Property

    Private MENU As S_MenuDesc
    Public Property EQU_a_pedido() As ClassEQU.ClassEQU.Modelo_EQU

    Public WriteOnly Property EQUs() As ClassEQU.ClassEQU
        Set(ByVal value As ClassEQU.ClassEQU)
            LC.EQU = value
        End Set
    End Property

    ''' <summary>
    ''' True when any item's level needs a password. It also stores the result in MENU.WPass, where
    ''' VB turns True into -1; Compila resets that field to 0 before it builds the header.
    ''' </summary>
    Public ReadOnly Property NeedPass() As Boolean
        Get
            Dim i As Integer
            Dim pss As Boolean = False
            For i = 0 To LC.Items.Count - 1
                If ConClave(LC.Items.Item(i).Level) Then
                    pss = True
                End If
            Next
            MENU.WPass = pss
            NeedPass = pss
        End Get
    End Property

    Public ReadOnly Property ItemCount() As Integer
        Get
            Return LC.Items.Count
        End Get
    End Property

    ''' <summary>
    ''' S_MenuItem is a structure, so Get returns a copy; changing a field of the returned value
    ''' leaves the list alone until the value is assigned back through Set.
    ''' </summary>
    Default Public Property Item(ByVal Index As Integer) As S_MenuItem 'msg,tipo,var,max
        Get
            ' An index at or past the end yields an empty item instead of an exception; a negative
            ' index still reaches the List and throws.
            If Index >= LC.Items.Count Then
                Return Nothing
            End If
            Return LC.Items.Item(Index)
        End Get
        Set(ByVal value As S_MenuItem)
            ' Indexes at or past the end are ignored without any error.
            If Index >= LC.Items.Count Then
                Exit Property
            End If
            LC.Items.Item(Index) = value
        End Set
    End Property  'msg,tipo,var,max

    Public Property PassSuper() As UInt16
        Get
            Return MENU.PassSuper
        End Get
        Set(ByVal value As UInt16)
            MENU.PassSuper = value
        End Set
    End Property

    Public Property PntVar() As ClassEQU.ClassEQU.Modelo_EQU
        Get
            Return MENU.PntVar
        End Get
        Set(ByVal value As ClassEQU.ClassEQU.Modelo_EQU)
            MENU.PntVar = value
        End Set
    End Property
    Public Property PassAdmin() As UInt16
        Get
            Return MENU.PassAdmin
        End Get
        Set(ByVal value As UInt16)
            MENU.PassAdmin = value
        End Set
    End Property
    Public ReadOnly Property CompiledMenu() As System.Collections.Generic.List(Of S_MenuItem_Cmpl)
        Get
            ' Returns the live list, not a copy. Compila leaves it empty in LCD mode because
            ' Compila2 fills CItems2 instead, while Descompila2 does fill it.
            Return LC.CItems
        End Get
    End Property
    ''' <summary>
    ''' The layout is chosen by the LCD flag at the time of reading, so the flag must match the one
    ''' Compila ran with, or the header is paired with an empty record list. BitConverter writes
    ''' each field in the machine's byte order.
    ''' </summary>
    Public ReadOnly Property CompiledMenuBytes() As Byte()
        Get
            Dim array As New List(Of Byte)
            If (LC.MnFlgs And e_FlagsMenu.LCD) = e_FlagsMenu.LCD Then
                array.AddRange(LC.Header.ToArray)
                Dim mic As S_MenuItem_Cmpl2
                For i = 0 To LC.CItems2.Count - 1
                    mic = LC.CItems2.Item(i)
                    array.AddRange(BitConverter.GetBytes(mic.nMsg))
                    array.AddRange(BitConverter.GetBytes(mic.nVar))
                    array.AddRange(BitConverter.GetBytes(mic.MaxVal))
                    array.AddRange(BitConverter.GetBytes(mic.MinVal))
                    array.Add(mic.UsrLvl)
                    array.Add(mic.Punto)
                    array.Add(mic.vSize)
                    ' Pad byte that completes the 16-byte record.
                    array.Add(0)
                Next
                array.AddRange(LC.MSGs)
            Else
                array.AddRange(LC.Header.ToArray)
                Dim mic As S_MenuItem_Cmpl
                For i = 0 To LC.CItems.Count - 1
                    mic = LC.CItems.Item(i)
                    array.AddRange(BitConverter.GetBytes(mic.nMsg))
                    array.AddRange(BitConverter.GetBytes(mic.nVar))
                    array.AddRange(BitConverter.GetBytes(mic.MaxVal))
                    array.Add(mic.UsrLvl)
                    array.Add(mic.Punto)
                Next
                array.AddRange(LC.MSGs)
            End If
            Return array.ToArray
        End Get
    End Property

    ''' <summary>
    ''' Area lengths, in the order V, M, I, Q, AI, AQ, SM, TP, CT; EquOffsetAddress uses their
    ''' running sums as base addresses, so set them before Compila.
    ''' </summary>
    Public Property LargoV() As Int32
        Get
            Return LC.LargoV
        End Get
        Set(ByVal value As Int32)
            LC.LargoV = value
        End Set
    End Property
    Public Property LargoM() As Int32
        Get
            Return LC.LargoM
        End Get
        Set(ByVal value As Int32)
            LC.LargoM = value
        End Set
    End Property
    Public Property LargoI() As Int32
        Get
            Return LC.LargoI
        End Get
        Set(ByVal value As Int32)
            LC.LargoI = value
        End Set
    End Property
    Public Property LargoQ() As Int32
        Get
            Return LC.LargoQ
        End Get
        Set(ByVal value As Int32)
            LC.LargoQ = value
        End Set
    End Property

    Public Property LargoAI() As Int32
        Get
            Return LC.LargoAI
        End Get
        Set(ByVal value As Int32)
            LC.LargoAI = value
        End Set
    End Property
    Public Property LargoAQ() As Int32
        Get
            Return LC.LargoAQ
        End Get
        Set(ByVal value As Int32)
            LC.LargoAQ = value
        End Set
    End Property

    Public Property LargoSM() As Int32
        Get
            Return LC.LargoSM
        End Get
        Set(ByVal value As Int32)
            LC.LargoSM = value
        End Set
    End Property
    Public Property LargoTP() As Int32
        Get
            Return LC.LargoTP
        End Get
        Set(ByVal value As Int32)
            LC.LargoTP = value
        End Set
    End Property
    Public Property LargoCT() As Int32
        Get
            Return LC.LargoCT
        End Get
        Set(ByVal value As Int32)
            LC.LargoCT = value
        End Set
    End Property
    Public Property FlagsMenu() As e_FlagsMenu
        Get
            Return LC.MnFlgs
        End Get
        Set(ByVal value As e_FlagsMenu)
            LC.MnFlgs = value
        End Set
    End Property
#End Region


#Region "METODOS"
    Public Sub AddItem(ByVal ITM As S_MenuItem) 'msg,tipo,var,max
        LC.Items.Add(ITM)
    End Sub
    Public Sub ClearItems()
        LC.Items.Clear()
    End Sub
    ''' <summary>
    ''' Expects tab-separated text "msg, level, var, max". Fewer than four fields throws
    ''' IndexOutOfRangeException, and MinVal and Punto are left empty.
    ''' </summary>
    Public Sub AddItem(ByVal ITM As String) 'msg,tipo,var,max
        Dim ss As String() = Split(ITM, vbTab)
        Dim itms As S_MenuItem = Nothing
        itms.Msg = ss(0)
        itms.Level = ss(1)
        itms.Var = ss(2)
        ' Implicit string-to-Double conversion; a non-numeric max throws InvalidCastException.
        itms.MaxVal = ss(3)
        LC.Items.Add(itms)
    End Sub
    Public Sub RemoveItem(ByVal Index As Integer) 'msg,tipo,var,max
        ' Same bounds rule as the Item property: high indexes are ignored and negative ones throw.
        If Index >= LC.Items.Count Then
            Exit Sub
        End If
        LC.Items.RemoveAt(Index)
    End Sub

    ''' <summary>
    ''' Compila el menu. En array CompiledMenuBytes
    ''' </summary>
    ''' <returns>true=ok</returns>
    ''' <remarks>Errores..en UltimoError</remarks>
    Public Function Compila() As Boolean
        ' All output lists and the message offset are reset, so a repeated compile starts from an
        ' empty image.
        LC.CItems.Clear()
        LC.CItems2.Clear()
        LC.MSGs.Clear()
        LC.Header.Clear()
        LC.PtrMsg = 0
        Dim iit As Integer
        Dim zExtra As Integer = 0 'extra x puntero
        Dim sz As Byte()
        ' The count and the password flag go into the header as zeros first, and their bytes are
        ' patched after the items are compiled, at offsets 4-5 and 6 past zExtra.
        MENU.Itemscount = 0
        MENU.WPass = 0
        If (LC.MnFlgs And e_FlagsMenu.Header_variable) = e_FlagsMenu.Header_variable Then
            Dim Extra As Short
            ' The pointer variable's absolute address is computed the same way as each item's
            ' nVar: area offset plus Direc.
            MENU.aPntVar = EquOffsetAddress(PntVar) + PntVar.Direc
            ' Extra is the full header size: 2 (Extra) + 2 (aPntVar) + 8 (reservado_1) + 8 fixed
            ' fields = 20, which Descompila reads back as HdrSz to find the record table.
            Extra = 20
            LC.Header.AddRange(BitConverter.GetBytes(Extra))

            LC.Header.AddRange(BitConverter.GetBytes(MENU.aPntVar))
            LC.Header.AddRange(BitConverter.GetBytes(MENU.reservado_1))
            zExtra = 12
        End If

        LC.Header.AddRange(BitConverter.GetBytes(MENU.PassSuper))
        LC.Header.AddRange(BitConverter.GetBytes(MENU.PassAdmin))
        LC.Header.AddRange(BitConverter.GetBytes(MENU.Itemscount))
        LC.Header.AddRange(BitConverter.GetBytes(MENU.WPass))
        ' Compila2 gets zExtra so that it patches the same header positions; with LCD but without
        ' Header_variable, zExtra is 0 and no prefix is written.
        If (LC.MnFlgs And e_FlagsMenu.LCD) = e_FlagsMenu.LCD Then
            Return Compila2(zExtra)
        End If
        Dim item As MnStr.S_MenuItem
        'tiene ki computar primero si hay passw..xki si se kiere ypasar..el sist lo detecta cuando se va a mirar el msg0
        For iit = 0 To LC.Items.Count - 1
            ' Only the first password-protected item triggers this. One PASSW pseudo entry with
            ' nVar -1 becomes record 0, ahead of all real items.
            If ConClave(LC.Items.Item(iit).Level) Then
                MENU.WPass = 1
                item.Msg = "PASSW"
                item.Level = "TODOS"
                item.MaxVal = 65535
                item.Var = ""
                item.Punto = 255
                If Not CompilaAddItem(item, True, -1) Then
                    Return False 'si ya hay error
                End If
                ' Sets the low byte of the WPass field, which was written as 0 above.
                LC.Header.Item(6 + zExtra) = CByte(1)
                Exit For
            End If
        Next
        ' Real items are compiled in list order; the first one that fails stops compiling and
        ' leaves its reason in UltimoError.
        For iit = 0 To LC.Items.Count - 1
            If Not CompilaAddItem(LC.Items.Item(iit), False, -1) Then
                Return False 'si ya hay error
            End If
        Next
        Dim itema As MnStr.S_MenuItem
        itema.Msg = "SALir"
        itema.Level = "TODOS"
        itema.MaxVal = 65535
        itema.Punto = 255
        itema.Var = ""
        ' The exit entry always goes last with nVar -2, so a menu with no items still compiles to
        ' one record.
        If Not CompilaAddItem(itema, True, -2) Then
            Return False 'si ya hay error
        End If
        ' Record count = items + 1 for the password entry if there is one + 1 for the exit entry.
        ' For example, 3 items with one of them ADMIN gives 5, written as bytes 05 00; only the
        ' low two bytes of the Integer are kept.
        iit = LC.Items.Count
        If MENU.WPass <> 0 Then iit = iit + 1
        iit = iit + 1
        sz = BitConverter.GetBytes(iit)
        LC.Header.Item(4 + zExtra) = sz(0)
        LC.Header.Item(5 + zExtra) = sz(1)
        Return True
    End Function
    ''' <summary>
    ''' descomp un menu de bytes. 
    ''' </summary>
    ''' <param name="Bt">array de menus</param>
    ''' <returns>si no funciono mirar en UltimoError</returns>
    Public Function Descompila(ByVal Bt As Byte(), ByVal zMenu As Integer) As Boolean
        ' LCD images have their own fixed layout and are handled entirely by Descompila2.
        If (LC.MnFlgs And e_FlagsMenu.LCD) = e_FlagsMenu.LCD Then
            Return Descompila2(Bt, zMenu)
        End If

        Dim adi, ite As Integer 'adi=pointer al desplazamiento del mensaje
        Dim cui As S_MenuItem_Cmpl
        Dim itm As S_MenuItem 'msg,tipo,var,max
        Dim dr(4) As Byte
        LC.CItems.Clear()
        LC.Header.Clear()
        LC.Items.Clear()
        LC.MSGs.Clear()
        LC.UltimoError = ""
        Dim zCabecera As Integer
        Dim skipZ As Integer
        ' With Header_variable the header starts with its own size and the pointer-variable
        ' address. The 8 fixed fields sit 12 bytes in, and the records start HdrSz bytes in, which
        ' is 20 for images from Compila.
        If (LC.MnFlgs And e_FlagsMenu.Header_variable) = e_FlagsMenu.Header_variable Then
            Try
                MENU.HdrSz = BitConverter.ToInt16(Bt, zMenu + 0)
                MENU.aPntVar = BitConverter.ToInt16(Bt, zMenu + 2)
                zCabecera = zMenu + 12
                skipZ = zMenu + MENU.HdrSz
            Catch ex As Exception
                MENU.HdrSz = 0
                Return False
            End Try
        Else
            ' Without the prefix the header is just the 8 fixed fields, and the records follow
            ' them directly.
            zCabecera = zMenu
            skipZ = zMenu + 8
            MENU.HdrSz = 8
            MENU.aPntVar = 0
        End If
        ' Rejects a start offset outside the buffer before the fixed fields are read.
        If zCabecera < 0 Or zCabecera > Bt.Length - 2 Then
            Return False
        End If

        MENU.PassSuper = BitConverter.ToUInt16(Bt, zCabecera + 0)
        MENU.PassAdmin = BitConverter.ToUInt16(Bt, zCabecera + 2)
        MENU.Itemscount = BitConverter.ToUInt16(Bt, zCabecera + 4)
        MENU.WPass = BitConverter.ToInt16(Bt, zCabecera + 6)
        If MENU.HdrSz = 0 Then
            Return False
        End If

        ' Resolves the pointer variable; the handler writes into MENU.PntVar through the ByRef
        ' argument.
        RaiseEvent Dame_EQU_de(MENU.aPntVar, MENU.PntVar)

        ' The records span Itemscount * 10 bytes, so this is where the message area starts.
        ' Reading 10 bytes here only checks the length: it returns False when the buffer ends
        ' before that point, and the loop overwrites the values.
        adi = skipZ + MENU.Itemscount * 10
        Try
            cui.nMsg = BitConverter.ToInt16(Bt, adi)
            cui.nVar = BitConverter.ToInt16(Bt, adi + 2)
            cui.MaxVal = BitConverter.ToInt32(Bt, adi + 4)
            cui.MaxVal = cui.MaxVal And &HFFFFFF
            cui.UsrLvl = CType(Bt(adi + 8), MnStr.E_NivelUsr)
            cui.Punto = Bt(adi + 9)
        Catch ex As Exception
            Return False
        End Try


        adi = skipZ
        For ite = 0 To MENU.Itemscount - 1
            cui.nMsg = BitConverter.ToInt16(Bt, adi)
            cui.nVar = BitConverter.ToInt16(Bt, adi + 2)
            cui.MaxVal = BitConverter.ToInt32(Bt, adi + 4)
            ' Keeps only the low 24 bits, which drops the type code that MenuItem_Talla packs into
            ' the top byte.
            cui.MaxVal = cui.MaxVal And &HFFFFFF
            cui.UsrLvl = CType(Bt(adi + 8), MnStr.E_NivelUsr)
            cui.Punto = Bt(adi + 9)

            ' Pseudo entries (password -1, exit -2) are skipped, so LC.Items holds only real
            ' items. adi still advances to keep later records aligned, and Itemscount still counts
            ' them, which keeps the message-area offset right.
            If cui.nMsg < 0 Or cui.nVar < 0 Then
                adi = adi + 10
                Continue For
            End If

            adi = adi + 10
            LC.CItems.Add(cui)
            ' Level becomes the enum name, such as "SUPERVISOR", which CompilaAddItem maps back to
            ' the same level.
            itm.Level = cui.UsrLvl.ToString
            itm.MaxVal = cui.MaxVal
            ' Point positions outside 0..6 become "NO", which is not numeric and so recompiles as
            ' 255.
            If cui.Punto < 0 Or cui.Punto > 6 Then
                itm.Punto = "NO"
            Else
                itm.Punto = cui.Punto.ToString
            End If

            Dim eq As ClassEQU.ClassEQU.Modelo_EQU = Nothing
            RaiseEvent Dame_EQU_de(cui.nVar, eq)
            itm.Var = eq.Nombre
            ' Message address = record start + table size + nMsg. For example, zMenu 0 with an
            ' 8-byte header, 4 records and nMsg 10 gives 8 + 40 + 10 = 58. Each message is read as
            ' exactly 5 bytes, padding included.
            Array.Copy(Bt, cui.nMsg + skipZ + (MENU.Itemscount * 10), dr, 0, 5)
            LC.MSGs.AddRange(dr)
            itm.Msg = System.Text.Encoding.ASCII.GetString(Bt, cui.nMsg + skipZ + (MENU.Itemscount * 10), 5)
            LC.Items.Add(itm) 'msg,tipo,var,max
        Next
        ' A menu that holds only pseudo entries decodes to no items and counts as a failure.
        If LC.CItems.Count = 0 Then
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Parses the LCD layout, which always has the 12-byte prefix: header fields at zMenu+12
    ''' through zMenu+18, 16-byte records from zMenu+HdrSz, and the message area right after the
    ''' table.
    ''' </summary>
    Public Function Descompila2(ByVal Bt As Byte(), ByVal zMenu As Integer) As Boolean
        Dim adi, ite As Integer 'adi=pointer al desplazamiento del mensaje
        Dim cui As S_MenuItem_Cmpl
        Dim itm As S_MenuItem 'msg,tipo,var,max
        Dim dr(7) As Byte
        LC.CItems.Clear()
        LC.Header.Clear()
        LC.Items.Clear()
        LC.MSGs.Clear()
        LC.UltimoError = ""
        Dim zCabecera As Integer
        Dim skipZ As Integer
        Try
            MENU.HdrSz = BitConverter.ToInt16(Bt, zMenu + 0)
            MENU.aPntVar = BitConverter.ToInt16(Bt, zMenu + 2)
            MENU.PassSuper = BitConverter.ToUInt16(Bt, zMenu + 12)
            MENU.PassAdmin = BitConverter.ToUInt16(Bt, zMenu + 14)
            MENU.Itemscount = BitConverter.ToInt16(Bt, zMenu + 16)
            MENU.WPass = BitConverter.ToInt16(Bt, zMenu + 18)
            zCabecera = zMenu + 12
            skipZ = zMenu + MENU.HdrSz
        Catch ex As Exception
            MENU.HdrSz = 0
            Return False
        End Try
        If MENU.HdrSz = 0 Then
            Return False
        End If

        RaiseEvent Dame_EQU_de(MENU.aPntVar, MENU.PntVar)

        adi = skipZ
        For ite = 0 To MENU.Itemscount - 1
            cui.nMsg = BitConverter.ToInt16(Bt, adi)
            cui.nVar = BitConverter.ToInt16(Bt, adi + 2)
            cui.MaxVal = BitConverter.ToInt32(Bt, adi + 4)
            ' UsrLvl and Punto sit at bytes 12 and 13 of the record; MinVal (bytes 8-11) and vSize
            ' are not read back.
            cui.UsrLvl = CType(Bt(adi + 12), MnStr.E_NivelUsr)
            cui.Punto = Bt(adi + 13)

            If cui.nMsg < 0 Or cui.nVar < 0 Then
                adi = adi + 16
                Continue For
            End If

            adi = adi + 16
            LC.CItems.Add(cui)
            itm.Level = cui.UsrLvl.ToString
            itm.MaxVal = cui.MaxVal
            If cui.Punto < 0 Or cui.Punto > 6 Then
                itm.Punto = "NO"
            Else
                itm.Punto = cui.Punto.ToString
            End If

            Dim eq As ClassEQU.ClassEQU.Modelo_EQU = Nothing
            RaiseEvent Dame_EQU_de(cui.nVar, eq)
            itm.Var = eq.Nombre
            ' Takes a fixed 8-byte window at the message offset and trims trailing whitespace from
            ' the decoded text.
            Array.Copy(Bt, cui.nMsg + skipZ + (MENU.Itemscount * 16), dr, 0, 8)
            LC.MSGs.AddRange(dr)
            itm.Msg = System.Text.Encoding.ASCII.GetString(Bt, cui.nMsg + skipZ + (MENU.Itemscount * 16), 8).TrimEnd()
            LC.Items.Add(itm) 'msg,tipo,var,max
        Next
        If LC.CItems.Count = 0 Then
            Return False
        End If
        Return True
    End Function
    Private Function CompilaAddItem(ByVal Mi As S_MenuItem, Optional ByVal NoEQ As Boolean = False, Optional ByVal SubCmd As Short = -1) As Boolean
        Dim Tcmp As S_MenuItem_Cmpl
        ' Padding and then cutting gives exactly 5 characters: "Temp" becomes "Temp " and
        ' "Temperature" becomes "Tempe". As a result, the nMsg of record k is 5 * k.
        Mi.Msg = Mi.Msg + "        "
        Mi.Msg = Mi.Msg.Substring(0, 5)

        Dim asc() As Byte = System.Text.Encoding.ASCII.GetBytes(Mi.Msg)
        Tcmp.nMsg = LC.PtrMsg
        LC.PtrMsg += (Mi.Msg.Length + 0)
        Select Case Mi.Level
            Case "TODOS", "EVERYONE"
                Tcmp.UsrLvl = MnStr.E_NivelUsr.TODOS
            Case "SUPERVISOR"
                Tcmp.UsrLvl = MnStr.E_NivelUsr.SUPERVISOR
            Case "ADMINISTRADOR", "ADMIN"
                Tcmp.UsrLvl = MnStr.E_NivelUsr.ADMINISTRADOR
            Case Else
                Tcmp.UsrLvl = MnStr.E_NivelUsr.TODOS
        End Select
        ' Only the low byte of a numeric Punto is kept; non-numeric text such as "NO" encodes as
        ' 255.
        If IsNumeric(Mi.Punto) Then
            Tcmp.Punto = CInt(Mi.Punto) And 255
        Else
            Tcmp.Punto = 255
        End If
        If NoEQ Then
            Tcmp.nVar = SubCmd
            GoTo sigue
        End If
        Dim BwEQ As ClassEQU.ClassEQU.Modelo_EQU

        BwEQ = BuscaEQ(Mi.Var)
        ' And binds tighter than Or, so the item fails when the lookup returned Nothing or the
        ' variable is found by neither IndexOf nor IndexOfFx. EQUs must be assigned before any
        ' real item is compiled.
        If IsNothing(BwEQ) Or LC.EQU.IndexOf(BwEQ) < 0 And LC.EQU.IndexOfFx(BwEQ) < 0 Then
            LC.UltimoError = "variable no hallada: " & Mi.Var
            Return False
        End If

        Select Case BwEQ.Talla
            Case ClassEQU.ClassEQU.E_Talla.digital 'bit
                Tcmp.MaxVal = 1
            Case ClassEQU.ClassEQU.E_Talla.int_16 'int
                ' 16-bit limits are clamped, so 40000 becomes 32767. A negative value is
                ' sign-extended into the Int32, so -5 is stored as FFFFFFFB.
                If Mi.MaxVal > Int16.MaxValue Then Mi.MaxVal = Int16.MaxValue
                If Mi.MaxVal < Int16.MinValue Then Mi.MaxVal = Int16.MinValue
                Tcmp.MaxVal = CShort(Mi.MaxVal)
            Case ClassEQU.ClassEQU.E_Talla.int_32 'lint
                ' CInt rounds half to even and throws OverflowException outside the Int32 range.
                Tcmp.MaxVal = CInt(Mi.MaxVal)
            Case ClassEQU.ClassEQU.E_Talla.flt 'float
                ' A float limit is stored as its raw IEEE single bits; 1.5 becomes 3FC00000.
                Dim EBt() As Byte = BitConverter.GetBytes(CType(Mi.MaxVal, Single))
                Tcmp.MaxVal = BitConverter.ToInt32(EBt, 0)
        End Select
        ' Packed form: the low 24 bits of the limit plus a type code at bit 28 (0 int, 1 bit, 2
        ' long, 3 float). For example, an int_32 limit of 1000 becomes 200003E8.
        If (LC.MnFlgs And e_FlagsMenu.MenuItem_Talla) = e_FlagsMenu.MenuItem_Talla Then
            Tcmp.MaxVal = Tcmp.MaxVal And 16777215
            'byte alto=talla (bit/int/lint/float), 1 byte bajo=nbit...., 2bytes altos=large!
            Select Case BwEQ.Talla
                Case ClassEQU.ClassEQU.E_Talla.digital 'bit
                    ' For bit variables the mask of bit nBit is set as well, so nBit 3 adds 4.
                    Tcmp.MaxVal = Tcmp.MaxVal Or (1 << 28) Or CLng(2 ^ (BwEQ.nBit - 1))
                Case ClassEQU.ClassEQU.E_Talla.int_16 'int
                    Tcmp.MaxVal = Tcmp.MaxVal Or (0 << 28)
                Case ClassEQU.ClassEQU.E_Talla.int_32 'lint
                    Tcmp.MaxVal = Tcmp.MaxVal Or (2 << 28)
                Case ClassEQU.ClassEQU.E_Talla.flt 'float
                    Tcmp.MaxVal = Tcmp.MaxVal Or (3 << 28)
            End Select
        End If

        ' Absolute address = Direc + area offset. Storing it in the Short field throws
        ' OverflowException above 32767.
        Tcmp.nVar = CShort(BwEQ.Direc)
        Tcmp.nVar = CInt(Tcmp.nVar) + EquOffsetAddress(BwEQ)
sigue:
        ' Message and record are appended together, so the k-th record's nMsg always points at the
        ' k-th message.
        LC.MSGs.AddRange(asc)
        LC.CItems.Add(Tcmp)
        Return True
    End Function
    ''' <summary>
    ''' LCD counterpart of CompilaAddItem: it does no padding and no MenuItem_Talla packing, and it
    ''' stores a MinVal and a vSize byte in each record.
    ''' </summary>
    Private Function CompilaAddItem2(ByVal Mi As S_MenuItem, Optional ByVal NoEQ As Boolean = False, Optional ByVal SubCmd As Short = -1) As Boolean
        Dim EBt() As Byte
        Dim Tcmp As S_MenuItem_Cmpl2
        If Mi.Msg.Length > 8 Then
            Mi.Msg = Mi.Msg.Substring(0, 8)
        End If

        Dim asc() As Byte = System.Text.Encoding.ASCII.GetBytes(Mi.Msg)
        ' ReDim Preserve to upper bound Length adds one zero byte, so each message is
        ' null-terminated and of variable length. "SALIR" takes 6 bytes, and the next nMsg is 6
        ' higher.
        ReDim Preserve asc(asc.Length)
        Tcmp.nMsg = LC.PtrMsg
        LC.PtrMsg += asc.Length
        Select Case Mi.Level
            Case "TODOS", "EVERYONE"
                Tcmp.UsrLvl = MnStr.E_NivelUsr.TODOS
            Case "SUPERVISOR"
                Tcmp.UsrLvl = MnStr.E_NivelUsr.SUPERVISOR
            Case "ADMINISTRADOR", "ADMIN"
                Tcmp.UsrLvl = MnStr.E_NivelUsr.ADMINISTRADOR
            Case Else
                Tcmp.UsrLvl = MnStr.E_NivelUsr.TODOS
        End Select
        If IsNumeric(Mi.Punto) Then
            Tcmp.Punto = CInt(Mi.Punto) And 255
        Else
            Tcmp.Punto = 255
        End If
        If NoEQ Then
            Tcmp.nVar = SubCmd
            GoTo sigue
        End If
        Dim BwEQ As ClassEQU.ClassEQU.Modelo_EQU

        BwEQ = BuscaEQ(Mi.Var)
        If IsNothing(BwEQ) Or LC.EQU.IndexOf(BwEQ) < 0 And LC.EQU.IndexOfFx(BwEQ) < 0 Then
            LC.UltimoError = "variable no hallada: " & Mi.Var
            Return False
        End If

        Select Case BwEQ.Talla
            Case ClassEQU.ClassEQU.E_Talla.digital 'bit
                Tcmp.MaxVal = 1
                Tcmp.vSize = e_vSize.digital
            Case ClassEQU.ClassEQU.E_Talla.int_16 'int
                ' Values above the Int16 range are kept as full 32-bit values instead of being
                ' clamped, while CShort throws OverflowException for values below -32768.
                If Mi.MaxVal > Int16.MaxValue Then
                    Tcmp.MaxVal = CInt(Mi.MaxVal)
                Else
                    Tcmp.MaxVal = CShort(Mi.MaxVal)
                End If
                Tcmp.MinVal = CInt(Mi.MinVal)
                Tcmp.vSize = e_vSize.int_16
            Case ClassEQU.ClassEQU.E_Talla.int_32 'lint
                Tcmp.MaxVal = CInt(Mi.MaxVal)
                Tcmp.MinVal = CInt(Mi.MinVal)
                Tcmp.vSize = e_vSize.int_32
            Case ClassEQU.ClassEQU.E_Talla.flt 'float
                EBt = BitConverter.GetBytes(CType(Mi.MaxVal, Single))
                Tcmp.MaxVal = BitConverter.ToInt32(EBt, 0)
                EBt = BitConverter.GetBytes(CType(Mi.MinVal, Single))
                Tcmp.MinVal = BitConverter.ToInt32(EBt, 0)
                Tcmp.vSize = e_vSize.flt
        End Select

        Tcmp.nVar = CShort(BwEQ.Direc)
        Tcmp.nVar = CInt(Tcmp.nVar) + EquOffsetAddress(BwEQ)
sigue:
        LC.MSGs.AddRange(asc)
        LC.CItems2.Add(Tcmp)
        Return True
    End Function
    ''' <summary>
    ''' Runs the same password, items and exit sequence as Compila, but through CompilaAddItem2;
    ''' Compila calls it only when the LCD flag is set.
    ''' </summary>
    Private Function Compila2(ByVal ZEx As Integer) As Boolean
        Dim iit As Integer
        Dim sz As Byte()
        Dim item As MnStr.S_MenuItem
        For iit = 0 To LC.Items.Count - 1
            If ConClave(LC.Items.Item(iit).Level) Then
                MENU.WPass = 1
                If (LC.MnFlgs And e_FlagsMenu.LCD) = e_FlagsMenu.LCD Then
                    item.Msg = "PASSWORD"
                Else
                    item.Msg = "PASSW"
                End If
                item.Level = "TODOS"
                item.MaxVal = 65535
                item.MinVal = 65535
                item.Var = ""
                item.Punto = 255
                item.vSize = -1
                If Not CompilaAddItem2(item, True, -1) Then
                    Return False 'si ya hay error
                End If
                LC.Header.Item(6 + ZEx) = CByte(1)
                Exit For
            End If
        Next
        For iit = 0 To LC.Items.Count - 1
            If Not CompilaAddItem2(LC.Items.Item(iit), False, -1) Then
                Return False 'si ya hay error
            End If
        Next
        Dim itema As MnStr.S_MenuItem
        If (LC.MnFlgs And e_FlagsMenu.LCD) = e_FlagsMenu.LCD Then
            itema.Msg = "SALIR"
        Else
            itema.Msg = "SALir"
        End If
        itema.Level = "TODOS"
        itema.MaxVal = 65535
        itema.MinVal = 65535
        itema.Punto = 255
        itema.Var = ""
        itema.vSize = -1
        If Not CompilaAddItem2(itema, True, -2) Then
            Return False 'si ya hay error
        End If
        ' Same count rule as Compila: items + the password entry if there is one + the exit entry.
        iit = LC.Items.Count
        If MENU.WPass <> 0 Then iit = iit + 1
        iit = iit + 1
        sz = BitConverter.GetBytes(iit)
        LC.Header.Item(4 + ZEx) = sz(0)
        LC.Header.Item(5 + ZEx) = sz(1)
        Return True
    End Function
    ''' <summary>
    ''' Addresses are laid out area after area, e.g. LargoV 100, LargoM 50 puts an I variable
    ''' with Direc 3 at 153 after the caller adds Direc.
    ''' </summary>
    ' The levels that CompilaAddItem maps to SUPERVISOR or ADMINISTRADOR are behind the password;
    ' TODOS, EVERYONE and any other level are not.
    Private Shared Function ConClave(ByVal Level As String) As Boolean
        Return Level = "SUPERVISOR" Or Level = "ADMINISTRADOR" Or Level = "ADMIN"
    End Function

    ''' <summary>
    ''' Base address of a variable's area is the sum of the lengths of all areas before it, so an SM
    ''' variable starts after V, M, I, Q, AI and AQ. An area not listed here yields 0, the
    ''' function's default return value.
    ''' </summary>
    Private Function EquOffsetAddress(ByVal EQ As ClassEQU.ClassEQU.Modelo_EQU) As Integer
        Select Case EQ.Area
            Case ClassEQU.ClassEQU.Area_de_EQU.V
                Return 0
            Case ClassEQU.ClassEQU.Area_de_EQU.M
                Return LC.LargoV
            Case ClassEQU.ClassEQU.Area_de_EQU.I
                Return LC.LargoV + LC.LargoM
            Case ClassEQU.ClassEQU.Area_de_EQU.Q
                Return LC.LargoV + LC.LargoM + LC.LargoI
            Case ClassEQU.ClassEQU.Area_de_EQU.AI
                Return LC.LargoV + LC.LargoM + LC.LargoI + LC.LargoQ
            Case ClassEQU.ClassEQU.Area_de_EQU.AQ
                Return LC.LargoV + LC.LargoM + LC.LargoI + LC.LargoQ + LC.LargoAI
            Case ClassEQU.ClassEQU.Area_de_EQU.SM
                Return LC.LargoV + LC.LargoM + LC.LargoI + LC.LargoQ + LC.LargoAI + LC.LargoAQ
            Case ClassEQU.ClassEQU.Area_de_EQU.TP
                Return LC.LargoV + LC.LargoM + LC.LargoI + LC.LargoQ + LC.LargoAI + LC.LargoAQ + LC.LargoSM
            Case ClassEQU.ClassEQU.Area_de_EQU.CT
                Return LC.LargoV + LC.LargoM + LC.LargoI + LC.LargoQ + LC.LargoAI + LC.LargoAQ + LC.LargoSM + LC.LargoTP
        End Select
    End Function
    ''' <summary>
    ''' Asks the host through DevolverEQU; with no handler attached the result stays Nothing.
    ''' </summary>
    Private Function BuscaEQ(ByVal N As String) As ClassEQU.ClassEQU.Modelo_EQU
        Dim Eq As ClassEQU.ClassEQU.Modelo_EQU = Nothing
        RaiseEvent DevolverEQU(N, Eq)
        Return Eq
    End Function

    ''' <summary>
    ''' The lists must exist before any other member runs. LC.EQU stays unset until EQUs is
    ''' assigned.
    ''' </summary>
    Public Sub New()
        LC.Items = New List(Of S_MenuItem)
        LC.CItems = New List(Of S_MenuItem_Cmpl)
        LC.CItems2 = New List(Of S_MenuItem_Cmpl2)
        LC.MSGs = New List(Of Byte)
        LC.Header = New List(Of Byte)
    End Sub
#End Region
End Class
