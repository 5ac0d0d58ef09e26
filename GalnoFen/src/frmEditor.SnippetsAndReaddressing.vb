' Handles the editor's side features: looking up instruction variants for selected text,
' owner-drawing and copying the compiler message list, renaming subroutine tabs, editing the
' program password, managing text snippets and renumbering variable addresses in the equate grid.
' A tab rename flows through ChangeDstLlb, which rewrites the old name in every IL tab's text and
' passes it to each LD tab's LDR_NewDst. Snippets are plain .snip files in one folder, and each
' add or delete rebuilds lstSnipets from that folder through UpdateSnippetList. Grid edits set
' LockGrd around their bulk changes and then call MekeChanged(0) once.
Imports ClassInstDesc
Imports ClassLadder
Imports CompilaCPx
Imports System.IO
Imports ICSharpCode
Imports Proyecto

Partial Public Class frmEditor
    Inherits Form


    ''' <summary>
    ''' Looks up the selected text as an instruction name and shows the Nombre of each of its
    ''' SubInstr variants, one per line, in a message box.
    ''' </summary>
    Private Sub mnBuscarEnInstrucciones_Click(sender As Object, e As EventArgs) Handles mnBuscarEnInstrucciones.Click
        Dim Txt As String
        Dim s As String
        If (Rtf1(CurrTabSel).ActiveTextAreaControl.SelectionManager.SelectedText.Length = 0) Then Exit Sub

        Txt = Rtf1(CurrTabSel).ActiveTextAreaControl.SelectionManager.SelectedText

        ' The text is uppercased and trimmed before an exact comparison with the keys of
        ' Cmpl.Desc.Inst, so only keys stored in uppercase can ever match. A selection made only
        ' of blanks ends up as "" and reaches the not-found warning.
        Txt = Txt.ToUpper()
        Txt = Txt.Trim()

        For Each i In Cmpl.Desc.Inst.Keys
            If (Txt = i) Then

                s = ""
                For Each j In Cmpl.Desc.Inst(i).SubInstr.Values
                    s += j.Nombre + vbCrLf
                Next

                MessageBox.Show(s, String.Format(Language.GetString("vb_varianteDe"), i), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        Next
        MessageBox.Show(String.Format(Language.GetString("vb_instruccionNoEncontrada"), Txt), "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)

    End Sub

    Private Sub cmdPrjInf_Click(sender As Object, e As EventArgs) Handles cmdPrjInf.Click
        InfoProyecto()
    End Sub

    Private Sub scEditor_Resize(sender As Object, e As EventArgs) Handles scEditor.Resize

    End Sub

    Private Sub scEditor_SizeChanged(sender As Object, e As EventArgs) Handles scEditor.SizeChanged
    End Sub

    Private Sub scEditor_SplitterMoved(sender As Object, e As SplitterEventArgs) Handles scEditor.SplitterMoved
    End Sub

    Private Sub tabPanel_Click(sender As Object, e As EventArgs) Handles tabPanel.Click
        Dim JJ As frmEdit

        JJ = ParentForm
        If (JJ.cmdMonitor.Checked = True) Then Exit Sub

    End Sub

    Private Sub tabPanel_MouseEnter(sender As Object, e As EventArgs) Handles tabPanel.MouseEnter, tpSnipet.MouseEnter
        RightPanel_Expand()
    End Sub

    Private Sub tabPanel_MouseLeave(sender As Object, e As EventArgs) Handles tabPanel.MouseLeave
    End Sub

    ''' <summary>
    ''' Owner-draws one compiler message. A marker at the start of the text picks the icon, which is
    ''' drawn at the item's top-left corner, while the text goes in a rectangle shifted 20 pixels to
    ''' the right.
    ''' </summary>
    Private Sub lstCmpl_DrawItem(sender As Object, e As DrawItemEventArgs) Handles lstCmpl.DrawItem
        Dim f As Font
        Dim s As String
        Dim b As SolidBrush
        Dim p As Point
        Dim r As Rectangle

        If e.Index < 0 Then Exit Sub

        f = e.Font
        s = lstCmpl.Items(e.Index).ToString()
        b = New SolidBrush(SystemColors.ControlText)
        p = New Point()
        p.X = e.Bounds.X
        p.Y = e.Bounds.Y

        r = New Rectangle()

        r.X = e.Bounds.X + 20
        r.Y = e.Bounds.Y - 0
        r.Width = e.Bounds.Width - 20
        r.Height = e.Bounds.Height - 1

        e.DrawBackground()
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        ' Only the text rectangle is highlighted when the item has focus, so the icon column keeps
        ' the normal background.
        If ((e.State And DrawItemState.Focus) <> 0) Then
            e.Graphics.FillRectangle(SystemBrushes.Highlight, r)
            b.Color = SystemColors.HighlightText
        End If

        ' These prefixes stay in the text. They only choose the icon and, here, a Courier New font
        ' two points larger than the list font.
        If (s.StartsWith("L/T_") Or s.StartsWith("R/T_")) Then
            e.Graphics.DrawImage(imlTabs.Images("searchDocuments.bmp"), p)
            f = New Font("Courier New", e.Font.Size + 2, FontStyle.Regular)

        End If

        If (s.StartsWith("Lin_") Or s.StartsWith("Row_")) Then
            e.Graphics.DrawImage(imlTabs.Images("Critical.bmp"), p)
        End If

        ' Each marker check runs on the text left by the checks before it, so the order matters.
        ' For example, "/E\(n)x" draws the critical icon and then the comment icon at the same
        ' point, and shows "x". "(i/b)" is not caught by the "(i)" test, because its third
        ' character is "/".
        If (s.StartsWith("/E\")) Then
            e.Graphics.DrawImage(imlTabs.Images("Critical.bmp"), p)
            s = s.Substring(3)
        End If

        If (s.StartsWith("/!\")) Then
            e.Graphics.DrawImage(imlTabs.Images("Warning.bmp"), p)
            s = s.Substring(3)
        End If

        If (s.StartsWith("(i)")) Then
            e.Graphics.DrawImage(imlTabs.Images("information.png"), p)
            s = s.Substring(3)
        End If

        If (s.StartsWith("(i/b)")) Then
            e.Graphics.DrawImage(imlTabs.Images("information.png"), p)
            s = s.Substring(5)
            f = New Font(e.Font.FontFamily, e.Font.Size, FontStyle.Bold)
        End If

        If (s.StartsWith("(X)")) Then
            e.Graphics.DrawImage(imlTabs.Images("No.bmp"), p)
            s = s.Substring(3)
        End If

        If (s.StartsWith("/d\")) Then
            e.Graphics.DrawImage(imlTabs.Images("OK.bmp"), p)
            s = s.Substring(3)
        End If

        ' "--" is not removed from the text; it only makes the line bold. A font created earlier
        ' is disposed before it is replaced.
        If (s.StartsWith("--")) Then
            If f IsNot e.Font Then f.Dispose()
            f = New Font(e.Font.FontFamily, e.Font.Size, FontStyle.Bold)
        End If

        If (s.StartsWith("(n)")) Then
            e.Graphics.DrawImage(imlTabs.Images("comment.png"), p)
            s = s.Substring(3)
        End If

        If (s.StartsWith("(e)")) Then
            e.Graphics.DrawImage(imlTabs.Images("eye.png"), p)
            s = s.Substring(3)
        End If

        ' Moves the text box up one pixel and makes it one pixel taller. For bounds Y=40 and
        ' Height=16 the text is drawn in Y=39 with Height=16.
        p.Y = r.Y - 1
        r.Y = p.Y
        r.Height = r.Height + 1

        e.Graphics.DrawString(s, f, b, r, StringFormat.GenericDefault)
        b.Dispose()
        ' Fonts made by this method are disposed; e.Font belongs to the list and is left alone.
        If f IsNot e.Font Then f.Dispose()
    End Sub

    Private Sub mnCopiarLstCmpl_Click(sender As Object, e As EventArgs) Handles mnCopiarLstCmpl.Click
        If (lstCmpl.SelectedIndex < 0) Then Exit Sub
        My.Computer.Clipboard.SetText(lstCmpl.SelectedItem.ToString())
    End Sub

    Private Sub mnLimpiarLstCmpl_Click(sender As Object, e As EventArgs) Handles mnLimpiarLstCmpl.Click
        lstCmpl.Items.Clear()
    End Sub

    ''' <summary>
    ''' Copies every message to the clipboard, each one followed by CRLF.
    ''' </summary>
    Private Sub mnCopiarTodaLaListaLstCmpl_Click(sender As Object, e As EventArgs) Handles mnCopiarTodaLaListaLstCmpl.Click
        Dim s As String

        s = ""
        For Each i As String In lstCmpl.Items
            s = s + i + vbCrLf
        Next
        ' An empty list returns here, because Clipboard.SetText rejects an empty string.
        If (s = "") Then Exit Sub
        My.Computer.Clipboard.SetText(s)
    End Sub

    Private Sub SplitContainer1_Resize(sender As Object, e As EventArgs) Handles SplitContainer1.Resize
    End Sub

    Private Sub SplitContainer2_Resize(sender As Object, e As EventArgs) Handles splRightPanel.Resize

    End Sub

    Private Sub SplitContainer1_SizeChanged(sender As Object, e As EventArgs) Handles SplitContainer1.SizeChanged

    End Sub

    Private Sub SplitContainer2_SizeChanged(sender As Object, e As EventArgs) Handles splRightPanel.SizeChanged
    End Sub

    ''' <summary>
    ''' Renames subroutine tabs. Tab 0 is never offered, so tab i matches entry i - 1 in the dialog
    ''' and in Prj.SUBs.
    ''' </summary>
    Private Sub mnCambiarNombreTab_Click(sender As Object, e As EventArgs) Handles mnCambiarNombreTab.Click
        Dim TabDlg As FormCambiaNombresSubs
        Dim i As Integer
        Dim s, t As String

        TabDlg = New FormCambiaNombresSubs()

        For i = 1 To tabCode.TabCount - 1
            TabDlg.Add_SubName(tabCode.TabPages(i).Text)
        Next

        ' Grid2EQU runs first, so the dialog is given Cmpl.EQU after the grid has been copied into
        ' it.
        Grid2EQU()

        TabDlg.EQ = Cmpl.EQU

        If TabDlg.ShowDialog = Windows.Forms.DialogResult.Cancel Then TabDlg.Dispose() : Exit Sub

        For i = 1 To tabCode.TabCount - 1
            If Not TabDlg.NamesChanged(i - 1) Then Continue For

            t = TabDlg.NamesNew(i - 1)
            tabCode.TabPages(i).Text = t
            tabCode.TabPages(i).Name = t
            Prj.SUBs(i - 1) = t
            ' The tag is changed in a local copy and stored back into Tag at the end of the loop,
            ' so the edit reaches the tab even when s_TabCodeTag is a value type.
            Dim datos As s_TabCodeTag = tabCode.TabPages(i).Tag
            datos.Nombre = t

            If (datos.Codif = e_TipoCodigo.LD) Then
                Ldr1(i).Name = t
                ' In LD tabs the label is the subroutine name joined by "@" to the name of the
                ' first ladder block. For example, renaming "Motor" to "Bomba" with block
                ' "Arranque" replaces "Motor@Arranque" with "Bomba@Arranque".
                s = TabDlg(i - 1) + "@" + Ldr1(i).LDR_BLK(0).Nombre
                t = t + "@" + Ldr1(i).LDR_BLK(0).Nombre
                ChangeDstLlb(s, t)
            End If

            ' IL tabs replace the bare old name with the new one. TabDlg(i - 1) is used as the
            ' name to search for.
            If (datos.Codif = e_TipoCodigo.IL) Then
                ChangeDstLlb(TabDlg(i - 1), TabDlg.NamesNew(i - 1))
            End If

            If (datos.Codif = e_TipoCodigo.Txt) Then
                Doc1(i).Name = t
            End If

            tabCode.TabPages.Item(i).Tag = datos
            ' MekeChanged(0) runs once for each renamed tab; unchanged tabs were skipped above.
            MekeChanged(0)
        Next

        TabDlg.Dispose()
    End Sub

    ''' <summary>
    ''' Replaces OrgNm with NewNm in every tab, including tab 0. Rtf1 and Ldr1 are indexed by tab
    ''' position, and only the collection that matches each tab's Codif is touched.
    ''' </summary>
    Private Sub ChangeDstLlb(OrgNm As String, NewNm As String)
        Dim i As Integer
        Dim Txt As String

        For i = 0 To tabCode.TabCount - 1
            Dim Dat As s_TabCodeTag = tabCode.TabPages(i).Tag
            If (Dat.Codif = e_TipoCodigo.IL) Then
                Txt = Rtf1.Item(i).Text

                ' An empty search string is skipped. The replace is literal and
                ' case-sensitive, and it only matches whole words.
                If OrgNm = "" Then Continue For

                ' The lookarounds stop matches inside longer identifiers: "Motor" is not replaced
                ' in "Motor2" or "XMotor". "@" is not a word character, so a name such as
                ' "Motor@Arranque" still counts as one whole match.
                Txt = System.Text.RegularExpressions.Regex.Replace(Txt, "(?<!\w)" + System.Text.RegularExpressions.Regex.Escape(OrgNm) + "(?!\w)", NewNm.Replace("$", "$$"))
                Rtf1.Item(i).Text = Txt
            End If
            If (Dat.Codif = e_TipoCodigo.LD) Then
                Ldr1.Item(i).LDR_NewDst(OrgNm, NewNm)
            End If

        Next
    End Sub

    Private Sub chkHidePassPrg_CheckedChanged(sender As Object, e As EventArgs) Handles chkHidePassPrg.CheckedChanged
        txtHidePassPrg.Visible = sender.checked
    End Sub

    ''' <summary>
    ''' Lets Tab, the digit keys on both keyboard rows, Delete, Left and Right through, and marks
    ''' every other key as handled.
    ''' </summary>
    Private Sub txtHidePassPrg_KeyDown(sender As Object, e As KeyEventArgs) Handles txtHidePassPrg.KeyDown
        Select Case e.KeyCode
            Case Keys.Tab, Keys.D0, Keys.D1, Keys.D2, Keys.D3, Keys.D4, Keys.D5, Keys.D6, Keys.D7, Keys.D8, Keys.D9
            Case Keys.NumPad0, Keys.NumPad1, Keys.NumPad2, Keys.NumPad3, Keys.NumPad4, Keys.NumPad5, Keys.NumPad6, Keys.NumPad7, Keys.NumPad8, Keys.NumPad9
            Case Keys.Delete, Keys.Left, Keys.Right
            Case Else
                e.Handled = True

        End Select
    End Sub

    ''' <summary>
    ''' Only the characters 0 to 9 are accepted as typed input.
    ''' </summary>
    Private Sub txtHidePassPrg_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtHidePassPrg.KeyPress
        Select Case e.KeyChar
            Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
            Case Else
                e.Handled = True
        End Select

    End Sub

    ''' <summary>
    ''' The password must fit in 0..65535. A value such as 70000 brings up the error, and the text
    ''' is reset to "0", which raises this event again and passes the check.
    ''' </summary>
    Private Sub txtHidePassPrg_TextChanged(sender As Object, e As EventArgs) Handles txtHidePassPrg.TextChanged
        If (CStr(sender.text) = "") Then Exit Sub
        If (Val(sender.text) > 65535) Then
            MessageBox.Show(Language.GetString("vb_ContrasenaMala"), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            sender.text = "0"
        Else
            ' The text box feeds nmPassPrg only while it is visible; when it is hidden, nmPassPrg
            ' is the source instead.
            If (txtHidePassPrg.Visible = True) Then nmPassPrg.Value = CInt(sender.text)
        End If
    End Sub

    ''' <summary>
    ''' When the text box is hidden its text mirrors the numeric value. When it is visible the write
    ''' is skipped, so the two controls do not keep updating each other. Either way the project is
    ''' marked changed and Prj.ProgPass is updated.
    ''' </summary>
    Private Sub nmPassPrg_ValueChanged(sender As Object, e As EventArgs) Handles nmPassPrg.ValueChanged
        If (txtHidePassPrg.Visible = False) Then
            txtHidePassPrg.Text = nmPassPrg.Value.ToString()
        End If
        MekeChanged(0)

        Prj.ProgPass = nmPassPrg.Value
    End Sub

    ''' <summary>
    ''' Saves the selected code as a snippet file named after the name the user enters.
    ''' </summary>
    Private Sub mnAñadirAPorcionesDeCódigo_Click(sender As Object, e As EventArgs) Handles mnAñadirAPorcionesDeCódigo.Click
        Dim Dlgsni As FormAddSnippet
        Dim Nom As String
        Dim Path As String

        Dlgsni = New FormAddSnippet()

        If Dlgsni.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Dlgsni.Dispose() : Exit Sub

        Nom = Dlgsni.txtNombre.Text
        Dlgsni.Dispose()

        If (Nom = "") Then
            MessageBox.Show(Language.GetString("vb_noEspecificaNombre"), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' A name made only of blanks is rejected here as well as an empty one.
        If (Nom.Trim() = "") Then
            MessageBox.Show(Language.GetString("vb_noEspecificaNombre"), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim FV As New FennoVik.FennoVikCLS()
        Dim Valido As Boolean = FV.Rutas.IsValidForFilename(Nom)
        FV = Nothing

        If Not Valido Then
            MessageBox.Show(Language.GetString("vb_noSePuedeUtilizar"), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' CurrentUserApplicationData ends in a version folder; the parent folder is used, so
        ' snippets stay the same whichever version runs.
        Path = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData
        Path = Directory.GetParent(Path).FullName + "\"
        If Not Directory.Exists(Path) Then Directory.CreateDirectory(Path)

        ' An existing snippet is never overwritten; the user has to choose another name.
        If File.Exists(Path + Nom + ".snip") Then
            MessageBox.Show(String.Format(Language.GetString("vb_existeUn"), Nom), "Existe", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        ' Creo u abro un archivo " nombre.snip" 
        Dim Escribe As System.IO.StreamWriter
        ' The file is written in Encoding.Default, the same encoding the insert and delete code
        ' use. An empty selection still makes an empty snippet file.
        Escribe = New System.IO.StreamWriter(Path + Nom + ".snip", False, System.Text.Encoding.Default)
        Escribe.Write(Rtf1(CurrTabSel).ActiveTextAreaControl.SelectionManager.SelectedText)
        Escribe.Close()

        ' meto en la lista de snip el nombre
        UpdateSnippetList()

    End Sub

    Private Sub mnSnippetInsert_Click(sender As Object, e As EventArgs) Handles mnSnippetInsert.Click
        Dim Path As String
        Dim Nom As String

        If (lstSnipets.SelectedIndex < 0) Then Exit Sub

        If IsNothing(Rtf1(CurrTabSel)) Then Exit Sub

        Path = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData
        Path = Directory.GetParent(Path).FullName + "\"
        Nom = lstSnipets.Items(lstSnipets.SelectedIndex)

        Dim Lee As StreamReader
        Dim Text As String

        Lee = New StreamReader(Path + Nom + ".snip", System.Text.Encoding.Default)
        Text = Lee.ReadToEnd()
        Lee.Close()

        ' Places a two-line header before the snippet text and adds two blank lines after it. The
        ' dash line has Nom.Length + 1 dashes, so it is as wide as "; " plus the name; for "Init"
        ' that gives ";-----" above "; Init".
        Nom = vbCrLf + vbTab + ";" + New String("-"c, Nom.Length + 1) + vbCrLf + vbTab + "; " + Nom + vbCrLf + Text + vbCrLf + vbCrLf

        ' The block is inserted at the caret of the current tab's active text area.
        Rtf1(CurrTabSel).Document.Insert(Rtf1(CurrTabSel).ActiveTextAreaControl.Caret.Offset, Nom)
        Rtf1(CurrTabSel).Refresh()
    End Sub

    Private Sub mnSnippetDelete_Click(sender As Object, e As EventArgs) Handles mnSnippetDelete.Click
        Dim Path As String
        Dim Nom As String

        If (lstSnipets.SelectedIndex < 0) Then Exit Sub

        Path = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData
        Path = Directory.GetParent(Path).FullName + "\"
        Nom = lstSnipets.Items(lstSnipets.SelectedIndex)


        ' The default button is No, so pressing Enter in the prompt keeps the file.
        If (MessageBox.Show(String.Format(Language.GetString("vb_seguroEliminar"), Nom), Language.GetString("vb_eliminarPregunta"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No) Then Exit Sub
        ' Está OK, borra el archivo .Snip
        File.Delete(Path + Nom + ".snip")
        UpdateSnippetList()
    End Sub

    ''' <summary>
    ''' Double-click and Enter reuse the insert menu handler, which uses neither of its arguments.
    ''' </summary>
    Private Sub lstSnipets_DoubleClick(sender As Object, e As EventArgs) Handles lstSnipets.DoubleClick
        Dim index As Integer

        index = lstSnipets.SelectedIndex
        If (index < 0) Then Exit Sub

        mnSnippetInsert_Click(mnSnippetInsert, Nothing)
    End Sub

    Private Sub lstSnipets_KeyPress(sender As Object, e As KeyPressEventArgs) Handles lstSnipets.KeyPress
        Dim index As Integer

        index = lstSnipets.SelectedIndex
        If (index < 0) Then Exit Sub

        If e.KeyChar = vbCr Then mnSnippetInsert_Click(mnSnippetInsert, Nothing)

    End Sub

    Private Sub lstSnipets_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstSnipets.SelectedIndexChanged
        ' no cargo nada aun, espero el doble click
    End Sub

    ''' <summary>
    ''' Rebuilds lstSnipets from the .snip files in the snippet folder, creating the folder first if
    ''' it does not exist.
    ''' </summary>
    Private Sub UpdateSnippetList()
        Dim Path As String
        Dim files() As String

        Path = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData
        Path = Directory.GetParent(Path).FullName + "\"
        If Not Directory.Exists(Path) Then Directory.CreateDirectory(Path)


        lstSnipets.Items.Clear()

        ' Actualiza la lista de snippets
        files = Directory.GetFiles(Path)
        For Each archivo As String In files
            ' The comparison is case-sensitive, so a file ending in ".SNIP" is not listed.
            ' "a.b.snip" is listed as "a.b".
            If (IO.Path.GetExtension(archivo) <> ".snip") Then Continue For
            archivo = IO.Path.GetFileNameWithoutExtension(archivo)
            archivo = IO.Path.GetFileName(archivo)
            lstSnipets.Items.Add(archivo)
        Next

    End Sub

    ''' <summary>
    ''' Searches all code for the variable name in the first selected cell. Nothing happens unless
    ''' that cell is in column 0 and holds text.
    ''' </summary>
    Private Sub mnBuscarEnTodasGrid_Click(sender As Object, e As EventArgs) Handles mnBuscarEnTodasGrid.Click
        Dim Dg As DataGridView
        Dim cell As DataGridViewCell
        Dim Txt As String

        Dg = GetActive_VarGrd(tabVars.SelectedIndex)
        If IsNothing(Dg) Then Exit Sub

        If (Dg.SelectedCells.Count = 0) Then Exit Sub
        cell = Dg.SelectedCells(0)
        If (cell.ColumnIndex <> 0) Then Exit Sub
        Txt = cell.Value
        If (Txt = "") Then Exit Sub

        BuscarTextoEnTodos(Txt, False)
    End Sub

    Private Sub mnReasignarDireccionesdesde0_Click(sender As Object, e As EventArgs) Handles mnReasignarDireccionesdesde0.Click
        ' Works on every row except the last one, from row 0 to Rows.Count - 2.
        ReasignarDirecciones(EQU_GridSel, 0, EQU_GridSel.Rows.Count - 2, 0)
    End Sub

    ''' <summary>
    ''' With several cells selected, the range runs from the row of the first selected cell to the
    ''' row of the last. ReasignarDirecciones swaps the ends when they arrive in reverse order. With
    ''' one cell selected, the range runs from that row to the second-to-last row.
    ''' </summary>
    Private Sub mnReasignarDireccionesDesdeLaVariableSelecta_Click(sender As Object, e As EventArgs) Handles mnReasignarDireccionesDesdeLaVariableSelecta.Click
        If (EQU_GridSel.SelectedCells.Count = 0) Then Exit Sub

        If (EQU_GridSel.SelectedCells.Count > 1) Then
            Dim FirstRow As Integer
            Dim LastRow As Integer
            Dim IniDir As Integer
            Dim indx As Integer = EQU_GridSel.SelectedCells.Count - 1
            FirstRow = EQU_GridSel.SelectedCells(0).RowIndex
            LastRow = EQU_GridSel.SelectedCells(indx).RowIndex
            IniDir = EQU_GridSel.Rows(FirstRow).Cells(1).Value

            ReasignarDirecciones(EQU_GridSel, FirstRow, LastRow, IniDir)
        Else
            Dim FirstRow As Integer
            Dim IniDir As Integer


            FirstRow = EQU_GridSel.SelectedCells(0).RowIndex
            IniDir = EQU_GridSel.Rows(FirstRow).Cells(1).Value

            ReasignarDirecciones(EQU_GridSel, FirstRow, EQU_GridSel.Rows.Count - 2, IniDir)
        End If

    End Sub

    ''' <summary>
    ''' Renumbers the address column (cell 1) of rows FirstRow..LastRow. The first row keeps its
    ''' address, and each later row is placed after the one before it according to the previous
    ''' row's data size.
    ''' </summary>
    Private Function ReasignarDirecciones(DG As DataGridView, FirstRow As Integer, LastRow As Integer, IniDir As Integer) As Integer
        Dim Talla As ClassEQU.ClassEQU.E_Talla
        Dim TallaAnt As ClassEQU.ClassEQU.E_Talla
        Dim DirAnt As Integer
        Dim Dir As Integer
        Dim i, d, DirN As Integer
        Dim Dat As ClassEQU.ClassEQU.Modelo_EQU
        Dim indx As Integer
        Dim Ignore As New List(Of Integer)
        Dim Ignore_2 As New List(Of Integer)

        Dim m_dgvInf As s_DgvInf
        Dim Consec As Boolean
        Dim ConsecDir As Integer

        ' The CADENAS, PLC and DATE_TIME tabs are left unchanged.
        Select Case tabVars.SelectedIndex
            Case e_GridSel.BIT_TM, e_GridSel.EXTERN, e_GridSel.REMOTE, e_GridSel.BUS, e_GridSel.GLOBAL_GRID, e_GridSel.LOCAL
            Case e_GridSel.CADENAS, e_GridSel.PLC, e_GridSel.DATE_TIME
                Exit Function
        End Select

        If (FirstRow > LastRow) Then
            i = LastRow
            LastRow = FirstRow
            FirstRow = i
        End If

        ' With no selection nothing is renumbered, even when the caller passes a full range.
        If (DG.SelectedCells.Count = 0) Then
            ReasignarDirecciones = 0
            Exit Function
        End If

        m_dgvInf = DgvInfo(DG)

        Me.Cursor = Cursors.WaitCursor


        LockGrd = True          ' evito que se marque como modificación
        indx = IniDir
        DirAnt = DG.Rows(FirstRow).Cells(1).Value
        For i = FirstRow To LastRow
            d = DG.Rows(i).Cells(1).Value                   ' valor actual

            ' Column 4 maps bool to T1, int_16 to T0, and int_32 or real to T2. Any other text
            ' leaves Talla as it was for the previous row.
            Select Case DG.Rows(i).Cells(4).Value
                Case "bool" : Talla = ClassEQU.ClassEQU.E_Talla.T1
                Case "int_16" : Talla = ClassEQU.ClassEQU.E_Talla.T0
                Case "int_32", "real" : Talla = ClassEQU.ClassEQU.E_Talla.T2
            End Select

            If (i <> FirstRow) Then

                ' After a T0 or T1 row the next address is one higher; after T2 or T3 it is two
                ' higher. The exception is a bool after a bool: the first such bool takes the
                ' previous address and records its own original address in ConsecDir. Further
                ' bools stay on that address while their original address equals ConsecDir.
                ' Example: int_16 10, bool 11, bool 11, bool 12, int_32 13, int_16 15 gives 10,
                ' 11, 11, 12, 13, 15.
                Select Case Talla
                    Case ClassEQU.ClassEQU.E_Talla.T1
                        Select Case TallaAnt
                            Case ClassEQU.ClassEQU.E_Talla.T1
                                If (Consec = False) Then
                                    Consec = True
                                    ConsecDir = d
                                End If

                                If (d <> ConsecDir) Then
                                    Consec = False
                                    Dir = DirAnt + 1
                                Else
                                    Dir = DirAnt
                                End If

                            Case ClassEQU.ClassEQU.E_Talla.T0 : Dir = DirAnt + 1
                            Case ClassEQU.ClassEQU.E_Talla.T2 : Dir = DirAnt + 2
                            Case ClassEQU.ClassEQU.E_Talla.T3 : Dir = DirAnt + 2
                        End Select
                    Case ClassEQU.ClassEQU.E_Talla.T0, ClassEQU.ClassEQU.E_Talla.T5
                        Select Case TallaAnt
                            Case ClassEQU.ClassEQU.E_Talla.T1 : Dir = DirAnt + 1
                            Case ClassEQU.ClassEQU.E_Talla.T0 : Dir = DirAnt + 1
                            Case ClassEQU.ClassEQU.E_Talla.T2 : Dir = DirAnt + 2
                            Case ClassEQU.ClassEQU.E_Talla.T3 : Dir = DirAnt + 2
                        End Select
                        ' Any row that is not a bool ends a run of bools that share an address.
                        Consec = False
                    Case ClassEQU.ClassEQU.E_Talla.T2, ClassEQU.ClassEQU.E_Talla.T6
                        Select Case TallaAnt
                            Case ClassEQU.ClassEQU.E_Talla.T1 : Dir = DirAnt + 1
                            Case ClassEQU.ClassEQU.E_Talla.T0 : Dir = DirAnt + 1
                            Case ClassEQU.ClassEQU.E_Talla.T2 : Dir = DirAnt + 2
                            Case ClassEQU.ClassEQU.E_Talla.T3 : Dir = DirAnt + 2
                        End Select
                        Consec = False
                    Case ClassEQU.ClassEQU.E_Talla.T3
                        Select Case TallaAnt
                            Case ClassEQU.ClassEQU.E_Talla.T1 : Dir = DirAnt + 1
                            Case ClassEQU.ClassEQU.E_Talla.T0 : Dir = DirAnt + 1
                            Case ClassEQU.ClassEQU.E_Talla.T2 : Dir = DirAnt + 2
                            Case ClassEQU.ClassEQU.E_Talla.T3 : Dir = DirAnt + 2
                        End Select
                        Consec = False
                End Select

                DG.Rows(i).Cells(1).Value = Dir     ' pongo valor en la cell

                TallaAnt = Talla : DirAnt = Dir

            Else
                TallaAnt = Talla
            End If

        Next

        LockGrd = False
        MekeChanged(0)
        Me.Cursor = Cursors.Default

    End Function

    ''' <summary>
    ''' Moves the current row up one place. It needs at least three rows, and the row must be
    ''' neither the first nor the last; with 5 rows only rows 1 to 3 can move.
    ''' </summary>
    Private Sub mnSubirEQU_Click(sender As Object, e As EventArgs) Handles mnSubirEQU.Click
        Dim indx As Integer

        If (EQU_GridSel.CurrentRow.Index < 0) Then Exit Sub

        indx = EQU_GridSel.CurrentRow.Index
        If ((indx <= 0) Or (EQU_GridSel.RowCount <= 2) Or (indx >= EQU_GridSel.RowCount - 1)) Then Exit Sub

        LockGrd = True
        SwapRows(indx, True, EQU_GridSel)
        ' The selection follows the row: the same column is selected one row above the current
        ' row.
        EQU_GridSel(EQU_GridSel.SelectedCells(0).ColumnIndex, EQU_GridSel.CurrentRow.Index - 1).Selected = True
        LockGrd = False
        MekeChanged(0)
    End Sub

    ''' <summary>
    ''' Moves the current row down one place. With 5 rows only rows 0 to 2 can move, so no row is
    ''' ever swapped with the last row.
    ''' </summary>
    Private Sub mnBajarEQU_Click(sender As Object, e As EventArgs) Handles mnBajarEQU.Click
        Dim indx As Integer

        If (EQU_GridSel.CurrentRow.Index < 0) Then Exit Sub

        indx = EQU_GridSel.CurrentRow.Index
        If ((indx >= EQU_GridSel.RowCount - 1) Or (EQU_GridSel.RowCount <= 2) Or (indx >= EQU_GridSel.RowCount - 2)) Then Exit Sub

        LockGrd = True
        SwapRows(indx, False, EQU_GridSel)
        EQU_GridSel(EQU_GridSel.SelectedCells(0).ColumnIndex, EQU_GridSel.CurrentRow.Index + 1).Selected = True
        LockGrd = False
        MekeChanged(0)
    End Sub


End Class
