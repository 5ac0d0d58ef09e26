' Helpers for the editor form that connect the variable grids to the compiler's EQU table, read
' the word under the caret, search every code tab for a text, validate EQU names, flag tabs as
' modified and report the caret position. The per-tab arrays Rtf1, Ldr1 and Doc1 share one tab
' index, and Rtf1 being Nothing marks a ladder tab. Grid2EQU rebuilds Cmpl.EQU from the grids and
' writes each EQU's index back into its row. EquAddrOccupied then reads that same table to build
' the occupied-address maps. Search results and their count go into lstCmpl.
Imports System.Text
Imports System.Linq
Imports System.Text.RegularExpressions

Imports CompilaCPx

Imports System.Runtime
Imports System.Runtime.CompilerServices

Imports ICSharpCode.TextEditor.Document
Imports ICSharpCode.TextEditor.Actions
Imports ICSharpCode.TextEditor.Undo
Imports ICSharpCode.TextEditor.Util
Imports ICSharpCode.TextEditor

Partial Public Class frmEditor
    Inherits Form

#Region "Objetos visuales"

#Region "Controles para la edición de variables"

    ''' <summary>
    ''' Builds one occupancy map per variable area in the caller's arrays. An entry is set to
    ''' &amp;HFF when an EQU covers that address. The caller sizes the arrays. A 2-byte EQU marks
    ''' one entry and a 4-byte EQU marks two, so each entry stands for two bytes. Other NumBytes
    ''' values mark nothing. Example: a Mem_V EQU with Direc 10 and NumBytes 4 sets aV(10) and
    ''' aV(11).
    ''' </summary>
    Private Sub EquAddrOccupied(ByRef aV() As Byte, ByRef aM() As Byte, ByRef aI() As Byte, ByRef aQ() As Byte, _
                               ByRef aAI() As Byte, ByRef aAQ() As Byte, ByRef aTP() As Byte, ByRef aCT() As Byte, _
                               ByRef aCte() As Byte)
        '   *************************************************************************************
        '   Regresa en los parámetros el mapa de variables que están ocupados por EQUs

        Dim i As Integer
        Dim nEqu As ClassEQU.ClassEQU.Modelo_EQU
        Dim x As Integer


        ' Clear the maps first so that only the EQUs now in the table end up marked.
        For i = 0 To aV.Length - 1
            aV(i) = 0
        Next i
        For i = 0 To aM.Length - 1
            aM(i) = 0
        Next i
        For i = 0 To aI.Length - 1
            aI(i) = 0
        Next i
        For i = 0 To aQ.Length - 1
            aQ(i) = 0
        Next i
        For i = 0 To aAI.Length - 1
            aAI(i) = 0
        Next i
        For i = 0 To aAQ.Length - 1
            aAQ(i) = 0
        Next i
        For i = 0 To aTP.Length - 1
            aTP(i) = 0
        Next i
        For i = 0 To aCT.Length - 1
            aCT(i) = 0
        Next i


        ' Walks the compiler's EQU table by position through EquOf.
        For i = 0 To Cmpl.EQU.Count - 1
            nEqu = Cmpl.EQU.EquOf(i)
            x = nEqu.Direc
            ' Every area branch follows the same pattern. An address at or past the end of its
            ' array is ignored, so it never throws for large addresses.
            Select Case nEqu.Area
                Case ClassEQU.ClassEQU.Area_de_EQU.Mem_V
                    If x < aV.Length Then
                        Select Case nEqu.NumBytes
                            Case 2
                                aV(x) = &HFF%
                            Case 4
                                aV(x) = &HFF%
                                ' The second entry is bounds-checked on its own, so a 4-byte EQU
                                ' at the last index marks only that index.
                                If x + 1 < aV.Length Then aV(x + 1) = &HFF%
                        End Select
                    End If

                Case ClassEQU.ClassEQU.Area_de_EQU.Mem_M
                    If x < aM.Length Then
                        Select Case nEqu.NumBytes
                            Case 2
                                aM(x) = &HFF%
                            Case 4
                                aM(x) = &HFF%
                                If x + 1 < aM.Length Then aM(x + 1) = &HFF%
                        End Select
                    End If

                Case ClassEQU.ClassEQU.Area_de_EQU.Ent_Dig
                    If x < aI.Length Then
                        Select Case nEqu.NumBytes
                            Case 2
                                aI(x) = &HFF%
                            Case 4
                                aI(x) = &HFF%
                                If x + 1 < aI.Length Then aI(x + 1) = &HFF%
                        End Select
                    End If

                Case ClassEQU.ClassEQU.Area_de_EQU.Sal_Dig
                    If x < aQ.Length Then
                        Select Case nEqu.NumBytes
                            Case 2
                                aQ(x) = &HFF%
                            Case 4
                                aQ(x) = &HFF%
                                If x + 1 < aQ.Length Then aQ(x + 1) = &HFF%
                        End Select
                    End If

                Case ClassEQU.ClassEQU.Area_de_EQU.Ent_Ana
                    If x < aAI.Length Then
                        Select Case nEqu.NumBytes
                            Case 2
                                aAI(x) = &HFF%
                            Case 4
                                aAI(x) = &HFF%
                                If x + 1 < aAI.Length Then aAI(x + 1) = &HFF%
                        End Select
                    End If

                Case ClassEQU.ClassEQU.Area_de_EQU.Sal_Ana
                    If x < aAQ.Length Then
                        Select Case nEqu.NumBytes
                            Case 2
                                aAQ(x) = &HFF%
                            Case 4
                                aAQ(x) = &HFF%
                                If x + 1 < aAQ.Length Then aAQ(x + 1) = &HFF%
                        End Select
                    End If


                Case ClassEQU.ClassEQU.Area_de_EQU.Timer_pre
                    If x < aTP.Length Then
                        Select Case nEqu.NumBytes
                            Case 2
                                aTP(x) = &HFF%
                            Case 4
                                aTP(x) = &HFF%
                                If x + 1 < aTP.Length Then aTP(x + 1) = &HFF%
                        End Select
                    End If

                Case ClassEQU.ClassEQU.Area_de_EQU.Contador
                    If x < aCT.Length Then
                        Select Case nEqu.NumBytes
                            Case 2
                                aCT(x) = &HFF%
                            Case 4
                                aCT(x) = &HFF%
                                If x + 1 < aCT.Length Then aCT(x + 1) = &HFF%
                        End Select
                    End If

            End Select
        Next i

    End Sub

    ''' <summary>
    ''' Rebuilds Cmpl.EQU from scratch, using the rows of every variable grid in tab order. nEqu
    ''' runs across all grids, so EQU numbers are consecutive and unique. Example: grdV rows "A",
    ''' "", "B" become EQUs 0 and 1, and the first named row of grdM gets 2.
    ''' </summary>
    Public Sub Grid2EQU()
        Dim i As Integer, n As String
        Dim U As DataGridView
        Dim e As ClassEQU.ClassEQU.Modelo_EQU

        Cmpl.EQU.EQUClear()
        Dim nEqu As Integer = 0
        ' Tab indexes map to grids as in GetActive_VarGrd, except that index 6 and anything above
        ' 9 fall to Continue For and are not read.
        For j As Integer = 0 To tabVars.TabCount - 1
            Select Case j
                Case 0 : U = grdV
                Case 1 : U = grdM
                Case 2 : U = grdI
                Case 3 : U = grdQ
                Case 4 : U = grdAI
                Case 5 : U = grdAQ
                Case 7 : U = grdTP
                Case 8 : U = grdCT
                Case 9 : U = grdCte
                Case Else : Continue For
            End Select

            For i = 0 To U.Rows.Count - 1
                Try
                    ' A row whose name cell cannot be read is skipped rather than stopping the
                    ' rebuild.
                    n = CStr(U.Rows(i).Cells(0).Value)
                Catch ex As Exception
                    Continue For
                End Try

                If IsNothing(n) Then Continue For
                If n = "" Then Continue For
                ' The list was cleared and each AddEQU is paired with one increment. So, as long
                ' as AddEQU appends, NombreEQU(nEqu) names the entry that was just added.
                e = GridItemToEQU(U, i, nEqu)
                Cmpl.EQU.AddEQU(e)
                Cmpl.EQU.NombreEQU(nEqu) = n
                ' Column 3 receives the EQU index, which links the grid row to its table entry.
                U.Rows(i).Cells(3).Value = nEqu
                ' The counter advances only after a row is added, so skipped rows use up no
                ' number.
                nEqu = nEqu + 1             'Al final
            Next i
        Next j
    End Sub

    ''' <summary>
    ''' Returns the word around offset P in the current tab's text editor, or around the caret when
    ''' P is negative. The word is bounded by space, tab, CR, LF, comma or semicolon. Example: in
    ''' "LD  X1,Y0" with P=5, the backward scan stops at the space at 3 and the forward scan stops
    ''' at the comma at 6, giving "X1" with OffsetStart 4 and OffsetEnd 6.
    ''' </summary>
    Public Function GetWordUnderCursor(Optional ByVal P As Integer = -1) As s_WordUnderCursor

        Dim i As Integer
        Dim tIni As Integer, tEnd As Integer
        Dim c As String, r As s_WordUnderCursor, Rtf As ICSharpCode.TextEditor.TextEditorControl

        Rtf = Rtf1(CurrTabSel)

        If P < 0 Then P = Rtf.ActiveTextAreaControl.Caret.Offset
        ' A caret after the last character is moved back one, so the word to its left is picked
        ' up. An empty document then gives P=-1 and an empty result.
        If P >= Rtf1(CurrTabSel).Document.TextLength Then P = P - 1
        If P < 0 Then
            r.OffsetStart = 0 : r.OffsetEnd = 0 : r.Text = "" : r.Word = ""
            Return r
        End If

        'Encontrar el inicio de la palabra
        For i = P To 0 Step -1
            c = Rtf1(CurrTabSel).Text.Substring(i, 1)
            If c = " " Or c = vbTab Or c = vbLf Or c = vbCr Or c = "," Or c = ";" Then
                tIni = i + 1
                Exit For
            End If
            ' No delimiter before P means the word starts at the beginning of the text.
            If i = 0 Then tIni = 0
        Next

        'Encontrar el final de la palabra
        For i = P To Rtf.Text.Length - 1
            c = Rtf.Text.Substring(i, 1)
            If c = " " Or c = vbTab Or c = vbLf Or c = vbCr Or c = "," Or c = ";" Then
                tEnd = i
                Exit For
            End If
            ' No delimiter after P means the word runs to the end of the text, which is exclusive.
            If i = Rtf.Text.Length - 1 Then tEnd = i + 1
        Next

        ' When P sits on a delimiter, tIni becomes P+1 and tEnd becomes P. The word is then empty,
        ' while the offsets still report that inverted pair.
        If tEnd > tIni Then
            c = Rtf.Text.Substring(tIni, tEnd - tIni)
        Else
            c = ""
        End If

        Rtf = Nothing
        r.OffsetStart = tIni
        r.OffsetEnd = tEnd
        r.Word = c
        ' Word keeps the original case; Text is a lowercase copy for case-insensitive comparisons.
        r.Text = c.ToLower
        Return r

    End Function

#End Region

#Region "Funciones miscelaneas"

    ''' <summary>
    ''' Lists every case-insensitive occurrence of Arg in all code tabs in lstCmpl, after a header
    ''' line. Ladder tabs compare whole object arguments. Text tabs take the token that runs from
    ''' the match to the next delimiter. With Match it must equal Arg; otherwise it must start with
    ''' Arg. Matches are not anchored to a word start, so "aaachi" is found for "achi".
    ''' </summary>
    Public Sub BuscarTextoEnTodos(ByVal Arg As String, Optional ByVal Match As Boolean = False)
        '   Posibles formas de encontrar el mismo texto:
        '       ' aa    bb    Achi  ((
        '       aa    bb      aaachi
        '       aa,   bb      sssaaaa
        '       aa    bb      sssaaa,ss
        '       aa;   bb      sssaaa;com
        Dim i As Integer, Sst As Integer, c As Integer, p As Integer, ix As Integer, w As Boolean
        ' Holds the positions of the next space, tab, CRLF, semicolon and comma after a match,
        ' plus the text length. The smallest one ends the token.
        Dim arr(5) As Integer

        If Arg = "" Then Exit Sub

        Cursor = Cursors.WaitCursor
        ' Switches the variables tab control to page 10 before the list is filled.
        tabVars.SelectedIndex = 10
        lstCmpl.BeginUpdate()
        lstCmpl.Items.Clear()
        lstCmpl.Items.Add(Language.GetString("_msg_Res_busq") & ": " & Arg)

        ' LockRtf stays True for the whole search and is cleared before the method returns.
        LockRtf = True

        For ix = 0 To tabCode.TabCount - 1
            '=======================================================================================================================================
            'Primero buscar en el código ladder
            If IsNothing(Rtf1(ix)) Then
                'En este caso es código ladder
                Dim TotalBlks As Integer = Ldr1(ix).Blocks.Count

                Dim t As ClassLadder.LadderControl.s_LdrNet
                Dim o As ClassLadder.LadderControl.s_LdrObj
                Dim x As Integer, y As Integer
                Dim m As String

                ' Scans every block of the ladder, then every row, then each odd column.
                For c = 0 To TotalBlks - 1
                    t = Ldr1(ix).LDR_BLK(c)
                    For y = 0 To t.Alto - 1
                        ' Only odd columns hold objects to compare. Horizontal lines and header text are
                        ' skipped, and only the first ArgToDraw arguments are checked.
                        For x = 1 To t.Ancho - 2 Step 2
                            o = t.Item(x, y)
                            Select Case o.DrawAs
                                Case ClassLadder.LadderControl.E_DrawAs.HorizontalLine, ClassLadder.LadderControl.E_DrawAs.HeaderText
                                Case Else
                                    ' Only the first ArgToDraw arguments are compared, and each
                                    ' must equal Arg apart from case.
                                    For p = 0 To o.ArgToDraw - 1                'Cambio del 1-Sept-2011
                                        If o.Args(p).ToUpper = Arg.ToUpper Then
                                            ' The entry encodes column, row, block and tab.
                                            ' Example: x=3, y=0, c=2, ix=1 gives "R/T_03_00_02_1:
                                            ' " followed by Arg and the object kind.
                                            m = "R/T_" & _
                                                x.ToString("D2") & "_" & _
                                                y.ToString("D2") & "_" & _
                                                c.ToString("D2") & "_" & _
                                                ix.ToString() & ":   " & _
                                                Arg & " in " & _
                                                o.DrawAs.ToString()
                                            lstCmpl.Items.Add(m)
                                        End If
                                    Next
                            End Select
                        Next x
                    Next y
                Next c
            Else
                '=======================================================================================================================================
                'Buscar en el documento de texto
                p = 0
                ' A tab with no Doc1 sets p to -1, so the loop body never runs.
                If IsNothing(Doc1(ix)) Then p = -1
                Do Until p = -1
                    If p >= Doc1(ix).Text.Length Then Exit Do
                    p = Doc1(ix).Text.ToUpper.IndexOf(Arg.ToUpper, p)
                    If p = -1 Then Exit Do

                    ' IndexOf gives -1 for a delimiter that does not occur. Those values are
                    ' raised to the text length below, so they cannot win the minimum.
                    arr(0) = Doc1(ix).Text.IndexOf(" ", p)
                    arr(1) = Doc1(ix).Text.IndexOf(vbTab, p)
                    arr(2) = Doc1(ix).Text.IndexOf(vbCrLf, p)
                    arr(3) = Doc1(ix).Text.IndexOf(";", p)
                    arr(4) = Doc1(ix).Text.IndexOf(",", p)
                    arr(5) = Doc1(ix).Text.Length
                    'Poner todos los -1 en el máximo valor +1
                    i = Doc1(ix).Text.Length - 1
                    For c = 0 To arr.Length - 1
                        If arr(c) < 0 Then arr(c) = i + 1
                    Next
                    'Encontrar el mínimo valor, el segundo
                    Sst = arr(0)       'Mínimo valor
                    For c = 1 To arr.Length - 1
                        If arr(c) < Sst Then Sst = arr(c)
                    Next

                    ' Only writes the token and the rest of the text to the debug output; it has
                    ' no effect on the results.
                    Debug.Print(Doc1(ix).Text.ToUpper.Substring(p, Sst - p) & " - " & Doc1(ix).Text.ToUpper.Substring(p, arr(5) - p).ToCharArray)
                    w = False
                    If Match Then
                        ' Example: in "LD X1,Y0", a search for "X1" matches at p=3. The comma at 5
                        ' is the nearest delimiter, so the token is "X1" and it matches in either
                        ' mode.
                        If Doc1(ix).Text.ToUpper.Substring(p, Sst - p) = Arg.ToUpper Then w = True
                    Else
                        If Doc1(ix).Text.ToUpper.Substring(p, Sst - p).StartsWith(Arg.ToUpper) Then w = True
                    End If
                    If w Then
                        Dim n As Integer = lstCmpl.Items.Count
                        Dim nLenLine As Integer             'Longitud de la línea en donde se encontró el item
                        Dim st1 As String                   'Linea en donde está el item
                        Dim nLine As Integer = Doc1(ix).GetLineFromCharIndex(p)
                        Dim nIniLine As Integer = 0

                        nIniLine = Doc1(ix).GetFirstCharIndexFromLine(nLine)
                        ' Uses the real line length, without the line break, so that only the
                        ' matching line is copied from its start.
                        nLenLine = Doc1(ix).Lines(nLine).Length         'Tener la longitud real de la línea y buscar el inicio de la línea
                        st1 = Doc1(ix).Text.Substring(nIniLine, nLenLine)
                        st1 = st1.Replace(vbTab, "    ")
                        ' The prefix is padded to 18 characters so the line texts align. Example:
                        ' "L/T_12_0:" is 9 characters and gets 9 spaces.
                        Dim st0 As String = "L/T_" & (nLine + 1).ToString() & "_" & ix.ToString() & ":"
                        n = 18 - st0.Length
                        If n < 0 Then n = 0
                        lstCmpl.Items.Add(st0 & Space(n) & st1)
                    End If
                    ' Resuming one character after the match start also finds overlapping hits.
                    ' Example: "AAA" searched for "AA" matches at 0 and 1.
                    p = p + 1
                Loop
            End If

            '=======================================================================================================================================
            'Buscar en el editor de texto
            p = 0
            ' The text editor is searched for every tab that has one. This runs after the ladder
            ' or Doc1 branch, using the same token rules.
            If IsNothing(Rtf1(ix)) Then p = -1
            Do Until p = -1
                If p >= Rtf1(ix).Document.TextContent.Length Then Exit Do
                p = Rtf1(ix).Document.TextContent.ToUpper.IndexOf(Arg.ToUpper, p)
                If p = -1 Then Exit Do

                arr(0) = Rtf1(ix).Document.TextContent.IndexOf(" ", p)
                arr(1) = Rtf1(ix).Document.TextContent.IndexOf(vbTab, p)
                arr(2) = Rtf1(ix).Document.TextContent.IndexOf(vbCrLf, p)
                arr(3) = Rtf1(ix).Document.TextContent.IndexOf(";", p)
                arr(4) = Rtf1(ix).Document.TextContent.IndexOf(",", p)
                arr(5) = Rtf1(ix).Document.TextLength
                'Poner todos los -1 en el máximo valor +1
                i = Rtf1(ix).Document.TextContent.Length - 1
                For c = 0 To arr.Length - 1
                    If arr(c) < 0 Then arr(c) = i + 1
                Next
                'Encontrar el mínimo valor, el segundo
                Sst = arr(0)       'Mínimo valor
                For c = 1 To arr.Length - 1
                    If arr(c) < Sst Then Sst = arr(c)
                Next

                Debug.Print(Rtf1(ix).Document.TextContent.ToUpper.Substring(p, Sst - p) & " - " & Rtf1(ix).Document.TextContent.ToUpper.Substring(p, arr(5) - p).ToCharArray)
                w = False
                If Match Then
                    If Rtf1(ix).Document.TextContent.ToUpper.Substring(p, Sst - p) = Arg.ToUpper Then w = True
                Else
                    If Rtf1(ix).Document.TextContent.ToUpper.Substring(p, Sst - p).StartsWith(Arg.ToUpper) Then w = True
                End If
                If w Then
                    Dim n As Integer = lstCmpl.Items.Count
                    Dim ptL As ICSharpCode.TextEditor.TextLocation
                    ptL = Rtf1(ix).Document.OffsetToPosition(p)
                    ' Setting the column to 0 turns the match position into the offset of its line
                    ' start.
                    ptL.Column = 0
                    Dim PosIni As Integer = Rtf1(ix).Document.PositionToOffset(ptL)
                    Dim nLenLine As Integer = Rtf1(ix).Document.LineSegmentCollection(ptL.Line).Length
                    Dim st1 As String = Rtf1(ix).Text.Substring(PosIni, nLenLine)        'Traer desde el inicio de la línea hacia delante
                    st1 = st1.Replace(vbTab, "    ")
                    Dim st0 As String = "L/T_" & (ptL.Line + 1).ToString() & "_" & ix.ToString() & ":"
                    n = 18 - st0.Length
                    If n < 0 Then n = 0
                    lstCmpl.Items.Add(st0 & Space(n) & st1)
                End If
                p = p + 1
            Loop
        Next

        ' The count leaves out the header line added at the start.
        lstCmpl.Items.Add(String.Format(Language.GetString("_msg_hll_busq"), lstCmpl.Items.Count - 1))

        lstCmpl.EndUpdate()
        LockRtf = False
        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Accepts a name only if it has no space, tab, comma, semicolon or period and IsNumeric
    ''' rejects it, so "12" fails. Only the first failing rule is reported, in a warning box. An
    ''' empty string passes every check.
    ''' </summary>
    Public Function ValidaNombreParaEQU(ByVal S As String) As Boolean
        If S.IndexOf(" ") >= 0 Then
            MessageBox.Show(Language.GetString("vb_noDebeTenerEspacios"), "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        If S.IndexOf(vbTab) >= 0 Then
            MessageBox.Show(Language.GetString("vb_noDebeTabular"), "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        If S.IndexOf(",") >= 0 Then
            MessageBox.Show(Language.GetString("vb_debeSerArgumento"), "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        If S.IndexOf(";") >= 0 Then
            MessageBox.Show(Language.GetString("vb_noDebeTenerComentarios"), "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        If S.IndexOf(".") >= 0 Then
            MessageBox.Show(Language.GetString("vb_noDebeTenerPuntos"), "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        If IsNumeric(S) Then
            MessageBox.Show(Language.GetString("vb_noDebeSerNumero"), "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Maps a variables tab index to its grid; the default -1 means the selected tab. Indexes
    ''' outside 0 to 9 return Nothing, so callers must check the result.
    ''' </summary>
    Public Function GetActive_VarGrd(Optional ByVal TabNum As Integer = -1) As DataGridView

        '=== Regresar el DataGrid activo

        Dim J As Integer
        If TabNum < 0 Then J = tabVars.SelectedIndex Else J = TabNum
        Select Case J
            Case 0 : GetActive_VarGrd = grdV
            Case 1 : GetActive_VarGrd = grdM
            Case 2 : GetActive_VarGrd = grdI
            Case 3 : GetActive_VarGrd = grdQ
            Case 4 : GetActive_VarGrd = grdAI
            Case 5 : GetActive_VarGrd = grdAQ
            Case 6 : GetActive_VarGrd = grdSM
            Case 7 : GetActive_VarGrd = grdTP
            Case 8 : GetActive_VarGrd = grdCT
            Case 9 : GetActive_VarGrd = grdCte
            Case Else : GetActive_VarGrd = Nothing
        End Select

    End Function

#End Region

#Region "Funciones para mantener la coherencia de las pestañas de Rtf1,tabcode,Doc1,y Ldr1"

    ''' <summary>
    ''' Uses a temporary ClassDefaultIO over the compiler to add default I/O to all sections.
    ''' PreserveIO is passed through unchanged.
    ''' </summary>
    Public Function AddDefaultIO(Optional ByVal PreserveIO As Boolean = False)

        With New ClassDefaultIO(Cmpl)
            .AddIO(ClassDefaultIO.e_Section.All, True, PreserveIO)
        End With

    End Function

#End Region

#End Region

    '_Modificado se activa cuando se detecta que el código o los datos de la configuración han cambiado,
    '   se leen todas las opciones de los menús y se compara desde donde se leyó para encontrar el cambio

#Region "Guardar los cambios en el tabcode (cambio row y mark for save)"
    ''' <summary>
    ''' Marks the whole form as modified and the compiled program as out of date. It also flags the
    ''' tab's tag and switches its icon: "Save.bmp" for Normal routines and "SaveInt.png" for other
    ''' kinds.
    ''' </summary>
    Public Sub MekeChanged(ByVal nTab As Integer)

        Dim tag As s_TabCodeTag = tabCode.TabPages(nTab).Tag
        'El rw debe apuntar al tag del tabpage
        _Modificado = True
        Cmpl.EstaCompilado = False
        tag.Modificado = True
        If tag.Func = e_TipoSub.Normal Then
            tabCode.TabPages(nTab).ImageKey = "Save.bmp"
        Else
            tabCode.TabPages(nTab).ImageKey = "SaveInt.png"
        End If

    End Sub
#End Region

#Region "Acceso a elementos de los editores en código  Rtf1/Ldr1/Doc1"


    ''' <summary>
    ''' Returns the 1-based caret line of the current tab, trying the text editor first, then the
    ''' ladder and then Doc1. Ladder rows are returned as CurrentRow gives them, with nothing added.
    ''' An invalid tab index, or a tab with none of the three, yields 0.
    ''' </summary>
    Public ReadOnly Property CurLine() As Integer
        Get
            If CurrTabSel < 0 Then Return 0
            If Not CurrTabSel < tabCode.TabCount Then Return 0
            ' Only the length of Rtf1 is checked; Ldr1 and Doc1 are indexed with the same tab
            ' number.
            If Rtf1.Count = 0 Or Rtf1.Count <= CurrTabSel Then Return 0
            If Not IsNothing(Rtf1(CurrTabSel)) Then
                Return Rtf1(CurrTabSel).ActiveTextAreaControl.Caret.Line + 1
            ElseIf Not IsNothing(Ldr1(CurrTabSel)) Then
                Return Ldr1(CurrTabSel).CurrentRow
            ElseIf Not IsNothing(Doc1(CurrTabSel)) Then
                Return Doc1(CurrTabSel).GetLineFromCharIndex(Doc1(CurrTabSel).SelectionStart) + 1
            Else
            End If
        End Get
    End Property


    ''' <summary>
    ''' Same lookup order as CurLine, but a negative tab index is returned unchanged rather than as
    ''' 0.
    ''' </summary>
    Public ReadOnly Property CurCol() As Integer
        Get
            If CurrTabSel < 0 Then Return CurrTabSel
            If Not CurrTabSel < tabCode.TabCount Then Return 0
            If Rtf1.Count = 0 Or Rtf1.Count <= CurrTabSel Then Return 0
            If Not IsNothing(Rtf1(CurrTabSel)) Then
                Return Rtf1(CurrTabSel).ActiveTextAreaControl.Caret.Column + 1
            ElseIf Not IsNothing(Ldr1(CurrTabSel)) Then
                Return Ldr1(CurrTabSel).CurrentCol
            ElseIf Not IsNothing(Doc1(CurrTabSel)) Then
                Dim n As Integer            'Linea
                Dim m As Integer            'Inicio de la línea
                Dim w As Integer            'Posición del cursor
                ' The column is the distance from the line start plus one. Example: SelectionStart
                ' 25 on a line starting at 20 gives column 6.
                n = Doc1(CurrTabSel).GetLineFromCharIndex(Doc1(CurrTabSel).SelectionStart)
                m = Doc1(CurrTabSel).GetFirstCharIndexFromLine(n)
                w = Doc1(CurrTabSel).SelectionStart - m + 1
                Return w
            Else
            End If
        End Get
    End Property

    ''' <summary>
    ''' Plain wrapper over _MDI_Typ; no value is checked or transformed.
    ''' </summary>
    Public Property MDI_Typ() As Integer
        Get
            Return Me._MDI_Typ

        End Get
        Set(ByVal value As Integer)
            Me._MDI_Typ = value
        End Set

    End Property

#End Region

End Class
