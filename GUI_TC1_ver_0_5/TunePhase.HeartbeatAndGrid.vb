' Draws the phasing chart and keeps the tuning controls in step with drive status reports. Each
' heartbeat colors the three Hall indicator lights from the low bits of channel 0. While phasing
' is on, it plots and records a new sample whenever theta has moved far enough. The drive's
' motor-on bit locks the phasing settings. Phase-find status events advance a progress bar and
' lock the mode panels until a final status unsubscribes the handler and unlocks them.
Imports System.Globalization

Partial Public Class TunePhase
    Inherits System.Windows.Forms.Form

#Region "Heartbeat"
    Private Sub HeartBeatHandler(ByVal data As HbData)
        ' Bit 2 of the status word is read once here and drives the control locking at the end of
        ' the method.
        Dim isMotorOn As Boolean = GetBit(data.STW, 2)

        If Not data.ChData(0) Is Nothing Then
            ' Bits 0, 1 and 2 of this value are Hall A, B and C; a set bit shows lime and a clear
            ' bit shows red.
            Dim HallFeedback As UShort = CType(data.ChData(0), UShort)
            'hall-A
            ControlForeColor(lblHALight, IIf(GetBit(HallFeedback, 0), Color.Lime, Color.Red))
            ControlForeColor(lblHBLight, IIf(GetBit(HallFeedback, 1), Color.Lime, Color.Red))
            ControlForeColor(lblHCLight, IIf(GetBit(HallFeedback, 2), Color.Lime, Color.Red))

            If PhasingOnFlag Then
                ' Only samples whose theta differs from the last kept point by more than 0.05 are
                ' kept, so a motor standing still does not flood the list or the plot.
                If Math.Abs(previousPoint.GetTheta - data.ChData(1)) > 0.05 Then
                    PhasingDataList.Add(New PhasingData(data.ChData(0), data.ChData(1)))

                    hallEdgeChecker(CType(data.ChData(0), Integer), CType(data.ChData(1), Single))
                    ' The point goes to the off-screen buffer, and Render copies it to the screen,
                    ' so no full redraw is needed per sample.
                    drawPoint(plotBuffer.Graphics, New PhasingData(data.ChData(0), data.ChData(1)), -2)
                    plotBuffer.Render()

                    ' Updating the reference point only after a kept sample means the 0.05
                    ' threshold is measured from the last plotted point, not from the last
                    ' heartbeat.
                    previousPoint.setPoint(data.ChData(0), data.ChData(1))
                End If
            End If
        End If

        ' This runs on every heartbeat, even with no Hall data, so the lock follows STW bit 2
        ' (motor on) from beat to beat.
        ControlEnabled(cbbPhasingMode, Not isMotorOn)
        ControlEnabled(gbHallHexagon, Not isMotorOn)
        ControlEnabled(chkAutoPhase, Not isMotorOn)
        ControlEnabled(chkHallCommu, Not isMotorOn)
        ControlEnabled(chkHallContChk, Not isMotorOn)
        ControlEnabled(chkSwap, Not isMotorOn)
        ControlEnabled(chkWait, Not isMotorOn)
        ControlEnabled(txtTWAAbsEncSTZeroOffset, Not isMotorOn)
    End Sub

#End Region

#Region "Phase Find"

    Private Sub PhaseFindStatusHandler(ByVal sts As PhaseFindSts)

        ' The progress bar caption shows the status name passed through CamelCase.
        ControlText(pbPhaseFind, CamelCase(sts.ToString))

        Select Case sts
            Case PhaseFindSts.CheckingMotor
                XpProgressBarPosition(pbPhaseFind, 10, False)
                ControlEnabled(gbAutoPhase, False)
                ControlEnabled(tlpPhaseFindMode, False)
                ControlEnabled(tcMode, False)
            Case PhaseFindSts.CheckingPhase
                XpProgressBarPosition(pbPhaseFind, 20, False)
                ControlEnabled(gbAutoPhase, False)
                ControlEnabled(tlpPhaseFindMode, False)
                ControlEnabled(tcMode, False)
            Case PhaseFindSts.FindingPhase
                Dim i As Integer = XpProgressBarPosition(pbPhaseFind)
                ' Each FindingPhase report adds 5, capped at 90, so 85 becomes 90 and 90 stays 90;
                ' only PhaseFindDone reaches 100.
                i = IIf(i >= 90, 90, i + 5)
                XpProgressBarPosition(pbPhaseFind, i, False)
                ControlEnabled(gbAutoPhase, False)
                ControlEnabled(tlpPhaseFindMode, False)
                ControlEnabled(tcMode, False)
            ' Done, cancelled and fault all end the run: done leaves the bar at 100, and the other
            ' two reset it to 0.
            Case PhaseFindSts.PhaseFindDone, PhaseFindSts.PhaseFindCancelled, PhaseFindSts.Fault
                XpProgressBarPosition(pbPhaseFind, IIf(sts = PhaseFindSts.PhaseFindDone, 100, 0), False)
                ' Detaching here stops later status events from reaching this handler after the
                ' run has ended.
                RemoveHandler PhaseFindStatus, AddressOf PhaseFindStatusHandler
                ControlBringToFront(btnStartPhaseFind)
                ControlEnabled(gbAutoPhase, True)
                ControlEnabled(tlpPhaseFindMode, True)
                ControlEnabled(tcMode, True)
                CancelWorking(1)

        End Select

    End Sub

#End Region

#Region "Plot"

    Private Sub drawGrid(ByVal g As Graphics)
        ' The plot has 6 theta columns and 7 current rows; the pixel size of one cell is derived
        ' from these below.
        Dim rangeTheta As Integer = 6
        Dim rangeCurrent As Integer = 7

        Dim pbWidth As Integer = pnlPlot.Width
        Dim pbHeight As Integer = pnlPlot.Height

        'Current (A)
        Dim maxCurrent As Integer = 7
        Dim minCurrent As Integer = 0

        'Theta (rad)
        Dim maxTheta As Single = 6.28F
        Dim minTheta As Single = 0

        'get dx and dy of the gird in unit pixel
        Dim dx As Single = (pbWidth - drawingPadding.Left - drawingPadding.Right) / rangeTheta
        Dim dy As Single = (pbHeight - drawingPadding.Top - drawingPadding.Bottom) / rangeCurrent

        'get scale and interval for current axis
        Dim scaleCurrent As Single = (maxCurrent - minCurrent) / rangeCurrent 'amp/grid
        Dim X As Single = 0

        'get interval
        Dim interval As Single = 6.28 / rangeTheta 'theta/grid

        ' The label strip under the plot is filled black first, so new labels do not draw over old
        ' ones.
        Dim rectTitle As New Rectangle(0, pbHeight - drawingPadding.Bottom + 10, pbWidth, 15)
        g.FillRectangle(Brushes.Black, rectTitle)

        'axis-X subscribe
        Dim countTheta As Integer = 0
        ' The extra 10 px on the loop end lets the last grid line be drawn even when dx is not a
        ' whole number.
        For xPos As Object = drawingPadding.Left To pbWidth - drawingPadding.Right + 10 Step dx
            'initialize lable and length
            Dim str As String
            Dim length As Size

            Dim pos As Integer = Math.Floor(xPos)

            'draw grid line
            g.DrawLine(Pens.DimGray, New PointF(pos, drawingPadding.Top), New PointF(pos, pbHeight - drawingPadding.Bottom + 5))

            pos += 2
            If countTheta = 0 Then
                'draw substraction title
                str = (countTheta / 6).ToString()
                length = TextRenderer.MeasureText(str, lblFont)
                g.DrawString(str, lblFont, Brushes.White, New PointF(pos - (length.Width / 2), pbHeight - drawingPadding.Bottom + 10))
            Else
                'draw substraction title
                str = countTheta.ToString()
                length = TextRenderer.MeasureText(str, lblFont)
                g.DrawString(countTheta, lblFont, Brushes.White, New PointF(pos - (length.Width / 2), pbHeight - drawingPadding.Bottom + 7))
                g.DrawString("—", lblFont, Brushes.White, New PointF(pos - (length.Width / 2) - 3, pbHeight - drawingPadding.Bottom + 16))
                g.DrawString("6", lblFont, Brushes.White, New PointF(pos - (length.Width / 2), pbHeight - drawingPadding.Bottom + 27))
            End If

            'draw Label to show magnitude per scale
            If xPos = drawingPadding.Left Then
                length = TextRenderer.MeasureText("(Cycle)", lblFont)
                g.DrawString("(Cycle)", lblFont, Brushes.DimGray, New PointF(pos - (length.Width / 3), pbHeight - drawingPadding.Bottom + 28))
            End If

            X += interval
            countTheta += 1
        Next

        ' X is reused from here on as the row counter for the current labels.
        X = 0

        'axis-Y subscribe
        g.FillRectangle(Brushes.Black, New Rectangle(0, 0, drawingPadding.Left, pbHeight - drawingPadding.Bottom + 5))
        For yPos As Object = drawingPadding.Top To pbHeight - drawingPadding.Bottom + 10 Step dy
            Dim pos As Integer = Math.Floor(yPos)

            'draw grid line
            g.DrawLine(Pens.DimGray, New PointF(drawingPadding.Left - 5, pos), New PointF(pbWidth - drawingPadding.Right, pos))

            ' scaleCurrent is (7 − 0) / 7 = 1, so the rows are labelled 7, 6, … down to 0 from top
            ' to bottom.
            Dim value As Single = maxCurrent - (scaleCurrent * X)
            ' Scientific notation is used only when the per-row step is above 1000 or below 0.001;
            ' otherwise the value is rounded to 3 decimals.
            Dim label As String = IIf(scaleCurrent > 1000 OrElse scaleCurrent < 0.001, value.ToString("0.###E+0", CultureInfo.InvariantCulture), Math.Round(value, 3))
            Dim length As SizeF = TextRenderer.MeasureText(label, lblFont)
            g.DrawString(label, lblFont, Brushes.White, New PointF(drawingPadding.Left - length.Width, yPos - (length.Height / 2)))
            X += 1

            'draw Label to show magnitude per scale
            If yPos = drawingPadding.Top Then
                Dim strFormat As New StringFormat
                ' The axis unit is drawn rotated, once, beside the top row.
                strFormat.FormatFlags = StringFormatFlags.DirectionVertical
                length = TextRenderer.MeasureText("(HallCode)", lblFont)
                g.DrawString("(HallCode)", lblFont, Brushes.DimGray, New PointF(drawingPadding.Left - 35, yPos - 15), strFormat)
                strFormat.Dispose()
            End If
        Next
    End Sub

#End Region

End Class
