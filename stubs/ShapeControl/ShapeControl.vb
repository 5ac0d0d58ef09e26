Imports System.Drawing.Drawing2D

''' <summary>The shapes the control draws; FormExpP uses rectangles.</summary>
Public Enum ShapeType
    ''' <summary>
    ''' Only two shapes exist in this stub, while the library's ShapeType offers several more, such
    ''' as rounded rectangles and triangles.
    ''' </summary>
    Rectangle
    Ellipse
End Enum

''' <summary>
''' Stand-in for the third-party ShapeControl: a control that draws its shape with a border
''' (BorderColor, BorderWidth, BorderStyle) over a fill, either a gradient from CenterColor in the
''' middle to SurroundColor at the edges (UseGradient) or BackColor, and its Text in the middle.
''' FullTransparent leaves the inside unpainted.
''' </summary>
Public Class ShapeControl
    Inherits Control

    Private _shape As ShapeType = ShapeType.Rectangle
    Private _borderColor As Color = Color.Black
    Private _borderWidth As Integer = 1
    Private _borderStyle As DashStyle = DashStyle.Solid
    Private _centerColor As Color = Color.White
    Private _surroundColor As Color = Color.Gray
    Private _useGradient As Boolean
    Private _fullTransparent As Boolean

    Public Sub New()
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint Or ControlStyles.SupportsTransparentBackColor, True)
    End Sub

    Public Property Shape As ShapeType
        Get
            Return _shape
        End Get
        Set(value As ShapeType)
            _shape = value : Invalidate()
        End Set
    End Property

    Public Property BorderColor As Color
        Get
            Return _borderColor
        End Get
        Set(value As Color)
            _borderColor = value : Invalidate()
        End Set
    End Property

    Public Property BorderWidth As Integer
        Get
            Return _borderWidth
        End Get
        Set(value As Integer)
            _borderWidth = value : Invalidate()
        End Set
    End Property

    Public Property BorderStyle As DashStyle
        Get
            Return _borderStyle
        End Get
        Set(value As DashStyle)
            _borderStyle = value : Invalidate()
        End Set
    End Property

    Public Property CenterColor As Color
        Get
            Return _centerColor
        End Get
        Set(value As Color)
            _centerColor = value : Invalidate()
        End Set
    End Property

    Public Property SurroundColor As Color
        Get
            Return _surroundColor
        End Get
        Set(value As Color)
            _surroundColor = value : Invalidate()
        End Set
    End Property

    Public Property UseGradient As Boolean
        Get
            Return _useGradient
        End Get
        Set(value As Boolean)
            _useGradient = value : Invalidate()
        End Set
    End Property

    Public Property FullTransparent As Boolean
        Get
            Return _fullTransparent
        End Get
        Set(value As Boolean)
            _fullTransparent = value : Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnTextChanged(e As EventArgs)
        MyBase.OnTextChanged(e)
        Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Dim R As New Rectangle(0, 0, Width - 1, Height - 1)
        Using Path As New GraphicsPath
            If _shape = ShapeType.Ellipse Then Path.AddEllipse(R) Else Path.AddRectangle(R)
            If Not _fullTransparent Then
                If _useGradient Then
                    Using B As New PathGradientBrush(Path) With {.CenterColor = _centerColor, .SurroundColors = {_surroundColor}}
                        e.Graphics.FillPath(B, Path)
                    End Using
                Else
                    Using B As New SolidBrush(BackColor)
                        e.Graphics.FillPath(B, Path)
                    End Using
                End If
            End If
            Using P As New Pen(_borderColor, _borderWidth) With {.DashStyle = _borderStyle}
                e.Graphics.DrawPath(P, Path)
            End Using
        End Using
        TextRenderer.DrawText(e.Graphics, Text, Font, R, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.WordBreak)
        MyBase.OnPaint(e)
    End Sub
End Class
