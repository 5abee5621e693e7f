' Small stand-in for the outside Microsoft.VisualBasic.PowerPacks ShapeContainer and RectangleShape, written from the program's callers.
Namespace Microsoft.VisualBasic.PowerPacks

    ''' <summary>
    ''' Whether a shape's inside is left transparent or painted with its BackColor.
    ''' </summary>
    Public Enum BackStyle As Integer
        Transparent = 0
        Opaque = 1
    End Enum

    ''' <summary>
    ''' A shape drawn by the ShapeContainer that holds it.
    ''' </summary>
    Public MustInherit Class Shape
        Public Property Name As String = ""
        Public Property BorderWidth As Integer = 1

        Public MustOverride Sub Draw(ByVal g As Graphics)
    End Class

    ''' <summary>
    ''' A rectangle with rounded corners of CornerRadius, filled with BackColor when BackStyle is
    ''' Opaque and then with FillColor, outlined BorderWidth pixels wide.
    ''' </summary>
    Public Class RectangleShape
        Inherits Shape

        Public Property Location As Point
        Public Property Size As Size = New Size(75, 23)
        Public Property BackColor As Color = SystemColors.Control
        Public Property BackStyle As BackStyle = BackStyle.Transparent
        Public Property FillColor As Color = Color.Transparent
        Public Property CornerRadius As Integer = 0

        Public Overrides Sub Draw(ByVal g As Graphics)
            Dim r As New Rectangle(Location, Size)
            Using path As New GraphicsPath()
                ' Corner arcs of diameter 2 * CornerRadius, capped to the rectangle's size.
                Dim d As Integer = Math.Min(2 * CornerRadius, Math.Min(r.Width, r.Height))
                If d > 0 Then
                    path.AddArc(r.Left, r.Top, d, d, 180, 90)
                    path.AddArc(r.Right - d, r.Top, d, d, 270, 90)
                    path.AddArc(r.Right - d, r.Bottom - d, d, d, 0, 90)
                    path.AddArc(r.Left, r.Bottom - d, d, d, 90, 90)
                    path.CloseFigure()
                Else
                    path.AddRectangle(r)
                End If
                If BackStyle = BackStyle.Opaque Then
                    Using b As New SolidBrush(BackColor)
                        g.FillPath(b, path)
                    End Using
                End If
                Using b As New SolidBrush(FillColor)
                    g.FillPath(b, path)
                End Using
                If BorderWidth > 0 Then
                    Using p As New Pen(SystemColors.WindowText, BorderWidth)
                        g.DrawPath(p, path)
                    End Using
                End If
            End Using
        End Sub
    End Class

    ''' <summary>
    ''' The control that holds and draws shapes; its own mouse events serve the shapes on it.
    ''' </summary>
    Public Class ShapeContainer
        Inherits UserControl

        Public ReadOnly Property Shapes As New List(Of Shape)

        Public Sub New()
            DoubleBuffered = True
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
            For Each s As Shape In Shapes
                s.Draw(e.Graphics)
            Next
        End Sub
    End Class

End Namespace
