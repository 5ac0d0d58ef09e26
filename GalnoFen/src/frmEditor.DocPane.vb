' Handles the document pane of the editor: the rich text box of each tab, its context menu, and
' the callbacks raised by ladder controls. Nearly every handler acts on Doc1(CurrTabSel), so
' CurrTabSel must already point at the active tab when any event fires. The style commands rebuild
' the selection font from its current flags with one flag flipped. Import and export move the
' whole box content through file dialogs, as RTF or plain text according to the chosen filter.
' DebugCurrent builds a key from the tab index and the caret line, looks it up in the debug form's
' _Dep list and fills that form's labels. The Ldr and LDR routines pass ladder requests on to the
' form's grid, compiler-message and help routines.
#If (LITE = 0) Then
#Const DEBUG = True
#End If
Option Strict Off
Option Explicit On
Imports ICSharpCode.TextEditor
Partial Public Class frmEditor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the one character at zero-based column Col of zero-based line Fil, or "" when there
    ''' is no box or either index is out of range, so callers test for "" instead of catching
    ''' exceptions. For example, on the line "ABC", Col 2 gives "C", while Col 3 equals the length
    ''' and gives "".
    ''' </summary>
    Friend Function Doc_GetCharAt(ByVal Col As Integer, ByVal Fil As Integer) As String
        Dim Rtf As RichTextBox
        Rtf = Doc1(CurrTabSel)
        If IsNothing(Rtf) Then Return ""
        If Fil < 0 Then Return ""
        ' Fil is zero-based, so with 3 lines the valid values are 0 to 2, and Fil 3 is rejected by
        ' the >= test.
        If Fil >= Doc1(CurrTabSel).Lines.Length Then Return ""
        If Col < 0 Then Return ""
        Dim linea As String = Rtf.Lines(Fil)
        If linea.Length <= Col Then Return ""
        Return linea.Substring(Col, 1)
    End Function

    Private Sub Doc1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

    End Sub
    Private Sub Doc1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim Rtf As RichTextBox
        Rtf = Doc1(CurrTabSel)
        ' When Alt is not held as the key comes up, the cursor goes back to the default arrow.
        ' While Alt stays down, whatever cursor is set is kept.
        If Not e.Alt Then Rtf.Cursor = Cursors.Default

        Select Case e.KeyCode
            Case Keys.Enter

            Case Keys.Left, Keys.Right

            Case Keys.Up

            Case Keys.Down

        End Select

    End Sub

    Private Sub Doc1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs)
        ' All double quotes are removed from the link text before it is wrapped in one pair of
        ' quotes. This way the whole link reaches explorer.exe as a single argument, even when it
        ' contains spaces.
        Shell("explorer.exe """ & Replace(e.LinkText, """", "") & """", vbNormalFocus)
    End Sub
    Private Sub Doc1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    End Sub
    Private Sub Doc1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Right Then
        End If
    End Sub
    Private Sub Doc1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub
    Private Sub Doc1_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)
        Select Case e.KeyCode
            Case Keys.Tab
                ' Tab pressed while the autocomplete list is showing is passed to lstAC_KeyDown as
                ' a synthetic Enter, so Tab does in the list whatever Enter does.
                If lstAC.Visible Then
                    lstAC_KeyDown(lstAC, New System.Windows.Forms.KeyEventArgs(Keys.Enter))
                End If

            Case Else
        End Select
    End Sub
    Private Sub Doc1_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub Doc1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The tab's Tag holds the previous and current caret line. If s_TabCodeTag is a Structure,
        ' TabTag is a copy, and only the store back into Tag keeps the new values.
        Dim TabTag As s_TabCodeTag
        TabTag = tabCode.TabPages(CurrTabSel).Tag
        TabTag.Lin_Old = TabTag.Lin_Curr
        ' GetLineFromCharIndex turns the selection start, a character offset, into a zero-based
        ' line number. For a selection, this is the line where the selection begins, not the line
        ' of its far end.
        TabTag.Lin_Curr = Doc1(CurrTabSel).GetLineFromCharIndex(Doc1(CurrTabSel).SelectionStart)
        tabCode.TabPages(CurrTabSel).Tag = TabTag
        If TabTag.Lin_Old = TabTag.Lin_Curr Then Exit Sub
    End Sub
    Private Sub Doc1_SelectionChanged2(ByVal sender As Object, ByVal e As System.EventArgs)

#If DEBUG Then
        ' sender is Object and Option Strict is Off, so selectedtext is resolved by late binding
        ' at run time. A sender without that property raises a MissingMemberException here.
        Debug.Print(CStr(sender.selectedtext))
#End If

    End Sub
    Private Sub Doc1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Any text change marks the current tab as modified and enables the main form's Undo item.
        ' Nothing here disables Undo again.
        MekeChanged(CurrTabSel)
        mdlGL.GL.FrmMain.UndoToolStripMenuItem.Enabled = True
    End Sub
    Private Sub Doc1_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    End Sub
    Private Sub Doc1_VScroll(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' On entry into the box, the right panel is given the chance to close itself. Then, in
    ''' collapsed mode, the splitter is pushed down so Panel2 keeps only its minimum height. For
    ''' example, Height 600 with Panel2MinSize 25 puts the splitter at 575.
    ''' </summary>
    Private Sub Doc1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        RightPanel_Autocerrado()
        Dim margen As Integer
        Dim SplitDest As Integer
        margen = SplitContainer1.Height
        margen = margen - SplitContainer1.Panel2MinSize
        If _SplitContainer1ColapsedMode Then
            SplitDest = margen
            ' The splitter is assigned only when it differs, so repeated mouse entries do not
            ' trigger a layout pass each time.
            If SplitContainer1.SplitterDistance <> SplitDest Then SplitContainer1.SplitterDistance = SplitDest
        End If
    End Sub

    ''' <summary>
    ''' Replaces the current tab's content with a file the user picks, starting in the Documents
    ''' folder. FilterIndex is one-based, so 1 is the .rtf entry and loads as RichText, and any
    ''' other index loads as PlainText. The format follows the selected filter, not the file
    ''' extension.
    ''' </summary>
    Public Sub Doc_Importar()
        Dim DlgFich As New OpenFileDialog
        DlgFich.Filter = "Rich Text (*.rtf)|*.rtf|Text (*.txt)|*.txt"
        DlgFich.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments()
        DlgFich.Multiselect = False
        DlgFich.Title = "Import"
        DlgFich.CheckFileExists = True
        ' The dialog is disposed on every exit path, both on cancel here and after loading below.
        If DlgFich.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            DlgFich.Dispose()
            Exit Sub
        End If
        If DlgFich.FilterIndex = 1 Then
            Doc1(CurrTabSel).LoadFile(DlgFich.FileName, RichTextBoxStreamType.RichText)
        Else
            Doc1(CurrTabSel).LoadFile(DlgFich.FileName, RichTextBoxStreamType.PlainText)
        End If

        DlgFich.Dispose()

    End Sub
    ''' <summary>
    ''' Writes the current tab's content to a chosen file: filter 1 saves RTF with formatting, any
    ''' other filter saves plain text without it. An existing file is deleted first, and only after
    ''' the user confirms.
    ''' </summary>
    Public Sub Doc_Exportar()
        Dim DlgFich As New SaveFileDialog
        DlgFich.Filter = "Rich Text (*.rtf)|*.rtf|Text (*.txt)|*.txt"
        DlgFich.Title = "Export"
        DlgFich.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        If DlgFich.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            DlgFich.Dispose()
            Exit Sub
        End If
        If IO.File.Exists(DlgFich.FileName) Then
            ' Button2, the No button, is the default, so pressing Enter on the prompt keeps the
            ' existing file.
            If MessageBox.Show(Language.GetString("vb_ArchivoExiste"), "Replace?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                DlgFich.Dispose()
                Exit Sub
            End If
            Try
                ' If the old file cannot be deleted (locked, read-only, no rights), an error is
                ' shown and nothing is saved, so the old file stays as it was.
                IO.File.Delete(DlgFich.FileName)
            Catch Ex As Exception
                DlgFich.Dispose()
                MessageBox.Show(Language.GetString("vb_FalloSalvado"), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        End If
        If DlgFich.FilterIndex = 1 Then
            Doc1(CurrTabSel).SaveFile(DlgFich.FileName, RichTextBoxStreamType.RichText)
        Else
            Doc1(CurrTabSel).SaveFile(DlgFich.FileName, RichTextBoxStreamType.PlainText)
        End If
        DlgFich.Dispose()
    End Sub

    ''' <summary>
    ''' Every item that needs a selection is disabled first and re-enabled only when SelectionLength
    ''' is above 0. Typography is always enabled. With no box on the current tab, the handler
    ''' returns with those items still disabled.
    ''' </summary>
    Private Sub ContextMenuDoc_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuDoc.Opening
        mnDocCortar.Enabled = False
        mnDocCopiar.Enabled = False
        mnDocColorTexto.Enabled = False
        mnDocEstilo.Enabled = False
        mnDocAMayúscula.Enabled = False
        mnDocAMinúscula.Enabled = False
        mnDocTipografía.Enabled = True
        If IsNothing(Doc1(CurrTabSel)) Then Exit Sub
        Select Case Doc1(CurrTabSel).SelectionLength
            Case Is > 0
                mnDocCortar.Enabled = True
                mnDocCopiar.Enabled = True
                mnDocColorTexto.Enabled = True
                mnDocEstilo.Enabled = True
                mnDocAMayúscula.Enabled = True
                mnDocAMinúscula.Enabled = True
            Case Else
        End Select
    End Sub
    Private Sub mnDocCortar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnDocCortar.Click
        ' The copy must come before the selection is cleared. Cleared first, there would be
        ' nothing left to put on the clipboard.
        mnDocCopiar_Click(mnDocCopiar, Nothing)
        Doc1(CurrTabSel).SelectedText = ""
    End Sub
    Private Sub mnDocCopiar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnDocCopiar.Click
        Dim Txt As Object
        ' The data object carries the selection both as RTF and as plain text, so a paste target
        ' that cannot read RTF still gets the text.
        Txt = New DataObject(DataFormats.Rtf, Doc1(CurrTabSel).SelectedRtf)
        Txt.SetData(DataFormats.Text, Doc1(CurrTabSel).SelectedText)
        ' The second argument True keeps the data on the clipboard after the application closes.
        Clipboard.SetDataObject(Txt, True)
    End Sub
    Private Sub mnDocPegar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnDocPegar.Click
        Dim ObjClip As Object

        ObjClip = Clipboard.GetDataObject()

        Select Case True
            Case Clipboard.ContainsAudio
            Case Clipboard.ContainsData("Rich Text")
            Case Clipboard.ContainsData("Text")
            Case Clipboard.ContainsData("Audio")
            Case Clipboard.ContainsData("Image")
            Case Clipboard.ContainsData("Nothing")
            Case Clipboard.ContainsFileDropList
            Case Clipboard.ContainsImage
        End Select
        ' Paste inserts the clipboard content at the caret and replaces any selection. The Select
        ' Case above does not change what is pasted.
        Doc1(CurrTabSel).Paste()
    End Sub
    Private Sub mnDocColorTexto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnDocColorTexto.Click
    End Sub
    Private Sub mnDocColorTexto_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnDocColorTexto.DropDownOpening

    End Sub
    Private Sub mnDocColorFrente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnDocColorFrente.Click
        ' The dialog opens on the selection's current text color, and Cancel leaves the selection
        ' unchanged.
        Dim DlgColor As New ColorDialog
        DlgColor.Color = Doc1(CurrTabSel).SelectionColor
        If DlgColor.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            DlgColor.Dispose()
            Exit Sub
        End If
        Doc1(CurrTabSel).SelectionColor = DlgColor.Color
        DlgColor.Dispose()
    End Sub
    Private Sub mnDocColorFondo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnDocColorFondo.Click
        ' The dialog opens on the selection's current background color, and Cancel leaves it as it
        ' was.
        Dim DlgColor As New ColorDialog
        DlgColor.Color = Doc1(CurrTabSel).SelectionBackColor
        If DlgColor.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            DlgColor.Dispose()
            Exit Sub
        End If
        Doc1(CurrTabSel).SelectionBackColor = DlgColor.Color
        DlgColor.Dispose()
    End Sub

    Private Sub mnDocEstilo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnDocEstilo.Click
    End Sub
    Private Sub mnDocEstilo_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnDocEstilo.DropDownOpening
    End Sub
    Private Sub mnDocNormal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnDocNormal.Click
        ' SelectionFont is Nothing when the selection mixes fonts. The fallback goes to the box's
        ' font, then to Courier New 12, and the chosen name and size are kept with every style
        ' flag removed.
        Dim FontrTmp As Font
        FontrTmp = Doc1(CurrTabSel).SelectionFont
        If IsNothing(FontrTmp) Then FontrTmp = Doc1(CurrTabSel).Font
        If IsNothing(FontrTmp) Then FontrTmp = New Font("Courier New", 12)
        FontrTmp = New Font(FontrTmp.Name, FontrTmp.Size, FontStyle.Regular)
        Doc1(CurrTabSel).SelectionFont = FontrTmp
    End Sub
    ''' <summary>
    ''' Flips italic and keeps bold, underline and strikeout, by OR-ing one flag variable per style.
    ''' FontStyle.Regular is 0, so a variable left at Regular adds nothing. For example, bold and
    ''' underlined text without italic becomes Italic Or Bold Or Underline.
    ''' </summary>
    Private Sub mnDocItálica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnDocItálica.Click
        Dim FontT As Font
        Dim FntStyleItalic As FontStyle = FontStyle.Regular
        Dim FntStyleBold As FontStyle = FontStyle.Regular
        Dim FntStyleUnderline As FontStyle = FontStyle.Regular
        Dim FntStyleStrikeout As FontStyle = FontStyle.Regular
        FontT = Doc1(CurrTabSel).SelectionFont
        ' For a mixed-font selection, the new style is derived from the box's base font, so the
        ' result applies that font's name and size to the whole selection.
        If IsNothing(FontT) Then FontT = Doc1(CurrTabSel).Font
        If FontT.Italic Then
            FntStyleItalic = FontStyle.Regular
        Else
            FntStyleItalic = FontStyle.Italic
        End If
        If FontT.Bold Then FntStyleBold = FontStyle.Bold
        If FontT.Underline Then FntStyleUnderline = FontStyle.Underline
        If FontT.Strikeout Then FntStyleStrikeout = FontStyle.Strikeout
        FontT = New Font(FontT.Name, FontT.Size, FntStyleItalic Or FntStyleBold Or FntStyleUnderline Or FntStyleStrikeout)
        Doc1(CurrTabSel).SelectionFont = FontT
    End Sub
    ''' <summary>
    ''' Same pattern as italic, with bold as the flipped flag and the other three styles carried
    ''' over.
    ''' </summary>
    Private Sub mnDocNegrita_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnDocNegrita.Click
        Dim FontT As Font
        Dim FntStyleItalic As FontStyle = FontStyle.Regular
        Dim FntStyleBold As FontStyle = FontStyle.Regular
        Dim FntStyleUnderline As FontStyle = FontStyle.Regular
        Dim FntStyleStrikeout As FontStyle = FontStyle.Regular
        FontT = Doc1(CurrTabSel).SelectionFont
        If IsNothing(FontT) Then FontT = Doc1(CurrTabSel).Font
        If FontT.Italic Then FntStyleItalic = FontStyle.Italic
        If FontT.Bold Then
            FntStyleBold = FontStyle.Regular
        Else
            FntStyleBold = FontStyle.Bold
        End If
        If FontT.Underline Then FntStyleUnderline = FontStyle.Underline
        If FontT.Strikeout Then FntStyleStrikeout = FontStyle.Strikeout
        FontT = New Font(FontT.Name, FontT.Size, FntStyleItalic Or FntStyleBold Or FntStyleUnderline Or FntStyleStrikeout)
        Doc1(CurrTabSel).SelectionFont = FontT
    End Sub
    ''' <summary>
    ''' Same pattern, flipping underline and carrying over italic, bold and strikeout.
    ''' </summary>
    Private Sub mnDocSubrayado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnDocSubrayado.Click
        Dim FontT As Font
        Dim FntStyleItalic As FontStyle = FontStyle.Regular
        Dim FntStyleBold As FontStyle = FontStyle.Regular
        Dim FntStyleUnderline As FontStyle = FontStyle.Regular
        Dim FntStyleStrikeout As FontStyle = FontStyle.Regular
        FontT = Doc1(CurrTabSel).SelectionFont
        If IsNothing(FontT) Then FontT = Doc1(CurrTabSel).Font
        If FontT.Italic Then FntStyleItalic = FontStyle.Italic
        If FontT.Bold Then FntStyleBold = FontStyle.Bold
        If FontT.Underline Then
            FntStyleUnderline = FontStyle.Regular
        Else
            FntStyleUnderline = FontStyle.Underline
        End If
        If FontT.Strikeout Then FntStyleStrikeout = FontStyle.Strikeout
        FontT = New Font(FontT.Name, FontT.Size, FntStyleItalic Or FntStyleBold Or FntStyleUnderline Or FntStyleStrikeout)
        Doc1(CurrTabSel).SelectionFont = FontT
    End Sub
    ''' <summary>
    ''' Same pattern, flipping strikeout and carrying over italic, bold and underline.
    ''' </summary>
    Private Sub mnDocTachado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnDocTachado.Click
        Dim FontT As Font
        Dim FntStyleItalic As FontStyle = FontStyle.Regular
        Dim FntStyleBold As FontStyle = FontStyle.Regular
        Dim FntStyleUnderline As FontStyle = FontStyle.Regular
        Dim FntStyleStrikeout As FontStyle = FontStyle.Regular
        FontT = Doc1(CurrTabSel).SelectionFont
        If IsNothing(FontT) Then FontT = Doc1(CurrTabSel).Font
        If FontT.Italic Then FntStyleItalic = FontStyle.Italic
        If FontT.Bold Then FntStyleBold = FontStyle.Bold
        If FontT.Underline Then FntStyleUnderline = FontStyle.Underline
        If FontT.Strikeout Then
            FntStyleStrikeout = FontStyle.Regular
        Else
            FntStyleStrikeout = FontStyle.Strikeout
        End If
        FontT = New Font(FontT.Name, FontT.Size, FntStyleItalic Or FntStyleBold Or FntStyleUnderline Or FntStyleStrikeout)
        Doc1(CurrTabSel).SelectionFont = FontT
    End Sub
    Private Sub mnDocAMayúscula_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnDocAMayúscula.Click
        ' The selection is replaced by its upper-case form, following the current culture's casing
        ' rules.
        Doc1(CurrTabSel).SelectedText = Doc1(CurrTabSel).SelectedText.ToUpper
    End Sub
    Private Sub mnDocAMinúscula_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnDocAMinúscula.Click
        ' The selection is replaced by its lower-case form, following the current culture's casing
        ' rules.
        Doc1(CurrTabSel).SelectedText = Doc1(CurrTabSel).SelectedText.ToLower
    End Sub
    Private Sub mnDocFormatoDelTexto_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnDocFormatoDelTexto.DropDownOpening
    End Sub
    Private Sub mnDocAlineadoIzquierda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnDocAlineadoIzquierda.Click
        ' Alignment applies to whole paragraphs, so every paragraph the selection touches is
        ' aligned, even one that is only partly selected.
        Doc1(CurrTabSel).SelectionAlignment = System.Windows.Forms.HorizontalAlignment.Left
    End Sub
    Private Sub mnDocAlineadoCentro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnDocAlineadoCentro.Click
        Doc1(CurrTabSel).SelectionAlignment = System.Windows.Forms.HorizontalAlignment.Center
    End Sub
    Private Sub mnDocAlineadoDerecha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnDocAlineadoDerecha.Click
        Doc1(CurrTabSel).SelectionAlignment = System.Windows.Forms.HorizontalAlignment.Right

    End Sub
    ''' <summary>
    ''' With no selection, the chosen font becomes the font for text typed next at the caret. With a
    ''' selection, the text is removed, the font is set at the now empty caret and the text is
    ''' inserted again, so it takes the new font. Only the plain text is kept, so other
    ''' per-character formatting of that text, such as its colors, does not come back.
    ''' </summary>
    Private Sub mnDocTipografía_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnDocTipografía.Click
        Dim Txt As String
        Dim Rtf As System.Windows.Forms.RichTextBox

        Rtf = Doc1(CurrTabSel)
        Dim DlgFuente As New FontDialog
        DlgFuente.Font = Doc1(CurrTabSel).SelectionFont
        If DlgFuente.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            DlgFuente.Dispose()
            Exit Sub
        End If
        If Rtf.SelectedText.Length = 0 Then
            Rtf.SelectionFont = DlgFuente.Font
        Else
            Txt = Rtf.SelectedText
            Rtf.SelectedText = ""
            Rtf.SelectionFont = DlgFuente.Font
            Debug.Print(CStr(Rtf.SelectionStart))
            Rtf.SelectedText = Txt

        End If
        DlgFuente.Dispose()

    End Sub
    Private Sub mnDocViñieta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnDocViñieta.Click
        ' Toggles bullet formatting for the paragraphs in the selection.
        Doc1(CurrTabSel).SelectionBullet = Not Doc1(CurrTabSel).SelectionBullet
    End Sub

    ''' <summary>
    ''' This handler and each following one down to mnDoc_Le_Click insert the clicked item's own
    ''' caption at the caret, replacing the selection. sender.text is late-bound through Option
    ''' Strict Off.
    ''' </summary>
    Private Sub mnDoc_menos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnDoc_menos.Click

        If IsNothing(Doc1(CurrTabSel)) Then Exit Sub
        Doc1(CurrTabSel).SelectedText = sender.text
    End Sub

    Private Sub mnDoc_r_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnDoc_r.Click
        If IsNothing(Doc1(CurrTabSel)) Then Exit Sub
        Doc1(CurrTabSel).SelectedText = sender.text
    End Sub
    Private Sub mnDoc_r180_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnDoc_r180.Click
        If IsNothing(Doc1(CurrTabSel)) Then Exit Sub
        Doc1(CurrTabSel).SelectedText = sender.text
    End Sub
    Private Sub mnDoc_T_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnDoc_T.Click
        If IsNothing(Doc1(CurrTabSel)) Then Exit Sub
        Doc1(CurrTabSel).SelectedText = sender.text
    End Sub
    Private Sub mnDoc_T180_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnDoc_T180.Click
        If IsNothing(Doc1(CurrTabSel)) Then Exit Sub
        Doc1(CurrTabSel).SelectedText = sender.text
    End Sub
    Private Sub mnDoc_T270_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnDoc_T270.Click
        If IsNothing(Doc1(CurrTabSel)) Then Exit Sub
        Doc1(CurrTabSel).SelectedText = sender.text
    End Sub
    Private Sub mnDoc_T90_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnDoc_T90.Click
        If IsNothing(Doc1(CurrTabSel)) Then Exit Sub
        Doc1(CurrTabSel).SelectedText = sender.text
    End Sub
    Private Sub mnDoc_I_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnDoc_I.Click
        If IsNothing(Doc1(CurrTabSel)) Then Exit Sub
        Doc1(CurrTabSel).SelectedText = sender.text
    End Sub
    Private Sub mnDoc_L_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnDoc_L.Click
        If IsNothing(Doc1(CurrTabSel)) Then Exit Sub
        Doc1(CurrTabSel).SelectedText = sender.text
    End Sub
    Private Sub mnDoc_L180_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnDoc_L180.Click
        If IsNothing(Doc1(CurrTabSel)) Then Exit Sub
        Doc1(CurrTabSel).SelectedText = sender.text
    End Sub
    Private Sub mnDoc_mas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnDoc_mas.Click
        If IsNothing(Doc1(CurrTabSel)) Then Exit Sub
        Doc1(CurrTabSel).SelectedText = sender.text
    End Sub
    Private Sub mnDoc_ri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnDoc_ri.Click
        If IsNothing(Doc1(CurrTabSel)) Then Exit Sub
        Doc1(CurrTabSel).SelectedText = sender.text
    End Sub
    Private Sub mnDoc_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnDoc_Up.Click
        If IsNothing(Doc1(CurrTabSel)) Then Exit Sub
        Doc1(CurrTabSel).SelectedText = sender.text
    End Sub
    Private Sub mnDoc_Do_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnDoc_Do.Click
        If IsNothing(Doc1(CurrTabSel)) Then Exit Sub
        Doc1(CurrTabSel).SelectedText = sender.text
    End Sub
    Private Sub mnDoc_Le_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnDoc_Le.Click
        If IsNothing(Doc1(CurrTabSel)) Then Exit Sub
        Doc1(CurrTabSel).SelectedText = sender.text
    End Sub

    Public Sub DebugCurrent()
        Dim indice As Integer
        Dim match As String
        Dim finded As Boolean
        Dim Direccion As String

        With mdlGL.GL.FrmMain.frmDbg
            ' The key is the tab index as 3 digits, an underscore, the line minus one as 5 digits
            ' and a colon. For example, tab 2 with CurLine 8 gives "002_00007:". The first _Dep
            ' entry that starts with the key wins.
            match = CurrTabSel.ToString("D3") & "_"
            match = match & (CurLine - 1).ToString("D5") & ":"
            finded = False
            For indice = 0 To ._Dep.Length - 1
                If ._Dep(indice).StartsWith(match) Then
                    finded = True
                    Exit For
                End If
            Next

            If Not finded Then
                ' When the line has no entry, only the error message is set, and the debug form's
                ' labels and _AddressChanged stay untouched.
                Cmpl.UltimoError.Msg = String.Format(Language.GetString("vb_noSeHallaLinea"), CurLine.ToString, CurrTabSel.ToString)
            Else
                ' Entries in _Dep need at least 15 characters. The first 10 are the key, and
                ' characters 11 to 14 hold the address.
                Direccion = ._Dep(indice).Substring(11, 4)

                Dim lIni As TextLocation
                Dim pIni As Integer
                Dim pFin As Integer
                ' pIni backs up from the caret by CurCol + 1 characters and is clamped to 0 at the
                ' document start. For example, a caret offset of 50 with CurCol 4 gives 45. pFin
                ' is the offset of column 0 of line CurLine, and the text between the two offsets
                ' is what gets shown.
                pIni = Rtf1(CurrTabSel).ActiveTextAreaControl.Caret.Offset() - CurCol - 1
                If pIni < 0 Then pIni = 0
                lIni.Column = 0
                lIni.Line = CurLine
                pFin = Rtf1(CurrTabSel).Document.PositionToOffset(lIni)
                ' If pFin falls before pIni, the span instead runs to the end of the text, which
                ' keeps the Substring length from going negative.
                If pFin < pIni Then pFin = Rtf1(CurrTabSel).Text.Length
                match = Rtf1(CurrTabSel).Text.Substring(pIni, pFin - pIni)
                ' CR and LF are removed so the label shows a single line, and tabs become four
                ' spaces for a fixed width.
                match = match.Replace(vbCr, "")
                match = match.Replace(vbLf, "")
                match = match.Replace(vbTab, "    ")
                .lbCodigo.Text = match

                .lbLinea.Text = CStr(CurLine)
                .lbTab.Text = tabCode.TabPages(CurrTabSel).Text
                .lbDir.Text = Direccion
                .lbID.Text = Prj.IdPLC.ToString

                ' The flag tells the debug form that its labels now show a new address. It is set
                ' only when the lookup succeeded.
                ._AddressChanged = True
            End If
        End With
    End Sub

    Private Sub CodingWarning(ByVal Msg As String)
        ' Warnings and errors both go to AddCmpMsg with the same False argument, so at this level
        ' the two are added the same way.
        AddCmpMsg(Msg, False)
    End Sub
    Private Sub CodingError(ByVal Msg As String)
        AddCmpMsg(Msg, False)
    End Sub
    ''' <summary>
    ''' Ignored while LockRtf is set. Otherwise the first tab whose Name matches is marked modified,
    ''' and none is marked if no name matches. The Undo item then follows the undo count of the
    ''' current tab's ladder, not that of the matched tab.
    ''' </summary>
    Private Sub LdrModificado(ByVal TabName As String)
        Dim i As Integer
        If LockRtf Then Exit Sub
        For i = 0 To tabCode.TabPages.Count - 1
            If tabCode.TabPages(i).Name = TabName Then
                MekeChanged(i)
                Exit For
            End If
        Next
        mdlGL.GL.FrmMain.UndoToolStripMenuItem.Enabled = Ldr1(CurrTabSel).UndoCount > 0
    End Sub
    Private Sub LdrBuscaEquGrid(ByVal Nombre As String)
        BuscaEquGrid(Nombre)
    End Sub
    Private Sub DameListaLadders(ByVal Sender As ClassLadder.LadderControl)
        ' Gets the jump destinations from a new FormListaSaltosDst, copies their Nombre values
        ' into a string array and hands it back to the ladder control that asked, through
        ' ListaLadders.
        Dim Lista As New List(Of String)
        Dim LabSal As New FormListaSaltosDst
        Dim DstList As New List(Of FormListaSaltosDst.s_Dst)

        DstList = LabSal.GetLabels
        Debug.Print(Me.Parent.Name)

        For i As Integer = 0 To DstList.Count - 1
            Lista.Add(DstList(i).Nombre)
        Next
        Sender.ListaLadders(Lista.ToArray)
    End Sub
    Private Sub Ldr_RefreshEquFromGrid()
        Grid2EQU()
    End Sub
    Private Sub LDR_InfoOfCell(ByVal Msg As String)
        Dim j As Integer
        Dim TmpMsg() As String
        lstCmpl.Items.Clear()
        ' Each CRLF-separated line becomes one list item. An empty Msg still gives one empty item,
        ' and a trailing CRLF adds an empty last item.
        TmpMsg = Split(Msg, vbCrLf)
        For j = 0 To TmpMsg.Length - 1
            lstCmpl.Items.Add(TmpMsg(j))
        Next
    End Sub
    Private Sub LDR_AddEqu(ByVal Nombre As String, ByVal Area As ClassEQU.ClassEQU.Area_de_EQU)
        Dim Grid As DataGridView
        Dim Talla As ClassEQU.ClassEQU.E_Talla
        ' Names containing "?" are rejected before any grid work or dialog is started.
        If Nombre.IndexOf("?") >= 0 Then Exit Sub

        ' Grid2EQU runs before the dialog is built, and FAddAsEQU is a form-level field rather
        ' than a local, so it stays reachable from other code while the dialog is open.
        Grid2EQU()
        FAddAsEQU = New FormAddAsEQU

        With FAddAsEQU
            .txtNombre.Text = Nombre
            .txtNombre.ReadOnly = True
            .nmCantidad.Enabled = False

            ' The area selects both the grid used to propose the address and bit and the matching
            ' radio button on the dialog. An area outside these nine disposes the dialog and
            ' stops.
            Select Case Area
                Case ClassEQU.ClassEQU.Area_de_EQU.V
                    Grid = grdV
                    .RadioButton1.Checked = True
                Case ClassEQU.ClassEQU.Area_de_EQU.M
                    Grid = grdM
                    .RadioButton2.Checked = True
                Case ClassEQU.ClassEQU.Area_de_EQU.I
                    Grid = grdI
                    .RadioButton3.Checked = True
                Case ClassEQU.ClassEQU.Area_de_EQU.Q
                    Grid = grdQ
                    .RadioButton4.Checked = True
                Case ClassEQU.ClassEQU.Area_de_EQU.AI
                    Grid = grdAI
                    .RadioButton5.Checked = True
                Case ClassEQU.ClassEQU.Area_de_EQU.AQ
                    Grid = grdAQ
                    .RadioButton6.Checked = True
                Case ClassEQU.ClassEQU.Area_de_EQU.TP
                    Grid = grdTP
                    .RadioButton7.Checked = True
                Case ClassEQU.ClassEQU.Area_de_EQU.CT
                    Grid = grdCT
                    .RadioButton8.Checked = True
                Case ClassEQU.ClassEQU.Area_de_EQU.Cte_Float
                    Grid = grdCte
                    .RadioButton9.Checked = True
                Case Else
                    FAddAsEQU.Dispose()
                    Exit Sub
            End Select
            ' ItemsInArea is one less than the grid's row count, so a grid with 5 rows gives 4.
            ' That count feeds the proposed next address and bit.
            .ItemsInArea = Grid.Rows.Count - 1
            .nmDir.Value = NextAddressFromGrid(Grid, .ItemsInArea)
            .cbBit.Text = NextBitFromGrid(Grid, .ItemsInArea)

            If .ShowDialog = Windows.Forms.DialogResult.Cancel Then
                .Dispose()
                Exit Sub
            End If
            ' Each checked size option overwrites Talla in turn. If none is checked, Talla keeps
            ' its default enum value.
            If .opBool.Checked Then Talla = ClassEQU.ClassEQU.E_Talla.Bool
            If .opInt16.Checked Then Talla = ClassEQU.ClassEQU.E_Talla.Int16
            If .opInt32.Checked Then Talla = ClassEQU.ClassEQU.E_Talla.Int32
            If .opReal.Checked Then Talla = ClassEQU.ClassEQU.E_Talla.Real32

            ' The bit is passed as its index in the combo list, which is -1 when the typed text is
            ' not one of the items. The ladder's one name is added, whatever room the area's count
            ' leaves in the quantity box.
            FAddAsEQU.AñadirEQU(.txtNombre.Text.Trim, 1,
                                If(.cbBit.Enabled, .cbBit.Items.IndexOf(.cbBit.Text), 0),
                                System.Convert.ToInt32(.nmDir.Value),
                                .opTipo(._OpSel).Tag,
                                .chkAutoDir.Checked, -1, Talla)
            .Dispose()
        End With

    End Sub

    Private Sub LDR_ShowIntoIntegratedHelp(ByVal HelpItem As String)
        ' Passes the help item on to the main form's ShowHelp.
        mdlGL.GL.FrmMain.ShowHelp(HelpItem)
    End Sub


End Class
