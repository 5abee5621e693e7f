' Draws the scope form's plot, handles the axis, channel, unit and mode controls, and computes
' spectra on a background worker. Each paint first works out the Y limits (automatic or typed) and
' then the X window in sample units. It then draws the Normal, XY or scrolling view through a
' graphics buffer, or starts bwDFT for the FFT view. The checkbox and combo handlers only change
' shared state (Chart_P axis flags, Factor_Unit, chartDFT axis limits) and invalidate the form, so
' the next paint picks the changes up. bwDFT_DoWork reads Y_Show under a lock, pads each channel
' to a power of two and returns magnitude spectra through e.Result.
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.ComponentModel

Partial Public Class Scope_Chart
    Inherits System.Windows.Forms.Form

    '==============================================================
    ' Global variable to identify monitor channel setting.
    '==============================================================

    '==============================================================
    ' Global variable to identify unit factor and count unit.
    ' Correspond to the list of CtrlPanel.
    ' Factor_Unit will change with user interface.
    ' CntUnit won't change.
    '==============================================================

    '==============================================================
    ' For keep previous plot data in scroll mode during pause.
    '==============================================================

    ' Indicates Scope is ON or OFF.

    '==============================================================
    ' Array of List to save plot data
    '==============================================================

    '==============================================================
    ' Storage of Ymax/Ymin while Ymax/Ymin are modified.
    '==============================================================

    Private Sub Scope_Chart_Sub_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Me.Paint, pnlNormal.Paint, pnlPlotXY.Paint
        ' Find Ymax and Ymin as target Ymax and Ymin when autoscale is on.
        Dim fullScaleRatio As Single

        Dim index As Integer
        Dim YMaxGap As Double
        Dim YMinGap As Double
        Dim tempDrift As Double
        Dim tempNumberInDrift As Double
        Dim newXmax As Single
        Dim newXmin As Single
        Dim mode As Integer
        Dim outputPanel As Panel

        ' pause to modify Y axis
        If tsmiPlotXY.Checked = False Then
            ' Y is autoscaled when the checkbox is on, or when both limit boxes hold the same
            ' text, since that would give a zero span. fullScaleRatio is the margin, in rounding
            ' steps, added above and below the data: 0.7 normally and 1.2 in Scroll mode.
            If Chart_P.Yaxis.AutoScale = True OrElse txtYMax.Text = txtYMin.Text Then
                fullScaleRatio = 0.7
                If Chart_P.Xaxis.Rolling = Scope_Chart.Scope_Type.Scroll Then
                    fullScaleRatio = 1.2
                End If

                ' The gaps start at opposite infinities, so they stay that way if no channel up to
                ' activateXCH is checked, has Tag False and holds data.
                YMaxGap = Double.NegativeInfinity
                YMinGap = Double.PositiveInfinity
                For index = 0 To activateXCH
                    If Chk_Channel(index).Checked AndAlso Chk_Channel(index).Tag = False Then
                        If Y_Show(index).Count > 0 Then
                            YMaxGap = Math.Max(YMaxGap, Y_Show(index).Max)
                            YMinGap = Math.Min(YMinGap, Y_Show(index).Min)
                        End If
                    End If
                Next

                ' Limits are recomputed unless the scope is running in a non-Rolling mode with the
                ' data still strictly inside the current Ymax_Value/Ymin_Value. An empty data set
                ' always forces a recompute.
                If Not (Scope_On_Flag AndAlso Not (Chart_P.Xaxis.Rolling = Scope_Chart.Scope_Type.Rolling) AndAlso Not (YMaxGap >= Ymax_Value) AndAlso Not (YMinGap <= Ymin_Value)) OrElse _
                (YMaxGap = Double.NegativeInfinity AndAlso YMinGap = Double.PositiveInfinity) Then

                    ' Flat data cannot give a span. Values inside (-1, 1) get limits of ±1.
                    ' Otherwise the limits are ±10% around the value, so a constant 50 gives 55
                    ' and 45.
                    If YMaxGap = YMinGap Then
                        If (YMaxGap = 0 AndAlso YMinGap = 0) OrElse (YMaxGap < 1 AndAlso YMinGap > -1) Then
                            YMaxGap = 1
                            YMinGap = -1
                        Else
                            Dim yTemp = YMaxGap
                            YMaxGap = Math.Round(yTemp + Math.Abs(yTemp * 0.1), 1)
                            YMinGap = Math.Round(yTemp - Math.Abs(yTemp * 0.1), 1)
                        End If
                    End If

                    ' The span is rounded to a step of 10^(ceil(log10(span)) - 1). For a constant
                    ' 50 the limits are 55 and 45, the span is 10 and the step is 1, so the axis
                    ' becomes Round(55.7)=56 to Round(44.3)=44.
                    tempDrift = YMaxGap - YMinGap
                    ' With no data the span is -infinity minus +infinity, which is -infinity, so
                    ' this test fails and both limits become 0.
                    If tempDrift > -1 Then
                        tempNumberInDrift = Math.Ceiling(Math.Log10(tempDrift)) - 1
                        tempNumberInDrift = 10 ^ tempNumberInDrift
                        ' Math.Round rounds midpoints to even. For ±1 data in Scroll mode, 2.2 and
                        ' -2.2 round to 2 and -2, the same as the 0.7 margin gives.
                        Ymax_Value = Math.Round(YMaxGap / (tempNumberInDrift) + fullScaleRatio) * (tempNumberInDrift)
                        Ymin_Value = Math.Round(YMinGap / (tempNumberInDrift) - fullScaleRatio) * (tempNumberInDrift)
                    Else
                        Ymax_Value = 0.0
                        Ymin_Value = 0.0
                    End If

                    Chart_P.Yaxis.Ymax = Ymax_Value
                    Chart_P.Yaxis.Ymin = Ymin_Value
                    ' In a running Scroll view a rescale redraws the whole scroll buffer and
                    ' returns early. This skips the limit boxes, the X axis, the mode drawing and
                    ' DrawDone for this paint.
                    If Chart_P.Xaxis.Rolling = Scope_Chart.Scope_Type.Scroll AndAlso Scope_On_Flag Then

                        Plot_Clear()
                        Dim bufGraphic As System.Drawing.Graphics
                        bufGraphic = ScrollBuffer.Graphics

                        drawGraphics(bufGraphic)

                        ScrollBuffer.Render()
                        Exit Sub
                    End If
                End If
                ' The boxes show the limits even when they were kept, so the manual path later
                ' reads back the same values.
                ControlText(txtYMax, CStr(Ymax_Value))
                ControlText(txtYMin, CStr(Ymin_Value))

            Else
                ' A typed limit is applied only while its box has the normal window background.
                ' Otherwise the axis keeps its previous limit. CDbl throws on text that is not a
                ' number.
                If txtYMax.BackColor = SystemColors.Window Then Chart_P.Yaxis.Ymax = CDbl(txtYMax.Text)
                If txtYMin.BackColor = SystemColors.Window Then Chart_P.Yaxis.Ymin = CDbl(txtYMin.Text)

                Ymax_Value = Chart_P.Yaxis.Ymax
                Ymin_Value = Chart_P.Yaxis.Ymin
            End If

            ' Find Xmax and Xmin as target Xmax and Xmin when autoscale is on.


            If Not (activateXCH = -1) Then
                ' The default X window covers the last sampleCount samples, ending one sample
                ' before the newest.
                Xmax = X_Real(activateXCH).Last - 1
                Xmin = X_Real(activateXCH).Last - sampleCount
            End If

            If chkXAutoScale.Checked = True OrElse txtXMax.Text = txtXMin.Text Then
                newXmax = Single.NegativeInfinity
                newXmin = Single.PositiveInfinity
                If Not (activateXCH = -1) Then
                    newXmax = X_Real(activateXCH).Last
                    ' A paused Scroll view shows the whole stored buffer from its first sample.
                    ' Otherwise the window is the newest sampleCount samples.
                    If Chart_P.Xaxis.Rolling = Scope_Chart.Scope_Type.Scroll AndAlso Scope_On_Flag = False Then
                        newXmin = CSng(X_Real(activateXCH)(0))
                    Else
                        ' For example, a last sample of 5000 with sampleCount 1000 gives a window
                        ' of 4001 to 5000.
                        newXmin = CSng(X_Real(activateXCH).Last - sampleCount + 1)
                    End If

                    Xmax_Value = newXmax
                    Xmin_Value = newXmin
                End If

                ' With no active channel the X axis falls back to -1000 to 1000.
                If newXmax = Single.NegativeInfinity OrElse newXmin = Single.PositiveInfinity Then
                    Xmax_Value = 1000
                    Xmin_Value = -1000
                End If

                Chart_P.Xaxis.Xmax = Xmax_Value
                Chart_P.Xaxis.Xmin = Xmin_Value
                ' The axis stores sample numbers, while the boxes show sample number times
                ' Interval.
                ControlText(txtXMax, CStr(Xmax_Value * Chart_P.Xaxis.Interval))
                ControlText(txtXMin, CStr(Xmin_Value * Chart_P.Xaxis.Interval))

            Else
                ' Typed X limits are divided by Interval to turn them back into sample numbers.
                If txtXMax.BackColor = SystemColors.Window Then Chart_P.Xaxis.Xmax = CSng(CDbl(txtXMax.Text) / Chart_P.Xaxis.Interval)
                If txtXMin.BackColor = SystemColors.Window Then Chart_P.Xaxis.Xmin = CSng(CDbl(txtXMin.Text) / Chart_P.Xaxis.Interval)

                Xmax_Value = Chart_P.Xaxis.Xmax
                Xmin_Value = Chart_P.Xaxis.Xmin
            End If
        End If

        ' The XY view goes through mode 0 but skips all the axis work above. Mode 2 is used only
        ' for a Normal view that is scrolling while the scope is on.
        mode = 0
        outputPanel = pnlNormal

        If (tsmiNormal.Checked = True) Then
            If Chart_P.Xaxis.Rolling = Scope_Chart.Scope_Type.Scroll AndAlso Scope_On_Flag Then
                mode = 2
            Else
                mode = 0
            End If
            outputPanel = pnlNormal
        ElseIf (tsmiFFT.Checked = True) Then
            outputPanel = pnlFFT
            mode = 1
        ElseIf (tsmiPlotXY.Checked = True) Then
            outputPanel = pnlPlotXY
            mode = 0
        End If

        Select Case mode
            Case 0
                Dim bufGraphic As BufferedGraphics
                ' Each mode 0 paint gets a fresh buffer sized to the panel. It is rendered in one
                ' step and then disposed.
                bufGraphic = Me.currentContext.Allocate(outputPanel.CreateGraphics, _
                                                outputPanel.ClientRectangle)
                ' Mono's new buffer starts transparent, so it is cleared before drawing.
                bufGraphic.Graphics.Clear(outputPanel.BackColor)
                drawGraphics(bufGraphic.Graphics)

                bufGraphic.Render()
                bufGraphic.Dispose()
            Case 1
                ' The FFT view is drawn elsewhere from the worker's result. A paint that comes
                ' while the worker is busy starts no second run.
                If bwDFT.IsBusy <> True Then
                    bwDFT.RunWorkerAsync()
                End If
            Case 2

                ' Mode 2 draws onto the persistent ScrollBuffer instead of a fresh buffer, so
                ' earlier drawing kept in that buffer carries over.
                drawGraphics(Me.ScrollBuffer.Graphics)
                Me.ScrollBuffer.Render()
        End Select

        ' Me.Tag must be set, since ToString is called on it directly.
        RaiseEvent DrawDone(Me.Tag.ToString())

        If My.Forms.Statistics.Visible Then
            '========================================
            'mark A<->B
            '========================================
            If My.Forms.Statistics.Text.IndexOf(Me.Text) >= 0 Then
                If Not (String.IsNullOrEmpty(Me.lblAX.Text) OrElse String.IsNullOrEmpty(Me.lblBX.Text)) Then
                    My.Forms.Statistics.Text = Me.Text & " [A←→B]"
                Else
                    My.Forms.Statistics.Text = Me.Text
                End If
                statistics_handle()
            End If
        End If
    End Sub

    ''' <summary>
    ''' In FFT view, finds the channel whose name matches the sender, switches its DFT series on or
    ''' off and reapplies the Y limits. The loop assumes exactly eight channels. Every other view
    ''' just repaints.
    ''' </summary>
    Private Sub SerialShow_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox2.CheckedChanged, CheckBox1.CheckedChanged, CheckBox3.CheckedChanged, CheckBox4.CheckedChanged, CheckBox5.CheckedChanged, CheckBox6.CheckedChanged, CheckBox7.CheckedChanged, CheckBox8.CheckedChanged
        If tsmiFFT.Checked = True Then
            For i As Integer = 0 To 7
                If Chk_Channel(i).Name = sender.name Then
                    Me.chartDFT.Visible = False
                    chartDFT.Series(i).Enabled = Chk_Channel(i).Checked
                    If Chart_P.Yaxis.AutoScale Then
                        ' NaN lets the chart pick its own Y range, and the boxes then show "NaN".
                        chartDFT.ChartAreas(0).AxisY.Maximum = Double.NaN
                        chartDFT.ChartAreas(0).AxisY.Minimum = Double.NaN
                        txtFFTYMin.Text = CStr(chartDFT.ChartAreas(0).AxisY.Minimum)
                        txtFFTYMax.Text = CStr(chartDFT.ChartAreas(0).AxisY.Maximum)
                    Else
                        ' With axis type index 1, only a positive minimum is applied. Anything
                        ' else leaves the minimum to the chart.
                        If Me.tscbYAxisType.SelectedIndex = 1 AndAlso CDbl(Me.txtFFTYMin.Text) > 0 Then
                            chartDFT.ChartAreas(0).AxisY.Minimum = CDbl(txtFFTYMin.Text)
                        Else
                            chartDFT.ChartAreas(0).AxisY.Minimum = Double.NaN
                        End If

                        chartDFT.ChartAreas(0).AxisY.Maximum = CDbl(txtFFTYMax.Text)
                    End If
                    Exit For
                End If
            Next
            Me.Invalidate()
        Else
            Me.Invalidate()
        End If
    End Sub

    Private Sub chkXAxis_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkXAutoScale.CheckedChanged
        txtXMin.Enabled = Not sender.Checked
        txtXMax.Enabled = Not sender.Checked
    End Sub

    Private Sub chkXAxisPlotXY_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkXAutoScalePlotXY.CheckedChanged
        txtXMinPlotXY.Enabled = Not sender.Checked
        txtXMaxPlotXY.Enabled = Not sender.Checked
    End Sub

    ''' <summary>
    ''' The Y and FFT autoscale boxes both write Chart_P.Yaxis.AutoScale, so whichever changed last
    ''' controls the autoscale in Paint and in SerialShow_CheckedChanged.
    ''' </summary>
    Private Sub chkYAxis_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkYAutoScale.CheckedChanged
        Chart_P.Yaxis.AutoScale = sender.Checked
        txtYMin.Enabled = Not sender.Checked
        txtYMax.Enabled = Not sender.Checked
    End Sub

    Private Sub chkFFTYAxis_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkFFTYAutoScale.CheckedChanged
        Dim _ChkFFTYAxis = DirectCast(sender, CheckBox)
        Dim tempFFTAuto = _ChkFFTYAxis.Checked

        Chart_P.Yaxis.AutoScale = tempFFTAuto
        txtFFTYMin.Enabled = Not tempFFTAuto
        txtFFTYMax.Enabled = Not tempFFTAuto

        If Not tempFFTAuto Then
            If (tscbYAxisType.SelectedIndex = 1) AndAlso CDbl(txtFFTYMin.Text) > 0 Then
                ' Typed limits are rounded to 10 decimal places before they are applied.
                Me.chartDFT.ChartAreas(0).AxisY.Minimum = Math.Round(Convert.ToDouble(txtFFTYMin.Text), 10)
            Else
                Me.chartDFT.ChartAreas(0).AxisY.Minimum = Double.NaN
            End If

            Me.chartDFT.ChartAreas(0).AxisY.Maximum = Math.Round(Convert.ToDouble(txtFFTYMax.Text), 10)

        End If
    End Sub

    ''' <summary>
    ''' Turning fixed ratio on clears both autoscale boxes. Their own handlers then enable the limit
    ''' boxes and clear Chart_P.Yaxis.AutoScale.
    ''' </summary>
    Private Sub chkFixedRatio_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkFixedRatio.CheckedChanged
        Dim btn = DirectCast(sender, CheckBox)
        btnClip.Enabled = Not btn.Checked

        If btn.Checked Then
            chkXAutoScale.Checked = False
            chkYAutoScale.Checked = False
        End If

        Me.Invalidate()
    End Sub

    Private Sub chkAlpha_CheckedChanged(sender As Object, e As EventArgs) Handles chkAlpha.CheckedChanged
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Recomputes the display factor for the channel whose unit combo changed, then tells the scope
    ''' that its scale changed.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox8.SelectedIndexChanged, ComboBox7.SelectedIndexChanged, ComboBox6.SelectedIndexChanged, ComboBox5.SelectedIndexChanged, ComboBox4.SelectedIndexChanged, ComboBox3.SelectedIndexChanged, ComboBox2.SelectedIndexChanged, ComboBox1.SelectedIndexChanged
        Dim _ComboBox As ComboBox = DirectCast(sender, ComboBox)
        Dim intIndex As Integer
        ' If no UnitCombo name matches, intIndex stays 0 and channel 0's factor is changed.
        For cnt As Integer = 0 To UBound(UnitCombo, 1)
            If UnitCombo(cnt).Name = _ComboBox.Name Then
                intIndex = cnt
                Exit For
            End If
        Next

        ' This relies on the UnitList order: types up to ACC are motion units, and types after ACC
        ' up to Current use the thousand-step scale. Higher types keep their factor.
        If CtrlPanel(intIndex).UnitType <= ModuleHeartBeat.UnitList.ACC Then
            If _ComboBox.SelectedIndex = 0 Then
                Factor_Unit(intIndex) = 1
            Else
                If MotTyp = MotorType.Rotary Then
                    If CtrlPanel(intIndex).UnitType = ModuleHeartBeat.UnitList.Pos Then
                        Factor_Unit(intIndex) = (CtrlPanel(intIndex).CntUnit * 1) * CntToUnit_P
                    ElseIf CtrlPanel(intIndex).UnitType = ModuleHeartBeat.UnitList.Vel Then
                        Factor_Unit(intIndex) = (CtrlPanel(intIndex).CntUnit * 1) * CntToUnit_V
                    ElseIf CtrlPanel(intIndex).UnitType = ModuleHeartBeat.UnitList.ACC Then
                        Factor_Unit(intIndex) = (CtrlPanel(intIndex).CntUnit * 1) * CntToUnit_A
                    End If
                ElseIf MotTyp = MotorType.Linear Then
                    ' 1000^(1 - SelectedIndex) steps by a thousand. With CntUnit 1 and CntPerMeter
                    ' 1e6, index 1 gives 1000 and index 2 gives 1.
                    Factor_Unit(intIndex) = CSng(1 * (CtrlPanel(intIndex).CntUnit * 1000000000 / CntPerMeter) * (1000 ^ (1 - _ComboBox.SelectedIndex)))
                Else
                    Factor_Unit(intIndex) = CSng(1 * (CtrlPanel(intIndex).CntUnit * 1000000000 / CntPerMeter) * (1000 ^ (1 - _ComboBox.SelectedIndex)))
                End If
            End If
        ElseIf CtrlPanel(intIndex).UnitType <= ModuleHeartBeat.UnitList.Current Then
            ' With CntUnit 1, index 0 gives 1000, index 1 gives 1 and index 2 gives 0.001.
            Factor_Unit(intIndex) = (1 * CtrlPanel(intIndex).CntUnit * (1000 ^ (1 - _ComboBox.SelectedIndex)))
        End If
        scopeScaleChanged()
    End Sub

#Region "Fourier Transform"

    ''' <summary>
    ''' Runs on the worker thread. It slices each channel between the A/B cursors (or the X limit
    ''' boxes), keeps only values within the Y limits and returns one spectrum slot per channel in
    ''' e.Result. Without an active channel it returns with no result.
    ''' </summary>
    Private Sub bwDFT_DoWork(ByVal sender As BackgroundWorker, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwDFT.DoWork
        ' Local variables.
        Dim MinX As Integer
        Dim MaxX As Integer
        Dim FFTCtrl As New List(Of FFTData_Type)
        If (activateXCH = -1) Then
            Exit Sub
        End If
        If sender.CancellationPending Then
            e.Cancel = True
            sender.ReportProgress(0)
        Else
            '=================================================
            ' Pick up data between A and B
            '=================================================
            MinX = 0
            MaxX = 0

            ' When both cursors are set, the smaller one is the start. Cursor and box values are
            ' times, so dividing by Interval gives sample numbers.
            If Not String.IsNullOrEmpty(Me.lblAX.Text) And Not String.IsNullOrEmpty(Me.lblBX.Text) Then
                MinX = CInt(Convert.ToDouble(IIf(Convert.ToDouble(Me.lblAX.Text) < Convert.ToDouble(Me.lblBX.Text), Me.lblAX.Text, Me.lblBX.Text)) / Chart_P.Xaxis.Interval)
                MaxX = CInt(Convert.ToDouble(IIf(Convert.ToDouble(Me.lblAX.Text) > Convert.ToDouble(Me.lblBX.Text), Me.lblAX.Text, Me.lblBX.Text)) / Chart_P.Xaxis.Interval)
            Else
                MinX = CInt(Convert.ToDouble(Me.txtXMin.Text) / Chart_P.Xaxis.Interval)
                MaxX = CInt(Convert.ToDouble(Me.txtXMax.Text) / Chart_P.Xaxis.Interval)
            End If

            ' Convert to different
            If MinX < 0 Then
                ' A negative start is clamped to index 0, and the end drops by one without the
                ' first-sample offset.
                MinX = 0
                MaxX = MaxX - 1
            Else
                ' Subtracting the first stored X value turns sample numbers into list indices.
                MinX = CInt(MinX - X_Real(activateXCH).First)
                MaxX = CInt(MaxX - X_Real(activateXCH).First)
            End If

            Dim cntGroup As Integer = 0

            ' The lock on Y_Show holds while the slices are copied. ToList makes each slice an
            ' independent list, so the later in-place changes leave the shared data as it was.
            SyncLock Y_Show

                For chartIndex As Integer = 0 To 7
                    ' Skip and Take stop at the list ends, so a window past the data gives a
                    ' shorter or empty slice instead of an error.
                    Dim lstTemp = Y_Show(chartIndex).Skip(MinX).Take(MaxX - MinX + 1).ToList 'we can search in single method, just the value

                    lstTemp = lstTemp.FindAll(New Predicate(Of Double)(Function(ByVal val As Double) val >= Chart_P.Yaxis.Ymin AndAlso val <= Chart_P.Yaxis.Ymax))

                    If lstTemp.Count > 0 AndAlso Chk_Channel(chartIndex).Checked = True Then
                        cntGroup += 1

                        ' The sample rate handed to the FFT is 1000 divided by Interval.
                        FFTCtrl.Add(New FFTData_Type With {.Source = Chk_Channel(chartIndex).Text, .Freq = 1000 / Chart_P.Xaxis.Interval, .Value = lstTemp, .Precision = 0})
                    Else
                        ' Unused channels get a placeholder, so slot i always belongs to channel
                        ' i.
                        FFTCtrl.Add(New FFTData_Type() With {.Source = Nothing})
                    End If
                Next
            End SyncLock

            ' When no channel qualifies, e.Result is left unset.
            If cntGroup = 0 Then Exit Sub

            Dim AsynDFTData()() As Double
            Dim indexData As Integer = 1
            Dim _FFTData As New List(Of ShowData_Type)

            ' Progress is done / (groups + 1). With two groups it reports 33, then 67, then 100.
            sender.ReportProgress(indexData / (cntGroup + 1) * 100)

            '====================================
            'DFT計算注意事項:
            '1. 某組資料為空值，PASS
            '2. 是否有足夠的資料算FFT()? Data數量需為 2 的倍數
            '3. Y value 需要先減去average 
            For Each data As FFTData_Type In FFTCtrl.ToArray
                If IsNothing(data.Value) Then
                    _FFTData.Add(New ShowData_Type() With {.Freq = Nothing, .Abs = Nothing})
                    Continue For
                End If
                'data: FFTData_Type
                Dim number_ValueAvg As Double = data.Value.Average
                ' Removing the mean takes out the zero-frequency term.
                For j As Integer = 0 To data.Value.Count - 1
                    data.Value(j) -= number_ValueAvg
                Next
                ' A constant slice has a maximum of 0 after the mean is removed, so it gets an
                ' empty slot instead of a spectrum.
                If data.Value.Max > 0 Then
                    'Fill data to 2^N , N=[0,1,2,.....]
                    Dim fillNumber As Double = Math.Log(data.Value.Count, 2)
                    If fillNumber Mod 1 <> 0 Then
                        ' Zero padding goes up to the next power of two. A count of 600 gives log2
                        ' of about 9.23, so 424 zeros bring it to 1024, while 512 stays as it is.
                        Dim countFillNumber As Integer = CInt(2 ^ Math.Ceiling(fillNumber))
                        For k As Integer = 0 To (countFillNumber - data.Value.Count - 1)
                            data.Value.Add(0)
                        Next
                    End If

                    ' Element 0 of the result is used as the frequencies and element 1 as the
                    ' magnitudes. Cancellation is checked again right after the call.
                    AsynDFTData = ModuleDFT.Calculate_FFT(data.Value.ToArray, data.Freq, sender.CancellationPending)

                    If sender.CancellationPending Then
                        e.Cancel = True
                        sender.ReportProgress(0)
                        Return
                    End If
                    Dim showData As New ShowData_Type
                    showData.Freq = CType(AsynDFTData(0).Clone, Double())
                    showData.Abs = CType(AsynDFTData(1).Clone, Double())
                    If IsNothing(showData.Abs) OrElse IsNothing(showData.Freq) Then
                        FDBG("showData.Abs or showData.Freq is Nothing", True)
                        Continue For
                    End If
                    ' Only exact zeros are replaced. A slice that reaches this point has at least
                    ' two values, so sortedAbs(1) exists, but if it is also zero the zeros remain.
                    If (showData.Abs.Min) <= 0 Then
                        ' A sorted copy gives the second smallest magnitude; the bins keep their
                        ' frequencies.
                        Dim sortedAbs As Double() = CType(showData.Abs.Clone, Double())
                        Array.Sort(sortedAbs)
                        For idxAbs As Integer = 0 To showData.Abs.Count - 1
                            If showData.Abs(idxAbs) = 0 Then
                                showData.Abs(idxAbs) = sortedAbs(1)
                            End If
                        Next
                    End If
                    _FFTData.Add(showData)
                Else
                    FDBG("data.Value.Max < 0", True)
                    _FFTData.Add(New ShowData_Type() With {.Freq = Nothing, .Abs = Nothing})
                End If
                ' Empty slots and the Continue above skip this increment, so progress may stop
                ' short of 100.
                indexData += 1
                sender.ReportProgress(indexData / (cntGroup + 1) * 100)
            Next

            If Not IsNothing(_FFTData) Then
                Dim cntNothing As Integer = 0
                For i As Integer = 0 To (_FFTData.Count - 1)
                    If IsNothing(_FFTData(i).Abs) OrElse IsNothing(_FFTData(i).Freq) Then
                        cntNothing += 1
                    End If
                Next
                ' If every slot is empty the result becomes Nothing rather than a list of empty
                ' slots.
                If cntNothing = _FFTData.Count Then
                    _FFTData = Nothing
                End If
            End If

            e.Result = _FFTData
        End If
    End Sub

    ''' <summary>
    ''' Position 0 is shown as Cancelled and 100 as Complete. Any user state that comes with the
    ''' report is written to the debug log.
    ''' </summary>
    Private Sub bwDFT_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bwDFT.ProgressChanged
        Me.pbDFT.Position = e.ProgressPercentage
        If Not IsNothing(e.UserState) Then DBG(e.UserState.ToString(), True)
        Select Case Me.pbDFT.Position
            Case 0
                Me.pbDFT.Text = "Cancelled"

            Case 100
                Me.pbDFT.Text = "Complete"
            Case Else
                Me.pbDFT.Text = "Calculating"
        End Select
    End Sub

#End Region 'Fourier Transform

End Class
