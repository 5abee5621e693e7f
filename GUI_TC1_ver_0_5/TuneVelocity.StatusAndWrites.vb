' Connects the velocity-tuning form to the drive. Status callbacks from the frequency-response
' (Bode) run, the time-response trace and the heartbeat update progress bars, charts and which
' controls are enabled. Text-box edits are written straight to the drive through agent.Write, and
' LostFocus handlers pass the entered values to TextBoxLimiter. Shared state is
' Main.CurrentRunningMode, which WorkingDone resets to Rest when a run ends, and the running flag,
' which keeps HeartBeatHandler from changing the filter tab while enableControls is toggling
' controls.
#Region "Imports"

Imports System.Threading

#End Region ' Imports

Partial Public Class TuneVelocity
    Inherits System.Windows.Forms.Form
    Implements IActivate

#Region "Controls"
#End Region ' Controls

#Region "Class Variables"

#End Region ' Class Variables

#Region "User Interface"

#Region "Plot Related"

    ''' <summary>
    ''' Called with each Bode-plot state. The progress value is capped at 200 before it is shown.
    ''' Cancelled, Done and Fault end the run: each swaps the Start button back to the front,
    ''' re-enables the inputs and marks the motor as resting.
    ''' </summary>
    Private Sub BodePlotStatusHanlder(ByVal sts As ModuleBodePlot.BodePlotSts)
        ControlText(pbBodePlot, CamelCase(sts.FSM.ToString))
        If sts.Progress > 200 Then sts.Progress = 200
        XpProgressBarPosition(pbBodePlot, sts.Progress, False)
        Select Case sts.FSM
            Case ModuleAutoTune.FSMList.Cancelled
                ControlBringToFront(btnBPStart)
                enableControls(True)
                WorkingDone()
            Case ModuleAutoTune.FSMList.Done
                'Bring Start Button to front.
                ControlBringToFront(btnBPStart)
                ControlVisible(tlpFrequencyResponse, True)
                enableControls(True)
                WorkingDone()
            Case ModuleAutoTune.FSMList.Fault

                ControlBringToFront(btnBPStart)
                XpProgressBarColorBarBorder(pbBodePlot, Color.Red)
                ' The state name set two lines up is kept, and the error code is appended to it,
                ' so the bar reads like "Fault, <error>".
                ControlText(pbBodePlot, pbBodePlot.Text & ", " & CamelCase(sts.ErrorCode.ToString))
                enableControls(True)
                WorkingDone()

            ' Complete carries the measured data. Nothing is plotted until every point passes the
            ' check below.
            Case ModuleAutoTune.FSMList.Complete
                'Data check. If not match, show warning and return.
                For i = 0 To sts.Data.Freq.Length - 1
                    ' A point is rejected if its frequency is negative or NaN, or if its gain or
                    ' phase is infinite. On rejection the method returns early without
                    ' enableControls or WorkingDone, so the controls and the running mode keep
                    ' their in-run values.
                    If Not (sts.Data.Freq(i) >= 0 AndAlso Not Single.IsInfinity(sts.Data.Gain(i))) OrElse Single.IsInfinity(sts.Data.Phase(i)) Then
                        ShowWarning(Me, "Data error", True, "Warning")
                        Return
                    End If
                Next

                ' The sweep is kept in the form field so later code can reuse it without a new
                ' measurement.
                bodePlotData = sts.Data

                BodePlotGain(Chart1, bodePlotData.Freq, bodePlotData.Gain, False)
                BodePlotPhase(Chart2, bodePlotData.Freq, bodePlotData.Phase, False)

                ' Find3db is called only after the gain curve is on Chart1, since it works on that
                ' chart.
                Find3db(Chart1, bodePlotData.Freq, bodePlotData.Gain)
                enableControls(True)
                ControlVisible(tlpFRControl, True)
                ChartAnnotationsVisible(Chart1, 2, True)

                WorkingDone()
        End Select
    End Sub

    ''' <summary>
    ''' Handles trace progress keyed on the status text rather than an enum. Progress is capped at
    ''' 100.
    ''' </summary>
    Private Sub TraceStatusHandler(ByVal sts As ModuleTrace.Trace_Status)

        ControlText(pbTrace, sts.Sts)
        If sts.Progress > 100 Then sts.Progress = 100
        XpProgressBarPosition(pbTrace, sts.Progress, False)
        Select Case sts.Sts
            Case "Check Motor Status", "Find Phase OK"
                ControlBringToFront(btnTraceCancel)
            ' Only "Cancel" and "Fault" end the run here. Normal completion is detected from
            ' progress below.
            Case "Cancel", "Fault"
                ControlBringToFront(btnTraceStart)
                enableControls(True)
                WorkingDone()

        End Select
        ' Checked after the Select, so reaching 100 always relabels the bar "Complete" and shows
        ' Start, whatever the status text was.
        If sts.Progress >= 100 Then
            ControlBringToFront(btnTraceStart)
            ControlText(pbTrace, "Complete")

        End If
    End Sub

    ''' <summary>
    ''' Receives finished trace samples. Time values are divided by 1000 for the X axis, e.g. 2500
    ''' becomes 2.5. Y data is passed unchanged.
    ''' </summary>
    Private Sub Trace_Trace_D(ByVal data As ModuleTrace.Trace_Data)
        tracePlotData = data
        Dim FakeTime(data.Time.Count - 1) As Single
        For i = 0 To FakeTime.Count - 1
            FakeTime(i) = data.Time(i) / 1000.0
            Console.WriteLine()
        Next

        ' Whether earlier values are also drawn follows the chkShowPreValue checkbox state at the
        ' moment the data arrives.
        PlotTraceXY(Chart3, FakeTime, data.Data, PlotType.Velocity, False, chkShowPreValue.Checked)

        ControlVisible(tlpTRControl, True)
        enableControls(True)
        WorkingDone()

    End Sub

    ''' <summary>
    ''' Enables the first count filter rows and disables the rest. For example, count 2 with three
    ''' rows enables rows 0 and 1 and disables row 2. A count of 0 or less disables every row.
    ''' </summary>
    Private Sub FilterControl(ByVal count As Integer)

        For i = 0 To Filter.Count - 1
            If i < count Then
                Filter(i).Type.Enabled = True
                Filter(i).Freq.Enabled = True
                Filter(i).Damping.Enabled = True
            Else
                Filter(i).Type.Enabled = False
                Filter(i).Freq.Enabled = False
                Filter(i).Damping.Enabled = False
            End If

        Next

    End Sub

    ''' <summary>
    ''' Re-invokes itself on the UI thread when needed, because it reads and clicks controls.
    ''' </summary>
    Private Sub cancelWorking(ByVal tp As TabPage)
        If InvokeRequired Then
            Invoke(New Action(Of TabPage)(AddressOf cancelWorking), tp)
        Else

            ' Acts only when the running mode is 6, 7 or 8. Any other mode returns without
            ' cancelling.
            If Main.CurrentRunningMode < 6 OrElse Main.CurrentRunningMode > 8 Then
                Return
            End If

            If tp.Equals(tpAutoTune) Then
                ' BringToFront moves a control to index 0 of its parent, so a cancel button at
                ' Controls(0) means that tab's run is in progress. Its click handler is then
                ' called directly.
                If pnlAutoTune.Controls(0).Equals(btnATCancel) Then
                    btnATCancel_Click(btnATCancel, Nothing)
                    Main.CurrentRunningMode = Main.MotorRunningMode.Rest
                End If
            ElseIf tp.Equals(tpFrequencyResponse) Then
                If pnlBodePlot.Controls(0).Equals(btnBPCancel) Then
                    btnBPCancel_Click(btnBPCancel, Nothing)
                    Main.CurrentRunningMode = Main.MotorRunningMode.Rest
                End If
            ElseIf tp.Equals(tpTimeResponse) Then
                If pnlTrace.Controls(0).Equals(btnTraceCancel) Then
                    btnTraceCancel_Click(btnTraceCancel, Nothing)
                    Main.CurrentRunningMode = Main.MotorRunningMode.Rest
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marshals to the UI thread before resetting the shared running mode, because the status
    ''' handlers may call it from another thread.
    ''' </summary>
    Private Sub WorkingDone()
        If InvokeRequired Then
            Invoke(New Action(AddressOf WorkingDone))
        Else
            Main.CurrentRunningMode = Main.MotorRunningMode.Rest
        End If
    End Sub

    ''' <summary>
    ''' Linear interpolation of DB at frequency F over Freq, which must be ascending with at least
    ''' two points. Values outside the range are extrapolated from the two end points. Example: with
    ''' Freq {10,20,40} and DB {0,-2,-6}, F=30 picks the segment 20–40 and returns -2 + (-4/20)*10 =
    ''' -4. F=50 uses the same end segment and gives -8.
    ''' </summary>
    Private Function getMagnitue(ByVal F As Single, ByVal Freq() As Single, ByVal DB() As Single) As Double
        Dim x1 As Double
        Dim x2 As Double
        Dim y1 As Double
        Dim y2 As Double
        Dim j As Integer
        Dim i As Integer
        j = UBound(Freq)
        i = 0
        Dim tmpBool As Boolean
        tmpBool = False

        If (F >= Freq(UBound(Freq))) Then
            x2 = Freq(UBound(Freq))
            x1 = Freq(UBound(Freq) - 1)
            y2 = DB(UBound(Freq))
            y1 = DB(UBound(Freq) - 1)
            tmpBool = True

        End If
        If (F <= Freq(0)) Then
            x2 = Freq(1)
            x1 = Freq(0)
            y2 = DB(1)
            y1 = DB(0)
            tmpBool = True
        End If

        ' Finds the first segment whose upper frequency exceeds F.
        If tmpBool = False Then

            For i = 0 To UBound(Freq) - 1
                If F < Freq(i + 1) Then
                    x2 = Freq(i + 1)
                    x1 = Freq(i)
                    tmpBool = True
                    y2 = DB(i + 1)
                    y1 = DB(i)
                    Exit For

                End If
            Next
        End If

        getMagnitue = y1 + (y2 - y1) / (x2 - x1) * (F - x1)


    End Function

#End Region ' Plot Related

#Region "Enable Related"

    Private Sub TopControlsEnabled(ByVal enableOrNot As Boolean)
        ControlEnabled(tpVelocityLoopGain, enableOrNot)
        ControlEnabled(tpAutoCalculate, enableOrNot)
        ControlEnabled(tpFilter, enableOrNot)
        ControlEnabled(tpAdvanced, enableOrNot)

    End Sub

    Private Sub BottomControlsEnabled(ByVal enable As Boolean)
        ControlEnabled(txtDistanceLimit, enable)
        ControlEnabled(txtATVelocityLimit, enable)
        ControlEnabled(txtAccelerationLimit, enable)
        ControlEnabled(tbAutoTune, enable)
        ControlEnabled(txtTestVelocity, enable)
        ControlEnabled(txtFrequencyStart, enable)
        ControlEnabled(txtFrequencyEnd, enable)
        ControlEnabled(tbSampleCount, enable)
        ControlEnabled(cbbWaveType, enable)
        ControlEnabled(txtTRVelocityLimit, enable)
        ControlEnabled(txtFrequency, enable)
    End Sub

    ''' <summary>
    ''' Sets running while the controls change so HeartBeatHandler cannot override the filter tab in
    ''' the middle of the update.
    ''' </summary>
    Private Sub enableControls(ByVal enable As Boolean)
        running = True
        TopControlsEnabled(enable)
        BottomControlsEnabled(enable)
        running = False
    End Sub

    Private Sub HeartBeatHandler(ByVal data As ModuleHeartBeat.HbData)
        If running Then
            Return
        End If
        ' When bit 2 of STW is set, the filter tab is disabled. When it is clear, the tab is
        ' enabled.
        ControlEnabled(tpFilter, IIf(GetBit(data.STW, 2), 0, 1))

    End Sub

#End Region ' Enable Related

#Region "Control Handlers"

    Private Sub txtVelKpAI_TextChanged(sender As Object, e As EventArgs)

        ' Convert.ToSingle throws FormatException on empty or non-numeric text, so the write
        ' happens only for parseable input.
        agent.Write(CType(&H323B00UI, ComLib.ODList), Convert.ToSingle(txtVelKpAI.Text), False)

    End Sub

    Private Sub txtVelKpVI_TextChanged(sender As Object, e As EventArgs)

        agent.Write(CType(&H323A00UI, ComLib.ODList), Convert.ToSingle(txtVelKpVI.Text), False)
    End Sub

    Private Sub txtVelKp_TextChanged(sender As Object, e As EventArgs)

        ' The text is stored in the gain set chosen by gainIndex, and the index moves the written
        ' entry in steps of &H100. For example, gainIndex 1 writes &H325106.
        VelGain(gainIndex).VelKp = (txtVelKp.Text)
        agent.Write(CType(&H325006L + gainIndex * &H100, ComLib.ODList), Convert.ToSingle(VelGain(gainIndex).VelKp), False)

    End Sub

    Private Sub txtVelKi_TextChanged(sender As Object, e As EventArgs)
        VelGain(gainIndex).VelKi = (txtVelKi.Text)
        agent.Write(CType(&H325007L + Me.gainIndex * &H100, ComLib.ODList), Convert.ToSingle(VelGain(Me.gainIndex).VelKi), False)


    End Sub

    Private Sub txtFilterFrequency_TextChanged1(sender As Object, e As EventArgs)
        ' The filter handlers pass the raw text to agent.Write, then call SimulateLine to redraw
        ' the simulated response with the new value.
        agent.Write(CType(&H324100UI, ComLib.ODList), txt1stFrequency.Text, False)
        SimulateLine()

    End Sub

    Private Sub txt2ndFrequency_TextChanged(sender As Object, e As EventArgs)
        agent.Write(CType(&H324400UI, ComLib.ODList), txt2ndFrequency.Text, False)
        SimulateLine()
    End Sub

    Private Sub txt3rdFrequency_TextChanged(sender As Object, e As EventArgs)
        agent.Write(CType(&H324700UI, ComLib.ODList), txt3rdFrequency.Text, False)
        SimulateLine()
    End Sub

    Private Sub txtFilterDamping1_TextChanged(sender As Object, e As EventArgs)
        agent.Write(CType(&H324200UI, ComLib.ODList), txt1stDamping.Text, False)
        SimulateLine()
    End Sub

    Private Sub txt1stDamping_LostFocus(sender As Object, e As EventArgs)
        ' The damping, depth and GS factor boxes all use the same limiter arguments, 0 and 1.
        TextBoxLimiter(txt1stDamping, False, True, 0, 1)
    End Sub

    Private Sub txtFilterDamping2_TextChanged(sender As Object, e As EventArgs)
        agent.Write(CType(&H324500UI, ComLib.ODList), txt2ndDamping.Text, False)
        SimulateLine()
    End Sub

    Private Sub txt2ndDamping_LostFocus(sender As Object, e As EventArgs)
        TextBoxLimiter(txt2ndDamping, False, True, 0, 1)
    End Sub

    Private Sub txtFilterDamping3_TextChanged(sender As Object, e As EventArgs)
        agent.Write(CType(&H324800UI, ComLib.ODList), txt3rdDamping.Text, False)
        SimulateLine()
    End Sub

    Private Sub txt3rdDamping_LostFocus(sender As Object, e As EventArgs)
        TextBoxLimiter(txt3rdDamping, False, True, 0, 1)

    End Sub
    Private Sub txtFilterDepth1_TextChanged(sender As Object, e As EventArgs)
        agent.Write(CType(&H324A01UI, ComLib.ODList), txt1stDepth.Text, False)
        SimulateLine()
    End Sub

    Private Sub txt1stDepth_LostFocus(sender As Object, e As EventArgs)
        TextBoxLimiter(txt1stDepth, False, True, 0, 1)

    End Sub

    Private Sub txtFilterDepth2_TextChanged(sender As Object, e As EventArgs)
        agent.Write(CType(&H324A02UI, ComLib.ODList), txt2ndDepth.Text, False)
        SimulateLine()
    End Sub

    Private Sub txt2ndDepth_LostFocus(sender As Object, e As EventArgs)
        TextBoxLimiter(txt2ndDepth, False, True, 0, 1)

    End Sub

    Private Sub txtFilterDepth3_TextChanged(sender As Object, e As EventArgs)
        agent.Write(CType(&H324A03UI, ComLib.ODList), txt3rdDepth.Text, False)
        SimulateLine()
    End Sub

    Private Sub txt3rdDepth_LostFocus(sender As Object, e As EventArgs)
        TextBoxLimiter(txt3rdDepth, False, True, 0, 1)

    End Sub
    Private Sub txtDistanceLimit_LostFocus(sender As Object, e As EventArgs)
        ' The upper argument scales the pole pitch by the position unit factor and 10.
        TextBoxLimiter(txtDistanceLimit, False, True, 1, polePitch * CntToUnit_P * 10)

    End Sub

    Private Sub txtATVelocityLimit_LostFocus(sender As Object, e As EventArgs)
        ' ">0" is passed as the lower argument. The upper argument is velApp converted to display
        ' velocity units.
        TextBoxLimiter(txtATVelocityLimit, False, True, ">0", velApp * CntToUnit_V)
    End Sub

    Private Sub txtAccelerationLimit_LostFocus(sender As Object, e As EventArgs)
        TextBoxLimiter(txtAccelerationLimit, False, True, ">0", qckStopDec * CntToUnit_A)
    End Sub

    Private Sub txtTestVelocity_TextChanged(sender As Object, e As EventArgs)

        ' When the first velocity display unit is selected, the value is rounded up to a whole
        ' number. For example, "12.3" becomes "13", and Val turns non-numeric text into "0".
        If UnitStr_V = UnitShowing_Velocity(0) Then
            ControlText(txtTestVelocity, CStr(Math.Ceiling(Val(txtTestVelocity.Text))))
        End If
    End Sub

    Private Sub txtTestVelocity_LostFocus(sender As Object, e As EventArgs)
        TextBoxLimiter(txtTestVelocity, False, True, ">0", velApp * CntToUnit_V)
    End Sub

    Private Sub txtFrequencyStart_LostFocus(sender As Object, e As EventArgs)
        ' The start and end frequency boxes bound each other through their current text. The end
        ' frequency is also bounded above by half of PWMFrequency.
        TextBoxLimiter(txtFrequencyStart, False, False, 0, txtFrequencyEnd.Text)
    End Sub

    Private Sub txtFrequencyEnd_LostFocus(sender As Object, e As EventArgs)
        TextBoxLimiter(txtFrequencyEnd, False, False, txtFrequencyStart.Text, PWMFrequency / 2)

    End Sub


    Private Sub txtTRVelocityLimit_TextChanged(sender As Object, e As EventArgs)
        If UnitStr_V = UnitShowing_Velocity(0) Then
            ControlText(txtTRVelocityLimit, CStr(Math.Ceiling(Val(txtTRVelocityLimit.Text))))
        End If
    End Sub

    Private Sub txtTRVelocityLimit_LostFocus(sender As Object, e As EventArgs)
        TextBoxLimiter(txtTRVelocityLimit, False, True, ">0", velApp * CntToUnit_V)

    End Sub


    Private Sub txtFrequency_LostFocus(sender As Object, e As EventArgs)
        ' Uses the same half-PWMFrequency upper argument as the sweep end, with 1 as the lower
        ' argument.
        TextBoxLimiter(txtFrequency, False, False, 1, PWMFrequency / 2)

    End Sub

    Private Sub txtGSFactor_TextChanged(sender As Object, e As EventArgs)
        agent.Write(CType(&H325900UI, ComLib.ODList), txtGSFactor.Text, False)
    End Sub

    Private Sub txtGSFactor_LostFocus(sender As Object, e As EventArgs)
        TextBoxLimiter(txtGSFactor, False, True, 0, 1)
    End Sub

    ''' <summary>
    ''' Each Recover method blocks its calling thread for one second, then atomically clears
    ''' HitRecover before re-enabling its button.
    ''' </summary>
    Private Sub RecoverATCancel()
        Thread.Sleep(1000)
        Interlocked.Exchange(HitRecover, False)
        ControlEnabled(btnATCancel, True)
    End Sub

    Private Sub RecoverATStart()
        Thread.Sleep(1000)
        Interlocked.Exchange(HitRecover, False)
        ControlEnabled(btnATStart, True)
    End Sub

    Private Sub RecoverBPCancel()
        Thread.Sleep(1000)
        Interlocked.Exchange(HitRecover, False)
        ControlEnabled(btnBPCancel, True)
    End Sub

    Private Sub RecoverBPStart()
        Thread.Sleep(1000)
        Interlocked.Exchange(HitRecover, False)
        ControlEnabled(btnBPStart, True)
    End Sub

    Private Sub RecoverTraceCancel()
        Thread.Sleep(1000)
        Interlocked.Exchange(HitRecover, False)
        ControlEnabled(btnTraceCancel, True)
    End Sub

    Private Sub RecoverTraceStart()
        Thread.Sleep(1000)
        Interlocked.Exchange(HitRecover, False)
        ControlEnabled(btnTraceStart, True)
    End Sub

#End Region

#End Region ' User Interface

End Class
