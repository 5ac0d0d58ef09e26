' Draws ladder-diagram symbols for comparison, call, jump, return, end, timer and counter
' instructions directly onto the dgvLdr grid surface. Each routine takes a cell's corner X1,Y1 and
' right edge X2, and places lines, boxes and labels at fixed pixel offsets from X1,Y1. The
' horizontal wire is drawn at Y1+40 in every routine, so neighbouring cells join up. Routines that
' take a Pen draw with the caller's pen and change its width, dash style or end cap on that same
' object, so those settings stay on it after the call. The four routines that take an S_CllLnk
' build their own pen from _Color instead. When monitoring is on and the cell has a monitored
' value, they use the color from MonData, and they dispose the pen when done.
Imports System.Xml.Serialization
Imports System.IO 'StringWriter
Imports System.Runtime.Serialization.Formatters.Binary
Imports ClassLadder.modGlobal

Partial Public Class Ladder
	Inherits System.Windows.Forms.UserControl

#Region "DRAWING"

#End Region


#Region "DRAW LAD ELEMENT"

	' ###########################################################################
	'   DRAW LT INSTRUCTION
	Private Sub Draw_LT(ByVal Pn As Pen, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)
		With Me.dgvLdr
			' Pn is a reference to the caller's pen, so resetting Width to 2 here changes it for
			' the caller too. Each Pen-taking routine starts this way because earlier routines may
			' have left the pen at 1 px.
			Pn.Width = 2

			' This routine creates one Graphics and one Font, and the Using block disposes both
			' when drawing ends. The routines below call CreateGraphics for each stroke instead.
			Using G As Graphics = .CreateGraphics(), F As New Font("Arial", 8)
				' Flag
				G.DrawLine(Pn, X1 + 15, Y1 + 45, X1 + 30, Y1 + 35)
				' The two strokes meet at X1+15,Y1+45 and open to the right, with tips 10 px above
				' and below that point, forming a less-than sign.
				G.DrawLine(Pn, X1 + 15, Y1 + 45, X1 + 30, Y1 + 55)

				' Box
				G.DrawRectangle(Pn, X1 + 5, Y1 + 28, 60, 37)

				' Link
				G.DrawLine(Pn, X1, Y1 + 40, X1 + 5, Y1 + 40)
				' The box spans X1+5 to X1+65 and the right stub runs from X2-5 to X2, so they
				' touch only when X2 is X1+70. For example, X1=100 gives a box edge at 165, which
				' meets the stub when X2=170.
				G.DrawLine(Pn, X2 - 5, Y1 + 40, X2, Y1 + 40)

				' Text
				G.DrawString("LT", F, Brushes.DarkGray, X1 + 35, Y1 + 41)
			End Using
		End With
	End Sub

	' ###########################################################################
	'   DRAW NE INSTRUCTION
	Private Sub Draw_NE(ByVal Pn As Pen, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)
		With Me.dgvLdr
			Pn.Width = 2

			' Flag
			.CreateGraphics.DrawLine(Pn, X1 + 15, Y1 + 45, X1 + 30, Y1 + 45)
			' Two horizontal bars 5 px apart, crossed by the slanted stroke below, form a
			' not-equal sign inside the same box used by Draw_LT.
			.CreateGraphics.DrawLine(Pn, X1 + 15, Y1 + 50, X1 + 30, Y1 + 50)
			.CreateGraphics.DrawLine(Pn, X1 + 20, Y1 + 55, X1 + 25, Y1 + 39)

			' Box
			.CreateGraphics.DrawRectangle(Pn, X1 + 5, Y1 + 28, 60, 37)

			' Link
			.CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X1 + 5, Y1 + 40)
			.CreateGraphics.DrawLine(Pn, X2 - 5, Y1 + 40, X2, Y1 + 40)

			' Text
			.CreateGraphics.DrawString("NE", New Font("Arial", 8), Brushes.DarkGray, X1 + 35, Y1 + 41)
		End With
	End Sub

	' ###########################################################################
	'   DRAW CAL INSTRUCTION
	Private Sub Draw_CAL(ByVal Pn As Pen, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)
		With Me.dgvLdr
			Pn.Width = 2

			' Flag
			.CreateGraphics.DrawLine(Pn, X1 + 25, Y1 + 40, X1 + 25, Y1 + 58)
			' The vertical at X1+25 leaves the wire and runs down to Y1+58. These two strokes form
			' its arrowhead at the lower end.
			.CreateGraphics.DrawLine(Pn, X1 + 20, Y1 + 52, X1 + 24, Y1 + 56)
			.CreateGraphics.DrawLine(Pn, X1 + 25, Y1 + 56, X1 + 29, Y1 + 52)

			' A second arrow at X1+53 points up, back to the wire. The links below leave the wire
			' open between X1+25 and X1+53, so the symbol reads as a detour down and back.
			.CreateGraphics.DrawLine(Pn, X1 + 53, Y1 + 40, X1 + 53, Y1 + 58)
			.CreateGraphics.DrawLine(Pn, X1 + 48, Y1 + 45, X1 + 53, Y1 + 40)
			.CreateGraphics.DrawLine(Pn, X1 + 53, Y1 + 41, X1 + 57, Y1 + 45)

			' Link
			.CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X1 + 25, Y1 + 40)
			' The right link resumes at the top of the returning arrow, X1+53, and runs to X2.
			.CreateGraphics.DrawLine(Pn, X1 + 53, Y1 + 40, X2, Y1 + 40)
		End With
	End Sub
	' ###########################################################################
	' DRAW CALC INSTRUCTION
	Private Sub Draw_CALC(ByVal Pn As Pen, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)
		With Me.dgvLdr
			Pn.Width = 2

			' Flag
			.CreateGraphics.DrawLine(Pn, X1 + 25, Y1 + 40, X1 + 25, Y1 + 58)
			' Same down-and-back arrows as Draw_CAL; the only difference is a label left of the
			' down arrow.
			.CreateGraphics.DrawLine(Pn, X1 + 20, Y1 + 52, X1 + 24, Y1 + 56)
			.CreateGraphics.DrawLine(Pn, X1 + 25, Y1 + 56, X1 + 29, Y1 + 52)

			.CreateGraphics.DrawLine(Pn, X1 + 53, Y1 + 40, X1 + 53, Y1 + 58)
			.CreateGraphics.DrawLine(Pn, X1 + 48, Y1 + 45, X1 + 53, Y1 + 40)
			.CreateGraphics.DrawLine(Pn, X1 + 53, Y1 + 41, X1 + 57, Y1 + 45)

			' Link
			.CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X1 + 25, Y1 + 40)
			' After this link, the label is drawn at X1+10,Y1+43 beside the down arrow. Draw_CALNC
			' has identical geometry and writes 0 instead of 1.
			.CreateGraphics.DrawLine(Pn, X1 + 53, Y1 + 40, X2, Y1 + 40)

			' Text
			.CreateGraphics.DrawString("1", New Font("Arial", 8), Brushes.DarkGray, X1 + 10, Y1 + 43)
		End With
	End Sub
	' ###########################################################################
	' DRAW CALNC INSTRUCTION
	Private Sub Draw_CALNC(ByVal Pn As Pen, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)
		With Me.dgvLdr
			Pn.Width = 2

			' FLag
			.CreateGraphics.DrawLine(Pn, X1 + 25, Y1 + 40, X1 + 25, Y1 + 58)
			.CreateGraphics.DrawLine(Pn, X1 + 20, Y1 + 52, X1 + 24, Y1 + 56)
			.CreateGraphics.DrawLine(Pn, X1 + 25, Y1 + 56, X1 + 29, Y1 + 52)

			.CreateGraphics.DrawLine(Pn, X1 + 53, Y1 + 40, X1 + 53, Y1 + 58)
			.CreateGraphics.DrawLine(Pn, X1 + 48, Y1 + 45, X1 + 53, Y1 + 40)
			.CreateGraphics.DrawLine(Pn, X1 + 53, Y1 + 41, X1 + 57, Y1 + 45)

			' Link
			.CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X1 + 25, Y1 + 40)
			' Same geometry as Draw_CALC, but the label beside the down arrow reads 0.
			.CreateGraphics.DrawLine(Pn, X1 + 53, Y1 + 40, X2, Y1 + 40)

			' Text
			.CreateGraphics.DrawString("0", New Font("Arial", 8), Brushes.DarkGray, X1 + 10, Y1 + 43)
		End With
	End Sub

	' ###########################################################################
	'   DRAW JMP INSTRUCTION
	Private Sub Draw_JMP(ByVal Pn As Pen, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)
		With Me.dgvLdr
			Pn.Width = 2

			' FLag
			.CreateGraphics.DrawLine(Pn, X1 + 25, Y1 + 40, X1 + 25, Y1 + 58)
			' Only the downward arrow is drawn; there is no returning arrow as in the call
			' symbols.
			.CreateGraphics.DrawLine(Pn, X1 + 20, Y1 + 52, X1 + 24, Y1 + 56)
			.CreateGraphics.DrawLine(Pn, X1 + 25, Y1 + 56, X1 + 29, Y1 + 52)

			' Link
			.CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X1 + 25, Y1 + 40)
			' The right link starts at X1+63, leaving the wire open from X1+25 to X1+63 where the
			' path turns down.
			.CreateGraphics.DrawLine(Pn, X1 + 63, Y1 + 40, X2, Y1 + 40)
		End With
	End Sub
	' ###########################################################################
	'   DRAW JMPC INSTRUCTION
	Private Sub Draw_JMPC(ByVal Pn As Pen, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)
		With Me.dgvLdr
			Pn.Width = 2

			' FLag
			.CreateGraphics.DrawLine(Pn, X1 + 25, Y1 + 40, X1 + 25, Y1 + 58)
			.CreateGraphics.DrawLine(Pn, X1 + 20, Y1 + 52, X1 + 24, Y1 + 56)
			.CreateGraphics.DrawLine(Pn, X1 + 25, Y1 + 56, X1 + 29, Y1 + 52)

			' Link
			.CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X1 + 25, Y1 + 40)

			' After the solid left link, the pen is narrowed to 1 px and dotted (1 on, 2 off). The
			' through-path to X2 is therefore drawn dotted, and these settings remain on the
			' caller's pen.
			Pn.Width = 1
			Pn.DashStyle = Drawing2D.DashStyle.Dot
			Pn.DashPattern = New Single() {1, 2}

			' Starting 1 px right of the arrow at X1+25, the dotted run covers the rest of the
			' cell up to X2.
			.CreateGraphics.DrawLine(Pn, X1 + 26, Y1 + 40, X2, Y1 + 40)

			' Text
			.CreateGraphics.DrawString("0", New Font("Arial", 8), Brushes.DarkGray, X1 + 37, Y1 + 26)
			' The labels mark the two paths: 0 above the dotted through-wire and 1 beside the
			' downward arrow. Draw_JMPNC swaps them.
			.CreateGraphics.DrawString("1", New Font("Arial", 8), Brushes.DarkGray, X1 + 8, Y1 + 42)
		End With
	End Sub
	' ###########################################################################
	'   DRAW JMPNC INSTRUCTION
	Private Sub Draw_JMPNC(ByVal Pn As Pen, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)
		With Me.dgvLdr
			Pn.Width = 2

			' FLag
			.CreateGraphics.DrawLine(Pn, X1 + 25, Y1 + 40, X1 + 25, Y1 + 58)
			.CreateGraphics.DrawLine(Pn, X1 + 20, Y1 + 52, X1 + 24, Y1 + 56)
			.CreateGraphics.DrawLine(Pn, X1 + 25, Y1 + 56, X1 + 29, Y1 + 52)

			' Link
			.CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X1 + 25, Y1 + 40)

			' Same switch to a 1 px dotted pen as in Draw_JMPC, and it likewise stays on the
			' caller's pen.
			Pn.Width = 1
			Pn.DashStyle = Drawing2D.DashStyle.Dot
			Pn.DashPattern = New Single() {1, 2}

			.CreateGraphics.DrawLine(Pn, X1 + 26, Y1 + 40, X2, Y1 + 40)

			' Text
			.CreateGraphics.DrawString("1", New Font("Arial", 8), Brushes.DarkGray, X1 + 37, Y1 + 26)
			' The labels are swapped compared with Draw_JMPC: 1 over the dotted through-wire and 0
			' beside the downward arrow.
			.CreateGraphics.DrawString("0", New Font("Arial", 8), Brushes.DarkGray, X1 + 8, Y1 + 42)
		End With
	End Sub

	' ###########################################################################
	'   DRAW RET INSTRUCTION
	Private Sub Draw_RET(ByVal Pn As Pen, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)
		With Me.dgvLdr
			Pn.Width = 2

			' FLag
			.CreateGraphics.DrawLine(Pn, X1 + 25, Y1 + 40, X1 + 25, Y1 + 22)
			' The vertical rises from the wire at Y1+40 to Y1+22, and these strokes put the
			' arrowhead at its top, so it points opposite to the call and jump arrows. No right
			' link is drawn, so the wire stops at X1+25.
			.CreateGraphics.DrawLine(Pn, X1 + 20, Y1 + 27, X1 + 24, Y1 + 23)
			.CreateGraphics.DrawLine(Pn, X1 + 25, Y1 + 23, X1 + 29, Y1 + 27)

			' Link
			.CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X1 + 25, Y1 + 40)

			' Text
			.CreateGraphics.DrawString("RET", New Font("Arial", 8), Brushes.DarkGray, X1 + 30, Y1 + 25)
		End With
	End Sub

	' ###########################################################################
	'   DRAW RETC INSTRUCTION
	Private Sub Draw_RETC(ByVal Pn As Pen, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)
		With Me.dgvLdr
			Pn.Width = 2

			' FLag
			.CreateGraphics.DrawLine(Pn, X1 + 25, Y1 + 40, X1 + 25, Y1 + 22)
			.CreateGraphics.DrawLine(Pn, X1 + 20, Y1 + 27, X1 + 24, Y1 + 23)
			.CreateGraphics.DrawLine(Pn, X1 + 25, Y1 + 23, X1 + 29, Y1 + 27)

			' Link
			.CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X1 + 25, Y1 + 40)
			' A solid right link from X1+63 is drawn first. The dotted line below then runs from
			' X1+26 all the way to X2, across that segment.
			.CreateGraphics.DrawLine(Pn, X1 + 63, Y1 + 40, X2, Y1 + 40)

			' From here the pen is 1 px and dotted, and it stays that way on the caller's pen.
			Pn.Width = 1
			Pn.DashStyle = Drawing2D.DashStyle.Dot
			Pn.DashPattern = New Single() {1, 2}
			.CreateGraphics.DrawLine(Pn, X1 + 26, Y1 + 40, X2, Y1 + 40)
			' Text
			.CreateGraphics.DrawString("RETC", New Font("Arial", 8), Brushes.DarkGray, X1 + 30, Y1 + 25)
			' 0 sits just under the through-wire near X1+50 and 1 near the top of the upward
			' arrow. Draw_RETNC swaps the two.
			.CreateGraphics.DrawString("0", New Font("Arial", 8), Brushes.DarkGray, X1 + 50, Y1 + 43)
			.CreateGraphics.DrawString("1", New Font("Arial", 8), Brushes.DarkGray, X1 + 20, Y1 + 5)
		End With
	End Sub
	' ###########################################################################
	'   DRAW RETNC INSTRUCTION
	Private Sub Draw_RETNC(ByVal Pn As Pen, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)
		With Me.dgvLdr
			Pn.Width = 2

			' FLag
			.CreateGraphics.DrawLine(Pn, X1 + 25, Y1 + 40, X1 + 25, Y1 + 22)
			.CreateGraphics.DrawLine(Pn, X1 + 20, Y1 + 27, X1 + 24, Y1 + 23)
			.CreateGraphics.DrawLine(Pn, X1 + 25, Y1 + 23, X1 + 29, Y1 + 27)

			' Link
			.CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X1 + 25, Y1 + 40)
			' Same solid-then-dotted right side as Draw_RETC.
			.CreateGraphics.DrawLine(Pn, X1 + 63, Y1 + 40, X2, Y1 + 40)

			Pn.Width = 1
			Pn.DashStyle = Drawing2D.DashStyle.Dot
			Pn.DashPattern = New Single() {1, 2}
			.CreateGraphics.DrawLine(Pn, X1 + 26, Y1 + 40, X2, Y1 + 40)
			' Text
			.CreateGraphics.DrawString("RETNC", New Font("Arial", 8), Brushes.DarkGray, X1 + 30, Y1 + 25)
			' The labels are swapped compared with Draw_RETC: 1 along the through-wire and 0 near
			' the arrow tip.
			.CreateGraphics.DrawString("1", New Font("Arial", 8), Brushes.DarkGray, X1 + 50, Y1 + 43)
			.CreateGraphics.DrawString("0", New Font("Arial", 8), Brushes.DarkGray, X1 + 20, Y1 + 5)
		End With
	End Sub

	' ###########################################################################
	'   DRAW END INSTRUCTION
	Private Sub Draw_END(ByVal Pn As Pen, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)
		With Me.dgvLdr
			Pn.Width = 2

			' A short stub ends at X1+15, where a 20 px vertical bar closes the rung. No right
			' link is drawn, so nothing reaches X2, and the label below uses a larger 10 pt font.
			.CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X1 + 15, Y1 + 40)
			.CreateGraphics.DrawLine(Pn, X1 + 15, Y1 + 30, X1 + 15, Y1 + 50)

			' Text
			.CreateGraphics.DrawString("END", New Font("Arial", 10), Brushes.DarkGray, X1 + 20, Y1 + 33)
		End With
	End Sub
	' ###########################################################################
	'   DRAW TP INSTRUCTION
	Private Sub Draw_TP(ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer,
						ByVal Cl As S_CllLnk)

		' This routine creates its own pen in the control's default color _Color, so it owns the
		' pen and disposes it at the end.
		Dim Pn As New Pen(_Color, 2)

		' MonData is consulted only when monitoring is on and the cell carries a monitored value;
		' otherwise the symbol keeps _Color.
		If Not IsNothing(Cl.Mon.Value) And _MonitorOn Then
			' The color is requested with E_DrawAs._LDT and applied to the whole symbol, including
			' the box and both links.
			Dim Data As S_MonPrint = MonData(E_DrawAs._LDT, Cl)
			Pn.Color = Data.Clr
		End If

		With Me.dgvLdr
			Pn.Width = 2
			' Pulse glyph: low at Y1+58 from X1+10, rising at X1+17, high at Y1+35 until X1+53,
			' then low again to X1+60. That makes a pulse 36 px wide.
			.CreateGraphics.DrawLine(Pn, X1 + 10, Y1 + 58, X1 + 17, Y1 + 58)
			.CreateGraphics.DrawLine(Pn, X1 + 17, Y1 + 58, X1 + 17, Y1 + 35)

			.CreateGraphics.DrawLine(Pn, X1 + 17, Y1 + 35, X1 + 53, Y1 + 35)

			.CreateGraphics.DrawLine(Pn, X1 + 53, Y1 + 58, X1 + 53, Y1 + 35)
			.CreateGraphics.DrawLine(Pn, X1 + 53, Y1 + 58, X1 + 60, Y1 + 58)

			' Box
			.CreateGraphics.DrawRectangle(Pn, X1 + 5, Y1 + 28, 60, 37)

			' Link
			.CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X1 + 5, Y1 + 40)
			.CreateGraphics.DrawLine(Pn, X2 - 5, Y1 + 40, X2, Y1 + 40)

			' Text
			.CreateGraphics.DrawString("TP", New Font("Arial", 8), Brushes.DarkGray, X1 + 26, Y1 + 40)

		End With
		' Disposal happens here because this pen was created inside the routine, unlike the Pn
		' passed into the other routines.
		Pn.Dispose()

	End Sub

	' ###########################################################################
	'   DRAW TON INSTRUCTION
	Private Sub Draw_TON(ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer,
						 ByVal Cl As S_CllLnk)

		Dim Pn As New Pen(_Color, 2)

		' Same monitor-color rule as Draw_TP.
		If Not IsNothing(Cl.Mon.Value) And _MonitorOn Then
			Dim Data As S_MonPrint = MonData(E_DrawAs._LDT, Cl)
			Pn.Color = Data.Clr
		End If

		With Me.dgvLdr
			Pn.Width = 2
			' The glyph stays low at Y1+58 from X1+10 to X1+53, then rises to Y1+35 and ends at
			' X1+60. Draw_TP's pulse rises at X1+17 instead.
			.CreateGraphics.DrawLine(Pn, X1 + 10, Y1 + 58, X1 + 53, Y1 + 58)
			.CreateGraphics.DrawLine(Pn, X1 + 53, Y1 + 58, X1 + 53, Y1 + 35)
			.CreateGraphics.DrawLine(Pn, X1 + 53, Y1 + 35, X1 + 60, Y1 + 35)

			' Box
			.CreateGraphics.DrawRectangle(Pn, X1 + 5, Y1 + 28, 60, 37)

			' Link
			.CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X1 + 5, Y1 + 40)
			.CreateGraphics.DrawLine(Pn, X2 - 5, Y1 + 40, X2, Y1 + 40)

			' Text
			.CreateGraphics.DrawString("TON", New Font("Arial", 8), Brushes.DarkGray, X1 + 20, Y1 + 40)

		End With
		Pn.Dispose()

	End Sub

	' ###########################################################################
	'   DRAW TP_C INSTRUCTION
	Private Sub Draw_TP_C(ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer,
						  ByVal Cl As S_CllLnk)

		Dim Pn As New Pen(_Color, 2)

		' Same monitor-color rule as Draw_TP.
		If Not IsNothing(Cl.Mon.Value) And _MonitorOn Then
			Dim Data As S_MonPrint = MonData(E_DrawAs._LDT, Cl)
			Pn.Color = Data.Clr
		End If

		With Me.dgvLdr
			Pn.Width = 2
			'  Box
			.CreateGraphics.DrawRectangle(Pn, X1 + 10, Y1 + 27, 55, 37)
			' Link
			.CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X1 + 10, Y1 + 40)
			' This box starts at X1+10 and is 55 wide, so the left link stretches to X1+10 while
			' the right edge stays at X1+65, as in the 60-wide boxes.
			.CreateGraphics.DrawLine(Pn, X2 - 5, Y1 + 40, X2, Y1 + 40)

			' A line leaves the box at Y1+57, runs left to X1+1, down to Y1+70 and right to X1+5.
			' It draws a second input below the main wire, labelled R.
			.CreateGraphics.DrawLine(Pn, X1 + 1, Y1 + 57, X1 + 10, Y1 + 57)
			.CreateGraphics.DrawLine(Pn, X1 + 1, Y1 + 57, X1 + 1, Y1 + 70)
			.CreateGraphics.DrawLine(Pn, X1 + 1, Y1 + 70, X1 + 5, Y1 + 70)
			' Text
			.CreateGraphics.DrawString("TP C", New Font("Arial", 8), Brushes.DarkGray, X1 + 25, Y1 + 27)
			' The R label uses the control's _Brsh field rather than DarkGray, so its color
			' follows whatever brush the control holds.
			.CreateGraphics.DrawString("R", New Font("Arial", 8), _Brsh, X1 + 11, Y1 + 50)

		End With
		Pn.Dispose()

	End Sub

	' ###########################################################################
	'  DRAW CTU INSTRUCTION
	Private Sub Draw_CTU(ByVal Pn As Pen, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)
		With Me.dgvLdr
			Pn.Width = 2
			'  Box
			.CreateGraphics.DrawRectangle(Pn, X1 + 10, Y1 + 27, 55, 37)
			' Link
			.CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X1 + 10, Y1 + 40)
			.CreateGraphics.DrawLine(Pn, X2 - 5, Y1 + 40, X2, Y1 + 40)
			' Same second-input line and 55-wide box as Draw_TP_C.
			.CreateGraphics.DrawLine(Pn, X1 + 1, Y1 + 57, X1 + 10, Y1 + 57)
			.CreateGraphics.DrawLine(Pn, X1 + 1, Y1 + 57, X1 + 1, Y1 + 70)
			.CreateGraphics.DrawLine(Pn, X1 + 1, Y1 + 70, X1 + 5, Y1 + 70)

			' The arrow end cap and 1 px width are set on the caller's pen and remain after the
			' routine returns.
			Pn.EndCap = Drawing2D.LineCap.ArrowAnchor
			Pn.Width = 1
			' Both arrows end at their upper point, where the cap puts the head: a vertical from
			' Y1+45 to Y1+35 and a diagonal rising to the right.
			.CreateGraphics.DrawLine(Pn, X1 + 15, Y1 + 45, X1 + 15, Y1 + 35)
			.CreateGraphics.DrawLine(Pn, X1 + 35, Y1 + 53, X1 + 45, Y1 + 43)
			' Text
			.CreateGraphics.DrawString("CTU", New Font("Arial", 8), Brushes.DarkGray, X1 + 25, Y1 + 27)
			.CreateGraphics.DrawString("R", New Font("Arial", 8), _Brsh, X1 + 11, Y1 + 50)
		End With
	End Sub
	' ###########################################################################
	' DRAW CTD INSTRUCTION
	Private Sub Draw_CTD(ByVal Pn As Pen, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)
		With Me.dgvLdr
			Pn.Width = 2
			'  Box
			.CreateGraphics.DrawRectangle(Pn, X1 + 10, Y1 + 27, 55, 37)
			' Link
			.CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X1 + 10, Y1 + 40)
			.CreateGraphics.DrawLine(Pn, X2 - 5, Y1 + 40, X2, Y1 + 40)
			.CreateGraphics.DrawLine(Pn, X1 + 1, Y1 + 57, X1 + 10, Y1 + 57)
			.CreateGraphics.DrawLine(Pn, X1 + 1, Y1 + 57, X1 + 1, Y1 + 70)
			.CreateGraphics.DrawLine(Pn, X1 + 1, Y1 + 70, X1 + 5, Y1 + 70)

			Pn.EndCap = Drawing2D.LineCap.ArrowAnchor
			Pn.Width = 1
			' The endpoints are reversed compared with Draw_CTU, so both arrowheads point
			' downward.
			.CreateGraphics.DrawLine(Pn, X1 + 15, Y1 + 35, X1 + 15, Y1 + 45)
			.CreateGraphics.DrawLine(Pn, X1 + 35, Y1 + 43, X1 + 45, Y1 + 53)

			' Text
			.CreateGraphics.DrawString("CTD", New Font("Arial", 8), Brushes.DarkGray, X1 + 25, Y1 + 27)
			' The lower input is labelled S here instead of R, again drawn with _Brsh.
			.CreateGraphics.DrawString("S", New Font("Arial", 8), _Brsh, X1 + 11, Y1 + 50)
		End With
	End Sub
	' ###########################################################################
	'  DRAW TOF INSTRUCTION
	Private Sub Draw_TOF(ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer,
						 ByVal Cl As S_CllLnk)

		Dim Pn As New Pen(_Color, 2)

		' Same monitor-color rule as Draw_TP.
		If Not IsNothing(Cl.Mon.Value) And _MonitorOn Then
			Dim Data As S_MonPrint = MonData(E_DrawAs._LDT, Cl)
			Pn.Color = Data.Clr
		End If

		With Me.dgvLdr
			Pn.Width = 2
			' The glyph starts high at Y1+35 from X1+10, falls at X1+53 and runs low at Y1+58 to
			' X1+60. It is the opposite of Draw_TON's late rise.
			.CreateGraphics.DrawLine(Pn, X1 + 10, Y1 + 35, X1 + 53, Y1 + 35)
			.CreateGraphics.DrawLine(Pn, X1 + 53, Y1 + 58, X1 + 53, Y1 + 35)
			.CreateGraphics.DrawLine(Pn, X1 + 53, Y1 + 58, X1 + 60, Y1 + 58)

			' Box
			.CreateGraphics.DrawRectangle(Pn, X1 + 5, Y1 + 28, 60, 37)

			' Link
			.CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X1 + 5, Y1 + 40)
			.CreateGraphics.DrawLine(Pn, X2 - 5, Y1 + 40, X2, Y1 + 40)

			' Text
			.CreateGraphics.DrawString("TOF", New Font("Arial", 8), Brushes.DarkGray, X1 + 20, Y1 + 40)

		End With
		Pn.Dispose()
	End Sub
	' ###########################################################################
	' DRAW TPD INSTRUCTION
	Private Sub Draw_TPD(ByVal Pn As Pen, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)
		With Me.dgvLdr
			Pn.Width = 2

			' Input
			.CreateGraphics.DrawLine(Pn, X1 + 10, Y1 + 45, X1 + 17, Y1 + 45)
			' Input pulse: low at Y1+45, high at Y1+33 between X1+17 and X1+40, then low again to
			' X1+47. It is labelled In in 6 pt.
			.CreateGraphics.DrawLine(Pn, X1 + 17, Y1 + 45, X1 + 17, Y1 + 33)
			.CreateGraphics.DrawLine(Pn, X1 + 17, Y1 + 33, X1 + 40, Y1 + 33)
			.CreateGraphics.DrawLine(Pn, X1 + 40, Y1 + 33, X1 + 40, Y1 + 45)
			.CreateGraphics.DrawLine(Pn, X1 + 40, Y1 + 45, X1 + 47, Y1 + 45)
			.CreateGraphics.DrawString("In", New Font("Arial", 6), Brushes.DarkGray, X1 + 24, Y1 + 37)

			' Output
			.CreateGraphics.DrawLine(Pn, X1 + 25, Y1 + 65, X1 + 32, Y1 + 65)
			' The output pulse has the same 23 px high section, shifted 15 px right and 20 px down
			' from the input pulse, and is labelled Out.
			.CreateGraphics.DrawLine(Pn, X1 + 32, Y1 + 65, X1 + 32, Y1 + 53)
			.CreateGraphics.DrawLine(Pn, X1 + 32, Y1 + 53, X1 + 55, Y1 + 53)
			.CreateGraphics.DrawLine(Pn, X1 + 55, Y1 + 53, X1 + 55, Y1 + 65)
			.CreateGraphics.DrawLine(Pn, X1 + 55, Y1 + 65, X1 + 62, Y1 + 65)
			.CreateGraphics.DrawString("Out", New Font("Arial", 6), Brushes.DarkGray, X1 + 37, Y1 + 57)

			' Box
			.CreateGraphics.DrawRectangle(Pn, X1 + 5, Y1 + 28, 60, 42)

			' Link
			.CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X1 + 5, Y1 + 40)
			' The box above is 42 px tall, reaching Y1+70, so it encloses the lower pulse, which
			' bottoms out at Y1+65.
			.CreateGraphics.DrawLine(Pn, X2 - 5, Y1 + 40, X2, Y1 + 40)
		End With
	End Sub
	' ###########################################################################
	' DRAW RT INSTRUCTION 
	Private Sub Draw_RT(ByVal Pn As Pen, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)
		With Me.dgvLdr
			Pn.Width = 2

			' Input
			.CreateGraphics.DrawLine(Pn, X1 + 35, Y1 + 25, X1 + 35, Y2 - 25)
			' The arrow shaft at X1+35 runs from Y1+25 down to Y2-25. This is the only shape in
			' these routines positioned from Y2; for example, Y2 = Y1+80 ends it at Y1+55. These
			' strokes put the head at the top.
			.CreateGraphics.DrawLine(Pn, X1 + 28, Y1 + 32, X1 + 35, Y1 + 25)
			.CreateGraphics.DrawLine(Pn, X1 + 34, Y1 + 25, X1 + 41, Y1 + 32)

			' Link
			.CreateGraphics.DrawLine(Pn, X1, Y1 + 40, X1 + 27, Y1 + 40)
			' The wire is broken from X1+27 to X1+43 around the arrow shaft, and the right link
			' then continues to X2.
			.CreateGraphics.DrawLine(Pn, X1 + 43, Y1 + 40, X2, Y1 + 40)
		End With

	End Sub

#End Region


End Class
