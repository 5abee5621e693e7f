' Tunes a drive's position control loop from a form. It keeps three position gain sets, shows the
' set selected by gainIndex in text boxes, and writes each edit back through the RS232 agent. A
' slider turns a percentage of the maximum bandwidth into a suggested proportional gain. It also
' runs a position trace move, sizing the scope logger's sample clock from the computed move time,
' then plots the recorded reference, feedback and error and can save them. Activation reads limits
' and defaults and subscribes to trace events; deactivation cancels a running trace and
' unsubscribes.
Imports ComLib
Imports Microsoft.Runtime.CompilerServices
Imports System.IO
Imports System.Math


Public Class TunePosition
    Implements IActivate

    ''' <summary>
    ''' Shared serial link; every parameter write in this form goes through it.
    ''' </summary>
    Private agent As RS232Agent = RS232Agent.Instance

    ''' <summary>
    ''' Holds three gain sets, indices 0 to 2, matching the three drive address groups ending in 1,
    ''' 2 and 3; gainIndex picks the one shown and edited.
    ''' </summary>
    Private PosGain(2) As Gain_Set

    ' Control loop
    Private gainIndex As Integer = 0

    ' tuner
    Dim tbAcValue As Int32 = 0
    ''' <summary>
    ''' posFreqSet is the stored position frequency read from PosFreq; posFreqMax is the exponent
    ''' read from PosBdwi, so the slider's full scale is 10 ^ posFreqMax.
    ''' </summary>
    Dim posFreqSet As Single = 0
    Dim posFreqMax As Single = 0

    ' Trace
    Private tracePlotData As Trace_Data 'for Save
    ''' <summary>
    ''' Start time of the last trace from timeGetTime, in milliseconds, used to log how long the
    ''' trace took.
    ''' </summary>
    Private ttime As Double

    Private Declare Function timeGetTime Lib "winmm.dll" () As UInteger

#Region " Public Modules "
    ' Re-activates the control.
    Public Sub ReActivate() Implements IActivate.ReActivate
        ' Runs the same path as a real activation, including re-reading limits and re-subscribing
        ' trace events.
        TunePosition_Activated(Me, Nothing)
    End Sub

    ' Deactivate the control.
    Public Sub DeActivate() Implements IActivate.DeActivate
        TunePosition_Deactivate(Me, Nothing)
    End Sub

    ' Initialize the control. This method is called when it is navigated (switch tab in tab-control) by main form.
    Public Sub Initialize() Implements IActivate.Initialize
        ' Resets the view to the first top tab, blanks the progress bar and hides the chart until
        ' a new trace arrives.
        tabControlSelectedIndexSet(tcTop, 0)

        ControlText(pbTimeResponse, "")
        XpProgressBarColorBarBorder(pbTimeResponse, Color.Blue)
        XpProgressBarPosition(pbTimeResponse, 0, False)

        ControlVisible(Chart1, False)
    End Sub
#End Region

#Region "Form control"
    Private Sub TunePosition_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' The auto-tune tab is taken out at load, so it is never reachable from this form.
        tcBottom.TabPages.Remove(tpAutoTune)

        ' Each gain editor stores the parsed value in the current set and writes it to that set's
        ' address, picked from a three-entry array by gainIndex; changing the combo box first
        ' changes which address is written.
        TextBoxBinder(txtPosKp, Sub()
                                    PosGain(gainIndex).PosKp = CSng(txtPosKp.Text)
                                    Dim addr() As ODList = {ODList.PosKp1, ODList.PosKp2, ODList.PosKp3}
                                    agent.Write(addr(gainIndex), PosGain(gainIndex).PosKp, False)
                                End Sub, False, True, ODList.PosKp1, Nothing, "NaN", False)
        TextBoxBinder(txtPosIKp, Sub()
                                     PosGain(gainIndex).PosIKp = CSng(txtPosIKp.Text)
                                     Dim addr() As ODList = {ODList.PosIKp1, ODList.PosIKp2, ODList.PosIKp3}
                                     agent.Write(addr(gainIndex), PosGain(gainIndex).PosIKp, False)
                                 End Sub, False, True, ODList.PosIKp1, Nothing, "NaN", False)
        TextBoxBinder(txtPosIKi, Sub()
                                     PosGain(gainIndex).PosIKi = CSng(txtPosIKi.Text)
                                     Dim addr() As ODList = {ODList.PosIKi1, ODList.PosIKi2, ODList.PosIKi3}
                                     agent.Write(addr(gainIndex), PosGain(gainIndex).PosIKi, False)
                                 End Sub, False, True, ODList.PosIKi1, Nothing, "NaN", False)
        TextBoxBinder(txtPosIKd, Sub()
                                     PosGain(gainIndex).PosIKd = CSng(txtPosIKd.Text)
                                     Dim addr() As ODList = {ODList.PosIKd1, ODList.PosIKd2, ODList.PosIKd3}
                                     agent.Write(addr(gainIndex), PosGain(gainIndex).PosIKd, False)
                                 End Sub, False, True, ODList.PosIKd1, Nothing, "NaN", False)
        TextBoxBinder(txtPosKi, Sub()
                                    PosGain(gainIndex).PosKi = CSng(txtPosKi.Text)
                                    Dim addr() As ODList = {ODList.PosKi1, ODList.PosKi2, ODList.PosKi3}
                                    agent.Write(addr(gainIndex), PosGain(gainIndex).PosKi, False)
                                End Sub, False, True, ODList.PosKi1, Nothing, "NaN", False)

        ' The motion-parameter boxes get no write action; their values are only read when a trace
        ' starts.
        TextBoxBinder(txtDistance, Nothing, Sub()
                                            End Sub, True)
        TextBoxBinder(txtVelocity, Nothing, Sub()
                                            End Sub, True)
        TextBoxBinder(txtAcceleration, Nothing, Sub()
                                                End Sub, True)
        TextBoxBinder(txtDeceleration, Nothing, Sub()
                                                End Sub, True)
    End Sub

    Private Sub TunePosition_Deactivate(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Deactivate
        ' Stops any running position trace before the form loses focus; the handlers are removed
        ' so a hidden form does not react to trace events.
        cancelWorking(tpTimeResponse)

        RemoveHandler ModuleTrace.TraceStatus, AddressOf TraceStatusHandler
        RemoveHandler ModuleTrace.Trace_D, AddressOf Trace_Trace_D
    End Sub

    '
    ' Control loop
    '
    Private Sub btn1stSetGain_Click(sender As Object, e As EventArgs) Handles btn1stSetGain.Click, btn2ndSetGain.Click, btn3rdSetGain.Click
        Dim btn As Button = CType(sender, Button)
        ' ^ binds before * and /, so with posFreqMax = 2 and the slider at 40 this is 100 * 40 /
        ' 100 = 40.
        Dim Freq_a As Single = 10 ^ posFreqMax * tbAcValue / 100

        ' The button Tag (0, 1 or 2) chooses the target set, and selecting it in the combo box
        ' also reloads the gain boxes from PosGain.
        gainIndex = CType(btn.Tag, Int32)
        cbbGainSet.SelectedIndex = gainIndex

        txtPosKp.Text = txtACPosKp.Text
        PosGain(gainIndex).PosKp = Convert.ToSingle(txtACPosKp.Text)

        Select Case btn.Tag
            Case 0
                txt1stPosKp.Text = txtACPosKp.Text
                agent.Write(ODList.PosKp1, Convert.ToSingle(txtACPosKp.Text), False)
            Case 1
                txt2ndPosKp.Text = txtACPosKp.Text
                agent.Write(ODList.PosKp2, Convert.ToSingle(txtACPosKp.Text), False)
            Case 2
                txt3rdPosKp.Text = txtACPosKp.Text
                agent.Write(ODList.PosKp3, Convert.ToSingle(txtACPosKp.Text), False)
        End Select

        ' Stores the slider frequency so that updateAutoCalculate can recover the same slider
        ' percentage next time.
        agent.Write(ODList.PosFreq, Freq_a, False)
    End Sub
#End Region

#Region "Trace Control"
    Private Sub btnCancelTrace_Click(sender As Object, e As EventArgs) Handles btnCancelTrace.Click
        ControlSendToBack(btnCancelTrace)

        Stop_Trace()
        enableControls(True)

        ' Clicking cancel returns the motor mode to Rest; cancelWorking depends on this mode
        ' value.
        Main.CurrentRunningMode = Main.MotorRunningMode.Rest
    End Sub

    ''' <summary>
    ''' Also runs when the chart becomes visible, so the last trace is redrawn; it returns early
    ''' before any trace exists or while the chart is hidden.
    ''' </summary>
    Private Sub btnZoomReset_Click(sender As System.Object, e As System.EventArgs) Handles Chart1.VisibleChanged, btnZoomReset.Click
        If IsNothing(tracePlotData.Time) Then
            Return
        End If

        If Not Chart1.Visible Then
            Return
        End If

        ' Time stamps are divided by 1000 for the x axis, the same scaling used when a trace first
        ' arrives.
        Dim xTime(tracePlotData.Time.Count - 1) As Single
        For i As Integer = 0 To xTime.Count - 1
            xTime(i) = CSng(tracePlotData.Time(i) / 1000)
        Next

        PlotTraceXY(Chart1, xTime, tracePlotData.Data, PlotType.Position, True, True)
    End Sub

    Private Sub btnCollapseL_Click(sender As Object, e As EventArgs) Handles btnCollapseL.Click, btnCollapseR.Click
        Dim btn As Button = CType(sender, Button)

        ' The two buttons toggle each other: collapsing the left panel shows the expand button and
        ' the reverse.
        If btn.Equals(btnCollapseL) Then
            SplitContainer1.Panel1Collapsed = True
            btnCollapseL.Visible = False
            btnCollapseR.Visible = True
        Else
            SplitContainer1.Panel1Collapsed = False
            btnCollapseL.Visible = True
            btnCollapseR.Visible = False
        End If
    End Sub

    Private Sub btnSaveTrace_Click(sender As Object, e As EventArgs) Handles btnSaveTrace.Click
        Dim PosTrace As String = ""
        Dim i As Integer

        ' Nothing is written when no feedback samples were captured.
        If tracePlotData.Data(1).Count = 0 Then
            Return
        End If

        Dim saveTrace As SaveFileDialog = New SaveFileDialog

        saveTrace.Filter = "txt files (*.txt)|*.txt"
        saveTrace.FileName = "Position_Trace.txt"
        saveTrace.RestoreDirectory = True
        If (saveTrace.ShowDialog() = DialogResult.OK) Then
            ' Column order follows the logger channels: index 1 is feedback, 0 is reference and 2
            ' is error, set up in btnStartTrace_Click.
            PosTrace = "Time;Feedback;Reference;Error" & vbCrLf
            For i = 0 To tracePlotData.Data(0).Count - 1
                PosTrace &= (tracePlotData.Time(i) / 1000) &
                            ";" & tracePlotData.Data(1)(i) &
                            ";" & tracePlotData.Data(0)(i) &
                            ";" & tracePlotData.Data(2)(i) & vbCrLf
            Next

            Dim filename As String = saveTrace.FileName
            System.IO.File.WriteAllText(filename, PosTrace)
        End If
    End Sub
#End Region

    Private Sub cbbGainSet_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbbGainSet.SelectedIndexChanged
        Dim comb As ComboBox = CType(sender, ComboBox)

        ' Refills all five gain boxes from the cached set, so later edits go to the newly chosen
        ' set's addresses.
        gainIndex = comb.SelectedIndex

        txtPosIKp.Text = CStr(PosGain(gainIndex).PosIKp)
        txtPosIKi.Text = CStr(PosGain(gainIndex).PosIKi)
        txtPosIKd.Text = CStr(PosGain(gainIndex).PosIKd)
        txtPosKp.Text = CStr(PosGain(gainIndex).PosKp)
        txtPosKi.Text = CStr(PosGain(gainIndex).PosKi)
    End Sub

    Private Sub Chart1_SelectionRangeChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataVisualization.Charting.CursorEventArgs) Handles Chart1.SelectionRangeChanged
        Dim chart As DataVisualization.Charting.Chart = CType(sender, DataVisualization.Charting.Chart)

        ' Both chart areas are updated so their ranges follow the same selection.
        SelectionRangeChanged(chart.ChartAreas(0), 3, 0)
        SelectionRangeChanged(chart.ChartAreas(1), 3, 3)
    End Sub

    Private Sub Chart1_SelectionRangeChanging(ByVal sender As Object, ByVal e As DataVisualization.Charting.CursorEventArgs) Handles Chart1.SelectionRangeChanging
        SelectionRangeChanging(e)
    End Sub

    Private Sub tbAutoCalculate_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tbAutoCalculate.ValueChanged
        Dim trackBar As TrackBar = CType(sender, TrackBar)

        ' Stores the slider value in tbAcValue because AutoTuner and the set-gain buttons read it
        ' from there.
        tbAcValue = trackBar.Value
        AutoTuner()
    End Sub

    Private Sub tbPrflVelKpFF_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tbPrflVelKpFF.ValueChanged
        Dim velKpFF As TrackBar = CType(sender, TrackBar)

        ' The feed-forward slider value is written straight to the drive on every change.
        agent.Write(ODList.PrflVelKpFF, velKpFF.Value, False)
    End Sub

    Private Sub AutoTuner()
        ' Converts the frequency to angular form: at 40 the box shows Round(40 * 2 * PI, 4) =
        ' 251.3274.
        Dim Freq_a As Double = 10 ^ posFreqMax * tbAcValue / 100
        ControlText(txtACPosKp, Math.Round((Freq_a * 2 * PI), 4).ToString)
    End Sub

    Private Sub cancelWorking(ByVal tp As TabPage)
        ' Trace events can arrive off the UI thread, so the call is re-run through Invoke.
        If InvokeRequired Then
            Invoke(New Action(Of TabPage)(AddressOf cancelWorking), tp)
            Return
        End If

        If Main.CurrentRunningMode = Main.MotorRunningMode.PositionTrace Then
            If tp.Equals(tpTimeResponse) Then
                ' The cancel click runs only while the cancel button is frontmost in the panel,
                ' which is index 0 of its Controls, meaning a trace is still in progress.
                If pnlTR.Controls(0).Equals(btnCancelTrace) Then
                    btnCancelTrace_Click(btnCancelTrace, Nothing)
                End If
            End If

            ' Whatever branch ran, a position trace mode is returned to Rest.
            Main.CurrentRunningMode = Main.MotorRunningMode.Rest
        End If
    End Sub

    Private Sub TraceStatusHandler(ByVal sts As ModuleTrace.Trace_Status)
        ControlText(pbTimeResponse, sts.Sts)
        ' The progress bar is never given more than 100.
        If sts.Progress > 100 Then
            sts.Progress = 100
        End If
        XpProgressBarPosition(pbTimeResponse, sts.Progress, False)

        Select Case sts.Sts
            ' During phase checking the cancel button is brought forward so the run can be
            ' stopped; a cancel or fault restores the start button and the controls.
            Case "Check Phase"
                ControlBringToFront(btnCancelTrace)
            Case "Cancel", "Fault"
                ControlBringToFront(btnStartTrace)
                enableControls(True)

                cancelWorking(tpTimeResponse)
        End Select

        ' Reaching 100 shows the start button again and marks the run complete.
        If sts.Progress >= 100 Then
            ControlBringToFront(btnStartTrace)
            ControlText(pbTimeResponse, "Complete")
        End If
    End Sub

    Private Sub Trace_Trace_D(ByVal data As Trace_Data)
        ' Kept for zoom reset and saving; both read it later.
        tracePlotData = data

        Dim xTime(data.Time.Count - 1) As Single
        For i As Integer = 0 To xTime.Count - 1
            xTime(i) = CSng(data.Time(i) / 1000)
        Next

        PlotTraceXY(Chart1, xTime, data.Data, PlotType.Position, False, True)

        ControlVisible(tlpTRControl, True)

        enableControls(True)

        Dim toc As Double = timeGetTime()
        ' timeGetTime counts milliseconds, so the difference over 1000 is the trace duration in
        ' seconds.
        DBG("Cost time = " & (toc - Me.ttime) / 1000 & " s", True)

        ' Clears the PositionTrace mode once the data has been plotted.
        cancelWorking(tpTimeResponse)
    End Sub

    Private Sub TopControlsEnable(ByVal enableOrNot As Boolean)
        ControlEnabled(tpPositionLoop, enableOrNot)
        ControlEnabled(tpAutoCalculate, enableOrNot)
        ControlEnabled(tpOther, enableOrNot)
    End Sub

    Private Sub BottomControlsEnable(ByVal enableOrNot As Boolean)
        ControlEnabled(txtDistance, enableOrNot)
        ControlEnabled(txtVelocity, enableOrNot)
        ControlEnabled(txtAcceleration, enableOrNot)
        ControlEnabled(txtDeceleration, enableOrNot)

        ControlEnabled(chkProfile, enableOrNot)
    End Sub

    ''' <summary>
    ''' Locks or unlocks both the tuning tabs and the motion inputs together, so nothing can be
    ''' changed while a trace runs.
    ''' </summary>
    Private Sub enableControls(ByVal enable As Boolean)
        TopControlsEnable(enable)
        BottomControlsEnable(enable)
    End Sub

    Private Async Sub TunePosition_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        ' When offline and offlineEmptyCheck holds, the top tabs are cleared and activation stops
        ' before any limits or event handlers are set.
        If (Not agent.IsConnected) Then
            If (offlineEmptyCheck()) Then
                ControlTextClear(tcTop)
                Return
            End If
        End If

        clearRequestAndReceive()

        '
        ' Position Limiter
        '
        Dim f As Single = 0

        If (Revisions.ControlFunction > 5) Then
            f = (Await GetValueAsync(ODList.Factor_P_Output_D)) / (Await GetValueAsync(ODList.Sensor_E))
        Else
            f = Await GetValueAsync(ODList.SensorRead_E)
        End If

        ' The distance box accepts up to ten times f in either direction, after conversion to
        ' display units.
        TextBoxLimiter(txtDistance, True, True, -f * CntToUnit_P * 10, f * CntToUnit_P * 10)

        '
        ' Velocity Limiter
        '
        Dim vMax As Single = Await GetValueAsync(ODList.Prfl_Spd)

        ' Velocity, acceleration and deceleration accept only non-negative values; the
        ' acceleration limits are a tenth of Prfl_Acc in display units.
        TextBoxLimiter(txtVelocity, True, True, 0, vMax * CntToUnit_V)

        Dim aMax As Single = Await GetValueAsync(ODList.Prfl_Acc)

        TextBoxLimiter(txtAcceleration, True, True, 0, aMax * CntToUnit_A / 10)
        TextBoxLimiter(txtDeceleration, True, True, 0, aMax * CntToUnit_A / 10)

        ' Refreshes whichever top tab is showing, then fills the motion inputs with the drive's
        ' defaults.
        tcTop_SelectedIndexChanged(tcTop, Nothing)

        updateTimeResponse()

        ControlVisible(tlpTRControl, Chart1.Visible)

        ' Removing before adding keeps repeated activations from attaching each handler more than
        ' once.
        RemoveHandler ModuleTrace.TraceStatus, AddressOf TraceStatusHandler
        RemoveHandler ModuleTrace.Trace_D, AddressOf Trace_Trace_D
        AddHandler ModuleTrace.TraceStatus, AddressOf TraceStatusHandler
        AddHandler ModuleTrace.Trace_D, AddressOf Trace_Trace_D
    End Sub

    Private Async Sub btnStartTrace_Click(sender As Object, e As EventArgs) Handles btnStartTrace.Click
        ' A trace is refused while motorOperationFlag reports the motor as operating.
        If motorOperationFlag() Then
            ShowWarning(Me, Main.WarningStr_MotorOffTryAgain, True, "Warning")

            Return
        End If

        Me.ttime = timeGetTime()

        enableControls(False)

        ControlBringToFront(btnCancelTrace)
        ControlVisible(Chart1, False)

        ' The absolute distance in counts is used only for the time estimate; the signed distance
        ' is passed to StartTraceTask.
        Dim dist As UInt32 = Fix(Math.Abs(CSng(txtDistance.Text)) * UnitToCnt_P)

        Dim Velp As Single = (Await GetValueAsync(ODList.PosLoopCyc)) / 1000 'ms

        Dim traceParam As Trace_PosParam

        traceParam.VelPrfl = Fix(txtVelocity.Text * UnitToCnt_V)
        traceParam.AccPrfl = Fix(txtAcceleration.Text * UnitToCnt_A)
        traceParam.DecPrfl = Fix(txtDeceleration.Text * UnitToCnt_A)

        Set_PosParam(traceParam)

        Dim tt1 As Single
        Dim tt2 As Single
        Dim Sd1 As Single
        Dim Vm As Single
        Dim ttot As Single

        ' With the profile on, the move is a trapezoid. Example: vel 1000, acc 10000, dec 5000
        ' gives tt1 0.1, tt2 0.2 and ramp distance 150; for dist 1000, ttot = 0.3 + 850/1000 =
        ' 1.15.
        If chkProfile.Checked Then
            tt1 = traceParam.VelPrfl / traceParam.AccPrfl
            tt2 = traceParam.VelPrfl / traceParam.DecPrfl
            Sd1 = 0.5 * traceParam.VelPrfl * (tt1 + tt2)

            ' A short move never reaches full speed, so the triangular peak Vm is used instead;
            ' for dist 100 with the rates above, Vm is about 816.5 and ttot about 0.245.
            If Sd1 > dist Then
                Sd1 = dist
                Vm = Sqrt(2 * Sd1 * traceParam.AccPrfl * traceParam.DecPrfl / (traceParam.AccPrfl + traceParam.DecPrfl))

                ttot = (Vm / traceParam.AccPrfl) + (Vm / traceParam.DecPrfl)
            ElseIf Sd1 = dist Then
                ttot = tt1 + tt2
            ElseIf Sd1 < dist Then
                ttot = tt1 + tt2 + (dist - Sd1) / traceParam.VelPrfl
            End If
        Else
            ' Without the profile the estimate is constant speed: distance over velocity.
            ttot = dist / traceParam.VelPrfl
        End If

        ' Adds twice the PosLoopCyc-derived value as margin on the estimated time.
        ttot += 2 * Velp

        'n has to be bigger than channel numbers
        Dim n As Integer = 3
        n = 3

        Dim plog As ModuleScopeLogger.Log_Param

        ReDim plog.ChSrc(n - 1)
        ' Channel order defines Data(0) to Data(2) in the returned trace: reference, feedback,
        ' error.
        plog.ChSrc(0) = ChShowList.PosRefStpMgr
        plog.ChSrc(1) = ChShowList.PosFdb
        plog.ChSrc(2) = ChShowList.PosErr

        plog.SmplCnt = &H1000
        ' Scales the divider with the move time so the 4096 samples cover it, plus 50 percent.
        ' Example: ttot 1.15 gives 1.15*20000*3/4096 = 16.85, rounded up to 17, times 1.5 = 25.5.
        plog.SmplClkDiv = 1.5 * Ceiling(ttot * 20000 * n / plog.SmplCnt)
        plog.SmplPretiger = 20

        ' The capture triggers on the profiled velocity reference leaving the band between -20 and
        ' 20, keeping 20 pre-trigger samples.
        plog.TrigCh = ChShowList.VelRefPrfl
        plog.TrigType = Trig_Type.OutsideRange

        ReDim plog.TrigLevel(1)
        plog.TrigLevel(0) = 20.0
        plog.TrigLevel(1) = -20.0

        SetLog(plog)

        StartTraceTask(Fix(txtDistance.Text * UnitToCnt_P), ModuleTrace.Trace_Mode.Pos)

        XpProgressBarColorBarBorder(pbTimeResponse, Color.Blue)
        XpProgressBarPosition(pbTimeResponse, 0, False)

        ' Setting PositionTrace lets cancelWorking and deactivation stop this run.
        Main.CurrentRunningMode = Main.MotorRunningMode.PositionTrace
    End Sub

    Private Async Sub tcTop_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tcTop.SelectedIndexChanged
        If (Not agent.IsConnected) Then
            If (offlineEmptyCheck()) Then
                Return
            End If
        End If

        Dim tc As TabControl = CType(sender, TabControl)
        Dim tp As TabPage = tabControlSelectedTab(tc)

        Dim vlpKpFF As Object
        ' The feed-forward value is read on every tab change, although only the Other branch uses
        ' it.
        vlpKpFF = Await GetValueAsync(ODList.PrflVelKpFF)

        ControlText(lblDistanceUnit, UnitStr_P)

        ControlText(lblVelocityUnit, UnitStr_V)

        ControlText(lblAccelerationUnit, UnitStr_A)
        ControlText(lblDecelerationUnit, UnitStr_A)

        ' Only the visible tab is refreshed: the gain sets, the auto-calculate slider, or the
        ' feed-forward slider.
        If tp.Equals(tpPositionLoop) Then
            updatePositionLoop()
        ElseIf tp.Equals(tpAutoCalculate) Then
            updateAutoCalculate()
        Else
            Await Task.Factory.StartNew(Sub() TrackBarValue(tbPrflVelKpFF, vlpKpFF))
        End If
    End Sub

    Private Async Sub updateTimeResponse()
        Dim param_vel As Int32 = CInt(Await GetValueAsync(ODList.Spd_D))
        Dim param_acc As Int32 = CInt(Await GetValueAsync(ODList.Acc_D))
        Dim param_dec As Int32 = CInt(Await GetValueAsync(ODList.Dec_D))

        Dim totRev As Single = 0

        'ControlFunciton = 6 : System starts from Discrete Parameters
        If (Revisions.ControlFunction > 5) Then
            totRev = (Await GetValueAsync(ODList.Factor_P_Output_D)) /
                         (Await GetValueAsync(ODList.Sensor_E))
        Else
            totRev = CSng(Await GetValueAsync(ODList.SensorRead_E))
        End If

        ' The boxes show the drive's stored motion parameters converted to display units with
        ' three decimals.
        ControlText(txtDistance, (totRev * CntToUnit_P).ToString("F3"))
        ControlText(txtVelocity, (param_vel * CntToUnit_V).ToString("F3"))
        ControlText(txtAcceleration, (param_acc * CntToUnit_A).ToString("F3"))
        ControlText(txtDeceleration, (param_dec * CntToUnit_A).ToString("F3"))
    End Sub

    Private Async Sub updatePositionLoop()
        Dim t1 As Task(Of Object)
        Dim t2 As Task(Of Object)
        Dim t3 As Task(Of Object)
        Dim t4 As Task(Of Object)
        Dim t5 As Task(Of Object)

        ' Set i is read at offsets of i * 256 from the first set's addresses, so the second and
        ' third sets must sit 256 and 512 above it. All five reads are requested before any is
        ' awaited.
        For i As Int32 = 0 To PosGain.Count - 1
            t1 = GetValueAsync(ODList.PosKp1 + i * 256)
            t2 = GetValueAsync(ODList.PosKi1 + i * 256)
            t3 = GetValueAsync(ODList.PosIKp1 + i * 256)
            t4 = GetValueAsync(ODList.PosIKi1 + i * 256)
            t5 = GetValueAsync(ODList.PosIKd1 + i * 256)

            PosGain(i).PosKp = CSng(Await t1)
            PosGain(i).PosKi = CSng(Await t2)
            PosGain(i).PosIKp = CSng(Await t3)
            PosGain(i).PosIKi = CSng(Await t4)
            PosGain(i).PosIKd = CSng(Await t5)

            ' Only the set matching gainIndex is shown; the others are just cached in PosGain.
            If gainIndex = i Then
                ControlText(txtPosIKp, CStr(PosGain(i).PosIKp))
                ControlText(txtPosIKi, CStr(PosGain(i).PosIKi))
                ControlText(txtPosIKd, CStr(PosGain(i).PosIKd))

                ControlText(txtPosKp, CStr(PosGain(i).PosKp))
                ControlText(txtPosKi, CStr(PosGain(i).PosKi))

                ComboBoxSelectedIndex(cbbGainSet, i)
            End If
        Next

    End Sub

    Private Async Sub updateAutoCalculate()
        Dim t1 As Task(Of Object) = GetValueAsync(ODList.PosFreq)
        Dim t2 As Task(Of Object) = GetValueAsync(ODList.PosBdwi)

        Dim t3 As Task(Of Object) = GetValueAsync(ODList.PosKp1)
        Dim t4 As Task(Of Object) = GetValueAsync(ODList.PosKp2)
        Dim t5 As Task(Of Object) = GetValueAsync(ODList.PosKp3)

        posFreqSet = CSng(Await t1)
        posFreqMax = CSng(Await t2)
        '
        ' update & calculate
        '
        Dim max As Single
        max = 10 ^ posFreqMax

        ' The slider is set only when the stored frequency lies between 0 and the maximum.
        ' Example: posFreqSet 25 with max 100 gives 25 percent.
        If max > 0 Then
            If (posFreqSet >= 0 AndAlso posFreqSet <= max) Then 'validate 
                ' known posFreqSet, calculate percentage
                Dim nPercent As Int32 = posFreqSet / max * 100
                If (nPercent >= 0 AndAlso nPercent <= 100) Then
                    tbAcValue = nPercent
                    TrackBarValue(tbAutoCalculate, nPercent)
                    ControlEnabled(tbAutoCalculate, True)
                End If

                ' Recomputes the suggested gain from the recovered percentage, even when the
                ' percentage check above fails.
                AutoTuner()
            End If
        End If

        '
        ' To the Right of the text boxes.
        '
        ControlText(txt1stPosKp, CStr(Await t3))
        ControlText(txt2ndPosKp, CStr(Await t4))
        ControlText(txt3rdPosKp, CStr(Await t5))
    End Sub

    ''' <summary>
    ''' A value type, so the PosGain(gainIndex).Field assignments change the array element in place.
    ''' </summary>
    Public Structure Gain_Set
        Public PosKp As Single
        Public PosKi As Single
        Public PosIKp As Single
        Public PosIKi As Single
        Public PosIKd As Single
    End Structure

End Class
