' Handles the combo boxes that configure each serial-bus expansion slot. Choosing a function looks
' up its description and sets up the origin and destination controls for its read and write
' blocks. The result is stored in the slot's Exp_Ser entry. Picking a PLC variable in the
' read-destination or write-origin combo resolves that name to an address plus its area offset and
' writes it back into the same entry. Every handler takes the slot number from the sender's Tag
' and does nothing while Inicializando is set.
Imports System.IO.Ports
Imports ClassLadder
Imports Proyecto

Partial Public Class FormExpP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when a slot's function is picked. It finds the description that matches the slot's
    ''' expansion name and function text, records its index in SBusItem(I) and prepares the read and
    ''' write controls from it. If no description matches, the four combos stay cleared and
    ''' Exp_Ser(I) keeps its old value.
    ''' </summary>
    Private Sub cbSBusFunc_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cbSBusFunc1.SelectedIndexChanged, cbSBusFunc2.SelectedIndexChanged, cbSBusFunc3.SelectedIndexChanged, cbSBusFunc4.SelectedIndexChanged, cbSBusFunc5.SelectedIndexChanged, cbSBusFunc6.SelectedIndexChanged, cbSBusFunc7.SelectedIndexChanged
        ' While Inicializando is true, selection changes leave Exp_Ser, SBusItem and the tooltips
        ' untouched.
        If Inicializando Then Exit Sub
        Dim I, Id As Integer
        Dim CB As ComboBox = CType(sender, ComboBox)
        Dim NewIndx As Integer
        Dim ExpSer As ClsExp_S.s_ExpS

        ' The combo's Tag holds the slot number that indexes the parallel control arrays and
        ' Exp_Ser. Tag text that does not convert to Integer makes CInt throw.
        I = CInt(CB.Tag)
        ' A cleared selection (index -1) exits before anything is reset, so the slot keeps its
        ' previous controls and data.
        If CB.SelectedIndex < 0 Then Exit Sub

        cbSBusOrg(I).Enabled = False
        cbSBusDst(I).Enabled = False
        cbSBusOrg(I).Items.Clear()
        cbSBusDst(I).Items.Clear()
        cbSBusPlcOrg(I).Items.Clear()
        cbSBusExpDst(I).Items.Clear()
        NewIndx = IndexOfExpSer(cbSbusExp(I).Text, CB.Text)
        If NewIndx < 0 Then Exit Sub
        SBusItem(I) = CShort(NewIndx)
        ExpSer = DescExp(NewIndx)
        With ExpSer
            ' The tooltip language follows the saved idioma setting. A culture not listed, such as
            ' fr-FR, falls back to the English description.
            Select Case My.Settings.idioma
                Case "es-AR", "es-ES", "es-BO", "es-CL", "es-CO", "es-CR", "es-DO", "es-EC", "es-GT", _
                    "es-HN", "es-MX", "es-NI", "es-PA", "es-PE", "es-PR", "es-PY", "es-SV", "es-UY", _
                    "es-VE"
                    ToolTip1.SetToolTip(CB, .Desc.Es)
                    ToolTip1.SetToolTip(SBusShapes(I), .Desc.Es)
                Case "en-US", "en-GB", "en-UK", "en-AU", "en-BZ", "en-CA", "en-CB", "en-IE", "en-JM", "en-NZ", "en-PH", "en-TT", "en-ZA", "en-ZW"
                    ToolTip1.SetToolTip(CB, .Desc.En)
                    ToolTip1.SetToolTip(SBusShapes(I), .Desc.En)
                Case "pt-PT", "pt-BR"
                    ToolTip1.SetToolTip(CB, .Desc.Pt)
                    ToolTip1.SetToolTip(SBusShapes(I), .Desc.Pt)
                Case Else
                    ToolTip1.SetToolTip(CB, .Desc.En)
                    ToolTip1.SetToolTip(SBusShapes(I), .Desc.En)
            End Select
            ' A WordCount of zero means the function has no read block, so the Else branch blanks
            ' and disables both read combos.
            If .Reads.WordCount > 0 Then
                If IsNumeric(.Reads.Org) Then
                    If .Reads.Org = -2 Then                                         'Escribe en origen leido por el equipo externo
                        cbSBusOrg(I).Enabled = True
                        cbSBusOrg(I).DropDownStyle = ComboBoxStyle.Simple
                    Else
                        ' Any origin other than -2 is shown as fixed text in a disabled plain box,
                        ' and the user cannot change it.
                        cbSBusOrg(I).DropDownStyle = ComboBoxStyle.Simple
                        cbSBusOrg(I).Text = CStr(.Reads.Org)
                    End If
                End If
                If IsNumeric(.Reads.Dst) Then
                    ' For -2 the destination becomes a dropdown listing the program's variable
                    ' names, so the user picks a PLC variable. Any other number is shown as a
                    ' fixed address.
                    If .Reads.Dst = -2 Then                 'Escribe en destino resultado de la plc
                        cbSBusDst(I).Enabled = True
                        cbSBusDst(I).DropDownStyle = ComboBoxStyle.DropDown
                        CBFillVar(cbSBusDst(I))
                    Else
                        cbSBusDst(I).DropDownStyle = ComboBoxStyle.Simple
                        cbSBusDst(I).Text = CStr(.Reads.Dst)
                    End If
                End If
                lbSBusNVars(I).Text = .Reads.WordCount.ToString

                ' The stored origin is whatever text the combo holds: either the fixed value or
                ' what the user typed. CShort needs a number in -32768..32767; an empty origin keeps
                ' its value.
                If IsNumeric(cbSBusOrg(I).Text) Then .Reads.Org = CShort(cbSBusOrg(I).Text)

                ' The destination variable name is resolved to its address (Direc). No area offset
                ' is added here. A fixed address, or no variable chosen yet, keeps its value.
                Id = Cmpl.EQU.IndexOf(cbSBusDst(I).Text)
                If Id >= 0 Then .Reads.Dst = CShort(Cmpl.EQU.EquOf(Id).Direc)
            Else
                cbSBusOrg(I).Enabled = False
                cbSBusOrg(I).DropDownStyle = ComboBoxStyle.Simple
                cbSBusOrg(I).Text = ""
                cbSBusDst(I).Enabled = False
                cbSBusDst(I).DropDownStyle = ComboBoxStyle.Simple
                cbSBusDst(I).Text = ""
                lbSBusNVars(I).Text = ""
            End If
            If .Writes.WordCount > 0 Then
                If IsNumeric(.Writes.Org) Then
                    ' The write block mirrors the read block with the roles swapped: a -2 origin
                    ' lets the user pick a PLC variable, and a -2 destination is typed into a
                    ' plain box.
                    If .Writes.Org = -2 Then
                        cbSBusPlcOrg(I).Enabled = True
                        cbSBusPlcOrg(I).DropDownStyle = ComboBoxStyle.DropDown
                        CBFillVar(cbSBusPlcOrg(I))
                    Else
                        cbSBusPlcOrg(I).DropDownStyle = ComboBoxStyle.Simple
                        cbSBusPlcOrg(I).Text = CStr(.Writes.Org)
                    End If
                End If
                If IsNumeric(.Writes.Dst) Then
                    If .Writes.Dst = -2 Then
                        cbSBusExpDst(I).Enabled = True
                        cbSBusExpDst(I).DropDownStyle = ComboBoxStyle.Simple
                    Else
                        cbSBusExpDst(I).DropDownStyle = ComboBoxStyle.Simple
                        cbSBusExpDst(I).Text = CStr(.Writes.Dst)
                    End If
                End If
                lbSBusNVarsWr(I).Text = .Writes.WordCount.ToString

                ' Numeric text is stored as the write destination, and non-numeric text keeps the
                ' description's value. CShort throws on numbers outside -32768..32767.
                If IsNumeric(cbSBusExpDst(I).Text) Then .Writes.Dst = CShort(cbSBusExpDst(I).Text)

                ' The variable name resolves to its raw Direc with no area offset; the
                ' write-origin handler adds the offset later.
                Id = Cmpl.EQU.IndexOf(cbSBusPlcOrg(I).Text)
                If Id >= 0 Then .Writes.Org = CShort(Cmpl.EQU.EquOf(Id).Direc)

            Else
                cbSBusPlcOrg(I).Text = ""
                cbSBusExpDst(I).Text = ""
                cbSBusPlcOrg(I).Enabled = False
                cbSBusExpDst(I).Enabled = False
                lbSBusNVarsWr(I).Text = ""
            End If
        End With
        ' Stores the prepared entry for slot I. The destination and origin handlers start from
        ' whatever this slot's entry holds.
        Exp_Ser(I) = ExpSer
    End Sub
    ''' <summary>
    ''' Runs when the user picks a PLC variable as the read destination. It resolves the name
    ''' through Cmpl.EQU and stores the variable's address plus the offset of its memory area,
    ''' unlike the raw Direc that the function handler stores.
    ''' </summary>
    Private Sub cbSBusDst_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cbSBusDst7.SelectedIndexChanged, cbSBusDst6.SelectedIndexChanged, cbSBusDst5.SelectedIndexChanged, cbSBusDst4.SelectedIndexChanged, cbSBusDst3.SelectedIndexChanged, cbSBusDst2.SelectedIndexChanged, cbSBusDst1.SelectedIndexChanged
        If Inicializando Then Exit Sub
        Dim I, IndexEQU, Offset As Integer
        Dim CB As ComboBox = CType(sender, ComboBox)
        Dim ExpSer As ClsExp_S.s_ExpS

        I = CInt(CB.Tag)
        ExpSer = Exp_Ser(I)

        If ExpSer.Reads.WordCount > 0 Then
            IndexEQU = Cmpl.EQU.IndexOf(cbSBusDst(I).Text)
            With Cmpl.EQU.EquOf(IndexEQU)
                ' Offset starts at 0, so an area not listed here adds nothing. Example: a variable
                ' with Direc 10 in an area whose offset is 200 gives Reads.Dst = 210. A sum above
                ' 32767 makes CShort throw.
                Select Case .Area
                    Case ClassEQU.ClassEQU.Area_de_EQU.Area_V
                        Offset = Cmpl.Desc.OffsetAreaV
                    Case ClassEQU.ClassEQU.Area_de_EQU.Area_M
                        Offset = Cmpl.Desc.OffsetAreaM
                    Case ClassEQU.ClassEQU.Area_de_EQU.Area_I
                        Offset = Cmpl.Desc.OffsetAreaI
                    Case ClassEQU.ClassEQU.Area_de_EQU.Area_Q
                        Offset = Cmpl.Desc.OffsetAreaQ
                    Case ClassEQU.ClassEQU.Area_de_EQU.Area_AI
                        Offset = Cmpl.Desc.OffsetAreaAI
                    Case ClassEQU.ClassEQU.Area_de_EQU.Area_AQ
                        Offset = Cmpl.Desc.OffsetAreaAQ
                    Case ClassEQU.ClassEQU.Area_de_EQU.Area_SM
                        Offset = Cmpl.Desc.OffsetAreaSM
                    Case ClassEQU.ClassEQU.Area_de_EQU.Area_CT
                        Offset = Cmpl.Desc.OffsetAreaCT
                    Case ClassEQU.ClassEQU.Area_de_EQU.Area_TP
                        Offset = Cmpl.Desc.OffsetAreaTP
                End Select
                ExpSer.Reads.Dst = CShort(.Direc + Offset)
            End With
        End If
        ' Also refreshes the write origin from the PLC-origin combo. Here the offset comes from
        ' OffsetOfArea instead of the Select Case, and the value is set only when the name is
        ' found.
        If ExpSer.Writes.WordCount > 0 Then
            IndexEQU = Cmpl.EQU.IndexOf(cbSBusPlcOrg(I).Text)
            With Cmpl.EQU.EquOf(IndexEQU)
                If IndexEQU >= 0 Then ExpSer.Writes.Org = CShort(.Direc + Cmpl.Desc.OffsetOfArea(.Area))
            End With
        End If
        Exp_Ser(I) = ExpSer

    End Sub
    ''' <summary>
    ''' Runs when the user picks a PLC variable as the write origin. Both blocks below set
    ''' Writes.Org from that combo, so when Writes.WordCount &gt; 0 the second, OffsetOfArea-based
    ''' value is the one kept.
    ''' </summary>
    Private Sub cbSBusPlcOrg1_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cbSBusPlcOrg1.SelectedIndexChanged, cbSBusPlcOrg2.SelectedIndexChanged, cbSBusPlcOrg3.SelectedIndexChanged, cbSBusPlcOrg4.SelectedIndexChanged, cbSBusPlcOrg5.SelectedIndexChanged, cbSBusPlcOrg6.SelectedIndexChanged, cbSBusPlcOrg7.SelectedIndexChanged
        If Inicializando Then Exit Sub
        Dim I, IndexEQU, Offset As Integer
        Dim CB As ComboBox = CType(sender, ComboBox)
        Dim ExpSer As ClsExp_S.s_ExpS

        I = CInt(CB.Tag)
        ExpSer = Exp_Ser(I)

        ' This block runs when the function has a read block. It sets Writes.Org from the
        ' PLC-origin combo using the same per-area offset table as the destination handler.
        If ExpSer.Reads.WordCount > 0 Then
            IndexEQU = Cmpl.EQU.IndexOf(cbSBusPlcOrg(I).Text)
            With Cmpl.EQU.EquOf(IndexEQU)
                Select Case .Area
                    Case ClassEQU.ClassEQU.Area_de_EQU.Area_V
                        Offset = Cmpl.Desc.OffsetAreaV
                    Case ClassEQU.ClassEQU.Area_de_EQU.Area_M
                        Offset = Cmpl.Desc.OffsetAreaM
                    Case ClassEQU.ClassEQU.Area_de_EQU.Area_I
                        Offset = Cmpl.Desc.OffsetAreaI
                    Case ClassEQU.ClassEQU.Area_de_EQU.Area_Q
                        Offset = Cmpl.Desc.OffsetAreaQ
                    Case ClassEQU.ClassEQU.Area_de_EQU.Area_AI
                        Offset = Cmpl.Desc.OffsetAreaAI
                    Case ClassEQU.ClassEQU.Area_de_EQU.Area_AQ
                        Offset = Cmpl.Desc.OffsetAreaAQ
                    Case ClassEQU.ClassEQU.Area_de_EQU.Area_SM
                        Offset = Cmpl.Desc.OffsetAreaSM
                    Case ClassEQU.ClassEQU.Area_de_EQU.Area_CT
                        Offset = Cmpl.Desc.OffsetAreaCT
                    Case ClassEQU.ClassEQU.Area_de_EQU.Area_TP
                        Offset = Cmpl.Desc.OffsetAreaTP
                End Select
                ExpSer.Writes.Org = CShort(.Direc + Offset)
            End With
        End If
        If ExpSer.Writes.WordCount > 0 Then
            IndexEQU = Cmpl.EQU.IndexOf(cbSBusPlcOrg(I).Text)
            With Cmpl.EQU.EquOf(IndexEQU)
                ExpSer.Writes.Org = CShort(.Direc + Cmpl.Desc.OffsetOfArea(.Area))
            End With
        End If
        Exp_Ser(I) = ExpSer

    End Sub

    ''' <summary>
    ''' Scans DescExp in order for the first entry whose Name and FuncName both match exactly,
    ''' returning its position or -1. Both comparisons are evaluated on each entry because And does
    ''' not short-circuit.
    ''' </summary>
    Friend Function IndexOfExpSer(ByVal Name As String, ByVal FuncName As String) As Integer
        Dim I As Integer
        With DescExp
            For I = 0 To .Count - 1
                If .Item(I).Name = Name And .Item(I).FuncName = FuncName Then Return I
            Next
        End With
        Return -1
    End Function
    ''' <summary>
    ''' Replaces the combo's items with the variable names from Cmpl.ListadoNombresEQU, so names
    ''' left from a previous function are dropped.
    ''' </summary>
    Friend Sub CBFillVar(ByRef CB As System.Windows.Forms.ComboBox)
        CB.Items.Clear()
        CB.Items.AddRange(Cmpl.ListadoNombresEQU())
    End Sub

End Class
