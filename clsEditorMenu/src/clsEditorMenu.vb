' Keeps a list of menu items (message, user level, variable, maximum, point mode), two numeric
' passwords and a points variable, and edits them in a FormMenuEdit grid. Show fills the grid and
' a variable combo from the EQU table, reports items whose variable is not selectable, then
' validates the grid. When the form raises Aceptar, the grid is validated again and, only if it
' passes, copied back over the item list; the form is then disposed and Modificado is raised. EQUs
' and CMPL must be set before Show, which reads LC.EQU and LC.Cmpl.Desc without checks.
Option Explicit On
Option Infer Off

Imports clsEditorMenu.clsEditorMenu.E_UserLevel_En

Public Class clsEditorMenu

    Public S_EQU As Integer

    Public Delegate Sub BuscarVariableEventHandler(ByVal Nombre As String)
    ''' <summary>
    ''' Raised only after an accepted edit has replaced the stored items and passwords.
    ''' </summary>
    Public Event Modificado()
    Public Event BuscarVariable As BuscarVariableEventHandler

    ''' <summary>
    ''' All editor state lives in this one structure field, so members update its fields in place
    ''' through LC.
    ''' </summary>
    Private LC As S_Locales

    ''' <summary>
    ''' An index past the end returns a default S_MenuItem with Nothing strings and zero values,
    ''' while a negative index still throws from the List.
    ''' </summary>
    Default ReadOnly Property Item(ByVal Index As Integer) As S_MenuItem
        Get
            If Index < LC.MenuItems.Count Then
                Return LC.MenuItems.Item(Index)
            Else
                Return Nothing
            End If
        End Get
    End Property
    ReadOnly Property Itemscount() As Integer
        Get
            Return LC.MenuItems.Count
        End Get
    End Property

    Property EQUs() As ClassEQU.ClassEQU
        Get
            Return LC.EQU
        End Get
        Set(ByVal value As ClassEQU.ClassEQU)
            LC.EQU = value
        End Set
    End Property

    ''' <summary>
    ''' Show copies both passwords into nmPassSuper and nmPassAdmin, and an accepted edit writes the
    ''' form's values back.
    ''' </summary>
    Property PassSuper() As UInt16
        Get
            Return LC.PassSuper
        End Get
        Set(ByVal value As UInt16)
            LC.PassSuper = value
        End Set
    End Property

    Property PassAdmin() As UInt16
        Get
            Return LC.PassAdmin
        End Get
        Set(ByVal value As UInt16)
            LC.PassAdmin = value
        End Set
    End Property

    Property VarPnt() As ClassEQU.ClassEQU.Modelo_EQU
        Get
            Return LC.VarPnt
        End Get
        Set(ByVal value As ClassEQU.ClassEQU.Modelo_EQU)
            LC.VarPnt = value
        End Set
    End Property

    Property CMPL() As CompilaCPx.Compila
        Get
            Return LC.Cmpl
        End Get
        Set(ByVal value As CompilaCPx.Compila)
            LC.Cmpl = value
        End Set
    End Property
    Public Enum E_UserLevel_En As Integer
        TODOS = 0
        [ALL] = 0
        EVERYONE = 0
        [SUPERVISOR]
        ADMIN
    End Enum
    Public Enum E_UserLevel_Es As Integer
        TODOS = 0
        [ALL] = 0
        EVERYONE = 0
        [SUPERVISOR]
        ADMIN
    End Enum
    Public Enum E_UserLevel_Pt As Integer
        TODOS = 0
        [ALL] = 0
        EVERYONE = 0
        [SUPERVISOR]
        ADMIN
    End Enum
    ''' <summary>
    ''' UserLevel_N and UserLevel_V are parallel, so "EVERYONE" at index 1 maps to level "0" and
    ''' "ADMIN" at index 4 to "2".
    ''' </summary>
    Private UserLevel_N() As String = {"ALL", "EVERYONE", "TODOS", "SUPERVISOR", "ADMIN"}
    Private UserLevel_V() As String = {"0", "0", "0", "1", "2"}
    ''' <summary>
    ''' These three arrays are indexed by level number 0 to 2 and match the combo items that LangCB1
    ''' loads.
    ''' </summary>
    Private UserLevel_es() As String = {"TODOS", "SUPERVISOR", "ADMIN"}
    Private UserLevel_pt() As String = {"TODOS", "SUPERVISOR", "ADMIN"}
    Private UserLevel_us() As String = {"EVERYONE", "SUPERVISOR", "ADMIN"}

    ''' <summary>
    ''' WithEvents lets the Handles clauses below receive the form's Aceptar and BuscarVariable
    ''' events.
    ''' </summary>
    Private WithEvents frmEdit As New FormMenuEdit

    Private Structure S_Locales
        Dim MenuItems As List(Of S_MenuItem)
        Dim ErrLst As List(Of String)
        Dim ErrCnt As Integer
        Dim WarCnt As Integer
        Dim EQU As ClassEQU.ClassEQU
        Dim Cmpl As CompilaCPx.Compila
        Dim PassSuper As UInt16
        Dim PassAdmin As UInt16
        Dim VarPnt As ClassEQU.ClassEQU.Modelo_EQU
    End Structure

    Public Structure S_MenuItem
        Dim Msg As String
        Dim Level As String
        Dim Var As String
        Dim MaxVal As Double
        Dim MinVal As Double
        Dim Punto As String
        Dim vSize As ClassEQU.ClassEQU.E_Talla
    End Structure
    Private Structure S_RtaAnalMaxVal
        Dim Rtdo As Boolean
        Dim Tipo As ClassEQU.ClassEQU.E_Talla
    End Structure

    ''' <summary>
    ''' Only the two lists are created here; EQU, Cmpl and VarPnt stay Nothing or default until
    ''' assigned.
    ''' </summary>
    Public Sub New()
        LC.MenuItems = New List(Of S_MenuItem)
        LC.ErrLst = New List(Of String)
    End Sub

    Public Sub Show()
        Dim i_row As Integer
        Dim str As String
        ' An accepted edit disposes the form, so the next Show builds a new one; otherwise the
        ' open form's combo and grid are emptied before being filled again.
        If (frmEdit Is Nothing) Or (frmEdit.IsDisposed) Then
            frmEdit = New FormMenuEdit
        Else
            frmEdit.cbVarPnt.Items.Clear()
            frmEdit.dgvMenu.Rows.Clear()
        End If
        With LC.Cmpl.Desc
            Dim Txt_CellStyle As New DataGridViewCellStyle
            ' Loaded models 1300 to 1999 get 8-character text and a light style; every other model
            ' gets 5 characters in red on black.
            If .ModeloPLC_Cargado >= 1300 And .ModeloPLC_Cargado <= 1999 Then
                'LCD grafico: procesamiento de textos normal
                frmEdit._TextLng = 8
                Txt_CellStyle.BackColor = System.Drawing.Color.Lavender
                Txt_CellStyle.ForeColor = System.Drawing.Color.Navy
                Txt_CellStyle.Font = New Font("Pixel Operator Mono", 12, FontStyle.Regular)
            Else
                'LCD numerico/alfanumérico: procesamiento condicionado
                frmEdit._TextLng = 5
                Txt_CellStyle.BackColor = System.Drawing.Color.Black
                Txt_CellStyle.ForeColor = System.Drawing.Color.Red
                Txt_CellStyle.Font = New Font("Digitos", 12, FontStyle.Bold)
            End If
            ' The preview column and _Preview_CellStyle share the same style object.
            frmEdit.Column5.DefaultCellStyle = Txt_CellStyle
            frmEdit._Preview_CellStyle = Txt_CellStyle
            'ajusta largo máximo de Columna, en función del tipo de LCD
            frmEdit.Column1.MaxInputLength = frmEdit._TextLng
        End With
        frmEdit.Show()
        frmEdit.EQList.Clear()
        'Crea lista de variables del EQU
        For i_row = 0 To LC.EQU.Count - 1
            If LC.EQU.ValorEQU(i_row).IsBool Then
                If LC.EQU.ValorEQU(i_row).nBit > 0 Then Continue For
            End If
            If LC.EQU.ValorEQU(i_row).ModbusArea = ClassEQU.ClassEQU.Tipo_de_EQU.Cte Then 'LEER PROPIEDAD
                Continue For
            End If
            frmEdit.EQList.Add(LC.EQU.NombreEQU(i_row))
            frmEdit.cbVarPnt.Items.Add(LC.EQU.NombreEQU(i_row))
        Next
        LC.ErrCnt = 0
        LC.ErrLst.Clear()
        Try
            ' A name that is not in the combo gives IndexOf = -1, which clears the selection; any
            ' exception is only printed to debug output so Show carries on.
            i_row = frmEdit.cbVarPnt.Items.IndexOf(LC.VarPnt.Nombre)
            frmEdit.cbVarPnt.SelectedIndex = i_row
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try
        ' Row numbering stays off while rows are added and runs once through dgvMenu_Numerar after
        ' filling.
        frmEdit.dgvMenu_Num = False
        For i_row = 0 To LC.MenuItems.Count - 1
            ' Items with an empty or Nothing message never reach the grid, so an accepted edit
            ' drops them; error numbers count list positions, including skipped items.
            If LC.MenuItems.Item(i_row).Msg Is Nothing Or LC.MenuItems.Item(i_row).Msg = "" Then Continue For
            With frmEdit
                .dgvMenu.Rows.Add()
                ' The code treats the grid's last row as the empty entry row, so the row just
                ' added sits at Count - 2.
                LangCB1(.dgvMenu.RowCount - 2)
                Dim i_data As Integer = .dgvMenu.Rows.Count - 2
                .dgvMenu(0, i_data).Value = LC.MenuItems.Item(i_row).Msg
                .dgvMenu(4, i_data).Value = LC.MenuItems.Item(i_row).Punto
                .dgvMenu(5, i_data).Value = LC.MenuItems.Item(i_row).Msg
                ' Level must not be Nothing here; "supervisor" becomes "SUPERVISOR", index 3,
                ' level 1, and then the culture's text at index 1.
                .dgvMenu(1, i_data).Value = TranslateForCB1(LC.MenuItems.Item(i_row).Level.ToUpper)
                Try
                    ' Variables that are filtered out above, such as constants, count as not found
                    ' and leave column 2 empty.
                    If frmEdit.EQList.IndexOf(LC.MenuItems.Item(i_row).Var) < 0 Then
                        LC.ErrCnt += 1
                        LC.ErrLst.Add("Lin. " & (i_row + 1).ToString &
                                      ": argumento <" & LC.MenuItems.Item(i_row).Var & "> no hallado en variables")
                    Else
                        .dgvMenu(2, i_data).Value = LC.MenuItems.Item(i_row).Var
                    End If
                Catch ex As Exception
                    LC.ErrCnt += 1
                    LC.ErrLst.Add("Lin. " & (i_row + 1).ToString &
                                  ": argumento <" & LC.MenuItems.Item(i_row).Var & "> no hallado en variables")
                End Try
                .dgvMenu(3, i_data).Value = LC.MenuItems.Item(i_row).MaxVal
            End With
        Next
        frmEdit.nmPassSuper.Value = LC.PassSuper
        frmEdit.nmPassAdmin.Value = LC.PassAdmin
        frmEdit.dgvMenu_Num = True
        frmEdit.dgvMenu_Numerar()
        ' These load errors are shown first; VerificaLista then clears the list and recounts from
        ' the grid, so a second message can follow.
        If LC.ErrCnt <> 0 Then
            str = ""
            For i_row = 0 To LC.ErrCnt - 1
                str += LC.ErrLst.Item(i_row) & vbCrLf
            Next
            MessageBox.Show(str, LC.ErrCnt.ToString & " errores hallados", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        If VerificaLista() = False Then
            str = "Errores = " & LC.ErrCnt.ToString & ", advertencias = " & LC.WarCnt.ToString & vbCrLf
            For i_row = 0 To LC.ErrLst.Count - 1
                str += LC.ErrLst.Item(i_row) & vbCrLf
            Next
            MessageBox.Show(str, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Public Sub MenuItemAdd(ByVal ITM As S_MenuItem)
        LC.MenuItems.Add(ITM)
    End Sub

    Public Sub MenuItemsClear()
        If IsNothing(LC.MenuItems) Then LC.MenuItems = New List(Of S_MenuItem)
        LC.MenuItems.Clear()
    End Sub

    ''' <summary>
    ''' Text not found in UserLevel_N falls back to index 0, level 0. Because UserLevel_N holds the
    ''' Spanish, English and Portuguese words, stored levels in any of them map back correctly.
    ''' </summary>
    Private Function TranslateForCB1(ByRef Txt As String) As String
        Dim idx As Integer = Array.IndexOf(UserLevel_N, Txt)
        If idx < 0 Then idx = 0
        idx = CInt(UserLevel_V(idx))
        Select Case My.Application.Culture.Name
            Case "es-AR", "es-ES", "es-BO", "es-CL", "es-CO", "es-CR", "es-DO", "es-EC", "es-GT", "es-HN", "es-MX", "es-NI", "es-PA", "es-PE", "es-PR", "es-PY", "es-SV", "es-UY", "es-VE"
                Return UserLevel_es(idx)
            Case "en-US", "en-UK", "en-AU", "en-BZ", "en-CA", "en-CB", "en-GB", "en-IE", "en-JM", "en-NZ", "en-PH", "en-TT", "en-ZA", "en-ZW"
                Return UserLevel_us(idx)
            Case "pt-PT", "pt-BR"
                Return UserLevel_pt(idx)
            Case Else
                Return UserLevel_us(idx)
        End Select
    End Function

    ''' <summary>
    ''' Fills row i's level combo with the same culture-dependent words that TranslateForCB1
    ''' returns, so its assigned value is always one of the items.
    ''' </summary>
    Private Sub LangCB1(ByVal i As Integer)
        Dim R As DataGridViewRow = frmEdit.dgvMenu.Rows.Item(i)
        Dim cbx As DataGridViewComboBoxCell = CType(R.Cells(1), DataGridViewComboBoxCell)
        cbx.Items.Clear()
        With cbx.Items
            Select Case My.Application.Culture.Name
                Case "es-AR", "es-ES", "es-BO", "es-CL", "es-CO", "es-CR", "es-DO", "es-EC", "es-GT", "es-HN", "es-MX", "es-NI", "es-PA", "es-PE", "es-PR", "es-PY", "es-SV", "es-UY", "es-VE"
                    .AddRange(New Object() {"TODOS", "SUPERVISOR", "ADMIN"})
                Case "en-US", "en-UK", "en-AU", "en-BZ", "en-CA", "en-CB", "en-GB", "en-IE", "en-JM", "en-NZ", "en-PH", "en-TT", "en-ZA", "en-ZW"
                    .AddRange(New Object() {"EVERYONE", "SUPERVISOR", "ADMIN"})
                Case "pt-BR", "pt-PT"
                    .AddRange(New Object() {"TODOS", "SUPERVISOR", "ADMIN"})
                Case Else
                    .AddRange(New Object() {"EVERYONE", "SUPERVISOR", "ADMIN"})
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds ErrLst, ErrCnt and WarCnt from the grid and returns True only with no errors and no
    ''' warnings, so a warning also blocks Aceptar.
    ''' </summary>
    Private Function VerificaLista() As Boolean
        ' A grid holding only the entry row passes.
        If frmEdit.dgvMenu.Rows.Count < 2 Then Return True

        Dim i_row As Integer
        LC.ErrLst.Clear()
        LC.ErrCnt = 0
        LC.WarCnt = 0
        With frmEdit.dgvMenu
            For i_row = 0 To .Rows.Count - 2
                If .Item(0, i_row).Value = "" Then '(0) Mensaje
                    LC.ErrLst.Add("¡E!  Falta mensaje en línea " & (i_row + 1).ToString)
                    LC.ErrCnt += 1
                End If
                If .Item(1, i_row).Value = "" Then '(1) Usuario
                    LC.ErrLst.Add("¡E!  Falta usuario en línea " & (i_row + 1).ToString)
                    LC.ErrCnt += 1
                End If
                If .Item(2, i_row).Value = "" Then '(2) Variable
                    LC.ErrLst.Add("¡E!  Falta variable en línea " & (i_row + 1).ToString)
                    LC.ErrCnt += 1
                End If
                ' A non-numeric maximum is counted again as out of range by AnalizaMaxVal, so one
                ' bad value gives two errors.
                If Not IsNumeric(.Item(3, i_row).Value) Then '(3) Máx
                    LC.ErrLst.Add("¡E!  Debe ser valor numérico " & (i_row + 1).ToString)
                    LC.ErrCnt += 1
                End If
                ' Only the exact text "0" gives a warning; "0.0" goes to the range check instead.
                If .Item(3, i_row).Value = "0" Then
                    LC.ErrLst.Add("/!\  Máximo = 0 en línea " & (i_row + 1).ToString)
                    LC.WarCnt += 1
                Else
                    Dim RR As S_RtaAnalMaxVal = AnalizaMaxVal(i_row)
                    If Not RR.Rtdo Then
                        LC.ErrLst.Add("¡E!  Variable en línea " & (i_row + 1).ToString & _
                                      " Fuera de valor (tipo = " & RR.Tipo.ToString & ")")
                        LC.ErrCnt += 1
                    End If
                End If
                ' Point mode "Var" requires a points variable selected in cbVarPnt.
                If (.Item(4, i_row).Value = "Var") And (frmEdit.cbVarPnt.SelectedIndex < 0) Then
                    LC.ErrLst.Add("¡E!  Falta variable puntos para ítem " & (i_row + 1).ToString)
                    LC.ErrCnt += 1
                End If
            Next
            If (LC.WarCnt = 0) And (LC.ErrCnt = 0) Then
                Return True
            Else
                Return False
            End If
        End With
    End Function

    ''' <summary>
    ''' Checks row Idx's maximum against the size of its variable. An empty maximum counts as "0",
    ''' and both '.' and ',' become the current decimal separator, so "1,5" and "1.5" parse alike.
    ''' </summary>
    Private Function AnalizaMaxVal(ByVal Idx As Integer) As S_RtaAnalMaxVal
        Dim R As S_RtaAnalMaxVal
        R.Rtdo = True
        Dim d As String = Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator
        Dim Txt As String = CType(frmEdit.dgvMenu.Item(3, Idx).Value, String)
        ' Returning Nothing yields a default structure with Rtdo = False, so an empty variable
        ' cell also adds an out-of-range error.
        If IsNothing(frmEdit.dgvMenu.Item(2, Idx).Value) Then Return Nothing
        If IsNothing(Txt) Then Txt = "0"
        If Txt.Trim = "" Then Txt = "0"
        Txt = Txt.Replace(".", d)
        Txt = Txt.Replace(",", d)
        If Not IsNumeric(Txt) Then
            R.Rtdo = False
            Return R
        End If

        Dim CBXT As DataGridViewComboBoxCell = CType(frmEdit.dgvMenu.Item(2, Idx).Clone, DataGridViewComboBoxCell)
        ' Idx is reused from here on as the row's index in the EQU table.
        Idx = LC.EQU.IndexOf(frmEdit.dgvMenu.Item(2, Idx).Value)
        R.Tipo = LC.EQU.ValorEQU(Idx).Talla
        Dim dV As Double = CDbl(Txt)
        Select Case LC.EQU.ValorEQU(Idx).Talla
            Case ClassEQU.ClassEQU.E_Talla.bit
                ' A separator rejects whole-number sizes even for whole values: "1.0" fails for a
                ' bit, and 40000 fails for _Int because it exceeds 32767.
                If (dV > 1) Or (dV < 0) Or (Txt.IndexOf(d) >= 0) Then R.Rtdo = False
            Case ClassEQU.ClassEQU.E_Talla._Int
                If (dV > Int16.MaxValue) Or (dV < Int16.MinValue) Or (Txt.IndexOf(d) >= 0) Then R.Rtdo = False
            Case ClassEQU.ClassEQU.E_Talla.LInt
                If (dV > Int32.MaxValue) Or (dV < Int32.MinValue) Or (Txt.IndexOf(d) >= 0) Then R.Rtdo = False
            Case ClassEQU.ClassEQU.E_Talla._Real
                ' Reals are limited to single-precision magnitude.
                If dV > 3.402823E+38 Or dV < -3.402823E+38 Then R.Rtdo = False
        End Select
        Return R
    End Function

    ''' <summary>
    ''' If validation fails, the errors are shown and the form stays open with the stored items
    ''' untouched.
    ''' </summary>
    Private Sub frmEdit_Aceptar() Handles frmEdit.Aceptar
        If Not VerificaLista() Then
            Dim str As String = "Errores = " & LC.ErrCnt.ToString & ", advertencias = " & LC.WarCnt.ToString & vbCrLf
            For i_row As Integer = 0 To LC.ErrLst.Count - 1
                str += LC.ErrLst.Item(i_row) & vbCrLf
            Next
            MessageBox.Show(str, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' The grid replaces the whole list. Rebuilt items carry only Msg, Level, Var, MaxVal and
        ' Punto, while MinVal and vSize keep their defaults.
        LC.MenuItems.Clear()
        Dim ITM As S_MenuItem
        With frmEdit
            LC.PassSuper = Convert.ToUInt16(.nmPassSuper.Value)
            LC.PassAdmin = Convert.ToUInt16(.nmPassAdmin.Value)
            ' The points variable is looked up again by the combo's text.
            LC.VarPnt = LC.EQU.BuscaEQU(.cbVarPnt.Text)
            For i_row As Integer = 0 To .dgvMenu.Rows.Count - 2
                ITM.Msg = CType(.dgvMenu.Item(0, i_row).Value, String)
                ' Level is stored as the displayed localized word, which TranslateForCB1 accepts
                ' again on the next Show.
                ITM.Level = CType(.dgvMenu.Item(1, i_row).Value, String)
                ITM.Var = CType(.dgvMenu.Item(2, i_row).Value, String)
                ITM.MaxVal = CDbl(.dgvMenu.Item(3, i_row).Value)
                ITM.Punto = CType(.dgvMenu.Item(4, i_row).Value, String)
                LC.MenuItems.Add(ITM)
            Next
            ' Disposing the form here makes the next Show create a new one.
            .Dispose()
            RaiseEvent Modificado()
        End With

    End Sub

    ''' <summary>
    ''' Passes the form's variable search request on to this object's owner.
    ''' </summary>
    Private Sub frmEdit_BuscarVariable(ByVal Nombre As String) Handles frmEdit.BuscarVariable
        RaiseEvent BuscarVariable(Nombre)
    End Sub

End Class
