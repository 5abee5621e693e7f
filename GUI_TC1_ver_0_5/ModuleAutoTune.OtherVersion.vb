' Runs the drive's PID auto-tune. autoTunePT starts the task, writes the chosen loop and waits for
' the drive to report Run. It then writes the tuning parameters and polls tuning state and
' progress every 500 ms, raising AutoTuneStatus for each reading. A signal on fsmEvent, checked at
' each wait, cancels the run. On the way out it restores the mode of operation, restores the loop
' error period that writeParams saved for position tuning, and clears the packet limit set at the
' start.
Imports ComLib
Module ModuleAutoTune
    Public Enum FSMList
        Running = 0
        Fault
        Done
        Cancelled
        WaitingForChooseLoop
        WaitingForParameterSetup
    End Enum
    ''' <summary>
    ''' Disable and Position both equal 0, so the Position checks below are also taken when
    ''' LoopLevel is Disable.
    ''' </summary>
    Public Enum LoopLevelMode As Short
        Disable = 0
        Current = 2
        Velocity = 1
        Position = 0
    End Enum
    Public Enum ErrList
        ATEC_None = 0
        ATEC_MotorNotEnabled
        ATEC_SelectedLoopNotSet
        ATEC_ParametersNotSet
        ATEC_ResultOverflow
        ATEC_AutoTuneNotDone
        ATEC_OtherError
    End Enum
    Structure AutoTuneSts
        Public FSM As FSMList
        Public Progress As UInt16
        Public ErrorCode As ErrList
    End Structure
    Private fsmEvent As New Threading.AutoResetEvent(False)
    ''' <summary>
    ''' Saved before tuning and written back at the end. prePosErrPrd is filled by writeParams only
    ''' for position tuning.
    ''' </summary>
    Private preMotorMode As ModuleMotorControl.ModeOfOperation
    Private prePosErrPrd As UInt32
    Public Event AutoTuneStatus(ByVal AutoTuneSts As AutoTuneSts)
    Public Async Sub autoTunePT(ByVal GainPara As GainPara)
        ' Set here and cleared with 0 on each exit path.
        agent.SetLimitPKT(1)
        preMotorMode = Await GetValueAsync(ODList.ModeOfOperation)
        ExecuteTask(PT_Func_List.Autoptune_PID)
        RaiseEvent AutoTuneStatus(New AutoTuneSts With {.Progress = 0, .FSM = FSMList.WaitingForChooseLoop,
                                                        .ErrorCode = ErrList.ATEC_None})
        agent.Write(ODList.LoopLevelMode, GainPara.LoopLevel)
        Dim ptSts As PT_Sts_List
Loop1:
        ' Exits once the drive reports Run, or when cancelled.
        ptSts = Await GetValueAsync(ODList.PT_Sts)
        If ptSts <> PT_Sts_List.Run Then
            ' A signal during this wait aborts before any tuning parameter is written.
            If fsmEvent.WaitOne(500) Then
                RaiseEvent AutoTuneStatus(New AutoTuneSts With {.Progress = 0, .FSM = FSMList.Cancelled,
                                                                .ErrorCode = ErrList.ATEC_None})
                agent.Write(ODList.ModeOfOperation, preMotorMode)
                agent.SetLimitPKT(0)
                Exit Sub
            End If
            GoTo Loop1
        End If
        RaiseEvent AutoTuneStatus(New AutoTuneSts With {.Progress = 0, .FSM = FSMList.WaitingForParameterSetup,
                                                        .ErrorCode = ErrList.ATEC_None})
        ' Awaited, so every write is made before tuning starts.
        Await writeParams(GainPara)
        agent.Write(ODList.AutoTuneFSM, FSMList.Running)
        Dim tunests As New AutoTuneSts
Loop2:
        tunests.FSM = Await GetValueAsync(ODList.AutoTuneFSM)
        tunests.Progress = Await GetValueAsync(ODList.AutoTunePrg)
        Select Case tunests.FSM
            Case FSMList.Fault
                Dim errCode = Await GetValueAsync(ODList.AutoTuneError)
                ' Drive error codes are one above ErrList, so drive code 2 becomes
                ' ATEC_MotorNotEnabled. States other than those listed keep the previous
                ' ErrorCode.
                tunests.ErrorCode = errCode - 1
            Case FSMList.Running, FSMList.Done
                tunests.ErrorCode = ErrList.ATEC_None
        End Select
        RaiseEvent AutoTuneStatus(tunests)
        ' Polling continues only while Running. Done, Fault or any other state ends the loop after
        ' one report, and so does a cancel, which is reported but not written to the drive.
        If fsmEvent.WaitOne(500) Then
            tunests.FSM = FSMList.Cancelled
            RaiseEvent AutoTuneStatus(tunests)
        ElseIf tunests.FSM = FSMList.Running Then
            GoTo Loop2
        End If
        If GainPara.LoopLevel = LoopLevelMode.Position Then
            agent.Write(ODList.LoopErrorPeriod, prePosErrPrd)
        End If
        agent.Write(ODList.ModeOfOperation, preMotorMode)
        agent.SetLimitPKT(0)
    End Sub
    Private Async Function writeParams(ByVal input As GainPara) As Task
        agent.Write(ODList.RigidityScale, input.GainHardness)
        ' A zero leaves the drive's own value for that setting in place, while RigidityScale is
        ' always written.
        If input.SetPoint <> 0 Then
            agent.Write(ODList.Position_setpoint, input.SetPoint)
        End If
        If input.FreqStart <> 0 Then
            agent.Write(ODList.Frequency_Start, input.FreqStart)
        End If
        If input.FreqEnd <> 0 Then
            agent.Write(ODList.Frequency_End, input.FreqEnd)
        End If
        If input.DPLim <> 0 Then
            agent.Write(ODList.Position_Limited_Tuning, input.DPLim)
        End If
        If input.VelLim <> 0 Then
            agent.Write(ODList.Velocity_Limited_Tuning, input.VelLim)
        End If
        If input.AccLim <> 0 Then
            agent.Write(ODList.Acc_Limited_Tuning, input.AccLim)
        End If
        ' Zeroed for position tuning after saving the old value, which autoTunePT restores when
        ' tuning ends.
        If input.LoopLevel = LoopLevelMode.Position Then
            prePosErrPrd = Await GetValueAsync(ODList.LoopErrorPeriod)
            agent.Write(ODList.LoopErrorPeriod, 0)
        End If
        ' Cleared so the polling loop does not read an error or progress left from an earlier run.
        agent.Write(ODList.AutoTuneError, 0)
        agent.Write(ODList.AutoTunePrg, 0)
    End Function

End Module
