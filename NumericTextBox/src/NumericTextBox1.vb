''' <summary>
''' A Windows Forms text box that filters keystrokes according to mode flags (digits only, IPv4
''' address, forced upper or lower case, or math expressions) and reads its text back as numeric
''' types, byte arrays or a packed IP value. Typed characters go through the KeyPress handler, which
''' rejects, rewrites or re-targets them; the Up and Down arrows go through KeyDown, which steps the
''' number by Delta. The private flag and bound fields are shared by both handlers and by the value
''' getters. Most getters turn commas into dots and parse with Val, so either separator is accepted,
''' while the Convert-based getters follow the current culture. ToUpper and ToLower clear each other
''' when either is set to True.
''' </summary>
Public Class NumericTextBox1
    ''' <summary>
    ''' Mode flags read by the key handlers and the getters. All start False, and the bounds start
    ''' at 0, so range checks stay off until UseMaxMin is set.
    ''' </summary>
    Private _OnlyNum As Boolean
    Private _IpFormat As Boolean
    Private _ToUpper As Boolean
    Private _ToLower As Boolean
    ''' <summary>
    ''' _MaxVal and _MinVal only take effect while _UseMaxMin is True. They limit arrow-key stepping
    ''' and drive Overflow and Underflow.
    ''' </summary>
    Private _MaxVal As Double
    Private _MinVal As Double
    Private _UseMaxMin As Boolean
    Private _EvalExpress As Boolean

    ''' <summary>
    ''' Numeric Text Box es una caja de texto modificada para operar 
    ''' con números, direcciones IP y mayúsculas o minúsculas
    ''' </summary>
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' With Delta at 1, a plain arrow key moves the value by 1, Shift by 10 and Ctrl+Shift by
        ' 100.
        Delta = 1
        Me.Padding = New System.Windows.Forms.Padding(2)
        'Add any initialization after the InitializeComponent() call.
    End Sub
    ''' <summary>
    ''' Only shows a fixed informational message box. No control state is read or changed.
    ''' </summary>
    Public Sub About()
        Dim msg As String = "Numeric Text Box es una caja de texto modificada para operar " + vbCrLf
        msg &= "con números, direcciones IP y mayúsculas o minúsculas" & vbCrLf & vbCrLf
        msg &= "By GalleRio 1995-2025" & vbCrLf & vbCrLf
        msg &= "Evaluador de expresiones matemáticas por" & vbCrLf
        msg &= "Mr. John Doe" & vbCrLf
        msg &= "http://www.codeproject.com/Articles/646391/A-complex-Mathematics-expression-evaluation-module" & vbCrLf

        MessageBox.Show(msg, "Numeric Text Box", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
    End Sub

    ''' <summary>
    ''' The ordinal values match the codes listed in GetValueSize's summary, with -1 reserved for
    ''' the error result.
    ''' </summary>
    Public Enum e_ValSizes
        _Error = -1
        _Byte
        _int16
        _int32
        _int64
        _single
        _double
        _decimal
    End Enum
    ''' <summary>
    ''' Devuelve el tamaño de la variable de datos actual
    ''' como un simple número entero
    ''' Byte -> 0
    ''' Int16 -> 1
    ''' Int32 -> 2
    ''' Int64 -> 3
    ''' Single -> 4
    ''' Double ->5
    ''' Decimal -> 6
    ''' Si hay algún error el valor es -1
    ''' </summary>
    Public Function GetValueSize() As e_ValSizes
        ' Classifies the text by running three parse attempts and recording which of them threw,
        ' then branching on whether a comma or a dot appears anywhere in the text.
        Dim OS, OD As Integer
        Dim bFloat As Boolean = False
        Dim bInt, bDec As Boolean
        bInt = False
        bDec = False
        Dim Vstr As String = MyBase.Text
        Dim L As Integer = Vstr.Length
        OS = Vstr.IndexOf(",")
        OD = Vstr.IndexOf(".")

        Dim D As Double
        Dim I As Int64
        Dim N As Decimal


        Try
            D = Val(MyBase.Text)
        Catch ex As Exception
            bFloat = True

        End Try
        Try
            ' An Int64 parse that fails sets bInt, and only then is a Decimal parse tried, so bDec
            ' stays False whenever the text is a whole integer.
            I = Convert.ToInt64(MyBase.Text)
        Catch ex As Exception
            bInt = True
            Try
                N = Convert.ToDecimal(MyBase.Text)
            Catch ex2 As Exception
                bDec = True
            End Try
        End Try
        ' With no separator, an integer that parsed is sized by its range. For example, "300"
        ' parses to 300, misses 0..255 and lands in the Int16 case, while "-5" also skips the Byte
        ' case because that range starts at 0.
        If OD < 0 And OS < 0 Then
            If bInt Then
                If bDec Then
                    If bFloat Then
                        Return e_ValSizes._Error

                    Else
                        Return e_ValSizes._double
                    End If
                Else
                    Return e_ValSizes._decimal
                End If
            Else
                ' Select Case tests the ranges top to bottom and the first match wins. So 200
                ' gives _Byte even though it also fits Int16 and Int32.
                Select Case I
                    Case 0 To Byte.MaxValue
                        Return e_ValSizes._Byte
                    Case Int16.MinValue To Int16.MaxValue
                        Return e_ValSizes._int16
                    Case Int32.MinValue To Int32.MaxValue
                        Return e_ValSizes._int32
                    Case Else
                        Return e_ValSizes._int64
                End Select
            End If
        Else
            ' When a separator is present, only Val's result matters. "1.5" gives 1.5, which is
            ' inside the Single range, so the result is _single. Val reads only a dot as a decimal
            ' point, so "1,5" is read as 1.
            If D > Single.MinValue And D < Single.MaxValue Then
                Return e_ValSizes._single
            Else
                Return e_ValSizes._double
            End If
        End If

    End Function
    ''' <summary>
    ''' Detecta y evalua una expresión matemática
    ''' Devuelve el resultado (aunque ya habrá ajustado la cadena de texto)
    ''' </summary>
    Public Function EvaluateNow() As Double
        ' Returns 0 and leaves the text untouched unless EvalExpress is on. IP mode also returns
        ' 0.
        Dim Result As Double = 0
        If _EvalExpress = True Then
            If _IpFormat Then Return 0
            Try
                ' Any exception from Mathematical.Expression.Evaluate is caught below: the text
                ' becomes "Error" and the method returns 0.
                Result = Mathematical.Expression.Evaluate(Me.Text)
                Me.Text = Result.ToString
                Me.SelectionLength = 0
                ' Result.ToString follows the current culture. Turning a comma into a dot keeps
                ' the new text readable by the Val-based getters, which only take dots.
                Me.Text = Me.Text.Replace(",", ".")
                ' The text was replaced, so the caret is moved to the end, ready for further
                ' typing.
                Me.SelectionStart = Me.Text.Length
            Catch ex As Exception
                Me.Text = "Error"
            End Try
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Copies the bytes into a new array in reverse order, e.g. {1,2,3,4} becomes {4,3,2,1}.
    ''' Get_Bytes uses it to flip byte order. An empty input gives an empty result.
    ''' </summary>
    Public Function SwapBytes(ArIn() As Byte) As Byte()
        Dim I As Integer
        Dim AR(ArIn.Length - 1) As Byte
        For I = 0 To ArIn.Length - 1
            AR(AR.Length - 1 - I) = ArIn(I)
        Next
        SwapBytes = AR
    End Function

    Private Function IP2Array() As Byte()
        If IsValidIP = False Then Return Nothing

        Dim asIP() As String = Split(Me.Text, ".")
        Dim R(3) As Byte

        ' These assignments rely on implicit string-to-Byte conversion of each dotted part.
        R(3) = asIP(3)
        R(2) = asIP(2)
        R(1) = asIP(1)
        R(0) = asIP(0)
        Return R

    End Function
    ''' <summary>
    ''' Devuelve true si el texto representa un número de tipo flotante
    ''' (cotiene una coma o un punto)
    ''' </summary>
    Public ReadOnly Property IsFloat() As Boolean
        Get
            Dim waux = MyBase.Text
            ' Counts exponent markers as well as separators, so "1e5" and "2D3" are reported as
            ' float just like "1.5".
            Return waux.IndexOf(",") > -1 Or waux.IndexOf(".") > -1 Or waux.IndexOf("E") > -1 _
                Or waux.IndexOf("e") > -1 Or waux.IndexOf("d") > -1 Or waux.IndexOf("D") > -1
        End Get
    End Property

    Public ReadOnly Property dateValue As Date
        Get
            Try
                ' CDate parses using the current culture. Any conversion failure returns Now, the
                ' current local date and time.
                Return CDate(Me.Text)
            Catch ex As Exception
                Return Now
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Turns on Enter-key evaluation and EvaluateNow. It also lets KeyPress accept more than one
    ''' separator, since an expression can hold several decimal numbers.
    ''' </summary>
    Public Property EvalExpress As Boolean
        Get
            Return (_EvalExpress)
        End Get
        Set(value As Boolean)
            _EvalExpress = value
        End Set
    End Property

    ''' <summary>
    ''' Returns 0 in IP mode or when Convert.ToSByte throws, for instance on "1.5" or on values
    ''' outside -128..127.
    ''' </summary>
    Public ReadOnly Property Value_Int8() As SByte
        Get
            If _IpFormat Then
                Return 0
            Else
                Try
                    ' In VB, assigning to the property name sets the getter's return value.
                    Value_Int8 = Convert.ToSByte(Me.Text)
                Catch ex As Exception
                    Return 0
                End Try
            End If
        End Get
    End Property
    Public ReadOnly Property Value_UInt8() As Byte
        Get
            If _IpFormat Then
                Return 0
            Else
                Try
                    Value_UInt8 = Convert.ToByte(Me.Text)
                Catch ex As Exception
                    Return 0
                End Try
            End If
        End Get
    End Property
    ''' <summary>
    ''' Same pattern as the other Convert-based getters: 0 in IP mode or on any parse failure. The
    ''' setter writes the number in current-culture format.
    ''' </summary>
    Public Property Value_Int16() As Short
        Get
            If _IpFormat Then
                Value_Int16 = 0
            Else
                Try
                    Value_Int16 = Convert.ToInt16(Me.Text)
                Catch ex As Exception
                    Return 0
                End Try
            End If
        End Get
        Set(ByVal input As Short)
            Me.Text = input.ToString
        End Set
    End Property
    ''' <summary>
    ''' Clamps instead of failing. "70000" gives 65535 and "-3" gives 0. "1,7" becomes "1.7", and
    ''' Convert.ToUInt16 rounds it to 2, with exact .5 ties going to the even neighbour.
    ''' </summary>
    Public Property Value_UInt16() As UShort
        Get
            If _IpFormat Then Return 0
            Dim Ftext As String = Me.Text.Replace(",", ".")
            Dim dVal As Double = Val(Ftext)

            If dVal > UInt16.MaxValue Then
                Return UInt16.MaxValue
            ElseIf dVal < 0 Then
                Return 0
            Else
                Return Convert.ToUInt16(dVal)
            End If

        End Get
        Set(ByVal input As UShort)
            Me.Text = input.ToString
        End Set
    End Property
    Public Property Value_Int32() As Integer
        Get
            Try
                If _IpFormat Then
                    Value_Int32 = BitConverter.ToInt32(IP2Array(), 0)
                Else
                    Value_Int32 = Convert.ToInt32(Me.Text)
                End If
            Catch ex As Exception
                Return 0
            End Try
        End Get
        Set(ByVal input As Integer)
            Me.Text = input.ToString
        End Set
    End Property
    Public Property Value_UInt32() As UInteger
        Get
            Try
                If _IpFormat Then
                    Value_UInt32 = BitConverter.ToUInt32(IP2Array(), 0)
                Else
                    Value_UInt32 = Convert.ToUInt32(Me.Text)
                End If
            Catch ex As Exception
                Return 0
            End Try
        End Get
        Set(ByVal input As UInteger)
            Me.Text = input.ToString
        End Set
    End Property

    Public Property Value_Int64() As Int64
        Get
            Try
                Value_Int64 = Convert.ToInt64(Me.Text)
            Catch ex As Exception
                Return 0
            End Try

        End Get
        Set(ByVal input As Int64)
            Me.Text = input.ToString
        End Set
    End Property

    ''' <summary>
    ''' Clamps to the Single range. "1e40" reads as 1E+40 through Val, which exceeds
    ''' Single.MaxValue, so Single.MaxValue is returned.
    ''' </summary>
    Public Property Value_Single() As Single
        Get
            If _IpFormat Then Return 0

            Dim Ftext As String = Me.Text.Replace(",", ".")
            Dim dVal As Double = Val(Ftext)

            If dVal > Single.MaxValue Then
                Return Single.MaxValue
            ElseIf dVal < Single.MinValue Then
                Return Single.MinValue
            Else
                Return Convert.ToSingle(dVal)
            End If


        End Get
        Set(ByVal input As Single)
            Me.Text = input.ToString
        End Set
    End Property
    ''' <summary>
    ''' Val reads only the leading numeric prefix, so "12abc" gives 12, and empty text gives 0.
    ''' </summary>
    Public Property Value_Double() As Double
        Get
            If _IpFormat Then Return 0

            Dim Ftext As String = Me.Text.Replace(",", ".")
            Dim dVal As Double = Val(Ftext)
            Return dVal

        End Get
        Set(ByVal input As Double)
            Me.Text = input.ToString
        End Set
    End Property

    ''' <summary>
    ''' Convert.ToDecimal uses the current culture's separator, unlike the Val-based getters, so
    ''' "1.5" and "1,5" can read differently here.
    ''' </summary>
    Public Property Value_Decimal() As Decimal
        Get
            If _IpFormat Then Return 0
            Try
                Value_Decimal = Convert.ToDecimal(Me.Text)
            Catch ex As Exception
                Return 0
            End Try
        End Get
        Set(ByVal input As Decimal)
            Me.Text = input.ToString
        End Set
    End Property

    ''' <summary>
    ''' The step size for the arrow keys in KeyDown. The constructor sets it to 1.
    ''' </summary>
    Public Property Delta As Double

    ''' <summary>
    ''' Returns IP2Array's result in IP mode, which is Nothing for an invalid IP. Numeric text is
    ''' encoded by BitConverter using the smallest type whose range fits. Any other text is encoded
    ''' with System.Text.Encoding.Default.
    ''' </summary>
    Public ReadOnly Property Get_Bytes() As Byte()
        Get
            Dim BT() As Byte
            Dim Dat
            If _IpFormat Then
                Return IP2Array()
            Else
                If IsNumeric(Me.Text) Then
                    'Convertir a Numero
                    Dim Ftext As String = Me.Text.Replace(",", ".")
                    Dim dVal As Double = Val(Ftext)
                    ' The ranges are tried smallest first. "1000" is stored as Int16 and gives 2
                    ' bytes, while "100000" falls to Int32 and gives 4 bytes.
                    If dVal <= 32767 And dVal >= -32768 Then
                        ' Return a Int16.
                        Dat = CType(Me.Text, Int16)
                    ElseIf dVal <= 2147483647 And dVal >= -2147483648 Then
                        ' Return a Int32.
                        Dat = CType(Me.Text, Int32)
                    ElseIf dVal <= Decimal.MaxValue And dVal >= Decimal.MinValue Then
                        ' Return a decimal
                        Dat = CType(Me.Text, Decimal)
                    ElseIf dVal <= 3.402823466E+38F And dVal >= -3.402823466E+38F Then
                        ' Return single
                        Dat = CType(Me.Text, Single)
                    ElseIf dVal <= 1.79769313486231570E+308 And dVal >= -1.79769313486231570E+308 Then
                        ' Return a double
                        Dat = CType(Me.Text, Double)
                    End If
                    ' Dat is an untyped Object, so these calls are late-bound and the GetBytes
                    ' overload is picked at run time from the boxed type.
                    If TypeOf (Dat) Is Single Then
                        BT = BitConverter.GetBytes(Dat)
                    End If
                    If TypeOf (Dat) Is Double Then
                        BT = BitConverter.GetBytes(Dat)
                    End If
                    If TypeOf (Dat) Is Int16 Then
                        BT = BitConverter.GetBytes(Dat)
                    End If
                    If TypeOf (Dat) Is Int32 Then
                        BT = BitConverter.GetBytes(Dat)
                    End If
                    If TypeOf (Dat) Is Decimal Then
                        BT = BitConverter.GetBytes(Dat)
                    End If

                Else
                    'Convertir a Texto
                    BT = System.Text.ASCIIEncoding.Default.GetBytes(Me.Text)
                End If
                Return BT
            End If

        End Get
    End Property

    ''' <summary>
    ''' Clamps the value to the chosen type's range by rewriting Ftext with that type's limit, then
    ''' encodes it with BitConverter. Optionally, the bytes are reversed.
    ''' </summary>
    Public ReadOnly Property Get_Bytes(ByVal AsType As e_Types, Optional Swapped As Boolean = False) As Byte()
        Get
            Dim BT() As Byte
            Dim Ftext As String = Me.Text.Replace(",", ".")
            Dim dVal As Double = Val(Ftext)
            ' IP mode returns the four address bytes right away, so Swapped has no effect there.
            If _IpFormat Then Return IP2Array()

            Select Case AsType
                Case e_Types._Byte
                    If dVal > Byte.MaxValue Then
                        Ftext = Byte.MaxValue.ToString()
                    End If
                    If dVal < Byte.MinValue Then
                        Ftext = Byte.MinValue.ToString()
                    End If
                    ' The byte is widened to Short, so this case yields two bytes. "300" is
                    ' clamped to "255" and gives {255,0} on a little-endian machine.
                    BT = BitConverter.GetBytes(CShort(CType(Ftext, Byte)))
                Case e_Types._int16
                    If dVal > Int16.MaxValue Then
                        Ftext = Int16.MaxValue.ToString()
                    End If
                    If dVal < Int16.MinValue Then
                        Ftext = Int16.MinValue.ToString()
                    End If
                    BT = BitConverter.GetBytes(CType(Ftext, Int16))
                Case e_Types._int32
                    If dVal > Int32.MaxValue Then
                        Ftext = Int32.MaxValue.ToString()
                    End If
                    If dVal < Int32.MinValue Then
                        Ftext = Int32.MinValue.ToString()
                    End If
                    BT = BitConverter.GetBytes(CType(Ftext, Int32))
                Case e_Types._int64
                    If dVal > Int64.MaxValue Then
                        Ftext = Int64.MaxValue.ToString()
                    End If
                    If dVal < Int64.MinValue Then
                        Ftext = Int64.MinValue.ToString()
                    End If
                    BT = BitConverter.GetBytes(CType(Ftext, Int64))
                Case e_Types._Dec
                    If dVal > Decimal.MaxValue Then
                        Ftext = Decimal.MaxValue.ToString()
                    End If
                    If dVal < Decimal.MinValue Then
                        Ftext = Decimal.MinValue.ToString()
                    End If
                    ' After clamping to the Decimal range, the value is converted to Single, so
                    ' _Dec yields 4 bytes.
                    BT = BitConverter.GetBytes(CSng(CType(Ftext, Decimal)))
                Case e_Types._Sng
                    If dVal > Single.MaxValue Then
                        Ftext = Single.MaxValue.ToString()
                    End If
                    If dVal < Single.MinValue Then
                        Ftext = Single.MinValue.ToString()
                    End If
                    BT = BitConverter.GetBytes(CType(Ftext, Single))
                Case e_Types._Dbl
                    If dVal > Double.MaxValue Then
                        Ftext = Double.MaxValue.ToString()
                    End If
                    If dVal < Double.MinValue Then
                        Ftext = Double.MinValue.ToString()
                    End If
                    BT = BitConverter.GetBytes(Val(Ftext))
                ' _Literal and _Str have no numeric case, so they fall here and the raw text is
                ' encoded.
                Case Else
                    BT = System.Text.ASCIIEncoding.Default.GetBytes(Me.Text)
            End Select
            ' Reversal swaps the machine byte order. On a little-endian machine Int32 258 gives
            ' {2,1,0,0}, and swapped it gives {0,0,1,2}.
            If Swapped Then
                Return SwapBytes(BT)
            Else
                Return BT
            End If

        End Get
    End Property


    ''' <summary>
    ''' Selects the encoding used by the parameterised Get_Bytes. Its ordinal values differ from
    ''' e_ValSizes, so the two enums can't be cast into each other.
    ''' </summary>
    Public Enum e_Types
        _Literal
        _Byte
        _int16
        _int32
        _int64
        _Sng
        _Dbl
        _Dec
        _Str
    End Enum
    ''' <summary>
    ''' When True, KeyPress rejects letters and the "+", "/" and "*" keys, and accepts "-" only
    ''' while the text holds none.
    ''' </summary>
    Public Property OnlyNum() As Boolean
        Get
            Return _OnlyNum
        End Get
        Set(ByVal Value As Boolean)
            _OnlyNum = Value
        End Set
    End Property

    ''' <summary>
    ''' Switches KeyPress into octet-by-octet address entry. It also makes most numeric getters
    ''' return 0, or the address bytes for Value_Int32, Value_UInt32 and Get_Bytes.
    ''' </summary>
    Public Property IpFormat() As Boolean
        Get
            Return _IpFormat
        End Get
        Set(ByVal Value As Boolean)
            _IpFormat = Value
        End Set
    End Property

    Public ReadOnly Property IsValidIP() As Boolean
        Get
            ' Accepts exactly four dot-separated parts, each within 0..255 as read by Val.
            ' Empty text splits into one part and fails. Val reads a non-numeric part as 0,
            ' which passes.
            Dim asIP() As String = Split(Me.Text, ".")
            If asIP.Length <> 4 Then Return False
            For i = 0 To asIP.Length - 1
                If (Val(asIP(i)) > 255 Or Val(asIP(i)) < 0) Then Return False
            Next
            Return True
        End Get
    End Property
    ''' <summary>
    ''' Setting True clears ToLower. Setting False leaves ToLower as it was, so both can be False
    ''' but not both True through these setters.
    ''' </summary>
    Public Property ToUpper() As Boolean
        Get
            Return _ToUpper
        End Get
        Set(ByVal value As Boolean)
            _ToUpper = value
            If _ToUpper Then _ToLower = Not _ToUpper
        End Set
    End Property
    ''' <summary>
    ''' Mirrors ToUpper: setting True clears ToUpper.
    ''' </summary>
    Public Property ToLower() As Boolean
        Get
            Return _ToLower
        End Get
        Set(ByVal value As Boolean)
            _ToLower = value
            If _ToLower Then _ToUpper = Not _ToLower
        End Set
    End Property

    Public ReadOnly Property IPu32() As UInt32
        Get
            Dim S() As String = Split(Me.Text, ".")
            Dim AT(3) As Byte
            For B = 3 To 0 Step -1
                Try
                    ' With fewer than four parts the index goes negative and throws. That, or a
                    ' part that won't convert to Byte, makes the getter return 0.
                    AT(B) = S(S.Length - 1 - B)
                Catch ex As Exception
                    Return 0
                End Try
            Next
            Dim S32 As UInt32 = BitConverter.ToUInt32(AT, 0)
            Return S32
        End Get
    End Property

    Public Property MaxVal() As Double
        Get
            Return _MaxVal
        End Get
        Set(ByVal Value As Double)
            _MaxVal = Value
        End Set
    End Property

    Public Property MinVal() As Double
        Get
            Return _MinVal
        End Get
        Set(ByVal Value As Double)
            _MinVal = Value
        End Set
    End Property

    ''' <summary>
    ''' Enables MaxVal and MinVal. While False, Overflow and Underflow always return False and arrow
    ''' stepping is unbounded.
    ''' </summary>
    Public Property UseMaxMin() As Boolean
        Get
            Return _UseMaxMin
        End Get
        Set(ByVal Value As Boolean)
            _UseMaxMin = Value
        End Set
    End Property

    ''' <summary>
    ''' Compares Val of the comma-normalised text with _MaxVal. With MaxVal 100, "100,5" reads as
    ''' 100.5 and returns True, while "100" returns False.
    ''' </summary>
    Public ReadOnly Property Overflow() As Boolean
        Get
            If _UseMaxMin = False Then Return False

            Dim Ftext As String = Me.Text.Replace(",", ".")
            Dim dVal As Double = Val(Ftext)

            If dVal > _MaxVal Then
                Return True
            Else
                Return False
            End If

        End Get
    End Property

    ''' <summary>
    ''' Mirror of Overflow against _MinVal. The value must be strictly below the minimum to return
    ''' True.
    ''' </summary>
    Public ReadOnly Property Underflow() As Boolean
        Get
            If _UseMaxMin = False Then Return False

            Dim Ftext As String = Me.Text.Replace(",", ".")
            Dim dVal As Double = Val(Ftext)

            If dVal < _MinVal Then
                Return True
            Else
                Return False
            End If

        End Get
    End Property

    ''' <summary>
    ''' Reports the current culture's decimal separator. Setters and Result.ToString write numbers
    ''' in that culture, while the Val-based readers normalise to a dot.
    ''' </summary>
    Public ReadOnly Property SepDec() As String
        Get
            Return System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator
        End Get
    End Property

    Private Sub NumericTextBox1_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles Me.PreviewKeyDown
    End Sub

    ''' <summary>
    ''' Handles only Up and Down. Other keys pass through unchanged.
    ''' </summary>
    Private Sub NumericTextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim Ftext As String = Me.Text.Replace(",", ".")
        Select Case e.KeyCode
            Case Keys.Up
                Dim dVal As Double = Val(Ftext)
                ' Ctrl+Shift multiplies the step by 100 and Shift alone by 10. Ctrl without Shift
                ' counts as a plain step. With Delta 0.5 and text "2,5", Shift+Up gives 7.5.
                If e.Shift And e.Control Then
                    dVal += Delta * 100
                ElseIf e.Shift Then
                    dVal += Delta * 10
                Else
                    dVal += Delta
                End If
                ' Handled is set before the bound check, so a rejected step still stops the
                ' default caret movement.
                e.Handled = True
                If _UseMaxMin = True Then
                    ' A step past the bound is dropped, not clamped. With MaxVal 10, text "9.5"
                    ' and Delta 1, the result 10.5 leaves the text unchanged.
                    If dVal > _MaxVal Then Exit Sub
                End If
                ' ToString may write a comma under the current culture. The Replace at the top of
                ' the handler accepts it on the next key press.
                Me.Text = dVal.ToString
            Case Keys.Down
                Dim dVal As Double = Val(Ftext)
                If e.Shift And e.Control Then
                    dVal -= Delta * 100
                ElseIf e.Shift Then
                    dVal -= Delta * 10
                Else
                    dVal -= Delta
                End If
                e.Handled = True
                If _UseMaxMin = True Then
                    ' Only the minimum is checked when stepping down, and only the maximum when
                    ' stepping up.
                    If dVal < _MinVal Then Exit Sub
                End If
                Me.Text = dVal.ToString

        End Select
    End Sub
    ''' <summary>
    ''' Filters one typed character. Setting e.Handled to True discards it, and replacing e.KeyChar
    ''' substitutes a different character.
    ''' </summary>
    Private Sub NumericTextBox1_KeyPress(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim TB1 As System.Windows.Forms.TextBox = CType(Sender, System.Windows.Forms.TextBox)
        Dim Xchar As String = e.KeyChar.ToString
        Select Case Xchar
            Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
                If _IpFormat Then
                    Dim R As Integer = TB1.SelectionStart
                    Dim SPoint, Spoint2, Spoint3 As Integer
                    ' The positions of the first, second and third dots, with -1 meaning that dot
                    ' is absent. The later tests compare the caret position R against them.
                    SPoint = TB1.Text.IndexOf(".")
                    If SPoint > 0 Then
                        Spoint2 = TB1.Text.IndexOf(".", SPoint + 1)
                    Else
                        Spoint2 = -1
                        Spoint3 = -1
                    End If
                    If Spoint2 > 0 Then
                        Spoint3 = TB1.Text.IndexOf(".", Spoint2 + 1)
                    Else
                        Spoint3 = -1
                    End If
                    If Spoint3 > 0 Then
                        If R - Spoint3 - 1 >= 3 Then
                            e.Handled = True
                        End If
                    End If

                    If Spoint2 > 0 Then
                        If R - Spoint2 >= 3 Then
                        End If
                    End If
                    If SPoint = -1 Then
                        ' After three digits with no dot yet, a dot is appended and the caret
                        ' moves to the end, so typing "1" after "192" produces "192.1".
                        If R = 3 Then TB1.AppendText(".")
                    Else
                        ' If the first octet holds three digits and the caret is inside it, the
                        ' whole octet is selected so the digit replaces it. For "192.168" with the
                        ' caret at 1, typing 5 gives "5.168".
                        If SPoint = 3 And R < 3 Then
                            TB1.SelectionStart = 0
                            TB1.SelectionLength = SPoint
                        ElseIf R <= SPoint And R < 3 Then
                        ElseIf R <= SPoint And R = 3 Then

                            ' With the caret right before the first dot after a full first octet,
                            ' the second octet is selected, so typing continues there and
                            ' overwrites it.
                            If TB1.Text.Substring(R, 1) = "." Then
                                TB1.SelectionStart = SPoint + 1
                                TB1.SelectionLength = If(Spoint2 > 0, Spoint2, TB1.Text.Length) - SPoint - 1
                            End If

                        ElseIf R = Spoint2 Then
                            ' Estoy modificando el 2do octeto
                            If Spoint2 - SPoint > 3 Then
                                ' With the caret right before the second dot and three digits in
                                ' the second octet, the third octet is selected to receive the
                                ' digit.
                                If TB1.Text.Substring(R, 1) = "." Then
                                    TB1.SelectionStart = Spoint2 + 1
                                    TB1.SelectionLength = If(Spoint3 > 0, Spoint3, TB1.Text.Length) - Spoint2 - 1
                                Else
                                    TB1.AppendText(".")
                                End If
                            End If
                        ElseIf R < Spoint2 Then
                            ' Estoy modificando el 3er octeto
                            If Spoint2 - SPoint >= 3 Then
                                ' With the caret inside the second octet and at least two digits
                                ' in it, the octet is selected so the digit replaces it.
                                TB1.SelectionStart = SPoint + 1
                                TB1.SelectionLength = Spoint2 - 1 - SPoint
                            End If
                        ElseIf R < Spoint3 Then
                            ' Estoy modificando el 4to octeto
                            TB1.SelectionStart = Spoint3 + 1
                            TB1.SelectionLength = (Spoint3 + 1) - Spoint2
                        ElseIf R = Spoint3 Then
                            ' Estoy modificando el 4to octeto
                            TB1.SelectionStart = Spoint3 + 1
                        ElseIf R > Spoint3 And Spoint3 > 0 Then
                            ' With the caret in a fourth octet that already holds three digits,
                            ' the whole octet is selected to be overwritten.
                            If TB1.Text.Length - Spoint3 - 1 >= 3 Then
                                TB1.SelectionStart = Spoint3 + 1
                                TB1.SelectionLength = TB1.Text.Length - Spoint3 - 1
                            End If
                        Else
                            ' Sólo hay un punto. Se está modificando el final
                            ' de la dirección IP
                            If Spoint2 = -1 Then
                                ' Only one dot and the caret past it: once the second octet
                                ' reaches three digits, a dot is appended, so "10.255" becomes
                                ' "10.255." before the new digit lands.
                                If TB1.Text.Length - SPoint - 1 = 3 Then
                                    TB1.AppendText(".")
                                End If
                            ElseIf Spoint3 = -1 Then
                                ' Two dots: the same rule applies, appending the third dot once
                                ' the third octet holds three digits.
                                If TB1.Text.Length - Spoint2 - 1 = 3 Then
                                    TB1.AppendText(".")
                                End If
                            End If
                        End If
                    End If
                End If
                Exit Select
            Case "."
                ' In IP mode a fourth dot is rejected. If the caret sits on an existing dot, it
                ' steps past that dot first.
                If _IpFormat Then
                    Dim AB() As Char = TB1.Text.ToCharArray
                    Dim I As Integer = 0
                    For Each C As Char In AB
                        If C = "." Then I = I + 1
                    Next
                    If I >= 3 Then e.Handled = True

                    If TB1.SelectionStart < TB1.Text.Length Then
                        If TB1.Text.Substring(TB1.SelectionStart, 1) = "." Then TB1.SelectionStart += 1
                    End If
                Else
                    ' In expression mode, separators are not limited, since each operand may carry
                    ' its own decimal point.
                    If _EvalExpress Then Exit Sub
                    ' Otherwise only one separator of either kind is allowed. After "1,5", a "."
                    ' is rejected.
                    If TB1.Text.IndexOf(",") >= 0 Or TB1.Text.IndexOf(".") >= 0 Then e.Handled = True
                End If
                Exit Select
            Case ","
                ' A comma is rejected in IP mode. The separator count below still runs unless
                ' expression mode exits first.
                If _IpFormat Then
                    e.Handled = True
                End If
                If _EvalExpress Then Exit Sub
                If TB1.Text.IndexOf(",") >= 0 Or TB1.Text.IndexOf(".") >= 0 Then e.Handled = True
                Exit Select
            Case vbBack
                Exit Select
            Case vbCr
                ' Enter evaluates the expression in place, following the same steps as
                ' EvaluateNow. In IP mode with EvalExpress on, Enter is just swallowed. With
                ' EvalExpress off, Enter is not handled here.
                If _EvalExpress Then
                    If _IpFormat Then
                        e.Handled = True
                        Exit Sub
                    End If
                    Try
                        Dim T As Double = Mathematical.Expression.Evaluate(TB1.Text)
                        TB1.Text = T.ToString
                        TB1.SelectionLength = 0
                        TB1.Text = TB1.Text.Replace(",", ".")
                        TB1.SelectionStart = TB1.Text.Length
                    Catch ex As Exception
                        TB1.Text = "Error"
                    End Try
                    e.Handled = True
                End If
            Case "-"
                ' In numeric-only mode one minus sign is allowed anywhere, so "5-" can still be
                ' typed.
                If _OnlyNum Then
                    If TB1.Text.IndexOf("-") >= 0 Then
                        e.Handled = True
                    End If
                Else
                    If _IpFormat Then
                        e.Handled = True
                    Else
                        ' The caret index is used to look at nearby characters. An out-of-range
                        ' Substring throws and the exception is ignored, so at the start or end of
                        ' the text that neighbour check does not apply.
                        Dim Sp As Integer = TB1.SelectionStart
                        Dim SpAnt As Integer = Sp - 1
                        Dim SpNex As Integer = Sp + 1
                        Try
                            ' A minus directly after an operator is rejected. For "5*" with the
                            ' caret at 2, typing "-" is blocked.
                            Dim s1 As String = TB1.Text.Substring(SpAnt, 1)
                            Select Case s1
                                Case "-", "+", "*", "/", "^", "\"
                                    e.Handled = True
                            End Select
                        Catch ex As Exception
                        End Try
                        Try
                            Dim s1 As String = TB1.Text.Substring(SpNex, 1)
                            Select Case s1
                                Case "-", "+", "*", "/", "^", "\"
                                    e.Handled = True
                            End Select
                        Catch ex As Exception
                        End Try
                    End If
                End If

                Exit Select
            Case "+", "/", "*"
                ' These operators are always rejected in numeric-only or IP mode. Otherwise they
                ' follow the same neighbour-operator rule as the minus sign.
                If _OnlyNum Or _IpFormat Then
                    e.Handled = True
                Else
                    Dim Sp As Integer = TB1.SelectionStart
                    Dim SpAnt As Integer = Sp - 1
                    Dim SpNex As Integer = Sp + 1
                    Try
                        Dim s1 As String = TB1.Text.Substring(SpAnt, 1)
                        Select Case s1
                            Case "-", "+", "*", "/", "^", "\"
                                e.Handled = True
                        End Select
                    Catch ex As Exception

                    End Try
                    Try
                        Dim s1 As String = TB1.Text.Substring(SpNex, 1)
                        Select Case s1
                            Case "-", "+", "*", "/", "^", "\"
                                e.Handled = True
                        End Select
                    Catch ex As Exception
                    End Try
                End If
                Exit Select
            ' Escape clears the text and the key itself is swallowed.
            Case Chr(27)
                TB1.Text = ""
                e.Handled = True
                Exit Select
            Case Else
                ' Letters and any other unlisted characters are blocked in numeric-only or IP
                ' mode. The case conversion below still rewrites KeyChar even for a blocked
                ' character.
                If _OnlyNum Or _IpFormat = True Then e.Handled = True
                If _ToLower Then
                    Dim cD As String = e.KeyChar
                    cD = cD.ToString.ToLower
                    ' The character converted to lower case is turned back into a single char.
                    ' Only one of ToLower and ToUpper can be True through the setters, so at most
                    ' one of these conversions applies.
                    e.KeyChar = Convert.ToChar(cD)
                End If
                If _ToUpper Then
                    Dim cD As String = e.KeyChar
                    cD = cD.ToString.ToUpper
                    e.KeyChar = Convert.ToChar(cD)
                End If
        End Select


    End Sub

    Private Sub TB1_TextChanged(ByVal sender As Object, ByVal e As EventArgs)

    End Sub
    Public Overrides Property Text() As String
        Get
            ' Getter and setter catch any exception from the base Text, write its message to the
            ' debug output, and in the getter's case return Nothing.
            Try
                Return (MyBase.Text)
            Catch ex As Exception
                Debug.Print(ex.Message)
                Return Nothing
            End Try
        End Get
        Set(ByVal value As String)
            Try
                MyBase.Text = value
            Catch ex As Exception
                Debug.Print(ex.Message)
            End Try
        End Set
    End Property

    Private Sub NumericTextBox1_BorderStyleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.BorderStyleChanged

    End Sub

    Private Sub NumericTextBox1_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
    End Sub

    Private Sub NumericTextBox1_StyleChanged(sender As Object, e As EventArgs) Handles Me.StyleChanged

    End Sub
End Class
