' A small stand-in for the framework chart (System.Windows.Forms.DataVisualization.Charting), written from the program's callers: chart areas, their axes, grids, labels, cursors and views.
Namespace System.Windows.Forms.DataVisualization.Charting

    ''' <summary>
    ''' A plot with an X axis, a Y axis and a secondary Y axis, drawing the series that name it, and
    ''' a cursor on X and on Y that let the user drag out a selection.
    ''' </summary>
    Public Class ChartArea
        Inherits ChartNamedElement

        Public Sub New()
            AxisX = New Axis(Me, False, False)
            AxisY = New Axis(Me, True, False)
            AxisY2 = New Axis(Me, True, True)
            CursorX = New Cursor(AxisX)
            CursorY = New Cursor(AxisY)
        End Sub

        Public ReadOnly Property AxisX As Axis
        Public ReadOnly Property AxisY As Axis
        Public ReadOnly Property AxisY2 As Axis
        Public ReadOnly Property CursorX As Cursor
        Public ReadOnly Property CursorY As Cursor
        Public ReadOnly Property InnerPlotPosition As New ElementPosition()
        Public Property BackColor As Color = Color.Empty
        Public Property BorderDashStyle As ChartDashStyle = ChartDashStyle.NotSet
        Public Property IsSameFontSizeForAllAxes As Boolean
        Public Property AlignWithChartArea As String = ""

        ''' <summary>The rectangle the area takes, and inside it the plot, as last laid out.</summary>
        Friend Bounds As RectangleF
        Friend PlotRect As RectangleF

        ''' <summary>True when a series draws against the secondary Y axis, which then shows.</summary>
        Private _hasY2 As Boolean

        ''' <summary>Scales the axes to the series now in the area, as painting does.</summary>
        Public Sub RecalculateAxesScale()
            If Chart IsNot Nothing Then Chart.Arrange()
        End Sub

        ''' <summary>Lays the area out, before any painting has done so.</summary>
        Friend Sub EnsureArranged()
            If PlotRect.IsEmpty AndAlso Chart IsNot Nothing Then Chart.Arrange()
        End Sub

        ''' <summary>The enabled series drawn in this area.</summary>
        Friend Function AreaSeries() As List(Of Series)
            Return Chart.Series.Where(Function(s) s.Enabled AndAlso Chart.AreaOf(s) Is Me).ToList()
        End Function

        ''' <summary>Scales the axes to the data and fits the plot into bounds, leaving room for labels and titles.</summary>
        Friend Sub Arrange(ByVal g As Graphics, ByVal bounds As RectangleF)
            Me.Bounds = bounds
            Dim list As List(Of Series) = AreaSeries()
            Dim ys = Function(secondary As Boolean) list.Where(Function(s) (s.YAxisType = AxisType.Secondary) = secondary).SelectMany(Function(s) s.Points).Select(Function(p) p.YValues(0))
            _hasY2 = list.Any(Function(s) s.YAxisType = AxisType.Secondary)
            AxisX.Scale(list.SelectMany(Function(s) s.Points).Select(Function(p) p.XValue), bounds.Width)
            AxisY.Scale(ys(False), bounds.Height)
            AxisY2.Scale(ys(True), bounds.Height)

            If InnerPlotPosition.Auto Then
                Dim left As Single = AxisY.Thickness(g) + 4
                Dim right As Single = If(_hasY2, AxisY2.Thickness(g), 16)
                Dim bottom As Single = AxisX.Thickness(g)
                PlotRect = New RectangleF(bounds.Left + left, bounds.Top + 8, Math.Max(1, bounds.Width - left - right), Math.Max(1, bounds.Height - 8 - bottom))
            Else
                With InnerPlotPosition
                    PlotRect = New RectangleF(bounds.Left + bounds.Width * .X / 100, bounds.Top + bounds.Height * .Y / 100, Math.Max(1, bounds.Width * .Width / 100), Math.Max(1, bounds.Height * .Height / 100))
                End With
            End If
        End Sub

        ''' <summary>Paints the area as last laid out: grids, series, border, axes and the user's selection.</summary>
        Friend Sub Draw(ByVal g As Graphics)
            If Not BackColor.IsEmpty Then
                Using brush As New SolidBrush(BackColor)
                    g.FillRectangle(brush, Bounds)
                End Using
            End If
            AxisX.DrawGrids(g)
            AxisY.DrawGrids(g)
            If _hasY2 Then AxisY2.DrawGrids(g)

            Dim state As GraphicsState = g.Save()
            g.SetClip(PlotRect)
            For Each s As Series In AreaSeries()
                s.Draw(g, Me)
            Next
            g.Restore(state)

            If BorderDashStyle <> ChartDashStyle.NotSet Then g.DrawRectangle(Pens.Black, PlotRect.X, PlotRect.Y, PlotRect.Width, PlotRect.Height)
            AxisX.DrawAxis(g)
            AxisY.DrawAxis(g)
            If _hasY2 Then AxisY2.DrawAxis(g)

            ' The selection spans the whole plot along a cursor that has none.
            Dim x1, x2, y1, y2 As Single
            Dim onX As Boolean = CursorX.PixelSpan(x1, x2)
            Dim onY As Boolean = CursorY.PixelSpan(y1, y2)
            Dim color As Color = If(onX, CursorX.SelectionColor, CursorY.SelectionColor)
            If (onX OrElse onY) AndAlso Not color.IsEmpty Then
                Using brush As New SolidBrush(Color.FromArgb(120, color))
                    g.FillRectangle(brush, Math.Min(x1, x2), Math.Min(y1, y2), Math.Abs(x2 - x1), Math.Abs(y2 - y1))
                End Using
            End If
        End Sub
    End Class

    ''' <summary>
    ''' An axis of a chart area. Minimum and Maximum are NaN for automatic; on a logarithmic axis they
    ''' are plain values, while positions (Low, High, intervals, pixel positions, cursor selections)
    ''' are log10 of the value.
    ''' </summary>
    Public Class Axis
        Private ReadOnly _area As ChartArea
        Friend ReadOnly IsVertical As Boolean
        Friend ReadOnly IsSecondary As Boolean

        Private _minimum As Double = Double.NaN
        Private _maximum As Double = Double.NaN
        Private _isLogarithmic As Boolean
        Private _title As String = ""

        ''' <summary>The limits the last automatic scaling found, NaN until then.</summary>
        Private _autoMinimum As Double = Double.NaN
        Private _autoMaximum As Double = Double.NaN

        ''' <summary>The positions shown at the ends of the axis, and its major interval, as last scaled.</summary>
        Friend Low As Double = 0
        Friend High As Double = 1
        Friend MajorStep As Double = 1

        Friend Sub New(ByVal area As ChartArea, ByVal vertical As Boolean, ByVal secondary As Boolean)
            _area = area
            IsVertical = vertical
            IsSecondary = secondary
            ScaleView = New AxisScaleView(Me)
        End Sub

        Public ReadOnly Property ScaleView As AxisScaleView
        Public ReadOnly Property ScrollBar As New AxisScrollBar()
        Public ReadOnly Property LabelStyle As New LabelStyle()
        Public ReadOnly Property MajorGrid As New Grid(True)
        Public ReadOnly Property MinorGrid As New Grid(False)
        Public ReadOnly Property MajorTickMark As New TickMark(True)
        Public ReadOnly Property MinorTickMark As New TickMark(False)
        Public ReadOnly Property CustomLabels As New CustomLabelsCollection()
        ''' <summary>The major interval; 0 or NaN for automatic.</summary>
        Public Property Interval As Double
        Public Property IntervalAutoMode As IntervalAutoMode
        Public Property IsLabelAutoFit As Boolean = True
        Public Property LineColor As Color = Color.Black
        Public Property LineWidth As Integer = 1
        Public Property TitleFont As Font = ChartDefaults.Font
        Public Property TitleForeColor As Color = Color.Black

        ''' <summary>The lowest value shown: as set, or NaN for automatic, which reads back the scaled value once the chart is laid out.</summary>
        Public Property Minimum As Double
            Get
                Return If(Double.IsNaN(_minimum), _autoMinimum, _minimum)
            End Get
            Set(ByVal value As Double)
                _minimum = value
                _autoMinimum = Double.NaN
                Invalidate()
            End Set
        End Property

        ''' <summary>The highest value shown: as set, or NaN for automatic, which reads back the scaled value once the chart is laid out.</summary>
        Public Property Maximum As Double
            Get
                Return If(Double.IsNaN(_maximum), _autoMaximum, _maximum)
            End Get
            Set(ByVal value As Double)
                _maximum = value
                _autoMaximum = Double.NaN
                Invalidate()
            End Set
        End Property

        Public Property IsLogarithmic As Boolean
            Get
                Return _isLogarithmic
            End Get
            Set(ByVal value As Boolean)
                _isLogarithmic = value
                Invalidate()
            End Set
        End Property

        Public Property Title As String
            Get
                Return _title
            End Get
            Set(ByVal value As String)
                _title = value
                Invalidate()
            End Set
        End Property

        Friend Sub Invalidate()
            _area.Invalidate()
        End Sub

        ''' <summary>The axis position (log10 on a logarithmic axis) of a value, and back.</summary>
        Friend Function ToAxis(ByVal value As Double) As Double
            Return If(_isLogarithmic, Math.Log10(value), value)
        End Function

        Friend Function FromAxis(ByVal position As Double) As Double
            Return If(_isLogarithmic, Math.Pow(10, position), position)
        End Function

        ''' <summary>The pixel of an axis position in the plot, kept within GDI+'s range; NaN stays NaN.</summary>
        Friend Function AxisToPixel(ByVal position As Double) As Single
            Dim r As RectangleF = _area.PlotRect
            Dim f As Double = (position - Low) / (High - Low)
            Return CSng(Math.Max(-100000.0, Math.Min(100000.0, If(IsVertical, r.Bottom - f * r.Height, r.Left + f * r.Width))))
        End Function

        ''' <summary>The pixel of a value, NaN when the axis cannot show it.</summary>
        Friend Function ValueToPixel(ByVal value As Double) As Single
            Return AxisToPixel(ToAxis(value))
        End Function

        ''' <summary>The axis position (log10 of the value on a logarithmic axis) under a pixel of the chart.</summary>
        Public Function PixelPositionToValue(ByVal position As Double) As Double
            _area.EnsureArranged()
            Dim r As RectangleF = _area.PlotRect
            Dim f As Double = If(IsVertical, (r.Bottom - position) / r.Height, (position - r.Left) / r.Width)
            Return Low + f * (High - Low)
        End Function

        ''' <summary>The pixel of the chart at an axis position (log10 of the value on a logarithmic axis); the inverse of PixelPositionToValue.</summary>
        Public Function ValueToPixelPosition(ByVal axisValue As Double) As Double
            _area.EnsureArranged()
            Return AxisToPixel(axisValue)
        End Function

        ''' <summary>A round interval (1, 2 or 5 times a power of ten) at least raw.</summary>
        Private Shared Function NiceStep(ByVal raw As Double) As Double
            If Not raw > 0 Then Return 1
            Dim p As Double = Math.Pow(10, Math.Floor(Math.Log10(raw)))
            Dim f As Double = raw / p
            Return p * If(f <= 1, 1, If(f <= 2, 2, If(f <= 5, 5, 10)))
        End Function

        ''' <summary>
        ''' Finds Low, High and MajorStep from values and the set limits. An automatic end is rounded
        ''' out to the interval; a linear Y axis always shows zero; a zoomed view shows its own range.
        ''' </summary>
        Friend Sub Scale(ByVal values As IEnumerable(Of Double), ByVal length As Single)
            Dim lo As Double = Double.NaN
            Dim hi As Double = Double.NaN
            For Each v As Double In values
                Dim a As Double = ToAxis(v)
                If Double.IsNaN(a) OrElse Double.IsInfinity(a) Then Continue For
                If Double.IsNaN(lo) OrElse a < lo Then lo = a
                If Double.IsNaN(hi) OrElse a > hi Then hi = a
            Next
            If Double.IsNaN(lo) Then
                lo = 0
                hi = 1
            End If
            If IsVertical AndAlso Not _isLogarithmic Then
                lo = Math.Min(lo, 0)
                hi = Math.Max(hi, 0)
            End If

            Dim setLo As Double = ToAxis(_minimum)
            Dim setHi As Double = ToAxis(_maximum)
            If Not Double.IsNaN(setLo) Then lo = setLo
            If Not Double.IsNaN(setHi) Then hi = setHi
            If Not hi > lo Then
                If Double.IsNaN(setHi) Then hi = lo + 1 Else lo = hi - 1
            End If

            Dim count As Double = Math.Max(2, length / If(IsVertical, 40, 90))
            MajorStep = If(Interval > 0, Interval, NiceStep((hi - lo) / count))
            If _isLogarithmic AndAlso Not Interval > 0 Then MajorStep = Math.Max(1, Math.Round(MajorStep))
            If Double.IsNaN(setLo) Then lo = Math.Floor(lo / MajorStep + 0.000001) * MajorStep
            If Double.IsNaN(setHi) Then hi = Math.Ceiling(hi / MajorStep - 0.000001) * MajorStep
            _autoMinimum = FromAxis(lo)
            _autoMaximum = FromAxis(hi)

            If ScaleView.IsZoomed Then
                Low = ScaleView.ViewMinimum
                High = ScaleView.ViewMaximum
                If Not Interval > 0 Then MajorStep = NiceStep((High - Low) / count)
            Else
                Low = lo
                High = hi
            End If
        End Sub

        ''' <summary>The multiples of stepSize from Low to High; a step too fine for the range is made coarser.</summary>
        Private Function Positions(ByVal stepSize As Double) As List(Of Double)
            If Not stepSize > 0 OrElse (High - Low) / stepSize > 500 Then stepSize = NiceStep((High - Low) / 10)
            Dim list As New List(Of Double)
            For k As Double = Math.Ceiling(Low / stepSize - 0.000001) To Math.Floor(High / stepSize + 0.000001)
                list.Add(k * stepSize)
            Next
            Return list
        End Function

        ''' <summary>Minor positions: 2 to 9 times each power of ten on a logarithmic axis, else every interval (a fifth of major when unset).</summary>
        Private Function MinorPositions(ByVal interval As Double, ByVal major As Double) As List(Of Double)
            If Not _isLogarithmic Then Return Positions(If(interval > 0, interval, major / 5))
            Dim list As New List(Of Double)
            For k As Double = Math.Floor(Low) To Math.Ceiling(High)
                For m As Integer = 2 To 9
                    Dim a As Double = k + Math.Log10(m)
                    If a >= Low AndAlso a <= High Then list.Add(a)
                Next
            Next
            Return list
        End Function

        Private Function Major(ByVal interval As Double) As Double
            Return If(interval > 0, interval, MajorStep)
        End Function

        ''' <summary>The labels as (position, text): the custom labels when there are any, else one per label interval.</summary>
        Private Function Labels() As List(Of KeyValuePair(Of Double, String))
            If CustomLabels.Count > 0 Then
                Return CustomLabels.Select(Function(c) New KeyValuePair(Of Double, String)((c.FromPosition + c.ToPosition) / 2, c.Text)).Where(Function(l) l.Key >= Low AndAlso l.Key <= High).ToList()
            End If
            Return Positions(Major(LabelStyle.Interval)).Select(Function(a) New KeyValuePair(Of Double, String)(a, If(LabelStyle.Format <> "", FromAxis(a).ToString(LabelStyle.Format), FromAxis(a).ToString("G10")))).ToList()
        End Function

        ''' <summary>Room the labels take across the axis: the widest label beside a vertical axis, one line below a horizontal one.</summary>
        Private Function LabelExtent(ByVal g As Graphics) As Single
            If Not LabelStyle.Enabled Then Return 0
            If Not IsVertical Then Return LabelStyle.Font.GetHeight(g)
            Return Labels().Select(Function(l) g.MeasureString(l.Value, LabelStyle.Font).Width).DefaultIfEmpty(0).Max()
        End Function

        ''' <summary>Room the axis takes beside the plot: ticks, labels and title.</summary>
        Friend Function Thickness(ByVal g As Graphics) As Single
            Return 7 + LabelExtent(g) + If(_title <> "", TitleFont.GetHeight(g) + 2, 0) + 2
        End Function

        Private Sub DrawLines(ByVal g As Graphics, ByVal grid As Grid, ByVal positions As List(Of Double), ByVal from As Single, ByVal [to] As Single)
            Using pen As Pen = grid.MakePen()
                For Each a As Double In positions
                    Dim p As Single = AxisToPixel(a)
                    If IsVertical Then g.DrawLine(pen, from, p, [to], p) Else g.DrawLine(pen, p, from, p, [to])
                Next
            End Using
        End Sub

        ''' <summary>Draws the minor and major grid lines across the plot.</summary>
        Friend Sub DrawGrids(ByVal g As Graphics)
            Dim r As RectangleF = _area.PlotRect
            Dim from As Single = If(IsVertical, r.Left, r.Top)
            Dim [to] As Single = If(IsVertical, r.Right, r.Bottom)
            If MinorGrid.Enabled Then DrawLines(g, MinorGrid, MinorPositions(MinorGrid.Interval, Major(MajorGrid.Interval)), from, [to])
            If MajorGrid.Enabled Then DrawLines(g, MajorGrid, Positions(Major(MajorGrid.Interval)), from, [to])
        End Sub

        ''' <summary>Draws the axis line on its edge of the plot, the tick marks, the labels and the title outside it.</summary>
        Friend Sub DrawAxis(ByVal g As Graphics)
            Dim r As RectangleF = _area.PlotRect
            Dim edge As Single = If(Not IsVertical, r.Bottom, If(IsSecondary, r.Right, r.Left))
            Dim out As Single = If(IsVertical AndAlso Not IsSecondary, -1, 1)
            Using pen As New Pen(LineColor, LineWidth)
                If IsVertical Then g.DrawLine(pen, edge, r.Top, edge, r.Bottom) Else g.DrawLine(pen, r.Left, edge, r.Right, edge)
            End Using
            If MinorTickMark.Enabled Then DrawLines(g, MinorTickMark, MinorPositions(MinorTickMark.Interval, Major(MajorTickMark.Interval)), edge, edge + out * 3)
            If MajorTickMark.Enabled Then DrawLines(g, MajorTickMark, Positions(Major(MajorTickMark.Interval)), edge, edge + out * 5)

            Dim extent As Single = LabelExtent(g)
            If LabelStyle.Enabled Then
                Using brush As New SolidBrush(LabelStyle.ForeColor)
                    For Each l As KeyValuePair(Of Double, String) In Labels()
                        Dim size As SizeF = g.MeasureString(l.Value, LabelStyle.Font)
                        Dim p As Single = AxisToPixel(l.Key)
                        If IsVertical Then
                            g.DrawString(l.Value, LabelStyle.Font, brush, If(IsSecondary, edge + 7, edge - 7 - size.Width), p - size.Height / 2)
                        Else
                            g.DrawString(l.Value, LabelStyle.Font, brush, p - size.Width / 2, edge + 7)
                        End If
                    Next
                End Using
            End If

            If _title = "" Then Return
            Dim titleSize As SizeF = g.MeasureString(_title, TitleFont)
            Using brush As New SolidBrush(TitleForeColor)
                If IsVertical Then
                    ' The title of a Y axis reads upwards, centred on the axis.
                    Dim state As GraphicsState = g.Save()
                    g.TranslateTransform(edge + out * (7 + extent + 2 + titleSize.Height / 2), r.Top + r.Height / 2)
                    g.RotateTransform(-90)
                    g.DrawString(_title, TitleFont, brush, -titleSize.Width / 2, -titleSize.Height / 2)
                    g.Restore(state)
                Else
                    g.DrawString(_title, TitleFont, brush, r.Left + (r.Width - titleSize.Width) / 2, edge + 7 + extent + 2)
                End If
            End Using
        End Sub
    End Class

    ''' <summary>Lines across the plot (or, as a TickMark, beside the axis) at an interval: 0 or NaN takes the axis's.</summary>
    Public Class Grid
        Friend Sub New(ByVal enabled As Boolean)
            Me.Enabled = enabled
        End Sub

        Public Property Enabled As Boolean
        Public Property Interval As Double = Double.NaN
        Public Property LineColor As Color = Color.Black
        Public Property LineWidth As Integer = 1
        Public Property LineDashStyle As ChartDashStyle = ChartDashStyle.Solid

        Friend Function MakePen() As Pen
            Dim pen As New Pen(LineColor, LineWidth)
            If LineDashStyle = ChartDashStyle.Dash Then pen.DashStyle = DashStyle.Dash
            If LineDashStyle = ChartDashStyle.Dot Then pen.DashStyle = DashStyle.Dot
            Return pen
        End Function
    End Class

    ''' <summary>Tick marks on the axis line.</summary>
    Public Class TickMark
        Inherits Grid

        Friend Sub New(ByVal enabled As Boolean)
            MyBase.New(enabled)
        End Sub

        Public Property Size As Single = 1
        Public Property IntervalType As DateTimeIntervalType
    End Class

    ''' <summary>How the labels of an axis look; Format is a .NET number format, Interval 0 or NaN takes the axis's.</summary>
    Public Class LabelStyle
        Public Property Enabled As Boolean = True
        Public Property Font As Font = ChartDefaults.Font
        Public Property ForeColor As Color = Color.Black
        Public Property Format As String = ""
        Public Property Interval As Double = Double.NaN
    End Class

    ''' <summary>A label drawn centred between two positions of the axis in place of the automatic ones.</summary>
    Public Class CustomLabel
        Public Property FromPosition As Double
        Public Property ToPosition As Double
        Public Property Text As String = ""
    End Class

    Public Class CustomLabelsCollection
        Inherits List(Of CustomLabel)

        Public Overloads Function Add(ByVal fromPosition As Double, ByVal toPosition As Double, ByVal text As String, ByVal rowIndex As Integer, ByVal markStyle As LabelMarkStyle) As CustomLabel
            Dim label As New CustomLabel With {.FromPosition = fromPosition, .ToPosition = toPosition, .Text = text}
            Add(label)
            Return label
        End Function
    End Class

    ''' <summary>
    ''' The cursor of an axis. With IsUserSelectionEnabled a mouse drag over the plot sets
    ''' SelectionStart and SelectionEnd, in axis positions rounded to Interval.
    ''' </summary>
    Public Class Cursor
        Private ReadOnly _axis As Axis

        Friend Sub New(ByVal axis As Axis)
            _axis = axis
        End Sub

        Public Property IsUserSelectionEnabled As Boolean
        Public Property Interval As Double = 1
        Public Property LineDashStyle As ChartDashStyle = ChartDashStyle.Solid
        Public Property SelectionStart As Double = Double.NaN
        Public Property SelectionEnd As Double = Double.NaN
        ''' <summary>Colour the selection is shaded in; Empty hides it.</summary>
        Public Property SelectionColor As Color = Color.LightGray

        Friend ReadOnly Property Axis As Axis
            Get
                Return _axis
            End Get
        End Property

        ''' <summary>The axis position under pt, kept on the axis and rounded to Interval.</summary>
        Friend Function ValueAt(ByVal pt As Point) As Double
            Dim v As Double = _axis.PixelPositionToValue(If(_axis.IsVertical, pt.Y, pt.X))
            v = Math.Max(_axis.Low, Math.Min(_axis.High, v))
            Return If(Interval > 0, Math.Round(v / Interval) * Interval, v)
        End Function

        ''' <summary>The pixels of the selection; the whole plot and False when there is none.</summary>
        Friend Function PixelSpan(ByRef p1 As Single, ByRef p2 As Single) As Boolean
            If Double.IsNaN(SelectionStart) OrElse Double.IsNaN(SelectionEnd) OrElse SelectionStart = SelectionEnd Then
                p1 = _axis.AxisToPixel(_axis.Low)
                p2 = _axis.AxisToPixel(_axis.High)
                Return False
            End If
            p1 = _axis.AxisToPixel(SelectionStart)
            p2 = _axis.AxisToPixel(SelectionEnd)
            Return True
        End Function
    End Class

    ''' <summary>The zoomed view of an axis; a Zoomable axis zooms to a finished mouse selection.</summary>
    Public Class AxisScaleView
        Private ReadOnly _axis As Axis

        ''' <summary>The axis positions the view shows, NaN when not zoomed.</summary>
        Friend ViewMinimum As Double = Double.NaN
        Friend ViewMaximum As Double = Double.NaN

        Friend Sub New(ByVal axis As Axis)
            _axis = axis
        End Sub

        Public Property Zoomable As Boolean = True

        Public ReadOnly Property IsZoomed As Boolean
            Get
                Return Not Double.IsNaN(ViewMinimum)
            End Get
        End Property

        Friend Sub Zoom(ByVal viewStart As Double, ByVal viewEnd As Double)
            ViewMinimum = Math.Min(viewStart, viewEnd)
            ViewMaximum = Math.Max(viewStart, viewEnd)
            _axis.Invalidate()
        End Sub

        ''' <summary>Shows the whole axis again.</summary>
        Public Sub ZoomReset()
            ViewMinimum = Double.NaN
            ViewMaximum = Double.NaN
            _axis.Invalidate()
        End Sub
    End Class

    ''' <summary>The scroll bar of a zoomed axis; this chart shows none.</summary>
    Public Class AxisScrollBar
        Public Property Enabled As Boolean = True
    End Class

    ''' <summary>The plot's place inside its chart area, in percent of the area; Auto leaves room for the axes.</summary>
    Public Class ElementPosition
        Public Property Auto As Boolean = True
        Public Property X As Single
        Public Property Y As Single
        Public Property Width As Single
        Public Property Height As Single
    End Class

End Namespace
