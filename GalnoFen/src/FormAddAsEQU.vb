' Turns a variable name, a count, a start address, a numbering start, an area picked from nine
' radio buttons and a size into one or more declaration lines of the form name = prefix plus
' address. Each radio button carries its area in Tag, set in the constructor, so the handlers read
' the area straight from the checked button. Picking an area raises Proporcionar_Max_Vars so the
' host can fill MaxItemsArea and ItemsInArea before the count limit is set. With BuiltInMethod
' set, cmdAdd_Click builds the lines through AñadirEQU and ComponeEquAdd; otherwise it only closes
' with OK.
Imports ClassEQU.ClassEQU
Imports mdlGL.GL
Public Class FormAddAsEQU
    Public Sub New()

        ' Llamada necesaria para la inicialización del diseñador de Windows Forms.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        With opTipo
            ' The order of the additions sets each button's index: Item(0) to Item(8) must stay
            ' RadioButton1 to RadioButton9 for the Tag lines below and for _OpSel.
            .Add(RadioButton1)
            .Add(RadioButton2)
            .Add(RadioButton3)
            .Add(RadioButton4)
            .Add(RadioButton5)
            .Add(RadioButton6)
            .Add(RadioButton7)
            .Add(RadioButton8)
            .Add(RadioButton9)
            .Item(0).Tag = Area_de_EQU.Voltil
            .Item(1).Tag = Area_de_EQU.Memoria
            .Item(2).Tag = Area_de_EQU.Input
            .Item(3).Tag = Area_de_EQU.Output
            .Item(4).Tag = Area_de_EQU.AnaInput
            .Item(5).Tag = Area_de_EQU.AnaOutput
            .Item(6).Tag = Area_de_EQU.Timer
            .Item(7).Tag = Area_de_EQU.Counter
            .Item(8).Tag = Area_de_EQU.Dim
        End With
    End Sub

    Public opTipo As New List(Of RadioButton)
    ''' <summary>
    ''' Index in opTipo of the last area button that became checked.
    ''' </summary>
    Public _OpSel As Integer
    Private _MaxItemsArea As Integer
    Private _ItemsInArea As Integer

    Public Event Proporcionar_Max_Vars(ByVal Area As Area_de_EQU)

    Public Property MaxItemsArea() As Integer
        Get
            Return _MaxItemsArea
        End Get
        Set(ByVal Value As Integer)
            _MaxItemsArea = Value
        End Set
    End Property

    Public Property ItemsInArea() As Integer
        Get
            Return _ItemsInArea
        End Get
        Set(ByVal Value As Integer)
            _ItemsInArea = Value
        End Set
    End Property

    ''' <summary>
    ''' When True, cmdAdd_Click writes the declarations itself; when False it only returns OK and
    ''' leaves the fields for the caller to read.
    ''' </summary>
    Public Property BuiltInMethod() As Boolean

    Public Property VarArea() As Area_de_EQU
        Get
            Return _VarArea
        End Get
        Set(ByVal Value As Area_de_EQU)
            ' SetVarArea checks the matching button, whose CheckedChanged handler then stores
            ' _VarArea and _OpSel again.
            _VarArea = Value
            SetVarArea()
        End Set
    End Property
    Private _VarArea As Area_de_EQU

    Private Sub FormAddAsEQU_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.cbBit.SelectedIndex = 0
    End Sub

    Private Sub nmCantidad_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nmCantidad.ValueChanged
        ' A count of 1 turns off the numbering group, as AñadirEQU then ignores the numbering
        ' start for a name without %.
        If nmCantidad.Value = 1 Then
            Me.gbNum.Enabled = False
        Else
            Me.gbNum.Enabled = True
        End If
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButton1.CheckedChanged, RadioButton9.CheckedChanged, RadioButton8.CheckedChanged, RadioButton7.CheckedChanged, RadioButton6.CheckedChanged, RadioButton5.CheckedChanged, RadioButton4.CheckedChanged, RadioButton3.CheckedChanged, RadioButton2.CheckedChanged
        ' RaiseEvent runs the host's handlers before the next line, so they can set MaxItemsArea
        ' and ItemsInArea for this area. The limit is the room left: 100 minus 97 gives 3, and a
        ' full or overfull area gives 0.
        RaiseEvent Proporcionar_Max_Vars(CType(sender.tag, Area_de_EQU))
        Dim n As Integer = Me._MaxItemsArea - Me._ItemsInArea
        If n < 0 Then n = 0

        Try
            Me.nmCantidad.Maximum = n
        Catch ex As Exception
            Me.nmCantidad.Maximum = 1
        End Try

        Dim rd As RadioButton = DirectCast(sender, RadioButton)
        ' CheckedChanged fires both for the button losing the check and for the one gaining it, so
        ' only the checked one records the selection.
        If rd.Checked = False Then Exit Sub
        Me._OpSel = Me.opTipo.IndexOf(DirectCast(sender, RadioButton))
        Me._VarArea = CType(rd.Tag, Area_de_EQU)

    End Sub

    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdExit.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub


    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAdd.Click
        Dim i As Integer
        ' i stops at the first checked area button, whose Tag becomes the area passed to
        ' AñadirEQU.
        For i = 0 To Me.opTipo.Count - 1
            If Me.opTipo(i).Checked = True Then Exit For
        Next

        If Me.txtNombre.Text = "" Then
            MessageBox.Show("Debe escribir un nombre para la variable", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' Catches names made only of spaces, which pass the empty test above.
        If Me.txtNombre.Text.Trim = "" Then
            MessageBox.Show("Debe escribir un nombre para la variable", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The untrimmed text is searched, so leading and trailing spaces are refused here too.
        If Me.txtNombre.Text.IndexOf(" ") >= 0 Then
            MessageBox.Show("No debe tener espacios", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If Me.BuiltInMethod Then
            '----------------- Script Añadir a EQU -------------
            Dim Talla As E_Talla = E_Talla.Ninguno
            ' With no size option checked Talla stays Ninguno; if several were checked, the last
            ' test wins.
            If Me.opInt16.Checked = True Then Talla = E_Talla._16
            If Me.opInt32.Checked = True Then Talla = E_Talla._32
            If Me.opReal.Checked = True Then Talla = E_Talla._Real
            If Me.opBool.Checked = True Then Talla = E_Talla._Bit

            ' cbBit's index is passed only while it is enabled, which opBool_CheckedChanged ties
            ' to the bit size.
            Me.AñadirEQU(Me.txtNombre.Text.Trim, CType(Me.nmCantidad.Value, Integer),
                   If(Me.cbBit.Enabled, Me.cbBit.SelectedIndex, 0), CType(Me.nmDir.Value, Integer),
                   Me.opTipo.Item(i).Tag, Me.chkAutoDir.Checked,
                   CType(Me.nmNumDesde.Value, Integer), Talla)

            '----------------- Script Añadir a EQU -------------
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub

    ''' <summary>
    ''' Enter runs the same checks as the Add button; Chr(27), Escape, closes with Cancel.
    ''' </summary>
    Private Sub FormAddAsEQU_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ControlChars.Cr Then cmdAdd_Click(Me.cmdAdd, Nothing)
        If e.KeyChar = Chr(27) Then Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub chkAutoDir_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkAutoDir.CheckedChanged
        Me.nmDir.Enabled = Not Me.chkAutoDir.Checked
    End Sub

    Private Sub opBool_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles opBool.CheckedChanged
        Me.cbBit.Enabled = Me.opBool.Checked
    End Sub

    Friend Sub AñadirEQU(ByVal Nombre As String, ByVal Cantidad As Integer,
                       ByVal nBit As Integer, ByVal Dirección As Integer,
                       ByVal Area As Area_de_EQU, ByVal AutoDir As Boolean,
                       ByVal StartDir As Integer, ByVal Talla As E_Talla)

        If Area <> Area_de_EQU.V And Area <> Area_de_EQU.M And Area <> Area_de_EQU.I And Area <> Area_de_EQU.Q Then
            If Talla = E_Talla.Digital Then Talla = E_Talla._16
        End If
        ' In areas I, Q, AI, AQ, CT and TP, Largo and Real sizes become _16.
        If Area = Area_de_EQU.I Or Area = Area_de_EQU.Q Or Area = Area_de_EQU.AI Or Area = Area_de_EQU.AQ Or Area = Area_de_EQU.CT _
        Or Area = Area_de_EQU.TP Then
            If Talla = E_Talla.Largo Or Talla = E_Talla.Real Then Talla = E_Talla._16
        End If

        ' The tables as they stand (typed rows, marks) go to the list first, as the tables are made again from it below.
        GL.FrmMain.AC.Grid2EQU()
        ' Nombre "Motor%", Cantidad 3 and StartDir 5 give Motor5, Motor6 and Motor7. Without %,
        ' the number is appended, so "Motor" gives the same three names.
        For i As Integer = 1 To Cantidad
            Dim nmb As String
            Dim NumTxt As String
            Dim PosPct As Integer

            ' A negative StartDir numbers the names from 0.
            If StartDir < 0 Then
                NumTxt = (i - 1).ToString
            Else
                NumTxt = (StartDir + (i - 1)).ToString
            End If

            PosPct = Nombre.IndexOf("%")
            If PosPct >= 0 Then
                nmb = Nombre.Replace("%", NumTxt)
            Else
                nmb = Nombre & NumTxt
            End If
            ' One name with no % is declared as it is, as the numbering start only matters for more than one.
            If Cantidad = 1 And PosPct < 0 Then nmb = Nombre

            ' Addresses run on from Dirección, and 32-bit and real sizes double the whole value:
            ' Dirección 10 and i = 2 give 11, then 22.
            Dim LocDir As Integer = Dirección + i - 1
            If Talla = E_Talla._32 Or Talla = E_Talla._Real Then LocDir *= 2

            ' cbBit is only disabled for non-bool sizes, not reset, so cmdAdd_Click passes 0
            ' while cbBit is disabled.
            nmb = ComponeEquAdd(nmb, LocDir, Area, CType(nBit, Byte), Talla)
            GL.FrmMain.AC.Cmpl.EquAdd(nmb)
        Next

        Dim grd As DataGridView = GL.FrmMain.AC.GetActive_VarGrd(CType(Area, Integer))
        GL.FrmMain.AC.Equs2Grid(CType(-1, frmEditor.e_VarArea))
        GL.FrmMain.AC.MekeChanged(0)

    End Sub

    ''' <summary>
    ''' Builds one declaration line. "Motor5", 22, Memoria, nBit 0 and _32 give "Motor5 = m22¨lng¨"
    ''' followed by the fixed trailing fields.
    ''' </summary>
    Private Function ComponeEquAdd(ByVal Nombre As String, ByVal Dirección As Integer,
                     ByVal Area As Area_de_EQU, Optional ByVal nBit As Byte = 0,
                     Optional ByVal Talla As E_Talla = E_Talla.Ninguno) As String

        Dim nmb As String = Nombre & " = "
        Select Case Area
            Case Area_de_EQU.Voltil
                nmb &= "v" & Dirección.ToString
            Case Area_de_EQU.Memoria
                nmb &= "m" & Dirección.ToString
            Case Area_de_EQU.Input
                nmb &= "i" & Dirección.ToString
            Case Area_de_EQU.Output
                nmb &= "q" & Dirección.ToString
            Case Area_de_EQU.AnaInput
                nmb &= "ai" & Dirección.ToString
            Case Area_de_EQU.AnaOutput
                nmb &= "aq" & Dirección.ToString
            Case Area_de_EQU.Timer
                nmb &= "tp" & Dirección.ToString
            Case Area_de_EQU.Counter
                nmb &= "ct" & Dirección.ToString
            Case Area_de_EQU.Dim
                nmb &= "#" & Dirección.ToString
        End Select

        ' nBit holds cbBit's index, so index 0 adds no bit suffix and index 3 adds ".2".
        If nBit > 0 Then nmb &= "." & (nBit - 1).ToString

        Dim Tlla As String
        Select Case Talla
            Case E_Talla._Bit : Tlla = "bool"
            Case E_Talla._16 : Tlla = "int"
            Case E_Talla._32 : Tlla = "lng"
            Case E_Talla._Real : Tlla = "sng"
        End Select
        ' The size keyword and the fixed trailing fields follow the address, each set off by ¨.
        nmb &= "¨" & Tlla & "¨¨0¨-1¨-16777216¨0¨"
        Return nmb
    End Function

    ''' <summary>
    ''' Checking a button fires its CheckedChanged handler, which updates _VarArea and _OpSel. The
    ''' none case instead unchecks all of the buttons in opTipo.
    ''' </summary>
    Private Sub SetVarArea()
        Select Case Me._VarArea
            Case Area_de_EQU.Voltil : Me.RadioButton1.Checked = True
            Case Area_de_EQU.Memoria : Me.RadioButton2.Checked = True
            Case Area_de_EQU.Input : Me.RadioButton3.Checked = True
            Case Area_de_EQU.Output : Me.RadioButton4.Checked = True
            Case Area_de_EQU.AnaInput : Me.RadioButton5.Checked = True
            Case Area_de_EQU.AnaOutput : Me.RadioButton6.Checked = True
            Case Area_de_EQU.none
                For n As Integer = 0 To Me.opTipo.Count - 1
                    Me.opTipo.Item(n).Checked = False
                Next
            Case Area_de_EQU.Timer : Me.RadioButton7.Checked = True
            Case Area_de_EQU.Counter : Me.RadioButton8.Checked = True
            Case Area_de_EQU.Dim : Me.RadioButton9.Checked = True
        End Select
    End Sub

End Class
