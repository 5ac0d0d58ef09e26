' Applies a text patch script to a binary file and rewrites the file in place. PatchWith reads the
' file and cleans each script line, then sends it down one of three paths: the extendprg command,
' which appends filler bytes; a named assignment, which sums and subtracts values into a local
' symbol table; or an address,byte line, which overwrites one byte at an address built by
' ReplaceOPs. ReplaceOPs and IsInternalVar share one list of symbolic names, so both must change
' together. After every line is applied, a CRC16 of the result goes into the first two bytes. The
' constructor sets default tables and serial settings, and two helpers read CPU and ROM entries
' from an INI file.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text
Imports FennoVik.FennoVikCLS
Imports ClassPLC

Partial Public Class Compila
	'	Estructura que soporta la referencia de líneas del fuente compilado
	Public Desc As New ClassInstDesc.Descriptor
	Private VectStdInstAnal As New ArrayList
	'---------------------------------------------------------------------------------------
	'	Variables compiladas parciales (para crear el PATCH)


	'-------------------------------------------------------------------------------------
	Dim resources As New ComponentModel.ComponentResourceManager(GetType(Compila))
	'---------------------------------------------------------------------------------------

	Private Sub PatchWith(OrgFile As String, PatchFile As String)
		Dim PatchText As String
		Dim cmds() As String
		Dim i, c As Integer
		Dim k() As String
		Dim v() As String

		'---------------------------------------------------------
		Dim xMVal As Integer
		Dim lf As List(Of Integer)
		Dim dicDef As Dictionary(Of String, Integer)
		Dim tmpSTR As List(Of String)
		Dim tmpVL As List(Of Integer)
		Dim tpop As OperatorKind
		Dim tCOP As String
		Dim tIn, tFi As Integer
		Dim Bin() As Byte
		'----------------------------------------------------------

		If IO.File.Exists(PatchFile) = False Then Exit Sub
		If IO.File.Exists(OrgFile) = False Then Exit Sub

		' dicDef maps each lower-cased symbol name to an index into lf, and lf holds that symbol's
		' current value.
		dicDef = New Dictionary(Of String, Integer)
		lf = New List(Of Integer)
		tmpSTR = New List(Of String)
		tmpVL = New List(Of Integer)

		Bin = IO.File.ReadAllBytes(OrgFile)

		PatchText = IO.File.ReadAllText(PatchFile, Text.Encoding.Default)

		cmds = Split(PatchText, vbNewLine)

		For i = 0 To cmds.Length - 1
			' limpio cosas extrañas del patch
			cmds(i) = cmds(i).Replace(vbTab, "")
			' Spaces are removed here so that "extendprg: 100, FF" becomes "extendprg:100,FF",
			' which the fixed Substring(10) below relies on.
			cmds(i) = cmds(i).Replace(" ", "")
			cmds(i) = cmds(i).Replace("0x", "")
			cmds(i) = cmds(i).Replace("&h", "")
			cmds(i) = cmds(i).Replace("0X", "")
			cmds(i) = cmds(i).Replace("&H", "")
			' A ';' at position 0 is not cut here, because c is then 0; the StartsWith check below
			' skips that line instead.
			c = cmds(i).IndexOf(";")
			If c > 0 Then
				cmds(i) = cmds(i).Substring(0, c)
			End If

			cmds(i) = cmds(i).Trim


			If cmds(i).StartsWith(";") Then

			ElseIf cmds(i) = "" Then

			Else
				c = cmds(i).IndexOf(":")
				If c > 0 Then
					PatchText = cmds(i).Substring(0, c)
				Else
					PatchText = cmds(i)
				End If

				If IsCommand(PatchText) Then
					Select Case PatchText.ToLower
						Case "extendprg"
							' "extendprg:" is 10 characters long, so this keeps only the text
							' after the colon; the form without a colon is not handled.
							PatchText = cmds(i).Substring(10)
							k = Split(PatchText, ",")
							Dim vl As Integer
							If dicDef.TryGetValue(k(0).ToLower, vl) Then
								vl = lf.Item(vl)
							ElseIf IsNumeric(k(0)) OrElse IsHexNum(k(0)) Then
								' Plain decimal-looking text is also read as hex, so a count of
								' "10" appends 16 bytes.
								vl = CInt("&h" & k(0))
							Else
								Continue For
							End If
							Dim bv As Byte
							bv = CByte("&h" & k(1))

							Dim tL As Integer
							tL = Bin.Length
							' The array grows by vl bytes and every new byte is set to bv; with vl
							' = 0 the size is unchanged. For example, a 0x1000-byte file with
							' extendprg:100,FF becomes 0x1100 bytes long.
							ReDim Preserve Bin(tL + vl - 1)
							For c = tL To tL + vl - 1
								Bin(c) = bv
							Next
					End Select
				Else
					k = Split(cmds(i), ",")
					If k.Length < 2 Then
						If k(0).IndexOf("=") > 0 Then
							' An assignment such as "x=zcode+10-4" splits into x, zcode, 10 and 4.
							' A new name is registered with the value 0 before its value is
							' evaluated.
							v = k(0).Split(New String() {"=", "+", "-"}, StringSplitOptions.None)
							If dicDef.ContainsKey(v(0).ToLower) = False Then
								lf.Add(0)
								dicDef.Add(v(0).ToLower, lf.Count - 1)
							End If

							tmpSTR.Clear()
							' The operators are collected in order, so tmpSTR(0) is always "=" and
							' tmpSTR(c) is the sign in front of the operand tmpVL(c).
							For c = 0 To k(0).Length - 1
								PatchText = k(0).Substring(c, 1)
								If PatchText = "=" Then
									tmpSTR.Add(PatchText)
								End If
								If PatchText = "+" Then
									tmpSTR.Add(PatchText)
								End If
								If PatchText = "-" Then
									tmpSTR.Add(PatchText)
								End If
							Next

							tmpVL.Clear()
							For c = 1 To v.Length - 1
								If IsInternalVar(v(c)) Then
									tmpVL.Add(ReplaceOPs(v(c)))
								Else
									' A hex-looking word that is already a defined symbol is read
									' as that symbol, not as a number; for example, a symbol named
									' "cafe" wins over the hex value 0xCAFE.
									If IsNumeric(v(c)) OrElse (IsHexNum(v(c)) AndAlso dicDef.ContainsKey(v(c).ToLower) = False) Then
										tmpVL.Add(CInt("&h" & v(c)))
									Else
										Dim vl As Integer
										If dicDef.TryGetValue(v(c).ToLower, vl) Then
											tmpVL.Add(lf.Item(vl))
										Else
											' An operand that is no section name, not numeric or hex
											' and not yet defined counts as 0, with no error.
											tmpVL.Add(0)
										End If
									End If
								End If
							Next

							' For the example "x=zcode+10-4", x becomes zCode + 0x10 - 0x4.
							xMVal = tmpVL(0)

							For c = 1 To tmpSTR.Count - 1
								Select Case tmpSTR(c)
									Case "+"
										xMVal += tmpVL(c)
									Case "-"
										xMVal -= tmpVL(c)
								End Select
							Next

							dicDef.TryGetValue(v(0).ToLower, c)
							lf(c) = xMVal
						End If
					Else
						tpop = OperatorKind.NUL
						tCOP = ""
						' When the address has both '+' and '*', '*' wins, because it is tested
						' last, and only that operator is split on. With no operator, tCOP stays
						' "" and Split returns the whole address as one element.
						If k(0).IndexOf("+") > 0 Then tpop = OperatorKind.ADD : tCOP = "+"
						If k(0).IndexOf("*") > 0 Then tpop = OperatorKind.MUL : tCOP = "*"

						v = Split(k(0), tCOP)
						' Address parts resolve only through ReplaceOPs, so symbols defined by
						' assignments are not accepted here; any other part must be hex. For
						' example, "zcode+1A,FF" writes &HFF at zCode + &H1A.
						tIn = ReplaceOPs(v(0))
						If v.Length > 1 Then
							Select Case tpop
								Case OperatorKind.ADD
									tIn += ReplaceOPs(v(1))
								Case OperatorKind.MUL
									tIn *= ReplaceOPs(v(1))
							End Select
						End If
						' A line such as "zcode," carries no value and is skipped without writing
						' anything.
						If k(1) = "" Then
							Continue For
						End If
						' Only the first value after the comma is written; any further values are
						' ignored.
						tFi = CByte("&h" & k(1))
						Bin(tIn) = tFi

					End If
				End If
			End If
		Next
		' Ya tengo el programa de boot PARCHEADO, ahora a actualizar el CRC en el pseudo-bloque de cabecera
		Dim Crc As New clsCRC16
		Dim vCRC As Integer

		' The CRC covers the whole array, including any bytes appended by extendprg.
		vCRC = Crc.CRC16(Bin, Bin.Length - 0, 2)

		' The CRC is stored low byte first; for example, &H1234 gives Bin(0) = &H34 and Bin(1) =
		' &H12.
		Bin(0) = vCRC And &HFFL
		Bin(1) = (vCRC \ 256) And &HFFL
		IO.File.WriteAllBytes(OrgFile, Bin)

	End Sub

	''' <summary>
	''' Maps each listed name, in any case, to a value of this class; alias pairs such as zres1 and
	''' zgsm return the same member. Any other text is parsed as hex, and text that is not valid hex
	''' throws InvalidCastException.
	''' </summary>
	Private Function ReplaceOPs(OPs As String) As Integer

		Select Case OPs.ToLower
			Case "zcode" : Return zCode
			Case "zcoms" : Return zCOMs
			Case "zexpmb" : Return zExpMB
			Case "zexppa" : Return zExpPA
			Case "zexpse" : Return zExpSE
			Case "zres1", "zgsm" : Return zGSM
			Case "zints" : Return zInts
			Case "zmenu" : Return zMenu
			Case "zqei" : Return zQEI
			Case "zres2", "zaltfnc" : Return zAltFnc
			Case "zres3", "zanalconf" : Return zAnalConf
			Case "zres4" : Return zRes4
			Case "zres5" : Return zRes5
			Case "zres6" : Return zRes6
			Case "zres7" : Return zRes7
			Case "zres8" : Return zRes8
			Case "zres9" : Return zRes9
			Case "ztaccu" : Return zTACCU
			Case "zxhead" : Return zXHead

			Case "szcode" : Return szCode
			Case "szcoms" : Return ComPortsSize
			Case "szexpmb" : Return szExpMB
			Case "szexppa" : Return szExpPA
			Case "szexpse" : Return szExpSE
			Case "szres1", "szgsm" : Return GsmSize
			Case "szints" : Return szInts
			Case "szmenu" : Return MenuSize
			Case "szqei" : Return QeiSize
			Case "szres2", "szaltfnc" : Return AltFunctionSize
			Case "szres3", "szanalconf" : Return szAnalConf
			Case "szres4" : Return szRes4
			Case "szres5" : Return szRes5
			Case "szres6" : Return szRes6
			Case "szres7" : Return szRes7
			Case "szres8" : Return szRes8
			Case "szres9" : Return szRes9
			Case "sztaccu" : Return AccumulatorSize
			Case "szxhead" : Return szXHead
			Case Else
				Return CInt("&H" & OPs)
		End Select

	End Function

	''' <summary>
	''' Must list exactly the names handled by ReplaceOPs, because PatchWith sends only the names
	''' accepted here to that function.
	''' </summary>
	Private Function IsInternalVar(VN As String) As Boolean
		Select Case VN.ToLower
			Case "zcode", "zcoms", "zexpmb", "zexppa", "zexpse", "zres1", "zgsm", "zints", "zmenu", "zqei", "zres2", "zaltfnc", "zres3", "zanalconf", "zres4", "zres5", "zres6", "zres7", "zres8", "zres9", "ztaccu", "zxhead"
				Return True
			Case "szcode", "szcoms", "szexpmb", "szexppa", "szexpse", "szres1", "szgsm", "szints", "szmenu", "szqei", "szres2", "szaltfnc", "szres3", "szanalconf", "szres4", "szres5", "szres6", "szres7", "szres8", "szres9", "sztaccu", "szxhead"
				Return True
			Case Else
				Return False
		End Select

	End Function

	''' <summary>
	''' Returns True only for non-empty text made entirely of hex digits, so words such as "add" or
	''' "beef" also count.
	''' </summary>
	Private Function IsHexNum(S As String) As Boolean
		If S = "" Then Return False
		For Each ch As Char In S
			If Uri.IsHexDigit(ch) = False Then Return False
		Next
		Return True
	End Function

	''' <summary>
	''' A line whose name matches a command never reaches the assignment or byte-write paths of
	''' PatchWith.
	''' </summary>
	Private Function IsCommand(C As String) As Boolean
		Select Case C.ToLower
			Case "extendprg"
				Return True
			Case "fill"
				Return True
		End Select

		Return False
	End Function
	Public Sub New(Idioma As String)
		' The interrupt tables are sized to 32 entries, indices 0 to 31, and DemCom to 4 bytes.
		Localization.DemCom = New Byte(3) {}
		Localization.Interrupción.Dirección = New Integer(31) {}
		Localization.Interrupción.Nivel = New Integer(31) {}
		Localization.Interrupción.Nombre = New String(31) {}
		Localization.Interrupción.Variable = New String(31) {}
		Localization.Interrupción.VarDir = New Integer(31) {}
		Localization.Interrupción.EncCmp = New Integer(31) {}
		Localization.IntFlags = 0

		EquTable = New ClassEQU.ClassEQU()
		ClsMenu = New ClassStrMenu.MnStr()

		CrossRefLines = New List(Of Integer)
		xrfTab = New List(Of Integer)

		Localization.dicDef = New Dictionary(Of String, String)

		Localization.BuadCom2 = 9600
		Localization.BuadCom3 = 9600
		Localization.BuadCom4 = 9600
		Localization.IdPLC = 1
		Localization.ParCOM2 = "n"

		' The parameters are copied out, edited and assigned back, so the change reaches Desc even
		' when ParaCmpl is a structure.
		Dim ParCmp As ClassInstDesc.Descriptor.s_Param_compil = Desc.ParaCmpl
		With ParCmp
			.BaudiosMon = 9600
			.BaudiosProg = 9600
		End With
		Desc.ParaCmpl = ParCmp
		_PrgTamFinal = -1
		Language = New compilaLang(Idioma)
		_Idioma = Idioma
	End Sub
	Public Function DetectaVersBIOS(Fte As String) As String
		Dim sI As New IniConfig
		sI.IniFile = Fte
		' Returns the ROM key of the DESCRIPTION section, or "0" when the key is absent.
		Return sI.GetIni("DESCRIPTION", "ROM", "0")
	End Function
	Public Function DetectaModeloPLC(Fte As String) As ClassInstDesc.Descriptor.Modelo_Modelos_PLC
		Dim sI As New IniConfig
		Dim i As Integer = 0
		Dim CPU As String
		Dim MV() As ClassInstDesc.Descriptor.Modelo_Modelos_PLC
		Dim Mn() As String
		sI.IniFile = Fte
		CPU = sI.GetIni("DESCRIPTION", "CPU", "NoEs")
		MV = CType([Enum].GetValues(GetType(ClassInstDesc.Descriptor.Modelo_Modelos_PLC)), ClassInstDesc.Descriptor.Modelo_Modelos_PLC())
		Mn = [Enum].GetNames(GetType(ClassInstDesc.Descriptor.Modelo_Modelos_PLC))
		' GetNames and GetValues list the members in the same order, so index i of a name also
		' selects its value. The comparison is case-sensitive, and -1 is returned when no member
		' name matches the CPU key.
		For Each e As String In Mn
			If CPU = e Then
				Return MV(i)
			End If
			i = i + 1
		Next
		Return -1
	End Function
End Class
