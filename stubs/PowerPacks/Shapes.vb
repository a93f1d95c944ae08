' Stand-in for Visual Basic PowerPacks (ShapeContainer, Shape, RectangleShape), which no package
' registry serves. Only the members the simulators' designers set; the container paints each
' rectangle with its back colour and border colour at its location and size (FillColor is kept
' but, as with the default transparent fill style, not painted).
Imports System.Drawing
Imports System.Windows.Forms

Public MustInherit Class Shape
    Public Property Name As String
    Public Property BackColor As Color = SystemColors.Control
    Public Property BorderColor As Color = SystemColors.WindowText
    Public Property FillColor As Color = Color.Transparent
    Public Property Location As Point
    Public Property Size As Size

    Protected Friend MustOverride Sub Draw(ByVal g As Graphics)
End Class

Public Class RectangleShape
    Inherits Shape

    Protected Friend Overrides Sub Draw(ByVal g As Graphics)
        Dim r As New Rectangle(Location, Size)
        Using b As New SolidBrush(BackColor)
            g.FillRectangle(b, r)
        End Using
        Using p As New Pen(BorderColor)
            g.DrawRectangle(p, r)
        End Using
    End Sub
End Class

Public Class ShapeContainer
    Inherits UserControl

    Public ReadOnly Property Shapes As New List(Of Shape)

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        For Each s As Shape In Shapes
            s.Draw(e.Graphics)
        Next
    End Sub

    ' When the form is autoscaled, the shapes move and grow by the container's factors.
    Protected Overrides Sub ScaleCore(ByVal dx As Single, ByVal dy As Single)
        MyBase.ScaleCore(dx, dy)
        For Each s As Shape In Shapes
            s.Location = New Point(CInt(s.Location.X * dx), CInt(s.Location.Y * dy))
            s.Size = New Size(CInt(s.Size.Width * dx), CInt(s.Size.Height * dy))
        Next
    End Sub
End Class
