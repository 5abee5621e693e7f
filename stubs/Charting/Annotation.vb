' A small stand-in for the framework chart (System.Windows.Forms.DataVisualization.Charting), written from the program's callers: the annotations (lines, text and callouts).
Namespace System.Windows.Forms.DataVisualization.Charting

    ''' <summary>
    ''' Something drawn over a chart area at X and Y, which are values of its axes (NaN: not placed).
    ''' </summary>
    Public MustInherit Class Annotation
        Inherits ChartNamedElement

        Private _x As Double = Double.NaN
        Private _y As Double = Double.NaN
        Private _visible As Boolean = True

        ''' <summary>"ChartArea1\rX" and "ChartArea1\rY": the chart area and axis the annotation is placed by.</summary>
        Public Property AxisXName As String = ""
        Public Property YAxisName As String = ""
        Public Property ClipToChartArea As String = ""
        Public Property Alignment As ContentAlignment = ContentAlignment.MiddleCenter
        ''' <summary>The point of the annotation that sits on its anchor.</summary>
        Public Property AnchorAlignment As ContentAlignment = ContentAlignment.BottomCenter
        Public Property AnchorDataPoint As DataPoint
        Public Property Font As Font = ChartDefaults.Font
        Public Property ForeColor As Color = Color.Black
        Public Property LineColor As Color = Color.Black
        Public Property IsSizeAlwaysRelative As Boolean = True

        Public Property X As Double
            Get
                Return _x
            End Get
            Set(ByVal value As Double)
                _x = value
                Invalidate()
            End Set
        End Property

        Public Property Y As Double
            Get
                Return _y
            End Get
            Set(ByVal value As Double)
                _y = value
                Invalidate()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value
                Invalidate()
            End Set
        End Property

        ''' <summary>The chart area that places the annotation: its anchor point's, else the one AxisXName names, else the first.</summary>
        Friend Function Area() As ChartArea
            If AnchorDataPoint IsNot Nothing AndAlso AnchorDataPoint.Owner IsNot Nothing Then Return Chart.AreaOf(AnchorDataPoint.Owner)
            Dim name As String = AxisXName.Split("\"c)(0)
            Return If(Chart.ChartAreas.FirstOrDefault(Function(a) a.Name = name), Chart.ChartAreas.FirstOrDefault())
        End Function

        Friend MustOverride Sub Draw(ByVal g As Graphics, ByVal area As ChartArea)
    End Class

    ''' <summary>A line from X, Y; the program's plain line annotations are given no place, so they draw nothing.</summary>
    Public Class LineAnnotation
        Inherits Annotation

        Public Property IsInfinitive As Boolean

        Friend Overrides Sub Draw(ByVal g As Graphics, ByVal area As ChartArea)
        End Sub
    End Class

    ''' <summary>A line across the plot at Y.</summary>
    Public Class HorizontalLineAnnotation
        Inherits LineAnnotation

        Friend Overrides Sub Draw(ByVal g As Graphics, ByVal area As ChartArea)
            Dim p As Single = area.AxisY.ValueToPixel(Y)
            If Not (p >= area.PlotRect.Top AndAlso p <= area.PlotRect.Bottom) Then Return
            Using pen As New Pen(LineColor)
                g.DrawLine(pen, area.PlotRect.Left, p, area.PlotRect.Right, p)
            End Using
        End Sub
    End Class

    ''' <summary>A line down the plot at X.</summary>
    Public Class VerticalLineAnnotation
        Inherits LineAnnotation

        Friend Overrides Sub Draw(ByVal g As Graphics, ByVal area As ChartArea)
            Dim p As Single = area.AxisX.ValueToPixel(X)
            If Not (p >= area.PlotRect.Left AndAlso p <= area.PlotRect.Right) Then Return
            Using pen As New Pen(LineColor)
                g.DrawLine(pen, p, area.PlotRect.Top, p, area.PlotRect.Bottom)
            End Using
        End Sub
    End Class

    ''' <summary>Text placed so that its AnchorAlignment point sits on X, Y.</summary>
    Public Class TextAnnotation
        Inherits Annotation

        Public Property Text As String = ""

        ''' <summary>Where the text goes when its anchor is at the pixel anchor.</summary>
        Protected Function TextBox(ByVal g As Graphics, ByVal anchor As PointF) As RectangleF
            Dim size As SizeF = g.MeasureString(Text, Font)
            Dim a As Integer = AnchorAlignment
            Dim fx As Single = If((a And &H111) <> 0, 0, If((a And &H222) <> 0, 0.5F, 1))
            Dim fy As Single = If(a < &H10, 0, If(a < &H100, 0.5F, 1))
            Return New RectangleF(anchor.X - fx * size.Width, anchor.Y - fy * size.Height, size.Width, size.Height)
        End Function

        ''' <summary>The pixel of the anchor: the anchor point's, else X, Y; NaN when not placed.</summary>
        Protected Function AnchorPixel(ByVal area As ChartArea) As PointF
            If AnchorDataPoint IsNot Nothing AndAlso AnchorDataPoint.Owner IsNot Nothing Then Return AnchorDataPoint.Owner.PixelOf(area, AnchorDataPoint)
            Return New PointF(area.AxisX.ValueToPixel(X), area.AxisY.ValueToPixel(Y))
        End Function

        Friend Overrides Sub Draw(ByVal g As Graphics, ByVal area As ChartArea)
            Dim anchor As PointF = AnchorPixel(area)
            If String.IsNullOrEmpty(Text) OrElse Single.IsNaN(anchor.X) OrElse Single.IsNaN(anchor.Y) Then Return
            Using brush As New SolidBrush(ForeColor)
                g.DrawString(Text, Font, brush, TextBox(g, anchor).Location)
            End Using
        End Sub
    End Class

    ''' <summary>Text in a box above and right of its anchor point, with a line down to the point.</summary>
    Public Class CalloutAnnotation
        Inherits TextAnnotation

        Public Sub New()
            AnchorAlignment = ContentAlignment.BottomLeft
        End Sub

        Public Property CalloutStyle As CalloutStyle = CalloutStyle.Rectangle

        Friend Overrides Sub Draw(ByVal g As Graphics, ByVal area As ChartArea)
            Dim anchor As PointF = AnchorPixel(area)
            If String.IsNullOrEmpty(Text) OrElse Single.IsNaN(anchor.X) OrElse Single.IsNaN(anchor.Y) Then Return
            Dim box As RectangleF = TextBox(g, New PointF(anchor.X + 12, anchor.Y - 12))
            box.Inflate(3, 2)
            Using pen As New Pen(LineColor), brush As New SolidBrush(ForeColor)
                g.DrawLine(pen, anchor.X, anchor.Y, box.Left, box.Bottom)
                g.FillRectangle(Brushes.White, box)
                g.DrawRectangle(pen, box.X, box.Y, box.Width, box.Height)
                g.DrawString(Text, Font, brush, box.X + 3, box.Y + 2)
            End Using
        End Sub
    End Class

End Namespace
