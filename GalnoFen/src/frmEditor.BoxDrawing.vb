' Chooses the box-drawing glyph to place at one cell of the editor's text grid when an arrow key
' extends a line, so that a new stroke joins existing ones as corners, tees and crosses.
' Doc_DetermineGrafChar reads the four neighbouring cells through Doc_GetCharAt. It tests each
' neighbour against the set of glyphs that have an arm pointing back at the current cell, then
' walks an ordered If/ElseIf ladder from the richest junction down to a plain stroke. Single-line
' and double-line glyphs are handled by two parallel blocks chosen by the line width, and a glyph
' of the other style never counts as a connection. The answer comes back as an s_DDGC that carries
' the glyph and a direction value.
Partial Public Class frmEditor
    Inherits System.Windows.Forms.Form


#Region "Otras funciones"

    ''' <summary>
    ''' Only LinW values 1 and 2 and the four arrow KeyCodes produce a glyph. Any other width or key
    ''' returns Val as an empty string with Dir 0, so a caller can test Val before writing. KeyCode
    ''' excludes modifier flags, so Shift or Ctrl held with an arrow still selects a branch here.
    ''' </summary>
    Friend Function Doc_DetermineGrafChar(ByVal e As System.Windows.Forms.KeyEventArgs, ByVal LinW As Integer, ByVal Col As Integer, ByVal Fil As Integer) As s_DDGC

        ' Fil + 1 is the row below and Fil - 1 the row above, as the glyph sets tested against
        ' ChInf (arms pointing up) and ChSup (arms pointing down) confirm. Whatever Doc_GetCharAt
        ' returns at the grid edges decides whether those outer neighbours can ever match.
        Dim ChInf As String = Doc_GetCharAt(Col, Fil + 1)
        Dim ChSup As String = Doc_GetCharAt(Col, Fil - 1)
        Dim ChIzq As String = Doc_GetCharAt(Col - 1, Fil)
        Dim ChDer As String = Doc_GetCharAt(Col + 1, Fil)
        ' These defaults stand unless a branch below overwrites them, and Dir stays 0 for every
        ' key except Left.
        Dim det = New s_DDGC
        det.Dir = 0
        det.Val = ""

        ' Each neighbour is tested against the seven glyphs that reach toward this cell: ─ └ ┌ ┴ ┬
        ' ├ ┼ for the left one (arm to the right), ─ ┘ ┐ ┴ ┬ ┤ ┼ for the right one, │ └ ┘ ┴ ├ ┤ ┼
        ' for the one below and │ ┐ ┌ ┬ ├ ┤ ┼ for the one above. VB's And/Or evaluate both
        ' operands, but these are plain string comparisons, so only the branch order affects the
        ' result.
        If LinW = 1 Then
            'Simple Line
            Select Case e.KeyCode
                ' Up keeps an upward arm in every result, and ChSup is never read here, so the
                ' cell above does not shape the glyph. The ladder runs from three connections down
                ' to none, and its order matters: if the right+below test came first, a cell with
                ' all three neighbours would get ├ instead of ┼.
                Case Keys.Up
                    'Caso de cruze de ─ con  │
                    If (ChIzq = "─" Or ChIzq = "└" Or ChIzq = "┌" Or ChIzq = "┴" Or ChIzq = "┬" Or ChIzq = "├" Or ChIzq = "┼") And
                        (ChInf = "│" Or ChInf = "└" Or ChInf = "┘" Or ChInf = "┴" Or ChInf = "├" Or ChInf = "┤" Or ChInf = "┼") And
                        (ChDer = "─" Or ChDer = "┘" Or ChDer = "┐" Or ChDer = "┴" Or ChDer = "┬" Or ChDer = "┤" Or ChDer = "┼") Then
                        ' Example: left ─, below │ and right ┘ all match, giving ┼.
                        det.Val = "┼"
                    ElseIf (ChInf = "│" Or ChInf = "└" Or ChInf = "┘" Or ChInf = "┴" Or ChInf = "├" Or ChInf = "┤" Or ChInf = "┼") And
                        (ChDer = "─" Or ChDer = "┘" Or ChDer = "┐" Or ChDer = "┴" Or ChDer = "┬" Or ChDer = "┤" Or ChDer = "┼") Then
                        ' Below and right connect but left does not, so the glyph has up, down and
                        ' right arms.
                        det.Val = "├"
                    ElseIf (ChIzq = "─" Or ChIzq = "└" Or ChIzq = "┌" Or ChIzq = "┴" Or ChIzq = "┬" Or ChIzq = "├" Or ChIzq = "┼") And
                        (ChInf = "│" Or ChInf = "└" Or ChInf = "┘" Or ChInf = "┴" Or ChInf = "├" Or ChInf = "┤" Or ChInf = "┼") Then
                        ' Worked case: left ─, below │, right a space. The first test fails on
                        ' ChDer, the second also fails on ChDer, and this one matches, so the cell
                        ' gets ┤.
                        det.Val = "┤"
                    ElseIf (ChIzq = "─" Or ChIzq = "└" Or ChIzq = "┌" Or ChIzq = "┴" Or ChIzq = "┬" Or ChIzq = "├" Or ChIzq = "┼") And
                        (ChDer = "─" Or ChDer = "┘" Or ChDer = "┐" Or ChDer = "┴" Or ChDer = "┬" Or ChDer = "┤" Or ChDer = "┼") Then
                        ' Only the side neighbours connect, so the vertical arm goes up and not
                        ' down, because nothing below connects.
                        det.Val = "┴"
                    ElseIf ChIzq = "─" Or ChIzq = "└" Or ChIzq = "┌" Or ChIzq = "┴" Or ChIzq = "┬" Or ChIzq = "├" Or ChIzq = "┼" Then
                        ' A single side neighbour bends the stroke into a corner. The left+right
                        ' pair was already taken by ┴, so at most one of these two tests can
                        ' match.
                        det.Val = "┘"
                    ElseIf ChDer = "─" Or ChDer = "┘" Or ChDer = "┐" Or ChDer = "┴" Or ChDer = "┬" Or ChDer = "┤" Or ChDer = "┼" Then
                        det.Val = "└"
                    Else
                        ' No neighbour connects, which includes every adjacent cell being blank,
                        ' so the result is a plain vertical stroke.
                        det.Val = "│"
                    End If
                ' Down mirrors Up with ChSup in place of ChInf. Every result keeps a downward arm,
                ' so the side-only case gives ┬ and the corners are ┐ and ┌.
                Case Keys.Down
                    'Caso de cruze de ─ con  │
                    If (ChIzq = "─" Or ChIzq = "└" Or ChIzq = "┌" Or ChIzq = "┴" Or ChIzq = "┬" Or ChIzq = "├" Or ChIzq = "┼") And
                        (ChSup = "│" Or ChSup = "┐" Or ChSup = "┌" Or ChSup = "┬" Or ChSup = "├" Or ChSup = "┤" Or ChSup = "┼") And
                        (ChDer = "─" Or ChDer = "┘" Or ChDer = "┐" Or ChDer = "┴" Or ChDer = "┬" Or ChDer = "┤" Or ChDer = "┼") Then
                        det.Val = "┼"
                    ElseIf (ChSup = "│" Or ChSup = "┐" Or ChSup = "┌" Or ChSup = "┬" Or ChSup = "├" Or ChSup = "┤" Or ChSup = "┼") And
                        (ChDer = "─" Or ChDer = "┘" Or ChDer = "┐" Or ChDer = "┴" Or ChDer = "┬" Or ChDer = "┤" Or ChDer = "┼") Then
                        det.Val = "├"
                    ElseIf (ChIzq = "─" Or ChIzq = "└" Or ChIzq = "┌" Or ChIzq = "┴" Or ChIzq = "┬" Or ChIzq = "├" Or ChIzq = "┼") And
                        (ChSup = "│" Or ChSup = "┐" Or ChSup = "┌" Or ChSup = "┬" Or ChSup = "├" Or ChSup = "┤" Or ChSup = "┼") Then
                        det.Val = "┤"
                    ElseIf (ChIzq = "─" Or ChIzq = "└" Or ChIzq = "┌" Or ChIzq = "┴" Or ChIzq = "┬" Or ChIzq = "├" Or ChIzq = "┼") And
                        (ChDer = "─" Or ChDer = "┘" Or ChDer = "┐" Or ChDer = "┴" Or ChDer = "┬" Or ChDer = "┤" Or ChDer = "┼") Then
                        ' Left and right connect without the cell above, so the glyph is a
                        ' horizontal bar with a downward arm.
                        det.Val = "┬"
                    ElseIf ChIzq = "─" Or ChIzq = "└" Or ChIzq = "┌" Or ChIzq = "┴" Or ChIzq = "┬" Or ChIzq = "├" Or ChIzq = "┼" Then
                        det.Val = "┐"
                    ElseIf ChDer = "─" Or ChDer = "┘" Or ChDer = "┐" Or ChDer = "┴" Or ChDer = "┬" Or ChDer = "┤" Or ChDer = "┼" Then
                        det.Val = "┌"
                    Else
                        det.Val = "│"
                    End If

                ' Left keeps a left arm in every result. It consults the right neighbour rather
                ' than the left one, together with above and below, and ChIzq is never read in
                ' this case.
                Case Keys.Left
                    'Caso de cruze de ─ con  │
                    If (ChDer = "─" Or ChDer = "┘" Or ChDer = "┐" Or ChDer = "┴" Or ChDer = "┬" Or ChDer = "┤" Or ChDer = "┼") And
                        (ChSup = "│" Or ChSup = "┐" Or ChSup = "┌" Or ChSup = "┬" Or ChSup = "├" Or ChSup = "┤" Or ChSup = "┼") And
                        (ChInf = "│" Or ChInf = "└" Or ChInf = "┘" Or ChInf = "┴" Or ChInf = "├" Or ChInf = "┤" Or ChInf = "┼") Then
                        det.Val = "┼"
                    ElseIf (ChSup = "│" Or ChSup = "┐" Or ChSup = "┌" Or ChSup = "┬" Or ChSup = "├" Or ChSup = "┤" Or ChSup = "┼") And
                        (ChInf = "│" Or ChInf = "└" Or ChInf = "┘" Or ChInf = "┴" Or ChInf = "├" Or ChInf = "┤" Or ChInf = "┼") Then
                        ' Above and below connect but right does not, so the stroke is a left arm
                        ' on a vertical line, giving ┤ with no right arm.
                        det.Val = "┤"
                    ElseIf (ChDer = "─" Or ChDer = "┘" Or ChDer = "┐" Or ChDer = "┴" Or ChDer = "┬" Or ChDer = "┤" Or ChDer = "┼") And
                        (ChSup = "│" Or ChSup = "┐" Or ChSup = "┌" Or ChSup = "┬" Or ChSup = "├" Or ChSup = "┤" Or ChSup = "┼") Then
                        det.Val = "┴"
                    ElseIf (ChDer = "─" Or ChDer = "┘" Or ChDer = "┐" Or ChDer = "┴" Or ChDer = "┬" Or ChDer = "┤" Or ChDer = "┼") And
                        (ChInf = "│" Or ChInf = "└" Or ChInf = "┘" Or ChInf = "┴" Or ChInf = "├" Or ChInf = "┤" Or ChInf = "┼") Then
                        det.Val = "┬"
                    ElseIf ChDer = "─" Or ChDer = "┘" Or ChDer = "┐" Or ChDer = "┴" Or ChDer = "┬" Or ChDer = "┤" Or ChDer = "┼" Then
                        ' Only the right neighbour connects, so the result is a straight
                        ' horizontal stroke. This is the same glyph as the fallback below, so both
                        ' paths give ─.
                        det.Val = "─"

                    ElseIf ChSup = "│" Or ChSup = "┐" Or ChSup = "┌" Or ChSup = "┬" Or ChSup = "├" Or ChSup = "┤" Or ChSup = "┼" Then
                        ' One vertical neighbour turns the stroke into a corner. The above+below
                        ' pair was already taken by ┤, so at most one of these two tests can
                        ' match.
                        det.Val = "┘"
                    ElseIf ChInf = "│" Or ChInf = "└" Or ChInf = "┘" Or ChInf = "┴" Or ChInf = "├" Or ChInf = "┤" Or ChInf = "┼" Then
                        det.Val = "┐"
                    Else
                        det.Val = "─"
                    End If
                    ' Dir is set after the ladder, so every Left result returns -1 whatever glyph
                    ' was picked, while Right, Up and Down leave it at 0.
                    det.Dir = -1
                ' Right mirrors Left with the left neighbour as the horizontal partner:
                ' above+below gives ├, above only gives └ and below only gives ┌. The
                ' lone-horizontal and no-neighbour cases both give ─.
                Case Keys.Right
                    'Caso de cruze de ─ con  │
                    If (ChIzq = "─" Or ChIzq = "└" Or ChIzq = "┌" Or ChIzq = "┴" Or ChIzq = "┬" Or ChIzq = "├" Or ChIzq = "┼") And
                        (ChSup = "│" Or ChSup = "┐" Or ChSup = "┌" Or ChSup = "┬" Or ChSup = "├" Or ChSup = "┤" Or ChSup = "┼") And
                        (ChInf = "│" Or ChInf = "└" Or ChInf = "┘" Or ChInf = "┴" Or ChInf = "├" Or ChInf = "┤" Or ChInf = "┼") Then
                        det.Val = "┼"
                    ElseIf (ChSup = "│" Or ChSup = "┐" Or ChSup = "┌" Or ChSup = "┬" Or ChSup = "├" Or ChSup = "┤" Or ChSup = "┼") And
                        (ChInf = "│" Or ChInf = "└" Or ChInf = "┘" Or ChInf = "┴" Or ChInf = "├" Or ChInf = "┤" Or ChInf = "┼") Then
                        ' Vertical pair with no left neighbour, so the right arm is kept and the
                        ' left one dropped.
                        det.Val = "├"
                    ElseIf (ChIzq = "─" Or ChIzq = "└" Or ChIzq = "┌" Or ChIzq = "┴" Or ChIzq = "┬" Or ChIzq = "├" Or ChIzq = "┼") And
                        (ChSup = "│" Or ChSup = "┐" Or ChSup = "┌" Or ChSup = "┬" Or ChSup = "├" Or ChSup = "┤" Or ChSup = "┼") Then
                        det.Val = "┴"
                    ElseIf (ChIzq = "─" Or ChIzq = "└" Or ChIzq = "┌" Or ChIzq = "┴" Or ChIzq = "┬" Or ChIzq = "├" Or ChIzq = "┼") And
                        (ChInf = "│" Or ChInf = "└" Or ChInf = "┘" Or ChInf = "┴" Or ChInf = "├" Or ChInf = "┤" Or ChInf = "┼") Then
                        det.Val = "┬"
                    ElseIf ChIzq = "─" Or ChIzq = "└" Or ChIzq = "┌" Or ChIzq = "┴" Or ChIzq = "┬" Or ChIzq = "├" Or ChIzq = "┼" Then
                        det.Val = "─"
                    ElseIf ChSup = "│" Or ChSup = "┐" Or ChSup = "┌" Or ChSup = "┬" Or ChSup = "├" Or ChSup = "┤" Or ChSup = "┼" Then
                        det.Val = "└"
                    ElseIf ChInf = "│" Or ChInf = "└" Or ChInf = "┘" Or ChInf = "┴" Or ChInf = "├" Or ChInf = "┤" Or ChInf = "┼" Then
                        det.Val = "┌"
                    Else
                        det.Val = "─"
                    End If
            End Select
        End If
        ' This block runs the same decision ladder as the single-line block, with each glyph
        ' replaced by its double-line counterpart. Only ═ ║ ╚ ╔ ╝ ╗ ╠ ╣ ╦ ╩ ╬ are recognised, so a
        ' single-line neighbour counts as no connection here and a double-line one counts as none
        ' above. LinW cannot equal both 1 and 2, so at most one block runs.
        If LinW = 2 Then
            'Double Line
            Select Case e.KeyCode
                ' Example: double line, Up, left ═, below a space, right ╗. The triple test and
                ' the two tests that need the cell below fail, then left+right matches, so the
                ' cell gets ╩.
                Case Keys.Up
                    'Caso de cruze de ═ con  ║
                    If (ChIzq = "═" Or ChIzq = "╚" Or ChIzq = "╔" Or ChIzq = "╩" Or ChIzq = "╦" Or ChIzq = "╠" Or ChIzq = "╬") And
                        (ChInf = "║" Or ChInf = "╚" Or ChInf = "╝" Or ChInf = "╩" Or ChInf = "╠" Or ChInf = "╣" Or ChInf = "╬") And
                        (ChDer = "═" Or ChDer = "╝" Or ChDer = "╗" Or ChDer = "╩" Or ChDer = "╦" Or ChDer = "╣" Or ChDer = "╬") Then
                        det.Val = "╬"
                    ElseIf (ChInf = "║" Or ChInf = "╚" Or ChInf = "╝" Or ChInf = "╩" Or ChInf = "╠" Or ChInf = "╣" Or ChInf = "╬") And
                        (ChDer = "═" Or ChDer = "╝" Or ChDer = "╗" Or ChDer = "╩" Or ChDer = "╦" Or ChDer = "╣" Or ChDer = "╬") Then
                        det.Val = "╠"
                    ElseIf (ChIzq = "═" Or ChIzq = "╚" Or ChIzq = "╔" Or ChIzq = "╩" Or ChIzq = "╦" Or ChIzq = "╠" Or ChIzq = "╬") And
                        (ChInf = "║" Or ChInf = "╚" Or ChInf = "╝" Or ChInf = "╩" Or ChInf = "╠" Or ChInf = "╣" Or ChInf = "╬") Then
                        det.Val = "╣"
                    ElseIf (ChIzq = "═" Or ChIzq = "╚" Or ChIzq = "╔" Or ChIzq = "╩" Or ChIzq = "╦" Or ChIzq = "╠" Or ChIzq = "╬") And
                        (ChDer = "═" Or ChDer = "╝" Or ChDer = "╗" Or ChDer = "╩" Or ChDer = "╦" Or ChDer = "╣" Or ChDer = "╬") Then
                        det.Val = "╩"
                    ElseIf ChIzq = "═" Or ChIzq = "╚" Or ChIzq = "╔" Or ChIzq = "╩" Or ChIzq = "╦" Or ChIzq = "╠" Or ChIzq = "╬" Then
                        det.Val = "╝"
                    ElseIf ChDer = "═" Or ChDer = "╝" Or ChDer = "╗" Or ChDer = "╩" Or ChDer = "╦" Or ChDer = "╣" Or ChDer = "╬" Then
                        det.Val = "╚"
                    Else
                        det.Val = "║"
                    End If
                ' Down mirrors Up with ChSup, so the side-only case yields ╦ and the single-side
                ' cases yield ╗ and ╔.
                Case Keys.Down
                    'Caso de cruze de ═ con  ║
                    If (ChIzq = "═" Or ChIzq = "╚" Or ChIzq = "╔" Or ChIzq = "╩" Or ChIzq = "╦" Or ChIzq = "╠" Or ChIzq = "╬") And
                        (ChSup = "║" Or ChSup = "╗" Or ChSup = "╔" Or ChSup = "╦" Or ChSup = "╠" Or ChSup = "╣" Or ChSup = "╬") And
                        (ChDer = "═" Or ChDer = "╝" Or ChDer = "╗" Or ChDer = "╩" Or ChDer = "╦" Or ChDer = "╣" Or ChDer = "╬") Then
                        det.Val = "╬"
                    ElseIf (ChSup = "║" Or ChSup = "╗" Or ChSup = "╔" Or ChSup = "╦" Or ChSup = "╠" Or ChSup = "╣" Or ChSup = "╬") And
                        (ChDer = "═" Or ChDer = "╝" Or ChDer = "╗" Or ChDer = "╩" Or ChDer = "╦" Or ChDer = "╣" Or ChDer = "╬") Then
                        det.Val = "╠"
                    ElseIf (ChIzq = "═" Or ChIzq = "╚" Or ChIzq = "╔" Or ChIzq = "╩" Or ChIzq = "╦" Or ChIzq = "╠" Or ChIzq = "╬") And
                        (ChSup = "║" Or ChSup = "╗" Or ChSup = "╔" Or ChSup = "╦" Or ChSup = "╠" Or ChSup = "╣" Or ChSup = "╬") Then
                        det.Val = "╣"
                    ElseIf (ChIzq = "═" Or ChIzq = "╚" Or ChIzq = "╔" Or ChIzq = "╩" Or ChIzq = "╦" Or ChIzq = "╠" Or ChIzq = "╬") And
                        (ChDer = "═" Or ChDer = "╝" Or ChDer = "╗" Or ChDer = "╩" Or ChDer = "╦" Or ChDer = "╣" Or ChDer = "╬") Then
                        det.Val = "╦"
                    ElseIf ChIzq = "═" Or ChIzq = "╚" Or ChIzq = "╔" Or ChIzq = "╩" Or ChIzq = "╦" Or ChIzq = "╠" Or ChIzq = "╬" Then
                        det.Val = "╗"
                    ElseIf ChDer = "═" Or ChDer = "╝" Or ChDer = "╗" Or ChDer = "╩" Or ChDer = "╦" Or ChDer = "╣" Or ChDer = "╬" Then
                        det.Val = "╔"
                    Else
                        det.Val = "║"
                    End If

                ' Left reads only ChDer, ChSup and ChInf. Above+below without the right neighbour
                ' gives ╣, and the lone-right and empty cases both give ═.
                Case Keys.Left
                    'Caso de cruze de ═ con  ║
                    If (ChDer = "═" Or ChDer = "╝" Or ChDer = "╗" Or ChDer = "╩" Or ChDer = "╦" Or ChDer = "╣" Or ChDer = "╬") And
                        (ChSup = "║" Or ChSup = "╗" Or ChSup = "╔" Or ChSup = "╦" Or ChSup = "╠" Or ChSup = "╣" Or ChSup = "╬") And
                        (ChInf = "║" Or ChInf = "╚" Or ChInf = "╝" Or ChInf = "╩" Or ChInf = "╠" Or ChInf = "╣" Or ChInf = "╬") Then
                        det.Val = "╬"
                    ElseIf (ChSup = "║" Or ChSup = "╗" Or ChSup = "╔" Or ChSup = "╦" Or ChSup = "╠" Or ChSup = "╣" Or ChSup = "╬") And
                        (ChInf = "║" Or ChInf = "╚" Or ChInf = "╝" Or ChInf = "╩" Or ChInf = "╠" Or ChInf = "╣" Or ChInf = "╬") Then
                        det.Val = "╣"
                    ElseIf (ChDer = "═" Or ChDer = "╝" Or ChDer = "╗" Or ChDer = "╩" Or ChDer = "╦" Or ChDer = "╣" Or ChDer = "╬") And
                        (ChSup = "║" Or ChSup = "╗" Or ChSup = "╔" Or ChSup = "╦" Or ChSup = "╠" Or ChSup = "╣" Or ChSup = "╬") Then
                        det.Val = "╩"
                    ElseIf (ChDer = "═" Or ChDer = "╝" Or ChDer = "╗" Or ChDer = "╩" Or ChDer = "╦" Or ChDer = "╣" Or ChDer = "╬") And
                        (ChInf = "║" Or ChInf = "╚" Or ChInf = "╝" Or ChInf = "╩" Or ChInf = "╠" Or ChInf = "╣" Or ChInf = "╬") Then
                        det.Val = "╦"
                    ElseIf ChDer = "═" Or ChDer = "╝" Or ChDer = "╗" Or ChDer = "╩" Or ChDer = "╦" Or ChDer = "╣" Or ChDer = "╬" Then
                        det.Val = "═"

                    ElseIf ChSup = "║" Or ChSup = "╗" Or ChSup = "╔" Or ChSup = "╦" Or ChSup = "╠" Or ChSup = "╣" Or ChSup = "╬" Then
                        det.Val = "╝"
                    ElseIf ChInf = "║" Or ChInf = "╚" Or ChInf = "╝" Or ChInf = "╩" Or ChInf = "╠" Or ChInf = "╣" Or ChInf = "╬" Then
                        det.Val = "╗"
                    Else
                        det.Val = "═"
                    End If
                    ' As in the single-line block, every Left result carries -1.
                    det.Dir = -1
                ' Right reads ChIzq, ChSup and ChInf: above+below gives ╠, above only gives ╚ and
                ' below only gives ╔.
                Case Keys.Right
                    'Caso de cruze de ═ con  ║
                    If (ChIzq = "═" Or ChIzq = "╚" Or ChIzq = "╔" Or ChIzq = "╩" Or ChIzq = "╦" Or ChIzq = "╠" Or ChIzq = "╬") And
                        (ChSup = "║" Or ChSup = "╗" Or ChSup = "╔" Or ChSup = "╦" Or ChSup = "╠" Or ChSup = "╣" Or ChSup = "╬") And
                        (ChInf = "║" Or ChInf = "╚" Or ChInf = "╝" Or ChInf = "╩" Or ChInf = "╠" Or ChInf = "╣" Or ChInf = "╬") Then
                        det.Val = "╬"
                    ElseIf (ChSup = "║" Or ChSup = "╗" Or ChSup = "╔" Or ChSup = "╦" Or ChSup = "╠" Or ChSup = "╣" Or ChSup = "╬") And
                        (ChInf = "║" Or ChInf = "╚" Or ChInf = "╝" Or ChInf = "╩" Or ChInf = "╠" Or ChInf = "╣" Or ChInf = "╬") Then
                        det.Val = "╠"
                    ElseIf (ChIzq = "═" Or ChIzq = "╚" Or ChIzq = "╔" Or ChIzq = "╩" Or ChIzq = "╦" Or ChIzq = "╠" Or ChIzq = "╬") And
                        (ChSup = "║" Or ChSup = "╗" Or ChSup = "╔" Or ChSup = "╦" Or ChSup = "╠" Or ChSup = "╣" Or ChSup = "╬") Then
                        det.Val = "╩"
                    ElseIf (ChIzq = "═" Or ChIzq = "╚" Or ChIzq = "╔" Or ChIzq = "╩" Or ChIzq = "╦" Or ChIzq = "╠" Or ChIzq = "╬") And
                        (ChInf = "║" Or ChInf = "╚" Or ChInf = "╝" Or ChInf = "╩" Or ChInf = "╠" Or ChInf = "╣" Or ChInf = "╬") Then
                        det.Val = "╦"
                    ElseIf ChIzq = "═" Or ChIzq = "╚" Or ChIzq = "╔" Or ChIzq = "╩" Or ChIzq = "╦" Or ChIzq = "╠" Or ChIzq = "╬" Then
                        det.Val = "═"
                    ElseIf ChSup = "║" Or ChSup = "╗" Or ChSup = "╔" Or ChSup = "╦" Or ChSup = "╠" Or ChSup = "╣" Or ChSup = "╬" Then
                        det.Val = "╚"
                    ElseIf ChInf = "║" Or ChInf = "╚" Or ChInf = "╝" Or ChInf = "╩" Or ChInf = "╠" Or ChInf = "╣" Or ChInf = "╬" Then
                        det.Val = "╔"
                    Else
                        det.Val = "═"
                    End If
            End Select
        End If
        ' Val holds exactly one glyph, or an empty string when LinW or the key matched no case,
        ' and Dir is either 0 or -1.
        Return det

    End Function

#End Region

End Class
