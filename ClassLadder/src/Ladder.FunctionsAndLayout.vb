' Draws ladder-diagram symbols straight onto the dgvLdr grid and turns the root nodes of the
' trvLdr tree into block grids. Every Draw_ routine takes a pen and one cell's corners (X1, Y1) to
' (X2, Y2), and strokes lines at fixed pixel offsets from X1 and Y1. The horizontal rung always
' runs at Y1 + 40. DrawFromTo maps a range of overall rows onto block indexes and row offsets in
' _Blks. ListBlocks builds each S_Block by resetting the shared NA scratch grids, calling
' MapBlock, padding the rows, and copying NA mirrored left to right.
Option Strict Off
Partial Public Class Ladder

    Inherits System.Windows.Forms.UserControl


#Region "DIBUJO"

#Region "funciones y bloques"
    ''' <summary>
    ''' Draws a 50 x 37 box sitting on the rung, with two short arrows over its top edge and a pair
    ''' of labels inside it.
    ''' </summary>
    Private Sub Draw_CINC(ByVal Pn As Pen, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)
        With dgvLdr
            ' The width is set on the caller's own pen, so the pen is still 2 px wide for anything
            ' the caller draws with it afterwards.
            Pn.Width = 2
            ' Here the Graphics and the font are disposed at End Using, whereas the other routines
            ' call CreateGraphics once per stroke.
            Using G As Graphics = .CreateGraphics
                G.DrawRectangle(Pn, X1 + 10, Y1 + 27, 50, 37)
                G.DrawLine(Pn, X1, Y1 + 40, X1 + 10, Y1 + 40)
                G.DrawLine(Pn, X2 - 10, Y1 + 40, X2, Y1 + 40)
                ' The arrow at X1 + 29 has its head at the bottom and points down into the box.
                ' The arrow at X1 + 41 has its head at the top and points up. Both shafts end on
                ' the box top at Y1 + 27.
                G.DrawLine(Pn, X1 + 29, Y1 + 15, X1 + 29, Y1 + 27)
                G.DrawLine(Pn, X1 + 23, Y1 + 21, X1 + 29, Y1 + 27)
                G.DrawLine(Pn, X1 + 34, Y1 + 21, X1 + 28, Y1 + 27)
                G.DrawLine(Pn, X1 + 41, Y1 + 15, X1 + 41, Y1 + 27)
                G.DrawLine(Pn, X1 + 36, Y1 + 20, X1 + 40, Y1 + 16)
                G.DrawLine(Pn, X1 + 45, Y1 + 20, X1 + 40, Y1 + 15)
                Using _Ft As New Font("Arial", 8)
                    ' The labels sit in two rows 22 px apart, at Y1 + 27 and Y1 + 49: "+1" and
                    ' "+0" at X1 + 35 in the shared _Brsh, and grey "1" and "0" at X1 + 10.
                    G.DrawString("+1", _Ft, _Brsh, X1 + 35, Y1 + 27)
                    G.DrawString("+0", _Ft, _Brsh, X1 + 35, Y1 + 49)
                    G.DrawString("1", _Ft, Brushes.DarkGray, X1 + 10, Y1 + 27)
                    G.DrawString("0", _Ft, Brushes.DarkGray, X1 + 10, Y1 + 49)
                End Using
            End Using
        End With

    End Sub

    ''' <summary>
    ''' Draws the rung straight through, a loop over it from X1 + 10 to X2 - 10, and a small 40 x 15
    ''' box under the rung. The arrowhead tip is at X1 + 35 and its arms open to the right, so it
    ''' points left.
    ''' </summary>
    Private Sub Draw_RTL(ByVal Pn As Pen, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)
        With dgvLdr
            Pn.Width = 2
            ' Strokes go onto the grid's screen surface through CreateGraphics, so they last only
            ' until the grid next repaints itself.
            .CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X2, Y1 + 40)
            .CreateGraphics.DrawLine(Pn, X1 + 10, Y1 + 30, X2 - 10, Y1 + 30)
            ' The loop's sides drop from Y1 + 30 to Y1 + 53, and the short slants at Y1 + 52 bend
            ' them in towards the box edges at X1 + 15 and X1 + 55.
            .CreateGraphics.DrawLine(Pn, X1 + 10, Y1 + 30, X1 + 10, Y1 + 53)
            .CreateGraphics.DrawLine(Pn, X2 - 10, Y1 + 30, X2 - 10, Y1 + 53)
            .CreateGraphics.DrawLine(Pn, X1 + 10, Y1 + 52, X1 + 15, Y1 + 53)
            .CreateGraphics.DrawLine(Pn, X2 - 10, Y1 + 52, X2 - 15, Y1 + 53)
            .CreateGraphics.DrawLine(Pn, X1 + 35, Y1 + 30, X1 + 41, Y1 + 24)
            .CreateGraphics.DrawLine(Pn, X1 + 35, Y1 + 30, X1 + 40, Y1 + 35)
            .CreateGraphics.DrawRectangle(Pn, X1 + 15, Y1 + 45, 40, 15)
        End With
    End Sub
    ''' <summary>
    ''' Same figure as Draw_RTL except for the arrowhead. Its tip is near X1 + 41 with the arms
    ''' opening left, so it points right.
    ''' </summary>
    Private Sub Draw_RTR(ByVal Pn As Pen, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)
        With dgvLdr
            Pn.Width = 2
            .CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X2, Y1 + 40)
            .CreateGraphics.DrawLine(Pn, X1 + 10, Y1 + 30, X2 - 10, Y1 + 30)
            .CreateGraphics.DrawLine(Pn, X1 + 10, Y1 + 30, X1 + 10, Y1 + 53)
            .CreateGraphics.DrawLine(Pn, X2 - 10, Y1 + 30, X2 - 10, Y1 + 53)
            .CreateGraphics.DrawLine(Pn, X1 + 10, Y1 + 52, X1 + 15, Y1 + 53)
            .CreateGraphics.DrawLine(Pn, X2 - 10, Y1 + 52, X2 - 15, Y1 + 53)
            .CreateGraphics.DrawLine(Pn, X1 + 41, Y1 + 30, X1 + 35, Y1 + 24)
            .CreateGraphics.DrawLine(Pn, X1 + 40, Y1 + 30, X1 + 35, Y1 + 35)
            .CreateGraphics.DrawRectangle(Pn, X1 + 15, Y1 + 45, 40, 15)
        End With
    End Sub
    ''' <summary>
    ''' Like the loop figures, but the left side is left open and the arrowhead sits on the left end
    ''' of the top line, at X1 + 10, pointing left. The right side instead drops from Y1 + 53 down
    ''' to Y1 + 65.
    ''' </summary>
    Private Sub Draw_SHL(ByVal Pn As Pen, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)
        With dgvLdr
            Pn.Width = 2
            .CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X2, Y1 + 40)
            .CreateGraphics.DrawLine(Pn, X1 + 10, Y1 + 30, X2 - 10, Y1 + 30)
            .CreateGraphics.DrawLine(Pn, X2 - 10, Y1 + 65, X2 - 10, Y1 + 53)
            .CreateGraphics.DrawLine(Pn, X1 + 10, Y1 + 52, X1 + 15, Y1 + 53)
            .CreateGraphics.DrawLine(Pn, X2 - 10, Y1 + 52, X2 - 15, Y1 + 53)
            .CreateGraphics.DrawLine(Pn, X1 + 10, Y1 + 30, X1 + 16, Y1 + 24)
            .CreateGraphics.DrawLine(Pn, X1 + 11, Y1 + 30, X1 + 16, Y1 + 35)
            .CreateGraphics.DrawRectangle(Pn, X1 + 15, Y1 + 45, 40, 15)
            ' The "0" is placed from X2 and Y2, not from Y1. For example, with Y2 = Y1 + 70 it
            ' lands at Y1 + 54, so it moves with the cell's bottom edge.
            .CreateGraphics.DrawString("0", New Font("Arial", 8), Brushes.DarkGray, X2 - 15, Y2 - 16)
        End With
    End Sub
    ''' <summary>
    ''' Mirror image of Draw_SHL: the arrowhead is at X1 + 59 pointing right, the drop is on the
    ''' left at X1 + 10, and the "0" is at X1 + 5.
    ''' </summary>
    Private Sub Draw_SHR(ByVal Pn As Pen, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)
        With dgvLdr
            Pn.Width = 2
            .CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X2, Y1 + 40)
            .CreateGraphics.DrawLine(Pn, X1 + 10, Y1 + 30, X2 - 10, Y1 + 30)
            .CreateGraphics.DrawLine(Pn, X1 + 10, Y1 + 65, X1 + 10, Y1 + 52)
            .CreateGraphics.DrawLine(Pn, X1 + 10, Y1 + 52, X1 + 15, Y1 + 53)
            .CreateGraphics.DrawLine(Pn, X2 - 10, Y1 + 52, X2 - 15, Y1 + 53)
            .CreateGraphics.DrawLine(Pn, X1 + 59, Y1 + 30, X1 + 53, Y1 + 24)
            .CreateGraphics.DrawLine(Pn, X1 + 58, Y1 + 30, X1 + 53, Y1 + 35)
            .CreateGraphics.DrawRectangle(Pn, X1 + 15, Y1 + 45, 40, 15)
            .CreateGraphics.DrawString("0", New Font("Arial", 8), Brushes.DarkGray, X1 + 5, Y2 - 16)
        End With
    End Sub
    ''' <summary>
    ''' The box spans Y1 + 27 to Y1 + 59. Leads at X1 + 35 run above it from Y1 + 15 and below it
    ''' from Y1 + 60 to Y1 + 65. The bars at X1 + 23 and X1 + 47 frame the "ABS" text.
    ''' </summary>
    Private Sub Draw_ABS(ByVal Pn As Pen, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)
        With dgvLdr
            Pn.Width = 2
            .CreateGraphics.DrawRectangle(Pn, X1 + 10, Y1 + 27, 50, 32)
            .CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X1 + 10, Y1 + 40)
            .CreateGraphics.DrawLine(Pn, X2 - 10, Y1 + 40, X2, Y1 + 40)
            .CreateGraphics.DrawLine(Pn, X1 + 35, Y1 + 15, X1 + 35, Y1 + 27)
            .CreateGraphics.DrawLine(Pn, X1 + 35, Y1 + 60, X1 + 35, Y1 + 65)
            .CreateGraphics.DrawLine(Pn, X1 + 23, Y1 + 51, X1 + 23, Y1 + 35)
            .CreateGraphics.DrawLine(Pn, X1 + 47, Y1 + 51, X1 + 47, Y1 + 35)
            .CreateGraphics.DrawString("ABS", New Font("Arial", 7), _Brsh, X1 + 24, Y1 + 37)
        End With
    End Sub
#End Region

#Region "ELEMENTOS"
    ''' <summary>
    ''' The wire pieces below use one layout: horizontal strokes at Y1 + 40, vertical strokes at X1
    ''' + 5, and half-height verticals stop at the rung. Draw_m and Draw_Lin produce the same line.
    ''' </summary>
    Private Sub Draw_m(ByVal Pn As Pen, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)
        Pn.Width = 2
        dgvLdr.CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X2, Y1 + 40)
    End Sub
    ''' <summary>
    ''' A full-width rung with a branch going down from the rung to the cell bottom at Y2.
    ''' </summary>
    Private Sub Draw_T(ByVal Pn As Pen, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)
        Pn.Width = 2
        dgvLdr.CreateGraphics.DrawLine(Pn, X1 + 5, Y1 + 40, X1 + 5, Y2)
        dgvLdr.CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X2, Y1 + 40)
    End Sub
    ''' <summary>
    ''' The vertical comes from the cell top and turns right at the rung; nothing is drawn left of
    ''' X1 + 5.
    ''' </summary>
    Private Sub Draw_L(ByVal Pn As Pen, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)
        Pn.Width = 2
        dgvLdr.CreateGraphics.DrawLine(Pn, X1 + 5, Y1, X1 + 5, Y1 + 40)
        dgvLdr.CreateGraphics.DrawLine(Pn, X1 + 5, Y1 + 40, X2, Y1 + 40)
    End Sub
    ''' <summary>
    ''' Like Draw_L, except the horizontal spans the whole cell, so the vertical meets it from above
    ''' in the middle.
    ''' </summary>
    Private Sub Draw_i(ByVal Pn As Pen, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)
        Pn.Width = 2
        dgvLdr.CreateGraphics.DrawLine(Pn, X1 + 5, Y1, X1 + 5, Y1 + 40)
        dgvLdr.CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X2, Y1 + 40)
    End Sub
    ''' <summary>
    ''' A full-height vertical, joined from the left only by a 5 px stub.
    ''' </summary>
    Private Sub Draw_q(ByVal Pn As Pen, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)
        Pn.Width = 2
        dgvLdr.CreateGraphics.DrawLine(Pn, X1 + 5, Y1, X1 + 5, Y2)
        dgvLdr.CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X1 + 5, Y1 + 40)
    End Sub
    ''' <summary>
    ''' A full-height vertical crossed by a full-width rung.
    ''' </summary>
    Private Sub Draw_p(ByVal Pn As Pen, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)
        Pn.Width = 2
        dgvLdr.CreateGraphics.DrawLine(Pn, X1 + 5, Y1, X1 + 5, Y2)
        dgvLdr.CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X2, Y1 + 40)
    End Sub
    ''' <summary>
    ''' A half-height vertical from the top, joined from the left only.
    ''' </summary>
    Private Sub Draw_j(ByVal Pn As Pen, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)
        Pn.Width = 2
        dgvLdr.CreateGraphics.DrawLine(Pn, X1 + 5, Y1, X1 + 5, Y1 + 40)
        dgvLdr.CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X1 + 5, Y1 + 40)
    End Sub
    ''' <summary>
    ''' A full-height vertical with the rung leaving it to the right only.
    ''' </summary>
    Private Sub Draw_f(ByVal Pn As Pen, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)
        Pn.Width = 2
        dgvLdr.CreateGraphics.DrawLine(Pn, X1 + 5, Y1, X1 + 5, Y2)
        dgvLdr.CreateGraphics.DrawLine(Pn, X1 + 5, Y1 + 40, X2, Y1 + 40)
    End Sub
    Private Sub Draw_Lin(ByVal Pn As Pen, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)
        Pn.Width = 2
        dgvLdr.CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X2, Y1 + 40)
    End Sub
    ''' <summary>
    ''' A full-height vertical with no rung.
    ''' </summary>
    Private Sub Draw_Ver(ByVal Pn As Pen, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)
        Pn.Width = 2
        dgvLdr.CreateGraphics.DrawLine(Pn, X1 + 5, Y1, X1 + 5, Y2)
    End Sub
#End Region

#Region "Funciones"
    ''' <summary>
    ''' The move boxes: the common 50 x 37 box on the rung with an arrow inside; CMOV (the
    ''' conditional move) has a short lead on top like the arithmetic boxes.
    ''' </summary>
    Private Sub Draw_MOVE(ByVal Pn As Pen, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)
        With dgvLdr
            Pn.Width = 2
            .CreateGraphics.DrawRectangle(Pn, X1 + 10, Y1 + 27, 50, 37)
            .CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X1 + 10, Y1 + 40)
            .CreateGraphics.DrawLine(Pn, X2 - 10, Y1 + 40, X2, Y1 + 40)
            ' The arrow inside the box has its shaft from X1 + 25 to X1 + 45 at Y1 + 45 and its
            ' head at X1 + 45, so it points right.
            .CreateGraphics.DrawLine(Pn, X1 + 25, Y1 + 45, X1 + 45, Y1 + 45)
            .CreateGraphics.DrawLine(Pn, X1 + 45, Y1 + 45, X1 + 40, Y1 + 40)
            .CreateGraphics.DrawLine(Pn, X1 + 45, Y1 + 45, X1 + 40, Y1 + 50)
        End With
    End Sub

    ''' <summary>
    ''' No width is set here: the stroke relies on Draw_MOVE having already made Pn 2 px wide, so
    ''' this order of calls must be kept.
    ''' </summary>
    Private Sub Draw_CMOV(ByVal Pn As Pen, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)
        Draw_MOVE(Pn, X1, Y1, X2, Y2)
        dgvLdr.CreateGraphics.DrawLine(Pn, X1 + 35, Y1 + 15, X1 + 35, Y1 + 27)
    End Sub

    ''' <summary>
    ''' The 50 x 20 cell strip hangs below the rung, with its top edge on Y1 + 40. A lead on the
    ''' left goes up to Y1 + 17, a lead below goes down to Y1 + 65, and a bend on the right reaches
    ''' the output wire.
    ''' </summary>
    Private Sub Draw_FAVG(ByVal Pn As Pen, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)
        With dgvLdr
            Pn.Width = 2

            .CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X1 + 5, Y1 + 40)
            .CreateGraphics.DrawLine(Pn, X1 + 65, Y1 + 40, X2, Y1 + 40)
            .CreateGraphics.DrawRectangle(Pn, X1 + 10, Y1 + 40, 50, 20)
            Dim XX As Integer
            ' The dividers fall at X1 + 20, 30, 40, 50 and 60. The last one lies on the box's
            ' right edge (X1 + 10 + 50), so the strip shows five 10 px cells.
            XX = X1 + 20
            .CreateGraphics.DrawLine(Pn, XX, Y1 + 40, XX, Y1 + 60)
            XX += 10
            .CreateGraphics.DrawLine(Pn, XX, Y1 + 40, XX, Y1 + 60)
            XX += 10
            .CreateGraphics.DrawLine(Pn, XX, Y1 + 40, XX, Y1 + 60)
            XX += 10
            .CreateGraphics.DrawLine(Pn, XX, Y1 + 40, XX, Y1 + 60)
            XX += 10
            .CreateGraphics.DrawLine(Pn, XX, Y1 + 40, XX, Y1 + 60)
            .CreateGraphics.DrawString("x", New Font("Arial", 14, FontStyle.Bold), _Brsh, X1 + 30, Y1 + 15)
            ' A bar at Y1 + 19, from X1 + 33 to X1 + 43, is drawn over the "x" glyph.
            .CreateGraphics.DrawLine(Pn, X1 + 33, Y1 + 19, X1 + 43, Y1 + 19)
            .CreateGraphics.DrawLine(Pn, X1 + 15, Y1 + 17, X1 + 15, Y1 + 35)
            .CreateGraphics.DrawLine(Pn, X1 + 55, Y1 + 60, X1 + 55, Y1 + 65)
            ' The bend runs from X1 + 50 at Y1 + 27 across to X1 + 65, then down to the rung at Y1
            ' + 40, where the right lead starts.
            .CreateGraphics.DrawLine(Pn, X1 + 50, Y1 + 27, X1 + 65, Y1 + 27)
            .CreateGraphics.DrawLine(Pn, X1 + 65, Y1 + 27, X1 + 65, Y1 + 40)
        End With
    End Sub
    ''' <summary>
    ''' Same frame, cells, leads and bend as Draw_FAVG, with a σ glyph in place of the barred "x".
    ''' </summary>
    Private Sub Draw_STDVT(ByVal Pn As Pen, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)
        With dgvLdr
            Pn.Width = 2

            .CreateGraphics.DrawString("σ", New Font("Arial", 14, FontStyle.Bold), _Brsh, X1 + 30, Y1 + 15)
            .CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X1 + 5, Y1 + 40)
            .CreateGraphics.DrawLine(Pn, X1 + 65, Y1 + 40, X2, Y1 + 40)
            .CreateGraphics.DrawRectangle(Pn, X1 + 10, Y1 + 40, 50, 20)
            Dim XX As Integer
            XX = X1 + 20
            .CreateGraphics.DrawLine(Pn, XX, Y1 + 40, XX, Y1 + 60)
            XX += 10
            .CreateGraphics.DrawLine(Pn, XX, Y1 + 40, XX, Y1 + 60)
            XX += 10
            .CreateGraphics.DrawLine(Pn, XX, Y1 + 40, XX, Y1 + 60)
            XX += 10
            .CreateGraphics.DrawLine(Pn, XX, Y1 + 40, XX, Y1 + 60)
            XX += 10
            .CreateGraphics.DrawLine(Pn, XX, Y1 + 40, XX, Y1 + 60)
            .CreateGraphics.DrawLine(Pn, X1 + 15, Y1 + 17, X1 + 15, Y1 + 35)
            .CreateGraphics.DrawLine(Pn, X1 + 55, Y1 + 60, X1 + 55, Y1 + 65)
            .CreateGraphics.DrawLine(Pn, X1 + 50, Y1 + 27, X1 + 65, Y1 + 27)
            .CreateGraphics.DrawLine(Pn, X1 + 65, Y1 + 27, X1 + 65, Y1 + 40)
        End With
    End Sub
    ''' <summary>
    ''' Here the cell strip is centred on the rung, from Y1 + 30 to Y1 + 50. The side leads
    ''' therefore meet the box edges at X1 + 10 and X1 + 60, the top lead ends on the box top, and
    ''' the bottom lead starts at the box bottom.
    ''' </summary>
    Private Sub Draw_FIFO(ByVal Pn As Pen, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)
        With dgvLdr
            Pn.Width = 2
            .CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X1 + 10, Y1 + 40)
            .CreateGraphics.DrawLine(Pn, X1 + 60, Y1 + 40, X2, Y1 + 40)
            .CreateGraphics.DrawRectangle(Pn, X1 + 10, Y1 + 30, 50, 20)
            Dim XX As Integer
            XX = X1 + 20
            .CreateGraphics.DrawLine(Pn, XX, Y1 + 30, XX, Y1 + 50)
            XX += 10
            .CreateGraphics.DrawLine(Pn, XX, Y1 + 30, XX, Y1 + 50)
            XX += 10
            .CreateGraphics.DrawLine(Pn, XX, Y1 + 30, XX, Y1 + 50)
            XX += 10
            .CreateGraphics.DrawLine(Pn, XX, Y1 + 30, XX, Y1 + 50)
            XX += 10
            .CreateGraphics.DrawLine(Pn, XX, Y1 + 30, XX, Y1 + 50)
            .CreateGraphics.DrawLine(Pn, X1 + 15, Y1 + 17, X1 + 15, Y1 + 30)
            .CreateGraphics.DrawLine(Pn, X1 + 55, Y1 + 50, X1 + 55, Y1 + 65)

        End With
    End Sub
    ''' <summary>
    ''' Two rows of cells: the lower strip as in Draw_FAVG, plus an upper row from Y1 + 30 to Y1 +
    ''' 40 framed between X1 + 5 and X1 + 65.
    ''' </summary>
    Private Sub Draw_FILL(ByVal Pn As Pen, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)
        With dgvLdr
            Pn.Width = 2
            .CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X1 + 5, Y1 + 40)
            .CreateGraphics.DrawLine(Pn, X1 + 65, Y1 + 40, X2, Y1 + 40)
            .CreateGraphics.DrawRectangle(Pn, X1 + 10, Y1 + 40, 50, 20)
            Dim XX As Integer

            XX = X1 + 20
            .CreateGraphics.DrawLine(Pn, XX, Y1 + 40, XX, Y1 + 60)
            XX += 10
            .CreateGraphics.DrawLine(Pn, XX, Y1 + 40, XX, Y1 + 60)
            XX += 10
            .CreateGraphics.DrawLine(Pn, XX, Y1 + 40, XX, Y1 + 60)
            XX += 10
            .CreateGraphics.DrawLine(Pn, XX, Y1 + 40, XX, Y1 + 60)
            XX += 10
            .CreateGraphics.DrawLine(Pn, XX, Y1 + 40, XX, Y1 + 60)
            ' The upper dividers at X1 + 15, 25, 35, 45 and 55 sit 5 px right of the lower ones,
            ' so the two rows are staggered.
            XX = X1 + 15
            .CreateGraphics.DrawLine(Pn, XX, Y1 + 30, XX, Y1 + 40)
            XX += 10
            .CreateGraphics.DrawLine(Pn, XX, Y1 + 30, XX, Y1 + 40)
            XX += 10
            .CreateGraphics.DrawLine(Pn, XX, Y1 + 30, XX, Y1 + 40)
            XX += 10
            .CreateGraphics.DrawLine(Pn, XX, Y1 + 30, XX, Y1 + 40)
            XX += 10
            .CreateGraphics.DrawLine(Pn, XX, Y1 + 30, XX, Y1 + 40)
            ' The top lead stops at Y1 + 25, 5 px short of the frame top drawn below.
            .CreateGraphics.DrawLine(Pn, X1 + 15, Y1 + 17, X1 + 15, Y1 + 25)
            .CreateGraphics.DrawLine(Pn, X1 + 55, Y1 + 60, X1 + 55, Y1 + 65)
            .CreateGraphics.DrawLine(Pn, X1 + 5, Y1 + 40, X1 + 5, Y1 + 30)
            .CreateGraphics.DrawLine(Pn, X1 + 65, Y1 + 40, X1 + 65, Y1 + 30)
            .CreateGraphics.DrawLine(Pn, X1 + 5, Y1 + 30, X1 + 65, Y1 + 30)
        End With
    End Sub

#End Region

#End Region

    ''' <summary>
    ''' Turns overall row numbers into a block index plus a row offset inside that block, by
    ''' subtracting each block's Alto in turn. The start row and the end row follow different rules
    ''' at block boundaries.
    ''' </summary>
    Private Function DrawFromTo(ByVal RowIni As Integer, ByVal RowEnd As Integer, ByVal ColIni As Integer, ByVal ColEnd As Integer) As S_DrawFromTo
        Dim BkInicioOK As Boolean = False
        Dim BkFinalOK As Boolean = True
        Dim X As Integer
        ' Row 0 is always the start of block 0, so no scan is made, even when there are no blocks.
        If RowIni = 0 Then
            DrawFromTo.BlkIni = 0
            DrawFromTo.RowIni = 0
            BkInicioOK = True
        Else
            X = RowIni
            With _Blks
                ' Worked example with heights 3, 4, 5 and RowIni = 5. X goes 5 - 3 = 2, then 2 - 4
                ' = -2, giving block 1 and offset 4 + (-2) = 2.
                For I As Integer = 0 To _Blks.Count - 1
                    X -= _Blks.Item(I).Alto
                    If X < 0 Then
                        DrawFromTo.RowIni = _Blks.Item(I).Alto + X
                        DrawFromTo.BlkIni = I
                        BkInicioOK = True
                        Exit For
                    ElseIf X = 0 Then
                        DrawFromTo.BlkIni = I + 1
                        DrawFromTo.RowIni = 0
                        BkInicioOK = True
                        Exit For
                    End If
                Next
            End With
        End If
        ' An end on a boundary stays in the earlier block, using <= below. With heights 3, 4, 5,
        ' RowEnd = 3 gives block 0 with offset 3, equal to its Alto, while RowEnd = 5 gives block
        ' 1 with offset 2.
        If BkInicioOK And BkFinalOK Then
            X = RowEnd
            ' The flag is reused here to mean the end row was found.
            BkInicioOK = False
            With _Blks
                For I As Integer = 0 To _Blks.Count - 1
                    X -= _Blks.Item(I).Alto
                    If X <= 0 Then
                        DrawFromTo.RowEnd = _Blks.Item(I).Alto + X
                        DrawFromTo.BlkEnd = I
                        BkInicioOK = True
                        Exit For
                    End If
                Next
                ' An end past the last row is clamped to the last block, with the offset set to
                ' its full height. With no blocks, it becomes block 0, row 0.
                If Not BkInicioOK Then
                    If _Blks.Count = 0 Then
                        DrawFromTo.BlkEnd = 0
                        DrawFromTo.RowEnd = 0
                    Else
                        DrawFromTo.BlkEnd = _Blks.Count - 1
                        DrawFromTo.RowEnd = _Blks.Item(_Blks.Count - 1).Alto
                    End If
                End If
            End With
        Else
            ' A start past all rows puts both indexes at _Blks.Count, one past the last block.
            DrawFromTo.BlkIni = _Blks.Count
            DrawFromTo.BlkEnd = _Blks.Count
        End If
    End Function

    ''' <summary>
    ''' Builds one S_Block per root node of trvLdr, in tree order. An empty tree gives an empty
    ''' list.
    ''' </summary>
    Private Function ListBlocks() As List(Of S_Block)
        Dim Rtn As New List(Of S_Block)
        Dim Ix As Integer
        With trvLdr
            For Io As Integer = 0 To .Nodes.Count - 1
                If .Nodes.Item(Io).Level = 0 Then
                    Dim Bk As New S_Block
                    ' The grids cover columns 0 to 35 and rows 0 to 16. The steps below write up
                    ' to column NA.MaxX + 1 and row NA.MaxY, so these must stay within 35 and 16
                    ' or the writes throw.
                    ReDim Bk.Wire(35, 16)
                    ReDim Bk.Blk(35, 16)
                    ReDim Bk.Prop(35, 16)
                    Bk.Nombre = .Nodes.Item(Io).Name
                    ' Tag is an Object, and concatenating it with & depends on Option Strict Off.
                    Bk.Desc = "(* " & .Nodes.Item(Io).Text & " *)" & vbNewLine & "(* " & .Nodes.Item(Io).Tag & " *)"
                    Bk.Blk(0, 0) = 0
                    Bk.Ruta = .Nodes.Item(Io).FullPath
                    ' NA is scratch state shared across iterations, so it is cleared for every
                    ' node before MapBlock runs. Whatever MapBlock leaves in it is what the steps
                    ' below pad and copy.
                    ReDim NA.Wire(35, 16)
                    ReDim NA.Blk(35, 16)
                    ReDim NA.Prop(35, 16)
                    NA.X = 0
                    NA.Y = 0
                    ' Rows start at 1. The padding loop below skips row 0, which only receives the
                    ' -1 marker.
                    NA.Y += 1
                    NA.lY = NA.Y
                    NA.MaxX = 1
                    NA.MaxY = 1
                    MapBlock(.Nodes.Item(Io))
                    For Iy As Integer = 1 To NA.MaxY
                        ' Rows whose column-1 wire code is -8 or -3 get -11 in the end column.
                        ' That value remains only if no -5 is found further along the row.
                        If NA.Wire(1, Iy) = -8 Or NA.Wire(1, Iy) = -3 Then
                            NA.Wire(NA.MaxX + 1, Iy) = -11
                            Dim Encuentra As Boolean = False
                            ' On Exit For, Ix keeps the column where -5 was found, and the fill
                            ' loop starts from that column (Ix + 0).
                            For Ix = 2 To NA.MaxX
                                If NA.Wire(Ix, Iy) = -5 Then
                                    Encuentra = True
                                    Exit For
                                End If
                            Next
                            If Encuentra Then
                                For Ix = Ix + 0 To NA.MaxX + 1
                                    ' From the found column through MaxX + 1, every zero wire and
                                    ' every zero Blk cell becomes -10; then the end column is set
                                    ' to -8.
                                    If NA.Wire(Ix, Iy) = 0 Then NA.Wire(Ix, Iy) = -10
                                    If NA.Blk(Ix, Iy) = 0 Then NA.Blk(Ix, Iy) = -10
                                Next
                                NA.Wire(NA.MaxX + 1, Iy) = -8
                            End If
                        Else
                            ' For other rows, empty Blk cells are filled from MaxX leftward until
                            ' the first non-zero Blk. For example, with MaxX = 5 and Blk non-zero
                            ' only up to column 2, columns 5, 4 and 3 get wire -5 and Blk -10.
                            NA.Wire(NA.MaxX + 1, Iy) = -8
                            For Ix = NA.MaxX To 0 Step -1
                                If NA.Blk(Ix, Iy) = 0 Then
                                    NA.Wire(Ix, Iy) = -5
                                    NA.Blk(Ix, Iy) = -10
                                Else
                                    Exit For
                                End If
                            Next
                        End If
                    Next
                    ' After the mirror copy below, this marker lands at Bk.Blk(0, 0), replacing
                    ' the 0 set earlier.
                    NA.Blk(NA.MaxX, 0) = -1
                    For Iy As Integer = 0 To NA.MaxY
                        ' The copy is mirrored, and Wire is shifted by one. With MaxX = 3, Bk.Blk
                        ' columns 0..3 take NA.Blk columns 3..0, and Bk.Wire columns 0..3 take
                        ' NA.Wire columns 4..1.
                        For Ix = 0 To NA.MaxX + 0
                            Bk.Blk(Ix, Iy) = NA.Blk(NA.MaxX - Ix + 0, Iy)
                            Bk.Prop(Ix, Iy) = NA.Prop(NA.MaxX - Ix + 0, Iy)
                            Bk.Wire(Ix, Iy) = NA.Wire(NA.MaxX - Ix + 1, Iy)
                        Next
                        ' When the inner For finishes, Ix equals MaxX + 1, so this extra wire
                        ' column receives NA.Wire(0, Iy). Each wire row is therefore one entry
                        ' wider than Blk.
                        Bk.Wire(Ix, Iy) = NA.Wire(NA.MaxX - Ix + 0 + 1, Iy)
                    Next
                    ' Alto counts rows 0 through MaxY, and Ancho counts the Blk columns 0 through
                    ' MaxX.
                    Bk.Alto = NA.MaxY + 1
                    Bk.Ancho = NA.MaxX + 1
                    Rtn.Add(Bk)
                End If
            Next
        End With
        Return Rtn
    End Function

End Class
