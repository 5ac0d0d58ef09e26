' Fills, places and shows one shared autocomplete combo list (lstAC) inside the editor's tab
' pages, and writes the chosen text back into the current editor. Autocomplete collects names from
' Cmpl: EQUs, fixed EQUs, defines parsed by GetDefines, procedures, instructions or jump
' destinations. It then parks lstAC on the tab that holds the editor and starts
' tmrShowautoComplete. InsertIntellis hands the picked text to PasteReplace, which replaces the
' selection in Rtf1(CurrTabSel). Other members wire editor events, expose settings backed by
' inverted or plain fields, apply syntax highlighting to every open editor and render a file as a
' hex dump.
#Region "Imports"

Imports System.IO
Imports CompilaCPx
Imports ICSharpCode.TextEditor
Imports ICSharpCode.TextEditor.Document

#End Region


Partial Public Class frmEditor
    Inherits System.Windows.Forms.Form

#Region "Properties"

    ''' <summary>
    ''' Looks up the word under the cursor and fills _UnderCursor with its EQU; it does nothing
    ''' unless the menu option mnShowItemInf_LDR is checked.
    ''' </summary>
    Private Sub LDR_MonitorUnderCursor(Var As String)

        If Not GL.FrmMain.mnShowItemInf_LDR.Checked Then Return

        _UnderCursor.CurrentTab = CurrTabSel

        ' Clear the previous lookup first, so a word that is not found leaves EQU as Nothing
        ' rather than the last match.
        _UnderCursor.EQU = Nothing
        _UnderCursor.Offest = 0
        _UnderCursor.Word = New s_WordUnderCursor
        _UnderCursor.Word.Word = Var
        _UnderCursor.Word.Text = Var

        If _UnderCursor.Word.Text = "" Then Return

        'EQUs Dim
        Dim n As Integer = Cmpl.EQU.IndexOf(_UnderCursor.Word.Text)

        ' Regular EQUs are searched first; only on a miss is the fixed list searched, and then n
        ' indexes that fixed list (ValorEQUF) rather than EquOf.
        If n < 0 Then
            n = Cmpl.EQU.IndexOfFx(_UnderCursor.Word.Text)
            If n >= 0 Then _UnderCursor.EQU = Cmpl.EQU.ValorEQUF(n)
        Else
            _UnderCursor.EQU = Cmpl.EQU.EquOf(n)
        End If

        ' A miss in both lists leaves n negative and EQU Nothing, so this return also keeps the
        ' dereferences below from running on Nothing.
        If n < 0 Then Return
        ' The address is the EQU's offset plus the start of its area plus one, e.g. Direc 5 in an
        ' area at offset 100 gives 106.
        Dim s As String = "Var: " & _UnderCursor.EQU.IEC_Name.ToString & vbCrLf &
        "MBA: " & (_UnderCursor.EQU.Direc + Cmpl.Desc.OffsetOfArea(_UnderCursor.EQU.Area) + 1).ToString & vbCrLf &
        _UnderCursor.EQU.Desc

    End Sub

#End Region

#Region "National Properties"

    ''' <summary>
    ''' Stored inverted: the field holds "hide line numbers", so its default False means numbers are
    ''' shown.
    ''' </summary>
    Public Property MostrarNumerosLinea() As Boolean
        Get
            Return Not NoMostrarNumerosLinea
        End Get
        Set(ByVal value As Boolean)
            NoMostrarNumerosLinea = Not value
        End Set
    End Property

    ''' <summary>
    ''' Also inverted: the enabled flag is stored as the lock CCursorLock, so setting True clears
    ''' the lock.
    ''' </summary>
    Public Property CurrentCursorEventEnabled As Boolean
        Get
            Return Not CCursorLock
        End Get
        Set(value As Boolean)
            CCursorLock = Not value
        End Set
    End Property

    ''' <summary>
    ''' Derived each time from the project name, e.g. project "Demo" gives "Demo.prj".
    ''' </summary>
    Public ReadOnly Property NombreArchivo() As String
        Get
            Return Prj.NombreProyecto & ".prj"
        End Get
    End Property

    ''' <summary>
    ''' Turns header-click sorting on or off for columns 0, 1, 4 and 6 of all nine variable grids at
    ''' once; every grid must have at least seven columns, and the other columns keep their own sort
    ''' mode.
    ''' </summary>
    Public Property ColumClickEnable() As Boolean
        Get
            Return _ColumClickEnable
        End Get

        Set(ByVal value As Boolean)
            _ColumClickEnable = value
            If _ColumClickEnable Then
                grdV.Columns(0).SortMode = DataGridViewColumnSortMode.Automatic
                grdV.Columns(1).SortMode = DataGridViewColumnSortMode.Automatic
                grdV.Columns(4).SortMode = DataGridViewColumnSortMode.Automatic
                grdV.Columns(6).SortMode = DataGridViewColumnSortMode.Automatic

                grdM.Columns(0).SortMode = DataGridViewColumnSortMode.Automatic
                grdM.Columns(1).SortMode = DataGridViewColumnSortMode.Automatic
                grdM.Columns(4).SortMode = DataGridViewColumnSortMode.Automatic
                grdM.Columns(6).SortMode = DataGridViewColumnSortMode.Automatic

                grdI.Columns(0).SortMode = DataGridViewColumnSortMode.Automatic
                grdI.Columns(1).SortMode = DataGridViewColumnSortMode.Automatic
                grdI.Columns(4).SortMode = DataGridViewColumnSortMode.Automatic
                grdI.Columns(6).SortMode = DataGridViewColumnSortMode.Automatic

                grdQ.Columns(0).SortMode = DataGridViewColumnSortMode.Automatic
                grdQ.Columns(1).SortMode = DataGridViewColumnSortMode.Automatic
                grdQ.Columns(4).SortMode = DataGridViewColumnSortMode.Automatic
                grdQ.Columns(6).SortMode = DataGridViewColumnSortMode.Automatic

                grdAI.Columns(0).SortMode = DataGridViewColumnSortMode.Automatic
                grdAI.Columns(1).SortMode = DataGridViewColumnSortMode.Automatic
                grdAI.Columns(4).SortMode = DataGridViewColumnSortMode.Automatic
                grdAI.Columns(6).SortMode = DataGridViewColumnSortMode.Automatic

                grdAQ.Columns(0).SortMode = DataGridViewColumnSortMode.Automatic
                grdAQ.Columns(1).SortMode = DataGridViewColumnSortMode.Automatic
                grdAQ.Columns(4).SortMode = DataGridViewColumnSortMode.Automatic
                grdAQ.Columns(6).SortMode = DataGridViewColumnSortMode.Automatic

                grdTP.Columns(0).SortMode = DataGridViewColumnSortMode.Automatic
                grdTP.Columns(1).SortMode = DataGridViewColumnSortMode.Automatic
                grdTP.Columns(4).SortMode = DataGridViewColumnSortMode.Automatic
                grdTP.Columns(6).SortMode = DataGridViewColumnSortMode.Automatic

                grdCT.Columns(0).SortMode = DataGridViewColumnSortMode.Automatic
                grdCT.Columns(1).SortMode = DataGridViewColumnSortMode.Automatic
                grdCT.Columns(4).SortMode = DataGridViewColumnSortMode.Automatic
                grdCT.Columns(6).SortMode = DataGridViewColumnSortMode.Automatic

                grdCte.Columns(0).SortMode = DataGridViewColumnSortMode.Automatic
                grdCte.Columns(1).SortMode = DataGridViewColumnSortMode.Automatic
                grdCte.Columns(4).SortMode = DataGridViewColumnSortMode.Automatic
                grdCte.Columns(6).SortMode = DataGridViewColumnSortMode.Automatic
            Else
                grdV.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
                grdV.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
                grdV.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
                grdV.Columns(6).SortMode = DataGridViewColumnSortMode.NotSortable

                grdM.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
                grdM.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
                grdM.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
                grdM.Columns(6).SortMode = DataGridViewColumnSortMode.NotSortable

                grdI.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
                grdI.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
                grdI.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
                grdI.Columns(6).SortMode = DataGridViewColumnSortMode.NotSortable

                grdQ.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
                grdQ.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
                grdQ.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
                grdQ.Columns(6).SortMode = DataGridViewColumnSortMode.NotSortable

                grdAI.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
                grdAI.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
                grdAI.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
                grdAI.Columns(6).SortMode = DataGridViewColumnSortMode.NotSortable

                grdAQ.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
                grdAQ.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
                grdAQ.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
                grdAQ.Columns(6).SortMode = DataGridViewColumnSortMode.NotSortable

                grdTP.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
                grdTP.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
                grdTP.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
                grdTP.Columns(6).SortMode = DataGridViewColumnSortMode.NotSortable

                grdCT.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
                grdCT.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
                grdCT.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
                grdCT.Columns(6).SortMode = DataGridViewColumnSortMode.NotSortable

                grdCte.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
                grdCte.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
                grdCte.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
                grdCte.Columns(6).SortMode = DataGridViewColumnSortMode.NotSortable
            End If
        End Set
    End Property

    Public Property OrdenamientoInteligentePorDirecciones() As Boolean
        Get
            Return _OrdenamientoInteligentePorDirecciones
        End Get

        Set(ByVal value As Boolean)
            _OrdenamientoInteligentePorDirecciones = value
        End Set
    End Property

    ''' <summary>
    ''' Strips the folder, the extension and every "ROM_" occurrence, e.g. "C:\x\ROM_Demo.xml" gives
    ''' "Demo".
    ''' </summary>
    Friend Function GetSyntaxName(ROM As String) As String
        ROM = System.IO.Path.GetFileNameWithoutExtension(ROM)
        ROM = ROM.Replace("ROM_", "")
        Return ROM
    End Function

    ''' <summary>
    ''' Applies one highlighting name to every editor in Rtf1; empty slots are skipped because tabs
    ''' that were never opened stay Nothing.
    ''' </summary>
    Friend Sub SetyntaxFile(ROM As String)
        For Each Doc As TextEditorControl In Rtf1
            ''Entra solo si la matriz no es Nula
            If IsNothing(Doc) Then Continue For
            Doc.SetHighlighting(ROM)
        Next
    End Sub


    ''' <summary>
    ''' The editor is made read-only before the list opens, and this method does not undo that,
    ''' including on the empty-list return below.
    ''' </summary>
    Friend Sub Autocomplete(nTab As Integer, AM As E_AutocompleteMode)

        Dim P As New Point

        If IsNothing(Rtf1(nTab)) Then Return

        Rtf1(nTab).Document.ReadOnly = True
        lstAC.Items.Clear()
        lstAC.Font = New Font(Rtf1(nTab).Font.Name, Rtf1(nTab).Font.Size, FontStyle.Italic)


        Grid2EQU()


        ' Default width for symbol names; the Jumps case widens it because destination entries are
        ' longer.
        lstAC.Size = New Size(201, 23)
        Select Case AM

            ' AllEQUs is the union of the EQUs, FixedEQUs and procedure sources; duplicates across
            ' sources are not removed.
            Case E_AutocompleteMode.AllEQUs
                lstAC.Items.AddRange(Cmpl.ListadoNombresEQU())
                lstAC.Items.AddRange(Cmpl.ListadoNombresEQUsFijos())
                lstAC.Items.AddRange(GetDefines())
                lstAC.Items.AddRange(Cmpl.Desc.ExeProc_Procs.ToArray)


            Case E_AutocompleteMode.EQUs
                lstAC.Items.AddRange(Cmpl.ListadoNombresEQU())
            Case E_AutocompleteMode.FixedEQUs
                lstAC.Items.AddRange(Cmpl.ListadoNombresEQUsFijos())
                lstAC.Items.AddRange(GetDefines())
                lstAC.Items.AddRange(Cmpl.Desc.ExeProc_Procs.ToArray)

            Case E_AutocompleteMode.Inst
                lstAC.Items.AddRange(Cmpl.Desc.ListadoInstrucciones)

            ' Destinations are read from a FormListaSaltosDst instance that is created only for
            ' this and disposed right after; Nothing entries are skipped.
            Case E_AutocompleteMode.Jumps
                Dim FTS As New FormListaSaltosDst
                For Each Dst As String In FTS.ListaDeDestinos
                    If IsNothing(Dst) Then Continue For
                    lstAC.Items.Add(Dst)
                Next

                lstAC.Size = New Size(370, 23)
                FTS.Dispose()
        End Select

        ' With nothing to offer, the list is never moved or shown.
        If lstAC.Items.Count = 0 Then Return

        ' Sorting before selecting index 0 makes the preselected entry the alphabetically first
        ' name.
        lstAC.Sorted = True

        'Select first Item
        If lstAC.Items.Count > 0 Then lstAC.SelectedIndex = 0

        'Elimina el objeto de su form antiguo
        For i As Integer = 0 To tabCode.TabCount - 1
            ' lstAC is a single control shared by all tabs, so it is removed from whichever page
            ' held it before being added to this one.
            If tabCode.TabPages.Item(i).Contains(lstAC) Then
                tabCode.TabPages.Item(i).Controls.Remove(lstAC)
            End If
        Next

        'Obtine las coordenadas del TextBox
        P.X = Rtf1(nTab).ActiveTextAreaControl.Caret.Position.X
        P.Y = Rtf1(nTab).ActiveTextAreaControl.Caret.Position.Y

        ' ScreenPosition replaces the line/column values read just above; adding the editor's
        ' Location turns it into coordinates on the tab page.
        P = Rtf1(nTab).ActiveTextAreaControl.Caret.ScreenPosition
        P.X += Rtf1(nTab).Location.X
        P.Y += Rtf1(nTab).Location.Y

        'Verifica que la Lista desplegada no linegue mas allá del panel Visible
        If P.Y + lstAC.Height > (Rtf1(nTab).Location.Y + Rtf1(nTab).Height) Then
            ' If the list would run past the editor's bottom edge, it is pulled up to end exactly
            ' there and nudged right. For example, with the editor at Y 0 and height 400, a caret
            ' at Y 390 and a list 23 high (413 > 400), it goes to Y 377.
            P.Y = Rtf1(nTab).Location.Y + Rtf1(nTab).Height - lstAC.Height
            P.X += 5
        End If

        'Le adiciona a la Area de trabajo el nuevo Combo
        tabCode.TabPages.Item(nTab).Controls.Add(lstAC)

        With lstAC
            .Sorted = True
            .Parent = tabCode.TabPages.Item(nTab)
            .MaxDropDownItems = 10

            ' Height allows ten items plus one row, each font size plus 4 pixels, e.g. size 10
            ' gives 11 × 14 = 154; the minimum and maximum sizes set next clamp this to 50–500.
            .Height = CInt((.MaxDropDownItems + 1) * (.Font.Size + 4))
            .MaximumSize = New Size(300, 500)
            .MinimumSize = New Size(50, 50)
            .Location = P
            .TabStop = False
            .FlatStyle = FlatStyle.Popup

            .AutoCompleteSource = AutoCompleteSource.ListItems
            ' The timer is started last, once the list is filled, sized and placed.
            tmrShowautoComplete.Start()

        End With

    End Sub


    ''' <summary>
    ''' Each non-empty line of Cmpl.Desc.Defines must have a space, and its second space-separated
    ''' token is taken as the name. For example, "X ABC 5" yields "ABC". A line without a space
    ''' throws on LD2(1).
    ''' </summary>
    Friend Function GetDefines() As String()

        Dim L As String()
        Dim LD As New List(Of String)

        L = Split(Cmpl.Desc.Defines, vbCrLf)
        For j As Integer = 0 To L.Length - 1
            If L(j) = "" Then Continue For
            Dim LD2() As String = Split(L(j), " ")
            LD.Add(LD2(1))
        Next
        Return LD.ToArray

    End Function

    ''' <summary>
    ''' The nTab argument is not used; the insert goes to the editor of CurrTabSel, and nothing
    ''' happens if that slot is empty.
    ''' </summary>
    Private Sub InsertIntellis(nTab As Integer, Text As String)

        If IsNothing(Rtf1(CurrTabSel)) Then Return

        PasteReplace(Text)

        Return

    End Sub

    ''' <summary>
    ''' Replaces the current selection, or inserts at the caret, and leaves the caret just after the
    ''' new text.
    ''' </summary>
    Private Sub PasteReplace(S As String)

        Dim Ini As Integer, Cl, Lg As Integer
        Dim Doc As TextAreaControl = Rtf1(CurrTabSel).ActiveTextAreaControl

        'Guarda Posición del Caret
        If Doc.SelectionManager.SelectionCollection.Count > 0 Then
            Ini = Doc.SelectionManager.SelectionCollection.Item(0).Offset
            Cl = Doc.SelectionManager.SelectionCollection.Item(0).StartPosition.Column
        Else
            Ini = Doc.Caret.Offset
            Cl = Rtf1(CurrTabSel).ActiveTextAreaControl.Caret.Column
        End If

        Lg = S.Length
        ' Removal comes before Insert so Ini, captured before the document changes, is still the
        ' right offset.
        Doc.SelectionManager.RemoveSelectedText()

        Doc.Document.Insert(Ini, S)

        Dim p As TextLocation
        ' If Ini + Lg cannot be mapped to a position, the caret falls back to the start of the
        ' inserted text.
        Try

            p = Doc.Document.OffsetToPosition(Ini + Lg)

        Catch ex As Exception

            p = Doc.Document.OffsetToPosition(Ini)

        End Try

        Doc.JumpTo(p.Line, p.Column)

        Doc.Refresh()
        Doc = Nothing

    End Sub

#End Region

#Region "Event"

    ''' <summary>
    ''' Hooks this form's handlers to the editor's active text area and caret. Each call adds
    ''' another set, so it must run once per editor or every event fires more than once.
    ''' </summary>
    Friend Sub AddHndlr(Rtb As TextEditorControl)

        'Asigna los manejadores de Eventos

        AddHandler Rtb.ActiveTextAreaControl.TextArea.FontChanged, AddressOf Rtf_1_FontChanged
        AddHandler Rtb.ActiveTextAreaControl.TextArea.KeyDown, AddressOf Rtf1_KeyDown
        AddHandler Rtb.ActiveTextAreaControl.TextArea.KeyPress, AddressOf Rtf1_KeyPress
        AddHandler Rtb.ActiveTextAreaControl.TextArea.KeyUp, AddressOf Rtf1_KeyUp

        AddHandler Rtb.ActiveTextAreaControl.TextArea.MouseDown, AddressOf Rtf1_MouseDown
        AddHandler Rtb.ActiveTextAreaControl.TextArea.MouseUp, AddressOf Rtf1_MouseUp

        AddHandler Rtb.Resize, AddressOf Rtf_1_Resize
        AddHandler Rtb.ActiveTextAreaControl.Caret.PositionChanged, AddressOf Rtf1_SelectionChanged
        AddHandler Rtb.ActiveTextAreaControl.Document.DocumentChanged, AddressOf Rtf1_TextChanged
        AddHandler Rtb.ActiveTextAreaControl.Scroll, AddressOf Rtf1_VScroll

        'Eventos agregador por el control EditorSolution
        AddHandler Rtb.ActiveTextAreaControl.TextArea.MouseEnter, AddressOf Rtf1_MouseEnter

        AddHandler Rtb.ActiveTextAreaControl.TextArea.SelectionManager.SelectionChanged, AddressOf Rtf1_SelectionChanged2
        AddHandler Rtb.ActiveTextAreaControl.TextArea.MouseMove, AddressOf Rtf1_MouseMove

        AddHandler Rtb.ActiveTextAreaControl.TextArea.ToolTipRequest, AddressOf Rtf1_ToolTipRequest
        AddHandler Rtb.ActiveTextAreaControl.TextArea.MouseHover, AddressOf Rtf1_MouseHover

    End Sub

    ''' <summary>
    ''' Same wiring for a RichTextBox; Resize reuses the same handler as the text editor control.
    ''' </summary>
    Friend Sub AddHndlr2(Doc As RichTextBox)

        'Asigna los manejadores de Eventos

        AddHandler Doc.FontChanged, AddressOf Doc1_FontChanged
        AddHandler Doc.KeyDown, AddressOf Doc1_KeyDown
        AddHandler Doc.KeyPress, AddressOf Doc1_KeyPress
        AddHandler Doc.KeyUp, AddressOf Doc1_KeyUp

        AddHandler Doc.MouseDown, AddressOf Doc1_MouseDown
        AddHandler Doc.MouseUp, AddressOf Doc1_MouseUp

        AddHandler Doc.Resize, AddressOf Rtf_1_Resize
        AddHandler Doc.SelectionChanged, AddressOf Doc1_SelectionChanged
        AddHandler Doc.TextChanged, AddressOf Doc1_TextChanged
        AddHandler Doc.VScroll, AddressOf Doc1_VScroll

        'Eventos agregador por el control EditorSolution
        AddHandler Doc.MouseEnter, AddressOf Doc1_MouseEnter

    End Sub

    ''' <summary>
    ''' Runs an editor action between BeginUpdate and EndUpdate so the control repaints once;
    ''' exceptions from the action are swallowed, and the Finally still ends the update and
    ''' refreshes the caret.
    ''' </summary>
    Private Sub DoEditAction(editor As TextEditorControl, action As ICSharpCode.TextEditor.Actions.IEditAction)

        If IsNothing(editor) Or IsNothing(action) Then Exit Sub


        Dim area As ICSharpCode.TextEditor.TextArea = editor.ActiveTextAreaControl.TextArea
        editor.BeginUpdate()
        Try
            Try
                action.Execute(area)
                ' After the action, any selection is cleared only when the area's
                ' AutoClearSelection allows it.
                If area.SelectionManager.HasSomethingSelected And area.AutoClearSelection Then
                    If area.Document.TextEditorProperties.DocumentSelectionMode = ICSharpCode.TextEditor.Document.DocumentSelectionMode.Normal Then
                    End If
                    area.SelectionManager.ClearSelection()
                End If
            Catch ex As Exception
            End Try
        Finally
            editor.EndUpdate()
            area.Caret.UpdateCaretPosition()
        End Try

    End Sub

#End Region

#Region "Funciones Privadas"

    ''' <summary>
    ''' Shows a file as a hex dump in the current editor, 16 bytes per line, and disables editing
    ''' plus Panel2 while it is shown.
    ''' </summary>
    Private Sub LoadAsHex(FN As String)

        Rtf1(CurrTabSel).ActiveTextAreaControl.Document.ReadOnly = True
        SplitContainer1.Panel2.Enabled = False

        Dim fs As New FileStream(FN, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
        Dim b As Byte, cnt As Integer

        Dim Txt As String = ""
        For i As Integer = 0 To CInt(fs.Length) - 1
            b = CByte(fs.ReadByte)
            ' Each byte becomes two uppercase hex digits and a space; the "00" prefix pads single
            ' digits, e.g. 10 → "A" → "0A".
            Txt &= Strings.Right("00" & Hex(b).ToUpper, 2) & " "
            cnt += 1
            If cnt = 16 Then
                cnt = 0
                ' A full line of 16 bytes is appended to the editor's text with a line break, and
                ' the counter restarts.
                Rtf1(CurrTabSel).Text &= Txt & vbCrLf
                Txt = ""
            End If
        Next
        fs.Close()

        ' Leftover bytes of a final short line are appended without a trailing line break.
        If Txt <> "" Then Rtf1(CurrTabSel).Text &= Txt

        ' Cleared so that filling the editor with the dump is not counted as an unsaved change.
        _Modificado = False  'No hay novedad


    End Sub


    ''' <summary>
    ''' Maps the size of the EQU at index i to a short type name; any size not listed falls back to
    ''' "int".
    ''' </summary>
    Private Function NombreDelTipoVariable(i As Integer) As String
        Select Case Cmpl.EQU.ValorEQU(i).Talla
            Case ClassEQU.ClassEQU.E_Talla.Bty
                Return "int" 'int_16
            Case ClassEQU.ClassEQU.E_Talla.Bit
                Return "bool"
            Case ClassEQU.ClassEQU.E_Talla.Largo
                Return "lng" ' int_32 
            Case ClassEQU.ClassEQU.E_Talla.Flp
                Return "sng" ' ? single
            Case Else
                Return "int"
        End Select

    End Function

    ''' <summary>
    ''' Same mapping, but to the longer type names and taking the size directly; unlisted sizes give
    ''' "int_16".
    ''' </summary>
    Private Function NombreRepersentativoVariable(i As ClassEQU.ClassEQU.E_Talla) As String
        Select Case i
            Case ClassEQU.ClassEQU.E_Talla.Bty
                Return "int_16"
            Case ClassEQU.ClassEQU.E_Talla.Bit
                Return "bool"
            Case ClassEQU.ClassEQU.E_Talla.Largo
                Return "int_32"
            Case ClassEQU.ClassEQU.E_Talla.Flp
                Return "real" ' ? single
            Case Else
                Return "int_16"
        End Select
    End Function

#End Region

End Class
