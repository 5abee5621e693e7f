' Runs the drive's auto-phase routine. AutoPhasePT starts the task, then polls the drive's
' auto-phase state every 100–200 ms and reports each reading through AutoPhaseStatus and
' AutoPhaseMoving. cancelMov signals the shared cancelEvent, which each poll waits on, so a cancel
' takes effect at the next wait. The mode of operation read at the start is written back when the
' loop ends.
Imports ComLib
Module ModuleAutoPhase
    Public Event AutoPhaseStatus(ByVal status As AutoPhaseSts)
    Public Event AutoPhaseMoving(ByVal progress As Integer)
    Public Enum AutoPhaseError
        ATEC_None
        ATEC_MotorNotEnabled
        ATEC_WaitMoveTimeout
        ATEC_MoveForwardNoError
        ATEC_MoveBackwardError
        ATEC_JointInfoNotSet
    End Enum
    Public Enum AutoPhaseFSM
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
    Public Structure AutoPhaseSts
        Dim Progress As UInt16
        Dim FSM As AutoPhaseFSM
        Dim ErrorCode As AutoPhaseError
    End Structure
    Private cancelEvent As New Threading.AutoResetEvent(False)
    Public Async Sub AutoPhasePT(ByVal jnPara As JointPara)
        Dim preMotorMode As ModuleMotorControl.ModeOfOperation = CType(Await GetValueAsync(ODList.ModeOfOperation), ModuleMotorControl.ModeOfOperation)
        Dim posStart As Integer = 0
        Dim posCurrent As Integer = 0
        Dim isCancled As Boolean = False
        Dim ErrCode As AutoPhaseError
        Dim MoveForwardError As Boolean = False
        Dim FSM As AutoPhaseFSM
        ExecuteTask(PT_Func_List.AutoPhase)
        ' Clears a cancel left over from an earlier run, so it cannot end this one at the first
        ' wait.
        cancelEvent.Reset()
        ErrCode = Await GetValueAsync(ODList.AutoPhaseError)
Loop1:
        FSM = Await GetValueAsync(ODList.AutoPhaseFSM)
        Select Case FSM
            ' State 0 has no member. If a re-read shows Fault, the run ends as cancelled only when
            ' an error code is set.
            Case 0
                FSM = Await GetValueAsync(ODList.AutoPhaseFSM)
                If FSM = AutoPhaseFSM.Fault Then
                    ErrCode = Await GetValueAsync(ODList.AutoPhaseError)
                    If ErrCode = AutoPhaseError.ATEC_None Then
                        isCancled = False
                    Else
                        isCancled = True
                    End If
                Else
                    isCancled = cancelEvent.WaitOne(200)
                End If
            Case AutoPhaseFSM.WaitPush
                ' Used as a first-pass flag, so parameters, start position and zero progress are
                ' sent only once per run.
                If MoveForwardError = False Then
                    writeParameters(jnPara)
                    posStart = Await GetValueAsync(ODList.ActualPosition)
                    RaiseEvent AutoPhaseStatus(New AutoPhaseSts With {.Progress = 0, .FSM = FSM})
                    RaiseEvent AutoPhaseMoving(0)
                    MoveForwardError = True
                End If
                posCurrent = Await GetValueAsync(ODList.ActualPosition)
                ' Percent of one pole pitch travelled since the start. For example, start 1000,
                ' current 1500 and PolePitch 2000 give 25.
                RaiseEvent AutoPhaseMoving(((posCurrent - posStart) / jnPara.PolePitch) * 100)
                posCurrent = 0
                isCancled = cancelEvent.WaitOne(100)
            Case AutoPhaseFSM.WaitConfirm
                isCancled = cancelEvent.WaitOne(200)
            Case AutoPhaseFSM.ConfirmMove, AutoPhaseFSM.RampId, AutoPhaseFSM.MoveForward, AutoPhaseFSM.MoveBackward, AutoPhaseFSM.AutoPhaseDone
                posCurrent = Await GetValueAsync(ODList.AutoPhasePrg)
                isCancled = cancelEvent.WaitOne(200)
        End Select
        If FSM = AutoPhaseFSM.Fault Then
            ErrCode = Await GetValueAsync(ODList.AutoPhaseError)
        End If
        ' ErrCode is shifted down by one to match AutoPhaseError. It is refreshed only in Fault,
        ' so other states repeat the last value read.
        RaiseEvent AutoPhaseStatus(New AutoPhaseSts With {.FSM = FSM, .Progress = posCurrent,
                                                          .ErrorCode = CType(ErrCode - 1, AutoPhaseError)})
        ' AutoPhaseDone, Fault and AutoPhaseCancelled are the values at or above AutoPhaseDone, so
        ' any of them, or a cancel, leaves the loop.
        If FSM >= AutoPhaseFSM.AutoPhaseDone OrElse isCancled = True Then
            ' A cancel before done sends one more status with progress 0. Fault is kept, and any
            ' other state becomes AutoPhaseCancelled.
            If isCancled AndAlso FSM <> AutoPhaseFSM.AutoPhaseDone Then
                If FSM <> AutoPhaseFSM.Fault Then
                    FSM = AutoPhaseFSM.AutoPhaseCancelled
                End If
                RaiseEvent AutoPhaseStatus(New AutoPhaseSts With {.FSM = FSM, .ErrorCode = CType(ErrCode - 1, AutoPhaseError),
                                                                  .Progress = 0})
            End If
        Else
            GoTo Loop1
        End If
        agent.Write(ODList.ModeOfOperation, preMotorMode)
    End Sub
    Private Sub writeParameters(ByVal jnPara As JointPara)
        agent.Write(ODList.MinPhaseAcc, jnPara.MinPhaseAcc)
        agent.Write(ODList.MaxPhaseAcc, jnPara.MaxPhaseAcc)
        agent.Write(ODList.MaxPhaseDist, jnPara.MaxPhaseDist)
        agent.Write(ODList.MaxPhaseUnderSpd, jnPara.MaxPhaseUnderSpd)
        agent.Write(ODList.MaxPhaseOverSpd, jnPara.MaxPhaseOverSpd)
    End Sub
    Public Sub cancelMov()
        cancelEvent.Set()
    End Sub
End Module
