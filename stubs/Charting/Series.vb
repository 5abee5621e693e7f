' A small stand-in for the framework chart (System.Windows.Forms.DataVisualization.Charting), written from the program's callers: series, their points, legends and the named collections of a chart.

Namespace System.Windows.Forms.DataVisualization.Charting

    ''' <summary>
    ''' An element a chart holds by name: a chart area, series, legend or annotation.
    ''' </summary>
    Public MustInherit Class ChartNamedElement
        Public Property Name As String = ""

        ''' <summary>The chart this element was added to, Nothing before that.</summary>
        Friend Chart As Chart

        ''' <summary>Asks the chart, if any, to paint again.</summary>
        Friend Sub Invalidate()
            If Chart IsNot Nothing Then Chart.Invalidate()
        End Sub
    End Class

    ''' <summary>
    ''' The chart areas, series, legends or annotations of a chart, by index and by name. An element
    ''' added or put in a place belongs to the chart from then on.
    ''' </summary>
    Public Class ChartNamedElementCollection(Of T As ChartNamedElement)
        Inherits Collection(Of T)

        Private ReadOnly _chart As Chart

        Friend Sub New(ByVal chart As Chart)
            _chart = chart
        End Sub

        ''' <summary>The element called name; a name that is not there throws.</summary>
        Default Public Overloads ReadOnly Property Item(ByVal name As String) As T
            Get
                Return Me.First(Function(e) e.Name = name)
            End Get
        End Property

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            item.Chart = _chart
            MyBase.InsertItem(index, item)
            _chart.Invalidate()
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As T)
            item.Chart = _chart
            MyBase.SetItem(index, item)
            _chart.Invalidate()
        End Sub
    End Class

    ''' <summary>
    ''' One point of a series: an X value, one Y value and an optional colour of its own.
    ''' </summary>
    Public Class DataPoint
        Private _color As Color = Color.Empty

        ''' <summary>The series the point was added to.</summary>
        Friend Owner As Series

        Public Sub New(ByVal xValue As Double, ByVal yValue As Double)
            Me.XValue = xValue
            YValues = New Double() {yValue}
        End Sub

        Public Property XValue As Double
        Public Property YValues As Double()

        ''' <summary>Colour of this point (and of the line leading to it); Empty takes the series colour.</summary>
        Public Property Color As Color
            Get
                Return _color
            End Get
            Set(ByVal value As Color)
                _color = value
                If Owner IsNot Nothing Then Owner.Invalidate()
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The points of a series. Every change asks the chart to paint again.
    ''' </summary>
    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        Private ReadOnly _series As Series

        Friend Sub New(ByVal series As Series)
            _series = series
        End Sub

        ''' <summary>Adds a point from two values of any type that converts to Double; returns its index.</summary>
        Public Function AddXY(ByVal xValue As Object, ByVal yValue As Object) As Integer
            Add(New DataPoint(CDbl(xValue), CDbl(yValue)))
            Return Count - 1
        End Function

        ''' <summary>Replaces the points by pairs of xValue and the first of yValues, as far as both go.</summary>
        Public Sub DataBindXY(ByVal xValue As IEnumerable, ByVal ParamArray yValues As IEnumerable())
            Items.Clear()
            Dim ys As IEnumerator = yValues(0).GetEnumerator()
            For Each x As Object In xValue
                If Not ys.MoveNext() Then Exit For
                Items.Add(New DataPoint(CDbl(x), CDbl(ys.Current)) With {.Owner = _series})
            Next
            _series.Invalidate()
        End Sub

        ''' <summary>The first point with the largest Y value, Nothing when there are no points.</summary>
        Public Function FindMaxByValue() As DataPoint
            Return Me.OrderByDescending(Function(p) p.YValues(0)).FirstOrDefault()
        End Function

        ''' <summary>The first point with the smallest Y value, Nothing when there are no points.</summary>
        Public Function FindMinByValue() As DataPoint
            Return Me.OrderBy(Function(p) p.YValues(0)).FirstOrDefault()
        End Function

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As DataPoint)
            item.Owner = _series
            MyBase.InsertItem(index, item)
            _series.Invalidate()
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As DataPoint)
            item.Owner = _series
            MyBase.SetItem(index, item)
            _series.Invalidate()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            _series.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            _series.Invalidate()
        End Sub
    End Class

    ''' <summary>
    ''' A series of points drawn in the chart area named by ChartArea, as a line, spline, points or
    ''' columns.
    ''' </summary>
    Public Class Series
        Inherits ChartNamedElement

        ''' <summary>Colours of series that set none, by their place in the chart.</summary>
        Private Shared ReadOnly Palette As Color() = {Color.FromArgb(65, 140, 240), Color.FromArgb(252, 180, 65), Color.FromArgb(224, 64, 10), Color.FromArgb(5, 100, 146), Color.FromArgb(191, 191, 191), Color.FromArgb(26, 59, 105)}

        Private _color As Color = Color.Empty
        Private _borderWidth As Integer = 1
        Private _enabled As Boolean = True

        Public Sub New()
            Points = New DataPointCollection(Me)
        End Sub

        Public ReadOnly Property Points As DataPointCollection
        Public Property ChartArea As String = ""
        Public Property ChartType As SeriesChartType = SeriesChartType.Column
        Public Property Legend As String = ""
        Public Property IsVisibleInLegend As Boolean = True
        Public Property MarkerStyle As MarkerStyle = MarkerStyle.None
        Public Property MarkerSize As Integer = 5
        Public Property MarkerColor As Color = Color.Empty
        Public Property YAxisType As AxisType = AxisType.Primary
        Public Property YValueType As ChartValueType = ChartValueType.Double
        Public Property Font As Font = ChartDefaults.Font
        Public Property ShadowColor As Color = Color.Empty
        Public Property BackSecondaryColor As Color = Color.Empty

        Public Property Color As Color
            Get
                Return _color
            End Get
            Set(ByVal value As Color)
                _color = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Width of the line in pixels.</summary>
        Public Property BorderWidth As Integer
            Get
                Return _borderWidth
            End Get
            Set(ByVal value As Integer)
                _borderWidth = value
                Invalidate()
            End Set
        End Property

        ''' <summary>A disabled series is neither drawn nor scaled.</summary>
        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(ByVal value As Boolean)
                _enabled = value
                Invalidate()
            End Set
        End Property

        ''' <summary>The colour the series is drawn in.</summary>
        Friend ReadOnly Property DrawColor As Color
            Get
                If Not _color.IsEmpty Then Return _color
                Return Palette(Math.Max(0, If(Chart Is Nothing, 0, Chart.Series.IndexOf(Me))) Mod Palette.Length)
            End Get
        End Property

        ''' <summary>The Y axis of area this series is drawn against.</summary>
        Friend Function YAxis(ByVal area As ChartArea) As Axis
            Return If(YAxisType = AxisType.Secondary, area.AxisY2, area.AxisY)
        End Function

        ''' <summary>Where point p is drawn in area, NaN where an axis cannot show it.</summary>
        Friend Function PixelOf(ByVal area As ChartArea, ByVal p As DataPoint) As PointF
            Return New PointF(area.AxisX.ValueToPixel(p.XValue), YAxis(area).ValueToPixel(p.YValues(0)))
        End Function

        ''' <summary>Half the width of a column: 0.4 of the smallest X step between points.</summary>
        Private Function ColumnHalfWidth(ByVal area As ChartArea) As Single
            Dim xs As Double() = Points.Select(Function(p) p.XValue).Distinct().OrderBy(Function(x) x).ToArray()
            Dim stepX As Double = 1
            If xs.Length > 1 Then stepX = Enumerable.Range(1, xs.Length - 1).Min(Function(i) xs(i) - xs(i - 1))
            Return Math.Abs(area.AxisX.ValueToPixel(xs.FirstOrDefault() + stepX) - area.AxisX.ValueToPixel(xs.FirstOrDefault())) * 0.4F
        End Function

        ''' <summary>The pixel row of Y = 0, kept inside the axis.</summary>
        Private Function ColumnBase(ByVal area As ChartArea) As Single
            Dim ay As Axis = YAxis(area)
            Return ay.AxisToPixel(Math.Max(ay.Low, Math.Min(ay.High, 0)))
        End Function

        ''' <summary>Draws the points of the series in area, clipped by the caller to the plot.</summary>
        Friend Sub Draw(ByVal g As Graphics, ByVal area As ChartArea)
            Dim pts As New List(Of PointF)
            Dim colors As New List(Of Color)
            For Each p As DataPoint In Points
                Dim q As PointF = PixelOf(area, p)
                If Single.IsNaN(q.X) OrElse Single.IsNaN(q.Y) Then Continue For
                pts.Add(q)
                colors.Add(If(p.Color.IsEmpty, DrawColor, p.Color))
            Next

            Select Case ChartType
                Case SeriesChartType.Point
                    DrawMarkers(g, pts, colors)
                Case SeriesChartType.Column
                    Dim half As Single = ColumnHalfWidth(area)
                    Dim base As Single = ColumnBase(area)
                    For i As Integer = 0 To pts.Count - 1
                        Using brush As New SolidBrush(colors(i))
                            g.FillRectangle(brush, pts(i).X - half, Math.Min(pts(i).Y, base), 2 * half, Math.Abs(base - pts(i).Y))
                        End Using
                    Next
                Case Else
                    If pts.Count > 1 Then
                        If colors.All(Function(c) c = DrawColor) Then
                            Using pen As New Pen(DrawColor, BorderWidth)
                                If ChartType = SeriesChartType.Spline Then g.DrawCurve(pen, pts.ToArray(), 0.5F) Else g.DrawLines(pen, pts.ToArray())
                            End Using
                        Else
                            ' A line leading to a point takes that point's colour.
                            For i As Integer = 1 To pts.Count - 1
                                Using pen As New Pen(colors(i), BorderWidth)
                                    g.DrawLine(pen, pts(i - 1), pts(i))
                                End Using
                            Next
                        End If
                    End If
                    If MarkerStyle <> MarkerStyle.None Then DrawMarkers(g, pts, colors)
            End Select
        End Sub

        Private Sub DrawMarkers(ByVal g As Graphics, ByVal pts As List(Of PointF), ByVal colors As List(Of Color))
            For i As Integer = 0 To pts.Count - 1
                Using brush As New SolidBrush(If(MarkerColor.IsEmpty OrElse colors(i).A = 0, colors(i), MarkerColor))
                    g.FillEllipse(brush, pts(i).X - MarkerSize / 2.0F, pts(i).Y - MarkerSize / 2.0F, MarkerSize, MarkerSize)
                End Using
            Next
        End Sub

        ''' <summary>Index of the point drawn nearest to (x, y) in area, within its column or 5 pixels; -1 when there is none.</summary>
        Friend Function HitPoint(ByVal area As ChartArea, ByVal x As Integer, ByVal y As Integer) As Integer
            Dim half As Single = If(ChartType = SeriesChartType.Column, ColumnHalfWidth(area), Math.Max(5, MarkerSize / 2.0F))
            Dim base As Single = ColumnBase(area)
            Dim best As Integer = -1
            Dim bestDistance As Single = Single.MaxValue
            For i As Integer = 0 To Points.Count - 1
                Dim q As PointF = PixelOf(area, Points(i))
                Dim dx As Single = Math.Abs(q.X - x)
                Dim dy As Single = If(ChartType <> SeriesChartType.Column, Math.Abs(q.Y - y), If(y >= Math.Min(q.Y, base) AndAlso y <= Math.Max(q.Y, base), 0, Single.MaxValue))
                If dx <= half AndAlso dy <= half AndAlso dx + dy < bestDistance Then
                    best = i
                    bestDistance = dx + dy
                End If
            Next
            Return best
        End Function
    End Class

    ''' <summary>
    ''' A legend: one row with a coloured mark and the name of each series that names it, above the
    ''' chart area it is docked to (or above the chart).
    ''' </summary>
    Public Class Legend
        Inherits ChartNamedElement

        Public Property Enabled As Boolean = True
        Public Property DockedToChartArea As String = ""
        Public Property Docking As Docking = Docking.Top
        Public Property IsDockedInsideChartArea As Boolean = True
        Public Property LegendStyle As LegendStyle = LegendStyle.Row
        Public Property IsEquallySpacedItems As Boolean
        Public Property IsTextAutoFit As Boolean = True
        Public Property TitleAlignment As StringAlignment = StringAlignment.Center
        Public Property Font As Font = ChartDefaults.Font
        Public Property ForeColor As Color = Color.Black
        Public Property BackColor As Color = Color.Empty

        ''' <summary>Where the legend was last laid out.</summary>
        Private _bounds As RectangleF

        Private Function Items() As List(Of Series)
            Return Chart.Series.Where(Function(s) s.Legend = Name AndAlso s.IsVisibleInLegend).ToList()
        End Function

        ''' <summary>Lays the legend out as a row at top, left to width; returns the height it takes.</summary>
        Friend Function Arrange(ByVal g As Graphics, ByVal left As Single, ByVal top As Single, ByVal width As Single) As Single
            If Not Enabled OrElse Items().Count = 0 Then
                _bounds = RectangleF.Empty
                Return 0
            End If
            _bounds = New RectangleF(left, top, width, Font.GetHeight(g) + 6)
            Return _bounds.Height
        End Function

        Friend Sub Draw(ByVal g As Graphics)
            If _bounds.IsEmpty Then Return
            Dim items As List(Of Series) = Me.Items()
            Dim widths As Single() = items.Select(Function(s) 24 + g.MeasureString(s.Name, Font).Width + 10).ToArray()
            Dim x As Single = _bounds.Left + Math.Max(0, (_bounds.Width - widths.Sum()) / 2)
            Dim y As Single = _bounds.Top + _bounds.Height / 2
            Using back As New SolidBrush(BackColor), fore As New SolidBrush(ForeColor)
                If Not BackColor.IsEmpty Then g.FillRectangle(back, _bounds)
                For i As Integer = 0 To items.Count - 1
                    Using pen As New Pen(items(i).DrawColor, 3)
                        g.DrawLine(pen, x, y, x + 20, y)
                    End Using
                    g.DrawString(items(i).Name, Font, fore, x + 24, y - Font.GetHeight(g) / 2)
                    x += widths(i)
                Next
            End Using
        End Sub
    End Class

    ''' <summary>Fonts the chart elements start with.</summary>
    Friend Module ChartDefaults
        Friend ReadOnly Font As New Font(FontFamily.GenericSansSerif, 8.0F)
    End Module

End Namespace
