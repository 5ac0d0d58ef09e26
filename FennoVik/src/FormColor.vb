' A colour-picker dialog: two grids list the named colours of Color and SystemColors found by
' reflection, four inverted vertical scrollbars edit alpha, red, green and blue, and two pictures
' (a white-to-colour gradient and a palette image) let the user pick pixels. Picks from a grid, a
' scrollbar, the gradient or a left palette click load the scrollbars and call MakeCustomColor,
' which rebuilds the colour, refreshes text boxes, swatch and gradient, and raises NewColor and
' NewColorARGB. The Color property works the other way, spreading a given colour into the controls
' and choosing the tab that holds it. OK reads the result from the active tab, raises both events
' again and closes or disposes the form.
Imports System.Reflection
Imports System.Drawing.Drawing2D

Public Class FormColor

    ''' <summary>
    ''' Values 0 to 3 match the tab page indices, so Load and tabColors_Selecting convert between
    ''' them directly.
    ''' </summary>
    Public Enum e_Panel
        Solid
        System
        Custom
        Palette
    End Enum

    ''' <summary>
    ''' True while grid SelectionChanged handlers must ignore selection; set by the Color setter and
    ''' cleared in Load.
    ''' </summary>
    Private Lck As Boolean
    Private pMouse As Point
    Private pForm As Point
    ''' <summary>
    ''' Offset from the mouse press point to the form location, added to the release point to move
    ''' the form.
    ''' </summary>
    Private Dif_pX, Dif_pY As Integer
    ''' <summary>
    ''' Cell of the last mouse press in either grid; both grids share these, so the last grid
    ''' pressed wins, and the copy menus read them.
    ''' </summary>
    Private ColMouseDown, RowMouseDown As Integer

    Public Sub New()
        InitializeComponent()
        FillColors()
        ' The hex column is fixed-width uppercase text, so text order equals unsigned ARGB order,
        ' putting for example "00FFFFFF" before "FF000000".
        dgvSolid.Sort(dgvSolid.Columns(2), System.ComponentModel.ListSortDirection.Ascending)
    End Sub

    ''' <summary>
    ''' Adds one grid row per public static property declared on SystemColors, then on Color: column
    ''' 0 shows the colour as cell background, column 1 the property name, column 2 the ARGB hex.
    ''' </summary>
    Private Sub FillColors()

        Dim T As Type
        Dim P() As Reflection.PropertyInfo
        Dim R As Integer
        Dim Col As Color

        T = GetType(SystemColors)
        P = T.GetProperties(BindingFlags.Static Or BindingFlags.DeclaredOnly Or BindingFlags.Public)

        For Each Inf As Reflection.PropertyInfo In P

            R = dgvSystem.RowCount
            dgvSystem.Rows.Add()
            ' The properties are static, so the target passed to GetValue is ignored.
            Col = CType(Inf.GetValue(GetType(Color), Nothing), Color)
            dgvSystem.Rows(R).Cells(0).Style.BackColor = Col
            dgvSystem.Rows(R).Cells(1).Value = Inf.Name
            ' Color.Red gives ToArgb -65536, shown as "FFFF0000" with "-65536" as tooltip.
            dgvSystem.Rows(R).Cells(2).Value = Col.ToArgb.ToString("X8")
            dgvSystem.Rows(R).Cells(2).ToolTipText = Col.ToArgb.ToString

        Next

        T = GetType(Color)
        P = T.GetProperties(BindingFlags.Static Or BindingFlags.DeclaredOnly Or BindingFlags.Public)
        For Each Inf As Reflection.PropertyInfo In P

            R = dgvSolid.RowCount
            dgvSolid.Rows.Add()
            Col = CType(Inf.GetValue(GetType(Color), Nothing), Color)

            dgvSolid.Rows(R).Cells(0).Style.BackColor = Col
            dgvSolid.Rows(R).Cells(1).Value = Inf.Name
            dgvSolid.Rows(R).Cells(2).Value = Col.ToArgb.ToString("X8")
            dgvSolid.Rows(R).Cells(2).ToolTipText = Col.ToArgb.ToString

        Next

    End Sub

    Private _Color As Color

    ''' <summary>
    ''' Setting shows the colour in the swatch, text boxes and scrollbars, then selects the grid row
    ''' of a known colour or falls back to the custom tab (index 2).
    ''' </summary>
    Public Property Color() As Color
        Get
            Return _Color
        End Get
        Set(ByVal value As Color)
            _Color = value
            lbColor.BackColor = value
            Label2Comp()
            If value.IsKnownColor Then
                GotoColor(value)
            Else
                tabColors.SelectedIndex = 2
            End If
            ' Given before the form is shown, the colour is kept from the grids' own first
            ' selection, which they make as they are shown; Load releases it.
            Lck = Not IsHandleCreated
        End Set
    End Property

    ''' <summary>
    ''' Splits the swatch colour into its four bytes and writes them as decimal, as two-digit hex
    ''' and as inverted scrollbar positions, then redraws the gradient; it raises no events.
    ''' </summary>
    Private Sub Label2Comp()

        Dim Col As Color = lbColor.BackColor
        Dim A, R, G, B As Integer
        Dim L As Integer = Col.ToArgb

        A = L And &HFF000000
        ' The mask leaves alpha in the sign bit, so the signed division can go negative and And
        ' &HFF restores the byte: alpha 255 gives -16777216 \ 16777216 = -1, and -1 And 255 = 255.
        A = (A \ &H1000000) And &HFF
        R = L And &HFF0000
        R \= &H10000
        G = L And &HFF00
        G \= 256
        B = L And &HFF


        txtA.Text = A.ToString
        txtR.Text = R.ToString
        txtG.Text = G.ToString
        txtB.Text = B.ToString

        txtAh.Text = A.ToString("X2")
        txtRh.Text = R.ToString("X2")
        txtGh.Text = G.ToString("X2")
        txtBh.Text = B.ToString("X2")

        ' Each scrollbar stores 255 minus its channel, so the top of the bar is full intensity; a
        ' red of 200 is stored as 55.
        vsbA.Value = 255 - A
        vsbR.Value = 255 - R
        vsbG.Value = 255 - G
        vsbB.Value = 255 - B

        MakeGradient()

    End Sub

    ''' <summary>
    ''' Rebuilds the colour from the four scrollbars, the reverse of Label2Comp; Gradient False
    ''' keeps the current gradient image so the user can keep picking from it.
    ''' </summary>
    Private Sub MakeCustomColor(Optional ByVal Gradient As Boolean = True)

        Dim A, R, G, B As Integer
        Dim L As Integer

        A = 255 - vsbA.Value
        R = 255 - vsbR.Value
        G = 255 - vsbG.Value
        B = 255 - vsbB.Value

        txtA.Text = A.ToString
        txtR.Text = R.ToString
        txtG.Text = G.ToString
        txtB.Text = B.ToString

        txtAh.Text = A.ToString("X2")
        txtRh.Text = R.ToString("X2")
        txtGh.Text = G.ToString("X2")
        txtBh.Text = B.ToString("X2")

        ' Shifting 255 left by 24 wraps to -16777216 in Integer; adding the non-negative lower
        ' channels then yields the packed ARGB, for example opaque red = -16777216 + 16711680 =
        ' -65536.
        L = A << 24
        L += R * 65536
        L += G * 256
        L += B

        lbColor.BackColor = Color.FromArgb(L)
        ' A colour built from a number has its hex value as Name, so opaque red shows "FFFF0000".
        txtColorName.Text = lbColor.BackColor.Name.ToUpper
        If Gradient Then MakeGradient()

        ' Both events fire on every committed change while browsing, not only on OK.
        RaiseEvent NewColor(lbColor.BackColor)
        RaiseEvent NewColorARGB(A, R, G, B)

    End Sub

    ''' <summary>
    ''' Paints a vertical gradient from white at the top to the swatch colour at the bottom into a
    ''' new bitmap sized to picGrad, which the mouse handlers sample pixel by pixel.
    ''' </summary>
    Private Sub MakeGradient()

        Dim PIni, PFin As Point
        Dim LBr As LinearGradientBrush
        Dim Btm As Bitmap
        Dim G As Graphics

        PIni = New Point(0, 0)
        PFin = New Point(0, picGrad.ClientRectangle.Height)

        LBr = New LinearGradientBrush(PIni, PFin, Color.White, lbColor.BackColor)
        Btm = New Bitmap(picGrad.ClientRectangle.Width, picGrad.ClientRectangle.Height)

        G = Graphics.FromImage(Btm)
        G.SmoothingMode = SmoothingMode.AntiAlias

        G.FillRectangle(LBr, picGrad.ClientRectangle)
        G.Dispose()
        LBr.Dispose()
        ' The old image is disposed only after the new one is assigned, so the PictureBox never
        ' displays a disposed bitmap.
        Dim OldImg As Image = picGrad.Image
        picGrad.Image = Btm
        If OldImg IsNot Nothing Then OldImg.Dispose()

    End Sub

    ''' <summary>
    ''' Searches the solid grid first, then the system grid, and selects, scrolls to and shows the
    ''' first row whose swatch equals C; with no match it shows the custom tab. The Color = operator
    ''' also compares name and known-colour state, so only a row holding the same named colour
    ''' matches.
    ''' </summary>
    Private Sub GotoColor(ByVal C As Color)
        Dim R As Integer

        For R = 0 To dgvSolid.RowCount - 1
            If C = dgvSolid.Rows(R).Cells(0).Style.BackColor Then
                dgvSolid.Rows(R).Selected = True
                dgvSolid.FirstDisplayedScrollingRowIndex = R
                tabColors.SelectedIndex = 0
                Exit Sub
            End If
        Next

        For R = 0 To dgvSystem.RowCount - 1
            If C = dgvSystem.Rows(R).Cells(0).Style.BackColor Then
                dgvSystem.Rows(R).Selected = True
                dgvSystem.FirstDisplayedScrollingRowIndex = R
                tabColors.SelectedIndex = 1
                Exit Sub
            End If
        Next

        tabColors.SelectedIndex = 2


    End Sub

    Private _StartPanel As e_Panel

    ''' <summary>
    ''' Tab shown by Load; tabColors_Selecting overwrites it, so it also reports the last tab the
    ''' user chose.
    ''' </summary>
    Public Property StartPanel() As e_Panel
        Get
            Return _StartPanel
        End Get
        Set(ByVal value As e_Panel)
            _StartPanel = value
        End Set
    End Property

    Private Sub FormColor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Values outside the enum range fall back to the system tab.
        If StartPanel >= 0 And StartPanel <= 3 Then
            tabColors.SelectedIndex = StartPanel
        Else
            tabColors.SelectedIndex = 1
        End If
        ' Releases the lock set by the Color setter, after the grids have made their first
        ' selection while being shown.
        Lck = False

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' On a modal dialog, setting DialogResult closes it; a non-modal form is disposed instead.
        If Modal Then
            DialogResult = System.Windows.Forms.DialogResult.Cancel
        Else
            MyBase.Dispose()
        End If

    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        ' Fallback kept when the active grid has no selection or the palette tab is active.
        _Color = Color.FromArgb(0)

        Select Case tabColors.SelectedIndex
            Case 0
                If dgvSolid.SelectedCells.Count > 0 Then
                    _Color = dgvSolid.Rows(dgvSolid.SelectedCells(0).RowIndex).Cells(0).Style.BackColor
                End If
                Exit Select
            Case 1
                If dgvSystem.SelectedCells.Count > 0 Then
                    _Color = dgvSystem.Rows(dgvSystem.SelectedCells(0).RowIndex).Cells(0).Style.BackColor
                End If
            Case 2
                ' The scrollbars hold the committed colour; the swatch may show a gradient hover.
                _Color = Color.FromArgb(255 - vsbA.Value, 255 - vsbR.Value, 255 - vsbG.Value, 255 - vsbB.Value)
        End Select

        ' The ARGB event sends each channel of the final colour as a Byte.
        RaiseEvent NewColor(_Color)
        RaiseEvent NewColorARGB(_Color.A, _Color.R, _Color.G, _Color.B)
        If Modal Then
            DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            MyBase.Dispose()
        End If
    End Sub

    Public Event NewColor(ByVal color As Color)
    Public Event NewColorARGB(ByVal A As Byte, ByVal R As Byte, ByVal G As Byte, ByVal B As Byte)
    Private Sub FormColor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Chr(27) is Escape, treated as Cancel.
        If e.KeyChar = Chr(27) Then
            cmdCancel_Click(cmdCancel, Nothing)
        End If
    End Sub


    ''' <summary>
    ''' Scroll is raised only by the user; code that sets Value, as the grid and picture handlers
    ''' do, calls MakeCustomColor itself.
    ''' </summary>
    Private Sub vsbA_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles vsbA.Scroll
        MakeCustomColor()
    End Sub

    Private Sub vsbA_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vsbA.ValueChanged

    End Sub

    Private Sub vsbR_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles vsbR.Scroll
        MakeCustomColor()
    End Sub

    Private Sub vsbR_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vsbR.ValueChanged

    End Sub

    Private Sub vsbG_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles vsbG.Scroll
        MakeCustomColor()
    End Sub

    Private Sub vsbG_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vsbG.ValueChanged

    End Sub

    Private Sub vsbB_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles vsbB.Scroll
        MakeCustomColor()
    End Sub

    Private Sub vsbB_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vsbB.ValueChanged

    End Sub

    Private Sub FormColor_PreviewKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles Me.PreviewKeyDown

    End Sub

    Private Sub dgvSolid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSolid.CellContentClick

    End Sub

    Private Sub dgvSolid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dgvSolid.KeyPress

    End Sub

    Private Sub dgvSolid_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles dgvSolid.PreviewKeyDown

    End Sub

    Private Sub dgvSolid_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSolid.CellClick

    End Sub

    Private Sub dgvSolid_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvSolid.SelectionChanged

        If dgvSolid.SelectedCells.Count = 0 Or Lck Then Exit Sub

        ' Copies the selected row's swatch into the scrollbars so MakeCustomColor rebuilds and
        ' announces it.
        _Color = dgvSolid.Rows(dgvSolid.SelectedCells(0).RowIndex).Cells(0).Style.BackColor
        vsbA.Value = 255 - _Color.A
        vsbR.Value = 255 - _Color.R
        vsbG.Value = 255 - _Color.G
        vsbB.Value = 255 - _Color.B

        MakeCustomColor()

    End Sub

    Private Sub tabColors_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tabColors.MouseDown
        pForm = Location
        pMouse = Cursor.HotSpot
    End Sub

    Private Sub tabColors_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tabColors.MouseUp

    End Sub

    Private Sub tabColors_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabColors.Move

    End Sub

    ''' <summary>
    ''' Together with MouseUp, moves the form by the distance between press and release, showing a
    ''' move cursor meanwhile.
    ''' </summary>
    Private Sub FormColor_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        pForm = Location
        pMouse = e.Location
        Dif_pX = pForm.X - pMouse.X
        Dif_pY = pForm.Y - pMouse.Y

        Cursor = Cursors.NoMove2D

    End Sub

    Private Sub FormColor_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        ' Form at (100,100) with a press at (10,10) gives an offset of (90,90); a release at
        ' (30,20) moves the form to (120,110).
        Dim p As New Point(e.X + Dif_pX, e.Y + Dif_pY)
        Location = p
        Cursor = Cursors.Default
    End Sub

    Private Sub FormColor_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
        End If
    End Sub

    Private Sub mnCopySolid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnCopySolid.Click
        ' A header cell gives row index -1, so nothing is copied.
        If RowMouseDown < 0 Then Exit Sub

        Select Case ColMouseDown
            Case 0
                ' The swatch column copies the Color object itself; True keeps it on the clipboard
                ' after the program exits.
                Clipboard.SetDataObject(dgvSolid.Rows(RowMouseDown).Cells(0).Style.BackColor, True)
            Case 1
                Clipboard.SetText(CType(dgvSolid.Rows(RowMouseDown).Cells(1).Value, String))

            Case 2
                Clipboard.SetText(CType(dgvSolid.Rows(RowMouseDown).Cells(2).Value, String))

        End Select
    End Sub

    Private Sub mnCopySys_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnCopySys.Click
        If RowMouseDown < 0 Then Exit Sub

        Select Case ColMouseDown
            Case 0
                Clipboard.SetDataObject(dgvSystem.Rows(RowMouseDown).Cells(0).Style.BackColor, True)
            Case 1
                Clipboard.SetText(CType(dgvSystem.Rows(RowMouseDown).Cells(1).Value, String))

            Case 2
                Clipboard.SetText(CType(dgvSystem.Rows(RowMouseDown).Cells(2).Value, String))

        End Select
    End Sub

    ''' <summary>
    ''' Records the cell before a context menu opens, so the copy menus know which cell was pressed.
    ''' </summary>
    Private Sub dgvSolid_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvSolid.CellMouseDown
        ColMouseDown = e.ColumnIndex
        RowMouseDown = e.RowIndex
    End Sub

    Private Sub dgvSystem_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvSystem.CellMouseDown
        ColMouseDown = e.ColumnIndex
        RowMouseDown = e.RowIndex
    End Sub

    Private Sub dgvSystem_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSystem.CellContentClick

    End Sub

    Private Sub dgvSystem_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvSystem.SelectionChanged
        If dgvSystem.SelectedCells.Count = 0 Or Lck Then Exit Sub

        _Color = dgvSystem.Rows(dgvSystem.SelectedCells(0).RowIndex).Cells(0).Style.BackColor
        vsbA.Value = 255 - _Color.A
        vsbR.Value = 255 - _Color.R
        vsbG.Value = 255 - _Color.G
        vsbB.Value = 255 - _Color.B

        MakeCustomColor()

    End Sub

    Private Sub picGrad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picGrad.Click

    End Sub

    Private Sub picGrad_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picGrad.MouseDown


    End Sub

    ''' <summary>
    ''' Hover preview only: changes the swatch and name but not the scrollbars, which OK reads on
    ''' the custom tab.
    ''' </summary>
    Private Sub picGrad_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picGrad.MouseMove
        ' Works on a copy of the image, released by Using on each move.
        Using Bmp As New Bitmap(picGrad.Image)
            Dim Col As Color
            If e.X < 0 OrElse e.Y < 0 OrElse e.X >= Bmp.Width OrElse e.Y >= Bmp.Height Then Exit Sub
            Col = Bmp.GetPixel(e.X, e.Y)
            lbColor.BackColor = Col
            txtColorName.Text = lbColor.BackColor.Name.ToUpper
        End Using
    End Sub

    Private Sub picGrad_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picGrad.MouseUp
        Dim Bmp As Bitmap = CType(picGrad.Image, Bitmap)
        If e.X < 0 OrElse e.Y < 0 OrElse e.X >= Bmp.Width OrElse e.Y >= Bmp.Height Then Exit Sub

        ' Commits the pixel under the release point by loading it into the scrollbars.
        _Color = Bmp.GetPixel(e.X, e.Y)
        vsbA.Value = 255 - _Color.A
        vsbR.Value = 255 - _Color.R
        vsbG.Value = 255 - _Color.G
        vsbB.Value = 255 - _Color.B

        ' A right-button release keeps the current gradient so further shades can be taken from
        ' it; other buttons redraw it from the new colour.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            MakeCustomColor(False)
        Else
            MakeCustomColor()
        End If
    End Sub

    Private Sub picPal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picPal.Click

    End Sub

    ''' <summary>
    ''' Any button shows the clicked pixel in lbPalColor2; only the left button commits it and
    ''' switches to the custom tab.
    ''' </summary>
    Private Sub picPal_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPal.MouseDown
        Dim Bmp As Bitmap = CType(picPal.Image, Bitmap)
        Dim Col As Color
        Col = Bmp.GetPixel(e.X, e.Y)
        lbPalColor2.BackColor = Col
        If e.Button = Windows.Forms.MouseButtons.Left Then
            vsbA.Value = 255 - Col.A
            vsbR.Value = 255 - Col.R
            vsbG.Value = 255 - Col.G
            vsbB.Value = 255 - Col.B

            MakeCustomColor()
            tabColors.SelectedTab = tabColors.TabPages(2)
        End If
    End Sub

    ''' <summary>
    ''' Hover preview of the palette pixel in lbPalColor and its name, without committing it.
    ''' </summary>
    Private Sub picPal_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picPal.MouseMove
        Using Bmp As New Bitmap(picPal.Image)
            Dim Col As Color
            If e.X < 0 OrElse e.Y < 0 OrElse e.X >= Bmp.Width OrElse e.Y >= Bmp.Height Then Exit Sub
            Col = Bmp.GetPixel(e.X, e.Y)
            lbPalColor.BackColor = Col
            txtPalColor.Text = lbPalColor.BackColor.Name.ToUpper
        End Using

    End Sub

    Private Sub tabColors_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles tabColors.Selecting
        ' Keeps StartPanel in step with the tab being selected, so a later Load reopens it.
        StartPanel = e.TabPageIndex
    End Sub
End Class
