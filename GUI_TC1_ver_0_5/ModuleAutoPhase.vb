''' <summary>
''' Runs the drive's auto-phase routine from a background task and reports its progress through two
''' events. StartAutoPhaseTask starts a polling loop. The loop starts the routine on the device,
''' reads its state machine about every 100–200 ms, and raises AutoPhaseStatus on each pass. While
''' the device waits for the push, it also raises AutoPhaseMoving. The loop ends when the state
''' reaches AutoPhaseDone or higher, or when StopAutoPhase sets the shared cancelEvent, and the mode
''' of operation read at the start is then written back.
''' </summary>
Module ModuleAutoPhase
    ''' <summary>
    ''' Values follow the device's AutoPhase_FSM object; the polling loop treats every value from
    ''' AutoPhaseDone (7) upward, Fault and AutoPhaseCancelled included, as final.
    ''' </summary>
    Public Enum AutoPhaseFSM As Integer
        WaitPush = 1
        WaitConfirm
        ConfirmMove
        RampId
        MoveForward
        MoveBackward
        AutoPhaseDone
        Fault
        AutoPhaseCancelled
    End Enum

    ''' <summary>
    ''' Numbered from 0 as the device reports AferrMeasure_ErrorCode; the status events carry this
    ''' value minus one.
    ''' </summary>
    Public Enum AutoPhaseError As Integer
        ATEC_None = 0
        ATEC_PT_Resource_Exhausted
        ATEC_ParamError
        ATEC_Bad_MCP_Ptr            ' 3
        ATEC_Bad_MCD_Ptr            ' 4
        ATEC_MC_Service             ' 5
        ATEC_MotorOn_Fail           ' 6
        ATEC_Open_Circuit           ' 7
        ATEC_Phase_Unbalanced       ' 8
        ATEC_FMIN_Too_High          ' 9
        ATEC_FMAX_Too_Low           ' 10
        ATEC_Math                   ' 11
        ATEC_VelBodeSwp             ' 12
        ATEC_NO_REF                 ' 13
        ATEC_NO_FDB                 ' 14
        ATEC_HallInvalid
        ATEC_HallMiss
        ATEC_HallCycle              ' 17
        ATEC_Bad_CycleLength        ' 18
        ATEC_Bad_PhaseLength        ' 19
        ATEC_VelTunePI_FSM          ' 20
        ATEC_PosTunePI_FSM          '21
    End Enum

    Public Structure AutoPhaseSts
        Public FSM As AutoPhaseFSM
        Public ErrorCode As AutoPhaseError
        ''' <summary>
        ''' Holds AutoPhase_Theta during the ConfirmMove to AutoPhaseDone states and 0 in the other
        ''' states.
        ''' </summary>
        Public Progress As UInt16
    End Structure

    Public Structure AutoPhaseParam
        Public TestI As UInt16
        Public TestRampTime As Int16
        Public CycleMargin As Single
        ''' <summary>
        ''' Not sent to the device; used only to scale the WaitPush displacement into a percentage
        ''' of one pole pitch.
        ''' </summary>
        Public PolePitch As Single
        Public ThetaSweepVelocity As UInt16
    End Structure
    Public Delegate Sub AutoPhaseStatusEventHandler(ByVal sts As AutoPhaseSts)
    Public Delegate Sub AutoPhaseMovingEventHandler(ByVal pos As Integer)
    Public Event AutoPhaseStatus As AutoPhaseStatusEventHandler
    Public Event AutoPhaseMoving As AutoPhaseMovingEventHandler

    Private agent As ComLib.RS232Agent = ComLib.RS232Agent.Instance
    ''' <summary>
    ''' Set by StopAutoPhase and consumed by the polling waits; as an AutoResetEvent, one Set
    ''' releases a single WaitOne, which then ends the loop.
    ''' </summary>
    Private cancelEvent As New Threading.AutoResetEvent(False)
    Public Sub StartAutoPhaseTask(ByVal param As AutoPhaseParam)
        ' The routine runs off the caller's thread, so both events are raised from a background
        ' thread.
        Task.Factory.StartNew(Sub() startAutoPhase(param))
    End Sub
    Public Sub StopAutoPhase(Optional ByVal CutInLine As Boolean = False)
        CancelTask(CutInLine)
        ' Makes the next WaitOne in the polling loop return True, which ends the loop and reports
        ' AutoPhaseCancelled unless the state is Fault.
        cancelEvent.Set()
    End Sub
    Private Async Sub startAutoPhase(ByVal p As AutoPhaseParam)
        ' Saved so the previous mode can be restored after the loop, whether it finished, faulted
        ' or was cancelled.
        Dim mode As ModeOfOperation = Await GetValueAsync(ComLib.ODList.MotorControl_Mode_Of_Operation)
        Dim nBegin As Integer = 0
        Dim nEnd As Integer = 0
        Dim askCancel As Boolean = False
        Dim movementDone As Boolean = False
        Dim [error] As AutoPhaseError
        Dim fsm As AutoPhaseFSM

        ExecuteTask(PT_Func_List.AutoPhase)
        ' Cleared after the routine is started, so a stop signal left over from an earlier run
        ' does not end this one at once.
        cancelEvent.Reset()
        [error] = Await GetValueAsync(ComLib.ODList.AferrMeasure_ErrorCode)

        Do
            fsm = Await GetValueAsync(ComLib.ODList.AutoPhase_FSM)
            Select Case fsm
                ' State 0 is outside the enum; it is read again, and a Fault with a nonzero error
                ' code ends the loop, otherwise the loop waits up to 200 ms for a stop.
                Case 0
                    fsm = Await GetValueAsync(ComLib.ODList.AutoPhase_FSM)
                    If fsm = AutoPhaseFSM.Fault Then
                        [error] = Await GetValueAsync(ComLib.ODList.AferrMeasure_ErrorCode)
                        If [error] = AutoPhaseError.ATEC_None Then
                            askCancel = False
                        Else
                            askCancel = True
                        End If
                    Else
                        askCancel = cancelEvent.WaitOne(200)
                    End If

                Case AutoPhaseFSM.WaitPush
                    ' movementDone makes this block run once, on the first WaitPush poll, and
                    ' fixes nBegin as the reference position.
                    If Not movementDone Then
                        ' Write calibration parameters to DS402
                        writeParameters(p)

                        ' Start Announcing
                        nBegin = Await GetValueAsync(ComLib.ODList.MotorControl_Command_Position_Actual_Value)
                        RaiseEvent AutoPhaseStatus(New AutoPhaseSts With {.Progress = 0, .FSM = fsm})
                        RaiseEvent AutoPhaseMoving(0)
                        movementDone = True
                    End If

                    nEnd = Await GetValueAsync(ComLib.ODList.MotorControl_Command_Position_Actual_Value)
                    ' Displacement as a percentage of one pole pitch: begin 1000, now 1250 and
                    ' PolePitch 500 give 50.
                    RaiseEvent AutoPhaseMoving(CInt(Math.Round((nEnd - nBegin) / p.PolePitch * 100)))
                    ' Reset so that the status event below reports Progress 0 during WaitPush.
                    nEnd = 0
                    askCancel = cancelEvent.WaitOne(100)

                Case AutoPhaseFSM.WaitConfirm
                    askCancel = cancelEvent.WaitOne(200)

                Case AutoPhaseFSM.ConfirmMove To AutoPhaseFSM.AutoPhaseDone
                    nEnd = Await GetValueAsync(ComLib.ODList.AutoPhase_Theta)
                    askCancel = cancelEvent.WaitOne(200)
            End Select

            If fsm = AutoPhaseFSM.Fault Then
                [error] = Await GetValueAsync(ComLib.ODList.AferrMeasure_ErrorCode)
            End If

            ' Raised on every pass; ErrorCode is the device's code minus one.
            RaiseEvent AutoPhaseStatus(New AutoPhaseSts With {.FSM = fsm,
                                                              .Progress = nEnd,
                                                              .ErrorCode = [error] - 1})
        Loop Until fsm >= AutoPhaseFSM.AutoPhaseDone OrElse askCancel

        ' Terminate if Cancel button is pressed
        If askCancel AndAlso fsm <> AutoPhaseFSM.AutoPhaseDone Then
            ' A Fault keeps its state and error code; any other unfinished state is reported as
            ' cancelled.
            If fsm <> AutoPhaseFSM.Fault Then
                fsm = AutoPhaseFSM.AutoPhaseCancelled
            End If
            RaiseEvent AutoPhaseStatus(New AutoPhaseSts With {.FSM = fsm,
                                                              .ErrorCode = [error] - 1,
                                                              .Progress = 0})
        End If

        ' Return to the old mode of operation
        agent.Write(ComLib.ODList.MotorControl_Mode_Of_Operation, mode, False)

    End Sub

    ''' <summary>
    ''' Writes four of the five fields; PolePitch stays local to the scaling in WaitPush.
    ''' </summary>
    Private Sub writeParameters(ByVal p As AutoPhaseParam)
        agent.Write(ComLib.ODList.MotorControl_TestI, p.TestI, False)
        agent.Write(ComLib.ODList.MotorControl_TestRampTime, p.TestRampTime, False)
        agent.Write(ComLib.ODList.MotorControl_FS_PhaseOutput_CycleMargin, p.CycleMargin, False)
        agent.Write(ComLib.ODList.MotorControl_ThetaSweepVelocity, p.ThetaSweepVelocity, False)
    End Sub
End Module
