''' <summary>
''' Lets the user rename a list of sub names in a one-column grid, keeping three parallel lists in
''' step with the grid rows: each name as added, its latest accepted name, and a changed flag. The
''' caller fills it with Add_SubName, sets EQ, and afterwards reads NamesCount and the indexed
''' NamesOld, NamesNew and NamesChanged. CellBeginEdit records the cell value and row. CellEndEdit
''' then either restores that value with a warning or stores the new name and flags the row. Warning
''' texts come from formcambianombressubsLang.
''' </summary>
Public Class FormCambiaNombresSubs
    ''' <summary>
    ''' Cell value captured when an edit starts, written back into the cell whenever the typed name
    ''' is rejected.
    ''' </summary>
    Private _OldVal
    ''' <summary>
    ''' Row being edited, set in CellBeginEdit; CellEndEdit stores an accepted name at this index of
    ''' the lists.
    ''' </summary>
    Private _CurrentRow As Integer
    ''' <summary>
    ''' ValuesOld, ValuesNew and ValuesChc are indexed like the grid rows: name as added, latest
    ''' accepted name, and whether that name differs from the original.
    ''' </summary>
    Private ValuesOld As List(Of String)
    Private ValuesNew As List(Of String)
    Private ValuesChc As List(Of Boolean)
    Private resources As New System.ComponentModel.ComponentResourceManager(GetType(FormCambiaNombresSubs))
    Private Language As formcambianombressubsLang

    Public Sub New()
        InitializeComponent()
        ValuesOld = New List(Of String)
        ValuesNew = New List(Of String)
        ValuesChc = New List(Of Boolean)
        ' Culture comes from the saved idioma setting; cultures the class does not list get
        ' English.
        Language = New formcambianombressubsLang(My.Settings.idioma)
    End Sub

    ''' <summary>
    ''' Must be assigned before any cell edit finishes, because CellEndEdit looks names up through
    ''' its backing field _EQ.
    ''' </summary>
    Public Property EQ As ClassEQU.ClassEQU

    Public ReadOnly Property NamesCount As Integer
        Get
            Return ValuesOld.Count
        End Get
    End Property
    Default Public ReadOnly Property NamesOld(ByVal Index As Integer) As String
        Get
            ' Checking against ValuesChc.Count covers all three lists because Add_SubName grows
            ' each by one item together; an out-of-range index gives an empty string rather than
            ' an exception.
            If Index < 0 Or Index >= ValuesChc.Count Then Return ""
            Return ValuesOld(Index)
        End Get
    End Property
    Public ReadOnly Property NamesNew(ByVal Index As Integer) As String
        Get
            If Index < 0 Or Index >= ValuesChc.Count Then Return ""
            Return ValuesNew(Index)
        End Get
    End Property
    Public ReadOnly Property NamesChanged(ByVal Index As Integer) As Boolean
        Get
            If Index < 0 Or Index >= ValuesChc.Count Then Return False
            Return ValuesChc(Index)
        End Get
    End Property
    ''' <summary>
    ''' The name is stored as both old and new value and marked unchanged, so list index i stays
    ''' equal to grid row i.
    ''' </summary>
    Public Sub Add_SubName(ByVal Name As String)
        ValuesOld.Add(Name)
        ValuesNew.Add(Name)
        ValuesChc.Add(False)
        dgvTabs.Rows.Add(Name)
    End Sub
    Private Sub FormCambiaNombresSubs_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Escape acts like a click on the exit button.
        If e.KeyChar = ChrW(Keys.Escape) Then
            cmdExit.PerformClick()
        End If
    End Sub

    Private Sub FormCambiaNombresSubs_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dgvTabs.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
    End Sub

    Private Sub dgvTabs_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvTabs.CellBeginEdit
        ' Saved before editing so a rejected name can be restored.
        _OldVal = dgvTabs.Item(0, e.RowIndex).Value
        _CurrentRow = e.RowIndex
    End Sub

    Private Sub dgvTabs_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTabs.CellContentClick

    End Sub

    ''' <summary>
    ''' Validates the typed name in order: other grid rows, other rows' current names, other rows'
    ''' original names, then EQ variables and functions. The first clash shows a warning and reverts
    ''' the cell. Only a name passing every check is stored.
    ''' </summary>
    Private Sub dgvTabs_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTabs.CellEndEdit
        Dim Indx As Integer
        Dim NewText As String = dgvTabs.Item(0, e.RowIndex).Value.ToString
        Dim Msg As String
        Dim Msg1 As String = Language.GetString("vb_Repetido")
        For Indx = 0 To dgvTabs.RowCount - 1
            ' The edited row is skipped, so retyping its own name or changing only letter case is
            ' not a clash.
            If Indx = e.RowIndex Then Continue For
            ' All comparisons ignore case through ToLower; the message shows the clashing row as
            ' Indx + 1, a 1-based number.
            If dgvTabs.Item(0, Indx).Value.ToString.ToLower = NewText.ToLower Then
                Msg = Language.GetString("vb_ya_ex_fila")
                MessageBox.Show("""" & dgvTabs.Item(0, e.RowIndex).Value.ToString & """" & Msg & (Indx + 1).ToString, Msg1, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                dgvTabs.Item(0, e.RowIndex).Value = _OldVal
                Exit Sub
            End If
            If ValuesNew.Item(Indx).ToLower = NewText.ToLower Then
                Msg = Language.GetString("vb_ya_ex_fila")
                MessageBox.Show("""" & dgvTabs.Item(0, e.RowIndex).Value.ToString & """" & Msg & (Indx + 1).ToString, Msg1, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                dgvTabs.Item(0, e.RowIndex).Value = _OldVal
                Exit Sub
            End If
            ' Blocks taking another row's original name even after that row was renamed. Example:
            ' row 1 "Calc" renamed to "Compute", then row 2 set to "calc", is refused with
            ' vb_no_cambio.
            If ValuesOld.Item(Indx).ToLower = NewText.ToLower Then
                Msg = Language.GetString("vb_no_cambio")
                MessageBox.Show("""" & dgvTabs.Item(0, e.RowIndex).Value.ToString & """" & Msg & (Indx + 1).ToString, Msg1, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                dgvTabs.Item(0, e.RowIndex).Value = _OldVal
                Exit Sub
            End If
        Next
        ' Variable names are searched first, then function names. The localized text opens a
        ' parenthesis that the trailing ")" closes around the EQ name.
        Indx = _EQ.IndexOf(NewText)
        If Indx >= 0 Then
            Msg = Language.GetString("vb_ya_ex_variable")
            MessageBox.Show("""" & dgvTabs.Item(0, e.RowIndex).Value.ToString & """" & Msg & _EQ.NombreEQU(Indx) & ")", Msg1, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            dgvTabs.Item(0, e.RowIndex).Value = _OldVal
        Else
            Indx = _EQ.IndexOfFx(NewText)
            If Indx >= 0 Then
                Msg = Language.GetString("vb_ya_ex_variable")
                MessageBox.Show("""" & dgvTabs.Item(0, e.RowIndex).Value.ToString & """" & Msg & _EQ.NombreEQUF(Indx) & ")", Msg1, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                dgvTabs.Item(0, e.RowIndex).Value = _OldVal
            Else
                ' A name equal to this row's original ignoring case, e.g. "Calc" edited to "calc",
                ' is stored as typed but flagged unchanged with white, regular text. Any other
                ' accepted name is flagged changed and shown in bold on light gray.
                If ValuesOld.Item(_CurrentRow).ToLower = NewText.ToLower Then
                    ValuesNew.Item(_CurrentRow) = NewText
                    ValuesChc.Item(_CurrentRow) = False
                    dgvTabs.Rows.Item(_CurrentRow).Cells(0).Style.BackColor = Color.White
                    dgvTabs.Rows.Item(_CurrentRow).Cells(0).Style.Font = New Font(dgvTabs.Font.Name, dgvTabs.Font.Size, FontStyle.Regular)
                Else
                    ValuesNew.Item(_CurrentRow) = NewText
                    ValuesChc.Item(_CurrentRow) = True
                    dgvTabs.Rows.Item(_CurrentRow).Cells(0).Style.BackColor = Color.LightGray
                    dgvTabs.Rows.Item(_CurrentRow).Cells(0).Style.Font = New Font(dgvTabs.Font.Name, dgvTabs.Font.Size, FontStyle.Bold)
                End If
            End If
        End If
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click

    End Sub
End Class

''' <summary>
''' Maps message keys to Spanish, English or Portuguese texts.
''' </summary>
Public Class formcambianombressubsLang
    Dim Arr0() As String
    Dim Arr1() As String
    Dim Arr2() As String
    Dim Arr3() As String
    Dim MsgDict As Dictionary(Of String, String)

    ' on "en-US"
    Sub New(Optional ByVal CultureName As String = "en-US")
        ' Arr0 holds the keys, and Arr1 to Arr3 hold translations at the same positions.
        ' SetCulture pairs them by index, so all four arrays must keep the same length and order.
        Arr0 = New String(0 To 3) {"vb_Repetido", "vb_ya_ex_fila", "vb_ya_ex_variable", "vb_no_cambio"}
        Arr1 = New String(0 To 3) {"Repetido", " ya existe en la fila ", " ya existe como una variable (", "No se permite cambio a nombre preexistente o cambiado en un solo paso"}
        Arr2 = New String(0 To 3) {"Repeated", " already exists in the row ", " already exists as a variable (", "No change to pre-existing or changed name allowed in one step"}
        Arr3 = New String(0 To 3) {"Repetida", "  já existe na linha", "  já existe como uma variável (", "Alterar para nome preexistente ou alterado em uma etapa não é permitido"}
        SetCulture(CultureName)
    End Sub

    Public Sub SetCulture(ByVal CultureName As String)
        Dim Indx As Integer
        ' The dictionary is rebuilt on each call, so switching culture replaces every text.
        MsgDict = New Dictionary(Of String, String)
        Select Case CultureName
            Case "es-AR", "es-ES", "es-BO", "es-CL", "es-CO", _
            "es-CR", "es-DO", "es-EC", "es-GT", "es-HN", _
            "es-MX", "es-NI", "es-PA", "es-PE", "es-PR", _
            "es-PY", "es-SV", "es-UY", "es-VE"
                CultureName = "es-AR"
                For Indx = 0 To Arr0.Length - 1
                    MsgDict.Add(Arr0(Indx), Arr1(Indx))
                Next
            Case "en-US", "en-UK", "en-AU", "en-BZ", "en-CA", _
            "en-CB", "en-GB", "en-IE", "en-JM", "en-NZ", _
            "en-PH", "en-TT", "en-ZA", "en-ZW"
                CultureName = "en-US"
                For Indx = 0 To Arr0.Length - 1
                    MsgDict.Add(Arr0(Indx), Arr2(Indx))
                Next
            Case "pt-BR", "pt-PT"
                CultureName = "pt-PT"
                For Indx = 0 To Arr0.Length - 1
                    MsgDict.Add(Arr0(Indx), Arr3(Indx))
                Next
            ' Any culture not listed above gets the English texts.
            Case Else
                CultureName = "en-US"
                For Indx = 0 To Arr0.Length - 1
                    MsgDict.Add(Arr0(Indx), Arr2(Indx))
                Next
        End Select
    End Sub

    Function GetString(ByVal Key As String) As String
        Dim Msg As String = ""
        ' An unknown key yields an empty string instead of an exception.
        If MsgDict.TryGetValue(Key, Msg) Then
            Return Msg
        End If
        Return ""
    End Function

End Class
