Option Strict On
Option Explicit On
Option Infer Off

Imports System.Text
Imports System.IO
Imports System.Math

Partial Public Class Compila

#Region "Estructuras de datos"
    ''' <summary>
    ''' Trasporte de datos de la funcion "InstruccionPorArgumentos"
    ''' </summary>
    Public Structure S_InstByArg
        ''' <summary>
        ''' Subinstruccion a llamar
        ''' </summary>
        Public SI As ClassInstDesc.ClassSubInstruccion
        ''' <summary>
        ''' Equs asignadas en la llamada
        ''' </summary>
        Public EQs As List(Of ClassEQU.ClassEQU.Modelo_EQU)
        ''' <summary>
        ''' Para CI con Enlace (valor mayor que cero)
        ''' </summary>
        Public IntLnk As Integer
        ''' <summary>
        ''' Resultado OK/NO (Nada que ver con ser útil!), verdadero o falso.
        ''' </summary>
        Public Rto As Boolean
        ''' <summary>
        ''' Mensaje en caso de fallo (Rto)
        ''' </summary>
        Public Msg As String
        ''' <summary>
        ''' Tipo de mensaje que hay en ""Msg"" en caso de RTO=False
        ''' </summary>
        Public MsgTyp As e_IBA_Type
    End Structure

    ''' <summary>
    ''' Is_OK is 0, so a new S_InstByArg reports Is_OK with Rto False until it is filled in.
    ''' </summary>
    Public Enum e_IBA_Type As Integer
        ''' <summary>
        ''' Todo OK
        ''' </summary>
        Is_OK = 0
        ''' <summary>
        ''' Es una advertencia
        ''' </summary>
        Is_Warning = 1
        ''' <summary>
        ''' Es una informacion
        ''' </summary>
        Is_Info = 2
        ''' <summary>
        ''' Es una Nota
        ''' </summary>
        Is_Note = 3
        ''' <summary>
        ''' Es una observacion
        ''' </summary>
        Is_Observ = 4
        ''' <summary>
        ''' Es un error
        ''' </summary>
        Is_Error = 5
    End Enum

    Public Enum OperatorKind As Integer
        NUL = 0
        ADD = 1
        MUL = 2
    End Enum

#End Region

#Region "Datos Locales"
    Private Structure Locales

        Public ArchivoDescriptorInst As String
        Public ArchivoFuente As String
        Public ArchivoCompilado As String

        ' --- Fuente---
        Public Fuente() As S_ModeloFte
        '--- Descriptor ---
        Public InstruccionesDescriptas As Integer
        ' --- PLC ---
        Public TabNames As List(Of String)

        ' --- Saltos ---
        Public Lbl As Modelo_Saltos
        Public CntHiden As Integer
        '--- Compilado ---
        Public IdPLC As Byte
        Public CompiladoCode As List(Of Byte)
        Public CompiladoBytes As Integer
        Public CompiladoLineas As Integer
        Public CompiladoMenu As List(Of Byte)
        Public CompiladoTACCU As List(Of Byte)
        Public CompiladoExpMB As List(Of Byte)
        Public CompiladoExpPA As List(Of Byte)
        Public CompiladoExpSE As List(Of Byte)
        Public CompiladoCOMs As List(Of Byte)
        Public CompiladoInts As List(Of Byte)
        Public CompiladoQEI As List(Of Byte)
        Public CompiladoAltr As List(Of Byte)
        Public CompiladoAnalConf As List(Of Byte)
        Public CompiladoRes4 As List(Of Byte)
        Public CompiladoRes5 As List(Of Byte)
        Public CompiladoRes6 As List(Of Byte)
        Public CompiladoRes7 As List(Of Byte)
        Public CompiladoRes8 As List(Of Byte)
        Public CompiladoRes9 As List(Of Byte)
        Public CompiladoXHead As List(Of Byte)
        ''' <summary>
        ''' Interrupciones
        ''' </summary>
        Public Interrupción As s_Interrución
        Public IntFlags As UInt32
        ' --- Estado ---
        Public Esta_Compilado As Boolean
        Public DemCom() As Byte
        Public StpCOM2 As String
        Public ParCOM2 As String
        Public BuadCom2 As Integer
        Public StpCOM3 As String
        Public ParCOM3 As String
        Public BuadCom3 As Integer
        Public StpCOM4 As String
        Public ParCOM4 As String
        Public BuadCom4 As Integer
        Public PassProg As Integer
        Public FlagsCP As Integer
        'Tabla TACCU
        Public TACCU_Table As List(Of Integer)
        Public TACCU_Index As Integer

        Public dicDef As Dictionary(Of String, String)

    End Structure

    ''' <summary>
    ''' Estructura de los datos para una línea completa del fuente: Texto, Tabulaciones, punto de ruptura, posición X e Y donde se ejecuta
    ''' </summary>
    Private Structure S_ModeloFte
        ''' <summary>
        ''' Texto de la linea
        ''' </summary>
        Public Lin As String
        ''' <summary>
        ''' Número de tabulaciones
        ''' </summary>
        Public nTab As Integer
        ''' <summary>
        ''' Punto de ruptura
        ''' </summary>
        Public nBlk As Integer
        ''' <summary>
        ''' Posición X donde se ejecuta de la instrucción
        ''' </summary>
        Public X As Integer
        ''' <summary>
        ''' Posción Y donde se ejecuta de la instrucción. Siempre cero o uno
        ''' </summary>
        Public Y As Integer

    End Structure

    ''' <summary>
    ''' Estructura de los saltos (cortos) y los labels
    ''' </summary>
    Private Structure Modelo_Saltos
        Public Jumps As List(Of Modelo_Jumps)
        ''' <summary>
        ''' Reading TotJumps or TotLabel before the lists are created throws NullReferenceException.
        ''' </summary>
        Public ReadOnly Property TotJumps As Integer
            Get
                Return Jumps.Count
            End Get
        End Property
        Public Labels As List(Of Modelo_labels)
        Public ReadOnly Property TotLabel As Integer
            Get
                Return Labels.Count
            End Get
        End Property
    End Structure

    Private Structure Modelo_Jumps
        Public Nombre As String
        Public NumLinea As Integer
        Public NumTab As Integer
        Public Address As UInt16
        Public IntLnk As Integer
        Public LinFuente As Integer
        Public nBlk As Integer
        Public X As Integer
        Public Y As Integer
    End Structure

    Private Structure Modelo_labels
        Public Nombre As String
        Public NumLinea As Integer
        Public NumTab As Integer
        Public nBlk As Integer
        Public Address As UInt16

    End Structure

    Private Structure Param_compil

        Public LineaInicioCodigo As Integer
        Public InicioCodigoArchivo As Integer
        Public MaxBytecompilado As Integer

        Public ModeloPLC As String
        Public BaudiosProg As Integer
        Public BaudiosMon As Integer

    End Structure

    Private Structure s_Interrución
        Public Nombre() As String
        Public Nivel() As Integer
        Public Dirección() As Integer
        Public Variable() As String
        Public VarDir() As Integer
        Public EncCmp() As Integer
        Public HayInterrupc As Boolean
        Public HayIntEncoder As Boolean
    End Structure
#End Region

#Region "Datos Publicos"
#End Region

#Region "ITM de Analisis"

    Private Structure Modelo_Acumulacion_Saltos
        Public Tipo As Tipo_de_Salto
        Public Direcc As Integer
    End Structure
    Private Enum Tipo_de_Salto As Integer

        ''' <summary>
        ''' JMPL
        ''' </summary>
        J = 0
        ''' <summary>
        ''' CALL
        ''' </summary>
        C = 1

        ''' <summary>
        ''' TACCU
        ''' </summary>
        R = 2

        ''' <summary>
        ''' ELSIF
        ''' </summary>
        E = 3

    End Enum

    Private Structure GsmBinary
        Public B() As Byte
        Public HasGSM As Boolean
    End Structure
#End Region

    ''' <summary>
    ''' Delegado para el envío de los mensajes del progreso y cosas así
    ''' </summary>
    ''' <param name="Msg">Mensaje</param>
    Public Delegate Sub MsgCmplEventHandler(ByVal Msg As String)

    ''' <summary>
    ''' Devuelve el último error producido
    ''' </summary>
    Public Structure Modelo_Ultimo_Error
        Public Msg As String
        Public NumLinea As Integer
        Public IsWarning As Boolean
        Public MsgTyp As e_IBA_Type
    End Structure

    ''' <summary>
    ''' ENumeración de los sectores del PLC
    ''' </summary>
    Public Enum E_SecPrg
        ''' <summary>
        ''' Testo del programa
        ''' </summary>
        DESCRIPTION
        ''' <summary>
        ''' Equivalencias
        ''' </summary>
        SECTION_EQU
        ''' <summary>
        ''' Assignaciones de variables IO
        ''' </summary>
        SECTION_IO
        ''' <summary>
        ''' Modelo del menu
        ''' </summary>
        SECTION_MENU
        ''' <summary>
        ''' Elementos del menú
        ''' </summary>
        SECTION_MENUITEMS
        ''' <summary>
        ''' Programa
        ''' </summary>
        SECTION_PROGRAM
    End Enum
    Public Enum E_GrupoColores As Integer
        ''' <summary>
        ''' Comentarios
        ''' </summary>
        Texto
        ''' <summary>
        ''' Palabra Clave
        ''' </summary>
        KeyWord
        ''' <summary>
        ''' Variable numerica
        ''' </summary>
        Variable
        ''' <summary>
        ''' Constante
        ''' </summary>
        Cte
        ''' <summary>
        ''' Cadena alfanumerica
        ''' </summary>
        Cadena
        ''' <summary>
        ''' Comentario
        ''' </summary>
        Coment
        ''' <summary>
        ''' Label
        ''' </summary>
        Label
        ''' <summary>
        ''' Errores
        ''' </summary>
        ErrLin
    End Enum

    ''' <summary>
    ''' Estructura que proporciona información sobre la precompilación de una línea dada. 
    ''' </summary>
    Public Structure PreCompilaRta
        ''' <summary>
        ''' Si la integridad de texto y sintaxis está completa
        ''' </summary>
        Public IsOK As Boolean
        ''' <summary>
        ''' Índice a la instrucción
        ''' </summary>
        Public InstIndex As Integer
        ''' <summary>
        ''' Nuevo texto limpio de basura
        ''' </summary>
        Public NewLineText As String
        ''' <summary>
        ''' Contiene la longitud total del texto ya limpio
        ''' </summary>
        Public LineLength As Integer
        ''' <summary>
        ''' Indexo del comentario, si hay uno. Si no hay comentario = -1
        ''' </summary>
        Public CommentStartAt As Integer
        ''' <summary>
        ''' Contiene el texto del comentario, si hay uno. Si no contiene una cadena vacía.
        ''' </summary>
        Public CommentStr As String
        ''' <summary>
        ''' Este list<T> contiene los límites y grupo de color de los argumentos de la instrucción
        ''' </summary>
        Public LstOfSntx As List(Of S_ArgumentosDelPrecompilado)
    End Structure

    ''' <summary>
    ''' Estructura que almacena todo lo que sucede con un argumento individual. Almacena el recuento del argumento, su comienzo en terminos de caracteres, longitud y el grupo de colores asociado. 
    ''' </summary>
    Public Structure S_ArgumentosDelPrecompilado
        Public Comienzo As Integer
        Public Largo As Integer
        Public GrpColor As E_GrupoColores
    End Structure

#Region "Datos Fuente"

    Private Structure S_CheckAddress
        Public Offset As Integer
        Public Rtdo As Boolean
    End Structure

#End Region

    ''' <summary>
    ''' Busca las instrucciones que satisfacen la etrada.
    ''' </summary>
    ''' <param name="V">Cadena de estrada</param>
    ''' <returns>Modelo_EQU, sin huecos</returns>
    Public Function BuscaEnEQU(ByVal V As String) As ClassEQU.ClassEQU.Modelo_EQU
        Dim EQ As ClassEQU.ClassEQU.Modelo_EQU
        Dim iEq As Integer
        Dim s As String
        Dim FA As ClassEQU.ClassEQU.Area_de_EQU
        Dim Vr As ClassInstDesc.ClassVarROM.s_ITM
        EQ = Me.EquTable.BuscaEQU(V)
        ' Only when the table has no entry by this name are the descriptor's analogue-input
        ' variables searched, compared without regard to case.
        If (IsNothing(EQ.Nombre)) Then
            s = V.ToUpper
            For iEq = 0 To Desc.AI_Vars.Count - 1
                If (Desc.AI_Var(iEq).Name.ToUpper = s) Then
                    Vr = Desc.AI_Var(iEq)
                    EQ.Direc = Vr.Addrs
                    EQ.DirecAbs = Vr.Addrs
                    EQ.Area = CType(Vr.Area, ClassEQU.ClassEQU.Area_de_EQU)
                    FA = EQ.Area
                    Select Case FA
                        Case ClassEQU.ClassEQU.Area_de_EQU.V : EQ.DirecAbs = Desc.OffsetAreaV + EQ.Direc : EQ.IEC_Name = "v" & EQ.Direc.ToString
                        Case ClassEQU.ClassEQU.Area_de_EQU.M : EQ.DirecAbs = Desc.OffsetAreaM + EQ.Direc : EQ.IEC_Name = "m" & EQ.Direc.ToString
                        Case ClassEQU.ClassEQU.Area_de_EQU.I : EQ.DirecAbs = Desc.OffsetAreaI + EQ.Direc : EQ.IEC_Name = "i" & EQ.Direc.ToString
                        Case ClassEQU.ClassEQU.Area_de_EQU.Q : EQ.DirecAbs = Desc.OffsetAreaQ + EQ.Direc : EQ.IEC_Name = "q" & EQ.Direc.ToString
                        Case ClassEQU.ClassEQU.Area_de_EQU.AI : EQ.DirecAbs = Desc.OffsetAreaAI + EQ.Direc : EQ.IEC_Name = "ai" & EQ.Direc.ToString
                        Case ClassEQU.ClassEQU.Area_de_EQU.AQ : EQ.DirecAbs = Desc.OffsetAreaAQ + EQ.Direc : EQ.IEC_Name = "aq" & EQ.Direc.ToString
                        Case ClassEQU.ClassEQU.Area_de_EQU.SM : EQ.DirecAbs = Desc.OffsetAreaSM + EQ.Direc : EQ.IEC_Name = "sm" & EQ.Direc.ToString
                        Case ClassEQU.ClassEQU.Area_de_EQU.TP : EQ.DirecAbs = Desc.OffsetAreaTP + EQ.Direc : EQ.IEC_Name = "tp" & EQ.Direc.ToString
                        Case ClassEQU.ClassEQU.Area_de_EQU.CT : EQ.DirecAbs = Desc.OffsetAreaCT + EQ.Direc : EQ.IEC_Name = "ct" & EQ.Direc.ToString
                    End Select
                    EQ.DecFlt = Vr.Decimals
                    ' The description follows the UI language. en-US and es-ES pick their own
                    ' text, and any other value, including an unset one, gets DescPT.
                    Select Case _Idioma
                        Case "en-US" : EQ.Desc = Vr.DescEN
                        Case "es-ES" : EQ.Desc = Vr.DescES
                        Case Else : EQ.Desc = Vr.DescPT
                    End Select
                    ' Bit 12 of the descriptor flags marks the variable as scalable.
                    ' CompilaAnal.Complia writes scaling only for AI entries that have it set.
                    EQ.Escalable = ((CULng(Vr.Flags) And &H1000UL) <> 0UL)
                    EQ.IsBool = (Vr.Format = ClassInstDesc.ClassVarROM.e_Frmt.Is_Bool)
                    If EQ.IsBool Then
                        Dim u As ClassUnion.Union.Word32Overlay
                        u.i = CInt(Vr.Bit)
                        EQ.nBit = u.Ar0
                        u.i32 = 0
                        ' The mask is the value of the single bit: bit 3 gives 8.
                        u.i32 = CInt(Pow(2, Vr.Bit))
                        EQ.nBitMsk = u
                        EQ.Talla = ClassEQU.ClassEQU.E_Talla.Cuarto_de_Palabra
                    Else
                        EQ.nBit = 0
                        EQ.nBitMsk.ui32 = 0
                        EQ.Talla = ClassEQU.ClassEQU.E_Talla.Palabra_Larga
                    End If
                    EQ.IsCte = False
                    EQ.IsLbl = False
                    ' Default multiplier 65536 with offset and zero at 0, the same values
                    ' CompilaAnal.Complia writes into unused channels.
                    EQ.KM.i32 = 65536
                    EQ.KS.i32 = 0
                    EQ.ModbusArea = ClassEQU.ClassEQU.Tipo_de_EQU.MW0
                    EQ.Nombre = Vr.Name
                    ' NumBytes is 2 for both boolean and word variables, whatever Talla says.
                    EQ.NumBytes = 2
                    EQ.Sensor = ""
                    EQ.Valor = EQ.Direc
                    EQ.Ver_B_color = Vr.ColorBack
                    EQ.Ver_F_color = Vr.ColorFront
                    EQ.Ver_como = CType(Vr.ViewAs, ClassEQU.ClassEQU.e_Ver_como)
                    EQ.ZS.i32 = 0
                    Return EQ
                End If
            Next
        End If
        ' When nothing matched, a second table lookup runs, so a miss returns the table's own
        ' empty result.
        Return Me.EquTable.BuscaEQU(V)
    End Function


    ''' <summary>
    ''' Dada una dirección absoluta, devuelve las dos equivalencias:
    ''' A) EQU: Una instrucción EQU con la variable
    ''' B) EQS: Directamente con la variable, recuperándola de la EQU sin nombre
    ''' </summary>
    ''' <param name="Direc">Dirección absoluta</param>
    Public Function EQU_por_Dir(ByVal Direc As Integer) As ClassEQU.ClassEQU.Modelo_EQU
        Dim n As Integer
        Dim Area As ClassEQU.ClassEQU.Area_de_EQU
        ' Areas sit back to back in the order V, M, I, Q, AI, AQ, SM, TP, CT. Each step subtracts
        ' one area size and stops at the first result that goes negative. It then adds that size
        ' back to get the offset inside the area. With AreaV 100 and AreaM 50, address 120 gives
        ' area M, offset 20. Changing this order breaks the mapping.
        n = Direc - Desc.ParaCmpl.AreaV
        ' A negative absolute address also lands here and is kept as it is.
        If n < 0 Then
            Area = ClassEQU.ClassEQU.Area_de_EQU.V
            n = Direc
        Else
            n = n - Desc.ParaCmpl.AreaM
            If n < 0 Then
                Area = ClassEQU.ClassEQU.Area_de_EQU.M
                n = n + Desc.ParaCmpl.AreaM
            Else
                n = n - Desc.ParaCmpl.AreaI
                If n < 0 Then
                    Area = ClassEQU.ClassEQU.Area_de_EQU.I
                    n = n + Desc.ParaCmpl.AreaI
                Else
                    n = n - Desc.ParaCmpl.AreaQ
                    If n < 0 Then
                        Area = ClassEQU.ClassEQU.Area_de_EQU.Q
                        n = n + Desc.ParaCmpl.AreaQ
                    Else
                        n = n - Desc.ParaCmpl.AreaAI
                        If n < 0 Then
                            Area = ClassEQU.ClassEQU.Area_de_EQU.AI
                            n = n + Desc.ParaCmpl.AreaAI
                        Else
                            n = n - Desc.ParaCmpl.AreaAQ
                            If n < 0 Then
                                Area = ClassEQU.ClassEQU.Area_de_EQU.AQ
                                n = n + Desc.ParaCmpl.AreaAQ
                            Else
                                n = n - Desc.ParaCmpl.AreaSM
                                If n < 0 Then
                                    Area = ClassEQU.ClassEQU.Area_de_EQU.SM
                                    n = n + Desc.ParaCmpl.AreaSM
                                Else
                                    n = n - Desc.ParaCmpl.AreaTP
                                    If n < 0 Then
                                        Area = ClassEQU.ClassEQU.Area_de_EQU.TP
                                        n = n + Desc.ParaCmpl.AreaTP
                                    Else
                                        n = n - Desc.ParaCmpl.AreaCT
                                        If n < 0 Then
                                            Area = ClassEQU.ClassEQU.Area_de_EQU.CT
                                            n = n + Desc.ParaCmpl.AreaCT
                                        Else
                                            ' Past the end of CT the area is NaN and the address
                                            ' stays absolute. The Select below has no NaN case, so
                                            ' IEC_Name stays unset.
                                            Area = ClassEQU.ClassEQU.Area_de_EQU.NaN
                                            n = Direc
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

        Dim Eq As ClassEQU.ClassEQU.Modelo_EQU = EquTable.BuscaEQU(n, Area)
        ' When the table has no entry, a new one is built with Valor equal to the offset inside
        ' the area and the size left undefined.
        If IsNothing(Eq.IEC_Name) Then
            Eq = New ClassEQU.ClassEQU.Modelo_EQU
            Eq.Direc = CInt(n)
            Eq.IsBool = False
            Eq.IsCte = False
            Eq.IsLbl = False
            Eq.nBit = 0
            Eq.NumBytes = 2
            Eq.Talla = ClassEQU.ClassEQU.E_Talla.No_definida
            Eq.Valor = Eq.Direc
            Eq.Area = Area
            Select Case Eq.Area
                Case ClassEQU.ClassEQU.Area_de_EQU.V : Eq.IEC_Name = "v" & n.ToString
                Case ClassEQU.ClassEQU.Area_de_EQU.M : Eq.IEC_Name = "m" & n.ToString
                Case ClassEQU.ClassEQU.Area_de_EQU.I : Eq.IEC_Name = "i" & n.ToString
                Case ClassEQU.ClassEQU.Area_de_EQU.Q : Eq.IEC_Name = "q" & n.ToString
                Case ClassEQU.ClassEQU.Area_de_EQU.AI : Eq.IEC_Name = "ai" & n.ToString
                Case ClassEQU.ClassEQU.Area_de_EQU.AQ : Eq.IEC_Name = "aq" & n.ToString
                Case ClassEQU.ClassEQU.Area_de_EQU.SM : Eq.IEC_Name = "sm" & n.ToString
                Case ClassEQU.ClassEQU.Area_de_EQU.TP : Eq.IEC_Name = "tp" & n.ToString
                Case ClassEQU.ClassEQU.Area_de_EQU.CT : Eq.IEC_Name = "ct" & n.ToString
            End Select
            Return Eq
        Else
            Return Eq
        End If
    End Function
    ''' <summary>
    ''' Dada una EQ, devuelve su dirección absoluta, la modbus.
    ''' </summary>
    ''' <param name="EQ">Modelo Equ</param>
    ''' <returns>Dirección modbus(1.. n)</returns>
    Public Function EQU_ModbusAddress(ByVal EQ As ClassEQU.ClassEQU.Modelo_EQU) As Integer
        Dim FAdd As Integer
        Select Case EQ.Area
            Case ClassEQU.ClassEQU.Area_de_EQU.V : FAdd = Desc.OffsetAreaV
            Case ClassEQU.ClassEQU.Area_de_EQU.M : FAdd = Desc.OffsetAreaM
            Case ClassEQU.ClassEQU.Area_de_EQU.I : FAdd = Desc.OffsetAreaI
            Case ClassEQU.ClassEQU.Area_de_EQU.Q : FAdd = Desc.OffsetAreaQ
            Case ClassEQU.ClassEQU.Area_de_EQU.AI : FAdd = Desc.OffsetAreaAI
            Case ClassEQU.ClassEQU.Area_de_EQU.AQ : FAdd = Desc.OffsetAreaAQ
            Case ClassEQU.ClassEQU.Area_de_EQU.SM : FAdd = Desc.OffsetAreaSM
            Case ClassEQU.ClassEQU.Area_de_EQU.TP : FAdd = Desc.OffsetAreaTP
            Case ClassEQU.ClassEQU.Area_de_EQU.CT : FAdd = Desc.OffsetAreaCT
            ' Any other area, NaN included, yields -1, so callers must check the result before
            ' using it.
            Case Else : Return -1
        End Select
        ' Modbus addresses are one-based: area offset 200 plus Direc 5 plus one gives 206.
        FAdd += EQ.Direc + 1
        Return FAdd
    End Function
    ''' <summary>
    ''' Dada una EQ, devuelve su dirección absoluta, la modbus.
    ''' </summary>
    ''' <param name="EQ">Modelo Equ</param>
    ''' <returns>Dirección modbus(1.. n)</returns>
    Public Function EQU_ModbusAddress(ByVal EQ As String) As Integer
        Dim eQu As ClassEQU.ClassEQU.Modelo_EQU
        ' A name missing from the table comes back as an empty entry, and whatever Area that entry
        ' carries decides the result.
        eQu = Me.EquTable.BuscaEQU(EQ)
        Return EQU_ModbusAddress(eQu)
    End Function
    ''' <summary>
    ''' Carga las variables en la EQU
    ''' </summary>
    Public Sub LoadEQU(ByVal Rt As String)
        Dim sr As StreamReader
        Dim lin As String
        ' A missing file is ignored silently, and the table keeps whatever it already held.
        If Not File.Exists(Rt) Then Return
        ' Encoding.Default reads the file in the system ANSI code page, not UTF-8.
        sr = New StreamReader(Rt, Encoding.Default)
        While Not sr.EndOfStream
            lin = sr.ReadLine

            ' Every line goes to EquAdd unchanged, blank ones included.
            EquAdd(lin)

        End While
        sr.Close()

    End Sub

    ''' <summary>
    ''' Devuelve un listado de todos los NombresEQU
    ''' </summary>
    Public Function ListadoNombresEQU() As String()
        ' With an empty table this declares st(-1), a zero-length array, so callers get an empty
        ' list rather than Nothing.
        Dim st(EquTable.Count - 1) As String
        Dim iEQ As Integer
        For iEQ = 0 To EquTable.Count - 1
            st(iEQ) = EquTable.NombreEQU(iEQ)
        Next
        Return st
    End Function

    Public Function ListadoNombresEQUsFijos() As String()
        ' Same as ListadoNombresEQU, but over the fixed entries counted by CountF.
        Dim st(EquTable.CountF - 1) As String
        Dim iEQ As Integer
        For iEQ = 0 To EquTable.CountF - 1
            st(iEQ) = EquTable.NombreEQUF(iEQ)
        Next
        Return st
    End Function

    ''' <summary>
    ''' Busca en el PLC específico la instrucción, y en el caso de ser una máscara, que tenga una subinstrucción sin nombre.
    ''' </summary>
    ''' <param name="Bu">Instruccion a buscar</param>
    ''' <returns>Subinstrucciones</returns>
    Public Function BuscarInstruccion(ByVal Bu As String) As String
        Dim Rs As String

        If IsNothing(Bu) Then Return ""
        If Bu = "" Then Return ""
        ' The input is trimmed and upper-cased before comparing, so descriptor keys only match if
        ' they are stored in upper case.
        Bu = Bu.Trim
        Bu = Bu.ToUpper
        ' Busca en el PLC instrucción 
        For Each I As String In Desc.Inst.Keys
            If Bu = I Then
                'Busca en las subinstrucciones
                Rs = ""
                For Each Si As ClassInstDesc.ClassSubInstruccion In Desc.Inst(I).SubInstr.Values
                    ' One sub-instruction name per line, each followed by CRLF, including the
                    ' last.
                    Rs = Rs & Si.Nombre & vbCrLf
                Next
                Return Rs
            End If
        Next

        ' Not found returns an empty string, the same as empty input, so the two cases look alike
        ' to the caller.
        Return ""
    End Function

    ''' <summary>
    ''' Devuelve un objeto con el tamaño de cada una de las aeras de memoria
    ''' </summary>
    ''' <returns>Estructura que almacena los tamaños de las zona de memoria</returns>
    Public Function TamañoAreas() As s_AreasSize
        ' The result is returned by value, so changing the copy does not alter Desc.ParaCmpl.
        Dim Rt As s_AreasSize
        With Desc.ParaCmpl
            Rt.AreaAI = .AreaAI
            Rt.AreaAQ = .AreaAQ
            Rt.AreaCT = .AreaCT
            Rt.AreaI = .AreaI
            Rt.AreaM = .AreaM
            Rt.AreaQ = .AreaQ
            Rt.AreaSM = .AreaSM
            Rt.AreaTP = .AreaTP
            Rt.AreaV = .AreaV
        End With
        Return Rt
    End Function

    ''' <summary>
    ''' Estructura de las areas de memoria
    ''' </summary>
    Public Structure s_AreasSize
        Public AreaV As Integer
        Public AreaM As Integer
        Public AreaI As Integer
        Public AreaQ As Integer
        Public AreaAI As Integer
        Public AreaAQ As Integer
        Public AreaSM As Integer
        Public AreaTP As Integer
        Public AreaCT As Integer
    End Structure


    Public Function Nombre_del_modelo(ByVal Modelo As Integer) As String
        ' Enum.GetName returns Nothing for a number that is not a defined model.
        Return [Enum].GetName(GetType(ClassInstDesc.Descriptor.Modelo_Modelos_PLC), Modelo)
    End Function

    Private Sub ClsMenu_Dame_EQU_de(ByVal Direcc As Integer, ByRef EQ As ClassEQU.ClassEQU.Modelo_EQU) Handles ClsMenu.Dame_EQU_de
        EQ = EQU_por_Dir(Direcc)
    End Sub

    Private Sub ClsMenu_DevolverEQU(ByVal Nombre As String, ByRef EQ As ClassEQU.ClassEQU.Modelo_EQU) Handles ClsMenu.DevolverEQU
        Dim iE As Integer
        iE = EquTable.IndexOf(Nombre)
        EQ = EquTable.EquOf(iE)
    End Sub

    Private Sub ClsMenu_DevolverEQUs(ByRef EQUs As ClassEQU.ClassEQU) Handles ClsMenu.DevolverEQUs
        EQUs = EquTable
    End Sub

    Private Sub CP121_Nombre_del_modelo(ByVal Modelo As Integer) Handles CpuModule.Nombre_del_modelo
        CpuModule.NombreModelo = [Enum].GetName(GetType(ClassInstDesc.Descriptor.Modelo_Modelos_PLC), Modelo)
    End Sub

    Private Sub CP22x_Nombre_del_modelo(ByVal Modelo As Integer) Handles CP22x.Nombre_del_modelo
        CP22x.NombreModelo = [Enum].GetName(GetType(ClassInstDesc.Descriptor.Modelo_Modelos_PLC), Modelo)
    End Sub


End Class
