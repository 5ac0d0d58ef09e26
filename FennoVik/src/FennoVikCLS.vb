Imports System.Globalization

''' <summary>
''' Groups several helpers behind one class: INI file access through the Windows profile API,
''' file-path utilities and a folder picker, two reversible text ciphers, time and date string
''' conversions, and number parsing that adapts to the current culture's decimal separator. Each
''' FennoVikCLS instance creates its own helper of each kind in its public fields. The top-level
''' IniFile, GetIni and PutIni members delegate to the Ini helper. The INI path must be assigned
''' through IniFile before reading or writing, because every profile call passes that path. The
''' ciphers come in pairs: EnCrypt output is restored by the UnCrypt overload given the same key or
''' offset and FullChar flag.
''' </summary>
Public Class FennoVikCLS
    Public Ini As New IniConfig
    Public Rutas As New clsRutas
    Public Cript As New CriptaCls
    Public Tiempos As New clsTiempos
    Public RegionalInstance As New clsTransRegional
    'Para no perder compatibilidad con versiones anteriores
    Public Function FindNewPath(Optional ByVal RutaInicial As String = "", Optional ByVal Ancho As Integer = 470, Optional ByVal Alto As Integer = 470) As String
        ' Forwards to Rutas.FindNewPath without passing these arguments, so the dialog opens with
        ' that method's default size and starting path.
        Return Rutas.FindNewPath()
    End Function
    Public Property IniFile() As String
        Get
            Return Ini.IniFile
        End Get
        Set(ByVal Value As String)
            Ini.IniFile = Value
        End Set
    End Property
    Public Function GetIni(ByVal Section As String, ByVal Item As String, ByVal Deflt As String) As String
        Return Ini.GetIni(Section, Item, Deflt)
    End Function
    Public Sub PutIni(ByVal Section As String, ByVal Item As String, ByVal Value As String)
        Ini.PutIni(Section, Item, Value)
    End Sub

    Public Class IniConfig
        Private LC As Modelo_Locales
        Private Structure Modelo_Locales
            Public IniFile As String
        End Structure

        Public Declare Function GetPrivateProfileString Lib "kernel32.dll" Alias "GetPrivateProfileStringA" _
                (ByVal lpApplicationName As String, _
                ByVal lpKeyName As String, _
                ByVal lpDefault As String, _
                ByVal lpReturnedString As String, _
                ByVal nSize As Integer, _
                ByVal lpFileName As String) As Integer


        Public Declare Function WritePrivateProfileString Lib "kernel32.dll" Alias "WritePrivateProfileStringA" _
                (ByVal lpApplicationName As String, _
                ByVal lpKeyName As String, _
                ByVal lpString As String, _
                ByVal lpFileName As String) As Integer

        Private Declare Function FlushPrivateProfileString Lib "kernel32.dll" Alias _
                "WritePrivateProfileStringA" _
                (ByVal lpApplicationName As Integer, _
                ByVal lpKeyName As Integer, _
                ByVal lpString As Integer, _
                ByVal lpFileName As String) As Integer


        ''' <summary>
        ''' The path lives in the LC structure and is read on every GetIni, PutIni and flush call,
        ''' so it must be set first.
        ''' </summary>
        Public Property IniFile() As String
            Get
                Return LC.IniFile
            End Get
            Set(ByVal Value As String)
                LC.IniFile = Value
            End Set
        End Property

        ''' <summary>
        ''' Reads into a fixed 255-character buffer; the API returns how many characters it copied,
        ''' and only that many are kept.
        ''' </summary>
        Public Function GetIni(ByVal Section As String, ByVal Item As String, ByVal Deflt As String) As String
            Dim Buffer As String = Space(255)
            Dim Length As Integer
            Length = GetPrivateProfileString(Section, Item, Deflt, Buffer, 255, LC.IniFile)
            ' A zero length means the key was missing or its value was empty, and both cases fall
            ' back to Deflt, so an empty stored value cannot be told apart from a missing one.
            If (Length <> 0) Then
                Buffer = Left(Buffer, Length)
            Else
                Buffer = Deflt
            End If
            GetIni = Buffer
        End Function

        ''' <summary>
        ''' Each write is followed by a flush so the change reaches the file at once rather than
        ''' staying in the system's cached copy.
        ''' </summary>
        Public Sub PutIni(ByVal Section As String, ByVal Item As String, ByVal Value As String)
            WritePrivateProfileString(Section, Item, Value, LC.IniFile)
            Flush()
        End Sub

        Private Sub Flush()
            ' Passing null section, key and value to WritePrivateProfileString asks Windows to
            ' flush its cached copy of the named file.
            FlushPrivateProfileString(0, 0, 0, LC.IniFile)
        End Sub

    End Class

    Public Class clsRutas
        ''' <summary>
        ''' Checks FN against every character the platform forbids in file names; InStr returns a
        ''' position above zero on a match, which counts as True. An empty name contains none of
        ''' them and passes.
        ''' </summary>
        Public Function IsValidForFilename(ByVal FN As String) As Boolean
            Dim Tab As Array
            Dim Index As Integer

            Tab = System.IO.Path.GetInvalidFileNameChars

            For Index = 0 To UBound(Tab)
                If InStr(FN, Tab(Index)) Then Return False
            Next

            Return True
        End Function

        ''' <summary>
        '''     Devuelve el nombre sin el path y sin la extensión
        ''' </summary>
        ''' <param name="FileName">Ruta y nombre de archivo</param>
        ''' <returns>Nombre del archivo sin extension</returns>
        Public Function CutExt(ByVal FileName As String) As String
            Return IO.Path.GetFileNameWithoutExtension(FileName)
        End Function

        ''' <summary>
        '''     Devuelve el nombre del archivo con extensión sin el path
        ''' </summary>
        ''' <param name="FullPath">Ruta y nombre de archivo</param>
        ''' <returns>Nombre del archivo con extension</returns>
        Public Function CutPath(ByVal FullPath As String) As String
            Return IO.Path.GetFileName(FullPath)
        End Function

        ''' <summary>
        '''     Devuelve el Path completo
        ''' </summary>
        ''' <param name="FullPathFile">Ruta y nombre de archivo</param>
        ''' <returns>Ruta completa del archivo</returns>
        Public Function GetPath(ByVal FullPathFile As String) As String
            ' GetFullPath resolves a relative name against the current directory, so the result
            ' includes the file name, not just the folder.
            Return IO.Path.GetFullPath(FullPathFile)
        End Function

        ''' <summary>
        '''     Devuelve el Path en un array de string
        ''' </summary>
        ''' <param name="FullPath">Ruta</param>
        ''' <returns>Array de String con los subdirectorios</returns>
        Public Function GetPathArray(ByVal FullPath As String) As String()
            Dim Parts() As String
            ' Splits the resolved path on backslashes, e.g. "C:\a\b" gives {"C:", "a", "b"}; the
            ' root drive appears as the first element.
            Parts = Split(IO.Path.GetFullPath(FullPath), "\")
            Return Parts
        End Function

        Public Function GetExt(ByVal FullName As String) As String
            Return IO.Path.GetExtension(FullName)
        End Function

        ''' <summary>
        ''' Sizes the picker form and seeds its starting path before showing it modally.
        ''' </summary>
        Public Function FindNewPath(Optional ByVal RutaInicial As String = "", Optional ByVal Ancho As Integer = 470, Optional ByVal Alto As Integer = 470) As String
            Dim Sel As New FormSel
            With Sel
                .Width = Ancho
                .Height = Alto
                .RutaInicial = RutaInicial
                ' A cancelled dialog yields an empty string, which callers can treat as no
                ' selection.
                If .ShowDialog = Windows.Forms.DialogResult.Cancel Then
                    .Dispose()
                    Return ""
                Else
                    .Dispose()
                    ' The chosen path is read back from the form's RutaInicial with doubled
                    ' backslashes collapsed, e.g. "C:\\x" becomes "C:\x".
                    Return .RutaInicial.Replace("\\", "\")
                End If
            End With
        End Function

    End Class

    Public Class CriptaCls
        ''' <summary>
        ''' Di is the plain alphabet and Re its permuted counterpart for the offset cipher; the key
        ''' cipher shifts positions within Di alone.
        ''' </summary>
        Const Di As String = "aAbBcCdDeEfFgGhHiIjJkKlLmMnNñÑoOpPqQrRsStTuUvVwWxXyYzZ0123456789,;.:-_=º& ()áéíóú@#/\<>$%!¡*+[]~{}ç¨¯´¿?'€¬°±²³µ¶·¸¹º»¼½¾ÀÁÂÃÄÅÆÈÉÊËÌÍÎÏÐÒÓÔÕÖ×ØÙÚÛÜÝÞ"
        Const Re As String = "[2wÑ5Mél*NAb>BC-cñ4SD:.e,Edg;hiH_Ijk8KLJn6m0OpPoºá7óíúzqr RQZtTsu3VvWUxYXyG$)(=Ff\#@<a/!¡&%1~+9]ç¿?{´¨}¯€Í'ÞÝÛÆÜ×ØÙÚ¬ÖÒÓÔÕÐÌÎÏÈÉÊÂÃÄÅË¼½¾ÀÁµ¶·¸¹º»°±²³"
        Public Enum E_Mothod
            Cambio
            Rotacion
        End Enum
        Private EMethod As E_Mothod = E_Mothod.Cambio
        ''' <summary>
        ''' Turns each key character into a shift of 0 to 31 by keeping the low five bits of its
        ''' lowercase code, e.g. 'a' (97) gives 1 and '0' (48) gives 16.
        ''' </summary>
        Private Function Rotaciones(ByVal Clave As String) As Integer()
            Dim Chars() As Char
            Dim Rot() As Integer
            Dim Index As Integer

            Chars = Clave.ToLower.ToCharArray
            ReDim Rot(Chars.Length - 1)
            For Index = 0 To Chars.Length - 1
                Rot(Index) = Asc(Chars(Index))
                Rot(Index) = Rot(Index) And 31
            Next
            Return Rot
        End Function

        ''' <summary>
        ''' Byte-level cipher: the UTF-8 bytes of the text are XORed with the key's UTF-8 bytes
        ''' repeated cyclically, then Base64-encoded so the result is printable.
        ''' </summary>
        Private Function FullEnCrypt(ByVal Ch As String, ByVal Clave As String) As String
            Dim Data() As Byte
            Dim KeyBytes() As Byte
            Dim Result As String
            Dim Index As Integer
            Dim Index2 As Integer

            Data = System.Text.Encoding.UTF8.GetBytes(Ch)
            KeyBytes = System.Text.Encoding.UTF8.GetBytes(Clave)
            Index2 = 0
            For Index = 0 To Data.Length - 1
                ' Index2 cycles through the key, so byte 0 of the data pairs with key byte 0 and
                ' the key restarts after its last byte; the key must hold at least one byte.
                Data(Index) = Data(Index) Xor KeyBytes(Index2)
                Index2 = Index2 + 1
                If Index2 >= KeyBytes.Length Then Index2 = 0
            Next
            Result = Convert.ToBase64String(Data)
            Return Result
        End Function

        ''' <summary>
        ''' Undoes FullEnCrypt: XOR with the same key bytes is its own inverse, so decoding the
        ''' Base64 and XORing again restores the original UTF-8 bytes.
        ''' </summary>
        Public Function FullUnCrypt(ByVal Ch As String, ByVal Clave As String) As String
            Dim Data() As Byte
            Dim KeyBytes() As Byte
            Dim Result As String
            Dim Index As Integer
            Dim Index2 As Integer

            Data = Convert.FromBase64String(Ch)
            KeyBytes = System.Text.Encoding.UTF8.GetBytes(Clave)
            Index2 = 0
            For Index = 0 To Data.Length - 1
                Data(Index) = Data(Index) Xor KeyBytes(Index2)
                Index2 = Index2 + 1
                If Index2 >= KeyBytes.Length Then Index2 = 0
            Next
            Result = Text.Encoding.UTF8.GetString(Data)
            Return Result
        End Function

        ''' <summary>
        ''' An empty key returns the text unchanged; FullChar switches to the byte-level XOR cipher,
        ''' otherwise each character is shifted within Di by the key's rotations.
        ''' </summary>
        Public Function EnCrypt(ByVal Ch As String, ByVal Clave As String, Optional ByVal FullChar As Boolean = False) As String
            Dim Rot(), Pos, NewPos As Integer
            Dim Index As Integer
            Dim Index2 As Integer
            Dim Chars As Array
            Dim rd As String

            If Clave = "" Then Return Ch
            If FullChar Then
                Return FullEnCrypt(Ch, Clave)
            End If
            Rot = Rotaciones(Clave)
            Chars = Ch.ToCharArray
            Index2 = 0
            rd = ""
            For Index = 0 To Ch.ToCharArray.Length - 1
                ' Pos is the character's index in Di; the rotation used cycles through the key,
                ' one key character per input character.
                Pos = Di.IndexOf(Chars(Index))
                NewPos = Pos + Rot(Index2)
                ' Wraps past the end of Di, e.g. the last character with a rotation of 1 gives
                ' Di.Length, which becomes 0.
                If NewPos >= Di.Length Then NewPos = NewPos - Di.Length
                rd = rd + Di.Substring(NewPos, 1)
                Index2 = Index2 + 1
                If Index2 >= Rot.Length Then Index2 = 0
            Next
            Return rd
        End Function

        ''' <summary>
        ''' Mirrors EnCrypt; the same key produces the same rotation sequence, so subtracting each
        ''' shift restores the original position.
        ''' </summary>
        Public Function UnCrypt(ByVal Ch As String, ByVal Clave As String, Optional ByVal FullChar As Boolean = False) As String
            Dim Rot(), Pos, NewPos As Integer
            Dim Index As Integer
            Dim Index2 As Integer
            Dim Chars As Array
            Dim rd As String

            If Clave = "" Then Return Ch
            If FullChar Then
                Return FullUnCrypt(Ch, Clave)
            End If
            Rot = Rotaciones(Clave)
            Chars = Ch.ToCharArray
            Index2 = 0
            rd = ""
            For Index = 0 To Ch.ToCharArray.Length - 1
                Pos = Di.IndexOf(Chars(Index))
                NewPos = Pos - Rot(Index2)
                ' Wraps below the start of Di, e.g. position 0 with a rotation of 1 gives -1,
                ' which becomes the last index.
                If NewPos < 0 Then NewPos = NewPos + Di.Length
                rd = rd + Di.Substring(NewPos, 1)
                Index2 = Index2 + 1
                If Index2 >= Rot.Length Then Index2 = 0
            Next
            Return rd
        End Function
        ''' <summary>
        ''' Offset overload: the offset is masked to 0 to 63, and with FullChar an 8-character run
        ''' of Di starting at that offset serves as the XOR key.
        ''' </summary>
        Public Function EnCrypt(ByVal Ch As String, Optional ByVal Offset As Byte = 0, Optional ByVal FullChar As Boolean = False) As String
            Dim LngLen As Long
            Dim LngInd As Long
            Dim ch2 As String
            Dim LngPos As Integer
            Dim Di2 As String, rd As String

            If FullChar Then
                Dim fs As String
                fs = Di.Substring(Offset And 63, 8)
                Return FullEnCrypt(Ch, fs)
            End If
            Offset = Offset And 63
            ' Drops the first Offset characters of Re and appends all of Re, so Di's character at
            ' position p maps to Re's character at p plus Offset; with Offset 2, Di's first
            ' character maps to Re's third.
            Di2 = Right(Re, Re.Length - Offset) & Re
            LngLen = Ch.Length
            rd = ""
            For LngInd = 1 To LngLen
                ch2 = Mid(Ch, LngInd, 1)
                ' Characters not found in Di match no position and are left out of the result.
                For LngPos = 1 To Len(Di)
                    If ch2 = Mid(Di, LngPos, 1) Then
                        rd = rd & Mid(Di2, LngPos, 1)
                        Exit For
                    End If
                Next LngPos
            Next LngInd
            Return rd
        End Function
        ''' <summary>
        ''' Reverses the offset overload of EnCrypt by finding the character among the first
        ''' Di.Length positions of the same shifted Re and taking Di's character at that position;
        ''' the first match found wins.
        ''' </summary>
        Public Function UnCrypt(ByVal Ch As String, Optional ByVal Offset As Byte = 0, Optional ByVal FullChar As Boolean = False) As String
            Dim LngLen As Long
            Dim LngInd As Long
            Dim ch2 As String
            Dim LngPos As Integer
            Dim Di2 As String, rd As String

            If FullChar Then
                Dim fs As String
                fs = Di.Substring(Offset And 63, 8)
                Return FullUnCrypt(Ch, fs)
            End If
            Offset = Offset And 63
            Di2 = Right(Re, Re.Length - Offset) & Re
            LngLen = Ch.Length
            rd = ""
            For LngInd = 1 To LngLen
                ch2 = Mid(Ch, LngInd, 1)
                For LngPos = 1 To Di.Length
                    If ch2 = Mid(Di2, LngPos, 1) Then
                        rd = rd & Mid(Di, LngPos, 1)
                        Exit For
                    End If
                Next LngPos
            Next LngInd
            Return rd
        End Function


        ''' <summary>
        ''' Pads on the right up to Sp characters, e.g. ("ab", 5) gives "ab   "; longer strings are
        ''' returned unchanged.
        ''' </summary>
        Public Function AddSpaces(ByVal Ch As String, ByVal Sp As Integer)
            Return Ch & Space(Math.Max(0, Sp - Len(Ch)))
        End Function
    End Class

    Public Class clsTiempos
        ''' <summary>
        ''' Expects "HH:MM:SS" with fields at fixed positions 1, 4 and 7; the result is the
        ''' difference in seconds.
        ''' </summary>
        Public Function Lapso(ByVal HoraInicial As String, _
         ByVal HoraFinal As String) As Long
            Dim LngLapso1 As Long
            Dim LngLapso2 As Long
            Dim LngLapso As Long

            ' Any error in the parsing is skipped, leaving the affected values at whatever they
            ' held.
            On Error Resume Next
            LngLapso1 = Val(Mid(HoraFinal, 1, 2)) * 3600 _
                    + Val(Mid(HoraFinal, 4, 2)) * 60 _
                    + Val(Mid(HoraFinal, 7, 2))

            LngLapso2 = Val(Mid(HoraInicial, 1, 2)) * 3600 _
                    + Val(Mid(HoraInicial, 4, 2)) * 60 _
                    + Val(Mid(HoraInicial, 7, 2))

            LngLapso = LngLapso1 - LngLapso2
            ' A negative difference is taken as crossing midnight, e.g. 23:00:00 to 01:00:00 gives
            ' 3600 - 82800 = -79200, plus 86400 = 7200.
            If LngLapso < 0 Then LngLapso = 86400 + LngLapso
            Return LngLapso
        End Function

        ''' <summary>
        ''' Builds the string from seconds up to hours, padding each part by checking the running
        ''' length. Example 3725: seconds 5 gives ":05", minutes 2 gives "02:05", hours 1 gives
        ''' "01:02:05".
        ''' </summary>
        Public Function LapsoToHs(ByVal Segundos As Long) As String
            Dim Parte As Long, rd As String

            Parte = Segundos Mod 60
            rd = Trim(Str(Parte))
            If Len(rd) = 1 Then rd = "0" & rd
            rd = ":" & rd
            Segundos = Segundos - Parte
            Parte = (Segundos Mod 3600) \ 60
            rd = Trim(Str(Parte)) & rd
            If Len(rd) = 4 Then rd = "0" & rd
            rd = ":" & rd
            Segundos = Segundos - Parte * 60
            Parte = Segundos \ 3600
            rd = Trim(Str(Parte)) & rd
            If Len(rd) = 7 Then rd = "0" & rd
            Return rd
        End Function

        ''' <summary>
        ''' Any non-digit becomes a separator, so "1h30m" reads as "1:30:" and gives 5400; the text
        ''' must yield exactly three parts, and more than three raises error 13.
        ''' </summary>
        Public Function Horas2Seg(ByVal HH_MM_SS As String) As Long
            Dim Index As Integer
            Dim rd As String
            Dim Parts As Object

            ' Trimming first keeps leading or trailing spaces from turning into extra separators.
            rd = Trim(HH_MM_SS)
            For Index = 1 To Len(rd)
                If Not IsNumeric(Mid(rd, Index, 1)) Then Mid(rd, Index, 1) = ":"
            Next Index
            Parts = Split(rd, ":")
            If UBound(Parts) > 2 Then Error 13
            Horas2Seg = Val(Parts(0)) * 3600 + Val(Parts(1)) * 60 + Val(Parts(2))
        End Function

        ''' <summary>
        ''' Same output format as LapsoToHs, built from hours down, e.g. 3723 gives "01:02:03";
        ''' hours of 100 or more keep all their digits.
        ''' </summary>
        Public Function Seg2Horas(ByVal Segundos As Long) As String
            Dim Rest As Long
            Dim rd, Part As String

            Rest = Segundos Mod 3600
            rd = LTrim(Str(Segundos \ 3600))
            If Len(rd) = 1 Then rd = "0" + rd
            rd += ":"
            Part = LTrim(Str(Rest \ 60))
            If Len(Part) = 1 Then Part = "0" + Part
            rd = rd + Part + ":"
            Rest = Rest Mod 60
            Part = LTrim(Str(Rest))
            If Len(Part) = 1 Then Part = "0" + Part
            rd += Part

            Seg2Horas = rd
        End Function

        ''' <summary>
        ''' Hours are not padded while minutes always show two digits, e.g. 125 gives "2:05".
        ''' </summary>
        Public Function Min2Horas(Minutos As Integer) As String
            Dim Mins, hs As Integer
            Dim rd As String

            Mins = Minutos Mod 60
            hs = Minutos \ 60
            rd = hs.ToString + ":" & Mins.ToString("00")
            Return rd
        End Function

        ''' <summary>
        ''' Inverse of Min2Horas, e.g. "2:05" gives 125; both parts must convert with CInt.
        ''' </summary>
        Public Function Horas2Min(ByVal HH_MM As String, Optional ByVal Separador As String = ":") As Integer
            Dim Horas() As String

            Horas = Split(HH_MM, Separador)
            Return CInt(Horas(0)) * 60 + CInt(Horas(1))
        End Function

        ''' <summary>
        ''' Reads the integer as yyyyMMdd and returns dd/MM/yyyy.
        ''' </summary>
        Public Function FechaToString(ByVal Fecha As Integer) As String
            Dim rd As String
            Dim l As Integer

            rd = Fecha.ToString
            l = rd.Length
            ' Short values are left-padded with zeros and long ones keep their last eight digits,
            ' e.g. 1020304 becomes "01020304" and then "04/03/0102".
            If l < 8 Then
                rd = New String("0"c, 8 - l) & rd
            ElseIf l > 8 Then
                rd = rd.Substring(l - 8)
            End If
            rd = rd.Substring(6) & "/" & rd.Substring(4, 2) & "/" & rd.Substring(0, 4)
            Return rd
        End Function

        Public Function FechaToInt(ByVal Fecha As Date) As Integer
            Dim rd As String

            rd = Fecha.ToString("yyyyMMdd")
            Return Val(rd)
        End Function
        ''' <summary>
        ''' Reads day, month and year from the split text and returns them as a yyyyMMdd-style
        ''' integer.
        ''' </summary>
        Public Function FechaToInt(ByVal Fecha As String, Optional ByVal Separador As String = "/") As Integer
            Dim rd As String
            Dim FechaA() As String

            FechaA = Split(Fecha, Separador)
            ' Day and month are padded to two digits by prefixing "00" and keeping the last two
            ' characters; the year is used as given, e.g. "5/3/12" gives "12"+"03"+"05" = 120305.
            FechaA(0) = "00" & FechaA(0)
            FechaA(0) = FechaA(0).Substring(FechaA(0).Length - 2)
            FechaA(1) = "00" & FechaA(1)
            FechaA(1) = FechaA(1).Substring(FechaA(1).Length - 2)
            rd = FechaA(2) & FechaA(1) & FechaA(0)
            Return Val(rd)
        End Function
    End Class

    Public Class clsTransRegional
        Private LcSepDec As String
        ''' <summary>
        ''' The decimal separator is read once at construction, so a later change of the current
        ''' culture does not affect this instance.
        ''' </summary>
        Public Sub New()
            LcSepDec = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        End Sub

        Public ReadOnly Property SepDec() As String
            Get
                Return LcSepDec
            End Get
        End Property

        ''' <summary>
        ''' Both "," and "." become the culture's separator, so "1.5" and "1,5" end up in the same
        ''' form.
        ''' </summary>
        Public Function TransRegionalización(ByVal SN As String) As String
            SN = SN.Replace(",", LcSepDec)
            SN = SN.Replace(".", LcSepDec)
            Return SN
        End Function

        ''' <summary>
        ''' Empty text is False; otherwise the normalised text is True when Val reads it as
        ''' non-zero.
        ''' </summary>
        Public Function [Bool](ByVal SN As String) As Boolean
            If SN = "" Then Return False
            SN = SN.Replace(",", LcSepDec)
            SN = SN.Replace(".", LcSepDec)
            If Val(SN) = 0 Then Return False
            Return True
        End Function

        ''' <summary>
        ''' The separator is normalised first because CInt, CSng and CDbl parse strings using the
        ''' current culture.
        ''' </summary>
        Public Function ToInt(ByVal SN As String) As Integer
            SN = SN.Replace(",", LcSepDec)
            SN = SN.Replace(".", LcSepDec)
            Return CInt(SN)
        End Function

        Public Function ToSingle(ByVal SN As String) As Single
            SN = SN.Replace(",", LcSepDec)
            SN = SN.Replace(".", LcSepDec)
            Return CSng(SN)
        End Function

        Public Function ToDouble(ByVal SN As String) As Double
            SN = SN.Replace(",", LcSepDec)
            SN = SN.Replace(".", LcSepDec)
            Return CDbl(SN)
        End Function

    End Class

End Class
