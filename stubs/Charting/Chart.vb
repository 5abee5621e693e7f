' A small stand-in for the framework chart (System.Windows.Forms.DataVisualization.Charting), written from the program's callers: the Chart control, which draws its chart areas, series, legends and annotations with GDI+.
Namespace System.Windows.Forms.DataVisualization.Charting

    ''' <summary>What HitTest found: a data point of a series, or nothing.</summary>
    Public Class HitTestResult
        Public Property ChartElementType As ChartElementType = ChartElementType.Nothing
        Public Property Series As Series
        Public Property PointIndex As Integer = -1
    End Class

    ''' <summary>The chart area whose cursor selection is changing or has changed.</summary>
    Public Class CursorEventArgs
        Inherits EventArgs

        Public Sub New(ByVal chartArea As ChartArea)
            Me.ChartArea = chartArea
        End Sub

        Public ReadOnly Property ChartArea As ChartArea
    End Class

    ''' <summary>
    ''' A chart: its chart areas share the control's height from top to bottom, under the legends
    ''' docked to none of them. A mouse drag over a plot whose cursors allow it selects a range.
    ''' </summary>
    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        ''' <summary>True between BeginInit and EndInit, while the designer code fills the chart.</summary>
        Private _initializing As Boolean
        ''' <summary>The chart area a mouse selection is being dragged in.</summary>
        Private _selecting As ChartArea

        ''' <summary>Raised while the mouse drags a selection, and when it is let go.</summary>
        Public Event SelectionRangeChanging As EventHandler(Of CursorEventArgs)
        Public Event SelectionRangeChanged As EventHandler(Of CursorEventArgs)

        Public Sub New()
            ChartAreas = New ChartNamedElementCollection(Of ChartArea)(Me)
            Series = New ChartNamedElementCollection(Of Series)(Me)
            Legends = New ChartNamedElementCollection(Of Legend)(Me)
            Annotations = New ChartNamedElementCollection(Of Annotation)(Me)
            BackColor = Color.White
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public ReadOnly Property ChartAreas As ChartNamedElementCollection(Of ChartArea)
        Public ReadOnly Property Series As ChartNamedElementCollection(Of Series)
        Public ReadOnly Property Legends As ChartNamedElementCollection(Of Legend)
        Public ReadOnly Property Annotations As ChartNamedElementCollection(Of Annotation)
        Public Property BorderlineWidth As Integer = 1
        Public Property SuppressExceptions As Boolean

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            Invalidate()
        End Sub

        ''' <summary>The chart area series s names, else the first.</summary>
        Friend Function AreaOf(ByVal s As Series) As ChartArea
            Return If(ChartAreas.FirstOrDefault(Function(a) a.Name = s.ChartArea), ChartAreas.FirstOrDefault())
        End Function

        ''' <summary>Lays legends and chart areas out in bounds and scales the axes.</summary>
        Private Sub Arrange(ByVal g As Graphics, ByVal bounds As RectangleF)
            Dim top As Single = bounds.Top
            For Each lg As Legend In Legends
                If Not ChartAreas.Any(Function(a) a.Name = lg.DockedToChartArea) Then top += lg.Arrange(g, bounds.Left, top, bounds.Width)
            Next
            Dim height As Single = (bounds.Bottom - top) / Math.Max(1, ChartAreas.Count)
            For Each area As ChartArea In ChartAreas
                Dim r As New RectangleF(bounds.Left, top, bounds.Width, height)
                For Each lg As Legend In Legends.Where(Function(l) l.DockedToChartArea = area.Name)
                    Dim used As Single = lg.Arrange(g, r.Left, r.Top, r.Width)
                    r.Y += used
                    r.Height -= used
                Next
                area.Arrange(g, r)
                top += height
            Next
        End Sub

        ''' <summary>Lays the chart out at its present size without painting it.</summary>
        Friend Sub Arrange()
            SyncLock Me
                Using bmp As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(bmp)
                    Arrange(g, ClientRectangle)
                End Using
            End SyncLock
        End Sub

        ''' <summary>Paints the whole chart into bounds of g.</summary>
        Private Sub Draw(ByVal g As Graphics, ByVal bounds As Rectangle)
            SyncLock Me
                g.Clear(BackColor)
                g.SmoothingMode = SmoothingMode.AntiAlias
                Arrange(g, bounds)
                For Each lg As Legend In Legends
                    lg.Draw(g)
                Next
                For Each area As ChartArea In ChartAreas
                    area.Draw(g)
                Next
                For Each an As Annotation In Annotations
                    Dim area As ChartArea = an.Area()
                    If an.Visible AndAlso area IsNot Nothing Then an.Draw(g, area)
                Next
            End SyncLock
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Not _initializing Then Draw(e.Graphics, ClientRectangle)
        End Sub

        ''' <summary>The chart drawn at its present size into a new bitmap.</summary>
        Private Function RenderImage() As Bitmap
            Dim bmp As New Bitmap(Math.Max(1, Width), Math.Max(1, Height))
            Using g As Graphics = Graphics.FromImage(bmp)
                Draw(g, New Rectangle(0, 0, bmp.Width, bmp.Height))
            End Using
            Return bmp
        End Function

        ''' <summary>Saves the chart as drawn at its present size.</summary>
        Public Sub SaveImage(ByVal imageFileName As String, ByVal format As ImageFormat)
            Using bmp As Bitmap = RenderImage()
                bmp.Save(imageFileName, format)
            End Using
        End Sub

        Public Sub SaveImage(ByVal imageStream As Stream, ByVal format As ImageFormat)
            Using bmp As Bitmap = RenderImage()
                bmp.Save(imageStream, format)
            End Using
        End Sub

        ''' <summary>The data point drawn under (x, y), topmost series first.</summary>
        Public Function HitTest(ByVal x As Integer, ByVal y As Integer) As HitTestResult
            Dim result As New HitTestResult()
            For i As Integer = Series.Count - 1 To 0 Step -1
                Dim s As Series = Series(i)
                Dim area As ChartArea = AreaOf(s)
                If Not s.Enabled OrElse area Is Nothing OrElse Not area.PlotRect.Contains(x, y) Then Continue For
                Dim index As Integer = s.HitPoint(area, x, y)
                If index >= 0 Then
                    result.ChartElementType = ChartElementType.DataPoint
                    result.Series = s
                    result.PointIndex = index
                    Return result
                End If
            Next
            Return result
        End Function

        ''' <summary>The cursors of area that let the user select.</summary>
        Private Shared Function Selecting(ByVal area As ChartArea) As IEnumerable(Of Cursor)
            Return {area.CursorX, area.CursorY}.Where(Function(c) c.IsUserSelectionEnabled)
        End Function

        ''' <summary>A left press on a plot whose cursors allow it starts a selection there.</summary>
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button <> MouseButtons.Left Then Return
            _selecting = ChartAreas.FirstOrDefault(Function(a) a.PlotRect.Contains(e.Location) AndAlso Selecting(a).Any())
            If _selecting Is Nothing Then Return
            For Each c As Cursor In Selecting(_selecting)
                c.SelectionStart = c.ValueAt(e.Location)
                c.SelectionEnd = c.SelectionStart
            Next
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If _selecting Is Nothing Then Return
            For Each c As Cursor In Selecting(_selecting)
                c.SelectionEnd = c.ValueAt(e.Location)
            Next
            RaiseEvent SelectionRangeChanging(Me, New CursorEventArgs(_selecting))
            Invalidate()
        End Sub

        ''' <summary>Letting go ends the selection; a Zoomable axis then zooms to it.</summary>
        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            If _selecting Is Nothing Then Return
            Dim area As ChartArea = _selecting
            _selecting = Nothing
            For Each c As Cursor In Selecting(area)
                c.SelectionEnd = c.ValueAt(e.Location)
            Next
            RaiseEvent SelectionRangeChanged(Me, New CursorEventArgs(area))
            For Each c As Cursor In Selecting(area)
                If c.Axis.ScaleView.Zoomable AndAlso c.SelectionStart <> c.SelectionEnd Then
                    c.Axis.ScaleView.Zoom(c.SelectionStart, c.SelectionEnd)
                    c.SelectionStart = Double.NaN
                    c.SelectionEnd = Double.NaN
                End If
            Next
            Invalidate()
        End Sub
    End Class

End Namespace
