' Handles the Scope form's button clicks: starting and stopping scope recording, switching the
' motor on and off, sending run and reverse targets, driving the drive's script, collapsing the
' scope panel, and issuing profile-position moves. Start recording builds channel and chart
' descriptions and raises ChangeCh and Set_Chart. It then either sets up ModuleScopeLogger for a
' triggered Normal capture, or starts heartbeat streaming plus a ChkHBData task for Rolling and
' Scroll. The stop handler undoes whichever branch matches cbbScopeType.Text, which it reads again
' at that point. Motion handlers turn text-box values into counts with the UnitToCnt factors,
' write profile objects through agent.Write, then call ModuleMotorControl. The position-profile
' buttons share PPmovingType, targetReach, movingTarget, targetA, targetB and timeCount with
' targetReachFlag_handler, which they hook onto ModuleHeartBeat.HeartBeat.
Imports GUI_TC1_ver_0_5.Scope_Chart
Imports System.Threading
Imports ComLib

Partial Public Class Scope
    Inherits Form

    Private Sub btnStartRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartRecord.Click
        '-- start record
        Dim _btn As Button = sender
        ' The button stays disabled for the whole setup, so a second click cannot start a second
        ' recording while this one is being configured.
        _btn.Enabled = False

        ' Counts the eight channel combos whose selection is not index 0; the single-line If keeps
        ' Next on the following line as the loop end.
        Dim _nCh As Integer = 0 : For i = 0 To 7 : If cbbChannels(i).SelectedIndex <> 0 Then _nCh += 1
        Next
        ' With no channel chosen, the handler re-enables the button and leaves before the
        ' recording flag or any chart state is touched.
        If _nCh = 0 Then _btn.Enabled = True : Exit Sub

        '=== Set Chart =================
        '-- Change Channel Name and Unit Type
        Interlocked.Exchange(recording, True)
        ' The loop below pairs Ch_List(i) with the i-th selected combo index, so Ch_List must hold
        ' one entry per selected combo, in the same order.
        Dim _ctl(Ch_List.Count - 1) As Control_Type
        Dim _selNo As New List(Of Integer)
        For i = 0 To 7 : If cbbChannels(i).SelectedIndex <> 0 Then _selNo.Add(i)
        Next
        For i As Int16 = 0 To Ch_List.Count - 1
            With _ctl(i)
                .Ch_Index = _selNo(i)
                .Ch_Name = HbDataSource(Ch_List(i))
                ' The unit type comes from the ChTable row that GetChSrcIdx finds for this
                ' channel's source, not from the combo index.
                .UnitType = ChTable(GetChSrcIdx(Ch_List(i))).UnitType
                .CntUnit = 1
            End With
        Next
        ' Listeners get the new channel names and units before Set_Chart changes the axes.
        RaiseEvent ChangeCh(_ctl)
        '-- Set Chart Multiple Y axis
        Dim _ct As New Chart_Type
        ' One sample period multiplied by the sample count and scaled by 1,000,000; for example, a
        ' rate of 1000 and a count of 500 give 0.001 * 500 * 1,000,000 = 500,000. The text values
        ' convert implicitly.
        Dim _LogSampleTime As Single = 1 / CDbl(cbbSampleRate.Text) * cbbSampleCount.Text * 1000000UI

        With _ct.Xaxis
            ' The scope-type index is stored directly as the rolling mode, so the order of the
            ' combo items matters.
            .Rolling = cbbScopeType.SelectedIndex
            .LogTime = _LogSampleTime
            ' One sample period with the same 1,000,000 scaling; a rate of 1000 gives 1000.
            .Interval = 1 / CDbl(cbbSampleRate.Text) * 1000000UI
            .Xmax = 1000
            .Xmin = -1000
        End With
        With _ct.Yaxis
            .AutoScale = True
            .Precision = 3
            .Ymax = 1000
            .Ymin = -1000
        End With
        RaiseEvent Set_Chart(_ct)
        '================================
        If cbbScopeType.Text = "Normal" Then
            '-- Start Log
            Dim _logP As ModuleScopeLogger.Log_Param

            ' One source entry per channel in Ch_List, copied in list order.
            ReDim _logP.ChSrc(Ch_List.Count - 1)
            For i = 0 To Ch_List.Count - 1 : _logP.ChSrc(i) = Ch_List(i) : Next

            ' For example, a rate of 1000 gives 20000 / 1000 = 20; the text must be a nonzero
            ' number or the conversion fails.
            _logP.SmplClkDiv = 20000 / CDbl(cbbSampleRate.Text)
            _logP.SmplCnt = cbbSampleCount.Text
            _logP.TrigType = cbbTriggerType.SelectedIndex
            _logP.TrigCh = cbbTriggerChannel.SelectedIndex
            ' Pre-trigger samples are a percentage of the count; 1000 samples with the track bar
            ' at 25 give 1000 * 0.25 = 250.
            _logP.SmplPretiger = cbbSampleCount.Text * (tbPreTrigger.Value / 100)
            '--- set trigger level 
            ReDim _logP.TrigLevel(1)
            ' Both trigger levels convert implicitly from the two text boxes, so non-numeric text
            ' throws here, after the chart events have already fired.
            _logP.TrigLevel(0) = Txt_TrigLvl(0).Text
            _logP.TrigLevel(1) = Txt_TrigLvl(1).Text
            ' Parameters are set and the buffer is sized to SmplCnt samples per channel before
            ' Start_Log, so logging starts with a buffer that matches the capture.
            ModuleScopeLogger.Set_Param(_logP)
            Data_Buf_Ini(_logP.SmplCnt, Ch_List.Count, Ch_List)
            ModuleScopeLogger.Start_Log(chkAutoLog.Checked)
            ' The undone list is rebuilt from the Tag of every current plot, so each existing plot
            ' waits for the new record.
            UndoneList.Clear()
            '-- load response record in to undone list
            For i = 0 To PlotList.Count - 1 : UndoneList.Add(PlotList(i).Tag)
            Next
        ElseIf cbbScopeType.Text = "Rolling" OrElse cbbScopeType.Text = "Scroll" Then
            ' The buffer holds 0.15 of a second's worth of samples, rounded up; a rate of 1000
            ' gives 150 and a rate of 10 gives 2.
            Data_Buf_size = Math.Ceiling(0.15 * cbbSampleRate.Text)
            Data_Buf_Ini(Data_Buf_size, Ch_List.Count, Ch_List)

            ' All eight combo indices are passed, including unselected ones at 0, along with the
            ' sample period in ms; a rate of 1000 gives 1 ms.
            ModuleHeartBeat.StartRecording({cbbCh1.SelectedIndex, cbbCh2.SelectedIndex, _
                                            cbbCh3.SelectedIndex, cbbCh4.SelectedIndex, _
                                            cbbCh5.SelectedIndex, cbbCh6.SelectedIndex, _
                                            cbbCh7.SelectedIndex, cbbCh8.SelectedIndex}, _
                                            1 / CDbl(cbbSampleRate.Text) * 1000)   'Timing: ms

            ' ChkHBData runs as a background task; the stop handler clears ChkHBData_Flag for this
            ' mode.
            Task.Factory.StartNew(AddressOf ChkHBData)
            tslScopeStatusValue.Text = "Recording"
        End If
        ' Scope settings are locked while recording and are unlocked again by the stop handler.
        Scope_Ctrls_Enable(False)
        '-- reset PP mode dwell time
        If (1 / CDbl(cbbSampleRate.Text) * 1000) > dwellTime Then
            ' The dwell time is raised to at least one sample period; a rate of 200 gives 5 ms, so
            ' a dwell time of 3 becomes 5.
            dwellTime = 1 / CDbl(cbbSampleRate.Text) * 1000
            ' The text is set through ModuleCrossThreads, which keeps the UI update on a
            ' cross-thread-capable path.
            ModuleCrossThreads.ControlText(txtPPDwellTime, CStr(dwellTime))
        End If
        _btn.Enabled = True
        ' Puts the stop button on top of the start button, so the pair acts as one toggle.
        ModuleCrossThreads.ControlBringToFront(btnStopRecord)
    End Sub
    Private Sub btnStopRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStopRecord.Click
        '-- stop record
        Dim _btn As Button = sender
        ' The stop button is disabled until teardown finishes, which keeps a repeated click from
        ' running it twice.
        _btn.Enabled = False
        ' The recording flag is cleared first, before any logger or heartbeat teardown.
        Interlocked.Exchange(recording, False)
        ' The branch chosen must match the one used at start; the scope-type combo is locked while
        ' recording, so its text is unchanged.
        If cbbScopeType.Text = "Normal" Then
            '- Stop log
            ModuleScopeLogger.Stop_Log()
        ElseIf cbbScopeType.Text = "Rolling" OrElse cbbScopeType.Text = "Scroll" Then
            '- Stop timing
            ChkHBData_Flag = False
            ' Replaces the heartbeat channel set with a one-element default array and sets the
            ' period to 100, ending the streaming set up at start.
            ModuleHeartBeat.SetHbChannels(New ModuleHeartBeat.ChShowList(0) {})
            ModuleHeartBeat.SetHbPeriod(100)
        End If
        tslScopeStatusValue.Text = "Stop"
        Scope_Ctrls_Enable(True)
        ' Raised after the controls are re-enabled, so listeners see the form in its stopped
        ' state.
        RaiseEvent ScopeStop()
        _btn.Enabled = True
        ModuleCrossThreads.ControlBringToFront(btnStartRecord)
    End Sub

    '=== Motor control ===============================================
    Private Sub MotorON_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMotorON.Click
        Dim _btn As Button = sender
        ' The button caption is the only on/off state here; each branch flips it and mirrors it to
        ' TrialRun.
        If _btn.Text = "Motor ON" Then 'motor on
            _btn.Enabled = False
            ' Switches on in the current control mode; resetting PPmovingType to Null means no
            ' repeating profile move carries over.
            ModuleMotorControl.MotorOn(MD.CtrlMode, False)
            PPmovingType = PPmoveType.Null
            _btn.Enabled = True
            _btn.Text = "Motor OFF"
            TrialRun.ChangeBtnText("Motor OFF")
        Else
            _btn.Enabled = False
            ModuleMotorControl.MotorOff(True)
            ' Switching off also stops the dwell timer, so a repeating position move is not
            ' resumed.
            timerEnable(timerPPmodeDwellTime, False)
            _btn.Enabled = True
            _btn.Text = "Motor ON"
            TrialRun.ChangeBtnText("Motor ON")
        End If
    End Sub
    Private Sub Run_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRun.Click
        ' sender is Object, so Enabled is set late-bound; the Finally block re-enables it even
        ' when a text conversion below throws.
        sender.Enabled = False
        Try
        Select Case MD.CtrlMode
            Case ModuleMotorControl.ModeOfOperation.DirectPosition
                ' The target is scaled to counts and truncated toward zero by Fix; 2.5 with a
                ' factor of 1000 gives 2500, and 0.0007 gives 0.
                ModuleMotorControl.RunPos(Fix(txtTarget.Text * UnitToCnt_P), False)
            Case ModuleMotorControl.ModeOfOperation.DirectVelocity
                ModuleMotorControl.RunVel(Fix(txtTarget.Text * UnitToCnt_V))
            Case ModuleMotorControl.ModeOfOperation.DirectTorque
                ' Current mode passes the raw target and a limit picked by ControlLoop: 1 selects
                ' CurPeak, any other value CurContF32. IIf evaluates both arguments.
                ModuleMotorControl.RunCur(Convert.ToSingle(txtTarget.Text), IIf(Revisions.ControlLoop = 1, MD.CurPeak, MD.CurContF32))
            ' Profile position does nothing here; those moves come from the PP buttons below.
            Case ModuleMotorControl.ModeOfOperation.ProfilePosition

            Case ModuleMotorControl.ModeOfOperation.ProfileVelocity
                ' All three profiles are written to the drive before RunVel, so the move uses the
                ' values just typed.
                MD.VelPrfl = Fix(Txt_VelPrfl.Text * UnitToCnt_V) : MD.AccPrfl = Fix(Txt_AccPrfl.Text * UnitToCnt_A)
                MD.DecPrfl = Fix(Txt_DecPrfl.Text * UnitToCnt_A)
                agent.Write(ODList.Velocity_Profile, MD.VelPrfl, False)
                agent.Write(ODList.Acceleration_Profile, MD.AccPrfl, False)
                agent.Write(ODList.Deceleration_Profile, MD.DecPrfl, False)
                ModuleMotorControl.RunVel(Fix(txtTarget.Text * UnitToCnt_V))
                ' White backgrounds clear the edited highlight only after the writes succeed.
                Txt_VelPrfl.BackColor = Color.White : Txt_AccPrfl.BackColor = Color.White : Txt_DecPrfl.BackColor = Color.White
            Case ModuleMotorControl.ModeOfOperation.ProfileTorque
                ' With ControlLoop 1, slope 2 and CurPeak 10 give 2 * 1000 / 10 * 1000 = 200000;
                ' otherwise slope 2 and CurContF32 4 give 2 / 4 * 1000 = 500.
                MD.CurSlop = IIf(Revisions.ControlLoop = 1, (txtCurrentSlope.Text * 1000 / MD.CurPeak) * 1000, (txtCurrentSlope.Text / MD.CurContF32) * 1000)
                agent.Write(ODList.Current_Slope, MD.CurSlop, False)
                ModuleMotorControl.RunCur(Convert.ToSingle(txtTarget.Text), IIf(Revisions.ControlLoop = 1, MD.CurPeak, MD.CurContF32))
                txtCurrentSlope.BackColor = Color.White
        End Select
        ' Reached only when no exception was thrown, so a bad target keeps its highlight.
        txtTarget.BackColor = Color.White
        Finally
        sender.Enabled = True
        End Try
    End Sub
    Private Sub Reverse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReverse.Click
        sender.Enabled = False
        Try
        ' The negated value is written back to the box, so each click flips the sign: "12.5"
        ' becomes "-12.5". This happens in every mode, including ones that send nothing.
        txtTarget.Text = -CDbl(txtTarget.Text)
        Select Case MD.CtrlMode
            Case ModuleMotorControl.ModeOfOperation.DirectPosition
                ModuleMotorControl.RunPos(Fix(txtTarget.Text * UnitToCnt_P), False)
            Case ModuleMotorControl.ModeOfOperation.DirectVelocity
                ModuleMotorControl.RunVel(Fix(txtTarget.Text * UnitToCnt_V))
            Case ModuleMotorControl.ModeOfOperation.DirectTorque
                ModuleMotorControl.RunCur(Convert.ToSingle(txtTarget.Text), IIf(Revisions.ControlLoop = 1, MD.CurPeak, MD.CurContF32))
            Case ModuleMotorControl.ModeOfOperation.ProfilePosition

            Case ModuleMotorControl.ModeOfOperation.ProfileVelocity
                ' Unlike Run, the profiles are not rewritten, so the drive keeps the last values
                ' it was given.
                ModuleMotorControl.RunVel(Fix(txtTarget.Text * UnitToCnt_V))
            Case ModuleMotorControl.ModeOfOperation.ProfileTorque
                ModuleMotorControl.RunCur(Convert.ToSingle(txtTarget.Text), IIf(Revisions.ControlLoop = 1, MD.CurPeak, MD.CurContF32))
            Case ModuleMotorControl.ModeOfOperation.Unsupport
                ' For an unsupported mode, only the dwell timer is stopped.
                timerEnable(timerPPmodeDwellTime, False)
        End Select
        txtTarget.BackColor = Color.White
        Finally
        sender.Enabled = True
        End Try
    End Sub

    '=== Script pogram =================================
    Private Sub ScriptRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScriptRun.Click
        ' When not paused, value 1 is written; when paused, 1 is written and then 5, in that
        ' order. The values pass to Script_Control as they are.
        If VM_STW.Pause = False Then
            agent.Write(ODList.Script_Control, 1, False)
        Else
            agent.Write(ODList.Script_Control, 1, False)
            agent.Write(ODList.Script_Control, 5, False)
        End If
    End Sub
    Private Sub ScriptStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScriptStop.Click
        agent.Write(ODList.Script_Control, 0, False)
    End Sub
    Private Sub ScriptPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScriptPause.Click
        agent.Write(ODList.Script_Control, 19, False)
    End Sub

    '=== Scope Panel Expand/Collapse =========================================
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCollapse.Click
        ' Local variable shadowing the field of the same name; Me.btnCollapse below names the
        ' field explicitly.
        Dim btnCollapse As Button = sender
        ' The arrow caption is the panel state; any other caption makes the click do nothing but
        ' UpdateMdiChildren.
        If btnCollapse.Text = "▼" Then 'collapse
            ' The full height is saved before shrinking so expand can restore it; the caption
            ' change stops a second collapse from overwriting it.
            SizeY = Panel1.Size.Height 'store Y-size
            Select Case tceScope.SelectedIndex
                Case 0
                    Panel1.Size = New Size(Panel1.Size.Width, btnCollapse.Size.Height)
                Case 1
                    ' On tab 1 the control panel is hidden and the panel shrinks to 68; tab
                    ' indices other than 0 to 3 change only the caption.
                    tceControlPanel.Visible = False
                    Panel1.Size = New Size(Panel1.Size.Width, 68)
                Case 2
                    Panel1.Size = New Size(Panel1.Size.Width, Me.btnCollapse.Size.Height)

                Case 3
                    Panel1.Size = New Size(Panel1.Size.Width, 90)
            End Select
            btnCollapse.Text = "▲"
        ElseIf btnCollapse.Text = "▲" Then 'expand
            ' Expand makes both containers visible whatever tab is selected, undoing the tab-1
            ' hide.
            Panel1.Visible = True
            tceControlPanel.Visible = True
            Panel1.Size = New Size(Panel1.Size.Width, SizeY) 'restore Y-size
            btnCollapse.Text = "▼"
        End If
        Me.UpdateMdiChildren()
    End Sub

    '=== Position Profile Mode Control ==================================
    Private Sub btnPP_ReltMoveBackward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPP_ReltMoveBackward.Click
        '-- apply velocity/accel/decel profiles
        MD.VelPrfl = Fix(Txt_VelPrfl.Text * UnitToCnt_V) : MD.AccPrfl = Fix(Txt_AccPrfl.Text * UnitToCnt_A)
        MD.DecPrfl = Fix(Txt_DecPrfl.Text * UnitToCnt_A)
        ' Profiles are written before the move starts, so RunPos uses them.
        agent.Write(ODList.Velocity_Profile, MD.VelPrfl, False)
        agent.Write(ODList.Acceleration_Profile, MD.AccPrfl, False)
        agent.Write(ODList.Deceleration_Profile, MD.DecPrfl, False)
        Txt_VelPrfl.BackColor = Color.White : Txt_AccPrfl.BackColor = Color.White : Txt_DecPrfl.BackColor = Color.White
        '-- start dwell time timer
        timerEnable(timerPPmodeDwellTime, True)
        '-- detect target reach flag from heartbeat by hooking event
        RemoveHandler ModuleHeartBeat.HeartBeat, AddressOf targetReachFlag_handler
        ' Removing first leaves exactly one subscription however often the button is pressed;
        ' RemoveHandler on an unhooked handler is a no-op.
        AddHandler ModuleHeartBeat.HeartBeat, AddressOf targetReachFlag_handler
        '-- initialize parameter and start moving
        If chkPPRelativeRepetitive.Checked = True Then
            ' Repetitive mode sets Relative, otherwise Null; timeCount is set to 1000000 either
            ' way.
            PPmovingType = PPmoveType.Relative : timeCount = 1000000
        Else
            PPmovingType = PPmoveType.Null : timeCount = 1000000
        End If
        ' Set before RunPos so the handler sees the waiting state from the first heartbeat after
        ' the move starts.
        targetReach = targetReachType.WaitingReach
        ' Backward negates the target; 10 units with a factor of 1000 give -10000 counts,
        ' truncated by Fix.
        movingTarget = CDbl(txtPPTargetPosition.Text) * UnitToCnt_P * -1
        ' This relative move passes True to RunPos, where absolute moves pass False.
        ModuleMotorControl.RunPos(Fix(movingTarget), True)
    End Sub
    Private Sub btnPP_ReltMoveForward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPP_ReltMoveForward.Click
        '-- apply velocity/accel/decel profiles
        MD.VelPrfl = Fix(Txt_VelPrfl.Text * UnitToCnt_V) : MD.AccPrfl = Fix(Txt_AccPrfl.Text * UnitToCnt_A)
        MD.DecPrfl = Fix(Txt_DecPrfl.Text * UnitToCnt_A)
        agent.Write(ODList.Velocity_Profile, MD.VelPrfl, False)
        agent.Write(ODList.Acceleration_Profile, MD.AccPrfl, False)
        agent.Write(ODList.Deceleration_Profile, MD.DecPrfl, False)
        Txt_VelPrfl.BackColor = Color.White : Txt_AccPrfl.BackColor = Color.White : Txt_DecPrfl.BackColor = Color.White
        '-- start dwell time timer
        timerEnable(timerPPmodeDwellTime, True)
        '-- detect target reach flag from heartbeat by hooking event
        RemoveHandler ModuleHeartBeat.HeartBeat, AddressOf targetReachFlag_handler
        ' Same single-subscription re-hook as the backward move.
        AddHandler ModuleHeartBeat.HeartBeat, AddressOf targetReachFlag_handler
        '-- initialize parameter and start moving
        If chkPPRelativeRepetitive.Checked = True Then
            PPmovingType = PPmoveType.Relative : timeCount = 1000000
        Else
            PPmovingType = PPmoveType.Null : timeCount = 1000000
        End If
        targetReach = targetReachType.WaitingReach
        ' Forward uses the same scaling without negation; 10 units with a factor of 1000 give
        ' 10000.
        movingTarget = CDbl(txtPPTargetPosition.Text) * UnitToCnt_P
        ModuleMotorControl.RunPos(Fix(movingTarget), True)
    End Sub
    Private Sub btnPP_AbsMoveToPosA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPP_AbsMoveToPosA.Click
        '-- apply velocity/accel/decel profiles
        MD.VelPrfl = Fix(Txt_VelPrfl.Text * UnitToCnt_V) : MD.AccPrfl = Fix(Txt_AccPrfl.Text * UnitToCnt_A)
        MD.DecPrfl = Fix(Txt_DecPrfl.Text * UnitToCnt_A)
        agent.Write(ODList.Velocity_Profile, MD.VelPrfl, False)
        agent.Write(ODList.Acceleration_Profile, MD.AccPrfl, False)
        agent.Write(ODList.Deceleration_Profile, MD.DecPrfl, False)
        Txt_VelPrfl.BackColor = Color.White : Txt_AccPrfl.BackColor = Color.White : Txt_DecPrfl.BackColor = Color.White
        '-- start dwell time timer
        timerEnable(timerPPmodeDwellTime, True)
        '-- detect target reach flag from heartbeat by hooking event
        RemoveHandler ModuleHeartBeat.HeartBeat, AddressOf targetReachFlag_handler
        ' Same single-subscription re-hook as the relative moves.
        AddHandler ModuleHeartBeat.HeartBeat, AddressOf targetReachFlag_handler
        '-- initialize parameter and start moving
        movingTarget = 1
        If chkPPAbsoluteRepetitive.Checked = True Then
            PPmovingType = PPmoveType.Absolute : timeCount = 1000000
        Else
            PPmovingType = PPmoveType.Null : timeCount = 1000000
        End If
        targetReach = targetReachType.WaitingReach
        ' Both targets are recomputed on every click, so edits to A or B take effect on the next
        ' press.
        targetA = Fix(txtPP_AbsPosA.Text * UnitToCnt_P) : targetB = Fix(txtPP_AbsPosB.Text * UnitToCnt_P)
        ModuleMotorControl.RunPos(targetA, False)
    End Sub
    Private Sub btnPP_AbsMoveToPosB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPP_AbsMoveToPosB.Click
        '-- apply velocity/accel/decel profiles
        MD.VelPrfl = Fix(Txt_VelPrfl.Text * UnitToCnt_V) : MD.AccPrfl = Fix(Txt_AccPrfl.Text * UnitToCnt_A)
        MD.DecPrfl = Fix(Txt_DecPrfl.Text * UnitToCnt_A)
        agent.Write(ODList.Velocity_Profile, MD.VelPrfl, False)
        agent.Write(ODList.Acceleration_Profile, MD.AccPrfl, False)
        agent.Write(ODList.Deceleration_Profile, MD.DecPrfl, False)
        Txt_VelPrfl.BackColor = Color.White : Txt_AccPrfl.BackColor = Color.White : Txt_DecPrfl.BackColor = Color.White
        '-- start dwell time timer
        timerEnable(timerPPmodeDwellTime, True)
        '-- detect target reach flag from heartbeat by hooking event
        RemoveHandler ModuleHeartBeat.HeartBeat, AddressOf targetReachFlag_handler
        ' Same single-subscription re-hook as the other PP moves.
        AddHandler ModuleHeartBeat.HeartBeat, AddressOf targetReachFlag_handler
        '-- initialize parameter and start moving
        movingTarget = 2
        If chkPPAbsoluteRepetitive.Checked = True Then
            PPmovingType = PPmoveType.Absolute : timeCount = 1000000
        Else
            PPmovingType = PPmoveType.Null : timeCount = 1000000
        End If
        targetReach = targetReachType.WaitingReach
        targetA = Fix(txtPP_AbsPosA.Text * UnitToCnt_P) : targetB = Fix(txtPP_AbsPosB.Text * UnitToCnt_P)
        ' Both targets are stored before moving to B, so each stays available to the handler.
        ModuleMotorControl.RunPos(targetB, False)
    End Sub
    Private Sub btnPP_MoveStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPP_MoveStop.Click
        ' Clears the repeat type and stops the dwell timer so no further move is issued.
        PPmovingType = PPmoveType.Null
        timerEnable(timerPPmodeDwellTime, False)
        ' The remove-then-add pair leaves exactly one handler attached; stopping does not detach
        ' it.
        RemoveHandler ModuleHeartBeat.HeartBeat, AddressOf targetReachFlag_handler
        AddHandler ModuleHeartBeat.HeartBeat, AddressOf targetReachFlag_handler
    End Sub

End Class
