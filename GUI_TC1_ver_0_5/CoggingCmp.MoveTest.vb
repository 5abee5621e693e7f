' Runs a cogging measurement. The start handler checks the move inputs, converts them to counts,
' turns the motor on in profile-position mode and commands one move of moveCnt counts. Timer1 then
' samples the CoggingCompensation_Theta angle, the current feedback and the position. Each torque
' sample goes into a per-degree bin in CoggingPointsArr, and the chart is redrawn from the 360 bin
' averages. The timer starts only after the motor-on event fires and startPos is read, because
' progress is measured from that position. recordMotorParameter stores and restores the drive
' settings that the test overwrites.
Imports ComLib
Imports System.Math
Imports System.IO.Ports
Imports ComLib.ModuleUnit
Imports GUI_TC1_ver_0_5.Main
Imports System.Windows.Forms.DataVisualization.Charting
Imports ComLib.CircularMotion
Partial Public Class CoggingCmp
    Inherits System.Windows.Forms.Form
    Implements IActivate

    ''' <summary>
    ''' Groups the order, amp, phase and shiftFactor TextBoxes that make up one entry's inputs.
    ''' </summary>
    Public Structure Cogging_Type
        Dim order As TextBox
        Dim amp As TextBox
        Dim phase As TextBox
        Dim shiftFactor As TextBox
    End Structure

    Private Sub btnStart_Click(sender As Object, e As EventArgs) Handles btnStart.Click
        ' Calls back through Invoke when raised off the UI thread, because the checks and control
        ' changes below touch the form.
        If Me.InvokeRequired Then
            Invoke(New Action(Of Object, EventArgs)(AddressOf btnStart_Click), sender, e)
        Else
            ' The test cannot start while the motor is running; the user must turn it off first.
            If ModuleMotorControl.motorOperationFlag = True Then
                ShowWarning(Me, Main.WarningStr_MotorOffTryAgain, True, "Warning")
                Return
            Else
                rbChecked(rbNone, True)
                ControlEnabled(btnStart, False)
                tabControlSelectedIndexSet(tbcChart, 0)
                Main.CurrentRunningMode = Main.MotorRunningMode.CoggingTest
            End If
        End If
        ' The test runs on a background task so the waits and sleeps below do not freeze the form.
        Task.Factory.StartNew(Async Function()
                                  '#### Initial motor ####
                                  ControlEnabled(tlpTest, False)
                                  ControlEnabled(btnAbort, True)
                                  ControlEnabled(pnlParameter, False)


                                  chartSeriesClear(Me.ChartCogging, 0)
                                  chartSeriesClear(Me.ChartCogging, 2)
                                  CheckBoxChecked(chkResult, False)

                                  ' Each bin holds the torque samples for one degree, so clearing
                                  ' them keeps data from a previous run out of the averages.
                                  For i = 0 To CoggingPointsArr.Length - 1
                                      CoggingPointsArr(i).clear()
                                  Next

                                  If Not IsNumeric(txtMoveLength.Text) OrElse Not IsNumeric(txtAcceleration.Text) OrElse Not IsNumeric(txtMoveVelocity.Text) Then
                                      ShowWarning(Me, "Move length, acceleration and velocity must be numbers.", True, "Warning")
                                      disableTextboxes(False)
                                      Exit Function
                                  End If
                                  ' Position and velocity are rounded to the nearest count, while
                                  ' acceleration is truncated with Fix, so 2.7 counts becomes 2.
                                  moveCnt = Round(CDbl(txtMoveLength.Text) * UnitToCnt_P)
                                  Debug.WriteLine("movement = " & moveCnt)
                                  accCnt = Fix(CDbl(txtAcceleration.Text) * UnitToCnt_A)
                                  vmCnt = Round(CDbl(txtMoveVelocity.Text) * UnitToCnt_V)
                                  '=======================check zero move=========================================

                                  If moveCnt = 0 Then
                                      ' Reached when the length rounds to zero counts, for example
                                      ' anything under half a count, since there would be nothing
                                      ' to measure.
                                      ShowWarning(Me, "Move length is zero.", True, "Warning")
                                      disableTextboxes(False)
                                      Exit Function
                                  End If
                                  '=======================Motor On=================================================
                                  RemoveHandler ModuleMotorControl.MotorOnStatus, AddressOf motorOnStatusHandler
                                  ' Removing the handler before adding it leaves a single
                                  ' subscription even if a previous run left one attached.
                                  ' Resetting the event means only a signal from this run releases
                                  ' the wait.
                                  AddHandler ModuleMotorControl.MotorOnStatus, AddressOf Me.motorOnStatusHandler
                                  motorOnEvent.Reset()
                                  ' The limits are written before MotorOn. Deceleration reuses
                                  ' accCnt, so the profile speeds up and slows down at the same
                                  ' rate.
                                  agent.Write(ODList.MaxVelocity, vmCnt, False)

                                  agent.Write(ODList.MaxAcceleration, accCnt, False)
                                  agent.Write(ODList.MaxDeceleration, accCnt, False)


                                  MotorOn(ModeOfOperation.ProfilePosition, False)


                                  ' Waits up to 3 s for motorOnStatusHandler to signal; on timeout
                                  ' the test is aborted.
                                  Dim waitResult As Boolean = motorOnEvent.WaitOne(3000)
                                  If waitResult = True Then
                                      Threading.Thread.Sleep(400)
                                      ' Progress is measured from this position, read before the
                                      ' move command.
                                      startPos = Await GetValueAsync(ODList.PositionActualValue)
                                      RunPos(CInt(Round(moveCnt)), True)
                                      currentPos = startPos
                                      ' targetPos is in user units, while startPos and currentPos
                                      ' are counts, so Timer1_Tick converts the difference with
                                      ' CntToUnit_P before comparing.
                                      targetPos = CDbl(txtMoveLength.Text)
                                      ' timeCount starts at 0 so the tick handler records samples;
                                      ' a value of -1 stops recording.
                                      timerMax = -1
                                      timeCount = 0
                                      Threading.Thread.Sleep(1000)
                                      timerEnable(Timer1, True)
                                  Else
                                      btnAbort_Click(Nothing, Nothing)
                                  End If
                                  ' The handler is detached on both paths, so later motor-on
                                  ' events no longer reach this run.
                                  RemoveHandler ModuleMotorControl.MotorOnStatus, AddressOf motorOnStatusHandler
                              End Function)
    End Sub

    ''' <summary>
    ''' timerDone stays False while the awaits are pending, so a tick that arrives meanwhile is
    ''' skipped instead of overlapping the current one.
    ''' </summary>
    Private Async Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If timerDone Then
            Dim currentDeg, currentTorque As Double
            Dim travelled As Single
            Dim range As Integer
            Dim avePeak, aveDip As Double

            timerDone = False
            ' The three reads are started together and awaited afterwards, so they overlap.
            ' Position is awaited only when the sample is used.
            Task_CoggingCompensation_Theta = GetValueAsync(ODList.CoggingCompensation_Theta)
            Task_CurFdb = GetValueAsync(ODList.CurrentModeFeedback)
            Task_PosFdb = GetValueAsync(ODList.PositionActualValue)

            currentDeg = Await Task_CoggingCompensation_Theta
            currentTorque = Await Task_CurFdb
            ' Converts radians to whole degrees, e.g. 1.5708 becomes 90, and that value indexes
            ' the 360 bins.
            currentDeg = Round(currentDeg * 180 / 3.1415925F)
            ' Divides the feedback by 1000 and scales it by continuousCurrent, e.g. 250 with
            ' continuousCurrent 4 gives 1.0.
            currentTorque = currentTorque / 1000 * continuousCurrent
            If currentDeg < 360 AndAlso Not timeCount = -1 Then
                currentPos = Await Task_PosFdb
                travelled = Round((currentPos - startPos) * CntToUnit_P, 1)

                ' Clamps overshoot in the direction of the move. For example, with targetPos 10 a
                ' travelled value of 10.3 becomes 10, so the bar stops at 100 %. A negative target
                ' works the same way with the signs reversed.
                If (travelled > 0 AndAlso travelled >= targetPos) OrElse (travelled < 0 AndAlso travelled <= targetPos) Then
                    travelled = targetPos
                End If

                XpProgressBarPosition(pbMoveProgress, Round(travelled / targetPos * 100), False)
                ControlText(pbMoveProgress, Round(travelled) & " / " & targetPos)
                ' Bins the torque by degree; the chart plots each bin's average, so repeated
                ' passes over an angle smooth its curve.
                Me.CoggingPointsArr(CInt(Round(currentDeg))).add(currentTorque, False)
                ' Remove the previous points from the chart.
                Me.ChartCogging.Series(0).Points.Clear()

                ' Add the new points to the chart.
                For i = 0 To 359
                    chartSeriesAddXY(Me.ChartCogging, i, Me.CoggingPointsArr(i).avg(), 0)
                Next

                ' The axis range is the larger magnitude of the max and min, rounded up to a
                ' tenth. For example, max 0.234 and min -0.51 give 0.51, then ceiling of 5.1 is 6,
                ' so the range is 0.6.
                avePeak = Abs(Me.ChartCogging.Series(0).Points.FindMaxByValue().YValues(0))
                aveDip = Abs(Me.ChartCogging.Series(0).Points.FindMinByValue().YValues(0))
                range = Round(Math.Ceiling(Math.Max(avePeak, aveDip) * 10))

                changeChartRange(Me.ChartCogging, Round(range * 0.1, 2), 0)
            End If
            ' Accumulates elapsed milliseconds per tick unless timeCount holds the -1 sentinel.
            If timeCount <> -1 Then
                timeCount += Timer1.Interval
            End If
            timerDone = True
        End If
    End Sub

    ''' <summary>
    ''' With saving True, the five drive values are read concurrently and stored in fields; with
    ''' False, they are written back. As an Async Sub it cannot be awaited, so the fields are set
    ''' only after all the reads finish. Nothing happens when the agent is disconnected.
    ''' </summary>
    Private Async Sub recordMotorParameter(saving As Boolean)
        If agent.IsConnected Then
            If saving = True Then
                Dim Task_LastMotorMode As Task(Of Object) = GetValueAsync(ODList.ModeOfOperation)
                Dim Task_LastTargetPos As Task(Of Object) = GetValueAsync(ODList.CpmTargetPosition)
                Dim Task_LastVelocity As Task(Of Object) = GetValueAsync(ODList.MaxVelocity)
                Dim Task_LastAcceleration As Task(Of Object) = GetValueAsync(ODList.MaxAcceleration)
                Dim Task_LastDeceleration As Task(Of Object) = GetValueAsync(ODList.MaxDeceleration)

                With Me
                    .lastMotorMode = Await Task_LastMotorMode
                    .lastTargetPos = Await Task_LastTargetPos
                    .lastVelocity = Await Task_LastVelocity
                    .lastAcceleration = Await Task_LastAcceleration
                    .lastDeceleration = Await Task_LastDeceleration
                End With
            Else
                agent.Write(ODList.ModeOfOperation, lastMotorMode, False)
                agent.Write(ODList.CpmTargetPosition, lastTargetPos, False)
                ' Mode and target position are always written back; the velocity and acceleration
                ' limits only when the stored value is not Nothing.
                If Not lastVelocity = Nothing Then agent.Write(ODList.MaxVelocity, lastVelocity, False)
                If Not lastAcceleration = Nothing Then agent.Write(ODList.MaxAcceleration, lastAcceleration, False)
                If Not lastDeceleration = Nothing Then agent.Write(ODList.MaxDeceleration, lastDeceleration, False)
            End If
        End If
    End Sub

End Class
