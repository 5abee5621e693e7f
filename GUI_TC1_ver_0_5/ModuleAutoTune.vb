Imports ComLib
Imports ObjDictionary = ComLib.ODList
Imports System.Threading

Module ModuleAutoTune
#Region "Declarations"
    ''' <summary>
    ''' Device error codes map onto this order shifted by one (see the "- 1" when reading
    ''' At_ErrCode), so members must not be reordered.
    ''' </summary>
    Enum ErrList
        ATEC_None

        ATEC_PT_Resource_Exhausted
        ATEC_ParamError

        ATEC_Bad_MCP_Ptr
        ATEC_Bad_MCD_Ptr
        ATEC_MC_Service

        ATEC_MotorOn_Fail

        ATEC_Open_Circuit
        ATEC_Phase_Unbalanced
        ATEC_FMIN_Too_High
        ATEC_FMAX_Too_Low
        ATEC_Math
        ATEC_VelBodeSwp
        ATEC_NO_REF
        ATEC_NO_FDB

        ' Commutation FSM errors
        ATEC_HallInvalid
        ATEC_HallMiss
        ATEC_HallCycle
        ATEC_Bad_CycleLength
        ATEC_Bad_PhaseLength

        ATEC_VelTunePI_FSM
        ATEC_PosTunePI_FSM
    End Enum

    ''' <summary>
    ''' Values are written to and read from At_FSM as raw numbers, so the member order must stay as
    ''' it is.
    ''' </summary>
    Enum FSMList
        WaitingForChooseLoop
        WaitingForParameterSetup
        Running
        Done
        Fault
        Cancelled
        ReceivingData
        Complete
    End Enum

    ''' <summary>
    ''' Starts at 1 because the value is written to At_LoopSelection unchanged.
    ''' </summary>
    Enum LoopLevelMode
        Current = 1
        Velocity
        Position
    End Enum

    Structure AutoTuneParam
        Dim LoopLevel As LoopLevelMode
        Dim SetPoint As Single
        Dim GainHardness As Single
        Dim FreqStart As Single
        Dim FreqEnd As Single
        Dim DPLim As Integer
        Dim VelLim As Integer
        Dim AccLim As Integer
    End Structure

    Structure AutoTuneSts
        Dim FSM As FSMList
        Dim ErrorCode As ErrList
        Dim Progress As UInt16
    End Structure

    Private preMotorMode As ModeOfOperation
    Private prePosErrPrd As UInteger

    Public Event AutoTuneStatus(ByVal sts As AutoTuneSts)

    Private agent As RS232Agent = RS232Agent.Instance
    Private fsmEvent As New AutoResetEvent(False)
#End Region

#Region "Start_Stop Task"
    Public Sub StartAutoTuneTask(ByVal params As AutoTuneParam)
        ' startAutoTune is an Async Sub, so this task ends at its first Await. Results reach
        ' callers only through AutoTuneStatus.
        fsmEvent.Reset()
        Task.Factory.StartNew(Sub() startAutoTune(params))
    End Sub

    Sub StopAutoTune(Optional ByVal cancelling As Boolean = True)
        ' Passing False does nothing, and the running sequence carries on.
        If cancelling Then
            CancelTask(True)
            fsmEvent.Set()
        End If
    End Sub
#End Region

#Region "Implementations"
    ''' <summary>
    ''' The biggest routine.
    ''' </summary>
    ''' <param name="params">The tuning parameters.</param>
    Private Async Sub startAutoTune(ByVal params As AutoTuneParam)
        agent.SetLimitPKT(1)
        '' 1. Read the current Motor Mode of Operation and backup value
        preMotorMode = Await GetValueAsync(ObjDictionary.MotorModeOfOper)
        '' 2. Execute the Autotune Protothread
        ExecuteTask(PT_Func_List.Autoptune_PID)
        '' 2.5. Report the system goes into Task Manager
        RaiseEvent AutoTuneStatus(New AutoTuneSts With {.Progress = 0, .FSM = FSMList.WaitingForChooseLoop, .ErrorCode = ErrList.ATEC_None})

        '' write the loop level for the Protothread run.
        agent.Write(ObjDictionary.At_LoopSelection, params.LoopLevel, False)
        Dim PT_sts As PT_Sts_List
        Do
            PT_sts = Await GetValueAsync(ObjDictionary.PT_Status)
            If PT_sts <> PT_Sts_List.Run AndAlso fsmEvent.WaitOne(500) Then
                RaiseEvent AutoTuneStatus(New AutoTuneSts With {.Progress = 0, .FSM = FSMList.Cancelled, .ErrorCode = ErrList.ATEC_None})
                agent.Write(ObjDictionary.MotorModeOfOper, preMotorMode, False)
                agent.SetLimitPKT(0)
                Exit Sub
            End If
        Loop Until PT_sts = PT_Sts_List.Run
        '' 3. Report to the system Status Change Handler: waiting for Parameter Setup.
        '' Pass to the Task Manager that the system is currently waiting for
        '' the parameter to running continue.
        RaiseEvent AutoTuneStatus(New AutoTuneSts With {.Progress = 0, .FSM = FSMList.WaitingForParameterSetup, .ErrorCode = ErrList.ATEC_None})
        '' 4. When the function enter the Execution state, there is no software way to
        '' stop the sequence. Each side has to either set the parameter before the function
        '' start to execute, or wait for the test execution to reach some point, and, optionally
        '' update the parameters accordingly
        '' 4.1 Write the parameters depends on the setting of the params
        Await writeParams(params)

        '' 4.2 When everything has been set, Enter the run mode for the TuneFSM
        agent.Write(ObjDictionary.At_FSM, FSMList.Running, False)

        '' 5. The Run the TuneFSM.
        '' FSM is controlled roughly by ErrorCode.
        '' The PT is controlled roughly by the State of FSM
        '' 5.1 Report to the system Status Change Handler: The system is currently tuning.
        '' Pass the TM the Progress of the Tuning Process.
        Dim tuneSts As New AutoTuneSts
        ' Only Running keeps the loop going. Done, Fault or any other state is reported once and
        ' then ends it.
        Do
            tuneSts.FSM = Await GetValueAsync(ObjDictionary.At_FSM)
            tuneSts.Progress = Await GetValueAsync(ObjDictionary.At_Progress)
            Select Case tuneSts.FSM
                Case FSMList.Running, FSMList.Done
                    tuneSts.ErrorCode = ErrList.ATEC_None
                Case FSMList.Fault
                    ' A device code n becomes ErrList member n - 1. In states other than Running,
                    ' Done or Fault, ErrorCode keeps the previous poll's value.
                    tuneSts.ErrorCode = Await GetValueAsync(ObjDictionary.At_ErrCode) - 1
            End Select

            RaiseEvent AutoTuneStatus(tuneSts)

            ' This wait is both the 500 ms poll interval and the cancel check. A Set made before
            ' the loop is reached stays signalled and cancels on the first wait.
            If fsmEvent.WaitOne(500) Then
                tuneSts.FSM = FSMList.Cancelled
                RaiseEvent AutoTuneStatus(tuneSts)
                Exit Do
            End If
        Loop While tuneSts.FSM = FSMList.Running

        '' 6. Housekeeping
        If params.LoopLevel = LoopLevelMode.Position Then agent.Write(ObjDictionary.PosErr_PrdReg, prePosErrPrd, False)
        agent.Write(ObjDictionary.MotorModeOfOper, preMotorMode, False)
        agent.SetLimitPKT(0)
    End Sub

    Private Async Function writeParams(ByVal p As AutoTuneParam) As Task
        agent.Write(ObjDictionary.At_GainHardness, p.GainHardness, False)

        ' A zero field is skipped, so the drive keeps whatever value it already holds.
        If p.SetPoint <> 0 Then
            agent.Write(ObjDictionary.At_SetPoint, p.SetPoint, False)
        End If
        If p.FreqStart <> 0 Then
            agent.Write(ObjDictionary.At_FreqStart, p.FreqStart, False)
        End If
        If p.FreqEnd <> 0 Then
            agent.Write(ObjDictionary.At_FreqEnd, p.FreqEnd, False)
        End If
        If p.DPLim <> 0 Then
            agent.Write(ObjDictionary.DP_Lim, p.DPLim, False)
        End If
        If p.VelLim <> 0 Then
            agent.Write(ObjDictionary.VL_vLim, p.VelLim, False)
        End If
        If p.AccLim <> 0 Then
            agent.Write(ObjDictionary.VL_AccAndDecDeltaV, p.AccLim, False)
        End If

        ' Back up the period before zeroing it, because housekeeping writes this backup back.
        If p.LoopLevel = LoopLevelMode.Position Then '' Only write the posErr_prd to 0 if this is to auto tune the positionGC.
            prePosErrPrd = Await GetValueAsync(ObjDictionary.PosErr_PrdReg)
            agent.Write(ObjDictionary.PosErr_PrdReg, 0, False)
        End If

        agent.Write(ObjDictionary.At_ErrCode, 0, False)
        agent.Write(ObjDictionary.At_Progress, 0, False)
    End Function

#End Region

End Module
