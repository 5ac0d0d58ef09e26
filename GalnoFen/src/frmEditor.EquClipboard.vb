' Backs the context menus of the variable (EQU) grids: it sets which items are enabled for the
' active tab and for monitor mode, and it handles copy, cut, paste, delete and per-row display
' format. Copying uses Cmpl.EQU as a scratch list: rows are turned into Modelo_EQU, added to it
' and written out by ComposeEquForSave under the custom clipboard formats "EQU" (one entry) or
' "EQUs" (CRLF-separated lines). Pasting runs Grid2EQU first, feeds each line to Paste1EQU, which
' checks the address against occupancy maps before adding to Cmpl.EQU, and ends with Equs2Grid to
' redraw the grids. The Opening handler and the view-format handlers rely on _dgv_DgvMouseDown and
' _dgv_RowMouseDown, which are set outside this file.
#Region " Imports "

Imports InstDesc.ClassInstDesc
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports Proyecto.Comunications
Imports ICSharpCode.TextEditor.Document
Imports ICSharpCode.TextEditor
Imports CompilaCPx
Imports CompilaCPx.Compila
Imports ClassEQU.ClassEQU
Imports Ladder

Imports WEdit.EquName
Imports System.IO.Ports
Imports WEdit.VarListAccess
#End Region

Partial Public Class frmEditor
    Inherits Form

    Private Sub cmsDtGrid_Opening(ByVal sender As Object, ByVal e As CancelEventArgs) Handles cmsDtGrid.Opening
        '***************************************************************
        '* Name: cmsDtGrid_Opening()
        '* Type: Sub
        '* Objet: Handles the Event "Opening" of the context menu
        '*        of the variable DataGrids
        '* Parameters: sender = Object
        '*             e = CancelEventArgs
        '* Returns: Nothing
        '***************************************************************

        If IsNothing(_dgv_DgvMouseDown) Then Exit Sub
        If IsNothing(_dgv_DgvMouseDown.Name) Then Exit Sub
        If _dgv_DgvMouseDown.Name = "" Then Exit Sub

        ' Items are first switched on so the later rules only need to switch things off. Later
        ' rules win, so the monitor-mode block at the end overrides the tab rules, while copy and
        ' view-as stay usable while monitoring.
        mnPegarEQU.Enabled = True
        mnBajarEQU.Enabled = True
        mnSubirEQU.Enabled = True
        mnVerMonComo.Enabled = True
        mnCortarEQU.Enabled = True
        mnCopiarEQU.Enabled = True
        mnPegarEQU.Enabled = True
        mnEliminarEQU.Enabled = True
        mnInsThisEquInCode.Enabled = True

        mnReasignarDireccionesdesde0.Enabled = True

        ' Hidden by default. It is shown only on tab 4 when at least one entry of
        ' Cmpl.Desc.AI_Vars has the Scalable bit set, whichever row was clicked.
        mnModificarEscalado.Visible = False

        ' The constants grid is recognised by its control name, independently of the tab index
        ' test further down.
        If _dgv_DgvMouseDown.Name = "grdCte" Then
            mnVerMonComo.Enabled = False
            mn_EQU_INF.Enabled = False
        End If

        If tabVars.SelectedIndex = 4 Then 'ai

            For Each item In Cmpl.Desc.AI_Vars
                If (item.Flags And ClassInstDesc.ClassVarROM.e_Flags.Scalable) <> 0 Then
                    mnModificarEscalado.Visible = True
                End If
            Next

        End If

        ' On the constants tab the list of entries cannot be edited from this menu: cut, copy,
        ' paste, delete and reordering are all switched off.
        If tabVars.SelectedIndex = 6 Then 'cte
            mnCortarEQU.Enabled = False
            mnCopiarEQU.Enabled = False
            mnPegarEQU.Enabled = False
            mnEliminarEQU.Enabled = False
            mnBajarEQU.Enabled = False
            mnSubirEQU.Enabled = False
        End If

        If tabVars.SelectedIndex = 9 Then 'sm

        End If

        ' Tabs 7 and 8 match neither case, so the item that reassigns from the selected variable
        ' keeps whatever state the previous opening left it in.
        Select Case tabVars.SelectedIndex
            Case 0, 1, 2, 3, 4, 5 ' 'v', 'm',  'i', 'q', 'Ai', 'Aq',
                mnReasignarDireccionesdesde0.Enabled = True
                mnReasignarDireccionesDesdeLaVariableSelecta.Enabled = True
            Case 6, 9, 10 'cte, 
                mnReasignarDireccionesdesde0.Enabled = False
                mnReasignarDireccionesDesdeLaVariableSelecta.Enabled = False
        End Select

        ' Tag keeps the full info text that mn_EQU_INF_Click copies. The caption shows only the
        ' first 32 characters, and when the text is shorter it is shown whole.
        mn_EQU_INF.Tag = EquInfoFromGrid()

        ' Captions are cut to 32 characters plus "...". A 40-character text shows its first 32
        ' characters, and a text of exactly 32 also gets "..." because the test is >=. Any
        ' exception here, for example from a Nothing result, is only printed and the caption keeps
        ' its old text.
        Try
            If EquInfoFromGrid.Length >= 32 Then
                mn_EQU_INF.Text = EquInfoFromGrid.Substring(0, 32) & "..."
            Else
                mn_EQU_INF.Text = EquInfoFromGrid()
            End If
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try

        If GL.FrmMain.cmdMonitor.Checked Then
            mnPegarEQU.Enabled = False
            mnBajarEQU.Enabled = False
            mnSubirEQU.Enabled = False
            mnCortarEQU.Enabled = False
            mnPegarEQU.Enabled = False
            mnEliminarEQU.Enabled = False
            mnInsThisEquInCode.Enabled = False
            mnReasignarDireccionesdesde0.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Copy must run before delete, because delete removes the selected rows that copy reads.
    ''' </summary>
    Private Sub mnCortarEQU_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnCortarEQU.Click
        mnCopiarEQU_Click(mnCopiarEQU, Nothing)
        mnEliminarEQU_Click(mnEliminarEQU, Nothing)

    End Sub
    ''' <summary>
    ''' Copy clears Cmpl.EQU and refills it with only the selected rows, so ComposeEquForSave works
    ''' on that short list.
    ''' </summary>
    Private Sub mnCopiarEQU_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnCopiarEQU.Click
        Dim Grd As DataGridView = GetActive_VarGrd(-1)
        Dim EQU As Modelo_EQU
        Dim Sel As s_IsMultiSelect

        If Grd.SelectedCells.Count = 0 Then Exit Sub

        Sel = Dgv_IsMultiSelect(Grd)
        If Sel.IsMulti Then
            Cmpl.EQU.EQUClear()

            Dim sName As String = ""
            Dim i As Integer
            Dim uiCntAdded As Integer = 0

            For i = 0 To Sel.Count - 1

                EQU = GridItemToEQU(Grd, Sel.Rows(i), -1)

                ' The counter advances only when AddEQU succeeds, so rejected rows leave no gap in
                ' the indexes passed to ComposeEquForSave. For three selected rows where the
                ' second is rejected, indexes 0 and 1 are composed.
                If Cmpl.EQU.AddEQU(EQU).Res Then
                    Dim sEqu As String = ComposeEquForSave(uiCntAdded)
                    uiCntAdded += 1
                    sName += sEqu & vbCrLf
                End If

            Next i

            ' Each line ends with CRLF, including the last one, so splitting on paste yields a
            ' trailing empty string that Paste1EQU skips.
            Clipboard.SetData("EQUs", sName)
        Else
            EQU = GridItemToEQU(Grd, Grd.SelectedCells(0).RowIndex, -1)

            Cmpl.EQU.EQUClear()
            Cmpl.EQU.AddEQU(EQU)
            Dim sEqu As String = ComposeEquForSave(0)
            Clipboard.SetData("EQU", sEqu)

        End If

    End Sub
    ''' <summary>
    ''' Copies every row of the active grid in the multi-line "EQUs" format, using the same scratch
    ''' use of Cmpl.EQU as a multi-row copy.
    ''' </summary>
    Private Sub mnCopiarTodosVars_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnCopiarTodosVars.Click
        Dim Grd As DataGridView = GetActive_VarGrd(-1)
        Dim EQU As Modelo_EQU

        ' The offset trims the last row from the loop. With 5 rows, iOfst 2 gives j = 0..3, which
        ' is four rows. On grdSM iOfst 1 gives j = 0..4, which is every row.
        Dim iOfst As Integer = 2
        If Grd.Name = "grdSM" Then iOfst = 1

        Cmpl.EQU.EQUClear()

        Dim sName As String = ""
        Dim j As Integer
        Dim uiCntAdded As Integer = 0

        For j = 0 To Grd.Rows.Count - iOfst
            EQU = GridItemToEQU(Grd, j, -1)

            If Cmpl.EQU.AddEQU(EQU).Res Then
                Dim sEqu As String = ComposeEquForSave(uiCntAdded)
                uiCntAdded += 1
                sName += sEqu + vbCrLf
            End If
        Next j

        Clipboard.SetData("EQUs", sName)

    End Sub
    ''' <summary>
    ''' Copies raw cell values as plain text. Several cells are joined with CRLF in the order of the
    ''' SelectedCells collection, and &amp; "" turns a Nothing value into an empty string.
    ''' </summary>
    Private Sub mnCopiarNombre_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnCopiarTextoCelda.Click
        Dim Grd As DataGridView = GetActive_VarGrd(tabVars.SelectedIndex)
        Dim s As String

        If IsNothing(Grd) Then Exit Sub
        If Grd.SelectedCells.Count = 0 Then Exit Sub

        If Grd.SelectedCells.Count > 1 Then

            s = Grd.SelectedCells(0).Value & ""
            Dim i As Integer
            For i = 1 To Grd.SelectedCells.Count - 1
                s += vbCrLf & Grd.SelectedCells(i).Value & ""
            Next
        Else
            s = Grd.SelectedCells(0).Value & ""
        End If

        ' Clipboard.SetText throws on an empty string, so when every copied cell is empty the
        ' handler clears the clipboard instead.
        Try
            Clipboard.SetText(s)
        Catch ex As Exception
            Clipboard.Clear()
        End Try

    End Sub
    ''' <summary>
    ''' Formats are tried in order "EQU", then "EQUs", then plain text, so text from a cell copy is
    ''' used only when no EQU data is on the clipboard.
    ''' </summary>
    Private Sub mnPegarEQU_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnPegarEQU.Click
        Dim Data As String

        ' Grid2EQU runs before any entry is added, so Paste1EQU's duplicate-name and occupancy
        ' checks, and the Equs2Grid refresh, start from what the grids hold now.
        Grid2EQU()

        If Clipboard.ContainsData("EQU") Then
            Data = Clipboard.GetData("EQU")

            Paste1EQU(Data)
            Equs2Grid(frmEditor.e_VarArea.Todas)

        ElseIf Clipboard.ContainsData("EQUs") Then
            Data = Clipboard.GetData("EQUs")

            Dim aEQUs() As String = Split(Data, vbCrLf)
            Dim i As Integer
            For i = 0 To aEQUs.Length - 1
                Paste1EQU(aEQUs(i))
            Next
            Equs2Grid(frmEditor.e_VarArea.Todas)

        ElseIf Clipboard.ContainsText Then

            Data = Clipboard.GetText

            Dim Grd As DataGridView = GetActive_VarGrd(-1)

            If IsNothing(Grd) Then Exit Sub
            If Grd.SelectedCells.Count <> 1 Then Exit Sub
            If Grd.SelectedCells.Count = 0 Then Exit Sub
            If tabVars.SelectedIndex = 6 Then Exit Sub 'Const
            Dim sColumn As Integer = Grd.SelectedCells(0).ColumnIndex

            Select Case sColumn
                ' A name may not be numeric or already used; a duplicate is reported through the
                ' "vb_yaExiste" message. When the current row is the last one, a row is added
                ' first. With 3 rows and the cursor on row 2, the count becomes 4 and the cell in
                ' row 2 is selected.
                Case 0 'name
                    If IsNumeric(Data) Then Exit Sub
                    If BuscaNombreEquUsado(Data, Nothing, -1) Then AddCmpMsg(String.Format(Language.GetString("vb_yaExiste"), Data), False) : Exit Sub

                    If Grd.CurrentCell.RowIndex = Grd.Rows.Count - 1 Then Grd.Rows.Add() : Grd.Rows(Grd.Rows.Count - 2).Cells(sColumn).Selected = True

                    Grd.BeginEdit(True)
                    Grd.CurrentCell.Value = Data
                    Grd.EndEdit()
                ' An address must be numeric and can only go on a row that already has a name in
                ' column 0.
                Case 1 'addres
                    If Not IsNumeric(Data) Then Exit Sub

                    If IsNothing(Grd.Rows(Grd.CurrentCell.RowIndex).Cells(0).Value) Then Exit Sub
                    If Grd.Rows(Grd.CurrentCell.RowIndex).Cells(0).Value = "" Then Exit Sub

                    Grd.BeginEdit(True)
                    Grd.CurrentCell.Value = Data
                    Grd.EndEdit()

                Case 2 ' Talla
                    If tabVars.SelectedIndex > 3 Then Exit Sub
                    If IsNothing(Grd.Rows(Grd.CurrentCell.RowIndex).Cells(0).Value) Then Exit Sub
                    If Grd.Rows(Grd.CurrentCell.RowIndex).Cells(0).Value = "" Then Exit Sub

                    Exit Sub

                Case 3 'N Bits
                    Exit Sub
                ' Types can be pasted only on tabs 0 and 1, with the text matched
                ' case-insensitively. For example "LNG" becomes the UINT32 type name and column 2
                ' gets "NO", while "bool" sets column 2 to "0". The value is written without
                ' BeginEdit or EndEdit, and this branch calls MekeChanged itself before leaving.
                Case 4 'Tipo

                    If tabVars.SelectedIndex > 1 Then Exit Sub
                    If IsNothing(Grd.Rows(Grd.CurrentCell.RowIndex).Cells(0).Value) Then Exit Sub
                    If Grd.Rows(Grd.CurrentCell.RowIndex).Cells(0).Value = "" Then Exit Sub


                    Select Case Data.ToLower
                        Case "int16", "int_16", "int", "16"
                            Grd.CurrentCell.Value = NombreRepersentativoVariable(E_Talla.INT16)
                            Grd.Rows(Grd.CurrentCell.RowIndex).Cells(2).Value = "NO"

                        Case "int32", "int_32", "lng", "32"
                            Grd.CurrentCell.Value = NombreRepersentativoVariable(E_Talla.UINT32)
                            Grd.Rows(Grd.CurrentCell.RowIndex).Cells(2).Value = "NO"

                        Case "real", "float"
                            Grd.CurrentCell.Value = NombreRepersentativoVariable(E_Talla.FLOAT)
                            Grd.Rows(Grd.CurrentCell.RowIndex).Cells(2).Value = "NO"

                        Case "bool", "boolean", "digital"
                            Grd.CurrentCell.Value = NombreRepersentativoVariable(E_Talla.BOOL)
                            Grd.Rows(Grd.CurrentCell.RowIndex).Cells(2).Value = "0"

                        Case Else
                            Exit Sub
                    End Select

                    MekeChanged(0)
                    Exit Sub

                Case 5 ' Shared
                    Exit Sub

                ' A description is accepted only on a row that has a name.
                Case 6 ' Description
                    If IsNothing(Grd.Rows(Grd.CurrentCell.RowIndex).Cells(0).Value) Then Exit Sub
                    If Grd.Rows(Grd.CurrentCell.RowIndex).Cells(0).Value = "" Then Exit Sub

                    Grd.BeginEdit(True)
                    Grd.CurrentCell.Value = Data
                    Grd.EndEdit()

                Case 7 ' Forma
                    Exit Sub
            End Select

        Else
            Exit Sub

        End If

        ' This point is reached after an "EQU" or "EQUs" paste or a name, address or description
        ' edit. Every rejected case leaves earlier, so nothing is marked changed.
        MekeChanged(0)

    End Sub
    ''' <summary>
    ''' Splits one clipboard line into fields. The '=' signs become separators, spaces are dropped
    ''' and '&amp;' turns back into a space. "Motor = v0010 = int" gives {"Motor", "v0010", "int"}.
    ''' </summary>
    Private Function EQ_Clipboard_Read_Clearing(ByVal S As String) As String()

        S = S.Replace("=", "¨")
        S = S.Replace(" ", "")
        S = S.Replace("&", " ")

        Return Split(S, "¨")

    End Function
    ''' <summary>
    ''' Adds one line's entry to Cmpl.EQU. Fields 0 and 1 are always read, so a line with fewer than
    ''' two '='-separated parts throws here. The duplicate-name check runs before any address work.
    ''' </summary>
    Private Sub Paste1EQU(ByVal S As String)
        Dim aEQU() As String, equ As Modelo_EQU, Add2Map As sAddEQqtoMap
        Dim aBaseAddres() As String


        '54321 //  v00000 = 1    //  tipo_V32 <> Dir_OK
        '54322  v00000=1
        '1543  m0000.0 = 1
        'M000  1
        If S = "" Then Exit Sub
        aEQU = EQ_Clipboard_Read_Clearing(S)
        If BuscaNombreEquUsado(aEQU(0), Nothing, -1) Then
            AddCmpMsg(String.Format(Language.GetString("vb_yaExiste"), aEQU(0)), False)
            Exit Sub
        End If

        ' Each area gets one occupancy byte array sized from ParaCmpl, and EquAddrOccupied fills
        ' them. Because VB bounds are upper indexes, an AreaV of 100 gives indexes 0..99.
        Dim aV(Cmpl.Desc.ParaCmpl.AreaV - 1) As Byte, aM(Cmpl.Desc.ParaCmpl.AreaM - 1) As Byte
        Dim aI(Cmpl.Desc.ParaCmpl.AreaI - 1) As Byte, aQ(Cmpl.Desc.ParaCmpl.AreaQ - 1) As Byte
        Dim aAI(Cmpl.Desc.ParaCmpl.AreaAI - 1) As Byte, aAQ(Cmpl.Desc.ParaCmpl.AreaAQ - 1) As Byte
        Dim aTP(Cmpl.Desc.ParaCmpl.AreaTP - 1) As Byte, aCT(Cmpl.Desc.ParaCmpl.AreaCT - 1) As Byte
        Dim Cte() As Byte = Nothing, n As String

        EquAddrOccupied(aV, aM, aI, aQ, aAI, aAQ, aTP, aCT, Cte)

        'aEQU(0) name
        'aEQU(1) addres
        'aEQU(2) flags

        S = OnlyAddresEQU(aEQU(1))
        ' n keeps any bit suffix including the dot, so "m0003.5" gives ".5". A dot at position 0
        ' is not taken as a suffix.
        If aEQU(1).IndexOf(".") > 0 Then
            n = aEQU(1).Substring(aEQU(1).IndexOf("."))
        Else
            n = ""
        End If
        ' The address is rebuilt with the prefix of the tab being pasted into, so an entry can
        ' move between areas. Tabs 0-3 keep the bit suffix. On tabs 4, 5, 7 and 8 the address is
        ' rewritten only when the type is bool, sng or lng, which is then forced to int and loses
        ' the suffix; an entry already typed int keeps its copied address. Tabs 6 and 9 keep the
        ' address unchanged.
        Select Case tabVars.SelectedIndex
            Case 0
                aEQU(1) = "v" & S & n
            Case 1
                aEQU(1) = "m" & S & n
            Case 2
                aEQU(1) = "i" & S & n
            Case 3
                aEQU(1) = "q" & S & n
            Case 4
                If aEQU(2) = "bool" Or aEQU(2) = "sng" Or aEQU(2) = "lng" Then aEQU(2) = "int" : aEQU(1) = "ai" & S
            Case 5
                If aEQU(2) = "bool" Or aEQU(2) = "sng" Or aEQU(2) = "lng" Then aEQU(2) = "int" : aEQU(1) = "aq" & S
            Case 6
            Case 7
                If aEQU(2) = "bool" Or aEQU(2) = "sng" Or aEQU(2) = "lng" Then aEQU(2) = "int" : aEQU(1) = "tp" & S
            Case 8
                If aEQU(2) = "bool" Or aEQU(2) = "sng" Or aEQU(2) = "lng" Then aEQU(2) = "int" : aEQU(1) = "ct" & S
            Case 9
        End Select

        ' "m0002.1" splits into {"m0002", "1"}.
        aBaseAddres = Split(aEQU(1), ".")

        ' No tested prefix is the start of another, so at most one block below adds the entry.
        ' Addresses starting with "sm", "#" or anything else add nothing and report nothing.
        If aEQU(1).StartsWith("v") Then
            Add2Map = AddEQtoMap(aEQU, aV, True)
            If Add2Map.Rtdo = rAddEQqtoMap.OK Then
                equ = MakeAddEquImp(aEQU, aBaseAddres, Add2Map)
                Cmpl.EQU.AddEQU(equ)
            Else
                AddCmpMsg(Add2Map.Msg, False)
            End If
        End If
        If aEQU(1).StartsWith("m") Then
            Add2Map = AddEQtoMap(aEQU, aM, True)
            If Add2Map.Rtdo = rAddEQqtoMap.OK Then
                equ = MakeAddEquImp(aEQU, aBaseAddres, Add2Map)
                Cmpl.EQU.AddEQU(equ)
            Else
                AddCmpMsg(Add2Map.Msg, False)
            End If
        End If
        If aEQU(1).StartsWith("i") Then
            Add2Map = AddEQtoMap(aEQU, aI, True)
            If Add2Map.Rtdo = rAddEQqtoMap.OK Then
                equ = MakeAddEquImp(aEQU, aBaseAddres, Add2Map)
                Cmpl.EQU.AddEQU(equ)
            Else
                AddCmpMsg(Add2Map.Msg, False)
            End If
        End If
        If aEQU(1).StartsWith("q") Then
            Add2Map = AddEQtoMap(aEQU, aQ, True)
            If Add2Map.Rtdo = rAddEQqtoMap.OK Then
                equ = MakeAddEquImp(aEQU, aBaseAddres, Add2Map)
                Cmpl.EQU.AddEQU(equ)
            Else
                AddCmpMsg(Add2Map.Msg, False)
            End If
        End If
        If aEQU(1).StartsWith("ai") Then
            Add2Map = AddEQtoMap(aEQU, aAI, True)
            If Add2Map.Rtdo = rAddEQqtoMap.OK Then
                equ = MakeAddEquImp(aEQU, aBaseAddres, Add2Map)
                Cmpl.EQU.AddEQU(equ)
            Else
                AddCmpMsg(Add2Map.Msg, False)
            End If
        End If
        If aEQU(1).StartsWith("aq") Then
            Add2Map = AddEQtoMap(aEQU, aAQ, True)
            If Add2Map.Rtdo = rAddEQqtoMap.OK Then
                equ = MakeAddEquImp(aEQU, aBaseAddres, Add2Map)
                Cmpl.EQU.AddEQU(equ)
            Else
                AddCmpMsg(Add2Map.Msg, False)
            End If
        End If
        If aEQU(1).StartsWith("sm") Then
        End If
        If aEQU(1).StartsWith("tp") Then
            Add2Map = AddEQtoMap(aEQU, aTP, True)
            If Add2Map.Rtdo = rAddEQqtoMap.OK Then
                equ = MakeAddEquImp(aEQU, aBaseAddres, Add2Map)
                Cmpl.EQU.AddEQU(equ)
            Else
                AddCmpMsg(Add2Map.Msg, False)
            End If
        End If
        If aEQU(1).StartsWith("ct") Then
            Add2Map = AddEQtoMap(aEQU, aCT, True)
            If Add2Map.Rtdo = rAddEQqtoMap.OK Then
                equ = MakeAddEquImp(aEQU, aBaseAddres, Add2Map)
                Cmpl.EQU.AddEQU(equ)
            Else
                AddCmpMsg(Add2Map.Msg, False)
            End If
        End If
        If aEQU(1).StartsWith("#") Then
        End If

    End Sub
    ''' <summary>
    ''' For a multi-row selection the indexes are sorted and removed from the highest down, so each
    ''' removal does not shift the rows still to be removed. {4, 1, 7} becomes {1, 4, 7} and rows 7,
    ''' 4 and 1 are removed in that order. A row that fails to be removed is only printed.
    ''' </summary>
    Private Sub mnEliminarEQU_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnEliminarEQU.Click
        Dim Grd As DataGridView = GetActive_VarGrd(-1)
        Dim RI As Integer

        If Grd.SelectedCells.Count = 0 Then Exit Sub

        Dim selMulti As s_IsMultiSelect = Dgv_IsMultiSelect(Grd)

        If selMulti.IsMulti Then
            selMulti.Rows.Sort()

            For RI = selMulti.Rows.Count - 1 To 0 Step -1
                Try
                    Grd.Rows.RemoveAt(selMulti.Rows(RI))
                Catch ex As Exception
                    Debug.Print(ex.Message)
                End Try
            Next

        Else
            ' A single selection on the last row is ignored. The removed row's name is saved in
            ' EQU_OldName only on this path.
            RI = Grd.SelectedCells(0).RowIndex
            If RI >= Grd.Rows.Count - 1 Then Exit Sub
            EQU_OldName = Grd.Item(0, RI).Value
            Grd.Rows.RemoveAt(RI)
        End If


    End Sub
    ''' <summary>
    ''' On tabs 2-5 the ROM-insert item is shown, and tabs 6 and 10 cannot be emptied. Other indexes
    ''' leave the delete-all item as it was.
    ''' </summary>
    Private Sub mnExtrasVars_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnExtrasVars.Click

        mnInserarAI_ROM.Visible = False

        Select Case tabVars.SelectedIndex
            Case 0, 1
                mnEliminarTodasVars.Enabled = True
            Case 2, 3, 4, 5
                mnEliminarTodasVars.Enabled = True
                mnInserarAI_ROM.Visible = True
            Case 7, 8, 9
                mnEliminarTodasVars.Enabled = True
            Case 6, 10
                mnEliminarTodasVars.Enabled = False
        End Select

    End Sub
    ''' <summary>
    ''' Opens the scaling editor on grdAI at the row under the mouse, and marks the project changed
    ''' only when the dialog returns OK. A form shown with ShowDialog is not disposed when it
    ''' closes, so Dispose is called here.
    ''' </summary>
    Private Sub mnModificarEscalado_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnModificarEscalado.Click
        Dim frmEsc As New ClassAnaEdit.Form1

        frmEsc.SetCompila(Cmpl)
        frmEsc.SetDGV(grdAI)
        frmEsc.SetRow(_dgv_RowMouseDown)

        If frmEsc.ShowDialog() = DialogResult.OK Then
            MekeChanged(0)
        End If
        frmEsc.Dispose()

    End Sub
    ''' <summary>
    ''' EQU_GridSel is emptied and Grid2EQU runs right after, so the cleared grid is carried over by
    ''' the same routine used before a paste.
    ''' </summary>
    Private Sub mnEliminarTodasVars_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnEliminarTodasVars.Click
        Dim Grd As DataGridView = EQU_GridSel
        Grd.Rows.Clear()
        Grid2EQU()
    End Sub
    ''' <summary>
    ''' Passes the name in column 0 of the first selected cell's row to PasteReplace.
    ''' </summary>
    Private Sub mnInsThisEquInCode_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnInsThisEquInCode.Click
        Dim Grd As DataGridView = GetActive_VarGrd(tabVars.SelectedIndex)
        Dim ri As Integer
        Dim sEquName As String

        If IsNothing(Grd) Then Exit Sub
        Debug.Print(Grd.Name)
        Debug.Print(Grd.SelectedCells.Count)

        If Grd.SelectedCells.Count = 0 Then Exit Sub

        ri = Grd.SelectedCells(0).RowIndex

        sEquName = Grd.Rows(ri).Cells(0).Value

        PasteReplace(sEquName)

    End Sub
    ''' <summary>
    ''' Copies the full text stored in Tag by the Opening handler rather than the caption, which may
    ''' be cut to 32 characters.
    ''' </summary>
    Private Sub mn_EQU_INF_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mn_EQU_INF.Click

        Clipboard.SetText(sender.tag)

    End Sub
    ''' <summary>
    ''' Column 7 holds the display format ("D" here). With several cells selected only cells in
    ''' column 5 count, so a selection that holds no column-5 cell changes nothing. Otherwise the
    ''' row under the mouse is used.
    ''' </summary>
    Private Sub mnDecView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnDecView.Click
        If Dgv_RowIsValidFor(_dgv_DgvMouseDown, _dgv_RowMouseDown) = False Then Exit Sub

        If _dgv_DgvMouseDown.SelectedCells.Count > 1 Then
            For Each itm As DataGridViewCell In _dgv_DgvMouseDown.SelectedCells
                If itm.ColumnIndex = 5 Then
                    _dgv_DgvMouseDown.Item(7, itm.RowIndex).Value = "D"
                End If
            Next
        Else
            _dgv_DgvMouseDown.Item(7, _dgv_RowMouseDown).Value = "D"
        End If

        MekeChanged(0)

    End Sub
    ''' <summary>
    ''' Works like the decimal handler, with "B".
    ''' </summary>
    Private Sub mnBinView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnBinView.Click
        If Dgv_RowIsValidFor(_dgv_DgvMouseDown, _dgv_RowMouseDown) = False Then Exit Sub

        If _dgv_DgvMouseDown.SelectedCells.Count > 1 Then
            For Each itm As DataGridViewCell In _dgv_DgvMouseDown.SelectedCells
                If itm.ColumnIndex = 5 Then
                    _dgv_DgvMouseDown.Item(7, itm.RowIndex).Value = "B"
                End If
            Next
        Else
            _dgv_DgvMouseDown.Item(7, _dgv_RowMouseDown).Value = "B"
        End If

        MekeChanged(0)

    End Sub
    ''' <summary>
    ''' Works like the decimal handler, with "H".
    ''' </summary>
    Private Sub mnHexView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnHexView.Click
        If Dgv_RowIsValidFor(_dgv_DgvMouseDown, _dgv_RowMouseDown) = False Then Exit Sub

        If _dgv_DgvMouseDown.SelectedCells.Count > 1 Then
            For Each itm As DataGridViewCell In _dgv_DgvMouseDown.SelectedCells
                If itm.ColumnIndex = 5 Then
                    _dgv_DgvMouseDown.Item(7, itm.RowIndex).Value = "H"
                End If
            Next
        Else
            _dgv_DgvMouseDown.Item(7, _dgv_RowMouseDown).Value = "H"
        End If

        MekeChanged(0)

    End Sub
    ''' <summary>
    ''' Works like the decimal handler, with "T".
    ''' </summary>
    Private Sub mnTextoView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnTextoView.Click
        If Dgv_RowIsValidFor(_dgv_DgvMouseDown, _dgv_RowMouseDown) = False Then Exit Sub

        If _dgv_DgvMouseDown.SelectedCells.Count > 1 Then
            For Each itm As DataGridViewCell In _dgv_DgvMouseDown.SelectedCells
                If itm.ColumnIndex = 5 Then
                    _dgv_DgvMouseDown.Item(7, itm.RowIndex).Value = "T"
                End If
            Next
        Else
            _dgv_DgvMouseDown.Item(7, _dgv_RowMouseDown).Value = "T"
        End If

        MekeChanged(0)

    End Sub
End Class
