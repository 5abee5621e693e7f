' Event handlers for a velocity-tuning form. Buttons cancel a running trace, reset the trace zoom,
' collapse the left panel and export Bode or trace data as semicolon-separated text. Tab changes
' refresh the selected page and show only the matching chart panels. Filter and gain-scheduling
' controls write settings through agent, and the filter controls redraw a simulated filter
' response. SimulateLine fills one dB list and one phase list per filter in SimulateDbData and
' SimulatePhaseData, keeps the summed curve in the last slot of each and plots it. Chart handlers
' give cursor readouts and zoom, and AutoTuneStatusHandler reports auto-tune progress.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Threading

Imports GUI_TC1_ver_0_5.ModuleCrossThreads
Imports GUI_TC1_ver_0_5.Main
Imports ComLib
Imports ComLib.Gather
Imports ComLib.Controls
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.IO
Imports GUI_TC1_ver_0_5.ModuleTrace
Imports System.Threading.Tasks
Imports GUI_TC1_ver_0_5.ModuleOfflineReader
Imports GUI_TC1_ver_0_5.ModuleRegex
Imports GUI_TC1_ver_0_5.ModuleAutoTune

Partial Public Class TuneVelocity
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stop tracing.
    ''' </summary>
    Private Sub btnTraceCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTraceCancel.Click
        ' HitRecover is set before any other work, so a second click during the stop sequence
        ' returns at once while the flag stays True.
        If HitRecover Then Exit Sub
        Interlocked.Exchange(HitRecover, True)
        ControlSendToBack(btnTraceCancel)
        ControlEnabled(btnTraceStart, False)
        ' The trace is stopped and the controls re-enabled first. RecoverTraceStart then runs on a
        ' thread-pool task so the UI thread is not blocked, and the running mode becomes Rest
        ' without waiting for that task.
        ModuleTrace.Stop_Trace()
        enableControls(True)

        Task.Factory.StartNew(AddressOf RecoverTraceStart)
        Main.CurrentRunningMode = Main.MotorRunningMode.Rest
    End Sub

    Private Sub btnTRzoomReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTRzoomReset.Click
        ' Rebuilds the x-axis by dividing every Time sample by 1000 (for example 2500 becomes
        ' 2.5), the same scaling the trace export labels as ms.
        Dim tmpX(tracePlotData.Time.Count - 1) As Single
        Dim i As Integer
        For i = 0 To tmpX.Count - 1
            tmpX(i) = CSng(tracePlotData.Time(i) / 1000)
        Next
        Call PlotTraceXY(Chart3, tmpX, tracePlotData.Data, PlotType.Velocity, True, chkShowPreValue.Checked)
        ControlVisible(tlpTRControl, True)
    End Sub

    Private Sub btnCollapseL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCollapseL.Click, btnCollapseR.Click
        ' One handler serves both buttons: btnCollapseL collapses Panel1 and btnCollapseR restores
        ' it. Only the button for the opposite action stays visible.
        Dim collapsed As Boolean = sender.Equals(btnCollapseL)

        SplitContainer1.Panel1Collapsed = collapsed

        btnCollapseL.Visible = Not collapsed
        btnCollapseR.Visible = collapsed
    End Sub

    Private Sub btnSaveBodePlot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveBodePlot.Click
        ' With no gain points there is nothing to export, so no dialog is shown.
        If bodePlotData.Gain.Count = 0 Then Exit Sub

        'Create SaveFileDialog
        Dim filename As New SaveFileDialog()

        'Default file extension
        filename.Filter = "txt files (*.txt)|*.txt"
        filename.FileName = "Velocity_BodePlot.txt"
        filename.RestoreDirectory = True


        If (filename.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            'amount of points
            Dim str As String = "Freq;Gain;Phase" & vbNewLine
            ' The row count follows Freq, so Gain and Phase need at least as many entries. Numbers
            ' are written with the current culture's formatting, and the text is built by repeated
            ' concatenation before one write.
            For i As Integer = 0 To bodePlotData.Freq.Count - 1
                str &= bodePlotData.Freq(i) & ";" & bodePlotData.Gain(i) & ";" & bodePlotData.Phase(i) & vbNewLine
            Next
            System.IO.File.WriteAllText(filename.FileName, str)
        End If
    End Sub

    Private Sub btnSaveTrace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveTrace.Click
        ' Emptiness is checked on Data(1), but the export loop counts samples from Data(0), so
        ' both series are expected to be the same length.
        If tracePlotData.Data(1).Count = 0 Then Exit Sub

        'Create SaveFileDialog
        Dim filename As New SaveFileDialog()

        'Default file extension
        filename.Filter = "txt files (*.txt)|*.txt"
        filename.FileName = "Velocity_Trace.txt"
        filename.RestoreDirectory = True

        If (filename.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            'amount of samples
            Dim AmtOfSamples As Integer = tracePlotData.Data(0).Count - 1

            ' Column order differs from the index order: Data(1) is written as feedback, Data(0)
            ' as demand and Data(2) as current, and Time is divided by 1000 (12345 becomes
            ' 12.345).
            Dim str As String = "Time(ms);Vel_Feedback(cnt/s);Vel_Demand(cnt/s);Iq_Feedback(A)" & vbNewLine

            For i As Integer = 0 To AmtOfSamples
                str &= tracePlotData.Time(i) / 1000 & ";" & tracePlotData.Data(1)(i) & ";" & tracePlotData.Data(0)(i) & ";" & tracePlotData.Data(2)(i) & vbNewLine
            Next
            System.IO.File.WriteAllText(filename.FileName, str)
        End If
    End Sub

    ''' <summary>
    ''' Simulates the Bode response of the configured filters at every 1 Hz step from
    ''' txtFrequencyStart to txtFrequencyEnd, reading each filter's damping, frequency and depth
    ''' from its text boxes with CSng/CDbl. It stores per-filter results, sums them into the last
    ''' list slot and plots dB on Chart1 and degrees on Chart2.
    ''' </summary>
    Private Sub SimulateLine()
        Dim start As Single = CSng(txtFrequencyStart.Text)
        Dim [end] As Single = CSng(txtFrequencyEnd.Text)
        Dim notchIndex As Integer = -1
        ' When the simulator is hidden or filters 0 to 2 are all OFF, the existing simulator
        ' points are only made transparent and no recomputation happens.
        If chkShowSimulator.Checked = False OrElse (ComboBoxSelectedIndex(Filter(0).Type) = FilterTypeList.OFF AndAlso ComboBoxSelectedIndex(Filter(1).Type) = FilterTypeList.OFF AndAlso ComboBoxSelectedIndex(Filter(2).Type) = FilterTypeList.OFF) Then
            For Each p As DataPoint In Chart1.Series("Simulator").Points
                p.Color = Color.Transparent
            Next

            For Each p As DataPoint In Chart2.Series("Simulator").Points
                p.Color = Color.Transparent
            Next
            Exit Sub
        End If

        ' Old simulator points are removed from both charts before new ones are drawn.
        BodePlotSimulatorRemove(Chart1)
        Thread.Sleep(10)
        BodePlotSimulatorRemove(Chart2)

        ' The last slot holds the summed curve and must not be one of the filter slots, or the sum
        ' would mix with that filter's points.
        SimulateDbData(SimulateDbData.Length - 1).Clear()
        SimulatePhaseData(SimulatePhaseData.Length - 1).Clear()
        For i As Integer = 0 To Filter.Count - 1

            Dim damping As Single = CSng(Filter(i).Damping.Text)
            ' The natural frequency is converted from Hz to rad/s, for example 100 Hz gives about
            ' 628.3 rad/s.
            Dim freq As Single = CDbl(Filter(i).Freq.Text) * 2 * Math.PI
            Dim depth As Single = CSng(Filter(i).Depth.Text)

            SimulateDbData(i).Clear()
            SimulatePhaseData(i).Clear()

            Select Case ComboBoxSelectedIndex(Filter(i).Type)
                Case FilterTypeList.OFF

                Case FilterTypeList.LowPass
                    Dim phase As New List(Of Single)

                    'calculate db data
                    notchIndex = i
                    ' The Single loop steps by 1, so start 10 and end 1000 give 991 points, and
                    ' start greater than end gives none. notchIndex is set for LowPass as well as
                    ' Notch.
                    For s As Single = start To [end]
                        ' The evaluation frequency in rad/s, using 3.1415926 rather than Math.PI.
                        Dim x As Double = s * 2 * 3.1415926
                        'calculating the dB
                        Dim dbData As Single = CSng(-20 * Math.Log10(Math.Sqrt((Math.Pow((1 - (Math.Pow(x, 2) / Math.Pow(freq, 2))), 2) + Math.Pow(((2 * damping * x) / (freq)), 2)))))
                        SimulateDbData(i).Add(dbData)
                        'calculating the phase
                        ' https://en.wikipedia.org/wiki/Phase_(waves)#Calculating_the_phase_difference
                        phase.Add(CSng(Math.Atan((-(2 * damping * x / freq)) / (1 - (x ^ 2 / freq ^ 2)))))
                    Next

                    ' Atan only returns angles between -π/2 and π/2. Above the natural frequency
                    ' the denominator turns negative, so the raw phase jumps to positive values.
                    ' The minimum and maximum are used below to shift those values back.
                    Dim minVal As Single = phase.Min
                    Dim maxVal As Single = phase.Max

                    'calculate and fix phase data
                    For k As Integer = 0 To phase.Count - 1
                        ' A positive angle p becomes minVal - (maxVal - p), continuing the curve
                        ' below the most negative value. For example, with min -1.5, max 1.5 and p
                        ' = 1.4 the result is -1.6.
                        If phase(k) > 0 Then
                            SimulatePhaseData(i).Add(minVal - (maxVal - phase(k)))
                        Else
                            SimulatePhaseData(i).Add(phase(k))
                        End If
                    Next

                Case FilterTypeList.Notch

                    'calculate db data
                    notchIndex = i
                    For s As Single = start To [end]
                        Dim x As Double = s * 2 * 3.1415926
                        'calculating the dB
                        Dim dbData As Single = CSng(20 * Math.Log10(Math.Sqrt((Math.Pow((1 - (Math.Pow(x, 2) / Math.Pow(freq, 2))), 2) + Math.Pow(((2 * depth * damping * x) / (freq)), 2)))))
                        Dim dbData_Base As Single = CSng(20 * Math.Log10(Math.Sqrt((Math.Pow((1 - (Math.Pow(x, 2) / Math.Pow(freq, 2))), 2) + Math.Pow(((2 * damping * x) / (freq)), 2)))))
                        SimulateDbData(i).Add(dbData - dbData_Base)

                        'calculating the phase
                        Dim a As Single = CSng(freq * freq - x * x) 'change the numerator and denominator
                        Dim b As Single = 2 * damping * freq
                        ' Phase of (a + j·depth·b·x)/(a + j·b·x), found from the imaginary and
                        ' real parts after multiplying by the conjugate. The real part a² +
                        ' depth·b²·x² stays positive for positive depth, so no wrap correction is
                        ' needed, and at x = ω (a = 0) the phase is 0.
                        SimulatePhaseData(i).Add(CSng(Math.Atan(((a * b * x * (depth - 1)) / ((a * a) + (depth * b * b * x * x))))))
                    Next

            End Select
        Next

        ' notchIndex is the last non-OFF filter. Every active filter has the same point count, so
        ' that filter's count drives the summing loop.
        If notchIndex = -1 Then Exit Sub

        'calculate simulator line data - Sum
        For k As Integer = 0 To SimulateDbData(notchIndex).Count - 1
            ' The dB values of all active filters are added, and each phase in radians is
            ' converted to degrees before adding, for example -1.5708 rad adds -90.
            Dim totalDb As Single = 0.0F
            Dim totalAng As Single = 0.0F
            'sum
            For i As Integer = 0 To Filter.Count - 1
                Select Case ComboBoxSelectedIndex(Filter(i).Type)
                    Case FilterTypeList.OFF

                    Case FilterTypeList.LowPass

                        totalDb += SimulateDbData(i)(k)
                        totalAng += SimulatePhaseData(i)(k) * 180 / 3.1415926

                    Case FilterTypeList.Notch

                        totalDb += SimulateDbData(i)(k)
                        totalAng += SimulatePhaseData(i)(k) * 180 / 3.1415926

                End Select
            Next
            ' The summed point for frequency step k is appended to the last slot, so the sum lists
            ' line up point for point with the filter lists.
            SimulateDbData(SimulateDbData.Length - 1).Add(totalDb)
            SimulatePhaseData(SimulatePhaseData.Length - 1).Add(totalAng)
        Next

        ' Both charts get the same start and end, so the dB and phase curves share one frequency
        ' axis.
        BodePlotSimulator(Chart1, start, [end], SimulateDbData(SimulateDbData.Length - 1).ToArray)

        BodePlotSimulator(Chart2, start, [end], SimulatePhaseData(SimulatePhaseData.Length - 1).ToArray)

    End Sub

    ''' <summary>
    ''' No Handles clause is attached, so this runs only if it is wired up elsewhere; it clears the
    ''' simulator from Chart1 only.
    ''' </summary>
    Private Sub btnRemoveSimulator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        BodePlotSimulatorRemove(Chart1)
    End Sub


    Private Sub tcTop_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tcTop.SelectedIndexChanged

        ' AutoTuneStatusHandler also calls this method, so when it runs off the UI thread it
        ' re-invokes itself on the form's thread with the same arguments and stops here.
        If Me.InvokeRequired Then
            Dim d As New Action(Of Object, EventArgs)(AddressOf tcTop_SelectedIndexChanged)
            Me.Invoke(d, New Object() {sender, e})
            Exit Sub
        End If

        ' When offline, offlineEmptyCheck returning True means there is nothing to refresh.
        If agent.IsConnected = False Then
            If offlineEmptyCheck() = True Then
                Exit Sub
            End If
        End If

        ' sender must be a TabControl; AutoTuneStatusHandler passes tcTop.
        Dim tc As TabControl = DirectCast(sender, TabControl)

        Dim t As TabPage = tabControlSelectedTab(tc)
        ' Only the newly selected page is refreshed; pages not listed here are ignored.
        If t.Equals(tpVelocityLoopGain) Then
            '------------------------------- velocity loop gain -------------------------------
            Call updateVelocityLoopGain()

        ElseIf t.Equals(tpAutoCalculate) Then
            '------------------------------- auto calculate -------------------------------
            Call updateAutoCalculate()

        ElseIf t.Equals(tpFilter) Then
            '------------------------------- filter -------------------------------
            Call updateFilter()

        ElseIf t.Equals(tpAdvanced) Then
            '------------------------------- advanced -------------------------------
            Call updateAdvancedOption()

        End If
    End Sub

    Private Sub tcBottom_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles tcBottom.Selecting
        Dim tc As TabControl = DirectCast(sender, TabControl)

        ' The enum order is relied on: any mode from ROMTrace through AutoTune inclusive asks for
        ' confirmation, and any answer but OK cancels the tab change.
        If Main.CurrentRunningMode >= Main.MotorRunningMode.ROMTrace Then
            If Main.CurrentRunningMode <= Main.MotorRunningMode.AutoTune Then

                MyWarning.SetMessage(Main.WarningStr_QuitActionGoTabpage, "Warning", False)
                Select Case MyWarning.ShowDialog(Me)
                    Case DialogResult.OK

                    Case Else
                        e.Cancel = True
                End Select

            End If
        End If

    End Sub

    Private Sub tcBottom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tcBottom.SelectedIndexChanged
        ' With no connection and an empty offline check, the panels are left as they are.
        If agent.IsConnected = False Then
            If offlineEmptyCheck() = True Then
                Exit Sub
            End If
        End If

        Dim t As TabPage = tabControlSelectedTab(tcBottom)

        ' Each branch refreshes its page, shows only its own chart panels and calls cancelWorking
        ' for the other two pages.
        If t.Equals(tpAutoTune) Then
            '------------------------------- auto tune -------------------------------
            Call updateAutoTune()
            ControlVisible(tlpFrequencyResponse, False)
            ControlVisible(tlpTimeResponse, False)
            ControlVisible(tlpTRControl, False)
            ControlVisible(tlpFRControl, False)
            cancelWorking(tpFrequencyResponse)
            cancelWorking(tpTimeResponse)
        ElseIf t.Equals(tpFrequencyResponse) Then
            '------------------------------- Trace::Frequency Response-------------------------------
            Call updateFrequenceResponse()
            ControlVisible(tlpFrequencyResponse, True)
            ControlVisible(tlpTimeResponse, False)
            ControlVisible(tlpTRControl, False)
            ' The frequency-response controls appear only when Chart1 is visible and Bode
            ' frequency data exists.
            ControlVisible(tlpFRControl, (Chart1.Visible AndAlso (Not IsNothing(bodePlotData.Freq))))
            cancelWorking(tpAutoTune)
            cancelWorking(tpTimeResponse)
        ElseIf t.Equals(tpTimeResponse) Then
            '------------------------------- Trace::Time Response -------------------------------

            Call updateTimeResponse()
            ControlVisible(tlpFrequencyResponse, False)
            ControlVisible(tlpTimeResponse, True)
            ControlVisible(tlpTRControl, Chart3.Visible)
            ControlVisible(tlpFRControl, False)
            cancelWorking(tpAutoTune)
            cancelWorking(tpFrequencyResponse)
        End If
    End Sub

    Private Sub cbbGainSet_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbbGainSet.SelectedIndexChanged
        Dim cb As ComboBox = DirectCast(sender, ComboBox)
        ' SelectedIndex indexes VelGain directly, so the combo items line up one-to-one with the
        ' VelGain entries. The chosen index is kept in gainIndex.
        gainIndex = cb.SelectedIndex

        txtVelKp.Text = CStr(VelGain(gainIndex).VelKp)
        txtVelKi.Text = CStr(VelGain(gainIndex).VelKi)
    End Sub

    Private Sub cbb1stType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbb1stType.SelectedIndexChanged
        ' Until ready is True, type changes neither write to the device nor redraw the simulation.
        If Not ready Then Exit Sub
        Dim cb As ComboBox = DirectCast(sender, ComboBox)
        ' The selected type index is written to its address. The depth box is enabled only for
        ' Notch because depth enters only the Notch formulas in SimulateLine.
        agent.Write(&H324300UI, cb.SelectedIndex, False)

        ControlEnabled(txt1stDepth, CBool(IIf(cb.SelectedItem = "Notch", True, False)))

        SimulateLine()
    End Sub

    Private Sub cbb2ndType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbb2ndType.SelectedIndexChanged
        If Not ready Then Exit Sub
        Dim cb As ComboBox = DirectCast(sender, ComboBox)
        ' Same pattern as the first filter, for the second filter's address and depth box.
        agent.Write(&H324600UI, cb.SelectedIndex, False)

        ControlEnabled(txt2ndDepth, CBool(IIf(cb.SelectedItem = "Notch", True, False)))

        SimulateLine()
    End Sub

    Private Sub cbb3rdType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbb3rdType.SelectedIndexChanged
        If Not ready Then Exit Sub
        Dim cb As ComboBox = DirectCast(sender, ComboBox)
        ' Same pattern again, for the third filter.
        agent.Write(&H324900UI, cb.SelectedIndex, False)

        ControlEnabled(txt3rdDepth, CBool(IIf(cb.SelectedItem = "Notch", True, False)))

        SimulateLine()
    End Sub

    Private Sub tbAutoCalculate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAutoCalculate.ValueChanged
        Dim tb As TrackBar = DirectCast(sender, TrackBar)
        ' The trackbar value is kept as a percentage for autoTuner.
        tbACValue = tb.Value
        autoTuner()
    End Sub

    Private Sub tbSampleCount_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbSampleCount.ValueChanged
        txtSampleCount.Text = CStr(tbSampleCount.Value)
    End Sub

    Private Sub chkShowPreValue_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowPreValue.CheckedChanged

        ' With no trace captured yet there is nothing to redraw.
        If IsNothing(tracePlotData.Time) Then Exit Sub

        Dim tmpX(tracePlotData.Time.Count - 1) As Single
        Dim i As Integer
        For i = 0 To tmpX.Count - 1
            tmpX(i) = CSng(tracePlotData.Time(i) / 1000)
        Next

        Call PlotTraceXY(Chart3, tmpX, tracePlotData.Data, PlotType.Velocity, True, chkShowPreValue.Checked)

        ' Brings the checkbox to the front so the redrawn chart does not cover it.
        Call ControlBringToFront(chkShowPreValue)

    End Sub

    Private Sub chbUseGainScheduling_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseGainScheduling.CheckedChanged
        Dim cb As CheckBox = DirectCast(sender, CheckBox)


        If cb.Checked Then
            ' Bits 0 and 1 are set or cleared together and all other bits are kept. For example,
            ' &H4 becomes &H7 when checked and &H4 again when unchecked.
            ctrlBits = CUShort(ctrlBits Or &H3) 'ctrlBits.Bit0 = 1 (Gain Scheduling= ON) 'ctrlBits.Bit1 = 1 (StaticGain = ON)
            ControlEnabled(txtGSFactor, True)
        Else
            ctrlBits = ctrlBits And Not &H3US 'ctrlBits.Bit0 = 0 (Gain Scheduling= OFF) 'ctrlBits.Bit1 = 0 (StaticGain = OFF)
            ControlEnabled(txtGSFactor, False)
        End If

        ' Unlike the filter-type handlers, this write is not gated by ready.
        agent.Write(&H325800UI, ctrlBits, False)

    End Sub


    Private Sub chkShowSimulator_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowSimulator.CheckedChanged
        Dim cb As CheckBox = DirectCast(sender, CheckBox)

        ' The handler leaves only when every filter is OFF; the first active filter breaks out of
        ' the loop.
        For i As Integer = 0 To Filter.Count - 1
            If Not Filter(i).Type.SelectedIndex = FilterTypeList.OFF Then
                Exit For
            Else
                If Filter(i).Type.SelectedIndex = FilterTypeList.OFF AndAlso (i = Filter.Count - 1) Then
                    Exit Sub
                End If
            End If
        Next

        For Each p As DataPoint In Chart1.Series("Simulator").Points
            ' Existing simulator points are recoloured rather than rebuilt: green when shown,
            ' transparent when hidden.
            p.Color = CType(IIf(cb.Checked, Color.Green, Color.Transparent), Color)
        Next

        For Each p As DataPoint In Chart2.Series("Simulator").Points
            p.Color = CType(IIf(cb.Checked, Color.Green, Color.Transparent), Color)
        Next

        ' Showing the simulator recomputes the curve, enables Chart1's series 2 and brings the
        ' Bode panel forward.
        If cb.Checked Then
            SimulateLine()
            chartSeriesEnable(Chart1, 2, True)
            ControlVisible(tlpFrequencyResponse, True)
            Chart1.Parent.BringToFront()
        Else
            If IsNothing(bodePlotData.Freq) Then
            End If
        End If

    End Sub

    Private Sub chkOPflag_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOPflag.CheckedChanged
    End Sub

#Region "chart1"
    Private Sub Chart1_SelectionRangeChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataVisualization.Charting.CursorEventArgs) Handles Chart1.SelectionRangeChanged
        ' Both Bode charts are passed along with the chart that changed, so the selection handler
        ' can act on the pair.
        SelectionRangeChanged_Bode(Chart1, e.ChartArea, 3, 3, Chart1, Chart2)
    End Sub

    ''' <summary>
    ''' Shared by both Bode charts: the cursor's frequency drives matching gain and phase readouts
    ''' on each chart.
    ''' </summary>
    Private Sub Chart1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Chart2.MouseMove, Chart1.MouseMove
        'GetDataPointsUnderMouseCursor
        If IsNothing(bodePlotData.Freq) Then Exit Sub

        Dim ch As Chart = DirectCast(sender, Chart)

        If e.X < 0 OrElse e.Y < 0 Then Exit Sub
        Dim xData As Double = ch.ChartAreas(0).AxisX.PixelPositionToValue(e.X)
        ' The axis position is treated as a base-10 exponent, so a value of 2 becomes 100 Hz.
        xData = Math.Pow(10, xData)

        ' Outside the measured frequency range, no readout is shown.
        If xData < bodePlotData.Freq.Min Or xData > bodePlotData.Freq.Max Then Exit Sub

        'Find in array
        Dim yDataDb As Double = getMagnitue(xData, bodePlotData.Freq, bodePlotData.Gain)
        Dim yDataDg As Double = getMagnitue(xData, bodePlotData.Freq, bodePlotData.Phase)

        'Do this once to prevent unnecesary recalculation
        Dim txtAnnC1 As TextAnnotation
        ' The annotation indices are fixed. Chart1 uses 3 for the text label, 4 for the Y marker
        ' and 5 for the X marker, and also shows 0. Chart2 uses 2 for the text label, 0 for Y and
        ' 1 for X.
        txtAnnC1 = DirectCast(Chart1.Annotations(3), TextAnnotation)
        With txtAnnC1
            .Visible = True
            .Text = Format(xData, "0.##") & "，" & Format(yDataDb, "0.##")
            .X = xData
            .Y = yDataDb
        End With

        Dim txtAnnC2 As TextAnnotation
        txtAnnC2 = DirectCast(Chart2.Annotations(2), TextAnnotation)
        With txtAnnC2
            .Visible = True
            .Text = Format(xData, "0.##") & "，" & Format(yDataDg, "0.##")
            .X = xData
            .Y = yDataDg
        End With

        'Update markers
        ChartAnnotationsVisible(Chart1, 0, True)
        ChartAnnotationsX(Chart1, 5, xData)
        ChartAnnotationsVisible(Chart1, 5, True)
        ChartAnnotationsY(Chart1, 4, yDataDb)
        ChartAnnotationsVisible(Chart1, 4, True)

        'Update markers
        ChartAnnotationsY(Chart2, 0, yDataDg)
        ChartAnnotationsVisible(Chart2, 0, True)
        ChartAnnotationsX(Chart2, 1, xData)
        ChartAnnotationsVisible(Chart2, 1, True)


    End Sub

#End Region


#Region "chart2"
    Private Sub Chart2_SelectionRangeChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataVisualization.Charting.CursorEventArgs) Handles Chart2.SelectionRangeChanged
        SelectionRangeChanged_Bode(Chart2, e.ChartArea, 3, 3, Chart1, Chart2)
    End Sub


#End Region

#Region "chart3"
    Private Sub Chart3_SelectionRangeChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataVisualization.Charting.CursorEventArgs) Handles Chart3.SelectionRangeChanged
        Dim ch As Chart = DirectCast(sender, Chart)

        ' Chart3 has two chart areas, and each one is handled with its own arguments.
        SelectionRangeChanged(ch.ChartAreas(0), 3, 0)
        SelectionRangeChanged(ch.ChartAreas(1), 3, 3)

    End Sub

    Private Sub selectionRangeChangingHandler(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataVisualization.Charting.CursorEventArgs) Handles Chart2.SelectionRangeChanging, Chart1.SelectionRangeChanging, Chart3.SelectionRangeChanging
        ' All three charts share one handler while a selection is being dragged.
        SelectionRangeChanging(e)
    End Sub

#End Region
    Private Sub autoTuner()
        ' Maps the trackbar percentage onto a log scale. With velFreqMax 3 and 50%, MaxValue is
        ' 1000 and CurrentPos is log10(500), about 2.699. Ki is then 500/10000 = 0.05 and Kp is
        ' 500·10^freqOffset. At 0%, log10(0) is -Infinity, so both gains become 0.
        Dim MaxValue As Single = CSng(10 ^ velFreqMax)
        Dim CurrentPos As Single = CSng(Math.Log10(MaxValue * tbACValue / 100))

        ControlText(txtACVelKp, CStr(Math.Round(10 ^ (CurrentPos + freqOffset), 9)))
        ControlText(txtACVelKi, CStr(Math.Round(10 ^ (CurrentPos) / 10000, 9)))

    End Sub


    Private Sub AutoTuneStatusHandler(ByVal sts As AutoTuneSts)
        ' The progress bar shows the state name in camel case and the current progress for every
        ' status update.
        ControlText(pbAutoTune, CamelCase(sts.FSM.ToString))
        XpProgressBarPosition(pbAutoTune, sts.Progress, False)

        ' Only the terminal states restore the start button, re-enable controls and call
        ' WorkingDone. Done also refreshes the top tab, and Fault turns the bar border red and
        ' appends the error text looked up from AtErrCode_LUT by ErrorCode.
        Select Case sts.FSM
            Case FSMList.Cancelled
                ControlBringToFront(btnATStart)
                enableControls(True)
                WorkingDone()
            Case FSMList.Done
                ControlBringToFront(btnATStart)
                tcTop_SelectedIndexChanged(tcTop, Nothing)
                enableControls(True)
                WorkingDone()
            Case FSMList.Fault
                ControlBringToFront(btnATStart)
                XpProgressBarColorBarBorder(pbAutoTune, Color.Red)
                ControlText(pbAutoTune, pbAutoTune.Text & ", " & AtErrCode_LUT(sts.ErrorCode))
                enableControls(True)
                WorkingDone()
        End Select

    End Sub

End Class
