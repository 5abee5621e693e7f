' A plain stand-in for the drive: its status word, motor, logger and protothread tasks, each in the plainest form that lets the program's jobs run to their result.

''' <summary>
''' What the drive does beyond storing values: the seeds the program reads on connect, the status
''' word, motor on and off, faults, and the tasks that jobs start and then poll, each stepped by
''' Tick every 200 ms.
''' </summary>
Public Module DriveTasks
    ''' <summary>
    ''' The numbers ModuleProtoThread writes to PT_Func.
    ''' </summary>
    Private Enum PtFunc
        Save_VMCode = 2
        Theta_Init = 4
        Autoptune_PID = 5
        Test_PID = 6
        AutoPhase = 7
        Save_EMTable = 10
    End Enum
    Private Const PT_INIT As Integer = 1, PT_KILL As Integer = 4, PT_RUN As Integer = 1
    Private Const FSM_RUNNING As Integer = 2, FSM_DONE As Integer = 3
    Private Const LOG_INIT As Integer = 1, LOG_COMPLETE As Integer = 4
    Private Const AP_WAIT_PUSH As Integer = 1, AP_CONFIRM_MOVE As Integer = 3, AP_DONE As Integer = 7

    Private motorOn As Boolean = False, pushTicks As Integer
    ''' <summary>
    ''' The profile move under way: from moveFrom to moveTo at VelPrfl counts a second, since
    ''' moveStart.
    ''' </summary>
    Private moveFrom, moveTo As Double, moveStart As DateTime, lastCtw As Integer
    ''' <summary>
    ''' The fault code given on the command line, until it arrives at faultAt.
    ''' </summary>
    Private pendingFault As UShort, faultAt As DateTime

    ''' <summary>
    ''' Revisions at the minima ValidateRevisions accepts (VirtualMachine at 5, the script flash image
    ''' with its compressed source; EncoderFeedback at 5, the encoder status and sin/cos calibration,
    ''' with A/B, sin/cos, BiSS-C and Tamagawa supported), the revision count, the VM flash origin, a
    ''' device name, small table counts with a name for each entry, the lengths of the pins' function
    ''' tables, and the fault code given on the command line, to arrive seconds after the start.
    ''' </summary>
    Public Sub Seed(fault As UShort, seconds As Double)
        For Each kv In New Dictionary(Of ODList, Integer) From {
                {ODList.REVBootloader, 1}, {ODList.REVRS232, 3}, {ODList.REVFieldbus, 0}, {ODList.REVNVMService, 1},
                {ODList.REVProtothread, 1}, {ODList.REVControlFunction, 5}, {ODList.REVControlLoop, 3},
                {ODList.REVCommutation, 2}, {ODList.REVPowerStage, 5}, {ODList.REVAutotuner, 1}, {ODList.REVFrontPanel, 0},
                {ODList.REVDigitalInput, 2}, {ODList.REVDigitalOutput, 2}, {ODList.REVEncoderFeedback, 5},
                {ODList.REVAuxiliaryCommand, 2}, {ODList.REVLogger, 1}, {ODList.REVVirtualMachine, 5},
                {ODList.REVErrorMapping, 2}, {ODList.REVEncoderEmulation, 0}, {ODList.REVCoggingCompensator, 0},
                {ODList.REVPositionComparator, 1}, {ODList.APIVersion, 21}, {ODList.VMFlash_Address, &H3E8000},
                {ODList.DInFuncCnt, 4}, {ODList.DOutFuncCnt, 4}, {ODList.HMErrCodeCnt, 2}, {ODList.ATErrCodeCnt, 2},
                {ODList.DInPinCnt, 4}, {ODList.DInNoLimitPinCnt, 2}, {ODList.DInLimitActivePinCnt, 2},
                {ODList.DOutPinCnt, 2}, {ODList.DOutNoMotorOnPinCnt, 1}, {ODList.DOutMotorOnPinCnt, 1},
                {ODList.DinFuncLen, 8}, {ODList.DoutFuncLen, 4},
                {ODList.SupportedEncoderCnt, 4}, {ODList.SupportedEncoder0, 0}, {ODList.SupportedEncoder0 + 1, 1},
                {ODList.SupportedEncoder0 + 2, 2}, {ODList.SupportedEncoder0 + 3, 3}}
            Put(kv.Key, kv.Value)
        Next
        Put(ODList.DeviceName, "Stand-in drive")
        ' A DC bus voltage for the live readings (SettingMP's Power Stage).
        Put(ODList.VDC_Result, 48)
        ' A 20 kHz power stage and a 1000 nm encoder (1000000 counts a metre, the new resolution the
        ' feedback wizard takes for BiSS-C), so the tuning pages' sample counts and unit conversions
        ' are finite.
        Put(ODList.PWMFrequency, 20000)
        Put(ODList.FmFdbkRes, 1000)
        Put(ODList.FmCntPerMtr, 1000000)
        ' A motor of 2 A continuous current and 1000 counts an electrical cycle (TunePhase, CoggingCmp).
        Put(ODList.CurContF32, 2)
        Put(ODList.MCP1_Comm_PolePitch, 1000)
        ' Factory limits the pages read as bounds and divisors: a 4 A / 12 A power stage for a 12 V
        ' to 60 V bus, a 6 A motor peak current, 1 m/s maximum profile velocity (counts a second)
        ' and 10 m/s² quick-stop deceleration.
        Put(ODList.PwrStgSpec_CurCont, 4)
        Put(ODList.PwrStgSpec_CurPeak, 12)
        Put(ODList.DCBusVolt_Min, 12)
        Put(ODList.DCBusVolt_Max, 60)
        Put(ODList.CurPeakF32, 6)
        Put(ODList.Velapp, 1000000)
        Put(ODList.QckStopDec, 10000000)
        ' The EDS file SettingFieldbus downloads, longer than one 64-byte segment.
        Put(ODList.fieldbus_EDS_Segment, Text.Encoding.ASCII.GetBytes("[FileInfo]" & vbCrLf & "FileName=stand-in.eds" & vbCrLf & "Description=Stand-in drive" & vbCrLf & "[DeviceInfo]" & vbCrLf & "ProductName=Stand-in drive" & vbCrLf))
        For i = 0 To 3
            Put(ODList.REVDInFuncName0 + i, "Input function " & i)
            Put(ODList.REVDOutFuncName0 + i, "Output function " & i)
        Next
        For i = 0 To 1
            Put(ODList.REVHMErrCodeName0 + i, "Homing error " & i)
            Put(ODList.REVATErrCode0 + i, "Tuning error " & i)
        Next
        pendingFault = fault
        faultAt = DateTime.Now.AddSeconds(seconds)
    End Sub

    ''' <summary>
    ''' A newer drive (start option --newer): ControlFunction and EncoderFeedback at 6 and ControlLoop
    ''' at 5, with EnDat, resolver and Nikon supported too, and the values their branches read: the
    ''' counts a revolution (units), the commutation multiplier and divider (1000 counts a
    ''' pole pitch, as MCP1_Comm_PolePitch), a 17 + 12 bit absolute encoder, a resolver of 4096
    ''' counts a cycle, the Nikon over-temperature limit and temperature (kept four times over: 100
    ''' and 25 degrees), the current loop's dead-time and NL factor, and the velocity filters' depth
    ''' with the first filter a notch at 500 Hz.
    ''' </summary>
    Public Sub SeedNewer()
        For Each kv In New Dictionary(Of ODList, Double) From {
                {ODList.REVControlFunction, 6}, {ODList.REVEncoderFeedback, 6}, {ODList.REVControlLoop, 5},
                {ODList.SupportedEncoderCnt, 7}, {ODList.SupportedEncoder0 + 4, 4}, {ODList.SupportedEncoder0 + 5, 5},
                {ODList.SupportedEncoder0 + 6, 6}, {ODList.FmCntPerMechCyc, 10000},
                {ODList.MCP1_MS_CommutationMultiplier, 1000}, {ODList.MCP1_MS_CommutationDivider, 1},
                {ODList.Absolute_SerialAbsSTBitLen, 17}, {ODList.Absolute_SerialAbsMTBitLen, 12},
                {ODList.Fundemental_Cycle_Cnt, 1}, {ODList.Interpolation_Factor, 4096},
                {ODList.Nikon_OTPLim, 400}, {ODList.Nikon_Temperature, 100}, {ODList.FILTER0_FLAG, 2},
                {ODList.FILTER0_FREQ, 500}, {ODList.FILTER0_DAMPING, 0.1},
                {ODList.dig_out_dead_time_magni, 0.02}, {ODList.dig_out_dead_time_thrld, 100}, {ODList.cfg_fctr_notch_filt, 0.5},
                {ODList.FILTER0_DEPTH, 0.5}, {ODList.FILTER0_DEPTH + 1, 0.5}, {ODList.FILTER0_DEPTH + 2, 0.5}}
            Put(kv.Key, kv.Value)
        Next
    End Sub

#Region "Motion"
    ''' <summary>
    ''' Where the move has got to: VelPrfl counts a second (1 while unwritten) from moveFrom.
    ''' </summary>
    Private Function Position() As Double
        Dim travelled = Math.Max(Math.Abs(Value(ODList.VelPrfl)), 1) * (DateTime.Now - moveStart).TotalSeconds
        Return moveFrom + Math.Sign(moveTo - moveFrom) * Math.Min(travelled, Math.Abs(moveTo - moveFrom))
    End Function

    ''' <summary>
    ''' Starts a move from the present position to target (target itself stops the motor there).
    ''' </summary>
    Private Sub Move(target As Double)
        moveFrom = Position()
        moveTo = target
        moveStart = DateTime.Now
    End Sub

    ''' <summary>
    ''' The cogging compensator's angle: the position within a CoggingCompensation_CycleWidth, in
    ''' radians (0 while the width is unset).
    ''' </summary>
    Private Function CoggingTheta() As Single
        Dim width = Value(ODList.MCP1_CoggingCompensation_CycleWidth)
        If width <= 0 Then Return 0
        Dim p = Position() / width
        Return CSng(2 * Math.PI * (p - Math.Floor(p)))
    End Function

    ''' <summary>
    ''' The current the motor on draws against cogging, in thousandths of the continuous current:
    ''' harmonics 6, 12 and 18 of the angle, 200, 150 and 100 at phases 0.5, 1 and 2 radians.
    ''' </summary>
    Private Function CoggingTorque(theta As Double) As Short
        Return CShort(200 * Math.Sin(6 * theta + 0.5) + 150 * Math.Sin(12 * theta + 1) + 100 * Math.Sin(18 * theta + 2))
    End Function

    ''' <summary>
    ''' The rotor's electrical angle at t seconds, turned by hand at 0.382 turns a second.
    ''' </summary>
    Public Function ThetaElec(t As Double) As Single
        Return CSng(2 * Math.PI * (0.382 * t - Math.Floor(0.382 * t)))
    End Function

    ''' <summary>
    ''' The Hall code at an electrical angle: 1, 3, 2, 6, 4, 5, each over 60 degrees, the first
    ''' from 0.3 radians.
    ''' </summary>
    Public Function HallCode(theta As Double) As UShort
        Dim sector = CInt(Math.Floor((theta - 0.3 + 2 * Math.PI) / (Math.PI / 3))) Mod 6
        Return {1US, 3US, 2US, 6US, 4US, 5US}(sector)
    End Function
#End Region

#Region "Status word"
    ''' <summary>
    ''' Bit 16 external enable, always; bits 2 and 17 while the motor is on (on, operation
    ''' enabled), and bit 10 (target reached) while it is on and no move runs (the last one has
    ''' arrived); bit 3 while ErrorState holds a code; bit 8 while the VM runs (bit 0 of VM1_FSM).
    ''' </summary>
    Public Function StatusWord() As UInteger
        Dim stw As UInteger = 1UI << 16
        If motorOn Then stw = stw Or (1UI << 2) Or (1UI << 17)
        If motorOn AndAlso Math.Abs(moveTo - Position()) < 1 Then stw = stw Or (1UI << 10)
        If Value(ODList.ErrorState) <> 0 Then stw = stw Or (1UI << 3)
        If (CInt(Value(ODList.VM1_FSM)) And 1) <> 0 Then stw = stw Or (1UI << 8)
        Return stw
    End Function

    ''' <summary>
    ''' The heartbeat's VM word: bit 15 paused (bit 4 of VM1_FSM), the rest VM1_StepNum.
    ''' </summary>
    Public Function VmWord() As UShort
        Return CUShort(If((CInt(Value(ODList.VM1_FSM)) And 16) <> 0, &H8000, 0) Or (CInt(Value(ODList.VM1_StepNum)) And &H7FFF))
    End Function

    ''' <summary>
    ''' Entries that report the drive's state are set just before they are read; the mode shown is
    ''' the mode last written. The inputs are all low, so the inverted ones read set; an output is on
    ''' while the test forces it, unless inverted.
    ''' </summary>
    Public Sub BeforeRead(index As UInteger)
        Select Case index
            Case ODList.status_register : Put(index, StatusWord())
            Case ODList.MotorModeDisplay : Put(index, Value(ODList.MotorMode))
            Case ODList.PosFdb, ODList.PosFdbUser, ODList.ABEncoderFdb_PosQEP : Put(index, CInt(Position()))
            Case ODList.MCD1_CoggingCompensation_Theta : Put(index, CoggingTheta())
            Case ODList.CurFdb : Put(index, If(motorOn, CoggingTorque(CoggingTheta()), 0S))
            Case ODList.pwm_control_status : Put(index, If(motorOn, 1, 0))
            Case ODList.DINSTATUS : Put(index, Value(ODList.DIINVERT))
            Case ODList.OD_DOut_status : Put(index, CUInt(Value(ODList.OD_DOut_set)) Xor CUInt(Value(ODList.OD_DOut_get)))
        End Select
    End Sub
#End Region

    ''' <summary>
    ''' What a write sets going: the motor from pwm_control_disable (non-zero on) or from the
    ''' controlword (bits 0-3 all set on, bit 7 clears the fault, a rising bit 4 starts a profile
    ''' move); a protothread command; the auto-phasing confirmation (a kill ends the wait for it).
    ''' </summary>
    Public Sub Written(index As UInteger)
        Select Case index
            Case ODList.pwm_control_disable
                motorOn = Value(index) <> 0 AndAlso Value(ODList.ErrorState) = 0
                If Not motorOn Then Move(Position())
            Case ODList.CTW
                Dim ctw = CInt(Value(index))
                If (ctw And &H80) <> 0 Then Put(ODList.ErrorState, 0)
                motorOn = (ctw And &HF) = &HF AndAlso Value(ODList.ErrorState) = 0
                ' A rising bit 4 starts a move to PosRefSoft, relative to where it is with bit 6.
                If motorOn AndAlso (ctw And &H10) <> 0 AndAlso (lastCtw And &H10) = 0 Then
                    Move(Value(ODList.PosRefSoft) + If((ctw And &H40) <> 0, Position(), 0))
                ElseIf Not motorOn Then
                    Move(Position())
                End If
                lastCtw = ctw
            Case ODList.PT_Cmd
                If Value(index) = PT_INIT Then StartTask(CInt(Value(ODList.PT_Func)))
                If Value(index) = PT_KILL Then Put(ODList.PT_Status, 0)
                If Value(index) = PT_KILL AndAlso Value(ODList.PT_Func) = PtFunc.AutoPhase Then Put(ODList.AutoPhase_FSM, 0)
            Case ODList.StartCalibrate
                Put(ODList.AutoPhase_FSM, Value(index))
        End Select
    End Sub

    ''' <summary>
    ''' Save_VMCode copies the blocks written to LOG_SmplRB_1/2 to the read-back blocks
    ''' Segment_VMCode_1/2 and marks code present; Save_EMTable copies the first 17 to LOG_EMTable.
    ''' The polled tasks reset their progress and report Run.
    ''' </summary>
    Private Sub StartTask(func As PtFunc)
        Select Case func
            Case PtFunc.Save_VMCode
                For k = 0 To 127
                    Put(ODList.Segment_VMCode_1 + k, Stored(ODList.LOG_SmplRB_1 + k))
                    Put(ODList.Segment_VMCode_2 + k, Stored(ODList.LOG_SmplRB_2 + k))
                Next
                Put(ODList.haveStxCode, 1)
            Case PtFunc.Save_EMTable
                For k = 0 To 16
                    Put(ODList.LOG_EMTable + k, Stored(ODList.LOG_SmplRB_1 + k))
                Next
            Case PtFunc.Theta_Init, PtFunc.Autoptune_PID, PtFunc.Test_PID, PtFunc.AutoPhase
                Put(ODList.At_Progress, 0)
                Put(ODList.Velocity_Err_Var, 0)
                If func = PtFunc.AutoPhase Then Put(ODList.AutoPhase_FSM, AP_WAIT_PUSH)
                If func = PtFunc.Theta_Init Then Put(ODList.Fault, 0)
                Put(ODList.PT_Status, PT_RUN)
        End Select
    End Sub

    ''' <summary>
    ''' The command line's fault once its time has come, then one step of each running task. Logger:
    ''' 1 Init, 2 Armed, 3 Recording, 4 Complete, with the ring filled on Complete. Phase find: Fault
    ''' bit 1 (finding), then bit 0 (found). Auto-tune and Bode: see Advance. Auto-phasing: WaitPush
    ''' for five ticks (the push), WaitConfirm, then after the confirmation ConfirmMove through
    ''' AutoPhaseDone, with AutoPhase_Theta at 60 degrees a state.
    ''' </summary>
    Public Sub Tick()
        ' The fault given on the command line arrives; it is also the one record of the fault history.
        If pendingFault <> 0 AndAlso DateTime.Now >= faultAt Then
            Put(ODList.ErrorState, pendingFault)
            Put(ODList.ErrRec_Count, 1) : Put(ODList.ErrRec_FIFO_1, pendingFault)
            pendingFault = 0
        End If
        Dim logFsm = CInt(Value(ODList.tc_odch_oscp_sts))
        If logFsm >= LOG_INIT AndAlso logFsm < LOG_COMPLETE Then
            If logFsm + 1 = LOG_COMPLETE Then FillRing(LoggerSamples())
            Put(ODList.tc_odch_oscp_sts, logFsm + 1)
        End If
        If Value(ODList.PT_Status) <> PT_RUN Then Return
        Select Case CInt(Value(ODList.PT_Func))
            Case PtFunc.Theta_Init
                Dim sts = CInt(Value(ODList.Fault))
                Put(ODList.Fault, If((sts And 2) = 0, sts Or 2, (sts And Not 2) Or 1))
                If (sts And 2) <> 0 Then Put(ODList.PT_Status, 0)
            Case PtFunc.Autoptune_PID
                Advance(ODList.At_FSM, ODList.At_Progress, AddressOf TuneResults)
            Case PtFunc.Test_PID
                Advance(ODList.Velocity_Sts_Var, ODList.Velocity_Err_Var, Sub() FillRing(BodeSamples()))
            Case PtFunc.AutoPhase
                Dim fsm = CInt(Value(ODList.AutoPhase_FSM))
                ' The rotor is pushed for a second (five ticks) before the drive asks for confirmation.
                pushTicks = If(fsm = AP_WAIT_PUSH, pushTicks + 1, 0)
                If fsm = AP_WAIT_PUSH AndAlso pushTicks < 5 Then Return
                If fsm = AP_WAIT_PUSH OrElse (fsm >= AP_CONFIRM_MOVE AndAlso fsm < AP_DONE) Then
                    Put(ODList.AutoPhase_Theta, fsm * 60)
                    If fsm + 1 = AP_DONE Then
                        Put(ODList.AP_ActualCnt, 1000)
                        Put(ODList.PT_Status, 0)
                    End If
                    Put(ODList.AutoPhase_FSM, fsm + 1)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' While the task's FSM entry holds Running, its progress entry climbs 10 a tick; at 100 the
    ''' results are set, the FSM becomes Done and the task ends.
    ''' </summary>
    Private Sub Advance(fsm As UInteger, progress As UInteger, results As Action)
        If Value(fsm) <> FSM_RUNNING Then Return
        Put(progress, Value(progress) + 10)
        If Value(progress) < 100 Then Return
        results()
        Put(fsm, FSM_DONE)
        Put(ODList.PT_Status, 0)
    End Sub

    ''' <summary>
    ''' Auto-tune's results: the current loop's gains and phase resistances, or the first velocity
    ''' gain set, by At_LoopSelection (1 current, else velocity or position).
    ''' </summary>
    Private Sub TuneResults()
        If Value(ODList.At_LoopSelection) = 1 Then
            For Each index In {ODList.PI_PH_U_i_dq_Kp, ODList.PI_PH_U_i_dq_Ki, ODList.CST_Ua_Res, ODList.CST_Ub_Res, ODList.CST_Uc_Res}
                Put(index, 1)
            Next
        Else
            Put(ODList.VelKp_Set0_3250_06, 1)
            Put(ODList.VelKi_Set0_3250_07, 1)
        End If
    End Sub

    ''' <summary>
    ''' Writes up to 4096 float32 samples to the 256 bulk blocks of the ring (LOG_SmplRB_1 then
    ''' LOG_SmplRB_2, 64 bytes each) and sets the read start index to 0.
    ''' </summary>
    Private Sub FillRing(samples As Single())
        Dim bytes(16383) As Byte
        Buffer.BlockCopy(samples, 0, bytes, 0, Math.Min(samples.Length * 4, bytes.Length))
        For k = 0 To 255
            Put(If(k < 128, ODList.LOG_SmplRB_1 + k, ODList.LOG_SmplRB_2 + (k - 128)), bytes.Skip(k * 64).Take(64).ToArray())
        Next
        Put(ODList.tc_od_rd_levelT, 0)
    End Sub

    ''' <summary>
    ''' tc_odch_smpl_cnt samples (as many as the ring holds) of tc_odch_smpl_src_cnt channels,
    ''' interleaved by channel: channel c is a sine of amplitude c + 1, 64 samples a period.
    ''' </summary>
    Private Function LoggerSamples() As Single()
        Dim chCnt = Math.Max(1, CInt(Value(ODList.tc_odch_smpl_src_cnt)))
        Dim n = Math.Min(CInt(Value(ODList.tc_odch_smpl_cnt)), 4096 \ chCnt)
        Dim samples(n * chCnt - 1) As Single
        For k = 0 To n - 1
            For c = 0 To chCnt - 1
                samples(k * chCnt + c) = CSng((c + 1) * Math.Sin(2 * Math.PI * k / 64))
            Next
        Next
        Return samples
    End Function

    ''' <summary>
    ''' SmplCntMax_Var points (100 while unwritten, at most 1365) of frequency, magnitude and phase
    ''' in radians of a first-order low pass at the geometric mean of FreqStart_Var and
    ''' FreqEnd_Var, log-spaced between them (10 to 1000 Hz while unset); the count goes to
    ''' SmplCnt_Var.
    ''' </summary>
    Private Function BodeSamples() As Single()
        Dim n = CInt(Value(ODList.SmplCntMax_Var))
        n = If(n <= 0, 100, Math.Min(n, 4096 \ 3))
        Put(ODList.SmplCnt_Var, n)
        Dim f0 = Value(ODList.FreqStart_Var), f1 = Value(ODList.FreqEnd_Var)
        If f0 <= 0 OrElse f1 <= f0 Then
            f0 = 10
            f1 = 1000
        End If
        Dim samples(3 * n - 1) As Single
        For k = 0 To n - 1
            Dim f = f0 * (f1 / f0) ^ (k / Math.Max(n - 1, 1))
            samples(3 * k) = CSng(f)
            samples(3 * k + 1) = CSng(1 / Math.Sqrt(1 + f * f / (f0 * f1)))
            samples(3 * k + 2) = CSng(-Math.Atan(f / Math.Sqrt(f0 * f1)))
        Next
        Return samples
    End Function
End Module
