' Drives a motor through a serial agent: turning it on, off and sending position, velocity and
' current targets. MotorOn stores the wanted mode and reads configuration bits, then either runs
' phase finding on a background worker or skips it. The completion handler writes the mode,
' enables PWM and polls the drive until it reports operation enabled, then raises MotorOnStatus.
' Heartbeats keep hbSTW current, and the Run methods send targets only while bit 2 of that word is
' set. Write acknowledgements release the wait handles so each write step waits for the previous
' one.
Imports System.Threading
Imports ComLib

Public Module ModuleMotorControl

    Public Event MotorOnStatus(ByVal str As String)

    Public Enum MotorStatus
        ReadyToSwitchOn = 0
        SwitchOn = 1
        OperationEnabled = 2
        Fault = 3
        QuickStop = 5
        SwitchOnDisable = 6
        ''' <summary>
        ''' GetMotorStatus never returns this value; the enable sequence raises it when the drive
        ''' stays disabled and status bit 16 is clear.
        ''' </summary>
        WaitExternalEnable = 16
        NotReadyToSwitchOn = 31
    End Enum

#Region "Mode of operation"
    ''' <summary>
    ''' These numbers are what MotorOn's chosen mode writes to ctl_target, and what SyncMotorMode
    ''' reads back.
    ''' </summary>
    Public Enum ModeOfOperation
        PhaseFind = -6
        WaveGenTest = -5
        DirectPosition = -4
        DirectVelocity = -3
        DirectTorque = -2
        DirectVoltage = -1

        DriveDisable = 0
        ProfilePosition = 1
        Velocity = 2
        ProfileVelocity = 3
        ProfileTorque = 4

        Homing = 6
        InterpolatedPosition = 7
        CyclicSyncPosition = 8
        CyclicSyncVelocity = 9
        CyclicSyncTorque = 10

        Unsupport = -127
    End Enum

    ''' <summary>
    ''' Checks bits in priority order, so the first match wins: 0x08 gives Fault, 0x07 gives
    ''' QuickStop (bit 5 clear), 0x27 gives OperationEnabled, 0x40 gives SwitchOnDisable and 0 gives
    ''' NotReadyToSwitchOn.
    ''' </summary>
    Function GetMotorStatus(ByVal stw As UInt32) As MotorStatus
        Dim ready_to_switch_on As Boolean = GetBit(stw, 0)
        Dim switched_on As Boolean = GetBit(stw, 1)
        Dim operation_enabled As Boolean = GetBit(stw, 2)
        Dim fault As Boolean = GetBit(stw, 3)
        Dim voltage_enabled As Boolean = GetBit(stw, 4)
        Dim quick_stop As Boolean = GetBit(stw, 5)
        Dim switch_on_disable As Boolean = GetBit(stw, 6)

        If fault = True Then
            Return MotorStatus.Fault
        ElseIf ((quick_stop = False) And (operation_enabled = True) And (switched_on = True)) And (ready_to_switch_on = True) Then
            Return MotorStatus.QuickStop
        ElseIf operation_enabled = True Then
            Return MotorStatus.OperationEnabled
        ElseIf switched_on = True Then
            Return MotorStatus.SwitchOn
        ElseIf ready_to_switch_on = True Then
            Return MotorStatus.ReadyToSwitchOn
        ElseIf switch_on_disable = True Then
            Return MotorStatus.SwitchOnDisable
        Else
            Return MotorStatus.NotReadyToSwitchOn
        End If
    End Function


    ''' <summary>
    ''' True only for the three direct and three profile modes, the same six modes the Run methods
    ''' handle.
    ''' </summary>
    Function IsSupportedMode(ByVal mode As ModeOfOperation) As Boolean
        If mode = ModeOfOperation.DirectPosition _
          Or mode = ModeOfOperation.DirectVelocity _
          Or mode = ModeOfOperation.DirectTorque _
          Or mode = ModeOfOperation.ProfilePosition _
          Or mode = ModeOfOperation.ProfileVelocity _
          Or mode = ModeOfOperation.ProfileTorque Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Maps a mode to its index in a display list, for example ProfilePosition to 3. It must stay
    ''' the exact inverse of MotorModeShowToSrc.
    ''' </summary>
    Public MotorModeSrcToShow As New Dictionary(Of ModeOfOperation, Integer) From {
        {ModeOfOperation.DirectPosition, 0},
        {ModeOfOperation.DirectVelocity, 1},
        {ModeOfOperation.DirectTorque, 2},
        {ModeOfOperation.ProfilePosition, 3},
        {ModeOfOperation.ProfileVelocity, 4},
        {ModeOfOperation.ProfileTorque, 5},
        {ModeOfOperation.PhaseFind, 6},
        {ModeOfOperation.WaveGenTest, 7},
        {ModeOfOperation.DirectVoltage, 8},
        {ModeOfOperation.DriveDisable, 9},
        {ModeOfOperation.Velocity, 10},
        {ModeOfOperation.Homing, 11},
        {ModeOfOperation.InterpolatedPosition, 12},
        {ModeOfOperation.CyclicSyncPosition, 13},
        {ModeOfOperation.CyclicSyncVelocity, 14},
        {ModeOfOperation.CyclicSyncTorque, 15}
    }

    ''' <summary>
    ''' Indexed by display position, so MotorModeShowToSrc(3) is ProfilePosition. The order must
    ''' match the integers in MotorModeSrcToShow.
    ''' </summary>
    Public MotorModeShowToSrc As ModeOfOperation() = New ModeOfOperation() {
            ModeOfOperation.DirectPosition,
            ModeOfOperation.DirectVelocity,
            ModeOfOperation.DirectTorque,
            ModeOfOperation.ProfilePosition,
            ModeOfOperation.ProfileVelocity,
            ModeOfOperation.ProfileTorque,
            ModeOfOperation.PhaseFind,
            ModeOfOperation.WaveGenTest,
            ModeOfOperation.DirectVoltage,
            ModeOfOperation.DriveDisable,
            ModeOfOperation.Velocity,
            ModeOfOperation.Homing,
            ModeOfOperation.InterpolatedPosition,
            ModeOfOperation.CyclicSyncPosition,
            ModeOfOperation.CyclicSyncVelocity,
            ModeOfOperation.CyclicSyncTorque
            }
#End Region


    Private agent As RS232Agent = RS232Agent.Instance
    ''' <summary>
    ''' Read from poles_cfg_bits in MotorOn. When bit 3 is set, phase finding is skipped and its
    ''' result is not needed.
    ''' </summary>
    Private cfgBits As UInt16

    ''' <summary>
    ''' Latest status word, written by heartbeats and by the enable poll. Bit 2 gates MotorOff and
    ''' every Run method.
    ''' </summary>
    Private hbSTW As UInt32
    Private phaseSts As ModulePhaseFind.PhaseFindSts
    ''' <summary>
    ''' Mode asked for by MotorOn or read by SyncMotorMode. It decides which Run branch sends
    ''' anything.
    ''' </summary>
    Private modeExpected As ModeOfOperation

    ''' <summary>
    ''' Set when phase finding reaches a final state, or by MotorOff, to end the worker's ten-second
    ''' wait early.
    ''' </summary>
    Private phaseEvent As New Threading.ManualResetEvent(False)
    ''' <summary>
    ''' Reset just before waiting, so the enable sequence waits for a heartbeat that arrives after
    ''' its PWM write.
    ''' </summary>
    Private hbEvent As New Threading.ManualResetEvent(False)
    Private writeEvent As New Threading.ManualResetEvent(False)
    ''' <summary>
    ''' Auto-reset, so each write acknowledgement releases exactly one WaitOne in a Run sequence.
    ''' </summary>
    Private stepByStepEvent As New Threading.AutoResetEvent(False)

    Private WithEvents phaseFindBackgroundWorker As New System.ComponentModel.BackgroundWorker
    Private errCode As ModuleErrorHandler.ErrorCode_List = ModuleErrorHandler.ErrorCode_List.EC_301_NoError

    ''' <summary>
    ''' A module constructor runs once, when the module is first used, so heartbeats start updating
    ''' hbSTW from then on.
    ''' </summary>
    Sub New()
        AddHandler ModuleHeartBeat.HeartBeat, AddressOf HeartBeatHandler
    End Sub

    ''' <summary>
    ''' IIf yields 1 or 0, which converts to True or False for bit 2 of the last status word.
    ''' </summary>
    Public Function motorOperationFlag() As Boolean
        Return IIf(GetBit(hbSTW, 2), 1, 0)
    End Function

    Public Sub MotorOff(Optional ByVal CutInLine As Boolean = False)
        If phaseFindBackgroundWorker.IsBusy = True Then
            ' Lets a running phase find stop waiting at once instead of waiting out its timeout.
            phaseEvent.Set()
        End If
        ' The disable write is sent only if the drive last reported bit 2 set, but the status
        ' event below is raised either way.
        If GetBit(hbSTW, 2) = True Then
            agent.Write(ODList.pwm_control_disable, 0, CutInLine)
        End If
        RaiseEvent MotorOnStatus(MotorStatus.NotReadyToSwitchOn.ToString)
    End Sub

    ''' <summary>
    ''' Runs on a task, so the caller does not block. Each write waits up to one second for its
    ''' acknowledgement and goes on after the timeout even without one.
    ''' </summary>
    Public Sub RunPos(ByVal target As Integer, Optional ByVal relative As Boolean = False)
        Task.Factory.StartNew(Sub()
                                  If GetBit(hbSTW, 2) = True Then
                                      AddHandler agent.WriteOK, AddressOf agent_WriteOK
                                      Select Case modeExpected
                                          Case ModeOfOperation.DirectPosition
                                              agent.Write(ODList.pp_target, target, False)
                                              stepByStepEvent.WaitOne(1000)
                                          Case ModeOfOperation.ProfilePosition
                                              ' Bits 0 to 3 set. For an absolute move the words
                                              ' sent are 47, 63, 47; for a relative move bit 6 is
                                              ' added, giving 111, 127, 111.
                                              Dim ctw As UInt16 = 15
                                              agent.Write(ODList.pp_target, target, False)
                                              stepByStepEvent.WaitOne(1000)
                                              If relative = True Then
                                                  SetBit(ctw, 6, True)
                                              End If

                                              SetBit(ctw, 5, True)
                                              agent.Write(ODList.cmd_set_stw, ctw, False)
                                              stepByStepEvent.WaitOne(1000)
                                              ' Bit 4 is raised and then cleared in two separate
                                              ' acknowledged writes, so the drive sees both edges.
                                              SetBit(ctw, 4, True)
                                              agent.Write(ODList.cmd_set_stw, ctw, False)
                                              stepByStepEvent.WaitOne(1000)
                                              SetBit(ctw, 4, False)
                                              agent.Write(ODList.cmd_set_stw, ctw, False)
                                              stepByStepEvent.WaitOne(1000)
                                      End Select
                                      RemoveHandler agent.WriteOK, AddressOf agent_WriteOK
                                  End If
                              End Sub)
    End Sub

    ''' <summary>
    ''' Sends the target only in DirectVelocity or ProfileVelocity mode; in any other mode nothing
    ''' is written.
    ''' </summary>
    Public Sub RunVel(ByVal target As Integer)
        Task.Factory.StartNew(Sub()
                                  If GetBit(hbSTW, 2) = True Then
                                      AddHandler agent.WriteOK, AddressOf agent_WriteOK
                                      Select Case modeExpected
                                          Case ModeOfOperation.DirectVelocity, ModeOfOperation.ProfileVelocity
                                              agent.Write(ODList.vel_target, target, False)
                                              stepByStepEvent.WaitOne(1000)
                                      End Select
                                      RemoveHandler agent.WriteOK, AddressOf agent_WriteOK
                                  End If
                              End Sub)
    End Sub

    Public Sub RunCur(ByVal target As Single, ByVal curCont As Single)
        Task.Factory.StartNew(Sub()
                                  ' Returns early so the division below never uses a zero divisor.
                                  If curCont = 0 Then
                                      Return
                                  End If

                                  If GetBit(hbSTW, 2) = True Then
                                      AddHandler agent.WriteOK, AddressOf agent_WriteOK
                                      Select Case modeExpected
                                          Case ModeOfOperation.DirectTorque, ModeOfOperation.ProfileTorque
                                              ' Scales to thousandths of curCont, so target 1.5
                                              ' with curCont 3 sends 500. A ratio above 32.767
                                              ' makes CShort throw inside the task.
                                              Dim new_target As Int16 = CShort(target / curCont * 1000)
                                              agent.Write(ODList.cur_target, new_target, False)
                                              stepByStepEvent.WaitOne(1000)
                                      End Select
                                      RemoveHandler agent.WriteOK, AddressOf agent_WriteOK
                                  End If
                              End Sub)
    End Sub

    Private Sub phaseFindBackgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles phaseFindBackgroundWorker.DoWork
        AddHandler ModulePhaseFind.PhaseFindStatus, AddressOf PhaseFindStatusHandler
        phaseEvent.Reset()
        ModulePhaseFind.StartPhaseFindTask(False)
        ' The result is True if phaseEvent was set within ten seconds, and False on timeout.
        e.Result = phaseEvent.WaitOne(10000)
        RemoveHandler ModulePhaseFind.PhaseFindStatus, AddressOf PhaseFindStatusHandler
    End Sub

    Private Sub phaseFindBackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles phaseFindBackgroundWorker.RunWorkerCompleted
        ' Goes on when phase finding finished with its event in time, or when config bit 3 says
        ' phase finding is not needed.
        If (phaseSts = ModulePhaseFind.PhaseFindSts.PhaseFindDone AndAlso e.Result = True) OrElse GetBit(cfgBits, 3) = True Then
            agent.Write(ODList.ctl_target, modeExpected, False)
            Task.Factory.StartNew(Async Function()
                                      AddHandler agent.WriteOK, AddressOf agent_WriteOK
                                      ' Reset before the write, because writeEvent is manual-reset
                                      ' and may still be set from an earlier run.
                                      writeEvent.Reset()
                                      agent.Write(ODList.pwm_control_disable, 1, False)
                                      ' If the PWM write is not acknowledged within three seconds,
                                      ' the sequence stops silently and raises no status.
                                      Dim writeDone As Boolean = writeEvent.WaitOne(3000)
                                      RemoveHandler agent.WriteOK, AddressOf agent_WriteOK

                                      If writeDone = True Then
                                          hbEvent.Reset()
                                          If hbEvent.WaitOne(3000) = True Then
                                              errCode = ModuleErrorHandler.ErrorCode_List.EC_301_NoError
                                              AddHandler ModuleErrorHandler.NewError, AddressOf NewErrorHandler
                                              Dim status As Object
                                              ' Polls until PWM status bit 0 is set or an error is
                                              ' reported through NewErrorHandler. It has no
                                              ' timeout of its own.
                                              Do
                                                  status = Await ModuleDataReader.GetValueAsync(ODList.pwm_control_status)
                                              Loop Until GetBit(status, 0) OrElse errCode <> 0
                                              RemoveHandler ModuleErrorHandler.NewError, AddressOf NewErrorHandler

                                              Dim retry As Integer = 0
                                              ' Retries up to 51 reads about 20 ms apart, roughly
                                              ' one second, and stops early once bit 2 shows
                                              ' operation enabled.
                                              Do
                                                  status = Await ModuleDataReader.GetValueAsync(ODList.status_register)
                                                  Dim oldSTW As Object = Interlocked.Exchange(hbSTW, status)
                                                  ' With fault and operation bits both clear and bit
                                                  ' 16 also clear, the drive waits for an external
                                                  ' enable, so the loop ends with that status.
                                                  If GetBit(status, 3) = False AndAlso GetBit(status, 2) = False Then
                                                      If GetBit(status, 16) = False Then
                                                          RaiseEvent MotorOnStatus(MotorStatus.WaitExternalEnable.ToString)
                                                          Exit Function
                                                      End If
                                                  End If
                                                  retry += 1
                                                  Thread.Sleep(20)
                                              Loop Until GetBit(status, 2) OrElse retry > 50

                                              ' Reports whatever state the last read word decodes
                                              ' to, even if the retries ran out.
                                              RaiseEvent MotorOnStatus(GetMotorStatus(status).ToString)
                                          End If
                                      End If
                                  End Function)
        End If
    End Sub

    ''' <summary>
    ''' Keeps hbSTW current for the Run and Off gates, and signals the enable sequence that a
    ''' heartbeat has arrived.
    ''' </summary>
    Private Sub HeartBeatHandler(ByVal data As ModuleHeartBeat.HbData)
        Interlocked.Exchange(hbSTW, data.STW)
        hbEvent.Set()
    End Sub

    ''' <summary>
    ''' Any nonzero code ends the PWM status poll in the enable sequence.
    ''' </summary>
    Private Sub NewErrorHandler(ByVal code As ModuleErrorHandler.ErrorCode_List)
        Interlocked.Exchange(errCode, code)
    End Sub

    Private Sub PhaseFindStatusHandler(ByVal sts As ModulePhaseFind.PhaseFindSts)
        Interlocked.Exchange(phaseSts, sts)

        ' Only final states release the worker; intermediate states are just stored and forwarded.
        Select Case sts
            Case ModulePhaseFind.PhaseFindSts.PhaseFindDone, _
                 ModulePhaseFind.PhaseFindSts.PhaseFindCancelled, _
                 ModulePhaseFind.PhaseFindSts.Fault
                phaseEvent.Set()
        End Select

        RaiseEvent MotorOnStatus(sts.ToString)
    End Sub


    ''' <summary>
    ''' Routes write acknowledgements: the PWM write goes to the enable sequence, and target and
    ''' control-word writes go to the step waits.
    ''' </summary>
    Private Sub agent_WriteOK(ByVal index As ODList)
        Select Case index
            Case ODList.pwm_control_disable
                writeEvent.Set()
            Case ODList.cmd_set_stw, ODList.cur_target, ODList.pp_target, ODList.vel_target
                stepByStepEvent.Set()
        End Select
    End Sub


    ''' <summary>
    ''' Makes the Run methods follow the mode the drive already holds, such as after reconnecting
    ''' without calling MotorOn.
    ''' </summary>
    Async Sub SyncMotorMode()
        modeExpected = Await ModuleDataReader.GetValueAsync(ODList.ctl_target)
    End Sub


    ''' <summary>
    ''' Async Sub, so callers cannot await it. The new mode is stored before any await, so a phase
    ''' find already running will also use it.
    ''' </summary>
    Async Sub MotorOn(ByVal mode As ModeOfOperation, Optional ByVal forceStop As Boolean = False)
        Dim oldMode As Object = Interlocked.Exchange(modeExpected, mode)
        ' Cleared first so the bit 3 check below never uses a stale value from an earlier call.
        cfgBits = 0
        cfgBits = Await ModuleDataReader.GetValueAsync(ODList.poles_cfg_bits)

        ' Calls the completion handler directly with Result True and no error, which goes straight
        ' to the enable sequence.
        If GetBit(cfgBits, 3) = True Then
            phaseFindBackgroundWorker_RunWorkerCompleted(phaseFindBackgroundWorker, New System.ComponentModel.RunWorkerCompletedEventArgs(True, Nothing, False))
        Else
            ' If a phase find is already running, no second one starts; the running one finishes
            ' using the updated mode.
            If phaseFindBackgroundWorker.IsBusy = False Then
                phaseFindBackgroundWorker.RunWorkerAsync()
            End If
        End If
    End Sub


End Module
