' Configures up to eight parallel expansion modules and seven serial SBus expansions for a PLC
' project, and shows the I/O addresses each one takes. The constructor calls Init, which gathers
' the designer controls into indexed lists and loads the SBus catalogue from exps.lst;
' Inicializando is raised meanwhile so the SBus selection handler ignores the events this fires.
' The seven SBus slots live in Exp_Ser, which the ExpAsDesc property, the getters, AsumeExps,
' Exp2Display and the SBus name handler all share. SetCmpl supplies the offsets used for the
' parallel address lists, and the Cmpl that Exp2Display needs to show read and write targets.
Option Explicit On
Imports System.Text
Partial Public Class FormExpP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Guard flag: while True, cbSbusExp_SelectedIndexChanged returns at once, so filling the
    ''' combos in the constructor does not write names into Exp_Ser.
    ''' </summary>
    Private Inicializando As Boolean = False
    Private resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormExpP))

    '-----------------------------------------
    ' Esta función es llamada para finalizar
    ' la congiguracion o cuando se presiona
    ' ESC en pleno formulario.
    ' ----------------------------------------
    Private Sub FormExpP_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Chr(27) is the Escape key, so Escape behaves like clicking Cancel.
        If e.KeyChar = Chr(27) Then
            cmdCancel.PerformClick()
        End If
    End Sub

    Private Sub FormExpP_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Clears the flag again after construction; the constructor already lowers it once Init
        ' has finished.
        Inicializando = False
    End Sub

    '-----------------------------------------------------
    ' Los siguientes procedimientos y funciones se usan
    ' para configurar estas propiedades.
    '-----------------------------------------------------
    Public Property ExpAsDesc As ClsExp_S.s_ExpS()
        Get
            ' Returns the internal array itself, not a copy, so a caller that changes its elements
            ' changes this form's state.
            Return Exp_Ser
        End Get
        Set(value As ClsExp_S.s_ExpS())
            ' Goes through AsumeExps, which keeps only named entries and refreshes the SBus
            ' controls.
            AsumeExps(value)
        End Set
    End Property

    ''' <summary>
    ''' Works out where the expansion I/O areas begin: parallel areas start just after the base
    ''' unit's own I/O, and serial areas start after the space kept for ExpPar parallel modules.
    ''' </summary>
    Public Sub SetCmpl(ByRef Compila As CompilaCPx.Compila)
        Cmpl = Compila
        Offset_I_P = 0
        ' Rounds CantI up to whole groups of 16. For example, CantI = 20 gives 20 Mod 16 = 4, so
        ' 1, plus 20 \ 16 = 1, so Offset_I_P = 2; with ExpPar = 3, Offset_I_S = 2 + 6 = 8.
        If Cmpl.Desc.CantI Mod 16 > 0 Then
            Offset_I_P = 1
        End If
        Offset_I_P += (Cmpl.Desc.CantI \ 16)
        ' Each parallel module is given 2 digital-input units, the same step of 2 used in the
        ' address list of ComboBox1_SelectedIndexChanged.
        Offset_I_S = Offset_I_P + Cmpl.Desc.ParaCmpl.ExpPar * 2

        Offset_Q_P = 0
        ' Same rounding up to groups of 16 as for inputs, applied to CantQ.
        If Cmpl.Desc.CantQ Mod 16 > 0 Then
            Offset_Q_P = 1
        End If
        Offset_Q_P += (Cmpl.Desc.CantQ \ 16)
        Offset_Q_S = Offset_Q_P + Cmpl.Desc.ParaCmpl.ExpPar * 2

        ' Analog areas are not rounded: they start right after the CantAI base channels, and 8 per
        ' parallel module are kept before the serial area.
        Offset_AI_P = Cmpl.Desc.CantAI
        Offset_AI_S = Offset_AI_P + Cmpl.Desc.ParaCmpl.ExpPar * 8

        Offset_AQ_P = Cmpl.Desc.CantAQ
        Offset_AQ_S = Offset_AQ_P + Cmpl.Desc.ParaCmpl.ExpPar * 8
    End Sub

    Public Function GetExpAsInt16() As Int16()
        ' Returns the SBusItem array itself; Init gives it seven entries, all zero.
        Return SBusItem
    End Function

    Public Function GetExpAsDesc() As ClsExp_S.s_ExpS()
        Return Exp_Ser
    End Function

    Public Function GetExpAsDesc(ByVal Index As Integer) As ClsExp_S.s_ExpS
        ' An index outside the seven slots returns Nothing instead of throwing.
        If Index < 0 Or Index >= Exp_Ser.Length Then
            Return Nothing
        End If
        Return Exp_Ser(Index)
    End Function

    ''' <summary>
    ''' Replaces every SBus slot with the named entries of value, counts them in Exp_Cnt, then
    ''' redraws the controls. Unnamed or missing entries leave their slot empty.
    ''' </summary>
    Private Sub AsumeExps(ByVal value As ClsExp_S.s_ExpS())
        Dim Exp As ClsExp_S.s_ExpS, Cnt As Integer
        Me.Cursor = Cursors.WaitCursor
        ' When value is Exp_Ser itself, as when the property getter's result is assigned back, it
        ' is cloned first. Otherwise the Array.Clear below would empty the source before it could
        ' be copied.
        If value Is Exp_Ser Then
            value = CType(value.Clone(), ClsExp_S.s_ExpS())
        End If
        Array.Clear(Exp_Ser, 0, 7)
        Exp_Cnt = 0
        For Cnt = 0 To 6
            Try
                ' If value has fewer than seven entries or is Nothing, the exception is caught and
                ' that slot just stays empty.
                Exp = value(Cnt)
                If Exp.Name = "" Then
                    Continue For
                End If
                Exp_Ser(Cnt) = Exp
                Exp_Cnt += 1
            Catch ex As Exception

            End Try
        Next
        Exp2Display()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Shows each named slot in its row of controls. Empty slots are skipped, and their controls
    ''' keep whatever they showed before.
    ''' </summary>
    Private Sub Exp2Display()
        Dim Exp As ClsExp_S.s_ExpS, Exp_I As Integer, Idx As Integer
        Dim ceq As ClassEQU.ClassEQU.Modelo_EQU
        For Exp_I = 0 To Exp_Ser.Length - 1
            Exp = Exp_Ser(Exp_I)
            If Exp.Name = "" Then
                Continue For
            End If
            ' Nombre
            Idx = cbSbusExp(Exp_I).Items.IndexOf(Exp.Name)
            ' The name must be selected before the function, because selecting a name runs
            ' cbSbusExp_SelectedIndexChanged. That handler refills the function list and resets it
            ' to the first item, which would override the function chosen next.
            cbSbusExp(Exp_I).SelectedIndex = Idx
            ' Funcion
            Idx = cbSBusFunc(Exp_I).Items.IndexOf(Exp.FuncName)
            cbSBusFunc(Exp_I).SelectedIndex = Idx
            Idx = IndexOfExpSer(Exp.Name, Exp.FuncName)
            ' Para Lecturas.
            If Exp.Reads.WordCount > 0 Then
                ' The read origin is shown as a number in a disabled simple combo, so the user can
                ' see it but not edit it.
                cbSBusOrg(Exp_I).Text = Exp.Reads.Org.ToString()
                cbSBusOrg(Exp_I).DropDownStyle = ComboBoxStyle.Simple
                cbSBusOrg(Exp_I).Enabled = False

                ' Turns the read destination address into a variable, using Cmpl from SetCmpl. A
                ' variable with no user name is matched by its IEC name.
                ceq = Cmpl.EQU_por_Dir(Exp.Reads.Dst)
                If ceq.Nombre = "" Then
                    ceq.Nombre = ceq.IEC_Name
                End If
                Idx = cbSBusDst(Exp_I).Items.IndexOf(ceq.Nombre)
                ' If the variable is not among the combo's items, the previous selection is left
                ' in place.
                If Idx >= 0 Then
                    cbSBusDst(Exp_I).SelectedIndex = Idx
                End If
                cbSBusDst(Exp_I).DropDownStyle = ComboBoxStyle.DropDown
                cbSBusDst(Exp_I).Enabled = True
                lbSBusNVars(Exp_I).Text = Exp.Reads.WordCount.ToString()
            End If
            ' Para Escritura
            If Exp.Writes.WordCount > 0 Then
                cbSBusPlcOrg(Exp_I).Text = Exp.Writes.Org.ToString()
                cbSBusExpDst(Exp_I).Text = Exp.Writes.Dst.ToString()
                ceq = Cmpl.EQU_por_Dir(Exp.Writes.Org)
                ' As for the reads, a variable with no user name is looked up by its IEC name.
                Idx = cbSBusPlcOrg(Exp_I).Items.IndexOf(If(ceq.Nombre = "", ceq.IEC_Name, ceq.Nombre))
                If Idx >= 0 Then
                    cbSBusPlcOrg(Exp_I).SelectedIndex = Idx
                End If

                lbSBusNVarsWr(Exp_I).Text = Exp.Writes.WordCount.ToString()
            End If
        Next

    End Sub
    ''' <summary>
    ''' Fills the indexed control lists used by every handler. LoadSBusDesc must stay last because
    ''' it fills the cbSbusExp combos listed here.
    ''' </summary>
    Private Sub Init()
        Dim Cnt As Integer
        cbExp = New List(Of ComboBox)
        cbExp.Add(ComboBox1)
        cbExp.Add(ComboBox2)
        cbExp.Add(ComboBox3)
        cbExp.Add(ComboBox4)
        cbExp.Add(ComboBox5)
        cbExp.Add(ComboBox6)
        cbExp.Add(ComboBox7)
        cbExp.Add(ComboBox8)
        For Cnt = 0 To cbExp.Count - 1
            ' Item order matters: the handler reads SelectedIndex as the model passed to
            ' ClsExp_P.IO_Size, and index 0, "No", means no module.
            cbExp(Cnt).Items.Add("No")
            cbExp(Cnt).Items.Add("MD32S")
            cbExp(Cnt).Items.Add("MD32E")
            cbExp(Cnt).Items.Add("MD16E16S")
            cbExp(Cnt).SelectedIndex = 0
        Next
        Shps = New List(Of ShapeControl.ShapeControl)
        ' Shapes are listed in slot order, not in the order of their numbers, so Shps(i) is the
        ' outline drawn for cbExp(i).
        Shps.Add(RectangleShape2)
        Shps.Add(RectangleShape3)
        Shps.Add(RectangleShape5)
        Shps.Add(RectangleShape4)
        Shps.Add(RectangleShape9)
        Shps.Add(RectangleShape8)
        Shps.Add(RectangleShape6)
        Shps.Add(RectangleShape7)
        Dim Tam As Integer = [Enum].GetValues(GetType(ClassPLC.clsCP22x.e_Modelo_S)).GetLength(0)
        Dim s_MSlot(Tam - 1) As String
        For Cnt = 0 To s_MSlot.Length - 1
            s_MSlot(Cnt) = [Enum].GetName(GetType(ClassPLC.clsCP22x.e_Modelo_S), Cnt)
        Next
        ' --------------------------------------------------------
        LstIO_P = New List(Of ListBox)
        LstIO_P.Add(ListBox1)
        LstIO_P.Add(ListBox2)
        LstIO_P.Add(ListBox3)
        LstIO_P.Add(ListBox4)
        LstIO_P.Add(ListBox5)
        LstIO_P.Add(ListBox6)
        LstIO_P.Add(ListBox7)
        LstIO_P.Add(ListBox8)


        SBusShapes = New List(Of ShapeControl.ShapeControl)
        With SBusShapes
            .Add(ShapeControl1)
            .Add(ShapeControl2)
            .Add(ShapeControl3)
            .Add(ShapeControl4)
            .Add(ShapeControl5)
            .Add(ShapeControl6)
            .Add(ShapeControl7)
        End With

        lbSBusNVars = New List(Of Label)
        lbSBusNVars.Add(lbSBusNVars1)
        lbSBusNVars.Add(lbSBusNVars2)
        lbSBusNVars.Add(lbSBusNVars3)
        lbSBusNVars.Add(lbSBusNVars4)
        lbSBusNVars.Add(lbSBusNVars5)
        lbSBusNVars.Add(lbSBusNVars6)
        lbSBusNVars.Add(lbSBusNVars7)
        '-----------------------
        cbSbusExp = New List(Of ComboBox)
        cbSBusFunc = New List(Of ComboBox)
        cbSBusOrg = New List(Of ComboBox)
        cbSBusDst = New List(Of ComboBox)
        cbSBusExpDst = New List(Of ComboBox)
        cbSBusPlcOrg = New List(Of ComboBox)
        lbSBusNVarsWr = New List(Of Label)
        '----------------------------------------------
        cbSbusExp.Add(cbSbusExp1)
        cbSbusExp.Add(cbSbusExp2)
        cbSbusExp.Add(cbSbusExp3)
        cbSbusExp.Add(cbSbusExp4)
        cbSbusExp.Add(cbSbusExp5)
        cbSbusExp.Add(cbSbusExp6)
        cbSbusExp.Add(cbSbusExp7)
        ' Only the first SBus name combo is enabled here; each later one is enabled when the slot
        ' before it gets a name.
        cbSbusExp(0).Enabled = True
        '------------------------------------------------
        cbSBusFunc.Add(cbSBusFunc1)
        cbSBusFunc.Add(cbSBusFunc2)
        cbSBusFunc.Add(cbSBusFunc3)
        cbSBusFunc.Add(cbSBusFunc4)
        cbSBusFunc.Add(cbSBusFunc5)
        cbSBusFunc.Add(cbSBusFunc6)
        cbSBusFunc.Add(cbSBusFunc7)
        '-----------------------------------------------
        cbSBusOrg.Add(cbSBusOrg1)
        cbSBusOrg.Add(cbSBusOrg2)
        cbSBusOrg.Add(cbSBusOrg3)
        cbSBusOrg.Add(cbSBusOrg4)
        cbSBusOrg.Add(cbSBusOrg5)
        cbSBusOrg.Add(cbSBusOrg6)
        cbSBusOrg.Add(cbSBusOrg7)
        '------------------------------------------------
        cbSBusDst.Add(cbSBusDst1)
        cbSBusDst.Add(cbSBusDst2)
        cbSBusDst.Add(cbSBusDst3)
        cbSBusDst.Add(cbSBusDst4)
        cbSBusDst.Add(cbSBusDst5)
        cbSBusDst.Add(cbSBusDst6)
        cbSBusDst.Add(cbSBusDst7)

        cbSBusExpDst.Add(cbSBusExpDst1)
        cbSBusExpDst.Add(cbSBusExpDst2)
        cbSBusExpDst.Add(cbSBusExpDst3)
        cbSBusExpDst.Add(cbSBusExpDst4)
        cbSBusExpDst.Add(cbSBusExpDst5)
        cbSBusExpDst.Add(cbSBusExpDst6)
        cbSBusExpDst.Add(cbSBusExpDst7)

        cbSBusPlcOrg.Add(cbSBusPlcOrg1)
        cbSBusPlcOrg.Add(cbSBusPlcOrg2)
        cbSBusPlcOrg.Add(cbSBusPlcOrg3)
        cbSBusPlcOrg.Add(cbSBusPlcOrg4)
        cbSBusPlcOrg.Add(cbSBusPlcOrg5)
        cbSBusPlcOrg.Add(cbSBusPlcOrg6)
        cbSBusPlcOrg.Add(cbSBusPlcOrg7)

        lbSBusNVarsWr.Add(lbSBusNVarsWr1)
        lbSBusNVarsWr.Add(lbSBusNVarsWr2)
        lbSBusNVarsWr.Add(lbSBusNVarsWr3)
        lbSBusNVarsWr.Add(lbSBusNVarsWr4)
        lbSBusNVarsWr.Add(lbSBusNVarsWr5)
        lbSBusNVarsWr.Add(lbSBusNVarsWr6)
        lbSBusNVarsWr.Add(lbSBusNVarsWr7)

        '-----------------------
        ReDim SBusItem(6)
        For Cnt = 0 To SBusItem.Length - 1
            SBusItem(Cnt) = 0
        Next
        LoadSBusDesc()
    End Sub

    ''' <summary>
    ''' Reads the SBus catalogue into DescExp, one entry per line. Lines starting with ';' and lines
    ''' with an empty first field are skipped.
    ''' </summary>
    Private Sub LoadSBusDesc()
        Dim Tmp As String, Partes As String(), Lin As String()
        Dim Cnt As Integer, Exp As ClsExp_S.s_ExpS, SerNames As New List(Of String)
        DescExp = New List(Of ClsExp_S.s_ExpS)
        Tmp = IO.File.ReadAllText(GL.RutaApp & "exps.lst", Encoding.UTF8)
        ' Lines are split on CRLF only; a file with bare LF endings would be read as a single
        ' line.
        Lin = Split(Tmp, vbCrLf)
        For Cnt = 0 To Lin.Length - 1
            If Lin(Cnt).StartsWith(";") Then
                Continue For
            End If
            ' Each line must have at least 18 ';'-separated fields. Fields 0 to 10 and 15 to 17
            ' are read, and fields 11 to 14 are ignored.
            Partes = Split(Lin(Cnt), ";")
            Exp.Name = Partes(0).Trim
            If Exp.Name = "" Then
                Continue For
            End If
            ' SerNames keeps each distinct expansion name once, in the order of its first line.
            ' One name can have several lines, one per function.
            If SerNames.IndexOf(Exp.Name) < 0 Then
                SerNames.Add(Exp.Name)
            End If

            Exp.Model = CShort(Partes(1).Trim)
            Exp.Func = CShort(Partes(2).Trim)
            Exp.FuncName = Partes(3).Trim
            '
            Exp.Reads.WordCount = CShort(Partes(4).Trim)
            Tmp = Partes(5).Trim
            ' A "?" in an address field is stored as -2.
            If Tmp = "?" Then
                Tmp = CStr(-2)
            End If
            Exp.Reads.Org = CShort(Tmp)
            Tmp = Partes(6).Trim
            If Tmp = "?" Then
                Tmp = CStr(-2)
            End If
            Exp.Reads.Dst = CShort(Tmp)
            '
            Exp.Writes.WordCount = CShort(Partes(7).Trim)
            Tmp = Partes(8).Trim
            If Tmp = "?" Then
                Tmp = CStr(-2)
            End If
            Exp.Writes.Org = CShort(Tmp)
            '
            Tmp = Partes(9).Trim
            If Tmp = "?" Then
                Tmp = CStr(-2)
            End If
            Exp.Writes.Dst = CShort(Tmp)
            Exp.BIOS = Partes(10).Trim
            Exp.Desc.Es = Partes(15).Trim
            Exp.Desc.En = Partes(16).Trim
            Exp.Desc.Pt = Partes(17).Trim
            ' All fields of Exp are reassigned on every line before it is added, so no value
            ' carries over from the previous line.
            DescExp.Add(Exp)
        Next
        For Cnt = 0 To cbSbusExp.Count - 1
            cbSbusExp(Cnt).Items.AddRange(SerNames.ToArray)
            ' Every SBus name combo gets the same list of names, with the first one selected.
            cbSbusExp(Cnt).SelectedIndex = 0
        Next
    End Sub

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Raised around Init so the selection events it fires are ignored by the SBus handler.
        Inicializando = True
        ' Add any initialization after the InitializeComponent() call.
        Init()
        Inicializando = False
    End Sub
    Private Sub ComboBox1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles _
         ComboBox1.SelectedIndexChanged, _
         ComboBox2.SelectedIndexChanged, _
         ComboBox3.SelectedIndexChanged, _
         ComboBox4.SelectedIndexChanged, _
         ComboBox5.SelectedIndexChanged, _
         ComboBox6.SelectedIndexChanged, _
         ComboBox7.SelectedIndexChanged, _
         ComboBox8.SelectedIndexChanged
        ' Any runtime error in this handler is skipped, and execution continues with the next
        ' statement.
        On Error Resume Next
        Dim CmbExp As ComboBox, Index As Integer, ShP As Integer
        CmbExp = DirectCast(sender, ComboBox)
        ' Tags of the parallel combos count from 1, so Index is the zero-based slot.
        Index = CInt(CmbExp.Tag - 1)
        ' Si cambia el estado de la casilla
        '  Aqui se actualizan los nuevos bPuertos
        If CmbExp.Text = "No" Then
            Shps(Index).BorderWidth = 1
            Shps(Index).UseGradient = False
            Shps(Index).BorderColor = Color.Gray
            For ShP = Index + 1 To cbExp.Count - 1
                cbExp(ShP).SelectedIndex = 0
                cbExp(ShP).Enabled = False
                Shps(ShP).Enabled = False
            Next
        Else
            ' Ver si la orden original dejo casillas
            Shps(Index).BorderWidth = 1
            Shps(Index).UseGradient = True
            Shps(Index).BorderColor = Color.Black
            ' A model in this slot enables the next slot, except for the eighth, which has none
            ' after it.
            If Index < cbExp.Count - 1 Then
                cbExp(Index + 1).Enabled = True
                Shps(Index + 1).Enabled = True
            End If
        End If

        Select Case CmbExp.Tag
            Case 1
        End Select

        LstIO_P(Index).Items.Clear()
        Dim mPara As New ClsExp_P
        ' Entradas Digitales
        Dim tam As Integer = mPara.IO_Size(cbExp(Index).SelectedIndex, ClsExp_P.e_Areas.I)
        Dim direccion As Integer

        If tam > 0 Then
            ' For example, Offset_I_P = 2, Index = 1 and tam = 2 give direccion = 4 and the text
            ' "i4-5"; tam = 1 would give "i4".
            direccion = Offset_I_P + Index * 2
            If tam > 1 Then
                LstIO_P(Index).Items.Add("i" & direccion.ToString & "-" & (direccion + tam - 1).ToString)
            Else
                LstIO_P(Index).Items.Add("i" & (direccion + tam - 1).ToString)
            End If
        End If
        ' Salidas Digitales
        tam = mPara.IO_Size(cbExp(Index).SelectedIndex, ClsExp_P.e_Areas.Q)
        If tam > 0 Then
            direccion = Offset_Q_P + Index * 2
            If tam > 1 Then
                LstIO_P(Index).Items.Add("q" & direccion.ToString & "-" & (direccion + tam - 1).ToString)
            Else
                LstIO_P(Index).Items.Add("q" & (direccion + tam - 1).ToString)
            End If
        End If
        ' Entradas Analogicas
        tam = mPara.IO_Size(cbExp(Index).SelectedIndex, ClsExp_P.e_Areas.AI)
        If tam > 0 Then
            ' Analog areas step by 1 per slot, while digital areas above step by 2.
            direccion = Offset_AI_P + Index
            If tam > 1 Then
                LstIO_P(Index).Items.Add("ai" & direccion.ToString & "-" & (direccion + tam - 1).ToString)
            Else
                LstIO_P(Index).Items.Add("ai" & (direccion + tam - 1).ToString)
            End If
        End If
        ' Salidas Analogicas
        tam = mPara.IO_Size(cbExp(Index).SelectedIndex, ClsExp_P.e_Areas.AQ)
        If tam > 0 Then
            direccion = Offset_AQ_P + Index
            If tam > 1 Then
                LstIO_P(Index).Items.Add("aq" & direccion.ToString & "-" & (direccion + tam - 1).ToString)
            Else
                LstIO_P(Index).Items.Add("aq" & (direccion + tam - 1).ToString)
            End If
        End If
        On Error GoTo 0
    End Sub

    Private Sub cbSbusExp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles _
        cbSbusExp1.SelectedIndexChanged, _
        cbSbusExp2.SelectedIndexChanged, _
        cbSbusExp3.SelectedIndexChanged, _
        cbSbusExp4.SelectedIndexChanged, _
        cbSbusExp5.SelectedIndexChanged, _
        cbSbusExp6.SelectedIndexChanged, _
        cbSbusExp7.SelectedIndexChanged
        ' Ignored while the constructor runs Init.
        If Inicializando Then
            Exit Sub
        End If
        Dim CmbResp As ComboBox, Index As Integer
        CmbResp = DirectCast(sender, ComboBox)
        ' Unlike the parallel combos, this tag is used directly as the zero-based slot index.
        Index = CInt(CmbResp.Tag)
        If CmbResp.SelectedIndex < 0 Then
            Exit Sub
        End If
        ' Refills this slot's function list with the functions the catalogue lists for the chosen
        ' name, and disables the combo when there are none.
        Fill_Func_of_Name(CmbResp.Text, Index)
        If cbSBusFunc(Index).Items.Count = 0 Then
            cbSBusFunc(Index).Enabled = False
        Else
            cbSBusFunc(Index).Enabled = True
        End If
        Dim Exp As ClsExp_S.s_ExpS = Exp_Ser(Index)
        ' The slot entry is copied out, renamed and stored back into Exp_Ser; the other fields
        ' keep their earlier values.
        Exp.Name = CmbResp.Text
        Exp_Ser(Index) = Exp
        cbSbusExp(0).Enabled = True
        Try
            ' For the seventh slot, Index + 1 is out of range, so the exception skips the next
            ' line. Fill_Func_of_Name has already selected the first function whenever one exists.
            cbSbusExp(Index + 1).Enabled = True
            cbSBusFunc(Index).SelectedIndex = 0
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Adds each distinct FuncName of the catalogue entries with this name, in file order, and
    ''' selects the first if any.
    ''' </summary>
    Private Function Fill_Func_of_Name(ByVal Name As String, ByVal ExpNum As Integer, Optional ByVal Index As Integer = -1) As Integer
        Dim Exp As ClsExp_S.s_ExpS
        cbSBusFunc(ExpNum).Items.Clear()
        For Each Exp In DescExp
            If Exp.Name = Name Then
                If cbSBusFunc(ExpNum).Items.IndexOf(Exp.FuncName) < 0 Then
                    cbSBusFunc(ExpNum).Items.Add(Exp.FuncName)
                End If
            End If
        Next
        If cbSBusFunc(ExpNum).Items.Count > 0 Then
            cbSBusFunc(ExpNum).SelectedIndex = 0
        End If
    End Function

    ' Esta funcion es invocada para finalizar esta configuracive.
    Private Sub cmdOK_Click(sender As System.Object, e As System.EventArgs) Handles cmdOK.Click
    End Sub

#Region " Public Vars "
    '---------------------------------------------------------
    ' Manejo de los Combos y entradas y salidas
    ' Variables Publicas
    ' Especifica Sbus
    '===================================
    '-------------------------------------------
    ' Informacion de cada Expansion.
    Private Exp_Ser(6) As ClsExp_S.s_ExpS
#End Region
End Class
