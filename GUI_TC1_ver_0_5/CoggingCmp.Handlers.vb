' Drives the cogging test screen. Text boxes are bound to drive parameters. CalculatingPoint turns
' three harmonic terms (order, amplitude, phase) into a 360-point compensation curve, and
' CalculatingMinusAvg turns the per-degree measurement averages into a zero-mean curve.
' minusResult plots measurement minus compensation, using series 0 for measurement, 1 for
' compensation and 2 for the result. During a test, HeartBeatHandler watches the distance moved
' and calls btnAbort_Click once the target is reached, which stops the timer, turns the motor off
' and finalizes the curves. timeCount = -1 marks that no test is running.
Imports GUI_TC1_ver_0_5.ModuleBitOperator
Imports GUI_TC1_ver_0_5.ModuleCrossThreads
Imports GUI_TC1_ver_0_5.ModuleHeartBeat
Imports GUI_TC1_ver_0_5.ModuleMotorControl
Imports GUI_TC1_ver_0_5.ModuleTextBoxValidator
Imports GUI_TC1_ver_0_5.ModuleUnit

Imports System.Windows
Imports System.Windows.Forms
Imports System.Threading

Imports ComLib
Imports ComLib.Extension

Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting


Partial Public Class CoggingCmp
    Inherits System.Windows.Forms.Form
    Implements IActivate

    ''' <summary>
    ''' Runs the form's Activated handler with no event arguments, so external callers get the same
    ''' behaviour as the form gaining focus.
    ''' </summary>
    Public Sub ReActivate() Implements IActivate.ReActivate
        CoggingCmp_Activated(Me, Nothing)
    End Sub

    ''' <summary>
    ''' Routes to the Deactivate handler, which returns early when the drive is not connected.
    ''' </summary>
    Public Sub DeActivate() Implements IActivate.DeActivate
        CoggingCmp_Deactivate(Me, Nothing)
    End Sub

    ''' <summary>
    ''' Series 1 (compensation) is left alone here because CalculatingPoint clears and rebuilds it
    ''' from the text boxes. Only the measured, result and both DFT series are emptied.
    ''' </summary>
    Public Sub Initialize() Implements IActivate.Initialize
        ModuleCrossThreads.XpProgressBarPosition(pbMoveProgress, 0, False)

        ModuleCrossThreads.CheckBoxChecked(chkCompensation, True)
        ModuleCrossThreads.chartSeriesEnable(ChartCogging, 1, True)

        ModuleCrossThreads.CheckBoxChecked(chkMeasurement, True)
        ModuleCrossThreads.chartSeriesEnable(ChartCogging, 0, True)

        ModuleCrossThreads.CheckBoxChecked(chkResult, False)
        ModuleCrossThreads.chartSeriesEnable(ChartCogging, 2, False)

        ModuleCrossThreads.chartSeriesClear(ChartCogging, 0)
        ModuleCrossThreads.chartSeriesClear(ChartCogging, 2)

        ModuleCrossThreads.chartSeriesClear(chartDFT, 0)
        ModuleCrossThreads.chartSeriesClear(chartDFT, 1)
    End Sub

    Private Sub CoggingCmp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each binder is given a lambda that parses the box text and writes it to the matching
        ' drive entry, so the write uses whatever text is in the box at that moment.
        TextBoxBinder(txtOptionReg, Sub() agent.Write(ComLib.ODList._3305474, CShort(txtOptionReg.Text)), True, True, ComLib.ODList._3305474, Nothing, "NaN", False)
        TextBoxBinder(txtPosPer, Sub() agent.Write(ComLib.ODList._3305475, CShort(txtPosPer.Text)), False, False, ComLib.ODList._3305475, Nothing, "NaN", False)


        ' Order and phase boxes use named handlers instead of inline lambdas. Each term's four
        ' entries lie four apart (_3305985.._3305988 for term 1, and so on), which
        ' btnDFTApply_Click relies on.
        TextBoxBinder(txtOrder_1, AddressOf txtOrder_1_LostFocus, True, False, ComLib.ODList._3305985, Nothing, "NaN", False)
        ' Amplitude is entered in current units and written as a fraction of continuousCurrent.
        ' For example, 0.5 with continuousCurrent 2 writes 0.25. Unlike its neighbours, this call
        ' passes 0 and continuousCurrent where the others pass a drive entry.
        TextBoxBinder(txtAmp_1, Sub() agent.Write(ComLib.ODList._3305986, CSng(txtAmp_1.Text / continuousCurrent)), False, True, 0, continuousCurrent, Nothing, "NaN", False)
        TextBoxBinder(txtPhase_1, AddressOf txtPhase_1_LostFocus, True, True, ComLib.ODList._3305987, Nothing, "NaN", False)
        TextBoxBinder(txtShiftFactor_1, Sub() agent.Write(ComLib.ODList._3305988, CSng(txtShiftFactor_1.Text)), True, True, ComLib.ODList._3305988, Nothing, "NaN", False)

        TextBoxBinder(txtOrder_2, AddressOf txtOrder_2_LostFocus, True, False, ComLib.ODList._3305989, Nothing, "NaN", False)
        TextBoxBinder(txtAmp_2, Sub() agent.Write(ComLib.ODList._3305990, CSng(txtAmp_2.Text / continuousCurrent)), False, True, 0, continuousCurrent, Nothing, "NaN", False)
        TextBoxBinder(txtPhase_2, AddressOf txtPhase_2_LostFocus, True, True, ComLib.ODList._3305991, Nothing, "NaN", False)
        TextBoxBinder(txtShiftFactor_2, Sub() agent.Write(ComLib.ODList._3305992, CSng(txtShiftFactor_2.Text)), True, True, ComLib.ODList._3305992, Nothing, "NaN", False)

        TextBoxBinder(txtOrder_3, AddressOf txtOrder_3_LostFocus, True, False, ComLib.ODList._3305993, Nothing, "NaN", False)
        TextBoxBinder(txtAmp_3, Sub() agent.Write(ComLib.ODList._3305994, CSng(txtAmp_3.Text / continuousCurrent)), False, True, 0, continuousCurrent, Nothing, "NaN", False)
        TextBoxBinder(txtPhase_3, AddressOf txtPhase_3_LostFocus, True, True, ComLib.ODList._3305995, Nothing, "NaN", False)
        TextBoxBinder(txtShiftFactor_3, Sub() agent.Write(ComLib.ODList._3305996, CSng(txtShiftFactor_3.Text)), True, True, ComLib.ODList._3305996, Nothing, "NaN", False)

        ' Length is converted from display units to encoder counts with UnitToCnt_P and truncated
        ' to Integer by CInt before the write.
        TextBoxBinder(txtMoveLength, Sub() agent.Write(ComLib.ODList._3305476, CInt(txtMoveLength.Text * UnitToCnt_P)), True, True, Integer.MinValue, Integer.MaxValue, Nothing, "P", False)
        ' The lower bound 1 * CntToUnit_V is one count expressed in display units, so velocity and
        ' acceleration below one count are treated as out of range by the binder.
        TextBoxBinder(txtMoveVelocity, Sub() agent.Write(ComLib.ODList._3305477, CInt(txtMoveVelocity.Text * UnitToCnt_V)), False, True, 1 * CntToUnit_V, Integer.MaxValue, Nothing, "V", False)
        TextBoxBinder(txtAcceleration, Sub() agent.Write(ComLib.ODList._3305478, CInt(txtAcceleration.Text * UnitToCnt_A)), False, True, 1 * CntToUnit_A, Integer.MaxValue, Nothing, "A", False)

        radioButtons(OrderNumber.None) = rbNone
        radioButtons(OrderNumber.Harmonic) = rbHarmonic

        ' Each cogging entry groups one harmonic term's boxes. CalculatingPoint reads them by
        ' index, so the index order here must match the drive entry stride used in
        ' btnDFTApply_Click.
        cogging(0).order = txtOrder_1
        cogging(0).amp = txtAmp_1
        cogging(0).phase = txtPhase_1
        cogging(0).shiftFactor = txtShiftFactor_1

        cogging(1).order = txtOrder_2
        cogging(1).amp = txtAmp_2
        cogging(1).phase = txtPhase_2
        cogging(1).shiftFactor = txtShiftFactor_2

        cogging(2).order = txtOrder_3
        cogging(2).amp = txtAmp_3
        cogging(2).phase = txtPhase_3
        cogging(2).shiftFactor = txtShiftFactor_3

        'initial point array
        For i As Integer = 0 To 359
            ' One collectingData per degree, 0 to 359. Export, CalculatingMinusAvg and minusResult
            ' all index this array by degree.
            CoggingPointsArr(i) = New collectingData
        Next

        ' Label i spans i-1 to i+1, so it is centred on x = i. Sixteen labels match combo index 0,
        ' which selects orderRange 16.
        For i As Integer = 1 To 16
            chartDFT.ChartAreas(0).AxisX.CustomLabels.Add(i - 1, i + 1, i.ToString, 0, DataVisualization.Charting.LabelMarkStyle.None)
        Next i

        ComboBoxSelectedIndex(cbbOrderRange, 0) 'Set CboBoxOrder Range Keyboard to 16 order 
    End Sub

    Private Sub CoggingCmp_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        ' With no connection nothing is stopped or unhooked, so the heartbeat subscription stays
        ' in place.
        If agent.IsConnected = False Then Exit Sub

        ' timeCount = -1 is the idle marker that HeartBeatHandler tests before it ever stops a
        ' test.
        timerEnable(Timer1, False)
        timeCount = -1
        startPos = 0
        currentPos = 0

        disableTextboxes(False)
        recordMotorParameter(False)

        ' RemoveHandler matches on target and method, so a new delegate for the same method
        ' removes the one added earlier.
        RemoveHandler HeartBeat, New HeartBeatEventHandler(AddressOf HeartBeatHandler)

        ' Leaving the form mid-test runs the full abort path, so the motor is switched off and the
        ' measured curve is finalized.
        If Main.CurrentRunningMode = Main.MotorRunningMode.CoggingTest Then
            btnAbort_Click(btnAbort, Nothing)
        End If
    End Sub

    Private Sub btnAbort_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAbort.Click
        ' HeartBeatHandler can call this from a non-UI thread, so the call is re-dispatched onto
        ' the form's thread before any control is touched.
        If Me.InvokeRequired Then
            Invoke(New Action(Of Object, EventArgs)(AddressOf btnAbort_Click), New Object() {sender, e})
            Return
        End If

        timerEnable(Timer1, False)
        timeCount = -1
        startPos = 0
        currentPos = 0

        MotorOff(True)
        disableTextboxes(False)

        ' Centring the measurement and then enabling the result series shows measurement minus
        ' compensation as soon as the test ends.
        CalculatingMinusAvg()
        CheckBoxChecked(chkResult, True)

        recordMotorParameter(False)

        Main.CurrentRunningMode = Main.MotorRunningMode.Rest
    End Sub

    Private Sub btnExport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExport.Click
        Dim Dialog As New SaveFileDialog
        Dialog.Filter = "txt files (*.txt)|*.txt"
        Dialog.FileName = "CoggingOutput.txt"
        Dialog.RestoreDirectory = True

        If Dialog.ShowDialog() = DialogResult.OK Then
            ' Semicolon-separated text with one row per degree. Measurement is each point's avg,
            ' which is already centred if an abort has run.
            Dim str As String = "Degree;Measurement;Compensation;Result" & vbNewLine

            For i As Integer = 0 To CoggingPointsArr.Length - 1
                Dim measurement As Double = CoggingPointsArr(i).avg
                ' The result column uses the same subtraction as minusResult, so the file matches
                ' series 2 of the chart.
                str += i & ";" & measurement & ";" & coggingCompensation(i) & ";" & (measurement - coggingCompensation(i)) & vbNewLine
            Next

            IO.File.WriteAllText(Dialog.FileName, str)
        End If
    End Sub

    ''' <summary>
    ''' topIndex holds three DFT orders. For term i, the order, amplitude and phase go to the
    ''' entries at offset 4*i, the same stride as the text box bindings. Amplitude is written
    ''' without the continuousCurrent scaling used by the amplitude boxes, and phase is rounded to 5
    ''' decimals.
    ''' </summary>
    Private Sub btnDFTApply_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDFTApply.Click
        For i As Integer = 0 To 2
            Dim idx As Integer = CInt(topIndex(i))
            agent.Write(ComLib.ODList._3305985 + (4 * i), idx, False)
            agent.Write(ComLib.ODList._3305986 + (4 * i), DFTresult(1)(idx), False)
            agent.Write(ComLib.ODList._3305987 + (4 * i), Math.Round(DFTresult(2)(idx), 5), False)
        Next
        ReActivate()
    End Sub

    ''' <summary>
    ''' The compensation curve is rebuilt when the time-domain tab is shown, and the DFT is
    ''' recomputed when the spectrum tab is shown.
    ''' </summary>
    Private Sub tbcChart_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbcChart.SelectedIndexChanged
        Dim tbc As TabControl = CType(sender, TabControl)
        Select Case tabControlSelectedIndex(tbc)
            Case 0
                CalculatingPoint()
            Case 1
                CalDFT()
        End Select
    End Sub

    ''' <summary>
    ''' Series index 1 is the compensation curve.
    ''' </summary>
    Private Sub chkCompensation_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCompensation.CheckedChanged
        With CType(sender, CheckBox)
            chartSeriesEnable(ChartCogging, 1, .Checked)
        End With
    End Sub

    ''' <summary>
    ''' Series index 0 is the measured curve.
    ''' </summary>
    Private Sub chkMeasurement_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkMeasurement.CheckedChanged
        With CType(sender, CheckBox)
            chartSeriesEnable(ChartCogging, 0, .Checked)
        End With
    End Sub

    ''' <summary>
    ''' Series index 2 is measurement minus compensation.
    ''' </summary>
    Private Sub chkResult_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkResult.CheckedChanged
        With CType(sender, CheckBox)
            chartSeriesEnable(ChartCogging, 2, .Checked)
        End With
    End Sub

    ''' <summary>
    ''' Both radio buttons share this handler. Only the newly checked one writes its Tag, so each
    ''' switch produces a single drive write rather than one per button.
    ''' </summary>
    Private Sub rbNone_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbHarmonic.CheckedChanged, rbNone.CheckedChanged
        With CType(sender, RadioButton)
            If .Checked Then
                agent.Write(ComLib.ODList._3305473, Convert.ToSingle(.Tag), False)
            End If
        End With
    End Sub

    ''' <summary>
    ''' The old labels are cleared first because the loop below adds a full new set. The three
    ''' choices give 16, 64 or 179 orders.
    ''' </summary>
    Private Sub cbbOrderRange_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbbOrderRange.SelectedIndexChanged
        chartDFT.ChartAreas(0).AxisX.CustomLabels.Clear()
        Select Case cbbOrderRange.SelectedIndex
            Case 0
                orderRange = 16
            Case 1
                orderRange = 64
            Case 2
                orderRange = 179
        End Select

        For i As Integer = 1 To orderRange
            chartDFT.ChartAreas(0).AxisX.CustomLabels.Add(i - 1, i + 1, i.ToString, 0, DataVisualization.Charting.LabelMarkStyle.None)
        Next i

        ' The axis maximum is orderRange + 1 so the last label, which spans up to orderRange + 1,
        ' stays fully visible.
        chartDFT.ChartAreas(0).AxisX.Maximum = orderRange + 1
        CalDFT()
    End Sub

    Private Sub chartDFT_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chartDFT.MouseMove
        'ใช้ HitTest() เพื่อตรวจสอบว่า Mouse อยู่บนส่วนไหนของ Chart 
        Dim htr As HitTestResult = chartDFT.HitTest(e.X, e.Y)
        ' Both callouts reuse htr.PointIndex, which assumes series 0 and series 1 of chartDFT have
        ' the same number of points in the same order.
        Dim chartSize As Size = chartDFT.Size
        If htr.ChartElementType = DataVisualization.Charting.ChartElementType.DataPoint Then

            Dim pt As DataVisualization.Charting.DataPoint = chartDFT.Series(0).Points(htr.PointIndex)
            Dim coor As PointF = New PointF(CSng(pt.XValue), CSng(pt.YValues(0)))
            Dim xx As String = pt.XValue.ToString()

            Dim annotation As New DataVisualization.Charting.CalloutAnnotation()
            With annotation
                .AnchorDataPoint = chartDFT.Series(0).Points(htr.PointIndex)
                .Text = coor.Y.ToString
                .CalloutStyle = DataVisualization.Charting.CalloutStyle.Rectangle
                .ForeColor = Color.Red
                .Font = New Font("Tahoma", 10, FontStyle.Bold)
            End With
            ' Annotations are assigned by slot, so the chart must already hold at least two
            ' annotations for slots 0 and 1.
            chartDFT.Annotations(0) = annotation

            Dim pt2 As DataVisualization.Charting.DataPoint = chartDFT.Series(1).Points(htr.PointIndex)
            Dim coor2 As PointF = New PointF(CSng(pt2.XValue), CSng(pt2.YValues(0)))
            Dim xx2 As String = pt2.XValue.ToString()

            Dim annotation2 As New DataVisualization.Charting.CalloutAnnotation()
            With annotation2
                .AnchorDataPoint = chartDFT.Series(1).Points(htr.PointIndex)
                .Text = coor2.Y.ToString
                .CalloutStyle = DataVisualization.Charting.CalloutStyle.Rectangle
                .ForeColor = Color.DeepSkyBlue
                .Font = New Font("Tahoma", 10, FontStyle.Bold)
            End With
            chartDFT.Annotations(1) = annotation2
        End If
    End Sub

    ''' <summary>
    ''' Empty callouts are put back instead of removing the annotations, so slots 0 and 1 still
    ''' exist for the next MouseMove.
    ''' </summary>
    Private Sub chartDFT_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles chartDFT.MouseLeave
        chartDFT.Annotations(0) = New DataVisualization.Charting.CalloutAnnotation()
        chartDFT.Annotations(1) = New DataVisualization.Charting.CalloutAnnotation()
    End Sub

    ''' <summary>
    ''' Distance is computed in display units from the count difference. A stop is only considered
    ''' while a test runs (timeCount &lt;&gt; -1) and the magnitude has reached targetPos.
    ''' </summary>
    Private Sub HeartBeatHandler(ByVal data As HbData)
        If agent.IsConnected = False Then Exit Sub

        Dim motorOn As Boolean = GetBit(data.STW, 2)
        Dim movedDistance As Double = (currentPos - startPos) * CntToUnit_P

        If timeCount <> -1 AndAlso Not (Math.Abs(movedDistance) < Math.Abs(targetPos)) Then
            ' The test is aborted on status bit 10 or on a 0.1% overshoot. For example, with
            ' targetPos 100, moving 100.05 without bit 10 keeps running, while 100.1 stops.
            If GetBit(data.STW, 10) OrElse Math.Abs(movedDistance) >= 1.001 * Math.Abs(targetPos) Then
                btnAbort_Click(Nothing, Nothing)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Releases any thread waiting on motorOnEvent once the reported status text equals
    ''' OperationEnabled.
    ''' </summary>
    Private Sub motorOnStatusHandler(ByVal str As String)
        If str = MotorStatus.OperationEnabled.ToString() Then
            motorOnEvent.Set()
        End If
    End Sub

    ''' <summary>
    ''' Timer.Enabled is set on the UI thread. Calls from other threads are marshalled through
    ''' Invoke with the same arguments.
    ''' </summary>
    Private Sub timerEnable(ByVal timer As System.Windows.Forms.Timer, ByVal bool As Boolean)
        If Me.InvokeRequired Then
            Me.Invoke(New Action(Of System.Windows.Forms.Timer, Boolean)(AddressOf timerEnable), New Object() {timer, bool})
        Else
            timer.Enabled = bool
        End If
    End Sub

    Private Sub CalCostingTime()
        ' Distance is taken as an absolute, rounded count, while acceleration is truncated with
        ' Fix rather than rounded.
        Dim distance As Double = Math.Abs(Math.Round(CDbl(txtMoveLength.Text) * UnitToCnt_P))
        Dim velocity As Double = Math.Round(CDbl(txtMoveVelocity.Text) * UnitToCnt_V)
        Dim acceleration As Double = Fix(CDbl(txtAcceleration.Text) * UnitToCnt_A)
        Dim costingTime As Single = 0

        ' The test time for a triangular profile is sqrt(4d/a). Otherwise the profile is
        ' trapezoidal, with time d/v + v/a. Example: d=1000, v=100, a=50 gives sqrt(80)*50/2 ≈ 224 >
        ' 100, so (10000 + 50000) / 5000 = 12 s.
        If Math.Sqrt(4 * distance / acceleration) * acceleration / 2 <= velocity Then
            costingTime = CSng(Math.Sqrt(4 * distance / acceleration))
        Else
            costingTime = CSng((velocity * velocity + acceleration * distance) / (acceleration * velocity))
        End If

        ' Shown with one decimal, for example 12.0 s for the worked case above.
        ControlText(lblCostingTime, Math.Round(costingTime, 1) & " s")
    End Sub

    ''' <summary>
    ''' For each degree the curve sums amp * sin(order * rad + phase) over terms with a nonzero
    ''' order, with phase added directly to the radian angle. For example, a single term with order
    ''' 2, amp 0.5 and phase 0 gives 0.5 at 45 degrees.
    ''' </summary>
    Private Sub CalculatingPoint()
        chartSeriesClear(ChartCogging, 1)

        Dim maxValue, minValue As Double
        Dim range As Integer

        For degree As Integer = 0 To 359
            Dim sum As Double = 0
            Dim rad As Double = degree * Pi / 180
            For j As Integer = 0 To cogging.Length - 1
                If CDbl(cogging(j).order.Text) <> 0 Then
                    Dim angle As Double = 0
                    angle = rad * CDbl(cogging(j).order.Text)
                    angle += CDbl(cogging(j).phase.Text)
                    sum += CDbl(cogging(j).amp.Text) * Math.Sin(angle)
                End If
            Next
            coggingCompensation(degree) = sum
            chartSeriesAddXY(ChartCogging, degree, sum, 1)
        Next

        ' The result series depends on coggingCompensation, so it must be rebuilt after the curve
        ' above is stored.
        minusResult()

        maxValue = Math.Abs(ChartCogging.Series(1).Points.FindMaxByValue().YValues(0))
        minValue = Math.Abs(ChartCogging.Series(1).Points.FindMinByValue().YValues(0))
        ' The peak magnitude is rounded up to the next tenth. For example, a peak of 0.234 gives
        ' Ceiling(2.34) = 3, which becomes a 0.3 range.
        range = CInt(Math.Ceiling(Math.Max(maxValue, minValue) * 10))
        changeChartRange(ChartCogging, CSng(Math.Round(range * 0.1, 2)), 1)
    End Sub

    ''' <summary>
    ''' Finds the mean of all 360 per-degree averages and plots each average minus that mean as
    ''' series 0.
    ''' </summary>
    Private Sub CalculatingMinusAvg()
        chartSeriesClear(ChartCogging, 0)

        Dim totalAvg As Double = 0
        For i As Integer = 0 To 359
            totalAvg += CoggingPointsArr(i).avg()
        Next
        totalAvg /= 360
        Debug.WriteLine("Total avg = " & totalAvg)

        For i As Integer = 0 To 359
            chartSeriesAddXY(ChartCogging, i, CoggingPointsArr(i).avg() - totalAvg, 0)
            ' Each point then receives -totalAvg through its add call, before minusResult reads
            ' avg() again for the result series.
            CoggingPointsArr(i).add(-totalAvg, True)
        Next

        minusResult()
    End Sub

    ''' <summary>
    ''' Both branches rebuild all 360 result points as measured avg minus compensation, whatever idx
    ''' is.
    ''' </summary>
    Private Sub minusResult(Optional ByVal idx As Integer = -1)
        Dim result As Double = 0

        If idx = -1 Then
            chartSeriesClear(ChartCogging, 2)
            For i As Integer = 0 To 359
                result = CoggingPointsArr(i).avg() - coggingCompensation(i)
                chartSeriesAddXY(ChartCogging, i, result, 2)
            Next
        Else
            chartSeriesClear(ChartCogging, 2)
            For i As Integer = 0 To 359
                result = CoggingPointsArr(i).avg() - coggingCompensation(i)
                chartSeriesAddXY(ChartCogging, i, result, 2)
            Next
        End If

        ' Rescaling from the measured series only happens once it has points. Otherwise the axis
        ' keeps the range set from the compensation curve.
        If ChartCogging.Series(0).Points.Count > 0 Then
            Dim maxValue As Double = Math.Abs(ChartCogging.Series(0).Points.FindMaxByValue().YValues(0))
            Dim minValue As Double = Math.Abs(ChartCogging.Series(0).Points.FindMinByValue().YValues(0))
            Dim range As Integer = CInt(Math.Ceiling(Math.Max(maxValue, minValue) * 10))
            changeChartRange(ChartCogging, CSng(Math.Round(range * 0.1, 2)), 0)
        End If
    End Sub

    Private Sub changeChartRange(ByVal chart As DataVisualization.Charting.Chart, ByVal max As Single, ByVal seriesIndex As Integer)
        SyncLock chart
            ' Non-negative ranges below 0.2 are raised to 0.2, so a flat curve still gets a usable
            ' ±0.2 axis.
            If max < 0.2 AndAlso max >= 0 Then max = 0.2F

            If seriesIndex = 1 Then
                Dim absMax As Single = Math.Abs(max)
                ' The new range is used unless the other curve (series 0) reaches at or beyond it
                ' on both sides. In that case the axis is sized from that curve's rounded peak
                ' instead, so neither curve is clipped by a narrower range.
                If ChartCogging.Series(0).Points.Count = 0 OrElse absMax > ChartCogging.Series(0).Points.FindMaxByValue().YValues(0) OrElse -absMax < ChartCogging.Series(0).Points.FindMinByValue().YValues(0) Then
                    Dim rangeValue As Single = absMax
                    ' Going through ToString gives the short decimal form. For example, 0.3F as a
                    ' Double is 0.30000001..., but "0.3" parses back to exactly 0.3 for the axis.
                    ' The interval of half the range puts gridlines at -max, -max/2, 0, max/2 and
                    ' max.
                    ChartCogging.ChartAreas(0).AxisY.Maximum = CDbl(rangeValue.ToString())
                    ChartCogging.ChartAreas(0).AxisY.Minimum = -CDbl(rangeValue.ToString())
                    ChartCogging.ChartAreas(0).AxisY.Interval = CDbl((rangeValue / 2).ToString())
                Else
                    Dim maxValue As Double = Math.Abs(ChartCogging.Series(0).Points.FindMaxByValue().YValues(0))
                    Dim minValue As Double = Math.Abs(ChartCogging.Series(0).Points.FindMinByValue().YValues(0))
                    Dim range As Integer = CInt(Math.Ceiling(Math.Max(maxValue, minValue) * 10))
                    Dim rangeValue As Single = CSng(Math.Round(range * 0.1, 2))
                    ChartCogging.ChartAreas(0).AxisY.Maximum = CDbl(rangeValue.ToString())
                    ChartCogging.ChartAreas(0).AxisY.Minimum = -CDbl(rangeValue.ToString())
                    ChartCogging.ChartAreas(0).AxisY.Interval = CDbl((rangeValue / 2).ToString())
                End If
            ElseIf seriesIndex = 0 Then
                Dim absMax As Single = Math.Abs(max)
                ' Mirror of the branch above, with series 1 (compensation) as the curve that must
                ' not be clipped when the measured range is applied.
                If ChartCogging.Series(1).Points.Count = 0 OrElse absMax > ChartCogging.Series(1).Points.FindMaxByValue().YValues(0) OrElse -absMax < ChartCogging.Series(1).Points.FindMinByValue().YValues(0) Then
                    Dim rangeValue As Single = absMax
                    ChartCogging.ChartAreas(0).AxisY.Maximum = CDbl(rangeValue.ToString())
                    ChartCogging.ChartAreas(0).AxisY.Minimum = -CDbl(rangeValue.ToString())
                    ChartCogging.ChartAreas(0).AxisY.Interval = CDbl((rangeValue / 2).ToString())
                Else
                    Dim maxValue As Double = Math.Abs(ChartCogging.Series(1).Points.FindMaxByValue().YValues(0))
                    Dim minValue As Double = Math.Abs(ChartCogging.Series(1).Points.FindMinByValue().YValues(0))
                    Dim range As Integer = CInt(Math.Ceiling(Math.Max(maxValue, minValue) * 10))
                    Dim rangeValue As Single = CSng(Math.Round(range * 0.1, 2))
                    ChartCogging.ChartAreas(0).AxisY.Maximum = CDbl(rangeValue.ToString())
                    ChartCogging.ChartAreas(0).AxisY.Minimum = -CDbl(rangeValue.ToString())
                    ChartCogging.ChartAreas(0).AxisY.Interval = CDbl((rangeValue / 2).ToString())
                End If
            End If
        End SyncLock
    End Sub

End Class
