' Draws the scope panel's grid, axis labels, waveforms, cursor lines and zoom box onto a Graphics,
' in one of two modes. The full redraw maps each checked channel's samples into the padded plot
' area and right-aligns them to the visible X range. It fills the A/B cursor readouts and their
' deltas, and turns a finished drag rectangle into a new axis range. The scrolling path draws
' incrementally: LastPoint records how many samples are already drawn, so axes are redrawn only
' when it is zero and only new segments are added. Both modes read the same shared state:
' Xmin_Value/Xmax_Value, Ymin_Value/Ymax_Value, X_Real, Y_Show and drawingPadding.
Partial Public Class Scope_Chart
    Inherits System.Windows.Forms.Form

#Region "Variables"

#Region "Declare Basic Variables"

#End Region

#Region "Additional Functions"

#End Region

#End Region

#Region "Drawing Functions"

    ''' <summary>
    ''' Redraws everything each call: grid and labels first, then clips to the plot area so traces
    ''' and cursor lines cannot spill into the margins. The cursors are handled after the traces
    ''' because their index maths uses xCount and startIndex, which the channel loop sets.
    ''' </summary>
    Private Sub drawNormal(ByVal g As Graphics)
        Dim W As Integer = Me.pnlNormal.ClientRectangle.Width
        Dim H As Integer = Me.pnlNormal.ClientRectangle.Height

        'If it is too small
        If (W < 220 OrElse H < 124) Then
            ' Below 220x124 pixels only the red cross is drawn, and cursor and delta labels keep
            ' their previous text.
            g.DrawLine(Pens.Red, 0, 0, W, H)
            g.DrawLine(Pens.Red, 0, H, W, 0)
        Else
            Dim VerticalDivisions As Integer = Me.tbXColumns.Value
            Dim HorizontalDivisions As Integer = Me.tbYRows.Value
            ' Pixels per grid division, e.g. W=600 with left+right padding 70 and 10 columns gives
            ' 53 px.
            Dim xInterval As Single = (W - (drawingPadding.Left + drawingPadding.Right)) / VerticalDivisions
            Dim yInterval As Single = (H - (drawingPadding.Top + drawingPadding.Bottom)) / HorizontalDivisions

            ' Data units per row; row labels count down from Ymax_Value in these steps.
            Dim yValueScale As Double = (Ymax_Value - Ymin_Value) / HorizontalDivisions
            ' X labels are sample positions multiplied by Chart_P.Xaxis.Interval, so they advance
            ' by the visible span times Interval divided by the column count.
            Dim xStart As Single = Xmin_Value * Chart_P.Xaxis.Interval
            Dim xStep As Single = ((Xmax_Value - Xmin_Value) * Chart_P.Xaxis.Interval) / VerticalDivisions

            ' The +10 on the bound lets the last grid line at the right edge still be drawn when
            ' the Single step accumulates rounding error.
            For j As Single = drawingPadding.Left To W - drawingPadding.Right + 10 Step xInterval
                g.DrawLine(Pens.DimGray, New PointF(j, drawingPadding.Top), New PointF(j, H - drawingPadding.Bottom + 5))

                Dim xStr As String = xStart.ToString("N1")
                Dim xSize As Size = TextRenderer.MeasureText(xStr, lblFont)
                g.DrawString(xStr, Me.lblFont, Brushes.White, New PointF(j - xSize.Width / 2 - 5, H - drawingPadding.Bottom + 10))

                ' Only the first line sits exactly at the left padding, so the unit tag is drawn
                ' once.
                If j = drawingPadding.Left Then
                    g.DrawString("(ms)", Me.lblFont, Brushes.DimGray, New PointF(j + xSize.Width / 2 - 15, H - drawingPadding.Bottom + 10))
                End If

                xStart += xStep
            Next

            ' From here xStart is reused as the row counter for the Y labels.
            xStart = 0

            For j As Single = drawingPadding.Top To H - drawingPadding.Bottom + 10 Step yInterval
                g.DrawLine(Pens.DimGray, New PointF(drawingPadding.Left - 5, j), New PointF(W - drawingPadding.Right, j))
                Dim yAxisValue As Double = Ymax_Value - yValueScale * xStart

                ' Very large or very small row steps switch to scientific notation, e.g. a range
                ' of 0 to 0.004 over 5 rows gives a step of 0.0008, so labels read like 8E-4.
                ' Otherwise they are rounded to 3 decimals.
                Dim str As String = IIf(yValueScale > 1000 OrElse yValueScale < 0.001, yAxisValue.ToString("0.###E+0", System.Globalization.CultureInfo.InvariantCulture), Math.Round(yAxisValue, 3))
                Dim s As SizeF = TextRenderer.MeasureText(str, Me.lblFont)
                g.DrawString(str, Me.lblFont, Brushes.White, New PointF(drawingPadding.Left - s.Width, j - s.Height / 2))
                xStart += 1
            Next

            'Rescale the region to avoid overlap
            g.Clip = New Region(New Rectangle(drawingPadding.Left, drawingPadding.Top, W - drawingPadding.Left - drawingPadding.Right, H - drawingPadding.Top - drawingPadding.Bottom))

            ' Pixels per X sample unit and per Y data unit, used for every trace point, cursor and
            ' zoom conversion below.
            Dim xRatio As Single = (W - (drawingPadding.Left + drawingPadding.Right)) / (Xmax_Value - Xmin_Value)
            Dim yRatio As Double = (H - (drawingPadding.Top + drawingPadding.Bottom)) / (Ymax_Value - Ymin_Value)

            Dim xCount As Integer = 0
            Dim startIndex As Integer = 0

            For ch As Integer = 0 To 7
                If Chk_Channel(ch).Checked Then
                    Dim yPoints As Integer = Y_Show(ch).Count
                    If yPoints > 1 Then
                        Dim Left As Integer = 0
                        Dim Right As Integer = 0
                        ' Finds the sample just after floor(Xmin_Value) and the one at
                        ' ceil(Xmax_Value); with repeated X values the last match wins, and if
                        ' none match both stay 0 and the channel is skipped.
                        For k As Integer = 0 To yPoints - 1
                            Dim xLeft As Integer = Math.Floor(Xmin_Value)
                            Dim xRight As Integer = Math.Ceiling(Xmax_Value)
                            If X_Real(ch)(k) - 1 = xLeft Then Left = k
                            If X_Real(ch)(k) = xRight Then Right = k
                        Next

                        If Left <> Right Then
                            ' Stepping back one sample lets the trace start just outside the left
                            ' edge, where the clip cuts it.
                            If Left - 1 >= 0 Then Left -= 1
                            ' xCount and startIndex outlive the loop, so the cursor code uses the
                            ' values of the last channel drawn.
                            xCount = Right - Left
                            startIndex = Left
                            Dim yLine As New Pen(colors(ch), penWidths(ch))

                            ' A Tag of True marks a digital-bus channel, drawn as one bit per bus
                            ' row instead of as an analog trace.
                            If Chk_Channel(ch).Tag = True Then

                                ' digital type
                                Dim waveH As Single = ((H - 40) * (50 - tbTop.Value + tbBottom.Value) / 100) / ((dgvDigitalBus.Rows.Count + 1) * 2 + 1)
                                ' The space between the tbTop and tbBottom percentages is split
                                ' into (rows+1)*2+1 equal bands. Each bus row gets a two-band slot
                                ' starting offset pixels down.
                                Dim offset As Single = 20 + (tbTop.Value * H) / 100

                                For d As Integer = 0 To dgvDigitalBus.Rows.Count - 1
                                    ' Only bus rows whose second column names this channel are
                                    ' drawn; the third column gives the bit to extract.
                                    If dgvDigitalBus.Rows(d).Cells(1).Value = Chk_Channel(ch).Text Then

                                        Dim bit As Integer = CInt(dgvDigitalBus.Rows(d).Cells(2).Value)
                                        Dim dLstP As New List(Of PointF)

                                        For pos As Single = Left To Right
                                            ' Shift then mask picks one bit, e.g. value 6 with bit
                                            ' 1 gives 3 And 1 = 1.
                                            Dim yValue As Integer = CInt(Y_Show(ch)(pos))
                                            yValue >>= bit
                                            yValue = yValue And 1

                                            ' Points are right-anchored: the sample at Left lands
                                            ' xCount units left of the right padding, and one
                                            ' xCount past it lands on the edge. A 1 bit sits one
                                            ' band above the 0 level.
                                            dLstP.Add(New PointF(W - drawingPadding.Right - (xCount - X_Real(ch)(pos) + X_Real(ch)(Left)) * xRatio, offset + ((d + 1) * 2 - yValue) * waveH))
                                        Next

                                        Try
                                            g.DrawLines(yLine, dLstP.ToArray())
                                            ' The bus row index is drawn as the label at that
                                            ' row's baseline.
                                            g.DrawString(d, Me.lblFont, New SolidBrush(Color.DimGray), New PointF(drawingPadding.Left, offset + ((d + 1) * 2) * waveH - 8))
                                        Catch ex As Exception
                                            FDBG("Digital bus drawing error.", True)
                                        End Try
                                    End If
                                Next
                            Else
                                ' normal type
                                For j As Integer = Left To Right - 1
                                    ' Y maps so that Ymax_Value is at the top padding and each
                                    ' data unit below it adds yRatio pixels; X uses the same
                                    ' right-anchored mapping as the digital path.
                                    Dim Pt1 As New PointF(W - drawingPadding.Right - (xCount - X_Real(ch)(j) + X_Real(ch)(Left)) * xRatio, (Ymax_Value - Y_Show(ch)(j)) * yRatio + drawingPadding.Top)

                                    Dim Pt2 As New PointF(W - drawingPadding.Right - (xCount - X_Real(ch)(j + 1) + X_Real(ch)(Left)) * xRatio, (Ymax_Value - Y_Show(ch)(j + 1)) * yRatio + drawingPadding.Top)

                                    Try
                                        g.DrawLine(yLine, Pt1, Pt2)
                                    Catch ex As Exception
                                        FDBG("Normal drawing error.", True)
                                    End Try
                                Next
                            End If

                            yLine.Dispose()
                        End If
                    End If
                End If
            Next

            'Draw Mark A
            Dim MarkAX As Integer = -1
            Dim MarkAPos As Integer = -1

            ' The cursor is only processed when its X lies inside the plot area; otherwise its
            ' readouts keep their last text.
            If (markA.X >= drawingPadding.Left AndAlso markA.X <= W - drawingPadding.Right) Then
                Dim srcA As Pen = New Pen(Brushes.GreenYellow, 3.0F)
                srcA.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot
                g.DrawLine(srcA, New PointF(markA.X, 0), New PointF(markA.X, H))
                srcA.Dispose()

                ' Cursor pixels become sample units and then a sample index. E.g. xRatio 5, 100 px
                ' in gives MarkAX 20; with xCount 100, a visible span of 100 and startIndex 50,
                ' the index is 70.
                MarkAX = Math.Round((markA.X - drawingPadding.Left) / xRatio)
                MarkAPos = Math.Round(xCount - Xmax_Value + Xmin_Value + MarkAX + startIndex)

                If MarkAPos >= 0 Then
                    ' The X readout is read from the activateXCH channel's X values, scaled by
                    ' Interval.
                    Me.lblAX.Text = Math.Round(X_Real(activateXCH)(MarkAPos) * Chart_P.Xaxis.Interval, 5)
                Else
                    Me.lblAX.ResetText()
                End If

                'v 0.4 changes
                For ch As Integer = 0 To 7
                    ' Each channel's value readout is cleared when the index falls outside that
                    ' channel's samples.
                    If MarkAPos >= 0 AndAlso MarkAPos < Y_Show(ch).Count Then
                        marksA(ch).Text = Y_Show(ch)(MarkAPos).ToString("N5")
                    Else
                        marksA(ch).ResetText()
                    End If
                Next
            End If

            'Draw Mark B
            If (markB.X >= drawingPadding.Left AndAlso markB.X <= W - drawingPadding.Right) Then
                ' Cursor B reuses the A index variables with the same mapping.
                Dim srcB As Pen = New Pen(Brushes.Blue, 3.0F)
                srcB.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot
                g.DrawLine(srcB, New PointF(markB.X, 0), New PointF(markB.X, H))
                srcB.Dispose()

                MarkAX = Math.Round((markB.X - drawingPadding.Left) / xRatio)
                MarkAPos = Math.Round(xCount - Xmax_Value + Xmin_Value + MarkAX + startIndex)

                If MarkAPos >= 0 Then
                    Me.lblBX.Text = Math.Round(X_Real(activateXCH)(MarkAPos) * Chart_P.Xaxis.Interval, 5)
                Else
                    Me.lblBX.ResetText()
                End If

                'v 0.4 changes
                For ch As Integer = 0 To 7
                    If MarkAPos >= 0 AndAlso MarkAPos < Y_Show(ch).Count Then
                        marksB(ch).Text = Y_Show(ch)(MarkAPos).ToString("N5")
                    Else
                        marksB(ch).ResetText()
                    End If
                Next
            End If

            If (Not String.IsNullOrEmpty(Me.lblAX.Text)) AndAlso (Not String.IsNullOrEmpty(Me.lblBX.Text)) Then
                ' The delta is A minus B, parsed back from the label text, so it is only computed
                ' when both labels hold numbers.
                Me.lblDeltaX.Text = Convert.ToSingle(Me.lblAX.Text) - Convert.ToSingle(Me.lblBX.Text)
            Else
                Me.lblDeltaX.ResetText()
            End If

            'v 0.4 changes
            For ch As Integer = 0 To 7
                If (Not String.IsNullOrEmpty(marksA(ch).Text)) AndAlso (Not String.IsNullOrEmpty(marksB(ch).Text)) Then
                    deltas(ch).Text = (Convert.ToSingle(marksA(ch).Text) - Convert.ToSingle(marksB(ch).Text)).ToString("N5")
                Else
                    deltas(ch).ResetText()
                End If
            Next

            ' The drag rectangle is normalised so dragging in any direction yields a positive
            ' width and height.
            Dim rt As New RectangleF(Math.Min(startP.X, endP.X), Math.Min(startP.Y, endP.Y), Math.Abs(endP.X - startP.X), Math.Abs(endP.Y - startP.Y))
            ' A drag with no movement cancels the pending zoom.
            If startP.Equals(endP) Then
                resizing = False
            End If

            If (Me.zooming) Then
                g.FillRectangle(New SolidBrush(Color.FromArgb(100, 100, 100, 100)), rt)
            End If

            If (Me.resizing) Then
                resizing = False

                ' Rectangle edges go back to data units; the right edge becomes the new X maximum.
                ' E.g. padding 50, Xmin 0, xRatio 2, rectangle X 150 and width 40 give a range of
                ' 50 to 70.
                Dim xNewStart As Single = Xmin_Value + (rt.Location.X + rt.Width - drawingPadding.Left) / xRatio
                Dim xNewEnd As Single = Xmin_Value + (rt.Location.X - drawingPadding.Left) / xRatio
                Dim yNewStart As Double = Ymax_Value - (rt.Location.Y - drawingPadding.Top) / yRatio
                Dim yNewEnd As Double = Ymax_Value - (rt.Location.Y + rt.Height - drawingPadding.Top) / yRatio

                '放大不能较大于1ms
                If (Math.Abs(xNewStart - xNewEnd) < 1) OrElse yNewEnd >= yNewStart Then
                    ' Too narrow or flat selections are ignored; resizing is already cleared, so
                    ' the drag is not applied again.
                    Return
                End If

                ' Before overwriting, the current chart range is saved in origYmax, origYmin,
                ' origXmax and origXmin.
                origYmax = Chart_P.Yaxis.Ymax
                origYmin = Chart_P.Yaxis.Ymin

                origXmax = Chart_P.Xaxis.Xmax / Chart_P.Xaxis.Interval
                origXmin = Chart_P.Xaxis.Xmin / Chart_P.Xaxis.Interval

                'Disable the auto scale buttons
                Me.chkXAutoScale.Checked = False
                ' Manual zoom turns off both auto-scale options so they do not replace the new
                ' range.
                Me.chkYAutoScale.Checked = False

                'Update UI txt
                Me.txtXMax.Text = xNewStart * Chart_P.Xaxis.Interval
                Me.txtXMin.Text = xNewEnd * Chart_P.Xaxis.Interval
                ' The text boxes show Interval-scaled values, while Chart_P receives the unscaled
                ' sample range.
                Chart_P.Xaxis.Xmax = xNewStart
                Chart_P.Xaxis.Xmin = xNewEnd

                Me.txtYMax.Text = yNewStart
                Me.txtYMin.Text = yNewEnd
                Chart_P.Yaxis.Ymax = yNewStart
                Chart_P.Yaxis.Ymin = yNewEnd

                ' Invalidating the form schedules a repaint that draws with the new range.
                Me.Invalidate()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Incremental drawing: axes and labels are painted only when LastPoint is 0, and each call
    ''' adds only the samples from LastPoint on, on top of what is already drawn.
    ''' </summary>
    Private Sub drawScroll(ByVal g As Graphics)
        Dim W As Integer = Me.pnlNormal.ClientRectangle.Width
        Dim H As Integer = Me.pnlNormal.ClientRectangle.Height
        Dim i As Integer = 0

        'Make it clean
        g.Clip = New Region(New Rectangle(0, 0, W, H))
        ' Clipping is first reset to the whole panel so the margins can be repainted.
        If W < 220 OrElse H < 124 Then
            g.DrawLine(Pens.Red, 0, 0, W, H)
            g.DrawLine(Pens.Red, 0, H, W, 0)
        Else
            'Draw the new waveform
            If LastPoint = 0 Then
                ' A LastPoint of 0 starts a new sweep, so the grid is redrawn and the grid
                ' positions are recorded.
                Dim VerticalDivisions As Integer = Me.tbXColumns.Value
                Dim HorizontalDivisions As Integer = Me.tbYRows.Value

                ' ReDim takes an upper bound, so these arrays hold one more entry than there are
                ' divisions, one per grid line.
                ReDim xAxisTemp(VerticalDivisions)
                ReDim yAxisTemp(HorizontalDivisions)

                Dim xInterval As Single = (W - (drawingPadding.Left + drawingPadding.Right)) / VerticalDivisions
                Dim yInterval As Double = (H - (drawingPadding.Top + drawingPadding.Bottom)) / HorizontalDivisions

                Dim yValueScale As Double = (Ymax_Value - Ymin_Value) / HorizontalDivisions
                ' In this mode the X labels are offset by sampleCount - 1 samples.
                Dim xStart As Single = (Xmin_Value + sampleCount - 1) * Chart_P.Xaxis.Interval
                Dim xStep As Single = ((Xmax_Value - Xmin_Value) * Chart_P.Xaxis.Interval) / VerticalDivisions

                'Prepare the low area
                g.FillRectangle(Brushes.Black, New Rectangle(0, H - drawingPadding.Bottom + 10, W, 15))
                ' The black fill under the axis erases the previous sweep's labels before the new
                ' ones are drawn.
                For j As Single = drawingPadding.Left To W - drawingPadding.Right + 10 Step xInterval
                    Dim intJ As Integer = Math.Floor(j)
                    g.DrawLine(Pens.DimGray, New PointF(intJ, drawingPadding.Top), New PointF(intJ, H - drawingPadding.Bottom + 5))

                    Dim xStr As String = xStart.ToString("N1")
                    Dim xSize As Size = TextRenderer.MeasureText(xStr, Me.lblFont)
                    g.DrawString(xStr, Me.lblFont, Brushes.White, New PointF(j - xSize.Width / 2 - 5, H - drawingPadding.Bottom + 10))

                    If j = drawingPadding.Left Then
                        g.DrawString("(ms)", Me.lblFont, Brushes.DimGray, New PointF(j + xSize.Width / 2 - 15, H - drawingPadding.Bottom + 10))
                    End If

                    xStart += xStep
                    'Level the temp axis
                    xAxisTemp(i) = intJ
                    ' Each floored grid-line X is stored in xAxisTemp in drawing order.
                    i += 1
                Next

                i = 0
                xStart = 0
                'Prepare the left
                g.FillRectangle(Brushes.Black, New Rectangle(0, 0, drawingPadding.Left, H - drawingPadding.Bottom + 5))
                ' Row lines are floored to whole pixels and stored in yAxisTemp, mirroring the
                ' column loop.
                For j As Double = drawingPadding.Top To H - drawingPadding.Bottom + 10 Step yInterval
                    Dim intJ As Integer = Math.Floor(j)
                    g.DrawLine(Pens.DimGray, New PointF(drawingPadding.Left - 5, intJ), New PointF(W - drawingPadding.Right, intJ))

                    Dim yAxisValue As Double = Ymax_Value - yValueScale * xStart
                    Dim str As String = IIf(yValueScale > 1000 OrElse yValueScale < 0.001, yAxisValue.ToString("0.###E+0", System.Globalization.CultureInfo.InvariantCulture), Math.Round(yAxisValue, 3))
                    Dim s As SizeF = TextRenderer.MeasureText(str, Me.lblFont)
                    g.DrawString(str, Me.lblFont, Brushes.White, New PointF(drawingPadding.Left - s.Width, j - s.Height / 2))
                    xStart += 1
                    'Level the temp axis
                    yAxisTemp(i) = intJ
                    i += 1
                Next
            End If

            'Rescale the region to avoid overlap
            g.Clip = New Region(New Rectangle(drawingPadding.Left, drawingPadding.Top, W - drawingPadding.Left - drawingPadding.Right, H - drawingPadding.Top - drawingPadding.Bottom))

            ' Same pixel-per-unit ratios as the full redraw.
            Dim xRatio As Single = (W - (drawingPadding.Left + drawingPadding.Right)) / (Xmax_Value - Xmin_Value)
            Dim yRatio As Double = (H - (drawingPadding.Top + drawingPadding.Bottom)) / (Ymax_Value - Ymin_Value)

            ' Nothing is traced until an active X channel with samples exists.
            If activateXCH = -1 OrElse X_Real(activateXCH).Count <= 0 Then Exit Sub

            Dim aXCH As Integer = activateXCH
            ' The first channel with data takes over as the reference; activateXCH is used only
            ' when every channel is empty.
            For m As Integer = 0 To 7
                If Y_Real(m).Count > 0 Then
                    aXCH = m
                    Exit For
                End If
            Next

            Dim yPoints As Integer = Y_Show(aXCH).Count
            Dim Left As Integer = -1
            Dim Right As Integer = -1
            ' Only samples from LastPoint onward are scanned; unmatched bounds default to
            ' LastPoint and the last sample.
            For n As Integer = LastPoint To yPoints - 1
                Dim xLeft As Integer = Math.Floor(Xmin_Value)
                Dim xRight As Integer = Math.Ceiling(Xmax_Value)
                If X_Real(aXCH)(n) - 1 <= xLeft Then Left = n
                If X_Real(aXCH)(n) >= xRight Then Right = n
            Next
            If Left = -1 Then Left = LastPoint
            If Right = -1 Then Right = yPoints - 1
            ' Stepping back one sample joins the new segment to the end of the previous one.
            If Left - 1 >= 0 Then Left -= 1

            'Stop update the waveform while the value is less than 1
            If Scope_On_Flag AndAlso (Right - Left) * xRatio < 1.3 Then Exit Sub
            ' While the scope runs, spans under about 1.3 px are skipped without advancing
            ' LastPoint, so samples pile up until they are worth drawing. E.g. xRatio 0.5 needs
            ' Right - Left of 3 (1.5 px).
            LastPoint = yPoints

            For ch As Integer = 0 To 7
                If Chk_Channel(ch).Checked Then
                    If yPoints > 1 Then
                        Dim yLine As New Pen(colors(ch), penWidths(ch))
                        Dim dList As New List(Of PointF)
                        For pos As Integer = Left To Right
                            ' Points here are left-anchored to each channel's first X value,
                            ' unlike the right-anchored full redraw.
                            dList.Add(New PointF(0 + drawingPadding.Left + (X_Real(ch)(pos) - X_Real(ch)(0)) * xRatio, (Ymax_Value - Y_Show(ch)(pos)) * yRatio + drawingPadding.Top))
                        Next

                        Try
                            g.DrawLines(yLine, dList.ToArray())
                        Catch ex As Exception
                            ' Drawing failures are only written to debug output, and the loop
                            ' moves on to the next channel.
                            Debug.WriteLine(ex.Message)
                        End Try

                        yLine.Dispose()
                    End If
                End If
            Next
        End If
    End Sub
#End Region

End Class
