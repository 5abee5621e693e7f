' Runs the velocity-loop tuning page: it ties the filter widgets and parameter text boxes together
' on load, resets the page to defaults, and starts or cancels auto-tune, frequency-response (Bode)
' and time-response trace runs. While the form is active it subscribes to the auto-tune, Bode
' plot, heartbeat and trace module events, and it unsubscribes when the form is deactivated. Each
' start or cancel button first checks whether the motor is on. It then uses HitRecover as a latch,
' which is cleared again on activation, to refuse a second click. After that it starts the run,
' launches a matching Recover routine on a background task, and records the new
' Main.CurrentRunningMode.
Imports System.Threading
Imports System.Threading.Tasks
Imports ComLib
Imports System.Windows.Forms.DataVisualization.Charting
Partial Public Class TuneVelocity
    Inherits System.Windows.Forms.Form
    Implements IActivate

    ''' <summary>
    ''' Reuses the Activated handler, so a caller gets the same offline check, refresh and event
    ''' re-subscription as a real activation.
    ''' </summary>
    Public Sub ReActivate() Implements IActivate.ReActivate

        TuneVelocity_Activated(Me, Nothing)
    End Sub
    ''' <summary>
    ''' Reuses the Deactivate handler: running work on the selected bottom tab is cancelled and the
    ''' module events are unsubscribed.
    ''' </summary>
    Public Sub DeActivate() Implements IActivate.DeActivate

        TuneVelocity_Deactivate(Me, Nothing)
    End Sub
    Public Sub Initialize() Implements IActivate.Initialize

        tabControlSelectedIndexSet(tcTop, 0)

        ' Relies on the combo boxes attached to Filter in the Load handler; each filter type is
        ' reset to its first entry.
        For i As Int32 = 0 To Filter.Length - 1
            ComboBoxSelectedIndex(Filter(i).Type, 0)
        Next
        CheckBoxChecked(chkUseGainScheduling, False)

        tabControlSelectedIndexSet(tcBottom, 0)
        ControlVisible(chkOPflag, False)

        ControlText(pbAutoTune, "")
        XpProgressBarColorBarBorder(pbAutoTune, Color.Blue)
        XpProgressBarPosition(pbAutoTune, 0, False)

        ' Removes the simulator series from both Bode charts so that no stale simulated curve
        ' stays on screen once the simulator checkbox is cleared.
        BodePlotSimulatorRemove(Chart1)
        BodePlotSimulatorRemove(Chart2)
        CheckBoxChecked(chkShowSimulator, False)
        ControlVisible(tlpFrequencyResponse, False)
        ControlText(pbBodePlot, "")
        XpProgressBarColorBarBorder(pbBodePlot, Color.Blue)
        XpProgressBarPosition(pbBodePlot, 0, False)

        ControlVisible(tlpTimeResponse, False)
        ControlText(pbTrace, "")
        XpProgressBarColorBarBorder(pbTrace, Color.Blue)
        XpProgressBarPosition(pbTrace, 0, False)

        chkOPflag.Visible = False
    End Sub

    Private Sub TuneVelocity_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Both loops are bounded by SimulateDbData.Length, so SimulatePhaseData must have at least
        ' as many slots as SimulateDbData.
        For i As Int32 = 0 To SimulateDbData.Length - 1
            SimulateDbData(i) = New List(Of Single)
        Next

        For i As Int32 = 0 To SimulateDbData.Length - 1
            SimulatePhaseData(i) = New List(Of Single)
        Next

        ' Filter slots 0, 1 and 2 hold the first, second and third filter's widgets; other
        ' handlers, such as the loop in Initialize, reach the widgets through this array.
        Filter(0).Type = cbb1stType
        Filter(1).Type = cbb2ndType
        Filter(2).Type = cbb3rdType

        Filter(0).Freq = txt1stFrequency
        Filter(1).Freq = txt2ndFrequency
        Filter(2).Freq = txt3rdFrequency

        Filter(0).Damping = txt1stDamping
        Filter(1).Damping = txt2ndDamping
        Filter(2).Damping = txt3rdDamping

        Filter(0).Depth = txt1stDepth
        Filter(1).Depth = txt2ndDepth
        Filter(2).Depth = txt3rdDepth

        cbbWaveType.SelectedIndex = 0


        ' The gain and filter-frequency boxes pass an ODList entry and "NaN"; all three frequency
        ' boxes share VS_NF_Freq_F. The lambdas call handlers with Nothing for sender and e, so
        ' those handlers must not depend on either argument.
        TextBoxBinder(txtVelKpAI, Sub() txtVelKpAI_TextChanged(Nothing, Nothing), False, True, ODList.VS_KP_AI_F, Nothing, "NaN", False)
        TextBoxBinder(txtVelKpVI, Sub() txtVelKpVI_TextChanged(Nothing, Nothing), False, True, ODList.VS_KP_VI_F, Nothing, "NaN", False)
        TextBoxBinder(txtVelKp, Sub() txtVelKp_TextChanged(Nothing, Nothing), False, True, ODList.VS_CF1_KP1_F, Nothing, "NaN", False)
        TextBoxBinder(txtVelKi, Sub() txtVelKi_TextChanged(Nothing, Nothing), False, True, ODList.VS_CF1_KI1_F, Nothing, "NaN", False)
        TextBoxBinder(txt1stFrequency, Sub() txtFilterFrequency_TextChanged1(Nothing, Nothing), False, True, ODList.VS_NF_Freq_F, Nothing, "NaN", False)
        TextBoxBinder(txt2ndFrequency, Sub() txt2ndFrequency_TextChanged(Nothing, Nothing), False, True, ODList.VS_NF_Freq_F, Nothing, "NaN", False)
        TextBoxBinder(txt3rdFrequency, Sub() txt3rdFrequency_TextChanged(Nothing, Nothing), False, True, ODList.VS_NF_Freq_F, Nothing, "NaN", False)
        ' The damping and depth boxes pass a lost-focus action instead of an ODList entry, and
        ' False as the last argument.
        TextBoxBinder(txt1stDamping, Sub() txtFilterDamping1_TextChanged(Nothing, Nothing), Sub() txt1stDamping_LostFocus(Nothing, Nothing), False)
        TextBoxBinder(txt2ndDamping, Sub() txtFilterDamping2_TextChanged(Nothing, Nothing), Sub() txt2ndDamping_LostFocus(Nothing, Nothing), False)
        TextBoxBinder(txt3rdDamping, Sub() txtFilterDamping3_TextChanged(Nothing, Nothing), Sub() txt3rdDamping_LostFocus(Nothing, Nothing), False)
        TextBoxBinder(txt1stDepth, Sub() txtFilterDepth1_TextChanged(Nothing, Nothing), Sub() txt1stDepth_LostFocus(Nothing, Nothing), False)
        TextBoxBinder(txt2ndDepth, Sub() txtFilterDepth2_TextChanged(Nothing, Nothing), Sub() txt2ndDepth_LostFocus(Nothing, Nothing), False)
        TextBoxBinder(txt3rdDepth, Sub() txtFilterDepth3_TextChanged(Nothing, Nothing), Sub() txt3rdDepth_LostFocus(Nothing, Nothing), False)

        ' Test-setting boxes that only need validation on leaving pass Nothing as their
        ' text-changed action, and all of these except txtGSFactor pass True as the last argument.
        TextBoxBinder(txtDistanceLimit, Nothing, Sub() txtDistanceLimit_LostFocus(Nothing, Nothing), True)
        TextBoxBinder(txtATVelocityLimit, Nothing, Sub() txtATVelocityLimit_LostFocus(Nothing, Nothing), True)
        TextBoxBinder(txtAccelerationLimit, Nothing, Sub() txtAccelerationLimit_LostFocus(Nothing, Nothing), True)
        TextBoxBinder(txtTestVelocity, Sub() txtTestVelocity_TextChanged(Nothing, Nothing), Sub() txtTestVelocity_LostFocus(Nothing, Nothing), True)
        TextBoxBinder(txtFrequencyStart, Nothing, Sub() txtFrequencyStart_LostFocus(Nothing, Nothing), True)
        TextBoxBinder(txtFrequencyEnd, Nothing, Sub() txtFrequencyEnd_LostFocus(Nothing, Nothing), True)
        TextBoxBinder(txtTRVelocityLimit, Sub() txtTRVelocityLimit_TextChanged(Nothing, Nothing), Sub() txtTRVelocityLimit_LostFocus(Nothing, Nothing), True)
        TextBoxBinder(txtFrequency, Nothing, Sub() txtFrequency_LostFocus(Nothing, Nothing), True)
        TextBoxBinder(txtGSFactor, Sub() txtGSFactor_TextChanged(Nothing, Nothing), Sub() txtGSFactor_LostFocus(Nothing, Nothing), False)



    End Sub

    Private Sub TuneVelocity_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        'Restore Control Status as latest order record in Offline Reader
        Dim isOffline As Boolean = (Not agent.IsConnected) AndAlso (offlineEmptyCheck())
        ' When offline with an empty record, the texts are cleared and the method returns early,
        ' so no module events are subscribed in that state.
        If isOffline Then
            Call ControlTextClear(tcTop)
            Exit Sub
        End If

        clearRequestAndReceive()

        ' Calling the tab selection handlers directly refreshes whatever the currently shown tabs
        ' display, without waiting for a user tab change.
        tcTop_SelectedIndexChanged(tcTop, Nothing)
        tcBottom_SelectedIndexChanged(tcBottom, Nothing)
        ' Clearing the latch here lets start and cancel buttons accept clicks again after the form
        ' regains focus.
        Interlocked.Exchange(HitRecover, False)


        ' Removing before adding keeps exactly one subscription per event, even after repeated
        ' activation or ReActivate; removing a handler that is not attached does nothing.
        RemoveHandler ModuleAutoTune.AutoTuneStatus, AddressOf AutoTuneStatusHandler
        RemoveHandler ModuleBodePlot.BodePlotStatus, AddressOf BodePlotStatusHanlder
        RemoveHandler ModuleHeartBeat.HeartBeat, AddressOf HeartBeatHandler
        RemoveHandler ModuleTrace.TraceStatus, AddressOf TraceStatusHandler
        RemoveHandler ModuleTrace.Trace_D, AddressOf Trace_Trace_D

        AddHandler ModuleAutoTune.AutoTuneStatus, AddressOf AutoTuneStatusHandler
        AddHandler ModuleBodePlot.BodePlotStatus, AddressOf BodePlotStatusHanlder
        AddHandler ModuleHeartBeat.HeartBeat, AddressOf HeartBeatHandler
        AddHandler ModuleTrace.TraceStatus, AddressOf TraceStatusHandler
        AddHandler ModuleTrace.Trace_D, AddressOf Trace_Trace_D

    End Sub

    Private Sub TuneVelocity_Deactivate(sender As Object, e As EventArgs) Handles MyBase.Deactivate

        ' Work is cancelled before the handlers are removed, so status events raised during
        ' cancellation still reach the form.
        cancelWorking(tabControlSelectedTab(tcBottom))

        RemoveHandler ModuleAutoTune.AutoTuneStatus, AddressOf AutoTuneStatusHandler
        RemoveHandler ModuleBodePlot.BodePlotStatus, AddressOf BodePlotStatusHanlder
        RemoveHandler ModuleHeartBeat.HeartBeat, AddressOf HeartBeatHandler
        RemoveHandler ModuleTrace.TraceStatus, AddressOf TraceStatusHandler
        RemoveHandler ModuleTrace.Trace_D, AddressOf Trace_Trace_D
    End Sub

    Private Sub btnATStart_Click(sender As Object, e As EventArgs) Handles btnATStart.Click

        ' A True result means the motor is on, and no test is started.
        Dim isMotorOn As Boolean = motorOperationFlag()
        If isMotorOn Then
            ShowWarning(Me, Main.WarningStr_MotorOffTryAgain, True, "Warning")
            Exit Sub
        End If

        ' A set latch means another start or cancel is still in progress, so the click is dropped;
        ' otherwise the latch is set before any work begins.
        If (HitRecover) Then
            Exit Sub
        Else
            Interlocked.Exchange(HitRecover, True)
        End If

        enableControls(False)
        ControlSendToBack(btnATStart)
        ControlText(pbAutoTune, "")
        XpProgressBarColorBarBorder(pbAutoTune, Color.Blue)

        ' The limits are converted from display units to counts and truncated by Fix; for example,
        ' 2.5 with UnitToCnt_P of 1000 gives 2500. GainHardness maps the track bar to a fraction
        ' (75 gives 0.75). Non-numeric text makes the implicit conversion throw.
        Dim para As New AutoTuneParam With {.LoopLevel = LoopLevelMode.Velocity, _
                                            .SetPoint = 0.0, _
                                            .FreqStart = 0.0, _
                                            .FreqEnd = 0.0, _
                                              .DPLim = Fix(txtDistanceLimit.Text * UnitToCnt_P), _
                                              .VelLim = Fix(txtATVelocityLimit.Text * UnitToCnt_V), _
                                              .AccLim = Fix(txtAccelerationLimit.Text * UnitToCnt_A), _
                                              .GainHardness = tbAutoTune.Value / 100 _
                                            }


        ' The tuning task is started before the recovery task is queued, and the running mode is
        ' recorded last.
        StartAutoTuneTask(para)
        'Motion correlated Task
        Task.Factory.StartNew(AddressOf RecoverATCancel)

        Main.CurrentRunningMode = Main.MotorRunningMode.VelocityTune

    End Sub

    ''' <summary>
    ''' Cancel skips the motor check: the run is stopped and the controls are re-enabled before the
    ''' recovery task runs.
    ''' </summary>
    Private Sub btnATCancel_Click(sender As Object, e As EventArgs) Handles btnATCancel.Click

        If (HitRecover) Then
            Exit Sub
        Else
            Interlocked.Exchange(HitRecover, True)
        End If

        ControlSendToBack(btnATCancel)

        StopAutoTune(True)

        enableControls(True)

        Task.Factory.StartNew(AddressOf RecoverATStart)

        Main.CurrentRunningMode = Main.MotorRunningMode.Rest
    End Sub

    Private Sub btnFRzoomReset_Click(sender As Object, e As EventArgs) Handles btnFRzoomReset.Click
        ' Only acts on the frequency-response tab; both charts are redrawn from the stored
        ' bodePlotData after their scales are reset.
        If tabControlSelectedTab(tcBottom).Equals(tpFrequencyResponse) Then

            Scale_Reset(Chart1)
            BodePlotGain(Chart1, bodePlotData.Freq, bodePlotData.Gain, True)
            Scale_Reset(Chart2)
            BodePlotPhase(Chart2, bodePlotData.Freq, bodePlotData.Phase, True)

            btnZoomMode.FlatStyle = FlatStyle.Standard
            ' Remove-then-add keeps a single cursor handler, which both charts share, and leaves
            ' zoom mode off to match the Standard button style.
            RemoveHandler Chart1.MouseMove, AddressOf Chart1_MouseMove
            RemoveHandler Chart2.MouseMove, AddressOf Chart1_MouseMove
            AddHandler Chart1.MouseMove, AddressOf Chart1_MouseMove
            AddHandler Chart2.MouseMove, AddressOf Chart1_MouseMove
            ChartAnnotationsVisible(Chart1, 5, True)
            ChartAnnotationsVisible(Chart1, 4, True)
            ChartAnnotationsVisible(Chart1, 3, True)
            ChartAnnotationsVisible(Chart2, 0, True)
            ChartAnnotationsVisible(Chart2, 1, True)
            ChartAnnotationsVisible(Chart2, 2, True)
        End If
    End Sub
    Private Sub btnZoomMode_Click(sender As Object, e As EventArgs) Handles btnZoomMode.Click
        Dim btn As Button = sender
        ' Annotation 5 of Chart1 stands for the visibility of all six cursor annotations. When it
        ' is visible, zoom mode is entered by hiding them and detaching the cursor handler, and
        ' Popup style marks that state.
        If Chart1.Annotations(5).Visible Then
            btn.FlatStyle = FlatStyle.Popup
            RemoveHandler Chart1.MouseMove, AddressOf Chart1_MouseMove
            RemoveHandler Chart2.MouseMove, AddressOf Chart1_MouseMove
            ChartAnnotationsVisible(Chart1, 5, False)
            ChartAnnotationsVisible(Chart1, 4, False)
            ChartAnnotationsVisible(Chart1, 3, False)
            ChartAnnotationsVisible(Chart2, 0, False)
            ChartAnnotationsVisible(Chart2, 1, False)
            ChartAnnotationsVisible(Chart2, 2, False)

        Else
            btn.FlatStyle = FlatStyle.Standard
            AddHandler Chart1.MouseMove, AddressOf Chart1_MouseMove
            AddHandler Chart2.MouseMove, AddressOf Chart1_MouseMove

            ChartAnnotationsVisible(Chart1, 5, True)
            ChartAnnotationsVisible(Chart1, 4, True)
            ChartAnnotationsVisible(Chart1, 3, True)
            ChartAnnotationsVisible(Chart2, 0, True)
            ChartAnnotationsVisible(Chart2, 1, True)
            ChartAnnotationsVisible(Chart2, 2, True)
        End If
    End Sub

    ''' <summary>
    ''' Shared by three buttons whose Tag (0, 1, 2) selects the gain set.
    ''' </summary>
    Private Sub btnSet1stGain_Click(sender As Object, e As EventArgs) Handles btnSet3rdGain.Click, btnSet2ndGain.Click, btnSet1stGain.Click

        Dim btn As Button = sender
        ' Gain is 10^velFreqMax scaled by the track bar percentage; for example, velFreqMax 3 and
        ' a track bar of 50 give 1000 × 50 / 100 = 500.
        Dim Gain As Single = (10 ^ velFreqMax) * (tbAutoCalculate.Value) / 100
        gainIndex = btn.Tag
        cbbGainSet.SelectedIndex = gainIndex

        If gainIndex = btn.Tag Then
            txtVelKp.Text = txtACVelKp.Text
            txtVelKi.Text = txtACVelKi.Text
        End If
        ' Each case copies the auto-calculated Kp and Ki into that set's boxes and writes them to
        ' the matching CF1, CF2 or CF3 entries. Convert.ToSingle throws on non-numeric text.
        Select Case btn.Tag
            Case 0
                txt1stVelKp.Text = txtACVelKp.Text
                txt1stVelKi.Text = txtACVelKi.Text
                agent.Write(ODList.VS_CF1_KP1_F, Convert.ToSingle(txtACVelKp.Text), False)
                agent.Write(ODList.VS_CF1_KI1_F, Convert.ToSingle(txtACVelKi.Text), False)
            Case 1
                txt2ndVelKp.Text = txtACVelKp.Text
                txt2ndVelKi.Text = txtACVelKi.Text
                agent.Write(ODList.VS_CF2_KP1_F, Convert.ToSingle(txtACVelKp.Text), False)
                agent.Write(ODList.VS_CF2_KI1_F, Convert.ToSingle(txtACVelKi.Text), False)
            Case 2
                txt3rdVelKp.Text = txtACVelKp.Text
                txt3rdVelKi.Text = txtACVelKi.Text
                agent.Write(ODList.VS_CF3_KP1_F, Convert.ToSingle(txtACVelKp.Text), False)
                agent.Write(ODList.VS_CF3_KI1_F, Convert.ToSingle(txtACVelKi.Text), False)
        End Select
        ' Written whatever Tag was, including a Tag outside 0 to 2 that skipped every case.
        agent.Write(ODList.BP_Ctrl_VS_CF2_F, Gain, False)

    End Sub

    Private Sub btnBPStart_Click(sender As Object, e As EventArgs) Handles btnBPStart.Click
        Dim isMotorOn As Boolean = motorOperationFlag()
        If isMotorOn Then
            ShowWarning(Me, Main.WarningStr_MotorOffTryAgain, True, "Warning")
            Exit Sub
        End If

        If (HitRecover) Then
            Exit Sub
        Else
            Interlocked.Exchange(HitRecover, True)
        End If

        enableControls(False)
        ControlVisible(tlpFrequencyResponse, False)
        ControlSendToBack(btnBPStart)
        ' The cancel button is disabled at start, so a cancel cannot be issued in the same moment
        ' the run begins.
        ControlEnabled(btnBPCancel, False)

        XpProgressBarColorBarBorder(pbBodePlot, Color.Blue)

        ' The test velocity is converted to counts. CType to UInt16 throws if the sample-count
        ' track bar value is negative or above 65535.
        Dim para As New BodePlotParam With {.LoopLevel = LoopLevelMode.Velocity, _
                                           .SetPoint = Fix(txtTestVelocity.Text * UnitToCnt_V), _
                                           .FreqStart = CSng(txtFrequencyStart.Text), _
                                           .FreqEnd = CSng(txtFrequencyEnd.Text), _
                                           .SmplCntMax = CType(tbSampleCount.Value, UInt16)}

        StartBodePlotTask(para)
        'Motion correlated Task
        Task.Factory.StartNew(AddressOf RecoverBPCancel)
        Main.CurrentRunningMode = Main.MotorRunningMode.VelocityBode


    End Sub

    Private Sub btnBPCancel_Click(sender As Object, e As EventArgs) Handles btnBPCancel.Click

        If (HitRecover) Then
            Exit Sub
        Else
            Interlocked.Exchange(HitRecover, True)
        End If

        ControlSendToBack(btnBPCancel)
        ' Start stays disabled while the Bode plot is being stopped, so a new run cannot begin
        ' during cancellation.
        ControlEnabled(btnBPStart, False)
        StopBodePlot()
        enableControls(True)

        Task.Factory.StartNew(AddressOf RecoverBPStart)

        Main.CurrentRunningMode = Main.MotorRunningMode.Rest
    End Sub

    Private Sub btnTraceStart_Click(sender As Object, e As EventArgs) Handles btnTraceStart.Click

        Dim isMotorOn As Boolean = motorOperationFlag()
        If isMotorOn Then
            ShowWarning(Me, Main.WarningStr_MotorOffTryAgain, True, "Warning")
            Exit Sub
        End If

        ' A zero frequency has no finite period, so no trace is started.
        If CSng(txtFrequency.Text) = 0 Then
            Exit Sub
        End If

        If (HitRecover) Then
            Exit Sub
        Else
            Interlocked.Exchange(HitRecover, True)
        End If

        enableControls(False)
        ControlSendToBack(btnTraceStart)
        ControlEnabled(btnTraceCancel, False)

        Dim para As New Wave_Param
        Dim velLimCnt As Integer = Fix(txtTRVelocityLimit.Text * UnitToCnt_V)
        Dim freq As Single = txtFrequency.Text
        Dim amp As Single = velLimCnt / freq
        ' The period in seconds sizes the logger below; for example, 5 Hz gives 0.2 s.
        Dim period As Single = 1 / freq

        para.WaveMux = WaveMux.Wave2Vel
        para.Amp = 1.0
        para.Offset = 0.0
        para.Freq = freq
        ' Matched on the combo's display text; any other text leaves WaveType at its default.
        Select Case cbbWaveType.Text
            Case "Square"
                para.WaveType = ModuleWaveGen.WaveType.Wave_Square
            Case "Triangle"
                para.WaveType = ModuleWaveGen.WaveType.Wave_Triangular
            Case "Sine"
                para.WaveType = ModuleWaveGen.WaveType.Wave_Sine
        End Select

        Set_WaveGen(para)

        'setting Scope Loggger Start And Mode
        'defined by each motion following logger setting will be fixed
        Dim pLog As ModuleScopeLogger.Log_Param
        Dim LoggerChCnt As Integer = 3
        ' 4096 logger points are shared by three channels, giving 1365 points per channel after
        ' conversion to Integer.
        Dim PointPerCycle As Integer = 4096 / LoggerChCnt

        ' Finds the smallest clock divider that fits one wave period into the per-channel buffer.
        ' For example, with PWMFrequency 20000 and a 0.2 s period, 4000 samples is too many at
        ' divider 1, 2000 is too many at divider 2, and about 1333 fits at divider 3.
        Dim SmplClkDiv As UInt16 = 1
        Do While PWMFrequency * period / SmplClkDiv > PointPerCycle
            SmplClkDiv += 1
        Loop

        With pLog
            .ChSrc = New ChShowList(LoggerChCnt - 1) {}

            .ChSrc(0) = ChShowList.VelRef
            .ChSrc(1) = ChShowList.VelFdb
            .ChSrc(2) = ChShowList.IqFdb
            .SmplCnt = PWMFrequency * period / SmplClkDiv
            .SmplClkDiv = SmplClkDiv
            .SmplPretiger = 0

            ' Captures start on a rising edge of the velocity reference, so each trace begins at
            ' the same point of the wave.
            .TrigCh = ChShowList.VelRef
            .TrigType = Trig_Type.RisingEdge
            .TrigLevel = New Single(1) {}
            .TrigLevel(0) = 0
            .TrigLevel(1) = -20

        End With

        SetLog(pLog)


        ' Runs only after the wave generator and logger are configured, because the trace depends
        ' on both; the velocity limit is passed in counts.
        StartTraceTask(velLimCnt, Trace_Mode.Vel)

        pbTrace.ColorBarBorder = Color.Blue


        ' The chart stays hidden until trace results arrive, so the previous trace is not shown as
        ' current.
        ControlVisible(Chart3, False)


        'Motion correlated Task

        Task.Factory.StartNew(AddressOf RecoverTraceCancel)
        Main.CurrentRunningMode = Main.MotorRunningMode.VelocityTrace
    End Sub


End Class
