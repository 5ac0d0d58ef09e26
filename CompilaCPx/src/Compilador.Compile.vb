' Compiles the loaded PLC source lines into bytecode and writes the binary image for the selected
' controller family. A first pass walks every source line, resolves each mnemonic and an optional
' leading label, emits a 2-byte opcode plus argument bytes, records labels, jump references and
' jump kinds, and logs each line to a debug file next to the source. If any line fails,
' compilation stops before labels are checked. Otherwise label names are checked for duplicates,
' jump references are resolved, and the menu, accumulator table, serial-port, interrupt, encoder,
' flag and analog blocks are built. These are handed to one of three binary writers chosen by the
' descriptor's compilation type, and an optional patch file is applied to the result.
Imports System.Text
Imports System.IO
Imports ClassInstDesc
Imports ClassPLC
Imports ClassEQU.ClassEQU
Imports ClassUnion

Partial Public Class Compila

	''' <summary>
	''' Returns True only when all lines compile, every jump resolves, the chosen writer succeeds
	''' and the final program size fits the descriptor's maximum. NoMenu = True skips menu
	''' compilation, which leaves MenuSize at 0. The method shares its results through the
	''' Localization fields it fills and through the size fields (szCode, MenuSize, szInts, QeiSize
	''' and others) read by the writers.
	''' </summary>
	Private Function Compilar(Optional ByVal NoMenu As Boolean = False) As Boolean
		Dim i As Int32
		Dim Errores As Int32 = 0
		Dim Instruc As ClassInstDesc.ClassInstruccion
		Dim DbgStrm As IO.StreamWriter
		Dim JumpCount As Int32
		Dim Fname As String
		' ptr is the running byte offset into the compiled code. Labels, jump entries and
		' interrupt vectors are all recorded relative to it.
		Dim ptr As Int32
		' DirInst holds the offset of the current instruction's opcode, so debug lines show where
		' the instruction starts rather than where its arguments end.
		Dim DirInst As Int32 = 0
		Dim bytout() As Byte
		Dim hay_instruccion As Boolean
		Dim RetFile As String = ""
		Dim ExcedeMsg As String = ""
		Dim PatFile As String = ""
		' Collects one entry per call, return, jump or end flag, in source order, for the
		' call/return scan after jump resolution.
		Dim Acc_Saltos As New Generic.List(Of Modelo_Acumulacion_Saltos)

		' Per-compile state is reset first so that a second compile in the same session starts
		' with an empty accumulator table and an unknown final size (-1).
		VectStdInstAnal.Clear()
		Localization.TACCU_Index = 0
		Localization.TACCU_Table = New List(Of Int32)
		AccumulatorSize = 0
		_PrgTamFinal = -1

		RaiseEvent MsgCmpl(Language.GetString("vb_compilando"))
		RaiseEvent MsgCmpl(Language.GetString("vb_recavandoDatos"))
		Fname = Desc.ParaCmpl.ModeloPLC & ", BIOS " & Desc.ParaCmpl.BIOS.ToString
		RaiseEvent MsgCmpl(" " & Fname)
		' With no source loaded, the method returns before the debug file is created, so the
		' Finally block below is never reached.
		If IsNothing(Localization.Fuente) Then Return False
		RaiseEvent MsgCmpl(" " & Localization.Fuente.Length.ToString & Language.GetString("vb_lineas"))

		' The debug listing is always cmpl.dbg in the source file's folder. Opening it with append
		' = False overwrites the previous listing.
		Fname = Path.GetDirectoryName(Localization.ArchivoFuente) & "\cmpl.dbg"
		DbgStrm = New StreamWriter(Fname, False, Encoding.Default)
		Try
		DbgStrm.WriteLine(Now.ToString)
		DbgStrm.WriteLine("PLC: " & Desc.ParaCmpl.ModeloPLC & "   ROM: " & Desc.ParaCmpl.BIOS.ToString)
		DbgStrm.WriteLine("")
		DbgStrm.WriteLine("Tab  Lin   Dir   OPC  Arg                           Código                                                    Inst               X_Y_B_T    ")
		DbgStrm.WriteLine("--------------------------------------------------------------------------------------------------------------------------------------------")

		' Every output buffer is replaced with a new empty list, so the byte blocks from an
		' earlier compile cannot leak into this one.
		Localization.Lbl.Labels = New Generic.List(Of Modelo_labels)
		Localization.Lbl.Jumps = New Generic.List(Of Modelo_Jumps)
		Localization.CompiladoLineas = 0
		Localization.CompiladoCode = New Generic.List(Of Byte)
		Localization.CompiladoMenu = New Generic.List(Of Byte)
		Localization.CompiladoTACCU = New Generic.List(Of Byte)
		Localization.CompiladoCOMs = New Generic.List(Of Byte)
		Localization.CompiladoInts = New Generic.List(Of Byte)
		Localization.CompiladoQEI = New Generic.List(Of Byte)
		Localization.CompiladoAnalConf = New Generic.List(Of Byte)
		Localization.CompiladoRes4 = New Generic.List(Of Byte)
		Localization.CompiladoRes5 = New Generic.List(Of Byte)
		Localization.CompiladoRes6 = New Generic.List(Of Byte)
		Localization.CompiladoRes7 = New Generic.List(Of Byte)
		Localization.CompiladoRes8 = New Generic.List(Of Byte)
		Localization.CompiladoRes9 = New Generic.List(Of Byte)
		Localization.CompiladoXHead = New Generic.List(Of Byte)
		Localization.CntHiden = 0
		Localization.dicDef.Clear()

		RaiseEvent MsgCmpl(Language.GetString("vb_procesandoLineas"))
		Dim rto As Boolean

		Dim U As Int32 = UBound(Localization.Fuente)
		For JumpCount = 0 To U
			' Blank lines, lines the parser rejects (Nothing), and lines whose first word is empty
			' produce no code and no error.
			If Localization.Fuente(JumpCount).Lin = "" Then
				Continue For
			End If

			Dim dato() As String
			Dim nb As Int32
			Dim lnr As Int32
			Dim mere_Msg As String

			dato = ParseLine(Localization.Fuente(JumpCount).Lin, False)
			If IsNothing(dato) Then
				Continue For
			End If

			If dato(0).Length.Equals(0) Then
				Continue For
			End If

			If dato(0).StartsWith("#") Then
				' "#patchme name" only records the patch file applied after the binary is written;
				' without a second word the directive is ignored. Other "#" words fall through to
				' the instruction lookup below.
				If dato(0).ToLower = "#patchme" Then
					If dato.Length > 1 Then PatFile = dato(1)
					Continue For
				End If
			End If

			hay_instruccion = False
			' The first word is tried as a mnemonic (upper-cased). If it is not one, it is treated
			' as a label and the second word must be the mnemonic.
			Desc.Inst.TryGetValue(dato(0).ToUpper, Instruc)
			If IsNothing(Instruc) Then
				' A single unknown word cannot be a label followed by an instruction, so it is
				' reported as an invalid instruction.
				If dato.Length < 2 Then
					UltimoError.NumLinea = JumpCount + 1
					With UltimoError
						If Localization.Fuente(JumpCount).nBlk > -1 Then
							' Locations use two formats. Block-based lines (nBlk > -1) give
							' Row_X_Y_nBlk_nTab. Text lines give Lin_(Y+1)_nTab because Y is
							' zero-based, e.g. Y = 9 on tab 0 gives "Lin_10_0: ".
							.Msg = "Row_" & Localization.Fuente(JumpCount).X & "_" & Localization.Fuente(JumpCount).Y & "_" & Localization.Fuente(JumpCount).nBlk & "_" & Localization.Fuente(JumpCount).nTab & ": "
						Else
							.Msg = "Lin_" & Localization.Fuente(JumpCount).Y + 1 & "_" & Localization.Fuente(JumpCount).nTab & ": "
						End If
						.Msg &= String.Format(Language.GetString("vb_invalidInstruccion"), dato(0))
						RaiseEvent MsgCmpl(.Msg)
						' RetFile carries the X_Y_nBlk_nTab key of the line into the debug
						' listing.
						RetFile = Localization.Fuente(JumpCount).X.ToString & "_" & Localization.Fuente(JumpCount).Y.ToString & "_" & Localization.Fuente(JumpCount).nBlk.ToString & "_" & Localization.Fuente(JumpCount).nTab.ToString
						DbgFile(DbgStrm, ptr, 0, Localization.Fuente(JumpCount), False, "", RetFile, UltimoError.Msg)
						.Msg = ""
					End With
					Errores += 1
					Continue For
				End If
				Desc.Inst.TryGetValue(dato(1).ToUpper, Instruc)
				If IsNothing(Instruc) Then
					UltimoError.NumLinea = JumpCount + 1
					With UltimoError
						If Localization.Fuente(JumpCount).nBlk > -1 Then
							.Msg = "Row_" & Localization.Fuente(JumpCount).X & "_" & Localization.Fuente(JumpCount).Y & "_" & Localization.Fuente(JumpCount).nBlk & "_" & Localization.Fuente(JumpCount).nTab & ": "
						Else
							.Msg = "Lin_" & Localization.Fuente(JumpCount).Y + 1 & "_" & Localization.Fuente(JumpCount).nTab & ": "
						End If
						.Msg &= String.Format(Language.GetString("vb_No_se_ha_hallado_cie"), dato(1), dato(0))
						RaiseEvent MsgCmpl(.Msg)
						RetFile = Localization.Fuente(JumpCount).X.ToString & "_" & Localization.Fuente(JumpCount).Y.ToString & "_" & Localization.Fuente(JumpCount).nBlk.ToString & "_" & Localization.Fuente(JumpCount).nTab.ToString
						DbgFile(DbgStrm, ptr, 0, Localization.Fuente(JumpCount), False, "", RetFile, UltimoError.Msg)
						.Msg = ""
					End With
					Errores += 1
				Else
					hay_instruccion = True
					' lnr = 1 marks that a label occupies word 0. The arguments then start one
					' word later, which is why InstByArg receives lnr + 1.
					lnr = 1
					Dim Lab As Modelo_labels
					Lab.NumTab = Localization.Fuente(JumpCount).nTab
					Lab.Nombre = dato(0).ToUpper
					' Label names are stored upper-case without ":" and qualified by tab. For
					' example, "loop:" on a tab named Main becomes "MAIN@LOOP", so equal names on
					' different tabs do not collide.
					Lab.Nombre = Lab.Nombre.Replace(":", "")
					If Lab.Nombre.IndexOf("@") < 0 Then
						Lab.Nombre = Localization.TabNames(Lab.NumTab).ToUpper & "@" & Lab.Nombre
					End If
					Lab.NumLinea = Localization.Fuente(JumpCount).Y
					Lab.nBlk = Localization.Fuente(JumpCount).nBlk
					' A label's address is the current ptr, i.e. the offset where this line's
					' opcode is about to be written.
					Lab.Address = ptr
					Localization.Lbl.Labels.Add(Lab)
					Dim ni As Int32
					' Any "@tab" suffix is cut from the first word before it is looked up in the
					' interrupt name table.
					ni = dato(0).IndexOf("@")
					If ni > 0 Then dato(0) = dato(0).Substring(0, ni)
					ni = Array.IndexOf(Of String)(Localization.Interrupción.Nombre, dato(0))
					If ni >= 0 Then
						' A label that matches an interrupt name sets that interrupt's vector to
						' the code offset shifted by the descriptor's OffsetJumps.
						Localization.Interrupción.Dirección(ni) = ptr + Desc.ParaCmpl.OffsetJumps
						' If an EQU has the interrupt's name, its address is made absolute by
						' adding the base offset of its area. Null and AreaFT add nothing. The
						' result is stored as the interrupt's variable address.
						Dim q As Modelo_EQU = EquTable.BuscaEQU(Localization.Interrupción.Nombre(ni))
						If Not IsNothing(q.Nombre) Then
							i = q.Direc
							Select Case q.Area
								Case Area_de_EQU.Null
									'' nothing
								Case Area_de_EQU.AreaM
									i += Desc.OffsetAreaM
								Case Area_de_EQU.AreaI
									i += Desc.OffsetAreaI
								Case Area_de_EQU.AreaQ
									i += Desc.OffsetAreaQ
								Case Area_de_EQU.AreaAI
									i += Desc.OffsetAreaAI
								Case Area_de_EQU.AreaAQ
									i += Desc.OffsetAreaAQ
								Case Area_de_EQU.AreaSM
									i += Desc.OffsetAreaSM
								Case Area_de_EQU.AreaTP
									i += Desc.OffsetAreaTP
								Case Area_de_EQU.AreaCT
									i += Desc.OffsetAreaCT
								Case Area_de_EQU.AreaFT
									'' nothing
							End Select
							Localization.Interrupción.VarDir(ni) = i
						End If
					End If
					' VectStdInstAnal records the mnemonic of each accepted line in source order.
					VectStdInstAnal.Add(dato(1).ToUpper)
				End If
			Else
				hay_instruccion = True
				lnr = 0
				VectStdInstAnal.Add(dato(0).ToUpper)
			End If
			Dim r As S_InstByArg
			If hay_instruccion Then
				r = InstByArg(dato, Instruc, lnr + 1)
			Else
				' This branch leaves r.Rto at its default, so the failure is reported below as an
				' error rather than skipped.
				r.SI = Nothing
				r.Msg = String.Format(Language.GetString("vb_invalidInstruccion"), dato(0))
			End If
			' A Nothing sub-instruction with r.Rto = True means InstByArg accepted the line but
			' nothing is to be emitted, so it is skipped without an error.
			If IsNothing(r.SI) Then
				UltimoError.IsWarning = False
				If r.Rto Then
					Continue For
				End If
				mere_Msg = "Err: " & r.Msg
				With r
					If Localization.Fuente(JumpCount).nBlk > -1 Then
						.Msg = "Row_" & Localization.Fuente(JumpCount).X & "_" & Localization.Fuente(JumpCount).Y & "_" & Localization.Fuente(JumpCount).nBlk & "_" & Localization.Fuente(JumpCount).nTab & ": "
					Else
						.Msg = "Lin_" & Localization.Fuente(JumpCount).Y + 1 & "_" & Localization.Fuente(JumpCount).nTab & ": "
					End If
					.Msg &= mere_Msg
					RaiseEvent MsgCmpl(.Msg)
					RetFile = Localization.Fuente(JumpCount).X.ToString & "_" & Localization.Fuente(JumpCount).Y.ToString & "_" & Localization.Fuente(JumpCount).nBlk.ToString & "_" & Localization.Fuente(JumpCount).nTab.ToString
					DbgFile(DbgStrm, ptr, 0, Localization.Fuente(JumpCount), False, Nothing, RetFile, .Msg)
					.Msg = ""
				End With
				Errores += 1
				Continue For
			End If
			' A non-empty message from a successful InstByArg is shown as a note. A marker chosen
			' by MsgTyp is placed in front of the location, e.g. "/!\Lin_10_0: ..." for a warning.
			If r.Msg <> "" Then
				UltimoError.Msg = r.Msg
				UltimoError.MsgTyp = r.MsgTyp
				UltimoError.IsWarning = True
			End If
			If UltimoError.IsWarning Then
				With UltimoError
					.IsWarning = False
					Select Case .MsgTyp
						Case e_IBA_Type.Is_Error
							RetFile = "/E\"
						Case e_IBA_Type.Is_Info
							RetFile = "(i)"
						Case e_IBA_Type.Is_Note
							RetFile = "(n)"
						Case e_IBA_Type.Is_Observ
							RetFile = "(e)"
						Case e_IBA_Type.Is_OK
							RetFile = "/d\"
						Case e_IBA_Type.Is_Warning
							RetFile = "/!\"
					End Select
					If Localization.Fuente(JumpCount).nBlk > -1 Then
						.Msg = RetFile & "Row_" & Localization.Fuente(JumpCount).X & "_" & Localization.Fuente(JumpCount).Y & "_" & Localization.Fuente(JumpCount).nBlk & "_" & Localization.Fuente(JumpCount).nTab & ": " & .Msg
					Else
						.Msg = RetFile & "Lin_" & Localization.Fuente(JumpCount).Y + 1 & "_" & Localization.Fuente(JumpCount).nTab & ": " & .Msg
					End If
					RaiseEvent MsgCmpl(UltimoError.Msg)
					RetFile = Localization.Fuente(JumpCount).X.ToString & "_" & Localization.Fuente(JumpCount).Y.ToString & "_" & Localization.Fuente(JumpCount).nBlk.ToString & "_" & Localization.Fuente(JumpCount).nTab.ToString
					.Msg = ""
				End With
			End If

			' Once ptr passes MaxBytecompilado − 2, no more code is emitted. The overflow is
			' reported and counted once, because ExcedeMsg is set on the first hit. Later lines
			' are still parsed so their own errors appear. With a maximum of 1000, a line reached
			' at ptr = 999 is dropped.
			If ptr > Desc.ParaCmpl.MaxBytecompilado - 2 Then
				If ExcedeMsg.Length = 0 Then
					ExcedeMsg = String.Format(Language.GetString("vb_programaExcede"), Localization.CompiladoLineas.ToString)
					With UltimoError
						If Localization.Fuente(JumpCount).nBlk > -1 Then
							.Msg = "Row_" & Localization.Fuente(JumpCount).X & "_" & Localization.Fuente(JumpCount).Y & "_" & Localization.Fuente(JumpCount).nBlk & "_" & Localization.Fuente(JumpCount).nTab & ": "
						Else
							.Msg = "Lin_" & Localization.Fuente(JumpCount).Y + 1 & "_" & Localization.Fuente(JumpCount).nTab & ": "
						End If
						.Msg &= ExcedeMsg
						RaiseEvent MsgCmpl(UltimoError.Msg)
						RetFile = Localization.Fuente(JumpCount).X.ToString & "_" & Localization.Fuente(JumpCount).Y.ToString & "_" & Localization.Fuente(JumpCount).nBlk.ToString & "_" & Localization.Fuente(JumpCount).nTab.ToString
						DbgFile(DbgStrm, ptr, 0, Localization.Fuente(JumpCount), False, "", RetFile, .Msg)
						.Msg = ""
					End With
					Errores += 1
				End If
				Continue For
			Else
				' The opcode is written as the first two bytes of its BitConverter form, low byte
				' first on a little-endian machine. ptr then points at the first argument byte.
				bytout = BitConverter.GetBytes(r.SI.OpC)
				Localization.CompiladoCode.Add(bytout(0))
				Localization.CompiladoCode.Add(bytout(1))
				DirInst = ptr
				ptr += 2
				Localization.CompiladoLineas += 1
			End If

			'' estoy analizando saltos
			If (r.SI.Flags And ClassSubInstruccion.E_FLAGS.Is_Call) <> 0 Then
				' Flag bits map to jump kinds: Is_Call to C, Is_Ret to R, Is_Jump to J, Is_End to
				' E. One instruction can add several entries, in that order, all at the
				' address just after its opcode.
				Dim z As New Modelo_Acumulacion_Saltos
				z.Tipo = Tipo_de_Salto.C
				z.Direcc = ptr
				Acc_Saltos.Add(z)
			End If
			If (r.SI.Flags And ClassSubInstruccion.E_FLAGS.Is_Ret) <> 0 Then
				Dim z As New Modelo_Acumulacion_Saltos
				z.Tipo = Tipo_de_Salto.R
				z.Direcc = ptr
				Acc_Saltos.Add(z)
			End If
			If (r.SI.Flags And ClassSubInstruccion.E_FLAGS.Is_Jump) <> 0 Then
				Dim z As New Modelo_Acumulacion_Saltos
				z.Tipo = Tipo_de_Salto.J
				z.Direcc = ptr
				Acc_Saltos.Add(z)
			End If
			If (r.SI.Flags And ClassSubInstruccion.E_FLAGS.Is_End) <> 0 Then
				Dim z As New Modelo_Acumulacion_Saltos
				z.Tipo = Tipo_de_Salto.E
				z.Direcc = ptr
				Acc_Saltos.Add(z)
			End If
			' Instructions without arguments take exactly the 2 opcode bytes, hence the fixed size
			' 2 in the debug line.
			If r.SI.Argumentos.Count = 0 Then
				RetFile = Localization.Fuente(JumpCount).X.ToString & "_" & Localization.Fuente(JumpCount).Y.ToString & "_" & Localization.Fuente(JumpCount).nBlk.ToString & "_" & Localization.Fuente(JumpCount).nTab.ToString
				DbgFile(DbgStrm, DirInst, 2, Localization.Fuente(JumpCount), lnr <> 0, r.SI.Nombre, RetFile, "")
			Else
				' CHKMAX checks the parsed arguments and returns an updated result. On failure, no
				' argument bytes are written after the opcode already added. The error count then
				' makes the method return False before any binary is produced.
				r = CHKMAX(r)
				If Not r.Rto Then
					With UltimoError
						If Localization.Fuente(JumpCount).nBlk > -1 Then
							.Msg = "Row_" & Localization.Fuente(JumpCount).X & "_" & Localization.Fuente(JumpCount).Y & "_" & Localization.Fuente(JumpCount).nBlk & "_" & Localization.Fuente(JumpCount).nTab & ": "
						Else
							.Msg = "Lin_" & Localization.Fuente(JumpCount).Y + 1 & "_" & Localization.Fuente(JumpCount).nTab & ": "
						End If
						.Msg &= "Err: " & r.Msg
						RaiseEvent MsgCmpl(UltimoError.Msg)
						RetFile = Localization.Fuente(JumpCount).X.ToString & "_" & Localization.Fuente(JumpCount).Y.ToString & "_" & Localization.Fuente(JumpCount).nBlk.ToString & "_" & Localization.Fuente(JumpCount).nTab.ToString
						DbgFile(DbgStrm, DirInst, 2, Localization.Fuente(JumpCount), False, "", RetFile, UltimoError.Msg)
						Errores += 1
						.Msg = ""
					End With
				Else
					If r.SI.NombreRaiz = "TACCU" Then
						' Each TACCU instruction takes one slot in the accumulator table. With
						' TACCU_cnt = 8, the ninth TACCU is an error.
						If Localization.TACCU_Index >= Desc.ParaCmpl.TACCU_cnt Then
							With UltimoError
								If Localization.Fuente(JumpCount).nBlk > -1 Then
									.Msg = "Row_" & Localization.Fuente(JumpCount).X & "_" & Localization.Fuente(JumpCount).Y & "_" & Localization.Fuente(JumpCount).nBlk & "_" & Localization.Fuente(JumpCount).nTab & ": "
								Else
									.Msg = "Lin_" & Localization.Fuente(JumpCount).Y + 1 & "_" & Localization.Fuente(JumpCount).nTab & ": "
								End If
								.Msg &= "Err: " & Language.GetString("vb_TACCU_Over")
								RaiseEvent MsgCmpl(UltimoError.Msg)
								RetFile = Localization.Fuente(JumpCount).X.ToString & "_" & Localization.Fuente(JumpCount).Y.ToString & "_" & Localization.Fuente(JumpCount).nBlk.ToString & "_" & Localization.Fuente(JumpCount).nTab.ToString
								DbgFile(DbgStrm, DirInst, 2, Localization.Fuente(JumpCount), False, "", RetFile, UltimoError.Msg)
								Errores += 1
								.Msg = ""
							End With
							Continue For
						Else
							' Only an argument in the Null or M area is accepted. Its value,
							' limited to the low 20 bits, is stored as a 4-byte table entry.
							Select Case r.EQs(1).Area
								Case Area_de_EQU.Null, Area_de_EQU.AreaM
									Localization.TACCU_Table.Add(CInt(CLng(r.EQs(1).Valor) And &HFFFFF))
									AccumulatorSize += 4
								Case Else
									With UltimoError
										If Localization.Fuente(JumpCount).nBlk > -1 Then
											.Msg = "Row_" & Localization.Fuente(JumpCount).X & "_" & Localization.Fuente(JumpCount).Y & "_" & Localization.Fuente(JumpCount).nBlk & "_" & Localization.Fuente(JumpCount).nTab & ": "
										Else
											.Msg = "Lin_" & Localization.Fuente(JumpCount).Y + 1 & "_" & Localization.Fuente(JumpCount).nTab & ": "
										End If
										.Msg &= "Err: " & Language.GetString("vb_TACCU_Off_area")
										RaiseEvent MsgCmpl(UltimoError.Msg)
										RetFile = Localization.Fuente(JumpCount).X.ToString & "_" & Localization.Fuente(JumpCount).Y.ToString & "_" & Localization.Fuente(JumpCount).nBlk.ToString & "_" & Localization.Fuente(JumpCount).nTab.ToString
										DbgFile(DbgStrm, DirInst, 2, Localization.Fuente(JumpCount), False, "", RetFile, UltimoError.Msg)
										Errores += 1
										.Msg = ""
									End With
									Continue For
							End Select
							' The argument is then replaced by a 2-byte integer constant holding
							' the table index. For example, the third TACCU in the source emits
							' index 2 instead of the variable's address.
							Dim k As Modelo_EQU = r.EQs(1)
							With k
								.IsCte = True
								.Area = Area_de_EQU.Indefinido
								.IsLbl = False
								.Talla = E_Talla.Entero
								.Valor = Localization.TACCU_Index
								.NumBytes = 2
							End With
							r.EQs(1) = k
							Localization.TACCU_Index += 1
						End If
					End If
					' nb counts this instruction's total bytes for the debug line, starting with
					' the 2 opcode bytes.
					nb = 2
					Dim Lab As Modelo_Jumps
					For i = 0 To r.EQs.Count - 1
						' Label arguments are recorded as jump references with the offset where
						' their bytes are about to be written, along with their source position
						' for error messages.
						If r.EQs(i).IsLbl Then
							Lab.Nombre = r.EQs(i).Nombre
							Lab.Nombre = Lab.Nombre.ToUpper
							Lab.NumLinea = Localization.Fuente(JumpCount).Y
							Lab.NumTab = Localization.Fuente(JumpCount).nTab
							Lab.nBlk = Localization.Fuente(JumpCount).nBlk
							Lab.X = Localization.Fuente(JumpCount).X
							Lab.Y = Localization.Fuente(JumpCount).Y
							Lab.Address = ptr
							Lab.LinFuente = JumpCount
							Localization.Lbl.Jumps.Add(Lab)
						End If
						' Each argument value is staged in the overlay and then emitted as its
						' first NumBytes bytes, Byte0 first. Single constants use the Single view;
						' string constants use their ASCII bytes; everything else goes through the
						' 32-bit integer view.
						Dim xy As Union.Overlay64
						If r.EQs(i).IsCte And r.EQs(i).Talla = E_Talla.sng Then
							If r.EQs(i).Talla = E_Talla.sng Then
								xy.Sng0 = CType(r.EQs(i).Valor, Single)
							Else
								xy.Word0 = CInt(r.EQs(i).Valor)
							End If
						ElseIf r.EQs(i).IsCte And r.EQs(i).Talla = E_Talla.cad Then
							' A string constant's bytes come from IEC_Name. Only sizes 2, 4, 6 and
							' 8 copy bytes, and the name must have at least NumBytes characters.
							bytout = Encoding.ASCII.GetBytes(r.EQs(i).IEC_Name)
							Select Case r.EQs(i).NumBytes
								Case 2
									xy.Byte0 = bytout(0)
									xy.Byte1 = bytout(1)
								Case 4
									xy.Byte0 = bytout(0)
									xy.Byte1 = bytout(1)
									xy.Byte2 = bytout(2)
									xy.Byte3 = bytout(3)
								Case 6
									xy.Byte0 = bytout(0)
									xy.Byte1 = bytout(1)
									xy.Byte2 = bytout(2)
									xy.Byte3 = bytout(3)
									xy.Byte4 = bytout(4)
									xy.Byte5 = bytout(5)
								Case 8
									xy.Byte0 = bytout(0)
									xy.Byte1 = bytout(1)
									xy.Byte2 = bytout(2)
									xy.Byte3 = bytout(3)
									xy.Byte4 = bytout(4)
									xy.Byte5 = bytout(5)
									xy.Byte6 = bytout(6)
									xy.Byte7 = bytout(7)
							End Select
						Else
							xy.Word0 = CType(r.EQs(i).Valor, Int32)
						End If
						' The byte counter and ptr advance by the argument's declared size, e.g.
						' an opcode with one 2-byte and one 4-byte argument gives nb = 8.
						nb += r.EQs(i).NumBytes
						Select Case r.EQs(i).NumBytes
							Case 1
								Localization.CompiladoCode.Add(xy.Byte0)
								ptr += 1
							Case 2
								Localization.CompiladoCode.Add(xy.Byte0)
								Localization.CompiladoCode.Add(xy.Byte1)
								ptr += 2
							Case 4
								Localization.CompiladoCode.Add(xy.Byte0)
								Localization.CompiladoCode.Add(xy.Byte1)
								Localization.CompiladoCode.Add(xy.Byte2)
								Localization.CompiladoCode.Add(xy.Byte3)
								ptr += 4
							Case 6
								Localization.CompiladoCode.Add(xy.Byte0)
								Localization.CompiladoCode.Add(xy.Byte1)
								Localization.CompiladoCode.Add(xy.Byte2)
								Localization.CompiladoCode.Add(xy.Byte3)
								Localization.CompiladoCode.Add(xy.Byte4)
								Localization.CompiladoCode.Add(xy.Byte5)
								ptr += 6
							Case 8
								Localization.CompiladoCode.Add(xy.Byte0)
								Localization.CompiladoCode.Add(xy.Byte1)
								Localization.CompiladoCode.Add(xy.Byte2)
								Localization.CompiladoCode.Add(xy.Byte3)
								Localization.CompiladoCode.Add(xy.Byte4)
								Localization.CompiladoCode.Add(xy.Byte5)
								Localization.CompiladoCode.Add(xy.Byte6)
								Localization.CompiladoCode.Add(xy.Byte7)
								ptr += 8
						End Select
					Next
					RetFile = Localization.Fuente(JumpCount).X.ToString & "_" & Localization.Fuente(JumpCount).Y.ToString & "_" & Localization.Fuente(JumpCount).nBlk.ToString & "_" & Localization.Fuente(JumpCount).nTab.ToString
					DbgFile(DbgStrm, DirInst, nb, Localization.Fuente(JumpCount), lnr <> 0, r.SI.Nombre, RetFile, "")
				End If
			End If
		Next
		' After the first pass, ptr equals the total code length in bytes and becomes both
		' CompiladoBytes and szCode.
		Localization.CompiladoBytes = ptr
		szCode = ptr
		DbgStrm.WriteLine("--------------------------------------------------------------------------------------------------------------------------------------------")
		' Any first-pass error ends compilation here, before labels and jumps are checked, after
		' the error total is written to both the messages and the debug file.
		If Errores > 0 Then
			RaiseEvent MsgCmpl(Language.GetString("vb_totalErrores") & Errores.ToString)
			DbgStrm.WriteLine(Language.GetString("vb_totalErrores") & Errores.ToString)
			DbgStrm.Close()
			Return False
		End If
		RaiseEvent MsgCmpl(Language.GetString("vb_procesandoSaltos"))
		RaiseEvent MsgCmpl(" " & Localization.Lbl.TotJumps.ToString & Language.GetString("vb_saltosLlamadas"))
		RaiseEvent MsgCmpl(" " & Localization.Lbl.TotLabel.ToString & Language.GetString("vb_etiquetas"))

		'' busco etiquetas repetidas (en gral no hace falta un pasaje previos ya que los saltos no tienen @)
		For i = 0 To Localization.Lbl.TotLabel - 2
			For JumpCount = i + 1 To Localization.Lbl.TotLabel - 1
				If Localization.Lbl.Labels(i).Nombre = Localization.Lbl.Labels(JumpCount).Nombre Then
					If Localization.Lbl.Labels(JumpCount).Nombre <> "" Then
						UltimoError.Msg = "(X)Lin_" & Localization.Lbl.Labels(JumpCount).NumLinea + 1 & "_" & Localization.Lbl.Labels(JumpCount).NumTab & "_" & Localization.Lbl.Labels(JumpCount).nBlk & "_" & Localization.Lbl.Labels(JumpCount).NumTab & ": Etiqueta repetida '" & Localization.Lbl.Labels(JumpCount).Nombre & "'"
						UltimoError.NumLinea = Localization.Lbl.Labels(JumpCount).NumLinea
						RaiseEvent MsgCmpl(UltimoError.Msg)
						Errores += 1
						DbgStrm.WriteLine(UltimoError.Msg)
					End If
				End If
			Next
		Next

		'' valido si los saltos estan bien 
		Dim t As Boolean
		' For each jump reference, a name without "@" is compared with the part after "@" of each
		' label, and a name with "@" is compared with the full qualified name. The first match is
		' passed to JumpList.
		For i = 0 To Localization.Lbl.TotJumps - 1   '' para cada salto
			t = False
			Dim elnom As String
			Dim pos As Int32
			For JumpCount = 0 To Localization.Lbl.TotLabel - 1   '' busco en todas las etiquetas
				If Localization.Lbl.Jumps(i).Nombre.IndexOf("@") < 0 Then
					pos = Localization.Lbl.Labels(JumpCount).Nombre.IndexOf("@")
					If pos >= 0 Then
						elnom = Localization.Lbl.Labels(JumpCount).Nombre.Substring(pos + 1)
					End If
				Else
					elnom = Localization.Lbl.Labels(JumpCount).Nombre
				End If
				If Localization.Lbl.Jumps(i).Nombre = elnom Then
					JumpList(t, DbgStrm, i, JumpCount)
					t = True
					Exit For
				End If
			Next
			If Not t Then    '' no hallado
				'' busco con tab implicito
				elnom = Localization.Lbl.Jumps(i).Nombre & "@"
				For JumpCount = 0 To Localization.Lbl.Labels.Count - 1
					If Localization.Lbl.Labels(JumpCount).Nombre.StartsWith(elnom) Then
						t = True
						elnom = Localization.Lbl.Labels(JumpCount).Nombre
						Exit For
					End If
				Next
				If t Then
					JumpList(t, DbgStrm, i, JumpCount)
				Else
					' The first jump that cannot be resolved stops compilation immediately, so any
					' later unresolved jumps are not reported.
					Dim z As Modelo_Jumps
					z = Localization.Lbl.Jumps(i)
					If z.nBlk > -1 Then
						elnom = "Row_" & z.X & "_" & z.Y & "_" & z.nBlk & "_" & z.NumTab & ": (" & z.Nombre & ") " & Language.GetString("vb_saltoNoHallado")
					Else
						elnom = "Lin_" & z.NumLinea + 1 & "_" & z.NumTab & ": (" & z.Nombre & ") " & Language.GetString("vb_saltoNoHallado")
					End If
					z = Nothing
					UltimoError.NumLinea = Localization.Lbl.Jumps(i).NumLinea + 1
					UltimoError.Msg = Language.GetString("vb_noHallado2") & Localization.Lbl.Jumps(i).Nombre
					RaiseEvent MsgCmpl(elnom)
					Errores += 1
					DbgStrm.WriteLine(UltimoError.Msg)
					DbgStrm.Close()
					Return False
				End If
			Else
				t = False
			End If
		Next

		' The debug listing is complete at this point; later stages only report through MsgCmpl.
		DbgStrm.Close()

		Dim Accu_1 As New Modelo_Acumulacion_Saltos
		Dim retorno As Int32
		' Walks the recorded jump kinds. After each call entry (C), it looks forward for an end
		' entry (E), which resets the nesting count to zero. If none is found, the count stays
		' positive and an extra-call message is stored in UltimoError.Msg. Entries from index 0 to
		' Count − 3 are examined as Accu_1.
		For i = 1 To Acc_Saltos.Count - 2
			Accu_1 = Acc_Saltos(i - 1)		'' saco el 1er elemento
			Select Case Accu_1.Tipo
				Case Tipo_de_Salto.E  '' es un retorno
					retorno = 0
				Case Tipo_de_Salto.R  '' cola de retorno
				Case Tipo_de_Salto.J  '' salto
				Case Tipo_de_Salto.C			'' busco si hubo algun return posterior a la llamada
					retorno += 1
					For JumpCount = i To Acc_Saltos.Count - 1
						Select Case Acc_Saltos(JumpCount).Tipo
							Case Tipo_de_Salto.C		'' llamada, puede estar anidada
							Case Tipo_de_Salto.E		'' hay un retorno interno, tenemos que salir
								retorno = 0
								Exit For
							Case Tipo_de_Salto.J		'' salto
							Case Tipo_de_Salto.R		'' cola de retorno
						End Select
					Next
					If retorno < 0 Then
						UltimoError.Msg = String.Format(Language.GetString("vb_retornoExtra"), i.ToString)
						UltimoError.NumLinea = i
					ElseIf retorno > 0 Then
						UltimoError.Msg = String.Format(Language.GetString("vb_llamadaExtra"), i.ToString)
					End If
			End Select
		Next

		MenuSize = 0
		If Not NoMenu Then
			RaiseEvent MsgCmpl(Language.GetString("vb_menu"))
			' The menu compiler gets the area sizes, menu flags and EQU table. If it fails, the
			' error is only reported and compilation continues with MenuSize = 0.
			With ClsMenu
				.LargoAI = Desc.ParaCmpl.AreaAI
				.LargoAQ = Desc.ParaCmpl.AreaAQ
				.LargoCT = Desc.ParaCmpl.AreaCT
				.LargoI = Desc.ParaCmpl.AreaI
				.LargoM = Desc.ParaCmpl.AreaM
				.LargoQ = Desc.ParaCmpl.AreaQ
				.LargoSM = Desc.ParaCmpl.AreaSM
				.LargoTP = Desc.ParaCmpl.AreaTP
				.LargoV = Desc.ParaCmpl.AreaV
				.FlagsMenu = Desc.ParaCmpl.MenuFlags
				.EQUs = EquTable
				If .Compila Then
					Localization.CompiladoMenu.AddRange(.CompiledMenuBytes)
					MenuSize = Localization.CompiladoMenu.Count
					' The menu block is padded to an even length with 0xFF, e.g. 37 bytes become
					' 38.
					If (MenuSize And 1) = 1 Then
						MenuSize += 1
						Localization.CompiladoMenu.Add(&HFF)
					End If
					RaiseEvent MsgCmpl(Language.GetString("vb_menuDots") & MenuSize.ToString & " bytes")
				Else
					RaiseEvent MsgCmpl(String.Format(Language.GetString("vb_sinMenuError"), .UltimoError))
				End If
			End With
		End If
		szExpMB = 0
		' The Modbus expansion block is kept only when the descriptor enables it; otherwise it is
		' emptied so its size is zero.
		If Desc.ParaCmpl.UseModbusExp Then
			szExpMB = Localization.CompiladoExpMB.Count
		Else
			Localization.CompiladoExpMB.Clear()
		End If

		' Each accumulator table entry is written as 4 bytes from BitConverter.
		For i = 0 To Localization.TACCU_Table.Count - 1
			bytout = BitConverter.GetBytes(Localization.TACCU_Table(i))
			Localization.CompiladoTACCU.Add(bytout(0))
			Localization.CompiladoTACCU.Add(bytout(1))
			Localization.CompiladoTACCU.Add(bytout(2))
			Localization.CompiladoTACCU.Add(bytout(3))
		Next

		' Ports from COM2 upward are written only when the device has them, 6 bytes each: three
		' baud-rate bytes, a zero byte, the port's response delay, and a parity/stop byte. With
		' CantCOM = 3 the block is 12 bytes.
		If Desc.CantCOM > 1 Then
			bytout = BitConverter.GetBytes(BuadiosCOM2)
			Localization.CompiladoCOMs.Add(bytout(0))
			Localization.CompiladoCOMs.Add(bytout(1))
			Localization.CompiladoCOMs.Add(bytout(2))
			Localization.CompiladoCOMs.Add(0)
			Localization.CompiladoCOMs.Add(Localization.DemCom(1))
			bytout(0) = 0
			' Parity goes in the low two bits ("n" = 0, "o" = 1, "e" = 2, "m" = 3) and two stop
			' bits set 0x04. For example, "e" with "2" gives 0x06. Unrecognised strings leave
			' those bits at 0.
			Select Case Localization.ParCOM2
				Case "n"
					'' nada
				Case "o"
					bytout(0) = bytout(0) Or &H1
				Case "e"
					bytout(0) = bytout(0) Or &H2
				Case "m"
					bytout(0) = bytout(0) Or &H3
			End Select
			Select Case Localization.StpCOM2
				Case "1"
					bytout(0) = bytout(0) And &HFB
				Case "2"
					bytout(0) = bytout(0) Or &H4
			End Select
			Localization.CompiladoCOMs.Add(bytout(0))  'paridad y stop 
		End If

		If Desc.CantCOM > 2 Then
			bytout = BitConverter.GetBytes(BuadiosCOM3)
			Localization.CompiladoCOMs.Add(bytout(0))
			Localization.CompiladoCOMs.Add(bytout(1))
			Localization.CompiladoCOMs.Add(bytout(2))
			Localization.CompiladoCOMs.Add(0)
			Localization.CompiladoCOMs.Add(Localization.DemCom(2))
			bytout(0) = 0
			Select Case Localization.ParCOM3
				Case "n"
					'' nada
				Case "o"
					bytout(0) = bytout(0) Or &H1
				Case "e"
					bytout(0) = bytout(0) Or &H2
				Case "m"
					bytout(0) = bytout(0) Or &H3
			End Select
			Select Case Localization.StpCOM3
				Case "1"
					bytout(0) = bytout(0) And &HFB
				Case "2"
					bytout(0) = bytout(0) Or &H4
			End Select
			Localization.CompiladoCOMs.Add(bytout(0))  'paridad y stop 
		End If
		If Desc.CantCOM > 3 Then
			bytout = BitConverter.GetBytes(BuadiosCOM4)
			Localization.CompiladoCOMs.Add(bytout(0))
			Localization.CompiladoCOMs.Add(bytout(1))
			Localization.CompiladoCOMs.Add(bytout(2))
			Localization.CompiladoCOMs.Add(0)
			Localization.CompiladoCOMs.Add(Localization.DemCom(3))
			bytout(0) = 0
			Select Case Localization.ParCOM4
				Case "n"
					'' nada
				Case "o"
					bytout(0) = bytout(0) Or &H1
				Case "e"
					bytout(0) = bytout(0) Or &H2
				Case "m"
					bytout(0) = bytout(0) Or &H3
			End Select
			Select Case Localization.StpCOM4
				Case "1"
					bytout(0) = bytout(0) And &HFB
				Case "2"
					bytout(0) = bytout(0) Or &H4
			End Select
			Localization.CompiladoCOMs.Add(bytout(0))  'paridad y stop 
		End If
		ComPortsSize = Localization.CompiladoCOMs.Count

		' The interrupt block is 4 flag bytes followed by 32 four-byte vectors. Vectors past the
		' end of the Dirección array are written as −1.
		bytout = BitConverter.GetBytes(Localization.IntFlags)
		Localization.CompiladoInts.Add(bytout(0))
		Localization.CompiladoInts.Add(bytout(1))
		Localization.CompiladoInts.Add(bytout(2))
		Localization.CompiladoInts.Add(bytout(3))
		For JumpCount = 0 To 31
			If JumpCount >= Localization.Interrupción.Dirección.Length Then
				bytout = BitConverter.GetBytes(-1)
			Else
				bytout = BitConverter.GetBytes(Localization.Interrupción.Dirección(JumpCount))
				If Localization.Interrupción.Dirección(JumpCount) > 0 Then
					' szInts covers the flags and the vectors up to the highest one above zero.
					' For example, if vector 2 is the last non-zero one, szInts = (2 + 1) × 4 + 4
					' = 16.
					szInts = (JumpCount + 1) * 4 + 4
				End If
			End If
			Localization.CompiladoInts.Add(bytout(0))
			Localization.CompiladoInts.Add(bytout(1))
			Localization.CompiladoInts.Add(bytout(2))
			Localization.CompiladoInts.Add(bytout(3))
		Next
		' Without any interrupt or encoder interrupt, the whole block is dropped and its size is
		' 0.
		If Not (Localization.Interrupción.HayInterrupc Or Localization.Interrupción.HayIntEncoder) Then
			szInts = 0
			Localization.CompiladoInts.Clear()
		End If
		' The four encoder variable addresses are written as 4 bytes each. An address is negated
		' when its EncCmp flag is set.
		For JumpCount = 0 To 3
			i = Localization.Interrupción.VarDir(JumpCount)
			If Localization.Interrupción.EncCmp(JumpCount) Then i = -1 * i   'limit switch
			bytout = BitConverter.GetBytes(i)
			Localization.CompiladoQEI.Add(bytout(0))
			Localization.CompiladoQEI.Add(bytout(1))
			Localization.CompiladoQEI.Add(bytout(2))
			Localization.CompiladoQEI.Add(bytout(3))
		Next
		' After the loop JumpCount is 4, so this writes VarDir(4). Twenty 0xFF bytes follow,
		' giving 16 + 4 + 20 = 40 bytes, which matches QeiSize.
		bytout = BitConverter.GetBytes(Localization.Interrupción.VarDir(JumpCount))
		Localization.CompiladoQEI.Add(bytout(0))
		Localization.CompiladoQEI.Add(bytout(1))
		Localization.CompiladoQEI.Add(bytout(2))
		Localization.CompiladoQEI.Add(bytout(3))
		For JumpCount = 0 To 19
			Localization.CompiladoQEI.Add(&HFF)
		Next
		QeiSize = 40
		If Not Localization.Interrupción.HayIntEncoder Then
			QeiSize = 0
			Localization.CompiladoQEI.Clear()
		End If

		Localization.FlagsCP = 0
		' FlagsCP bit 0 (value 1) marks a non-empty Modbus expansion block.
		If szExpMB > 0 Then
			JumpCount = 1
		Else
			JumpCount = 0
		End If
		Localization.FlagsCP = Localization.FlagsCP Or JumpCount

		JumpCount = 0
		Localization.FlagsCP = Localization.FlagsCP Or JumpCount

		If Desc.ParaCmpl.Usa_GSM2 Then
			' A GSM block of 1 byte or less counts as absent: its size is set to 0 and HasGSM is
			' cleared. Otherwise value 4 is set in FlagsCP.
			If GsmSize <= 1 Then
				JumpCount = 0
				GsmSize = 0
				_gsmBinary.HasGSM = False
			Else
				JumpCount = 4
			End If
		Else
			JumpCount = 0
		End If
		Localization.FlagsCP = Localization.FlagsCP Or JumpCount

		JumpCount = 0
		Localization.FlagsCP = Localization.FlagsCP Or JumpCount
		' Value 16 is set in FlagsCP when GSM is enabled and the GSM binary is longer than 1 byte.
		If Desc.ParaCmpl.Usa_GSM2 And _gsmBinary.B.Length > 1 Then
			JumpCount = 16
		Else
			JumpCount = 0
		End If
		Localization.FlagsCP = Localization.FlagsCP Or JumpCount
		Dim ov As Byte = 0
		' The alternate-function block is kept only if at least one of its bytes is non-zero. An
		' all-zero or empty block is cleared and its size set to 0.
		For JumpCount = 0 To Localization.CompiladoAltr.Count - 1
			ov = ov Or Localization.CompiladoAltr(JumpCount)
		Next
		If ov = 0 Then
			AltFunctionSize = 0
			Localization.CompiladoAltr.Clear()
		Else
			AltFunctionSize = Localization.CompiladoAltr.Count
		End If

		' The analog configuration bytes are built as 16-bit integers for AI12 and GSM1 and as
		' floats for AI22, then appended to CompiladoAnalConf.
		CmplAnal = New CompilaAnal
		With CmplAnal
			.FiltNum = 0
			.Variables = EquTable
			Select Case Desc.ParaCmpl.Compilacion
				Case Descriptor.e_compilacion.AI12
					.Complia(CompilaAnal.e_CmpMet.As_Int16)
				Case Descriptor.e_compilacion.GSM1
					.Complia(CompilaAnal.e_CmpMet.As_Int16)
				Case Descriptor.e_compilacion.AI22
					.Complia(CompilaAnal.e_CmpMet.As_float)
			End Select
			Localization.CompiladoAnalConf.AddRange(.AnalBytes)
			.Dispose()
		End With

		'' guardo el bin!
		Localization.Esta_Compilado = True
		' The binary goes next to the source, with the same base name and a .bin extension.
		Localization.ArchivoCompilado = Path.GetDirectoryName(Localization.ArchivoFuente) & "\" & Path.GetFileNameWithoutExtension(Localization.ArchivoFuente) & ".bin"
		Select Case Desc.ParaCmpl.Compilacion
			Case Descriptor.e_compilacion.AI12
				'' genero el binario!
				CpuModule = New ClassPLC.CpuModule
				CpuModule.ModPLC = Desc.ModeloPLC_Cargado
				CpuModule.RomReq = Desc.ParaCmpl.BIOS
				CpuModule.BuadiosCOM2 = BuadiosCOM2
				CpuModule.DemoraRtaCom(0) = Localization.DemCom(0)
				CpuModule.DemoraRtaCom(1) = Localization.DemCom(1)
				CpuModule.ParidadCOM2 = Localization.ParCOM2
				CpuModule.StopBitsCOM2 = Localization.StpCOM2
				CpuModule.OffsetJumps = Desc.ParaCmpl.OffsetJumps
				CpuModule.PassProg = Localization.PassProg
				CpuModule.TACCU_lst = Localization.TACCU_Table
				CpuModule.AddIntLst(Localization.Interrupción.Dirección, Localization.Interrupción.VarDir, Localization.Interrupción.EncCmp, Localization.IntFlags)
				CpuModule.CompiledMenu = Localization.CompiladoMenu
				Dim rep() As String = Split(Version_compilador, ".")
				' The compiler version "a.b.c" becomes a × 100 + b, e.g. "3.12.0" gives 312.
				CpuModule.VersionCompilador = CType(rep(0), Int32) * 100 + CType(rep(1), Int32)
				' Programming over Modbus is enabled when either of the two low bits of
				' ProtocoloProg is set.
				CpuModule.ProgViaModbus = (Desc.ParaCmpl.ProtocoloProg And 3) <> 0
				CpuModule.ExpModbus_bin = Localization.CompiladoExpMB.ToArray
				CpuModule.Block0 = Localization.CompiladoAnalConf.ToArray
				CpuModule.SaveAsBin121(Localization.CompiladoBytes, MenuSize, szExpMB, Desc.ParaCmpl.UseModbusExp And szExpMB > 0, Localization.CompiladoLineas, Localization.CompiladoCode.ToArray, Localization.IdPLC, Localization.ArchivoCompilado)
				_PrgTamFinal = CpuModule.PrgSize
			Case Descriptor.e_compilacion.GSM1
				GSM1 = New clsCPGSM
				GSM1.BuadiosCOM2 = 9600
				GSM1.DemoraRtaCom(0) = 10
				GSM1.DemoraRtaCom(1) = 10
				GSM1.ParidadCOM2 = "n"
				GSM1.StopBitsCOM2 = 1
				Dim rep() As String = Split(Version_compilador, ".")
				GSM1.SaveAsBin121(Localization.CompiladoBytes, Localization.CompiladoLineas, Localization.CompiladoCode.ToArray, Localization.IdPLC, Localization.ArchivoCompilado, 0)
				' For GSM1, the final size is taken as the code size plus 16 bytes.
				_PrgTamFinal = Localization.CompiladoBytes + 16
			Case Descriptor.e_compilacion.AI22
				'' genero el binario 2!
				CP22x = New clsCP22x
				CP22x.ModPLC = Desc.ModeloPLC_Cargado
				CP22x.RomReq = Desc.ParaCmpl.BIOS
				CP22x.DemCOM1 = Localization.DemCom(0)
				CP22x.OffsetJumps = Desc.ParaCmpl.OffsetJumps
				' For AI22, every block size and block list is passed to the writer separately;
				' the reserved and extra-header blocks are sent empty with size 0.
				CP22x.SizeCode = szCode
				CP22x.SizeMenu = MenuSize
				CP22x.SizeTACCU = AccumulatorSize
				CP22x.SizeExpMB = szExpMB
				CP22x.SizeExpPA = szExpPA
				CP22x.SizeExpSE = szExpSE
				CP22x.SizeCOMs = ComPortsSize
				CP22x.SizeInts = szInts
				CP22x.SizeQEI = QeiSize
				CP22x.SizeGSM = GsmSize
				CP22x.SizeAltFnc = AltFunctionSize
				CP22x.SizeAnalConf = szAnalConf
				CP22x.SizeRes4 = 0
				CP22x.SizeRes5 = 0
				CP22x.SizeRes6 = 0
				CP22x.SizeRes7 = 0
				CP22x.SizeRes8 = 0
				CP22x.SizeRes9 = 0
				CP22x.SizeXHead = 0

				CP22x.CompiledCode = Localization.CompiladoCode
				CP22x.CompiledMenu = Localization.CompiladoMenu
				CP22x.CompiledTACCU = Localization.CompiladoTACCU
				CP22x.CompiledExpMB = Localization.CompiladoExpMB
				CP22x.CompiledExpPA = Localization.CompiladoExpPA
				CP22x.CompiledExpSE = Localization.CompiladoExpSE
				CP22x.CompiledCOMs = Localization.CompiladoCOMs
				CP22x.CompiledInts = Localization.CompiladoInts
				CP22x.CompiledQEI = Localization.CompiladoQEI
				CP22x.CompiledGSM = _gsmBinary.B.ToList
				CP22x.CompiledAltFnc = Localization.CompiladoAltr
				CP22x.CompiledAnalConf = Localization.CompiladoAnalConf
				CP22x.CompiledRes4 = Localization.CompiladoRes4
				CP22x.CompiledRes5 = Localization.CompiladoRes5
				CP22x.CompiledRes6 = Localization.CompiladoRes6
				CP22x.CompiledRes7 = Localization.CompiladoRes7
				CP22x.CompiledRes8 = Localization.CompiladoRes8
				CP22x.CompiledRes9 = Localization.CompiladoRes9
				CP22x.CompiledXHead = Localization.CompiladoXHead
				CP22x.Flags = Localization.FlagsCP
				CP22x.PassProg = Localization.PassProg
				' The version is packed as byte 0 = third part, byte 1 = second part, bytes 2–3 =
				' first part as a 16-bit value. For "2.5.7" the bytes are 7, 5, 2, 0, read on a
				' little-endian machine as 0x00020507 = 132359.
				Dim rep() As String = Split(Version_compilador, ".")
				Dim vs(3) As Byte
				vs(0) = CType(rep(2), Int32) And &HFF
				vs(1) = CType(rep(1), Int32) And &HFF
				Dim d As UInt16 = CType(rep(0), Int32) And &HFFFF
				Array.Copy(BitConverter.GetBytes(d), 0, vs, 2, 2)
				CP22x.VersionCompilador = BitConverter.ToInt32(vs, 0)

				rto = CP22x.SaveAsBin22x(Localization.ArchivoCompilado)
				_PrgTamFinal = CP22x.PRG_bin.Length
				' A write failure clears the compiled flag and returns the writer's LastErr as the
				' message.
				If Not rto Then
					Localization.Esta_Compilado = False
					UltimoError.Msg = CP22x.LastErr
					RaiseEvent MsgCmpl(CP22x.LastErr)
					Return False
				End If
		End Select
		' The writer objects are released before CalcOffsets runs.
		CpuModule = Nothing
		CP22x = Nothing
		GSM1 = Nothing
		CalcOffsets()

		If PatFile <> "" Then
			' A patch name without ":" is treated as relative to the source folder, e.g. "fix.pat"
			' becomes "<source folder>\fix.pat".
			If PatFile.IndexOf(":") < 0 Then
				PatFile = Path.GetDirectoryName(Localization.ArchivoFuente) & "\" & PatFile
			End If
			PatchWith(Localization.ArchivoCompilado, PatFile)
		End If

		UltimoError.Msg = String.Format(Language.GetString("vb_lineasCompiladas"), Localization.CompiladoLineas.ToString, Localization.CompiladoBytes.ToString)
		RaiseEvent MsgCmpl(" ")
		RaiseEvent MsgCmpl("Code: " & Localization.CompiladoBytes.ToString & " bytes")
		RaiseEvent MsgCmpl(Language.GetString("vb_totalCompilado") & _PrgTamFinal & " bytes")
		' The limit is checked against the final size reported for the chosen format, which
		' includes more than the code bytes counted in the first pass.
		If _PrgTamFinal > Desc.ParaCmpl.MaxBytecompilado Then
			RaiseEvent MsgCmpl(String.Format(Language.GetString("vb_excedeMaximo"), Desc.ParaCmpl.MaxBytecompilado))
			Localization.Esta_Compilado = False
			Return False
		End If
		Return True
		Finally
			DbgStrm.Close()
		End Try
	End Function
End Class
