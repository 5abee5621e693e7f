' Runs a frequency-response test on the drive and streams its state through BodePlotStatus. It
' saves the control mode, starts the Test_PID function, and waits for run status. It then writes
' the parameters, starts the tune state machine and polls its state and progress every 500 ms. On
' Done it fetches three channels of TestPoints samples through StartGrabBigData. fsmEvent serves
' as the cancel signal and is reset first. Both normal exits restore the saved control mode and
' set the packet limit back to 0.
Imports ComLib
Partial Module ModuleBodePlot
    Private Enum CtrlModeList
        Freq
        Speed
        Current
    End Enum

    Public Structure BodePlotParam
        Dim CtrlIndex As ODList
        Dim dstValue As UInt32
        Dim startFreq As UInt32
        Dim endFreq As UInt32
        Dim StableCycleNumber As UInt16
        Dim MeasureCycleNumber As UInt16
        Dim TestCycleNumber As UInt16
    End Structure

    Public Structure BodePlotSts
        Dim Progress As UInt16
        Dim FSM As FSMList
        Dim ErrorCode As ErrList
    End Structure

    Private Async Function BodePlot(ByVal param As BodePlotParam) As Task
        fsmEvent.Reset()
        agent.SetLimitPKT(1)
        preMotorMode = Await ModuleDataReader.GetValueAsync(ODList.CtrlMode)
        ExecuteTask(PT_Func_List.Test_PID)
        RaiseEvent BodePlotStatus(New BodePlotSts With {.Progress = 0, .FSM = FSMList.WaitingForChooseLoop, .ErrorCode = ErrList.ATEC_None})

        Dim ptSts As PT_Sts_List
        ' This polls every 500 ms until the test function reports Run, or until fsmEvent is set.
        Do
            ptSts = Await ModuleDataReader.GetValueAsync(ODList.Pt_Status)
            ' WaitOne is evaluated only while the status is not Run, so it doubles as the poll
            ' delay. It returns True only if fsmEvent is signalled within that time.
            If (ptSts <> PT_Sts_List.Run) AndAlso fsmEvent.WaitOne(500) Then
                RaiseEvent BodePlotStatus(New BodePlotSts With {.Progress = 0, .FSM = FSMList.Cancelled, .ErrorCode = ErrList.ATEC_None})
                agent.Write(ODList.CtrlMode, preMotorMode)
                agent.SetLimitPKT(0)
                Return
            End If
        Loop While (ptSts <> PT_Sts_List.Run)

        RaiseEvent BodePlotStatus(New BodePlotSts With {.Progress = 0, .FSM = FSMList.WaitingForChooseLoop, .ErrorCode = ErrList.ATEC_None})
        writeParams(param)
        agent.Write(ODList.A_TUNE_FSM, FSMList.Running)

        Dim sts As New BodePlotSts
        While True
            sts.FSM = Await ModuleDataReader.GetValueAsync(ODList.A_TUNE_FSM)
            sts.Progress = Await ModuleDataReader.GetValueAsync(ODList.A_TUNE_PROGRESS)

            Select Case (sts.FSM)
                Case FSMList.Running, FSMList.Done
                    sts.ErrorCode = ErrList.ATEC_None
                Case FSMList.Fault
                    ' For other states, ErrorCode keeps its previous value.
                    sts.ErrorCode = Await ModuleDataReader.GetValueAsync(ODList.A_TUNE_ERR_CODE)
            End Select

            RaiseEvent BodePlotStatus(sts)
            ' Cancellation is checked before the state, so a cancel that lands while the state is
            ' Done reports Cancelled and skips the data fetch.
            If (fsmEvent.WaitOne(500) = True) Then
                sts.FSM = FSMList.Cancelled
                RaiseEvent BodePlotStatus(sts)
                Exit While
            ElseIf (sts.FSM <> FSMList.Running) Then
                Exit While
            End If
        End While

        If (sts.FSM = FSMList.Done) Then

            Dim Length As UInt16
            Length = Await ModuleDataReader.GetValueAsync(ODList.TestPoints)
            AddHandler BigDataProgress, AddressOf BigDataProgressHandler
            AddHandler NewBigData, AddressOf NewBigDataHandler

            ' StartIndex 0 gives no leading offset. Length samples per channel across 3 channels
            ' makes 3 * Length values; for example, 100 points is 1200 bytes in 19 reads.
            StartGrabBigData(New BigDataParam With {.OD_Index = ODList.BigDataBuffer, .StartIndex = 0, .DataCnt = 3 * Length, .ChCnt = 3})
            ' This waits at most 20 s. The handlers are removed afterwards either way, so they
            ' only see events from this grab.
            bigDataEvent.WaitOne(20000)

            RemoveHandler BigDataProgress, AddressOf BigDataProgressHandler
            RemoveHandler NewBigData, AddressOf NewBigDataHandler
        End If
        agent.Write(ODList.CtrlMode, preMotorMode)
        agent.SetLimitPKT(0)


    End Function

End Module
