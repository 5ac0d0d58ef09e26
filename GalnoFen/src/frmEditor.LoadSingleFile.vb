' Loads a single bracket-sectioned project file into the editor form. It reads the raw bytes,
' picks a text encoding from a byte-order mark or from the caller, and splits the text on '[' so
' that each piece starts with a section header such as PROYECTO], EQU] or SUBS]. A first pass
' records the piece index of each known header, and Integer.MaxValue marks a header that was not
' found. Project settings are reset to defaults and then overwritten from key=value lines; after
' that the EQU entries, menu, GSM2 text, main program tab, expansion data and one tab per
' subroutine are built in that order. Bookmarks are applied last because they address tabs by
' index.
Imports System.IO
Imports System.Text
Imports System.Drawing.Printing
Imports ICSharpCode.TextEditor
Imports ICSharpCode.TextEditor.Document

Partial Public Class frmEditor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns False only when the path does not exist; every other path through the method ends
    ''' with True after FinLoad. FileEncoding is optional: when it is Nothing, the encoding is
    ''' detected from a byte-order mark.
    ''' </summary>
    Public Function LoadSngFile(ByVal NM As String, Optional ByVal FileEncoding As Encoding = Nothing) As Boolean
        If Not File.Exists(NM) Then Return False
        ' Both flags are raised before any list or tab is touched and this method never lowers
        ' them itself; FinLoad is the last call before returning.
        LockRtf = True
        ' lstCmpl doubles as a load log: it is cleared, then receives the path, byte count,
        ' encoding, parsed CPU/BIOS/ID and a line for each missing section.
        lstCmpl.Items.Clear()
        _Cargando = True
        Me.Text = Path.GetFileName(NM)
        lstCmpl.Items.Add(NM)

        'Abrir archivo
        Dim TextData As String
        Dim NewLine() As String
        Dim ParLine() As String
        Dim i, k As Integer
        Dim Varname As String
        ' Set to True whenever the PROYECTO, EQU, MENU or Principal section is missing; at the end
        ' it decides whether the last tabVars page is selected.
        Dim EsInterfase As Boolean = False
        'Proyecto
        Dim PrgProject, PrgEQU, PrgMENU, PrgGSM2, PrgPRG, PrgEXP, PrgEXP_P, PrgEXP_S, PrgBmk, PrgSub As Integer

        Dim binarios As Byte()
        Dim objStreamReader As FileStream = New FileStream(NM, FileMode.Open, FileAccess.Read)
        ' ReDim takes the upper bound, so Length - 1 gives an array of exactly Length bytes; for a
        ' 0-byte file the bound is -1 and the array is empty.
        ReDim binarios(CInt(objStreamReader.Length - 1))
        objStreamReader.Read(binarios, 0, CInt(objStreamReader.Length))
        objStreamReader.Close()
        If IsNothing(FileEncoding) Then
            ' BOM checks run from most to least specific. Any byte-order mark that survives
            ' decoding lands in piece 0, before the first '[', so it cannot disturb header
            ' matching.
            If binarios.Length >= 3 AndAlso binarios(0) = &HEF AndAlso binarios(1) = &HBB AndAlso binarios(2) = &HBF Then
                TextData = Encoding.UTF8.GetString(binarios)
                Prj.Encoding = Encoding.UTF8
            ElseIf binarios.Length >= 2 AndAlso binarios(0) = &HFE AndAlso binarios(1) = &HFF Then
                TextData = Encoding.BigEndianUnicode.GetString(binarios)
                Prj.Encoding = Encoding.BigEndianUnicode
            ElseIf binarios.Length >= 2 AndAlso binarios(0) = &HFF AndAlso binarios(1) = &HFE AndAlso Not (binarios.Length >= 4 AndAlso binarios(2) = &H0 AndAlso binarios(3) = &H0) Then
                TextData = Encoding.Unicode.GetString(binarios)
                Prj.Encoding = Encoding.Unicode
            ElseIf binarios.Length >= 4 AndAlso binarios(0) = &H0 AndAlso binarios(1) = &H0 AndAlso binarios(2) = &HFE AndAlso binarios(3) = &HFF Then
                ' UTF32Encoding(True, True) is big-endian with a byte-order mark, which matches
                ' the 00 00 FE FF prefix just tested.
                TextData = New UTF32Encoding(True, True).GetString(binarios)
                Prj.Encoding = New UTF32Encoding(True, True)
            ElseIf binarios.Length >= 4 AndAlso binarios(0) = &HFF AndAlso binarios(1) = &HFE AndAlso binarios(2) = &H0 AndAlso binarios(3) = &H0 Then
                TextData = Encoding.UTF32.GetString(binarios)
                Prj.Encoding = Encoding.UTF32
            Else
                ' With no recognised mark, the bytes are decoded with the platform default
                ' encoding, and that encoding is recorded on Prj.
                TextData = Encoding.Default.GetString(binarios)
                Prj.Encoding = Encoding.Default
            End If
        Else
            ' A caller-supplied encoding bypasses BOM detection entirely and is stored on Prj as
            ' well.
            TextData = FileEncoding.GetString(binarios)
            Prj.Encoding = FileEncoding
        End If
        lstCmpl.Items.Add(binarios.Length.ToString & " bytes")
        lstCmpl.Items.Add("Encoding: " & Prj.Encoding.BodyName)
        ' The status label reads Prj.GetEncoding rather than the Prj.Encoding field that was just
        ' assigned.
        GL.FrmMain.lbEncoding.Text = Prj.GetEncoding.BodyName
        ' Releases the byte buffer; from here on only the decoded text and its pieces are used.
        binarios = Nothing

        ' Splitting on '[' drops the bracket, so a header "[EQU]" shows up as a piece starting
        ' with "EQU]". Piece 0 is whatever text precedes the first '['.
        NewLine = Split(TextData, "[")

        ' TextData is emptied here and reused later to hold the raw BMK section until the tabs
        ' exist.
        TextData = ""
        ' Integer.MaxValue is the "not found" marker: it is never less than NewLine.Length, so
        ' every "< NewLine.Length" test below treats the section as absent.
        PrgProject = Integer.MaxValue   'OK para Prj
        PrgEQU = Integer.MaxValue       'OK
        PrgMENU = Integer.MaxValue      'OK
        PrgBmk = Integer.MaxValue       'OK
        PrgGSM2 = Integer.MaxValue
        PrgPRG = Integer.MaxValue
        PrgEXP = Integer.MaxValue
        PrgEXP_P = Integer.MaxValue
        PrgEXP_S = Integer.MaxValue
        ' MaxValue - 1 lets the sub loop compute PrgSub + 1 without overflow. When SUBS is absent
        ' the loop runs from Integer.MaxValue to Length - 1 and executes zero times.
        PrgSub = Integer.MaxValue - 1   'OK

        ' Each header can match more than once; a later piece overwrites the index, so the last
        ' occurrence wins. Alternative spellings (PROYECTO/DESCRIPTION, EQU/SECTION EQU,
        ' Principal/SECTION PROGRAM) feed the same variable.
        For i = 0 To NewLine.Length - 1

            If NewLine(i).StartsWith("PROYECTO]") Then PrgProject = i
            If NewLine(i).StartsWith("DESCRIPTION]") Then PrgProject = i
            If NewLine(i).StartsWith("EQU]") Then PrgEQU = i
            If NewLine(i).StartsWith("SECTION EQU]") Then PrgEQU = i
            If NewLine(i).StartsWith("MENU]") Then PrgMENU = i
            If NewLine(i).StartsWith("BMK]") Then PrgBmk = i
            If NewLine(i).StartsWith("GSM2]") Then PrgGSM2 = i
            If NewLine(i).StartsWith("Principal]") Then PrgPRG = i
            If NewLine(i).StartsWith("SECTION PROGRAM]") Then PrgPRG = i
            If NewLine(i).StartsWith("EXPS]") Then PrgEXP = i
            If NewLine(i).StartsWith("EXP_P]") Then PrgEXP_P = i
            If NewLine(i).StartsWith("EXP_S]") Then PrgEXP_S = i
            If NewLine(i).StartsWith("SUBS]") Then PrgSub = i
        Next

        Prj.NombreProyecto = Path.GetFileName(NM)
        Prj.RutaProyectos = Path.GetDirectoryName(NM) & "\"
        ' A .cp1 file uses its own directory as CarpetaProyecto. Any other extension uses the bare
        ' file name plus a backslash, e.g. "demo.xyz" gives "demo\".
        If NM.EndsWith(".cp1") Then Prj.CarpetaProyecto = Prj.RutaProyectos Else Prj.CarpetaProyecto = Path.GetFileNameWithoutExtension(Prj.NombreProyecto) & "\"
        Prj.RutaProyecto = Prj.RutaProyectos
        GL.DirOfLastAccessFile = Prj.RutaProyectos
        ' All project settings below are reset to fixed defaults before parsing, so a key that is
        ' absent from the PROYECTO section keeps its default rather than a value left over from a
        ' previously loaded project.
        Prj.TipoArchivoProyecto = Proyecto.ProjDesc.E_ArchivoProyecto.RegistrosWEC
        Prj.CPU = "CP121" : Prj.ROM = "276" : Prj.IdPLC = 1
        Prj.BuadCom2 = 9600 : Prj.BuadCom3 = 9600 : Prj.BuadCom4 = 9600
        Prj.ParCOM2 = "n" : Prj.ParCOM3 = "n" : Prj.ParCOM4 = "n"
        Prj.StpCOM2 = "1" : Prj.StpCOM3 = "1" : Prj.StpCOM4 = "1"
        Prj.DEMCOM1 = 5 : Prj.DEMCOM2 = 5 : Prj.DEMCOM3 = 5 : Prj.DEMCOM4 = 5
        Prj.Master_EsperaRtaCom1 = 0 : Prj.Master_EsperaRtaCom2 = 0 : Prj.Master_EsperaRtaCom3 = 0 : Prj.Master_EsperaRtaCom4 = 0
        Prj.ProgPassCod = ""
        Prj.ProgPass = 0
        Prj.Description = ""

        ' Eight input-interrupt slots (0-7) are cleared. The encoder arrays are cleared for
        ' indexes 0-3, and int_EncSub also for index 4, matching the IntEN4 key handled below.
        Prj.Interrupciones.int_In_Enabled(0) = 0 : Prj.Interrupciones.int_In_Enabled(1) = 0 : Prj.Interrupciones.int_In_Enabled(2) = 0
        Prj.Interrupciones.int_In_Enabled(3) = 0 : Prj.Interrupciones.int_In_Enabled(4) = 0 : Prj.Interrupciones.int_In_Enabled(5) = 0
        Prj.Interrupciones.int_In_Enabled(6) = 0 : Prj.Interrupciones.int_In_Enabled(7) = 0
        Prj.Interrupciones.int_In_Sub(0) = "" : Prj.Interrupciones.int_In_Sub(1) = "" : Prj.Interrupciones.int_In_Sub(2) = ""
        Prj.Interrupciones.int_In_Sub(3) = "" : Prj.Interrupciones.int_In_Sub(4) = "" : Prj.Interrupciones.int_In_Sub(5) = ""
        Prj.Interrupciones.int_In_Sub(6) = "" : Prj.Interrupciones.int_In_Sub(7) = ""
        Prj.Interrupciones.int_EncCmp(0) = 0 : Prj.Interrupciones.int_EncCmp(1) = 0 : Prj.Interrupciones.int_EncCmp(2) = 0 : Prj.Interrupciones.int_EncCmp(3) = 0
        Prj.Interrupciones.int_EncSub(0) = "" : Prj.Interrupciones.int_EncSub(1) = "" : Prj.Interrupciones.int_EncSub(2) = "" : Prj.Interrupciones.int_EncSub(3) = ""
        Prj.Interrupciones.int_EncVarName(0) = "" : Prj.Interrupciones.int_EncVarName(1) = "" : Prj.Interrupciones.int_EncVarName(2) = "" : Prj.Interrupciones.int_EncVarName(3) = ""
        Prj.Interrupciones.int_EncSub(4) = ""

        ' Sixteen alternate-input and sixteen alternate-output entries are zeroed, matching the
        ' AltInp0-15 and AltOut0-15 keys parsed below.
        Prj.AlternateInputs(0) = 0 : Prj.AlternateInputs(1) = 0 : Prj.AlternateInputs(2) = 0 : Prj.AlternateInputs(3) = 0
        Prj.AlternateInputs(4) = 0 : Prj.AlternateInputs(5) = 0 : Prj.AlternateInputs(6) = 0 : Prj.AlternateInputs(7) = 0
        Prj.AlternateInputs(8) = 0 : Prj.AlternateInputs(9) = 0 : Prj.AlternateInputs(10) = 0 : Prj.AlternateInputs(11) = 0
        Prj.AlternateInputs(12) = 0 : Prj.AlternateInputs(13) = 0 : Prj.AlternateInputs(14) = 0 : Prj.AlternateInputs(15) = 0
        Prj.AlternateOutputs(0) = 0 : Prj.AlternateOutputs(1) = 0 : Prj.AlternateOutputs(2) = 0 : Prj.AlternateOutputs(3) = 0
        Prj.AlternateOutputs(4) = 0 : Prj.AlternateOutputs(5) = 0 : Prj.AlternateOutputs(6) = 0 : Prj.AlternateOutputs(7) = 0
        Prj.AlternateOutputs(8) = 0 : Prj.AlternateOutputs(9) = 0 : Prj.AlternateOutputs(10) = 0 : Prj.AlternateOutputs(11) = 0
        Prj.AlternateOutputs(12) = 0 : Prj.AlternateOutputs(13) = 0 : Prj.AlternateOutputs(14) = 0 : Prj.AlternateOutputs(15) = 0

        If PrgProject < NewLine.Length Then
            ' ParLine(0) is the header remainder (e.g. "PROYECTO]"), so parsing starts at 1. Lines
            ' without '=' are ignored, and only the text before the first '=' is trimmed to form
            ' the key.
            ParLine = Split(NewLine(PrgProject), vbCrLf)
            For i = 1 To ParLine.Length - 1
                k = ParLine(i).IndexOf("=")
                If k >= 0 Then
                    ' Keys are matched case-sensitively and unknown keys are skipped. Only CPU,
                    ' ROM, ID and BudCom2 trim their value; the other keys store the value exactly
                    ' as it follows the '='.
                    Select Case ParLine(i).Substring(0, k).Trim
                        Case "CPU"
                            Prj.CPU = ParLine(i).Substring(k + 1).Trim
                            lstCmpl.Items.Add("CPU: " & Prj.CPU.ToString)
                        Case "ROM"
                            Prj.ROM = ParLine(i).Substring(k + 1).Trim
                            lstCmpl.Items.Add("BIOS: " & Prj.ROM.ToString)
                        Case "ID"
                            Prj.IdPLC = ParLine(i).Substring(k + 1).Trim
                            lstCmpl.Items.Add("ID: " & Prj.IdPLC.ToString)
                        Case "Descripcion"
                            ' Chr(255) acts as an in-line newline marker so a multi-line
                            ' description fits on one key=value line, e.g. "a" & Chr(255) & "b"
                            ' becomes two lines.
                            Prj.Description = ParLine(i).Substring(k + 1).Replace(Chr(255), vbCrLf)
                        Case "BudCom2"
                            Prj.BuadCom2 = ParLine(i).Substring(k + 1).Trim
                        Case "BudCom3"
                            Prj.BuadCom3 = ParLine(i).Substring(k + 1)
                        Case "BudCom4"
                            Prj.BuadCom4 = ParLine(i).Substring(k + 1)
                        Case "ParCOM2"
                            Prj.ParCOM2 = ParLine(i).Substring(k + 1)
                        Case "ParCOM3"
                            Prj.ParCOM3 = ParLine(i).Substring(k + 1)
                        Case "ParCOM4"
                            Prj.ParCOM4 = ParLine(i).Substring(k + 1)
                        Case "StpCOM2"
                            Prj.StpCOM2 = ParLine(i).Substring(k + 1)
                        Case "StpCOM3"
                            Prj.StpCOM3 = ParLine(i).Substring(k + 1)
                        Case "StpCOM4"
                            Prj.StpCOM4 = ParLine(i).Substring(k + 1)
                        Case "DEMCOM1"
                            Prj.DEMCOM1 = ParLine(i).Substring(k + 1)
                        Case "DEMCOM2"
                            Prj.DEMCOM2 = ParLine(i).Substring(k + 1)
                        Case "DEMCOM3"
                            Prj.DEMCOM3 = ParLine(i).Substring(k + 1)
                        Case "DEMCOM4"
                            Prj.DEMCOM4 = ParLine(i).Substring(k + 1)
                        Case "MstEspCOM1"
                            Prj.Master_EsperaRtaCom1 = ParLine(i).Substring(k + 1)
                        Case "MstEspCOM2"
                            Prj.Master_EsperaRtaCom2 = ParLine(i).Substring(k + 1)
                        Case "MstEspCOM3"
                            Prj.Master_EsperaRtaCom3 = ParLine(i).Substring(k + 1)
                        Case "MstEspCOM4"
                            Prj.Master_EsperaRtaCom4 = ParLine(i).Substring(k + 1)
                        Case "PassProg"
                            ' A PassProg value that fails to convert falls back to 0 instead of
                            ' aborting the load.
                            Try
                                Prj.ProgPass = ParLine(i).Substring(k + 1)
                            Catch ex As Exception
                                Prj.ProgPass = 0
                            End Try
                        Case "PassProgCod"
                            Prj.ProgPassCod = ParLine(i).Substring(k + 1)
                        Case "AltInp0"
                            Prj.AlternateInputs(0) = ParLine(i).Substring(k + 1)
                        Case "AltInp1"
                            Prj.AlternateInputs(1) = ParLine(i).Substring(k + 1)
                        Case "AltInp2"
                            Prj.AlternateInputs(2) = ParLine(i).Substring(k + 1)
                        Case "AltInp3"
                            Prj.AlternateInputs(3) = ParLine(i).Substring(k + 1)
                        Case "AltInp4"
                            Prj.AlternateInputs(4) = ParLine(i).Substring(k + 1)
                        Case "AltInp5"
                            Prj.AlternateInputs(5) = ParLine(i).Substring(k + 1)
                        Case "AltInp6"
                            Prj.AlternateInputs(6) = ParLine(i).Substring(k + 1)
                        Case "AltInp7"
                            Prj.AlternateInputs(7) = ParLine(i).Substring(k + 1)
                        Case "AltInp8"
                            Prj.AlternateInputs(8) = ParLine(i).Substring(k + 1)
                        Case "AltInp9"
                            Prj.AlternateInputs(9) = ParLine(i).Substring(k + 1)
                        Case "AltInp10"
                            Prj.AlternateInputs(10) = ParLine(i).Substring(k + 1)
                        Case "AltInp11"
                            Prj.AlternateInputs(11) = ParLine(i).Substring(k + 1)
                        Case "AltInp12"
                            Prj.AlternateInputs(12) = ParLine(i).Substring(k + 1)
                        Case "AltInp13"
                            Prj.AlternateInputs(13) = ParLine(i).Substring(k + 1)
                        Case "AltInp14"
                            Prj.AlternateInputs(14) = ParLine(i).Substring(k + 1)
                        Case "AltInp15"
                            Prj.AlternateInputs(15) = ParLine(i).Substring(k + 1)
                        Case "AltOut0"
                            Prj.AlternateOutputs(0) = ParLine(i).Substring(k + 1)
                        Case "AltOut1"
                            Prj.AlternateOutputs(1) = ParLine(i).Substring(k + 1)
                        Case "AltOut2"
                            Prj.AlternateOutputs(2) = ParLine(i).Substring(k + 1)
                        Case "AltOut3"
                            Prj.AlternateOutputs(3) = ParLine(i).Substring(k + 1)
                        Case "AltOut4"
                            Prj.AlternateOutputs(4) = ParLine(i).Substring(k + 1)
                        Case "AltOut5"
                            Prj.AlternateOutputs(5) = ParLine(i).Substring(k + 1)
                        Case "AltOut6"
                            Prj.AlternateOutputs(6) = ParLine(i).Substring(k + 1)
                        Case "AltOut7"
                            Prj.AlternateOutputs(7) = ParLine(i).Substring(k + 1)
                        Case "AltOut8"
                            Prj.AlternateOutputs(8) = ParLine(i).Substring(k + 1)
                        Case "AltOut9"
                            Prj.AlternateOutputs(9) = ParLine(i).Substring(k + 1)
                        Case "AltOut10"
                            Prj.AlternateOutputs(10) = ParLine(i).Substring(k + 1)
                        Case "AltOut11"
                            Prj.AlternateOutputs(11) = ParLine(i).Substring(k + 1)
                        Case "AltOut12"
                            Prj.AlternateOutputs(12) = ParLine(i).Substring(k + 1)
                        Case "AltOut13"
                            Prj.AlternateOutputs(13) = ParLine(i).Substring(k + 1)
                        Case "AltOut14"
                            Prj.AlternateOutputs(14) = ParLine(i).Substring(k + 1)
                        Case "AltOut15"
                            Prj.AlternateOutputs(15) = ParLine(i).Substring(k + 1)
                        Case "IntI0"
                            ' For each input interrupt n, IntIn holds the enable value and IntINn
                            ' holds the subroutine name, filling the two parallel arrays at the
                            ' same index.
                            Prj.Interrupciones.int_In_Enabled(0) = ParLine(i).Substring(k + 1)
                        Case "IntIN0"
                            Prj.Interrupciones.int_In_Sub(0) = ParLine(i).Substring(k + 1)
                        Case "IntI1"
                            Prj.Interrupciones.int_In_Enabled(1) = ParLine(i).Substring(k + 1)
                        Case "IntIN1"
                            Prj.Interrupciones.int_In_Sub(1) = ParLine(i).Substring(k + 1)
                        Case "IntI2"
                            Prj.Interrupciones.int_In_Enabled(2) = ParLine(i).Substring(k + 1)
                        Case "IntIN2"
                            Prj.Interrupciones.int_In_Sub(2) = ParLine(i).Substring(k + 1)
                        Case "IntI3"
                            Prj.Interrupciones.int_In_Enabled(3) = ParLine(i).Substring(k + 1)
                        Case "IntIN3"
                            Prj.Interrupciones.int_In_Sub(3) = ParLine(i).Substring(k + 1)
                        Case "IntI4"
                            Prj.Interrupciones.int_In_Enabled(4) = ParLine(i).Substring(k + 1)
                        Case "IntIN4"
                            Prj.Interrupciones.int_In_Sub(4) = ParLine(i).Substring(k + 1)
                        Case "IntI5"
                            Prj.Interrupciones.int_In_Enabled(5) = ParLine(i).Substring(k + 1)
                        Case "IntIN5"
                            Prj.Interrupciones.int_In_Sub(5) = ParLine(i).Substring(k + 1)
                        Case "IntI6"
                            Prj.Interrupciones.int_In_Enabled(6) = ParLine(i).Substring(k + 1)
                        Case "IntIN6"
                            Prj.Interrupciones.int_In_Sub(6) = ParLine(i).Substring(k + 1)
                        Case "IntI7"
                            Prj.Interrupciones.int_In_Enabled(7) = ParLine(i).Substring(k + 1)
                        Case "IntIN7"
                            Prj.Interrupciones.int_In_Sub(7) = ParLine(i).Substring(k + 1)
                        ' Encoder interrupt n uses three keys: IntECn (compare value), IntENn
                        ' (subroutine) and IntEVn (variable name).
                        Case "IntEC0"
                            Prj.Interrupciones.int_EncCmp(0) = ParLine(i).Substring(k + 1)
                        Case "IntEN0"
                            Prj.Interrupciones.int_EncSub(0) = ParLine(i).Substring(k + 1)
                        Case "IntEV0"
                            Prj.Interrupciones.int_EncVarName(0) = ParLine(i).Substring(k + 1)

                        Case "IntEC1"
                            Prj.Interrupciones.int_EncCmp(1) = ParLine(i).Substring(k + 1)
                        Case "IntEN1"
                            Prj.Interrupciones.int_EncSub(1) = ParLine(i).Substring(k + 1)
                        Case "IntEV1"
                            Prj.Interrupciones.int_EncVarName(1) = ParLine(i).Substring(k + 1)

                        Case "IntEC2"
                            Prj.Interrupciones.int_EncCmp(2) = ParLine(i).Substring(k + 1)
                        Case "IntEN2"
                            Prj.Interrupciones.int_EncSub(2) = ParLine(i).Substring(k + 1)
                        Case "IntEV2"
                            Prj.Interrupciones.int_EncVarName(2) = ParLine(i).Substring(k + 1)

                        Case "IntEC3"
                            Prj.Interrupciones.int_EncCmp(3) = ParLine(i).Substring(k + 1)
                        Case "IntEN3"
                            Prj.Interrupciones.int_EncSub(3) = ParLine(i).Substring(k + 1)
                        Case "IntEV3"
                            Prj.Interrupciones.int_EncVarName(3) = ParLine(i).Substring(k + 1)
                        ' Index 4 exists only for int_EncSub; there is no IntEC4 or IntEV4 key.
                        Case "IntEN4"
                            Prj.Interrupciones.int_EncSub(4) = ParLine(i).Substring(k + 1)
                    End Select

                End If
            Next
        Else
            ' A missing PROYECTO section keeps every default set above and marks the load as
            ' incomplete.
            lstCmpl.Items.Add("(X) No sector PROYECTO")
            EsInterfase = True
        End If
        _EsNuevo = False
        ' AsumePrjCfg runs after all project keys are applied and before the EQU section is
        ' loaded. Its result overwrites k, which is only reused as a loop variable later.
        k = AsumePrjCfg()

        'Construye EQU > Load EQU to ClassEqu
        If PrgEQU < NewLine.Length Then
            ' Each line after the header is handed to Cmpl.EquAdd as-is, including blank lines.
            ParLine = Split(NewLine(PrgEQU), vbCrLf)
            For i = 1 To ParLine.Length - 1
                Cmpl.EquAdd(ParLine(i))
            Next
        Else
            lstCmpl.Items.Add("(X) No sector EQU")
            EsInterfase = True
        End If

        'Construye Menu
        If PrgMENU < NewLine.Length Then
            ' An existing MenuEdit instance is reused; a new one is created only when none exists
            ' yet.
            If MenuEdit Is Nothing Then MenuEdit = New clsEditorMenu.clsEditorMenu

            ParLine = Split(NewLine(PrgMENU), vbCrLf)
            ' Appending three tabs guarantees that Split yields at least four fields, so
            ' MenuPar(0..2) can be read even when the line is short or empty. Example: "123"
            ' becomes {"123","","",""}.
            ParLine(1) = ParLine(1) & vbTab & vbTab & vbTab
            Dim MenuPar() As String = Split(ParLine(1), vbTab)
            If MenuPar(0) <> "" Then MenuEdit.PassSuper = CUShort(MenuPar(0)) Else MenuEdit.PassSuper = 0
            If MenuPar(1) <> "" Then MenuEdit.PassAdmin = CUShort(MenuPar(1)) Else MenuEdit.PassAdmin = 0
            ' The variable pointer is looked up with Cmpl.BuscaEnEQU; the EQU section has already
            ' been added at this point. An empty field gives a fresh, empty Modelo_EQU.
            If MenuPar(2) <> "" Then MenuEdit.VarPnt = Cmpl.BuscaEnEQU(MenuPar(2)) Else MenuEdit.VarPnt = New ClassEQU.ClassEQU.Modelo_EQU
            Dim Navega As clsEditorMenu.clsEditorMenu.S_MenuItem
            For k = 2 To ParLine.Length - 1
                ' Six extra tabs guarantee at least seven fields, so MenuPar(0..4) always exist.
                ' Lines whose first field is empty, such as trailing blank lines, are skipped.
                ParLine(k) &= vbTab & vbTab & vbTab & vbTab & vbTab & vbTab
                MenuPar = Split(ParLine(k), vbTab)
                If MenuPar(0) = "" Then Continue For
                With Navega
                    .Msg = MenuPar(0)
                    .Level = MenuPar(1)
                    .Var = MenuPar(2)
                    .MaxVal = CDbl(MenuPar(3))
                    ' An empty fifth field is stored as "NO".
                    If MenuPar(4) = "" Then MenuPar(4) = "NO"
                    .Punto = MenuPar(4)
                End With
                MenuEdit.MenuItemAdd(Navega)
            Next
        Else
            lstCmpl.Items.Add("/!\ No sector MENU")
            EsInterfase = True
        End If

        'Construye Bookmarks
        If PrgBmk < NewLine.Length Then TextData = NewLine(PrgBmk)

        'Leer Nmemonico GSM2
        If IsNothing(GSM2) Then GSM2 = New ClassPLC.ClassGSM2

        If PrgGSM2 < NewLine.Length Then GSM2.Prg_Sec = NewLine(PrgGSM2) _
        Else lstCmpl.Items.Add("(i) No sector GSM")

        'Construye Programa
        If PrgPRG < NewLine.Length Then
            ' Splitting on ']' separates the header word in ParLine(0) from the program body in
            ' ParLine(1).
            ParLine = Split(NewLine(PrgPRG), "]")
            i = ParLine(1).IndexOf("<type:ldr")
            ' The LD marker must start within the first five characters, which allows a leading
            ' CRLF before "<type:ldr". AddTab appends a page, so Count - 1 is its index in tabCode
            ' and in the parallel Ldr1 list.
            If i >= 0 And i < 5 Then
                AddTab("Main", e_TipoCodigo.LD, False, 0)
                i = tabCode.TabPages.Count - 1
                ' The ladder control is hidden while Desempaqutar fills it and is shown again
                ' afterwards.
                Ldr1.Item(i).Visible = False
                Ldr1.Item(i).Desempaqutar(ParLine(1))
                Ldr1.Item(i).Visible = True
                Ldr1.Item(i).Focus()


            ElseIf ParLine(1).StartsWith("{\rtf") Or ParLine(1).StartsWith(vbCrLf & "{\rtf") Then
                AddTab("Main", e_TipoCodigo.IL, False, 0)
                i = tabCode.TabPages.Count - 1
                Doc1.Item(i).Rtf = ParLine(1)

            Else 'ST
                ' Any other body is treated as plain text: a single leading CRLF is removed and
                ' the text is loaded between BeginUpdate and EndUpdate, then region folding is
                ' computed for the new document.
                AddTab("Main", e_TipoCodigo.IL, False, 0)
                Rtf1(Rtf1.Count - 1).BeginUpdate()
                Rtf1(Rtf1.Count - 1).Encoding = Encoding.UTF8 '20120409
                If ParLine(1).StartsWith(vbCrLf) Then ParLine(1) = ParLine(1).Substring(2)
                Rtf1(Rtf1.Count - 1).Text = ParLine(1)
                Rtf1(Rtf1.Count - 1).EndUpdate()
                With Rtf1(Rtf1.Count - 1).Document
                    .FoldingManager.FoldingStrategy = New RegionFoldingStrategy()
                    .FoldingManager.UpdateFoldings(1, vbNull)
                End With
                Rtf1(Rtf1.Count - 1).Focus()
            End If

            ' When Main is not the only page, the page at index 0 that precedes it is dropped.
            ' Rtf1, Ldr1 and Doc1 lose their entry 0 as well, so list index n still matches tab
            ' page n.
            If tabCode.TabPages.Count > 1 Then
                ' The page that stays is shown first (Mono leaves it hidden when the shown one is removed).
                tabCode.SelectTab(1)
                tabCode.TabPages.RemoveAt(0)
                tabCode.SelectTab(0)

                Rtf1.RemoveAt(0)
                Ldr1.RemoveAt(0)
                Doc1.RemoveAt(0)
                ' The selection-change handler is called directly so the form refreshes for the
                ' page now at index 0.
                tabCode_SelectedIndexChanged(tabCode, Nothing)
            End If
        Else
            lstCmpl.Items.Add("(X) No sector Principal")
            EsInterfase = True
        End If


        'Construye Exp
        Prj.SUBs.Clear() : Prj.SubInt.Clear() '20150415: Borra los nombres de subrutinas asignadas
        ' Each expansion holder gets the compiler descriptor and is cleared before unpacking. This
        ' is done even when its section is absent, so no data from a previous project survives.
        ExpM.SetDescriptor(Cmpl.Desc) : ExpM.Clear()
        ' Comparing with Integer.MaxValue is equivalent to the NewLine.Length test used elsewhere,
        ' because a found index is always a valid piece index.
        If PrgEXP < Integer.MaxValue Then ExpM.UnpackFile(NewLine(PrgEXP)) Else lstCmpl.Items.Add("(i) No sector EXPS")

        ExpP.SetDescriptor(Cmpl.Desc) : ExpP.Clear()
        If PrgEXP_P < Integer.MaxValue Then ExpP.UnpackFile(NewLine(PrgEXP_P)) Else lstCmpl.Items.Add("(i) No sector EXP_P")

        ' ExpS is replaced by a new instance on every load. Its section body after ']' is trimmed
        ' and unpacked only if something remains.
        ExpS = New ClsExp_S()
        If PrgEXP_S < Integer.MaxValue Then
            If NewLine(PrgEXP_S) <> "" Then
                ExpS.SetDescriptor(Cmpl.Desc)
                ParLine = Split(NewLine(PrgEXP_S), "]")
                If ParLine.Length > 1 Then
                    Varname = ParLine(1).Trim
                    If Varname <> "" Then ExpS.UnpackFile(Varname)
                End If
            End If
        Else
            lstCmpl.Items.Add("(i) No sector EXP_S")
        End If


        'Construye Sub
        For i = PrgSub + 1 To NewLine.Length - 1
            ' k is the zero-based position of this piece among the subs: the first piece after
            ' SUBS gives k = 0.
            k = i - 1 - PrgSub
            ParLine = Split(NewLine(i), "]")
            ' Sub bodies are classified by their start. A CRLF followed by "<type:ldr" marks
            ' ladder, "{\rtf" (optionally after a CRLF) marks a text document, and anything else
            ' is IL text.
            If ParLine(1).StartsWith(vbCrLf & "<type:ldr") Then
                AddTab(ParLine(0), e_TipoCodigo.LD, False, DetectInt(ParLine(0)))
                Dim n As Integer = tabCode.TabPages.Count - 1
                ' When the body contains ":ldr>", the LD tab is created but nothing is unpacked
                ' into it.
                If ParLine(1).IndexOf(":ldr>") >= 0 Then
                Else
                    Ldr1.Item(n).Visible = False
                    Ldr1.Item(n).Desempaqutar(ParLine(1))
                    Ldr1.Item(n).Visible = True
                    Ldr1.Item(n).Focus()
                End If

            ElseIf ParLine(1).StartsWith("{\rtf") Or ParLine(1).StartsWith(vbCrLf & "{\rtf") Then
                AddTab(ParLine(0), e_TipoCodigo.Txt, False, 0)
                If ParLine(1).StartsWith(vbCrLf) Then ParLine(1) = ParLine(1).Substring(2)
                ' Doc1 is indexed with Rtf1.Count - 1, which is the new tab's index because the
                ' lists grow in step with the tab pages.
                Doc1.Item(Rtf1.Count - 1).Rtf = ParLine(1)
            Else
                ' IL and LD subs pass their name to DetectInt for AddTab's last argument, while
                ' Txt tabs always pass 0.
                AddTab(ParLine(0), e_TipoCodigo.IL, False, DetectInt(ParLine(0)))
                If ParLine(1).StartsWith(vbCrLf) Then ParLine(1) = ParLine(1).Substring(2)
                Rtf1(Rtf1.Count - 1).BeginUpdate()
                Rtf1(Rtf1.Count - 1).Text = ParLine(1)
                Rtf1(Rtf1.Count - 1).EndUpdate()
                Rtf1(Rtf1.Count - 1).Focus()
            End If
        Next
        ' PrgSub only exceeds the piece count while it still holds its Integer.MaxValue - 1
        ' marker, i.e. when no SUBS header was found.
        If PrgSub > NewLine.Length Then lstCmpl.Items.Add("(i) No sector SUBS")


        If PrgBmk < NewLine.Length Then

            ' Element 0 is the "BMK]" header remainder and the last element is skipped as well.
            ' Each remaining line must hold tab index, line and column separated by tabs.
            ParLine = Split(TextData, vbCrLf)
            For i = 1 To ParLine.Length - 2
                Dim par() As String = Split(ParLine(i), vbTab)
                If par.Length < 3 Then Continue For
                k = CInt(par(0))
                ' Bookmarks are applied only now that every tab exists. Entries naming a tab index
                ' beyond the current page count are dropped, and Txt tabs take no bookmarks.
                If k >= tabCode.TabPages.Count Then Continue For
                ' The page's Tag carries its code kind, which picks between the ladder bookmark
                ' call and a TextEditor bookmark.
                Dim TCode As s_TabCodeTag = CType(tabCode.TabPages.Item(k).Tag, s_TabCodeTag)
                If TCode.Codif = e_TipoCodigo.LD Then
                    Ldr1.Item(k).BookmarkAdd(CInt(par(1)), CInt(par(2)))
                ElseIf TCode.Codif = e_TipoCodigo.Txt Then
                    Continue For
                Else
                    Dim loc As New TextLocation
                    loc.Line = CInt(par(1))
                    loc.Column = CInt(par(2))
                    ' Both the Line/Column and X/Y pairs of the TextLocation are filled from the
                    ' same two fields.
                    loc.X = loc.Column    ' column  where point is
                    loc.Y = loc.Line    ' line where point is
                    Dim Bmk As New Bookmark(Rtf1.Item(k).Document, loc)
                    Rtf1.Item(k).Document.BookmarkManager.AddMark(Bmk)
                End If
            Next
        Else
            lstCmpl.Items.Add("(i) No sector BMK")
        End If

        ' When any core section was missing, the last tabVars page is brought forward.
        If EsInterfase Then tabVars.SelectedTab = tabVars.TabPages(tabVars.TabCount - 1)
        FinLoad()
        Return True
    End Function


End Class
