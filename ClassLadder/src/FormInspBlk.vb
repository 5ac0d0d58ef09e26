' A debugging window shows one ladder network block as a text grid, one character per cell, next
' to labels holding the block's number, size, name and description. Clicking or moving the caret
' in the text box maps the caret back to a block cell and shows that cell's kind and ladder
' coordinates. CllLnk and BLK must be set before the form loads. The owner can listen to RefreshMe
' and call DrawNow to redraw.
Imports System.Drawing

Public Class FormInspBlk

    ''' <summary>
    ''' Supplies the block number that is shown and passed with RefreshMe; if it is Nothing at load,
    ''' the form disposes itself.
    ''' </summary>
    Public CllLnk As LadderControl.CellLink
    Public BLK As LadderControl.s_LdrNet
    ''' <summary>
    ''' Row offset of the block inside the ladder, used to turn a text line into a ladder row.
    ''' </summary>
    Public Y_LDR As Integer

    ''' <summary>
    ''' Raised with the block number by the refresh button and by the timer; raising it does not
    ''' redraw the form, so fresh data appears only when DrawNow is called.
    ''' </summary>
    Public Event RefreshMe(nBlk As Integer)

    Private Sub BrawBlk()
        Dim X, Y As Integer

        lbNBlk.Text = CllLnk.NumBlk.ToString
        lbAlto.Text = BLK.Alto.ToString
        lbAncho.Text = BLK.Ancho.ToString
        lbNombre.Text = BLK.Nombre
        lbDesc.Text = BLK.Desc

        Dim cW As String = ""

        Dim Obj As LadderControl.s_LdrObj
        ' Rows run top to bottom, but columns run from X_Bound-1 down to 0, so the highest X is
        ' the leftmost character; with X_Bound = 5, a row's characters are cells X = 4,3,2,1,0.
        For Y = 0 To BLK.Y_Bound - 1
            For X = BLK.X_Bound - 1 To 0 Step -1
                Obj = BLK.Item(X, Y)
                ' Several kinds share one glyph (Contact and HorizontalLine both give a dash), so
                ' the text alone cannot tell them apart; the selection handler shows the exact
                ' kind.
                Select Case Obj.DrawAs
                    Case LadderControl.E_DrawAs.Coil
                        cW &= "┼"
                    Case LadderControl.E_DrawAs.Contact
                        cW &= "─"
                    Case LadderControl.E_DrawAs.HorizontalLine
                        cW &= "─"
                    Case LadderControl.E_DrawAs.CornerDown
                        cW &= "└"
                    Case LadderControl.E_DrawAs.CornerUp
                        cW &= "┘"
                    Case LadderControl.E_DrawAs.TeeRight
                        cW &= "┬"
                    Case LadderControl.E_DrawAs.TeeLeft
                        cW &= "┴"
                    Case LadderControl.E_DrawAs.TeeUp
                        cW &= "┤"
                    Case LadderControl.E_DrawAs.TeeDown
                        cW &= "├"
                    Case LadderControl.E_DrawAs.Vertical2
                        cW &= "│"

                    Case LadderControl.E_DrawAs._ADD
                        cW &= "+"
                    Case LadderControl.E_DrawAs._CAL, LadderControl.E_DrawAs._CALC, LadderControl.E_DrawAs._CALNC
                        cW &= "↨"
                    Case LadderControl.E_DrawAs._DIV
                        cW &= "/"
                    Case LadderControl.E_DrawAs._END
                        cW &= "‼"
                    Case LadderControl.E_DrawAs._EQ
                        cW &= "="
                    Case LadderControl.E_DrawAs._F_TRIG
                        cW &= "↓"
                    Case LadderControl.E_DrawAs._GE
                        cW &= "≥"
                    Case LadderControl.E_DrawAs._GT
                        cW &= ">"
                    Case LadderControl.E_DrawAs.LadderContact, LadderControl.E_DrawAs._LDC, LadderControl.E_DrawAs._LDT, LadderControl.E_DrawAs._LDI
                        cW &= "H"
                    Case LadderControl.E_DrawAs._LDN
                        cW &= "N"
                    Case LadderControl.E_DrawAs._LE
                        cW &= "≤"
                    Case LadderControl.E_DrawAs._LT
                        cW &= "<"
                    Case LadderControl.E_DrawAs._MUL
                        cW &= "X"
                    Case LadderControl.E_DrawAs._NE
                        cW &= "≠"
                    Case LadderControl.E_DrawAs._Ninguno
                        cW &= " "
                    Case LadderControl.E_DrawAs._NOP
                        cW &= "n"
                    Case LadderControl.E_DrawAs._NOT
                        cW &= "◦"
                    Case LadderControl.E_DrawAs._R
                        cW &= "R"
                    Case LadderControl.E_DrawAs._R_TRIG
                        cW &= "↑"
                    Case LadderControl.E_DrawAs._RET, LadderControl.E_DrawAs._RETC, LadderControl.E_DrawAs._RETNC
                        cW &= "╜"
                    Case LadderControl.E_DrawAs._S
                        cW &= "S"
                    Case LadderControl.E_DrawAs.Store, LadderControl.E_DrawAs._STI
                        cW &= "ᴑ"
                    Case LadderControl.E_DrawAs._STN
                        cW &= "Ө"

                    Case LadderControl.E_DrawAs._SUB
                        cW &= "-"
                    ' Any kind not listed shows as a box, so every cell still takes exactly one
                    ' character and columns stay aligned.
                    Case Else
                        cW &= "□"
                End Select


            Next X
            ' Each Y ends a text line, so a caret's line index equals the block row used by the
            ' selection handler.
            cW &= vbCrLf
        Next Y
        txtBlk.Text = cW

    End Sub

    Public Function DrawNow()
        BrawBlk()
    End Function

    ''' <summary>
    ''' Without both links there is nothing to draw, so the form disposes itself instead of drawing.
    ''' </summary>
    Private Sub FormInspBlk_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If IsNothing(CllLnk) Then
            Me.Dispose()
            Exit Sub
        End If
        If IsNothing(BLK) Then
            Me.Dispose()
            Exit Sub
        End If
        BrawBlk()
    End Sub

    Private Sub txtBlk_TextChanged(sender As Object, e As EventArgs) Handles txtBlk.TextChanged

    End Sub

    ''' <summary>
    ''' This handler has no Handles clause; it runs only through the Click and KeyUp handlers, which
    ''' pass Nothing for the arguments.
    ''' </summary>
    Private Sub txtBlk_SelectionChanged(sender As Object, e As EventArgs)
        Dim X As Integer
        Dim iLin As Integer = txtBlk.GetLineFromCharIndex(txtBlk.SelectionStart)
        Dim iPos As Integer = txtBlk.GetFirstCharIndexFromLine(iLin)
        lbFilBlk.Text = iLin.ToString
        lbFilLdr.Text = (Y_LDR + iLin - 1).ToString
        X = txtBlk.SelectionStart - iPos
        ' A caret after the last character of a line has offset X_Bound; the clamp keeps it on the
        ' last cell, X = 0.
        If X > BLK.X_Bound - 1 Then X = BLK.X_Bound - 1
        ' This undoes the reversed column order of BrawBlk: with X_Bound = 5, offset 1 gives X =
        ' 3.
        X = BLK.X_Bound - X - 1
        lbColBlk.Text = X.ToString
        Dim Obj As LadderControl.s_LdrObj = BLK.Item(X, iLin)
        ' Converts the block column to a ladder column, two block cells per ladder column: with
        ' Ancho = 10 and X = 3, (10 - 3) \ 2 = 3.
        X = BLK.Ancho - X

        X = X \ 2

        lbColLdr.Text = X.ToString

        iPos = txtBlk.GetCharIndexFromPosition(New Point(1, 1))
        iPos = txtBlk.GetLineFromCharIndex(iPos)
        Dim V As String = ""
        For X = 0 To 20
            V &= (X + iPos).ToString & vbCrLf
        Next X

        lbObj.Text = Obj.DrawAs.ToString
        V = Obj.ArgToDraw.ToString
        V = Obj.Text
        V = Obj.PrevArg.ToString
        V = Obj.Tipo.ToString

        lbItmCnt.Text = Obj.ItmCnt.ToString



    End Sub

    Private Sub txtBlk_Click(sender As Object, e As EventArgs) Handles txtBlk.Click
        txtBlk_SelectionChanged(txtBlk, Nothing)
    End Sub

    Private Sub txtBlk_KeyUp(sender As Object, e As KeyEventArgs) Handles txtBlk.KeyUp
        txtBlk_SelectionChanged(txtBlk, Nothing)
    End Sub

    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click
        RaiseEvent RefreshMe(CllLnk.NumBlk)
    End Sub

    Private Sub chkPin_CheckedChanged(sender As Object, e As EventArgs) Handles chkPin.CheckedChanged
        Me.TopMost = chkPin.Checked

    End Sub

    Private Sub tmrRfrsh_Tick(sender As Object, e As EventArgs) Handles tmrRfrsh.Tick
        RaiseEvent RefreshMe(CllLnk.NumBlk)
    End Sub

    Private Sub chkAutoRefresh_CheckedChanged(sender As Object, e As EventArgs) Handles chkAutoRefresh.CheckedChanged
        tmrRfrsh.Enabled = chkAutoRefresh.Checked
    End Sub

    ''' <summary>
    ''' Escape (character code 1B hex) stops the refresh timer first, so no tick can raise RefreshMe
    ''' while the form is being disposed.
    ''' </summary>
    Private Sub FormInspBlk_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(&H1B) Then
            tmrRfrsh.Stop()
            Me.Dispose()

        End If
    End Sub

    ''' <summary>
    ''' Stops the timer so it cannot keep raising RefreshMe while the form closes.
    ''' </summary>
    Private Sub FormInspBlk_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        tmrRfrsh.Stop()
    End Sub

    ''' <summary>
    ''' Copies the text grid as plain text, with one line per row and the same glyphs shown in the
    ''' box.
    ''' </summary>
    Private Sub cmdCopy_Click(sender As Object, e As EventArgs) Handles cmdCopy.Click
        Clipboard.SetText(txtBlk.Text)
    End Sub

End Class
