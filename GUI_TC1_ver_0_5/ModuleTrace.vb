' Runs one trace of the motor drive: it saves the drive's current settings, turns the motor on in
' the chosen mode, and waits for the motor status. It then ramps the command up or starts a
' position move, starts the scope logger, and finally hands the logged samples to listeners.
' Control passes from StartTraceTask through MotorOn, MotorOnStatusHandler, startTrace (run as a
' task), cmd_WriteDataOK (via agent.WriteOK) and Set_Target, then to LogData_Handle and Complete.
' The module fields carry the saved settings and flags between these steps. Complete or Stop_Trace
' detaches every handler and writes the saved values back.
Imports ComLib

Module ModuleTrace

    Private agent As RS232Agent = RS232Agent.Instance
    ''' <summary>
    ''' Set by startTrace in velocity mode and cleared by Complete and Stop_Trace. The current-ramp
    ''' loop in cmd_WriteDataOK stops as soon as it reads False.
    ''' </summary>
    Public Start_Flag As Boolean = False
    ''' <summary>
    ''' True only between Set_Target and Complete or Stop_Trace. LogSts_Handle ignores logger status
    ''' outside that window.
    ''' </summary>
    Private ChkLog_Flag As Boolean = False
    ''' <summary>
    ''' Set once position profile values have been written, so that Complete and Stop_Trace know to
    ''' write the saved profile values back.
    ''' </summary>
    Private Chk_SetPosParam As Boolean = False

    Private Mode As Trace_Mode
    ''' <summary>
    ''' Passed unchanged to RunVel and RunPos. In current mode it is converted with CSng and written
    ''' as the target velocity.
    ''' </summary>
    Private Target As Object
    Private Wave_Param As ModuleWaveGen.Wave_Param
    Private Log_Param As ModuleScopeLogger.Log_Param
    Private PosP As Trace_PosParam
    ''' <summary>
    ''' Holds the ControlWordExtend value read at start. StartTraceTask writes 0 to that index, and
    ''' this value is written back on completion or cancel.
    ''' </summary>
    Private AuxRefEnable As Integer = 0

    ''' <summary>
    ''' Counts confirmed ControlWord_DS402 writes during a position trace. It is reset to 0 in
    ''' startTrace.
    ''' </summary>
    Private CTWcount As Integer = 0
    Private preMotorMode As ModuleMotorControl.ModeOfOperation
    Private preVelPrfl, preAccPrfl, preDecPrfl As UInt32

    ''' <summary>
    ''' Set by Stop_Trace and read by the startTrace ramp and by Set_Target, so a cancel ends the
    ''' ramp and keeps the logger from starting.
    ''' </summary>
    Private quit As Boolean = False
    ''' <summary>
    ''' Set when a ControlWord write is confirmed and reset by Stop_Motor after MotorOff.
    ''' </summary>
    Private motorOffEvent As New System.Threading.ManualResetEvent(False)


    Public Enum Trace_Mode
        Cur = 0
        Vel = 1
        Pos = 2
    End Enum

#Region "Trace data event handler"
    Public Structure Trace_PosParam
        Dim VelPrfl, AccPrfl, DecPrfl As UInt32
    End Structure

    Public Structure Trace_Status
        Dim Sts As String
        Dim Progress As UInt16
        Dim fsm As ModuleScopeLogger.Logger_FSM
    End Structure

    Public Structure Trace_Data
        Dim Time() As UInt32
        Dim Data()() As Double
    End Structure

    Public Event TraceStatus(Sts As Trace_Status)
    Public Event Trace_D(Data As Trace_Data)
#End Region

    Public Sub SetLog(Param As ModuleScopeLogger.Log_Param)
        Log_Param = Param
        ModuleScopeLogger.Set_Param(Param)
    End Sub

    Public Sub Set_WaveGen(Param As ModuleWaveGen.Wave_Param)
        Wave_Param = Param
    End Sub

    Public Sub Set_PosParam(Param As Trace_PosParam)
        PosP = Param
    End Sub

    ''' <summary>
    ''' Every motor-on status string is forwarded as a trace status with progress 0. On
    ''' OperationEnabled or Fault the handler detaches itself, so it acts once per trace. It then
    ''' runs startTrace on a separate task, so that the awaits and the 5 ms ramp sleeps do not block
    ''' the code raising the status.
    ''' </summary>
    Private Sub MotorOnStatusHandler(str As String)
        RaiseEvent TraceStatus(New Trace_Status With {.Progress = 0, .fsm = ModuleScopeLogger.Logger_FSM.LogOff, .Sts = str})
        If str = ModuleMotorControl.MotorStatus.OperationEnabled.ToString Or str = ModuleMotorControl.MotorStatus.Fault.ToString Then
            RemoveHandler ModuleMotorControl.MotorOnStatus, AddressOf MotorOnStatusHandler
            Task.Factory.StartNew(Sub() startTrace(str))
        End If
    End Sub

    Private Sub Set_Target()
        If quit = True Then Exit Sub
        ChkLog_Flag = True

        Select Case Mode

            Case Trace_Mode.Vel, Trace_Mode.Cur
                ModuleScopeLogger.Start_Log(False)

            Case Trace_Mode.Pos
                ModuleScopeLogger.Start_Log(False)

        End Select
    End Sub

    ''' <summary>
    ''' Runs for each write the agent confirms, and chooses its next step by which object index was
    ''' written.
    ''' </summary>
    Private Sub cmd_WriteDataOK(index As ODList)
        Select Case index
            ' In velocity mode, each confirmed write to any of these velocity indices calls RunVel
            ' with the stored target.
            Case ODList.VELOCITY_VALUE_IN_UNIT_1To6, ODList.VELOCITY_VALUE_IN_UNIT_2, ODList.VELOCITY_VALUE_IN_UNIT_3, ODList.VELOCITY_VALUE_IN_UNIT_4, _
                 ODList.VELOCITY_VALUE_IN_UNIT_5, ODList.VELOCITY_VALUE_IN_UNIT_6
                ModuleMotorControl.RunVel(Target)

            Case ODList.CURRENT_VALUE_IN_UNIT_1To6
                RemoveHandler agent.WriteOK, AddressOf cmd_WriteDataOK

                ' Ramp in steps of 0.01 up to Amp. For example, Amp = 1.5 gives max = 150 and
                ' writes 0.01 to 1.50, about 0.75 s at 5 ms each.
                Dim max As Single = Wave_Param.Amp * 100
                For i As Single = 1 To max
                    If Start_Flag = False Then
                        Complete()
                        Exit Sub
                    End If
                    agent.Write(ODList.VELOCITY_VALUE_IN_UNIT_1To6, i / 100, False)
                    Threading.Thread.Sleep(5)
                Next
                Set_Target()

            Case ODList.ControlWord_DS402
                CTWcount = CTWcount + 1
                ' Only the third confirmed ControlWord_DS402 write detaches the handler and starts
                ' the logger. The first two return without acting.
                If CTWcount >= 3 Then
                    RemoveHandler agent.WriteOK, AddressOf cmd_WriteDataOK
                    Set_Target()
                Else
                    Exit Sub
                End If

            Case ODList.ControlWord
                ModuleDebug.DBG("ForceOnWriteOK", True)
                motorOffEvent.Set()
        End Select
    End Sub

    ''' <summary>
    ''' Cancels the trace. Handlers are detached first, so that no late event restarts any step
    ''' while the motor stops.
    ''' </summary>
    Public Sub Stop_Trace()

        RemoveHandler ModuleMotorControl.MotorOnStatus, AddressOf MotorOnStatusHandler
        RemoveHandler ModuleScopeLogger.NewLogData, AddressOf LogData_Handle
        RemoveHandler ModuleErrorHandler.NewError, AddressOf newErrHandler
        RemoveHandler ModuleScopeLogger.LogSts, AddressOf LogSts_Handle
        RemoveHandler agent.WriteOK, AddressOf cmd_WriteDataOK


        ' Set before the motor is stopped, so a running ramp ends and a Set_Target reached later
        ' does not start the logger again.
        quit = True

        ' CutInLine is passed to MotorOff. flag stays False here, so no ramp-down is done before
        ' the motor turns off.
        Stop_Motor(False, True)

        ModuleScopeLogger.Stop_Log()

        RaiseEvent TraceStatus(New Trace_Status With {.Sts = "Cancel"})
        Start_Flag = False
        ChkLog_Flag = False

        ' Writes back the values saved by StartTraceTask and startTrace. The profile values are
        ' restored only if position parameters were written.
        agent.Write(ODList.ControlWordExtend, AuxRefEnable, False)
        agent.Write(ODList.MODES_OF_OPERATION, preMotorMode, False)
        If Chk_SetPosParam = True Then
            agent.Write(ODList.ProfileVelocity, preVelPrfl, False)
            agent.Write(ODList.ProfileAcceleration, preAccPrfl, False)
            agent.Write(ODList.ProfileDeceleration, preDecPrfl, False)
        End If

    End Sub

    ''' <summary>
    ''' With flag True in current or velocity mode, the command is ramped down before MotorOff. For
    ''' example, Amp = 1.5 gives max = 149, so 1.49 down to 0.00 is written at 5 ms per step.
    ''' Position mode goes straight to MotorOff.
    ''' </summary>
    Private Sub Stop_Motor(Optional flag As Boolean = False, Optional CutInLine As Boolean = False)

        Select Case Mode
            Case Trace_Mode.Cur, Trace_Mode.Vel
                If flag = True Then

                    Dim max As Single = Wave_Param.Amp * 100 - 1
                    For i As Single = max To 0 Step -1
                        agent.Write(ODList.VELOCITY_VALUE_IN_UNIT_1To6, i / 100, False)
                        Threading.Thread.Sleep(5)
                    Next
                End If
            Case Trace_Mode.Pos

        End Select
        ModuleMotorControl.MotorOff(CutInLine)
        motorOffEvent.Reset()
        ModuleWaveGen.ResetWave()
        ' Undoes the SetLimitPKT(1) made in StartTraceTask.
        agent.SetLimitPKT(0)

    End Sub

    ''' <summary>
    ''' Normal end of a trace, reached after log data arrives, when a fault status is received, or
    ''' when the current ramp sees Start_Flag cleared. It restores settings like Stop_Trace, except
    ''' for the motor-off, the logger stop and the "Cancel" status.
    ''' </summary>
    Private Sub Complete()
        If Chk_SetPosParam = True Then
            agent.Write(ODList.ProfileVelocity, preVelPrfl, False)
            agent.Write(ODList.ProfileAcceleration, preAccPrfl, False)
            agent.Write(ODList.ProfileDeceleration, preDecPrfl, False)
        End If
        RemoveHandler agent.WriteOK, AddressOf cmd_WriteDataOK
        RemoveHandler ModuleMotorControl.MotorOnStatus, AddressOf MotorOnStatusHandler
        RemoveHandler ModuleScopeLogger.NewLogData, AddressOf LogData_Handle
        RemoveHandler ModuleErrorHandler.NewError, AddressOf newErrHandler
        RemoveHandler ModuleScopeLogger.LogSts, AddressOf LogSts_Handle

        RaiseEvent TraceStatus(New Trace_Status With {.Progress = 0, .fsm = ModuleScopeLogger.Logger_FSM.LogOff, .Sts = ""})
        Start_Flag = False
        ChkLog_Flag = False

        agent.Write(ODList.ControlWordExtend, AuxRefEnable, False)
        agent.Write(ODList.MODES_OF_OPERATION, preMotorMode, False)

    End Sub


    Private Sub LogSts_Handle(sts As ModuleScopeLogger.Log_Data)
        If ChkLog_Flag = False Then Exit Sub

        RaiseEvent TraceStatus(New Trace_Status With {.Progress = sts.Progress, .fsm = sts.FSM, .Sts = sts.Status})

        ' A logger fault ramps the motor down (flag True) but does not end the trace.
        If sts.FSM = ModuleAutoTune.FSMList.Fault Then
            Stop_Motor(True)
        End If

    End Sub
    ''' <summary>
    ''' Builds a time axis for the received samples. Each time is the sample index times SmplClkDiv
    ''' * 50. For example, SmplClkDiv = 4 gives 0, 200, 400 and so on. The length is taken from the
    ''' second channel, Data(1), and the channel arrays are passed on as they are.
    ''' </summary>
    Private Sub LogData_Handle(BigData As ModuleBigData.BigData)
        Dim smpTime As UInt32 = Log_Param.SmplClkDiv * 50
        Dim Data As Trace_Data
        ReDim Data.Time(BigData.Data(1).Count - 1)
        For i As Integer = 0 To Data.Time.Count - 1
            Data.Time(i) = smpTime * i
        Next
        Data.Data = BigData.Data
        RaiseEvent Trace_D(Data)
        ' Receiving data ends the trace, which restores settings and detaches handlers.
        Complete()
    End Sub

    Private Sub newErrHandler(errCode As ModuleErrorHandler.ErrorCode_List)
        ' Error code 0 is ignored. Any other code cancels the whole trace.
        If errCode = 0 Then Exit Sub
        Stop_Trace()
        ModuleDebug.DBG(errCode)
    End Sub

    ''' <summary>
    ''' Async Sub, so the caller cannot await it. The drive reads complete before any handler is
    ''' attached or the motor is turned on.
    ''' </summary>
    Public Async Sub StartTraceTask(T As Object, M As Trace_Mode)

        AuxRefEnable = Await ModuleDataReader.GetValueAsync(ODList.ControlWordExtend)
        preMotorMode = Await ModuleDataReader.GetValueAsync(ODList.MODES_OF_OPERATION)
        ' ControlWordExtend is forced to 0 for the trace. It is restored from AuxRefEnable on
        ' completion or cancel.
        agent.Write(ODList.ControlWordExtend, 0, False)

        AddHandler ModuleScopeLogger.NewLogData, AddressOf LogData_Handle
        AddHandler ModuleErrorHandler.NewError, AddressOf newErrHandler
        AddHandler ModuleScopeLogger.LogSts, AddressOf LogSts_Handle
        ' Resets the flags left over from any previous trace before the motor is turned on.
        quit = False
        Chk_SetPosParam = False
        Target = T
        Mode = M

        RaiseEvent TraceStatus(New Trace_Status With {.Progress = 0, .fsm = ModuleScopeLogger.Logger_FSM.LogOff, .Sts = "Find Phase"})
        ' Attached before MotorOn, so the first status that MotorOn produces is not missed.
        AddHandler ModuleMotorControl.MotorOnStatus, AddressOf MotorOnStatusHandler
        agent.SetLimitPKT(1)

        ' Maps Cur to DirectTorque, Vel to DirectVelocity and Pos to ProfilePosition.
        Select Case M

            Case Trace_Mode.Cur
                ModuleMotorControl.MotorOn(ModuleMotorControl.ModeOfOperation.DirectTorque, True)

            Case Trace_Mode.Vel
                ModuleMotorControl.MotorOn(ModuleMotorControl.ModeOfOperation.DirectVelocity, True)

            Case Trace_Mode.Pos
                ModuleMotorControl.MotorOn(ModuleMotorControl.ModeOfOperation.ProfilePosition, True)

        End Select

    End Sub

    Private Async Sub startTrace(str As String)

        ' Profile values are saved in every mode. They are written back only if the Pos branch set
        ' Chk_SetPosParam.
        preVelPrfl = Await ModuleDataReader.GetValueAsync(ODList.ProfileVelocity)
        preAccPrfl = Await ModuleDataReader.GetValueAsync(ODList.ProfileAcceleration)
        preDecPrfl = Await ModuleDataReader.GetValueAsync(ODList.ProfileDeceleration)


        ' These literals match the enum names that MotorOnStatusHandler compares against.
        If str = "OperationEnabled" Then
            Select Case Mode
                Case Trace_Mode.Cur
                    ' Removing before adding leaves exactly one subscription, even if the handler
                    ' was still attached.
                    RemoveHandler agent.WriteOK, AddressOf cmd_WriteDataOK
                    AddHandler agent.WriteOK, AddressOf cmd_WriteDataOK
                    'set command wave amp = 0
                    Dim Wav_P As New ModuleWaveGen.Wave_Param With {.Amp = 0, _
                                                                    .Freq = Wave_Param.Freq, _
                                                                    .Offset = Wave_Param.Offset, _
                                                                    .WaveMux = Wave_Param.WaveMux, _
                                                                    .WaveType = Wave_Param.WaveType}
                    ModuleWaveGen.SetWaveParam(Wav_P)

                    ' The ramp below raises the command from 0.01 to Amp and returns early if quit
                    ' is set. After it finishes, the logger is started.
                    agent.Write(ODList.TARGET_VELOCITY_DS402, CSng(Target), False)
                    Dim max As Single = Wave_Param.Amp * 100
                    For i As Single = 1 To max
                        If quit = True Then Exit Sub
                        agent.Write(ODList.VELOCITY_VALUE_IN_UNIT_1To6, i / 100, False)
                        Threading.Thread.Sleep(5)
                    Next
                    Set_Target()

                Case Trace_Mode.Vel
                    ' Start_Flag guards the setup so it runs only once per trace. The velocity
                    ' commands themselves are driven by cmd_WriteDataOK.
                    If Start_Flag = False Then
                        Start_Flag = True
                        RemoveHandler agent.WriteOK, AddressOf cmd_WriteDataOK
                        AddHandler agent.WriteOK, AddressOf cmd_WriteDataOK
                        'set command wave amp = 0
                        Dim Wav_P As New ModuleWaveGen.Wave_Param With {.Amp = 0, _
                                                                        .Freq = Wave_Param.Freq, _
                                                                        .Offset = Wave_Param.Offset, _
                                                                        .WaveMux = Wave_Param.WaveMux, _
                                                                        .WaveType = Wave_Param.WaveType}
                        ModuleWaveGen.SetWaveParam(Wav_P)

                    End If
                    Exit Sub

                Case Trace_Mode.Pos
                    ' The position profile values from Set_PosParam are written before RunPos. The
                    ' flag records that the saved values must be restored later.
                    agent.Write(ODList.ProfileVelocity, PosP.VelPrfl, False)
                    agent.Write(ODList.ProfileAcceleration, PosP.AccPrfl, False)
                    agent.Write(ODList.ProfileDeceleration, PosP.DecPrfl, False)
                    Chk_SetPosParam = True
                    CTWcount = 0
                    RemoveHandler agent.WriteOK, AddressOf cmd_WriteDataOK
                    AddHandler agent.WriteOK, AddressOf cmd_WriteDataOK
                    ModuleMotorControl.RunPos(Target, True)

            End Select

        ElseIf str = "Fault" Then
            Complete()
        End If

    End Sub
End Module
