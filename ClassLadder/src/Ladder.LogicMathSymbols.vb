' Draws ladder-diagram symbols straight onto the surface of the grid control dgvLdr. Each symbol
' fits a cell given by its corners X1,Y1 to X2,Y2, and every method draws wire stubs at Y1+40 from
' X1 and to X2 so neighbouring cells meet on one rung line. Contact and coil methods (ST, STN, LD,
' LDT, LDN, R, S) have a monitor step. It runs when _MonitorOn is set and the cell's CL.Mon.Value
' is not Nothing: MonData supplies the text and colour, the text is centred under the symbol, and
' the symbol is stroked in that colour while the wires stay in _Color. Methods that take a Pen
' change its Width and sometimes its Color, and leave it changed for the caller.
Imports System.Drawing.Drawing2D
Imports System.ComponentModel

Partial Public Class Ladder
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Draws a downward arrow from Y1+25 to Y2-25 along X1+35, so its length follows the cell
    ''' height. The rung line is broken between X1+27 and X1+43 around the arrow. Setting Width
    ''' changes the caller's pen.
    ''' </summary>
    Private Sub Draw_FT(ByVal Pn As Pen, ByVal X1 As Int32, ByVal Y1 As Int32, ByVal X2 As Int32, ByVal Y2 As Int32)
        With dgvLdr
            Pn.Width = 2
            ' The Graphics from CreateGraphics draws straight onto the grid's surface, so the next
            ' repaint of the grid erases the stroke.
            Using G As Graphics = .CreateGraphics
                G.DrawLine(Pn, X1 + 35, Y1 + 25, X1 + 35, Y2 - 25)
                G.DrawLine(Pn, X1 + 34, Y2 - 25, X1 + 41, Y2 - 33)
                G.DrawLine(Pn, X1 + 28, Y2 - 33, X1 + 35, Y2 - 25)
                G.DrawLine(Pn, X1, Y1 + 40, X1 + 27, Y1 + 40)
                G.DrawLine(Pn, X1 + 43, Y1 + 40, X2, Y1 + 40)
            End Using
        End With
    End Sub

    ''' <summary>
    ''' Draws a 50×37 box from X1+10 to X1+60 with "NOT" inside. The stubs run from X1 to X1+10 and
    ''' from X2-10 to X2, so the box meets both only when X2 = X1+70; for example, X1=100 and X2=170
    ''' give stubs 100–110 and 160–170 around a box at 110–160.
    ''' </summary>
    Private Sub Draw_NOT(ByVal Pn As Pen, ByVal X1 As Int32, ByVal Y1 As Int32, ByVal X2 As Int32, ByVal Y2 As Int32)
        With dgvLdr
            Pn.Width = 2
            .CreateGraphics.DrawRectangle(Pn, X1 + 10, Y1 + 27, 50, 37)
            .CreateGraphics.DrawString("NOT", New Font("Arial", 8), _Brsh, X1 + 19, Y1 + 38)
            .CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X1 + 10, Y1 + 40)
            .CreateGraphics.DrawLine(Pn, X2 - 10, Y1 + 40, X2, Y1 + 40)
        End With
    End Sub

    ''' <summary>
    ''' Uses the same box and stubs as the other function blocks but is only 32 tall, with the input
    ''' line at X1+35 entering the top edge. Two short strokes at Y1+40 and Y1+44 sit left of the
    ''' "XOR" text.
    ''' </summary>
    Private Sub Draw_XOR(ByVal Pn As Pen, ByVal X1 As Int32, ByVal Y1 As Int32, ByVal X2 As Int32, ByVal Y2 As Int32)
        With dgvLdr
            Pn.Width = 2
            .CreateGraphics.DrawRectangle(Pn, X1 + 10, Y1 + 27, 50, 32)
            .CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X1 + 10, Y1 + 40)
            .CreateGraphics.DrawLine(Pn, X2 - 10, Y1 + 40, X2, Y1 + 40)
            .CreateGraphics.DrawLine(Pn, X1 + 35, Y1 + 15, X1 + 35, Y1 + 27)
            .CreateGraphics.DrawLine(Pn, X1 + 20, Y1 + 40, X1 + 25, Y1 + 40)
            .CreateGraphics.DrawLine(Pn, X1 + 20, Y1 + 40 + 4, X1 + 25, Y1 + 40 + 4)
            .CreateGraphics.DrawString("XOR", New Font("Arial", 8), Brushes.Black, X1 + 30, Y1 + 35)
        End With
    End Sub

    ''' <summary>
    ''' Draws a coil: two 90° arcs of one 27-pixel circle, one centred on 180° and one on 0°. They
    ''' form the left and right sides, between X1+27 and X1+54, and the wires stop and resume there.
    ''' </summary>
    Private Sub Draw_ST(ByVal X1 As Int32, ByVal Y1 As Int32, ByVal X2 As Int32, ByVal Y2 As Int32, ByVal CL As S_CllLnk)
        Dim Pn As Pen = New Pen(_Color, 2)
        ' And evaluates both operands; the block runs only when monitoring is on and a value is
        ' present.
        If Not IsNothing(CL.Mon.Value) And _MonitorOn Then
            ' Passing LD makes MonData set Y to 55, so the value text is drawn 55 pixels below the
            ' cell top, beneath the coil.
            Dim Monr = MonData(E_DrawAs.LD, CL)
            Dim MonFnt As New Font("Arial", 9)
            Dim SMed As SizeF
            SMed = dgvLdr.CreateGraphics.MeasureString(Monr.Rta, MonFnt)
            Pn.Color = Monr.Clr
            ' Centres the text in the cell width. For X1=0, X2=70 and a 10-pixel-wide string, X =
            ' (70-0-10)/2 = 30. The Single result is rounded to Int32 on assignment.
            Monr.X = (X2 - X1 - SMed.Width) / 2
            dgvLdr.CreateGraphics.DrawString(Monr.Rta, MonFnt, Brushes.DarkGoldenrod, X1 + Monr.X, Y1 + Monr.Y)
            MonFnt.Dispose()
        End If
        With dgvLdr
            ' The arcs are stroked at width 3 in the monitor colour when one was set. Colour and
            ' width are then reset so the wires always use _Color.
            Pn.Width = 3
            .CreateGraphics.DrawArc(Pn, X1 + 27, Y1 + 27, 27, 27, 135, 90)
            .CreateGraphics.DrawArc(Pn, X1 + 27, Y1 + 27, 27, 27, 315, 90)

            Pn.Width = 2
            Pn.Color = _Color
            .CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X1 + 27, Y1 + 40)
            .CreateGraphics.DrawLine(Pn, X1 + 53, Y1 + 40, X2, Y1 + 40)
        End With
        ' The pen is created in this method, so it is disposed here.
        Pn.Dispose()
    End Sub

    ''' <summary>
    ''' Same coil as Draw_ST plus a slash through it.
    ''' </summary>
    Private Sub Draw_STN(ByVal X1 As Int32, ByVal Y1 As Int32, ByVal X2 As Int32, ByVal Y2 As Int32, ByVal CL As S_CllLnk)
        Dim Pn As Pen = New Pen(_Color, 2)

        If Not IsNothing(CL.Mon.Value) And _MonitorOn Then
            Dim Monr = MonData(E_DrawAs.LD, CL)
            Dim MonFnt As New Font("Arial", 9)
            Dim SMed As SizeF
            SMed = dgvLdr.CreateGraphics.MeasureString(Monr.Rta, MonFnt)
            ' The colour depends only on whether the text is "0". A non-zero value gets _ColorMonr
            ' even when Mon.IsGood is false, so the gray from MonData never shows here.
            If Monr.Rta = "0" Then Pn.Color = _Color Else Pn.Color = _ColorMonr
            Monr.X = (X2 - X1 - SMed.Width) / 2
            dgvLdr.CreateGraphics.DrawString(Monr.Rta, MonFnt, Brushes.DarkGoldenrod, X1 + Monr.X, Y1 + Monr.Y)
        End If
        With dgvLdr
            Pn.Width = 3
            .CreateGraphics.DrawArc(Pn, X1 + 27, Y1 + 27, 27, 27, 135, 90)
            .CreateGraphics.DrawArc(Pn, X1 + 27, Y1 + 27, 27, 27, 315, 90)

            Pn.Width = 2
            Pn.Color = _Color
            .CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X1 + 27, Y1 + 40)
            .CreateGraphics.DrawLine(Pn, X1 + 53, Y1 + 40, X2, Y1 + 40)
            ' Slash from upper right (X1+45,Y1+30) to lower left (X1+35,Y1+50), drawn in _Color at
            ' width 2.
            .CreateGraphics.DrawLine(Pn, X1 + 45, Y1 + 30, X1 + 35, Y1 + 50)
        End With
    End Sub

    ''' <summary>
    ''' Text, stroke colour and text offset for one monitored value. Callers overwrite X with their
    ''' own centring, and only Y is used from MonData's placement.
    ''' </summary>
    Private Structure S_MonPrint
        Dim Rta As String
        Dim Clr As Color
        Dim X As Int32
        Dim Y As Int32
    End Structure

    ''' <summary>
    ''' Builds the monitor display for a cell. The text is the raw Mon.Value. The colour is gray
    ''' when Mon.IsGood is false; otherwise it is _ColorMonr for any value other than "0" and _Color
    ''' for "0". No branch of the Talla select assigns anything, so the result depends only on
    ''' IsGood and Value.
    ''' </summary>
    Private Function MonData(ByVal DrawStyle As E_DrawAs, ByVal CL As S_CllLnk) As S_MonPrint
        Dim Rtn As S_MonPrint

        Rtn.Rta = CL.Mon.Value

        If CL.Mon.IsGood Then
            If CL.Mon.Value <> "0" Then Rtn.Clr = _ColorMonr Else Rtn.Clr = _Color
            Select Case CL.Mon.Talla
                Case E_Tipo_a_leer.Bit
                Case E_Tipo_a_leer.Word
                Case E_Tipo_a_leer.Flt
                Case E_Tipo_a_leer.DWord
            End Select
        Else
            Rtn.Clr = Color.Gray
        End If
        ' X gets a default of 5, which each caller here replaces with a centred offset.
        Rtn.X = 5

        ' Only LD and LDN set Y, to 55. Every other style leaves Y at zero, which is why Draw_R
        ' and Draw_S put their text at a fixed Y1+55. _PID, _SER and _EXE also write the style to
        ' the debug output.
        Select Case DrawStyle
            Case E_DrawAs._ADD
            Case E_DrawAs._SUB
            Case E_DrawAs._LDT
            Case E_DrawAs.LD : Rtn.Y = 55
            Case E_DrawAs.LDN : Rtn.Y = 55
            Case E_DrawAs._MUL
            Case E_DrawAs._DIV
            Case E_DrawAs._SCALE
            Case E_DrawAs._DEC
            Case E_DrawAs._INC
            Case E_DrawAs._CDEC
            Case E_DrawAs._PID
                Debug.Print(DrawStyle)
            Case E_DrawAs._SER
                Debug.Print(DrawStyle)
            Case E_DrawAs._EXE
                Debug.Print(DrawStyle)
            Case E_DrawAs.DIRECTO
            Case E_DrawAs._CMP
            Case E_DrawAs._GE
            Case E_DrawAs._LE
            Case E_DrawAs._NE
            Case E_DrawAs._EQU
            Case E_DrawAs._OR
            Case E_DrawAs._AND
        End Select

        Return Rtn

    End Function

    ''' <summary>
    ''' Draws a normally open contact: two vertical bars at X1+30 and X1+40 from Y1+25 to Y1+55,
    ''' with the rung wire broken in the 10-pixel gap between them.
    ''' </summary>
    Private Sub Draw_LD(ByVal X1 As Int32, ByVal Y1 As Int32, ByVal X2 As Int32, ByVal Y2 As Int32, ByVal CL As S_CllLnk)
        Dim Pn As Pen = New Pen(_Color, 2)
        If Not IsNothing(CL.Mon.Value) And _MonitorOn Then
            Dim Monr = MonData(E_DrawAs.LD, CL)
            Dim MonFnt As New Font("Arial", 9)
            Dim SMed As SizeF
            SMed = dgvLdr.CreateGraphics.MeasureString(Monr.Rta, MonFnt)
            Pn.Color = Monr.Clr
            Monr.X = (X2 - X1 - SMed.Width) / 2
            dgvLdr.CreateGraphics.DrawString(Monr.Rta, MonFnt, Brushes.DarkGoldenrod, X1 + Monr.X, Y1 + Monr.Y)
        End If
        With dgvLdr
            ' Saves the monitor colour before Pn is reset for the wires. The bars can then be
            ' drawn in it afterwards. With monitoring off this is just _Color.
            Dim MonClr As Color = Pn.Color
            Pn.Width = 2
            Pn.Color = _Color
            .CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X1 + 30, Y1 + 40)
            .CreateGraphics.DrawLine(Pn, X1 + 40, Y1 + 40, X2, Y1 + 40)
            Pn.Width = 3
            Pn.Color = MonClr
            .CreateGraphics.DrawLine(Pn, X1 + 30, Y1 + 25, X1 + 30, Y1 + 55)
            .CreateGraphics.DrawLine(Pn, X1 + 40, Y1 + 25, X1 + 40, Y1 + 55)
        End With
    End Sub

    ''' <summary>
    ''' Contact with a small clock mark below it: a 15-pixel circle at Y1+55 with two hand strokes.
    ''' </summary>
    Private Sub Draw_LDT(ByVal X1 As Int32, ByVal Y1 As Int32, ByVal X2 As Int32, ByVal Y2 As Int32, ByVal CL As S_CllLnk)
        Dim Pn As Pen = New Pen(_Color, 2)
        If Not IsNothing(CL.Mon.Value) And _MonitorOn Then
            ' MonData gives no Y for _LDT, so Y stays 0 and the text lands at Y1-1, above the
            ' contact rather than below it.
            Dim Monr = MonData(E_DrawAs._LDT, CL)
            ' Keeps only the lowest bit of the value: "6" becomes "0" and "7" becomes "1". Text
            ' that CInt cannot convert throws here.
            Monr.Rta = (CInt(Monr.Rta) And 1).ToString
            Dim MonFnt As New Font("Arial", 9)
            Dim SMed As SizeF
            SMed = dgvLdr.CreateGraphics.MeasureString(Monr.Rta, MonFnt)
            Pn.Color = Monr.Clr
            Monr.X = (X2 - X1 - SMed.Width) / 2
            dgvLdr.CreateGraphics.DrawString(Monr.Rta, MonFnt, Brushes.DarkGoldenrod, X1 + Monr.X, Y1 + Monr.Y - 1)
        End If
        With dgvLdr
            ' The clock mark uses the pen before any reset, at width 2 in the monitor colour. The
            ' bars below are drawn after Color is set to _Color, so here only the clock shows the
            ' monitor state.
            .CreateGraphics.DrawArc(Pn, X1 + 40, Y1 + 55, 15, 15, 0, 360)
            .CreateGraphics.DrawLine(Pn, X1 + 48, Y1 + 57, X1 + 48, Y1 + 64)
            .CreateGraphics.DrawLine(Pn, X1 + 48, Y1 + 63, X1 + 48 + 4, Y1 + 63)

            Pn.Width = 2
            Pn.Color = _Color
            .CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X1 + 30, Y1 + 40)
            .CreateGraphics.DrawLine(Pn, X1 + 40, Y1 + 40, X2, Y1 + 40)
            Pn.Width = 3
            .CreateGraphics.DrawLine(Pn, X1 + 30, Y1 + 25, X1 + 30, Y1 + 55)
            .CreateGraphics.DrawLine(Pn, X1 + 40, Y1 + 25, X1 + 40, Y1 + 55)
        End With
    End Sub

    ''' <summary>
    ''' Normally closed contact: the same bars as Draw_LD plus a diagonal across the gap.
    ''' </summary>
    Private Sub Draw_LDN(ByVal X1 As Int32, ByVal Y1 As Int32, ByVal X2 As Int32, ByVal Y2 As Int32, ByVal CL As S_CllLnk)
        Dim Pn As Pen = New Pen(_Color, 2)

        If Not IsNothing(CL.Mon.Value) And _MonitorOn Then
            Dim Monr = MonData(E_DrawAs.LD, CL)
            Dim MonFnt As New Font("Arial", 9)
            Dim SMed As SizeF
            SMed = dgvLdr.CreateGraphics.MeasureString(Monr.Rta, MonFnt)
            Pn.Color = Monr.Clr
            Monr.X = (X2 - X1 - SMed.Width) / 2
            dgvLdr.CreateGraphics.DrawString(Monr.Rta, MonFnt, Brushes.DarkGoldenrod, X1 + Monr.X, Y1 + Monr.Y)
        End If
        With dgvLdr
            Dim MonClr As Color = Pn.Color
            Pn.Width = 2
            Pn.Color = _Color
            .CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X1 + 30, Y1 + 40)
            .CreateGraphics.DrawLine(Pn, X1 + 40, Y1 + 40, X2, Y1 + 40)
            ' The diagonal runs from the lower left of the gap (X1+30,Y1+50) to the upper right
            ' (X1+40,Y1+30), in _Color at width 2.
            .CreateGraphics.DrawLine(Pn, X1 + 30, Y1 + 50, X1 + 40, Y1 + 30)
            Pn.Width = 3
            Pn.Color = MonClr
            .CreateGraphics.DrawLine(Pn, X1 + 30, Y1 + 25, X1 + 30, Y1 + 55)
            .CreateGraphics.DrawLine(Pn, X1 + 40, Y1 + 25, X1 + 40, Y1 + 55)
        End With
    End Sub

    ''' <summary>
    ''' Coil marked "R", drawn with the caller's pen. When monitoring is on, the pen's colour is
    ''' replaced for the arcs, and the method leaves it at width 2 and _Color.
    ''' </summary>
    Private Sub Draw_R(ByVal Pn As Pen, ByVal X1 As Int32, ByVal Y1 As Int32, ByVal X2 As Int32, ByVal Y2 As Int32, ByVal CL As S_CllLnk)
        If Not IsNothing(CL.Mon.Value) And _MonitorOn Then
            Dim Monr = MonData(E_DrawAs._R, CL)
            Dim MonFnt As New Font("Arial", 9)
            Dim SMed As SizeF
            SMed = dgvLdr.CreateGraphics.MeasureString(Monr.Rta, MonFnt)
            Pn.Color = Monr.Clr
            Monr.X = (X2 - X1 - SMed.Width) / 2
            ' The text offset is a fixed 55 because MonData leaves Y at 0 for _R.
            dgvLdr.CreateGraphics.DrawString(Monr.Rta, MonFnt, Brushes.DarkGoldenrod, X1 + Monr.X, Y1 + 55)
        End If
        With dgvLdr
            Pn.Width = 3
            .CreateGraphics.DrawArc(Pn, X1 + 27, Y1 + 27, 27, 27, 135, 90)
            .CreateGraphics.DrawArc(Pn, X1 + 27, Y1 + 27, 27, 27, 315, 90)

            Pn.Width = 2
            Pn.Color = _Color
            .CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X1 + 27, Y1 + 40)
            .CreateGraphics.DrawLine(Pn, X1 + 53, Y1 + 40, X2, Y1 + 40)
            ' The letter sits at X1+34, inside the coil circle that spans X1+27 to X1+54.
            .CreateGraphics.DrawString("R", New Font("Arial", 10, FontStyle.Bold), _Brsh, X1 + 34, Y1 + 32)
        End With
    End Sub

    ''' <summary>
    ''' Coil marked "S". It matches Draw_R apart from the letter and the style passed to MonData,
    ''' and it leaves the caller's pen at width 2 and _Color in the same way.
    ''' </summary>
    Private Sub Draw_S(ByVal Pn As Pen, ByVal X1 As Int32, ByVal Y1 As Int32, ByVal X2 As Int32, ByVal Y2 As Int32, ByVal CL As S_CllLnk)
        If Not IsNothing(CL.Mon.Value) And _MonitorOn Then
            Dim Monr = MonData(E_DrawAs._S, CL)
            Dim MonFnt As New Font("Arial", 9)
            Dim SMed As SizeF
            SMed = dgvLdr.CreateGraphics.MeasureString(Monr.Rta, MonFnt)
            Pn.Color = Monr.Clr
            Monr.X = (X2 - X1 - SMed.Width) / 2
            dgvLdr.CreateGraphics.DrawString(Monr.Rta, MonFnt, Brushes.DarkGoldenrod, X1 + Monr.X, Y1 + 55)
        End If
        With dgvLdr
            Pn.Width = 3
            .CreateGraphics.DrawArc(Pn, X1 + 27, Y1 + 27, 27, 27, 135, 90)
            .CreateGraphics.DrawArc(Pn, X1 + 27, Y1 + 27, 27, 27, 315, 90)

            Pn.Width = 2
            Pn.Color = _Color
            .CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X1 + 27, Y1 + 40)
            .CreateGraphics.DrawLine(Pn, X1 + 53, Y1 + 40, X2, Y1 + 40)
            .CreateGraphics.DrawString("S", New Font("Arial", 10, FontStyle.Bold), _Brsh, X1 + 34, Y1 + 32)
        End With
    End Sub

    ''' <summary>
    ''' Function box with an input line entering the top edge at X1+35, the box's centre (X1+10+25).
    ''' A plus sign is drawn centred near (X1+35,Y1+45).
    ''' </summary>
    Private Sub Draw_ADD(ByVal Pn As Pen, ByVal X1 As Int32, ByVal Y1 As Int32, ByVal X2 As Int32, ByVal Y2 As Int32)
        With dgvLdr
            Pn.Width = 2
            .CreateGraphics.DrawRectangle(Pn, X1 + 10, Y1 + 27, 50, 37)
            .CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X1 + 10, Y1 + 40)
            .CreateGraphics.DrawLine(Pn, X2 - 10, Y1 + 40, X2, Y1 + 40)
            .CreateGraphics.DrawLine(Pn, X1 + 35, Y1 + 15, X1 + 35, Y1 + 27)
            .CreateGraphics.DrawLine(Pn, X1 + 30, Y1 + 45, X1 + 40, Y1 + 45)
            .CreateGraphics.DrawLine(Pn, X1 + 35, Y1 + 39, X1 + 35, Y1 + 51)
        End With
    End Sub

    ''' <summary>
    ''' Same box as Draw_ADD but with only the horizontal stroke at Y1+45, forming a minus.
    ''' </summary>
    Private Sub Draw_SUB(ByVal Pn As Pen, ByVal X1 As Int32, ByVal Y1 As Int32, ByVal X2 As Int32, ByVal Y2 As Int32)
        With dgvLdr
            Pn.Width = 2
            .CreateGraphics.DrawRectangle(Pn, X1 + 10, Y1 + 27, 50, 37)
            .CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X1 + 10, Y1 + 40)
            .CreateGraphics.DrawLine(Pn, X2 - 10, Y1 + 40, X2, Y1 + 40)
            .CreateGraphics.DrawLine(Pn, X1 + 35, Y1 + 15, X1 + 35, Y1 + 27)
            .CreateGraphics.DrawLine(Pn, X1 + 30, Y1 + 45, X1 + 40, Y1 + 45)
        End With
    End Sub

    ''' <summary>
    ''' Same box with a single rising diagonal from (X1+30,Y1+50) to (X1+40,Y1+40).
    ''' </summary>
    Private Sub Draw_DIV(ByVal Pn As Pen, ByVal X1 As Int32, ByVal Y1 As Int32, ByVal X2 As Int32, ByVal Y2 As Int32)
        With dgvLdr
            Pn.Width = 2
            .CreateGraphics.DrawRectangle(Pn, X1 + 10, Y1 + 27, 50, 37)
            .CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X1 + 10, Y1 + 40)
            .CreateGraphics.DrawLine(Pn, X2 - 10, Y1 + 40, X2, Y1 + 40)
            .CreateGraphics.DrawLine(Pn, X1 + 35, Y1 + 15, X1 + 35, Y1 + 27)
            .CreateGraphics.DrawLine(Pn, X1 + 30, Y1 + 50, X1 + 40, Y1 + 40)
        End With
    End Sub

    ''' <summary>
    ''' Same box with both diagonals of the 10×10 square at X1+30..X1+40, Y1+40..Y1+50, forming an
    ''' X.
    ''' </summary>
    Private Sub Draw_MUL(ByVal Pn As Pen, ByVal X1 As Int32, ByVal Y1 As Int32, ByVal X2 As Int32, ByVal Y2 As Int32)
        With dgvLdr
            Pn.Width = 2
            .CreateGraphics.DrawRectangle(Pn, X1 + 10, Y1 + 27, 50, 37)
            .CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X1 + 10, Y1 + 40)
            .CreateGraphics.DrawLine(Pn, X2 - 10, Y1 + 40, X2, Y1 + 40)
            .CreateGraphics.DrawLine(Pn, X1 + 35, Y1 + 15, X1 + 35, Y1 + 27)
            .CreateGraphics.DrawLine(Pn, X1 + 30, Y1 + 50, X1 + 40, Y1 + 40)
            .CreateGraphics.DrawLine(Pn, X1 + 30, Y1 + 40, X1 + 40, Y1 + 50)
        End With
    End Sub

    ''' <summary>
    ''' Same box with the text "mod" in DarkGray near the top edge instead of a stroked glyph.
    ''' </summary>
    Private Sub Draw_MOD(ByVal Pn As Pen, ByVal X1 As Int32, ByVal Y1 As Int32, ByVal X2 As Int32, ByVal Y2 As Int32)
        With dgvLdr
            Pn.Width = 2
            .CreateGraphics.DrawRectangle(Pn, X1 + 10, Y1 + 27, 50, 37)
            .CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X1 + 10, Y1 + 40)
            .CreateGraphics.DrawLine(Pn, X2 - 10, Y1 + 40, X2, Y1 + 40)
            .CreateGraphics.DrawLine(Pn, X1 + 35, Y1 + 15, X1 + 35, Y1 + 27)
            .CreateGraphics.DrawString("mod", New Font("Arial", 8), Brushes.DarkGray, X1 + 25, Y1 + 27)
        End With
    End Sub

    ''' <summary>
    ''' A taller 45-pixel box holds a 20-pixel square and a 10-pixel square joined corner to corner
    ''' by two thin lines. The "×" and "/" marks go at the cell's top-left corner.
    ''' </summary>
    Private Sub Draw_SCALE(ByVal Pn As Pen, ByVal X1 As Int32, ByVal Y1 As Int32, ByVal X2 As Int32, ByVal Y2 As Int32)
        With dgvLdr
            Pn.Width = 2
            .CreateGraphics.DrawRectangle(Pn, X1 + 10, Y1 + 27, 50, 45)
            .CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X1 + 10, Y1 + 40)
            .CreateGraphics.DrawLine(Pn, X2 - 10, Y1 + 40, X2, Y1 + 40)
            .CreateGraphics.DrawRectangle(Pn, X1 + 15, Y1 + 32, 20, 20)
            .CreateGraphics.DrawRectangle(Pn, X1 + 43, Y1 + 55, 10, 10)
            ' Width is set to 1 for the two joining lines and is not restored, so the caller's pen
            ' comes back at width 1.
            Pn.Width = 1
            .CreateGraphics.DrawLine(Pn, X1 + 15, Y1 + 52, X1 + 43, Y1 + 65)
            .CreateGraphics.DrawLine(Pn, X1 + 35, Y1 + 32, X1 + 53, Y1 + 55)
            .CreateGraphics.DrawString("×", New Font("Arial", 10), _Brsh, X1 + 0, Y1 + 0)
            .CreateGraphics.DrawString("/", New Font("Arial", 10), _Brsh, X1 + 0, Y1 + 10)
        End With
    End Sub

    ''' <summary>
    ''' Box with two input arrows on top: a down arrow at X1+29 with its head at Y1+27, and an up
    ''' arrow at X1+41 with its head at Y1+15. The label "-1" goes inside.
    ''' </summary>
    Private Sub Draw_DEC(ByVal Pn As Pen, ByVal X1 As Int32, ByVal Y1 As Int32, ByVal X2 As Int32, ByVal Y2 As Int32)
        With dgvLdr
            Pn.Width = 2
            .CreateGraphics.DrawRectangle(Pn, X1 + 10, Y1 + 27, 50, 37)
            .CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X1 + 10, Y1 + 40)
            .CreateGraphics.DrawLine(Pn, X2 - 10, Y1 + 40, X2, Y1 + 40)
            .CreateGraphics.DrawLine(Pn, X1 + 29, Y1 + 15, X1 + 29, Y1 + 27)
            .CreateGraphics.DrawLine(Pn, X1 + 23, Y1 + 21, X1 + 29, Y1 + 27)
            .CreateGraphics.DrawLine(Pn, X1 + 34, Y1 + 21, X1 + 28, Y1 + 27)

            .CreateGraphics.DrawLine(Pn, X1 + 41, Y1 + 15, X1 + 41, Y1 + 27)
            .CreateGraphics.DrawLine(Pn, X1 + 36, Y1 + 20, X1 + 40, Y1 + 16)
            .CreateGraphics.DrawLine(Pn, X1 + 45, Y1 + 20, X1 + 40, Y1 + 15)
            .CreateGraphics.DrawString("-1", New Font("Arial", 10), _Brsh, X1 + 25, Y1 + 37)
        End With
    End Sub

    ''' <summary>
    ''' Same strokes as Draw_DEC; only the label inside the box differs, "+1" instead of "-1".
    ''' </summary>
    Private Sub Draw_INC(ByVal Pn As Pen, ByVal X1 As Int32, ByVal Y1 As Int32, ByVal X2 As Int32, ByVal Y2 As Int32)
        With dgvLdr
            Pn.Width = 2
            .CreateGraphics.DrawRectangle(Pn, X1 + 10, Y1 + 27, 50, 37)
            .CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X1 + 10, Y1 + 40)
            .CreateGraphics.DrawLine(Pn, X2 - 10, Y1 + 40, X2, Y1 + 40)
            .CreateGraphics.DrawLine(Pn, X1 + 29, Y1 + 15, X1 + 29, Y1 + 27)
            .CreateGraphics.DrawLine(Pn, X1 + 23, Y1 + 21, X1 + 29, Y1 + 27)
            .CreateGraphics.DrawLine(Pn, X1 + 34, Y1 + 21, X1 + 28, Y1 + 27)

            .CreateGraphics.DrawLine(Pn, X1 + 41, Y1 + 15, X1 + 41, Y1 + 27)
            .CreateGraphics.DrawLine(Pn, X1 + 36, Y1 + 20, X1 + 40, Y1 + 16)
            .CreateGraphics.DrawLine(Pn, X1 + 45, Y1 + 20, X1 + 40, Y1 + 15)
            .CreateGraphics.DrawString("+1", New Font("Arial", 10), _Brsh, X1 + 25, Y1 + 37)
        End With
    End Sub

    ''' <summary>
    ''' Same box and arrow pair as Draw_DEC and Draw_INC, with four 8-point labels inside instead of
    ''' one.
    ''' </summary>
    Private Sub Draw_CDEC(ByVal Pn As Pen, ByVal X1 As Int32, ByVal Y1 As Int32, ByVal X2 As Int32, ByVal Y2 As Int32)
        With dgvLdr
            Pn.Width = 2
            .CreateGraphics.DrawRectangle(Pn, X1 + 10, Y1 + 27, 50, 37)
            .CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X1 + 10, Y1 + 40)
            .CreateGraphics.DrawLine(Pn, X2 - 10, Y1 + 40, X2, Y1 + 40)
            .CreateGraphics.DrawLine(Pn, X1 + 29, Y1 + 15, X1 + 29, Y1 + 27)
            .CreateGraphics.DrawLine(Pn, X1 + 23, Y1 + 21, X1 + 29, Y1 + 27)
            .CreateGraphics.DrawLine(Pn, X1 + 34, Y1 + 21, X1 + 28, Y1 + 27)

            .CreateGraphics.DrawLine(Pn, X1 + 41, Y1 + 15, X1 + 41, Y1 + 27)
            .CreateGraphics.DrawLine(Pn, X1 + 36, Y1 + 20, X1 + 40, Y1 + 16)
            .CreateGraphics.DrawLine(Pn, X1 + 45, Y1 + 20, X1 + 40, Y1 + 15)
            ' One font serves all four labels. "-1" and "-0" go on the right at Y1+27 and Y1+49,
            ' and "1" and "0" go on the left in DarkGray at the same heights.
            Dim Fuente = New Font("Arial", 8)
            .CreateGraphics.DrawString("-1", Fuente, _Brsh, X1 + 35, Y1 + 27)
            .CreateGraphics.DrawString("-0", Fuente, _Brsh, X1 + 35, Y1 + 49)
            .CreateGraphics.DrawString("1", Fuente, Brushes.DarkGray, X1 + 10, Y1 + 27)
            .CreateGraphics.DrawString("0", Fuente, Brushes.DarkGray, X1 + 10, Y1 + 49)
        End With
    End Sub
End Class
