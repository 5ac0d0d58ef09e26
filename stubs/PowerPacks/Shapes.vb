' Stand-in for the PowerPacks line shapes that the ladder control's designer places: a container
' control that draws its shapes, and a line from (X1, Y1) to (X2, Y2).
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Public MustInherit Class Shape
    Inherits Component
    Public Property Name As String = ""
    Public Property Visible As Boolean = True
    Public Property BorderColor As Color = SystemColors.WindowText
    Public Property BorderWidth As Integer = 1
    Friend MustOverride Sub Draw(ByVal G As Graphics)
End Class

Public Class LineShape
    Inherits Shape
    ''' <summary>
    ''' Setting a coordinate, colour, width or Visible does not repaint the container here, unlike
    ''' the PowerPacks shapes, which redraw when such a property changes.
    ''' </summary>
    Public Property X1 As Integer
    Public Property Y1 As Integer
    Public Property X2 As Integer
    Public Property Y2 As Integer

    Friend Overrides Sub Draw(ByVal G As Graphics)
        Using P As New Pen(BorderColor, BorderWidth)
            G.DrawLine(P, X1, Y1, X2, Y2)
        End Using
    End Sub
End Class

Public Class ShapeContainer
    Inherits UserControl

    Public ReadOnly Property Shapes As New ShapeCollection(Me)

    Public Class ShapeCollection
        Inherits List(Of Shape)
        Private ReadOnly Owner As ShapeContainer
        Friend Sub New(ByVal Owner As ShapeContainer)
            Me.Owner = Owner
        End Sub
        Public Overloads Sub AddRange(ByVal Items As Shape())
            MyBase.AddRange(Items)
            Owner.Invalidate()
        End Sub
    End Class

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        For Each S As Shape In Shapes
            If S.Visible Then S.Draw(e.Graphics)
        Next
    End Sub
End Class
