' Shows text in an ICSharpCode text editor that is read-only at first, and adds search, bookmark
' jumps, clipboard editing, transparency and a clock label. The Load handler attaches handlers to
' the active text area's caret and key events, so everything after it depends on Load having run.
' Keys go to BuscaTexto, the bookmark manager or closing the form. Each caret move parses the
' current line into the status labels. A double-click raises JumpToCode with a "#@" token.
' TextoBusca holds the last search text between calls, and CurrentFile names the file the refresh
' button reloads.
Imports ICSharpCode.TextEditor.Document
Imports ICSharpCode.TextEditor
Public Class FormViewFile
    ''' <summary>
    ''' Holds the last search text, always upper-cased and trimmed unless a whole-word search kept
    ''' its spaces.
    ''' </summary>
    Public TextoBusca As String
    ''' <summary>
    ''' Raised by a double-click with the token that starts at "#@" on the caret line and runs up to
    ''' the next space.
    ''' </summary>
    Public Event JumpToCode(ByVal X_Y_B_T As String)

    ''' <summary>
    ''' Shows the current date and time to the minute, from Load and on each clock timer tick.
    ''' </summary>
    Private Sub Reloj()
        lbReloj.Text = Now.ToString("dd/MM/yyyy HH:mm")
    End Sub

    ''' <summary>
    ''' Searches the editor text case-insensitively, forward or backward, wrapping once to the other
    ''' end, and selects the hit with the caret at its start; returns True only when a hit was
    ''' selected. With no FndT, the current selection is the search text, so after a find, a call
    ''' without FndT repeats the same search.
    ''' </summary>
    Public Function BuscaTexto(ByVal Fwr As Boolean, ByVal Match As Boolean, Optional ByVal FndT As String = "", Optional ByVal nTab As Integer = -1) As Boolean
        Dim Encontro As Boolean = False
        Dim TE As TextEditorControl = TextEditor1

        ' An explicit text clears the selection so the old selection cannot act as the search
        ' text.
        If FndT <> "" Then
            TextoBusca = FndT
            TE.ActiveTextAreaControl.SelectionManager.ClearSelection()
        Else
            TextoBusca = TE.ActiveTextAreaControl.SelectionManager.SelectedText.Trim
        End If

        ' Only a whole-word search keeps surrounding spaces.
        If Not Match Then TextoBusca = TextoBusca.Trim
        ' Both the text and the document copy are upper-cased, so matching ignores case.
        TextoBusca = TextoBusca.ToUpper

        '--- Busqueda en el RTF
        Dim TextInRtf As String = TE.ActiveTextAreaControl.Document.TextContent.ToUpper
        Dim Inicio As TextLocation
        If Fwr Then
            If TextoBusca <> "" Then
                ' With the caret at the very end, the caret is moved to offset 0 so Inicia + 1
                ' stays within the text, as IndexOf requires.
                If (TE.ActiveTextAreaControl.Caret.Offset + 1) > TE.ActiveTextAreaControl.Document.TextLength Then
                    Inicio = TE.ActiveTextAreaControl.Document.OffsetToPosition(0)
                    TE.ActiveTextAreaControl.Caret.Position = Inicio
                End If

                Try
                    Dim Inicia As Integer
                    Inicia = TE.ActiveTextAreaControl.Caret.Offset
                    ' Starting one past the caret skips the hit the caret already sits on, so
                    ' repeated calls move to the next one.
                    Dim TIdx As Integer = TextInRtf.IndexOf(TextoBusca, Inicia + 1)

                    ' No hit after the caret: wrap once and search from offset 0.
                    If TIdx = -1 Then
                        Inicio = TE.ActiveTextAreaControl.Document.OffsetToPosition(0)
                        TE.ActiveTextAreaControl.Caret.Position = Inicio
                        TIdx = TextInRtf.IndexOf(TextoBusca, 0)
                    End If

                    If TIdx > -1 Then
                        If Match Then
                            Inicio = TE.ActiveTextAreaControl.Document.OffsetToPosition(TIdx)
                            ' For a whole-word search, the word the line segment reports at the
                            ' hit's column must equal the search text, so a hit inside a longer
                            ' word is rejected and no further hit is tried.
                            Dim Bus As String = TE.ActiveTextAreaControl.Document.GetLineSegment(Inicio.Line).GetWord(Inicio.Column).Word
                            Debug.Print(TE.ActiveTextAreaControl.SelectionManager.SelectedText)
                            If Bus.ToUpper = TextoBusca And Bus <> "" Then Encontro = True
                        Else
                            Encontro = True
                        End If

                        If Encontro Then
                            Dim Sup As TextLocation

                            Inicio = TE.ActiveTextAreaControl.Document.OffsetToPosition(TIdx)
                            ' The selection ends at offset TIdx + length; a hit at 10 for "ABC"
                            ' selects offsets 10 to 13.
                            Sup = TE.ActiveTextAreaControl.Document.OffsetToPosition(TIdx + TextoBusca.Length)

                            TE.ActiveTextAreaControl.Caret.Position = Inicio
                            TE.ActiveTextAreaControl.SelectionManager.SetSelection(Inicio, Sup)
                        End If
                    End If
                Catch ex As Exception

                End Try
            End If
        Else
            If TextoBusca <> "" Then
                Dim Inicia As Integer = TE.ActiveTextAreaControl.Caret.Offset
                ' InStrRev treats a start of -1 as the whole string, so a caret at offset 0
                ' searches from the end.
                If Inicia = 0 Then Inicia = -1
                ' InStrRev returns a 1-based position, or 0 when there is no hit, and only accepts
                ' hits that fit within the first Inicia characters, so the hit at the caret is
                ' skipped.
                Dim TIdx As Integer = InStrRev(TextInRtf, TextoBusca, Inicia)
                Try

                    ' No hit before the caret: move the caret to the last character and search the
                    ' whole text from the end.
                    If TIdx = 0 Then
                        Inicia = TE.ActiveTextAreaControl.Document.TextLength - 1
                        Inicio = TE.ActiveTextAreaControl.Document.OffsetToPosition(Inicia)
                        TE.ActiveTextAreaControl.Caret.Position = Inicio
                        TIdx = InStrRev(TextInRtf, TextoBusca, -1)
                    End If

                    If TIdx > 0 Then
                        If Match Then
                            ' TIdx is 1-based, so TIdx - 1 is the document offset.
                            Inicio = TE.ActiveTextAreaControl.Document.OffsetToPosition(TIdx - 1)
                            Dim Bus As String = TE.ActiveTextAreaControl.Document.GetLineSegment(Inicio.Line).GetWord(Inicio.Column).Word
                            Debug.Print(TE.ActiveTextAreaControl.SelectionManager.SelectedText)
                            If Bus.ToUpper = TextoBusca And Bus <> "" Then Encontro = True
                        Else
                            Encontro = True
                        End If

                        If Encontro Then
                            Dim Sup As TextLocation

                            Inicio = TE.ActiveTextAreaControl.Document.OffsetToPosition(TIdx - 1)
                            ' For "AB AB" with the caret at 3, TIdx is 1, so offsets 0 to 2 are
                            ' selected.
                            Sup = TE.ActiveTextAreaControl.Document.OffsetToPosition(TIdx + TextoBusca.Length - 1)

                            TE.ActiveTextAreaControl.Caret.Position = Inicio
                            TE.ActiveTextAreaControl.SelectionManager.SetSelection(Inicio, Sup)
                        End If
                    End If

                Catch ex As Exception

                End Try
            End If
        End If
        ' Focus goes back to the editor, so a dialog or menu that called this leaves keys going to
        ' the text area.
        TextEditor1.Focus()
        Return Encontro
    End Function

    ''' <summary>
    ''' Runs on every caret move, because Load attaches it to PositionChanged, and refreshes the
    ''' line, table and address labels from the caret's line.
    ''' </summary>
    Private Sub TextEditor1_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim TE As TextEditorControl = TextEditor1
        Dim Lin As Integer
        Dim TDir As String

        ' This is the fallback line number, used when the line is not an address line.
        Lin = TE.ActiveTextAreaControl.Caret.Line

        Debug.Print(TE.Document.GetLineSegmentForOffset(TE.ActiveTextAreaControl.Caret.Offset).Length)
        Debug.Print(TE.Document.GetLineSegmentForOffset(TE.ActiveTextAreaControl.Caret.Offset).Offset)
        Dim i As Integer = TE.Document.GetLineSegmentForOffset(TE.ActiveTextAreaControl.Caret.Offset).Offset
        Dim J As Integer = TE.Document.GetLineSegmentForOffset(TE.ActiveTextAreaControl.Caret.Offset).Length
        ' TDir is the whole caret line, read from its segment's start offset and length.
        TDir = TE.Document.GetText(i, J)

        ' A line with "_" at index 3, at least 15 characters long and with valid numbers in its
        ' fields, is read as an address line. Chars 0-2 are the table, 4-8 a
        ' zero-based line number shown plus one, and 11-14 a hex address. For example, "00FF"
        ' shows "Dir: 255 (0x00FF)".
        Dim NLin As Integer
        Dim NDir As Integer
        If TDir.IndexOf("_") = 3 AndAlso TDir.Length >= 15 AndAlso Integer.TryParse(TDir.Substring(4, 5), NLin) AndAlso Integer.TryParse(TDir.Substring(11, 4), System.Globalization.NumberStyles.HexNumber, Nothing, NDir) Then
            Dim Color As System.Drawing.Color = System.Drawing.SystemColors.ControlText
            Lin = NLin
            lbLin.Text = (Lin + 1).ToString
            lbTab.Text = TDir.Substring(0, 3)

            ' HexNumber parses the four characters as hexadecimal.
            lbExtra.Text = "  Dir: " & NDir & " (0x" & TDir.Substring(11, 4) & ")"
            lbLin.ForeColor = Color
            lbTab.ForeColor = Color
        Else
            ' For other lines, the labels show only the caret line, in gray.
            Dim Color As System.Drawing.Color = System.Drawing.SystemColors.GrayText
            lbTab.Text = ""
            lbLin.Text = (Lin + 1).ToString
            lbExtra.Text = ""
            lbLin.ForeColor = Color
            lbTab.ForeColor = Color
        End If
    End Sub

    ''' <summary>
    ''' Ctrl+F asks for search text with a find dialog whose other options are hidden. F3 searches
    ''' forward and Ctrl+F3 backward, both from the current selection. F2 jumps to the next
    ''' bookmark, and Escape disposes the form.
    ''' </summary>
    Private Sub Rtf1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        Debug.Print(CStr(CInt(e.KeyData)))
        Debug.Print(CStr(CInt(e.KeyCode)))
        Debug.Print(CStr(e.KeyValue))
        Debug.Print(CStr(e.Control))
        Select Case e.KeyCode
            Case Keys.F
                If e.Control Then
                    Dim f As New DialogFind
                    f.chkAllTab.Visible = False
                    f.chkBackward.Visible = False
                    f.chkEQUs.Visible = False
                    f.chkEqusAll.Visible = False
                    f.chkIgnoraComent.Visible = False
                    f.txtRepl.Enabled = False
                    f.txtSrch.Text = TextEditor1.ActiveTextAreaControl.SelectionManager.SelectedText.Trim()
                    If f.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                        f.Dispose()
                        Exit Sub
                    End If
                    ' The find dialog's match box chooses a whole-word search; the search always
                    ' runs forward.
                    Call BuscaTexto(True, f.chkMach.Checked, f.txtSrch.Text)
                    f.Dispose()
                End If
            Case Keys.F3
                If Not e.Control Then
                    Call BuscaTexto(True, False)
                Else
                    Call BuscaTexto(False, False)
                End If
            Case Keys.F2
                Dim IdxBk As Integer = TextEditor1.ActiveTextAreaControl.Caret.Line
                ' GetNextMark returns Nothing when no bookmark follows the caret line, so F2 does
                ' nothing there.
                If IsNothing(TextEditor1.Document.BookmarkManager.GetNextMark(IdxBk)) Then Exit Sub
                Dim SupBk As Integer = TextEditor1.Document.BookmarkManager.GetNextMark(IdxBk).LineNumber
                TextEditor1.ActiveTextAreaControl.JumpTo(SupBk)
            Case Keys.Escape
                Me.Dispose()
        End Select

    End Sub

    Private Sub Rtf1_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs)

        Select Case e.KeyCode
            Case Keys.Escape
                Me.Dispose()

        End Select

    End Sub

    Private Sub Rtf1_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)

    End Sub

    Private Sub Rtf1_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        Dim TE As TextEditorControl = TextEditor1
        Dim Lin As Integer = TE.ActiveTextAreaControl.Caret.Line
        Dim TDir As String

        Dim offset As Integer = TE.Document.GetLineSegment(Lin).Offset
        Dim length As Integer = TE.Document.GetLineSegment(Lin).Length
        TDir = TE.Document.GetText(offset, length)

        Lin = TDir.IndexOf("#@")
        ' A "#@" at index 0 gives 0, so that line is ignored like a line without the marker.
        If Lin > 0 Then
            TDir = TDir.Substring(Lin)
        Else
            Exit Sub
        End If

        Lin = TDir.IndexOf(" ")
        If Lin > 0 Then
            TDir = TDir.Substring(0, Lin)
        End If

        RaiseEvent JumpToCode(TDir)
    End Sub

    Private Sub FormViewFile_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Stops the clock timer so no tick updates the label during closing.
        tmrClk.Stop()
    End Sub

    Private Sub FormViewFile_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Select Case e.KeyChar
            ' Escape typed while the form itself has focus closes it, like the text area's Escape.
            Case ChrW(Keys.Escape)
                Me.Dispose()

        End Select
    End Sub

    ''' <summary>
    ''' Starts read-only with the menu check in step, then starts the clock.
    ''' </summary>
    Private Sub FormViewFile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mnSoloLectura.Checked = True
        TextEditor1.Document.ReadOnly = True
        Call Reloj()
        tmrClk.Start()
        ' Opacity from the transparency bar only applies with AllowTransparency on.
        AllowTransparency = True

        ' The editor's events are those of its active text area, so handlers attach there;
        ' PositionChanged also fires for caret moves that change no selection.
        AddHandler TextEditor1.ActiveTextAreaControl.Caret.PositionChanged, AddressOf TextEditor1_SelectionChanged

        AddHandler TextEditor1.ActiveTextAreaControl.TextArea.KeyDown, AddressOf Rtf1_KeyDown
        AddHandler TextEditor1.ActiveTextAreaControl.TextArea.KeyUp, AddressOf Rtf1_KeyUp
        AddHandler TextEditor1.ActiveTextAreaControl.TextArea.KeyPress, AddressOf Rtf1_KeyPress
        AddHandler TextEditor1.ActiveTextAreaControl.TextArea.DoubleClick, AddressOf Rtf1_DoubleClick
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The document's read-only flag follows the menu check, and cut and paste are disabled while
    ''' it is read-only.
    ''' </summary>
    Private Sub mnSoloLectura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnSoloLectura.Click
        TextEditor1.Document.ReadOnly = mnSoloLectura.Checked
        mnPegarToolStripMenuItem.Enabled = Not mnSoloLectura.Checked
        mnCortarToolStripMenuItem.Enabled = Not mnSoloLectura.Checked
    End Sub

    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' With a selection, copies it to the clipboard, removes it and puts the caret back at the
    ''' selection's start column; with none, nothing changes.
    ''' </summary>
    Private Sub mnCortarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnCortarToolStripMenuItem.Click
        Dim TA As TextAreaControl = TextEditor1.ActiveTextAreaControl
        Dim InsertLine As Integer
        Dim y1 As Integer

        If TA.SelectionManager.SelectionCollection.Count > 0 Then
            InsertLine = TA.SelectionManager.SelectionCollection.Item(0).Offset
            y1 = TA.SelectionManager.SelectionCollection.Item(0).StartPosition.Column
            My.Computer.Clipboard.SetText(TA.SelectionManager.SelectedText)
            TA.SelectionManager.RemoveSelectedText()
            TA.Caret.Column = y1
        Else
            InsertLine = TA.Caret.Offset
            y1 = TextEditor1.ActiveTextAreaControl.Caret.Column
        End If

    End Sub

    Private Sub mnCopiarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnCopiarToolStripMenuItem.Click
        My.Computer.Clipboard.SetText(TextEditor1.ActiveTextAreaControl.SelectionManager.SelectedText)
    End Sub

    ''' <summary>
    ''' Pastes clipboard text at the start of the first selection, or at the caret, after removing
    ''' the selection, then jumps to the end of the pasted text.
    ''' </summary>
    Private Sub mnPegarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnPegarToolStripMenuItem.Click
        Dim T As String 'Texto a pegar
        Dim Lin As Integer
        Dim J As Integer
        Dim Y1 As Integer

        If IsNothing(TextEditor1) Then Exit Sub

        T = My.Computer.Clipboard.GetText()
        Dim TA As TextAreaControl = TextEditor1.ActiveTextAreaControl


        If TA.SelectionManager.SelectionCollection.Count > 0 Then
            Lin = TA.SelectionManager.SelectionCollection.Item(0).Offset
            Y1 = TA.SelectionManager.SelectionCollection.Item(0).StartPosition().Column
        Else
            Lin = TA.Caret.Offset
            Y1 = TextEditor1.ActiveTextAreaControl.Caret.Column
        End If

        J = T.Length
        ' Removing the selection first leaves Lin valid, because Lin is the selection's start
        ' offset.
        TA.SelectionManager.RemoveSelectedText()
        TA.Document.Insert(Lin, T)
        ' The end position comes from offset Lin + J; pasting 5 characters at offset 10 puts the
        ' caret at offset 15.
        Dim LastSelLine As TextLocation = TA.Document.OffsetToPosition(Lin + J)

        TA.JumpTo(LastSelLine.Line, LastSelLine.Column)

        TA.Refresh()

    End Sub

    Private Sub mnSeleccionar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnSeleccionar.Click
        Dim T1 As TextLocation
        T1.Column = 0
        T1.Line = 0

        Dim T2 As TextLocation = TextEditor1.Document.OffsetToPosition(TextEditor1.Text.Length)

        TextEditor1.ActiveTextAreaControl.SelectionManager.SetSelection(T1, T2)

    End Sub

    Private Sub tmrClk_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrClk.Tick
        Call Reloj()
    End Sub

    ''' <summary>
    ''' Reloads CurrentFile with the system's default encoding, and does nothing when the name is
    ''' empty or the file is missing.
    ''' </summary>
    Private Sub cmdRefreshFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefreshFile.Click
        If _CurrentFile = "" Then Exit Sub
        If Not IO.File.Exists(_CurrentFile) Then Exit Sub

        Cursor = Cursors.WaitCursor
        ' BeginUpdate and EndUpdate surround the text swap, so the editor redraws once.
        TextEditor1.BeginUpdate()
        TextEditor1.Text = IO.File.ReadAllText(_CurrentFile, System.Text.Encoding.Default)
        TextEditor1.EndUpdate()
        Cursor = Cursors.Default
    End Sub

    Private Sub chkEverSee_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEverSee.CheckedChanged
        TopMost = chkEverSee.Checked
    End Sub

    Private Sub tbTransp_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbTransp.Scroll
        ' Opacity runs from 0 to 1, so a bar value of 75 gives 0.75.
        Opacity = tbTransp.Value / 100.0
    End Sub

    Public Property CurrentFile As String

    Private Sub EdicionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EdicionToolStripMenuItem.Click

    End Sub

    Private Sub EdicionToolStripMenuItem_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EdicionToolStripMenuItem.DropDownOpening
        ' While read-only, paste stays disabled as set by the read-only menu; otherwise it is
        ' enabled only when the clipboard holds text.
        If TextEditor1.Document.ReadOnly = False Then
            mnPegarToolStripMenuItem.Enabled = Clipboard.ContainsText()
        End If
    End Sub

    Private Sub cmdAceptarTE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAceptarTE.Click
        ' Stores the trimmed editor text into the Description of mdlGL.GL.FrmMain.AC.Prj before
        ' closing.
        mdlGL.GL.FrmMain.AC.Prj.Description = TextEditor1.Text.Trim
        Me.Dispose()
    End Sub
End Class
