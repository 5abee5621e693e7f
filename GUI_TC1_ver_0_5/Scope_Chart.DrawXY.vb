' Draws the scope's X-Y view and supports it with buffer, marker, zoom, statistics, color and
' channel-panel routines. The checked-box text matching the X-axis selector picks one channel for
' horizontal positions, and every other checked channel with data is dotted against it. drawPlotXY
' works out both axis ranges (automatic or from the text boxes), sizes padding to the labels,
' draws grid, points and the A/B markers, and turns a finished drag rectangle into new axis
' limits. Shared form state links the routines: Y_Show sample lists, Chart_P axis settings, the
' working Ymax_Value/Xmax_Value limits, marker points and the drag points startP/endP.
Imports System.Collections.Generic
Imports System.Drawing.Imaging
Imports System.Windows.Forms.DataVisualization.Charting

Imports System.Linq
Imports System.Math ' using "Math" function

Partial Public Class Scope_Chart
    Inherits Form

    ''' <summary>
    ''' Every pass recomputes padding, limits and labels from scratch, so it can run on each paint;
    ''' it also writes back the axis text boxes, the splitter position and the marker readouts.
    ''' </summary>
    Private Sub drawPlotXY(ByRef g As Graphics)
        ' The top margin leaves room for the trigger tool strip plus 20 pixels; it also keeps the
        ' point (0,0) outside the plot area, which hides cleared markers.
        drawingPadding.Top = tsXYTrigger.Height + 20

        Dim cWidth As Integer = pnlPlotXY.ClientRectangle.Width
        Dim cHeight As Integer = pnlPlotXY.ClientRectangle.Height

        ' Below 220 by 124 pixels there is no room for labels and grid, so a red cross is drawn
        ' and no axis state is touched.
        If (cWidth < 220) OrElse (cHeight < 124) Then
            g.DrawLine(Pens.Red, 0, 0, cWidth, cHeight)
            g.DrawLine(Pens.Red, 0, cHeight, cWidth, 0)
            Return
        End If

        ' Grid column and row counts come from the two track bars and divide the plot into equal
        ' cells.
        Dim maxX As Integer = tbXColumns.Value
        Dim maxY As Integer = tbYRows.Value

        ' set the ceilling value
        Dim maxYValue As Double = Double.NegativeInfinity
        ' Starting at the infinities lets the first Max/Min call replace them; if no channel
        ' qualifies they stay infinite, and later checks use that.
        Dim minYValue As Double = Double.PositiveInfinity
        Dim maxXValue As Single = Single.NegativeInfinity
        Dim minXValue As Single = Single.PositiveInfinity
        Dim countCH As Integer = 0
        Dim findNewX As Integer = -1

        ' Find maximum of Y
        For ch As Integer = 0 To 7
            ' Y limits only consider checked channels with data that are not serving as the X
            ' channel; countCH later decides whether anything is plotted at all.
            If Chk_Channel(ch).Checked Then
                If (Y_Show(ch).Count > 0) AndAlso (Chk_Channel(ch).Text <> tscXAxis.Text) Then
                    countCH += 1 ' count the number of available channels

                    If Chart_P.Yaxis.AutoScale Then
                        maxYValue = Math.Max(maxYValue, Y_Show(ch).Max())
                        minYValue = Math.Min(minYValue, Y_Show(ch).Min())
                    End If
                End If
            End If

            ' The X source is the first channel (0 to 7) with data whose checkbox text equals the
            ' selector text, checked or not; findNewX latches it so later matches are ignored.
            If (findNewX = -1) AndAlso (Y_Show(ch).Count > 0) Then
                If Chk_Channel(ch).Text = tscXAxis.Text Then
                    maxXValue = Y_Show(ch).Max()
                    minXValue = Y_Show(ch).Min()
                    findNewX = ch
                End If
            End If
        Next ch

        If Chart_P.Yaxis.AutoScale Then
            ' avoid the same values in x and y axes
            If maxYValue = minYValue Then
                ' Assigning to an Integer rounds, so a flat signal at 3.4 yields limits 2 and 4
                ' and avoids a zero range.
                Dim temp As Integer = maxYValue
                maxYValue = CDec(Math.Round(CDec(temp))) + 1
                minYValue = CDec(Math.Round(CDec(temp))) - 1
            End If

            Dim range As Double = maxYValue - minYValue
            ' With no Y channel the range is -Infinity, so this test fails and the previous
            ' Ymax_Value/Ymin_Value are kept.
            If range > -1 Then
                '' Math.Round(expression,1) =>  0.04 => 0.0, 0.16 => 0.2
                Dim digit As Double = Math.Ceiling(Math.Log10(range)) - 1
                Dim value10 As Double = Math.Pow(10, digit)

                Ymax_Value = Math.Round((maxYValue / value10) + 0.7) * value10      ' 0.26 => 0.3
                Ymin_Value = Math.Round((minYValue / value10) - 0.7) * value10      ' -0.64 => -0.7
            End If

            Chart_P.Yaxis.Ymax = Ymax_Value
            Chart_P.Yaxis.Ymin = Ymin_Value
            ' Writing the autoscaled limits back keeps the manual boxes current if autoscale is
            ' later switched off.
            txtYMax.Text = Ymax_Value : txtYMin.Text = Ymin_Value
        Else
            ' A box's text is taken only while it has the default window background; otherwise the
            ' stored Chart_P limit stays in force. The string converts implicitly to a number.
            If txtYMax.BackColor = SystemColors.Window Then Chart_P.Yaxis.Ymax = txtYMax.Text
            If txtYMin.BackColor = SystemColors.Window Then Chart_P.Yaxis.Ymin = txtYMin.Text
            Ymax_Value = Chart_P.Yaxis.Ymax
            Ymin_Value = Chart_P.Yaxis.Ymin

            ' Equal limits would make the later pixels-per-unit ratio divide by zero, so they fall
            ' back to -1..+1.
            If Ymax_Value = Ymin_Value Then
                Ymax_Value = +1
                Ymin_Value = -1
            End If
        End If

        ' set x-axis
        If maxXValue = minXValue Then
            ' Same integer rounding as for Y, so a constant X channel still spans two units.
            Dim temp As Integer = maxXValue
            maxXValue = CDec(Math.Round(CDec(temp))) + 1
            minXValue = CDec(Math.Round(CDec(temp))) - 1
        End If
        ' Both infinities survive only when no X channel was found, so nothing more is drawn.
        If (maxXValue = Single.NegativeInfinity) OrElse _
           (minXValue = Single.PositiveInfinity) Then Return

        Xmax_Value = maxXValue
        Xmin_Value = minXValue
        ' X autoscale uses the X channel's exact minimum and maximum, without the rounding applied
        ' to Y.
        If chkXAutoScalePlotXY.Checked Then
            Chart_P.Xaxis.XmaxPlotXY = Xmax_Value
            Chart_P.Xaxis.XminPlotXY = Xmin_Value

            txtXMaxPlotXY.Text = Xmax_Value
            txtXMinPlotXY.Text = Xmin_Value
        Else
            If txtXMinPlotXY.BackColor <> Color.Red Then
                Xmin_Value = txtXMinPlotXY.Text
                Chart_P.Xaxis.XminPlotXY = txtXMinPlotXY.Text
            End If
            If txtXMaxPlotXY.BackColor <> Color.Red Then
                Xmax_Value = txtXMaxPlotXY.Text
                Chart_P.Xaxis.XmaxPlotXY = txtXMaxPlotXY.Text
            End If
        End If

        ' calculate cell width & cell height base on the selected drawing size
        Dim cellWidth As Double = CDbl(cWidth - drawingPadding.Left - drawingPadding.Right) / CDbl(maxX)
        ' cellHeight divides the drawable height by the row count using the padding from the
        ' previous pass.
        Dim cellHeight As Double = CDbl(cHeight - drawingPadding.Top - drawingPadding.Bottom) / CDbl(maxY)
        ' Data units per row; for limits 0..50 with 10 rows each row is 5.
        Dim ceilingY As Double = (Ymax_Value - Ymin_Value) / CDbl(maxY)

        Dim exeY As Single = 0.0
        Dim exeX As Single = 0.0

        ' calculate y labels with the maximum y-labels width
        Dim strYLabel As String
        ' This first pass only measures every Y label so the left padding fits the widest one; the
        ' +10 lets accumulated floating-point steps still reach the bottom line. Steps above 1000
        ' switch labels to scientific notation.
        For y As Double = drawingPadding.Top To (cHeight - drawingPadding.Bottom + 10) Step cellHeight
            Dim yvalue As Double = Ymax_Value - (ceilingY * exeY)
            strYLabel = IIf(ceilingY > 1000, yvalue.ToString("0.###E+0", System.Globalization.CultureInfo.InvariantCulture), yvalue.ToString("0.000", System.Globalization.CultureInfo.InvariantCulture))
            Dim labelSize As Size = TextRenderer.MeasureText(strYLabel, lblFont)
            exeX = Math.Max(exeX, labelSize.Width)
            exeY += 1
        Next y
        ' cellWidth keeps the value computed with the old left padding, so a wider label column
        ' shrinks the right padding rather than the cells; right and bottom padding absorb the
        ' remainder so the grid is exactly maxX by maxY cells.
        If (exeX > 0) Then drawingPadding.Left = exeX
        drawingPadding.Right = CInt(cWidth - drawingPadding.Left - (maxX * cellWidth))
        drawingPadding.Bottom = CInt(cHeight - drawingPadding.Top - (maxY * cellHeight))

        '================================================================================
        ' Draw the grid
        exeX = Xmin_Value
        ' exeX is reused as the running X value, advancing by ceilingX per column label.
        Dim ceilingX As Single = (Xmax_Value - Xmin_Value) / CSng(maxX)
        ' Each vertical line extends 5 pixels below the plot, and its label is centred under it.
        For x As Double = drawingPadding.Left To (cWidth - drawingPadding.Right + 10) Step cellWidth
            g.DrawLine(Pens.DimGray, New PointF(x, drawingPadding.Top), New PointF(x, cHeight - drawingPadding.Bottom + 5))
            Dim xLabel As String = Math.Round(CDbl(exeX), 3).ToString("N3")
            Dim labelSize As Size = TextRenderer.MeasureText(xLabel, lblFont)
            g.DrawString(xLabel, lblFont, Brushes.White, New PointF(x - (labelSize.Width / 2), (cHeight - drawingPadding.Bottom + 10)))
            exeX += ceilingX
        Next x
        ' Draw row lines
        ' ============================================================================
        exeY = 0.0
        ' Second pass over the same rows draws each line and its label right-aligned against the
        ' left padding.
        For y As Double = drawingPadding.Top To (cHeight - drawingPadding.Bottom + 10) Step cellHeight
            g.DrawLine(Pens.DimGray, New PointF(drawingPadding.Left - 5, y), New PointF(cWidth - drawingPadding.Right, y))
            Dim yvalue As Double = Ymax_Value - (ceilingY * exeY)
            strYLabel = IIf(ceilingY > 1000, yvalue.ToString("0.###E+0", System.Globalization.CultureInfo.InvariantCulture), yvalue.ToString("0.000", System.Globalization.CultureInfo.InvariantCulture))
            Dim labelSize As Size = TextRenderer.MeasureText(strYLabel, lblFont)
            exeX = Math.Max(exeX, labelSize.Width)
            g.DrawString(strYLabel, lblFont, Brushes.White, New PointF(drawingPadding.Left - labelSize.Width + 5, y - (labelSize.Height / 2)))
            exeY += 1
        Next y

        Dim chartWidth As Integer = cWidth - drawingPadding.Left - drawingPadding.Right
        Dim chartHeight As Integer = cHeight - drawingPadding.Top - drawingPadding.Bottom

        ' to make the ratio between X & Y Axes to be 1:1
        If (chkFixedRatio.Checked) Then
            ' With a fixed ratio the splitter is placed from the container width minus the tool
            ' strip, paddings and chart height, aiming at a square plot area; otherwise it returns
            ' to 350.
            scSub.SplitterDistance = scSub.Width - tsTools.Width - drawingPadding.Left - drawingPadding.Right - chartHeight - 1
        Else
            scSub.SplitterDistance = 350
        End If

        ' Clipping to the plot rectangle hides dots outside the limits and cuts the marker lines
        ' drawn later to the plot area.
        g.Clip = New Region(New Rectangle(drawingPadding.Left, drawingPadding.Top, chartWidth, chartHeight))

        '================================================================================
        Dim originXRatio As Single = chartWidth / (Xmax_Value - Xmin_Value)
        ' Pixels per data unit; a value maps to (value - min) * ratio + left padding, while Y is
        ' measured down from Ymax. For X 0..10 over 500 pixels, x = 4 lands 200 pixels right of
        ' the padding.
        Dim originYRatio As Double = chartHeight / (Ymax_Value - Ymin_Value)
        For idxCH As Integer = 0 To 7
            ' The X channel is never plotted against itself, and with no Y channel counted nothing
            ' is plotted.
            If (idxCH = findNewX) OrElse (countCH < 1) Then
                Continue For
            End If

            '==============================================================
            ' Plot Y versus X channel
            If Chk_Channel(idxCH).Checked Then
                Dim count As Integer = Y_Show(idxCH).Count
                For idxXY As Integer = 0 To (count - 1)
                    Dim newPointXY As PointF = New PointF(((Y_Show(findNewX)(idxXY) - Xmin_Value) * originXRatio) + drawingPadding.Left, ((Ymax_Value - Y_Show(idxCH)(idxXY)) * originYRatio) + drawingPadding.Top)
                    If (chkAlpha.Checked = True) Then
                        ' Opacity ramps with sample index so older points fade: of 100 samples the
                        ' first gets about 3 and the last 255.
                        drawACircle(g, newPointXY, penWidths(idxCH), colors(idxCH), ((idxXY + 1) / CDbl(count)) * 255)
                    Else
                        drawACircle(g, newPointXY, penWidths(idxCH), colors(idxCH), 255) ' no alpha
                    End If
                Next idxXY
            End If
        Next idxCH

        Dim chartX1 As Integer = -1, chartX2 As Integer = -1

        ' draw markers
        If ((markA.Y >= drawingPadding.Top) AndAlso (markA.Y <= (cHeight - drawingPadding.Bottom)) AndAlso _
            (markA.X >= drawingPadding.Left) AndAlso (markA.X <= (cWidth - drawingPadding.Right))) Then
            ' Marker A is drawn and read out only while it lies inside the plot area; otherwise
            ' its readouts are cleared.
            Dim markPen As New Pen(Brushes.GreenYellow, 3)
            markPen.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot

            g.DrawLine(markPen, New PointF(markA.X, 0), New PointF(markA.X, cHeight))
            g.DrawLine(markPen, New PointF(0, markA.Y), New PointF(cWidth, markA.Y))
            markPen.Dispose()

            ' Readouts invert the pixel mapping used for the dots, rounded to five decimals.
            lblAX.Text = Math.Round((markA.X - drawingPadding.Left) / originXRatio + Xmin_Value, 5)
            lblAY.Text = Math.Round(Ymax_Value - ((markA.Y - drawingPadding.Top) / originYRatio), 5)
        Else
            lblAX.ResetText()
            lblAY.ResetText()
        End If

        If ((markB.Y >= drawingPadding.Top) AndAlso (markB.Y <= (cHeight - drawingPadding.Bottom)) AndAlso _
            (markB.X >= drawingPadding.Left) AndAlso (markB.X <= (cWidth - drawingPadding.Right))) Then
            Dim markPen As New Pen(Brushes.Blue, 3)
            markPen.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot

            g.DrawLine(markPen, New PointF(markB.X, 0), New PointF(markB.X, cHeight))
            g.DrawLine(markPen, New PointF(0, markB.Y), New PointF(cWidth, markB.Y))
            markPen.Dispose()

            lblBX.Text = Math.Round((markB.X - drawingPadding.Left) / originXRatio + Xmin_Value, 5)
            lblBY.Text = Math.Round(Ymax_Value - ((markB.Y - drawingPadding.Top) / originYRatio), 5)

            ' Deltas are A minus B, computed only when both readouts hold text.
            If (Not String.IsNullOrEmpty(lblAX.Text)) AndAlso (Not String.IsNullOrEmpty(lblBX.Text)) Then
                lblDeltaX.Text = Math.Round(Convert.ToSingle(lblAX.Text) - Convert.ToSingle(lblBX.Text), 5)
            End If

            If (Not String.IsNullOrEmpty(lblAY.Text)) AndAlso (Not String.IsNullOrEmpty(lblBY.Text)) Then
                lblDeltaY.Text = Math.Round(Convert.ToDouble(lblAY.Text) - Convert.ToDouble(lblBY.Text), 5)
            End If
        Else
            lblBX.ResetText()
            lblBY.ResetText()
        End If

        '================================================================================
        ' draw rectangle
        Dim rectF As New RectangleF( _
            Math.Min(startP.X, endP.X), _
            Math.Min(startP.Y, endP.Y), _
            Math.Abs(endP.X - startP.X), _
            Math.Abs(endP.Y - startP.Y))
        ' A click with no drag leaves start and end equal, which cancels a pending zoom.
        If startP.Equals(endP) Then resizing = False

        ' While dragging, a translucent grey rectangle shows the area to zoom into.
        If zooming Then
            g.FillRectangle(New SolidBrush(Color.FromArgb(100, 100, 100, 100)), rectF)
        End If
        ' resizing is a one-shot flag, cleared here so the zoom is applied once.
        If resizing Then
            resizing = False

            ' Zoom is refused unless both axes are strictly increasing at three decimals, which
            ' keeps the inverse mapping meaningful.
            If Not (Math.Round(Chart_P.Yaxis.Ymax, 3) > Math.Round(Chart_P.Yaxis.Ymin, 3) AndAlso _
                    Math.Round(Chart_P.Xaxis.XmaxPlotXY, 3) > Math.Round(Chart_P.Xaxis.XminPlotXY, 3)) Then Return

            ' The limits before each zoom are saved for resetZoom; a second zoom overwrites them,
            ' so reset returns one level.
            origYmax = Chart_P.Yaxis.Ymax
            origYmin = Chart_P.Yaxis.Ymin
            origXmax = Chart_P.Xaxis.XmaxPlotXY
            origXmin = Chart_P.Xaxis.XminPlotXY

            ' Autoscale is switched off so the next pass takes the new limits from the text boxes
            ' instead of recomputing them.
            chkXAutoScalePlotXY.Checked = False
            chkYAutoScale.Checked = False

            ' Rectangle pixels map back to data: its left and right edges give X limits, its top
            ' edge gives Ymax and its bottom edge Ymin.
            Chart_P.Xaxis.XmaxPlotXY = Xmin_Value + (((rectF.Location.X + rectF.Width) - CSng(drawingPadding.Left)) / originXRatio)
            Chart_P.Xaxis.XminPlotXY = Xmin_Value + ((rectF.Location.X - CSng(drawingPadding.Left)) / originXRatio)
            txtXMaxPlotXY.Text = Xmin_Value + (((rectF.Location.X + rectF.Width) - CSng(drawingPadding.Left)) / originXRatio)
            txtXMinPlotXY.Text = Xmin_Value + ((rectF.Location.X - CSng(drawingPadding.Left)) / originXRatio)

            Chart_P.Yaxis.Ymax = Ymax_Value - ((rectF.Location.Y - CSng(drawingPadding.Top)) / originYRatio)
            Chart_P.Yaxis.Ymin = Ymax_Value - (((rectF.Location.Y + rectF.Height) - CSng(drawingPadding.Top)) / originYRatio)
            txtYMax.Text = Ymax_Value - ((rectF.Location.Y - CSng(drawingPadding.Top)) / originYRatio)
            txtYMin.Text = Ymax_Value - (((rectF.Location.Y + rectF.Height) - CSng(drawingPadding.Top)) / originYRatio)

            Me.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Fills a dot of the channel's pen width as radius, tinted with the given opacity.
    ''' </summary>
    Private Sub drawACircle(ByRef g As Graphics, ByRef center As PointF, ByVal radius As Integer, _
                            ByVal c As Color, ByVal alpha As Byte)

        Dim newColor As Color = Color.FromArgb(CInt(alpha), CInt(c.R), CInt(c.G), CInt(c.B))

        ' Points whose center is NaN or infinite, as arises from non-finite samples or ratios, are
        ' skipped so FillEllipse never receives them.
        If Not (Not Single.IsInfinity(center.X) AndAlso _
           Not Single.IsNaN(center.X) AndAlso _
           Not Single.IsNegativeInfinity(center.X) AndAlso _
           Not Single.IsPositiveInfinity(center.X) AndAlso _
           Not Single.IsInfinity(center.Y) AndAlso _
           Not Single.IsNaN(center.Y) AndAlso _
           Not Single.IsNegativeInfinity(center.Y) AndAlso _
           Not Single.IsPositiveInfinity(center.Y)) Then Return

        ' The bounding square is 2 * radius wide and rounded to whole pixels.
        Dim eclipseRectF As New Rectangle( _
            CInt(center.X - radius), _
            CInt(center.Y - radius), _
            radius * 2, _
            radius * 2)
        Using fillBrush As New SolidBrush(newColor)
            g.FillEllipse(fillBrush, eclipseRectF)
        End Using
    End Sub

    ''' <summary>
    ''' Resets the capture: all eight channel buffers emptied, counters zeroed, the normal-view
    ''' scroll buffer reallocated and the working limits reloaded for the active view.
    ''' </summary>
    Private Sub Plot_Clear()
        For idx As Integer = 0 To 7
            X_Real(idx).Clear()
            Y_Real(idx).Clear()
            Y_Show(idx).Clear()
        Next idx
        LastPoint = 0

        ' A failed buffer allocation is only logged, so clearing still finishes.
        Try
            ScrollBuffer = currentContext.Allocate(pnlNormal.CreateGraphics, pnlNormal.ClientRectangle)
            ScrollBuffer.Graphics.Clear(pnlNormal.BackColor)
        Catch ex As Exception
            Debug.WriteLine(ex.Message)
        End Try

        TimeCount = 0

        Ymax_Value = Chart_P.Yaxis.Ymax
        Ymin_Value = Chart_P.Yaxis.Ymin

        If tsmiPlotXY.Checked Then
            Xmax_Value = Chart_P.Xaxis.XmaxPlotXY
            Xmin_Value = Chart_P.Xaxis.XminPlotXY
        Else
            Xmax_Value = Chart_P.Xaxis.Xmax
            Xmin_Value = Chart_P.Xaxis.Xmin
        End If
    End Sub

    ''' <summary>
    ''' Moving both markers to (0,0) hides them because that point lies above the plot area's top
    ''' padding; all marker and delta labels are emptied and the toggle buttons released.
    ''' </summary>
    Private Sub markClear()
        markA = New PointF(0, 0)
        markB = New PointF(0, 0)

        For Each lbl In marksA
            lbl.ResetText()
        Next lbl

        For Each lbl In marksB
            lbl.ResetText()
        Next lbl

        For Each lbl In deltas
            lbl.ResetText()
        Next lbl

        lblAX.ResetText()
        lblAY.ResetText()
        lblBX.ResetText()
        lblBY.ResetText()
        lblDeltaX.ResetText()
        lblDeltaY.ResetText()

        tsbMarkA.Checked = False
        tsbMarkB.Checked = False
    End Sub

    ''' <summary>
    ''' Restores the limits saved before the last zoom, onto the X-Y or the normal X axis depending
    ''' on the active view.
    ''' </summary>
    Private Sub resetZoom()
        Chart_P.Yaxis.Ymax = origYmax
        Chart_P.Yaxis.Ymin = origYmin
        If tsmiPlotXY.Checked Then
            Chart_P.Xaxis.XmaxPlotXY = origXmax
            Chart_P.Xaxis.XminPlotXY = origXmin
        Else
            Chart_P.Xaxis.Xmax = origXmax
            Chart_P.Xaxis.Xmin = origXmin
        End If
    End Sub

    ''' <summary>
    ''' Fills the statistics window for each channel over a sample range; it does nothing without an
    ''' active X channel or when the window title lacks this form's title.
    ''' </summary>
    Private Sub statistics_handle()
        If activateXCH = -1 Then Return
        If Statistics.Text.IndexOf(Me.Text) < 0 Then Return

        Dim start_index As Integer = 0
        Dim end_index As Integer = 0
        Dim precision As UShort = Chart_P.Yaxis.Precision

        ' A title containing the A/B tag limits the range to the two marker X readouts, smaller
        ' first; otherwise the X text boxes are used. Dividing by the sample interval turns time
        ' into sample counts.
        If Statistics.Text.IndexOf("[A←→B]") >= 0 Then
            start_index = CInt(Convert.ToDouble(IIf(Convert.ToDouble(lblAX.Text) < Convert.ToDouble(lblBX.Text), lblAX.Text, lblBX.Text)) / Chart_P.Xaxis.Interval)
            end_index = CInt(Convert.ToDouble(IIf(Convert.ToDouble(lblAX.Text) > Convert.ToDouble(lblBX.Text), lblAX.Text, lblBX.Text)) / Chart_P.Xaxis.Interval)
        Else
            start_index = CInt(Convert.ToDouble(txtXMin.Text) / Chart_P.Xaxis.Interval)
            end_index = CInt(Convert.ToDouble(txtXMax.Text) / Chart_P.Xaxis.Interval)
        End If

        ' Indices are shifted by the first buffered X index; for interval 0.001, markers 0.100 and
        ' 0.250 and a first index of 40, the range becomes 60..210, 151 samples.
        If start_index < 0 Then
            start_index = 0
            end_index -= 1
        Else
            start_index -= X_Real(activateXCH).First
            end_index -= X_Real(activateXCH).First
        End If

        For ch As Integer = 0 To 7
            If Chk_Channel(ch).Checked Then
                If Y_Show(ch).Count > 0 Then
                    Dim dataTaken As List(Of Double) = (From arr In Y_Show(ch)).Skip(start_index).Take((end_index - start_index) + 1).ToList
                    ' Only samples within the current Y limits count toward the statistics.
                    dataTaken = dataTaken.FindAll(Function(val) (val >= Chart_P.Yaxis.Ymin) AndAlso (val <= Chart_P.Yaxis.Ymax))

                    ' With nothing left, columns 2 to 8 show N/A and the channel is skipped.
                    If dataTaken.Count = 0 Then
                        For item As Integer = 2 To 8
                            Statistics.ShowData(ch, item, "N/A")
                        Next item
                        Continue For
                    End If

                    Dim average As Double = (From val In dataTaken).Average

                    ' root-mean-square
                    Dim rms() As Double = New Double(dataTaken.Count - 1) {}
                    ' standard deviation
                    Dim std() As Double = New Double(dataTaken.Count - 1) {}

                    ' rms holds squares and std squared deviations; averaging each and taking the
                    ' root gives RMS and a population standard deviation.
                    For item As Integer = 0 To (dataTaken.Count - 1)
                        rms(item) = dataTaken(item) ^ 2
                        std(item) = (dataTaken(item) - average) ^ 2
                    Next item

                    Dim min As Double = Math.Round(dataTaken.Min, precision)
                    Dim max As Double = Math.Round(dataTaken.Max, precision)
                    Dim avg As Double = Math.Round(average, precision)

                    Statistics.ShowData(ch, 2, min) ' Minmum
                    Statistics.ShowData(ch, 3, max) ' Maximum
                    Statistics.ShowData(ch, 4, avg) ' Average
                    ' Peak-to-peak is computed from the already rounded minimum and maximum.
                    Statistics.ShowData(ch, 5, max - min) ' Peak-to-peak
                    Statistics.ShowData(ch, 6, Math.Round(dataTaken.Sum, precision)) ' Total
                    Statistics.ShowData(ch, 7, Math.Round(Math.Sqrt(rms.Average), precision)) ' RMS
                    Statistics.ShowData(ch, 8, Math.Round(Math.Sqrt(std.Average), precision)) ' STD
                End If
            Else
                ' Unchecked channels show N/A in every column after the name; a checked channel
                ' with no data is left untouched.
                For i As Integer = 1 To (emptyColumns.Count - 1)
                    Statistics.ShowData(ch, i, "N/A")
                Next i
            End If
        Next ch
    End Sub

    Private Sub Ini_ColorCombobox()
        ' Each combo gets its own copy of the list so they do not share one binding position and
        ' change together; the default selection index matches the channel order.
        ComboBox9.DataSource = Me.ColorList.Clone()
        ComboBox9.SelectedIndex = 0

        ComboBox10.DataSource = Me.ColorList.Clone()
        ComboBox10.SelectedIndex = 1

        ComboBox11.DataSource = Me.ColorList.Clone()
        ComboBox11.SelectedIndex = 2

        ComboBox12.DataSource = Me.ColorList.Clone()
        ComboBox12.SelectedIndex = 3

        ComboBox13.DataSource = Me.ColorList.Clone()
        ComboBox13.SelectedIndex = 4

        ComboBox14.DataSource = Me.ColorList.Clone()
        ComboBox14.SelectedIndex = 5

        ComboBox15.DataSource = Me.ColorList.Clone()
        ComboBox15.SelectedIndex = 6

        ComboBox16.DataSource = Me.ColorList.Clone()
        ComboBox16.SelectedIndex = 7
    End Sub

    ''' <summary>
    ''' Items are integer ARGB values; the item's bounds are painted solid in that color, and index
    ''' -1 (no item) draws nothing.
    ''' </summary>
    Private Sub ComboBox10_DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs) Handles _
        ComboBox9.DrawItem, ComboBox10.DrawItem, ComboBox11.DrawItem, ComboBox12.DrawItem, ComboBox13.DrawItem, _
        ComboBox14.DrawItem, ComboBox15.DrawItem, ComboBox16.DrawItem
        Dim g As Graphics = e.Graphics
        Dim rect As Rectangle = e.Bounds
        If e.Index < 0 Then Return

        Dim colorValue As Integer = CType(CType(sender, ComboBox).Items(e.Index), Integer)
        Dim c As Color = Color.FromArgb(colorValue)
        Dim fillBrush As Brush = New SolidBrush(c)

        g.FillRectangle(fillBrush, rect.X, rect.Y, rect.Width, rect.Height)
    End Sub

    Private Sub ComboBox9_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox9.SelectedIndexChanged, _
        ComboBox10.SelectedIndexChanged, ComboBox11.SelectedIndexChanged, ComboBox12.SelectedIndexChanged, ComboBox13.SelectedIndexChanged, _
        ComboBox14.SelectedIndexChanged, ComboBox15.SelectedIndexChanged, ComboBox16.SelectedIndexChanged

        Dim cb As ComboBox = CType(sender, ComboBox)
        ' The combo's Tag holds its channel index, so one handler serves all eight.
        Dim ch As Integer = CInt(cb.Tag)

        ' Indexing ColorList directly works because each combo holds a copy in the same order.
        Dim colorValue As Color = Color.FromArgb(ColorList(cb.SelectedIndex))

        Chk_Channel(ch).ForeColor = colorValue
        Lab_Channel(ch).ForeColor = colorValue
        colors(ch) = colorValue

        marksCH(ch).ForeColor = colorValue
        marksA(ch).ForeColor = colorValue
        marksB(ch).ForeColor = colorValue
        deltas(ch).ForeColor = colorValue

        chartDFT.Series(ch).Color = colorValue

        ' The form is repainted unless the FFT view is shown.
        If tsmiFFT.Checked = False Then
            Me.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' The panel array is always stored, but it is applied only while the scope is on.
    ''' </summary>
    Public Sub Set_ChannelPanel(ByVal P As Control_Type())
        If IsNothing(P) Then Return
        tempChannelP = P
        If Not Scope_On_Flag Then Return

        ' Every slot is first marked ChOff so channels absent from P end up switched off; each
        ' entry then lands at its own Ch_Index, a later duplicate overwriting an earlier one.
        For idx As Integer = 0 To (CtrlPanel.Count - 1)
            CtrlPanel(idx).Ch_Name = "ChOff"
        Next idx

        For Idx As Integer = 0 To (P.Count - 1)
            Dim temp As Integer = P(Idx).Ch_Index
            CtrlPanel(temp) = P(Idx)
        Next Idx

        ' The active X channel is reset and any running DFT work is asked to cancel, since its
        ' channel layout is now stale.
        activateXCH = -1
        Set_CH()

        If bwDFT.IsBusy Then bwDFT.CancelAsync()

        ' The statistics grid is rebuilt with one row per slot; ChOff rows are hidden and visible
        ' rows alternate light blue and white.
        If Statistics.Visible Then
            Statistics.dgvStatistics.Rows.Clear()

            Dim optEven As Boolean = True


            For i As Integer = 0 To (CtrlPanel.Count - 1)
                Dim CurrentColumn As Object() = emptyColumns.Clone
                CurrentColumn(0) = CtrlPanel(i).Ch_Name
                Statistics.dgvStatistics.Rows.Add(CurrentColumn)

                Dim CHName As Object = CurrentColumn(0)
                Dim isBlank As Boolean = (CHName = "ChOff")
                Statistics.dgvStatistics.Rows(i).Visible = (Not isBlank)

                If Not isBlank Then
                    Statistics.dgvStatistics.Rows(i).DefaultCellStyle.BackColor = IIf(optEven = True, Color.LightBlue, Color.White)
                    optEven = Not optEven
                End If


            Next i
        End If
    End Sub

End Class
