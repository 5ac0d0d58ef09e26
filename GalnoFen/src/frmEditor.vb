' Holds the editor form's shared types and its handlers for tab classification, keyboard
' shortcuts, monitor baud rate, the help browser and adding variables, plus ClsExp, a bounded
' table of expansion configuration records. The form marks each code tab as a normal or interrupt
' subroutine using the project's interrupt tables, keeps that in the tab's Tag structure and picks
' the tab icon from it. ClsExp takes its capacity from a descriptor in SetDescriptor, which has to
' run before Add. PackForSave and UnpackFile save and load the records as text with 20 hex digits
' per line.
Imports System.IO
Imports Proyecto

Partial Public Class frmEditor
    Inherits Form

    ''' <summary>
    ''' Index of the active code tab, also used as the index into Rtf1 to reach that tab's editor.
    ''' </summary>
    Public CurrTabSel As Integer
    ''' <summary>
    ''' Tab index that Ctrl+Tab returns to in frmEditor_KeyUp.
    ''' </summary>
    Public OldTabSel As Integer
    ''' <summary>
    ''' Set to True by mnCambiarFunción_Click when any code tab's classification changes or the tab
    ''' is already modified.
    ''' </summary>
    Public _Modificado As Boolean
    Public _KeyEventArgs As System.Windows.Forms.KeyEventArgs
    Public _KeyPressEventArgs As System.Windows.Forms.KeyPressEventArgs
    Public Prj As ProjDesc
    ''' <summary>
    ''' Text editors, addressed by the same index as the code tabs through CurrTabSel.
    ''' </summary>
    Public Rtf1 As List(Of ICSharpCode.TextEditor.TextEditorControl)

    Public Delegate Sub PasaArg(Arg As String, WithClear As Boolean)

    Public Enum E_TipoFormatoArchivo
        Desconocido
        SCD80
        CP12x
    End Enum

    Public Structure S_TipoArchivo
        Dim Formato As E_TipoFormatoArchivo
        Dim Plataforma As E_TipoFormatoArchivo
    End Structure

    Private Enum rAddEQqtoMap
        OK
        NoAdd
        Reloc
    End Enum
    Private Structure sAddEQqtoMap
        Dim Msg As String
        Dim Rtdo As rAddEQqtoMap
        Dim Address As Integer
        Dim Size As Integer
    End Structure

    Private Structure s_ROM_2_Menu
        Dim DrawAs As ClassLadder.LadderControl.E_DrawAs
        Dim HndArgs As Integer
    End Structure

    Public Structure s_DDGC
        Dim Dir As Integer
        Dim Val As String
    End Structure


    Private Structure s_DgvInf
        Dim cEQU As Integer
        Dim cBit As Integer
        Dim cTalla As Integer
        Dim AllowDig As Boolean
        Dim OffsetArea As Integer
        Dim Area As ClassEQU.ClassEQU.Area_de_EQU

        Dim AreaSize As Integer
        Dim AreaName As String
    End Structure

    Friend Enum e_TipoSub
        Normal
        Interr
    End Enum

    Public Structure s_LineTextInf
        Dim Z0 As Integer
        Dim Z1 As Integer
        Dim Text As String
        Dim Length As Integer
    End Structure

    ''' <summary>
    ''' Bit flags, so areas can be combined; 64 is not used, and Todas is the sum of all the others:
    ''' 1+2+4+8+16+32+128+256+512 = 959.
    ''' </summary>
    Public Enum e_VarArea
        AreaV = 1
        AreaM = 2
        AreaI = 4
        AreaQ = 8
        AreaAI = 16
        AreaAQ = 32
        AreaTP = 128
        AreaCT = 256
        AreaCte = 512
        Todas = 959
    End Enum

    Friend Enum E_AutocompleteMode
        EQUs
        Inst
        AllEQUs
        FixedEQUs
        Jumps
    End Enum

    Private Enum e_dgv_LastAction
        Nada
        Cancel
        EndEdit
        BeginEdit
        RowsRemoved
    End Enum


    Public Enum e_ColsVars
        Nombre
        Direc
        Bit
        EquInx

        Talla
        Mon
        Desc
        VerComo
        FloatFrmt

        CteAdit
        CteEsc
        CteDesp
        Sensor
    End Enum

    Public Enum e_TipoCodigo
        IL
        LD
        Txt
    End Enum

    Public Structure s_UnderCursor
        Dim Word As s_WordUnderCursor
        Dim Offest As Integer
        Dim CursorPos As System.Drawing.Point
        Dim CurrentTab As Integer
        Dim EQU As ClassEQU.ClassEQU.Modelo_EQU
        Dim HasChanged As Boolean
    End Structure

    Public Structure s_WordUnderCursor
        Dim Text As String
        Dim Word As String
        Dim OffsetStart As Integer
        Dim OffsetEnd As Integer
    End Structure

    Public Structure s_WordsLine
        Public Words As List(Of String)
        Public Z0 As List(Of Integer)
        Public Z1 As List(Of Integer)
    End Structure

    ''' <summary>
    ''' Stored in each code tab's Tag. Because it is a structure, reading the Tag gives a copy, so
    ''' any change has to be written back to the Tag before it takes effect.
    ''' </summary>
    Friend Structure s_TabCodeTag
        Dim Codif As e_TipoCodigo
        Dim Func As e_TipoSub
        Dim Int As ProjDesc.e_int_prg
        Dim Nombre As String
        Dim Modificado As Boolean
        Dim Lin_Curr As Integer
        Dim Lin_Old As Integer
    End Structure

    Friend Structure s_IsMultiSelect
        Dim IsMulti As Boolean
        Dim IsFullRows As Boolean
        Dim Count As Integer
        Dim Rows As List(Of Integer)
    End Structure

    ''' <summary>
    ''' On OK, reclassifies every code tab from index 1 onward (tab 0 is skipped) by looking up the
    ''' tab's text, first in the interrupt-input subroutine names and then in the encoder subroutine
    ''' names. A tab found in neither list becomes Normal.
    ''' </summary>
    Private Sub mnCambiarFunción_Click(sender As Object, e As EventArgs) Handles mnCambiarFunción.Click
        Dim Frm As New FormIntEdt(Me)
        Frm.Cfg()
        If Frm.ShowDialog() = DialogResult.Cancel Then
            Frm.Dispose()
        Else
            Dim Tb, Inx As Integer
            Dim TagInf As s_TabCodeTag
            Dim Cambia As Boolean
            ' Cambia records only a change of Func; a tab that stays Interr but gets a different
            ' Int is not counted as changed.
            For Tb = 1 To tabCode.TabCount - 1
                Cambia = False
                TagInf = CType(tabCode.TabPages(Tb).Tag, s_TabCodeTag)
                ' For input interrupts, the matching entry of int_In_Enabled at the same index
                ' gives the interrupt kind.
                Inx = Array.IndexOf(Prj.Interrupciones.int_In_Sub, tabCode.TabPages(Tb).Text)
                If Inx >= 0 Then
                    If TagInf.Func <> e_TipoSub.Interr Then Cambia = True
                    TagInf.Func = e_TipoSub.Interr
                    TagInf.Int = Prj.Interrupciones.int_In_Enabled(Inx)
                Else
                    Inx = Array.IndexOf(Prj.Interrupciones.int_EncSub, tabCode.TabPages(Tb).Text)
                    If Inx >= 0 Then
                        If TagInf.Func <> e_TipoSub.Interr Then Cambia = True
                        TagInf.Func = e_TipoSub.Interr
                        ' Encoder position selects the kind: index 0 to 4 maps to Enc0 to Enc4,
                        ' and any later index maps to Ninguna.
                        Select Case Inx
                            Case 0
                                TagInf.Int = ProjDesc.e_int_prg.Enc0
                            Case 1
                                TagInf.Int = ProjDesc.e_int_prg.Enc1
                            Case 2
                                TagInf.Int = ProjDesc.e_int_prg.Enc2
                            Case 3
                                TagInf.Int = ProjDesc.e_int_prg.Enc3
                            Case 4
                                TagInf.Int = ProjDesc.e_int_prg.Enc4
                            Case Else
                                TagInf.Int = ProjDesc.e_int_prg.Ninguna
                        End Select
                    Else
                        If TagInf.Func <> e_TipoSub.Normal Then Cambia = True
                        TagInf.Int = ProjDesc.e_int_prg.Ninguna
                        TagInf.Func = e_TipoSub.Normal
                    End If
                End If
                ' Writes the unboxed copy back; without this the new Func and Int would be lost.
                tabCode.TabPages(Tb).Tag = TagInf
                ' Icon shows two things at once: the save icons mark a changed or already modified
                ' tab, the others mark an unchanged one, and each pair has a normal and an
                ' interrupt variant.
                If Cambia Or TagInf.Modificado Then
                    If TagInf.Func = e_TipoSub.Normal Then
                        tabCode.TabPages(Tb).ImageKey = "Save.bmp"
                    Else
                        tabCode.TabPages(Tb).ImageKey = "SaveInt.png"
                    End If
                    _Modificado = True
                    TagInf.Modificado = True
                    ' Stored again so the Modificado flag set just above also reaches the tab.
                    tabCode.TabPages(Tb).Tag = TagInf
                Else
                    If TagInf.Func = e_TipoSub.Normal Then
                        tabCode.TabPages(Tb).ImageKey = "Control_Panel.bmp"
                    Else
                        tabCode.TabPages(Tb).ImageKey = "lightning.png"
                    End If
                End If
            Next
            Frm.Dispose()
        End If
    End Sub

    Private Sub SplitContainer2_SplitterMoved(sender As Object, e As SplitterEventArgs) Handles splRightPanel.SplitterMoved
    End Sub

    Private Sub cmdIDPLC_Click(sender As Object, e As EventArgs) Handles cmdIDPLC.Click
        tabPanel.SelectedIndex = 0
        cbIdPLC.Select()
    End Sub

    Private Sub frmEditor_KeyDown(sender As Object, e As KeyEventArgs)
        _KeyEventArgs = e
    End Sub

    Private Sub frmEditor_KeyPress(sender As Object, e As KeyPressEventArgs)
        _KeyPressEventArgs = e
    End Sub

    ''' <summary>
    ''' Ctrl+V (no Alt or Shift) pastes, and Ctrl+Tab jumps back to OldTabSel. F12 with no modifiers
    ''' goes to the subroutine named by the lower-cased, trimmed selection, or by the word under the
    ''' cursor when nothing is selected. It does nothing if both are empty. F10 and F5 are caught
    ''' but do nothing.
    ''' </summary>
    Private Sub frmEditor_KeyUp(sender As Object, e As KeyEventArgs)
        _KeyEventArgs = e
        If e.Control And Not (e.Alt Or e.Shift) Then
            Select Case e.KeyCode
                Case Keys.V
                    e.Handled = True
                    Pegar()
                Case Keys.Tab
                    e.Handled = True
                    tabCode.SelectedIndex = OldTabSel
            End Select
        End If
        If Not (e.Control Or e.Alt Or e.Shift) Then
            Select Case e.KeyCode
                Case Keys.F10
                Case Keys.F5
                Case Keys.F12
                    Dim Txt As String = Rtf1(CurrTabSel).ActiveTextAreaControl.SelectionManager.SelectedText.ToLower().Trim()
                    If Txt.Length = 0 Then
                        Txt = GetWordUnderCursor(-1).Text
                        If Txt = "" Then Return
                    End If
                    GotoSub(Txt)
            End Select
        End If
    End Sub

    Private Sub TabPage1_GotFocus(sender As Object, e As EventArgs) Handles TabPage1.GotFocus, TabPage2.GotFocus, TabPage3.GotFocus, TabPage4.GotFocus, TabPage5.GotFocus, TabPage6.GotFocus, TabPage7.GotFocus, TabPage8.GotFocus, TabPage9.GotFocus, TabPage10.GotFocus, TabPage12.GotFocus, TabPage13.GotFocus, tabCOM1.GotFocus, tabCOM2.GotFocus, tabCOM3.GotFocus, tabCOM4.GotFocus
    End Sub

    Private Sub tabVars_GotFocus(sender As Object, e As EventArgs) Handles tabVars.GotFocus, tabCode.GotFocus, tabCOM.GotFocus
    End Sub

    Private Sub cmsSnippets_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmsSnippets.Opening
    End Sub

    ''' <summary>
    ''' Grid2EQU runs first so the variable list handed to GSM2 reflects the current grid contents.
    ''' </summary>
    Private Sub GSM2_GiveMeVarList() Handles GSM2.GiveMeVarList
        Grid2EQU()
        GSM2.SetEQU(Cmpl.EQU)
    End Sub

    Private Sub GSM2_GetVarMemAddress(EQ As ClassEQU.ClassEQU.Modelo_EQU, ByRef Addr As Integer) Handles GSM2.GetVarMemAddress
        Addr = Cmpl.EQU_ModbusAddress(EQ)
    End Sub

    Private Sub cmdFuncionesAlternativas_Click(sender As Object, e As EventArgs) Handles cmdFuncionesAlternativas.Click
        GL.FrmMain.mnFuncionesAlternativas.PerformClick()
    End Sub

    Private Sub cmdAplicarBaudiosMon_Click(sender As Object, e As EventArgs) Handles cmdAplicarBaudiosMon.Click
        GL.FrmMain.Mon_CfgMonModbus(CInt(nmBaudiosMon.Value))
    End Sub

    ''' <summary>
    ''' Only enables the apply button while monitoring is on; the new rate is not sent here.
    ''' </summary>
    Private Sub nmBaudiosMon_ValueChanged(sender As Object, e As EventArgs) Handles nmBaudiosMon.ValueChanged
        If GL.FrmMain.cmdMonitor.Checked Then cmdAplicarBaudiosMon.Enabled = True
    End Sub

    ''' <summary>
    ''' Unlike ValueChanged, typing in the box enables the button and sends the rate right away,
    ''' whether or not monitoring is on.
    ''' </summary>
    Private Sub nmBaudiosMon_TextChanged(sender As Object, e As EventArgs) Handles nmBaudiosMon.TextChanged
        cmdAplicarBaudiosMon.Enabled = True
        GL.FrmMain.Mon_CfgMonModbus(CInt(nmBaudiosMon.Value))
    End Sub

    ''' <summary>
    ''' Enter in the box acts like pressing the apply button.
    ''' </summary>
    Private Sub nmBaudiosMon_KeyPress(sender As Object, e As KeyPressEventArgs) Handles nmBaudiosMon.KeyPress
        If e.KeyChar = ControlChars.Cr Then cmdAplicarBaudiosMon_Click(cmdAplicarBaudiosMon, Nothing)
    End Sub

    ''' <summary>
    ''' Each preset menu item sets the box and sends the rate at once.
    ''' </summary>
    Private Sub mnBaudiosMon4800_Click(sender As Object, e As EventArgs) Handles mnBaudiosMon4800.Click
        nmBaudiosMon.Value = 4800
        GL.FrmMain.Mon_CfgMonModbus(CInt(nmBaudiosMon.Value))
    End Sub

    Private Sub mnBaudiosMon9600_Click(sender As Object, e As EventArgs) Handles mnBaudiosMon9600.Click
        nmBaudiosMon.Value = 9600
        GL.FrmMain.Mon_CfgMonModbus(CInt(nmBaudiosMon.Value))
    End Sub

    Private Sub mnBaudiosMon14400_Click(sender As Object, e As EventArgs) Handles mnBaudiosMon14400.Click
        nmBaudiosMon.Value = 14400
        GL.FrmMain.Mon_CfgMonModbus(CInt(nmBaudiosMon.Value))
    End Sub

    Private Sub mnBaudiosMon19200_Click(sender As Object, e As EventArgs) Handles mnBaudiosMon19200.Click
        nmBaudiosMon.Value = 19200
        GL.FrmMain.Mon_CfgMonModbus(CInt(nmBaudiosMon.Value))
    End Sub

    Private Sub mnBaudiosMon38400_Click(sender As Object, e As EventArgs) Handles mnBaudiosMon38400.Click
        nmBaudiosMon.Value = 38400
        GL.FrmMain.Mon_CfgMonModbus(CInt(nmBaudiosMon.Value))
    End Sub

    Private Sub frmEditor_InputLanguageChanged(sender As Object, e As InputLanguageChangedEventArgs)
    End Sub

    Private Sub wbHlp_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles wbHlp.DocumentCompleted
        Debug.Print(e.Url.ToString())
    End Sub

    Private Sub wbHlp_FileDownload(sender As Object, e As EventArgs) Handles wbHlp.FileDownload
    End Sub

    ''' <summary>
    ''' Shows the navigation indicator and sizes the browser to the form's client area;
    ''' wbHlp_Navigated hides the indicator again.
    ''' </summary>
    Private Sub wbHlp_Navigating(sender As Object, e As WebBrowserNavigatingEventArgs) Handles wbHlp.Navigating
        GL.FrmMain.lbHlpNavi.Visible = True
        wbHlp.Width = ClientSize.Width
        wbHlp.Height = ClientSize.Height
    End Sub

    Private Sub wbHlp_Navigated(sender As Object, e As WebBrowserNavigatedEventArgs) Handles wbHlp.Navigated
        Debug.Print(e.Url.ToString())
        GL.FrmMain.lbHlpNavi.Visible = False
    End Sub

    Private Sub InstructionHelpInfo_ShowIntoIntegratedHelp(HelpItem As String) Handles InstructionHelpInfo.ShowIntoIntegratedHelp
        GL.FrmMain.ShowHelp(HelpItem)
    End Sub

    ''' <summary>
    ''' Opens the add-variable dialog set up for the area of the selected variables tab, and selects
    ''' tab 0 first if none is selected. Only V and M (tabs 0 and 1) allow choosing bool, int32 or
    ''' real. Tab 6 returns without showing the dialog. An index above 9 shows the dialog with no
    ''' area or name preset.
    ''' </summary>
    Private Sub mnAñadirVariablesAEsteSector_Click(sender As Object, e As EventArgs) Handles mnAñadirVariablesAEsteSector.Click
        FAddAsEQU = New FormAddAsEQU()
        Dim Inx As Integer = tabVars.SelectedIndex
        If Inx < 0 Then
            tabVars.SelectedIndex = 0
            Inx = 0
        End If
        FAddAsEQU.opBool.Enabled = False
        FAddAsEQU.opInt32.Enabled = False
        FAddAsEQU.opReal.Enabled = False
        FAddAsEQU.BuiltInMethod = True
        Select Case Inx
            Case 0
                FAddAsEQU.RadioButton1.Checked = True
                FAddAsEQU.opBool.Enabled = True
                FAddAsEQU.opInt32.Enabled = True
                FAddAsEQU.opReal.Enabled = True
                FAddAsEQU.txtNombre.Text = "V%_var"
                FAddAsEQU.VarArea = ClassEQU.ClassEQU.Area_de_EQU.AreaV
            Case 1
                FAddAsEQU.RadioButton2.Checked = True
                FAddAsEQU.opBool.Enabled = True
                FAddAsEQU.opInt32.Enabled = True
                FAddAsEQU.opReal.Enabled = True
                FAddAsEQU.txtNombre.Text = "M%_var"
                FAddAsEQU.VarArea = ClassEQU.ClassEQU.Area_de_EQU.AreaM
            Case 2
                FAddAsEQU.RadioButton3.Checked = True
                FAddAsEQU.txtNombre.Text = "I%_var"
                FAddAsEQU.VarArea = ClassEQU.ClassEQU.Area_de_EQU.AreaI
            Case 3
                FAddAsEQU.RadioButton4.Checked = True
                FAddAsEQU.txtNombre.Text = "Q%_var"
                FAddAsEQU.VarArea = ClassEQU.ClassEQU.Area_de_EQU.AreaQ
            Case 4
                FAddAsEQU.RadioButton5.Checked = True
                FAddAsEQU.txtNombre.Text = "AI%_var"
                FAddAsEQU.VarArea = ClassEQU.ClassEQU.Area_de_EQU.AreaAI
            Case 5
                FAddAsEQU.RadioButton6.Checked = True
                FAddAsEQU.txtNombre.Text = "AQ%_var"
                FAddAsEQU.VarArea = ClassEQU.ClassEQU.Area_de_EQU.AreaAQ
            Case 6
                Return
            Case 7
                FAddAsEQU.RadioButton7.Checked = True
                FAddAsEQU.txtNombre.Text = "TP%_var"
                FAddAsEQU.VarArea = ClassEQU.ClassEQU.Area_de_EQU.AreaTP
            Case 8
                FAddAsEQU.RadioButton8.Checked = True
                FAddAsEQU.txtNombre.Text = "CT%_var"
                FAddAsEQU.VarArea = ClassEQU.ClassEQU.Area_de_EQU.AreaCT
            Case 9
                FAddAsEQU.RadioButton9.Checked = True
                FAddAsEQU.txtNombre.Text = "Cte_"
                FAddAsEQU.VarArea = ClassEQU.ClassEQU.Area_de_EQU.AreaCte
        End Select
        ' Locks the area choice so the variable is added to the area of the tab it came from.
        FAddAsEQU.grpArea.Enabled = False
        If FAddAsEQU.ShowDialog() = DialogResult.Cancel Then
            FAddAsEQU.Dispose()
        Else
        End If
    End Sub

End Class

''' <summary>
''' Fixed-capacity table of expansion records. Capacity comes from the descriptor, and records can
''' be loaded from and saved to hex text files.
''' </summary>
Public Class ClsExp
    Public Enum e_Exps
        PEXPE16
        PEXPS16
        PEXESA
        PEXPPT
        PEXTERMO
        CP121
        CP122
        CP123
        CP124
        CP125
    End Enum
    ''' <summary>
    ''' Area base values go up in steps of 32.
    ''' </summary>
    Public Enum e_Area As Byte
        ExpAreaV = 0
        ExpAreaM = 32
        ExpAreaI = 64
        ExpAreaQ = 96
        ExpAreaAI = 128
        ExpAreaAQ = 160
    End Enum
    Public Structure s_ExpCfg
        Dim ID As Byte
        Dim CMD As Byte
        Dim ORG As Int16
        Dim DST As Int16
        Dim Flg_Cant As Byte
        Dim Area_Exp As Byte
        Dim ROM As Int16
    End Structure

    ''' <summary>
    ''' Shared, so a SetDescriptor call on any instance changes the capacity seen by every instance.
    ''' </summary>
    Public Shared ExpTotal As Int32
    Private ExpList() As s_ExpCfg
    ''' <summary>
    ''' Number of valid entries; ExpList may be longer than this.
    ''' </summary>
    Private _Cant As Int32 = 0

    Public ReadOnly Property Cant() As Int32
        Get
            Return _Cant
        End Get
    End Property

    ''' <summary>
    ''' Out-of-range reads return a default record, and out-of-range writes are ignored. Indexes at
    ''' or past ExpTotal count as out of range even after UnpackFile loaded more entries.
    ''' </summary>
    Default Public Property ExpItem(Index As Int32) As s_ExpCfg
        Get
            If Index < 0 Or Index >= ExpTotal OrElse Index >= ExpList.Length Then Return Nothing
            Return ExpList(Index)
        End Get
        Set(value As s_ExpCfg)
            If Index < 0 Or Index >= ExpTotal Then Return
            ExpList(Index) = value
        End Set
    End Property

    Private _Desc As ClassInstDesc.Descriptor
    ''' <summary>
    ''' Stores the descriptor and recomputes ExpTotal and the size of ExpList from it; Add depends
    ''' on both, so this has to come first.
    ''' </summary>
    Public Sub SetDescriptor(ByRef Desc As ClassInstDesc.Descriptor)
        _Desc = Desc
        ExpCountFromRom()
    End Sub
    ''' <summary>
    ''' Returns False when the file is missing. Otherwise it reads the whole file in the system
    ''' default encoding and returns UnpackFile's result.
    ''' </summary>
    Public Function LoadExps(FileName As String) As Boolean
        If Not File.Exists(FileName) Then Return False
        Dim sBuffer As String
        Dim rStrm As New StreamReader(FileName, System.Text.Encoding.Default)
        sBuffer = rStrm.ReadToEnd()
        rStrm.Close()

        Return UnpackFile(sBuffer)
    End Function

    ''' <summary>
    ''' Deletes any existing file and ignores errors from that, then writes the packed text and
    ''' returns True.
    ''' </summary>
    Public Function SaveExps(FileName As String) As Boolean
        Dim sBuffer As String
        Dim wStrm As StreamWriter

        Try : File.Delete(FileName)
        Catch ex As Exception
        End Try
        wStrm = New StreamWriter(FileName, False, System.Text.Encoding.Default)

        sBuffer = PackForSave()
        wStrm.Write(sBuffer)
        wStrm.Close()
        Return True
    End Function


    ''' <summary>
    ''' One line per entry, 20 hex digits: ID, CMD, ORG, DST, Flg_Cant, Area_Exp, ROM. 16-bit fields
    ''' are written in BitConverter's byte order, which is low byte first on little-endian machines,
    ''' so ORG = &amp;H1234 becomes "3412". Only the first _Cant entries are written.
    ''' </summary>
    Public Function PackForSave() As String
        Dim i As Int32


        Dim s As String
        Dim Bytes() As Byte

        Dim StrFile As String = ""

        For i = 0 To _Cant - 1
            If i >= ExpList.Length Then Continue For
            s = ExpList(i).ID.ToString("X2")

            s &= ExpList(i).CMD.ToString("X2")
            Bytes = BitConverter.GetBytes(ExpList(i).ORG)
            s &= Bytes(0).ToString("X2")
            s &= Bytes(1).ToString("X2")

            Bytes = BitConverter.GetBytes(ExpList(i).DST)
            s &= Bytes(0).ToString("X2")
            s &= Bytes(1).ToString("X2")

            s &= ExpList(i).Flg_Cant.ToString("X2")
            s &= ExpList(i).Area_Exp.ToString("X2")

            Bytes = BitConverter.GetBytes(ExpList(i).ROM)
            s &= Bytes(0).ToString("X2")
            s &= Bytes(1).ToString("X2")

            StrFile &= s & vbNewLine
        Next

        Return StrFile
    End Function

    ''' <summary>
    ''' Lines that are comments (starting with ";"), empty, shorter than 20 characters, or not hex
    ''' in their first 20 characters are skipped, and characters past 20 are ignored. The result
    ''' replaces ExpList, and _Cant becomes the number of parsed lines without any limit from
    ''' ExpTotal. The function returns True even when no line was usable.
    ''' </summary>
    Public Function UnpackFile(Loaded As String) As Boolean
        Dim Linea As String
        Dim i As Int32
        Dim s As String
        Dim t As s_ExpCfg
        Dim Cfg As New List(Of s_ExpCfg)
        Dim cc As Int32
        Dim EsHex As Boolean
        Dim l() As String = Split(Loaded, vbNewLine)
        cc = 0
        For Each Linea In l
            Linea = Linea.Trim()
            If Linea.StartsWith(";") Then Continue For
            If Linea = "" Then Continue For
            If Linea.Length < 20 Then Continue For
            Linea = Linea.ToUpper()
            EsHex = True
            For i = 0 To 5 * 4 - 1
                s = Linea.Substring(i, 1)
                Select Case s
                    Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
                    Case "A", "B", "C", "D", "E", "F"
                    Case Else
                        EsHex = False
                        Exit For
                End Select
            Next
            If Not EsHex Then Continue For
            ' The "&h" prefix lets VB's implicit string conversion read the two digits as a
            ' hexadecimal Byte.
            s = "&h" & Linea.Substring(0, 2)
            t.ID = s

            s = "&h" & Linea.Substring(2, 2)
            t.CMD = s


            Dim Bytes() As Byte

            s = "&h" & Linea.Substring(4, 4)
            Dim Ui16 As UShort = s

            ' Swaps the two bytes to undo PackForSave's low-first order. For "3412": Ui16 =
            ' &H3412, bytes {12,34}, padded {12,34,0,0}, Bytes(2)=Bytes(0) gives {12,34,12,0}, and
            ' reading 16 bits from offset 1 gives &H1234.
            Bytes = BitConverter.GetBytes(Ui16)
            ReDim Preserve Bytes(3)
            Bytes(2) = Bytes(0)
            t.ORG = BitConverter.ToInt16(Bytes, 1)


            s = "&h" & Linea.Substring(8, 4)
            Ui16 = s

            Bytes = BitConverter.GetBytes(Ui16)
            ReDim Preserve Bytes(3)
            Bytes(2) = Bytes(0)
            t.DST = BitConverter.ToInt16(Bytes, 1)


            s = "&h" & Linea.Substring(12, 2)
            t.Flg_Cant = s

            s = "&h" & Linea.Substring(14, 2)
            t.Area_Exp = s


            s = "&h" & Linea.Substring(16, 4)
            Ui16 = s

            Bytes = BitConverter.GetBytes(Ui16)
            ReDim Preserve Bytes(3)
            Bytes(2) = Bytes(0)
            t.ROM = BitConverter.ToInt16(Bytes, 1)
            Cfg.Add(t)
            cc += 1
        Next

        ExpList = Cfg.ToArray
        _Cant = Cfg.Count
        Return True
    End Function

    ''' <summary>
    ''' Resets only the count; old records stay in ExpList and Add overwrites them from index 0.
    ''' </summary>
    Public Sub Clear()
        _Cant = 0
    End Sub

    ''' <summary>
    ''' Returns False once ExpTotal entries exist. Otherwise it grows ExpList to full capacity when
    ''' it is shorter, for example after UnpackFile loaded fewer lines.
    ''' </summary>
    Public Function Add(Exp As s_ExpCfg) As Boolean
        If _Cant >= ExpTotal Then Return False
        If ExpList.Length < ExpTotal Then ReDim Preserve ExpList(ExpTotal - 1)
        ExpList(_Cant) = Exp
        _Cant += 1
        Return True
    End Function

    ''' <summary>
    ''' Capacity is AreaI + AreaQ + AreaAI/CantAI + AreaAQ/CantAQ, using integer division and the
    ''' raw area value when the count is 0. With I=8, Q=8, AI=16 over 4 and AQ=4 with count 0, that
    ''' is 8+8+4+4 = 24 entries.
    ''' </summary>
    Private Sub ExpCountFromRom()
        Dim sn As Int32
        Dim i As Int32
        With _Desc
            sn = .ParaCmpl.AreaI
            i = sn

            sn = .ParaCmpl.AreaQ
            i += sn

            If .ParaCmpl.CantAI = 0 Then
                sn = .ParaCmpl.AreaAI
            Else
                sn = .ParaCmpl.AreaAI \ .ParaCmpl.CantAI
            End If
            i += sn

            If .ParaCmpl.CantAQ = 0 Then
                sn = .ParaCmpl.AreaAQ
            Else
                sn = .ParaCmpl.AreaAQ \ .ParaCmpl.CantAQ
            End If
            i += sn

            ExpTotal = i
            ' When ExpTotal is 0 this gives an empty array; existing records up to the new size
            ' are kept.
            ReDim Preserve ExpList(ExpTotal - 1)
        End With
    End Sub

End Class
